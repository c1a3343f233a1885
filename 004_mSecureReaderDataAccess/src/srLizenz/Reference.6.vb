' Defines the wrapped SOAP message contracts that a System.ServiceModel client sends and receives
' for four license operations: UseLizenzNummer, UseLizenzNummerSimple, GetLizenzDateiAdm,
' GetLizenzDatei and GetLizenzDateiByCredKey. Each operation has a Request class and a Response
' class, and the client serializes one into the message body and deserializes the other from the
' reply. Fields such as returnLogIn_Result, aBenutzer_ID, returnFilename and returnFehler appear
' in both classes of a pair, so their values go out with the request and come back in the
' response. The classes hold no shared state and need no call order beyond building a request
' before the reply arrives.
Option Strict Off
Option Explicit On

Imports System
Imports System.Diagnostics
Imports System.ServiceModel
Imports System.Xml.Serialization

Namespace srLizenz

    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over these members, and GeneratedCode tags the
    ''' class as tool output for analysis tools. IsWrapped True puts all body members inside one
    ''' UseLizenzNummer element in the tempuri.org namespace, so the wrapper name and namespace must
    ''' match what the service expects, or the body is not matched to this class.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="UseLizenzNummer", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class UseLizenzNummerRequest
        
        ''' <summary>
        ''' Order sets each member's position inside the wrapper element, from 0 to 10 here.
        ''' Reordering or renumbering changes the element sequence on the wire, so it must stay in
        ''' step with the service's contract.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Benutzername_or_Kundennummer As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=1)>  _
        Public Passwort As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=2)>  _
        Public Device_ID As String
        
        ''' <summary>
        ''' A Short holds values from -32768 to 32767. An instance built with the parameterless
        ''' constructor sends 0 here unless the caller sets it.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=3)>  _
        Public uiLanguageId As Short
        
        ''' <summary>
        ''' This value is sent with the request and comes back in UseLizenzNummerResponse under the
        ''' same name. The caller reads the service's value from the response object, not from this
        ''' field.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=4)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=5)>  _
        Public aBenutzer_ID As String
        
        ''' <summary>
        ''' aLizenz_Nummer appears only in the request. UseLizenzNummerResponse has no member for
        ''' it, so nothing comes back for it in the reply.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=6)>  _
        Public aLizenz_Nummer As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=7)>  _
        Public returnLizenz_Nummer_Registrierung As clsEnumeratorseLizenz_Client_Registration_Result
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=8)>  _
        Public returnMessage As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=9)>  _
        Public returnFilename As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=10)>  _
        Public returnFehler As String
        
        ''' <summary>
        ''' The parameterless constructor leaves every field at its default: Nothing for the strings
        ''' and the enumerator-typed fields keep their type's default. This lets a caller create the
        ''' message empty and set only the fields it needs.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The parameters are in the same order as the Order values on the fields, 0 through 10, so
        ''' a positional call lines up with the wire layout.
        ''' </summary>
        Public Sub New(ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByVal Device_ID As String, ByVal uiLanguageId As Short, ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal aBenutzer_ID As String, ByVal aLizenz_Nummer As String, ByVal returnLizenz_Nummer_Registrierung As clsEnumeratorseLizenz_Client_Registration_Result, ByVal returnMessage As String, ByVal returnFilename As String, ByVal returnFehler As String)
            MyBase.New
            ' The parameters have the same names as the fields, so Me is required. A bare
            ' assignment would assign the parameter to itself and leave the field unset.
            Me.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            Me.Passwort = Passwort
            Me.Device_ID = Device_ID
            Me.uiLanguageId = uiLanguageId
            Me.returnLogIn_Result = returnLogIn_Result
            Me.aBenutzer_ID = aBenutzer_ID
            Me.aLizenz_Nummer = aLizenz_Nummer
            Me.returnLizenz_Nummer_Registrierung = returnLizenz_Nummer_Registrierung
            Me.returnMessage = returnMessage
            Me.returnFilename = returnFilename
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' This is the reply wrapper for UseLizenzNummer, named with the Response suffix in the same
    ''' namespace. It has 7 body members, numbered 0 to 6. The request-only inputs (credentials,
    ''' Device_ID, uiLanguageId, aLizenz_Nummer) have no counterpart here.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="UseLizenzNummerResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class UseLizenzNummerResponse
        
        ''' <summary>
        ''' The operation's main result is a byte array at Order 0, ahead of the echoed fields. A
        ''' reply that leaves this element out deserializes as Nothing, so callers should check for
        ''' that before reading its length.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public UseLizenzNummerResult() As Byte
        
        ''' <summary>
        ''' This and the following members carry the service's values for the fields that were also
        ''' sent in UseLizenzNummerRequest. Their Order values are renumbered from 1, so they differ
        ''' from their positions in the request.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=1)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=2)>  _
        Public aBenutzer_ID As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=3)>  _
        Public returnLizenz_Nummer_Registrierung As clsEnumeratorseLizenz_Client_Registration_Result
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=4)>  _
        Public returnMessage As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=5)>  _
        Public returnFilename As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=6)>  _
        Public returnFehler As String
        
        ''' <summary>
        ''' Creates an empty response with the result array set to Nothing and the other fields at
        ''' their defaults.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The parameter order follows the Order values 0 to 6, with the byte-array result first.
        ''' </summary>
        Public Sub New(ByVal UseLizenzNummerResult() As Byte, ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal aBenutzer_ID As String, ByVal returnLizenz_Nummer_Registrierung As clsEnumeratorseLizenz_Client_Registration_Result, ByVal returnMessage As String, ByVal returnFilename As String, ByVal returnFehler As String)
            MyBase.New
            ' The array reference is stored as given, not copied. Later changes to the caller's
            ' array are visible through this field.
            Me.UseLizenzNummerResult = UseLizenzNummerResult
            Me.returnLogIn_Result = returnLogIn_Result
            Me.aBenutzer_ID = aBenutzer_ID
            Me.returnLizenz_Nummer_Registrierung = returnLizenz_Nummer_Registrierung
            Me.returnMessage = returnMessage
            Me.returnFilename = returnFilename
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' This wrapper has the same 11 body members, names and Order values as UseLizenzNummerRequest
    ''' and differs only in its WrapperName. The operation is selected by the wrapper element, not
    ''' by the field layout.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="UseLizenzNummerSimple", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class UseLizenzNummerSimpleRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Benutzername_or_Kundennummer As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=1)>  _
        Public Passwort As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=2)>  _
        Public Device_ID As String
        
        ''' <summary>
        ''' As in UseLizenzNummerRequest, this Short defaults to 0 when the parameterless
        ''' constructor is used.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=3)>  _
        Public uiLanguageId As Short
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=4)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=5)>  _
        Public aBenutzer_ID As String
        
        ''' <summary>
        ''' The license number is sent only in this request. UseLizenzNummerSimpleResponse has no
        ''' member for it.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=6)>  _
        Public aLizenz_Nummer As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=7)>  _
        Public returnLizenz_Nummer_Registrierung As clsEnumeratorseLizenz_Client_Registration_Result
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=8)>  _
        Public returnMessage As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=9)>  _
        Public returnFilename As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=10)>  _
        Public returnFehler As String
        
        ''' <summary>
        ''' Leaves all 11 fields at their defaults so the caller can fill them one by one.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Assigns each argument to the field of the same name through Me, in the same order as the
        ''' wire layout, 0 to 10.
        ''' </summary>
        Public Sub New(ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByVal Device_ID As String, ByVal uiLanguageId As Short, ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal aBenutzer_ID As String, ByVal aLizenz_Nummer As String, ByVal returnLizenz_Nummer_Registrierung As clsEnumeratorseLizenz_Client_Registration_Result, ByVal returnMessage As String, ByVal returnFilename As String, ByVal returnFehler As String)
            MyBase.New
            Me.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            Me.Passwort = Passwort
            Me.Device_ID = Device_ID
            Me.uiLanguageId = uiLanguageId
            Me.returnLogIn_Result = returnLogIn_Result
            Me.aBenutzer_ID = aBenutzer_ID
            Me.aLizenz_Nummer = aLizenz_Nummer
            Me.returnLizenz_Nummer_Registrierung = returnLizenz_Nummer_Registrierung
            Me.returnMessage = returnMessage
            Me.returnFilename = returnFilename
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' This is the reply wrapper for UseLizenzNummerSimple. It matches UseLizenzNummerResponse in
    ''' member names, Order values and count, but its Order 0 result is a Boolean instead of a byte
    ''' array.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="UseLizenzNummerSimpleResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class UseLizenzNummerSimpleResponse
        
        ''' <summary>
        ''' A Boolean element can't be Nothing. If this member is missing from the reply, it is
        ''' False, the same as an explicit false result, so the two cases can't be told apart from
        ''' this field alone.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public UseLizenzNummerSimpleResult As Boolean
        
        ''' <summary>
        ''' The returned login result and the other fields below are the service's values for the
        ''' fields that UseLizenzNummerSimpleRequest also carried.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=1)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=2)>  _
        Public aBenutzer_ID As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=3)>  _
        Public returnLizenz_Nummer_Registrierung As clsEnumeratorseLizenz_Client_Registration_Result
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=4)>  _
        Public returnMessage As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=5)>  _
        Public returnFilename As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=6)>  _
        Public returnFehler As String
        
        ''' <summary>
        ''' With the parameterless constructor, UseLizenzNummerSimpleResult starts as False and the
        ''' strings start as Nothing.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The Boolean result is the first parameter, matching its Order 0 position.
        ''' </summary>
        Public Sub New(ByVal UseLizenzNummerSimpleResult As Boolean, ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal aBenutzer_ID As String, ByVal returnLizenz_Nummer_Registrierung As clsEnumeratorseLizenz_Client_Registration_Result, ByVal returnMessage As String, ByVal returnFilename As String, ByVal returnFehler As String)
            MyBase.New
            ' Me is needed on each of these lines because every parameter shadows the field with
            ' the same name.
            Me.UseLizenzNummerSimpleResult = UseLizenzNummerSimpleResult
            Me.returnLogIn_Result = returnLogIn_Result
            Me.aBenutzer_ID = aBenutzer_ID
            Me.returnLizenz_Nummer_Registrierung = returnLizenz_Nummer_Registrierung
            Me.returnMessage = returnMessage
            Me.returnFilename = returnFilename
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' This request carries 6 body members and, unlike GetLizenzDateiRequest, has no Device_ID.
    ''' Apart from that, its element order matches GetLizenzDateiRequest.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetLizenzDateiAdm", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class GetLizenzDateiAdmRequest
        
        ''' <summary>
        ''' The name and password are sent only in the request. GetLizenzDateiAdmResponse has no
        ''' members for them, so no credentials come back in the reply.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Benutzername_or_Kundennummer As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=1)>  _
        Public Passwort As String
        
        ''' <summary>
        ''' With no Device_ID in this contract, the login result moves up to Order 2. A fourth
        ''' member would shift every position after it.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=2)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=3)>  _
        Public aBenutzer_ID As String
        
        ''' <summary>
        ''' The filename and error fields are sent in the request as well, and the service's values
        ''' come back at Order 3 and 4 in GetLizenzDateiAdmResponse.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=4)>  _
        Public returnFilename As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=5)>  _
        Public returnFehler As String
        
        ''' <summary>
        ''' Creates an empty request with every field at its default.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The six parameters follow the Order values 0 to 5 of this contract.
        ''' </summary>
        Public Sub New(ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal aBenutzer_ID As String, ByVal returnFilename As String, ByVal returnFehler As String)
            MyBase.New
            Me.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            Me.Passwort = Passwort
            Me.returnLogIn_Result = returnLogIn_Result
            Me.aBenutzer_ID = aBenutzer_ID
            Me.returnFilename = returnFilename
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' This is the reply wrapper for GetLizenzDateiAdm. It has 5 body members: the byte-array
    ''' result and the four fields shared with the request.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetLizenzDateiAdmResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class GetLizenzDateiAdmResponse
        
        ''' <summary>
        ''' The result array comes first at Order 0. It is Nothing if the reply has no such element.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public GetLizenzDateiAdmResult() As Byte
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=1)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=2)>  _
        Public aBenutzer_ID As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=3)>  _
        Public returnFilename As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=4)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The byte array is stored by reference. The other four arguments are assigned to their
        ''' fields of the same name.
        ''' </summary>
        Public Sub New(ByVal GetLizenzDateiAdmResult() As Byte, ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal aBenutzer_ID As String, ByVal returnFilename As String, ByVal returnFehler As String)
            MyBase.New
            Me.GetLizenzDateiAdmResult = GetLizenzDateiAdmResult
            Me.returnLogIn_Result = returnLogIn_Result
            Me.aBenutzer_ID = aBenutzer_ID
            Me.returnFilename = returnFilename
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' This request matches GetLizenzDateiAdmRequest, plus Device_ID at Order 2. Every later member
    ''' therefore sits one position higher: the login result at 3, aBenutzer_ID at 4, and so on up
    ''' to 6.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetLizenzDatei", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class GetLizenzDateiRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public Benutzername_or_Kundennummer As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=1)>  _
        Public Passwort As String
        
        ''' <summary>
        ''' Device_ID is sent only in the request. GetLizenzDateiResponse has no counterpart for it.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=2)>  _
        Public Device_ID As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=3)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=4)>  _
        Public aBenutzer_ID As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=5)>  _
        Public returnFilename As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=6)>  _
        Public returnFehler As String
        
        ''' <summary>
        ''' Leaves the seven fields at their defaults: Nothing for the strings.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The parameter order follows Order 0 to 6, with Device_ID third, so callers moving from
        ''' the Adm variant must add an argument in that position.
        ''' </summary>
        Public Sub New(ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByVal Device_ID As String, ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal aBenutzer_ID As String, ByVal returnFilename As String, ByVal returnFehler As String)
            MyBase.New
            Me.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            Me.Passwort = Passwort
            Me.Device_ID = Device_ID
            Me.returnLogIn_Result = returnLogIn_Result
            Me.aBenutzer_ID = aBenutzer_ID
            Me.returnFilename = returnFilename
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' This is the reply wrapper for GetLizenzDatei. Its member layout is the same as
    ''' GetLizenzDateiAdmResponse, and only the wrapper name and the result field name differ.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetLizenzDateiResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class GetLizenzDateiResponse
        
        ''' <summary>
        ''' The result byte array comes first at Order 0, followed by the four fields that also went
        ''' out in GetLizenzDateiRequest.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public GetLizenzDateiResult() As Byte
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=1)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=2)>  _
        Public aBenutzer_ID As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=3)>  _
        Public returnFilename As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=4)>  _
        Public returnFehler As String
        
        ''' <summary>
        ''' Creates an empty response whose result array is Nothing.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the given array reference as it is and copies the four remaining values into
        ''' their fields of the same name.
        ''' </summary>
        Public Sub New(ByVal GetLizenzDateiResult() As Byte, ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal aBenutzer_ID As String, ByVal returnFilename As String, ByVal returnFehler As String)
            MyBase.New
            Me.GetLizenzDateiResult = GetLizenzDateiResult
            Me.returnLogIn_Result = returnLogIn_Result
            Me.aBenutzer_ID = aBenutzer_ID
            Me.returnFilename = returnFilename
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' This request replaces the name and password pair with a single CredKey at Order 0. The
    ''' remaining layout matches GetLizenzDateiRequest shifted down by one: Device_ID at 1 through
    ''' returnFehler at 5.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetLizenzDateiByCredKey", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class GetLizenzDateiByCredKeyRequest
        
        ''' <summary>
        ''' CredKey travels only in the request. The response has no member for it.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public CredKey As String
        
        ''' <summary>
        ''' Device_ID is at Order 1 here, not 2 as in GetLizenzDateiRequest, because there is only
        ''' one credential field ahead of it.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=1)>  _
        Public Device_ID As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=2)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=3)>  _
        Public aBenutzer_ID As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=4)>  _
        Public returnFilename As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=5)>  _
        Public returnFehler As String
        
        ''' <summary>
        ''' Leaves CredKey, Device_ID and the other fields at their defaults.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The six parameters follow the Order values 0 to 5, with CredKey first.
        ''' </summary>
        Public Sub New(ByVal CredKey As String, ByVal Device_ID As String, ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal aBenutzer_ID As String, ByVal returnFilename As String, ByVal returnFehler As String)
            MyBase.New
            Me.CredKey = CredKey
            Me.Device_ID = Device_ID
            Me.returnLogIn_Result = returnLogIn_Result
            Me.aBenutzer_ID = aBenutzer_ID
            Me.returnFilename = returnFilename
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' This is the reply wrapper for GetLizenzDateiByCredKey. It has the same five-member layout as
    ''' the other license-file responses, so code that reads one can read the others after renaming
    ''' the result field.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetLizenzDateiByCredKeyResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class GetLizenzDateiByCredKeyResponse
        
        ''' <summary>
        ''' The result array is at Order 0 and is Nothing if the reply has no such element.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=0)>  _
        Public GetLizenzDateiByCredKeyResult() As Byte
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=1)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=2)>  _
        Public aBenutzer_ID As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=3)>  _
        Public returnFilename As String
        
        <System.ServiceModel.MessageBodyMemberAttribute([Namespace]:="http://tempuri.org/", Order:=4)>  _
        Public returnFehler As String
        
        ''' <summary>
        ''' Creates an empty response with every field at its default.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The parameter order follows Order 0 to 4, with the byte-array result first.
        ''' </summary>
        Public Sub New(ByVal GetLizenzDateiByCredKeyResult() As Byte, ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal aBenutzer_ID As String, ByVal returnFilename As String, ByVal returnFehler As String)
            MyBase.New
            ' The array is stored by reference, not copied, so the caller and this object share
            ' one buffer.
            Me.GetLizenzDateiByCredKeyResult = GetLizenzDateiByCredKeyResult
            Me.returnLogIn_Result = returnLogIn_Result
            Me.aBenutzer_ID = aBenutzer_ID
            Me.returnFilename = returnFilename
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
End Namespace
