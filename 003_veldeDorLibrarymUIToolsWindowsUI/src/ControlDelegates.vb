' Lets code on any thread change Windows Forms forms, controls, tool strip items, tree nodes and
' images. Almost every public method follows one pattern. When the target reports InvokeRequired,
' the method calls Invoke with a private delegate that points back to itself, so the same call
' reruns synchronously on the owning thread and takes the direct branch. Tool strip items and tree
' nodes are not controls, so they are marshalled through their owning strip or tree view. Three
' download entry points fetch a file on a new thread, keep a .backup copy to fall back on, and
' hand the loaded result to the matching setter. Option Compare Text makes string = and <> in this
' module case-insensitive.
Option Compare Text

Imports System.Drawing
Imports System.IO
Imports System.Net
Imports System.Windows.Forms
Imports veldeDor.Library.mExtenders

''' <summary>
''' The module holds no fields, so each call works only on the objects passed in, and calls from
''' different threads share no state here.
''' </summary>
Public Module ControlDelegates

#Region "Delegates"
    ''' <summary>
    ''' Each delegate mirrors the parameter list of one public method, so AddressOf binds it to that
    ''' exact overload and Invoke can rerun the method with the same arguments on the owning thread.
    ''' </summary>
    Private Delegate Sub BringFormToFrontDelegate(f As Form)
    Private Delegate Sub SetFormDelegate(f As Form, title As String, icon As Icon, enabled As Boolean, visible As Boolean, width As Integer, height As Integer, bringToFront As Boolean)
    Private Delegate Sub ShowFormDelegate(f As Form)
    Private Delegate Sub ShowFormDialogDelegate(f As Form, ownerForm As Form)
    Private Delegate Sub CloseFormDelegate(f As Form)

    Private Delegate Sub SetMenuDelegate(l As MenuStrip, visible As Boolean, enabled As Boolean, addItems As List(Of ToolStripMenuItem), clearItems As Boolean)
    Private Delegate Sub SetMenuItemDelegate(l As ToolStripMenuItem, text As String, icon As Image, visible As Boolean, enabled As Boolean, addItems As List(Of ToolStripMenuItem), clearItems As Boolean)

    Private Delegate Sub SetCheckedListBoxDelegate(l As CheckedListBox, enabled As Boolean, visible As Boolean, items As List(Of String), clearItems As Boolean, checkedItems As List(Of String))

    Private Delegate Sub UpdateComboboxDelegate(c As ComboBox, enabled As Boolean, visible As Boolean, datasource As Object, selectedValue As Object)
    Private Delegate Sub UpdateGridViewDelegate(c As DataGridView, enabled As Boolean, visible As Boolean, datasource As Object)

    Private Delegate Sub SetToolTipDelegate(c As Control, t As ToolTip, text As String)

    Private Delegate Sub AddControlToControlsDelegate(l As Control, childControl As Control, clearBeforeAdd As Boolean)
    Private Delegate Sub ClearControlsFromControlDelegate(l As Control)

    Private Delegate Sub SetControlColorsDelegate(l As Control, color As Color, bgColor As Color)
    Private Delegate Sub SetControlDelegate(l As Control, text As String, bgColor As Color, width As Integer, height As Integer, dock As DockStyle)
    Private Delegate Sub SetControlDelegate2(l As Control, visible As Boolean, enabled As Boolean, cursor As Cursor)
    Private Delegate Sub SetControlDelegate3(l As Control, visible As Boolean, enabled As Boolean, dockState As DockStyle)
    Private Delegate Sub SetControlDelegate4(l As Control, suspendLayout As Boolean)
    Private Delegate Sub SetControlDimensionsDelegate(l As Control, top As Integer, left As Integer, width As Integer, height As Integer, dock As DockStyle)

    Private Delegate Sub SetLabelBorderDelegate(l As Label, style As BorderStyle)
    Private Delegate Sub SetLabelColorsDelegate(l As Label, foreColor As Color, backColor As Color)
    Private Delegate Sub SetLabelDelegate(l As Label, text As String, font As Font, foreColor As Color, enabled As Boolean, visible As Boolean, toolTip As ToolTip, toolTipCaption As String)

    Private Delegate Sub SetTextBoxDelegate(l As TextBox, text As String, visible As Boolean, enabled As Boolean, append As Boolean, scrollToEnd As Boolean, selectAll As Boolean)
    Private Delegate Sub SetRichTextBoxDelegate(l As RichTextBox, text As String, append As Boolean, scrollToEnd As Boolean)

    Private Delegate Sub SetButtonDelegate(l As Button, text As String, enabled As Boolean, visible As Boolean, image As Image)
    Private Delegate Sub SetButtonColorsDelegate(l As Button, foreColor As Color, backColor As Color)
    Private Delegate Sub SetToolStripButtonDelegate(l As ToolStripButton, text As String, enabled As Boolean, visible As Boolean, image As Image)
    Private Delegate Sub SetToolStripButtonColorsDelegate(l As ToolStripButton, foreColor As Color, backColor As Color)
    Private Delegate Sub SetToolStripItemDelegate(l As ToolStripItem, text As String, enabled As Boolean, visible As Boolean, image As Image)
    Private Delegate Sub SetToolStripItemColorsDelegate(l As ToolStripItem, foreColor As Color, backColor As Color)

    Private Delegate Sub SetCheckboxDelegate(l As CheckBox, text As String, visible As Boolean, enable As Boolean, checked As Boolean)
    Private Delegate Sub SetRadioButtonDelegate(l As RadioButton, text As String, visible As Boolean, enable As Boolean, checked As Boolean)

    Private Delegate Sub SetTreeViewDelegate(l As TreeView, visible As Boolean, enabled As Boolean, refresh As Boolean)
    ''' <summary>
    ''' The enum is declared further down in this module and is usable here because module members
    ''' are visible throughout the module.
    ''' </summary>
    Private Delegate Sub SetTreeViewExpandCollapseDelegate(l As TreeView, state As eEpandCollapseState, refresh As Boolean, expandedNodes As TreeNodeCollection)
    ''' <summary>
    ''' ByRef is kept so the delegate matches SetTreeViewExpandedNodes; the list it passes is not
    ''' reassigned anywhere.
    ''' </summary>
    Private Delegate Sub SetTreeViewExpandedNodesDelegate(l As TreeView, ByRef listOfExpandedNodes As List(Of TreeNode))
    Private Delegate Sub SetTreeViewSuspendsDelegate(l As TreeView, suspendLayout As Boolean, suspendUpdate As Boolean, refresh As Boolean)
    Private Delegate Sub ExpandTreeViewNodeDelegate(l As TreeView, node As TreeNode)
    Private Delegate Sub ClearTreeViewDelegate(l As TreeView)
    Private Delegate Sub SetTreeViewUpdateDelegate(l As TreeView, update As Boolean, doRefresh As Boolean, visible As Boolean, enabled As Boolean)
    Private Delegate Sub SetTreeViewCheckboxesDelegate(l As TreeView, visible As Boolean)
    Private Delegate Sub SetTreeViewNodesDelegate(l As TreeView, nodeToAdd As TreeNode, parentNode As TreeNode)
    Private Delegate Sub SetTreeViewNodesRangeDelegate(l As TreeView, nodesToAdd As IEnumerable(Of TreeNode), parentNode As TreeNode)

    Private Delegate Sub SetTreeNodeVisibleAndBackgroundDelegate(l As TreeNode, visible As Boolean, backgroundcolor As Color)
    Private Delegate Sub SetTreeNodeDelegate(l As TreeNode, title As String, visible As Boolean, enabled As Boolean, imageListIndex As Integer, imageListKey As String, image As Image, clearChildNodes As Boolean, nodeToAdd As TreeNode)
    Private Delegate Sub ExpandTreeNodeDelegate(l As TreeNode)
    Private Delegate Sub SelectTreeNodeDelegate(l As TreeNode)
    Private Delegate Sub SetTreeNodeRangeDelegate(l As TreeNode, title As String, visible As Boolean, enabled As Boolean, image As Image, clearChildNodes As Boolean, nodesToAdd As IEnumerable(Of TreeNode))
    Private Delegate Sub RemoveTreeNodeDelegate(parentNode As TreeNode, childNodeToRemove As TreeNode)
    Private Delegate Sub ClearTreeNodeDelegate(node As TreeNode)

    Private Delegate Sub SetGroupBoxDelegate(l As GroupBox, text As String, visible As Boolean, enabled As Boolean, clearControls As Boolean, addControl As Control, dock As DockStyle)
    Private Delegate Sub SetPanelDelegate(l As Panel, visible As Boolean, enabled As Boolean, clearControls As Boolean, addControl As Control, dock As DockStyle, minHeight As Integer, height As Integer)
    Private Delegate Sub SetFlowLayoutPanelDelegate(l As FlowLayoutPanel, visible As Boolean, enabled As Boolean, clearControls As Boolean, addControl As Control, dock As DockStyle)
    Private Delegate Sub SetFlowLayoutPanelMultipleControlsDelegate(l As FlowLayoutPanel, visible As Boolean, enabled As Boolean, clearControls As Boolean, addControls As List(Of Control), dock As DockStyle)

    Private Delegate Sub SetTabControlDelegate(l As TabControl, visible As Boolean, enabled As Boolean, selectedPage As TabPage)
    Private Delegate Sub SetTabControlPageDelegate(l As TabPage, headerText As String, imageKey As String, visible As Boolean, enabled As Boolean)

    Private Delegate Sub SetImageDelegate(l As Control, imageData As Byte(), fallbackImage As Image, resizeToControlSize As Boolean)

    Private Delegate Sub SetPictureBoxDelegate(l As PictureBox, visible As Boolean, enabled As Boolean, image As Image, adabtControl As Boolean, adaptControlWidth As Boolean, adaptControlHeight As Boolean, toolTipControl As ToolTip, toolTipMessage As String)

    Private Delegate Sub SetFormIconDelegate(l As Form, visible As Boolean, enabled As Boolean, image As Icon)

    Private Delegate Sub SetControlBackgroundDelegate(l As Control, image As Image)

