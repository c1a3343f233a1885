' Stand-in for Telerik UI for WinForms: form, label, button, text box, check box, panels, split container, page view, waiting/progress bars, status strip, menus and drop-downs, each built on the matching System.Windows.Forms control.
Imports Telerik.WinControls
Imports Telerik.WinControls.Enumerations
Imports Telerik.WinControls.Primitives

Namespace Telerik.WinControls.UI

    Public Class RadForm
        Inherits Form
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RadLabel
        Inherits Label
        Implements ISupportInitialize
        Public Sub New()
            AutoSize = True
        End Sub
        Public Property AutoScroll As Boolean
        Public Property TextAlignment As ContentAlignment
            Get
                Return TextAlign
            End Get
            Set(value As ContentAlignment)
                TextAlign = value
            End Set
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RadButton
        Inherits Button
        Implements ISupportInitialize
        Public Property ImageAlignment As ContentAlignment
            Get
                Return ImageAlign
            End Get
            Set(value As ContentAlignment)
                ImageAlign = value
            End Set
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>The inner text element; its colours go to the owning text box.</summary>
    Public Class RadTextBoxElement
        Inherits RadElement
        Private ReadOnly owner As TextBox
        Public Sub New(owner As TextBox)
            Me.owner = owner
        End Sub
        Public ReadOnly Property Border As New BorderPrimitive
        Protected Overrides Sub OnChanged()
            If Not ForeColor.IsEmpty Then owner.ForeColor = ForeColor
            If Not BackColor.IsEmpty Then owner.BackColor = BackColor
        End Sub
    End Class

    ''' <summary>A TextBox that raises TextChanging (cancelable) for every change of its text.</summary>
    Public Class RadTextBox
        Inherits TextBox
        Implements ISupportInitialize
        Private lastText As String = ""
        Private reverting As Boolean
        Public Event TextChanging(sender As Object, e As TextChangingEventArgs)
        Public Sub New()
            TextBoxElement = New RadTextBoxElement(Me)
        End Sub
        Public ReadOnly Property TextBoxElement As RadTextBoxElement
        Public Property AutoScroll As Boolean
        Protected Overrides Sub OnTextChanged(e As EventArgs)
            If reverting Then Return
            Dim args As New TextChangingEventArgs(lastText, Text)
            RaiseEvent TextChanging(Me, args)
            If args.Cancel Then
                reverting = True
                Text = lastText
                reverting = False
                Return
            End If
            lastText = Text
            MyBase.OnTextChanged(e)
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RadButtonTextBox
        Inherits RadTextBox
    End Class

    Public Class StateChangedEventArgs
        Inherits EventArgs
    End Class

    Public Class RadCheckBox
        Inherits CheckBox
        Implements ISupportInitialize
        Public Event ToggleStateChanged(sender As Object, args As StateChangedEventArgs)
        Protected Overrides Sub OnCheckStateChanged(e As EventArgs)
            MyBase.OnCheckStateChanged(e)
            RaiseEvent ToggleStateChanged(Me, New StateChangedEventArgs)
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RadRadioButton
        Inherits RadioButton
        Implements ISupportInitialize
        Public Property CheckState As CheckState
            Get
                Return If(Checked, CheckState.Checked, CheckState.Unchecked)
            End Get
            Set(value As CheckState)
                Checked = (value = CheckState.Checked)
            End Set
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A Panel whose element tree is panel element > (fill, border).</summary>
    Public Class RadPanel
        Inherits Panel
        Implements ISupportInitialize
        Public Sub New()
            Dim panelElement As New RadElement
            panelElement.Children.Add(New RadElement)
            panelElement.Children.Add(New BorderPrimitive)
            RootElement.Children.Add(panelElement)
        End Sub
        Public ReadOnly Property RootElement As New RadElement
        Public Function GetChildAt(index As Integer) As RadElement
            Return RootElement.GetChildAt(index)
        End Function
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RadCollapsiblePanel
        Inherits RadPanel
        Public Property HeaderText As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property
    End Class

    Public Class RadGroupBox
        Inherits GroupBox
        Implements ISupportInitialize
        Public Property HeaderText As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property
        Public Property HeaderImage As Image
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class SplitPanelSizeInfo
        Public Property AutoSizeScale As SizeF
        Public Property SplitterCorrection As Size
    End Class

    Public Class SplitPanelEventArgs
        Inherits EventArgs
    End Class

    Public Class SplitPanel
        Inherits Panel
        Implements ISupportInitialize
        Public ReadOnly Property RootElement As New RadElement
        Public ReadOnly Property SizeInfo As New SplitPanelSizeInfo
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>
    ''' Lays its SplitPanel children out side by side (Orientation Vertical) or one above the
    ''' other (Horizontal), each keeping its share of the size it had when first laid out.
    ''' </summary>
    Public Class RadSplitContainer
        Inherits SplitPanel
        Private ReadOnly weights As New Dictionary(Of SplitPanel, Integer)
        Private _orientation As Orientation = Orientation.Vertical
        Public Sub New()
            SplitPanels = New SplitPanelCollection(Me)
        End Sub
        Public ReadOnly Property SplitPanels As SplitPanelCollection
        Public Property SplitterWidth As Integer = 4
        Public Property EnableCollapsing As Boolean
        Public Property UseSplitterButtons As Boolean
        Public Property Orientation As Orientation
            Get
                Return _orientation
            End Get
            Set(value As Orientation)
                _orientation = value
                weights.Clear()
                PerformLayout()
            End Set
        End Property

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            Dim panels = Controls.OfType(Of SplitPanel)().Where(Function(p) p.Visible).ToList()
            If panels.Count = 0 Then Return
            Dim vertical = (_orientation = Orientation.Vertical)
            For Each p In panels
                If Not weights.ContainsKey(p) Then weights(p) = Math.Max(1, If(vertical, p.Width, p.Height))
            Next
            Dim total = panels.Sum(Function(p) weights(p))
            Dim length = If(vertical, ClientSize.Width, ClientSize.Height) - SplitterWidth * (panels.Count - 1)
            Dim pos = 0
            For i = 0 To panels.Count - 1
                Dim p = panels(i)
                p.Dock = DockStyle.None
                Dim size As Integer = CInt(length * weights(p) / total)
                If i = panels.Count - 1 Then size = Math.Max(0, length + SplitterWidth * i - pos)
                If vertical Then
                    p.SetBounds(pos, 0, size, ClientSize.Height)
                Else
                    p.SetBounds(0, pos, ClientSize.Width, size)
                End If
                pos += size + SplitterWidth
            Next
        End Sub

        Protected Overrides Sub OnControlRemoved(e As ControlEventArgs)
            If TypeOf e.Control Is SplitPanel Then weights.Remove(CType(e.Control, SplitPanel))
            MyBase.OnControlRemoved(e)
        End Sub
    End Class

    ''' <summary>The split panels of a container, kept in its Controls.</summary>
    Public Class SplitPanelCollection
        Implements IEnumerable(Of SplitPanel)
        Private ReadOnly owner As RadSplitContainer
        Public Sub New(owner As RadSplitContainer)
            Me.owner = owner
        End Sub
        Public Sub Add(panel As SplitPanel)
            owner.Controls.Add(panel)
            owner.PerformLayout()
        End Sub
        Public Sub Remove(panel As SplitPanel)
            owner.Controls.Remove(panel)
            owner.PerformLayout()
        End Sub
        Public Sub Clear()
            For Each p In Me.ToList()
                owner.Controls.Remove(p)
            Next
        End Sub
        Public ReadOnly Property Count As Integer
            Get
                Return owner.Controls.OfType(Of SplitPanel)().Count()
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator(Of SplitPanel) Implements IEnumerable(Of SplitPanel).GetEnumerator
            Return owner.Controls.OfType(Of SplitPanel)().ToList().GetEnumerator()
        End Function
        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Enum StripViewAlignment
        Top
        Bottom
        Left
        Right
    End Enum

    Public Enum StripViewButtons
        Scroll
    End Enum

    Public Class RadPageViewStripElement
        Inherits RadElement
        Public Property StripAlignment As StripViewAlignment
        Public Property StripButtons As StripViewButtons
    End Class

    ''' <summary>The tab headers; collapsing it hides the tabs of the page view.</summary>
    Public Class StripViewItemContainer
        Inherits RadElement
        Private ReadOnly owner As TabControl
        Public Sub New(owner As TabControl)
            Me.owner = owner
        End Sub
        Protected Overrides Sub OnChanged()
            If Visibility = ElementVisibility.Visible Then
                owner.SizeMode = TabSizeMode.Normal
                owner.ItemSize = New Size(0, 0)
            Else
                owner.SizeMode = TabSizeMode.Fixed
                owner.ItemSize = New Size(0, 1)
            End If
        End Sub
    End Class

    Public Class ComponentElementTree
        Public ReadOnly Property RootElement As New RadElement
    End Class

    Public Class RadPageViewPage
        Inherits TabPage
        Public Property Image As Image
        Public Property Title As String
    End Class

    Public Class RadPageView
        Inherits TabControl
        Implements ISupportInitialize
        Public Sub New()
            Dim strip As New RadPageViewStripElement
            strip.Children.Add(New StripViewItemContainer(Me))
            ElementTree.RootElement.Children.Add(strip)
        End Sub
        Public ReadOnly Property ElementTree As New ComponentElementTree
        Public Function GetChildAt(index As Integer) As RadElement
            Return ElementTree.RootElement.GetChildAt(index)
        End Function
        Public ReadOnly Property Pages As TabPageCollection
            Get
                Return TabPages
            End Get
        End Property
        Public Property SelectedPage As RadPageViewPage
            Get
                Return TryCast(SelectedTab, RadPageViewPage)
            End Get
            Set(value As RadPageViewPage)
                SelectedTab = value
            End Set
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class WaitingBarSeparatorElement
        Inherits RadElement
        Public Property Dash As Boolean
    End Class

    Public Class WaitingBarContentElement
        Inherits RadElement
        Public Property WaitingStyle As WaitingBarStyles
    End Class

    Public Class RadWaitingBarElement
        Inherits RadElement
        Public Property WaitingIndicatorSize As Size
        Public Property WaitingSpeed As Integer
    End Class

    Public Class DotsLineWaitingBarIndicatorElement
        Inherits RadElement
    End Class

    ''' <summary>A ProgressBar that runs as a marquee while waiting.</summary>
    Public Class RadWaitingBar
        Inherits ProgressBar
        Implements ISupportInitialize
        Private ReadOnly barElement As New RadWaitingBarElement
        Public Sub New()
            Dim content As New WaitingBarContentElement
            content.Children.Add(New WaitingBarSeparatorElement)
            barElement.Children.Add(content)
        End Sub
        Public ReadOnly Property WaitingIndicators As New List(Of RadElement)
        Public Property WaitingStyle As WaitingBarStyles
        Public Property WaitingIndicatorSize As Size
            Get
                Return barElement.WaitingIndicatorSize
            End Get
            Set(value As Size)
                barElement.WaitingIndicatorSize = value
            End Set
        End Property
        Public Property WaitingSpeed As Integer
            Get
                Return barElement.WaitingSpeed
            End Get
            Set(value As Integer)
                barElement.WaitingSpeed = value
            End Set
        End Property
        Public Function GetChildAt(index As Integer) As RadElement
            If index <> 0 Then Throw New ArgumentOutOfRangeException(NameOf(index))
            Return barElement
        End Function
        Public Sub StartWaiting()
            MarqueeAnimationSpeed = Math.Max(1, WaitingSpeed)
            Style = ProgressBarStyle.Marquee
        End Sub
        Public Sub StopWaiting()
            Style = ProgressBarStyle.Blocks
            Value = Minimum
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RadProgressBar
        Inherits ProgressBar
        Implements ISupportInitialize
        Public Property Value1 As Integer
            Get
                Return Value
            End Get
            Set(v As Integer)
                Value = v
            End Set
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RadLabelElement
        Inherits RadItem
        Private ReadOnly label As New ToolStripStatusLabel
        Public Overrides ReadOnly Property Host As ToolStripItem
            Get
                Return label
            End Get
        End Property
    End Class

    Public Class RadButtonItem
        Inherits RadItem
        Private _displayStyle As DisplayStyle
        Private ReadOnly button As New ToolStripButton
        Public Sub New()
            Hook(button)
        End Sub
        Public Overrides ReadOnly Property Host As ToolStripItem
            Get
                Return button
            End Get
        End Property
        Public Property DisplayStyle As DisplayStyle
            Get
                Return _displayStyle
            End Get
            Set(value As DisplayStyle)
                _displayStyle = value
                button.DisplayStyle = If(value = DisplayStyle.Image, ToolStripItemDisplayStyle.Image, ToolStripItemDisplayStyle.Text)
            End Set
        End Property
    End Class

    Public Class RadButtonElement
        Inherits RadButtonItem
    End Class

    Public Class CommandBarButton
        Inherits RadButtonItem
        Public Property SvgImage As Object
        Public Property ImageDrawType As ImageDrawType
    End Class

    Public Class RadStatusStrip
        Inherits StatusStrip
        Implements ISupportInitialize
        Public Sub New()
            Items = New RadItemOwnerCollection(MyBase.Items)
        End Sub
        Public Shadows ReadOnly Property Items As RadItemOwnerCollection
        Public Sub SetSpring(item As RadItem, spring As Boolean)
            Dim label = TryCast(item.Host, ToolStripStatusLabel)
            If label IsNot Nothing Then label.Spring = spring
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RadMenuItemBase
        Inherits RadItem
        Protected ReadOnly item As New ToolStripMenuItem
        Public Sub New()
            Hook(item)
            Items = New RadItemOwnerCollection(item.DropDownItems)
        End Sub
        Public Overrides ReadOnly Property Host As ToolStripItem
            Get
                Return item
            End Get
        End Property
        Public ReadOnly Property Items As RadItemOwnerCollection
    End Class

    Public Class RadMenuItem
        Inherits RadMenuItemBase
    End Class

    Public Class RadMenu
        Inherits MenuStrip
        Implements ISupportInitialize
        Public Sub New()
            Items = New RadItemOwnerCollection(MyBase.Items)
        End Sub
        Public Shadows ReadOnly Property Items As RadItemOwnerCollection
        Public Sub ResumeUpdate()
            ResumeLayout()
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>An item of a drop-down button; its own items open as a sub menu.</summary>
    Public Class RadDropDownButtonElement
        Inherits RadMenuItemBase
        Public ReadOnly Property DropDownMenu As ToolStripDropDown
            Get
                Return item.DropDown
            End Get
        End Property
        Public Sub HideDropDown()
            item.HideDropDown()
        End Sub
    End Class

    ''' <summary>A Button that opens its items as a context menu below itself.</summary>
    Public Class RadDropDownButton
        Inherits Button
        Implements ISupportInitialize
        Private ReadOnly menu As New ContextMenuStrip
        Public Sub New()
            Items = New RadItemOwnerCollection(menu.Items)
        End Sub
        Public ReadOnly Property Items As RadItemOwnerCollection
        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            If menu.Items.Count > 0 Then menu.Show(Me, New Point(0, Height))
        End Sub
        Public Sub HideDropDown()
            menu.Close()
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RadDropDownList
        Inherits ComboBox
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
