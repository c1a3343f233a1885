Option Strict Off
Option Explicit On

Imports System
Imports System.Runtime.Serialization

Namespace srBenutzerkonto
    
    ''' <summary>
    ''' Base contract for the records exchanged with the service. Name and Namespace must match what
    ''' the service sends, or elements are not bound to this type. The KnownType entries let a
    ''' Lizenz_Client or Benutzer instance travel where a DataClass is declared; without them the
    ''' serializer rejects the derived type.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="DataClass", [Namespace]:="http://schemas.datacontract.org/2004/07/veldeDor.Library.mDM_Data_Access_6_0_DbCon"),  _
     System.SerializableAttribute(),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(Lizenz_Client)),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(Benutzer))>  _
    Public Class DataClass
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Kept out of the Serializable path; it is filled only by the data contract serializer
        ''' through ExtensionData.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField lets a stream written without this field still deserialize under
        ''' Serializable; the field then keeps its default.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TimingInfoField As String
        
        ''' <summary>
        ''' Only the property carries DataMember, so the data contract serializer fills this value
        ''' through the setter, which runs the change check. The Serializable path writes the field
        ''' directly, skipping the setter and PropertyChanged.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ObjectTypeIdField As Integer
        
        ''' <summary>
        ''' Under Serializable the field name itself is written to the stream, so renaming a backing
        ''' field breaks reading earlier binary streams. The data contract name comes from the
        ''' property, so it is not affected.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private KeyField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IdField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LanguageIdField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatusField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UpdUserField As String
        
        ''' <summary>
        ''' DataMember leaves IsRequired False, so a missing element keeps the field at its default:
        ''' Nothing for strings, 0 for numbers, Date.MinValue for dates, False for Boolean.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UpdTimeField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UpdServerField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CrTimeField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FremdIdField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SourceField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Source_ChangedateField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IdShortField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IdBestField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IdBestForUrlField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ObjectNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UpdtimeObjectNameField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IsMultilingualField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LanguageCodeField As String
        
        ''' <summary>
        ''' Holds elements this contract does not know, so a record read and sent back still carries
        ''' them. Hidden from property grids.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                ' Stays Nothing until the data contract serializer meets an element this contract
                ' does not map, or a caller assigns an object.
                Return Me.extensionDataField
            End Get
            Set
                ' Assigning Nothing drops any carried-over unknown elements, so they are not
                ' written the next time the record is serialized.
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' No Order means the default, which sorts before Order 1, so TimingInfo is always written
        ''' first. The numbers must follow the service's element sequence; an element arriving out
        ''' of that sequence is not read into its property.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property TimingInfo() As String
            Get
                ' Returns the raw field with no default applied, so callers must expect Nothing
                ' when the element was absent or never set.
                Return Me.TimingInfoField
            End Get
            Set
                ' Strings compare by reference, so assigning an equal string held in another
                ' instance still raises PropertyChanged.
                If (Object.ReferenceEquals(Me.TimingInfoField, value) <> true) Then
                    ' The field is stored before the event is raised, so a handler that reads
                    ' TimingInfo already sees the new value.
                    Me.TimingInfoField = value
                    Me.RaisePropertyChanged("TimingInfo")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Written second, right after TimingInfo, because its Order 1 follows TimingInfo's
        ''' default. Orders 1 to 19 are used once each in this class, so each member has a fixed
        ''' position in the sequence.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=1)>  _
        Public Property ObjectTypeId() As Integer
            Get
                Return Me.ObjectTypeIdField
            End Get
            Set
                ' Value types compare by Equals, so assigning the same number raises nothing.
                If (Me.ObjectTypeIdField.Equals(value) <> true) Then
                    ' Same order as the string setters, with the field updated first and then the
                    ' notification raised.
                    Me.ObjectTypeIdField = value
                    Me.RaisePropertyChanged("ObjectTypeId")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
        Public Property Key() As String
            Get
                Return Me.KeyField
            End Get
            Set
                ' ReferenceEquals(Nothing, Nothing) is True, so setting Nothing on a Key that is
                ' already Nothing raises no event.
                If (Object.ReferenceEquals(Me.KeyField, value) <> true) Then
                    Me.KeyField = value
                    Me.RaisePropertyChanged("Key")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
        Public Property Id() As String
            Get
                Return Me.IdField
            End Get
            Set
                ' Nothing and an empty string are different references, so setting "" on an Id
                ' that is still Nothing raises PropertyChanged and stores the empty string.
                If (Object.ReferenceEquals(Me.IdField, value) <> true) Then
                    Me.IdField = value
                    Me.RaisePropertyChanged("Id")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
        Public Property LanguageId() As Integer
            Get
                Return Me.LanguageIdField
            End Get
            Set
                ' Example: a new instance holds 0, so setting 0 leaves Equals True and raises
                ' nothing, while setting 7 stores 7 and raises "LanguageId".
                If (Me.LanguageIdField.Equals(value) <> true) Then
                    Me.LanguageIdField = value
                    Me.RaisePropertyChanged("LanguageId")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
        Public Property Status() As Integer
            Get
                Return Me.StatusField
            End Get
            Set
                ' The setter only checks for equality, so any Integer, including negative values,
                ' is accepted.
                If (Me.StatusField.Equals(value) <> true) Then
                    Me.StatusField = value
                    Me.RaisePropertyChanged("Status")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
        Public Property UpdUser() As String
            Get
                Return Me.UpdUserField
            End Get
            Set
                If (Object.ReferenceEquals(Me.UpdUserField, value) <> true) Then
                    Me.UpdUserField = value
                    Me.RaisePropertyChanged("UpdUser")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Written eighth (Order 7). A date the service omits arrives as Date.MinValue, which
        ''' callers must treat as "not set" rather than a real time.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=7)>  _
        Public Property UpdTime() As Date
            Get
                Return Me.UpdTimeField
            End Get
            Set
                ' Date.Equals compares ticks only, so the same instant with a different Kind
                ' raises no event and the stored Kind is not updated.
                If (Me.UpdTimeField.Equals(value) <> true) Then
                    Me.UpdTimeField = value
                    Me.RaisePropertyChanged("UpdTime")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)>  _
        Public Property UpdServer() As String
            Get
                Return Me.UpdServerField
            End Get
            Set
                If (Object.ReferenceEquals(Me.UpdServerField, value) <> true) Then
                    Me.UpdServerField = value
                    Me.RaisePropertyChanged("UpdServer")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' CrTime follows UpdServer in the sequence; its Order 9 only has to be higher than 8 and
        ''' lower than FremdId's 10.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=9)>  _
        Public Property CrTime() As Date
            Get
                Return Me.CrTimeField
            End Get
            Set
                If (Me.CrTimeField.Equals(value) <> true) Then
                    Me.CrTimeField = value
                    Me.RaisePropertyChanged("CrTime")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=10)>  _
        Public Property FremdId() As String
            Get
                Return Me.FremdIdField
            End Get
            Set
                If (Object.ReferenceEquals(Me.FremdIdField, value) <> true) Then
                    Me.FremdIdField = value
                    Me.RaisePropertyChanged("FremdId")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=11)>  _
        Public Property Source() As String
            Get
                Return Me.SourceField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SourceField, value) <> true) Then
                    Me.SourceField = value
                    Me.RaisePropertyChanged("Source")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=12)>  _
        Public Property Source_Changedate() As Date
            Get
                Return Me.Source_ChangedateField
            End Get
            Set
                ' Example: the field holds Date.MinValue, so assigning Date.MinValue raises
                ' nothing, while assigning any later instant stores it and raises
                ' "Source_Changedate".
                If (Me.Source_ChangedateField.Equals(value) <> true) Then
                    Me.Source_ChangedateField = value
                    Me.RaisePropertyChanged("Source_Changedate")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=13)>  _
        Public Property IdShort() As String
            Get
                Return Me.IdShortField
            End Get
            Set
                If (Object.ReferenceEquals(Me.IdShortField, value) <> true) Then
                    Me.IdShortField = value
                    Me.RaisePropertyChanged("IdShort")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=14)>  _
        Public Property IdBest() As String
            Get
                Return Me.IdBestField
            End Get
            Set
                If (Object.ReferenceEquals(Me.IdBestField, value) <> true) Then
                    Me.IdBestField = value
                    Me.RaisePropertyChanged("IdBest")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=15)>  _
        Public Property IdBestForUrl() As String
            Get
                Return Me.IdBestForUrlField
            End Get
            Set
                If (Object.ReferenceEquals(Me.IdBestForUrlField, value) <> true) Then
                    Me.IdBestForUrlField = value
                    Me.RaisePropertyChanged("IdBestForUrl")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=16)>  _
        Public Property ObjectName() As String
            Get
                Return Me.ObjectNameField
            End Get
            Set
                ' The event name must match the property name exactly, including case, or bindings
                ' on ObjectName do not refresh.
                If (Object.ReferenceEquals(Me.ObjectNameField, value) <> true) Then
                    Me.ObjectNameField = value
                    Me.RaisePropertyChanged("ObjectName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=17)>  _
        Public Property UpdtimeObjectName() As Date
            Get
                Return Me.UpdtimeObjectNameField
            End Get
            Set
                ' Same ticks-only comparison as UpdTime, so a value that differs only in Kind is
                ' ignored here as well.
                If (Me.UpdtimeObjectNameField.Equals(value) <> true) Then
                    Me.UpdtimeObjectNameField = value
                    Me.RaisePropertyChanged("UpdtimeObjectName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=18)>  _
        Public Property IsMultilingual() As Boolean
            Get
                Return Me.IsMultilingualField
            End Get
            Set
                ' A new instance already holds False, so the first assignment of False raises
                ' nothing; only True, or a later switch back, raises "IsMultilingual".
                If (Me.IsMultilingualField.Equals(value) <> true) Then
                    Me.IsMultilingualField = value
                    Me.RaisePropertyChanged("IsMultilingual")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=19)>  _
        Public Property LanguageCode() As String
            Get
                Return Me.LanguageCodeField
            End Get
            Set
                ' LanguageCode is Order 19, the last base member, so every Lizenz_Client member is
                ' written after it.
                If (Object.ReferenceEquals(Me.LanguageCodeField, value) <> true) Then
                    Me.LanguageCodeField = value
                    Me.RaisePropertyChanged("LanguageCode")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Setters also run while the serializer fills a new instance, before any handler can be
        ''' attached.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' The name passed must match the property name exactly; renaming a property requires
        ''' renaming its string as well. With no subscribers RaiseEvent does nothing.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' Handlers run one after another on the calling thread, before the setter returns. If
            ' a handler throws, the exception leaves the setter with the field already changed.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Derived contract with its own Namespace; its members are written after all DataClass members
    ''' and are read in that namespace, not the base one. Inherits ExtensionData and PropertyChanged
    ''' handling from DataClass.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="Lizenz_Client", [Namespace]:="Datas.Lizenz_Client"),  _
     System.SerializableAttribute()>  _
    Public Class Lizenz_Client
        Inherits DataClass
        
        ''' <summary>
        ''' These fields follow the same pattern as DataClass. Each keeps its type's default
        ''' (Nothing, Date.MinValue or 0) until set, and OptionalField covers binary streams that
        ''' lack it.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ApplicationField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ArtField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ID_BenutzerField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ID_DeviceField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Letzte_Lizenzierung_amField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Lizenz_NummerField As String
        
        ''' <summary>
        ''' Decimal keeps the scale it was assigned. A value first stored as 2.50 keeps that scale
        ''' until a value that differs numerically replaces it.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ObjectRecordVersionField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SqlSequenceField As Decimal
        
        ''' <summary>
        ''' These members carry no Order, so they are written alphabetically by name after the base
        ''' members; adding one shifts the sequence the service must accept.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Application() As String
            Get
                Return Me.ApplicationField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ApplicationField, value) <> true) Then
                    Me.ApplicationField = value
                    Me.RaisePropertyChanged("Application")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Art comes after Application because "Ap" sorts before "Ar", so the declared order here
        ''' already matches the written order.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Art() As String
            Get
                Return Me.ArtField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ArtField, value) <> true) Then
                    Me.ArtField = value
                    Me.RaisePropertyChanged("Art")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' ID_Benutzer sorts before ID_Device because "B" comes before "D" after the shared "ID_"
        ''' prefix.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ID_Benutzer() As String
            Get
                Return Me.ID_BenutzerField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ID_BenutzerField, value) <> true) Then
                    Me.ID_BenutzerField = value
                    Me.RaisePropertyChanged("ID_Benutzer")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ID_Device() As String
            Get
                Return Me.ID_DeviceField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ID_DeviceField, value) <> true) Then
                    Me.ID_DeviceField = value
                    Me.RaisePropertyChanged("ID_Device")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Letzte_Lizenzierung_am() As Date
            Get
                Return Me.Letzte_Lizenzierung_amField
            End Get
            Set
                ' Like the base Date properties, this compares ticks only, and an omitted element
                ' leaves Date.MinValue.
                If (Me.Letzte_Lizenzierung_amField.Equals(value) <> true) Then
                    Me.Letzte_Lizenzierung_amField = value
                    Me.RaisePropertyChanged("Letzte_Lizenzierung_am")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Written after Letzte_Lizenzierung_am because "Le" sorts before "Li". The underscores in
        ''' both names are part of the element names the service sends.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Lizenz_Nummer() As String
            Get
                Return Me.Lizenz_NummerField
            End Get
            Set
                If (Object.ReferenceEquals(Me.Lizenz_NummerField, value) <> true) Then
                    Me.Lizenz_NummerField = value
                    Me.RaisePropertyChanged("Lizenz_Nummer")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ObjectRecordVersion() As Decimal
            Get
                Return Me.ObjectRecordVersionField
            End Get
            Set
                ' Decimal.Equals compares value, so 1.0 and 1.00 count as equal and the stored
                ' scale is left unchanged.
                If (Me.ObjectRecordVersionField.Equals(value) <> true) Then
                    ' The field is replaced only when the new value differs numerically, so the
                    ' stored scale changes only together with the value.
                    Me.ObjectRecordVersionField = value
                    Me.RaisePropertyChanged("ObjectRecordVersion")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SqlSequence() As Decimal
            Get
                Return Me.SqlSequenceField
            End Get
            Set
                ' SqlSequence sorts last of the derived members and is therefore the final element
                ' written for a Lizenz_Client. The same value-based Decimal comparison applies as
                ' for ObjectRecordVersion.
                If (Me.SqlSequenceField.Equals(value) <> true) Then
                    Me.SqlSequenceField = value
                    Me.RaisePropertyChanged("SqlSequence")
                End If
            End Set
        End Property
    End Class
    
End Namespace
