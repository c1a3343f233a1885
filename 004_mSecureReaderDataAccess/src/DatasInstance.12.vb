' Loads three sets of reference data (salutations, countries, object groups) from web services,
' caches each as a binary file under PathBaseData\Base, and merges it into an immutable list
' field. Data reaches those fields by one of two paths: a synchronous Load…Items method that calls
' the service or reads the cached file when offline, or a Load…ItemsAsync method whose completion
' handler saves the reply and then fills the list. Each handler detaches itself only when the
' reply's user state equals InstanceId. The same file also builds the account item from
' LicenseJson and registers new accounts through the account service. Option Compare Text makes
' the string comparisons here case-insensitive, including the InstanceId and salutation code
' checks.
Option Compare Text

Imports System.Collections.Immutable
Imports System.IO
Imports System.Linq.Expressions
Imports Newtonsoft.Json.Linq
Imports veldedor.Library.mExtenders
Imports veldeDor.Library.mAppSettings
Imports mSecureReaderDataAccess.srBenutzerkonto
Imports mSecureReaderDataAccess.srContent
Imports mSecureReaderDataAccess.srStammdaten

Partial Public Class DatasInstance

#Region "Fields"


    ''' <summary>
    ''' Wraps the _AccountItem backing field. GetAccountItem reads it and writes it back after
    ''' filling it from the license.
    ''' </summary>
    Private Property AccountItem As srBenutzerkonto.Benutzer
        Get
            Return _AccountItem
        End Get
        Set(value As srBenutzerkonto.Benutzer)
            _AccountItem = value
        End Set
    End Property

#End Region

#Region "Properties"

#End Region

