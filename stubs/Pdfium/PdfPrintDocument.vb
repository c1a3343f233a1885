' Stand-in for Patagames Pdfium.Net (PdfPrintDocument and BookmarksViewer): pages are rendered by PDFium for the printer; bookmarks are read through PDFium.
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports Patagames.Pdf

Namespace Patagames.Pdf.Net.Controls.WinForms

    ''' <summary>Prints the document's pages, each rendered by PDFium at 200 dpi and fitted into the margins.</summary>
    Public Class PdfPrintDocument
        Inherits PrintDocument

        Private ReadOnly _document As PdfDocument
        Private _next As Integer, _last As Integer

        ''' <summary>
        ''' The constructor is Friend here, so only code in this assembly can create a
        ''' PdfPrintDocument. In Pdfium.Net, any caller can build one from a PdfDocument through a
        ''' public constructor.
        ''' </summary>
        Friend Sub New(document As PdfDocument)
            _document = document
        End Sub

        Protected Overrides Sub OnBeginPrint(e As PrintEventArgs)
            MyBase.OnBeginPrint(e)
            Dim count = _document.Pages.Count
            _next = 0 : _last = count - 1
            If PrinterSettings.PrintRange = PrintRange.SomePages Then
                _next = Math.Max(0, PrinterSettings.FromPage - 1)
                _last = Math.Min(count - 1, PrinterSettings.ToPage - 1)
            End If
        End Sub

        Protected Overrides Sub OnPrintPage(e As PrintPageEventArgs)
            MyBase.OnPrintPage(e)
            If e.Cancel Then Return
            Using page = _document.Pages(_next)
                Dim m = e.MarginBounds
                Dim f = Math.Min(m.Width / page.Width, m.Height / page.Height)
                Dim w = CInt(page.Width * f), h = CInt(page.Height * f)
                Using bmp = RenderPage(page.Handle, CInt(page.Width / 72 * 200), CInt(page.Height / 72 * 200), 0, &H800, Color.White)
                    e.Graphics.DrawImage(bmp, New Rectangle(m.X + (m.Width - w) \ 2, m.Y + (m.Height - h) \ 2, w, h))
                End Using
            End Using
            _next += 1
            e.HasMorePages = _next <= _last
        End Sub
    End Class

    ''' <summary>Tree of the document's bookmarks; a click shows the bookmark's page in the viewer.</summary>
    Public Class BookmarksViewer
        Inherits TreeView

        Private _viewer As PdfViewer

        Public Sub New()
        End Sub

        Public Sub New(container As System.ComponentModel.IContainer)
            container.Add(Me)
        End Sub

        Public Property PdfViewer As PdfViewer
            Get
                Return _viewer
            End Get
            Set(value As PdfViewer)
                If _viewer IsNot Nothing Then RemoveHandler _viewer.DocumentChanged, AddressOf Reload
                _viewer = value
                If _viewer IsNot Nothing Then AddHandler _viewer.DocumentChanged, AddressOf Reload
                Reload(Me, EventArgs.Empty)
            End Set
        End Property

        Private Sub Reload(sender As Object, e As EventArgs)
            Nodes.Clear()
            If _viewer?.Document Is Nothing Then Return
            AddChildren(Nodes, IntPtr.Zero, 0)
        End Sub

        Private Sub AddChildren(target As TreeNodeCollection, parent As IntPtr, depth As Integer)
            Dim doc = _viewer.Document.Handle
            Dim bm = FPDFBookmark_GetFirstChild(doc, parent)
            While bm <> IntPtr.Zero AndAlso depth < 32
                Dim b = bm
                Dim node = target.Add(ReadUtf16(Function(buf, l) FPDFBookmark_GetTitle(b, buf, l)))
                Dim dest = FPDFBookmark_GetDest(doc, bm)
                node.Tag = If(dest = IntPtr.Zero, -1, FPDFDest_GetDestPageIndex(doc, dest))
                AddChildren(node.Nodes, bm, depth + 1)
                bm = FPDFBookmark_GetNextSibling(doc, bm)
            End While
        End Sub

        Protected Overrides Sub OnAfterSelect(e As TreeViewEventArgs)
            MyBase.OnAfterSelect(e)
            If _viewer IsNot Nothing AndAlso CInt(e.Node.Tag) >= 0 Then _viewer.CurrentIndex = CInt(e.Node.Tag)
        End Sub
    End Class
End Namespace