#End Region

#Region "General Forms Delegate"

    ''' <summary>
    ''' When marshalled, Invoke blocks the calling thread until BringToFront has run on the form's
    ''' thread, and On Error Resume Next skips any error in either branch.
    ''' </summary>
    Public Sub BringFormToFront(f As Form)
        On Error Resume Next
        If f.InvokeRequired Then
            f.Invoke(New BringFormToFrontDelegate(AddressOf BringFormToFront), f)
        Else
            f.BringToFront()
        End If
    End Sub
    ''' <summary>
    ''' Only title, icon, width and height treat their defaults as "leave as is": an empty title, a
    ''' Nothing icon and a width or height of zero or below are skipped. Enabled and visible are
    ''' always written, so a call with only f enables and shows the form. Example: SetForm(f, , , ,
    ''' , 800) sets Width to 800 and leaves Height alone.
    ''' </summary>
    Public Sub SetForm(f As Form, Optional title As String = "", Optional icon As Icon = Nothing, Optional enabled As Boolean = True, Optional visible As Boolean = True, Optional width As Integer = -1, Optional height As Integer = -1, Optional bringToFront As Boolean = False)
        On Error Resume Next
        If f.InvokeRequired Then
            ' All eight arguments are forwarded unchanged, and the rerun on the form's thread
            ' takes the Else branch.
            f.Invoke(New SetFormDelegate(AddressOf SetForm), f, title, icon, enabled, visible, width, height, bringToFront)
        Else
            ' Len returns 0 for Nothing as well as for an empty string, so both keep the current
            ' caption.
            If Len(title) > 0 Then
                f.Text = title
            End If
            If Not IsNothing(icon) Then
                f.Icon = icon
            End If
            f.Enabled = enabled
            f.Visible = visible
            If width > 0 Then f.Width = width
            If height > 0 Then f.Height = height
            If bringToFront Then
                f.BringToFront()
            End If
            ' Update paints pending invalid regions now, and Refresh then invalidates and repaints
            ' the form with its children, so the new values show before control returns.
            f.Update()
            f.Refresh()
        End If
    End Sub
    Public Sub ShowForm(f As Form)
        On Error Resume Next
        If f.InvokeRequired Then
            f.Invoke(New ShowFormDelegate(AddressOf ShowForm), f)
        Else
            f.Show()
        End If
    End Sub
    ''' <summary>
    ''' ShowDialog is modal, so when it is called from a worker thread the Invoke does not return
    ''' until the dialog closes, and the worker waits that long.
    ''' </summary>
    Public Sub ShowFormDialog(f As Form, Optional ownerForm As Form = Nothing)
        On Error Resume Next
        If f.InvokeRequired Then
            f.Invoke(New ShowFormDialogDelegate(AddressOf ShowFormDialog), f, ownerForm)
        Else
            f.ShowDialog(ownerForm)
        End If
    End Sub
    Public Sub CloseForm(f As Form)
        On Error Resume Next
        If f.InvokeRequired Then
            f.Invoke(New CloseFormDelegate(AddressOf CloseForm), f)
        Else
            f.Close()
        End If
    End Sub
#End Region

#Region "General Control Delegate"

    ''' <summary>
    ''' Clearing runs before adding, so clearItems together with addItems replaces the menu, while
    ''' addItems alone appends after the existing items. Enabled and Visible are written only when
    ''' they differ from the current values.
    ''' </summary>
    Public Sub SetMenu(l As MenuStrip, Optional visible As Boolean = True, Optional enabled As Boolean = True, Optional addItems As List(Of ToolStripMenuItem) = Nothing, Optional clearItems As Boolean = False)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetMenuDelegate(AddressOf SetMenu), l, visible, enabled, addItems, clearItems)
        Else
            If clearItems Then
                l.Items.Clear()
            End If
            If Not IsNothing(addItems) Then
                For Each item In addItems
                    l.Items.Add(item)
                Next
            End If
            If l.Enabled <> enabled Then l.Enabled = enabled
            If l.Visible <> visible Then l.Visible = visible
            l.Refresh()
            l.Update()
            ' ResumeLayout pairs with a SuspendLayout a caller may have issued on the strip, for
            ' example through SetControl(l, True).
            l.ResumeLayout()
        End If
    End Sub
    ''' <summary>
    ''' A ToolStripMenuItem is not a Control, so the owning thread is reached through
    ''' GetCurrentParent, the ToolStrip currently showing the item. When the item has no parent yet,
    ''' the body runs on the calling thread.
    ''' </summary>
    Public Sub SetMenuItem(l As ToolStripMenuItem, text As String, icon As Image, visible As Boolean, Optional enabled As Boolean = True, Optional addItems As List(Of ToolStripMenuItem) = Nothing, Optional clearItems As Boolean = False)
        On Error Resume Next
        If Not IsNothing(l.GetCurrentParent) AndAlso l.GetCurrentParent.InvokeRequired Then
            l.GetCurrentParent.Invoke(New SetMenuItemDelegate(AddressOf SetMenuItem), l, text, icon, visible, enabled, addItems, clearItems)
        Else
            ' Null or empty text and a Nothing icon keep the current values. The drop-down items
            ' follow the same clear-then-add order as SetMenu, and Visible is always written.
            If Not String.IsNullOrEmpty(text) Then
                l.Text = text
            End If
            If Not IsNothing(icon) Then
                l.Image = icon
            End If
            If clearItems Then
                l.DropDownItems.Clear()
            End If
            If Not IsNothing(addItems) Then
                For Each item In addItems
                    l.DropDownItems.Add(item)
                Next
            End If
            If l.Enabled <> enabled Then l.Enabled = enabled
            l.Visible = visible
        End If
    End Sub

    ''' <summary>
    ''' There is no On Error Resume Next here, so an exception reaches the caller, passing back
    ''' through Invoke when the call was marshalled.
    ''' </summary>
    Public Sub SetCheckedListBox(l As CheckedListBox, Optional enabled As Boolean = True, Optional visible As Boolean = True, Optional items As List(Of String) = Nothing, Optional clearItems As Boolean = False, Optional checkedItems As List(Of String) = Nothing)
        If l.InvokeRequired Then
            l.Invoke(New SetCheckedListBoxDelegate(AddressOf SetCheckedListBox), l, enabled, visible, items, clearItems, checkedItems)
        Else
            Dim index As Integer = -1
            l.Enabled = enabled
            l.Visible = visible

            If clearItems Then
                l.Items.Clear()
            End If
            If Not IsNothing(items) Then
                ' AddRange appends, so without clearItems a string already in the list is added a
                ' second time.
                l.Items.AddRange(items.ToArray)
            End If
            If Not IsNothing(checkedItems) Then
                ' Every item ends up checked or unchecked according to whether its string is in
                ' checkedItems. List.Contains compares ordinally and is not affected by Option
                ' Compare Text. Example: with items A, B, C and checkedItems {b, C}, A and B end
                ' up unchecked and C checked.
                For index = 0 To l.Items.Count - 1
                    l.SetItemChecked(index, checkedItems.Contains(CStr(l.Items(index))))
                Next
            End If
        End If
    End Sub

#End Region

#Region "ComboBox Control Delegate"
    ''' <summary>
    ''' Enabled and Visible are always written. Datasource and selectedValue are applied only when
    ''' not Nothing, so passing Nothing keeps the existing binding and selection.
    ''' </summary>
    Public Sub UpdateCombobox(c As ComboBox, enabled As Boolean, visible As Boolean, Optional datasource As Object = Nothing, Optional selectedValue As Object = Nothing)
        On Error Resume Next
        If c.InvokeRequired Then
            c.Invoke(New UpdateComboboxDelegate(AddressOf UpdateCombobox), c, enabled, visible, datasource, selectedValue)
        Else
            With c
                .Enabled = enabled
                .Visible = visible

                If Not IsNothing(datasource) Then
                    .DataSource = datasource
                End If
                ' SelectedValue is set after DataSource because it is matched against the
                ' ValueMember of the bound items, which must already be in place.
                If Not IsNothing(selectedValue) Then
                    .SelectedValue = selectedValue
                End If
            End With
        End If
    End Sub
    ''' <summary>
    ''' Same rules as UpdateCombobox: the grid's DataSource is replaced only when a non-Nothing
    ''' source is given, and Enabled and Visible are always written.
    ''' </summary>
    Public Sub UpdateGridView(c As DataGridView, enabled As Boolean, visible As Boolean, Optional datasource As Object = Nothing)
        On Error Resume Next
        If c.InvokeRequired Then
            c.Invoke(New UpdateGridViewDelegate(AddressOf UpdateGridView), c, enabled, visible, datasource)
        Else
            With c
                .Enabled = enabled
                .Visible = visible

                If Not IsNothing(datasource) Then
                    .DataSource = datasource
                End If
            End With
        End If
    End Sub
#End Region

#Region "ToolTip Control Delegate"
    ''' <summary>
    ''' The marshalling check uses c, the control whose text is registered in t, because the ToolTip
    ''' has no thread of its own to ask.
    ''' </summary>
    Public Sub SetToolTip(c As Control, t As ToolTip, text As String)
        On Error Resume Next
        If c.InvokeRequired Then
            c.Invoke(New SetToolTipDelegate(AddressOf SetToolTip), c, t, text)
        Else
            t.SetToolTip(c, text)
        End If
    End Sub
#End Region

#Region "Controls Control Delegate"
    ''' <summary>
    ''' A control can have only one parent, so adding a childControl that already sits in another
    ''' container moves it into l. With clearBeforeAdd, childControl becomes the only child.
    ''' </summary>
    Public Sub AddControlToControls(l As Control, childControl As Control, Optional clearBeforeAdd As Boolean = False)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New AddControlToControlsDelegate(AddressOf AddControlToControls), l, childControl, clearBeforeAdd)
        Else
            If clearBeforeAdd Then
                ' Controls.Clear detaches the children from l without disposing them.
                l.Controls.Clear()
            End If
            l.Controls.Add(childControl)
        End If
    End Sub
    Public Sub ClearControlsFromControl(l As Control)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New ClearControlsFromControlDelegate(AddressOf ClearControlsFromControl), l)
        Else
            l.Controls.Clear()
        End If
    End Sub
