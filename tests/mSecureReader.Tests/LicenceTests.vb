Imports Newtonsoft.Json.Linq
Imports mSecureReaderDataAccess

Public Class LicenceTests
    ' A licence as the licence server would deliver it (decrypted), built here: no key, no licence file.
    Private Shared Function Licence(productIds As String(), mustUpdate As Date) As JObject
        ' Each id becomes one object with an ID property, so the array holds exactly
        ' productIds.Length products.
        Dim products As New JArray(productIds.Select(Function(id) New JObject(New JProperty("ID", id))))
        Return New JObject(New JProperty("SRL", New JObject(
            New JProperty("Info", New JObject(New JProperty("Pruefsumme", "ABCDEFGH-17shop.1502"), New JProperty("URL.Shop", "https://shop.test/"))),
            New JProperty("Benutzer", New JObject(New JProperty("ID", "ABCDEFGH-0001"), New JProperty("Benutzername", "reader"), New JProperty("Kundennummer", "K-1"),
                                                  New JProperty("Email", "reader@test.ch"), New JProperty("Passwort", "Geheim"), New JProperty("checkDevice_ID_at_StartUp", False))),
            New JProperty("Konfiguration", New JObject(New JProperty("Aktualisierung_Lizenzdatei_Medlung_Datum", mustUpdate.AddDays(-10)),
                                                       New JProperty("Aktualisierung_Lizenzdatei_Zwingend_Datum", mustUpdate))),
            New JProperty("Produkte", New JObject(New JProperty("Produkt", products))))))
    End Function

    <Fact>
    Public Sub BadLicenceIsRefused()
        TestEnv.StartReader()
        ' The test sets _LicenseJson on the Reader switch's instance directly, so no licence file
        ' is read at any point.
        Dim datas As DatasInstance = mSecureReaderDataAccess.Datas.Instances("Reader")
        Dim msg As String = ""
        Try
            ' checksum: user id, clients, devices, shop address and number of products
            datas._LicenseJson = Licence({"P-1", "P-2"}, Now.AddYears(1))
            Assert.True(datas.TestCheckSumOfLicenseFile(msg))
            Assert.True(datas.TestExpirationOfLicenseFile(msg))
            ' Only the product count differs from the licence accepted just before, so a third
            ' product alone must make the checksum test fail.
            datas._LicenseJson = Licence({"P-1", "P-2", "P-3"}, Now.AddYears(1))
            Assert.False(datas.TestCheckSumOfLicenseFile(msg))

            ' expiry: the user declines the online update, the licence stays refused
            datas._LicenseJson = Licence({"P-1", "P-2"}, New Date(2020, 1, 31))
            ' The expired licence asks the user once. Answering No declines the online update, so
            ' the expiry test returns False and msg explains why.
            Using answer As New MessageBoxAnswer(System.Windows.Forms.DialogResult.No)
                Assert.False(datas.TestExpirationOfLicenseFile(msg))
                Assert.Single(answer.Captions)
            End Using
            Assert.Equal("License Is expired since 31.01.2020", msg)

            ' log-in against the licence file: name, customer number or e-mail, the password exactly
            Dim result As srLizenz.clsEnumeratorseSecureReaderLogInResult
            ' A valid licence is restored first, because the expiry case left an expired one on
            ' the instance.
            datas._LicenseJson = Licence({"P-1", "P-2"}, Now.AddYears(1))
            ' The customer number is accepted in place of the user name, together with the exactly
            ' matching password.
            Assert.True(datas.LogInByLicenseFile("K-1", "Geheim", "", result, msg))
            Assert.Equal(srLizenz.clsEnumeratorseSecureReaderLogInResult.OK, result)
            ' A password that differs only in case is refused, and the reported result is
            ' Fail_NO_User, not Fail_Wrong_PWD.
            Assert.False(datas.LogInByLicenseFile("reader", "geheim", "", result, msg))
            Assert.Equal(srLizenz.clsEnumeratorseSecureReaderLogInResult.Fail_NO_User, result)
            ' The failed log-in leaves no licence JSON on the instance.
            Assert.Null(datas._LicenseJson)
        Finally
            ' Runs even when an assert fails, so the Reader switch is left logged out.
            Services.Instances("Reader").LogOut()
        End Try
    End Sub

    <Fact>
    Public Sub ImportScreenRefusesAFileThatIsNoLicence()
        TestEnv.StartReader()
        ' The content is plain text, so the import must fail despite the .srl file name.
        Dim file As String = Path.Combine(TestEnv.NewTempFolder("msr_srl").Replace("\", "/"), "keine.v2.srl")
        IO.File.WriteAllText(file, "keine Lizenz")
        ' as Datei > Lizenz offline einlesen opens it (FormMainDPI.OpenOrDisplayImportLicense)
        Using form As New System.Windows.Forms.Form
            Dim screen As New mSecureReader_Windows.UcImportLicense With {.SwitchName = "Reader", .Dock = System.Windows.Forms.DockStyle.Fill}
            form.Controls.Add(screen)
            form.Show()
            ' ImportSrl's Boolean result must be False for this file.
            Assert.False(CBool(Invoke(screen, "ImportSrl", New FileInfo(file))))
            Dim info = screen.Controls.Find("lblInfo", True).Single()
            ' The message reaches lblInfo through the form's pending work, so it is polled with
            ' TestEnv.Pump. The label's current text is given as the assert's failure message.
            Assert.True(TestEnv.Pump(Function() info.Text.Contains("Die Lizenz ist ungültig.")), info.Text)
            ' A refused import must not leave a local licence behind.
            Assert.False(mSecureReaderDataAccess.Datas.Instances("Reader").LocalLicenseExists)
        End Using
    End Sub

    <Fact>
    Public Sub SrdChecksumRefusesChangedDocument()
        TestEnv.StartReader()
        Dim datas As DatasInstance = mSecureReaderDataAccess.Datas.Instances("Reader")
        Dim doc As Byte() = Text.Encoding.UTF8.GetBytes("%PDF-1.4 Inhalt")
        ' BitConverter.ToString yields dash-separated uppercase hex pairs. Removing the dashes
        ' gives the 32-character MD5 string that ends the checksum.
        Dim md5 As String = BitConverter.ToString(Security.Cryptography.MD5.Create().ComputeHash(doc)).Replace("-", "")
        ' The expected PruefsummeV2 is built from a product prefix, fixed text, the licence's
        ' switch name, more fixed text and the document's MD5.
        Dim srd As JObject = JObject.Parse("{""Produkt"":[{""ID"":""PRODUKT1-0001""}],""Document"":[{""ID"":""D-1"",""PruefsummeV2"":""PRODUKT1-14" & datas.SwitchNameFromLicense & "1701" & md5 & """}]}")
        Dim info As String = ""
        Assert.True(datas.ValidateChecksumSrd(srd, doc, "", info))
        ' Changing one byte changes the MD5, so the same srd must now be refused.
        doc(0) = 0
        Assert.False(datas.ValidateChecksumSrd(srd, doc, "", info))
        Assert.Contains("Checksum is invalid!", info)
        ' a product id too short for the checksum must not let the document through
        srd("Produkt")(0)("ID") = "P1"
        Assert.False(datas.ValidateChecksumSrd(srd, doc, "", info))
    End Sub
End Class
