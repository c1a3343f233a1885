' Resolves and stores the central documents path, reads license-owner details, and supplies title,
' sync-status and watermark text patterns for one switch instance. The central path is read on
' demand from PathSettings, checked for writability on every read, and written back to the path
' settings file, the app settings and the protocol when it is set. PathSettings comes from the
' master config or a JSON file. Owner values are read from the license JSON on first use and
' cached in backing fields, and the optional flag lets callers avoid starting a license load.
' FixText keeps per-instance text overrides that AppTitle builds on. Option Compare Text makes
' string comparisons with = and Like in this file ignore case.
Option Compare Text

Imports mSecureReaderDataAccess.DataClasses
Imports mSecureReaderDataAccess.Items
Imports mSecureReaderDataAccess.srStammdaten
Imports mSecureReaderDataAccess.srSRD
Imports mSecureReaderDataAccess.srBenutzerkonto
Imports veldeDor.Library.mExtenders
Imports veldeDor.Library.mAppSettings
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Collections.Immutable
Imports System.IO
Imports mSecureReaderDataAccess.srXml
Imports System.Management
Imports System.ServiceModel
Imports System.Xml.Serialization

Partial Public Class DatasInstance

#Region "Security Config"

#End Region

#Region "Path Config"

  ''' <summary>
  ''' On first use the backing field is filled from PathSettings.CentralDocumentsPath, and
  ''' $[Switch_Name] is replaced case-insensitively. For example, "\\srv\docs\$[Switch_Name]\" with
  ''' SwitchName "A" becomes "\\srv\docs\A\". A failed check is logged and never thrown, so callers
  ''' always get a string back.
  ''' </summary>
  Public Property PathDocumentsCentral As String
    Get
      ' Len treats Nothing and "" alike, so both cause a reload. The stored sentinel "<default>"
      ' is not empty, so it is not reloaded on each read.
      If Len(_pathDocumentsCentral) = 0 Then
        _pathDocumentsCentral = PathSettings.CentralDocumentsPath

        _pathDocumentsCentral = Replace(_pathDocumentsCentral, "$[Switch_Name]", SwitchName, , , CompareMethod.Text)
      End If

      ' The directory check runs on every read, not only after a reload. The outer catch handles
      ' paths that DirectoryInfo cannot build or create, and it logs on each occurrence without
      ' throttling.
      Try
        ' Is the central Path writeable?
        If Not String.IsNullOrEmpty(_pathDocumentsCentral) Then
          Dim diDocumentsCentral As New DirectoryInfo(_pathDocumentsCentral)
          If Not diDocumentsCentral.Exists Then
            diDocumentsCentral.Create()
          End If
          Try
            Dim CheckFile = ConcatPath(diDocumentsCentral.FullName, "check.txt")
            ' A check file that already exists counts as proof that the path is writable, and no
            ' fresh write is tried.
            If Not File.Exists(CheckFile) Then
              Dim fi = Date.Now.ToString.SaveToFile(CheckFile)
              If IsNothing(fi) OrElse Not fi.Exists Then
                Throw New AccessViolationException($"Could not write Check-File '{ConcatPath(diDocumentsCentral.FullName, "check.txt")}'.")
              End If
            End If
          Catch ex As Exception
            ' Write failures are logged at most once per 180 seconds. The timestamp moves forward
            ' only when an entry is actually written.
            If Date.Now.Subtract(_pathDocumentsCentralLastProtocolAdded).TotalSeconds > 3 * 60 Then
              _pathDocumentsCentralLastProtocolAdded = Date.Now
              AddProtocolAsync(clsEnumeratorseProtocol_Type.Err,
                               "DatasInstance.PathDocumentsCentral()",
                               "Path is not writeable. Do not use a Central-Path.",
                               ex.Message,
                               "",
                               _pathDocumentsCentral,
                               ConcatPath(ConcatPath(Paths.UserPath, SwitchName), DocumentsSubDir))
            End If
          End Try
        End If
      Catch ex As Exception
        AddProtocolAsync(clsEnumeratorseProtocol_Type.Err,
                          "DatasInstance.PathDocumentsCentral()",
                          "Path is invalid. Do not use a Central-Path.",
                          ex.Message,
                          "",
                          _pathDocumentsCentral,
                          ConcatPath(ConcatPath(Paths.UserPath, SwitchName), DocumentsSubDir))
      End Try
      ' The expanded value is written back to the field, so later reads check and return the
      ' expanded path.
      If IsNothing(_pathDocumentsCentral) Then _pathDocumentsCentral = ""
      If _pathDocumentsCentral.Contains("%") = True Then _pathDocumentsCentral = Environment.ExpandEnvironmentVariables(_pathDocumentsCentral)
      ' "<default>" is the sentinel for "no central path configured"; callers get
      ' PathDocumentsCentralDefault instead.
      If _pathDocumentsCentral.Equals("<default>", StringComparison.OrdinalIgnoreCase) Then
        Return PathDocumentsCentralDefault
      Else
        Return _pathDocumentsCentral
      End If
    End Get
    Set(value As String)
      ' Input is normalised before it is stored. For example, "C:/Docs" becomes "C:\Docs\". An
      ' empty value, or one equal to the default path (case-insensitive), is stored as
      ' "<default>".
      If IsNothing(value) Then value = String.Empty
      If Len(value) > 0 Then
        value = Replace(value, "/", "\")
      End If
      If Len(value) > 0 AndAlso Not value.EndsWith("\") Then
        value = value & "\"
      End If
      If value.Equals(PathDocumentsCentralDefault, StringComparison.InvariantCultureIgnoreCase) OrElse
         Len(value) = 0 Then
        'default means "no use of the central documents path"
        value = "<default>"
      End If
      ' The previous value is kept only so the protocol entry below can show both old and new
      ' paths.
      Dim OldPath = _pathDocumentsCentral
      _pathDocumentsCentral = value

      ' The new value goes to three places: the PathSettings object (saved as JSON below), an
      ' AppSettings entry for this switch, and the in-memory field.
      With PathSettings
        .CentralDocumentsPath = value
      End With
      AppSettings.SettingValue("mSecureReader.Paths.Documents.Central.Q3/2019", ConcatPath(ConcatPath(Paths.UserPath, SwitchName), DocumentsSubDir),
                 "",
                 "Central Documents-Path",
                 "Paths",
                 False,
                 SwitchName) = value

      ' A failure to write the protocol entry is ignored so that it cannot stop the settings from
      ' being saved.
      Try
        With Datas.Instances(SwitchName)
          .AddProtocolAsync(clsEnumeratorseProtocol_Type.Info,
                              "PathDocumentsCentral()",
                              "Central Path changed",
                              "",
                              "",
                              .PathBaseData,
                              value,
                              OldPath)
        End With
      Catch
      End Try
      ' Both settings stores are written before the central path change is signalled, so handlers
      ' of that signal see the saved state.
      SaveAllSettings()
      SavePathSettings()
      SetPathConfigChanged(LicenseItemProdukt.ePathType.central)
    End Set
  End Property

  ''' <summary>
  ''' This calls the full getter, including its writability check. It returns True whenever the
  ''' getter yields non-blank text, and that includes the default path returned for the
  ''' "&lt;default&gt;" sentinel.
  ''' </summary>
  Public ReadOnly Property PathDocumentsCentralConfigured As Boolean
    Get
      If Len(Trim(PathDocumentsCentral)) > 0 Then
        Return True
      Else
        Return False
      End If
    End Get
  End Property

  Public Property PathSettingsEditDisabled As Boolean

  Private Property _PathSettings As PathSettings
  ''' <summary>
  ''' Loads on first access. If LoadPathSettings fails, it can still return Nothing.
  ''' </summary>
  Private Property PathSettings As PathSettings
    Get
      If IsNothing(_PathSettings) Then
        LoadPathSettings()
      End If
      Return _PathSettings
    End Get
    Set
      _PathSettings = Value
    End Set
  End Property
  ''' <summary>
  ''' The master config takes priority and locks editing. Next, if Paths.cfg exists directly in the
  ''' application path, the file is read from the switch subfolder of the application path and
  ''' editing is locked. Otherwise the editable per-user config file is used. The JSON is read as
  ''' ISO-8859-1, and a null result becomes an empty PathSettings. Exceptions are only written to
  ''' the console, which leaves _PathSettings as it was.
  ''' </summary>
  Public Sub LoadPathSettings()
    Try
      If Not IsNothing(AppCore.MasterConfigs.ConfigMixed.PathSettings) Then
        _PathSettings = AppCore.MasterConfigs.ConfigMixed.PathSettings
        PathSettingsEditDisabled = True
      Else
        Dim fi As FileInfo = Nothing
        If File.Exists(ConcatPath(Paths.ApplicationPath, "Paths.cfg")) Then
          fi = New FileInfo(ConcatPath(Paths.ApplicationPath, $"{AppCore.CurrentSwitchName}\Paths.cfg"))
          PathSettingsEditDisabled = True
        Else
          fi = New FileInfo(ConcatPath(Paths.UserPath, $"{AppCore.CurrentSwitchName}\config\Paths.cfg"))
          PathSettingsEditDisabled = False
        End If
        _PathSettings = JsonConvert.DeserializeObject(Of PathSettings)(fi.ToText(ToEncoding("ISO-8859-1")))
        If IsNothing(_PathSettings) Then
          _PathSettings = New PathSettings
        End If
      End If
    Catch ex As Exception
      Console.WriteLine(ex.Message)
    End Try
  End Sub
  ''' <summary>
  ''' Always writes to the per-user config file, whatever source the settings were loaded from, and
  ''' creates the folder if needed. Reading PathSettings here may start a load first.
  ''' </summary>
  Public Sub SavePathSettings()
    Try
      Dim fi As New FileInfo(ConcatPath(Paths.UserPath, $"{AppCore.CurrentSwitchName}\config\Paths.cfg"))
      If Not fi.Directory.Exists Then
        fi.Directory.Create
      End If
      JsonConvert.SerializeObject(PathSettings).SaveToFile(fi.FullName, False, ToEncoding("ISO-8859-1"))
    Catch ex As Exception
      Console.WriteLine(ex.Message)
    End Try
  End Sub

  ''' <summary>
  ''' Building this text reads PathDocumentsCentral, so it also runs the writability check. Any
  ''' exception from the parts is turned into a message line instead of being thrown.
  ''' </summary>
  Public ReadOnly Property InstanceInfo As String
    Get
      Try
        Return $"{InstanceTitle} @ {AppTitle}{vbNewLine}{vbTab}{vbTab}Url = {InstanceUrl}{vbNewLine}{vbTab}{vbTab}Id = {InstanceId}{vbNewLine}{vbNewLine}{vbTab}{vbTab}BasePath = {PathBaseData}{vbNewLine}{vbTab}{vbTab}LocalPath = {PathDocumentsLocal}{vbNewLine}{vbTab}{vbTab}CentralPath = {PathDocumentsCentral}{vbNewLine}{vbTab}{vbTab}Instances = {AppCore.InstancesFile.FullName}{vbNewLine}{vbNewLine}{OwnerInfo}"
      Catch ex As Exception
        Return $"{ex.Message} @ InstanceInfo for {SwitchName}"
      End Try
    End Get
  End Property

#End Region

#Region "Config-Settings (not reasonable to save)"

  ''' <summary>
  ''' These are plain auto-properties. Nothing in this file saves them, and they stay at 0 or False
  ''' until a caller sets them.
  ''' </summary>
  Public Property ProductTitleShortLength As Integer

  Public Property LicenseContractTitleShortLength As Integer

  Public Property LicenseTitleShortLength As Integer

  Public Property LicenseWatermarkShortLength As Integer

  Public Property ShowLogInStatusInfos As Boolean


#End Region

#Region "LicenseInfo"

  ''' <summary>
  ''' The ID of the Owner (license owner)
  ''' </summary>
  ''' <param name="emptyIfLicenseIsNotLoadedYet">
  ''' True = Do not try to load the license info. Simply return empty value.
  ''' >False: Get the information from the license json-file.
  ''' </param>
  ''' <remarks>
  ''' If <paramref name="emptyIfLicenseIsNotLoadedYet"/> is set to False and some code tries to read this value because the license itself is not loaded yet than
  ''' the reading code tries to load the license which reads this value. The owner-id is only needed on some places. Most of them are only reached if the license
  ''' is already loaded. 
  ''' </remarks>
  Public ReadOnly Property OwnerID(Optional emptyIfLicenseIsNotLoadedYet As Boolean = False) As String
    Get
      ' Loads only when the cache is empty and the caller either allows loading or the license
      ' JSON is already present. An empty result is indistinguishable from "not loaded", so every
      ' such read looks again.
      If Len(_OwnerID) = 0 AndAlso
         (Not emptyIfLicenseIsNotLoadedYet OrElse Not IsNothing(_LicenseJson)) Then
        Dim jtokenLicense = LicenseJson()
        If Not IsNothing(jtokenLicense) Then
          _OwnerID = jtokenLicense("SRL")("Benutzer")("ID").TryGetValue(Of String)(String.Empty)
        End If
      End If
      Return _OwnerID
    End Get
  End Property

  ''' <summary>
  ''' Uses the same lazy, cached pattern as OwnerID, here reading SRL.Benutzer.Firma.
  ''' </summary>
  Public ReadOnly Property OwnerFirma(Optional emptyIfLicenseIsNotLoadedYet As Boolean = False) As String
    Get
      If Len(_OwnerFirma) = 0 AndAlso
         (Not emptyIfLicenseIsNotLoadedYet OrElse Not IsNothing(_LicenseJson)) Then
        Dim jtokenLicense = LicenseJson()
        _OwnerFirma = jtokenLicense("SRL")("Benutzer")("Firma").TryGetValue(Of String)(String.Empty)
      End If
      Return _OwnerFirma
    End Get
  End Property

  ''' <summary>
  ''' Same pattern, reading SRL.Benutzer.Firma1.
  ''' </summary>
  Public ReadOnly Property OwnerFirma1(Optional emptyIfLicenseIsNotLoadedYet As Boolean = False) As String
    Get
      If Len(_OwnerFirma1) = 0 AndAlso
         (Not emptyIfLicenseIsNotLoadedYet OrElse Not IsNothing(_LicenseJson)) Then
        Dim jtokenLicense = LicenseJson()
        _OwnerFirma1 = jtokenLicense("SRL")("Benutzer")("Firma1").TryGetValue(Of String)(String.Empty)
      End If
      Return _OwnerFirma1
    End Get
  End Property

  ''' <summary>
  ''' Same pattern, reading SRL.Benutzer.Anrede.
  ''' </summary>
  Public ReadOnly Property OwnerAnrede(Optional emptyIfLicenseIsNotLoadedYet As Boolean = False) As String
    Get
      If Len(_OwnerAnrede) = 0 AndAlso
         (Not emptyIfLicenseIsNotLoadedYet OrElse Not IsNothing(_LicenseJson)) Then
        Dim jtokenLicense = LicenseJson()
        _OwnerAnrede = jtokenLicense("SRL")("Benutzer")("Anrede").TryGetValue(Of String)(String.Empty)
      End If
      Return _OwnerAnrede
    End Get
  End Property

  ''' <summary>
  ''' Same pattern, reading SRL.Benutzer.Name.
  ''' </summary>
  Public ReadOnly Property OwnerName(Optional emptyIfLicenseIsNotLoadedYet As Boolean = False) As String
    Get
      If Len(_OwnerName) = 0 AndAlso
         (Not emptyIfLicenseIsNotLoadedYet OrElse Not IsNothing(_LicenseJson)) Then
        Dim jtokenLicense = LicenseJson()
        _OwnerName = jtokenLicense("SRL")("Benutzer")("Name").TryGetValue(Of String)(String.Empty)
      End If
      Return _OwnerName
    End Get
  End Property

  ''' <summary>
  ''' Same pattern, reading SRL.Benutzer.Vorname.
  ''' </summary>
  Public ReadOnly Property OwnerVorname(Optional emptyIfLicenseIsNotLoadedYet As Boolean = False) As String
    Get
      If Len(_OwnerVorname) = 0 AndAlso
         (Not emptyIfLicenseIsNotLoadedYet OrElse Not IsNothing(_LicenseJson)) Then
        Dim jtokenLicense = LicenseJson()
        _OwnerVorname = jtokenLicense("SRL")("Benutzer")("Vorname").TryGetValue(Of String)(String.Empty)
      End If
      Return _OwnerVorname
    End Get
  End Property

  ''' <summary>
  ''' The E-Mail of the license owner
  ''' </summary>
  ''' <param name="emptyIfLicenseIsNotLoadedYet">
  ''' True = Do not try to load the license info. Simply return empty value.
  ''' >False: Get the information from the license json-file.
  ''' </param>
  ''' <remarks>
  ''' If <paramref name="emptyIfLicenseIsNotLoadedYet"/> is set to False and some code tries to read this value because the license itself is not loaded yet than
  ''' the reading code tries to load the license which reads this value.
  ''' </remarks>
  Public ReadOnly Property OwnerEmail(Optional emptyIfLicenseIsNotLoadedYet As Boolean = False) As String
    Get
      If Len(_OwnerEmail) = 0 AndAlso
         (Not emptyIfLicenseIsNotLoadedYet OrElse Not IsNothing(_LicenseJson)) Then
        Dim jtokenLicense = LicenseJson()
        _OwnerEmail = jtokenLicense("SRL")("Benutzer")("Email").TryGetValue(Of String)(String.Empty)
      End If
      Return _OwnerEmail
    End Get
  End Property

  ''' <summary>
  ''' The result is not cached, so each read calls the account web service when an owner ID exists
  ''' and the instance is online. Reading OwnerID here without the flag may load the license.
  ''' Offline, missing owner and errors all return False.
  ''' </summary>
  Public ReadOnly Property OwnerIsEmailValidated As Boolean
    Get
      Dim ErrorsAsString As String = String.Empty
      Try
        If Len(OwnerID) > 0 AndAlso IsOnline(False, "") Then
          With Services.Instances(SwitchName)
            Return .wsBenutzerkonto.IsEmailValidated(.Username, .Password, ErrorsAsString)
          End With
        Else
          Return False
        End If
      Catch ex As Exception
        ' Any error text the service call put into ErrorsAsString is joined with the exception
        ' message, separated by a blank line, before it is logged.
        If Len(ErrorsAsString) = 0 Then
          ErrorsAsString = ex.Message
        Else
          ErrorsAsString = $"{ErrorsAsString}{vbNewLine}{vbNewLine}{ex.Message}"
        End If
        AddProtocolAsync(clsEnumeratorseProtocol_Type.Err,
                                      "OwnerIsEmailValidated",
                                      "could Not check",
                                      ErrorsAsString,
                                      "",
                                      OwnerID)
        Return False
      End Try
    End Get
  End Property

  ''' <summary>
  ''' Same pattern, reading SRL.Benutzer.Kundennummer.
  ''' </summary>
  Public ReadOnly Property OwnerKundennummer(Optional emptyIfLicenseIsNotLoadedYet As Boolean = False) As String
    Get
      If Len(_OwnerKundennummer) = 0 AndAlso
         (Not emptyIfLicenseIsNotLoadedYet OrElse Not IsNothing(_LicenseJson)) Then
        Dim jtokenLicense = LicenseJson()
        _OwnerKundennummer = jtokenLicense("SRL")("Benutzer")("Kundennummer").TryGetValue(Of String)(String.Empty)
      End If
      Return _OwnerKundennummer
    End Get
  End Property

  ''' <summary>
  ''' Fetched again whenever the cached list is Nothing or reported empty. Online with credentials,
  ''' the codes come from CheckBenutzerkonto, and any error text or exception leaves an empty list
  ''' and a log entry. Online without credentials gives an empty list. Offline, the license value is
  ''' split on ";", so "A;B" gives ["A","B"] and an empty value gives one empty string.
  ''' </summary>
  Public ReadOnly Property OwnerBenutzergruppeCodes(Optional emptyIfLicenseIsNotLoadedYet As Boolean = False) As List(Of String)
    Get
      If IsNothing(_OwnerBenutzergruppeCodes) OrElse _OwnerBenutzergruppeCodes.IsEmpty Then
        If IsOnline(False) Then
          Try
            With Services.Instances(SwitchName)
              If Len(.Username) > 0 AndAlso
                 Len(.Password) > 0 Then
                Dim ErrorMessages As String = String.Empty
                _OwnerBenutzergruppeCodes = .wsBenutzerkonto.CheckBenutzerkonto(.Username, .Password, .DeviceId, srBenutzerkonto.clsEnumeratorseSecureReaderLogInResult.Fail_NO_User, ErrorMessages).BenutzergruppenCodes
                If Len(ErrorMessages) > 0 Then
                  _OwnerBenutzergruppeCodes = New List(Of String)
                  AddProtocolAsync(clsEnumeratorseProtocol_Type.Err,
                                  "OwnerBenutzergruppeCodes",
                                  "could Not get Benutzergruppe-Codes",
                                  ErrorMessages,
                                  "",
                                  OwnerID(True))
                End If
              Else
                _OwnerBenutzergruppeCodes = New List(Of String)
              End If
            End With
          Catch ex As Exception
            _OwnerBenutzergruppeCodes = New List(Of String)
            AddProtocolAsync(clsEnumeratorseProtocol_Type.Err,
                              "OwnerBenutzergruppeCodes",
                              "could Not get Benutzergruppe-Codes",
                              ex.Message,
                              "",
                              OwnerID(True))
          End Try
        ElseIf Not emptyIfLicenseIsNotLoadedYet OrElse Not IsNothing(_LicenseJson) Then
          Dim jtokenLicense = LicenseJson()
          _OwnerBenutzergruppeCodes = Split(jtokenLicense("SRL")("Benutzer")("BenutzergruppeCodes").TryGetValue(Of String)(String.Empty), ";").ToList
        End If
      End If
      Return _OwnerBenutzergruppeCodes
    End Get
  End Property
  ''' <summary>
  ''' Builds and caches "Anrede Vorname Name (Email, Kundennummer)" and leaves out the missing
  ''' parts. For example, Anrede "Herr", Vorname "X", Name "Y", Email "e" and no number give "Herr X
  ''' Y (e)". If every part is empty, the cache stays empty and is rebuilt on the next read.
  ''' </summary>
  Public ReadOnly Property OwnerInfo(Optional emptyIfLicenseIsNotLoadedYet As Boolean = False) As String
    Get
      If Len(_OwnerInfo) = 0 AndAlso
         (Not emptyIfLicenseIsNotLoadedYet OrElse Not IsNothing(_LicenseJson)) Then
        Dim jtokenLicense = LicenseJson()
        ' anrede
        Dim LicenseOwnerAnrede = jtokenLicense("SRL")("Benutzer")("Anrede").TryGetValue(Of String)(String.Empty)
        Dim LicenseOwnerNachname = jtokenLicense("SRL")("Benutzer")("Name").TryGetValue(Of String)(String.Empty)
        Dim LicenseOwnerVorname = jtokenLicense("SRL")("Benutzer")("Vorname").TryGetValue(Of String)(String.Empty)
        Dim LicenseOwnerkundennummer = jtokenLicense("SRL")("Benutzer")("Kundennummer").TryGetValue(Of String)(String.Empty)
        Dim LicenseOwnerEmail = jtokenLicense("SRL")("Benutzer")("Email").TryGetValue(Of String)(String.Empty)

        If Len(LicenseOwnerAnrede) > 0 Then
          _OwnerInfo = $"{LicenseOwnerAnrede} "
        End If

        ' Trim removes the space left when only the first name or only the last name exists.
        If Len(Trim(LicenseOwnerVorname & LicenseOwnerNachname)) > 0 Then
          _OwnerInfo &= Trim($"{LicenseOwnerVorname} {LicenseOwnerNachname}")
        End If

        If Len(Trim(LicenseOwnerkundennummer & LicenseOwnerEmail)) > 0 Then
          _OwnerInfo &= $" ("
          If Len(Trim(LicenseOwnerEmail)) > 0 Then
            _OwnerInfo &= $"{Trim(LicenseOwnerEmail)}, "
          End If
          If Len(Trim(LicenseOwnerkundennummer)) > 0 Then
            _OwnerInfo &= $"{Trim(LicenseOwnerkundennummer)}"
          End If
          ' Removes the ", " left behind when an email is present but the customer number is
          ' empty.
          If _OwnerInfo.EndsWith(", ") Then
            _OwnerInfo = _OwnerInfo.Substring(0, Len(_OwnerInfo) - 2)
          End If
          _OwnerInfo &= ")"
        End If
      End If
      Return _OwnerInfo
    End Get
  End Property
  ''' <summary>
  ''' The flag is passed through to both parts. Trim removes the joining space when either part is
  ''' empty.
  ''' </summary>
  Public ReadOnly Property OwnerFirmaInfo(Optional emptyIfLicenseIsNotLoadedYet As Boolean = False) As String
    Get
      Dim result = $"{OwnerFirma(emptyIfLicenseIsNotLoadedYet)} {OwnerFirma1(emptyIfLicenseIsNotLoadedYet)}"
      Return Trim(result)
    End Get
  End Property


  ''' <summary>
  ''' These patterns are looked up per switch through Text, with the given default. The $[...]
  ''' placeholders are filled in by other code that uses the pattern.
  ''' </summary>
  Public ReadOnly Property DocumentTitlePattern As String
    Get
      Return Text("mSecureReader.Product.Title.Pattern.2019/Q3", "$[Produktnummer]:$[Jahr] - $[Bezeichnung]",, SwitchName)
    End Get
  End Property

  Public ReadOnly Property DocumentTitleOnlyPattern As String
    Get
      Return Text("mSecureReader.Product.Title only.Pattern.2023/Q2", "$[Bezeichnung]",, SwitchName)
    End Get
  End Property

  ''' <summary>
  ''' Sync-status patterns for download, delete, OK, unchanged and compare all take the same three
  ''' placeholders: product number, year and language code.
  ''' </summary>
  Public ReadOnly Property ProductSyncStatusPatternDownload As String
    Get
      Return Text("mSecureReader.Product.Sync.Title.Pattern.download",
                  "download -> $[Produktnummer]:$[Jahr] $[SprachCode]...",
                  , SwitchName)
    End Get
  End Property
  Public ReadOnly Property ProductSyncStatusPatternDelete As String
    Get
      Return Text("mSecureReader.Product.Sync.Title.Pattern.delete",
                  "delete -> $[Produktnummer]:$[Jahr] $[SprachCode]...",
                  , SwitchName)
    End Get
  End Property
  Public ReadOnly Property ProductSyncStatusPatternOK As String
    Get
      Return Text("mSecureReader.Product.Sync.Title.Pattern.OK",
                  "$[Produktnummer]:$[Jahr] $[SprachCode] -> OK",
                  , SwitchName)
    End Get
  End Property
  Public ReadOnly Property ProductSyncStatusPatternUnchangedAndOK As String
    Get
      Return Text("mSecureReader.Product.Sync.Title.Pattern.Unchanged and OK",
                  "$[Produktnummer]:$[Jahr] $[SprachCode] -> aktuell",
                  , SwitchName)
    End Get
  End Property
  Public ReadOnly Property ProductSyncStatusPatternCompare As String
    Get
      Return Text("mSecureReader.Product.Sync.Title.Pattern.compare",
                  "vergleiche -> $[Produktnummer]:$[Jahr] $[SprachCode]...",
                  , SwitchName)
    End Get
  End Property
  ''' <summary>
  ''' The license and license-contract patterns share the same default, $[Lizenz.Bezeichnung], but
  ''' use separate keys so each can be overridden on its own.
  ''' </summary>
  Public ReadOnly Property LicenseInfoPattern As String
    Get
      Return Text("mSecureReader.SRD.Lizenz.Pattern",
                  "$[Lizenz.Bezeichnung]",
                  , SwitchName)
    End Get
  End Property
  Public ReadOnly Property LicenseContractInfoPattern As String
    Get
      Return Text("mSecureReader.SRD.Lizenz_Vertrag.Pattern",
                  "$[Lizenz.Bezeichnung]",
                  , SwitchName)
    End Get
  End Property

  ''' <summary>
  ''' The default watermark combines owner fields with $[Date.Now]. Each switch can replace it
  ''' through its own text key.
  ''' </summary>
  Public ReadOnly Property LicenseWatermarkPattern As String
    Get
      Return Text("mSecureReader.SRD.Watermark.Pattern.Q3/2023",
                  "seltaRex License, $[Benutzer.Firma_Registriert], $[Benutzer.Vorname] $[Benutzer.Name], $[Benutzer.Kundennummer], $[Date.Now]",
                  , SwitchName)
    End Get
  End Property

  ''' <summary>
  ''' Created once with the switch name and base path it finds at first access. A later change to
  ''' PathBaseData does not rebuild it.
  ''' </summary>
  Public ReadOnly Property ResourceCacheHandler As ResourceCacheHandler
    Get
      If IsNothing(_resourceCacheHandler) Then
        _resourceCacheHandler = New ResourceCacheHandler(SwitchName, PathBaseData)
      End If
      Return _resourceCacheHandler
    End Get
  End Property

  ''' <summary>
  ''' Keys are lowercased, so lookups ignore case, and a Nothing key fails at ToLower. The get
  ''' returns defaultFixText when the key is missing. Each change swaps in a new immutable
  ''' dictionary, so a reader holding the old one is not affected.
  ''' </summary>
  Public Property FixText(key As String, Optional defaultFixText As String = Nothing) As String
    Get
      If IsNothing(_FixTexts) Then _FixTexts = ImmutableDictionary(Of String, String).Empty
      Dim result As String = Nothing
      If _FixTexts.TryGetValue(key.ToLower, result) Then
        Return result
      Else
        Return defaultFixText
      End If
    End Get
    Set(value As String)
      If IsNothing(_FixTexts) Then _FixTexts = ImmutableDictionary(Of String, String).Empty
      ' Setting Nothing removes an existing key, and setting Nothing for a missing key does
      ' nothing, so a stored value is never Nothing.
      If _FixTexts.ContainsKey(key.ToLower) Then
        'if no text = remove the key
        If Not IsNothing(value) Then
          _FixTexts = _FixTexts.SetItem(key.ToLower, value)
        Else
          _FixTexts = _FixTexts.Remove(key.ToLower)
        End If
      Else
        If Not IsNothing(value) Then
          _FixTexts = _FixTexts.Add(key.ToLower, value)
        End If
      End If
    End Set
  End Property

  ''' <summary>
  ''' Takes the FixText override, or "SecureReader, $[Version]" when there is none. It replaces
  ''' $[Version] case-insensitively, so version 1.2 gives "SecureReader, 1.2", then fills the
  ''' license placeholders. Finally it adds a warning suffix when InstanceUrl contains "testshop"
  ''' (checked first) or "localhost".
  ''' </summary>
  Public Property AppTitle As String
    Get
      Dim DefaultAppTitle = "SecureReader, $[Version]"
      Dim result = Me.FixText("App.Title", DefaultAppTitle)
      If result.ToLower.Contains("$[version]") Then
        result = Replace(result, "$[Version]", AppCore.VersionString,,, CompareMethod.Text)
      End If
      result = ReplaceLicensePlaceholders(result)

      If InstanceUrl.ToLower.Contains("testshop") Then
        result &= " (verbunden mit der TESTUMGEBUNG!)"
      ElseIf InstanceUrl.ToLower.Contains("localhost") Then
        result &= " (verbunden mit dem LOCALHOST!)"
      End If

      Return result
    End Get
    Set(value As String)
      ' The raw value is stored with its placeholders. Setting Nothing removes the override, and
      ' the default title comes back.
      Me.FixText("App.Title") = value
    End Set
  End Property

#End Region

End Class
