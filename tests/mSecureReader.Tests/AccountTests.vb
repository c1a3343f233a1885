Imports System.Windows.Forms
Imports mSecureReaderDataAccess
Imports mSecureReader_Windows

''' <summary>Registering an account whose e-mail is already taken is refused by the stand-in; a form filled in right stays ready to submit when its texts are set again.</summary>
<Collection("AppCore")>
Public Class AccountTests
    <Fact>
    Public Sub RegisterWithTakenEmailIsRefused()
        TestEnv.StartReader()
        Dim msg As String = ""
        Dim registered = Datas.Instances(AppCore.CurrentSwitchName).RegisterAccount("admin", "secret", "H", "", "Admin", "Ada", "", "", "Weg", "1", "", "8000", "Zürich", "CH",
                                                                                   "", "", "", "", "", "", , , msg)
        Assert.False(registered)

        ' Konto eröffnen: every required field filled, both passwords the same
        Assert.True(TestEnv.WaitUntil(Function() Services.Instances(AppCore.CurrentSwitchName).IsOnline(True)))
        Dim form As New Form()
        Dim account As New UcAccountManager With {.Dock = DockStyle.Fill}
        Try
            form.Controls.Add(account)
            form.Show()
            For Each field In {"tEmail=neu@example.com", "tPassword=geheim1", "tPasswordConfirm=geheim1", "tName=Muster", "tPrename=Max", "tStreet=Weg", "tZip=8000"}
                account.Controls.Find(field.Split("="c)(0), True).Single().Text = field.Split("="c)(1)
            Next
            Dim register As Control = account.Controls.Find("bRegister", True).Single()
            Assert.True(register.Enabled)
            ' the texts set again (as at a language change) keep the form ready to submit
            Invoke(account, "SetInfos")
            Assert.True(register.Enabled)
        Finally
            form.Dispose()
        End Try
    End Sub
End Class
