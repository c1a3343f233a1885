Imports System.Windows.Forms
Imports mSecureReaderDataAccess
Imports mSecureReader_Windows

''' <summary>Konfiguration: the menu's page is shown once the four pages' controls are ready; the proxy saved there is the services' proxy.</summary>
Public Class ConfigurationTests
    <Fact>
    Public Sub OpensOnTheAskedPageAndItsProxyIsTheServicesProxy()
        TestEnv.StartReader()
        Dim form As New Form()
        Dim config As New UcConfiguration With {.SwitchName = AppCore.CurrentSwitchName, .Dock = DockStyle.Fill}
        Try
            ' as OpenOrDisplaySettings: the page is named after the control was added and loaded
            form.Controls.Add(config)
            form.Show()
            config.SelectedTabName = "pvNetwork"
            Dim pages As TabControl = DirectCast(config.Controls.Find("pvSettings", True).Single(), TabControl)
            TestEnv.Pump(Function() pages.SelectedTab.Name = "pvNetwork")
            Assert.Equal("pvNetwork", pages.SelectedTab.Name)

            Dim proxy As Control = config.Controls.Find("UcProxyConfig", True).Single()
            DirectCast(proxy.Controls.Find("chkUseProxy", True).Single(), CheckBox).Checked = True
            proxy.Controls.Find("tHost", True).Single().Text = "proxy.test"
            DirectCast(proxy.Controls.Find("numPort", True).Single(), NumericUpDown).Value = 3128
            DirectCast(proxy.Controls.Find("bSave", True).Single(), Button).PerformClick()
            Assert.Equal(New Uri("http://proxy.test:3128/"), Services.Instances(AppCore.CurrentSwitchName).GetProxy().Address)
        Finally
            AppCore.ProxyConfig.useProxy = False
            form.Dispose()
        End Try
    End Sub
End Class