#End Region

#Region "Generic Control Delegate"
    ''' <summary>
    ''' Color is a structure, so IsNothing on it is always False and both colours are always
    ''' assigned, whatever value is passed.
    ''' </summary>
    Public Sub SetControlColors(l As Control, color As Color, bgColor As Color)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetControlColorsDelegate(AddressOf SetControlColors), l, color, bgColor)
        Else
            If Not IsNothing(color) Then
                l.ForeColor = color
            End If
            If Not IsNothing(bgColor) Then
                l.BackColor = bgColor
            End If
        End If
    End Sub
    ''' <summary>
    ''' Text is applied only when non-empty, width and height only when above zero, and dock only
    ''' when not None, so this overload cannot undock a control. BgColor is always applied because
    ''' IsNothing on a Color is always False.
    ''' </summary>
    Public Sub SetControl(l As Control, text As String, bgColor As Color, Optional width As Integer = -1, Optional height As Integer = -1, Optional dock As DockStyle = DockStyle.None)
        On Error Resume Next
        If l.InvokeRequired Then
            ' In every SetControl overload, AddressOf SetControl binds to the overload whose
            ' signature matches the delegate type, so the marshalled call reruns the same
            ' overload.
            l.Invoke(New SetControlDelegate(AddressOf SetControl), l, text, bgColor, width, height, dock)
        Else
            If Len(text) > 0 Then
                l.Text = text
            End If
            If Not IsNothing(bgColor) Then
                l.BackColor = bgColor
            End If
            If width > 0 Then
                l.Width = width
            End If
            If height > 0 Then
                l.Height = height
            End If
            If dock <> DockStyle.None Then
                l.Dock = dock
            End If
        End If
    End Sub
    ''' <summary>
    ''' Visible and Enabled are always written. The cursor is changed only when one is given, so
    ''' this overload cannot set the cursor to Nothing.
    ''' </summary>
    Public Sub SetControl(l As Control, visible As Boolean, enabled As Boolean, cursor As Cursor)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetControlDelegate2(AddressOf SetControl), l, visible, enabled, cursor)
        Else
            l.Visible = visible
            l.Enabled = enabled
            If Not IsNothing(cursor) Then
                l.Cursor = cursor
            End If
        End If
    End Sub
    ''' <summary>
    ''' DockStyle is an enum, so the IsNothing check always passes and dockState is always written,
    ''' DockStyle.None included, unlike the text overload above.
    ''' </summary>
    Public Sub SetControl(l As Control, visible As Boolean, enabled As Boolean, dockState As DockStyle)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetControlDelegate3(AddressOf SetControl), l, visible, enabled, dockState)
        Else
            l.Visible = visible
            l.Enabled = enabled
            If Not IsNothing(dockState) Then
                l.Dock = dockState
            End If
        End If
    End Sub
    ''' <summary>
    ''' True suspends and False resumes layout. Each ResumeLayout matches one earlier SuspendLayout
    ''' on the same control, so the two calls are made in pairs.
    ''' </summary>
    Public Sub SetControl(l As Control, suspendLayout As Boolean)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetControlDelegate4(AddressOf SetControl), l, suspendLayout)
        Else
            If suspendLayout Then
                l.SuspendLayout()
            Else
                l.ResumeLayout()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Negative values leave top, left, width or height unchanged, but zero is applied, so -1 is
    ''' the value that keeps a dimension and width 0 collapses the control. Dock is always written,
    ''' so callers pass the current Dock to keep it.
    ''' </summary>
    Public Sub SetControlDimensions(l As Control, top As Integer, left As Integer, width As Integer, height As Integer, dock As DockStyle)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetControlDimensionsDelegate(AddressOf SetControlDimensions), l, top, left, width, height, dock)
        Else
            If top >= 0 Then
                l.Top = top
            End If
            If left >= 0 Then
                l.Left = left
            End If
            If width >= 0 Then
                l.Width = width
            End If
            If height >= 0 Then
                l.Height = height
            End If
            ' Dock is set last. A docked control has its bounds set by its parent's layout, which
            ' overrides the position and size assigned just before.
            If Not IsNothing(dock) Then
                l.Dock = dock
            End If
        End If
    End Sub
#End Region

#Region "Label Control Delegate"
    ''' <summary>
    ''' The style is assigned on the label's thread exactly as given.
    ''' </summary>
    Public Sub SetLabelBorder(l As Label, style As BorderStyle)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetLabelBorderDelegate(AddressOf SetLabelBorder), l, style)
        Else
            l.BorderStyle = style
        End If
    End Sub
    ''' <summary>
    ''' IsNothing on a Color structure is always False, so both colours are always written.
    ''' </summary>
    Public Sub SetLabelColors(l As Label, foreColor As Color, backColor As Color)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetLabelColorsDelegate(AddressOf SetLabelColors), l, foreColor, backColor)
        Else
            If Not IsNothing(foreColor) Then
                l.ForeColor = foreColor
            End If
            If Not IsNothing(foreColor) Then
                l.BackColor = backColor
            End If
        End If
    End Sub
    ''' <summary>
    ''' Forwards to the full overload with the label's current Enabled and Visible, so those two
    ''' stay as they are. The omitted colour arrives there as Color.Empty, which the full overload
    ''' skips.
    ''' </summary>
    Public Sub SetLabel(l As Label, text As String, Optional font As Font = Nothing, Optional toolTipCaption As String = "")
        On Error Resume Next
        SetLabel(l, text, font, Nothing, l.Enabled, l.Visible, Nothing, toolTipCaption)
    End Sub
    ''' <summary>
    ''' Nothing text keeps the current text, but an empty string clears it, which differs from the
    ''' Len checks elsewhere. The foreColor is applied only when not Color.Empty, the value an
    ''' omitted optional Color takes. Enabled and visible are always written because IsNothing on a
    ''' Boolean is always False.
    ''' </summary>
    Public Sub SetLabel(l As Label, text As String, Optional font As Font = Nothing, Optional foreColor As Color = Nothing, Optional enabled As Boolean = True, Optional visible As Boolean = True, Optional toolTip As ToolTip = Nothing, Optional toolTipCaption As String = "")
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetLabelDelegate(AddressOf SetLabel), l, text, font, foreColor, enabled, visible, toolTip, toolTipCaption)
        Else
            If Not IsNothing(text) Then
                l.Text = text
            End If
            If Not IsNothing(font) Then
                l.Font = font
            End If
            If Not foreColor.IsEmpty Then
                l.ForeColor = foreColor
            End If
            If Not IsNothing(enabled) Then
                l.Enabled = enabled
            End If
            If Not IsNothing(visible) Then
                l.Visible = visible
            End If
            ' The caption is registered only when a ToolTip object is supplied, and it is passed
            ' as given, even when empty.
            If Not IsNothing(toolTip) Then
                toolTip.SetToolTip(l, toolTipCaption)
            End If
        End If
    End Sub
#End Region

#Region "TextBox Control Delegate"
    ''' <summary>
    ''' Visible and enabled are always applied. With append the new text goes after the old,
    ''' otherwise it replaces it. Example: with Text "abc", text "de" and append True the box holds
    ''' "abcde", and scrollToEnd then puts the caret at index 5 and scrolls it into view.
    ''' </summary>
    Public Sub SetTextBox(l As TextBox, text As String, visible As Boolean, enabled As Boolean, Optional append As Boolean = False, Optional scrollToEnd As Boolean = False, Optional selectAll As Boolean = False)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetTextBoxDelegate(AddressOf SetTextBox), l, text, visible, enabled, append, scrollToEnd, selectAll)
        Else
            If Not IsNothing(visible) Then
                l.Visible = visible
            End If
            If Not IsNothing(enabled) Then
                l.Enabled = enabled
            End If
            If append Then
                l.Text = l.Text & text
            Else
                l.Text = text
            End If
            If scrollToEnd Then
                l.Select(l.Text.Length, 0)
                l.ScrollToCaret()
            End If
            ' SelectAll runs after scrollToEnd, so when both are set the whole text ends up
            ' selected.
            If selectAll Then
                l.Select(0, l.Text.Length)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Replaces the text while passing the box's current Visible and Enabled, so only the content
    ''' changes.
    ''' </summary>
    Public Sub SetTextBox(l As TextBox, text As String)
        SetTextBox(l, text, l.Visible, l.Enabled)
    End Sub

