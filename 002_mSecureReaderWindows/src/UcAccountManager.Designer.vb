<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcAccountManager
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
    Me.lblTitle = New System.Windows.Forms.Label()
    Me.lblStatus = New Telerik.WinControls.UI.RadLabelElement()
    Me.stsMain = New Telerik.WinControls.UI.RadStatusStrip()
    Me.bRefresh = New Telerik.WinControls.UI.RadButtonElement()
    Me.lblInfo = New System.Windows.Forms.Label()
    Me.panelForm = New System.Windows.Forms.Panel()
    Me.panelInfos = New System.Windows.Forms.Panel()
    Me.lblFaxInfo = New System.Windows.Forms.Label()
    Me.lblPhonePrivateInfo = New System.Windows.Forms.Label()
    Me.lblPhoneMobileInfo = New System.Windows.Forms.Label()
    Me.lblPhoneDirectInfo = New System.Windows.Forms.Label()
    Me.lblPhoneInfo = New System.Windows.Forms.Label()
    Me.lblCountryInfo = New System.Windows.Forms.Label()
    Me.lblZipCityInfo = New System.Windows.Forms.Label()
    Me.lblStreetNrInfo = New System.Windows.Forms.Label()
    Me.lblPoBoxInfo = New System.Windows.Forms.Label()
    Me.lblAddOnInfo = New System.Windows.Forms.Label()
    Me.lblPrenameInfo = New System.Windows.Forms.Label()
    Me.lblNameInfo = New System.Windows.Forms.Label()
    Me.lblBusinessTitleInfo = New System.Windows.Forms.Label()
    Me.lblGenderTitleInfo = New System.Windows.Forms.Label()
    Me.lblCompany2Info = New System.Windows.Forms.Label()
    Me.lblCompany1Info = New System.Windows.Forms.Label()
    Me.lblPasswordConfirmInfo = New System.Windows.Forms.Label()
    Me.lblPasswordInfo = New System.Windows.Forms.Label()
    Me.lblEmailInfo = New System.Windows.Forms.Label()
    Me.lblCustomerNrInfo = New System.Windows.Forms.Label()
    Me.panelFields = New System.Windows.Forms.Panel()
    Me.panelFax = New System.Windows.Forms.Panel()
    Me.tFax = New System.Windows.Forms.TextBox()
    Me.lblFax = New System.Windows.Forms.Label()
    Me.panelPhonePrivate = New System.Windows.Forms.Panel()
    Me.tPhonePrivate = New System.Windows.Forms.TextBox()
    Me.lblPhonePrivate = New System.Windows.Forms.Label()
    Me.panelPhoneMobile = New System.Windows.Forms.Panel()
    Me.tPhoneMobile = New System.Windows.Forms.TextBox()
    Me.lblPhoneMobile = New System.Windows.Forms.Label()
    Me.panelPhoneDirect = New System.Windows.Forms.Panel()
    Me.tPhoneDirect = New System.Windows.Forms.TextBox()
    Me.lblPhoneDirect = New System.Windows.Forms.Label()
    Me.panelPhone = New System.Windows.Forms.Panel()
    Me.tPhone = New System.Windows.Forms.TextBox()
    Me.lblPhone = New System.Windows.Forms.Label()
    Me.panelCountry = New System.Windows.Forms.Panel()
    Me.cmbCountry = New System.Windows.Forms.ComboBox()
    Me.lblCountry = New System.Windows.Forms.Label()
    Me.panelZipCity = New System.Windows.Forms.Panel()
    Me.tCity = New System.Windows.Forms.TextBox()
    Me.tZip = New System.Windows.Forms.TextBox()
    Me.lblZipCity = New System.Windows.Forms.Label()
    Me.panelStreetNr = New System.Windows.Forms.Panel()
    Me.tStreet = New System.Windows.Forms.TextBox()
    Me.lblStreetNr = New System.Windows.Forms.Label()
    Me.tNr = New System.Windows.Forms.TextBox()
    Me.panelPoBox = New System.Windows.Forms.Panel()
    Me.tPoBox = New System.Windows.Forms.TextBox()
    Me.lblPoBox = New System.Windows.Forms.Label()
    Me.panelAddOn = New System.Windows.Forms.Panel()
    Me.tAddOn = New System.Windows.Forms.TextBox()
    Me.lblAddOn = New System.Windows.Forms.Label()
    Me.panelPrename = New System.Windows.Forms.Panel()
    Me.tPrename = New System.Windows.Forms.TextBox()
    Me.lblPrename = New System.Windows.Forms.Label()
    Me.panelName = New System.Windows.Forms.Panel()
    Me.tName = New System.Windows.Forms.TextBox()
    Me.lblName = New System.Windows.Forms.Label()
    Me.panelBusinessTitle = New System.Windows.Forms.Panel()
    Me.tBusinessTitle = New System.Windows.Forms.TextBox()
    Me.lblBusinessTitle = New System.Windows.Forms.Label()
    Me.panelGenderTitle = New System.Windows.Forms.Panel()
    Me.cmbGenderTitle = New System.Windows.Forms.ComboBox()
    Me.lblGenderTitle = New System.Windows.Forms.Label()
    Me.panelCompany2 = New System.Windows.Forms.Panel()
    Me.tCompany2 = New System.Windows.Forms.TextBox()
    Me.lblCompany2 = New System.Windows.Forms.Label()
    Me.panelCompany1 = New System.Windows.Forms.Panel()
    Me.tCompany1 = New System.Windows.Forms.TextBox()
    Me.lblCompany1 = New System.Windows.Forms.Label()
    Me.panelPasswordConfirm = New System.Windows.Forms.Panel()
    Me.tPasswordConfirm = New System.Windows.Forms.TextBox()
    Me.lblPasswordConfirm = New System.Windows.Forms.Label()
    Me.panelPassword = New System.Windows.Forms.Panel()
    Me.tPassword = New System.Windows.Forms.TextBox()
    Me.lblPassword = New System.Windows.Forms.Label()
    Me.panelEmail = New System.Windows.Forms.Panel()
    Me.tEmail = New System.Windows.Forms.TextBox()
    Me.lblEmail = New System.Windows.Forms.Label()
    Me.panelKundennummer = New System.Windows.Forms.Panel()
    Me.tCustomerNr = New System.Windows.Forms.TextBox()
    Me.lblCustomerNr = New System.Windows.Forms.Label()
    Me.panelButtons = New System.Windows.Forms.Panel()
    Me.bRegister = New System.Windows.Forms.Button()
    Me.bUpdate = New System.Windows.Forms.Button()
    Me.panelOffline = New System.Windows.Forms.Panel()
    Me.lblOfflineSteps = New System.Windows.Forms.Label()
    Me.bRegisterUpdateOffline = New System.Windows.Forms.Button()
    Me.lblReadyInfo = New System.Windows.Forms.Label()
    Me.lblErrorInfo = New System.Windows.Forms.Label()
    Me.bOpenConnectionConfig = New System.Windows.Forms.Button()
    Me.lblOfflineInfo = New System.Windows.Forms.Label()
    Me.ttMain = New System.Windows.Forms.ToolTip(Me.components)
    Me.ttInfoLabels = New System.Windows.Forms.ToolTip(Me.components)
    CType(Me.stsMain, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.panelForm.SuspendLayout()
    Me.panelInfos.SuspendLayout()
    Me.panelFields.SuspendLayout()
    Me.panelFax.SuspendLayout()
    Me.panelPhonePrivate.SuspendLayout()
    Me.panelPhoneMobile.SuspendLayout()
    Me.panelPhoneDirect.SuspendLayout()
    Me.panelPhone.SuspendLayout()
    Me.panelCountry.SuspendLayout()
    Me.panelZipCity.SuspendLayout()
    Me.panelStreetNr.SuspendLayout()
    Me.panelPoBox.SuspendLayout()
    Me.panelAddOn.SuspendLayout()
    Me.panelPrename.SuspendLayout()
    Me.panelName.SuspendLayout()
    Me.panelBusinessTitle.SuspendLayout()
    Me.panelGenderTitle.SuspendLayout()
    Me.panelCompany2.SuspendLayout()
    Me.panelCompany1.SuspendLayout()
    Me.panelPasswordConfirm.SuspendLayout()
    Me.panelPassword.SuspendLayout()
    Me.panelEmail.SuspendLayout()
    Me.panelKundennummer.SuspendLayout()
    Me.panelButtons.SuspendLayout()
    Me.panelOffline.SuspendLayout()
    Me.SuspendLayout()
    '
    'lblTitle
    '
    Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Top
    Me.lblTitle.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblTitle.ForeColor = System.Drawing.Color.DimGray
    Me.lblTitle.Location = New System.Drawing.Point(0, 0)
    Me.lblTitle.Name = "lblTitle"
    Me.lblTitle.Size = New System.Drawing.Size(1361, 29)
    Me.lblTitle.TabIndex = 0
    Me.lblTitle.Text = "Benutzerdaten verwalten / Registrierung"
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
    Me.stsMain.Location = New System.Drawing.Point(0, 764)
    Me.stsMain.Name = "stsMain"
    Me.stsMain.Size = New System.Drawing.Size(1361, 26)
    Me.stsMain.TabIndex = 1
    Me.stsMain.Visible = False
    '
    'bRefresh
    '
    Me.bRefresh.Alignment = System.Drawing.ContentAlignment.TopLeft
    Me.bRefresh.DisplayStyle = Telerik.WinControls.DisplayStyle.Text
    Me.bRefresh.ImageAlignment = System.Drawing.ContentAlignment.MiddleCenter
    Me.bRefresh.MinSize = New System.Drawing.Size(18, 0)
    Me.bRefresh.Name = "bRefresh"
    Me.stsMain.SetSpring(Me.bRefresh, False)
    Me.bRefresh.StretchHorizontally = True
    Me.bRefresh.Text = ""
    '
    'lblInfo
    '
    Me.lblInfo.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.lblInfo.Location = New System.Drawing.Point(0, 672)
    Me.lblInfo.Name = "lblInfo"
    Me.lblInfo.Size = New System.Drawing.Size(1361, 57)
    Me.lblInfo.TabIndex = 2
    Me.lblInfo.Text = "lblInfo"
    Me.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    Me.lblInfo.Visible = False
    '
    'panelForm
    '
    Me.panelForm.AutoScroll = True
    Me.panelForm.Controls.Add(Me.panelInfos)
    Me.panelForm.Controls.Add(Me.panelFields)
    Me.panelForm.Dock = System.Windows.Forms.DockStyle.Fill
    Me.panelForm.Location = New System.Drawing.Point(0, 29)
    Me.panelForm.Name = "panelForm"
    Me.panelForm.Size = New System.Drawing.Size(865, 643)
    Me.panelForm.TabIndex = 3
    '
    'panelInfos
    '
    Me.panelInfos.Controls.Add(Me.lblFaxInfo)
    Me.panelInfos.Controls.Add(Me.lblPhonePrivateInfo)
    Me.panelInfos.Controls.Add(Me.lblPhoneMobileInfo)
    Me.panelInfos.Controls.Add(Me.lblPhoneDirectInfo)
    Me.panelInfos.Controls.Add(Me.lblPhoneInfo)
    Me.panelInfos.Controls.Add(Me.lblCountryInfo)
    Me.panelInfos.Controls.Add(Me.lblZipCityInfo)
    Me.panelInfos.Controls.Add(Me.lblStreetNrInfo)
    Me.panelInfos.Controls.Add(Me.lblPoBoxInfo)
    Me.panelInfos.Controls.Add(Me.lblAddOnInfo)
    Me.panelInfos.Controls.Add(Me.lblPrenameInfo)
    Me.panelInfos.Controls.Add(Me.lblNameInfo)
    Me.panelInfos.Controls.Add(Me.lblBusinessTitleInfo)
    Me.panelInfos.Controls.Add(Me.lblGenderTitleInfo)
    Me.panelInfos.Controls.Add(Me.lblCompany2Info)
    Me.panelInfos.Controls.Add(Me.lblCompany1Info)
    Me.panelInfos.Controls.Add(Me.lblPasswordConfirmInfo)
    Me.panelInfos.Controls.Add(Me.lblPasswordInfo)
    Me.panelInfos.Controls.Add(Me.lblEmailInfo)
    Me.panelInfos.Controls.Add(Me.lblCustomerNrInfo)
    Me.panelInfos.Location = New System.Drawing.Point(364, 0)
    Me.panelInfos.Name = "panelInfos"
    Me.panelInfos.Size = New System.Drawing.Size(503, 543)
    Me.panelInfos.TabIndex = 7
    '
    'lblFaxInfo
    '
    Me.lblFaxInfo.Dock = System.Windows.Forms.DockStyle.Top
    Me.lblFaxInfo.Location = New System.Drawing.Point(0, 539)
    Me.lblFaxInfo.Name = "lblFaxInfo"
    Me.lblFaxInfo.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.lblFaxInfo.Size = New System.Drawing.Size(503, 23)
    Me.lblFaxInfo.TabIndex = 3
    Me.lblFaxInfo.Text = "lblFaxInfo"
    '
    'lblPhonePrivateInfo
    '
    Me.lblPhonePrivateInfo.Dock = System.Windows.Forms.DockStyle.Top
    Me.lblPhonePrivateInfo.Location = New System.Drawing.Point(0, 516)
    Me.lblPhonePrivateInfo.Name = "lblPhonePrivateInfo"
    Me.lblPhonePrivateInfo.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.lblPhonePrivateInfo.Size = New System.Drawing.Size(503, 23)
    Me.lblPhonePrivateInfo.TabIndex = 3
    Me.lblPhonePrivateInfo.Text = "lblPhonePrivateInfo"
    '
    'lblPhoneMobileInfo
    '
    Me.lblPhoneMobileInfo.Dock = System.Windows.Forms.DockStyle.Top
    Me.lblPhoneMobileInfo.Location = New System.Drawing.Point(0, 493)
    Me.lblPhoneMobileInfo.Name = "lblPhoneMobileInfo"
    Me.lblPhoneMobileInfo.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.lblPhoneMobileInfo.Size = New System.Drawing.Size(503, 23)
    Me.lblPhoneMobileInfo.TabIndex = 3
    Me.lblPhoneMobileInfo.Text = "lblPhoneMobileInfo"
    '
    'lblPhoneDirectInfo
    '
    Me.lblPhoneDirectInfo.Dock = System.Windows.Forms.DockStyle.Top
    Me.lblPhoneDirectInfo.Location = New System.Drawing.Point(0, 470)
    Me.lblPhoneDirectInfo.Name = "lblPhoneDirectInfo"
    Me.lblPhoneDirectInfo.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.lblPhoneDirectInfo.Size = New System.Drawing.Size(503, 23)
    Me.lblPhoneDirectInfo.TabIndex = 3
    Me.lblPhoneDirectInfo.Text = "lblPhoneDirectInfo"
    '
    'lblPhoneInfo
    '
    Me.lblPhoneInfo.Dock = System.Windows.Forms.DockStyle.Top
    Me.lblPhoneInfo.Location = New System.Drawing.Point(0, 447)
    Me.lblPhoneInfo.Name = "lblPhoneInfo"
    Me.lblPhoneInfo.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.lblPhoneInfo.Size = New System.Drawing.Size(503, 23)
    Me.lblPhoneInfo.TabIndex = 3
    Me.lblPhoneInfo.Text = "lblPhoneInfo"
    '
    'lblCountryInfo
    '
    Me.lblCountryInfo.Dock = System.Windows.Forms.DockStyle.Top
    Me.lblCountryInfo.Location = New System.Drawing.Point(0, 407)
    Me.lblCountryInfo.Name = "lblCountryInfo"
    Me.lblCountryInfo.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.lblCountryInfo.Size = New System.Drawing.Size(503, 40)
    Me.lblCountryInfo.TabIndex = 17
    Me.lblCountryInfo.Text = "lblCountryInfo"
    '
    'lblZipCityInfo
    '
    Me.lblZipCityInfo.Dock = System.Windows.Forms.DockStyle.Top
    Me.lblZipCityInfo.Location = New System.Drawing.Point(0, 383)
    Me.lblZipCityInfo.Name = "lblZipCityInfo"
    Me.lblZipCityInfo.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.lblZipCityInfo.Size = New System.Drawing.Size(503, 24)
    Me.lblZipCityInfo.TabIndex = 3
    Me.lblZipCityInfo.Text = "lblZipCityInfo"
    '
    'lblStreetNrInfo
    '
    Me.lblStreetNrInfo.Dock = System.Windows.Forms.DockStyle.Top
    Me.lblStreetNrInfo.Location = New System.Drawing.Point(0, 360)
    Me.lblStreetNrInfo.Name = "lblStreetNrInfo"
    Me.lblStreetNrInfo.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.lblStreetNrInfo.Size = New System.Drawing.Size(503, 23)
    Me.lblStreetNrInfo.TabIndex = 3
    Me.lblStreetNrInfo.Text = "lblStreetNrInfo"
    '
    'lblPoBoxInfo
    '
    Me.lblPoBoxInfo.Dock = System.Windows.Forms.DockStyle.Top
    Me.lblPoBoxInfo.Location = New System.Drawing.Point(0, 337)
    Me.lblPoBoxInfo.Name = "lblPoBoxInfo"
    Me.lblPoBoxInfo.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.lblPoBoxInfo.Size = New System.Drawing.Size(503, 23)
    Me.lblPoBoxInfo.TabIndex = 3
    Me.lblPoBoxInfo.Text = "lblPoBoxInfo"
    '
    'lblAddOnInfo
    '
    Me.lblAddOnInfo.Dock = System.Windows.Forms.DockStyle.Top
    Me.lblAddOnInfo.Location = New System.Drawing.Point(0, 277)
    Me.lblAddOnInfo.Name = "lblAddOnInfo"
    Me.lblAddOnInfo.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.lblAddOnInfo.Size = New System.Drawing.Size(503, 60)
    Me.lblAddOnInfo.TabIndex = 3
    Me.lblAddOnInfo.Text = "lblAddOnInfo"
    '
    'lblPrenameInfo
    '
    Me.lblPrenameInfo.Dock = System.Windows.Forms.DockStyle.Top
    Me.lblPrenameInfo.Location = New System.Drawing.Point(0, 254)
    Me.lblPrenameInfo.Name = "lblPrenameInfo"
    Me.lblPrenameInfo.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.lblPrenameInfo.Size = New System.Drawing.Size(503, 23)
    Me.lblPrenameInfo.TabIndex = 3
    Me.lblPrenameInfo.Text = "lblPrenameInfo"
    '
    'lblNameInfo
    '
    Me.lblNameInfo.Dock = System.Windows.Forms.DockStyle.Top
    Me.lblNameInfo.Location = New System.Drawing.Point(0, 231)
    Me.lblNameInfo.Name = "lblNameInfo"
    Me.lblNameInfo.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.lblNameInfo.Size = New System.Drawing.Size(503, 23)
    Me.lblNameInfo.TabIndex = 3
    Me.lblNameInfo.Text = "lblNameInfo"
    '
    'lblBusinessTitleInfo
    '
    Me.lblBusinessTitleInfo.Dock = System.Windows.Forms.DockStyle.Top
    Me.lblBusinessTitleInfo.Location = New System.Drawing.Point(0, 208)
    Me.lblBusinessTitleInfo.Name = "lblBusinessTitleInfo"
    Me.lblBusinessTitleInfo.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.lblBusinessTitleInfo.Size = New System.Drawing.Size(503, 23)
    Me.lblBusinessTitleInfo.TabIndex = 3
    Me.lblBusinessTitleInfo.Text = "lblBusinessTitleInfo"
    '
    'lblGenderTitleInfo
    '
    Me.lblGenderTitleInfo.Dock = System.Windows.Forms.DockStyle.Top
    Me.lblGenderTitleInfo.Location = New System.Drawing.Point(0, 185)
    Me.lblGenderTitleInfo.Name = "lblGenderTitleInfo"
    Me.lblGenderTitleInfo.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.lblGenderTitleInfo.Size = New System.Drawing.Size(503, 23)
    Me.lblGenderTitleInfo.TabIndex = 3
    Me.lblGenderTitleInfo.Text = "lblGenderTitleInfo"
    '
    'lblCompany2Info
    '
    Me.lblCompany2Info.Dock = System.Windows.Forms.DockStyle.Top
    Me.lblCompany2Info.Location = New System.Drawing.Point(0, 162)
    Me.lblCompany2Info.Name = "lblCompany2Info"
    Me.lblCompany2Info.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.lblCompany2Info.Size = New System.Drawing.Size(503, 23)
    Me.lblCompany2Info.TabIndex = 3
    Me.lblCompany2Info.Text = "lblCompany2Info"
    '
    'lblCompany1Info
    '
    Me.lblCompany1Info.Dock = System.Windows.Forms.DockStyle.Top
    Me.lblCompany1Info.Location = New System.Drawing.Point(0, 139)
    Me.lblCompany1Info.Name = "lblCompany1Info"
    Me.lblCompany1Info.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.lblCompany1Info.Size = New System.Drawing.Size(503, 23)
    Me.lblCompany1Info.TabIndex = 3
    Me.lblCompany1Info.Text = "lblCompany1Info"
    '
    'lblPasswordConfirmInfo
    '
    Me.lblPasswordConfirmInfo.Dock = System.Windows.Forms.DockStyle.Top
    Me.lblPasswordConfirmInfo.Location = New System.Drawing.Point(0, 99)
    Me.lblPasswordConfirmInfo.Name = "lblPasswordConfirmInfo"
    Me.lblPasswordConfirmInfo.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.lblPasswordConfirmInfo.Size = New System.Drawing.Size(503, 40)
    Me.lblPasswordConfirmInfo.TabIndex = 3
    Me.lblPasswordConfirmInfo.Text = "lblPasswordConfirmInfo"
    '
    'lblPasswordInfo
    '
    Me.lblPasswordInfo.Dock = System.Windows.Forms.DockStyle.Top
    Me.lblPasswordInfo.Location = New System.Drawing.Point(0, 76)
    Me.lblPasswordInfo.Name = "lblPasswordInfo"
    Me.lblPasswordInfo.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.lblPasswordInfo.Size = New System.Drawing.Size(503, 23)
    Me.lblPasswordInfo.TabIndex = 3
    Me.lblPasswordInfo.Text = "lblPasswordInfo"
    '
    'lblEmailInfo
    '
    Me.lblEmailInfo.Dock = System.Windows.Forms.DockStyle.Top
    Me.lblEmailInfo.Location = New System.Drawing.Point(0, 53)
    Me.lblEmailInfo.Name = "lblEmailInfo"
    Me.lblEmailInfo.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.lblEmailInfo.Size = New System.Drawing.Size(503, 23)
    Me.lblEmailInfo.TabIndex = 3
    Me.lblEmailInfo.Text = "Bei Änderungen der Email-Adresse wird deren Gültigkeit überprüft."
    '
    'lblCustomerNrInfo
    '
    Me.lblCustomerNrInfo.Dock = System.Windows.Forms.DockStyle.Top
    Me.lblCustomerNrInfo.Location = New System.Drawing.Point(0, 0)
    Me.lblCustomerNrInfo.Name = "lblCustomerNrInfo"
    Me.lblCustomerNrInfo.Padding = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.lblCustomerNrInfo.Size = New System.Drawing.Size(503, 53)
    Me.lblCustomerNrInfo.TabIndex = 3
    Me.lblCustomerNrInfo.Text = "Mitglieder können Ihre Benutzerdaten nicht selbst ändern! Als Mitglied melden Sie" & _
    " Ihre Änderungen bitte per Email an $[Provider.Email]."
    '
    'panelFields
    '
    Me.panelFields.Controls.Add(Me.panelFax)
    Me.panelFields.Controls.Add(Me.panelPhonePrivate)
    Me.panelFields.Controls.Add(Me.panelPhoneMobile)
    Me.panelFields.Controls.Add(Me.panelPhoneDirect)
    Me.panelFields.Controls.Add(Me.panelPhone)
    Me.panelFields.Controls.Add(Me.panelCountry)
    Me.panelFields.Controls.Add(Me.panelZipCity)
    Me.panelFields.Controls.Add(Me.panelStreetNr)
    Me.panelFields.Controls.Add(Me.panelPoBox)
    Me.panelFields.Controls.Add(Me.panelAddOn)
    Me.panelFields.Controls.Add(Me.panelPrename)
    Me.panelFields.Controls.Add(Me.panelName)
    Me.panelFields.Controls.Add(Me.panelBusinessTitle)
    Me.panelFields.Controls.Add(Me.panelGenderTitle)
    Me.panelFields.Controls.Add(Me.panelCompany2)
    Me.panelFields.Controls.Add(Me.panelCompany1)
    Me.panelFields.Controls.Add(Me.panelPasswordConfirm)
    Me.panelFields.Controls.Add(Me.panelPassword)
    Me.panelFields.Controls.Add(Me.panelEmail)
    Me.panelFields.Controls.Add(Me.panelKundennummer)
    Me.panelFields.Dock = System.Windows.Forms.DockStyle.Left
    Me.panelFields.Location = New System.Drawing.Point(0, 0)
    Me.panelFields.Name = "panelFields"
    Me.panelFields.Size = New System.Drawing.Size(362, 626)
    Me.panelFields.TabIndex = 6
    '
    'panelFax
    '
    Me.panelFax.Controls.Add(Me.tFax)
    Me.panelFax.Controls.Add(Me.lblFax)
    Me.panelFax.Dock = System.Windows.Forms.DockStyle.Top
    Me.panelFax.Location = New System.Drawing.Point(0, 542)
    Me.panelFax.Name = "panelFax"
    Me.panelFax.Size = New System.Drawing.Size(362, 23)
    Me.panelFax.TabIndex = 20
    '
    'tFax
    '
    Me.tFax.Dock = System.Windows.Forms.DockStyle.Fill
    Me.tFax.Location = New System.Drawing.Point(150, 0)
    Me.tFax.Name = "tFax"
    Me.tFax.Size = New System.Drawing.Size(212, 23)
    Me.tFax.TabIndex = 22
    '
    'lblFax
    '
    Me.lblFax.Dock = System.Windows.Forms.DockStyle.Left
    Me.lblFax.Location = New System.Drawing.Point(0, 0)
    Me.lblFax.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
    Me.lblFax.Name = "lblFax"
    Me.lblFax.Size = New System.Drawing.Size(150, 23)
    Me.lblFax.TabIndex = 0
    Me.lblFax.Text = "Fax"
    '
    'panelPhonePrivate
    '
    Me.panelPhonePrivate.Controls.Add(Me.tPhonePrivate)
    Me.panelPhonePrivate.Controls.Add(Me.lblPhonePrivate)
    Me.panelPhonePrivate.Dock = System.Windows.Forms.DockStyle.Top
    Me.panelPhonePrivate.Location = New System.Drawing.Point(0, 519)
    Me.panelPhonePrivate.Name = "panelPhonePrivate"
    Me.panelPhonePrivate.Size = New System.Drawing.Size(362, 23)
    Me.panelPhonePrivate.TabIndex = 19
    '
    'tPhonePrivate
    '
    Me.tPhonePrivate.Dock = System.Windows.Forms.DockStyle.Fill
    Me.tPhonePrivate.Location = New System.Drawing.Point(150, 0)
    Me.tPhonePrivate.Name = "tPhonePrivate"
    Me.tPhonePrivate.Size = New System.Drawing.Size(212, 23)
    Me.tPhonePrivate.TabIndex = 21
    '
    'lblPhonePrivate
    '
    Me.lblPhonePrivate.Dock = System.Windows.Forms.DockStyle.Left
    Me.lblPhonePrivate.Location = New System.Drawing.Point(0, 0)
    Me.lblPhonePrivate.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
    Me.lblPhonePrivate.Name = "lblPhonePrivate"
    Me.lblPhonePrivate.Size = New System.Drawing.Size(150, 23)
    Me.lblPhonePrivate.TabIndex = 0
    Me.lblPhonePrivate.Text = "Telefon Privat"
    '
    'panelPhoneMobile
    '
    Me.panelPhoneMobile.Controls.Add(Me.tPhoneMobile)
    Me.panelPhoneMobile.Controls.Add(Me.lblPhoneMobile)
    Me.panelPhoneMobile.Dock = System.Windows.Forms.DockStyle.Top
    Me.panelPhoneMobile.Location = New System.Drawing.Point(0, 496)
    Me.panelPhoneMobile.Name = "panelPhoneMobile"
    Me.panelPhoneMobile.Size = New System.Drawing.Size(362, 23)
    Me.panelPhoneMobile.TabIndex = 18
    '
    'tPhoneMobile
    '
    Me.tPhoneMobile.Dock = System.Windows.Forms.DockStyle.Fill
    Me.tPhoneMobile.Location = New System.Drawing.Point(150, 0)
    Me.tPhoneMobile.Name = "tPhoneMobile"
    Me.tPhoneMobile.Size = New System.Drawing.Size(212, 23)
    Me.tPhoneMobile.TabIndex = 20
    '
    'lblPhoneMobile
    '
    Me.lblPhoneMobile.Dock = System.Windows.Forms.DockStyle.Left
    Me.lblPhoneMobile.Location = New System.Drawing.Point(0, 0)
    Me.lblPhoneMobile.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
    Me.lblPhoneMobile.Name = "lblPhoneMobile"
    Me.lblPhoneMobile.Size = New System.Drawing.Size(150, 23)
    Me.lblPhoneMobile.TabIndex = 0
    Me.lblPhoneMobile.Text = "Telefon Mobil"
    '
    'panelPhoneDirect
    '
    Me.panelPhoneDirect.Controls.Add(Me.tPhoneDirect)
    Me.panelPhoneDirect.Controls.Add(Me.lblPhoneDirect)
    Me.panelPhoneDirect.Dock = System.Windows.Forms.DockStyle.Top
    Me.panelPhoneDirect.Location = New System.Drawing.Point(0, 473)
    Me.panelPhoneDirect.Name = "panelPhoneDirect"
    Me.panelPhoneDirect.Size = New System.Drawing.Size(362, 23)
    Me.panelPhoneDirect.TabIndex = 17
    '
    'tPhoneDirect
    '
    Me.tPhoneDirect.Dock = System.Windows.Forms.DockStyle.Fill
    Me.tPhoneDirect.Location = New System.Drawing.Point(150, 0)
    Me.tPhoneDirect.Name = "tPhoneDirect"
    Me.tPhoneDirect.Size = New System.Drawing.Size(212, 23)
    Me.tPhoneDirect.TabIndex = 19
    '
    'lblPhoneDirect
    '
    Me.lblPhoneDirect.Dock = System.Windows.Forms.DockStyle.Left
    Me.lblPhoneDirect.Location = New System.Drawing.Point(0, 0)
    Me.lblPhoneDirect.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
    Me.lblPhoneDirect.Name = "lblPhoneDirect"
    Me.lblPhoneDirect.Size = New System.Drawing.Size(150, 23)
    Me.lblPhoneDirect.TabIndex = 0
    Me.lblPhoneDirect.Text = "Telefon Direkt"
    '
    'panelPhone
    '
    Me.panelPhone.Controls.Add(Me.tPhone)
    Me.panelPhone.Controls.Add(Me.lblPhone)
    Me.panelPhone.Dock = System.Windows.Forms.DockStyle.Top
    Me.panelPhone.Location = New System.Drawing.Point(0, 450)
    Me.panelPhone.Name = "panelPhone"
    Me.panelPhone.Size = New System.Drawing.Size(362, 23)
    Me.panelPhone.TabIndex = 16
    '
    'tPhone
    '
    Me.tPhone.Dock = System.Windows.Forms.DockStyle.Fill
    Me.tPhone.Location = New System.Drawing.Point(150, 0)
    Me.tPhone.Name = "tPhone"
    Me.tPhone.Size = New System.Drawing.Size(212, 23)
    Me.tPhone.TabIndex = 18
    '
    'lblPhone
    '
    Me.lblPhone.Dock = System.Windows.Forms.DockStyle.Left
    Me.lblPhone.Location = New System.Drawing.Point(0, 0)
    Me.lblPhone.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
    Me.lblPhone.Name = "lblPhone"
    Me.lblPhone.Size = New System.Drawing.Size(150, 23)
    Me.lblPhone.TabIndex = 0
    Me.lblPhone.Text = "Telefon"
    '
    'panelCountry
    '
    Me.panelCountry.Controls.Add(Me.cmbCountry)
    Me.panelCountry.Controls.Add(Me.lblCountry)
    Me.panelCountry.Dock = System.Windows.Forms.DockStyle.Top
    Me.panelCountry.Location = New System.Drawing.Point(0, 410)
    Me.panelCountry.Name = "panelCountry"
    Me.panelCountry.Size = New System.Drawing.Size(362, 40)
    Me.panelCountry.TabIndex = 15
    '
    'cmbCountry
    '
    Me.cmbCountry.DisplayMember = "Bezeichnung"
    Me.cmbCountry.Dock = System.Windows.Forms.DockStyle.Fill
    Me.cmbCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cmbCountry.Location = New System.Drawing.Point(150, 0)
    Me.cmbCountry.Name = "cmbCountry"
    Me.cmbCountry.Size = New System.Drawing.Size(212, 23)
    Me.cmbCountry.TabIndex = 17
    Me.cmbCountry.ValueMember = "Code"
    '
    'lblCountry
    '
    Me.lblCountry.Dock = System.Windows.Forms.DockStyle.Left
    Me.lblCountry.Location = New System.Drawing.Point(0, 0)
    Me.lblCountry.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
    Me.lblCountry.Name = "lblCountry"
    Me.lblCountry.Size = New System.Drawing.Size(150, 40)
    Me.lblCountry.TabIndex = 0
    Me.lblCountry.Text = "Land"
    '
    'panelZipCity
    '
    Me.panelZipCity.Controls.Add(Me.tCity)
    Me.panelZipCity.Controls.Add(Me.tZip)
    Me.panelZipCity.Controls.Add(Me.lblZipCity)
    Me.panelZipCity.Dock = System.Windows.Forms.DockStyle.Top
    Me.panelZipCity.Location = New System.Drawing.Point(0, 386)
    Me.panelZipCity.Name = "panelZipCity"
    Me.panelZipCity.Size = New System.Drawing.Size(362, 24)
    Me.panelZipCity.TabIndex = 14
    '
    'tCity
    '
    Me.tCity.Dock = System.Windows.Forms.DockStyle.Fill
    Me.tCity.Location = New System.Drawing.Point(210, 0)
    Me.tCity.Name = "tCity"
    Me.tCity.Size = New System.Drawing.Size(152, 23)
    Me.tCity.TabIndex = 16
    '
    'tZip
    '
    Me.tZip.Dock = System.Windows.Forms.DockStyle.Left
    Me.tZip.Location = New System.Drawing.Point(150, 0)
    Me.tZip.Name = "tZip"
    Me.tZip.Size = New System.Drawing.Size(60, 23)
    Me.tZip.TabIndex = 15
    '
    'lblZipCity
    '
    Me.lblZipCity.Dock = System.Windows.Forms.DockStyle.Left
    Me.lblZipCity.Location = New System.Drawing.Point(0, 0)
    Me.lblZipCity.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
    Me.lblZipCity.Name = "lblZipCity"
    Me.lblZipCity.Size = New System.Drawing.Size(150, 24)
    Me.lblZipCity.TabIndex = 0
    Me.lblZipCity.Text = "PLZ + Ort *"
    '
    'panelStreetNr
    '
    Me.panelStreetNr.Controls.Add(Me.tStreet)
    Me.panelStreetNr.Controls.Add(Me.lblStreetNr)
    Me.panelStreetNr.Controls.Add(Me.tNr)
    Me.panelStreetNr.Dock = System.Windows.Forms.DockStyle.Top
    Me.panelStreetNr.Location = New System.Drawing.Point(0, 363)
    Me.panelStreetNr.Name = "panelStreetNr"
    Me.panelStreetNr.Size = New System.Drawing.Size(362, 23)
    Me.panelStreetNr.TabIndex = 13
    '
    'tStreet
    '
    Me.tStreet.Dock = System.Windows.Forms.DockStyle.Fill
    Me.tStreet.Location = New System.Drawing.Point(150, 0)
    Me.tStreet.Name = "tStreet"
    Me.tStreet.Size = New System.Drawing.Size(161, 23)
    Me.tStreet.TabIndex = 13
    '
    'lblStreetNr
    '
    Me.lblStreetNr.Dock = System.Windows.Forms.DockStyle.Left
    Me.lblStreetNr.Location = New System.Drawing.Point(0, 0)
    Me.lblStreetNr.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
    Me.lblStreetNr.Name = "lblStreetNr"
    Me.lblStreetNr.Size = New System.Drawing.Size(150, 23)
    Me.lblStreetNr.TabIndex = 0
    Me.lblStreetNr.Text = "Strasse + Nr. *"
    '
    'tNr
    '
    Me.tNr.Dock = System.Windows.Forms.DockStyle.Right
    Me.tNr.Location = New System.Drawing.Point(311, 0)
    Me.tNr.Name = "tNr"
    Me.tNr.Size = New System.Drawing.Size(51, 23)
    Me.tNr.TabIndex = 14
    '
    'panelPoBox
    '
    Me.panelPoBox.Controls.Add(Me.tPoBox)
    Me.panelPoBox.Controls.Add(Me.lblPoBox)
    Me.panelPoBox.Dock = System.Windows.Forms.DockStyle.Top
    Me.panelPoBox.Location = New System.Drawing.Point(0, 340)
    Me.panelPoBox.Name = "panelPoBox"
    Me.panelPoBox.Size = New System.Drawing.Size(362, 23)
    Me.panelPoBox.TabIndex = 12
    '
    'tPoBox
    '
    Me.tPoBox.Dock = System.Windows.Forms.DockStyle.Fill
    Me.tPoBox.Location = New System.Drawing.Point(150, 0)
    Me.tPoBox.Name = "tPoBox"
    Me.tPoBox.Size = New System.Drawing.Size(212, 23)
    Me.tPoBox.TabIndex = 12
    '
    'lblPoBox
    '
    Me.lblPoBox.Dock = System.Windows.Forms.DockStyle.Left
    Me.lblPoBox.Location = New System.Drawing.Point(0, 0)
    Me.lblPoBox.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
    Me.lblPoBox.Name = "lblPoBox"
    Me.lblPoBox.Size = New System.Drawing.Size(150, 23)
    Me.lblPoBox.TabIndex = 0
    Me.lblPoBox.Text = "Postfach"
    '
    'panelAddOn
    '
    Me.panelAddOn.Controls.Add(Me.tAddOn)
    Me.panelAddOn.Controls.Add(Me.lblAddOn)
    Me.panelAddOn.Dock = System.Windows.Forms.DockStyle.Top
    Me.panelAddOn.Location = New System.Drawing.Point(0, 277)
    Me.panelAddOn.Name = "panelAddOn"
    Me.panelAddOn.Size = New System.Drawing.Size(362, 63)
    Me.panelAddOn.TabIndex = 11
    '
    'tAddOn
    '
    Me.tAddOn.AcceptsReturn = True
    Me.tAddOn.Dock = System.Windows.Forms.DockStyle.Fill
    Me.tAddOn.Location = New System.Drawing.Point(150, 0)
    Me.tAddOn.Multiline = True
    Me.tAddOn.Name = "tAddOn"
    Me.tAddOn.Size = New System.Drawing.Size(212, 63)
    Me.tAddOn.TabIndex = 11
    '
    'lblAddOn
    '
    Me.lblAddOn.Dock = System.Windows.Forms.DockStyle.Left
    Me.lblAddOn.Location = New System.Drawing.Point(0, 0)
    Me.lblAddOn.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
    Me.lblAddOn.Name = "lblAddOn"
    Me.lblAddOn.Size = New System.Drawing.Size(150, 63)
    Me.lblAddOn.TabIndex = 0
    Me.lblAddOn.Text = "Zusatz"
    '
    'panelPrename
    '
    Me.panelPrename.Controls.Add(Me.tPrename)
    Me.panelPrename.Controls.Add(Me.lblPrename)
    Me.panelPrename.Dock = System.Windows.Forms.DockStyle.Top
    Me.panelPrename.Location = New System.Drawing.Point(0, 254)
    Me.panelPrename.Name = "panelPrename"
    Me.panelPrename.Size = New System.Drawing.Size(362, 23)
    Me.panelPrename.TabIndex = 10
    '
    'tPrename
    '
    Me.tPrename.Dock = System.Windows.Forms.DockStyle.Fill
    Me.tPrename.Location = New System.Drawing.Point(150, 0)
    Me.tPrename.Name = "tPrename"
    Me.tPrename.Size = New System.Drawing.Size(212, 23)
    Me.tPrename.TabIndex = 10
    '
    'lblPrename
    '
    Me.lblPrename.Dock = System.Windows.Forms.DockStyle.Left
    Me.lblPrename.Location = New System.Drawing.Point(0, 0)
    Me.lblPrename.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
    Me.lblPrename.Name = "lblPrename"
    Me.lblPrename.Size = New System.Drawing.Size(150, 23)
    Me.lblPrename.TabIndex = 0
    Me.lblPrename.Text = "Vorname *"
    '
    'panelName
    '
    Me.panelName.Controls.Add(Me.tName)
    Me.panelName.Controls.Add(Me.lblName)
    Me.panelName.Dock = System.Windows.Forms.DockStyle.Top
    Me.panelName.Location = New System.Drawing.Point(0, 231)
    Me.panelName.Name = "panelName"
    Me.panelName.Size = New System.Drawing.Size(362, 23)
    Me.panelName.TabIndex = 9
    '
    'tName
    '
    Me.tName.Dock = System.Windows.Forms.DockStyle.Fill
    Me.tName.Location = New System.Drawing.Point(150, 0)
    Me.tName.Name = "tName"
    Me.tName.Size = New System.Drawing.Size(212, 23)
    Me.tName.TabIndex = 9
    '
    'lblName
    '
    Me.lblName.Dock = System.Windows.Forms.DockStyle.Left
    Me.lblName.Location = New System.Drawing.Point(0, 0)
    Me.lblName.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
    Me.lblName.Name = "lblName"
    Me.lblName.Size = New System.Drawing.Size(150, 23)
    Me.lblName.TabIndex = 0
    Me.lblName.Text = "Name *"
    '
    'panelBusinessTitle
    '
    Me.panelBusinessTitle.Controls.Add(Me.tBusinessTitle)
    Me.panelBusinessTitle.Controls.Add(Me.lblBusinessTitle)
    Me.panelBusinessTitle.Dock = System.Windows.Forms.DockStyle.Top
    Me.panelBusinessTitle.Location = New System.Drawing.Point(0, 208)
    Me.panelBusinessTitle.Name = "panelBusinessTitle"
    Me.panelBusinessTitle.Size = New System.Drawing.Size(362, 23)
    Me.panelBusinessTitle.TabIndex = 8
    '
    'tBusinessTitle
    '
    Me.tBusinessTitle.Dock = System.Windows.Forms.DockStyle.Fill
    Me.tBusinessTitle.Location = New System.Drawing.Point(150, 0)
    Me.tBusinessTitle.Name = "tBusinessTitle"
    Me.tBusinessTitle.Size = New System.Drawing.Size(212, 23)
    Me.tBusinessTitle.TabIndex = 8
    '
    'lblBusinessTitle
    '
    Me.lblBusinessTitle.Dock = System.Windows.Forms.DockStyle.Left
    Me.lblBusinessTitle.Location = New System.Drawing.Point(0, 0)
    Me.lblBusinessTitle.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
    Me.lblBusinessTitle.Name = "lblBusinessTitle"
    Me.lblBusinessTitle.Size = New System.Drawing.Size(150, 23)
    Me.lblBusinessTitle.TabIndex = 0
    Me.lblBusinessTitle.Text = "Berufstitel"
    '
    'panelGenderTitle
    '
    Me.panelGenderTitle.Controls.Add(Me.cmbGenderTitle)
    Me.panelGenderTitle.Controls.Add(Me.lblGenderTitle)
    Me.panelGenderTitle.Dock = System.Windows.Forms.DockStyle.Top
    Me.panelGenderTitle.Location = New System.Drawing.Point(0, 185)
    Me.panelGenderTitle.Name = "panelGenderTitle"
    Me.panelGenderTitle.Size = New System.Drawing.Size(362, 23)
    Me.panelGenderTitle.TabIndex = 7
    '
    'cmbGenderTitle
    '
    Me.cmbGenderTitle.DisplayMember = "Bezeichnung"
    Me.cmbGenderTitle.Dock = System.Windows.Forms.DockStyle.Fill
    Me.cmbGenderTitle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cmbGenderTitle.Location = New System.Drawing.Point(150, 0)
    Me.cmbGenderTitle.Name = "cmbGenderTitle"
    Me.cmbGenderTitle.Size = New System.Drawing.Size(212, 23)
    Me.cmbGenderTitle.TabIndex = 7
    Me.cmbGenderTitle.ValueMember = "Code"
    '
    'lblGenderTitle
    '
    Me.lblGenderTitle.Dock = System.Windows.Forms.DockStyle.Left
    Me.lblGenderTitle.Location = New System.Drawing.Point(0, 0)
    Me.lblGenderTitle.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
    Me.lblGenderTitle.Name = "lblGenderTitle"
    Me.lblGenderTitle.Size = New System.Drawing.Size(150, 23)
    Me.lblGenderTitle.TabIndex = 0
    Me.lblGenderTitle.Text = "Anrede"
    '
    'panelCompany2
    '
    Me.panelCompany2.Controls.Add(Me.tCompany2)
    Me.panelCompany2.Controls.Add(Me.lblCompany2)
    Me.panelCompany2.Dock = System.Windows.Forms.DockStyle.Top
    Me.panelCompany2.Location = New System.Drawing.Point(0, 162)
    Me.panelCompany2.Name = "panelCompany2"
    Me.panelCompany2.Size = New System.Drawing.Size(362, 23)
    Me.panelCompany2.TabIndex = 6
    '
    'tCompany2
    '
    Me.tCompany2.Dock = System.Windows.Forms.DockStyle.Fill
    Me.tCompany2.Location = New System.Drawing.Point(150, 0)
    Me.tCompany2.Name = "tCompany2"
    Me.tCompany2.Size = New System.Drawing.Size(212, 23)
    Me.tCompany2.TabIndex = 6
    '
    'lblCompany2
    '
    Me.lblCompany2.Dock = System.Windows.Forms.DockStyle.Left
    Me.lblCompany2.Location = New System.Drawing.Point(0, 0)
    Me.lblCompany2.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
    Me.lblCompany2.Name = "lblCompany2"
    Me.lblCompany2.Size = New System.Drawing.Size(150, 23)
    Me.lblCompany2.TabIndex = 0
    Me.lblCompany2.Text = "Firma Zusatz"
    '
    'panelCompany1
    '
    Me.panelCompany1.Controls.Add(Me.tCompany1)
    Me.panelCompany1.Controls.Add(Me.lblCompany1)
    Me.panelCompany1.Dock = System.Windows.Forms.DockStyle.Top
    Me.panelCompany1.Location = New System.Drawing.Point(0, 139)
    Me.panelCompany1.Name = "panelCompany1"
    Me.panelCompany1.Size = New System.Drawing.Size(362, 23)
    Me.panelCompany1.TabIndex = 5
    '
    'tCompany1
    '
    Me.tCompany1.Dock = System.Windows.Forms.DockStyle.Fill
    Me.tCompany1.Location = New System.Drawing.Point(150, 0)
    Me.tCompany1.Name = "tCompany1"
    Me.tCompany1.Size = New System.Drawing.Size(212, 23)
    Me.tCompany1.TabIndex = 5
    '
    'lblCompany1
    '
    Me.lblCompany1.Dock = System.Windows.Forms.DockStyle.Left
    Me.lblCompany1.Location = New System.Drawing.Point(0, 0)
    Me.lblCompany1.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
    Me.lblCompany1.Name = "lblCompany1"
    Me.lblCompany1.Size = New System.Drawing.Size(150, 23)
    Me.lblCompany1.TabIndex = 0
    Me.lblCompany1.Text = "Firma"
    '
    'panelPasswordConfirm
    '
    Me.panelPasswordConfirm.Controls.Add(Me.tPasswordConfirm)
    Me.panelPasswordConfirm.Controls.Add(Me.lblPasswordConfirm)
    Me.panelPasswordConfirm.Dock = System.Windows.Forms.DockStyle.Top
    Me.panelPasswordConfirm.Location = New System.Drawing.Point(0, 99)
    Me.panelPasswordConfirm.Name = "panelPasswordConfirm"
    Me.panelPasswordConfirm.Size = New System.Drawing.Size(362, 40)
    Me.panelPasswordConfirm.TabIndex = 4
    '
    'tPasswordConfirm
    '
    Me.tPasswordConfirm.Dock = System.Windows.Forms.DockStyle.Fill
    Me.tPasswordConfirm.Location = New System.Drawing.Point(150, 0)
    Me.tPasswordConfirm.Name = "tPasswordConfirm"
    Me.tPasswordConfirm.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
    Me.tPasswordConfirm.Size = New System.Drawing.Size(212, 23)
    Me.tPasswordConfirm.TabIndex = 4
    '
    'lblPasswordConfirm
    '
    Me.lblPasswordConfirm.Dock = System.Windows.Forms.DockStyle.Left
    Me.lblPasswordConfirm.Location = New System.Drawing.Point(0, 0)
    Me.lblPasswordConfirm.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
    Me.lblPasswordConfirm.Name = "lblPasswordConfirm"
    Me.lblPasswordConfirm.Size = New System.Drawing.Size(150, 40)
    Me.lblPasswordConfirm.TabIndex = 0
    Me.lblPasswordConfirm.Text = "Passwort wiederholen *"
    '
    'panelPassword
    '
    Me.panelPassword.Controls.Add(Me.tPassword)
    Me.panelPassword.Controls.Add(Me.lblPassword)
    Me.panelPassword.Dock = System.Windows.Forms.DockStyle.Top
    Me.panelPassword.Location = New System.Drawing.Point(0, 76)
    Me.panelPassword.Name = "panelPassword"
    Me.panelPassword.Size = New System.Drawing.Size(362, 23)
    Me.panelPassword.TabIndex = 3
    '
    'tPassword
    '
    Me.tPassword.Dock = System.Windows.Forms.DockStyle.Fill
    Me.tPassword.Location = New System.Drawing.Point(150, 0)
    Me.tPassword.Name = "tPassword"
    Me.tPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
    Me.tPassword.Size = New System.Drawing.Size(212, 23)
    Me.tPassword.TabIndex = 3
    '
    'lblPassword
    '
    Me.lblPassword.Dock = System.Windows.Forms.DockStyle.Left
    Me.lblPassword.Location = New System.Drawing.Point(0, 0)
    Me.lblPassword.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
    Me.lblPassword.Name = "lblPassword"
    Me.lblPassword.Size = New System.Drawing.Size(150, 23)
    Me.lblPassword.TabIndex = 0
    Me.lblPassword.Text = "Passwort *"
    '
    'panelEmail
    '
    Me.panelEmail.Controls.Add(Me.tEmail)
    Me.panelEmail.Controls.Add(Me.lblEmail)
    Me.panelEmail.Dock = System.Windows.Forms.DockStyle.Top
    Me.panelEmail.Location = New System.Drawing.Point(0, 53)
    Me.panelEmail.Name = "panelEmail"
    Me.panelEmail.Size = New System.Drawing.Size(362, 23)
    Me.panelEmail.TabIndex = 2
    '
    'tEmail
    '
    Me.tEmail.Dock = System.Windows.Forms.DockStyle.Fill
    Me.tEmail.Location = New System.Drawing.Point(150, 0)
    Me.tEmail.Name = "tEmail"
    Me.tEmail.Size = New System.Drawing.Size(212, 23)
    Me.tEmail.TabIndex = 2
    '
    'lblEmail
    '
    Me.lblEmail.Dock = System.Windows.Forms.DockStyle.Left
    Me.lblEmail.Location = New System.Drawing.Point(0, 0)
    Me.lblEmail.Margin = New System.Windows.Forms.Padding(3, 3, 20, 3)
    Me.lblEmail.Name = "lblEmail"
    Me.lblEmail.Size = New System.Drawing.Size(150, 23)
    Me.lblEmail.TabIndex = 0
    Me.lblEmail.Text = "Email *"
    '
    'panelKundennummer
    '
    Me.panelKundennummer.Controls.Add(Me.tCustomerNr)
    Me.panelKundennummer.Controls.Add(Me.lblCustomerNr)
    Me.panelKundennummer.Dock = System.Windows.Forms.DockStyle.Top
    Me.panelKundennummer.Location = New System.Drawing.Point(0, 0)
    Me.panelKundennummer.Name = "panelKundennummer"
    Me.panelKundennummer.Size = New System.Drawing.Size(362, 53)
    Me.panelKundennummer.TabIndex = 1
    '
    'tCustomerNr
    '
    Me.tCustomerNr.Dock = System.Windows.Forms.DockStyle.Fill
    Me.tCustomerNr.Location = New System.Drawing.Point(150, 0)
    Me.tCustomerNr.Name = "tCustomerNr"
    Me.tCustomerNr.ReadOnly = True
    Me.tCustomerNr.Size = New System.Drawing.Size(212, 23)
    Me.tCustomerNr.TabIndex = 1
    '
    'lblCustomerNr
    '
    Me.lblCustomerNr.Dock = System.Windows.Forms.DockStyle.Left
    Me.lblCustomerNr.Location = New System.Drawing.Point(0, 0)
    Me.lblCustomerNr.Name = "lblCustomerNr"
    Me.lblCustomerNr.Size = New System.Drawing.Size(150, 53)
    Me.lblCustomerNr.TabIndex = 0
    Me.lblCustomerNr.Text = "Kundennummer"
    '
    'panelButtons
    '
    Me.panelButtons.Controls.Add(Me.bRegister)
    Me.panelButtons.Controls.Add(Me.bUpdate)
    Me.panelButtons.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.panelButtons.Location = New System.Drawing.Point(0, 729)
    Me.panelButtons.Name = "panelButtons"
    Me.panelButtons.Size = New System.Drawing.Size(1361, 35)
    Me.panelButtons.TabIndex = 4
    '
    'bRegister
    '
    Me.bRegister.Dock = System.Windows.Forms.DockStyle.Right
    Me.bRegister.Location = New System.Drawing.Point(1033, 0)
    Me.bRegister.Name = "bRegister"
    Me.bRegister.Size = New System.Drawing.Size(164, 35)
    Me.bRegister.TabIndex = 1
    Me.bRegister.Text = "Benutzerkonto eröffnen"
    '
    'bUpdate
    '
    Me.bUpdate.Dock = System.Windows.Forms.DockStyle.Right
    Me.bUpdate.Location = New System.Drawing.Point(1197, 0)
    Me.bUpdate.Name = "bUpdate"
    Me.bUpdate.Size = New System.Drawing.Size(164, 35)
    Me.bUpdate.TabIndex = 0
    Me.bUpdate.Text = "Änderungen speichern"
    '
    'panelOffline
    '
    Me.panelOffline.Controls.Add(Me.lblOfflineSteps)
    Me.panelOffline.Controls.Add(Me.bRegisterUpdateOffline)
    Me.panelOffline.Controls.Add(Me.lblReadyInfo)
    Me.panelOffline.Controls.Add(Me.lblErrorInfo)
    Me.panelOffline.Controls.Add(Me.bOpenConnectionConfig)
    Me.panelOffline.Controls.Add(Me.lblOfflineInfo)
    Me.panelOffline.Dock = System.Windows.Forms.DockStyle.Right
    Me.panelOffline.Location = New System.Drawing.Point(865, 29)
    Me.panelOffline.Name = "panelOffline"
    Me.panelOffline.Size = New System.Drawing.Size(496, 643)
    Me.panelOffline.TabIndex = 5
    '
    'lblOfflineSteps
    '
    Me.lblOfflineSteps.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold)
    Me.lblOfflineSteps.ForeColor = System.Drawing.SystemColors.Highlight
    Me.lblOfflineSteps.Location = New System.Drawing.Point(318, 140)
    Me.lblOfflineSteps.Name = "lblOfflineSteps"
    Me.lblOfflineSteps.Size = New System.Drawing.Size(416, 264)
    Me.lblOfflineSteps.TabIndex = 22
    Me.lblOfflineSteps.Text = "lblOfflineSteps"
    Me.lblOfflineSteps.Visible = False
    '
    'bRegisterUpdateOffline
    '
    Me.bRegisterUpdateOffline.Location = New System.Drawing.Point(318, 59)
    Me.bRegisterUpdateOffline.Name = "bRegisterUpdateOffline"
    Me.bRegisterUpdateOffline.Size = New System.Drawing.Size(299, 75)
    Me.bRegisterUpdateOffline.TabIndex = 21
    Me.bRegisterUpdateOffline.Text = "2.) Registrierung/Update offline"
    '
    'lblReadyInfo
    '
    Me.lblReadyInfo.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.lblReadyInfo.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold)
    Me.lblReadyInfo.ForeColor = System.Drawing.Color.Green
    Me.lblReadyInfo.Location = New System.Drawing.Point(0, 500)
    Me.lblReadyInfo.Name = "lblReadyInfo"
    Me.lblReadyInfo.Size = New System.Drawing.Size(496, 80)
    Me.lblReadyInfo.TabIndex = 20
    Me.lblReadyInfo.Text = "lblReadyInfo"
    Me.lblReadyInfo.Visible = False
    '
    'lblErrorInfo
    '
    Me.lblErrorInfo.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.lblErrorInfo.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold)
    Me.lblErrorInfo.ForeColor = System.Drawing.Color.Red
    Me.lblErrorInfo.Location = New System.Drawing.Point(0, 580)
    Me.lblErrorInfo.Name = "lblErrorInfo"
    Me.lblErrorInfo.Size = New System.Drawing.Size(496, 63)
    Me.lblErrorInfo.TabIndex = 19
    Me.lblErrorInfo.Text = "lblErrorInfo"
    Me.lblErrorInfo.Visible = False
    '
    'bOpenConnectionConfig
    '
    Me.bOpenConnectionConfig.Location = New System.Drawing.Point(3, 59)
    Me.bOpenConnectionConfig.Name = "bOpenConnectionConfig"
    Me.bOpenConnectionConfig.Size = New System.Drawing.Size(299, 75)
    Me.bOpenConnectionConfig.TabIndex = 16
    Me.bOpenConnectionConfig.Text = "1.) Stellen Sie die Internetverbindung her"
    '
    'lblOfflineInfo
    '
    Me.lblOfflineInfo.Dock = System.Windows.Forms.DockStyle.Top
    Me.lblOfflineInfo.Font = New System.Drawing.Font("Segoe UI", 8.25!, System.Drawing.FontStyle.Bold)
    Me.lblOfflineInfo.ForeColor = System.Drawing.SystemColors.Highlight
    Me.lblOfflineInfo.Location = New System.Drawing.Point(0, 0)
    Me.lblOfflineInfo.Name = "lblOfflineInfo"
    Me.lblOfflineInfo.Size = New System.Drawing.Size(496, 51)
    Me.lblOfflineInfo.TabIndex = 18
    Me.lblOfflineInfo.Text = "Der online Webservice konnte nicht erreicht werden." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Wir bieten Ihnen" & _
    " 2 mögliche Lösungen dafür an:"
    Me.lblOfflineInfo.Visible = False
    '
    'ttInfoLabels
    '
    Me.ttInfoLabels.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
    '
    'UcAccountManager
    '
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
    Me.Controls.Add(Me.panelForm)
    Me.Controls.Add(Me.panelOffline)
    Me.Controls.Add(Me.lblInfo)
    Me.Controls.Add(Me.lblTitle)
    Me.Controls.Add(Me.panelButtons)
    Me.Controls.Add(Me.stsMain)
    Me.Name = "UcAccountManager"
    Me.Size = New System.Drawing.Size(1361, 790)
    CType(Me.stsMain, System.ComponentModel.ISupportInitialize).EndInit()
    Me.panelForm.ResumeLayout(False)
    Me.panelInfos.ResumeLayout(False)
    Me.panelFields.ResumeLayout(False)
    Me.panelFax.ResumeLayout(False)
    Me.panelFax.PerformLayout()
    Me.panelPhonePrivate.ResumeLayout(False)
    Me.panelPhonePrivate.PerformLayout()
    Me.panelPhoneMobile.ResumeLayout(False)
    Me.panelPhoneMobile.PerformLayout()
    Me.panelPhoneDirect.ResumeLayout(False)
    Me.panelPhoneDirect.PerformLayout()
    Me.panelPhone.ResumeLayout(False)
    Me.panelPhone.PerformLayout()
    Me.panelCountry.ResumeLayout(False)
    Me.panelZipCity.ResumeLayout(False)
    Me.panelZipCity.PerformLayout()
    Me.panelStreetNr.ResumeLayout(False)
    Me.panelStreetNr.PerformLayout()
    Me.panelPoBox.ResumeLayout(False)
    Me.panelPoBox.PerformLayout()
    Me.panelAddOn.ResumeLayout(False)
    Me.panelAddOn.PerformLayout()
    Me.panelPrename.ResumeLayout(False)
    Me.panelPrename.PerformLayout()
    Me.panelName.ResumeLayout(False)
    Me.panelName.PerformLayout()
    Me.panelBusinessTitle.ResumeLayout(False)
    Me.panelBusinessTitle.PerformLayout()
    Me.panelGenderTitle.ResumeLayout(False)
    Me.panelCompany2.ResumeLayout(False)
    Me.panelCompany2.PerformLayout()
    Me.panelCompany1.ResumeLayout(False)
    Me.panelCompany1.PerformLayout()
    Me.panelPasswordConfirm.ResumeLayout(False)
    Me.panelPasswordConfirm.PerformLayout()
    Me.panelPassword.ResumeLayout(False)
    Me.panelPassword.PerformLayout()
    Me.panelEmail.ResumeLayout(False)
    Me.panelEmail.PerformLayout()
    Me.panelKundennummer.ResumeLayout(False)
    Me.panelKundennummer.PerformLayout()
    Me.panelButtons.ResumeLayout(False)
    Me.panelOffline.ResumeLayout(False)
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents lblTitle As System.Windows.Forms.Label
  Friend WithEvents lblStatus As Telerik.WinControls.UI.RadLabelElement
  Friend WithEvents stsMain As Telerik.WinControls.UI.RadStatusStrip
  Friend WithEvents lblInfo As Label
  Friend WithEvents bRefresh As Telerik.WinControls.UI.RadButtonElement
  Friend WithEvents panelForm As Panel
  Friend WithEvents panelKundennummer As Panel
  Friend WithEvents lblCustomerNrInfo As Label
  Friend WithEvents lblCustomerNr As Label
  Friend WithEvents panelFax As Panel
  Friend WithEvents lblFaxInfo As Label
  Friend WithEvents tFax As TextBox
  Friend WithEvents lblFax As Label
  Friend WithEvents panelPhonePrivate As Panel
  Friend WithEvents lblPhonePrivateInfo As Label
  Friend WithEvents tPhonePrivate As TextBox
  Friend WithEvents lblPhonePrivate As Label
  Friend WithEvents panelPhoneMobile As Panel
  Friend WithEvents lblPhoneMobileInfo As Label
  Friend WithEvents tPhoneMobile As TextBox
  Friend WithEvents lblPhoneMobile As Label
  Friend WithEvents panelPhoneDirect As Panel
  Friend WithEvents lblPhoneDirectInfo As Label
  Friend WithEvents tPhoneDirect As TextBox
  Friend WithEvents lblPhoneDirect As Label
  Friend WithEvents panelPhone As Panel
  Friend WithEvents lblPhoneInfo As Label
  Friend WithEvents tPhone As TextBox
  Friend WithEvents lblPhone As Label
  Friend WithEvents panelCountry As Panel
  Friend WithEvents lblCountry As Label
  Friend WithEvents panelZipCity As Panel
  Friend WithEvents lblZipCityInfo As Label
  Friend WithEvents tZip As TextBox
  Friend WithEvents lblZipCity As Label
  Friend WithEvents panelStreetNr As Panel
  Friend WithEvents lblStreetNrInfo As Label
  Friend WithEvents tStreet As TextBox
  Friend WithEvents lblStreetNr As Label
  Friend WithEvents panelPoBox As Panel
  Friend WithEvents lblPoBoxInfo As Label
  Friend WithEvents tPoBox As TextBox
  Friend WithEvents lblPoBox As Label
  Friend WithEvents panelAddOn As Panel
  Friend WithEvents lblAddOnInfo As Label
  Friend WithEvents tAddOn As TextBox
  Friend WithEvents lblAddOn As Label
  Friend WithEvents panelPrename As Panel
  Friend WithEvents lblPrenameInfo As Label
  Friend WithEvents tPrename As TextBox
  Friend WithEvents lblPrename As Label
  Friend WithEvents panelName As Panel
  Friend WithEvents lblNameInfo As Label
  Friend WithEvents tName As TextBox
  Friend WithEvents lblName As Label
  Friend WithEvents panelBusinessTitle As Panel
  Friend WithEvents lblBusinessTitleInfo As Label
  Friend WithEvents tBusinessTitle As TextBox
  Friend WithEvents lblBusinessTitle As Label
  Friend WithEvents panelGenderTitle As Panel
  Friend WithEvents lblGenderTitleInfo As Label
  Friend WithEvents lblGenderTitle As Label
  Friend WithEvents panelCompany2 As Panel
  Friend WithEvents lblCompany2Info As Label
  Friend WithEvents tCompany2 As TextBox
  Friend WithEvents lblCompany2 As Label
  Friend WithEvents panelCompany1 As Panel
  Friend WithEvents lblCompany1Info As Label
  Friend WithEvents tCompany1 As TextBox
  Friend WithEvents lblCompany1 As Label
  Friend WithEvents panelPasswordConfirm As Panel
  Friend WithEvents lblPasswordConfirmInfo As Label
  Friend WithEvents tPasswordConfirm As TextBox
  Friend WithEvents lblPasswordConfirm As Label
  Friend WithEvents panelPassword As Panel
  Friend WithEvents lblPasswordInfo As Label
  Friend WithEvents tPassword As TextBox
  Friend WithEvents lblPassword As Label
  Friend WithEvents panelEmail As Panel
  Friend WithEvents lblEmailInfo As Label
  Friend WithEvents tEmail As TextBox
  Friend WithEvents lblEmail As Label
  Friend WithEvents tCustomerNr As TextBox
  Friend WithEvents panelButtons As Panel
  Friend WithEvents tCity As TextBox
  Friend WithEvents bUpdate As Button
  Friend WithEvents cmbCountry As ComboBox
  Friend WithEvents lblCountryInfo As Label
  Friend WithEvents tNr As TextBox
  Friend WithEvents cmbGenderTitle As ComboBox
  Friend WithEvents bRegister As Button
  Friend WithEvents panelOffline As Panel
  Friend WithEvents bOpenConnectionConfig As Button
  Friend WithEvents lblOfflineInfo As Label
  Friend WithEvents lblReadyInfo As Label
  Friend WithEvents lblErrorInfo As Label
  Friend WithEvents bRegisterUpdateOffline As Button
  Friend WithEvents lblOfflineSteps As Label
  Friend WithEvents ttMain As ToolTip
  Friend WithEvents panelFields As Panel
  Friend WithEvents panelInfos As Panel
  Friend WithEvents ttInfoLabels As System.Windows.Forms.ToolTip
End Class
