<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcDeviceManager
    Inherits mSecureReader_Windows._BaseControl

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
        Dim GridViewTextBoxColumn1 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn2 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDateTimeColumn2 As Telerik.WinControls.UI.GridViewDateTimeColumn = New Telerik.WinControls.UI.GridViewDateTimeColumn()
        Dim GridViewImageColumn1 As Telerik.WinControls.UI.GridViewImageColumn = New Telerik.WinControls.UI.GridViewImageColumn()
        Dim TableViewDefinition1 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.gvDeviceIdsRegistered = New Telerik.WinControls.UI.RadGridView()
        Me.lblStatus = New Telerik.WinControls.UI.RadLabelElement()
        Me.stsMain = New Telerik.WinControls.UI.RadStatusStrip()
        Me.bRefresh = New Telerik.WinControls.UI.RadButtonElement()
        Me.lblInfo = New System.Windows.Forms.Label()
        CType(Me.gvDeviceIdsRegistered, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvDeviceIdsRegistered.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stsMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = False
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitle.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.ForeColor = System.Drawing.Color.DimGray
        Me.lblTitle.Location = New System.Drawing.Point(0, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(686, 29)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Ihre registrierten Geräte"
        '
        'gvDeviceIdsRegistered
        '
        Me.gvDeviceIdsRegistered.AutoSizeRows = True
        Me.gvDeviceIdsRegistered.Location = New System.Drawing.Point(14, 97)
        '
        'gvDeviceIdsRegistered.MasterTemplate
        '
        Me.gvDeviceIdsRegistered.MasterTemplate.AutoGenerateColumns = False
        GridViewTextBoxColumn1.FieldName = "Application"
        GridViewTextBoxColumn1.HeaderText = "Anwendung"
        GridViewTextBoxColumn1.MinWidth = 120
        GridViewTextBoxColumn1.Name = "colApplication"
        GridViewTextBoxColumn1.Width = 120
        GridViewTextBoxColumn2.FieldName = "ID_Device"
        GridViewTextBoxColumn2.HeaderText = "Gerätekennung"
        GridViewTextBoxColumn2.MinWidth = 50
        GridViewTextBoxColumn2.Name = "colDeviceId"
        GridViewTextBoxColumn2.StretchVertically = False
        GridViewTextBoxColumn2.Width = 300
        GridViewDateTimeColumn2.FieldName = "Letzte_lizenzierung_am"
        GridViewDateTimeColumn2.HeaderText = "registriert am"
        GridViewDateTimeColumn2.Name = "colLastUpdate"
        GridViewDateTimeColumn2.StretchVertically = False
        GridViewDateTimeColumn2.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        GridViewDateTimeColumn2.Width = 150
        GridViewImageColumn1.HeaderText = "löschen"
        GridViewImageColumn1.Name = "colDelete"
        GridViewImageColumn1.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        GridViewImageColumn1.Width = 75
        Me.gvDeviceIdsRegistered.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn1, GridViewTextBoxColumn2, GridViewDateTimeColumn2, GridViewImageColumn1})
        Me.gvDeviceIdsRegistered.MasterTemplate.ShowFilteringRow = False
        Me.gvDeviceIdsRegistered.MasterTemplate.ShowRowHeaderColumn = False
        Me.gvDeviceIdsRegistered.MasterTemplate.ViewDefinition = TableViewDefinition1
        Me.gvDeviceIdsRegistered.Name = "gvDeviceIdsRegistered"
        Me.gvDeviceIdsRegistered.ReadOnly = True
        Me.gvDeviceIdsRegistered.ShowGroupPanel = False
        Me.gvDeviceIdsRegistered.Size = New System.Drawing.Size(669, 116)
        Me.gvDeviceIdsRegistered.TabIndex = 0
        Me.gvDeviceIdsRegistered.Visible = False
        '
        'lblStatus
        '
        Me.lblStatus.Name = "lblStatus"
        Me.stsMain.SetSpring(Me.lblStatus, True)
        Me.lblStatus.Text = "IDLE"
        Me.lblStatus.TextWrap = True
        '
        'stsMain
        '
        Me.stsMain.Items.AddRange(New Telerik.WinControls.RadItem() {Me.lblStatus, Me.bRefresh})
        Me.stsMain.Location = New System.Drawing.Point(0, 466)
        Me.stsMain.Name = "stsMain"
        Me.stsMain.Size = New System.Drawing.Size(686, 26)
        Me.stsMain.TabIndex = 1
        Me.stsMain.Visible = False
        '
        'bRefresh
        '
        Me.bRefresh.Alignment = System.Drawing.ContentAlignment.TopLeft
        Me.bRefresh.DisplayStyle = Telerik.WinControls.DisplayStyle.Image
        Me.bRefresh.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.bRefresh.MinSize = New System.Drawing.Size(18, 0)
        Me.bRefresh.Name = "bRefresh"
        Me.stsMain.SetSpring(Me.bRefresh, False)
        Me.bRefresh.StretchHorizontally = True
        Me.bRefresh.Text = ""
        '
        'lblInfo
        '
        Me.lblInfo.AutoSize = False
        Me.lblInfo.Location = New System.Drawing.Point(199, 301)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(307, 40)
        Me.lblInfo.TabIndex = 2
        Me.lblInfo.Text = "lblInfo"
        Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblInfo.Visible = False
        '
        'UcDeviceManager
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.Controls.Add(Me.lblInfo)
        Me.Controls.Add(Me.gvDeviceIdsRegistered)
        Me.Controls.Add(Me.stsMain)
        Me.Controls.Add(Me.lblTitle)
        Me.Name = "UcDeviceManager"
        Me.Size = New System.Drawing.Size(686, 492)
        CType(Me.gvDeviceIdsRegistered.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvDeviceIdsRegistered, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stsMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblTitle As Label
    Friend WithEvents gvDeviceIdsRegistered As Telerik.WinControls.UI.RadGridView
    Friend WithEvents lblStatus As Telerik.WinControls.UI.RadLabelElement
    Friend WithEvents stsMain As Telerik.WinControls.UI.RadStatusStrip
    Friend WithEvents lblInfo As Label
    Friend WithEvents bRefresh As Telerik.WinControls.UI.RadButtonElement
End Class
