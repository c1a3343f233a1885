Imports veldeDor.Library.mAppSettings
Imports mSecureReaderDataAccess
Imports mSecureReaderDataAccess.DataClasses

Public Class LabelTextTests
    <Fact>
    Public Sub LabelTextFromServerOrMarkedPlaceholder()
        TestEnv.StartReader()
        Dim datas As DatasInstance = mSecureReaderDataAccess.Datas.Instances("Reader")
        ' the labels as the online start loads them (lookups made before keep their own entries)
        datas.ReloadLabelItems(True)
        Assert.True(TestEnv.WaitUntil(Function() datas.HasLabels() AndAlso LanguageTools.GetLanguageCodeOfLanguageId(4) = "F"))
        ' a text from the stand-in's labels
        Assert.Equal("Le mot de passe est erroné.", LabelTools.Text("LogIn.fail.Fail_Wrong_PWD", "x", 4, "Reader"))
        ' a new key: the master language keeps the default, French gets a marked placeholder
        Dim key As String = "mSecureReader.Tests." & Guid.NewGuid.ToString("N")
        Assert.Equal("[F] Datei öffnen", LabelTools.Text(key, "Datei öffnen", 4, "Reader"))
        Assert.Equal("Datei öffnen", datas.LabelItem(key, 1).Wert)
        Assert.Equal(datas.LabelItem(key, 1).Id, datas.LabelItem(key, 4).Id)
        Assert.Equal("Datei öffnen", LabelTools.Text(key, "anders", 1, "Reader"))
        ' once translated the placeholder is replaced
        LabelTools.AddOrUpdate(key, 4, "Ouvrir", 1, "Reader")
        Assert.Equal("Ouvrir", LabelTools.Text(key, "Datei öffnen", 4, "Reader"))
    End Sub
End Class

Public Class ProtocolTests
    <Fact>
    Public Sub ProtocolIsQueuedWhileOffline()
        TestEnv.StartReader()
        Try
            Dim user As String = TestEnv.NewTempFolder("msr_prot")
            Directory.CreateDirectory(user & "cfg")
            File.WriteAllText(user & "cfg/Instances.cfg", "Offline;1;Offline;http://127.0.0.1:9/")
            Paths.OverwriteUserPath(user)
            AppSettings.Switchname = "Default"
            AppCore.Init()
            Dim datas As DatasInstance = mSecureReaderDataAccess.Datas.Instances("Offline")
            Dim queue As String = Path.Combine(datas.PathBaseData.Replace("\", "/"), "Protocol/Protocol.queue")
            datas.AddProtocolAsync(srStammdaten.clsEnumeratorseProtocol_Type.Info, "Test()", "Titel <1>", "Beschreibung")
            Assert.True(TestEnv.WaitUntil(Function() File.Exists(queue)))
            datas.AddProtocolAsync(srStammdaten.clsEnumeratorseProtocol_Type.Info, "Test()", "Titel 2")
            Assert.True(TestEnv.WaitUntil(Function() XDocument.Load(queue).Root.Elements("Protocol").Count = 2))
            Dim first As XElement = XDocument.Load(queue).Root.Elements("Protocol").First(Function(p) p.Element("title").Value = "Titel <1>")
            Assert.Equal("Beschreibung", first.Element("description").Value)
            Assert.Equal("Test()", first.Element("methodname").Value)
        Finally
            AppSettings.Switchname = "Default"
            Paths.OverwriteUserPath(TestEnv.UserFolder)
            TestEnv.StartReader()
        End Try
    End Sub
End Class
