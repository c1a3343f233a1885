' Stand-in for Telerik UI for WinForms: PDF viewer, navigator, print document and fixed-document model types. The viewer keeps the loaded bytes and does not render pages; the navigator is a ToolStrip whose print button prints the print document.
Imports System.Drawing.Printing
Imports System.IO
Imports Telerik.Windows.Documents.Fixed.Model

Namespace Telerik.Windows.Documents.Fixed.Model
    Public Class RadFixedDocument
        Public Sub New(data As Byte())
            Me.Data = data
        End Sub
        Public ReadOnly Property Data As Byte()
        ''' <summary>No PDF parsing is done here, so the list holds no annotations.</summary>
        Public ReadOnly Property Annotations As New List(Of Annotations.Annotation)
    End Class
End Namespace

Namespace Telerik.Windows.Documents.Fixed.Model.Annotations
    Public Class Annotation
    End Class
    Public Class Link
        Inherits Annotation
        Public Property Destination As Navigation.Destination
    End Class
End Namespace

Namespace Telerik.Windows.Documents.Fixed.Model.Navigation
    Public Class Destination
    End Class
End Namespace

Namespace Telerik.WinControls.UI

    Public Enum ReadingMode
        OnePage
    End Enum

    Public Class RadPdfViewerElement
        Inherits RadElement
        Public Property Document As RadFixedDocument
    End Class

    Public Class RadPdfViewer
        Inherits Panel
        Implements ISupportInitialize
        ''' <summary>Raised with the viewer element as sender once a document is loaded.</summary>
        Public Event DocumentLoaded(sender As Object, e As EventArgs)
        Public ReadOnly Property PdfViewerElement As New RadPdfViewerElement
        ''' <summary>
        ''' ReadingMode is only stored, since this viewer shows no pages.
        ''' </summary>
        Public Property ReadingMode As ReadingMode
        Public Sub LoadDocument(stream As Stream)
            Using ms As New MemoryStream
                stream.CopyTo(ms)
                PdfViewerElement.Document = New RadFixedDocument(ms.ToArray())
            End Using
            RaiseEvent DocumentLoaded(PdfViewerElement, EventArgs.Empty)
        End Sub
        Public Sub UnloadDocument()
            PdfViewerElement.Document = Nothing
        End Sub
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class PrintWatermarkSettings
        Public Property AllPages As Boolean
        Public Property DrawInFront As Boolean
        Public Property Font As Font
        Public Property ForeColor As Color
        Public Property Text As String
        Public Property TextAngle As Integer
        Public Property TextVOffset As Integer
        Public Property TextHOffset As Integer
    End Class

    ''' <summary>A PrintDocument that draws its watermark text on each page after the handlers ran.</summary>
    Public Class RadPrintDocument
        Inherits PrintDocument
        Public ReadOnly Property Watermark As New PrintWatermarkSettings
        Public ReadOnly Property PaperSize As PaperSize
            Get
                Return DefaultPageSettings.PaperSize
            End Get
        End Property
        ''' <summary>
        ''' AllPages and DrawInFront are ignored here. The text is drawn on every page, on top of
        ''' what the handlers drew, whereas Telerik can draw it behind the content.
        ''' </summary>
        Protected Overrides Sub OnPrintPage(e As PrintPageEventArgs)
            MyBase.OnPrintPage(e)
            If String.IsNullOrEmpty(Watermark.Text) Then Return
            Dim state = e.Graphics.Save()
            e.Graphics.TranslateTransform(Watermark.TextHOffset, Watermark.TextVOffset)
            e.Graphics.RotateTransform(Watermark.TextAngle)
            Using b As New SolidBrush(Watermark.ForeColor)
                e.Graphics.DrawString(Watermark.Text, If(Watermark.Font, SystemFonts.DefaultFont), b, 0, 0)
            End Using
            e.Graphics.Restore(state)
        End Sub
    End Class

    Public Class RadPdfViewerNavigator
        Inherits ToolStrip
        Implements ISupportInitialize
        Public Sub New()
            MyBase.New()
            OpenButton = New CommandBarButton With {.Name = "OpenButton", .Text = "Open"}
            SelectToolButton = New CommandBarButton With {.Name = "SelectToolButton", .Text = "Select"}
            PrintButton = New CommandBarButton With {.Name = "PrintButton", .Text = "Print"}
            SaveButton = New CommandBarButton With {.Name = "SaveButton", .Text = "Save"}
            For Each b In {OpenButton, SelectToolButton, PrintButton, SaveButton}
                CommandBarElement.Children.Add(b)
                Items.Add(b.Host)
            Next
            ' The print document has no link to any viewer, so printing gives pages with only the
            ' watermark, unlike Telerik, where the print button prints the viewer's document.
            AddHandler PrintButton.Click, Sub() PrintDocument.Print()
        End Sub
        Public ReadOnly Property PrintDocument As New RadPrintDocument
        Public ReadOnly Property CommandBarElement As New RadElement
        Public ReadOnly Property OpenButton As CommandBarButton
        Public ReadOnly Property SelectToolButton As CommandBarButton
        Public ReadOnly Property PrintButton As CommandBarButton
        Public ReadOnly Property SaveButton As CommandBarButton
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
