Option Strict Off
Option Explicit On

Imports mDmShareds.mDataClass.Anwendungsstruktur
Imports mSecureReaderDataAccess.srStammdaten

Namespace srStammdaten

    <System.Serializable(),
        System.Diagnostics.DebuggerStepThroughAttribute(),
        System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),
        System.Runtime.Serialization.DataContract(Name:="Berufstitel", [Namespace]:="Datas.Berufstitel")>
    Partial Public Class Berufstitel
        Inherits DataClass

        ''' <summary>
        ''' Job-title record. None of its members carry an Order, so after the DataClass members
        ''' they are written in ordinal name order: Beschreibung, Bezeichnung, Code, ID_Briefanrede,
        ''' ObjectRecordVersion, SqlSequence. Each of its properties has its own backing field and
        ''' is not inherited from a sibling class with the same member names.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private BeschreibungField As String

        ''' <summary>
        ''' Like every field in this class it starts as Nothing. It stays Nothing when the element
        ''' is absent, because DataMember leaves IsRequired at False and the serializer runs no
        ''' setter for a missing element.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private BezeichnungField As String

        ''' <summary>
        ''' Code, Bezeichnung and Beschreibung are independent strings. No setter here derives one
        ''' from another, so changing Code leaves the other two as they were.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private CodeField As String

        ''' <summary>
        ''' Held as plain text. No setter in this class looks it up or validates it against another
        ''' record, so any string, an empty string or Nothing is stored as given.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private ID_BriefanredeField As String

        ''' <summary>
        ''' Decimal defaults to 0, so a record that never received this element cannot be told apart
        ''' from one that carried an explicit 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private ObjectRecordVersionField As Decimal

        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private SqlSequenceField As Decimal

        ''' <summary>
        ''' A full Berufstitel record has 26 elements: the 20 from DataClass first, then these six.
        ''' Each setter in this class touches only its own field and raises exactly one
        ''' PropertyChanged carrying its own property name.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>
        Public Property Beschreibung() As String
            Get
                ' Returns the stored reference with no copy or trimming. .NET strings are
                ' immutable, so callers cannot alter the stored text through the returned value.
                Return Me.BeschreibungField
            End Get
            Set(ByVal value As String)
                ' ReferenceEquals compares string instances, not text. An equal string that is a
                ' different instance is still stored and still raises PropertyChanged. Nothing
                ' over Nothing raises nothing, while Nothing to "" does raise. Every String setter
                ' in this file follows this rule.
                If (Object.ReferenceEquals(Me.BeschreibungField, value) <> True) Then
                    ' The field is assigned before the event is raised, so a handler that reads
                    ' Beschreibung sees the new value. With the two lines swapped, handlers would
                    ' read the old text.
                    Me.BeschreibungField = value
                    ' If a handler throws, the exception leaves the setter with the field already
                    ' changed. Nothing here rolls the assignment back.
                    Me.RaisePropertyChanged("Beschreibung")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()>
        Public Property Bezeichnung() As String
            Get
                Return Me.BezeichnungField
            End Get
            Set(ByVal value As String)
                ' The property carries the DataMember, so the data contract serializer fills this
                ' element by calling this setter while reading. The ReferenceEquals check and the
                ' event call run for each incoming value too.
                If (Object.ReferenceEquals(Me.BezeichnungField, value) <> True) Then
                    Me.BezeichnungField = value
                    Me.RaisePropertyChanged("Bezeichnung")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()>
        Public Property Code() As String
            Get
                Return Me.CodeField
            End Get
            Set(ByVal value As String)
                ' Example: Code holds the literal "AB". Assigning New String(New Char() {"A"c,
                ' "B"c}) passes this check because the two strings are different instances, so the
                ' field is replaced and one event fires although the text is unchanged.
                If (Object.ReferenceEquals(Me.CodeField, value) <> True) Then
                    Me.CodeField = value
                    Me.RaisePropertyChanged("Code")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()>
        Public Property ID_Briefanrede() As String
            Get
                Return Me.ID_BriefanredeField
            End Get
            Set(ByVal value As String)
                If (Object.ReferenceEquals(Me.ID_BriefanredeField, value) <> True) Then
                    Me.ID_BriefanredeField = value
                    Me.RaisePropertyChanged("ID_Briefanrede")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()>
        Public Property ObjectRecordVersion() As Decimal
            Get
                Return Me.ObjectRecordVersionField
            End Get
            Set(ByVal value As Decimal)
                ' Value-type setters compare with Equals, so assigning the current value again
                ' stores nothing and raises nothing.
                If (Me.ObjectRecordVersionField.Equals(value) <> True) Then
                    ' Example: with ObjectRecordVersion at 3, assigning 3 stores nothing and
                    ' raises nothing. Assigning 4 stores 4 and raises one event named
                    ' "ObjectRecordVersion".
                    Me.ObjectRecordVersionField = value
                    Me.RaisePropertyChanged("ObjectRecordVersion")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()>
        Public Property SqlSequence() As Decimal
            Get
                Return Me.SqlSequenceField
            End Get
            Set(ByVal value As Decimal)
                ' Any Decimal is accepted, from about minus to plus 7.9E28 with up to 28 decimal
                ' places. No range or sign check is made before storing.
                If (Me.SqlSequenceField.Equals(value) <> True) Then
                    Me.SqlSequenceField = value
                    Me.RaisePropertyChanged("SqlSequence")
                End If
            End Set
        End Property

    End Class

    <System.Serializable(),
        System.Diagnostics.DebuggerStepThroughAttribute(),
        System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),
        System.Runtime.Serialization.DataContractAttribute(Name:="DataClass", [Namespace]:="http://schemas.datacontract.org/2004/07/veldeDor.Library.mDM_Data_Access_6_0_DbCon"),
        System.Runtime.Serialization.KnownType(GetType(Label)),
        System.Runtime.Serialization.KnownType(GetType(Laender)),
        System.Runtime.Serialization.KnownType(GetType(Anrede)),
        System.Runtime.Serialization.KnownType(GetType(Briefanreden)),
        System.Runtime.Serialization.KnownType(GetType(Languages)),
        System.Runtime.Serialization.KnownType(GetType(Berufstitel))>
    Partial Public Class DataClass
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged

        ''' <summary>
        ''' Base for every record in this file; its members are written before any derived members.
        ''' A derived type can travel where a DataClass is expected only because it is listed in a
        ''' KnownType attribute on this class. A new subclass needs its own entry there, or
        ''' deserializing it fails. NonSerialized keeps the extension data out of [Serializable]
        ''' runtime serialization, so unknown elements are round-tripped only through the data
        ''' contract path.
        ''' </summary>
        <System.NonSerialized()>
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject

        ''' <summary>
        ''' With a DataContract on the class, the data contract serializer uses DataMember and
        ''' ignores OptionalField. OptionalField matters only for [Serializable] runtime
        ''' deserialization, where a stream lacking this field leaves it at its default instead of
        ''' failing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private TimingInfoField As String

        ''' <summary>
        ''' With Integer, Short, Decimal, Boolean and Date fields, the default value and an absent
        ''' element give the same result. Only the String fields can show absence as Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private ObjectTypeIdField As Integer

        ''' <summary>
        ''' Key, Id, IdShort, IdBest and IdBestForUrl are five separate strings. Nothing in this
        ''' class derives one from another or keeps them consistent, so a caller that changes Id
        ''' must set the others itself if they should match.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private KeyField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private IdField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private LanguageIdField As Integer

        ''' <summary>
        ''' Any Integer is accepted. The class defines no set of valid Status values and makes no
        ''' range check.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private StatusField As Integer

        ''' <summary>
        ''' UpdUser, UpdTime and UpdServer are each stored only when their own setter runs. No
        ''' setter in this class stamps any of them as a side effect.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private UpdUserField As String

        ''' <summary>
        ''' A record without this element leaves the field at Date.MinValue rather than Nothing,
        ''' because Date is a value type.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private UpdTimeField As Date

        ''' <summary>
        ''' A plain string. Like every String member here, an empty string and Nothing are different
        ''' values, and each goes on the wire in its own form.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private UpdServerField As String

        ''' <summary>
        ''' As with UpdTime, a missing element leaves Date.MinValue. Because EmitDefaultValue is
        ''' left at True, that value is written back on the next send rather than omitted.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private CrTimeField As Date

        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private FremdIdField As String

        ''' <summary>
        ''' FremdId, Source and Source_Changedate are stored independently. Setting Source does not
        ''' update Source_Changedate or FremdId.
        ''' </summary>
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

        ''' <summary>
        ''' Setting ObjectName does not touch UpdtimeObjectName. Each of the two changes only when
        ''' it is assigned itself.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private ObjectNameField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private UpdtimeObjectNameField As Date

        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private IsMultilingualField As Boolean

        ''' <summary>
        ''' LanguageCode and LanguageId are kept separately. Neither setter updates the other, so
        ''' the two can disagree if a caller sets only one.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private LanguageCodeField As String

        ''' <summary>
        ''' Holds elements the contract does not know, such as members the service added, so they
        ''' are written back unchanged when this object is sent again. The setter raises no
        ''' PropertyChanged, so replacing it is invisible to listeners.
        ''' </summary>
        Public Property ExtensionData() As Global.System.Runtime.Serialization.ExtensionDataObject Implements Global.System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                ' Returns the same ExtensionDataObject that the serializer stored while reading,
                ' or Nothing for an object that was built in code and never deserialized.
                Return Me.extensionDataField
            End Get
            Set(ByVal value As Global.System.Runtime.Serialization.ExtensionDataObject)
                ' Assigning Nothing drops the unknown elements kept from the last read. A later
                ' send then writes only the members this contract declares.
                Me.extensionDataField = value
            End Set
        End Property

        ''' <summary>
        ''' With no Order, TimingInfo sorts ahead of every ordered member and is the first element
        ''' of every record.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>
        Public Property TimingInfo As String
            Get
                ' Every getter in this class returns its field directly and has no other effect.
                ' Reading a property never raises PropertyChanged.
                Return Me.TimingInfoField
            End Get
            Set(ByVal value As String)
                ' Because the serializer calls this setter during reading, a deserialized object
                ' that holds a non-Nothing TimingInfo has already passed through this check once.
                If (Object.ReferenceEquals(Me.TimingInfoField, value) <> True) Then
                    Me.TimingInfoField = value
                    Me.RaisePropertyChanged("TimingInfo")
                End If
            End Set
        End Property

        ''' <summary>
        ''' The serializer reads elements in contract sequence: TimingInfo first (no Order), then
        ''' Orders 1 to 19. An element arriving out of that sequence is not bound to its property,
        ''' which stays at its default, and is kept in ExtensionData instead. Order values and
        ''' property names must therefore match the service's contract exactly.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=1)>
        Public Property ObjectTypeId As Integer
            Get
                ' Across the 20 DataClass elements, the sequence on the wire is TimingInfo, then
                ' Order 1 ObjectTypeId through Order 19 LanguageCode. Derived classes add their
                ' own members only after all 20.
                Return Me.ObjectTypeIdField
            End Get
            Set(ByVal value As Integer)
                ' Integer.Equals compares values. Example: 7 over 7 does nothing, while 7 over 0
                ' stores 7 and raises "ObjectTypeId" once.
                If (Me.ObjectTypeIdField.Equals(value) <> True) Then
                    Me.ObjectTypeIdField = value
                    Me.RaisePropertyChanged("ObjectTypeId")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Members without an explicit Name go on the wire under the property name, case-sensitive.
        ''' Renaming Key renames its element.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>
        Public Property Key As String
            Get
                ' Returns Nothing until a value is set or read from a record, because String
                ' fields have no other default.
                Return Me.KeyField
            End Get
            Set(ByVal value As String)
                If (Object.ReferenceEquals(Me.KeyField, value) <> True) Then
                    Me.KeyField = value
                    Me.RaisePropertyChanged("Key")
                End If
            End Set
        End Property

        ''' <summary>
        ''' EmitDefaultValue is left at its default of True, so an Id of Nothing is still written as
        ''' an element marked nil rather than left out. The same holds for every member in this
        ''' file.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>
        Public Property Id As String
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

        ''' <summary>
        ''' A record without this element reads as 0, the same as an explicit 0. Status and
        ''' ObjectTypeId behave alike.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>
        Public Property LanguageId As Integer
            Get
                Return Me.LanguageIdField
            End Get
            Set(ByVal value As Integer)
                ' Example: LanguageId at 0, assigning 2 stores 2 and raises "LanguageId".
                ' Assigning 2 again raises nothing, and negative values are stored as well.
                If (Me.LanguageIdField.Equals(value) <> True) Then
                    Me.LanguageIdField = value
                    Me.RaisePropertyChanged("LanguageId")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>
        Public Property Status As Integer
            Get
                Return Me.StatusField
            End Get
            Set(ByVal value As Integer)
                ' Status and ObjectTypeId use the same value comparison. An unchanged number never
                ' reaches the event.
                If (Me.StatusField.Equals(value) <> True) Then
                    Me.StatusField = value
                    Me.RaisePropertyChanged("Status")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>
        Public Property UpdUser As String
            Get
                Return Me.UpdUserField
            End Get
            Set(ByVal value As String)
                ' Assigning a user name here does not stamp UpdTime or UpdServer. Callers set
                ' those with their own setters.
                If (Object.ReferenceEquals(Me.UpdUserField, value) <> True) Then
                    Me.UpdUserField = value
                    Me.RaisePropertyChanged("UpdUser")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=7)>
        Public Property UpdTime As Date
            Get
                ' Date is a value type, so the getter hands out a copy. Changing the returned
                ' value cannot alter the stored field.
                Return Me.UpdTimeField
            End Get
            Set(ByVal value As Date)
                ' DateTime.Equals compares ticks only and ignores Kind. Assigning the same ticks
                ' with a different Kind (Utc instead of Local) leaves the old value and its Kind
                ' in place and raises nothing. CrTime, Source_Changedate and UpdtimeObjectName
                ' behave the same way.
                If (Me.UpdTimeField.Equals(value) <> True) Then
                    ' The new value is stored with its own Kind. Only a change in ticks gets past
                    ' the check above, so the Kind can change only together with the ticks.
                    Me.UpdTimeField = value
                    Me.RaisePropertyChanged("UpdTime")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)>
        Public Property UpdServer As String
            Get
                Return Me.UpdServerField
            End Get
            Set(ByVal value As String)
                ' Same reference rule as the other String setters. Assigning the same instance
                ' twice raises the event only the first time.
                If (Object.ReferenceEquals(Me.UpdServerField, value) <> True) Then
                    Me.UpdServerField = value
                    Me.RaisePropertyChanged("UpdServer")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=9)>
        Public Property CrTime As Date
            Get
                Return Me.CrTimeField
            End Get
            Set(ByVal value As Date)
                ' On a fresh object, assigning Date.MinValue raises nothing, because the field
                ' already holds that default and Equals sees no change.
                If (Me.CrTimeField.Equals(value) <> True) Then
                    Me.CrTimeField = value
                    Me.RaisePropertyChanged("CrTime")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=10)>
        Public Property FremdId As String
            Get
                Return Me.FremdIdField
            End Get
            Set(ByVal value As String)
                ' FremdId is stored as given. No lookup or format check is done in this class.
                If (Object.ReferenceEquals(Me.FremdIdField, value) <> True) Then
                    Me.FremdIdField = value
                    Me.RaisePropertyChanged("FremdId")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=11)>
        Public Property Source As String
            Get
                Return Me.SourceField
            End Get
            Set(ByVal value As String)
                ' Example: Source is Nothing, and assigning "" stores the empty string and raises
                ' "Source" once. Assigning Nothing afterwards raises again, since the two differ
                ' by reference.
                If (Object.ReferenceEquals(Me.SourceField, value) <> True) Then
                    Me.SourceField = value
                    Me.RaisePropertyChanged("Source")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=12)>
        Public Property Source_Changedate As Date
            Get
                Return Me.Source_ChangedateField
            End Get
            Set(ByVal value As Date)
                ' Like the other Date setters, only a difference in ticks counts as a change here.
                If (Me.Source_ChangedateField.Equals(value) <> True) Then
                    Me.Source_ChangedateField = value
                    Me.RaisePropertyChanged("Source_Changedate")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=13)>
        Public Property IdShort As String
            Get
                Return Me.IdShortField
            End Get
            Set(ByVal value As String)
                ' IdShort is not shortened from Id or derived from it by this setter. Whatever
                ' string is assigned is stored unchanged.
                If (Object.ReferenceEquals(Me.IdShortField, value) <> True) Then
                    Me.IdShortField = value
                    Me.RaisePropertyChanged("IdShort")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=14)>
        Public Property IdBest As String
            Get
                Return Me.IdBestField
            End Get
            Set(ByVal value As String)
                ' IdBest is set only through this setter or by deserialization. No other member of
                ' this class writes to its field.
                If (Object.ReferenceEquals(Me.IdBestField, value) <> True) Then
                    Me.IdBestField = value
                    Me.RaisePropertyChanged("IdBest")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=15)>
        Public Property IdBestForUrl As String
            Get
                Return Me.IdBestForUrlField
            End Get
            Set(ByVal value As String)
                ' Stores the text exactly as given. This class applies no escaping or encoding.
                If (Object.ReferenceEquals(Me.IdBestForUrlField, value) <> True) Then
                    Me.IdBestForUrlField = value
                    Me.RaisePropertyChanged("IdBestForUrl")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=16)>
        Public Property ObjectName As String
            Get
                Return Me.ObjectNameField
            End Get
            Set(ByVal value As String)
                ' Setting ObjectName leaves UpdtimeObjectName untouched. The two change only when
                ' each is assigned.
                If (Object.ReferenceEquals(Me.ObjectNameField, value) <> True) Then
                    Me.ObjectNameField = value
                    Me.RaisePropertyChanged("ObjectName")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=17)>
        Public Property UpdtimeObjectName As Date
            Get
                Return Me.UpdtimeObjectNameField
            End Get
            Set(ByVal value As Date)
                ' Same tick-only comparison as UpdTime. Date.MinValue is what an unread or
                ' never-set value holds.
                If (Me.UpdtimeObjectNameField.Equals(value) <> True) Then
                    Me.UpdtimeObjectNameField = value
                    Me.RaisePropertyChanged("UpdtimeObjectName")
                End If
            End Set
        End Property

        ''' <summary>
        ''' A record without this element reads as False, so an absent value and an explicit False
        ''' cannot be told apart.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=18)>
        Public Property IsMultilingual As Boolean
            Get
                Return Me.IsMultilingualField
            End Get
            Set(ByVal value As Boolean)
                ' A Boolean has only two values, so every real change is a flip and raises the
                ' event. Assigning the current value raises nothing.
                If (Me.IsMultilingualField.Equals(value) <> True) Then
                    Me.IsMultilingualField = value
                    Me.RaisePropertyChanged("IsMultilingual")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=19)>
        Public Property LanguageCode As String
            Get
                Return Me.LanguageCodeField
            End Get
            Set(ByVal value As String)
                ' LanguageCode is not checked against LanguageId or IsMultilingual. Any string is
                ' stored as given.
                If (Object.ReferenceEquals(Me.LanguageCodeField, value) <> True) Then
                    Me.LanguageCodeField = value
                    Me.RaisePropertyChanged("LanguageCode")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Every derived record raises through this one event. A single handler attached to a
        ''' Laender object therefore hears changes to both its own members and the inherited ones.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged

        ''' <summary>
        ''' Runs every handler synchronously before the setter returns; RaiseEvent does nothing when
        ''' no handler is attached. The name passed must equal the property name exactly, because
        ''' listeners such as data bindings match on that string.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' The sender is Me, so for a Label object listeners receive the Label itself and can
            ' cast it to the derived type to read its other members.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub

    End Class

    <System.Serializable(),
        System.Diagnostics.DebuggerStepThroughAttribute(),
        System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),
        System.Runtime.Serialization.DataContract(Name:="Label", [Namespace]:="Datas.Label")>
    Partial Public Class Label
        Inherits DataClass

        ''' <summary>
        ''' Translated-label record with one Wert and five per-language values. Each value is a
        ''' separate contract member with its own change notification.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private ObjectRecordVersionField As Decimal

        ''' <summary>
        ''' Schluessel is a string of its own, separate from the inherited Key. Setting one leaves
        ''' the other unchanged.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private SchluesselField As String

        ''' <summary>
        ''' SqlSequence here has its own field and event, apart from the members of the same name in
        ''' the other record classes. No value is shared between instances or classes.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private SqlSequenceField As Decimal

        ''' <summary>
        ''' Wert is not computed from the five language values, nor they from it. Each of the six
        ''' text members changes only through its own setter.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private WertField As String

        ''' <summary>
        ''' Like the other language values, this field starts as Nothing and stays so when its
        ''' element is absent.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private germanWertField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private italianWertField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private frenchWertField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private spanishWertField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private englishWertField As String

        ''' <summary>
        ''' DataClass has no ObjectRecordVersion, so this declaration shadows nothing. It is a
        ''' member of Label alone, written after all 20 inherited elements, giving 29 elements per
        ''' Label record.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>
        Public Property ObjectRecordVersion() As Decimal
            Get
                Return Me.ObjectRecordVersionField
            End Get
            Set(ByVal value As Decimal)
                ' Example: ObjectRecordVersion at 0, assigning 1 stores 1 and raises
                ' "ObjectRecordVersion". A second assignment of 1 does nothing.
                If (Me.ObjectRecordVersionField.Equals(value) <> True) Then
                    Me.ObjectRecordVersionField = value
                    Me.RaisePropertyChanged("ObjectRecordVersion")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()>
        Public Property Schluessel() As String
            Get
                Return Me.SchluesselField
            End Get
            Set(ByVal value As String)
                ' Same reference rule as the other String setters. The literal Nothing assigned
                ' over Nothing never raises.
                If (Object.ReferenceEquals(Me.SchluesselField, value) <> True) Then
                    Me.SchluesselField = value
                    Me.RaisePropertyChanged("Schluessel")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()>
        Public Property SqlSequence() As Decimal
            Get
                Return Me.SqlSequenceField
            End Get
            Set(ByVal value As Decimal)
                ' Decimal value comparison. Only a numerically different value is stored and
                ' announced.
                If (Me.SqlSequenceField.Equals(value) <> True) Then
                    Me.SqlSequenceField = value
                    Me.RaisePropertyChanged("SqlSequence")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()>
        Public Property Wert() As String
            Get
                Return Me.WertField
            End Get
            Set(ByVal value As String)
                ' Wert is stored alone. Setting it does not copy the text into any
                ' language-specific member.
                If (Object.ReferenceEquals(Me.WertField, value) <> True) Then
                    Me.WertField = value
                    Me.RaisePropertyChanged("Wert")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Element names are matched case-sensitively, so germanWert is read only under this
        ''' lowercase spelling.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>
        Public Property germanWert() As String
            Get
                Return Me.germanWertField
            End Get
            Set(ByVal value As String)
                ' The event name is the lowercase property name, matching the element name, so a
                ' binding to germanWert must use that exact spelling.
                If (Object.ReferenceEquals(Me.germanWertField, value) <> True) Then
                    Me.germanWertField = value
                    Me.RaisePropertyChanged("germanWert")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()>
        Public Property italianWert() As String
            Get
                Return Me.italianWertField
            End Get
            Set(ByVal value As String)
                ' As with germanWert, the property name, the event string and the element name all
                ' use the same lowercase spelling.
                If (Object.ReferenceEquals(Me.italianWertField, value) <> True) Then
                    Me.italianWertField = value
                    Me.RaisePropertyChanged("italianWert")
                End If
            End Set
        End Property

        ''' <summary>
        ''' The six members above have no Order and are written first, in ordinal name order with
        ''' capitals before lowercase: ObjectRecordVersion, Schluessel, SqlSequence, Wert,
        ''' germanWert, italianWert. frenchWert, spanishWert and englishWert follow as Orders 6 to
        ''' 8. Renaming a member changes both its element name and, for the unordered ones, its
        ''' place in that sequence.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(order:=6)>
        Public Property frenchWert() As String
            Get
                ' Orders 1 to 5 are unused in Label. Only relative order counts, so 6, 7 and 8
                ' simply place these three after the six unordered members.
                Return Me.frenchWertField
            End Get
            Set(ByVal value As String)
                ' Setting frenchWert does not update Wert or any other language value.
                If (Object.ReferenceEquals(Me.frenchWertField, value) <> True) Then
                    Me.frenchWertField = value
                    Me.RaisePropertyChanged("frenchWert")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(order:=7)>
        Public Property spanishWert() As String
            Get
                Return Me.spanishWertField
            End Get
            Set(ByVal value As String)
                ' Same reference rule as the other String setters in Label.
                If (Object.ReferenceEquals(Me.spanishWertField, value) <> True) Then
                    Me.spanishWertField = value
                    Me.RaisePropertyChanged("spanishWert")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(order:=8)>
        Public Property englishWert() As String
            Get
                Return Me.englishWertField
            End Get
            Set(ByVal value As String)
                ' englishWert carries the highest Order, 8, and is therefore the last element of a
                ' Label record.
                If (Object.ReferenceEquals(Me.englishWertField, value) <> True) Then
                    Me.englishWertField = value
                    Me.RaisePropertyChanged("englishWert")
                End If
            End Set
        End Property

    End Class

    <System.Serializable(),
        System.Diagnostics.DebuggerStepThroughAttribute(),
        System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),
        System.Runtime.Serialization.DataContract(Name:="Laender", [Namespace]:="Datas.Laender")>
    Partial Public Class Laender
        Inherits DataClass

        ''' <summary>
        ''' Country record. Its elements are qualified with its own contract namespace, while the
        ''' inherited members stay in the DataClass namespace.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private BeschreibungField As String

        ''' <summary>
        ''' Bezeichnung in Laender is a separate member from the Bezeichnung of Berufstitel, Anrede
        ''' and Briefanreden. Each class has its own field.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private BezeichnungField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private CodeField As String

        ''' <summary>
        ''' Stored as String, so leading zeros or a leading plus sign survive exactly as given.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private DialCodeField As String

        ''' <summary>
        ''' Flag_1, Flag_2, isDefault, useMwSt and usePorto are Short, not Boolean. The type is part
        ''' of the contract, so changing it changes how the element is read and written.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private Flag_1Field As Short

        ''' <summary>
        ''' Like Flag_1, any Short from -32768 to 32767 is stored. No limit to 0 and 1 is enforced.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private Flag_2Field As Short

        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private isDefaultField As Short

        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private IsoCodeField As String

        ''' <summary>
        ''' IsoCode and IsoCode2 are independent strings. Neither setter derives or checks the
        ''' other, and no length check is made.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private IsoCode2Field As String

        ''' <summary>
        ''' IsoNum is a String, so a value such as "040" keeps its leading zero, which an Integer
        ''' field would drop.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private IsoNumField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private KontinentCodeField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private MwSt_CodeField As String

        ''' <summary>
        ''' Here ObjectRecordVersion carries Order 12, while in the other four record classes it has
        ''' no Order. Its place on the wire therefore differs per class.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private ObjectRecordVersionField As Decimal

        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private Porto_BerechnungsartField As String

        ''' <summary>
        ''' Preis is Decimal, so values such as 0.1 are held exactly, without binary floating-point
        ''' rounding.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private PreisField As Decimal

        ''' <summary>
        ''' Sequenz and SqlSequence are two distinct Decimal members. No setter keeps them in step.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private SequenzField As Decimal

        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private SqlSequenceField As Decimal

        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private useMwStField As Short

        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private usePortoField As Short

        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private Waehrung_CodeField As String

        ''' <summary>
        ''' A full Laender record has 40 elements: the 20 DataClass elements, then these seven
        ''' unordered ones, then the 13 with Orders 7 to 19.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>
        Public Property Beschreibung() As String
            Get
                Return Me.BeschreibungField
            End Get
            Set(ByVal value As String)
                ' Same reference rule as the other String setters. A new instance with equal text
                ' still raises.
                If (Object.ReferenceEquals(Me.BeschreibungField, value) <> True) Then
                    Me.BeschreibungField = value
                    Me.RaisePropertyChanged("Beschreibung")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()>
        Public Property Bezeichnung() As String
            Get
                Return Me.BezeichnungField
            End Get
            Set(ByVal value As String)
                If (Object.ReferenceEquals(Me.BezeichnungField, value) <> True) Then
                    Me.BezeichnungField = value
                    Me.RaisePropertyChanged("Bezeichnung")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()>
        Public Property Code() As String
            Get
                Return Me.CodeField
            End Get
            Set(ByVal value As String)
                ' Code in Laender is stored as given, with no check that it matches IsoCode or
                ' IsoCode2.
                If (Object.ReferenceEquals(Me.CodeField, value) <> True) Then
                    Me.CodeField = value
                    Me.RaisePropertyChanged("Code")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()>
        Public Property DialCode() As String
            Get
                Return Me.DialCodeField
            End Get
            Set(ByVal value As String)
                If (Object.ReferenceEquals(Me.DialCodeField, value) <> True) Then
                    Me.DialCodeField = value
                    Me.RaisePropertyChanged("DialCode")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()>
        Public Property Flag_1() As Short
            Get
                Return Me.Flag_1Field
            End Get
            Set(ByVal value As Short)
                ' Example: Flag_1 at 0, assigning 1 stores it and raises "Flag_1". Assigning 1
                ' again does nothing. A value such as -5 is accepted as well.
                If (Me.Flag_1Field.Equals(value) <> True) Then
                    Me.Flag_1Field = value
                    Me.RaisePropertyChanged("Flag_1")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()>
        Public Property Flag_2() As Short
            Get
                Return Me.Flag_2Field
            End Get
            Set(ByVal value As Short)
                If (Me.Flag_2Field.Equals(value) <> True) Then
                    Me.Flag_2Field = value
                    Me.RaisePropertyChanged("Flag_2")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()>
        Public Property isDefault() As Short
            Get
                Return Me.isDefaultField
            End Get
            Set(ByVal value As Short)
                ' isDefault is a Short like the flags. Setting it on one Laender object does not
                ' clear it on any other, because each instance has its own field.
                If (Me.isDefaultField.Equals(value) <> True) Then
                    Me.isDefaultField = value
                    Me.RaisePropertyChanged("isDefault")
                End If
            End Set
        End Property

        ''' <summary>
        ''' The seven members above have no Order and are written first, by ordinal name:
        ''' Beschreibung, Bezeichnung, Code, DialCode, Flag_1, Flag_2, isDefault. From here Orders 7
        ''' to 19 fix the sequence.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(order:=7)>
        Public Property IsoCode() As String
            Get
                Return Me.IsoCodeField
            End Get
            Set(ByVal value As String)
                ' Laender's Order 7 is unrelated to DataClass's Order 7. Each class level is
                ' sorted on its own, so IsoCode comes after all 20 inherited elements and the
                ' seven unordered Laender members.
                If (Object.ReferenceEquals(Me.IsoCodeField, value) <> True) Then
                    Me.IsoCodeField = value
                    Me.RaisePropertyChanged("IsoCode")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(order:=8)>
        Public Property IsoCode2() As String
            Get
                Return Me.IsoCode2Field
            End Get
            Set(ByVal value As String)
                If (Object.ReferenceEquals(Me.IsoCode2Field, value) <> True) Then
                    Me.IsoCode2Field = value
                    Me.RaisePropertyChanged("IsoCode2")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(order:=9)>
        Public Property IsoNum() As String
            Get
                Return Me.IsoNumField
            End Get
            Set(ByVal value As String)
                If (Object.ReferenceEquals(Me.IsoNumField, value) <> True) Then
                    Me.IsoNumField = value
                    Me.RaisePropertyChanged("IsoNum")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(order:=10)>
        Public Property KontinentCode() As String
            Get
                Return Me.KontinentCodeField
            End Get
            Set(ByVal value As String)
                If (Object.ReferenceEquals(Me.KontinentCodeField, value) <> True) Then
                    Me.KontinentCodeField = value
                    Me.RaisePropertyChanged("KontinentCode")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(order:=11)>
        Public Property MwSt_Code() As String
            Get
                Return Me.MwSt_CodeField
            End Get
            Set(ByVal value As String)
                ' MwSt_Code is not linked to useMwSt. Setting one leaves the other unchanged.
                If (Object.ReferenceEquals(Me.MwSt_CodeField, value) <> True) Then
                    Me.MwSt_CodeField = value
                    Me.RaisePropertyChanged("MwSt_Code")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(order:=12)>
        Public Property ObjectRecordVersion() As Decimal
            Get
                Return Me.ObjectRecordVersionField
            End Get
            Set(ByVal value As Decimal)
                If (Me.ObjectRecordVersionField.Equals(value) <> True) Then
                    Me.ObjectRecordVersionField = value
                    Me.RaisePropertyChanged("ObjectRecordVersion")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(order:=13)>
        Public Property Porto_Berechnungsart() As String
            Get
                Return Me.Porto_BerechnungsartField
            End Get
            Set(ByVal value As String)
                If (Object.ReferenceEquals(Me.Porto_BerechnungsartField, value) <> True) Then
                    Me.Porto_BerechnungsartField = value
                    Me.RaisePropertyChanged("Porto_Berechnungsart")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(order:=14)>
        Public Property Preis() As Decimal
            Get
                Return Me.PreisField
            End Get
            Set(ByVal value As Decimal)
                ' Decimal.Equals ignores scale, so setting Preis from 1.0 to 1.00 counts as no
                ' change. The field keeps 1.0, that scale is what gets serialized, and no event
                ' fires. The same holds for every Decimal property here.
                If (Me.PreisField.Equals(value) <> True) Then
                    ' Stored only when the numeric value differs. Example: 9.5 over 9.50 does
                    ' nothing, while 9.5 over 9.6 stores 9.5 and raises "Preis".
                    Me.PreisField = value
                    Me.RaisePropertyChanged("Preis")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(order:=15)>
        Public Property Sequenz() As Decimal
            Get
                Return Me.SequenzField
            End Get
            Set(ByVal value As Decimal)
                If (Me.SequenzField.Equals(value) <> True) Then
                    Me.SequenzField = value
                    Me.RaisePropertyChanged("Sequenz")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(order:=16)>
        Public Property SqlSequence() As Decimal
            Get
                Return Me.SqlSequenceField
            End Get
            Set(ByVal value As Decimal)
                If (Me.SqlSequenceField.Equals(value) <> True) Then
                    Me.SqlSequenceField = value
                    Me.RaisePropertyChanged("SqlSequence")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(order:=17)>
        Public Property useMwSt() As Short
            Get
                Return Me.useMwStField
            End Get
            Set(ByVal value As Short)
                ' useMwSt and usePorto are Shorts compared by value. Example: 0 over 0 raises
                ' nothing, 1 over 0 raises once.
                If (Me.useMwStField.Equals(value) <> True) Then
                    Me.useMwStField = value
                    Me.RaisePropertyChanged("useMwSt")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(order:=18)>
        Public Property usePorto() As Short
            Get
                Return Me.usePortoField
            End Get
            Set(ByVal value As Short)
                If (Me.usePortoField.Equals(value) <> True) Then
                    Me.usePortoField = value
                    Me.RaisePropertyChanged("usePorto")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(order:=19)>
        Public Property Waehrung_Code() As String
            Get
                Return Me.Waehrung_CodeField
            End Get
            Set(ByVal value As String)
                ' Waehrung_Code carries the highest Order, 19, so it is the last element of a
                ' Laender record.
                If (Object.ReferenceEquals(Me.Waehrung_CodeField, value) <> True) Then
                    Me.Waehrung_CodeField = value
                    Me.RaisePropertyChanged("Waehrung_Code")
                End If
            End Set
        End Property

    End Class

    <System.Serializable(),
        System.Diagnostics.DebuggerStepThroughAttribute(),
        System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),
        System.Runtime.Serialization.DataContract(Name:="Anrede", [Namespace]:="Datas.Anrede")>
    Partial Public Class Anrede
        Inherits DataClass

        ''' <summary>
        ''' Salutation record with the same member set and wire sequence as Berufstitel, but in its
        ''' own contract namespace. Elements qualified for one class are not read into the other.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private BeschreibungField As String

        ''' <summary>
        ''' Anrede's fields are its own. Sharing names with Berufstitel does not let a value set on
        ''' one object appear on the other.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private BezeichnungField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private CodeField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private ID_BriefanredeField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private ObjectRecordVersionField As Decimal

        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private SqlSequenceField As Decimal

        ''' <summary>
        ''' A full Anrede record has 26 elements: the 20 from DataClass, then Beschreibung,
        ''' Bezeichnung, Code, ID_Briefanrede, ObjectRecordVersion and SqlSequence.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>
        Public Property Beschreibung() As String
            Get
                Return Me.BeschreibungField
            End Get
            Set(ByVal value As String)
                If (Object.ReferenceEquals(Me.BeschreibungField, value) <> True) Then
                    Me.BeschreibungField = value
                    Me.RaisePropertyChanged("Beschreibung")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()>
        Public Property Bezeichnung() As String
            Get
                Return Me.BezeichnungField
            End Get
            Set(ByVal value As String)
                If (Object.ReferenceEquals(Me.BezeichnungField, value) <> True) Then
                    Me.BezeichnungField = value
                    Me.RaisePropertyChanged("Bezeichnung")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()>
        Public Property Code() As String
            Get
                Return Me.CodeField
            End Get
            Set(ByVal value As String)
                If (Object.ReferenceEquals(Me.CodeField, value) <> True) Then
                    Me.CodeField = value
                    Me.RaisePropertyChanged("Code")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()>
        Public Property ID_Briefanrede() As String
            Get
                Return Me.ID_BriefanredeField
            End Get
            Set(ByVal value As String)
                ' ID_Briefanrede is stored as plain text. This setter does not check it against
                ' any Briefanreden object.
                If (Object.ReferenceEquals(Me.ID_BriefanredeField, value) <> True) Then
                    Me.ID_BriefanredeField = value
                    Me.RaisePropertyChanged("ID_Briefanrede")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()>
        Public Property ObjectRecordVersion() As Decimal
            Get
                Return Me.ObjectRecordVersionField
            End Get
            Set(ByVal value As Decimal)
                ' Example: ObjectRecordVersion at 2, assigning 2 raises nothing, and assigning 0
                ' stores 0 and raises one event.
                If (Me.ObjectRecordVersionField.Equals(value) <> True) Then
                    Me.ObjectRecordVersionField = value
                    Me.RaisePropertyChanged("ObjectRecordVersion")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()>
        Public Property SqlSequence() As Decimal
            Get
                Return Me.SqlSequenceField
            End Get
            Set(ByVal value As Decimal)
                If (Me.SqlSequenceField.Equals(value) <> True) Then
                    Me.SqlSequenceField = value
                    Me.RaisePropertyChanged("SqlSequence")
                End If
            End Set
        End Property

    End Class

    <System.Serializable(),
        System.Diagnostics.DebuggerStepThroughAttribute(),
        System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),
        System.Runtime.Serialization.DataContract(Name:="Briefanreden", [Namespace]:="Datas.Briefanreden")>
    Partial Public Class Briefanreden
        Inherits DataClass

        ''' <summary>
        ''' Letter-greeting record. Its unordered members are written after the DataClass members in
        ''' ordinal name order: Beschreibung, Bezeichnung, Code, ObjectRecordVersion, SqlSequence.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private BeschreibungField As String

        ''' <summary>
        ''' Like every field in Briefanreden, it stays at its default when the element is missing,
        ''' because no member is required.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private BezeichnungField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private CodeField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private ObjectRecordVersionField As Decimal

        <System.Runtime.Serialization.OptionalFieldAttribute()>
        Private SqlSequenceField As Decimal

        ''' <summary>
        ''' A full Briefanreden record has 25 elements: the 20 from DataClass, then these five.
        ''' Unlike Anrede and Berufstitel, it has no ID_Briefanrede member.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>
        Public Property Beschreibung() As String
            Get
                Return Me.BeschreibungField
            End Get
            Set(ByVal value As String)
                If (Object.ReferenceEquals(Me.BeschreibungField, value) <> True) Then
                    Me.BeschreibungField = value
                    Me.RaisePropertyChanged("Beschreibung")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()>
        Public Property Bezeichnung() As String
            Get
                Return Me.BezeichnungField
            End Get
            Set(ByVal value As String)
                If (Object.ReferenceEquals(Me.BezeichnungField, value) <> True) Then
                    Me.BezeichnungField = value
                    Me.RaisePropertyChanged("Bezeichnung")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()>
        Public Property Code() As String
            Get
                Return Me.CodeField
            End Get
            Set(ByVal value As String)
                ' Same reference rule as the other String setters. Assigning the current instance
                ' raises nothing, and assigning any other instance raises once.
                If (Object.ReferenceEquals(Me.CodeField, value) <> True) Then
                    Me.CodeField = value
                    Me.RaisePropertyChanged("Code")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()>
        Public Property ObjectRecordVersion() As Decimal
            Get
                Return Me.ObjectRecordVersionField
            End Get
            Set(ByVal value As Decimal)
                If (Me.ObjectRecordVersionField.Equals(value) <> True) Then
                    Me.ObjectRecordVersionField = value
                    Me.RaisePropertyChanged("ObjectRecordVersion")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute()>
        Public Property SqlSequence() As Decimal
            Get
                Return Me.SqlSequenceField
            End Get
            Set(ByVal value As Decimal)
                If (Me.SqlSequenceField.Equals(value) <> True) Then
                    ' Stored and announced only when the number differs. Like all Decimal setters
                    ' here, a change in scale alone is not a change.
                    Me.SqlSequenceField = value
                    Me.RaisePropertyChanged("SqlSequence")
                End If
            End Set
        End Property

    End Class


End Namespace
