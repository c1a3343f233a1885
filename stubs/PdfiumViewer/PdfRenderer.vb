' Stand-in for PdfiumViewer (PdfRenderer, PdfViewer): both show pages through the Pdfium stand-in's viewer, so the PDF work is handed to PDFium.
Imports System.Windows.Forms
Imports Patagames.Pdf.Net.Controls.WinForms

Namespace PdfiumViewer
    Public Enum PdfRotation
        Rotate0
    End Enum

    Public Enum PdfViewerZoomMode
        FitHeight
    End Enum

    ''' <summary>Page view: Page is the zero-based page shown, Rotation turns the pages in quarter turns.</summary>
    Public Class PdfRenderer
        Inherits Patagames.Pdf.Net.Controls.WinForms.PdfViewer

        Private _rotation As PdfRotation

        Public Property Page As Integer
            Get
                Return CurrentIndex
            End Get
            Set(value As Integer)
                CurrentIndex = value
            End Set
        End Property

        Public Property Rotation As PdfRotation
            Get
                Return _rotation
            End Get
            Set(value As PdfRotation)
                Rotate(CInt(value) - CInt(_rotation))
                _rotation = value
            End Set
        End Property

        ''' <summary>FitHeight shows whole pages.</summary>
        Public Property ZoomMode As PdfViewerZoomMode
            Get
                Return PdfViewerZoomMode.FitHeight
            End Get
            Set(value As PdfViewerZoomMode)
                SizeMode = SizeModes.FitToSize
            End Set
        End Property
    End Class

    Public Class PdfViewer
        Inherits UserControl

        Private ReadOnly _renderer As New PdfRenderer With {.Dock = DockStyle.Fill}

        Public Sub New()
            Controls.Add(_renderer)
        End Sub
    End Class
End Namespace
