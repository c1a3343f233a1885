' Provides a login control that collects a username, password, a remember option and, while
' offline, a local license file path, and hands them to the service instance for its switch. The
' switch name picks which Services and Datas instances the control talks to. On load it subscribes
' to their online-status, license-file, license-lock and login-state events, and each of these
' re-runs panel handling. Label texts, panel states and the login itself each run on a new
' background thread, so those methods change controls through the ControlDelegates and ExtendersUi
' helpers. Option Compare Text also makes plain string comparisons, such as the <> in the
' SwitchName setter, ignore case.
Option Compare Text
Imports Telerik.WinControls
Imports Telerik.WinControls.Themes
Imports Telerik.WinControls.UI
Imports System.ComponentModel
Imports System.Drawing
Imports Telerik.WinControls.Design
Imports System.Drawing.Imaging
Imports veldeDor.Library.mUITools.Windows
Imports System.Threading
Imports mSecureReaderDataAccess
Imports mSecureReaderDataAccess.srBenutzerkonto
Imports MessageBox = Telerik.WinControls.RadMessageBox
Imports MessageBoxButtons = System.Windows.Forms.MessageBoxButtons
Imports mSecureReaderDataAccess.DataClasses
Imports System.Security.AccessControl
Imports System.IO
Imports System.Data
Imports System.Linq
Imports veldeDor.Library.mAppSettings
Imports veldeDor.Library.mUITools.Windows.UIs

