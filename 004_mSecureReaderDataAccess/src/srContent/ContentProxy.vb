' Declares the client-side WCF contract for the content service and the enum that selects a
' content type. Unlike the other two contracts, its asynchronous calls follow the Begin/End
' pattern. Each operation has a blocking method, a Begin method marked AsyncPattern that starts
' the call and returns an IAsyncResult, and an End method that takes that IAsyncResult and yields
' the result. The content operations return lists of ContentSimple, Content or ObjectGroupTreeItem
' and pass a text back through a ByRef returnMsg argument.
Namespace srContent
    
    ''' <summary>
    ''' Name and Namespace must match the service's data contract, and members travel by name, so
    ''' renaming one breaks the exchange. _undefined is 0, which makes the default value of a fresh
    ''' variable a valid member that can be serialized as is.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="Bereich.eContentType", [Namespace]:="http://schemas.datacontract.org/2004/07/veldeDor.Library.mDM_Data_Access_6_0_DbCon.D" &  _
        "atas")>  _
    Public Enum BereicheContentType
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        _undefined = 0
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        PresetActive = 1
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Banner = 2
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        Content = 3
    End Enum
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute(ConfigurationName:="srContent.Isr2Content")>  _
    Public Interface Isr2Content
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Content/ECHO", ReplyAction:="http://tempuri.org/Isr2Content/ECHOResponse")>  _
        Function ECHO() As Date
        
        ''' <summary>
        ''' AsyncPattern:=true marks this as the starting half of ECHO. WCF finds the finishing half
        ''' by the End prefix and the same base name, which is why EndECHO carries no attribute. The
        ''' trailing callback and asyncState parameters must stay last.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Content/ECHO", ReplyAction:="http://tempuri.org/Isr2Content/ECHOResponse", AsyncPattern:=true)>  _
        Function BeginECHO(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' Pass the IAsyncResult returned by BeginECHO. Called before the reply has arrived, this
        ''' blocks until it does, and it rethrows any fault or communication error of the call. Each
        ''' Begin call needs exactly one matching End call.
        ''' </summary>
        Function EndECHO(ByVal result As System.IAsyncResult) As Date
        
        ''' <summary>
        ''' returnMsg is ByRef with no Out attribute, so its value is sent with the request and
        ''' overwritten by the value in the reply. Pass a variable to receive the returned text;
        ''' with a literal, the reply value is discarded.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Content/GetContentSimpleByLanguage", ReplyAction:="http://tempuri.org/Isr2Content/GetContentSimpleByLanguageResponse")>  _
        Function GetContentSimpleByLanguage(ByVal type As BereicheContentType, ByVal key As String, ByVal languageIdOrIsoCode As String, ByRef returnMsg As String) As System.Collections.Generic.List(Of mSecureReaderDataAccess.srContent.ContentSimple)
        
        ''' <summary>
        ''' In the Begin form, returnMsg only supplies the outgoing value. The text from the reply
        ''' arrives through the ByRef returnMsg of EndGetContentSimpleByLanguage, so read it after
        ''' End returns, not after Begin.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Content/GetContentSimpleByLanguage", ReplyAction:="http://tempuri.org/Isr2Content/GetContentSimpleByLanguageResponse", AsyncPattern:=true)>  _
        Function BeginGetContentSimpleByLanguage(ByVal type As BereicheContentType, ByVal key As String, ByVal languageIdOrIsoCode As String, ByRef returnMsg As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        Function EndGetContentSimpleByLanguage(ByRef returnMsg As String, ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of mSecureReaderDataAccess.srContent.ContentSimple)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Content/GetContentSimple", ReplyAction:="http://tempuri.org/Isr2Content/GetContentSimpleResponse")>  _
        Function GetContentSimple(ByVal type As BereicheContentType, ByVal key As String, ByRef returnMsg As String) As System.Collections.Generic.List(Of mSecureReaderDataAccess.srContent.ContentSimple)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Content/GetContentSimple", ReplyAction:="http://tempuri.org/Isr2Content/GetContentSimpleResponse", AsyncPattern:=true)>  _
        Function BeginGetContentSimple(ByVal type As BereicheContentType, ByVal key As String, ByRef returnMsg As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        Function EndGetContentSimple(ByRef returnMsg As String, ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of mSecureReaderDataAccess.srContent.ContentSimple)
        
        ''' <summary>
        ''' publicationCodes travels as a list of strings and bereichKeyOrId as a single string. The
        ''' result is a List(Of ObjectGroupTreeItem), and how any tree structure is represented is
        ''' determined by that class.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Content/GetObjectGroupsTree", ReplyAction:="http://tempuri.org/Isr2Content/GetObjectGroupsTreeResponse")>  _
        Function GetObjectGroupsTree(ByVal publicationCodes As System.Collections.Generic.List(Of String), ByVal bereichKeyOrId As String, ByRef returnMsg As String) As System.Collections.Generic.List(Of mSecureReaderDataAccess.srContent.ObjectGroupTreeItem)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Content/GetObjectGroupsTree", ReplyAction:="http://tempuri.org/Isr2Content/GetObjectGroupsTreeResponse", AsyncPattern:=true)>  _
        Function BeginGetObjectGroupsTree(ByVal publicationCodes As System.Collections.Generic.List(Of String), ByVal bereichKeyOrId As String, ByRef returnMsg As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        Function EndGetObjectGroupsTree(ByRef returnMsg As String, ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of mSecureReaderDataAccess.srContent.ObjectGroupTreeItem)
        
        ''' <summary>
        ''' GetContent and GetContentByLanguage return the full Content type, while the two
        ''' operations ending in Simple return ContentSimple. The ByLanguage variants differ only by
        ''' the extra languageIdOrIsoCode string sent before returnMsg.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Content/GetContent", ReplyAction:="http://tempuri.org/Isr2Content/GetContentResponse")>  _
        Function GetContent(ByVal type As BereicheContentType, ByVal key As String, ByRef returnMsg As String) As System.Collections.Generic.List(Of mSecureReaderDataAccess.srContent.Content)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Content/GetContent", ReplyAction:="http://tempuri.org/Isr2Content/GetContentResponse", AsyncPattern:=true)>  _
        Function BeginGetContent(ByVal type As BereicheContentType, ByVal key As String, ByRef returnMsg As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        Function EndGetContent(ByRef returnMsg As String, ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of mSecureReaderDataAccess.srContent.Content)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Content/GetContentByLanguage", ReplyAction:="http://tempuri.org/Isr2Content/GetContentByLanguageResponse")>  _
        Function GetContentByLanguage(ByVal type As BereicheContentType, ByVal key As String, ByVal languageIdOrIsoCode As String, ByRef returnMsg As String) As System.Collections.Generic.List(Of mSecureReaderDataAccess.srContent.Content)
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://tempuri.org/Isr2Content/GetContentByLanguage", ReplyAction:="http://tempuri.org/Isr2Content/GetContentByLanguageResponse", AsyncPattern:=true)>  _
        Function BeginGetContentByLanguage(ByVal type As BereicheContentType, ByVal key As String, ByVal languageIdOrIsoCode As String, ByRef returnMsg As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        
        ''' <summary>
        ''' As with every End method here, call it once for each BeginGetContentByLanguage call,
        ''' passing that call's IAsyncResult. Both the list and returnMsg become available only when
        ''' this returns.
        ''' </summary>
        Function EndGetContentByLanguage(ByRef returnMsg As String, ByVal result As System.IAsyncResult) As System.Collections.Generic.List(Of mSecureReaderDataAccess.srContent.Content)
        
    End Interface
    
End Namespace
