<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class UcLabelsEditor
    Inherits _BaseControl

    'UserControl overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UcLabelsEditor))
        Dim GridViewTextBoxColumn3 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn1 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn2 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim TableViewDefinition1 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Me.lblTitle = New Telerik.WinControls.UI.RadLabel()
        Me.lblStatus = New Telerik.WinControls.UI.RadLabelElement()
        Me.stsMain = New Telerik.WinControls.UI.RadStatusStrip()
        Me.bRefresh = New Telerik.WinControls.UI.RadButtonElement()
        Me.lblInfo = New Telerik.WinControls.UI.RadLabel()
        Me.RadSplitContainer1 = New Telerik.WinControls.UI.RadSplitContainer()
        Me.SplitPanel1 = New Telerik.WinControls.UI.SplitPanel()
        Me.treeNavigation = New Telerik.WinControls.UI.RadTreeView()
        Me.ImageListNodes = New System.Windows.Forms.ImageList(Me.components)
        Me.chkFindOnClickControl = New Telerik.WinControls.UI.RadCheckBox()
        Me.panelExcel = New Telerik.WinControls.UI.RadPanel()
        Me.lblExcelStatus = New Telerik.WinControls.UI.RadLabel()
        Me.lblAutotranslateTitle = New Telerik.WinControls.UI.RadLabel()
        Me.bTranslateAllUntranslateds = New Telerik.WinControls.UI.RadButton()
        Me.panelExcelImport = New Telerik.WinControls.UI.RadPanel()
        Me.lblExcelImport = New Telerik.WinControls.UI.RadLabel()
        Me.bExcelImport = New Telerik.WinControls.UI.RadButton()
        Me.imgButtons = New System.Windows.Forms.ImageList(Me.components)
        Me.panelExcelExport = New Telerik.WinControls.UI.RadPanel()
        Me.lblExcelExport = New Telerik.WinControls.UI.RadLabel()
        Me.bExcelExport = New Telerik.WinControls.UI.RadButton()
        Me.lblAutomatisation = New Telerik.WinControls.UI.RadLabel()
        Me.panelUntranslatedsNav = New Telerik.WinControls.UI.RadPanel()
        Me.lblUntranslatedNavInfo = New Telerik.WinControls.UI.RadLabel()
        Me.bPreviousUntranslated = New Telerik.WinControls.UI.RadButton()
        Me.bNextUntranslated = New Telerik.WinControls.UI.RadButton()
        Me.wbForm = New Telerik.WinControls.UI.RadWaitingBar()
        Me.DotsLineWaitingBarIndicatorElement1 = New Telerik.WinControls.UI.DotsLineWaitingBarIndicatorElement()
        Me.SplitPanel2 = New Telerik.WinControls.UI.SplitPanel()
        Me.panelEditors = New Telerik.WinControls.UI.RadPanel()
        Me.splitLabelSearchAndEdit = New Telerik.WinControls.UI.RadSplitContainer()
        Me.SplitPanel3 = New Telerik.WinControls.UI.SplitPanel()
        Me.panelKey = New Telerik.WinControls.UI.RadPanel()
        Me.splitSearch = New Telerik.WinControls.UI.RadSplitContainer()
        Me.SplitPanel5 = New Telerik.WinControls.UI.SplitPanel()
        Me.tSearchText = New Telerik.WinControls.UI.RadTextBox()
        Me.lblKey = New Telerik.WinControls.UI.RadLabel()
        Me.SplitPanel6 = New Telerik.WinControls.UI.SplitPanel()
        Me.gvLabels = New Telerik.WinControls.UI.RadGridView()
        Me.SplitPanel4 = New Telerik.WinControls.UI.SplitPanel()
        Me.splitEditControlsPerLanguage = New Telerik.WinControls.UI.RadSplitContainer()
        Me.bSave = New Telerik.WinControls.UI.RadButton()
        Me.tSchluessel = New Telerik.WinControls.UI.RadButtonTextBox()
        CType(Me.lblTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.stsMain, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RadSplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.RadSplitContainer1.SuspendLayout()
        CType(Me.SplitPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitPanel1.SuspendLayout()
        CType(Me.treeNavigation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.chkFindOnClickControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panelExcel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelExcel.SuspendLayout()
        CType(Me.lblExcelStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblAutotranslateTitle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bTranslateAllUntranslateds, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panelExcelImport, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelExcelImport.SuspendLayout()
        CType(Me.lblExcelImport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bExcelImport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panelExcelExport, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelExcelExport.SuspendLayout()
        CType(Me.lblExcelExport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bExcelExport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblAutomatisation, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.panelUntranslatedsNav, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelUntranslatedsNav.SuspendLayout()
        CType(Me.lblUntranslatedNavInfo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bPreviousUntranslated, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bNextUntranslated, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.wbForm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitPanel2.SuspendLayout()
        CType(Me.panelEditors, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelEditors.SuspendLayout()
        CType(Me.splitLabelSearchAndEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splitLabelSearchAndEdit.SuspendLayout()
        CType(Me.SplitPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitPanel3.SuspendLayout()
        CType(Me.panelKey, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelKey.SuspendLayout()
        CType(Me.splitSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splitSearch.SuspendLayout()
        CType(Me.SplitPanel5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitPanel5.SuspendLayout()
        CType(Me.tSearchText, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lblKey, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitPanel6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitPanel6.SuspendLayout()
        CType(Me.gvLabels, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvLabels.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitPanel4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitPanel4.SuspendLayout()
        CType(Me.splitEditControlsPerLanguage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bSave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tSchluessel, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.lblTitle.Size = New System.Drawing.Size(1141, 29)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Sprachtexte"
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
        Me.stsMain.Location = New System.Drawing.Point(0, 604)
        Me.stsMain.Name = "stsMain"
        Me.stsMain.Size = New System.Drawing.Size(1141, 26)
        Me.stsMain.TabIndex = 1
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
        Me.lblInfo.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblInfo.Location = New System.Drawing.Point(0, 473)
        Me.lblInfo.Name = "lblInfo"
        Me.lblInfo.Size = New System.Drawing.Size(856, 59)
        Me.lblInfo.TabIndex = 2
        Me.lblInfo.Text = "lblInfo"
        Me.lblInfo.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblInfo.Visible = False
        '
        'RadSplitContainer1
        '
        Me.RadSplitContainer1.Controls.Add(Me.SplitPanel1)
        Me.RadSplitContainer1.Controls.Add(Me.SplitPanel2)
        Me.RadSplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RadSplitContainer1.Location = New System.Drawing.Point(0, 29)
        Me.RadSplitContainer1.Name = "RadSplitContainer1"
        '
        '
        '
        Me.RadSplitContainer1.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.RadSplitContainer1.Size = New System.Drawing.Size(1141, 575)
        Me.RadSplitContainer1.TabIndex = 3
        Me.RadSplitContainer1.TabStop = False
        '
        'SplitPanel1
        '
        Me.SplitPanel1.Controls.Add(Me.treeNavigation)
        Me.SplitPanel1.Controls.Add(Me.chkFindOnClickControl)
        Me.SplitPanel1.Controls.Add(Me.panelExcel)
        Me.SplitPanel1.Location = New System.Drawing.Point(0, 0)
        Me.SplitPanel1.Name = "SplitPanel1"
        '
        '
        '
        Me.SplitPanel1.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.SplitPanel1.Size = New System.Drawing.Size(281, 575)
        Me.SplitPanel1.SizeInfo.AutoSizeScale = New System.Drawing.SizeF(-0.2528584!, 0.0!)
        Me.SplitPanel1.SizeInfo.SplitterCorrection = New System.Drawing.Size(-176, 0)
        Me.SplitPanel1.TabIndex = 0
        Me.SplitPanel1.TabStop = False
        Me.SplitPanel1.Text = "SplitPanel1"
        '
        'treeNavigation
        '
        Me.treeNavigation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.treeNavigation.ImageList = Me.ImageListNodes
        Me.treeNavigation.Location = New System.Drawing.Point(0, 0)
        Me.treeNavigation.Name = "treeNavigation"
        Me.treeNavigation.Size = New System.Drawing.Size(281, 325)
        Me.treeNavigation.SpacingBetweenNodes = -1
        Me.treeNavigation.TabIndex = 0
        '
        'ImageListNodes
        '
        Me.ImageListNodes.ImageStream = CType(resources.GetObject("ImageListNodes.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListNodes.TransparentColor = System.Drawing.Color.Transparent
        If Me.ImageListNodes.Images.Count = 0 Then Me.ImageListNodes.Images.AddStrip(New System.Drawing.Bitmap(16 * 5, 16)) ' the resx carries no ImageStream: blank images stand in for the named ones
        Me.ImageListNodes.Images.SetKeyName(0, "Form")
        Me.ImageListNodes.Images.SetKeyName(1, "Form2")
        Me.ImageListNodes.Images.SetKeyName(2, "Parent")
        Me.ImageListNodes.Images.SetKeyName(3, "Control")
        Me.ImageListNodes.Images.SetKeyName(4, "Neutral")
        '
        'chkFindOnClickControl
        '
        Me.chkFindOnClickControl.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.chkFindOnClickControl.Location = New System.Drawing.Point(0, 325)
        Me.chkFindOnClickControl.Name = "chkFindOnClickControl"
        Me.chkFindOnClickControl.Size = New System.Drawing.Size(281, 18)
        Me.chkFindOnClickControl.TabIndex = 1
        Me.chkFindOnClickControl.Text = "Sprachtexte öffnen beim Klick auf ein Control"
        '
        'panelExcel
        '
        Me.panelExcel.Controls.Add(Me.lblExcelStatus)
        Me.panelExcel.Controls.Add(Me.lblAutotranslateTitle)
        Me.panelExcel.Controls.Add(Me.bTranslateAllUntranslateds)
        Me.panelExcel.Controls.Add(Me.panelExcelImport)
        Me.panelExcel.Controls.Add(Me.panelExcelExport)
        Me.panelExcel.Controls.Add(Me.lblAutomatisation)
        Me.panelExcel.Controls.Add(Me.panelUntranslatedsNav)
        Me.panelExcel.Controls.Add(Me.wbForm)
        Me.panelExcel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelExcel.Location = New System.Drawing.Point(0, 343)
        Me.panelExcel.Name = "panelExcel"
        Me.panelExcel.Size = New System.Drawing.Size(281, 232)
        Me.panelExcel.TabIndex = 2
        '
        'lblExcelStatus
        '
        Me.lblExcelStatus.AutoSize = False
        Me.lblExcelStatus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblExcelStatus.Location = New System.Drawing.Point(0, 87)
        Me.lblExcelStatus.Name = "lblExcelStatus"
        Me.lblExcelStatus.Size = New System.Drawing.Size(281, 48)
        Me.lblExcelStatus.TabIndex = 10
        Me.lblExcelStatus.Text = "lblExcelStatus"
        Me.lblExcelStatus.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblExcelStatus.Visible = False
        '
        'lblAutotranslateTitle
        '
        Me.lblAutotranslateTitle.AutoSize = False
        Me.lblAutotranslateTitle.BackColor = System.Drawing.Color.White
        Me.lblAutotranslateTitle.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblAutotranslateTitle.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblAutotranslateTitle.Location = New System.Drawing.Point(0, 135)
        Me.lblAutotranslateTitle.Name = "lblAutotranslateTitle"
        Me.lblAutotranslateTitle.Size = New System.Drawing.Size(281, 25)
        Me.lblAutotranslateTitle.TabIndex = 14
        Me.lblAutotranslateTitle.Text = "Übersetzungshilfen:"
        '
        'bTranslateAllUntranslateds
        '
        Me.bTranslateAllUntranslateds.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.bTranslateAllUntranslateds.Location = New System.Drawing.Point(0, 160)
        Me.bTranslateAllUntranslateds.Name = "bTranslateAllUntranslateds"
        Me.bTranslateAllUntranslateds.Size = New System.Drawing.Size(281, 24)
        Me.bTranslateAllUntranslateds.TabIndex = 11
        Me.bTranslateAllUntranslateds.Text = "$[count] Sprachtexte übersetzen"
        Me.bTranslateAllUntranslateds.Visible = False
        '
        'panelExcelImport
        '
        Me.panelExcelImport.Controls.Add(Me.lblExcelImport)
        Me.panelExcelImport.Controls.Add(Me.bExcelImport)
        Me.panelExcelImport.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelExcelImport.Location = New System.Drawing.Point(0, 56)
        Me.panelExcelImport.Name = "panelExcelImport"
        Me.panelExcelImport.Size = New System.Drawing.Size(281, 31)
        Me.panelExcelImport.TabIndex = 9
        Me.panelExcelImport.Visible = False
        '
        'lblExcelImport
        '
        Me.lblExcelImport.Location = New System.Drawing.Point(3, 6)
        Me.lblExcelImport.Name = "lblExcelImport"
        Me.lblExcelImport.Size = New System.Drawing.Size(77, 18)
        Me.lblExcelImport.TabIndex = 1
        Me.lblExcelImport.Text = "Excel einlesen:"
        '
        'bExcelImport
        '
        Me.bExcelImport.Dock = System.Windows.Forms.DockStyle.Right
        Me.bExcelImport.ImageAlignment = System.Drawing.ContentAlignment.MiddleRight
        Me.bExcelImport.ImageKey = "XLS.jpg"
        Me.bExcelImport.ImageList = Me.imgButtons
        Me.bExcelImport.Location = New System.Drawing.Point(171, 0)
        Me.bExcelImport.Name = "bExcelImport"
        Me.bExcelImport.Size = New System.Drawing.Size(110, 31)
        Me.bExcelImport.TabIndex = 0
        Me.bExcelImport.Text = "upload"
        '
        'imgButtons
        '
        Me.imgButtons.ImageStream = CType(resources.GetObject("imgButtons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgButtons.TransparentColor = System.Drawing.Color.Transparent
        If Me.imgButtons.Images.Count = 0 Then Me.imgButtons.Images.AddStrip(New System.Drawing.Bitmap(16, 16)) ' the resx carries no ImageStream: a blank image stands in
        Me.imgButtons.Images.SetKeyName(0, "XLS.jpg")
        '
        'panelExcelExport
        '
        Me.panelExcelExport.Controls.Add(Me.lblExcelExport)
        Me.panelExcelExport.Controls.Add(Me.bExcelExport)
        Me.panelExcelExport.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelExcelExport.Location = New System.Drawing.Point(0, 25)
        Me.panelExcelExport.Name = "panelExcelExport"
        Me.panelExcelExport.Size = New System.Drawing.Size(281, 31)
        Me.panelExcelExport.TabIndex = 8
        Me.panelExcelExport.Visible = False
        '
        'lblExcelExport
        '
        Me.lblExcelExport.Location = New System.Drawing.Point(3, 6)
        Me.lblExcelExport.Name = "lblExcelExport"
        Me.lblExcelExport.Size = New System.Drawing.Size(107, 18)
        Me.lblExcelExport.TabIndex = 1
        Me.lblExcelExport.Text = "Excel herunterladen:"
        '
        'bExcelExport
        '
        Me.bExcelExport.Dock = System.Windows.Forms.DockStyle.Right
        Me.bExcelExport.ImageKey = "XLS.jpg"
        Me.bExcelExport.ImageList = Me.imgButtons
        Me.bExcelExport.Location = New System.Drawing.Point(171, 0)
        Me.bExcelExport.Name = "bExcelExport"
        Me.bExcelExport.Size = New System.Drawing.Size(110, 31)
        Me.bExcelExport.TabIndex = 0
        Me.bExcelExport.Text = "download"
        '
        'lblAutomatisation
        '
        Me.lblAutomatisation.AutoSize = False
        Me.lblAutomatisation.BackColor = System.Drawing.Color.White
        Me.lblAutomatisation.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblAutomatisation.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblAutomatisation.Location = New System.Drawing.Point(0, 0)
        Me.lblAutomatisation.Name = "lblAutomatisation"
        Me.lblAutomatisation.Size = New System.Drawing.Size(281, 25)
        Me.lblAutomatisation.TabIndex = 12
        Me.lblAutomatisation.Text = "Automatisierung:"
        Me.lblAutomatisation.Visible = False
        '
        'panelUntranslatedsNav
        '
        Me.panelUntranslatedsNav.Controls.Add(Me.lblUntranslatedNavInfo)
        Me.panelUntranslatedsNav.Controls.Add(Me.bPreviousUntranslated)
        Me.panelUntranslatedsNav.Controls.Add(Me.bNextUntranslated)
        Me.panelUntranslatedsNav.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.panelUntranslatedsNav.Location = New System.Drawing.Point(0, 184)
        Me.panelUntranslatedsNav.Name = "panelUntranslatedsNav"
        Me.panelUntranslatedsNav.Size = New System.Drawing.Size(281, 24)
        Me.panelUntranslatedsNav.TabIndex = 13
        '
        'lblUntranslatedNavInfo
        '
        Me.lblUntranslatedNavInfo.AutoSize = False
        Me.lblUntranslatedNavInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblUntranslatedNavInfo.Location = New System.Drawing.Point(27, 0)
        Me.lblUntranslatedNavInfo.Name = "lblUntranslatedNavInfo"
        Me.lblUntranslatedNavInfo.Size = New System.Drawing.Size(227, 24)
        Me.lblUntranslatedNavInfo.TabIndex = 2
        Me.lblUntranslatedNavInfo.Text = "$[Index] / $[Total]"
        Me.lblUntranslatedNavInfo.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        '
        'bPreviousUntranslated
        '
        Me.bPreviousUntranslated.Dock = System.Windows.Forms.DockStyle.Left
        Me.bPreviousUntranslated.Location = New System.Drawing.Point(0, 0)
        Me.bPreviousUntranslated.Name = "bPreviousUntranslated"
        Me.bPreviousUntranslated.Size = New System.Drawing.Size(27, 24)
        Me.bPreviousUntranslated.TabIndex = 1
        Me.bPreviousUntranslated.Text = "<"
        '
        'bNextUntranslated
        '
        Me.bNextUntranslated.Dock = System.Windows.Forms.DockStyle.Right
        Me.bNextUntranslated.Location = New System.Drawing.Point(254, 0)
        Me.bNextUntranslated.Name = "bNextUntranslated"
        Me.bNextUntranslated.Size = New System.Drawing.Size(27, 24)
        Me.bNextUntranslated.TabIndex = 0
        Me.bNextUntranslated.Text = ">"
        '
        'wbForm
        '
        Me.wbForm.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.wbForm.Location = New System.Drawing.Point(0, 208)
        Me.wbForm.Name = "wbForm"
        Me.wbForm.Size = New System.Drawing.Size(281, 24)
        Me.wbForm.TabIndex = 7
        Me.wbForm.Visible = False
        Me.wbForm.WaitingIndicators.Add(Me.DotsLineWaitingBarIndicatorElement1)
        Me.wbForm.WaitingSpeed = 80
        Me.wbForm.WaitingStyle = Telerik.WinControls.Enumerations.WaitingBarStyles.DotsLine
        '
        'DotsLineWaitingBarIndicatorElement1
        '
        Me.DotsLineWaitingBarIndicatorElement1.DisabledTextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        Me.DotsLineWaitingBarIndicatorElement1.Name = "DotsLineWaitingBarIndicatorElement1"
        Me.DotsLineWaitingBarIndicatorElement1.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault
        '
        'SplitPanel2
        '
        Me.SplitPanel2.Controls.Add(Me.panelEditors)
        Me.SplitPanel2.Controls.Add(Me.lblInfo)
        Me.SplitPanel2.Controls.Add(Me.bSave)
        Me.SplitPanel2.Location = New System.Drawing.Point(285, 0)
        Me.SplitPanel2.Name = "SplitPanel2"
        '
        '
        '
        Me.SplitPanel2.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.SplitPanel2.Size = New System.Drawing.Size(856, 575)
        Me.SplitPanel2.SizeInfo.AutoSizeScale = New System.Drawing.SizeF(0.2528584!, 0.0!)
        Me.SplitPanel2.SizeInfo.SplitterCorrection = New System.Drawing.Size(176, 0)
        Me.SplitPanel2.TabIndex = 1
        Me.SplitPanel2.TabStop = False
        Me.SplitPanel2.Text = "SplitPanel2"
        '
        'panelEditors
        '
        Me.panelEditors.AutoScroll = True
        Me.panelEditors.Controls.Add(Me.splitLabelSearchAndEdit)
        Me.panelEditors.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelEditors.Location = New System.Drawing.Point(0, 0)
        Me.panelEditors.Name = "panelEditors"
        Me.panelEditors.Size = New System.Drawing.Size(856, 473)
        Me.panelEditors.TabIndex = 6
        CType(Me.panelEditors.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).Width = 0.0!
        '
        'splitLabelSearchAndEdit
        '
        Me.splitLabelSearchAndEdit.Controls.Add(Me.SplitPanel3)
        Me.splitLabelSearchAndEdit.Controls.Add(Me.SplitPanel4)
        Me.splitLabelSearchAndEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitLabelSearchAndEdit.Location = New System.Drawing.Point(0, 0)
        Me.splitLabelSearchAndEdit.Name = "splitLabelSearchAndEdit"
        Me.splitLabelSearchAndEdit.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        '
        '
        Me.splitLabelSearchAndEdit.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.splitLabelSearchAndEdit.Size = New System.Drawing.Size(856, 473)
        Me.splitLabelSearchAndEdit.TabIndex = 6
        Me.splitLabelSearchAndEdit.TabStop = False
        '
        'SplitPanel3
        '
        Me.SplitPanel3.Controls.Add(Me.panelKey)
        Me.SplitPanel3.Location = New System.Drawing.Point(0, 0)
        Me.SplitPanel3.Name = "SplitPanel3"
        '
        '
        '
        Me.SplitPanel3.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.SplitPanel3.Size = New System.Drawing.Size(856, 150)
        Me.SplitPanel3.SizeInfo.AutoSizeScale = New System.Drawing.SizeF(0.0!, -0.1796875!)
        Me.SplitPanel3.SizeInfo.SplitterCorrection = New System.Drawing.Size(0, -92)
        Me.SplitPanel3.TabIndex = 0
        Me.SplitPanel3.TabStop = False
        '
        'panelKey
        '
        Me.panelKey.Controls.Add(Me.splitSearch)
        Me.panelKey.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelKey.Location = New System.Drawing.Point(0, 0)
        Me.panelKey.Name = "panelKey"
        Me.panelKey.Size = New System.Drawing.Size(856, 150)
        Me.panelKey.TabIndex = 5
        CType(Me.panelKey.GetChildAt(0).GetChildAt(1), Telerik.WinControls.Primitives.BorderPrimitive).Width = 0.0!
        '
        'splitSearch
        '
        Me.splitSearch.Controls.Add(Me.SplitPanel5)
        Me.splitSearch.Controls.Add(Me.SplitPanel6)
        Me.splitSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitSearch.Location = New System.Drawing.Point(0, 0)
        Me.splitSearch.Name = "splitSearch"
        '
        '
        '
        Me.splitSearch.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.splitSearch.Size = New System.Drawing.Size(856, 150)
        Me.splitSearch.TabIndex = 6
        Me.splitSearch.TabStop = False
        '
        'SplitPanel5
        '
        Me.SplitPanel5.Controls.Add(Me.tSearchText)
        Me.SplitPanel5.Controls.Add(Me.lblKey)
        Me.SplitPanel5.Location = New System.Drawing.Point(0, 0)
        Me.SplitPanel5.Name = "SplitPanel5"
        '
        '
        '
        Me.SplitPanel5.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.SplitPanel5.Size = New System.Drawing.Size(279, 150)
        Me.SplitPanel5.SizeInfo.AutoSizeScale = New System.Drawing.SizeF(-0.1729475!, 0.0!)
        Me.SplitPanel5.SizeInfo.SplitterCorrection = New System.Drawing.Size(-129, 0)
        Me.SplitPanel5.TabIndex = 0
        Me.SplitPanel5.TabStop = False
        '
        'tSearchText
        '
        Me.tSearchText.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tSearchText.Location = New System.Drawing.Point(60, 0)
        Me.tSearchText.Name = "tSearchText"
        Me.tSearchText.Size = New System.Drawing.Size(219, 150)
        Me.tSearchText.TabIndex = 4
        '
        'lblKey
        '
        Me.lblKey.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblKey.Location = New System.Drawing.Point(0, 0)
        Me.lblKey.Name = "lblKey"
        Me.lblKey.Size = New System.Drawing.Size(60, 150)
        Me.lblKey.TabIndex = 3
        Me.lblKey.Text = "Schluessel:"
        '
        'SplitPanel6
        '
        Me.SplitPanel6.Controls.Add(Me.gvLabels)
        Me.SplitPanel6.Location = New System.Drawing.Point(283, 0)
        Me.SplitPanel6.Name = "SplitPanel6"
        '
        '
        '
        Me.SplitPanel6.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.SplitPanel6.Size = New System.Drawing.Size(573, 150)
        Me.SplitPanel6.SizeInfo.AutoSizeScale = New System.Drawing.SizeF(0.1729475!, 0.0!)
        Me.SplitPanel6.SizeInfo.SplitterCorrection = New System.Drawing.Size(129, 0)
        Me.SplitPanel6.TabIndex = 1
        Me.SplitPanel6.TabStop = False
        '
        'gvLabels
        '
        Me.gvLabels.AutoSizeRows = True
        Me.gvLabels.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvLabels.Location = New System.Drawing.Point(0, 0)
        GridViewTextBoxColumn3.FieldName = "Schluessel"
        GridViewTextBoxColumn3.HeaderText = "Schluessel"
        GridViewTextBoxColumn3.Name = "colSchluessel"
        GridViewTextBoxColumn3.StretchVertically = False
        GridViewTextBoxColumn3.Width = 300
        GridViewTextBoxColumn1.FieldName = "LanguageId"
        GridViewTextBoxColumn1.HeaderText = ""
        GridViewTextBoxColumn1.Name = "colLanguageId"
        GridViewTextBoxColumn1.StretchVertically = False
        GridViewTextBoxColumn1.TextAlignment = System.Drawing.ContentAlignment.MiddleCenter
        GridViewTextBoxColumn2.FieldName = "Wert"
        GridViewTextBoxColumn2.HeaderText = "Sprachtext"
        GridViewTextBoxColumn2.Multiline = True
        GridViewTextBoxColumn2.Name = "colWert"
        GridViewTextBoxColumn2.Width = 450
        Me.gvLabels.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewTextBoxColumn3, GridViewTextBoxColumn1, GridViewTextBoxColumn2})
        Me.gvLabels.MasterTemplate.ShowRowHeaderColumn = False
        Me.gvLabels.MasterTemplate.ViewDefinition = TableViewDefinition1
        Me.gvLabels.Name = "gvLabels"
        Me.gvLabels.ReadOnly = True
        Me.gvLabels.ShowGroupPanel = False
        Me.gvLabels.Size = New System.Drawing.Size(573, 150)
        Me.gvLabels.TabIndex = 5
        '
        'SplitPanel4
        '
        Me.SplitPanel4.Controls.Add(Me.splitEditControlsPerLanguage)
        Me.SplitPanel4.Controls.Add(Me.tSchluessel)
        Me.SplitPanel4.Location = New System.Drawing.Point(0, 154)
        Me.SplitPanel4.Name = "SplitPanel4"
        '
        '
        '
        Me.SplitPanel4.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.SplitPanel4.Size = New System.Drawing.Size(856, 319)
        Me.SplitPanel4.SizeInfo.AutoSizeScale = New System.Drawing.SizeF(0.0!, 0.1796875!)
        Me.SplitPanel4.SizeInfo.SplitterCorrection = New System.Drawing.Size(0, 92)
        Me.SplitPanel4.TabIndex = 1
        Me.SplitPanel4.TabStop = False
        '
        'splitEditControlsPerLanguage
        '
        Me.splitEditControlsPerLanguage.AutoScroll = True
        CType(Me.splitEditControlsPerLanguage, Telerik.WinControls.UI.SplitPanel).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.splitEditControlsPerLanguage.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splitEditControlsPerLanguage.EnableCollapsing = True
        Me.splitEditControlsPerLanguage.Location = New System.Drawing.Point(0, 20)
        Me.splitEditControlsPerLanguage.Name = "splitEditControlsPerLanguage"
        '
        '
        '
        Me.splitEditControlsPerLanguage.RootElement.MinSize = New System.Drawing.Size(0, 0)
        Me.splitEditControlsPerLanguage.Size = New System.Drawing.Size(856, 299)
        Me.splitEditControlsPerLanguage.SplitterWidth = 8
        Me.splitEditControlsPerLanguage.TabIndex = 0
        Me.splitEditControlsPerLanguage.TabStop = False
        Me.splitEditControlsPerLanguage.UseSplitterButtons = True
        '
        'bSave
        '
        Me.bSave.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.bSave.Location = New System.Drawing.Point(0, 532)
        Me.bSave.Name = "bSave"
        Me.bSave.Size = New System.Drawing.Size(856, 43)
        Me.bSave.TabIndex = 7
        Me.bSave.Text = "speichern"
        '
        'tSchluessel
        '
        Me.tSchluessel.Dock = System.Windows.Forms.DockStyle.Top
        Me.tSchluessel.Location = New System.Drawing.Point(0, 0)
        Me.tSchluessel.Name = "tSchluessel"
        Me.tSchluessel.ReadOnly = True
        Me.tSchluessel.Size = New System.Drawing.Size(856, 20)
        Me.tSchluessel.TabIndex = 2
        Me.tSchluessel.Text = "tSchluessel"
        Me.tSchluessel.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'UcLabelsEditor
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.Controls.Add(Me.RadSplitContainer1)
        Me.Controls.Add(Me.stsMain)
        Me.Controls.Add(Me.lblTitle)
        Me.Name = "UcLabelsEditor"
        Me.Size = New System.Drawing.Size(1141, 630)
        CType(Me.lblTitle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.stsMain, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RadSplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RadSplitContainer1.ResumeLayout(False)
        CType(Me.SplitPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitPanel1.ResumeLayout(False)
        Me.SplitPanel1.PerformLayout()
        CType(Me.treeNavigation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.chkFindOnClickControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panelExcel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelExcel.ResumeLayout(False)
        CType(Me.lblExcelStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblAutotranslateTitle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bTranslateAllUntranslateds, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panelExcelImport, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelExcelImport.ResumeLayout(False)
        Me.panelExcelImport.PerformLayout()
        CType(Me.lblExcelImport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bExcelImport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panelExcelExport, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelExcelExport.ResumeLayout(False)
        Me.panelExcelExport.PerformLayout()
        CType(Me.lblExcelExport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bExcelExport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblAutomatisation, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.panelUntranslatedsNav, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelUntranslatedsNav.ResumeLayout(False)
        CType(Me.lblUntranslatedNavInfo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bPreviousUntranslated, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bNextUntranslated, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.wbForm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitPanel2.ResumeLayout(False)
        CType(Me.panelEditors, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelEditors.ResumeLayout(False)
        CType(Me.splitLabelSearchAndEdit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitLabelSearchAndEdit.ResumeLayout(False)
        CType(Me.SplitPanel3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitPanel3.ResumeLayout(False)
        CType(Me.panelKey, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelKey.ResumeLayout(False)
        CType(Me.splitSearch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splitSearch.ResumeLayout(False)
        CType(Me.SplitPanel5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitPanel5.ResumeLayout(False)
        Me.SplitPanel5.PerformLayout()
        CType(Me.tSearchText, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lblKey, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitPanel6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitPanel6.ResumeLayout(False)
        CType(Me.gvLabels.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvLabels, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SplitPanel4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitPanel4.ResumeLayout(False)
        Me.SplitPanel4.PerformLayout()
        CType(Me.splitEditControlsPerLanguage, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bSave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tSchluessel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblTitle As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblStatus As Telerik.WinControls.UI.RadLabelElement
    Friend WithEvents stsMain As Telerik.WinControls.UI.RadStatusStrip
    Friend WithEvents lblInfo As Telerik.WinControls.UI.RadLabel
    Friend WithEvents bRefresh As Telerik.WinControls.UI.RadButtonElement
    Friend WithEvents RadSplitContainer1 As Telerik.WinControls.UI.RadSplitContainer
    Friend WithEvents SplitPanel1 As Telerik.WinControls.UI.SplitPanel
    Friend WithEvents SplitPanel2 As Telerik.WinControls.UI.SplitPanel
    Friend WithEvents treeNavigation As Telerik.WinControls.UI.RadTreeView
    Friend WithEvents panelEditors As Telerik.WinControls.UI.RadPanel
    Friend WithEvents splitLabelSearchAndEdit As Telerik.WinControls.UI.RadSplitContainer
    Friend WithEvents SplitPanel3 As Telerik.WinControls.UI.SplitPanel
    Friend WithEvents panelKey As Telerik.WinControls.UI.RadPanel
    Friend WithEvents splitSearch As Telerik.WinControls.UI.RadSplitContainer
    Friend WithEvents SplitPanel5 As Telerik.WinControls.UI.SplitPanel
    Friend WithEvents tSearchText As Telerik.WinControls.UI.RadTextBox
    Friend WithEvents lblKey As Telerik.WinControls.UI.RadLabel
    Friend WithEvents SplitPanel6 As Telerik.WinControls.UI.SplitPanel
    Friend WithEvents gvLabels As Telerik.WinControls.UI.RadGridView
    Friend WithEvents SplitPanel4 As Telerik.WinControls.UI.SplitPanel
    Friend WithEvents splitEditControlsPerLanguage As Telerik.WinControls.UI.RadSplitContainer
    Friend WithEvents chkFindOnClickControl As Telerik.WinControls.UI.RadCheckBox
    Friend WithEvents ImageListNodes As System.Windows.Forms.ImageList
    Friend WithEvents bSave As Telerik.WinControls.UI.RadButton
    Friend WithEvents panelExcel As Telerik.WinControls.UI.RadPanel
    Friend WithEvents bExcelExport As Telerik.WinControls.UI.RadButton
    Friend WithEvents imgButtons As System.Windows.Forms.ImageList
    Friend WithEvents panelExcelExport As Telerik.WinControls.UI.RadPanel
    Friend WithEvents wbForm As Telerik.WinControls.UI.RadWaitingBar
    Friend WithEvents DotsLineWaitingBarIndicatorElement1 As Telerik.WinControls.UI.DotsLineWaitingBarIndicatorElement
    Friend WithEvents panelExcelImport As Telerik.WinControls.UI.RadPanel
    Friend WithEvents lblExcelImport As Telerik.WinControls.UI.RadLabel
    Friend WithEvents bExcelImport As Telerik.WinControls.UI.RadButton
    Friend WithEvents lblExcelExport As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblExcelStatus As Telerik.WinControls.UI.RadLabel
    Friend WithEvents bTranslateAllUntranslateds As Telerik.WinControls.UI.RadButton
    Friend WithEvents lblAutomatisation As Telerik.WinControls.UI.RadLabel
    Friend WithEvents lblAutotranslateTitle As Telerik.WinControls.UI.RadLabel
    Friend WithEvents panelUntranslatedsNav As Telerik.WinControls.UI.RadPanel
    Friend WithEvents lblUntranslatedNavInfo As Telerik.WinControls.UI.RadLabel
    Friend WithEvents bPreviousUntranslated As Telerik.WinControls.UI.RadButton
    Friend WithEvents bNextUntranslated As Telerik.WinControls.UI.RadButton
    Friend WithEvents tSchluessel As Telerik.WinControls.UI.RadButtonTextBox
End Class
