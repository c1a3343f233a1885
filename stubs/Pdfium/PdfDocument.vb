' Stand-in for Patagames Pdfium.Net (Patagames.Pdf.Net document model): the PDF work is handed to PDFium through Native.vb.
Imports System.Runtime.InteropServices
Imports Patagames.Pdf

Namespace Patagames.Pdf.Net

    Public NotInheritable Class PdfCommon
        Private Shared _initialized As Boolean

        ''' <summary>Initializes PDFium once; the licence key of the real library is not needed.</summary>
        Public Shared Sub Initialize(Optional licenseKey As String = Nothing)
            If Not _initialized Then
                FPDF_InitLibrary()
                _initialized = True
            End If
        End Sub
    End Class

    Public Class PdfDocument
        Implements IDisposable

        Friend Handle As IntPtr
        Private _buffer As IntPtr
        Private ReadOnly _meta As New Dictionary(Of String, String)

        Private Sub New()
        End Sub

        Public Shared Function Load(data As Byte()) As PdfDocument
            PdfCommon.Initialize()
            Dim doc As New PdfDocument With {._buffer = Marshal.AllocHGlobal(data.Length)}
            Marshal.Copy(data, 0, doc._buffer, data.Length)
            doc.Handle = FPDF_LoadMemDocument(doc._buffer, data.Length, Nothing)
            If doc.Handle = IntPtr.Zero Then
                Marshal.FreeHGlobal(doc._buffer)
                Throw New IO.InvalidDataException($"PDFium could not load the document (error {FPDF_GetLastError()}).")
            End If
            Return doc
        End Function

        Public ReadOnly Property Pages As New PdfPageCollection(Me)

        ''' <summary>
        ''' The Title, Subject, Author, Producer and Creator setters only store the value in _meta,
        ''' so later reads return it from here. Save does not write these values into the file,
        ''' unlike Pdfium.Net, whose setters change the document's Info dictionary.
        ''' </summary>
        Private Function Meta(tag As String) As String
            If _meta.ContainsKey(tag) Then Return _meta(tag)
            Return ReadUtf16(Function(b, l) FPDF_GetMetaText(Handle, tag, b, l))
        End Function

        Public Property Title As String
            Get
                Return Meta("Title")
            End Get
            Set(value As String)
                _meta("Title") = value
            End Set
        End Property
        Public Property Subject As String
            Get
                Return Meta("Subject")
            End Get
            Set(value As String)
                _meta("Subject") = value
            End Set
        End Property
        Public Property Author As String
            Get
                Return Meta("Author")
            End Get
            Set(value As String)
                _meta("Author") = value
            End Set
        End Property
        Public Property Producer As String
            Get
                Return Meta("Producer")
            End Get
            Set(value As String)
                _meta("Producer") = value
            End Set
        End Property
        Public Property Creator As String
            Get
                Return Meta("Creator")
            End Get
            Set(value As String)
                _meta("Creator") = value
            End Set
        End Property

        ''' <summary>Writes a full copy of the document (with generated page content) to the stream.</summary>
        Public Sub Save(stream As IO.Stream)
            Dim writer As New FPDF_FILEWRITE With {.version = 1}
            writer.WriteBlock = Function(self, data, size)
                                    Dim buf(CInt(size.ToUInt64()) - 1) As Byte
                                    Marshal.Copy(data, buf, 0, buf.Length)
                                    stream.Write(buf, 0, buf.Length)
                                    Return 1
                                End Function
            If FPDF_SaveAsCopy(Handle, writer, New UIntPtr(2UI)) = 0 Then Throw New IO.IOException("PDFium could not save the document.")
            GC.KeepAlive(writer.WriteBlock)
            stream.Flush()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            If Handle <> IntPtr.Zero Then
                FPDF_CloseDocument(Handle)
                Marshal.FreeHGlobal(_buffer)
                Handle = IntPtr.Zero
            End If
        End Sub
    End Class

    Public Class PdfPageCollection
        Implements IEnumerable(Of PdfPage)

        Private ReadOnly _doc As PdfDocument
        Friend Sub New(doc As PdfDocument)
            _doc = doc
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return FPDF_GetPageCount(_doc.Handle)
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As PdfPage
            Get
                ' Each access loads a new PdfPage, which the caller has to dispose. Disposing the
                ' document does not close it. This differs from Pdfium.Net, whose collection keeps
                ' one page object per index.
                Return New PdfPage(_doc, index)
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator(Of PdfPage) Implements IEnumerable(Of PdfPage).GetEnumerator
            Return Enumerable.Range(0, Count).Select(Function(i) Item(i)).GetEnumerator()
        End Function
        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    Public Class PdfPage
        Implements IDisposable

        Friend ReadOnly Document As PdfDocument
        Friend ReadOnly Index As Integer
        Friend Handle As IntPtr
        Private _textPage As IntPtr

        Friend Sub New(doc As PdfDocument, index As Integer)
            Document = doc
            Me.Index = index
            Handle = FPDF_LoadPage(doc.Handle, index)
        End Sub

        ''' <summary>Width in PDF points.</summary>
        Public ReadOnly Property Width As Single
            Get
                Return FPDF_GetPageWidthF(Handle)
            End Get
        End Property
        ''' <summary>Height in PDF points.</summary>
        Public ReadOnly Property Height As Single
            Get
                Return FPDF_GetPageHeightF(Handle)
            End Get
        End Property

        Public ReadOnly Property PageObjects As New PdfPageObjectsCollection(Me)

        Public Sub GenerateContent(Optional ignored As Boolean = False)
            FPDFPage_GenerateContent(Handle)
        End Sub

        ''' <summary>PDFium text page, loaded when first needed.</summary>
        Friend ReadOnly Property TextPage As IntPtr
            Get
                If _textPage = IntPtr.Zero Then _textPage = FPDFText_LoadPage(Handle)
                Return _textPage
            End Get
        End Property

        Friend Function GetText(start As Integer, count As Integer) As String
            If count <= 0 Then Return String.Empty
            Dim buf(count) As UShort
            Dim n = FPDFText_GetText(TextPage, start, count, buf)
            Dim chars = buf.Take(Math.Max(0, n - 1)).Select(Function(c) ChrW(c)).ToArray()
            Return New String(chars)
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            If _textPage <> IntPtr.Zero Then FPDFText_ClosePage(_textPage) : _textPage = IntPtr.Zero
            If Handle <> IntPtr.Zero Then FPDF_ClosePage(Handle) : Handle = IntPtr.Zero
        End Sub
    End Class

    Public Class PdfPageObjectsCollection
        Private ReadOnly _page As PdfPage
        Friend Sub New(page As PdfPage)
            _page = page
        End Sub

        ''' <summary>Inserts the object into the page; the page owns it from then on.</summary>
        Public Sub Add(obj As PdfTextObject)
            FPDFPage_InsertObject(_page.Handle, obj.Handle)
        End Sub
    End Class

    Public Class PdfFont
        Friend Handle As IntPtr
        Friend DocHandle As IntPtr

        Public Shared Function CreateStock(doc As PdfDocument, name As Patagames.Pdf.Enums.FontStockNames) As PdfFont
            Return CreateStandard(doc, name.ToString())
        End Function

        ''' <summary>Loads one of PDFium's standard fonts (Helvetica, Arial, Times-Roman...) into the document.</summary>
        Friend Shared Function CreateStandard(doc As PdfDocument, name As String) As PdfFont
            Return New PdfFont With {.Handle = FPDFText_LoadStandardFont(doc.Handle, name), .DocHandle = doc.Handle}
        End Function
    End Class

    Public Class PdfTextObject
        Friend Handle As IntPtr
        Private _color As Drawing.Color

        ''' <summary>Creates a black text object whose baseline starts at (x, y) in PDF points from the lower-left corner.</summary>
        Public Shared Function Create(text As String, x As Single, y As Single, font As PdfFont, fontSize As Single) As PdfTextObject
            Return Create(text, New FS_MATRIX(1, 0, 0, 1, x, y), font, fontSize, Drawing.Color.Black)
        End Function

        Friend Shared Function Create(text As String, m As FS_MATRIX, font As PdfFont, fontSize As Single, color As Drawing.Color) As PdfTextObject
            Dim obj As New PdfTextObject With {.Handle = FPDFPageObj_CreateTextObj(font.DocHandle, font.Handle, fontSize), ._color = color}
            FPDFText_SetText(obj.Handle, text)
            FPDFPageObj_SetFillColor(obj.Handle, color.R, color.G, color.B, color.A)
            FPDFPageObj_Transform(obj.Handle, m.a, m.b, m.c, m.d, m.e, m.f)
            Return obj
        End Function

        ''' <summary>Sets the fill (or, with isStroke, the stroke) alpha, 0 to 1.</summary>
        Public Sub SetOpacity(opacity As Single, isStroke As Boolean)
            Dim a = CUInt(Math.Max(0, Math.Min(255, opacity * 255)))
            If isStroke Then
                FPDFPageObj_SetStrokeColor(Handle, _color.R, _color.G, _color.B, a)
            Else
                FPDFPageObj_SetFillColor(Handle, _color.R, _color.G, _color.B, a)
            End If
        End Sub
    End Class

    Namespace EventArguments
        Public Class EventArgs(Of T)
            Inherits System.EventArgs
            Public ReadOnly Property Value As T
            Public Sub New(value As T)
                Me.Value = value
            End Sub
        End Class
    End Namespace
