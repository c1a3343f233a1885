<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcProxyConfig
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
        Me.tableFields = New System.Windows.Forms.TableLayoutPanel()
        Me.chkUseProxy = New System.Windows.Forms.CheckBox()
        Me.lblHost = New System.Windows.Forms.Label()
        Me.tHost = New System.Windows.Forms.TextBox()
        Me.lblPort = New System.Windows.Forms.Label()
        Me.numPort = New System.Windows.Forms.NumericUpDown()
        Me.chkUseCredentials = New System.Windows.Forms.CheckBox()
        Me.lblUsername = New System.Windows.Forms.Label()
        Me.tUsername = New System.Windows.Forms.TextBox()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.tPassword = New System.Windows.Forms.TextBox()
        Me.bSave = New System.Windows.Forms.Button()
        Me.panelConnectionTests = New System.Windows.Forms.Panel()
        Me.tableFields.SuspendLayout()
        CType(Me.numPort, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tableFields
        '
        Me.tableFields.AutoSize = True
        Me.tableFields.ColumnCount = 2
        Me.tableFields.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 160.0!))
        Me.tableFields.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tableFields.Controls.Add(Me.chkUseProxy, 0, 0)
        Me.tableFields.Controls.Add(Me.lblHost, 0, 1)
        Me.tableFields.Controls.Add(Me.tHost, 1, 1)
        Me.tableFields.Controls.Add(Me.lblPort, 0, 2)
        Me.tableFields.Controls.Add(Me.numPort, 1, 2)
        Me.tableFields.Controls.Add(Me.chkUseCredentials, 0, 3)
        Me.tableFields.Controls.Add(Me.lblUsername, 0, 4)
        Me.tableFields.Controls.Add(Me.tUsername, 1, 4)
        Me.tableFields.Controls.Add(Me.lblPassword, 0, 5)
        Me.tableFields.Controls.Add(Me.tPassword, 1, 5)
        Me.tableFields.Controls.Add(Me.bSave, 1, 6)
        Me.tableFields.Dock = System.Windows.Forms.DockStyle.Top
        Me.tableFields.Location = New System.Drawing.Point(5, 5)
        Me.tableFields.Name = "tableFields"
        Me.tableFields.RowCount = 7
        Me.tableFields.Size = New System.Drawing.Size(703, 203)
        Me.tableFields.TabIndex = 0
        '
        'chkUseProxy
        '
        Me.tableFields.SetColumnSpan(Me.chkUseProxy, 2)
        Me.chkUseProxy.AutoSize = True
        Me.chkUseProxy.Name = "chkUseProxy"
        Me.chkUseProxy.TabIndex = 0
        Me.chkUseProxy.Text = "Proxy-Server verwenden"
        '
        'lblHost
        '
        Me.lblHost.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblHost.AutoSize = True
        Me.lblHost.Name = "lblHost"
        Me.lblHost.TabIndex = 1
        Me.lblHost.Text = "Adresse:"
        '
        'tHost
        '
        Me.tHost.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tHost.Name = "tHost"
        Me.tHost.TabIndex = 2
        '
        'lblPort
        '
        Me.lblPort.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblPort.AutoSize = True
        Me.lblPort.Name = "lblPort"
        Me.lblPort.TabIndex = 3
        Me.lblPort.Text = "Port:"
        '
        'numPort
        '
        Me.numPort.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.numPort.Name = "numPort"
        Me.numPort.Size = New System.Drawing.Size(100, 23)
        Me.numPort.TabIndex = 4
        Me.numPort.Value = New Decimal(New Integer() {8080, 0, 0, 0})
        '
        'chkUseCredentials
        '
        Me.tableFields.SetColumnSpan(Me.chkUseCredentials, 2)
        Me.chkUseCredentials.AutoSize = True
        Me.chkUseCredentials.Name = "chkUseCredentials"
        Me.chkUseCredentials.TabIndex = 5
        Me.chkUseCredentials.Text = "Anmeldung am Proxy-Server erforderlich"
        '
        'lblUsername
        '
        Me.lblUsername.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblUsername.AutoSize = True
        Me.lblUsername.Name = "lblUsername"
        Me.lblUsername.TabIndex = 6
        Me.lblUsername.Text = "Benutzername:"
        '
        'tUsername
        '
        Me.tUsername.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tUsername.Name = "tUsername"
        Me.tUsername.TabIndex = 7
        '
        'lblPassword
        '
        Me.lblPassword.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.TabIndex = 8
        Me.lblPassword.Text = "Passwort:"
        '
        'tPassword
        '
        Me.tPassword.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tPassword.Name = "tPassword"
        Me.tPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tPassword.TabIndex = 9
        '
        'bSave
        '
        Me.bSave.AutoSize = True
        Me.bSave.Name = "bSave"
        Me.bSave.TabIndex = 10
        Me.bSave.Text = "speichern und testen"
        '
        'panelConnectionTests
        '
        Me.panelConnectionTests.AutoScroll = True
        Me.panelConnectionTests.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelConnectionTests.Location = New System.Drawing.Point(5, 208)
        Me.panelConnectionTests.Name = "panelConnectionTests"
        Me.panelConnectionTests.Size = New System.Drawing.Size(703, 100)
        Me.panelConnectionTests.TabIndex = 1
        '
        'UcProxyConfig
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.Controls.Add(Me.panelConnectionTests)
        Me.Controls.Add(Me.tableFields)
        Me.Name = "UcProxyConfig"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.Size = New System.Drawing.Size(713, 313)
        Me.tableFields.ResumeLayout(False)
        Me.tableFields.PerformLayout()
        CType(Me.numPort, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents tableFields As TableLayoutPanel
    Friend WithEvents chkUseProxy As CheckBox
    Friend WithEvents lblHost As Label
    Friend WithEvents tHost As TextBox
    Friend WithEvents lblPort As Label
    Friend WithEvents numPort As NumericUpDown
    Friend WithEvents chkUseCredentials As CheckBox
    Friend WithEvents lblUsername As Label
    Friend WithEvents tUsername As TextBox
    Friend WithEvents lblPassword As Label
    Friend WithEvents tPassword As TextBox
    Friend WithEvents bSave As Button
    Friend WithEvents panelConnectionTests As Panel
End Class
