' Declares the client-side WCF contract for the account service and the three enums exchanged with
' it. Each operation appears twice, once as a blocking method and once as a Task-returning method
' with the same Action and ReplyAction. WCF pairs a method X with XAsync that share those strings
' and treats them as one operation, so both forms send the same message. Apart from ECHO, every
' operation takes one request object and returns one response object named after it, so its inputs
' and outputs live in those classes rather than in the signatures. The enums travel by member
' name, not by number, so their identifiers are part of the contract.
Namespace srBenutzerkonto
    
    ''' <summary>
    ''' ConfigurationName is the string that an endpoint's contract setting in the application
    ''' configuration must match. Renaming the interface alone leaves it unchanged, but editing this
    ''' string detaches every configured endpoint that refers to it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="srBenutzerkonto.Isr2Benutzerkonto")>  _
    Public Interface Isr2Benutzerkonto
        
        ''' <summary>
        ''' ECHO takes no arguments and returns only a Date, so a call exercises binding, address
        ''' and security settings without building any request object. A failure here comes from the
        ''' channel or the service, not from request contents.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Benutzerkonto/ECHO", ReplyAction:="http://tempuri.org/Isr2Benutzerkonto/ECHOResponse")>  _
        Function ECHO() As Date
        
        ''' <summary>
        ''' This method must keep exactly the same Action and ReplyAction strings as ECHO, because
        ''' WCF's pairing of ECHO and ECHOAsync into a single operation depends on them. The Task
        ''' completes with the same Date or faults with the same exception the blocking call would
        ''' throw.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Benutzerkonto/ECHO", ReplyAction:="http://tempuri.org/Isr2Benutzerkonto/ECHOResponse")>  _
        Function ECHOAsync() As System.Threading.Tasks.Task(Of Date)
        
        ''' <summary>
        ''' Request and response are wrapper objects with the operation's base name, and every pair
        ''' below follows this scheme. Adding an input or output therefore means changing the
        ''' request or response class, not this signature.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Benutzerkonto/NewBenutzerkonto", ReplyAction:="http://tempuri.org/Isr2Benutzerkonto/NewBenutzerkontoResponse")>  _
        Function NewBenutzerkonto(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.NewBenutzerkontoRequest) As mSecureReaderDataAccess.srBenutzerkonto.NewBenutzerkontoResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Benutzerkonto/NewBenutzerkonto", ReplyAction:="http://tempuri.org/Isr2Benutzerkonto/NewBenutzerkontoResponse")>  _
        Function NewBenutzerkontoAsync(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.NewBenutzerkontoRequest) As System.Threading.Tasks.Task(Of mSecureReaderDataAccess.srBenutzerkonto.NewBenutzerkontoResponse)
        
        ''' <summary>
        ''' NewBenutzerkontoReturnSrl is a separate operation from NewBenutzerkonto, not an
        ''' overload. Its Action and its message types differ, and the service dispatches on the
        ''' Action alone.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Benutzerkonto/NewBenutzerkontoReturnSrl", ReplyAction:="http://tempuri.org/Isr2Benutzerkonto/NewBenutzerkontoReturnSrlResponse")>  _
        Function NewBenutzerkontoReturnSrl(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.NewBenutzerkontoReturnSrlRequest) As mSecureReaderDataAccess.srBenutzerkonto.NewBenutzerkontoReturnSrlResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Benutzerkonto/NewBenutzerkontoReturnSrl", ReplyAction:="http://tempuri.org/Isr2Benutzerkonto/NewBenutzerkontoReturnSrlResponse")>  _
        Function NewBenutzerkontoReturnSrlAsync(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.NewBenutzerkontoReturnSrlRequest) As System.Threading.Tasks.Task(Of mSecureReaderDataAccess.srBenutzerkonto.NewBenutzerkontoReturnSrlResponse)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Benutzerkonto/UpdateBenutzerkonto", ReplyAction:="http://tempuri.org/Isr2Benutzerkonto/UpdateBenutzerkontoResponse")>  _
        Function UpdateBenutzerkonto(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.UpdateBenutzerkontoRequest) As mSecureReaderDataAccess.srBenutzerkonto.UpdateBenutzerkontoResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Benutzerkonto/UpdateBenutzerkonto", ReplyAction:="http://tempuri.org/Isr2Benutzerkonto/UpdateBenutzerkontoResponse")>  _
        Function UpdateBenutzerkontoAsync(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.UpdateBenutzerkontoRequest) As System.Threading.Tasks.Task(Of mSecureReaderDataAccess.srBenutzerkonto.UpdateBenutzerkontoResponse)
        
        ''' <summary>
        ''' This pair is split from UpdateBenutzerkonto in the same way as the New pair above, and
        ''' the two are dispatched by their distinct Action strings.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Benutzerkonto/UpdateBenutzerkontoReturnSrl", ReplyAction:="http://tempuri.org/Isr2Benutzerkonto/UpdateBenutzerkontoReturnSrlResponse")>  _
        Function UpdateBenutzerkontoReturnSrl(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.UpdateBenutzerkontoReturnSrlRequest) As mSecureReaderDataAccess.srBenutzerkonto.UpdateBenutzerkontoReturnSrlResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Benutzerkonto/UpdateBenutzerkontoReturnSrl", ReplyAction:="http://tempuri.org/Isr2Benutzerkonto/UpdateBenutzerkontoReturnSrlResponse")>  _
        Function UpdateBenutzerkontoReturnSrlAsync(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.UpdateBenutzerkontoReturnSrlRequest) As System.Threading.Tasks.Task(Of mSecureReaderDataAccess.srBenutzerkonto.UpdateBenutzerkontoReturnSrlResponse)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Benutzerkonto/CheckBenutzerkonto", ReplyAction:="http://tempuri.org/Isr2Benutzerkonto/CheckBenutzerkontoResponse")>  _
        Function CheckBenutzerkonto(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.CheckBenutzerkontoRequest) As mSecureReaderDataAccess.srBenutzerkonto.CheckBenutzerkontoResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Benutzerkonto/CheckBenutzerkonto", ReplyAction:="http://tempuri.org/Isr2Benutzerkonto/CheckBenutzerkontoResponse")>  _
        Function CheckBenutzerkontoAsync(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.CheckBenutzerkontoRequest) As System.Threading.Tasks.Task(Of mSecureReaderDataAccess.srBenutzerkonto.CheckBenutzerkontoResponse)
        
        ''' <summary>
        ''' Like every operation here, this is request/reply. The blocking form holds the calling
        ''' thread until the reply arrives or the call times out, while the Async form returns at
        ''' once with a Task that completes with the reply or faults.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Benutzerkonto/GetByCredentialsKey", ReplyAction:="http://tempuri.org/Isr2Benutzerkonto/GetByCredentialsKeyResponse")>  _
        Function GetByCredentialsKey(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.GetByCredentialsKeyRequest) As mSecureReaderDataAccess.srBenutzerkonto.GetByCredentialsKeyResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Benutzerkonto/GetByCredentialsKey", ReplyAction:="http://tempuri.org/Isr2Benutzerkonto/GetByCredentialsKeyResponse")>  _
        Function GetByCredentialsKeyAsync(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.GetByCredentialsKeyRequest) As System.Threading.Tasks.Task(Of mSecureReaderDataAccess.srBenutzerkonto.GetByCredentialsKeyResponse)
        
        ''' <summary>
        ''' The sync and async forms produce identical messages, so one caller may use the blocking
        ''' form and another the Task form of the same operation on the same contract without any
        ''' difference at the service.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Benutzerkonto/ResendValidationEmail", ReplyAction:="http://tempuri.org/Isr2Benutzerkonto/ResendValidationEmailResponse")>  _
        Function ResendValidationEmail(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.ResendValidationEmailRequest) As mSecureReaderDataAccess.srBenutzerkonto.ResendValidationEmailResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Benutzerkonto/ResendValidationEmail", ReplyAction:="http://tempuri.org/Isr2Benutzerkonto/ResendValidationEmailResponse")>  _
        Function ResendValidationEmailAsync(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.ResendValidationEmailRequest) As System.Threading.Tasks.Task(Of mSecureReaderDataAccess.srBenutzerkonto.ResendValidationEmailResponse)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Benutzerkonto/ResendPassword", ReplyAction:="http://tempuri.org/Isr2Benutzerkonto/ResendPasswordResponse")>  _
        Function ResendPassword(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.ResendPasswordRequest) As mSecureReaderDataAccess.srBenutzerkonto.ResendPasswordResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Benutzerkonto/ResendPassword", ReplyAction:="http://tempuri.org/Isr2Benutzerkonto/ResendPasswordResponse")>  _
        Function ResendPasswordAsync(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.ResendPasswordRequest) As System.Threading.Tasks.Task(Of mSecureReaderDataAccess.srBenutzerkonto.ResendPasswordResponse)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Benutzerkonto/GetBenutzername", ReplyAction:="http://tempuri.org/Isr2Benutzerkonto/GetBenutzernameResponse")>  _
        Function GetBenutzername(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.GetBenutzernameRequest) As mSecureReaderDataAccess.srBenutzerkonto.GetBenutzernameResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Benutzerkonto/GetBenutzername", ReplyAction:="http://tempuri.org/Isr2Benutzerkonto/GetBenutzernameResponse")>  _
        Function GetBenutzernameAsync(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.GetBenutzernameRequest) As System.Threading.Tasks.Task(Of mSecureReaderDataAccess.srBenutzerkonto.GetBenutzernameResponse)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Benutzerkonto/SearchBenutzerkonto", ReplyAction:="http://tempuri.org/Isr2Benutzerkonto/SearchBenutzerkontoResponse")>  _
        Function SearchBenutzerkonto(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.SearchBenutzerkontoRequest) As mSecureReaderDataAccess.srBenutzerkonto.SearchBenutzerkontoResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Benutzerkonto/SearchBenutzerkonto", ReplyAction:="http://tempuri.org/Isr2Benutzerkonto/SearchBenutzerkontoResponse")>  _
        Function SearchBenutzerkontoAsync(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.SearchBenutzerkontoRequest) As System.Threading.Tasks.Task(Of mSecureReaderDataAccess.srBenutzerkonto.SearchBenutzerkontoResponse)
        
        ''' <summary>
        ''' AddDeviceId, DeleteDeviceId, DeleteMyDeviceId, GetDeviceIds, GetMyDeviceIds and
        ''' BuildDeviceId are independent operations. The contract imposes no order among them, such
        ''' as building an id before adding it, so any sequence a caller needs must be kept in the
        ''' calling code.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Benutzerkonto/AddDeviceId", ReplyAction:="http://tempuri.org/Isr2Benutzerkonto/AddDeviceIdResponse")>  _
        Function AddDeviceId(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.AddDeviceIdRequest) As mSecureReaderDataAccess.srBenutzerkonto.AddDeviceIdResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Benutzerkonto/AddDeviceId", ReplyAction:="http://tempuri.org/Isr2Benutzerkonto/AddDeviceIdResponse")>  _
        Function AddDeviceIdAsync(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.AddDeviceIdRequest) As System.Threading.Tasks.Task(Of mSecureReaderDataAccess.srBenutzerkonto.AddDeviceIdResponse)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Benutzerkonto/DeleteDeviceId", ReplyAction:="http://tempuri.org/Isr2Benutzerkonto/DeleteDeviceIdResponse")>  _
        Function DeleteDeviceId(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.DeleteDeviceIdRequest) As mSecureReaderDataAccess.srBenutzerkonto.DeleteDeviceIdResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Benutzerkonto/DeleteDeviceId", ReplyAction:="http://tempuri.org/Isr2Benutzerkonto/DeleteDeviceIdResponse")>  _
        Function DeleteDeviceIdAsync(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.DeleteDeviceIdRequest) As System.Threading.Tasks.Task(Of mSecureReaderDataAccess.srBenutzerkonto.DeleteDeviceIdResponse)
        
        ''' <summary>
        ''' DeleteMyDeviceId has its own Action, separate from DeleteDeviceId. Switching a caller
        ''' from one to the other changes which service operation runs, not only the request type it
        ''' fills.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Benutzerkonto/DeleteMyDeviceId", ReplyAction:="http://tempuri.org/Isr2Benutzerkonto/DeleteMyDeviceIdResponse")>  _
        Function DeleteMyDeviceId(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.DeleteMyDeviceIdRequest) As mSecureReaderDataAccess.srBenutzerkonto.DeleteMyDeviceIdResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Benutzerkonto/DeleteMyDeviceId", ReplyAction:="http://tempuri.org/Isr2Benutzerkonto/DeleteMyDeviceIdResponse")>  _
        Function DeleteMyDeviceIdAsync(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.DeleteMyDeviceIdRequest) As System.Threading.Tasks.Task(Of mSecureReaderDataAccess.srBenutzerkonto.DeleteMyDeviceIdResponse)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Benutzerkonto/GetDeviceIds", ReplyAction:="http://tempuri.org/Isr2Benutzerkonto/GetDeviceIdsResponse")>  _
        Function GetDeviceIds(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.GetDeviceIdsRequest) As mSecureReaderDataAccess.srBenutzerkonto.GetDeviceIdsResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Benutzerkonto/GetDeviceIds", ReplyAction:="http://tempuri.org/Isr2Benutzerkonto/GetDeviceIdsResponse")>  _
        Function GetDeviceIdsAsync(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.GetDeviceIdsRequest) As System.Threading.Tasks.Task(Of mSecureReaderDataAccess.srBenutzerkonto.GetDeviceIdsResponse)
        
        ''' <summary>
        ''' GetMyDeviceIds and GetDeviceIds likewise differ by Action and by request and response
        ''' types. They are not variants of one call.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Benutzerkonto/GetMyDeviceIds", ReplyAction:="http://tempuri.org/Isr2Benutzerkonto/GetMyDeviceIdsResponse")>  _
        Function GetMyDeviceIds(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.GetMyDeviceIdsRequest) As mSecureReaderDataAccess.srBenutzerkonto.GetMyDeviceIdsResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Benutzerkonto/GetMyDeviceIds", ReplyAction:="http://tempuri.org/Isr2Benutzerkonto/GetMyDeviceIdsResponse")>  _
        Function GetMyDeviceIdsAsync(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.GetMyDeviceIdsRequest) As System.Threading.Tasks.Task(Of mSecureReaderDataAccess.srBenutzerkonto.GetMyDeviceIdsResponse)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Benutzerkonto/BuildDeviceId", ReplyAction:="http://tempuri.org/Isr2Benutzerkonto/BuildDeviceIdResponse")>  _
        Function BuildDeviceId(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.BuildDeviceIdRequest) As mSecureReaderDataAccess.srBenutzerkonto.BuildDeviceIdResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Benutzerkonto/BuildDeviceId", ReplyAction:="http://tempuri.org/Isr2Benutzerkonto/BuildDeviceIdResponse")>  _
        Function BuildDeviceIdAsync(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.BuildDeviceIdRequest) As System.Threading.Tasks.Task(Of mSecureReaderDataAccess.srBenutzerkonto.BuildDeviceIdResponse)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Benutzerkonto/AddClientInformations", ReplyAction:="http://tempuri.org/Isr2Benutzerkonto/AddClientInformationsResponse")>  _
        Function AddClientInformations(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.AddClientInformationsRequest) As mSecureReaderDataAccess.srBenutzerkonto.AddClientInformationsResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Benutzerkonto/AddClientInformations", ReplyAction:="http://tempuri.org/Isr2Benutzerkonto/AddClientInformationsResponse")>  _
        Function AddClientInformationsAsync(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.AddClientInformationsRequest) As System.Threading.Tasks.Task(Of mSecureReaderDataAccess.srBenutzerkonto.AddClientInformationsResponse)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Benutzerkonto/IsEmailValidated", ReplyAction:="http://tempuri.org/Isr2Benutzerkonto/IsEmailValidatedResponse")>  _
        Function IsEmailValidated(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.IsEmailValidatedRequest) As mSecureReaderDataAccess.srBenutzerkonto.IsEmailValidatedResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Benutzerkonto/IsEmailValidated", ReplyAction:="http://tempuri.org/Isr2Benutzerkonto/IsEmailValidatedResponse")>  _
        Function IsEmailValidatedAsync(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.IsEmailValidatedRequest) As System.Threading.Tasks.Task(Of mSecureReaderDataAccess.srBenutzerkonto.IsEmailValidatedResponse)
        
        ''' <summary>
        ''' CheckEmailExists is the last operation of the contract. To keep the pattern used
        ''' throughout, a new operation needs a blocking method, an Async method with identical
        ''' Action and ReplyAction, and request and response classes with the same base name.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Benutzerkonto/CheckEmailExists", ReplyAction:="http://tempuri.org/Isr2Benutzerkonto/CheckEmailExistsResponse")>  _
        Function CheckEmailExists(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.CheckEmailExistsRequest) As mSecureReaderDataAccess.srBenutzerkonto.CheckEmailExistsResponse
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Benutzerkonto/CheckEmailExists", ReplyAction:="http://tempuri.org/Isr2Benutzerkonto/CheckEmailExistsResponse")>  _
        Function CheckEmailExistsAsync(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.CheckEmailExistsRequest) As System.Threading.Tasks.Task(Of mSecureReaderDataAccess.srBenutzerkonto.CheckEmailExistsResponse)
        
    End Interface
    
    ''' <summary>
    ''' Name and Namespace in the DataContract must match the service's schema for these values to
    ''' deserialize. EnumMember has no Value, so each member is written as its identifier. Renaming
    ''' a member therefore breaks the exchange even though its number stays the same.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="clsEnumerators.eDevice_ID_Registration_Result", [Namespace]:="http://schemas.datacontract.org/2004/07/veldeDor.Library.mDM_Data_Access_" &  _
        "6_0_DbCon")>  _
    Public Enum clsEnumeratorseDevice_ID_Registration_Result
        
        ''' <summary>
        ''' ungeprueft is -1 and no member is 0. An unassigned variable of this type therefore holds
        ''' 0, which is not a member, and the data contract serializer refuses to write such a
        ''' value, so assign a member before it is serialized.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        ungeprueft = -1
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        registriert_fuer_gewuenschten_Benutzer = 1
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        registriert = 2
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        verfuegbar = 3
        
        ''' <summary>
        ''' The numbers jump from 3 to 97, 98 and 100. A numeric test such as value &gt; 3 selects
        ''' exactly keine_Device_ID_des_Benutzers, max_Device_IDs_Registered and
        ''' Verarbeitungsfehler, while value &lt; 1 selects only ungeprueft.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        keine_Device_ID_des_Benutzers = 97
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        max_Device_IDs_Registered = 98
        
        ''' <summary>
        ''' Verarbeitungsfehler is 100 here and in both enums below. The enums are distinct types,
        ''' though, so equal numbers do not make their members interchangeable without an explicit
        ''' cast.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Verarbeitungsfehler = 100
    End Enum
    
    ''' <summary>
    ''' This enum uses the same name-based wire format as the one above. OK is 1 and no member is 0,
    ''' so the default value of a fresh variable is again not a serializable member.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="clsEnumerators.eSecureReaderLogInResult", [Namespace]:="http://schemas.datacontract.org/2004/07/veldeDor.Library.mDM_Data_Access_6_0_DbCon") _
     >  _
    Public Enum clsEnumeratorseSecureReaderLogInResult
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        OK = 1
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Fail_NO_User = 2
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Fail_Wrong_PWD = 3
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Account_disabled = 4
        
        ''' <summary>
        ''' The numbers skip 5, 7 to 9, 12 to 19 and 22 to 97. Casting such an integer to this enum
        ''' compiles and runs, but the result matches no member and cannot be serialized.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Permission_denied = 6
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        unknown_Device_ID = 10
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Max_allowed_Device_IDs = 11
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Email_not_validated = 20
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        unknown_Email_validation_GUID = 21
        
        ''' <summary>
        ''' Forbidden_by_TCPIP_Blacklist at 98, Account_deleted at 99 and Verarbeitungsfehler at 100
        ''' are the three highest values, so a test such as value &gt;= 98 selects exactly these
        ''' three.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Forbidden_by_TCPIP_Blacklist = 98
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Account_deleted = 99
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Verarbeitungsfehler = 100
    End Enum
    
    ''' <summary>
    ''' Members are not declared in numeric order, so their position says nothing about their value.
    ''' For example, ungueltig_Email_Syntax_ist_falsch (30) is declared after
    ''' ungueltig_Email_existiert_schon (90), and ungueltig_Kundennummer_existiert_schon (20) comes
    ''' after both.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="clsEnumerators.eSecureReaderRegisterResult", [Namespace]:="http://schemas.datacontract.org/2004/07/veldeDor.Library.mDM_Data_Access_6_0_DbC" &  _
        "on")>  _
    Public Enum clsEnumeratorseSecureReaderRegisterResult
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        OK = 1
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        unmoeglich_Benutzerkonto_Fail_NO_User = 2
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        unmoeglich_Benutzerkonto_Fail_Wrong_PWD = 3
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        unmoeglich_Benutzerkonto_Account_disabled = 4
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        unmoeglich_Benutzerkonto_Account_deleted = 5
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        unmoeglich_Benutzerkonto_Account_Edit_disabled = 6
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        unmoeglich_Benutzerkonto_unknown_Device_ID = 10
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        unmoeglich_Benutzerkonto_Max_allowed_Device_IDs = 11
        
        ''' <summary>
        ''' Account_deleted and undefined (below) both hold 99. A numeric comparison with 99 matches
        ''' both, and converting 99 back to a name yields only one of them, so compare against the
        ''' named member when the distinction matters.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Account_deleted = 99
        
        ''' <summary>
        ''' The password-policy outcomes fill 80 to 89 without gaps. ungueltig_Email_existiert_schon
        ''' follows at 90, so a range test for policy results must stop at 89.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        ungeprueft_Passwordpolicy = 80
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        gueltig_Passwordpolicy = 81
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        ungueltig_Passwordpolicy_falsch_bestaetigt = 82
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        ungueltig_Passwordpolicy_ist_nicht_numerisch = 83
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        ungueltig_Passwordpolicy_ist_zu_klein = 84
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        ungueltig_Passwordpolicy_ist_zu_gross = 85
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        ungueltig_Passwordpolicy_ist_nicht_rein_alphabetisch = 86
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        ungueltig_Passwordpolicy_ist_zu_wenige_Zeichen = 87
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        ungueltig_Passwordpolicy_ist_zu_viele_Zeichen = 88
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        ungueltig_Passwordpolicy_ist_nicht_alphanumerisch_gemischt = 89
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        ungueltig_Email_existiert_schon = 90
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        ungueltig_Email_Syntax_ist_falsch = 30
        
        ''' <summary>
        ''' The email outcomes are scattered at 90, 30 and 64. A range test of 60 to 69 for the
        ''' customer-number codes 60, 61 and 62 would also pick up ungueltig_Email_unbekannte_Domain
        ''' at 64, so test named members instead.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        ungueltig_Email_unbekannte_Domain = 64
        
        ''' <summary>
        ''' The customer-number outcomes are 20, 50 to 52 and 60 to 62. Code 20 is not adjacent to
        ''' the others, so no single range covers all of them.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        ungueltig_Kundennummer_existiert_schon = 20
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        ungueltig_Kundennummer_ist_nicht_numerisch = 50
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        ungueltig_Kundennummer_ist_zu_klein = 51
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        ungueltig_Kundennummer_ist_zu_gross = 52
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        ungueltig_Kundennummer_ist_nicht_rein_alphabetisch = 60
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        ungueltig_Kundennummer_hat_zu_wenige_Zeichen = 61
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        ungueltig_Kundennummer_hat_zu_viele_Zeichen = 62
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        undefined = 99
        
        ''' <summary>
        ''' Verarbeitungsfehler and the four Verarbeitungsfehler_ members form the contiguous block
        ''' 100 to 104, the highest values in this enum.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Verarbeitungsfehler = 100
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Verarbeitungsfehler_Benutzer_speichern = 101
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Verarbeitungsfehler_Firma_speichern = 102
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Verarbeitungsfehler_Adresse_speichern = 103
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Verarbeitungsfehler_Benutzergruppen_zuweisen = 104
    End Enum
    
End Namespace
