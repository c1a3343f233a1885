' Typed client for the Isr2Default service contract. ClientBase builds the channel, either from a
' named endpoint configuration or from an explicit binding and address. ECHO is forwarded over
' that channel, blocking or as a Task, and returns the service's Date.
Namespace srDefault
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
Public Class Isr2DefaultClient
    Inherits System.ServiceModel.ClientBase(Of mSecureReaderDataAccess.srDefault.Isr2Default)
    Implements mSecureReaderDataAccess.srDefault.Isr2Default
    
    Public Sub New()
        MyBase.New
    End Sub
    
    Public Sub New(ByVal endpointConfigurationName As String)
        MyBase.New(endpointConfigurationName)
    End Sub
    
    Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
        MyBase.New(endpointConfigurationName, remoteAddress)
    End Sub
    
    Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
        MyBase.New(endpointConfigurationName, remoteAddress)
    End Sub
    
    Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
        MyBase.New(binding, remoteAddress)
    End Sub
    
    ''' <summary>
    ''' ClientBase creates and opens the channel on first use, so no explicit Open is needed. The
    ''' call blocks until the reply arrives, and communication or fault errors surface here as
    ''' exceptions.
    ''' </summary>
    Public Function ECHO() As Date Implements mSecureReaderDataAccess.srDefault.Isr2Default.ECHO
        Return MyBase.Channel.ECHO
    End Function
    
    ''' <summary>
    ''' Returns the channel's Task without awaiting it, so any failure surfaces only when the caller
    ''' awaits the result.
    ''' </summary>
    Public Function ECHOAsync() As System.Threading.Tasks.Task(Of Date) Implements mSecureReaderDataAccess.srDefault.Isr2Default.ECHOAsync
        Return MyBase.Channel.ECHOAsync
    End Function
End Class
End Namespace
