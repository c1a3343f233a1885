Option Compare Text

Imports mSecureReaderDataAccess.DataClasses
Imports mSecureReaderDataAccess.DataClasses.SettingsTypes
Imports mSecureReaderDataAccess.Items
Imports mSecureReaderDataAccess.srBenutzerkonto
Imports mSecureReaderDataAccess.srStammdaten
Imports mSecureReaderDataAccess.srLizenz
Imports mSecureReaderDataAccess.srSecureReader

Imports Newtonsoft.Json.Bson
Imports Newtonsoft.Json.Linq

Imports veldeDor.Library
Imports veldeDor.Library.[Shared]
Imports veldeDor.Library.mExtenders
Imports veldeDor.Library.mZIP
Imports System.Collections.Immutable
Imports System.Globalization
Imports System.Windows.Forms

Partial Public Class DatasInstance

    ''' <summary>
    ''' Clears only the loaded flag and the cached license JSON; unlike DeleteLicense it keeps the
    ''' local file and the owner fields, so the next GetLocalLicenseJObject call decrypts the file
    ''' again.
    ''' </summary>
    Public Sub Unload()
        LicenseLoaded = False
        _LicenseJson = Nothing
    End Sub

    ''' <summary>
    ''' Import a License file into the local license-folder for furthur reads.
    ''' </summary>
    ''' <param name="srl"></param>
    ''' <returns></returns>
    Public Overloads Function ImportSrl(srl As IO.FileInfo, Optional ByRef returnMsg As String = "", Optional userState As Object = Nothing) As Boolean
        ' Cleared first so a successful import hands back an empty message; only the missing-file
        ' branch and the outer Catch set it again.
        returnMsg = String.Empty
        AppCore.DebugMessage("ImportSrl", "Import SRL", SwitchName)
        Dim r As Boolean = False
        Dim d_srl As IO.FileInfo = Nothing
        If srl.Exists Then
            Try
                AppCore.DebugMessage("ImportSrl", "Import SRL", SwitchName)
                RaiseEvent LoadLicenseStatus(LabelTools.Text("mSecureReader.Portfolio.Status.import License", "kopiere Lizenzdatei...", 0, SwitchName), False, userState)
                ' The protocol entry is written only when AppCore reports online, and any
                ' exception here is logged and swallowed, so a logging problem never prevents the
                ' copy below.
                Try

                    Dim success As Boolean = False
                    Dim remark As String = ""
                    If AppCore.IsOnline(False, remark) = True Then
                        AddProtocolAsync(srStammdaten.clsEnumeratorseProtocol_Type.Lizenz_ImportSRL_OK, "ImportSrl()", "SRL imported", "", "", OwnerID(False), srl.FullName, srl.Length.ToString(), srl.LastWriteTime.ToString(), "", "", "", "", "", "")
                    End If


                Catch ex As Exception
                    AppCore.DebugMessage("ImportSrl", "write Log => imported", SwitchName)
                End Try


                AppCore.DebugMessage("ImportSrl", "Copy SRL", SwitchName)
                ' The target is the same fixed path that GetLocalLicenseJObject reads and
                ' DeleteLicense removes, so an import replaces whatever license was there before.
                d_srl = New IO.FileInfo(ExtendStrings.ConcatPath(PathBaseData, "Data\License.v2.srl"))
                If Not d_srl.Directory.Exists Then
                    d_srl.Directory.Create()
                End If
                ' The old file is deleted first because FileInfo.CopyTo without the overwrite flag
                ' throws when the target already exists.
                If d_srl.Exists Then
                    d_srl.Delete()
                End If
                srl.CopyTo(d_srl.FullName)
                ' FileInfo caches its state, so without Refresh, Exists would still report the
                ' state from before the copy (False after the Delete above).
                d_srl.Refresh()

                r = d_srl.Exists
                AppCore.DebugMessage("ImportSrl", "SRL copied to '" & d_srl.FullName & "'; Exists = " & r.ToString, SwitchName)
                ' _LicenseJson is not touched here; as long as it is set, GetLocalLicenseJObject
                ' returns the cached object instead of reading the newly copied file.
                RaiseEvent LicenseFileStateChanged(d_srl.Exists)

            Catch ex As Exception
                ' Reached on any failure while creating the folder, deleting or copying; returnMsg
                ' gets the exception text, the result is False and LicenseFileStateChanged is not
                ' raised.
                AppCore.DebugMessage("ImportSrl", ex, SwitchName, Nothing)
                returnMsg = ex.Message
                r = False
            End Try
        Else
            ' For a missing source file the localized text gets its $[File] placeholder replaced
            ' by the full path; the exception is only logged, never thrown.
            returnMsg = LabelTools.Text("mSecureReader.Portfolio.Status.import License.file not found", "Die angegebene Lizenzdatei '$[File]' konnte nicht gefunden werden...", 0, SwitchName)
            returnMsg = Replace(returnMsg, "$[File]", srl.FullName)
            AppCore.DebugMessage("ImportSrl", New Exception(returnMsg), SwitchName, Nothing)
            r = False
        End If
        AppCore.DebugMessage("ImportSrl", "done => " & r.ToString(), SwitchName)
        Return r
    End Function

    ''' <summary>
    ''' Löscht ggf. kopierte Lizenz-Datei und setzt alle Werte zurück.
    ''' </summary>
    Public Sub DeleteLicense(Optional userState As Object = Nothing)
        ' On Error Resume Next lets every reset step run even if one fails, for example when Kill
        ' raises because no local license file exists.
        On Error Resume Next
        RaiseEvent LoadLicenseStatus(LabelTools.Text("mSecureReader.Portfolio.Status.delete License", "lösche lokale Lizenzdaten...", 0, SwitchName), False, userState)

        Kill(ExtendStrings.ConcatPath(PathBaseData, "Data\License.v2.srl"))

        LicenseLoaded = False

        ' Every license-derived backing field is reset, so nothing from the deleted license
        ' survives in the cached license objects or owner data.
        _SwitchNameFromLicense = String.Empty

        _LicenseJson = Nothing

        _LicenseObjectsDeviceId = Nothing
        _LicenseObjectsGroup = Nothing
        _LicenseObjectsLicenseClient = Nothing
        _LicenseObjectsLicenseContract = Nothing
        _LicenseObjectsPrinterBlackList = Nothing
        _LicenseObjectsProduct = Nothing
        _LicenseObjectsSubGroup = Nothing

        ' Owner text fields become String.Empty, while the group codes become Nothing.
        _OwnerID = String.Empty
        _OwnerAnrede = String.Empty
        _OwnerBenutzergruppeCodes = Nothing
        _OwnerEmail = String.Empty
        _OwnerFirma = String.Empty
        _OwnerFirma1 = String.Empty
        _OwnerFirmaInfo = String.Empty
        _OwnerInfo = String.Empty
        _OwnerKundennummer = String.Empty
        _OwnerName = String.Empty
        _OwnerVorname = String.Empty

        ' Raised with False whether or not Kill actually removed a file.
        RaiseEvent LicenseFileStateChanged(False)

    End Sub

    ''' <summary>
    ''' Re-raises a product item's file-state change as this instance's own event, adding
    ''' SwitchName; exceptions thrown by subscribers are swallowed so they never reach the item that
    ''' raised it.
    ''' </summary>
    Private Sub itemProd_LocalFileStateChanged(productItem As LicenseItemProdukt)
        Try
            RaiseEvent LocalFileStateChanged(SwitchName, productItem)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Expects a ZIP archive whose first entry holds the DES-encrypted license; that entry is
    ''' decrypted with key, IV and code page from the app settings and read as BSON into a JObject.
    ''' An empty or unreadable archive, or any decrypt or parse failure, gives Nothing.
    ''' </summary>
    Public Overloads Function DecryptLicense(data As Byte(), ByRef returnMsg As String, Optional userState As Object = Nothing) As JObject
        RaiseEvent LoadLicenseStatus(LabelTools.Text("mSecureReader.Portfolio.Status.decrypt License", "entschlüssle ihre Lizenz...", 0, SwitchName), False, userState)

        Dim r As JObject = Nothing
        ' Only the first archive entry is used; any further entries are ignored.
        Dim zipFileEntries As List(Of KeyValuePair(Of String, Byte())) = ZIP.Extract(data, "")
        If IsNothing(zipFileEntries) = False AndAlso zipFileEntries.IsEmpty = False Then
            Dim licFileData As Byte() = zipFileEntries(0).Value
            Dim licFileName As String = zipFileEntries(0).Key

            Dim cryptoKey As String = mAppSettings.AppSettings.SettingValue("mSecureReader.SRL.Key", "<SRLKEY>", AppCore.CryptoPassword, "", "SRL", False, SwitchName)
            Dim cryptoIV As String = mAppSettings.AppSettings.SettingValue("mSecureReader.SRL.IV", "<SRL_IV>", AppCore.CryptoPassword, "", "SRL", False, SwitchName)
            Dim cryptoCodePage As String = mAppSettings.AppSettings.SettingValue("mSecureReader.SRL.CodePage", "ISO-8859-1", "", "", "SRL", False, SwitchName)
            Dim readed As IO.MemoryStream = Nothing
            Try
                ' Any exception from decryption or deserialization lands in the Catch, which
                ' returns Nothing and discards the exception; returnMsg keeps whatever the decrypt
                ' call wrote into it.
                Dim jsonByte As Byte() = licFileData.DecryptDesToByte(cryptoKey, cryptoIV, cryptoCodePage, returnMsg)
                readed = jsonByte.ToMemoryStream
                Using reader As New BsonReader(readed)
                    ' Reader and serializer both use German culture, so culture-dependent values
                    ' in the BSON are interpreted the same way however the machine is set up.
                    reader.Culture = CultureInfo.GetCultureInfo("de")
                    Dim serializer As New Newtonsoft.Json.JsonSerializer()
                    serializer.Culture = CultureInfo.GetCultureInfo("de")
                    ' Deserialize returns a JToken; if the root is not an object, the conversion
                    ' to JObject throws and the Catch turns it into Nothing.
                    r = serializer.Deserialize(reader)
                End Using
                Return r
            Catch ex As Exception
                Return Nothing
            Finally
                ' The Finally block runs after the Return in Try and after the one in Catch, so
                ' the stream is closed on both paths.
                If readed IsNot Nothing Then
                    readed.Close()
                End If
                readed = Nothing
            End Try
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Prefers the cached _LicenseJson; otherwise it decrypts the local file but does not store the
    ''' result, so until LogInByLicenseFile caches it, each call decrypts again.
    ''' </summary>
    Private Function GetLocalLicenseJObject(ByRef returnMsg As String) As JObject
        Dim jobjData As JObject
        If IsNothing(_LicenseJson) Then
            Try
                Dim s As New IO.FileInfo(ExtendStrings.ConcatPath(PathBaseData, "Data\License.v2.srl"))
                If s.Exists Then
                    ' ISO-8859-1 maps every byte 0–255 to exactly one character, so reading the
                    ' file as text and encoding it back with the same code page gives the original
                    ' bytes.
                    jobjData = Me.DecryptLicense(s.ToText("ISO-8859-1".ToEncoding).ToByte("ISO-8859-1"), returnMsg, Nothing)
                Else
                    jobjData = Nothing
                End If
            Catch ex As Exception
                jobjData = Nothing
            End Try
        Else
            jobjData = _LicenseJson
        End If
        Return jobjData
    End Function

    ''' <param name="username">if the username is nothing, both username or kundennummer or email are possible. can only be overruled, if the password is nothing too</param>
    ''' <param name="password">if the password is nothing, both username or kundennummer or email are possible. can only be overruled, if the username is nothing too. It s AND not an OR</param>
    Public Function LogInByLicenseFile(username As String, password As String, credKey As String, ByRef returnLogInResult As srLizenz.clsEnumeratorseSecureReaderLogInResult, ByRef returnMsg As String, Optional userState As Object = Nothing, Optional setBenutzerItemInServiceInstance As Boolean = False) As Boolean
        Dim r As Boolean
        Dim errorMsg As String = String.Empty
        ' The license is read before the credentials are checked, so returnMsg can carry a decrypt
        ' message even when the login then fails for blank credentials.
        Dim jobjData As JObject = GetLocalLicenseJObject(returnMsg)
        If IsNothing(credKey) Then
            credKey = String.Empty
        End If
        credKey = Trim(credKey)
        ' A credKey that is Nothing or only whitespace counts as absent; for example "  " trims to
        ' "" and gives False.
        Dim credKeyAvailable = Len(credKey) > 0

        ' Without a credKey, both username and password must be non-blank, and VB's Trim turns
        ' Nothing into "". With a credKey, the user checks are skipped, but the license must still
        ' be readable.
        If (credKeyAvailable = False) Then
            If Len(Trim(username)) = 0 OrElse Len(Trim(password)) = 0 Then
                returnLogInResult = srLizenz.clsEnumeratorseSecureReaderLogInResult.Fail_NO_User
                Return False
            End If
        End If
        If IsNothing(jobjData) = False Then
            ' TryGetValue("") turns a missing user field into an empty string, so the comparisons
            ' below never get Nothing.
            Dim secReaderName As String = jobjData("SRL")("Benutzer")("Benutzername").TryGetValue("")
            Dim secReaderKundennummer As String = jobjData("SRL")("Benutzer")("Kundennummer").TryGetValue("")
            Dim secReaderEmail As String = jobjData("SRL")("Benutzer")("Email").TryGetValue("")
            Dim secReaderPassword As String = jobjData("SRL")("Benutzer")("Passwort").TryGetValue("")
            If (credKeyAvailable = False) Then
                ' The user name may match Benutzername, Kundennummer or Email, ignoring case, but
                ' the password must match exactly: "ABC@X" matches a stored "abc@x", while
                ' "Secret" does not match "secret".
                If Not ((secReaderName.Equals(username, StringComparison.OrdinalIgnoreCase) OrElse secReaderKundennummer.Equals(username, StringComparison.OrdinalIgnoreCase) OrElse secReaderEmail.Equals(username, StringComparison.OrdinalIgnoreCase)) AndAlso secReaderPassword.Equals(password, StringComparison.Ordinal)) Then
                    ' On a mismatch the service instance is logged out before returning, so no
                    ' earlier session goes on under the rejected credentials.
                    Services.Instances(SwitchName).LogOut()
                    returnLogInResult = srLizenz.clsEnumeratorseSecureReaderLogInResult.Fail_NO_User
                    r = False
                    Return r
                End If
            End If
            ' From here on, GetLocalLicenseJObject, TestDeviceId and the TestCheckSum and
            ' TestExpiration functions use this object instead of decrypting the file.
            _LicenseJson = jobjData
            returnLogInResult = srLizenz.clsEnumeratorseSecureReaderLogInResult.OK

            ' Replaces the service instance's user with a new Benutzer filled from the owner
            ' accessors of this instance.
            If setBenutzerItemInServiceInstance Then
                With Services.Instances(SwitchName)
                    ._BenutzerItem = New srBenutzerkonto.Benutzer
                    ._BenutzerItem.Id = Me.OwnerID(True)
                    ._BenutzerItem.Name = Me.OwnerName(True)
                    ._BenutzerItem.Vorname = Me.OwnerVorname(True)
                    ._BenutzerItem.Email = Me.OwnerEmail(True)
                    ._BenutzerItem.Kundennummer = Me.OwnerKundennummer(True)
                    ._BenutzerItem.BenutzergruppenCodes = Me.OwnerBenutzergruppeCodes(True)
                    ._BenutzerItem.Firma_Registriert = Me.OwnerFirma(False)
                    ._BenutzerItem.Firma1_Registriert = Me.OwnerFirma1(False)
                End With
            End If

            ' A missing checkDevice_ID_at_StartUp flag defaults to True, so the device check runs
            ' unless the license turns it off. The license's customer number and password go in as
            ' the online-check credentials. The check's Boolean is ignored and login still returns
            ' True; a failed check acts only through LockLicense.
            If jobjData("SRL")("Benutzer")("checkDevice_ID_at_StartUp").TryGetValue(True) = True Then
                TestDeviceId(jobjData, userState, returnLogInResult, "", secReaderKundennummer, secReaderPassword)
            End If
            r = True
        Else
            Services.Instances(SwitchName).LogOut()
            returnLogInResult = srLizenz.clsEnumeratorseSecureReaderLogInResult.Fail_NO_User
            r = False
        End If
        Return r
    End Function

    ''' <summary>
    ''' Returns False only when there is no license data or the online check throws; when the device
    ''' is refused, it locks the license and still returns True.
    ''' </summary>
    Public Function TestDeviceId(Optional data As JObject = Nothing, Optional userState As Object = Nothing, Optional ByRef returnLogInResult As srLizenz.clsEnumeratorseSecureReaderLogInResult = Nothing, Optional ByRef returnMsg As String = "", Optional alternateUsernameForOnlineCheck As String = "", Optional alternatePasswordForOnlineCheck As String = "") As Boolean
        If IsNothing(data) Then
            data = _LicenseJson
        End If
        If IsNothing(data) Then
            Return False
        End If
        Dim errorMsg As String = String.Empty
        Dim licData As JToken = Nothing
        ' Reads the ID_Device values from the license's GeraeteIds/GeraeteId entries as the list
        ' of registered devices.
        licData = data("SRL")("GeraeteIds")("GeraeteId")
        Dim deviceids As List(Of String) = licData.GetListOfStrings("ID_Device", "")
        With Services.Instances(SwitchName)

            Dim currentDeviceId As String = .DeviceId(False)
            ' The local lookup uses List.Contains, which is case-sensitive, while the server check
            ' below ignores case. For example, a stored "ab12" does not match a current "AB12"
            ' here, so the user is asked to register.
            If IsNothing(deviceids) OrElse deviceids.Contains(currentDeviceId) = False Then

                Dim deviceIdResult As srBenutzerkonto.clsEnumeratorseDevice_ID_Registration_Result
                If AddDeviceIdWithQuestion(currentDeviceId, deviceIdResult, returnLogInResult, "", userState) Then
                    'unlock
                    UnlockLicense()
                Else
                    Console.WriteLine(deviceIdResult)
                    Console.WriteLine(returnLogInResult)
                    errorMsg = LabelTools.Text("mSecureReader.License.error.Locked.DeviceId not registered", "Sie müssen Ihr Gerät registrieren, um den LANLENOR-Reader nutzen zu können.", 0, SwitchName)
                    LockLicense(errorMsg)
                End If
            Else
                'unlock
                UnlockLicense()
                ' _HasValidDeviceId is set only when the device is in the local list; nothing in
                ' this file sets it back.
                _HasValidDeviceId = True
                If AppCore.IsInDesignMode = False Then

                    With Services.Instances(SwitchName)
                        Dim remark As String = ""
                        ' The server check runs only outside design mode and when the instance
                        ' reports online; offline, the local match alone decides.
                        If .IsOnline(False, remark) = True Then
                            Dim currentLoginResult As srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult = srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult.Fail_NO_User
                            Try
                                ' Uses the alternate credentials, which are empty by default;
                                ' currentLoginResult from this call is not evaluated.
                                Dim lizenzclient As IEnumerable(Of srBenutzerkonto.Lizenz_Client) = .wsBenutzerkonto.GetMyDeviceIds(alternateUsernameForOnlineCheck, alternatePasswordForOnlineCheck, currentLoginResult, returnMsg)
                                ' If the service returns Nothing, Any throws, and the Catch locks
                                ' the license.
                                If lizenzclient.Any(Function(it) it.ID_Device.Equals(currentDeviceId, StringComparison.OrdinalIgnoreCase)) = False Then
                                    Dim deviceIdResult As srBenutzerkonto.clsEnumeratorseDevice_ID_Registration_Result = srBenutzerkonto.clsEnumeratorseDevice_ID_Registration_Result.ungeprueft
                                    Dim addLoginResult As srLizenz.clsEnumeratorseSecureReaderLogInResult = srLizenz.clsEnumeratorseSecureReaderLogInResult.Fail_NO_User
                                    ' This second prompt gets its own result variables and no
                                    ' userState, so the caller's returnLogInResult is not changed
                                    ' by it.
                                    If AddDeviceIdWithQuestion(currentDeviceId, deviceIdResult, addLoginResult, "", Nothing) Then
                                        'unlock
                                        UnlockLicense()
                                    Else
                                        errorMsg = LabelTools.Text("mSecureReader.License.error.Locked.DeviceId not registered", "Sie müssen Ihr Gerät registrieren, um den LANLENOR-Reader nutzen zu können.", 0, SwitchName)
                                        LockLicense(errorMsg)
                                    End If
                                Else
                                    'unlock
                                    UnlockLicense()
                                End If
                            Catch ex As Exception
                                ' Any failure of the server check locks the license with the
                                ' exception text put into the localized message, and returns
                                ' False.
                                returnMsg = ex.Message
                                errorMsg = LabelTools.Text("mSecureReader.License.error.Locked.DeviceId-Check fail", "Es gibt ein Problem mit der Geräteregistrierung: $[ERROR]", 0, SwitchName)
                                errorMsg = errorMsg.Replace("$[ERROR]", returnMsg)
                                LockLicense(errorMsg)
                                Return False
                            End Try
                        End If
                    End With
                End If

            End If
        End With
        Return True
    End Function

    ''' <summary>
    ''' Recomputes the checksum over the whole license object with BuildCheckSumV1 and compares it
    ''' with the stored Pruefsumme using String.Equals, which is ordinal and case-sensitive.
    ''' </summary>
    Public Function TestCheckSumOfLicenseFile(ByRef returnMsg As String) As Boolean
        Dim jobjData As JObject = Nothing
        If IsNothing(_LicenseJson) Then
            jobjData = GetLocalLicenseJObject(returnMsg)
        Else
            jobjData = _LicenseJson
        End If
        If IsNothing(jobjData) = False Then
            Dim checksumNew As String = String.Empty
            Dim oSRL As New mDmShareds.mSecureReader.Tools.SRL
            Dim checksum As String = jobjData("SRL")("Info")("Pruefsumme").TryGetValue("")
            checksumNew = oSRL.BuildCheckSumV1(jobjData, checksumNew)
            Return checksumNew.Equals(checksum)
        Else
            ' returnMsg is set only when no license data exists; a checksum mismatch returns False
            ' with returnMsg unchanged.
            returnMsg = "has no License-Data!"
            Return False
        End If
    End Function

    ''' <returns>true, if date is okay and no expiration - false if on online-check necessary</returns>
    Public Function TestExpirationOfLicenseFile(ByRef returnMsg As String) As Boolean
        Dim jobjData As JObject = Nothing
        If IsNothing(_LicenseJson) Then
            jobjData = GetLocalLicenseJObject(returnMsg)
        Else
            jobjData = _LicenseJson
        End If
        If IsNothing(jobjData) = False Then
            Dim errorMsg As String = String.Empty
            Dim lastExpirationDate As DateTime = jobjData("SRL")("Konfiguration")("Aktualisierung_Lizenzdatei_Medlung_Datum").TryGetValue(DateTime.Now.AddMonths(1))
            Dim FirstExpirationDate As DateTime = jobjData("SRL")("Konfiguration")("Aktualisierung_Lizenzdatei_Zwingend_Datum").TryGetValue(DateTime.Now)
            If FirstExpirationDate <= DateTime.Now Then

                ' Modal Yes/No prompt; $[Date] is filled with the mandatory date as dd.MM.yyyy.
                ' Yes starts an async reload and returns False; No sets returnMsg and also returns
                ' False.
                If MessageBox.Show(Replace(LabelTools.Text("mSecureReader.License.expired.Online Update Question", "Ihre Lizenzdatei ist am $[Date] abgelaufen." & vbNewLine & "Möchten Sie sie jetzt online aktualisieren?", 0, SwitchName), "$[Date]", ExtendDateTime.FormatDate(FirstExpirationDate, "dd.MM.yyyy")), LabelTools.Text("mSecureReader.License.invalid", "Lizenzprüfung ist fehlgeschlagen", 0, SwitchName), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                    LoadLicenseAsync("TestExpirationOfLicenseFile", True, True)
                    ' The handler is attached for the reload started here;
                    ' DatasInstance_LoadLicenseCompleted removes itself when it sees this method's
                    ' userState.
                    AddHandler LoadLicenseCompleted, AddressOf DatasInstance_LoadLicenseCompleted
                    Return False
                Else
                    errorMsg = Replace(LabelTools.Text("mSecureReader.License.expired", "Ihre Lizenzdatei ist am $[Date] abgelaufen." & vbNewLine & "Bitte aktualisieren Sie diese, um weiter mit dem Reader arbeiten zu können.", 0, SwitchName), "$[Date]", ExtendDateTime.FormatDate(FirstExpirationDate, "dd.MM.yyyy"))
                    returnMsg = "License Is expired since " & ExtendDateTime.FormatDate(FirstExpirationDate, "dd.MM.yyyy")
                    Return False
                End If

            ElseIf lastExpirationDate <= DateTime.Now Then

                ' The reminder branch: declining keeps working with the current file and returns
                ' True, while Yes starts the same async reload and returns False.
                If MessageBox.Show(Replace(LabelTools.Text("mSecureReader.License.will expire.Online Update Question", "Ihre Lizenzdatei wird am $[Date] ablaufen." & vbNewLine & "Sie können bis dahin ungehindert weiter mit dem Reader arbeiten." & vbNewLine & "Möchten Sie die Lizenz trotzdem jetzt online aktualisieren?", 0, SwitchName), "$[Date]", ExtendDateTime.FormatDate(FirstExpirationDate, "dd.MM.yyyy")), LabelTools.Text("mSecureReader.License.invalid", "Lizenzprüfung ist fehlgeschlagen", 0, SwitchName), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                    LoadLicenseAsync("TestExpirationOfLicenseFile", True, True)
                    AddHandler LoadLicenseCompleted, AddressOf DatasInstance_LoadLicenseCompleted
                    Return False
                Else
                    Return True
                End If
            Else
                Return True
            End If
        End If
        ' Reached only when no license data could be obtained.
        Return False
    End Function

    ''' <summary>
    ''' Only detaches itself; the result and message are not evaluated. Because of Option Compare
    ''' Text, these "=" string comparisons ignore case.
    ''' </summary>
    Private Sub DatasInstance_LoadLicenseCompleted(result As Boolean, message As String, forceReloadLicense As Boolean, userState As Object)
        If Not IsNothing(userState) AndAlso CStr(userState) = "TestExpirationOfLicenseFile" Then
            RemoveHandler LoadLicenseCompleted, AddressOf DatasInstance_LoadLicenseCompleted
            Return
        End If
        If Not IsNothing(userState) AndAlso CStr(userState) = "LogInByLicenseFile" Then
            RemoveHandler LoadLicenseCompleted, AddressOf DatasInstance_LoadLicenseCompleted
            Return
        End If
    End Sub

    ''' <summary>
    ''' True when any loaded product entry has the given Product_ID; any exception, such as from the
    ''' product accessor, gives False.
    ''' </summary>
    Public Function HasLicenseForProduct(prodId As String) As Boolean
        Dim r As Boolean
        Try
            r = (From it In LicenseObjectsProduct(False).Values Where it.Product_ID = prodId).Any

        Catch ex As Exception
            r = False
        End Try
        Return r
    End Function

End Class
