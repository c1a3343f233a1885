Imports veldeDor.Library.mAppSettings
Imports mSecureReaderDataAccess
Imports mSecureReaderDataAccess.DataClasses

''' <summary>
''' Label texts looked up through LabelTools on the Reader switch: a known key returns the server's
''' text, and an unknown key creates a master entry plus a marked placeholder. It also checks that
''' an offline start with an unreadable cache still lets initialisation finish.
''' </summary>
Public Class LabelTextTests
    <Fact>
    Public Sub LabelTextFromServerOrMarkedPlaceholder()
        TestEnv.StartReader()
        Dim datas As DatasInstance = mSecureReaderDataAccess.Datas.Instances("Reader")
        ' the labels as the online start loads them (lookups made before keep their own entries)
        Assert.True(TestEnv.WaitUntil(Function() Services.Instances("Reader").IsOnline(True)))
        ' After the reload, the wait below polls until the labels exist and language id 4 maps to
        ' the code F, which every later lookup depends on.
        datas.ReloadLabelItems(True)
        Assert.True(TestEnv.WaitUntil(Function() datas.HasLabels() AndAlso LanguageTools.GetLanguageCodeOfLanguageId(4) = "F"))
        ' a text from the stand-in's labels
        Assert.Equal("Le mot de passe est erroné.", LabelTools.Text("LogIn.fail.Fail_Wrong_PWD", "x", 4, "Reader"))
        ' a new key: the master language keeps the default, French gets a marked placeholder
        Dim key As String = "mSecureReader.Tests." & Guid.NewGuid.ToString("N")
        ' A fresh GUID key has no text yet, so the lookup in language 4 returns the default
        ' prefixed with "[F] ".
        Assert.Equal("[F] Datei öffnen", LabelTools.Text(key, "Datei öffnen", 4, "Reader"))
        ' The same lookup also stored the unprefixed default as the language 1 entry.
        Assert.Equal("Datei öffnen", datas.LabelItem(key, 1).Wert)
        ' Both languages' entries carry one Id, so a key's texts share a common id across
        ' languages.
        Assert.Equal(datas.LabelItem(key, 1).Id, datas.LabelItem(key, 4).Id)
        ' Once a language 1 text exists, a different default passed in is ignored.
        Assert.Equal("Datei öffnen", LabelTools.Text(key, "anders", 1, "Reader"))
        ' once translated the placeholder is replaced
        LabelTools.AddOrUpdate(key, 4, "Ouvrir", 1, "Reader")
        ' After AddOrUpdate, the stored translation is returned in place of the placeholder.
        Assert.Equal("Ouvrir", LabelTools.Text(key, "Datei öffnen", 4, "Reader"))

        ' an offline start whose labels cache cannot be read goes on to the next source
        Dim cache As String = Path.Combine(datas.PathBaseData.Replace("\", "/"), "Base/Labels.bin")
        ' While this file exists beside the program, the start counts as offline.
        Dim offline As String = Path.Combine(Paths.ApplicationPath().Replace("\", "/"), "OfflineOnly.cfg")
        Directory.CreateDirectory(Path.GetDirectoryName(cache))
        ' 100 bytes of value 7 are not a readable cache. The test only requires
        ' InitializeLabelItems to return without throwing.
        File.WriteAllBytes(cache, Enumerable.Repeat(CByte(7), 100).ToArray())
        File.WriteAllText(offline, "")
        Try
            datas.InitializeLabelItems()
        Finally
            ' Both files are removed even on failure, because a left-over OfflineOnly.cfg would
            ' make later starts count as offline.
            File.Delete(offline)
            File.Delete(cache)
        End Try
    End Sub
End Class

''' <summary>
''' Protocol entries written while the service is unreachable are queued as XML in Protocol.queue. A
''' later online instance resends them and empties the file.
''' </summary>
Public Class ProtocolTests
    <Fact>
    Public Sub ProtocolIsQueuedWhileOffline()
        TestEnv.StartReader()
        Try
            Dim user As String = TestEnv.NewTempFolder("msr_prot")
            Directory.CreateDirectory(user & "cfg")
            ' A fresh user folder declares one switch, Offline, whose service cannot be reached,
            ' so its entries must go to the queue.
            File.WriteAllText(user & "cfg/Instances.cfg", "Offline;1;Offline;http://127.0.0.1:9/")
            Paths.OverwriteUserPath(user)
            AppSettings.Switchname = "Default"
            ' The user path and Switchname are set before AppCore.Init so that the instance for
            ' the Offline switch is created from this folder.
            AppCore.Init()
            Dim datas As DatasInstance = mSecureReaderDataAccess.Datas.Instances("Offline")
            Dim queue As String = Path.Combine(datas.PathBaseData.Replace("\", "/"), "Protocol/Protocol.queue")
            ' AddProtocolAsync returns before writing, so the test polls for the file instead of
            ' checking at once.
            datas.AddProtocolAsync(srStammdaten.clsEnumeratorseProtocol_Type.Info, "Test()", "Titel <1>", "Beschreibung")
            Assert.True(TestEnv.WaitUntil(Function() File.Exists(queue)))
            datas.AddProtocolAsync(srStammdaten.clsEnumeratorseProtocol_Type.Info, "Test()", "Titel 2")
            ' The second entry, given without a description, is appended to the same file, so two
            ' Protocol elements are expected.
            Assert.True(TestEnv.WaitUntil(Function() XDocument.Load(queue).Root.Elements("Protocol").Count = 2))
            ' The title with angle brackets comes back intact through XML escaping, which makes it
            ' usable as a lookup key.
            Dim first As XElement = XDocument.Load(queue).Root.Elements("Protocol").First(Function(p) p.Element("title").Value = "Titel <1>")
            Assert.Equal("Beschreibung", first.Element("description").Value)
            Assert.Equal("Test()", first.Element("methodname").Value)
        Finally
            ' Restores the default switch and the shared user folder, then restarts the reader so
            ' that later tests see the usual setup.
            AppSettings.Switchname = "Default"
            Paths.OverwriteUserPath(TestEnv.UserFolder)
            TestEnv.StartReader()
        End Try
    End Sub

    <Fact>
    Public Sub QueuedProtocolIsSentAtTheNextOnlineStart()
        TestEnv.StartReader()
        Assert.True(TestEnv.WaitUntil(Function() Services.Instances("Reader").IsOnline(True)))
        Dim datas As DatasInstance = mSecureReaderDataAccess.Datas.Instances("Reader")
        Dim queue As String = Path.Combine(datas.PathBaseData.Replace("\", "/"), "Protocol/Protocol.queue")
        ' The GUID makes this entry identifiable in the server's log among entries from earlier
        ' runs.
        Dim title As String = "Warteschlange " & Guid.NewGuid.ToString("N")
        ' a start with the program's own offline switch: the service counts as unreachable and the entry is queued
        Dim offline As String = Path.Combine(Paths.ApplicationPath().Replace("\", "/"), "OfflineOnly.cfg")
        File.WriteAllText(offline, "")
        Try
            datas.AddProtocolAsync(srStammdaten.clsEnumeratorseProtocol_Type.Info, "Test()", title)
            Assert.True(TestEnv.WaitUntil(Function() XDocument.Load(queue).Root.Elements("Protocol").Any(Function(p) p.Element("title").Value = title)))
        Finally
            File.Delete(offline)
        End Try
        ' the next start, online: the switch's new instance finds the queue file; its resend timer (every 5 minutes) made due at once
        Dim restarted As New DatasInstance("Reader")
        ' After this online call the private _ProtocolQueueTimer is read by reflection and awaited
        ' until it exists.
        restarted.AddProtocolAsync(srStammdaten.clsEnumeratorseProtocol_Type.Info, "Test()", "online")
        Dim timerField = GetType(DatasInstance).GetField("_ProtocolQueueTimer", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Assert.True(TestEnv.WaitUntil(Function() timerField.GetValue(restarted) IsNot Nothing))
        ' An interval of 200 ms makes the resend due almost at once instead of after five minutes.
        CType(timerField.GetValue(restarted), Timers.Timer).Interval = 200
        ' An empty queue, awaited with a limit of 30, shows that the queued entries were sent.
        Assert.True(TestEnv.WaitUntil(Function() Not XDocument.Load(queue).Root.Elements("Protocol").Any(), 30))
        ' The server's data folder comes from SERVER_DATA_DIR, or otherwise from a path five
        ' levels above the test binaries. Its protocol.log must contain the GUID title.
        Dim serverData As String = If(Environment.GetEnvironmentVariable("SERVER_DATA_DIR"), Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs/Server/bin/data"))
        Assert.Contains(title, File.ReadAllText(Path.Combine(serverData, "protocol.log")))
    End Sub
End Class
