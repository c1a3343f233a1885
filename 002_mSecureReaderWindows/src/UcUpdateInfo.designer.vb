<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcUpdateInfo
    Inherits mSecureReader_Windows._BaseControl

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
        Me.SuspendLayout()
        Me.lblTitle = New Telerik.WinControls.UI.RadLabel()
        Me.lblInfo = New Telerik.WinControls.UI.RadLabel()
        Me.panelButtons = New Telerik.WinControls.UI.RadPanel()
        Me.lblLink = New Telerik.WinControls.UI.RadLabel()
        Me.bUpdate = New Telerik.WinControls.UI.RadButton()
        Me.tVersionsInfos = New Telerik.WinControls.UI.RadTextBox()
        CType(Me.lblTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panelButtons, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelButtons.SuspendLayout()
        CType(Me.lblLink, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bUpdate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tVersionsInfos, System.ComponentModel.ISupportInitialize).BeginInit()
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = False
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitle.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.DimGray
        Me.lblTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(742, 29)
        Me.lblTitle.TabIndex = 13
        Me.lblTitle.Text = "Update auf Version $[Version]"
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = False
        Me.lblInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblInfo.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        Me.lblInfo.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblInfo.Location = New System.Drawing.Point(0, 29)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(742, 64)
        Me.lblInfo.TabIndex = 14
        Me.lblInfo.Text = "Es gibt eine Neue Version $[Version] ihres SecureReaders!" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Für eine Aktua" &
    "lisierung folgen Sie bitte dem untenstehenden Link."
        Me.lblInfo.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblInfo.Visible = False
        '
        'panelButtons
        '
        Me.panelButtons.Controls.Add(Me.bUpdate)
        Me.panelButtons.Controls.Add(Me.lblLink)
        Me.panelButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelButtons.Location = New System.Drawing.Point(0, 473)
        Me.panelButtons.Name = "panelButtons"
        Me.panelButtons.Size = New System.Drawing.Size(742, 60)
        Me.panelButtons.TabIndex = 17
        '
        'lblLink
        '
        Me.lblLink.AutoSize = False
        Me.lblLink.Cursor = System.Windows.Forms.Cursors.Hand
        Me.lblLink.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblLink.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLink.ForeColor = System.Drawing.SystemColors.Highlight
        Me.lblLink.Location = New System.Drawing.Point(0, 42)
        Me.lblLink.Name = "lblLink"
        Me.lblLink.Size = New System.Drawing.Size(742, 18)
        Me.lblLink.TabIndex = 1
        Me.lblLink.Text = "lblLink"
        Me.lblLink.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        '
        'bUpdate
        '
        Me.bUpdate.DialogResult = System.Windows.Forms.DialogResult.Ignore
        Me.bUpdate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.bUpdate.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold)
        Me.bUpdate.Location = New System.Drawing.Point(0, 0)
        Me.bUpdate.Name = "bUpdate"
        Me.bUpdate.Size = New System.Drawing.Size(742, 42)
        Me.bUpdate.TabIndex = 0
        Me.bUpdate.Text = "SecureReader jetzt aktualisieren"
        '
        'tVersionsInfos
        '
        Me.tVersionsInfos.AutoScroll = True
        Me.tVersionsInfos.AutoSize = False
        Me.tVersionsInfos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tVersionsInfos.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tVersionsInfos.Location = New System.Drawing.Point(0, 93)
        Me.tVersionsInfos.Multiline = True
        Me.tVersionsInfos.Name = "tVersionsInfos"
        Me.tVersionsInfos.ReadOnly = True
        Me.tVersionsInfos.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tVersionsInfos.Size = New System.Drawing.Size(742, 380)
        Me.tVersionsInfos.TabIndex = 18
        '
        'UcUpdateInfo
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.tVersionsInfos)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.panelButtons)
        Me.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Name = "UcUpdateInfo"
        Me.Size = New System.Drawing.Size(742, 533)
        CType(Me.lblTitle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panelButtons, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelButtons.ResumeLayout(False)
        CType(Me.lblLink, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bUpdate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tVersionsInfos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTitle As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblInfo As Telerik.WinControls.UI.RadLabel
    Friend WithEvents panelButtons As Telerik.WinControls.UI.RadPanel
    Friend WithEvents bUpdate As Telerik.WinControls.UI.RadButton
    Friend WithEvents tVersionsInfos As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents lblLink As Telerik.WinControls.UI.RadLabel

End Class
