' Defines two data-contract classes that carry records over a serialized service boundary and tell
' bound listeners when a value changes. Zahlungsmittel inherits DataClass, so its serialized form
' holds the base members first and then its own. Each property keeps its value in a private
' backing field. A setter writes the field and raises PropertyChanged only when the new value
' differs from the stored one. Serializer-created instances have their members filled through
' these same setters. Elements the contract does not know are kept in ExtensionData, so they
' survive a read-then-write round trip.
Option Strict On
Option Explicit On


Namespace srLizenz
    
    ''' <summary>
    ''' KnownType lists the eight derived contracts that DataContractSerializer may accept where
    ''' DataClass is declared, such as a DataClass-typed member or parameter. A derived type missing
    ''' from this list fails to deserialize in that position. Add a KnownType line here for every
    ''' new derived class that must travel as DataClass.
    ''' </summary>
    <System.Runtime.Serialization.DataContractAttribute(Name:="DataClass", [Namespace]:="http://schemas.datacontract.org/2004/07/veldeDor.Library.mDM_Data_Access_6_0_DbCon")>  _
    <System.SerializableAttribute(),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(srLizenz.Adresse)),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(srLizenz.Lizenz_Artikel)),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(srLizenz.Zahlungsmittel)),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(srLizenz.Firmen)),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(srLizenz.Kommunikation)),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(srLizenz.Lizenz_Client)),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(srLizenz.Benutzer)),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(srLizenz.Lizenz_Vertrag)),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>  _
    Public Class DataClass
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Holds the XML elements that matched no data member during deserialization and writes
        ''' them back on serialization. NonSerialized keeps this field out of BinaryFormatter-style
        ''' serialization, so the data is lost on that path.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField, repeated on each backing field, lets Serializable-based deserialization
        ''' accept a stream that lacks the field. The field then keeps its default, for example
        ''' Nothing for String, 0 for Integer and Date.MinValue for Date.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TimingInfoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ObjectTypeIdField As Integer
        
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
        ''' IExtensibleDataObject member that the serializer reads and writes itself. It raises no
        ''' PropertyChanged, unlike the data properties, and callers normally leave it alone.
        ''' </summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' With no Order, DataContractSerializer writes TimingInfo before the ordered members 1 to
        ''' 19. The order is no Order first, then by Order value, then alphabetically within the
        ''' same value, with base-class members ahead of derived ones.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property TimingInfo() As String
            Get
                Return Me.TimingInfoField
            End Get
            Set
                ' Strings are compared by reference and not by content. Assigning a second String
                ' instance holding the same text still stores it and raises the event, while
                ' assigning the very instance already held does nothing.
                If (Object.ReferenceEquals(Me.TimingInfoField, value) <> true) Then
                    Me.TimingInfoField = value
                    Me.RaisePropertyChanged("TimingInfo")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The Order values fix the element sequence in the XML. The receiving side expects this
        ''' sequence, so renumbering or inserting a member changes the wire format.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=1)>  _
        Public Property ObjectTypeId() As Integer
            Get
                Return Me.ObjectTypeIdField
            End Get
            Set
                ' Value types use Equals, so assigning the value already stored raises nothing.
                ' For example, setting ObjectTypeId to 7 twice raises PropertyChanged only the
                ' first time.
                If (Me.ObjectTypeIdField.Equals(value) <> true) Then
                    Me.ObjectTypeIdField = value
                    Me.RaisePropertyChanged("ObjectTypeId")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Key is bracketed because it is a reserved word in Visual Basic. The serialized element
        ''' name is still Key.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
        Public Property [Key]() As String
            Get
                Return Me.KeyField
            End Get
            Set
                If (Object.ReferenceEquals(Me.KeyField, value) <> true) Then
                    Me.KeyField = value
                    ' The event name passed must match the property name exactly, because bound
                    ' controls match on this string.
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
                If (Object.ReferenceEquals(Me.IdField, value) <> true) Then
                    Me.IdField = value
                    Me.RaisePropertyChanged("Id")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Same pattern as ObjectTypeId. A change from 1 to 2 raises PropertyChanged("LanguageId"),
        ''' and a repeat of 2 raises nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
        Public Property LanguageId() As Integer
            Get
                Return Me.LanguageIdField
            End Get
            Set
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=7)>  _
        Public Property UpdTime() As Date
            Get
                Return Me.UpdTimeField
            End Get
            Set
                ' DateTime.Equals compares only ticks and ignores Kind. A Utc value and a Local
                ' value with identical ticks count as equal, so the Kind of the stored value is
                ' kept and no event is raised.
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
        
        ''' <summary>
        ''' Source_Changedate follows Source in the element order, Order 12 after 11. Both are plain
        ''' fields that the setters do not check against each other.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=12)>  _
        Public Property Source_Changedate() As Date
            Get
                Return Me.Source_ChangedateField
            End Get
            Set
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
                If (Object.ReferenceEquals(Me.ObjectNameField, value) <> true) Then
                    Me.ObjectNameField = value
                    Me.RaisePropertyChanged("ObjectName")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' UpdtimeObjectName is a Date with the same tick-only comparison as UpdTime. An unset
        ''' value stays at Date.MinValue.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=17)>  _
        Public Property UpdtimeObjectName() As Date
            Get
                Return Me.UpdtimeObjectNameField
            End Get
            Set
                If (Me.UpdtimeObjectNameField.Equals(value) <> true) Then
                    Me.UpdtimeObjectNameField = value
                    Me.RaisePropertyChanged("UpdtimeObjectName")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Boolean Equals means that only a real flip, such as False to True, raises
        ''' PropertyChanged("IsMultilingual").
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=18)>  _
        Public Property IsMultilingual() As Boolean
            Get
                Return Me.IsMultilingualField
            End Get
            Set
                If (Me.IsMultilingualField.Equals(value) <> true) Then
                    Me.IsMultilingualField = value
                    Me.RaisePropertyChanged("IsMultilingual")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' LanguageCode is the last member of the base contract, Order 19. In derived types, their
        ''' own members follow it.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=19)>  _
        Public Property LanguageCode() As String
            Get
                Return Me.LanguageCodeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.LanguageCodeField, value) <> true) Then
                    Me.LanguageCodeField = value
                    Me.RaisePropertyChanged("LanguageCode")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The event is raised from the setters, including the setters the serializer calls while
        ''' filling a new instance. Handlers attached afterwards do not see those initial
        ''' assignments.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected, so derived classes such as Zahlungsmittel raise change notifications through
        ''' this one method. RaiseEvent does nothing when no handler is attached, so setters work on
        ''' instances nobody listens to.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The field is assigned before this call in every setter, so handlers that read the
            ' property see the new value. The sender is Me, so one handler can serve several
            ' instances.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' The contract uses its own XML namespace, distinct from the base contract's. Elements of this
    ''' type are matched by name and namespace, so changing either breaks exchange with the other
    ''' side.
    ''' </summary>
    <System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="Zahlungsmittel", [Namespace]:="Datas.Zahlungsmittel")>  _
    Public Class Zahlungsmittel
        Inherits srLizenz.DataClass
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ArtField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BezeichnungField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ID_BenutzerField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private KarteField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Karte_Authorisation_CodesField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private KarteJahrField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private KarteMonatField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private KarteNummerField As String
        
        ''' <summary>
        ''' The three Decimal fields default to 0 when absent from the stream.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ObjectRecordVersionField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SequenzField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SqlSequenceField As Decimal
        
        ''' <summary>
        ''' Art and the next four members carry no Order, so within this class they are written
        ''' first, alphabetically, ahead of the ordered KarteJahr, KarteMonat, KarteNummer,
        ''' ObjectRecordVersion, Sequenz and SqlSequence. All of this class's members follow the
        ''' base DataClass members.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Art() As String
            Get
                Return Me.ArtField
            End Get
            Set
                ' RaisePropertyChanged is the inherited Protected method, so listeners on a
                ' Zahlungsmittel receive base and derived property changes through one
                ' PropertyChanged event.
                If (Object.ReferenceEquals(Me.ArtField, value) <> true) Then
                    Me.ArtField = value
                    Me.RaisePropertyChanged("Art")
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
        Public Property Karte() As String
            Get
                Return Me.KarteField
            End Get
            Set
                If (Object.ReferenceEquals(Me.KarteField, value) <> true) Then
                    Me.KarteField = value
                    Me.RaisePropertyChanged("Karte")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Karte_Authorisation_Codes() As String
            Get
                Return Me.Karte_Authorisation_CodesField
            End Get
            Set
                If (Object.ReferenceEquals(Me.Karte_Authorisation_CodesField, value) <> true) Then
                    Me.Karte_Authorisation_CodesField = value
                    Me.RaisePropertyChanged("Karte_Authorisation_Codes")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 5 here is local to this class. The base class's Status also uses Order 5, and
        ''' there is no clash because base members are always written first.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
        Public Property KarteJahr() As String
            Get
                Return Me.KarteJahrField
            End Get
            Set
                If (Object.ReferenceEquals(Me.KarteJahrField, value) <> true) Then
                    Me.KarteJahrField = value
                    Me.RaisePropertyChanged("KarteJahr")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
        Public Property KarteMonat() As String
            Get
                Return Me.KarteMonatField
            End Get
            Set
                If (Object.ReferenceEquals(Me.KarteMonatField, value) <> true) Then
                    Me.KarteMonatField = value
                    Me.RaisePropertyChanged("KarteMonat")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=7)>  _
        Public Property KarteNummer() As String
            Get
                Return Me.KarteNummerField
            End Get
            Set
                If (Object.ReferenceEquals(Me.KarteNummerField, value) <> true) Then
                    Me.KarteNummerField = value
                    Me.RaisePropertyChanged("KarteNummer")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' ObjectRecordVersion is a Decimal. The class does not compare it or change it itself, so
        ''' whatever is assigned or deserialized is stored unchanged.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)>  _
        Public Property ObjectRecordVersion() As Decimal
            Get
                Return Me.ObjectRecordVersionField
            End Get
            Set
                ' Decimal.Equals compares numeric value and ignores scale. If 1.0 is stored and
                ' 1.00 is assigned, no event is raised and 1.0 stays stored with its original
                ' scale.
                If (Me.ObjectRecordVersionField.Equals(value) <> true) Then
                    Me.ObjectRecordVersionField = value
                    Me.RaisePropertyChanged("ObjectRecordVersion")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=9)>  _
        Public Property Sequenz() As Decimal
            Get
                Return Me.SequenzField
            End Get
            Set
                If (Me.SequenzField.Equals(value) <> true) Then
                    Me.SequenzField = value
                    Me.RaisePropertyChanged("Sequenz")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' SqlSequence is the last element of the Zahlungsmittel contract, Order 10. It has the
        ''' same Decimal comparison and defaults as Sequenz.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=10)>  _
        Public Property SqlSequence() As Decimal
            Get
                Return Me.SqlSequenceField
            End Get
            Set
                ' The check means that repeated assignment of an equal number, for example 42 then
                ' 42.0, leaves the field and listeners untouched.
                If (Me.SqlSequenceField.Equals(value) <> true) Then
                    Me.SqlSequenceField = value
                    Me.RaisePropertyChanged("SqlSequence")
                End If
            End Set
        End Property
    End Class
    
End Namespace
