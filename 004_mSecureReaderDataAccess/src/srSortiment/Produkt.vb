Option Strict On
Option Explicit On
Option Infer On

Namespace srSortiment

    <System.Diagnostics.DebuggerStepThrough()> <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")> <System.Serializable()> <System.Runtime.Serialization.DataContractAttribute(Name:="Produkt", [Namespace]:="Datas.Produkt")> _
    Partial Public Class Produkt
        Inherits DataClass

        ''' <summary>
        ''' Each backing field is marked optional so that a runtime-serialized stream written
        ''' without it still loads, leaving the field at its type default: Nothing for strings and
        ''' lists, 0 for numbers, False for Boolean and Date.MinValue for dates. The data contract
        ''' path serializes the properties below rather than these fields, so both sets must stay in
        ''' step when a member is added or removed.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private RevisionField As Short

        ''' <summary>
        ''' A Date field that was never set holds Date.MinValue, not Nothing, so "no date" can only
        ''' be recognised by comparing against that value.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private Revision_DatumField As Date

        ''' <summary>
        ''' Runtime serialization stores each backing field under its own field name. Renaming
        ''' Revision_InfoField, or any other field here, stops earlier streams from filling it,
        ''' while the data contract side, which goes by the property name, is unaffected.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private Revision_InfoField As String

        ''' <summary>
        ''' ArtField stays Nothing until Art is assigned or data is loaded, so every reader of Art
        ''' has to cope with Nothing as well as text.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private ArtField As String

        ''' <summary>
        ''' BeschreibungField and Beschreibung2Field are separate slots. Nothing copies one into the
        ''' other or falls back to the first when the second is Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private BeschreibungField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private Beschreibung2Field As String

        ''' <summary>
        ''' BezeichnungField and Bezeichnung2Field are likewise two independent strings, each with
        ''' its own property (Orders 6 and 7) and its own notification.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private BezeichnungField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private Bezeichnung2Field As String

        ''' <summary>
        ''' The Short fields below accept any value from -32768 to 32767; nothing in this class
        ''' restricts a flag-like Short to 0 or 1.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private CustomerRankingField As Short

        ''' <summary>
        ''' Datum_BISField holds Date.MinValue until assigned, so an unset end date compares as
        ''' earlier than every real date. A test such as "someDate &lt;= Datum_BIS" is False for it,
        ''' so that value has to be handled separately.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private Datum_BISField As Date

        ''' <summary>
        ''' Datum_VONField is written under Datum_VON at Order 10, one place after Datum_BIS at
        ''' Order 9, so on the wire the end date comes before the start date.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private Datum_VONField As Date

        ''' <summary>
        ''' DefaultCardTextField keeps the exact string last passed to the setter. This class
        ''' applies no trimming, no length limit and no substitution for Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private DefaultCardTextField As String

        ''' <summary>
        ''' Decimal fields keep the scale of the value assigned, so 5 and 5.00 are stored and
        ''' serialized differently even though they compare equal.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private DeliveryDelayField As Decimal

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private EinbandField As String

        ''' <summary>
        ''' FormatField backs a property named Format. Inside this class an unqualified Format
        ''' resolves to that property, so any formatting call added here must be written as
        ''' String.Format.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private FormatField As String

        ''' <summary>
        ''' GewichtField is a Decimal, so a weight such as 0.1 is held exactly. Adding 0.1 and 0.2
        ''' gives exactly 0.3, which a Double would not.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private GewichtField As Decimal

        ''' <summary>
        ''' The identifier only begins with the GoTo keyword and continues after an underscore, so
        ''' it needs no brackets. The property and the wire element both use GoTo_Schluessel.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private GoTo_SchluesselField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private HerstellerField As String

        ''' <summary>
        ''' IdObjectTemplateField is a String, so the setter accepts any text as an id. Nothing here
        ''' checks its format or ties it to ObjectTemplateTitle or IsTemplateItem.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private IdObjectTemplateField As String

        ''' <summary>
        ''' The lower-case name is carried into the property, the wire element name and the change
        ''' notification, so it must not be recased in one place only.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private isDefaultField As Short

        ''' <summary>
        ''' IsDominantField starts at 0. Under Option Strict a Boolean must be converted explicitly,
        ''' and CShort(True) yields -1, not 1, so True converted that way is stored and sent as -1.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private IsDominantField As Short

        ''' <summary>
        ''' IsTemplateItemField is not linked to the template strings. Setting IsTemplateItem to a
        ''' non-zero value leaves IdObjectTemplate and ObjectTemplateTitle as they were, including
        ''' Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private IsTemplateItemField As Short

        ''' <summary>
        ''' IsTopSellerField and TopSellerRankingField are stored apart. A ranking can be set while
        ''' IsTopSeller stays 0, and setting IsTopSeller leaves the ranking at whatever it held.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private IsTopSellerField As Short

        ''' <summary>
        ''' JahrField starts at 0, so a year that was never set cannot be told apart from an
        ''' explicit 0. Any four-digit year fits well inside the Short range.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private JahrField As Short

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private KommissionField As String

        ''' <summary>
        ''' KontoField and Konto_BField to Konto_EField are five independent strings. A Nothing in
        ''' Konto_B is not filled from Konto, and setting Konto leaves the lettered ones untouched.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private KontoField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private Konto_BField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private Konto_CField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private Konto_DField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private Konto_EField As String

        ''' <summary>
        ''' KSTField and its B to E variants follow the same pattern as the Konto group: five
        ''' unrelated slots, written at Orders 30 to 34, right after Konto_E at 29.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private KSTField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private KST_BField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private KST_CField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private KST_DField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private KST_EField As String

        ''' <summary>
        ''' Laufzeit_ArtField and Laufzeit_Start_ArtField are plain Shorts. This class attaches no
        ''' meaning to their values and accepts negatives as readily as positives.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private Laufzeit_ArtField As Short

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private Laufzeit_DatumField As Date

        ''' <summary>
        ''' Laufzeit_JahreField, Laufzeit_MonateField and Laufzeit_TageField are never normalised
        ''' against each other. A 45 stored in Laufzeit_Tage stays 45 and is not carried into
        ''' Laufzeit_Monate, and a 14 in Laufzeit_Monate is not carried into Laufzeit_Jahre.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private Laufzeit_JahreField As Short

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private Laufzeit_MonateField As Short

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private Laufzeit_Start_ArtField As Short

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private Laufzeit_TageField As Short

        ''' <summary>
        ''' LayoutKeyField is stored verbatim, with case and surrounding spaces kept, so "A" and "a"
        ''' remain different keys to any ordinal comparison.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private LayoutKeyField As String

        ''' <summary>
        ''' Nothing in this class stamps Letzte_Anzeige_am with the current time. It changes only
        ''' through its setter or when data is loaded.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private Letzte_Anzeige_amField As Date

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private Maximaler_RabattField As Decimal

        ''' <summary>
        ''' MinAgeField is a Decimal, so a fractional value such as 12.5 is accepted and kept
        ''' exactly. Nothing here rejects negative values either.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private MinAgeField As Decimal

        ''' <summary>
        ''' MwSt_CodeField holds the code as text only. Nothing here looks it up or maps it to a
        ''' rate, so an unknown code is stored like any other.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private MwSt_CodeField As String

        ''' <summary>
        ''' ObjectRecordVersionField is a Decimal, so values well beyond the Integer range fit. It
        ''' reads 0 when it has been neither set nor loaded.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private ObjectRecordVersionField As Decimal

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private ObjectTemplateTitleField As String

        ''' <summary>
        ''' Preis_Verkauf_1Field defaults to 0, so a product whose price was never set reads as
        ''' costing 0 rather than as having no price.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private Preis_Verkauf_1Field As Decimal

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private Preis_Verkauf_2Field As Decimal

        ''' <summary>
        ''' Produktart_CodeField is independent of ArtField; setting one never changes the other.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private Produktart_CodeField As String

        ''' <summary>
        ''' ProduktnummerField and its B to E variants are five separate strings exposed at Orders
        ''' 51 to 55. None is derived from or checked against another, so the same text in two of
        ''' them is accepted.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private ProduktnummerField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private Produktnummer_BField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private Produktnummer_CField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private Produktnummer_DField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private Produktnummer_EField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private SeitenField As Short

        ''' <summary>
        ''' SequenzField is a Decimal, so fractional values such as 1.5 can be stored. This class
        ''' renumbers nothing and leaves SqlSequence alone when it changes.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private SequenzField As Decimal

        ''' <summary>
        ''' SoldOutField starts at 0 and is stored apart from IsActiveField, so an object can report
        ''' IsActive True together with a non-zero SoldOut.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private SoldOutField As Short

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private Sprach_CodeField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private SqlSequenceField As Decimal

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private TopSellerRankingField As Decimal

        ''' <summary>
        ''' URLField is a String rather than a Uri, so relative or malformed addresses are accepted
        ''' as given. Nothing here parses or escapes them.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private URLField As String

        ''' <summary>
        ''' ZusatzbemerkungField and Zusatzbemerkung_StyleField sit side by side but are not linked.
        ''' Clearing the text leaves the style value in place.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private ZusatzbemerkungField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private Zusatzbemerkung_StyleField As String

        ''' <summary>
        ''' The ten Zusatzfeld fields are declared in string sort order (1, 10, then 2 to 9), and
        ''' their properties and Orders 65 to 74 follow the same sequence.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private Zusatzfeld_1Field As String

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private Zusatzfeld_10Field As String

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private Zusatzfeld_2Field As String

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private Zusatzfeld_3Field As String

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private Zusatzfeld_4Field As String

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private Zusatzfeld_5Field As String

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private Zusatzfeld_6Field As String

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private Zusatzfeld_7Field As String

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private Zusatzfeld_8Field As String

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private Zusatzfeld_9Field As String

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private IsActiveInfoField As String

        ''' <summary>
        ''' IsActiveField and IsActiveInfoField are independent; setting one never updates the
        ''' other.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private IsActiveField As Boolean

        ''' <summary>
        ''' List fields start as Nothing rather than empty, and stay Nothing after deserialization
        ''' when the element is absent, so readers must check for Nothing before enumerating.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private languageCodesListField As List(Of String)

        ''' <summary>
        ''' Despite its name, languageCodesJsonArrayField is a plain String. Nothing here parses it
        ''' as JSON or checks that it forms an array.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private languageCodesJsonArrayField As String

        ''' <summary>
        ''' LaenderCodesField is written under LaenderCodes at Order 79, and its string counterpart
        ''' LaenderCodesListField under LaenderCodesList at Order 80, so the two travel next to each
        ''' other on the wire.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private LaenderCodesField As List(Of String)

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private LaenderCodesListField As String

        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private PublikationsCodesField As List(Of String)

        ''' <summary>
        ''' PublikationsIdsField keeps ids as strings, so numeric-looking ids compare and sort as
        ''' text: "10" sorts before "9".
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private PublikationsIdsField As List(Of String)

        ''' <summary>
        ''' PublikationCodesListField is not built from PublikationsIdsField either, so the string
        ''' and the id list may describe different sets.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()> _
        Private PublikationCodesListField As String

        ''' <summary>
        ''' Revision, Revision_Datum and Revision_Info carry no Order, so the data contract
        ''' serializer writes them before every ordered member, alphabetically among themselves.
        ''' Giving them an Order would move them on the wire.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()> _
        Public Property Revision() As Short
            Get
                ' The getter returns the stored Short directly with no lazy default, so a revision
                ' that was never set reads 0.
                Return Me.RevisionField
            End Get
            Set(value As Short)
                ' Value-type setters compare with Equals, so assigning the current value stores
                ' nothing and raises no notification. That keeps bound screens from refreshing on
                ' no-op writes.
                If (Me.RevisionField.Equals(value) <> True) Then
                    ' The field is written before the notification is raised, so code that reads
                    ' Revision in response already sees the new value.
                    Me.RevisionField = value
                    ' The string passed here is the name listeners receive. It must equal the
                    ' property name exactly, or bindings on Revision never refresh.
                    Me.RaisePropertyChanged("Revision")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Revision_Datum is not stamped when Revision changes. A caller that bumps the revision
        ''' has to set the date as well, and each raises its own notification.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()> _
        Public Property Revision_Datum() As Date
            Get
                Return Me.Revision_DatumField
            End Get
            Set(value As Date)
                ' Date.Equals compares ticks only and ignores Kind. Assigning a Utc value with the
                ' same ticks as the stored Local value counts as unchanged, so the stored Kind
                ' stays Local and no notification is raised.
                If (Me.Revision_DatumField.Equals(value) <> True) Then
                    ' A Date stored here keeps its Kind. The data contract serializer writes Utc,
                    ' Local and Unspecified values differently, so the same ticks can appear on
                    ' the wire with or without an offset.
                    Me.Revision_DatumField = value
                    Me.RaisePropertyChanged("Revision_Datum")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Without an Order, the three Revision members are sorted by name. Revision comes first
        ''' because the shorter prefix sorts first, then Revision_Datum comes before Revision_Info
        ''' because D precedes I.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()> _
        Public Property Revision_Info() As String
            Get
                Return Me.Revision_InfoField
            End Get
            Set(value As String)
                ' String setters compare references, not text. A new string with the same
                ' characters, such as one built by concatenation or read back from the service, is
                ' stored and raises a notification even though the visible value has not changed.
                ' Assigning Nothing over Nothing raises nothing.
                If (Object.ReferenceEquals(Me.Revision_InfoField, value) <> True) Then
                    ' Assigning the same literal constant twice is a no-op, because the runtime
                    ' interns string literals and both assignments pass the same instance.
                    Me.Revision_InfoField = value
                    Me.RaisePropertyChanged("Revision_Info")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Order fixes the element position on the wire. The sequence here starts at 3 and must
        ''' stay as the service expects, because renumbering or inserting a member changes the order
        ''' the other side reads.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)> _
        Public Property Art() As String
            Get
                ' String is immutable, so the reference returned here cannot be used to change
                ' ArtField; only the setter can.
                Return Me.ArtField
            End Get
            Set(value As String)
                ' Data contract deserialization writes through this setter. Since ArtField starts
                ' as Nothing, an incoming Nothing matches and raises nothing, while incoming text
                ' raises a notification.
                If (Object.ReferenceEquals(Me.ArtField, value) <> True) Then
                    Me.ArtField = value
                    Me.RaisePropertyChanged("Art")
                End If
            End Set
        End Property

        ''' <summary>
        ''' With no Name given, the element is named after the property. Because EmitDefaultValue
        ''' keeps its default, the element is written even when Beschreibung is Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)> _
        Public Property Beschreibung() As String
            Get
                Return Me.BeschreibungField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.BeschreibungField, value) <> True) Then
                    Me.BeschreibungField = value
                    Me.RaisePropertyChanged("Beschreibung")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Beschreibung2 takes Order 5. The digit is part of the element name, so the receiving
        ''' side sees a distinct Beschreibung2 element, not a repeated Beschreibung.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)> _
        Public Property Beschreibung2() As String
            Get
                Return Me.Beschreibung2Field
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.Beschreibung2Field, value) <> True) Then
                    Me.Beschreibung2Field = value
                    Me.RaisePropertyChanged("Beschreibung2")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)> _
        Public Property Bezeichnung() As String
            Get
                Return Me.BezeichnungField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.BezeichnungField, value) <> True) Then
                    Me.BezeichnungField = value
                    Me.RaisePropertyChanged("Bezeichnung")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=7)> _
        Public Property Bezeichnung2() As String
            Get
                Return Me.Bezeichnung2Field
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.Bezeichnung2Field, value) <> True) Then
                    Me.Bezeichnung2Field = value
                    Me.RaisePropertyChanged("Bezeichnung2")
                End If
            End Set
        End Property

        ''' <summary>
        ''' CustomerRanking is a Short while TopSellerRanking is a Decimal, so copying one into the
        ''' other needs an explicit conversion. CShort rounds halves to even: 2.5 becomes 2 and 3.5
        ''' becomes 4.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)> _
        Public Property CustomerRanking() As Short
            Get
                Return Me.CustomerRankingField
            End Get
            Set(value As Short)
                If (Me.CustomerRankingField.Equals(value) <> True) Then
                    Me.CustomerRankingField = value
                    Me.RaisePropertyChanged("CustomerRanking")
                End If
            End Set
        End Property

        ''' <summary>
        ''' From Art up to Zusatzfeld_9 the Orders follow the names alphabetically, which puts
        ''' Datum_BIS (9) ahead of Datum_VON (10). Giving Datum_VON the lower number would swap them
        ''' on the wire.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=9)> _
        Public Property Datum_BIS() As Date
            Get
                Return Me.Datum_BISField
            End Get
            Set(value As Date)
                ' Datum_BIS and Datum_VON are set independently; this class does not check that
                ' VON lies on or before BIS, and either may still be Date.MinValue.
                If (Me.Datum_BISField.Equals(value) <> True) Then
                    Me.Datum_BISField = value
                    Me.RaisePropertyChanged("Datum_BIS")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=10)> _
        Public Property Datum_VON() As Date
            Get
                Return Me.Datum_VONField
            End Get
            Set(value As Date)
                ' Datum_VON can be assigned after Datum_BIS, so a listener reacting to one of them
                ' may see the pair inconsistent until the second assignment arrives.
                If (Me.Datum_VONField.Equals(value) <> True) Then
                    Me.Datum_VONField = value
                    Me.RaisePropertyChanged("Datum_VON")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=11)> _
        Public Property DefaultCardText() As String
            Get
                Return Me.DefaultCardTextField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.DefaultCardTextField, value) <> True) Then
                    Me.DefaultCardTextField = value
                    Me.RaisePropertyChanged("DefaultCardText")
                End If
            End Set
        End Property

        ''' <summary>
        ''' DeliveryDelay is a Decimal with no unit attached. Fractional values such as 2.5 are
        ''' accepted as given, and so are negatives.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=12)> _
        Public Property DeliveryDelay() As Decimal
            Get
                Return Me.DeliveryDelayField
            End Get
            Set(value As Decimal)
                ' Decimal.Equals compares numeric value only. Assigning 1.00 when 1.0 is stored
                ' counts as equal, so the field keeps 1.0 and serializes with one decimal place.
                ' To change only the scale, first assign a different value.
                If (Me.DeliveryDelayField.Equals(value) <> True) Then
                    Me.DeliveryDelayField = value
                    Me.RaisePropertyChanged("DeliveryDelay")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=13)> _
        Public Property Einband() As String
            Get
                Return Me.EinbandField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.EinbandField, value) <> True) Then
                    Me.EinbandField = value
                    Me.RaisePropertyChanged("Einband")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=14)> _
        Public Property Format() As String
            Get
                Return Me.FormatField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.FormatField, value) <> True) Then
                    Me.FormatField = value
                    Me.RaisePropertyChanged("Format")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=15)> _
        Public Property Gewicht() As Decimal
            Get
                Return Me.GewichtField
            End Get
            Set(value As Decimal)
                ' Gewicht has no range check, so zero or negative weights are stored as given.
                If (Me.GewichtField.Equals(value) <> True) Then
                    Me.GewichtField = value
                    Me.RaisePropertyChanged("Gewicht")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=16)> _
        Public Property GoTo_Schluessel() As String
            Get
                Return Me.GoTo_SchluesselField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.GoTo_SchluesselField, value) <> True) Then
                    Me.GoTo_SchluesselField = value
                    Me.RaisePropertyChanged("GoTo_Schluessel")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=17)> _
        Public Property Hersteller() As String
            Get
                Return Me.HerstellerField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.HerstellerField, value) <> True) Then
                    Me.HerstellerField = value
                    Me.RaisePropertyChanged("Hersteller")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=18)> _
        Public Property IdObjectTemplate() As String
            Get
                Return Me.IdObjectTemplateField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.IdObjectTemplateField, value) <> True) Then
                    Me.IdObjectTemplateField = value
                    Me.RaisePropertyChanged("IdObjectTemplate")
                End If
            End Set
        End Property

        ''' <summary>
        ''' The wire element is named after this property, so renaming isDefault to match the other
        ''' Is* members would break the contract with the service.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=19)> _
        Public Property isDefault() As Short
            Get
                Return Me.isDefaultField
            End Get
            Set(value As Short)
                If (Me.isDefaultField.Equals(value) <> True) Then
                    Me.isDefaultField = value
                    Me.RaisePropertyChanged("isDefault")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=20)> _
        Public Property IsDominant() As Short
            Get
                Return Me.IsDominantField
            End Get
            Set(value As Short)
                ' Short.Equals compares exact numbers, so changing IsDominant from 1 to -1, both
                ' non-zero, still counts as a change and raises a notification.
                If (Me.IsDominantField.Equals(value) <> True) Then
                    Me.IsDominantField = value
                    Me.RaisePropertyChanged("IsDominant")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=21)> _
        Public Property IsTemplateItem() As Short
            Get
                Return Me.IsTemplateItemField
            End Get
            Set(value As Short)
                If (Me.IsTemplateItemField.Equals(value) <> True) Then
                    Me.IsTemplateItemField = value
                    Me.RaisePropertyChanged("IsTemplateItem")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=22)> _
        Public Property IsTopSeller() As Short
            Get
                Return Me.IsTopSellerField
            End Get
            Set(value As Short)
                If (Me.IsTopSellerField.Equals(value) <> True) Then
                    Me.IsTopSellerField = value
                    Me.RaisePropertyChanged("IsTopSeller")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Jahr is a plain Short with no check against the Date members, so a Jahr that disagrees
        ''' with Datum_VON or Datum_BIS is stored as given.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=23)> _
        Public Property Jahr() As Short
            Get
                Return Me.JahrField
            End Get
            Set(value As Short)
                If (Me.JahrField.Equals(value) <> True) Then
                    Me.JahrField = value
                    Me.RaisePropertyChanged("Jahr")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=24)> _
        Public Property Kommission() As String
            Get
                Return Me.KommissionField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.KommissionField, value) <> True) Then
                    Me.KommissionField = value
                    Me.RaisePropertyChanged("Kommission")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=25)> _
        Public Property Konto() As String
            Get
                Return Me.KontoField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.KontoField, value) <> True) Then
                    Me.KontoField = value
                    Me.RaisePropertyChanged("Konto")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=26)> _
        Public Property Konto_B() As String
            Get
                Return Me.Konto_BField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.Konto_BField, value) <> True) Then
                    Me.Konto_BField = value
                    Me.RaisePropertyChanged("Konto_B")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=27)> _
        Public Property Konto_C() As String
            Get
                Return Me.Konto_CField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.Konto_CField, value) <> True) Then
                    Me.Konto_CField = value
                    Me.RaisePropertyChanged("Konto_C")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=28)> _
        Public Property Konto_D() As String
            Get
                Return Me.Konto_DField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.Konto_DField, value) <> True) Then
                    Me.Konto_DField = value
                    Me.RaisePropertyChanged("Konto_D")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=29)> _
        Public Property Konto_E() As String
            Get
                Return Me.Konto_EField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.Konto_EField, value) <> True) Then
                    Me.Konto_EField = value
                    Me.RaisePropertyChanged("Konto_E")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=30)> _
        Public Property KST() As String
            Get
                Return Me.KSTField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.KSTField, value) <> True) Then
                    Me.KSTField = value
                    Me.RaisePropertyChanged("KST")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=31)> _
        Public Property KST_B() As String
            Get
                Return Me.KST_BField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.KST_BField, value) <> True) Then
                    Me.KST_BField = value
                    Me.RaisePropertyChanged("KST_B")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=32)> _
        Public Property KST_C() As String
            Get
                Return Me.KST_CField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.KST_CField, value) <> True) Then
                    Me.KST_CField = value
                    Me.RaisePropertyChanged("KST_C")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=33)> _
        Public Property KST_D() As String
            Get
                Return Me.KST_DField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.KST_DField, value) <> True) Then
                    Me.KST_DField = value
                    Me.RaisePropertyChanged("KST_D")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=34)> _
        Public Property KST_E() As String
            Get
                Return Me.KST_EField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.KST_EField, value) <> True) Then
                    Me.KST_EField = value
                    Me.RaisePropertyChanged("KST_E")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=35)> _
        Public Property Laufzeit_Art() As Short
            Get
                Return Me.Laufzeit_ArtField
            End Get
            Set(value As Short)
                ' The Laufzeit_* Short members hold at most 32767. Under Option Strict an Integer
                ' must be converted explicitly, and CShort on a larger value such as 40000 throws
                ' OverflowException rather than truncating.
                If (Me.Laufzeit_ArtField.Equals(value) <> True) Then
                    Me.Laufzeit_ArtField = value
                    Me.RaisePropertyChanged("Laufzeit_Art")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=36)> _
        Public Property Laufzeit_Datum() As Date
            Get
                Return Me.Laufzeit_DatumField
            End Get
            Set(value As Date)
                ' Laufzeit_Datum is stored alongside the numeric Laufzeit fields but is not
                ' derived from them; changing Laufzeit_Tage does not move this date.
                If (Me.Laufzeit_DatumField.Equals(value) <> True) Then
                    Me.Laufzeit_DatumField = value
                    Me.RaisePropertyChanged("Laufzeit_Datum")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Laufzeit_Jahre, Laufzeit_Monate and Laufzeit_Tage each raise their own notification. A
        ''' caller setting a full duration triggers up to three notifications, and listeners see a
        ''' mix of old and new counts in between.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=37)> _
        Public Property Laufzeit_Jahre() As Short
            Get
                Return Me.Laufzeit_JahreField
            End Get
            Set(value As Short)
                If (Me.Laufzeit_JahreField.Equals(value) <> True) Then
                    Me.Laufzeit_JahreField = value
                    Me.RaisePropertyChanged("Laufzeit_Jahre")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=38)> _
        Public Property Laufzeit_Monate() As Short
            Get
                Return Me.Laufzeit_MonateField
            End Get
            Set(value As Short)
                If (Me.Laufzeit_MonateField.Equals(value) <> True) Then
                    Me.Laufzeit_MonateField = value
                    Me.RaisePropertyChanged("Laufzeit_Monate")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=39)> _
        Public Property Laufzeit_Start_Art() As Short
            Get
                Return Me.Laufzeit_Start_ArtField
            End Get
            Set(value As Short)
                If (Me.Laufzeit_Start_ArtField.Equals(value) <> True) Then
                    Me.Laufzeit_Start_ArtField = value
                    Me.RaisePropertyChanged("Laufzeit_Start_Art")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=40)> _
        Public Property Laufzeit_Tage() As Short
            Get
                Return Me.Laufzeit_TageField
            End Get
            Set(value As Short)
                If (Me.Laufzeit_TageField.Equals(value) <> True) Then
                    Me.Laufzeit_TageField = value
                    Me.RaisePropertyChanged("Laufzeit_Tage")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=41)> _
        Public Property LayoutKey() As String
            Get
                Return Me.LayoutKeyField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.LayoutKeyField, value) <> True) Then
                    Me.LayoutKeyField = value
                    Me.RaisePropertyChanged("LayoutKey")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=42)> _
        Public Property Letzte_Anzeige_am() As Date
            Get
                Return Me.Letzte_Anzeige_amField
            End Get
            Set(value As Date)
                If (Me.Letzte_Anzeige_amField.Equals(value) <> True) Then
                    Me.Letzte_Anzeige_amField = value
                    Me.RaisePropertyChanged("Letzte_Anzeige_am")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=43)> _
        Public Property Maximaler_Rabatt() As Decimal
            Get
                Return Me.Maximaler_RabattField
            End Get
            Set(value As Decimal)
                ' Maximaler_Rabatt is not checked against Preis_Verkauf_1 or Preis_Verkauf_2 here,
                ' and any Decimal, including a negative one, is accepted.
                If (Me.Maximaler_RabattField.Equals(value) <> True) Then
                    Me.Maximaler_RabattField = value
                    Me.RaisePropertyChanged("Maximaler_Rabatt")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=44)> _
        Public Property MinAge() As Decimal
            Get
                Return Me.MinAgeField
            End Get
            Set(value As Decimal)
                If (Me.MinAgeField.Equals(value) <> True) Then
                    Me.MinAgeField = value
                    Me.RaisePropertyChanged("MinAge")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=45)> _
        Public Property MwSt_Code() As String
            Get
                Return Me.MwSt_CodeField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.MwSt_CodeField, value) <> True) Then
                    Me.MwSt_CodeField = value
                    Me.RaisePropertyChanged("MwSt_Code")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=46)> _
        Public Property ObjectRecordVersion() As Decimal
            Get
                Return Me.ObjectRecordVersionField
            End Get
            Set(value As Decimal)
                ' ObjectRecordVersion is only stored and notified here; this class never
                ' increments it when other members change.
                If (Me.ObjectRecordVersionField.Equals(value) <> True) Then
                    Me.ObjectRecordVersionField = value
                    Me.RaisePropertyChanged("ObjectRecordVersion")
                End If
            End Set
        End Property

        ''' <summary>
        ''' ObjectTemplateTitle is stored whether or not IdObjectTemplate is set, so a title can
        ''' exist without an id and an id without a title.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=47)> _
        Public Property ObjectTemplateTitle() As String
            Get
                Return Me.ObjectTemplateTitleField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.ObjectTemplateTitleField, value) <> True) Then
                    Me.ObjectTemplateTitleField = value
                    Me.RaisePropertyChanged("ObjectTemplateTitle")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=48)> _
        Public Property Preis_Verkauf_1() As Decimal
            Get
                Return Me.Preis_Verkauf_1Field
            End Get
            Set(value As Decimal)
                ' Preis_Verkauf_1 and Preis_Verkauf_2 are independent; neither is computed from
                ' the other or rounded by the setter, so a value like 9.999 is kept with all its
                ' places.
                If (Me.Preis_Verkauf_1Field.Equals(value) <> True) Then
                    Me.Preis_Verkauf_1Field = value
                    Me.RaisePropertyChanged("Preis_Verkauf_1")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=49)> _
        Public Property Preis_Verkauf_2() As Decimal
            Get
                Return Me.Preis_Verkauf_2Field
            End Get
            Set(value As Decimal)
                If (Me.Preis_Verkauf_2Field.Equals(value) <> True) Then
                    Me.Preis_Verkauf_2Field = value
                    Me.RaisePropertyChanged("Preis_Verkauf_2")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=50)> _
        Public Property Produktart_Code() As String
            Get
                Return Me.Produktart_CodeField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.Produktart_CodeField, value) <> True) Then
                    Me.Produktart_CodeField = value
                    Me.RaisePropertyChanged("Produktart_Code")
                End If
            End Set
        End Property

        ''' <summary>
        ''' IsRequired keeps its default of False, so an incoming stream without a Produktnummer
        ''' element still deserializes and leaves the field Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=51)> _
        Public Property Produktnummer() As String
            Get
                Return Me.ProduktnummerField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.ProduktnummerField, value) <> True) Then
                    Me.ProduktnummerField = value
                    Me.RaisePropertyChanged("Produktnummer")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=52)> _
        Public Property Produktnummer_B() As String
            Get
                Return Me.Produktnummer_BField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.Produktnummer_BField, value) <> True) Then
                    Me.Produktnummer_BField = value
                    Me.RaisePropertyChanged("Produktnummer_B")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=53)> _
        Public Property Produktnummer_C() As String
            Get
                Return Me.Produktnummer_CField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.Produktnummer_CField, value) <> True) Then
                    Me.Produktnummer_CField = value
                    Me.RaisePropertyChanged("Produktnummer_C")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=54)> _
        Public Property Produktnummer_D() As String
            Get
                Return Me.Produktnummer_DField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.Produktnummer_DField, value) <> True) Then
                    Me.Produktnummer_DField = value
                    Me.RaisePropertyChanged("Produktnummer_D")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=55)> _
        Public Property Produktnummer_E() As String
            Get
                Return Me.Produktnummer_EField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.Produktnummer_EField, value) <> True) Then
                    Me.Produktnummer_EField = value
                    Me.RaisePropertyChanged("Produktnummer_E")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=56)> _
        Public Property Seiten() As Short
            Get
                Return Me.SeitenField
            End Get
            Set(value As Short)
                ' Seiten is a Short, so page counts above 32767 cannot be represented.
                If (Me.SeitenField.Equals(value) <> True) Then
                    Me.SeitenField = value
                    Me.RaisePropertyChanged("Seiten")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=57)> _
        Public Property Sequenz() As Decimal
            Get
                Return Me.SequenzField
            End Get
            Set(value As Decimal)
                ' Sequenz and SqlSequence are separate members with separate notifications;
                ' setting one does not change the other.
                If (Me.SequenzField.Equals(value) <> True) Then
                    Me.SequenzField = value
                    Me.RaisePropertyChanged("Sequenz")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=58)> _
        Public Property SoldOut() As Short
            Get
                Return Me.SoldOutField
            End Get
            Set(value As Short)
                ' SoldOut is a Short rather than a Boolean, and is not tied to IsActive or to
                ' either price.
                If (Me.SoldOutField.Equals(value) <> True) Then
                    Me.SoldOutField = value
                    Me.RaisePropertyChanged("SoldOut")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=59)> _
        Public Property Sprach_Code() As String
            Get
                Return Me.Sprach_CodeField
            End Get
            Set(value As String)
                ' Sprach_Code is a single string independent of languageCodesList and
                ' languageCodesJsonArray; none of the three is derived from another here.
                If (Object.ReferenceEquals(Me.Sprach_CodeField, value) <> True) Then
                    Me.Sprach_CodeField = value
                    Me.RaisePropertyChanged("Sprach_Code")
                End If
            End Set
        End Property

        ''' <summary>
        ''' SqlSequence sits at Order 60, after Sprach_Code, so Sequenz (57) and SqlSequence are not
        ''' adjacent on the wire despite their related names.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=60)> _
        Public Property SqlSequence() As Decimal
            Get
                Return Me.SqlSequenceField
            End Get
            Set(value As Decimal)
                If (Me.SqlSequenceField.Equals(value) <> True) Then
                    Me.SqlSequenceField = value
                    Me.RaisePropertyChanged("SqlSequence")
                End If
            End Set
        End Property

        ''' <summary>
        ''' TopSellerRanking starts at 0 like every numeric member, so an unranked product and one
        ''' explicitly ranked 0 look the same.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=61)> _
        Public Property TopSellerRanking() As Decimal
            Get
                Return Me.TopSellerRankingField
            End Get
            Set(value As Decimal)
                If (Me.TopSellerRankingField.Equals(value) <> True) Then
                    Me.TopSellerRankingField = value
                    Me.RaisePropertyChanged("TopSellerRanking")
                End If
            End Set
        End Property

        ''' <summary>
        ''' The element name is URL in upper case. Data contract names match case-sensitively, so a
        ''' stream that spells it Url leaves this field Nothing.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=62)> _
        Public Property URL() As String
            Get
                Return Me.URLField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.URLField, value) <> True) Then
                    Me.URLField = value
                    Me.RaisePropertyChanged("URL")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=63)> _
        Public Property Zusatzbemerkung() As String
            Get
                Return Me.ZusatzbemerkungField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.ZusatzbemerkungField, value) <> True) Then
                    Me.ZusatzbemerkungField = value
                    Me.RaisePropertyChanged("Zusatzbemerkung")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=64)> _
        Public Property Zusatzbemerkung_Style() As String
            Get
                Return Me.Zusatzbemerkung_StyleField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.Zusatzbemerkung_StyleField, value) <> True) Then
                    Me.Zusatzbemerkung_StyleField = value
                    Me.RaisePropertyChanged("Zusatzbemerkung_Style")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=65)> _
        Public Property Zusatzfeld_1() As String
            Get
                Return Me.Zusatzfeld_1Field
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.Zusatzfeld_1Field, value) <> True) Then
                    Me.Zusatzfeld_1Field = value
                    Me.RaisePropertyChanged("Zusatzfeld_1")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Zusatzfeld_10 has Order 66, between Zusatzfeld_1 and Zusatzfeld_2. The wire follows
        ''' Order, not the numeric suffix, so sorting these members by number would change the
        ''' element sequence.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=66)> _
        Public Property Zusatzfeld_10() As String
            Get
                Return Me.Zusatzfeld_10Field
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.Zusatzfeld_10Field, value) <> True) Then
                    Me.Zusatzfeld_10Field = value
                    Me.RaisePropertyChanged("Zusatzfeld_10")
                End If
            End Set
        End Property

        ''' <summary>
        ''' Zusatzfeld_2 follows Zusatzfeld_10. A loop that fills the slots by number from 1 to 10
        ''' assigns them in a different sequence from the one on the wire, but each value still
        ''' lands in its own element.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=67)> _
        Public Property Zusatzfeld_2() As String
            Get
                Return Me.Zusatzfeld_2Field
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.Zusatzfeld_2Field, value) <> True) Then
                    Me.Zusatzfeld_2Field = value
                    Me.RaisePropertyChanged("Zusatzfeld_2")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=68)> _
        Public Property Zusatzfeld_3() As String
            Get
                Return Me.Zusatzfeld_3Field
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.Zusatzfeld_3Field, value) <> True) Then
                    Me.Zusatzfeld_3Field = value
                    Me.RaisePropertyChanged("Zusatzfeld_3")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=69)> _
        Public Property Zusatzfeld_4() As String
            Get
                Return Me.Zusatzfeld_4Field
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.Zusatzfeld_4Field, value) <> True) Then
                    Me.Zusatzfeld_4Field = value
                    Me.RaisePropertyChanged("Zusatzfeld_4")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=70)> _
        Public Property Zusatzfeld_5() As String
            Get
                Return Me.Zusatzfeld_5Field
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.Zusatzfeld_5Field, value) <> True) Then
                    Me.Zusatzfeld_5Field = value
                    Me.RaisePropertyChanged("Zusatzfeld_5")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=71)> _
        Public Property Zusatzfeld_6() As String
            Get
                Return Me.Zusatzfeld_6Field
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.Zusatzfeld_6Field, value) <> True) Then
                    Me.Zusatzfeld_6Field = value
                    Me.RaisePropertyChanged("Zusatzfeld_6")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=72)> _
        Public Property Zusatzfeld_7() As String
            Get
                Return Me.Zusatzfeld_7Field
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.Zusatzfeld_7Field, value) <> True) Then
                    Me.Zusatzfeld_7Field = value
                    Me.RaisePropertyChanged("Zusatzfeld_7")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=73)> _
        Public Property Zusatzfeld_8() As String
            Get
                Return Me.Zusatzfeld_8Field
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.Zusatzfeld_8Field, value) <> True) Then
                    Me.Zusatzfeld_8Field = value
                    Me.RaisePropertyChanged("Zusatzfeld_8")
                End If
            End Set
        End Property

        <System.Runtime.Serialization.DataMemberAttribute(Order:=74)> _
        Public Property Zusatzfeld_9() As String
            Get
                Return Me.Zusatzfeld_9Field
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.Zusatzfeld_9Field, value) <> True) Then
                    Me.Zusatzfeld_9Field = value
                    Me.RaisePropertyChanged("Zusatzfeld_9")
                End If
            End Set
        End Property

        ''' <summary>
        ''' From IsActiveInfo at Order 75 onward the alphabetical sequence no longer holds. These
        ''' members come after Zusatzfeld_9, and their wire position comes from these numbers alone.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=75)> _
        Public Property IsActiveInfo() As String
            Get
                Return Me.IsActiveInfoField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.IsActiveInfoField, value) <> True) Then
                    Me.IsActiveInfoField = value
                    Me.RaisePropertyChanged("IsActiveInfo")
                End If
            End Set
        End Property

        ''' <summary>
        ''' IsActive is a true Boolean while the other Is* members are Shorts, so code that treats
        ''' them all alike needs a conversion for this one.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=76)> _
        Public Property IsActive() As Boolean
            Get
                Return Me.IsActiveField
            End Get
            Set(value As Boolean)
                ' Boolean.Equals treats repeated True or False assignments as unchanged, so only
                ' an actual flip raises IsActive.
                If (Me.IsActiveField.Equals(value) <> True) Then
                    Me.IsActiveField = value
                    Me.RaisePropertyChanged("IsActive")
                End If
            End Set
        End Property

        ''' <summary>
        ''' List setters compare references. Adding to, removing from or clearing the current list
        ''' in place raises no notification, so bound screens do not refresh. Assign a new list
        ''' instance to get one.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=77)> _
        Public Property languageCodesList() As List(Of String)
            Get
                ' Returns the live list, not a copy, so a caller that adds to it changes this
                ' object's data directly and raises no notification.
                Return Me.languageCodesListField
            End Get
            Set(value As List(Of String))
                ' Assigning the same list object again is treated as unchanged even if its
                ' contents were edited in between.
                If (Object.ReferenceEquals(Me.languageCodesListField, value) <> True) Then
                    ' The caller's own list instance is stored, so this object and the caller
                    ' share it afterwards, and later edits made through the caller's reference
                    ' show up here.
                    Me.languageCodesListField = value
                    Me.RaisePropertyChanged("languageCodesList")
                End If
            End Set
        End Property

        ''' <summary>
        ''' languageCodesJsonArray is a plain string kept apart from languageCodesList. Setting
        ''' either one leaves the other as it was, so callers that change one must update the other
        ''' if both are sent.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=78)> _
        Public Property languageCodesJsonArray() As String
            Get
                Return Me.languageCodesJsonArrayField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.languageCodesJsonArrayField, value) <> True) Then
                    Me.languageCodesJsonArrayField = value
                    Me.RaisePropertyChanged("languageCodesJsonArray")
                End If
            End Set
        End Property

        ''' <summary>
        ''' LaenderCodes and LaenderCodesList are a list and a string that are not synchronised
        ''' here. A change to the list's contents does not reach the string, and the reverse.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=79)> _
        Public Property LaenderCodes() As List(Of String)
            Get
                ' Because the getter hands back the stored reference, two reads return the same
                ' list. Replacing LaenderCodes afterwards does not change a list that a caller
                ' already holds.
                Return Me.LaenderCodesField
            End Get
            Set(value As List(Of String))
                If (Object.ReferenceEquals(Me.LaenderCodesField, value) <> True) Then
                    Me.LaenderCodesField = value
                    Me.RaisePropertyChanged("LaenderCodes")
                End If
            End Set
        End Property

        ''' <summary>
        ''' LaenderCodesList is stored exactly as given; this setter neither parses it nor validates
        ''' its separators.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=80)> _
        Public Property LaenderCodesList() As String
            Get
                Return Me.LaenderCodesListField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.LaenderCodesListField, value) <> True) Then
                    Me.LaenderCodesListField = value
                    Me.RaisePropertyChanged("LaenderCodesList")
                End If
            End Set
        End Property

        ''' <summary>
        ''' PublikationsCodes and PublikationsIds are separate lists, and nothing here keeps their
        ''' counts or positions aligned. An entry at index 2 in one need not belong to index 2 in
        ''' the other.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=81)> _
        Public Property PublikationsCodes() As List(Of String)
            Get
                ' Replacing PublikationsCodes with a new list does not replace PublikationsIds. A
                ' caller rebuilding both needs two assignments and gets two notifications.
                Return Me.PublikationsCodesField
            End Get
            Set(value As List(Of String))
                If (Object.ReferenceEquals(Me.PublikationsCodesField, value) <> True) Then
                    Me.PublikationsCodesField = value
                    Me.RaisePropertyChanged("PublikationsCodes")
                End If
            End Set
        End Property

        ''' <summary>
        ''' A PublikationsIds list that is Nothing and one that is empty are different values on the
        ''' wire and to readers; this setter stores whichever is given.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=82)> _
        Public Property PublikationsIds() As List(Of String)
            Get
                ' Returns the live list. Ids appended through it are serialized with the object
                ' but do not raise a PublikationsIds notification.
                Return Me.PublikationsIdsField
            End Get
            Set(value As List(Of String))
                If (Object.ReferenceEquals(Me.PublikationsIdsField, value) <> True) Then
                    Me.PublikationsIdsField = value
                    Me.RaisePropertyChanged("PublikationsIds")
                End If
            End Set
        End Property

        ''' <summary>
        ''' PublikationCodesList is independent of PublikationsCodes, just as LaenderCodesList is of
        ''' LaenderCodes. Its name spells "Publikation" without the trailing s, and the wire element
        ''' uses that spelling.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=83)> _
        Public Property PublikationCodesList() As String
            Get
                ' The getter returns whatever string was last set or loaded, without assembling it
                ' from the two publication lists.
                Return Me.PublikationCodesListField
            End Get
            Set(value As String)
                If (Object.ReferenceEquals(Me.PublikationCodesListField, value) <> True) Then
                    Me.PublikationCodesListField = value
                    Me.RaisePropertyChanged("PublikationCodesList")
                End If
            End Set
        End Property
    End Class

End Namespace
