' Declares the client-side WCF contract for a service that exposes only ECHO. ECHO takes no
' arguments and returns a Date, offered as a blocking method and a Task-returning method that
' share one Action and so form one operation.
Namespace srDefault
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="srDefault.Isr2Default")>  _
    Public Interface Isr2Default
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Default/ECHO", ReplyAction:="http://tempuri.org/Isr2Default/ECHOResponse")>  _
        Function ECHO() As Date
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Default/ECHO", ReplyAction:="http://tempuri.org/Isr2Default/ECHOResponse")>  _
        Function ECHOAsync() As System.Threading.Tasks.Task(Of Date)
        
    End Interface
    
End Namespace
