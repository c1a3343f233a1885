' Provides a form that either registers a new user account or edits the data of the logged-in
' user. The mode is recomputed from whether the service instance for the current switch name is
' logged in. On load, a background thread localises every label while FillControl binds the
' salutation and country lists, clears or loads the field values, and calls SetInfos for
' mode-specific titles, buttons and the choice between the form panel and the offline panel. Each
' edit of a required field runs ValidateFields, and HandleSubmitButtons turns the register or
' update button on or off, keeping the last verdict in CanSubmitBecauseIsValid. Submitting runs on
' a worker thread and raises CloseNeeded on success; when offline, the user goes to the shop in a
' browser and imports a downloaded .v2.srl licence file. Option Compare Text makes every = and <>
' string comparison here case-insensitive, including the switch-name setter and the GUID match on
' email-check results.
Option Compare Text

Imports System.Threading
Imports mSecureReaderDataAccess
Imports mSecureReaderDataAccess.DataClasses
Imports mSecureReaderDataAccess.srBenutzerkonto
Imports mSecureReaderDataAccess.srStammdaten
Imports veldeDor.Library.mExtenders
Imports veldeDor.Library.mUITools.Windows.UIs
Imports Telerik.WinControls
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.Docking

''' <summary>
''' The Set... label, button, panel and control helpers used throughout are called both from the UI
''' thread and from the worker threads started below; this class does no thread marshalling of its
''' own.
''' </summary>
Public Class UcAccountManager
  Inherits _BaseControl
#Region "Private Variables"
  ''' <summary>
  ''' controls wheater the controls is in update mode or register mode
  ''' </summary>
  Private Enum eMode
    ''' <summary>
    ''' The numeric values are explicit, but the mode is never stored: the Mode property works it
    ''' out afresh from the login state on every read.
    ''' </summary>
    Update = 1
    Register = 2
  End Enum

#End Region
#Region "Public Variables"