#Region "Salutation"

    ''' <summary>
    ''' Turns the items into a list and writes them to Base\Salutations.bin. Any failure, including
    ''' a Nothing argument, is logged through AddProtocolAsync and not rethrown, so callers always
    ''' continue on to the fill step.
    ''' </summary>
    Private Sub SaveSalutations(items As IEnumerable(Of Anrede))
        Try
            Dim itemList = items.ToList
            itemList.SaveBinary(PathBaseData.ConcatPath("Base\Salutations.bin"),)
        Catch ex As Exception
            AddProtocolAsync(srStammdaten.clsEnumeratorseProtocol_Type.Err, "SaveSalutations()", "could Not save Labels locally",
                             ex.Message, "", SwitchName,
                             PathBaseData.ConcatPath("Base\Salutations.bin"))
        End Try

    End Sub

    ''' <summary>
    ''' loads salutation-items from wsjsonware
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub LoadSalutationItemsAsync()

        ' In design mode no handler is attached and no request is sent.
        If IsInDesignMode() Then Return
        Dim ws = Services.Instances(SwitchName).wsStammdaten
        ' The handler is attached before the request so the reply cannot be missed. When offline,
        ' no request is sent and the handler is detached again.
        AddHandler ws.GetAnredenItemsCompleted, AddressOf wsStammdaten_GetSalutationItems

        Dim strFilter As String = String.Empty
        Try
            If IsOnline() Then
                ' InstanceId is passed as the user state so the completion handler can ignore
                ' replies that were requested with a different id.
                ws.GetAnredenItemsAsync(-1, strFilter, InstanceId)
            Else
                RemoveHandler ws.GetAnredenItemsCompleted, AddressOf wsStammdaten_GetSalutationItems
            End If

        Catch ex As Exception
            ' Detaching on failure keeps a request that never went out from leaving a handler
            ' attached.
            RemoveHandler ws.GetAnredenItemsCompleted, AddressOf wsStammdaten_GetSalutationItems
            DebugMessage(ex, SwitchName)
        End Try

    End Sub

    ''' <summary>
    ''' Replies whose user state is not this InstanceId are ignored, and the handler stays attached
    ''' for its own reply. A Nothing or empty result leaves both the cached file and the current
    ''' list as they were.
    ''' </summary>
    Private Sub wsStammdaten_GetSalutationItems(sender As Object, e As GetAnredenItemsCompletedEventArgs)

        If Not IsNothing(e.UserState) AndAlso CStr(e.UserState) = InstanceId Then
            RemoveHandler Services.Instances(SwitchName).wsStammdaten.GetAnredenItemsCompleted, AddressOf wsStammdaten_GetSalutationItems

            If Not IsNothing(e.Result) AndAlso Not e.Result.IsEmpty(Of Anrede)() Then
                SaveSalutations(e.Result)
                FillSalutations(e.Result)
            End If
        End If

    End Sub

    ''' <summary>
    ''' fills the salutation-items with data from wsjsonware
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FillSalutations(salutationItems As IEnumerable(Of Anrede))

        ' Merges the incoming items into the existing list rather than replacing it. Each incoming
        ' item is removed (by its equality) and then appended, so matching entries take the new
        ' instance at the end and all others stay. Example: existing [A,B], incoming [B,C] gives
        ' [A,B] after B and then [A,B,C] after C.
        If IsInDesignMode() Then Return
        Try
            Dim itemBuilder As ImmutableList(Of Anrede).Builder = Nothing

            If IsNothing(_SalutationItems) Then _SalutationItems = ImmutableList(Of Anrede).Empty
            itemBuilder = _SalutationItems.ToBuilder
            Dim itemCount As Integer = 0
            Dim maxItemCount As Integer = salutationItems.Count

            For Each itemEntry As Anrede In salutationItems
                itemCount += 1
                itemBuilder.Remove(itemEntry)
                itemBuilder.Add(itemEntry)

            Next

            ' Readers always see either the old or the new snapshot, because only the field
            ' reference changes.
            _SalutationItems = itemBuilder.ToImmutable()

            ' Clearing the builder after ToImmutable does not touch the list just published.
            itemBuilder.Clear()
            itemBuilder = Nothing

        Catch ex As Exception
            DebugMessage(ex.Message, SwitchName)

        End Try

    End Sub

    ''' <summary>
    ''' returns false only if bin-file not exists
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function SalutationsFilesExists() As Boolean

        ' Checks only the local cache path, not the copy under the application repository that
        ' LoadCountryItems falls back to.
        Return File.Exists(PathBaseData.ConcatPath("Base\Salutations.bin"))

    End Function

    ''' <summary>
    ''' A languageId of zero or below means the current language. The code match is case-insensitive
    ''' under Option Compare Text. Example: GetSalutationByCode("hr") looks for code "HR" or "hr" in
    ''' CurrentLanguageId and returns its Bezeichnung, or an empty string when nothing matches.
    ''' </summary>
    Public Function GetSalutationByCode(code As String, Optional ByVal languageId As Short = -1) As String

        If languageId <= 0 Then languageId = CurrentLanguageId

        Dim tmpItem = SalutationItems(False).FirstOrDefault(Function(f) f.Code = code AndAlso f.LanguageId = languageId)
        If Not IsNothing(tmpItem) Then
            Return tmpItem.Bezeichnung
        End If
        Return String.Empty

    End Function

#End Region

#Region "Country"

    ''' <summary>
    ''' Synchronous counterpart of LoadCountryItemsAsync. When online it fetches the items and
    ''' rewrites the cache. When offline it reads the local cache, then the application's repository
    ''' copy for this SwitchName, and otherwise uses an empty sequence. Either way the result is
    ''' merged by FillCountries.
    ''' </summary>
    Private Sub LoadCountryItems()

        Dim result As String = String.Empty
        Dim tmpCountryItems As IEnumerable(Of Laender) = Nothing

        With Services.Instances(SwitchName)
            If .IsOnline Then
                Dim ws = .wsStammdaten
                Try
                    ' IsOnline() is checked again here on top of the service's IsOnline flag, so
                    ' the fetch runs only when both are true.
                    If IsOnline() Then tmpCountryItems = ws.GetLaenderItems(-99, result)
                Catch ex As Exception
                    DebugMessage(ex, SwitchName)
                End Try
                ws = Nothing
                SaveCountries(tmpCountryItems)

            Else
                Dim result2 As String = String.Empty
                Dim fiLocal As New FileInfo(PathBaseData.ConcatPath("Base\Countries.bin"))
                Dim fiApplication As New FileInfo(veldeDor.Library.mAppSettings.Paths.ApplicationPath.ConcatPath($"Repository\{SwitchName}\Base\Countries.bin"))

                If fiLocal.Exists Then
                    ' The read message in result2 is not examined, so the bytes in the file decide
                    ' what tmpCountryItems becomes.
                    tmpCountryItems = fiLocal.ReadBinary(Of IEnumerable(Of Laender))(result2)
                ElseIf fiApplication.Exists Then
                    tmpCountryItems = fiApplication.ReadBinary(Of IEnumerable(Of Laender))(result2)
                Else
                    ' An empty sequence merged by FillCountries leaves the current list unchanged.
                    tmpCountryItems = Enumerable.Empty(Of Laender)()
                End If
            End If

        End With

        FillCountries(tmpCountryItems)

    End Sub

    ''' <summary>
    ''' Same save-and-log pattern as SaveSalutations, writing to Base\Countries.bin.
    ''' </summary>
    Private Sub SaveCountries(items As IEnumerable(Of Laender))
        Try
            Dim itemList = items.ToList
            itemList.SaveBinary(PathBaseData.ConcatPath("Base\Countries.bin"))
        Catch ex As Exception
            AddProtocolAsync(srStammdaten.clsEnumeratorseProtocol_Type.Err, "SaveCountries()", "could Not save Countries locally", ex.Message, "", SwitchName, PathBaseData.ConcatPath("Base\Countries.bin"))
        End Try

    End Sub

    ''' <summary>
    ''' Same request pattern as LoadSalutationItemsAsync: attach the handler, send only when online,
    ''' and detach when offline or on failure.
    ''' </summary>
    Private Sub LoadCountryItemsAsync()
        If IsInDesignMode() Then Return
        Dim ws = Services.Instances(SwitchName).wsStammdaten
        AddHandler ws.GetLaenderItemsCompleted, AddressOf wsStammdaten_GetCountryItems

        Dim strFilter As String = String.Empty

        Try
            If IsOnline() Then
                ws.GetLaenderItemsAsync(-1, strFilter, InstanceId)
            Else
                RemoveHandler ws.GetLaenderItemsCompleted, AddressOf wsStammdaten_GetCountryItems
            End If
        Catch ex As Exception
            RemoveHandler ws.GetLaenderItemsCompleted, AddressOf wsStammdaten_GetCountryItems
            DebugMessage(ex, SwitchName)
        End Try
    End Sub

    ''' <summary>
    ''' Acts only on replies tagged with this InstanceId. A Nothing or empty result changes neither
    ''' the file nor the list.
    ''' </summary>
    Private Sub wsStammdaten_GetCountryItems(sender As Object, e As GetLaenderItemsCompletedEventArgs)
        If Not IsNothing(e.UserState) AndAlso CStr(e.UserState) = InstanceId Then
            RemoveHandler Services.Instances(SwitchName).wsStammdaten.GetLaenderItemsCompleted, AddressOf wsStammdaten_GetCountryItems

            If Not IsNothing(e.Result) AndAlso Not e.Result.IsEmpty(Of Laender)() Then
                SaveCountries(e.Result)
                FillCountries(e.Result)
            End If
        End If
    End Sub

    ''' <summary>
    ''' fills the country-items with data from wsjsonware
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FillCountries(countryItems As IEnumerable(Of Laender))

        ' Same merge as FillSalutations: existing countries are kept, and each incoming country
        ' replaces its equal or is appended.
        If IsInDesignMode() Then Return

        Try
            Dim itemBuilder As ImmutableList(Of Laender).Builder = Nothing

            If IsNothing(_CountryItems) Then _CountryItems = ImmutableList(Of Laender).Empty
            itemBuilder = _CountryItems.ToBuilder
            Dim itemCount As Integer = 0
            Dim maxItemCount As Integer = countryItems.Count

            For Each itemEntry As Laender In countryItems
                itemCount += 1
                itemBuilder.Remove(itemEntry)
                itemBuilder.Add(itemEntry)

            Next

            _CountryItems = itemBuilder.ToImmutable()

            itemBuilder.Clear()
            itemBuilder = Nothing

        Catch ex As Exception
            DebugMessage(ex.Message, SwitchName)

        End Try

    End Sub

    ''' <summary>
    ''' returns false only if bin-file not exists
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function CountriesFilesExists() As Boolean

        ' Only the local cache path is checked.
        Return File.Exists(PathBaseData.ConcatPath("Base\Countries.bin"))

    End Function

