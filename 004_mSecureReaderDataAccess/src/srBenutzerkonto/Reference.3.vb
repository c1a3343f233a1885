' Holds the message contracts for the srBenutzerkonto service: each Request class holds the values
' sent for one operation, and each Response class holds what comes back. WCF writes the public
' fields as XML elements inside a wrapper element named by WrapperName, in ascending Order, and
' reads replies the same way. In the request/response pairs defined here, fields named result,
' returnFehler or starting with return appear in both halves, so the caller's value goes out and
' the service's value for the same name comes back. The classes have no logic and share no state.
' Option Strict Off affects only code in this file.
Option Strict Off
Option Explicit On

Imports System.Diagnostics
Imports System.ServiceModel

Namespace srBenutzerkonto
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="NewBenutzerkontoResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class NewBenutzerkontoResponse
        
        ''' <summary>
        ''' NewBenutzerkontoResponse is matched to a wrapper element named NewBenutzerkontoResponse,
        ''' and its four body members sit inside it in Order 0 to 3. NewBenutzerkontoResult has type
        ''' clsEnumeratorseSecureReaderRegisterResult. That is the same type
        ''' UpdateBenutzerkontoResponse uses for its result and the ReturnSrl classes use for
        ''' returnRegisterResult.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public NewBenutzerkontoResult As mSecureReaderDataAccess.srBenutzerkonto.clsEnumeratorseSecureReaderRegisterResult
        
        ''' <summary>
        ''' A plain String with no format rule in this class. After the parameterless constructor it
        ''' stays Nothing until something assigns it.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public returnKundennummer As String
        
        ''' <summary>
        ''' This member has a second, distinct type, clsEnumeratorseDevice_ID_Registration_Result.
        ''' The response therefore carries two independent values of different types at Order 0 and
        ''' Order 2.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public returnRegister_Device_ID_Result As mSecureReaderDataAccess.srBenutzerkonto.clsEnumeratorseDevice_ID_Registration_Result
        
        ''' <summary>
        ''' In every class of this file, returnFehler has the highest Order number, so it is always
        ''' the last element inside the wrapper.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=3)>  _
        Public returnFehler As String
        
        ''' <summary>
        ''' Leaves every field at its type's default, so String fields are Nothing. A caller can
        ''' then set only the fields it needs.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Takes the four values in the same sequence as their Order numbers (0 to 3) and stores
        ''' each in the field of the same name.
        ''' </summary>
        Public Sub New(ByVal NewBenutzerkontoResult As mSecureReaderDataAccess.srBenutzerkonto.clsEnumeratorseSecureReaderRegisterResult, ByVal returnKundennummer As String, ByVal returnRegister_Device_ID_Result As mSecureReaderDataAccess.srBenutzerkonto.clsEnumeratorseDevice_ID_Registration_Result, ByVal returnFehler As String)
            MyBase.New
            ' The parameter has the same name as the field and hides it. Without Me., this line
            ' would assign the parameter to itself and leave the field unset. The same holds for
            ' every assignment in the constructors below.
            Me.NewBenutzerkontoResult = NewBenutzerkontoResult
            Me.returnKundennummer = returnKundennummer
            Me.returnRegister_Device_ID_Result = returnRegister_Device_ID_Result
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="NewBenutzerkontoReturnSrl", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class NewBenutzerkontoReturnSrlRequest
        
        ''' <summary>
        ''' The class is named NewBenutzerkontoReturnSrlRequest, but its wrapper element is
        ''' NewBenutzerkontoReturnSrl, because the element name comes from WrapperName and not from
        ''' the class name. Renaming the class leaves the message unchanged; editing WrapperName
        ''' changes it. The class has thirty body members at Order 0 to 29. The first twenty-five
        ''' appear only here; the last five also appear in NewBenutzerkontoReturnSrlResponse.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public Emailadresse As String
        
        ''' <summary>
        ''' Stored and sent as an ordinary String. Nothing in this class transforms or checks it.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public Passwort As String
        
        ''' <summary>
        ''' Device_ID appears in every request class of this file, always at Order 2.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public Device_ID As String
        
        ''' <summary>
        ''' Anrede_Code starts the run of contact fields (Order 3 to 21). The same run appears in
        ''' both Update request classes, shifted two places later.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=3)>  _
        Public Anrede_Code As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=4)>  _
        Public Berufstitel_Code As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=5)>  _
        Public Name As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=6)>  _
        Public Vorname As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=7)>  _
        Public Firma As String
        
        ''' <summary>
        ''' Firma1 directly follows Firma at Order 8. The two are independent String fields with
        ''' separate elements.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=8)>  _
        Public Firma1 As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=9)>  _
        Public Strasse As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=10)>  _
        Public Hausnummer As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=11)>  _
        Public Postfach As String
        
        ''' <summary>
        ''' PLZ is a String, not a number, so leading characters such as zeros are sent exactly as
        ''' given.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=12)>  _
        Public PLZ As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=13)>  _
        Public Ort As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=14)>  _
        Public Land_Code As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=15)>  _
        Public Telefon As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=16)>  _
        Public Telefon_Direkt As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=17)>  _
        Public Telefon_Mobil As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=18)>  _
        Public Telefon_Privat As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=19)>  _
        Public Zusatz As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=20)>  _
        Public Fax As String
        
        ''' <summary>
        ''' Sprach_Code closes the contact run at Order 21. The next two fields differ from the
        ''' Update requests, which carry Kundennummer instead of optionalKundennummer.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=21)>  _
        Public Sprach_Code As String
        
        ''' <summary>
        ''' The name says optional, but the field is an ordinary String. The class enforces nothing,
        ''' and Nothing is a possible value.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=22)>  _
        Public optionalKundennummer As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=23)>  _
        Public Client_Anwendung_Name As String
        
        ''' <summary>
        ''' sendWelcomeEmail is the only Boolean input in this request; every other field from Order
        ''' 0 to 24 is a String. With the parameterless constructor it is False unless set.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=24)>  _
        Public sendWelcomeEmail As Boolean
        
        ''' <summary>
        ''' Begins the five return fields at Order 25 to 29. NewBenutzerkontoReturnSrlResponse has
        ''' the same names and types at Order 1 to 5, so each Order here is 24 higher:
        ''' returnKundennummer is 25 here and 1 there.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=25)>  _
        Public returnKundennummer As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=26)>  _
        Public returnRegisterResult As mSecureReaderDataAccess.srBenutzerkonto.clsEnumeratorseSecureReaderRegisterResult
        
        ''' <summary>
        ''' Uses the device-registration result type, which does not appear in the Update pair;
        ''' those classes carry only returnRegisterResult.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=27)>  _
        Public returnRegister_Device_ID_Result As mSecureReaderDataAccess.srBenutzerkonto.clsEnumeratorseDevice_ID_Registration_Result
        
        ''' <summary>
        ''' Only a String is sent here. The byte content comes back separately in the response, as
        ''' NewBenutzerkontoReturnSrlResult at Order 0.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=28)>  _
        Public returnSRL_Filename As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=29)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Takes thirty positional arguments in Order sequence. Almost all are String, so swapping
        ''' two neighbours such as Name and Vorname still compiles and sends each value under the
        ''' other element. Named arguments such as Name:=..., Vorname:=... keep call sites
        ''' unambiguous. Only the 25th argument (Boolean) and the 27th and 28th (the two result
        ''' types) differ in type.
        ''' </summary>
        Public Sub New(ByVal Emailadresse As String, ByVal Passwort As String, ByVal Device_ID As String, ByVal Anrede_Code As String, ByVal Berufstitel_Code As String, ByVal Name As String, ByVal Vorname As String, ByVal Firma As String, ByVal Firma1 As String, ByVal Strasse As String, ByVal Hausnummer As String, ByVal Postfach As String, ByVal PLZ As String, ByVal Ort As String, ByVal Land_Code As String, ByVal Telefon As String, ByVal Telefon_Direkt As String, ByVal Telefon_Mobil As String, ByVal Telefon_Privat As String, ByVal Zusatz As String, ByVal Fax As String, ByVal Sprach_Code As String, ByVal optionalKundennummer As String, ByVal Client_Anwendung_Name As String, ByVal sendWelcomeEmail As Boolean, ByVal returnKundennummer As String, ByVal returnRegisterResult As mSecureReaderDataAccess.srBenutzerkonto.clsEnumeratorseSecureReaderRegisterResult, ByVal returnRegister_Device_ID_Result As mSecureReaderDataAccess.srBenutzerkonto.clsEnumeratorseDevice_ID_Registration_Result, ByVal returnSRL_Filename As String, ByVal returnFehler As String)
            MyBase.New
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
            ' The Boolean is copied by value, so later changes to the caller's variable do not
            ' affect this field.
            Me.sendWelcomeEmail = sendWelcomeEmail
            Me.returnKundennummer = returnKundennummer
            ' The value comes from the caller's returnRegisterResult argument, and its field sits
            ' next to returnRegister_Device_ID_Result in both this request and its response.
            Me.returnRegisterResult = returnRegisterResult
            Me.returnRegister_Device_ID_Result = returnRegister_Device_ID_Result
            ' returnSRL_Filename is the fourth of the five return fields, just before
            ' returnFehler.
            Me.returnSRL_Filename = returnSRL_Filename
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="NewBenutzerkontoReturnSrlResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class NewBenutzerkontoReturnSrlResponse
        
        ''' <summary>
        ''' The wrapper element of NewBenutzerkontoReturnSrlResponse starts with a Byte array at
        ''' Order 0. The class sets no length limit, so both an empty array and Nothing can be held.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public NewBenutzerkontoReturnSrlResult() As Byte
        
        ''' <summary>
        ''' From here on, the members repeat the request's Order 25 to 29 fields in the same
        ''' sequence at Order 1 to 5.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public returnKundennummer As String
        
        ''' <summary>
        ''' Same type as the request's returnRegisterResult, so the caller can read the service's
        ''' value in the form it sent.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public returnRegisterResult As mSecureReaderDataAccess.srBenutzerkonto.clsEnumeratorseSecureReaderRegisterResult
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=3)>  _
        Public returnRegister_Device_ID_Result As mSecureReaderDataAccess.srBenutzerkonto.clsEnumeratorseDevice_ID_Registration_Result
        
        ''' <summary>
        ''' Names the byte content delivered at Order 0 of this response. The class does not check
        ''' that the two belong together.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=4)>  _
        Public returnSRL_Filename As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=5)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Takes six arguments, starting with the byte array, in Order 0 to 5.
        ''' </summary>
        Public Sub New(ByVal NewBenutzerkontoReturnSrlResult() As Byte, ByVal returnKundennummer As String, ByVal returnRegisterResult As mSecureReaderDataAccess.srBenutzerkonto.clsEnumeratorseSecureReaderRegisterResult, ByVal returnRegister_Device_ID_Result As mSecureReaderDataAccess.srBenutzerkonto.clsEnumeratorseDevice_ID_Registration_Result, ByVal returnSRL_Filename As String, ByVal returnFehler As String)
            MyBase.New
            ' Arrays are reference types, so this stores the caller's array itself, not a copy.
            ' Later changes to that array's elements show up through this field.
            Me.NewBenutzerkontoReturnSrlResult = NewBenutzerkontoReturnSrlResult
            Me.returnKundennummer = returnKundennummer
            Me.returnRegisterResult = returnRegisterResult
            Me.returnRegister_Device_ID_Result = returnRegister_Device_ID_Result
            Me.returnSRL_Filename = returnSRL_Filename
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="UpdateBenutzerkonto", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class UpdateBenutzerkontoRequest
        
        ''' <summary>
        ''' UpdateBenutzerkontoRequest has twenty-seven members at Order 0 to 26. Order 0 is
        ''' Benutzername_or_Kundennummer, and Emailadresse moves to Order 4, after Passwort_NEW. The
        ''' contact fields are therefore two places later than in the new-account request:
        ''' Anrede_Code is Order 3 there and Order 5 here, and Sprach_Code is Order 21 there and
        ''' Order 23 here.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public Benutzername_or_Kundennummer As String
        
        ''' <summary>
        ''' Passwort keeps Order 1, as in every request in this file that has a Passwort field.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public Passwort As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public Device_ID As String
        
        ''' <summary>
        ''' Passwort_NEW is a separate String at Order 3. Both Passwort and Passwort_NEW are sent,
        ''' and this class does not relate them.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=3)>  _
        Public Passwort_NEW As String
        
        ''' <summary>
        ''' Emailadresse is Order 4 here but Order 0 in NewBenutzerkontoReturnSrlRequest. Code that
        ''' builds both messages cannot share argument positions.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=4)>  _
        Public Emailadresse As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=5)>  _
        Public Anrede_Code As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=6)>  _
        Public Berufstitel_Code As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=7)>  _
        Public Name As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=8)>  _
        Public Vorname As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=9)>  _
        Public Firma As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=10)>  _
        Public Firma1 As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=11)>  _
        Public Strasse As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=12)>  _
        Public Hausnummer As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=13)>  _
        Public Postfach As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=14)>  _
        Public PLZ As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=15)>  _
        Public Ort As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=16)>  _
        Public Land_Code As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=17)>  _
        Public Telefon As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=18)>  _
        Public Telefon_Direkt As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=19)>  _
        Public Telefon_Mobil As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=20)>  _
        Public Telefon_Privat As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=21)>  _
        Public Zusatz As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=22)>  _
        Public Fax As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=23)>  _
        Public Sprach_Code As String
        
        ''' <summary>
        ''' Called Kundennummer here (Order 24), while the new-account request uses
        ''' optionalKundennummer (Order 22). Because the element names differ, one field cannot
        ''' stand in for the other.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=24)>  _
        Public Kundennummer As String
        
        ''' <summary>
        ''' Client_Anwendung_Name is Order 25 here and Order 23 in the new-account request, again
        ''' two places later.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=25)>  _
        Public Client_Anwendung_Name As String
        
        ''' <summary>
        ''' The only field in this request that also appears in UpdateBenutzerkontoResponse, where
        ''' it is at Order 1.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=26)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Twenty-seven positional String arguments in Order sequence. Passwort (2nd) and
        ''' Passwort_NEW (4th) have only Device_ID between them and share a type, so an argument
        ''' slip between them compiles unnoticed.
        ''' </summary>
        Public Sub New(ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByVal Device_ID As String, ByVal Passwort_NEW As String, ByVal Emailadresse As String, ByVal Anrede_Code As String, ByVal Berufstitel_Code As String, ByVal Name As String, ByVal Vorname As String, ByVal Firma As String, ByVal Firma1 As String, ByVal Strasse As String, ByVal Hausnummer As String, ByVal Postfach As String, ByVal PLZ As String, ByVal Ort As String, ByVal Land_Code As String, ByVal Telefon As String, ByVal Telefon_Direkt As String, ByVal Telefon_Mobil As String, ByVal Telefon_Privat As String, ByVal Zusatz As String, ByVal Fax As String, ByVal Sprach_Code As String, ByVal Kundennummer As String, ByVal Client_Anwendung_Name As String, ByVal returnFehler As String)
            MyBase.New
            Me.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            Me.Passwort = Passwort
            Me.Device_ID = Device_ID
            ' Passwort_NEW is assigned separately from Passwort. The constructor keeps both values
            ' as given.
            Me.Passwort_NEW = Passwort_NEW
            Me.Emailadresse = Emailadresse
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
            Me.Kundennummer = Kundennummer
            Me.Client_Anwendung_Name = Client_Anwendung_Name
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="UpdateBenutzerkontoResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class UpdateBenutzerkontoResponse
        
        ''' <summary>
        ''' UpdateBenutzerkontoResponse has two members. Its result type matches
        ''' NewBenutzerkontoResult, so both values can be handled by the same code.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public UpdateBenutzerkontoResult As mSecureReaderDataAccess.srBenutzerkonto.clsEnumeratorseSecureReaderRegisterResult
        
        ''' <summary>
        ''' returnFehler is at Order 1, matching the request's Order 26 field of the same name.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Takes the result and returnFehler in Order 0 and 1 and stores them in their fields.
        ''' </summary>
        Public Sub New(ByVal UpdateBenutzerkontoResult As mSecureReaderDataAccess.srBenutzerkonto.clsEnumeratorseSecureReaderRegisterResult, ByVal returnFehler As String)
            MyBase.New
            Me.UpdateBenutzerkontoResult = UpdateBenutzerkontoResult
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="UpdateBenutzerkontoReturnSrl", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class UpdateBenutzerkontoReturnSrlRequest
        
        ''' <summary>
        ''' UpdateBenutzerkontoReturnSrlRequest matches UpdateBenutzerkontoRequest field for field
        ''' at Order 0 to 25. After that it inserts returnRegisterResult at 26 and
        ''' returnSRL_Filename at 27, which pushes returnFehler from 26 to 28. It has no
        ''' returnKundennummer or device-registration result field.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public Benutzername_or_Kundennummer As String
        
        ''' <summary>
        ''' Passwort is at Order 1 and Passwort_NEW at Order 3, as in UpdateBenutzerkontoRequest.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public Passwort As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public Device_ID As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=3)>  _
        Public Passwort_NEW As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=4)>  _
        Public Emailadresse As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=5)>  _
        Public Anrede_Code As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=6)>  _
        Public Berufstitel_Code As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=7)>  _
        Public Name As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=8)>  _
        Public Vorname As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=9)>  _
        Public Firma As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=10)>  _
        Public Firma1 As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=11)>  _
        Public Strasse As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=12)>  _
        Public Hausnummer As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=13)>  _
        Public Postfach As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=14)>  _
        Public PLZ As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=15)>  _
        Public Ort As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=16)>  _
        Public Land_Code As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=17)>  _
        Public Telefon As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=18)>  _
        Public Telefon_Direkt As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=19)>  _
        Public Telefon_Mobil As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=20)>  _
        Public Telefon_Privat As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=21)>  _
        Public Zusatz As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=22)>  _
        Public Fax As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=23)>  _
        Public Sprach_Code As String
        
        ''' <summary>
        ''' Kundennummer is at Order 24, the same position as in UpdateBenutzerkontoRequest.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=24)>  _
        Public Kundennummer As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=25)>  _
        Public Client_Anwendung_Name As String
        
        ''' <summary>
        ''' Sent at Order 26 here and returned at Order 1 in UpdateBenutzerkontoReturnSrlResponse.
        ''' That is 25 places earlier, because the response holds only the byte array before it.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=26)>  _
        Public returnRegisterResult As mSecureReaderDataAccess.srBenutzerkonto.clsEnumeratorseSecureReaderRegisterResult
        
        ''' <summary>
        ''' returnSRL_Filename moves from Order 27 here to Order 2 in the response.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=27)>  _
        Public returnSRL_Filename As String
        
        ''' <summary>
        ''' returnFehler is Order 28 here and Order 3 in the response.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=28)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Twenty-nine positional arguments. The first twenty-six are Strings in the same sequence
        ''' as UpdateBenutzerkontoRequest's constructor; only the 27th, the result type, differs in
        ''' type. Named arguments avoid silent swaps.
        ''' </summary>
        Public Sub New(ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByVal Device_ID As String, ByVal Passwort_NEW As String, ByVal Emailadresse As String, ByVal Anrede_Code As String, ByVal Berufstitel_Code As String, ByVal Name As String, ByVal Vorname As String, ByVal Firma As String, ByVal Firma1 As String, ByVal Strasse As String, ByVal Hausnummer As String, ByVal Postfach As String, ByVal PLZ As String, ByVal Ort As String, ByVal Land_Code As String, ByVal Telefon As String, ByVal Telefon_Direkt As String, ByVal Telefon_Mobil As String, ByVal Telefon_Privat As String, ByVal Zusatz As String, ByVal Fax As String, ByVal Sprach_Code As String, ByVal Kundennummer As String, ByVal Client_Anwendung_Name As String, ByVal returnRegisterResult As mSecureReaderDataAccess.srBenutzerkonto.clsEnumeratorseSecureReaderRegisterResult, ByVal returnSRL_Filename As String, ByVal returnFehler As String)
            MyBase.New
            Me.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            Me.Passwort = Passwort
            Me.Device_ID = Device_ID
            Me.Passwort_NEW = Passwort_NEW
            Me.Emailadresse = Emailadresse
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
            Me.Kundennummer = Kundennummer
            Me.Client_Anwendung_Name = Client_Anwendung_Name
            ' These three lines fill the fields that also travel back in the response.
            Me.returnRegisterResult = returnRegisterResult
            Me.returnSRL_Filename = returnSRL_Filename
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="UpdateBenutzerkontoReturnSrlResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class UpdateBenutzerkontoReturnSrlResponse
        
        ''' <summary>
        ''' The response opens with the byte array at Order 0. After it come the request's three
        ''' return fields in the same relative order at Order 1 to 3.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public UpdateBenutzerkontoReturnSrlResult() As Byte
        
        ''' <summary>
        ''' Uses the same register-result type as the request field with this name.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public returnRegisterResult As mSecureReaderDataAccess.srBenutzerkonto.clsEnumeratorseSecureReaderRegisterResult
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public returnSRL_Filename As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=3)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Four arguments in Order 0 to 3, starting with the byte array.
        ''' </summary>
        Public Sub New(ByVal UpdateBenutzerkontoReturnSrlResult() As Byte, ByVal returnRegisterResult As mSecureReaderDataAccess.srBenutzerkonto.clsEnumeratorseSecureReaderRegisterResult, ByVal returnSRL_Filename As String, ByVal returnFehler As String)
            MyBase.New
            ' Stores the caller's array reference itself, so the field and the argument share one
            ' array.
            Me.UpdateBenutzerkontoReturnSrlResult = UpdateBenutzerkontoReturnSrlResult
            Me.returnRegisterResult = returnRegisterResult
            Me.returnSRL_Filename = returnSRL_Filename
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="CheckBenutzerkonto", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class CheckBenutzerkontoRequest
        
        ''' <summary>
        ''' CheckBenutzerkontoRequest has five members. The first three at Order 0 to 2 have the
        ''' same names and positions as in ResendValidationEmailRequest. result and returnFehler at
        ''' Order 3 and 4 also appear in CheckBenutzerkontoResponse.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public Benutzername_or_Kundennummer As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public Passwort As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public Device_ID As String
        
        ''' <summary>
        ''' result uses clsEnumeratorseSecureReaderLogInResult, a different type from the
        ''' register-result type in the New and Update classes. Values of one cannot be assigned to
        ''' the other without conversion.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=3)>  _
        Public result As mSecureReaderDataAccess.srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult
        
        ''' <summary>
        ''' returnFehler moves from Order 4 here to Order 2 in the response.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=4)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Five arguments in Order sequence: three Strings, the log-in result value, then
        ''' returnFehler.
        ''' </summary>
        Public Sub New(ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByVal Device_ID As String, ByVal result As mSecureReaderDataAccess.srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult, ByVal returnFehler As String)
            MyBase.New
            Me.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            Me.Passwort = Passwort
            Me.Device_ID = Device_ID
            Me.result = result
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="CheckBenutzerkontoResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class CheckBenutzerkontoResponse
        
        ''' <summary>
        ''' CheckBenutzerkontoResponse starts with a Benutzer object at Order 0. After the
        ''' parameterless constructor it is Nothing, so code reading it must allow for Nothing if
        ''' the field was never set.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public CheckBenutzerkontoResult As mSecureReaderDataAccess.srBenutzerkonto.Benutzer
        
        ''' <summary>
        ''' result is at Order 1 here. It matches the request's result at Order 3, with the same
        ''' type.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public result As mSecureReaderDataAccess.srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Three arguments: the Benutzer reference (stored, not copied), the log-in result and
        ''' returnFehler.
        ''' </summary>
        Public Sub New(ByVal CheckBenutzerkontoResult As mSecureReaderDataAccess.srBenutzerkonto.Benutzer, ByVal result As mSecureReaderDataAccess.srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult, ByVal returnFehler As String)
            MyBase.New
            Me.CheckBenutzerkontoResult = CheckBenutzerkontoResult
            Me.result = result
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetByCredentialsKey", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class GetByCredentialsKeyRequest
        
        ''' <summary>
        ''' GetByCredentialsKeyRequest has the same shape as CheckBenutzerkontoRequest, except that
        ''' one CredKey replaces the Benutzername_or_Kundennummer and Passwort pair. It has four
        ''' members instead of five, so result and returnFehler are at Order 2 and 3 instead of 3
        ''' and 4.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public CredKey As String
        
        ''' <summary>
        ''' Device_ID is at Order 1 here, one place earlier than in the other requests, because
        ''' CredKey alone comes before it.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public Device_ID As String
        
        ''' <summary>
        ''' Same log-in result type as in CheckBenutzerkontoRequest, so both requests can be filled
        ''' from one variable of that type.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public result As mSecureReaderDataAccess.srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=3)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Four arguments in Order 0 to 3, stored in the same-named fields.
        ''' </summary>
        Public Sub New(ByVal CredKey As String, ByVal Device_ID As String, ByVal result As mSecureReaderDataAccess.srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult, ByVal returnFehler As String)
            MyBase.New
            Me.CredKey = CredKey
            Me.Device_ID = Device_ID
            Me.result = result
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetByCredentialsKeyResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class GetByCredentialsKeyResponse
        
        ''' <summary>
        ''' GetByCredentialsKeyResponse has the same member layout as CheckBenutzerkontoResponse: a
        ''' Benutzer at Order 0, result at 1 and returnFehler at 2. They are still two separate
        ''' classes, so an instance of one is not an instance of the other.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public GetByCredentialsKeyResult As mSecureReaderDataAccess.srBenutzerkonto.Benutzer
        
        ''' <summary>
        ''' Matches the request's result at Order 2. Both use
        ''' clsEnumeratorseSecureReaderLogInResult.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public result As mSecureReaderDataAccess.srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the Benutzer reference, the log-in result and returnFehler in Order sequence.
        ''' </summary>
        Public Sub New(ByVal GetByCredentialsKeyResult As mSecureReaderDataAccess.srBenutzerkonto.Benutzer, ByVal result As mSecureReaderDataAccess.srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult, ByVal returnFehler As String)
            MyBase.New
            Me.GetByCredentialsKeyResult = GetByCredentialsKeyResult
            Me.result = result
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="ResendValidationEmail", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Partial Public Class ResendValidationEmailRequest
        
        ''' <summary>
        ''' ResendValidationEmailRequest reuses the first three members of CheckBenutzerkontoRequest
        ''' at the same Orders. It has no result field, so returnFehler sits at Order 3.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public Benutzername_or_Kundennummer As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public Passwort As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public Device_ID As String
        
        ''' <summary>
        ''' returnFehler is the only field in this request that is not part of the account input.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=3)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Four String arguments in Order 0 to 3. Because all share one type, their position alone
        ''' decides which element each value fills.
        ''' </summary>
        Public Sub New(ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByVal Device_ID As String, ByVal returnFehler As String)
            MyBase.New
            Me.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            Me.Passwort = Passwort
            Me.Device_ID = Device_ID
            Me.returnFehler = returnFehler
        End Sub
    End Class
End Namespace
