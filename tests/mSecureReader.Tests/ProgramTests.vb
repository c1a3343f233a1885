Imports System.Windows.Forms
Imports veldeDor.Library.mAppSettings
Imports mSecureReader_Windows

Public Class ProgramTests
    ' App.Main's path after AppCore.Init: the main window with its menus and the current switch's portfolio;
    ' closing it saves the window and splitter layout of the switch.
    <Fact>
    Public Sub MainWindowWithMenusAndPortfolioSavesItsLayout()
        TestEnv.StartReader()
        ' its own instance: the closed window's handlers stay on this switch's services (one window per process in the program)
        Dim user As String = TestEnv.NewTempFolder("msr_win")
        Directory.CreateDirectory(user & "cfg")
        File.WriteAllText(user & "cfg/Instances.cfg", "Window;1;Fenster;http://127.0.0.1:8731/")
        Paths.OverwriteUserPath(user)
        AppSettings.Switchname = "Default"
        mSecureReaderDataAccess.AppCore.Init()
        Dim layouts As String = user.Replace("\", "/") & "Window/config/layouts/"
        ' the update check at Load is a synchronous call on the UI thread that at times never returns from the stand-in
        mSecureReaderDataAccess.AppCore.AppUpdateMessages = False
        Dim form As New FormMainDPI()
        Try
            form.Show()
            Dim split As SplitContainer = DirectCast(form.Controls.Find("SplitContainer1", True).Single(), SplitContainer)
            Assert.True(TestEnv.Pump(Function() form.IsReady AndAlso form.MainMenuStrip.Items.Count >= 4 AndAlso split.Panel1.Controls.Count > 0, 30))
            Assert.Equal({"Datei", "Verwaltung", "Konfiguration", "Infos"}, form.MainMenuStrip.Items.Cast(Of ToolStripItem).Take(4).Select(Function(i) i.Text).ToArray())
            Assert.IsType(Of UcPortfolio)(split.Panel1.Controls.Cast(Of Control).Single())
            ' the help entry's text is registered under its own label key, for the labels editor
            Assert.True(TestEnv.Pump(Function() ControlsHandler.GetControls("").Any(Function(c) c.LabelKey = "mSecureReader.TopMenu.Info.Help.Text")))

            form.Size = New Drawing.Size(901, 602)
            split.SplitterDistance = 333
            form.Close()
            ' the portfolio's worker threads hand their results to this thread: let them finish
            TestEnv.Pump(Function() False, 5)
            Dim window As String = File.ReadAllText(layouts & "MainWindow.cfg")
            Assert.Contains("901", window)
            Assert.Contains("602", window)
            Assert.Contains("333", File.ReadAllText(layouts & "MainSplitter.cfg"))
        Finally
            form.Dispose()
            AppSettings.Switchname = "Default"
            Paths.OverwriteUserPath(TestEnv.UserFolder)
            TestEnv.StartReader()
        End Try
    End Sub
End Class
