<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcDocumentsManager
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
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lvProducts = New System.Windows.Forms.ListView()
        Me.colProduktnummer = New System.Windows.Forms.ColumnHeader()
        Me.colJahr = New System.Windows.Forms.ColumnHeader()
        Me.colSprache = New System.Windows.Forms.ColumnHeader()
        Me.colBezeichnung = New System.Windows.Forms.ColumnHeader()
        Me.colAktion = New System.Windows.Forms.ColumnHeader()
        Me.colStatus = New System.Windows.Forms.ColumnHeader()
        Me.panelButtons = New System.Windows.Forms.Panel()
        Me.pbSync = New System.Windows.Forms.ProgressBar()
        Me.bRefresh = New System.Windows.Forms.Button()
        Me.bSynchronize = New System.Windows.Forms.Button()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.panelButtons.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitle.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.lblTitle.ForeColor = System.Drawing.Color.DimGray
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(790, 30)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Dokumente herunterladen, aktualisieren und löschen"
        '
        'lvProducts
        '
        Me.lvProducts.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colProduktnummer, Me.colJahr, Me.colSprache, Me.colBezeichnung, Me.colAktion, Me.colStatus})
        Me.lvProducts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lvProducts.FullRowSelect = True
        Me.lvProducts.HideSelection = False
        Me.lvProducts.Name = "lvProducts"
        Me.lvProducts.TabIndex = 1
        Me.lvProducts.UseCompatibleStateImageBehavior = False
        Me.lvProducts.View = System.Windows.Forms.View.Details
        '
        'colProduktnummer
        '
        Me.colProduktnummer.Name = "colProduktnummer"
        Me.colProduktnummer.Text = "Produktnummer"
        Me.colProduktnummer.Width = 110
        '
        'colJahr
        '
        Me.colJahr.Name = "colJahr"
        Me.colJahr.Text = "Jahr"
        Me.colJahr.Width = 50
        '
        'colSprache
        '
        Me.colSprache.Name = "colSprache"
        Me.colSprache.Text = "Sprache"
        Me.colSprache.Width = 60
        '
        'colBezeichnung
        '
        Me.colBezeichnung.Name = "colBezeichnung"
        Me.colBezeichnung.Text = "Bezeichnung"
        Me.colBezeichnung.Width = 280
        '
        'colAktion
        '
        Me.colAktion.Name = "colAktion"
        Me.colAktion.Text = "Aktion"
        Me.colAktion.Width = 100
        '
        'colStatus
        '
        Me.colStatus.Name = "colStatus"
        Me.colStatus.Text = "Status"
        Me.colStatus.Width = 180
        '
        'panelButtons
        '
        Me.panelButtons.Controls.Add(Me.pbSync)
        Me.panelButtons.Controls.Add(Me.bRefresh)
        Me.panelButtons.Controls.Add(Me.bSynchronize)
        Me.panelButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelButtons.Name = "panelButtons"
        Me.panelButtons.Size = New System.Drawing.Size(790, 30)
        Me.panelButtons.TabIndex = 2
        '
        'pbSync
        '
        Me.pbSync.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbSync.Name = "pbSync"
        Me.pbSync.TabIndex = 0
        '
        'bRefresh
        '
        Me.bRefresh.Dock = System.Windows.Forms.DockStyle.Right
        Me.bRefresh.Name = "bRefresh"
        Me.bRefresh.Size = New System.Drawing.Size(150, 30)
        Me.bRefresh.TabIndex = 1
        Me.bRefresh.Text = "neu prüfen"
        '
        'bSynchronize
        '
        Me.bSynchronize.Dock = System.Windows.Forms.DockStyle.Right
        Me.bSynchronize.Enabled = False
        Me.bSynchronize.Name = "bSynchronize"
        Me.bSynchronize.Size = New System.Drawing.Size(150, 30)
        Me.bSynchronize.TabIndex = 2
        Me.bSynchronize.Text = "synchronisieren"
        '
        'lblStatus
        '
        Me.lblStatus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblStatus.ForeColor = System.Drawing.Color.DimGray
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(790, 40)
        Me.lblStatus.TabIndex = 3
        '
        'UcDocumentsManager
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.Controls.Add(Me.lvProducts)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.panelButtons)
        Me.Controls.Add(Me.lblTitle)
        Me.Name = "UcDocumentsManager"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.Size = New System.Drawing.Size(800, 500)
        Me.panelButtons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblTitle As Label
    Friend WithEvents lvProducts As ListView
    Friend WithEvents colProduktnummer As ColumnHeader
    Friend WithEvents colJahr As ColumnHeader
    Friend WithEvents colSprache As ColumnHeader
    Friend WithEvents colBezeichnung As ColumnHeader
    Friend WithEvents colAktion As ColumnHeader
    Friend WithEvents colStatus As ColumnHeader
    Friend WithEvents panelButtons As Panel
    Friend WithEvents pbSync As ProgressBar
    Friend WithEvents bRefresh As Button
    Friend WithEvents bSynchronize As Button
    Friend WithEvents lblStatus As Label
End Class
