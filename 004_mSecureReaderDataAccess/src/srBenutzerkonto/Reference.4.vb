' Defines the wrapped WCF message contracts a client uses to call account, password, e-mail,
' device and client-information operations on a service in the tempuri.org namespace. Each
' operation pairs a request class, whose wrapper element carries the operation name, with a
' response class, whose wrapper carries that name plus Response. Inside each wrapper, the Order
' values fix the sequence of the child elements. Several fields whose names start with return
' appear in both a request and its response: the caller sets them when building the request and
' reads the service's value from the response object. Every class holds only public fields and two
' constructors, one leaving the fields at their defaults and one assigning each field from a
' same-named parameter in Order sequence.
Option Strict On
Option Explicit On


Namespace srBenutzerkonto
    
    ''' <summary>
    ''' Response for ResendValidationEmail. The Boolean result travels first and returnFehler
    ''' second, both inside a ResendValidationEmailResponse element. DebuggerStepThrough makes the
    ''' debugger step over these constructors instead of into them, so breakpoints belong in the
    ''' calling code.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="ResendValidationEmailResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class ResendValidationEmailResponse
        
        ''' <summary>
        ''' Order fixes where this element sits inside the wrapper. The serializer writes and
        ''' expects the elements in ascending Order, so renumbering or reordering the members
        ''' changes the message layout and must stay in step with the service contract.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public ResendValidationEmailResult As Boolean
        
        ''' <summary>
        ''' No Name is given on the attribute, so the XML element takes the field's own name,
        ''' returnFehler, in the tempuri.org namespace. Renaming the field therefore renames the
        ''' element on the wire.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public returnFehler As String
        
        ''' <summary>
        ''' Leaves ResendValidationEmailResult False and returnFehler Nothing, so a caller can build
        ''' the object empty and fill the public fields one at a time.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The parameters share the fields' names and shadow them, which is why each assignment
        ''' needs Me. to reach the field; dropping Me. would assign the parameter to itself and
        ''' leave the field unset.
        ''' </summary>
        Public Sub New(ByVal ResendValidationEmailResult As Boolean, ByVal returnFehler As String)
            MyBase.New
            Me.ResendValidationEmailResult = ResendValidationEmailResult
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' Request wrapped in a ResendPassword element. It sends only Benutzername_or_Kundennummer and
    ''' returnFehler and, unlike the device and search requests in this namespace, carries no
    ''' Passwort field.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="ResendPassword", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class ResendPasswordRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public Benutzername_or_Kundennummer As String
        
        ''' <summary>
        ''' A field named returnFehler also exists on ResendPasswordResponse. The service's value
        ''' arrives in that separate response object, so this request field keeps whatever the
        ''' caller put here and is not updated by the call.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal Benutzername_or_Kundennummer As String, ByVal returnFehler As String)
            MyBase.New
            Me.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' Response for ResendPassword, with the Boolean outcome at Order 0 and returnFehler at Order
    ''' 1. Built with the parameterless constructor, the result starts as False.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="ResendPasswordResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class ResendPasswordResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public ResendPasswordResult As Boolean
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Assigns the result and then the error text, matching the Order of the body members.
        ''' </summary>
        Public Sub New(ByVal ResendPasswordResult As Boolean, ByVal returnFehler As String)
            MyBase.New
            Me.ResendPasswordResult = ResendPasswordResult
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' Request for GetBenutzername with four members in a fixed sequence.
    ''' Benutzername_or_Kundennummer comes at Order 0, Passwort at 1, returnLogIn_Result at 2 and
    ''' returnFehler at 3.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetBenutzername", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class GetBenutzernameRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public Benutzername_or_Kundennummer As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public Passwort As String
        
        ''' <summary>
        ''' returnLogIn_Result is sent outbound here. GetBenutzernameResponse has a member of the
        ''' same name and type at Order 1, and that is where the service's value is read back.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=3)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The arguments follow Order sequence. Benutzername_or_Kundennummer and Passwort are both
        ''' String, so swapping them still compiles under Option Strict but puts each value in the
        ''' other element.
        ''' </summary>
        Public Sub New(ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal returnFehler As String)
            MyBase.New
            Me.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            Me.Passwort = Passwort
            Me.returnLogIn_Result = returnLogIn_Result
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' Response for GetBenutzername. The String result is first, followed by returnLogIn_Result and
    ''' returnFehler. With the parameterless constructor, GetBenutzernameResult is Nothing until a
    ''' value is assigned.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetBenutzernameResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class GetBenutzernameResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public GetBenutzernameResult As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Copies the three arguments in Order sequence. The result string is stored as given,
        ''' including Nothing.
        ''' </summary>
        Public Sub New(ByVal GetBenutzernameResult As String, ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal returnFehler As String)
            MyBase.New
            Me.GetBenutzernameResult = GetBenutzernameResult
            Me.returnLogIn_Result = returnLogIn_Result
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' Request for SearchBenutzerkonto with nine members. Benutzername and Passwort come first,
    ''' then five search strings at Orders 2 through 6, then returnLogIn_Result and returnFehler.
    ''' This class does not require any search field to be filled; an unset field stays Nothing.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="SearchBenutzerkonto", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class SearchBenutzerkontoRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public Benutzername As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public Passwort As String
        
        ''' <summary>
        ''' searchKundennummer, searchEmail, searchName, searchVorname and searchBenutzer_ID are all
        ''' typed String, including the ID. Any numeric value must be turned into text before it is
        ''' assigned here.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public searchKundennummer As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=3)>  _
        Public searchEmail As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=4)>  _
        Public searchName As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=5)>  _
        Public searchVorname As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=6)>  _
        Public searchBenutzer_ID As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=7)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=8)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' All seven leading parameters are String and are matched by position. For example,
        ''' passing an e-mail address as the third argument compiles but sends it in
        ''' searchKundennummer (Order 2) instead of searchEmail (Order 3). Named arguments avoid
        ''' this.
        ''' </summary>
        Public Sub New(ByVal Benutzername As String, ByVal Passwort As String, ByVal searchKundennummer As String, ByVal searchEmail As String, ByVal searchName As String, ByVal searchVorname As String, ByVal searchBenutzer_ID As String, ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal returnFehler As String)
            MyBase.New
            Me.Benutzername = Benutzername
            Me.Passwort = Passwort
            Me.searchKundennummer = searchKundennummer
            Me.searchEmail = searchEmail
            Me.searchName = searchName
            Me.searchVorname = searchVorname
            Me.searchBenutzer_ID = searchBenutzer_ID
            Me.returnLogIn_Result = returnLogIn_Result
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' Response for SearchBenutzerkonto. The hits arrive as a generic list of Benutzer at Order 0,
    ''' followed by returnLogIn_Result and returnFehler.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="SearchBenutzerkontoResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class SearchBenutzerkontoResponse
        
        ''' <summary>
        ''' Nothing by default. Code reading this list should test for Nothing before iterating it,
        ''' because the parameterless constructor never creates one.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public SearchBenutzerkontoResult As System.Collections.Generic.List(Of Benutzer)
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The list argument is stored by reference, not copied, so changes the caller later makes
        ''' to that list are visible through SearchBenutzerkontoResult.
        ''' </summary>
        Public Sub New(ByVal SearchBenutzerkontoResult As System.Collections.Generic.List(Of Benutzer), ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal returnFehler As String)
            MyBase.New
            Me.SearchBenutzerkontoResult = SearchBenutzerkontoResult
            Me.returnLogIn_Result = returnLogIn_Result
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' Request for AddDeviceId with six members. Credentials and Device_ID come at Orders 0 to 2,
    ''' then returnLogIn_Result, returnedMaxAllowedDevices and returnFehler at Orders 3 to 5.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="AddDeviceId", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class AddDeviceIdRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public Benutzername_or_Kundennummer As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public Passwort As String
        
        ''' <summary>
        ''' Device_ID is a String here. BuildDeviceIdResponse also returns a String result, which
        ''' can be assigned to this field without conversion.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public Device_ID As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=3)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        ''' <summary>
        ''' An Integer, so it starts at 0 rather than Nothing. A request built with the
        ''' parameterless constructor therefore sends 0 in this element. AddDeviceIdResponse carries
        ''' a field of the same name at Order 2.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=4)>  _
        Public returnedMaxAllowedDevices As Integer
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=5)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Takes the six values in Order sequence; returnedMaxAllowedDevices is the only
        ''' non-String, non-result-type argument.
        ''' </summary>
        Public Sub New(ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByVal Device_ID As String, ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal returnedMaxAllowedDevices As Integer, ByVal returnFehler As String)
            MyBase.New
            Me.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            Me.Passwort = Passwort
            Me.Device_ID = Device_ID
            Me.returnLogIn_Result = returnLogIn_Result
            Me.returnedMaxAllowedDevices = returnedMaxAllowedDevices
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' Response for AddDeviceId. Unlike the Boolean results of the delete operations,
    ''' AddDeviceIdResult uses the type clsEnumeratorseDevice_ID_Registration_Result. It is followed
    ''' by returnLogIn_Result, returnedMaxAllowedDevices and returnFehler at Orders 1 to 3.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="AddDeviceIdResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class AddDeviceIdResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public AddDeviceIdResult As clsEnumeratorseDevice_ID_Registration_Result
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        ''' <summary>
        ''' Read the service's value for returnedMaxAllowedDevices from this field, not from the
        ''' request object that was sent.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public returnedMaxAllowedDevices As Integer
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=3)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal AddDeviceIdResult As clsEnumeratorseDevice_ID_Registration_Result, ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal returnedMaxAllowedDevices As Integer, ByVal returnFehler As String)
            MyBase.New
            Me.AddDeviceIdResult = AddDeviceIdResult
            Me.returnLogIn_Result = returnLogIn_Result
            Me.returnedMaxAllowedDevices = returnedMaxAllowedDevices
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' Request for DeleteDeviceId. Besides Benutzername, Passwort and Device_ID, it names a
    ''' Benutzer_ID at Order 2, which DeleteMyDeviceIdRequest does not have. Its first member is
    ''' Benutzername, not Benutzername_or_Kundennummer as in AddDeviceIdRequest.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="DeleteDeviceId", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class DeleteDeviceIdRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public Benutzername As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public Passwort As String
        
        ''' <summary>
        ''' Benutzer_ID sits between Passwort and Device_ID. Both ID fields are Strings in adjacent
        ''' constructor positions, so swapping them compiles without error.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public Benutzer_ID As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=3)>  _
        Public Device_ID As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=4)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=5)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Assigns the six fields in Order sequence, with Benutzer_ID as the third argument and
        ''' Device_ID as the fourth.
        ''' </summary>
        Public Sub New(ByVal Benutzername As String, ByVal Passwort As String, ByVal Benutzer_ID As String, ByVal Device_ID As String, ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal returnFehler As String)
            MyBase.New
            Me.Benutzername = Benutzername
            Me.Passwort = Passwort
            Me.Benutzer_ID = Benutzer_ID
            Me.Device_ID = Device_ID
            Me.returnLogIn_Result = returnLogIn_Result
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' Response for DeleteDeviceId. It carries a Boolean result, then returnLogIn_Result and
    ''' returnFehler, in the same layout as DeleteMyDeviceIdResponse.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="DeleteDeviceIdResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class DeleteDeviceIdResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public DeleteDeviceIdResult As Boolean
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the Boolean result, the returnLogIn_Result value and the error text in Order
        ''' sequence.
        ''' </summary>
        Public Sub New(ByVal DeleteDeviceIdResult As Boolean, ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal returnFehler As String)
            MyBase.New
            Me.DeleteDeviceIdResult = DeleteDeviceIdResult
            Me.returnLogIn_Result = returnLogIn_Result
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' Request for DeleteMyDeviceId. It has the same members as DeleteDeviceIdRequest minus
    ''' Benutzer_ID, so Device_ID moves up to Order 2 and the return fields shift to Orders 3 and 4.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="DeleteMyDeviceId", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class DeleteMyDeviceIdRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public Benutzername As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public Passwort As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public Device_ID As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=3)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=4)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Five arguments in Order sequence; there is no Benutzer_ID parameter, unlike the
        ''' DeleteDeviceIdRequest constructor.
        ''' </summary>
        Public Sub New(ByVal Benutzername As String, ByVal Passwort As String, ByVal Device_ID As String, ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal returnFehler As String)
            MyBase.New
            Me.Benutzername = Benutzername
            Me.Passwort = Passwort
            Me.Device_ID = Device_ID
            Me.returnLogIn_Result = returnLogIn_Result
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' Response for DeleteMyDeviceId, laid out like DeleteDeviceIdResponse, with its own wrapper
    ''' name DeleteMyDeviceIdResponse.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="DeleteMyDeviceIdResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class DeleteMyDeviceIdResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public DeleteMyDeviceIdResult As Boolean
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal DeleteMyDeviceIdResult As Boolean, ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal returnFehler As String)
            MyBase.New
            Me.DeleteMyDeviceIdResult = DeleteMyDeviceIdResult
            Me.returnLogIn_Result = returnLogIn_Result
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' Request for GetDeviceIds. After Benutzername and Passwort it sends searchBenutzer_ID at
    ''' Order 2, then returnLogIn_Result and returnFehler.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetDeviceIds", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class GetDeviceIdsRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public Benutzername As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public Passwort As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public searchBenutzer_ID As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=3)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=4)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Copies the credentials, the searched ID and both return fields in Order sequence.
        ''' </summary>
        Public Sub New(ByVal Benutzername As String, ByVal Passwort As String, ByVal searchBenutzer_ID As String, ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal returnFehler As String)
            MyBase.New
            Me.Benutzername = Benutzername
            Me.Passwort = Passwort
            Me.searchBenutzer_ID = searchBenutzer_ID
            Me.returnLogIn_Result = returnLogIn_Result
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' Response for GetDeviceIds. The entries arrive as a generic list of Lizenz_Client at Order 0,
    ''' the same element type as in GetMyDeviceIdsResponse.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetDeviceIdsResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class GetDeviceIdsResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public GetDeviceIdsResult As System.Collections.Generic.List(Of Lizenz_Client)
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The list is stored by reference. It is Nothing when the parameterless constructor is
        ''' used, so check it before enumerating.
        ''' </summary>
        Public Sub New(ByVal GetDeviceIdsResult As System.Collections.Generic.List(Of Lizenz_Client), ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal returnFehler As String)
            MyBase.New
            Me.GetDeviceIdsResult = GetDeviceIdsResult
            Me.returnLogIn_Result = returnLogIn_Result
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' Request for GetMyDeviceIds. It carries only Benutzername, Passwort and the two return
    ''' fields, with no searchBenutzer_ID, so the request itself names no other account.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetMyDeviceIds", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class GetMyDeviceIdsRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public Benutzername As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public Passwort As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=3)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Four arguments matched by position: user name, password, returnLogIn_Result,
        ''' returnFehler.
        ''' </summary>
        Public Sub New(ByVal Benutzername As String, ByVal Passwort As String, ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal returnFehler As String)
            MyBase.New
            Me.Benutzername = Benutzername
            Me.Passwort = Passwort
            Me.returnLogIn_Result = returnLogIn_Result
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' Response for GetMyDeviceIds. The Lizenz_Client list is at Order 0, followed by
    ''' returnLogIn_Result and returnFehler.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetMyDeviceIdsResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class GetMyDeviceIdsResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public GetMyDeviceIdsResult As System.Collections.Generic.List(Of Lizenz_Client)
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Keeps a reference to the passed list rather than a copy.
        ''' </summary>
        Public Sub New(ByVal GetMyDeviceIdsResult As System.Collections.Generic.List(Of Lizenz_Client), ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal returnFehler As String)
            MyBase.New
            Me.GetMyDeviceIdsResult = GetMyDeviceIdsResult
            Me.returnLogIn_Result = returnLogIn_Result
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' Request for BuildDeviceId. Its only body member is returnFehler at Order 0; it carries no
    ''' credentials or device data.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="BuildDeviceId", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class BuildDeviceIdRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The single argument becomes returnFehler, the only field of this request.
        ''' </summary>
        Public Sub New(ByVal returnFehler As String)
            MyBase.New
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' Response for BuildDeviceId. The result is a String at Order 0, followed by returnFehler at
    ''' Order 1.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="BuildDeviceIdResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class BuildDeviceIdResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public BuildDeviceIdResult As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the String result and the error text. Either may be Nothing if passed so.
        ''' </summary>
        Public Sub New(ByVal BuildDeviceIdResult As String, ByVal returnFehler As String)
            MyBase.New
            Me.BuildDeviceIdResult = BuildDeviceIdResult
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' Request for AddClientInformations with ten members. The credentials come first, using
    ''' Reader_Benutzername rather than Benutzername, then a byte array LogFile, then five customer
    ''' strings, then returnLogIn_Result and returnFehler at Orders 8 and 9.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="AddClientInformations", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class AddClientInformationsRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public Reader_Benutzername As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public Passwort As String
        
        ''' <summary>
        ''' A byte array sent in the message body. It starts as Nothing when the parameterless
        ''' constructor is used, and the whole array becomes part of the single request message.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public LogFile() As Byte
        
        ''' <summary>
        ''' Kundennummer, Kunde_Firma, Kunde_Name, Kunde_Vorname and Kunde_Email follow at Orders 3
        ''' to 7. All are Strings, so their constructor positions must match exactly.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=3)>  _
        Public Kundennummer As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=4)>  _
        Public Kunde_Firma As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=5)>  _
        Public Kunde_Name As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=6)>  _
        Public Kunde_Vorname As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=7)>  _
        Public Kunde_Email As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=8)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=9)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Ten arguments in Order sequence. LogFile is stored by reference, so changing the
        ''' caller's array after construction changes what this request will send.
        ''' </summary>
        Public Sub New(ByVal Reader_Benutzername As String, ByVal Passwort As String, ByVal LogFile() As Byte, ByVal Kundennummer As String, ByVal Kunde_Firma As String, ByVal Kunde_Name As String, ByVal Kunde_Vorname As String, ByVal Kunde_Email As String, ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal returnFehler As String)
            MyBase.New
            Me.Reader_Benutzername = Reader_Benutzername
            Me.Passwort = Passwort
            Me.LogFile = LogFile
            Me.Kundennummer = Kundennummer
            Me.Kunde_Firma = Kunde_Firma
            Me.Kunde_Name = Kunde_Name
            Me.Kunde_Vorname = Kunde_Vorname
            Me.Kunde_Email = Kunde_Email
            Me.returnLogIn_Result = returnLogIn_Result
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' Response for AddClientInformations. It carries a Boolean result, then returnLogIn_Result and
    ''' returnFehler.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="AddClientInformationsResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class AddClientInformationsResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public AddClientInformationsResult As Boolean
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Assigns the Boolean result first and the two return fields after it, in Order sequence.
        ''' </summary>
        Public Sub New(ByVal AddClientInformationsResult As Boolean, ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal returnFehler As String)
            MyBase.New
            Me.AddClientInformationsResult = AddClientInformationsResult
            Me.returnLogIn_Result = returnLogIn_Result
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' Request for IsEmailValidated. It sends Benutzername_or_Kundennummer, Passwort and
    ''' returnFehler, and, unlike most credentialed requests here, has no returnLogIn_Result member.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="IsEmailValidated", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class IsEmailValidatedRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public Benutzername_or_Kundennummer As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public Passwort As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Three arguments matched by position. The first two are both String, so their order is
        ''' easy to mix up.
        ''' </summary>
        Public Sub New(ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByVal returnFehler As String)
            MyBase.New
            Me.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            Me.Passwort = Passwort
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' Response for IsEmailValidated. The Boolean result is at Order 0 and returnFehler at Order 1;
    ''' there is no returnLogIn_Result, matching the request.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="IsEmailValidatedResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class IsEmailValidatedResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public IsEmailValidatedResult As Boolean
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal IsEmailValidatedResult As Boolean, ByVal returnFehler As String)
            MyBase.New
            Me.IsEmailValidatedResult = IsEmailValidatedResult
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' Request for CheckEmailExists. Its members email, userId and returnMsg are lower-case, and
    ''' because element names come from the field names, the XML elements use exactly that casing.
    ''' It uses returnMsg where the other requests use returnFehler.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="CheckEmailExists", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class CheckEmailExistsRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public email As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public userId As String
        
        ''' <summary>
        ''' returnMsg is the last body member (Order 2). Like the other return fields, it is sent
        ''' with the request and holds only what the caller set.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public returnMsg As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Copies email, userId and returnMsg in Order sequence. Email and userId are both String,
        ''' so swapping them compiles but sends each value in the wrong element.
        ''' </summary>
        Public Sub New(ByVal email As String, ByVal userId As String, ByVal returnMsg As String)
            MyBase.New
            Me.email = email
            Me.userId = userId
            Me.returnMsg = returnMsg
        End Sub
    End Class
    
End Namespace
