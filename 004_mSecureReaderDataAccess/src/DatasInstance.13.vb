' Account maintenance and license state for the service instance chosen by SwitchName, backed by
' its remote account web service. Each remote call first asks AppCore.IsOnline, passes failure
' text back through the ByRef returnMsg, and writes errors to the protocol through
' AddProtocolAsync. The Async variants start a new thread that runs the matching synchronous
' method. That method's result reaches callers only through an event. LockLicense and
' UnlockLicense change the lock flag and message together before raising LicenseLockChanged.
Imports System.Threading
Imports mSecureReaderDataAccess.DataClasses
Imports mSecureReaderDataAccess.srStammdaten
Imports mSecureReaderDataAccess.srBenutzerkonto


Partial Public Class DatasInstance

#Region "Account"


    ''' <summary>
    ''' The account is identified to the service by AdminMsEmail plus the current password and
    ''' device id, while email is sent as a new value. returnCustomerNumber and
    ''' returnDeviceIdUpdateResult are only read here, for the protocol entries, so they keep
    ''' whatever the caller passed in.
    ''' </summary>
    Public Function UpdateAccount(email As String, password As String, passwordNew As String, salutationCode As String, businessTitle As String, name As String, prename As String, company As String, company1 As String, street As String, nr As String, poBox As String, zip As String, city As String, countryCode As String, phone As String, phoneDirect As String, phoneMobile As String, phonePrivate As String, addOn As String, fax As String,
                           Optional ByRef returnCustomerNumber As String = "",
                           Optional ByRef returnDeviceIdUpdateResult As srBenutzerkonto.clsEnumeratorseDevice_ID_Registration_Result = srBenutzerkonto.clsEnumeratorseDevice_ID_Registration_Result.ungeprueft,
                           Optional ByRef returnMsg As String = "") As Boolean

        Dim isOnline As Boolean = False
        Dim errText As String = ""
        If AppCore.IsOnline(isOnline, errText) Then
            Try
                With Services.Instances(SwitchName)
                    ' Only the OK result counts as success; every other enum value falls to Case
                    ' Else and returns False with the service's message left in returnMsg.
                    Select Case .wsBenutzerkonto.UpdateBenutzerkonto(AdminMsEmail, password, .DeviceId(), passwordNew, email, salutationCode, businessTitle, name, prename, company, company1, street, nr, poBox, zip, city, countryCode, phone, phoneDirect, phoneMobile, phonePrivate, addOn, fax, LanguageTools.CurrentLanguageCode, OwnerKundennummer(), "mSecureReader (win 2016)", returnMsg)
                        Case srBenutzerkonto.clsEnumeratorseSecureReaderRegisterResult.OK
                            AddProtocolAsync(srStammdaten.clsEnumeratorseProtocol_Type.Info, "UpdateAccount()", "Account updated", name & " " & prename, "", returnCustomerNumber, returnDeviceIdUpdateResult.ToString, "", "", "", "", "", "", "", "")
                            ' On success the "LicenseUpdate.sync" action runs before True is
                            ' returned.
                            ExecuteAction(Me, "LicenseUpdate.sync")
                            Return True
                        Case Else
                            AddProtocolAsync(srStammdaten.clsEnumeratorseProtocol_Type.Err, "UpdateAccount(a)", "could not Update Account", returnMsg, "", returnCustomerNumber, returnDeviceIdUpdateResult.ToString, "", "", "", "", "", "", "", "")
                            Return False
                    End Select
                End With
            Catch ex As Exception
                AddProtocolAsync(srStammdaten.clsEnumeratorseProtocol_Type.Err, "UpdateAccount(b)", "could not Update Account", ex.Message, "", returnCustomerNumber, returnDeviceIdUpdateResult.ToString, "", "", "", "", "", "", "", "")
                returnMsg = ex.Message
                Return False
            End Try
        Else
            ' The errText from IsOnline is discarded here; callers only see the fixed text.
            returnMsg = "offline!"
            Return False
        End If

    End Function

    Public Function SendEmailValidationEmail(Optional ByRef returnEmail As String = "",
                           Optional ByRef returnMsg As String = "") As Boolean

        Dim result As Boolean = False

        With Services.Instances(SwitchName)

            Try
                Dim errTxt As String = String.Empty
                ' AndAlso skips the online check when Username is empty, so errTxt stays
                ' String.Empty. In that case the protocol entry and the connection-error text are
                ' built from an empty reason.
                If Len(.Username) > 0 AndAlso AppCore.IsOnline(False, errTxt) Then
                    ' returnEmail is set before the service call, so callers receive it even when
                    ' the call then throws or returns False.
                    returnEmail = .OwnerEmail()
                    result = (.wsBenutzerkonto.ResendValidationEmail(.Username, .Password, .DeviceId(), returnMsg))
                Else
                    AddProtocolAsync(srStammdaten.clsEnumeratorseProtocol_Type.Err, "SendEmailValidationEmail(a)", "could not send Validation-Email", errTxt, "", DeviceId(), .Username, "", "", "", "", "", "", "", "")
                    returnMsg = LabelTools.DefaultTextConnectionError(errTxt, 0, SwitchName)
                    result = False
                End If
            Catch ex As Exception
                AddProtocolAsync(srStammdaten.clsEnumeratorseProtocol_Type.Err, "SendEmailValidationEmail(b)", "could not send Validation-Email", ex.Message, "", DeviceId(), .Username, "", "", "", "", "", "", "", "")
                returnMsg = ex.Message
                result = False
            End Try
        End With

        Return result

    End Function

    Public Sub CheckEmailExistsAsync(email As String, Optional ByVal userId As String = "", Optional ByVal userState As Object = Nothing)
        ' The returnMsg argument is omitted, so the worker's message is lost except through the
        ' CheckEmailExistsResult event. The thread is never joined, and each call starts a fresh
        ' thread.
        Dim t As Threading.Thread = New Thread(Sub() CheckEmailExists(email, userId, , userState))
        t.Name = "CheckEmailExistsAsync(" & email & ")"
        t.Start()
    End Sub

    Public Function CheckEmailExists(email As String, Optional ByVal userId As String = "", Optional ByRef returnMsg As String = "", Optional ByVal userState As Object = Nothing) As Boolean
        Dim result As Boolean = False
        Dim isOnline As Boolean = False
        Dim errText As String = ""
        If AppCore.IsOnline(isOnline, errText) Then
            Try
                result = Services.Instances(SwitchName).wsBenutzerkonto.CheckEmailExists(email, userId, returnMsg)
            Catch ex As Exception
                AddProtocolAsync(srStammdaten.clsEnumeratorseProtocol_Type.Err, "CheckEmailExists", "could not check Email-Exists", ex.Message, "", email, userId, "", "", "", "", "", "", "", "")
                returnMsg = ex.Message
                result = False
            End Try
        Else
            returnMsg = "offline!"
            result = False
        End If
        ' The event is raised on every path, including offline and exceptions, and on the thread
        ' that ran the check. For the async variant, that is the worker thread.
        RaiseEvent CheckEmailExistsResult(result, returnMsg, userState)
        Return result
    End Function

#End Region

    ''' <summary>
    ''' Both fields are set before the event, so handlers reading LicenseLocked or
    ''' LicenseLockMessage already see the new state.
    ''' </summary>
    Public Sub LockLicense(message As String)
        LicenseLocked = True
        LicenseLockMessage = message
        RaiseEvent LicenseLockChanged(True)
    End Sub
    Public Sub UnlockLicense()
        LicenseLocked = False
        ' Clearing the message keeps it consistent with the unlocked flag before handlers run.
        LicenseLockMessage = ""
        RaiseEvent LicenseLockChanged(False)
    End Sub
    Public Sub LoadLicenseAsync(Optional ByVal userState As Object = Nothing, Optional ByVal forceReloadLicense As Boolean = False, Optional ByVal forceReDownloadLicense As Boolean = False)
        ' Every call starts its own thread with the same name. Overlapping calls therefore run
        ' LoadLicense concurrently, with nothing here to serialize them.
        Dim t As Threading.Thread = New Thread(Sub() LoadLicense(userState, forceReloadLicense, forceReDownloadLicense))
        t.Name = "LoadLicense()"
        t.Start()
    End Sub
End Class
