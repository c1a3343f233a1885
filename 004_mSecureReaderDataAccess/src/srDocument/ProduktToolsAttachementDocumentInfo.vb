Namespace srDocument
''' <summary>
''' The contract Name contains a dot and differs from the class name, so the wire type name is the
''' dotted one. The class can be renamed without effect on the wire, but Name and Namespace must
''' stay as they are to match the service's contract.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="ProduktTools.AttachementDocumentInfo", [Namespace]:="http://schemas.datacontract.org/2004/07/veldeDor.Library.mDM_Data_Access_6_0_DbCon.Datas"),  _
 System.SerializableAttribute()>  _
Public Class ProduktToolsAttachementDocumentInfo
    Inherits Object
    Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' Round-trips message elements beyond the declared members. NonSerialized keeps it out of
    ''' binary runtime serialization.
    ''' </summary>
    <System.NonSerializedAttribute()>  _
    Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
    
    ''' <summary>
    ''' OptionalField on each field lets binary streams without that field still deserialize,
    ''' leaving it Nothing or 0.
    ''' </summary>
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private FilenameField As String
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private FilepathField As String
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private ProduktIdField As String
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private ProduktSprachCodeField As String
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private ProduktbezeichnungField As String
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private ProduktnummerField As String
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private RevisionField As Integer
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
        Get
            Return Me.extensionDataField
        End Get
        Set
            Me.extensionDataField = value
        End Set
    End Property
    
    ''' <summary>
    ''' DataMember sets no Name, so the wire element name is the property name, and renaming the
    ''' property breaks matching with the service.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property Filename() As String
        Get
            Return Me.FilenameField
        End Get
        Set
            ' The reference comparison means a new String instance with the same text still fires
            ' PropertyChanged.
            If (Object.ReferenceEquals(Me.FilenameField, value) <> true) Then
                Me.FilenameField = value
                Me.RaisePropertyChanged("Filename")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property Filepath() As String
        Get
            Return Me.FilepathField
        End Get
        Set
            If (Object.ReferenceEquals(Me.FilepathField, value) <> true) Then
                Me.FilepathField = value
                Me.RaisePropertyChanged("Filepath")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property ProduktId() As String
        Get
            Return Me.ProduktIdField
        End Get
        Set
            If (Object.ReferenceEquals(Me.ProduktIdField, value) <> true) Then
                Me.ProduktIdField = value
                Me.RaisePropertyChanged("ProduktId")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property ProduktSprachCode() As String
        Get
            Return Me.ProduktSprachCodeField
        End Get
        Set
            If (Object.ReferenceEquals(Me.ProduktSprachCodeField, value) <> true) Then
                Me.ProduktSprachCodeField = value
                Me.RaisePropertyChanged("ProduktSprachCode")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property Produktbezeichnung() As String
        Get
            Return Me.ProduktbezeichnungField
        End Get
        Set
            If (Object.ReferenceEquals(Me.ProduktbezeichnungField, value) <> true) Then
                Me.ProduktbezeichnungField = value
                Me.RaisePropertyChanged("Produktbezeichnung")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property Produktnummer() As String
        Get
            Return Me.ProduktnummerField
        End Get
        Set
            If (Object.ReferenceEquals(Me.ProduktnummerField, value) <> true) Then
                Me.ProduktnummerField = value
                Me.RaisePropertyChanged("Produktnummer")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property Revision() As Integer
        Get
            Return Me.RevisionField
        End Get
        Set
            ' Revision stays 0 when the message omits it, which cannot be told apart from an
            ' explicit 0.
            If (Me.RevisionField.Equals(value) <> true) Then
                Me.RevisionField = value
                Me.RaisePropertyChanged("Revision")
            End If
        End Set
    End Property
    
    Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' Raised synchronously on the thread running the setter. During deserialization the serializer
    ''' assigns through these setters on an instance that has no subscribers yet, so nothing
    ''' observes those calls.
    ''' </summary>
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class
End Namespace
