' Stand-in for Patagames Pdfium.Net (Controls.WinForms.PdfViewer): a scrollable control that paints the pages PDFium renders, with text selection and search through PDFium's text API.
Imports System.Drawing
Imports System.Windows.Forms
Imports Patagames.Pdf
Imports Patagames.Pdf.Enums

Namespace Patagames.Pdf.Net.Controls.WinForms

    Public Class PdfViewer
        Inherits Panel

        Public Event SelectionChanged As EventHandler
        Friend Event DocumentChanged As EventHandler
        Friend Event CurrentPageChanged As EventHandler
        Friend Event ZoomChanged As EventHandler

        Private _document As PdfDocument
        Private _sizes As SizeF() = {}
        Private _rects As New Dictionary(Of Integer, Rectangle)
        Private ReadOnly _pages As New Dictionary(Of Integer, PdfPage)
        Private ReadOnly _bitmaps As New Dictionary(Of Integer, Bitmap)
        Private _scale As Single = 1
        Private _rotation As Integer
        Private _current As Integer = -1
        Private _selPage As Integer = -1, _selStart As Integer = -1, _selEnd As Integer = -1

        Public Sub New()
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
            AutoScroll = True
            PdfCommon.Initialize()
        End Sub

#Region "Designer properties"
        ''' <summary>
        ''' This stub reads only CurrentPageHighlightColor, PageBackColor, PageBorderColor,
        ''' PageMargin, PageSeparatorColor, RenderFlags, ShowCurrentPageHighlight, ShowPageSeparator
        ''' and TextSelectColor. The other designer properties are only stored. In Pdfium.Net they
        ''' change how pages are loaded, aligned and drawn.
        ''' </summary>
        Public Property CurrentPageHighlightColor As Color = SystemColors.Control
        Public Property FormHighlightColor As Color = Color.WhiteSmoke
        Public Property FormsBlendMode As BlendTypes = BlendTypes.FXDIB_BLEND_MULTIPLY
        Public Property LoadingIconText As String = "Loading..."
        Public Property MouseMode As MouseModes = MouseModes.Default
        Public Property OptimizedLoadThreshold As Integer = 1000
        Public Property PageAlign As ContentAlignment = ContentAlignment.MiddleCenter
        Public Property PageAutoDispose As Boolean = True
        Public Property PageBackColor As Color = Color.White
        Public Property PageBorderColor As Color = Color.Black
        Public Property PageMargin As Padding = New Padding(10)
        Public Property PageSeparatorColor As Color = Color.Gray
        Public Property RenderFlags As RenderFlags = RenderFlags.FPDF_LCD_TEXT
        Public Property ShowCurrentPageHighlight As Boolean
        Public Property ShowLoadingIcon As Boolean = True
        Public Property ShowPageSeparator As Boolean = True
        Public Property TextSelectColor As Color = Color.FromArgb(70, 70, 130, 180)
        Public Property TilesCount As Integer = 2
        Public Property UseProgressiveRender As Boolean = True

        Private _sizeMode As SizeModes = SizeModes.FitToSize
        Public Property SizeMode As SizeModes
            Get
                Return _sizeMode
            End Get
            Set(value As SizeModes)
                _sizeMode = value
                UpdateLayout()
            End Set
        End Property

        Private _viewMode As ViewModes = ViewModes.Vertical
        Public Property ViewMode As ViewModes
            Get
                Return _viewMode
            End Get
            Set(value As ViewModes)
                _viewMode = value
                UpdateLayout()
                ScrollToPage(_current)
            End Set
        End Property

        Private _zoom As Single = 1
        ''' <summary>Zoom factor (1 = 100 %). In the fit modes it reports the zoom that the fit gives.</summary>
        Public Property Zoom As Single
            Get
                Return If(_sizeMode = SizeModes.Zoom, _zoom, _scale * 72.0F / 96.0F)
            End Get
            Set(value As Single)
                _zoom = Math.Max(0.05F, Math.Min(20.0F, value))
                UpdateLayout()
            End Set
        End Property
#End Region

#Region "Document"
        Public Property Document As PdfDocument
            Get
                Return _document
            End Get
            Set(value As PdfDocument)
                If value Is _document Then Return
                ClearPages()
                If _document IsNot Nothing Then _document.Dispose()
                _document = value
                _selPage = -1
                _sizes = {}
                If _document IsNot Nothing Then
                    _sizes = Enumerable.Range(0, _document.Pages.Count).Select(Function(i)
                                                                                   Dim s As SizeF
                                                                                   FPDF_GetPageSizeByIndexF(_document.Handle, i, s)
                                                                                   Return s
                                                                               End Function).ToArray()
                End If
                _current = If(_sizes.Length > 0, 0, -1)
                AutoScrollPosition = Point.Empty
                UpdateLayout()
                RaiseEvent DocumentChanged(Me, EventArgs.Empty)
                RaiseEvent CurrentPageChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Public Sub LoadDocument(stream As IO.Stream)
            If stream.CanSeek Then stream.Position = 0
            Using ms As New IO.MemoryStream
                stream.CopyTo(ms)
                Document = PdfDocument.Load(ms.ToArray())
            End Using
        End Sub

        Public Sub CloseDocument()
            Document = Nothing
        End Sub

        Friend ReadOnly Property PageCount As Integer
            Get
                Return _sizes.Length
            End Get
        End Property

        Public Property CurrentIndex As Integer
            Get
                Return _current
            End Get
            Set(value As Integer)
                If _sizes.Length = 0 Then _current = -1 : Return
                value = Math.Max(0, Math.Min(_sizes.Length - 1, value))
                If value <> _current Then
                    _current = value
                    If _viewMode = ViewModes.SinglePage Then UpdateLayout()
                    RaiseEvent CurrentPageChanged(Me, EventArgs.Empty)
                End If
                ScrollToPage(value)
            End Set
        End Property

        Friend Function GetPage(index As Integer) As PdfPage
            If Not _pages.ContainsKey(index) Then _pages(index) = _document.Pages(index)
            Return _pages(index)
        End Function

        Private Sub ClearPages()
            For Each b In _bitmaps.Values : b.Dispose() : Next
            _bitmaps.Clear()
            For Each p In _pages.Values : p.Dispose() : Next
            _pages.Clear()
        End Sub

        ''' <summary>Turns every page a quarter turn (clockwise when steps is 1, counter-clockwise when -1).</summary>
        Friend Sub Rotate(steps As Integer)
            _rotation = (_rotation + steps + 4) Mod 4
            UpdateLayout()
            ScrollToPage(_current)
        End Sub
