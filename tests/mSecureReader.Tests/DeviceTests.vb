Imports mSecureReaderDataAccess
Imports mSecureReaderDataAccess.srBenutzerkonto

''' <summary>The device ids the device manager lists come from the stand-in.</summary>
<Collection("AppCore")>
Public Class DeviceTests
    <Fact>
    Public Sub ListNeedsTheRightPassword()
        TestEnv.StartReader()
        Dim service = Services.Instances(AppCore.CurrentSwitchName)
        Dim result As clsEnumeratorseSecureReaderLogInResult = clsEnumeratorseSecureReaderLogInResult.Fail_NO_User
        Dim msg As String = ""
        Dim devices = service.wsBenutzerkonto.GetMyDeviceIds("admin", "admin", result, msg)
        Assert.Equal("", msg)
        Assert.All(devices, Sub(d) Assert.StartsWith("Win.", d.ID_Device))

        Dim wrongPwdDevices = service.wsBenutzerkonto.GetMyDeviceIds("admin", "wrong", result, msg)
        Assert.Equal(clsEnumeratorseSecureReaderLogInResult.Fail_Wrong_PWD, result)
    End Sub

    <Fact>
    Public Sub DeviceIdStaysTheSameAtTheNextStart()
        TestEnv.StartReader()
        ' built anew as at each start (a new service instance), from the same base data folder (qporte.lck)
        Assert.Equal(New ServiceInstance("Reader").DeviceId(True), New ServiceInstance("Reader").DeviceId(True))
    End Sub
End Class
