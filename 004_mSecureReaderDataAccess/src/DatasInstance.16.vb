' Answers licensing questions and fills text templates for one instance, and registers license
' numbers or contracts through the license web service. The instance is chosen by SwitchName: the
' per-instance service connection and data instance are looked up by that key. HasLicensedProducts
' reads the in-memory product and subgroup license tables. The two Replace methods swap $[...]
' tokens for system, path and license-JSON values. The two Use methods call the service and then
' reload the license asynchronously on success. Option Compare Text makes the string = tests below
' case-insensitive, and also the Replace calls, whose compare mode follows this setting.
Option Compare Text

Imports System.ServiceModel
Imports mSecureReaderDataAccess.DataClasses
Imports mSecureReaderDataAccess.LanguageTools
Imports mSecureReaderDataAccess.srLizenz
Imports mSecureReaderDataAccess.srStammdaten
Imports mSecureReaderDataAccess.Items
Imports mSecureReaderDataAccess.Licensing
Imports mSecureReaderDataAccess.ServiceConnection
Imports mZIP
Imports Newtonsoft.Json.Linq
Imports veldeDor.Library.mAppSettings
Imports veldeDor.Library.mCrypto
Imports veldeDor.Library.mExtenders

Partial Public Class DatasInstance

    ''' <summary>
    ''' Check if the user has licenses for the products in the given subgroup
    ''' </summary>
    ''' <param name="grpId">The ID of the group</param>
    ''' <param name="ugrpId">The ID of the subgroup</param>
    ''' <returns>True if has licenses for at least one product</returns>
    Public Function HasLicensedProducts(ByVal grpId As String, ByVal ugrpId As String) As Boolean

        ' Len of Nothing is 0, so a Nothing id counts as empty. The branch is chosen by which ids
        ' are present, and with both empty the result is False.
        If Len(grpId) > 0 AndAlso Len(ugrpId) > 0 Then
            ' With both ids set, only ugrpId is matched; grpId is not checked against the products
            ' in this branch.
            If SiaMode Then
                ' In SiaMode a product counts only if its subgroup object has the requested ID and
                ' its single license is flagged as licensed. The null checks keep a product
                ' without subgroup or license from throwing inside Any.
                Return (Not IsNothing(LicenseObjectsProduct)) AndAlso (Not IsNothing(LicenseObjectsProduct.Values)) AndAlso LicenseObjectsProduct.Values.Any(Function(lip) Not IsNothing(lip.subgroup) AndAlso lip.subgroup.ID = ugrpId AndAlso Not IsNothing(lip.singleLicense) AndAlso lip.singleLicense.islicensed)
            Else
                ' Outside SiaMode the flat subGroupId is compared instead, and only products
                ' marked as free version count as licensed.
                Return (Not IsNothing(LicenseObjectsProduct)) AndAlso (Not IsNothing(LicenseObjectsProduct.Values)) AndAlso LicenseObjectsProduct.Values.Any(Function(lip) lip.subGroupId = ugrpId AndAlso lip.isFreeVersion)
            End If
        ElseIf Len(ugrpId) > 0 Then
            ' With only a subgroup id, any product in that subgroup counts, whatever its license
            ' or free-version state.
            Return (Not IsNothing(LicenseObjectsProduct)) AndAlso (Not IsNothing(LicenseObjectsProduct.Values)) AndAlso LicenseObjectsProduct.Values.Any(Function(lip) lip.subGroupId = ugrpId)
        ElseIf Len(grpId) > 0 Then
            ' With only a group id, a product carrying the group id directly is enough.
            If (Not IsNothing(LicenseObjectsProduct)) AndAlso (Not IsNothing(LicenseObjectsProduct.Values)) AndAlso LicenseObjectsProduct.Values.Any(Function(lip) lip.groupId = grpId) Then Return True
            If (Not IsNothing(LicenseObjectsProduct)) AndAlso (Not IsNothing(LicenseObjectsProduct.Values)) Then
                ' Otherwise each subgroup of the group is checked by recursing with both ids,
                ' which applies the stricter licensed or free test. Example: for grpId "G1" with
                ' no product on G1 but subgroup "S1" under G1, the call becomes
                ' HasLicensedProducts("G1", "S1").
                For Each sg In LicenseObjectssubGroup.Values.Where(Function(ug) ug.groupId = grpId)
                    If HasLicensedProducts(grpId, sg.ID) Then Return True
                Next
            End If
            Return False
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Replace placeholders for system information
    ''' </summary>
    ''' <param name="data">The data to replace the placeholders in</param>
    ''' <param name="asHtml">True if the data should be formatted in HTML</param>
    ''' <returns>The data with the information added</returns>
    Public Function ReplaceSystemInfoPlaceholders(ByVal data As String, Optional asHtml As Boolean = False) As String
        ' Quick exit when no token start is present, so the many ToLower scans below run only on
        ' text that has placeholders. A Nothing data fails here, before error suppression starts.
        If Not data.Contains("$[") Then Return data
        ' From here each failing statement is skipped, so a value that cannot be read leaves its
        ' placeholder untouched instead of aborting the whole replacement.
        On Error Resume Next 'ignore errors while replacing placeholders
        ' The path and owner tokens further down read from this looked-up instance rather than
        ' from Me. If the lookup fails, instance stays Nothing and those lines are skipped.
        Dim instance As DatasInstance = Datas.Instances(Me.SwitchName)
        ' Detection lower-cases the text, and Replace is also case-insensitive here, so
        ' "$[Version]" and "$[VERSION]" are both replaced.
        If data.ToLower.Contains("$[version]") Then data = Replace(data, "$[version]", VersionString)
        If data.ToLower.Contains("$[reader.version]") Then data = Replace(data, "$[reader.version]", VersionString)
        ' With asHtml the history and title go through ToHtml, so they can be embedded in HTML
        ' output.
        If data.ToLower.Contains("$[version.history]") Then data = Replace(data, "$[version.history]", IIf(asHtml, VersionHistory.ToHtml, VersionHistory))
        If data.ToLower.Contains("$[path.application]") Then data = Replace(data, "$[path.application]", Paths.ApplicationPath)
        If data.ToLower.Contains("$[path.data]") Then data = Replace(data, "$[path.data]", PathBaseData)
        If data.ToLower.Contains("$[path.doks]") Then data = Replace(data, "$[path.doks]", PathDocumentsLocal)
        ' Each token ends with "]", so "$[path.doks]" never matches inside "$[path.doks.central]"
        ' and the order of these lines does not matter.
        If data.ToLower.Contains("$[path.doks.central]") Then data = Replace(data, "$[path.doks.central]", PathDocumentsCentral)
        If data.ToLower.Contains("$[path.central]") Then data = Replace(data, "$[path.central]", PathDocumentsCentral)
        If data.ToLower.Contains("$[instance.title]") Then data = Replace(data, "$[instance.title]", IIf(asHtml, InstanceTitle.ToHtml, InstanceTitle))
        If data.ToLower.Contains("$[instance.code]") Then data = Replace(data, "$[instance.code]", Me.SwitchName)
        If data.ToLower.Contains("$[service.url]") Then data = Replace(data, "$[service.url]", Services.Instances(Me.SwitchName).MainUrl)
        If data.ToLower.Contains("$[device.id]") Then data = Replace(data, "$[device.id]", Services.Instances(Me.SwitchName).DeviceId)
        If data.ToLower.Contains("$[reader.deviceid]") Then data = Replace(data, "$[reader.deviceid]", Services.Instances(Me.SwitchName).DeviceId)
        If data.ToLower.Contains("$[os.version]") Then data = Replace(data, "$[os.version]", My.Computer.Info.OSVersion)
        If data.ToLower.Contains("$[os.name]") Then data = Replace(data, "$[os.name]", My.Computer.Info.OSFullName)
        ' Physical memory in bytes is converted to Decimal for FormatFileSize.
        If data.ToLower.Contains("$[system.memory]") Then data = Replace(data, "$[system.memory]", CDec(My.Computer.Info.TotalPhysicalMemory).FormatFileSize)
        If data.ToLower.Contains("$[dotnet.version]") Then data = Replace(data, "$[dotnet.version]", Environment.Version.ToString)
        If data.ToLower.Contains("$[settings.path]") Then data = Replace(data, "$[settings.path]", AppSettings.SettingsFile(Me.SwitchName).FullName)
        If data.ToLower.Contains("$[settings.path.global]") Then data = Replace(data, "$[settings.path.global]", AppSettings.SettingsFileGlobal.FullName)
        If data.ToLower.Contains("$[settings.path.priority]") Then data = Replace(data, "$[settings.path.priority]", AppSettings.SettingsFilePriority.FullName)
        If data.ToLower.Contains("$[path.app]") Then data = Replace(data, "$[path.app]", Paths.ApplicationPath)
        If data.ToLower.Contains("$[path.user]") Then data = Replace(data, "$[path.user]", instance.PathBaseData)
        If data.ToLower.Contains("$[reader.path.local]") Then data = Replace(data, "$[reader.path.local]", instance.PathDocumentsLocal)
        If data.ToLower.Contains("$[reader.path.central]") Then data = Replace(data, "$[reader.path.central]", instance.PathDocumentsCentral)
        If data.ToLower.Contains("$[user.kundennummer]") Then data = Replace(data, "$[user.kundennummer]", instance.OwnerKundennummer)
        ' If the owner number could not be read, the previous line was skipped and the token is
        ' still there, so it is blanked rather than shown raw.
        If data.ToLower.Contains("$[user.kundennummer]") Then data = Replace(data, "$[user.kundennummer]", "")
        instance = Nothing
        Return data
    End Function

    ''' <summary>
    ''' Replace the placeholders for the license information
    ''' </summary>
    ''' <param name="data">The data to replace the placeholders in</param>
    ''' <returns>The data with the information added</returns>
    Public Function ReplaceLicensePlaceholders(ByVal data As String) As String
        ' Error suppression is active before LicenseJson is read, so a missing license document
        ' does not abort the method.
        On Error Resume Next 'ignore errors if data is missing
        Dim json = LicenseJson
        If Not data.Contains("$[") Then Return data
        ' "$[user." tokens are renamed to the "$[Benutzer." form, so both spellings resolve
        ' through the same JSON section below.
        If data.ToLower.Contains("$[user.") Then data = Replace(data, "$[User.", "$[Benutzer.")
        ' Firma.Info is read from SRL.Benutzer.Firma in the license JSON.
        If data.ToLower.Contains("$[firma.info]") Then data = Replace(data, "$[Firma.Info]", json("SRL")("Benutzer")("Firma").TryGetValue)
        ' Benutzer.Info is replaced before the generic loop, so it takes OwnerInfo rather than a
        ' JSON field of that name.
        If data.ToLower.Contains("$[benutzer.info]") Then data = Replace(data, "$[Benutzer.Info]", Me.OwnerInfo)

        Dim placeholders As List(Of String) = Nothing

        If data.ToLower.Contains("$[Benutzer.".ToLower) Then
            ' The filter keeps only tokens that begin with "$[benutzer.", in any case, and have
            ' text after that prefix.
            placeholders = ExtractPlaceholders(data, "\$\[", "\]").Where(Function(s) s.StartsWith("$[benutzer.", StringComparison.OrdinalIgnoreCase) AndAlso Len(Replace(s, "$[benutzer.", "")) > 0).ToList
            For Each key As String In placeholders
                ' The prefix and the closing bracket are stripped to get the JSON key, e.g.
                ' "$[Benutzer.Name]" gives "Name". The key keeps the casing written in the
                ' template, which matters for the JSON lookup.
                key = Replace(Replace(key, "$[benutzer.", ""), "]", "")
                ' Replace substitutes every occurrence, so a token that appears twice is filled on
                ' the first pass. A duplicate list entry then finds nothing left to replace.
                data = Replace(data, "$[Benutzer." + key + "]", json("SRL")("Benutzer")(key).TryGetValue)
                ' A failed lookup skipped the replacement above, so the token is blanked instead.
                ' Err is cleared because it persists and would otherwise blank every later key
                ' too.
                If Err.Number > 0 Then
                    data = Replace(data, "$[Benutzer." + key + "]", String.Empty)
                    Err.Clear()
                End If
            Next
        End If
        If Not IsNothing(placeholders) Then placeholders.Clear()
        placeholders = Nothing

        Return data
    End Function

    ''' <summary>
    ''' Use the given serialnumber to extend the license
    ''' </summary>
    ''' <param name="licenseNumber">The license number to use</param>
    ''' <param name="returnLogInResult">The log-in result depending on the given number</param>
    ''' <param name="returnRegisterResult">The registration result</param>
    ''' <param name="returnMsg">A return message in case of error</param>
    ''' <returns>True if successful</returns>
    Public Function UseLicenseNumber(ByVal licenseNumber As String,
                                     Optional ByRef returnLogInResult As srLizenz.clsEnumeratorseSecureReaderLogInResult = srLizenz.clsEnumeratorseSecureReaderLogInResult.Fail_NO_User,
                                     Optional ByRef returnRegisterResult As clsEnumeratorseLizenz_Client_Registration_Result = clsEnumeratorseLizenz_Client_Registration_Result.ungeprueft,
                                     Optional ByRef returnMsg As String = "") As Boolean
        Dim uRes As Boolean = False
        Dim anotherDevice As String = String.Empty
        ' The connection lookup sits outside the Try, so a failure here reaches the caller instead
        ' of the Catch block.
        Dim instance As ServiceInstance = Services.Instances(Me.SwitchName)
        Try
            Dim netAccessError As String = String.Empty
            ' AndAlso skips the online check when no username is set, so netAccessError stays
            ' empty in that case.
            If Len(instance.Username) > 0 AndAlso AppCore.IsOnline(False, netAccessError) Then
                returnMsg = String.Empty
                ' The service registers the number for this user, device and language.
                ' returnLogInResult and returnMsg are handed to it directly, so the caller may see
                ' its values even on failure.
                returnRegisterResult = instance.wsLizenz.UseLizenzNummerReg(instance.Username, instance.Password, instance.DeviceId, LanguageTools.CurrentLanguageId, returnLogInResult, Me.UserId(False), licenseNumber, anotherDevice, returnMsg)
                Select Case returnRegisterResult
                    Case clsEnumeratorseLizenz_Client_Registration_Result.registriert, clsEnumeratorseLizenz_Client_Registration_Result.registriert_fuer_gewuenschten_Benutzer
                        ' On success the license is reloaded, so the product tables used by
                        ' HasLicensedProducts pick up the new number.
                        Me.LoadLicenseAsync(Nothing, True, True)
                        uRes = True
                    ' The user already holding this contract is still treated as success and
                    ' reloads the license as well.
                    Case clsEnumeratorseLizenz_Client_Registration_Result.Benutzer_nutzt_Den_Lizenz_Vertrag_schon
                        Me.LoadLicenseAsync(Nothing, True, True)
                        uRes = True
                    Case clsEnumeratorseLizenz_Client_Registration_Result.geloescht
                        ' Each failure result maps to a localized text by key, with the German
                        ' default used when no translation exists.
                        returnMsg = LabelTools.Text("mSecureReader.License Number Handling.Number deleted", "Die angegebene Lizenznummer ist gelöscht und kann nicht mehr benutzt werden.", 0, Me.SwitchName)
                        uRes = False
                    Case clsEnumeratorseLizenz_Client_Registration_Result.inaktiv
                        returnMsg = LabelTools.Text("mSecureReader.License Number Handling.Number inactive", "Die angegebene Lizenznummer ist deaktiviert und kann nicht mehr benutzt werden.", 0, Me.SwitchName)
                        uRes = False
                    Case clsEnumeratorseLizenz_Client_Registration_Result.nicht_verfuegbar
                        returnMsg = LabelTools.Text("mSecureReader.License Number Handling.unavailable", "Die angegebene Lizenznummer ist nicht mehr verfügbar.", 0, Me.SwitchName)
                        uRes = False
                    Case clsEnumeratorseLizenz_Client_Registration_Result.unbekannt
                        returnMsg = LabelTools.Text("mSecureReader.License Number Handling.Number unknown", "Die angegebene Lizenznummer ist unbekannt.", 0, Me.SwitchName)
                        uRes = False
                    Case clsEnumeratorseLizenz_Client_Registration_Result.Vertrag_ist_voll
                        returnMsg = LabelTools.Text("mSecureReader.License Number Handling.License full", "Die angegebene Lizenznummer kann nicht genutzt werden, weil das Abonnement bereits voll ist.", 0, Me.SwitchName)
                        uRes = False
                    Case clsEnumeratorseLizenz_Client_Registration_Result.ungeprueft
                        returnMsg = LabelTools.Text("mSecureReader.License Number Handling.error.ungeprueft", "Verarbeitung der Lizenz-Nummer war nicht möglich.", 0, Me.SwitchName)
                        returnMsg = Replace(returnMsg, "$[ERROR]", returnMsg)
                        uRes = False
                    Case clsEnumeratorseLizenz_Client_Registration_Result.Verarbeitungsfehler
                        ' The service message is saved before returnMsg is overwritten by the
                        ' template, then inserted at $[ERROR]. Example: service text "timeout"
                        ' gives "Es gab bei der Verarbeitung einen Fehler: timeout."
                        Dim serviceMsg As String = returnMsg
                        returnMsg = LabelTools.Text("mSecureReader.License Number Handling.error", "Es gab bei der Verarbeitung einen Fehler: $[ERROR].", 0, Me.SwitchName)
                        returnMsg = Replace(returnMsg, "$[ERROR]", serviceMsg)
                        uRes = False
                End Select
            Else
                ' Reached when there is no username or no connection. The failure is logged and
                ' the caller gets the standard connection-error text built from netAccessError.
                AddProtocolAsync(clsEnumeratorseProtocol_Type.Err,
                                   "SendEmailValidationEmail(a)", "could Not send Validation-Email", netAccessError, "", Me.UserId(False), instance.Username, "", "", "", "", "", "", "", "")
                returnMsg = LabelTools.DefaultTextConnectionError(netAccessError, 0, Me.SwitchName)
                uRes = False
            End If
        Catch ex As Exception
            ' Any exception during the call is logged, and its message is returned as returnMsg
            ' with a False result.
            AddProtocolAsync(clsEnumeratorseProtocol_Type.Err,
                                   "SendEmailValidationEmail(b)", "could Not send Validation-Email", ex.Message, "", Me.UserId(False), instance.Username, "", "", "", "", "", "", "", "")
            returnMsg = ex.Message
            uRes = False
        End Try
        instance = Nothing
        Return uRes
    End Function

    ''' <summary>
    ''' Use a license contract to effectively use the next free client license
    ''' </summary>
    ''' <param name="licenseContractId">The License Contract to use</param>
    ''' <param name="returnLogInResult">The log-in result depending on the given number</param>
    ''' <param name="returnRegisterResult">The registration result</param>
    ''' <param name="returnUsedLicenseNumber">The used license number on success</param>
    ''' <param name="returnFreeClientsCount">The number of free client licenses left or 0 (zero) if not specified</param>
    ''' <param name="returnMsg">A return message in case of error</param>
    ''' <returns>True if successful</returns>
    Public Function UseLicenseContract(ByVal licenseContractId As String,
                                     Optional ByRef returnLogInResult As srLizenz.clsEnumeratorseSecureReaderLogInResult = srLizenz.clsEnumeratorseSecureReaderLogInResult.Fail_NO_User,
                                     Optional ByRef returnRegisterResult As clsEnumeratorseLizenz_Client_Registration_Result = clsEnumeratorseLizenz_Client_Registration_Result.ungeprueft,
                                     Optional ByRef returnUsedLicenseNumber As String = "",
                                     Optional ByRef returnFreeClientsCount As Integer = 0,
                                     Optional ByRef returnMsg As String = "") As Boolean
        Dim uRes As Boolean = False
        Dim anotherDevice As String = String.Empty
        Dim instance As ServiceInstance = Services.Instances(Me.SwitchName)
        Try
            Dim netAccessError As String = String.Empty
            If Len(instance.Username) > 0 AndAlso AppCore.IsOnline(False, netAccessError) Then
                returnMsg = String.Empty
                ' Unlike a fixed number, the service picks the next free client license of the
                ' contract. It reports the number used and the count of free clients left through
                ' the ByRef parameters.
                returnRegisterResult = instance.wsLizenz.UseLizenzNummerNextFreeReg(instance.Username, instance.Password, instance.DeviceId, LanguageTools.CurrentLanguageId, returnLogInResult, Me.UserId(False), licenseContractId,
                                                                                    returnUsedLicenseNumber, returnFreeClientsCount, anotherDevice, returnMsg)
                ' There is no Case for ungeprueft here, so that result, like any other unlisted
                ' result, returns False with returnMsg as the service left it.
                Select Case returnRegisterResult
                    Case clsEnumeratorseLizenz_Client_Registration_Result.registriert_fuer_gewuenschten_Benutzer, clsEnumeratorseLizenz_Client_Registration_Result.registriert
                        Me.LoadLicenseAsync(Nothing, True, True)
                        uRes = True
                    ' As with a single number, a user who already uses the contract counts as
                    ' success and the license is reloaded.
                    Case clsEnumeratorseLizenz_Client_Registration_Result.Benutzer_nutzt_Den_Lizenz_Vertrag_schon
                        Me.LoadLicenseAsync(Nothing, True, True)
                        uRes = True
                    Case clsEnumeratorseLizenz_Client_Registration_Result.geloescht
                        returnMsg = LabelTools.Text("mSecureReader.License Number Handling.Number deleted", "Die angegebene Lizenznummer ist gelöscht und kann nicht mehr benutzt werden.", 0, Me.SwitchName)
                        uRes = False
                    Case clsEnumeratorseLizenz_Client_Registration_Result.inaktiv
                        returnMsg = LabelTools.Text("mSecureReader.License Number Handling.Number inactive", "Die angegebene Lizenznummer ist deaktiviert und kann nicht mehr benutzt werden.", 0, Me.SwitchName)
                        uRes = False
                    Case clsEnumeratorseLizenz_Client_Registration_Result.nicht_verfuegbar
                        returnMsg = LabelTools.Text("mSecureReader.License Number Handling.unavailable", "Die angegebene Lizenznummer ist nicht mehr verfügbar.", 0, Me.SwitchName)
                        uRes = False
                    Case clsEnumeratorseLizenz_Client_Registration_Result.unbekannt
                        returnMsg = LabelTools.Text("mSecureReader.License Number Handling.Number unknown", "Die angegebene Lizenznummer ist unbekannt.", 0, Me.SwitchName)
                        uRes = False
                    Case clsEnumeratorseLizenz_Client_Registration_Result.Vertrag_ist_voll
                        returnMsg = LabelTools.Text("mSecureReader.License Number Handling.License full", "Die angegebene Lizenznummer kann nicht genutzt werden, weil das Abonnement bereits voll ist.", 0, Me.SwitchName)
                        uRes = False
                    Case clsEnumeratorseLizenz_Client_Registration_Result.Verarbeitungsfehler
                        Dim serviceMsg As String = returnMsg
                        returnMsg = LabelTools.Text("mSecureReader.License Number Handling.error", "Es gab bei der Verarbeitung einen Fehler: $[ERROR].", 0, Me.SwitchName)
                        returnMsg = Replace(returnMsg, "$[ERROR]", serviceMsg)
                        uRes = False
                End Select
            Else
                ' Without a username or a connection the service is not called, so
                ' returnUsedLicenseNumber and returnFreeClientsCount keep their incoming values.
                AddProtocolAsync(clsEnumeratorseProtocol_Type.Err,
                                   "SendEmailValidationEmail(a)", "could Not send Validation-Email", netAccessError, "", Me.UserId(False), instance.Username, "", "", "", "", "", "", "", "")
                returnMsg = LabelTools.DefaultTextConnectionError(netAccessError, 0, Me.SwitchName)
                uRes = False
            End If
        Catch ex As Exception
            AddProtocolAsync(clsEnumeratorseProtocol_Type.Err,
                                   "SendEmailValidationEmail(b)", "could Not send Validation-Email", ex.Message, "", Me.UserId(False), instance.Username, "", "", "", "", "", "", "", "")
            returnMsg = ex.Message
            uRes = False
        End Try
        instance = Nothing
        Return uRes
    End Function


End Class
