' Handles licence and device-registration work for one DatasInstance. Each call gets its
' web-service client from Services.Instances(SwitchName) and its user texts from LabelTools.Text,
' which supplies German defaults whose $[...] placeholders are replaced without regard to case.
' AppCore.IsOnline gates the service calls for licence contracts and the client address, and
' failures there are logged with AddProtocolAsync rather than thrown. Device registration starts
' in AddDeviceIdWithQuestion, which asks the user, calls AddDeviceId, deletes the current licence
' and triggers a licence sync action. Product comparison reports its progress through events, and
' the Async methods run their work on a new named thread.
Imports System.Threading
Imports System.Windows.Forms
Imports veldeDor.Library.mExtenders
Imports veldeDor.Library.mCrypto
Imports veldeDor.Library.mAppSettings
Imports veldeDor.Library
Imports mSecureReaderDataAccess.DataClasses

Partial Public Class DatasInstance

#Region "Events"

#End Region

#Region "Licences"
    ''' <summary>
    ''' Returns the contracts not yet used, highest LicenseStatus first and then ordered by
    ''' LicensedTo. The ByRef arguments go straight into the service call, so the login result, the
    ''' e-mail check result and the message it reports reach the caller.
    ''' </summary>
    Public Function LicenseContractsToUse(Optional ByRef returnEmail_validation_Result As srLizenz.clsEnumeratorseEmailadresse_Pruefung_Result = srLizenz.clsEnumeratorseEmailadresse_Pruefung_Result.ungeprueft, Optional ByRef returnLogIn_Result As srLizenz.clsEnumeratorseSecureReaderLogInResult = srLizenz.clsEnumeratorseSecureReaderLogInResult.Fail_NO_User, Optional ByRef returnMsg As String = "") As List(Of Items.LicenseItemLizenzVertrag)
        Dim r As IEnumerable(Of Items.LicenseItemLizenzVertrag) = Nothing

        ' A blank Me(False) or an offline state skips the service entirely and yields an empty
        ' list.
        If Len(Me(False)) > 0 AndAlso AppCore.IsOnline(False, "") Then
            Try
                Dim s As ServiceInstance = Services.Instances(SwitchName)
                ' Sends the stored credentials, the device id, Me(False), OwnerEmail(False), a
                ' fixed client marker and the undefiniert status filter.
                Dim t As List(Of srLizenz.Lizenz_VertragSet) = s.wsLizenz.SearchLizenzVertragSet(s.Username, s.Password, s.DeviceId(False), returnLogIn_Result, String.Empty, Me(False), OwnerEmail(False), "<client>", srLizenz.clsEnumeratorseObjectStatus.undefiniert, returnEmail_validation_Result, returnMsg)

                If Not IsNothing(t) Then
                    ' Each service record is wrapped in a LicenseItemLizenzVertrag bound to this
                    ' SwitchName.
                    r = From lv As srLizenz.Lizenz_VertragSet In t Select New Items.LicenseItemLizenzVertrag(lv, SwitchName)
                    ' Example: x (status 1, LicensedTo "b"), y (status 2, "c") and z (status 2,
                    ' "a", used) give y then x, because z is dropped as used. Both queries run
                    ' only when r.ToList is called below.
                    r = From p As Items.LicenseItemLizenzVertrag In r Where p.used = False Order By p.LicenseStatus Descending, p.LicensedTo Select p
                End If

                s = Nothing
            Catch ex As Exception
                ' The exception text goes back through returnMsg, so the caller can show it even
                ' though the method returns normally.
                returnMsg = ex.Message

                ' Logs the failure as an Err protocol entry that carries Me(False).
                AddProtocolAsync(srStammdaten.clsEnumeratorseProtocol_Type.Err, "LicenseContractsToUse", "could Not get LicenseContracts", ex.Message, "", Me(False), "", "", "", "", "", "", "", "", "")

                ' An empty sequence keeps the r.ToList call below valid after a failure.
                r = Enumerable.Empty(Of Items.LicenseItemLizenzVertrag)()
            End Try
        Else

            r = Enumerable.Empty(Of Items.LicenseItemLizenzVertrag)()
        End If

        Return r.ToList
    End Function

#Region "TCPIP"

    ''' <summary>
    ''' Returns the client address as reported by the service, fetched once and cached in
    ''' _ClientTcpIp. While the cache is empty each call tries again, and when offline it returns
    ''' the empty cache without contacting the service.
    ''' </summary>
    Public Function ClientTcpIp(Optional ByRef returnMsg As String = "") As String
        If Len(_ClientTcpIp) = 0 Then
            If AppCore.IsOnline(False, "") Then
                Try
                    Dim s As ServiceInstance = Services.Instances(SwitchName)

                    ' Online state is checked again just before the request, so a connection lost
                    ' after the outer check skips the call and leaves the cache empty.
                    If AppCore.IsOnline(False, "") Then
                        ' An empty answer also leaves the cache empty, so the next call asks
                        ' again.
                        _ClientTcpIp = s.wsStammdatenShortTimeout.ClientCpip(returnMsg)
                    End If

                    s = Nothing
                Catch ex As Exception
                    ' The cache is left empty, so a later call asks the service again.
                    _ClientTcpIp = String.Empty
                    returnMsg = ex.Message

                    AddProtocolAsync(srStammdaten.clsEnumeratorseProtocol_Type.Err, "ClientTcpIp", "could Not get Client-TCPIP", ex.Message, "", Me(False), "", "", "", "", "", "", "", "", "")
                End Try
            End If
        End If

        Return _ClientTcpIp
    End Function

