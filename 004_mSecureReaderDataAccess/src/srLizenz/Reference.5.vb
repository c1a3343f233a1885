' Defines the wrapped WCF message contracts for six operations of a license service:
' SearchLizenzVertrag, SearchLizenzVertragSet, UseLizenzNummerReg, GetLizenzDateiOhneCache,
' UseLizenzNummerNextFree and UseLizenzNummerNextFreeReg. Each operation has a Request class,
' whose public fields form the body of the outgoing message, and a Response class, whose fields
' are filled from the reply; both wrap their body in an element named by WrapperName. Every
' request starts with the same three credential fields and carries a returnLogIn_Result, and every
' field whose name begins with return, plus aBenutzer_ID, appears in both halves of its pair, so
' the value goes out with the request and the server's value for the same name comes back in the
' response. The classes hold no logic: a parameterless constructor leaves fields at their
' defaults, a full constructor copies each argument into the field of the same name, and the Order
' values fix the element sequence the service side reads.
Option Strict On
Option Explicit On

Imports System

Namespace srLizenz
    
    ''' <summary>
    ''' Request body for SearchLizenzVertrag: the credentials and device ID, then the filter fields
    ''' (contract ID, owner ID, email and TCP/IP patterns, status), then three return fields that
    ''' reappear in SearchLizenzVertragResponse. No Name is given in any MessageBodyMemberAttribute,
    ''' so each field name is also its XML element name, and renaming a field changes the message
    ''' the service receives.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="SearchLizenzVertrag", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class SearchLizenzVertragRequest
        
        ''' <summary>
        ''' The Order values 0 to 10 set the sequence of the elements inside the wrapper element;
        ''' inserting a member or renumbering one shifts every later element out of the position the
        ''' receiving side expects.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public Benutzername_or_Kundennummer As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public Passwort As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public Device_ID As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=3)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=4)>  _
        Public Lizenz_Vertrag_ID As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=5)>  _
        Public Owner_ID As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=6)>  _
        Public Email_to_match_Pattern As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=7)>  _
        Public TCPIP_to_match_Pattern As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=8)>  _
        Public Status As clsEnumeratorseObjectStatus
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=9)>  _
        Public returnEmail_validation_Result As clsEnumeratorseEmailadresse_Pruefung_Result
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=10)>  _
        Public returnFehler As String
        
        ''' <summary>
        ''' Leaves every field at its type's default, for example Nothing for each String, so any
        ''' field not assigned afterwards goes out with that default.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Assigns the arguments in the same sequence as the Order values; the Me. prefix is
        ''' required because each parameter has the same name as the field it sets and shadows it
        ''' inside the constructor.
        ''' </summary>
        Public Sub New(ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByVal Device_ID As String, ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal Lizenz_Vertrag_ID As String, ByVal Owner_ID As String, ByVal Email_to_match_Pattern As String, ByVal TCPIP_to_match_Pattern As String, ByVal Status As clsEnumeratorseObjectStatus, ByVal returnEmail_validation_Result As clsEnumeratorseEmailadresse_Pruefung_Result, ByVal returnFehler As String)
            MyBase.New
            Me.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            Me.Passwort = Passwort
            Me.Device_ID = Device_ID
            Me.returnLogIn_Result = returnLogIn_Result
            Me.Lizenz_Vertrag_ID = Lizenz_Vertrag_ID
            Me.Owner_ID = Owner_ID
            Me.Email_to_match_Pattern = Email_to_match_Pattern
            Me.TCPIP_to_match_Pattern = TCPIP_to_match_Pattern
            Me.Status = Status
            Me.returnEmail_validation_Result = returnEmail_validation_Result
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply of SearchLizenzVertrag: the matching contracts as a List(Of Lizenz_Vertrag) at Order
    ''' 0, followed by the three return fields that the request also carried. The list field is
    ''' Nothing until something sets it, so a caller reading it should handle Nothing as well as an
    ''' empty list.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="SearchLizenzVertragResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class SearchLizenzVertragResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public SearchLizenzVertragResult As System.Collections.Generic.List(Of Lizenz_Vertrag)
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public returnEmail_validation_Result As clsEnumeratorseEmailadresse_Pruefung_Result
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=3)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Stores the list reference as given rather than copying its items, so later changes to
        ''' the caller's list are visible through SearchLizenzVertragResult.
        ''' </summary>
        Public Sub New(ByVal SearchLizenzVertragResult As System.Collections.Generic.List(Of Lizenz_Vertrag), ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal returnEmail_validation_Result As clsEnumeratorseEmailadresse_Pruefung_Result, ByVal returnFehler As String)
            MyBase.New
            Me.SearchLizenzVertragResult = SearchLizenzVertragResult
            Me.returnLogIn_Result = returnLogIn_Result
            Me.returnEmail_validation_Result = returnEmail_validation_Result
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' Field for field, with the same types and the same Order values, this matches
    ''' SearchLizenzVertragRequest; only the wrapper element name differs, and its reply,
    ''' SearchLizenzVertragSetResponse, carries Lizenz_VertragSet items instead of Lizenz_Vertrag.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="SearchLizenzVertragSet", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class SearchLizenzVertragSetRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public Benutzername_or_Kundennummer As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public Passwort As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public Device_ID As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=3)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=4)>  _
        Public Lizenz_Vertrag_ID As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=5)>  _
        Public Owner_ID As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=6)>  _
        Public Email_to_match_Pattern As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=7)>  _
        Public TCPIP_to_match_Pattern As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=8)>  _
        Public Status As clsEnumeratorseObjectStatus
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=9)>  _
        Public returnEmail_validation_Result As clsEnumeratorseEmailadresse_Pruefung_Result
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=10)>  _
        Public returnFehler As String
        
        ''' <summary>
        ''' Leaves all eleven fields at their defaults, exactly like the parameterless constructor
        ''' of SearchLizenzVertragRequest.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Takes the same arguments in the same sequence as SearchLizenzVertragRequest's full
        ''' constructor, so a call written for one compiles against the other; only the wrapper of
        ''' the message produced differs.
        ''' </summary>
        Public Sub New(ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByVal Device_ID As String, ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal Lizenz_Vertrag_ID As String, ByVal Owner_ID As String, ByVal Email_to_match_Pattern As String, ByVal TCPIP_to_match_Pattern As String, ByVal Status As clsEnumeratorseObjectStatus, ByVal returnEmail_validation_Result As clsEnumeratorseEmailadresse_Pruefung_Result, ByVal returnFehler As String)
            MyBase.New
            Me.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            Me.Passwort = Passwort
            Me.Device_ID = Device_ID
            Me.returnLogIn_Result = returnLogIn_Result
            Me.Lizenz_Vertrag_ID = Lizenz_Vertrag_ID
            Me.Owner_ID = Owner_ID
            Me.Email_to_match_Pattern = Email_to_match_Pattern
            Me.TCPIP_to_match_Pattern = TCPIP_to_match_Pattern
            Me.Status = Status
            Me.returnEmail_validation_Result = returnEmail_validation_Result
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' Same layout as SearchLizenzVertragResponse except that the Order 0 member is named
    ''' SearchLizenzVertragSetResult and holds a List(Of Lizenz_VertragSet), so the element name of
    ''' the result differs too.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="SearchLizenzVertragSetResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class SearchLizenzVertragSetResponse
        
        ''' <summary>
        ''' Nothing until the reply or the full constructor sets it; like the plain search result,
        ''' callers should handle Nothing as well as an empty list.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public SearchLizenzVertragSetResult As System.Collections.Generic.List(Of Lizenz_VertragSet)
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public returnEmail_validation_Result As clsEnumeratorseEmailadresse_Pruefung_Result
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=3)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Copies the four arguments in Order sequence, keeping the list reference rather than a
        ''' copy of its items.
        ''' </summary>
        Public Sub New(ByVal SearchLizenzVertragSetResult As System.Collections.Generic.List(Of Lizenz_VertragSet), ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal returnEmail_validation_Result As clsEnumeratorseEmailadresse_Pruefung_Result, ByVal returnFehler As String)
            MyBase.New
            Me.SearchLizenzVertragSetResult = SearchLizenzVertragSetResult
            Me.returnLogIn_Result = returnLogIn_Result
            Me.returnEmail_validation_Result = returnEmail_validation_Result
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' Request for UseLizenzNummerReg. Here uiLanguageId, a Short at Order 3, follows the
    ''' credentials and pushes returnLogIn_Result to Order 4, whereas in both search requests it
    ''' sits at Order 3. aLizenz_Nummer is sent only in the request, while aBenutzer_ID,
    ''' returnMessage and returnFehler also appear in UseLizenzNummerRegResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="UseLizenzNummerReg", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class UseLizenzNummerRegRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public Benutzername_or_Kundennummer As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public Passwort As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public Device_ID As String
        
        ''' <summary>
        ''' A Short, so values are limited to -32768 through 32767; under Option Strict On, passing
        ''' an Integer variable to the full constructor needs an explicit CShort, while a literal
        ''' such as 7 converts because it is a constant in range.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=3)>  _
        Public uiLanguageId As Short
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=4)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=5)>  _
        Public aBenutzer_ID As String
        
        ''' <summary>
        ''' Appears only in this request; the response does not send it back.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=6)>  _
        Public aLizenz_Nummer As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=7)>  _
        Public returnMessage As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=8)>  _
        Public returnFehler As String
        
        ''' <summary>
        ''' Leaves uiLanguageId at 0 and every String at Nothing, so a caller that skips the
        ''' language must accept 0 being sent.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Nine arguments in Order sequence; six of them are Strings, so swapping two compiles
        ''' without complaint, and named arguments make such a mix-up visible.
        ''' </summary>
        Public Sub New(ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByVal Device_ID As String, ByVal uiLanguageId As Short, ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal aBenutzer_ID As String, ByVal aLizenz_Nummer As String, ByVal returnMessage As String, ByVal returnFehler As String)
            MyBase.New
            Me.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            Me.Passwort = Passwort
            Me.Device_ID = Device_ID
            Me.uiLanguageId = uiLanguageId
            Me.returnLogIn_Result = returnLogIn_Result
            Me.aBenutzer_ID = aBenutzer_ID
            Me.aLizenz_Nummer = aLizenz_Nummer
            Me.returnMessage = returnMessage
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply of UseLizenzNummerReg: the operation's result at Order 0 is a
    ''' clsEnumeratorseLizenz_Client_Registration_Result rather than data, followed by the four
    ''' values shared with the request; uiLanguageId and aLizenz_Nummer are not part of the reply.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="UseLizenzNummerRegResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class UseLizenzNummerRegResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public UseLizenzNummerRegResult As clsEnumeratorseLizenz_Client_Registration_Result
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        ''' <summary>
        ''' Holds the value contained in the reply, which is independent of what the request's
        ''' aBenutzer_ID field held when it was sent.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public aBenutzer_ID As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=3)>  _
        Public returnMessage As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=4)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Copies the result and the four shared values in Order sequence; nothing is derived or
        ''' checked.
        ''' </summary>
        Public Sub New(ByVal UseLizenzNummerRegResult As clsEnumeratorseLizenz_Client_Registration_Result, ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal aBenutzer_ID As String, ByVal returnMessage As String, ByVal returnFehler As String)
            MyBase.New
            Me.UseLizenzNummerRegResult = UseLizenzNummerRegResult
            Me.returnLogIn_Result = returnLogIn_Result
            Me.aBenutzer_ID = aBenutzer_ID
            Me.returnMessage = returnMessage
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' Request for GetLizenzDateiOhneCache: the credentials, returnLogIn_Result at Order 3,
    ''' aBenutzer_ID, then returnFilename and returnFehler. Unlike the three UseLizenzNummer
    ''' requests it has no uiLanguageId, so its Order numbering matches the search requests up to
    ''' Order 3.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetLizenzDateiOhneCache", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class GetLizenzDateiOhneCacheRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public Benutzername_or_Kundennummer As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public Passwort As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public Device_ID As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=3)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=4)>  _
        Public aBenutzer_ID As String
        
        ''' <summary>
        ''' Outgoing value only; the response has its own returnFilename next to the byte array, and
        ''' that is the one to read after the call.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=5)>  _
        Public returnFilename As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=6)>  _
        Public returnFehler As String
        
        ''' <summary>
        ''' Leaves all seven fields at their defaults, returnLogIn_Result included.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Seven arguments, copied in Order sequence into the fields of the same name.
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
    ''' Reply of GetLizenzDateiOhneCache: a Byte array at Order 0 followed by the four values shared
    ''' with the request. The parentheses after GetLizenzDateiOhneCacheResult make the field itself
    ''' an array of Byte; it stays Nothing unless the reply or the full constructor sets it, so
    ''' check for Nothing before reading its Length.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="GetLizenzDateiOhneCacheResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class GetLizenzDateiOhneCacheResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public GetLizenzDateiOhneCacheResult() As Byte
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public aBenutzer_ID As String
        
        ''' <summary>
        ''' Travels in the same reply as the byte array, so a caller receives the bytes and this
        ''' name together in one message.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=3)>  _
        Public returnFilename As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=4)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Keeps the array reference as given rather than a copy, so later writes to the caller's
        ''' array show through GetLizenzDateiOhneCacheResult.
        ''' </summary>
        Public Sub New(ByVal GetLizenzDateiOhneCacheResult() As Byte, ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal aBenutzer_ID As String, ByVal returnFilename As String, ByVal returnFehler As String)
            MyBase.New
            Me.GetLizenzDateiOhneCacheResult = GetLizenzDateiOhneCacheResult
            Me.returnLogIn_Result = returnLogIn_Result
            Me.aBenutzer_ID = aBenutzer_ID
            Me.returnFilename = returnFilename
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' Request for UseLizenzNummerNextFree, the largest contract here with thirteen members at
    ''' Order 0 to 12. Besides the credentials and uiLanguageId, its inputs are aBenutzer_ID and
    ''' aLizenz_Vertrag_ID (a contract ID, not the license number that UseLizenzNummerRegRequest
    ''' sends); aBenutzer_ID and the seven return fields all reappear in
    ''' UseLizenzNummerNextFreeResponse.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="UseLizenzNummerNextFree", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class UseLizenzNummerNextFreeRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public Benutzername_or_Kundennummer As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public Passwort As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public Device_ID As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=3)>  _
        Public uiLanguageId As Short
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=4)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=5)>  _
        Public aBenutzer_ID As String
        
        ''' <summary>
        ''' Sent only in the request; the response carries no aLizenz_Vertrag_ID.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=6)>  _
        Public aLizenz_Vertrag_ID As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=7)>  _
        Public returnUsedLizenzNumber As String
        
        ''' <summary>
        ''' An Integer, so the parameterless constructor sends 0, and a 0 sent here cannot be told
        ''' apart from a field that was never set.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=8)>  _
        Public returnAnzahl_freie_Lizenz_Clients As Integer
        
        ''' <summary>
        ''' Same type as the result of UseLizenzNummerRegResponse, but here it is a return field
        ''' present in both messages instead of the operation's result.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=9)>  _
        Public returnLizenz_Nummer_Registrierung As clsEnumeratorseLizenz_Client_Registration_Result
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=10)>  _
        Public returnMessage As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=11)>  _
        Public returnFilename As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=12)>  _
        Public returnFehler As String
        
        ''' <summary>
        ''' Leaves every field at its default: 0 for uiLanguageId and
        ''' returnAnzahl_freie_Lizenz_Clients, Nothing for each String.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Thirteen arguments in Order sequence, nine of them Strings; positional calls can swap
        ''' two Strings without a compile error, and named arguments make such a mix-up visible.
        ''' </summary>
        Public Sub New(ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByVal Device_ID As String, ByVal uiLanguageId As Short, ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal aBenutzer_ID As String, ByVal aLizenz_Vertrag_ID As String, ByVal returnUsedLizenzNumber As String, ByVal returnAnzahl_freie_Lizenz_Clients As Integer, ByVal returnLizenz_Nummer_Registrierung As clsEnumeratorseLizenz_Client_Registration_Result, ByVal returnMessage As String, ByVal returnFilename As String, ByVal returnFehler As String)
            MyBase.New
            Me.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            Me.Passwort = Passwort
            Me.Device_ID = Device_ID
            Me.uiLanguageId = uiLanguageId
            Me.returnLogIn_Result = returnLogIn_Result
            Me.aBenutzer_ID = aBenutzer_ID
            Me.aLizenz_Vertrag_ID = aLizenz_Vertrag_ID
            Me.returnUsedLizenzNumber = returnUsedLizenzNumber
            Me.returnAnzahl_freie_Lizenz_Clients = returnAnzahl_freie_Lizenz_Clients
            Me.returnLizenz_Nummer_Registrierung = returnLizenz_Nummer_Registrierung
            Me.returnMessage = returnMessage
            Me.returnFilename = returnFilename
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply of UseLizenzNummerNextFree: a Byte array at Order 0, as in
    ''' GetLizenzDateiOhneCacheResponse, with returnFilename among the other members; the remaining
    ''' seven members repeat the fields the request also carried, from returnLogIn_Result through
    ''' returnFehler.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="UseLizenzNummerNextFreeResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class UseLizenzNummerNextFreeResponse
        
        ''' <summary>
        ''' A Byte array, declared with the parentheses after the name; it is Nothing unless set, so
        ''' test for Nothing before using it.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public UseLizenzNummerNextFreeResult() As Byte
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public aBenutzer_ID As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=3)>  _
        Public returnUsedLizenzNumber As String
        
        ''' <summary>
        ''' An Integer, so if the reply does not set it, reading it yields 0 rather than Nothing.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=4)>  _
        Public returnAnzahl_freie_Lizenz_Clients As Integer
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=5)>  _
        Public returnLizenz_Nummer_Registrierung As clsEnumeratorseLizenz_Client_Registration_Result
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=6)>  _
        Public returnMessage As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=7)>  _
        Public returnFilename As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=8)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Keeps the byte array reference as given and copies the other eight values in Order
        ''' sequence.
        ''' </summary>
        Public Sub New(ByVal UseLizenzNummerNextFreeResult() As Byte, ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal aBenutzer_ID As String, ByVal returnUsedLizenzNumber As String, ByVal returnAnzahl_freie_Lizenz_Clients As Integer, ByVal returnLizenz_Nummer_Registrierung As clsEnumeratorseLizenz_Client_Registration_Result, ByVal returnMessage As String, ByVal returnFilename As String, ByVal returnFehler As String)
            MyBase.New
            Me.UseLizenzNummerNextFreeResult = UseLizenzNummerNextFreeResult
            Me.returnLogIn_Result = returnLogIn_Result
            Me.aBenutzer_ID = aBenutzer_ID
            Me.returnUsedLizenzNumber = returnUsedLizenzNumber
            Me.returnAnzahl_freie_Lizenz_Clients = returnAnzahl_freie_Lizenz_Clients
            Me.returnLizenz_Nummer_Registrierung = returnLizenz_Nummer_Registrierung
            Me.returnMessage = returnMessage
            Me.returnFilename = returnFilename
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' Request for UseLizenzNummerNextFreeReg: the same members as UseLizenzNummerNextFreeRequest
    ''' minus returnLizenz_Nummer_Registrierung and returnFilename. Order therefore ends at 10
    ''' instead of 12, with returnMessage at 9 and returnFehler at 10, so the two requests cannot
    ''' share one element sequence.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="UseLizenzNummerNextFreeReg", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class UseLizenzNummerNextFreeRegRequest
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public Benutzername_or_Kundennummer As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public Passwort As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public Device_ID As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=3)>  _
        Public uiLanguageId As Short
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=4)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=5)>  _
        Public aBenutzer_ID As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=6)>  _
        Public aLizenz_Vertrag_ID As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=7)>  _
        Public returnUsedLizenzNumber As String
        
        ''' <summary>
        ''' An Integer, as in UseLizenzNummerNextFreeRequest, so the default 0 goes out when the
        ''' caller leaves it unset.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=8)>  _
        Public returnAnzahl_freie_Lizenz_Clients As Integer
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=9)>  _
        Public returnMessage As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=10)>  _
        Public returnFehler As String
        
        ''' <summary>
        ''' Leaves every field at its default, with 0 for the Short and Integer fields.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Eleven arguments in Order sequence; the argument list differs from
        ''' UseLizenzNummerNextFreeRequest's constructor, so calls cannot be moved between the two
        ''' unchanged.
        ''' </summary>
        Public Sub New(ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByVal Device_ID As String, ByVal uiLanguageId As Short, ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal aBenutzer_ID As String, ByVal aLizenz_Vertrag_ID As String, ByVal returnUsedLizenzNumber As String, ByVal returnAnzahl_freie_Lizenz_Clients As Integer, ByVal returnMessage As String, ByVal returnFehler As String)
            MyBase.New
            Me.Benutzername_or_Kundennummer = Benutzername_or_Kundennummer
            Me.Passwort = Passwort
            Me.Device_ID = Device_ID
            Me.uiLanguageId = uiLanguageId
            Me.returnLogIn_Result = returnLogIn_Result
            Me.aBenutzer_ID = aBenutzer_ID
            Me.aLizenz_Vertrag_ID = aLizenz_Vertrag_ID
            Me.returnUsedLizenzNumber = returnUsedLizenzNumber
            Me.returnAnzahl_freie_Lizenz_Clients = returnAnzahl_freie_Lizenz_Clients
            Me.returnMessage = returnMessage
            Me.returnFehler = returnFehler
        End Sub
    End Class
    
    ''' <summary>
    ''' Reply of UseLizenzNummerNextFreeReg: the registration result is the operation's result at
    ''' Order 0 rather than a return field, and unlike UseLizenzNummerNextFreeResponse there is no
    ''' byte array and no returnFilename.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="UseLizenzNummerNextFreeRegResponse", WrapperNamespace:="http://tempuri.org/", IsWrapped:=true)>  _
    Public Class UseLizenzNummerNextFreeRegResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=0)>  _
        Public UseLizenzNummerNextFreeRegResult As clsEnumeratorseLizenz_Client_Registration_Result
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=1)>  _
        Public returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=2)>  _
        Public aBenutzer_ID As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=3)>  _
        Public returnUsedLizenzNumber As String
        
        ''' <summary>
        ''' An Integer, so a reply that leaves it out reads as 0.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=4)>  _
        Public returnAnzahl_freie_Lizenz_Clients As Integer
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=5)>  _
        Public returnMessage As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://tempuri.org/", Order:=6)>  _
        Public returnFehler As String
        
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Copies the registration result and the six shared values in Order sequence; nothing is
        ''' derived or checked.
        ''' </summary>
        Public Sub New(ByVal UseLizenzNummerNextFreeRegResult As clsEnumeratorseLizenz_Client_Registration_Result, ByVal returnLogIn_Result As clsEnumeratorseSecureReaderLogInResult, ByVal aBenutzer_ID As String, ByVal returnUsedLizenzNumber As String, ByVal returnAnzahl_freie_Lizenz_Clients As Integer, ByVal returnMessage As String, ByVal returnFehler As String)
            MyBase.New
            Me.UseLizenzNummerNextFreeRegResult = UseLizenzNummerNextFreeRegResult
            Me.returnLogIn_Result = returnLogIn_Result
            Me.aBenutzer_ID = aBenutzer_ID
            Me.returnUsedLizenzNumber = returnUsedLizenzNumber
            Me.returnAnzahl_freie_Lizenz_Clients = returnAnzahl_freie_Lizenz_Clients
            Me.returnMessage = returnMessage
            Me.returnFehler = returnFehler
        End Sub
    End Class
End Namespace