Public Class UcLogIn
    Inherits _BaseControl

    ''' <summary>
    ''' The getter resolves an empty or "default" value (in any case) to AppCore.CurrentSwitchName
    ''' and caches it, so later reads keep that switch even if the current switch changes. The
    ''' setter ignores "default" and unchanged values, so assigning "Default" keeps the stored name.
    ''' In design mode both sides do nothing and the getter returns an empty string.
    ''' </summary>
    Public Property SwitchName As String
        Get
            If AppCore.IsInDesignMode Then
                Return String.Empty
            Else
                If Len(_SwitchName) = 0 OrElse _SwitchName.Equals("default", StringComparison.OrdinalIgnoreCase) Then
                    _SwitchName = AppCore.CurrentSwitchName
                End If
                Return _SwitchName
            End If
        End Get
        Set(value As String)
            If AppCore.IsInDesignMode Then Exit Property
            If _SwitchName <> value AndAlso value.Equals("default", StringComparison.OrdinalIgnoreCase) = False Then
                _SwitchName = value
            End If
        End Set
    End Property
    Private _SwitchName As String = String.Empty
    ''' <summary>
    ''' Set to True by a failed login, and cleared again when that failure opens the offline handler
    ''' right away.
    ''' </summary>
    Public ShowOfflineHandlerIfNeededOnOnlineStatusChangedToOffline As Boolean = False

    ''' <summary>
    ''' The first SwitchName read here fixes the switch whose Datas events are subscribed before
    ''' Init runs.
    ''' </summary>
    Private Sub UcLogIn_Load(sender As Object, e As EventArgs) Handles Me.Load
        If AppCore.IsInDesignMode Then Exit Sub
        Me.ResizeRedraw = True
        With Datas.Instances(SwitchName)
            AddHandler .OnlineStatusChanged, AddressOf _OnlineStatusChanged
            AddHandler .LicenseFileStateChanged, AddressOf _LicenseFileStateChanged
        End With
        Init()
    End Sub

    Private Sub _OnlineStatusChanged(instance As Instance)
        If AppCore.IsInDesignMode Then Exit Sub
        ' Ignores events from an instance whose switch name differs from this control's, compared
        ' without case.
        If Not instance.SwitchName.Equals(Me.SwitchName, StringComparison.OrdinalIgnoreCase) Then Exit Sub
        SetLabelTextsOnlineOffline()

        HandlePanelsAsync()
    End Sub
    ''' <summary>
    ''' HandlePanels reads LocalLicenseExists itself, so this only triggers a fresh evaluation.
    ''' </summary>
    Private Sub _LicenseFileStateChanged(ByVal exists As Boolean)
        If AppCore.IsInDesignMode Then Exit Sub
        HandlePanelsAsync()
    End Sub
    Private Sub LogInStateChanged(loggedIn As Boolean, switchName As String)
        If AppCore.IsInDesignMode Then Exit Sub
        HandlePanelsAsync()
    End Sub

    ''' <summary>
    ''' Credentials are prefilled only when the service remembers them and a username exists.
    ''' Otherwise both boxes are cleared. The remember box ends up checked in both branches.
    ''' </summary>
    Private Sub Init()
        If AppCore.IsInDesignMode Then Exit Sub
        With Services.Instances(SwitchName)
            If .CredentionalsRembered AndAlso Len(.Username) > 0 Then
                Me.tUsername.Text = .Username
                Me.tPassword.Text = .Password
                Me.checkRemember.Checked = True
            Else
                Me.tUsername.Text = String.Empty
                Me.tPassword.Text = String.Empty
                Me.checkRemember.Checked = True
            End If

            ' Removing before adding keeps one subscription if Init runs again. The empty Catch
            ' swallows any failure from the removal.
            Try : RemoveHandler .LogInStateChanged, AddressOf LogInStateChanged : Catch : End Try
            AddHandler .LogInStateChanged, AddressOf LogInStateChanged

            With Datas.Instances(SwitchName)
                Try : RemoveHandler .LicenseLockChanged, AddressOf _LicenseLockChanged : Catch : End Try
                AddHandler .LicenseLockChanged, AddressOf _LicenseLockChanged
            End With
        End With

        'Handler setzen, der die Sprachbezeichnungen aktualisiert
        AddHandler AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged

        ' Labels and panels are updated on separate threads, so the order in which they finish is
        ' not fixed.
        SetLabelTextsAsync()
        HandlePanelsAsync()
    End Sub

    ''' <summary>
    ''' Detaches the language handler so a disposed control no longer reacts to language changes.
    ''' The instance handlers added in Load and Init stay attached.
    ''' </summary>
    Private Sub UcLogIn_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        RemoveHandler AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged
    End Sub
    ''' <summary>
    ''' Only a lock (True) writes the red registration message and re-evaluates the panels. An
    ''' unlock leaves the label and panels as they are.
    ''' </summary>
    Private Sub _LicenseLockChanged(ByVal locked As Boolean)
        If locked Then
            Dim s As String = LabelTools.Text("mSecureReader.License.error.Locked.DeviceId not registered", "Sie müssen Ihr Gerät registrieren, um den LANLENOR-Reader nutzen zu können.", 0, SwitchName)
            UIs.ControlDelegates.SetLabel(Me.lblInfo, s, Nothing, Color.DarkRed, True, True, Nothing, "")
            HandlePanelsAsync()
        End If
    End Sub
#Region "Sprachverwaltung"
    'Verwaltung der Sprache der Labels ...
    Private Sub AppCore_LanguageChanged(newLanguageId As Short)
        If AppCore.IsInDesignMode Then Exit Sub

        SetLabelTextsAsync()
    End Sub

    ''' <summary>
    ''' Each call starts its own named thread, so overlapping language changes can run SetLabelTexts
    ''' concurrently.
    ''' </summary>
    Private Sub SetLabelTextsAsync()
        If AppCore.IsInDesignMode Then Exit Sub
        Dim t As New Thread(Sub()
                                SetLabelTexts()
                            End Sub)
        t.Name = "SetLabelTexts()"
        t.Start()
    End Sub
    ''' <summary>
    ''' Registers the controls that are not always shown, sets the online or offline title, then
    ''' gives each visible control its text from a label key. The current text is passed as the
    ''' fallback. lblOfflineSrl keeps its current Visible and Enabled values, so its state stays
    ''' under HandlePanels' control.
    ''' </summary>
    Private Sub SetLabelTexts()
        If AppCore.IsInDesignMode Then Exit Sub
        RegisterLabelControlsNotPermanentlyShown()

        SetLabelTextsOnlineOffline()

        ExtendersUi.SetLabelControl(lblUsername, "mSecureReader.UcLogIn.lblUsername.Text", lblUsername.Text, -1, SwitchName, True, True, Nothing, Nothing, "")
        ExtendersUi.SetLabelControl(lblPassword, "mSecureReader.UcLogIn.lblPassword.Text", lblPassword.Text, -1, SwitchName, True, True, Nothing, Nothing, "")
        ExtendersUi.SetCheckboxControl(checkRemember, "mSecureReader.UcLogIn.checkRemember.Text", checkRemember.Text, -1, SwitchName, True, True, checkRemember.Checked, Nothing)
        ExtendersUi.SetLabelControl(lblOfflineSrl, "mSecureReader.UcLogIn.lblOfflineSrl.Text", lblOfflineSrl.Text, -1, SwitchName, lblOfflineSrl.Visible, lblOfflineSrl.Enabled, Nothing, Nothing, "")
        ExtendersUi.SetButtonControl(bLogIn, "mSecureReader.UcLogIn.bLogIn.Text", bLogIn.Text, -1, SwitchName, True, True, Nothing, Nothing, Nothing)

        ExtendersUi.SetLabelControl(lblRegister, "mSecureReader.UcLogIn.lblRegister.Text", lblRegister.Text, -1, SwitchName, True, True, Nothing, Nothing, "")
        ExtendersUi.SetButtonControl(bRegister, "mSecureReader.UcLogIn.bRegister.Text", bRegister.Text, -1, SwitchName, True, True, Nothing, Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' Both title keys are registered on the same label so that either text can be resolved.
    ''' AppCore.IsOnline then picks one. For example, when offline the title uses the offline key
    ''' with "Offline Anmeldung" as the fallback.
    ''' </summary>
    Private Sub SetLabelTextsOnlineOffline()
        If AppCore.IsInDesignMode Then Exit Sub
        ControlsHandler.RegisterControl(Me.lblServiceProviderName, "mSecureReader.UcLogIn.lblTitle.Text.online", SwitchName, Me.lblServiceProviderName.Text)
        ControlsHandler.RegisterControl(Me.lblServiceProviderName, "mSecureReader.UcLogIn.lblTitle.Text.offline", SwitchName, "Offline Anmeldung")
        Dim unchecked As Boolean = False
        Dim notAllowed As String = ""
        If AppCore.IsOnline(unchecked, notAllowed) Then
            ExtendersUi.SetLabelControl(Me.lblServiceProviderName, "mSecureReader.UcLogIn.lblTitle.Text.online", Me.lblServiceProviderName.Text, -1, SwitchName, True, True, Nothing, Nothing, "")
        Else
            ExtendersUi.SetLabelControl(Me.lblServiceProviderName, "mSecureReader.UcLogIn.lblTitle.Text.offline", "Offline Anmeldung", -1, SwitchName, True, True, Nothing, Nothing, "")
        End If
    End Sub
    ''' <summary>
    ''' The dialog title key is registered virtually on the control itself because the dialog is
    ''' only created inside bBrowseSrl_Click.
    ''' </summary>
    Private Sub RegisterLabelControlsNotPermanentlyShown()
        ControlsHandler.RegisterControl(Me.bBrowseSrl, "mSecureReader.UcLogIn.lblTitle.Text.online", SwitchName, "...")
        ControlsHandler.RegisterControl(Me.bLogIn, "mSecureReader.UcLogIn.lblTitle.Text.offline", SwitchName, "Offline Anmeldung")
        ControlsHandler.RegisterControl(Me.lblInfo, "mSecureReader.mSecureReader.LogIn.OK", SwitchName, "Sie wurden erfolgreich angemeldet. Wir leiten Sie gleich weiter...")
        ControlsHandler.RegisterControlVirtual(Me, "dlgOpenSrl", SwitchName, "mSecureReader.UcLogIn.Select SRL.Title", "Lokal gespeicherte Lizenzdatei suchen...")
    End Sub
