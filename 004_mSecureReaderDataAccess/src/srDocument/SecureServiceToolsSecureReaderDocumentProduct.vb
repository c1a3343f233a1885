' Carries a product record of twenty data members (String, Date and Integer) as a data contract
' exchanged with the service, held as the Product of SecureServiceToolsSecureReaderDocument. Each
' property wraps a private field, and setters raise PropertyChanged only on change, comparing
' String fields by reference and Date and Integer fields by value. No member sets an Order, so the
' serializer writes them in ordinal name order, which matches declaration order from Beschreibung
' through Zusatzbezeichnung. Unknown incoming elements go to ExtensionData and are written back on
' reserialization.
Namespace srDocument
''' <summary>
''' The dotted wire name and the namespace shared with SecureServiceToolsSecureReaderDocument must
''' match the service's contract. The class name itself never appears on the wire.
''' </summary>
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="SecureServiceTools.SecureReaderDocumentProduct", [Namespace]:="http://schemas.datacontract.org/2004/07/veldeDor.Library.mDM_Data_Access_6_0_DbCon"),  _
 System.SerializableAttribute()>  _
Public Class SecureServiceToolsSecureReaderDocumentProduct
    Inherits Object
    Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' Keeps elements the message carries beyond these twenty members. NonSerialized leaves it out
    ''' of binary runtime serialization.
    ''' </summary>
    <System.NonSerializedAttribute()>  _
    Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
    
    ''' <summary>
    ''' OptionalField on every field lets binary streams lacking a field still deserialize. Each
    ''' absent field stays at its default: Nothing for strings, 0 for Jahr and Date.MinValue for the
    ''' Date fields.
    ''' </summary>
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private BeschreibungField As String
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private BezeichnungField As String
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private CrtimeField As Date
    
    ''' <summary>
    ''' DatumBis and DatumVon are independent fields; no setter checks one against the other. Both
    ''' are serialized even when left at Date.MinValue.
    ''' </summary>
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private DatumBisField As Date
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private DatumVonField As Date
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private IdField As String
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private JahrField As Integer
    
    ''' <summary>
    ''' The five Produktnummer fields A to E are separate strings; nothing here combines or
    ''' validates them.
    ''' </summary>
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private ProduktnummerAField As String
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private ProduktnummerBField As String
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private ProduktnummerCField As String
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private ProduktnummerDField As String
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private ProduktnummerEField As String
    
    ''' <summary>
    ''' Revision is a String in this contract, unlike the Integer Revision of
    ''' ProduktToolsAttachementDocumentInfo, so copying between the two needs an explicit
    ''' conversion.
    ''' </summary>
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private RevisionField As String
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private RevisionDatumField As Date
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private RevisionInfoField As String
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private SprachCodeField As String
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private StichworteField As String
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private UpdtimeField As Date
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private UpduserField As String
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private ZusatzbezeichnungField As String
    
    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger step over this accessor. The serializer fills it
    ''' rather than the callers shown here.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
        Get
            Return Me.extensionDataField
        End Get
        Set
            Me.extensionDataField = value
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property Beschreibung() As String
        Get
            Return Me.BeschreibungField
        End Get
        Set
            ' String setters compare references, so assigning a copy with identical text raises
            ' PropertyChanged anyway. Reassigning the same instance, or Nothing over Nothing, does
            ' not.
            If (Object.ReferenceEquals(Me.BeschreibungField, value) <> true) Then
                Me.BeschreibungField = value
                Me.RaisePropertyChanged("Beschreibung")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property Bezeichnung() As String
        Get
            Return Me.BezeichnungField
        End Get
        Set
            If (Object.ReferenceEquals(Me.BezeichnungField, value) <> true) Then
                Me.BezeichnungField = value
                Me.RaisePropertyChanged("Bezeichnung")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Crtime, DatumBis, DatumVon, RevisionDatum and Updtime share this value check, so assigning
    ''' the same timestamp twice in a row fires at most the first time.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property Crtime() As Date
        Get
            Return Me.CrtimeField
        End Get
        Set
            ' Date.Equals compares ticks and ignores Kind, so a value differing only in Kind is
            ' treated as unchanged. It is not stored, and the old Kind remains.
            If (Me.CrtimeField.Equals(value) <> true) Then
                Me.CrtimeField = value
                Me.RaisePropertyChanged("Crtime")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property DatumBis() As Date
        Get
            Return Me.DatumBisField
        End Get
        Set
            If (Me.DatumBisField.Equals(value) <> true) Then
                Me.DatumBisField = value
                Me.RaisePropertyChanged("DatumBis")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property DatumVon() As Date
        Get
            Return Me.DatumVonField
        End Get
        Set
            If (Me.DatumVonField.Equals(value) <> true) Then
                Me.DatumVonField = value
                Me.RaisePropertyChanged("DatumVon")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property Id() As String
        Get
            Return Me.IdField
        End Get
        Set
            If (Object.ReferenceEquals(Me.IdField, value) <> true) Then
                Me.IdField = value
                Me.RaisePropertyChanged("Id")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Jahr is a plain Integer with no range check, so any value, negatives included, is stored.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property Jahr() As Integer
        Get
            Return Me.JahrField
        End Get
        Set
            ' Integer compared by value: assigning 0 to a fresh instance raises nothing because
            ' the field already holds 0.
            If (Me.JahrField.Equals(value) <> true) Then
                Me.JahrField = value
                Me.RaisePropertyChanged("Jahr")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' No DataMember sets a Name, so property names are the wire element names. Renaming
    ''' ProduktnummerA would also move it within the alphabetical member sequence.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property ProduktnummerA() As String
        Get
            Return Me.ProduktnummerAField
        End Get
        Set
            If (Object.ReferenceEquals(Me.ProduktnummerAField, value) <> true) Then
                Me.ProduktnummerAField = value
                Me.RaisePropertyChanged("ProduktnummerA")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property ProduktnummerB() As String
        Get
            Return Me.ProduktnummerBField
        End Get
        Set
            If (Object.ReferenceEquals(Me.ProduktnummerBField, value) <> true) Then
                Me.ProduktnummerBField = value
                Me.RaisePropertyChanged("ProduktnummerB")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property ProduktnummerC() As String
        Get
            Return Me.ProduktnummerCField
        End Get
        Set
            If (Object.ReferenceEquals(Me.ProduktnummerCField, value) <> true) Then
                Me.ProduktnummerCField = value
                Me.RaisePropertyChanged("ProduktnummerC")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property ProduktnummerD() As String
        Get
            Return Me.ProduktnummerDField
        End Get
        Set
            If (Object.ReferenceEquals(Me.ProduktnummerDField, value) <> true) Then
                Me.ProduktnummerDField = value
                Me.RaisePropertyChanged("ProduktnummerD")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property ProduktnummerE() As String
        Get
            Return Me.ProduktnummerEField
        End Get
        Set
            If (Object.ReferenceEquals(Me.ProduktnummerEField, value) <> true) Then
                Me.ProduktnummerEField = value
                Me.RaisePropertyChanged("ProduktnummerE")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property Revision() As String
        Get
            Return Me.RevisionField
        End Get
        Set
            If (Object.ReferenceEquals(Me.RevisionField, value) <> true) Then
                Me.RevisionField = value
                Me.RaisePropertyChanged("Revision")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property RevisionDatum() As Date
        Get
            Return Me.RevisionDatumField
        End Get
        Set
            If (Me.RevisionDatumField.Equals(value) <> true) Then
                Me.RevisionDatumField = value
                Me.RaisePropertyChanged("RevisionDatum")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property RevisionInfo() As String
        Get
            Return Me.RevisionInfoField
        End Get
        Set
            If (Object.ReferenceEquals(Me.RevisionInfoField, value) <> true) Then
                Me.RevisionInfoField = value
                Me.RaisePropertyChanged("RevisionInfo")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Stored as given, with no case normalization or format check, so "ab" and "AB" are distinct
    ''' values that both raise the event.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property SprachCode() As String
        Get
            Return Me.SprachCodeField
        End Get
        Set
            If (Object.ReferenceEquals(Me.SprachCodeField, value) <> true) Then
                Me.SprachCodeField = value
                Me.RaisePropertyChanged("SprachCode")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property Stichworte() As String
        Get
            Return Me.StichworteField
        End Get
        Set
            If (Object.ReferenceEquals(Me.StichworteField, value) <> true) Then
                Me.StichworteField = value
                Me.RaisePropertyChanged("Stichworte")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property Updtime() As Date
        Get
            Return Me.UpdtimeField
        End Get
        Set
            ' Updtime precedes Upduser on the wire because ordinal comparison puts 't' ahead of
            ' 'u'.
            If (Me.UpdtimeField.Equals(value) <> true) Then
                Me.UpdtimeField = value
                Me.RaisePropertyChanged("Updtime")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property Upduser() As String
        Get
            Return Me.UpduserField
        End Get
        Set
            If (Object.ReferenceEquals(Me.UpduserField, value) <> true) Then
                Me.UpduserField = value
                Me.RaisePropertyChanged("Upduser")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property Zusatzbezeichnung() As String
        Get
            Return Me.ZusatzbezeichnungField
        End Get
        Set
            ' Last in the wire sequence. A new member whose name sorts after Zusatzbezeichnung
            ' would follow it, while one sorting earlier would shift the members behind it.
            If (Object.ReferenceEquals(Me.ZusatzbezeichnungField, value) <> true) Then
                Me.ZusatzbezeichnungField = value
                Me.RaisePropertyChanged("Zusatzbezeichnung")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Handlers can attach only after the object exists. The serializer assigns through the setters
    ''' before any handler is attached, so deserialization produces no observed events.
    ''' </summary>
    Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' Raises synchronously on the caller's thread after the field already holds the new value, and
    ''' does nothing when no handler is attached.
    ''' </summary>
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class
End Namespace
