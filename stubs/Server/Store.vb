' Stand-in for the publisher's web services: keeps the stand-in's data in plain tab-separated text files under its data folder, reading them on each call and rewriting them on changes.
Namespace Global.Server

  ''' <summary>One tab-separated table file: lines starting with # are comments, the columns are fixed by the caller.</summary>
  Public Class Table
    Public Const Notice As String = "# Stand-in for the publisher's web services (stubs/Server): plain data file, tab-separated, lines starting with # are comments."
    Private ReadOnly _name As String
    Private ReadOnly _columns As String()

    Public Sub New(fileName As String, ParamArray columns As String())
      _name = fileName
      _columns = columns
    End Sub

    Private ReadOnly Property _file As String
      Get
        Return Path.Combine(Store.DataPath, _name)
      End Get
    End Property

    Public Function Rows() As List(Of Dictionary(Of String, String))
      Dim result As New List(Of Dictionary(Of String, String))
      If Not File.Exists(_file) Then Return result
      For Each line As String In File.ReadAllLines(_file, Text.Encoding.UTF8)
        If line.Trim().Length = 0 OrElse line.StartsWith("#") Then Continue For
        Dim parts As String() = line.Split(ControlChars.Tab)
        Dim row As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For i As Integer = 0 To _columns.Length - 1
          row(_columns(i)) = If(i < parts.Length, parts(i).Trim(), String.Empty)
        Next
        result.Add(row)
      Next
      Return result
    End Function

    Public Sub Save(rows As IEnumerable(Of Dictionary(Of String, String)))
      Dim lines As New List(Of String) From {Notice, "# " & String.Join(ControlChars.Tab, _columns)}
      For Each row In rows
        lines.Add(String.Join(ControlChars.Tab, _columns.Select(Function(c) If(row.ContainsKey(c), Clean(row(c)), String.Empty))))
      Next
      File.WriteAllLines(_file, lines, New Text.UTF8Encoding(False))
    End Sub

    Public Shared Function Clean(value As String) As String
      If value Is Nothing Then Return String.Empty
      Return value.Replace(ControlChars.Tab, " "c).Replace(ControlChars.Cr, " "c).Replace(ControlChars.Lf, " "c)
    End Function
  End Class

  Public Module Store
    Public DataPath As String = "data"
    Public ReadOnly Lock As New Object

    Public ReadOnly Property Users As New Table("users.txt", "Login", "Password", "Id", "Kundennummer", "Email", "AnredeCode", "Vorname", "Name", "Firma", "Strasse", "Hausnummer", "PLZ", "Ort", "LandCode", "Telefon", "SprachCode", "Groups", "MaxDevices", "EmailValidated", "CredKey")
    Public ReadOnly Property Devices As New Table("devices.txt", "UserId", "DeviceId", "Application", "Registered")
    Public ReadOnly Property Labels As New Table("labels.txt", "LanguageId", "Key", "Value")
    Public ReadOnly Property Languages As New Table("languages.txt", "Type", "LanguageId", "Code", "IsoCode", "Bezeichnung", "Sequenz", "IsMaster")
    Public ReadOnly Property Salutations As New Table("salutations.txt", "LanguageId", "Code", "Bezeichnung", "Sequenz")
    Public ReadOnly Property Countries As New Table("countries.txt", "LanguageId", "Code", "IsoCode", "IsoCode2", "Bezeichnung", "DialCode", "IsDefault")
    Public ReadOnly Property ObjectGroups As New Table("objectgroups.txt", "Id", "ParentId", "Code", "Bezeichnung", "Sequenz", "LanguageId", "Beschreibung")
    Public ReadOnly Property Settings As New Table("settings.txt", "Name", "Value")
    Public ReadOnly Property Version As New Table("version.txt", "Name", "Value")

    ''' <summary>Value of a Name/Value table (settings.txt, version.txt).</summary>
    Public Function Value(t As Table, name As String) As String
      Dim row = t.Rows().FirstOrDefault(Function(r) r("Name").Equals(name, StringComparison.OrdinalIgnoreCase))
      Return If(row Is Nothing, String.Empty, row("Value"))
    End Function

    ''' <summary>Appends one line to a log file in the data folder (protocol.log, mail.log).</summary>
    Public Sub AppendLog(fileName As String, ParamArray fields As Object())
      SyncLock Lock
        File.AppendAllText(Path.Combine(DataPath, fileName), Date.Now.ToString("yyyy-MM-dd HH:mm:ss") & ControlChars.Tab & String.Join(ControlChars.Tab, fields.Select(Function(f) Table.Clean(If(f Is Nothing, "", f.ToString())))) & Environment.NewLine, New Text.UTF8Encoding(False))
      End SyncLock
    End Sub

    Public Function Int(value As String, Optional defaultValue As Integer = 0) As Integer
      Dim i As Integer
      If Integer.TryParse(value, i) Then Return i
      Return defaultValue
    End Function

    ''' <summary>The user whose login, customer number or email is given, or Nothing.</summary>
    Public Function FindUser(rows As List(Of Dictionary(Of String, String)), loginOrNumber As String) As Dictionary(Of String, String)
      If String.IsNullOrEmpty(loginOrNumber) Then Return Nothing
      Return rows.FirstOrDefault(Function(r) r("Login").Equals(loginOrNumber, StringComparison.OrdinalIgnoreCase) OrElse
                                             r("Email").Equals(loginOrNumber, StringComparison.OrdinalIgnoreCase) OrElse
                                             (r("Kundennummer").Length > 0 AndAlso r("Kundennummer") = loginOrNumber))
    End Function

    ''' <summary>Checks login and password against users.txt; the result uses the service's log-in result names.</summary>
    Public Function CheckLogin(loginOrNumber As String, password As String, ByRef result As String) As Dictionary(Of String, String)
      Dim user = FindUser(Users.Rows(), loginOrNumber)
      If user Is Nothing Then
        result = "Fail_NO_User"
        Return Nothing
      End If
      If Not user("Password").Equals(password) Then
        result = "Fail_Wrong_PWD"
        Return Nothing
      End If
      result = "OK"
      Return user
    End Function

    Public Function Groups(user As Dictionary(Of String, String)) As List(Of String)
      Return user("Groups").Split({","c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(g) g.Trim()).ToList()
    End Function

    Public Function MaxDevices(user As Dictionary(Of String, String)) As Integer
      Return Int(user("MaxDevices"), Int(Value(Settings, "MaxDevicesDefault"), 3))
    End Function

    Public Function DevicesOf(userId As String) As List(Of Dictionary(Of String, String))
      Return Devices.Rows().Where(Function(d) d("UserId") = userId).ToList()
    End Function

    ''' <summary>Registers a device for a user unless the user's maximum is reached: "registriert", "registriert_fuer_gewuenschten_Benutzer" (already there) or "max_Device_IDs_Registered".</summary>
    Public Function RegisterDevice(user As Dictionary(Of String, String), deviceId As String, application As String) As String
      SyncLock Lock
        Dim all = Devices.Rows()
        If all.Any(Function(d) d("UserId") = user("Id") AndAlso d("DeviceId") = deviceId) Then Return "registriert_fuer_gewuenschten_Benutzer"
        If all.Where(Function(d) d("UserId") = user("Id")).Count() >= MaxDevices(user) Then Return "max_Device_IDs_Registered"
        all.Add(New Dictionary(Of String, String) From {{"UserId", user("Id")}, {"DeviceId", deviceId}, {"Application", application}, {"Registered", Date.Now.ToString("s")}})
        Devices.Save(all)
        Return "registriert"
      End SyncLock
    End Function

    Public Function ParseEnum(Of T)(name As String) As T
      Return CType([Enum].Parse(GetType(T), name), T)
    End Function
  End Module

End Namespace
