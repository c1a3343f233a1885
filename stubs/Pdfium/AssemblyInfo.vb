' Stand-in for Patagames Pdfium.Net: lets the Syncfusion and PdfiumViewer stand-ins use the same PDFium layer.
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("Syncfusion")>
<Assembly: System.Runtime.CompilerServices.InternalsVisibleTo("PdfiumViewer")>
