Imports mSecureReaderDataAccess
Imports mSecureReaderDataAccess.srBenutzerkonto

''' <summary>Log-in against the stand-in server (127.0.0.1:8731), set up like the program (AppCore.Init with the shipped cfg/Instances.cfg); an https service needs a certificate without problems.</summary>
<Collection("AppCore")>
Public Class LogInTests
    <Fact>
    Public Sub WrongPasswordAndUnknownUserAreRefused()
        TestEnv.StartReader()
        Dim service = Services.Instances(AppCore.CurrentSwitchName)
        Dim result As clsEnumeratorseSecureReaderLogInResult
        Dim msg As String = ""

        Assert.False(service.LogIn("admin", "wrong", False, False, result, msg))
        Assert.Equal(clsEnumeratorseSecureReaderLogInResult.Fail_Wrong_PWD, result)

        Assert.False(service.LogIn("nobody@example.org", "x", False, False, result, msg))
        Assert.Equal(clsEnumeratorseSecureReaderLogInResult.Fail_NO_User, result)

        ' An empty password never reaches the service.
        Assert.False(service.LogIn("admin", "", False, False, result, msg))
        Assert.False(service.IsLoggedIn)

        ' The policy the https bindings set (their binding needs a suite Mono lacks): a certificate with a problem (here an untrusted root) is refused.
        Dim untrustedRoot As Integer = &H800B0109
        Assert.False(New CertificatePolicy().CheckValidationResult(Nothing, Nothing, Net.WebRequest.Create("https://127.0.0.1:8731/"), untrustedRoot))
        Assert.True(New CertificatePolicy().CheckValidationResult(Nothing, Nothing, Net.WebRequest.Create("https://127.0.0.1:8731/"), 0))
    End Sub
End Class
