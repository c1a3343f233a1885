Namespace srLizenz
    
    ''' <summary>
    ''' Client for the licence service. Each operation comes in three forms: a message-contract
    ''' overload taking a request object, a flattened overload with plain and ByRef parameters, and
    ''' an Async overload that only takes the request object.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class Isr2LizenzClient
        Inherits System.ServiceModel.ClientBase(Of mSecureReaderDataAccess.srLizenz.Isr2Lizenz)
        Implements mSecureReaderDataAccess.srLizenz.Isr2Lizenz
        
        ''' <summary>
        ''' Takes the endpoint for this contract from the application configuration. Construction
        ''' fails when the configuration holds no usable endpoint for the contract.
        ''' </summary>
        Public Sub New()
            ' The parameterless form needs exactly one endpoint for Isr2Lizenz in the
            ' configuration. If there is none, or there are several unnamed ones, construction
            ' throws before any call is made.
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The name must match an endpoint element in the configuration. Binding and address both
        ''' come from that element.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            ' The lookup uses the name attribute of the endpoint element. An unknown name makes
            ' the constructor throw; it does not fall back to another endpoint for the same
            ' contract.
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Keeps the binding from the named configuration element but replaces its address with
        ''' this one.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            ' The string is turned into an endpoint address here, so a malformed URI fails in the
            ' constructor, not on the first operation call.
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Takes a ready EndpointAddress, which can carry identity and headers as well as the URI.
        ''' The binding still comes from the named configuration element.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Needs no configuration file. Binding and address are both given by the caller.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            ' Nothing is read from the configuration in this form, so binding settings such as
            ' message size limits must already be set on the binding passed in. Large licence
            ' files can otherwise exceed the binding's limits.
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' The only operation here that sends no login data at all. It returns a Date from the
        ''' service.
        ''' </summary>
        Public Function ECHO() As Date Implements mSecureReaderDataAccess.srLizenz.Isr2Lizenz.ECHO
            ' ClientBase creates and opens the channel on first use, so this may be the call where
            ' connection errors first appear.
            Return MyBase.Channel.ECHO
        End Function
        
        ''' <summary>
        ''' No flattened Async overloads exist. Async callers build the request object and read
        ''' every returned value from the response.
        ''' </summary>
        Public Function ECHOAsync() As System.Threading.Tasks.Task(Of Date) Implements mSecureReaderDataAccess.srLizenz.Isr2Lizenz.ECHOAsync
            ' Unlike every other operation here, it takes no parameters, so no request object is
            ' built. The Date is only available once the returned Task completes, and a failed
            ' call surfaces when the Task is awaited.
            Return MyBase.Channel.ECHOAsync
        End Function
        
        ''' <summary>
        ''' Hidden from the editor but still public. The flattened overload below reaches it through
        ''' the interface, and it forwards the request unchanged to the channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function GetLizenzVertrag(ByVal request As mSecureReaderDataAccess.srLizenz.GetLizenzVertragRequest) As mSecureReaderDataAccess.srLizenz.GetLizenzVertragResponse Implements mSecureReaderDataAccess.srLizenz.Isr2Lizenz.GetLizenzVertrag
            ' The request goes to the channel as is, so any field the caller leaves unset is sent
            ' with its type default. If a call fails with a communication error, the channel
            ' faults and later calls on this same client instance fail as well, so a new client is
            ' needed.
            Return MyBase.Channel.GetLizenzVertrag(request)
        End Function
        
        ''' <summary>
        ''' Flattened form. ByRef parameters travel both ways: their current values are sent in the
        ''' request and then replaced by the values from the response.
        ''' </summary>
        Public Function GetLizenzVertrag(ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByVal Device_ID As String, ByRef returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal Lizenz_Vertrag_ID As String, ByRef returnFehler As String) As Lizenz_VertragSet
            ' A new request is built on each call, so values set for an earlier call never carry
            ' over into this one.
            Dim inValue As mSecureReaderDataAccess.srLizenz.GetLizenzVertragRequest = New mSecureReaderDataAccess.srLizenz.GetLizenzVertragRequest()
            ' Every flattened overload sends the login fields this way, except GetLizenzDateiAdm,
            ' which has no Device_ID, and GetLizenzDateiByCredKey, which sends CredKey in place of
            ' user name and password.
            inValue.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            inValue.Passwort = Passwort
            inValue.Device_ID = Device_ID
            ' The caller's current login result is sent along with the request, not only received
            ' back.
            inValue.returnLogIn_Result = returnLogIn_Result
            ' The contract ID is a String and is passed through unchecked, so an empty or Nothing
            ' ID reaches the service as it is.
            inValue.Lizenz_Vertrag_ID = Lizenz_Vertrag_ID
            ' Whatever text the caller's returnFehler variable holds goes out with the request.
            ' For example, a message left over from a previous call is sent to the service before
            ' being replaced.
            inValue.returnFehler = returnFehler
            ' The cast resolves to the Implements member, so every flattened overload ends in the
            ' same channel call as the request-object overload.
            Dim retVal As mSecureReaderDataAccess.srLizenz.GetLizenzVertragResponse = CType(Me,mSecureReaderDataAccess.srLizenz.Isr2Lizenz).GetLizenzVertrag(inValue)
            ' ByRef values are assigned only after the call returns. If the call throws, the
            ' caller keeps its own values for returnLogIn_Result and returnFehler.
            returnLogIn_Result = retVal.returnLogIn_Result
            ' Assigned from the response, not merged with the old value, so the caller's variable
            ' ends up with exactly what the service returned for this call.
            returnFehler = retVal.returnFehler
            ' Returns a single Lizenz_VertragSet, not a list, even though only a contract ID
            ' selects it.
            Return retVal.GetLizenzVertragResult
        End Function
        
        ''' <summary>
        ''' The returned Task is the channel's own. Nothing here copies values back into the request
        ''' object, so the request the caller built stays as it was.
        ''' </summary>
        Public Function GetLizenzVertragAsync(ByVal request As mSecureReaderDataAccess.srLizenz.GetLizenzVertragRequest) As System.Threading.Tasks.Task(Of mSecureReaderDataAccess.srLizenz.GetLizenzVertragResponse) Implements mSecureReaderDataAccess.srLizenz.Isr2Lizenz.GetLizenzVertragAsync
            Return MyBase.Channel.GetLizenzVertragAsync(request)
        End Function
        
        ''' <summary>
        ''' Request-object form of the contract search. Its response carries the list along with the
        ''' login result, the e-mail validation result and the error text.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function SearchLizenzVertrag(ByVal request As mSecureReaderDataAccess.srLizenz.SearchLizenzVertragRequest) As mSecureReaderDataAccess.srLizenz.SearchLizenzVertragResponse Implements mSecureReaderDataAccess.srLizenz.Isr2Lizenz.SearchLizenzVertrag
            Return MyBase.Channel.SearchLizenzVertrag(request)
        End Function
        
        ''' <summary>
        ''' Search by contract ID, owner, e-mail pattern, TCP/IP pattern and status. Returns a list
        ''' of Lizenz_Vertrag items.
        ''' </summary>
        Public Function SearchLizenzVertrag(ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByVal Device_ID As String, ByRef returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal Lizenz_Vertrag_ID As String, ByVal Owner_ID As String, ByVal Email_to_match_Pattern As String, ByVal TCPIP_to_match_Pattern As String, ByVal Status As clsEnumeratorseObjectStatus, ByRef returnEmail_validation_Result As clsEnumeratorseEmailadresse_Pruefung_Result, ByRef returnFehler As String) As System.Collections.Generic.List(Of Lizenz_Vertrag)
            ' Eleven parameters map one to one onto request fields, assigned in signature order.
            Dim inValue As mSecureReaderDataAccess.srLizenz.SearchLizenzVertragRequest = New mSecureReaderDataAccess.srLizenz.SearchLizenzVertragRequest()
            inValue.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            inValue.Passwort = Passwort
            inValue.Device_ID = Device_ID
            ' The login result variable is sent along with the search. A stale value from an
            ' earlier call goes out unchanged.
            inValue.returnLogIn_Result = returnLogIn_Result
            inValue.Lizenz_Vertrag_ID = Lizenz_Vertrag_ID
            inValue.Owner_ID = Owner_ID
            ' Both pattern filters are plain strings. How a pattern matches is decided by the
            ' service, and no format check is made here.
            inValue.Email_to_match_Pattern = Email_to_match_Pattern
            inValue.TCPIP_to_match_Pattern = TCPIP_to_match_Pattern
            ' Status is sent by value and is not read back.
            inValue.Status = Status
            ' The e-mail validation result also travels both ways. It is sent from the caller's
            ' variable and replaced after the call.
            inValue.returnEmail_validation_Result = returnEmail_validation_Result
            inValue.returnFehler = returnFehler
            Dim retVal As mSecureReaderDataAccess.srLizenz.SearchLizenzVertragResponse = CType(Me,mSecureReaderDataAccess.srLizenz.Isr2Lizenz).SearchLizenzVertrag(inValue)
            returnLogIn_Result = retVal.returnLogIn_Result
            ' Only the two search operations return an e-mail validation result.
            returnEmail_validation_Result = retVal.returnEmail_validation_Result
            returnFehler = retVal.returnFehler
            ' The list is returned as received, with no check for Nothing or for an empty list.
            Return retVal.SearchLizenzVertragResult
        End Function
        
        ''' <summary>
        ''' With the request-object form the caller must set Status and the pattern fields itself.
        ''' Any field left unset is sent with its default; for Status that is the enum's zero value.
        ''' </summary>
        Public Function SearchLizenzVertragAsync(ByVal request As mSecureReaderDataAccess.srLizenz.SearchLizenzVertragRequest) As System.Threading.Tasks.Task(Of mSecureReaderDataAccess.srLizenz.SearchLizenzVertragResponse) Implements mSecureReaderDataAccess.srLizenz.Isr2Lizenz.SearchLizenzVertragAsync
            Return MyBase.Channel.SearchLizenzVertragAsync(request)
        End Function
        
        ''' <summary>
        ''' The flattened overload below fills the same eleven fields as the SearchLizenzVertrag
        ''' one, so the two request types are filled alike.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function SearchLizenzVertragSet(ByVal request As mSecureReaderDataAccess.srLizenz.SearchLizenzVertragSetRequest) As mSecureReaderDataAccess.srLizenz.SearchLizenzVertragSetResponse Implements mSecureReaderDataAccess.srLizenz.Isr2Lizenz.SearchLizenzVertragSet
            Return MyBase.Channel.SearchLizenzVertragSet(request)
        End Function
        
        ''' <summary>
        ''' Takes exactly the same parameters as SearchLizenzVertrag but returns Lizenz_VertragSet
        ''' items. Parameter changes have to be made in both places.
        ''' </summary>
        Public Function SearchLizenzVertragSet(ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByVal Device_ID As String, ByRef returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal Lizenz_Vertrag_ID As String, ByVal Owner_ID As String, ByVal Email_to_match_Pattern As String, ByVal TCPIP_to_match_Pattern As String, ByVal Status As clsEnumeratorseObjectStatus, ByRef returnEmail_validation_Result As clsEnumeratorseEmailadresse_Pruefung_Result, ByRef returnFehler As String) As System.Collections.Generic.List(Of Lizenz_VertragSet)
            ' This is a field-for-field copy of the SearchLizenzVertrag body. Only the request
            ' type, response type, called operation and result type differ.
            Dim inValue As mSecureReaderDataAccess.srLizenz.SearchLizenzVertragSetRequest = New mSecureReaderDataAccess.srLizenz.SearchLizenzVertragSetRequest()
            inValue.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            inValue.Passwort = Passwort
            inValue.Device_ID = Device_ID
            inValue.returnLogIn_Result = returnLogIn_Result
            inValue.Lizenz_Vertrag_ID = Lizenz_Vertrag_ID
            inValue.Owner_ID = Owner_ID
            inValue.Email_to_match_Pattern = Email_to_match_Pattern
            inValue.TCPIP_to_match_Pattern = TCPIP_to_match_Pattern
            inValue.Status = Status
            inValue.returnEmail_validation_Result = returnEmail_validation_Result
            inValue.returnFehler = returnFehler
            ' Dispatches to SearchLizenzVertragSet. The three ByRef values below are written only
            ' if this call returns normally.
            Dim retVal As mSecureReaderDataAccess.srLizenz.SearchLizenzVertragSetResponse = CType(Me,mSecureReaderDataAccess.srLizenz.Isr2Lizenz).SearchLizenzVertragSet(inValue)
            returnLogIn_Result = retVal.returnLogIn_Result
            returnEmail_validation_Result = retVal.returnEmail_validation_Result
            returnFehler = retVal.returnFehler
            ' By the time this line runs, all three ByRef values have been written, so the caller
            ' can read them next to the returned list of Lizenz_VertragSet items.
            Return retVal.SearchLizenzVertragSetResult
        End Function
        
        Public Function SearchLizenzVertragSetAsync(ByVal request As mSecureReaderDataAccess.srLizenz.SearchLizenzVertragSetRequest) As System.Threading.Tasks.Task(Of mSecureReaderDataAccess.srLizenz.SearchLizenzVertragSetResponse) Implements mSecureReaderDataAccess.srLizenz.Isr2Lizenz.SearchLizenzVertragSetAsync
            Return MyBase.Channel.SearchLizenzVertragSetAsync(request)
        End Function
        
        ''' <summary>
        ''' Request-object form of the registration. Its response carries aBenutzer_ID,
        ''' returnMessage, returnFehler, the login result and the registration result that the
        ''' flattened form returns.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function UseLizenzNummerReg(ByVal request As mSecureReaderDataAccess.srLizenz.UseLizenzNummerRegRequest) As mSecureReaderDataAccess.srLizenz.UseLizenzNummerRegResponse Implements mSecureReaderDataAccess.srLizenz.Isr2Lizenz.UseLizenzNummerReg
            Return MyBase.Channel.UseLizenzNummerReg(request)
        End Function
        
        ''' <summary>
        ''' Registers the given licence number and returns only the registration result. No file
        ''' bytes or filename are part of this exchange.
        ''' </summary>
        Public Function UseLizenzNummerReg(ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByVal Device_ID As String, ByVal uiLanguageId As Short, ByRef returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByRef aBenutzer_ID As String, ByVal aLizenz_Nummer As String, ByRef returnMessage As String, ByRef returnFehler As String) As clsEnumeratorseLizenz_Client_Registration_Result
            Dim inValue As mSecureReaderDataAccess.srLizenz.UseLizenzNummerRegRequest = New mSecureReaderDataAccess.srLizenz.UseLizenzNummerRegRequest()
            inValue.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            inValue.Passwort = Passwort
            inValue.Device_ID = Device_ID
            ' uiLanguageId is a Short sent by value. Only the five UseLizenzNummer operations in
            ' this class send it.
            inValue.uiLanguageId = uiLanguageId
            inValue.returnLogIn_Result = returnLogIn_Result
            ' aBenutzer_ID is sent and then overwritten by the service's value, even though its
            ' name reads like an input.
            inValue.aBenutzer_ID = aBenutzer_ID
            ' aLizenz_Nummer is ByVal: it is sent but never read back, unlike aBenutzer_ID just
            ' above.
            inValue.aLizenz_Nummer = aLizenz_Nummer
            ' returnMessage goes out with the caller's current text and is replaced by the
            ' service's text after the call.
            inValue.returnMessage = returnMessage
            inValue.returnFehler = returnFehler
            Dim retVal As mSecureReaderDataAccess.srLizenz.UseLizenzNummerRegResponse = CType(Me,mSecureReaderDataAccess.srLizenz.Isr2Lizenz).UseLizenzNummerReg(inValue)
            ' Four ByRef values are written back in this order. The registration result comes back
            ' as the return value, not through a parameter.
            returnLogIn_Result = retVal.returnLogIn_Result
            aBenutzer_ID = retVal.aBenutzer_ID
            returnMessage = retVal.returnMessage
            returnFehler = retVal.returnFehler
            Return retVal.UseLizenzNummerRegResult
        End Function
        
        ''' <summary>
        ''' Async callers read aBenutzer_ID and returnMessage only from the response object, since
        ''' the request they passed in is not updated.
        ''' </summary>
        Public Function UseLizenzNummerRegAsync(ByVal request As mSecureReaderDataAccess.srLizenz.UseLizenzNummerRegRequest) As System.Threading.Tasks.Task(Of mSecureReaderDataAccess.srLizenz.UseLizenzNummerRegResponse) Implements mSecureReaderDataAccess.srLizenz.Isr2Lizenz.UseLizenzNummerRegAsync
            Return MyBase.Channel.UseLizenzNummerRegAsync(request)
        End Function
        
        ''' <summary>
        ''' Request-object form. The bytes are in the response's GetLizenzDateiOhneCacheResult, next
        ''' to the filename and login fields.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function GetLizenzDateiOhneCache(ByVal request As mSecureReaderDataAccess.srLizenz.GetLizenzDateiOhneCacheRequest) As mSecureReaderDataAccess.srLizenz.GetLizenzDateiOhneCacheResponse Implements mSecureReaderDataAccess.srLizenz.Isr2Lizenz.GetLizenzDateiOhneCache
            Return MyBase.Channel.GetLizenzDateiOhneCache(request)
        End Function
        
        ''' <summary>
        ''' Same parameters and result shape as GetLizenzDatei. Only the operation name differs.
        ''' </summary>
        Public Function GetLizenzDateiOhneCache(ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByVal Device_ID As String, ByRef returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByRef aBenutzer_ID As String, ByRef returnFilename As String, ByRef returnFehler As String) As Byte()
            Dim inValue As mSecureReaderDataAccess.srLizenz.GetLizenzDateiOhneCacheRequest = New mSecureReaderDataAccess.srLizenz.GetLizenzDateiOhneCacheRequest()
            inValue.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            inValue.Passwort = Passwort
            inValue.Device_ID = Device_ID
            inValue.returnLogIn_Result = returnLogIn_Result
            ' aBenutzer_ID is ByRef, so the caller must pass a variable, not a literal or
            ' expression, to get the service's user ID back. VB accepts an expression but discards
            ' the returned value.
            inValue.aBenutzer_ID = aBenutzer_ID
            ' The caller's filename variable is sent as well. An empty or Nothing value goes out
            ' as it is.
            inValue.returnFilename = returnFilename
            inValue.returnFehler = returnFehler
            Dim retVal As mSecureReaderDataAccess.srLizenz.GetLizenzDateiOhneCacheResponse = CType(Me,mSecureReaderDataAccess.srLizenz.Isr2Lizenz).GetLizenzDateiOhneCache(inValue)
            returnLogIn_Result = retVal.returnLogIn_Result
            aBenutzer_ID = retVal.aBenutzer_ID
            ' The filename and the bytes are taken from one response object, so they belong to the
            ' same call.
            returnFilename = retVal.returnFilename
            returnFehler = retVal.returnFehler
            ' The bytes are returned as the response holds them. No length or Nothing check is
            ' made before the caller gets them.
            Return retVal.GetLizenzDateiOhneCacheResult
        End Function
        
        Public Function GetLizenzDateiOhneCacheAsync(ByVal request As mSecureReaderDataAccess.srLizenz.GetLizenzDateiOhneCacheRequest) As System.Threading.Tasks.Task(Of mSecureReaderDataAccess.srLizenz.GetLizenzDateiOhneCacheResponse) Implements mSecureReaderDataAccess.srLizenz.Isr2Lizenz.GetLizenzDateiOhneCacheAsync
            Return MyBase.Channel.GetLizenzDateiOhneCacheAsync(request)
        End Function
        
        ''' <summary>
        ''' The flattened overload below sets thirteen request fields, one per parameter. Everything
        ''' it returns through ByRef parameters is also on the response object.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function UseLizenzNummerNextFree(ByVal request As mSecureReaderDataAccess.srLizenz.UseLizenzNummerNextFreeRequest) As mSecureReaderDataAccess.srLizenz.UseLizenzNummerNextFreeResponse Implements mSecureReaderDataAccess.srLizenz.Isr2Lizenz.UseLizenzNummerNextFree
            Return MyBase.Channel.UseLizenzNummerNextFree(request)
        End Function
        
        ''' <summary>
        ''' Selects the contract by aLizenz_Vertrag_ID instead of a licence number. Returns the file
        ''' bytes, and hands back the number used, the count of free clients and the registration
        ''' result through ByRef parameters.
        ''' </summary>
        Public Function UseLizenzNummerNextFree(ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByVal Device_ID As String, ByVal uiLanguageId As Short, ByRef returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByRef aBenutzer_ID As String, ByVal aLizenz_Vertrag_ID As String, ByRef returnUsedLizenzNumber As String, ByRef returnAnzahl_freie_Lizenz_Clients As Integer, ByRef returnLizenz_Nummer_Registrierung As clsEnumeratorseLizenz_Client_Registration_Result, ByRef returnMessage As String, ByRef returnFilename As String, ByRef returnFehler As String) As Byte()
            Dim inValue As mSecureReaderDataAccess.srLizenz.UseLizenzNummerNextFreeRequest = New mSecureReaderDataAccess.srLizenz.UseLizenzNummerNextFreeRequest()
            inValue.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            inValue.Passwort = Passwort
            inValue.Device_ID = Device_ID
            inValue.uiLanguageId = uiLanguageId
            inValue.returnLogIn_Result = returnLogIn_Result
            inValue.aBenutzer_ID = aBenutzer_ID
            ' The contract ID picks where the number comes from. The number actually used is known
            ' only from returnUsedLizenzNumber after the call.
            inValue.aLizenz_Vertrag_ID = aLizenz_Vertrag_ID
            ' returnUsedLizenzNumber is sent too, so a value left over from an earlier call
            ' reaches the service alongside the contract ID.
            inValue.returnUsedLizenzNumber = returnUsedLizenzNumber
            ' The Integer count is sent in the request as well. Its initial value reaches the
            ' service.
            inValue.returnAnzahl_freie_Lizenz_Clients = returnAnzahl_freie_Lizenz_Clients
            inValue.returnLizenz_Nummer_Registrierung = returnLizenz_Nummer_Registrierung
            inValue.returnMessage = returnMessage
            inValue.returnFilename = returnFilename
            inValue.returnFehler = returnFehler
            Dim retVal As mSecureReaderDataAccess.srLizenz.UseLizenzNummerNextFreeResponse = CType(Me,mSecureReaderDataAccess.srLizenz.Isr2Lizenz).UseLizenzNummerNextFree(inValue)
            returnLogIn_Result = retVal.returnLogIn_Result
            aBenutzer_ID = retVal.aBenutzer_ID
            ' The variable now holds the number the service reports as used. For example, a caller
            ' that passed an empty string gets the service's number here.
            returnUsedLizenzNumber = retVal.returnUsedLizenzNumber
            ' The count is overwritten here. A caller that passed 0 sees the service's count, such
            ' as 3, only after this line.
            returnAnzahl_freie_Lizenz_Clients = retVal.returnAnzahl_freie_Lizenz_Clients
            ' Here the registration result comes back as a ByRef parameter because the return
            ' value carries the file bytes.
            returnLizenz_Nummer_Registrierung = retVal.returnLizenz_Nummer_Registrierung
            returnMessage = retVal.returnMessage
            returnFilename = retVal.returnFilename
            returnFehler = retVal.returnFehler
            ' The bytes are returned last. Every ByRef value has already been written, so the
            ' caller can read the filename together with them.
            Return retVal.UseLizenzNummerNextFreeResult
        End Function
        
        Public Function UseLizenzNummerNextFreeAsync(ByVal request As mSecureReaderDataAccess.srLizenz.UseLizenzNummerNextFreeRequest) As System.Threading.Tasks.Task(Of mSecureReaderDataAccess.srLizenz.UseLizenzNummerNextFreeResponse) Implements mSecureReaderDataAccess.srLizenz.Isr2Lizenz.UseLizenzNummerNextFreeAsync
            Return MyBase.Channel.UseLizenzNummerNextFreeAsync(request)
        End Function
        
        ''' <summary>
        ''' The flattened overload below sets eleven fields: the thirteen of UseLizenzNummerNextFree
        ''' minus returnLizenz_Nummer_Registrierung and returnFilename.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function UseLizenzNummerNextFreeReg(ByVal request As mSecureReaderDataAccess.srLizenz.UseLizenzNummerNextFreeRegRequest) As mSecureReaderDataAccess.srLizenz.UseLizenzNummerNextFreeRegResponse Implements mSecureReaderDataAccess.srLizenz.Isr2Lizenz.UseLizenzNummerNextFreeReg
            Return MyBase.Channel.UseLizenzNummerNextFreeReg(request)
        End Function
        
        ''' <summary>
        ''' Same as UseLizenzNummerNextFree except that the registration result is the return value.
        ''' No file bytes or filename are exchanged.
        ''' </summary>
        Public Function UseLizenzNummerNextFreeReg(ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByVal Device_ID As String, ByVal uiLanguageId As Short, ByRef returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByRef aBenutzer_ID As String, ByVal aLizenz_Vertrag_ID As String, ByRef returnUsedLizenzNumber As String, ByRef returnAnzahl_freie_Lizenz_Clients As Integer, ByRef returnMessage As String, ByRef returnFehler As String) As clsEnumeratorseLizenz_Client_Registration_Result
            Dim inValue As mSecureReaderDataAccess.srLizenz.UseLizenzNummerNextFreeRegRequest = New mSecureReaderDataAccess.srLizenz.UseLizenzNummerNextFreeRegRequest()
            inValue.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            inValue.Passwort = Passwort
            inValue.Device_ID = Device_ID
            inValue.uiLanguageId = uiLanguageId
            inValue.returnLogIn_Result = returnLogIn_Result
            inValue.aBenutzer_ID = aBenutzer_ID
            inValue.aLizenz_Vertrag_ID = aLizenz_Vertrag_ID
            inValue.returnUsedLizenzNumber = returnUsedLizenzNumber
            ' As in UseLizenzNummerNextFree, the free-client count is sent with its current value
            ' and then replaced.
            inValue.returnAnzahl_freie_Lizenz_Clients = returnAnzahl_freie_Lizenz_Clients
            inValue.returnMessage = returnMessage
            inValue.returnFehler = returnFehler
            Dim retVal As mSecureReaderDataAccess.srLizenz.UseLizenzNummerNextFreeRegResponse = CType(Me,mSecureReaderDataAccess.srLizenz.Isr2Lizenz).UseLizenzNummerNextFreeReg(inValue)
            returnLogIn_Result = retVal.returnLogIn_Result
            aBenutzer_ID = retVal.aBenutzer_ID
            returnUsedLizenzNumber = retVal.returnUsedLizenzNumber
            returnAnzahl_freie_Lizenz_Clients = retVal.returnAnzahl_freie_Lizenz_Clients
            returnMessage = retVal.returnMessage
            returnFehler = retVal.returnFehler
            ' The registration result is the return value here, so there is no ByRef parameter to
            ' write it to.
            Return retVal.UseLizenzNummerNextFreeRegResult
        End Function
        
        Public Function UseLizenzNummerNextFreeRegAsync(ByVal request As mSecureReaderDataAccess.srLizenz.UseLizenzNummerNextFreeRegRequest) As System.Threading.Tasks.Task(Of mSecureReaderDataAccess.srLizenz.UseLizenzNummerNextFreeRegResponse) Implements mSecureReaderDataAccess.srLizenz.Isr2Lizenz.UseLizenzNummerNextFreeRegAsync
            Return MyBase.Channel.UseLizenzNummerNextFreeRegAsync(request)
        End Function
        
        ''' <summary>
        ''' The flattened overload below and UseLizenzNummerSimple both set the same eleven request
        ''' fields, in the same order.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function UseLizenzNummer(ByVal request As mSecureReaderDataAccess.srLizenz.UseLizenzNummerRequest) As mSecureReaderDataAccess.srLizenz.UseLizenzNummerResponse Implements mSecureReaderDataAccess.srLizenz.Isr2Lizenz.UseLizenzNummer
            Return MyBase.Channel.UseLizenzNummer(request)
        End Function
        
        ''' <summary>
        ''' Uses an explicit licence number. Returns the file bytes, with the registration result
        ''' and filename passed back ByRef.
        ''' </summary>
        Public Function UseLizenzNummer(ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByVal Device_ID As String, ByVal uiLanguageId As Short, ByRef returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByRef aBenutzer_ID As String, ByVal aLizenz_Nummer As String, ByRef returnLizenz_Nummer_Registrierung As clsEnumeratorseLizenz_Client_Registration_Result, ByRef returnMessage As String, ByRef returnFilename As String, ByRef returnFehler As String) As Byte()
            Dim inValue As mSecureReaderDataAccess.srLizenz.UseLizenzNummerRequest = New mSecureReaderDataAccess.srLizenz.UseLizenzNummerRequest()
            inValue.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            inValue.Passwort = Passwort
            inValue.Device_ID = Device_ID
            inValue.uiLanguageId = uiLanguageId
            inValue.returnLogIn_Result = returnLogIn_Result
            inValue.aBenutzer_ID = aBenutzer_ID
            ' The licence number is ByVal, so the reply never changes the caller's aLizenz_Nummer.
            ' UseLizenzNummerNextFree instead reports the number it used through
            ' returnUsedLizenzNumber.
            inValue.aLizenz_Nummer = aLizenz_Nummer
            inValue.returnLizenz_Nummer_Registrierung = returnLizenz_Nummer_Registrierung
            inValue.returnMessage = returnMessage
            inValue.returnFilename = returnFilename
            inValue.returnFehler = returnFehler
            Dim retVal As mSecureReaderDataAccess.srLizenz.UseLizenzNummerResponse = CType(Me,mSecureReaderDataAccess.srLizenz.Isr2Lizenz).UseLizenzNummer(inValue)
            returnLogIn_Result = retVal.returnLogIn_Result
            aBenutzer_ID = retVal.aBenutzer_ID
            returnLizenz_Nummer_Registrierung = retVal.returnLizenz_Nummer_Registrierung
            returnMessage = retVal.returnMessage
            returnFilename = retVal.returnFilename
            ' returnFehler is assigned last. If one String variable is passed for returnMessage,
            ' returnFilename and returnFehler, it ends up holding the error text.
            returnFehler = retVal.returnFehler
            Return retVal.UseLizenzNummerResult
        End Function
        
        Public Function UseLizenzNummerAsync(ByVal request As mSecureReaderDataAccess.srLizenz.UseLizenzNummerRequest) As System.Threading.Tasks.Task(Of mSecureReaderDataAccess.srLizenz.UseLizenzNummerResponse) Implements mSecureReaderDataAccess.srLizenz.Isr2Lizenz.UseLizenzNummerAsync
            Return MyBase.Channel.UseLizenzNummerAsync(request)
        End Function
        
        ''' <summary>
        ''' Request-object form. Its response's UseLizenzNummerSimpleResult holds the Boolean in
        ''' place of file bytes.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function UseLizenzNummerSimple(ByVal request As mSecureReaderDataAccess.srLizenz.UseLizenzNummerSimpleRequest) As mSecureReaderDataAccess.srLizenz.UseLizenzNummerSimpleResponse Implements mSecureReaderDataAccess.srLizenz.Isr2Lizenz.UseLizenzNummerSimple
            Return MyBase.Channel.UseLizenzNummerSimple(request)
        End Function
        
        ''' <summary>
        ''' Same parameters as UseLizenzNummer but returns a Boolean instead of file bytes.
        ''' returnFilename is still sent and overwritten.
        ''' </summary>
        Public Function UseLizenzNummerSimple(ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByVal Device_ID As String, ByVal uiLanguageId As Short, ByRef returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByRef aBenutzer_ID As String, ByVal aLizenz_Nummer As String, ByRef returnLizenz_Nummer_Registrierung As clsEnumeratorseLizenz_Client_Registration_Result, ByRef returnMessage As String, ByRef returnFilename As String, ByRef returnFehler As String) As Boolean
            Dim inValue As mSecureReaderDataAccess.srLizenz.UseLizenzNummerSimpleRequest = New mSecureReaderDataAccess.srLizenz.UseLizenzNummerSimpleRequest()
            inValue.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            inValue.Passwort = Passwort
            inValue.Device_ID = Device_ID
            inValue.uiLanguageId = uiLanguageId
            inValue.returnLogIn_Result = returnLogIn_Result
            inValue.aBenutzer_ID = aBenutzer_ID
            inValue.aLizenz_Nummer = aLizenz_Nummer
            inValue.returnLizenz_Nummer_Registrierung = returnLizenz_Nummer_Registrierung
            inValue.returnMessage = returnMessage
            inValue.returnFilename = returnFilename
            inValue.returnFehler = returnFehler
            ' Same dispatch as UseLizenzNummer, but it reaches the UseLizenzNummerSimple
            ' operation, so the response type differs.
            Dim retVal As mSecureReaderDataAccess.srLizenz.UseLizenzNummerSimpleResponse = CType(Me,mSecureReaderDataAccess.srLizenz.Isr2Lizenz).UseLizenzNummerSimple(inValue)
            returnLogIn_Result = retVal.returnLogIn_Result
            aBenutzer_ID = retVal.aBenutzer_ID
            returnLizenz_Nummer_Registrierung = retVal.returnLizenz_Nummer_Registrierung
            returnMessage = retVal.returnMessage
            returnFilename = retVal.returnFilename
            returnFehler = retVal.returnFehler
            ' The Boolean is passed on as received. What True and False mean is decided by the
            ' service, not by this method.
            Return retVal.UseLizenzNummerSimpleResult
        End Function
        
        Public Function UseLizenzNummerSimpleAsync(ByVal request As mSecureReaderDataAccess.srLizenz.UseLizenzNummerSimpleRequest) As System.Threading.Tasks.Task(Of mSecureReaderDataAccess.srLizenz.UseLizenzNummerSimpleResponse) Implements mSecureReaderDataAccess.srLizenz.Isr2Lizenz.UseLizenzNummerSimpleAsync
            Return MyBase.Channel.UseLizenzNummerSimpleAsync(request)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function GetLizenzDateiAdm(ByVal request As mSecureReaderDataAccess.srLizenz.GetLizenzDateiAdmRequest) As mSecureReaderDataAccess.srLizenz.GetLizenzDateiAdmResponse Implements mSecureReaderDataAccess.srLizenz.Isr2Lizenz.GetLizenzDateiAdm
            Return MyBase.Channel.GetLizenzDateiAdm(request)
        End Function
        
        ''' <summary>
        ''' Unlike the other file downloads, this one sends no Device_ID.
        ''' </summary>
        Public Function GetLizenzDateiAdm(ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByRef returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByRef aBenutzer_ID As String, ByRef returnFilename As String, ByRef returnFehler As String) As Byte()
            ' Six parameters, four of them ByRef. Only Benutzername_or_Kundennummer and Passwort
            ' are pure inputs.
            Dim inValue As mSecureReaderDataAccess.srLizenz.GetLizenzDateiAdmRequest = New mSecureReaderDataAccess.srLizenz.GetLizenzDateiAdmRequest()
            inValue.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            inValue.Passwort = Passwort
            inValue.returnLogIn_Result = returnLogIn_Result
            inValue.aBenutzer_ID = aBenutzer_ID
            inValue.returnFilename = returnFilename
            inValue.returnFehler = returnFehler
            Dim retVal As mSecureReaderDataAccess.srLizenz.GetLizenzDateiAdmResponse = CType(Me,mSecureReaderDataAccess.srLizenz.Isr2Lizenz).GetLizenzDateiAdm(inValue)
            returnLogIn_Result = retVal.returnLogIn_Result
            aBenutzer_ID = retVal.aBenutzer_ID
            returnFilename = retVal.returnFilename
            returnFehler = retVal.returnFehler
            Return retVal.GetLizenzDateiAdmResult
        End Function
        
        Public Function GetLizenzDateiAdmAsync(ByVal request As mSecureReaderDataAccess.srLizenz.GetLizenzDateiAdmRequest) As System.Threading.Tasks.Task(Of mSecureReaderDataAccess.srLizenz.GetLizenzDateiAdmResponse) Implements mSecureReaderDataAccess.srLizenz.Isr2Lizenz.GetLizenzDateiAdmAsync
            Return MyBase.Channel.GetLizenzDateiAdmAsync(request)
        End Function
        
        ''' <summary>
        ''' The flattened overload sets seven fields, the same seven as GetLizenzDateiOhneCache, and
        ''' reads the same four values back.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function GetLizenzDatei(ByVal request As mSecureReaderDataAccess.srLizenz.GetLizenzDateiRequest) As mSecureReaderDataAccess.srLizenz.GetLizenzDateiResponse Implements mSecureReaderDataAccess.srLizenz.Isr2Lizenz.GetLizenzDatei
            Return MyBase.Channel.GetLizenzDatei(request)
        End Function
        
        ''' <summary>
        ''' Device-bound file download with user name or customer number plus password.
        ''' </summary>
        Public Function GetLizenzDatei(ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByVal Device_ID As String, ByRef returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByRef aBenutzer_ID As String, ByRef returnFilename As String, ByRef returnFehler As String) As Byte()
            Dim inValue As mSecureReaderDataAccess.srLizenz.GetLizenzDateiRequest = New mSecureReaderDataAccess.srLizenz.GetLizenzDateiRequest()
            inValue.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            inValue.Passwort = Passwort
            inValue.Device_ID = Device_ID
            inValue.returnLogIn_Result = returnLogIn_Result
            inValue.aBenutzer_ID = aBenutzer_ID
            inValue.returnFilename = returnFilename
            inValue.returnFehler = returnFehler
            Dim retVal As mSecureReaderDataAccess.srLizenz.GetLizenzDateiResponse = CType(Me,mSecureReaderDataAccess.srLizenz.Isr2Lizenz).GetLizenzDatei(inValue)
            returnLogIn_Result = retVal.returnLogIn_Result
            aBenutzer_ID = retVal.aBenutzer_ID
            returnFilename = retVal.returnFilename
            returnFehler = retVal.returnFehler
            Return retVal.GetLizenzDateiResult
        End Function
        
        Public Function GetLizenzDateiAsync(ByVal request As mSecureReaderDataAccess.srLizenz.GetLizenzDateiRequest) As System.Threading.Tasks.Task(Of mSecureReaderDataAccess.srLizenz.GetLizenzDateiResponse) Implements mSecureReaderDataAccess.srLizenz.Isr2Lizenz.GetLizenzDateiAsync
            Return MyBase.Channel.GetLizenzDateiAsync(request)
        End Function
        
        ''' <summary>
        ''' Request-object form. Its request carries CredKey where the other downloads carry user
        ''' name or customer number and password.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function GetLizenzDateiByCredKey(ByVal request As mSecureReaderDataAccess.srLizenz.GetLizenzDateiByCredKeyRequest) As mSecureReaderDataAccess.srLizenz.GetLizenzDateiByCredKeyResponse Implements mSecureReaderDataAccess.srLizenz.Isr2Lizenz.GetLizenzDateiByCredKey
            Return MyBase.Channel.GetLizenzDateiByCredKey(request)
        End Function
        
        ''' <summary>
        ''' Sends CredKey in place of user name or customer number and password. Device_ID is still
        ''' sent.
        ''' </summary>
        Public Function GetLizenzDateiByCredKey(ByVal CredKey As String, ByVal Device_ID As String, ByRef returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByRef aBenutzer_ID As String, ByRef returnFilename As String, ByRef returnFehler As String) As Byte()
            Dim inValue As mSecureReaderDataAccess.srLizenz.GetLizenzDateiByCredKeyRequest = New mSecureReaderDataAccess.srLizenz.GetLizenzDateiByCredKeyRequest()
            ' CredKey stands in for both login fields. The login result still comes back through
            ' returnLogIn_Result, as it does for the password-based calls.
            inValue.CredKey = CredKey
            inValue.Device_ID = Device_ID
            inValue.returnLogIn_Result = returnLogIn_Result
            inValue.aBenutzer_ID = aBenutzer_ID
            inValue.returnFilename = returnFilename
            inValue.returnFehler = returnFehler
            Dim retVal As mSecureReaderDataAccess.srLizenz.GetLizenzDateiByCredKeyResponse = CType(Me,mSecureReaderDataAccess.srLizenz.Isr2Lizenz).GetLizenzDateiByCredKey(inValue)
            returnLogIn_Result = retVal.returnLogIn_Result
            aBenutzer_ID = retVal.aBenutzer_ID
            returnFilename = retVal.returnFilename
            returnFehler = retVal.returnFehler
            ' The bytes and the four ByRef values come from the same response, exactly as in
            ' GetLizenzDatei.
            Return retVal.GetLizenzDateiByCredKeyResult
        End Function
        
        ''' <summary>
        ''' The caller owns this client: nothing in this class closes or disposes it after either
        ''' the sync or the async calls.
        ''' </summary>
        Public Function GetLizenzDateiByCredKeyAsync(ByVal request As mSecureReaderDataAccess.srLizenz.GetLizenzDateiByCredKeyRequest) As System.Threading.Tasks.Task(Of mSecureReaderDataAccess.srLizenz.GetLizenzDateiByCredKeyResponse) Implements mSecureReaderDataAccess.srLizenz.Isr2Lizenz.GetLizenzDateiByCredKeyAsync
            Return MyBase.Channel.GetLizenzDateiByCredKeyAsync(request)
        End Function
    End Class
End Namespace
