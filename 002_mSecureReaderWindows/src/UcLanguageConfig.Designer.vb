<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcLanguageConfig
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
        Me.lblLanguage = New System.Windows.Forms.Label()
        Me.cbLanguages = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'lblLanguage
        '
        Me.lblLanguage.AutoSize = True
        Me.lblLanguage.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblLanguage.ForeColor = System.Drawing.Color.DimGray
        Me.lblLanguage.Location = New System.Drawing.Point(0, 0)
        Me.lblLanguage.Name = "lblLanguage"
        Me.lblLanguage.Padding = New System.Windows.Forms.Padding(0, 4, 4, 0)
        Me.lblLanguage.Size = New System.Drawing.Size(56, 19)
        Me.lblLanguage.TabIndex = 0
        Me.lblLanguage.Text = "Sprache:"
        '
        'cbLanguages
        '
        Me.cbLanguages.Dock = System.Windows.Forms.DockStyle.Top
        Me.cbLanguages.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbLanguages.FormattingEnabled = True
        Me.cbLanguages.Location = New System.Drawing.Point(56, 0)
        Me.cbLanguages.Name = "cbLanguages"
        Me.cbLanguages.Size = New System.Drawing.Size(121, 23)
        Me.cbLanguages.TabIndex = 1
        '
        'UcLanguageConfig
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.Controls.Add(Me.cbLanguages)
        Me.Controls.Add(Me.lblLanguage)
        Me.Name = "UcLanguageConfig"
        Me.Size = New System.Drawing.Size(177, 25)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblLanguage As Label
    Friend WithEvents cbLanguages As ComboBox
End Class
