<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class UcImportDocuments
	Inherits _BaseControl

	'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
	<System.Diagnostics.DebuggerNonUserCode()>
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
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
		Me.panelLabels = New Telerik.WinControls.UI.RadPanel()
		Me.lblHelpUrl = New Telerik.WinControls.UI.RadLabel()
		Me.lblHelp = New Telerik.WinControls.UI.RadLabel()
		Me.lblTitle = New Telerik.WinControls.UI.RadLabel()
		Me.panelForms = New Telerik.WinControls.UI.RadPanel()
		Me.panelOfflineSrd = New Telerik.WinControls.UI.RadPanel()
		Me.tOfflineSrd = New Telerik.WinControls.UI.RadTextBox()
		Me.bBrowseSrd = New Telerik.WinControls.UI.RadButton()
		Me.lblOfflineSrd = New Telerik.WinControls.UI.RadLabel()
		Me.panelInfo = New Telerik.WinControls.UI.RadPanel()
		Me.lblInfo = New Telerik.WinControls.UI.RadLabel()
		CType(Me.panelLabels, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.panelLabels.SuspendLayout()
		CType(Me.lblHelpUrl, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblHelp, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblTitle, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.panelForms, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.panelForms.SuspendLayout()
		CType(Me.panelOfflineSrd, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.panelOfflineSrd.SuspendLayout()
		CType(Me.tOfflineSrd, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.bBrowseSrd, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.lblOfflineSrd, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.panelInfo, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.panelInfo.SuspendLayout()
		CType(Me.lblInfo, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'panelLabels
		'
		Me.panelLabels.Controls.Add(Me.lblHelpUrl)
		Me.panelLabels.Controls.Add(Me.lblHelp)
		Me.panelLabels.Controls.Add(Me.lblTitle)
		Me.panelLabels.Dock = System.Windows.Forms.DockStyle.Top
		Me.panelLabels.Location = New System.Drawing.Point(5, 5)
		Me.panelLabels.Name = "panelLabels"
		Me.panelLabels.Size = New System.Drawing.Size(590, 100)
		Me.panelLabels.TabIndex = 0
		'
		'lblHelpUrl
		'
		Me.lblHelpUrl.AutoSize = False
		Me.lblHelpUrl.Cursor = System.Windows.Forms.Cursors.Hand
		Me.lblHelpUrl.Dock = System.Windows.Forms.DockStyle.Top
		Me.lblHelpUrl.ForeColor = System.Drawing.Color.RoyalBlue
		Me.lblHelpUrl.Location = New System.Drawing.Point(0, 75)
		Me.lblHelpUrl.Name = "lblHelpUrl"
		Me.lblHelpUrl.Size = New System.Drawing.Size(590, 22)
		Me.lblHelpUrl.TabIndex = 2
		Me.lblHelpUrl.Text = "Shop öffnen"
		'
		'lblHelp
		'
		Me.lblHelp.AutoSize = False
		Me.lblHelp.Dock = System.Windows.Forms.DockStyle.Top
		Me.lblHelp.ForeColor = System.Drawing.Color.DimGray
		Me.lblHelp.Location = New System.Drawing.Point(0, 30)
		Me.lblHelp.Name = "lblHelp"
		Me.lblHelp.Size = New System.Drawing.Size(590, 45)
		Me.lblHelp.TabIndex = 1
		Me.lblHelp.Text = "Wählen Sie eine heruntergeladene Dokumentdatei (*.v2.srd) aus, um sie in Ihre Dokumentablage einzulesen. Die Dokumentdateien erhalten Sie in unserem Shop:"
		'
		'lblTitle
		'
		Me.lblTitle.AutoSize = False
		Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Top
		Me.lblTitle.Font = New System.Drawing.Font("Segoe UI", 12.0!)
		Me.lblTitle.ForeColor = System.Drawing.Color.DimGray
		Me.lblTitle.Location = New System.Drawing.Point(0, 0)
		Me.lblTitle.Name = "lblTitle"
		Me.lblTitle.Size = New System.Drawing.Size(590, 30)
		Me.lblTitle.TabIndex = 0
		Me.lblTitle.Text = "Dokument offline einlesen"
		'
		'panelForms
		'
		Me.panelForms.Controls.Add(Me.panelOfflineSrd)
		Me.panelForms.Controls.Add(Me.lblOfflineSrd)
		Me.panelForms.Dock = System.Windows.Forms.DockStyle.Top
		Me.panelForms.Location = New System.Drawing.Point(5, 105)
		Me.panelForms.Name = "panelForms"
		Me.panelForms.Size = New System.Drawing.Size(590, 50)
		Me.panelForms.TabIndex = 1
		'
		'panelOfflineSrd
		'
		Me.panelOfflineSrd.Controls.Add(Me.tOfflineSrd)
		Me.panelOfflineSrd.Controls.Add(Me.bBrowseSrd)
		Me.panelOfflineSrd.Dock = System.Windows.Forms.DockStyle.Top
		Me.panelOfflineSrd.Location = New System.Drawing.Point(0, 22)
		Me.panelOfflineSrd.Name = "panelOfflineSrd"
		Me.panelOfflineSrd.Size = New System.Drawing.Size(590, 25)
		Me.panelOfflineSrd.TabIndex = 1
		'
		'tOfflineSrd
		'
		Me.tOfflineSrd.Dock = System.Windows.Forms.DockStyle.Fill
		Me.tOfflineSrd.Location = New System.Drawing.Point(0, 0)
		Me.tOfflineSrd.Name = "tOfflineSrd"
		Me.tOfflineSrd.ReadOnly = True
		Me.tOfflineSrd.Size = New System.Drawing.Size(565, 23)
		Me.tOfflineSrd.TabIndex = 0
		'
		'bBrowseSrd
		'
		Me.bBrowseSrd.Dock = System.Windows.Forms.DockStyle.Right
		Me.bBrowseSrd.Location = New System.Drawing.Point(565, 0)
		Me.bBrowseSrd.Name = "bBrowseSrd"
		Me.bBrowseSrd.Size = New System.Drawing.Size(25, 25)
		Me.bBrowseSrd.TabIndex = 1
		Me.bBrowseSrd.Text = "..."
		'
		'lblOfflineSrd
		'
		Me.lblOfflineSrd.AutoSize = False
		Me.lblOfflineSrd.Dock = System.Windows.Forms.DockStyle.Top
		Me.lblOfflineSrd.ForeColor = System.Drawing.Color.DimGray
		Me.lblOfflineSrd.Location = New System.Drawing.Point(0, 0)
		Me.lblOfflineSrd.Name = "lblOfflineSrd"
		Me.lblOfflineSrd.Size = New System.Drawing.Size(590, 22)
		Me.lblOfflineSrd.TabIndex = 0
		Me.lblOfflineSrd.Text = "Dokumentdatei:"
		'
		'panelInfo
		'
		Me.panelInfo.Controls.Add(Me.lblInfo)
		Me.panelInfo.Dock = System.Windows.Forms.DockStyle.Fill
		Me.panelInfo.Location = New System.Drawing.Point(5, 155)
		Me.panelInfo.Name = "panelInfo"
		Me.panelInfo.Size = New System.Drawing.Size(590, 140)
		Me.panelInfo.TabIndex = 2
		'
		'lblInfo
		'
		Me.lblInfo.AutoSize = False
		Me.lblInfo.Dock = System.Windows.Forms.DockStyle.Fill
		Me.lblInfo.Location = New System.Drawing.Point(0, 0)
		Me.lblInfo.Name = "lblInfo"
		Me.lblInfo.Size = New System.Drawing.Size(590, 140)
		Me.lblInfo.TabIndex = 0
		Me.lblInfo.Text = ""
		'
		'UcImportDocuments
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
		Me.Controls.Add(Me.panelInfo)
		Me.Controls.Add(Me.panelForms)
		Me.Controls.Add(Me.panelLabels)
		Me.Name = "UcImportDocuments"
		Me.Padding = New System.Windows.Forms.Padding(5)
		Me.Size = New System.Drawing.Size(600, 300)
		CType(Me.panelLabels, System.ComponentModel.ISupportInitialize).EndInit()
		Me.panelLabels.ResumeLayout(False)
		CType(Me.lblHelpUrl, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblHelp, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblTitle, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.panelForms, System.ComponentModel.ISupportInitialize).EndInit()
		Me.panelForms.ResumeLayout(False)
		CType(Me.panelOfflineSrd, System.ComponentModel.ISupportInitialize).EndInit()
		Me.panelOfflineSrd.ResumeLayout(False)
		Me.panelOfflineSrd.PerformLayout()
		CType(Me.tOfflineSrd, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.bBrowseSrd, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.lblOfflineSrd, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.panelInfo, System.ComponentModel.ISupportInitialize).EndInit()
		Me.panelInfo.ResumeLayout(False)
		CType(Me.lblInfo, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub

  Friend WithEvents lblInfo As Telerik.WinControls.UI.RadLabel
  Friend WithEvents panelForms As Telerik.WinControls.UI.RadPanel
  Friend WithEvents panelLabels As Telerik.WinControls.UI.RadPanel
  Friend WithEvents panelOfflineSrd As Telerik.WinControls.UI.RadPanel
  Friend WithEvents tOfflineSrd As Telerik.WinControls.UI.RadTextBox
  Friend WithEvents bBrowseSrd As Telerik.WinControls.UI.RadButton
  Friend WithEvents lblOfflineSrd As Telerik.WinControls.UI.RadLabel
  Friend WithEvents lblTitle As Telerik.WinControls.UI.RadLabel
  Friend WithEvents panelInfo As Telerik.WinControls.UI.RadPanel
  Friend WithEvents lblHelpUrl As Telerik.WinControls.UI.RadLabel
  Friend WithEvents lblHelp As Telerik.WinControls.UI.RadLabel
End Class
