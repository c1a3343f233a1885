' Stand-in for Patagames Pdfium.Net (Controls.WinForms.ToolBars): tool strips that drive the PdfViewer stand-in (pages, zoom, view modes, rotate, search, copy, print); the PDF work is handed to PDFium.
Imports System.Drawing
Imports System.Windows.Forms
Imports Patagames.Pdf.Net.EventArguments

Namespace Patagames.Pdf.Net.Controls.WinForms.ToolBars

    Public MustInherit Class PdfToolStrip
        Inherits ToolStrip

        Private _viewer As PdfViewer

        Public Sub New()
            MyBase.New()
            CreateItems()
            UpdateItems()
        End Sub

        Public Property PdfViewer As PdfViewer
            Get
                Return _viewer
            End Get
            Set(value As PdfViewer)
                If _viewer IsNot Nothing Then
                    RemoveHandler _viewer.DocumentChanged, AddressOf ViewerChanged
                    RemoveHandler _viewer.CurrentPageChanged, AddressOf ViewerChanged
                    RemoveHandler _viewer.ZoomChanged, AddressOf ViewerChanged
                End If
                _viewer = value
                If _viewer IsNot Nothing Then
                    AddHandler _viewer.DocumentChanged, AddressOf ViewerChanged
                    AddHandler _viewer.CurrentPageChanged, AddressOf ViewerChanged
                    AddHandler _viewer.ZoomChanged, AddressOf ViewerChanged
                End If
                UpdateItems()
            End Set
        End Property

        Private Sub ViewerChanged(sender As Object, e As EventArgs)
            UpdateItems()
        End Sub

        Protected ReadOnly Property HasDocument As Boolean
            Get
                Return _viewer IsNot Nothing AndAlso _viewer.Document IsNot Nothing
            End Get
        End Property

        Protected MustOverride Sub CreateItems()

        Protected Overridable Sub UpdateItems()
            For Each item As ToolStripItem In Items
                item.Enabled = HasDocument OrElse "Open".Equals(item.Name)
            Next
        End Sub

        Protected Function AddButton(text As String, click As Action) As ToolStripButton
            Dim b As New ToolStripButton(text) With {.Name = text, .DisplayStyle = ToolStripItemDisplayStyle.Text}
            AddHandler b.Click, Sub() If _viewer IsNot Nothing Then click()
            Items.Add(b)
            Return b
        End Function
    End Class

    ''' <summary>Open and Print. Print raises PdfPrintDocumentCreated before the print dialog.</summary>
    Public Class PdfToolStripMain
        Inherits PdfToolStrip

        Public Event PdfPrintDocumentCreated As EventHandler(Of EventArgs(Of PdfPrintDocument))

        Protected Overrides Sub CreateItems()
            AddButton("Open", AddressOf OpenFile)
            AddButton("Print", AddressOf Print)
        End Sub

        Private Sub OpenFile()
            Using dlg As New OpenFileDialog With {.Filter = "PDF|*.pdf"}
                If dlg.ShowDialog(Me) = DialogResult.OK Then
                    Using fs = IO.File.OpenRead(dlg.FileName)
                        PdfViewer.LoadDocument(fs)
                    End Using
                End If
            End Using
        End Sub

        Private Sub Print()
            If PdfViewer.Document Is Nothing Then Return
            Dim doc As New PdfPrintDocument(PdfViewer.Document)
            RaiseEvent PdfPrintDocumentCreated(Me, New EventArgs(Of PdfPrintDocument)(doc))
            Using dlg As New PrintDialog With {.Document = doc, .AllowSomePages = True, .UseEXDialog = True}
                dlg.PrinterSettings.MaximumPage = PdfViewer.PageCount
                If dlg.ShowDialog(Me) = DialogResult.OK Then doc.Print()
            End Using
        End Sub
    End Class

    ''' <summary>Select all (text of the current page) and Copy (selected text to the clipboard).</summary>
    Public Class PdfToolStripClipboard
        Inherits PdfToolStrip

        Protected Overrides Sub CreateItems()
            AddButton("Select all", Sub() PdfViewer.SelectAll())
            AddButton("Copy", Sub() PdfViewer.CopySelection())
        End Sub
    End Class

    ''' <summary>Search button and search text; Enter or the button finds the next match.</summary>
    Public Class PdfToolStripSearch
        Inherits PdfToolStrip

        Private _box As ToolStripTextBox

        Protected Overrides Sub CreateItems()
            Dim button = AddButton("Search", Sub() PdfViewer.FindNext(_box.Text))
            button.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
            _box = New ToolStripTextBox With {.Name = "SearchText"}
            AddHandler _box.KeyDown, Sub(s, e)
                                         If e.KeyCode = Keys.Enter AndAlso PdfViewer IsNot Nothing Then PdfViewer.FindNext(_box.Text) : e.SuppressKeyPress = True
                                     End Sub
            Items.Add(_box)
        End Sub
    End Class

    Public Class PdfToolStripRotate
        Inherits PdfToolStrip

        Protected Overrides Sub CreateItems()
            AddButton("Rotate left", Sub() PdfViewer.Rotate(-1))
            AddButton("Rotate right", Sub() PdfViewer.Rotate(1))
        End Sub
    End Class

    ''' <summary>Zoom out, the zoom in percent, zoom in.</summary>
    Public Class PdfToolStripZoom
        Inherits PdfToolStrip

        Private _label As ToolStripLabel

        Protected Overrides Sub CreateItems()
            AddButton("Zoom out", Sub() SetZoom(PdfViewer.Zoom / 1.25F))
            _label = New ToolStripLabel("100 %") With {.Name = "ZoomValue"}
            Items.Add(_label)
            AddButton("Zoom in", Sub() SetZoom(PdfViewer.Zoom * 1.25F))
        End Sub

        Private Sub SetZoom(z As Single)
            Dim v = PdfViewer
            v.Zoom = z
            v.SizeMode = SizeModes.Zoom
        End Sub

        Protected Overrides Sub UpdateItems()
            MyBase.UpdateItems()
            If _label IsNot Nothing AndAlso HasDocument Then _label.Text = $"{PdfViewer.Zoom * 100:0} %"
        End Sub
    End Class

    ''' <summary>Zoom levels in percent (ZoomLevel) plus fit width and fit page.</summary>
    Public Class PdfToolStripZoomEx
        Inherits PdfToolStrip

        Private _combo As ToolStripComboBox
        Private _levels As Single() = {50, 75, 100, 125, 150, 200, 400}

        Public Property ZoomLevel As Single()
            Get
                Return _levels
            End Get
            Set(value As Single())
                _levels = value
                _combo.Items.Clear()
                For Each l In _levels : _combo.Items.Add($"{l:0.##} %") : Next
            End Set
        End Property

        Protected Overrides Sub CreateItems()
            _combo = New ToolStripComboBox With {.Name = "ZoomLevels", .DropDownStyle = ComboBoxStyle.DropDownList}
            AddHandler _combo.SelectedIndexChanged, Sub()
                                                        If PdfViewer Is Nothing OrElse _combo.SelectedIndex < 0 Then Return
                                                        PdfViewer.Zoom = _levels(_combo.SelectedIndex) / 100.0F
                                                        PdfViewer.SizeMode = SizeModes.Zoom
                                                    End Sub
            Items.Add(_combo)
            ZoomLevel = If(_levels, New Single() {50, 75, 100, 125, 150, 200, 400}) ' CreateItems runs from the base constructor, before _levels is initialised
            AddButton("Fit width", Sub() PdfViewer.SizeMode = SizeModes.FitToWidth)
            AddButton("Fit page", Sub() PdfViewer.SizeMode = SizeModes.FitToSize)
        End Sub
    End Class

    ''' <summary>First, previous, page number of count, next, last.</summary>
    Public Class PdfToolStripPages
        Inherits PdfToolStrip

        Private _box As ToolStripTextBox
        Private _count As ToolStripLabel

        Protected Overrides Sub CreateItems()
            AddButton("|<", Sub() PdfViewer.CurrentIndex = 0)
            AddButton("<", Sub() PdfViewer.CurrentIndex -= 1)
            _box = New ToolStripTextBox With {.Name = "PageNumber", .Width = 40, .TextBoxTextAlign = HorizontalAlignment.Right}
            AddHandler _box.KeyDown, Sub(s, e)
                                         Dim n As Integer
                                         If e.KeyCode = Keys.Enter AndAlso PdfViewer IsNot Nothing AndAlso Integer.TryParse(_box.Text, n) Then PdfViewer.CurrentIndex = n - 1
                                     End Sub
            Items.Add(_box)
            _count = New ToolStripLabel("/ 0") With {.Name = "PageCount"}
            Items.Add(_count)
            AddButton(">", Sub() PdfViewer.CurrentIndex += 1)
            AddButton(">|", Sub() PdfViewer.CurrentIndex = PdfViewer.PageCount - 1)
        End Sub

        Protected Overrides Sub UpdateItems()
            MyBase.UpdateItems()
            If _box Is Nothing Then Return
            _box.Text = If(HasDocument, CStr(PdfViewer.CurrentIndex + 1), "")
            _count.Text = $"/ {If(HasDocument, PdfViewer.PageCount, 0)}"
        End Sub
    End Class

    Public Class PdfToolStripViewModes
        Inherits PdfToolStrip

        Private _vertical, _single As ToolStripButton

        Protected Overrides Sub CreateItems()
            _vertical = AddButton("Continuous", Sub() PdfViewer.ViewMode = ViewModes.Vertical)
            _single = AddButton("Single page", Sub() PdfViewer.ViewMode = ViewModes.SinglePage)
        End Sub

        Protected Overrides Sub UpdateItems()
            MyBase.UpdateItems()
            If _single Is Nothing OrElse PdfViewer Is Nothing Then Return
            _vertical.Checked = PdfViewer.ViewMode = ViewModes.Vertical
            _single.Checked = PdfViewer.ViewMode = ViewModes.SinglePage
        End Sub
    End Class
End Namespace
