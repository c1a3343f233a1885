' Defines the wrapped SOAP message contracts for a document service and a WCF client,
' Isr2DokumentClient, that calls its operations through ClientBase. Each synchronous operation
' comes in two forms: one takes and returns the request and response objects, and one takes plain
' arguments, of which the "return" ones are ByRef. The plain form fills a request object and sends
' it through this client's Isr2Dokument implementation, which forwards to MyBase.Channel. It then
' copies the response's return fields back into the ByRef arguments and returns the result member.
' Async variants accept only the request object and hand back a Task of the response, so their
' callers read the return fields from the response themselves.
Option Strict On
Option Explicit On

Imports System
Imports System.CodeDom.Compiler
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.ServiceModel


Namespace srDocument
    
    ''' <summary>
    ''' Request message for GetDocument. Because IsWrapped is set, the eight body members are
    ''' written inside one GetDocument wrapper element, in the sequence given by each Order value,
    ''' and the service must expect that same sequence and namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetDocument", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class GetDocumentRequest
        
        ''' <summary>
        ''' No Name is given on any body member, so the field name itself becomes the XML element
        ''' name; renaming a field here changes what is sent and would no longer match the service.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public aProdukt_ID As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public Benutzername_or_Kundennummer As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public Passwort As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=3)>  _
        Public Device_ID As String
        
        ''' <summary>
        ''' The return fields travel in the request as well, because the plain client overload
        ''' copies the caller's current ByRef values into them; the service's answers come back in
        ''' the same-named fields of GetDocumentResponse.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=4)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=5)>  _
        Public returnPath As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=6)>  _
        Public returnFilename As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=7)>  _
        Public returnFehler As String
        
        ''' <summary>
        ''' Used by the plain client overloads, which then set the fields one at a time.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Takes the values in the same sequence as the Order numbers 0 to 7 and stores each one
        ''' unchanged; nothing is validated or defaulted here.
        ''' </summary>
        Public Sub New(ByVal aProdukt_ID As String, ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByVal Device_ID As String, ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal returnPath As String, ByVal returnFilename As String, ByVal returnFehler As String)
            MyBase.New
            Me.aProdukt_ID = aProdukt_ID
            Me.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            Me.Passwort = Passwort
            Me.Device_ID = Device_ID
            Me.returnLogIn_Result = returnLogIn_Result
            Me.returnPath = returnPath
            Me.returnFilename = returnFilename
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' Response message for GetDocument: the document result comes first at Order 0, followed by
    ''' four return fields that mirror the last four members of GetDocumentRequest, without the
    ''' product, login and device inputs.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetDocumentResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class GetDocumentResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public GetDocumentResult As SecureServiceToolsSecureReaderDocument
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public returnPath As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=3)>  _
        Public returnFilename As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=4)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal GetDocumentResult As SecureServiceToolsSecureReaderDocument, ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal returnPath As String, ByVal returnFilename As String, ByVal returnFehler As String)
            MyBase.New
            Me.GetDocumentResult = GetDocumentResult
            Me.returnLogIn_Result = returnLogIn_Result
            Me.returnPath = returnPath
            Me.returnFilename = returnFilename
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' Request message for GetDocumentMetaData, shaped like GetDocumentRequest except that its
    ''' first member is named produktId, so the element on the wire is produktId rather than
    ''' aProdukt_ID.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetDocumentMetaData", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class GetDocumentMetaDataRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public produktId As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public Benutzername_or_Kundennummer As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public Passwort As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=3)>  _
        Public Device_ID As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=4)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=5)>  _
        Public returnPath As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=6)>  _
        Public returnFilename As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=7)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal produktId As String, ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByVal Device_ID As String, ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal returnPath As String, ByVal returnFilename As String, ByVal returnFehler As String)
            MyBase.New
            Me.produktId = produktId
            Me.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            Me.Passwort = Passwort
            Me.Device_ID = Device_ID
            Me.returnLogIn_Result = returnLogIn_Result
            Me.returnPath = returnPath
            Me.returnFilename = returnFilename
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' Response for GetDocumentMetaData; its result member has the same
    ''' SecureServiceToolsSecureReaderDocument type that GetDocument returns, so both operations
    ''' hand back the same document object type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetDocumentMetaDataResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class GetDocumentMetaDataResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public GetDocumentMetaDataResult As SecureServiceToolsSecureReaderDocument
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public returnPath As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=3)>  _
        Public returnFilename As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=4)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal GetDocumentMetaDataResult As SecureServiceToolsSecureReaderDocument, ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal returnPath As String, ByVal returnFilename As String, ByVal returnFehler As String)
            MyBase.New
            Me.GetDocumentMetaDataResult = GetDocumentMetaDataResult
            Me.returnLogIn_Result = returnLogIn_Result
            Me.returnPath = returnPath
            Me.returnFilename = returnFilename
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' Request for GetProductInfos: it carries no input besides returnMsg, which the client seeds
    ''' from the caller's ByRef argument.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetProductInfos", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class GetProductInfosRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public returnMsg As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal returnMsg As String)
            MyBase.New
            Me.returnMsg = returnMsg
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetProductInfosResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class GetProductInfosResponse
        
        ''' <summary>
        ''' The product list is returned as a List(Of ProductInfo), with returnMsg after it at Order
        ''' 1.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public GetProductInfosResult As System.Collections.Generic.List(Of ProductInfo)
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public returnMsg As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal GetProductInfosResult As System.Collections.Generic.List(Of ProductInfo), ByVal returnMsg As String)
            MyBase.New
            Me.GetProductInfosResult = GetProductInfosResult
            Me.returnMsg = returnMsg
        End Sub
    End Class
    
    ''' <summary>
    ''' Client proxy for the Isr2Dokument contract. ClientBase supplies the channel that every
    ''' contract method forwards to. As with any ClientBase, the instance should be closed when no
    ''' longer needed, or aborted after a communication fault.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class Isr2DokumentClient
        Inherits System.ServiceModel.ClientBase(Of Isr2Dokument)
        Implements Isr2Dokument
        
        ''' <summary>
        ''' Uses the default endpoint configuration for Isr2Dokument from the application
        ''' configuration.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' endpointConfigurationName picks a named endpoint entry from configuration; the
        ''' two-argument overloads below keep that entry's binding but send to remoteAddress
        ''' instead.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Needs no configuration entry, because the caller supplies the binding and address
        ''' directly.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Calls the service's ECHO operation, which takes no arguments, and returns the Date it
        ''' replies with.
        ''' </summary>
        Public Function ECHO() As Date Implements Isr2Dokument.ECHO
            Return MyBase.Channel.ECHO
        End Function
        
        ''' <summary>
        ''' Returns the channel's Task directly; the Date is available once the Task completes.
        ''' </summary>
        Public Function ECHOAsync() As System.Threading.Tasks.Task(Of Date) Implements Isr2Dokument.ECHOAsync
            Return MyBase.Channel.ECHOAsync
        End Function
        
        ''' <summary>
        ''' Marked Advanced so editors may hide this request-object form and offer the
        ''' plain-argument overload below. It is also the Isr2Dokument implementation that the plain
        ''' overload reaches through its interface cast.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function GetDocumentBeschreibung(ByVal request As GetDocumentBeschreibungRequest) As GetDocumentBeschreibungResponse Implements Isr2Dokument.GetDocumentBeschreibung
            Return MyBase.Channel.GetDocumentBeschreibung(request)
        End Function
        
        ''' <summary>
        ''' Copies returnMsg into the request, calls the operation, then overwrites returnMsg with
        ''' the service's value. For example, a caller passing an empty string gets whatever message
        ''' the response carries, and the description text is the return value.
        ''' </summary>
        Public Function GetDocumentBeschreibung(ByVal productId As String, ByRef returnMsg As String) As String
            Dim inValue As GetDocumentBeschreibungRequest = New GetDocumentBeschreibungRequest()
            inValue.productId = productId
            inValue.returnMsg = returnMsg
            ' The call goes through the Isr2Dokument interface rather than a direct method name,
            ' so the same pattern works where the implementing method has a different name, as
            ' with GetDocumentsList and GetProductInfos.
            Dim retVal As GetDocumentBeschreibungResponse = CType(Me,Isr2Dokument).GetDocumentBeschreibung(inValue)
            returnMsg = retVal.returnMsg
            Return retVal.GetDocumentBeschreibungResult
        End Function
        
        ''' <summary>
        ''' Unlike the plain overload, no ByRef copying happens here: the caller awaits the Task and
        ''' reads returnMsg from the GetDocumentBeschreibungResponse directly.
        ''' </summary>
        Public Function GetDocumentBeschreibungAsync(ByVal request As GetDocumentBeschreibungRequest) As System.Threading.Tasks.Task(Of GetDocumentBeschreibungResponse) Implements Isr2Dokument.GetDocumentBeschreibungAsync
            Return MyBase.Channel.GetDocumentBeschreibungAsync(request)
        End Function
        
        ''' <summary>
        ''' Implements Isr2Dokument.GetDocumentsList under a different name, so this request-object
        ''' form is reached either by that name or through the interface. The public
        ''' GetDocumentsList name belongs to the plain overload below.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function srDocument_Isr2Dokument_GetDocumentsList(ByVal request As GetDocumentsListRequest) As GetDocumentsListResponse Implements Isr2Dokument.GetDocumentsList
            Return MyBase.Channel.GetDocumentsList(request)
        End Function
        
        ''' <summary>
        ''' Sends only returnFehler, then replaces it with the service's value and returns the list
        ''' of attachment document infos exactly as the response deserialized it.
        ''' </summary>
        Public Function GetDocumentsList(ByRef returnFehler As String) As System.Collections.Generic.List(Of ProduktToolsAttachementDocumentInfo)
            Dim inValue As GetDocumentsListRequest = New GetDocumentsListRequest()
            inValue.returnFehler = returnFehler
            Dim retVal As GetDocumentsListResponse = CType(Me,Isr2Dokument).GetDocumentsList(inValue)
            returnFehler = retVal.returnFehler
            Return retVal.GetDocumentsListResult
        End Function
        
        Public Function GetDocumentsListAsync(ByVal request As GetDocumentsListRequest) As System.Threading.Tasks.Task(Of GetDocumentsListResponse) Implements Isr2Dokument.GetDocumentsListAsync
            Return MyBase.Channel.GetDocumentsListAsync(request)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function GetDocumentThumbnailByte(ByVal request As GetDocumentThumbnailByteRequest) As GetDocumentThumbnailByteResponse Implements Isr2Dokument.GetDocumentThumbnailByte
            Return MyBase.Channel.GetDocumentThumbnailByte(request)
        End Function
        
        ''' <summary>
        ''' Width and height are passed through to the service unchanged, with no range check on
        ''' this side. The thumbnail comes back as a byte array, and returnMsg is overwritten with
        ''' the service's message.
        ''' </summary>
        Public Function GetDocumentThumbnailByte(ByVal productId As String, ByVal downsizeToWidth As Integer, ByVal downsizeToheight As Integer, ByRef returnMsg As String) As Byte()
            Dim inValue As GetDocumentThumbnailByteRequest = New GetDocumentThumbnailByteRequest()
            inValue.productId = productId
            inValue.downsizeToWidth = downsizeToWidth
            inValue.downsizeToheight = downsizeToheight
            inValue.returnMsg = returnMsg
            Dim retVal As GetDocumentThumbnailByteResponse = CType(Me,Isr2Dokument).GetDocumentThumbnailByte(inValue)
            returnMsg = retVal.returnMsg
            Return retVal.GetDocumentThumbnailByteResult
        End Function
        
        ''' <summary>
        ''' The completed response holds both the thumbnail bytes and returnMsg; nothing is copied
        ''' to caller variables.
        ''' </summary>
        Public Function GetDocumentThumbnailByteAsync(ByVal request As GetDocumentThumbnailByteRequest) As System.Threading.Tasks.Task(Of GetDocumentThumbnailByteResponse) Implements Isr2Dokument.GetDocumentThumbnailByteAsync
            Return MyBase.Channel.GetDocumentThumbnailByteAsync(request)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function GetCryptedDocumentAsByte(ByVal request As GetCryptedDocumentAsByteRequest) As GetCryptedDocumentAsByteResponse Implements Isr2Dokument.GetCryptedDocumentAsByte
            Return MyBase.Channel.GetCryptedDocumentAsByte(request)
        End Function
        
        ''' <summary>
        ''' Broadest overload. Four inputs identify the product, the user or customer number, the
        ''' password and the device, and ten ByRef values are copied into the request. All ten are
        ''' then overwritten from the response, so after the call the caller's variables hold the
        ''' service's values even where the caller passed something else.
        ''' </summary>
        Public Function GetCryptedDocumentAsByte(ByVal produktId As String, ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByVal Device_ID As String, ByRef returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByRef returnAnhaengeCount As Integer, ByRef returnMD5 As String, ByRef returnSrdPath As String, ByRef returnSrdFilename As String, ByRef returnFileSize As Long, ByRef returnFilenameGenerated As String, ByRef returnFilenames As System.Collections.Generic.List(Of Object), ByRef returnIsErsatzfile As Boolean, ByRef returnFehler As String) As Byte()
            Dim inValue As GetCryptedDocumentAsByteRequest = New GetCryptedDocumentAsByteRequest()
            inValue.produktId = produktId
            inValue.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            inValue.Passwort = Passwort
            inValue.Device_ID = Device_ID
            inValue.returnLogIn_Result = returnLogIn_Result
            inValue.returnAnhaengeCount = returnAnhaengeCount
            inValue.returnMD5 = returnMD5
            inValue.returnSrdPath = returnSrdPath
            inValue.returnSrdFilename = returnSrdFilename
            inValue.returnFileSize = returnFileSize
            inValue.returnFilenameGenerated = returnFilenameGenerated
            ' returnFilenames is replaced by the response's list reference at the end, not filled
            ' in place. A list the caller passed in is therefore not updated and is no longer the
            ' object the caller's variable points to.
            inValue.returnFilenames = returnFilenames
            inValue.returnIsErsatzfile = returnIsErsatzfile
            inValue.returnFehler = returnFehler
            ' If this call throws, the ByRef copying below never runs and the caller's arguments
            ' keep the values they passed in.
            Dim retVal As GetCryptedDocumentAsByteResponse = CType(Me,Isr2Dokument).GetCryptedDocumentAsByte(inValue)
            returnLogIn_Result = retVal.returnLogIn_Result
            returnAnhaengeCount = retVal.returnAnhaengeCount
            returnMD5 = retVal.returnMD5
            returnSrdPath = retVal.returnSrdPath
            returnSrdFilename = retVal.returnSrdFilename
            returnFileSize = retVal.returnFileSize
            returnFilenameGenerated = retVal.returnFilenameGenerated
            returnFilenames = retVal.returnFilenames
            returnIsErsatzfile = retVal.returnIsErsatzfile
            returnFehler = retVal.returnFehler
            Return retVal.GetCryptedDocumentAsByteResult
        End Function
        
        ''' <summary>
        ''' The Task completes with the full response, whose ten return fields and byte result the
        ''' caller must read; no caller variables are touched.
        ''' </summary>
        Public Function GetCryptedDocumentAsByteAsync(ByVal request As GetCryptedDocumentAsByteRequest) As System.Threading.Tasks.Task(Of GetCryptedDocumentAsByteResponse) Implements Isr2Dokument.GetCryptedDocumentAsByteAsync
            Return MyBase.Channel.GetCryptedDocumentAsByteAsync(request)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function GetDocumentByte(ByVal request As GetDocumentByteRequest) As GetDocumentByteResponse Implements Isr2Dokument.GetDocumentByte
            Return MyBase.Channel.GetDocumentByte(request)
        End Function
        
        ''' <summary>
        ''' Same inputs and return fields as GetDocument, but the document comes back as a raw byte
        ''' array instead of a SecureServiceToolsSecureReaderDocument.
        ''' </summary>
        Public Function GetDocumentByte(ByVal aProdukt_ID As String, ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByVal Device_ID As String, ByRef returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByRef returnPath As String, ByRef returnFilename As String, ByRef returnFehler As String) As Byte()
            Dim inValue As GetDocumentByteRequest = New GetDocumentByteRequest()
            inValue.aProdukt_ID = aProdukt_ID
            inValue.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            inValue.Passwort = Passwort
            inValue.Device_ID = Device_ID
            inValue.returnLogIn_Result = returnLogIn_Result
            inValue.returnPath = returnPath
            inValue.returnFilename = returnFilename
            inValue.returnFehler = returnFehler
            Dim retVal As GetDocumentByteResponse = CType(Me,Isr2Dokument).GetDocumentByte(inValue)
            returnLogIn_Result = retVal.returnLogIn_Result
            returnPath = retVal.returnPath
            returnFilename = retVal.returnFilename
            returnFehler = retVal.returnFehler
            Return retVal.GetDocumentByteResult
        End Function
        
        Public Function GetDocumentByteAsync(ByVal request As GetDocumentByteRequest) As System.Threading.Tasks.Task(Of GetDocumentByteResponse) Implements Isr2Dokument.GetDocumentByteAsync
            Return MyBase.Channel.GetDocumentByteAsync(request)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function GetDocument(ByVal request As GetDocumentRequest) As GetDocumentResponse Implements Isr2Dokument.GetDocument
            Return MyBase.Channel.GetDocument(request)
        End Function
        
        ''' <summary>
        ''' Fills all eight request members, then copies the login result, path, filename and error
        ''' text back to the caller before returning the document object from GetDocumentResult.
        ''' </summary>
        Public Function GetDocument(ByVal aProdukt_ID As String, ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByVal Device_ID As String, ByRef returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByRef returnPath As String, ByRef returnFilename As String, ByRef returnFehler As String) As SecureServiceToolsSecureReaderDocument
            Dim inValue As GetDocumentRequest = New GetDocumentRequest()
            inValue.aProdukt_ID = aProdukt_ID
            inValue.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            inValue.Passwort = Passwort
            inValue.Device_ID = Device_ID
            inValue.returnLogIn_Result = returnLogIn_Result
            inValue.returnPath = returnPath
            inValue.returnFilename = returnFilename
            inValue.returnFehler = returnFehler
            ' As in every plain overload, the response values are copied only after this call
            ' returns, so a failed call leaves the four ByRef arguments as they were.
            Dim retVal As GetDocumentResponse = CType(Me,Isr2Dokument).GetDocument(inValue)
            returnLogIn_Result = retVal.returnLogIn_Result
            returnPath = retVal.returnPath
            returnFilename = retVal.returnFilename
            returnFehler = retVal.returnFehler
            Return retVal.GetDocumentResult
        End Function
        
        Public Function GetDocumentAsync(ByVal request As GetDocumentRequest) As System.Threading.Tasks.Task(Of GetDocumentResponse) Implements Isr2Dokument.GetDocumentAsync
            Return MyBase.Channel.GetDocumentAsync(request)
        End Function
        
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function GetDocumentMetaData(ByVal request As GetDocumentMetaDataRequest) As GetDocumentMetaDataResponse Implements Isr2Dokument.GetDocumentMetaData
            Return MyBase.Channel.GetDocumentMetaData(request)
        End Function
        
        ''' <summary>
        ''' Same flow as GetDocument, except that the product identifier is sent as produktId and
        ''' the result is taken from GetDocumentMetaDataResult.
        ''' </summary>
        Public Function GetDocumentMetaData(ByVal produktId As String, ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByVal Device_ID As String, ByRef returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByRef returnPath As String, ByRef returnFilename As String, ByRef returnFehler As String) As SecureServiceToolsSecureReaderDocument
            Dim inValue As GetDocumentMetaDataRequest = New GetDocumentMetaDataRequest()
            inValue.produktId = produktId
            inValue.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            inValue.Passwort = Passwort
            inValue.Device_ID = Device_ID
            inValue.returnLogIn_Result = returnLogIn_Result
            inValue.returnPath = returnPath
            inValue.returnFilename = returnFilename
            inValue.returnFehler = returnFehler
            Dim retVal As GetDocumentMetaDataResponse = CType(Me,Isr2Dokument).GetDocumentMetaData(inValue)
            returnLogIn_Result = retVal.returnLogIn_Result
            returnPath = retVal.returnPath
            returnFilename = retVal.returnFilename
            returnFehler = retVal.returnFehler
            Return retVal.GetDocumentMetaDataResult
        End Function
        
        Public Function GetDocumentMetaDataAsync(ByVal request As GetDocumentMetaDataRequest) As System.Threading.Tasks.Task(Of GetDocumentMetaDataResponse) Implements Isr2Dokument.GetDocumentMetaDataAsync
            Return MyBase.Channel.GetDocumentMetaDataAsync(request)
        End Function
        
        ''' <summary>
        ''' Like the GetDocumentsList member, this implementation of Isr2Dokument.GetProductInfos
        ''' carries a different name, leaving GetProductInfos for the plain overload that calls it
        ''' through the interface.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function srDocument_Isr2Dokument_GetProductInfos(ByVal request As GetProductInfosRequest) As GetProductInfosResponse Implements Isr2Dokument.GetProductInfos
            Return MyBase.Channel.GetProductInfos(request)
        End Function
        
        ''' <summary>
        ''' Seeds returnMsg from the ByRef argument, writes the service's value back into it, and
        ''' returns the product list from the response.
        ''' </summary>
        Public Function GetProductInfos(ByRef returnMsg As String) As System.Collections.Generic.List(Of ProductInfo)
            Dim inValue As GetProductInfosRequest = New GetProductInfosRequest()
            inValue.returnMsg = returnMsg
            Dim retVal As GetProductInfosResponse = CType(Me,Isr2Dokument).GetProductInfos(inValue)
            returnMsg = retVal.returnMsg
            Return retVal.GetProductInfosResult
        End Function
        
        ''' <summary>
        ''' Returns the Task from the channel unchanged; the product list and returnMsg are both
        ''' read from the completed GetProductInfosResponse.
        ''' </summary>
        Public Function GetProductInfosAsync(ByVal request As GetProductInfosRequest) As System.Threading.Tasks.Task(Of GetProductInfosResponse) Implements Isr2Dokument.GetProductInfosAsync
            Return MyBase.Channel.GetProductInfosAsync(request)
        End Function
    End Class
End Namespace