#End Region

#Region "ObjectGroup"

    ''' <summary>
    ''' Online, it fetches the object-group tree synchronously with no exception handling here, so
    ''' service errors reach the caller. Offline it reads only the local cache, with no
    ''' application-repository fallback unlike countries, and uses an empty sequence if the file is
    ''' missing.
    ''' </summary>
    Private Sub LoadObjectGroupItems()

        Dim result As String = String.Empty
        Dim newItems As IEnumerable(Of ObjectGroupTreeItem) = Nothing

        With Services.Instances(SwitchName)
            If .IsOnline Then
                Dim ws = .wsContent
                newItems = ws.GetObjectGroupsTree(New List(Of String), "mSecureReader", result)
                SaveObjectGroups(newItems)

            Else
                Dim fiLocal As New FileInfo(PathBaseData.ConcatPath("Base\ObjectGroups.bin"))

                If fiLocal.Exists Then
                    newItems = fiLocal.ReadBinary(Of IEnumerable(Of ObjectGroupTreeItem))(result)
                Else
                    newItems = Enumerable.Empty(Of ObjectGroupTreeItem)()
                End If

            End If
        End With

        FillObjectGroups(newItems)

    End Sub

    ''' <summary>
    ''' Same save-and-log pattern as the other Save methods, writing to Base\ObjectGroups.bin.
    ''' </summary>
    Private Sub SaveObjectGroups(items As IEnumerable(Of ObjectGroupTreeItem))
        Try
            Dim itemList = items.ToList
            itemList.SaveBinary(PathBaseData.ConcatPath("Base\ObjectGroups.bin"))
        Catch ex As Exception
            AddProtocolAsync(srStammdaten.clsEnumeratorseProtocol_Type.Err, "SaveObjectGroups()", "could Not save ObjectGroups locally", ex.Message, "", SwitchName, PathBaseData.ConcatPath("Base\ObjectGroups.bin"))
        End Try

    End Sub

    ''' <summary>
    ''' This loader does not check the online state or catch exceptions, so the request is sent
    ''' whenever the code is not in design mode.
    ''' </summary>
    Private Sub LoadObjectGroupItemsAsync()
        If IsInDesignMode() Then Return
        Dim ws = Services.Instances(SwitchName).wsContent
        AddHandler ws.GetObjectGroupsTreeCompleted, AddressOf wsContent_GetObjectGroupTree

        Dim strFilter As String = String.Empty
        ws.GetObjectGroupsTreeAsync(New List(Of String), "mSecurereader", strFilter, InstanceId)

    End Sub

    ''' <summary>
    ''' Handled like the other completion handlers: only replies tagged with InstanceId are used,
    ''' and a Nothing or empty result is skipped.
    ''' </summary>
    Private Sub wsContent_GetObjectGroupTree(sender As Object, e As GetObjectGroupsTreeCompletedEventArgs)
        If Not IsNothing(e.UserState) AndAlso CStr(e.UserState) = InstanceId Then
            RemoveHandler Services.Instances(SwitchName).wsContent.GetObjectGroupsTreeCompleted, AddressOf wsContent_GetObjectGroupTree

            If Not IsNothing(e.Result) AndAlso Not e.Result.IsEmpty(Of Laender)() Then
                SaveObjectGroups(e.Result)
                FillObjectGroups(e.Result)
            End If
        End If
    End Sub

    ''' <summary>
    ''' fills the "tblObjectGroups" with data from wsjsonware
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FillObjectGroups(objectGroupItems As IEnumerable(Of ObjectGroupTreeItem))
        ' The builder starts empty here, not from _ObjectGroupItems, so the incoming items replace
        ' the whole list. Remove-then-Add keeps one copy of each equal item at the position of its
        ' last occurrence. Example: [X,Y,X] becomes [X], then [X,Y], then [Y,X].
        If IsInDesignMode() Then Return

        Try
            Dim itemBuilder As ImmutableList(Of ObjectGroupTreeItem).Builder = Nothing

            If IsNothing(_ObjectGroupItems) Then _ObjectGroupItems = ImmutableList(Of ObjectGroupTreeItem).Empty
            itemBuilder = ImmutableList.CreateBuilder(Of ObjectGroupTreeItem)
            Dim itemCount As Integer = 0
            Dim maxItemCount As Integer = objectGroupItems.Count

            For Each itemEntry As ObjectGroupTreeItem In objectGroupItems
                itemCount += 1
                itemBuilder.Remove(itemEntry)
                itemBuilder.Add(itemEntry)

            Next

            _ObjectGroupItems = itemBuilder.ToImmutable()

            itemBuilder.Clear()
            itemBuilder = Nothing

        Catch ex As Exception
            DebugMessage(ex.Message, SwitchName)

        End Try
    End Sub

    ''' <summary>
    ''' returns false only if bin-file not exists
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ObjectGroupsFilesExists() As Boolean

        ' Only the local cache path is checked.
        Return File.Exists(PathBaseData.ConcatPath("Base\ObjectGroups.bin"))

    End Function

#End Region

#Region "Languages"


    ''' <summary>
    ''' Fills the cached account item from LicenseJson under SRL.Benutzer. The object is updated in
    ''' place, so references returned earlier see the new values. If LicenseJson is Nothing, the
    ''' cached item (or a fresh one) is returned unchanged and nothing is stored.
    ''' </summary>
    Public Function GetAccountItem() As srBenutzerkonto.Benutzer

        Dim retVal As srBenutzerkonto.Benutzer = AccountItem
        If IsNothing(retVal) Then retVal = New srBenutzerkonto.Benutzer
        If IsNothing(LicenseJson) Then Return retVal

        ' LicenseJson must hold an SRL object containing a Benutzer object. With Newtonsoft a
        ' missing key yields Nothing, and the next chained index then throws.
        Dim licJson As JObject = LicenseJson
        With retVal
            .Id = licJson("SRL")("Benutzer")("ID").TryGetValue(String.Empty)
            .Status = 1      'aktiv
            .Source = "mSecureReader.DatasInstance.GetAccountItem()"
            ' Source and Source_Changedate are reset on every call.
            .Source_Changedate = Date.Now

            ' Each flag is passed in as a Boolean (1 becomes True), and the Boolean that comes
            ' back is turned into 1S or 0S. canDoOrder is passed through without that conversion.
            .canEdit = If(licJson("SRL")("Benutzer")("canEdit").TryGetValue(.canEdit = 1), 1S, 0S)
            .canEdit_Credentials = If(licJson("SRL")("Benutzer")("canEdit_Credentials").TryGetValue(.canEdit_Credentials = 1), 1S, 0S)
            .canDoOrder = licJson("SRL")("Benutzer")("canDoOrder").TryGetValue(.canDoOrder)
            .Ist_Mitglied = If(licJson("SRL")("Benutzer")("Ist_Mitglied").TryGetValue(.Ist_Mitglied = 1), 1S, 0S)

            .UpdTime = licJson("SRL")("Benutzer")("UPDTIME").TryGetValue(Date.Now)
            .CrTime = licJson("SRL")("Benutzer")("CRTIME").TryGetValue(Date.Now)

            .Kundennummer = licJson("SRL")("Benutzer")("Kundennummer").TryGetValue(String.Empty)
            .Email = licJson("SRL")("Benutzer")("Email").TryGetValue(String.Empty)
            .Passwort = licJson("SRL")("Benutzer")("Passwort").TryGetValue(String.Empty)
            .Firma_Registriert = licJson("SRL")("Benutzer")("Firma").TryGetValue(String.Empty)
            .Firma1_Registriert = licJson("SRL")("Benutzer")("Firma1").TryGetValue(String.Empty)
            .AnredeCode = licJson("SRL")("Benutzer")("Anrede").TryGetValue(String.Empty)
            .Berufstitel = licJson("SRL")("Benutzer")("Berufstitel").TryGetValue(String.Empty)
            .Name = licJson("SRL")("Benutzer")("Name").TryGetValue(String.Empty)
            .Vorname = licJson("SRL")("Benutzer")("Vorname").TryGetValue(String.Empty)
            .Zusatz = licJson("SRL")("Benutzer")("Zusatz").TryGetValue(String.Empty)
            .Postfach = licJson("SRL")("Benutzer")("Postfach").TryGetValue(String.Empty)
            .Strasse = licJson("SRL")("Benutzer")("Strasse").TryGetValue(String.Empty)
            .Hausnummer = licJson("SRL")("Benutzer")("Hausnummer").TryGetValue(String.Empty)
            .PLZ = licJson("SRL")("Benutzer")("PLZ").TryGetValue(String.Empty)
            .Ort = licJson("SRL")("Benutzer")("Ort").TryGetValue(String.Empty)
            .LandCode = licJson("SRL")("Benutzer")("Land").TryGetValue(String.Empty)
            .Telefon = licJson("SRL")("Benutzer")("Telefon").TryGetValue(String.Empty)
            .Telefon_direkt = licJson("SRL")("Benutzer")("Telefon_direkt").TryGetValue(String.Empty)
            .Telefon_mobile = licJson("SRL")("Benutzer")("Telefon_mobile").TryGetValue(String.Empty)
            .Telefon_privat = licJson("SRL")("Benutzer")("Telefon_privat").TryGetValue(String.Empty)
            .Fax = licJson("SRL")("Benutzer")("Fax").TryGetValue(String.Empty)
            ' Splitting on ";" turns "A;B" into a list [A, B]. An empty value gives a list with
            ' one empty string, not an empty list.
            .BenutzergruppenCodes = Split(licJson("SRL")("Benutzer")("BenutzergruppeCodes").TryGetValue(String.Empty), ";").ToList

        End With

        AccountItem = retVal

        Return retVal

    End Function

    ''' <summary>
    ''' registers a new customer
    ''' </summary>
    ''' <param name="password">the password of the user</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function RegisterAccount(
                                    email As String, password As String, salutationCode As String,
                                    businessTitle As String, name As String, prename As String,
                                    company As String, company1 As String, street As String,
                                    nr As String, poBox As String, zip As String,
                                    city As String, countryCode As String,
                                    phone As String, phoneDirect As String,
                                    phoneMobile As String, phonePrivate As String,
                                    addOn As String, fax As String,
                                    Optional ByRef returnCustomerNumber As String = "",
                                    Optional ByRef returnDeviceIdRegisterResult As srBenutzerkonto.clsEnumeratorseDevice_ID_Registration_Result = srBenutzerkonto.clsEnumeratorseDevice_ID_Registration_Result.ungeprueft,
                                    Optional ByRef returnMsg As String = "",
                                    Optional ByRef returnValidationErrors As Dictionary(Of String, String) = Nothing) As Boolean

        ' returnValidationErrors is ByRef, so a caller passing Nothing gets the new empty
        ' dictionary back.
        If IsNothing(returnValidationErrors) Then returnValidationErrors = New Dictionary(Of String, String)

        ' When offline the service is never called. The method returns False with returnMsg set to
        ' "offline!".
        If IsOnline() Then
            Try
                Dim result As srBenutzerkonto.clsEnumeratorseSecureReaderRegisterResult

                With Services.Instances(SwitchName)


                    ' The device id comes from the service instance and the language from
                    ' CurrentLanguageCode. The three ByRef outputs are passed into the service
                    ' call as they are.
                    result = .wsBenutzerkonto.NewBenutzerkonto(
                                                       email, password, .DeviceId,
                                                       salutationCode, businessTitle,
                                                       name, prename, company, company1,
                                                       street, nr, poBox, zip,
                                                       city, countryCode,
                                                       phone, phoneDirect,
                                                       phoneMobile, phonePrivate,
                                                       addOn, fax, CurrentLanguageCode,
                                                       String.Empty, "mSecureReader (win 2016)", True,
                                                       returnCustomerNumber, returnDeviceIdRegisterResult,
                                                       returnMsg)
                End With

                ' On OK the order is: log the registration, delete this switch's license, then
                ' start a login with the new customer number. True is returned as soon as the
                ' login has been started.
                If result = srBenutzerkonto.clsEnumeratorseSecureReaderRegisterResult.OK Then

                    AddProtocolAsync(srStammdaten.clsEnumeratorseProtocol_Type.Info, "RegisterAccount()", "New Account registered", $"{name} {prename}", "",
                                     returnCustomerNumber, returnDeviceIdRegisterResult.ToString())

                    Datas.Instances(SwitchName).DeleteLicense(Nothing)
                    'NEU: nun mit CustomerNumer statt EMail !!!
                    Services.Instances(SwitchName).LogInAsync(returnCustomerNumber, password, True, True, Nothing)

                    Return True

                Else
                    ' Any result other than OK is logged with returnMsg as it stands after the
                    ' call, and the method returns False.
                    AddProtocolAsync(srStammdaten.clsEnumeratorseProtocol_Type.Err, "RegisterAccount(a)", "could Not register Account",
                                     returnMsg, "", returnCustomerNumber, returnDeviceIdRegisterResult.ToString())
                    Return False

                End If

            Catch ex As Exception
                ' Exceptions, including those from the service call, are logged, and their message
                ' is returned through returnMsg.
                AddProtocolAsync(srStammdaten.clsEnumeratorseProtocol_Type.Err, "RegisterAccount(b)", "could Not register Account",
                                         ex.Message, "", returnCustomerNumber, returnDeviceIdRegisterResult.ToString())
                returnMsg = ex.Message
                Return False

            End Try

        Else
            returnMsg = "offline!"
            Return False

        End If

    End Function

#End Region

End Class
