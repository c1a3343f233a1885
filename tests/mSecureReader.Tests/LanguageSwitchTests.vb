Imports mSecureReaderDataAccess
Imports mSecureReaderDataAccess.DataClasses

''' <summary>Jobs 15/1: the UI language back to German relabels from the German texts, not from the French placeholders.</summary>
Public Class LanguageSwitchTests
    <Fact>
    Public Sub BackToGermanRelabelsFromTheGermanText()
        TestEnv.StartReader()
        Const key As String = "mSecureReader.Tests.LanguageSwitch.Text"
        Dim before As Short = LanguageTools.CurrentLanguageId
        Assert.True(TestEnv.WaitUntil(Function() Services.Instances(AppCore.CurrentSwitchName).IsOnline(True)))
        Try
            LanguageTools.CurrentLanguageId = LanguageTools.GetLanguageIdOfLanguageCode("F")
            Dim french As String = LabelTools.Text(key, "Datei")
            Assert.Equal("[F] Datei", french)

            ' A relabel passes the control's current text as default (ControlsHandler.RegisterControlVirtual).
            LanguageTools.CurrentLanguageId = LanguageTools.LanguageIdMaster
            Assert.Equal("Datei", LabelTools.Text(key, french))
        Finally
            LanguageTools.CurrentLanguageId = before
        End Try
    End Sub
End Class
