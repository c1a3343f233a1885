Option Strict On
Option Explicit On

Namespace srStammdaten
    
    ''' <summary>
    ''' Client proxy for the Isr2Stammdaten contract. Each operation is offered three ways: a
    ''' blocking call, a Begin/End pair for the IAsyncResult pattern, and an xxxAsync method whose
    ''' outcome arrives through the xxxCompleted event. All three paths end in MyBase.Channel. Once
    ''' that channel has faulted, every later call on this instance throws, and a new client has to
    ''' be created.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class Isr2StammdatenClient
        Inherits System.ServiceModel.ClientBase(Of Isr2Stammdaten)
        Implements Isr2Stammdaten
        
        ''' <summary>
        ''' Each operation owns three delegate fields: begin, end and completed. They stay Nothing
        ''' until the first xxxAsync call of that operation creates them. After that they are reused
        ''' for every later call on this instance, and only the matching xxxAsync method assigns
        ''' them.
        ''' </summary>
        Private onBeginECHODelegate As BeginOperationDelegate
        
        ''' <summary>
        ''' Holds AddressOf OnEndECHO once ECHOAsync has run. InvokeAsync calls it after the
        ''' channel's Begin call completes, so that the reply becomes the Results array.
        ''' </summary>
        Private onEndECHODelegate As EndOperationDelegate
        
        ''' <summary>
        ''' Holds AddressOf OnECHOCompleted. InvokeAsync receives it as the callback it posts back
        ''' once OnEndECHO has returned or thrown.
        ''' </summary>
        Private onECHOCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds OnBeginGetBerufstitelItems, which reads a two-entry array: languageId at index 0
        ''' and returnMsg at index 1.
        ''' </summary>
        Private onBeginGetBerufstitelItemsDelegate As BeginOperationDelegate
        
        ''' <summary>
        ''' Holds OnEndGetBerufstitelItems, which returns two entries with returnMsg first and the
        ''' Berufstitel list second.
        ''' </summary>
        Private onEndGetBerufstitelItemsDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' Callback that raises GetBerufstitelItemsCompleted, and only while a handler is attached.
        ''' </summary>
        Private onGetBerufstitelItemsCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds OnBeginGetBriefanredenItems. Its packed array has the same layout as the
        ''' Berufstitel one, languageId then returnMsg.
        ''' </summary>
        Private onBeginGetBriefanredenItemsDelegate As BeginOperationDelegate
        
        ''' <summary>
        ''' Holds OnEndGetBriefanredenItems, which returns returnMsg at index 0 and the Briefanreden
        ''' list at index 1.
        ''' </summary>
        Private onEndGetBriefanredenItemsDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' Callback that raises GetBriefanredenItemsCompleted on the context captured by
        ''' InvokeAsync.
        ''' </summary>
        Private onGetBriefanredenItemsCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds OnBeginGetAnredenItems. Its Begin path goes through SyncOperation instead of the
        ''' channel's own Begin method.
        ''' </summary>
        Private onBeginGetAnredenItemsDelegate As BeginOperationDelegate
        
        ''' <summary>
        ''' Holds OnEndGetAnredenItems, which finishes the call through SyncOperation.End and
        ''' returns returnMsg and the Anrede list.
        ''' </summary>
        Private onEndGetAnredenItemsDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' Callback that raises GetAnredenItemsCompleted.
        ''' </summary>
        Private onGetAnredenItemsCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds OnBeginClientCpip, which reads a one-entry array holding only returnMsg.
        ''' </summary>
        Private onBeginClientCpipDelegate As BeginOperationDelegate
        
        ''' <summary>
        ''' Holds OnEndClientCpip. Both entries of its two-entry Results array are Strings.
        ''' </summary>
        Private onEndClientCpipDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' Callback that raises ClientCpipCompleted.
        ''' </summary>
        Private onClientCpipCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds OnBeginGetLaenderItems. Like GetAnredenItems, its Begin path uses SyncOperation.
        ''' </summary>
        Private onBeginGetLaenderItemsDelegate As BeginOperationDelegate
        
        ''' <summary>
        ''' Holds OnEndGetLaenderItems, which returns returnMsg and the Laender list.
        ''' </summary>
        Private onEndGetLaenderItemsDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' Callback that raises GetLaenderItemsCompleted.
        ''' </summary>
        Private onGetLaenderItemsCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds OnBeginGetLinks, which reads a one-entry array holding returnMsg.
        ''' </summary>
        Private onBeginGetLinksDelegate As BeginOperationDelegate
        
        ''' <summary>
        ''' Holds OnEndGetLinks, which returns returnMsg and the DataSet.
        ''' </summary>
        Private onEndGetLinksDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' Callback that raises GetLinksCompleted.
        ''' </summary>
        Private onGetLinksCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds OnBeginGetDefaultPublicationId, which reads a one-entry array holding returnMsg.
        ''' </summary>
        Private onBeginGetDefaultPublicationIdDelegate As BeginOperationDelegate
        
        ''' <summary>
        ''' Holds OnEndGetDefaultPublicationId, which returns two Strings: returnMsg, then the id.
        ''' </summary>
        Private onEndGetDefaultPublicationIdDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' Callback that raises GetDefaultPublicationIdCompleted.
        ''' </summary>
        Private onGetDefaultPublicationIdCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds OnBeginGetSprachen. Its array carries a boxed enum at index 0 and returnMsg at
        ''' index 1.
        ''' </summary>
        Private onBeginGetSprachenDelegate As BeginOperationDelegate
        
        ''' <summary>
        ''' Holds OnEndGetSprachen, which returns returnMsg and the Languages list.
        ''' </summary>
        Private onEndGetSprachenDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' Callback that raises GetSprachenCompleted.
        ''' </summary>
        Private onGetSprachenCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds OnBeginSetLabelByApp, which reads a five-entry array.
        ''' </summary>
        Private onBeginSetLabelByAppDelegate As BeginOperationDelegate
        
        ''' <summary>
        ''' Holds OnEndSetLabelByApp, which returns returnMsg and a boxed Boolean.
        ''' </summary>
        Private onEndSetLabelByAppDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' Callback that raises SetLabelByAppCompleted.
        ''' </summary>
        Private onSetLabelByAppCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds OnBeginGetVersionSecureReader, which reads a three-entry array.
        ''' </summary>
        Private onBeginGetVersionSecureReaderDelegate As BeginOperationDelegate
        
        ''' <summary>
        ''' Holds OnEndGetVersionSecureReader, which returns returnMsg and the String result.
        ''' </summary>
        Private onEndGetVersionSecureReaderDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' Callback that raises GetVersionSecureReaderCompleted.
        ''' </summary>
        Private onGetVersionSecureReaderCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds OnBeginSetLabel, which reads a seven-entry array, the longest of the label
        ''' operations.
        ''' </summary>
        Private onBeginSetLabelDelegate As BeginOperationDelegate
        
        ''' <summary>
        ''' Holds OnEndSetLabel, the only end adapter here that returns three entries.
        ''' </summary>
        Private onEndSetLabelDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' Callback that raises SetLabelCompleted.
        ''' </summary>
        Private onSetLabelCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds OnBeginGetLabelItems, which reads languageId, key and returnMsg by position.
        ''' </summary>
        Private onBeginGetLabelItemsDelegate As BeginOperationDelegate
        
        ''' <summary>
        ''' Holds OnEndGetLabelItems, which returns returnMsg and the Label list.
        ''' </summary>
        Private onEndGetLabelItemsDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' Callback that raises GetLabelItemsCompleted.
        ''' </summary>
        Private onGetLabelItemsCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds OnBeginGetLabelItemsShort. Its Begin path uses SyncOperation.
        ''' </summary>
        Private onBeginGetLabelItemsShortDelegate As BeginOperationDelegate
        
        ''' <summary>
        ''' Holds OnEndGetLabelItemsShort, which returns returnMsg and the LabelModelSimple list.
        ''' </summary>
        Private onEndGetLabelItemsShortDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' Callback that raises GetLabelItemsShortCompleted.
        ''' </summary>
        Private onGetLabelItemsShortCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds OnBeginGetCodePages, which reads a one-entry array holding returnMsg.
        ''' </summary>
        Private onBeginGetCodePagesDelegate As BeginOperationDelegate
        
        ''' <summary>
        ''' Holds OnEndGetCodePages, which returns returnMsg and the StringStringPair list.
        ''' </summary>
        Private onEndGetCodePagesDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' Callback that raises GetCodePagesCompleted.
        ''' </summary>
        Private onGetCodePagesCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds OnBeginGetURL. Its array carries a boxed sr2StammdateneURL_Type at index 0.
        ''' </summary>
        Private onBeginGetURLDelegate As BeginOperationDelegate
        
        ''' <summary>
        ''' Holds OnEndGetURL, which returns two Strings: returnMsg, then the URL.
        ''' </summary>
        Private onEndGetURLDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' Callback that raises GetURLCompleted.
        ''' </summary>
        Private onGetURLCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds OnBeginGetVersionInfoSecureReader, which reads aOS, aCurrent_Version and returnMsg
        ''' by position.
        ''' </summary>
        Private onBeginGetVersionInfoSecureReaderDelegate As BeginOperationDelegate
        
        ''' <summary>
        ''' Holds OnEndGetVersionInfoSecureReader, which returns returnMsg and the
        ''' clsEnumeratorsstructReaderInfo.
        ''' </summary>
        Private onEndGetVersionInfoSecureReaderDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' Callback that raises GetVersionInfoSecureReaderCompleted.
        ''' </summary>
        Private onGetVersionInfoSecureReaderCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds OnBeginGetDbInfos, which reads a one-entry array holding returnMsg.
        ''' </summary>
        Private onBeginGetDbInfosDelegate As BeginOperationDelegate
        
        ''' <summary>
        ''' Holds OnEndGetDbInfos, which returns returnMsg and the KeyValuePair list.
        ''' </summary>
        Private onEndGetDbInfosDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' Callback that raises GetDbInfosCompleted.
        ''' </summary>
        Private onGetDbInfosCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds OnBeginAddProtocol, which reads a twenty-two-entry array.
        ''' </summary>
        Private onBeginAddProtocolDelegate As BeginOperationDelegate
        
        ''' <summary>
        ''' Holds OnEndAddProtocol. It returns Nothing because AddProtocol has no outputs.
        ''' </summary>
        Private onEndAddProtocolDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' Callback that raises AddProtocolCompleted with plain AsyncCompletedEventArgs.
        ''' </summary>
        Private onAddProtocolCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds OnBeginAddProtocolProduct, which reads a twenty-seven-entry array, the largest in
        ''' this class.
        ''' </summary>
        Private onBeginAddProtocolProductDelegate As BeginOperationDelegate
        
        ''' <summary>
        ''' Holds OnEndAddProtocolProduct. It returns Nothing, just as the AddProtocol adapter does.
        ''' </summary>
        Private onEndAddProtocolProductDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' Callback that raises AddProtocolProductCompleted with plain AsyncCompletedEventArgs.
        ''' </summary>
        Private onAddProtocolProductCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Holds OnBeginSearchLabelItems. Its Begin path uses SyncOperation.
        ''' </summary>
        Private onBeginSearchLabelItemsDelegate As BeginOperationDelegate
        
        ''' <summary>
        ''' Holds OnEndSearchLabelItems, which returns returnMsg and the Label list.
        ''' </summary>
        Private onEndSearchLabelItemsDelegate As EndOperationDelegate
        
        ''' <summary>
        ''' Callback that raises SearchLabelItemsCompleted. This is the last of the per-operation
        ''' delegate triples.
        ''' </summary>
        Private onSearchLabelItemsCompletedDelegate As System.Threading.SendOrPostCallback
        
        '''<remarks/>
        Public Sub New()
            ' Takes the endpoint for Isr2Stammdaten from the application configuration. WCF only
            ' accepts this when exactly one such endpoint is configured and throws otherwise.
            MyBase.New
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal endpointConfigurationName As String)
            ' Selects the endpoint element by its name attribute in the configuration.
            MyBase.New(endpointConfigurationName)
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            ' Uses the binding and behaviors of the named endpoint but sends to remoteAddress
            ' instead of the address configured there.
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            ' Same as the string overload, but the address is given as an EndpointAddress, which
            ' can also carry identity and headers.
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        '''<remarks/>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            ' Builds the client from code alone; no endpoint element is read from configuration
            ' for binding or address.
            MyBase.New(binding, remoteAddress)
        End Sub
        
        '''<remarks/>
        Public Event ECHOCompleted As System.EventHandler(Of ECHOCompletedEventArgs)
        
        '''<remarks/>
        Public Event GetBerufstitelItemsCompleted As System.EventHandler(Of GetBerufstitelItemsCompletedEventArgs)
        
        '''<remarks/>
        Public Event GetBriefanredenItemsCompleted As System.EventHandler(Of GetBriefanredenItemsCompletedEventArgs)
        
        '''<remarks/>
        Public Event GetAnredenItemsCompleted As System.EventHandler(Of GetAnredenItemsCompletedEventArgs)
        
        '''<remarks/>
        Public Event ClientCpipCompleted As System.EventHandler(Of ClientCpipCompletedEventArgs)
        
        '''<remarks/>
        Public Event GetLaenderItemsCompleted As System.EventHandler(Of GetLaenderItemsCompletedEventArgs)
        
        '''<remarks/>
        Public Event GetLinksCompleted As System.EventHandler(Of GetLinksCompletedEventArgs)
        
        '''<remarks/>
        Public Event GetDefaultPublicationIdCompleted As System.EventHandler(Of GetDefaultPublicationIdCompletedEventArgs)
        
        '''<remarks/>
        Public Event GetSprachenCompleted As System.EventHandler(Of GetSprachenCompletedEventArgs)
        
        '''<remarks/>
        Public Event SetLabelByAppCompleted As System.EventHandler(Of SetLabelByAppCompletedEventArgs)
        
        '''<remarks/>
        Public Event GetVersionSecureReaderCompleted As System.EventHandler(Of GetVersionSecureReaderCompletedEventArgs)
        
        '''<remarks/>
        Public Event SetLabelCompleted As System.EventHandler(Of SetLabelCompletedEventArgs)
        
        '''<remarks/>
        Public Event GetLabelItemsCompleted As System.EventHandler(Of GetLabelItemsCompletedEventArgs)
        
        '''<remarks/>
        Public Event GetLabelItemsShortCompleted As System.EventHandler(Of GetLabelItemsShortCompletedEventArgs)
        
        '''<remarks/>
        Public Event GetCodePagesCompleted As System.EventHandler(Of GetCodePagesCompletedEventArgs)
        
        '''<remarks/>
        Public Event GetURLCompleted As System.EventHandler(Of GetURLCompletedEventArgs)
        
        '''<remarks/>
        Public Event GetVersionInfoSecureReaderCompleted As System.EventHandler(Of GetVersionInfoSecureReaderCompletedEventArgs)
        
        '''<remarks/>
        Public Event GetDbInfosCompleted As System.EventHandler(Of GetDbInfosCompletedEventArgs)
        
        '''<remarks/>
        Public Event AddProtocolCompleted As System.EventHandler(Of System.ComponentModel.AsyncCompletedEventArgs)
        
        '''<remarks/>
        Public Event AddProtocolProductCompleted As System.EventHandler(Of System.ComponentModel.AsyncCompletedEventArgs)
        
        '''<remarks/>
        Public Event SearchLabelItemsCompleted As System.EventHandler(Of SearchLabelItemsCompletedEventArgs)
        
        '''<remarks/>
        Public Function ECHO() As Date Implements Isr2Stammdaten.ECHO
            ' Blocks until the reply arrives. A timeout or transport failure surfaces here as an
            ' exception, and the channel can be left faulted afterwards.
            Return MyBase.Channel.ECHO
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginECHO(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements Isr2Stammdaten.BeginECHO
            ' Each BeginECHO must be followed by exactly one EndECHO, called with the IAsyncResult
            ' returned here.
            Return MyBase.Channel.BeginECHO(callback, asyncState)
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndECHO(ByVal result As System.IAsyncResult) As Date Implements Isr2Stammdaten.EndECHO
            ' Blocks if the reply has not arrived yet, and rethrows any failure of the call.
            Return MyBase.Channel.EndECHO(result)
        End Function
        
        ''' <summary>
        ''' Adapter with the signature InvokeAsync expects. ECHO has no inputs, so inValues is
        ''' Nothing here and is never read.
        ''' </summary>
        Private Function OnBeginECHO(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' callback and asyncState are passed through unchanged. The IAsyncResult from
            ' BeginECHO therefore reports completion to the callback InvokeAsync supplied, and
            ' carries the state InvokeAsync gave it.
            Return Me.BeginECHO(callback, asyncState)
        End Function
        
        ''' <summary>
        ''' InvokeAsync calls this with the IAsyncResult that OnBeginECHO returned. The array this
        ''' method builds is the only way the reply's Date reaches the completed handler.
        ''' </summary>
        Private Function OnEndECHO(ByVal result As System.IAsyncResult) As Object()
            ' EndECHO is called on the same IAsyncResult that BeginECHO produced, which keeps the
            ' one-End-per-Begin pairing for the event-based path. A failure thrown here leaves
            ' this method before any array is built.
            Dim retVal As Date = Me.EndECHO(result)
            ' The Results array for ECHOCompleted has a single entry: the server's Date at index
            ' 0.
            Return New Object() {retVal}
        End Function
        
        ''' <summary>
        ''' ClientBase posts this callback to the SynchronizationContext captured when InvokeAsync
        ''' started. A call made on a UI thread therefore raises ECHOCompleted back on that thread,
        ''' and a slow handler there blocks that thread.
        ''' </summary>
        Private Sub OnECHOCompleted(ByVal state As Object)
            ' ECHOCompletedEvent is the hidden backing field of the ECHOCompleted event. With no
            ' handler attached, the returned date and any error of the call are discarded here and
            ' never reported anywhere.
            If (Not (Me.ECHOCompletedEvent) Is Nothing) Then
                ' If the End call threw, ClientBase puts the exception into e.Error and leaves
                ' e.Results as Nothing. The event args built below then carry the failure instead
                ' of a value.
                Dim e As System.ServiceModel.ClientBase(Of Isr2Stammdaten).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of Isr2Stammdaten).InvokeAsyncCompletedEventArgs)
                ' A fresh ECHOCompletedEventArgs is built for each completion. It wraps the array
                ' from OnEndECHO together with the error, cancel flag and user state that
                ' ClientBase collected.
                RaiseEvent ECHOCompleted(Me, New ECHOCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ECHOAsync()
            ' Passes Nothing as userState, so when several ECHOAsync calls overlap, the handler
            ' cannot tell which call completed.
            Me.ECHOAsync(Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ECHOAsync(ByVal userState As Object)
            ' The delegates are created on first use and then cached. Two threads racing through
            ' here may both assign a delegate, which gives the same result either way because each
            ' points at the same method.
            If (Me.onBeginECHODelegate Is Nothing) Then
                ' AddressOf creates a delegate bound to this instance, so the cached delegate
                ' always calls back into this client and not into another one.
                Me.onBeginECHODelegate = AddressOf Me.OnBeginECHO
            End If
            ' The end delegate must point at OnEndECHO, so that the Date lands at Results index 0
            ' where ECHOCompletedEventArgs receives it.
            If (Me.onEndECHODelegate Is Nothing) Then
                ' Cached after the first call, so later ECHOAsync calls reuse this delegate
                ' object.
                Me.onEndECHODelegate = AddressOf Me.OnEndECHO
            End If
            ' The completion callback is bound to Me, so ECHOCompleted is raised on this client
            ' with Me as sender.
            If (Me.onECHOCompletedDelegate Is Nothing) Then
                ' Assigned only once per instance. Removing the Nothing checks would still work,
                ' but it would allocate three delegates on every call.
                Me.onECHOCompletedDelegate = AddressOf Me.OnECHOCompleted
            End If
            ' ECHO has no inputs, so Nothing is passed as the value array.
            MyBase.InvokeAsync(Me.onBeginECHODelegate, Nothing, Me.onEndECHODelegate, Me.onECHOCompletedDelegate, userState)
        End Sub
        
        '''<remarks/>
        Public Function GetBerufstitelItems(ByVal languageId As Integer, ByRef returnMsg As String) As System.Collections.Generic.List(Of Berufstitel) Implements Isr2Stammdaten.GetBerufstitelItems
            ' returnMsg is ByRef. Because Begin also takes it, it is an in/out value: its current
            ' content goes out with the request, and the reply overwrites the caller's variable.
            Return MyBase.Channel.GetBerufstitelItems(languageId, returnMsg)
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginGetBerufstitelItems(ByVal languageId As Integer, ByRef returnMsg As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements Isr2Stammdaten.BeginGetBerufstitelItems
            ' returnMsg goes out with the request here. The reply's value only appears through
            ' EndGetBerufstitelItems; the variable passed to Begin is not updated when the reply
            ' arrives.
            Return MyBase.Channel.BeginGetBerufstitelItems(languageId, returnMsg, callback, asyncState)
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndGetBerufstitelItems(ByRef returnMsg As String, ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of Berufstitel) Implements Isr2Stammdaten.EndGetBerufstitelItems
            ' Out parameters come before the IAsyncResult; the list itself is the return value.
            Return MyBase.Channel.EndGetBerufstitelItems(returnMsg, result)
        End Function
        
        ''' <summary>
        ''' InvokeAsync calls this adapter with the array from GetBerufstitelItemsAsync. It rebuilds
        ''' the typed arguments from that array and starts the channel's Begin call.
        ''' </summary>
        Private Function OnBeginGetBerufstitelItems(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' inValues is the array built in GetBerufstitelItemsAsync: index 0 is languageId,
            ' index 1 is returnMsg. These indexes and that array must change together.
            Dim languageId As Integer = CType(inValues(0),Integer)
            ' Index 1 was boxed from a String, so CType hands back the same String. When returnMsg
            ' was Nothing, it stays Nothing here.
            Dim returnMsg As String = CType(inValues(1),String)
            ' The local returnMsg goes ByRef into Begin. Any change made there stays in this local
            ' and is lost on return, so the reply's text is picked up only in
            ' OnEndGetBerufstitelItems.
            Return Me.BeginGetBerufstitelItems(languageId, returnMsg, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Runs once per GetBerufstitelItemsAsync call, after the Begin side has completed. It
        ''' turns the two outputs into the positional Results array.
        ''' </summary>
        Private Function OnEndGetBerufstitelItems(ByVal result As System.IAsyncResult) As Object()
            ' A variable passed ByRef must be assigned first. GetDefaultValueForInitialization(Of
            ' String) gives Nothing, and EndGetBerufstitelItems then overwrites it with the text
            ' from the reply.
            Dim returnMsg As String = Me.GetDefaultValueForInitialization(Of String)
            ' EndGetBerufstitelItems fills returnMsg through ByRef and returns the list. A fault
            ' or transport error is thrown from this line, and no array is returned.
            Dim retVal As System.Collections.Generic.List(Of Berufstitel) = Me.EndGetBerufstitelItems(returnMsg, result)
            ' Results lists out parameters first and the return value last: index 0 is returnMsg,
            ' index 1 is the list. GetBerufstitelItemsCompletedEventArgs receives this array
            ' unchanged as e.Results, so swapping the entries changes what each index holds for
            ' the handler.
            Return New Object() {returnMsg, retVal}
        End Function
        
        ''' <summary>
        ''' Posted back for GetBerufstitelItemsAsync. state is the completion args that ClientBase
        ''' built after OnEndGetBerufstitelItems returned or threw.
        ''' </summary>
        Private Sub OnGetBerufstitelItemsCompleted(ByVal state As Object)
            ' With no handler attached, the list, returnMsg and any error from the call are
            ' dropped.
            If (Not (Me.GetBerufstitelItemsCompletedEvent) Is Nothing) Then
                ' The cast relies on InvokeAsync passing its InvokeAsyncCompletedEventArgs as
                ' state. Any other object would make CType throw InvalidCastException.
                Dim e As System.ServiceModel.ClientBase(Of Isr2Stammdaten).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of Isr2Stammdaten).InvokeAsyncCompletedEventArgs)
                ' e.Error and e.Cancelled travel next to Results. A handler therefore has to look
                ' at Error before it indexes into Results.
                RaiseEvent GetBerufstitelItemsCompleted(Me, New GetBerufstitelItemsCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetBerufstitelItemsAsync(ByVal languageId As Integer, ByVal returnMsg As String)
            ' The ByVal returnMsg is only sent. The caller's variable is never updated, and the
            ' reply's returnMsg is available only as Results index 0 in the handler.
            Me.GetBerufstitelItemsAsync(languageId, returnMsg, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetBerufstitelItemsAsync(ByVal languageId As Integer, ByVal returnMsg As String, ByVal userState As Object)
            ' The caching is the same as for ECHO. This method is the only one that reads or
            ' writes these three fields.
            If (Me.onBeginGetBerufstitelItemsDelegate Is Nothing) Then
                ' Bound to the adapter that reads indexes 0 and 1. It has to change whenever the
                ' array layout below changes.
                Me.onBeginGetBerufstitelItemsDelegate = AddressOf Me.OnBeginGetBerufstitelItems
            End If
            ' The end adapter fixes the two-entry Results layout that the completed event args
            ' expect.
            If (Me.onEndGetBerufstitelItemsDelegate Is Nothing) Then
                ' Cached once and then reused for each later call on this client.
                Me.onEndGetBerufstitelItemsDelegate = AddressOf Me.OnEndGetBerufstitelItems
            End If
            ' Set last, but all three delegates are in place before InvokeAsync starts the call.
            If (Me.onGetBerufstitelItemsCompletedDelegate Is Nothing) Then
                ' Bound to this instance, so the sender of GetBerufstitelItemsCompleted is this
                ' client.
                Me.onGetBerufstitelItemsCompletedDelegate = AddressOf Me.OnGetBerufstitelItemsCompleted
            End If
            ' The order languageId, returnMsg fixes inValues(0) and inValues(1) in
            ' OnBeginGetBerufstitelItems.
            MyBase.InvokeAsync(Me.onBeginGetBerufstitelItemsDelegate, New Object() {languageId, returnMsg}, Me.onEndGetBerufstitelItemsDelegate, Me.onGetBerufstitelItemsCompletedDelegate, userState)
        End Sub
        
        '''<remarks/>
        Public Function GetBriefanredenItems(ByVal languageId As Integer, ByRef returnMsg As String) As System.Collections.Generic.List(Of Briefanreden) Implements Isr2Stammdaten.GetBriefanredenItems
            ' Follows the same rules as GetBerufstitelItems: returnMsg goes out with the request
            ' and is overwritten by the reply.
            Return MyBase.Channel.GetBriefanredenItems(languageId, returnMsg)
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginGetBriefanredenItems(ByVal languageId As Integer, ByRef returnMsg As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements Isr2Stammdaten.BeginGetBriefanredenItems
            ' Goes straight to the channel's asynchronous Begin. returnMsg's current value goes
            ' out with the request.
            Return MyBase.Channel.BeginGetBriefanredenItems(languageId, returnMsg, callback, asyncState)
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndGetBriefanredenItems(ByRef returnMsg As String, ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of Briefanreden) Implements Isr2Stammdaten.EndGetBriefanredenItems
            ' Out values come before the IAsyncResult. A result from a different Begin call, or
            ' from another client, cannot be completed here.
            Return MyBase.Channel.EndGetBriefanredenItems(returnMsg, result)
        End Function
        
        ''' <summary>
        ''' Adapter for GetBriefanredenItemsAsync. It unpacks the Object array into typed arguments.
        ''' </summary>
        Private Function OnBeginGetBriefanredenItems(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Index 0 is languageId and index 1 is returnMsg, matching the array built in
            ' GetBriefanredenItemsAsync.
            Dim languageId As Integer = CType(inValues(0),Integer)
            ' A Nothing at index 1 stays Nothing after the cast.
            Dim returnMsg As String = CType(inValues(1),String)
            ' Any value Begin writes into the local returnMsg is dropped. The reply's returnMsg
            ' comes back only through the end adapter.
            Return Me.BeginGetBriefanredenItems(languageId, returnMsg, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Produces the Results array for GetBriefanredenItemsCompleted. Its layout matches the
        ''' other language-based lookups.
        ''' </summary>
        Private Function OnEndGetBriefanredenItems(ByVal result As System.IAsyncResult) As Object()
            ' Seeded with Nothing only because a ByRef argument must be assigned first. The reply
            ' replaces it.
            Dim returnMsg As String = Me.GetDefaultValueForInitialization(Of String)
            ' A server fault or timeout is thrown here and then reaches the handler through
            ' e.Error.
            Dim retVal As System.Collections.Generic.List(Of Briefanreden) = Me.EndGetBriefanredenItems(returnMsg, result)
            ' Index 0 is returnMsg and index 1 is the Briefanreden list, as e.Results will present
            ' them.
            Return New Object() {returnMsg, retVal}
        End Function
        
        ''' <summary>
        ''' Runs on the context captured when GetBriefanredenItemsAsync called InvokeAsync.
        ''' </summary>
        Private Sub OnGetBriefanredenItemsCompleted(ByVal state As Object)
            ' Without a subscriber, the list, returnMsg and any error are all dropped.
            If (Not (Me.GetBriefanredenItemsCompletedEvent) Is Nothing) Then
                ' The cast requires the state to be the InvokeAsyncCompletedEventArgs that
                ' ClientBase created.
                Dim e As System.ServiceModel.ClientBase(Of Isr2Stammdaten).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of Isr2Stammdaten).InvokeAsyncCompletedEventArgs)
                ' Results, Error, Cancelled and UserState are handed on as they are. Nothing is
                ' unpacked here.
                RaiseEvent GetBriefanredenItemsCompleted(Me, New GetBriefanredenItemsCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetBriefanredenItemsAsync(ByVal languageId As Integer, ByVal returnMsg As String)
            ' Forwards with Nothing as userState. Give a userState through the other overload if
            ' results for different languageId values must be told apart.
            Me.GetBriefanredenItemsAsync(languageId, returnMsg, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetBriefanredenItemsAsync(ByVal languageId As Integer, ByVal returnMsg As String, ByVal userState As Object)
            ' The three delegates are created on the first call and then reused.
            If (Me.onBeginGetBriefanredenItemsDelegate Is Nothing) Then
                ' Must point at the Briefanreden adapter, whose indexes match the array below.
                Me.onBeginGetBriefanredenItemsDelegate = AddressOf Me.OnBeginGetBriefanredenItems
            End If
            ' The end adapter determines what the handler finds at Results index 0 and index 1.
            If (Me.onEndGetBriefanredenItemsDelegate Is Nothing) Then
                ' Assigned once per instance and reused after that.
                Me.onEndGetBriefanredenItemsDelegate = AddressOf Me.OnEndGetBriefanredenItems
            End If
            ' The completion callback is cached like the other two.
            If (Me.onGetBriefanredenItemsCompletedDelegate Is Nothing) Then
                ' Bound to this client, which is the sender of GetBriefanredenItemsCompleted.
                Me.onGetBriefanredenItemsCompletedDelegate = AddressOf Me.OnGetBriefanredenItemsCompleted
            End If
            ' The array order must match the indexes read in OnBeginGetBriefanredenItems.
            MyBase.InvokeAsync(Me.onBeginGetBriefanredenItemsDelegate, New Object() {languageId, returnMsg}, Me.onEndGetBriefanredenItemsDelegate, Me.onGetBriefanredenItemsCompletedDelegate, userState)
        End Sub
        
        '''<remarks/>
        Public Function GetAnredenItems(ByVal languageId As Integer, ByRef returnMsg As String) As System.Collections.Generic.List(Of Anrede) Implements Isr2Stammdaten.GetAnredenItems
            ' returnMsg is in/out here as well; the reply replaces whatever the caller passed.
            Return MyBase.Channel.GetAnredenItems(languageId, returnMsg)
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginGetAnredenItems(ByVal languageId As Integer, ByRef returnMsg As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements Isr2Stammdaten.BeginGetAnredenItems
            ' Unlike most Begin methods here, this does not call Channel.BeginGetAnredenItems.
            ' SyncOperation.Begin receives a lambda that calls the blocking
            ' Channel.GetAnredenItems, using the languageId of this call and msg as its ByRef
            ' argument. The lambda's array puts the list at index 0 and msg at index 1, the
            ' reverse of the Results order in OnEndGetAnredenItems. Me.Channel inside the lambda
            ' is read when the lambda runs, not when Begin is called.
            Return SyncOperation.Begin(Function(msg) New Object() {Me.Channel.GetAnredenItems(languageId, msg), msg}, returnMsg, callback, asyncState)
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndGetAnredenItems(ByRef returnMsg As String, ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of Anrede) Implements Isr2Stammdaten.EndGetAnredenItems
            ' Completes through SyncOperation.End, with the list type as its type argument. The
            ' IAsyncResult must therefore be one returned by BeginGetAnredenItems of this class,
            ' not one from the channel's own Begin method.
            Return SyncOperation.End(Of System.Collections.Generic.List(Of Anrede))(result, returnMsg)
        End Function
        
        ''' <summary>
        ''' Adapter for GetAnredenItemsAsync. It unpacks the array and hands the values to the
        ''' SyncOperation-based Begin above.
        ''' </summary>
        Private Function OnBeginGetAnredenItems(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Index 0 is languageId and index 1 is returnMsg, matching the array built in
            ' GetAnredenItemsAsync.
            Dim languageId As Integer = CType(inValues(0),Integer)
            ' A Nothing at index 1 stays Nothing after the cast.
            Dim returnMsg As String = CType(inValues(1),String)
            ' Through BeginGetAnredenItems, this path ends up in the blocking channel call that
            ' the lambda wraps.
            Return Me.BeginGetAnredenItems(languageId, returnMsg, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Builds the Results array for GetAnredenItemsCompleted from what SyncOperation.End hands
        ''' back.
        ''' </summary>
        Private Function OnEndGetAnredenItems(ByVal result As System.IAsyncResult) As Object()
            ' Must be assigned before it is passed ByRef to EndGetAnredenItems.
            Dim returnMsg As String = Me.GetDefaultValueForInitialization(Of String)
            ' Goes through EndGetAnredenItems, and so through SyncOperation.End. An exception
            ' thrown there ends this method before the array is built.
            Dim retVal As System.Collections.Generic.List(Of Anrede) = Me.EndGetAnredenItems(returnMsg, result)
            ' Index 0 is returnMsg and index 1 is the Anrede list.
            Return New Object() {returnMsg, retVal}
        End Function
        
        ''' <summary>
        ''' Posted back after OnEndGetAnredenItems has returned or thrown.
        ''' </summary>
        Private Sub OnGetAnredenItemsCompleted(ByVal state As Object)
            ' With no subscriber, the Anrede list and any error are dropped.
            If (Not (Me.GetAnredenItemsCompletedEvent) Is Nothing) Then
                ' The cast assumes the state is ClientBase's completion args.
                Dim e As System.ServiceModel.ClientBase(Of Isr2Stammdaten).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of Isr2Stammdaten).InvokeAsyncCompletedEventArgs)
                ' The array from OnEndGetAnredenItems reaches the event args unchanged.
                RaiseEvent GetAnredenItemsCompleted(Me, New GetAnredenItemsCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetAnredenItemsAsync(ByVal languageId As Integer, ByVal returnMsg As String)
            ' Forwards with Nothing as userState. The caller's returnMsg is sent but never written
            ' back.
            Me.GetAnredenItemsAsync(languageId, returnMsg, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetAnredenItemsAsync(ByVal languageId As Integer, ByVal returnMsg As String, ByVal userState As Object)
            ' The same lazy caching as for the other operations.
            If (Me.onBeginGetAnredenItemsDelegate Is Nothing) Then
                ' This adapter expects languageId at index 0 and returnMsg at index 1.
                Me.onBeginGetAnredenItemsDelegate = AddressOf Me.OnBeginGetAnredenItems
            End If
            ' The end adapter goes through SyncOperation.End, matching the Begin path.
            If (Me.onEndGetAnredenItemsDelegate Is Nothing) Then
                ' Assigned once and then reused.
                Me.onEndGetAnredenItemsDelegate = AddressOf Me.OnEndGetAnredenItems
            End If
            ' The completion callback is cached like the other two.
            If (Me.onGetAnredenItemsCompletedDelegate Is Nothing) Then
                ' Bound to this instance, which becomes the sender of GetAnredenItemsCompleted.
                Me.onGetAnredenItemsCompletedDelegate = AddressOf Me.OnGetAnredenItemsCompleted
            End If
            ' The array order must match the indexes read in OnBeginGetAnredenItems.
            MyBase.InvokeAsync(Me.onBeginGetAnredenItemsDelegate, New Object() {languageId, returnMsg}, Me.onEndGetAnredenItemsDelegate, Me.onGetAnredenItemsCompletedDelegate, userState)
        End Sub
        
        '''<remarks/>
        Public Function ClientCpip(ByRef returnMsg As String) As String Implements Isr2Stammdaten.ClientCpip
            ' The only input is returnMsg. Both the String result and the returnMsg of the reply
            ' come from the service.
            Return MyBase.Channel.ClientCpip(returnMsg)
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginClientCpip(ByRef returnMsg As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements Isr2Stammdaten.BeginClientCpip
            ' Uses the channel's asynchronous Begin directly. The current returnMsg is the only
            ' value sent.
            Return MyBase.Channel.BeginClientCpip(returnMsg, callback, asyncState)
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndClientCpip(ByRef returnMsg As String, ByVal result As System.IAsyncResult) As String Implements Isr2Stammdaten.EndClientCpip
            ' Gives back both Strings: the reply's returnMsg through ByRef and the result as the
            ' return value.
            Return MyBase.Channel.EndClientCpip(returnMsg, result)
        End Function
        
        ''' <summary>
        ''' Adapter for ClientCpipAsync. Its array has a single entry.
        ''' </summary>
        Private Function OnBeginClientCpip(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Only one value is packed, so returnMsg sits at index 0 here, not at index 1 as in
            ' the language-based lookups.
            Dim returnMsg As String = CType(inValues(0),String)
            ' Any change Begin makes to the local returnMsg is lost. The reply's value is
            ' collected in OnEndClientCpip.
            Return Me.BeginClientCpip(returnMsg, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Produces the two-String Results array for ClientCpipCompleted.
        ''' </summary>
        Private Function OnEndClientCpip(ByVal result As System.IAsyncResult) As Object()
            ' A placeholder value, required only because the next call takes returnMsg ByRef.
            Dim returnMsg As String = Me.GetDefaultValueForInitialization(Of String)
            ' Both outputs come from one reply. If the call fails, neither is set, and the failure
            ' is thrown here.
            Dim retVal As String = Me.EndClientCpip(returnMsg, result)
            ' Index 0 is returnMsg and index 1 is the String result. Both are Strings, so swapping
            ' them would still cast without error and would only show up as wrong values in the
            ' handler.
            Return New Object() {returnMsg, retVal}
        End Function
        
        ''' <summary>
        ''' Runs on the context captured by InvokeAsync for ClientCpipAsync.
        ''' </summary>
        Private Sub OnClientCpipCompleted(ByVal state As Object)
            ' With no subscriber, both Strings and any error are dropped.
            If (Not (Me.ClientCpipCompletedEvent) Is Nothing) Then
                ' The cast relies on the state being ClientBase's completion args.
                Dim e As System.ServiceModel.ClientBase(Of Isr2Stammdaten).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of Isr2Stammdaten).InvokeAsyncCompletedEventArgs)
                ' Passes the two-String array on without touching it.
                RaiseEvent ClientCpipCompleted(Me, New ClientCpipCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ClientCpipAsync(ByVal returnMsg As String)
            ' Forwards with Nothing as userState. The caller's returnMsg variable is not updated.
            Me.ClientCpipAsync(returnMsg, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub ClientCpipAsync(ByVal returnMsg As String, ByVal userState As Object)
            ' The same lazy caching as for the other operations.
            If (Me.onBeginClientCpipDelegate Is Nothing) Then
                ' This adapter reads only index 0, which matches the one-entry array below.
                Me.onBeginClientCpipDelegate = AddressOf Me.OnBeginClientCpip
            End If
            ' The end adapter puts returnMsg first and the String result second.
            If (Me.onEndClientCpipDelegate Is Nothing) Then
                ' Assigned once per instance.
                Me.onEndClientCpipDelegate = AddressOf Me.OnEndClientCpip
            End If
            ' The completion callback is cached as well.
            If (Me.onClientCpipCompletedDelegate Is Nothing) Then
                ' Bound to this client, which is the sender of ClientCpipCompleted.
                Me.onClientCpipCompletedDelegate = AddressOf Me.OnClientCpipCompleted
            End If
            ' A single-element array: returnMsg at index 0.
            MyBase.InvokeAsync(Me.onBeginClientCpipDelegate, New Object() {returnMsg}, Me.onEndClientCpipDelegate, Me.onClientCpipCompletedDelegate, userState)
        End Sub
        
        '''<remarks/>
        Public Function GetLaenderItems(ByVal languageId As Integer, ByRef returnMsg As String) As System.Collections.Generic.List(Of Laender) Implements Isr2Stammdaten.GetLaenderItems
            ' returnMsg is in/out; the reply overwrites the caller's variable.
            Return MyBase.Channel.GetLaenderItems(languageId, returnMsg)
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginGetLaenderItems(ByVal languageId As Integer, ByRef returnMsg As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements Isr2Stammdaten.BeginGetLaenderItems
            ' Like BeginGetAnredenItems, this wraps the blocking Channel.GetLaenderItems in a
            ' lambda for SyncOperation.Begin. The lambda puts the list at index 0 and msg at index
            ' 1, and it uses the languageId of this call.
            Return SyncOperation.Begin(Function(msg) New Object() {Me.Channel.GetLaenderItems(languageId, msg), msg}, returnMsg, callback, asyncState)
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndGetLaenderItems(ByRef returnMsg As String, ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of Laender) Implements Isr2Stammdaten.EndGetLaenderItems
            ' Completes through SyncOperation.End with the Laender list type. It expects an
            ' IAsyncResult from BeginGetLaenderItems of this class.
            Return SyncOperation.End(Of System.Collections.Generic.List(Of Laender))(result, returnMsg)
        End Function
        
        ''' <summary>
        ''' Adapter for GetLaenderItemsAsync. It unpacks the array for the SyncOperation-based
        ''' Begin.
        ''' </summary>
        Private Function OnBeginGetLaenderItems(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Index 0 is languageId and index 1 is returnMsg, matching the array built in
            ' GetLaenderItemsAsync.
            Dim languageId As Integer = CType(inValues(0),Integer)
            ' A Nothing at index 1 stays Nothing after the cast.
            Dim returnMsg As String = CType(inValues(1),String)
            ' Starts the wrapped blocking call through BeginGetLaenderItems.
            Return Me.BeginGetLaenderItems(languageId, returnMsg, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Builds the Results array for GetLaenderItemsCompleted.
        ''' </summary>
        Private Function OnEndGetLaenderItems(ByVal result As System.IAsyncResult) As Object()
            ' Assigned before the ByRef call, as the language requires.
            Dim returnMsg As String = Me.GetDefaultValueForInitialization(Of String)
            ' Any failure of the wrapped call is thrown here, so no array is built.
            Dim retVal As System.Collections.Generic.List(Of Laender) = Me.EndGetLaenderItems(returnMsg, result)
            ' Index 0 is returnMsg and index 1 is the Laender list.
            Return New Object() {returnMsg, retVal}
        End Function
        
        ''' <summary>
        ''' Posted back after OnEndGetLaenderItems has returned or thrown.
        ''' </summary>
        Private Sub OnGetLaenderItemsCompleted(ByVal state As Object)
            ' With no subscriber, the Laender list and any error are dropped.
            If (Not (Me.GetLaenderItemsCompletedEvent) Is Nothing) Then
                ' The cast depends on InvokeAsync passing its completion args as state.
                Dim e As System.ServiceModel.ClientBase(Of Isr2Stammdaten).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of Isr2Stammdaten).InvokeAsyncCompletedEventArgs)
                ' The two-entry array is handed on unchanged.
                RaiseEvent GetLaenderItemsCompleted(Me, New GetLaenderItemsCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetLaenderItemsAsync(ByVal languageId As Integer, ByVal returnMsg As String)
            ' Forwards with Nothing as userState. Overlapping calls cannot then be told apart in
            ' the handler.
            Me.GetLaenderItemsAsync(languageId, returnMsg, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetLaenderItemsAsync(ByVal languageId As Integer, ByVal returnMsg As String, ByVal userState As Object)
            ' The same lazy caching as for the other operations.
            If (Me.onBeginGetLaenderItemsDelegate Is Nothing) Then
                ' This adapter reads languageId from index 0 and returnMsg from index 1.
                Me.onBeginGetLaenderItemsDelegate = AddressOf Me.OnBeginGetLaenderItems
            End If
            ' The end adapter goes through SyncOperation.End.
            If (Me.onEndGetLaenderItemsDelegate Is Nothing) Then
                ' Assigned once and then reused.
                Me.onEndGetLaenderItemsDelegate = AddressOf Me.OnEndGetLaenderItems
            End If
            ' The completion callback is cached too.
            If (Me.onGetLaenderItemsCompletedDelegate Is Nothing) Then
                ' Bound to this client as the sender of GetLaenderItemsCompleted.
                Me.onGetLaenderItemsCompletedDelegate = AddressOf Me.OnGetLaenderItemsCompleted
            End If
            ' The array order must match the indexes read in OnBeginGetLaenderItems.
            MyBase.InvokeAsync(Me.onBeginGetLaenderItemsDelegate, New Object() {languageId, returnMsg}, Me.onEndGetLaenderItemsDelegate, Me.onGetLaenderItemsCompletedDelegate, userState)
        End Sub
        
        '''<remarks/>
        Public Function GetLinks(ByRef returnMsg As String) As System.Data.DataSet Implements Isr2Stammdaten.GetLinks
            ' The DataSet is rebuilt on this side from the reply. No operation of this client
            ' takes a DataSet, so changes made to it stay local.
            Return MyBase.Channel.GetLinks(returnMsg)
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginGetLinks(ByRef returnMsg As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements Isr2Stammdaten.BeginGetLinks
            ' Uses the channel's asynchronous Begin directly. Only returnMsg is sent.
            Return MyBase.Channel.BeginGetLinks(returnMsg, callback, asyncState)
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndGetLinks(ByRef returnMsg As String, ByVal result As System.IAsyncResult) As System.Data.DataSet Implements Isr2Stammdaten.EndGetLinks
            ' Returns the DataSet built from the reply and sets returnMsg through ByRef.
            Return MyBase.Channel.EndGetLinks(returnMsg, result)
        End Function
        
        ''' <summary>
        ''' Adapter for GetLinksAsync. Its array has a single entry.
        ''' </summary>
        Private Function OnBeginGetLinks(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Only returnMsg is packed, so it sits at index 0.
            Dim returnMsg As String = CType(inValues(0),String)
            ' The local returnMsg is discarded after Begin. The reply's value appears in
            ' OnEndGetLinks.
            Return Me.BeginGetLinks(returnMsg, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Produces the Results array for GetLinksCompleted.
        ''' </summary>
        Private Function OnEndGetLinks(ByVal result As System.IAsyncResult) As Object()
            ' A placeholder, needed because the next call takes returnMsg ByRef.
            Dim returnMsg As String = Me.GetDefaultValueForInitialization(Of String)
            ' Failures are thrown here, so neither the DataSet nor returnMsg is produced.
            Dim retVal As System.Data.DataSet = Me.EndGetLinks(returnMsg, result)
            ' Index 0 is returnMsg and index 1 is the DataSet.
            Return New Object() {returnMsg, retVal}
        End Function
        
        ''' <summary>
        ''' Runs on the captured context after OnEndGetLinks has finished.
        ''' </summary>
        Private Sub OnGetLinksCompleted(ByVal state As Object)
            ' With no subscriber, the DataSet and any error are dropped.
            If (Not (Me.GetLinksCompletedEvent) Is Nothing) Then
                ' The cast requires ClientBase's completion args as state.
                Dim e As System.ServiceModel.ClientBase(Of Isr2Stammdaten).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of Isr2Stammdaten).InvokeAsyncCompletedEventArgs)
                ' The DataSet sits at Results index 1 for the handler.
                RaiseEvent GetLinksCompleted(Me, New GetLinksCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetLinksAsync(ByVal returnMsg As String)
            ' Forwards with Nothing as userState. The caller's returnMsg is sent but not updated.
            Me.GetLinksAsync(returnMsg, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetLinksAsync(ByVal returnMsg As String, ByVal userState As Object)
            ' The same lazy caching as for the other operations.
            If (Me.onBeginGetLinksDelegate Is Nothing) Then
                ' This adapter reads only index 0.
                Me.onBeginGetLinksDelegate = AddressOf Me.OnBeginGetLinks
            End If
            ' The end adapter returns returnMsg and then the DataSet.
            If (Me.onEndGetLinksDelegate Is Nothing) Then
                ' Assigned once per instance.
                Me.onEndGetLinksDelegate = AddressOf Me.OnEndGetLinks
            End If
            ' The completion callback is cached as well.
            If (Me.onGetLinksCompletedDelegate Is Nothing) Then
                ' Bound to this client as the sender of GetLinksCompleted.
                Me.onGetLinksCompletedDelegate = AddressOf Me.OnGetLinksCompleted
            End If
            ' A single-element array: returnMsg at index 0.
            MyBase.InvokeAsync(Me.onBeginGetLinksDelegate, New Object() {returnMsg}, Me.onEndGetLinksDelegate, Me.onGetLinksCompletedDelegate, userState)
        End Sub
        
        '''<remarks/>
        Public Function GetDefaultPublicationId(ByRef returnMsg As String) As String Implements Isr2Stammdaten.GetDefaultPublicationId
            ' The result and returnMsg are both Strings from the reply; returnMsg is in/out.
            Return MyBase.Channel.GetDefaultPublicationId(returnMsg)
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginGetDefaultPublicationId(ByRef returnMsg As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements Isr2Stammdaten.BeginGetDefaultPublicationId
            ' Uses the channel's asynchronous Begin directly. Only returnMsg is sent.
            Return MyBase.Channel.BeginGetDefaultPublicationId(returnMsg, callback, asyncState)
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndGetDefaultPublicationId(ByRef returnMsg As String, ByVal result As System.IAsyncResult) As String Implements Isr2Stammdaten.EndGetDefaultPublicationId
            ' The publication id is the return value, and returnMsg comes back through ByRef.
            Return MyBase.Channel.EndGetDefaultPublicationId(returnMsg, result)
        End Function
        
        ''' <summary>
        ''' Adapter for GetDefaultPublicationIdAsync. Its array has a single entry.
        ''' </summary>
        Private Function OnBeginGetDefaultPublicationId(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Only returnMsg is packed, so it sits at index 0.
            Dim returnMsg As String = CType(inValues(0),String)
            ' The local returnMsg is discarded after Begin returns.
            Return Me.BeginGetDefaultPublicationId(returnMsg, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Produces the two-String Results array for GetDefaultPublicationIdCompleted.
        ''' </summary>
        Private Function OnEndGetDefaultPublicationId(ByVal result As System.IAsyncResult) As Object()
            ' A placeholder that the ByRef call overwrites.
            Dim returnMsg As String = Me.GetDefaultValueForInitialization(Of String)
            ' A failure is thrown here, and then neither String is available.
            Dim retVal As String = Me.EndGetDefaultPublicationId(returnMsg, result)
            ' Index 0 is returnMsg and index 1 is the publication id. Both are Strings, so a swap
            ' would not fail a cast.
            Return New Object() {returnMsg, retVal}
        End Function
        
        ''' <summary>
        ''' Posted back after OnEndGetDefaultPublicationId has run.
        ''' </summary>
        Private Sub OnGetDefaultPublicationIdCompleted(ByVal state As Object)
            ' With no subscriber, the id and any error are dropped.
            If (Not (Me.GetDefaultPublicationIdCompletedEvent) Is Nothing) Then
                ' The cast relies on the state being ClientBase's completion args.
                Dim e As System.ServiceModel.ClientBase(Of Isr2Stammdaten).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of Isr2Stammdaten).InvokeAsyncCompletedEventArgs)
                ' The array is handed on unchanged, with the id at index 1.
                RaiseEvent GetDefaultPublicationIdCompleted(Me, New GetDefaultPublicationIdCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetDefaultPublicationIdAsync(ByVal returnMsg As String)
            ' Forwards with Nothing as userState.
            Me.GetDefaultPublicationIdAsync(returnMsg, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetDefaultPublicationIdAsync(ByVal returnMsg As String, ByVal userState As Object)
            ' The same lazy caching as for the other operations.
            If (Me.onBeginGetDefaultPublicationIdDelegate Is Nothing) Then
                ' This adapter reads only index 0.
                Me.onBeginGetDefaultPublicationIdDelegate = AddressOf Me.OnBeginGetDefaultPublicationId
            End If
            ' The end adapter puts returnMsg first and the id second.
            If (Me.onEndGetDefaultPublicationIdDelegate Is Nothing) Then
                ' Assigned once and then reused.
                Me.onEndGetDefaultPublicationIdDelegate = AddressOf Me.OnEndGetDefaultPublicationId
            End If
            ' The completion callback is cached too.
            If (Me.onGetDefaultPublicationIdCompletedDelegate Is Nothing) Then
                ' Bound to this client as the sender of GetDefaultPublicationIdCompleted.
                Me.onGetDefaultPublicationIdCompletedDelegate = AddressOf Me.OnGetDefaultPublicationIdCompleted
            End If
            ' A single-element array: returnMsg at index 0.
            MyBase.InvokeAsync(Me.onBeginGetDefaultPublicationIdDelegate, New Object() {returnMsg}, Me.onEndGetDefaultPublicationIdDelegate, Me.onGetDefaultPublicationIdCompletedDelegate, userState)
        End Sub
        
        '''<remarks/>
        Public Function GetSprachen(ByVal languageType As RelAppsLanguageseLanguageType, ByRef returnMsg As String) As System.Collections.Generic.List(Of Languages) Implements Isr2Stammdaten.GetSprachen
            ' languageType is an enum of the service contract. An integer cast to it that names no
            ' member can fail to serialize before the request is sent.
            Return MyBase.Channel.GetSprachen(languageType, returnMsg)
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginGetSprachen(ByVal languageType As RelAppsLanguageseLanguageType, ByRef returnMsg As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements Isr2Stammdaten.BeginGetSprachen
            ' Uses the channel's asynchronous Begin directly. The enum value and returnMsg go out
            ' with the request.
            Return MyBase.Channel.BeginGetSprachen(languageType, returnMsg, callback, asyncState)
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndGetSprachen(ByRef returnMsg As String, ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of Languages) Implements Isr2Stammdaten.EndGetSprachen
            ' The Languages list is the return value, and returnMsg comes back through ByRef.
            Return MyBase.Channel.EndGetSprachen(returnMsg, result)
        End Function
        
        ''' <summary>
        ''' Adapter for GetSprachenAsync. It unpacks the enum and returnMsg.
        ''' </summary>
        Private Function OnBeginGetSprachen(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Index 0 holds the boxed enum, and CType unboxes it back to
            ' RelAppsLanguageseLanguageType. Index 1 is returnMsg.
            Dim languageType As RelAppsLanguageseLanguageType = CType(inValues(0),RelAppsLanguageseLanguageType)
            ' A Nothing at index 1 stays Nothing after the cast.
            Dim returnMsg As String = CType(inValues(1),String)
            ' Starts the channel's Begin. The local returnMsg is discarded after that.
            Return Me.BeginGetSprachen(languageType, returnMsg, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Builds the Results array for GetSprachenCompleted.
        ''' </summary>
        Private Function OnEndGetSprachen(ByVal result As System.IAsyncResult) As Object()
            ' A placeholder that the ByRef call overwrites.
            Dim returnMsg As String = Me.GetDefaultValueForInitialization(Of String)
            ' A failure is thrown here, including one from serializing an undefined enum value.
            Dim retVal As System.Collections.Generic.List(Of Languages) = Me.EndGetSprachen(returnMsg, result)
            ' Index 0 is returnMsg and index 1 is the Languages list.
            Return New Object() {returnMsg, retVal}
        End Function
        
        ''' <summary>
        ''' Runs on the context captured by GetSprachenAsync.
        ''' </summary>
        Private Sub OnGetSprachenCompleted(ByVal state As Object)
            ' With no subscriber, the Languages list and any error are dropped.
            If (Not (Me.GetSprachenCompletedEvent) Is Nothing) Then
                ' The cast requires ClientBase's completion args as state.
                Dim e As System.ServiceModel.ClientBase(Of Isr2Stammdaten).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of Isr2Stammdaten).InvokeAsyncCompletedEventArgs)
                ' The array reaches the event args without changes.
                RaiseEvent GetSprachenCompleted(Me, New GetSprachenCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetSprachenAsync(ByVal languageType As RelAppsLanguageseLanguageType, ByVal returnMsg As String)
            ' Forwards with Nothing as userState.
            Me.GetSprachenAsync(languageType, returnMsg, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetSprachenAsync(ByVal languageType As RelAppsLanguageseLanguageType, ByVal returnMsg As String, ByVal userState As Object)
            ' The same lazy caching as for the other operations.
            If (Me.onBeginGetSprachenDelegate Is Nothing) Then
                ' This adapter reads the enum from index 0 and returnMsg from index 1.
                Me.onBeginGetSprachenDelegate = AddressOf Me.OnBeginGetSprachen
            End If
            ' The end adapter returns returnMsg and then the Languages list.
            If (Me.onEndGetSprachenDelegate Is Nothing) Then
                ' Assigned once per instance.
                Me.onEndGetSprachenDelegate = AddressOf Me.OnEndGetSprachen
            End If
            ' The completion callback is cached as well.
            If (Me.onGetSprachenCompletedDelegate Is Nothing) Then
                ' Bound to this client as the sender of GetSprachenCompleted.
                Me.onGetSprachenCompletedDelegate = AddressOf Me.OnGetSprachenCompleted
            End If
            ' The enum is boxed into the Object array; OnBeginGetSprachen unboxes it from index 0.
            MyBase.InvokeAsync(Me.onBeginGetSprachenDelegate, New Object() {languageType, returnMsg}, Me.onEndGetSprachenDelegate, Me.onGetSprachenCompletedDelegate, userState)
        End Sub
        
        '''<remarks/>
        Public Function SetLabelByApp(ByVal aApplication_Code As String, ByVal languageId As Integer, ByVal aKEY As String, ByVal aVALUE As String, ByRef returnMsg As String) As Boolean Implements Isr2Stammdaten.SetLabelByApp
            ' Returns the service's Boolean. returnMsg is taken from the same reply, and aKEY and
            ' aVALUE are sent exactly as given.
            Return MyBase.Channel.SetLabelByApp(aApplication_Code, languageId, aKEY, aVALUE, returnMsg)
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginSetLabelByApp(ByVal aApplication_Code As String, ByVal languageId As Integer, ByVal aKEY As String, ByVal aVALUE As String, ByRef returnMsg As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements Isr2Stammdaten.BeginSetLabelByApp
            ' Goes straight to the channel's asynchronous Begin with all five values.
            Return MyBase.Channel.BeginSetLabelByApp(aApplication_Code, languageId, aKEY, aVALUE, returnMsg, callback, asyncState)
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndSetLabelByApp(ByRef returnMsg As String, ByVal result As System.IAsyncResult) As Boolean Implements Isr2Stammdaten.EndSetLabelByApp
            ' The Boolean is the return value, and returnMsg comes back through ByRef.
            Return MyBase.Channel.EndSetLabelByApp(returnMsg, result)
        End Function
        
        ''' <summary>
        ''' Adapter for SetLabelByAppAsync. It reads five positions.
        ''' </summary>
        Private Function OnBeginSetLabelByApp(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Index 0 is aApplication_Code, 1 is languageId, 2 is aKEY, 3 is aVALUE, 4 is
            ' returnMsg. aKEY and aVALUE are adjacent Strings, so a swap in the packing array
            ' would go unnoticed.
            Dim aApplication_Code As String = CType(inValues(0),String)
            ' languageId was boxed as an Integer, so CType unboxes it back without narrowing.
            Dim languageId As Integer = CType(inValues(1),Integer)
            ' aKEY is read from index 2 and aVALUE from index 3. Keep these in step with the array
            ' in SetLabelByAppAsync.
            Dim aKEY As String = CType(inValues(2),String)
            ' Must be index 3, directly after aKEY.
            Dim aVALUE As String = CType(inValues(3),String)
            ' returnMsg is the last input, at index 4.
            Dim returnMsg As String = CType(inValues(4),String)
            ' The local returnMsg is discarded after this call.
            Return Me.BeginSetLabelByApp(aApplication_Code, languageId, aKEY, aVALUE, returnMsg, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Builds the Results array for SetLabelByAppCompleted.
        ''' </summary>
        Private Function OnEndSetLabelByApp(ByVal result As System.IAsyncResult) As Object()
            ' A placeholder that the ByRef call overwrites.
            Dim returnMsg As String = Me.GetDefaultValueForInitialization(Of String)
            ' A failure is thrown here, so the handler sees e.Error and no Boolean.
            Dim retVal As Boolean = Me.EndSetLabelByApp(returnMsg, result)
            ' Index 0 is returnMsg and index 1 is the Boolean, boxed as Object.
            Return New Object() {returnMsg, retVal}
        End Function
        
        ''' <summary>
        ''' Posted back after OnEndSetLabelByApp has run.
        ''' </summary>
        Private Sub OnSetLabelByAppCompleted(ByVal state As Object)
            ' With no subscriber, the Boolean and any error are dropped, so a failed update goes
            ' unnoticed.
            If (Not (Me.SetLabelByAppCompletedEvent) Is Nothing) Then
                ' The cast relies on the state being ClientBase's completion args.
                Dim e As System.ServiceModel.ClientBase(Of Isr2Stammdaten).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of Isr2Stammdaten).InvokeAsyncCompletedEventArgs)
                ' The Boolean sits at Results index 1 for the handler.
                RaiseEvent SetLabelByAppCompleted(Me, New SetLabelByAppCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SetLabelByAppAsync(ByVal aApplication_Code As String, ByVal languageId As Integer, ByVal aKEY As String, ByVal aVALUE As String, ByVal returnMsg As String)
            ' Forwards with Nothing as userState. The caller's returnMsg is not updated.
            Me.SetLabelByAppAsync(aApplication_Code, languageId, aKEY, aVALUE, returnMsg, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SetLabelByAppAsync(ByVal aApplication_Code As String, ByVal languageId As Integer, ByVal aKEY As String, ByVal aVALUE As String, ByVal returnMsg As String, ByVal userState As Object)
            ' The same lazy caching as for the other operations.
            If (Me.onBeginSetLabelByAppDelegate Is Nothing) Then
                ' This adapter expects the five values in the order used below.
                Me.onBeginSetLabelByAppDelegate = AddressOf Me.OnBeginSetLabelByApp
            End If
            ' The end adapter puts returnMsg first and the Boolean second.
            If (Me.onEndSetLabelByAppDelegate Is Nothing) Then
                ' Assigned once and then reused.
                Me.onEndSetLabelByAppDelegate = AddressOf Me.OnEndSetLabelByApp
            End If
            ' The completion callback is cached too.
            If (Me.onSetLabelByAppCompletedDelegate Is Nothing) Then
                ' Bound to this client as the sender of SetLabelByAppCompleted.
                Me.onSetLabelByAppCompletedDelegate = AddressOf Me.OnSetLabelByAppCompleted
            End If
            ' Five values at indexes 0 to 4, read by position in OnBeginSetLabelByApp.
            MyBase.InvokeAsync(Me.onBeginSetLabelByAppDelegate, New Object() {aApplication_Code, languageId, aKEY, aVALUE, returnMsg}, Me.onEndSetLabelByAppDelegate, Me.onSetLabelByAppCompletedDelegate, userState)
        End Sub
        
        '''<remarks/>
        Public Function GetVersionSecureReader(ByVal aOS As String, ByVal aCurrent_Version As String, ByRef returnMsg As String) As String Implements Isr2Stammdaten.GetVersionSecureReader
            ' aOS and aCurrent_Version are sent as given; nothing here checks their format.
            Return MyBase.Channel.GetVersionSecureReader(aOS, aCurrent_Version, returnMsg)
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginGetVersionSecureReader(ByVal aOS As String, ByVal aCurrent_Version As String, ByRef returnMsg As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements Isr2Stammdaten.BeginGetVersionSecureReader
            ' Uses the channel's asynchronous Begin directly. aOS, aCurrent_Version and returnMsg
            ' go out as given.
            Return MyBase.Channel.BeginGetVersionSecureReader(aOS, aCurrent_Version, returnMsg, callback, asyncState)
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndGetVersionSecureReader(ByRef returnMsg As String, ByVal result As System.IAsyncResult) As String Implements Isr2Stammdaten.EndGetVersionSecureReader
            ' The String result is returned, and returnMsg comes back through ByRef.
            Return MyBase.Channel.EndGetVersionSecureReader(returnMsg, result)
        End Function
        
        ''' <summary>
        ''' Adapter for GetVersionSecureReaderAsync. It reads three positions.
        ''' </summary>
        Private Function OnBeginGetVersionSecureReader(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' aOS and aCurrent_Version are both Strings in neighbouring slots. A swap in the
            ' packing array would compile and run, but it would send each value under the other's
            ' name.
            Dim aOS As String = CType(inValues(0),String)
            ' Index 1 must be aCurrent_Version, matching the array in GetVersionSecureReaderAsync.
            Dim aCurrent_Version As String = CType(inValues(1),String)
            ' Index 2 is returnMsg.
            Dim returnMsg As String = CType(inValues(2),String)
            ' The local returnMsg is discarded after Begin returns.
            Return Me.BeginGetVersionSecureReader(aOS, aCurrent_Version, returnMsg, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Builds the Results array for GetVersionSecureReaderCompleted.
        ''' </summary>
        Private Function OnEndGetVersionSecureReader(ByVal result As System.IAsyncResult) As Object()
            ' A placeholder that the ByRef call overwrites.
            Dim returnMsg As String = Me.GetDefaultValueForInitialization(Of String)
            ' A failure is thrown here, so the String result and returnMsg stay unset.
            Dim retVal As String = Me.EndGetVersionSecureReader(returnMsg, result)
            ' Index 0 is returnMsg and index 1 is the String result. Both are Strings, so a swap
            ' would not fail a cast.
            Return New Object() {returnMsg, retVal}
        End Function
        
        ''' <summary>
        ''' Runs on the context captured by GetVersionSecureReaderAsync.
        ''' </summary>
        Private Sub OnGetVersionSecureReaderCompleted(ByVal state As Object)
            ' With no subscriber, the result and any error are dropped.
            If (Not (Me.GetVersionSecureReaderCompletedEvent) Is Nothing) Then
                ' The cast requires ClientBase's completion args as state.
                Dim e As System.ServiceModel.ClientBase(Of Isr2Stammdaten).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of Isr2Stammdaten).InvokeAsyncCompletedEventArgs)
                ' The two-String array reaches the event args unchanged.
                RaiseEvent GetVersionSecureReaderCompleted(Me, New GetVersionSecureReaderCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetVersionSecureReaderAsync(ByVal aOS As String, ByVal aCurrent_Version As String, ByVal returnMsg As String)
            ' Forwards with Nothing as userState.
            Me.GetVersionSecureReaderAsync(aOS, aCurrent_Version, returnMsg, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetVersionSecureReaderAsync(ByVal aOS As String, ByVal aCurrent_Version As String, ByVal returnMsg As String, ByVal userState As Object)
            ' The same lazy caching as for the other operations.
            If (Me.onBeginGetVersionSecureReaderDelegate Is Nothing) Then
                ' This adapter expects aOS, aCurrent_Version and returnMsg in that order.
                Me.onBeginGetVersionSecureReaderDelegate = AddressOf Me.OnBeginGetVersionSecureReader
            End If
            ' The end adapter puts returnMsg first and the result second.
            If (Me.onEndGetVersionSecureReaderDelegate Is Nothing) Then
                ' Assigned once per instance.
                Me.onEndGetVersionSecureReaderDelegate = AddressOf Me.OnEndGetVersionSecureReader
            End If
            ' The completion callback is cached as well.
            If (Me.onGetVersionSecureReaderCompletedDelegate Is Nothing) Then
                ' Bound to this client as the sender of GetVersionSecureReaderCompleted.
                Me.onGetVersionSecureReaderCompletedDelegate = AddressOf Me.OnGetVersionSecureReaderCompleted
            End If
            ' Three values at indexes 0 to 2, read by position in OnBeginGetVersionSecureReader.
            MyBase.InvokeAsync(Me.onBeginGetVersionSecureReaderDelegate, New Object() {aOS, aCurrent_Version, returnMsg}, Me.onEndGetVersionSecureReaderDelegate, Me.onGetVersionSecureReaderCompletedDelegate, userState)
        End Sub
        
        '''<remarks/>
        Public Function SetLabel(ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByRef returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal languageId As Integer, ByVal aKEY As String, ByVal aVALUE As String, ByRef returnMsg As String) As Boolean Implements Isr2Stammdaten.SetLabel
            ' Two ByRef values come back: returnLogIn_Result and returnMsg. Begin also takes both,
            ' so their current values go out with the request as well.
            Return MyBase.Channel.SetLabel(Benutzername_or_Kundennummer, Passwort, returnLogIn_Result, languageId, aKEY, aVALUE, returnMsg)
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginSetLabel(ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByRef returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal languageId As Integer, ByVal aKEY As String, ByVal aVALUE As String, ByRef returnMsg As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements Isr2Stammdaten.BeginSetLabel
            ' Goes straight to the channel's asynchronous Begin with all seven values, including
            ' both credentials exactly as given.
            Return MyBase.Channel.BeginSetLabel(Benutzername_or_Kundennummer, Passwort, returnLogIn_Result, languageId, aKEY, aVALUE, returnMsg, callback, asyncState)
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndSetLabel(ByRef returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByRef returnMsg As String, ByVal result As System.IAsyncResult) As Boolean Implements Isr2Stammdaten.EndSetLabel
            ' The out parameters come in declaration order, returnLogIn_Result then returnMsg,
            ' before the IAsyncResult.
            Return MyBase.Channel.EndSetLabel(returnLogIn_Result, returnMsg, result)
        End Function
        
        ''' <summary>
        ''' Adapter for SetLabelAsync. It reads seven positions, with the enum in the middle at
        ''' index 2.
        ''' </summary>
        Private Function OnBeginSetLabel(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Index 0 is Benutzername_or_Kundennummer, 1 is Passwort, 2 is returnLogIn_Result, 3
            ' is languageId, 4 is aKEY, 5 is aVALUE, 6 is returnMsg.
            Dim Benutzername_or_Kundennummer As String = CType(inValues(0),String)
            ' Index 1 is Passwort, sent exactly as passed in.
            Dim Passwort As String = CType(inValues(1),String)
            ' The enum was boxed at index 2. CType unboxes it back to
            ' clsEnumeratorseSecureReaderLogInResult.
            Dim returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult = CType(inValues(2),clsEnumeratorseSecureReaderLogInResult)
            ' languageId comes after the enum, at index 3. This is a different position from the
            ' lookup operations, where it is at index 0.
            Dim languageId As Integer = CType(inValues(3),Integer)
            ' aKEY is at index 4 and aVALUE at index 5, and both are Strings. Keep them in step
            ' with the packing array.
            Dim aKEY As String = CType(inValues(4),String)
            ' Index 5 must be aVALUE, directly after aKEY.
            Dim aVALUE As String = CType(inValues(5),String)
            ' returnMsg is last, at index 6.
            Dim returnMsg As String = CType(inValues(6),String)
            ' Both ByRef locals, returnLogIn_Result and returnMsg, are discarded after Begin.
            ' Their reply values come back through OnEndSetLabel.
            Return Me.BeginSetLabel(Benutzername_or_Kundennummer, Passwort, returnLogIn_Result, languageId, aKEY, aVALUE, returnMsg, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Builds the three-entry Results array for SetLabelCompleted.
        ''' </summary>
        Private Function OnEndSetLabel(ByVal result As System.IAsyncResult) As Object()
            ' Starts from the default value of the enum type. EndSetLabel overwrites it with the
            ' value from the reply.
            Dim returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult = Me.GetDefaultValueForInitialization(Of clsEnumeratorseSecureReaderLogInResult)
            ' A placeholder for the second out value, which the ByRef call overwrites.
            Dim returnMsg As String = Me.GetDefaultValueForInitialization(Of String)
            ' Fills both out values from one reply. A failure is thrown here, leaving both at
            ' their placeholder values.
            Dim retVal As Boolean = Me.EndSetLabel(returnLogIn_Result, returnMsg, result)
            ' The array has three entries: index 0 is returnLogIn_Result, index 1 is returnMsg,
            ' index 2 is the Boolean. This is the only operation here with two out values, so its
            ' indexes differ from every other Results array in this class.
            Return New Object() {returnLogIn_Result, returnMsg, retVal}
        End Function
        
        ''' <summary>
        ''' Posted back after OnEndSetLabel has run.
        ''' </summary>
        Private Sub OnSetLabelCompleted(ByVal state As Object)
            ' With no subscriber, the Boolean, the login result and any error are dropped.
            If (Not (Me.SetLabelCompletedEvent) Is Nothing) Then
                ' The cast relies on the state being ClientBase's completion args.
                Dim e As System.ServiceModel.ClientBase(Of Isr2Stammdaten).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of Isr2Stammdaten).InvokeAsyncCompletedEventArgs)
                ' The three-entry array is handed on unchanged, with the Boolean at index 2.
                RaiseEvent SetLabelCompleted(Me, New SetLabelCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SetLabelAsync(ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal languageId As Integer, ByVal aKEY As String, ByVal aVALUE As String, ByVal returnMsg As String)
            ' Forwards with Nothing as userState. Neither returnLogIn_Result nor returnMsg is
            ' written back to the caller.
            Me.SetLabelAsync(Benutzername_or_Kundennummer, Passwort, returnLogIn_Result, languageId, aKEY, aVALUE, returnMsg, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SetLabelAsync(ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal languageId As Integer, ByVal aKEY As String, ByVal aVALUE As String, ByVal returnMsg As String, ByVal userState As Object)
            ' The same lazy caching as for the other operations.
            If (Me.onBeginSetLabelDelegate Is Nothing) Then
                ' This adapter reads seven positions, matching the array below.
                Me.onBeginSetLabelDelegate = AddressOf Me.OnBeginSetLabel
            End If
            ' The end adapter is the only one here that returns three entries.
            If (Me.onEndSetLabelDelegate Is Nothing) Then
                ' Assigned once and then reused.
                Me.onEndSetLabelDelegate = AddressOf Me.OnEndSetLabel
            End If
            ' The completion callback is cached too.
            If (Me.onSetLabelCompletedDelegate Is Nothing) Then
                ' Bound to this client as the sender of SetLabelCompleted.
                Me.onSetLabelCompletedDelegate = AddressOf Me.OnSetLabelCompleted
            End If
            ' Seven values at indexes 0 to 6, read by position in OnBeginSetLabel.
            MyBase.InvokeAsync(Me.onBeginSetLabelDelegate, New Object() {Benutzername_or_Kundennummer, Passwort, returnLogIn_Result, languageId, aKEY, aVALUE, returnMsg}, Me.onEndSetLabelDelegate, Me.onSetLabelCompletedDelegate, userState)
        End Sub
        
        '''<remarks/>
        Public Function GetLabelItems(ByVal languageId As Integer, ByVal key As String, ByRef returnMsg As String) As System.Collections.Generic.List(Of Label) Implements Isr2Stammdaten.GetLabelItems
            ' key is sent unchanged, including an empty string or Nothing, because nothing here
            ' checks it.
            Return MyBase.Channel.GetLabelItems(languageId, key, returnMsg)
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginGetLabelItems(ByVal languageId As Integer, ByVal key As String, ByRef returnMsg As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements Isr2Stammdaten.BeginGetLabelItems
            ' Uses the channel's asynchronous Begin directly. languageId, key and returnMsg go out
            ' as given.
            Return MyBase.Channel.BeginGetLabelItems(languageId, key, returnMsg, callback, asyncState)
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndGetLabelItems(ByRef returnMsg As String, ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of Label) Implements Isr2Stammdaten.EndGetLabelItems
            ' The Label list is the return value, and returnMsg comes back through ByRef.
            Return MyBase.Channel.EndGetLabelItems(returnMsg, result)
        End Function
        
        ''' <summary>
        ''' Adapter for GetLabelItemsAsync. It reads three positions.
        ''' </summary>
        Private Function OnBeginGetLabelItems(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Index 0 is languageId, 1 is key, 2 is returnMsg.
            Dim languageId As Integer = CType(inValues(0),Integer)
            ' A Nothing key at index 1 stays Nothing and is sent that way.
            Dim key As String = CType(inValues(1),String)
            ' returnMsg is at index 2, after key.
            Dim returnMsg As String = CType(inValues(2),String)
            ' The local returnMsg is discarded after Begin returns.
            Return Me.BeginGetLabelItems(languageId, key, returnMsg, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Builds the Results array for GetLabelItemsCompleted.
        ''' </summary>
        Private Function OnEndGetLabelItems(ByVal result As System.IAsyncResult) As Object()
            ' A placeholder that the ByRef call overwrites.
            Dim returnMsg As String = Me.GetDefaultValueForInitialization(Of String)
            ' A failure is thrown here, so no list is produced.
            Dim retVal As System.Collections.Generic.List(Of Label) = Me.EndGetLabelItems(returnMsg, result)
            ' Index 0 is returnMsg and index 1 is the Label list.
            Return New Object() {returnMsg, retVal}
        End Function
        
        ''' <summary>
        ''' Runs on the context captured by GetLabelItemsAsync.
        ''' </summary>
        Private Sub OnGetLabelItemsCompleted(ByVal state As Object)
            ' With no subscriber, the Label list and any error are dropped.
            If (Not (Me.GetLabelItemsCompletedEvent) Is Nothing) Then
                ' The cast requires ClientBase's completion args as state.
                Dim e As System.ServiceModel.ClientBase(Of Isr2Stammdaten).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of Isr2Stammdaten).InvokeAsyncCompletedEventArgs)
                ' The two-entry array reaches the event args unchanged.
                RaiseEvent GetLabelItemsCompleted(Me, New GetLabelItemsCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetLabelItemsAsync(ByVal languageId As Integer, ByVal key As String, ByVal returnMsg As String)
            ' Forwards with Nothing as userState. Overlapping lookups for different keys cannot
            ' then be told apart in the handler.
            Me.GetLabelItemsAsync(languageId, key, returnMsg, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetLabelItemsAsync(ByVal languageId As Integer, ByVal key As String, ByVal returnMsg As String, ByVal userState As Object)
            ' The same lazy caching as for the other operations.
            If (Me.onBeginGetLabelItemsDelegate Is Nothing) Then
                ' This adapter expects languageId, key and returnMsg in that order.
                Me.onBeginGetLabelItemsDelegate = AddressOf Me.OnBeginGetLabelItems
            End If
            ' The end adapter puts returnMsg first and the list second.
            If (Me.onEndGetLabelItemsDelegate Is Nothing) Then
                ' Assigned once per instance.
                Me.onEndGetLabelItemsDelegate = AddressOf Me.OnEndGetLabelItems
            End If
            ' The completion callback is cached as well.
            If (Me.onGetLabelItemsCompletedDelegate Is Nothing) Then
                ' Bound to this client as the sender of GetLabelItemsCompleted.
                Me.onGetLabelItemsCompletedDelegate = AddressOf Me.OnGetLabelItemsCompleted
            End If
            ' Three values at indexes 0 to 2, read by position in OnBeginGetLabelItems.
            MyBase.InvokeAsync(Me.onBeginGetLabelItemsDelegate, New Object() {languageId, key, returnMsg}, Me.onEndGetLabelItemsDelegate, Me.onGetLabelItemsCompletedDelegate, userState)
        End Sub
        
        '''<remarks/>
        Public Function GetLabelItemsShort(ByVal languageId As Integer, ByVal key As String, ByRef returnMsg As String) As System.Collections.Generic.List(Of LabelModelSimple) Implements Isr2Stammdaten.GetLabelItemsShort
            ' Takes the same inputs as GetLabelItems, but the list holds LabelModelSimple items,
            ' not Label.
            Return MyBase.Channel.GetLabelItemsShort(languageId, key, returnMsg)
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginGetLabelItemsShort(ByVal languageId As Integer, ByVal key As String, ByRef returnMsg As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements Isr2Stammdaten.BeginGetLabelItemsShort
            ' Like BeginGetAnredenItems, this hands SyncOperation.Begin a lambda around the
            ' blocking Channel.GetLabelItemsShort. The lambda uses languageId and key from this
            ' call, and its array holds the list at index 0 and msg at index 1.
            Return SyncOperation.Begin(Function(msg) New Object() {Me.Channel.GetLabelItemsShort(languageId, key, msg), msg}, returnMsg, callback, asyncState)
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndGetLabelItemsShort(ByRef returnMsg As String, ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of LabelModelSimple) Implements Isr2Stammdaten.EndGetLabelItemsShort
            ' Completes through SyncOperation.End with the LabelModelSimple list type. It expects
            ' an IAsyncResult from BeginGetLabelItemsShort of this class.
            Return SyncOperation.End(Of System.Collections.Generic.List(Of LabelModelSimple))(result, returnMsg)
        End Function
        
        ''' <summary>
        ''' Adapter for GetLabelItemsShortAsync. It reads three positions.
        ''' </summary>
        Private Function OnBeginGetLabelItemsShort(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Index 0 is languageId, 1 is key, 2 is returnMsg.
            Dim languageId As Integer = CType(inValues(0),Integer)
            ' A Nothing key stays Nothing after the cast.
            Dim key As String = CType(inValues(1),String)
            ' returnMsg is at index 2.
            Dim returnMsg As String = CType(inValues(2),String)
            ' Starts the wrapped blocking call through BeginGetLabelItemsShort.
            Return Me.BeginGetLabelItemsShort(languageId, key, returnMsg, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Builds the Results array for GetLabelItemsShortCompleted.
        ''' </summary>
        Private Function OnEndGetLabelItemsShort(ByVal result As System.IAsyncResult) As Object()
            ' A placeholder that the ByRef call overwrites.
            Dim returnMsg As String = Me.GetDefaultValueForInitialization(Of String)
            ' Goes through SyncOperation.End. A failure of the wrapped call is thrown here.
            Dim retVal As System.Collections.Generic.List(Of LabelModelSimple) = Me.EndGetLabelItemsShort(returnMsg, result)
            ' Index 0 is returnMsg and index 1 is the LabelModelSimple list.
            Return New Object() {returnMsg, retVal}
        End Function
        
        ''' <summary>
        ''' Posted back after OnEndGetLabelItemsShort has run.
        ''' </summary>
        Private Sub OnGetLabelItemsShortCompleted(ByVal state As Object)
            ' With no subscriber, the list and any error are dropped.
            If (Not (Me.GetLabelItemsShortCompletedEvent) Is Nothing) Then
                ' The cast relies on the state being ClientBase's completion args.
                Dim e As System.ServiceModel.ClientBase(Of Isr2Stammdaten).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of Isr2Stammdaten).InvokeAsyncCompletedEventArgs)
                ' The array is handed on unchanged.
                RaiseEvent GetLabelItemsShortCompleted(Me, New GetLabelItemsShortCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetLabelItemsShortAsync(ByVal languageId As Integer, ByVal key As String, ByVal returnMsg As String)
            ' Forwards with Nothing as userState.
            Me.GetLabelItemsShortAsync(languageId, key, returnMsg, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetLabelItemsShortAsync(ByVal languageId As Integer, ByVal key As String, ByVal returnMsg As String, ByVal userState As Object)
            ' The same lazy caching as for the other operations.
            If (Me.onBeginGetLabelItemsShortDelegate Is Nothing) Then
                ' This adapter reads languageId, key and returnMsg by position.
                Me.onBeginGetLabelItemsShortDelegate = AddressOf Me.OnBeginGetLabelItemsShort
            End If
            ' The end adapter goes through SyncOperation.End, matching the Begin path.
            If (Me.onEndGetLabelItemsShortDelegate Is Nothing) Then
                ' Assigned once and then reused.
                Me.onEndGetLabelItemsShortDelegate = AddressOf Me.OnEndGetLabelItemsShort
            End If
            ' The completion callback is cached too.
            If (Me.onGetLabelItemsShortCompletedDelegate Is Nothing) Then
                ' Bound to this client as the sender of GetLabelItemsShortCompleted.
                Me.onGetLabelItemsShortCompletedDelegate = AddressOf Me.OnGetLabelItemsShortCompleted
            End If
            ' Three values at indexes 0 to 2, read by position in OnBeginGetLabelItemsShort.
            MyBase.InvokeAsync(Me.onBeginGetLabelItemsShortDelegate, New Object() {languageId, key, returnMsg}, Me.onEndGetLabelItemsShortDelegate, Me.onGetLabelItemsShortCompletedDelegate, userState)
        End Sub
        
        '''<remarks/>
        Public Function GetCodePages(ByRef returnMsg As String) As System.Collections.Generic.List(Of StringStringPair) Implements Isr2Stammdaten.GetCodePages
            ' Each code page comes as a StringStringPair in a List, so order and duplicates are
            ' kept as sent.
            Return MyBase.Channel.GetCodePages(returnMsg)
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginGetCodePages(ByRef returnMsg As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements Isr2Stammdaten.BeginGetCodePages
            ' Uses the channel's asynchronous Begin directly. Only returnMsg is sent.
            Return MyBase.Channel.BeginGetCodePages(returnMsg, callback, asyncState)
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndGetCodePages(ByRef returnMsg As String, ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of StringStringPair) Implements Isr2Stammdaten.EndGetCodePages
            ' The StringStringPair list is the return value, and returnMsg comes back through
            ' ByRef.
            Return MyBase.Channel.EndGetCodePages(returnMsg, result)
        End Function
        
        ''' <summary>
        ''' Adapter for GetCodePagesAsync. Its array has a single entry.
        ''' </summary>
        Private Function OnBeginGetCodePages(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Only returnMsg is packed, so it sits at index 0.
            Dim returnMsg As String = CType(inValues(0),String)
            ' The local returnMsg is discarded after Begin returns.
            Return Me.BeginGetCodePages(returnMsg, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Builds the Results array for GetCodePagesCompleted.
        ''' </summary>
        Private Function OnEndGetCodePages(ByVal result As System.IAsyncResult) As Object()
            ' A placeholder that the ByRef call overwrites.
            Dim returnMsg As String = Me.GetDefaultValueForInitialization(Of String)
            ' A failure is thrown here, so no list is produced.
            Dim retVal As System.Collections.Generic.List(Of StringStringPair) = Me.EndGetCodePages(returnMsg, result)
            ' Index 0 is returnMsg and index 1 is the StringStringPair list.
            Return New Object() {returnMsg, retVal}
        End Function
        
        ''' <summary>
        ''' Runs on the context captured by GetCodePagesAsync.
        ''' </summary>
        Private Sub OnGetCodePagesCompleted(ByVal state As Object)
            ' With no subscriber, the list and any error are dropped.
            If (Not (Me.GetCodePagesCompletedEvent) Is Nothing) Then
                ' The cast requires ClientBase's completion args as state.
                Dim e As System.ServiceModel.ClientBase(Of Isr2Stammdaten).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of Isr2Stammdaten).InvokeAsyncCompletedEventArgs)
                ' The two-entry array reaches the event args unchanged.
                RaiseEvent GetCodePagesCompleted(Me, New GetCodePagesCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetCodePagesAsync(ByVal returnMsg As String)
            ' Forwards with Nothing as userState.
            Me.GetCodePagesAsync(returnMsg, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetCodePagesAsync(ByVal returnMsg As String, ByVal userState As Object)
            ' The same lazy caching as for the other operations.
            If (Me.onBeginGetCodePagesDelegate Is Nothing) Then
                ' This adapter reads only index 0.
                Me.onBeginGetCodePagesDelegate = AddressOf Me.OnBeginGetCodePages
            End If
            ' The end adapter puts returnMsg first and the list second.
            If (Me.onEndGetCodePagesDelegate Is Nothing) Then
                ' Assigned once per instance.
                Me.onEndGetCodePagesDelegate = AddressOf Me.OnEndGetCodePages
            End If
            ' The completion callback is cached as well.
            If (Me.onGetCodePagesCompletedDelegate Is Nothing) Then
                ' Bound to this client as the sender of GetCodePagesCompleted.
                Me.onGetCodePagesCompletedDelegate = AddressOf Me.OnGetCodePagesCompleted
            End If
            ' A single-element array: returnMsg at index 0.
            MyBase.InvokeAsync(Me.onBeginGetCodePagesDelegate, New Object() {returnMsg}, Me.onEndGetCodePagesDelegate, Me.onGetCodePagesCompletedDelegate, userState)
        End Sub
        
        '''<remarks/>
        Public Function GetURL(ByVal aURL_Type As sr2StammdateneURL_Type, ByRef returnMsg As String) As String Implements Isr2Stammdaten.GetURL
            ' aURL_Type is a contract enum. A value that names no member can fail to serialize, as
            ' with GetSprachen.
            Return MyBase.Channel.GetURL(aURL_Type, returnMsg)
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginGetURL(ByVal aURL_Type As sr2StammdateneURL_Type, ByRef returnMsg As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements Isr2Stammdaten.BeginGetURL
            ' Uses the channel's asynchronous Begin directly. The enum value and returnMsg go out
            ' with the request.
            Return MyBase.Channel.BeginGetURL(aURL_Type, returnMsg, callback, asyncState)
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndGetURL(ByRef returnMsg As String, ByVal result As System.IAsyncResult) As String Implements Isr2Stammdaten.EndGetURL
            ' The URL String is the return value, and returnMsg comes back through ByRef.
            Return MyBase.Channel.EndGetURL(returnMsg, result)
        End Function
        
        ''' <summary>
        ''' Adapter for GetURLAsync. It unpacks the enum and returnMsg.
        ''' </summary>
        Private Function OnBeginGetURL(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Index 0 holds the boxed sr2StammdateneURL_Type, and index 1 is returnMsg.
            Dim aURL_Type As sr2StammdateneURL_Type = CType(inValues(0),sr2StammdateneURL_Type)
            ' A Nothing at index 1 stays Nothing after the cast.
            Dim returnMsg As String = CType(inValues(1),String)
            ' The local returnMsg is discarded after Begin returns.
            Return Me.BeginGetURL(aURL_Type, returnMsg, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Builds the two-String Results array for GetURLCompleted.
        ''' </summary>
        Private Function OnEndGetURL(ByVal result As System.IAsyncResult) As Object()
            ' A placeholder that the ByRef call overwrites.
            Dim returnMsg As String = Me.GetDefaultValueForInitialization(Of String)
            ' A failure is thrown here, including one from serializing an undefined enum value.
            Dim retVal As String = Me.EndGetURL(returnMsg, result)
            ' Index 0 is returnMsg and index 1 is the URL string. Both are Strings, so a swap
            ' would not fail a cast.
            Return New Object() {returnMsg, retVal}
        End Function
        
        ''' <summary>
        ''' Posted back after OnEndGetURL has run.
        ''' </summary>
        Private Sub OnGetURLCompleted(ByVal state As Object)
            ' With no subscriber, the URL and any error are dropped.
            If (Not (Me.GetURLCompletedEvent) Is Nothing) Then
                ' The cast relies on the state being ClientBase's completion args.
                Dim e As System.ServiceModel.ClientBase(Of Isr2Stammdaten).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of Isr2Stammdaten).InvokeAsyncCompletedEventArgs)
                ' The URL sits at Results index 1 for the handler.
                RaiseEvent GetURLCompleted(Me, New GetURLCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetURLAsync(ByVal aURL_Type As sr2StammdateneURL_Type, ByVal returnMsg As String)
            ' Forwards with Nothing as userState.
            Me.GetURLAsync(aURL_Type, returnMsg, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetURLAsync(ByVal aURL_Type As sr2StammdateneURL_Type, ByVal returnMsg As String, ByVal userState As Object)
            ' The same lazy caching as for the other operations.
            If (Me.onBeginGetURLDelegate Is Nothing) Then
                ' This adapter reads the enum from index 0 and returnMsg from index 1.
                Me.onBeginGetURLDelegate = AddressOf Me.OnBeginGetURL
            End If
            ' The end adapter puts returnMsg first and the URL second.
            If (Me.onEndGetURLDelegate Is Nothing) Then
                ' Assigned once and then reused.
                Me.onEndGetURLDelegate = AddressOf Me.OnEndGetURL
            End If
            ' The completion callback is cached too.
            If (Me.onGetURLCompletedDelegate Is Nothing) Then
                ' Bound to this client as the sender of GetURLCompleted.
                Me.onGetURLCompletedDelegate = AddressOf Me.OnGetURLCompleted
            End If
            ' The enum is boxed at index 0 and returnMsg is at index 1.
            MyBase.InvokeAsync(Me.onBeginGetURLDelegate, New Object() {aURL_Type, returnMsg}, Me.onEndGetURLDelegate, Me.onGetURLCompletedDelegate, userState)
        End Sub
        
        '''<remarks/>
        Public Function GetVersionInfoSecureReader(ByVal aOS As String, ByVal aCurrent_Version As String, ByRef returnMsg As String) As clsEnumeratorsstructReaderInfo Implements Isr2Stammdaten.GetVersionInfoSecureReader
            ' Takes the same inputs as GetVersionSecureReader; the result is a
            ' clsEnumeratorsstructReaderInfo instead of a String.
            Return MyBase.Channel.GetVersionInfoSecureReader(aOS, aCurrent_Version, returnMsg)
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginGetVersionInfoSecureReader(ByVal aOS As String, ByVal aCurrent_Version As String, ByRef returnMsg As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements Isr2Stammdaten.BeginGetVersionInfoSecureReader
            ' Uses the channel's asynchronous Begin directly, with the same three inputs as
            ' BeginGetVersionSecureReader.
            Return MyBase.Channel.BeginGetVersionInfoSecureReader(aOS, aCurrent_Version, returnMsg, callback, asyncState)
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndGetVersionInfoSecureReader(ByRef returnMsg As String, ByVal result As System.IAsyncResult) As clsEnumeratorsstructReaderInfo Implements Isr2Stammdaten.EndGetVersionInfoSecureReader
            ' The clsEnumeratorsstructReaderInfo is the return value, and returnMsg comes back
            ' through ByRef.
            Return MyBase.Channel.EndGetVersionInfoSecureReader(returnMsg, result)
        End Function
        
        Private Function OnBeginGetVersionInfoSecureReader(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Index 0 is aOS, 1 is aCurrent_Version, 2 is returnMsg.
            Dim aOS As String = CType(inValues(0),String)
            ' Index 1 must be aCurrent_Version, matching the array in
            ' GetVersionInfoSecureReaderAsync.
            Dim aCurrent_Version As String = CType(inValues(1),String)
            ' returnMsg is at index 2.
            Dim returnMsg As String = CType(inValues(2),String)
            ' The local returnMsg is discarded after Begin returns.
            Return Me.BeginGetVersionInfoSecureReader(aOS, aCurrent_Version, returnMsg, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Builds the Results array for GetVersionInfoSecureReaderCompleted.
        ''' </summary>
        Private Function OnEndGetVersionInfoSecureReader(ByVal result As System.IAsyncResult) As Object()
            ' A placeholder that the ByRef call overwrites.
            Dim returnMsg As String = Me.GetDefaultValueForInitialization(Of String)
            ' A failure is thrown here, so no info object is produced.
            Dim retVal As clsEnumeratorsstructReaderInfo = Me.EndGetVersionInfoSecureReader(returnMsg, result)
            ' Index 0 is returnMsg and index 1 is the clsEnumeratorsstructReaderInfo.
            Return New Object() {returnMsg, retVal}
        End Function
        
        ''' <summary>
        ''' Runs on the context captured by GetVersionInfoSecureReaderAsync.
        ''' </summary>
        Private Sub OnGetVersionInfoSecureReaderCompleted(ByVal state As Object)
            ' With no subscriber, the info object and any error are dropped.
            If (Not (Me.GetVersionInfoSecureReaderCompletedEvent) Is Nothing) Then
                ' The cast requires ClientBase's completion args as state.
                Dim e As System.ServiceModel.ClientBase(Of Isr2Stammdaten).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of Isr2Stammdaten).InvokeAsyncCompletedEventArgs)
                ' The two-entry array is handed on unchanged.
                RaiseEvent GetVersionInfoSecureReaderCompleted(Me, New GetVersionInfoSecureReaderCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetVersionInfoSecureReaderAsync(ByVal aOS As String, ByVal aCurrent_Version As String, ByVal returnMsg As String)
            ' Forwards with Nothing as userState.
            Me.GetVersionInfoSecureReaderAsync(aOS, aCurrent_Version, returnMsg, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetVersionInfoSecureReaderAsync(ByVal aOS As String, ByVal aCurrent_Version As String, ByVal returnMsg As String, ByVal userState As Object)
            ' The same lazy caching as for the other operations.
            If (Me.onBeginGetVersionInfoSecureReaderDelegate Is Nothing) Then
                ' This adapter expects aOS, aCurrent_Version and returnMsg in that order.
                Me.onBeginGetVersionInfoSecureReaderDelegate = AddressOf Me.OnBeginGetVersionInfoSecureReader
            End If
            ' The end adapter puts returnMsg first and the info object second.
            If (Me.onEndGetVersionInfoSecureReaderDelegate Is Nothing) Then
                ' Assigned once per instance.
                Me.onEndGetVersionInfoSecureReaderDelegate = AddressOf Me.OnEndGetVersionInfoSecureReader
            End If
            ' The completion callback is cached as well.
            If (Me.onGetVersionInfoSecureReaderCompletedDelegate Is Nothing) Then
                ' Bound to this client as the sender of GetVersionInfoSecureReaderCompleted.
                Me.onGetVersionInfoSecureReaderCompletedDelegate = AddressOf Me.OnGetVersionInfoSecureReaderCompleted
            End If
            ' Three values at indexes 0 to 2, read by position in
            ' OnBeginGetVersionInfoSecureReader.
            MyBase.InvokeAsync(Me.onBeginGetVersionInfoSecureReaderDelegate, New Object() {aOS, aCurrent_Version, returnMsg}, Me.onEndGetVersionInfoSecureReaderDelegate, Me.onGetVersionInfoSecureReaderCompletedDelegate, userState)
        End Sub
        
        '''<remarks/>
        Public Function GetDbInfos(ByRef returnMsg As String) As System.Collections.Generic.List(Of System.Collections.Generic.KeyValuePair(Of String, String)) Implements Isr2Stammdaten.GetDbInfos
            ' The result is a List of KeyValuePair, not a dictionary. The same key can appear more
            ' than once, and entries keep the order in which they arrived.
            Return MyBase.Channel.GetDbInfos(returnMsg)
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginGetDbInfos(ByRef returnMsg As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements Isr2Stammdaten.BeginGetDbInfos
            ' Uses the channel's asynchronous Begin directly. Only returnMsg is sent.
            Return MyBase.Channel.BeginGetDbInfos(returnMsg, callback, asyncState)
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndGetDbInfos(ByRef returnMsg As String, ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of System.Collections.Generic.KeyValuePair(Of String, String)) Implements Isr2Stammdaten.EndGetDbInfos
            ' The KeyValuePair list is the return value, and returnMsg comes back through ByRef.
            Return MyBase.Channel.EndGetDbInfos(returnMsg, result)
        End Function
        
        ''' <summary>
        ''' Adapter for GetDbInfosAsync. Its array has a single entry.
        ''' </summary>
        Private Function OnBeginGetDbInfos(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Only returnMsg is packed, so it sits at index 0.
            Dim returnMsg As String = CType(inValues(0),String)
            ' The local returnMsg is discarded after Begin returns.
            Return Me.BeginGetDbInfos(returnMsg, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Builds the Results array for GetDbInfosCompleted.
        ''' </summary>
        Private Function OnEndGetDbInfos(ByVal result As System.IAsyncResult) As Object()
            ' A placeholder that the ByRef call overwrites.
            Dim returnMsg As String = Me.GetDefaultValueForInitialization(Of String)
            ' A failure is thrown here, so no list is produced.
            Dim retVal As System.Collections.Generic.List(Of System.Collections.Generic.KeyValuePair(Of String, String)) = Me.EndGetDbInfos(returnMsg, result)
            ' Index 0 is returnMsg and index 1 is the KeyValuePair list.
            Return New Object() {returnMsg, retVal}
        End Function
        
        ''' <summary>
        ''' Posted back after OnEndGetDbInfos has run.
        ''' </summary>
        Private Sub OnGetDbInfosCompleted(ByVal state As Object)
            ' With no subscriber, the list and any error are dropped.
            If (Not (Me.GetDbInfosCompletedEvent) Is Nothing) Then
                ' The cast relies on the state being ClientBase's completion args.
                Dim e As System.ServiceModel.ClientBase(Of Isr2Stammdaten).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of Isr2Stammdaten).InvokeAsyncCompletedEventArgs)
                ' The list sits at Results index 1 for the handler.
                RaiseEvent GetDbInfosCompleted(Me, New GetDbInfosCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetDbInfosAsync(ByVal returnMsg As String)
            ' Forwards with Nothing as userState.
            Me.GetDbInfosAsync(returnMsg, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub GetDbInfosAsync(ByVal returnMsg As String, ByVal userState As Object)
            ' The same lazy caching as for the other operations.
            If (Me.onBeginGetDbInfosDelegate Is Nothing) Then
                ' This adapter reads only index 0.
                Me.onBeginGetDbInfosDelegate = AddressOf Me.OnBeginGetDbInfos
            End If
            ' The end adapter puts returnMsg first and the list second.
            If (Me.onEndGetDbInfosDelegate Is Nothing) Then
                ' Assigned once and then reused.
                Me.onEndGetDbInfosDelegate = AddressOf Me.OnEndGetDbInfos
            End If
            ' The completion callback is cached too.
            If (Me.onGetDbInfosCompletedDelegate Is Nothing) Then
                ' Bound to this client as the sender of GetDbInfosCompleted.
                Me.onGetDbInfosCompletedDelegate = AddressOf Me.OnGetDbInfosCompleted
            End If
            ' A single-element array: returnMsg at index 0.
            MyBase.InvokeAsync(Me.onBeginGetDbInfosDelegate, New Object() {returnMsg}, Me.onEndGetDbInfosDelegate, Me.onGetDbInfosCompletedDelegate, userState)
        End Sub
        
        '''<remarks/>
        Public Sub AddProtocol(ByVal type As clsEnumeratorseProtocol_Type, ByVal methodname As String, ByVal title As String, ByVal clientApplicationName As String, ByVal description As String, ByVal userId As String, ByVal deviceId As String, ByVal searchString As String, ByVal dynData1 As String, ByVal dynData2 As String, ByVal dynData3 As String, ByVal dynData4 As String, ByVal dynData5 As String, ByVal dynData6 As String, ByVal dynData7 As String, ByVal dynData8 As String, ByVal dynData9 As String, ByVal dynData10 As String, ByVal uiLanguageId As Short, ByVal sessionId As String, ByVal publicationCode As String, ByVal updtime As Date) Implements Isr2Stammdaten.AddProtocol
            ' uiLanguageId is a Short here. Under Option Strict an Integer language id must be
            ' narrowed explicitly, and CShort throws OverflowException for values above 32767.
            MyBase.Channel.AddProtocol(type, methodname, title, clientApplicationName, description, userId, deviceId, searchString, dynData1, dynData2, dynData3, dynData4, dynData5, dynData6, dynData7, dynData8, dynData9, dynData10, uiLanguageId, sessionId, publicationCode, updtime)
        End Sub
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginAddProtocol(ByVal type As clsEnumeratorseProtocol_Type, ByVal methodname As String, ByVal title As String, ByVal clientApplicationName As String, ByVal description As String, ByVal userId As String, ByVal deviceId As String, ByVal searchString As String, ByVal dynData1 As String, ByVal dynData2 As String, ByVal dynData3 As String, ByVal dynData4 As String, ByVal dynData5 As String, ByVal dynData6 As String, ByVal dynData7 As String, ByVal dynData8 As String, ByVal dynData9 As String, ByVal dynData10 As String, ByVal uiLanguageId As Short, ByVal sessionId As String, ByVal publicationCode As String, ByVal updtime As Date, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements Isr2Stammdaten.BeginAddProtocol
            ' Passes twenty-four arguments: the twenty-two protocol values, then callback and
            ' asyncState, all in the order of the contract method.
            Return MyBase.Channel.BeginAddProtocol(type, methodname, title, clientApplicationName, description, userId, deviceId, searchString, dynData1, dynData2, dynData3, dynData4, dynData5, dynData6, dynData7, dynData8, dynData9, dynData10, uiLanguageId, sessionId, publicationCode, updtime, callback, asyncState)
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Sub EndAddProtocol(ByVal result As System.IAsyncResult) Implements Isr2Stammdaten.EndAddProtocol
            ' Returns nothing; it only completes the call and rethrows any failure.
            MyBase.Channel.EndAddProtocol(result)
        End Sub
        
        ''' <summary>
        ''' Adapter for AddProtocolAsync. It unpacks twenty-two positions into typed locals.
        ''' </summary>
        Private Function OnBeginAddProtocol(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Index 0 is type, 1 to 7 are methodname through searchString, 8 to 17 are dynData1 to
            ' dynData10, 18 is uiLanguageId, 19 is sessionId, 20 is publicationCode, 21 is
            ' updtime.
            Dim type As clsEnumeratorseProtocol_Type = CType(inValues(0),clsEnumeratorseProtocol_Type)
            ' methodname is the first String, at index 1, directly after the enum.
            Dim methodname As String = CType(inValues(1),String)
            ' title is at index 2.
            Dim title As String = CType(inValues(2),String)
            ' clientApplicationName is at index 3. In AddProtocolProduct the same name sits much
            ' later.
            Dim clientApplicationName As String = CType(inValues(3),String)
            ' description is at index 4.
            Dim description As String = CType(inValues(4),String)
            ' userId is at index 5.
            Dim userId As String = CType(inValues(5),String)
            ' deviceId is at index 6.
            Dim deviceId As String = CType(inValues(6),String)
            ' searchString is at index 7, the last field before the dynData block.
            Dim searchString As String = CType(inValues(7),String)
            ' The dynData block runs from index 8 to index 17, with dynData1 first.
            Dim dynData1 As String = CType(inValues(8),String)
            ' dynData2 is at index 9.
            Dim dynData2 As String = CType(inValues(9),String)
            ' dynData3 is at index 10.
            Dim dynData3 As String = CType(inValues(10),String)
            ' dynData4 is at index 11.
            Dim dynData4 As String = CType(inValues(11),String)
            ' dynData5 is at index 12.
            Dim dynData5 As String = CType(inValues(12),String)
            ' dynData6 is at index 13.
            Dim dynData6 As String = CType(inValues(13),String)
            ' dynData7 is at index 14.
            Dim dynData7 As String = CType(inValues(14),String)
            ' dynData8 is at index 15.
            Dim dynData8 As String = CType(inValues(15),String)
            ' dynData9 is at index 16.
            Dim dynData9 As String = CType(inValues(16),String)
            ' dynData10 closes the block at index 17.
            Dim dynData10 As String = CType(inValues(17),String)
            ' Index 18 holds uiLanguageId as a Short, while the lookup operations take languageId
            ' as an Integer.
            Dim uiLanguageId As Short = CType(inValues(18),Short)
            ' sessionId is at index 19, directly after the Short.
            Dim sessionId As String = CType(inValues(19),String)
            ' publicationCode is at index 20.
            Dim publicationCode As String = CType(inValues(20),String)
            ' updtime was boxed as a Date at index 21, the last entry. CType unboxes it back to a
            ' Date.
            Dim updtime As Date = CType(inValues(21),Date)
            ' Starts the one-way-style call. AddProtocol has no outputs, so no ByRef locals need
            ' to be collected afterwards.
            Return Me.BeginAddProtocol(type, methodname, title, clientApplicationName, description, userId, deviceId, searchString, dynData1, dynData2, dynData3, dynData4, dynData5, dynData6, dynData7, dynData8, dynData9, dynData10, uiLanguageId, sessionId, publicationCode, updtime, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' AddProtocol has no return value and no out parameters, so there is nothing to hand on
        ''' and Results is Nothing. The completed handler has no e.Results to read.
        ''' </summary>
        Private Function OnEndAddProtocol(ByVal result As System.IAsyncResult) As Object()
            ' If EndAddProtocol throws, Return Nothing is skipped and the exception leaves this
            ' method. The failure then reaches the handler as e.Error, just as for the other
            ' operations.
            Me.EndAddProtocol(result)
            ' Nothing is the only possible result. OnAddProtocolCompleted does not read Results.
            Return Nothing
        End Function
        
        ''' <summary>
        ''' Posted back after OnEndAddProtocol has returned or thrown.
        ''' </summary>
        Private Sub OnAddProtocolCompleted(ByVal state As Object)
            ' With no subscriber, a failure to record the protocol entry is not reported anywhere.
            If (Not (Me.AddProtocolCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of Isr2Stammdaten).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of Isr2Stammdaten).InvokeAsyncCompletedEventArgs)
                ' This is a plain AsyncCompletedEventArgs: only Error, Cancelled and UserState
                ' reach the handler, because OnEndAddProtocol returned Nothing.
                RaiseEvent AddProtocolCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AddProtocolAsync(ByVal type As clsEnumeratorseProtocol_Type, ByVal methodname As String, ByVal title As String, ByVal clientApplicationName As String, ByVal description As String, ByVal userId As String, ByVal deviceId As String, ByVal searchString As String, ByVal dynData1 As String, ByVal dynData2 As String, ByVal dynData3 As String, ByVal dynData4 As String, ByVal dynData5 As String, ByVal dynData6 As String, ByVal dynData7 As String, ByVal dynData8 As String, ByVal dynData9 As String, ByVal dynData10 As String, ByVal uiLanguageId As Short, ByVal sessionId As String, ByVal publicationCode As String, ByVal updtime As Date)
            ' Forwards with Nothing as userState. Overlapping protocol calls then report
            ' completion without any way to tell them apart.
            Me.AddProtocolAsync(type, methodname, title, clientApplicationName, description, userId, deviceId, searchString, dynData1, dynData2, dynData3, dynData4, dynData5, dynData6, dynData7, dynData8, dynData9, dynData10, uiLanguageId, sessionId, publicationCode, updtime, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AddProtocolAsync(ByVal type As clsEnumeratorseProtocol_Type, ByVal methodname As String, ByVal title As String, ByVal clientApplicationName As String, ByVal description As String, ByVal userId As String, ByVal deviceId As String, ByVal searchString As String, ByVal dynData1 As String, ByVal dynData2 As String, ByVal dynData3 As String, ByVal dynData4 As String, ByVal dynData5 As String, ByVal dynData6 As String, ByVal dynData7 As String, ByVal dynData8 As String, ByVal dynData9 As String, ByVal dynData10 As String, ByVal uiLanguageId As Short, ByVal sessionId As String, ByVal publicationCode As String, ByVal updtime As Date, ByVal userState As Object)
            ' The same lazy caching as for the other operations.
            If (Me.onBeginAddProtocolDelegate Is Nothing) Then
                ' This adapter reads the twenty-two positions in the order of the array below.
                Me.onBeginAddProtocolDelegate = AddressOf Me.OnBeginAddProtocol
            End If
            ' The end adapter returns Nothing, and the completed event carries no results.
            If (Me.onEndAddProtocolDelegate Is Nothing) Then
                ' Assigned once per instance.
                Me.onEndAddProtocolDelegate = AddressOf Me.OnEndAddProtocol
            End If
            ' The completion callback is cached too.
            If (Me.onAddProtocolCompletedDelegate Is Nothing) Then
                ' Bound to this client as the sender of AddProtocolCompleted.
                Me.onAddProtocolCompletedDelegate = AddressOf Me.OnAddProtocolCompleted
            End If
            ' Twenty-two values at indexes 0 to 21; OnBeginAddProtocol reads them by these
            ' positions.
            MyBase.InvokeAsync(Me.onBeginAddProtocolDelegate, New Object() {type, methodname, title, clientApplicationName, description, userId, deviceId, searchString, dynData1, dynData2, dynData3, dynData4, dynData5, dynData6, dynData7, dynData8, dynData9, dynData10, uiLanguageId, sessionId, publicationCode, updtime}, Me.onEndAddProtocolDelegate, Me.onAddProtocolCompletedDelegate, userState)
        End Sub
        
        '''<remarks/>
        Public Sub AddProtocolProduct(ByVal type As clsEnumeratorseProtocolProduct_Type, ByVal title As String, ByVal description As String, ByVal idProduct As String, ByVal idBenutzer As String, ByVal idPublikation As String, ByVal uiLanguageId As Short, ByVal source As String, ByVal application As String, ByVal oSIdentity As String, ByVal oSTitle As String, ByVal oSVersion As String, ByVal revision As String, ByVal dynData1 As String, ByVal dynData2 As String, ByVal dynData3 As String, ByVal dynData4 As String, ByVal dynData5 As String, ByVal dynData6 As String, ByVal dynData7 As String, ByVal dynData8 As String, ByVal dynData9 As String, ByVal dynData10 As String, ByVal fremdId As String, ByVal clientApplicationName As String, ByVal sessionId As String, ByVal updtime As Date) Implements Isr2Stammdaten.AddProtocolProduct
            ' The parameter order differs from AddProtocol. Here uiLanguageId is the seventh
            ' argument, and the dynData block starts after revision rather than after
            ' searchString, so argument lists and index tables cannot be copied between the two.
            MyBase.Channel.AddProtocolProduct(type, title, description, idProduct, idBenutzer, idPublikation, uiLanguageId, source, application, oSIdentity, oSTitle, oSVersion, revision, dynData1, dynData2, dynData3, dynData4, dynData5, dynData6, dynData7, dynData8, dynData9, dynData10, fremdId, clientApplicationName, sessionId, updtime)
        End Sub
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginAddProtocolProduct(ByVal type As clsEnumeratorseProtocolProduct_Type, ByVal title As String, ByVal description As String, ByVal idProduct As String, ByVal idBenutzer As String, ByVal idPublikation As String, ByVal uiLanguageId As Short, ByVal source As String, ByVal application As String, ByVal oSIdentity As String, ByVal oSTitle As String, ByVal oSVersion As String, ByVal revision As String, ByVal dynData1 As String, ByVal dynData2 As String, ByVal dynData3 As String, ByVal dynData4 As String, ByVal dynData5 As String, ByVal dynData6 As String, ByVal dynData7 As String, ByVal dynData8 As String, ByVal dynData9 As String, ByVal dynData10 As String, ByVal fremdId As String, ByVal clientApplicationName As String, ByVal sessionId As String, ByVal updtime As Date, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements Isr2Stammdaten.BeginAddProtocolProduct
            ' Passes twenty-nine arguments: the twenty-seven product protocol values, then
            ' callback and asyncState.
            Return MyBase.Channel.BeginAddProtocolProduct(type, title, description, idProduct, idBenutzer, idPublikation, uiLanguageId, source, application, oSIdentity, oSTitle, oSVersion, revision, dynData1, dynData2, dynData3, dynData4, dynData5, dynData6, dynData7, dynData8, dynData9, dynData10, fremdId, clientApplicationName, sessionId, updtime, callback, asyncState)
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Sub EndAddProtocolProduct(ByVal result As System.IAsyncResult) Implements Isr2Stammdaten.EndAddProtocolProduct
            ' Returns nothing; it only completes the call and rethrows any failure.
            MyBase.Channel.EndAddProtocolProduct(result)
        End Sub
        
        ''' <summary>
        ''' Adapter for AddProtocolProductAsync. It unpacks twenty-seven positions into typed
        ''' locals.
        ''' </summary>
        Private Function OnBeginAddProtocolProduct(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Index 0 is type, 1 title, 2 description, 3 idProduct, 4 idBenutzer, 5 idPublikation,
            ' 6 uiLanguageId, 7 to 12 source through revision, 13 to 22 dynData1 to dynData10, 23
            ' fremdId, 24 clientApplicationName, 25 sessionId, 26 updtime.
            Dim type As clsEnumeratorseProtocolProduct_Type = CType(inValues(0),clsEnumeratorseProtocolProduct_Type)
            ' title is at index 1, directly after the enum.
            Dim title As String = CType(inValues(1),String)
            ' description is at index 2.
            Dim description As String = CType(inValues(2),String)
            ' idProduct is at index 3.
            Dim idProduct As String = CType(inValues(3),String)
            ' idBenutzer is at index 4.
            Dim idBenutzer As String = CType(inValues(4),String)
            ' idPublikation is at index 5.
            Dim idPublikation As String = CType(inValues(5),String)
            ' uiLanguageId was boxed as a Short at index 6. Casting it back to Short unboxes it
            ' without conversion.
            Dim uiLanguageId As Short = CType(inValues(6),Short)
            ' source opens the group from index 7 to index 12.
            Dim source As String = CType(inValues(7),String)
            ' application is at index 8.
            Dim application As String = CType(inValues(8),String)
            ' oSIdentity is at index 9.
            Dim oSIdentity As String = CType(inValues(9),String)
            ' oSTitle is at index 10.
            Dim oSTitle As String = CType(inValues(10),String)
            ' oSVersion is at index 11.
            Dim oSVersion As String = CType(inValues(11),String)
            ' revision is at index 12, the last field before the dynData block.
            Dim revision As String = CType(inValues(12),String)
            ' The dynData block runs from index 13 to index 22. These are five positions later
            ' than in AddProtocol.
            Dim dynData1 As String = CType(inValues(13),String)
            ' dynData2 is at index 14.
            Dim dynData2 As String = CType(inValues(14),String)
            ' dynData3 is at index 15.
            Dim dynData3 As String = CType(inValues(15),String)
            ' dynData4 is at index 16.
            Dim dynData4 As String = CType(inValues(16),String)
            ' dynData5 is at index 17.
            Dim dynData5 As String = CType(inValues(17),String)
            ' dynData6 is at index 18.
            Dim dynData6 As String = CType(inValues(18),String)
            ' dynData7 is at index 19.
            Dim dynData7 As String = CType(inValues(19),String)
            ' dynData8 is at index 20.
            Dim dynData8 As String = CType(inValues(20),String)
            ' dynData9 is at index 21.
            Dim dynData9 As String = CType(inValues(21),String)
            ' dynData10 closes the block at index 22.
            Dim dynData10 As String = CType(inValues(22),String)
            ' fremdId is at index 23, directly after the dynData block.
            Dim fremdId As String = CType(inValues(23),String)
            ' clientApplicationName is at index 24, unlike its index 3 in AddProtocol.
            Dim clientApplicationName As String = CType(inValues(24),String)
            ' sessionId is at index 25.
            Dim sessionId As String = CType(inValues(25),String)
            ' updtime is the last entry, at index 26, unboxed back to a Date.
            Dim updtime As Date = CType(inValues(26),Date)
            ' Starts the call. There are no outputs to collect afterwards.
            Return Me.BeginAddProtocolProduct(type, title, description, idProduct, idBenutzer, idPublikation, uiLanguageId, source, application, oSIdentity, oSTitle, oSVersion, revision, dynData1, dynData2, dynData3, dynData4, dynData5, dynData6, dynData7, dynData8, dynData9, dynData10, fremdId, clientApplicationName, sessionId, updtime, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' There is no return value and no out parameter, so Results is Nothing, as for
        ''' AddProtocol.
        ''' </summary>
        Private Function OnEndAddProtocolProduct(ByVal result As System.IAsyncResult) As Object()
            ' If EndAddProtocolProduct throws, Return Nothing is skipped, and the failure reaches
            ' the handler as e.Error.
            Me.EndAddProtocolProduct(result)
            ' Nothing is the only result. OnAddProtocolProductCompleted ignores Results.
            Return Nothing
        End Function
        
        ''' <summary>
        ''' Posted back after OnEndAddProtocolProduct has returned or thrown.
        ''' </summary>
        Private Sub OnAddProtocolProductCompleted(ByVal state As Object)
            ' With no subscriber, a failed product protocol call goes unreported.
            If (Not (Me.AddProtocolProductCompletedEvent) Is Nothing) Then
                ' The cast relies on the state being ClientBase's completion args.
                Dim e As System.ServiceModel.ClientBase(Of Isr2Stammdaten).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of Isr2Stammdaten).InvokeAsyncCompletedEventArgs)
                ' Only Error, Cancelled and UserState reach the handler.
                RaiseEvent AddProtocolProductCompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AddProtocolProductAsync(ByVal type As clsEnumeratorseProtocolProduct_Type, ByVal title As String, ByVal description As String, ByVal idProduct As String, ByVal idBenutzer As String, ByVal idPublikation As String, ByVal uiLanguageId As Short, ByVal source As String, ByVal application As String, ByVal oSIdentity As String, ByVal oSTitle As String, ByVal oSVersion As String, ByVal revision As String, ByVal dynData1 As String, ByVal dynData2 As String, ByVal dynData3 As String, ByVal dynData4 As String, ByVal dynData5 As String, ByVal dynData6 As String, ByVal dynData7 As String, ByVal dynData8 As String, ByVal dynData9 As String, ByVal dynData10 As String, ByVal fremdId As String, ByVal clientApplicationName As String, ByVal sessionId As String, ByVal updtime As Date)
            ' Forwards with Nothing as userState.
            Me.AddProtocolProductAsync(type, title, description, idProduct, idBenutzer, idPublikation, uiLanguageId, source, application, oSIdentity, oSTitle, oSVersion, revision, dynData1, dynData2, dynData3, dynData4, dynData5, dynData6, dynData7, dynData8, dynData9, dynData10, fremdId, clientApplicationName, sessionId, updtime, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub AddProtocolProductAsync(ByVal type As clsEnumeratorseProtocolProduct_Type, ByVal title As String, ByVal description As String, ByVal idProduct As String, ByVal idBenutzer As String, ByVal idPublikation As String, ByVal uiLanguageId As Short, ByVal source As String, ByVal application As String, ByVal oSIdentity As String, ByVal oSTitle As String, ByVal oSVersion As String, ByVal revision As String, ByVal dynData1 As String, ByVal dynData2 As String, ByVal dynData3 As String, ByVal dynData4 As String, ByVal dynData5 As String, ByVal dynData6 As String, ByVal dynData7 As String, ByVal dynData8 As String, ByVal dynData9 As String, ByVal dynData10 As String, ByVal fremdId As String, ByVal clientApplicationName As String, ByVal sessionId As String, ByVal updtime As Date, ByVal userState As Object)
            ' The same lazy caching as for the other operations.
            If (Me.onBeginAddProtocolProductDelegate Is Nothing) Then
                ' This adapter reads the twenty-seven positions in the order of the array below.
                Me.onBeginAddProtocolProductDelegate = AddressOf Me.OnBeginAddProtocolProduct
            End If
            ' The end adapter returns Nothing.
            If (Me.onEndAddProtocolProductDelegate Is Nothing) Then
                ' Assigned once and then reused.
                Me.onEndAddProtocolProductDelegate = AddressOf Me.OnEndAddProtocolProduct
            End If
            ' The completion callback is cached too.
            If (Me.onAddProtocolProductCompletedDelegate Is Nothing) Then
                ' Bound to this client as the sender of AddProtocolProductCompleted.
                Me.onAddProtocolProductCompletedDelegate = AddressOf Me.OnAddProtocolProductCompleted
            End If
            ' Twenty-seven values at indexes 0 to 26; OnBeginAddProtocolProduct reads them by
            ' these positions.
            MyBase.InvokeAsync(Me.onBeginAddProtocolProductDelegate, New Object() {type, title, description, idProduct, idBenutzer, idPublikation, uiLanguageId, source, application, oSIdentity, oSTitle, oSVersion, revision, dynData1, dynData2, dynData3, dynData4, dynData5, dynData6, dynData7, dynData8, dynData9, dynData10, fremdId, clientApplicationName, sessionId, updtime}, Me.onEndAddProtocolProductDelegate, Me.onAddProtocolProductCompletedDelegate, userState)
        End Sub
        
        '''<remarks/>
        Public Function SearchLabelItems(ByVal languageId As Integer, ByVal searchString As String, ByRef returnMsg As String) As System.Collections.Generic.List(Of Label) Implements Isr2Stammdaten.SearchLabelItems
            ' Returns the same Label type as GetLabelItems. searchString is sent unchanged,
            ' because nothing here checks it.
            Return MyBase.Channel.SearchLabelItems(languageId, searchString, returnMsg)
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginSearchLabelItems(ByVal languageId As Integer, ByVal searchString As String, ByRef returnMsg As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements Isr2Stammdaten.BeginSearchLabelItems
            ' Like BeginGetAnredenItems, this passes SyncOperation.Begin a lambda around the
            ' blocking Channel.SearchLabelItems. The lambda uses languageId and searchString from
            ' this call, and its array holds the list at index 0 and msg at index 1.
            Return SyncOperation.Begin(Function(msg) New Object() {Me.Channel.SearchLabelItems(languageId, searchString, msg), msg}, returnMsg, callback, asyncState)
        End Function
        
        '''<remarks/>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndSearchLabelItems(ByRef returnMsg As String, ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of Label) Implements Isr2Stammdaten.EndSearchLabelItems
            ' Completes through SyncOperation.End with the Label list type. It expects an
            ' IAsyncResult from BeginSearchLabelItems of this class.
            Return SyncOperation.End(Of System.Collections.Generic.List(Of Label))(result, returnMsg)
        End Function
        
        ''' <summary>
        ''' Adapter for SearchLabelItemsAsync. It reads three positions.
        ''' </summary>
        Private Function OnBeginSearchLabelItems(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Index 0 is languageId, 1 is searchString, 2 is returnMsg.
            Dim languageId As Integer = CType(inValues(0),Integer)
            ' A Nothing searchString stays Nothing after the cast and is passed on that way.
            Dim searchString As String = CType(inValues(1),String)
            ' returnMsg is at index 2.
            Dim returnMsg As String = CType(inValues(2),String)
            ' Starts the wrapped blocking call through BeginSearchLabelItems.
            Return Me.BeginSearchLabelItems(languageId, searchString, returnMsg, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Builds the Results array for SearchLabelItemsCompleted.
        ''' </summary>
        Private Function OnEndSearchLabelItems(ByVal result As System.IAsyncResult) As Object()
            ' A placeholder that the ByRef call overwrites.
            Dim returnMsg As String = Me.GetDefaultValueForInitialization(Of String)
            ' Goes through SyncOperation.End. A failure of the wrapped call is thrown here.
            Dim retVal As System.Collections.Generic.List(Of Label) = Me.EndSearchLabelItems(returnMsg, result)
            ' Index 0 is returnMsg and index 1 is the Label list.
            Return New Object() {returnMsg, retVal}
        End Function
        
        ''' <summary>
        ''' Runs on the context captured by SearchLabelItemsAsync.
        ''' </summary>
        Private Sub OnSearchLabelItemsCompleted(ByVal state As Object)
            ' With no subscriber, the found labels and any error are dropped.
            If (Not (Me.SearchLabelItemsCompletedEvent) Is Nothing) Then
                ' The cast requires ClientBase's completion args as state.
                Dim e As System.ServiceModel.ClientBase(Of Isr2Stammdaten).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of Isr2Stammdaten).InvokeAsyncCompletedEventArgs)
                ' The two-entry array reaches the event args unchanged.
                RaiseEvent SearchLabelItemsCompleted(Me, New SearchLabelItemsCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SearchLabelItemsAsync(ByVal languageId As Integer, ByVal searchString As String, ByVal returnMsg As String)
            ' Forwards with Nothing as userState. Overlapping searches cannot then be told apart
            ' in the handler.
            Me.SearchLabelItemsAsync(languageId, searchString, returnMsg, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub SearchLabelItemsAsync(ByVal languageId As Integer, ByVal searchString As String, ByVal returnMsg As String, ByVal userState As Object)
            ' The same lazy caching as for the other operations.
            If (Me.onBeginSearchLabelItemsDelegate Is Nothing) Then
                ' This adapter expects languageId, searchString and returnMsg in that order.
                Me.onBeginSearchLabelItemsDelegate = AddressOf Me.OnBeginSearchLabelItems
            End If
            ' The end adapter goes through SyncOperation.End, matching the Begin path.
            If (Me.onEndSearchLabelItemsDelegate Is Nothing) Then
                ' Assigned once per instance.
                Me.onEndSearchLabelItemsDelegate = AddressOf Me.OnEndSearchLabelItems
            End If
            ' The completion callback is cached as well.
            If (Me.onSearchLabelItemsCompletedDelegate Is Nothing) Then
                ' Bound to this client as the sender of SearchLabelItemsCompleted.
                Me.onSearchLabelItemsCompletedDelegate = AddressOf Me.OnSearchLabelItemsCompleted
            End If
            ' Three values at indexes 0 to 2, read by position in OnBeginSearchLabelItems.
            MyBase.InvokeAsync(Me.onBeginSearchLabelItemsDelegate, New Object() {languageId, searchString, returnMsg}, Me.onEndSearchLabelItemsDelegate, Me.onSearchLabelItemsCompletedDelegate, userState)
        End Sub
    End Class
End Namespace
