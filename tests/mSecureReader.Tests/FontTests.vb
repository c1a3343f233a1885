Imports System.Drawing
Imports mSecureReaderDataAccess
Imports veldeDor.Library.mAppSettings
Imports veldeDor.Library.mExtenders

''' <summary>The font chosen in Konfiguration > Schriftart goes to Font.cfg and AppCore.LoadFont reads it back.</summary>
Public Class FontTests
    <Fact>
    Public Sub FontIsSavedOnlyWhenReadyAndLoadedBack()
        TestEnv.UseTempUser()
        Dim fontCfg As String = Paths.UserPath().ConcatPath(AppCore.CurrentSwitchName & "\config\layouts\Font.cfg")
        Dim before As Font = AppCore.Font
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Try
            AppCore.IsReady = True
            AppCore.Font = New Font(FontFamily.GenericSansSerif, 13, FontStyle.Bold)
            Assert.True(IO.File.Exists(fontCfg))

            ' Before the window is ready a change is applied but not saved.
            AppCore.IsReady = False
            AppCore.Font = New Font(FontFamily.GenericSansSerif, 8)
            AppCore.LoadFont()
            Assert.Equal(13.0F, AppCore.Font.Size)
            Assert.Equal(FontStyle.Bold, AppCore.Font.Style)

            ' a fractional size read back under a culture with a decimal comma
            AppCore.IsReady = True
            AppCore.Font = New Font(FontFamily.GenericSansSerif, 12.5F)
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
            AppCore.LoadFont()
            Assert.Equal(12.5F, AppCore.Font.Size)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = culture
            AppCore.IsReady = True
            AppCore.Font = before
            AppCore.IsReady = False
        End Try
    End Sub
End Class
