Imports System.ServiceModel
Imports mSecureReaderDataAccess.srStammdaten

Namespace srStammdaten

''' <summary>
''' Six event-argument classes carry the outcome of asynchronous service calls to completion
''' handlers, each holding an object array handed over by the completed call. Error, cancellation
''' and user state go to the AsyncCompletedEventArgs base. Every class reads the array through two
''' properties: returnMsg from index 0, and a Result from index 1 whose type depends on the
''' operation. Each property first calls RaiseExceptionIfNecessary, so a handler that wants no
''' exception must check Error or Cancelled before reading either property. The classes differ only
''' in the type they cast index 1 to.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
Public Class GetLabelItemsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    ''' <summary>
    ''' This field is set only in the constructor and never replaced, so both properties read the
    ''' same array the completed call supplied. Only the reference is stored, not a copy of the
    ''' array.
    ''' </summary>
    Private results As Object()

    ''' <summary>
    ''' The array is stored as given, without checks. A missing element only fails later, when a
    ''' property reads it.
    ''' </summary>
    Public Sub New(ByVal results As Object(), ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property returnMsg() As String
        Get
            ' Must run before indexing. It throws if the call failed (the error is wrapped in a
            ' TargetInvocationException) or was cancelled, so a caller never reads results from a
            ' call that did not complete.
            Me.RaiseExceptionIfNecessary()
            ' Index 0 holds the service's return message. Nothing comes back as Nothing, and a
            ' non-string value throws InvalidCastException.
            Return CType(Me.results(0),String)
        End Get
    End Property

    Public ReadOnly Property Result() As System.Collections.Generic.List(Of Label)
        Get
            ' Each property is guarded on its own, so reading Result without first reading
            ' returnMsg still throws on a failed or cancelled call.
            Me.RaiseExceptionIfNecessary()
            ' Index 1 holds the typed result. This index order must match the order in which the
            ' completed call packed the array.
            Return CType(Me.results(1),System.Collections.Generic.List(Of Label))
        End Get
    End Property
End Class

''' <summary>
''' This class uses the same two-slot layout as the full label arguments above, but index 1 is a
''' list of LabelModelSimple rather than Label. Handlers for the two label calls therefore cannot
''' share one Result cast.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
Public Class GetLabelItemsShortCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results As Object()

    Public Sub New(ByVal results As Object(), ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property returnMsg() As String
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(0),String)
        End Get
    End Property

    Public ReadOnly Property Result() As System.Collections.Generic.List(Of LabelModelSimple)
        Get
            Me.RaiseExceptionIfNecessary()
            ' If index 1 holds a list with a different element type, this cast throws
            ' InvalidCastException, because CType on a generic list does not convert its elements.
            Return CType(Me.results(1),System.Collections.Generic.List(Of LabelModelSimple))
        End Get
    End Property
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
Public Class GetCodePagesCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results As Object()

    Public Sub New(ByVal results As Object(), ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property returnMsg() As String
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(0),String)
        End Get
    End Property

    Public ReadOnly Property Result() As System.Collections.Generic.List(Of StringStringPair)
        Get
            Me.RaiseExceptionIfNecessary()
            ' Index 1 must be a list of StringStringPair. If the slot holds Nothing, the property
            ' returns Nothing rather than throwing.
            Return CType(Me.results(1),System.Collections.Generic.List(Of StringStringPair))
        End Get
    End Property
End Class

''' <summary>
''' Unlike the list-returning classes, Result here is a single clsEnumeratorsstructReaderInfo value
''' instead of a collection.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
Public Class GetVersionInfoSecureReaderCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results As Object()

    Public Sub New(ByVal results As Object(), ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property returnMsg() As String
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(0),String)
        End Get
    End Property

    Public ReadOnly Property Result() As clsEnumeratorsstructReaderInfo
        Get
            Me.RaiseExceptionIfNecessary()
            ' Only the Result type sets this class apart. returnMsg above follows the same index-0
            ' rule and the same error check as the other classes.
            Return CType(Me.results(1),clsEnumeratorsstructReaderInfo)
        End Get
    End Property
End Class

<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
Public Class GetDbInfosCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results As Object()

    Public Sub New(ByVal results As Object(), ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property returnMsg() As String
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(0),String)
        End Get
    End Property

    ''' <summary>
    ''' Pairs arrive as a List rather than a dictionary, so duplicate keys are kept as separate
    ''' entries and their order is preserved.
    ''' </summary>
    Public ReadOnly Property Result() As System.Collections.Generic.List(Of System.Collections.Generic.KeyValuePair(Of String, String))
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(1),System.Collections.Generic.List(Of System.Collections.Generic.KeyValuePair(Of String, String)))
        End Get
    End Property
End Class

''' <summary>
''' This class has the same Label list type at index 1 as GetLabelItemsCompletedEventArgs, so once
''' the cast succeeds a handler can process both results alike.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
Public Class SearchLabelItemsCompletedEventArgs
    Inherits System.ComponentModel.AsyncCompletedEventArgs

    Private results As Object()

    Public Sub New(ByVal results As Object(), ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
        MyBase.New(exception, cancelled, userState)
        Me.results = results
    End Sub

    Public ReadOnly Property returnMsg() As String
        Get
            Me.RaiseExceptionIfNecessary()
            Return CType(Me.results(0),String)
        End Get
    End Property

    Public ReadOnly Property Result() As System.Collections.Generic.List(Of Label)
        Get
            Me.RaiseExceptionIfNecessary()
            ' For example, a one-element array holding only the message lets returnMsg succeed.
            ' Reading Result then throws IndexOutOfRangeException, even though the error check
            ' passed.
            Return CType(Me.results(1),System.Collections.Generic.List(Of Label))
        End Get
    End Property
End Class

End Namespace