#End Region
#Region "Private Variables"
  ''' <summary>
  ''' Unique for each instance of this control. It is passed as userState to CheckEmailExists so
  ''' that datas_CheckEmailExistsResult can ignore answers meant for other subscribers of the same
  ''' shared Datas instance.
  ''' </summary>
  Private ControlGuid As String = Guid.NewGuid.ToString
  ''' <summary>
  ''' Backing field for SwitchName. An empty value or "default" is resolved lazily to
  ''' AppCore.CurrentSwitchName on the first read and kept after that.
  ''' </summary>
  Private _SwitchName As String = String.Empty
  ''' <summary>
  ''' Last verdict given to HandleSubmitButtons. A later call with onlyIfItsOk True may enable a
  ''' submit button only while this is True.
  ''' </summary>
  Private CanSubmitBecauseIsValid As Boolean = False
  ''' <summary>
  ''' Kept in step with cmbCountry by its SelectedValueChanged handler, so UpdateAccount on the
  ''' worker thread reads a plain string instead of the combo box.
  ''' </summary>
  Private CountryCodeValue As String = ""
  ''' <summary>
  ''' Kept in step with cmbGenderTitle the same way, and read by UpdateAccount. RegisterAccount
  ''' reads the combo box's SelectedValue directly instead.
  ''' </summary>
  Private GenderTitleValue As String = ""

#End Region

  ''' <summary>
  ''' Raised from the UpdateAccount or RegisterAccount worker thread after a successful submit, so
  ''' handlers run on that thread and not on the UI thread.
  ''' </summary>
  Public Event CloseNeeded()

#Region "Public Properties"

  ''' <summary>
  '''SwitchName: Switchname of the actual database
  ''' </summary>
  Public Property SwitchName As String
    Get
      ' At design time an empty string is returned and the backing field is left as it is.
      If mSecureReaderDataAccess.AppCore.IsInDesignMode Then
        Return String.Empty
      Else
        ' "default" in any casing counts as unset. For example, a control with no SwitchName
        ' assigned resolves to AppCore.CurrentSwitchName on its first read and keeps that value.
        If Len(_SwitchName) = 0 OrElse _SwitchName.Equals("default", StringComparison.OrdinalIgnoreCase) Then
          _SwitchName = mSecureReaderDataAccess.AppCore.CurrentSwitchName
        End If
        Return _SwitchName
      End If
    End Get
    Set(value As String)
      ' Assigning "default" is ignored and keeps the previous name. Under Option Compare Text, a
      ' value that differs only in casing counts as equal and is not stored.
      If _SwitchName <> value AndAlso Not value.Equals("default", StringComparison.OrdinalIgnoreCase) Then
        _SwitchName = value
      End If
    End Set
  End Property

  ''' <summary>
  ''' Read on every call, so the same control shows the register form before login and the update
  ''' form after it.
  ''' </summary>
  Private ReadOnly Property Mode As eMode
    Get
      If Services.Instances(SwitchName).IsLoggedIn Then
        Return eMode.Update
      Else
        Return eMode.Register
      End If
    End Get
  End Property

  ''' <summary>
  ''' Cleared after a successful register or update, just before CloseNeeded is raised.
  ''' </summary>
  Public Property Changed As Boolean = False

#End Region

  ''' <summary>
  ''' Subscribes to language changes, starts labelling on a thread, fills the form synchronously,
  ''' and then runs the resize logic once so the layout fits the initial size.
  ''' </summary>
  Private Sub UcAccountManager_Load(sender As Object, e As EventArgs) Handles Me.Load
    ' Paired with the RemoveHandler in the Disposed handler. AppCore's event is shared, so a
    ' disposed control would otherwise keep receiving language changes.
    AddHandler AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged

    ' Runs concurrently with FillControl below, and both paths end in SetInfos.
    SetLabelTextsAsync()
    FillControl()
    UcAccountManager_Resize(sender, e)
  End Sub

  Private Sub UcAccountManager_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
    RemoveHandler AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged
  End Sub

  ''' <summary>
  ''' The new language id itself is not read; SetLabelTexts passes -1 to every lookup.
  ''' </summary>
  Private Sub AppCore_LanguageChanged(newLanguageId As Short)
    SetLabelTextsAsync()
  End Sub



  ''' <summary>
  ''' Each call starts a new, non-background named thread, so several language changes in a row
  ''' start overlapping threads.
  ''' </summary>
  Private Sub SetLabelTextsAsync()
    Dim _p As New ThreadStart(Sub() SetLabelTexts())
    Dim _t As New Thread(_p) With {.Name = "SetLabelTexts()"}
    _t.Start()
  End Sub
  ''' <summary>
  ''' Each label is looked up by key, with its current designer text as the fallback, and keeps its
  ''' visibility and enabled state. The ...Info labels get the "&lt;leer&gt;" key with an empty
  ''' fallback. SetInfos then overwrites the mode-dependent texts such as the title.
  ''' </summary>
  Private Sub SetLabelTexts()
    '*
    '* texts must be the same in all Controls/Main/UcAccountManager.vb/designer/en/de/fr/it/es
    '*
    SetLabelControl(lblTitle, "mSecureReader.UcAccountManager.lblTitle.Text", lblTitle.Text, -1, SwitchName, lblTitle.Visible, lblTitle.Enabled, Nothing, Nothing, "")
    SetLabelControl(lblInfo, "mSecureReader.UcAccountManager.lblInfo.Text", lblInfo.Text, -1, SwitchName, lblInfo.Visible, lblInfo.Enabled, Nothing, Nothing, "")

    SetLabelControl(lblCustomerNr, "mSecureReader.UcAccountManager.lblCustomerNr.Text", lblCustomerNr.Text, -1, SwitchName, lblCustomerNr.Visible, lblCustomerNr.Enabled, Nothing, Nothing, "")

    SetLabelControl(lblEmail, "mSecureReader.UcAccountManager.lblEmail.Text", lblEmail.Text, -1, SwitchName, lblEmail.Visible, lblEmail.Enabled, Nothing, Nothing, "")
    SetLabelControl(lblPassword, "mSecureReader.UcAccountManager.lblPassword.Text", lblPassword.Text, -1, SwitchName, lblPassword.Visible, lblPassword.Enabled, Nothing, Nothing, "")
    SetLabelControl(lblPasswordConfirm, "mSecureReader.UcAccountManager.lblPasswordConfirm.Text", lblPasswordConfirm.Text, -1, SwitchName, lblPasswordConfirm.Visible, lblPasswordConfirm.Enabled, Nothing, Nothing, "")

    SetLabelControl(lblCompany1, "mSecureReader.UcAccountManager.lblCompany1.Text", lblCompany1.Text, -1, SwitchName, lblCompany1.Visible, lblCompany1.Enabled, Nothing, Nothing, "")
    SetLabelControl(lblCompany2, "mSecureReader.UcAccountManager.lblCompany2.Text", lblCompany2.Text, -1, SwitchName, lblCompany2.Visible, lblCompany2.Enabled, Nothing, Nothing, "")
    SetLabelControl(lblGenderTitle, "mSecureReader.UcAccountManager.lblGenderTitle.Text", lblGenderTitle.Text, -1, SwitchName, lblGenderTitle.Visible, lblGenderTitle.Enabled, Nothing, Nothing, "")
    SetLabelControl(lblBusinessTitle, "mSecureReader.UcAccountManager.lblBusinessTitle.Text", lblBusinessTitle.Text, -1, SwitchName, lblBusinessTitle.Visible, lblBusinessTitle.Enabled, Nothing, Nothing, "")
    SetLabelControl(lblName, "mSecureReader.UcAccountManager.lblName.Text", lblName.Text, -1, SwitchName, lblName.Visible, lblName.Enabled, Nothing, Nothing, "")
    SetLabelControl(lblPrename, "mSecureReader.UcAccountManager.lblPrename.Text", lblPrename.Text, -1, SwitchName, lblPrename.Visible, lblPrename.Enabled, Nothing, Nothing, "")
    SetLabelControl(lblAddOn, "mSecureReader.UcAccountManager.lblAddOn.Text", lblAddOn.Text, -1, SwitchName, lblAddOn.Visible, lblAddOn.Enabled, Nothing, Nothing, "")
    SetLabelControl(lblPoBox, "mSecureReader.UcAccountManager.lblPoBox.Text", lblPoBox.Text, -1, SwitchName, lblPoBox.Visible, lblPoBox.Enabled, Nothing, Nothing, "")
    SetLabelControl(lblStreetNr, "mSecureReader.UcAccountManager.lblStreetNr.Text", lblStreetNr.Text, -1, SwitchName, lblStreetNr.Visible, lblStreetNr.Enabled, Nothing, Nothing, "")
    SetLabelControl(lblZipCity, "mSecureReader.UcAccountManager.lblZipCity.Text", lblZipCity.Text, -1, SwitchName, lblZipCity.Visible, lblZipCity.Enabled, Nothing, Nothing, "")
    SetLabelControl(lblCountry, "mSecureReader.UcAccountManager.lblCountry.Text", lblCountry.Text, -1, SwitchName, lblCountry.Visible, lblCountry.Enabled, Nothing, Nothing, "")
    SetLabelControl(lblPhone, "mSecureReader.UcAccountManager.lblPhone.Text", lblPhone.Text, -1, SwitchName, lblPhone.Visible, lblPhone.Enabled, Nothing, Nothing, "")
    SetLabelControl(lblPhoneDirect, "mSecureReader.UcAccountManager.lblPhoneDirect.Text", lblPhoneDirect.Text, -1, SwitchName, lblPhoneDirect.Visible, lblPhoneDirect.Enabled, Nothing, Nothing, "")
    SetLabelControl(lblPhoneMobile, "mSecureReader.UcAccountManager.lblPhoneMobile.Text", lblPhoneMobile.Text, -1, SwitchName, lblPhoneMobile.Visible, lblPhoneMobile.Enabled, Nothing, Nothing, "")
    SetLabelControl(lblPhonePrivate, "mSecureReader.UcAccountManager.lblPhonePrivate.Text", lblPhonePrivate.Text, -1, SwitchName, lblPhonePrivate.Visible, lblPhonePrivate.Enabled, Nothing, Nothing, "")
    SetLabelControl(lblFax, "mSecureReader.UcAccountManager.lblFax.Text", lblFax.Text, -1, SwitchName, lblFax.Visible, lblFax.Enabled, Nothing, Nothing, "")


    ' Uses the same key and fallback as the valid branch of ValidateFields and the not-taken
    ' branch of the email check, so the neutral hint looks the same on every path.
    SetLabelControl(lblEmailInfo, "mSecureReader.UcAccountManager.lblEmailInfo.Text", "Bei Änderungen der Email-Adresse wird deren Gültigkeit überprüft.", -1, SwitchName, lblEmailInfo.Visible, lblEmailInfo.Enabled, Nothing, Nothing, "")
    SetLabelControl(lblPasswordInfo, "<leer>", "", -1, SwitchName, lblPasswordInfo.Visible, lblPasswordInfo.Enabled, Nothing, Nothing, "")
    SetLabelControl(lblPasswordConfirmInfo, "mSecureReader.UcAccountManager.lblPasswordConfirmInfo.Text", -1, SwitchName, lblPasswordConfirmInfo.Visible, lblPasswordConfirmInfo.Enabled, Nothing, Nothing, "")
    SetLabelControl(lblCompany1Info, "<leer>", "", -1, SwitchName, lblCompany1Info.Visible, lblCompany1Info.Enabled, Nothing, Nothing, "")
    SetLabelControl(lblCompany2Info, "<leer>", "", -1, SwitchName, lblCompany2Info.Visible, lblCompany2Info.Enabled, Nothing, Nothing, "")
    SetLabelControl(lblGenderTitleInfo, "<leer>", "", -1, SwitchName, lblGenderTitleInfo.Visible, lblGenderTitleInfo.Enabled, Nothing, Nothing, "")
    SetLabelControl(lblBusinessTitleInfo, "<leer>", "", -1, SwitchName, lblBusinessTitleInfo.Visible, lblBusinessTitleInfo.Enabled, Nothing, Nothing, "")
    SetLabelControl(lblNameInfo, "<leer>", "", -1, SwitchName, lblNameInfo.Visible, lblNameInfo.Enabled, Nothing, Nothing, "")
    SetLabelControl(lblPrenameInfo, "<leer>", "", -1, SwitchName, lblPrenameInfo.Visible, lblPrenameInfo.Enabled, Nothing, Nothing, "")
    SetLabelControl(lblAddOnInfo, "<leer>", "", -1, SwitchName, lblAddOnInfo.Visible, lblAddOnInfo.Enabled, Nothing, Nothing, "")
    SetLabelControl(lblPoBoxInfo, "<leer>", "", -1, SwitchName, lblPoBoxInfo.Visible, lblPoBoxInfo.Enabled, Nothing, Nothing, "")
    SetLabelControl(lblStreetNrInfo, "<leer>", "", -1, SwitchName, lblStreetNrInfo.Visible, lblStreetNrInfo.Enabled, Nothing, Nothing, "")
    SetLabelControl(lblZipCityInfo, "<leer>", "", -1, SwitchName, lblZipCityInfo.Visible, lblZipCityInfo.Enabled, Nothing, Nothing, "")
    SetLabelControl(lblCountryInfo, "<leer>", "", -1, SwitchName, lblCountryInfo.Visible, lblCountryInfo.Enabled, Nothing, Nothing, "")
    SetLabelControl(lblPhoneInfo, "<leer>", "", -1, SwitchName, lblPhoneInfo.Visible, lblPhoneInfo.Enabled, Nothing, Nothing, "")
    SetLabelControl(lblPhoneDirectInfo, "<leer>", "", -1, SwitchName, lblPhoneDirectInfo.Visible, lblPhoneDirectInfo.Enabled, Nothing, Nothing, "")
    SetLabelControl(lblPhoneMobileInfo, "<leer>", "", -1, SwitchName, lblPhoneMobileInfo.Visible, lblPhoneMobileInfo.Enabled, Nothing, Nothing, "")
    SetLabelControl(lblPhonePrivateInfo, "<leer>", "", -1, SwitchName, lblPhonePrivateInfo.Visible, lblPhonePrivateInfo.Enabled, Nothing, Nothing, "")
    SetLabelControl(lblFaxInfo, "<leer>", "", -1, SwitchName, lblFaxInfo.Visible, lblFaxInfo.Enabled, Nothing, Nothing, "")

    SetLabelControl(lblInfo, "mSecureReader.UcAccountManager.lblInfo.Text", lblInfo.Text, -1, SwitchName, lblInfo.Visible, lblInfo.Enabled, Nothing, Nothing, "")
    SetLabelControl(lblOfflineInfo, "mSecureReader.UcAccountManager.lblOfflineInfo.Text", lblOfflineInfo.Text, -1, SwitchName, lblOfflineInfo.Visible, lblOfflineInfo.Enabled, Nothing, Nothing, "")

    ' The error and ready feedback labels are reset on every relabel.
    SetLabelControl(lblErrorInfo, False, False)
    SetLabelControl(lblReadyInfo, False, False)

    ' Runs after the generic texts, so the mode-specific title and hints replace the generic
    ' lblTitle text set above.
    SetInfos()
  End Sub

  ''' <summary>
  ''' Binds the lookup lists, then clears or loads the field values according to Mode, refreshes the
  ''' hints and runs validation once so the buttons match the loaded values. It is called on load,
  ''' by bRefresh and after a successful connection retry.
  ''' </summary>
  Private Sub FillControl()
    lblInfo.Dock = DockStyle.Fill
    ' The icon is scaled to 18×18 pixels, but the button is hidden right after.
    bRefresh.Image = Datas.Instances(SwitchName).ImageRefresh.Resize(18, 18, "", "", "", "", Drawing2D.SmoothingMode.AntiAlias, Drawing2D.InterpolationMode.HighQualityBicubic, Drawing2D.PixelOffsetMode.HighQuality, Drawing2D.CompositingMode.SourceCopy, Drawing2D.CompositingQuality.Default, "")
    bRefresh.Visibility = Telerik.WinControls.ElementVisibility.Hidden

    With Datas.Instances(SwitchName)
      ' Both lists are built for the current UI language. Binding them can fire
      ' SelectedValueChanged, which copies the selected codes into the cached fields.
      cmbGenderTitle.DataSource = .SalutationItems(LanguageTools.CurrentLanguageId)
      cmbCountry.DataSource = .CountryItems(LanguageTools.CurrentLanguageId)
      Try
        ' Tries the two-letter code first. If the list is not keyed that way and the selection is
        ' empty or different, it falls back to the three-letter code. Any exception from either
        ' assignment is swallowed, leaving whatever selection the binding produced.
        cmbCountry.SelectedValue = "CH"

        If IsNothing(cmbCountry.SelectedValue) OrElse Not CStr(cmbCountry.SelectedValue).Equals("CH", StringComparison.OrdinalIgnoreCase) Then
          cmbCountry.SelectedValue = "CHE"
        End If

      Catch
      End Try
    End With

    ' Register mode clears every field and picks the first salutation. The country default chosen
    ' above is kept.
    If Mode = eMode.Register Then
      tCustomerNr.Text = String.Empty

      tEmail.Text = String.Empty
      tPassword.Text = String.Empty
      tPasswordConfirm.Text = String.Empty

      tCompany1.Text = String.Empty
      tCompany2.Text = String.Empty
      cmbGenderTitle.SelectedIndex = 0
      tBusinessTitle.Text = String.Empty
      tName.Text = String.Empty
      tPrename.Text = String.Empty
      tAddOn.Text = String.Empty
      tPoBox.Text = String.Empty
      tStreet.Text = String.Empty
      tNr.Text = String.Empty
      tZip.Text = String.Empty
      tCity.Text = String.Empty

      tPhone.Text = String.Empty
      tPhoneDirect.Text = String.Empty
      tPhoneMobile.Text = String.Empty
      tPhonePrivate.Text = String.Empty
      tFax.Text = String.Empty

    Else 'eMode.Update
      ' GetAccountItem is evaluated once for the whole With block. The combo boxes are set only
      ' when the stored code is not Nothing; otherwise they keep the defaults from above.
      With Datas.Instances(SwitchName).GetAccountItem
        tCustomerNr.Text = .Kundennummer

        tEmail.Text = .Email
        ' The stored password is shown but the confirmation stays empty, so SetInfos reports a
        ' missing confirmation and ValidateFields a mismatch until the user retypes it.
        tPassword.Text = .Passwort
        tPasswordConfirm.Text = ""

        tCompany1.Text = .Firma_Registriert
        tCompany2.Text = .Firma1_Registriert
        If Not IsNothing(.AnredeCode) Then cmbGenderTitle.SelectedValue = .AnredeCode
        tBusinessTitle.Text = .Berufstitel
        tName.Text = .Name
        tPrename.Text = .Vorname
        tAddOn.Text = .Zusatz
        tPoBox.Text = .Postfach
        tStreet.Text = .Strasse
        tNr.Text = .Hausnummer
        tZip.Text = .PLZ
        tCity.Text = .Ort
        If Not IsNothing(.LandCode) Then cmbCountry.SelectedValue = .LandCode

        tPhone.Text = .Telefon
        tPhoneDirect.Text = .Telefon_direkt
        tPhoneMobile.Text = .Telefon_mobile
        tPhonePrivate.Text = .Telefon_privat
        tFax.Text = .Fax
      End With
    End If
    SetInfos()
    ' Called with Nothing only to trigger ValidateFields, because a field whose text did not
    ' change above raised no TextChanged.
    t_TextChanged(Nothing, Nothing)
  End Sub

  ''' <summary>
  ''' Sets the mode-specific title, customer-number hint, buttons and offline instructions. It
  ''' checks only the password pair, not the other fields, and shows either the form panel or the
  ''' offline panel depending on AppCore's online state.
  ''' </summary>
  Private Sub SetInfos()
    Dim fieldsOk As Boolean = True

    Dim replacements As New List(Of KeyValuePair(Of String, String))
    If Mode = eMode.Register Then
      SetLabelControl(lblTitle, "mSecureReader.UcAccountManager.lblTitle.Text.Registermode", "Neues Benutzerkonto erstellen", -1, SwitchName)
      SetTextBox(tCustomerNr, tCustomerNr.Text, False, True, False, False, False)
      SetLabelControl(lblCustomerNrInfo, "mSecureReader.UcAccountManager.lblCustomerNrInfo.Text.Registermode", "Wir vergeben Ihnen automatisch eine Kundennummer.", -1, SwitchName)
      SetButtonControl(bUpdate, SwitchName, False, False, Nothing, "", Nothing)
      SetButtonControl(bRegister, SwitchName, True, True, Nothing, "", Nothing)
      SetButtonControl(bOpenConnectionConfig, SwitchName, True, True, Nothing, "", Nothing)
      SetLabelControl(lblErrorInfo, False, False)
      SetLabelControl(lblReadyInfo, False, False)
      SetButtonControl(bRegisterUpdateOffline, "mSecureReader.UcAccountManager.bRegisterUpdateOffline.Text.register.offline", "2.) Mit Ihrem Internet-Browser registrieren", -1, SwitchName, True, True, Nothing, "", Nothing)

      If IsNothing(replacements) Then
        replacements = New List(Of KeyValuePair(Of String, String))
      Else
        replacements.Clear()
      End If
      ' The device id from the service instance replaces $[DeviceId] in the offline instructions,
      ' which tell the user to enter it in the browser account.
      replacements.Add(New KeyValuePair(Of String, String)("$[DeviceId]", Services.Instances(SwitchName).DeviceId(False)))
      SetLabelControl(lblOfflineInfo, "mSecureReader.UcAccountManager.lblOfflineInfo.Text.register.offline", "- Registrieren Sie sich im Intenet-Browser" & vbCrLf &
        "a) wechseln Sie in ihr Benutzerkonto" & vbCrLf &
        "b) tragen Sie die Geräte-Id $[DeviceId] ein" & vbCrLf &
        "c) laden Sie ihre Lizenzdatei (für den Reader ab 2016) herunter" & vbCrLf &
        "d) lesen Sie die heruntergeladene Lizenzdatei (*.v2.srl) hier ein" & vbCrLf &
        "e) schliessen Sie dieses Fenster und melden Sie sich links (ohne erneutes Einlesen der Lizenzdatei) an.", -1, SwitchName, True, True, replacements, Nothing, "")

    Else
      SetLabelControl(lblTitle, "mSecureReader.UcAccountManager.lblTitle.Text.Updatemode", "Benutzerdaten ändern", -1, SwitchName)
      SetTextBox(tCustomerNr, tCustomerNr.Text, True, True, False, False, False)

      ' GetAccountItem is read again here; SetInfos does not use the values FillControl loaded.
      With Datas.Instances(SwitchName).GetAccountItem
        If IsNothing(replacements) Then
          replacements = New List(Of KeyValuePair(Of String, String))
        Else
          replacements.Clear()
        End If
        replacements.Add(New KeyValuePair(Of String, String)("$[Provider.Email]", Datas.Instances(SwitchName).ProviderEmail))

        ' Members get one email hint. Non-members whose account has canEdit false get another. In
        ' both cases $[Provider.Email] is replaced with the provider address. Only editable
        ' non-member accounts get an empty hint.
        If .Ist_Mitglied.ToBoolean Then
          '* label über Kundennummern-Editbox
          SetLabelControl(lblCustomerNrInfo, "mSecureReader.UcAccountManager.lblCustomerNrInfo.Text.Updatemode.Edit disabled", "Mitglieder können Ihre Benutzerdaten nicht selbst ändern! Als Mitglied melden Sie Ihre Änderungen bitte per Email an $[Provider.Email].", -1, SwitchName, True, True, replacements, Nothing, "")
        Else
          If Not .canEdit.ToBoolean Then
            SetLabelControl(lblCustomerNrInfo, "mSecureReader.UcAccountManager.lblCustomerNrInfo.Text.Updatemode.Edit disabled.Members", "Änderungen an Ihrem Konto sind nicht zugelassen. Bitte melden Sie uns ihre Änderungen per Email an $[Provider.Email]", -1, SwitchName, True, True, replacements, Nothing, "")
          Else
            '* eigentlich müsste hier jetzt ein "Benutzerdaten können für demo-accounts nicht geändert werden" kommen. Alerdings können Demo-Accounts derzeit keinen Änderungen vornehmen. Deshalb unten leer setzen.
            SetLabel(lblCustomerNrInfo, " ", Nothing, Nothing, True, True, Nothing, "")
            ' The label is first set to a single space directly; the keyed lookup that follows has
            ' an empty fallback.
            SetLabelControl(lblCustomerNrInfo, "mSecureReader.UcAccountManager.lblCustomerNrInfo.Text.Updatemode.Edit enabled", "", -1, SwitchName, True, True, replacements, Nothing, "")
          End If
        End If

      End With

      SetButtonControl(bUpdate, True, True, Nothing, "", Nothing)
      SetButtonControl(bRegister, False, False, Nothing, "", Nothing)
      SetButtonControl(bOpenConnectionConfig, SwitchName, True, True, Nothing, "", Nothing)
      SetLabelControl(lblErrorInfo, False, False)
      SetLabelControl(lblReadyInfo, False, False)

      SetButtonControl(bRegisterUpdateOffline, "mSecureReader.UcAccountManager.bRegisterUpdateOffline.Text.update.offline", "2.) Änderungn mit Ihrem Internet-Browser vornehmen", -1, SwitchName, True, True, Nothing, Nothing, Nothing)

      ' The list still holds the $[Provider.Email] pair from above, so it is cleared before
      ' $[DeviceId] is added.
      If IsNothing(replacements) Then
        replacements = New List(Of KeyValuePair(Of String, String))
      Else
        replacements.Clear()
      End If
      replacements.Add(New KeyValuePair(Of String, String)("$[DeviceId]", Services.Instances(SwitchName).DeviceId(False)))
      SetLabelControl(lblOfflineSteps, "mSecureReader.UcAccountManager.lblOfflineInfo.Text.update.offline", "- Melden Sie sich mit ihrem Intenet-Browser im Shop an" & vbCrLf &
        "a) wechseln Sie in ihr Benutzerkonto" & vbCrLf &
        "b) machen Sie dort ihre Änderungen" & vbCrLf &
        "c) tragen Sie ggf. die Geräte-Id $[DeviceId] ein" & vbCrLf &
        "d) laden Sie ihre Lizenzdatei (für den Reader ab 2016) erneut herunter" & vbCrLf &
        "e) lesen Sie die heruntergeladene Lizenzdatei (*.v2.srl) hier ein" & vbCrLf &
        "f) schliessen Sie dieses Fenster.", -1, SwitchName, True, True, replacements, Nothing, "")
    End If

    ' Checks only for emptiness; the five-character minimum is enforced in ValidateFields.
    If String.IsNullOrEmpty(tPassword.Text) Then
      SetLabelControl(lblPasswordInfo, "mSecureReader.UcAccountManager.lblPasswordInfo.Text.missing", "Bitte geben Sie Ihr Passwort ein.", -1, SwitchName, lblPasswordInfo.Visible, lblPasswordInfo.Enabled, Nothing, Nothing, "")
      fieldsOk = False
    Else
      SetLabelControl(lblPasswordInfo, "<leer>", "", -1, SwitchName, lblPasswordInfo.Visible, lblPasswordInfo.Enabled, Nothing, Nothing, "")
    End If

    If String.IsNullOrEmpty(tPasswordConfirm.Text) Then
      SetLabelControl(lblPasswordConfirmInfo, "mSecureReader.UcAccountManager.lblPasswordConfirmInfo.Text.missing", "Bitte bestätigen Sie Ihr Passwort.", -1, SwitchName, lblPasswordConfirmInfo.Visible, lblPasswordConfirmInfo.Enabled, Nothing, Nothing, "")
      fieldsOk = False
    ElseIf Not String.Equals(tPassword.Text, tPasswordConfirm.Text) Then
      SetLabelControl(lblPasswordConfirmInfo, "mSecureReader.UcAccountManager.lblPasswordConfirmInfo.Text.wrong", "Die beiden Passwörter sind unterschiedlich.", -1, SwitchName, lblPasswordConfirmInfo.Visible, lblPasswordConfirmInfo.Enabled, Nothing, Nothing, "")
      fieldsOk = False
    Else
      SetLabelControl(lblPasswordConfirmInfo, "<leer>", -1, SwitchName, lblPasswordConfirmInfo.Visible, lblPasswordConfirmInfo.Enabled, Nothing, Nothing, "")
    End If


    ' Passed with onlyIfItsOk True, so this password-only check can disable submitting but can
    ' re-enable it only if the last full validation had passed.
    HandleSubmitButtons(fieldsOk, True)

    ' Uses AppCore's online check here, while the submit workers ask the service instance. Exactly
    ' one of the two panels is shown.
    If AppCore.IsOnline(False, "") Then
      SetPanel(panelForm, True, True, DockStyle.Fill)
      SetPanel(panelOffline, False, False, DockStyle.Fill)
    Else
      SetPanel(panelForm, False, False, DockStyle.Fill)
      SetPanel(panelOffline, True, True, DockStyle.Fill)
    End If
  End Sub

  ''' <summary>
  ''' Checks every required field without stopping at the first failure, so all error hints appear
  ''' together. The verdict goes to HandleSubmitButtons with onlyIfItsOk False, which lets it
  ''' re-enable the button directly.
  ''' </summary>
  Private Function ValidateFields() As Boolean
    Dim Result As Boolean = True

    If Not tEmail.Text.Contains("@") OrElse Len(tEmail.Text) < 7 Then
      SetLabelControl(lblEmailInfo, "mSecureReader.UcAccountManager.lblEmailInfo.Text.error", "Bitte geben Sie eine gültige Emailadresse ein.", -1, SwitchName, True, True, Nothing, Color.Red, ttMain)
      Result = False
    Else
      SetLabelControl(lblEmailInfo, "mSecureReader.UcAccountManager.lblEmailInfo.Text", "Bei Änderungen der Email-Adresse wird deren Gültigkeit überprüft.", -1, SwitchName, True, True, Nothing, Color.DarkGray, ttMain)
    End If

    ' A password under 5 characters fails first. A mismatch with the confirmation is reported only
    ' once the length is fine, and both messages use the confirmation's hint label.
    If Len(tPassword.Text) < 5 Then
      SetLabelControl(lblPasswordConfirmInfo, "mSecureReader.UcAccountManager.lblPasswordConfirmInfo.Text.to short", "Bitte geben Sie mindestens 5 Zeichen als Passwort ein.", -1, SwitchName, True, True, Nothing, Color.Red, ttMain)
      Result = False
    ElseIf Not String.Equals(tPassword.Text, tPasswordConfirm.Text) Then
      SetLabelControl(lblPasswordConfirmInfo, "mSecureReader.UcAccountManager.lblPasswordConfirmInfo.Text.not equal", "Bitte geben Sie zur Bestätigung Ihr Passwort nochmal ein.", -1, SwitchName, True, True, Nothing, Color.Red, ttMain)
      Result = False
    Else
      SetLabel(lblPasswordConfirmInfo, String.Empty, Nothing, Color.DarkGreen, True, True, Nothing, "")
    End If

    If Len(tName.Text) = 0 Then
      SetLabelControl(lblNameInfo, "mSecureReader.UcAccountManager.lblNameInfo.Text.error", "Bitte geben Sie ihren Namen ein.", -1, SwitchName, True, True, Nothing, Color.Red, ttMain)
      Result = False
    Else
      SetLabel(lblNameInfo, String.Empty, Nothing, Color.DarkGray, True, True, Nothing, "")
    End If
    If Len(tPrename.Text) = 0 Then
      SetLabelControl(lblPrenameInfo, "mSecureReader.UcAccountManager.lblPrenameInfo.Text.error", "Bitte geben Sie ihren Vornamen ein.", -1, SwitchName, True, True, Nothing, Color.Red, ttMain)
      Result = False
    Else
      SetLabel(lblPrenameInfo, String.Empty, Nothing, Color.DarkGray, True, True, Nothing, "")
    End If

    ' Street and number are checked as one: text in either is enough. For example, a street with
    ' an empty number passes.
    If Len(tStreet.Text & tNr.Text) = 0 Then
      SetLabelControl(lblStreetNrInfo, "mSecureReader.UcAccountManager.lblStreetNrInfo.Text.error", "Bitte geben Sie ihren Strasse + Hausnummer ein.", -1, SwitchName, True, True, Nothing, Color.Red, ttMain)
      Result = False
    Else
      SetLabel(lblStreetNrInfo, String.Empty, Nothing, Color.DarkGray, True, True, Nothing, "")
    End If

    ' Same combined rule: a postcode alone or a city alone passes.
    If Len(tZip.Text & tCity.Text) = 0 Then
      SetLabelControl(lblZipCityInfo, "mSecureReader.UcAccountManager.lblZipCityInfo.Text.error", "Bitte geben Sie ihren Postleitzahl + Ortschaft ein.", -1, SwitchName, True, True, Nothing, Color.Red, ttMain)
      Result = False
    Else
      SetLabel(lblZipCityInfo, String.Empty, Nothing, Color.DarkGray, True, True, Nothing, "")
    End If

    HandleSubmitButtons(Result, False)
    Return Result
  End Function

  ''' <summary>
  ''' Handles the asynchronous answer of CheckEmailExists, where result True means the address is
  ''' already in use. Answers whose userState is not this control's GUID are ignored. A matching
  ''' answer removes one subscription of this handler.
  ''' </summary>
  Private Sub datas_CheckEmailExistsResult(result As Boolean, message As String, userState As Object)
    If Not IsNothing(userState) AndAlso CStr(userState) = ControlGuid Then
      If result Then
        SetLabelControl(lblEmailInfo, "mSecureReader.UcAccountManager.lblEmailInfo.Text.error.exists", "Diese Emailadresse existiert bereits. Bitte verwenden Sie eine andere.", -1, SwitchName, True, True, Nothing, Color.Red, ttMain)
        ' A taken address disables submitting whatever the other fields hold. A free address
        ' re-enables submitting only if the last validation had passed, because onlyIfItsOk is
        ' True.
        HandleSubmitButtons(False, False)
      Else
        SetLabelControl(lblEmailInfo, "mSecureReader.UcAccountManager.lblEmailInfo.Text", "Bei Änderungen der Email-Adresse wird deren Gültigkeit überprüft.", -1, SwitchName, True, True, Nothing, Color.DarkGray, ttMain)
        HandleSubmitButtons(True, True)
      End If
      ' Any exception from unsubscribing is swallowed.
      Try
        RemoveHandler Datas.Instances(SwitchName).CheckEmailExistsResult, AddressOf datas_CheckEmailExistsResult
      Catch
      End Try
    End If
  End Sub

  ''' <summary>
  ''' When result is True and onlyIfItsOk is True, nothing happens unless CanSubmitBecauseIsValid is
  ''' already True. For example, if ValidateFields fails and then the email check reports a free
  ''' address, the buttons stay as they are. When result is False, the mode's buttons are always
  ''' reset and the flag is cleared.
  ''' </summary>
  Private Sub HandleSubmitButtons(result As Boolean, Optional onlyIfItsOk As Boolean = False)
    If result Then
      If onlyIfItsOk = False OrElse CanSubmitBecauseIsValid Then
        Select Case Mode
          Case eMode.Register
            SetButton(bUpdate, bUpdate.Text, False, False, Nothing)
            SetButton(bRegister, bRegister.Text, True, True, Nothing)

          Case Else
            SetButton(bUpdate, bUpdate.Text, True, True, Nothing)
            SetButton(bRegister, bRegister.Text, False, False, Nothing)

        End Select
        ' Set only on the passing path that was allowed through, so a call with onlyIfItsOk True
        ' can never raise the flag from False.
        CanSubmitBecauseIsValid = True
      End If
    Else
      Select Case Mode
        Case eMode.Register
          SetButton(bUpdate, bUpdate.Text, False, False, Nothing)
          SetButton(bRegister, bRegister.Text, False, True, Nothing)

        Case Else
          SetButton(bUpdate, bUpdate.Text, False, True, Nothing)
          SetButton(bRegister, bRegister.Text, False, False, Nothing)

      End Select
      CanSubmitBecauseIsValid = False
    End If
  End Sub

  ''' <summary>
  ''' Runs UpdateAccount on a new named thread so the click returns at once.
  ''' </summary>
  Private Sub UpdateAccountAsync()
    Dim p As New ThreadStart(Sub() UpdateAccount())
    Dim t As New Thread(p) With {.Name = "UpdateAccount()"}
    t.Start()
  End Sub
  ''' <summary>
  ''' Reads every field from the worker thread and sends them to Datas.UpdateAccount. The outcome or
  ''' the returned error message is reported in lblInfo. The control is disabled with a wait cursor
  ''' throughout and re-enabled at the end on every path.
  ''' </summary>
  Private Sub UpdateAccount()
    If AppCore.IsInDesignMode Then Return

    SetLabelControl(lblStatus, "mSecureReader.UcAccountManager.lblInfo.Text.update", "Ihr Benutzerkonto wird angelegt...", -1, SwitchName, True, True, Nothing, Color.DarkGray, "")
    SetControl(Me, True, False, Cursors.WaitCursor)

    ' Nothing is sent while the service reports offline; lblStatus is cleared and the offline
    ' error is shown instead.
    If Not Services.Instances(SwitchName).IsOnline(False, "") Then
      veldeDor.Library.mUITools.Windows.UIs.Telerik.ControlDelegates.SetLabelElement(lblStatus, "", Nothing, Nothing, True, True, "")
      SetLabelControl(lblInfo, "mSecureReader.UcAccountManager.lblInfo.Text.ERROR.offline", "Der Online-Dienst kann nicht (mehr) erreicht werden." & vbCrLf &
        "Bitte prüfen Sie Ihre Internetverbindung (ev. müssen Sie unter Konfiguration => Optionen die Netzwerkeinstellungen anpassen) oder probieren Sie es später nocheinmal.", -1, SwitchName, True, True, Nothing, Color.DarkRed, "")
    Else
      Dim Email As String = tEmail.Text
      ' The service instance's login password is sent as the old password, and the content of
      ' tPassword as the new one.
      Dim oldPasword As String = Services.Instances(SwitchName).Password

      Dim newPasword As String = tPassword.Text
      ' Salutation and country come from the cached fields filled by the SelectedValueChanged
      ' handlers, not from the combo boxes.
      Dim gendertitlecode As String = GenderTitleValue
      Dim businesstitle As String = tBusinessTitle.Text

      Dim firstname As String = tName.Text
      Dim secondname As String = tPrename.Text
      Dim firm1 As String = tCompany1.Text
      Dim firm2 As String = tCompany2.Text

      Dim strasse As String = tStreet.Text
      Dim hausnummer As String = tNr.Text
      Dim postfach As String = tPoBox.Text
      Dim plz As String = tZip.Text
      Dim city As String = tCity.Text
      Dim landcode As String = CountryCodeValue

      Dim phone As String = tPhone.Text
      Dim phoneDirect As String = tPhoneDirect.Text
      Dim phoneMobile As String = tPhoneMobile.Text
      Dim phonePrivate As String = tPhonePrivate.Text
      Dim zusatz As String = tAddOn.Text
      Dim fax As String = tFax.Text

      Dim ErrorMessage As String = String.Empty
      ' Only ErrorMessage is read afterwards, in the failure branch.
      Dim DeviceId As String = String.Empty
      Dim RegisterResult As clsEnumeratorseDevice_ID_Registration_Result = clsEnumeratorseDevice_ID_Registration_Result.ungeprueft

      If Datas.Instances(SwitchName).UpdateAccount(Email, oldPasword, newPasword, gendertitlecode, businesstitle, firstname, secondname, firm1, firm2, strasse, hausnummer, postfach, plz, city, landcode, phone, phoneDirect, phoneMobile, phonePrivate, zusatz, fax, DeviceId, RegisterResult, ErrorMessage) Then
        SetLabelControl(lblStatus, "mSecureReader.UcAccountManager.lblStatus.Text.update", "Ihre Benutzerdaten wurden aktualisiert.", -1, SwitchName, True, True, Nothing, Nothing, "")
        SetLabelControl(lblInfo, "mSecureReader.UcAccountManager.lblInfo.Text.update", "Ihre Benutzerdaten wurden aktualisiert." & vbCrLf &
          "Wir laden ihre neue Lizenzdatei sofort für Sie herunter. Bitte haben Sie einen kurzen Moment geduld...", -1, SwitchName, True, False, Nothing, Color.DarkGreen, "")

        ' CloseNeeded is raised on this worker thread, after the success texts have been set.
        Changed = False
        RaiseEvent CloseNeeded()
      Else
        veldeDor.Library.mUITools.Windows.UIs.Telerik.ControlDelegates.SetLabelElement(lblStatus, "", Nothing, Nothing, True, True, "")
        Dim replacements As New List(Of KeyValuePair(Of String, String))
        ' The message returned by UpdateAccount replaces the $[ERROR] placeholder in the localised
        ' failure text.
        replacements.Add(New KeyValuePair(Of String, String)("$[ERROR]", ErrorMessage))
        SetLabelControl(lblInfo, "mSecureReader.UcAccountManager.lblInfo.Text.ERROR.fail", "Beim Speichern ging etwas schief:" & vbCrLf &
          "$[ERROR]" & vbCrLf &
          vbCrLf &
          "Bitte versuchen Sie es nochmal oder setzen Sie sich mit uns in Verbindung.", -1, SwitchName, True, True, replacements, Color.DarkRed, "")

      End If
    End If
    ' Reached after the offline, success and failure paths alike, so the control is re-enabled
    ' even after CloseNeeded was raised.
    SetControl(Me, True, True, Cursors.Default)
  End Sub

  Private Sub RegisterAccountAsync()
    Dim p As New ThreadStart(Sub() RegisterAccount())
    Dim t As New Thread(p) With {.Name = "RegisterAccount()"}
    t.Start()
  End Sub
  ''' <summary>
  ''' Follows the same flow as UpdateAccount, but takes the salutation and country from the combo
  ''' boxes' SelectedValue and passes a Replacements dictionary that starts as Nothing. The outcome
  ''' is also shown in a RadMessageBox from the worker thread.
  ''' </summary>
  Private Sub RegisterAccount()
    If AppCore.IsInDesignMode Then Return

    SetLabelControl(lblStatus, "mSecureReader.UcAccountManager.lblInfo.Text.register", "Ihr Benutzerkonto wird angelegt...", -1, SwitchName, True, True, Nothing, Color.DarkGray, "")
    SetControl(Me, True, False, Cursors.WaitCursor)

    If Not Services.Instances(SwitchName).IsOnline(False, "") Then
      veldeDor.Library.mUITools.Windows.UIs.Telerik.ControlDelegates.SetLabelElement(lblStatus, "", Nothing, Nothing, True, True, "")
      SetLabelControl(lblInfo, "mSecureReader.UcAccountManager.lblInfo.Text.ERROR.offline", "Der Online-Dienst kann nicht (mehr) erreicht werden." & vbCrLf &
        "Bitte prüfen Sie Ihre Internetverbindung (ev. müssen Sie unter Konfiguration => Optionen die Netzwerkeinstellungen anpassen) oder probieren Sie es später nocheinmal.", -1, SwitchName, True, True, Nothing, Color.DarkRed, "")
    Else
      Dim ErrorMessage As String = String.Empty
      Dim DeviceId As String = String.Empty
      Dim RegisterResult As clsEnumeratorseDevice_ID_Registration_Result = clsEnumeratorseDevice_ID_Registration_Result.ungeprueft
      Dim Replacements As Dictionary(Of String, String) = Nothing

      If Datas.Instances(SwitchName).RegisterAccount(
        tEmail.Text, tPassword.Text, CStr(cmbGenderTitle.SelectedValue),
        tBusinessTitle.Text,
        tName.Text, tPrename.Text,
        tCompany1.Text, tCompany2.Text,
        tStreet.Text, tNr.Text, tPoBox.Text, tZip.Text, tCity.Text, CStr(cmbCountry.SelectedValue),
        tPhone.Text, tPhoneDirect.Text, tPhoneMobile.Text, tPhonePrivate.Text, tAddOn.Text, tFax.Text,
        DeviceId, RegisterResult, ErrorMessage, Replacements) Then

        ' The success box blocks this thread until OK is clicked, so the labels, Changed and
        ' CloseNeeded follow only after that.
        RadMessageBox.Show(LabelTools.Text("mSecureReader.UcAccountManager.MessageBox.Register OK", "Ihr neues Benutzerkonto steht ihnen zur Verfügung." & vbCrLf &
          "Sie werden sofort nachm dem Klick auf OK angemeldet.", -1, SwitchName), LabelTools.DefaultTextInfo(0, SwitchName), MessageBoxButtons.OK, RadMessageIcon.Info)

        SetLabelControl(lblStatus, "mSecureReader.UcAccountManager.lblStatus.Text.Register", "Ihr neues Benutzerkonto steht ihnen zur Verfügung.", -1, SwitchName, True, True, Nothing, Nothing, "")
        SetLabelControl(lblInfo, "mSecureReader.UcAccountManager.lblInfo.Text.Register", "Ihr neues Benutzerkonto steht ihnen zur Verfügung." & vbCrLf &
          "Sie werden sofort angemeldet. Bitte haben Sie einen kurzen Moment geduld...", -1, SwitchName, True, True, Nothing, Color.DarkGreen, "")

        Changed = False
        RaiseEvent CloseNeeded()
      Else
        veldeDor.Library.mUITools.Windows.UIs.Telerik.ControlDelegates.SetLabelElement(lblStatus, "", Nothing, Nothing, True, True, "")

        ' Here $[ERROR] is substituted with Replace on the looked-up text, while the label below
        ' uses a replacement list for the same placeholder.
        RadMessageBox.Show(Replace(LabelTools.Text("mSecureReader.UcAccountManager.MessageBox.Register Error", "Wir konnten Ihr neues Benutzerkonto nicht erstellen:" & vbCrLf &
          vbCrLf &
          "$[ERROR]", -1, SwitchName), "$[ERROR]", ErrorMessage), LabelTools.DefaultTextInfo(0, SwitchName), MessageBoxButtons.OK, RadMessageIcon.Error)

        Dim errorReplacements As New List(Of KeyValuePair(Of String, String))
        errorReplacements.Add(New KeyValuePair(Of String, String)("$[ERROR]", ErrorMessage))
        SetLabelControl(lblInfo, "mSecureReader.UcAccountManager.lblInfo.Text.ERROR.fail", "Bei der Registrierung ging etwas schief:" & vbCrLf &
          "$[ERROR]" & vbCrLf &
          vbCrLf &
          "Bitte versuchen Sie es nochmal oder setzen Sie sich mit uns in Verbindung.", -1, SwitchName, True, True, errorReplacements, Color.DarkRed, "")

      End If
    End If
    SetControl(Me, True, True, Cursors.Default)
  End Sub

  ''' <summary>
  ''' Reloads the lists and field values and re-runs validation; the label texts are not reloaded.
  ''' </summary>
  Private Sub bRefresh_Click(sender As Object, e As EventArgs) Handles bRefresh.Click
    FillControl()
  End Sub

  ''' <summary>
  ''' Opens the configuration on its network page, then checks connectivity again once that call
  ''' returns. If online, the form is reloaded and relabelled. Otherwise the unreachable web service
  ''' base URL is shown.
  ''' </summary>
  Private Sub bOpenConnectionConfig_Click(sender As Object, e As EventArgs) Handles bOpenConnectionConfig.Click
    AppCore.OpenConfiguration(SwitchName, Datas.Instances(SwitchName).OwnerID(False), "pvNetwork")


    If AppCore.IsOnline(False, "") Then
      SetLabelControl(lblReadyInfo, "mSecureReader.UcAccountManager.lblReadyInfo.Text.now online", "Das hat geklappt! Sie sind jetzt online." & vbCrLf &
        "Es wird nochmal versucht, das Formular zu laden...", -1, SwitchName, True, True, Nothing, Color.DarkGreen, "")
      SetLabel(lblErrorInfo, "", Nothing, Color.Red, False, False, Nothing, "")

      ' Once online, FillControl ends in SetInfos, which switches back from the offline panel to
      ' the form panel.
      FillControl()
      SetLabelTextsAsync()
    Else
      Dim replacements As New List(Of KeyValuePair(Of String, String))
      ' The service's base URL replaces $[Url] in the still-offline message.
      replacements.Add(New KeyValuePair(Of String, String)("$[Url]", Services.Instances(SwitchName).WsBaseURL(False)))
      SetLabelControl(lblErrorInfo, "mSecureReader.UcAccountManager.lblErrorInfo.Text.still offline", "Das hat leider nicht geklappt! Der Server '$[Url]' konnte nicht erreicht werden." & vbCrLf &
        "Bitte setzen Sie sich mit ihrem Netzwerk-Administrator in Verbindung." & vbCrLf &
        "Es könnte sein, dass der Zugriff auf obige Server-Adresse nicht erlaubt ist.", -1, SwitchName, True, True, replacements, Color.Red, "")

      SetLabel(lblReadyInfo, "", Nothing, Color.DarkGreen, False, False, Nothing, "")
    End If
  End Sub

  ''' <summary>
  ''' Opens the shop page in the default browser and logs the attempt. It then always asks for a
  ''' downloaded licence file and imports it. A failure to start the browser is logged but does not
  ''' stop the file dialog.
  ''' </summary>
  Private Sub bRegisterUpdateOffline_Click(sender As Object, e As EventArgs) Handles bRegisterUpdateOffline.Click
    If AppCore.IsInDesignMode Then Return

    Try
      If Mode = eMode.Register Then
        ' Builds the URL from the shop base, the upper-cased language code, and then
        ' "Registration" in register mode or "Account" in update mode, joined with ConcatUrl.
        Diagnostics.Process.Start(Services.Instances(SwitchName).ShopURL(False).ConcatUrl(LanguageTools.CurrentLanguageCode.ToUpper).ConcatUrl("Registration"))
        Datas.Instances(SwitchName).AddProtocolAsync(clsEnumeratorseProtocol_Type.Info, "bRegisterUpdateOffline_Click()", "Start Register + Download via Browser", "", "", SwitchName, Services.Instances(SwitchName).BenutzerId, "", "", "", "", "", "", "", "")
      Else
        Diagnostics.Process.Start(Services.Instances(SwitchName).ShopURL(False).ConcatUrl(LanguageTools.CurrentLanguageCode.ToUpper).ConcatUrl("Account"))
        Datas.Instances(SwitchName).AddProtocolAsync(clsEnumeratorseProtocol_Type.Info, "bRegisterUpdateOffline_Click()", "Start Edit + Download via Browser", "", "", SwitchName, Services.Instances(SwitchName).BenutzerId, "", "", "", "", "", "", "", "")

      End If


    Catch ex As Exception
      Datas.Instances(SwitchName).AddProtocolAsync(clsEnumeratorseProtocol_Type.Err, "bRegisterUpdateOffline_Click()", "could not Start Download", ex.Message, "", SwitchName, Services.Instances(SwitchName).BenutzerId, "", "", "", "", "", "", "", "")

    End Try

    Dim ofd As New OpenFileDialog
    ofd.AddExtension = True
    ofd.AutoUpgradeEnabled = True
    ' Only an existing file can be chosen, and the filter shows only names ending in .v2.srl.
    ofd.CheckFileExists = True
    ofd.CheckPathExists = True
    ofd.DefaultExt = ".V2.srl"
    ofd.DereferenceLinks = True
    ofd.Filter = "SecureReader-Lizenz|*.v2.srl"
    ofd.FilterIndex = 0
    ofd.Multiselect = False
    ofd.Title = LabelTools.Text("mSecureReader.UcAccountManager.Select Srl.Title", "Heruntergeladene Lizenzdatei suchen und hinzufügen...", -1, SwitchName)

    ' The dialog result is ignored. A cancelled dialog leaves FileName empty, which the check
    ' below treats as nothing to import.
    ofd.ShowDialog()

    If Not IsNothing(ofd.FileName) AndAlso Len(ofd.FileName) > 0 Then
      Dim fileinfo As New IO.FileInfo(ofd.FileName)
      Dim Errors As String = String.Empty

      ' ImportSrl reports its failure reasons through Errors, which replace $[ERROR] in the error
      ' label. The ready label and the error label are shown one at a time.
      If Datas.Instances(SwitchName).ImportSrl(fileinfo, Errors, Nothing) Then
        SetLabel(lblReadyInfo, LabelTools.Text("mSecureReader.UcAccountManager.lblReadyInfo.Text.SRD imported", "Das hat geklappt! Ihre aktualisierte Lizenzdatei wurde hinzugefügt.", 0, SwitchName), Nothing, Color.DarkGreen, True, True, Nothing, "")
        SetLabel(lblErrorInfo, "", Nothing, Color.Red, False, False, Nothing, "")
      Else
        SetLabel(lblErrorInfo, Replace(LabelTools.Text("mSecureReader.UcAccountManager.lblErrorInfo.Text.SRD not imported", "Das hat leider nicht geklappt! ihre Datei konnte nicht eingelesen werden." & vbCrLf &
          "$[ERROR]", 0, SwitchName), "$[ERROR]", Errors), Nothing, Color.Red, True, True, Nothing, "")
        SetLabel(lblReadyInfo, "", Nothing, Color.DarkGreen, False, False, Nothing, "")
      End If


    End If
  End Sub

  Private Sub UcAccountManager_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
    ' Any failing line is skipped. lblOfflineSteps ends 10 px before the panel edge, and both
    ' submit buttons are right-aligned 10 px from the control's edge: for a width of 600 and a
    ' button width of 100, Left becomes 490.
    On Error Resume Next
    lblOfflineSteps.Width = panelOffline.Width - lblOfflineSteps.Left - 10
    bUpdate.Left = Me.Width - bUpdate.Width - 10
    bRegister.Left = Me.Width - bRegister.Width - 10
  End Sub

  ''' <summary>
  ''' One handler for the required fields only; edits to company, phone, fax, add-on or PO box do
  ''' not trigger validation. FillControl also calls it directly with Nothing.
  ''' </summary>
  Private Sub t_TextChanged(sender As Object, e As EventArgs) Handles tEmail.TextChanged, tPasswordConfirm.TextChanged, tPassword.TextChanged, tName.TextChanged, tCity.TextChanged, tPrename.TextChanged, tZip.TextChanged, tNr.TextChanged, tStreet.TextChanged
    ValidateFields()
  End Sub

  ''' <summary>
  ''' Starts the update on a worker thread; the handler returns at once.
  ''' </summary>
  Private Sub bUpdate_Click(sender As Object, e As EventArgs) Handles bUpdate.Click
    UpdateAccountAsync()
  End Sub

  Private Sub bRegister_Click(sender As Object, e As EventArgs) Handles bRegister.Click
    RegisterAccountAsync()
  End Sub

