' Stand-in for Syncfusion PdfViewerControl: a tool bar over the Pdfium stand-in's viewer, so pages, search, copy and printing are handed to PDFium.
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports Patagames.Pdf.Net.Controls.WinForms

Namespace Syncfusion.Windows.PdfViewer
    Public Enum PdfViewerPrintOrientation
        Auto
    End Enum

    Public Enum PdfViewerPrintSize
        ActualSize
    End Enum

    Public Class PdfViewerPrinterSettings
        Public Property Copies As Integer = 1
        Public Property PageOrientation As PdfViewerPrintOrientation
        Public Property PageSize As PdfViewerPrintSize
        Public Property PrintLocation As PointF
        Public Property ShowPrintStatusDialog As Boolean = True
    End Class
End Namespace

Namespace Syncfusion.Windows.Forms.PdfViewer
    Public Enum PdfViewerCursorMode
        [Default]
    End Enum
    Public Enum VisualStyle
        [Default]
    End Enum
    Public Enum ZoomMode
        [Default]
    End Enum
    Public Enum PdfRenderingEngine
        Pdfium
    End Enum

    Public Class MessageBoxSettings
        Public Property EnableNotification As Boolean = True
    End Class

    Public Class TextSearchSettings
        Public Property CurrentInstanceColor As Color
        Public Property HighlightAllInstance As Boolean
        Public Property OtherInstanceColor As Color
    End Class

    ''' <summary>A tool bar button; IsVisible shows or hides it.</summary>
    Public Class ToolbarItem
        Friend ReadOnly Item As ToolStripItem
        Friend Sub New(item As ToolStripItem)
            Me.Item = item
        End Sub
        Public Property IsVisible As Boolean
            Get
                Return Item.Available
            End Get
            Set(value As Boolean)
                Item.Available = value
            End Set
        End Property
    End Class

    Public Class ToolbarSettings
        Public ReadOnly Property OpenButton As ToolbarItem
        Public ReadOnly Property SaveButton As ToolbarItem
        Public ReadOnly Property PrintButton As ToolbarItem
        Public ReadOnly Property SelectionButton As ToolbarItem
        Friend Sub New(open As ToolStripItem, save As ToolStripItem, print As ToolStripItem, selection As ToolStripItem)
            OpenButton = New ToolbarItem(open) : SaveButton = New ToolbarItem(save)
            PrintButton = New ToolbarItem(print) : SelectionButton = New ToolbarItem(selection)
        End Sub
    End Class

    Public Class BeginPrintEventArgs
        Inherits System.ComponentModel.CancelEventArgs
    End Class

    Public Class EndPrintEventArgs
        Inherits EventArgs
    End Class

    Public Class PrintProgressEventArgs
        Inherits EventArgs
        Public ReadOnly Property PageIndex As Integer
        Public ReadOnly Property PageCount As Integer
        Friend Sub New(index As Integer, count As Integer)
            PageIndex = index : PageCount = count
        End Sub
    End Class

    Public Class PdfViewerControl
        Inherits Panel

        Public Event BeginPrint As EventHandler(Of BeginPrintEventArgs)
        Public Event EndPrint As EventHandler(Of EndPrintEventArgs)
        Public Event PrintProgress As EventHandler(Of PrintProgressEventArgs)

        Private ReadOnly _viewer As New Patagames.Pdf.Net.Controls.WinForms.PdfViewer With {.Dock = DockStyle.Fill, .SizeMode = SizeModes.FitToWidth, .BackColor = SystemColors.ControlDark}
        Private ReadOnly _bar As New ToolStrip With {.GripStyle = ToolStripGripStyle.Hidden}
        Private ReadOnly _search As New ToolStripTextBox With {.ToolTipText = "Search"}
        Private _printDocument As PdfPrintDocument

        Public Sub New()
            Dim open = _bar.Items.Add("Open", Nothing, Sub() OpenFile())
            Dim save = _bar.Items.Add("Save", Nothing, Sub() SaveFile())
            Dim print = _bar.Items.Add("Print", Nothing, Sub() Me.Print(True))
            Dim selection = _bar.Items.Add("Copy", Nothing, Sub() _viewer.CopySelection())
            _bar.Items.Add(New ToolStripButton("<", Nothing, Sub() _viewer.CurrentIndex -= 1))
            _bar.Items.Add(New ToolStripButton(">", Nothing, Sub() _viewer.CurrentIndex += 1))
            _bar.Items.Add(_search)
            AddHandler _search.KeyDown, Sub(s, e)
                                            If e.KeyCode = Keys.Enter Then _viewer.FindNext(_search.Text) : e.SuppressKeyPress = True
                                        End Sub
            ToolbarSettings = New ToolbarSettings(open, save, print, selection)
            Controls.Add(_viewer)
            Controls.Add(_bar)
        End Sub

#Region "Designer properties"
        Public Property CanApplyTheme As Boolean
        Public Property CursorMode As PdfViewerCursorMode
        Public Property EnableContextMenu As Boolean = True
        Public Property EnableNotificationBar As Boolean = True
        Public Property HorizontalScrollOffset As Integer
        Public Property IsBookmarkEnabled As Boolean = True
        Public Property IsTextSelectionEnabled As Boolean = True
        Public Property MessageBoxSettings As New MessageBoxSettings
        Public Property MinimumZoomPercentage As Integer = 50
        Public Property PageBorderThickness As Integer = 1
        Public Property PrinterSettings As New Syncfusion.Windows.PdfViewer.PdfViewerPrinterSettings
        Public Property ReferencePath As String
        Public Property ScrollDisplacementValue As Integer
        Public Property ShowHorizontalScrollBar As Boolean = True
        Public Property ShowVerticalScrollBar As Boolean = True
        Public Property TextSearchSettings As New TextSearchSettings
        Public Property ThemeName As String = "Default"
        Public Property VerticalScrollOffset As Integer
        Public Property VisualStyle As VisualStyle
        Public Property ZoomMode As ZoomMode
        Public Property RenderingEngine As PdfRenderingEngine
        Public ReadOnly Property ToolbarSettings As ToolbarSettings

        Public Property IsTextSearchEnabled As Boolean
            Get
                Return _search.Available
            End Get
            Set(value As Boolean)
                _search.Available = value
            End Set
        End Property

        Public Property ShowToolBar As Boolean
            Get
                Return _bar.Visible
            End Get
            Set(value As Boolean)
                _bar.Visible = value
            End Set
        End Property

        ''' <summary>Gap between pages in pixels.</summary>
        Public Property SpaceBetweenPages As Integer
            Get
                Return _viewer.PageMargin.Bottom * 2
            End Get
            Set(value As Integer)
                _viewer.PageMargin = New Padding(value \ 2)
            End Set
        End Property