#End Region

#Region "Layout and painting"
        Private Function RotatedSize(i As Integer) As SizeF
            Dim s = _sizes(i)
            Return If(_rotation Mod 2 = 1, New SizeF(s.Height, s.Width), s)
        End Function

        Private Sub UpdateLayout()
            _rects.Clear()
            If _sizes.Length > 0 Then
                Dim shown = If(_viewMode = ViewModes.SinglePage, {Math.Max(0, _current)}, Enumerable.Range(0, _sizes.Length).ToArray())
                Dim ref = RotatedSize(Math.Max(0, _current))
                Dim availW = ClientSize.Width - Padding.Horizontal - PageMargin.Horizontal - SystemInformation.VerticalScrollBarWidth
                Dim availH = ClientSize.Height - Padding.Vertical - PageMargin.Vertical
                Select Case _sizeMode
                    Case SizeModes.FitToWidth : _scale = availW / ref.Width
                    Case SizeModes.FitToSize : _scale = Math.Min(availW / ref.Width, availH / ref.Height)
                    Case Else : _scale = _zoom * 96.0F / 72.0F
                End Select
                _scale = Math.Max(0.05F, _scale)
                Dim maxW = shown.Max(Function(i) CInt(RotatedSize(i).Width * _scale))
                Dim totalW = Math.Max(maxW + Padding.Horizontal + PageMargin.Horizontal, ClientSize.Width - SystemInformation.VerticalScrollBarWidth)
                Dim y = Padding.Top
                For Each i In shown
                    Dim sz = RotatedSize(i)
                    Dim w = CInt(sz.Width * _scale), h = CInt(sz.Height * _scale)
                    y += PageMargin.Top
                    _rects(i) = New Rectangle((totalW - w) \ 2, y, w, h)
                    y += h + PageMargin.Bottom
                Next
                AutoScrollMinSize = New Size(totalW, y + Padding.Bottom)
            Else
                AutoScrollMinSize = Size.Empty
            End If
            For Each b In _bitmaps.Values : b.Dispose() : Next
            _bitmaps.Clear()
            Invalidate()
            RaiseEvent ZoomChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            If _sizeMode <> SizeModes.Zoom Then UpdateLayout()
        End Sub

        Private Sub ScrollToPage(i As Integer)
            If _rects.ContainsKey(i) Then AutoScrollPosition = New Point(-AutoScrollPosition.X, Math.Max(0, _rects(i).Top - PageMargin.Top))
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If _document Is Nothing Then Return
            Dim g = e.Graphics
            Dim offset = AutoScrollPosition
            Dim visible As New HashSet(Of Integer)
            For Each kv In _rects
                Dim r = kv.Value : r.Offset(offset)
                If Not r.IntersectsWith(ClientRectangle) Then Continue For
                visible.Add(kv.Key)
                If Not _bitmaps.ContainsKey(kv.Key) Then
                    ' Each visible page is rendered at once into one whole-page bitmap, with no
                    ' tiles and no progressive rendering as in Pdfium.Net. The bitmap is dropped
                    ' on every layout change and when the page leaves the client area.
                    _bitmaps(kv.Key) = RenderPage(GetPage(kv.Key).Handle, r.Width, r.Height, _rotation, CInt(RenderFlags), PageBackColor)
                End If
                g.DrawImageUnscaled(_bitmaps(kv.Key), r.Location)
                Using pen As New Pen(If(ShowCurrentPageHighlight AndAlso kv.Key = _current, CurrentPageHighlightColor, PageBorderColor))
                    g.DrawRectangle(pen, r.X - 1, r.Y - 1, r.Width + 1, r.Height + 1)
                End Using
                If ShowPageSeparator Then
                    Using pen As New Pen(PageSeparatorColor)
                        Dim ly = r.Bottom + PageMargin.Bottom
                        g.DrawLine(pen, 0, ly, ClientSize.Width, ly)
                    End Using
                End If
                If kv.Key = _selPage Then
                    Using br As New SolidBrush(TextSelectColor)
                        For Each sr In SelectionRects(kv.Key, _rects(kv.Key))
                            sr.Offset(offset)
                            g.FillRectangle(br, sr)
                        Next
                    End Using
                End If
            Next
            For Each k In _bitmaps.Keys.Where(Function(i) Not visible.Contains(i)).ToList()
                _bitmaps(k).Dispose() : _bitmaps.Remove(k)
            Next
        End Sub

        Protected Overrides Sub OnScroll(se As ScrollEventArgs)
            MyBase.OnScroll(se)
            UpdateCurrentFromScroll()
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            UpdateCurrentFromScroll()
            Invalidate()
        End Sub

        Private Sub UpdateCurrentFromScroll()
            If _viewMode = ViewModes.SinglePage OrElse _rects.Count = 0 Then Return
            Dim top = -AutoScrollPosition.Y + ClientSize.Height \ 3
            Dim hit = _rects.Where(Function(kv) kv.Value.Bottom + PageMargin.Bottom >= top).Select(Function(kv) kv.Key).DefaultIfEmpty(_sizes.Length - 1).First()
            If hit <> _current Then
                _current = hit
                RaiseEvent CurrentPageChanged(Me, EventArgs.Empty)
            End If
        End Sub
