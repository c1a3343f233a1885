' Keeps a registry of WinForms controls whose text is driven by label keys, grouped per switch, so
' that a labels editor can find, list and react to them. RegisterControl makes sure a
' master-language label exists, hooks the control's destroy, dispose, child-removal and click
' events, and files a ControlKeyPair under the control's name path and then under its label key.
' Those hooked events lead back into UnregisterControl, which drops the whole path and raises
' ControlRemoved. GetControls and GetControl read snapshots of the shared Controls dictionary.
' Option Compare Text makes the = and Like string tests here case-insensitive, while the
' dictionary keys stay case-sensitive.
Option Compare Text
Imports mSecureReaderDataAccess
Imports veldeDor.Library.mUITools.Windows.UIs
Imports Telerik.WinControls.UI
Imports System.Collections.Concurrent
Imports System.Collections.Immutable
Imports System.Linq.Enumerable
Imports System.Linq.Expressions
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports System.Windows.Forms

Public Module ControlsHandler
    Public Event ControlAdded(ctrl As Control, labelKey As String)
    Public Event ControlRemoved(ctrlPath As String)
    Public Event ControlClicked(ctrlKeyPair As ControlKeyPair)

    ''' <summary>
    ''' Gates ControlClicked, so clicks on registered controls are not reported until a caller sets
    ''' this to True.
    ''' </summary>
    Public Property ClickEventEnabled() As Boolean = False
    ''' <summary>
    ''' The outer key is the path from GetPath and the inner key is the label key; both registering
    ''' and unregistering create it on first use.
    ''' </summary>
    Public Property Controls As ConcurrentDictionary(Of String, ConcurrentDictionary(Of String, ControlKeyPair)) = Nothing
    Private IsRegisteringAControl As Boolean = False
    ''' <summary>
    ''' An empty switchName returns every entry; otherwise only entries of that switch, ignoring
    ''' case. The result is a copied list, so callers can enumerate it while registrations change.
    ''' </summary>
    Public Function GetControls(switchName As String) As IEnumerable(Of ControlKeyPair)
        If IsNothing(Controls) Then Return Empty(Of ControlKeyPair)()
        Dim imList = ImmutableList.CreateBuilder(Of ControlKeyPair)
        For Each c In Controls.Values
            imList.AddRange(c.Values.Where(Function(c1 As ControlKeyPair) Len(switchName) = 0 OrElse c1.SwitchName.Equals(switchName, StringComparison.OrdinalIgnoreCase)))
        Next
        ' ToList has already produced a separate list before Finally clears the builder, so the
        ' returned list is not emptied.
        Try
            Return imList.ToList
        Catch ex As Exception
            Return Empty(Of ControlKeyPair)()
        Finally
            imList.Clear()
            imList = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Entries without a control are skipped, and the path match ignores case. A path with several
    ''' label keys yields whichever entry enumerates first; Nothing when there is no match.
    ''' </summary>
    Public Function GetControl(ctrlPath As String) As ControlKeyPair
        Return GetControls("").FirstOrDefault(Function(c As ControlKeyPair) Not IsNothing(c.Ctrl) AndAlso c.Path = ctrlPath)
    End Function

    ''' <summary>
    ''' The names from the top-level control down to ctrl, each followed by "\", e.g.
    ''' "FormMainDPI\SplitContainer1\UcLogIn\bLogIn\"; an unnamed control gives its type name.
    ''' Nothing gives an empty path.
    ''' </summary>
    Public Function GetPath(ctrl As Control) As String
        Dim path As String = String.Empty
        While Not IsNothing(ctrl)
            ' Prepending keeps root-first order. Two unnamed siblings of the same type get the
            ' same path and therefore share one entry in Controls.
            path = If(Len(ctrl.Name) > 0, ctrl.Name, ctrl.GetType.Name) & "\" & path
            ctrl = ctrl.Parent
        End While
        Return path
    End Function

    ''' <summary>
    ''' The nearest parent whose name is Like namePattern (e.g. "Uc*"), or without a pattern the
    ''' nearest parent UserControl or Form; Nothing when there is none.
    ''' </summary>
    Public Function GetTopControl(ctrl As Control, Optional namePattern As String = "") As Control
        ' The search starts at the parent, so ctrl itself never matches, and a Nothing ctrl
        ' returns Nothing.
        Dim parent As Control = If(IsNothing(ctrl), Nothing, ctrl.Parent)
        While Not IsNothing(parent)
            If If(Len(namePattern) > 0, parent.Name Like namePattern, TypeOf parent Is UserControl OrElse TypeOf parent Is Form) Then Return parent
            parent = parent.Parent
        End While
        Return Nothing
    End Function

    ''' <summary>
    ''' Binds one control to one label key of one switch, with the text used when the label has to
    ''' be created.
    ''' </summary>
    Public Class ControlKeyPair
        Public Overrides Function toString() As String
            Return SwitchName & " - " & LabelKey
        End Function
        Public Property SwitchName() As String = String.Empty
        Public Property LabelKey() As String = String.Empty
        Public Property DefaultLabelText() As String = String.Empty
        Public Property Ctrl() As Control = Nothing
        Private _Path As String = String.Empty
        Public ReadOnly Property Path() As String
            Get
                ' Computed on first read and cached, so later renaming or re-parenting is not
                ' reflected. With no Ctrl the path is empty and is recomputed on every read.
                If Len(_Path) = 0 Then _Path = GetPath(Ctrl)
                Return _Path
            End Get
        End Property
        Public ReadOnly Property ParentControls() As IEnumerable(Of Control)
            Get
                Dim imList = ImmutableList.CreateBuilder(Of Control)()
                ' Ctrl must be set; this line runs before the Try, so a missing control raises an
                ' error to the caller. Parents are collected nearest first, up to the top-level
                ' control.
                Dim parent As Control = Ctrl.Parent
                While Not IsNothing(parent)
                    imList.Add(parent)
                    parent = parent.Parent
                End While
                Try
                    Return imList.ToList
                Catch ex As Exception
                    Return Empty(Of Control)()
                Finally
                    imList.Clear()
                    imList = Nothing
                End Try
            End Get
        End Property
        Public ReadOnly Property ParentNames() As IEnumerable(Of String)
            Get
                ' Lazy projection: each enumeration walks the parent chain again.
                Return ParentControls.Select(Function(p) p.Name)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Swaps the two values when switchName is not a known switch name but labelKey is, and both
    ''' are non-empty. Because the parameters are ByRef, the caller's variables change.
    ''' </summary>
    Public Sub CorrectSwitchNameLabelKeyBug(ByRef switchName As String, ByRef labelKey As String)
        If Len(switchName) > 0 AndAlso Not AppCore.IsSwitchName(switchName) _
            AndAlso Len(labelKey) > 0 AndAlso AppCore.IsSwitchName(labelKey) Then

            Dim s = switchName
            switchName = labelKey
            labelKey = s
            s = Nothing
        End If
    End Sub

    Public Sub HideTabsWhenOnlyOne(sender As RadPageView)
        ' Any failure leaves the page view as it was.
        On Error Resume Next

        If sender.Pages.Count < 2 Then
            ' Matches the exact StripViewItemContainer type in the element tree. The strip is only
            ' collapsed here and is never shown again when pages are added later.
            Dim strip As StripViewItemContainer = sender.ElementTree.RootElement.ChildrenHierarchy.FirstOrDefault(Function(m) m.GetType Is GetType(StripViewItemContainer))
            If Not IsNothing(strip) Then strip.Visibility = Telerik.WinControls.ElementVisibility.Collapsed
        End If
    End Sub
    Public Sub HideTabsWhenOnlyOne(sender As Windows.Forms.TabControl)
        On Error Resume Next

        If sender.TabPages.Count < 2 Then
            ' A zero-width item size only takes effect in Fixed size mode, so both are set.
            sender.ItemSize = New System.Drawing.Size(0, 1)
            sender.SizeMode = TabSizeMode.Fixed
            ' Keeps the single remaining page shown.
            sender.SelectedIndex = 0
        End If
    End Sub

    Public Sub RegisterControlVirtual(virtualControlName As String, labelKey As String, switchName As String, Optional defaultLabelText As String = "")
        ' The second and third arguments reach the other overload's switchName and labelKey
        ' parameters in that order. CorrectSwitchNameLabelKeyBug there swaps them when only the
        ' label key is a switch name.
        RegisterControlVirtual(App.MasterWindow, virtualControlName, labelKey, switchName, defaultLabelText)
    End Sub
    ''' <summary>
    ''' Creates a hidden Label so that a text without a visible control still has a registered entry
    ''' and a path. Its Tag holds the label key.
    ''' </summary>
    Public Sub RegisterControlVirtual(parentControl As Control, virtualControlName As String, switchName As String, labelKey As String, Optional defaultLabelText As String = "")
        CorrectSwitchNameLabelKeyBug(switchName, labelKey)
        Dim dynaLabel As New Label
        dynaLabel.Name = virtualControlName
        dynaLabel.Tag = labelKey
        dynaLabel.Text = defaultLabelText
        dynaLabel.Visible = False
        ' The label is added to its parent before it is registered, so its path includes the
        ' parent chain. Without a parent, the path is only its own name.
        If Not IsNothing(parentControl) Then ControlDelegates.AddControlToControls(parentControl, dynaLabel, False)
        RegisterControl(dynaLabel, labelKey, switchName, defaultLabelText)
    End Sub

    Public Sub RegisterControl(ctrl As ToolStripButton, labelKey As String, switchName As String, Optional defaultLabelText As String = "")
    End Sub

    Public Sub RegisterControl(ctrl As Windows.Forms.Control, labelKey As String, switchName As String, Optional defaultLabelText As String = "")
        CorrectSwitchNameLabelKeyBug(switchName, labelKey)
        ' Seeds a missing master-language label with defaultLabelText, so the editor always has a
        ' row to show.
        If IsNothing(Datas.Instances(switchName).LabelItem(labelKey, LanguageIdMaster)) Then
            DataClasses.LabelTools.AddOrUpdate(labelKey, LanguageIdMaster, defaultLabelText, 1, switchName, defaultLabelText)
        End If

        If IsNothing(Controls) Then
            Controls = New ConcurrentDictionary(Of String, ConcurrentDictionary(Of String, ControlKeyPair))
        End If
        Dim keyPair As ConcurrentDictionary(Of String, ControlKeyPair) = Nothing
        Dim path = GetPath(ctrl)
        ' Handlers are attached only for a new path. Removing them first prevents a double
        ' subscription when a control is registered again after its path was dropped.
        If Not Controls.TryGetValue(path, keyPair) Then
            RemoveHandler ctrl.HandleDestroyed, AddressOf ctrl_HandleDestroyed
            RemoveHandler ctrl.Disposed, AddressOf ctrl_Disposed
            RemoveHandler ctrl.ControlRemoved, AddressOf ctrl_ControlRemoved
            RemoveHandler ctrl.Click, AddressOf ctrl_Click

            AddHandler ctrl.HandleDestroyed, AddressOf ctrl_HandleDestroyed
            AddHandler ctrl.Disposed, AddressOf ctrl_Disposed
            AddHandler ctrl.ControlRemoved, AddressOf ctrl_ControlRemoved
            AddHandler ctrl.Click, AddressOf ctrl_Click
            keyPair = New ConcurrentDictionary(Of String, ControlKeyPair)()
        End If
        ' Registering an existing label key again on the same path keeps the first entry, so its
        ' switch and default text stay.
        keyPair.AddOrUpdate(labelKey, New ControlKeyPair With {.SwitchName = switchName, .LabelKey = labelKey, .DefaultLabelText = defaultLabelText, .Ctrl = ctrl}, Function(key, existingVal)
                                                                                                                                                              If Not existingVal.LabelKey = labelKey Then
                                                                                                                                                                  Throw New ArgumentException("Duplicate LabelKeys are not allowed: {0}.", labelKey)
                                                                                                                                                              End If
                                                                                                                                                              Return existingVal
                                                                                                                                                          End Function)
        ' For a known path, keyPair is already the stored inner dictionary and stays in place. For
        ' a new path, this inserts the dictionary built above.
        Controls.AddOrUpdate(path, keyPair, Function(key As String, existingVal As ConcurrentDictionary(Of String, ControlKeyPair))
                                                Return existingVal
                                            End Function)
        ' ControlAdded is only raised while the labels editor is in use.
        If IsLabelsEditorInUse Then
            RaiseEvent ControlAdded(ctrl, labelKey)
        End If
    End Sub
    Public Sub UnregisterControl(ctrl As Windows.Forms.Control)
        ' Errors are ignored, so the path entry is still removed even when detaching a handler
        ' fails.
        On Error Resume Next
        If Not IsNothing(ctrl) Then
            ' Click stays attached. RegisterControl removes it before adding it again, so a later
            ' registration does not add it twice.
            RemoveHandler ctrl.HandleDestroyed, AddressOf ctrl_HandleDestroyed
            RemoveHandler ctrl.Disposed, AddressOf ctrl_Disposed
            RemoveHandler ctrl.ControlRemoved, AddressOf ctrl_ControlRemoved
            ' Drops every label key registered under this path, not just one.
            UnregisterControl(GetPath(ctrl))
        End If
    End Sub
    Public Sub UnregisterControl(ctrlPath As String)
        If IsNothing(Controls) Then
            Controls = New ConcurrentDictionary(Of String, ConcurrentDictionary(Of String, ControlKeyPair))
        End If
        Dim hebben As ConcurrentDictionary(Of String, ControlKeyPair) = Nothing
        ' ControlRemoved is raised only when the path was actually present.
        If Controls.TryRemove(ctrlPath, hebben) Then
            RaiseEvent ControlRemoved(ctrlPath)
        End If
    End Sub

    Private Sub ctrl_Click(sender As Object, e As EventArgs)
        ' Only exact Button and RadButton types are excluded; subclasses still report. The payload
        ' can be Nothing if the control's path no longer matches an entry.
        If Not IsNothing(sender) AndAlso Not sender.GetType Is GetType(Button) AndAlso Not sender.GetType Is GetType(RadButton) AndAlso ClickEventEnabled Then
            RaiseEvent ControlClicked(GetControl(GetPath(CType(sender, Control))))
        End If
    End Sub
    Private Sub ctrl_ControlRemoved(sender As Object, e As ControlEventArgs)
        ' Unregisters only the removed child's own path. Entries for its descendants stay unless
        ' their own events fire.
        If Not IsNothing(e.Control) Then
            UnregisterControl(e.Control)
        End If
    End Sub
    Private Sub ctrl_Disposed(sender As Object, e As EventArgs)
        If Not IsNothing(sender) Then
            UnregisterControl(CType(sender, Control))
        End If
    End Sub
    ''' <summary>
    ''' Drops the registration as soon as the window handle goes, without waiting for disposal.
    ''' </summary>
    Private Sub ctrl_HandleDestroyed(sender As Object, e As EventArgs)
        If Not IsNothing(sender) Then
            UnregisterControl(CType(sender, Control))
        End If
    End Sub
End Module
