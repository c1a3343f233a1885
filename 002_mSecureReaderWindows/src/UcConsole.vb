' Shows a per-switch diagnostic log in a rich text box. On load, ResetLog writes a header
' describing the instance, its settings files and the OS. Init then subscribes to
' AppCore.DebugWrite, so each later debug message is appended after that header, filtered by
' SwitchName. Disposal unsubscribes both AppCore events, and the designer skips all runtime work.
Option Compare Text

Imports mSecureReaderDataAccess

Partial Public Class UcConsole

    Private _SwitchName As String = String.Empty
    Public Property SwitchName() As String
        Get
            If AppCore.IsInDesignMode Then
                Return String.Empty
            End If

            ' An empty or "default" value is replaced by AppCore.CurrentSwitchName and stored, so
            ' later reads keep returning that cached name even if the current switch changes
            ' afterwards.
            If (Len(_SwitchName) = 0) OrElse _SwitchName.Equals("default", StringComparison.OrdinalIgnoreCase) Then
                _SwitchName = AppCore.CurrentSwitchName
            End If

            Return _SwitchName
        End Get
        Set(value As String)
            If AppCore.IsInDesignMode Then Exit Property
            ' Under Option Compare Text this test ignores case. Assigning "default" is ignored,
            ' which leaves the previous name in place.
            If _SwitchName = value Then Exit Property
            If value.Equals("default", StringComparison.OrdinalIgnoreCase) Then Exit Property
            _SwitchName = value
        End Set
    End Property

    Private Sub UcConsole_Load(sender As Object, e As EventArgs) Handles Me.Load
        If mSecureReaderDataAccess.AppCore.IsInDesignMode Then Exit Sub
        Init()
    End Sub

    ''' <summary>
    ''' Unhooks both AppCore events so the shared event sources stop calling into this disposed
    ''' control.
    ''' </summary>
    Private Sub UcConsole_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        If mSecureReaderDataAccess.AppCore.IsInDesignMode Then Exit Sub
        RemoveHandler AppCore.DebugWrite, AddressOf _DebugWrite
        RemoveHandler AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged
    End Sub

    Private Sub Init()
        If mSecureReaderDataAccess.AppCore.IsInDesignMode Then Exit Sub

        ' The header is written before DebugWrite is subscribed, so messages land after it. A
        ' failing subscription is swallowed, and the log then shows only the header.
        ResetLog()
        Try
            AddHandler AppCore.DebugWrite, AddressOf _DebugWrite
        Catch
        End Try

        AddHandler AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged

        SetLabelTextsAsync()
    End Sub
    Private Sub AppCore_LanguageChanged(newLanguageId As Short)
        If mSecureReaderDataAccess.AppCore.IsInDesignMode Then Exit Sub

        SetLabelTextsAsync()
    End Sub

    ''' <summary>
    ''' Each call starts a new named thread and returns at once.
    ''' </summary>
    Private Sub SetLabelTextsAsync()
        If mSecureReaderDataAccess.AppCore.IsInDesignMode Then Exit Sub

        Dim th As New Threading.Thread(Sub() SetLabelTexts()) With {.Name = "SetLabelTexts()"}
        th.Start()
    End Sub
    Private Sub SetLabelTexts()
        If mSecureReaderDataAccess.AppCore.IsInDesignMode Then Exit Sub
    End Sub

    Private Sub _DebugWrite(ByVal source As String, ByVal message As String, ByVal sourceSwitchName As String)
        ' Messages tagged with another switch are dropped, and the name test ignores case.
        ' Untagged messages appear in every console, labelled "unspecific".
        If (Len(sourceSwitchName) > 0) AndAlso Not sourceSwitchName = SwitchName Then Exit Sub

        If Len(sourceSwitchName) = 0 Then sourceSwitchName = "unspecific"
        Try
            ' The entry reads: timestamp, colon, tab, switch, two tabs, source, tab, message, line
            ' break. Each line break inside the message gets six tabs after it, so continuation
            ' lines sit indented under the entry.
            veldeDor.Library.mUITools.Windows.UIs.ControlDelegates.SetRichTextBox(tLog,
                String.Format("{2}:{1}{5}{1}{1}{3}{1}{4}{0}",
                              vbCrLf, vbTab, veldeDor.Library.mExtenders.ExtendDateTime.FormatDateTime(DateTime.Now, "dd.MM.yyyy HH:mm:ss"), source, Replace(message, vbCrLf, vbCrLf & vbTab & vbTab & vbTab & vbTab & vbTab & vbTab), sourceSwitchName), True, True)
        Catch ex As Exception
            ' Write failures go to the standard console, not into the log.
            Console.WriteLine(ex.Message)
        End Try
    End Sub
    Private Sub ResetLog()
        ' Every lookup is keyed by the resolved SwitchName. The header lists instance info, device
        ' id, the global, priority and switch settings files with existence and item count, then
        ' the OS, closed by a separator.
        Dim logText As String = $"{mSecureReaderDataAccess.Datas.Instances(SwitchName).InstanceInfo}{vbCrLf}" &
                             $"Application Path = {veldeDor.Library.mAppSettings.Paths.ApplicationPath}{vbCrLf}" &
                             $"DeviceId = {mSecureReaderDataAccess.Services.Instances(SwitchName).DeviceId(False)}{vbCrLf}{vbCrLf}" &
                             $"Global-Settings = {veldeDor.Library.mAppSettings.AppSettings.SettingsFileGlobal.FullName} (exists = {veldeDor.Library.mAppSettings.AppSettings.SettingsFileGlobal.Exists.ToString}; Count = {veldeDor.Library.mAppSettings.AppSettings.SettingsItemsGlobal.Count}){vbCrLf}" &
                             $"Priority-Settings = {veldeDor.Library.mAppSettings.AppSettings.SettingsFilePriority.FullName} (exists = {veldeDor.Library.mAppSettings.AppSettings.SettingsFilePriority.Exists.ToString}; Count = {veldeDor.Library.mAppSettings.AppSettings.SettingsItemsPriority.Count}){vbCrLf}" &
                             $"{SwitchName}-Settings = {veldeDor.Library.mAppSettings.AppSettings.SettingsFile(SwitchName).FullName} (exists = {veldeDor.Library.mAppSettings.AppSettings.SettingsFile(SwitchName).Exists.ToString}; Count = {veldeDor.Library.mAppSettings.AppSettings.SettingsItems(veldeDor.Library.mAppSettings.AppSettings.eSettingsType._default, SwitchName).Count}){vbCrLf}{vbCrLf}" &
                             $"OS-Info = {My.Computer.Info.OSFullName}, Version {My.Computer.Info.OSVersion}{vbCrLf}" &
                             $"***********************************************************************************************************************************************************{vbCrLf}{vbCrLf}{vbCrLf}"
        ' Differs from the call in _DebugWrite only in the third argument, False here and True
        ' there.
        veldeDor.Library.mUITools.Windows.UIs.ControlDelegates.SetRichTextBox(tLog, logText, False, True)
    End Sub
    Private Sub bClear_Click(sender As Object, e As EventArgs) Handles bClear.Click
        ResetLog()
    End Sub

    Private Sub bSend_Click(sender As Object, e As EventArgs) Handles bSend.Click

    End Sub

    Private Sub bSave_Click(sender As Object, e As EventArgs) Handles bSave.Click

    End Sub


End Class
