' Declares the client-side WCF contract for an assortment service: ECHO plus four operations named
' Get…Items, each in a blocking and a Task-returning form that share one Action. Every Get…Items
' operation takes one request object and returns one response object. The login-result enum
' repeats, under the same data contract name and namespace, the enums declared for the document
' and license contracts, so its member names must stay in step with those copies and with the
' server, because the serializer writes members by name.
Namespace srSortiment
    
    ''' <summary>
    ''' A client endpoint entry must name "srSortiment.Isr2Sortiment" as its contract; without a
    ''' matching entry no channel can be built for this interface.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="srSortiment.Isr2Sortiment")>  _
    Public Interface Isr2Sortiment
        
        ''' <summary>
        ''' This ECHO is dispatched under this contract's own Action, so a returned Date confirms
        ''' only the assortment endpoint.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Sortiment/ECHO", ReplyAction:="http://tempuri.org/Isr2Sortiment/ECHOResponse")>  _
        Function ECHO() As Date
        
        ''' <summary>
        ''' Task twin of ECHO; there is no CancellationToken, so the binding's timeouts alone bound
        ''' the wait.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Sortiment/ECHO", ReplyAction:="http://tempuri.org/Isr2Sortiment/ECHOResponse")>  _
        Function ECHOAsync() As System.Threading.Tasks.Task(Of Date)
        
        ''' <summary>
        ''' GetUntergruppeItems, GetGruppeItems, GetKlasseItems and GetProduktItems each have their
        ''' own Action and message types; none of them calls another through this contract.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Sortiment/GetUntergruppeItems", ReplyAction:="http://tempuri.org/Isr2Sortiment/GetUntergruppeItemsResponse")>  _
        Function GetUntergruppeItems(ByVal request As GetUntergruppeItemsRequest) As GetUntergruppeItemsResponse
        
        ''' <summary>
        ''' Task twin of GetUntergruppeItems with the same Action and ReplyAction.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Sortiment/GetUntergruppeItems", ReplyAction:="http://tempuri.org/Isr2Sortiment/GetUntergruppeItemsResponse")>  _
        Function GetUntergruppeItemsAsync(ByVal request As GetUntergruppeItemsRequest) As System.Threading.Tasks.Task(Of GetUntergruppeItemsResponse)
        
        ''' <summary>
        ''' A service fault arrives as a FaultException from the blocking call; transport errors
        ''' arrive as CommunicationException or TimeoutException.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Sortiment/GetGruppeItems", ReplyAction:="http://tempuri.org/Isr2Sortiment/GetGruppeItemsResponse")>  _
        Function GetGruppeItems(ByVal request As GetGruppeItemsRequest) As GetGruppeItemsResponse
        
        ''' <summary>
        ''' Task twin of GetGruppeItems; the same errors fault the returned Task.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Sortiment/GetGruppeItems", ReplyAction:="http://tempuri.org/Isr2Sortiment/GetGruppeItemsResponse")>  _
        Function GetGruppeItemsAsync(ByVal request As GetGruppeItemsRequest) As System.Threading.Tasks.Task(Of GetGruppeItemsResponse)
        
        ''' <summary>
        ''' If this Action differs from the server's by one character, the call returns an
        ''' action-not-supported fault.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Sortiment/GetKlasseItems", ReplyAction:="http://tempuri.org/Isr2Sortiment/GetKlasseItemsResponse")>  _
        Function GetKlasseItems(ByVal request As GetKlasseItemsRequest) As GetKlasseItemsResponse
        
        ''' <summary>
        ''' Task twin of GetKlasseItems, paired with it through the XAsync name and the identical
        ''' Action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Sortiment/GetKlasseItems", ReplyAction:="http://tempuri.org/Isr2Sortiment/GetKlasseItemsResponse")>  _
        Function GetKlasseItemsAsync(ByVal request As GetKlasseItemsRequest) As System.Threading.Tasks.Task(Of GetKlasseItemsResponse)
        
        ''' <summary>
        ''' A reply larger than the binding's MaxReceivedMessageSize is rejected before the response
        ''' object is built.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Sortiment/GetProduktItems", ReplyAction:="http://tempuri.org/Isr2Sortiment/GetProduktItemsResponse")>  _
        Function GetProduktItems(ByVal request As GetProduktItemsRequest) As GetProduktItemsResponse
        
        ''' <summary>
        ''' Task twin of GetProduktItems and the last operation of the contract, sending the same
        ''' message as the blocking form.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Sortiment/GetProduktItems", ReplyAction:="http://tempuri.org/Isr2Sortiment/GetProduktItemsResponse")>  _
        Function GetProduktItemsAsync(ByVal request As GetProduktItemsRequest) As System.Threading.Tasks.Task(Of GetProduktItemsResponse)
        
    End Interface
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/veldeDor.Library.mDM_Data_Access_6_0_D"& _
        "bCon", Name:="clsEnumerators.eSecureReaderLogInResult")>  _
    Public Enum clsEnumeratorseSecureReaderLogInResult
        
        '''<remarks/>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        OK = 1
        
        '''<remarks/>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Fail_NO_User = 2
        
        '''<remarks/>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Fail_Wrong_PWD = 3
        
        '''<remarks/>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Account_disabled = 4
        
        '''<remarks/>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Permission_denied = 6
        
        '''<remarks/>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        unknown_Device_ID = 10
        
        '''<remarks/>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Max_allowed_Device_IDs = 11
        
        '''<remarks/>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Email_not_validated = 20
        
        '''<remarks/>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        unknown_Email_validation_GUID = 21
        
        '''<remarks/>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Forbidden_by_TCPIP_Blacklist = 98
        
        '''<remarks/>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Account_deleted = 99
        
        '''<remarks/>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Verarbeitungsfehler = 100
    End Enum
    
End Namespace
