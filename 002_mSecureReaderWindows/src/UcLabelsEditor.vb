' Provides an editor for the translated texts behind UI controls, with one text box per active
' language. LoadControls builds a navigation tree of registered controls with four levels: form,
' page, parent and control. PathNodePairs maps path strings to tree nodes so that nodes can be
' reused and found again. Picking a tree node or a search-grid row goes through FillLabelValues
' and UpdateEditControl, which load every language version of the key into the per-language boxes;
' bSave_Click then sends each box to the web service and refreshes the local label cache. Mode and
' IsFillingEditors decide whether typing is mirrored into the live control, and ControlGuid
' filters the shared async callbacks for search, Excel transfer and batch translation. Load must
' run first, because it subscribes every external handler.
Option Compare Text
Imports System.Collections.Immutable
Imports System.Threading
Imports mSecureReaderDataAccess
Imports mSecureReaderDataAccess.DataClasses
Imports veldeDor.Library.mExtenders
Imports veldeDor.Library.mUITools.Windows.UIs.Telerik.ControlDelegates

Public Class UcLabelsEditor
    Inherits _BaseControl

    ''' <summary>
    ''' allows multiple instances with guids
    ''' </summary>
    ''' <remarks></remarks>
    Private ControlGuid As String = Guid.NewGuid().ToString()
    Private _SwitchName As String = String.Empty
    ''' <summary>
    ''' The getter resolves an empty or "default" value lazily to AppCore.CurrentSwitchName and
    ''' caches it, so later calls keep that switch even if the current one changes. In design mode
    ''' it returns an empty string without touching AppCore state.
    ''' </summary>
    Public Property SwitchName As String
        Get
            If AppCore.IsInDesignMode Then
                Return String.Empty
            Else
                If Len(_SwitchName) = 0 OrElse _SwitchName.Equals("default", StringComparison.OrdinalIgnoreCase) Then
                    _SwitchName = AppCore.CurrentSwitchName
                End If
                Return _SwitchName
            End If
        End Get
        Set(value As String)
            ' "default" is never stored, in any casing. For example, setting "Default" leaves the
            ' old value, and the getter then resolves it as usual.
            If Not _SwitchName = value AndAlso Not value.Equals("default", StringComparison.OrdinalIgnoreCase) Then
                _SwitchName = value
            End If
        End Set
    End Property


    ''' <summary>
    ''' Stays _undefined until the first selection. A tree node holding a key pair sets ByControl
    ''' and a grid row sets ByKey; while Mode is ByControl, gvLabels_SelectionChanged no longer
    ''' fills the editors.
    ''' </summary>
    Private Property Mode As eMode = eMode._undefined
    Private Enum eMode
        _undefined = 0
        ByKey = 1
        ByControl = 2
    End Enum

    ''' <summary>
    ''' True only while FillLabelValues writes into the editors. The TextChanging and GotFocus
    ''' handlers return early while it is set, so programmatic filling is not copied into the
    ''' selected live control.
    ''' </summary>
    Private Property IsFillingEditors As Boolean = False

    ''' <summary>
    ''' The order matters: texts and tree/editor panels are built before the service and
    ''' ControlsHandler events are wired. This means a ControlAdded event can only reach
    ''' AddControlNode once PathNodePairs has been rebuilt by LoadControls.
    ''' </summary>
    Private Sub UcLabelsEditor_Load(sender As Object, e As EventArgs) Handles Me.Load
        If Not AppCore.IsInDesignMode Then
            AddHandler AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged
            SetLabelTexts()

            FillControl()

            ' The completion event belongs to the service instance of this switch and may be
            ' shared with other editors, which is why wsStammdaten_SearchLabelItemsCompleted
            ' checks ControlGuid.
            AddHandler Services.Instances(SwitchName).wsStammdaten.SearchLabelItemsCompleted, AddressOf wsStammdaten_SearchLabelItemsCompleted

            AddHandler ControlsHandler.ControlAdded, AddressOf ControlsHandler_ControlAdded
            AddHandler ControlsHandler.ControlRemoved, AddressOf ControlsHandler_ControlRemoved
            AddHandler ControlsHandler.ControlClicked, AddressOf ControlsHandler_ControlClicked

            ' Enabled here and turned off again in UcLabelsEditor_Disposed, so label cache updates
            ' are only switched on while an editor is loaded.
            Datas.Instances(SwitchName).AddOrUpdateLabelItemEnabled = True
        End If
    End Sub

    ''' <summary>
    ''' Reacts only while the checkbox is ticked; the same checkbox also drives
    ''' ControlsHandler.ClickEventEnabled in chkFindOnClickControl_ToggleStateChanged.
    ''' </summary>
    Private Sub ControlsHandler_ControlClicked(ctrlKeyPair As ControlsHandler.ControlKeyPair)
        If chkFindOnClickControl.Checked Then
            SelectControlKeyPair(ctrlKeyPair)
        End If
    End Sub

    ''' <summary>
    ''' Removes the control's node and every path entry that starts with ctrlPath.
    ''' </summary>
    Private Sub ControlsHandler_ControlRemoved(ctrlPath As String)
        RemoveControlNode(ctrlPath)
    End Sub

    ''' <summary>
    ''' The new pair is stamped with this editor's SwitchName before it enters the tree.
    ''' </summary>
    Private Sub ControlsHandler_ControlAdded(ctrl As Control, labelKey As String)
        AddControlNode(New ControlsHandler.ControlKeyPair() With {.Ctrl = ctrl, .LabelKey = labelKey, .SwitchName = SwitchName})
    End Sub

    Private Sub AppCore_LanguageChanged(newLanguageId As Short)
        SetLabelTextsAsync()
    End Sub

    ''' <summary>
    ''' Returns at once; SetLabelTexts runs on a new, named thread that is started and not awaited.
    ''' </summary>
    Private Sub SetLabelTextsAsync()
        Dim t As New Thread(New ThreadStart(Sub()

                                                SetLabelTexts()
                                            End Sub))
        t.Name = "SetLabelTexts()"
        t.Start()
    End Sub

    ''' <summary>
    ''' Applies the current language's texts to the fixed labels, buttons, grid columns and checkbox
    ''' through ExtendersUi, then refreshes the untranslated-key counters and navigation texts.
    ''' </summary>
    Private Sub SetLabelTexts()
        RegisterLabelControlsNotPermanentlyShown()
        ExtendersUi.SetLabelControl(lblTitle, , SwitchName)

        ExtendersUi.SetLabelControl(lblStatus, , SwitchName,)
        SetControlText(tSchluessel, tSchluessel.Text)

        For Each col As Telerik.WinControls.UI.GridViewDataColumn In gvLabels.Columns
            ExtendersUi.SetGridViewColumnControl(col, gvLabels, SwitchName, LanguageTools.CurrentLanguageId)
        Next
        ExtendersUi.SetCheckboxControl(chkFindOnClickControl, , SwitchName)

        ExtendersUi.SetLabelControl(lblAutomatisation, , SwitchName)

        ExtendersUi.SetLabelControl(lblExcelExport, , SwitchName)
        ' The existing image is passed back in, and an empty variable list means no placeholders
        ' are substituted in the button text.
        ExtendersUi.SetButtonControl(bExcelExport, LanguageTools.CurrentLanguageId, SwitchName,,, bExcelExport.Image,, New List(Of KeyValuePair(Of String, String)))
        ExtendersUi.SetLabelControl(lblExcelImport, , SwitchName)
        ExtendersUi.SetButtonControl(bExcelImport, LanguageTools.CurrentLanguageId, SwitchName,,, bExcelImport.Image,, New List(Of KeyValuePair(Of String, String)))
        ExtendersUi.SetLabelControl(lblExcelStatus, , SwitchName, False)

        SetLabelTextUntranslateds()
    End Sub

    ''' <summary>
    ''' Reloads the list of untranslated keys and their count, puts the count into the "$[count]"
    ''' placeholder of the translate-all button, and then updates the navigation buttons and label.
    ''' </summary>
    Private Sub SetLabelTextUntranslateds()
        ExtendersUi.SetLabelControl(lblAutotranslateTitle, , SwitchName, False)
        UntranslatedKeys = LabelTools.UntranslatedKey(, SwitchName)
        UntranslatedTotal = UntranslatedKeys.Count2()

        Dim variables As New List(Of KeyValuePair(Of String, String))
        variables.Add(New KeyValuePair(Of String, String)("$[count]", UntranslatedTotal.ToString()))
        ExtendersUi.SetButtonControl(bTranslateAllUntranslateds, LanguageTools.CurrentLanguageId, SwitchName, ,, bTranslateAllUntranslateds.Image,, variables)

        SetLabelTextUntranslatedNavInfo()
    End Sub

    ''' <summary>
    ''' Clamps UntranslatedIndex into 0..Total-1 before enabling the previous/next buttons. For
    ''' example, with Total 5 and index 7 the index becomes 4, so Next is disabled and Previous is
    ''' enabled. With Total 0 the index goes -1→0→-1, both buttons are disabled and the label shows
    ''' "$[Index]" 0 of "$[Total]" 0.
    ''' </summary>
    Private Sub SetLabelTextUntranslatedNavInfo()
        Dim variables As New List(Of KeyValuePair(Of String, String))

        If UntranslatedIndex < 0 Then UntranslatedIndex = 0
        If UntranslatedIndex >= UntranslatedTotal Then UntranslatedIndex = UntranslatedTotal - 1
        ExtendersUi.SetButtonControl(bPreviousUntranslated, LanguageTools.CurrentLanguageId, SwitchName, , UntranslatedIndex > 0, bPreviousUntranslated.Image,, variables)
        ExtendersUi.SetButtonControl(bNextUntranslated, LanguageTools.CurrentLanguageId, SwitchName, , UntranslatedIndex < (UntranslatedTotal - 1), bNextUntranslated.Image,, variables)

        ' The same list, still empty, was used for both buttons; it is cleared and refilled only
        ' for the navigation label, whose "$[Index]" is shown one-based.
        variables.Clear()
        variables.Add(New KeyValuePair(Of String, String)("$[Total]", UntranslatedTotal.ToString()))
        variables.Add(New KeyValuePair(Of String, String)("$[Index]", (UntranslatedIndex + 1).ToString()))
        ExtendersUi.SetLabelControl(lblUntranslatedNavInfo, , SwitchName,,, variables)
    End Sub


    Private Sub RegisterLabelControlsNotPermanentlyShown()
    End Sub

    ''' <summary>
    ''' Sets up the info label and an 18x18 refresh icon, then builds the tree and editors
    ''' synchronously on the calling thread.
    ''' </summary>
    Private Sub FillControl()
        If Not AppCore.IsInDesignMode Then
            lblInfo.Dock = DockStyle.Fill

            bRefresh.Image = Datas.Instances(SwitchName).ImageRefresh.Resize(18, 18)

            LoadControls()
        End If
    End Sub

    ''' <summary>
    ''' Used by the refresh button: LoadControls runs on a new, named thread and the click handler
    ''' returns immediately.
    ''' </summary>
    Private Sub LoadControlsAsync()
        Dim t As New Thread(New ThreadStart(Sub()

                                                LoadControls()
                                            End Sub))
        t.Name = "LoadControls()"
        t.Start()
    End Sub

    ''' <summary>
    ''' Rebuilds everything from scratch. It shows loading texts, clears the tree and the path map,
    ''' adds one node chain per registered control of this switch, shows the ok texts, and then adds
    ''' one editing panel to splitEditControlsPerLanguage for each active language.
    ''' </summary>
    Private Sub LoadControls()
        If Not AppCore.IsInDesignMode Then
            ExtendersUi.SetLabelControl(lblKey, "mSecureReader.UcLabelsEditor.lblKey.Text", "Suchbegriff:", , SwitchName)

            ExtendersUi.SetLabelControl(lblStatus, "mSecureReader.UcLabelsEditor.lblInfo.Text.loading", "Controls werden geladen...", LanguageTools.CurrentLanguageId, SwitchName,,,,, "")
            ExtendersUi.SetLabelControl(lblInfo, "mSecureReader.UcLabelsEditor.lblInfo.Text.loading", "Controls werden geladen...", LanguageTools.CurrentLanguageId, SwitchName)
            ExtendersUi.SetButtonControl(bSave, "mSecureReader.UcLabelsEditor.bSave.Text", "speichern", , SwitchName,)

            ClearTreeView(treeNavigation)
            ' The map is reset together with the tree; otherwise GetPathNode would return nodes
            ' that were just cleared, and new controls would be attached under them.
            PathNodePairs = Nothing

            Dim controlsList As List(Of ControlsHandler.ControlKeyPair) = ControlsHandler.GetControls(SwitchName).ToList()
            ' Pairs without a control are skipped. The rest are added ordered by TabIndex and then
            ' Name, which decides the order in which sibling nodes appear.
            For Each ctrl As ControlsHandler.ControlKeyPair In (From ctrls As ControlsHandler.ControlKeyPair In controlsList Where Not IsNothing(ctrls.Ctrl) Order By ctrls.Ctrl.TabIndex, ctrls.Ctrl.Name).ToList()
                AddControlNode(ctrl)
            Next

            ExtendersUi.SetLabelControl(lblStatus, "mSecureReader.UcLabelsEditor.lblInfo.Text.ok", "", LanguageTools.CurrentLanguageId, SwitchName,,,,, "")
            ExtendersUi.SetLabelControl(lblInfo, "mSecureReader.UcLabelsEditor.lblInfo.Text.ok", "", LanguageTools.CurrentLanguageId, SwitchName, False, False)

            SetSplitContainer(splitEditControlsPerLanguage, True, True, , True)

            Dim masterSplitpanel As Telerik.WinControls.UI.SplitPanel = Nothing
            Dim childLabel As Telerik.WinControls.UI.RadLabel = Nothing
            Dim childTextbox As Telerik.WinControls.UI.RadTextBox = Nothing
            Dim previewTextbox As Telerik.WinControls.UI.RadTextBox = Nothing
            Dim toPreviewButton As Telerik.WinControls.UI.RadButton = Nothing
            ' Only languages whose Status converts to True get a panel. The panel's Tag holds the
            ' language id as Short, which UpdateEditControl, GetEditedTextbox and
            ' GetPreviewTextbox compare against.
            For Each language In Datas.Instances(SwitchName).LanguageItemsUi(False)
                If language.Status.ToBoolean Then
                    'fill childLabel
                    childLabel = New Telerik.WinControls.UI.RadLabel()
                    childLabel.Font = New Font(FontFamily.GenericSansSerif, 12)
                    childLabel.Text = language.Bezeichnung
                    childLabel.Tag = language
                    childLabel.Height = 28
                    childLabel.AutoSize = False
                    childLabel.Dock = DockStyle.Top

                    'fill textbox
                    childTextbox = New Telerik.WinControls.UI.RadTextBox()

                    ' The name "tValue_<id>" is how the lookups find this box. bSave_Click saves
                    ' every control whose name starts with "tValue_", which does not match the
                    ' preview boxes named "tValuePreview_".
                    childTextbox.Name = "tValue_" & CStr(language.LanguageId)
                    childTextbox.Text = String.Empty
                    childTextbox.Tag = Nothing
                    childTextbox.Multiline = True
                    childTextbox.AcceptsReturn = True
                    childTextbox.AcceptsTab = True
                    childTextbox.ScrollBars = ScrollBars.Both
                    childTextbox.Dock = DockStyle.Fill

                    ' These handlers mirror typed text into the selected live control while Mode
                    ' is ByControl.
                    AddHandler childTextbox.TextChanging, AddressOf tValue_TextChanging
                    AddHandler childTextbox.GotFocus, AddressOf tValue_GotFocus

                    ' Every language except id 1 also gets a read-only preview box and a button
                    ' that copies the preview into the edit box. For id 1 the panel holds only the
                    ' label and the edit box, and GetPreviewTextbox finds nothing.
                    If language.LanguageId <> 1 Then

                        'fill previewtextbox
                        previewTextbox = New Telerik.WinControls.UI.RadTextBox()
                        previewTextbox.Name = "tValuePreview_" & CStr(language.LanguageId)
                        previewTextbox.Text = String.Empty
                        previewTextbox.Height = 80
                        previewTextbox.Tag = Nothing
                        previewTextbox.Multiline = True
                        previewTextbox.AcceptsReturn = True
                        previewTextbox.AcceptsTab = True
                        previewTextbox.ScrollBars = ScrollBars.Both
                        previewTextbox.ReadOnly = True
                        previewTextbox.Dock = DockStyle.Bottom
                        With previewTextbox
                            .TextBoxElement.Border.ForeColor = Color.DarkGreen
                            .TextBoxElement.ForeColor = Color.DarkGreen
                            .TextBoxElement.BackColor = Color.LightGray
                        End With

                        AddHandler previewTextbox.TextChanging, AddressOf tValuePreview_TextChanging
                        AddHandler previewTextbox.GotFocus, AddressOf tValuePreview_GotFocus

                        'fill toPreview Button
                        toPreviewButton = New Telerik.WinControls.UI.RadButton()
                        toPreviewButton.Font = New Font(FontFamily.GenericSansSerif, 12)
                        toPreviewButton.Text = LabelTools.Text("mSecureReader.UcLabelsEditor.AutoTranslation.Button", "Vorschlag übernehmen", , SwitchName)
                        ' bUsePreview_Click reads this Tag back to find the matching edit and
                        ' preview boxes.
                        toPreviewButton.Tag = language.LanguageId
                        toPreviewButton.ForeColor = Color.LightGray
                        toPreviewButton.BackColor = Color.DarkGreen
                        toPreviewButton.AutoSize = False
                        toPreviewButton.Dock = DockStyle.Bottom
                        AddHandler toPreviewButton.Click, AddressOf bUsePreview_Click
                    End If

                    'fill masterSplitpanel
                    masterSplitpanel = New Telerik.WinControls.UI.SplitPanel()
                    ' WinForms docks controls in reverse order of addition. Adding the Fill text
                    ' box first lets the top label and the bottom button and preview claim their
                    ' edges before the text box takes the remaining space.
                    With masterSplitpanel
                        .Controls.Add(childTextbox)
                        .Controls.Add(childLabel)

                        If language.LanguageId <> 1 Then
                            .Height = Me.Height + toPreviewButton.Height + previewTextbox.Height
                            .Controls.Add(toPreviewButton)
                            .Controls.Add(previewTextbox)
                        End If

                        ' Stored as Short so that the CShort comparisons in the lookup methods
                        ' match the language id.
                        .Tag = CShort(language.LanguageId)
                    End With

                    'add masterSplitpanel to splitEdit
                    SetSplitContainer(splitEditControlsPerLanguage, True, True, , False, , masterSplitpanel)

                End If
            Next

            ExtendersUi.SetCheckboxControl(chkFindOnClickControl, , SwitchName,,, True)
        End If

    End Sub

    ''' <summary>
    ''' Maps path strings to the tree nodes created for forms, pages, parents and controls, so each
    ''' level is created once and reused. It is Nothing after a reload until the first
    ''' AddPathNodePair, and every change replaces the whole immutable instance.
    ''' </summary>
    Private PathNodePairs As ImmutableDictionary(Of String, Telerik.WinControls.UI.RadTreeNode) = Nothing

    ''' <summary>
    ''' Replaces any existing entry for the path. The Remove before Add is needed because the
    ''' builder's Add throws on a duplicate key.
    ''' </summary>
    Private Sub AddPathNodePair(path As String, node As Telerik.WinControls.UI.RadTreeNode)
        If IsNothing(PathNodePairs) Then
            PathNodePairs = ImmutableDictionary(Of String, Telerik.WinControls.UI.RadTreeNode).Empty
        End If
        Dim pathNodePairsBuilder = PathNodePairs.ToBuilder
        pathNodePairsBuilder.Remove(path)
        pathNodePairsBuilder.Add(path, node)
        PathNodePairs = pathNodePairsBuilder.ToImmutable
        pathNodePairsBuilder.Clear()
        pathNodePairsBuilder = Nothing
    End Sub

    ''' <summary>
    ''' Drops every key that starts with path, so removing a path also removes the entries nested
    ''' below it (e.g. removing "F\P" also drops "F\P\C"). Iterating the old immutable instance
    ''' while changing the builder is allowed because they are separate objects.
    ''' </summary>
    Private Sub RemovePathNodePair(path As String)
        If IsNothing(PathNodePairs) Then
            PathNodePairs = ImmutableDictionary(Of String, Telerik.WinControls.UI.RadTreeNode).Empty
        End If
        Dim pathNodePairsBuilder = PathNodePairs.ToBuilder
        For Each key As String In PathNodePairs.Keys
            If key.StartsWith(path) Then
                pathNodePairsBuilder.Remove(key)
            End If
        Next
        PathNodePairs = pathNodePairsBuilder.ToImmutable
        pathNodePairsBuilder.Clear()
        pathNodePairsBuilder = Nothing
    End Sub

    ''' <summary>
    ''' Returns Nothing both before the map exists and for unknown paths, so callers only need a
    ''' null check before creating a node.
    ''' </summary>
    Private Function GetPathNode(path As String) As Telerik.WinControls.UI.RadTreeNode
        If IsNothing(PathNodePairs) Then
            Return Nothing
        Else
            Dim node As Telerik.WinControls.UI.RadTreeNode = Nothing
            If PathNodePairs.TryGetValue(path, node) Then
                Return node
            Else
                Return Nothing
            End If
        End If
    End Function

    ''' <summary>
    ''' Finds or creates the chain form → page → parent → control for one registered control. Each
    ''' level is first looked up by path in PathNodePairs, and a new node is created, registered and
    ''' attached under the level above only when the lookup fails.
    ''' </summary>
    Private Sub AddControlNode(ctrl As ControlsHandler.ControlKeyPair)
        Dim ctrlParent As Control = Nothing
        Dim parentPage As Control = Nothing
        Dim pathForm As String = String.Empty
        Dim pathParent As String = String.Empty
        Dim pathPage As String = String.Empty
        Dim pathCtrl As String = String.Empty

        Dim nodeCtrl As Telerik.WinControls.UI.RadTreeNode = Nothing
        Dim nodeParent As Telerik.WinControls.UI.RadTreeNode = Nothing
        Dim nodePage As Telerik.WinControls.UI.RadTreeNode = Nothing
        Dim nodeForm As Telerik.WinControls.UI.RadTreeNode = Nothing

        Dim isOnline As Boolean = False
        Dim nameForm As String = "_"
        Dim nodeFormImageKey As String = String.Empty

        ' If the control's top-level form is itself registered in ControlsHandler, the root node
        ' shows the form's name and label key and uses image "Form2". Otherwise it shows the
        ' top-level control's name with image "Form", or stays "_" with an empty path when there
        ' is no named top-level control.
        Dim ctrlKeyForm As ControlsHandler.ControlKeyPair = ControlsHandler.GetControl(ExtendersUi.GetPath(ctrl.Ctrl.TopLevelControl))
        If Not IsNothing(ctrlKeyForm) Then
            isOnline = True
            nameForm = ctrlKeyForm.Ctrl.Name & " - " & ctrlKeyForm.LabelKey
            pathForm = ctrlKeyForm.Path
            nodeFormImageKey = "Form2"
        Else
            isOnline = False
            If Not IsNothing(ctrl.Ctrl.TopLevelControl) AndAlso Len(ctrl.Ctrl.TopLevelControl.Name) > 0 Then
                Dim topLevel As Control = ctrl.Ctrl.TopLevelControl
                nameForm = ctrl.Ctrl.TopLevelControl.Name
                pathForm = ExtendersUi.GetPath(topLevel.TopLevelControl)
            End If
            nodeFormImageKey = "Form"
        End If

        nodeForm = GetPathNode(pathForm)

        If IsNothing(nodeForm) Then
            nodeForm = New Telerik.WinControls.UI.RadTreeNode()

            With nodeForm
                .Name = "node_" & nameForm
                If isOnline Then
                    ' A registered form keeps its key pair as Tag; an unregistered one keeps its
                    ' path string.
                    .Tag = ctrlKeyForm
                Else
                    .Tag = pathForm
                End If
                .Text = nameForm
                .ImageKey = nodeFormImageKey
            End With
            AddPathNodePair(pathForm, nodeForm)
            nodeForm.ExpandAll()
            SetTreeViewNodes(treeNavigation, nodeForm)
        End If

        Dim namePage As String = "_"
        If Not IsNothing(ctrl.Ctrl) Then
            ' The page is whatever ExtendersUi.GetTopControl returns for the pattern "Uc*".
            parentPage = ExtendersUi.GetTopControl(ctrl.Ctrl, "Uc*")
            If Not IsNothing(parentPage) Then
                namePage = parentPage.Name
            End If
        End If

        If Not IsNothing(parentPage) Then
            pathPage = ExtendersUi.GetPath(parentPage)
        Else
            ' Without a page ancestor the page path becomes the form path plus "_\", so all such
            ' controls of one form share a single "_" page node.
            pathPage = pathForm & "_\"
        End If
        nodePage = GetPathNode(pathPage)

        If IsNothing(nodePage) Then
            nodePage = New Telerik.WinControls.UI.RadTreeNode()
            nodePage.Name = "node_" & namePage
            nodePage.Tag = pathPage
            nodePage.Text = namePage
            nodePage.ImageKey = "Neutral"

            AddPathNodePair(pathPage, nodePage)
            nodePage.ExpandAll()
            SetTreeNode(nodeForm, nodeForm.Text, True, True, -1, "", , False, nodePage)
        End If

        Dim nameParent As String = "_"
        ' The parent is only used when it has a non-empty name. Otherwise ctrlParent stays
        ' Nothing, nameParent is "_", and the path is what ExtendersUi.GetPath returns for
        ' Nothing.
        If Not IsNothing(ctrl.Ctrl.Parent) AndAlso Len(ctrl.Ctrl.Parent.Name) > 0 Then
            ctrlParent = ctrl.Ctrl.Parent
            nameParent = ctrl.Ctrl.Parent.Name
        End If

        pathParent = ExtendersUi.GetPath(ctrlParent)
        nodeParent = GetPathNode(pathParent)

        If IsNothing(nodeParent) Then
            nodeParent = New Telerik.WinControls.UI.RadTreeNode()
            nodeParent.Name = "node_" & nameParent
            nodeParent.Tag = ctrlParent
            nodeParent.Text = nameParent
            nodeParent.ImageKey = "Parent"

            AddPathNodePair(pathParent, nodeParent)
            nodeParent.ExpandAll()
            Dim newNodeImage As Image = Nothing
            ' Reading the image may fail; any error is swallowed and the node is passed on with no
            ' image.
            Try : newNodeImage = nodePage.Image : Catch : End Try
            SetTreeNode(nodePage, nodePage.Text, True, True, -1, "", newNodeImage, False, nodeParent)
        End If

        pathCtrl = ctrl.Path & "||" & ctrl.LabelKey
        nodeCtrl = GetPathNode(pathCtrl)
        If IsNothing(nodeCtrl) Then
            nodeCtrl = New Telerik.WinControls.UI.RadTreeNode()
            nodeCtrl.Name = "node_" & ctrl.Path.ToString()
            ' Keeping the ControlKeyPair as Tag is what makes treeNavigation_SelectedNodeChanged
            ' treat this node as editable.
            nodeCtrl.Tag = ctrl
            nodeCtrl.Text = ctrl.Ctrl.Name & " - " & ctrl.LabelKey
            nodeCtrl.ToolTipText = ctrl.Path
            nodeCtrl.ImageKey = "Control"

            AddPathNodePair(ctrl.Path, nodeCtrl)
            Dim newNodeImage As Image = Nothing
            Try : newNodeImage = nodeParent.Image : Catch : End Try
            SetTreeNode(nodeParent, nodeParent.Text, True, True, -1, "", newNodeImage, False, nodeCtrl)
        End If

    End Sub

    ''' <summary>
    ''' Only the control's node and its path entries are removed; its form, page and parent nodes
    ''' stay in the tree even when they become empty.
    ''' </summary>
    Private Sub RemoveControlNode(ctrlPath As String)
        Dim nodeCtrl As Telerik.WinControls.UI.RadTreeNode = GetPathNode(ctrlPath)
        If Not IsNothing(nodeCtrl) Then
            RemoveTreeNode(nodeCtrl.Parent, nodeCtrl)
            RemovePathNodePair(ctrlPath)
        End If
    End Sub


    ''' <summary>
    ''' Rebuilds the tree and the editor panels without blocking the click.
    ''' </summary>
    Private Sub bRefresh_Click(sender As Object, e As EventArgs) Handles bRefresh.Click
        LoadControlsAsync()
    End Sub

    ''' <summary>
    ''' On Error Resume Next means a failing statement is skipped and the handler carries on. Nodes
    ''' holding a key pair highlight the control, fill the editors and switch to ByControl; other
    ''' tags only move the highlight and clear the selected pair, which stops text mirroring.
    ''' </summary>
    Private Sub treeNavigation_SelectedNodeChanged(sender As Object, e As Telerik.WinControls.UI.RadTreeViewEventArgs) Handles treeNavigation.SelectedNodeChanged
        On Error Resume Next
        If Not IsNothing(e.Node) AndAlso Not IsNothing(e.Node.Tag) Then
            If e.Node.Tag.GetType Is GetType(ControlsHandler.ControlKeyPair) Then
                If Not IsNothing(_selectedControl) Then
                    ' Assigning Nothing sets Color.Empty, so the control falls back to its
                    ' parent's background colour.
                    _selectedControl.BackColor = Nothing
                End If
                _selectedControlPair = CType(e.Node.Tag, ControlsHandler.ControlKeyPair)
                _selectedControl = _selectedControlPair.Ctrl
                With _selectedControl
                    .BackColor = Color.LightGreen
                End With
                Dim ctrlText As String = _selectedControlPair.Ctrl.Text
                ' When the live control has no text, the pair's DefaultLabelText becomes the
                ' fallback value for FillLabelValues.
                If Len(ctrlText) = 0 Then
                    ctrlText = _selectedControlPair.DefaultLabelText
                End If
                FillLabelValues(_selectedControlPair.LabelKey, ctrlText, LanguageTools.CurrentLanguageId)
                Mode = eMode.ByControl
            Else
                If Not IsNothing(_selectedControl) Then
                    _selectedControl.BackColor = Nothing
                End If
                _selectedControlPair = Nothing
                _selectedControl = CType(e.Node.Tag, Control)
                With _selectedControl
                    .BackColor = Color.LightGreen
                End With
            End If
        End If
    End Sub

#Region "search"

    ''' <summary>
    ''' Declared WithEvents, so each new timer assigned in ReStartTimer is wired to
    ''' searchTimer_Elapsed by the Handles clause without an explicit AddHandler.
    ''' </summary>
    Private WithEvents searchTimer As System.Timers.Timer = Nothing

    ''' <summary>
    ''' Debounces typing: once the text is longer than 3 characters, each change restarts a 2-second
    ''' countdown, so a search runs only after typing pauses.
    ''' </summary>
    Private Sub tSearchText_TextChanging(sender As Object, e As Telerik.WinControls.TextChangingEventArgs) Handles tSearchText.TextChanging
        If Len(tSearchText.Text) > 3 Then
            ReStartTimer()
        End If
    End Sub

    ''' <summary>
    ''' The old timer is stopped before being replaced. AutoReset False makes the new one fire
    ''' exactly once after 2000 ms.
    ''' </summary>
    Private Sub ReStartTimer()
        If Not IsNothing(searchTimer) Then
            searchTimer.Stop()
            searchTimer = Nothing
        End If
        searchTimer = New System.Timers.Timer(2000)
        searchTimer.AutoReset = False
        searchTimer.Start()
    End Sub

    ''' <summary>
    ''' Reads the text when the timer fires, so the search uses what was typed last rather than the
    ''' text at the keystroke that started the timer.
    ''' </summary>
    Private Sub searchTimer_Elapsed(sender As Object, e As System.Timers.ElapsedEventArgs) Handles searchTimer.Elapsed
        Dim searchText As String = tSearchText.Text
        searchLabelsAsync(searchText)
    End Sub

    ''' <summary>
    ''' Prepares the grid, then starts the service search with the lowercased text and ControlGuid
    ''' as user state; when offline, only the grid call happens. Exceptions are not thrown on but
    ''' written into the ByRef returnMsg.
    ''' </summary>
    Private Sub searchLabelsAsync(searchText As String, Optional ByRef returnMsg As String = "")
        Try
            SetGridView(gvLabels, True, False)

            If AppCore.IsOnline Then
                Services.Instances(SwitchName).wsStammdaten.SearchLabelItemsAsync(0, searchText.ToLower(), returnMsg, ControlGuid)
            End If
        Catch ex As Exception : returnMsg = ex.Message
        End Try
    End Sub

    ''' <summary>
    ''' Results started by another editor instance carry a different user state and are ignored;
    ''' matching results replace the grid contents.
    ''' </summary>
    Private Sub wsStammdaten_SearchLabelItemsCompleted(sender As Object, e As srStammdaten.SearchLabelItemsCompletedEventArgs)
        If Not IsNothing(e.UserState) AndAlso CStr(e.UserState) = ControlGuid Then
            SetGridView(gvLabels, True, True, e.Result.ToList)
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Writes one label into the edit box of its language: it finds the panel whose Tag equals the
    ''' label's language id, then the "tValue_&lt;id&gt;" box in it. The label is kept in the box's
    ''' Tag so that SaveLabelByControl can rebuild it later. With focus set, the box also receives
    ''' focus.
    ''' </summary>
    Private Sub UpdateEditControl(label As srStammdaten.Label, Optional focus As Boolean = False)
        Dim masterLanguageCode As String = LanguageTools.GetLanguageCodeOfLanguageId(LanguageTools.LanguageIdMaster)
        For Each splitPanel As Telerik.WinControls.UI.SplitPanel In splitEditControlsPerLanguage.SplitPanels
            ' Look at each splitpanel... if the tag matches the ID of the Label (element) - then we insert the value into the right textbox.
            If CShort(splitPanel.Tag) = CShort(label.LanguageId) Then
                Dim tValue As Telerik.WinControls.UI.RadTextBox = Nothing

                For Each ctrl As Control In splitPanel.Controls
                    If ctrl.Name = "tValue_" & CStr(label.LanguageId) Then
                        tValue = CType(ctrl, Telerik.WinControls.UI.RadTextBox)

                        ' Strips the master-language marker FillLabelValues may have put in. For
                        ' example, with master code "EN", "[EN] Save" becomes "Save". Replace
                        ' removes every occurrence, comparing as text, and Trim removes the space
                        ' left behind.
                        If label.Wert.StartsWith("[" & masterLanguageCode & "]", StringComparison.OrdinalIgnoreCase) Then
                            label.Wert = Trim(Replace(label.Wert, "[" & masterLanguageCode & "]", "", , , CompareMethod.Text))
                        End If
                        SetTextBox(tValue, label.Wert)
                        tValue.Tag = label

                        If focus Then
                            tValue.Focus()
                        End If
                    End If
                Next

                ' Stops after the first panel of that language in which a box was found.
                If Not IsNothing(tValue) Then
                    Exit For
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Returns Nothing when no panel carries that language id or the panel has no edit box, for
    ''' example before LoadControls has built the panels.
    ''' </summary>
    Private Function GetEditedTextbox(languageId As Int16) As Telerik.WinControls.UI.RadTextBox
        Dim tValue As Telerik.WinControls.UI.RadTextBox = Nothing

        For Each sp As Telerik.WinControls.UI.SplitPanel In splitEditControlsPerLanguage.SplitPanels
            If CShort(sp.Tag) = languageId Then
                For Each ctrl As Control In sp.Controls
                    If ctrl.Name = "tValue_" & CShort(languageId) Then
                        tValue = CType(ctrl, Telerik.WinControls.UI.RadTextBox)
                    End If
                    If Not IsNothing(tValue) Then Exit For
                Next
            End If
            If Not IsNothing(tValue) Then Exit For
        Next

        Return tValue
    End Function

    ''' <summary>
    ''' Same lookup for the read-only preview box; for language id 1 it always returns Nothing,
    ''' because LoadControls creates no preview there.
    ''' </summary>
    Private Function GetPreviewTextbox(languageId As Int16) As Telerik.WinControls.UI.RadTextBox
        Dim tValue As Telerik.WinControls.UI.RadTextBox = Nothing

        For Each sp As Telerik.WinControls.UI.SplitPanel In splitEditControlsPerLanguage.SplitPanels
            If CShort(sp.Tag) = languageId Then
                For Each ctrl As Control In sp.Controls
                    If ctrl.Name = "tValuePreview_" & CShort(languageId) Then
                        tValue = CType(ctrl, Telerik.WinControls.UI.RadTextBox)
                    End If
                    If Not IsNothing(tValue) Then Exit For
                Next
            End If
            If Not IsNothing(tValue) Then Exit For
        Next

        Return tValue
    End Function

    ''' <summary>
    ''' _selectedControl is the live control currently highlighted in LightGreen;
    ''' _selectedControlPair is set only when the selected node held a key pair and drives text
    ''' mirroring.
    ''' </summary>
    Private _selectedControl As Control = Nothing
    Private _selectedControlPair As ControlsHandler.ControlKeyPair = Nothing
    ''' <summary>
    ''' Gives a live preview: while Mode is ByControl, each edit in any language box writes
    ''' e.NewValue into the selected control. Writes caused by FillLabelValues are skipped through
    ''' IsFillingEditors.
    ''' </summary>
    Private Sub tValue_TextChanging(sender As Object, e As Telerik.WinControls.TextChangingEventArgs)
        If IsFillingEditors Then Exit Sub
        On Error Resume Next
        Dim tValue As Telerik.WinControls.UI.RadTextBox = CType(sender, Telerik.WinControls.UI.RadTextBox)

        If Mode = eMode.ByControl AndAlso Not IsNothing(_selectedControlPair) AndAlso Not IsNothing(_selectedControlPair.Ctrl) Then
            SetControlText(_selectedControlPair.Ctrl, e.NewValue)
        End If
    End Sub

    ''' <summary>
    ''' Moving focus between language boxes shows that box's text in the live control, so each
    ''' language can be previewed in place.
    ''' </summary>
    Private Sub tValue_GotFocus(sender As Object, e As EventArgs)
        If IsFillingEditors Then Exit Sub
        On Error Resume Next
        If Mode = eMode.ByControl AndAlso Not IsNothing(_selectedControlPair) AndAlso Not IsNothing(_selectedControlPair.Ctrl) Then
            SetControlText(_selectedControlPair.Ctrl, CType(sender, Telerik.WinControls.UI.RadTextBox).Text)
        End If
    End Sub

    Private Sub tValuePreview_TextChanging(sender As Object, e As Telerik.WinControls.TextChangingEventArgs)
        If IsFillingEditors Then Exit Sub
        On Error Resume Next
    End Sub

    Private Sub tValuePreview_GotFocus(sender As Object, e As EventArgs)
        If IsFillingEditors Then Exit Sub
        On Error Resume Next
    End Sub

    ''' <summary>
    ''' Copies the preview text of the button's language into its edit box. Because IsFillingEditors
    ''' is false here, this assignment goes through tValue_TextChanging and is mirrored into the
    ''' live control when Mode is ByControl.
    ''' </summary>
    Private Sub bUsePreview_Click(sender As Object, e As EventArgs)
        Dim languageId As Int16 = 0
        Dim b As Telerik.WinControls.UI.RadButton = CType(sender, Telerik.WinControls.UI.RadButton)
        If Not IsNothing(b.Tag) AndAlso IsNumeric(b.Tag) Then
            languageId = CShort(b.Tag)
            Dim tValue As Telerik.WinControls.UI.RadTextBox = GetEditedTextbox(languageId)
            Dim tValuePreview As Telerik.WinControls.UI.RadTextBox = GetPreviewTextbox(languageId)

            tValue.Text = tValuePreview.Text
        End If
    End Sub

    ''' <summary>
    ''' Does nothing for Nothing or for a path not present in PathNodePairs.
    ''' </summary>
    Private Sub SelectControlKeyPair(ctrlKeyPair As ControlsHandler.ControlKeyPair)
        If IsNothing(ctrlKeyPair) Then
            Exit Sub
        End If

        Dim node As Telerik.WinControls.UI.RadTreeNode = GetPathNode(ctrlKeyPair.Path)
        If Not IsNothing(node) Then
            SelectTreeNode(node)
        End If
    End Sub
    ''' <summary>
    ''' Depth-first search below parentNode for a node whose Tag is a ControlKeyPair with the same
    ''' Path; returns the first match, or Nothing after all descendants have been visited.
    ''' </summary>
    Private Function FindControlKeyPairNode(parentNode As Telerik.WinControls.UI.RadTreeNode, ctrlKeyPair As ControlsHandler.ControlKeyPair) As Telerik.WinControls.UI.RadTreeNode
        Dim keyPairNode As Telerik.WinControls.UI.RadTreeNode = Nothing

        For Each node As Telerik.WinControls.UI.RadTreeNode In parentNode.Nodes
            If Not IsNothing(node.Tag) AndAlso node.Tag.GetType Is GetType(ControlsHandler.ControlKeyPair) AndAlso CType(node.Tag, ControlsHandler.ControlKeyPair).Path = ctrlKeyPair.Path Then
                Return node
            Else
                keyPairNode = FindControlKeyPairNode(node, ctrlKeyPair)
                If Not IsNothing(keyPairNode) Then
                    Return keyPairNode
                End If
            End If
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' Saves every edit box of every language panel, matching the "tValue_" prefix, then recounts
    ''' untranslated keys so the translate-all button and navigation reflect the saved values.
    ''' </summary>
    Private Sub bSave_Click(sender As Object, e As EventArgs) Handles bSave.Click
        For Each splitPanel As Telerik.WinControls.UI.SplitPanel In splitEditControlsPerLanguage.SplitPanels
            Dim tValue As Telerik.WinControls.UI.RadTextBox = Nothing

            For Each ctrl As Control In splitPanel.Controls
                If ctrl.Name.StartsWith("tValue_") Then
                    tValue = CType(ctrl, Telerik.WinControls.UI.RadTextBox)
                    SaveLabelByControl(tValue)
                End If
            Next
        Next
        SetLabelTextUntranslateds()
    End Sub
    ''' <summary>
    ''' Boxes whose Tag was never set by UpdateEditControl are skipped. A Label in the Tag is copied
    ''' field by field into a LabelModelSimple. The box is switched with SetTextBox(..., False)
    ''' before the call and back with True in Finally, so it is restored on every path, errors
    ''' included.
    ''' </summary>
    Private Sub SaveLabelByControl(ctrl As Telerik.WinControls.UI.RadTextBox)
        If Not IsNothing(ctrl.Tag) Then
            Dim LabelEditing As srStammdaten.LabelModelSimple = Nothing
            If ctrl.Tag.GetType Is GetType(srStammdaten.Label) Then
                Dim sourceLabel As srStammdaten.Label = CType(ctrl.Tag, srStammdaten.Label)
                LabelEditing = New srStammdaten.LabelModelSimple() With {.Id = sourceLabel.Id, .LanguageId = sourceLabel.LanguageId, .LanguageCode = sourceLabel.LanguageCode, .Schluessel = sourceLabel.Schluessel, .Wert = sourceLabel.Wert, .Status = sourceLabel.Status, .UpdTime = sourceLabel.UpdTime, .CrTime = sourceLabel.CrTime, .ObjectRecordVersion = sourceLabel.ObjectRecordVersion, .UpdUser = sourceLabel.UpdUser}
            Else
                LabelEditing = CType(ctrl.Tag, srStammdaten.LabelModelSimple)
            End If

            Dim languageId As Int16 = CShort(LabelEditing.LanguageId)
            SetTextBox(ctrl, Nothing, False)
            Try
                Dim instance As ServiceInstance = Services.Instances(SwitchName)
                Dim currUsername As String = instance.Username

                LabelEditing.UpdTime = Date.Now
                LabelEditing.UpdUser = currUsername

                Dim msg As String = String.Empty
                With instance
                    ' When offline, the AndAlso skips the call and the Else branch shows the
                    ' save-error box. After a successful save, all language versions of the key
                    ' are fetched again and written into the local cache.
                    If AppCore.IsOnline AndAlso .wsStammdaten.SetLabel(.Username, .Password, srStammdaten.clsEnumeratorseSecureReaderLogInResult.OK, languageId, LabelEditing.Schluessel, ctrl.Text, msg) Then
                        Dim err As String = String.Empty

                        Dim allLanguages As List(Of srStammdaten.Languages) = Datas.Instances(SwitchName).LanguageItemsUi(False).ToList
                        Dim labels As List(Of srStammdaten.LabelModelSimple) = Nothing
                        If AppCore.IsOnline Then
                            labels = .wsStammdaten.GetLabelItemsShort(-1, LabelEditing.Schluessel, err)
                        End If
                        If Not IsNothing(labels) Then
                            For Each l In labels
                                ' Only versions whose language exists in LanguageItemsUi with an
                                ' active Status are cached; the version of the edited language
                                ' also replaces LabelEditing.
                                If allLanguages.Any(Function(m) m.LanguageId = l.LanguageId AndAlso m.Status.ToBoolean) Then
                                    If l.LanguageId = LabelEditing.LanguageId Then
                                        LabelEditing = l
                                    End If
                                    Datas.Instances(SwitchName).AddOrUpdateLabelItem(l)
                                End If
                            Next
                        End If
                        LabelEditing.Wert = ctrl.Text
                    Else
                        Telerik.WinControls.RadMessageBox.Show(LabelTools.DefaultTextSaveError(msg, , SwitchName), LabelTools.DefaultTextError(, ""), MessageBoxButtons.OK, Telerik.WinControls.RadMessageIcon.Error)
                    End If
                End With
            Catch ex As Exception
                Telerik.WinControls.RadMessageBox.Show(LabelTools.DefaultTextSaveError(ex.Message, , SwitchName), LabelTools.DefaultTextError(, ""), MessageBoxButtons.OK, Telerik.WinControls.RadMessageIcon.Error)
            Finally
                SetTextBox(ctrl, Nothing, True)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Grid rows fill the editors only when a row is selected and the editor was not entered
    ''' through a control; the row's key, value and language are used.
    ''' </summary>
    Private Sub gvLabels_SelectionChanged(sender As Object, e As EventArgs) Handles gvLabels.SelectionChanged
        If gvLabels.SelectedRows.Count > 0 AndAlso Mode <> eMode.ByControl Then


            Mode = eMode.ByKey
            Dim selectedItem As srStammdaten.Label = CType(gvLabels.SelectedRows.Item(0).DataBoundItem, srStammdaten.Label)

            FillLabelValues(selectedItem.Schluessel, selectedItem.Wert, CShort(selectedItem.LanguageId))

        End If
    End Sub


    ''' <summary>
    ''' Loads every language version of a key into the editors. The fetched version of the requested
    ''' language overrides defaultValue. Languages with no stored version get a new Label sharing
    ''' one Id with Status 1; for a non-master language its value is the upper-cased code in
    ''' brackets plus defaultValue (e.g. code "fr" and default "Save" give "[FR]Save"). Only the
    ''' requested language's box gets focus.
    ''' </summary>
    Private Sub FillLabelValues(schluessel As String, defaultValue As String, languageId As Int16)
        Dim langId As Int16 = languageId
        ' Set for the whole fill so that the editors' TextChanging and GotFocus handlers do not
        ' copy these values into the live control.
        IsFillingEditors = True

        SetControlText(tSchluessel, schluessel)

        Dim msg As String = String.Empty
        Dim searchedLabels As IEnumerable(Of srStammdaten.Label) = Nothing
        Try
            If AppCore.IsOnline Then
                searchedLabels = Services.Instances(SwitchName).wsStammdaten.GetLabelItems(-99, schluessel, msg)
            End If
        Catch ex As Exception : msg = ex.Message
        End Try

        Dim labelId As String = String.Empty
        ' The shared Id comes from the requested language's version, otherwise from the first
        ' fetched version; when nothing was fetched (offline or no results) a new GUID is used.
        If Not IsNothing(searchedLabels) AndAlso Not searchedLabels.IsEmpty() Then
            Dim searchedLabel As srStammdaten.Label = searchedLabels.FirstOrDefault(Function(l) l.LanguageId = langId)
            If Not IsNothing(searchedLabel) Then
                With searchedLabel
                    labelId = .Id
                    defaultValue = .Wert
                End With
            Else
                labelId = searchedLabels.First().Id
            End If
        Else
            labelId = Guid.NewGuid.ToString()
        End If

        Dim label As srStammdaten.Label = Nothing
        For Each lang As srStammdaten.Languages In Datas.Instances(SwitchName).LanguageItemsUi(False)
            If lang.Status.ToBoolean Then

                label = If(IsNothing(searchedLabels), Nothing, searchedLabels.FirstOrDefault(Function(l) l.LanguageId = lang.LanguageId))
                If IsNothing(label) Then
                    label = New srStammdaten.Label()
                    With label
                        .Id = labelId
                        .Status = 1
                        .LanguageId = lang.LanguageId
                        .Schluessel = schluessel
                        If Not lang.LanguageId = LanguageTools.LanguageIdMaster Then
                            .Wert = String.Concat("[", lang.Code.ToUpper, "]", defaultValue)
                        Else
                            .Wert = defaultValue
                        End If
                    End With
                End If

                UpdateEditControl(label, lang.LanguageId = langId)
            End If
        Next

        IsFillingEditors = False
    End Sub


    ''' <summary>
    ''' Mirrors the checkbox into ControlsHandler.ClickEventEnabled; ControlsHandler_ControlClicked
    ''' also checks the box itself before selecting.
    ''' </summary>
    Private Sub chkFindOnClickControl_ToggleStateChanged(sender As Object, args As Telerik.WinControls.UI.StateChangedEventArgs) Handles chkFindOnClickControl.ToggleStateChanged
        ControlsHandler.ClickEventEnabled = chkFindOnClickControl.Checked
    End Sub

    Private Sub UcLabelsEditor_Invalidated(sender As Object, e As InvalidateEventArgs) Handles Me.Invalidated
        On Error Resume Next
    End Sub

    ''' <summary>
    ''' Reloads the label cache of this switch and drops the path map; On Error Resume Next lets the
    ''' cleanup carry on past a failing step.
    ''' </summary>
    Private Sub UcLabelsEditor_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed
        On Error Resume Next
        Datas.Instances(SwitchName).ReloadLabelItems()
        If Not IsNothing(PathNodePairs) Then
            PathNodePairs = PathNodePairs.Clear()
            PathNodePairs = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Undoes the language subscription and the label-cache flag set in UcLabelsEditor_Load.
    ''' </summary>
    Private Sub UcLabelsEditor_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        On Error Resume Next
        RemoveHandler AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged
        Datas.Instances(SwitchName).AddOrUpdateLabelItemEnabled = False
    End Sub

