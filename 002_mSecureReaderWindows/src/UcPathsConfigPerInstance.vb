' A user control that shows and edits three storage paths (local documents, central documents,
' base data) for one entry of Datas.Instances, picked by SwitchName. On Load it subscribes to
' language changes, localises its labels, copies the entry's paths into text boxes, sets up the
' reset buttons and enables or locks the panels. It then clears IsLoading and raises IsReady. From
' then on, typing, folder dialogs and reset buttons write back into the same entry. Option Compare
' Text makes every string = and <> in this file case-insensitive.
Option Compare Text
Imports mSecureReaderDataAccess
Imports mSecureReaderDataAccess.DataClasses
Imports veldeDor.Library.mExtenders
Imports veldeDor.Library.mUITools.Windows.UIs
Public Class UcPathsConfigPerInstance
    Inherits _BaseControl

#Region "Control Basics"

#Region "Designer Support"

    Private ControlGuid As String = Guid.NewGuid.ToString

#End Region

#Region "Variables"

#Region "Base"

    ''' <summary>
    ''' Backing field for SwitchName; it stays empty until it is set or the first Get fills it from
    ''' AppCore.
    ''' </summary>
    Private _SwitchName As String = String.Empty

#End Region

#Region "Working"

    ''' <summary>
    ''' Stays True until Load has filled the text boxes, so the change handlers do not write those
    ''' values straight back to the instance.
    ''' </summary>
    Private IsLoading As Boolean = True

#End Region

#End Region

#Region "Properties"