#Region "Kundennummer prüfen"

  ''' <summary>
  ''' On leaving the email box, an address beginning with "mroTest" in any casing fills the whole
  ''' form with fixed sample data and a fresh address. These text changes also re-run validation.
  ''' Then, whatever the address, an email-existence check is started with this control's GUID as
  ''' userState.
  ''' </summary>
  Private Sub tEmail_Leave(sender As Object, e As EventArgs) Handles tEmail.Leave
    If AppCore.IsInDesignMode Then Return

    If tEmail.Text.StartsWith("mroTest", StringComparison.OrdinalIgnoreCase) Then
      tCustomerNr.Text = String.Empty

      tEmail.Text = "mroTest" & Guid.NewGuid.ToString.Substring(0, 4) & "@test.example"
      tPassword.Text = "abc123"
      tPasswordConfirm.Text = "abc123"

      tCompany1.Text = "Muster Handels GmbH"
      tCompany2.Text = "the SecureReader-Company"
      cmbGenderTitle.SelectedIndex = 0
      tBusinessTitle.Text = "Software Architect"
      tName.Text = "Muster"
      tPrename.Text = "Max"
      tAddOn.Text = "Im Musterhaus"
      tPoBox.Text = String.Empty
      tStreet.Text = "Musterweg"
      tNr.Text = "1"
      tZip.Text = "1000"
      tCity.Text = "Musterstadt"
      tPhone.Text = "+41 00 000 00 01"
      tPhoneDirect.Text = "+41 00 000 00 02"
      tPhoneMobile.Text = "+41 00 000 00 03"
      tPhonePrivate.Text = ""
      tFax.Text = ""

    End If

    With Datas.Instances(SwitchName)
      ' A handler is added on every Leave, even before an earlier answer has arrived; each
      ' matching answer removes one.
      AddHandler .CheckEmailExistsResult, AddressOf datas_CheckEmailExistsResult
      ' The current user id is passed along, and the check runs in both register and update mode.
      .CheckEmailExists(tEmail.Text, Services.Instances(SwitchName).BenutzerId, "", ControlGuid)
    End With

  End Sub


