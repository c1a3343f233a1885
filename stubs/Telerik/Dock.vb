' Stand-in for Telerik UI for WinForms: RadDock with its document container, dock windows and context menu service. Documents are TabPages in a TabControl; the user switches them by their tabs and closes them through the tab's context menu or a middle click.
Imports System.Xml.Linq
Imports Telerik.WinControls

Namespace Telerik.WinControls.UI.Docking

    Public Enum DockPosition
        Left
        Top
        Right
        Bottom
        Fill
    End Enum

    Public Enum DockType
        ToolWindow
        Document
    End Enum

    Public Enum ContextMenuType
        DockWindow
    End Enum

    Public Class DockWindowEventArgs
        Inherits EventArgs
    End Class

    Public Class DockWindowCancelEventArgs
        Inherits CancelEventArgs
    End Class

    Public Class SelectedTabChangedEventArgs
        Inherits EventArgs
    End Class

    Public Class ContextMenuDisplayingEventArgs
        Inherits CancelEventArgs
        Public Sub New(menuType As ContextMenuType, window As DockWindow, items As List(Of RadMenuItemBase))
            Me.MenuType = menuType
            DockWindow = window
            MenuItems = items
        End Sub
        Public ReadOnly Property MenuType As ContextMenuType
        Public ReadOnly Property DockWindow As DockWindow
        Public ReadOnly Property MenuItems As List(Of RadMenuItemBase)
    End Class

    Public Class ContextMenuItemClickEventArgs
        Inherits EventArgs
        Public Sub New(item As RadMenuItemBase)
            Me.Item = item
        End Sub
        Public ReadOnly Property Item As RadMenuItemBase
        Public Property Handled As Boolean
    End Class

    Public Class ContextMenuService
        Public Event ContextMenuDisplaying(sender As Object, e As ContextMenuDisplayingEventArgs)
        Public Event ContextMenuItemClicked(sender As Object, e As ContextMenuItemClickEventArgs)
        Friend Sub OnDisplaying(e As ContextMenuDisplayingEventArgs)
            RaiseEvent ContextMenuDisplaying(Me, e)
        End Sub
        Friend Sub OnItemClicked(e As ContextMenuItemClickEventArgs)
            RaiseEvent ContextMenuItemClicked(Me, e)
        End Sub
    End Class

    ''' <summary>The tab strip that shows dock windows as tabs.</summary>
    Public Class DockTabStrip
        Inherits TabControl
        Public ReadOnly Property TabPanels As List(Of DockWindow)
            Get
                Return TabPages.OfType(Of DockWindow)().ToList()
            End Get
        End Property
        Friend Sub ApplyImage(w As DockWindow)
            If w.Image Is Nothing Then Return
            If ImageList Is Nothing Then ImageList = New ImageList With {.ImageSize = New Size(16, 16), .ColorDepth = ColorDepth.Depth32Bit}
            Dim key = "w" & w.GetHashCode().ToString()
            ImageList.Images.RemoveByKey(key)
            ImageList.Images.Add(key, w.Image)
            w.ImageKey = key
        End Sub
        Private Function TabAt(p As Point) As DockWindow
            For i = 0 To TabCount - 1
                If GetTabRect(i).Contains(p) Then Return TryCast(TabPages(i), DockWindow)
            Next
            Return Nothing
        End Function
        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            Dim w = TabAt(e.Location)
            If w Is Nothing OrElse w.DockManager Is Nothing Then Return
            If e.Button = MouseButtons.Middle Then w.Close()
            If e.Button = MouseButtons.Right Then w.DockManager.ShowContextMenu(w, Me, e.Location)
        End Sub
    End Class

    Public Class DocumentTabStrip
        Inherits DockTabStrip
    End Class

    Public Class ToolTabStrip
        Inherits DockTabStrip
    End Class

    ''' <summary>A window of the dock, shown as one tab page.</summary>
    Public Class DockWindow
        Inherits TabPage
        Private _image As Image
        Public Sub New()
        End Sub
        Public Sub New(text As String)
            MyBase.New(text)
        End Sub
        Public Property DockManager As RadDock
        Public Property IsPinned As Boolean
        Public ReadOnly Property TabStripItem As New RadElement
        Public Overridable ReadOnly Property DockType As DockType
            Get
                Return DockType.Document
            End Get
        End Property
        ''' <summary>Windows of this stand-in are always in the dock's tab strip, never floating.</summary>
        Public ReadOnly Property IsInFloatingMode As Boolean
            Get
                Return False
            End Get
        End Property
        Public ReadOnly Property DockTabStrip As DockTabStrip
            Get
                Return TryCast(Parent, DockTabStrip)
            End Get
        End Property
        Public ReadOnly Property TabPanel As DockWindow
            Get
                Return Me
            End Get
        End Property
        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value
                If DockTabStrip IsNot Nothing Then DockTabStrip.ApplyImage(Me)
            End Set
        End Property
        ''' <summary>Puts the window (back) into the dock's tab strip.</summary>
        Public Shadows Sub Show()
            If DockManager IsNot Nothing AndAlso Parent Is Nothing Then DockManager.Attach(Me)
            MyBase.Show()
        End Sub
        ''' <summary>Takes the tab out of the strip; the dock keeps the window.</summary>
        Public Shadows Sub Hide()
            If DockTabStrip IsNot Nothing Then DockTabStrip.Select() : DockTabStrip.TabPages.Remove(Me) ' Focus leaves the page first: Mono's TabControl read a stale SelectedIndex when the focused page went
        End Sub
        Public Shadows Sub [Select]()
            If DockManager IsNot Nothing Then DockManager.ActivateWindow(Me) Else MyBase.Select()
        End Sub
        ''' <summary>Removes the window from the dock and disposes it.</summary>
        Public Sub Close()
            If DockManager IsNot Nothing Then DockManager.Remove(Me)
            If DockTabStrip IsNot Nothing Then DockTabStrip.Select() : DockTabStrip.TabPages.Remove(Me)
            Dispose()
        End Sub
    End Class

    Public Class DocumentWindow
        Inherits DockWindow
        Public Sub New()
        End Sub
        Public Sub New(text As String)
            MyBase.New(text)
        End Sub
    End Class

    Public Class ToolWindow
        Inherits DockWindow
        Public Overrides ReadOnly Property DockType As DockType
            Get
                Return DockType.ToolWindow
            End Get
        End Property
        ''' <summary>This stand-in has no auto-hide edge: the window is hidden.</summary>
        Public Sub AutoHide()
            Hide()
        End Sub
    End Class

    ''' <summary>Holds the tab strip in which the dock shows its documents.</summary>
    Public Class DocumentContainer
        Inherits Panel
        Implements ISupportInitialize
        Public Sub New()
            Strip.Dock = DockStyle.Fill
            Controls.Add(Strip)
        End Sub
        Friend ReadOnly Property Strip As New DocumentTabStrip
        Public Property DockManager As RadDock
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class DocumentManager
        Private ReadOnly owner As RadDock
        Friend Sub New(owner As RadDock)
            Me.owner = owner
        End Sub
        Public ReadOnly Property DocumentArray As DockWindow()
            Get
                Return owner.DockWindows.ToArray()
            End Get
        End Property
    End Class

    Public Class RadDock
        Inherits Panel
        Implements ISupportInitialize
        Private ReadOnly windows As New List(Of DockWindow)
        Private ReadOnly menuService As New ContextMenuService
        Private docContainer As DocumentContainer

        Public Sub New()
            DocumentManager = New DocumentManager(Me)
        End Sub
        Public ReadOnly Property DocumentManager As DocumentManager
        Public ReadOnly Property DockWindows As List(Of DockWindow)
            Get
                Return New List(Of DockWindow)(windows)
            End Get
        End Property
        Public Overloads Function GetService(Of T As Class)() As T
            ' Only ContextMenuService, or a type it derives from, resolves in this stub, and any
            ' other service type gives Nothing; Telerik's RadDock also serves other services, such
            ' as its drag-and-drop service.
            Return TryCast(menuService, T)
        End Function

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            If TypeOf e.Control Is DocumentContainer AndAlso docContainer Is Nothing Then
                docContainer = CType(e.Control, DocumentContainer)
                docContainer.DockManager = Me
                docContainer.Dock = DockStyle.Fill
            End If
        End Sub

        Private Function MainStrip() As DocumentTabStrip
            If docContainer Is Nothing Then Controls.Add(New DocumentContainer)
            Return docContainer.Strip
        End Function

        Friend Sub Attach(w As DockWindow)
            Dim strip = MainStrip()
            If Not strip.TabPages.Contains(w) Then strip.TabPages.Add(w)
            strip.ApplyImage(w)
        End Sub

        Friend Sub Remove(w As DockWindow)
            windows.Remove(w)
        End Sub

        Public Sub AddDocument(w As DockWindow)
            w.DockManager = Me
            If Not windows.Contains(w) Then windows.Add(w)
            Attach(w)
            ActivateWindow(w)
        End Sub

        Public Sub ActivateWindow(w As DockWindow)
            If w.Parent Is Nothing Then Attach(w)
            Dim strip = TryCast(w.Parent, TabControl)
            If strip IsNot Nothing Then strip.SelectedTab = w
        End Sub

        ''' <summary>All windows share one tab strip here, so every position docks into it.</summary>
        Public Sub DockWindow(w As DockWindow, position As DockPosition)
            AddDocument(w)
        End Sub

        ''' <summary>Puts the windows named in the file's Name attributes first, in the file's order.</summary>
        Public Sub LoadFromXml(fileName As String)
            ' This stub only moves tabs into the file's order and ignores everything else in the
            ' file; Telerik's LoadFromXml restores the saved docking layout.
            Dim names = XElement.Load(fileName).Descendants().Select(Function(m) m.@Name).Where(Function(n) n IsNot Nothing).ToList()
            Dim strip = MainStrip()
            Dim index = 0
            For Each n In names
                Dim w = windows.FirstOrDefault(Function(m) m.Name = n)
                If w Is Nothing OrElse w.Parent IsNot strip Then Continue For
                strip.TabPages.Remove(w)
                strip.TabPages.Insert(index, w)
                index += 1
            Next
        End Sub

        Friend Sub ShowContextMenu(w As DockWindow, strip As Control, location As Point)
            Dim items As New List(Of RadMenuItemBase)
            For Each pair In {({"CloseWindow", "Close"}), ({"CloseAllButThis", "Close all but this"}), ({"CloseAll", "Close all"})}
                items.Add(New RadMenuItem With {.Name = pair(0), .Text = pair(1)})
            Next
            Dim args As New ContextMenuDisplayingEventArgs(ContextMenuType.DockWindow, w, items)
            menuService.OnDisplaying(args)
            If args.Cancel Then Return
            Dim menu As New ContextMenuStrip
            For Each item In args.MenuItems
                Dim it = item
                menu.Items.Add(it.Host)
                AddHandler it.Host.Click, Sub()
                                              Dim clickArgs As New ContextMenuItemClickEventArgs(it)
                                              menuService.OnItemClicked(clickArgs)
                                              If Not clickArgs.Handled Then RunMenuCommand(it.Name, w)
                                          End Sub
            Next
            menu.Show(strip, location)
        End Sub

        Private Sub RunMenuCommand(name As String, w As DockWindow)
            Select Case name
                Case "CloseWindow"
                    w.Close()
                Case "CloseAll"
                    For Each d In DockWindows
                        d.Close()
                    Next
                Case "CloseAllButThis"
                    For Each d In DockWindows.Where(Function(m) m IsNot w)
                        d.Close()
                    Next
            End Select
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
