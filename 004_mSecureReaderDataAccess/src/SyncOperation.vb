Imports System.Threading.Tasks

''' <summary>
''' Mono's WCF client fails in an End... call whose operation has a ByRef parameter (returnMsg).
''' The Begin/End pairs that the data layer calls run the operation's synchronous form on a
''' worker task instead, so the generated ...Async methods and their Completed events stay as they are.
''' </summary>
Friend Module SyncOperation
    Friend Function Begin(work As Func(Of String, Object()), returnMsg As String, callback As AsyncCallback, asyncState As Object) As IAsyncResult
        Dim t As Task(Of Object()) = Task.Factory.StartNew(Function(state) work(returnMsg), asyncState)
        If Not IsNothing(callback) Then t.ContinueWith(Sub(done) callback(done))
        Return t
    End Function

    ''' <summary>
    ''' Returns the operation's result and hands its returnMsg on; a fault of the call is thrown here.
    ''' </summary>
    Friend Function [End](Of T)(result As IAsyncResult, ByRef returnMsg As String) As T
        Dim values As Object() = CType(result, Task(Of Object())).GetAwaiter().GetResult()
        returnMsg = CStr(values(1))
        Return CType(values(0), T)
    End Function
End Module
