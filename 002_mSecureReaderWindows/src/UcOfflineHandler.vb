' Shows the offline notice for one switch and picks its message by checking the connection in the
' background. On load it sets the title, the button and a loading placeholder, then starts a
' worker thread. That thread asks AppCore for the shop's online state and, when the shop is up,
' for the general online state. It fills the info label with the matching text, putting the error
' text in place of $[ERROR], and sets the proxy settings control. A language change reruns the
' same setup on a new thread, which repeats the check. Option Compare Text makes = and <> on
' strings in this file case-insensitive.
Option Compare Text
Imports System.Threading
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ProgressBar
Imports System.Security.Cryptography
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Tab
Imports System.Collections.Generic
Imports mSecureReaderDataAccess
Imports mSecureReaderDataAccess.DataClasses
Imports mSecureReaderDataAccess.srStammdaten
Imports veldeDor.Library.mUITools.Windows.UIs.Telerik.ControlDelegates
Imports UiControlDelegates = veldeDor.Library.mUITools.Windows.UIs.ControlDelegates
Imports Telerik.WinControls.UI

Public Class UcOfflineHandler
    Inherits _BaseControl
    Private ControlGuid As String = System.Guid.NewGuid.ToString
    Private _SwitchName As String = String.Empty
    ''' <summary>
    ''' Resolved lazily: the getter resolves the name once and stores it in the field, so a later
    ''' change of AppCore.CurrentSwitchName does not affect a control whose name is already stored.
    ''' </summary>
    Public Property SwitchName As String
        Get
            ' In the designer no AppCore lookup happens and the field stays untouched.
            If AppCore.IsInDesignMode Then Return String.Empty
            ' An empty field or any casing of "default" is replaced by the current switch. For
            ' example, "Default" becomes AppCore.CurrentSwitchName because of OrdinalIgnoreCase.
            If Len(_SwitchName) = 0 OrElse _SwitchName.Equals("default", StringComparison.OrdinalIgnoreCase) Then _SwitchName = AppCore.CurrentSwitchName
            Return _SwitchName
        End Get
        Set(value As String)
            ' Assigning "default" never changes the field, so the getter keeps falling back to the
            ' current switch. Because of Option Compare Text, assigning "ABC" over "abc" counts as
            ' equal and is skipped.
            If Not Me._SwitchName = value AndAlso Not value.Equals("default", StringComparison.OrdinalIgnoreCase) Then
                Me._SwitchName = value
            End If
        End Set
    End Property
    Public Property ConnectionErrorMessage As String = String.Empty
    Public Property CheckedUrl As String = String.Empty

    Private Sub UcOfflineHandler_Load(sender As Object, e As EventArgs) Handles Me.Load
        If AppCore.IsInDesignMode Then Exit Sub
        ' Paired with the RemoveHandler in Disposed, so AppCore's event stops calling into a
        ' disposed control.
        AddHandler AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged
        SetLabelTexts()
    End Sub

    Private Sub UcOfflineHandler_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        RemoveHandler AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged
    End Sub
    ''' <summary>
    ''' The new language id is not used here. All texts are simply set again off the UI thread.
    ''' </summary>
    Private Sub AppCore_LanguageChanged(newLanguageId As Short)
        SetLabelTextsAsync()
    End Sub
    Private Sub SetLabelTextsAsync()
        ' Each call starts its own thread, so two quick language changes can run SetLabelTexts,
        ' and with it CheckStates, at the same time.
        Dim Thread As Thread = New Thread(
            Sub()
                SetLabelTexts()
            End Sub) With {.Name = "SetLabelTexts()"}
        Thread.Start()
    End Sub
    ''' <summary>
    ''' Runs on the UI thread from Load and on a worker thread after a language change. The order is
    ''' title, the four info texts, the loading placeholder, the button, and finally the connection
    ''' check.
    ''' </summary>
    Private Sub SetLabelTexts()
        SetLabel(lblTitle, LabelTools.Text("mSecureReader.FormOfflineHandler.lblTitle.Text", lblTitle.Text, 0, SwitchName), Nothing, Nothing, True, True, Nothing)
        SetLabelControl(lblInfo, "mSecureReader.FormOfflineHandler.lblInfo.Text.Connection OK", "Ihre Reader-Software benötigt eine intakte Internetverbindung zu https://shop.publisher.example, um aktuelle Daten zu laden." & vbCrLf &
                                         "Das zuvor entdeckte Verbindungsproblem scheint nur temporär gewesen zu sein." & vbCrLf &
                                         "Bitte stellen Sie sicher, dass die Verbindung steht und versuchen Sie es erneut, mit Klick auf <Reader jetzt starten>." & vbCrLf & vbCrLf &
                                         "Fehlermeldung: $[ERROR]", -1, SwitchName, False, False, Nothing, Nothing, Nothing)
        SetLabelControl(lblInfo, "mSecureReader.FormOfflineHandler.lblInfo.Text.Service not accessible", "Ihre Reader-Software benötigt eine intakte Internetverbindung zu https://shop.publisher.example, um aktuelle Daten zu laden." & vbCrLf &
                                         "Bitte stellen Sie sicher, dass die Verbindung steht." & vbCrLf & vbCrLf &
                                         "Fehlermeldung: $[ERROR]", -1, SwitchName, False, False, Nothing, Nothing, Nothing)
        SetLabelControl(lblInfo, "mSecureReader.FormOfflineHandler.lblInfo.Text.Shop offline", "Ihre Reader-Software benötigt eine intakte Internetverbindung zu https://shop.publisher.example, um einige Daten zu laden." & vbCrLf &
                                         "Aktuell ist jedoch das Online-System nicht erreichbar." & vbCrLf &
                                         "Wir entschuldigen uns und bitten Sie, es später nocheinmal zu versuchen." & vbCrLf & vbCrLf &
                                         "Fehlermeldung: $[ERROR]", -1, SwitchName, False, False, Nothing, Nothing, Nothing)
        SetLabelControl(lblInfo, "mSecureReader.FormOfflineHandler.lblInfo.Text.PC offline", "Ihre Reader-Software benötigt eine intakte Internetverbindung zu https://shop.publisher.example, um einige Daten zu laden." & vbCrLf &
                                         "Die Reader-Software kann jedoch keine Verbindung mit dem Internet herstellen." & vbCrLf &
                                         "Bitte stellen Sie sicher, dass die Verbindung möglich ist und funktioniert." & vbCrLf & vbCrLf &
                                         "Fehlermeldung: $[ERROR]", -1, SwitchName, False, False, Nothing, Nothing, Nothing)
        SetLabel(lblInfo, LabelTools.DefaultTextLoading(0, ""), Nothing, Nothing, True, True, Nothing)

        SetButton(bEnd, LabelTools.Text("mSecureReader.FormOfflineHandler.bEnd.Text", bEnd.Text, 0, SwitchName), True, True, Nothing, -1, -1)

        ' Started last, so the loading text is already shown while the possibly slow online checks
        ' run.
        CheckStatesAsync()
    End Sub

    Private Sub bContinue_Click(sender As Object, e As EventArgs) Handles bContinue.Click
        ' Settings are saved before the protocol entry is written and the master window closes
        ' this handler for the switch.
        AppCore.SaveAllSettings()
        ' Logs the restart together with the values that ConnectionErrorMessage and CheckedUrl
        ' hold at the time of the click.
        Datas.Instances(SwitchName).AddProtocolAsync(clsEnumeratorseProtocol_Type.ProtokollMeldung, "FormOfflineHandler.bContinue_Click()", "Connection changed -> restart", "", "", ConnectionErrorMessage, CheckedUrl, "", "", "", "", "", "", "", "")
        App.MasterWindow.CloseOfflineHandler(SwitchName)
    End Sub

    Private Sub CheckStatesAsync()
        Dim Thread As Thread = New Thread(
            Sub()
                CheckStates()
            End Sub) With {.Name = "CheckStates()"}
        Thread.Start()
    End Sub

    ''' <summary>
    ''' Runs on a worker thread. Each branch adds the $[ERROR] entry to the replacement list and
    ''' passes it, with both flags True, to the info label.
    ''' </summary>
    Private Sub CheckStates()
        Dim ReplaceStrings As New List(Of KeyValuePair(Of String, String))
        ' The $[Url] entry only matters for texts that contain that placeholder. None of the
        ' default texts here contain it.
        ReplaceStrings.Add(New KeyValuePair(Of String, String)("$[Url]", Services.Instances(SwitchName).WsBaseURL(False)))
        Dim ErrorMessage As String = String.Empty
        ' ErrorMessage is passed as a variable into the check, and its value afterwards is what
        ' replaces $[ERROR]. A state not listed below matches no case, so the label keeps the
        ' loading text and the proxy control is left unchanged.
        Select Case AppCore.IsOnlineShop(True, False, ErrorMessage)
            Case ServiceInstance.eShopOnlineState.ShopOnline
                ' With the shop reachable, a second check chooses between the "temporary problem"
                ' text and the "service not accessible" text. ErrorMessage is whatever it holds
                ' after this second call.
                If AppCore.IsOnline(True, ErrorMessage) Then
                    ReplaceStrings.Add(New KeyValuePair(Of String, String)("$[ERROR]", ErrorMessage))
                    SetLabelControl(lblInfo, "mSecureReader.FormOfflineHandler.lblInfo.Text.Connection OK", "Ihre Reader-Software benötigt eine intakte Internetverbindung zu https://shop.publisher.example, um aktuelle Daten zu laden." & vbCrLf & vbCrLf &
                                             "Das zuvor entdeckte Verbindungsproblem scheint nur temporär gewesen zu sein." & vbCrLf &
                                             "Bitte stellen Sie sicher, dass die Verbindung steht und versuchen Sie es erneut, mit Klick auf <Reader jetzt starten>." & vbCrLf & vbCrLf &
                                             "Fehlermeldung: $[ERROR]", -1, SwitchName, True, True, ReplaceStrings, Nothing, Nothing)
                Else
                    ReplaceStrings.Add(New KeyValuePair(Of String, String)("$[ERROR]", ErrorMessage))
                    SetLabelControl(lblInfo, "mSecureReader.FormOfflineHandler.lblInfo.Text.Service not accessible", "Ihre Reader-Software benötigt eine intakte Internetverbindung zu https://shop.publisher.example, um aktuelle Daten zu laden." & vbCrLf & vbCrLf &
                                             "Bitte stellen Sie sicher, dass die Verbindung steht." & vbCrLf & vbCrLf &
                                             "Fehlermeldung: $[ERROR]", -1, SwitchName, True, True, ReplaceStrings, Nothing, Nothing)
                End If
                ' Called with True, True in both the ShopOnline and PcOffline branches. Only the
                ' ShopOffline branch passes False as the first argument.
                UiControlDelegates.SetControl(UcProxyConfig, True, True, Cursors.Default)
            Case ServiceInstance.eShopOnlineState.ShopOffline
                ReplaceStrings.Add(New KeyValuePair(Of String, String)("$[ERROR]", ErrorMessage))
                SetLabelControl(lblInfo, "mSecureReader.FormOfflineHandler.lblInfo.Text.Shop offline", "Ihre Reader-Software benötigt eine intakte Internetverbindung zu https://shop.publisher.example, um einige Daten zu laden." & vbCrLf & vbCrLf &
                                         "Aktuell ist jedoch das Online-System nicht erreichbar." & vbCrLf &
                                         "Wir entschuldigen uns und bitten Sie, es später nocheinmal zu versuchen." & vbCrLf & vbCrLf &
                                         "Fehlermeldung: $[ERROR]", -1, SwitchName, True, True, ReplaceStrings, Nothing, Nothing)
                UiControlDelegates.SetControl(UcProxyConfig, False, True, Cursors.Default)
            Case ServiceInstance.eShopOnlineState.PcOffline
                ReplaceStrings.Add(New KeyValuePair(Of String, String)("$[ERROR]", ErrorMessage))
                SetLabelControl(lblInfo, "mSecureReader.FormOfflineHandler.lblInfo.Text.PC offline", "Ihre Reader-Software benötigt eine intakte Internetverbindung zu https://shop.publisher.example, um einige Daten zu laden." & vbCrLf & vbCrLf &
                                         "Die Reader-Software kann jedoch keine Verbindung mit dem Internet herstellen." & vbCrLf &
                                         "Bitte stellen Sie sicher, dass die Verbindung möglich ist und funktioniert." & vbCrLf & vbCrLf &
                                         "Fehlermeldung: $[ERROR]", -1, SwitchName, True, True, ReplaceStrings, Nothing, Nothing)
                UiControlDelegates.SetControl(UcProxyConfig, True, True, Cursors.Default)
        End Select
    End Sub

    ''' <summary>
    ''' Ends the whole application directly, without the settings save and protocol entry that the
    ''' continue button performs.
    ''' </summary>
    Private Sub bEnd_Click(sender As Object, e As EventArgs) Handles bEnd.Click
        System.Windows.Forms.Application.Exit()
    End Sub
End Class
