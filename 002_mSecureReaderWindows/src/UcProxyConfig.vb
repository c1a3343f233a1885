Option Compare Text

Imports mSecureReaderDataAccess
Imports mSecureReaderDataAccess.DataClasses
Imports veldeDor.Library.mUITools.Windows.UIs

''' <summary>
''' Edits AppCore.ProxyConfig. When the proxy comes from the master config or the deployed
''' Proxy.xml (ProxyConfigEditDisabled), the values are shown read-only. Each instance gets its
''' own connection test below the fields.
''' </summary>
Partial Public Class UcProxyConfig

    Public Event IsReady()

    ''' <summary>
    ''' True while FillControl writes the stored values into the fields.
    ''' </summary>
    Private IsLoading As Boolean = True

    Private Sub UcProxyConfig_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If AppCore.IsInDesignMode Then Exit Sub

        AddHandler AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged
        SetLabelTexts()
        FillControl()

        ' One connection test per configured instance.
        For Each inst In AppCore.Instances
            Dim test As New UcConnectionTest With {.Instance = inst, .Dock = DockStyle.Top}
            panelConnectionTests.Controls.Add(test)
            test.BringToFront()
        Next

        IsLoading = False
        RaiseEvent IsReady()
    End Sub

    Private Sub UcProxyConfig_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        RemoveHandler AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged
    End Sub

    Private Sub AppCore_LanguageChanged(newLanguageId As Short)
        If AppCore.IsInDesignMode Then Exit Sub
        Dim th As New Threading.Thread(Sub() SetLabelTexts()) With {.Name = "SetLabelTexts()"}
        th.Start()
    End Sub

    Private Sub SetLabelTexts()
        If AppCore.IsInDesignMode Then Exit Sub
        Dim switchName As String = AppCore.CurrentSwitchName
        ExtendersUi.SetCheckboxControl(chkUseProxy, "mSecureReader.UcProxyConfig.chkUseProxy.Text", chkUseProxy.Text, -1, switchName, True, chkUseProxy.Enabled, chkUseProxy.Checked, Nothing)
        ExtendersUi.SetLabelControl(lblHost, "mSecureReader.UcProxyConfig.lblHost.Text", lblHost.Text, SwitchName:=switchName)
        ExtendersUi.SetLabelControl(lblPort, "mSecureReader.UcProxyConfig.lblPort.Text", lblPort.Text, SwitchName:=switchName)
        ExtendersUi.SetCheckboxControl(chkUseCredentials, "mSecureReader.UcProxyConfig.chkUseCredentials.Text", chkUseCredentials.Text, -1, switchName, True, chkUseCredentials.Enabled, chkUseCredentials.Checked, Nothing)
        ExtendersUi.SetLabelControl(lblUsername, "mSecureReader.UcProxyConfig.lblUsername.Text", lblUsername.Text, SwitchName:=switchName)
        ExtendersUi.SetLabelControl(lblPassword, "mSecureReader.UcProxyConfig.lblPassword.Text", lblPassword.Text, SwitchName:=switchName)
        ExtendersUi.SetButtonControl(bSave, "mSecureReader.UcProxyConfig.bSave.Text", bSave.Text, SwitchName:=switchName)
    End Sub

    Private Sub FillControl()
        With AppCore.ProxyConfig
            chkUseProxy.Checked = .useProxy
            tHost.Text = .host
            numPort.Value = Math.Max(numPort.Minimum, Math.Min(numPort.Maximum, .port))
            chkUseCredentials.Checked = .useCredentials
            tUsername.Text = .username
            tPassword.Text = .password
        End With
        HandleControls()
    End Sub

    ''' <summary>
    ''' Host and credentials follow their check boxes. A locked config disables everything but the
    ''' connection tests.
    ''' </summary>
    Private Sub HandleControls()
        Dim editable As Boolean = Not AppCore.ProxyConfigEditDisabled
        chkUseProxy.Enabled = editable
        tHost.Enabled = editable AndAlso chkUseProxy.Checked
        numPort.Enabled = editable AndAlso chkUseProxy.Checked
        chkUseCredentials.Enabled = editable AndAlso chkUseProxy.Checked
        tUsername.Enabled = editable AndAlso chkUseProxy.Checked AndAlso chkUseCredentials.Checked
        tPassword.Enabled = editable AndAlso chkUseProxy.Checked AndAlso chkUseCredentials.Checked
        bSave.Enabled = editable
    End Sub

    Private Sub chkUseProxy_CheckedChanged(sender As Object, e As EventArgs) Handles chkUseProxy.CheckedChanged, chkUseCredentials.CheckedChanged
        If IsLoading Then Exit Sub
        HandleControls()
    End Sub

    ''' <summary>
    ''' Writes the fields to AppCore.ProxyConfig, saves it and tests every connection again.
    ''' </summary>
    Private Sub bSave_Click(sender As Object, e As EventArgs) Handles bSave.Click
        If AppCore.IsInDesignMode OrElse AppCore.ProxyConfigEditDisabled Then Exit Sub

        With AppCore.ProxyConfig
            .useProxy = chkUseProxy.Checked
            .host = Trim(tHost.Text)
            ' ServiceInstance.GetProxy uses host and port only for a type other than default and Pac.
            .proxyType = If(.host = "", "default", "host")
            .port = CInt(numPort.Value)
            .useCredentials = chkUseCredentials.Checked
            .username = Trim(tUsername.Text)
            .password = tPassword.Text
            .Save()
        End With

        For Each test In panelConnectionTests.Controls.OfType(Of UcConnectionTest)
            test.TestConnectionAsync()
        Next
    End Sub

End Class
