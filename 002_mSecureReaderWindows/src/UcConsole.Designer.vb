<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class UcConsole
    Inherits _BaseControl

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New ComponentModel.Container()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(UcConsole))
        tLog = New RichTextBox()
        panelButtons = New Telerik.WinControls.UI.RadPanel()
        bClear = New Telerik.WinControls.UI.RadButton()
        ImageListButtons = New ImageList(components)
        bSave = New Telerik.WinControls.UI.RadButton()
        bSend = New Telerik.WinControls.UI.RadButton()
        CType(panelButtons, ComponentModel.ISupportInitialize).BeginInit()
        panelButtons.SuspendLayout()
        CType(bClear, ComponentModel.ISupportInitialize).BeginInit()
        CType(bSave, ComponentModel.ISupportInitialize).BeginInit()
        CType(bSend, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' tLog
        ' 
        tLog.BackColor = Color.White
        tLog.Dock = DockStyle.Fill
        tLog.Font = New Font("Consolas", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        tLog.ForeColor = Color.Blue
        tLog.Location = New Point(0, 0)
        tLog.Name = "tLog"
        tLog.ReadOnly = True
        tLog.Size = New Size(797, 411)
        tLog.TabIndex = 1
        tLog.Text = ""
        tLog.WordWrap = False
        ' 
        ' panelButtons
        ' 
        panelButtons.Controls.Add(bSend)
        panelButtons.Controls.Add(bSave)
        panelButtons.Controls.Add(bClear)
        panelButtons.Dock = DockStyle.Bottom
        panelButtons.Location = New Point(0, 411)
        panelButtons.Name = "panelButtons"
        panelButtons.Size = New Size(797, 30)
        panelButtons.TabIndex = 2
        ' 
        ' bClear
        ' 
        bClear.Dock = DockStyle.Right
        bClear.ImageAlignment = ContentAlignment.MiddleCenter
        bClear.ImageKey = "brush2.png"
        bClear.ImageList = ImageListButtons
        bClear.Location = New Point(769, 0)
        bClear.Name = "bClear"
        bClear.Size = New Size(28, 30)
        bClear.TabIndex = 0
        ' 
        ' ImageListButtons
        ' 
        ImageListButtons.ImageStream = CType(resources.GetObject("ImageListButtons.ImageStream"), ImageListStreamer)
        ImageListButtons.TransparentColor = Color.Transparent
        If ImageListButtons.Images.Count = 0 Then ImageListButtons.Images.AddStrip(New Bitmap(16 * 4, 16)) ' the resx carries no ImageStream: blank images stand in for the named ones
        ImageListButtons.Images.SetKeyName(0, "airmail.png")
        ImageListButtons.Images.SetKeyName(1, "brush2.png")
        ImageListButtons.Images.SetKeyName(2, "cloud_computing_upload.png")
        ImageListButtons.Images.SetKeyName(3, "code.png")
        ' 
        ' bSave
        ' 
        bSave.Dock = DockStyle.Left
        bSave.ImageAlignment = ContentAlignment.MiddleCenter
        bSave.ImageKey = "code.png"
        bSave.ImageList = ImageListButtons
        bSave.Location = New Point(0, 0)
        bSave.Name = "bSave"
        bSave.Size = New Size(28, 30)
        bSave.TabIndex = 1
        ' 
        ' bSend
        ' 
        bSend.Dock = DockStyle.Left
        bSend.ImageAlignment = ContentAlignment.MiddleCenter
        bSend.ImageKey = "cloud_computing_upload.png"
        bSend.ImageList = ImageListButtons
        bSend.Location = New Point(28, 0)
        bSend.Name = "bSend"
        bSend.Size = New Size(28, 30)
        bSend.TabIndex = 2
        ' 
        ' UcConsole
        ' 
        AutoScaleDimensions = New SizeF(96F, 96F)
        AutoScaleMode = AutoScaleMode.Inherit
        Controls.Add(tLog)
        Controls.Add(panelButtons)
        Name = "UcConsole"
        Size = New Size(797, 441)
        CType(panelButtons, ComponentModel.ISupportInitialize).EndInit()
        panelButtons.ResumeLayout(False)
        CType(bClear, ComponentModel.ISupportInitialize).EndInit()
        CType(bSave, ComponentModel.ISupportInitialize).EndInit()
        CType(bSend, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
    End Sub

    Friend WithEvents tLog As RichTextBox
    Friend WithEvents panelButtons As Telerik.WinControls.UI.RadPanel
    Friend WithEvents bSend As Telerik.WinControls.UI.RadButton
    Friend WithEvents ImageListButtons As ImageList
    Friend WithEvents bSave As Telerik.WinControls.UI.RadButton
    Friend WithEvents bClear As Telerik.WinControls.UI.RadButton
End Class
