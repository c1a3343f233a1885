' Shows the shop URL of the assigned Instance and checks whether it is reachable, first when the
' control loads and again on each click of bTest. Each check runs TestConnection on a new thread,
' which sets Connected and colors bTest green when IsOnline succeeds or red otherwise. Label texts
' are set on load and set again on a separate thread whenever AppCore raises LanguageChanged, and
' the handler is detached on dispose. Instance must be assigned before Load fires, because Load
' reads Instance.SwitchName.
Imports mSecureReader_Windows.mExtenders.ControlExtenders
Imports mSecureReaderDataAccess
Imports veldeDor.Library.mUITools.Windows

Public Class UcConnectionTest

    ''' <summary>
    ''' The Instance assigned to the control
    ''' </summary>
    ''' <returns></returns>
    Public Property Instance As Instance = Nothing


    ''' <summary>
    ''' Holds the result of the most recent TestConnection and stays False until a check has
    ''' finished.
    ''' </summary>
    Public Property Connected As Boolean = False

    Private Sub UcConnectionTest_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' In design mode the rest of the setup, including the service lookup and the connection
        ' test, is skipped.
        If AppCore.IsInDesignMode Then Return

        'url anzeigen
        lblUrl.Text = Services.Instances(Instance.SwitchName).ShopURL(False)

        ToolTipMain.SetToolTip(lblUrl, lblUrl.Text)

        'add language change watcher
        AddHandler AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged

        SetLabelTexts()

        'Bei Aktivierung Offline-Test ausführen
        TestConnectionAsync()
    End Sub

    Private Sub UcConnectionTest_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        ' Detaches the handler so later language changes no longer call into a disposed control.
        RemoveHandler AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged
    End Sub

    Private Sub AppCore_LanguageChanged(newLanguageId As Short)
        SetLabelTextsAsync()
    End Sub

    Private Sub SetLabelTextsAsync()
        'Asynchron auf anderem Thread ausführen
        Dim tSetLabelTexts As New Threading.Thread(Sub() SetLabelTexts()) With {.Name = "SetLabelTexts()"}
        tSetLabelTexts.Start()

    End Sub

    Private Sub SetLabelTexts()
        RegisterLabelControlsNotPermanentlyShown()

        ExtendersUi.SetButtonControl(bTest, "mSecureReader.UcConnectionTest.bTest.Text", bTest.Text, -1, AppCore.CurrentSwitchName, True, True, Nothing, String.Empty, Nothing)
    End Sub

    Private Sub RegisterLabelControlsNotPermanentlyShown()
    End Sub

    Public Sub TestConnectionAsync()
        'Asynchron auf anderem Thread ausführen
        Dim tSetLabelTexts As New Threading.Thread(Sub() TestConnection()) With {.Name = "TestConnection()"}
        tSetLabelTexts.Start()

    End Sub

    Public Function TestConnection(Optional ByRef returnMsg As String = "") As Boolean
        If AppCore.IsInDesignMode Then Return False

        ' Shows the wait cursor while the check runs; the default cursor is set back once the
        ' colors reflect the result.
        UIs.ControlDelegates.SetControl(Me, True, False, Cursors.WaitCursor)

        With Services.Instances(Instance.SwitchName)
            .ResetClients()

            Dim result As Boolean = .IsOnline(True, returnMsg)
            If result Then
                Connected = True
                ExtendersUi.SetButtonControlColors(bTest, Color.DarkGreen, Color.LightGreen)
            Else
                Connected = False
                ExtendersUi.SetButtonControlColors(bTest, Color.White, Color.DarkRed)
            End If
            UIs.ControlDelegates.SetControl(Me, True, True, Cursors.Default)

            Return result
        End With
    End Function

    Private Sub bTest_Click(sender As Object, e As EventArgs) Handles bTest.Click
        TestConnectionAsync()

    End Sub

    Private Sub UcConnectionTest_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        On Error Resume Next

    End Sub
End Class
