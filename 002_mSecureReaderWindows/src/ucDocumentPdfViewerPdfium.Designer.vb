<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucDocumentPdfViewerPdfium
    Inherits mSecureReader_Windows._BaseControl

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        components = New System.ComponentModel.Container()
        Dim LicenseItemProdukt1 As mSecureReaderDataAccess.Items.LicenseItemProdukt = New mSecureReaderDataAccess.Items.LicenseItemProdukt()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ucDocumentPdfViewerPdfium))
        Me.PdfViewer1 = New Patagames.Pdf.Net.Controls.WinForms.PdfViewer()
        Me.BookmarksViewer1 = New Patagames.Pdf.Net.Controls.WinForms.BookmarksViewer(Me.components)
        Me.PdfToolStripPages = New Patagames.Pdf.Net.Controls.WinForms.ToolBars.PdfToolStripPages()
        Me.PdfToolStripZoomEx = New Patagames.Pdf.Net.Controls.WinForms.ToolBars.PdfToolStripZoomEx()
        Me.ToolStripContainerMain = New System.Windows.Forms.ToolStripContainer()
        Me.PdfToolStripViewModes = New Patagames.Pdf.Net.Controls.WinForms.ToolBars.PdfToolStripViewModes()
        Me.UcDocumentInformations1 = New mSecureReader_Windows.UcDocumentInformations()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.btnIndex = New System.Windows.Forms.ToolStripButton()
        Me.btnInfos = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripContainerMain.BottomToolStripPanel.SuspendLayout()
        Me.ToolStripContainerMain.ContentPanel.SuspendLayout()
        Me.ToolStripContainerMain.LeftToolStripPanel.SuspendLayout()
        Me.ToolStripContainerMain.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'PdfViewer1
        '
        Me.PdfViewer1.BackColor = System.Drawing.SystemColors.Control
        Me.PdfViewer1.CurrentIndex = -1
        Me.PdfViewer1.CurrentPageHighlightColor = System.Drawing.SystemColors.Control
        Me.PdfViewer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PdfViewer1.Document = Nothing
        Me.PdfViewer1.FormHighlightColor = System.Drawing.Color.WhiteSmoke
        Me.PdfViewer1.FormsBlendMode = Patagames.Pdf.Enums.BlendTypes.FXDIB_BLEND_MULTIPLY
        Me.PdfViewer1.LoadingIconText = "Loading..."
        Me.PdfViewer1.Location = New System.Drawing.Point(560, 0)
        Me.PdfViewer1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.PdfViewer1.MouseMode = Patagames.Pdf.Net.Controls.WinForms.MouseModes.[Default]
        Me.PdfViewer1.Name = "PdfViewer1"
        Me.PdfViewer1.OptimizedLoadThreshold = 1000
        Me.PdfViewer1.Padding = New System.Windows.Forms.Padding(12)
        Me.PdfViewer1.PageAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.PdfViewer1.PageAutoDispose = True
        Me.PdfViewer1.PageBackColor = System.Drawing.Color.White
        Me.PdfViewer1.PageBorderColor = System.Drawing.SystemColors.Control
        Me.PdfViewer1.PageMargin = New System.Windows.Forms.Padding(10)
        Me.PdfViewer1.PageSeparatorColor = System.Drawing.Color.Gray
        Me.PdfViewer1.RenderFlags = CType((Patagames.Pdf.Enums.RenderFlags.FPDF_LCD_TEXT Or Patagames.Pdf.Enums.RenderFlags.FPDF_NO_CATCH), Patagames.Pdf.Enums.RenderFlags)
        Me.PdfViewer1.ShowCurrentPageHighlight = False
        Me.PdfViewer1.ShowLoadingIcon = True
        Me.PdfViewer1.ShowPageSeparator = True
        Me.PdfViewer1.Size = New System.Drawing.Size(393, 822)
        Me.PdfViewer1.SizeMode = Patagames.Pdf.Net.Controls.WinForms.SizeModes.FitToSize
        Me.PdfViewer1.TabIndex = 0
        Me.PdfViewer1.TextSelectColor = System.Drawing.Color.FromArgb(CType(CType(70, Byte), Integer), CType(CType(70, Byte), Integer), CType(CType(130, Byte), Integer), CType(CType(180, Byte), Integer))
        Me.PdfViewer1.TilesCount = 2
        Me.PdfViewer1.UseProgressiveRender = True
        Me.PdfViewer1.ViewMode = Patagames.Pdf.Net.Controls.WinForms.ViewModes.Vertical
        Me.PdfViewer1.Zoom = 1.0!
        '
        'BookmarksViewer1
        '
        Me.BookmarksViewer1.Dock = System.Windows.Forms.DockStyle.Left
        Me.BookmarksViewer1.Location = New System.Drawing.Point(0, 0)
        Me.BookmarksViewer1.Name = "BookmarksViewer1"
        Me.BookmarksViewer1.PdfViewer = Me.PdfViewer1
        Me.BookmarksViewer1.Size = New System.Drawing.Size(280, 822)
        Me.BookmarksViewer1.TabIndex = 1
        Me.BookmarksViewer1.Visible = False
        '
        'PdfToolStripPages
        '
        Me.PdfToolStripPages.CanOverflow = False
        Me.PdfToolStripPages.Dock = System.Windows.Forms.DockStyle.None
        Me.PdfToolStripPages.Location = New System.Drawing.Point(4, 0)
        Me.PdfToolStripPages.Name = "PdfToolStripPages"
        Me.PdfToolStripPages.PdfViewer = Me.PdfViewer1
        Me.PdfToolStripPages.ShowItemToolTips = False
        Me.PdfToolStripPages.Size = New System.Drawing.Size(220, 27)
        Me.PdfToolStripPages.TabIndex = 9
        Me.PdfToolStripPages.Text = "PdfToolStripPages1"
        '
        'PdfToolStripZoomEx
        '
        Me.PdfToolStripZoomEx.CanOverflow = False
        Me.PdfToolStripZoomEx.Dock = System.Windows.Forms.DockStyle.None
        Me.PdfToolStripZoomEx.Location = New System.Drawing.Point(495, 0)
        Me.PdfToolStripZoomEx.Name = "PdfToolStripZoomEx"
        Me.PdfToolStripZoomEx.PdfViewer = Me.PdfViewer1
        Me.PdfToolStripZoomEx.ShowItemToolTips = False
        Me.PdfToolStripZoomEx.Size = New System.Drawing.Size(214, 25)
        Me.PdfToolStripZoomEx.TabIndex = 7
        Me.PdfToolStripZoomEx.Text = "PdfToolStripZoomEx"
        Me.PdfToolStripZoomEx.ZoomLevel = New Single() {8.33!, 12.5!, 25.0!, 33.33!, 50.0!, 66.67!, 75.0!, 100.0!, 125.0!, 150.0!, 200.0!, 300.0!, 400.0!, 600.0!, 800.0!}
        '
        'ToolStripContainerMain
        '
        '
        'ToolStripContainerMain.BottomToolStripPanel
        '
        Me.ToolStripContainerMain.BottomToolStripPanel.Controls.Add(Me.PdfToolStripPages)
        Me.ToolStripContainerMain.BottomToolStripPanel.Controls.Add(Me.PdfToolStripViewModes)
        Me.ToolStripContainerMain.BottomToolStripPanel.Controls.Add(Me.PdfToolStripZoomEx)
        '
        'ToolStripContainerMain.ContentPanel
        '
        Me.ToolStripContainerMain.ContentPanel.Controls.Add(Me.PdfViewer1)
        Me.ToolStripContainerMain.ContentPanel.Controls.Add(Me.UcDocumentInformations1)
        Me.ToolStripContainerMain.ContentPanel.Controls.Add(Me.BookmarksViewer1)
        Me.ToolStripContainerMain.ContentPanel.Size = New System.Drawing.Size(953, 822)
        Me.ToolStripContainerMain.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'ToolStripContainerMain.LeftToolStripPanel
        '
        Me.ToolStripContainerMain.LeftToolStripPanel.Controls.Add(Me.ToolStrip2)
        Me.ToolStripContainerMain.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainerMain.Name = "ToolStripContainerMain"
        Me.ToolStripContainerMain.RightToolStripPanelVisible = False
        Me.ToolStripContainerMain.Size = New System.Drawing.Size(977, 874)
        Me.ToolStripContainerMain.TabIndex = 12
        Me.ToolStripContainerMain.Text = "ToolStripContainer1"
        '
        'PdfToolStripViewModes
        '
        Me.PdfToolStripViewModes.CanOverflow = False
        Me.PdfToolStripViewModes.Dock = System.Windows.Forms.DockStyle.None
        Me.PdfToolStripViewModes.Location = New System.Drawing.Point(255, 0)
        Me.PdfToolStripViewModes.Name = "PdfToolStripViewModes"
        Me.PdfToolStripViewModes.PdfViewer = Me.PdfViewer1
        Me.PdfToolStripViewModes.ShowItemToolTips = False
        Me.PdfToolStripViewModes.Size = New System.Drawing.Size(177, 27)
        Me.PdfToolStripViewModes.TabIndex = 10
        '
        'UcDocumentInformations1
        '
        Me.UcDocumentInformations1.AutoScroll = True
        Me.UcDocumentInformations1.BackColor = System.Drawing.SystemColors.Control
        Me.UcDocumentInformations1.Cursor = System.Windows.Forms.Cursors.Help
        LicenseItemProdukt1.Beschreibung = ""
        LicenseItemProdukt1.Bezeichnung = ""
        LicenseItemProdukt1.DatumBis = New Date(CType(0, Long))
        LicenseItemProdukt1.DatumVon = New Date(CType(0, Long))
        LicenseItemProdukt1.ID = ""
        LicenseItemProdukt1.Jahr = 1900
        LicenseItemProdukt1.JData = Nothing
        LicenseItemProdukt1.LicensedFrom = New Date(2011, 7, 23, 11, 52, 25, 239)
        LicenseItemProdukt1.LicensedTo = New Date(2013, 7, 23, 11, 52, 25, 239)
        LicenseItemProdukt1.LizenzId = ""
        LicenseItemProdukt1.LizenzVertragId = ""
        LicenseItemProdukt1.Produktnummer = ""
        LicenseItemProdukt1.Produktnummer_B = ""
        LicenseItemProdukt1.Produktnummer_C = ""
        LicenseItemProdukt1.Produktnummer_D = ""
        LicenseItemProdukt1.Produktnummer_E = ""
        LicenseItemProdukt1.RelGruppen = Nothing
        LicenseItemProdukt1.RelUnterGruppen = Nothing
        LicenseItemProdukt1.RevisionNr = 0
        LicenseItemProdukt1.RightCopy = False
        LicenseItemProdukt1.RightPrint = False
        LicenseItemProdukt1.RightView = False
        LicenseItemProdukt1.Sequenz = New Decimal(New Integer() {0, 0, 0, 65536})
        LicenseItemProdukt1.SprachCode = ""
        LicenseItemProdukt1.Stichworte = ""
        LicenseItemProdukt1.SwitchName = ""
        LicenseItemProdukt1.Updtime = New Date(CType(0, Long))
        Me.UcDocumentInformations1.DataSource = LicenseItemProdukt1
        Me.UcDocumentInformations1.Dock = System.Windows.Forms.DockStyle.Left
        Me.UcDocumentInformations1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UcDocumentInformations1.Location = New System.Drawing.Point(280, 0)
        Me.UcDocumentInformations1.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.UcDocumentInformations1.Name = "UcDocumentInformations1"
        Me.UcDocumentInformations1.Size = New System.Drawing.Size(280, 822)
        Me.UcDocumentInformations1.SwitchName = ""
        Me.UcDocumentInformations1.TabIndex = 3
        Me.UcDocumentInformations1.Visible = False
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnIndex, Me.btnInfos})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 3)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(24, 57)
        Me.ToolStrip2.TabIndex = 0
        '
        'btnIndex
        '
        Me.btnIndex.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnIndex.Image = CType(resources.GetObject("btnIndex.Image"), System.Drawing.Image)
        Me.btnIndex.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnIndex.Name = "btnIndex"
        Me.btnIndex.Size = New System.Drawing.Size(22, 20)
        Me.btnIndex.Tag = "mSecureReader.UcDocument.ToolStripButtonIndex.Text"
        Me.btnIndex.Text = "Inhaltsverzeichnis"
        '
        'btnInfos
        '
        Me.btnInfos.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnInfos.Image = CType(resources.GetObject("btnInfos.Image"), System.Drawing.Image)
        Me.btnInfos.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnInfos.Name = "btnInfos"
        Me.btnInfos.Size = New System.Drawing.Size(22, 20)
        Me.btnInfos.Tag = "mSecureReader.UcDocument.twDokAndLicInfos.Text"
        Me.btnInfos.Text = "Dokument- + Lizenz-Informationen"
        '
        'ucDocumentPdfViewerPdfium
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ToolStripContainerMain)
        Me.Margin = New System.Windows.Forms.Padding(5, 3, 5, 3)
        Me.Name = "ucDocumentPdfViewerPdfium"
        Me.Size = New System.Drawing.Size(977, 874)
        Me.ToolStripContainerMain.BottomToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainerMain.BottomToolStripPanel.PerformLayout()
        Me.ToolStripContainerMain.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainerMain.LeftToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainerMain.LeftToolStripPanel.PerformLayout()
        Me.ToolStripContainerMain.ResumeLayout(False)
        Me.ToolStripContainerMain.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PdfViewer1 As Patagames.Pdf.Net.Controls.WinForms.PdfViewer
    Friend WithEvents BookmarksViewer1 As Patagames.Pdf.Net.Controls.WinForms.BookmarksViewer
    Friend WithEvents PdfToolStripZoomEx As Patagames.Pdf.Net.Controls.WinForms.ToolBars.PdfToolStripZoomEx
    Friend WithEvents PdfToolStripPages As Patagames.Pdf.Net.Controls.WinForms.ToolBars.PdfToolStripPages
    Friend WithEvents ToolStripContainerMain As System.Windows.Forms.ToolStripContainer
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents btnIndex As System.Windows.Forms.ToolStripButton
    Friend WithEvents UcDocumentInformations1 As UcDocumentInformations
    Friend WithEvents btnInfos As System.Windows.Forms.ToolStripButton
    Friend WithEvents PdfToolStripViewModes As Patagames.Pdf.Net.Controls.WinForms.ToolBars.PdfToolStripViewModes
End Class
