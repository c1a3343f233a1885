' Stand-in for the publisher's web services: sr2Lizenz.svc, the licence server. This stand-in always refuses: it checks the log-in, then issues no licence file, knows no licence number and finds no licence contract.
Namespace Global.Server

  <ServiceBehavior(InstanceContextMode:=InstanceContextMode.Single, ConcurrencyMode:=ConcurrencyMode.Multiple, MaxItemsInObjectGraph:=Integer.MaxValue)>
  Public Class Sr2Lizenz
    Implements Isr2Lizenz

    Private Const NoLicence As String = "This server issues no licences."

    Private Shared Function LogInResult(login As String, password As String) As Lz.clsEnumeratorseSecureReaderLogInResult
      Dim result As String = String.Empty
      CheckLogin(login, password, result)
      Return ParseEnum(Of Lz.clsEnumeratorseSecureReaderLogInResult)(result)
    End Function

    Public Function GetLizenzDatei(request As Lz.GetLizenzDateiRequest) As Lz.GetLizenzDateiResponse Implements Isr2Lizenz.GetLizenzDatei
      Return New Lz.GetLizenzDateiResponse(Nothing, LogInResult(request.Benutzername_or_Kundennummer, request.Passwort), request.aBenutzer_ID, String.Empty, NoLicence)
    End Function

    Public Function GetLizenzDateiByCredKey(request As Lz.GetLizenzDateiByCredKeyRequest) As Lz.GetLizenzDateiByCredKeyResponse Implements Isr2Lizenz.GetLizenzDateiByCredKey
      Dim known As Boolean = Not String.IsNullOrEmpty(request.CredKey) AndAlso Users.Rows().Any(Function(r) r("CredKey") = request.CredKey)
      Return New Lz.GetLizenzDateiByCredKeyResponse(Nothing, If(known, Lz.clsEnumeratorseSecureReaderLogInResult.OK, Lz.clsEnumeratorseSecureReaderLogInResult.Fail_NO_User), request.aBenutzer_ID, String.Empty, NoLicence)
    End Function

    Public Function UseLizenzNummerReg(request As Lz.UseLizenzNummerRegRequest) As Lz.UseLizenzNummerRegResponse Implements Isr2Lizenz.UseLizenzNummerReg
      Return New Lz.UseLizenzNummerRegResponse(Lz.clsEnumeratorseLizenz_Client_Registration_Result.unbekannt, LogInResult(request.Benutzername_or_Kundennummer, request.Passwort), request.aBenutzer_ID, NoLicence, String.Empty)
    End Function

    Public Function UseLizenzNummerNextFreeReg(request As Lz.UseLizenzNummerNextFreeRegRequest) As Lz.UseLizenzNummerNextFreeRegResponse Implements Isr2Lizenz.UseLizenzNummerNextFreeReg
      Return New Lz.UseLizenzNummerNextFreeRegResponse(Lz.clsEnumeratorseLizenz_Client_Registration_Result.nicht_verfuegbar, LogInResult(request.Benutzername_or_Kundennummer, request.Passwort), request.aBenutzer_ID, String.Empty, 0, NoLicence, String.Empty)
    End Function

    Public Function SearchLizenzVertragSet(request As Lz.SearchLizenzVertragSetRequest) As Lz.SearchLizenzVertragSetResponse Implements Isr2Lizenz.SearchLizenzVertragSet
      Return New Lz.SearchLizenzVertragSetResponse(New List(Of Lz.Lizenz_VertragSet), LogInResult(request.Benutzername_or_Kundennummer, request.Passwort), Lz.clsEnumeratorseEmailadresse_Pruefung_Result.ungeprueft, String.Empty)
    End Function
  End Class

End Namespace