#Region "Base"

    ''' <summary>
    ''' The setter ignores "default" in any casing and values equal to the current one (compared
    ''' case-insensitively). The getter returns empty in design mode. Otherwise an empty or
    ''' "default" value is replaced once by AppCore.CurrentSwitchName and cached, so later switch
    ''' changes in AppCore do not move this control.
    ''' </summary>
    Property SwitchName As String
        Set(value As String)
            If _SwitchName <> value AndAlso Not value.Equals("default", StringComparison.OrdinalIgnoreCase) Then
                _SwitchName = value

            End If
        End Set
        Get
            If AppCore.IsInDesignMode() Then Return String.Empty
            If Len(_SwitchName) = 0 OrElse _SwitchName.Equals("default", StringComparison.OrdinalIgnoreCase) Then _SwitchName = AppCore.CurrentSwitchName
            Return _SwitchName

        End Get

    End Property

#End Region

#End Region

#Region "Events"

    ''' <summary>
    ''' Raised once, at the end of Load, after the text boxes hold the instance's paths.
    ''' </summary>
    Public Event IsReady()

#End Region

#Region "Constructor"

    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

#End Region

#End Region

#Region "Public Functions"

#Region "Standard Handling"

    ''' <summary>
    ''' The design-mode exit comes before any AppCore or Datas access. IsLoading is cleared only
    ''' after FillControl, so filling the boxes cannot trigger writes.
    ''' </summary>
    Private Sub UcPathsConfigPerInstance_Load(sender As Object, e As EventArgs) Handles Me.Load
        If AppCore.IsInDesignMode() Then Exit Sub
        AddHandler AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged
        SetLabelTexts()
        FillControl()
        IsLoading = False
        RaiseEvent IsReady()

    End Sub

    ''' <summary>
    ''' Detaches the handler added in Load, so AppCore's event no longer calls into a disposed
    ''' control.
    ''' </summary>
    Private Sub UcPathsConfigPerInstance_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        RemoveHandler AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged
    End Sub

    ''' <summary>
    ''' The language id is not passed on; SetLabelTexts looks the texts up again by key and
    ''' SwitchName.
    ''' </summary>
    Private Sub AppCore_LanguageChanged(newLanguageId As Short)
        SetLabelTextsAsync()

    End Sub

    ''' <summary>
    ''' Runs SetLabelTexts on a new named thread, so the code raising LanguageChanged does not wait
    ''' for the label refresh.
    ''' </summary>
    Private Sub SetLabelTextsAsync()
        Dim thread As New Threading.Thread(Sub()
                                               SetLabelTexts()

                                           End Sub)
        thread.Name = "SetLabelTexts()"
        thread.Start()

    End Sub

    ''' <summary>
    ''' Each label is looked up by its resource key, with its current text as the fallback. lblInfo
    ''' passes its current Visible value where the others pass True.
    ''' </summary>
    Private Sub SetLabelTexts()
        RegisterLabelControlsNotPermanentlyShown()
        ExtendersUi.SetLabelControl(lblLocalPathTitle, "mSecureReader.UcPathsConfigPerInstance.lblLocalPathTitle.Text", lblLocalPathTitle.Text, -1, SwitchName, True, True, Nothing, Nothing, "")
        ExtendersUi.SetLabelControl(lblCentralDataPathTitle, "mSecureReader.UcPathsConfigPerInstance.lblCentralDataPathTitle.Text", lblCentralDataPathTitle.Text, -1, SwitchName, True, True, Nothing, Nothing, "")
        ExtendersUi.SetLabelControl(lblInfo, "mSecureReader.UcPathsConfigPerInstance.lblInfo.Text", lblInfo.Text, -1, SwitchName, lblInfo.Visible, True, Nothing, Nothing, "")
        ExtendersUi.SetLabelControl(lblPathBaseDataTitle, "mSecureReader.UcPathsConfigPerInstance.lblPathBaseDataTitle.Text", lblPathBaseDataTitle.Text, -1, SwitchName, True, True, Nothing, Nothing, "")

    End Sub

    ''' <summary>
    ''' Texts that never sit on a visible label (the reset tooltip and the three dialog
    ''' descriptions) are registered on hidden panels. They use the same keys that FillControl and
    ''' the browse handlers later read through LabelTools.Text.
    ''' </summary>
    Private Sub RegisterLabelControlsNotPermanentlyShown()

        Dim panelToolTips As New Panel With {.Name = "ToolTips",
                                             .Visible = False}
        ControlDelegates.AddControlToControls(Me, panelToolTips, False)
        ControlsHandler.RegisterControlVirtual(panelToolTips, "Reset", SwitchName, "mSecureReader.UcPathsConfigPerInstance.bReset.ToolTipText", "Pfad rücksetzen")

        Dim panelDialogues As New Panel With {.Name = "Dialogues",
                                              .Visible = False}
        ControlDelegates.AddControlToControls(Me, panelDialogues, False)
        ControlsHandler.RegisterControlVirtual(panelDialogues, "Browse LocalPath", SwitchName, "mSecureReader.UcPathsConfigPerInstance.selectLocalPath.Description", "Wählen Sie einen Ordner auf Ihrem Gerät für die lokale Datenablage.")
        ControlsHandler.RegisterControlVirtual(panelDialogues, "Browse CentralPath", SwitchName, "mSecureReader.UcPathsConfigPerInstance.selectCentralPath.Description", "Wählen Sie einen Netzwerkordner für die zentrale Datenablage.")
        ControlsHandler.RegisterControlVirtual(panelDialogues, "Browse DataPath", SwitchName, "mSecureReader.UcPathsConfigPerInstance.selectBaseDataPath.Description", "Wählen Sie einen Ordner auf Ihrem Gerät für die lokale Ablage von Anwendungsdaten.")

    End Sub

    ''' <summary>
    ''' Reads the instance once through With. The refresh image is sized to each button's height
    ''' minus 4, so a 24-pixel button gets a 20-pixel image. All three reset buttons share one
    ''' tooltip, and bLocalPathReset passes False where the other two pass True.
    ''' </summary>
    Private Sub FillControl()
        With Datas.Instances(SwitchName)
            ControlDelegates.SetTextBox(tLocalPath, .PathDocumentsLocal)
            ControlDelegates.SetTextBox(tCentralDataPath, .PathDocumentsCentral)
            ControlDelegates.SetTextBox(tBaseDataPath, .PathBaseData)

            Dim emptyString As String = String.Empty
            Dim tooltip As String = LabelTools.Text("mSecureReader.UcPathsConfigPerInstance.bReset.ToolTipText", "Pfad rücksetzen", 0, SwitchName)
            ExtendersUi.SetButtonControl(bBaseDataPathReset, False, True, .ImageRefresh.Resize(-1, bBaseDataPathReset.Height - 4, emptyString, "", "", "", System.Drawing.Drawing2D.SmoothingMode.AntiAlias, System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic, System.Drawing.Drawing2D.PixelOffsetMode.HighQuality, System.Drawing.Drawing2D.CompositingMode.SourceCopy, System.Drawing.Drawing2D.CompositingQuality.Default, ""), tooltip, Nothing)
            ExtendersUi.SetButtonControl(bCentralDataPathReset, False, True, .ImageRefresh.Resize(-1, bCentralDataPathReset.Height - 4, emptyString, "", "", "", System.Drawing.Drawing2D.SmoothingMode.AntiAlias, System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic, System.Drawing.Drawing2D.PixelOffsetMode.HighQuality, System.Drawing.Drawing2D.CompositingMode.SourceCopy, System.Drawing.Drawing2D.CompositingQuality.Default, ""), tooltip, Nothing)
            ExtendersUi.SetButtonControl(bLocalPathReset, False, False, .ImageRefresh.Resize(-1, bLocalPathReset.Height - 4, emptyString, "", "", "", System.Drawing.Drawing2D.SmoothingMode.AntiAlias, System.Drawing.Drawing2D.InterpolationMode.HighQualityBicubic, System.Drawing.Drawing2D.PixelOffsetMode.HighQuality, System.Drawing.Drawing2D.CompositingMode.SourceCopy, System.Drawing.Drawing2D.CompositingQuality.Default, ""), tooltip, Nothing)
        End With
        HandlePanels()

    End Sub

    ''' <summary>
    ''' When editing is allowed, the local and central panels and lblInfo are set with True, True.
    ''' Otherwise three panels are set with True, False. panelBaseDatas is only touched in the
    ''' locked branch, so a later call with editing allowed leaves it as it was.
    ''' </summary>
    Private Sub HandlePanels()
        If Not Datas.Instances(SwitchName).PathSettingsEditDisabled Then
            ControlDelegates.SetPanel(panelLocalPaths, True, True)
            ControlDelegates.SetPanel(panelCentralPaths, True, True)
            ControlDelegates.SetLabel(lblInfo, lblInfo.Text, Nothing, Nothing, True, True, Nothing, "")

        Else
            ControlDelegates.SetPanel(panelLocalPaths, True, False)
            ControlDelegates.SetPanel(panelCentralPaths, True, False)
            ControlDelegates.SetPanel(panelBaseDatas, True, False)

        End If

    End Sub

    ''' <summary>
    ''' Runs on Leave, not on each keystroke, and is also called directly by the browse and reset
    ''' handlers. Because the comparison ignores case, changing only the letter case of a path is
    ''' not saved.
    ''' </summary>
    Private Sub tLocalPath_TextChanged(sender As Object, e As EventArgs) Handles tLocalPath.Leave
        If IsLoading Then Exit Sub
        If Datas.Instances(SwitchName).PathDocumentsLocal <> tLocalPath.Text Then
            Datas.Instances(SwitchName).PathDocumentsLocal = tLocalPath.Text
            HandlePanels()

        End If

    End Sub

    ''' <summary>
    ''' Same pattern as the local path: it writes only on a real change, then HandlePanels re-reads
    ''' PathSettingsEditDisabled.
    ''' </summary>
    Private Sub tCentralDataPath_TextChanged(sender As Object, e As EventArgs) Handles tCentralDataPath.Leave
        If IsLoading Then Exit Sub
        If Datas.Instances(SwitchName).PathDocumentsCentral <> tCentralDataPath.Text Then
            Datas.Instances(SwitchName).PathDocumentsCentral = tCentralDataPath.Text
            HandlePanels()

        End If

    End Sub

    ''' <summary>
    ''' Unlike the other two paths, this one is written on every text change, with no comparison and
    ''' no panel update. The base-data browse and reset handlers rely on this event to save.
    ''' </summary>
    Private Sub tBaseDataPath_TextChanged(sender As Object, e As EventArgs) Handles tBaseDataPath.TextChanged
        If IsLoading Then Exit Sub
        Datas.Instances(SwitchName).PathBaseData = tBaseDataPath.Text

    End Sub

    ''' <summary>
    ''' The dialog opens at the current path. ShowDialog's result is not checked. After Cancel,
    ''' SelectedPath still holds the text it started with, so the direct handler call below finds no
    ''' change and writes nothing.
    ''' </summary>
    Private Sub bLocalPathBrowse_Click(sender As Object, e As EventArgs) Handles bLocalPathBrowse.Click
        Dim PathBrowseDialog As New FolderBrowserDialog
        PathBrowseDialog.Description = LabelTools.Text("mSecureReader.UcPathsConfigPerInstance.selectLocalPath.Description", "Wählen Sie einen Ordner auf Ihrem Gerät für die lokale Datenablage.", 0, SwitchName)
        PathBrowseDialog.SelectedPath = tLocalPath.Text
        PathBrowseDialog.ShowNewFolderButton = True
        PathBrowseDialog.ShowDialog()
        If Not IsNothing(PathBrowseDialog.SelectedPath) Then
            tLocalPath.Text = PathBrowseDialog.SelectedPath
            ' Called directly because setting Text raises TextChanged, not the Leave event this
            ' handler is bound to.
            tLocalPath_TextChanged(sender, e)

        End If
        PathBrowseDialog.Dispose()
        PathBrowseDialog = Nothing

    End Sub

    ''' <summary>
    ''' Mirrors the local browse; a cancelled dialog leaves the path unchanged, as in the local
    ''' case.
    ''' </summary>
    Private Sub bCentralDataPathBrowse_Click(sender As Object, e As EventArgs) Handles bCentralDataPathBrowse.Click
        Dim PathBrowseDialog As New FolderBrowserDialog
        PathBrowseDialog.Description = LabelTools.Text("mSecureReader.UcPathsConfigPerInstance.selectCentralPath.Description", "wählen Sie einen Netzwerkordner für die zentrale Datenablage.", 0, SwitchName)
        PathBrowseDialog.SelectedPath = tCentralDataPath.Text
        PathBrowseDialog.ShowNewFolderButton = True
        PathBrowseDialog.ShowDialog()
        If Not IsNothing(PathBrowseDialog.SelectedPath) Then
            tCentralDataPath.Text = PathBrowseDialog.SelectedPath
            tCentralDataPath_TextChanged(sender, e)

        End If
        PathBrowseDialog.Dispose()
        PathBrowseDialog = Nothing

    End Sub

    ''' <summary>
    ''' Only sets the text box, and tBaseDataPath_TextChanged then stores the value in the instance.
    ''' </summary>
    Private Sub bBaseDataPathBrowse_Click(sender As Object, e As EventArgs) Handles bBaseDataPathBrowse.Click
        Dim PathBrowseDialog As New FolderBrowserDialog
        PathBrowseDialog.Description = LabelTools.Text("mSecureReader.UcPathsConfigPerInstance.selectBaseDataPath.Description", "wählen Sie einen Ordner auf Ihrem Gerät für die lokale Ablage von Anwendungsdaten.", 0, SwitchName)
        PathBrowseDialog.SelectedPath = tBaseDataPath.Text
        PathBrowseDialog.ShowNewFolderButton = True
        PathBrowseDialog.ShowDialog()
        If Not IsNothing(PathBrowseDialog.SelectedPath) Then
            tBaseDataPath.Text = PathBrowseDialog.SelectedPath

        End If
        PathBrowseDialog.Dispose()
        PathBrowseDialog = Nothing

    End Sub

    ''' <summary>
    ''' Restores the instance's default local path, then saves it through the Leave handler called
    ''' directly.
    ''' </summary>
    Private Sub bLocalPathReset_Click(sender As Object, e As EventArgs) Handles bLocalPathReset.Click
        tLocalPath.Text = Datas.Instances(SwitchName).PathDocumentsLocalDefault
        tLocalPath_TextChanged(sender, e)

    End Sub

    Private Sub bCentralDataPathReset_Click(sender As Object, e As EventArgs) Handles bCentralDataPathReset.Click
        ' The central path has no default property here; resetting clears it to an empty string,
        ' which the handler then stores.
        tCentralDataPath.Text = ""
        tCentralDataPath_TextChanged(sender, e)

    End Sub

    Private Sub bBaseDataPathReset_Click(sender As Object, e As EventArgs) Handles bBaseDataPathReset.Click
        ' Saved through tBaseDataPath_TextChanged, which fires when the text actually changes.
        tBaseDataPath.Text = Datas.Instances(SwitchName).PathBaseDataDefault

    End Sub

#End Region

#End Region

End Class
