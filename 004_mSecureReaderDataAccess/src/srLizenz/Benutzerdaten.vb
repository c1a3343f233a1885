Imports System.Runtime.Serialization

Namespace srLizenz
<Serializable(),
 DebuggerStepThrough(),
 System.CodeDom.Compiler.GeneratedCode("System.Runtime.Serialization", "4.0.0.0"),
 DataContract(Name:="Benutzer", [Namespace]:="Datas.Benutzer")>
Partial Public Class Benutzer
    Inherits DataClass

    ''' <summary>
    ''' Account record exchanged with the licensing service. The DataContract attribute names it
    ''' Benutzer in namespace Datas.Benutzer, and each DataMember element takes its property name.
    ''' Renaming the class, a property or either attribute value therefore changes the wire format
    ''' that peers expect. OptionalField matters only for the field-based formatters that honour
    ''' Serializable: a field missing from an older stream is left at its default (Nothing, 0 or
    ''' Date.MinValue) and the read does not fail.
    ''' </summary>
    <OptionalField()>
    Private AnredeCodeField As String
    ''' <summary>
    ''' Starts at 0 on a new instance and after reading a message that omits the element, and the
    ''' setter accepts any Integer, negative ones included.
    ''' </summary>
    <OptionalField()>
    Private Anzahl_Device_IDField As Integer
    ''' <summary>
    ''' Berufstitel and Berufstitel_Code are stored separately. Neither setter looks up or
    ''' overwrites the other, so a caller that changes one must also change the other if the two are
    ''' meant to agree.
    ''' </summary>
    <OptionalField()>
    Private BerufstitelField As String
    <OptionalField()>
    Private Berufstitel_CodeField As String
    <OptionalField()>
    Private BezeichnungField As String
    ''' <summary>
    ''' Briefanrede is stored as assigned. No setter here builds it from AnredeCode, Vorname or
    ''' Name, so changing those leaves it as it was.
    ''' </summary>
    <OptionalField()>
    Private BriefanredeField As String
    ''' <summary>
    ''' Every Short field in this file accepts any value from -32768 to 32767. This class gives no
    ''' meaning to particular numbers and does not restrict them to 0 and 1.
    ''' </summary>
    <OptionalField()>
    Private canDoOrderField As Short
    <OptionalField()>
    Private canEditField As Short
    <OptionalField()>
    Private canEdit_CredentialsField As Short
    <OptionalField()>
    Private ConsumedBySyncManField As Short
    <OptionalField()>
    Private EmailField As String
    <OptionalField()>
    Private EsaIdField As String
    <OptionalField()>
    Private FaxField As String
    ''' <summary>
    ''' Firma_Registriert and Firma1_Registriert differ only by the digit, yet they are separate
    ''' elements with Orders 13 and 14. Swapping their names in a rename would swap which received
    ''' element lands in which field.
    ''' </summary>
    <OptionalField()>
    Private Firma_RegistriertField As String
    <OptionalField()>
    Private Firma1_RegistriertField As String
    ''' <summary>
    ''' None of the four fremdID setters reads or changes another fremdID member, and each is
    ''' written as its own element, at Orders 15 to 18.
    ''' </summary>
    <OptionalField()>
    Private fremdID_BField As String
    <OptionalField()>
    Private fremdID_CField As String
    <OptionalField()>
    Private fremdID_DField As String
    <OptionalField()>
    Private fremdID_EField As String
    <OptionalField()>
    Private GeburtstagField As Date
    <OptionalField()>
    Private HausnummerField As String
    <OptionalField()>
    Private ID_BenutzerartField As String
    <OptionalField()>
    Private Ist_MitgliedField As Short
    <OptionalField()>
    Private komplettField As Short
    ''' <summary>
    ''' The number is kept as text, so leading zeros and non-digit characters survive. For example,
    ''' "0042" stays "0042" here but can only be 42 in KundennummerNumericField.
    ''' </summary>
    <OptionalField()>
    Private KundennummerField As String
    <OptionalField()>
    Private LandCodeField As String
    <OptionalField()>
    Private LoginResultField As String
    ''' <summary>
    ''' LoginTimeField is not stamped when LoginResult or SessionID is set. It changes only when
    ''' LoginTime itself is assigned.
    ''' </summary>
    <OptionalField()>
    Private LoginTimeField As Date
    <OptionalField()>
    Private NameField As String
    <OptionalField()>
    Private NoMACAdrCheckField As Short
    <OptionalField()>
    Private NummerField As String
    ''' <summary>
    ''' Decimal reaches 79,228,162,514,264,337,593,543,950,335, so NummerAsNumber can hold integers
    ''' far beyond the Long limit that caps KundennummerNumeric.
    ''' </summary>
    <OptionalField()>
    Private NummerAsNumberField As Decimal
    <OptionalField()>
    Private ObjectRecordVersionField As Decimal
    <OptionalField()>
    Private OrtField As String
    ''' <summary>
    ''' Passwort, PasswortHash and Salt are three unconnected strings. No setter here derives the
    ''' hash from the password and salt, so whoever sets one of them keeps the others consistent.
    ''' </summary>
    <OptionalField()>
    Private PasswortField As String
    <OptionalField()>
    Private PasswortHashField As String
    <OptionalField()>
    Private PermissionField As Short
    <OptionalField()>
    Private PLZField As String
    <OptionalField()>
    Private PostfachField As String
    <OptionalField()>
    Private RechnungszahlungField As Short
    <OptionalField()>
    Private SaltField As String
    <OptionalField()>
    Private SessionIDField As String
    <OptionalField()>
    Private Sprach_CodeField As String
    <OptionalField()>
    Private SqlSequenceField As Decimal
    <OptionalField()>
    Private StrasseField As String
    <OptionalField()>
    Private TelefonField As String
    <OptionalField()>
    Private Telefon_direktField As String
    <OptionalField()>
    Private Telefon_mobileField As String
    <OptionalField()>
    Private Telefon_privatField As String
    <OptionalField()>
    Private TrackingStatusField As Short
    <OptionalField()>
    Private useCLIENTAdrField As Short
    <OptionalField()>
    Private validate_Email_GUIDField As String
    <OptionalField()>
    Private validated_EmailField As Short
    <OptionalField()>
    Private VornameField As String
    <OptionalField()>
    Private WindowsLiveIDField As String
    <OptionalField()>
    Private ZusatzField As String
    ''' <summary>
    ''' Name_komplettField is not recomputed from Vorname and Name. After either of those changes,
    ''' it keeps the old text until Name_komplett is assigned.
    ''' </summary>
    <OptionalField()>
    Private Name_komplettField As String
    ''' <summary>
    ''' The list stays Nothing until something assigns it. Neither the constructor nor reading a
    ''' message that lacks this element creates one, so readers must handle Nothing.
    ''' </summary>
    <OptionalField()>
    Private BenutzergruppenCodesField As List(Of String)
    ''' <summary>
    ''' This is a Long, so a customer number above Long.MaxValue (9,223,372,036,854,775,807) cannot
    ''' be held here, even where the string form in Kundennummer can hold it.
    ''' </summary>
    <OptionalField()>
    Private KundennummerNumericField As Long

    ''' <summary>
    ''' Deserialization never runs this constructor, whether through DataContractSerializer or the
    ''' Serializable formatters. A default placed here would only reach instances created in code,
    ''' never received ones.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' The nine members without an Order, AnredeCode through canEdit_Credentials, are written after
    ''' the members of DataClass and before every ordered member, sorted alphabetically among
    ''' themselves. Giving one of them an Order, or changing any Order value, moves elements within
    ''' the message, and a receiver reading in sequence does not read an out-of-place element into
    ''' its member.
    ''' </summary>
    <DataMember()>
    Public Property AnredeCode() As String
        Get
            ' Getters return the stored field with no fallback, so a member that was never set
            ' reads back as Nothing, 0 or Date.MinValue, according to its type.
            Return AnredeCodeField
        End Get
        Set(value As String)
            ' ReferenceEquals compares instances, not text. Assigning an equal string held in a
            ' different instance stores it and raises PropertyChanged. Assigning the same
            ' instance, or Nothing over Nothing, raises nothing. Every String and List setter in
            ' this class follows this rule.
            If Not Object.ReferenceEquals(AnredeCodeField, value) Then
                ' The field is updated before RaisePropertyChanged is called, so any code reached
                ' from that call that reads AnredeCode already sees the new value.
                AnredeCodeField = value
                ' The property name is passed as a literal. A rename must update it as well, or
                ' listeners watching the new name never hear of the change.
                RaisePropertyChanged("AnredeCode")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Unordered members are sorted by ordinal comparison, which puts uppercase initials before
    ''' lowercase ones. A new unordered member named Zeit would be written after Briefanrede and
    ''' before canDoOrder, moving canDoOrder, canEdit and canEdit_Credentials one place later.
    ''' </summary>
    <DataMember()>
    Public Property Anzahl_Device_ID() As Integer
        Get
            ' Anzahl_Device_ID is returned exactly as stored, and no getter here computes it from
            ' other members.
            Return Anzahl_Device_IDField
        End Get
        Set(value As Integer)
            ' Value-type setters compare with Equals, so assigning the value already held does
            ' nothing. For example, setting 3 when the field is already 3 raises no event.
            If Not Anzahl_Device_IDField.Equals(value) Then
                Anzahl_Device_IDField = value
                RaisePropertyChanged("Anzahl_Device_ID")
            End If
        End Set
    End Property

    <DataMember()>
    Public Property Berufstitel() As String
        Get
            Return BerufstitelField
        End Get
        Set(value As String)
            If Not Object.ReferenceEquals(BerufstitelField, value) Then
                BerufstitelField = value
                RaisePropertyChanged("Berufstitel")
            End If
        End Set
    End Property

    <DataMember()>
    Public Property Berufstitel_Code() As String
        Get
            Return Berufstitel_CodeField
        End Get
        Set(value As String)
            If Not Object.ReferenceEquals(Berufstitel_CodeField, value) Then
                Berufstitel_CodeField = value
                RaisePropertyChanged("Berufstitel_Code")
            End If
        End Set
    End Property

    <DataMember()>
    Public Property Bezeichnung() As String
        Get
            Return BezeichnungField
        End Get
        Set(value As String)
            ' Bezeichnung is stored without trimming or length checks, so the text that was
            ' assigned is the text that gets serialized.
            If Not Object.ReferenceEquals(BezeichnungField, value) Then
                BezeichnungField = value
                RaisePropertyChanged("Bezeichnung")
            End If
        End Set
    End Property

    <DataMember()>
    Public Property Briefanrede() As String
        Get
            Return BriefanredeField
        End Get
        Set(value As String)
            If Not Object.ReferenceEquals(BriefanredeField, value) Then
                BriefanredeField = value
                RaisePropertyChanged("Briefanrede")
            End If
        End Set
    End Property

    ''' <summary>
    ''' A value outside -32768 to 32767 cannot reach this setter, because with VB's default overflow
    ''' checking, converting 40000 to Short throws OverflowException in the caller.
    ''' </summary>
    <DataMember()>
    Public Property canDoOrder() As Short
        Get
            Return canDoOrderField
        End Get
        Set(value As Short)
            If Not canDoOrderField.Equals(value) Then
                canDoOrderField = value
                RaisePropertyChanged("canDoOrder")
            End If
        End Set
    End Property

    <DataMember()>
    Public Property canEdit() As Short
        Get
            Return canEditField
        End Get
        Set(value As Short)
            ' canEdit and canEdit_Credentials are separate flags. Setting canEdit to 0 leaves
            ' canEdit_Credentials unchanged, and the reverse holds too.
            If Not canEditField.Equals(value) Then
                canEditField = value
                RaisePropertyChanged("canEdit")
            End If
        End Set
    End Property

    <DataMember()>
    Public Property canEdit_Credentials() As Short
        Get
            Return canEdit_CredentialsField
        End Get
        Set(value As Short)
            If Not canEdit_CredentialsField.Equals(value) Then
                canEdit_CredentialsField = value
                RaisePropertyChanged("canEdit_Credentials")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Ordered members run from 9 to 58 in declaration order. A member appended after
    ''' KundennummerNumeric needs 59 or higher to keep the existing sequence unchanged.
    ''' </summary>
    <DataMember(Order:=9)>
    Public Property ConsumedBySyncMan() As Short
        Get
            Return ConsumedBySyncManField
        End Get
        Set(value As Short)
            If Not ConsumedBySyncManField.Equals(value) Then
                ConsumedBySyncManField = value
                RaisePropertyChanged("ConsumedBySyncMan")
            End If
        End Set
    End Property

    <DataMember(Order:=10)>
    Public Property Email() As String
        Get
            Return EmailField
        End Get
        Set(value As String)
            ' Changing Email leaves validated_Email and validate_Email_GUID as they were, since no
            ' setter here resets the validation members when the address changes.
            If Not Object.ReferenceEquals(EmailField, value) Then
                EmailField = value
                RaisePropertyChanged("Email")
            End If
        End Set
    End Property

    <DataMember(Order:=11)>
    Public Property EsaId() As String
        Get
            Return EsaIdField
        End Get
        Set(value As String)
            If Not Object.ReferenceEquals(EsaIdField, value) Then
                EsaIdField = value
                RaisePropertyChanged("EsaId")
            End If
        End Set
    End Property

    <DataMember(Order:=12)>
    Public Property Fax() As String
        Get
            Return FaxField
        End Get
        Set(value As String)
            If Not Object.ReferenceEquals(FaxField, value) Then
                FaxField = value
                RaisePropertyChanged("Fax")
            End If
        End Set
    End Property

    <DataMember(Order:=13)>
    Public Property Firma_Registriert() As String
        Get
            Return Firma_RegistriertField
        End Get
        Set(value As String)
            If Not Object.ReferenceEquals(Firma_RegistriertField, value) Then
                Firma_RegistriertField = value
                RaisePropertyChanged("Firma_Registriert")
            End If
        End Set
    End Property

    <DataMember(Order:=14)>
    Public Property Firma1_Registriert() As String
        Get
            Return Firma1_RegistriertField
        End Get
        Set(value As String)
            If Not Object.ReferenceEquals(Firma1_RegistriertField, value) Then
                Firma1_RegistriertField = value
                RaisePropertyChanged("Firma1_Registriert")
            End If
        End Set
    End Property

    <DataMember(Order:=15)>
    Public Property fremdID_B() As String
        Get
            Return fremdID_BField
        End Get
        Set(value As String)
            If Not Object.ReferenceEquals(fremdID_BField, value) Then
                fremdID_BField = value
                RaisePropertyChanged("fremdID_B")
            End If
        End Set
    End Property

    <DataMember(Order:=16)>
    Public Property fremdID_C() As String
        Get
            Return fremdID_CField
        End Get
        Set(value As String)
            If Not Object.ReferenceEquals(fremdID_CField, value) Then
                fremdID_CField = value
                RaisePropertyChanged("fremdID_C")
            End If
        End Set
    End Property

    <DataMember(Order:=17)>
    Public Property fremdID_D() As String
        Get
            Return fremdID_DField
        End Get
        Set(value As String)
            If Not Object.ReferenceEquals(fremdID_DField, value) Then
                fremdID_DField = value
                RaisePropertyChanged("fremdID_D")
            End If
        End Set
    End Property

    <DataMember(Order:=18)>
    Public Property fremdID_E() As String
        Get
            Return fremdID_EField
        End Get
        Set(value As String)
            If Not Object.ReferenceEquals(fremdID_EField, value) Then
                fremdID_EField = value
                RaisePropertyChanged("fremdID_E")
            End If
        End Set
    End Property

    ''' <summary>
    ''' An unset birthday is Date.MinValue, and that value is what gets serialized. A Date member
    ''' here has no Nothing state.
    ''' </summary>
    <DataMember(Order:=19)>
    Public Property Geburtstag() As Date
        Get
            Return GeburtstagField
        End Get
        Set(value As Date)
            ' DateTime.Equals compares ticks only and ignores Kind. Assigning a value with the
            ' same ticks but a different Kind, such as Utc over Local, raises nothing and keeps
            ' the old Kind.
            If Not GeburtstagField.Equals(value) Then
                GeburtstagField = value
                RaisePropertyChanged("Geburtstag")
            End If
        End Set
    End Property

    <DataMember(Order:=20)>
    Public Property Hausnummer() As String
        Get
            Return HausnummerField
        End Get
        Set(value As String)
            ' Hausnummer is text, so a value such as 12a fits. It is stored apart from Strasse,
            ' and no setter joins or splits the two.
            If Not Object.ReferenceEquals(HausnummerField, value) Then
                HausnummerField = value
                RaisePropertyChanged("Hausnummer")
            End If
        End Set
    End Property

    <DataMember(Order:=21)>
    Public Property ID_Benutzerart() As String
        Get
            Return ID_BenutzerartField
        End Get
        Set(value As String)
            ' ID_Benutzerart is a String, and its setter does not check it against any list of
            ' known values.
            If Not Object.ReferenceEquals(ID_BenutzerartField, value) Then
                ID_BenutzerartField = value
                RaisePropertyChanged("ID_Benutzerart")
            End If
        End Set
    End Property

    <DataMember(Order:=22)>
    Public Property Ist_Mitglied() As Short
        Get
            Return Ist_MitgliedField
        End Get
        Set(value As Short)
            ' Ist_Mitglied is a Short, not a Boolean, so a reader testing it with If treats any
            ' nonzero value, such as 2 or -1, as True.
            If Not Ist_MitgliedField.Equals(value) Then
                Ist_MitgliedField = value
                RaisePropertyChanged("Ist_Mitglied")
            End If
        End Set
    End Property

    <DataMember(Order:=23)>
    Public Property komplett() As Short
        Get
            Return komplettField
        End Get
        Set(value As Short)
            ' komplett is stored as assigned, and no setter here derives it from whether other
            ' members are filled. It can therefore disagree with the fields it appears to
            ' describe.
            If Not komplettField.Equals(value) Then
                komplettField = value
                RaisePropertyChanged("komplett")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Kundennummer and KundennummerNumeric are independent members. Setting one never updates the
    ''' other, so keeping them consistent is up to the caller.
    ''' </summary>
    <DataMember(Order:=24)>
    Public Property Kundennummer() As String
        Get
            Return KundennummerField
        End Get
        Set(value As String)
            If Not Object.ReferenceEquals(KundennummerField, value) Then
                KundennummerField = value
                RaisePropertyChanged("Kundennummer")
            End If
        End Set
    End Property

    <DataMember(Order:=25)>
    Public Property LandCode() As String
        Get
            Return LandCodeField
        End Get
        Set(value As String)
            ' LandCode and Sprach_Code are independent. Setting the country code does not choose a
            ' language, and neither setter checks length or format.
            If Not Object.ReferenceEquals(LandCodeField, value) Then
                LandCodeField = value
                RaisePropertyChanged("LandCode")
            End If
        End Set
    End Property

    <DataMember(Order:=26)>
    Public Property LoginResult() As String
        Get
            Return LoginResultField
        End Get
        Set(value As String)
            If Not Object.ReferenceEquals(LoginResultField, value) Then
                LoginResultField = value
                RaisePropertyChanged("LoginResult")
            End If
        End Set
    End Property

    <DataMember(Order:=27)>
    Public Property LoginTime() As Date
        Get
            Return LoginTimeField
        End Get
        Set(value As Date)
            ' The Kind rule from Geburtstag applies here too: equal ticks with a different Kind
            ' are treated as no change, and an unset login time is Date.MinValue.
            If Not LoginTimeField.Equals(value) Then
                LoginTimeField = value
                RaisePropertyChanged("LoginTime")
            End If
        End Set
    End Property

    <DataMember(Order:=28)>
    Public Property Name() As String
        Get
            Return NameField
        End Get
        Set(value As String)
            If Not Object.ReferenceEquals(NameField, value) Then
                NameField = value
                RaisePropertyChanged("Name")
            End If
        End Set
    End Property

    <DataMember(Order:=29)>
    Public Property NoMACAdrCheck() As Short
        Get
            Return NoMACAdrCheckField
        End Get
        Set(value As Short)
            If Not NoMACAdrCheckField.Equals(value) Then
                NoMACAdrCheckField = value
                RaisePropertyChanged("NoMACAdrCheck")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Nummer and NummerAsNumber are independent, just like the two customer-number members. No
    ''' setter here derives one from the other.
    ''' </summary>
    <DataMember(Order:=30)>
    Public Property Nummer() As String
        Get
            Return NummerField
        End Get
        Set(value As String)
            If Not Object.ReferenceEquals(NummerField, value) Then
                NummerField = value
                RaisePropertyChanged("Nummer")
            End If
        End Set
    End Property

    <DataMember(Order:=31)>
    Public Property NummerAsNumber() As Decimal
        Get
            Return NummerAsNumberField
        End Get
        Set(value As Decimal)
            ' Decimal.Equals ignores scale, so 5.0 and 5.00 count as equal. Assigning 5.00 over
            ' 5.0 raises nothing, and the field keeps scale 1. The same applies to
            ' ObjectRecordVersion and SqlSequence.
            If Not NummerAsNumberField.Equals(value) Then
                NummerAsNumberField = value
                RaisePropertyChanged("NummerAsNumber")
            End If
        End Set
    End Property

    <DataMember(Order:=32)>
    Public Property ObjectRecordVersion() As Decimal
        Get
            Return ObjectRecordVersionField
        End Get
        Set(value As Decimal)
            ' No setter here increments ObjectRecordVersion when another member changes. It moves
            ' only when assigned, so editing other members leaves it as it was.
            If Not ObjectRecordVersionField.Equals(value) Then
                ObjectRecordVersionField = value
                RaisePropertyChanged("ObjectRecordVersion")
            End If
        End Set
    End Property

    <DataMember(Order:=33)>
    Public Property Ort() As String
        Get
            Return OrtField
        End Get
        Set(value As String)
            ' Ort and PLZ are separate strings, and neither setter checks that the postal code
            ' matches the town.
            If Not Object.ReferenceEquals(OrtField, value) Then
                OrtField = value
                RaisePropertyChanged("Ort")
            End If
        End Set
    End Property

    <DataMember(Order:=34)>
    Public Property Passwort() As String
        Get
            Return PasswortField
        End Get
        Set(value As String)
            If Not Object.ReferenceEquals(PasswortField, value) Then
                PasswortField = value
                RaisePropertyChanged("Passwort")
            End If
        End Set
    End Property

    <DataMember(Order:=35)>
    Public Property PasswortHash() As String
        Get
            Return PasswortHashField
        End Get
        Set(value As String)
            If Not Object.ReferenceEquals(PasswortHashField, value) Then
                PasswortHashField = value
                RaisePropertyChanged("PasswortHash")
            End If
        End Set
    End Property

    <DataMember(Order:=36)>
    Public Property Permission() As Short
        Get
            Return PermissionField
        End Get
        Set(value As Short)
            ' Permission is independent of canEdit, canEdit_Credentials and canDoOrder, so
            ' changing it does not adjust any of those flags.
            If Not PermissionField.Equals(value) Then
                PermissionField = value
                RaisePropertyChanged("Permission")
            End If
        End Set
    End Property

    <DataMember(Order:=37)>
    Public Property PLZ() As String
        Get
            Return PLZField
        End Get
        Set(value As String)
            ' PLZ is text, so a code such as 01234 keeps its leading zero, which converting it to
            ' a number would drop.
            If Not Object.ReferenceEquals(PLZField, value) Then
                PLZField = value
                RaisePropertyChanged("PLZ")
            End If
        End Set
    End Property

    <DataMember(Order:=38)>
    Public Property Postfach() As String
        Get
            Return PostfachField
        End Get
        Set(value As String)
            If Not Object.ReferenceEquals(PostfachField, value) Then
                PostfachField = value
                RaisePropertyChanged("Postfach")
            End If
        End Set
    End Property

    <DataMember(Order:=39)>
    Public Property Rechnungszahlung() As Short
        Get
            Return RechnungszahlungField
        End Get
        Set(value As Short)
            ' Rechnungszahlung is a stored Short that no other setter reads or changes, so it is
            ' not tied to canDoOrder or Permission.
            If Not RechnungszahlungField.Equals(value) Then
                RechnungszahlungField = value
                RaisePropertyChanged("Rechnungszahlung")
            End If
        End Set
    End Property

    <DataMember(Order:=40)>
    Public Property Salt() As String
        Get
            Return SaltField
        End Get
        Set(value As String)
            ' Replacing Salt leaves PasswortHash untouched, so a hash made with the old salt stays
            ' in place until PasswortHash is assigned too.
            If Not Object.ReferenceEquals(SaltField, value) Then
                SaltField = value
                RaisePropertyChanged("Salt")
            End If
        End Set
    End Property

    <DataMember(Order:=41)>
    Public Property SessionID() As String
        Get
            Return SessionIDField
        End Get
        Set(value As String)
            ' SessionID is not cleared when LoginResult or LoginTime changes. Each of the three
            ' keeps its value until it is assigned directly.
            If Not Object.ReferenceEquals(SessionIDField, value) Then
                SessionIDField = value
                RaisePropertyChanged("SessionID")
            End If
        End Set
    End Property

    <DataMember(Order:=42)>
    Public Property Sprach_Code() As String
        Get
            Return Sprach_CodeField
        End Get
        Set(value As String)
            If Not Object.ReferenceEquals(Sprach_CodeField, value) Then
                Sprach_CodeField = value
                RaisePropertyChanged("Sprach_Code")
            End If
        End Set
    End Property

    <DataMember(Order:=43)>
    Public Property SqlSequence() As Decimal
        Get
            Return SqlSequenceField
        End Get
        Set(value As Decimal)
            ' Like ObjectRecordVersion, SqlSequence changes only on assignment. A fresh instance
            ' holds 0, so assigning 0 to it raises nothing.
            If Not SqlSequenceField.Equals(value) Then
                SqlSequenceField = value
                RaisePropertyChanged("SqlSequence")
            End If
        End Set
    End Property

    <DataMember(Order:=44)>
    Public Property Strasse() As String
        Get
            Return StrasseField
        End Get
        Set(value As String)
            If Not Object.ReferenceEquals(StrasseField, value) Then
                StrasseField = value
                RaisePropertyChanged("Strasse")
            End If
        End Set
    End Property

    <DataMember(Order:=45)>
    Public Property Telefon() As String
        Get
            Return TelefonField
        End Get
        Set(value As String)
            ' Telefon, Telefon_direkt, Telefon_mobile and Telefon_privat are four free-text
            ' members, and none falls back to another. Reading Telefon_mobile gives Nothing even
            ' when Telefon is set.
            If Not Object.ReferenceEquals(TelefonField, value) Then
                TelefonField = value
                RaisePropertyChanged("Telefon")
            End If
        End Set
    End Property

    <DataMember(Order:=46)>
    Public Property Telefon_direkt() As String
        Get
            Return Telefon_direktField
        End Get
        Set(value As String)
            If Not Object.ReferenceEquals(Telefon_direktField, value) Then
                Telefon_direktField = value
                RaisePropertyChanged("Telefon_direkt")
            End If
        End Set
    End Property

    <DataMember(Order:=47)>
    Public Property Telefon_mobile() As String
        Get
            Return Telefon_mobileField
        End Get
        Set(value As String)
            If Not Object.ReferenceEquals(Telefon_mobileField, value) Then
                Telefon_mobileField = value
                RaisePropertyChanged("Telefon_mobile")
            End If
        End Set
    End Property

    <DataMember(Order:=48)>
    Public Property Telefon_privat() As String
        Get
            Return Telefon_privatField
        End Get
        Set(value As String)
            If Not Object.ReferenceEquals(Telefon_privatField, value) Then
                Telefon_privatField = value
                RaisePropertyChanged("Telefon_privat")
            End If
        End Set
    End Property

    <DataMember(Order:=49)>
    Public Property TrackingStatus() As Short
        Get
            Return TrackingStatusField
        End Get
        Set(value As Short)
            If Not TrackingStatusField.Equals(value) Then
                TrackingStatusField = value
                RaisePropertyChanged("TrackingStatus")
            End If
        End Set
    End Property

    <DataMember(Order:=50)>
    Public Property useCLIENTAdr() As Short
        Get
            Return useCLIENTAdrField
        End Get
        Set(value As Short)
            ' useCLIENTAdr does not change which address values are returned. The getters for
            ' Strasse, Hausnummer, PLZ and Ort return their own fields whatever this flag holds.
            If Not useCLIENTAdrField.Equals(value) Then
                useCLIENTAdrField = value
                RaisePropertyChanged("useCLIENTAdr")
            End If
        End Set
    End Property

    <DataMember(Order:=51)>
    Public Property validate_Email_GUID() As String
        Get
            Return validate_Email_GUIDField
        End Get
        Set(value As String)
            ' validate_Email_GUID is a String, not a System.Guid, so no setter checks its format.
            ' Two spellings of the same GUID, differing only in letter case, count as different
            ' values.
            If Not Object.ReferenceEquals(validate_Email_GUIDField, value) Then
                validate_Email_GUIDField = value
                RaisePropertyChanged("validate_Email_GUID")
            End If
        End Set
    End Property

    <DataMember(Order:=52)>
    Public Property validated_Email() As Short
        Get
            Return validated_EmailField
        End Get
        Set(value As Short)
            ' Setting validated_Email does not clear validate_Email_GUID, and both keep their
            ' values until each is assigned.
            If Not validated_EmailField.Equals(value) Then
                validated_EmailField = value
                RaisePropertyChanged("validated_Email")
            End If
        End Set
    End Property

    <DataMember(Order:=53)>
    Public Property Vorname() As String
        Get
            Return VornameField
        End Get
        Set(value As String)
            If Not Object.ReferenceEquals(VornameField, value) Then
                VornameField = value
                RaisePropertyChanged("Vorname")
            End If
        End Set
    End Property

    <DataMember(Order:=54)>
    Public Property WindowsLiveID() As String
        Get
            Return WindowsLiveIDField
        End Get
        Set(value As String)
            ' WindowsLiveID is stored with no format check and is independent of Email, so setting
            ' one does not fill the other.
            If Not Object.ReferenceEquals(WindowsLiveIDField, value) Then
                WindowsLiveIDField = value
                RaisePropertyChanged("WindowsLiveID")
            End If
        End Set
    End Property

    <DataMember(Order:=55)>
    Public Property Zusatz() As String
        Get
            Return ZusatzField
        End Get
        Set(value As String)
            If Not Object.ReferenceEquals(ZusatzField, value) Then
                ZusatzField = value
                RaisePropertyChanged("Zusatz")
            End If
        End Set
    End Property

    <DataMember(Order:=56)>
    Public Property Name_komplett() As String
        Get
            Return Name_komplettField
        End Get
        Set(value As String)
            ' Assigning Name_komplett does not split it back into Vorname and Name, so keeping the
            ' full name and its parts in step is manual in both directions.
            If Not Object.ReferenceEquals(Name_komplettField, value) Then
                Name_komplettField = value
                RaisePropertyChanged("Name_komplett")
            End If
        End Set
    End Property

    <DataMember(Order:=57)>
    Public Property BenutzergruppenCodes() As List(Of String)
        Get
            ' List(Of String) keeps duplicates and insertion order, so the same group code can
            ' appear twice, and code searching it must allow for that.
            Return BenutzergruppenCodesField
        End Get
        Set(value As List(Of String))
            ' The check is on the reference, so adding to or removing from the current list raises
            ' no PropertyChanged; only assigning a different List instance does. The getter
            ' returns the stored list itself, so a caller editing it edits this object's group
            ' codes directly.
            If Not Object.ReferenceEquals(BenutzergruppenCodesField, value) Then
                ' After this assignment, the object and the caller hold the same list instance, so
                ' later edits made through either reference show up in both.
                BenutzergruppenCodesField = value
                RaisePropertyChanged("BenutzergruppenCodes")
            End If
        End Set
    End Property

    <DataMember(Order:=58)>
    Public Property KundennummerNumeric() As Long
        Get
            ' A fresh instance holds 0 here, so 0 cannot be told apart from never set.
            ' Kundennummer can be Nothing while this member reads 0.
            Return KundennummerNumericField
        End Get
        Set(value As Long)
            If Not KundennummerNumericField.Equals(value) Then
                KundennummerNumericField = value
                RaisePropertyChanged("KundennummerNumeric")
            End If
        End Set
    End Property

End Class
End Namespace
