<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcDocumentAddOffline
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
        Me.lblTryAgain = New System.Windows.Forms.Label()
        Me.bTryAgain = New System.Windows.Forms.Button()
        Me.lblBrowser = New System.Windows.Forms.Label()
        Me.bBrowser = New System.Windows.Forms.Button()
        Me.lblImport = New System.Windows.Forms.Label()
        Me.panelSrdFile = New System.Windows.Forms.Panel()
        Me.tOfflineSrd = New System.Windows.Forms.TextBox()
        Me.bBrowseSrd = New System.Windows.Forms.Button()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.panelSrdFile.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitle.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.lblTitle.ForeColor = System.Drawing.Color.DimGray
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(593, 30)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Das Dokument ist auf diesem Gerät nicht vorhanden und konnte nicht heruntergeladen werden."
        '
        'lblTryAgain
        '
        Me.lblTryAgain.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTryAgain.Name = "lblTryAgain"
        Me.lblTryAgain.Size = New System.Drawing.Size(593, 22)
        Me.lblTryAgain.TabIndex = 1
        Me.lblTryAgain.Text = "1.) Prüfen Sie Ihre Internetverbindung und versuchen Sie es nochmal:"
        '
        'bTryAgain
        '
        Me.bTryAgain.Dock = System.Windows.Forms.DockStyle.Top
        Me.bTryAgain.Name = "bTryAgain"
        Me.bTryAgain.Size = New System.Drawing.Size(593, 28)
        Me.bTryAgain.TabIndex = 2
        Me.bTryAgain.Text = "nochmal versuchen"
        '
        'lblBrowser
        '
        Me.lblBrowser.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblBrowser.Name = "lblBrowser"
        Me.lblBrowser.Size = New System.Drawing.Size(593, 22)
        Me.lblBrowser.TabIndex = 3
        Me.lblBrowser.Text = "2.) Laden Sie das Dokument mit Ihrem Internet-Browser herunter:"
        '
        'bBrowser
        '
        Me.bBrowser.Dock = System.Windows.Forms.DockStyle.Top
        Me.bBrowser.Name = "bBrowser"
        Me.bBrowser.Size = New System.Drawing.Size(593, 28)
        Me.bBrowser.TabIndex = 4
        Me.bBrowser.Text = "Internet-Browser öffnen"
        '
        'lblImport
        '
        Me.lblImport.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblImport.Name = "lblImport"
        Me.lblImport.Size = New System.Drawing.Size(593, 22)
        Me.lblImport.TabIndex = 5
        Me.lblImport.Text = "3.) Lesen Sie die heruntergeladene Dokumentdatei (*.v2.srd) ein:"
        '
        'panelSrdFile
        '
        Me.panelSrdFile.Controls.Add(Me.tOfflineSrd)
        Me.panelSrdFile.Controls.Add(Me.bBrowseSrd)
        Me.panelSrdFile.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelSrdFile.Name = "panelSrdFile"
        Me.panelSrdFile.Size = New System.Drawing.Size(593, 25)
        Me.panelSrdFile.TabIndex = 6
        '
        'tOfflineSrd
        '
        Me.tOfflineSrd.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tOfflineSrd.Name = "tOfflineSrd"
        Me.tOfflineSrd.ReadOnly = True
        Me.tOfflineSrd.TabIndex = 0
        '
        'bBrowseSrd
        '
        Me.bBrowseSrd.Dock = System.Windows.Forms.DockStyle.Right
        Me.bBrowseSrd.Name = "bBrowseSrd"
        Me.bBrowseSrd.Size = New System.Drawing.Size(25, 25)
        Me.bBrowseSrd.TabIndex = 1
        Me.bBrowseSrd.Text = "..."
        '
        'lblInfo
        '
        Me.lblInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Padding = New System.Windows.Forms.Padding(0, 10, 0, 0)
        Me.lblInfo.TabIndex = 7
        '
        'UcDocumentAddOffline
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.panelSrdFile)
        Me.Controls.Add(Me.lblImport)
        Me.Controls.Add(Me.bBrowser)
        Me.Controls.Add(Me.lblBrowser)
        Me.Controls.Add(Me.bTryAgain)
        Me.Controls.Add(Me.lblTryAgain)
        Me.Controls.Add(Me.lblTitle)
        Me.Name = "UcDocumentAddOffline"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.Size = New System.Drawing.Size(603, 233)
        Me.panelSrdFile.ResumeLayout(False)
        Me.panelSrdFile.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblTitle As Label
    Friend WithEvents lblTryAgain As Label
    Friend WithEvents bTryAgain As Button
    Friend WithEvents lblBrowser As Label
    Friend WithEvents bBrowser As Button
    Friend WithEvents lblImport As Label
    Friend WithEvents panelSrdFile As Panel
    Friend WithEvents tOfflineSrd As TextBox
    Friend WithEvents bBrowseSrd As Button
    Friend WithEvents lblInfo As Label
End Class
