' Shows who is logged in for one switch and offers a confirmed log-out. Init subscribes to the
' switch's log-in and licence events, each ending in UpdateInfo, and sets the texts once
' synchronously; language changes redo them on a new thread. UpdateInfo fills the label from a
' localized template whose $[...] placeholders are replaced from the loaded licence.
Option Compare Text

Imports mSecureReaderDataAccess
Imports mSecureReaderDataAccess.DataClasses
Imports veldeDor.Library.mUITools.Windows.UIs
Imports Telerik.WinControls

Partial Public Class UcUserInfo

    Private _SwitchName As String = String.Empty
    Public Property SwitchName() As String
        Get
            If AppCore.IsInDesignMode Then
                Return String.Empty
            End If

            ' Empty or "default" falls back to AppCore.CurrentSwitchName and is cached on first
            ' read, and comparisons ignore case under Option Compare Text.
            If (Len(_SwitchName) = 0) OrElse _SwitchName.Equals("default", StringComparison.OrdinalIgnoreCase) Then
                _SwitchName = AppCore.CurrentSwitchName
            End If

            Return _SwitchName
        End Get
        Set(value As String)
            If AppCore.IsInDesignMode Then Exit Property
            If _SwitchName = value Then Exit Property
            If value.Equals("default", StringComparison.OrdinalIgnoreCase) Then Exit Property
            _SwitchName = value
        End Set
    End Property

    Private Sub UcUserInfo_Load(sender As Object, e As EventArgs) Handles Me.Load
        If mSecureReaderDataAccess.AppCore.IsInDesignMode Then Exit Sub
        Init()
    End Sub

    Private Sub Init()
        If mSecureReaderDataAccess.AppCore.IsInDesignMode Then Exit Sub

        ' Removing before adding keeps a single subscription when Init runs again, so each event
        ' triggers UpdateInfo once rather than once per load.
        RemoveHandler AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged
        AddHandler AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged

        SetLabelTexts()

        Try
            ' The handlers attach to the Services and Datas instances of the switch resolved at
            ' this moment. A later SwitchName change does not move them until Init runs again.
            RemoveHandler Services.Instances(SwitchName).LogInStateChanged, AddressOf LogInStateChanged
        Catch
        End Try
        AddHandler Services.Instances(SwitchName).LogInStateChanged, AddressOf LogInStateChanged
        Try
            RemoveHandler Services.Instances(SwitchName).LogInCompleted, AddressOf LogInCompleted
        Catch
        End Try
        AddHandler Services.Instances(SwitchName).LogInCompleted, AddressOf LogInCompleted
        Try
            RemoveHandler Datas.Instances(SwitchName).LoadLicenseCompleted, AddressOf LoadLicenseCompleted
        Catch
        End Try
        AddHandler Datas.Instances(SwitchName).LoadLicenseCompleted, AddressOf LoadLicenseCompleted

        ' Sets the enabled state before any log-in event has arrived.
        bLogOut.Enabled = Services.Instances(SwitchName).IsLoggedIn
    End Sub
    Private Sub AppCore_LanguageChanged(newLanguageId As Short)
        If mSecureReaderDataAccess.AppCore.IsInDesignMode Then Exit Sub

        SetLabelTextsAsync()
    End Sub

    Private Sub SetLabelTextsAsync()
        If mSecureReaderDataAccess.AppCore.IsInDesignMode Then Exit Sub

        ' Only language changes go through this thread. Init calls SetLabelTexts directly.
        Dim th As New Threading.Thread(Sub() SetLabelTexts()) With {.Name = "SetLabelTexts()"}
        th.Start()
    End Sub
    Private Sub SetLabelTexts()
        If mSecureReaderDataAccess.AppCore.IsInDesignMode Then Exit Sub

        ' Registers the user-info and log-out-question texts under the same keys that UpdateInfo
        ' and bLogOut_Click look up.
        RegisterLabelControlsNotPermanentlyShown()

        ExtendersUi.SetButtonControl(bLogOut, "mSecureReader.UcUserInfo.bLogOut.Text", bLogOut.Text, SwitchName:=SwitchName)
        ' The German text is the default sent along with the key. Its $[...] tokens stay in place
        ' here and are filled later by ReplaceLicensePlaceholders.
        ExtendersUi.SetLabelControl(lblUserInfo, "mSecureReader.UcUserInfo.lblUserInfo.Text",
                                    $"Sie sind angemeldet als '$[Benutzer.Vorname] $[Benutzer.Name]'.{vbCrLf}" &
                                    $"Ihre Kundennummer lautet '$[Benutzer.Kundennummer]'.", SwitchName:=SwitchName)

        ' Runs last, so the raw template just set on the label is replaced by the substituted
        ' text.
        UpdateInfo()
    End Sub

    Private Sub RegisterLabelControlsNotPermanentlyShown()
        ' The invisible panel is a control to register the texts that appear only in dialogues or
        ' are built at run time.
        Dim dialogues As New Panel With {.Name = "Messageboxes & Dialogues", .Visible = False}
        ControlDelegates.AddControlToControls(Me, dialogues, False)
        ControlsHandler.RegisterControlVirtual(dialogues, "UserInfo", SwitchName, "mSecureReader.UcUserInfo.UserInfo",
                                               $"Sie sind angemeldet als '$[Benutzer.Vorname] $[Benutzer.Name]'.{vbCrLf}" &
                                               $"Ihre Kundennummer lautet '$[Benutzer.Kundennummer]'.")
        ControlsHandler.RegisterControlVirtual(dialogues, "Question LogOut", SwitchName, "mSecureReader.UcUserInfo.bLogOut.Text.Question", "Wollen Sie sich definitiv mit der Kundennummer [$[Benutzer.Kundennummer]] im Reader abmelden?")
    End Sub

    Private Sub LogInStateChanged(loggedIn As Boolean, changedSwitchName As String)
        ' Only this event carries a switch name, and changes for other switches are ignored. The
        ' two handlers below refresh without a check.
        If Not changedSwitchName = SwitchName Then Exit Sub
        UpdateInfo()
    End Sub
    Private Sub LogInCompleted(result As srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult, message As String)
        UpdateInfo()
    End Sub
    Private Sub LoadLicenseCompleted(result As Boolean, message As String, forced As Boolean, userState As Object)
        UpdateInfo()
    End Sub
    Public Sub UpdateInfo()
        If mSecureReaderDataAccess.AppCore.IsInDesignMode Then Exit Sub

        With Services.Instances(SwitchName)
            ' Text appears only when both hold, since the placeholders are filled from the loaded
            ' licence.
            If .IsLoggedIn AndAlso Datas.Instances(SwitchName).LicenseLoaded Then
                Dim info As String = LabelTools.Text("mSecureReader.UcUserInfo.UserInfo",
                                    $"Sie sind angemeldet als '$[Benutzer.Vorname] $[Benutzer.Name]'.{vbCrLf}" &
                                    $"Ihre Kundennummer lautet '$[Benutzer.Kundennummer]'.",
                                    SwitchName:=SwitchName)
                info = Datas.Instances(SwitchName).ReplaceLicensePlaceholders(info)

                ControlDelegates.SetLabel(lblUserInfo, info, Nothing, "")
                ExtendersUi.SetButtonControl(bLogOut, "mSecureReader.UcUserInfo.bLogOut.Text", bLogOut.Text, , SwitchName)
            Else
                ControlDelegates.SetLabel(lblUserInfo, "", Nothing, "")
                ' When logged out or without a license, the label is blanked and the button is set
                ' through the other argument set; the log-out stays while logged in, so a refused licence does not lock the user in.
                ExtendersUi.SetButtonControl(bLogOut, "mSecureReader.UcUserInfo.bLogOut.Text", bLogOut.Text, , SwitchName, .IsLoggedIn, .IsLoggedIn)
            End If
        End With
    End Sub

    Private Sub bLogOut_Click(sender As Object, e As EventArgs) Handles bLogOut.Click
        If mSecureReaderDataAccess.AppCore.IsInDesignMode Then Exit Sub

        Dim t As String = LabelTools.Text("mSecureReader.UcUserInfo.bLogOut.Text.Question",
                               "Wollen Sie sich definitiv mit der Kundennummer [$[Benutzer.Kundennummer]] im Reader abmelden?", SwitchName:=SwitchName)
        ' The question's placeholder is substituted from the same licence data the label uses.
        t = Datas.Instances(SwitchName).ReplaceLicensePlaceholders(t)
        Dim ret As DialogResult = RadMessageBox.Show(t, LabelTools.DefaultTextQuestion(SwitchName:=SwitchName), MessageBoxButtons.YesNo, RadMessageIcon.Question)
        ' Any answer other than Yes leaves the session unchanged.
        If ret = DialogResult.Yes Then
            Services.Instances(SwitchName).LogOut()
        End If
    End Sub


End Class
