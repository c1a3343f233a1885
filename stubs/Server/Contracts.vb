' Stand-in for the publisher's web services: the sync-only service contracts this stand-in serves, carrying only the operations the program calls, with the names, namespace and Action/ReplyAction strings of 004's contracts.
Namespace Global.Server

  <ServiceContract(Name:="Isr2Stammdaten", [Namespace]:="http://tempuri.org/")>
  Public Interface Isr2Stammdaten
    <OperationContract(Action:="http://tempuri.org/Isr2Stammdaten/ECHO", ReplyAction:="http://tempuri.org/Isr2Stammdaten/ECHOResponse")>
    Function ECHO() As Date
    <OperationContract(Action:="http://tempuri.org/Isr2Stammdaten/ClientCpip", ReplyAction:="http://tempuri.org/Isr2Stammdaten/ClientCpipResponse")>
    Function ClientCpip(ByRef returnMsg As String) As String
    <OperationContract(Action:="http://tempuri.org/Isr2Stammdaten/GetDefaultPublicationId", ReplyAction:="http://tempuri.org/Isr2Stammdaten/GetDefaultPublicationIdResponse")>
    Function GetDefaultPublicationId(ByRef returnMsg As String) As String
    <OperationContract(Action:="http://tempuri.org/Isr2Stammdaten/GetVersionInfoSecureReader", ReplyAction:="http://tempuri.org/Isr2Stammdaten/GetVersionInfoSecureReaderResponse")>
    Function GetVersionInfoSecureReader(ByVal aOS As String, ByVal aCurrent_Version As String, ByRef returnMsg As String) As St.clsEnumeratorsstructReaderInfo
    <OperationContract(Action:="http://tempuri.org/Isr2Stammdaten/AddProtocol", ReplyAction:="http://tempuri.org/Isr2Stammdaten/AddProtocolResponse")>
    Sub AddProtocol(ByVal type As St.clsEnumeratorseProtocol_Type, ByVal methodname As String, ByVal title As String, ByVal clientApplicationName As String, ByVal description As String, ByVal userId As String, ByVal deviceId As String, ByVal searchString As String, ByVal dynData1 As String, ByVal dynData2 As String, ByVal dynData3 As String, ByVal dynData4 As String, ByVal dynData5 As String, ByVal dynData6 As String, ByVal dynData7 As String, ByVal dynData8 As String, ByVal dynData9 As String, ByVal dynData10 As String, ByVal uiLanguageId As Short, ByVal sessionId As String, ByVal publicationCode As String, ByVal updtime As Date)
    <OperationContract(Action:="http://tempuri.org/Isr2Stammdaten/AddProtocolProduct", ReplyAction:="http://tempuri.org/Isr2Stammdaten/AddProtocolProductResponse")>
    Sub AddProtocolProduct(ByVal type As St.clsEnumeratorseProtocolProduct_Type, ByVal title As String, ByVal description As String, ByVal idProduct As String, ByVal idBenutzer As String, ByVal idPublikation As String, ByVal uiLanguageId As Short, ByVal source As String, ByVal application As String, ByVal oSIdentity As String, ByVal oSTitle As String, ByVal oSVersion As String, ByVal revision As String, ByVal dynData1 As String, ByVal dynData2 As String, ByVal dynData3 As String, ByVal dynData4 As String, ByVal dynData5 As String, ByVal dynData6 As String, ByVal dynData7 As String, ByVal dynData8 As String, ByVal dynData9 As String, ByVal dynData10 As String, ByVal fremdId As String, ByVal clientApplicationName As String, ByVal sessionId As String, ByVal updtime As Date)
    <OperationContract(Action:="http://tempuri.org/Isr2Stammdaten/GetSprachen", ReplyAction:="http://tempuri.org/Isr2Stammdaten/GetSprachenResponse")>
    Function GetSprachen(ByVal languageType As St.RelAppsLanguageseLanguageType, ByRef returnMsg As String) As List(Of St.Languages)
    <OperationContract(Action:="http://tempuri.org/Isr2Stammdaten/GetLabelItemsShort", ReplyAction:="http://tempuri.org/Isr2Stammdaten/GetLabelItemsShortResponse")>
    Function GetLabelItemsShort(ByVal languageId As Integer, ByVal key As String, ByRef returnMsg As String) As List(Of St.LabelModelSimple)
    <OperationContract(Action:="http://tempuri.org/Isr2Stammdaten/GetLabelItems", ReplyAction:="http://tempuri.org/Isr2Stammdaten/GetLabelItemsResponse")>
    Function GetLabelItems(ByVal languageId As Integer, ByVal key As String, ByRef returnMsg As String) As List(Of St.Label)
    <OperationContract(Action:="http://tempuri.org/Isr2Stammdaten/SearchLabelItems", ReplyAction:="http://tempuri.org/Isr2Stammdaten/SearchLabelItemsResponse")>
    Function SearchLabelItems(ByVal languageId As Integer, ByVal searchString As String, ByRef returnMsg As String) As List(Of St.Label)
    <OperationContract(Action:="http://tempuri.org/Isr2Stammdaten/SetLabel", ReplyAction:="http://tempuri.org/Isr2Stammdaten/SetLabelResponse")>
    Function SetLabel(ByVal Benutzername_or_Kundennummer As String, ByVal Passwort As String, ByRef returnLogIn_Result As St.clsEnumeratorseSecureReaderLogInResult, ByVal languageId As Integer, ByVal aKEY As String, ByVal aVALUE As String, ByRef returnMsg As String) As Boolean
    <OperationContract(Action:="http://tempuri.org/Isr2Stammdaten/GetAnredenItems", ReplyAction:="http://tempuri.org/Isr2Stammdaten/GetAnredenItemsResponse")>
    Function GetAnredenItems(ByVal languageId As Integer, ByRef returnMsg As String) As List(Of St.Anrede)
    <OperationContract(Action:="http://tempuri.org/Isr2Stammdaten/GetLaenderItems", ReplyAction:="http://tempuri.org/Isr2Stammdaten/GetLaenderItemsResponse")>
    Function GetLaenderItems(ByVal languageId As Integer, ByRef returnMsg As String) As List(Of St.Laender)
  End Interface

  <ServiceContract(Name:="Isr2Content", [Namespace]:="http://tempuri.org/")>
  Public Interface Isr2Content
    <OperationContract(Action:="http://tempuri.org/Isr2Content/GetObjectGroupsTree", ReplyAction:="http://tempuri.org/Isr2Content/GetObjectGroupsTreeResponse")>
    Function GetObjectGroupsTree(ByVal publicationCodes As List(Of String), ByVal bereichKeyOrId As String, ByRef returnMsg As String) As List(Of Ct.ObjectGroupTreeItem)
  End Interface

  <ServiceContract(Name:="Isr2Benutzerkonto", [Namespace]:="http://tempuri.org/")>
  Public Interface Isr2Benutzerkonto
    <OperationContract(Action:="http://tempuri.org/Isr2Benutzerkonto/CheckBenutzerkonto", ReplyAction:="http://tempuri.org/Isr2Benutzerkonto/CheckBenutzerkontoResponse")>
    Function CheckBenutzerkonto(ByVal request As Bk.CheckBenutzerkontoRequest) As Bk.CheckBenutzerkontoResponse
    <OperationContract(Action:="http://tempuri.org/Isr2Benutzerkonto/GetByCredentialsKey", ReplyAction:="http://tempuri.org/Isr2Benutzerkonto/GetByCredentialsKeyResponse")>
    Function GetByCredentialsKey(ByVal request As Bk.GetByCredentialsKeyRequest) As Bk.GetByCredentialsKeyResponse
    <OperationContract(Action:="http://tempuri.org/Isr2Benutzerkonto/IsEmailValidated", ReplyAction:="http://tempuri.org/Isr2Benutzerkonto/IsEmailValidatedResponse")>
    Function IsEmailValidated(ByVal request As Bk.IsEmailValidatedRequest) As Bk.IsEmailValidatedResponse
    <OperationContract(Action:="http://tempuri.org/Isr2Benutzerkonto/NewBenutzerkonto", ReplyAction:="http://tempuri.org/Isr2Benutzerkonto/NewBenutzerkontoResponse")>
    Function NewBenutzerkonto(ByVal request As Bk.NewBenutzerkontoRequest) As Bk.NewBenutzerkontoResponse
    <OperationContract(Action:="http://tempuri.org/Isr2Benutzerkonto/UpdateBenutzerkonto", ReplyAction:="http://tempuri.org/Isr2Benutzerkonto/UpdateBenutzerkontoResponse")>
    Function UpdateBenutzerkonto(ByVal request As Bk.UpdateBenutzerkontoRequest) As Bk.UpdateBenutzerkontoResponse
    <OperationContract(Action:="http://tempuri.org/Isr2Benutzerkonto/ResendValidationEmail", ReplyAction:="http://tempuri.org/Isr2Benutzerkonto/ResendValidationEmailResponse")>
    Function ResendValidationEmail(ByVal request As Bk.ResendValidationEmailRequest) As Bk.ResendValidationEmailResponse
    <OperationContract(Action:="http://tempuri.org/Isr2Benutzerkonto/CheckEmailExists", ReplyAction:="http://tempuri.org/Isr2Benutzerkonto/CheckEmailExistsResponse")>
    Function CheckEmailExists(ByVal request As Bk.CheckEmailExistsRequest) As Bk.CheckEmailExistsResponse
    <OperationContract(Action:="http://tempuri.org/Isr2Benutzerkonto/GetMyDeviceIds", ReplyAction:="http://tempuri.org/Isr2Benutzerkonto/GetMyDeviceIdsResponse")>
    Function GetMyDeviceIds(ByVal request As Bk.GetMyDeviceIdsRequest) As Bk.GetMyDeviceIdsResponse
    <OperationContract(Action:="http://tempuri.org/Isr2Benutzerkonto/AddDeviceId", ReplyAction:="http://tempuri.org/Isr2Benutzerkonto/AddDeviceIdResponse")>
    Function AddDeviceId(ByVal request As Bk.AddDeviceIdRequest) As Bk.AddDeviceIdResponse
    <OperationContract(Action:="http://tempuri.org/Isr2Benutzerkonto/DeleteMyDeviceId", ReplyAction:="http://tempuri.org/Isr2Benutzerkonto/DeleteMyDeviceIdResponse")>
    Function DeleteMyDeviceId(ByVal request As Bk.DeleteMyDeviceIdRequest) As Bk.DeleteMyDeviceIdResponse
  End Interface

  <ServiceContract(Name:="Isr2Lizenz", [Namespace]:="http://tempuri.org/")>
  Public Interface Isr2Lizenz
    <OperationContract(Action:="http://tempuri.org/Isr2Lizenz/GetLizenzDatei", ReplyAction:="http://tempuri.org/Isr2Lizenz/GetLizenzDateiResponse")>
    Function GetLizenzDatei(ByVal request As Lz.GetLizenzDateiRequest) As Lz.GetLizenzDateiResponse
    <OperationContract(Action:="http://tempuri.org/Isr2Lizenz/GetLizenzDateiByCredKey", ReplyAction:="http://tempuri.org/Isr2Lizenz/GetLizenzDateiByCredKeyResponse")>
    Function GetLizenzDateiByCredKey(ByVal request As Lz.GetLizenzDateiByCredKeyRequest) As Lz.GetLizenzDateiByCredKeyResponse
    <OperationContract(Action:="http://tempuri.org/Isr2Lizenz/UseLizenzNummerReg", ReplyAction:="http://tempuri.org/Isr2Lizenz/UseLizenzNummerRegResponse")>
    Function UseLizenzNummerReg(ByVal request As Lz.UseLizenzNummerRegRequest) As Lz.UseLizenzNummerRegResponse
    <OperationContract(Action:="http://tempuri.org/Isr2Lizenz/UseLizenzNummerNextFreeReg", ReplyAction:="http://tempuri.org/Isr2Lizenz/UseLizenzNummerNextFreeRegResponse")>
    Function UseLizenzNummerNextFreeReg(ByVal request As Lz.UseLizenzNummerNextFreeRegRequest) As Lz.UseLizenzNummerNextFreeRegResponse
    <OperationContract(Action:="http://tempuri.org/Isr2Lizenz/SearchLizenzVertragSet", ReplyAction:="http://tempuri.org/Isr2Lizenz/SearchLizenzVertragSetResponse")>
    Function SearchLizenzVertragSet(ByVal request As Lz.SearchLizenzVertragSetRequest) As Lz.SearchLizenzVertragSetResponse
  End Interface

  <ServiceContract(Name:="Isr2Dokument", [Namespace]:="http://tempuri.org/")>
  Public Interface Isr2Dokument
    <OperationContract(Action:="http://tempuri.org/Isr2Dokument/GetCryptedDocumentAsByte", ReplyAction:="http://tempuri.org/Isr2Dokument/GetCryptedDocumentAsByteResponse")>
    Function GetCryptedDocumentAsByte(ByVal request As mSecureReaderDataAccess.srDocument.GetCryptedDocumentAsByteRequest) As mSecureReaderDataAccess.srDocument.GetCryptedDocumentAsByteResponse
  End Interface

  <ServiceContract(Name:="Isr2Default", [Namespace]:="http://tempuri.org/")>
  Public Interface Isr2Default
    <OperationContract(Action:="http://tempuri.org/Isr2Default/ECHO", ReplyAction:="http://tempuri.org/Isr2Default/ECHOResponse")>
    Function ECHO() As Date
  End Interface

End Namespace
