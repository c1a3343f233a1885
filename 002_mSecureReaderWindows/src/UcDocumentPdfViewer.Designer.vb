Imports Telerik.WinControls

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcDocumentPdfViewer
    Inherits _BaseControl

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
        Me.components = New System.ComponentModel.Container()
        Me.panelPdf = New Telerik.WinControls.UI.RadPanel()
        Me.RadPdfViewer = New Telerik.WinControls.UI.RadPdfViewer()
        Me.RadPdfViewerNavigator = New Telerik.WinControls.UI.RadPdfViewerNavigator()
        Me.gvAnnotations = New Telerik.WinControls.UI.RadGridView()
        Me.ImageListToolBarButtons = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.panelPdf, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelPdf.SuspendLayout()
        CType(Me.RadPdfViewer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadPdfViewerNavigator, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvAnnotations, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'panelPdf
        '
        Me.panelPdf.Controls.Add(Me.RadPdfViewer)
        Me.panelPdf.Controls.Add(Me.RadPdfViewerNavigator)
        Me.panelPdf.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelPdf.Location = New System.Drawing.Point(0, 0)
        Me.panelPdf.Name = "panelPdf"
        Me.panelPdf.Size = New System.Drawing.Size(738, 563)
        Me.panelPdf.TabIndex = 0
        '
        'RadPdfViewer
        '
        Me.RadPdfViewer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadPdfViewer.Location = New System.Drawing.Point(0, 38)
        Me.RadPdfViewer.Name = "RadPdfViewer"
        Me.RadPdfViewer.Size = New System.Drawing.Size(738, 525)
        Me.RadPdfViewer.TabIndex = 1
        '
        'RadPdfViewerNavigator
        '
        Me.RadPdfViewerNavigator.Dock = System.Windows.Forms.DockStyle.Top
        Me.RadPdfViewerNavigator.ImageList = Me.ImageListToolBarButtons
        Me.RadPdfViewerNavigator.Location = New System.Drawing.Point(0, 0)
        Me.RadPdfViewerNavigator.Name = "RadPdfViewerNavigator"
        Me.RadPdfViewerNavigator.Size = New System.Drawing.Size(738, 38)
        Me.RadPdfViewerNavigator.TabIndex = 0
        '
        'gvAnnotations
        '
        Me.gvAnnotations.Dock = System.Windows.Forms.DockStyle.Right
        Me.gvAnnotations.Location = New System.Drawing.Point(738, 0)
        Me.gvAnnotations.Name = "gvAnnotations"
        Me.gvAnnotations.Size = New System.Drawing.Size(250, 563)
        Me.gvAnnotations.TabIndex = 1
        Me.gvAnnotations.Visible = False
        '
        'ImageListToolBarButtons
        '
        Me.ImageListToolBarButtons.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit
        Me.ImageListToolBarButtons.ImageSize = New System.Drawing.Size(24, 24)
        Me.ImageListToolBarButtons.TransparentColor = System.Drawing.Color.Transparent
        '
        'UcDocumentPdfViewer
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.Controls.Add(Me.panelPdf)
        Me.Controls.Add(Me.gvAnnotations)
        Me.Name = "UcDocumentPdfViewer"
        Me.Size = New System.Drawing.Size(988, 563)
        CType(Me.panelPdf, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelPdf.ResumeLayout(False)
        Me.panelPdf.PerformLayout()
        CType(Me.RadPdfViewer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadPdfViewerNavigator, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvAnnotations, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents panelPdf As Telerik.WinControls.UI.RadPanel
    Friend WithEvents RadPdfViewer As Telerik.WinControls.UI.RadPdfViewer
    Friend WithEvents RadPdfViewerNavigator As Telerik.WinControls.UI.RadPdfViewerNavigator
    Friend WithEvents gvAnnotations As Telerik.WinControls.UI.RadGridView
    Friend WithEvents ImageListToolBarButtons As ImageList
End Class
