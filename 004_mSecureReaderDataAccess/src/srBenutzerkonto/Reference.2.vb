Namespace srBenutzerkonto
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="Benutzer", [Namespace]:="Datas.Benutzer"),  _
     System.SerializableAttribute()>  _
    Partial Public Class Benutzer
        Inherits DataClass
        
        ''' <summary>
        ''' The class is Partial, so members can be added in another file without touching this one.
        ''' On the wire the type is identified by the DataContract name Benutzer in namespace
        ''' Datas.Benutzer, not by the class name or the VB namespace. Changing those two attribute
        ''' values breaks matching with the service; renaming the class does not.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AnredeCodeField As String
        
        ''' <summary>
        ''' OptionalField only affects formatter-based serialization through the Serializable
        ''' attribute, which stores private fields by name. A stream that lacks this field still
        ''' loads, and the field keeps its default, here 0. DataContractSerializer reads the
        ''' DataMember properties instead and ignores this attribute. So renaming a field changes
        ''' the name the formatter stores, but not the element name on the wire, which comes from
        ''' the property.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Anzahl_Device_IDField As Integer
        
        ''' <summary>
        ''' Formatter-based serialization records each private field under its own name. Reading an
        ''' older stream into this class is tolerated for a field the stream lacks only because the
        ''' field carries OptionalField. A field added later without that attribute would make such
        ''' streams fail to load.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BerufstitelField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Berufstitel_CodeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BezeichnungField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BriefanredeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private canDoOrderField As Short
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private canEditField As Short
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private canEdit_CredentialsField As Short
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ConsumedBySyncManField As Short
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EmailField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EsaIdField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FaxField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Firma_RegistriertField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Firma1_RegistriertField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private fremdID_BField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private fremdID_CField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private fremdID_DField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private fremdID_EField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private GeburtstagField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private HausnummerField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ID_BenutzerartField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Ist_MitgliedField As Short
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private komplettField As Short
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private KundennummerField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LandCodeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LoginResultField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LoginTimeField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NoMACAdrCheckField As Short
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NummerField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NummerAsNumberField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ObjectRecordVersionField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OrtField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PasswortField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PasswortHashField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PermissionField As Short
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PLZField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PostfachField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RechnungszahlungField As Short
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SaltField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SessionIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Sprach_CodeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SqlSequenceField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StrasseField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TelefonField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Telefon_direktField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Telefon_mobileField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Telefon_privatField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TrackingStatusField As Short
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private useCLIENTAdrField As Short
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private validate_Email_GUIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private validated_EmailField As Short
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VornameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private WindowsLiveIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ZusatzField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Name_komplettField As String
        
        ''' <summary>
        ''' Under formatter-based serialization, the list and its strings are stored as part of this
        ''' object. A list that two Benutzer objects share when serialized together is written once
        ''' and comes back shared by both.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BenutzergruppenCodesField As System.Collections.Generic.List(Of String)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private KundennummerNumericField As Long
        
        ''' <summary>
        ''' Members without an Order, like this one, are serialized ahead of every ordered member
        ''' and sorted among themselves by ordinal name. The resulting sequence is AnredeCode,
        ''' Anzahl_Device_ID, Berufstitel, Berufstitel_Code, Bezeichnung, Briefanrede, then
        ''' canDoOrder, canEdit, canEdit_Credentials, because uppercase letters sort before
        ''' lowercase ones. Renaming any of them changes its element name and can also move its
        ''' position on the wire.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property AnredeCode() As String
            Get
                ' Getters return the backing field as it is, with no conversion and no substituted
                ' default, so an AnredeCode that was never assigned or never received reads as
                ' Nothing. The class carries DebuggerStepThrough, so stepping into this getter, or
                ' into any other accessor of the class, passes straight over it in the debugger.
                Return Me.AnredeCodeField
            End Get
            Set
                ' Strings are compared by reference, not by content. Assigning an equal string
                ' held in a different instance stores it and calls RaisePropertyChanged again.
                ' Switching between Nothing and an empty string always counts as a change. The
                ' same reference check applies to every String property below.
                If (Object.ReferenceEquals(Me.AnredeCodeField, value) <> true) Then
                    ' The field is written before RaisePropertyChanged is called, so code that
                    ' runs from that call and reads AnredeCode already sees the new value.
                    ' Reversing the two statements would hand that code the old value while the
                    ' new one is being reported. Every setter below keeps the same order.
                    Me.AnredeCodeField = value
                    ' DataContractSerializer fills DataMember properties through their setters.
                    ' While a Benutzer is being read, each incoming value that differs from the
                    ' field's starting default passes through this check and reaches this call
                    ' too.
                    Me.RaisePropertyChanged("AnredeCode")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The element is written as a 32-bit xs:int named Anzahl_Device_ID. A received number
        ''' outside the Integer range, such as 3000000000, cannot be read into this member. It makes
        ''' deserialization fail instead of being clipped.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Anzahl_Device_ID() As Integer
            Get
                Return Me.Anzahl_Device_IDField
            End Get
            Set
                ' Value-type members compare with Equals, so assigning the value already held does
                ' nothing. The first assignment of 0 on a new instance raises nothing either,
                ' because the field already starts at 0.
                If (Me.Anzahl_Device_IDField.Equals(value) <> true) Then
                    ' Any Integer, negative values included, is stored as given. Nothing here
                    ' counts it or checks it against other members.
                    Me.Anzahl_Device_IDField = value
                    ' The name passed is the property's own name, written as a literal. Renaming
                    ' the property without editing this string leaves RaisePropertyChanged
                    ' receiving the old name. Every setter in the class follows the same pattern
                    ' and needs the same care.
                    Me.RaisePropertyChanged("Anzahl_Device_ID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Berufstitel() As String
            Get
                Return Me.BerufstitelField
            End Get
            Set
                ' With reference comparison, assigning the literal "Dr." twice does nothing the
                ' second time, because both literals are the same interned instance. A "Dr." built
                ' at run time, by concatenation or read from a stream, is a different instance. It
                ' is therefore stored and passed to RaisePropertyChanged again.
                If (Object.ReferenceEquals(Me.BerufstitelField, value) <> true) Then
                    Me.BerufstitelField = value
                    Me.RaisePropertyChanged("Berufstitel")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Berufstitel_Code() As String
            Get
                Return Me.Berufstitel_CodeField
            End Get
            Set
                ' Berufstitel_Code and Berufstitel are separate values, and neither setter reads
                ' or updates the other. A code and a title text can therefore disagree after
                ' independent assignments, or when only one of the two elements arrives.
                If (Object.ReferenceEquals(Me.Berufstitel_CodeField, value) <> true) Then
                    Me.Berufstitel_CodeField = value
                    Me.RaisePropertyChanged("Berufstitel_Code")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Bezeichnung() As String
            Get
                Return Me.BezeichnungField
            End Get
            Set
                ' Like every String property of this class, Bezeichnung accepts any string,
                ' Nothing included. No length or content check is made before the value is stored
                ' and serialized.
                If (Object.ReferenceEquals(Me.BezeichnungField, value) <> true) Then
                    Me.BezeichnungField = value
                    Me.RaisePropertyChanged("Bezeichnung")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Briefanrede() As String
            Get
                Return Me.BriefanredeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.BriefanredeField, value) <> true) Then
                    ' Briefanrede is stored as its own string. This class does not compose it from
                    ' AnredeCode, Berufstitel or Name, so changing those leaves it untouched.
                    Me.BriefanredeField = value
                    Me.RaisePropertyChanged("Briefanrede")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The member is a Short, so any value from -32768 to 32767 is stored, and nothing in this
        ''' class limits which values are used. The same holds for every Short member below.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property canDoOrder() As Short
            Get
                Return Me.canDoOrderField
            End Get
            Set
                ' Short.Equals with a Short argument compares the numbers: setting 1 over 1 does
                ' nothing, while 1 to 2 or 0 to -1 stores the value and reports it. No value is
                ' mapped or rejected; 2 stays 2 and -1 stays -1.
                If (Me.canDoOrderField.Equals(value) <> true) Then
                    Me.canDoOrderField = value
                    Me.RaisePropertyChanged("canDoOrder")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property canEdit() As Short
            Get
                Return Me.canEditField
            End Get
            Set
                ' canEdit and canEdit_Credentials are separate members, and setting one does not
                ' change the other. Any combination of the two values can be stored and sent.
                If (Me.canEditField.Equals(value) <> true) Then
                    Me.canEditField = value
                    Me.RaisePropertyChanged("canEdit")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property canEdit_Credentials() As Short
            Get
                Return Me.canEdit_CredentialsField
            End Get
            Set
                If (Me.canEdit_CredentialsField.Equals(value) <> true) Then
                    Me.canEdit_CredentialsField = value
                    Me.RaisePropertyChanged("canEdit_Credentials")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Explicit Order values begin here at 9. DataContractSerializer writes the nine members
        ''' above, which have no Order, first. It then writes these by ascending Order, so these
        ''' numbers fix the element sequence, not the order of declaration. When reading, an element
        ''' that arrives out of the expected sequence is skipped without an error and its property
        ''' keeps its default. Changing or reusing an Order value therefore silently drops data
        ''' exchanged with a peer that keeps the old sequence.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=9)>  _
        Public Property ConsumedBySyncMan() As Short
            Get
                Return Me.ConsumedBySyncManField
            End Get
            Set
                If (Me.ConsumedBySyncManField.Equals(value) <> true) Then
                    Me.ConsumedBySyncManField = value
                    Me.RaisePropertyChanged("ConsumedBySyncMan")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 10 places Email after ConsumedBySyncMan and before EsaId. DataMember leaves
        ''' EmitDefaultValue at True, so a Nothing Email is still written, as an element marked nil,
        ''' instead of being left out. Likewise 0 and Date.MinValue in the value-type members are
        ''' written as ordinary values, so a receiver cannot tell an unset member from one set to
        ''' that default.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=10)>  _
        Public Property Email() As String
            Get
                Return Me.EmailField
            End Get
            Set
                ' No format check or trimming happens here. An address with a trailing space, or
                ' in different letter case, is stored and sent exactly as given, and "A@x" and
                ' "a@x" are kept as different values.
                If (Object.ReferenceEquals(Me.EmailField, value) <> true) Then
                    Me.EmailField = value
                    Me.RaisePropertyChanged("Email")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=11)>  _
        Public Property EsaId() As String
            Get
                Return Me.EsaIdField
            End Get
            Set
                If (Object.ReferenceEquals(Me.EsaIdField, value) <> true) Then
                    Me.EsaIdField = value
                    Me.RaisePropertyChanged("EsaId")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=12)>  _
        Public Property Fax() As String
            Get
                Return Me.FaxField
            End Get
            Set
                If (Object.ReferenceEquals(Me.FaxField, value) <> true) Then
                    Me.FaxField = value
                    Me.RaisePropertyChanged("Fax")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=13)>  _
        Public Property Firma_Registriert() As String
            Get
                Return Me.Firma_RegistriertField
            End Get
            Set
                If (Object.ReferenceEquals(Me.Firma_RegistriertField, value) <> true) Then
                    Me.Firma_RegistriertField = value
                    Me.RaisePropertyChanged("Firma_Registriert")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=14)>  _
        Public Property Firma1_Registriert() As String
            Get
                Return Me.Firma1_RegistriertField
            End Get
            Set
                If (Object.ReferenceEquals(Me.Firma1_RegistriertField, value) <> true) Then
                    Me.Firma1_RegistriertField = value
                    Me.RaisePropertyChanged("Firma1_Registriert")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' fremdID_B to fremdID_E take Orders 15 to 18 in a row. A new member inserted among them
        ''' needs an unused Order. Giving it 16, for instance, would tie it with fremdID_C, and tied
        ''' members are sorted by name, which can move both elements away from the sequence a peer
        ''' expects.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=15)>  _
        Public Property fremdID_B() As String
            Get
                Return Me.fremdID_BField
            End Get
            Set
                If (Object.ReferenceEquals(Me.fremdID_BField, value) <> true) Then
                    Me.fremdID_BField = value
                    Me.RaisePropertyChanged("fremdID_B")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=16)>  _
        Public Property fremdID_C() As String
            Get
                Return Me.fremdID_CField
            End Get
            Set
                If (Object.ReferenceEquals(Me.fremdID_CField, value) <> true) Then
                    Me.fremdID_CField = value
                    Me.RaisePropertyChanged("fremdID_C")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=17)>  _
        Public Property fremdID_D() As String
            Get
                Return Me.fremdID_DField
            End Get
            Set
                If (Object.ReferenceEquals(Me.fremdID_DField, value) <> true) Then
                    Me.fremdID_DField = value
                    Me.RaisePropertyChanged("fremdID_D")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=18)>  _
        Public Property fremdID_E() As String
            Get
                Return Me.fremdID_EField
            End Get
            Set
                If (Object.ReferenceEquals(Me.fremdID_EField, value) <> true) Then
                    Me.fremdID_EField = value
                    Me.RaisePropertyChanged("fremdID_E")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Not nullable: a new instance, or a payload without this element, leaves Date.MinValue.
        ''' An unset date therefore cannot be told apart from that value.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=19)>  _
        Public Property Geburtstag() As Date
            Get
                ' Returns the stored Date with its time part, if one was assigned. Nothing strips
                ' the time, so a Geburtstag set with a time of 14:30 keeps that time and
                ' serializes it.
                Return Me.GeburtstagField
            End Get
            Set
                ' DateTime.Equals compares ticks only and ignores Kind. Take a value with the same
                ' clock reading but labelled Utc instead of Local: the old value, Kind included,
                ' stays in place and nothing is raised.
                If (Me.GeburtstagField.Equals(value) <> true) Then
                    ' The assigned value keeps its Kind. DataContractSerializer writes a Utc value
                    ' with a Z marker, a Local value with its offset, and an Unspecified value
                    ' with neither. The same calendar date can therefore travel in different
                    ' forms, depending on how the Date was built.
                    Me.GeburtstagField = value
                    Me.RaisePropertyChanged("Geburtstag")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=20)>  _
        Public Property Hausnummer() As String
            Get
                Return Me.HausnummerField
            End Get
            Set
                If (Object.ReferenceEquals(Me.HausnummerField, value) <> true) Then
                    ' House numbers stay text, so values such as 12a or 3-5 are kept. Strasse at
                    ' Order 44 holds the street separately, and nothing here joins the two.
                    Me.HausnummerField = value
                    Me.RaisePropertyChanged("Hausnummer")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=21)>  _
        Public Property ID_Benutzerart() As String
            Get
                Return Me.ID_BenutzerartField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ID_BenutzerartField, value) <> true) Then
                    Me.ID_BenutzerartField = value
                    Me.RaisePropertyChanged("ID_Benutzerart")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=22)>  _
        Public Property Ist_Mitglied() As Short
            Get
                Return Me.Ist_MitgliedField
            End Get
            Set
                If (Me.Ist_MitgliedField.Equals(value) <> true) Then
                    Me.Ist_MitgliedField = value
                    Me.RaisePropertyChanged("Ist_Mitglied")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Element names use the member name verbatim, lowercase first letter included. XML names
        ''' are case-sensitive, so a peer that sends Komplett does not match this member, and
        ''' komplett stays 0 without any error.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=23)>  _
        Public Property komplett() As Short
            Get
                Return Me.komplettField
            End Get
            Set
                If (Me.komplettField.Equals(value) <> true) Then
                    Me.komplettField = value
                    Me.RaisePropertyChanged("komplett")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=24)>  _
        Public Property Kundennummer() As String
            Get
                Return Me.KundennummerField
            End Get
            Set
                ' Kept as text, so a value such as "00123" keeps its leading zeros. A Long holding
                ' the same digits, as KundennummerNumeric does, would read 123.
                If (Object.ReferenceEquals(Me.KundennummerField, value) <> true) Then
                    Me.KundennummerField = value
                    Me.RaisePropertyChanged("Kundennummer")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=25)>  _
        Public Property LandCode() As String
            Get
                Return Me.LandCodeField
            End Get
            Set
                ' LandCode and Sprach_Code are independent strings. Setting one neither derives
                ' nor checks the other.
                If (Object.ReferenceEquals(Me.LandCodeField, value) <> true) Then
                    Me.LandCodeField = value
                    Me.RaisePropertyChanged("LandCode")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=26)>  _
        Public Property LoginResult() As String
            Get
                Return Me.LoginResultField
            End Get
            Set
                ' LoginResult, LoginTime at Order 27 and SessionID at Order 41 are separate
                ' members. This class sets none of them from another, so clearing LoginResult
                ' leaves LoginTime and SessionID as they were.
                If (Object.ReferenceEquals(Me.LoginResultField, value) <> true) Then
                    Me.LoginResultField = value
                    Me.RaisePropertyChanged("LoginResult")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Like Geburtstag, an unset LoginTime reads as Date.MinValue and cannot be told apart from
        ''' that value.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=27)>  _
        Public Property LoginTime() As Date
            Get
                Return Me.LoginTimeField
            End Get
            Set
                If (Me.LoginTimeField.Equals(value) <> true) Then
                    ' Two readings taken within the same tick compare equal, so the second is
                    ' neither stored nor reported. Any later tick replaces the value.
                    Me.LoginTimeField = value
                    Me.RaisePropertyChanged("LoginTime")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The element is simply Name. Name_komplett at Order 56 is a separate member that this
        ''' class never builds from Name and Vorname, so all three can disagree after independent
        ''' assignments.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=28)>  _
        Public Property Name() As String
            Get
                Return Me.NameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.NameField, value) <> true) Then
                    Me.NameField = value
                    Me.RaisePropertyChanged("Name")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=29)>  _
        Public Property NoMACAdrCheck() As Short
            Get
                Return Me.NoMACAdrCheckField
            End Get
            Set
                If (Me.NoMACAdrCheckField.Equals(value) <> true) Then
                    Me.NoMACAdrCheckField = value
                    Me.RaisePropertyChanged("NoMACAdrCheck")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=30)>  _
        Public Property Nummer() As String
            Get
                Return Me.NummerField
            End Get
            Set
                ' Stored as text, so "0042" keeps its zeros here, even where a numeric form of it
                ' would read 42.
                If (Object.ReferenceEquals(Me.NummerField, value) <> true) Then
                    Me.NummerField = value
                    Me.RaisePropertyChanged("Nummer")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Independent of Nummer in the same way. A missing element leaves 0 here even when Nummer
        ''' holds a value.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=31)>  _
        Public Property NummerAsNumber() As Decimal
            Get
                Return Me.NummerAsNumberField
            End Get
            Set
                ' Decimal.Equals compares numeric value, not scale. If the field holds 1.0 and
                ' 1.00 is assigned, the comparison is True, so the stored value keeps its single
                ' decimal place and no change is raised.
                If (Me.NummerAsNumberField.Equals(value) <> true) Then
                    ' A value that passes the check replaces the field whole, scale included.
                    ' Assigning 1.00 over 2 stores 1.00, and the getter then returns it with two
                    ' decimal places.
                    Me.NummerAsNumberField = value
                    Me.RaisePropertyChanged("NummerAsNumber")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=32)>  _
        Public Property ObjectRecordVersion() As Decimal
            Get
                Return Me.ObjectRecordVersionField
            End Get
            Set
                ' The same scale rule applies as for NummerAsNumber. After 5.0 is read from the
                ' wire, assigning 5 counts as equal and is neither stored nor reported, so the
                ' getter still returns 5.0.
                If (Me.ObjectRecordVersionField.Equals(value) <> true) Then
                    Me.ObjectRecordVersionField = value
                    Me.RaisePropertyChanged("ObjectRecordVersion")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=33)>  _
        Public Property Ort() As String
            Get
                Return Me.OrtField
            End Get
            Set
                If (Object.ReferenceEquals(Me.OrtField, value) <> true) Then
                    Me.OrtField = value
                    Me.RaisePropertyChanged("Ort")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The password string is stored and serialized exactly as assigned, under the element
        ''' Passwort, alongside PasswortHash at Order 35 and Salt at Order 40. This class derives
        ''' none of the three from another, so keeping them consistent is left to the code that sets
        ''' them. Like the other strings, Nothing here is sent as a nil element.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=34)>  _
        Public Property Passwort() As String
            Get
                Return Me.PasswortField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PasswortField, value) <> true) Then
                    Me.PasswortField = value
                    Me.RaisePropertyChanged("Passwort")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=35)>  _
        Public Property PasswortHash() As String
            Get
                Return Me.PasswortHashField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PasswortHashField, value) <> true) Then
                    Me.PasswortHashField = value
                    Me.RaisePropertyChanged("PasswortHash")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=36)>  _
        Public Property Permission() As Short
            Get
                Return Me.PermissionField
            End Get
            Set
                If (Me.PermissionField.Equals(value) <> true) Then
                    Me.PermissionField = value
                    Me.RaisePropertyChanged("Permission")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Stored as text like the other address parts. No postal format is enforced, and a code
        ''' with letters or spaces is accepted as it is.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=37)>  _
        Public Property PLZ() As String
            Get
                Return Me.PLZField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PLZField, value) <> true) Then
                    Me.PLZField = value
                    Me.RaisePropertyChanged("PLZ")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Postfach is kept next to the street address and does not exclude it. Both can hold
        ''' values at once, and nothing here chooses between them.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=38)>  _
        Public Property Postfach() As String
            Get
                Return Me.PostfachField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PostfachField, value) <> true) Then
                    Me.PostfachField = value
                    Me.RaisePropertyChanged("Postfach")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=39)>  _
        Public Property Rechnungszahlung() As Short
            Get
                Return Me.RechnungszahlungField
            End Get
            Set
                If (Me.RechnungszahlungField.Equals(value) <> true) Then
                    Me.RechnungszahlungField = value
                    Me.RaisePropertyChanged("Rechnungszahlung")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=40)>  _
        Public Property Salt() As String
            Get
                Return Me.SaltField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SaltField, value) <> true) Then
                    Me.SaltField = value
                    Me.RaisePropertyChanged("Salt")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=41)>  _
        Public Property SessionID() As String
            Get
                Return Me.SessionIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SessionIDField, value) <> true) Then
                    Me.SessionIDField = value
                    Me.RaisePropertyChanged("SessionID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=42)>  _
        Public Property Sprach_Code() As String
            Get
                Return Me.Sprach_CodeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.Sprach_CodeField, value) <> true) Then
                    Me.Sprach_CodeField = value
                    Me.RaisePropertyChanged("Sprach_Code")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Another Decimal compared by value: 7 and 7.0 count as equal, so only a numerically
        ''' different SqlSequence is stored and reported.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=43)>  _
        Public Property SqlSequence() As Decimal
            Get
                Return Me.SqlSequenceField
            End Get
            Set
                If (Me.SqlSequenceField.Equals(value) <> true) Then
                    Me.SqlSequenceField = value
                    Me.RaisePropertyChanged("SqlSequence")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=44)>  _
        Public Property Strasse() As String
            Get
                Return Me.StrasseField
            End Get
            Set
                If (Object.ReferenceEquals(Me.StrasseField, value) <> true) Then
                    Me.StrasseField = value
                    Me.RaisePropertyChanged("Strasse")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Telefon and the three variants at Orders 46 to 48 are four separate strings. A getter
        ''' never substitutes one for another, so an empty Telefon_mobile stays empty even when
        ''' Telefon holds a number.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=45)>  _
        Public Property Telefon() As String
            Get
                Return Me.TelefonField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TelefonField, value) <> true) Then
                    Me.TelefonField = value
                    Me.RaisePropertyChanged("Telefon")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=46)>  _
        Public Property Telefon_direkt() As String
            Get
                Return Me.Telefon_direktField
            End Get
            Set
                If (Object.ReferenceEquals(Me.Telefon_direktField, value) <> true) Then
                    Me.Telefon_direktField = value
                    Me.RaisePropertyChanged("Telefon_direkt")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=47)>  _
        Public Property Telefon_mobile() As String
            Get
                Return Me.Telefon_mobileField
            End Get
            Set
                If (Object.ReferenceEquals(Me.Telefon_mobileField, value) <> true) Then
                    Me.Telefon_mobileField = value
                    Me.RaisePropertyChanged("Telefon_mobile")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=48)>  _
        Public Property Telefon_privat() As String
            Get
                Return Me.Telefon_privatField
            End Get
            Set
                If (Object.ReferenceEquals(Me.Telefon_privatField, value) <> true) Then
                    Me.Telefon_privatField = value
                    Me.RaisePropertyChanged("Telefon_privat")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=49)>  _
        Public Property TrackingStatus() As Short
            Get
                Return Me.TrackingStatusField
            End Get
            Set
                If (Me.TrackingStatusField.Equals(value) <> true) Then
                    Me.TrackingStatusField = value
                    Me.RaisePropertyChanged("TrackingStatus")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=50)>  _
        Public Property useCLIENTAdr() As Short
            Get
                Return Me.useCLIENTAdrField
            End Get
            Set
                If (Me.useCLIENTAdrField.Equals(value) <> true) Then
                    Me.useCLIENTAdrField = value
                    Me.RaisePropertyChanged("useCLIENTAdr")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Held as a String rather than a Guid, so no format is enforced. Any text, Nothing
        ''' included, is accepted, stored and sent unchanged.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=51)>  _
        Public Property validate_Email_GUID() As String
            Get
                Return Me.validate_Email_GUIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.validate_Email_GUIDField, value) <> true) Then
                    Me.validate_Email_GUIDField = value
                    Me.RaisePropertyChanged("validate_Email_GUID")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' validated_Email is set on its own. Changing Email or validate_Email_GUID through their
        ''' setters leaves this value as it was, so it can keep a value that was set for a previous
        ''' Email.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=52)>  _
        Public Property validated_Email() As Short
            Get
                Return Me.validated_EmailField
            End Get
            Set
                If (Me.validated_EmailField.Equals(value) <> true) Then
                    Me.validated_EmailField = value
                    Me.RaisePropertyChanged("validated_Email")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=53)>  _
        Public Property Vorname() As String
            Get
                Return Me.VornameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.VornameField, value) <> true) Then
                    Me.VornameField = value
                    Me.RaisePropertyChanged("Vorname")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Stored as free text like the other identifiers, with no format check. Nothing and an
        ''' empty string are sent differently: the first as a nil element, the second as an empty
        ''' one.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=54)>  _
        Public Property WindowsLiveID() As String
            Get
                Return Me.WindowsLiveIDField
            End Get
            Set
                If (Object.ReferenceEquals(Me.WindowsLiveIDField, value) <> true) Then
                    Me.WindowsLiveIDField = value
                    Me.RaisePropertyChanged("WindowsLiveID")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=55)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=56)>  _
        Public Property Name_komplett() As String
            Get
                Return Me.Name_komplettField
            End Get
            Set
                If (Object.ReferenceEquals(Me.Name_komplettField, value) <> true) Then
                    Me.Name_komplettField = value
                    Me.RaisePropertyChanged("Name_komplett")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The list is written as one element named BenutzergruppenCodes, holding one string
        ''' element per item in the serializer's arrays namespace. A Nothing list is written as a
        ''' nil element and an empty list as an element without children, so the two stay distinct
        ''' after a round trip.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=57)>  _
        Public Property BenutzergruppenCodes() As System.Collections.Generic.List(Of String)
            Get
                ' Returns the stored instance itself rather than a copy. A caller that holds an
                ' earlier result keeps the old list after the setter replaces it.
                Return Me.BenutzergruppenCodesField
            End Get
            Set
                ' Only replacing the list is detected. Adding to or removing from the current list
                ' in place changes the data without any call to RaisePropertyChanged. The field
                ' has no initializer and DataContractSerializer does not run constructors. A new
                ' instance, or a payload without this element, therefore leaves the property
                ' Nothing rather than an empty list.
                If (Object.ReferenceEquals(Me.BenutzergruppenCodesField, value) <> true) Then
                    ' The reference is stored as it is. Two Benutzer objects given the same list
                    ' through this setter share it, and an edit made through either one shows in
                    ' both and is sent by both.
                    Me.BenutzergruppenCodesField = value
                    Me.RaisePropertyChanged("BenutzergruppenCodes")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Kept separately from Kundennummer; neither setter touches the other field, so the two
        ''' can disagree. For example, Kundennummer "123" can sit next to KundennummerNumeric 0 when
        ''' only the string element was received.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=58)>  _
        Public Property KundennummerNumeric() As Long
            Get
                Return Me.KundennummerNumericField
            End Get
            Set
                ' Long keeps the full 64-bit range, so a number such as 12345678901, too large for
                ' Integer, is stored without loss. As with the other value types, the field starts
                ' at 0.
                If (Me.KundennummerNumericField.Equals(value) <> true) Then
                    Me.KundennummerNumericField = value
                    Me.RaisePropertyChanged("KundennummerNumeric")
                End If
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' This is a message contract rather than a data contract. With IsWrapped True the body is a
    ''' single NewBenutzerkonto element in the tempuri.org namespace. Every public field below is a
    ''' child element of it, in ascending Order. Wrapper name, namespace and the Order values must
    ''' match what the service expects for the operation, or the members are not read.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="NewBenutzerkonto", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class NewBenutzerkontoRequest
        
        ''' <summary>
        ''' Element names come from these field names, which differ from the matching Benutzer
        ''' properties. Examples: Emailadresse against Email, Anrede_Code against AnredeCode,
        ''' Land_Code against LandCode, Telefon_Mobil against Telefon_mobile. Values have to be
        ''' copied across member by member. Renaming a field here to match Benutzer changes the
        ''' message the service receives.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Emailadresse As String
        
        ''' <summary>
        ''' Unlike the Benutzer members, these are plain public fields without accessors, so
        ''' assignments are silent: nothing compares old and new values, and nothing is reported on
        ''' a change. This Passwort element lives in the tempuri.org namespace and has no link on
        ''' the wire to Benutzer.Passwort.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=1)>  _
        Public Passwort As String
        
        ''' <summary>
        ''' Benutzer has no member named Device_ID, so this value cannot be copied from a Benutzer
        ''' property of the same name. It travels as text at Order 2, right after the password.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=2)>  _
        Public Device_ID As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=3)>  _
        Public Anrede_Code As String
        
        ''' <summary>
        ''' Its name matches the Benutzer property exactly, but the element sits in the tempuri.org
        ''' namespace rather than Datas.Benutzer. The two are therefore different XML elements, even
        ''' though they read alike.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=4)>  _
        Public Berufstitel_Code As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=5)>  _
        Public Name As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=6)>  _
        Public Vorname As String
        
        ''' <summary>
        ''' Benutzer keeps company names as Firma_Registriert and Firma1_Registriert. In this
        ''' request they travel as Firma and Firma1, at Orders 7 and 8.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=7)>  _
        Public Firma As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=8)>  _
        Public Firma1 As String
        
        ''' <summary>
        ''' Street, house number and Postfach go out as three separate elements at Orders 9 to 11,
        ''' and the request does not combine them.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=9)>  _
        Public Strasse As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=10)>  _
        Public Hausnummer As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=11)>  _
        Public Postfach As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=12)>  _
        Public PLZ As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=13)>  _
        Public Ort As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=14)>  _
        Public Land_Code As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=15)>  _
        Public Telefon As String
        
        ''' <summary>
        ''' The capital D in Telefon_Direkt differs from Benutzer's Telefon_direkt, and
        ''' Telefon_Privat likewise capitalises the P. Element names match case-sensitively, so this
        ''' capitalisation is part of the contract for this operation.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=16)>  _
        Public Telefon_Direkt As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=17)>  _
        Public Telefon_Mobil As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=18)>  _
        Public Telefon_Privat As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=19)>  _
        Public Zusatz As String
        
        ''' <summary>
        ''' Order values here are independent of the ones in Benutzer. Fax is 20 here but 12 in
        ''' Benutzer, so the sequence of one type gives no guide to the other.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=20)>  _
        Public Fax As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=21)>  _
        Public Sprach_Code As String
        
        ''' <summary>
        ''' Sent as text. Nothing here parses it or relates it to returnKundennummer at Order 25,
        ''' which is a separate element with its own value.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=22)>  _
        Public optionalKundennummer As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=23)>  _
        Public Client_Anwendung_Name As String
        
        ''' <summary>
        ''' A Boolean cannot be absent, so unless it is set, False is sent.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=24)>  _
        Public sendWelcomeEmail As Boolean
        
        ''' <summary>
        ''' returnKundennummer, returnRegister_Device_ID_Result and returnFehler are body members of
        ''' this request like the rest. Whatever they hold when the request is built goes out with
        ''' it. Nothing in this class fills them from the service's answer.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=25)>  _
        Public returnKundennummer As String
        
        ''' <summary>
        ''' This is a value type, so when left unset it holds 0 of
        ''' clsEnumeratorseDevice_ID_Registration_Result and is sent with that value.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=26)>  _
        Public returnRegister_Device_ID_Result As clsEnumeratorseDevice_ID_Registration_Result
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=27)>  _
        Public returnFehler As String
        
        ''' <summary>
        ''' Leaves every String field Nothing, sendWelcomeEmail False and the enum field at 0.
        ''' Fields not assigned afterwards go out with these defaults.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' All 28 parameters are positional and 26 of them are String. Swapping two arguments, for
        ''' example Name and Vorname, still compiles and sends the values under the wrong elements.
        ''' Argument order follows the body Order 0 to 27.
        ''' </summary>
        Public Sub New(ByVal Emailadresse As String, ByVal Passwort As String, ByVal Device_ID As String, ByVal Anrede_Code As String, ByVal Berufstitel_Code As String, ByVal Name As String, ByVal Vorname As String, ByVal Firma As String, ByVal Firma1 As String, ByVal Strasse As String, ByVal Hausnummer As String, ByVal Postfach As String, ByVal PLZ As String, ByVal Ort As String, ByVal Land_Code As String, ByVal Telefon As String, ByVal Telefon_Direkt As String, ByVal Telefon_Mobil As String, ByVal Telefon_Privat As String, ByVal Zusatz As String, ByVal Fax As String, ByVal Sprach_Code As String, ByVal optionalKundennummer As String, ByVal Client_Anwendung_Name As String, ByVal sendWelcomeEmail As Boolean, ByVal returnKundennummer As String, ByVal returnRegister_Device_ID_Result As clsEnumeratorseDevice_ID_Registration_Result, ByVal returnFehler As String)
            ' Object's constructor runs first. Then each parameter is copied into the field of the
            ' same name, in body Order from Emailadresse to returnFehler. No argument is checked,
            ' so Nothing and empty strings are stored as given.
            MyBase.New
            ' Each parameter has the same name as its field, and inside the constructor the bare
            ' name refers to the parameter. The Me. prefix is what selects the field; without it,
            ' every line would assign a parameter to itself and leave all fields at their
            ' defaults.
            Me.Emailadresse = Emailadresse
            Me.Passwort = Passwort
            Me.Device_ID = Device_ID
            Me.Anrede_Code = Anrede_Code
            Me.Berufstitel_Code = Berufstitel_Code
            Me.Name = Name
            Me.Vorname = Vorname
            Me.Firma = Firma
            Me.Firma1 = Firma1
            Me.Strasse = Strasse
            Me.Hausnummer = Hausnummer
            Me.Postfach = Postfach
            Me.PLZ = PLZ
            Me.Ort = Ort
            Me.Land_Code = Land_Code
            Me.Telefon = Telefon
            Me.Telefon_Direkt = Telefon_Direkt
            Me.Telefon_Mobil = Telefon_Mobil
            Me.Telefon_Privat = Telefon_Privat
            Me.Zusatz = Zusatz
            Me.Fax = Fax
            Me.Sprach_Code = Sprach_Code
            Me.optionalKundennummer = optionalKundennummer
            Me.Client_Anwendung_Name = Client_Anwendung_Name
            ' sendWelcomeEmail is the only Boolean parameter, and returnRegister_Device_ID_Result
            ' the only enum-typed one. These two positions therefore get type checking that the
            ' String positions around them do not.
            Me.sendWelcomeEmail = sendWelcomeEmail
            ' A caller with nothing to send in the three return fields must still pass arguments.
            ' Passing Nothing for the strings and for the enum leaves them with the same values
            ' the parameterless constructor gives.
            Me.returnKundennummer = returnKundennummer
            Me.returnRegister_Device_ID_Result = returnRegister_Device_ID_Result
            ' returnFehler is both the last assignment and the last body member, at Order 27. A
            ' body member added later would need Order 28 or above, plus a matching parameter
            ' here, for this overload to keep setting every field.
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
End Namespace
