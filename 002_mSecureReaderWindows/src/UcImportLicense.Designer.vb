<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcImportLicense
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
        Me.lblOfflineSrl = New System.Windows.Forms.Label()
        Me.panelLicenseFile = New System.Windows.Forms.Panel()
        Me.tOfflineSrl = New System.Windows.Forms.TextBox()
        Me.bBrowseSrl = New System.Windows.Forms.Button()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.panelLicenseFile.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitle.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.lblTitle.ForeColor = System.Drawing.Color.DimGray
        Me.lblTitle.Location = New System.Drawing.Point(5, 5)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(590, 30)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Lizenzdatei offline einlesen"
        '
        'lblOfflineSrl
        '
        Me.lblOfflineSrl.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblOfflineSrl.ForeColor = System.Drawing.Color.DimGray
        Me.lblOfflineSrl.Location = New System.Drawing.Point(5, 35)
        Me.lblOfflineSrl.Name = "lblOfflineSrl"
        Me.lblOfflineSrl.Size = New System.Drawing.Size(590, 22)
        Me.lblOfflineSrl.TabIndex = 1
        Me.lblOfflineSrl.Text = "Lizenzdatei:"
        '
        'panelLicenseFile
        '
        Me.panelLicenseFile.Controls.Add(Me.tOfflineSrl)
        Me.panelLicenseFile.Controls.Add(Me.bBrowseSrl)
        Me.panelLicenseFile.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelLicenseFile.Location = New System.Drawing.Point(5, 57)
        Me.panelLicenseFile.Name = "panelLicenseFile"
        Me.panelLicenseFile.Size = New System.Drawing.Size(590, 25)
        Me.panelLicenseFile.TabIndex = 2
        '
        'tOfflineSrl
        '
        Me.tOfflineSrl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tOfflineSrl.Location = New System.Drawing.Point(0, 0)
        Me.tOfflineSrl.Name = "tOfflineSrl"
        Me.tOfflineSrl.ReadOnly = True
        Me.tOfflineSrl.Size = New System.Drawing.Size(565, 23)
        Me.tOfflineSrl.TabIndex = 0
        '
        'bBrowseSrl
        '
        Me.bBrowseSrl.Dock = System.Windows.Forms.DockStyle.Right
        Me.bBrowseSrl.Location = New System.Drawing.Point(565, 0)
        Me.bBrowseSrl.Name = "bBrowseSrl"
        Me.bBrowseSrl.Size = New System.Drawing.Size(25, 25)
        Me.bBrowseSrl.TabIndex = 1
        Me.bBrowseSrl.Text = "..."
        '
        'lblInfo
        '
        Me.lblInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblInfo.Location = New System.Drawing.Point(5, 82)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Padding = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me.lblInfo.Size = New System.Drawing.Size(590, 213)
        Me.lblInfo.TabIndex = 3
        '
        'UcImportLicense
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.panelLicenseFile)
        Me.Controls.Add(Me.lblOfflineSrl)
        Me.Controls.Add(Me.lblTitle)
        Me.Name = "UcImportLicense"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.Size = New System.Drawing.Size(600, 300)
        Me.panelLicenseFile.ResumeLayout(False)
        Me.panelLicenseFile.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblTitle As Label
    Friend WithEvents lblOfflineSrl As Label
    Friend WithEvents panelLicenseFile As Panel
    Friend WithEvents tOfflineSrl As TextBox
    Friend WithEvents bBrowseSrl As Button
    Friend WithEvents lblInfo As Label
End Class