End Namespace

Namespace Patagames.Pdf
    ''' <summary>PDF transformation matrix [a b c d e f].</summary>
    Public Structure FS_MATRIX
        Public a, b, c, d, e, f As Single

        Public Sub New(a As Single, b As Single, c As Single, d As Single, e As Single, f As Single)
            Me.a = a : Me.b = b : Me.c = c : Me.d = d : Me.e = e : Me.f = f
        End Sub

        ''' <summary>Rotates by angle degrees, before (prepended) or after the current transform.</summary>
        Public Sub Rotate(angle As Single, prepended As Boolean)
            Dim r = angle * Math.PI / 180, cs = CSng(Math.Cos(r)), sn = CSng(Math.Sin(r))
            Dim m As New FS_MATRIX(cs, sn, -sn, cs, 0, 0)
            Dim r2 = If(prepended, Multiply(m, Me), Multiply(Me, m))
            a = r2.a : b = r2.b : c = r2.c : d = r2.d : e = r2.e : f = r2.f
        End Sub

        ''' <summary>True when the matrix turns by 90 or 270 degrees (a and d zero, b or c not).</summary>
        Public ReadOnly Property Is90Rotated As Boolean
            Get
                Return Math.Abs(a) < 0.001 AndAlso Math.Abs(d) < 0.001 AndAlso (b <> 0 OrElse c <> 0)
            End Get
        End Property

        Private Shared Function Multiply(m1 As FS_MATRIX, m2 As FS_MATRIX) As FS_MATRIX
            Return New FS_MATRIX(m1.a * m2.a + m1.b * m2.c, m1.a * m2.b + m1.b * m2.d,
                                 m1.c * m2.a + m1.d * m2.c, m1.c * m2.b + m1.d * m2.d,
                                 m1.e * m2.a + m1.f * m2.c + m2.e, m1.e * m2.b + m1.f * m2.d + m2.f)
        End Function
    End Structure
End Namespace