#End Region

#Region "RichTextBox Control Delegate"
    ''' <summary>
    ''' Same append and scroll rules as SetTextBox, without the visibility, enabled and select-all
    ''' options. The content is rebuilt from the plain Text property, so existing character
    ''' formatting is not carried over.
    ''' </summary>
    Public Sub SetRichTextBox(l As RichTextBox, text As String, Optional append As Boolean = False, Optional scrollToEnd As Boolean = False)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetRichTextBoxDelegate(AddressOf SetRichTextBox), l, text, append, scrollToEnd)
        Else
            If append Then
                l.Text = l.Text & text
            Else
                l.Text = text
            End If
            If scrollToEnd Then
                l.Select(l.Text.Length, 0)
                l.ScrollToCaret()
            End If
        End If
    End Sub
#End Region

#Region "Button Control Delegate"
    ''' <summary>
    ''' Nothing text keeps the caption and an empty string clears it. Enabled and visible are always
    ''' written, and an image is only ever set, because Nothing is skipped.
    ''' </summary>
    Public Sub SetButton(l As Button, text As String, enabled As Boolean, visible As Boolean, Optional image As Image = Nothing)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetButtonDelegate(AddressOf SetButton), l, text, enabled, visible, image)
        Else
            If Not IsNothing(text) Then
                l.Text = text
            End If
            If Not IsNothing(enabled) Then
                l.Enabled = enabled
            End If
            If Not IsNothing(visible) Then
                l.Visible = visible
            End If
            If Not IsNothing(image) Then
                l.Image = image
            End If
        End If
    End Sub
    ''' <summary>
    ''' Color is a structure, so both IsNothing checks pass and both colours are always written.
    ''' </summary>
    Public Sub SetButtonColors(l As Button, foreColor As Color, backColor As Color)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetButtonColorsDelegate(AddressOf SetButtonColors), l, foreColor, backColor)
        Else
            If Not IsNothing(foreColor) Then
                l.ForeColor = foreColor
            End If
            If Not IsNothing(backColor) Then
                l.BackColor = backColor
            End If
        End If
    End Sub
    ''' <summary>
    ''' Tool strip items are not controls, so the owning thread is found through Owner, the strip
    ''' the item sits on, or else through the Owner of OwnerItem, the strip holding the parent of a
    ''' drop-down item. When neither reports InvokeRequired, or the item is not placed anywhere yet,
    ''' the body runs on the calling thread.
    ''' </summary>
    Public Sub SetToolStripButton(l As ToolStripButton, text As String, enabled As Boolean, visible As Boolean, Optional image As Image = Nothing)
        On Error Resume Next
        If Not IsNothing(l.Owner) AndAlso l.Owner.InvokeRequired Then
            l.Owner.Invoke(New SetToolStripButtonDelegate(AddressOf SetToolStripButton), l, text, enabled, visible, image)
        ElseIf Not IsNothing(l.OwnerItem) AndAlso Not IsNothing(l.OwnerItem.Owner) AndAlso l.OwnerItem.Owner.InvokeRequired Then
            l.OwnerItem.Owner.Invoke(New SetToolStripButtonDelegate(AddressOf SetToolStripButton), l, text, enabled, visible, image)
        Else
            If Not IsNothing(text) Then
                l.Text = text
                ' The tooltip is kept in step with the caption, so any separate ToolTipText is
                ' replaced whenever text is given.
                l.ToolTipText = text
            End If
            If Not IsNothing(enabled) Then
                l.Enabled = enabled
            End If
            If Not IsNothing(visible) Then
                l.Visible = visible
            End If
            If Not IsNothing(image) Then
                l.Image = image
            End If
        End If
    End Sub
    ''' <summary>
    ''' Uses the same two-step owner lookup as SetToolStripButton, and both colours are always
    ''' written because Color is a structure.
    ''' </summary>
    Public Sub SetToolStripButtonColors(l As ToolStripButton, foreColor As Color, backColor As Color)
        On Error Resume Next
        If Not IsNothing(l.Owner) AndAlso l.Owner.InvokeRequired Then
            l.Owner.Invoke(New SetToolStripButtonColorsDelegate(AddressOf SetToolStripButtonColors), l, foreColor, backColor)
        ElseIf Not IsNothing(l.OwnerItem) AndAlso Not IsNothing(l.OwnerItem.Owner) AndAlso l.OwnerItem.Owner.InvokeRequired Then
            l.OwnerItem.Owner.Invoke(New SetToolStripButtonColorsDelegate(AddressOf SetToolStripButtonColors), l, foreColor, backColor)
        Else
            If Not IsNothing(foreColor) Then
                l.ForeColor = foreColor
            End If
            If Not IsNothing(backColor) Then
                l.BackColor = backColor
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same behaviour as SetToolStripButton, including the tooltip copy of the text, but it takes
    ''' any ToolStripItem, so labels, drop-down buttons and menu items can share it.
    ''' </summary>
    Public Sub SetToolStripItem(l As ToolStripItem, text As String, enabled As Boolean, visible As Boolean, Optional image As Image = Nothing)
        On Error Resume Next
        If Not IsNothing(l.Owner) AndAlso l.Owner.InvokeRequired Then
            l.Owner.Invoke(New SetToolStripItemDelegate(AddressOf SetToolStripItem), l, text, enabled, visible, image)
        ElseIf Not IsNothing(l.OwnerItem) AndAlso Not IsNothing(l.OwnerItem.Owner) AndAlso l.OwnerItem.Owner.InvokeRequired Then
            l.OwnerItem.Owner.Invoke(New SetToolStripItemDelegate(AddressOf SetToolStripItem), l, text, enabled, visible, image)
        Else
            If Not IsNothing(text) Then
                l.Text = text
                l.ToolTipText = text
            End If
            If Not IsNothing(enabled) Then
                l.Enabled = enabled
            End If
            If Not IsNothing(visible) Then
                l.Visible = visible
            End If
            If Not IsNothing(image) Then
                l.Image = image
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same owner lookup as SetToolStripItem, and both colours are always written because Color is
    ''' a structure.
    ''' </summary>
    Public Sub SetToolStripItemColors(l As ToolStripItem, foreColor As Color, backColor As Color)
        On Error Resume Next
        If Not IsNothing(l.Owner) AndAlso l.Owner.InvokeRequired Then
            l.Owner.Invoke(New SetToolStripItemColorsDelegate(AddressOf SetToolStripItemColors), l, foreColor, backColor)
        ElseIf Not IsNothing(l.OwnerItem) AndAlso Not IsNothing(l.OwnerItem.Owner) AndAlso l.OwnerItem.Owner.InvokeRequired Then
            l.OwnerItem.Owner.Invoke(New SetToolStripItemColorsDelegate(AddressOf SetToolStripItemColors), l, foreColor, backColor)
        Else
            If Not IsNothing(foreColor) Then
                l.ForeColor = foreColor
            End If
            If Not IsNothing(backColor) Then
                l.BackColor = backColor
            End If
        End If
    End Sub
#End Region

#Region "Checkbox Control Delegate"
    ''' <summary>
    ''' Text is applied only when non-empty, while Visible, Enabled and Checked are always written,
    ''' so a caller passes the current check state to keep it. A change of Checked raises
    ''' CheckedChanged, here on the owning thread.
    ''' </summary>
    Public Sub SetCheckbox(l As CheckBox, text As String, visible As Boolean, enable As Boolean, checked As Boolean)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetCheckboxDelegate(AddressOf SetCheckbox), l, text, visible, enable, checked)
        Else
            If Len(text) > 0 Then
                l.Text = text
            End If
            l.Visible = visible
            l.Enabled = enable
            l.Checked = checked
        End If
    End Sub
    ''' <summary>
    ''' With all defaults, the button is shown, enabled and unchecked. Setting Checked to True on a
    ''' radio button with AutoCheck on unchecks the other AutoCheck radio buttons in the same
    ''' container.
    ''' </summary>
    Public Sub SetRadioButton(l As RadioButton, Optional text As String = "", Optional visible As Boolean = True, Optional enable As Boolean = True, Optional checked As Boolean = False)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetRadioButtonDelegate(AddressOf SetRadioButton), l, text, visible, enable, checked)
        Else
            If Len(text) > 0 Then
                l.Text = text
            End If
            l.Visible = visible
            l.Enabled = enable
            l.Checked = checked
        End If
    End Sub
