' Defines a serializable data contract that carries one record's identity, language, status,
' source and audit fields. Each private field backs one public property marked as a data member.
' Each setter compares the old and new value and, only on a change, stores it and calls
' RaisePropertyChanged, so bound listeners see the update. Members that arrive from the other side
' but are not declared here are kept in ExtensionData and written back out on the next
' serialization. The contract name, namespace and member order are fixed by attributes, and they
' must agree with the peer's contract for incoming data to map onto these properties.
Namespace srSortiment


''' <summary>
''' The KnownType entries let the data contract serializer accept and produce Produkt, Gruppe,
''' Klasse and Untergruppe instances wherever a DataClass is expected. Without them, such an
''' instance would fail to deserialize. The contract Name and Namespace values identify the type on
''' the wire, so changing either breaks matching with existing peers.
''' </summary>
<System.Serializable(), _
System.Diagnostics.DebuggerStepThrough(), _
System.CodeDom.Compiler.GeneratedCode("System.Runtime.Serialization", "4.0.0.0"), _
System.Runtime.Serialization.DataContractAttribute(Name:="DataClass", [Namespace]:="http://schemas.datacontract.org/2004/07/veldeDor.Library.mDM_Data_Access_6_0_DbCon"), _
System.Runtime.Serialization.KnownTypeAttribute(GetType(Produkt)), _
System.Runtime.Serialization.KnownTypeAttribute(GetType(Gruppe)), _
System.Runtime.Serialization.KnownTypeAttribute(GetType(Klasse)), _
System.Runtime.Serialization.KnownTypeAttribute(GetType(Untergruppe))> _
Public Class DataClass
    Inherits Object
    Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged

    ''' <summary>
    ''' This field is excluded from Serializable-style formatters. The data contract serializer
    ''' reaches it only through the ExtensionData property.
    ''' </summary>
    <System.NonSerialized()>
    Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject

    ''' <summary>
    ''' OptionalField lets Serializable-style formatters read older streams that lack a field. A
    ''' missing field keeps its type default: Nothing for strings, 0 for integers, False for
    ''' booleans and Date.MinValue for dates.
    ''' </summary>
    <System.Runtime.Serialization.OptionalFieldAttribute()>
    Private TimingInfoField As String

    <System.Runtime.Serialization.OptionalFieldAttribute()>
    Private ObjectTypeIdField As Integer

    <System.Runtime.Serialization.OptionalFieldAttribute()>
    Private KeyField As String

    <System.Runtime.Serialization.OptionalFieldAttribute()>
    Private IdField As String

    <System.Runtime.Serialization.OptionalFieldAttribute()>
    Private LanguageIdField As Integer

    <System.Runtime.Serialization.OptionalFieldAttribute()>
    Private StatusField As Integer

    <System.Runtime.Serialization.OptionalFieldAttribute()>
    Private UpdUserField As String

    <System.Runtime.Serialization.OptionalFieldAttribute()>
    Private UpdTimeField As Date

    <System.Runtime.Serialization.OptionalFieldAttribute()>
    Private UpdServerField As String

    <System.Runtime.Serialization.OptionalFieldAttribute()>
    Private CrTimeField As Date

    <System.Runtime.Serialization.OptionalFieldAttribute()>
    Private FremdIdField As String

    <System.Runtime.Serialization.OptionalFieldAttribute()>
    Private SourceField As String

    <System.Runtime.Serialization.OptionalFieldAttribute()>
    Private Source_ChangedateField As Date

    <System.Runtime.Serialization.OptionalFieldAttribute()>
    Private IdShortField As String

    <System.Runtime.Serialization.OptionalFieldAttribute()>
    Private IdBestField As String

    <System.Runtime.Serialization.OptionalFieldAttribute()>
    Private IdBestForUrlField As String

    <System.Runtime.Serialization.OptionalFieldAttribute()>
    Private ObjectNameField As String

    <System.Runtime.Serialization.OptionalFieldAttribute()>
    Private UpdtimeObjectNameField As Date

    <System.Runtime.Serialization.OptionalFieldAttribute()>
    Private IsMultilingualField As Boolean

    <System.Runtime.Serialization.OptionalFieldAttribute()>
    Private LanguageCodeField As String

    ''' <summary>
    ''' The data contract serializer fills this during deserialization with any members that are not
    ''' declared on this class. It emits them again when the object is serialized, so unknown data
    ''' survives a read-modify-write round trip. It raises no change notification.
    ''' </summary>
    Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
        Get
            Return Me.extensionDataField
        End Get
        Set(value As System.Runtime.Serialization.ExtensionDataObject)
            Me.extensionDataField = value
        End Set
    End Property

    ''' <summary>
    ''' No Order is given here, so the default applies. Unordered members are written before all
    ''' ordered ones, which puts TimingInfo first, ahead of ObjectTypeId (Order 1).
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute()>
    Public Property TimingInfo() As String
        Get
            Return Me.TimingInfoField
        End Get
        Set(value As String)
            ' String setters compare references, not contents. Assigning Nothing over Nothing, or
            ' the same instance again, raises nothing. Assigning a different string instance with
            ' equal text still stores it and raises PropertyChanged.
            If Not Object.ReferenceEquals(Me.TimingInfoField, value) Then
                Me.TimingInfoField = value
                ' The literal must equal the property name exactly, or listeners that filter by
                ' name will miss the change. Renaming a property means updating its string too.
                Me.RaisePropertyChanged("TimingInfo")
            End If
        End Set
    End Property

    ''' <summary>
    ''' The Order values 1 to 19 fix the element sequence on the wire. Inserting a new member in the
    ''' middle, or renumbering, changes the layout the peer expects.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(Order:=1)>
    Public Property ObjectTypeId() As Integer
        Get
            Return Me.ObjectTypeIdField
        End Get
        Set(value As Integer)
            ' Value-type setters use Equals, so only a real change of value raises the event. For
            ' example, setting 5 when the field already holds 5 does nothing.
            If Not Me.ObjectTypeIdField.Equals(value) Then
                Me.ObjectTypeIdField = value
                Me.RaisePropertyChanged("ObjectTypeId")
            End If
        End Set
    End Property

    <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>
    Public Property Key() As String
        Get
            Return Me.KeyField
        End Get
        Set(value As String)
            If Not Object.ReferenceEquals(Me.KeyField, value) Then
                Me.KeyField = value
                Me.RaisePropertyChanged("Key")
            End If
        End Set
    End Property

    <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>
    Public Property Id() As String
        Get
            Return Me.IdField
        End Get
        Set(value As String)
            If Not Object.ReferenceEquals(Me.IdField, value) Then
                Me.IdField = value
                Me.RaisePropertyChanged("Id")
            End If
        End Set
    End Property

    <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>
    Public Property LanguageId() As Integer
        Get
            Return Me.LanguageIdField
        End Get
        Set(value As Integer)
            If Not Me.LanguageIdField.Equals(value) Then
                Me.LanguageIdField = value
                Me.RaisePropertyChanged("LanguageId")
            End If
        End Set
    End Property

    <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>
    Public Property Status() As Integer
        Get
            Return Me.StatusField
        End Get
        Set(value As Integer)
            If Not Me.StatusField.Equals(value) Then
                Me.StatusField = value
                Me.RaisePropertyChanged("Status")
            End If
        End Set
    End Property

    <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>
    Public Property UpdUser() As String
        Get
            Return Me.UpdUserField
        End Get
        Set(value As String)
            If Not Object.ReferenceEquals(Me.UpdUserField, value) Then
                Me.UpdUserField = value
                Me.RaisePropertyChanged("UpdUser")
            End If
        End Set
    End Property

    <System.Runtime.Serialization.DataMemberAttribute(Order:=7)>
    Public Property UpdTime() As Date
        Get
            Return Me.UpdTimeField
        End Get
        Set(value As Date)
            ' Date.Equals compares ticks only. A value with the same instant but a different Kind
            ' counts as unchanged, and the stored Kind is then left as it was.
            If Not Me.UpdTimeField.Equals(value) Then
                Me.UpdTimeField = value
                Me.RaisePropertyChanged("UpdTime")
            End If
        End Set
    End Property

    <System.Runtime.Serialization.DataMemberAttribute(Order:=8)>
    Public Property UpdServer() As String
        Get
            Return Me.UpdServerField
        End Get
        Set(value As String)
            If Not Object.ReferenceEquals(Me.UpdServerField, value) Then
                Me.UpdServerField = value
                Me.RaisePropertyChanged("UpdServer")
            End If
        End Set
    End Property

    ''' <summary>
    ''' CrTime has no setter logic tying it to UpdTime. The two dates are independent, and neither
    ''' is filled automatically.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(Order:=9)>
    Public Property CrTime() As Date
        Get
            Return Me.CrTimeField
        End Get
        Set(value As Date)
            If Not Me.CrTimeField.Equals(value) Then
                Me.CrTimeField = value
                Me.RaisePropertyChanged("CrTime")
            End If
        End Set
    End Property

    <System.Runtime.Serialization.DataMemberAttribute(Order:=10)>
    Public Property FremdId() As String
        Get
            Return Me.FremdIdField
        End Get
        Set(value As String)
            If Not Object.ReferenceEquals(Me.FremdIdField, value) Then
                Me.FremdIdField = value
                Me.RaisePropertyChanged("FremdId")
            End If
        End Set
    End Property

    <System.Runtime.Serialization.DataMemberAttribute(Order:=11)>
    Public Property Source() As String
        Get
            Return Me.SourceField
        End Get
        Set(value As String)
            If Not Object.ReferenceEquals(Me.SourceField, value) Then
                Me.SourceField = value
                Me.RaisePropertyChanged("Source")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Source_Changedate is kept separately from UpdTime. Setting Source does not touch it.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(Order:=12)>
    Public Property Source_Changedate() As Date
        Get
            Return Me.Source_ChangedateField
        End Get
        Set(value As Date)
            If Not Me.Source_ChangedateField.Equals(value) Then
                Me.Source_ChangedateField = value
                Me.RaisePropertyChanged("Source_Changedate")
            End If
        End Set
    End Property

    <System.Runtime.Serialization.DataMemberAttribute(Order:=13)>
    Public Property IdShort() As String
        Get
            Return Me.IdShortField
        End Get
        Set(value As String)
            If Not Object.ReferenceEquals(Me.IdShortField, value) Then
                Me.IdShortField = value
                Me.RaisePropertyChanged("IdShort")
            End If
        End Set
    End Property

    <System.Runtime.Serialization.DataMemberAttribute(Order:=14)>
    Public Property IdBest() As String
        Get
            Return Me.IdBestField
        End Get
        Set(value As String)
            If Not Object.ReferenceEquals(Me.IdBestField, value) Then
                Me.IdBestField = value
                Me.RaisePropertyChanged("IdBest")
            End If
        End Set
    End Property

    ''' <summary>
    ''' IdBestForUrl is stored exactly as assigned. No encoding or validation happens in this
    ''' setter.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(Order:=15)>
    Public Property IdBestForUrl() As String
        Get
            Return Me.IdBestForUrlField
        End Get
        Set(value As String)
            If Not Object.ReferenceEquals(Me.IdBestForUrlField, value) Then
                Me.IdBestForUrlField = value
                Me.RaisePropertyChanged("IdBestForUrl")
            End If
        End Set
    End Property

    <System.Runtime.Serialization.DataMemberAttribute(Order:=16)>
    Public Property ObjectName() As String
        Get
            Return Me.ObjectNameField
        End Get
        Set(value As String)
            If Not Object.ReferenceEquals(Me.ObjectNameField, value) Then
                Me.ObjectNameField = value
                Me.RaisePropertyChanged("ObjectName")
            End If
        End Set
    End Property

    ''' <summary>
    ''' UpdtimeObjectName is not updated when ObjectName changes. Callers must set both if both
    ''' should move.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(Order:=17)>
    Public Property UpdtimeObjectName() As Date
        Get
            Return Me.UpdtimeObjectNameField
        End Get
        Set(value As Date)
            If Not Me.UpdtimeObjectNameField.Equals(value) Then
                Me.UpdtimeObjectNameField = value
                Me.RaisePropertyChanged("UpdtimeObjectName")
            End If
        End Set
    End Property

    <System.Runtime.Serialization.DataMemberAttribute(Order:=18)>
    Public Property IsMultilingual() As Boolean
        Get
            Return Me.IsMultilingualField
        End Get
        Set(value As Boolean)
            ' Booleans follow the same Equals rule. Reassigning the current value does not notify.
            If Not Me.IsMultilingualField.Equals(value) Then
                Me.IsMultilingualField = value
                Me.RaisePropertyChanged("IsMultilingual")
            End If
        End Set
    End Property

    ''' <summary>
    ''' LanguageCode and LanguageId are independent members. Setting one never adjusts the other.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(Order:=19)>
    Public Property LanguageCode() As String
        Get
            Return Me.LanguageCodeField
        End Get
        Set(value As String)
            If Not Object.ReferenceEquals(Me.LanguageCodeField, value) Then
                Me.LanguageCodeField = value
                Me.RaisePropertyChanged("LanguageCode")
            End If
        End Set
    End Property

    ''' <summary>
    ''' In Visual Basic this declaration creates a hidden backing field named PropertyChangedEvent,
    ''' which RaisePropertyChanged reads directly.
    ''' </summary>
    Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Every property setter calls this after storing a new value. It is Protected so that derived
    ''' types can raise notifications for their own members the same way.
    ''' </summary>
    Protected Sub RaisePropertyChanged(propertyName As String)
        ' The delegate is copied to a local first. If another thread removes the last handler
        ' between the Nothing check and the invocation, the call still runs on the copy instead of
        ' hitting Nothing.
        Dim propertyChanged As System.ComponentModel.PropertyChangedEventHandler = Me.PropertyChangedEvent
        ' With no subscribers the backing field is Nothing, and the method returns without doing
        ' anything.
        If (Not (propertyChanged) Is Nothing) Then
            ' The sender is this instance, and the event arguments carry the changed property's
            ' name. Every subscribed handler runs synchronously on the calling thread before the
            ' setter returns.
            propertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End If
    End Sub
End Class

End Namespace
