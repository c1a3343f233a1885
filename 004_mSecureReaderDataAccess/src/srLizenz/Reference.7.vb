' Declares the client-side WCF contract for a license service, plus the data-contract enums that
' its messages use. Each operation is declared in a blocking and a Task-returning form that share
' one Action, so both send the same SOAP message. Every operation except ECHO wraps its inputs and
' outputs in one request object and one response object. The DataContractSerializer writes these
' enums by member name, so renaming a member breaks exchange with the server, while its number
' matters only to code. The login-result enum repeats, under the same data contract name and
' namespace, the copies in the document and assortment contracts, so all three read the same XML
' but are separate .NET types.
Namespace srLizenz
    
    ''' <summary>
    ''' A client endpoint entry must name "srLizenz.Isr2Lizenz" as its contract for a channel to be
    ''' built for this interface; the match is on the whole string, prefix included.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="srLizenz.Isr2Lizenz")>  _
    Public Interface Isr2Lizenz
        
        ''' <summary>
        ''' This ECHO has its own Action under this contract, distinct from the same-named operation
        ''' of the document and assortment contracts, so it checks only the endpoint configured for
        ''' this interface.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Lizenz/ECHO", ReplyAction:="http://tempuri.org/Isr2Lizenz/ECHOResponse")>  _
        Function ECHO() As Date
        
        ''' <summary>
        ''' There is no CancellationToken parameter, so the Task ends only with the reply, a fault,
        ''' or the binding's send timeout, which faults it with a TimeoutException.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Lizenz/ECHO", ReplyAction:="http://tempuri.org/Isr2Lizenz/ECHOResponse")>  _
        Function ECHOAsync() As System.Threading.Tasks.Task(Of Date)
        
        ''' <summary>
        ''' A fault thrown by the service reaches the blocking caller as a FaultException; an
        ''' unreachable endpoint or a broken connection raises CommunicationException or
        ''' TimeoutException instead.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Lizenz/GetLizenzVertrag", ReplyAction:="http://tempuri.org/Isr2Lizenz/GetLizenzVertragResponse")>  _
        Function GetLizenzVertrag(ByVal request As GetLizenzVertragRequest) As GetLizenzVertragResponse
        
        ''' <summary>
        ''' Task twin of GetLizenzVertrag; the same exceptions are delivered through the faulted
        ''' Task when it is awaited.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Lizenz/GetLizenzVertrag", ReplyAction:="http://tempuri.org/Isr2Lizenz/GetLizenzVertragResponse")>  _
        Function GetLizenzVertragAsync(ByVal request As GetLizenzVertragRequest) As System.Threading.Tasks.Task(Of GetLizenzVertragResponse)
        
        ''' <summary>
        ''' SearchLizenzVertrag and SearchLizenzVertragSet are separate operations with separate
        ''' Actions and message types; the shared prefix does not make one a variant of the other on
        ''' the server.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Lizenz/SearchLizenzVertrag", ReplyAction:="http://tempuri.org/Isr2Lizenz/SearchLizenzVertragResponse")>  _
        Function SearchLizenzVertrag(ByVal request As SearchLizenzVertragRequest) As SearchLizenzVertragResponse
        
        ''' <summary>
        ''' Task twin of SearchLizenzVertrag; its Action and ReplyAction must stay identical to the
        ''' blocking method's for WCF to pair them.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Lizenz/SearchLizenzVertrag", ReplyAction:="http://tempuri.org/Isr2Lizenz/SearchLizenzVertragResponse")>  _
        Function SearchLizenzVertragAsync(ByVal request As SearchLizenzVertragRequest) As System.Threading.Tasks.Task(Of SearchLizenzVertragResponse)
        
        ''' <summary>
        ''' Results for this operation come only in SearchLizenzVertragSetResponse, whose type
        ''' differs from the response of SearchLizenzVertrag, so code that switches between the two
        ''' searches must read a different type.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Lizenz/SearchLizenzVertragSet", ReplyAction:="http://tempuri.org/Isr2Lizenz/SearchLizenzVertragSetResponse")>  _
        Function SearchLizenzVertragSet(ByVal request As SearchLizenzVertragSetRequest) As SearchLizenzVertragSetResponse
        
        ''' <summary>
        ''' Task twin of SearchLizenzVertragSet with the same Action and ReplyAction.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Lizenz/SearchLizenzVertragSet", ReplyAction:="http://tempuri.org/Isr2Lizenz/SearchLizenzVertragSetResponse")>  _
        Function SearchLizenzVertragSetAsync(ByVal request As SearchLizenzVertragSetRequest) As System.Threading.Tasks.Task(Of SearchLizenzVertragSetResponse)
        
        ''' <summary>
        ''' UseLizenzNummerReg, UseLizenzNummerNextFree, UseLizenzNummerNextFreeReg, UseLizenzNummer
        ''' and UseLizenzNummerSimple are five separate operations, each reached only through its
        ''' own Action; the one a caller picks decides which request type it must fill.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Lizenz/UseLizenzNummerReg", ReplyAction:="http://tempuri.org/Isr2Lizenz/UseLizenzNummerRegResponse")>  _
        Function UseLizenzNummerReg(ByVal request As UseLizenzNummerRegRequest) As UseLizenzNummerRegResponse
        
        ''' <summary>
        ''' Task twin of UseLizenzNummerReg; awaiting it yields the same response type as the
        ''' blocking call.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Lizenz/UseLizenzNummerReg", ReplyAction:="http://tempuri.org/Isr2Lizenz/UseLizenzNummerRegResponse")>  _
        Function UseLizenzNummerRegAsync(ByVal request As UseLizenzNummerRegRequest) As System.Threading.Tasks.Task(Of UseLizenzNummerRegResponse)
        
        ''' <summary>
        ''' GetLizenzDateiOhneCache, GetLizenzDateiAdm, GetLizenzDatei and GetLizenzDateiByCredKey
        ''' are four separate operations with their own request and response types; nothing in the
        ''' contract ties one to another.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Lizenz/GetLizenzDateiOhneCache", ReplyAction:="http://tempuri.org/Isr2Lizenz/GetLizenzDateiOhneCacheResponse")>  _
        Function GetLizenzDateiOhneCache(ByVal request As GetLizenzDateiOhneCacheRequest) As GetLizenzDateiOhneCacheResponse
        
        ''' <summary>
        ''' Task twin of GetLizenzDateiOhneCache with the same Action and ReplyAction.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Lizenz/GetLizenzDateiOhneCache", ReplyAction:="http://tempuri.org/Isr2Lizenz/GetLizenzDateiOhneCacheResponse")>  _
        Function GetLizenzDateiOhneCacheAsync(ByVal request As GetLizenzDateiOhneCacheRequest) As System.Threading.Tasks.Task(Of GetLizenzDateiOhneCacheResponse)
        
        ''' <summary>
        ''' The server dispatches on this Action string; a mismatch of one character returns an
        ''' action-not-supported fault instead of running the operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Lizenz/UseLizenzNummerNextFree", ReplyAction:="http://tempuri.org/Isr2Lizenz/UseLizenzNummerNextFreeResponse")>  _
        Function UseLizenzNummerNextFree(ByVal request As UseLizenzNummerNextFreeRequest) As UseLizenzNummerNextFreeResponse
        
        ''' <summary>
        ''' Task twin of UseLizenzNummerNextFree; the calling thread is free while the reply is
        ''' pending.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Lizenz/UseLizenzNummerNextFree", ReplyAction:="http://tempuri.org/Isr2Lizenz/UseLizenzNummerNextFreeResponse")>  _
        Function UseLizenzNummerNextFreeAsync(ByVal request As UseLizenzNummerNextFreeRequest) As System.Threading.Tasks.Task(Of UseLizenzNummerNextFreeResponse)
        
        ''' <summary>
        ''' This Action differs from that of UseLizenzNummerNextFree only by its suffix, so copying
        ''' attributes between the two sends the request to the other operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Lizenz/UseLizenzNummerNextFreeReg", ReplyAction:="http://tempuri.org/Isr2Lizenz/UseLizenzNummerNextFreeRegResponse")>  _
        Function UseLizenzNummerNextFreeReg(ByVal request As UseLizenzNummerNextFreeRegRequest) As UseLizenzNummerNextFreeRegResponse
        
        ''' <summary>
        ''' Task twin of UseLizenzNummerNextFreeReg; WCF pairs it with the blocking method through
        ''' the XAsync name together with the identical Action.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Lizenz/UseLizenzNummerNextFreeReg", ReplyAction:="http://tempuri.org/Isr2Lizenz/UseLizenzNummerNextFreeRegResponse")>  _
        Function UseLizenzNummerNextFreeRegAsync(ByVal request As UseLizenzNummerNextFreeRegRequest) As System.Threading.Tasks.Task(Of UseLizenzNummerNextFreeRegResponse)
        
        ''' <summary>
        ''' The blocking call holds the calling thread until the reply arrives or the binding's send
        ''' timeout expires; on a UI thread this freezes the interface for that time.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Lizenz/UseLizenzNummer", ReplyAction:="http://tempuri.org/Isr2Lizenz/UseLizenzNummerResponse")>  _
        Function UseLizenzNummer(ByVal request As UseLizenzNummerRequest) As UseLizenzNummerResponse
        
        ''' <summary>
        ''' Task twin of UseLizenzNummer, sending the same message as the blocking form.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Lizenz/UseLizenzNummer", ReplyAction:="http://tempuri.org/Isr2Lizenz/UseLizenzNummerResponse")>  _
        Function UseLizenzNummerAsync(ByVal request As UseLizenzNummerRequest) As System.Threading.Tasks.Task(Of UseLizenzNummerResponse)
        
        ''' <summary>
        ''' After a communication error that is not a fault, the channel used for the call is left
        ''' Faulted, and later calls on it fail until a new channel is created.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Lizenz/UseLizenzNummerSimple", ReplyAction:="http://tempuri.org/Isr2Lizenz/UseLizenzNummerSimpleResponse")>  _
        Function UseLizenzNummerSimple(ByVal request As UseLizenzNummerSimpleRequest) As UseLizenzNummerSimpleResponse
        
        ''' <summary>
        ''' Task twin of UseLizenzNummerSimple with the same Action and ReplyAction.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Lizenz/UseLizenzNummerSimple", ReplyAction:="http://tempuri.org/Isr2Lizenz/UseLizenzNummerSimpleResponse")>  _
        Function UseLizenzNummerSimpleAsync(ByVal request As UseLizenzNummerSimpleRequest) As System.Threading.Tasks.Task(Of UseLizenzNummerSimpleResponse)
        
        ''' <summary>
        ''' Any reply larger than the binding's MaxReceivedMessageSize is rejected on the client
        ''' before a response object exists, whatever the operation returns.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Lizenz/GetLizenzDateiAdm", ReplyAction:="http://tempuri.org/Isr2Lizenz/GetLizenzDateiAdmResponse")>  _
        Function GetLizenzDateiAdm(ByVal request As GetLizenzDateiAdmRequest) As GetLizenzDateiAdmResponse
        
        ''' <summary>
        ''' Task twin of GetLizenzDateiAdm; an oversized reply faults the Task with the quota error.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Lizenz/GetLizenzDateiAdm", ReplyAction:="http://tempuri.org/Isr2Lizenz/GetLizenzDateiAdmResponse")>  _
        Function GetLizenzDateiAdmAsync(ByVal request As GetLizenzDateiAdmRequest) As System.Threading.Tasks.Task(Of GetLizenzDateiAdmResponse)
        
        ''' <summary>
        ''' ReplyAction must equal the action the server stamps on its reply; a reply with another
        ''' action is not matched to this call.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Lizenz/GetLizenzDatei", ReplyAction:="http://tempuri.org/Isr2Lizenz/GetLizenzDateiResponse")>  _
        Function GetLizenzDatei(ByVal request As GetLizenzDateiRequest) As GetLizenzDateiResponse
        
        ''' <summary>
        ''' Task twin of GetLizenzDatei with identical Action and ReplyAction.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Lizenz/GetLizenzDatei", ReplyAction:="http://tempuri.org/Isr2Lizenz/GetLizenzDateiResponse")>  _
        Function GetLizenzDateiAsync(ByVal request As GetLizenzDateiRequest) As System.Threading.Tasks.Task(Of GetLizenzDateiResponse)
        
        ''' <summary>
        ''' Like every non-ECHO operation, this one carries its arguments inside the request object,
        ''' so adding an input means changing GetLizenzDateiByCredKeyRequest on both client and
        ''' server.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Lizenz/GetLizenzDateiByCredKey", ReplyAction:="http://tempuri.org/Isr2Lizenz/GetLizenzDateiByCredKeyResponse")>  _
        Function GetLizenzDateiByCredKey(ByVal request As GetLizenzDateiByCredKeyRequest) As GetLizenzDateiByCredKeyResponse
        
        ''' <summary>
        ''' Task twin of GetLizenzDateiByCredKey and the last operation of the contract; its
        ''' attribute values must keep matching the blocking method's.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Lizenz/GetLizenzDateiByCredKey", ReplyAction:="http://tempuri.org/Isr2Lizenz/GetLizenzDateiByCredKeyResponse")>  _
        Function GetLizenzDateiByCredKeyAsync(ByVal request As GetLizenzDateiByCredKeyRequest) As System.Threading.Tasks.Task(Of GetLizenzDateiByCredKeyResponse)
        
    End Interface
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/veldeDor.Library.mDM_Data_Access_6_0_D"& _
        "bCon", Name:="clsEnumerators.eAdressArt")>  _
    Public Enum clsEnumeratorseAdressArt
        
        '''<remarks/>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Benutzeradresse = 1
        
        '''<remarks/>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Rechnungsadresse = 2
        
        '''<remarks/>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Lieferadresse = 3
        
        '''<remarks/>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Verwaltungsadresse = 4
        
        '''<remarks/>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Zusatzadresse_1 = 90
        
        '''<remarks/>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Zusatzadresse_2 = 91
        
        '''<remarks/>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Zusatzadresse_3 = 92
        
        '''<remarks/>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Zusatzadresse_4 = 93
        
        '''<remarks/>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Zusatzadresse_5 = 94
        
        '''<remarks/>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Zusatzadresse_6 = 95
        
        '''<remarks/>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Zusatzadresse_7 = 96
        
        '''<remarks/>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Zusatzadresse_8 = 97
        
        '''<remarks/>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Zusatzadresse_9 = 98
        
        '''<remarks/>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Zusatzadresse_10 = 99
        
        '''<remarks/>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        _undefiniert = -1
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/veldeDor.Library.mDM_Data_Access_6_0_D"& _
        "bCon", Name:="clsEnumerators.eEmailadresse_Pruefung_Result")>  _
    Public Enum clsEnumeratorseEmailadresse_Pruefung_Result
        
        '''<remarks/>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        ungeprueft = -1
        
        '''<remarks/>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        gueltig = 1
        
        '''<remarks/>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        ungueltig_Emailadresse_existiert_schon = 20
        
        '''<remarks/>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        ungueltig_Syntax_der_Adresse_ist_falsch = 30
        
        '''<remarks/>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        ungueltig_Emailadresse_ist_leer = 31
        
        '''<remarks/>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        ungueltig_unbekannte_Domain = 64
        
        '''<remarks/>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        ungueltig_unbekannte_Email = 65
        
        '''<remarks/>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Verarbeitungsfehler = 100
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/veldeDor.Library.mDM_Data_Access_6_0_D"& _
        "bCon", Name:="clsEnumerators.eLizenz_Client_Registration_Result")>  _
    Public Enum clsEnumeratorseLizenz_Client_Registration_Result
        
        '''<remarks/>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        ungeprueft = -1
        
        '''<remarks/>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        inaktiv = 0
        
        '''<remarks/>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        registriert_fuer_gewuenschten_Benutzer = 1
        
        '''<remarks/>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        registriert = 2
        
        '''<remarks/>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        verfuegbar = 3
        
        '''<remarks/>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Benutzer_nutzt_Den_Lizenz_Vertrag_schon = 5
        
        '''<remarks/>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        nicht_verfuegbar = 20
        
        '''<remarks/>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        unbekannt = 21
        
        '''<remarks/>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Vertrag_ist_voll = 22
        
        '''<remarks/>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        geloescht = 99
        
        '''<remarks/>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Verarbeitungsfehler = 100
    End Enum
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="http://schemas.datacontract.org/2004/07/veldeDor.Library.mDM_Data_Access_6_0_D"& _
        "bCon", Name:="clsEnumerators.eObjectStatus")>  _
    Public Enum clsEnumeratorseObjectStatus
        
        '''<remarks/>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        undefiniert = -99
        
        '''<remarks/>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        inaktiv = 0
        
        '''<remarks/>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        aktiv = 1
        
        '''<remarks/>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        geloescht = 99
    End Enum
    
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