#Region "Excel"

    ''' <summary>
    ''' Asks for a target file, with a default name made of the date as yyyy.MM.dd and the switch
    ''' name. The chosen path is kept in CurrentExportFilename so the status handler can open it
    ''' when done. The status handler is attached per run, and the download starts with ControlGuid
    ''' as user state.
    ''' </summary>
    Private Sub bExport_Click(sender As Object, e As EventArgs) Handles bExcelExport.Click
        With Datas.Instances(SwitchName)
            Dim filename As String = String.Empty

            Dim d As New SaveFileDialog()
            d.AddExtension = True
            d.AutoUpgradeEnabled = True
            d.CheckFileExists = False
            d.DefaultExt = "xlsx"
            d.FileName = String.Concat(Date.Now.FormatDate("yyyy.MM.dd"), " - Sprachtexte - ", SwitchName, ".xlsx")
            d.RestoreDirectory = True
            d.Title = LabelTools.Text("mSecureReader.LabelTexts.Export.Save-Dialog.Title", "speichern als", , SwitchName)
            If d.ShowDialog() = DialogResult.OK Then
                If Not IsNothing(d.FileName) AndAlso Len(d.FileName) > 0 Then
                    filename = d.FileName
                    CurrentExportFilename = filename
                End If
            End If
            d = Nothing

            If Len(filename) > 0 Then
                ' Removed again in datas_LabelTextExcelDownloadUploadStatusChanged when state 9
                ' with type 1 or 2, or state 10, arrives.
                AddHandler .LabelTextExcelDownloadUploadStatusChanged, AddressOf datas_LabelTextExcelDownloadUploadStatusChanged
                .DownloadLabelTextsAsExcelAsync(filename, ControlGuid)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same flow as export, but with an open dialog and an upload; the chosen path is also stored
    ''' in CurrentExportFilename.
    ''' </summary>
    Private Sub bExcelImport_Click(sender As Object, e As EventArgs) Handles bExcelImport.Click
        With Datas.Instances(SwitchName)
            Dim filename As String = String.Empty

            Dim d As New OpenFileDialog()
            d.AddExtension = True
            d.AutoUpgradeEnabled = True
            d.CheckFileExists = False
            d.DefaultExt = "xlsx"
            d.RestoreDirectory = True
            d.Title = LabelTools.Text("mSecureReader.LabelTexts.Import.Open-Dialog.Title", "Sprachtexte-Excel", , SwitchName)
            If d.ShowDialog() = DialogResult.OK Then
                If Not IsNothing(d.FileName) AndAlso Len(d.FileName) > 0 Then
                    filename = d.FileName
                    CurrentExportFilename = filename
                End If
            End If
            d = Nothing

            If Len(filename) > 0 Then
                AddHandler .LabelTextExcelDownloadUploadStatusChanged, AddressOf datas_LabelTextExcelDownloadUploadStatusChanged
                .UploadLabelTextsAsExcelAsync(filename, ControlGuid)
            End If
        End With
    End Sub

    Private CurrentExportFilename As String = String.Empty
    ''' <summary>
    ''' Ignores events of other instances and forwards each message to AppCore.SetStatus. States 1
    ''' and 99 disable both Excel panels and show msg in green or red with the waiting bar. State 9
    ''' or 10 detaches the handler and re-enables the panels; state 9 with type 1 then opens
    ''' CurrentExportFilename, and state 9 with type 2 shows an info box. Other states only update
    ''' the status.
    ''' </summary>
    Private Sub datas_LabelTextExcelDownloadUploadStatusChanged(type As Short, state As Short, msg As String, userState As Object)
        If Not IsNothing(userState) AndAlso CStr(userState) = ControlGuid Then
            AppCore.SetStatus(SwitchName, "UcLabelsEditor.Export/Import(" & type & ")", msg)

            Select Case state
                Case 1
                    SetPanel(panelExcelExport, False, False)
                    SetPanel(panelExcelImport, False, False)
                    SetLabel(lblExcelStatus, msg, , Color.DarkGreen)
                    SetWaitingBar(wbForm, "Export")
                Case 99
                    SetPanel(panelExcelExport, False, False)
                    SetPanel(panelExcelImport, False, False)
                    SetLabel(lblExcelStatus, msg, , Color.Red)
                    SetWaitingBar(wbForm, "Export")
                Case 9
                    Select Case type
                        Case 1
                            Try : RemoveHandler Datas.Instances(SwitchName).LabelTextExcelDownloadUploadStatusChanged, AddressOf datas_LabelTextExcelDownloadUploadStatusChanged : Catch : End Try
                            SetPanel(panelExcelExport)
                            SetPanel(panelExcelImport)
                            SetLabel(lblExcelStatus, msg, , , , False)
                            SetWaitingBar(wbForm, "Export", False, False, False)
                            ' Process.Start hands the file to the shell, which opens it with its
                            ' associated application; any failure is swallowed.
                            Try : Process.Start(New System.IO.FileInfo(CurrentExportFilename).FullName) : Catch : End Try
                        Case 2
                            Try : RemoveHandler Datas.Instances(SwitchName).LabelTextExcelDownloadUploadStatusChanged, AddressOf datas_LabelTextExcelDownloadUploadStatusChanged : Catch : End Try
                            SetPanel(panelExcelExport)
                            SetPanel(panelExcelImport)
                            SetLabel(lblExcelStatus, msg, , , , False)
                            SetWaitingBar(wbForm, "Export", False, False, False)
                            Telerik.WinControls.RadMessageBox.Show(LabelTools.Text("mSecureReader.ucLabelsEdit.Import.Finish-Info", "Wir empfehlen Ihnen ihren SecureReader zu beenden und neu zu starten, damit die geänderten Reader-Sprachtexte aktiv werden." & ControlChars.NewLine &
                                                               "Serverseitige Sprachtexte (z.B. für den Shop), können u.U. erst nach Neustart der Serveranwendung, oder sogar erst nach Leerung des Lizenz-Caches auf dem Server wirksam werden.", , ""), LabelTools.DefaultTextInfo(, ""), MessageBoxButtons.OK, Telerik.WinControls.RadMessageIcon.Info)
                    End Select
                Case 10
                    Try : RemoveHandler Datas.Instances(SwitchName).LabelTextExcelDownloadUploadStatusChanged, AddressOf datas_LabelTextExcelDownloadUploadStatusChanged : Catch : End Try
                    SetPanel(panelExcelExport)
                    SetPanel(panelExcelImport)
                    SetLabel(lblExcelStatus, msg, , , , False)
                    SetWaitingBar(wbForm, "Export", False, False, False)
            End Select
        End If
    End Sub

#End Region

#Region "labels"

    ''' <summary>
    ''' The progress handler is attached per run and the button stays disabled until the handler
    ''' sees current reach max.
    ''' </summary>
    Private Sub bTranslateAllUntranslateds_Click(sender As Object, e As EventArgs) Handles bTranslateAllUntranslateds.Click
        AddHandler LabelTools.TranslateUntranslateds_Progress, AddressOf LabelTools_TranslateUntranslateds_Progress
        ExtendersUi.SetButtonControl(bTranslateAllUntranslateds, , False)
        LabelTools.TranslateUntranslatedsAsync(SwitchName, ControlGuid)
    End Sub

    ''' <summary>
    ''' While current is below max, it shows msg and the waiting bar and keeps the button disabled.
    ''' At current &gt;= max it re-enables the button, detaches itself and recounts the untranslated
    ''' keys. Events carrying another user state only write to the console.
    ''' </summary>
    Private Sub LabelTools_TranslateUntranslateds_Progress(min As Integer, current As Integer, max As Integer, msg As String, userState As Object)
        If Not IsNothing(userState) AndAlso CStr(userState) = ControlGuid Then
            If current < max Then
                SetLabel(lblExcelStatus, msg, , Color.DarkGreen)
                SetWaitingBar(wbForm, "Translate")
                ExtendersUi.SetButtonControl(bTranslateAllUntranslateds, , False)
            Else
                SetLabel(lblExcelStatus, msg, , Color.DarkGreen, , False)
                SetWaitingBar(wbForm, "Translate", , False, False)
                ExtendersUi.SetButtonControl(bTranslateAllUntranslateds, , True)
                Try : RemoveHandler LabelTools.TranslateUntranslateds_Progress, AddressOf LabelTools_TranslateUntranslateds_Progress : Catch : End Try
                SetLabelTextUntranslateds()
            End If
        Else
            Console.Write("not for me")
        End If
    End Sub

    ''' <summary>
    ''' UntranslatedKeys and UntranslatedTotal are refilled by SetLabelTextUntranslateds. An index
    ''' of -1 means no key has been visited yet, and SetLabelTextUntranslatedNavInfo clamps it into
    ''' range.
    ''' </summary>
    Private UntranslatedKeys As List(Of String) = Nothing
    Private UntranslatedIndex As Int32 = -1
    Private UntranslatedTotal As Int32 = 0

    ''' <summary>
    ''' Steps forward and wraps around: with Total 3, index 0→1→2→0. With no keys the index ends at
    ''' -1 after clamping, the indexer throws, and the Catch writes the message to the console, so
    ''' no search starts.
    ''' </summary>
    Private Sub bNextUntranslated_Click(sender As Object, e As EventArgs) Handles bNextUntranslated.Click
        Try
            If (UntranslatedIndex + 1) < UntranslatedTotal Then
                If UntranslatedTotal > 0 Then
                    UntranslatedIndex += 1
                Else
                    UntranslatedIndex = -1
                End If
            Else
                UntranslatedIndex = 0
            End If
            ' Called before indexing so that UntranslatedIndex is already clamped and the button
            ' states match the key being shown.
            SetLabelTextUntranslatedNavInfo()

            ' The key is put into the search box and searched at once instead of waiting for the
            ' debounce timer.
            tSearchText.Text = UntranslatedKeys(UntranslatedIndex)
            searchLabelsAsync(tSearchText.Text)
        Catch ex As Exception
            Console.Write(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Steps back and wraps: with Total 3, index 0 goes to 2. An empty list leaves -1, and the
    ''' failing indexer is caught as in bNextUntranslated_Click.
    ''' </summary>
    Private Sub bPreviousUntranslated_Click(sender As Object, e As EventArgs) Handles bPreviousUntranslated.Click
        Try
            If UntranslatedIndex > 0 Then
                UntranslatedIndex -= 1
            ElseIf UntranslatedTotal > 0 Then
                UntranslatedIndex = UntranslatedTotal - 1
            Else
                UntranslatedIndex = -1
            End If
            SetLabelTextUntranslatedNavInfo()

            tSearchText.Text = UntranslatedKeys(UntranslatedIndex)
            searchLabelsAsync(tSearchText.Text)
        Catch ex As Exception
            Console.Write(ex.Message)
        End Try
    End Sub

#End Region

End Class
