' Defines three serializable data classes, each mapping a set of private backing fields to public
' properties that WCF's DataContractSerializer reads and writes by XML element name and order.
' Each setter follows one pattern: it compares the incoming value with the stored one, assigns
' only on a difference, and then calls RaisePropertyChanged with the property's own name so bound
' views or listeners learn of the change. Adresse and Lizenz_Artikel inherit DataClass and call
' its RaisePropertyChanged. Lizenz_ClientSet implements IExtensibleDataObject and
' INotifyPropertyChanged itself, and groups a Lizenz_Client, a BenutzerSet and two scalar values.
' No call order is required: every property can be read or written at any time, and unset fields
' keep their type defaults.
Option Strict On
Option Explicit On


Namespace srLizenz
    
    ''' <summary>
    ''' The DataContract namespace and name set the XML element identity on the wire, so renaming
    ''' either stops this class from matching messages of the other side. Serializable additionally
    ''' allows formatter-based serialization of the private fields. DebuggerStepThrough makes the
    ''' debugger step over these accessors instead of into them.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="Datas.Adresse", Name:="Adresse"),  _
     System.SerializableAttribute()>  _
    Public Class Adresse
        Inherits DataClass
        
        ''' <summary>
        ''' OptionalField lets formatter-based deserialization accept a stream that lacks this
        ''' field, leaving it at its default (Nothing here) instead of failing. Every backing field
        ''' below carries the same attribute, so any subset may be missing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AbteilungField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AdressartField As String
        
        ''' <summary>
        ''' Numeric fields default to 0 when a message or stream omits them, so 0 cannot be told
        ''' apart from an absent value.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AdressartAsNumberField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AnredeCodeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Berufstitel_CodeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private coField As String
        
        ''' <summary>
        ''' This field and komplett and TrackingStatus are Short, so values outside -32768 to 32767
        ''' cannot be stored, and assigning a wider number under Option Strict needs an explicit
        ''' conversion.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ConsumedBySyncManField As Short
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EmailField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FaxField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FirmaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Firma1Field As String
        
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
        Private HandyField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private HausnummerField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private komplettField As Short
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private KundennummerField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LandCodeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NameField As String
        
        ''' <summary>
        ''' ObjectRecordVersion and SqlSequence are held as Decimal, which keeps large integral
        ''' values exact where a Double would round them.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ObjectRecordVersionField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OrtField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private parentIdField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PLZField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PostfachField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RegionField As String
        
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
        Private URLField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VornameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ZusatzField As String
        
        ''' <summary>
        ''' The list reference is stored as given, not copied, so the caller and this object share
        ''' one list; it is Nothing until assigned or deserialized.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private KommunikationField As System.Collections.Generic.List(Of KommunikationMinimalSet)
        
        ''' <summary>
        ''' KundennummerNumeric and the string Kundennummer are independent fields: the shown
        ''' setters never update one from the other, so keeping them consistent is up to the caller.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private KundennummerNumericField As Long
        
        ''' <summary>
        ''' Members without an Order are serialized first in ordinal name order, which for this
        ''' class gives Abteilung, Adressart, AdressartAsNumber, AnredeCode, Berufstitel_Code, co;
        ''' the ordered members from 6 to 40 follow. Members of DataClass are written before all of
        ''' these.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Abteilung() As String
            Get
                Return Me.AbteilungField
            End Get
            Set
                ' Strings are compared by reference, not by content: assigning a different string
                ' instance with the same text still passes this test and raises the event, while
                ' assigning the same instance or Nothing over Nothing does not.
                If (Object.ReferenceEquals(Me.AbteilungField, value) <> true) Then
                    Me.AbteilungField = value
                    ' The event is raised only after the field is assigned, so a handler reading
                    ' Abteilung already sees the new value. The name passed must stay identical to
                    ' the property name, or bindings listening for "Abteilung" miss the change.
                    Me.RaisePropertyChanged("Abteilung")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Adressart() As String
            Get
                Return Me.AdressartField
            End Get
            Set
                If (Object.ReferenceEquals(Me.AdressartField, value) <> true) Then
                    Me.AdressartField = value
                    Me.RaisePropertyChanged("Adressart")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Unlike the string properties, this Decimal setter tests value equality with Equals, so
        ''' precision differences are ignored.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property AdressartAsNumber() As Decimal
            Get
                Return Me.AdressartAsNumberField
            End Get
            Set
                ' Decimal.Equals compares numeric value, not scale: with 1.0 stored, assigning
                ' 1.00 returns True here, so the field keeps 1.0 and no event is raised.
                If (Me.AdressartAsNumberField.Equals(value) <> true) Then
                    Me.AdressartAsNumberField = value
                    Me.RaisePropertyChanged("AdressartAsNumber")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property AnredeCode() As String
            Get
                Return Me.AnredeCodeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.AnredeCodeField, value) <> true) Then
                    Me.AnredeCodeField = value
                    Me.RaisePropertyChanged("AnredeCode")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Berufstitel_Code() As String
            Get
                Return Me.Berufstitel_CodeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.Berufstitel_CodeField, value) <> true) Then
                    Me.Berufstitel_CodeField = value
                    Me.RaisePropertyChanged("Berufstitel_Code")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property co() As String
            Get
                Return Me.coField
            End Get
            Set
                If (Object.ReferenceEquals(Me.coField, value) <> true) Then
                    Me.coField = value
                    Me.RaisePropertyChanged("co")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 6 places ConsumedBySyncMan right after the six unordered members, and each later
        ''' member is numbered one higher, so the XML element sequence follows the source order from
        ''' here on; a new member inserted between them needs its own Order value to keep that
        ''' sequence.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
        Public Property ConsumedBySyncMan() As Short
            Get
                Return Me.ConsumedBySyncManField
            End Get
            Set
                ' Short values are compared by value: setting 3 when 3 is stored is a no-op with
                ' no event.
                If (Me.ConsumedBySyncManField.Equals(value) <> true) Then
                    Me.ConsumedBySyncManField = value
                    Me.RaisePropertyChanged("ConsumedBySyncMan")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=7)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=9)>  _
        Public Property Firma() As String
            Get
                Return Me.FirmaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.FirmaField, value) <> true) Then
                    Me.FirmaField = value
                    Me.RaisePropertyChanged("Firma")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=10)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=11)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=12)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=13)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=14)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=15)>  _
        Public Property Gebiet() As String
            Get
                Return Me.GebietField
            End Get
            Set
                If (Object.ReferenceEquals(Me.GebietField, value) <> true) Then
                    Me.GebietField = value
                    Me.RaisePropertyChanged("Gebiet")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=16)>  _
        Public Property Handy() As String
            Get
                Return Me.HandyField
            End Get
            Set
                If (Object.ReferenceEquals(Me.HandyField, value) <> true) Then
                    Me.HandyField = value
                    Me.RaisePropertyChanged("Handy")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=17)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=18)>  _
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
        
        ''' <summary>
        ''' The customer number is held as text, so leading zeros or letters are kept as given; the
        ''' numeric form lives separately in KundennummerNumeric.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=19)>  _
        Public Property Kundennummer() As String
            Get
                Return Me.KundennummerField
            End Get
            Set
                If (Object.ReferenceEquals(Me.KundennummerField, value) <> true) Then
                    Me.KundennummerField = value
                    Me.RaisePropertyChanged("Kundennummer")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=20)>  _
        Public Property LandCode() As String
            Get
                Return Me.LandCodeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.LandCodeField, value) <> true) Then
                    Me.LandCodeField = value
                    Me.RaisePropertyChanged("LandCode")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=21)>  _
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
        
        ''' <summary>
        ''' Both Decimal record counters here follow the same value-equality setter rule as
        ''' AdressartAsNumber.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=22)>  _
        Public Property ObjectRecordVersion() As Decimal
            Get
                Return Me.ObjectRecordVersionField
            End Get
            Set
                ' An unchanged version number raises nothing, so listeners only hear of real
                ' changes, e.g. from 4 to 5.
                If (Me.ObjectRecordVersionField.Equals(value) <> true) Then
                    Me.ObjectRecordVersionField = value
                    Me.RaisePropertyChanged("ObjectRecordVersion")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=23)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=24)>  _
        Public Property parentId() As String
            Get
                Return Me.parentIdField
            End Get
            Set
                If (Object.ReferenceEquals(Me.parentIdField, value) <> true) Then
                    Me.parentIdField = value
                    Me.RaisePropertyChanged("parentId")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=25)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=26)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=27)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=28)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=29)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=30)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=31)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=32)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=33)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=34)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=35)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=36)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=37)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=38)>  _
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
        
        ''' <summary>
        ''' Order 39 puts Kommunikation near the end of the element sequence even though its name
        ''' would sort earlier, because explicit Order takes precedence over name order.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=39)>  _
        Public Property Kommunikation() As System.Collections.Generic.List(Of KommunikationMinimalSet)
            Get
                Return Me.KommunikationField
            End Get
            Set
                ' Only replacing the whole list raises PropertyChanged; adding to or removing from
                ' the existing list goes through List(Of T), which has no change notification, so
                ' listeners are not told.
                If (Object.ReferenceEquals(Me.KommunikationField, value) <> true) Then
                    Me.KommunikationField = value
                    Me.RaisePropertyChanged("Kommunikation")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 40 makes this the last element written for Adresse.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=40)>  _
        Public Property KundennummerNumeric() As Long
            Get
                Return Me.KundennummerNumericField
            End Get
            Set
                ' Long comparison by value; assigning the stored number again does not raise the
                ' event.
                If (Me.KundennummerNumericField.Equals(value) <> true) Then
                    Me.KundennummerNumericField = value
                    Me.RaisePropertyChanged("KundennummerNumeric")
                End If
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' This class does not inherit DataClass, so it carries its own ExtensionData store and
    ''' PropertyChanged event; its namespace and name are fixed by the DataContract attribute just
    ''' as in the other classes.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="Datas.Lizenz_ClientSet", Name:="Lizenz_ClientSet"),  _
     System.SerializableAttribute()>  _
    Public Class Lizenz_ClientSet
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' NonSerialized keeps the extension data out of formatter-based serialization; the
        ''' DataContractSerializer handles it through the IExtensibleDataObject interface instead.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' False by default, so a newly created set asks for nothing unless this flag is set
        ''' explicitly.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ReturnOnlyActiveObjectsField As Boolean
        
        ''' <summary>
        ''' Holds the given Lizenz_Client by reference; changes made to that object later are seen
        ''' through this property but raise no event here.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LizenzClientField As Lizenz_Client
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ClientField As BenutzerSet
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TimingInfoMessageField As String
        
        ''' <summary>
        ''' ExtensionData keeps XML elements the serializer received but could not map to a member,
        ''' and writes them back on the next serialization, so data from a newer contract survives a
        ''' read-modify-write round trip. Browsable(False) hides it from property grids.
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                ' The setter assigns unconditionally and raises no PropertyChanged, since this
                ' store is managed by the serializer rather than by bindings.
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Without an Order, ReturnOnlyActiveObjects is written first, followed by LizenzClient
        ''' (1), Client (2) and TimingInfoMessage (3).
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ReturnOnlyActiveObjects() As Boolean
            Get
                Return Me.ReturnOnlyActiveObjectsField
            End Get
            Set
                ' Boolean compared by value: assigning True while True is stored does nothing.
                If (Me.ReturnOnlyActiveObjectsField.Equals(value) <> true) Then
                    Me.ReturnOnlyActiveObjectsField = value
                    Me.RaisePropertyChanged("ReturnOnlyActiveObjects")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=1)>  _
        Public Property LizenzClient() As Lizenz_Client
            Get
                Return Me.LizenzClientField
            End Get
            Set
                ' Reference comparison: the event fires only when a different Lizenz_Client
                ' instance, or Nothing, replaces the current one.
                If (Object.ReferenceEquals(Me.LizenzClientField, value) <> true) Then
                    Me.LizenzClientField = value
                    Me.RaisePropertyChanged("LizenzClient")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
        Public Property Client() As BenutzerSet
            Get
                Return Me.ClientField
            End Get
            Set
                ' Same reference test as LizenzClient; assigning the same BenutzerSet instance is
                ' silently ignored.
                If (Object.ReferenceEquals(Me.ClientField, value) <> true) Then
                    Me.ClientField = value
                    Me.RaisePropertyChanged("Client")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 3 makes this the last element of the set on the wire.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
        Public Property TimingInfoMessage() As String
            Get
                Return Me.TimingInfoMessageField
            End Get
            Set
                If (Object.ReferenceEquals(Me.TimingInfoMessageField, value) <> true) Then
                    Me.TimingInfoMessageField = value
                    Me.RaisePropertyChanged("TimingInfoMessage")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The event implements INotifyPropertyChanged so binding frameworks can subscribe to this
        ''' set; handlers are not serialized with the object.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Protected so that derived classes can raise notifications with the same event; callers
        ''' must pass the exact property name.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' RaiseEvent does nothing when no handler is attached, so setters work on objects with
            ' no subscribers, such as freshly deserialized ones. The sender is Me, so one handler
            ' can serve several instances.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Every member of this class lacks an Order, so the serializer writes them after DataClass
    ''' members in ordinal name order: ID_Object, LieferartCode, Menge, ObjectRecordVersion, Recht_1
    ''' to Recht_5, Sprach_Code, SqlSequence; renaming a property therefore also moves its element.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute([Namespace]:="Datas.Lizenz_Artikel", Name:="Lizenz_Artikel"),  _
     System.SerializableAttribute()>  _
    Public Class Lizenz_Artikel
        Inherits DataClass
        
        ''' <summary>
        ''' Nothing until set or deserialized; the string setter below uses the reference test, as
        ''' in Adresse.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ID_ObjectField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LieferartCodeField As String
        
        ''' <summary>
        ''' Menge is a Short, limiting it to -32768 to 32767; negative values are accepted by the
        ''' setter, which checks no range.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MengeField As Short
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ObjectRecordVersionField As Decimal
        
        ''' <summary>
        ''' The five Recht fields are separate Short values, each defaulting to 0 and each raising
        ''' its own notification name.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Recht_1Field As Short
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Recht_2Field As Short
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Recht_3Field As Short
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Recht_4Field As Short
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Recht_5Field As Short
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Sprach_CodeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SqlSequenceField As Decimal
        
        ''' <summary>
        ''' No Order here means alphabetical placement; ID_Object sorts first because 'I' precedes
        ''' 'L' and later letters in ordinal comparison.
        ''' </summary>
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
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property LieferartCode() As String
            Get
                Return Me.LieferartCodeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.LieferartCodeField, value) <> true) Then
                    Me.LieferartCodeField = value
                    Me.RaisePropertyChanged("LieferartCode")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Menge() As Short
            Get
                Return Me.MengeField
            End Get
            Set
                ' Value comparison on Short: assigning the current quantity again raises no event.
                If (Me.MengeField.Equals(value) <> true) Then
                    Me.MengeField = value
                    Me.RaisePropertyChanged("Menge")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Decimal value equality applies as in Adresse: assigning 2.00 over a stored 2 leaves the
        ''' field and the event untouched.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ObjectRecordVersion() As Decimal
            Get
                Return Me.ObjectRecordVersionField
            End Get
            Set
                If (Me.ObjectRecordVersionField.Equals(value) <> true) Then
                    Me.ObjectRecordVersionField = value
                    Me.RaisePropertyChanged("ObjectRecordVersion")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Recht_1 through Recht_5 sort by their trailing digit, so they are written in numeric
        ''' sequence 1 to 5.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Recht_1() As Short
            Get
                Return Me.Recht_1Field
            End Get
            Set
                ' Each Recht setter raises PropertyChanged only for its own name, so a listener
                ' that reacts to several rights must handle each name separately.
                If (Me.Recht_1Field.Equals(value) <> true) Then
                    Me.Recht_1Field = value
                    Me.RaisePropertyChanged("Recht_1")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Recht_2() As Short
            Get
                Return Me.Recht_2Field
            End Get
            Set
                If (Me.Recht_2Field.Equals(value) <> true) Then
                    Me.Recht_2Field = value
                    Me.RaisePropertyChanged("Recht_2")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Recht_3() As Short
            Get
                Return Me.Recht_3Field
            End Get
            Set
                If (Me.Recht_3Field.Equals(value) <> true) Then
                    Me.Recht_3Field = value
                    Me.RaisePropertyChanged("Recht_3")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Recht_4() As Short
            Get
                Return Me.Recht_4Field
            End Get
            Set
                If (Me.Recht_4Field.Equals(value) <> true) Then
                    Me.Recht_4Field = value
                    Me.RaisePropertyChanged("Recht_4")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Recht_5() As Short
            Get
                Return Me.Recht_5Field
            End Get
            Set
                If (Me.Recht_5Field.Equals(value) <> true) Then
                    Me.Recht_5Field = value
                    Me.RaisePropertyChanged("Recht_5")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Sprach_Code is written before SqlSequence because 'p' sorts before 'q' in ordinal
        ''' comparison.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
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
        ''' SqlSequence is the last element written for Lizenz_Artikel, since no other member name
        ''' sorts after it.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SqlSequence() As Decimal
            Get
                Return Me.SqlSequenceField
            End Get
            Set
                ' Equal numeric values leave the field untouched; for example 7 replaced by 7.0
                ' keeps 7 and raises nothing.
                If (Me.SqlSequenceField.Equals(value) <> true) Then
                    Me.SqlSequenceField = value
                    Me.RaisePropertyChanged("SqlSequence")
                End If
            End Set
        End Property
    End Class
End Namespace