#End Region

#Region "own"

    ''' <summary>
    ''' Backing flag for HasValidDeviceId; AddDeviceIdWithQuestion resets it to False on the
    ''' registered, declined and offline outcomes.
    ''' </summary>
    Private Property _HasValidDeviceId As Boolean
    ReadOnly Property HasValidDeviceId As Boolean
        Get
            Return _HasValidDeviceId
        End Get
    End Property

    ''' <summary>
    ''' Asks the user whether to register deviceId. When online and confirmed, it registers the
    ''' device through AddDeviceId and returns True on success.
    ''' </summary>
    Public Function AddDeviceIdWithQuestion(deviceId As String, Optional ByRef registerResult As srBenutzerkonto.clsEnumeratorseDevice_ID_Registration_Result = srBenutzerkonto.clsEnumeratorseDevice_ID_Registration_Result.ungeprueft, Optional ByRef returnLogInResult As srLizenz.clsEnumeratorseSecureReaderLogInResult = srLizenz.clsEnumeratorseSecureReaderLogInResult.Fail_NO_User, Optional ByRef returnMsg As String = "", Optional userState As Object = Nothing) As Boolean
        ' Nothing converts to False for a Boolean result, so design mode and a re-entrant call
        ' both report that nothing was added.
        If AppCore.IsInDesignMode Then Return Nothing

        If IsAddingDeviceId Then Return Nothing

        ' The flag blocks a second dialog while this one is open and is cleared again before the
        ' final return.
        IsAddingDeviceId = True

        Dim _Adding As Boolean = False
        Dim txt As String = String.Empty

        ' The localized text may contain $[DeviceId] and $[Instance.Name]; CompareMethod.Text
        ' makes the placeholder match ignore case.
        txt = LabelTools.Text("mSecureReader.License.Device-Id.missing.Add Question", "Ihr Computer wurde noch nicht registriert." & vbNewLine & "Wollen Sie ihn jetzt online registrieren?", 0, SwitchName)
        txt = Replace(txt, "$[DeviceId]", deviceId, , , CompareMethod.Text)
        txt = Replace(txt, "$[Instance.Name]", InstanceTitle, , , CompareMethod.Text)

        If AppCore.IsOnline(False, "") Then
            If MessageBox.Show(txt, LabelTools.Text("mSecureReader.License.unknown DeviceId", "Neues Gerät registrieren", 0, SwitchName), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = DialogResult.Yes Then
                registerResult = srBenutzerkonto.clsEnumeratorseDevice_ID_Registration_Result.ungeprueft

                ' On success the current licence is deleted before the sync action further down
                ' fetches a new one.
                If AddDeviceId(deviceId, registerResult, returnMsg, userState) Then
                    'beide done
                    DeleteLicense(Nothing)

                    'was immer wahr ist:
                    Select Case registerResult
                        Case srBenutzerkonto.clsEnumeratorseDevice_ID_Registration_Result.registriert, srBenutzerkonto.clsEnumeratorseDevice_ID_Registration_Result.registriert_fuer_gewuenschten_Benutzer
                            txt = LabelTools.Text("mSecureReader.License.Device-Id.missing.registered", "Dieses Geräte wurde erfolgreich Ihrem '$[Instance.Name]'-Konto hinzugefügt." & vbNewLine & "Wir laden für Sie nun eine aktualisierte Lizenzdatei herunter.", 0, SwitchName)
                            txt = Replace(txt, "$[DeviceId]", deviceId, , , CompareMethod.Text)
                            txt = Replace(txt, "$[Instance.Name]", InstanceTitle, , , CompareMethod.Text)

                            ' The status is raised through LoadLicenseStatus before the modal box,
                            ' so listeners update while the user reads it.
                            RaiseEvent LoadLicenseStatus(txt, False, userState)

                            MessageBox.Show(txt, LabelTools.Text("mSecureReader.License.Update", "Lizenzdatei aktualisieren", 0, SwitchName))

                            ' MessageBox.Show blocks, so the sync action starts only after the
                            ' user has closed the message.
                            ExecuteAction(Me, "LicenseUpdate.sync")

                            returnLogInResult = srLizenz.clsEnumeratorseSecureReaderLogInResult.OK

                            _Adding = True

                            _HasValidDeviceId = False
                        Case Else
                            _Adding = False

                            _HasValidDeviceId = False
                    End Select
                Else
                    ' AddDeviceId has already shown its own message for login failures, the device
                    ' limit and processing errors; here only the result codes are set.
                    returnLogInResult = srLizenz.clsEnumeratorseSecureReaderLogInResult.unknown_Device_ID

                    _Adding = False
                End If
            Else
                ' Declining the question leaves the device unregistered.
                returnLogInResult = srLizenz.clsEnumeratorseSecureReaderLogInResult.unknown_Device_ID

                _Adding = False

                _HasValidDeviceId = False
            End If
        Else
            ' When offline, the user gets manual registration steps instead of a service call.
            txt = LabelTools.Text("mSecureReader.License.Device-Id.missing.offline.Add Question", "Ihr Computer wurde noch nicht registriert." & vbNewLine & "Bitte registrieren Sie ihn jetzt online und laden Sie die neue Lizenzdatei herunter." & vbNewLine & vbNewLine & "- Starten Sie hierzu auf einem Computer mit Internetzugang, https://shop.example" & vbNewLine & "- Wechseln Sie in Ihr Benutzerkonto" & vbNewLine & "- Tragen Sie unter 'Ihre registrierten Geräte-ID's' die untenstehende Geräte-ID ein" & vbNewLine & "- Laden Sie die neue Lizenzdatei ('Download Ihrer Muster-Reader-Lizenz (SRL) ab 2023') herunter" & vbNewLine & "- Kopieren Sie die neue Lizenzdatei auf diesen Computer und verwenden Sie diese", 0, SwitchName)
            txt = Replace(txt, "$[DeviceId]", deviceId, , , CompareMethod.Text)
            txt = Replace(txt, "$[Instance.Name]", InstanceTitle, , , CompareMethod.Text)
            ' InputBox shows deviceId prefilled in a text field the user can copy; its return
            ' value is ignored.
            InputBox(txt, LabelTools.Text("mSecureReader.License.unknown DeviceId", "Neues Gerät registrieren", 0, SwitchName), deviceId)

            returnLogInResult = srLizenz.clsEnumeratorseSecureReaderLogInResult.unknown_Device_ID

            _HasValidDeviceId = False

            ' Returns True although nothing was registered; returnLogInResult set to
            ' unknown_Device_ID marks this case for callers.
            _Adding = True
        End If

        IsAddingDeviceId = False

        Return _Adding
    End Function

    ''' <summary>
    ''' Registers deviceId for the stored user through the account service and hands the raw
    ''' registration code back in result. Exceptions from the service call are not caught here.
    ''' </summary>
    Public Function AddDeviceId(deviceId As String, ByRef result As srBenutzerkonto.clsEnumeratorseDevice_ID_Registration_Result, ByRef returnMsg As String, Optional userState As Object = Nothing) As Boolean
        If AppCore.IsInDesignMode Then Return Nothing

        Dim s As ServiceInstance = Services.Instances(SwitchName)
        Dim userOK As Boolean = False
        Dim userMSG As String = String.Empty
        Dim returnNewPassword As String = String.Empty
        ' Starts at 3 and fills $[MAX] in the limit message; only a localized text containing that
        ' placeholder shows it, since the German default does not.
        Dim returnMaxAllowedDeviceIds As Integer = 3

        ' If the service leaves this value unchanged, the check below reports an unknown user.
        Dim loginResult As srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult = srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult.Fail_NO_User

        ' The progress text is raised before the blocking service call.
        RaiseEvent LoadLicenseStatus(LabelTools.Text("mSecureReader.Portfolio.Status.DeviceId.add", "registriere das Gerät in Ihrem Konto...", 0, SwitchName), False, userState)

        result = s.wsBenutzerkonto.AddDeviceId(s.Username, s.Password, deviceId, loginResult, returnMaxAllowedDeviceIds, returnMsg)

        ' Each named login failure builds a message and keeps userOK False; any other value,
        ' including success, leaves the decision to the registration result.
        Select Case loginResult
            Case srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult.Account_deleted
                userMSG = LabelTools.Text("mSecureReader.LogIn.error.Account_deleted", "Ihr Benutzerkonto '$[Username]' ist gelöscht.", 0, SwitchName)
                userMSG = Replace(userMSG, "$[Username]", s.Username, , , CompareMethod.Text)
            Case srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult.Account_disabled
                userMSG = LabelTools.Text("mSecureReader.LogIn.error.Account_disabled", "Ihr Benutzerkonto '$[Username]' ist deaktiviert.", 0, SwitchName)
                userMSG = Replace(userMSG, "$[Username]", s.Username, , , CompareMethod.Text)
            Case srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult.Email_not_validated
                userMSG = LabelTools.Text("mSecureReader.LogIn.error.Email_not_validated", "Die Emailadresse für ihr Benutzerkonto '$[Username]' wurde noch nicht bestätigt.", 0, SwitchName)
                userMSG = Replace(userMSG, "$[Username]", s.Username, , , CompareMethod.Text)
            Case srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult.Fail_NO_User
                userMSG = LabelTools.Text("mSecureReader.LogIn.error.Fail_NO_User", "Ihr Benutzername '$[Username]' konnte nicht gefunden werden.", 0, SwitchName)
                userMSG = Replace(userMSG, "$[Username]", s.Username, , , CompareMethod.Text)
            Case srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult.Fail_Wrong_PWD
                userMSG = LabelTools.Text("mSecureReader.LogIn.error.Fail_Wrong_PWD", "Das angegebene Passwort ist falsch.", 0, SwitchName)
            Case srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult.Forbidden_by_TCPIP_Blacklist
                userMSG = LabelTools.Text("mSecureReader.LogIn.error.Forbidden_by_TCPIP_Blacklist", "Ihre TCPIP-Adresse wird vom System blockiert.", 0, SwitchName)
            Case srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult.Permission_denied
                userMSG = LabelTools.Text("mSecureReader.LogIn.error.Permission_denied", "Ihr Benutzerkonto hat nicht die nötige Berechtigung.", 0, SwitchName)
            Case srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult.unknown_Email_validation_GUID
                userMSG = LabelTools.Text("mSecureReader.LogIn.error.unknown_Email_validation_GUID", "Die Validierungs-Id zu ihrem Benutzerkonto ist ungültig.", 0, SwitchName)
            Case srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult.Verarbeitungsfehler
                userMSG = LabelTools.Text("mSecureReader.LogIn.error.Verarbeitungsfehler", "Es ist ein Ausnahmefehler geschehen: $[ERROR].", 0, SwitchName)
                ' Only this case embeds the service's returnMsg in the user message.
                userMSG = Replace(userMSG, "$[ERROR]", returnMsg, , , CompareMethod.Text)
            Case Else
                userOK = True
        End Select

        If userOK Then
            ' Only the two registered codes return True; every other named code returns False,
            ' some after offering the device manager.
            Select Case result
                Case srBenutzerkonto.clsEnumeratorseDevice_ID_Registration_Result.max_Device_IDs_Registered
                    Dim text As String = LabelTools.Text("mSecureReader.DeviceId.error.Max", "Die maximal verfügbare Anzahl an Geräten ist erreicht." & vbNewLine & "Möchten Sie jetzt den Geräte-Manager öffnen, um ev. ein altes Gerät zu entfernen?", 0, SwitchName)

                    text = text.Replace("$[MAX]", returnMaxAllowedDeviceIds.ToString)

                    If MessageBox.Show(text, LabelTools.Text("mSecureReader.DeviceId.add fail", "Gerät hinzufügen ist fehlgeschlagen", 0, SwitchName), MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
                        ' Yes opens the device manager through the instance registered under
                        ' SwitchName; either answer still returns False, so the caller can retry
                        ' after a slot is freed.
                        Datas.Instances(SwitchName).ExecuteAction(Me, "DeviceIdManager")

                        Return False
                    Else
                        Return False
                    End If

                Case srBenutzerkonto.clsEnumeratorseDevice_ID_Registration_Result.keine_Device_ID_des_Benutzers
                    Return False
                Case srBenutzerkonto.clsEnumeratorseDevice_ID_Registration_Result.verfuegbar
                    Return False
                Case srBenutzerkonto.clsEnumeratorseDevice_ID_Registration_Result.ungeprueft
                    Return False

                Case srBenutzerkonto.clsEnumeratorseDevice_ID_Registration_Result.registriert, srBenutzerkonto.clsEnumeratorseDevice_ID_Registration_Result.registriert_fuer_gewuenschten_Benutzer
                    Return True
                Case srBenutzerkonto.clsEnumeratorseDevice_ID_Registration_Result.Verarbeitungsfehler
                    Dim text As String = LabelTools.Text("mSecureReader.DeviceId.error.fail", "Die Registrierung Ihres Gerätes ist fehlgeschlagen: '$[ERROR]'" & vbNewLine & "Möchten Sie jetzt den Geräte-Manager öffnen, um es nochmal selber zu probieren?", 0, SwitchName)
                    text = Replace(text, "$[ERROR]", returnMsg, , , CompareMethod.Text)
                    If MessageBox.Show(text, LabelTools.Text("mSecureReader.DeviceId.add fail", "Gerät hinzufügen ist fehlgeschlagen", 0, SwitchName), MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
                        ' Opens the device manager on this instance directly.
                        ExecuteAction(Me, "DeviceIdManager")

                        Return False
                    Else
                        Return False
                    End If
                Case Else
            End Select
        Else
            ' Login failures end here with an error box that puts userMSG into $[ERROR].
            Dim text As String = LabelTools.Text("mSecureReader.DeviceId.error.could not logIn", "Die Registrierung Ihres Gerätes ist fehlgeschlagen, weil Sie nicht angemeldet werden konnten: '$[ERROR]'" & vbNewLine & "Bitte setzen Sie sich mit uns in Verbindung.", 0, SwitchName)

            text = Replace(text, "$[ERROR]", userMSG, , , CompareMethod.Text)

            MessageBox.Show(text, LabelTools.Text("mSecureReader.DeviceId.add fail", "Gerät hinzufügen ist fehlgeschlagen", 0, SwitchName), MessageBoxButtons.OK, MessageBoxIcon.Error)

            Return False
        End If

        s = Nothing

        ' Reached only for registration codes not named in the Select above.
        Return False
    End Function

    ''' <summary>
    ''' Deletes deviceId from the user's account when online is True. It returns the service's
    ''' success flag unless a message came back; in that case it returns False and returnMsg holds a
    ''' localized error wrapping the service text.
    ''' </summary>
    Public Function RemoveDeviceId(deviceId As String, Optional online As Boolean = True, Optional offline As Boolean = True, Optional ByRef returnMsg As String = "") As Boolean
        If AppCore.IsInDesignMode Then Return Nothing

        ' Cleared first so that a message left from an earlier call cannot trigger the failure
        ' branch.
        returnMsg = String.Empty

        Dim successful As Boolean = True

        Dim loginResult As srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult = srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult.Fail_NO_User

        If online Then
            Dim s As ServiceInstance = Services.Instances(SwitchName)

            successful = s.wsBenutzerkonto.DeleteMyDeviceId(s.Username, s.Password, deviceId, loginResult, returnMsg)

            ' Any non-empty message counts as a failure, even if DeleteMyDeviceId returned True.
            If Len(returnMsg) > 0 Then
                ' This text uses the current language id, unlike the fixed 0 passed to
                ' LabelTools.Text elsewhere in this class.
                Dim text As String = LabelTools.Text("mSecureReader.UcDeviceManager.lblInfo.Text.ERROR.Delete.fail", "Die Gerätekennung konnten nicht entfernt werden:" & vbNewLine & "$[ERROR]", LanguageTools.CurrentLanguageId, SwitchName)
                text = Replace(text, "$[ERROR]", returnMsg, , , CompareMethod.Text)
                returnMsg = text
                successful = False
            End If

            s = Nothing
        End If

        Return successful
    End Function

    ''' <summary>
    ''' UpdateCompareStateOfAllProducts sets this to True once every product has been compared.
    ''' </summary>
    Public Property DidCompare As Boolean
        Get
            Return _DidCompare
        End Get
        Set(value As Boolean)
            _DidCompare = value
        End Set
    End Property

    Public Sub AutoUpdateSrdsAsync(Optional ByVal showForm As Boolean = False)
        ' Runs AutoUpdateSrds on a new named thread and returns at once; a new Thread is a
        ' foreground thread by default and keeps the process alive until it finishes.
        Dim _thread = New Thread(Sub() AutoUpdateSrds(showForm)) With {
            .Name = "AutoUpdateSrds"
        }
        _thread.Start()
    End Sub

    Public Sub AutoUpdateSrds(Optional ByVal showForm As Boolean = False)
    End Sub

    ''' <summary>
    ''' Compares each product licence in turn and reports progress before each Compare. Example:
    ''' three products raise events with current 1, 2 and 3 of total 3, then a final event with no
    ''' item, current 3 and the done flag True.
    ''' </summary>
    Public Sub UpdateCompareStateOfAllProducts(Optional userState As Object = Nothing)
        Dim current As Long = 0
        ' Count2 on the keys gives the total used in every progress event.
        Dim total As Long = LicenseObjectsProduct(False).Keys.Count2
        ' ToList copies the values first, so the loop walks a snapshot rather than the live
        ' collection.
        For Each lizenzAsIniFilename As Items.LicenseItemProdukt In LicenseObjectsProduct(False).Values.ToList
            current += 1
            ' The progress message is ProductSyncStatusPatternCompare with this licence's
            ' placeholders filled in.
            RaiseEvent DocumentsInfosCompareProgressChanged(lizenzAsIniFilename, lizenzAsIniFilename.ReplaceLicensePlaceholders(ProductSyncStatusPatternCompare), 0, current, total, False, userState)

            lizenzAsIniFilename.Compare()
        Next

        ' Set before the closing event, so handlers reacting to that event already see DidCompare
        ' as True.
        DidCompare = True
        RaiseEvent DocumentsInfosCompareProgressChanged(Nothing, "", 0, total, total, True, userState)

    End Sub

    ''' <summary>
    ''' jobs the copy of less or old files
    ''' </summary>
    ''' <param name="syncFilesLocal">true will copy files to local users if the central ones are newer then the local</param>
    ''' <param name="syncFilesCentral">true will copy files to the central path if the local ones are newer then the central</param>
    ''' <param name="deleteUnusedSrdsLocal">true setzt voraus, dass die Datenbank aktuell ist - also comparer von allen lokalen usern aufgerufen wird</param>
    ''' <param name="deleteUnusedSrdsCentral">siehe bei löschen lokal, aber es betrifft alle</param>
    ''' <param name="ignoreUnchangedDocs">wenn das Doc's keine Gültigkeit-vor und-/oder -bis Werte hat, werden diese Dateien nicht in den Distribute-Pfad kopiert und dann sofort wieder gelöscht (falls sie schon dort sind) (was unter erzeugen von Docs stattfinden würde).</param>
    ''' <remarks>removed safe to file as dat, this will be done before any of these processes
    ''' </remarks>
    Public Sub SynchronizeDocumentsAsync(ByVal syncFilesLocal As Boolean, ByVal syncFilesCentral As Boolean,
                                         Optional ByVal deleteUnusedSrdsLocal As Boolean = False, Optional ByVal deleteUnusedSrdsCentral As Boolean = False,
                                         Optional ByVal ignoreUnchangedDocs As Boolean = True, Optional userState As Object = Nothing)
        ' Passes every argument by name to SynchronizeDocuments on a new foreground thread and
        ' returns without waiting; userState travels along unchanged.
        Dim _thread = New Thread(Sub() SynchronizeDocuments(syncFilesLocal:=syncFilesLocal, syncFilesCentral:=syncFilesCentral, deleteUnusedSrdsLocal:=deleteUnusedSrdsLocal, deleteUnusedSrdsCentral:=deleteUnusedSrdsCentral, ignoreUnchangedDocs:=ignoreUnchangedDocs, userState:=userState)) With {
            .Name = "SynchronizeDocuments()"
        }
        _thread.Start()
    End Sub

#End Region

#End Region

End Class
