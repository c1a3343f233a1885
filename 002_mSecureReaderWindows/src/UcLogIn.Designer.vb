<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcLogIn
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
    Friend WithEvents tUsername As TextBox
    Friend WithEvents tPassword As TextBox
    Friend WithEvents lblInfo As Label

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tUsername = New System.Windows.Forms.TextBox()
        Me.tPassword = New System.Windows.Forms.TextBox()
        Me.panelForms = New System.Windows.Forms.Panel()
        Me.bRegister = New System.Windows.Forms.Button()
        Me.panelNew = New System.Windows.Forms.Panel()
        Me.lblRegister = New System.Windows.Forms.Label()
        Me.panelRegister = New System.Windows.Forms.Panel()
        Me.panelCredentials = New System.Windows.Forms.Panel()
        Me.bLogIn = New System.Windows.Forms.Button()
        Me.wbForm = New Telerik.WinControls.UI.RadWaitingBar()
        Me.DotsLineWaitingBarIndicatorElement2 = New Telerik.WinControls.UI.DotsLineWaitingBarIndicatorElement()
        Me.checkRemember = New System.Windows.Forms.CheckBox()
        Me.panelLicenseFile = New System.Windows.Forms.Panel()
        Me.tOfflineSrl = New System.Windows.Forms.TextBox()
        Me.bBrowseSrl = New System.Windows.Forms.Button()
        Me.lblOfflineSrl = New System.Windows.Forms.Label()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.lblUsername = New System.Windows.Forms.Label()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.panelHeader = New System.Windows.Forms.Panel()
        Me.lblServiceProviderName = New System.Windows.Forms.Label()
        Me.panelLanguages = New System.Windows.Forms.Panel()
        Me.UcLanguageConfig = New mSecureReader_Windows.UcLanguageConfig()
        Me.panelInfoText = New System.Windows.Forms.Panel()
        Me.lblPortfolioSize = New System.Windows.Forms.Label()
        Me.panelForms.SuspendLayout()
        Me.panelNew.SuspendLayout()
        Me.panelCredentials.SuspendLayout()
        CType(Me.wbForm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelLicenseFile.SuspendLayout()
        Me.panelHeader.SuspendLayout()
        Me.panelLanguages.SuspendLayout()
        Me.panelInfoText.SuspendLayout()
        Me.SuspendLayout()
        '
        'tUsername
        '
        Me.tUsername.Dock = System.Windows.Forms.DockStyle.Top
        Me.tUsername.ForeColor = System.Drawing.Color.DimGray
        Me.tUsername.Location = New System.Drawing.Point(0, 22)
        Me.tUsername.Margin = New System.Windows.Forms.Padding(0)
        Me.tUsername.Name = "tUsername"
        Me.tUsername.Size = New System.Drawing.Size(169, 23)
        Me.tUsername.TabIndex = 20
        Me.tUsername.Text = "tUsername"
        '
        'tPassword
        '
        Me.tPassword.Dock = System.Windows.Forms.DockStyle.Top
        Me.tPassword.ForeColor = System.Drawing.Color.DimGray
        Me.tPassword.Location = New System.Drawing.Point(0, 67)
        Me.tPassword.Margin = New System.Windows.Forms.Padding(0)
        Me.tPassword.Name = "tPassword"
        Me.tPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.tPassword.Size = New System.Drawing.Size(169, 23)
        Me.tPassword.TabIndex = 30
        Me.tPassword.Text = "tPassword"
        '
        'panelForms
        '
        Me.panelForms.Controls.Add(Me.bRegister)
        Me.panelForms.Controls.Add(Me.panelNew)
        Me.panelForms.Controls.Add(Me.panelRegister)
        Me.panelForms.Controls.Add(Me.panelCredentials)
        Me.panelForms.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelForms.Location = New System.Drawing.Point(0, 58)
        Me.panelForms.Margin = New System.Windows.Forms.Padding(4)
        Me.panelForms.Name = "panelForms"
        Me.panelForms.Padding = New System.Windows.Forms.Padding(4)
        Me.panelForms.Size = New System.Drawing.Size(177, 305)
        Me.panelForms.TabIndex = 3
        '
        'bRegister
        '
        Me.bRegister.Dock = System.Windows.Forms.DockStyle.Top
        Me.bRegister.Location = New System.Drawing.Point(4, 259)
        Me.bRegister.Margin = New System.Windows.Forms.Padding(104, 0, 0, 0)
        Me.bRegister.Name = "bRegister"
        Me.bRegister.Size = New System.Drawing.Size(169, 30)
        Me.bRegister.TabIndex = 70
        Me.bRegister.Text = "Konto eröffnen"
        '
        'panelNew
        '
        Me.panelNew.Controls.Add(Me.lblRegister)
        Me.panelNew.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelNew.Location = New System.Drawing.Point(4, 223)
        Me.panelNew.Name = "panelNew"
        Me.panelNew.Size = New System.Drawing.Size(169, 36)
        Me.panelNew.TabIndex = 8
        '
        'lblRegister
        '
        Me.lblRegister.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblRegister.Location = New System.Drawing.Point(0, 0)
        Me.lblRegister.Margin = New System.Windows.Forms.Padding(104, 10, 0, 0)
        Me.lblRegister.Name = "lblRegister"
        Me.lblRegister.Size = New System.Drawing.Size(169, 41)
        Me.lblRegister.TabIndex = 2
        Me.lblRegister.Text = "Noch kein Benutzerkonto? Eröffnen Sie gleich hier eines."
        '
        'panelRegister
        '
        Me.panelRegister.AutoSize = True
        Me.panelRegister.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelRegister.Location = New System.Drawing.Point(4, 223)
        Me.panelRegister.Margin = New System.Windows.Forms.Padding(4)
        Me.panelRegister.Name = "panelRegister"
        Me.panelRegister.Size = New System.Drawing.Size(169, 0)
        Me.panelRegister.TabIndex = 7
        '
        'panelCredentials
        '
        Me.panelCredentials.Controls.Add(Me.bLogIn)
        Me.panelCredentials.Controls.Add(Me.wbForm)
        Me.panelCredentials.Controls.Add(Me.checkRemember)
        Me.panelCredentials.Controls.Add(Me.panelLicenseFile)
        Me.panelCredentials.Controls.Add(Me.lblOfflineSrl)
        Me.panelCredentials.Controls.Add(Me.tPassword)
        Me.panelCredentials.Controls.Add(Me.lblPassword)
        Me.panelCredentials.Controls.Add(Me.tUsername)
        Me.panelCredentials.Controls.Add(Me.lblUsername)
        Me.panelCredentials.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelCredentials.Location = New System.Drawing.Point(4, 4)
        Me.panelCredentials.Name = "panelCredentials"
        Me.panelCredentials.Size = New System.Drawing.Size(169, 219)
        Me.panelCredentials.TabIndex = 7
        '
        'bLogIn
        '
        Me.bLogIn.Dock = System.Windows.Forms.DockStyle.Top
        Me.bLogIn.ForeColor = System.Drawing.Color.DimGray
        Me.bLogIn.Location = New System.Drawing.Point(0, 159)
        Me.bLogIn.Margin = New System.Windows.Forms.Padding(104, 0, 0, 0)
        Me.bLogIn.Name = "bLogIn"
        Me.bLogIn.Size = New System.Drawing.Size(169, 30)
        Me.bLogIn.TabIndex = 60
        Me.bLogIn.Text = "anmelden"
        '
        'wbForm
        '
        Me.wbForm.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.wbForm.Location = New System.Drawing.Point(0, 191)
        Me.wbForm.Margin = New System.Windows.Forms.Padding(104, 0, 0, 0)
        Me.wbForm.Name = "wbForm"
        Me.wbForm.Size = New System.Drawing.Size(169, 28)
        Me.wbForm.TabIndex = 5
        Me.wbForm.Visible = False
        Me.wbForm.WaitingIndicators.Add(Me.DotsLineWaitingBarIndicatorElement2)
        Me.wbForm.WaitingIndicatorSize = New System.Drawing.Size(67, 17)
        Me.wbForm.WaitingSpeed = 80
        Me.wbForm.WaitingStyle = Telerik.WinControls.Enumerations.WaitingBarStyles.DotsLine
        CType(Me.wbForm.GetChildAt(0), Telerik.WinControls.UI.RadWaitingBarElement).WaitingIndicatorSize = New System.Drawing.Size(67, 17)
        CType(Me.wbForm.GetChildAt(0), Telerik.WinControls.UI.RadWaitingBarElement).WaitingSpeed = 80
        CType(Me.wbForm.GetChildAt(0).GetChildAt(0), Telerik.WinControls.UI.WaitingBarContentElement).WaitingStyle = Telerik.WinControls.Enumerations.WaitingBarStyles.DotsLine
        CType(Me.wbForm.GetChildAt(0).GetChildAt(0).GetChildAt(0), Telerik.WinControls.UI.WaitingBarSeparatorElement).Dash = False
        Me.DotsLineWaitingBarIndicatorElement2.Name = "DotsLineWaitingBarIndicatorElement2"
        '
        'checkRemember
        '
        Me.checkRemember.Checked = True
        Me.checkRemember.CheckState = System.Windows.Forms.CheckState.Checked
        Me.checkRemember.Dock = System.Windows.Forms.DockStyle.Top
        Me.checkRemember.ForeColor = System.Drawing.Color.DimGray
        Me.checkRemember.Location = New System.Drawing.Point(0, 137)
        Me.checkRemember.Margin = New System.Windows.Forms.Padding(104, 0, 0, 0)
        Me.checkRemember.Name = "checkRemember"
        Me.checkRemember.Size = New System.Drawing.Size(169, 22)
        Me.checkRemember.TabIndex = 50
        Me.checkRemember.Text = "Zugangsdaten merken?"
        '
        'panelLicenseFile
        '
        Me.panelLicenseFile.Controls.Add(Me.tOfflineSrl)
        Me.panelLicenseFile.Controls.Add(Me.bBrowseSrl)
        Me.panelLicenseFile.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelLicenseFile.Location = New System.Drawing.Point(0, 112)
        Me.panelLicenseFile.Name = "panelLicenseFile"
        Me.panelLicenseFile.Size = New System.Drawing.Size(169, 25)
        Me.panelLicenseFile.TabIndex = 31
        '
        'tOfflineSrl
        '
        Me.tOfflineSrl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tOfflineSrl.Location = New System.Drawing.Point(0, 0)
        Me.tOfflineSrl.Margin = New System.Windows.Forms.Padding(0)
        Me.tOfflineSrl.Name = "tOfflineSrl"
        Me.tOfflineSrl.ReadOnly = True
        Me.tOfflineSrl.Size = New System.Drawing.Size(144, 23)
        Me.tOfflineSrl.TabIndex = 40
        '
        'bBrowseSrl
        '
        Me.bBrowseSrl.Dock = System.Windows.Forms.DockStyle.Right
        Me.bBrowseSrl.Location = New System.Drawing.Point(144, 0)
        Me.bBrowseSrl.Margin = New System.Windows.Forms.Padding(0)
        Me.bBrowseSrl.Name = "bBrowseSrl"
        Me.bBrowseSrl.Size = New System.Drawing.Size(25, 25)
        Me.bBrowseSrl.TabIndex = 45
        Me.bBrowseSrl.Text = "..."
        '
        'lblOfflineSrl
        '
        Me.lblOfflineSrl.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblOfflineSrl.ForeColor = System.Drawing.Color.DimGray
        Me.lblOfflineSrl.Location = New System.Drawing.Point(0, 90)
        Me.lblOfflineSrl.Margin = New System.Windows.Forms.Padding(4)
        Me.lblOfflineSrl.Name = "lblOfflineSrl"
        Me.lblOfflineSrl.Size = New System.Drawing.Size(169, 22)
        Me.lblOfflineSrl.TabIndex = 63
        Me.lblOfflineSrl.Text = "Lizenzdatei:"
        '
        'lblPassword
        '
        Me.lblPassword.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblPassword.ForeColor = System.Drawing.Color.DimGray
        Me.lblPassword.Location = New System.Drawing.Point(0, 45)
        Me.lblPassword.Margin = New System.Windows.Forms.Padding(4)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(169, 22)
        Me.lblPassword.TabIndex = 62
        Me.lblPassword.Text = "Passwort:"
        '
        'lblUsername
        '
        Me.lblUsername.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblUsername.ForeColor = System.Drawing.Color.DimGray
        Me.lblUsername.Location = New System.Drawing.Point(0, 0)
        Me.lblUsername.Margin = New System.Windows.Forms.Padding(4)
        Me.lblUsername.Name = "lblUsername"
        Me.lblUsername.Size = New System.Drawing.Size(169, 22)
        Me.lblUsername.TabIndex = 61
        Me.lblUsername.Text = "Email:"
        '
        'lblInfo
        '
        Me.lblInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblInfo.ForeColor = System.Drawing.Color.DimGray
        Me.lblInfo.Location = New System.Drawing.Point(0, 0)
        Me.lblInfo.Margin = New System.Windows.Forms.Padding(104, 20, 0, 0)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(177, 120)
        Me.lblInfo.TabIndex = 4
        Me.lblInfo.Text = "lblInfo"
        Me.lblInfo.Visible = False
        '
        'panelHeader
        '
        Me.panelHeader.Controls.Add(Me.lblServiceProviderName)
        Me.panelHeader.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelHeader.Location = New System.Drawing.Point(0, 0)
        Me.panelHeader.Margin = New System.Windows.Forms.Padding(4)
        Me.panelHeader.Name = "panelHeader"
        Me.panelHeader.Padding = New System.Windows.Forms.Padding(4)
        Me.panelHeader.Size = New System.Drawing.Size(177, 33)
        Me.panelHeader.TabIndex = 5
        '
        'lblServiceProviderName
        '
        Me.lblServiceProviderName.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblServiceProviderName.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblServiceProviderName.ForeColor = System.Drawing.Color.DimGray
        Me.lblServiceProviderName.Location = New System.Drawing.Point(4, 4)
        Me.lblServiceProviderName.Margin = New System.Windows.Forms.Padding(4)
        Me.lblServiceProviderName.Name = "lblServiceProviderName"
        Me.lblServiceProviderName.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.lblServiceProviderName.Size = New System.Drawing.Size(169, 25)
        Me.lblServiceProviderName.TabIndex = 1
        Me.lblServiceProviderName.Text = "Anmeldung"
        '
        'panelLanguages
        '
        Me.panelLanguages.Controls.Add(Me.UcLanguageConfig)
        Me.panelLanguages.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelLanguages.Location = New System.Drawing.Point(0, 33)
        Me.panelLanguages.Name = "panelLanguages"
        Me.panelLanguages.Size = New System.Drawing.Size(177, 25)
        Me.panelLanguages.TabIndex = 6
        '
        'UcLanguageConfig
        '
        Me.UcLanguageConfig.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcLanguageConfig.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UcLanguageConfig.IsReadyToChangeLanguage = False
        Me.UcLanguageConfig.Location = New System.Drawing.Point(0, 0)
        Me.UcLanguageConfig.Margin = New System.Windows.Forms.Padding(104, 0, 0, 0)
        Me.UcLanguageConfig.Name = "UcLanguageConfig"
        Me.UcLanguageConfig.Size = New System.Drawing.Size(177, 25)
        Me.UcLanguageConfig.TabIndex = 10
        '
        'panelInfoText
        '
        Me.panelInfoText.Controls.Add(Me.lblInfo)
        Me.panelInfoText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelInfoText.Location = New System.Drawing.Point(0, 363)
        Me.panelInfoText.Name = "panelInfoText"
        Me.panelInfoText.Size = New System.Drawing.Size(177, 120)
        Me.panelInfoText.TabIndex = 9
        '
        'lblPortfolioSize
        '
        Me.lblPortfolioSize.AutoSize = True
        Me.lblPortfolioSize.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblPortfolioSize.ForeColor = System.Drawing.Color.Red
        Me.lblPortfolioSize.Location = New System.Drawing.Point(8, 401)
        Me.lblPortfolioSize.Name = "lblPortfolioSize"
        Me.lblPortfolioSize.Size = New System.Drawing.Size(41, 13)
        Me.lblPortfolioSize.TabIndex = 10
        Me.lblPortfolioSize.Text = "Label1"
        Me.lblPortfolioSize.Visible = False
        '
        'UcLogIn
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.lblPortfolioSize)
        Me.Controls.Add(Me.panelInfoText)
        Me.Controls.Add(Me.panelForms)
        Me.Controls.Add(Me.panelLanguages)
        Me.Controls.Add(Me.panelHeader)
        Me.Name = "UcLogIn"
        Me.Size = New System.Drawing.Size(177, 483)
        Me.panelForms.ResumeLayout(False)
        Me.panelForms.PerformLayout()
        Me.panelNew.ResumeLayout(False)
        Me.panelCredentials.ResumeLayout(False)
        Me.panelCredentials.PerformLayout()
        CType(Me.wbForm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelLicenseFile.ResumeLayout(False)
        Me.panelLicenseFile.PerformLayout()
        Me.panelHeader.ResumeLayout(False)
        Me.panelLanguages.ResumeLayout(False)
        Me.panelInfoText.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents panelForms As Panel
    Friend WithEvents bLogIn As Button
    Friend WithEvents checkRemember As CheckBox
    Friend WithEvents panelHeader As Panel
    Friend WithEvents lblServiceProviderName As Label
    Friend WithEvents wbForm As Telerik.WinControls.UI.RadWaitingBar
    Friend WithEvents tOfflineSrl As TextBox
    Friend WithEvents bBrowseSrl As Button
    Friend WithEvents panelRegister As Panel
    Friend WithEvents lblRegister As Label
    Friend WithEvents bRegister As Button
    Friend WithEvents DotsLineWaitingBarIndicatorElement1 As Telerik.WinControls.UI.DotsLineWaitingBarIndicatorElement
    Friend WithEvents UcLanguageConfig As UcLanguageConfig
    Friend WithEvents panelLanguages As Panel
    Friend WithEvents panelCredentials As Panel
    Friend WithEvents panelNew As Panel
    Friend WithEvents panelLicenseFile As Panel
    Friend WithEvents panelInfoText As Panel
    Friend WithEvents lblOfflineSrl As Label
    Friend WithEvents lblPassword As Label
    Friend WithEvents lblUsername As Label
    Friend WithEvents lblPortfolioSize As Label
    Friend WithEvents DotsLineWaitingBarIndicatorElement2 As Telerik.WinControls.UI.DotsLineWaitingBarIndicatorElement
End Class
