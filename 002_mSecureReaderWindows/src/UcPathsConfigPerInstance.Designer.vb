<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcPathsConfigPerInstance
    Inherits _BaseControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UcPathsConfigPerInstance))
        Me.panelLocalPaths = New System.Windows.Forms.Panel()
        Me.tLocalPath = New System.Windows.Forms.TextBox()
        Me.bLocalPathBrowse = New System.Windows.Forms.Button()
        Me.lblLocalPathTitle = New System.Windows.Forms.Label()
        Me.bLocalPathReset = New System.Windows.Forms.Button()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.panelCentralPaths = New System.Windows.Forms.Panel()
        Me.tCentralDataPath = New System.Windows.Forms.TextBox()
        Me.bCentralDataPathBrowse = New System.Windows.Forms.Button()
        Me.lblCentralDataPathTitle = New System.Windows.Forms.Label()
        Me.bCentralDataPathReset = New System.Windows.Forms.Button()
        Me.panelBaseDatas = New System.Windows.Forms.Panel()
        Me.tBaseDataPath = New System.Windows.Forms.TextBox()
        Me.bBaseDataPathBrowse = New System.Windows.Forms.Button()
        Me.lblPathBaseDataTitle = New System.Windows.Forms.Label()
        Me.bBaseDataPathReset = New System.Windows.Forms.Button()
        Me.RadPanel1 = New System.Windows.Forms.Panel()
        Me.lblInfo = New System.Windows.Forms.Label()
        Me.RadLabel1 = New System.Windows.Forms.Label()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.panelLocalPaths.SuspendLayout()
        Me.panelCentralPaths.SuspendLayout()
        Me.panelBaseDatas.SuspendLayout()
        Me.RadPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'panelLocalPaths
        '
        Me.panelLocalPaths.Controls.Add(Me.tLocalPath)
        Me.panelLocalPaths.Controls.Add(Me.bLocalPathBrowse)
        Me.panelLocalPaths.Controls.Add(Me.lblLocalPathTitle)
        Me.panelLocalPaths.Controls.Add(Me.bLocalPathReset)
        Me.panelLocalPaths.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelLocalPaths.Location = New System.Drawing.Point(0, 0)
        Me.panelLocalPaths.Name = "panelLocalPaths"
        Me.panelLocalPaths.Size = New System.Drawing.Size(705, 21)
        Me.panelLocalPaths.TabIndex = 0
        '
        'tLocalPath
        '
        Me.tLocalPath.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tLocalPath.Location = New System.Drawing.Point(250, 0)
        Me.tLocalPath.Name = "tLocalPath"
        Me.tLocalPath.Size = New System.Drawing.Size(407, 23)
        Me.tLocalPath.TabIndex = 1
        Me.tLocalPath.TabStop = False
        '
        'bLocalPathBrowse
        '
        Me.bLocalPathBrowse.Dock = System.Windows.Forms.DockStyle.Right
        Me.bLocalPathBrowse.Location = New System.Drawing.Point(657, 0)
        Me.bLocalPathBrowse.Name = "bLocalPathBrowse"
        Me.bLocalPathBrowse.Size = New System.Drawing.Size(24, 21)
        Me.bLocalPathBrowse.TabIndex = 1
        Me.bLocalPathBrowse.Text = "..."
        '
        'lblLocalPathTitle
        '
        Me.lblLocalPathTitle.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblLocalPathTitle.ForeColor = System.Drawing.Color.DimGray
        Me.lblLocalPathTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblLocalPathTitle.Name = "lblLocalPathTitle"
        Me.lblLocalPathTitle.Size = New System.Drawing.Size(250, 21)
        Me.lblLocalPathTitle.TabIndex = 0
        Me.lblLocalPathTitle.Text = "Lokale Dokumentenablage:"
        '
        'bLocalPathReset
        '
        Me.bLocalPathReset.Dock = System.Windows.Forms.DockStyle.Right
        Me.bLocalPathReset.ImageKey = "delete.png"
        Me.bLocalPathReset.ImageList = Me.ImageList1
        Me.bLocalPathReset.Location = New System.Drawing.Point(681, 0)
        Me.bLocalPathReset.Name = "bLocalPathReset"
        Me.bLocalPathReset.Size = New System.Drawing.Size(24, 21)
        Me.bLocalPathReset.TabIndex = 8
        Me.bLocalPathReset.TabStop = False
        Me.bLocalPathReset.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bLocalPathReset.Visible = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        If Me.ImageList1.Images.Count = 0 Then Me.ImageList1.Images.AddStrip(New System.Drawing.Bitmap(16 * 2, 16)) ' the resx carries no ImageStream: blank images stand in for the named ones
        Me.ImageList1.Images.SetKeyName(0, "refresh.png")
        Me.ImageList1.Images.SetKeyName(1, "delete.png")
        '
        'panelCentralPaths
        '
        Me.panelCentralPaths.Controls.Add(Me.tCentralDataPath)
        Me.panelCentralPaths.Controls.Add(Me.bCentralDataPathBrowse)
        Me.panelCentralPaths.Controls.Add(Me.lblCentralDataPathTitle)
        Me.panelCentralPaths.Controls.Add(Me.bCentralDataPathReset)
        Me.panelCentralPaths.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelCentralPaths.Location = New System.Drawing.Point(0, 21)
        Me.panelCentralPaths.Name = "panelCentralPaths"
        Me.panelCentralPaths.Size = New System.Drawing.Size(705, 21)
        Me.panelCentralPaths.TabIndex = 1
        '
        'tCentralDataPath
        '
        Me.tCentralDataPath.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tCentralDataPath.Location = New System.Drawing.Point(250, 0)
        Me.tCentralDataPath.Name = "tCentralDataPath"
        Me.tCentralDataPath.Size = New System.Drawing.Size(407, 23)
        Me.tCentralDataPath.TabIndex = 3
        Me.tCentralDataPath.TabStop = False
        '
        'bCentralDataPathBrowse
        '
        Me.bCentralDataPathBrowse.Dock = System.Windows.Forms.DockStyle.Right
        Me.bCentralDataPathBrowse.Location = New System.Drawing.Point(657, 0)
        Me.bCentralDataPathBrowse.Name = "bCentralDataPathBrowse"
        Me.bCentralDataPathBrowse.Size = New System.Drawing.Size(24, 21)
        Me.bCentralDataPathBrowse.TabIndex = 2
        Me.bCentralDataPathBrowse.Text = "..."
        '
        'lblCentralDataPathTitle
        '
        Me.lblCentralDataPathTitle.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblCentralDataPathTitle.ForeColor = System.Drawing.Color.DimGray
        Me.lblCentralDataPathTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblCentralDataPathTitle.Name = "lblCentralDataPathTitle"
        Me.lblCentralDataPathTitle.Size = New System.Drawing.Size(250, 21)
        Me.lblCentralDataPathTitle.TabIndex = 0
        Me.lblCentralDataPathTitle.Text = "Zentrale Dokumentenablage:"
        '
        'bCentralDataPathReset
        '
        Me.bCentralDataPathReset.Dock = System.Windows.Forms.DockStyle.Right
        Me.bCentralDataPathReset.ImageKey = "delete.png"
        Me.bCentralDataPathReset.ImageList = Me.ImageList1
        Me.bCentralDataPathReset.Location = New System.Drawing.Point(681, 0)
        Me.bCentralDataPathReset.Name = "bCentralDataPathReset"
        Me.bCentralDataPathReset.Size = New System.Drawing.Size(24, 21)
        Me.bCentralDataPathReset.TabIndex = 8
        Me.bCentralDataPathReset.TabStop = False
        Me.bCentralDataPathReset.Visible = False
        '
        'panelBaseDatas
        '
        Me.panelBaseDatas.Controls.Add(Me.tBaseDataPath)
        Me.panelBaseDatas.Controls.Add(Me.bBaseDataPathBrowse)
        Me.panelBaseDatas.Controls.Add(Me.lblPathBaseDataTitle)
        Me.panelBaseDatas.Controls.Add(Me.bBaseDataPathReset)
        Me.panelBaseDatas.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelBaseDatas.Location = New System.Drawing.Point(0, 63)
        Me.panelBaseDatas.Name = "panelBaseDatas"
        Me.panelBaseDatas.Size = New System.Drawing.Size(705, 21)
        Me.panelBaseDatas.TabIndex = 2
        '
        'tBaseDataPath
        '
        Me.tBaseDataPath.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tBaseDataPath.Location = New System.Drawing.Point(250, 0)
        Me.tBaseDataPath.Name = "tBaseDataPath"
        Me.tBaseDataPath.Size = New System.Drawing.Size(407, 23)
        Me.tBaseDataPath.TabIndex = 5
        Me.tBaseDataPath.TabStop = False
        '
        'bBaseDataPathBrowse
        '
        Me.bBaseDataPathBrowse.Dock = System.Windows.Forms.DockStyle.Right
        Me.bBaseDataPathBrowse.Location = New System.Drawing.Point(657, 0)
        Me.bBaseDataPathBrowse.Name = "bBaseDataPathBrowse"
        Me.bBaseDataPathBrowse.Size = New System.Drawing.Size(24, 21)
        Me.bBaseDataPathBrowse.TabIndex = 3
        Me.bBaseDataPathBrowse.Text = "..."
        '
        'lblPathBaseDataTitle
        '
        Me.lblPathBaseDataTitle.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblPathBaseDataTitle.ForeColor = System.Drawing.Color.DimGray
        Me.lblPathBaseDataTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblPathBaseDataTitle.Name = "lblPathBaseDataTitle"
        Me.lblPathBaseDataTitle.Size = New System.Drawing.Size(250, 21)
        Me.lblPathBaseDataTitle.TabIndex = 0
        Me.lblPathBaseDataTitle.Text = "Datenablage für Stammdaten:"
        '
        'bBaseDataPathReset
        '
        Me.bBaseDataPathReset.Dock = System.Windows.Forms.DockStyle.Right
        Me.bBaseDataPathReset.ImageKey = "delete.png"
        Me.bBaseDataPathReset.ImageList = Me.ImageList1
        Me.bBaseDataPathReset.Location = New System.Drawing.Point(681, 0)
        Me.bBaseDataPathReset.Name = "bBaseDataPathReset"
        Me.bBaseDataPathReset.Size = New System.Drawing.Size(24, 21)
        Me.bBaseDataPathReset.TabIndex = 7
        Me.bBaseDataPathReset.TabStop = False
        Me.bBaseDataPathReset.Visible = False
        '
        'RadPanel1
        '
        Me.RadPanel1.Controls.Add(Me.lblInfo)
        Me.RadPanel1.Controls.Add(Me.RadLabel1)
        Me.RadPanel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.RadPanel1.Location = New System.Drawing.Point(0, 42)
        Me.RadPanel1.Name = "RadPanel1"
        Me.RadPanel1.Size = New System.Drawing.Size(705, 21)
        Me.RadPanel1.TabIndex = 3
        '
        'lblInfo
        '
        Me.lblInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblInfo.Font = New System.Drawing.Font("Segoe UI", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo.ForeColor = System.Drawing.Color.Gray
        Me.lblInfo.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.lblInfo.Location = New System.Drawing.Point(262, 0)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(443, 21)
        Me.lblInfo.TabIndex = 2
        Me.lblInfo.Text = "Sie arbeiten mit der zentrale Dokumentenablage."
        Me.lblInfo.Visible = False
        '
        'RadLabel1
        '
        Me.RadLabel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.RadLabel1.Location = New System.Drawing.Point(0, 0)
        Me.RadLabel1.Name = "RadLabel1"
        Me.RadLabel1.Size = New System.Drawing.Size(262, 21)
        Me.RadLabel1.TabIndex = 1
        '
        'UcPathsConfigPerInstance
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.Controls.Add(Me.panelBaseDatas)
        Me.Controls.Add(Me.RadPanel1)
        Me.Controls.Add(Me.panelCentralPaths)
        Me.Controls.Add(Me.panelLocalPaths)
        Me.Name = "UcPathsConfigPerInstance"
        Me.Size = New System.Drawing.Size(705, 110)
        Me.panelLocalPaths.ResumeLayout(False)
        Me.panelLocalPaths.PerformLayout()
        Me.panelCentralPaths.ResumeLayout(False)
        Me.panelCentralPaths.PerformLayout()
        Me.panelBaseDatas.ResumeLayout(False)
        Me.panelBaseDatas.PerformLayout()
        Me.RadPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents panelLocalPaths As Panel
    Friend WithEvents tLocalPath As TextBox
    Friend WithEvents bLocalPathBrowse As Button
    Friend WithEvents lblLocalPathTitle As Label
    Friend WithEvents panelCentralPaths As Panel
    Friend WithEvents tCentralDataPath As TextBox
    Friend WithEvents bCentralDataPathBrowse As Button
    Friend WithEvents lblCentralDataPathTitle As Label
    Friend WithEvents panelBaseDatas As Panel
    Friend WithEvents tBaseDataPath As TextBox
    Friend WithEvents bBaseDataPathBrowse As Button
    Friend WithEvents lblPathBaseDataTitle As Label
    Friend WithEvents RadPanel1 As Panel
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents lblInfo As Label
    Friend WithEvents RadLabel1 As Label
    Friend WithEvents bBaseDataPathReset As Button
    Friend WithEvents bLocalPathReset As Button
    Friend WithEvents bCentralDataPathReset As Button
    Friend WithEvents ImageList1 As ImageList
End Class