#End Region

#Region "Text selection, copy and search"
        Public ReadOnly Property SelectedText As String
            Get
                If _selPage < 0 OrElse _selStart < 0 OrElse _selEnd < 0 Then Return String.Empty
                Dim a = Math.Min(_selStart, _selEnd), b = Math.Max(_selStart, _selEnd)
                Return GetPage(_selPage).GetText(a, b - a + 1)
            End Get
        End Property

        Private Function SelectionRects(page As Integer, r As Rectangle) As List(Of Rectangle)
            Dim list As New List(Of Rectangle)
            If _selStart < 0 OrElse _selEnd < 0 Then Return list
            Dim p = GetPage(page)
            Dim a = Math.Min(_selStart, _selEnd), n = Math.Abs(_selEnd - _selStart) + 1
            For i = 0 To FPDFText_CountRects(p.TextPage, a, n) - 1
                Dim l, t, rr, b As Double
                FPDFText_GetRect(p.TextPage, i, l, t, rr, b)
                Dim x1, y1, x2, y2 As Integer
                FPDF_PageToDevice(p.Handle, r.X, r.Y, r.Width, r.Height, _rotation, l, t, x1, y1)
                FPDF_PageToDevice(p.Handle, r.X, r.Y, r.Width, r.Height, _rotation, rr, b, x2, y2)
                list.Add(Rectangle.FromLTRB(Math.Min(x1, x2), Math.Min(y1, y2), Math.Max(x1, x2), Math.Max(y1, y2)))
            Next
            Return list
        End Function

        Private Function CharAt(pt As Point, ByRef page As Integer) As Integer
            pt.Offset(-AutoScrollPosition.X, -AutoScrollPosition.Y)
            For Each kv In _rects
                If kv.Value.Contains(pt) Then
                    page = kv.Key
                    Dim p = GetPage(page), px, py As Double, r = kv.Value
                    FPDF_DeviceToPage(p.Handle, r.X, r.Y, r.Width, r.Height, _rotation, pt.X, pt.Y, px, py)
                    Return FPDFText_GetCharIndexAtPos(p.TextPage, px, py, 10, 10)
                End If
            Next
            Return -1
        End Function

        Private Sub SetSelection(page As Integer, start As Integer, [end] As Integer)
            _selPage = page : _selStart = start : _selEnd = [end]
            Invalidate()
            RaiseEvent SelectionChanged(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
            If e.Button <> MouseButtons.Left OrElse _document Is Nothing Then Return
            Dim page = -1, idx = CharAt(e.Location, page)
            If page >= 0 AndAlso page <> _current Then _current = page : RaiseEvent CurrentPageChanged(Me, EventArgs.Empty)
            SetSelection(page, idx, idx)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If e.Button <> MouseButtons.Left OrElse _selPage < 0 Then Return
            Dim page = -1, idx = CharAt(e.Location, page)
            ' The selection stays on one page, because points over any other page are ignored
            ' here. In Pdfium.Net, a selection can run from one page to another.
            If page = _selPage AndAlso idx >= 0 Then
                If _selStart < 0 Then _selStart = idx
                If idx <> _selEnd Then SetSelection(_selPage, _selStart, idx)
            End If
        End Sub

        Friend Sub SelectAll()
            If _current < 0 Then Return
            Dim n = FPDFText_CountChars(GetPage(_current).TextPage)
            If n > 0 Then SetSelection(_current, 0, n - 1)
        End Sub

        Friend Sub CopySelection()
            Dim t = SelectedText
            If t.Length > 0 Then Clipboard.SetText(t)
        End Sub

        ''' <summary>Finds the next occurrence after the selection (or from the current page), selects it and scrolls to it.</summary>
        Friend Function FindNext(text As String) As Boolean
            If _document Is Nothing OrElse String.IsNullOrEmpty(text) Then Return False
            Dim first = Math.Max(0, If(_selPage >= 0, _selPage, _current))
            For k = 0 To _sizes.Length
                Dim page = (first + k) Mod _sizes.Length
                Dim start = If(k = 0 AndAlso page = _selPage AndAlso _selStart >= 0, Math.Max(_selStart, _selEnd) + 1, 0)
                Dim sh = FPDFText_FindStart(GetPage(page).TextPage, text, UIntPtr.Zero, start)
                Try
                    If FPDFText_FindNext(sh) <> 0 Then
                        Dim idx = FPDFText_GetSchResultIndex(sh)
                        CurrentIndex = page
                        SetSelection(page, idx, idx + FPDFText_GetSchCount(sh) - 1)
                        Return True
                    End If
                Finally
                    FPDFText_FindClose(sh)
                End Try
            Next
            Return False
        End Function
#End Region

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then Document = Nothing
            MyBase.Dispose(disposing)
        End Sub
    End Class
End Namespace
