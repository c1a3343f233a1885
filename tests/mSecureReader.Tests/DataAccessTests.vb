Imports veldeDor.Library.mAppSettings
Imports mSecureReaderDataAccess

''' <summary>
''' AppCore.Init picks and parses the instances file. The test changes the user path and switch name
''' globally, so the Finally block restarts the reader for later tests.
''' </summary>
Public Class InstancesTests
    <Fact>
    Public Sub InstancesCfgGivesInstancesAndMissingOrEmptyFileEndsApplication()
        TestEnv.StartReader()
        Dim ended As String = Nothing
        ' EndApplication is caught here, so a missing or empty file records its message instead of
        ' closing anything.
        Dim onEnd As AppCore.EndApplicationEventHandler = Sub(msg) ended = msg
        AddHandler AppCore.EndApplication, onEnd
        Try
            Dim user As String = TestEnv.NewTempFolder("msr_inst")
            Directory.CreateDirectory(user & "cfg")
            ' Each line is SwitchName;IsDefault;Title;Url below a "#" header line. The Default
            ' switch reads Instances.cfg with no suffix.
            File.WriteAllText(user & "cfg/Instances.cfg", "# SwitchName;IsDefault;Title;Url" & vbCrLf &
                              "Alpha;0;Alpha Titel;http://127.0.0.1:8731/" & vbCrLf &
                              "Beta;1;Beta Titel;http://127.0.0.1:8731/beta/")
            ' Points the user path at the temp folder, so Init finds the file written above.
            Paths.OverwriteUserPath(user)
            AppSettings.Switchname = "Default"
            AppCore.Init()
            Assert.Null(ended)
            Assert.Equal({"Alpha", "Beta"}, AppCore.Instances.Select(Function(i) i.SwitchName).ToArray())
            Assert.Equal("Beta Titel", AppCore.Instance("Beta").Title)
            Assert.Equal("http://127.0.0.1:8731/beta/", AppCore.Instance("Beta").Url)
            ' the line flagged 1 is the default and becomes the current switch
            Assert.False(AppCore.Instance("Alpha").IsDefault)
            Assert.True(AppCore.Instance("Beta").IsDefault)
            Assert.Equal("Beta", AppCore.CurrentSwitchName)

            ' the switch name picks Instances<Switch>.cfg: neither the user nor the program folder has it
            AppSettings.Switchname = "Missing"
            AppCore.Init()
            ' The switch name "Missing" makes Init look for InstancesMissing.cfg. It finds none,
            ' raises EndApplication with this text and leaves the list empty.
            Assert.Equal("InstancesMissing.cfg not found!" & vbNewLine & "Application will be closed...", ended)
            Assert.Empty(AppCore.Instances)

            ' a file with comment lines only holds no instance
            File.WriteAllText(user & "cfg/InstancesComments.cfg", "# SwitchName;IsDefault;Title;Url" & vbCrLf & "# Alpha;1;Alpha Titel;http://127.0.0.1:8731/")
            AppSettings.Switchname = "Comments"
            AppCore.Init()
            ' The file exists, but every line starts with "#", so it counts as empty.
            Assert.Equal("InstancesComments.cfg found but it's empty!" & vbNewLine & "Application will be closed...", ended)
            Assert.Empty(AppCore.Instances)
        Finally
            RemoveHandler AppCore.EndApplication, onEnd
            ' Restarts the reader, so the tests after this one see the normal instances again.
            TestEnv.StartReader()
        End Try
    End Sub
End Class
