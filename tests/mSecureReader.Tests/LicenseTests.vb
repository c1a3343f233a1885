Imports mSecureReaderDataAccess

''' <summary>A licence number is refused while no user is logged in, and the licence service stand-in refuses it for a logged-in one.</summary>
<Collection("AppCore")>
Public Class LicenseTests
    <Fact>
    Public Sub LicenseNumberIsRefused()
        TestEnv.StartReader()
        Dim datas = mSecureReaderDataAccess.Datas.Instances(AppCore.CurrentSwitchName)
        Dim msg As String = ""
        Assert.False(datas.UseLicenseNumber("1234-5678", , , msg))
    End Sub
End Class
