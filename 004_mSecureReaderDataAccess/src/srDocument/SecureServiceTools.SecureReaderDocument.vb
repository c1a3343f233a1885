' Defines the data shapes exchanged with a document service over WCF: two data contracts, one for
' a document record and one for a settings entry, and request/response message contracts for five
' operations. Each data contract keeps its values in private fields behind properties. Their
' data-member setters store a value and raise PropertyChanged only when it differs from the old
' one, so bound views can follow edits. ExtensionData keeps XML elements the contract does not
' recognise, so a received object can be sent back without losing them. The message classes pair
' up as request and response per operation, and every return* field appears in both halves, so a
' value travels out with the request and back with the response. Wire names come from the Name,
' WrapperName and field names, and element order comes from Order, so renaming or reordering any
' of them changes what the service must accept.
Imports System.CodeDom.Compiler
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Runtime.CompilerServices
Imports System.Runtime.Serialization
Imports System.ServiceModel

Namespace srDocument

    ''' <summary>
    ''' Data contract for one document record. The serializer matches it by the Name and Namespace
    ''' in this attribute, not by the class name, so those two values must stay as the service
    ''' declares them. The members have no Order, so they are written in ordinal name order: Crtime,
    ''' CryptingMessage, Id and so on up to Upduser, then hasAFile and returnSrdPPath last, because
    ''' lowercase letters sort after uppercase.
    ''' </summary>
    <GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),
        SerializableAttribute,
        DebuggerStepThroughAttribute(),
        DataContractAttribute(Name:="SecureServiceTools.SecureReaderDocumentDoc", [Namespace]:="http://schemas.datacontract.org/2004/07/veldeDor.Library.mDM_Data_Access_6_0_DbCon")> _
    Public Class SecureServiceToolsSecureReaderDocumentDoc
        Inherits Object
        Implements IExtensibleDataObject, INotifyPropertyChanged

        ''' <summary>
        ''' Holds incoming elements that match no data member. NonSerialized keeps it out of the
        ''' formatter-based serialization that SerializableAttribute enables, so it travels only
        ''' through the data contract path.
        ''' </summary>
        <NonSerializedAttribute()> _
        Private extensionDataField As ExtensionDataObject

        ''' <summary>
        ''' OptionalField lets formatter-based deserialization accept a stream that lacks this field
        ''' and leave it at its default: Date.MinValue for Date, Nothing for String, False for
        ''' Boolean. Every backing field below carries the same attribute, so a stream missing any
        ''' of them still loads.
        ''' </summary>
        <OptionalFieldAttribute()> _
        Private CrtimeField As Date

        <OptionalFieldAttribute()> _
        Private CryptingMessageField As String

        <OptionalFieldAttribute()> _
        Private IdField As String

        <OptionalFieldAttribute()> _
        Private MD5HashField As String

        <OptionalFieldAttribute()> _
        Private OrigDateinameField As String

        <OptionalFieldAttribute()> _
        Private OrigDateipfadField As String

        <OptionalFieldAttribute()> _
        Private OrigDokumentCryptedField As String

        <OptionalFieldAttribute()> _
        Private OrigDokumentgroesseField As String

        <OptionalFieldAttribute()> _
        Private OrigDokumentnameField As String

        <OptionalFieldAttribute()> _
        Private ProduktIdField As String

        <OptionalFieldAttribute()> _
        Private PruefsummeField As String

        <OptionalFieldAttribute()> _
        Private ReturnSrdFilenameField As String

        <OptionalFieldAttribute()> _
        Private UpdtimeField As Date

        <OptionalFieldAttribute()> _
        Private UpduserField As String

        <OptionalFieldAttribute()> _
        Private hasAFileField As Boolean

        <OptionalFieldAttribute()> _
        Private returnSrdPPathField As String

        '''<remarks/>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                ' The data contract serializer fills this on deserialization and writes it back on
                ' serialization, which is how unknown elements survive a receive-and-resend round
                ' trip. Setting it to Nothing drops them.
                Return Me.extensionDataField
            End Get
            Set(ByVal value As System.Runtime.Serialization.ExtensionDataObject)
                Me.extensionDataField = value
            End Set
        End Property

        '''<remarks/>
        <DataMemberAttribute()> _
        Public Property Crtime() As Date
            Get
                Return Me.CrtimeField
            End Get
            Set(ByVal value As Date)
                ' Date is compared by value, so assigning the same moment again raises nothing.
                ' Date.Equals compares ticks only: a new value with equal ticks but a different
                ' Kind counts as equal, and because the assignment sits inside the If, that Kind
                ' is not even stored.
                If (Me.CrtimeField.Equals(value) <> True) Then
                    Me.CrtimeField = value
                    Me.RaisePropertyChanged("Crtime")
                End If
            End Set
        End Property

        '''<remarks/>
        <DataMemberAttribute()> _
        Public Property CryptingMessage() As String
            Get
                Return Me.CryptingMessageField
            End Get
            Set(ByVal value As String)
                ' Strings are compared by reference, not content. If the field holds one "abc" and
                ' a different String instance also reading "abc" is assigned, the test sees two
                ' objects, replaces the field and raises PropertyChanged anyway. Assigning Nothing
                ' over Nothing raises nothing. Every String setter in both data contracts follows
                ' this rule.
                If (Object.ReferenceEquals(Me.CryptingMessageField, value) <> True) Then
                    Me.CryptingMessageField = value
                    Me.RaisePropertyChanged("CryptingMessage")
                End If
            End Set
        End Property

        '''<remarks/>
        <DataMemberAttribute()> _
        Public Property Id() As String
            Get
                Return Me.IdField
            End Get
            Set(ByVal value As String)
                If (Object.ReferenceEquals(Me.IdField, value) <> True) Then
                    Me.IdField = value
                    Me.RaisePropertyChanged("Id")
                End If
            End Set
        End Property

        '''<remarks/>
        <DataMemberAttribute()> _
        Public Property MD5Hash() As String
            Get
                Return Me.MD5HashField
            End Get
            Set(ByVal value As String)
                ' The hash is carried as an opaque string. Nothing in this class computes it or
                ' checks it against any document content.
                If (Object.ReferenceEquals(Me.MD5HashField, value) <> True) Then
                    Me.MD5HashField = value
                    Me.RaisePropertyChanged("MD5Hash")
                End If
            End Set
        End Property

        '''<remarks/>
        <DataMemberAttribute()> _
        Public Property OrigDateiname() As String
            Get
                Return Me.OrigDateinameField
            End Get
            Set(ByVal value As String)
                If (Object.ReferenceEquals(Me.OrigDateinameField, value) <> True) Then
                    Me.OrigDateinameField = value
                    Me.RaisePropertyChanged("OrigDateiname")
                End If
            End Set
        End Property

        '''<remarks/>
        <DataMemberAttribute()> _
        Public Property OrigDateipfad() As String
            Get
                Return Me.OrigDateipfadField
            End Get
            Set(ByVal value As String)
                If (Object.ReferenceEquals(Me.OrigDateipfadField, value) <> True) Then
                    Me.OrigDateipfadField = value
                    Me.RaisePropertyChanged("OrigDateipfad")
                End If
            End Set
        End Property

        '''<remarks/>
        <DataMemberAttribute()> _
        Public Property OrigDokumentCrypted() As String
            Get
                Return Me.OrigDokumentCryptedField
            End Get
            Set(ByVal value As String)
                ' Kept as a String like the other content fields, so whatever text the service
                ' puts here passes through unchanged and unvalidated.
                If (Object.ReferenceEquals(Me.OrigDokumentCryptedField, value) <> True) Then
                    Me.OrigDokumentCryptedField = value
                    Me.RaisePropertyChanged("OrigDokumentCrypted")
                End If
            End Set
        End Property

        '''<remarks/>
        <DataMemberAttribute()> _
        Public Property OrigDokumentgroesse() As String
            Get
                Return Me.OrigDokumentgroesseField
            End Get
            Set(ByVal value As String)
                ' Declared as String rather than a number, so the value is neither parsed nor
                ' range-checked here. Callers that need arithmetic must convert it themselves and
                ' handle Nothing or non-numeric text.
                If (Object.ReferenceEquals(Me.OrigDokumentgroesseField, value) <> True) Then
                    Me.OrigDokumentgroesseField = value
                    Me.RaisePropertyChanged("OrigDokumentgroesse")
                End If
            End Set
        End Property

        '''<remarks/>
        <DataMemberAttribute()> _
        Public Property OrigDokumentname() As String
            Get
                Return Me.OrigDokumentnameField
            End Get
            Set(ByVal value As String)
                If (Object.ReferenceEquals(Me.OrigDokumentnameField, value) <> True) Then
                    Me.OrigDokumentnameField = value
                    Me.RaisePropertyChanged("OrigDokumentname")
                End If
            End Set
        End Property

        '''<remarks/>
        <DataMemberAttribute()> _
        Public Property ProduktId() As String
            Get
                Return Me.ProduktIdField
            End Get
            Set(ByVal value As String)
                If (Object.ReferenceEquals(Me.ProduktIdField, value) <> True) Then
                    Me.ProduktIdField = value
                    Me.RaisePropertyChanged("ProduktId")
                End If
            End Set
        End Property

        '''<remarks/>
        <DataMemberAttribute()> _
        Public Property Pruefsumme() As String
            Get
                Return Me.PruefsummeField
            End Get
            Set(ByVal value As String)
                If (Object.ReferenceEquals(Me.PruefsummeField, value) <> True) Then
                    Me.PruefsummeField = value
                    Me.RaisePropertyChanged("Pruefsumme")
                End If
            End Set
        End Property

        '''<remarks/>
        <DataMemberAttribute()> _
        Public Property ReturnSrdFilename() As String
            Get
                Return Me.ReturnSrdFilenameField
            End Get
            Set(ByVal value As String)
                If (Object.ReferenceEquals(Me.ReturnSrdFilenameField, value) <> True) Then
                    Me.ReturnSrdFilenameField = value
                    Me.RaisePropertyChanged("ReturnSrdFilename")
                End If
            End Set
        End Property

        '''<remarks/>
        <DataMemberAttribute()> _
        Public Property Updtime() As Date
            Get
                Return Me.UpdtimeField
            End Get
            Set(ByVal value As Date)
                If (Me.UpdtimeField.Equals(value) <> True) Then
                    Me.UpdtimeField = value
                    Me.RaisePropertyChanged("Updtime")
                End If
            End Set
        End Property

        '''<remarks/>
        <DataMemberAttribute()> _
        Public Property Upduser() As String
            Get
                Return Me.UpduserField
            End Get
            Set(ByVal value As String)
                If (Object.ReferenceEquals(Me.UpduserField, value) <> True) Then
                    Me.UpduserField = value
                    Me.RaisePropertyChanged("Upduser")
                End If
            End Set
        End Property

        '''<remarks/>
        <DataMemberAttribute()> _
        Public Property hasAFile() As Boolean
            Get
                Return Me.hasAFileField
            End Get
            Set(ByVal value As Boolean)
                ' Boolean.Equals compares by value, so PropertyChanged fires only on an actual
                ' change between True and False.
                If (Me.hasAFileField.Equals(value) <> True) Then
                    Me.hasAFileField = value
                    Me.RaisePropertyChanged("hasAFile")
                End If
            End Set
        End Property

        '''<remarks/>
        <DataMemberAttribute()> _
        Public Property returnSrdPPath() As String
            Get
                Return Me.returnSrdPPathField
            End Get
            Set(ByVal value As String)
                ' The wire element name is the property name exactly as written, lowercase first
                ' letter included. XML names are case-sensitive, so capitalising it, as
                ' ReturnSrdFilename is, would stop it matching the service's element and leave the
                ' value at Nothing on receipt.
                If (Object.ReferenceEquals(Me.returnSrdPPathField, value) <> True) Then
                    Me.returnSrdPPathField = value
                    Me.RaisePropertyChanged("returnSrdPPath")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Raised by each data-member setter after the field has been updated, so a handler reading
        ''' the property sees the new value.
        ''' </summary>
        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Protected, so a subclass can announce its own properties. The name is passed as a
        ''' literal string and must be kept in step with the property name by hand, or bindings
        ''' listening for that name stop updating.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' RaiseEvent does nothing when no handler is attached. That is the case while the data
            ' contract serializer fills a new instance through these setters.
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

    '''<remarks/>
    <GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),
        SerializableAttribute,
        DebuggerStepThroughAttribute(),
        DataContractAttribute(Name:="SecureServiceTools.SecureReaderDocumentSettings", [Namespace]:="http://schemas.datacontract.org/2004/07/veldeDor.Library.mDM_Data_Access_6_0_DbCon")> _
    Public Class SecureServiceToolsSecureReaderDocumentSettings
        Inherits Object
        Implements IExtensibleDataObject, INotifyPropertyChanged

        ''' <summary>
        ''' Data contract for one settings entry, matched on the wire by the Name and Namespace in
        ''' its attribute. It uses the same change-notification and extension-data pattern as the
        ''' document class, and its members are written in the order DataType, Id, Key, Value. This
        ''' field holds incoming elements that match none of them.
        ''' </summary>
        <NonSerializedAttribute()> _
        Private extensionDataField As ExtensionDataObject

        ''' <summary>
        ''' All four values are Strings, so Value is carried as text whatever DataType holds.
        ''' Nothing in this class converts one or checks it against the other.
        ''' </summary>
        <OptionalFieldAttribute()> _
        Private DataTypeField As String

        <OptionalFieldAttribute()> _
        Private IdField As String

        <OptionalFieldAttribute()> _
        Private KeyField As String

        <OptionalFieldAttribute()> _
        Private ValueField As String

        '''<remarks/>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set(ByVal value As System.Runtime.Serialization.ExtensionDataObject)
                Me.extensionDataField = value
            End Set
        End Property

        '''<remarks/>
        <DataMemberAttribute()> _
        Public Property DataType() As String
            Get
                Return Me.DataTypeField
            End Get
            Set(ByVal value As String)
                If (Object.ReferenceEquals(Me.DataTypeField, value) <> True) Then
                    Me.DataTypeField = value
                    Me.RaisePropertyChanged("DataType")
                End If
            End Set
        End Property

        '''<remarks/>
        <DataMemberAttribute()> _
        Public Property Id() As String
            Get
                Return Me.IdField
            End Get
            Set(ByVal value As String)
                If (Object.ReferenceEquals(Me.IdField, value) <> True) Then
                    Me.IdField = value
                    Me.RaisePropertyChanged("Id")
                End If
            End Set
        End Property

        '''<remarks/>
        <DataMemberAttribute()> _
        Public Property Key() As String
            Get
                Return Me.KeyField
            End Get
            Set(ByVal value As String)
                ' No uniqueness is enforced. Two entries may carry the same Key, and any lookup by
                ' Key outside this class has to decide which one wins.
                If (Object.ReferenceEquals(Me.KeyField, value) <> True) Then
                    Me.KeyField = value
                    Me.RaisePropertyChanged("Key")
                End If
            End Set
        End Property

        '''<remarks/>
        <DataMemberAttribute()> _
        Public Property Value() As String
            Get
                Return Me.ValueField
            End Get
            Set(ByVal value As String)
                ' Visual Basic names are case-insensitive, so inside this setter value means the
                ' setter's parameter, not the Value property. The backing store is reached
                ' explicitly as Me.ValueField.
                If (Object.ReferenceEquals(Me.ValueField, value) <> True) Then
                    Me.ValueField = value
                    Me.RaisePropertyChanged("Value")
                End If
            End Set
        End Property

        Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Same helper as in the document class. Each class keeps its own event and helper because
        ''' they share no base class other than Object.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
        End Sub
    End Class

