' Stand-in for Syncfusion.Pdf (PdfLoadedDocument, PdfLoadedPage, PdfGraphics): drawing text on loaded pages and saving is handed to PDFium through the Pdfium stand-in.
Imports System.Drawing
Imports Patagames.Pdf
Imports Patagames.Pdf.Net
Imports Syncfusion.Pdf.Graphics

Namespace Syncfusion.Pdf.Parsing
    Public Class PdfLoadedDocument
        Friend ReadOnly Document As PdfDocument
        Private _pages As List(Of PdfLoadedPage)

        Public Sub New(data As Byte())
            Document = PdfDocument.Load(data)
        End Sub

        Public ReadOnly Property Pages As IEnumerable(Of PdfLoadedPage)
            Get
                If _pages Is Nothing Then _pages = Document.Pages.Select(Function(p) New PdfLoadedPage(p)).ToList()
                Return _pages
            End Get
        End Property

        ''' <summary>Writes the document, with everything drawn on its pages, to the stream.</summary>
        Public Sub Save(stream As IO.Stream)
            If _pages IsNot Nothing Then
                For Each p In _pages.Where(Function(x) x.Changed) : p.Page.GenerateContent() : Next
            End If
            Document.Save(stream)
        End Sub

        ''' <summary>Releases the loaded document.</summary>
        Public Sub Close(completely As Boolean)
            Document.Dispose()
        End Sub
    End Class
End Namespace

Namespace Syncfusion.Pdf
    Public Class PdfLoadedPage
        Friend ReadOnly Page As PdfPage
        Friend Changed As Boolean
        Private _graphics As PdfGraphics

        Friend Sub New(page As PdfPage)
            Me.Page = page
        End Sub

        ''' <summary>Page size in points.</summary>
        Public ReadOnly Property Size As SizeF
            Get
                Return New SizeF(Page.Width, Page.Height)
            End Get
        End Property

        Public ReadOnly Property Graphics As PdfGraphics
            Get
                If _graphics Is Nothing Then _graphics = New PdfGraphics(Me)
                Return _graphics
            End Get
        End Property
    End Class
End Namespace

Namespace Syncfusion.Pdf.Graphics
    Public Class PdfFont
        Friend ReadOnly Font As Font
        Friend Sub New(font As Font)
            Me.Font = font
        End Sub

        ''' <summary>Name of the PDF standard font that stands for this font's style.</summary>
        Friend ReadOnly Property StandardName As String
            Get
                Dim style = If(Font.Bold, "Bold", "") & If(Font.Italic, "Oblique", "")
                Return If(style = "", "Helvetica", "Helvetica-" & style)
            End Get
        End Property
    End Class

    ''' <summary>Stands in for an embedded TrueType font: text is written with the matching PDF standard font at the font's size in points.</summary>
    Public Class PdfTrueTypeFont
        Inherits PdfFont
        Public Sub New(font As Font)
            MyBase.New(font)
        End Sub
    End Class

    Public Class PdfBrush
        Friend ReadOnly Color As Color
        Friend Sub New(color As Color)
            Me.Color = color
        End Sub
    End Class

    Public Structure PdfColor
        Friend ReadOnly Color As Color
        Public Sub New(color As Color)
            Me.Color = color
        End Sub
    End Structure

    Public Class PdfSolidBrush
        Inherits PdfBrush
        Public Sub New(color As PdfColor)
            MyBase.New(color.Color)
        End Sub
    End Class

    Public NotInheritable Class PdfBrushes
        Public Shared ReadOnly Property Gray As PdfBrush = New PdfBrush(Color.Gray)
    End Class

    ''' <summary>Draws on a page in top-left coordinates (points, y downwards), with rotation and transparency states.</summary>
    Public Class PdfGraphics
        Private ReadOnly _page As PdfLoadedPage
        Private _alpha As Single = 1, _angle As Single
        Private ReadOnly _states As New Stack(Of Tuple(Of Single, Single))

        Friend Sub New(page As PdfLoadedPage)
            _page = page
        End Sub

        Public Sub Save()
            _states.Push(Tuple.Create(_alpha, _angle))
        End Sub

        Public Sub Restore()
            If _states.Count = 0 Then Return
            Dim s = _states.Pop()
            _alpha = s.Item1 : _angle = s.Item2
        End Sub

        Public Sub SetTransparency(alpha As Single)
            _alpha = alpha
        End Sub

        ''' <summary>Rotates the coordinate system by angle degrees about its origin (clockwise on the page for positive angles).</summary>
        Public Sub RotateTransform(angle As Single)
            _angle += angle
        End Sub

        ''' <summary>Writes text whose top-left corner is at point (in the current rotated coordinates).</summary>
        Public Sub DrawString(text As String, font As PdfFont, brush As PdfBrush, point As PointF)
            Dim page = _page.Page
            Dim size = font.Font.SizeInPoints, ascent = size * 0.8F
            Dim r = _angle * Math.PI / 180, cs = CSng(Math.Cos(r)), sn = CSng(Math.Sin(r))
            Dim x = point.X, y = point.Y + ascent
            ' Text space (u right, v up) -> rotated top-left space -> PDF space (y up from the bottom).
            Dim m As New FS_MATRIX(cs, -sn, sn, cs, cs * x - sn * y, page.Height - sn * x - cs * y)
            Dim color = Drawing.Color.FromArgb(CInt(Math.Max(0, Math.Min(1, _alpha)) * brush.Color.A), brush.Color)
            Dim obj = PdfTextObject.Create(text, m, Patagames.Pdf.Net.PdfFont.CreateStandard(page.Document, font.StandardName), size, color)
            page.PageObjects.Add(obj)
            _page.Changed = True
        End Sub
    End Class
End Namespace
