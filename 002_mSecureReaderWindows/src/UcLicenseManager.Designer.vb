<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcLicenseManager
    Inherits _BaseControl

    'UserControl overrides Dispose to clean up the component list.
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
        Dim GridViewTextBoxColumn1 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn2 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn3 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn4 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDateTimeColumn1 As Telerik.WinControls.UI.GridViewDateTimeColumn = New Telerik.WinControls.UI.GridViewDateTimeColumn()
        Dim GridViewDateTimeColumn2 As Telerik.WinControls.UI.GridViewDateTimeColumn = New Telerik.WinControls.UI.GridViewDateTimeColumn()
        Dim GridViewCheckBoxColumn1 As Telerik.WinControls.UI.GridViewCheckBoxColumn = New Telerik.WinControls.UI.GridViewCheckBoxColumn()
        Dim GridViewCheckBoxColumn2 As Telerik.WinControls.UI.GridViewCheckBoxColumn = New Telerik.WinControls.UI.GridViewCheckBoxColumn()
        Dim GridViewCheckBoxColumn3 As Telerik.WinControls.UI.GridViewCheckBoxColumn = New Telerik.WinControls.UI.GridViewCheckBoxColumn()
        Dim GridViewImageColumn1 As Telerik.WinControls.UI.GridViewImageColumn = New Telerik.WinControls.UI.GridViewImageColumn()
        Dim TableViewDefinition1 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Dim GridViewTextBoxColumn5 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn6 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn7 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn8 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDateTimeColumn3 As Telerik.WinControls.UI.GridViewDateTimeColumn = New Telerik.WinControls.UI.GridViewDateTimeColumn()
        Dim GridViewDateTimeColumn4 As Telerik.WinControls.UI.GridViewDateTimeColumn = New Telerik.WinControls.UI.GridViewDateTimeColumn()
        Dim GridViewCheckBoxColumn4 As Telerik.WinControls.UI.GridViewCheckBoxColumn = New Telerik.WinControls.UI.GridViewCheckBoxColumn()
        Dim GridViewCheckBoxColumn5 As Telerik.WinControls.UI.GridViewCheckBoxColumn = New Telerik.WinControls.UI.GridViewCheckBoxColumn()
        Dim GridViewCheckBoxColumn6 As Telerik.WinControls.UI.GridViewCheckBoxColumn = New Telerik.WinControls.UI.GridViewCheckBoxColumn()
        Dim GridViewImageColumn2 As Telerik.WinControls.UI.GridViewImageColumn = New Telerik.WinControls.UI.GridViewImageColumn()
        Dim TableViewDefinition2 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Dim GridViewTextBoxColumn9 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn10 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn11 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewDateTimeColumn5 As Telerik.WinControls.UI.GridViewDateTimeColumn = New Telerik.WinControls.UI.GridViewDateTimeColumn()
        Dim GridViewDateTimeColumn6 As Telerik.WinControls.UI.GridViewDateTimeColumn = New Telerik.WinControls.UI.GridViewDateTimeColumn()
        Dim GridViewCheckBoxColumn7 As Telerik.WinControls.UI.GridViewCheckBoxColumn = New Telerik.WinControls.UI.GridViewCheckBoxColumn()
        Dim GridViewCheckBoxColumn8 As Telerik.WinControls.UI.GridViewCheckBoxColumn = New Telerik.WinControls.UI.GridViewCheckBoxColumn()
        Dim GridViewCheckBoxColumn9 As Telerik.WinControls.UI.GridViewCheckBoxColumn = New Telerik.WinControls.UI.GridViewCheckBoxColumn()
        Dim GridViewImageColumn3 As Telerik.WinControls.UI.GridViewImageColumn = New Telerik.WinControls.UI.GridViewImageColumn()
        Dim TableViewDefinition3 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Me.lblStatus = New Telerik.WinControls.UI.RadLabelElement()
        Me.stsMain = New Telerik.WinControls.UI.RadStatusStrip()
        Me.pbDocuments = New Telerik.WinControls.UI.RadProgressBar()
        Me.panelSingeLicenses = New System.Windows.Forms.Panel()
        Me.gvSingleLicenses = New Telerik.WinControls.UI.RadGridView()
        Me.panelSingelLicensesInfos = New System.Windows.Forms.Panel()
        Me.lblSingleLicensesInfo = New System.Windows.Forms.Label()
        Me.lblTitleSingleLicenses = New System.Windows.Forms.Label()
        Me.panelUsedLicenseContracts = New System.Windows.Forms.Panel()
        Me.gvLicenseContractsUsed = New Telerik.WinControls.UI.RadGridView()
        Me.panelLicenseContractsUsedInfo = New System.Windows.Forms.Panel()
        Me.lblLicenseContractsUsedInfo = New System.Windows.Forms.Label()
        Me.lblTitleLicenseContractsUsed = New System.Windows.Forms.Label()
        Me.panelPotentialLicenseContracts = New System.Windows.Forms.Panel()
        Me.gvLicenseContractsToUse = New Telerik.WinControls.UI.RadGridView()
        Me.panelLicenseContractsToUseInfos = New System.Windows.Forms.Panel()
        Me.lblLicenseContractsToUseInfo = New System.Windows.Forms.Label()
        Me.panelLicenseContractsToUseUseFunctions = New System.Windows.Forms.Panel()
        Me.bLicenseContractToUseAccept = New System.Windows.Forms.Button()
        Me.chkLicenseContractToUseAccept = New System.Windows.Forms.CheckBox()
        Me.bResendEmailValidationLicenseContractsToUse = New System.Windows.Forms.Button()
        Me.lblTitleLicenseContractsToUse = New System.Windows.Forms.Label()
        Me.panelUseNumber = New System.Windows.Forms.Panel()
        Me.panelLicenseNumberUseFunctions = New System.Windows.Forms.Panel()
        Me.tNumber = New System.Windows.Forms.TextBox()
        Me.lblNumberTitle = New System.Windows.Forms.Label()
        Me.bUseNumber = New System.Windows.Forms.Button()
        Me.chkLicenseNumberAccept = New System.Windows.Forms.CheckBox()
        Me.panelUseNumberInfo = New System.Windows.Forms.Panel()
        Me.lblLicenseNumberInfos = New System.Windows.Forms.Label()
        Me.bResendEmailValidationLicenseNumbers = New System.Windows.Forms.Button()
        Me.lblTitleUseNumber = New System.Windows.Forms.Label()
        Me.RadSplitContainer = New Telerik.WinControls.UI.RadSplitContainer()
        Me.SplitPanel1 = New Telerik.WinControls.UI.SplitPanel()
        Me.SplitPanel2 = New Telerik.WinControls.UI.SplitPanel()
        Me.SplitPanel3 = New Telerik.WinControls.UI.SplitPanel()
        Me.SplitPanel4 = New Telerik.WinControls.UI.SplitPanel()
        Me.panelMain = New System.Windows.Forms.Panel()
        CType(Me.stsMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbDocuments, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelSingeLicenses.SuspendLayout()
        CType(Me.gvSingleLicenses, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvSingleLicenses.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelSingelLicensesInfos.SuspendLayout()
        Me.panelUsedLicenseContracts.SuspendLayout()
        CType(Me.gvLicenseContractsUsed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvLicenseContractsUsed.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelLicenseContractsUsedInfo.SuspendLayout()
        Me.panelPotentialLicenseContracts.SuspendLayout()
        CType(Me.gvLicenseContractsToUse, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvLicenseContractsToUse.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelLicenseContractsToUseInfos.SuspendLayout()
        Me.panelLicenseContractsToUseUseFunctions.SuspendLayout()
        Me.panelUseNumber.SuspendLayout()
        Me.panelLicenseNumberUseFunctions.SuspendLayout()
        Me.panelUseNumberInfo.SuspendLayout()
        CType(Me.RadSplitContainer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadSplitContainer.SuspendLayout()
        CType(Me.SplitPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitPanel1.SuspendLayout()
        CType(Me.SplitPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitPanel2.SuspendLayout()
        CType(Me.SplitPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitPanel3.SuspendLayout()
        CType(Me.SplitPanel4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitPanel4.SuspendLayout()
        Me.panelMain.SuspendLayout()
        Me.SuspendLayout()
        'lblStatus
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Text = "IDLE"
        Me.lblStatus.TextWrap = True
        'stsMain
        Me.stsMain.Location = New System.Drawing.Point(0, 905)
        Me.stsMain.Name = "stsMain"
        Me.stsMain.Size = New System.Drawing.Size(1019, 26)
        Me.stsMain.TabIndex = 13
        'pbDocuments
        Me.pbDocuments.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pbDocuments.Location = New System.Drawing.Point(0, 931)
        Me.pbDocuments.Name = "pbDocuments"
        Me.pbDocuments.Size = New System.Drawing.Size(1019, 24)
        Me.pbDocuments.TabIndex = 17
        Me.pbDocuments.Visible = False
        'panelSingeLicenses
        Me.panelSingeLicenses.Controls.Add(Me.gvSingleLicenses)
        Me.panelSingeLicenses.Controls.Add(Me.panelSingelLicensesInfos)
        Me.panelSingeLicenses.Controls.Add(Me.lblTitleSingleLicenses)
        Me.panelSingeLicenses.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelSingeLicenses.Location = New System.Drawing.Point(0, 0)
        Me.panelSingeLicenses.Name = "panelSingeLicenses"
        Me.panelSingeLicenses.Size = New System.Drawing.Size(1002, 617)
        Me.panelSingeLicenses.TabIndex = 18
        Me.panelSingeLicenses.Text = "Einzellizenzen"
        'gvSingleLicenses
        Me.gvSingleLicenses.AutoSizeRows = True
        Me.gvSingleLicenses.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvSingleLicenses.Location = New System.Drawing.Point(0, 23)
        'gvSingleLicenses
        Me.gvSingleLicenses.MasterTemplate.AutoGenerateColumns = False
        GridViewTextBoxColumn1.FieldName = "Produktnummer"
        GridViewTextBoxColumn1.HeaderText = "Nummer"
        GridViewTextBoxColumn1.MinWidth = 100
        GridViewTextBoxColumn1.Name = "colProductnumber"
        GridViewTextBoxColumn1.StretchVertically = False
        GridViewTextBoxColumn1.Width = 100
        GridViewTextBoxColumn2.FieldName = "Jahr"
        GridViewTextBoxColumn2.HeaderText = "Jahr"
        GridViewTextBoxColumn2.MinWidth = 50
        GridViewTextBoxColumn2.Name = "colYear"
        GridViewTextBoxColumn2.StretchVertically = False
        GridViewTextBoxColumn3.FieldName = "SprachCode"
        GridViewTextBoxColumn3.HeaderText = "Sprache"
        GridViewTextBoxColumn3.MinWidth = 50
        GridViewTextBoxColumn3.Name = "colLanguage"
        GridViewTextBoxColumn3.StretchVertically = False
        GridViewTextBoxColumn3.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        GridViewTextBoxColumn4.FieldName = "Bezeichnung"
        GridViewTextBoxColumn4.HeaderText = "Titel"
        GridViewTextBoxColumn4.MinWidth = 100
        GridViewTextBoxColumn4.Name = "colTitle"
        GridViewTextBoxColumn4.Width = 200
        GridViewDateTimeColumn1.CustomFormat = ""
        GridViewDateTimeColumn1.FieldName = "LicensedFrom"
        GridViewDateTimeColumn1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        GridViewDateTimeColumn1.FormatString = "{0:dd.MM.yyyy}"
        GridViewDateTimeColumn1.HeaderText = "von"
        GridViewDateTimeColumn1.MinWidth = 80
        GridViewDateTimeColumn1.Name = "colFrom"
        GridViewDateTimeColumn1.StretchVertically = False
        GridViewDateTimeColumn1.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        GridViewDateTimeColumn1.Width = 90
        GridViewDateTimeColumn2.CustomFormat = ""
        GridViewDateTimeColumn2.FieldName = "LicensedTo"
        GridViewDateTimeColumn2.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        GridViewDateTimeColumn2.FormatString = "{0:dd.MM.yyyy}"
        GridViewDateTimeColumn2.HeaderText = "bis"
        GridViewDateTimeColumn2.MinWidth = 80
        GridViewDateTimeColumn2.Name = "colTo"
        GridViewDateTimeColumn2.StretchVertically = False
        GridViewDateTimeColumn2.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        GridViewDateTimeColumn2.Width = 90
        GridViewCheckBoxColumn1.FieldName = "RightView"
        GridViewCheckBoxColumn1.HeaderText = "lesen"
        GridViewCheckBoxColumn1.Name = "colRightView"
        GridViewCheckBoxColumn1.StretchVertically = False
        GridViewCheckBoxColumn2.FieldName = "RightPrint"
        GridViewCheckBoxColumn2.HeaderText = "drucken"
        GridViewCheckBoxColumn2.Name = "colRightPrint"
        GridViewCheckBoxColumn2.StretchVertically = False
        GridViewCheckBoxColumn3.FieldName = "RightCopy"
        GridViewCheckBoxColumn3.HeaderText = "kopieren"
        GridViewCheckBoxColumn3.Name = "colRightCopy"
        GridViewCheckBoxColumn3.StretchVertically = False
        GridViewImageColumn1.FieldName = "LicenseStatusImage24x24"
        GridViewImageColumn1.HeaderText = "aktiv"
        GridViewImageColumn1.MinWidth = 50
        GridViewImageColumn1.Name = "colStatus"
        GridViewImageColumn1.StretchVertically = False
        Me.gvSingleLicenses.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn1, GridViewTextBoxColumn2, GridViewTextBoxColumn3, GridViewTextBoxColumn4, GridViewDateTimeColumn1, GridViewDateTimeColumn2, GridViewCheckBoxColumn1, GridViewCheckBoxColumn2, GridViewCheckBoxColumn3, GridViewImageColumn1})
        Me.gvSingleLicenses.MasterTemplate.ShowFilteringRow = False
        Me.gvSingleLicenses.MasterTemplate.ShowRowHeaderColumn = False
        Me.gvSingleLicenses.MasterTemplate.ViewDefinition = TableViewDefinition1
        Me.gvSingleLicenses.Name = "gvSingleLicenses"
        Me.gvSingleLicenses.ReadOnly = True
        Me.gvSingleLicenses.ShowGroupPanel = False
        Me.gvSingleLicenses.Size = New System.Drawing.Size(742, 594)
        Me.gvSingleLicenses.TabIndex = 3
        Me.gvSingleLicenses.Visible = False
        'panelSingelLicensesInfos
        Me.panelSingelLicensesInfos.BackColor = System.Drawing.SystemColors.Info
        Me.panelSingelLicensesInfos.Controls.Add(Me.lblSingleLicensesInfo)
        Me.panelSingelLicensesInfos.Dock = System.Windows.Forms.DockStyle.Right
        Me.panelSingelLicensesInfos.Location = New System.Drawing.Point(742, 23)
        Me.panelSingelLicensesInfos.Name = "panelSingelLicensesInfos"
        Me.panelSingelLicensesInfos.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.panelSingelLicensesInfos.Size = New System.Drawing.Size(260, 594)
        Me.panelSingelLicensesInfos.TabIndex = 20
        'lblSingleLicensesInfo
        Me.lblSingleLicensesInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSingleLicensesInfo.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblSingleLicensesInfo.Location = New System.Drawing.Point(5, 0)
        Me.lblSingleLicensesInfo.Name = "lblSingleLicensesInfo"
        Me.lblSingleLicensesInfo.Size = New System.Drawing.Size(255, 594)
        Me.lblSingleLicensesInfo.TabIndex = 18
        Me.lblSingleLicensesInfo.Text = "Hier sehen Sie die von Ihnen einzeln gekauften Dokumente und welche davon zur Zei" &
    "t in Betrieb sind."
        'lblTitleSingleLicenses
        Me.lblTitleSingleLicenses.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitleSingleLicenses.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.lblTitleSingleLicenses.ForeColor = System.Drawing.Color.DimGray
        Me.lblTitleSingleLicenses.Location = New System.Drawing.Point(0, 0)
        Me.lblTitleSingleLicenses.Name = "lblTitleSingleLicenses"
        Me.lblTitleSingleLicenses.Size = New System.Drawing.Size(1002, 23)
        Me.lblTitleSingleLicenses.TabIndex = 13
        Me.lblTitleSingleLicenses.Text = "Einzeln gekaufte Dokumente"
        'panelUsedLicenseContracts
        Me.panelUsedLicenseContracts.Controls.Add(Me.gvLicenseContractsUsed)
        Me.panelUsedLicenseContracts.Controls.Add(Me.panelLicenseContractsUsedInfo)
        Me.panelUsedLicenseContracts.Controls.Add(Me.lblTitleLicenseContractsUsed)
        Me.panelUsedLicenseContracts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelUsedLicenseContracts.Location = New System.Drawing.Point(0, 0)
        Me.panelUsedLicenseContracts.Name = "panelUsedLicenseContracts"
        Me.panelUsedLicenseContracts.Size = New System.Drawing.Size(1002, 197)
        Me.panelUsedLicenseContracts.TabIndex = 19
        Me.panelUsedLicenseContracts.Text = "benutzte Lizenz-Verträge"
        'gvLicenseContractsUsed
        Me.gvLicenseContractsUsed.AutoSizeRows = True
        Me.gvLicenseContractsUsed.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvLicenseContractsUsed.Location = New System.Drawing.Point(0, 23)
        'gvLicenseContractsUsed
        Me.gvLicenseContractsUsed.MasterTemplate.AutoGenerateColumns = False
        GridViewTextBoxColumn5.FieldName = "Number"
        GridViewTextBoxColumn5.HeaderText = "Abo-Nummer"
        GridViewTextBoxColumn5.MinWidth = 100
        GridViewTextBoxColumn5.Name = "colLicenseNumber"
        GridViewTextBoxColumn5.StretchVertically = False
        GridViewTextBoxColumn5.Width = 100
        GridViewTextBoxColumn6.FieldName = "Info"
        GridViewTextBoxColumn6.HeaderText = "Titel"
        GridViewTextBoxColumn6.MinWidth = 100
        GridViewTextBoxColumn6.Name = "colTitle"
        GridViewTextBoxColumn6.Width = 400
        GridViewTextBoxColumn7.FieldName = "UsedNUmber"
        GridViewTextBoxColumn7.HeaderText = "Nummer"
        GridViewTextBoxColumn7.Name = "colClientNumber"
        GridViewTextBoxColumn7.Width = 100
        GridViewTextBoxColumn8.FieldName = "LanguageCode"
        GridViewTextBoxColumn8.HeaderText = "Sprache"
        GridViewTextBoxColumn8.Name = "colLicenseContractLanguage"
        GridViewTextBoxColumn8.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        GridViewTextBoxColumn8.Width = 60
        GridViewDateTimeColumn3.CustomFormat = ""
        GridViewDateTimeColumn3.FieldName = "LicensedFrom"
        GridViewDateTimeColumn3.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        GridViewDateTimeColumn3.FormatString = "{0:dd.MM.yyyy}"
        GridViewDateTimeColumn3.HeaderText = "von"
        GridViewDateTimeColumn3.MinWidth = 80
        GridViewDateTimeColumn3.Name = "colFrom"
        GridViewDateTimeColumn3.StretchVertically = False
        GridViewDateTimeColumn3.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        GridViewDateTimeColumn3.Width = 90
        GridViewDateTimeColumn4.CustomFormat = ""
        GridViewDateTimeColumn4.FieldName = "LicensedTo"
        GridViewDateTimeColumn4.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        GridViewDateTimeColumn4.FormatString = "{0:dd.MM.yyyy}"
        GridViewDateTimeColumn4.HeaderText = "bis"
        GridViewDateTimeColumn4.MinWidth = 80
        GridViewDateTimeColumn4.Name = "colTo"
        GridViewDateTimeColumn4.StretchVertically = False
        GridViewDateTimeColumn4.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        GridViewDateTimeColumn4.Width = 90
        GridViewCheckBoxColumn4.FieldName = "RightView"
        GridViewCheckBoxColumn4.HeaderText = "lesen"
        GridViewCheckBoxColumn4.Name = "colRightView"
        GridViewCheckBoxColumn4.StretchVertically = False
        GridViewCheckBoxColumn5.FieldName = "RightPrint"
        GridViewCheckBoxColumn5.HeaderText = "drucken"
        GridViewCheckBoxColumn5.Name = "colRightPrint"
        GridViewCheckBoxColumn5.StretchVertically = False
        GridViewCheckBoxColumn6.FieldName = "RightCopy"
        GridViewCheckBoxColumn6.HeaderText = "kopieren"
        GridViewCheckBoxColumn6.Name = "colRightCopy"
        GridViewCheckBoxColumn6.StretchVertically = False
        GridViewImageColumn2.FieldName = "LicenseStatusImage24x24"
        GridViewImageColumn2.HeaderText = "aktiv"
        GridViewImageColumn2.MinWidth = 50
        GridViewImageColumn2.Name = "colStatus"
        GridViewImageColumn2.StretchVertically = False
        Me.gvLicenseContractsUsed.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn5, GridViewTextBoxColumn6, GridViewTextBoxColumn7, GridViewTextBoxColumn8, GridViewDateTimeColumn3, GridViewDateTimeColumn4, GridViewCheckBoxColumn4, GridViewCheckBoxColumn5, GridViewCheckBoxColumn6, GridViewImageColumn2})
        Me.gvLicenseContractsUsed.MasterTemplate.ShowFilteringRow = False
        Me.gvLicenseContractsUsed.MasterTemplate.ShowRowHeaderColumn = False
        Me.gvLicenseContractsUsed.MasterTemplate.ViewDefinition = TableViewDefinition2
        Me.gvLicenseContractsUsed.Name = "gvLicenseContractsUsed"
        Me.gvLicenseContractsUsed.ReadOnly = True
        Me.gvLicenseContractsUsed.ShowGroupPanel = False
        Me.gvLicenseContractsUsed.Size = New System.Drawing.Size(742, 174)
        Me.gvLicenseContractsUsed.TabIndex = 15
        Me.gvLicenseContractsUsed.Visible = False
        'panelLicenseContractsUsedInfo
        Me.panelLicenseContractsUsedInfo.BackColor = System.Drawing.SystemColors.Info
        Me.panelLicenseContractsUsedInfo.Controls.Add(Me.lblLicenseContractsUsedInfo)
        Me.panelLicenseContractsUsedInfo.Dock = System.Windows.Forms.DockStyle.Right
        Me.panelLicenseContractsUsedInfo.Location = New System.Drawing.Point(742, 23)
        Me.panelLicenseContractsUsedInfo.Name = "panelLicenseContractsUsedInfo"
        Me.panelLicenseContractsUsedInfo.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.panelLicenseContractsUsedInfo.Size = New System.Drawing.Size(260, 174)
        Me.panelLicenseContractsUsedInfo.TabIndex = 20
        'lblLicenseContractsUsedInfo
        Me.lblLicenseContractsUsedInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLicenseContractsUsedInfo.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblLicenseContractsUsedInfo.Location = New System.Drawing.Point(5, 0)
        Me.lblLicenseContractsUsedInfo.Name = "lblLicenseContractsUsedInfo"
        Me.lblLicenseContractsUsedInfo.Size = New System.Drawing.Size(255, 174)
        Me.lblLicenseContractsUsedInfo.TabIndex = 18
        Me.lblLicenseContractsUsedInfo.Text = "Hier sehen Sie, welche Abonnemente Sie aktuell nutzen und welche davon zur Zeit i" &
    "n Betrieb sind."
        'lblTitleLicenseContractsUsed
        Me.lblTitleLicenseContractsUsed.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitleLicenseContractsUsed.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.lblTitleLicenseContractsUsed.ForeColor = System.Drawing.Color.DimGray
        Me.lblTitleLicenseContractsUsed.Location = New System.Drawing.Point(0, 0)
        Me.lblTitleLicenseContractsUsed.Name = "lblTitleLicenseContractsUsed"
        Me.lblTitleLicenseContractsUsed.Size = New System.Drawing.Size(1002, 23)
        Me.lblTitleLicenseContractsUsed.TabIndex = 14
        Me.lblTitleLicenseContractsUsed.Text = "Genutzte Abonnemente"
        'panelPotentialLicenseContracts
        Me.panelPotentialLicenseContracts.Controls.Add(Me.gvLicenseContractsToUse)
        Me.panelPotentialLicenseContracts.Controls.Add(Me.panelLicenseContractsToUseInfos)
        Me.panelPotentialLicenseContracts.Controls.Add(Me.lblTitleLicenseContractsToUse)
        Me.panelPotentialLicenseContracts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelPotentialLicenseContracts.Location = New System.Drawing.Point(0, 0)
        Me.panelPotentialLicenseContracts.Name = "panelPotentialLicenseContracts"
        Me.panelPotentialLicenseContracts.Size = New System.Drawing.Size(1002, 193)
        Me.panelPotentialLicenseContracts.TabIndex = 19
        Me.panelPotentialLicenseContracts.Text = "mögliche Lizenz-Verträge"
        'gvLicenseContractsToUse
        Me.gvLicenseContractsToUse.AutoSizeRows = True
        Me.gvLicenseContractsToUse.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvLicenseContractsToUse.Location = New System.Drawing.Point(0, 23)
        'gvLicenseContractsToUse
        Me.gvLicenseContractsToUse.MasterTemplate.AutoGenerateColumns = False
        GridViewTextBoxColumn9.FieldName = "Number"
        GridViewTextBoxColumn9.HeaderText = "Nummer"
        GridViewTextBoxColumn9.MinWidth = 100
        GridViewTextBoxColumn9.Name = "colLicenseNumber"
        GridViewTextBoxColumn9.StretchVertically = False
        GridViewTextBoxColumn9.Width = 100
        GridViewTextBoxColumn10.FieldName = "Info"
        GridViewTextBoxColumn10.HeaderText = "Titel"
        GridViewTextBoxColumn10.MinWidth = 100
        GridViewTextBoxColumn10.Name = "colTitle"
        GridViewTextBoxColumn10.Width = 400
        GridViewTextBoxColumn11.FieldName = "LanguageCode"
        GridViewTextBoxColumn11.HeaderText = "Sprache"
        GridViewTextBoxColumn11.Name = "colLanguage"
        GridViewTextBoxColumn11.StretchVertically = False
        GridViewTextBoxColumn11.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        GridViewTextBoxColumn11.Width = 60
        GridViewDateTimeColumn5.CustomFormat = ""
        GridViewDateTimeColumn5.FieldName = "LicensedFrom"
        GridViewDateTimeColumn5.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        GridViewDateTimeColumn5.FormatString = "{0:dd.MM.yyyy}"
        GridViewDateTimeColumn5.HeaderText = "von"
        GridViewDateTimeColumn5.MinWidth = 80
        GridViewDateTimeColumn5.Name = "colFrom"
        GridViewDateTimeColumn5.StretchVertically = False
        GridViewDateTimeColumn5.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        GridViewDateTimeColumn5.Width = 90
        GridViewDateTimeColumn6.CustomFormat = ""
        GridViewDateTimeColumn6.FieldName = "LicensedTo"
        GridViewDateTimeColumn6.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        GridViewDateTimeColumn6.FormatString = "{0:dd.MM.yyyy}"
        GridViewDateTimeColumn6.HeaderText = "bis"
        GridViewDateTimeColumn6.MinWidth = 80
        GridViewDateTimeColumn6.Name = "colTo"
        GridViewDateTimeColumn6.StretchVertically = False
        GridViewDateTimeColumn6.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        GridViewDateTimeColumn6.Width = 90
        GridViewCheckBoxColumn7.FieldName = "RightView"
        GridViewCheckBoxColumn7.HeaderText = "lesen"
        GridViewCheckBoxColumn7.Name = "colRightView"
        GridViewCheckBoxColumn7.StretchVertically = False
        GridViewCheckBoxColumn8.FieldName = "RightPrint"
        GridViewCheckBoxColumn8.HeaderText = "drucken"
        GridViewCheckBoxColumn8.Name = "colRightPrint"
        GridViewCheckBoxColumn8.StretchVertically = False
        GridViewCheckBoxColumn9.FieldName = "RightCopy"
        GridViewCheckBoxColumn9.HeaderText = "kopieren"
        GridViewCheckBoxColumn9.Name = "colRightCopy"
        GridViewCheckBoxColumn9.StretchVertically = False
        GridViewImageColumn3.FieldName = "LicenseStatusImage24x24"
        GridViewImageColumn3.HeaderText = "aktiv"
        GridViewImageColumn3.MinWidth = 50
        GridViewImageColumn3.Name = "colStatus"
        GridViewImageColumn3.StretchVertically = False
        Me.gvLicenseContractsToUse.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn9, GridViewTextBoxColumn10, GridViewTextBoxColumn11, GridViewDateTimeColumn5, GridViewDateTimeColumn6, GridViewCheckBoxColumn7, GridViewCheckBoxColumn8, GridViewCheckBoxColumn9, GridViewImageColumn3})
        Me.gvLicenseContractsToUse.MasterTemplate.ShowFilteringRow = False
        Me.gvLicenseContractsToUse.MasterTemplate.ShowRowHeaderColumn = False
        Me.gvLicenseContractsToUse.MasterTemplate.ViewDefinition = TableViewDefinition3
        Me.gvLicenseContractsToUse.Name = "gvLicenseContractsToUse"
        Me.gvLicenseContractsToUse.ReadOnly = True
        Me.gvLicenseContractsToUse.ShowGroupPanel = False
        Me.gvLicenseContractsToUse.Size = New System.Drawing.Size(742, 170)
        Me.gvLicenseContractsToUse.TabIndex = 17
        Me.gvLicenseContractsToUse.Visible = False
        'panelLicenseContractsToUseInfos
        Me.panelLicenseContractsToUseInfos.BackColor = System.Drawing.SystemColors.Info
        Me.panelLicenseContractsToUseInfos.Controls.Add(Me.lblLicenseContractsToUseInfo)
        Me.panelLicenseContractsToUseInfos.Controls.Add(Me.panelLicenseContractsToUseUseFunctions)
        Me.panelLicenseContractsToUseInfos.Controls.Add(Me.bResendEmailValidationLicenseContractsToUse)
        Me.panelLicenseContractsToUseInfos.Dock = System.Windows.Forms.DockStyle.Right
        Me.panelLicenseContractsToUseInfos.Location = New System.Drawing.Point(742, 23)
        Me.panelLicenseContractsToUseInfos.Name = "panelLicenseContractsToUseInfos"
        Me.panelLicenseContractsToUseInfos.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.panelLicenseContractsToUseInfos.Size = New System.Drawing.Size(260, 170)
        Me.panelLicenseContractsToUseInfos.TabIndex = 19
        'lblLicenseContractsToUseInfo
        Me.lblLicenseContractsToUseInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLicenseContractsToUseInfo.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblLicenseContractsToUseInfo.Location = New System.Drawing.Point(5, 0)
        Me.lblLicenseContractsToUseInfo.Name = "lblLicenseContractsToUseInfo"
        Me.lblLicenseContractsToUseInfo.Size = New System.Drawing.Size(255, 52)
        Me.lblLicenseContractsToUseInfo.TabIndex = 18
        Me.lblLicenseContractsToUseInfo.Text = "Hier finden Sie für sie persönlich verfügbare Abonnemente."
        'panelLicenseContractsToUseUseFunctions
        Me.panelLicenseContractsToUseUseFunctions.Controls.Add(Me.bLicenseContractToUseAccept)
        Me.panelLicenseContractsToUseUseFunctions.Controls.Add(Me.chkLicenseContractToUseAccept)
        Me.panelLicenseContractsToUseUseFunctions.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelLicenseContractsToUseUseFunctions.Location = New System.Drawing.Point(5, 52)
        Me.panelLicenseContractsToUseUseFunctions.Name = "panelLicenseContractsToUseUseFunctions"
        Me.panelLicenseContractsToUseUseFunctions.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.panelLicenseContractsToUseUseFunctions.Size = New System.Drawing.Size(255, 94)
        Me.panelLicenseContractsToUseUseFunctions.TabIndex = 21
        'bLicenseContractToUseAccept
        Me.bLicenseContractToUseAccept.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.bLicenseContractToUseAccept.Location = New System.Drawing.Point(5, 70)
        Me.bLicenseContractToUseAccept.Name = "bLicenseContractToUseAccept"
        Me.bLicenseContractToUseAccept.Size = New System.Drawing.Size(250, 24)
        Me.bLicenseContractToUseAccept.TabIndex = 20
        Me.bLicenseContractToUseAccept.Text = "Abonnement nutzen"
        Me.bLicenseContractToUseAccept.Visible = False
        'chkLicenseContractToUseAccept
        Me.chkLicenseContractToUseAccept.CheckAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.chkLicenseContractToUseAccept.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.chkLicenseContractToUseAccept.Location = New System.Drawing.Point(5, 3)
        Me.chkLicenseContractToUseAccept.Name = "chkLicenseContractToUseAccept"
        Me.chkLicenseContractToUseAccept.Size = New System.Drawing.Size(247, 62)
        Me.chkLicenseContractToUseAccept.TabIndex = 0
        Me.chkLicenseContractToUseAccept.Text = "Hiermit bestätigen Sie, dass Sie zur Nutzung berechtigt sind."
        Me.chkLicenseContractToUseAccept.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        'bResendEmailValidationLicenseContractsToUse
        Me.bResendEmailValidationLicenseContractsToUse.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.bResendEmailValidationLicenseContractsToUse.Location = New System.Drawing.Point(5, 146)
        Me.bResendEmailValidationLicenseContractsToUse.Name = "bResendEmailValidationLicenseContractsToUse"
        Me.bResendEmailValidationLicenseContractsToUse.Size = New System.Drawing.Size(255, 24)
        Me.bResendEmailValidationLicenseContractsToUse.TabIndex = 19
        Me.bResendEmailValidationLicenseContractsToUse.Text = "Bestätigungsemail nochmal senden"
        Me.bResendEmailValidationLicenseContractsToUse.Visible = False
        'lblTitleLicenseContractsToUse
        Me.lblTitleLicenseContractsToUse.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitleLicenseContractsToUse.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.lblTitleLicenseContractsToUse.ForeColor = System.Drawing.Color.DimGray
        Me.lblTitleLicenseContractsToUse.Location = New System.Drawing.Point(0, 0)
        Me.lblTitleLicenseContractsToUse.Name = "lblTitleLicenseContractsToUse"
        Me.lblTitleLicenseContractsToUse.Size = New System.Drawing.Size(1002, 23)
        Me.lblTitleLicenseContractsToUse.TabIndex = 16
        Me.lblTitleLicenseContractsToUse.Text = "Mögliche Abonnemente"
        'panelUseNumber
        Me.panelUseNumber.Controls.Add(Me.panelLicenseNumberUseFunctions)
        Me.panelUseNumber.Controls.Add(Me.panelUseNumberInfo)
        Me.panelUseNumber.Controls.Add(Me.lblTitleUseNumber)
        Me.panelUseNumber.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelUseNumber.Location = New System.Drawing.Point(0, 0)
        Me.panelUseNumber.Name = "panelUseNumber"
        Me.panelUseNumber.Size = New System.Drawing.Size(1002, 99)
        Me.panelUseNumber.TabIndex = 19
        'panelLicenseNumberUseFunctions
        Me.panelLicenseNumberUseFunctions.Controls.Add(Me.tNumber)
        Me.panelLicenseNumberUseFunctions.Controls.Add(Me.lblNumberTitle)
        Me.panelLicenseNumberUseFunctions.Controls.Add(Me.bUseNumber)
        Me.panelLicenseNumberUseFunctions.Controls.Add(Me.chkLicenseNumberAccept)
        Me.panelLicenseNumberUseFunctions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelLicenseNumberUseFunctions.Location = New System.Drawing.Point(0, 23)
        Me.panelLicenseNumberUseFunctions.Name = "panelLicenseNumberUseFunctions"
        Me.panelLicenseNumberUseFunctions.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.panelLicenseNumberUseFunctions.Size = New System.Drawing.Size(742, 76)
        Me.panelLicenseNumberUseFunctions.TabIndex = 23
        'tNumber
        Me.tNumber.Location = New System.Drawing.Point(110, 5)
        Me.tNumber.Name = "tNumber"
        Me.tNumber.Size = New System.Drawing.Size(86, 23)
        Me.tNumber.TabIndex = 25
        'lblNumberTitle
        Me.lblNumberTitle.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblNumberTitle.Location = New System.Drawing.Point(-2, 8)
        Me.lblNumberTitle.Name = "lblNumberTitle"
        Me.lblNumberTitle.Size = New System.Drawing.Size(106, 18)
        Me.lblNumberTitle.TabIndex = 24
        Me.lblNumberTitle.Text = "Lizenznummer:"
        'bUseNumber
        Me.bUseNumber.Location = New System.Drawing.Point(457, 7)
        Me.bUseNumber.Name = "bUseNumber"
        Me.bUseNumber.Size = New System.Drawing.Size(195, 24)
        Me.bUseNumber.TabIndex = 20
        Me.bUseNumber.Text = "Lizenznumer nutzen"
        Me.bUseNumber.Visible = False
        'chkLicenseNumberAccept
        Me.chkLicenseNumberAccept.CheckAlign = System.Drawing.ContentAlignment.TopLeft
        Me.chkLicenseNumberAccept.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.chkLicenseNumberAccept.Location = New System.Drawing.Point(257, 7)
        Me.chkLicenseNumberAccept.Name = "chkLicenseNumberAccept"
        Me.chkLicenseNumberAccept.Size = New System.Drawing.Size(194, 66)
        Me.chkLicenseNumberAccept.TabIndex = 0
        Me.chkLicenseNumberAccept.Text = "Hiermit bestätigen Sie, dass Sie zur Nutzung berechtigt sind."
        Me.chkLicenseNumberAccept.TextAlign = System.Drawing.ContentAlignment.TopLeft
        'panelUseNumberInfo
        Me.panelUseNumberInfo.BackColor = System.Drawing.SystemColors.Info
        Me.panelUseNumberInfo.Controls.Add(Me.lblLicenseNumberInfos)
        Me.panelUseNumberInfo.Controls.Add(Me.bResendEmailValidationLicenseNumbers)
        Me.panelUseNumberInfo.Dock = System.Windows.Forms.DockStyle.Right
        Me.panelUseNumberInfo.Location = New System.Drawing.Point(742, 23)
        Me.panelUseNumberInfo.Name = "panelUseNumberInfo"
        Me.panelUseNumberInfo.Padding = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.panelUseNumberInfo.Size = New System.Drawing.Size(260, 76)
        Me.panelUseNumberInfo.TabIndex = 20
        'lblLicenseNumberInfos
        Me.lblLicenseNumberInfos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLicenseNumberInfos.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.lblLicenseNumberInfos.Location = New System.Drawing.Point(5, 0)
        Me.lblLicenseNumberInfos.Name = "lblLicenseNumberInfos"
        Me.lblLicenseNumberInfos.Size = New System.Drawing.Size(255, 52)
        Me.lblLicenseNumberInfos.TabIndex = 18
        Me.lblLicenseNumberInfos.Text = "Geben Sie hier eine Lizenznummer aus einem Abonnement ein, um es zu nutzen."
        'bResendEmailValidationLicenseNumbers
        Me.bResendEmailValidationLicenseNumbers.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.bResendEmailValidationLicenseNumbers.Location = New System.Drawing.Point(5, 52)
        Me.bResendEmailValidationLicenseNumbers.Name = "bResendEmailValidationLicenseNumbers"
        Me.bResendEmailValidationLicenseNumbers.Size = New System.Drawing.Size(255, 24)
        Me.bResendEmailValidationLicenseNumbers.TabIndex = 19
        Me.bResendEmailValidationLicenseNumbers.Text = "Bestätigungsemail nochmal senden"
        Me.bResendEmailValidationLicenseNumbers.Visible = False
        'lblTitleUseNumber
        Me.lblTitleUseNumber.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitleUseNumber.Font = New System.Drawing.Font("Segoe UI", 10.0!)
        Me.lblTitleUseNumber.ForeColor = System.Drawing.Color.DimGray
        Me.lblTitleUseNumber.Location = New System.Drawing.Point(0, 0)
        Me.lblTitleUseNumber.Name = "lblTitleUseNumber"
        Me.lblTitleUseNumber.Size = New System.Drawing.Size(1002, 23)
        Me.lblTitleUseNumber.TabIndex = 17
        Me.lblTitleUseNumber.Text = "Lizenznummer verwenden"
        'RadSplitContainer
        Me.RadSplitContainer.Controls.Add(Me.SplitPanel1)
        Me.RadSplitContainer.Controls.Add(Me.SplitPanel2)
        Me.RadSplitContainer.Controls.Add(Me.SplitPanel3)
        Me.RadSplitContainer.Controls.Add(Me.SplitPanel4)
        Me.RadSplitContainer.Dock = System.Windows.Forms.DockStyle.Top
        Me.RadSplitContainer.Location = New System.Drawing.Point(0, 0)
        Me.RadSplitContainer.Name = "RadSplitContainer"
        Me.RadSplitContainer.Orientation = System.Windows.Forms.Orientation.Horizontal
        Me.RadSplitContainer.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.RadSplitContainer.Size = New System.Drawing.Size(1002, 1118)
        Me.RadSplitContainer.TabIndex = 20
        Me.RadSplitContainer.TabStop = False
        'SplitPanel1
        Me.SplitPanel1.AutoScroll = True
        Me.SplitPanel1.Controls.Add(Me.panelUseNumber)
        Me.SplitPanel1.Location = New System.Drawing.Point(0, 0)
        Me.SplitPanel1.Name = "SplitPanel1"
        Me.SplitPanel1.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.SplitPanel1.Size = New System.Drawing.Size(1002, 99)
        Me.SplitPanel1.SizeInfo.AutoSizeScale = New System.Drawing.SizeF(0.0!, -0.1604882!)
        Me.SplitPanel1.SizeInfo.SplitterCorrection = New System.Drawing.Size(0, -123)
        Me.SplitPanel1.TabIndex = 0
        Me.SplitPanel1.TabStop = False
        Me.SplitPanel1.Text = "SplitPanel1"
        'SplitPanel2
        Me.SplitPanel2.AutoScroll = True
        Me.SplitPanel2.Controls.Add(Me.panelPotentialLicenseContracts)
        Me.SplitPanel2.Location = New System.Drawing.Point(0, 103)
        Me.SplitPanel2.Name = "SplitPanel2"
        Me.SplitPanel2.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.SplitPanel2.Size = New System.Drawing.Size(1002, 193)
        Me.SplitPanel2.SizeInfo.AutoSizeScale = New System.Drawing.SizeF(0.0!, -0.07549728!)
        Me.SplitPanel2.SizeInfo.SplitterCorrection = New System.Drawing.Size(0, -124)
        Me.SplitPanel2.TabIndex = 1
        Me.SplitPanel2.TabStop = False
        Me.SplitPanel2.Text = "SplitPanel2"
        'SplitPanel3
        Me.SplitPanel3.AutoScroll = True
        Me.SplitPanel3.Controls.Add(Me.panelUsedLicenseContracts)
        Me.SplitPanel3.Location = New System.Drawing.Point(0, 300)
        Me.SplitPanel3.Name = "SplitPanel3"
        Me.SplitPanel3.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.SplitPanel3.Size = New System.Drawing.Size(1002, 197)
        Me.SplitPanel3.SizeInfo.AutoSizeScale = New System.Drawing.SizeF(0.0!, -0.07188065!)
        Me.SplitPanel3.SizeInfo.SplitterCorrection = New System.Drawing.Size(0, -87)
        Me.SplitPanel3.TabIndex = 2
        Me.SplitPanel3.TabStop = False
        Me.SplitPanel3.Text = "SplitPanel3"
        'SplitPanel4
        Me.SplitPanel4.AutoScroll = True
        Me.SplitPanel4.Controls.Add(Me.panelSingeLicenses)
        Me.SplitPanel4.Location = New System.Drawing.Point(0, 501)
        Me.SplitPanel4.Name = "SplitPanel4"
        Me.SplitPanel4.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.SplitPanel4.Size = New System.Drawing.Size(1002, 617)
        Me.SplitPanel4.SizeInfo.AutoSizeScale = New System.Drawing.SizeF(0.0!, 0.3078662!)
        Me.SplitPanel4.SizeInfo.SplitterCorrection = New System.Drawing.Size(0, 334)
        Me.SplitPanel4.TabIndex = 3
        Me.SplitPanel4.TabStop = False
        Me.SplitPanel4.Text = "SplitPanel4"
        'panelMain
        Me.panelMain.AutoScroll = True
        Me.panelMain.Controls.Add(Me.RadSplitContainer)
        Me.panelMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelMain.Location = New System.Drawing.Point(0, 0)
        Me.panelMain.Name = "panelMain"
        Me.panelMain.Size = New System.Drawing.Size(1019, 905)
        Me.panelMain.TabIndex = 21
        Me.panelMain.Text = "RadPanel2"
        'UcLicenseManager
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.Controls.Add(Me.panelMain)
        Me.Controls.Add(Me.stsMain)
        Me.Controls.Add(Me.pbDocuments)
        Me.Name = "UcLicenseManager"
        Me.Size = New System.Drawing.Size(1019, 955)
        CType(Me.stsMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbDocuments, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelSingeLicenses.ResumeLayout(False)
        CType(Me.gvSingleLicenses.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvSingleLicenses, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelSingelLicensesInfos.ResumeLayout(False)
        Me.panelUsedLicenseContracts.ResumeLayout(False)
        CType(Me.gvLicenseContractsUsed.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvLicenseContractsUsed, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelLicenseContractsUsedInfo.ResumeLayout(False)
        Me.panelPotentialLicenseContracts.ResumeLayout(False)
        CType(Me.gvLicenseContractsToUse.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvLicenseContractsToUse, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelLicenseContractsToUseInfos.ResumeLayout(False)
        Me.panelLicenseContractsToUseUseFunctions.ResumeLayout(False)
        Me.panelUseNumber.ResumeLayout(False)
        Me.panelLicenseNumberUseFunctions.ResumeLayout(False)
        Me.panelLicenseNumberUseFunctions.PerformLayout()
        Me.panelUseNumberInfo.ResumeLayout(False)
        CType(Me.RadSplitContainer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadSplitContainer.ResumeLayout(False)
        CType(Me.SplitPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitPanel1.ResumeLayout(False)
        CType(Me.SplitPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitPanel2.ResumeLayout(False)
        CType(Me.SplitPanel3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitPanel3.ResumeLayout(False)
        CType(Me.SplitPanel4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitPanel4.ResumeLayout(False)
        Me.panelMain.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents stsMain As Telerik.WinControls.UI.RadStatusStrip
    Friend WithEvents lblStatus As Telerik.WinControls.UI.RadLabelElement
    Friend WithEvents pbDocuments As Telerik.WinControls.UI.RadProgressBar
    Friend WithEvents panelSingeLicenses As Panel
    Friend WithEvents gvSingleLicenses As Telerik.WinControls.UI.RadGridView
    Friend WithEvents panelUsedLicenseContracts As Panel
    Friend WithEvents panelPotentialLicenseContracts As Panel
    Friend WithEvents panelUseNumber As Panel
    Friend WithEvents lblTitleSingleLicenses As Label
    Friend WithEvents lblTitleLicenseContractsUsed As Label
    Friend WithEvents lblTitleUseNumber As Label
    Friend WithEvents gvLicenseContractsUsed As Telerik.WinControls.UI.RadGridView
    Friend WithEvents lblTitleLicenseContractsToUse As Label
    Friend WithEvents RadSplitContainer As Telerik.WinControls.UI.RadSplitContainer
    Friend WithEvents SplitPanel1 As Telerik.WinControls.UI.SplitPanel
    Friend WithEvents SplitPanel2 As Telerik.WinControls.UI.SplitPanel
    Friend WithEvents SplitPanel3 As Telerik.WinControls.UI.SplitPanel
    Friend WithEvents SplitPanel4 As Telerik.WinControls.UI.SplitPanel
    Friend WithEvents gvLicenseContractsToUse As Telerik.WinControls.UI.RadGridView
    Friend WithEvents panelSingelLicensesInfos As Panel
    Friend WithEvents lblSingleLicensesInfo As Label
    Friend WithEvents panelLicenseContractsUsedInfo As Panel
    Friend WithEvents lblLicenseContractsUsedInfo As Label
    Friend WithEvents panelLicenseContractsToUseInfos As Panel
    Friend WithEvents lblLicenseContractsToUseInfo As Label
    Friend WithEvents bResendEmailValidationLicenseContractsToUse As Button
    Friend WithEvents panelUseNumberInfo As Panel
    Friend WithEvents lblLicenseNumberInfos As Label
    Friend WithEvents bResendEmailValidationLicenseNumbers As Button
    Friend WithEvents panelLicenseContractsToUseUseFunctions As Panel
    Friend WithEvents bLicenseContractToUseAccept As Button
    Friend WithEvents chkLicenseContractToUseAccept As CheckBox
    Friend WithEvents panelLicenseNumberUseFunctions As Panel
    Friend WithEvents bUseNumber As Button
    Friend WithEvents chkLicenseNumberAccept As CheckBox
    Friend WithEvents tNumber As TextBox
    Friend WithEvents lblNumberTitle As Label
    Friend WithEvents panelMain As Panel
End Class
