<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcUserInfo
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
        Me.bLogOut = New System.Windows.Forms.Button()
        Me.lblUserInfo = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'bLogOut
        '
        Me.bLogOut.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.bLogOut.Location = New System.Drawing.Point(0, 77)
        Me.bLogOut.Name = "bLogOut"
        Me.bLogOut.Size = New System.Drawing.Size(190, 24)
        Me.bLogOut.TabIndex = 0
        Me.bLogOut.Text = "abmelden"
        '
        'lblUserInfo
        '
        Me.lblUserInfo.AutoSize = False
        Me.lblUserInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblUserInfo.Location = New System.Drawing.Point(0, 0)
        Me.lblUserInfo.Name = "lblUserInfo"
        Me.lblUserInfo.Size = New System.Drawing.Size(190, 77)
        Me.lblUserInfo.TabIndex = 1
        Me.lblUserInfo.Text = "lblUserInfo"
        Me.lblUserInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'UcUserInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.Controls.Add(Me.lblUserInfo)
        Me.Controls.Add(Me.bLogOut)
        Me.Name = "UcUserInfo"
        Me.Size = New System.Drawing.Size(190, 101)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents bLogOut As Button
    Friend WithEvents lblUserInfo As Label
End Class
