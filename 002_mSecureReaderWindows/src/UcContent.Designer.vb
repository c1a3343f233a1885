<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcContent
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
        Me.splitContent = New System.Windows.Forms.SplitContainer()
        Me.tvContent = New System.Windows.Forms.TreeView()
        Me.tDescription = New System.Windows.Forms.TextBox()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.splitContent.Panel1.SuspendLayout()
        Me.splitContent.Panel2.SuspendLayout()
        Me.splitContent.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitle.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.ForeColor = System.Drawing.Color.DimGray
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(790, 30)
        Me.lblTitle.TabIndex = 0
        '
        'splitContent
        '
        Me.splitContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitContent.Name = "splitContent"
        Me.splitContent.Panel1.Controls.Add(Me.tvContent)
        Me.splitContent.Panel2.Controls.Add(Me.tDescription)
        Me.splitContent.Size = New System.Drawing.Size(790, 420)
        Me.splitContent.SplitterDistance = 300
        Me.splitContent.TabIndex = 1
        '
        'tvContent
        '
        Me.tvContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvContent.HideSelection = False
        Me.tvContent.Name = "tvContent"
        Me.tvContent.TabIndex = 0
        '
        'tDescription
        '
        Me.tDescription.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tDescription.Multiline = True
        Me.tDescription.Name = "tDescription"
        Me.tDescription.ReadOnly = True
        Me.tDescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.tDescription.TabIndex = 0
        '
        'lblInfo
        '
        Me.lblInfo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblInfo.ForeColor = System.Drawing.Color.DarkRed
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(790, 40)
        Me.lblInfo.TabIndex = 2
        '
        'UcContent
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.Controls.Add(Me.splitContent)
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.lblTitle)
        Me.Name = "UcContent"
        Me.Padding = New System.Windows.Forms.Padding(5)
        Me.Size = New System.Drawing.Size(800, 500)
        Me.splitContent.Panel1.ResumeLayout(False)
        Me.splitContent.Panel2.ResumeLayout(False)
        Me.splitContent.Panel2.PerformLayout()
        Me.splitContent.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblTitle As Label
    Friend WithEvents splitContent As SplitContainer
    Friend WithEvents tvContent As TreeView
    Friend WithEvents tDescription As TextBox
    Friend WithEvents lblInfo As Label
End Class
