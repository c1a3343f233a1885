Imports veldeDor.Library.mAppSettings
Imports mSecureReaderDataAccess

' Tests that go through AppCore, Datas, Services and AppSettings share their module state: they run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The program's start for the tests: a temp user folder for the process and AppCore.Init with the
''' shipped cfg\Instances.cfg (instance "Reader" on the stand-in server).
''' </summary>
Public Module TestEnv
    Public UserFolder As String = Nothing

    Public Sub StartReader()
        If IsNothing(UserFolder) Then
            UserFolder = NewTempFolder("msr_user")
            Paths.OverwriteUserPath(UserFolder)
            AppSettings.BasePath = UserFolder & "Config\"
        End If
        If IsNothing(AppCore.Instance("Reader")) Then
            Paths.OverwriteUserPath(UserFolder)
            AppSettings.Switchname = "Default"
            AppCore.Init()
        End If
    End Sub

    Public Function NewTempFolder(prefix As String) As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), prefix & "_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(dir)
        Return dir.Replace("/", "\") & "\"
    End Function

    Public Function WaitFor(condition As Func(Of Boolean), Optional seconds As Integer = 20) As Boolean
        Dim until As Date = Now.AddSeconds(seconds)
        While Not condition() AndAlso Now < until
            Threading.Thread.Sleep(100)
        End While
        Return condition()
    End Function
End Module
