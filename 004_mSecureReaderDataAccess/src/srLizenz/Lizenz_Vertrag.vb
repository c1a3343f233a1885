Imports System.Runtime.Serialization

Namespace srLizenz

  ''' <summary>
  ''' Contract name and namespace are part of the wire format, so renaming either stops clients
  ''' built against the old contract from matching this type. Members listed here follow those
  ''' inherited from DataClass in serialized order.
  ''' </summary>
  <Serializable>
  <DebuggerStepThrough>
  <CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>
  <DataContractAttribute(Name:="Lizenz_Vertrag", Namespace:="Datas.Lizenz_Vertrag")>
  Public Class Lizenz_Vertrag
    Inherits DataClass

    ''' <summary>
    ''' OptionalField lets a binary-formatted stream without this field still deserialize, leaving
    ''' the field at its default (0, Nothing, False or Date.MinValue).
    ''' </summary>
    <OptionalField()>
    Private Alert_Maximum_ClientsField As Short
    ''' <summary>
    ''' Members without an Order are written first, sorted alphabetically by name, so their position
    ''' depends on the name and not on where they sit in this file.
    ''' </summary>
    <DataMember()>
    Public Property Alert_Maximum_Clients() As Short
      Get
        ' The getter hands back the backing field unchanged, so reading never raises a
        ' notification. Because the class is marked DebuggerStepThrough, stepping into this
        ' accessor in the debugger passes over it.
        Return Me.Alert_Maximum_ClientsField
      End Get
      Set(value As Short)
        ' Value-typed properties compare with Equals, so re-assigning the same number raises no
        ' notification. Short holds -32768 to 32767; values outside that range fail on conversion
        ' before the setter runs.
        If (Me.Alert_Maximum_ClientsField.Equals(value) <> True) Then
          ' The field is written before RaisePropertyChanged, so any handler that reads
          ' Alert_Maximum_Clients during the notification already sees the new value. Swapping
          ' these two lines would show listeners the old value.
          Me.Alert_Maximum_ClientsField = value
          ' NameOf produces the literal "Alert_Maximum_Clients" at compile time. Renaming the
          ' property therefore renames the string passed on, and listeners that compare against
          ' the old text stop matching.
          Me.RaisePropertyChanged(NameOf(Me.Alert_Maximum_Clients))
        End If
      End Set
    End Property

    ''' <summary>
    ''' Under BinaryFormatter, which the Serializable attribute permits, the private fields
    ''' themselves are written and read by name. An older stream must therefore carry this field
    ''' name, not the property name, for the value to be restored.
    ''' </summary>
    <OptionalField()>
    Private BeschreibungField As String
    ''' <summary>
    ''' DataContractSerializer reads and writes a property data member through its accessors. During
    ''' deserialization this setter runs, and each incoming value that differs from the current
    ''' field raises PropertyChanged.
    ''' </summary>
    <DataMember()>
    Public Property Beschreibung() As String
      Get
        Return Me.BeschreibungField
      End Get
      Set(value As String)
        ' Strings are compared by reference, not content: assigning an equal string held in a
        ' different instance still raises PropertyChanged, while Nothing to Nothing raises
        ' nothing.
        If (Object.ReferenceEquals(Me.BeschreibungField, value) <> True) Then
          ' Example: with the field at Nothing, assigning "A" stores it and notifies once.
          ' Assigning Nothing afterwards notifies again, because Nothing and "A" are different
          ' references.
          Me.BeschreibungField = value
          ' The notification carries only the property name and not the value, so a listener must
          ' read Beschreibung back to learn what changed.
          Me.RaisePropertyChanged(NameOf(Me.Beschreibung))
        End If
      End Set
    End Property

    <OptionalField()>
    Private BezeichnungField As String
    <DataMember()>
    Public Property Bezeichnung() As String
      Get
        Return Me.BezeichnungField
      End Get
      Set(value As String)
        If (Object.ReferenceEquals(Me.BezeichnungField, value) <> True) Then
          ' Since ReferenceEquals is the test, a new non-null value always notifies unless it is
          ' the very instance already held.
          Me.BezeichnungField = value
          Me.RaisePropertyChanged(NameOf(Me.Bezeichnung))
        End If
      End Set
    End Property

    <OptionalField()>
    Private Datum_BISField As Date
    <DataMember()>
    Public Property Datum_BIS() As Date
      Get
        Return Me.Datum_BISField
      End Get
      Set(value As Date)
        ' Date.Equals compares ticks only and ignores Kind, so assigning the same instant with a
        ' different Kind (Local vs Utc) is treated as unchanged and the stored Kind is kept.
        If (Me.Datum_BISField.Equals(value) <> True) Then
          ' A contract whose Datum_BIS was never set or sent reads as Date.MinValue. Nothing here
          ' tells that case apart from an explicitly supplied minimum.
          Me.Datum_BISField = value
          Me.RaisePropertyChanged(NameOf(Me.Datum_BIS))
        End If
      End Set
    End Property

    <OptionalField()>
    Private Datum_VONField As Date
    <DataMember()>
    Public Property Datum_VON() As Date
      Get
        Return Me.Datum_VONField
      End Get
      Set(value As Date)
        ' Neither setter compares Datum_VON with Datum_BIS, so the two may be assigned in any
        ' order and no relation between them is enforced here.
        If (Me.Datum_VONField.Equals(value) <> True) Then
          ' Like the other setters, this one performs no conversion on the Date it receives. The
          ' value is stored with whatever Kind the caller supplied.
          Me.Datum_VONField = value
          Me.RaisePropertyChanged(NameOf(Me.Datum_VON))
        End If
      End Set
    End Property

    <OptionalField()>
    Private EmailField As String
    <DataMember()>
    Public Property Email() As String
      Get
        Return Me.EmailField
      End Get
      Set(value As String)
        If (Object.ReferenceEquals(Me.EmailField, value) <> True) Then
          ' Email is stored exactly as given. Pattern_Email is held in the same object, but
          ' nothing in this class applies one to the other.
          Me.EmailField = value
          Me.RaisePropertyChanged(NameOf(Me.Email))
        End If
      End Set
    End Property

    <OptionalField()>
    Private ID_Adresse_LfField As String
    <DataMember()>
    Public Property ID_Adresse_Lf() As String
      Get
        Return Me.ID_Adresse_LfField
      End Get
      Set(value As String)
        If (Object.ReferenceEquals(Me.ID_Adresse_LfField, value) <> True) Then
          ' ID_Adresse_Lf and ID_Adresse_Rg are independent strings. Assigning the same instance
          ' to both stores it twice and raises one notification under each name.
          Me.ID_Adresse_LfField = value
          Me.RaisePropertyChanged(NameOf(Me.ID_Adresse_Lf))
        End If
      End Set
    End Property

    <OptionalField()>
    Private ID_Adresse_RgField As String
    <DataMember()>
    Public Property ID_Adresse_Rg() As String
      Get
        Return Me.ID_Adresse_RgField
      End Get
      Set(value As String)
        If (Object.ReferenceEquals(Me.ID_Adresse_RgField, value) <> True) Then
          Me.ID_Adresse_RgField = value
          Me.RaisePropertyChanged(NameOf(Me.ID_Adresse_Rg))
        End If
      End Set
    End Property

    <OptionalField()>
    Private ID_Objekt_nachfolgerField As String
    <DataMember()>
    Public Property ID_Objekt_nachfolger() As String
      Get
        Return Me.ID_Objekt_nachfolgerField
      End Get
      Set(value As String)
        ' ID_Objekt_nachfolger and ID_Objekt_vorgaenger are not compared with each other or with
        ' any other member. Both may hold the same string, and neither setter objects.
        If (Object.ReferenceEquals(Me.ID_Objekt_nachfolgerField, value) <> True) Then
          Me.ID_Objekt_nachfolgerField = value
          Me.RaisePropertyChanged(NameOf(Me.ID_Objekt_nachfolger))
        End If
      End Set
    End Property

    <OptionalField()>
    Private ID_Objekt_vorgaengerField As String
    <DataMember()>
    Public Property ID_Objekt_vorgaenger() As String
      Get
        Return Me.ID_Objekt_vorgaengerField
      End Get
      Set(value As String)
        If (Object.ReferenceEquals(Me.ID_Objekt_vorgaengerField, value) <> True) Then
          Me.ID_Objekt_vorgaengerField = value
          Me.RaisePropertyChanged(NameOf(Me.ID_Objekt_vorgaenger))
        End If
      End Set
    End Property

    <OptionalField()>
    Private ID_WarenkorbField As String
    <DataMember()>
    Public Property ID_Warenkorb() As String
      Get
        Return Me.ID_WarenkorbField
      End Get
      Set(value As String)
        ' ID_Warenkorb follows the same reference rule as the other string members. A value of
        ' Nothing arriving on a fresh object raises no notification, because the field already
        ' holds Nothing.
        If (Object.ReferenceEquals(Me.ID_WarenkorbField, value) <> True) Then
          Me.ID_WarenkorbField = value
          Me.RaisePropertyChanged(NameOf(Me.ID_Warenkorb))
        End If
      End Set
    End Property

    <OptionalField()>
    Private Maximum_ClientsField As Short
    <DataMember()>
    Public Property Maximum_Clients() As Short
      Get
        Return Me.Maximum_ClientsField
      End Get
      Set(value As Short)
        ' Example: with Maximum_Clients at 10, assigning 10 again raises nothing, while assigning
        ' 11 stores it and raises exactly one notification.
        If (Me.Maximum_ClientsField.Equals(value) <> True) Then
          Me.Maximum_ClientsField = value
          Me.RaisePropertyChanged(NameOf(Me.Maximum_Clients))
        End If
      End Set
    End Property

    <OptionalField()>
    Private MengeField As Short
    <DataMember()>
    Public Property Menge() As Short
      Get
        Return Me.MengeField
      End Get
      Set(value As Short)
        ' No range check is made beyond the Short type. A value such as -1 is stored and notified
        ' like any other.
        If (Me.MengeField.Equals(value) <> True) Then
          Me.MengeField = value
          Me.RaisePropertyChanged(NameOf(Me.Menge))
        End If
      End Set
    End Property

    <OptionalField()>
    Private ObjectRecordVersionField As Decimal
    <DataMember()>
    Public Property ObjectRecordVersion() As Decimal
      Get
        Return Me.ObjectRecordVersionField
      End Get
      Set(value As Decimal)
        ' Decimal.Equals ignores scale, so changing 1.0 to 1.00 counts as no change and the stored
        ' scale stays at 1.0.
        If (Me.ObjectRecordVersionField.Equals(value) <> True) Then
          Me.ObjectRecordVersionField = value
          Me.RaisePropertyChanged(NameOf(Me.ObjectRecordVersion))
        End If
      End Set
    End Property

    <OptionalField()>
    Private Pattern_EmailField As String
    <DataMember()>
    Public Property Pattern_Email() As String
      Get
        Return Me.Pattern_EmailField
      End Get
      Set(value As String)
        If (Object.ReferenceEquals(Me.Pattern_EmailField, value) <> True) Then
          ' Pattern_Email is held as a plain string. Nothing here compiles or tests it, so
          ' whatever text arrives is stored and passed on as it is.
          Me.Pattern_EmailField = value
          Me.RaisePropertyChanged(NameOf(Me.Pattern_Email))
        End If
      End Set
    End Property

    <OptionalField()>
    Private Pattern_TCPIPField As String
    <DataMember()>
    Public Property Pattern_TCPIP() As String
      Get
        Return Me.Pattern_TCPIPField
      End Get
      Set(value As String)
        If (Object.ReferenceEquals(Me.Pattern_TCPIPField, value) <> True) Then
          ' Pattern_TCPIP is likewise stored without any check of its content.
          Me.Pattern_TCPIPField = value
          Me.RaisePropertyChanged(NameOf(Me.Pattern_TCPIP))
        End If
      End Set
    End Property

    <OptionalField()>
    Private Recht_1Field As Short
    <DataMember()>
    Public Property Recht_1() As Short
      Get
        Return Me.Recht_1Field
      End Get
      Set(value As Short)
        ' Recht_1 through Recht_5 are five separate Short members, each notifying under its own
        ' name. Changing three of them raises three notifications, in the order the caller sets
        ' them.
        If (Me.Recht_1Field.Equals(value) <> True) Then
          Me.Recht_1Field = value
          Me.RaisePropertyChanged(NameOf(Me.Recht_1))
        End If
      End Set
    End Property

    <OptionalField()>
    Private Recht_2Field As Short
    <DataMember()>
    Public Property Recht_2() As Short
      Get
        Return Me.Recht_2Field
      End Get
      Set(value As Short)
        If (Me.Recht_2Field.Equals(value) <> True) Then
          Me.Recht_2Field = value
          Me.RaisePropertyChanged(NameOf(Me.Recht_2))
        End If
      End Set
    End Property

    <OptionalField()>
    Private Recht_3Field As Short
    <DataMember()>
    Public Property Recht_3() As Short
      Get
        Return Me.Recht_3Field
      End Get
      Set(value As Short)
        If (Me.Recht_3Field.Equals(value) <> True) Then
          Me.Recht_3Field = value
          Me.RaisePropertyChanged(NameOf(Me.Recht_3))
        End If
      End Set
    End Property

    <OptionalField()>
    Private Recht_4Field As Short
    <DataMember()>
    Public Property Recht_4() As Short
      Get
        Return Me.Recht_4Field
      End Get
      Set(value As Short)
        If (Me.Recht_4Field.Equals(value) <> True) Then
          Me.Recht_4Field = value
          Me.RaisePropertyChanged(NameOf(Me.Recht_4))
        End If
      End Set
    End Property

    <OptionalField()>
    Private Recht_5Field As Short
    <DataMember()>
    Public Property Recht_5() As Short
      Get
        Return Me.Recht_5Field
      End Get
      Set(value As Short)
        If (Me.Recht_5Field.Equals(value) <> True) Then
          Me.Recht_5Field = value
          Me.RaisePropertyChanged(NameOf(Me.Recht_5))
        End If
      End Set
    End Property

    <OptionalField()>
    Private SqlSequenceField As Decimal
    <DataMember()>
    Public Property SqlSequence() As Decimal
      Get
        Return Me.SqlSequenceField
      End Get
      Set(value As Decimal)
        ' Same scale rule as ObjectRecordVersion: 5 and 5.00 are equal here, so neither replaces
        ' the other.
        If (Me.SqlSequenceField.Equals(value) <> True) Then
          Me.SqlSequenceField = value
          Me.RaisePropertyChanged(NameOf(Me.SqlSequence))
        End If
      End Set
    End Property

    <OptionalField()>
    Private verlaengernField As Short
    <DataMember()>
    Public Property verlaengern() As Short
      Get
        Return Me.verlaengernField
      End Get
      Set(value As Short)
        ' verlaengern sorts after all the other members without an Order, so it is the last of
        ' them on the wire. A new member without an Order named, say, Kunde would land between
        ' ID_Warenkorb and Maximum_Clients and shift every element after it.
        If (Me.verlaengernField.Equals(value) <> True) Then
          Me.verlaengernField = value
          Me.RaisePropertyChanged(NameOf(Me.verlaengern))
        End If
      End Set
    End Property

    ''' <summary>
    ''' From here on, members carry explicit Order values 23 to 33 and are written after all
    ''' unordered members, in ascending Order. A reader expecting a different order skips
    ''' out-of-place elements as if they were absent.
    ''' </summary>
    <OptionalField()>
    Private NummerField As String
    ''' <summary>
    ''' Changing or reusing an Order number moves this element on the wire for every existing
    ''' client.
    ''' </summary>
    <DataMember(Order:=23)>
    Public Property Nummer() As String
      Get
        Return Me.NummerField
      End Get
      Set(value As String)
        ' Nummer is the first member with an explicit Order. Its Order of 23 places it after every
        ' unordered member, whatever names those members have.
        If (Object.ReferenceEquals(Me.NummerField, value) <> True) Then
          Me.NummerField = value
          Me.RaisePropertyChanged(NameOf(Me.Nummer))
        End If
      End Set
    End Property

    <OptionalField()>
    Private VertragsnummerField As String
    <DataMember(Order:=24)>
    Public Property Vertragsnummer() As String
      Get
        Return Me.VertragsnummerField
      End Get
      Set(value As String)
        If (Object.ReferenceEquals(Me.VertragsnummerField, value) <> True) Then
          ' Vertragsnummer and Nummer are separate strings with no relation enforced between them.
          ' Setting one never changes or notifies the other.
          Me.VertragsnummerField = value
          Me.RaisePropertyChanged(NameOf(Me.Vertragsnummer))
        End If
      End Set
    End Property

    <OptionalField()>
    Private VerlaengerungsInfoField As String
    <DataMember(Order:=25)>
    Public Property VerlaengerungsInfo() As String
      Get
        Return Me.VerlaengerungsInfoField
      End Get
      Set(value As String)
        If (Object.ReferenceEquals(Me.VerlaengerungsInfoField, value) <> True) Then
          ' VerlaengerungsInfo is a plain string and is not derived from verlaengern. Changing
          ' either one leaves the other as it is.
          Me.VerlaengerungsInfoField = value
          Me.RaisePropertyChanged(NameOf(Me.VerlaengerungsInfo))
        End If
      End Set
    End Property

    <OptionalField()>
    Private RechteInfoField As String
    <DataMember(Order:=26)>
    Public Property RechteInfo() As String
      Get
        Return Me.RechteInfoField
      End Get
      Set(value As String)
        If (Object.ReferenceEquals(Me.RechteInfoField, value) <> True) Then
          ' RechteInfo is not computed from Recht_1 to Recht_5. It changes only when it is
          ' assigned directly.
          Me.RechteInfoField = value
          Me.RaisePropertyChanged(NameOf(Me.RechteInfo))
        End If
      End Set
    End Property

    <OptionalField()>
    Private StatusInfoField As String
    <DataMember(Order:=27)>
    Public Property StatusInfo() As String
      Get
        Return Me.StatusInfoField
      End Get
      Set(value As String)
        If (Object.ReferenceEquals(Me.StatusInfoField, value) <> True) Then
          ' StatusInfo and StatusInfoAktuell, which follows, are stored and notified independently
          ' of each other and of IsActive.
          Me.StatusInfoField = value
          Me.RaisePropertyChanged(NameOf(Me.StatusInfo))
        End If
      End Set
    End Property

    <OptionalField()>
    Private StatusInfoAktuellField As String
    <DataMember(Order:=28)>
    Public Property StatusInfoAktuell() As String
      Get
        Return Me.StatusInfoAktuellField
      End Get
      Set(value As String)
        If (Object.ReferenceEquals(Me.StatusInfoAktuellField, value) <> True) Then
          Me.StatusInfoAktuellField = value
          Me.RaisePropertyChanged(NameOf(Me.StatusInfoAktuell))
        End If
      End Set
    End Property

    ''' <summary>
    ''' When absent from the incoming data, IsActive stays False, the Boolean default.
    ''' </summary>
    <OptionalField()>
    Private IsActiveField As Boolean
    <DataMember(Order:=29)>
    Public Property IsActive() As Boolean
      Get
        Return Me.IsActiveField
      End Get
      Set(value As Boolean)
        If (Me.IsActiveField.Equals(value) <> True) Then
          ' Only a real transition notifies. False to True raises one notification, and setting
          ' True again raises none.
          Me.IsActiveField = value
          Me.RaisePropertyChanged(NameOf(Me.IsActive))
        End If
      End Set
    End Property

    <OptionalField()>
    Private InformationField As String
    <DataMember(Order:=30)>
    Public Property Information() As String
      Get
        Return Me.InformationField
      End Get
      Set(value As String)
        ' Information follows the same reference-equality rule as every other string member.
        If (Object.ReferenceEquals(Me.InformationField, value) <> True) Then
          Me.InformationField = value
          Me.RaisePropertyChanged(NameOf(Me.Information))
        End If
      End Set
    End Property

    <OptionalField()>
    Private AblaufInformationField As String
    <DataMember(Order:=31)>
    Public Property AblaufInformation() As String
      Get
        Return Me.AblaufInformationField
      End Get
      Set(value As String)
        ' AblaufInformation is not derived from Datum_BIS. Changing the end date leaves this text
        ' untouched unless it is assigned too.
        If (Object.ReferenceEquals(Me.AblaufInformationField, value) <> True) Then
          Me.AblaufInformationField = value
          Me.RaisePropertyChanged(NameOf(Me.AblaufInformation))
        End If
      End Set
    End Property

    <OptionalField()>
    Private Lizenz_Vertrag_Clients_aktuellField As Short
    ''' <summary>
    ''' Stored as Short like Maximum_Clients; no check relates the current count to the maximum.
    ''' </summary>
    <DataMember(Order:=32)>
    Public Property Lizenz_Vertrag_Clients_aktuell() As Short
      Get
        Return Me.Lizenz_Vertrag_Clients_aktuellField
      End Get
      Set(value As Short)
        If (Me.Lizenz_Vertrag_Clients_aktuellField.Equals(value) <> True) Then
          ' The current client count is taken as given. Assigning 0 to a freshly created object
          ' raises nothing, since the field already holds 0.
          Me.Lizenz_Vertrag_Clients_aktuellField = value
          Me.RaisePropertyChanged(NameOf(Me.Lizenz_Vertrag_Clients_aktuell))
        End If
      End Set
    End Property

    <OptionalField()>
    Private Lizenz_Vertrag_Clients_aktuell_genutztField As Short
    ''' <summary>
    ''' Order 33 is the highest used. A new member needs an Order above 33 to be appended without
    ''' moving any existing element on the wire.
    ''' </summary>
    <DataMember(Order:=33)>
    Public Property Lizenz_Vertrag_Clients_aktuell_genutzt() As Short
      Get
        Return Me.Lizenz_Vertrag_Clients_aktuell_genutztField
      End Get
      Set(value As Short)
        ' No check relates this count to Lizenz_Vertrag_Clients_aktuell or to Maximum_Clients. For
        ' example, 5 used against 3 current is stored as it is.
        If (Me.Lizenz_Vertrag_Clients_aktuell_genutztField.Equals(value) <> True) Then
          Me.Lizenz_Vertrag_Clients_aktuell_genutztField = value
          Me.RaisePropertyChanged(NameOf(Me.Lizenz_Vertrag_Clients_aktuell_genutzt))
        End If
      End Set
    End Property

  End Class

End Namespace
