' Lists the device IDs that the online account service reports for the current switch's user in a
' Telerik grid, lets the user delete one through the grid's last column, and reloads the list on
' refresh or whenever the switch's license load completes. Loading and deleting run on new named
' threads and report progress through lblStatus and lblInfo using localized texts keyed per switch
' name. The grid layout is restored once during Load and saved after column, grouping, sort or
' size changes, but only after Load has cleared IsLoading. Load runs FillControl, which loads the
' list synchronously, before it subscribes to the license event.
Option Compare Text
Imports mSecureReaderDataAccess
Imports mSecureReaderDataAccess.Configurations
Imports mSecureReaderDataAccess.DataClasses
Imports mUITools
Imports veldeDor.Library.mExtenders.Directories
Imports veldeDor.Library.mUITools.Windows.UIs
Imports Telerik.WinControls.UI

Public Class UcDeviceManager
    Private ControlGuid As String = Guid.NewGuid.ToString
    ''' <summary>
    ''' Stays True until the end of Load, so SaveGridLayout ignores the layout events raised while
    ''' FillControl docks the grid and restores its saved layout.
    ''' </summary>
    Private Property IsLoading As Boolean = True
    Private _SwitchName As String = String.Empty
    ''' <summary>
    ''' Every text key, layout and service lookup below goes through this name, so it selects which
    ''' Datas and Services instance the control works against.
    ''' </summary>
    Public Property SwitchName As String
        Get
            ' In the designer no switch exists, so an empty name is returned and nothing is
            ' resolved or cached.
            If (AppCore.IsInDesignMode()) Then Return String.Empty
            ' An empty or "default" name is resolved once to AppCore.CurrentSwitchName and cached,
            ' so later changes of the current switch do not affect this control.
            If (Len(_SwitchName) = 0 OrElse _SwitchName.Equals("default", StringComparison.OrdinalIgnoreCase)) Then _SwitchName = AppCore.CurrentSwitchName
            Return _SwitchName
        End Get
        Set(value As String)
            ' Under Option Compare Text this "=" ignores case, so changing "Main" to "MAIN"
            ' returns here and keeps the stored value.
            If _SwitchName = value Then Return
            ' "default" is never stored, so the getter keeps resolving it to the current switch
            ' name.
            If (value.Equals("default", StringComparison.OrdinalIgnoreCase)) Then Return
            _SwitchName = value
        End Set
    End Property
    Public Property AccountId As String = String.Empty

    Public Sub New()
        InitializeComponent()
        ' Attached here rather than with Handles, so the delete icon is formatted from
        ' construction on.
        AddHandler gvDeviceIdsRegistered.CellFormatting, AddressOf gvDeviceIdsRegistered_CellFormatting
    End Sub

    ''' <summary>
    ''' The handlers are added after FillControl, so its synchronous first load is not repeated by a
    ''' license event, and IsLoading is cleared last so layout saving starts only once everything is
    ''' filled.
    ''' </summary>
    Private Sub UcDeviceManager_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AddHandler AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged
        SetLabelTexts()
        FillControl()
        AddHandler Datas.Instances(SwitchName).LoadLicenseCompleted, AddressOf LoadLicense_completed
        Me.IsLoading = False
    End Sub

    Private Sub UcDeviceManager_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        ' AppCore is shared by the whole application, so without this it would keep calling back
        ' into the disposed control on every language change.
        RemoveHandler AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged
    End Sub

    ''' <summary>
    ''' The result, message and state of the license load are ignored; any completion triggers a
    ''' background reload of the list.
    ''' </summary>
    Private Sub LoadLicense_completed(result As Boolean, message As String, forceReloadLicense As Boolean, userState As Object)
        LoadDeviceIdsAsync()
    End Sub

#Region "LanguageChanged"
    Private Sub AppCore_LanguageChanged(newLanguageId As Short)
        ' Runs off the raising thread, so a language switch does not wait for all texts to be
        ' looked up.
        SetLabelTextsAsync()
    End Sub

    Private Sub SetLabelTextsAsync()
        Dim thread = New Threading.Thread(Sub()
                                              SetLabelTexts()
                                          End Sub)
        thread.Name = "SetLabelTexts()"
        thread.Start()
    End Sub

    Private Sub SetLabelTexts()
        ' Registers the transient texts first; the three calls that follow then set the labels
        ' back to their permanent texts.
        RegisterLabelControlsNotPermanentlyShown()

        'Label
        ExtendersUi.SetLabelControl(lblTitle, "mSecureReader.UcDeviceManager.lblTitle.Text", lblTitle.Text, , SwitchName)
        ExtendersUi.SetLabelControl(lblInfo, "mSecureReader.UcDeviceManager.lblInfo.Text", lblInfo.Text, , SwitchName, False)
        ExtendersUi.SetLabelControl(lblStatus, "mSecureReader.UcDeviceManager.lblStatus.Text", lblStatus.Text, , SwitchName)
        'Control
        For Each column In Me.gvDeviceIdsRegistered.Columns
            ' The key is built from the column name, so a column named colDelete uses
            ' "mSecureReader.UcDeviceManager.colDelete.Text" and renaming a column changes its
            ' key.
            ExtendersUi.SetGridViewColumnControl(column, Me.gvDeviceIdsRegistered, "mSecureReader.UcDeviceManager." & column.Name & ".Text",
                                                 column.HeaderText, LanguageTools.CurrentLanguageId, SwitchName)
        Next
    End Sub

    ''' <summary>
    ''' Calls SetLabelControl once for each text key that LoadDeviceIds and DeleteDeviceId show
    ''' later, with the same defaults and colors those methods use, so each of those keys is set up
    ''' for the current language and switch before it is needed.
    ''' </summary>
    Private Sub RegisterLabelControlsNotPermanentlyShown()
        ExtendersUi.SetLabelControl(Me.lblStatus, "mSecureReader.UcDeviceManager.lblInfo.Text.loading", "Ihre registrierten Geräte werden geladen...", , SwitchName, , , , Color.DarkGray)
        ExtendersUi.SetLabelControl(Me.lblInfo, "mSecureReader.UcDeviceManager.lblInfo.Text.loading", "Ihre registrierten Geräte werden geladen...", , SwitchName, False, , , Color.DarkGray)
        ExtendersUi.SetLabelControl(Me.lblInfo, "mSecureReader.UcDeviceManager.lblInfo.Text.ERROR.offline", "Der Online-Dienst kann nicht erreicht werden." & vbNewLine & "Bitte prüfen Sie Ihre Internetverbindung (ev. müssen Sie unter Konfiguration => Optionen die Netzwerkeinstellungen anpassen) oder probieren Sie es später nocheinmal.", , SwitchName, , , , Color.Red)
        ' "$[ERROR]" stays in the text here and is replaced only when LoadDeviceIds passes the
        ' actual error message as a placeholder.
        ExtendersUi.SetLabelControl(Me.lblInfo, "mSecureReader.UcDeviceManager.lblInfo.Text.ERROR.fail", "Ihre registrierten Geräte konnten nicht geladen werden:" & vbNewLine & "$[ERROR]", , SwitchName, False, True, , Color.Red)
        ExtendersUi.SetLabelControl(Me.lblInfo, "mSecureReader.UcDeviceManager.lblInfo.Text.loaded", "Ihre registrierten Geräte wurden erfolgreich geladen.", , SwitchName, False, , , Color.DarkGreen)


        ExtendersUi.SetLabelControl(Me.lblStatus, "mSecureReader.UcDeviceManager.lblInfo.Text.delete", "Ihre Gerätekennung wird entfernt...", , SwitchName, , , , Color.DarkGray)
        ExtendersUi.SetLabelControl(Me.lblInfo, "mSecureReader.UcDeviceManager.lblInfo.Text.delete", "Ihre Gerätekennung wird entfernt...", , SwitchName, False, , , Color.DarkGray)
        ExtendersUi.SetLabelControl(Me.lblInfo, "mSecureReader.UcDeviceManager.lblInfo.Text.ERROR.offline", "Der Online-Dienst kann nicht erreicht werden." & vbNewLine & "Bitte prüfen Sie Ihre Internetverbindung (ev. müssen Sie unter Konfiguration => Optionen die Netzwerkeinstellungen anpassen) oder probieren Sie es später nocheinmal.", , SwitchName, , , , Color.Red)
        ExtendersUi.SetLabelControl(Me.lblStatus, "mSecureReader.UcDeviceManager.lblInfo.Text.update License", "Ihre Lizenzdaten werden aktualisiert...", , SwitchName, False)
        ExtendersUi.SetLabelControl(Me.lblInfo, "mSecureReader.UcDeviceManager.lblInfo.Text.update License", "Ihre Lizenzdaten werden aktualisiert...", , SwitchName, False, , , Color.DarkGreen)
        ExtendersUi.SetLabelControl(Me.lblInfo, "mSecureReader.UcDeviceManager.lblInfo.Text.deleted", "Die Gerätekennung wurde erfolgreich entfernt.", , SwitchName, False, , , Color.DarkGreen)

        'Messageboxes
        Dim pnlNotification As New Panel
        pnlNotification.Name = "Messageboxes"
        pnlNotification.Visible = False
        ControlDelegates.AddControlToControls(Me, pnlNotification)
        ControlsHandler.RegisterControlVirtual(pnlNotification, "Delete Question", SwitchName, "mSecureReader.DeviceId.Question.delete", "Wollen Sie ihr Gerät mit der Kennung '$[Device.Id]' wirklich entfernen?")
    End Sub
