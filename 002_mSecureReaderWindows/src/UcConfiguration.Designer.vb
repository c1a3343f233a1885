<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcConfiguration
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
        Me.UcLanguageConfig = New UcLanguageConfig()
        Me.UcProxyConfig = New UcProxyConfig()
        Me.UcOptions = New UcOptionsConfig()
        Me.pvSettings = New System.Windows.Forms.TabControl()
        Me.pvLanguages = New System.Windows.Forms.TabPage()
        Me.pvPaths = New System.Windows.Forms.TabPage()
        Me.pvNetwork = New System.Windows.Forms.TabPage()
        Me.pvOptions = New System.Windows.Forms.TabPage()
        Me.imgLstTabIcons = New System.Windows.Forms.ImageList(Me.components)
        Me.UcPathsConfigPerInstance = New UcPathsConfigPerInstance()
        Me.pvSettings.SuspendLayout()
        Me.pvLanguages.SuspendLayout()
        Me.pvPaths.SuspendLayout()
        Me.pvNetwork.SuspendLayout()
        Me.pvOptions.SuspendLayout()
        Me.SuspendLayout()
        '
        'UcLanguageConfig
        '
        Me.UcLanguageConfig.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcLanguageConfig.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UcLanguageConfig.IsReadyToChangeLanguage = False
        Me.UcLanguageConfig.Location = New System.Drawing.Point(3, 3)
        Me.UcLanguageConfig.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.UcLanguageConfig.Name = "UcLanguageConfig"
        Me.UcLanguageConfig.Padding = New System.Windows.Forms.Padding(5)
        Me.UcLanguageConfig.Size = New System.Drawing.Size(707, 208)
        Me.UcLanguageConfig.TabIndex = 0
        '
        'UcProxyConfig
        '
        Me.UcProxyConfig.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcProxyConfig.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UcProxyConfig.Location = New System.Drawing.Point(0, 0)
        Me.UcProxyConfig.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.UcProxyConfig.Name = "UcProxyConfig"
        Me.UcProxyConfig.Padding = New System.Windows.Forms.Padding(5)
        Me.UcProxyConfig.Size = New System.Drawing.Size(713, 214)
        Me.UcProxyConfig.TabIndex = 0
        '
        'UcOptions
        '
        Me.UcOptions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcOptions.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UcOptions.Location = New System.Drawing.Point(0, 0)
        Me.UcOptions.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.UcOptions.Name = "UcOptions"
        Me.UcOptions.Padding = New System.Windows.Forms.Padding(5)
        Me.UcOptions.Size = New System.Drawing.Size(713, 214)
        Me.UcOptions.TabIndex = 0
        '
        'pvSettings
        '
        Me.pvSettings.Controls.Add(Me.pvLanguages)
        Me.pvSettings.Controls.Add(Me.pvPaths)
        Me.pvSettings.Controls.Add(Me.pvNetwork)
        Me.pvSettings.Controls.Add(Me.pvOptions)
        Me.pvSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pvSettings.ImageList = Me.imgLstTabIcons
        Me.pvSettings.Location = New System.Drawing.Point(0, 0)
        Me.pvSettings.Name = "pvSettings"
        Me.pvSettings.SelectedIndex = 0
        Me.pvSettings.Size = New System.Drawing.Size(721, 242)
        Me.pvSettings.TabIndex = 6
        '
        'pvLanguages
        '
        Me.pvLanguages.Controls.Add(Me.UcLanguageConfig)
        Me.pvLanguages.Location = New System.Drawing.Point(4, 24)
        Me.pvLanguages.Name = "pvLanguages"
        Me.pvLanguages.Padding = New System.Windows.Forms.Padding(3)
        Me.pvLanguages.Size = New System.Drawing.Size(713, 214)
        Me.pvLanguages.TabIndex = 0
        Me.pvLanguages.Text = "Anwendungssprache"
        Me.pvLanguages.UseVisualStyleBackColor = True
        '
        'pvPaths
        '
        Me.pvPaths.Controls.Add(Me.UcPathsConfigPerInstance)
        Me.pvPaths.Location = New System.Drawing.Point(4, 24)
        Me.pvPaths.Name = "pvPaths"
        Me.pvPaths.Padding = New System.Windows.Forms.Padding(3)
        Me.pvPaths.Size = New System.Drawing.Size(713, 214)
        Me.pvPaths.TabIndex = 1
        Me.pvPaths.Text = "Speicherorte"
        Me.pvPaths.UseVisualStyleBackColor = True
        '
        'pvNetwork
        '
        Me.pvNetwork.Controls.Add(Me.UcProxyConfig)
        Me.pvNetwork.Location = New System.Drawing.Point(4, 24)
        Me.pvNetwork.Name = "pvNetwork"
        Me.pvNetwork.Size = New System.Drawing.Size(713, 214)
        Me.pvNetwork.TabIndex = 2
        Me.pvNetwork.Text = "Netzwerkeinstellungen"
        Me.pvNetwork.UseVisualStyleBackColor = True
        '
        'pvOptions
        '
        Me.pvOptions.Controls.Add(Me.UcOptions)
        Me.pvOptions.Location = New System.Drawing.Point(4, 24)
        Me.pvOptions.Name = "pvOptions"
        Me.pvOptions.Size = New System.Drawing.Size(713, 214)
        Me.pvOptions.TabIndex = 3
        Me.pvOptions.Text = "Optionale Einstellungen"
        Me.pvOptions.UseVisualStyleBackColor = True
        '
        'imgLstTabIcons
        '
        Me.imgLstTabIcons.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imgLstTabIcons.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgLstTabIcons.TransparentColor = System.Drawing.Color.Transparent
        '
        'UcPathsConfigPerInstance
        '
        Me.UcPathsConfigPerInstance.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcPathsConfigPerInstance.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.UcPathsConfigPerInstance.Location = New System.Drawing.Point(3, 3)
        Me.UcPathsConfigPerInstance.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.UcPathsConfigPerInstance.Name = "UcPathsConfigPerInstance"
        Me.UcPathsConfigPerInstance.Size = New System.Drawing.Size(707, 208)
        Me.UcPathsConfigPerInstance.SwitchName = ""
        Me.UcPathsConfigPerInstance.TabIndex = 0
        '
        'UcConfiguration
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.pvSettings)
        Me.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Name = "UcConfiguration"
        Me.Size = New System.Drawing.Size(721, 242)
        Me.pvSettings.ResumeLayout(False)
        Me.pvLanguages.ResumeLayout(False)
        Me.pvPaths.ResumeLayout(False)
        Me.pvNetwork.ResumeLayout(False)
        Me.pvOptions.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents UcLanguageConfig As UcLanguageConfig
    Friend WithEvents UcOptions As UcOptionsConfig
    Friend WithEvents UcProxyConfig As UcProxyConfig
    Friend WithEvents pvSettings As TabControl
    Friend WithEvents pvLanguages As TabPage
    Friend WithEvents pvPaths As TabPage
    Friend WithEvents pvNetwork As TabPage
    Friend WithEvents pvOptions As TabPage
    Friend WithEvents imgLstTabIcons As ImageList
    Friend WithEvents UcPathsConfigPerInstance As UcPathsConfigPerInstance
End Class
