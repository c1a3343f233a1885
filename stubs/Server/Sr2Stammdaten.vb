' Stand-in for the publisher's web services: sr2Stammdaten.svc, master data from the data folder (languages.txt, labels.txt, salutations.txt, countries.txt, version.txt, settings.txt) and the protocol appended to protocol.log.
Imports System.ServiceModel.Channels

Namespace Global.Server

  <ServiceBehavior(InstanceContextMode:=InstanceContextMode.Single, ConcurrencyMode:=ConcurrencyMode.Multiple, MaxItemsInObjectGraph:=Integer.MaxValue)>
  Public Class Sr2Stammdaten
    Implements Isr2Stammdaten

    Public Function ECHO() As Date Implements Isr2Stammdaten.ECHO
      Return Date.Now
    End Function

    ''' <summary>The caller's IP address as the transport saw it.</summary>
    Public Function ClientCpip(ByRef returnMsg As String) As String Implements Isr2Stammdaten.ClientCpip
      Dim props = OperationContext.Current.IncomingMessageProperties
      If props.ContainsKey(RemoteEndpointMessageProperty.Name) Then Return CType(props(RemoteEndpointMessageProperty.Name), RemoteEndpointMessageProperty).Address
      returnMsg = "caller address unknown"
      Return String.Empty
    End Function

    Public Function GetDefaultPublicationId(ByRef returnMsg As String) As String Implements Isr2Stammdaten.GetDefaultPublicationId
      Return Value(Settings, "DefaultPublicationId")
    End Function

    ''' <summary>The current version from version.txt; _Show tells whether it is newer than the caller's version.</summary>
    Public Function GetVersionInfoSecureReader(aOS As String, aCurrent_Version As String, ByRef returnMsg As String) As St.clsEnumeratorsstructReaderInfo Implements Isr2Stammdaten.GetVersionInfoSecureReader
      Dim current As Version = Nothing
      If Not System.Version.TryParse(Value(Store.Version, "Version"), current) Then
        returnMsg = "no version in version.txt"
        Return Nothing
      End If
      Dim local As Version = Nothing
      Return New St.clsEnumeratorsstructReaderInfo With {
        ._Version = current, ._Brand = Value(Store.Version, "Brand"), ._Url = Value(Store.Version, "Url"), ._LinkTitle = Value(Store.Version, "LinkTitle"),
        ._Description_D = Value(Store.Version, "Description_D"), ._Description_E = Value(Store.Version, "Description_E"),
        ._Description_F = Value(Store.Version, "Description_F"), ._Description_I = Value(Store.Version, "Description_I"),
        ._OSType = St.clsEnumeratorseReaderOSType.Windows,
        ._Show = Not System.Version.TryParse(aCurrent_Version, local) OrElse current > local}
    End Function

    Public Sub AddProtocol(type As St.clsEnumeratorseProtocol_Type, methodname As String, title As String, clientApplicationName As String, description As String, userId As String, deviceId As String, searchString As String, dynData1 As String, dynData2 As String, dynData3 As String, dynData4 As String, dynData5 As String, dynData6 As String, dynData7 As String, dynData8 As String, dynData9 As String, dynData10 As String, uiLanguageId As Short, sessionId As String, publicationCode As String, updtime As Date) Implements Isr2Stammdaten.AddProtocol
      AppendLog("protocol.log", "Protocol", type, methodname, title, clientApplicationName, description, userId, deviceId, searchString, dynData1, dynData2, dynData3, dynData4, dynData5, dynData6, dynData7, dynData8, dynData9, dynData10, uiLanguageId, sessionId, publicationCode, updtime.ToString("s"))
    End Sub

    Public Sub AddProtocolProduct(type As St.clsEnumeratorseProtocolProduct_Type, title As String, description As String, idProduct As String, idBenutzer As String, idPublikation As String, uiLanguageId As Short, source As String, application As String, oSIdentity As String, oSTitle As String, oSVersion As String, revision As String, dynData1 As String, dynData2 As String, dynData3 As String, dynData4 As String, dynData5 As String, dynData6 As String, dynData7 As String, dynData8 As String, dynData9 As String, dynData10 As String, fremdId As String, clientApplicationName As String, sessionId As String, updtime As Date) Implements Isr2Stammdaten.AddProtocolProduct
      AppendLog("protocol.log", "ProtocolProduct", type, title, description, idProduct, idBenutzer, idPublikation, uiLanguageId, source, application, oSIdentity, oSTitle, oSVersion, revision, dynData1, dynData2, dynData3, dynData4, dynData5, dynData6, dynData7, dynData8, dynData9, dynData10, fremdId, clientApplicationName, sessionId, updtime.ToString("s"))
    End Sub

    Public Function GetSprachen(languageType As St.RelAppsLanguageseLanguageType, ByRef returnMsg As String) As List(Of St.Languages) Implements Isr2Stammdaten.GetSprachen
      Return Store.Languages.Rows().Where(Function(r) languageType = St.RelAppsLanguageseLanguageType._undefined OrElse r("Type").Equals(languageType.ToString(), StringComparison.OrdinalIgnoreCase)).
        Select(Function(r) New St.Languages With {.LanguageId = Int(r("LanguageId")), .Id = r("LanguageId"), .Code = r("Code"), .IsoCode = r("IsoCode"), .ISOCodes = r("IsoCode"),
                                                   .ISOCodesList = New List(Of String) From {r("IsoCode")}, .Bezeichnung = r("Bezeichnung"), .Sequenz = CShort(Int(r("Sequenz"))), .IsMasterLanguage = r("IsMaster") = "1", .Status = 1}).
        GroupBy(Function(l) l.LanguageId).Select(Function(g) g.First()).ToList()
    End Function

    ''' <summary>Label rows of a language (0 or less: all languages) whose key is the given key, or, when no key matches exactly, starts with it.</summary>
    Private Shared Function LabelRows(languageId As Integer, key As String) As List(Of Dictionary(Of String, String))
      Dim rows = Labels.Rows().Where(Function(r) languageId <= 0 OrElse Int(r("LanguageId")) = languageId).ToList()
      If String.IsNullOrEmpty(key) Then Return rows
      Dim exact = rows.Where(Function(r) r("Key").Equals(key, StringComparison.OrdinalIgnoreCase)).ToList()
      If exact.Count > 0 Then Return exact
      Return rows.Where(Function(r) r("Key").StartsWith(key, StringComparison.OrdinalIgnoreCase)).ToList()
    End Function

    Private Shared Function LabelId(key As String) As String
      Using md5 = Security.Cryptography.MD5.Create()
        Return New Guid(md5.ComputeHash(Text.Encoding.UTF8.GetBytes(key.ToLowerInvariant()))).ToString()
      End Using
    End Function

    Private Shared Function LanguageCodes() As Dictionary(Of Integer, String)
      Dim codes As New Dictionary(Of Integer, String)
      For Each r In Store.Languages.Rows()
        codes(Int(r("LanguageId"))) = r("Code")
      Next
      Return codes
    End Function

    Private Shared Function ToLabels(rows As List(Of Dictionary(Of String, String))) As List(Of St.Label)
      Dim codes = LanguageCodes()
      Dim all = Labels.Rows()
      Return rows.Select(Function(r)
                           Dim others = all.Where(Function(o) o("Key").Equals(r("Key"), StringComparison.OrdinalIgnoreCase)).ToList()
                           Dim textOf = Function(code As String) others.Where(Function(o) codes.ContainsKey(Int(o("LanguageId"))) AndAlso codes(Int(o("LanguageId"))).Equals(code, StringComparison.OrdinalIgnoreCase)).Select(Function(o) o("Value")).FirstOrDefault()
                           Return New St.Label With {.Id = LabelId(r("Key")), .Key = r("Key"), .Schluessel = r("Key"), .LanguageId = Int(r("LanguageId")), .Wert = r("Value"),
                             .LanguageCode = If(codes.ContainsKey(Int(r("LanguageId"))), codes(Int(r("LanguageId"))), String.Empty),
                             .germanWert = textOf("D"), .frenchWert = textOf("F"), .italianWert = textOf("I"), .englishWert = textOf("E"), .spanishWert = textOf("S")}
                         End Function).ToList()
    End Function

    Public Function GetLabelItemsShort(languageId As Integer, key As String, ByRef returnMsg As String) As List(Of St.LabelModelSimple) Implements Isr2Stammdaten.GetLabelItemsShort
      Dim codes = LanguageCodes()
      Return LabelRows(languageId, key).Select(Function(r) New St.LabelModelSimple With {.Id = LabelId(r("Key")), .Schluessel = r("Key"), .LanguageId = Int(r("LanguageId")), .Wert = r("Value"),
        .LanguageCode = If(codes.ContainsKey(Int(r("LanguageId"))), codes(Int(r("LanguageId"))), String.Empty)}).ToList()
    End Function

    Public Function GetLabelItems(languageId As Integer, key As String, ByRef returnMsg As String) As List(Of St.Label) Implements Isr2Stammdaten.GetLabelItems
      Return ToLabels(LabelRows(languageId, key))
    End Function

    Public Function SearchLabelItems(languageId As Integer, searchString As String, ByRef returnMsg As String) As List(Of St.Label) Implements Isr2Stammdaten.SearchLabelItems
      Dim s As String = If(searchString, String.Empty)
      Return ToLabels(LabelRows(languageId, String.Empty).Where(Function(r) r("Key").IndexOf(s, StringComparison.OrdinalIgnoreCase) >= 0 OrElse r("Value").IndexOf(s, StringComparison.OrdinalIgnoreCase) >= 0).ToList())
    End Function

    ''' <summary>The labels editor's save: only users of the groups adm, adm_shop or dev may write labels.txt.</summary>
    Public Function SetLabel(Benutzername_or_Kundennummer As String, Passwort As String, ByRef returnLogIn_Result As St.clsEnumeratorseSecureReaderLogInResult, languageId As Integer, aKEY As String, aVALUE As String, ByRef returnMsg As String) As Boolean Implements Isr2Stammdaten.SetLabel
      Dim result As String = String.Empty
      Dim user = CheckLogin(Benutzername_or_Kundennummer, Passwort, result)
      returnLogIn_Result = ParseEnum(Of St.clsEnumeratorseSecureReaderLogInResult)(result)
      If user Is Nothing Then returnMsg = result : Return False
      If Not Groups(user).Any(Function(g) {"adm", "adm_shop", "dev"}.Contains(g.ToLowerInvariant())) Then
        returnLogIn_Result = St.clsEnumeratorseSecureReaderLogInResult.Permission_denied
        returnMsg = "Permission_denied"
        Return False
      End If
      If languageId <= 0 OrElse String.IsNullOrEmpty(aKEY) Then returnMsg = "language and key are needed" : Return False
      SyncLock Lock
        Dim all = Labels.Rows()
        Dim row = all.FirstOrDefault(Function(r) Int(r("LanguageId")) = languageId AndAlso r("Key").Equals(aKEY, StringComparison.OrdinalIgnoreCase))
        If row Is Nothing Then
          all.Add(New Dictionary(Of String, String) From {{"LanguageId", languageId.ToString()}, {"Key", aKEY}, {"Value", aVALUE}})
        Else
          row("Value") = aVALUE
        End If
        Labels.Save(all)
      End SyncLock
      Return True
    End Function

    Public Function GetAnredenItems(languageId As Integer, ByRef returnMsg As String) As List(Of St.Anrede) Implements Isr2Stammdaten.GetAnredenItems
      Return Salutations.Rows().Where(Function(r) languageId <= 0 OrElse Int(r("LanguageId")) = languageId).
        Select(Function(r) New St.Anrede With {.Id = r("Code") & "." & r("LanguageId"), .LanguageId = Int(r("LanguageId")), .Code = r("Code"), .Bezeichnung = r("Bezeichnung"), .SqlSequence = Int(r("Sequenz"))}).ToList()
    End Function

    Public Function GetLaenderItems(languageId As Integer, ByRef returnMsg As String) As List(Of St.Laender) Implements Isr2Stammdaten.GetLaenderItems
      Return Countries.Rows().Where(Function(r) languageId <= 0 OrElse Int(r("LanguageId")) = languageId).
        Select(Function(r) New St.Laender With {.Id = r("Code") & "." & r("LanguageId"), .LanguageId = Int(r("LanguageId")), .Code = r("Code"), .IsoCode = r("IsoCode"), .IsoCode2 = r("IsoCode2"),
                                                .Bezeichnung = r("Bezeichnung"), .DialCode = r("DialCode"), .isDefault = CShort(If(r("IsDefault") = "1", 1, 0))}).ToList()
    End Function
  End Class

End Namespace
