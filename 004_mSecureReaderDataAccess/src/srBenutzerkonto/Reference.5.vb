' Client side of a SOAP service for user accounts and their registered devices. Each operation can
' be called in three ways: with a request object, with a flat list of parameters, or
' asynchronously. The flat overloads build a fresh request object from their arguments, including
' the current values of their ByRef arguments. They send it through the interface member that the
' request-object overload implements, then copy the response fields back into the ByRef arguments
' before returning the main result. The request-object overloads and the Async variants only hand
' the request to the channel held by ClientBase, so network traffic, serialization and error
' reporting all happen there. CheckEmailExistsResponse sets the wire shape of one reply: a wrapped
' element whose body holds the Boolean result before the message text.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Xml.Serialization
Imports System.ServiceModel

Namespace srBenutzerkonto
    
    ''' <summary>
    ''' Reply message for CheckEmailExists. IsWrapped=True means both body members travel inside one
    ''' wrapper element with the given name and namespace. The name, namespace and Order values here
    ''' must match what the service sends, or the fields are not filled. DebuggerStepThrough makes
    ''' the debugger step over the members of this class instead of into them.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="CheckEmailExistsResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class CheckEmailExistsResponse
        
        ''' <summary>
        ''' First body element (Order 0). It holds the Boolean answer that the flat CheckEmailExists
        ''' overload returns to its caller. Changing Order or Namespace changes which element of the
        ''' reply is read into this field.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public CheckEmailExistsResult As Boolean
        
        ''' <summary>
        ''' Second body element (Order 1). It holds text from the service, which the flat overload
        ''' copies into its ByRef returnMsg argument, replacing whatever the caller passed in.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public returnMsg As String
        
        ''' <summary>
        ''' Leaves CheckEmailExistsResult at False and returnMsg at Nothing, so an instance can be
        ''' created empty and filled field by field.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Sets both body members at once. The parameter names shadow the fields, which is why the
        ''' assignments need Me.
        ''' </summary>
        Public Sub New(ByVal CheckEmailExistsResult As Boolean, ByVal returnMsg As String)
            MyBase.New
            Me.CheckEmailExistsResult = CheckEmailExistsResult
            Me.returnMsg = returnMsg
        End Sub
    End Class
    
    ''' <summary>
    ''' Proxy for the Isr2Benutzerkonto contract. ClientBase owns the channel reached through
    ''' MyBase.Channel, and every method here ends in a call on it, so one instance shares one
    ''' channel across all its calls. Once that channel faults it cannot be used again, and a new
    ''' client has to be created. When finished, Close releases the connection, or Abort does so if
    ''' Close fails. Each operation appears as an interface implementation taking a request object,
    ''' a flat overload that wraps it, and an Async form.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class Isr2BenutzerkontoClient
        Inherits System.ServiceModel.ClientBase(Of mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto)
        Implements mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto
        
        ''' <summary>
        ''' Takes the endpoint for this contract from the application configuration. Construction
        ''' fails if the configuration does not let ClientBase pick exactly one endpoint.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Uses the configured endpoint with this name, taking both binding and address from
        ''' configuration.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        ''' <summary>
        ''' Uses the named endpoint's binding and settings but sends to remoteAddress instead of the
        ''' configured address. For example, the same binding can be pointed at another server
        ''' without editing configuration.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Same as the string overload, except the address is given as an EndpointAddress, which
        ''' can also carry identity and headers.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Builds the endpoint entirely in code from binding and remoteAddress, so no configuration
        ''' entry is needed.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Returns the Date the service sends back for ECHO. With no arguments and no out-values,
        ''' this is the shortest round trip this client can make. A failure anywhere on the way is
        ''' thrown by the channel rather than returned.
        ''' </summary>
        Public Function ECHO() As Date Implements mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto.ECHO
            ' ClientBase opens the channel automatically on this first use if Open was not called
            ' beforehand.
            Return MyBase.Channel.ECHO
        End Function
        
        ''' <summary>
        ''' Starts the same call without blocking. The returned Task completes with the Date or
        ''' faults with the channel's exception.
        ''' </summary>
        Public Function ECHOAsync() As System.Threading.Tasks.Task(Of Date) Implements mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto.ECHOAsync
            Return MyBase.Channel.ECHOAsync
        End Function
        
        ''' <summary>
        ''' Interface implementation for NewBenutzerkonto that returns the full response.
        ''' EditorBrowsable Advanced hides this overload from default IntelliSense lists, so the
        ''' flat overload below is offered first, but it stays callable. Every later request-object
        ''' method follows this same pattern.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function NewBenutzerkonto(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.NewBenutzerkontoRequest) As mSecureReaderDataAccess.srBenutzerkonto.NewBenutzerkontoResponse Implements mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto.NewBenutzerkonto
            ' Forwards the caller's request object unchanged; no field is validated or defaulted
            ' here.
            Return MyBase.Channel.NewBenutzerkonto(request)
        End Function
        
        ''' <summary>
        ''' Flat form of NewBenutzerkonto. Every argument, including the three ByRef ones, is copied
        ''' into a new request. After the call, returnKundennummer, returnRegister_Device_ID_Result
        ''' and returnFehler are overwritten from the response, and NewBenutzerkontoResult is
        ''' returned. If the call throws, the ByRef variables keep the values the caller passed,
        ''' because the copy-back lines are never reached.
        ''' </summary>
        Public Function NewBenutzerkonto(ByVal Emailadresse As String, ByVal Passwort As String, ByVal Device_ID As String, ByVal Anrede_Code As String, ByVal Berufstitel_Code As String, ByVal Name As String, ByVal Vorname As String, ByVal Firma As String, ByVal Firma1 As String, ByVal Strasse As String, ByVal Hausnummer As String, ByVal Postfach As String, ByVal PLZ As String, ByVal Ort As String, ByVal Land_Code As String, ByVal Telefon As String, ByVal Telefon_Direkt As String, ByVal Telefon_Mobil As String, ByVal Telefon_Privat As String, ByVal Zusatz As String, ByVal Fax As String, ByVal Sprach_Code As String, ByVal optionalKundennummer As String, ByVal Client_Anwendung_Name As String, ByVal sendWelcomeEmail As Boolean, ByRef returnKundennummer As String, ByRef returnRegister_Device_ID_Result As mSecureReaderDataAccess.srBenutzerkonto.clsEnumeratorseDevice_ID_Registration_Result, ByRef returnFehler As String) As mSecureReaderDataAccess.srBenutzerkonto.clsEnumeratorseSecureReaderRegisterResult
            ' A new request object per call, so nothing from an earlier call can carry over into
            ' this one.
            Dim inValue As mSecureReaderDataAccess.srBenutzerkonto.NewBenutzerkontoRequest = New mSecureReaderDataAccess.srBenutzerkonto.NewBenutzerkontoRequest()
            ' Field-by-field copy. A Nothing argument is stored as Nothing, and nothing is trimmed
            ' or checked on the client.
            inValue.Emailadresse = Emailadresse
            inValue.Passwort = Passwort
            inValue.Device_ID = Device_ID
            inValue.Anrede_Code = Anrede_Code
            inValue.Berufstitel_Code = Berufstitel_Code
            inValue.Name = Name
            inValue.Vorname = Vorname
            inValue.Firma = Firma
            inValue.Firma1 = Firma1
            inValue.Strasse = Strasse
            inValue.Hausnummer = Hausnummer
            inValue.Postfach = Postfach
            inValue.PLZ = PLZ
            inValue.Ort = Ort
            inValue.Land_Code = Land_Code
            inValue.Telefon = Telefon
            inValue.Telefon_Direkt = Telefon_Direkt
            inValue.Telefon_Mobil = Telefon_Mobil
            inValue.Telefon_Privat = Telefon_Privat
            inValue.Zusatz = Zusatz
            inValue.Fax = Fax
            inValue.Sprach_Code = Sprach_Code
            inValue.optionalKundennummer = optionalKundennummer
            inValue.Client_Anwendung_Name = Client_Anwendung_Name
            ' sendWelcomeEmail is the only Boolean input. Like every other field, it is sent
            ' exactly as given, with no client-side default.
            inValue.sendWelcomeEmail = sendWelcomeEmail
            ' The ByRef parameters also go out in the request with the caller's current values.
            ' The service's reply decides what they hold afterwards.
            inValue.returnKundennummer = returnKundennummer
            inValue.returnRegister_Device_ID_Result = returnRegister_Device_ID_Result
            inValue.returnFehler = returnFehler
            ' Calls through the interface, so the request reaches whichever method implements
            ' NewBenutzerkonto. Here that is the request-object overload above, which forwards it
            ' to the channel.
            Dim retVal As mSecureReaderDataAccess.srBenutzerkonto.NewBenutzerkontoResponse = CType(Me,mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto).NewBenutzerkonto(inValue)
            ' Copy-back happens only after a successful call. The order of these three assignments
            ' does not matter, because each reads a separate response field.
            returnKundennummer = retVal.returnKundennummer
            returnRegister_Device_ID_Result = retVal.returnRegister_Device_ID_Result
            returnFehler = retVal.returnFehler
            ' The main result is a registration outcome value, separate from the device
            ' registration value copied back just above.
            Return retVal.NewBenutzerkontoResult
        End Function
        
        ''' <summary>
        ''' The Async form takes only a request object, and there is no flat Async overload. Callers
        ''' read returnKundennummer and the other out-values from the fields of the awaited
        ''' response.
        ''' </summary>
        Public Function NewBenutzerkontoAsync(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.NewBenutzerkontoRequest) As System.Threading.Tasks.Task(Of mSecureReaderDataAccess.srBenutzerkonto.NewBenutzerkontoResponse) Implements mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto.NewBenutzerkontoAsync
            Return MyBase.Channel.NewBenutzerkontoAsync(request)
        End Function
        
        ''' <summary>
        ''' Request-object implementation of NewBenutzerkontoReturnSrl, forwarded to the channel
        ''' like the others.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function NewBenutzerkontoReturnSrl(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.NewBenutzerkontoReturnSrlRequest) As mSecureReaderDataAccess.srBenutzerkonto.NewBenutzerkontoReturnSrlResponse Implements mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto.NewBenutzerkontoReturnSrl
            Return MyBase.Channel.NewBenutzerkontoReturnSrl(request)
        End Function
        
        ''' <summary>
        ''' Flat form of NewBenutzerkontoReturnSrl. It takes the same inputs as NewBenutzerkonto but
        ''' returns a Byte() and has five ByRef values instead of three. The registration outcome
        ''' that NewBenutzerkonto returns directly arrives here as returnRegisterResult, and
        ''' returnSRL_Filename is added. The array's contents and length are whatever the response
        ''' holds.
        ''' </summary>
        Public Function NewBenutzerkontoReturnSrl(ByVal Emailadresse As String, ByVal Passwort As String, ByVal Device_ID As String, ByVal Anrede_Code As String, ByVal Berufstitel_Code As String, ByVal Name As String, ByVal Vorname As String, ByVal Firma As String, ByVal Firma1 As String, ByVal Strasse As String, ByVal Hausnummer As String, ByVal Postfach As String, ByVal PLZ As String, ByVal Ort As String, ByVal Land_Code As String, ByVal Telefon As String, ByVal Telefon_Direkt As String, ByVal Telefon_Mobil As String, ByVal Telefon_Privat As String, ByVal Zusatz As String, ByVal Fax As String, ByVal Sprach_Code As String, ByVal optionalKundennummer As String, ByVal Client_Anwendung_Name As String, ByVal sendWelcomeEmail As Boolean, ByRef returnKundennummer As String, ByRef returnRegisterResult As mSecureReaderDataAccess.srBenutzerkonto.clsEnumeratorseSecureReaderRegisterResult, ByRef returnRegister_Device_ID_Result As mSecureReaderDataAccess.srBenutzerkonto.clsEnumeratorseDevice_ID_Registration_Result, ByRef returnSRL_Filename As String, ByRef returnFehler As String) As Byte()
            ' A fresh request again. This request type has two more out fields than
            ' NewBenutzerkontoRequest: returnRegisterResult and returnSRL_Filename.
            Dim inValue As mSecureReaderDataAccess.srBenutzerkonto.NewBenutzerkontoReturnSrlRequest = New mSecureReaderDataAccess.srBenutzerkonto.NewBenutzerkontoReturnSrlRequest()
            inValue.Emailadresse = Emailadresse
            inValue.Passwort = Passwort
            inValue.Device_ID = Device_ID
            inValue.Anrede_Code = Anrede_Code
            inValue.Berufstitel_Code = Berufstitel_Code
            inValue.Name = Name
            inValue.Vorname = Vorname
            inValue.Firma = Firma
            inValue.Firma1 = Firma1
            inValue.Strasse = Strasse
            inValue.Hausnummer = Hausnummer
            inValue.Postfach = Postfach
            inValue.PLZ = PLZ
            inValue.Ort = Ort
            inValue.Land_Code = Land_Code
            inValue.Telefon = Telefon
            inValue.Telefon_Direkt = Telefon_Direkt
            inValue.Telefon_Mobil = Telefon_Mobil
            inValue.Telefon_Privat = Telefon_Privat
            inValue.Zusatz = Zusatz
            inValue.Fax = Fax
            inValue.Sprach_Code = Sprach_Code
            inValue.optionalKundennummer = optionalKundennummer
            inValue.Client_Anwendung_Name = Client_Anwendung_Name
            inValue.sendWelcomeEmail = sendWelcomeEmail
            ' All five ByRef values are sent with the caller's current contents before the call.
            inValue.returnKundennummer = returnKundennummer
            inValue.returnRegisterResult = returnRegisterResult
            inValue.returnRegister_Device_ID_Result = returnRegister_Device_ID_Result
            inValue.returnSRL_Filename = returnSRL_Filename
            inValue.returnFehler = returnFehler
            ' Goes through the interface, so the call lands on the request-object implementation
            ' and from there on the channel.
            Dim retVal As mSecureReaderDataAccess.srBenutzerkonto.NewBenutzerkontoReturnSrlResponse = CType(Me,mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto).NewBenutzerkontoReturnSrl(inValue)
            ' Five out-values are taken from the response. A thrown exception skips all of them,
            ' leaving the caller's variables untouched.
            returnKundennummer = retVal.returnKundennummer
            returnRegisterResult = retVal.returnRegisterResult
            returnRegister_Device_ID_Result = retVal.returnRegister_Device_ID_Result
            returnSRL_Filename = retVal.returnSRL_Filename
            returnFehler = retVal.returnFehler
            ' Returns the byte array from the response field. The caller receives its file name
            ' separately through returnSRL_Filename.
            Return retVal.NewBenutzerkontoReturnSrlResult
        End Function
        
        ''' <summary>
        ''' The Async variant returns the whole response, including the Byte() result and all
        ''' out-values as fields.
        ''' </summary>
        Public Function NewBenutzerkontoReturnSrlAsync(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.NewBenutzerkontoReturnSrlRequest) As System.Threading.Tasks.Task(Of mSecureReaderDataAccess.srBenutzerkonto.NewBenutzerkontoReturnSrlResponse) Implements mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto.NewBenutzerkontoReturnSrlAsync
            Return MyBase.Channel.NewBenutzerkontoReturnSrlAsync(request)
        End Function
        
        ''' <summary>
        ''' Request-object implementation of UpdateBenutzerkonto, passed straight to the channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function UpdateBenutzerkonto(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.UpdateBenutzerkontoRequest) As mSecureReaderDataAccess.srBenutzerkonto.UpdateBenutzerkontoResponse Implements mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto.UpdateBenutzerkonto
            Return MyBase.Channel.UpdateBenutzerkonto(request)
        End Function
        
        ''' <summary>
        ''' Flat form of UpdateBenutzerkonto. The request carries Benutzername_or_Kundennummer with
        ''' Passwort and Device_ID, then Passwort_NEW and the same address and contact fields that
        ''' NewBenutzerkonto sends. Kundennummer is its own field, distinct from the identifier.
        ''' Only returnFehler comes back by reference, and the registration outcome is the return
        ''' value.
        ''' </summary>
        Public Function UpdateBenutzerkonto(ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByVal Device_ID As String, ByVal Passwort_NEW As String, ByVal Emailadresse As String, ByVal Anrede_Code As String, ByVal Berufstitel_Code As String, ByVal Name As String, ByVal Vorname As String, ByVal Firma As String, ByVal Firma1 As String, ByVal Strasse As String, ByVal Hausnummer As String, ByVal Postfach As String, ByVal PLZ As String, ByVal Ort As String, ByVal Land_Code As String, ByVal Telefon As String, ByVal Telefon_Direkt As String, ByVal Telefon_Mobil As String, ByVal Telefon_Privat As String, ByVal Zusatz As String, ByVal Fax As String, ByVal Sprach_Code As String, ByVal Kundennummer As String, ByVal Client_Anwendung_Name As String, ByRef returnFehler As String) As mSecureReaderDataAccess.srBenutzerkonto.clsEnumeratorseSecureReaderRegisterResult
            ' Built fresh, with no field of a previous UpdateBenutzerkontoRequest reused.
            Dim inValue As mSecureReaderDataAccess.srBenutzerkonto.UpdateBenutzerkontoRequest = New mSecureReaderDataAccess.srBenutzerkonto.UpdateBenutzerkontoRequest()
            inValue.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            inValue.Passwort = Passwort
            inValue.Device_ID = Device_ID
            inValue.Passwort_NEW = Passwort_NEW
            inValue.Emailadresse = Emailadresse
            inValue.Anrede_Code = Anrede_Code
            inValue.Berufstitel_Code = Berufstitel_Code
            inValue.Name = Name
            inValue.Vorname = Vorname
            inValue.Firma = Firma
            inValue.Firma1 = Firma1
            inValue.Strasse = Strasse
            inValue.Hausnummer = Hausnummer
            inValue.Postfach = Postfach
            inValue.PLZ = PLZ
            inValue.Ort = Ort
            inValue.Land_Code = Land_Code
            inValue.Telefon = Telefon
            inValue.Telefon_Direkt = Telefon_Direkt
            inValue.Telefon_Mobil = Telefon_Mobil
            inValue.Telefon_Privat = Telefon_Privat
            inValue.Zusatz = Zusatz
            inValue.Fax = Fax
            inValue.Sprach_Code = Sprach_Code
            inValue.Kundennummer = Kundennummer
            inValue.Client_Anwendung_Name = Client_Anwendung_Name
            ' returnFehler is the only ByRef value and is sent with its current contents.
            inValue.returnFehler = returnFehler
            ' Interface call, routed to the request-object overload above.
            Dim retVal As mSecureReaderDataAccess.srBenutzerkonto.UpdateBenutzerkontoResponse = CType(Me,mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto).UpdateBenutzerkonto(inValue)
            ' Only returnFehler is copied back; this reply carries no customer number or device
            ' registration value.
            returnFehler = retVal.returnFehler
            Return retVal.UpdateBenutzerkontoResult
        End Function
        
        ''' <summary>
        ''' Async form. The awaited response holds both UpdateBenutzerkontoResult and returnFehler.
        ''' </summary>
        Public Function UpdateBenutzerkontoAsync(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.UpdateBenutzerkontoRequest) As System.Threading.Tasks.Task(Of mSecureReaderDataAccess.srBenutzerkonto.UpdateBenutzerkontoResponse) Implements mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto.UpdateBenutzerkontoAsync
            Return MyBase.Channel.UpdateBenutzerkontoAsync(request)
        End Function
        
        ''' <summary>
        ''' Request-object implementation of UpdateBenutzerkontoReturnSrl, forwarded unchanged.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function UpdateBenutzerkontoReturnSrl(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.UpdateBenutzerkontoReturnSrlRequest) As mSecureReaderDataAccess.srBenutzerkonto.UpdateBenutzerkontoReturnSrlResponse Implements mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto.UpdateBenutzerkontoReturnSrl
            Return MyBase.Channel.UpdateBenutzerkontoReturnSrl(request)
        End Function
        
        ''' <summary>
        ''' Flat form of UpdateBenutzerkontoReturnSrl. It takes the inputs of UpdateBenutzerkonto,
        ''' moves the registration outcome into the ByRef returnRegisterResult, returns a Byte(),
        ''' and adds returnSRL_Filename. Unlike NewBenutzerkontoReturnSrl, it has no
        ''' returnKundennummer or device registration value.
        ''' </summary>
        Public Function UpdateBenutzerkontoReturnSrl(ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByVal Device_ID As String, ByVal Passwort_NEW As String, ByVal Emailadresse As String, ByVal Anrede_Code As String, ByVal Berufstitel_Code As String, ByVal Name As String, ByVal Vorname As String, ByVal Firma As String, ByVal Firma1 As String, ByVal Strasse As String, ByVal Hausnummer As String, ByVal Postfach As String, ByVal PLZ As String, ByVal Ort As String, ByVal Land_Code As String, ByVal Telefon As String, ByVal Telefon_Direkt As String, ByVal Telefon_Mobil As String, ByVal Telefon_Privat As String, ByVal Zusatz As String, ByVal Fax As String, ByVal Sprach_Code As String, ByVal Kundennummer As String, ByVal Client_Anwendung_Name As String, ByRef returnRegisterResult As mSecureReaderDataAccess.srBenutzerkonto.clsEnumeratorseSecureReaderRegisterResult, ByRef returnSRL_Filename As String, ByRef returnFehler As String) As Byte()
            ' Built from the same fields as UpdateBenutzerkontoRequest plus returnRegisterResult
            ' and returnSRL_Filename.
            Dim inValue As mSecureReaderDataAccess.srBenutzerkonto.UpdateBenutzerkontoReturnSrlRequest = New mSecureReaderDataAccess.srBenutzerkonto.UpdateBenutzerkontoReturnSrlRequest()
            inValue.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            inValue.Passwort = Passwort
            inValue.Device_ID = Device_ID
            inValue.Passwort_NEW = Passwort_NEW
            inValue.Emailadresse = Emailadresse
            inValue.Anrede_Code = Anrede_Code
            inValue.Berufstitel_Code = Berufstitel_Code
            inValue.Name = Name
            inValue.Vorname = Vorname
            inValue.Firma = Firma
            inValue.Firma1 = Firma1
            inValue.Strasse = Strasse
            inValue.Hausnummer = Hausnummer
            inValue.Postfach = Postfach
            inValue.PLZ = PLZ
            inValue.Ort = Ort
            inValue.Land_Code = Land_Code
            inValue.Telefon = Telefon
            inValue.Telefon_Direkt = Telefon_Direkt
            inValue.Telefon_Mobil = Telefon_Mobil
            inValue.Telefon_Privat = Telefon_Privat
            inValue.Zusatz = Zusatz
            inValue.Fax = Fax
            inValue.Sprach_Code = Sprach_Code
            inValue.Kundennummer = Kundennummer
            inValue.Client_Anwendung_Name = Client_Anwendung_Name
            ' The three ByRef values go out with their current contents.
            inValue.returnRegisterResult = returnRegisterResult
            inValue.returnSRL_Filename = returnSRL_Filename
            inValue.returnFehler = returnFehler
            Dim retVal As mSecureReaderDataAccess.srBenutzerkonto.UpdateBenutzerkontoReturnSrlResponse = CType(Me,mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto).UpdateBenutzerkontoReturnSrl(inValue)
            ' Copied back only after the call returns. On an exception, the caller's three
            ' variables stay as they were.
            returnRegisterResult = retVal.returnRegisterResult
            returnSRL_Filename = retVal.returnSRL_Filename
            returnFehler = retVal.returnFehler
            ' The returned array is the response field itself, with no check of its length.
            Return retVal.UpdateBenutzerkontoReturnSrlResult
        End Function
        
        ''' <summary>
        ''' Async form returning the full response, from which the caller reads the array and the
        ''' three out-values.
        ''' </summary>
        Public Function UpdateBenutzerkontoReturnSrlAsync(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.UpdateBenutzerkontoReturnSrlRequest) As System.Threading.Tasks.Task(Of mSecureReaderDataAccess.srBenutzerkonto.UpdateBenutzerkontoReturnSrlResponse) Implements mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto.UpdateBenutzerkontoReturnSrlAsync
            Return MyBase.Channel.UpdateBenutzerkontoReturnSrlAsync(request)
        End Function
        
        ''' <summary>
        ''' Request-object implementation of CheckBenutzerkonto, forwarded to the channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function CheckBenutzerkonto(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.CheckBenutzerkontoRequest) As mSecureReaderDataAccess.srBenutzerkonto.CheckBenutzerkontoResponse Implements mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto.CheckBenutzerkonto
            Return MyBase.Channel.CheckBenutzerkonto(request)
        End Function
        
        ''' <summary>
        ''' Flat form of CheckBenutzerkonto. It sends the identifier, Passwort and Device_ID, and
        ''' returns a Benutzer from the response. The ByRef result receives a log-in outcome value,
        ''' and returnFehler receives a message. This method does not inspect result and does not
        ''' throw on any of its values, so any decision based on the log-in outcome is left to the
        ''' caller.
        ''' </summary>
        Public Function CheckBenutzerkonto(ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByVal Device_ID As String, ByRef result As mSecureReaderDataAccess.srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult, ByRef returnFehler As String) As mSecureReaderDataAccess.srBenutzerkonto.Benutzer
            Dim inValue As mSecureReaderDataAccess.srBenutzerkonto.CheckBenutzerkontoRequest = New mSecureReaderDataAccess.srBenutzerkonto.CheckBenutzerkontoRequest()
            inValue.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            inValue.Passwort = Passwort
            inValue.Device_ID = Device_ID
            ' The current value of the ByRef result is sent along with the credentials.
            inValue.result = result
            inValue.returnFehler = returnFehler
            Dim retVal As mSecureReaderDataAccess.srBenutzerkonto.CheckBenutzerkontoResponse = CType(Me,mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto).CheckBenutzerkonto(inValue)
            ' result and returnFehler are replaced from the response, and the Benutzer is returned
            ' as received.
            result = retVal.result
            returnFehler = retVal.returnFehler
            Return retVal.CheckBenutzerkontoResult
        End Function
        
        ''' <summary>
        ''' Async form. result, returnFehler and the Benutzer are all fields of the awaited
        ''' response.
        ''' </summary>
        Public Function CheckBenutzerkontoAsync(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.CheckBenutzerkontoRequest) As System.Threading.Tasks.Task(Of mSecureReaderDataAccess.srBenutzerkonto.CheckBenutzerkontoResponse) Implements mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto.CheckBenutzerkontoAsync
            Return MyBase.Channel.CheckBenutzerkontoAsync(request)
        End Function
        
        ''' <summary>
        ''' Request-object implementation of GetByCredentialsKey, forwarded to the channel.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function GetByCredentialsKey(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.GetByCredentialsKeyRequest) As mSecureReaderDataAccess.srBenutzerkonto.GetByCredentialsKeyResponse Implements mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto.GetByCredentialsKey
            Return MyBase.Channel.GetByCredentialsKey(request)
        End Function
        
        ''' <summary>
        ''' Same shape as CheckBenutzerkonto, with a single CredKey string in place of the
        ''' identifier and Passwort. Device_ID, the ByRef result and returnFehler work the same way,
        ''' and the Benutzer in the response is returned without checking result.
        ''' </summary>
        Public Function GetByCredentialsKey(ByVal CredKey As String, ByVal Device_ID As String, ByRef result As mSecureReaderDataAccess.srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult, ByRef returnFehler As String) As mSecureReaderDataAccess.srBenutzerkonto.Benutzer
            Dim inValue As mSecureReaderDataAccess.srBenutzerkonto.GetByCredentialsKeyRequest = New mSecureReaderDataAccess.srBenutzerkonto.GetByCredentialsKeyRequest()
            inValue.CredKey = CredKey
            inValue.Device_ID = Device_ID
            inValue.result = result
            inValue.returnFehler = returnFehler
            Dim retVal As mSecureReaderDataAccess.srBenutzerkonto.GetByCredentialsKeyResponse = CType(Me,mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto).GetByCredentialsKey(inValue)
            result = retVal.result
            returnFehler = retVal.returnFehler
            Return retVal.GetByCredentialsKeyResult
        End Function
        
        ''' <summary>
        ''' Async form returning the response with the Benutzer, result and returnFehler.
        ''' </summary>
        Public Function GetByCredentialsKeyAsync(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.GetByCredentialsKeyRequest) As System.Threading.Tasks.Task(Of mSecureReaderDataAccess.srBenutzerkonto.GetByCredentialsKeyResponse) Implements mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto.GetByCredentialsKeyAsync
            Return MyBase.Channel.GetByCredentialsKeyAsync(request)
        End Function
        
        ''' <summary>
        ''' Request-object implementation of ResendValidationEmail, forwarded unchanged.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function ResendValidationEmail(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.ResendValidationEmailRequest) As mSecureReaderDataAccess.srBenutzerkonto.ResendValidationEmailResponse Implements mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto.ResendValidationEmail
            Return MyBase.Channel.ResendValidationEmail(request)
        End Function
        
        ''' <summary>
        ''' Flat form of ResendValidationEmail. It sends the identifier, Passwort and Device_ID,
        ''' copies returnFehler back, and returns the Boolean from the response. A False result
        ''' comes from the service, not from a client-side check; a transport failure is thrown
        ''' instead.
        ''' </summary>
        Public Function ResendValidationEmail(ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByVal Device_ID As String, ByRef returnFehler As String) As Boolean
            Dim inValue As mSecureReaderDataAccess.srBenutzerkonto.ResendValidationEmailRequest = New mSecureReaderDataAccess.srBenutzerkonto.ResendValidationEmailRequest()
            inValue.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            inValue.Passwort = Passwort
            inValue.Device_ID = Device_ID
            inValue.returnFehler = returnFehler
            Dim retVal As mSecureReaderDataAccess.srBenutzerkonto.ResendValidationEmailResponse = CType(Me,mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto).ResendValidationEmail(inValue)
            returnFehler = retVal.returnFehler
            Return retVal.ResendValidationEmailResult
        End Function
        
        ''' <summary>
        ''' Async form. The awaited response holds the Boolean and returnFehler.
        ''' </summary>
        Public Function ResendValidationEmailAsync(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.ResendValidationEmailRequest) As System.Threading.Tasks.Task(Of mSecureReaderDataAccess.srBenutzerkonto.ResendValidationEmailResponse) Implements mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto.ResendValidationEmailAsync
            Return MyBase.Channel.ResendValidationEmailAsync(request)
        End Function
        
        ''' <summary>
        ''' Request-object implementation of ResendPassword.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function ResendPassword(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.ResendPasswordRequest) As mSecureReaderDataAccess.srBenutzerkonto.ResendPasswordResponse Implements mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto.ResendPassword
            Return MyBase.Channel.ResendPassword(request)
        End Function
        
        ''' <summary>
        ''' Flat form of ResendPassword. It sends nothing but Benutzername_or_Kundennummer and the
        ''' current returnFehler, with no password or Device_ID in the request, and returns the
        ''' service's Boolean.
        ''' </summary>
        Public Function ResendPassword(ByVal Benutzername_or_Kundennummer As String, ByRef returnFehler As String) As Boolean
            Dim inValue As mSecureReaderDataAccess.srBenutzerkonto.ResendPasswordRequest = New mSecureReaderDataAccess.srBenutzerkonto.ResendPasswordRequest()
            inValue.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            inValue.returnFehler = returnFehler
            Dim retVal As mSecureReaderDataAccess.srBenutzerkonto.ResendPasswordResponse = CType(Me,mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto).ResendPassword(inValue)
            returnFehler = retVal.returnFehler
            Return retVal.ResendPasswordResult
        End Function
        
        ''' <summary>
        ''' Async form returning the response with the Boolean and returnFehler.
        ''' </summary>
        Public Function ResendPasswordAsync(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.ResendPasswordRequest) As System.Threading.Tasks.Task(Of mSecureReaderDataAccess.srBenutzerkonto.ResendPasswordResponse) Implements mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto.ResendPasswordAsync
            Return MyBase.Channel.ResendPasswordAsync(request)
        End Function
        
        ''' <summary>
        ''' Request-object implementation of GetBenutzername.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function GetBenutzername(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.GetBenutzernameRequest) As mSecureReaderDataAccess.srBenutzerkonto.GetBenutzernameResponse Implements mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto.GetBenutzername
            Return MyBase.Channel.GetBenutzername(request)
        End Function
        
        ''' <summary>
        ''' Flat form of GetBenutzername. It returns the String from the response, with the log-in
        ''' outcome in returnLogIn_Result and any message in returnFehler. The string is passed
        ''' through without checking returnLogIn_Result.
        ''' </summary>
        Public Function GetBenutzername(ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByRef returnLogIn_Result As mSecureReaderDataAccess.srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult, ByRef returnFehler As String) As String
            Dim inValue As mSecureReaderDataAccess.srBenutzerkonto.GetBenutzernameRequest = New mSecureReaderDataAccess.srBenutzerkonto.GetBenutzernameRequest()
            inValue.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            inValue.Passwort = Passwort
            inValue.returnLogIn_Result = returnLogIn_Result
            inValue.returnFehler = returnFehler
            Dim retVal As mSecureReaderDataAccess.srBenutzerkonto.GetBenutzernameResponse = CType(Me,mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto).GetBenutzername(inValue)
            returnLogIn_Result = retVal.returnLogIn_Result
            returnFehler = retVal.returnFehler
            Return retVal.GetBenutzernameResult
        End Function
        
        ''' <summary>
        ''' Async form. The awaited response carries the string and both out-values.
        ''' </summary>
        Public Function GetBenutzernameAsync(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.GetBenutzernameRequest) As System.Threading.Tasks.Task(Of mSecureReaderDataAccess.srBenutzerkonto.GetBenutzernameResponse) Implements mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto.GetBenutzernameAsync
            Return MyBase.Channel.GetBenutzernameAsync(request)
        End Function
        
        ''' <summary>
        ''' Request-object implementation of SearchBenutzerkonto.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function SearchBenutzerkonto(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.SearchBenutzerkontoRequest) As mSecureReaderDataAccess.srBenutzerkonto.SearchBenutzerkontoResponse Implements mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto.SearchBenutzerkonto
            Return MyBase.Channel.SearchBenutzerkonto(request)
        End Function
        
        ''' <summary>
        ''' Flat form of SearchBenutzerkonto. Benutzername and Passwort are sent with the call, and
        ''' the five search strings are sent as given, whether empty or not. The returned List(Of
        ''' Benutzer) is the response field itself, so its contents are whatever the service put
        ''' there.
        ''' </summary>
        Public Function SearchBenutzerkonto(ByVal Benutzername As String, ByVal Passwort As String, ByVal searchKundennummer As String, ByVal searchEmail As String, ByVal searchName As String, ByVal searchVorname As String, ByVal searchBenutzer_ID As String, ByRef returnLogIn_Result As mSecureReaderDataAccess.srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult, ByRef returnFehler As String) As System.Collections.Generic.List(Of mSecureReaderDataAccess.srBenutzerkonto.Benutzer)
            Dim inValue As mSecureReaderDataAccess.srBenutzerkonto.SearchBenutzerkontoRequest = New mSecureReaderDataAccess.srBenutzerkonto.SearchBenutzerkontoRequest()
            inValue.Benutzername = Benutzername
            inValue.Passwort = Passwort
            inValue.searchKundennummer = searchKundennummer
            inValue.searchEmail = searchEmail
            inValue.searchName = searchName
            inValue.searchVorname = searchVorname
            ' searchBenutzer_ID is a string like the other criteria, and no conversion or
            ' validation happens on the client.
            inValue.searchBenutzer_ID = searchBenutzer_ID
            inValue.returnLogIn_Result = returnLogIn_Result
            inValue.returnFehler = returnFehler
            Dim retVal As mSecureReaderDataAccess.srBenutzerkonto.SearchBenutzerkontoResponse = CType(Me,mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto).SearchBenutzerkonto(inValue)
            ' returnLogIn_Result and returnFehler are copied back before the list is returned. The
            ' list is neither filtered nor copied here.
            returnLogIn_Result = retVal.returnLogIn_Result
            returnFehler = retVal.returnFehler
            Return retVal.SearchBenutzerkontoResult
        End Function
        
        ''' <summary>
        ''' Async form returning the response with the list and both out-values.
        ''' </summary>
        Public Function SearchBenutzerkontoAsync(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.SearchBenutzerkontoRequest) As System.Threading.Tasks.Task(Of mSecureReaderDataAccess.srBenutzerkonto.SearchBenutzerkontoResponse) Implements mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto.SearchBenutzerkontoAsync
            Return MyBase.Channel.SearchBenutzerkontoAsync(request)
        End Function
        
        ''' <summary>
        ''' Request-object implementation of AddDeviceId.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function AddDeviceId(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.AddDeviceIdRequest) As mSecureReaderDataAccess.srBenutzerkonto.AddDeviceIdResponse Implements mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto.AddDeviceId
            Return MyBase.Channel.AddDeviceId(request)
        End Function
        
        ''' <summary>
        ''' Flat form of AddDeviceId. It sends Device_ID with the identifier and Passwort and
        ''' returns a device registration value. Besides the log-in outcome and returnFehler, the
        ''' ByRef Integer returnedMaxAllowedDevices is filled from the response.
        ''' </summary>
        Public Function AddDeviceId(ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByVal Device_ID As String, ByRef returnLogIn_Result As mSecureReaderDataAccess.srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult, ByRef returnedMaxAllowedDevices As Integer, ByRef returnFehler As String) As mSecureReaderDataAccess.srBenutzerkonto.clsEnumeratorseDevice_ID_Registration_Result
            Dim inValue As mSecureReaderDataAccess.srBenutzerkonto.AddDeviceIdRequest = New mSecureReaderDataAccess.srBenutzerkonto.AddDeviceIdRequest()
            inValue.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            inValue.Passwort = Passwort
            inValue.Device_ID = Device_ID
            inValue.returnLogIn_Result = returnLogIn_Result
            ' The Integer is sent with the caller's current value, for example 0 if the variable
            ' was never assigned. It is replaced by the service's number after the call.
            inValue.returnedMaxAllowedDevices = returnedMaxAllowedDevices
            inValue.returnFehler = returnFehler
            Dim retVal As mSecureReaderDataAccess.srBenutzerkonto.AddDeviceIdResponse = CType(Me,mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto).AddDeviceId(inValue)
            returnLogIn_Result = retVal.returnLogIn_Result
            returnedMaxAllowedDevices = retVal.returnedMaxAllowedDevices
            returnFehler = retVal.returnFehler
            ' The return type is the same device registration enum that NewBenutzerkonto hands
            ' back through a ByRef argument.
            Return retVal.AddDeviceIdResult
        End Function
        
        ''' <summary>
        ''' Async form. The awaited response holds the registration value, returnedMaxAllowedDevices
        ''' and the other out-values.
        ''' </summary>
        Public Function AddDeviceIdAsync(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.AddDeviceIdRequest) As System.Threading.Tasks.Task(Of mSecureReaderDataAccess.srBenutzerkonto.AddDeviceIdResponse) Implements mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto.AddDeviceIdAsync
            Return MyBase.Channel.AddDeviceIdAsync(request)
        End Function
        
        ''' <summary>
        ''' Request-object implementation of DeleteDeviceId.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function DeleteDeviceId(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.DeleteDeviceIdRequest) As mSecureReaderDataAccess.srBenutzerkonto.DeleteDeviceIdResponse Implements mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto.DeleteDeviceId
            Return MyBase.Channel.DeleteDeviceId(request)
        End Function
        
        ''' <summary>
        ''' Flat form of DeleteDeviceId. Unlike DeleteMyDeviceId below, it sends Benutzer_ID in
        ''' addition to Benutzername, Passwort and Device_ID. It returns the service's Boolean and
        ''' copies the log-in outcome and returnFehler back.
        ''' </summary>
        Public Function DeleteDeviceId(ByVal Benutzername As String, ByVal Passwort As String, ByVal Benutzer_ID As String, ByVal Device_ID As String, ByRef returnLogIn_Result As mSecureReaderDataAccess.srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult, ByRef returnFehler As String) As Boolean
            Dim inValue As mSecureReaderDataAccess.srBenutzerkonto.DeleteDeviceIdRequest = New mSecureReaderDataAccess.srBenutzerkonto.DeleteDeviceIdRequest()
            inValue.Benutzername = Benutzername
            inValue.Passwort = Passwort
            inValue.Benutzer_ID = Benutzer_ID
            inValue.Device_ID = Device_ID
            inValue.returnLogIn_Result = returnLogIn_Result
            inValue.returnFehler = returnFehler
            Dim retVal As mSecureReaderDataAccess.srBenutzerkonto.DeleteDeviceIdResponse = CType(Me,mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto).DeleteDeviceId(inValue)
            returnLogIn_Result = retVal.returnLogIn_Result
            returnFehler = retVal.returnFehler
            Return retVal.DeleteDeviceIdResult
        End Function
        
        ''' <summary>
        ''' Async form returning the full response.
        ''' </summary>
        Public Function DeleteDeviceIdAsync(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.DeleteDeviceIdRequest) As System.Threading.Tasks.Task(Of mSecureReaderDataAccess.srBenutzerkonto.DeleteDeviceIdResponse) Implements mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto.DeleteDeviceIdAsync
            Return MyBase.Channel.DeleteDeviceIdAsync(request)
        End Function
        
        ''' <summary>
        ''' Request-object implementation of DeleteMyDeviceId.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function DeleteMyDeviceId(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.DeleteMyDeviceIdRequest) As mSecureReaderDataAccess.srBenutzerkonto.DeleteMyDeviceIdResponse Implements mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto.DeleteMyDeviceId
            Return MyBase.Channel.DeleteMyDeviceId(request)
        End Function
        
        ''' <summary>
        ''' Flat form of DeleteMyDeviceId. It has the same call shape as DeleteDeviceId without
        ''' Benutzer_ID, so only Benutzername, Passwort and Device_ID go to the service.
        ''' </summary>
        Public Function DeleteMyDeviceId(ByVal Benutzername As String, ByVal Passwort As String, ByVal Device_ID As String, ByRef returnLogIn_Result As mSecureReaderDataAccess.srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult, ByRef returnFehler As String) As Boolean
            Dim inValue As mSecureReaderDataAccess.srBenutzerkonto.DeleteMyDeviceIdRequest = New mSecureReaderDataAccess.srBenutzerkonto.DeleteMyDeviceIdRequest()
            inValue.Benutzername = Benutzername
            inValue.Passwort = Passwort
            inValue.Device_ID = Device_ID
            inValue.returnLogIn_Result = returnLogIn_Result
            inValue.returnFehler = returnFehler
            Dim retVal As mSecureReaderDataAccess.srBenutzerkonto.DeleteMyDeviceIdResponse = CType(Me,mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto).DeleteMyDeviceId(inValue)
            returnLogIn_Result = retVal.returnLogIn_Result
            returnFehler = retVal.returnFehler
            Return retVal.DeleteMyDeviceIdResult
        End Function
        
        ''' <summary>
        ''' Async form returning the full response.
        ''' </summary>
        Public Function DeleteMyDeviceIdAsync(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.DeleteMyDeviceIdRequest) As System.Threading.Tasks.Task(Of mSecureReaderDataAccess.srBenutzerkonto.DeleteMyDeviceIdResponse) Implements mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto.DeleteMyDeviceIdAsync
            Return MyBase.Channel.DeleteMyDeviceIdAsync(request)
        End Function
        
        ''' <summary>
        ''' Request-object implementation of GetDeviceIds.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function GetDeviceIds(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.GetDeviceIdsRequest) As mSecureReaderDataAccess.srBenutzerkonto.GetDeviceIdsResponse Implements mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto.GetDeviceIds
            Return MyBase.Channel.GetDeviceIds(request)
        End Function
        
        ''' <summary>
        ''' Flat form of GetDeviceIds. Benutzername and Passwort are sent with searchBenutzer_ID,
        ''' and the response's List(Of Lizenz_Client) is returned as received. GetMyDeviceIds below
        ''' is the same call without searchBenutzer_ID.
        ''' </summary>
        Public Function GetDeviceIds(ByVal Benutzername As String, ByVal Passwort As String, ByVal searchBenutzer_ID As String, ByRef returnLogIn_Result As mSecureReaderDataAccess.srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult, ByRef returnFehler As String) As System.Collections.Generic.List(Of mSecureReaderDataAccess.srBenutzerkonto.Lizenz_Client)
            Dim inValue As mSecureReaderDataAccess.srBenutzerkonto.GetDeviceIdsRequest = New mSecureReaderDataAccess.srBenutzerkonto.GetDeviceIdsRequest()
            inValue.Benutzername = Benutzername
            inValue.Passwort = Passwort
            inValue.searchBenutzer_ID = searchBenutzer_ID
            inValue.returnLogIn_Result = returnLogIn_Result
            inValue.returnFehler = returnFehler
            Dim retVal As mSecureReaderDataAccess.srBenutzerkonto.GetDeviceIdsResponse = CType(Me,mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto).GetDeviceIds(inValue)
            returnLogIn_Result = retVal.returnLogIn_Result
            returnFehler = retVal.returnFehler
            Return retVal.GetDeviceIdsResult
        End Function
        
        ''' <summary>
        ''' Async form returning the response with the list and both out-values.
        ''' </summary>
        Public Function GetDeviceIdsAsync(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.GetDeviceIdsRequest) As System.Threading.Tasks.Task(Of mSecureReaderDataAccess.srBenutzerkonto.GetDeviceIdsResponse) Implements mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto.GetDeviceIdsAsync
            Return MyBase.Channel.GetDeviceIdsAsync(request)
        End Function
        
        ''' <summary>
        ''' Request-object implementation of GetMyDeviceIds.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function GetMyDeviceIds(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.GetMyDeviceIdsRequest) As mSecureReaderDataAccess.srBenutzerkonto.GetMyDeviceIdsResponse Implements mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto.GetMyDeviceIds
            Return MyBase.Channel.GetMyDeviceIds(request)
        End Function
        
        ''' <summary>
        ''' Flat form of GetMyDeviceIds. It returns the List(Of Lizenz_Client) from the response,
        ''' along with the log-in outcome and returnFehler.
        ''' </summary>
        Public Function GetMyDeviceIds(ByVal Benutzername As String, ByVal Passwort As String, ByRef returnLogIn_Result As mSecureReaderDataAccess.srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult, ByRef returnFehler As String) As System.Collections.Generic.List(Of mSecureReaderDataAccess.srBenutzerkonto.Lizenz_Client)
            Dim inValue As mSecureReaderDataAccess.srBenutzerkonto.GetMyDeviceIdsRequest = New mSecureReaderDataAccess.srBenutzerkonto.GetMyDeviceIdsRequest()
            inValue.Benutzername = Benutzername
            inValue.Passwort = Passwort
            inValue.returnLogIn_Result = returnLogIn_Result
            inValue.returnFehler = returnFehler
            Dim retVal As mSecureReaderDataAccess.srBenutzerkonto.GetMyDeviceIdsResponse = CType(Me,mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto).GetMyDeviceIds(inValue)
            returnLogIn_Result = retVal.returnLogIn_Result
            returnFehler = retVal.returnFehler
            Return retVal.GetMyDeviceIdsResult
        End Function
        
        ''' <summary>
        ''' Async form returning the full response.
        ''' </summary>
        Public Function GetMyDeviceIdsAsync(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.GetMyDeviceIdsRequest) As System.Threading.Tasks.Task(Of mSecureReaderDataAccess.srBenutzerkonto.GetMyDeviceIdsResponse) Implements mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto.GetMyDeviceIdsAsync
            Return MyBase.Channel.GetMyDeviceIdsAsync(request)
        End Function
        
        ''' <summary>
        ''' Implements the interface's BuildDeviceId under the name
        ''' srBenutzerkonto_Isr2Benutzerkonto_BuildDeviceId. Through the class the method has that
        ''' name, while through the interface it is BuildDeviceId. The body forwards the request to
        ''' the channel like every other request-object method.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function srBenutzerkonto_Isr2Benutzerkonto_BuildDeviceId(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.BuildDeviceIdRequest) As mSecureReaderDataAccess.srBenutzerkonto.BuildDeviceIdResponse Implements mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto.BuildDeviceId
            Return MyBase.Channel.BuildDeviceId(request)
        End Function
        
        ''' <summary>
        ''' Flat form of BuildDeviceId. It sends nothing but the current returnFehler and returns
        ''' the String from the response.
        ''' </summary>
        Public Function BuildDeviceId(ByRef returnFehler As String) As String
            Dim inValue As mSecureReaderDataAccess.srBenutzerkonto.BuildDeviceIdRequest = New mSecureReaderDataAccess.srBenutzerkonto.BuildDeviceIdRequest()
            inValue.returnFehler = returnFehler
            ' The cast is required here: the class has no public BuildDeviceId that takes a
            ' request object, so only the interface call reaches
            ' srBenutzerkonto_Isr2Benutzerkonto_BuildDeviceId.
            Dim retVal As mSecureReaderDataAccess.srBenutzerkonto.BuildDeviceIdResponse = CType(Me,mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto).BuildDeviceId(inValue)
            returnFehler = retVal.returnFehler
            Return retVal.BuildDeviceIdResult
        End Function
        
        ''' <summary>
        ''' The Async form keeps the contract name BuildDeviceIdAsync and, like the others, returns
        ''' the whole response.
        ''' </summary>
        Public Function BuildDeviceIdAsync(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.BuildDeviceIdRequest) As System.Threading.Tasks.Task(Of mSecureReaderDataAccess.srBenutzerkonto.BuildDeviceIdResponse) Implements mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto.BuildDeviceIdAsync
            Return MyBase.Channel.BuildDeviceIdAsync(request)
        End Function
        
        ''' <summary>
        ''' Request-object implementation of AddClientInformations.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function AddClientInformations(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.AddClientInformationsRequest) As mSecureReaderDataAccess.srBenutzerkonto.AddClientInformationsResponse Implements mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto.AddClientInformations
            Return MyBase.Channel.AddClientInformations(request)
        End Function
        
        ''' <summary>
        ''' Flat form of AddClientInformations. It sends Reader_Benutzername and Passwort with the
        ''' LogFile bytes and the customer fields, returns the service's Boolean, and copies the
        ''' log-in outcome and returnFehler back. The whole LogFile array goes into one request
        ''' message, so its size counts against the message size limits of the binding on the
        ''' receiving side.
        ''' </summary>
        Public Function AddClientInformations(ByVal Reader_Benutzername As String, ByVal Passwort As String, ByVal LogFile() As Byte, ByVal Kundennummer As String, ByVal Kunde_Firma As String, ByVal Kunde_Name As String, ByVal Kunde_Vorname As String, ByVal Kunde_Email As String, ByRef returnLogIn_Result As mSecureReaderDataAccess.srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult, ByRef returnFehler As String) As Boolean
            Dim inValue As mSecureReaderDataAccess.srBenutzerkonto.AddClientInformationsRequest = New mSecureReaderDataAccess.srBenutzerkonto.AddClientInformationsRequest()
            inValue.Reader_Benutzername = Reader_Benutzername
            inValue.Passwort = Passwort
            ' The array reference is placed in the request as is; its bytes are serialized when
            ' the message is sent.
            inValue.LogFile = LogFile
            inValue.Kundennummer = Kundennummer
            inValue.Kunde_Firma = Kunde_Firma
            inValue.Kunde_Name = Kunde_Name
            inValue.Kunde_Vorname = Kunde_Vorname
            inValue.Kunde_Email = Kunde_Email
            inValue.returnLogIn_Result = returnLogIn_Result
            inValue.returnFehler = returnFehler
            Dim retVal As mSecureReaderDataAccess.srBenutzerkonto.AddClientInformationsResponse = CType(Me,mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto).AddClientInformations(inValue)
            returnLogIn_Result = retVal.returnLogIn_Result
            returnFehler = retVal.returnFehler
            Return retVal.AddClientInformationsResult
        End Function
        
        ''' <summary>
        ''' Async form returning the response with the Boolean and both out-values.
        ''' </summary>
        Public Function AddClientInformationsAsync(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.AddClientInformationsRequest) As System.Threading.Tasks.Task(Of mSecureReaderDataAccess.srBenutzerkonto.AddClientInformationsResponse) Implements mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto.AddClientInformationsAsync
            Return MyBase.Channel.AddClientInformationsAsync(request)
        End Function
        
        ''' <summary>
        ''' Request-object implementation of IsEmailValidated.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function IsEmailValidated(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.IsEmailValidatedRequest) As mSecureReaderDataAccess.srBenutzerkonto.IsEmailValidatedResponse Implements mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto.IsEmailValidated
            Return MyBase.Channel.IsEmailValidated(request)
        End Function
        
        ''' <summary>
        ''' Flat form of IsEmailValidated. It sends the identifier and Passwort, returns the Boolean
        ''' from the response, and copies returnFehler back. A False return is whatever the service
        ''' sends, and the client does not tell apart the reasons for it.
        ''' </summary>
        Public Function IsEmailValidated(ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByRef returnFehler As String) As Boolean
            Dim inValue As mSecureReaderDataAccess.srBenutzerkonto.IsEmailValidatedRequest = New mSecureReaderDataAccess.srBenutzerkonto.IsEmailValidatedRequest()
            inValue.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            inValue.Passwort = Passwort
            inValue.returnFehler = returnFehler
            Dim retVal As mSecureReaderDataAccess.srBenutzerkonto.IsEmailValidatedResponse = CType(Me,mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto).IsEmailValidated(inValue)
            returnFehler = retVal.returnFehler
            Return retVal.IsEmailValidatedResult
        End Function
        
        ''' <summary>
        ''' Async form. The awaited response holds the Boolean and returnFehler.
        ''' </summary>
        Public Function IsEmailValidatedAsync(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.IsEmailValidatedRequest) As System.Threading.Tasks.Task(Of mSecureReaderDataAccess.srBenutzerkonto.IsEmailValidatedResponse) Implements mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto.IsEmailValidatedAsync
            Return MyBase.Channel.IsEmailValidatedAsync(request)
        End Function
        
        ''' <summary>
        ''' Request-object implementation of CheckEmailExists. Its reply type is the
        ''' CheckEmailExistsResponse class defined above.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function CheckEmailExists(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.CheckEmailExistsRequest) As mSecureReaderDataAccess.srBenutzerkonto.CheckEmailExistsResponse Implements mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto.CheckEmailExists
            Return MyBase.Channel.CheckEmailExists(request)
        End Function
        
        ''' <summary>
        ''' Flat form of CheckEmailExists. It sends email and userId with the current returnMsg,
        ''' copies returnMsg back, and returns CheckEmailExistsResult. Neither input is checked on
        ''' the client, so an empty email is sent as is.
        ''' </summary>
        Public Function CheckEmailExists(ByVal email As String, ByVal userId As String, ByRef returnMsg As String) As Boolean
            Dim inValue As mSecureReaderDataAccess.srBenutzerkonto.CheckEmailExistsRequest = New mSecureReaderDataAccess.srBenutzerkonto.CheckEmailExistsRequest()
            inValue.email = email
            inValue.userId = userId
            ' returnMsg travels out in the request as well as back in the reply.
            inValue.returnMsg = returnMsg
            ' The reply is read according to the body member order of CheckEmailExistsResponse:
            ' the Boolean first, then returnMsg.
            Dim retVal As mSecureReaderDataAccess.srBenutzerkonto.CheckEmailExistsResponse = CType(Me,mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto).CheckEmailExists(inValue)
            returnMsg = retVal.returnMsg
            Return retVal.CheckEmailExistsResult
        End Function
        
        ''' <summary>
        ''' Async form. The awaited CheckEmailExistsResponse carries both values, and nothing is
        ''' copied into caller variables.
        ''' </summary>
        Public Function CheckEmailExistsAsync(ByVal request As mSecureReaderDataAccess.srBenutzerkonto.CheckEmailExistsRequest) As System.Threading.Tasks.Task(Of mSecureReaderDataAccess.srBenutzerkonto.CheckEmailExistsResponse) Implements mSecureReaderDataAccess.srBenutzerkonto.Isr2Benutzerkonto.CheckEmailExistsAsync
            Return MyBase.Channel.CheckEmailExistsAsync(request)
        End Function
    End Class
End Namespace
