' Declares the client-side contract for a master-data web service, together with the enums it
' exchanges, for use with WCF (System.ServiceModel). The service offers lookup lists (titles,
' letter salutations, salutations, countries, languages, labels and code pages), version and URL
' queries, label writes and two protocol-logging calls. Each operation appears three times: a
' blocking method, and a Begin/End pair that carry the same Action, so WCF maps all three onto one
' message exchange. Almost every operation returns a status text through a ByRef returnMsg, which
' WCF carries in both the request and the reply. The enums are data contracts, so they travel by
' member name and not by number.
Option Strict On
Option Explicit On


Namespace srStammdaten
    
    ''' <summary>
    ''' ConfigurationName is the key WCF uses to find the endpoint's contract entry in the client
    ''' configuration, so renaming it without changing the config stops the channel from being
    ''' built. The interface has no implementation here; callers get one from a ChannelFactory or a
    ''' ClientBase wrapper.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="srStammdaten.Isr2Stammdaten")>  _
    Public Interface Isr2Stammdaten
        
        ''' <summary>
        ''' The Action and ReplyAction strings must match the service's strings exactly, because WCF
        ''' dispatches on them and rejects replies with another action. ECHO takes no input and
        ''' returns only a Date, which makes it a cheap round trip to test the connection.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Stammdaten/ECHO", ReplyAction:="http://tempuri.org/Isr2Stammdaten/ECHOResponse")>  _
        Function ECHO() As Date
        
        ''' <summary>
        ''' AsyncPattern:=true marks the Begin half of an APM pair. It shares its Action with the
        ''' synchronous ECHO, so both send the same message, and the service cannot tell which one a
        ''' client used.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/Isr2Stammdaten/ECHO", ReplyAction:="http://tempuri.org/Isr2Stammdaten/ECHOResponse")>  _
        Function BeginECHO(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Carries no attribute of its own. WCF pairs it with BeginECHO through the End prefix, and
        ''' the result must be the IAsyncResult that BeginECHO returned, usually read inside the
        ''' callback.
        ''' </summary>
        Function EndECHO(ByVal result As System.IAsyncResult) As Date
        
        ''' <summary>
        ''' languageId picks the language of the returned titles. returnMsg is ByRef, so whatever
        ''' the caller puts in it goes out in the request, and the service's value replaces it when
        ''' the reply arrives.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Stammdaten/GetBerufstitelItems", ReplyAction:="http://tempuri.org/Isr2Stammdaten/GetBerufstitelItemsResponse")>  _
        Function GetBerufstitelItems(ByVal languageId As Integer, ByRef returnMsg As String) As System.Collections.Generic.List(Of Berufstitel)
        
        ''' <summary>
        ''' The ByRef returnMsg here only sends the caller's value. Any change made by the service
        ''' shows up only in the returnMsg passed to EndGetBerufstitelItems, never in the variable
        ''' passed to this Begin call.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/Isr2Stammdaten/GetBerufstitelItems", ReplyAction:="http://tempuri.org/Isr2Stammdaten/GetBerufstitelItemsResponse")>  _
        Function BeginGetBerufstitelItems(ByVal languageId As Integer, ByRef returnMsg As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' In an End method the ByRef parameters come first, in the same order as in the
        ''' synchronous signature, and the IAsyncResult comes last. WCF relies on that layout to map
        ''' reply values back to the caller.
        ''' </summary>
        Function EndGetBerufstitelItems(ByRef returnMsg As String, ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of Berufstitel)
        
        ''' <summary>
        ''' Same request and reply shape as GetBerufstitelItems (language id in, status text back
        ''' through returnMsg), but the list holds Briefanreden items.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Stammdaten/GetBriefanredenItems", ReplyAction:="http://tempuri.org/Isr2Stammdaten/GetBriefanredenItemsResponse")>  _
        Function GetBriefanredenItems(ByVal languageId As Integer, ByRef returnMsg As String) As System.Collections.Generic.List(Of Briefanreden)
        
        ''' <summary>
        ''' Async start of GetBriefanredenItems. The returnMsg given here is only sent; the reply
        ''' value comes from EndGetBriefanredenItems.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/Isr2Stammdaten/GetBriefanredenItems", ReplyAction:="http://tempuri.org/Isr2Stammdaten/GetBriefanredenItemsResponse")>  _
        Function BeginGetBriefanredenItems(ByVal languageId As Integer, ByRef returnMsg As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Completes BeginGetBriefanredenItems. A fault raised by the service is thrown here, not
        ''' in the Begin call.
        ''' </summary>
        Function EndGetBriefanredenItems(ByRef returnMsg As String, ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of Briefanreden)
        
        ''' <summary>
        ''' Returns Anrede items for languageId, following the same pattern as the other list
        ''' lookups.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Stammdaten/GetAnredenItems", ReplyAction:="http://tempuri.org/Isr2Stammdaten/GetAnredenItemsResponse")>  _
        Function GetAnredenItems(ByVal languageId As Integer, ByRef returnMsg As String) As System.Collections.Generic.List(Of Anrede)
        
        ''' <summary>
        ''' Async start of GetAnredenItems, sharing its Action, so the service sees one operation.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/Isr2Stammdaten/GetAnredenItems", ReplyAction:="http://tempuri.org/Isr2Stammdaten/GetAnredenItemsResponse")>  _
        Function BeginGetAnredenItems(ByVal languageId As Integer, ByRef returnMsg As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Completes the Anreden request and hands back both the list and the reply's returnMsg.
        ''' </summary>
        Function EndGetAnredenItems(ByRef returnMsg As String, ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of Anrede)
        
        ''' <summary>
        ''' Takes no input apart from returnMsg and returns one String chosen by the service.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Stammdaten/ClientCpip", ReplyAction:="http://tempuri.org/Isr2Stammdaten/ClientCpipResponse")>  _
        Function ClientCpip(ByRef returnMsg As String) As String
        
        ''' <summary>
        ''' Async start of ClientCpip. The callback and asyncState are passed through to the
        ''' IAsyncResult untouched by the contract.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/Isr2Stammdaten/ClientCpip", ReplyAction:="http://tempuri.org/Isr2Stammdaten/ClientCpipResponse")>  _
        Function BeginClientCpip(ByRef returnMsg As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Returns the ClientCpip string and fills returnMsg from the reply.
        ''' </summary>
        Function EndClientCpip(ByRef returnMsg As String, ByVal result As System.IAsyncResult) As String
        
        ''' <summary>
        ''' Returns Laender items for languageId and follows the same lookup pattern.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Stammdaten/GetLaenderItems", ReplyAction:="http://tempuri.org/Isr2Stammdaten/GetLaenderItemsResponse")>  _
        Function GetLaenderItems(ByVal languageId As Integer, ByRef returnMsg As String) As System.Collections.Generic.List(Of Laender)
        
        ''' <summary>
        ''' Async start of GetLaenderItems.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/Isr2Stammdaten/GetLaenderItems", ReplyAction:="http://tempuri.org/Isr2Stammdaten/GetLaenderItemsResponse")>  _
        Function BeginGetLaenderItems(ByVal languageId As Integer, ByRef returnMsg As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Completes GetLaenderItems. Its parameter order matches the other End methods.
        ''' </summary>
        Function EndGetLaenderItems(ByRef returnMsg As String, ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of Laender)
        
        ''' <summary>
        ''' Unlike the typed lists, the reply is a System.Data.DataSet, which WCF serializes with
        ''' its schema. Callers must therefore know the table and column names the service fills;
        ''' the contract does not fix them.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Stammdaten/GetLinks", ReplyAction:="http://tempuri.org/Isr2Stammdaten/GetLinksResponse")>  _
        Function GetLinks(ByRef returnMsg As String) As System.Data.DataSet
        
        ''' <summary>
        ''' Async start of GetLinks.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/Isr2Stammdaten/GetLinks", ReplyAction:="http://tempuri.org/Isr2Stammdaten/GetLinksResponse")>  _
        Function BeginGetLinks(ByRef returnMsg As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Returns the DataSet and returnMsg from the GetLinks reply.
        ''' </summary>
        Function EndGetLinks(ByRef returnMsg As String, ByVal result As System.IAsyncResult) As System.Data.DataSet
        
        ''' <summary>
        ''' Returns the publication id as a String; no conversion happens in this contract.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Stammdaten/GetDefaultPublicationId", ReplyAction:="http://tempuri.org/Isr2Stammdaten/GetDefaultPublicationIdResponse")>  _
        Function GetDefaultPublicationId(ByRef returnMsg As String) As String
        
        ''' <summary>
        ''' Async start of GetDefaultPublicationId.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/Isr2Stammdaten/GetDefaultPublicationId", ReplyAction:="http://tempuri.org/Isr2Stammdaten/GetDefaultPublicationIdResponse")>  _
        Function BeginGetDefaultPublicationId(ByRef returnMsg As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Completes GetDefaultPublicationId.
        ''' </summary>
        Function EndGetDefaultPublicationId(ByRef returnMsg As String, ByVal result As System.IAsyncResult) As String
        
        ''' <summary>
        ''' languageType is sent as an enum member name: UI, Data or _undefined. Passing an Integer
        ''' cast to a value outside those three fails serialization before anything is sent.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Stammdaten/GetSprachen", ReplyAction:="http://tempuri.org/Isr2Stammdaten/GetSprachenResponse")>  _
        Function GetSprachen(ByVal languageType As RelAppsLanguageseLanguageType, ByRef returnMsg As String) As System.Collections.Generic.List(Of Languages)
        
        ''' <summary>
        ''' Async start of GetSprachen, taking the same RelAppsLanguageseLanguageType argument.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/Isr2Stammdaten/GetSprachen", ReplyAction:="http://tempuri.org/Isr2Stammdaten/GetSprachenResponse")>  _
        Function BeginGetSprachen(ByVal languageType As RelAppsLanguageseLanguageType, ByRef returnMsg As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Completes GetSprachen and returns the Languages list.
        ''' </summary>
        Function EndGetSprachen(ByRef returnMsg As String, ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of Languages)
        
        ''' <summary>
        ''' A write operation: it stores aVALUE under aKEY for the application code and language,
        ''' and reports the outcome as a Boolean, with details in returnMsg. Unlike SetLabel it
        ''' takes no user name or password.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Stammdaten/SetLabelByApp", ReplyAction:="http://tempuri.org/Isr2Stammdaten/SetLabelByAppResponse")>  _
        Function SetLabelByApp(ByVal aApplication_Code As String, ByVal languageId As Integer, ByVal aKEY As String, ByVal aVALUE As String, ByRef returnMsg As String) As Boolean
        
        ''' <summary>
        ''' Async start of SetLabelByApp. All four inputs are sent when this is called, so changing
        ''' them afterwards has no effect on the request.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/Isr2Stammdaten/SetLabelByApp", ReplyAction:="http://tempuri.org/Isr2Stammdaten/SetLabelByAppResponse")>  _
        Function BeginSetLabelByApp(ByVal aApplication_Code As String, ByVal languageId As Integer, ByVal aKEY As String, ByVal aVALUE As String, ByRef returnMsg As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Completes SetLabelByApp and returns the Boolean outcome.
        ''' </summary>
        Function EndSetLabelByApp(ByRef returnMsg As String, ByVal result As System.IAsyncResult) As Boolean
        
        ''' <summary>
        ''' Sends the operating system and current version as plain strings and returns a String
        ''' answer. GetVersionInfoSecureReader takes the same inputs but returns a structured
        ''' result.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Stammdaten/GetVersionSecureReader", ReplyAction:="http://tempuri.org/Isr2Stammdaten/GetVersionSecureReaderResponse")>  _
        Function GetVersionSecureReader(ByVal aOS As String, ByVal aCurrent_Version As String, ByRef returnMsg As String) As String
        
        ''' <summary>
        ''' Async start of GetVersionSecureReader.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/Isr2Stammdaten/GetVersionSecureReader", ReplyAction:="http://tempuri.org/Isr2Stammdaten/GetVersionSecureReaderResponse")>  _
        Function BeginGetVersionSecureReader(ByVal aOS As String, ByVal aCurrent_Version As String, ByRef returnMsg As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Completes GetVersionSecureReader.
        ''' </summary>
        Function EndGetVersionSecureReader(ByRef returnMsg As String, ByVal result As System.IAsyncResult) As String
        
        ''' <summary>
        ''' Combines a login with a label write. The credentials go out as ordinary String
        ''' parameters, and the login outcome comes back in the ByRef returnLogIn_Result, separately
        ''' from the Boolean result and returnMsg. A caller can therefore tell a failed login apart
        ''' from a failed write.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Stammdaten/SetLabel", ReplyAction:="http://tempuri.org/Isr2Stammdaten/SetLabelResponse")>  _
        Function SetLabel(ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByRef returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal languageId As Integer, ByVal aKEY As String, ByVal aVALUE As String, ByRef returnMsg As String) As Boolean
        
        ''' <summary>
        ''' Async start of SetLabel. returnLogIn_Result and returnMsg are ByRef here but only carry
        ''' values outward; read the results from EndSetLabel.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/Isr2Stammdaten/SetLabel", ReplyAction:="http://tempuri.org/Isr2Stammdaten/SetLabelResponse")>  _
        Function BeginSetLabel(ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByRef returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal languageId As Integer, ByVal aKEY As String, ByVal aVALUE As String, ByRef returnMsg As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Has two ByRef outputs, in the same order as in SetLabel (login result first, then
        ''' returnMsg), followed by the IAsyncResult. Swapping them breaks the mapping of reply
        ''' parts.
        ''' </summary>
        Function EndSetLabel(ByRef returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByRef returnMsg As String, ByVal result As System.IAsyncResult) As Boolean
        
        ''' <summary>
        ''' Returns Label items for languageId, filtered by key. How the service matches the key is
        ''' decided on the server side.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Stammdaten/GetLabelItems", ReplyAction:="http://tempuri.org/Isr2Stammdaten/GetLabelItemsResponse")>  _
        Function GetLabelItems(ByVal languageId As Integer, ByVal key As String, ByRef returnMsg As String) As System.Collections.Generic.List(Of Label)
        
        ''' <summary>
        ''' Async start of GetLabelItems.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/Isr2Stammdaten/GetLabelItems", ReplyAction:="http://tempuri.org/Isr2Stammdaten/GetLabelItemsResponse")>  _
        Function BeginGetLabelItems(ByVal languageId As Integer, ByVal key As String, ByRef returnMsg As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Completes GetLabelItems.
        ''' </summary>
        Function EndGetLabelItems(ByRef returnMsg As String, ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of Label)
        
        ''' <summary>
        ''' Takes the same inputs as GetLabelItems but returns the lighter LabelModelSimple items.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Stammdaten/GetLabelItemsShort", ReplyAction:="http://tempuri.org/Isr2Stammdaten/GetLabelItemsShortResponse")>  _
        Function GetLabelItemsShort(ByVal languageId As Integer, ByVal key As String, ByRef returnMsg As String) As System.Collections.Generic.List(Of LabelModelSimple)
        
        ''' <summary>
        ''' Async start of GetLabelItemsShort.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/Isr2Stammdaten/GetLabelItemsShort", ReplyAction:="http://tempuri.org/Isr2Stammdaten/GetLabelItemsShortResponse")>  _
        Function BeginGetLabelItemsShort(ByVal languageId As Integer, ByVal key As String, ByRef returnMsg As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Completes GetLabelItemsShort.
        ''' </summary>
        Function EndGetLabelItemsShort(ByRef returnMsg As String, ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of LabelModelSimple)
        
        ''' <summary>
        ''' Returns code pages as StringStringPair items, a data-contract type that is not defined
        ''' in this file.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Stammdaten/GetCodePages", ReplyAction:="http://tempuri.org/Isr2Stammdaten/GetCodePagesResponse")>  _
        Function GetCodePages(ByRef returnMsg As String) As System.Collections.Generic.List(Of StringStringPair)
        
        ''' <summary>
        ''' Async start of GetCodePages.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/Isr2Stammdaten/GetCodePages", ReplyAction:="http://tempuri.org/Isr2Stammdaten/GetCodePagesResponse")>  _
        Function BeginGetCodePages(ByRef returnMsg As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Completes GetCodePages.
        ''' </summary>
        Function EndGetCodePages(ByRef returnMsg As String, ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of StringStringPair)
        
        ''' <summary>
        ''' aURL_Type selects which URL the service returns. The four possible values are listed in
        ''' sr2StammdateneURL_Type at the end of the file.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Stammdaten/GetURL", ReplyAction:="http://tempuri.org/Isr2Stammdaten/GetURLResponse")>  _
        Function GetURL(ByVal aURL_Type As sr2StammdateneURL_Type, ByRef returnMsg As String) As String
        
        ''' <summary>
        ''' Async start of GetURL.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/Isr2Stammdaten/GetURL", ReplyAction:="http://tempuri.org/Isr2Stammdaten/GetURLResponse")>  _
        Function BeginGetURL(ByVal aURL_Type As sr2StammdateneURL_Type, ByRef returnMsg As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Completes GetURL.
        ''' </summary>
        Function EndGetURL(ByRef returnMsg As String, ByVal result As System.IAsyncResult) As String
        
        ''' <summary>
        ''' Returns a clsEnumeratorsstructReaderInfo instead of a bare String. The inputs are the
        ''' same as in GetVersionSecureReader.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Stammdaten/GetVersionInfoSecureReader", ReplyAction:="http://tempuri.org/Isr2Stammdaten/GetVersionInfoSecureReaderResponse")>  _
        Function GetVersionInfoSecureReader(ByVal aOS As String, ByVal aCurrent_Version As String, ByRef returnMsg As String) As clsEnumeratorsstructReaderInfo
        
        ''' <summary>
        ''' Async start of GetVersionInfoSecureReader.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/Isr2Stammdaten/GetVersionInfoSecureReader", ReplyAction:="http://tempuri.org/Isr2Stammdaten/GetVersionInfoSecureReaderResponse")>  _
        Function BeginGetVersionInfoSecureReader(ByVal aOS As String, ByVal aCurrent_Version As String, ByRef returnMsg As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Completes GetVersionInfoSecureReader.
        ''' </summary>
        Function EndGetVersionInfoSecureReader(ByRef returnMsg As String, ByVal result As System.IAsyncResult) As clsEnumeratorsstructReaderInfo
        
        ''' <summary>
        ''' The KeyValuePair(Of String, String) items are serialized as their own data contract.
        ''' Keys are not unique by construction, because the result is a List and not a Dictionary.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Stammdaten/GetDbInfos", ReplyAction:="http://tempuri.org/Isr2Stammdaten/GetDbInfosResponse")>  _
        Function GetDbInfos(ByRef returnMsg As String) As System.Collections.Generic.List(Of System.Collections.Generic.KeyValuePair(Of String, String))
        
        ''' <summary>
        ''' Async start of GetDbInfos.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/Isr2Stammdaten/GetDbInfos", ReplyAction:="http://tempuri.org/Isr2Stammdaten/GetDbInfosResponse")>  _
        Function BeginGetDbInfos(ByRef returnMsg As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Completes GetDbInfos.
        ''' </summary>
        Function EndGetDbInfos(ByRef returnMsg As String, ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of System.Collections.Generic.KeyValuePair(Of String, String))
        
        ''' <summary>
        ''' A Sub with a ReplyAction and no IsOneWay setting, so the call still waits for an empty
        ''' reply, and service faults reach the caller. dynData1 to dynData10 are free string slots
        ''' whose meaning depends on type. All 22 values go out in one message.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Stammdaten/AddProtocol", ReplyAction:="http://tempuri.org/Isr2Stammdaten/AddProtocolResponse")>  _
        Sub AddProtocol(ByVal type As clsEnumeratorseProtocol_Type, ByVal methodname As String, ByVal title As String, ByVal clientApplicationName As String, ByVal description As String, ByVal userId As String, ByVal deviceId As String, ByVal searchString As String, ByVal dynData1 As String, ByVal dynData2 As String, ByVal dynData3 As String, ByVal dynData4 As String, ByVal dynData5 As String, ByVal dynData6 As String, ByVal dynData7 As String, ByVal dynData8 As String, ByVal dynData9 As String, ByVal dynData10 As String, ByVal uiLanguageId As Short, ByVal sessionId As String, ByVal publicationCode As String, ByVal updtime As Date)
        
        ''' <summary>
        ''' Async start of AddProtocol. It takes the same 22 values in the same order, plus callback
        ''' and asyncState.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/Isr2Stammdaten/AddProtocol", ReplyAction:="http://tempuri.org/Isr2Stammdaten/AddProtocolResponse")>  _
        Function BeginAddProtocol(ByVal type As clsEnumeratorseProtocol_Type, ByVal methodname As String, ByVal title As String, ByVal clientApplicationName As String, ByVal description As String, ByVal userId As String, ByVal deviceId As String, ByVal searchString As String, ByVal dynData1 As String, ByVal dynData2 As String, ByVal dynData3 As String, ByVal dynData4 As String, ByVal dynData5 As String, ByVal dynData6 As String, ByVal dynData7 As String, ByVal dynData8 As String, ByVal dynData9 As String, ByVal dynData10 As String, ByVal uiLanguageId As Short, ByVal sessionId As String, ByVal publicationCode As String, ByVal updtime As Date, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Returns nothing but must still be called with the IAsyncResult, because that call
        ''' completes the exchange and surfaces any fault.
        ''' </summary>
        Sub EndAddProtocol(ByVal result As System.IAsyncResult)
        
        ''' <summary>
        ''' Product-related logging call. It takes 27 values, including OS identity, title and
        ''' version, ten dynData slots, fremdId and a timestamp. The category type comes from
        ''' clsEnumeratorseProtocolProduct_Type, not from the enum AddProtocol uses.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Stammdaten/AddProtocolProduct", ReplyAction:="http://tempuri.org/Isr2Stammdaten/AddProtocolProductResponse")>  _
        Sub AddProtocolProduct(ByVal type As clsEnumeratorseProtocolProduct_Type, ByVal title As String, ByVal description As String, ByVal idProduct As String, ByVal idBenutzer As String, ByVal idPublikation As String, ByVal uiLanguageId As Short, ByVal source As String, ByVal application As String, ByVal oSIdentity As String, ByVal oSTitle As String, ByVal oSVersion As String, ByVal revision As String, ByVal dynData1 As String, ByVal dynData2 As String, ByVal dynData3 As String, ByVal dynData4 As String, ByVal dynData5 As String, ByVal dynData6 As String, ByVal dynData7 As String, ByVal dynData8 As String, ByVal dynData9 As String, ByVal dynData10 As String, ByVal fremdId As String, ByVal clientApplicationName As String, ByVal sessionId As String, ByVal updtime As Date)
        
        ''' <summary>
        ''' Async start of AddProtocolProduct, with the parameter order unchanged.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/Isr2Stammdaten/AddProtocolProduct", ReplyAction:="http://tempuri.org/Isr2Stammdaten/AddProtocolProductResponse")>  _
        Function BeginAddProtocolProduct(ByVal type As clsEnumeratorseProtocolProduct_Type, ByVal title As String, ByVal description As String, ByVal idProduct As String, ByVal idBenutzer As String, ByVal idPublikation As String, ByVal uiLanguageId As Short, ByVal source As String, ByVal application As String, ByVal oSIdentity As String, ByVal oSTitle As String, ByVal oSVersion As String, ByVal revision As String, ByVal dynData1 As String, ByVal dynData2 As String, ByVal dynData3 As String, ByVal dynData4 As String, ByVal dynData5 As String, ByVal dynData6 As String, ByVal dynData7 As String, ByVal dynData8 As String, ByVal dynData9 As String, ByVal dynData10 As String, ByVal fremdId As String, ByVal clientApplicationName As String, ByVal sessionId As String, ByVal updtime As Date, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Completes AddProtocolProduct. As with EndAddProtocol, skipping it leaves faults
        ''' unobserved.
        ''' </summary>
        Sub EndAddProtocolProduct(ByVal result As System.IAsyncResult)
        
        ''' <summary>
        ''' Differs from GetLabelItems in that searchString is a search term rather than a key. Both
        ''' return the same Label type.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Stammdaten/SearchLabelItems", ReplyAction:="http://tempuri.org/Isr2Stammdaten/SearchLabelItemsResponse")>  _
        Function SearchLabelItems(ByVal languageId As Integer, ByVal searchString As String, ByRef returnMsg As String) As System.Collections.Generic.List(Of Label)
        
        ''' <summary>
        ''' Async start of SearchLabelItems.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(AsyncPattern:=true, Action:="http://tempuri.org/Isr2Stammdaten/SearchLabelItems", ReplyAction:="http://tempuri.org/Isr2Stammdaten/SearchLabelItemsResponse")>  _
        Function BeginSearchLabelItems(ByVal languageId As Integer, ByVal searchString As String, ByRef returnMsg As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Completes SearchLabelItems.
        ''' </summary>
        Function EndSearchLabelItems(ByRef returnMsg As String, ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of Label)
        
    End Interface
    
    '''<hinweise>
    '''<para>Elementname: RelAppsLanguages.eLanguageType</para>
    '''<para>XML-Namespace: http://schemas.datacontract.org/2004/07/veldeDor.Library.mDM_Data_Access_6_0_DbCon.Datas.Basics</para>
    '''</hinweise>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute([Name]:="RelAppsLanguages.eLanguageType", [Namespace]:="http://schemas.datacontract.org/2004/07/veldeDor.Library.mDM_Data_Access_6_0" & _ 
        "_DbCon.Datas.Basics")>  _
    Public Enum RelAppsLanguageseLanguageType As Integer
        
        ''' <summary>
        ''' The EnumMember attributes have no Value set, so the wire form is the member name itself.
        ''' Renaming a member breaks compatibility with the service, while its number matters only
        ''' inside this client.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        UI = 1
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Data = 2
        
        ''' <summary>
        ''' The leading underscore is part of the member name and so part of what is sent. -1 is the
        ''' value given to the undefined case.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        _undefined = -1
    End Enum
    
    '''<hinweise>
    '''<para>Elementname: clsEnumerators.eProtocolProduct_Type</para>
    '''<para>XML-Namespace: http://schemas.datacontract.org/2004/07/veldeDor.Library.mDM_Data_Access_6_0_DbCon</para>
    '''</hinweise>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute([Name]:="clsEnumerators.eProtocolProduct_Type", [Namespace]:="http://schemas.datacontract.org/2004/07/veldeDor.Library.mDM_Data_Access" & _ 
        "_6_0_DbCon")>  _
    Public Enum clsEnumeratorseProtocolProduct_Type As Integer
        
        ''' <summary>
        ''' Protocol categories for AddProtocolProduct. The numbers are grouped in bands, for
        ''' example 20 to 22 for attachment actions and 30 to 33 for printing.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        undefined = -1
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Info = 1
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Added = 2
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Updated = 3
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Deleted = 4
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Viewed = 5
        
        ''' <summary>
        ''' Members at 20, 21 and 22 form the attachment band. The spelling "Attachement" must stay
        ''' as it is, since names are what travel.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        AttachementViewed = 20
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        AttachementPrinted = 21
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        AttachementDownloaded = 22
        
        ''' <summary>
        ''' Err = 99 is declared before the 30s band. Declaration order does not matter, because
        ''' every member has an explicit number and none repeats.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Err = 99
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Print = 30
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        TryToPrint = 31
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        DocumentPrinted = 32
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        PrintNotAllowed = 33
        
        ''' <summary>
        ''' Copy (40) and Display (50) each sit alone in their band.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Copy = 40
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Display = 50
    End Enum
    
    '''<hinweise>
    '''<para>Elementname: clsEnumerators.eProtocol_Type</para>
    '''<para>XML-Namespace: http://schemas.datacontract.org/2004/07/veldeDor.Library.mDM_Data_Access_6_0_DbCon</para>
    '''</hinweise>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute([Name]:="clsEnumerators.eProtocol_Type", [Namespace]:="http://schemas.datacontract.org/2004/07/veldeDor.Library.mDM_Data_Access" & _ 
        "_6_0_DbCon")>  _
    Public Enum clsEnumeratorseProtocol_Type As Integer
        
        ''' <summary>
        ''' Protocol categories for AddProtocol, separate from the product enum even where names
        ''' such as Info and Err overlap. The two enums cannot be interchanged in a call.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        undefined = -1
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Info = 1
        
        ''' <summary>
        ''' 10 to 13 cover clicks and file transfers; 20 to 22 cover data changes.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Click = 10
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Click_Banner = 11
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Download_File = 12
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Upload_File = 13
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Data_Add = 20
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Data_Update = 21
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Data_Delete = 22
        
        ''' <summary>
        ''' 80 to 82 cover configuration and update events; 90 and 91 cover login and logout.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Config_Changed = 80
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Update_DB = 81
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Update_Application = 82
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        LogIn = 90
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        LogOut = 91
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Err = 99
        
        ''' <summary>
        ''' general through Information (2 to 6) fill the low numbers left free after Info = 1. They
        ''' are declared late, but none collides with an earlier value.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        general = 2
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Start = 3
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Protocol = 4
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        ProtokollMeldung = 5
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Information = 6
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Lizenz_ImportSRL_OK = 30
        
        ''' <summary>
        ''' Fehlermeldung (97), Error (98) and Err (99) are three distinct members with distinct
        ''' wire names. Choosing one sends exactly that name.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Fehlermeldung = 97
        
        ''' <summary>
        ''' The brackets are needed because Error is a Visual Basic keyword. The name on the wire is
        ''' plain Error.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        [Error] = 98
    End Enum
    
    '''<hinweise>
    '''<para>Elementname: clsEnumerators.eReaderOSType</para>
    '''<para>XML-Namespace: http://schemas.datacontract.org/2004/07/veldeDor.Library.mDM_Data_Access_6_0_DbCon</para>
    '''</hinweise>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute([Name]:="clsEnumerators.eReaderOSType", [Namespace]:="http://schemas.datacontract.org/2004/07/veldeDor.Library.mDM_Data_Access" & _ 
        "_6_0_DbCon")>  _
    Public Enum clsEnumeratorseReaderOSType As Integer
        
        ''' <summary>
        ''' Operating-system kinds. None of the operations in Isr2Stammdaten takes or returns this
        ''' enum directly.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Windows = 1
        
        ''' <summary>
        ''' Windows2016 (10) and OSX2017 (30) sit apart from the base numbers 1 to 7, so those base
        ''' numbers stay contiguous.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Windows2016 = 10
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Linux = 2
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        OSX = 3
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        OSX2017 = 30
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        WindowsPhone = 4
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        WindowsStore = 5
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Android = 6
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        iOS = 7
    End Enum
    
    '''<hinweise>
    '''<para>Elementname: clsEnumerators.eSecureReaderLogInResult</para>
    '''<para>XML-Namespace: http://schemas.datacontract.org/2004/07/veldeDor.Library.mDM_Data_Access_6_0_DbCon</para>
    '''</hinweise>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute([Name]:="clsEnumerators.eSecureReaderLogInResult", [Namespace]:="http://schemas.datacontract.org/2004/07/veldeDor.Library.mDM_Data_Access" & _ 
        "_6_0_DbCon")>  _
    Public Enum clsEnumeratorseSecureReaderLogInResult As Integer
        
        ''' <summary>
        ''' Outcome codes for the login inside SetLabel. Numbering has gaps (no 5, 7 to 9, or 12 to
        ''' 19), and a reply carrying a name not listed here fails deserialization on the client.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        OK = 1
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Fail_NO_User = 2
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Fail_Wrong_PWD = 3
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Account_disabled = 4
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Permission_denied = 6
        
        ''' <summary>
        ''' 10 and 11 concern device ids; 20 and 21 concern email validation.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        unknown_Device_ID = 10
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Max_allowed_Device_IDs = 11
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Email_not_validated = 20
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        unknown_Email_validation_GUID = 21
        
        ''' <summary>
        ''' 98 to 100 are the highest codes. Verarbeitungsfehler (100) sits above the account and
        ''' blacklist results.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Forbidden_by_TCPIP_Blacklist = 98
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Account_deleted = 99
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Verarbeitungsfehler = 100
    End Enum
    
    '''<hinweise>
    '''<para>Elementname: sr2Stammdaten.eURL_Type</para>
    '''<para>XML-Namespace: http://schemas.datacontract.org/2004/07/veldeDor.Library.mDM_Data_Access_6_0_DbCon</para>
    '''</hinweise>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute([Name]:="sr2Stammdaten.eURL_Type", [Namespace]:="http://schemas.datacontract.org/2004/07/veldeDor.Library.mDM_Data_Access" & _ 
        "_6_0_DbCon")>  _
    Public Enum sr2StammdateneURL_Type As Integer
        
        ''' <summary>
        ''' Selects the URL that GetURL returns. These four members are the only values the contract
        ''' accepts.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Shop = 1
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Website = 2
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Secure_Webservice = 3
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        mDM_Webservice = 4
    End Enum
    
End Namespace
