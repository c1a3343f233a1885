' Thread-safe setters for Telerik WinForms controls, dock windows, tree nodes, menus and grid
' parts, callable from worker threads. Each public method checks InvokeRequired on the control
' itself, or on an owning control when the target is not a control (DockManager, TreeView,
' DropDownMenu, the parent grid). If a switch is needed, it re-runs itself on that thread through
' a private delegate of the same signature; otherwise it applies its arguments directly. In most
' setters, -1, an empty string, Nothing, Color.Empty or MyDockStyle.ignore mean "keep the current
' value". GetTreeViewExpandedNodes and SetTreeViewExpandedNodes form a save-then-restore pair for
' expanded tree nodes, and the string overload of SetImage downloads a picture on its own thread
' before handing it to the Image overload. Option Compare Text makes every string comparison here,
' such as the Text checks and the AccessibleName match, case-insensitive.
Option Compare Text

Imports System.Net
Imports System.Threading
Imports System.IO
Imports System.Drawing.Drawing2D
Imports Telerik.WinControls.UI
Imports Telerik.WinControls
Imports Telerik.WinControls.UI.Docking


Namespace Telerik

''' <summary>
''' Each private delegate must list the same parameters, in the same order, as the public method it
''' re-invokes, and the Object array given to Invoke must match it element by element. Delegates
''' carry no optional defaults, so every value is passed explicitly. A mismatch makes Invoke throw,
''' and On Error Resume Next then swallows that error, so the update silently does not happen.
''' </summary>
Public Module ControlDelegates

    ''' <summary>
    ''' Values none through fill map onto WinForms DockStyle. ignore (9) has no DockStyle
    ''' counterpart; it is the sentinel that SetPanel, SetSplitContainer and SetCollapsiblePanel
    ''' test to leave Dock untouched.
    ''' </summary>
    Public Enum MyDockStyle As Integer
        none = 0
        top = 1
        bottom = 2
        left = 3
        right = 4
        fill = 5
        ignore = 9
    End Enum

    ''' <summary>
    ''' Picks between CollapseAll and ExpandAll in SetTreeViewExpandCollapse; any value other than
    ''' collapsed expands.
    ''' </summary>
    Public Enum eEpandCollapseState As Integer
        collapsed = 0
        expanded = 1
    End Enum

    ''' <summary>
    ''' Maps none through fill one to one. ignore and any other number fall to DockStyle.None, so a
    ''' caller that means "leave the dock alone" must test for ignore before calling, as the panel
    ''' setters do.
    ''' </summary>
    Public Function ToDockStyle(sender As MyDockStyle) As System.Windows.Forms.DockStyle
        Dim result As System.Windows.Forms.DockStyle
        Select Case sender
            Case MyDockStyle.none
                result = System.Windows.Forms.DockStyle.None
            Case MyDockStyle.top
                result = System.Windows.Forms.DockStyle.Top
            Case MyDockStyle.bottom
                result = System.Windows.Forms.DockStyle.Bottom
            Case MyDockStyle.left
                result = System.Windows.Forms.DockStyle.Left
            Case MyDockStyle.right
                result = System.Windows.Forms.DockStyle.Right
            Case MyDockStyle.fill
                result = System.Windows.Forms.DockStyle.Fill
            Case Else
                result = System.Windows.Forms.DockStyle.None
        End Select
        Return result
    End Function

    Private Delegate Sub BringFormToFrontDelegate(f As RadForm)
    Public Sub BringFormToFront(f As RadForm)
        ' With On Error Resume Next, any exception is skipped and the method just returns,
        ' including one from Invoke or from a disposed form; callers never get an error back. The
        ' same holds for every method that uses this statement.
        On Error Resume Next
        ' Invoke is synchronous: a worker thread blocks here until the UI thread has run this same
        ' method again. On that second run InvokeRequired is False and the Else branch does the
        ' work.
        If f.InvokeRequired Then
            f.Invoke(New BringFormToFrontDelegate(AddressOf BringFormToFront), New Object() {f})
        Else
            f.BringToFront()
        End If
    End Sub


    Private Delegate Sub SetFormDelegate(f As RadForm, width As Integer, height As Integer, text As String, enabled As Boolean, visible As Boolean, icon As Icon)
    Public Sub SetForm(f As RadForm, Optional width As Integer = -1, Optional height As Integer = -1, Optional text As String = "", Optional enabled As Boolean = True, Optional visible As Boolean = True, Optional icon As Icon = Nothing)
        On Error Resume Next
        If f.InvokeRequired Then
            f.Invoke(New SetFormDelegate(AddressOf SetForm), New Object() {f, width, height, text, enabled, visible, icon})
        Else
            ' Width or height of 0 or less keeps the current size, an empty text keeps the caption
            ' and a Nothing icon keeps the icon. Enabled and Visible are always written, so a bare
            ' SetForm(f) enables and shows the form.
            If width > 0 Then f.Width = width
            If height > 0 Then f.Height = height
            If Len(text) > 0 Then f.Text = text
            If Not IsNothing(icon) Then f.Icon = icon
            f.Enabled = enabled
            f.Visible = visible
        End If
    End Sub


    Private Delegate Sub LoadRadDockLayoutDelegate(c As RadDock, configFilename As String)
    'RadDock
    Public Sub LoadRadDockLayout(c As RadDock, configFilename As String)
        On Error Resume Next
        If c.InvokeRequired Then
            c.Invoke(New LoadRadDockLayoutDelegate(AddressOf LoadRadDockLayout), New Object() {c, configFilename})
        Else
            ' LoadFromXml reads the dock layout from the named file. A missing or unreadable file
            ' raises an error that is skipped, and the current layout stays.
            c.LoadFromXml(configFilename)
        End If
    End Sub


    Private Delegate Sub AddDockDocumentDelegate(c As DocumentContainer, doc As DockWindow)
    'RadDock
    Public Sub AddDockDocument(c As DocumentContainer, doc As DockWindow)
        On Error Resume Next
        ' The container is marshalled through its DockManager, the RadDock that owns it, and
        ' AddDocument is called on that manager rather than on the container.
        If c.DockManager.InvokeRequired Then
            c.DockManager.Invoke(New AddDockDocumentDelegate(AddressOf AddDockDocument), New Object() {c, doc})
        Else
            c.DockManager.AddDocument(doc)
        End If
    End Sub


    Private Delegate Sub AddDockControlDelegate(wnd As DocumentWindow, ctrl As Control, clear As Boolean, tabStripVisibility As ElementVisibility)
    Public Sub AddDockControl(wnd As DocumentWindow, ctrl As System.Windows.Forms.Control, Optional clear As Boolean = False, Optional tabStripVisibility As ElementVisibility = ElementVisibility.Collapsed)
        On Error Resume Next
        ' Same DockManager marshalling as AddDockDocument. With clear False and ctrl Nothing, the
        ' only change is the tab strip visibility.
        If wnd.DockManager.InvokeRequired Then
            wnd.DockManager.Invoke(New AddDockControlDelegate(AddressOf AddDockControl), New Object() {wnd, ctrl, clear, tabStripVisibility})
        Else
            ' Clearing runs before adding. clear True with a control therefore replaces the
            ' window's content with that one control, and clear True with ctrl Nothing just
            ' empties it.
            If clear Then wnd.Controls.Clear()
            If Not IsNothing(ctrl) Then wnd.Controls.Add(ctrl)
            ' Only the first tab panel's strip item is changed; the default Collapsed hides that
            ' tab header. With no tab panels nothing is changed.
            If wnd.DockTabStrip.TabPanels.Count > 0 Then wnd.DockTabStrip.TabPanels(0).TabStripItem.Visibility = tabStripVisibility
        End If
    End Sub

    Private Delegate Sub SelectDockControlDelegate(wnd As DocumentWindow)
    Public Sub SelectDockControl(wnd As DocumentWindow)
        On Error Resume Next
        If wnd.DockManager.InvokeRequired Then
            wnd.DockManager.Invoke(New SelectDockControlDelegate(AddressOf SelectDockControl), New Object() {wnd})
        Else
            ' Select is called on the document window itself; the DockManager is used only to find
            ' the UI thread.
            wnd.Select()
        End If
    End Sub

    Private Delegate Sub SetPdfViewerDelegate(l As RadPdfViewer, enabled As Boolean, visible As Boolean, unload As Boolean, document As System.IO.Stream)
    Public Sub SetPdfViewer(l As RadPdfViewer, Optional enabled As Boolean = True, Optional visible As Boolean = True, Optional unload As Boolean = False, Optional document As Stream = Nothing)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetPdfViewerDelegate(AddressOf SetPdfViewer), New Object() {l, enabled, visible, unload, document})
        Else
            l.Enabled = enabled
            l.Visible = visible
            ' unload takes precedence: when it is True, the document argument is ignored even if
            ' one is given. A stream passed in is handed to LoadDocument and is not disposed here.
            If unload Then
                l.UnloadDocument()
            ElseIf Not IsNothing(document) Then
                ' A Nothing document with unload False leaves the loaded document in place, and
                ' only Enabled and Visible change.
                l.LoadDocument(document)
            End If
        End If
    End Sub

    Private Delegate Sub SetPdfViewerNavigatorDelegate(l As RadPdfViewerNavigator, enabled As Boolean, visible As Boolean, openButtonVisibilityState As ElementVisibility,
                                                       selectButtonVisibilityState As ElementVisibility, printButtonVisibilityState As ElementVisibility,
                                                       saveButtonVisibilityState As ElementVisibility)
    Public Sub SetPdfViewerNavigator(l As RadPdfViewerNavigator, Optional enabled As Boolean = True, Optional visible As Boolean = True, Optional openButtonVisibilityState As ElementVisibility = ElementVisibility.Visible,
                                     Optional selectButtonVisibilityState As ElementVisibility = ElementVisibility.Visible, Optional printButtonVisibilityState As ElementVisibility = ElementVisibility.Visible,
                                     Optional saveButtonVisibilityState As ElementVisibility = ElementVisibility.Visible)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetPdfViewerNavigatorDelegate(AddressOf SetPdfViewerNavigator), New Object() {l, enabled, visible, openButtonVisibilityState, selectButtonVisibilityState, printButtonVisibilityState, saveButtonVisibilityState})
        Else
            ' All four button visibilities are written on every call. Their defaults are Visible,
            ' so leaving one out shows that button again.
            l.Enabled = enabled
            l.Visible = visible
            l.OpenButton.Visibility = openButtonVisibilityState
            l.SelectToolButton.Visibility = selectButtonVisibilityState
            l.PrintButton.Visibility = printButtonVisibilityState
            l.SaveButton.Visibility = saveButtonVisibilityState

        End If
    End Sub

    Private Delegate Sub SetPdfViewerNavigatorCommandIconDelegate(l As RadPdfViewerNavigator, name As String, icon As Bitmap)
    Public Sub SetPdfViewerNavigatorCommandIcon(l As RadPdfViewerNavigator, name As String, icon As Bitmap)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetPdfViewerNavigatorCommandIconDelegate(AddressOf SetPdfViewerNavigatorCommandIcon), New Object() {l, name, icon})
        Else
            ' The loop runs only when l.Controls is not Nothing. It walks every element under the
            ' navigator's command bar and takes the first one whose runtime type is exactly
            ' CommandBarButton (derived types fail the Is test) and whose AccessibleName equals
            ' name. Under Option Compare Text that match is case-insensitive, so "print" finds a
            ' button named "Print".
            If Not IsNothing(l.Controls) Then
                For Each c As RadElement In l.CommandBarElement.ChildrenHierarchy
                    If c.GetType Is GetType(CommandBarButton) Then
                        Dim b As CommandBarButton = CType(c, CommandBarButton)
                        If b.AccessibleName = name Then

                            b.Image = icon
                            ' SvgImage is cleared and the draw type set to Normal, so the bitmap
                            ' set just before is the only image left on the button.
                            b.SvgImage = Nothing
                            b.ImageDrawType = ImageDrawType.Normal

                            'make a break because the object was found
                            Exit For
                        End If
                        b = Nothing
                    End If

                Next
            End If
        End If
    End Sub

    Private Delegate Sub FocusDockDocumentDelegate(c As DocumentContainer, doc As DockWindow)
    Public Sub FocusDockDocument(c As DocumentContainer, doc As DockWindow)
        On Error Resume Next
        ' Marshals through the container itself, unlike AddDockDocument, which uses the
        ' container's DockManager.
        If c.InvokeRequired Then
            c.Invoke(New FocusDockDocumentDelegate(AddressOf FocusDockDocument), New Object() {c, doc})
        Else
            ' Show, Focus and then DockManager.ActivateWindow run in this order, so a hidden
            ' window is made visible before it is focused and activated.
            doc.Show()
            doc.Focus()
            c.DockManager.ActivateWindow(doc)
        End If
    End Sub

    Private Delegate Sub RemoveDockDocumentDelegate(c As DocumentContainer, doc As DockWindow)
    Public Sub RemoveDockDocument(c As DocumentContainer, doc As DockWindow)
        On Error Resume Next
        If c.InvokeRequired Then
            c.Invoke(New RemoveDockDocumentDelegate(AddressOf RemoveDockDocument), New Object() {c, doc})
        Else
            ' Close is called on the window itself; the container only supplies the UI thread.
            doc.Close()
        End If
    End Sub

    Private Delegate Sub UpdateComboboxDelegate(c As RadDropDownList, enabled As Boolean, visible As Boolean,
                                                datasource As Object, selectedValue As Object)
    Public Sub UpdateCombobox(c As RadDropDownList, enabled As Boolean, visible As Boolean,
                              Optional datasource As Object = Nothing, Optional selectedValue As Object = Nothing)
        On Error Resume Next
        If c.InvokeRequired Then
            c.Invoke(New UpdateComboboxDelegate(AddressOf UpdateCombobox), New Object() {c, enabled, visible, datasource, selectedValue})
        Else
            With c
                .Enabled = enabled
                .Visible = visible
                ' DataSource is set before SelectedValue, so the value is looked up among the
                ' newly bound items. Nothing for either argument keeps the current binding or
                ' selection.
                If Not IsNothing(datasource) Then .DataSource = datasource
                If Not IsNothing(selectedValue) Then
                    .SelectedValue = selectedValue
                End If
            End With
        End If
    End Sub

    Private Delegate Sub LoadRadGridViewLayoutDelegate(c As RadGridView, configFilename As String)
    Public Sub LoadRadGridViewLayout(c As RadGridView, configFilename As String)
        On Error Resume Next
        If c.InvokeRequired Then
            c.Invoke(New LoadRadGridViewLayoutDelegate(AddressOf LoadRadGridViewLayout), New Object() {c, configFilename})
        Else
            ' LoadLayout reads the grid layout from the named file; errors are skipped and the
            ' grid keeps its layout.
            c.LoadLayout(configFilename)
        End If
    End Sub

    Private Delegate Sub UpdateGridViewDelegate(c As RadGridView, enabled As Boolean, visible As Boolean, datasource As Object)
    Public Sub UpdateGridView(c As RadGridView, enabled As Boolean, visible As Boolean, Optional datasource As Object = Nothing)
        On Error Resume Next
        If c.InvokeRequired Then
            c.Invoke(New UpdateGridViewDelegate(AddressOf UpdateGridView), New Object() {c, enabled, visible, datasource})
        Else
            With c
                'directly update the attached radgridview
                .Enabled = enabled
                .Visible = visible
                ' Nothing keeps the current binding; any other object rebinds the grid.
                If Not IsNothing(datasource) Then .DataSource = datasource
            End With
        End If
    End Sub

    Private Delegate Sub SetTreeNodeDelegate(l As RadTreeNode, title As String, visible As Boolean, enabled As Boolean, imageListIndex As Integer, imageListKey As String,
    image As Image, clearChildNodes As Boolean, nodeToAdd As RadTreeNode)
    Public Sub SetTreeNode(l As RadTreeNode, title As String, visible As Boolean, enabled As Boolean, Optional imageListIndex As Integer = -1, Optional imageListKey As String = "",
    Optional image As Image = Nothing, Optional clearChildNodes As Boolean = False, Optional nodeToAdd As RadTreeNode = Nothing)
        On Error Resume Next
        ' A node not attached to a tree has TreeView Nothing. There is then no control to marshal
        ' through, so the changes run on the calling thread.
        If Not IsNothing(l.TreeView) AndAlso l.TreeView.InvokeRequired Then
            l.TreeView.Invoke(New SetTreeNodeDelegate(AddressOf SetTreeNode), New Object() {l, title, visible, enabled,
                              imageListIndex, imageListKey, image, clearChildNodes, nodeToAdd})
        Else
            With l
                ' Text is written only when title differs and is not empty. Under Option Compare
                ' Text the comparison ignores case, so changing "Node" to "NODE" is not applied.
                If .Text <> title Then
                    If Len(title) > 0 Then .Text = title
                End If
                ' Visible and Enabled are written only when they differ from the node's current
                ' values.
                If .Visible <> visible Then .Visible = visible
                If .Enabled <> enabled Then .Enabled = enabled

                ' The image sources are exclusive, in order of precedence: an index of 0 or more
                ' wins, otherwise a non-empty key, otherwise a non-Nothing image object. Example:
                ' index 2 with key "a" sets only ImageIndex 2.
                If imageListIndex > -1 Then
                    .ImageIndex = imageListIndex
                ElseIf Len(imageListKey) > 0 Then
                    .ImageKey = imageListKey
                ElseIf Not IsNothing(image) Then
                    ' The image is compared by reference, so the same Image instance is not
                    ' assigned again.
                    If .Image IsNot image Then .Image = image
                End If

                ' Clear runs before add, so clearChildNodes together with nodeToAdd leaves exactly
                ' that one child.
                If clearChildNodes Then .Nodes.Clear()
                If Not IsNothing(nodeToAdd) Then .Nodes.Add(nodeToAdd)
            End With
        End If
    End Sub

    Private Delegate Sub SelectTreeNodeDelegate(l As RadTreeNode)
    Public Sub SelectTreeNode(l As RadTreeNode)
        On Error Resume Next
        If l.TreeView.InvokeRequired Then
            l.TreeView.Invoke(New SelectTreeNodeDelegate(AddressOf SelectTreeNode), New Object() {l})
        Else
            ' Selection is done through the owning tree's SelectedNode property.
            l.TreeView.SelectedNode = l
        End If
    End Sub

    Private Delegate Sub SetTreeNodeRangeDelegate(l As RadTreeNode, title As String, visible As Boolean, enabled As Boolean,
        image As Image, clearChildNodes As Boolean, nodesToAdd As IEnumerable(Of RadTreeNode))
    Public Sub SetTreeNodeRange(l As RadTreeNode, title As String, visible As Boolean, enabled As Boolean,
        Optional image As Image = Nothing, Optional clearChildNodes As Boolean = False, Optional nodesToAdd As IEnumerable(Of RadTreeNode) = Nothing)
        On Error Resume Next
        ' Same thread rule as SetTreeNode. Unlike SetTreeNode, a non-empty title is written
        ' without comparing, and there is no ImageIndex or ImageKey choice. AddRange appends all
        ' nodes after the optional clear.
        If Not IsNothing(l.TreeView) AndAlso l.TreeView.InvokeRequired Then
            l.TreeView.Invoke(New SetTreeNodeRangeDelegate(AddressOf SetTreeNodeRange), New Object() {l, title, visible, enabled, image, clearChildNodes, nodesToAdd})
        Else
            With l
                If Len(title) > 0 Then .Text = title
                If .Visible <> visible Then .Visible = visible
                If .Enabled <> enabled Then .Enabled = enabled
                If Not IsNothing(image) Then .Image = image
                If clearChildNodes Then .Nodes.Clear()
                If Not IsNothing(nodesToAdd) Then .Nodes.AddRange(nodesToAdd)
            End With
        End If
    End Sub

    Private Delegate Sub RemoveTreeNodeDelegate(parentNode As RadTreeNode, childNodeToRemove As RadTreeNode)
    Public Sub RemoveTreeNode(parentNode As RadTreeNode, childNodeToRemove As RadTreeNode)
        On Error Resume Next
        ' Returns at once when the child is Nothing or not attached to any tree, since there is
        ' then no tree to marshal through.
        If IsNothing(childNodeToRemove) OrElse IsNothing(childNodeToRemove.TreeView) Then Exit Sub
        If childNodeToRemove.TreeView.InvokeRequired Then
            childNodeToRemove.TreeView.Invoke(New RemoveTreeNodeDelegate(AddressOf RemoveTreeNode), New Object() {parentNode, childNodeToRemove})
        Else
            ' Picks the collection to remove from: the given parent first, then the child's own
            ' Parent, and for a root node the tree's Nodes collection.
            If Not IsNothing(parentNode) Then
                parentNode.Nodes.Remove(childNodeToRemove)
            ElseIf Not IsNothing(childNodeToRemove.Parent) Then
                childNodeToRemove.Parent.Nodes.Remove(childNodeToRemove)
            ElseIf Not IsNothing(childNodeToRemove.TreeView) Then
                childNodeToRemove.TreeView.Nodes.Remove(childNodeToRemove)
            End If
        End If
    End Sub

    Private Delegate Sub SetToolWindowDelegate(l As ToolWindow, text As String, enabled As Boolean, visible As Boolean)
    Public Sub SetToolWindow(l As ToolWindow, text As String, Optional enabled As Boolean = True, Optional visible As Boolean = True)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetToolWindowDelegate(AddressOf SetToolWindow), New Object() {l, text, enabled, visible})
        Else
            ' Each property is written only when it differs. Text has no empty check, so an empty
            ' string clears the caption; under Option Compare Text a change of letter case alone
            ' is not applied.
            If l.Text <> text Then l.Text = text
            If l.Enabled <> enabled Then l.Enabled = enabled
            If l.Visible <> visible Then l.Visible = visible
        End If
    End Sub

    Private Delegate Sub SetToolTabStripDelegate(l As ToolTabStrip, text As String, enabled As Boolean, visible As Boolean)
    Public Sub SetToolTabStrip(l As ToolTabStrip, text As String, Optional enabled As Boolean = True, Optional visible As Boolean = True)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetToolTabStripDelegate(AddressOf SetToolTabStrip), New Object() {l, text, enabled, visible})
        Else
            ' Same change-only writes and case-insensitive text comparison as SetToolWindow.
            If l.Text <> text Then l.Text = text
            If l.Enabled <> enabled Then l.Enabled = enabled
            If l.Visible <> visible Then l.Visible = visible
        End If
    End Sub

    Private Delegate Sub SetMenuDelegate(l As RadMenu, visible As Boolean, enabled As Boolean,
    addItems As List(Of RadMenuItem), clearItems As Boolean)
    Public Sub SetMenu(l As RadMenu, visible As Boolean, enabled As Boolean,
    Optional addItems As List(Of RadMenuItem) = Nothing, Optional clearItems As Boolean = False)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetMenuDelegate(AddressOf SetMenu), New Object() {l, visible, enabled, addItems, clearItems})
        Else
            ' Items are cleared first, then each item of addItems is appended in list order.
            If clearItems Then l.Items.Clear()
            If Not IsNothing(addItems) Then
                Dim m As RadMenuItem
                For Each m In addItems
                    l.Items.Add(m)
                Next
            End If

            ' Enabled and Visible change only when they differ.
            If l.Enabled <> enabled Then l.Enabled = enabled
            If l.Visible <> visible Then l.Visible = visible
            ' Refresh and Update repaint the menu after the changes, and ResumeLayout and
            ' ResumeUpdate run on every call.
            l.Refresh()
            l.Update()
            l.ResumeLayout()
            l.ResumeUpdate()

        End If
    End Sub


    Private Delegate Sub SetMenuItemDelegate(l As RadMenuItem, visible As Boolean, enabled As Boolean,
    addItems As List(Of RadMenuItem), clearItems As Boolean)
    Public Sub SetMenuItem(l As RadMenuItem, visible As Boolean, enabled As Boolean,
    Optional addItems As List(Of RadMenuItem) = Nothing, Optional clearItems As Boolean = False)
        On Error Resume Next
        ' There is no thread check here, so these changes run on whatever thread calls this
        ' method.
        If clearItems Then l.Items.Clear()
        If Not IsNothing(addItems) Then
            Dim m As RadMenuItem
            For Each m In addItems
                l.Items.Add(m)
            Next
        End If
        If l.Enabled <> enabled Then l.Enabled = enabled
        ' visible False maps to Collapsed, which takes the item out of layout rather than just
        ' hiding it.
        If visible Then
            l.Visibility = ElementVisibility.Visible
        Else
            l.Visibility = ElementVisibility.Collapsed
        End If
    End Sub


    Private Delegate Sub SetDropDownButtonDelegate(l As RadDropDownButton, text As String, tag As Object, enabled As Boolean, visible As Boolean,
    itemToAdd As RadDropDownButtonElement, parentItem As RadDropDownButtonElement)
    Public Sub SetDropDownButton(l As RadDropDownButton, text As String, tag As Object, enabled As Boolean, visible As Boolean,
    Optional itemToAdd As RadDropDownButtonElement = Nothing, Optional parentItem As RadDropDownButtonElement = Nothing)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetDropDownButtonDelegate(AddressOf SetDropDownButton), New Object() {l, text, tag, enabled, visible, itemToAdd, parentItem})
        Else
            ' Empty text and a Nothing tag keep the current values; Enabled and Visible are always
            ' written.
            If Len(text) > 0 Then l.Text = text
            If Not IsNothing(tag) Then l.Tag = tag
            l.Enabled = enabled
            l.Visible = visible
            ' A Nothing itemToAdd means clear. The method then empties parentItem's items, or the
            ' button's own items when parentItem is also Nothing, so SetDropDownButton(b, "",
            ' Nothing, True, True) clears the whole list.
            If Not IsNothing(itemToAdd) Then
                If IsNothing(parentItem) Then
                    l.Items.Add(itemToAdd)
                Else
                    parentItem.Items.Add(itemToAdd)
                End If
            Else
                If IsNothing(parentItem) Then
                    l.Items.Clear()
                Else
                    parentItem.Items.Clear()
                End If
            End If
        End If
    End Sub


    Private Delegate Sub AddDropDownButtonDelegate(l As RadDropDownButton, subItem As RadDropDownButtonElement)
    Public Sub AddDropDownButton(l As RadDropDownButton, subItem As RadDropDownButtonElement)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New AddDropDownButtonDelegate(AddressOf AddDropDownButton), New Object() {l, subItem})
        Else
            l.Items.Add(subItem)
        End If
    End Sub


    Private Delegate Sub AddDropDownButtonElementDelegate(l As RadDropDownButtonElement, subItem As RadDropDownButtonElement)
    Public Sub AddDropDownButtonElement(l As RadDropDownButtonElement, subItem As RadDropDownButtonElement)
        On Error Resume Next
        ' The element is not a control, so its DropDownMenu supplies the UI thread; the item is
        ' added to the element's own Items.
        If l.DropDownMenu.InvokeRequired Then
            l.DropDownMenu.Invoke(New AddDropDownButtonElementDelegate(AddressOf AddDropDownButtonElement), New Object() {l, subItem})
        Else
            l.Items.Add(subItem)
        End If
    End Sub

    Private Delegate Sub HideDropDownButtonDropDownDelegate(l As RadDropDownButton)
    Public Sub HideDropDownButtonDropDown(l As RadDropDownButton)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New HideDropDownButtonDropDownDelegate(AddressOf HideDropDownButtonDropDown), New Object() {l})
        Else
            l.HideDropDown()
        End If
    End Sub

    Private Delegate Sub HideDropDownButtonElementDropDownDelegate(l As RadDropDownButtonElement)
    Public Sub HideDropDownButtonElementDropDown(l As RadDropDownButtonElement)
        On Error Resume Next
        ' Same DropDownMenu marshalling as AddDropDownButtonElement.
        If l.DropDownMenu.InvokeRequired Then
            l.DropDownMenu.Invoke(New HideDropDownButtonElementDropDownDelegate(AddressOf HideDropDownButtonElementDropDown), New Object() {l})
        Else
            l.HideDropDown()
        End If
    End Sub

    Private Delegate Sub SetImageDelegate(l As RadDropDownButtonElement, visible As ElementVisibility, enabled As Boolean,
    image As Image, resizeImage As Boolean, resizeImageWidth As Boolean, resizeImageHeight As Boolean)
    ''' <summary>
    ''' Refresh the image of the specified element
    ''' </summary>
    ''' <param name="l">reference to the radelement</param>
    ''' <param name="visible">true | false</param>
    ''' <param name="enabled">true | false</param>
    ''' <param name="image">the image to use to display inside the radelement</param>
    ''' <param name="adaptImage">true | false</param>
    ''' <param name="resizeImageWidth">used to resize the aspect ratio in case the image is too big in respect to the radelement</param>
    ''' <param name="resizeImageHeight">used to resize the aspect ratio in case the image is too big in respect to the radelement</param>
    ''' <remarks></remarks>
    Public Sub SetImage(l As RadDropDownButtonElement, visible As ElementVisibility, enabled As Boolean,
    image As Image, Optional adaptImage As Boolean = True, Optional resizeImageWidth As Boolean = False, Optional resizeImageHeight As Boolean = True)
        On Error Resume Next
        ' Marshals through the element's DropDownMenu. A Nothing image skips resizing and ends in
        ' l.Image = Nothing, which clears the picture; this is the case DownloadFile produces when
        ' no file could be loaded.
        If l.DropDownMenu.InvokeRequired Then
            l.DropDownMenu.Invoke(New SetImageDelegate(AddressOf SetImage), New Object() {l, visible, enabled, image,
                                   adaptImage, resizeImageWidth, resizeImageHeight})
        Else
            If Not IsNothing(image) Then
                If adaptImage Then
                    ' Builds a target size that follows the element's proportions.
                    ' resizeImageWidth takes precedence over resizeImageHeight, and with both
                    ' False the image is scaled to the element's exact size.
                    Dim aspectRatio As Double = 1
                    Dim newNewBaseWidth As Integer = 0
                    Dim newNewBaseHeight As Integer = 0
                    If resizeImageWidth Then
                        ' Keeps the image height and derives the width. Example: a 100x50 element
                        ' gives ratio 0.5, so a 40x40 image becomes 80x40 (40 / 0.5 = 80), the
                        ' element's 2:1 shape. The Double result is rounded when it is stored in
                        ' the Integer.
                        aspectRatio = l.Size.Height / l.Size.Width
                        newNewBaseWidth = image.Height / aspectRatio
                        newNewBaseHeight = image.Height
                    ElseIf resizeImageHeight Then
                        ' Keeps the image width and derives the height. Example: a 100x50 element
                        ' gives ratio 2, so a 60x60 image becomes 60x30.
                        aspectRatio = l.Size.Width / l.Size.Height
                        newNewBaseWidth = image.Width
                        newNewBaseHeight = image.Width / aspectRatio
                    Else
                        newNewBaseWidth = l.Size.Width
                        newNewBaseHeight = l.Size.Height
                    End If
                    ' The resized copy replaces the local image variable, and only that copy is
                    ' assigned to the element below.
                    image = veldeDor.Library.mExtenders.ExtendImagesAndBitmaps.Resize(image, newNewBaseWidth, newNewBaseHeight, "", "", "", "",
                                                                                          SmoothingMode.AntiAlias, InterpolationMode.HighQualityBicubic,
                                                                                          PixelOffsetMode.HighQuality, CompositingMode.SourceCopy,
                                                                                          CompositingQuality.Default, "")
                End If
            End If
            ' Image, Visibility and Enabled are written on every call, whether or not an image was
            ' given.
            l.Image = image
            l.Visibility = visible
            l.Enabled = enabled
        End If
    End Sub

    Public Sub SetImage(l As RadDropDownButtonElement, visible As ElementVisibility, enabled As Boolean,
    imageAddress As String, localFilePath As String, Optional adaptImage As Boolean = True, Optional resizeImageWidth As Boolean = False, Optional resizeImageHeight As Boolean = True)
        ' Returns at once. The download and load run on a new thread, which then calls the Image
        ' overload of SetImage, and that overload marshals to the UI thread. The thread is a
        ' foreground thread, so the process stays alive until it finishes.
        Dim t As New Thread(Sub() DownloadFile(l, visible, enabled, imageAddress, localFilePath, adaptImage, resizeImageWidth, resizeImageHeight))
        t.Name = "DownloadFile()"
        t.Start()
    End Sub

    Private Sub DownloadFile(l As RadDropDownButtonElement, visible As ElementVisibility, enabled As Boolean,
    imageAddress As String, localFilePath As String, Optional adaptImage As Boolean = True, Optional resizeImageWidth As Boolean = False, Optional resizeImageHeight As Boolean = True)
        Dim w As WebClient = Nothing
        Dim i As Image = Nothing
        Try
            w = New WebClient
            ' The target folder is created when it is missing, so localFilePath may point into a
            ' folder that does not exist yet.
            Dim fi As New FileInfo(localFilePath)
            If Not fi.Directory.Exists Then fi.Directory.Create()
            Try
                ' A failed download is ignored. The code still loads whatever file is at
                ' localFilePath, so a file left from an earlier run is shown when the new download
                ' fails.
                w.DownloadFile(imageAddress, localFilePath)
            Catch ex As Exception

            End Try
            ' Refresh makes FileInfo read the file system again; its Exists value was captured
            ' before the download.
            fi.Refresh()
            If fi.Exists Then
                Try
                    ' A Bitmap built from a path keeps that file open for as long as the bitmap is
                    ' alive, so a copy is kept and the file bitmap is released at once.
                    Using src As New Bitmap(fi.FullName)
                        i = New Bitmap(src)
                    End Using
                Catch ex As Exception

                End Try
            End If
        Catch ex As Exception
        Finally
            ' The Finally block always calls SetImage, even after an error. With no bitmap loaded,
            ' i is Nothing and the element's image is cleared.
            If w IsNot Nothing Then w.Dispose()
            SetImage(l, visible, enabled, i, adaptImage, resizeImageWidth, resizeImageHeight)
        End Try

    End Sub

    Private Delegate Sub SetWaitingBarDelegate(l As RadWaitingBar, text As String, enabled As Boolean, visible As Boolean, running As Boolean)
    Public Sub SetWaitingBar(l As RadWaitingBar, text As String, Optional enabled As Boolean = True, Optional visible As Boolean = True, Optional running As Boolean = False)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetWaitingBarDelegate(AddressOf SetWaitingBar), New Object() {l, text, enabled, visible, running})
        Else
            ' Text, Enabled and Visible are always written. running False calls StopWaiting on
            ' every call, whether or not the bar was running.
            l.Text = text
            l.Enabled = enabled
            l.Visible = visible
            If running Then
                l.StartWaiting()
            Else
                l.StopWaiting()
            End If
        End If
    End Sub


    Private Delegate Sub SetControlTextDelegate(l As Control, text As String, font As Font, foreColor As Color, enabled As Boolean, visible As Boolean)
    ''' <summary>
    ''' Set the Text Property of the specified control
    ''' </summary>
    ''' <param name="l">Reference to the Control</param>
    ''' <param name="text">The Text to be set</param>
    ''' <param name="font">The font to set(nothing is the default)</param>
    ''' <remarks></remarks>
    Public Sub SetControlText(l As Control, text As String, Optional font As Font = Nothing, Optional foreColor As Color = Nothing, Optional enabled As Boolean = True, Optional visible As Boolean = True)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetControlTextDelegate(AddressOf SetControlText), New Object() {l, text, font, foreColor, enabled, visible})
        Else
            ' A Nothing text keeps the text, but an empty string clears it. A foreColor left at
            ' its default Nothing is Color.Empty and keeps the current color, and a Nothing font
            ' keeps the font.
            If Not IsNothing(text) Then l.Text = text
            If Not IsNothing(font) Then l.Font = font
            If Not foreColor.IsEmpty Then l.ForeColor = foreColor
            l.Enabled = enabled
            l.Visible = visible
        End If
    End Sub

    Private Delegate Sub SetTextBoxDelegate(l As RadTextBox, text As String, enabled As Boolean, visible As Boolean)
    ''' <summary>
    ''' Set the Text Property of the specified radtextbox
    ''' </summary>
    ''' <param name="l">Reference to the RadTextBox</param>
    ''' <param name="text">The Text to be set</param>
    ''' <remarks></remarks>
    Public Sub SetTextBox(l As RadTextBox, text As String, Optional enabled As Boolean = True, Optional visible As Boolean = True)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetTextBoxDelegate(AddressOf SetTextBox), New Object() {l, text, enabled, visible})
        Else
            ' Nothing keeps the text and an empty string clears it; Enabled and Visible are always
            ' written.
            If Not IsNothing(text) Then l.Text = text
            l.Enabled = enabled
            l.Visible = visible
        End If
    End Sub

    Private Delegate Sub SetLabelDelegate(l As RadLabel, text As String, font As Font, foreColor As Color,
                                          enabled As Boolean, visible As Boolean, toolTip As ToolTip)
    ''' <summary>
    ''' Set the Text Property of the specified radlabel
    ''' </summary>
    ''' <param name="l">Reference to the RadLabel</param>
    ''' <param name="text">The Text to be set</param>
    ''' <param name="font">The font to set(nothing is the default)</param>
    ''' <remarks></remarks>
    Public Sub SetLabel(l As RadLabel, text As String, Optional font As Font = Nothing, Optional foreColor As Color = Nothing,
                        Optional enabled As Boolean = True, Optional visible As Boolean = True, Optional toolTip As ToolTip = Nothing)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetLabelDelegate(AddressOf SetLabel), New Object() {l, text, font, foreColor, enabled, visible, toolTip})
        Else
            If Not IsNothing(text) Then l.Text = text
            ' When a ToolTip is given, it shows the same text as the label.
            If Not IsNothing(toolTip) Then toolTip.SetToolTip(l, text)
            If Not IsNothing(font) Then l.Font = font
            If Not foreColor.IsEmpty Then l.ForeColor = foreColor
            ' Enabled and Visible are written only when they differ from the current values.
            If l.Enabled <> enabled Then l.Enabled = enabled
            If l.Visible <> visible Then l.Visible = visible
        End If
    End Sub

    Private Delegate Sub SetLabelCheckBoxDelegate(l As RadCheckBox, text As String, font As Font, foreColor As Color,
                                          enabled As Boolean, visible As Boolean, toolTip As ToolTip)
    ''' <summary>
    ''' Set the Text Property of the specified radcheckbox
    ''' </summary>
    ''' <param name="l">Reference to the RadCheckbox</param>
    ''' <param name="text">The Text to be set</param>
    ''' <param name="font">The font to set(nothing is the default)</param>
    ''' <remarks></remarks>
    Public Sub SetLabelCheckBox(l As RadCheckBox, text As String, Optional font As Font = Nothing, Optional foreColor As Color = Nothing,
                        Optional enabled As Boolean = True, Optional visible As Boolean = True, Optional toolTip As ToolTip = Nothing)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetLabelCheckBoxDelegate(AddressOf SetLabelCheckBox), New Object() {l, text, font, foreColor, enabled, visible, toolTip})
        Else
            ' Same rules as SetLabel, applied to a RadCheckBox: the text doubles as the tooltip,
            ' and Enabled and Visible change only when they differ.
            If Not IsNothing(text) Then l.Text = text
            If Not IsNothing(toolTip) Then toolTip.SetToolTip(l, text)
            If Not IsNothing(font) Then l.Font = font
            If Not foreColor.IsEmpty Then l.ForeColor = foreColor
            If l.Enabled <> enabled Then l.Enabled = enabled
            If l.Visible <> visible Then l.Visible = visible
        End If
    End Sub

    Private Delegate Sub SetLabelElementDelegate(l As RadLabelElement, text As String, font As Font, foreColor As Color,
                                          enabled As Boolean, visible As Boolean, toolTipText As String)
    ''' <summary>
    ''' Set the Text Property of the specified radlabelelement
    ''' </summary>
    ''' <param name="l">Reference to the RadLabelElement</param>
    ''' <param name="text">The Text to be set</param>
    ''' <param name="font">The font to set(nothing is the default)</param>
    ''' <param name="foreColor">The forecolor to set(nothing is the default)</param>
    ''' <remarks></remarks>
    Public Sub SetLabelElement(l As RadLabelElement, text As String, Optional font As Font = Nothing, Optional foreColor As Color = Nothing,
                        Optional enabled As Boolean = True, Optional visible As Boolean = True, Optional toolTipText As String = "")
        On Error Resume Next
        ' There is no thread check; the element is changed on the calling thread.
        If Not IsNothing(text) Then l.Text = text
        If Not IsNothing(font) Then l.Font = font
        If Not foreColor.IsEmpty Then l.ForeColor = foreColor
        l.Enabled = enabled
        ' visible False maps to Hidden, which keeps the element's layout space, unlike
        ' SetMenuItem's Collapsed.
        If visible Then
            l.Visibility = ElementVisibility.Visible
        Else
            l.Visibility = ElementVisibility.Hidden
        End If
        ' ToolTipText is always written, so the default empty string replaces any existing tooltip
        ' text.
        l.ToolTipText = toolTipText
    End Sub

    Private Delegate Sub SetLabelColorsDelegate(l As RadLabel, foreColor As Color, backColor As Color)
    ''' <summary>
    ''' Set the Color Property of the specified radlabel
    ''' </summary>
    ''' <param name="l">Reference to the RadLabel</param>
    ''' <param name="foreColor">The Forecolor to be set</param>
    ''' <param name="backColor">The Backcolor to be set</param>
    ''' <remarks></remarks>
    Public Sub SetLabelColors(l As RadLabel, foreColor As Color, backColor As Color)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetLabelColorsDelegate(AddressOf SetLabelColors), New Object() {l, foreColor, backColor})
        Else
            If Not IsNothing(foreColor) Then l.ForeColor = foreColor
            If Not IsNothing(foreColor) Then l.BackColor = backColor
        End If
    End Sub


    Private Delegate Sub SetButtonDelegate(l As RadButton, text As String, enabled As Boolean, visible As Boolean,
    image As Image, height As Integer, width As Integer)
    ''' <summary>
    ''' Set the Button Property
    ''' </summary>
    ''' <param name="l">reference to the radbutton</param>
    ''' <param name="text">new value of the Text property</param>
    ''' <param name="enabled">new value of the Enabled property</param>
    ''' <param name="visible">new value of the Visible property</param>
    ''' <param name="image">new value of the Image property</param>
    ''' <param name="height">if <> -1 changes the height of the control</param>
    ''' <remarks></remarks>
    Public Sub SetButton(l As RadButton, Optional text As String = "", Optional enabled As Boolean = True, Optional visible As Boolean = True,
    Optional image As Image = Nothing, Optional height As Integer = -1, Optional width As Integer = -1)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetButtonDelegate(AddressOf SetButton), New Object() {l, text, enabled, visible, image, height, width})
        Else
            ' Empty text keeps the caption. Image is always written, so leaving it out removes the
            ' current image. A height or width of -1 keeps the size, but 0 is applied, unlike
            ' SetForm, which needs a value above 0.
            If Len(text) > 0 Then l.Text = text
            l.Enabled = enabled
            l.Visible = visible
            l.Image = image
            If height > -1 Then l.Height = height
            If width > -1 Then l.Width = width
        End If
    End Sub

    Private Delegate Sub SetButtonElementDelegate(l As RadButtonElement, text As String, enabled As Boolean, visible As Boolean,
image As Image, toolTipMessage As String)
    ''' <summary>
    ''' Set the ButtonElement Property
    ''' </summary>
    ''' <param name="l">reference to the radbuttonelement</param>
    ''' <param name="text">new value of the Text property</param>
    ''' <param name="enabled">new value of the Enabled property</param>
    ''' <param name="visible">new value of the Visible property</param>
    ''' <param name="image">new value of the Image property</param>
    ''' <remarks></remarks>
    Public Sub SetButtonElement(l As RadButtonElement, Optional text As String = "", Optional enabled As Boolean = True, Optional visible As Boolean = True,
Optional image As Image = Nothing, Optional toolTipMessage As String = "")
        On Error Resume Next
        ' No thread check. Empty text keeps the caption, and visible False maps to Hidden, as in
        ' SetLabelElement.
        If Len(text) > 0 Then l.Text = text
        l.Enabled = enabled
        If visible Then
            l.Visibility = ElementVisibility.Visible
        Else
            l.Visibility = ElementVisibility.Hidden
        End If

        ' The image is set through a RadButtonItem variable that holds the same element. Like
        ' ToolTipText, it is always written, so the defaults clear both.
        Dim b As RadButtonItem = l
        b.Image = image
        l.ToolTipText = toolTipMessage

    End Sub

    Private Delegate Sub SetCheckboxDelegate(l As RadCheckBox, text As String, visible As Boolean, enable As Boolean,
    checked As Boolean)
    ''' <summary>
    ''' Set the RadCheckbox Property
    ''' </summary>
    ''' <param name="l">reference to the radcheckbox</param>
    ''' <param name="text">new value of the Text property</param>
    ''' <param name="checked">new value of the Checked property</param>
    ''' <param name="visible">new value of the Visible property</param>
    ''' <param name="enable">new value of the Enable property</param>
    ''' <remarks></remarks>
    Public Sub SetCheckbox(l As RadCheckBox, Optional text As String = "", Optional visible As Boolean = True,
    Optional enable As Boolean = True, Optional checked As Boolean = False)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetCheckboxDelegate(AddressOf SetCheckbox), New Object() {l, text, visible, enable, checked})
        Else
            If Len(text) > 0 Then l.Text = text
            l.Visible = visible
            l.Enabled = enable
            ' Checked is always written and defaults to False, so a call that leaves it out
            ' unchecks the box.
            l.Checked = checked
        End If
    End Sub

    Private Delegate Sub SetRadioButtonDelegate(l As RadRadioButton, text As String, visible As Boolean, enable As Boolean,
    checked As Boolean)
    ''' <summary>
    ''' Set the RadRadioButton Property
    ''' </summary>
    ''' <param name="l">reference to the RadRadioButton</param>
    ''' <param name="text">new value of the Text property</param>
    ''' <param name="checked">new value of the Checked property</param>
    ''' <param name="visible">new value of the Visible property</param>
    ''' <param name="enable">new value of the Enable property</param>
    ''' <remarks></remarks>
    Public Sub SetRadioButton(l As RadRadioButton, Optional text As String = "", Optional visible As Boolean = True,
    Optional enable As Boolean = True, Optional checked As Boolean = False)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetRadioButtonDelegate(AddressOf SetRadioButton), New Object() {l, text, visible, enable, checked})
        Else
            If Len(text) > 0 Then l.Text = text
            l.Visible = visible
            l.Enabled = enable
            ' The boolean becomes CheckState Checked or Unchecked; the text, visibility and
            ' enabled rules match SetCheckbox.
            If checked Then l.CheckState = CheckState.Checked Else l.CheckState = CheckState.Unchecked
        End If
    End Sub


    Private Delegate Sub SetProgressBarDelegate(l As RadProgressBar, text As String, visible As Boolean, enabled As Boolean,
    min As Long, current As Long, max As Long)
    ''' <summary>
    ''' Set the ProgressBar/StatusBar Property
    ''' </summary>
    ''' <param name="l">reference to the RadProgressBar</param>
    ''' <param name="text">new value of the Text property</param>
    ''' <param name="min">new value of the Min property</param>
    ''' <param name="current">new value of the Value1 property</param>
    ''' <param name="max">new value of the Max property</param>
    ''' <param name="visible">new value of the Visible property</param>
    ''' <param name="enabled">new value of the Enabled property</param>
    ''' <remarks></remarks>
    Public Sub SetProgressBar(l As RadProgressBar, text As String, visible As Boolean, enabled As Boolean,
    min As Long, current As Long, max As Long)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetProgressBarDelegate(AddressOf SetProgressBar), New Object() {l, text, visible, enabled, min, current, max})
        Else
            ' The order is Enabled and Visible, then Minimum before Maximum, then the value, which
            ' is clamped into the new range.
            l.Enabled = enabled
            l.Visible = visible
            ' Each of min, max and current that is at or above Integer.MaxValue is divided by 1000
            ' and rounded by CInt, so it fits; e.g. 5,000,000,000 becomes 5,000,000. Smaller
            ' values are kept as they are.
            If min >= Integer.MaxValue Then min = CInt(min / 1000)
            l.Minimum = min
            If max >= Integer.MaxValue Then max = CInt(max / 1000)
            l.Maximum = max

            If current >= Integer.MaxValue Then current = CInt(current / 1000)
            ' Clamped against the Minimum and Maximum just set, so current 250 with Min 0 and Max
            ' 200 is shown as 200.
            If current < l.Minimum Then current = l.Minimum
            If current > l.Maximum Then current = l.Maximum
            l.Value1 = current
            ' The placeholder $[percent] becomes Value1 minus Minimum divided by one hundredth of the range,
            ' rounded to a whole number. Example: Min 0, Max 200, current 50 gives 200/100 = 2,
            ' then 50/2 = 25, so the text shows "25%". A zero range gives "0%".
            If text.ToLower.Contains("$[percent]") Then
                If (l.Maximum - l.Minimum) / 100 > 0 Then
                    text = Replace(text, "$[percent]", FormatNumber((l.Value1 - l.Minimum) / ((l.Maximum - l.Minimum) / 100), 0) & "%")
                Else
                    text = Replace(text, "$[percent]", "0%")
                End If
            End If


            ' The text is shown only on a bar taller than 20; at 20 or less the bar's text is
            ' cleared.
            If l.Height > 20 Then
                l.Text = text
            Else
                l.Text = String.Empty
            End If
        End If
    End Sub

    Private Delegate Sub SetPanelDelegate(l As RadPanel, visible As Boolean, enabled As Boolean,
    dockStyle As MyDockStyle, clearControls As Boolean, addControl As System.Windows.Forms.Control)
    Public Sub SetPanel(l As RadPanel, Optional visible As Boolean = True, Optional enabled As Boolean = True,
    Optional dockStyle As MyDockStyle = MyDockStyle.ignore, Optional clearControls As Boolean = False, Optional addControl As System.Windows.Forms.Control = Nothing)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetPanelDelegate(AddressOf SetPanel), New Object() {l, visible, enabled, dockStyle, clearControls, addControl})
        Else
            l.Enabled = enabled
            l.Visible = visible
            ' The steps run clear, add, then dock. Dock is written only when dockStyle is not
            ' ignore (the default) and differs from the current Dock.
            If clearControls Then l.Controls.Clear()
            If Not IsNothing(addControl) Then l.Controls.Add(addControl)
            If dockStyle <> MyDockStyle.ignore Then
                Dim t As System.Windows.Forms.DockStyle = ToDockStyle(dockStyle)
                If l.Dock <> t Then l.Dock = t
            End If
        End If
    End Sub

    Private Delegate Sub SetSplitContainerDelegate(l As RadSplitContainer, visible As Boolean, enabled As Boolean,
    dockStyle As MyDockStyle, clearSplitPanels As Boolean, removeSplitPanel As SplitPanel, addSplitPanel As SplitPanel)
    Public Sub SetSplitContainer(l As RadSplitContainer, visible As Boolean, enabled As Boolean,
    Optional dockStyle As MyDockStyle = MyDockStyle.ignore, Optional clearSplitPanels As Boolean = False,
    Optional removeSplitPanel As SplitPanel = Nothing, Optional addSplitPanel As SplitPanel = Nothing)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetSplitContainerDelegate(AddressOf SetSplitContainer), New Object() {l, visible, enabled, dockStyle, clearSplitPanels, removeSplitPanel, addSplitPanel})
        Else
            l.Enabled = enabled
            l.Visible = visible
            ' Dock is written whenever dockStyle is not ignore. The panel changes then run clear,
            ' remove, add, so clear plus addSplitPanel leaves that panel alone in the container.
            If dockStyle <> MyDockStyle.ignore Then
                l.Dock = ToDockStyle(dockStyle)
            End If
            If clearSplitPanels Then l.SplitPanels.Clear()
            If Not IsNothing(removeSplitPanel) Then l.SplitPanels.Remove(removeSplitPanel)
            If Not IsNothing(addSplitPanel) Then l.SplitPanels.Add(addSplitPanel)

        End If
    End Sub

    Private Delegate Sub SetCollapsiblePanelDelegate(l As RadCollapsiblePanel, headerText As String, dock As MyDockStyle,
    bgColor As Color, width As Integer, height As Integer)
    Public Sub SetCollapsiblePanel(l As RadCollapsiblePanel, Optional headerText As String = "", Optional dock As MyDockStyle = MyDockStyle.none,
    Optional bgColor As Color = Nothing, Optional width As Integer = -1, Optional height As Integer = -1)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetCollapsiblePanelDelegate(AddressOf SetCollapsiblePanel), New Object() {l, headerText, dock, bgColor, width, height})
        Else
            ' dock defaults to none, not ignore, so a call that leaves it out sets Dock to None;
            ' pass MyDockStyle.ignore to keep the dock. Empty header text, Color.Empty and sizes
            ' of 0 or less keep their current values.
            If Len(headerText) > 0 Then l.HeaderText = headerText
            If dock <> MyDockStyle.ignore Then l.Dock = ToDockStyle(dock)
            If Not bgColor.IsEmpty Then l.BackColor = bgColor
            If width > 0 Then l.Width = width
            If height > 0 Then l.Height = height
        End If
    End Sub


    Private Delegate Sub SetGroupBoxDelegate(l As RadGroupBox, headerText As String, headerImage As Image, visible As Boolean, enabled As Boolean)
    Public Sub SetGroupBox(l As RadGroupBox, Optional headerText As String = "", Optional headerImage As Image = Nothing,
             Optional visible As Boolean = True, Optional enabled As Boolean = True)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetGroupBoxDelegate(AddressOf SetGroupBox), New Object() {l, headerText, headerImage, visible, enabled})
        Else
            ' Empty header text and a Nothing image keep their values; Enabled and Visible are
            ' always written.
            If Len(headerText) > 0 Then l.HeaderText = headerText
            If Not IsNothing(headerImage) Then l.HeaderImage = headerImage
            l.Enabled = enabled
            l.Visible = visible
        End If
    End Sub


    Private Delegate Sub SetPageViewDelegate(l As RadPageView, visible As Boolean, enabled As Boolean, selectedPage As RadPageViewPage)
    Public Sub SetPageView(l As RadPageView, Optional visible As Boolean = True, Optional enabled As Boolean = True, Optional selectedPage As RadPageViewPage = Nothing)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetPageViewDelegate(AddressOf SetPageView), New Object() {l, visible, enabled, selectedPage})
        Else
            l.Enabled = enabled
            l.Visible = visible
            ' Nothing keeps the selected page; Update and Refresh then repaint the view.
            If Not IsNothing(selectedPage) Then l.SelectedPage = selectedPage
            l.Update()
            l.Refresh()
        End If
    End Sub


    Private Delegate Sub SetPageViewPageDelegate(l As RadPageViewPage, headerText As String, headerImage As Image, visible As Boolean, enabled As Boolean)
    Public Sub SetPageViewPage(l As RadPageViewPage, Optional headerText As String = "", Optional headerImage As Image = Nothing,
             Optional visible As Boolean = True, Optional enabled As Boolean = True)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetPageViewPageDelegate(AddressOf SetPageViewPage), New Object() {l, headerText, headerImage, visible, enabled})
        Else
            ' A non-empty header sets both Text and Title of the page.
            If Len(headerText) > 0 Then
                l.Text = headerText
                l.Title = headerText
            End If
            If Not IsNothing(headerImage) Then l.Image = headerImage
            l.Enabled = enabled
            l.Visible = visible
        End If
    End Sub

    <Obsolete("Use SetPageViewPage(pageViewPage, text, image, visible, enabled) instead.")>
    Public Sub SetPageViewPage(l As RadPageViewPage, visible As Boolean, enabled As Boolean, Optional text As String = "", Optional image As Bitmap = Nothing)
        ' Forwards to the overload above with the arguments reordered; a Bitmap is passed on as an
        ' Image.
        SetPageViewPage(l, text, image, visible, enabled)
    End Sub

    Private Delegate Sub SetDockWindowDelegate(l As DockWindow, visible As Boolean, enabled As Boolean, autohide As TriState)
    Public Sub SetDockWindow(l As DockWindow, visible As Boolean, enabled As Boolean, Optional autohide As TriState = TriState.UseDefault)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetDockWindowDelegate(AddressOf SetDockWindow), New Object() {l, visible, enabled, autohide})
        Else
            l.Enabled = enabled
            l.Visible = visible
            ' Auto-hide is considered only when autohide is not UseDefault and the window's
            ' runtime type is exactly ToolWindow. Only TriState.True calls AutoHide.
            If autohide <> TriState.UseDefault AndAlso l.GetType Is GetType(ToolWindow) Then
                If autohide = TriState.True Then
                    CType(l, ToolWindow).AutoHide()
                Else
                End If
            End If
        End If
    End Sub

    Private Delegate Sub ShowDockWindowDelegate(l As DockWindow)
    Public Sub ShowDockWindow(l As DockWindow)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New ShowDockWindowDelegate(AddressOf ShowDockWindow), New Object() {l})
        Else
            ' Show and, below, Hide are called on the window itself after marshalling.
            l.Show()
        End If
    End Sub

    Private Delegate Sub HideDockWindowDelegate(l As DockWindow)
    Public Sub HideDockWindow(l As DockWindow)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New HideDockWindowDelegate(AddressOf HideDockWindow), New Object() {l})
        Else
            l.Hide()
        End If
    End Sub


    Private Delegate Sub SetDockDocumentDelegate(l As DocumentWindow, visible As Boolean, enabled As Boolean)
    Public Sub SetDockDocument(l As DocumentWindow, visible As Boolean, enabled As Boolean)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetDockDocumentDelegate(AddressOf SetDockDocument), New Object() {l, visible, enabled})
        Else
            ' Enabled and Visible are both written on every call.
            l.Enabled = enabled
            l.Visible = visible
        End If
    End Sub

    Private Delegate Sub SetGridViewDelegate(l As RadGridView, visible As Boolean, enabled As Boolean, datasource As Object, selectedRow As GridViewRowInfo, scrollIntoView As Boolean, scrollIntoViewIndexShift As Integer)
    Public Sub SetGridView(l As RadGridView, visible As Boolean, enabled As Boolean, Optional datasource As Object = Nothing, Optional selectedRow As GridViewRowInfo = Nothing, Optional scrollIntoView As Boolean = True, Optional scrollIntoViewIndexShift As Integer = 0)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetGridViewDelegate(AddressOf SetGridView), New Object() {l, visible, enabled, datasource, selectedRow, scrollIntoView, scrollIntoViewIndexShift})
        Else
            ' A given DataSource is bound first, so any row selection below happens after binding.
            If Not IsNothing(datasource) Then l.DataSource = datasource
            l.Enabled = enabled
            l.Visible = visible
            If Not IsNothing(selectedRow) Then
                ' Called directly, because this branch already runs on the grid's thread.
                SetGridViewRowInfo(selectedRow, True)
                If scrollIntoView Then
                    ' A negative shift turns scrolling off. Otherwise the grid scrolls to the row
                    ' shift places above the selection, or to the selection itself when its index
                    ' is not greater than the shift, capped at the last row. Example: index 10
                    ' with shift 3 scrolls to row 7; index 2 with shift 3 scrolls to row 2.
                    If scrollIntoViewIndexShift >= 0 Then
                        Dim i As Integer = selectedRow.Index
                        If selectedRow.Index > scrollIntoViewIndexShift Then i = selectedRow.Index - scrollIntoViewIndexShift
                        If i >= l.RowCount Then i = l.RowCount - 1
                        l.TableElement.ScrollToRow(i)
                    End If
                End If
            End If
        End If
    End Sub

    Private Delegate Sub SetGridViewRowInfoDelegate(l As GridViewRowInfo, selected As Boolean)
    ''' <summary>
    ''' Set the value of the property IsSelected
    ''' </summary>
    ''' <param name="l">Reference to the GridViewRowInfo object</param>
    ''' <param name="selected">true | false</param>
    ''' <remarks></remarks>
    Public Sub SetGridViewRowInfo(l As GridViewRowInfo, selected As Boolean)
        On Error Resume Next
        ' There is no thread check here; SetGridView calls this from its UI-thread branch.
        l.IsSelected = selected
    End Sub

    Private Delegate Sub SetGridViewColumnDelegate(l As GridViewColumn, parentGrid As RadGridView, headerText As String, visible As Boolean, enabled As Boolean, headerImage As Image, width As Integer)
    ''' <summary>
    ''' Set HeaderText, HeaderImage, Width and Visible properties of the column
    ''' </summary>
    ''' <param name="l">A reference to the GridViewColumn</param>
    ''' <param name="parentGrid">A reference to the parent grid where the GridViewColumn belongs</param>
    ''' <param name="visible">true | false</param>
    ''' <param name="width">Width of the gridviewcolumn</param>
    ''' <param name="enabled">true | false</param>
    ''' <remarks></remarks>
    Public Sub SetGridViewColumn(l As GridViewColumn, parentGrid As RadGridView, Optional headerText As String = "", Optional visible As Boolean = True, Optional enabled As Boolean = True, Optional headerImage As Image = Nothing, Optional width As Integer = -1)
        On Error Resume Next
        ' A column is not a control, so the parent grid supplies the thread. Empty header text, a
        ' Nothing image and a width of 0 or less keep their current values; IsVisible is always
        ' written.
        If parentGrid.InvokeRequired Then
            parentGrid.Invoke(New SetGridViewColumnDelegate(AddressOf SetGridViewColumn), New Object() {l, parentGrid, headerText, visible, enabled, headerImage, width})
        Else
            If Len(headerText) > 0 Then l.HeaderText = headerText
            If Not IsNothing(headerImage) Then l.HeaderImage = headerImage
            If width > 0 Then l.Width = width
            l.IsVisible = visible
        End If
    End Sub


    ''' <summary>
    ''' Returns the Expanded in the TreeNode as a collection of RadTreeNode
    ''' needed for the SetTreeViewExpandedNodes sub procedure
    ''' </summary>
    ''' <returns>A list of expanded RadTreeNodes in a RadTreeView</returns>
    ''' <remarks></remarks>
    Public Function GetTreeViewExpandedNodes(l As RadTreeView) As List(Of RadTreeNode)
        Dim listOfExpandedNodes As New List(Of RadTreeNode)
        ' Only root nodes are walked here; SaveExpandedStates descends from each of them.
        For Each node As RadTreeNode In l.Nodes
            SaveExpandedStates(node, listOfExpandedNodes)
        Next

        ' The list is in depth-first order, with each expanded node placed before its expanded
        ' descendants.
        Return listOfExpandedNodes
    End Function

    ''' <summary>
    ''' Recursively save all the expanded nodes of a specified treenode into a generic list of treenodes
    ''' </summary>
    ''' <param name="nodeToSave">The treenode to save recursively child nodes</param>
    ''' <param name="listOfExpandedNodes">The list where to store the treenodes to be preserved to do the collapse/expand operations</param>
    ''' <remarks>This operation is not critical because is used to manipulate the intrinsic performance to avoid all the widget methods's calls</remarks>
    Private Sub SaveExpandedStates(nodeToSave As RadTreeNode, ByRef listOfExpandedNodes As List(Of RadTreeNode))
        ' The list is passed ByRef, so a Nothing list is replaced by a new one that the caller
        ' then sees.
        If IsNothing(listOfExpandedNodes) Then listOfExpandedNodes = New List(Of RadTreeNode)

        If nodeToSave IsNot Nothing Then
            ' Only expanded nodes are recorded, and only their children are visited, so an
            ' expanded node under a collapsed parent is not saved. The Contains check keeps a node
            ' from being listed twice.
            If nodeToSave.Expanded Then
                If Not listOfExpandedNodes.Contains(nodeToSave) Then listOfExpandedNodes.Add(nodeToSave)
                For Each childnode As RadTreeNode In nodeToSave.Nodes
                    SaveExpandedStates(childnode, listOfExpandedNodes)
                Next
            End If
        End If
    End Sub

    Private Delegate Sub SetTreeViewExpandedNodesDelegate(l As RadTreeView, ByRef listOfExpandedNodes As List(Of RadTreeNode))
    ''' <summary>
    ''' Recursively expand nodes of the tree to the level of the nodes already stored in a collection of RadTreeNode named listOfExpandedNodes
    ''' </summary>
    ''' <remarks>
    ''' It accepts the listOfExpandedNodes as input in order to have the possibility to
    ''' override the internal RadTreeView collection populated with GetTreeViewExpandedNodes()
    ''' </remarks>
    Public Sub SetTreeViewExpandedNodes(l As RadTreeView, ByRef listOfExpandedNodes As List(Of RadTreeNode))
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetTreeViewExpandedNodesDelegate(AddressOf SetTreeViewExpandedNodes), New Object() {l, listOfExpandedNodes})
        Else
            ' Every root is passed to RestoreExpandedStates, which only ever sets Expanded to
            ' True; nodes missing from the list keep their current state.
            For Each node As RadTreeNode In l.Nodes
                RestoreExpandedStates(node, listOfExpandedNodes)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Recursively checks if the node is present in the listOfExpandedNodes based on the node's key and assign the Expanded to the node
    ''' Then check the childnodes until all child nodes are checked and eventually expanded
    ''' </summary>
    ''' <param name="nodeToRestore">A RadTreeNode which should be presented as expanded</param>
    ''' <param name="listOfExpandedNodes">A list of RadTreeNode which tells the sub routine which node should be expanded</param>
    ''' <remarks></remarks>
    Private Sub RestoreExpandedStates(nodeToRestore As RadTreeNode, listOfExpandedNodes As List(Of RadTreeNode))
        If nodeToRestore IsNot Nothing Then
            ' Membership is tested with List.Contains, so a node matches only if it equals a
            ' stored node under RadTreeNode's equality. Children are visited whether or not their
            ' parent matched.
            If listOfExpandedNodes.Contains(nodeToRestore) Then nodeToRestore.Expanded = True
        End If

        For Each childnode As RadTreeNode In nodeToRestore.Nodes
            RestoreExpandedStates(childnode, listOfExpandedNodes)
        Next
    End Sub

    Private Delegate Sub SetTreeViewSuspendsDelegate(l As RadTreeView, suspendLayout As Boolean, suspendUpdate As Boolean, refresh As Boolean)
    Public Sub SetTreeViewSuspends(l As RadTreeView, suspendLayout As Boolean, suspendUpdate As Boolean, Optional refresh As Boolean = True)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetTreeViewSuspendsDelegate(AddressOf SetTreeViewSuspends), New Object() {l, suspendLayout, suspendUpdate, refresh})
        Else
            ' Each flag picks suspend or resume on its own, so one call can suspend layout while
            ' resuming updates.
            If suspendLayout Then l.SuspendLayout() Else l.ResumeLayout()
            If suspendUpdate Then l.SuspendUpdate() Else l.ResumeUpdate()
            ' Refresh runs after both changes when refresh is True, which is the default.
            If refresh Then l.Refresh()
        End If
    End Sub

    Private Delegate Sub SetTreeViewDelegate(l As RadTreeView, visible As Boolean, enabled As Boolean, datasource As Object, refresh As Boolean)
    ''' <summary>
    ''' Set Visible and Enabled properties and if needed reload the Datasource
    ''' </summary>
    ''' <param name="l">a reference to the RadTreeView</param>
    ''' <param name="visible">true | false</param>
    ''' <param name="enabled">true | false</param>
    ''' <param name="datasource">The datasource of the treeview to be set as obtained from the DAO, for example, to avoid to set it each time when the treeview is allocated/reloaded</param>
    ''' <remarks></remarks>
    Public Sub SetTreeView(l As RadTreeView, visible As Boolean, enabled As Boolean, datasource As Object, Optional refresh As Boolean = True)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetTreeViewDelegate(AddressOf SetTreeView), New Object() {l, visible, enabled, datasource, refresh})
        Else
            ' DataSource is assigned on every call, so Nothing also replaces the current binding,
            ' unlike UpdateGridView and SetGridView.
            l.DataSource = datasource
            l.Enabled = enabled
            l.Visible = visible
            If refresh Then l.Refresh()
        End If
    End Sub

    Private Delegate Sub SetTreeViewExpandCollapseDelegate(l As RadTreeView, state As eEpandCollapseState, refresh As Boolean, expandedNodes As RadTreeNodeCollection)
    Public Sub SetTreeViewExpandCollapse(l As RadTreeView, state As eEpandCollapseState, Optional refresh As Boolean = True, Optional expandedNodes As RadTreeNodeCollection = Nothing)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetTreeViewExpandCollapseDelegate(AddressOf SetTreeViewExpandCollapse), New Object() {l, state, refresh, expandedNodes})
        Else
            ' collapsed collapses every node; any other state passes expandedNodes to ExpandAll.
            If state = eEpandCollapseState.collapsed Then
                l.CollapseAll()
            Else
                l.ExpandAll(expandedNodes)
            End If

            ' The optional Refresh runs after either branch.
            If refresh Then l.Refresh()
        End If
    End Sub

    Private Delegate Sub ExpandTreeViewNodeDelegate(l As RadTreeView, node As RadTreeNode)
    Public Sub ExpandTreeViewNode(l As RadTreeView, Optional node As RadTreeNode = Nothing)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New ExpandTreeViewNodeDelegate(AddressOf ExpandTreeViewNode), New Object() {l, node})
        Else
            ' A given node is expanded alone; with no node the whole tree is expanded.
            If Not IsNothing(node) Then
                node.Expanded = True
            Else
                l.ExpandAll()
            End If
        End If
    End Sub

    Private Delegate Sub ClearTreeViewDelegate(l As RadTreeView, node As RadTreeNode)
    Public Sub ClearTreeView(l As RadTreeView, Optional node As RadTreeNode = Nothing)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New ClearTreeViewDelegate(AddressOf ClearTreeView), New Object() {l, node})
        Else
            ' A given node loses its children; with no node, every root node is removed.
            If Not IsNothing(node) Then
                node.Nodes.Clear()
            Else
                l.Nodes.Clear()
            End If
        End If
    End Sub

    Private Delegate Sub SetTreeViewUpdateDelegate(l As RadTreeView, update As Boolean, doRefresh As Boolean, visible As Boolean, enabled As Boolean)
    ''' <summary>
    ''' Set Visible and Enabled properties and suspend or resume the updates of the treeview
    ''' </summary>
    ''' <param name="l">a reference to the RadTreeView</param>
    ''' <param name="update">true | false</param>
    ''' <param name="doRefresh">true | false</param>
    ''' <remarks></remarks>
    Public Sub SetTreeViewUpdate(l As RadTreeView, update As Boolean, doRefresh As Boolean, visible As Boolean, enabled As Boolean)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetTreeViewUpdateDelegate(AddressOf SetTreeViewUpdate), New Object() {l, update, doRefresh, visible, enabled})
        Else
            l.Visible = visible
            l.Enabled = enabled

            ' update False suspends in three steps: layout, updates, then BeginUpdate. update True
            ' ends them with EndUpdate, ResumeLayout and ResumeUpdate, so calls should come in
            ' pairs, False before True.
            If Not update Then
                l.SuspendLayout()
                l.SuspendUpdate()
                l.BeginUpdate()
            Else
                l.EndUpdate()
                l.ResumeLayout()
                l.ResumeUpdate()
            End If
            ' The optional Refresh runs after either branch, and Visible and Enabled were already
            ' written above.
            If doRefresh Then l.Refresh()
        End If
    End Sub

    Private Delegate Sub SetTreeViewCheckboxesDelegate(l As RadTreeView, visible As Boolean)
    Public Sub SetTreeViewCheckboxes(l As RadTreeView, visible As Boolean)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetTreeViewCheckboxesDelegate(AddressOf SetTreeViewCheckboxes), New Object() {l, visible})
        Else
            l.CheckBoxes = visible
        End If
    End Sub

    Private Delegate Sub SetTreeViewNodesDelegate(l As RadTreeView, nodeToAdd As RadTreeNode, parentNode As RadTreeNode)
    Public Sub SetTreeViewNodes(l As RadTreeView, nodeToAdd As RadTreeNode, Optional parentNode As RadTreeNode = Nothing)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetTreeViewNodesDelegate(AddressOf SetTreeViewNodes), New Object() {l, nodeToAdd, parentNode})
        Else
            ' A Nothing nodeToAdd means clear: the children of parentNode are removed, or the
            ' tree's roots when parentNode is also Nothing. A given node is appended under
            ' parentNode, or at the root when no parent is given.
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

    Private Delegate Sub SetTreeViewNodesRangeDelegate(l As RadTreeView, nodesToAdd As IEnumerable(Of RadTreeNode), parentNode As RadTreeNode)
    Public Sub SetTreeViewNodesRange(l As RadTreeView, nodesToAdd As IEnumerable(Of RadTreeNode), Optional parentNode As RadTreeNode = Nothing)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetTreeViewNodesRangeDelegate(AddressOf SetTreeViewNodesRange), New Object() {l, nodesToAdd, parentNode})
        Else
            ' Same rule as SetTreeViewNodes with a sequence: Nothing clears, otherwise AddRange
            ' appends every node to parentNode or to the roots.
            If Not IsNothing(nodesToAdd) Then
                If IsNothing(parentNode) Then
                    l.Nodes.AddRange(nodesToAdd)
                Else
                    parentNode.Nodes.AddRange(nodesToAdd)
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


    Private Delegate Sub SetTreeNodeVisibleAndBackgroundDelegate(l As RadTreeNode, visible As Boolean, backgroundcolor As Color)
    Public Sub SetTreeNodeVisibleAndBackground(l As RadTreeNode, visible As Boolean, backgroundcolor As Color)
        On Error Resume Next
        ' Marshals through the node's tree when it is attached; a detached node is changed on the
        ' calling thread. Visible and BackColor are written only when they differ.
        If Not IsNothing(l.TreeView) AndAlso l.TreeView.InvokeRequired Then
            l.TreeView.Invoke(New SetTreeNodeVisibleAndBackgroundDelegate(AddressOf SetTreeNodeVisibleAndBackground), New Object() {l, visible, backgroundcolor})
        Else
            With l
                If .Visible <> visible Then .Visible = visible
                If .BackColor <> backgroundcolor Then .BackColor = backgroundcolor
            End With
        End If
    End Sub


End Module

End Namespace
