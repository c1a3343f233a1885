' Stand-in for Telerik UI for WinForms: RadGridView and its columns, template and event types, built on DataGridView.
Imports System.Xml.Linq

Namespace Telerik.WinControls.UI

    Public Enum GridViewAutoSizeColumnsMode
        None
        Fill
    End Enum

    Public Enum PinnedColumnPosition
        Left
        Right
    End Enum

    Public Class TableViewDefinition
    End Class

    ''' <summary>A grid column; it drives the DataGridViewColumn it wraps.</summary>
    Public MustInherit Class GridViewColumn
        Friend ReadOnly Column As DataGridViewColumn
        Protected Sub New(column As DataGridViewColumn)
            Me.Column = column
        End Sub
        Public Property Name As String
            Get
                Return Column.Name
            End Get
            Set(value As String)
                Column.Name = value
            End Set
        End Property
        Public Property HeaderText As String
            Get
                Return Column.HeaderText
            End Get
            Set(value As String)
                Column.HeaderText = value
            End Set
        End Property
        ''' <summary>
        ''' HeaderImage is only stored here, so the header shows no image, unlike Telerik, which
        ''' draws it in the column header.
        ''' </summary>
        Public Property HeaderImage As Image
        Public Property Width As Integer
            Get
                Return Column.Width
            End Get
            Set(value As Integer)
                Column.Width = value
            End Set
        End Property
        Public Property MinWidth As Integer
            Get
                Return Column.MinimumWidth
            End Get
            Set(value As Integer)
                Column.MinimumWidth = Math.Max(2, value)
            End Set
        End Property
        Public Property IsVisible As Boolean
            Get
                Return Column.Visible
            End Get
            Set(value As Boolean)
                Column.Visible = value
            End Set
        End Property
    End Class

    Public Class GridViewDataColumn
        Inherits GridViewColumn
        Protected Sub New(column As DataGridViewColumn)
            MyBase.New(column)
        End Sub
        Public Property FieldName As String
            Get
                Return Column.DataPropertyName
            End Get
            Set(value As String)
                Column.DataPropertyName = value
            End Set
        End Property
        Public Property IsPinned As Boolean
            Get
                Return Column.Frozen
            End Get
            Set(value As Boolean)
                Column.Frozen = value
            End Set
        End Property
        ''' <summary>
        ''' PinPosition has no effect here: IsPinned sets DataGridViewColumn.Frozen, which always
        ''' holds columns at the left edge, so the right-side pinning that Telerik offers is not
        ''' reproduced.
        ''' </summary>
        Public Property PinPosition As PinnedColumnPosition
        Public Property AllowResize As Boolean
            Get
                Return Column.Resizable <> DataGridViewTriState.False
            End Get
            Set(value As Boolean)
                Column.Resizable = If(value, DataGridViewTriState.True, DataGridViewTriState.False)
            End Set
        End Property
        ''' <summary>
        ''' AllowNaturalSort and StretchVertically are only stored and change nothing in this stub.
        ''' </summary>
        Public Property AllowNaturalSort As Boolean = True
        Public Property StretchVertically As Boolean
        Public Property DataType As Type
            Get
                Return Column.ValueType
            End Get
            Set(value As Type)
                Column.ValueType = value
            End Set
        End Property
        Public Property TextAlignment As ContentAlignment
            Get
                Return CType(CInt(Column.DefaultCellStyle.Alignment), ContentAlignment)
            End Get
            Set(value As ContentAlignment)
                ' ContentAlignment and DataGridViewContentAlignment share their values.
                Column.DefaultCellStyle.Alignment = CType(CInt(value), DataGridViewContentAlignment)
            End Set
        End Property
        Public Property WrapText As Boolean
            Get
                Return Column.DefaultCellStyle.WrapMode = DataGridViewTriState.True
            End Get
            Set(value As Boolean)
                Column.DefaultCellStyle.WrapMode = If(value, DataGridViewTriState.True, DataGridViewTriState.False)
            End Set
        End Property
        ''' <summary>A .NET composite format such as "{0:dd.MM.yyyy}" or a plain format string.</summary>
        Public Property FormatString As String
            Get
                Return Column.DefaultCellStyle.Format
            End Get
            Set(value As String)
                Dim f = If(value, "")
                If f.StartsWith("{0:") AndAlso f.EndsWith("}") Then f = f.Substring(3, f.Length - 4)
                If f = "{0}" Then f = ""
                Column.DefaultCellStyle.Format = f
            End Set
        End Property
    End Class

    Public Class GridViewTextBoxColumn
        Inherits GridViewDataColumn
        Public Sub New()
            MyBase.New(New DataGridViewTextBoxColumn)
        End Sub
        Public Property Multiline As Boolean
            Get
                Return WrapText
            End Get
            Set(value As Boolean)
                WrapText = value
            End Set
        End Property
    End Class

    Public Class GridViewDateTimeColumn
        Inherits GridViewDataColumn
        Public Sub New()
            MyBase.New(New DataGridViewTextBoxColumn)
        End Sub
        ''' <summary>
        ''' Format and CustomFormat are only stored. The column is a plain text box column, so
        ''' values are shown through FormatString and edited as text, unlike Telerik, which edits
        ''' with a date-time editor.
        ''' </summary>
        Public Property Format As DateTimePickerFormat
        Public Property CustomFormat As String
    End Class

    Public Class GridViewCheckBoxColumn
        Inherits GridViewDataColumn
        Public Sub New()
            MyBase.New(New DataGridViewCheckBoxColumn)
        End Sub
    End Class

    Public Class GridViewImageColumn
        Inherits GridViewDataColumn
        Public Sub New()
            MyBase.New(New DataGridViewImageColumn)
        End Sub
        Public Property ImageLayout As ImageLayout
            Get
                Return If(CType(Column, DataGridViewImageColumn).ImageLayout = DataGridViewImageCellLayout.Zoom, ImageLayout.Zoom, ImageLayout.None)
            End Get
            Set(value As ImageLayout)
                CType(Column, DataGridViewImageColumn).ImageLayout = If(value = ImageLayout.Zoom, DataGridViewImageCellLayout.Zoom,
                    If(value = ImageLayout.Stretch, DataGridViewImageCellLayout.Stretch, DataGridViewImageCellLayout.Normal))
            End Set
        End Property
    End Class

    Public Class GridViewColumnCollection
        Inherits System.Collections.ObjectModel.Collection(Of GridViewDataColumn)
        Private ReadOnly owner As RadGridView
        Friend Sub New(owner As RadGridView)
            Me.owner = owner
        End Sub
        Public Sub AddRange(ParamArray columns As GridViewDataColumn())
            For Each c In columns
                Add(c)
            Next
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As GridViewDataColumn)
            MyBase.InsertItem(index, item)
            CType(owner, DataGridView).Columns.Insert(Math.Min(index, CType(owner, DataGridView).Columns.Count), item.Column)
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            CType(owner, DataGridView).Columns.Remove(Me(index).Column)
            MyBase.RemoveItem(index)
        End Sub
        Protected Overrides Sub ClearItems()
            For Each c In Me
                CType(owner, DataGridView).Columns.Remove(c.Column)
            Next
            MyBase.ClearItems()
        End Sub
    End Class

    ''' <summary>The grid's template; its settings go to the DataGridView that owns it.</summary>
    Public Class MasterGridViewTemplate
        Implements ISupportInitialize
        Friend Sub New(owner As RadGridView)
            Me.Owner = owner
            Columns = New GridViewColumnCollection(owner)
        End Sub
        Public ReadOnly Property Owner As RadGridView
        Public ReadOnly Property Columns As GridViewColumnCollection
        Public Property ViewDefinition As TableViewDefinition
        ''' <summary>
        ''' ShowFilteringRow, EnableGrouping and EnableAlternatingRowColor are only stored. No
        ''' filter row, grouping or alternating row colours appear, unlike Telerik, where each one
        ''' changes the grid.
        ''' </summary>
        Public Property ShowFilteringRow As Boolean
        Public Property EnableGrouping As Boolean
        Public Property EnableAlternatingRowColor As Boolean
        Public Property AutoGenerateColumns As Boolean
            Get
                Return Owner.AutoGenerateColumns
            End Get
            Set(value As Boolean)
                Owner.AutoGenerateColumns = value
            End Set
        End Property
        Public Property ShowRowHeaderColumn As Boolean
            Get
                Return Owner.RowHeadersVisible
            End Get
            Set(value As Boolean)
                Owner.RowHeadersVisible = value
            End Set
        End Property
        Public Property AllowAddNewRow As Boolean
            Get
                Return Owner.AllowUserToAddRows
            End Get
            Set(value As Boolean)
                Owner.AllowUserToAddRows = value
            End Set
        End Property
        Public Property AllowDeleteRow As Boolean
            Get
                Return Owner.AllowUserToDeleteRows
            End Get
            Set(value As Boolean)
                Owner.AllowUserToDeleteRows = value
            End Set
        End Property
        Public Property AllowEditRow As Boolean
            Get
                Return Not Owner.ReadOnly
            End Get
            Set(value As Boolean)
                Owner.ReadOnly = Not value
            End Set
        End Property
        Public Property AutoSizeColumnsMode As GridViewAutoSizeColumnsMode
            Get
                Return If(Owner.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill, GridViewAutoSizeColumnsMode.Fill, GridViewAutoSizeColumnsMode.None)
            End Get
            Set(value As GridViewAutoSizeColumnsMode)
                Owner.AutoSizeColumnsMode = If(value = GridViewAutoSizeColumnsMode.Fill, DataGridViewAutoSizeColumnsMode.Fill, DataGridViewAutoSizeColumnsMode.None)
            End Set
        End Property
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class GridViewRowInfo
        Friend ReadOnly Row As DataGridViewRow
        Public Sub New(row As DataGridViewRow)
            Me.Row = row
        End Sub
        Public ReadOnly Property DataBoundItem As Object
            Get
                Return If(Row Is Nothing, Nothing, Row.DataBoundItem)
            End Get
        End Property
        Public ReadOnly Property Index As Integer
            Get
                Return If(Row Is Nothing, -1, Row.Index)
            End Get
        End Property
        Public Property IsSelected As Boolean
            Get
                Return Row IsNot Nothing AndAlso Row.Selected
            End Get
            Set(value As Boolean)
                If Row IsNot Nothing Then Row.Selected = value
            End Set
        End Property
    End Class

    Public Class GridViewCellEventArgs
        Inherits EventArgs
        Public Sub New(row As GridViewRowInfo, columnIndex As Integer)
            Me.Row = row
            Me.ColumnIndex = columnIndex
        End Sub
        Public ReadOnly Property Row As GridViewRowInfo
        Public ReadOnly Property ColumnIndex As Integer
    End Class

    Public Class GridViewCollectionChangedEventArgs
        Inherits EventArgs
    End Class

    Public Class GridViewGroupSortChangedEventArgs
        Inherits EventArgs
    End Class

    Public Class GridTableElement
        Private ReadOnly owner As RadGridView
        Friend Sub New(owner As RadGridView)
            Me.owner = owner
        End Sub
        Public Sub ScrollToRow(index As Integer)
            If index >= 0 AndAlso index < owner.Rows.Count Then owner.FirstDisplayedScrollingRowIndex = index
        End Sub
    End Class

    ''' <summary>
    ''' A DataGridView with Telerik's template, columns and events. Column width, sort, grouping
    ''' events come with the MasterTemplate as sender. SaveLayout/LoadLayout keep column order,
    ''' width and visibility in an XML file.
    ''' </summary>
    Public Class RadGridView
        Inherits DataGridView
        Public Shadows Event CellClick(sender As Object, e As GridViewCellEventArgs)
        Public Shadows Event CellDoubleClick(sender As Object, e As GridViewCellEventArgs)
        Public Shadows Event ColumnWidthChanged(sender As Object, e As ColumnWidthChangedEventArgs)
        Public Event SortChanged(sender As Object, e As GridViewCollectionChangedEventArgs)
        ''' <summary>
        ''' GroupByChanged and GroupSortChanged are never raised in this stub because it has no
        ''' grouping, whereas Telerik raises them when the grouping changes.
        ''' </summary>
        Public Event GroupByChanged(sender As Object, e As GridViewCollectionChangedEventArgs)
        Public Event GroupSortChanged(sender As Object, e As GridViewGroupSortChangedEventArgs)

        Public Sub New()
            MasterTemplate = New MasterGridViewTemplate(Me)
            TableElement = New GridTableElement(Me)
            AutoGenerateColumns = True
            SelectionMode = DataGridViewSelectionMode.FullRowSelect
            MultiSelect = False
        End Sub

        Public ReadOnly Property MasterTemplate As MasterGridViewTemplate
        ''' <summary>The template's grid columns (the DataGridView's own are MyBase.Columns).</summary>
        Public Shadows ReadOnly Property Columns As GridViewColumnCollection
            Get
                Return MasterTemplate.Columns
            End Get
        End Property
        Public ReadOnly Property TableElement As GridTableElement
        ''' <summary>
        ''' ShowGroupPanel is only stored, and no group panel is shown, unlike Telerik.
        ''' </summary>
        Public Property ShowGroupPanel As Boolean
        Public Property AutoSizeRows As Boolean
            Get
                Return AutoSizeRowsMode <> DataGridViewAutoSizeRowsMode.None
            End Get
            Set(value As Boolean)
                AutoSizeRowsMode = If(value, DataGridViewAutoSizeRowsMode.AllCells, DataGridViewAutoSizeRowsMode.None)
            End Set
        End Property

        Private Function RowInfo(rowIndex As Integer) As GridViewRowInfo
            Return New GridViewRowInfo(If(rowIndex >= 0 AndAlso rowIndex < Rows.Count, Rows(rowIndex), Nothing))
        End Function
        Protected Overrides Sub OnCellClick(e As DataGridViewCellEventArgs)
            MyBase.OnCellClick(e)
            RaiseEvent CellClick(Me, New GridViewCellEventArgs(RowInfo(e.RowIndex), e.ColumnIndex))
        End Sub
        Protected Overrides Sub OnCellDoubleClick(e As DataGridViewCellEventArgs)
            MyBase.OnCellDoubleClick(e)
            RaiseEvent CellDoubleClick(Me, New GridViewCellEventArgs(RowInfo(e.RowIndex), e.ColumnIndex))
        End Sub
        Protected Overrides Sub OnColumnWidthChanged(e As DataGridViewColumnEventArgs)
            MyBase.OnColumnWidthChanged(e)
            RaiseEvent ColumnWidthChanged(MasterTemplate, New ColumnWidthChangedEventArgs(e.Column.Index))
        End Sub
        Protected Overrides Sub OnSorted(e As EventArgs)
            MyBase.OnSorted(e)
            RaiseEvent SortChanged(MasterTemplate, New GridViewCollectionChangedEventArgs)
        End Sub

        ''' <summary>
        ''' Only the name, width, display index and visibility of each column are written. Telerik's
        ''' SaveLayout also keeps sorting, filtering and grouping.
        ''' </summary>
        Public Sub SaveLayout(fileName As String)
            Dim x As New XElement("GridLayout")
            For Each c As DataGridViewColumn In MyBase.Columns
                x.Add(New XElement("Column", New XAttribute("Name", c.Name), New XAttribute("Width", c.Width),
                                   New XAttribute("DisplayIndex", c.DisplayIndex), New XAttribute("Visible", c.Visible)))
            Next
            x.Save(fileName)
        End Sub

        Public Sub LoadLayout(fileName As String)
            Dim x = XElement.Load(fileName)
            For Each e In x.Elements("Column").OrderBy(Function(m) CInt(m.@DisplayIndex))
                Dim c = MyBase.Columns(e.@Name)
                If c Is Nothing Then Continue For
                c.Width = CInt(e.@Width)
                c.Visible = CBool(e.@Visible)
                c.DisplayIndex = Math.Min(CInt(e.@DisplayIndex), MyBase.Columns.Count - 1)
            Next
        End Sub
    End Class

End Namespace
