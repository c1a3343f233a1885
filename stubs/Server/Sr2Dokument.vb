' Stand-in for the publisher's web services: sr2Dokument.svc, serving a product's document from data/documents/<product id>.srd to a signed-in user.
Namespace Global.Server

  <ServiceBehavior(InstanceContextMode:=InstanceContextMode.Single, ConcurrencyMode:=ConcurrencyMode.Multiple, MaxItemsInObjectGraph:=Integer.MaxValue)>
  Public Class Sr2Dokument
    Implements Isr2Dokument

    Public Function GetCryptedDocumentAsByte(request As mSecureReaderDataAccess.srDocument.GetCryptedDocumentAsByteRequest) As mSecureReaderDataAccess.srDocument.GetCryptedDocumentAsByteResponse Implements Isr2Dokument.GetCryptedDocumentAsByte
      Dim result As String = String.Empty
      Dim user = CheckLogin(request.Benutzername_or_Kundennummer, request.Passwort, result)
      Dim response As New mSecureReaderDataAccess.srDocument.GetCryptedDocumentAsByteResponse With {
        .returnLogIn_Result = ParseEnum(Of mSecureReaderDataAccess.srDocument.clsEnumeratorseSecureReaderLogInResult)(result),
        .returnFilenames = New List(Of Object), .returnMD5 = String.Empty, .returnSrdPath = String.Empty, .returnSrdFilename = String.Empty,
        .returnFilenameGenerated = String.Empty, .returnFehler = String.Empty}
      If user Is Nothing Then response.returnFehler = result : Return response
      Dim name As String = Path.GetFileName(If(request.produktId, String.Empty)) & ".srd"
      Dim file As String = Path.Combine(Store.DataPath, "documents", name)
      If Not IO.File.Exists(file) Then response.returnFehler = "no document for product '" & request.produktId & "'" : Return response
      Dim data As Byte() = IO.File.ReadAllBytes(file)
      Using md5 = Security.Cryptography.MD5.Create()
        response.returnMD5 = BitConverter.ToString(md5.ComputeHash(data)).Replace("-", "").ToLowerInvariant()
      End Using
      response.GetCryptedDocumentAsByteResult = data
      response.returnFileSize = data.Length
      response.returnSrdFilename = name
      response.returnFilenameGenerated = name
      response.returnFilenames.Add(name)
      Return response
    End Function
  End Class

End Namespace