#End Region

#Region "Treeview Control Delegate"

#Region "TreeView"
    ''' <summary>
    ''' Walks each root through SaveExpandedStates and returns the expanded nodes in depth-first
    ''' order. It has no InvokeRequired check, so it reads the tree on the calling thread. The list
    ''' holds the TreeNode objects themselves, which SetTreeViewExpandedNodes later matches with
    ''' List.Contains.
    ''' </summary>
    Public Function GetTreeViewExpandedNodes(l As TreeView) As List(Of TreeNode)
        Dim outList As New List(Of TreeNode)
        For Each x As TreeNode In l.Nodes
            SaveExpandedStates(x, outList)
        Next
        Return outList
    End Function
    ''' <summary>
    ''' Recursion stops at collapsed nodes, so a child left expanded under a collapsed parent is not
    ''' recorded. Example: root A expanded with child B expanded, and root C collapsed with child D
    ''' expanded, gives [A, B]. A Nothing list is created through ByRef, and Contains keeps a node
    ''' from being added twice.
    ''' </summary>
    Private Sub SaveExpandedStates(nodeToSave As TreeNode, ByRef listOfExpandedNodes As List(Of TreeNode))
        If IsNothing(listOfExpandedNodes) Then
            listOfExpandedNodes = New List(Of TreeNode)
        End If
        If Not nodeToSave Is Nothing AndAlso nodeToSave.IsExpanded Then
            If Not listOfExpandedNodes.Contains(nodeToSave) Then
                listOfExpandedNodes.Add(nodeToSave)
            End If

            For Each x As TreeNode In nodeToSave.Nodes
                SaveExpandedStates(x, listOfExpandedNodes)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Only expands: nodes not in the list keep their current state, so an exact restore needs the
    ''' tree collapsed first. RestoreExpandedStates is started at every root.
    ''' </summary>
    Public Sub SetTreeViewExpandedNodes(l As TreeView, ByRef listOfExpandedNodes As List(Of TreeNode))
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetTreeViewExpandedNodesDelegate(AddressOf SetTreeViewExpandedNodes), l, listOfExpandedNodes)
        Else
            For Each x As TreeNode In l.Nodes
                RestoreExpandedStates(x, listOfExpandedNodes)
            Next
        End If
    End Sub
    ''' <summary>
    ''' Unlike saving, this descends into every child whether or not the current node is in the
    ''' list, so listed nodes anywhere in the tree are expanded.
    ''' </summary>
    Private Sub RestoreExpandedStates(nodeToRestore As TreeNode, listOfExpandedNodes As List(Of TreeNode))
        If Not nodeToRestore Is Nothing AndAlso listOfExpandedNodes.Contains(nodeToRestore) Then
            nodeToRestore.Expand()
        End If

        For Each x As TreeNode In nodeToRestore.Nodes
            RestoreExpandedStates(x, listOfExpandedNodes)
        Next
    End Sub
    ''' <summary>
    ''' Visible and Enabled are always written, and Refresh, which forces an immediate repaint, runs
    ''' only when asked.
    ''' </summary>
    Public Sub SetTreeView(l As TreeView, Optional visible As Boolean = True, Optional enabled As Boolean = True, Optional refresh As Boolean = False)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetTreeViewDelegate(AddressOf SetTreeView), l, visible, enabled, refresh)
        Else
            l.Visible = visible
            l.Enabled = enabled
            If refresh Then
                l.Refresh()
            End If
        End If
    End Sub
    ''' <summary>
    ''' The numeric values are not used here. SetTreeViewExpandCollapse sends every value other than
    ''' collapsed, including values outside the two members, down the expand path.
    ''' </summary>
    Public Enum eEpandCollapseState
        expanded = 1
        collapsed = 0
    End Enum
    ''' <summary>
    ''' Collapsed collapses every node. Otherwise, with expandedNodes, only the nodes of l found in
    ''' that collection are expanded and the rest keep their state; without it the whole tree
    ''' expands.
    ''' </summary>
    Public Sub SetTreeViewExpandCollapse(l As TreeView, state As eEpandCollapseState, Optional refresh As Boolean = True, Optional expandedNodes As TreeNodeCollection = Nothing)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetTreeViewExpandCollapseDelegate(AddressOf SetTreeViewExpandCollapse), l, state, refresh, expandedNodes)
        Else
            If state = eEpandCollapseState.collapsed Then
                l.CollapseAll()
            Else
                If Not IsNothing(expandedNodes) Then
                    ' The TreeNodeCollection is copied into a List because
                    ' SetTreeViewExpandedNodes takes a List(Of TreeNode).
                    Dim nodes As New List(Of TreeNode)
                    For Each x In expandedNodes
                        nodes.Add(x)
                    Next
                    ' The code is already on the owning thread here, so this nested call takes its
                    ' direct branch.
                    SetTreeViewExpandedNodes(l, nodes)
                Else
                    l.ExpandAll()
                End If

            End If
            If refresh Then
                l.Refresh()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Layout and painting are controlled separately: suspendUpdate calls BeginUpdate, which stops
    ''' redrawing while many nodes change, and False calls EndUpdate. Each suspend is matched by a
    ''' later call with False, or the tree stays frozen.
    ''' </summary>
    Public Sub SetTreeViewSuspends(l As TreeView, suspendLayout As Boolean, suspendUpdate As Boolean, Optional refresh As Boolean = True)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetTreeViewSuspendsDelegate(AddressOf SetTreeViewSuspends), l, suspendLayout, suspendUpdate, refresh)
        Else
            If suspendLayout Then
                l.SuspendLayout()
            Else
                l.ResumeLayout()
            End If

            If suspendUpdate Then
                l.BeginUpdate()
            Else
                l.EndUpdate()
            End If

            If refresh Then
                l.Refresh()
            End If
        End If
    End Sub
    ''' <summary>
    ''' With no node, every node in the tree is expanded. A given node is expanded one level down,
    ''' and its children keep their own state.
    ''' </summary>
    Public Sub ExpandTreeViewNode(l As TreeView, Optional node As TreeNode = Nothing)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New ExpandTreeViewNodeDelegate(AddressOf ExpandTreeViewNode), l, node)
        Else
            If Not IsNothing(node) Then
                node.Expand()
            Else
                l.ExpandAll()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Removes every root node and with them all descendants.
    ''' </summary>
    Public Sub ClearTreeView(l As TreeView)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New ClearTreeViewDelegate(AddressOf ClearTreeView), l)
        Else
            l.Nodes.Clear()
        End If
    End Sub

    ''' <summary>
    ''' The update flag is the reverse of SetTreeViewSuspends: False suspends layout and painting,
    ''' True ends both. Ending runs in the reverse order of suspending, EndUpdate then ResumeLayout.
    ''' Typical use is a call with False, then adding nodes, then a call with True and doRefresh.
    ''' </summary>
    Public Sub SetTreeViewUpdate(l As TreeView, update As Boolean, doRefresh As Boolean, visible As Boolean, enabled As Boolean)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetTreeViewUpdateDelegate(AddressOf SetTreeViewUpdate), l, update, doRefresh, visible, enabled)
        Else
            l.Visible = visible
            l.Enabled = enabled
            If Not update Then
                l.SuspendLayout()
                l.BeginUpdate()
            Else
                l.EndUpdate()
                l.ResumeLayout()
            End If

            If doRefresh Then
                l.Refresh()
            End If
        End If
    End Sub
    ''' <summary>
    ''' The visible flag is written straight to CheckBoxes, so True shows a check box beside each
    ''' node.
    ''' </summary>
    Public Sub SetTreeViewCheckboxes(l As TreeView, visible As Boolean)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetTreeViewCheckboxesDelegate(AddressOf SetTreeViewCheckboxes), l, visible)
        Else
            l.CheckBoxes = visible
        End If
    End Sub
    ''' <summary>
    ''' NodeToAdd doubles as a mode switch. A node is appended to parentNode, or to the roots when
    ''' parentNode is Nothing, while Nothing clears that same collection instead. Example:
    ''' SetTreeViewNodes(tv, Nothing, n) removes the children of n and leaves tv's roots alone.
    ''' </summary>
    Public Sub SetTreeViewNodes(l As TreeView, nodeToAdd As TreeNode, Optional parentNode As TreeNode = Nothing)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetTreeViewNodesDelegate(AddressOf SetTreeViewNodes), l, nodeToAdd, parentNode)
        Else
            If Not IsNothing(nodeToAdd) Then
                If IsNothing(parentNode) Then
                    l.Nodes.Add(nodeToAdd)
                Else
                    parentNode.Nodes.Add(nodeToAdd)
                End If
            Else
                If IsNothing(parentNode) Then
                    l.Nodes.Clear()
                Else
                    parentNode.Nodes.Clear()
                End If
            End If

        End If
    End Sub
    ''' <summary>
    ''' Same rules as SetTreeViewNodes for a batch: an empty sequence adds nothing and clears
    ''' nothing, and only Nothing clears. The sequence is turned into an array for AddRange.
    ''' </summary>
    Public Sub SetTreeViewNodesRange(l As TreeView, nodesToAdd As IEnumerable(Of TreeNode), Optional parentNode As TreeNode = Nothing)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetTreeViewNodesRangeDelegate(AddressOf SetTreeViewNodesRange), l, nodesToAdd, parentNode)
        Else
            If Not IsNothing(nodesToAdd) Then
                If IsNothing(parentNode) Then
                    l.Nodes.AddRange(nodesToAdd.ToArray)
                Else
                    parentNode.Nodes.AddRange(nodesToAdd.ToArray)
                End If
            Else
                If IsNothing(parentNode) Then
                    l.Nodes.Clear()
                Else
                    parentNode.Nodes.Clear()
                End If
            End If

        End If
    End Sub

#End Region

#Region "TreeNode"
    ''' <summary>
    ''' Marshals through the node's TreeView, and a node not yet in a tree has none, so it is
    ''' changed on the calling thread. Any mismatch between IsVisible and visible calls
    ''' EnsureVisible, which expands parents and scrolls so the node can be seen. BackColor is
    ''' written only when it differs.
    ''' </summary>
    Public Sub SetTreeNodeVisibleAndBackground(l As TreeNode, visible As Boolean, backgroundcolor As Color)
        On Error Resume Next
        If Not IsNothing(l.TreeView) AndAlso l.TreeView.InvokeRequired Then
            l.TreeView.Invoke(New SetTreeNodeVisibleAndBackgroundDelegate(AddressOf SetTreeNodeVisibleAndBackground), l, visible, backgroundcolor)
        Else
            With l
                If .IsVisible <> visible Then
                    .EnsureVisible()
                End If
                If .BackColor <> backgroundcolor Then
                    .BackColor = backgroundcolor
                End If
            End With
        End If
    End Sub
    ''' <summary>
    ''' The text changes only for a non-empty title that differs under Option Compare Text, so a
    ''' case-only change from "node" to "Node" is not applied. A non-negative imageListIndex wins
    ''' over imageListKey, and the chosen index or key is used for the normal, selected and state
    ''' image. Clearing runs before nodeToAdd is appended, so the two together replace the children
    ''' with one node.
    ''' </summary>
    Public Sub SetTreeNode(l As TreeNode, title As String, visible As Boolean, enabled As Boolean, Optional imageListIndex As Integer = -1, Optional imageListKey As String = "", Optional image As Image = Nothing, Optional clearChildNodes As Boolean = False, Optional nodeToAdd As TreeNode = Nothing)
        On Error Resume Next
        If Not IsNothing(l.TreeView) AndAlso l.TreeView.InvokeRequired Then
            l.TreeView.Invoke(New SetTreeNodeDelegate(AddressOf SetTreeNode), l, title, visible, enabled, imageListIndex, imageListKey, image, clearChildNodes, nodeToAdd)
        Else
            With l
                If .Text <> title AndAlso Len(title) > 0 Then
                    .Text = title
                End If
                If .IsVisible <> visible Then
                    .EnsureVisible()
                End If
                If imageListIndex > -1 Then
                    .ImageIndex = imageListIndex
                    .SelectedImageIndex = imageListIndex
                    .StateImageIndex = imageListIndex
                ElseIf Len(imageListKey) > 0 Then
                    .ImageKey = imageListKey
                    .SelectedImageKey = imageListKey
                    .StateImageKey = imageListKey
                Else
                    ' Reached when neither an index nor a key is given. The node's images stay as
                    ' they are and only a console message is written.
                    Console.WriteLine("DOES NOT EXISTS!")
                End If
                If clearChildNodes Then
                    .Nodes.Clear()
                End If
                If Not IsNothing(nodeToAdd) Then
                    .Nodes.Add(nodeToAdd)
                End If
            End With
        End If
    End Sub
    ''' <summary>
    ''' Expands the node one level, marshalled through its TreeView when it is in a tree.
    ''' </summary>
    Public Sub ExpandTreeNode(l As TreeNode)
        On Error Resume Next
        If Not IsNothing(l.TreeView) AndAlso l.TreeView.InvokeRequired Then
            l.TreeView.Invoke(New ExpandTreeNodeDelegate(AddressOf ExpandTreeNode), l)
        Else
            l.Expand()
        End If
    End Sub
    ''' <summary>
    ''' Selection is set through the node's TreeView. A node not in a tree has no TreeView, and the
    ''' error that follows is skipped by On Error Resume Next.
    ''' </summary>
    Public Sub SelectTreeNode(l As TreeNode)
        On Error Resume Next
        If Not IsNothing(l.TreeView) AndAlso l.TreeView.InvokeRequired Then
            l.TreeView.Invoke(New SelectTreeNodeDelegate(AddressOf SelectTreeNode), l)
        Else
            l.TreeView.SelectedNode = l
        End If
    End Sub
    ''' <summary>
    ''' Works like SetTreeNode but appends a batch of children. A non-empty title is written here
    ''' even when it equals the current text.
    ''' </summary>
    Public Sub SetTreeNodeRange(l As TreeNode, title As String, visible As Boolean, enabled As Boolean, Optional image As Image = Nothing, Optional clearChildNodes As Boolean = False, Optional nodesToAdd As IEnumerable(Of TreeNode) = Nothing)
        On Error Resume Next
        If Not IsNothing(l.TreeView) AndAlso l.TreeView.InvokeRequired Then
            l.TreeView.Invoke(New SetTreeNodeRangeDelegate(AddressOf SetTreeNodeRange), l, title, visible, enabled, image, clearChildNodes, nodesToAdd)
        Else
            With l
                If Len(title) > 0 Then
                    .Text = title
                End If
                If .IsVisible <> visible Then
                    .EnsureVisible()
                End If
                If clearChildNodes Then
                    .Nodes.Clear()
                End If
                If Not IsNothing(nodesToAdd) Then
                    .Nodes.AddRange(nodesToAdd.ToArray)
                End If
            End With
        End If
    End Sub
    ''' <summary>
    ''' Returns early when the child is Nothing or not in a tree, since then there is neither a
    ''' thread to marshal to nor a collection to remove it from. The collection is chosen in order:
    ''' the given parentNode, then the child's own Parent, then the tree's root nodes.
    ''' </summary>
    Public Sub RemoveTreeNode(parentNode As TreeNode, childNodeToRemove As TreeNode)
        On Error Resume Next
        If IsNothing(childNodeToRemove) OrElse IsNothing(childNodeToRemove.TreeView) Then Exit Sub
        If childNodeToRemove.TreeView.InvokeRequired Then
            childNodeToRemove.TreeView.Invoke(New RemoveTreeNodeDelegate(AddressOf RemoveTreeNode), parentNode, childNodeToRemove)
        Else
            If Not IsNothing(parentNode) Then
                parentNode.Nodes.Remove(childNodeToRemove)
            ElseIf Not IsNothing(childNodeToRemove.Parent) Then
                childNodeToRemove.Parent.Nodes.Remove(childNodeToRemove)
            ElseIf Not IsNothing(childNodeToRemove.TreeView) Then
                childNodeToRemove.TreeView.Nodes.Remove(childNodeToRemove)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Removes all children of the node, but the node itself stays where it is.
    ''' </summary>
    Public Sub ClearTreeNode(node As TreeNode)
        On Error Resume Next
        If Not IsNothing(node.TreeView) AndAlso node.TreeView.InvokeRequired Then
            node.TreeView.Invoke(New ClearTreeNodeDelegate(AddressOf ClearTreeNode), node)
        Else
            With node
                .Nodes.Clear()
            End With
        End If
    End Sub
#End Region

#End Region

#Region "GroupBox Control Delegate"
    ''' <summary>
    ''' Text, enabled and visible are always written, so an empty text clears the caption. Clearing
    ''' runs before adding, and DockStyle.None leaves Dock unchanged.
    ''' </summary>
    Public Sub SetGroupBox(l As GroupBox, text As String, visible As Boolean, enabled As Boolean, clearControls As Boolean, addControl As Control, Optional dock As DockStyle = DockStyle.None)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetGroupBoxDelegate(AddressOf SetGroupBox), l, text, visible, enabled, clearControls, addControl, dock)
        Else
            l.Text = text
            l.Enabled = enabled
            l.Visible = visible
            If clearControls Then
                l.Controls.Clear()
            End If
            If Not IsNothing(addControl) Then
                l.Controls.Add(addControl)
            End If
            If dock <> DockStyle.None Then
                l.Dock = dock
            End If
        End If
    End Sub
#End Region

#Region "Panel Control Delegate"
    ''' <summary>
    ''' A height or minHeight below zero is skipped, while 0 is applied. MinHeight replaces only the
    ''' height of MinimumSize and keeps its width, so a MinimumSize of 50x0 with minHeight 120
    ''' becomes 50x120. Sizing follows the child add, and a dock other than None is applied last.
    ''' </summary>
    Public Sub SetPanel(l As Panel, visible As Boolean, enabled As Boolean, clearControls As Boolean, addControl As Control, Optional dock As DockStyle = DockStyle.None, Optional minHeight As Integer = -1, Optional height As Integer = -1)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetPanelDelegate(AddressOf SetPanel), l, visible, enabled, clearControls, addControl, dock, minHeight, height)
        Else
            l.Enabled = enabled
            l.Visible = visible
            If clearControls Then
                l.Controls.Clear()
            End If
            If Not IsNothing(addControl) Then
                l.Controls.Add(addControl)
            End If
            If height > -1 Then
                l.Height = height
            End If
            If minHeight > -1 Then
                l.MinimumSize = New Size(l.MinimumSize.Width, minHeight)
            End If
            If dock <> DockStyle.None Then
                l.Dock = dock
            End If
        End If
    End Sub
    ''' <summary>
    ''' Passes the panel's current Dock on, so docking is kept; when that is None, the full overload
    ''' leaves Dock alone anyway.
    ''' </summary>
    Public Sub SetPanel(l As Panel, visible As Boolean, enabled As Boolean)
        On Error Resume Next
        SetPanel(l, visible, enabled, l.Dock)
    End Sub
    ''' <summary>
    ''' Forwards with no clearing, no child and both heights at -1, so only the enabled state,
    ''' visibility and a non-None dock change.
    ''' </summary>
    Public Sub SetPanel(l As Panel, visible As Boolean, enabled As Boolean, dockStyle As DockStyle)
        On Error Resume Next
        SetPanel(l, visible, enabled, False, Nothing, dockStyle, -1, -1)
    End Sub