#End Region

  ''' <summary>
  ''' Only lblCustomerNrInfo is wired to this handler. A visible label with text shows its own text
  ''' as the tooltip; otherwise every tooltip of ttInfoLabels is removed.
  ''' </summary>
  Private Sub lblInfoAll_MouseHover(sender As Object, e As EventArgs) Handles lblCustomerNrInfo.MouseHover
    ' The type check is exact, so a subclass of RadLabel would be ignored.
    If sender.GetType Is GetType(RadLabel) Then
      Dim lbl As RadLabel = sender
      If lbl.Visible AndAlso lbl.Text.Length > 0 Then
        ttInfoLabels.ToolTipTitle = "Info"
        ttInfoLabels.SetToolTip(lbl, lbl.Text)
      Else
        ttInfoLabels.RemoveAll()
      End If
    End If
  End Sub

  Private Sub cmbCountry_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbCountry.SelectedValueChanged
    ' Cached so that UpdateAccount can read the country code without touching the combo box from
    ' its worker thread.
    CountryCodeValue = CStr(cmbCountry.SelectedValue)
  End Sub

  Private Sub cmbGenderTitle_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbGenderTitle.SelectedValueChanged
    ' Cached the same way for the salutation code used by UpdateAccount.
    GenderTitleValue = CStr(cmbGenderTitle.SelectedValue)
  End Sub
End Class
