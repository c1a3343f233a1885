' Lets the program call a WCF service through the Isr2Sortiment contract and receive lists of
' Klasse, Gruppe, Untergruppe and Produkt records. A caller either builds a request message object
' and passes it to Isr2SortimentClient, or calls a flat overload that copies its arguments into
' that request, sends it through the ClientBase channel, and copies returnLogIn_Result and
' returnFehler from the response back into its ByRef arguments before returning the list. Every
' request also carries a Benutzername_or_Kundennummer and Passwort pair next to its filter values.
' Gruppe and Klasse each hold one record and pass the name of any property whose stored value
' changes to RaisePropertyChanged, inherited from DataClass.
Imports System.ComponentModel
Imports System.Runtime.Serialization
Imports System.ServiceModel

Namespace srSortiment
    
    ''' <summary>
    ''' One record as it comes back from GetGruppeItems. The DataContract Name and Namespace set the
    ''' XML element names on the wire, so renaming the VB class leaves the message format unchanged,
    ''' while editing those two attribute values breaks matching with the service.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Serializable(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="Gruppe", [Namespace]:="Datas.Gruppe")>  _
    Public Class Gruppe
        Inherits DataClass
        
        ''' <summary>
        ''' OptionalField matters only for the Serializable field-based formatters: a stream written
        ''' without this field still deserializes, and the field stays Nothing.
        ''' DataContractSerializer ignores it and works through the DataMember properties below.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BeschreibungField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BezeichnungField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Bezeichnung2Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NummerField As String
        
        ''' <summary>
        ''' Decimal fields that are never set hold 0, so a missing value and an actual zero look the
        ''' same to callers.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NummerAsNumberField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ObjectRecordVersionField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SequenzField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Sortierung_nachField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SqlSequenceField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StyleField As String
        
        ''' <summary>
        ''' Because DataMember sits on the property and not on the field, DataContractSerializer
        ''' reads through this getter and writes through this setter. A deserialized value therefore
        ''' also goes through the change check and the notification.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Beschreibung() As String
            Get
                Return Me.BeschreibungField
            End Get
            Set
                ' The test is reference identity, not string content. Assigning a different String
                ' instance with the same text counts as a change, stores the new instance and
                ' raises the notification. Assigning the same instance, or Nothing over Nothing,
                ' does neither.
                If (Object.ReferenceEquals(Me.BeschreibungField, value) <> true) Then
                    Me.BeschreibungField = value
                    ' The name is passed as a literal, so renaming the property without changing
                    ' this string makes listeners see a name that no longer exists.
                    Me.RaisePropertyChanged("Beschreibung")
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
        Public Property Bezeichnung2() As String
            Get
                Return Me.Bezeichnung2Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.Bezeichnung2Field, value) <> true) Then
                    Me.Bezeichnung2Field = value
                    Me.RaisePropertyChanged("Bezeichnung2")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Nummer() As String
            Get
                Return Me.NummerField
            End Get
            Set
                If (Object.ReferenceEquals(Me.NummerField, value) <> true) Then
                    Me.NummerField = value
                    Me.RaisePropertyChanged("Nummer")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The numeric counterpart to Nummer. Nothing here keeps the two in step; each is set and
        ''' notified on its own.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property NummerAsNumber() As Decimal
            Get
                Return Me.NummerAsNumberField
            End Get
            Set
                ' Decimal.Equals compares numeric value and ignores scale. With 1.0 stored,
                ' assigning 1.00 counts as equal, so the field keeps 1.0 and no notification is
                ' raised. Assigning 2 replaces it and raises the notification.
                If (Me.NummerAsNumberField.Equals(value) <> true) Then
                    Me.NummerAsNumberField = value
                    Me.RaisePropertyChanged("NummerAsNumber")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Stored and notified like any other Decimal member. Nothing on the client reads or
        ''' changes it apart from this property.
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
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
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
        ''' Like the other String members, this uses the reference test above, so callers comparing
        ''' values should not rely on the notification to tell them the text changed.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Sortierung_nach() As String
            Get
                Return Me.Sortierung_nachField
            End Get
            Set
                If (Object.ReferenceEquals(Me.Sortierung_nachField, value) <> true) Then
                    Me.Sortierung_nachField = value
                    Me.RaisePropertyChanged("Sortierung_nach")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Defaults to 0 until a value is assigned or deserialized, like the other Decimal members.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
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
        
        ''' <summary>
        ''' The last DataMember of Gruppe. DataContractSerializer orders members without an explicit
        ''' Order alphabetically, so the declaration order here does not set the element order.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Style() As String
            Get
                Return Me.StyleField
            End Get
            Set
                If (Object.ReferenceEquals(Me.StyleField, value) <> true) Then
                    Me.StyleField = value
                    Me.RaisePropertyChanged("Style")
                End If
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Has the same members and the same change-check rules as Gruppe, but a separate contract Name
    ''' and Namespace. The two types are not interchangeable on the wire, and a change to one has to
    ''' be repeated on the other by hand.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Serializable(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="Klasse", [Namespace]:="Datas.Klasse")>  _
    Public Class Klasse
        Inherits DataClass
        
        ''' <summary>
        ''' Like every field in this class, this is optional for the field-based formatters only and
        ''' starts as Nothing or 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BeschreibungField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BezeichnungField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Bezeichnung2Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NummerField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NummerAsNumberField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ObjectRecordVersionField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SequenzField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Sortierung_nachField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SqlSequenceField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StyleField As String
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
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
        Public Property Bezeichnung2() As String
            Get
                Return Me.Bezeichnung2Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.Bezeichnung2Field, value) <> true) Then
                    Me.Bezeichnung2Field = value
                    Me.RaisePropertyChanged("Bezeichnung2")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Nummer() As String
            Get
                Return Me.NummerField
            End Get
            Set
                If (Object.ReferenceEquals(Me.NummerField, value) <> true) Then
                    Me.NummerField = value
                    Me.RaisePropertyChanged("Nummer")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Uses value equality, so scale-only differences such as 5.0 against 5.00 are ignored here
        ''' just as in Gruppe.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property NummerAsNumber() As Decimal
            Get
                Return Me.NummerAsNumberField
            End Get
            Set
                If (Me.NummerAsNumberField.Equals(value) <> true) Then
                    Me.NummerAsNumberField = value
                    Me.RaisePropertyChanged("NummerAsNumber")
                End If
            End Set
        End Property
        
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
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Sortierung_nach() As String
            Get
                Return Me.Sortierung_nachField
            End Get
            Set
                If (Object.ReferenceEquals(Me.Sortierung_nachField, value) <> true) Then
                    Me.Sortierung_nachField = value
                    Me.RaisePropertyChanged("Sortierung_nach")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Style() As String
            Get
                Return Me.StyleField
            End Get
            Set
                If (Object.ReferenceEquals(Me.StyleField, value) <> true) Then
                    Me.StyleField = value
                    Me.RaisePropertyChanged("Style")
                End If
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Wrapped message for the GetUntergruppeItems operation. IsWrapped puts all body members
    ''' inside one element named by WrapperName, which the service matches against its operation.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetUntergruppeItems", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class GetUntergruppeItemsRequest
        
        ''' <summary>
        ''' Order fixes each element's position inside the wrapper. Renumbering or inserting members
        ''' changes the message layout the service expects.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public gruppeId As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=1)>  _
        Public aNummer As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=2)>  _
        Public aBezeichnung As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=3)>  _
        Public aFremdID As String
        
        ''' <summary>
        ''' An Integer, so when it is not set it goes out as 0 and not as an absent element.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=4)>  _
        Public aSprache_ID As Integer
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=5)>  _
        Public Benutzername_or_Kundennummer As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=6)>  _
        Public Passwort As String
        
        ''' <summary>
        ''' This and returnFehler appear in both the request and the response because the operation
        ''' treats them as ByRef. The client sends whatever value they hold, and the service's
        ''' values come back in the response.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=7)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=8)>  _
        Public returnFehler As String
        
        ''' <summary>
        ''' The parameterless constructor leaves every String as Nothing and every number as 0. The
        ''' flat client overloads use it and then fill each field one by one.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Copies each argument into the field of the same name with no checks, so Nothing strings
        ''' go out as they are.
        ''' </summary>
        Public Sub New(ByVal gruppeId As String, ByVal aNummer As String, ByVal aBezeichnung As String, ByVal aFremdID As String, ByVal aSprache_ID As Integer, ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal returnFehler As String)
            MyBase.New
            Me.gruppeId = gruppeId
            Me.aNummer = aNummer
            Me.aBezeichnung = aBezeichnung
            Me.aFremdID = aFremdID
            Me.aSprache_ID = aSprache_ID
            Me.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            Me.Passwort = Passwort
            Me.returnLogIn_Result = returnLogIn_Result
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' The response wrapper. The result list sits at Order 0, followed by the two values the flat
    ''' overload copies back into the caller's ByRef arguments.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetUntergruppeItemsResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class GetUntergruppeItemsResponse
        
        ''' <summary>
        ''' Holds whatever list the response body carried. The client hands it to the caller without
        ''' inspecting it.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public GetUntergruppeItemsResult As Global.System.Collections.Generic.List(Of Untergruppe)
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=1)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=2)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal GetUntergruppeItemsResult As Global.System.Collections.Generic.List(Of Untergruppe), ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal returnFehler As String)
            MyBase.New
            Me.GetUntergruppeItemsResult = GetUntergruppeItemsResult
            Me.returnLogIn_Result = returnLogIn_Result
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' Same layout as GetUntergruppeItemsRequest, with klasseId as the first element in place of
    ''' gruppeId.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetGruppeItems", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class GetGruppeItemsRequest
        
        ''' <summary>
        ''' Order 0, so it goes out before the filter members. Its position and namespace have to
        ''' match the service's parameter order.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public klasseId As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=1)>  _
        Public aNummer As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=2)>  _
        Public aBezeichnung As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=3)>  _
        Public aFremdID As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=4)>  _
        Public aSprache_ID As Integer
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=5)>  _
        Public Benutzername_or_Kundennummer As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=6)>  _
        Public Passwort As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=7)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=8)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal klasseId As String, ByVal aNummer As String, ByVal aBezeichnung As String, ByVal aFremdID As String, ByVal aSprache_ID As Integer, ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal returnFehler As String)
            MyBase.New
            Me.klasseId = klasseId
            Me.aNummer = aNummer
            Me.aBezeichnung = aBezeichnung
            Me.aFremdID = aFremdID
            Me.aSprache_ID = aSprache_ID
            Me.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            Me.Passwort = Passwort
            Me.returnLogIn_Result = returnLogIn_Result
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' Returns Gruppe records, whose contract namespace differs from that of the Klasse records in
    ''' GetKlasseItemsResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetGruppeItemsResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class GetGruppeItemsResponse
        
        ''' <summary>
        ''' A List of Gruppe, filled during deserialization by the Gruppe DataMember setters, which
        ''' also raise their change notifications.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public GetGruppeItemsResult As Global.System.Collections.Generic.List(Of Gruppe)
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=1)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=2)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal GetGruppeItemsResult As Global.System.Collections.Generic.List(Of Gruppe), ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal returnFehler As String)
            MyBase.New
            Me.GetGruppeItemsResult = GetGruppeItemsResult
            Me.returnLogIn_Result = returnLogIn_Result
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' The only list request without a parent id, so its Order values start at aNummer and run one
    ''' lower than in the Gruppe and Untergruppe requests.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetKlasseItems", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class GetKlasseItemsRequest
        
        ''' <summary>
        ''' Order 0 here but Order 1 in the other two list requests. Copying members between request
        ''' classes means keeping each class's own numbering.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public aNummer As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=1)>  _
        Public aBezeichnung As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=2)>  _
        Public aFremdID As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=3)>  _
        Public aSprache_ID As Integer
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=4)>  _
        Public Benutzername_or_Kundennummer As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=5)>  _
        Public Passwort As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=6)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=7)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal aNummer As String, ByVal aBezeichnung As String, ByVal aFremdID As String, ByVal aSprache_ID As Integer, ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal returnFehler As String)
            MyBase.New
            Me.aNummer = aNummer
            Me.aBezeichnung = aBezeichnung
            Me.aFremdID = aFremdID
            Me.aSprache_ID = aSprache_ID
            Me.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            Me.Passwort = Passwort
            Me.returnLogIn_Result = returnLogIn_Result
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' Carries the list of Klasse records, then the ByRef pair, in the same positions as the other
    ''' response wrappers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetKlasseItemsResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class GetKlasseItemsResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public GetKlasseItemsResult As Global.System.Collections.Generic.List(Of Klasse)
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=1)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=2)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal GetKlasseItemsResult As Global.System.Collections.Generic.List(Of Klasse), ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal returnFehler As String)
            MyBase.New
            Me.GetKlasseItemsResult = GetKlasseItemsResult
            Me.returnLogIn_Result = returnLogIn_Result
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' The widest request. It takes a parent reference with a type id, three search strings,
    ''' language and ordering lists, a produktartCode, and then the same credential and ByRef
    ''' members as the other requests, through Order 11.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetProduktItems", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class GetProduktItemsRequest
        
        ''' <summary>
        ''' Paired with parentObjectTypeId. The client sends both as given and does not check that
        ''' they belong together.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public parentId As String
        
        ''' <summary>
        ''' An Integer, so an unset value is sent as 0.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=1)>  _
        Public parentObjectTypeId As Integer
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=2)>  _
        Public searchstringNummer As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=3)>  _
        Public searchstringBezeichnung As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=4)>  _
        Public searchstringFremdId As String
        
        ''' <summary>
        ''' Serialized as a sequence of string elements in list order. Nothing sends no element
        ''' content, while an empty list sends an empty sequence.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=5)>  _
        Public languageCodes As Global.System.Collections.Generic.List(Of String)
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=6)>  _
        Public produktartCode As String
        
        ''' <summary>
        ''' Also sent in list order. Any meaning of that order is decided by the service, not by
        ''' this client.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=7)>  _
        Public orderByFieldnamesArray As Global.System.Collections.Generic.List(Of String)
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=8)>  _
        Public Benutzername_or_Kundennummer As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=9)>  _
        Public Passwort As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=10)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=11)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal parentId As String, ByVal parentObjectTypeId As Integer, ByVal searchstringNummer As String, ByVal searchstringBezeichnung As String, ByVal searchstringFremdId As String, ByVal languageCodes As Global.System.Collections.Generic.List(Of String), ByVal produktartCode As String, ByVal orderByFieldnamesArray As Global.System.Collections.Generic.List(Of String), ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal returnFehler As String)
            MyBase.New
            Me.parentId = parentId
            Me.parentObjectTypeId = parentObjectTypeId
            Me.searchstringNummer = searchstringNummer
            Me.searchstringBezeichnung = searchstringBezeichnung
            Me.searchstringFremdId = searchstringFremdId
            Me.languageCodes = languageCodes
            Me.produktartCode = produktartCode
            Me.orderByFieldnamesArray = orderByFieldnamesArray
            Me.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            Me.Passwort = Passwort
            Me.returnLogIn_Result = returnLogIn_Result
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' Returns Produkt records plus the ByRef pair, in the same shape as the other response
    ''' wrappers.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetProduktItemsResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class GetProduktItemsResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public GetProduktItemsResult As Global.System.Collections.Generic.List(Of Produkt)
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=1)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=2)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal GetProduktItemsResult As Global.System.Collections.Generic.List(Of Produkt), ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal returnFehler As String)
            MyBase.New
            Me.GetProduktItemsResult = GetProduktItemsResult
            Me.returnLogIn_Result = returnLogIn_Result
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' Proxy for the Isr2Sortiment contract. Each operation is offered as a request-object method
    ''' that forwards straight to the ClientBase Channel, as a flat overload that wraps that method,
    ''' and as an Async variant that takes the request object only.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class Isr2SortimentClient
        Inherits System.ServiceModel.ClientBase(Of Isr2Sortiment)
        Implements Isr2Sortiment
        
        ''' <summary>
        ''' Uses the single client endpoint configured for Isr2Sortiment in the application
        ''' configuration. Per ClientBase, this fails when no such endpoint exists or when more than
        ''' one does.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Picks a named endpoint from configuration, which is needed when several endpoints for
        ''' the contract are configured.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Uses the named configuration but replaces its address with the given string.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Same as the overload above, but takes a ready EndpointAddress instead of a string.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Builds the client with no configuration at all. The caller supplies both the binding and
        ''' the address.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' A parameterless call that returns the Date sent back by the service. It needs no
        ''' credentials, so it can test the connection before the list calls.
        ''' </summary>
        Public Function ECHO() As Date Implements Isr2Sortiment.ECHO
            Return MyBase.Channel.ECHO
        End Function
        
        ''' <summary>
        ''' Task-based form of ECHO. It returns the channel's task, so faults surface when the task
        ''' is awaited.
        ''' </summary>
        Public Function ECHOAsync() As System.Threading.Tasks.Task(Of Date) Implements Isr2Sortiment.ECHOAsync
            Return MyBase.Channel.ECHOAsync
        End Function
        
        ''' <summary>
        ''' Hidden from the basic member list of code editors so that callers see the flat overload
        ''' first. It sends the given request object unchanged.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function GetUntergruppeItems(ByVal request As GetUntergruppeItemsRequest) As GetUntergruppeItemsResponse Implements Isr2Sortiment.GetUntergruppeItems
            Return MyBase.Channel.GetUntergruppeItems(request)
        End Function
        
        ''' <summary>
        ''' Lets callers skip building a request object. Its returnLogIn_Result and returnFehler
        ''' arguments are both sent to the service and overwritten with the service's answer.
        ''' </summary>
        Public Function GetUntergruppeItems(ByVal gruppeId As String, ByVal aNummer As String, ByVal aBezeichnung As String, ByVal aFremdID As String, ByVal aSprache_ID As Integer, ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByRef returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByRef returnFehler As String) As Global.System.Collections.Generic.List(Of Untergruppe)
            Dim inValue As GetUntergruppeItemsRequest = New GetUntergruppeItemsRequest()
            inValue.gruppeId = gruppeId
            inValue.aNummer = aNummer
            inValue.aBezeichnung = aBezeichnung
            inValue.aFremdID = aFremdID
            inValue.aSprache_ID = aSprache_ID
            inValue.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            inValue.Passwort = Passwort
            ' The caller's current ByRef values go out in the request, so stale values from an
            ' earlier call are sent along unless the caller resets them.
            inValue.returnLogIn_Result = returnLogIn_Result
            inValue.returnFehler = returnFehler
            ' The cast makes the call go through the interface mapping to the request-object
            ' method above, and so through the channel.
            Dim retVal As GetUntergruppeItemsResponse = CType(Me,Isr2Sortiment).GetUntergruppeItems(inValue)
            ' Runs only after a successful call. If the call throws, the caller's ByRef arguments
            ' keep the values they had before the call.
            returnLogIn_Result = retVal.returnLogIn_Result
            returnFehler = retVal.returnFehler
            ' Returns the response list as received, with no check for Nothing.
            Return retVal.GetUntergruppeItemsResult
        End Function
        
        ''' <summary>
        ''' No flat async overload exists for this operation, because ByRef arguments cannot be used
        ''' across a Task. Async callers read returnLogIn_Result and returnFehler from the response
        ''' object.
        ''' </summary>
        Public Function GetUntergruppeItemsAsync(ByVal request As GetUntergruppeItemsRequest) As System.Threading.Tasks.Task(Of GetUntergruppeItemsResponse) Implements Isr2Sortiment.GetUntergruppeItemsAsync
            Return MyBase.Channel.GetUntergruppeItemsAsync(request)
        End Function
        
        ''' <summary>
        ''' Forwards the request unchanged to the channel. Like the other request-object methods, it
        ''' is hidden from the basic member list.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function GetGruppeItems(ByVal request As GetGruppeItemsRequest) As GetGruppeItemsResponse Implements Isr2Sortiment.GetGruppeItems
            Return MyBase.Channel.GetGruppeItems(request)
        End Function
        
        ''' <summary>
        ''' Same pattern as the flat GetUntergruppeItems, with klasseId as the first argument, and
        ''' it returns Gruppe records.
        ''' </summary>
        Public Function GetGruppeItems(ByVal klasseId As String, ByVal aNummer As String, ByVal aBezeichnung As String, ByVal aFremdID As String, ByVal aSprache_ID As Integer, ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByRef returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByRef returnFehler As String) As Global.System.Collections.Generic.List(Of Gruppe)
            Dim inValue As GetGruppeItemsRequest = New GetGruppeItemsRequest()
            inValue.klasseId = klasseId
            inValue.aNummer = aNummer
            inValue.aBezeichnung = aBezeichnung
            inValue.aFremdID = aFremdID
            inValue.aSprache_ID = aSprache_ID
            inValue.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            inValue.Passwort = Passwort
            inValue.returnLogIn_Result = returnLogIn_Result
            inValue.returnFehler = returnFehler
            ' If the channel faults, the exception leaves this method before the two ByRef
            ' arguments below are updated.
            Dim retVal As GetGruppeItemsResponse = CType(Me,Isr2Sortiment).GetGruppeItems(inValue)
            returnLogIn_Result = retVal.returnLogIn_Result
            returnFehler = retVal.returnFehler
            Return retVal.GetGruppeItemsResult
        End Function
        
        ''' <summary>
        ''' Async callers get the whole GetGruppeItemsResponse and must read the login result and
        ''' error text from it themselves.
        ''' </summary>
        Public Function GetGruppeItemsAsync(ByVal request As GetGruppeItemsRequest) As System.Threading.Tasks.Task(Of GetGruppeItemsResponse) Implements Isr2Sortiment.GetGruppeItemsAsync
            Return MyBase.Channel.GetGruppeItemsAsync(request)
        End Function
        
        ''' <summary>
        ''' Sends the request object unchanged and returns the raw response wrapper.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function GetKlasseItems(ByVal request As GetKlasseItemsRequest) As GetKlasseItemsResponse Implements Isr2Sortiment.GetKlasseItems
            Return MyBase.Channel.GetKlasseItems(request)
        End Function
        
        ''' <summary>
        ''' Takes no parent id. It otherwise follows the same copy-in, call, copy-back order as the
        ''' other flat overloads.
        ''' </summary>
        Public Function GetKlasseItems(ByVal aNummer As String, ByVal aBezeichnung As String, ByVal aFremdID As String, ByVal aSprache_ID As Integer, ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByRef returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByRef returnFehler As String) As Global.System.Collections.Generic.List(Of Klasse)
            Dim inValue As GetKlasseItemsRequest = New GetKlasseItemsRequest()
            inValue.aNummer = aNummer
            inValue.aBezeichnung = aBezeichnung
            inValue.aFremdID = aFremdID
            inValue.aSprache_ID = aSprache_ID
            inValue.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            inValue.Passwort = Passwort
            inValue.returnLogIn_Result = returnLogIn_Result
            inValue.returnFehler = returnFehler
            ' Everything the caller passed is already in inValue at this point, including the
            ' ByRef pair as it was on entry.
            Dim retVal As GetKlasseItemsResponse = CType(Me,Isr2Sortiment).GetKlasseItems(inValue)
            returnLogIn_Result = retVal.returnLogIn_Result
            returnFehler = retVal.returnFehler
            Return retVal.GetKlasseItemsResult
        End Function
        
        ''' <summary>
        ''' The channel's task is returned directly, with nothing run after it completes.
        ''' </summary>
        Public Function GetKlasseItemsAsync(ByVal request As GetKlasseItemsRequest) As System.Threading.Tasks.Task(Of GetKlasseItemsResponse) Implements Isr2Sortiment.GetKlasseItemsAsync
            Return MyBase.Channel.GetKlasseItemsAsync(request)
        End Function
        
        ''' <summary>
        ''' Exposes the full request object, for callers who want to reuse or inspect it.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function GetProduktItems(ByVal request As GetProduktItemsRequest) As GetProduktItemsResponse Implements Isr2Sortiment.GetProduktItems
            Return MyBase.Channel.GetProduktItems(request)
        End Function
        
        ''' <summary>
        ''' Flat form of GetProduktItems. The two lists are placed into the request as the same List
        ''' objects the caller passed in, so changing them before the call returns affects what is
        ''' sent.
        ''' </summary>
        Public Function GetProduktItems(ByVal parentId As String, ByVal parentObjectTypeId As Integer, ByVal searchstringNummer As String, ByVal searchstringBezeichnung As String, ByVal searchstringFremdId As String, ByVal languageCodes As Global.System.Collections.Generic.List(Of String), ByVal produktartCode As String, ByVal orderByFieldnamesArray As Global.System.Collections.Generic.List(Of String), ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByRef returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByRef returnFehler As String) As Global.System.Collections.Generic.List(Of Produkt)
            Dim inValue As GetProduktItemsRequest = New GetProduktItemsRequest()
            inValue.parentId = parentId
            inValue.parentObjectTypeId = parentObjectTypeId
            inValue.searchstringNummer = searchstringNummer
            inValue.searchstringBezeichnung = searchstringBezeichnung
            inValue.searchstringFremdId = searchstringFremdId
            ' Assigned by reference with no Nothing check. Whatever the caller supplied, including
            ' Nothing, goes out as it is.
            inValue.languageCodes = languageCodes
            inValue.produktartCode = produktartCode
            inValue.orderByFieldnamesArray = orderByFieldnamesArray
            inValue.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            inValue.Passwort = Passwort
            inValue.returnLogIn_Result = returnLogIn_Result
            inValue.returnFehler = returnFehler
            ' A synchronous call through the interface. It blocks until the service answers or the
            ' binding's timeout raises an exception.
            Dim retVal As GetProduktItemsResponse = CType(Me,Isr2Sortiment).GetProduktItems(inValue)
            returnLogIn_Result = retVal.returnLogIn_Result
            returnFehler = retVal.returnFehler
            Return retVal.GetProduktItemsResult
        End Function
        
        ''' <summary>
        ''' The last operation on the proxy. Like the other Async methods, it takes only the request
        ''' object and returns the complete response wrapper.
        ''' </summary>
        Public Function GetProduktItemsAsync(ByVal request As GetProduktItemsRequest) As System.Threading.Tasks.Task(Of GetProduktItemsResponse) Implements Isr2Sortiment.GetProduktItemsAsync
            Return MyBase.Channel.GetProduktItemsAsync(request)
        End Function
    End Class
End Namespace