#End Region

        Public Sub Load(stream As IO.Stream)
            _printDocument = Nothing
            _viewer.LoadDocument(stream)
        End Sub

        Public Sub Unload()
            _printDocument = Nothing
            _viewer.CloseDocument()
        End Sub

        ''' <summary>The print document of the loaded PDF (Nothing without a document).</summary>
        Public ReadOnly Property PrintDocument As PrintDocument
            Get
                If _printDocument Is Nothing AndAlso _viewer.Document IsNot Nothing Then
                    _printDocument = New PdfPrintDocument(_viewer.Document)
                    _printDocument.PrinterSettings.Copies = CShort(PrinterSettings.Copies)
                    Dim printed = 0
                    AddHandler _printDocument.BeginPrint, Sub(s, e)
                                                              printed = 0
                                                              Dim args As New BeginPrintEventArgs
                                                              RaiseEvent BeginPrint(Me, args)
                                                              If args.Cancel Then e.Cancel = True
                                                          End Sub
                    AddHandler _printDocument.PrintPage, Sub(s, e)
                                                             RaiseEvent PrintProgress(Me, New PrintProgressEventArgs(printed, _viewer.PageCount))
                                                             printed += 1
                                                         End Sub
                    AddHandler _printDocument.EndPrint, Sub(s, e) RaiseEvent EndPrint(Me, New EndPrintEventArgs)
                End If
                Return _printDocument
            End Get
        End Property

        Public Sub Print(showPrintDialog As Boolean)
            Dim doc = PrintDocument
            If doc Is Nothing Then Return
            If showPrintDialog Then
                Using dlg As New PrintDialog With {.Document = doc, .AllowSomePages = True, .UseEXDialog = True}
                    If dlg.ShowDialog(Me) <> DialogResult.OK Then Return
                End Using
            End If
            doc.Print()
        End Sub

        Private Sub OpenFile()
            Using dlg As New OpenFileDialog With {.Filter = "PDF|*.pdf"}
                If dlg.ShowDialog(Me) = DialogResult.OK Then
                    Using fs = IO.File.OpenRead(dlg.FileName)
                        Load(fs)
                    End Using
                End If
            End Using
        End Sub

        Private Sub SaveFile()
            If _viewer.Document Is Nothing Then Return
            Using dlg As New SaveFileDialog With {.Filter = "PDF|*.pdf"}
                If dlg.ShowDialog(Me) = DialogResult.OK Then
                    Using fs = IO.File.Create(dlg.FileName)
                        _viewer.Document.Save(fs)
                    End Using
                End If
            End Using
        End Sub
    End Class
End Namespace
