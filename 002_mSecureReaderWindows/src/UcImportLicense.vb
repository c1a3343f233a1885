Option Compare Text

Imports System.IO
Imports mSecureReaderDataAccess
Imports mSecureReaderDataAccess.DataClasses
Imports veldeDor.Library.mUITools.Windows.UIs

''' <summary>
''' Imports a licence file (.v2.srl) offline, like the browse button of UcLogIn. The file is
''' decrypted first; a file that gives no licence is refused and not copied.
''' </summary>
Partial Public Class UcImportLicense

    ''' <summary>
    ''' Backing field. It is empty until set, or until the getter caches the current switch name.
    ''' </summary>
    Private _SwitchName As String = String.Empty
    Public Property SwitchName() As String
        Get
            ' Design mode returns an empty string and leaves the cache unchanged.
            If AppCore.IsInDesignMode Then Return String.Empty
            ' Empty or "default" resolves to the current switch, and the result is cached.
            If Len(_SwitchName) = 0 OrElse _SwitchName.Equals("default", StringComparison.OrdinalIgnoreCase) Then
                _SwitchName = AppCore.CurrentSwitchName
            End If
            Return _SwitchName
        End Get
        Set(value As String)
            If AppCore.IsInDesignMode Then Exit Property
            ' Option Compare Text makes this comparison ignore case. "default" never replaces a
            ' stored name.
            If _SwitchName = value OrElse value.Equals("default", StringComparison.OrdinalIgnoreCase) Then Exit Property
            _SwitchName = value
        End Set
    End Property

    ''' <summary>
    ''' Load subscribes to language changes, which Disposed removes again, and labels the captions
    ''' once.
    ''' </summary>
    Private Sub UcImportLicense_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If AppCore.IsInDesignMode Then Exit Sub
        AddHandler AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged
        SetLabelTexts()
    End Sub

    Private Sub UcImportLicense_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        RemoveHandler AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged
    End Sub

    ''' <summary>
    ''' The captions are relabelled on a new thread. An import message already in lblInfo keeps its
    ''' language until the next import.
    ''' </summary>
    Private Sub AppCore_LanguageChanged(newLanguageId As Short)
        If AppCore.IsInDesignMode Then Exit Sub
        Dim th As New Threading.Thread(Sub() SetLabelTexts()) With {.Name = "SetLabelTexts()"}
        th.Start()
    End Sub

    Private Sub SetLabelTexts()
        If AppCore.IsInDesignMode Then Exit Sub
        RegisterLabelControlsNotPermanentlyShown()
        ExtendersUi.SetLabelControl(lblTitle, "mSecureReader.UcImportLicense.lblTitle.Text", lblTitle.Text, SwitchName:=SwitchName)
        ExtendersUi.SetLabelControl(lblOfflineSrl, "mSecureReader.UcImportLicense.lblOfflineSrl.Text", lblOfflineSrl.Text, SwitchName:=SwitchName)
    End Sub

    Private Sub RegisterLabelControlsNotPermanentlyShown()
        ' Success and failure are both shown in lblInfo, under their own keys.
        ControlsHandler.RegisterControl(lblInfo, "mSecureReader.UcImportLicense.Import.OK", SwitchName, "Die Lizenzdatei wurde erfolgreich eingelesen.")
        ControlsHandler.RegisterControl(lblInfo, "mSecureReader.UcImportLicense.Import.fail", SwitchName, "Die Lizenzdatei konnte nicht eingelesen werden." & vbNewLine & "$[ERROR]")
        ' The dialog title is registered under UcLogIn's key, the same key bBrowseSrl_Click reads,
        ' so both controls share one translation.
        ControlsHandler.RegisterControlVirtual(Me, "dlgOpenSrl", SwitchName, "mSecureReader.UcLogIn.Select SRL.Title", "Lokal gespeicherte Lizenzdatei suchen...")
    End Sub

    Private Sub bBrowseSrl_Click(sender As Object, e As EventArgs) Handles bBrowseSrl.Click
        If AppCore.IsInDesignMode Then Exit Sub
        ' The dialog accepts only one existing file matching *.v2.srl.
        Dim browser As New OpenFileDialog With {
            .AddExtension = True,
            .CheckFileExists = True,
            .CheckPathExists = True,
            .DefaultExt = ".v2.Srl",
            .Filter = "SecureReader-Lizenzdatei|*.v2.srl",
            .Multiselect = False,
            .Title = LabelTools.Text("mSecureReader.UcLogIn.Select SRL.Title", "Lokal gespeicherte Lizenzdatei suchen...", 0, SwitchName)
        }
        ' A cancelled dialog leaves FileName empty, so nothing is imported.
        If browser.ShowDialog() = DialogResult.OK AndAlso Len(browser.FileName) > 0 Then
            tOfflineSrl.Text = browser.FileName
            ' The path is shown first. ImportSrl's result is not used here, because the outcome is
            ' shown in lblInfo.
            ImportSrl(New FileInfo(browser.FileName))
        End If
    End Sub

    ''' <summary>
    ''' Returns True when the file was taken over as the instance's licence file.
    ''' </summary>
    Private Function ImportSrl(srl As FileInfo) As Boolean
        ' err is filled either by DecryptLicense, by ImportSrl, or with the checksum text, and
        ' ends up in the failure message.
        Dim err As String = String.Empty
        Dim result As Boolean = False
        With Datas.Instances(SwitchName)
            ' An existing file that decrypts to no licence is refused here, and ImportSrl is never
            ' called. A file that decrypts, or one that no longer exists, goes on to ImportSrl,
            ' which then decides the result and err.
            If srl.Exists AndAlso IsNothing(.DecryptLicense(File.ReadAllBytes(srl.FullName), err)) Then
                ' Not a licence: the code's checksum message.
                err = LabelTools.Text("mSecureReader.Portfolio.Error.open License.validate.checksum", "Die Lizenz ist ungültig. Die Lizenzdatei ist beschädigt oder wurde manipuliert.", , SwitchName)
            Else
                ' result stays False unless this call succeeds, and only result decides which
                ' message follows.
                result = .ImportSrl(srl, err, Nothing)
            End If
        End With

        ' Success shows the OK text in green. Failure shows the fail text in dark red, with
        ' "$[ERROR]" replaced by err.
        If result Then
            ExtendersUi.SetLabelControl(lblInfo, "mSecureReader.UcImportLicense.Import.OK", "Die Lizenzdatei wurde erfolgreich eingelesen.", -1, SwitchName, True, True, Nothing, Color.Green, Nothing)
        Else
            ' The single pair replaces the placeholder with err; an empty err leaves only the
            ' first line of the message visible.
            Dim lstReplace As New List(Of KeyValuePair(Of String, String)) From {
                New KeyValuePair(Of String, String)("$[ERROR]", err)
            }
            ExtendersUi.SetLabelControl(lblInfo, "mSecureReader.UcImportLicense.Import.fail", "Die Lizenzdatei konnte nicht eingelesen werden." & vbNewLine & "$[ERROR]", -1, SwitchName, True, True, lstReplace, Color.DarkRed, Nothing)
        End If
        Return result
    End Function

End Class
