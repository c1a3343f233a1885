' Stand-in for Patagames Pdfium.Net (enums set by the designer and callers); the PDF work is handed to PDFium.
Namespace Patagames.Pdf.Enums
    ''' <summary>PDFium render flags (values as in fpdfview.h).</summary>
    <Flags> Public Enum RenderFlags
        FPDF_ANNOT = &H1
        FPDF_LCD_TEXT = &H2
        FPDF_NO_CATCH = &H100
    End Enum

    Public Enum BlendTypes
        FXDIB_BLEND_MULTIPLY = 1
    End Enum

    ''' <summary>Stock fonts; the names are passed to PDFium's standard font loader.</summary>
    Public Enum FontStockNames
        Arial
    End Enum

    ''' <summary>Named in an Imports of FormMainDPI.7.vb; nothing from it is called.</summary>
    Public NotInheritable Class FpdfFormfill
        Private Sub New()
        End Sub
    End Class
End Namespace

Namespace Patagames.Pdf.Net.Controls.WinForms
    Public Enum SizeModes
        FitToSize
        FitToWidth
        Zoom
    End Enum

    Public Enum ViewModes
        Vertical
        SinglePage
    End Enum

    Public Enum MouseModes
        [Default]
    End Enum
End Namespace
