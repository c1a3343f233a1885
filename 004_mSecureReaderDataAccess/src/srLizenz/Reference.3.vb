' Defines three serializable record classes, Firmen, Kommunikation and Lizenz_Client, each
' deriving from DataClass and made only of private backing fields behind public properties. Every
' setter compares the incoming value with the stored one, writes the field only when they differ,
' and then calls the inherited RaisePropertyChanged with the property's name, so a notification
' comes after the new value is in place. Strings are compared by reference and value types by
' Equals, and that choice decides when a set counts as a change. The classes can be serialized two
' ways. DataContractSerializer goes through the DataMember properties. The Serializable path reads
' the private fields directly, and OptionalField lets those fields be absent from an incoming
' stream.
Option Strict On
Option Explicit On


Namespace srLizenz
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="Firmen", [Namespace]:="Datas.Firmen"),  _
     System.SerializableAttribute()>  _
    Partial Public Class Firmen
        Inherits DataClass
        
        ''' <summary>
        ''' OptionalField lets a formatter on the Serializable path read a stream that lacks this
        ''' field without failing. The field then keeps its type default: Nothing for the strings, 0
        ''' for the Decimal, Int16 and Long fields, and DateTime.MinValue for the dates. None of
        ''' these declarations has an initializer, so a freshly built object reads those same
        ''' defaults until something sets them.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AdressartField As String
        
        ''' <summary>
        ''' Kept apart from the string field above. The Adressart and AdressartAsNumber setters each
        ''' write only their own field, so setting one leaves the other as it was, and any agreement
        ''' between the two must come from whoever assigns them.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AdressartAsNumberField As System.Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ApplicationField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BrancheField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BriefanredeField As String
        
        ''' <summary>
        ''' Int16 holds -32768 to 32767. With Option Strict On, an Integer must be narrowed
        ''' explicitly before assignment, for example CShort(n), and CShort(40000) throws
        ''' OverflowException before the setter runs.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ConsumedBySyncManField As System.Int16
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EmailField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FaxField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FirmaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Firma1Field As String
        
        ''' <summary>
        ''' The four fremdID fields are independent strings. No setter here reads, validates or
        ''' links one to another.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private fremdID_BField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private fremdID_CField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private fremdID_DField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private fremdID_EField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private GebietField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private HausnummerField As String
        
        ''' <summary>
        ''' IMPID and IMPTIME are separate fields with separate setters. Updating one never touches
        ''' the other, so a caller wanting both current sets both.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IMPIDField As System.Int16
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IMPTIMEField As System.DateTime
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private KST_CField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private KundennummerField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LandCodeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LoginResultField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LoginTimeField As System.DateTime
        
        ''' <summary>
        ''' ObjectRecordVersion and SqlSequence are plain Decimal fields. Their setters store
        ''' whatever value arrives once it differs numerically from the old one. They never
        ''' increment, compare against a server value or reject a smaller number.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ObjectRecordVersionField As System.Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OrtField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private parentID_Benutzergruppe2Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private parentID_Benutzergruppe3Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PLZField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PostfachField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RechnungszahlungField As System.Int16
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RegionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SessionIDField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Sprach_CodeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SqlSequenceField As System.Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StrasseField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TCPIPField As String
        
        ''' <summary>
        ''' The eight TCPIP_FROM and TCPIP_TO fields, like TCPIP itself, are free-form strings.
        ''' Nothing at assignment parses or range-checks them, so any text, including an empty
        ''' string, is stored exactly as given.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TCPIP_FROM_1Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TCPIP_FROM_2Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TCPIP_FROM_3Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TCPIP_FROM_4Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TCPIP_TO_1Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TCPIP_TO_2Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TCPIP_TO_3Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TCPIP_TO_4Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TelefonField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TrackingStatusField As System.Int16
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private URLField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private useTCPIPField As System.Int16
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private WaehrungField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ZusatzField As String
        
        ''' <summary>
        ''' A 64-bit integer kept next to the string Kundennummer. The two are stored and notified
        ''' independently by their own setters.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private KundennummerNumericField As Long
        
        '''<summary>
        '''Adressart
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Adressart() As String
            Get
                ' Getters return the backing field with no side effects. Reading before any set
                ' yields the default, which for this string is Nothing.
                Return Me.AdressartField
            End Get
            Set
                ' ReferenceEquals tests identity, not text. Setting "X" twice from the same
                ' literal passes the same interned reference, so nothing changes and no event
                ' fires. Setting New String("X"c, 1) over a stored "X" passes a different object
                ' with equal text, so the field is replaced and RaisePropertyChanged still runs.
                ' Listeners can therefore be told of a change whose text is the same.
                If (Object.ReferenceEquals(Me.AdressartField, value) <> true) Then
                    ' Assigning before the notification means a handler that reads Adressart
                    ' during the event sees the new value, not the old one.
                    Me.AdressartField = value
                    ' The name is passed as a string literal. Renaming the property without
                    ' editing this literal would make listeners receive the old name.
                    Me.RaisePropertyChanged("Adressart")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Adressart als Nummer
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property AdressartAsNumber() As System.Decimal
            Get
                Return Me.AdressartAsNumberField
            End Get
            Set
                ' Decimal.Equals compares numeric value and ignores scale. With 1.0 stored,
                ' setting 1.00 makes Equals True, so the field keeps 1.0 and no event is raised.
                ' Only a numerically different value is stored and notified.
                If (Me.AdressartAsNumberField.Equals(value) <> true) Then
                    Me.AdressartAsNumberField = value
                    Me.RaisePropertyChanged("AdressartAsNumber")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Herkunft
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Application() As String
            Get
                Return Me.ApplicationField
            End Get
            Set
                ' Both references being Nothing makes ReferenceEquals True. Setting Nothing over
                ' Nothing is a no-op with no event, while setting Nothing over an existing string
                ' stores Nothing and notifies.
                If (Object.ReferenceEquals(Me.ApplicationField, value) <> true) Then
                    Me.ApplicationField = value
                    Me.RaisePropertyChanged("Application")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Branche
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Branche() As String
            Get
                Return Me.BrancheField
            End Get
            Set
                If (Object.ReferenceEquals(Me.BrancheField, value) <> true) Then
                    Me.BrancheField = value
                    Me.RaisePropertyChanged("Branche")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Briefanrede
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Briefanrede() As String
            Get
                Return Me.BriefanredeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.BriefanredeField, value) <> true) Then
                    Me.BriefanredeField = value
                    Me.RaisePropertyChanged("Briefanrede")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Kennzeichen ob dieser Eintrag von einer SYNCMAN-Applikation bereits konsumiert wurde (nur für SYNCMAN!).
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ConsumedBySyncMan() As System.Int16
            Get
                Return Me.ConsumedBySyncManField
            End Get
            Set
                ' Int16.Equals compares values. On a new instance the field is already 0, so
                ' setting 0 neither assigns nor raises an event. The first notification comes only
                ' with a non-zero value.
                If (Me.ConsumedBySyncManField.Equals(value) <> true) Then
                    Me.ConsumedBySyncManField = value
                    Me.RaisePropertyChanged("ConsumedBySyncMan")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' DataMember with no Name, so the element name is the property name, and with no Order, so
        ''' Email belongs to the unordered group that DataContractSerializer writes first,
        ''' alphabetically, before Gebiet at Order 14.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Email() As String
            Get
                Return Me.EmailField
            End Get
            Set
                If (Object.ReferenceEquals(Me.EmailField, value) <> true) Then
                    Me.EmailField = value
                    Me.RaisePropertyChanged("Email")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The contract element is named after the property. Renaming Fax therefore renames the
        ''' element on the wire, and the other side's contract must change with it.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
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
        
        '''<summary>
        '''Firmenname 1
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Firma() As String
            Get
                ' Firma and Firma1 are stored separately with their own notifications. Neither
                ' setter reads or adjusts the other.
                Return Me.FirmaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.FirmaField, value) <> true) Then
                    Me.FirmaField = value
                    Me.RaisePropertyChanged("Firma")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Firmenname 2
        '''</summary>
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
        
        '''<summary>
        '''Reserviert für ID einer fremden Applikation.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property fremdID_B() As String
            Get
                Return Me.fremdID_BField
            End Get
            Set
                ' Same reference-comparison pattern as the other string setters. A freshly
                ' allocated equal string still replaces the field and notifies.
                If (Object.ReferenceEquals(Me.fremdID_BField, value) <> true) Then
                    Me.fremdID_BField = value
                    Me.RaisePropertyChanged("fremdID_B")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Reserviert für ID einer fremden Applikation.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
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
        
        '''<summary>
        '''Reserviert für ID einer fremden Applikation.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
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
        
        '''<summary>
        '''Reserviert für ID einer fremden Applikation.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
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
        
        '''<summary>
        '''Gebiet
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=14)>  _
        Public Property Gebiet() As String
            Get
                ' Gebiet is the first member with an explicit Order. DataContractSerializer writes
                ' the fourteen unordered members first, then ascending Order from 14 to 50 without
                ' gaps up to KundennummerNumeric. Changing a number reorders the elements on the
                ' wire, and a receiving contract reading in sequence must agree.
                Return Me.GebietField
            End Get
            Set
                If (Object.ReferenceEquals(Me.GebietField, value) <> true) Then
                    Me.GebietField = value
                    Me.RaisePropertyChanged("Gebiet")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Hausnummer
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=15)>  _
        Public Property Hausnummer() As String
            Get
                Return Me.HausnummerField
            End Get
            Set
                If (Object.ReferenceEquals(Me.HausnummerField, value) <> true) Then
                    Me.HausnummerField = value
                    Me.RaisePropertyChanged("Hausnummer")
                End If
            End Set
        End Property
        
        '''<summary>
        '''ID der Importapplikation.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=16)>  _
        Public Property IMPID() As System.Int16
            Get
                Return Me.IMPIDField
            End Get
            Set
                ' Value comparison on Int16: re-setting the current number is a no-op. Any other
                ' value in range is stored unchecked, including negatives.
                If (Me.IMPIDField.Equals(value) <> true) Then
                    Me.IMPIDField = value
                    Me.RaisePropertyChanged("IMPID")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Timewert der letzten Schreiboperation bzw. auch des Imports
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=17)>  _
        Public Property IMPTIME() As System.DateTime
            Get
                Return Me.IMPTIMEField
            End Get
            Set
                ' DateTime.Equals compares ticks and ignores Kind. If IMPTIME holds a Local value
                ' and a Utc value with the same ticks is set, Equals is True, so the field keeps
                ' its Local Kind and no event fires. Callers that care about Kind must not rely on
                ' this setter to update it.
                If (Me.IMPTIMEField.Equals(value) <> true) Then
                    Me.IMPTIMEField = value
                    Me.RaisePropertyChanged("IMPTIME")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Kostenstelle
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=18)>  _
        Public Property KST_C() As String
            Get
                Return Me.KST_CField
            End Get
            Set
                If (Object.ReferenceEquals(Me.KST_CField, value) <> true) Then
                    Me.KST_CField = value
                    Me.RaisePropertyChanged("KST_C")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Kundennummer
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=19)>  _
        Public Property Kundennummer() As String
            Get
                Return Me.KundennummerField
            End Get
            Set
                ' Stored as text, so a value like "007" keeps its leading zeros. This setter does
                ' not write KundennummerNumeric.
                If (Object.ReferenceEquals(Me.KundennummerField, value) <> true) Then
                    Me.KundennummerField = value
                    Me.RaisePropertyChanged("Kundennummer")
                End If
            End Set
        End Property
        
        '''<summary>
        '''bezet_L
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=20)>  _
        Public Property LandCode() As String
            Get
                Return Me.LandCodeField
            End Get
            Set
                ' Reference comparison again. Code-like text such as a short country string is not
                ' normalized, trimmed or case-folded before it is stored.
                If (Object.ReferenceEquals(Me.LandCodeField, value) <> true) Then
                    Me.LandCodeField = value
                    Me.RaisePropertyChanged("LandCode")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Ergebnis des Loginvorgangs
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=21)>  _
        Public Property LoginResult() As String
            Get
                Return Me.LoginResultField
            End Get
            Set
                ' LoginResult and LoginTime are separate members. Setting the result does not
                ' stamp the time, so both must be assigned for them to describe the same login.
                If (Object.ReferenceEquals(Me.LoginResultField, value) <> true) Then
                    Me.LoginResultField = value
                    Me.RaisePropertyChanged("LoginResult")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Zeit des Loginvorgangs
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=22)>  _
        Public Property LoginTime() As System.DateTime
            Get
                Return Me.LoginTimeField
            End Get
            Set
                ' Same tick-only DateTime comparison as IMPTIME: a value differing only in Kind is
                ' treated as unchanged.
                If (Me.LoginTimeField.Equals(value) <> true) Then
                    Me.LoginTimeField = value
                    Me.RaisePropertyChanged("LoginTime")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Interne Versionsnummer. Bei Änderungen automatisch erhöht.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=23)>  _
        Public Property ObjectRecordVersion() As System.Decimal
            Get
                Return Me.ObjectRecordVersionField
            End Get
            Set
                ' In Firmen this member carries Order 23. In Kommunikation and Lizenz_Client the
                ' same-named member has no Order and falls in the alphabetical group, so its
                ' position in the XML differs between the classes.
                If (Me.ObjectRecordVersionField.Equals(value) <> true) Then
                    Me.ObjectRecordVersionField = value
                    Me.RaisePropertyChanged("ObjectRecordVersion")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Ort
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=24)>  _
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
        
        '''<summary>
        '''ID einer Zusatzgliederung.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=25)>  _
        Public Property parentID_Benutzergruppe2() As String
            Get
                Return Me.parentID_Benutzergruppe2Field
            End Get
            Set
                ' parentID_Benutzergruppe2 and parentID_Benutzergruppe3 are independent string
                ' IDs. Nothing here checks that either refers to an existing record.
                If (Object.ReferenceEquals(Me.parentID_Benutzergruppe2Field, value) <> true) Then
                    Me.parentID_Benutzergruppe2Field = value
                    Me.RaisePropertyChanged("parentID_Benutzergruppe2")
                End If
            End Set
        End Property
        
        '''<summary>
        '''ID einer Zusatzgliederung.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=26)>  _
        Public Property parentID_Benutzergruppe3() As String
            Get
                Return Me.parentID_Benutzergruppe3Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.parentID_Benutzergruppe3Field, value) <> true) Then
                    Me.parentID_Benutzergruppe3Field = value
                    Me.RaisePropertyChanged("parentID_Benutzergruppe3")
                End If
            End Set
        End Property
        
        '''<summary>
        '''PLZ
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=27)>  _
        Public Property PLZ() As String
            Get
                Return Me.PLZField
            End Get
            Set
                ' Kept as a string, so leading zeros and any formatting survive unchanged. No
                ' numeric conversion or validation happens on set.
                If (Object.ReferenceEquals(Me.PLZField, value) <> true) Then
                    Me.PLZField = value
                    Me.RaisePropertyChanged("PLZ")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Postfach
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=28)>  _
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
        
        '''<summary>
        '''Rechnungszahlung
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=29)>  _
        Public Property Rechnungszahlung() As System.Int16
            Get
                Return Me.RechnungszahlungField
            End Get
            Set
                ' Int16 with value-based change detection. Any value from -32768 to 32767 is
                ' accepted as is.
                If (Me.RechnungszahlungField.Equals(value) <> true) Then
                    Me.RechnungszahlungField = value
                    Me.RaisePropertyChanged("Rechnungszahlung")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Region
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=30)>  _
        Public Property Region() As String
            Get
                Return Me.RegionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.RegionField, value) <> true) Then
                    Me.RegionField = value
                    Me.RaisePropertyChanged("Region")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Session
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=31)>  _
        Public Property SessionID() As String
            Get
                Return Me.SessionIDField
            End Get
            Set
                ' A string compared by reference. A new SessionID with equal text but a different
                ' instance still counts as a change and notifies.
                If (Object.ReferenceEquals(Me.SessionIDField, value) <> true) Then
                    Me.SessionIDField = value
                    Me.RaisePropertyChanged("SessionID")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Code der Sprache.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=32)>  _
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
        
        '''<summary>
        '''Interne Versionsnummer. Bei Änderungen automatisch erhöht.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=33)>  _
        Public Property SqlSequence() As System.Decimal
            Get
                Return Me.SqlSequenceField
            End Get
            Set
                ' SqlSequence is separate from ObjectRecordVersion. Neither setter copies its
                ' value into the other, so keeping them aligned is up to the caller.
                If (Me.SqlSequenceField.Equals(value) <> true) Then
                    Me.SqlSequenceField = value
                    Me.RaisePropertyChanged("SqlSequence")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Straße
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=34)>  _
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
        
        '''<summary>
        '''TCPIP
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=35)>  _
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
        
        '''<summary>
        '''TCPIP_FROM_1
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=36)>  _
        Public Property TCPIP_FROM_1() As String
            Get
                Return Me.TCPIP_FROM_1Field
            End Get
            Set
                ' Each of the four FROM parts is a separate property with its own notification.
                ' Updating all four raises four events, one per part, in the order the caller
                ' assigns them.
                If (Object.ReferenceEquals(Me.TCPIP_FROM_1Field, value) <> true) Then
                    Me.TCPIP_FROM_1Field = value
                    Me.RaisePropertyChanged("TCPIP_FROM_1")
                End If
            End Set
        End Property
        
        '''<summary>
        '''TCPIP_FROM_2
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=37)>  _
        Public Property TCPIP_FROM_2() As String
            Get
                Return Me.TCPIP_FROM_2Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.TCPIP_FROM_2Field, value) <> true) Then
                    Me.TCPIP_FROM_2Field = value
                    Me.RaisePropertyChanged("TCPIP_FROM_2")
                End If
            End Set
        End Property
        
        '''<summary>
        '''TCPIP_FROM_3
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=38)>  _
        Public Property TCPIP_FROM_3() As String
            Get
                Return Me.TCPIP_FROM_3Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.TCPIP_FROM_3Field, value) <> true) Then
                    Me.TCPIP_FROM_3Field = value
                    Me.RaisePropertyChanged("TCPIP_FROM_3")
                End If
            End Set
        End Property
        
        '''<summary>
        '''TCPIP_FROM_4
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=39)>  _
        Public Property TCPIP_FROM_4() As String
            Get
                Return Me.TCPIP_FROM_4Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.TCPIP_FROM_4Field, value) <> true) Then
                    Me.TCPIP_FROM_4Field = value
                    Me.RaisePropertyChanged("TCPIP_FROM_4")
                End If
            End Set
        End Property
        
        '''<summary>
        '''TCPIP_TO_1
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=40)>  _
        Public Property TCPIP_TO_1() As String
            Get
                Return Me.TCPIP_TO_1Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.TCPIP_TO_1Field, value) <> true) Then
                    Me.TCPIP_TO_1Field = value
                    Me.RaisePropertyChanged("TCPIP_TO_1")
                End If
            End Set
        End Property
        
        '''<summary>
        '''TCPIP_TO_2
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=41)>  _
        Public Property TCPIP_TO_2() As String
            Get
                Return Me.TCPIP_TO_2Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.TCPIP_TO_2Field, value) <> true) Then
                    Me.TCPIP_TO_2Field = value
                    Me.RaisePropertyChanged("TCPIP_TO_2")
                End If
            End Set
        End Property
        
        '''<summary>
        '''TCPIP_TO_3
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=42)>  _
        Public Property TCPIP_TO_3() As String
            Get
                Return Me.TCPIP_TO_3Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.TCPIP_TO_3Field, value) <> true) Then
                    Me.TCPIP_TO_3Field = value
                    Me.RaisePropertyChanged("TCPIP_TO_3")
                End If
            End Set
        End Property
        
        '''<summary>
        '''TCPIP_TO_4
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=43)>  _
        Public Property TCPIP_TO_4() As String
            Get
                Return Me.TCPIP_TO_4Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.TCPIP_TO_4Field, value) <> true) Then
                    Me.TCPIP_TO_4Field = value
                    Me.RaisePropertyChanged("TCPIP_TO_4")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Telefon
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=44)>  _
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
        
        '''<summary>
        '''TrackingStatus
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=45)>  _
        Public Property TrackingStatus() As System.Int16
            Get
                Return Me.TrackingStatusField
            End Get
            Set
                ' TrackingStatus is a plain Int16. The setter imposes no allowed set of codes, so
                ' any in-range number is stored and notified when it differs.
                If (Me.TrackingStatusField.Equals(value) <> true) Then
                    Me.TrackingStatusField = value
                    Me.RaisePropertyChanged("TrackingStatus")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Internetadresse
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=46)>  _
        Public Property URL() As String
            Get
                Return Me.URLField
            End Get
            Set
                If (Object.ReferenceEquals(Me.URLField, value) <> true) Then
                    Me.URLField = value
                    Me.RaisePropertyChanged("URL")
                End If
            End Set
        End Property
        
        '''<summary>
        '''useTCPIP
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=47)>  _
        Public Property useTCPIP() As System.Int16
            Get
                Return Me.useTCPIPField
            End Get
            Set
                ' useTCPIP is Int16, not Boolean, so values other than 0 and 1, for example 2, are
                ' stored as given and raise a change event.
                If (Me.useTCPIPField.Equals(value) <> true) Then
                    Me.useTCPIPField = value
                    Me.RaisePropertyChanged("useTCPIP")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Währung
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=48)>  _
        Public Property Waehrung() As String
            Get
                Return Me.WaehrungField
            End Get
            Set
                If (Object.ReferenceEquals(Me.WaehrungField, value) <> true) Then
                    Me.WaehrungField = value
                    Me.RaisePropertyChanged("Waehrung")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Zusatz
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=49)>  _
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
        
        '''<summary>
        '''Kundennummer als Long
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=50)>  _
        Public Property KundennummerNumeric() As Long
            Get
                Return Me.KundennummerNumericField
            End Get
            Set
                ' Long.Equals compares values. Setting 0 on a new instance is a no-op, and
                ' assigning a Decimal or Double needs an explicit conversion under Option Strict,
                ' which throws OverflowException outside the Long range.
                If (Me.KundennummerNumericField.Equals(value) <> true) Then
                    Me.KundennummerNumericField = value
                    Me.RaisePropertyChanged("KundennummerNumeric")
                End If
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Kommunikationsdaten.
    '''</summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="Kommunikation", [Namespace]:="Datas.Kommunikation"),  _
     System.SerializableAttribute()>  _
    Partial Public Class Kommunikation
        Inherits DataClass
        
        ''' <summary>
        ''' Kommunikation has its own contract namespace, so its elements are qualified separately
        ''' from Firmen even where member names match. All six of its DataMembers lack Order, so
        ''' they are written alphabetically after any base-class members. Its fields follow the same
        ''' OptionalField rule and start at their defaults.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ArtField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BezeichnungField As String
        
        ''' <summary>
        ''' ID_Object is a free string. Nothing in this class ties it to a Firmen or any other
        ''' record, and no format is enforced.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ID_ObjectField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LinkField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ObjectRecordVersionField As System.Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SqlSequenceField As System.Decimal
        
        '''<summary>
        '''Objektbezug.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Art() As String
            Get
                Return Me.ArtField
            End Get
            Set
                ' Art belongs to this class only. Lizenz_Client has its own unrelated Art field,
                ' and a change to one never notifies listeners of the other.
                If (Object.ReferenceEquals(Me.ArtField, value) <> true) Then
                    Me.ArtField = value
                    Me.RaisePropertyChanged("Art")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Bezeichnung.
        '''</summary>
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
        
        '''<summary>
        '''ID des Objekts.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ID_Object() As String
            Get
                Return Me.ID_ObjectField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ID_ObjectField, value) <> true) Then
                    Me.ID_ObjectField = value
                    Me.RaisePropertyChanged("ID_Object")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Link.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Link() As String
            Get
                Return Me.LinkField
            End Get
            Set
                ' Link is stored verbatim. The setter does not check that the text is a
                ' well-formed address.
                If (Object.ReferenceEquals(Me.LinkField, value) <> true) Then
                    Me.LinkField = value
                    Me.RaisePropertyChanged("Link")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Interne Versionsnummer. Bei Änderungen automatisch erhöht.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ObjectRecordVersion() As System.Decimal
            Get
                Return Me.ObjectRecordVersionField
            End Get
            Set
                ' Decimal value comparison: 3 and 3.00 count as equal, so the stored scale is kept
                ' and no event is raised.
                If (Me.ObjectRecordVersionField.Equals(value) <> true) Then
                    Me.ObjectRecordVersionField = value
                    Me.RaisePropertyChanged("ObjectRecordVersion")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Interne Versionsnummer. Bei Änderungen automatisch erhöht.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SqlSequence() As System.Decimal
            Get
                Return Me.SqlSequenceField
            End Get
            Set
                ' Independent of ObjectRecordVersion above. Each setter writes and notifies only
                ' its own field.
                If (Me.SqlSequenceField.Equals(value) <> true) Then
                    Me.SqlSequenceField = value
                    Me.RaisePropertyChanged("SqlSequence")
                End If
            End Set
        End Property
    End Class
    
    '''<summary>
    '''Klasse/Tabelle zur Darstellung einer Lizensierung durch ein Device (ID) und einem Benutzer (ID_Benutzer). Das jeweilige Device wird durch Programminterne Routinen "Registriert". Es findet also ein Lizenzaustausch statt. Die, auf dem Device lokal
    '''gespeicherte Lizenzdatei wird online nicht gespeichert, lediglich die Nummer. Ihr Vergleich und die Behandlung der Daten geschieht bei der Verbindung zum Server.
    '''</summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="Lizenz_Client", [Namespace]:="Datas.Lizenz_Client"),  _
     System.SerializableAttribute()>  _
    Partial Public Class Lizenz_Client
        Inherits DataClass
        
        ''' <summary>
        ''' Lizenz_Client follows the same pattern as the other two classes: eight OptionalField
        ''' backing fields, eight DataMember properties with no Order, and compare-assign-notify
        ''' setters. Its contract namespace keeps it apart from Firmen and Kommunikation.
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
        Private Letzte_Lizenzierung_amField As System.DateTime
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Lizenz_NummerField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ObjectRecordVersionField As System.Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SqlSequenceField As System.Decimal
        
        '''<summary>
        '''Applikation (Auch Language, PDF, APP oder Hauptlizenz etc...).
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Application() As String
            Get
                Return Me.ApplicationField
            End Get
            Set
                ' Application is free text. The setter does not limit it to any list of values and
                ' compares only by reference.
                If (Object.ReferenceEquals(Me.ApplicationField, value) <> true) Then
                    Me.ApplicationField = value
                    Me.RaisePropertyChanged("Application")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Art (1 = Gerät, 2 = Benutzer/User, 3 = Dokument/Eintrag). Wenn Art=[Benutzer]...
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Art() As String
            Get
                Return Me.ArtField
            End Get
            Set
                ' Art is a String, so a code is stored as text, for example "1", and compared by
                ' reference. The setter does not check membership in the listed codes, and it
                ' neither clears nor requires ID_Benutzer or ID_Device based on the value.
                If (Object.ReferenceEquals(Me.ArtField, value) <> true) Then
                    Me.ArtField = value
                    Me.RaisePropertyChanged("Art")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Benutzer wenn Art=[Benutzer].
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ID_Benutzer() As String
            Get
                Return Me.ID_BenutzerField
            End Get
            Set
                ' Stored regardless of Art. Nothing here blanks ID_Benutzer when Art names a
                ' device or fills it when Art names a user.
                If (Object.ReferenceEquals(Me.ID_BenutzerField, value) <> true) Then
                    Me.ID_BenutzerField = value
                    Me.RaisePropertyChanged("ID_Benutzer")
                End If
            End Set
        End Property
        
        '''<summary>
        '''PC/Phone (Device) wenn Art=[Gerät].
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ID_Device() As String
            Get
                Return Me.ID_DeviceField
            End Get
            Set
                ' Same as ID_Benutzer: ID_Device is accepted whatever Art holds, and both ID
                ' fields may be set at once.
                If (Object.ReferenceEquals(Me.ID_DeviceField, value) <> true) Then
                    Me.ID_DeviceField = value
                    Me.RaisePropertyChanged("ID_Device")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Letzte Lizenzierung. Wird bei Aufruf auf dem Server aktualisiert.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Letzte_Lizenzierung_am() As System.DateTime
            Get
                Return Me.Letzte_Lizenzierung_amField
            End Get
            Set
                ' Tick-only DateTime comparison. A new value equal in ticks but different in Kind
                ' leaves the field and its Kind unchanged and raises no event.
                If (Me.Letzte_Lizenzierung_amField.Equals(value) <> true) Then
                    Me.Letzte_Lizenzierung_amField = value
                    Me.RaisePropertyChanged("Letzte_Lizenzierung_am")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Lizenz_Nummer wird verglichen und ist verantwortlich, ob die Verbindung zu Stand ist oder nicht.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Lizenz_Nummer() As String
            Get
                Return Me.Lizenz_NummerField
            End Get
            Set
                ' Compared by reference, so equal license text in a new string instance still
                ' replaces the field and notifies. Content comparison of license numbers is not
                ' done by this setter.
                If (Object.ReferenceEquals(Me.Lizenz_NummerField, value) <> true) Then
                    Me.Lizenz_NummerField = value
                    Me.RaisePropertyChanged("Lizenz_Nummer")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Interne Versionsnummer (Kopie der SqlSequence). Die SqlSequence aktualisiert automatisch bei jeder Schreiboperation.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ObjectRecordVersion() As System.Decimal
            Get
                Return Me.ObjectRecordVersionField
            End Get
            Set
                ' Although the summary calls this a copy of SqlSequence, neither setter here
                ' writes the other field. The two can differ until something assigns both.
                If (Me.ObjectRecordVersionField.Equals(value) <> true) Then
                    Me.ObjectRecordVersionField = value
                    Me.RaisePropertyChanged("ObjectRecordVersion")
                End If
            End Set
        End Property
        
        '''<summary>
        '''Interne Versionsnummer. Bei Änderungen automatisch erhöht.
        '''</summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SqlSequence() As System.Decimal
            Get
                Return Me.SqlSequenceField
            End Get
            Set
                ' Value comparison on Decimal: only a numerically different value is stored and
                ' notified. The setter accepts decreases as well as increases.
                If (Me.SqlSequenceField.Equals(value) <> true) Then
                    Me.SqlSequenceField = value
                    Me.RaisePropertyChanged("SqlSequence")
                End If
            End Set
        End Property
    End Class
    
End Namespace
