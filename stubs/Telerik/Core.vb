' Stand-in for Telerik UI for WinForms: core element tree, visibility, message box and theme types, built on System.Windows.Forms.

Namespace Telerik.WinControls

    Public Enum ElementVisibility
        Visible
        Hidden
        Collapsed
    End Enum

    Public Enum RadMessageIcon
        Info
        Question
        Exclamation
        [Error]
    End Enum

    Public Enum DisplayStyle
        Text
        Image
    End Enum

    Public Enum ImageDrawType
        Normal
    End Enum

    ''' <summary>Asks through the plain WinForms MessageBox.</summary>
    Public Class RadMessageBox
        Public Shared Function Show(text As String, caption As String, buttons As MessageBoxButtons, icon As RadMessageIcon) As DialogResult
            Dim i As MessageBoxIcon = MessageBoxIcon.None
            Select Case icon
                Case RadMessageIcon.Info : i = MessageBoxIcon.Information
                Case RadMessageIcon.Question : i = MessageBoxIcon.Question
                Case RadMessageIcon.Exclamation : i = MessageBoxIcon.Exclamation
                Case RadMessageIcon.Error : i = MessageBoxIcon.Error
            End Select
            Return MessageBox.Show(text, caption, buttons, i)
        End Function
    End Class

    Public Class ThemeResolutionService
        ''' <summary>
        ''' Setting the name only stores it in this stub, and nothing reads it to restyle controls;
        ''' in Telerik, setting ApplicationThemeName applies that theme to the application's
        ''' controls.
        ''' </summary>
        Public Shared Property ApplicationThemeName As String
    End Class

    Public Class TextChangingEventArgs
        Inherits CancelEventArgs
        Public Sub New(oldValue As String, newValue As String)
            Me.OldValue = oldValue
            Me.NewValue = newValue
        End Sub
        Public ReadOnly Property OldValue As String
        Public ReadOnly Property NewValue As String
    End Class

    ''' <summary>
    ''' A node of a control's element tree. Elements that are shown through a ToolStripItem
    ''' (status strip, menus, command bar) push their state into it via Host.
    ''' </summary>
    Public Class RadElement
        Private _text As String = ""
        Private _toolTipText As String = ""
        Private _font As Font
        Private _foreColor As Color
        Private _backColor As Color
        Private _enabled As Boolean = True
        Private _visibility As ElementVisibility = ElementVisibility.Visible
        Private _image As Image

        Public ReadOnly Property Children As New List(Of RadElement)
        Public Property Name As String = ""
        Public Property MinSize As Size
        Public Property Size As Size
        Public Property AccessibleName As String = ""
        Public Property Alignment As ContentAlignment
        Public Property ImageAlignment As ContentAlignment
        Public Property StretchHorizontally As Boolean
        Public Property TextWrap As Boolean
        Public Property TextRenderingHint As System.Drawing.Text.TextRenderingHint
        Public Property DisabledTextRenderingHint As System.Drawing.Text.TextRenderingHint

        ''' <summary>The ToolStripItem that shows this element, or Nothing.</summary>
        Public Overridable ReadOnly Property Host As ToolStripItem
            Get
                Return Nothing
            End Get
        End Property

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = value
                If Host IsNot Nothing Then Host.Text = value
                OnChanged()
            End Set
        End Property

        Public Property ToolTipText As String
            Get
                Return _toolTipText
            End Get
            Set(value As String)
                _toolTipText = value
                If Host IsNot Nothing Then Host.ToolTipText = value
            End Set
        End Property

        Public Property Font As Font
            Get
                Return _font
            End Get
            Set(value As Font)
                _font = value
                If Host IsNot Nothing Then Host.Font = value
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                Return _foreColor
            End Get
            Set(value As Color)
                _foreColor = value
                If Host IsNot Nothing Then Host.ForeColor = value
                OnChanged()
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return _backColor
            End Get
            Set(value As Color)
                _backColor = value
                If Host IsNot Nothing Then Host.BackColor = value
                OnChanged()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value
                If Host IsNot Nothing Then Host.Enabled = value
            End Set
        End Property

        Public Property Visibility As ElementVisibility
            Get
                Return _visibility
            End Get
            Set(value As ElementVisibility)
                _visibility = value
                If Host IsNot Nothing Then Host.Visible = (value = ElementVisibility.Visible)
                OnChanged()
            End Set
        End Property

        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value
                If Host IsNot Nothing Then Host.Image = value
            End Set
        End Property

        ''' <summary>Called after Text, colours or Visibility change, for elements that drive a control.</summary>
        Protected Overridable Sub OnChanged()
        End Sub

        Public Function GetChildAt(index As Integer) As RadElement
            Return Children(index)
        End Function

        ''' <summary>All elements below this one, depth first.</summary>
        Public ReadOnly Property ChildrenHierarchy As List(Of RadElement)
            Get
                Dim result As New List(Of RadElement)
                For Each c In Children
                    result.Add(c)
                    result.AddRange(c.ChildrenHierarchy)
                Next
                Return result
            End Get
        End Property
    End Class

    ''' <summary>An element that can be clicked; the click of its ToolStripItem is passed on.</summary>
    Public Class RadItem
        Inherits RadElement
        Public Event Click As EventHandler
        Protected Sub Hook(item As ToolStripItem)
            AddHandler item.Click, Sub(s, e) RaiseEvent Click(Me, e)
        End Sub
    End Class

    ''' <summary>Items of a strip or menu: each RadItem added also adds its ToolStripItem to the target.</summary>
    Public Class RadItemOwnerCollection
        Inherits System.Collections.ObjectModel.Collection(Of RadItem)
        Private ReadOnly target As ToolStripItemCollection
        Public Sub New(target As ToolStripItemCollection)
            Me.target = target
        End Sub
        Public Sub AddRange(items As IEnumerable(Of RadItem))
            For Each i In items
                Add(i)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As RadItem)
            MyBase.InsertItem(index, item)
            If item.Host IsNot Nothing Then target.Insert(Math.Min(index, target.Count), item.Host)
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            If Me(index).Host IsNot Nothing Then target.Remove(Me(index).Host)
            MyBase.RemoveItem(index)
        End Sub
        Protected Overrides Sub ClearItems()
            For Each i In Me
                If i.Host IsNot Nothing Then target.Remove(i.Host)
            Next
            MyBase.ClearItems()
        End Sub
    End Class

End Namespace

Namespace Telerik.WinControls.Primitives
    Public Class BorderPrimitive
        Inherits RadElement
        Public Property Width As Single = 1
    End Class
End Namespace

Namespace Telerik.WinControls.Enumerations
    Public Enum WaitingBarStyles
        DotsLine
    End Enum
End Namespace

Namespace Telerik.WinControls.Themes
    ''' <summary>
    ''' This stub component is empty and loads no theme when created; in Telerik, creating a theme
    ''' component such as Windows8Theme loads that theme so it can then be chosen by name.
    ''' </summary>
    Public Class Windows8Theme
        Inherits Component
    End Class
End Namespace
