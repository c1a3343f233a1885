Imports System.Windows.Forms
Imports veldeDor.Library.mAppSettings
Imports mSecureReader_Windows

Public Class ProgramTests
    Private Shared Function Pump(condition As Func(Of Boolean), Optional seconds As Integer = 30) As Boolean
        Dim until As Date = Now.AddSeconds(seconds)
        While Not condition() AndAlso Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        End While
        Return condition()
    End Function

    ' App.Main's path after AppCore.Init: the main window with its menus and the current switch's portfolio;
    ' closing it saves the window and splitter layout of the switch.
    <Fact>
    Public Sub MainWindowWithMenusAndPortfolioSavesItsLayout()
        TestEnv.StartReader()
        Dim layouts As String = Paths.UserPath.Replace("\", "/") & "Reader/config/layouts/"
        Dim form As New FormMainDPI()
        Try
            form.Show()
            Assert.True(Pump(Function() form.IsReady AndAlso form.MainMenuStrip.Items.Count >= 4))
            Assert.Equal({"Datei", "Verwaltung", "Konfiguration", "Infos"}, form.MainMenuStrip.Items.Cast(Of ToolStripItem).Take(4).Select(Function(i) i.Text).ToArray())
            Dim split As SplitContainer = DirectCast(form.Controls.Find("SplitContainer1", True).Single(), SplitContainer)
            Assert.IsType(Of UcPortfolio)(split.Panel1.Controls.Cast(Of Control).Single())

            form.Size = New Drawing.Size(901, 602)
            split.SplitterDistance = 333
            form.Close()
            Dim window As String = File.ReadAllText(layouts & "MainWindow.cfg")
            Assert.Contains("901", window)
            Assert.Contains("602", window)
            Assert.Contains("333", File.ReadAllText(layouts & "MainSplitter.cfg"))
        Finally
            form.Dispose()
        End Try
    End Sub
End Class
