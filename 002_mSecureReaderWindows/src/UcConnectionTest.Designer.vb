<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcConnectionTest
    Inherits _BaseControl
         

    'System.Windows.Forms.UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.bTest = New System.Windows.Forms.Button()
        Me.ToolTipMain = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblUrl = New System.Windows.Forms.Label()
        Me.panelButtonAndUrl = New System.Windows.Forms.Panel()
        Me.panelButtonAndUrl.SuspendLayout()
        Me.SuspendLayout()
        '
        'bTest
        '
        Me.bTest.Dock = System.Windows.Forms.DockStyle.Top
        Me.bTest.ForeColor = System.Drawing.Color.DimGray
        Me.bTest.Location = New System.Drawing.Point(0, 0)
        Me.bTest.Name = "bTest"
        Me.bTest.Size = New System.Drawing.Size(610, 27)
        Me.bTest.TabIndex = 7
        Me.bTest.Text = "Verbindungstest"
        '
        'lblUrl
        '
        Me.lblUrl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblUrl.Location = New System.Drawing.Point(0, 27)
        Me.lblUrl.Name = "lblUrl"
        Me.lblUrl.Size = New System.Drawing.Size(610, 58)
        Me.lblUrl.TabIndex = 10
        Me.lblUrl.Text = "lblUrl"
        '
        'panelButtonAndUrl
        '
        Me.panelButtonAndUrl.Controls.Add(Me.lblUrl)
        Me.panelButtonAndUrl.Controls.Add(Me.bTest)
        Me.panelButtonAndUrl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelButtonAndUrl.Location = New System.Drawing.Point(0, 0)
        Me.panelButtonAndUrl.Name = "panelButtonAndUrl"
        Me.panelButtonAndUrl.Size = New System.Drawing.Size(610, 85)
        Me.panelButtonAndUrl.TabIndex = 11
        Me.panelButtonAndUrl.Text = "RadPanel1"
        '
        'UcConnectionTest
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.Controls.Add(Me.panelButtonAndUrl)
        Me.Name = "UcConnectionTest"
        Me.Size = New System.Drawing.Size(610, 85)
        Me.panelButtonAndUrl.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents bTest As Button
    Friend WithEvents ToolTipMain As ToolTip
    Friend WithEvents lblUrl As Label
    Friend WithEvents panelButtonAndUrl As Panel
End Class
