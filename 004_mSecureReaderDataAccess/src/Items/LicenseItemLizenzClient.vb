' Maps one license record from JSON with German field names onto typed properties, and keeps both
' the raw token in JData and the caller's switch name alongside it.
Imports Newtonsoft.Json.Linq
Imports veldeDor.Library.mExtenders

Namespace Items
  Public Class LicenseItemLizenzClient
    Public Property SwitchName As String = String.Empty
    ''' <summary>
    ''' Key has no storage of its own; it returns the current Id, so changing Id also changes Key.
    ''' </summary>
    Public ReadOnly Property Key As String
      Get
        Return Id
      End Get
    End Property
    Public Property Id As String = String.Empty
    Public Property Number As String = String.Empty
    ''' <summary>
    ''' The date defaults are taken when the object is created, so an instance built without data
    ''' carries its creation moment rather than a fixed sentinel date.
    ''' </summary>
    Public Property LicensedDate As Date = Date.Now
    Public Property LicenseContractId As String = String.Empty
    Public Property Info As String = String.Empty
    Public Property Application As String = String.Empty
    Public Property Status As Integer = 0
    Public Property Updtime As Date = Date.Now
    Public Property Crtime As Date = Date.Now
    Public Property JData As JToken = Nothing

    Public Sub New()
    End Sub

    Public Sub New(data As JToken, switchName As String)
      Me.New
      Me.SwitchName = switchName

      Me.Id = data("Id").TryGetValue("")
      Me.Number = data("Lizenz_Nummer").TryGetValue("")
      Me.LicensedDate = data("Lizenzierung_am").TryGetValue(Date.Now)
      Me.LicenseContractId = data("Lizenz_Vertrag_Id").TryGetValue("")
      Me.Info = data("Lizenz_Info").TryGetValue("")
      Me.Application = data("Lizenz_Application").TryGetValue("")
      Me.Status = data("Status").TryGetValue(0)
      Me.Updtime = data("Updtime").TryGetValue(Date.Now)
      Me.Crtime = data("Crtime").TryGetValue(Date.Now)
      ' Stores the source token itself, so JSON fields not mapped above can still be reached.
      Me.JData = data
    End Sub

    ''' <summary>
    ''' Declared with Overloads rather than Overrides, so this text is produced only when called
    ''' through a LicenseItemLizenzClient reference; a call through Object uses the default
    ''' ToString.
    ''' </summary>
    Public Overloads Function ToString() As String
      Return $"{Number} - {Application} ({LicensedDate.FormatDateTime("dd.MM.yyyy HH:mm:ss")})"
    End Function
  End Class
End Namespace