#End Region

#Region "FillControl"

    ''' <summary>
    ''' Docks grid and info label to fill, scales the shared refresh image to 18×18 for the button,
    ''' restores the saved layout, and then loads the device list on the calling thread.
    ''' </summary>
    Private Sub FillControl()
        Me.gvDeviceIdsRegistered.Dock = DockStyle.Fill
        lblInfo.Dock = System.Windows.Forms.DockStyle.Fill
        bRefresh.Image = veldeDor.Library.mExtenders.ExtendImagesAndBitmaps.Resize(Datas.Instances(SwitchName).ImageRefresh, 18, 18)

        LoadGridLayout(Me.gvDeviceIdsRegistered)

        LoadDeviceIds()
    End Sub

    ''' <summary>
    ''' Has the side effect of renaming this control: for gvDeviceIdsRegistered, Me.Name becomes
    ''' "GridLayout", which is then returned and used as the layout key under "DeviceManager". For
    ''' any other grid the control's current name is returned unchanged.
    ''' </summary>
    Private Function GetGridNameByGrid(ByVal grid As RadGridView) As String
        If (grid Is gvDeviceIdsRegistered) Then Me.Name = "GridLayout"

        Return Me.Name
    End Function

    Private Sub LoadGridLayout(ByVal grid As RadGridView)
        Dim gridName = GetGridNameByGrid(grid)
        If (String.IsNullOrEmpty(gridName)) Then Exit Sub

        App.LoadGridLayout(grid, "DeviceManager", gridName, SwitchName)
        UpdateFonts(grid)
    End Sub

    Private Sub SaveGridLayout(ByVal grid As RadGridView)
        ' Every error while saving is skipped, so a failed save during a resize or sort never
        ' reaches the user.
        On Error Resume Next
        If (IsLoading) Then Exit Sub
        Dim gridName = GetGridNameByGrid(grid)
        If (String.IsNullOrEmpty(gridName)) Then Exit Sub

        App.SaveGridLayout(grid, "DeviceManager", gridName, SwitchName)
    End Sub

    Private Sub grids_ColumnWidthChanged(sender As Object, e As ColumnWidthChangedEventArgs) Handles gvDeviceIdsRegistered.ColumnWidthChanged
        ' The sender of these events is the grid's MasterGridViewTemplate, so Owner is used to get
        ' back to the RadGridView that SaveGridLayout expects.
        SaveGridLayout(CType(sender, MasterGridViewTemplate).Owner)
    End Sub

    Private Sub grids_GroupByChanged(sender As Object, e As GridViewCollectionChangedEventArgs) Handles gvDeviceIdsRegistered.GroupByChanged
        SaveGridLayout(CType(sender, MasterGridViewTemplate).Owner)
    End Sub

    Private Sub grids_GroupSortChanged(sender As Object, e As GridViewGroupSortChangedEventArgs) Handles gvDeviceIdsRegistered.GroupSortChanged
        SaveGridLayout(CType(sender, MasterGridViewTemplate).Owner)
    End Sub

    Private Sub grids_SizeChanged(sender As Object, e As EventArgs) Handles gvDeviceIdsRegistered.SizeChanged
        ' SizeChanged is raised by the grid itself, so the sender is cast directly.
        SaveGridLayout(CType(sender, RadGridView))
    End Sub
    Private Sub grids_SortChanged(sender As Object, e As GridViewCollectionChangedEventArgs) Handles gvDeviceIdsRegistered.SortChanged
        SaveGridLayout(CType(sender, MasterGridViewTemplate).Owner)
    End Sub

#End Region


    ''' <summary>
    ''' Used by the refresh button and by the license event, so the service call does not block the
    ''' caller.
    ''' </summary>
    Private Sub LoadDeviceIdsAsync()
        Dim thread = New Threading.Thread(Sub()
                                              LoadDeviceIds()
                                          End Sub)
        thread.Name = "LoadDeviceIds()"
        thread.Start()
    End Sub
    ''' <summary>
    ''' Shows the loading text, resets the grid with SetGridView(False, False), checks that the
    ''' service is online, and asks the account web service for the user's device IDs with the
    ''' switch's stored credentials. Only errormsg decides the outcome: any non-empty message shows
    ''' the failure text, otherwise the loaded text is shown and the returned devices are bound.
    ''' </summary>
    Private Sub LoadDeviceIds()

        If (AppCore.IsInDesignMode) Then Return
        ExtendersUi.SetLabelControl(Me.lblStatus, "mSecureReader.UcDeviceManager.lblInfo.Text.loading", "Ihre registrierten Geräte werden geladen...", , SwitchName, , , , Color.DarkGray)
        ExtendersUi.SetLabelControl(Me.lblInfo, "mSecureReader.UcDeviceManager.lblInfo.Text.loading", "Ihre registrierten Geräte werden geladen...", , SwitchName, , , , Color.DarkGray)
        veldeDor.Library.mUITools.Windows.UIs.Telerik.ControlDelegates.SetGridView(Me.gvDeviceIdsRegistered, False, False)

        Dim service = Services.Instances(SwitchName)
        If (Not service.IsOnline(, )) Then
            ' Empties the status label so that only the red offline message in lblInfo remains;
            ' the grid stays as reset above.
            veldeDor.Library.mUITools.Windows.UIs.Telerik.ControlDelegates.SetLabelElement(lblStatus, "", Nothing, Nothing, True, True, "")
            ExtendersUi.SetLabelControl(Me.lblInfo, "mSecureReader.UcDeviceManager.lblInfo.Text.ERROR.offline", "Der Online-Dienst kann nicht erreicht werden." & vbNewLine & "Bitte prüfen Sie Ihre Internetverbindung (ev. müssen Sie unter Konfiguration => Optionen die Netzwerkeinstellungen anpassen) oder probieren Sie es später nocheinmal.", , SwitchName, , , , Color.Red)
            Exit Sub
        End If

        Dim devices As IEnumerable(Of srBenutzerkonto.Lizenz_Client) = Nothing
        Dim errormsg = String.Empty
        ' Starts as Fail_NO_User and is passed by reference for the web call to fill; nothing
        ' below reads it.
        Dim isLoggedIn As srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult = srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult.Fail_NO_User
        With Services.Instances(SwitchName)
            Try
                devices = .wsBenutzerkonto.GetMyDeviceIds(.Username, .Password, isLoggedIn, errormsg)
            Catch ex As Exception
                ' An exception is turned into an error message, so it ends in the same failure
                ' branch as an error reported by the service.
                errormsg = ex.Message
            End Try
        End With
        ' For example, if the call fails with "Timeout", lblInfo reads the failure text with
        ' "$[ERROR]" replaced by "Timeout", and the grid keeps the state it was given at the start
        ' of this method.
        If (Len(errormsg) > 0) Then
            veldeDor.Library.mUITools.Windows.UIs.Telerik.ControlDelegates.SetLabelElement(Me.lblStatus, "", Nothing, Nothing, True, True, "")
            Dim placeholders = New List(Of KeyValuePair(Of String, String))
            placeholders.Add(New KeyValuePair(Of String, String)("$[ERROR]", errormsg))
            ExtendersUi.SetLabelControl(Me.lblInfo, "mSecureReader.UcDeviceManager.lblInfo.Text.ERROR.fail", "Ihre registrierten Geräte konnten nicht geladen werden:" & vbNewLine & "$[ERROR]", , SwitchName, , , placeholders, Color.Red)
        Else
            veldeDor.Library.mUITools.Windows.UIs.Telerik.ControlDelegates.SetLabelElement(Me.lblStatus, "", Nothing, Nothing, True, True, "")
            ExtendersUi.SetLabelControl(Me.lblInfo, "mSecureReader.UcDeviceManager.lblInfo.Text.loaded", "Ihre registrierten Geräte wurden erfolgreich geladen.", , SwitchName, False, , , Color.DarkGreen)
            ' SetGridView(True, True, devices) binds the returned devices to the grid, whereas the
            ' earlier call with False, False only reset it.
            veldeDor.Library.mUITools.Windows.UIs.Telerik.ControlDelegates.SetGridView(Me.gvDeviceIdsRegistered, True, True, devices)
        End If
    End Sub

    Private Sub DeleteDeviceIdAsync(ByVal deviceId As String)
        ' The lambda captures deviceId, so each deletion runs on its own thread with the ID chosen
        ' when it started.
        Dim thread = New Threading.Thread(Sub()
                                              DeleteDeviceId(deviceId)
                                          End Sub)
        thread.Name = "DeleteDeviceId()"
        thread.Start()
    End Sub
    ''' <summary>
    ''' Follows the same pattern as LoadDeviceIds: show progress, reset the grid, and stop with the
    ''' offline message if the service cannot be reached. On success it runs the license sync and
    ''' then reloads the list on this same background thread.
    ''' </summary>
    Private Sub DeleteDeviceId(ByVal deviceId As String)
        ExtendersUi.SetLabelControl(Me.lblStatus, "mSecureReader.UcDeviceManager.lblInfo.Text.delete", "Ihre Gerätekennung wird entfernt...", , SwitchName, , , , Color.DarkGray)
        ExtendersUi.SetLabelControl(Me.lblInfo, "mSecureReader.UcDeviceManager.lblInfo.Text.delete", "Ihre Gerätekennung wird entfernt...", , SwitchName, , , , Color.DarkGray)
        veldeDor.Library.mUITools.Windows.UIs.Telerik.ControlDelegates.SetGridView(Me.gvDeviceIdsRegistered, False, False)

        Dim service = Services.Instances(SwitchName)
        If (Not service.IsOnline(, )) Then
            veldeDor.Library.mUITools.Windows.UIs.Telerik.ControlDelegates.SetLabelElement(Me.lblStatus, "", Nothing, Nothing, True, True, "")
            ExtendersUi.SetLabelControl(Me.lblInfo, "mSecureReader.UcDeviceManager.lblInfo.Text.ERROR.offline", "Der Online-Dienst kann nicht erreicht werden." & vbNewLine & "Bitte prüfen Sie Ihre Internetverbindung (ev. müssen Sie unter Konfiguration => Optionen die Netzwerkeinstellungen anpassen) oder probieren Sie es später nocheinmal.", , SwitchName, , , , Color.Red)
            Exit Sub
        End If

        Dim msg As String = String.Empty
        ' RemoveDeviceId reports failure through its return value and fills msg by reference; msg
        ' is shown only in the failure branch.
        If Datas.Instances(SwitchName).RemoveDeviceId(deviceId, True, True, msg) Then
            ExtendersUi.SetLabelControl(Me.lblStatus, "mSecureReader.UcDeviceManager.lblInfo.Text.update License", "Ihre Lizenzdaten werden aktualisiert...", , SwitchName)
            ExtendersUi.SetLabelControl(Me.lblInfo, "mSecureReader.UcDeviceManager.lblInfo.Text.update License", "Ihre Lizenzdaten werden aktualisiert...", , SwitchName, , , , Color.DarkGreen)
            ' Runs the "LicenseUpdate.sync" action with this control as the caller before the
            ' success message is shown.
            Datas.Instances(SwitchName).ExecuteAction(Me, "LicenseUpdate.sync")

            veldeDor.Library.mUITools.Windows.UIs.Telerik.ControlDelegates.SetLabelElement(Me.lblStatus, "", Nothing, Nothing, True, True, "")
            ExtendersUi.SetLabelControl(Me.lblInfo, "mSecureReader.UcDeviceManager.lblInfo.Text.deleted", "Die Gerätekennung wurde erfolgreich entfernt.", , SwitchName, , , , Color.DarkGreen)
            ' The reload immediately replaces the "deleted" texts with the loading and then the
            ' loaded or error texts.
            LoadDeviceIds()
        Else
            veldeDor.Library.mUITools.Windows.UIs.Telerik.ControlDelegates.SetLabelElement(Me.lblStatus, "", Nothing, Nothing, True, True, "")
            ' Shows the message returned by RemoveDeviceId as is, in red, without a localized key.
            ControlDelegates.SetLabel(Me.lblInfo, msg, , Color.Red)
        End If
    End Sub

    Private Sub gvDeviceIdsRegistered_CellClick(sender As Object, e As GridViewCellEventArgs) Handles gvDeviceIdsRegistered.CellClick
        ' Only clicks in the last column of rows bound to a Lizenz_Client count; with four columns
        ' that is index 3, and rows without such a bound item are ignored.
        If e.ColumnIndex = Me.gvDeviceIdsRegistered.Columns.Count - 1 AndAlso TypeOf e.Row.DataBoundItem Is mSecureReaderDataAccess.srBenutzerkonto.Lizenz_Client Then
            'Delete
            Dim deviceId = CType(e.Row.DataBoundItem, mSecureReaderDataAccess.srBenutzerkonto.Lizenz_Client).ID_Device
            ' The localized question has "$[Device.Id]" replaced by the row's ID, so ID "ABC"
            ' gives "…mit der Kennung 'ABC' wirklich entfernen?". Deletion starts only after the
            ' user answers Yes.
            If MessageBox.Show(Replace(LabelTools.Text("mSecureReader.DeviceId.Question.delete", "Wollen Sie ihr Gerät mit der Kennung '$[Device.Id]' wirklich entfernen?", 0, SwitchName), "$[Device.Id]", deviceId), LabelTools.DefaultTextDeleteQuestion(0, SwitchName), MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
                DeleteDeviceIdAsync(deviceId)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The last column (colDelete) shows the delete icon in every row.
    ''' </summary>
    Private Sub gvDeviceIdsRegistered_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs)
        ' Whatever the bound value is, the last column displays the window_close resource scaled
        ' to 16×16, and CellClick treats a click on it as a delete request.
        If e.ColumnIndex = Me.gvDeviceIdsRegistered.Columns.Count - 1 Then e.Value = My.Resources.window_close.Resize(16, 16)
    End Sub

    Private Sub bRefresh_Click(sender As Object, e As EventArgs) Handles bRefresh.Click
        ' Reloads in the background; each click starts a new thread, even while a previous load is
        ' still running.
        LoadDeviceIdsAsync()
    End Sub
End Class
