' Restores the main splitter position from a per-switch JSON layout file, applies the switch's
' title and icon to the form, and handles AppCore events for login, online status and language
' changes. The handlers refresh menus and label texts and keep the AppCore replacement tokens
' ($[LogInState], $[OnlineStatus] and the $[Language.*] set) in step with the current switch.
' Label texts are refreshed on a separate, newly started thread.
Imports System.IO
Imports System.Threading

Imports veldeDor.Library.mAppSettings
Imports veldeDor.Library.mExtenders
Imports veldeDor.Library.mUITools.Windows

Imports mSecureReaderDataAccess
Imports mSecureReaderDataAccess.DatasInstance
Imports mSecureReaderDataAccess.DataClasses
Imports mSecureReaderDataAccess.srStammdaten
Imports System.Text.Json

Partial Public Class FormMainDPI
    Inherits _BaseForm

#Region "Methods"

#Region "Form"

    Private Sub LoadMainSplitterPosition()
        Try
            ' The layout file lives under the user path in the current switch's config\layouts
            ' folder; when it is absent nothing is changed and the splitter keeps its existing
            ' position.
            If File.Exists(ConcatPath(Paths.UserPath, AppCore.CurrentSwitchName & "\config\layouts\MainSplitter.cfg")) = True Then
                Dim jsonDictionary As Dictionary(Of String, Object) = JsonSerializer.Deserialize(Of Dictionary(Of String, Object))(ConcatPath(Paths.UserPath, AppCore.CurrentSwitchName & "\config\layouts\MainSplitter.cfg").ToFileInfo.ToText(Nothing), AppCore.GetSerializerOptionsInstance)
                If IsNothing(jsonDictionary) = False Then
                    If jsonDictionary.ContainsKey("SplitterDistance") = True Then
                        ' The stored number is passed through App.ScaleValueForCurrentDPI before
                        ' it reaches the splitter, while the next line gives UcPortfolio the raw
                        ' stored number. A value whose text is not numeric makes CInt throw and
                        ' lands in the Catch.
                        Me.SplitContainer1.SplitterDistance = App.ScaleValueForCurrentDPI(CInt(jsonDictionary("SplitterDistance").ToString))
                        Me.UcPortfolio.Width = CInt(jsonDictionary("SplitterDistance").ToString)
                    End If
                End If
            End If
        Catch exc As Exception
            ' Any failure here, such as unreadable JSON or a non-numeric distance, is shown to the
            ' user and logged, and the form carries on loading.
            MessageBox.Show(exc.Message, "SplitterDistance not set", MessageBoxButtons.OK, MessageBoxIcon.Error)
            AppCore.DebugMessage("AppCore_RestoreMainWindow.Exception.b", "Restore last Size and Position fail (b): " & exc.Message, "")
        End Try
    End Sub

    Private Sub ConfigurationRead(switchName As String)
        With Datas.Instances(switchName)
            ' Width and height are passed as -1 and the last flag as False, unlike SetLabelTexts,
            ' which passes the form's current size and True.
            SetForm(Me, .AppTitle, .AppIcon, True, True, -1, -1, False)
            AppCore.DebugMessage("AppCore_ConfigurationRead", "Configuration read", switchName)
        End With
    End Sub

#End Region

#Region "Logged in/out"

    Private Sub LogInStateChanged(loggedIn As Boolean, switchName As String)

        ' Events for any switch other than the current one are ignored, so neither the menus nor
        ' the $[LogInState] token change.
        If switchName = AppCore.CurrentSwitchName Then

            Dim instance As ServiceInstance = Services.Instances(switchName)

            FillMenuesAsync()

            ' The token holds either "loggedin" or "not loggedin".
            AppCore.SetReplacesItem("$[LogInState]", IIf(loggedIn = True, "loggedin", "not loggedin"))

        End If

    End Sub

#End Region

#Region "StatusChanged"

    Private Sub AppCore_StatusChanged(switchName As String, source As String, message As String, userState As Object)
        AppCore.DebugMessage(source, message, switchName)
    End Sub

    Private Sub AppCore_OnlineStatusChanged(instanceInfos As List(Of mSecureReaderDataAccess.Instance))
        ' $[OnlineStatus] becomes "offline" if at least one instance reports IsOnline False; an
        ' empty list makes Any false and so yields "online".
        If instanceInfos.Any(Function(i) i.IsOnline = False) Then
            Dim t As String = String.Empty
            For Each instance As mSecureReaderDataAccess.Instance In instanceInfos
                If instance.IsOnline = True Then
                    t &= instance.Title & " => " & LabelTools.Text("mSecureReader.Status.Online.OK", "verbunden", 0, AppCore.CurrentSwitchName) & vbCrLf & vbCrLf
                Else
                    t &= instance.Title & " => " & LabelTools.Text("mSecureReader.Status.Online.fail", "Verbindungsprobleme", 0, AppCore.CurrentSwitchName) & vbCrLf & instance.LastOnlineCheckMessage & vbCrLf & vbCrLf
                End If
            Next
            AppCore.DebugMessage("AppCore_OnlineStatusChanged", "offline", AppCore.CurrentSwitchName)
            AppCore.SetReplacesItem("$[OnlineStatus]", "offline")
        Else
            AppCore.DebugMessage("AppCore_OnlineStatusChanged", "online", AppCore.CurrentSwitchName)
            AppCore.SetReplacesItem("$[OnlineStatus]", "online")
        End If
    End Sub

    Private Sub AppCore_LanguageChanged(newLanguageId As Short)

        FillMenuesAsync()
        SetLabelTextsAsync()

        AppCore.DebugMessage("AppCore_LanguageChanged", "Language changed to " & newLanguageId.ToString, AppCore.CurrentSwitchName)

        ' Language.Id comes from the argument. The other three tokens come from the matching entry
        ' of the UI language list.
        With Datas.Instances(AppCore.CurrentSwitchName).LanguageItems(DatasInstance.eLanguagesType.Ui, False).FirstOrDefault(Function(l As Languages) l.Id = newLanguageId)
            ' The id token is taken from the argument itself, not from the matched language entry.
            AppCore.SetReplacesItem("$[Language.Id]", CInt(newLanguageId).ToString)
            AppCore.SetReplacesItem("$[Language.Code]", .Code)
            AppCore.SetReplacesItem("$[Language.IsoCode]", .IsoCode)
            AppCore.SetReplacesItem("$[Language.Title]", .Bezeichnung)
        End With

    End Sub

#End Region

#Region "SetLabelTexts"

    Private Sub SetLabelTextsAsync()
        ' The thread is started and not joined, so SetLabelTextsAsync returns at once and the
        ' caller does not wait for the labels to refresh.
        Dim thr As New Thread(
            Sub()
                SetLabelTexts()
            End Sub) With {.Name = "SetLabelTexts()"}
        thr.Start()
    End Sub
    Private Sub SetLabelTexts()
        With Datas.Instances(AppCore.CurrentSwitchName)
            ' The form's current Width and Height are passed, with True as the last flag.
            SetForm(Me, .AppTitle, .AppIcon, True, True, Me.Width, Me.Height, True)
            RegisterLabelControlsNotPermanentlyShown()
        End With
    End Sub

#End Region

#End Region

End Class
