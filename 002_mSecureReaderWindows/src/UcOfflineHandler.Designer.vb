<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcOfflineHandler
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
        lblTitle = New Telerik.WinControls.UI.RadLabel()
        lblInfo = New Telerik.WinControls.UI.RadLabel()
        panelButtons = New Telerik.WinControls.UI.RadPanel()
        bEnd = New Telerik.WinControls.UI.RadButton()
        bContinue = New Telerik.WinControls.UI.RadButton() With {.Dock = System.Windows.Forms.DockStyle.Right, .Width = 300, .Name = "bContinue", .Text = "Offline weiterarbeiten"}
        Me.UcProxyConfig = New mSecureReader_Windows.UcProxyConfig()
        CType(lblTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(lblInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(panelButtons, System.ComponentModel.ISupportInitialize).BeginInit()
        panelButtons.SuspendLayout()
        CType(bEnd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        lblTitle.AutoSize = False
        lblTitle.Dock = System.Windows.Forms.DockStyle.Top
        lblTitle.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblTitle.ForeColor = System.Drawing.Color.DimGray
        lblTitle.Location = New System.Drawing.Point(0, 0)
        lblTitle.Name = "lblTitle"
        lblTitle.Size = New System.Drawing.Size(1127, 29)
        lblTitle.TabIndex = 13
        lblTitle.Text = "Internetverbindung benötigt"
        '
        'lblInfo
        '
        lblInfo.AutoScroll = True
        lblInfo.AutoSize = False
        lblInfo.Dock = System.Windows.Forms.DockStyle.Top
        lblInfo.Font = New System.Drawing.Font("Segoe UI", 8.25!)
        lblInfo.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        lblInfo.Location = New System.Drawing.Point(0, 29)
        lblInfo.Name = "lblInfo"
        lblInfo.Size = New System.Drawing.Size(1127, 149)
        lblInfo.TabIndex = 14
        lblInfo.Text = "Der Shop-Reader benötigt eine intakte Internetverbindung zu https://shop.publisher.example, um" &
    " aktuelle Daten zu laden." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Das Online-System ist derzeit nicht erreichba" &
    "r." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Bitte versuchen Sie es später nochmal."
        lblInfo.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        '
        'panelButtons
        '
        panelButtons.Controls.Add(bEnd)
        panelButtons.Controls.Add(bContinue)
        panelButtons.Dock = System.Windows.Forms.DockStyle.Bottom
        panelButtons.Location = New System.Drawing.Point(0, 491)
        panelButtons.Name = "panelButtons"
        panelButtons.Size = New System.Drawing.Size(1127, 42)
        panelButtons.TabIndex = 17
        '
        'bEnd
        '
        bEnd.DialogResult = System.Windows.Forms.DialogResult.Ignore
        bEnd.Dock = System.Windows.Forms.DockStyle.Fill
        bEnd.Location = New System.Drawing.Point(0, 0)
        bEnd.Name = "bEnd"
        bEnd.Size = New System.Drawing.Size(1127, 42)
        bEnd.TabIndex = 0
        bEnd.TabStop = False
        bEnd.Text = "Verbindung nicht möglich, SecureReader beenden"
        '
        'UcProxyConfig
        '
        Me.UcProxyConfig.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcProxyConfig.Location = New System.Drawing.Point(0, 178)
        Me.UcProxyConfig.Name = "UcProxyConfig"
        Me.UcProxyConfig.Size = New System.Drawing.Size(1127, 313)
        Me.UcProxyConfig.TabIndex = 18
        '
        'UcOfflineHandler
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.UcProxyConfig)
        Me.Controls.Add(lblInfo)
        Me.Controls.Add(lblTitle)
        Me.Controls.Add(panelButtons)
        Me.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Name = "UcOfflineHandler"
        Me.Size = New System.Drawing.Size(1127, 533)
        CType(lblTitle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(lblInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(panelButtons, System.ComponentModel.ISupportInitialize).EndInit()
        panelButtons.ResumeLayout(False)
        CType(bEnd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTitle As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblInfo As Telerik.WinControls.UI.RadLabel
    Friend WithEvents panelButtons As Telerik.WinControls.UI.RadPanel
    Friend WithEvents bEnd As Telerik.WinControls.UI.RadButton
    Friend WithEvents bContinue As Telerik.WinControls.UI.RadButton
    Friend WithEvents UcProxyConfig As UcProxyConfig

End Class
