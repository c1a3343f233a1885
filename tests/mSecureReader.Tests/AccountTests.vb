Imports mSecureReaderDataAccess

''' <summary>Registering an account whose e-mail is already taken is refused by the stand-in.</summary>
<Collection("AppCore")>
Public Class AccountTests
    <Fact>
    Public Sub RegisterWithTakenEmailIsRefused()
        TestEnv.StartReader()
        Dim msg As String = ""
        Dim registered = Datas.Instances(AppCore.CurrentSwitchName).RegisterAccount("admin", "secret", "H", "", "Admin", "Ada", "", "", "Weg", "1", "", "8000", "Zürich", "CH",
                                                                                   "", "", "", "", "", "", , , msg)
        Assert.False(registered)
    End Sub
End Class
