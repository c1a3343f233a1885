Imports System.Windows.Forms
Imports mSecureReaderDataAccess
Imports mSecureReaderDataAccess.DataClasses
Imports mSecureReader_Windows

''' <summary>The UI language back to German relabels from the German texts, not from the French placeholders; a relabelled option the administrator locked stays locked.</summary>
Public Class LanguageSwitchTests
    <Fact>
    Public Sub BackToGermanRelabelsFromTheGermanText()
        TestEnv.StartReader()
        Const key As String = "mSecureReader.Tests.LanguageSwitch.Text"
        Dim before As Short = LanguageTools.CurrentLanguageId
        Assert.True(TestEnv.WaitUntil(Function() Services.Instances(AppCore.CurrentSwitchName).IsOnline(True)))
        ' the options page with a switch the administrator locked (the program's disable file)
        Dim lockFile As String = Path.Combine(veldeDor.Library.mAppSettings.Paths.ApplicationPath().Replace("\", "/"), "disableCustExperianceProgram.option")
        File.WriteAllText(lockFile, "")
        Dim form As New Form()
        Dim options As New UcOptionsConfig With {.Dock = DockStyle.Fill}
        form.Controls.Add(options)
        form.Show()
        Dim protocolize As Control = options.Controls.Find("chkProtocolizeEvents", True).Single()
        Dim germanText As String = protocolize.Text
        Try
            LanguageTools.CurrentLanguageId = LanguageTools.GetLanguageIdOfLanguageCode("F")
            Dim french As String = LabelTools.Text(key, "Datei")
            Assert.Equal("[F] Datei", french)
            ' relabelled, the locked switch stays locked
            Assert.True(TestEnv.Pump(Function() protocolize.Text <> germanText))
            Assert.False(protocolize.Enabled)

            ' A relabel passes the control's current text as default (ControlsHandler.RegisterControlVirtual).
            LanguageTools.CurrentLanguageId = LanguageTools.LanguageIdMaster
            Assert.Equal("Datei", LabelTools.Text(key, french))
        Finally
            LanguageTools.CurrentLanguageId = before
            File.Delete(lockFile)
            form.Dispose()
        End Try
    End Sub
End Class