End Namespace

Namespace srDocument

    ''' <summary>
    ''' Request half of GetDocumentBeschreibung. IsWrapped puts both body members inside one element
    ''' named by WrapperName in the wrapper namespace. The field names become the child element
    ''' names, and Order writes productId before returnMsg.
    ''' </summary>
    <DebuggerStepThroughAttribute(),
        GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),
        MessageContractAttribute(WrapperName:="GetDocumentBeschreibung", WrapperNamespace:="http://tempuri.org/", IsWrapped:=True)>
    Public Class GetDocumentBeschreibungRequest

        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>
        Public productId As String

        ''' <summary>
        ''' Sent with the request and read back from the response's field of the same name. The
        ''' response copy is the one the service returned, so read the result there and not from
        ''' this object.
        ''' </summary>
        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=1)>
        Public returnMsg As String

        ''' <summary>
        ''' Leaves both fields Nothing. Set them before the message is sent.
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Parameters follow the Order values, productId at 0 and returnMsg at 1.
        ''' </summary>
        Public Sub New(productId As String, returnMsg As String)
            MyBase.New()
            Me.productId = productId
            Me.returnMsg = returnMsg
        End Sub
    End Class

    ''' <summary>
    ''' Response half of GetDocumentBeschreibung. The operation's result travels as
    ''' GetDocumentBeschreibungResult at Order 0, ahead of returnMsg at Order 1.
    ''' </summary>
    <DebuggerStepThroughAttribute(),
        GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),
        MessageContractAttribute(WrapperName:="GetDocumentBeschreibungResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=True)>
    Public Class GetDocumentBeschreibungResponse

        ''' <summary>
        ''' Plain text. This type imposes no structure on it, and it is Nothing if the element is
        ''' absent.
        ''' </summary>
        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>
        Public GetDocumentBeschreibungResult As String

        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=1)>
        Public returnMsg As String

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(GetDocumentBeschreibungResult As String, returnMsg As String)
            MyBase.New()
            Me.GetDocumentBeschreibungResult = GetDocumentBeschreibungResult
            Me.returnMsg = returnMsg
        End Sub
    End Class

    ''' <summary>
    ''' Request for GetDocumentsList. Its only body member is returnFehler, so the operation
    ''' receives no other input in this message.
    ''' </summary>
    <DebuggerStepThroughAttribute(),
        GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),
        MessageContractAttribute(WrapperName:="GetDocumentsList", WrapperNamespace:="http://tempuri.org/", IsWrapped:=True)>
    Public Class GetDocumentsListRequest

        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>
        Public returnFehler As String

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(returnFehler As String)
            MyBase.New()
            Me.returnFehler = returnFehler
        End Sub
    End Class

    <DebuggerStepThroughAttribute(),
        GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),
        MessageContractAttribute(WrapperName:="GetDocumentsListResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=True)>
    Public Class GetDocumentsListResponse

        ''' <summary>
        ''' Nothing after the parameterless constructor or when the element is missing, which is
        ''' distinct from an empty list. Iterating it without a Nothing check throws
        ''' NullReferenceException.
        ''' </summary>
        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>
        Public GetDocumentsListResult As System.Collections.Generic.List(Of ProduktToolsAttachementDocumentInfo)

        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=1)>
        Public returnFehler As String

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(GetDocumentsListResult As System.Collections.Generic.List(Of ProduktToolsAttachementDocumentInfo), returnFehler As String)
            MyBase.New()
            Me.GetDocumentsListResult = GetDocumentsListResult
            Me.returnFehler = returnFehler
        End Sub
    End Class

    ''' <summary>
    ''' Request for GetDocumentThumbnailByte, carrying productId, the two Integer sizes and
    ''' returnMsg at Order 0 to 3.
    ''' </summary>
    <DebuggerStepThroughAttribute(),
        GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),
        MessageContractAttribute(WrapperName:="GetDocumentThumbnailByte", WrapperNamespace:="http://tempuri.org/", IsWrapped:=True)>
    Public Class GetDocumentThumbnailByteRequest

        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>
        Public productId As String

        ''' <summary>
        ''' Sent as given. This class does not reject zero or negative sizes, and the element name
        ''' keeps the lowercase h of downsizeToheight, which must not be corrected.
        ''' </summary>
        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=1)>
        Public downsizeToWidth As Integer

        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=2)>
        Public downsizeToheight As Integer

        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=3)>
        Public returnMsg As String

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(productId As String, downsizeToWidth As Integer, downsizeToheight As Integer, returnMsg As String)
            MyBase.New()
            Me.productId = productId
            Me.downsizeToWidth = downsizeToWidth
            Me.downsizeToheight = downsizeToheight
            Me.returnMsg = returnMsg
        End Sub
    End Class

    <DebuggerStepThroughAttribute(),
        GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),
        MessageContractAttribute(WrapperName:="GetDocumentThumbnailByteResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=True)>
    Public Class GetDocumentThumbnailByteResponse

        ''' <summary>
        ''' In Visual Basic the parentheses after the field name make this Byte(), an array, not a
        ''' single Byte. In XML text encoding it travels as base64, four characters per three bytes,
        ''' so a 30,000-byte image becomes 40,000 characters of message body.
        ''' </summary>
        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>
        Public GetDocumentThumbnailByteResult() As Byte

        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=1)>
        Public returnMsg As String

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(GetDocumentThumbnailByteResult() As Byte, returnMsg As String)
            MyBase.New()
            Me.GetDocumentThumbnailByteResult = GetDocumentThumbnailByteResult
            Me.returnMsg = returnMsg
        End Sub
    End Class

    ''' <summary>
    ''' Request for GetCryptedDocumentAsByte with fourteen body members. Four inputs sit at Order 0
    ''' to 3, and ten return* members sit at 4 to 13; those ten appear in the same relative order in
    ''' the response.
    ''' </summary>
    <DebuggerStepThroughAttribute(),
        GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),
        MessageContractAttribute(WrapperName:="GetCryptedDocumentAsByte", WrapperNamespace:="http://tempuri.org/", IsWrapped:=True)>
    Public Class GetCryptedDocumentAsByteRequest

        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>
        Public produktId As String

        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=1)>
        Public Benutzername_or_Kundennummer As String

        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=2)>
        Public Passwort As String

        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=3)>
        Public Device_ID As String

        ''' <summary>
        ''' The response carries its own returnLogIn_Result. Read the outcome there, since the value
        ''' here is only what the caller sent.
        ''' </summary>
        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=4)>
        Public returnLogIn_Result As mSecureReaderDataAccess.srDocument.clsEnumeratorseSecureReaderLogInResult

        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=5)>
        Public returnAnhaengeCount As Integer

        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=6)>
        Public returnMD5 As String

        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=7)>
        Public returnSrdPath As String

        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=8)>
        Public returnSrdFilename As String

        ''' <summary>
        ''' Long, while returnAnhaengeCount is Integer, so a size above Integer.MaxValue
        ''' (2,147,483,647) still fits.
        ''' </summary>
        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=9)>
        Public returnFileSize As Long

        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=10)>
        Public returnFilenameGenerated As String

        ''' <summary>
        ''' Typed only as Object, so this declaration fixes no element type. The serializer must be
        ''' able to resolve each element's runtime type, and readers must cast every item
        ''' themselves.
        ''' </summary>
        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=11)>
        Public returnFilenames As System.Collections.Generic.List(Of Object)

        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=12)>
        Public returnIsErsatzfile As Boolean

        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=13)>
        Public returnFehler As String

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Arguments map one for one onto Order 0 to 13. With this many positional String
        ''' parameters, swapping two of them still compiles, so named arguments are the surer way to
        ''' call it.
        ''' </summary>
        Public Sub New(produktId As String, Benutzername_or_Kundennummer As String, Passwort As String, Device_ID As String, returnLogIn_Result As mSecureReaderDataAccess.srDocument.clsEnumeratorseSecureReaderLogInResult, returnAnhaengeCount As Integer, returnMD5 As String, returnSrdPath As String, returnSrdFilename As String, returnFileSize As Long, returnFilenameGenerated As String, returnFilenames As System.Collections.Generic.List(Of Object), returnIsErsatzfile As Boolean, returnFehler As String)
            MyBase.New()
            Me.produktId = produktId
            Me.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            Me.Passwort = Passwort
            Me.Device_ID = Device_ID
            Me.returnLogIn_Result = returnLogIn_Result
            Me.returnAnhaengeCount = returnAnhaengeCount
            Me.returnMD5 = returnMD5
            Me.returnSrdPath = returnSrdPath
            Me.returnSrdFilename = returnSrdFilename
            Me.returnFileSize = returnFileSize
            Me.returnFilenameGenerated = returnFilenameGenerated
            Me.returnFilenames = returnFilenames
            Me.returnIsErsatzfile = returnIsErsatzfile
            Me.returnFehler = returnFehler
        End Sub
    End Class

    ''' <summary>
    ''' Response of GetCryptedDocumentAsByte. The byte result comes at Order 0, then the same ten
    ''' return* members as the request, each three Order positions lower; returnMD5, for example, is
    ''' 6 in the request and 3 here.
    ''' </summary>
    <DebuggerStepThroughAttribute(),
        GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),
        MessageContractAttribute(WrapperName:="GetCryptedDocumentAsByteResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=True)>
    Public Class GetCryptedDocumentAsByteResponse

        ''' <summary>
        ''' The document bytes as an array. It is Nothing when the element is absent, so check it
        ''' before reading Length.
        ''' </summary>
        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>
        Public GetCryptedDocumentAsByteResult() As Byte

        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=1)>
        Public returnLogIn_Result As mSecureReaderDataAccess.srDocument.clsEnumeratorseSecureReaderLogInResult

        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=2)>
        Public returnAnhaengeCount As Integer

        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=3)>
        Public returnMD5 As String

        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=4)>
        Public returnSrdPath As String

        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=5)>
        Public returnSrdFilename As String

        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=6)>
        Public returnFileSize As Long

        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=7)>
        Public returnFilenameGenerated As String

        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=8)>
        Public returnFilenames As System.Collections.Generic.List(Of Object)

        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=9)>
        Public returnIsErsatzfile As Boolean

        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=10)>
        Public returnFehler As String

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Parameters follow Order 0 to 10. The array argument is assigned by reference, so later
        ''' changes to the caller's array show through this message.
        ''' </summary>
        Public Sub New(GetCryptedDocumentAsByteResult() As Byte, returnLogIn_Result As mSecureReaderDataAccess.srDocument.clsEnumeratorseSecureReaderLogInResult, returnAnhaengeCount As Integer, returnMD5 As String, returnSrdPath As String, returnSrdFilename As String, returnFileSize As Long, returnFilenameGenerated As String, returnFilenames As System.Collections.Generic.List(Of Object), returnIsErsatzfile As Boolean, returnFehler As String)
            MyBase.New()
            Me.GetCryptedDocumentAsByteResult = GetCryptedDocumentAsByteResult
            Me.returnLogIn_Result = returnLogIn_Result
            Me.returnAnhaengeCount = returnAnhaengeCount
            Me.returnMD5 = returnMD5
            Me.returnSrdPath = returnSrdPath
            Me.returnSrdFilename = returnSrdFilename
            Me.returnFileSize = returnFileSize
            Me.returnFilenameGenerated = returnFilenameGenerated
            Me.returnFilenames = returnFilenames
            Me.returnIsErsatzfile = returnIsErsatzfile
            Me.returnFehler = returnFehler
        End Sub
    End Class

    ''' <summary>
    ''' Request for GetDocumentByte. It has four inputs at Order 0 to 3 like the crypted request,
    ''' but its product element is named aProdukt_ID. Field names are element names, so aProdukt_ID,
    ''' produktId and productId across these requests must each keep their spelling.
    ''' </summary>
    <DebuggerStepThroughAttribute(),
        GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),
        MessageContractAttribute(WrapperName:="GetDocumentByte", WrapperNamespace:="http://tempuri.org/", IsWrapped:=True)>
    Public Class GetDocumentByteRequest

        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>
        Public aProdukt_ID As String

        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=1)>
        Public Benutzername_or_Kundennummer As String

        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=2)>
        Public Passwort As String

        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=3)>
        Public Device_ID As String

        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=4)>
        Public returnLogIn_Result As mSecureReaderDataAccess.srDocument.clsEnumeratorseSecureReaderLogInResult

        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=5)>
        Public returnPath As String

        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=6)>
        Public returnFilename As String

        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=7)>
        Public returnFehler As String

        Public Sub New()
            MyBase.New()
        End Sub

        Public Sub New(aProdukt_ID As String, Benutzername_or_Kundennummer As String, Passwort As String, Device_ID As String, returnLogIn_Result As mSecureReaderDataAccess.srDocument.clsEnumeratorseSecureReaderLogInResult, returnPath As String, returnFilename As String, returnFehler As String)
            MyBase.New()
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
    ''' Response of GetDocumentByte, with the byte result at Order 0 followed by the four return*
    ''' members, each three positions below its Order in the request.
    ''' </summary>
    <DebuggerStepThroughAttribute(),
        GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),
        MessageContractAttribute(WrapperName:="GetDocumentByteResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=True)>
    Public Class GetDocumentByteResponse

        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>
        Public GetDocumentByteResult() As Byte

        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=1)>
        Public returnLogIn_Result As mSecureReaderDataAccess.srDocument.clsEnumeratorseSecureReaderLogInResult

        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=2)>
        Public returnPath As String

        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=3)>
        Public returnFilename As String

        <MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=4)>
        Public returnFehler As String

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Parameter order matches Order 0 to 4. The byte array is stored by reference, not copied.
        ''' </summary>
        Public Sub New(GetDocumentByteResult() As Byte, returnLogIn_Result As mSecureReaderDataAccess.srDocument.clsEnumeratorseSecureReaderLogInResult, returnPath As String, returnFilename As String, returnFehler As String)
            MyBase.New()
            Me.GetDocumentByteResult = GetDocumentByteResult
            Me.returnLogIn_Result = returnLogIn_Result
            Me.returnPath = returnPath
            Me.returnFilename = returnFilename
            Me.returnFehler = returnFehler
        End Sub
    End Class

End Namespace
