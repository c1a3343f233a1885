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
        ' as App.Main: no WinForms synchronization context, else a WCF call on the thread that made the controls waits for itself
        System.Windows.Forms.WindowsFormsSynchronizationContext.AutoInstall = False
        Threading.SynchronizationContext.SetSynchronizationContext(Nothing)
        UseTempUser()
        If IsNothing(AppCore.Instance("Reader")) Then
            Paths.OverwriteUserPath(UserFolder)
            AppSettings.Switchname = "Default"
            AppCore.Init()
            ' as the main window's start (CheckOnlineStatusAsync): a new Instance starts offline until checked
            Services.Instances("Reader").IsOnline(True)
        End If
    End Sub

    ''' <summary>Every test's user and settings folder: a temp folder of the process, never the user's own settings.</summary>
    Public Sub UseTempUser()
        If IsNothing(UserFolder) Then
            UserFolder = NewTempFolder("msr_user")
            Paths.OverwriteUserPath(UserFolder)
            ' as App.Main: the settings files (and the shipped config\Priority.SrConfig) end in .SrConfig
            AppSettings.SettingsFilesExtension = ".SrConfig"
            AppSettings.BasePath = UserFolder & "Config\"
        End If
    End Sub

    Public Function NewTempFolder(prefix As String) As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), prefix & "_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(dir)
        Return dir.Replace("/", "\") & "\"
    End Function

    ''' <summary>Waits for the condition while the windows of this thread get their messages (Invoke from the program's threads).</summary>
    Public Function Pump(condition As Func(Of Boolean), Optional seconds As Integer = 20) As Boolean
        Dim until As Date = Now.AddSeconds(seconds)
        While Not condition() AndAlso Now < until
            System.Windows.Forms.Application.DoEvents()
            Threading.Thread.Sleep(50)
        End While
        Return condition()
    End Function

    ''' <summary>Waits for the condition; a condition that throws (e.g. a file still being written) counts as not met yet.</summary>
    Public Function WaitUntil(condition As Func(Of Boolean), Optional seconds As Integer = 20) As Boolean
        Dim met As Func(Of Boolean) = Function()
                                          Try
                                              Return condition()
                                          Catch ex As Exception
                                              Return False
                                          End Try
                                      End Function
        Dim until As Date = Now.AddSeconds(seconds)
        While Not met() AndAlso Now < until
            Threading.Thread.Sleep(100)
        End While
        Return met()
    End Function
End Module

''' <summary>Answers the message boxes the code shows on this thread (the test thread) with the given button.</summary>
Public Class MessageBoxAnswer
    Implements IDisposable
    Private WithEvents _Timer As New System.Windows.Forms.Timer With {.Interval = 300}
    Private ReadOnly _Answer As System.Windows.Forms.DialogResult
    Public ReadOnly Captions As New List(Of String)

    Public Sub New(answer As System.Windows.Forms.DialogResult)
        _Answer = answer
        _Timer.Start()
    End Sub

    Private Sub Tick(sender As Object, e As EventArgs) Handles _Timer.Tick
        For Each f As System.Windows.Forms.Form In System.Windows.Forms.Application.OpenForms.Cast(Of System.Windows.Forms.Form).ToList()
            If f.Modal Then
                Captions.Add(f.Text)
                f.DialogResult = _Answer
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        _Timer.Dispose()
    End Sub
End Class