#End Region

#Region "Panels um- und einschalten, je nach Datenlage ..."
    ''' <summary>
    ''' Uses the same one-thread-per-call pattern as SetLabelTextsAsync. Every online-status,
    ''' license or login-state event leads here.
    ''' </summary>
    Private Sub HandlePanelsAsync()
        If AppCore.IsInDesignMode Then Exit Sub
        Dim uiThreadHandlePanels As New Thread(Sub()
                                                   HandlePanels()
                                               End Sub)
        uiThreadHandlePanels.Name = "HandlePanels()"
        uiThreadHandlePanels.Start()
    End Sub
    ''' <summary>
    ''' The online and offline branches differ only in the flags passed for the offline-license
    ''' label, path box and browse button. Those flags are True only when offline; the label's first
    ''' flag is True in both. The register panel is shown only when no local license exists. The
    ''' credential inputs and login button are re-enabled in every case.
    ''' </summary>
    Private Sub HandlePanels()
        If AppCore.IsInDesignMode Then Exit Sub
        Try
            Dim unchecked As Boolean = False
            Dim notAllowed As String = ""
            If AppCore.IsOnline(unchecked, notAllowed) Then
                ControlDelegates.SetLabel(Me.lblOfflineSrl, Nothing, Nothing, Nothing, True, False, Nothing, "")
                ControlDelegates.SetTextBox(Me.tOfflineSrl, Me.tOfflineSrl.Text, False, False, False, False, True)
                ControlDelegates.SetButton(Me.bBrowseSrl, Me.bBrowseSrl.Text, False, False, Nothing)

            Else
                ControlDelegates.SetLabel(Me.lblOfflineSrl, Nothing, Nothing, Nothing, True, True, Nothing, "")
                ControlDelegates.SetTextBox(Me.tOfflineSrl, Me.tOfflineSrl.Text, True, True, False, False, True)
                ControlDelegates.SetButton(Me.bBrowseSrl, Me.bBrowseSrl.Text, True, True, Nothing)
            End If
            If Datas.Instances(SwitchName).LocalLicenseExists Then
                ControlDelegates.SetPanel(Me.panelRegister, False, False)
            Else
                ControlDelegates.SetPanel(Me.panelRegister, True, True)
            End If

            ControlDelegates.SetTextBox(Me.tUsername, Me.tUsername.Text, True, True, False, False, True)
            ControlDelegates.SetTextBox(tPassword, tPassword.Text, True, True, False, False, True)
            ControlDelegates.SetCheckbox(Me.checkRemember, Me.checkRemember.Text, True, True, Me.checkRemember.Checked)
            ExtendersUi.SetButtonControl(Me.bLogIn, SwitchName, True, True, Nothing, "", Nothing)
        Catch
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' An empty credKey logs in with the typed username and password; a non-empty one logs in by
    ''' credential key. The work runs on a new thread, and bLogIn_Click passes the defaults.
    ''' </summary>
    Public Sub DoLogInAsync(Optional ByVal credKey As String = "", Optional ByVal forceOnline As Boolean = False)
        If AppCore.IsInDesignMode Then Exit Sub
        Dim tLogInAsync As New Thread(Sub()
                                          DoLogIn(credKey, forceOnline)
                                      End Sub)
        tLogInAsync.Name = "UcLogIn.DoLogIn"
        tLogInAsync.Start()
    End Sub
    'wird im Hintergrund ausgeführt ...
    Private Sub DoLogIn(Optional ByVal credKey As String = "", Optional ByVal forceOnline As Boolean = False)
        If AppCore.IsInDesignMode Then Exit Sub
        ' Locks the UI before logging in: it sets a wait cursor, hides the register panel, passes
        ' False for the input and button flags and starts the waiting bar. Exceptions here are
        ' only written to the console, so the login still proceeds.
        Try
            ControlDelegates.SetControl(Me, True, True, Cursors.WaitCursor)

            ControlDelegates.SetPanel(Me.panelRegister, False, False)
            ControlDelegates.SetTextBox(Me.tUsername, Me.tUsername.Text, True, False, False, False, True)
            ControlDelegates.SetTextBox(Me.tPassword, Me.tPassword.Text, True, False, False, False, True)
            ExtendersUi.SetButtonControl(Me.bBrowseSrl, SwitchName, False, True, Nothing, "", Nothing)

            ControlDelegates.SetCheckbox(Me.checkRemember, Me.checkRemember.Text, False, True, Me.checkRemember.Checked)

            ExtendersUi.SetButtonControl(Me.bLogIn, SwitchName, False, False, Nothing, "", Nothing)
            UIs.Telerik.ControlDelegates.SetWaitingBar(Me.wbForm, Me.wbForm.Text, True, True, True)
        Catch ex As Exception
            Console.WriteLine(ex.Message)
        End Try
        With Services.Instances(SwitchName)
            ' Added for each attempt and removed again when LogInCompleted runs.
            AddHandler .LogInCompleted, AddressOf LogInCompleted
            ' A license path is imported before logging in only when its box is visible and not
            ' empty. This lets an offline login use that file.
            If Me.tOfflineSrl.Visible AndAlso Len(Me.tOfflineSrl.Text) > 0 Then
                Dim offlineLicenseFile As New FileInfo(Me.tOfflineSrl.Text)
                Datas.Instances(SwitchName).ImportSrl(offlineLicenseFile, "", Nothing)
            End If
            ' Nothing is treated as empty and whitespace is trimmed. For example, "  " becomes "",
            ' which selects the username login. forceOnline is passed only to that path.
            If IsNothing(credKey) Then credKey = String.Empty
            credKey = Trim(credKey)
            If Len(credKey) = 0 Then
                .LogInAsync(Me.tUsername.Text, Me.tPassword.Text, Me.checkRemember.Checked, forceOnline, Nothing)
            Else
                .LogInByCredKeyAsync(credKey, Nothing)
            End If
        End With

    End Sub
    ''' <summary>
    ''' Removes itself first, so each subscription made in DoLogIn receives only one completion.
    ''' </summary>
    Private Sub LogInCompleted(ByVal result As clsEnumeratorseSecureReaderLogInResult, ByVal message As String)
        If AppCore.IsInDesignMode Then Exit Sub
        RemoveHandler Services.Instances(SwitchName).LogInCompleted, AddressOf LogInCompleted

        ' On success, the green info label appears only when ShowLogInStatusInfos is set, and the
        ' offline handler of the current switch is closed.
        If result = clsEnumeratorseSecureReaderLogInResult.OK Then
            ExtendersUi.SetLabelControl(Me.lblInfo, "mSecureReader.LogIn.OK", "Sie wurden erfolgreich angemeldet. Wir leiten Sie gleich weiter...", -1, SwitchName, Datas.Instances(SwitchName).ShowLogInStatusInfos, True, Nothing, Color.DarkGreen, "")
            App.MasterWindow.CloseOfflineHandler(AppCore.CurrentSwitchName)
        Else
            ControlDelegates.SetLabel(Me.lblInfo, message, Nothing, Color.DarkRed, True, True, Nothing, "")
            ShowOfflineHandlerIfNeededOnOnlineStatusChangedToOffline = True
            With Services.Instances(AppCore.CurrentSwitchName)
                Dim credKey As String = ""
                ' On failure, the offline handler opens only when the service reports offline and
                ' it is not the case that the user is logged in with a valid device id. For
                ' example, offline and not logged in opens the handler and clears the flag; a
                ' failure while online leaves the flag True.
                If Not .IsOnline(False, credKey) Then
                    If Not (Services.Instances(AppCore.CurrentSwitchName).IsLoggedIn AndAlso Datas.Instances(AppCore.CurrentSwitchName).HasValidDeviceId) Then
                        App.MasterWindow.OpenOrDisplayOfflineHandler(AppCore.CurrentSwitchName)
                        ShowOfflineHandlerIfNeededOnOnlineStatusChangedToOffline = False
                    End If
                End If
            End With
        End If
        ' The first SetControl flag is True only on failure. After that, both outcomes re-enable
        ' the inputs and stop the waiting bar. Here the register panel is shown regardless of
        ' whether a local license exists.
        ControlDelegates.SetControl(Me, result <> clsEnumeratorseSecureReaderLogInResult.OK, True, Cursors.Default)
        ControlDelegates.SetPanel(Me.panelRegister, True, True)

        ControlDelegates.SetTextBox(Me.tUsername, Me.tUsername.Text, True, True, False, False, True)
        ControlDelegates.SetTextBox(Me.tPassword, Me.tPassword.Text, True, True, False, False, True)

        ControlDelegates.SetCheckbox(Me.checkRemember, Me.checkRemember.Text, True, True, Me.checkRemember.Checked)

        ControlDelegates.SetButton(Me.bLogIn, Me.bLogIn.Text, True, True, Nothing)
        UIs.Telerik.ControlDelegates.SetWaitingBar(Me.wbForm, Me.wbForm.Text, True, False, False)
    End Sub
    Private Sub bLogIn_Click(sender As Object, e As EventArgs) Handles bLogIn.Click
        If AppCore.IsInDesignMode Then Exit Sub
        DoLogInAsync()
    End Sub

    ''' <summary>
    ''' Enter in either credential box takes the same path as clicking the button.
    ''' </summary>
    Private Sub tTextboxes_KeyUp(sender As Object, e As KeyEventArgs) Handles tUsername.KeyUp, tPassword.KeyUp
        If AppCore.IsInDesignMode Then Exit Sub
        If e.KeyCode = Keys.Enter Then bLogIn_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The filter offers only *.v2.srl files, and the title comes from the key registered virtually
    ''' in RegisterLabelControlsNotPermanentlyShown.
    ''' </summary>
    Private Sub bBrowseSrl_Click(sender As Object, e As EventArgs) Handles bBrowseSrl.Click
        If AppCore.IsInDesignMode Then Exit Sub
        Dim browser As New OpenFileDialog()
        browser.AddExtension = True
        browser.AutoUpgradeEnabled = True
        browser.CheckFileExists = True
        browser.CheckPathExists = True
        browser.DefaultExt = ".v2.Srl"
        browser.DereferenceLinks = True
        browser.Filter = "SecureReader-Lizenzdatei|*.v2.srl"
        browser.FilterIndex = 0

        browser.Multiselect = False
        browser.Title = LabelTools.Text("mSecureReader.UcLogIn.Select SRL.Title", "Lokal gespeicherte Lizenzdatei suchen...", 0, SwitchName)
        browser.ShowDialog()
        ' A cancelled dialog leaves FileName empty, so the box stays unchanged. A chosen path goes
        ' into tOfflineSrl, which DoLogIn imports while the box is visible.
        If Not IsNothing(browser.FileName) AndAlso Len(browser.FileName) > 0 Then
            ControlDelegates.SetTextBox(Me.tOfflineSrl, browser.FileName, True, True, False, True, False)
        End If
        browser = Nothing
    End Sub

    Private Sub bRegister_Click(sender As Object, e As EventArgs) Handles bRegister.Click
        If AppCore.IsInDesignMode Then Exit Sub
        ' Any exception from opening the account manager is ignored, so the click simply has no
        ' effect.
        Try
            ' The account manager registers in the program; its second button still opens the shop's registration.
            AppCore.OpenAccountManager(SwitchName, "")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each visibility change clears the info label. The label is shown only when the instance's
    ''' ShowLogInStatusInfos is set.
    ''' </summary>
    Private Sub UcLogIn_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If AppCore.IsInDesignMode Then Exit Sub
        ControlDelegates.SetLabel(Me.lblInfo, "", Nothing, Color.DarkRed, Datas.Instances(SwitchName).ShowLogInStatusInfos, True, Nothing, "")
    End Sub



    Private Sub lblOfflineSrl_Click(sender As Object, e As EventArgs)
        If AppCore.IsInDesignMode Then Exit Sub

    End Sub

    ''' <summary>
    ''' Writes the current size into lblPortfolioSize. For example, 640 by 480 gives "ucPortfolio",
    ''' a newline, then "640x480".
    ''' </summary>
    Private Sub UcLogIn_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If AppCore.IsInDesignMode Then Exit Sub
        lblPortfolioSize.Text = "ucPortfolio" & vbNewLine & Me.Width & "x" & Me.Height
    End Sub

    Private Sub UcLogIn_DpiChangedAfterParent(sender As Object, e As EventArgs) Handles MyBase.DpiChangedAfterParent

    End Sub
End Class
