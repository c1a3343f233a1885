' A user control that announces an available online update. On load it subscribes to language
' changes and fills its labels, description box, button and download link on a worker thread,
' using the version record from VersionOnline. That record stays in a field, and the update button
' later opens its URL in the default handler if it is an absolute http or https address. The link
' label opens its own text the same way, and each attempt is written to the protocol log. Option
' Compare Text makes = and <> on strings case-insensitive throughout.
Option Compare Text
Imports mSecureReaderDataAccess.AppCore
Imports mSecureReaderDataAccess.srStammdaten
Imports veldeDor.Library.mExtenders.ExtendStrings
Imports veldeDor.Library.mUITools.Windows.UIs
Imports mSecureReaderDataAccess.Services
Imports mSecureReaderDataAccess
Imports mSecureReaderDataAccess.DataClasses

Public Class UcUpdateInfo
    Dim ControlGuid As String = Guid.NewGuid().ToString()
    Private _SwitchName As String = String.Empty
    ''' <summary>
    ''' Stays Nothing until SetLabelTexts has run on its worker thread. A click before then makes
    ''' version._Url throw inside the Try, which ends in the error path.
    ''' </summary>
    Dim version As clsEnumeratorsstructReaderInfo = Nothing
    ''' <summary>
    ''' The getter falls back to CurrentSwitchName when the name is empty or "default" and keeps
    ''' that result. The setter ignores "default" and, because of Option Compare Text, ignores a
    ''' value that differs only in case.
    ''' </summary>
    Public Property SwitchName As String
        Get
            ' In the designer it returns early without touching the backing field.
            If IsInDesignMode() Then
                Return String.Empty
            End If
            If Len(_SwitchName) = 0 OrElse _SwitchName.Equals("default", StringComparison.OrdinalIgnoreCase) Then
                _SwitchName = CurrentSwitchName
            End If
            Return _SwitchName
        End Get
        Set(ByVal value As String)
            If _SwitchName <> value AndAlso Not value.Equals("default", StringComparison.OrdinalIgnoreCase) Then
                _SwitchName = value
            End If
        End Set
    End Property

    Private Sub UcUpdateInfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The designer never subscribes or starts the worker thread.
        If IsInDesignMode() Then Return
        AddHandler LanguageChanged, AddressOf AppCore_LanguageChanged
        SetLabelTextsAsync()
    End Sub

    Private Sub UcUpdateInfo_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        ' Unsubscribes so the event source no longer calls into the disposed control.
        RemoveHandler LanguageChanged, AddressOf AppCore_LanguageChanged
    End Sub
    Private Sub AppCore_LanguageChanged(ByVal newLanguageId As Short)
        SetLabelTextsAsync()
    End Sub

    ''' <summary>
    ''' Starts a new foreground thread on every call, so the VersionOnline lookup runs off the UI
    ''' thread. Control writes in SetLabelTexts go through the ControlDelegates setters.
    ''' </summary>
    Private Sub SetLabelTextsAsync()
        Dim t As System.Threading.ThreadStart = Sub ()
                                                    SetLabelTexts()
                                                End Sub

        Dim thread As System.Threading.Thread = New System.Threading.Thread(t)
        thread.Name = "SetLabelTexts()"

        thread.Start()
    End Sub

    Private Sub SetLabelTexts()
        version = VersionOnline()
        ' Takes the localized text keyed by full type name plus control name, falling back to the
        ' current text, then fills "$[Version]". For example, "Version $[Version]" with
        ' VersionOnlineString "3.2" becomes "Version 3.2".
        veldeDor.Library.mUITools.Windows.UIs.Telerik.ControlDelegates.SetLabel(lblTitle, Replace(LabelTools.Text(Me.GetType.FullName & ".lblTitle.Text", lblTitle.Text), "$[Version]", VersionOnlineString))
        veldeDor.Library.mUITools.Windows.UIs.Telerik.ControlDelegates.SetLabel(lblInfo, Replace(LabelTools.Text(Me.GetType.FullName & ".lblInfo.Text", lblInfo.Text), "$[Version]", VersionOnlineString))
        Dim tmp As String = String.Empty
        ' The first matching language wins, and any other language gets the German description.
        Select Case LanguageTools.CurrentLanguageId

            Case LanguageTools.GetLanguageIdOfLanguageCode("de")
                tmp = version._Description_D
            Case LanguageTools.GetLanguageIdOfLanguageCode("it")
                tmp = version._Description_I
            Case LanguageTools.GetLanguageIdOfLanguageCode("fr")
                tmp = version._Description_F
            Case LanguageTools.GetLanguageIdOfLanguageCode("en")
                tmp = version._Description_E
            Case Else
                tmp = version._Description_D
        End Select
        ' Removes each run of exactly six spaces, so twelve spaces vanish and seven leave one.
        If tmp.Contains("      ") Then
            tmp = Replace(tmp, "      ", "")
        End If
        veldeDor.Library.mUITools.Windows.UIs.Telerik.ControlDelegates.SetTextBox(tVersionsInfos, tmp)

        veldeDor.Library.mUITools.Windows.UIs.Telerik.ControlDelegates.SetButton(bUpdate, LabelTools.Text(Me.GetType.FullName & ".bUpdate.Text", bUpdate.Text))
        ' The link is the shop URL joined with "downloads/", the upper-cased language code and
        ' "/ContentSimple", for example "downloads/FR/ContentSimple" for "fr".
        veldeDor.Library.mUITools.Windows.UIs.Telerik.ControlDelegates.SetLabel(lblLink, ConcatUrl(Datas.Instances("").ShopURL(False), "downloads/" & LanguageTools.CurrentLanguageCode.ToUpper & "/ContentSimple"))


        ' Runs after every refresh, so each language change adds another hidden "Messageboxes"
        ' panel.
        RegisterLabelControlsNotPermanentlyShown()
    End Sub

    Private Sub RegisterLabelControlsNotPermanentlyShown()
        Dim panel As New Panel
        panel.Name = "Messageboxes"
        panel.Visible = False
        ControlDelegates.AddControlToControls(Me, panel, False)
        ' Registers the download-error text under the same key that bUpdate_Click looks up, with
        ' the German text as default.
        ControlsHandler.RegisterControlVirtual(panel, "Error Download", CurrentSwitchName, "mSecureReader.UcDocument.Download Update.error",
                                 "Der Download hat leider nicht geklappt." & vbCrLf & vbCrLf & "Fehlermeldung: $[Error]" &
                                 vbCrLf & vbCrLf &
                                 "Bitte versuchen Sie es mit ihrem Internet-Browser, indem Sie das Update direkt im Shop herunterladen oder setzen Sie sich mit uns in Verbindung.")
    End Sub

    Private Sub bUpdate_Click(sender As Object, e As EventArgs) Handles bUpdate.Click
        Dim link As String = String.Empty

        Dim isNothingVersionOnline As Boolean = False
        Dim isnothingVersionUrl As Boolean = False
        Dim IsNothingVersionInCore As Boolean = False

        ' These flags record which part of the version record was missing and go into both log
        ' entries.
        If IsNothing(version) Then
            isNothingVersionOnline = True
        Else
            If IsNothing(version._Url) Then
                isnothingVersionUrl = True
            End If
            If IsNothing(version._Version) Then
                IsNothingVersionInCore = True
            End If
        End If


        Try
            link = version._Url
            ' Throwing here sends any non-http(s) URL into the same catch path, so Process.Start
            ' only receives web addresses.
            If Not IsWebUrl(link) Then
                Throw New UriFormatException()
            End If
            Process.Start(link)
            ' The version column is empty when _Version is Nothing.
            Datas.Instances("").AddProtocolAsync(clsEnumeratorseProtocol_Type.Protocol, Me.GetType.Name() & ".bUpdate_Click()", "SecureReader-Update started", "", "", If(IsNothingVersionInCore, "", version._Version.ToString),
                        link, isNothingVersionOnline.ToString, isnothingVersionUrl.ToString, IsNothingVersionInCore.ToString, "", "", "", "", "")
        Catch ex As Exception
            ' In the error entry, the sixth argument records whether the whole version record was
            ' Nothing.
            Datas.Instances("").AddProtocolAsync(clsEnumeratorseProtocol_Type.Error, Me.GetType.Name() & ".bUpdate_Click()", "could not start Download", ex.Message, "", IsNothing(version).ToString,
                        link, isNothingVersionOnline.ToString, isnothingVersionUrl.ToString, IsNothingVersionInCore.ToString, "", "", "", "", "")
            ' Replace takes its comparison from Option Compare Text, so "$[ERROR]" matches the
            ' "$[Error]" placeholder.
            Telerik.WinControls.RadMessageBox.Show(Replace(LabelTools.Text("mSecureReader.UcDocument.Download Update.error", "Der Download hat leider nicht geklappt." & vbCrLf & vbCrLf & "Fehlermeldung: $[Error]" &
                                                vbCrLf & vbCrLf &
                                                "Bitte versuchen Sie es mit ihrem Internet-Browser, indem Sie das Update direkt im Shop herunterladen oder setzen Sie sich mit uns in Verbindung."), "$[ERROR]", ex.Message),
                                    LabelTools.DefaultTextError, MessageBoxButtons.OK, Telerik.WinControls.RadMessageIcon.Error)
        End Try
    End Sub

    Private Shared Function IsWebUrl(value As String) As Boolean
        Dim parsed As Uri = Nothing
        Return Uri.TryCreate(value, UriKind.Absolute, parsed) AndAlso
            (String.Equals(parsed.Scheme, Uri.UriSchemeHttp, StringComparison.OrdinalIgnoreCase) OrElse
             String.Equals(parsed.Scheme, Uri.UriSchemeHttps, StringComparison.OrdinalIgnoreCase))
    End Function

    ''' <summary>
    ''' Uses the same check as the update button, but on failure it only logs and shows no message
    ''' box.
    ''' </summary>
    Private Sub lblLink_Click(sender As Object, e As EventArgs) Handles lblLink.Click
        Try
            If Not IsWebUrl(lblLink.Text) Then
                Throw New UriFormatException()
            End If
            Process.Start(lblLink.Text)
            Datas.Instances("").AddProtocolAsync(clsEnumeratorseProtocol_Type.Protocol, Me.GetType.Name() & ".lblLink_Click()", "SecureReader-Update started", "", "", "",
                        lblLink.Text, "", "", "", "", "", "", "", "")
        Catch ex As Exception
            Datas.Instances("").AddProtocolAsync(clsEnumeratorseProtocol_Type.Error, Me.GetType.Name() & ".lblLink_Click()", "could not start Download", ex.Message, "", "",
                        lblLink.Text, "", "", "", "", "", "", "", "")
        End Try
    End Sub

End Class
