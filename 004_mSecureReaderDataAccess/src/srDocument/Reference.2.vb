' Declares the client-side WCF contract for a document service, plus one data-contract enum that
' its messages use. Each operation is declared twice: a blocking method and a Task-returning
' method that share one Action and ReplyAction. A channel built for the interface therefore sends
' the same SOAP message either way, and the caller chooses whether to block or await. Every
' operation except ECHO takes one request object and returns one response object. The enum is
' matched on the wire by its data contract name and namespace, its member numbers have gaps, and
' none of them is 0.
Namespace srDocument
    
    ''' <summary>
    ''' ConfigurationName is the value that a client endpoint entry in the application configuration
    ''' must name as its contract to supply address, binding and behaviors; renaming it without
    ''' changing that entry leaves no endpoint to build a channel from. Because no Namespace is set,
    ''' WCF uses its default contract namespace, which is why every Action below starts with it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="srDocument.Isr2Dokument")>  _
    Public Interface Isr2Dokument
        
        ''' <summary>
        ''' ECHO sends nothing and gets back only a Date, so a call that returns shows that the
        ''' endpoint, the binding and this contract agree, without moving any document data.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Dokument/ECHO", ReplyAction:="http://tempuri.org/Isr2Dokument/ECHOResponse")>  _
        Function ECHO() As Date
        
        ''' <summary>
        ''' WCF pairs a method X with a Task-returning XAsync and treats them as one operation, so
        ''' this Action and ReplyAction must stay identical to those of ECHO; the Task completes
        ''' with the server's Date or faults with the communication error.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Dokument/ECHO", ReplyAction:="http://tempuri.org/Isr2Dokument/ECHOResponse")>  _
        Function ECHOAsync() As System.Threading.Tasks.Task(Of Date)
        
        ''' <summary>
        ''' Inputs and results travel inside the request and response objects rather than as
        ''' separate parameters, so sending more data means changing those types on both sides, not
        ''' this signature.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Dokument/GetDocumentBeschreibung", ReplyAction:="http://tempuri.org/Isr2Dokument/GetDocumentBeschreibungResponse")>  _
        Function GetDocumentBeschreibung(ByVal request As GetDocumentBeschreibungRequest) As GetDocumentBeschreibungResponse
        
        ''' <summary>
        ''' Awaiting this yields the same response object that the blocking GetDocumentBeschreibung
        ''' returns, from the same SOAP message.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Dokument/GetDocumentBeschreibung", ReplyAction:="http://tempuri.org/Isr2Dokument/GetDocumentBeschreibungResponse")>  _
        Function GetDocumentBeschreibungAsync(ByVal request As GetDocumentBeschreibungRequest) As System.Threading.Tasks.Task(Of GetDocumentBeschreibungResponse)
        
        ''' <summary>
        ''' The service dispatches on the Action string; if it drifts by one character from the
        ''' server's contract, the call returns an action-not-supported fault instead of reaching
        ''' the operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Dokument/GetDocumentsList", ReplyAction:="http://tempuri.org/Isr2Dokument/GetDocumentsListResponse")>  _
        Function GetDocumentsList(ByVal request As GetDocumentsListRequest) As GetDocumentsListResponse
        
        ''' <summary>
        ''' Task twin of GetDocumentsList; its Action and ReplyAction must match that method's
        ''' exactly, or WCF no longer sees the two as one operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Dokument/GetDocumentsList", ReplyAction:="http://tempuri.org/Isr2Dokument/GetDocumentsListResponse")>  _
        Function GetDocumentsListAsync(ByVal request As GetDocumentsListRequest) As System.Threading.Tasks.Task(Of GetDocumentsListResponse)
        
        ''' <summary>
        ''' ReplyAction is the action the client expects on the reply, built from the contract and
        ''' operation names plus "Response"; a reply that carries another action is not matched to
        ''' this call.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Dokument/GetDocumentThumbnailByte", ReplyAction:="http://tempuri.org/Isr2Dokument/GetDocumentThumbnailByteResponse")>  _
        Function GetDocumentThumbnailByte(ByVal request As GetDocumentThumbnailByteRequest) As GetDocumentThumbnailByteResponse
        
        ''' <summary>
        ''' Task twin of GetDocumentThumbnailByte; it blocks no thread while the reply is pending.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Dokument/GetDocumentThumbnailByte", ReplyAction:="http://tempuri.org/Isr2Dokument/GetDocumentThumbnailByteResponse")>  _
        Function GetDocumentThumbnailByteAsync(ByVal request As GetDocumentThumbnailByteRequest) As System.Threading.Tasks.Task(Of GetDocumentThumbnailByteResponse)
        
        ''' <summary>
        ''' The known types let the DataContractSerializer read or write a value whose declared type
        ''' is Object or a base type, such as an element of List(Of Object), when the runtime type
        ''' is one of those listed; an unlisted runtime type fails serialization. They are attached
        ''' to the blocking method only, and the Task twin carries none of its own.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Dokument/GetCryptedDocumentAsByte", ReplyAction:="http://tempuri.org/Isr2Dokument/GetCryptedDocumentAsByteResponse"),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Collections.Generic.List(Of ProductInfo))),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(ProductInfo)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Collections.Generic.List(Of Object))),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(clsEnumeratorseSecureReaderLogInResult)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(SecureServiceToolsSecureReaderDocument)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Collections.Generic.List(Of SecureServiceToolsSecureReaderDocumentDoc))),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(SecureServiceToolsSecureReaderDocumentDoc)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(SecureServiceToolsSecureReaderDocumentProduct)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Collections.Generic.List(Of SecureServiceToolsSecureReaderDocumentSettings))),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(SecureServiceToolsSecureReaderDocumentSettings)),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(System.Collections.Generic.List(Of ProduktToolsAttachementDocumentInfo))),  _
         System.ServiceModel.ServiceKnownTypeAttribute(GetType(ProduktToolsAttachementDocumentInfo))>  _
        Function GetCryptedDocumentAsByte(ByVal request As GetCryptedDocumentAsByteRequest) As GetCryptedDocumentAsByteResponse
        
        ''' <summary>
        ''' Same Action as GetCryptedDocumentAsByte, so awaiting this sends and receives the same
        ''' messages as the blocking call.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Dokument/GetCryptedDocumentAsByte", ReplyAction:="http://tempuri.org/Isr2Dokument/GetCryptedDocumentAsByteResponse")>  _
        Function GetCryptedDocumentAsByteAsync(ByVal request As GetCryptedDocumentAsByteRequest) As System.Threading.Tasks.Task(Of GetCryptedDocumentAsByteResponse)
        
        ''' <summary>
        ''' The blocking call holds the calling thread until the reply arrives or the binding's send
        ''' timeout expires, which then raises a TimeoutException.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Dokument/GetDocumentByte", ReplyAction:="http://tempuri.org/Isr2Dokument/GetDocumentByteResponse")>  _
        Function GetDocumentByte(ByVal request As GetDocumentByteRequest) As GetDocumentByteResponse
        
        ''' <summary>
        ''' Task twin of GetDocumentByte; there is no CancellationToken parameter, so only the
        ''' binding's timeouts end the wait.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Dokument/GetDocumentByte", ReplyAction:="http://tempuri.org/Isr2Dokument/GetDocumentByteResponse")>  _
        Function GetDocumentByteAsync(ByVal request As GetDocumentByteRequest) As System.Threading.Tasks.Task(Of GetDocumentByteResponse)
        
        ''' <summary>
        ''' A fault raised by the service arrives here as a FaultException, while transport failures
        ''' arrive as CommunicationException or TimeoutException.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Dokument/GetDocument", ReplyAction:="http://tempuri.org/Isr2Dokument/GetDocumentResponse")>  _
        Function GetDocument(ByVal request As GetDocumentRequest) As GetDocumentResponse
        
        ''' <summary>
        ''' Task twin of GetDocument; the same faults surface through the faulted Task instead of at
        ''' the call site.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Dokument/GetDocument", ReplyAction:="http://tempuri.org/Isr2Dokument/GetDocumentResponse")>  _
        Function GetDocumentAsync(ByVal request As GetDocumentRequest) As System.Threading.Tasks.Task(Of GetDocumentResponse)
        
        ''' <summary>
        ''' Any reply larger than the binding's MaxReceivedMessageSize is rejected on the client
        ''' before the response object is built.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Dokument/GetDocumentMetaData", ReplyAction:="http://tempuri.org/Isr2Dokument/GetDocumentMetaDataResponse")>  _
        Function GetDocumentMetaData(ByVal request As GetDocumentMetaDataRequest) As GetDocumentMetaDataResponse
        
        ''' <summary>
        ''' Task twin of GetDocumentMetaData with the same Action and ReplyAction.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Dokument/GetDocumentMetaData", ReplyAction:="http://tempuri.org/Isr2Dokument/GetDocumentMetaDataResponse")>  _
        Function GetDocumentMetaDataAsync(ByVal request As GetDocumentMetaDataRequest) As System.Threading.Tasks.Task(Of GetDocumentMetaDataResponse)
        
        ''' <summary>
        ''' After a non-fault communication error, the channel used for the call is left Faulted,
        ''' and later calls on that channel fail until a new channel is created.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Dokument/GetProductInfos", ReplyAction:="http://tempuri.org/Isr2Dokument/GetProductInfosResponse")>  _
        Function GetProductInfos(ByVal request As GetProductInfosRequest) As GetProductInfosResponse
        
        ''' <summary>
        ''' Task twin of GetProductInfos; it is the last operation of the contract, and like every
        ''' pair it must keep its Action equal to the blocking method's.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Dokument/GetProductInfos", ReplyAction:="http://tempuri.org/Isr2Dokument/GetProductInfosResponse")>  _
        Function GetProductInfosAsync(ByVal request As GetProductInfosRequest) As System.Threading.Tasks.Task(Of GetProductInfosResponse)
        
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
