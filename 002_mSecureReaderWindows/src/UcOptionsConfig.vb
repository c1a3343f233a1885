' A user control that shows four option checkboxes and binds each one to a setting on AppCore. On
' Load it subscribes to AppCore.LanguageChanged, sets the localized texts, copies the AppCore
' values into the boxes, clears IsLoading and raises IsReady. Each CheckStateChanged handler
' writes its box back to AppCore, but only after loading has finished. HandleControls derives the
' state of the two auto-update boxes from chkProtocolizeEvents and from the AppCore CanBeChanged
' flags, and it runs again after every fill, protocolize toggle and text refresh.
Imports mSecureReaderDataAccess
Imports mExtenders

Public Class UcOptionsConfig
    Inherits _BaseControl
#Region "Events"
    Public Event IsReady()
#End Region ' Events

#Region "Fields"
    ''' <summary>
    ''' Stays True until Load finishes, so the Checked assignments in FillControl do not write the
    ''' same values straight back to AppCore.
    ''' </summary>
    Private IsLoading As Boolean = True
#End Region ' Fields

#Region "Methods"
    Private Sub UcOptionsConfig_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' In the designer the control never subscribes, never reads AppCore and never raises
        ' IsReady.
        If AppCore.IsInDesignMode Then
            Return
        End If

        ' This subscription is paired with the RemoveHandler in UcOptionsConfig_Disposed, so
        ' AppCore stops calling into the control once it is disposed.
        AddHandler AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged
        SetLabelTexts()
        FillControl()
        ' Cleared only after FillControl, so only later user changes are persisted.
        IsLoading = False
        RaiseEvent IsReady()
    End Sub

    Private Sub UcOptionsConfig_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        RemoveHandler AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged
    End Sub

    Private Sub AppCore_LanguageChanged(newLanguageId As Short)
        SetLabelTextsAsync()
    End Sub

    Private Sub SetLabelTextsAsync()
        ' BeginInvoke queues SetLabelTexts on the thread that owns the control's handle and
        ' returns without waiting for it.
        Me.BeginInvoke(New Action(AddressOf SetLabelTexts))
    End Sub

    Private Sub SetLabelTexts()
        chkProtocolizeEvents.SetCheckboxControl("mSecureReader.UcOptionsConfig.chkProtocolizeEvents.Text", chkProtocolizeEvents.Text, (-1), AppCore.CurrentSwitchName, True, True, chkProtocolizeEvents.Checked)
        chkNotifyAppUpdates.SetCheckboxControl("mSecureReader.UcOptionsConfig.chkNotifyAppUpdates.Text", chkNotifyAppUpdates.Text, (-1), AppCore.CurrentSwitchName, True, True, chkNotifyAppUpdates.Checked)
        ' Unlike the two calls above, the auto-update boxes pass False as the fifth argument.
        chkAutoUpdateSrds.SetCheckboxControl("mSecureReader.UcOptionsConfig.chkAutoUpdateSrds.Text", chkAutoUpdateSrds.Text, (-1), AppCore.CurrentSwitchName, False, True, chkAutoUpdateSrds.Checked)
        chkAutoUpdateSrl.SetCheckboxControl("mSecureReader.UcOptionsConfig.chkAutoUpdateSrl.Text", chkAutoUpdateSrl.Text, (-1), AppCore.CurrentSwitchName, False, True, chkAutoUpdateSrl.Checked)

        ' Refreshing the texts ends with HandleControls, so the dependency rules are applied again
        ' after the calls above.
        RegisterLabelControlsNotPermanentlyShown()
    End Sub

    ''' <summary>
    ''' Registers all tooltip/label controls which are not permanently shown, so they will be refreshed on language change events.
    ''' </summary>
    Private Sub RegisterLabelControlsNotPermanentlyShown()
        HandleControls()
    End Sub

    Private Sub FillControl()
        ' These assignments fire the CheckStateChanged handlers, which return early because
        ' IsLoading is still True.
        chkProtocolizeEvents.Checked = AppCore.ProtocolizingEnabled
        chkNotifyAppUpdates.Checked = AppCore.AppUpdateMessages
        chkAutoUpdateSrl.Checked = AppCore.AutoUpdateSrl
        chkAutoUpdateSrds.Checked = AppCore.AutoUpdateSrds
        HandleControls()
    End Sub

    Private Sub chkProtocolizeEvents_CheckStateChanged(sender As Object, e As EventArgs) Handles chkProtocolizeEvents.CheckStateChanged
        If IsLoading Then
            Return
        End If

        AppCore.ProtocolizingEnabled = chkProtocolizeEvents.Checked
        ' Only this handler reruns HandleControls, because both auto-update boxes depend on
        ' chkProtocolizeEvents.
        HandleControls()
    End Sub

    Private Sub chkAutoUpdateSrds_CheckStateChanged(sender As Object, e As EventArgs) Handles chkAutoUpdateSrds.CheckStateChanged
        If IsLoading Then
            Return
        End If

        AppCore.AutoUpdateSrds = chkAutoUpdateSrds.Checked
    End Sub

    Private Sub chkAutoUpdateSrl_CheckStateChanged(sender As Object, e As EventArgs) Handles chkAutoUpdateSrl.CheckStateChanged
        If IsLoading Then
            Return
        End If

        AppCore.AutoUpdateSrl = chkAutoUpdateSrl.Checked
    End Sub

    Private Sub chkNotifyAppUpdates_CheckStateChanged(sender As Object, e As EventArgs) Handles chkNotifyAppUpdates.CheckStateChanged
        If IsLoading Then
            Return
        End If

        AppCore.AppUpdateMessages = chkNotifyAppUpdates.Checked
    End Sub

    Private Sub HandleControls()
        ' Neither flag is ever set to True, so both auto-update boxes get False in that argument
        ' in every call.
        Dim aVisible As Boolean = False, bVisible As Boolean = False
        Dim aCheckStateEnabled As Boolean = chkAutoUpdateSrl.Checked
        ' For example, if chkAutoUpdateSrl is checked but chkProtocolizeEvents is not, False is
        ' passed in place of True.
        If Not chkProtocolizeEvents.Checked Then
            aCheckStateEnabled = False
        End If

        chkAutoUpdateSrl.SetCheckboxControl((-1), AppCore.CurrentSwitchName, aVisible, chkProtocolizeEvents.Checked, aCheckStateEnabled)

        aCheckStateEnabled = chkAutoUpdateSrds.Checked
        If Not chkProtocolizeEvents.Checked Then
            aCheckStateEnabled = False
        End If

        chkAutoUpdateSrds.SetCheckboxControl((-1), AppCore.CurrentSwitchName, bVisible, chkProtocolizeEvents.Checked, aCheckStateEnabled)

        ' These checks run last, so an AppCore setting that cannot be changed overrides the
        ' earlier calls and passes False in the enabled-style position.
        If Not AppCore.ProtocolizingCanBeChanged Then
            chkProtocolizeEvents.SetCheckboxControl((-1), AppCore.CurrentSwitchName, True, False, chkProtocolizeEvents.Checked)
        End If
        If Not AppCore.AppUpdateMessagesCanBeChanged Then
            chkNotifyAppUpdates.SetCheckboxControl((-1), AppCore.CurrentSwitchName, True, False, chkNotifyAppUpdates.Checked)
        End If
        If Not AppCore.AutoUpdateSrlCanBeChanged Then
            chkAutoUpdateSrl.SetCheckboxControl((-1), AppCore.CurrentSwitchName, aVisible, False, chkAutoUpdateSrl.Checked)
        End If
        If Not AppCore.AutoUpdateSrdsCanBeChanged Then
            chkAutoUpdateSrds.SetCheckboxControl((-1), AppCore.CurrentSwitchName, bVisible, False, chkAutoUpdateSrds.Checked)
        End If
    End Sub

#End Region ' Methods


End Class
