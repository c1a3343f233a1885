<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcDocument
   Inherits _BaseControl

   'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
   <System.Diagnostics.DebuggerNonUserCode()> _
   Protected Overrides Sub Dispose(ByVal disposing As Boolean)
      Try
         If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
         End If
      Finally
         MyBase.Dispose(disposing)
      End Try
   End Sub

   'Wird vom Windows Form-Designer benötigt.
   Private components As System.ComponentModel.IContainer

   'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
   'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
   'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
   <System.Diagnostics.DebuggerStepThrough()> _
   Private Sub InitializeComponent()
      Me.UcDocumentAddOffline = New mSecureReader_Windows.UcDocumentAddOffline()
      Me.UcDocumentPdfViewer = New mSecureReader_Windows.ucDocumentPdfViewerPdfium()
      Me.SuspendLayout()
      '
      'UcDocumentAddOffline
      '
      Me.UcDocumentAddOffline.DataSource = Nothing
      Me.UcDocumentAddOffline.Font = New System.Drawing.Font("Segoe UI", 9.0!)
      Me.UcDocumentAddOffline.Location = New System.Drawing.Point(3, 212)
      Me.UcDocumentAddOffline.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
      Me.UcDocumentAddOffline.Name = "UcDocumentAddOffline"
      Me.UcDocumentAddOffline.Size = New System.Drawing.Size(603, 233)
      Me.UcDocumentAddOffline.SwitchName = ""
      Me.UcDocumentAddOffline.TabIndex = 1
      Me.UcDocumentAddOffline.Visible = False
      '
      'UcDocumentPdfViewer
      '
      Me.UcDocumentPdfViewer.CopyEnabled = False
      Me.UcDocumentPdfViewer.Dock = System.Windows.Forms.DockStyle.Fill
      Me.UcDocumentPdfViewer.DocumentName = ""
      Me.UcDocumentPdfViewer.Font = New System.Drawing.Font("Segoe UI", 9.0!)
      Me.UcDocumentPdfViewer.IsReady = False
      Me.UcDocumentPdfViewer.Location = New System.Drawing.Point(0, 0)
      Me.UcDocumentPdfViewer.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
      Me.UcDocumentPdfViewer.Name = "UcDocumentPdfViewer"
      Me.UcDocumentPdfViewer.OpenMessage = ""
      Me.UcDocumentPdfViewer.PdfDocument = Nothing
      Me.UcDocumentPdfViewer.PrintEnabled = False
      Me.UcDocumentPdfViewer.ProductItem = Nothing
      Me.UcDocumentPdfViewer.Size = New System.Drawing.Size(988, 563)
      Me.UcDocumentPdfViewer.SwitchName = ""
      Me.UcDocumentPdfViewer.TabIndex = 5
      '
      'UcDocument
      '
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
      Me.Controls.Add(Me.UcDocumentPdfViewer)
      Me.Controls.Add(Me.UcDocumentAddOffline)
      Me.Name = "UcDocument"
      Me.Size = New System.Drawing.Size(988, 563)
      Me.ResumeLayout(False)

   End Sub
   Friend WithEvents UcDocumentAddOffline As UcDocumentAddOffline
   Friend WithEvents UcDocumentPdfViewer As ucDocumentPdfViewerPdfium
End Class