#End Region

#Region "FlowLayoutPanel Control Delegate"
    ''' <summary>
    ''' Layout is suspended around the clear and add, so the flow is laid out once at ResumeLayout
    ''' rather than after each change. Dock is applied afterwards and only when not None.
    ''' </summary>
    Public Sub SetFlowLayoutPanel(l As FlowLayoutPanel, visible As Boolean, enabled As Boolean, clearControls As Boolean, addControl As Control, Optional dock As DockStyle = DockStyle.None)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetFlowLayoutPanelDelegate(AddressOf SetFlowLayoutPanel), l, visible, enabled, clearControls, addControl, dock)
        Else
            l.Enabled = enabled
            l.Visible = visible
            l.SuspendLayout()
            If clearControls Then
                l.Controls.Clear()
            End If
            If Not IsNothing(addControl) Then
                l.Controls.Add(addControl)
            End If
            l.ResumeLayout()
            If dock <> DockStyle.None Then
                l.Dock = dock
            End If
        End If
    End Sub
    ''' <summary>
    ''' The whole list goes in with one AddRange call, and its order becomes the flow order after
    ''' any children that remain.
    ''' </summary>
    Public Sub SetFlowLayoutPanelMultipleControls(l As FlowLayoutPanel, visible As Boolean, enabled As Boolean, clearControls As Boolean, addControls As List(Of Control), Optional dock As DockStyle = DockStyle.None)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetFlowLayoutPanelMultipleControlsDelegate(AddressOf SetFlowLayoutPanelMultipleControls), l, visible, enabled, clearControls, addControls, dock)
        Else
            l.Enabled = enabled
            l.Visible = visible
            If clearControls Then
                l.Controls.Clear()
            End If
            If Not IsNothing(addControls) Then
                l.Controls.AddRange(addControls.ToArray)
            End If
            If dock <> DockStyle.None Then
                l.Dock = dock
            End If
        End If
    End Sub
