' Stand-in for the publisher's web services: sr2Benutzerkonto.svc, the sign-in service, working on users.txt and devices.txt.
Namespace Global.Server

  <ServiceBehavior(InstanceContextMode:=InstanceContextMode.Single, ConcurrencyMode:=ConcurrencyMode.Multiple, MaxItemsInObjectGraph:=Integer.MaxValue)>
  Public Class Sr2Benutzerkonto
    Implements Isr2Benutzerkonto

    Private Shared Function LogInResult(name As String) As Bk.clsEnumeratorseSecureReaderLogInResult
      Return ParseEnum(Of Bk.clsEnumeratorseSecureReaderLogInResult)(name)
    End Function

    Private Shared Function ToBenutzer(user As Dictionary(Of String, String)) As Bk.Benutzer
      Return New Bk.Benutzer With {
        .Id = user("Id"), .Nummer = user("Kundennummer"), .Kundennummer = user("Kundennummer"), .Email = user("Email"),
        .AnredeCode = user("AnredeCode"), .Vorname = user("Vorname"), .Name = user("Name"), .Firma_Registriert = user("Firma"),
        .Strasse = user("Strasse"), .Hausnummer = user("Hausnummer"), .PLZ = user("PLZ"), .Ort = user("Ort"), .LandCode = user("LandCode"),
        .Telefon = user("Telefon"), .Sprach_Code = user("SprachCode"), .BenutzergruppenCodes = Groups(user),
        .Anzahl_Device_ID = MaxDevices(user), .validated_Email = CShort(If(user("EmailValidated") = "1", 1, 0)),
        .LoginResult = "OK", .LoginTime = Date.Now}
    End Function

    ''' <summary>Log-in check plus device check: an unknown device is registered while the user's maximum is not reached.</summary>
    Private Shared Function LogIn(user As Dictionary(Of String, String), deviceId As String, ByRef result As String) As Bk.Benutzer
      If user Is Nothing Then Return Nothing
      If Not String.IsNullOrEmpty(deviceId) AndAlso RegisterDevice(user, deviceId, "mSecureReader") = "max_Device_IDs_Registered" Then
        result = "Max_allowed_Device_IDs"
        Return Nothing
      End If
      Return ToBenutzer(user)
    End Function

    Public Function CheckBenutzerkonto(request As Bk.CheckBenutzerkontoRequest) As Bk.CheckBenutzerkontoResponse Implements Isr2Benutzerkonto.CheckBenutzerkonto
      Dim result As String = String.Empty
      Dim user = LogIn(CheckLogin(request.Benutzername_or_Kundennummer, request.Passwort, result), request.Device_ID, result)
      Return New Bk.CheckBenutzerkontoResponse(user, LogInResult(result), String.Empty)
    End Function

    Public Function GetByCredentialsKey(request As Bk.GetByCredentialsKeyRequest) As Bk.GetByCredentialsKeyResponse Implements Isr2Benutzerkonto.GetByCredentialsKey
      Dim result As String = "Fail_NO_User"
      Dim row = If(String.IsNullOrEmpty(request.CredKey), Nothing, Users.Rows().FirstOrDefault(Function(r) r("CredKey") = request.CredKey))
      If row IsNot Nothing Then result = "OK"
      Dim user = LogIn(row, request.Device_ID, result)
      Return New Bk.GetByCredentialsKeyResponse(user, LogInResult(result), String.Empty)
    End Function

    Public Function IsEmailValidated(request As Bk.IsEmailValidatedRequest) As Bk.IsEmailValidatedResponse Implements Isr2Benutzerkonto.IsEmailValidated
      Dim result As String = String.Empty
      Dim user = CheckLogin(request.Benutzername_or_Kundennummer, request.Passwort, result)
      If user Is Nothing Then Return New Bk.IsEmailValidatedResponse(False, result)
      Return New Bk.IsEmailValidatedResponse(user("EmailValidated") = "1", String.Empty)
    End Function

    Public Function NewBenutzerkonto(request As Bk.NewBenutzerkontoRequest) As Bk.NewBenutzerkontoResponse Implements Isr2Benutzerkonto.NewBenutzerkonto
      Dim deviceResult As Bk.clsEnumeratorseDevice_ID_Registration_Result = Bk.clsEnumeratorseDevice_ID_Registration_Result.ungeprueft
      Dim email As String = If(request.Emailadresse, String.Empty).Trim()
      If Not email.Contains("@") Then Return New Bk.NewBenutzerkontoResponse(Bk.clsEnumeratorseSecureReaderRegisterResult.ungueltig_Email_Syntax_ist_falsch, String.Empty, deviceResult, "email")
      If String.IsNullOrEmpty(request.Passwort) Then Return New Bk.NewBenutzerkontoResponse(Bk.clsEnumeratorseSecureReaderRegisterResult.ungueltig_Passwordpolicy_ist_zu_wenige_Zeichen, String.Empty, deviceResult, "password")
      Dim user As Dictionary(Of String, String)
      SyncLock Lock
        Dim all = Users.Rows()
        If FindUser(all, email) IsNot Nothing Then Return New Bk.NewBenutzerkontoResponse(Bk.clsEnumeratorseSecureReaderRegisterResult.ungueltig_Email_existiert_schon, String.Empty, deviceResult, "email exists")
        Dim number As String = request.optionalKundennummer
        If String.IsNullOrEmpty(number) Then number = (all.Select(Function(r) Int(r("Kundennummer"))).DefaultIfEmpty(1000).Max() + 1).ToString()
        If all.Any(Function(r) r("Kundennummer") = number) Then Return New Bk.NewBenutzerkontoResponse(Bk.clsEnumeratorseSecureReaderRegisterResult.ungueltig_Kundennummer_existiert_schon, String.Empty, deviceResult, "customer number exists")
        user = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
          {"Login", email}, {"Password", request.Passwort}, {"Id", Guid.NewGuid().ToString()}, {"Kundennummer", number}, {"Email", email},
          {"AnredeCode", request.Anrede_Code}, {"Vorname", request.Vorname}, {"Name", request.Name}, {"Firma", request.Firma},
          {"Strasse", request.Strasse}, {"Hausnummer", request.Hausnummer}, {"PLZ", request.PLZ}, {"Ort", request.Ort},
          {"LandCode", request.Land_Code}, {"Telefon", request.Telefon}, {"SprachCode", request.Sprach_Code},
          {"Groups", String.Empty}, {"MaxDevices", String.Empty}, {"EmailValidated", "0"}, {"CredKey", String.Empty}}
        all.Add(user)
        Users.Save(all)
      End SyncLock
      If Not String.IsNullOrEmpty(request.Device_ID) Then deviceResult = ParseEnum(Of Bk.clsEnumeratorseDevice_ID_Registration_Result)(RegisterDevice(user, request.Device_ID, request.Client_Anwendung_Name))
      If request.sendWelcomeEmail Then AppendLog("mail.log", "welcome", email)
      Return New Bk.NewBenutzerkontoResponse(Bk.clsEnumeratorseSecureReaderRegisterResult.OK, user("Kundennummer"), deviceResult, String.Empty)
    End Function

    Public Function UpdateBenutzerkonto(request As Bk.UpdateBenutzerkontoRequest) As Bk.UpdateBenutzerkontoResponse Implements Isr2Benutzerkonto.UpdateBenutzerkonto
      SyncLock Lock
        Dim result As String = String.Empty
        Dim found = CheckLogin(request.Benutzername_or_Kundennummer, request.Passwort, result)
        If found Is Nothing Then Return New Bk.UpdateBenutzerkontoResponse(ParseEnum(Of Bk.clsEnumeratorseSecureReaderRegisterResult)("unmoeglich_Benutzerkonto_" & result), result)
        Dim all = Users.Rows()
        Dim user = all.First(Function(r) r("Id") = found("Id"))
        Dim email As String = If(request.Emailadresse, String.Empty).Trim()
        If email.Length > 0 AndAlso all.Any(Function(r) r("Id") <> user("Id") AndAlso r("Email").Equals(email, StringComparison.OrdinalIgnoreCase)) Then
          Return New Bk.UpdateBenutzerkontoResponse(Bk.clsEnumeratorseSecureReaderRegisterResult.ungueltig_Email_existiert_schon, "email exists")
        End If
        If email.Length > 0 Then user("Email") = email
        If Not String.IsNullOrEmpty(request.Passwort_NEW) Then user("Password") = request.Passwort_NEW
        user("AnredeCode") = request.Anrede_Code : user("Vorname") = request.Vorname : user("Name") = request.Name : user("Firma") = request.Firma
        user("Strasse") = request.Strasse : user("Hausnummer") = request.Hausnummer : user("PLZ") = request.PLZ : user("Ort") = request.Ort
        user("LandCode") = request.Land_Code : user("Telefon") = request.Telefon : user("SprachCode") = request.Sprach_Code
        Users.Save(all)
        Return New Bk.UpdateBenutzerkontoResponse(Bk.clsEnumeratorseSecureReaderRegisterResult.OK, String.Empty)
      End SyncLock
    End Function

    Public Function ResendValidationEmail(request As Bk.ResendValidationEmailRequest) As Bk.ResendValidationEmailResponse Implements Isr2Benutzerkonto.ResendValidationEmail
      Dim result As String = String.Empty
      Dim user = CheckLogin(request.Benutzername_or_Kundennummer, request.Passwort, result)
      If user Is Nothing Then Return New Bk.ResendValidationEmailResponse(False, result)
      AppendLog("mail.log", "validation", user("Email"))
      Return New Bk.ResendValidationEmailResponse(True, String.Empty)
    End Function

    Public Function CheckEmailExists(request As Bk.CheckEmailExistsRequest) As Bk.CheckEmailExistsResponse Implements Isr2Benutzerkonto.CheckEmailExists
      Dim exists As Boolean = Users.Rows().Any(Function(r) r("Email").Equals(If(request.email, "").Trim(), StringComparison.OrdinalIgnoreCase) AndAlso r("Id") <> request.userId)
      Return New Bk.CheckEmailExistsResponse(exists, String.Empty)
    End Function

    Public Function GetMyDeviceIds(request As Bk.GetMyDeviceIdsRequest) As Bk.GetMyDeviceIdsResponse Implements Isr2Benutzerkonto.GetMyDeviceIds
      Dim result As String = String.Empty
      Dim user = CheckLogin(request.Benutzername, request.Passwort, result)
      If user Is Nothing Then Return New Bk.GetMyDeviceIdsResponse(Nothing, ParseEnum(Of Bk.clsEnumeratorseSecureReaderLogInResult)(result), result)
      Dim list = DevicesOf(user("Id")).Select(Function(d) New Bk.Lizenz_Client With {
        .ID_Benutzer = d("UserId"), .ID_Device = d("DeviceId"), .Application = d("Application"), .Art = "Device",
        .Letzte_Lizenzierung_am = If(Date.TryParse(d("Registered"), Nothing), Date.Parse(d("Registered")), Date.MinValue)}).ToList()
      Return New Bk.GetMyDeviceIdsResponse(list, Bk.clsEnumeratorseSecureReaderLogInResult.OK, String.Empty)
    End Function

    Public Function AddDeviceId(request As Bk.AddDeviceIdRequest) As Bk.AddDeviceIdResponse Implements Isr2Benutzerkonto.AddDeviceId
      Dim result As String = String.Empty
      Dim user = CheckLogin(request.Benutzername_or_Kundennummer, request.Passwort, result)
      If user Is Nothing Then Return New Bk.AddDeviceIdResponse(Bk.clsEnumeratorseDevice_ID_Registration_Result.ungeprueft, ParseEnum(Of Bk.clsEnumeratorseSecureReaderLogInResult)(result), 0, result)
      If String.IsNullOrEmpty(request.Device_ID) Then Return New Bk.AddDeviceIdResponse(Bk.clsEnumeratorseDevice_ID_Registration_Result.Verarbeitungsfehler, Bk.clsEnumeratorseSecureReaderLogInResult.OK, MaxDevices(user), "no device id")
      Dim registered = ParseEnum(Of Bk.clsEnumeratorseDevice_ID_Registration_Result)(RegisterDevice(user, request.Device_ID, "mSecureReader"))
      Return New Bk.AddDeviceIdResponse(registered, Bk.clsEnumeratorseSecureReaderLogInResult.OK, MaxDevices(user), String.Empty)
    End Function

    Public Function DeleteMyDeviceId(request As Bk.DeleteMyDeviceIdRequest) As Bk.DeleteMyDeviceIdResponse Implements Isr2Benutzerkonto.DeleteMyDeviceId
      Dim result As String = String.Empty
      Dim user = CheckLogin(request.Benutzername, request.Passwort, result)
      If user Is Nothing Then Return New Bk.DeleteMyDeviceIdResponse(False, ParseEnum(Of Bk.clsEnumeratorseSecureReaderLogInResult)(result), result)
      SyncLock Lock
        Dim all = Devices.Rows()
        Dim removed As Integer = all.RemoveAll(Function(d) d("UserId") = user("Id") AndAlso d("DeviceId") = request.Device_ID)
        If removed > 0 Then Devices.Save(all)
        Return New Bk.DeleteMyDeviceIdResponse(removed > 0, Bk.clsEnumeratorseSecureReaderLogInResult.OK, If(removed > 0, String.Empty, "device id not registered"))
      End SyncLock
    End Function
  End Class

End Namespace
