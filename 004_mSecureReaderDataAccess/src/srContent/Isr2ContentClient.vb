' Gives callers three ways to invoke each operation of the Isr2Content service contract over a WCF
' channel: a blocking call, a Begin/End pair built on IAsyncResult, and an event-based XxxAsync
' method that later raises an XxxCompleted event. The blocking calls forward to
' ClientBase.Channel. Most Begin/End pairs do too, but the GetObjectGroupsTree pair wraps the
' blocking channel call through SyncOperation instead. For the event-based form, XxxAsync packs
' its arguments into an object array and hands ClientBase.InvokeAsync three cached delegates:
' OnBeginXxx unpacks the array and calls BeginXxx, OnEndXxx calls EndXxx and packs the out text
' and result into an array, and OnXxxCompleted wraps that array in typed event args and raises the
' event. Every operation except ECHO also reports a status text through a returnMsg parameter.
Imports System.ServiceModel

Namespace srContent
    
    ''' <summary>
    ''' Callers can use this proxy through the Isr2Content interface, or through the XxxAsync
    ''' methods and XxxCompleted events, which carry no Implements clause. Its own state is only the
    ''' lazily built delegate fields and the event handler lists; ClientBase owns the channel and
    ''' its lifetime.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class Isr2ContentClient
        Inherits System.ServiceModel.ClientBase(Of mSecureReaderDataAccess.srContent.Isr2Content)
        Implements mSecureReaderDataAccess.srContent.Isr2Content
        
        ''' <summary>
        ''' Uses the default client endpoint that the application configuration declares for this
        ''' contract.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Takes both binding and address from the named endpoint element in configuration.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Takes the binding from the named configuration endpoint but replaces its address with
        ''' this URI string.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Same as the string overload, but an EndpointAddress object can also carry identity and
        ''' headers along with the URI.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Needs no configuration at all, because the binding and the address are both supplied in
        ''' code.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Each operation owns three fields: the begin adapter and the end adapter handed to
        ''' InvokeAsync, and the callback that raises its completed event. All three stay Nothing
        ''' until the first XxxAsync call for that operation assigns them, and that instance then
        ''' reuses them on every later call.
        ''' </summary>
        Private onBeginECHODelegate As System.ServiceModel.ClientBase(Of mSecureReaderDataAccess.srContent.Isr2Content).BeginOperationDelegate
        
        Private onEndECHODelegate As System.ServiceModel.ClientBase(Of mSecureReaderDataAccess.srContent.Isr2Content).EndOperationDelegate
        
        Private onECHOCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Adapter trio for GetContentSimpleByLanguage, filled in by
        ''' GetContentSimpleByLanguageAsync.
        ''' </summary>
        Private onBeginGetContentSimpleByLanguageDelegate As System.ServiceModel.ClientBase(Of mSecureReaderDataAccess.srContent.Isr2Content).BeginOperationDelegate
        
        Private onEndGetContentSimpleByLanguageDelegate As System.ServiceModel.ClientBase(Of mSecureReaderDataAccess.srContent.Isr2Content).EndOperationDelegate
        
        Private onGetContentSimpleByLanguageCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Adapter trio for GetContentSimple, filled in by GetContentSimpleAsync.
        ''' </summary>
        Private onBeginGetContentSimpleDelegate As System.ServiceModel.ClientBase(Of mSecureReaderDataAccess.srContent.Isr2Content).BeginOperationDelegate
        
        Private onEndGetContentSimpleDelegate As System.ServiceModel.ClientBase(Of mSecureReaderDataAccess.srContent.Isr2Content).EndOperationDelegate
        
        Private onGetContentSimpleCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Adapter trio for GetObjectGroupsTree, filled in by GetObjectGroupsTreeAsync.
        ''' </summary>
        Private onBeginGetObjectGroupsTreeDelegate As System.ServiceModel.ClientBase(Of mSecureReaderDataAccess.srContent.Isr2Content).BeginOperationDelegate
        
        Private onEndGetObjectGroupsTreeDelegate As System.ServiceModel.ClientBase(Of mSecureReaderDataAccess.srContent.Isr2Content).EndOperationDelegate
        
        Private onGetObjectGroupsTreeCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Adapter trio for GetContent, filled in by GetContentAsync.
        ''' </summary>
        Private onBeginGetContentDelegate As System.ServiceModel.ClientBase(Of mSecureReaderDataAccess.srContent.Isr2Content).BeginOperationDelegate
        
        Private onEndGetContentDelegate As System.ServiceModel.ClientBase(Of mSecureReaderDataAccess.srContent.Isr2Content).EndOperationDelegate
        
        Private onGetContentCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Adapter trio for GetContentByLanguage, filled in by GetContentByLanguageAsync.
        ''' </summary>
        Private onBeginGetContentByLanguageDelegate As System.ServiceModel.ClientBase(Of mSecureReaderDataAccess.srContent.Isr2Content).BeginOperationDelegate
        
        Private onEndGetContentByLanguageDelegate As System.ServiceModel.ClientBase(Of mSecureReaderDataAccess.srContent.Isr2Content).EndOperationDelegate
        
        Private onGetContentByLanguageCompletedDelegate As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' Each of these events is raised once per matching XxxAsync call, whether the call
        ''' succeeded, failed or was cancelled. Its args receive the raw results array from
        ''' InvokeAsync together with the error, the cancel flag and the caller's user state.
        ''' </summary>
        Public Event ECHOCompleted As System.EventHandler(Of ECHOCompletedEventArgs)
        
        Public Event GetContentSimpleByLanguageCompleted As System.EventHandler(Of GetContentSimpleByLanguageCompletedEventArgs)
        
        Public Event GetContentSimpleCompleted As System.EventHandler(Of GetContentSimpleCompletedEventArgs)
        
        Public Event GetObjectGroupsTreeCompleted As System.EventHandler(Of GetObjectGroupsTreeCompletedEventArgs)
        
        Public Event GetContentCompleted As System.EventHandler(Of GetContentCompletedEventArgs)
        
        Public Event GetContentByLanguageCompleted As System.EventHandler(Of GetContentByLanguageCompletedEventArgs)
        
        ''' <summary>
        ''' Blocking round trip with no inputs that returns the Date sent by the service. Faults and
        ''' communication failures surface as exceptions from the channel.
        ''' </summary>
        Public Function ECHO() As Date Implements mSecureReaderDataAccess.srContent.Isr2Content.ECHO
            Return MyBase.Channel.ECHO
        End Function
        
        ''' <summary>
        ''' Forwards to the channel's own asynchronous contract method. To obtain the Date or the
        ''' exception, call EndECHO with the IAsyncResult that this method returned.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginECHO(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements mSecureReaderDataAccess.srContent.Isr2Content.BeginECHO
            Return MyBase.Channel.BeginECHO(callback, asyncState)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndECHO(ByVal result As System.IAsyncResult) As Date Implements mSecureReaderDataAccess.srContent.Isr2Content.EndECHO
            Return MyBase.Channel.EndECHO(result)
        End Function
        
        ''' <summary>
        ''' Matches the BeginOperationDelegate shape. ECHO has no inputs, so inValues is never read
        ''' here.
        ''' </summary>
        Private Function OnBeginECHO(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginECHO(callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Boxes the single Date into a one-element array, which InvokeAsync later passes as
        ''' Results to OnECHOCompleted.
        ''' </summary>
        Private Function OnEndECHO(ByVal result As System.IAsyncResult) As Object()
            Dim retVal As Date = Me.EndECHO(result)
            Return New Object() {retVal}
        End Function
        
        Private Sub OnECHOCompleted(ByVal state As Object)
            ' ECHOCompletedEvent is the backing field that VB generates for the event. When nobody
            ' has subscribed, this check skips the cast and the allocation, and the call's
            ' outcome, including any error, is discarded.
            If (Not (Me.ECHOCompletedEvent) Is Nothing) Then
                ' state is the InvokeAsyncCompletedEventArgs that ClientBase posts once the end
                ' adapter has run. If EndECHO threw, Error carries the exception and Results is
                ' not filled.
                Dim e As System.ServiceModel.ClientBase(Of mSecureReaderDataAccess.srContent.Isr2Content).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of mSecureReaderDataAccess.srContent.Isr2Content).InvokeAsyncCompletedEventArgs)
                RaiseEvent ECHOCompleted(Me, New ECHOCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Passes Nothing as the user state, so handlers cannot use UserState to tell apart
        ''' overlapping ECHOAsync calls.
        ''' </summary>
        Public Overloads Sub ECHOAsync()
            Me.ECHOAsync(Nothing)
        End Sub
        
        ''' <summary>
        ''' Returns at once. ECHOCompleted is raised later through the asynchronous operation that
        ''' InvokeAsync creates, which posts to the synchronization context captured at the time of
        ''' this call.
        ''' </summary>
        Public Overloads Sub ECHOAsync(ByVal userState As Object)
            ' The adapters are built only on first use, so repeated calls do not allocate new
            ' delegates.
            If (Me.onBeginECHODelegate Is Nothing) Then
                Me.onBeginECHODelegate = AddressOf Me.OnBeginECHO
            End If
            If (Me.onEndECHODelegate Is Nothing) Then
                Me.onEndECHODelegate = AddressOf Me.OnEndECHO
            End If
            If (Me.onECHOCompletedDelegate Is Nothing) Then
                Me.onECHOCompletedDelegate = AddressOf Me.OnECHOCompleted
            End If
            ' inValues is Nothing here because ECHO takes no arguments and OnBeginECHO ignores
            ' that parameter.
            MyBase.InvokeAsync(Me.onBeginECHODelegate, Nothing, Me.onEndECHODelegate, Me.onECHOCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Blocking call that sends returnMsg to the service and, when the call returns, overwrites
        ''' the caller's variable with the text the service sent back.
        ''' </summary>
        Public Function GetContentSimpleByLanguage(ByVal type As BereicheContentType, ByVal key As String, ByVal languageIdOrIsoCode As String, ByRef returnMsg As String) As System.Collections.Generic.List(Of ContentSimple) Implements mSecureReaderDataAccess.srContent.Isr2Content.GetContentSimpleByLanguage
            Return MyBase.Channel.GetContentSimpleByLanguage(type, key, languageIdOrIsoCode, returnMsg)
        End Function
        
        ''' <summary>
        ''' In this Begin/End pattern, returnMsg on Begin only supplies the outgoing value. The text
        ''' the service returns is obtained only from returnMsg on EndGetContentSimpleByLanguage.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginGetContentSimpleByLanguage(ByVal type As BereicheContentType, ByVal key As String, ByVal languageIdOrIsoCode As String, ByRef returnMsg As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements mSecureReaderDataAccess.srContent.Isr2Content.BeginGetContentSimpleByLanguage
            Return MyBase.Channel.BeginGetContentSimpleByLanguage(type, key, languageIdOrIsoCode, returnMsg, callback, asyncState)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndGetContentSimpleByLanguage(ByRef returnMsg As String, ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of ContentSimple) Implements mSecureReaderDataAccess.srContent.Isr2Content.EndGetContentSimpleByLanguage
            Return MyBase.Channel.EndGetContentSimpleByLanguage(returnMsg, result)
        End Function
        
        ''' <summary>
        ''' The indexes must match the array built in GetContentSimpleByLanguageAsync: 0 is type, 1
        ''' is key, 2 is languageIdOrIsoCode and 3 is returnMsg. If either side is reordered, key
        ''' and language are silently swapped, or a CType cast throws InvalidCastException.
        ''' </summary>
        Private Function OnBeginGetContentSimpleByLanguage(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim type1 As BereicheContentType = CType(inValues(0),BereicheContentType)
            Dim key As String = CType(inValues(1),String)
            Dim languageIdOrIsoCode As String = CType(inValues(2),String)
            Dim returnMsg As String = CType(inValues(3),String)
            Return Me.BeginGetContentSimpleByLanguage(type1, key, languageIdOrIsoCode, returnMsg, callback, asyncState)
        End Function
        
        Private Function OnEndGetContentSimpleByLanguage(ByVal result As System.IAsyncResult) As Object()
            ' GetDefaultValueForInitialization(Of String) yields Nothing. The local only needs a
            ' value before it is passed ByRef, and EndGetContentSimpleByLanguage then overwrites
            ' it with the service's text.
            Dim returnMsg As String = Me.GetDefaultValueForInitialization(Of String)
            Dim retVal As System.Collections.Generic.List(Of ContentSimple) = Me.EndGetContentSimpleByLanguage(returnMsg, result)
            ' The text goes first and the list second. The completed event args receive this array
            ' as Results, so these positions are part of the contract with that type.
            Return New Object() {returnMsg, retVal}
        End Function
        
        Private Sub OnGetContentSimpleByLanguageCompleted(ByVal state As Object)
            ' When no handler is attached, nothing is raised, and any error from the end adapter
            ' is lost.
            If (Not (Me.GetContentSimpleByLanguageCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of mSecureReaderDataAccess.srContent.Isr2Content).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of mSecureReaderDataAccess.srContent.Isr2Content).InvokeAsyncCompletedEventArgs)
                RaiseEvent GetContentSimpleByLanguageCompleted(Me, New GetContentSimpleByLanguageCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' returnMsg is ByVal here. It is only sent as input, and the caller's variable is never
        ''' updated; the returned text arrives in the event args instead.
        ''' </summary>
        Public Overloads Sub GetContentSimpleByLanguageAsync(ByVal type As BereicheContentType, ByVal key As String, ByVal languageIdOrIsoCode As String, ByVal returnMsg As String)
            Me.GetContentSimpleByLanguageAsync(type, key, languageIdOrIsoCode, returnMsg, Nothing)
        End Sub
        
        ''' <summary>
        ''' The four inputs are boxed in a fixed order that OnBeginGetContentSimpleByLanguage reads
        ''' back by position, so change both places together.
        ''' </summary>
        Public Overloads Sub GetContentSimpleByLanguageAsync(ByVal type As BereicheContentType, ByVal key As String, ByVal languageIdOrIsoCode As String, ByVal returnMsg As String, ByVal userState As Object)
            ' The same lazy initialization is used for every operation, and it keeps one set of
            ' delegates per proxy instance.
            If (Me.onBeginGetContentSimpleByLanguageDelegate Is Nothing) Then
                Me.onBeginGetContentSimpleByLanguageDelegate = AddressOf Me.OnBeginGetContentSimpleByLanguage
            End If
            If (Me.onEndGetContentSimpleByLanguageDelegate Is Nothing) Then
                Me.onEndGetContentSimpleByLanguageDelegate = AddressOf Me.OnEndGetContentSimpleByLanguage
            End If
            If (Me.onGetContentSimpleByLanguageCompletedDelegate Is Nothing) Then
                Me.onGetContentSimpleByLanguageCompletedDelegate = AddressOf Me.OnGetContentSimpleByLanguageCompleted
            End If
            MyBase.InvokeAsync(Me.onBeginGetContentSimpleByLanguageDelegate, New Object() {type, key, languageIdOrIsoCode, returnMsg}, Me.onEndGetContentSimpleByLanguageDelegate, Me.onGetContentSimpleByLanguageCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Same shape as GetContentSimpleByLanguage without the language argument. It returns
        ''' ContentSimple items selected by type and key, and the status text comes back in
        ''' returnMsg.
        ''' </summary>
        Public Function GetContentSimple(ByVal type As BereicheContentType, ByVal key As String, ByRef returnMsg As String) As System.Collections.Generic.List(Of ContentSimple) Implements mSecureReaderDataAccess.srContent.Isr2Content.GetContentSimple
            Return MyBase.Channel.GetContentSimple(type, key, returnMsg)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginGetContentSimple(ByVal type As BereicheContentType, ByVal key As String, ByRef returnMsg As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements mSecureReaderDataAccess.srContent.Isr2Content.BeginGetContentSimple
            Return MyBase.Channel.BeginGetContentSimple(type, key, returnMsg, callback, asyncState)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndGetContentSimple(ByRef returnMsg As String, ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of ContentSimple) Implements mSecureReaderDataAccess.srContent.Isr2Content.EndGetContentSimple
            Return MyBase.Channel.EndGetContentSimple(returnMsg, result)
        End Function
        
        ''' <summary>
        ''' The indexes follow GetContentSimpleAsync's array: 0 is type, 1 is key and 2 is
        ''' returnMsg. That is one slot fewer than the by-language variant.
        ''' </summary>
        Private Function OnBeginGetContentSimple(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim type1 As BereicheContentType = CType(inValues(0),BereicheContentType)
            Dim key As String = CType(inValues(1),String)
            Dim returnMsg As String = CType(inValues(2),String)
            Return Me.BeginGetContentSimple(type1, key, returnMsg, callback, asyncState)
        End Function
        
        Private Function OnEndGetContentSimple(ByVal result As System.IAsyncResult) As Object()
            ' Starts as Nothing and is overwritten by the ByRef End call.
            Dim returnMsg As String = Me.GetDefaultValueForInitialization(Of String)
            ' The array order {returnMsg, retVal} matches the other operations that return a
            ' status text.
            Dim retVal As System.Collections.Generic.List(Of ContentSimple) = Me.EndGetContentSimple(returnMsg, result)
            Return New Object() {returnMsg, retVal}
        End Function
        
        Private Sub OnGetContentSimpleCompleted(ByVal state As Object)
            ' Raising is skipped entirely when there are no subscribers.
            If (Not (Me.GetContentSimpleCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of mSecureReaderDataAccess.srContent.Isr2Content).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of mSecureReaderDataAccess.srContent.Isr2Content).InvokeAsyncCompletedEventArgs)
                RaiseEvent GetContentSimpleCompleted(Me, New GetContentSimpleCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Delegates with a Nothing user state, so concurrent calls share the same UserState value.
        ''' </summary>
        Public Overloads Sub GetContentSimpleAsync(ByVal type As BereicheContentType, ByVal key As String, ByVal returnMsg As String)
            Me.GetContentSimpleAsync(type, key, returnMsg, Nothing)
        End Sub
        
        ''' <summary>
        ''' returnMsg travels only as input, and the service's reply text is delivered in
        ''' GetContentSimpleCompletedEventArgs.
        ''' </summary>
        Public Overloads Sub GetContentSimpleAsync(ByVal type As BereicheContentType, ByVal key As String, ByVal returnMsg As String, ByVal userState As Object)
            If (Me.onBeginGetContentSimpleDelegate Is Nothing) Then
                Me.onBeginGetContentSimpleDelegate = AddressOf Me.OnBeginGetContentSimple
            End If
            If (Me.onEndGetContentSimpleDelegate Is Nothing) Then
                Me.onEndGetContentSimpleDelegate = AddressOf Me.OnEndGetContentSimple
            End If
            If (Me.onGetContentSimpleCompletedDelegate Is Nothing) Then
                Me.onGetContentSimpleCompletedDelegate = AddressOf Me.OnGetContentSimpleCompleted
            End If
            ' The array order here defines the indexes that OnBeginGetContentSimple reads.
            MyBase.InvokeAsync(Me.onBeginGetContentSimpleDelegate, New Object() {type, key, returnMsg}, Me.onEndGetContentSimpleDelegate, Me.onGetContentSimpleCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Blocking call that returns the tree items for the given publication code list and
        ''' bereichKeyOrId, with the status text written into returnMsg.
        ''' </summary>
        Public Function GetObjectGroupsTree(ByVal publicationCodes As System.Collections.Generic.List(Of String), ByVal bereichKeyOrId As String, ByRef returnMsg As String) As System.Collections.Generic.List(Of ObjectGroupTreeItem) Implements mSecureReaderDataAccess.srContent.Isr2Content.GetObjectGroupsTree
            Return MyBase.Channel.GetObjectGroupsTree(publicationCodes, bereichKeyOrId, returnMsg)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginGetObjectGroupsTree(ByVal publicationCodes As System.Collections.Generic.List(Of String), ByVal bereichKeyOrId As String, ByRef returnMsg As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements mSecureReaderDataAccess.srContent.Isr2Content.BeginGetObjectGroupsTree
            ' returnMsg is passed as an argument instead of being captured, because VB lambdas
            ' cannot capture ByRef parameters. Inside the lambda, msg is filled by the ByRef call
            ' and then read for the second element. That works because array elements are
            ' evaluated left to right, so the call runs before msg is read.
            Return SyncOperation.Begin(Function(msg) New Object() {Me.Channel.GetObjectGroupsTree(publicationCodes, bereichKeyOrId, msg), msg}, returnMsg, callback, asyncState)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndGetObjectGroupsTree(ByRef returnMsg As String, ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of ObjectGroupTreeItem) Implements mSecureReaderDataAccess.srContent.Isr2Content.EndGetObjectGroupsTree
            ' The type argument List(Of ObjectGroupTreeItem) matches the first element that
            ' Begin's lambda puts in its array.
            Return SyncOperation.End(Of System.Collections.Generic.List(Of ObjectGroupTreeItem))(result, returnMsg)
        End Function
        
        ''' <summary>
        ''' publicationCodes is cast back from Object. Anything other than a List(Of String) in slot
        ''' 0 throws InvalidCastException before any request is sent.
        ''' </summary>
        Private Function OnBeginGetObjectGroupsTree(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim publicationCodes As System.Collections.Generic.List(Of String) = CType(inValues(0),System.Collections.Generic.List(Of String))
            Dim bereichKeyOrId As String = CType(inValues(1),String)
            Dim returnMsg As String = CType(inValues(2),String)
            Return Me.BeginGetObjectGroupsTree(publicationCodes, bereichKeyOrId, returnMsg, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Because this goes through EndGetObjectGroupsTree, the event path also finishes in
        ''' SyncOperation.End rather than on the channel.
        ''' </summary>
        Private Function OnEndGetObjectGroupsTree(ByVal result As System.IAsyncResult) As Object()
            Dim returnMsg As String = Me.GetDefaultValueForInitialization(Of String)
            ' Ordering matches the other operations, with the text at index 0 and the tree at
            ' index 1, for GetObjectGroupsTreeCompletedEventArgs.
            Dim retVal As System.Collections.Generic.List(Of ObjectGroupTreeItem) = Me.EndGetObjectGroupsTree(returnMsg, result)
            Return New Object() {returnMsg, retVal}
        End Function
        
        Private Sub OnGetObjectGroupsTreeCompleted(ByVal state As Object)
            ' The cast and the args are only built when a handler is attached.
            If (Not (Me.GetObjectGroupsTreeCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of mSecureReaderDataAccess.srContent.Isr2Content).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of mSecureReaderDataAccess.srContent.Isr2Content).InvokeAsyncCompletedEventArgs)
                RaiseEvent GetObjectGroupsTreeCompleted(Me, New GetObjectGroupsTreeCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Convenience overload whose user state is Nothing.
        ''' </summary>
        Public Overloads Sub GetObjectGroupsTreeAsync(ByVal publicationCodes As System.Collections.Generic.List(Of String), ByVal bereichKeyOrId As String, ByVal returnMsg As String)
            Me.GetObjectGroupsTreeAsync(publicationCodes, bereichKeyOrId, returnMsg, Nothing)
        End Sub
        
        ''' <summary>
        ''' returnMsg is ByVal, so the status text comes back only through the completed event args.
        ''' </summary>
        Public Overloads Sub GetObjectGroupsTreeAsync(ByVal publicationCodes As System.Collections.Generic.List(Of String), ByVal bereichKeyOrId As String, ByVal returnMsg As String, ByVal userState As Object)
            If (Me.onBeginGetObjectGroupsTreeDelegate Is Nothing) Then
                Me.onBeginGetObjectGroupsTreeDelegate = AddressOf Me.OnBeginGetObjectGroupsTree
            End If
            If (Me.onEndGetObjectGroupsTreeDelegate Is Nothing) Then
                Me.onEndGetObjectGroupsTreeDelegate = AddressOf Me.OnEndGetObjectGroupsTree
            End If
            If (Me.onGetObjectGroupsTreeCompletedDelegate Is Nothing) Then
                Me.onGetObjectGroupsTreeCompletedDelegate = AddressOf Me.OnGetObjectGroupsTreeCompleted
            End If
            ' The array order of publicationCodes, bereichKeyOrId and returnMsg must match the
            ' indexes used in OnBeginGetObjectGroupsTree.
            MyBase.InvokeAsync(Me.onBeginGetObjectGroupsTreeDelegate, New Object() {publicationCodes, bereichKeyOrId, returnMsg}, Me.onEndGetObjectGroupsTreeDelegate, Me.onGetObjectGroupsTreeCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Takes the same type and key inputs as GetContentSimple, but returns full Content items
        ''' instead of ContentSimple ones.
        ''' </summary>
        Public Function GetContent(ByVal type As BereicheContentType, ByVal key As String, ByRef returnMsg As String) As System.Collections.Generic.List(Of Content) Implements mSecureReaderDataAccess.srContent.Isr2Content.GetContent
            Return MyBase.Channel.GetContent(type, key, returnMsg)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginGetContent(ByVal type As BereicheContentType, ByVal key As String, ByRef returnMsg As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements mSecureReaderDataAccess.srContent.Isr2Content.BeginGetContent
            Return MyBase.Channel.BeginGetContent(type, key, returnMsg, callback, asyncState)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndGetContent(ByRef returnMsg As String, ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of Content) Implements mSecureReaderDataAccess.srContent.Isr2Content.EndGetContent
            Return MyBase.Channel.EndGetContent(returnMsg, result)
        End Function
        
        ''' <summary>
        ''' Reads slot 0 as type, slot 1 as key and slot 2 as returnMsg, following GetContentAsync.
        ''' </summary>
        Private Function OnBeginGetContent(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim type1 As BereicheContentType = CType(inValues(0),BereicheContentType)
            Dim key As String = CType(inValues(1),String)
            Dim returnMsg As String = CType(inValues(2),String)
            Return Me.BeginGetContent(type1, key, returnMsg, callback, asyncState)
        End Function
        
        Private Function OnEndGetContent(ByVal result As System.IAsyncResult) As Object()
            ' Starts as Nothing and is filled by the End call.
            Dim returnMsg As String = Me.GetDefaultValueForInitialization(Of String)
            ' Any fault raised here is caught by InvokeAsync and reaches handlers as the Error of
            ' the completed event.
            Dim retVal As System.Collections.Generic.List(Of Content) = Me.EndGetContent(returnMsg, result)
            Return New Object() {returnMsg, retVal}
        End Function
        
        Private Sub OnGetContentCompleted(ByVal state As Object)
            ' Without subscribers, the outcome of GetContentAsync is dropped.
            If (Not (Me.GetContentCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of mSecureReaderDataAccess.srContent.Isr2Content).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of mSecureReaderDataAccess.srContent.Isr2Content).InvokeAsyncCompletedEventArgs)
                RaiseEvent GetContentCompleted(Me, New GetContentCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Overload without user state; it passes Nothing on.
        ''' </summary>
        Public Overloads Sub GetContentAsync(ByVal type As BereicheContentType, ByVal key As String, ByVal returnMsg As String)
            Me.GetContentAsync(type, key, returnMsg, Nothing)
        End Sub
        
        ''' <summary>
        ''' returnMsg is only sent, and the service's text is delivered in
        ''' GetContentCompletedEventArgs.
        ''' </summary>
        Public Overloads Sub GetContentAsync(ByVal type As BereicheContentType, ByVal key As String, ByVal returnMsg As String, ByVal userState As Object)
            If (Me.onBeginGetContentDelegate Is Nothing) Then
                Me.onBeginGetContentDelegate = AddressOf Me.OnBeginGetContent
            End If
            If (Me.onEndGetContentDelegate Is Nothing) Then
                Me.onEndGetContentDelegate = AddressOf Me.OnEndGetContent
            End If
            If (Me.onGetContentCompletedDelegate Is Nothing) Then
                Me.onGetContentCompletedDelegate = AddressOf Me.OnGetContentCompleted
            End If
            ' Three inputs are boxed in the order expected by OnBeginGetContent.
            MyBase.InvokeAsync(Me.onBeginGetContentDelegate, New Object() {type, key, returnMsg}, Me.onEndGetContentDelegate, Me.onGetContentCompletedDelegate, userState)
        End Sub
        
        ''' <summary>
        ''' Full Content items for type and key, restricted by languageIdOrIsoCode. The status text
        ''' is written back into returnMsg.
        ''' </summary>
        Public Function GetContentByLanguage(ByVal type As BereicheContentType, ByVal key As String, ByVal languageIdOrIsoCode As String, ByRef returnMsg As String) As System.Collections.Generic.List(Of Content) Implements mSecureReaderDataAccess.srContent.Isr2Content.GetContentByLanguage
            Return MyBase.Channel.GetContentByLanguage(type, key, languageIdOrIsoCode, returnMsg)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function BeginGetContentByLanguage(ByVal type As BereicheContentType, ByVal key As String, ByVal languageIdOrIsoCode As String, ByRef returnMsg As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult Implements mSecureReaderDataAccess.srContent.Isr2Content.BeginGetContentByLanguage
            Return MyBase.Channel.BeginGetContentByLanguage(type, key, languageIdOrIsoCode, returnMsg, callback, asyncState)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function EndGetContentByLanguage(ByRef returnMsg As String, ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of Content) Implements mSecureReaderDataAccess.srContent.Isr2Content.EndGetContentByLanguage
            Return MyBase.Channel.EndGetContentByLanguage(returnMsg, result)
        End Function
        
        ''' <summary>
        ''' The slots are 0 for type, 1 for key, 2 for languageIdOrIsoCode and 3 for returnMsg. Key
        ''' and language are both strings, so a swapped order would go unnoticed rather than throw.
        ''' </summary>
        Private Function OnBeginGetContentByLanguage(ByVal inValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Dim type1 As BereicheContentType = CType(inValues(0),BereicheContentType)
            Dim key As String = CType(inValues(1),String)
            Dim languageIdOrIsoCode As String = CType(inValues(2),String)
            Dim returnMsg As String = CType(inValues(3),String)
            Return Me.BeginGetContentByLanguage(type1, key, languageIdOrIsoCode, returnMsg, callback, asyncState)
        End Function
        
        Private Function OnEndGetContentByLanguage(ByVal result As System.IAsyncResult) As Object()
            ' Placeholder for the ByRef out value, overwritten by the End call.
            Dim returnMsg As String = Me.GetDefaultValueForInitialization(Of String)
            Dim retVal As System.Collections.Generic.List(Of Content) = Me.EndGetContentByLanguage(returnMsg, result)
            ' The positions of the text and the list must stay as
            ' GetContentByLanguageCompletedEventArgs reads them.
            Return New Object() {returnMsg, retVal}
        End Function
        
        Private Sub OnGetContentByLanguageCompleted(ByVal state As Object)
            ' The raise is skipped when no handler is registered.
            If (Not (Me.GetContentByLanguageCompletedEvent) Is Nothing) Then
                Dim e As System.ServiceModel.ClientBase(Of mSecureReaderDataAccess.srContent.Isr2Content).InvokeAsyncCompletedEventArgs = CType(state,System.ServiceModel.ClientBase(Of mSecureReaderDataAccess.srContent.Isr2Content).InvokeAsyncCompletedEventArgs)
                RaiseEvent GetContentByLanguageCompleted(Me, New GetContentByLanguageCompletedEventArgs(e.Results, e.Error, e.Cancelled, e.UserState))
            End If
        End Sub
        
        ''' <summary>
        ''' Passes Nothing as user state to the full overload.
        ''' </summary>
        Public Overloads Sub GetContentByLanguageAsync(ByVal type As BereicheContentType, ByVal key As String, ByVal languageIdOrIsoCode As String, ByVal returnMsg As String)
            Me.GetContentByLanguageAsync(type, key, languageIdOrIsoCode, returnMsg, Nothing)
        End Sub
        
        ''' <summary>
        ''' returnMsg is ByVal, so the caller's variable never receives the service's text; handlers
        ''' read it from the event args.
        ''' </summary>
        Public Overloads Sub GetContentByLanguageAsync(ByVal type As BereicheContentType, ByVal key As String, ByVal languageIdOrIsoCode As String, ByVal returnMsg As String, ByVal userState As Object)
            If (Me.onBeginGetContentByLanguageDelegate Is Nothing) Then
                Me.onBeginGetContentByLanguageDelegate = AddressOf Me.OnBeginGetContentByLanguage
            End If
            If (Me.onEndGetContentByLanguageDelegate Is Nothing) Then
                Me.onEndGetContentByLanguageDelegate = AddressOf Me.OnEndGetContentByLanguage
            End If
            If (Me.onGetContentByLanguageCompletedDelegate Is Nothing) Then
                Me.onGetContentByLanguageCompletedDelegate = AddressOf Me.OnGetContentByLanguageCompleted
            End If
            ' This is the four-slot array that OnBeginGetContentByLanguage unpacks by index.
            MyBase.InvokeAsync(Me.onBeginGetContentByLanguageDelegate, New Object() {type, key, languageIdOrIsoCode, returnMsg}, Me.onEndGetContentByLanguageDelegate, Me.onGetContentByLanguageCompletedDelegate, userState)
        End Sub
        
    End Class
    
End Namespace