#End Region

#Region "TabControl"
    ''' <summary>
    ''' A Nothing selectedPage keeps the current tab. Update and Refresh then repaint the control at
    ''' once, as in SetForm.
    ''' </summary>
    Public Sub SetTabControl(l As TabControl, Optional visible As Boolean = True, Optional enabled As Boolean = True, Optional selectedPage As TabPage = Nothing)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetTabControlDelegate(AddressOf SetTabControl), l, visible, enabled, selectedPage)
        Else
            l.Enabled = enabled
            l.Visible = visible
            If Not IsNothing(selectedPage) Then
                l.SelectedTab = selectedPage
            End If
            l.Update()
            l.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Empty headerText and imageKey keep the current values, while enabled and visible are always
    ''' written.
    ''' </summary>
    Public Sub SetTabControlPage(l As TabPage, Optional headerText As String = "", Optional imageKey As String = "", Optional visible As Boolean = True, Optional enabled As Boolean = True)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetTabControlPageDelegate(AddressOf SetTabControlPage), l, headerText, imageKey, visible, enabled)
        Else
            If Len(headerText) > 0 Then
                l.Text = headerText
            End If
            If Not String.IsNullOrEmpty(imageKey) Then
                l.ImageKey = imageKey
            End If
            l.Enabled = enabled
            l.Visible = visible
        End If
    End Sub
    ''' <summary>
    ''' Older argument order, with the flags before the text. It only reorders the arguments for the
    ''' overload above.
    ''' </summary>
    <Obsolete("Use SetTabControlPage(pageViewPage, text, image, visible, enabled) instead.")>
    Public Sub SetTabControlPage(l As TabPage, visible As Boolean, enabled As Boolean, Optional text As String = "", Optional imageKey As String = "")
        SetTabControlPage(l, text, imageKey, visible, enabled)
    End Sub

#End Region

#Region "Images Control Delegate"
    ''' <summary>
    ''' Builds the image from bytes through the ToBitmap extension imported from
    ''' veldeDor.Library.mExtenders. When the bytes are Nothing or empty, or ToBitmap gives Nothing,
    ''' fallbackImage is used instead. The result can then be scaled with the Resize extension from
    ''' the same import.
    ''' </summary>
    Public Sub SetImage(l As Control, imageData As Byte(), Optional fallbackImage As Image = Nothing, Optional resizeToControlSize As Boolean = True)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetImageDelegate(AddressOf SetImage), l, imageData, fallbackImage, resizeToControlSize)
        Else
            Dim outImage As Image = Nothing
            If Not IsNothing(imageData) AndAlso imageData.Length > 0 Then
                outImage = imageData.ToBitmap()
                If IsNothing(outImage) Then
                    outImage = fallbackImage
                End If
            Else
                outImage = fallbackImage
            End If
            If resizeToControlSize AndAlso Not IsNothing(outImage) Then
                Dim tmp = outImage
                ' Scales along the control's smaller side, passing one dimension. A 100x200
                ' control calls Resize(100), a 300x150 control calls Resize(, 150), and equal
                ' sides take the height branch.
                If l.Width < l.Height Then
                    outImage = outImage.Resize(l.Width)
                Else
                    outImage = outImage.Resize(, l.Height)
                End If
                ' When Resize gives Nothing, the unscaled image kept in tmp is used.
                If IsNothing(outImage) Then
                    outImage = tmp
                End If
            End If
            ' When no image results at all, the control keeps whatever image it already shows.
            If Not IsNothing(outImage) Then
                ' GetType Is compares exact types, so a class derived from PictureBox or Button
                ' gets BackgroundImage rather than Image.
                If l.GetType Is GetType(PictureBox) Then
                    CType(l, PictureBox).Image = outImage
                ElseIf l.GetType Is GetType(Button) Then
                    CType(l, Button).Image = outImage
                Else
                    l.BackgroundImage = outImage
                End If
            End If
        End If
    End Sub
#End Region

