Imports mSecureReaderDataAccess

' Through the program's own ServiceInstance and its WCF clients against the stand-in server on 127.0.0.1:8731.
Public Class ServerTests
    ''' <summary>
    ''' Checks the master-data service end to end. The connection check must pass before the client
    ''' is used. The assertions expect language 4 to give French label texts and language 1 to give
    ''' German country and salutation names.
    ''' </summary>
    <Fact>
    Public Sub StammdatenOnlineLanguagesAndLabels()
        ' StartReader runs AppCore.Init only when no "Reader" instance exists yet, so later tests
        ' reuse the same instance and its clients.
        TestEnv.StartReader()
        Dim msg As String = ""
        ' the shipped Priority.SrConfig points the connection check at the stand-in
        Assert.True(Services.Instances("Reader").IsOnline(True, msg), msg)
        Dim ws As srStammdaten.Isr2StammdatenClient = Services.Instances("Reader").wsStammdaten
        ' Ordering by LanguageId before taking the codes makes the comparison independent of the
        ' order the service returns the languages in.
        Assert.Equal({"D", "F"}, ws.GetSprachen(srStammdaten.RelAppsLanguageseLanguageType.Ui, msg).OrderBy(Function(l) l.LanguageId).Select(Function(l) l.Code).ToArray())
        Assert.Contains(ws.GetLabelItemsShort(4, "mSecureReader.LogIn.fail", msg), Function(l) l.Schluessel = "mSecureReader.LogIn.fail.Fail_Wrong_PWD" AndAlso l.Wert = "Le mot de passe est erroné.")
        Assert.Contains(ws.GetLaenderItems(1, msg), Function(l) l.Bezeichnung = "Schweiz")
        Assert.Contains(ws.GetAnredenItems(1, msg), Function(a) a.Bezeichnung = "Frau")
    End Sub

    ''' <summary>
    ''' Checks a failing log-in and then a succeeding one on the same instance, capturing the
    ''' message that the LogInCompleted event delivers.
    ''' </summary>
    <Fact>
    Public Sub BenutzerkontoLogInAndWrongPassword()
        TestEnv.StartReader()
        Dim service As ServiceInstance = Services.Instances("Reader")
        Dim message As String = Nothing
        ' The handler keeps only the latest message, so the assertion on message sees the event of
        ' the log-in just before it.
        Dim onCompleted As ServiceInstance.LogInCompletedEventHandler = Sub(r, m) message = m
        AddHandler service.LogInCompleted, onCompleted
        Try
            Dim result As srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult
            ' A wrong password must leave the instance logged out, so the second log-in below
            ' starts from a logged-out state.
            Assert.False(service.LogIn("reader", "falsch", False, False, result))
            Assert.Equal(srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult.Fail_Wrong_PWD, result)
            Assert.Equal("Das Passwort war falsch.", message)
            Assert.False(service.IsLoggedIn)

            Assert.True(service.LogIn("reader", "reader", False, False, result))
            Assert.Equal(srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult.OK, result)
            Assert.True(service.IsLoggedIn)
            Assert.Equal("Reader", service.BenutzerItem.Name)
        Finally
            ' Removing the handler in Finally stops later tests on the shared instance from
            ' writing into this test's variable.
            RemoveHandler service.LogInCompleted, onCompleted
            ' the log-in registered this test folder's device id: the stand-in keeps at most 2 per user
            mSecureReaderDataAccess.Datas.Instances("Reader").RemoveDeviceId(service.DeviceId(False))
            ' Logging out last leaves the shared instance logged out for the next test, which logs
            ' in again itself.
            service.LogOut()
        End Try
    End Sub

    <Fact>
    Public Sub LizenzRefusesTheLicenceAfterLogIn()
        TestEnv.StartReader()
        Dim datas As DatasInstance = mSecureReaderDataAccess.Datas.Instances("Reader")
        Dim loaded As Boolean? = Nothing
        ' A concurrent queue lets completion events raised on any thread add their messages
        ' without locking.
        Dim messages As New Concurrent.ConcurrentQueue(Of String)
        ' The handler stores the first result and afterwards only a True one. So loaded ends False
        ' only if every load that completed reported failure.
        Dim onCompleted As DatasInstance.LoadLicenseCompletedEventHandler = Sub(r, m, f, u)
                                                                                 If Not loaded.HasValue OrElse r Then loaded = r
                                                                                 messages.Enqueue(m)
                                                                             End Sub
        AddHandler datas.LoadLicenseCompleted, onCompleted
        Try
            ' A new instance starts offline, so the test waits for the connection check before
            ' logging in.
            Assert.True(TestEnv.WaitUntil(Function() Services.Instances("Reader").IsOnline(True)))
            Assert.True(Services.Instances("Reader").LogIn("reader", "reader", False))
            datas.LoadLicense(Nothing, True, True)
            ' Assert.False on a nullable also fails while it is still Nothing. So this also checks
            ' that at least one load has already completed.
            Assert.False(loaded)
            ' the log-in starts a licence load of its own: every load ends refused by the stand-in
            Assert.Contains(messages, Function(m) m.EndsWith("konnte ihre Lizenz nicht herunterladen: This server issues no licences."))
            Assert.False(datas.LicenseLoaded)
            Assert.False(datas.LocalLicenseExists)
        Finally
            RemoveHandler datas.LoadLicenseCompleted, onCompleted
            ' As in the log-in test, the device id this log-in registered is removed so repeated
            ' runs stay within the per-user limit.
            datas.RemoveDeviceId(Services.Instances("Reader").DeviceId(False))
            Services.Instances("Reader").LogOut()
        End Try
    End Sub

    <Fact>
    Public Sub ContentObjectGroupsTree()
        TestEnv.StartReader()
        Assert.True(TestEnv.WaitUntil(Function() Services.Instances("Reader").IsOnline(True)))
        ' as UcContent (Infos > Über ...) reads them: the groups of one UI language
        Dim datas As DatasInstance = mSecureReaderDataAccess.Datas.Instances("Reader")
        ' True asks for a reload and its result goes unused. The wait below polls with False until
        ' the expected groups appear, so the check does not depend on when the reload finishes.
        Dim reloaded = datas.ObjectGroupItems(LanguageTools.LanguageIdMaster, True)
        ' WaitUntil counts an exception from the query as not met yet, so a list that is still
        ' loading only delays the check, for up to 20 seconds.
        Assert.True(TestEnv.WaitUntil(Function() datas.ObjectGroupItems(LanguageTools.LanguageIdMaster, False).Select(Function(g) g.ObjectGroup.Bezeichnung).SequenceEqual({"Gesetze", "Kommentare"})))
        ' This is read right after the master-language wait with no wait of its own, so the French
        ' groups are expected to be there already.
        Assert.Equal({"Lois", "Commentaires"}, mSecureReaderDataAccess.Datas.Instances("Reader").ObjectGroupItems(4, False).Select(Function(g) g.ObjectGroup.Bezeichnung).ToArray())
        ' the description the about page shows for a selected group
        Assert.Equal("Gesetzestexte, nach Rechtsgebiet geordnet.", datas.ObjectGroupItems(LanguageTools.LanguageIdMaster, False).First.ObjectGroup.Beschreibung)
    End Sub
End Class
