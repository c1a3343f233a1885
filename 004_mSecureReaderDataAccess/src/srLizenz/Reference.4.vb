' Defines the data shapes that a WCF client exchanges in the srLizenz namespace: three entity
' subsets built on a shared base, and the wrapped request and response messages for
' GetLizenzVertrag. FirmenSubSet, ObjectSettingSubSet and EreignisSubSet inherit DataClassSubSet's
' identity and status members. Every data member they add sends its changes through the base's
' RaisePropertyChanged, so a listener gets one PropertyChanged for each assignment that the
' setter's check treats as a change. DataClassSubSet also keeps unrecognised XML in ExtensionData,
' so a received object can be serialized again without dropping those elements.
' GetLizenzVertragRequest carries Benutzername_or_Kundennummer, Passwort, Device_ID,
' Lizenz_Vertrag_ID and two return slots, and GetLizenzVertragResponse carries those same two
' slots beside the Lizenz_VertragSet result.
Option Strict On
Option Explicit On


Namespace srLizenz
    
    ''' <summary>
    ''' The serializer matches the contract name and namespace here, not the VB class name, against
    ''' the XML the service sends, so changing either breaks reading FirmenSubSet values. The
    ''' inherited base members are written first, in the base's own namespace, and then these.
    ''' DebuggerStepThrough makes the debugger step over these accessors instead of stopping in
    ''' them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="FirmenSubSet", [Namespace]:="Datas.FirmenSubSet"),  _
     System.SerializableAttribute()>  _
    Public Class FirmenSubSet
        Inherits mSecureReaderDataAccess.srLizenz.DataClassSubSet
        
        ''' <summary>
        ''' OptionalField matters for formatter-based serialization enabled by Serializable: a
        ''' stream that lacks this field still deserializes and leaves it Nothing. The data contract
        ''' serializer instead reads and writes through the DataMember properties below.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FirmaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Firma1Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private KundennummerField As String
        
        ''' <summary>
        ''' Value-type fields like this one start at their default, here False, and keep it when the
        ''' incoming XML has no element for them.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RechnungszahlungField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UrlField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TCPIPField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LanguageCodeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SourceField As String
        
        ''' <summary>
        ''' Until it is set or deserialized, this holds Date.MinValue, the default for a Date field.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UpdtimeField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ChangedOnSourceField As Boolean
        
        ''' <summary>
        ''' Holds the list by reference. The Kommunikation setter only sees a change when a
        ''' different List instance is assigned, so adding or removing items in place raises no
        ''' PropertyChanged.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private KommunikationField As System.Collections.Generic.List(Of Kommunikation)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ObjectRecordVersionField As Decimal
        
        ''' <summary>
        ''' Members without an Order are written before the ordered ones, sorted alphabetically.
        ''' This class therefore writes Firma, Firma1, Kundennummer, Rechnungszahlung and Url first,
        ''' then TCPIP (5) through ObjectRecordVersion (11). Since no Name is given, the property
        ''' name is the XML element name, so renaming the property changes the wire format.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Firma() As String
            Get
                Return Me.FirmaField
            End Get
            Set
                ' The change check compares references, not text. A different String instance with
                ' the same characters counts as a change and raises the event, while assigning
                ' Nothing over Nothing, or the same instance again, does nothing.
                If (Object.ReferenceEquals(Me.FirmaField, value) <> true) Then
                    Me.FirmaField = value
                    ' The event fires after the field is updated, so handlers that read Firma see
                    ' the new value. The literal must match the property name exactly, or bound
                    ' listeners will not refresh this property.
                    Me.RaisePropertyChanged("Firma")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Firma1() As String
            Get
                Return Me.Firma1Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.Firma1Field, value) <> true) Then
                    Me.Firma1Field = value
                    Me.RaisePropertyChanged("Firma1")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Kundennummer() As String
            Get
                Return Me.KundennummerField
            End Get
            Set
                ' Example: Kundennummer holds a string read from the service, and a freshly built
                ' string with identical text is assigned. PropertyChanged("Kundennummer") fires
                ' once, because the check sees two separate instances.
                If (Object.ReferenceEquals(Me.KundennummerField, value) <> true) Then
                    Me.KundennummerField = value
                    Me.RaisePropertyChanged("Kundennummer")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Rechnungszahlung() As Boolean
            Get
                Return Me.RechnungszahlungField
            End Get
            Set
                ' Value-type members compare with Equals. For a Boolean, only a real flip from
                ' False to True or back stores the value and raises the event.
                If (Me.RechnungszahlungField.Equals(value) <> true) Then
                    Me.RechnungszahlungField = value
                    Me.RaisePropertyChanged("Rechnungszahlung")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Url() As String
            Get
                Return Me.UrlField
            End Get
            Set
                ' Replacing a non-empty Url with Nothing, or Nothing with text, always passes the
                ' reference check and notifies listeners.
                If (Object.ReferenceEquals(Me.UrlField, value) <> true) Then
                    Me.UrlField = value
                    Me.RaisePropertyChanged("Url")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Orders rank members only within this class. Base members always come first whatever
        ''' their numbers, so Order 5 here does not interleave with the base's Order 5 member.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
        Public Property TCPIP() As String
            Get
                Return Me.TCPIPField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TCPIPField, value) <> true) Then
                    Me.TCPIPField = value
                    Me.RaisePropertyChanged("TCPIP")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=7)>  _
        Public Property Source() As String
            Get
                Return Me.SourceField
            End Get
            Set
                ' This Source belongs to FirmenSubSet alone. ObjectSettingSubSet declares its own
                ' Source with a different Order, and the two share no storage.
                If (Object.ReferenceEquals(Me.SourceField, value) <> true) Then
                    Me.SourceField = value
                    Me.RaisePropertyChanged("Source")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)>  _
        Public Property Updtime() As Date
            Get
                Return Me.UpdtimeField
            End Get
            Set
                ' DateTime.Equals compares ticks only. Assigning the same instant with a different
                ' Kind, Local versus Utc, is not treated as a change, so the stored value and its
                ' Kind stay as before and no event fires.
                If (Me.UpdtimeField.Equals(value) <> true) Then
                    Me.UpdtimeField = value
                    Me.RaisePropertyChanged("Updtime")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=9)>  _
        Public Property ChangedOnSource() As Boolean
            Get
                Return Me.ChangedOnSourceField
            End Get
            Set
                ' Setting True twice in a row fires the event once: on the second assignment
                ' Equals returns True, and the setter leaves the field alone.
                If (Me.ChangedOnSourceField.Equals(value) <> true) Then
                    Me.ChangedOnSourceField = value
                    Me.RaisePropertyChanged("ChangedOnSource")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=10)>  _
        Public Property Kommunikation() As System.Collections.Generic.List(Of Kommunikation)
            Get
                Return Me.KommunikationField
            End Get
            Set
                ' Assigning Nothing while a list is held counts as a change and raises the event.
                ' Listeners must then expect Kommunikation to be Nothing.
                If (Object.ReferenceEquals(Me.KommunikationField, value) <> true) Then
                    Me.KommunikationField = value
                    Me.RaisePropertyChanged("Kommunikation")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=11)>  _
        Public Property ObjectRecordVersion() As Decimal
            Get
                Return Me.ObjectRecordVersionField
            End Get
            Set
                ' Decimal.Equals compares numeric value. Setting 2.00 when 2.0 is stored is no
                ' change, so the old scale, 2.0, is kept and later serialized.
                If (Me.ObjectRecordVersionField.Equals(value) <> true) Then
                    Me.ObjectRecordVersionField = value
                    Me.RaisePropertyChanged("ObjectRecordVersion")
                End If
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Serialized as ObjectSettingSubSet in its own contract namespace. Its unordered members Code,
    ''' Schluessel, Value and ValueType are written alphabetically before Sequenz (4) and Source
    ''' (5), all after the base members.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="ObjectSettingSubSet", [Namespace]:="Datas.ObjectSettingSubSet"),  _
     System.SerializableAttribute()>  _
    Public Class ObjectSettingSubSet
        Inherits mSecureReaderDataAccess.srLizenz.DataClassSubSet
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CodeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SchluesselField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ValueField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ValueTypeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SequenzField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SourceField As String
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Code() As String
            Get
                Return Me.CodeField
            End Get
            Set
                ' Nothing replacing text, or text replacing Nothing, passes the reference check
                ' and raises PropertyChanged("Code").
                If (Object.ReferenceEquals(Me.CodeField, value) <> true) Then
                    Me.CodeField = value
                    Me.RaisePropertyChanged("Code")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Schluessel() As String
            Get
                Return Me.SchluesselField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SchluesselField, value) <> true) Then
                    Me.SchluesselField = value
                    Me.RaisePropertyChanged("Schluessel")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Value() As String
            Get
                Return Me.ValueField
            End Get
            Set
                ' Inside this setter, value is the implicit setter parameter. Because VB names
                ' ignore case, it hides the property Value itself, so the comparison reads
                ' ValueField and the parameter and never calls the property recursively.
                If (Object.ReferenceEquals(Me.ValueField, value) <> true) Then
                    Me.ValueField = value
                    Me.RaisePropertyChanged("Value")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ValueType() As String
            Get
                Return Me.ValueTypeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ValueTypeField, value) <> true) Then
                    Me.ValueTypeField = value
                    Me.RaisePropertyChanged("ValueType")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
        Public Property Sequenz() As Decimal
            Get
                Return Me.SequenzField
            End Get
            Set
                ' Example: with Sequenz at 3, assigning 3.0 is equal by Decimal.Equals, so no
                ' event fires and 3 stays stored; assigning 4 stores it and notifies.
                If (Me.SequenzField.Equals(value) <> true) Then
                    Me.SequenzField = value
                    Me.RaisePropertyChanged("Sequenz")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
        Public Property Source() As String
            Get
                Return Me.SourceField
            End Get
            Set
                ' Written last in this class, after Sequenz. Like every string member here, it is
                ' compared by reference, not by content.
                If (Object.ReferenceEquals(Me.SourceField, value) <> true) Then
                    Me.SourceField = value
                    Me.RaisePropertyChanged("Source")
                End If
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Carries Date members, Boolean flags and text members, plus nested BenutzerItem and FirmaItem
    ''' objects and a Kommunikation list, all serialized inline within the same element. Art,
    ''' ArtTitle and Bezeichnung have no Order and are written first, alphabetically; then
    ''' Beschreibung (3) through ObjectRecordVersion (26) follow.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="EreignisSubSet", [Namespace]:="Datas.EreignisSubSet"),  _
     System.SerializableAttribute()>  _
    Public Class EreignisSubSet
        Inherits mSecureReaderDataAccess.srLizenz.DataClassSubSet
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ArtField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ArtTitleField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BezeichnungField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BeschreibungField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DatumField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StartDatumField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NextDateField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NextReminderDateField As Date
        
        ''' <summary>
        ''' Typed Short, so under Option Strict a caller holding an Integer must convert explicitly.
        ''' CShort(40000) throws OverflowException rather than wrapping, so values outside -32768 to
        ''' 32767 never reach this field.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AlarmTageVorDatumField As Short
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private WiederkehrendField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AlarmierungPerEmailField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AlarmierungPerSmsField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ZusatzField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LastEmailSentDateField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LastSmsSentDateField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LastEmailSentResultField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LastsmsSentResultField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ParentIdField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MasterIdField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IsDefaultField As Boolean
        
        ''' <summary>
        ''' Nested objects are stored as the caller passed them. Changes later made through that
        ''' same instance show up here without raising PropertyChanged on this EreignisSubSet.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BenutzerItemField As Benutzer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FirmaItemField As Firmen
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private KommunikationField As System.Collections.Generic.List(Of Kommunikation)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OwnerNameKomplettField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OwnerEmailField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OwnerMobileField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ObjectRecordVersionField As Decimal
        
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
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ArtTitle() As String
            Get
                Return Me.ArtTitleField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ArtTitleField, value) <> true) Then
                    Me.ArtTitleField = value
                    Me.RaisePropertyChanged("ArtTitle")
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
        ''' From here on, explicit Order values decide the sequence. Inserting a member means
        ''' choosing an Order that keeps the element sequence the service's contract expects.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
        Public Property Beschreibung() As String
            Get
                Return Me.BeschreibungField
            End Get
            Set
                If (Object.ReferenceEquals(Me.BeschreibungField, value) <> true) Then
                    Me.BeschreibungField = value
                    Me.RaisePropertyChanged("Beschreibung")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
        Public Property Datum() As Date
            Get
                Return Me.DatumField
            End Get
            Set
                ' Datum and the other Date members compare with DateTime.Equals, so an assignment
                ' that only changes Kind is ignored.
                If (Me.DatumField.Equals(value) <> true) Then
                    Me.DatumField = value
                    Me.RaisePropertyChanged("Datum")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
        Public Property StartDatum() As Date
            Get
                Return Me.StartDatumField
            End Get
            Set
                ' Each Date member is independent: setting StartDatum does not touch Datum,
                ' NextDate or NextReminderDate, so any relation between them is kept by the
                ' caller.
                If (Me.StartDatumField.Equals(value) <> true) Then
                    Me.StartDatumField = value
                    Me.RaisePropertyChanged("StartDatum")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
        Public Property NextDate() As Date
            Get
                Return Me.NextDateField
            End Get
            Set
                If (Me.NextDateField.Equals(value) <> true) Then
                    Me.NextDateField = value
                    Me.RaisePropertyChanged("NextDate")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=7)>  _
        Public Property NextReminderDate() As Date
            Get
                Return Me.NextReminderDateField
            End Get
            Set
                If (Me.NextReminderDateField.Equals(value) <> true) Then
                    Me.NextReminderDateField = value
                    Me.RaisePropertyChanged("NextReminderDate")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)>  _
        Public Property AlarmTageVorDatum() As Short
            Get
                Return Me.AlarmTageVorDatumField
            End Get
            Set
                ' Short.Equals compares numeric values. Example: with 7 stored, assigning 7 is
                ' ignored and assigning 3 stores it and raises
                ' PropertyChanged("AlarmTageVorDatum").
                If (Me.AlarmTageVorDatumField.Equals(value) <> true) Then
                    Me.AlarmTageVorDatumField = value
                    Me.RaisePropertyChanged("AlarmTageVorDatum")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=9)>  _
        Public Property Wiederkehrend() As Boolean
            Get
                Return Me.WiederkehrendField
            End Get
            Set
                ' Only a flip of Wiederkehrend raises the event. Reassigning the current value
                ' leaves listeners untouched.
                If (Me.WiederkehrendField.Equals(value) <> true) Then
                    Me.WiederkehrendField = value
                    Me.RaisePropertyChanged("Wiederkehrend")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=10)>  _
        Public Property AlarmierungPerEmail() As Boolean
            Get
                Return Me.AlarmierungPerEmailField
            End Get
            Set
                If (Me.AlarmierungPerEmailField.Equals(value) <> true) Then
                    Me.AlarmierungPerEmailField = value
                    Me.RaisePropertyChanged("AlarmierungPerEmail")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=11)>  _
        Public Property AlarmierungPerSms() As Boolean
            Get
                Return Me.AlarmierungPerSmsField
            End Get
            Set
                If (Me.AlarmierungPerSmsField.Equals(value) <> true) Then
                    Me.AlarmierungPerSmsField = value
                    Me.RaisePropertyChanged("AlarmierungPerSms")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=12)>  _
        Public Property Zusatz() As String
            Get
                Return Me.ZusatzField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ZusatzField, value) <> true) Then
                    Me.ZusatzField = value
                    Me.RaisePropertyChanged("Zusatz")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=13)>  _
        Public Property LastEmailSentDate() As Date
            Get
                Return Me.LastEmailSentDateField
            End Get
            Set
                ' The Email and Sms date and result members are four separate fields. Updating
                ' LastEmailSentDate does not change LastEmailSentResult or either Sms member.
                If (Me.LastEmailSentDateField.Equals(value) <> true) Then
                    Me.LastEmailSentDateField = value
                    Me.RaisePropertyChanged("LastEmailSentDate")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=14)>  _
        Public Property LastSmsSentDate() As Date
            Get
                Return Me.LastSmsSentDateField
            End Get
            Set
                If (Me.LastSmsSentDateField.Equals(value) <> true) Then
                    Me.LastSmsSentDateField = value
                    Me.RaisePropertyChanged("LastSmsSentDate")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=15)>  _
        Public Property LastEmailSentResult() As String
            Get
                Return Me.LastEmailSentResultField
            End Get
            Set
                If (Object.ReferenceEquals(Me.LastEmailSentResultField, value) <> true) Then
                    Me.LastEmailSentResultField = value
                    Me.RaisePropertyChanged("LastEmailSentResult")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The lowercase "sms" is part of the serialized element name, and XML names are
        ''' case-sensitive, so it must match the contract exactly.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=16)>  _
        Public Property LastsmsSentResult() As String
            Get
                Return Me.LastsmsSentResultField
            End Get
            Set
                If (Object.ReferenceEquals(Me.LastsmsSentResultField, value) <> true) Then
                    Me.LastsmsSentResultField = value
                    Me.RaisePropertyChanged("LastsmsSentResult")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=17)>  _
        Public Property ParentId() As String
            Get
                Return Me.ParentIdField
            End Get
            Set
                ' ParentId and MasterId are plain strings compared by reference. Nothing here
                ' checks that they refer to any existing object.
                If (Object.ReferenceEquals(Me.ParentIdField, value) <> true) Then
                    Me.ParentIdField = value
                    Me.RaisePropertyChanged("ParentId")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=18)>  _
        Public Property MasterId() As String
            Get
                Return Me.MasterIdField
            End Get
            Set
                If (Object.ReferenceEquals(Me.MasterIdField, value) <> true) Then
                    Me.MasterIdField = value
                    Me.RaisePropertyChanged("MasterId")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=19)>  _
        Public Property IsDefault() As Boolean
            Get
                Return Me.IsDefaultField
            End Get
            Set
                ' Defaults to False until set or deserialized.
                If (Me.IsDefaultField.Equals(value) <> true) Then
                    Me.IsDefaultField = value
                    Me.RaisePropertyChanged("IsDefault")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=20)>  _
        Public Property BenutzerItem() As Benutzer
            Get
                Return Me.BenutzerItemField
            End Get
            Set
                ' Compared by reference: assigning an equal but separate Benutzer object raises
                ' the event, while changing the held object's members does not.
                If (Object.ReferenceEquals(Me.BenutzerItemField, value) <> true) Then
                    Me.BenutzerItemField = value
                    Me.RaisePropertyChanged("BenutzerItem")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=21)>  _
        Public Property FirmaItem() As Firmen
            Get
                Return Me.FirmaItemField
            End Get
            Set
                If (Object.ReferenceEquals(Me.FirmaItemField, value) <> true) Then
                    Me.FirmaItemField = value
                    Me.RaisePropertyChanged("FirmaItem")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=22)>  _
        Public Property Kommunikation() As System.Collections.Generic.List(Of Kommunikation)
            Get
                Return Me.KommunikationField
            End Get
            Set
                ' The same List instance may be shared with other objects, because assignment
                ' stores the reference rather than copying the items.
                If (Object.ReferenceEquals(Me.KommunikationField, value) <> true) Then
                    Me.KommunikationField = value
                    Me.RaisePropertyChanged("Kommunikation")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=23)>  _
        Public Property OwnerNameKomplett() As String
            Get
                Return Me.OwnerNameKomplettField
            End Get
            Set
                ' The Owner members are independent strings. Setting BenutzerItem does not fill
                ' OwnerNameKomplett, OwnerEmail or OwnerMobile.
                If (Object.ReferenceEquals(Me.OwnerNameKomplettField, value) <> true) Then
                    Me.OwnerNameKomplettField = value
                    Me.RaisePropertyChanged("OwnerNameKomplett")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=24)>  _
        Public Property OwnerEmail() As String
            Get
                Return Me.OwnerEmailField
            End Get
            Set
                If (Object.ReferenceEquals(Me.OwnerEmailField, value) <> true) Then
                    Me.OwnerEmailField = value
                    Me.RaisePropertyChanged("OwnerEmail")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=25)>  _
        Public Property OwnerMobile() As String
            Get
                Return Me.OwnerMobileField
            End Get
            Set
                If (Object.ReferenceEquals(Me.OwnerMobileField, value) <> true) Then
                    Me.OwnerMobileField = value
                    Me.RaisePropertyChanged("OwnerMobile")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=26)>  _
        Public Property ObjectRecordVersion() As Decimal
            Get
                Return Me.ObjectRecordVersionField
            End Get
            Set
                ' Same Decimal rule as above: 5 and 5.00 count as equal, so only a numerically
                ' different version raises PropertyChanged("ObjectRecordVersion").
                If (Me.ObjectRecordVersionField.Equals(value) <> true) Then
                    Me.ObjectRecordVersionField = value
                    Me.RaisePropertyChanged("ObjectRecordVersion")
                End If
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' KnownType lists the subclasses the serializer may meet wherever a DataClassSubSet is
    ''' declared. An element tagged as AdresseSubSet, FirmenSubSet, EreignisSubSet,
    ''' ObjectSettingSubSet or BenutzerSubSet is rebuilt as that subclass. A subclass missing from
    ''' this list fails with a serialization error when it is sent through a base-typed member. The
    ''' base's contract namespace differs from each subclass's, so base elements carry this
    ''' namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="DataClassSubSet", [Namespace]:="http://schemas.datacontract.org/2004/07/veldeDor.Library.mDM_Data_Access_6_0_D"& _ 
        "bCon"),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(AdresseSubSet)),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(FirmenSubSet)),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(EreignisSubSet)),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(ObjectSettingSubSet)),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(BenutzerSubSet)),  _
     System.SerializableAttribute()>  _
    Public Class DataClassSubSet
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' NonSerialized keeps formatter-based serialization from writing this field. It is filled
        ''' and read only through ExtensionData by the data contract serializer.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LanguageIdField As Short
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IdField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FremdIdField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatusField As Short
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IsNewObjectField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LoadByField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TimingInfoMessageField As String
        
        ''' <summary>
        ''' While reading, the data contract serializer puts XML elements it does not recognise here
        ''' and writes them back when this object is serialized again, so they survive a round trip.
        ''' Unlike the other setters, this one raises no PropertyChanged.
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
        ''' With no Order, LanguageId is written first, then Id (1), FremdId (2), Status (3),
        ''' IsNewObject (4), LoadBy (5) and TimingInfoMessage (6). As base members, these always
        ''' come before every subclass member.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property LanguageId() As Short
            Get
                Return Me.LanguageIdField
            End Get
            Set
                ' Example: a fresh object already holds 0, so setting LanguageId to 0 raises
                ' nothing, while setting 1 stores it and notifies.
                If (Me.LanguageIdField.Equals(value) <> true) Then
                    Me.LanguageIdField = value
                    Me.RaisePropertyChanged("LanguageId")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=1)>  _
        Public Property Id() As String
            Get
                Return Me.IdField
            End Get
            Set
                ' Id is compared by reference like every string member: a new instance with the
                ' same text still raises PropertyChanged("Id").
                If (Object.ReferenceEquals(Me.IdField, value) <> true) Then
                    Me.IdField = value
                    Me.RaisePropertyChanged("Id")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
        Public Property Status() As Short
            Get
                Return Me.StatusField
            End Get
            Set
                ' Status is a Short compared with Equals, so repeated assignments of the same
                ' number are ignored.
                If (Me.StatusField.Equals(value) <> true) Then
                    Me.StatusField = value
                    Me.RaisePropertyChanged("Status")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
        Public Property IsNewObject() As Boolean
            Get
                Return Me.IsNewObjectField
            End Get
            Set
                ' Defaults to False. Only an actual flip of IsNewObject is stored and announced.
                If (Me.IsNewObjectField.Equals(value) <> true) Then
                    Me.IsNewObjectField = value
                    Me.RaisePropertyChanged("IsNewObject")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
        Public Property LoadBy() As String
            Get
                Return Me.LoadByField
            End Get
            Set
                If (Object.ReferenceEquals(Me.LoadByField, value) <> true) Then
                    Me.LoadByField = value
                    Me.RaisePropertyChanged("LoadBy")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
        Public Property TimingInfoMessage() As String
            Get
                Return Me.TimingInfoMessageField
            End Get
            Set
                ' Assigning the same TimingInfoMessage instance again is ignored, but a rebuilt
                ' string with identical text raises the event.
                If (Object.ReferenceEquals(Me.TimingInfoMessageField, value) <> true) Then
                    Me.TimingInfoMessageField = value
                    Me.RaisePropertyChanged("TimingInfoMessage")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Declared once here and shared by every subclass. VB lets only the declaring class use
        ''' RaiseEvent on it, so subclass setters go through RaisePropertyChanged.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected, so only this class and its subclasses can raise notifications. Callers
        ''' outside cannot fake a change event.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' RaiseEvent does nothing when no handler is attached, so setters may call this on
            ' unobserved objects. Handlers run synchronously before the setter returns, and an
            ' exception thrown by one propagates out of the property assignment after the field
            ' has already changed.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' IsWrapped makes the body a single GetLizenzVertrag element holding these members in Order 0
    ''' to 5. The wrapper name, the namespace and each field name must match the operation's
    ''' contract, because the service matches elements by name and namespace.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetLizenzVertrag", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class GetLizenzVertragRequest
        
        ''' <summary>
        ''' Public fields, not properties: assigning them raises no change notification, and each is
        ''' written as a body element named after the field.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Benutzername_or_Kundennummer As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=1)>  _
        Public Passwort As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=2)>  _
        Public Device_ID As String
        
        ''' <summary>
        ''' returnLogIn_Result and returnFehler appear both in this request and in
        ''' GetLizenzVertragResponse. A value is sent here for each, and the service's values are
        ''' read back from the response.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=3)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=4)>  _
        Public Lizenz_Vertrag_ID As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=5)>  _
        Public returnFehler As String
        
        ''' <summary>
        ''' Leaves every member at its type's default, which for the string fields is Nothing, so
        ''' the caller must assign whatever the service needs before sending.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Each parameter has the same name as a field, so Me. is what selects the field. Without
        ''' it, every line would assign a parameter to itself and leave the field unset.
        ''' </summary>
        Public Sub New(ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByVal Device_ID As String, ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal Lizenz_Vertrag_ID As String, ByVal returnFehler As String)
            MyBase.New
            Me.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            Me.Passwort = Passwort
            Me.Device_ID = Device_ID
            Me.returnLogIn_Result = returnLogIn_Result
            Me.Lizenz_Vertrag_ID = Lizenz_Vertrag_ID
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' Wrapped in a GetLizenzVertragResponse element. Its body is GetLizenzVertragResult (0), then
    ''' returnLogIn_Result (1), then returnFehler (2).
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetLizenzVertragResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class GetLizenzVertragResponse
        
        ''' <summary>
        ''' Holds the operation's main result. The two members after it carry the values of the
        ''' shared return slots as the service sends them back.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public GetLizenzVertragResult As Lizenz_VertragSet
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=1)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=2)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Copies each argument into the same-named field through Me., in the same way as the
        ''' request constructor; no argument is checked or converted.
        ''' </summary>
        Public Sub New(ByVal GetLizenzVertragResult As Lizenz_VertragSet, ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal returnFehler As String)
            MyBase.New
            Me.GetLizenzVertragResult = GetLizenzVertragResult
            Me.returnLogIn_Result = returnLogIn_Result
            Me.returnFehler = returnFehler
        End Sub
    End Class
End Namespace
