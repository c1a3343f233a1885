Namespace srStammdaten

''' <summary>
''' Result of GetURLAsync. OnEndGetURL returns {returnMsg, url}, so index 0 is the message and
''' index 1 the address.
''' </summary>
Public Class GetURLCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results As Object()

    Public Sub New(ByVal results As Object(), ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property returnMsg() As String
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(0), String)
        End Get
    End Property

    Public ReadOnly Property Result() As String
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(1), String)
        End Get
    End Property
End Class

End Namespace