#Region "PictureBox Control Delegate"
    ''' <summary>
    ''' When adabtControl is set and an image is given, the box is resized to the image's
    ''' proportions. AdaptControlWidth keeps Height and derives Width, adaptControlHeight keeps
    ''' Width and derives Height, and width wins if both are set. With neither, the image's own size
    ''' is copied.
    ''' </summary>
    Public Sub SetPictureBox(l As PictureBox, visible As Boolean, enabled As Boolean, image As Image, adabtControl As Boolean, adaptControlWidth As Boolean, adaptControlHeight As Boolean, toolTipControl As ToolTip, toolTipMessage As String)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetPictureBoxDelegate(AddressOf SetPictureBox), l, visible, enabled, image, adabtControl, adaptControlWidth, adaptControlHeight, toolTipControl, toolTipMessage)
        Else
            If Not IsNothing(image) Then
                If adabtControl Then
                    Dim ratio As Double = 1.0
                    If adaptControlWidth Then
                        ' Example: a 400x200 image gives ratio 0.5, so a box 50 high becomes 100
                        ' wide. The Double result is converted to Integer on assignment.
                        ratio = image.Height / image.Width
                        l.Width = l.Height / ratio
                    ElseIf adaptControlHeight Then
                        ' Example: a 400x200 image gives ratio 2, so a box 120 wide becomes 60
                        ' high.
                        ratio = image.Width / image.Height
                        l.Height = l.Width / ratio
                    Else
                        l.Width = image.Width
                        l.Height = image.Height
                    End If
                End If
            End If
            ' Image is assigned even when Nothing, which empties the box. The download overload
            ' reaches this point with Nothing when no file could be loaded.
            l.Image = image
            l.Visible = visible
            l.Enabled = enabled
            If Not IsNothing(toolTipControl) Then
                If Len(toolTipMessage) > 0 Then
                    toolTipControl.SetToolTip(l, toolTipMessage)
                Else
                    ' Passing Nothing clears the text registered for the box in toolTipControl.
                    toolTipControl.SetToolTip(l, Nothing)
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Returns at once. Download and loading run on a new named thread, and the box is updated from
    ''' there through the image overload, which marshals to the UI thread. A new Thread is a
    ''' foreground thread by default, so it keeps the process alive until it finishes.
    ''' </summary>
    Public Sub SetPictureBox(l As PictureBox, visible As Boolean, enabled As Boolean, imageAddress As String, localFilePath As String, adabtControl As Boolean, adaptControlWidth As Boolean, adaptControlHeight As Boolean, toolTipControl As ToolTip, toolTipMessage As String, Optional username As String = "", Optional password As String = "")
        Dim thread As New Threading.Thread(New Threading.ThreadStart(Sub() DownloadFile(l, visible, enabled, imageAddress, localFilePath, adabtControl, adaptControlWidth, adaptControlHeight, toolTipControl, toolTipMessage, username, password)))
        thread.Name = "DownloadFile()"
        thread.Start()
    End Sub
    ''' <summary>
    ''' Keeps a usable file at localFilePath. An existing non-empty file is first copied to
    ''' localFilePath plus .backup, the download then writes localFilePath, and a missing or empty
    ''' result is replaced from the backup. Each step catches its own exceptions, so a failing step
    ''' lets the later steps and the Finally call still run.
    ''' </summary>
    Private Sub DownloadFile(l As PictureBox, visible As Boolean, enabled As Boolean, imageAddress As String, localFilePath As String, adabtControl As Boolean, adaptControlWidth As Boolean, adaptControlHeight As Boolean, toolTipControl As ToolTip, toolTipMessage As String, Optional username As String = "", Optional password As String = "")
        Dim wc As WebClient = Nothing
        Dim img As Image = Nothing
        Try
            wc = New WebClient

            ' Credentials are attached only when a user name is given; a password without one is
            ' not used.
            If Len(username) > 0 Then
                Dim cred As New NetworkCredential(username, password)
                wc.Credentials = cred
            End If

            Dim f As New FileInfo(localFilePath)
            ' The target folder is created so the download has a directory to write into.
            If Not f.Directory.Exists Then f.Directory.Create()

            Try
                If f.Exists AndAlso f.Length > 0 Then
                    ' An older backup is deleted first because FileInfo.CopyTo without the
                    ' overwrite flag throws when the target already exists.
                    If File.Exists(f.FullName & ".backup") Then
                        Kill(f.FullName & ".backup")
                    End If
                    f.CopyTo(f.FullName & ".backup")
                End If
            Catch ex As Exception
            End Try

            Try
                wc.DownloadFile(imageAddress, localFilePath)
            Catch ex As Exception
            End Try

            ' FileInfo caches Exists and Length after its first read, so Refresh is needed to see
            ' what the download wrote.
            f.Refresh()

            ' A missing or zero-length file counts as a failed download. It is replaced by the
            ' backup only when that backup exists and is not empty.
            If Not f.Exists OrElse f.Length = 0 Then
                Try
                    Dim f1 As New FileInfo(f.FullName & ".backup")
                    If f1.Exists AndAlso f1.Length > 0 Then
                        If File.Exists(f.FullName) Then
                            Kill(f.FullName)
                        End If
                        f1.CopyTo(f.FullName)
                        f.Refresh()
                    End If
                Catch ex As Exception
                End Try
            End If

            If f.Exists Then
                Try
                    ' A Bitmap built from a path keeps that file open for as long as the Bitmap
                    ' exists.
                    img = New Bitmap(f.FullName)
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception

        Finally
            ' Runs whatever happened above, so the box is always updated, and a Nothing img
            ' empties it.
            SetPictureBox(l, visible, enabled, img, adabtControl, adaptControlWidth, adaptControlHeight, toolTipControl, toolTipMessage)
        End Try
    End Sub

#End Region

#Region "Form Icon Control Delegate"
    ''' <summary>
    ''' The icon is always assigned, Nothing included, and Visible and Enabled are then written, so
    ''' setting the icon also shows or hides the form.
    ''' </summary>
    Public Sub SetFormIcon(l As Form, visible As Boolean, enabled As Boolean, image As Icon)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetFormIconDelegate(AddressOf SetFormIcon), l, visible, enabled, image)
        Else
            l.Icon = image
            l.Visible = visible
            l.Enabled = enabled
        End If
    End Sub
    ''' <summary>
    ''' Returns at once and runs DownloadIcon on a new named foreground thread, which ends by
    ''' calling the Icon overload above.
    ''' </summary>
    Public Sub SetFormIcon(l As Form, visible As Boolean, enabled As Boolean, imageAddress As String, localFilePath As String, Optional username As String = "", Optional password As String = "")
        Dim thread As New Threading.Thread(New Threading.ThreadStart(Sub() DownloadIcon(l, visible, enabled, imageAddress, localFilePath, username, password)))
        thread.Name = "DownloadIcon()"
        thread.Start()
    End Sub
    ''' <summary>
    ''' Uses the same backup, download and restore steps as the picture-box DownloadFile, but loads
    ''' the file as an Icon. The result, or Nothing, goes to SetFormIcon in Finally.
    ''' </summary>
    Private Sub DownloadIcon(l As Form, visible As Boolean, enabled As Boolean, imageAddress As String, localFilePath As String, Optional username As String = "", Optional password As String = "")
        Dim wc As WebClient = Nothing
        Dim img As Icon = Nothing
        Try
            wc = New WebClient

            If Len(username) > 0 Then
                Dim cred As New NetworkCredential(username, password)
                wc.Credentials = cred
            End If

            Dim f As New FileInfo(localFilePath)
            If Not f.Directory.Exists Then f.Directory.Create()

            Try
                If f.Exists AndAlso f.Length > 0 Then
                    If File.Exists(f.FullName & ".backup") Then
                        Kill(f.FullName & ".backup")
                    End If
                    f.CopyTo(f.FullName & ".backup")
                End If
            Catch ex As Exception
            End Try

            Try
                wc.DownloadFile(imageAddress, localFilePath)
            Catch ex As Exception
            End Try

            f.Refresh()

            If Not f.Exists OrElse f.Length = 0 Then
                Try
                    Dim f1 As New FileInfo(f.FullName & ".backup")
                    If f1.Exists AndAlso f1.Length > 0 Then
                        If File.Exists(f.FullName) Then
                            Kill(f.FullName)
                        End If
                        f1.CopyTo(f.FullName)
                        f.Refresh()
                    End If
                Catch ex As Exception
                End Try
            End If

            If f.Exists Then
                Try
                    ' The Icon constructor throws on a file that is not a valid icon, and the
                    ' Catch then leaves img as Nothing.
                    img = New Icon(f.FullName)
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception

        Finally
            SetFormIcon(l, visible, enabled, img)
        End Try
    End Sub
#End Region

#Region "Control Background Control Delegate"
    ''' <summary>
    ''' BackgroundImage is assigned as given, so Nothing removes the current background.
    ''' </summary>
    Public Sub SetControlBackground(l As Control, image As Image)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetControlBackgroundDelegate(AddressOf SetControlBackground), l, image)
        Else
            l.BackgroundImage = image
        End If
    End Sub
    ''' <summary>
    ''' Starts the background download on a new named thread. The DownloadFile overload taking a
    ''' Control is chosen by its argument list.
    ''' </summary>
    Public Sub SetControlBackground(l As Control, imageAddress As String, localFilePath As String, Optional username As String = "", Optional password As String = "")
        Dim thread As New Threading.Thread(New Threading.ThreadStart(Sub() DownloadFile(l, imageAddress, localFilePath, username, password)))
        thread.Name = "DownloadFile()"
        thread.Start()
    End Sub
    ''' <summary>
    ''' Uses the same backup, download and restore steps as the picture-box variant, loading a
    ''' Bitmap. The result, or Nothing, is handed to SetControlBackground in Finally, which marshals
    ''' to the control's thread.
    ''' </summary>
    Private Sub DownloadFile(l As Control, imageAddress As String, localFilePath As String, Optional username As String = "", Optional password As String = "")
        Dim wc As WebClient = Nothing
        Dim img As Image = Nothing
        Try
            wc = New WebClient

            If Len(username) > 0 Then
                Dim cred As New NetworkCredential(username, password)
                wc.Credentials = cred
            End If

            Dim f As New FileInfo(localFilePath)
            If Not f.Directory.Exists Then f.Directory.Create()

            Try
                If f.Exists AndAlso f.Length > 0 Then
                    If File.Exists(f.FullName & ".backup") Then
                        Kill(f.FullName & ".backup")
                    End If
                    f.CopyTo(f.FullName & ".backup")
                End If
            Catch ex As Exception
            End Try

            Try
                wc.DownloadFile(imageAddress, localFilePath)
            Catch ex As Exception
            End Try

            f.Refresh()

            If Not f.Exists OrElse f.Length = 0 Then
                Try
                    Dim f1 As New FileInfo(f.FullName & ".backup")
                    If f1.Exists AndAlso f1.Length > 0 Then
                        If File.Exists(f.FullName) Then
                            Kill(f.FullName)
                        End If
                        f1.CopyTo(f.FullName)
                        f.Refresh()
                    End If
                Catch ex As Exception
                End Try
            End If

            If f.Exists Then
                Try
                    img = New Bitmap(f.FullName)
                Catch ex As Exception
                End Try
            End If
        Catch ex As Exception

        Finally
            ' Runs whatever happened above, so the control's background is always replaced, and a
            ' Nothing img removes it.
            SetControlBackground(l, img)
        End Try
    End Sub

#End Region

End Module
