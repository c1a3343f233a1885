Option Compare Text

Imports System.Drawing
Imports System.IO
Imports Newtonsoft.Json.Linq
Imports veldeDor.Library.mAppSettings
Imports veldeDor.Library.mExtenders
Imports mSecureReaderDataAccess.DataClasses

Partial Public Class DatasInstance

    ''' <summary>
    ''' Applies the configuration block of a license JSON to this instance and starts fetching the
    ''' provider's branding files. Every value comes from lic("SRL")("Konfiguration") and lands in
    ''' instance members: texts, lengths, watermark settings, and two SRD secrets that are decrypted
    ''' and rewrapped. Each non-empty URL becomes a DownloadImageAsync or DownloadFileAsync call
    ''' with a name, the URL and a local path under Paths.UserPath\SwitchName, grouped by
    ''' AppCore.CurrentDatas.VersionString. A marker file sets one firstStart flag that every
    ''' download receives and that is refreshed at the end. LoadLicenseStatus is raised first and
    ''' ConfigurationRead last; a Nothing license raises neither.
    ''' </summary>
    Public Sub ReadConfigData(lic As JObject, Optional userState As Object = Nothing)
        ' A Nothing license returns at once, without raising LoadLicenseStatus or
        ' ConfigurationRead and without touching any member or the marker file.
        If Not IsNothing(lic) Then
            ' Computed once here and passed unchanged as the last argument of every download call
            ' below, so all downloads in one call see the same value.
            Dim firstStart As Boolean
            ' The marker file holds the time of the last run that had firstStart set; it is
            ' rewritten only at the end of this method.
            Dim dateFile = Me.PathBaseData.ConcatPath("LastFileResDownload.info")
            Dim file As New FileInfo(dateFile)
            ' A missing marker file counts as a first start, so the first run on a machine, or
            ' after the base data folder was cleared, always sets the flag.
            If Not file.Exists Then
                firstStart = True
            Else
                Try
                    ' DateTime.Parse uses the current culture, as does the DateTime.ToString that
                    ' writes the file at the end; a culture change between runs can make parsing
                    ' fail, which the Catch treats as a first start.
                    Dim lastDate = DateTime.Parse(file.ToText)
                    ' Only a gap of more than one full day sets the flag: last run 30 hours ago
                    ' gives TotalDays 1.25, so True; 20 hours ago gives about 0.83, so False.
                    firstStart = DateTime.Now.Subtract(lastDate).TotalDays > 1
                Catch
                    ' Unreadable or unparsable content counts as a first start instead of stopping
                    ' the configuration read.
                    firstStart = True
                End Try
            End If

            ' Reported before any value is read, so listeners can show progress even if a later
            ' step throws.
            RaiseEvent LoadLicenseStatus(LabelTools.Text("mSecureReader.Portfolio.Status.open License.read Config", "lese Konfigurationsdaten aus...", 0, SwitchName), False, userState)

            Dim FileUrl = String.Empty

            ' JObject's indexer returns Nothing for a missing property, so a license without an
            ' "SRL" or "Konfiguration" node fails here with a NullReferenceException before any
            ' member is set.
            _SwitchNameFromLicense = lic("SRL")("Konfiguration").TryGetValue("Switch_Name", "")
            SiaMode = lic("SRL")("Konfiguration").TryGetValue("SiaMode", False)

            ' FileUrl first carries the application title; the same variable is reused below for
            ' every download URL, and each block overwrites it before use.
            FileUrl = lic("SRL")("Konfiguration").TryGetValue("App_Title", "")
            ' The lower-cased comparison makes the placeholder check case-insensitive: "Reader"
            ' becomes "Reader, $[Version]", while "Reader $[VERSION]" is left as it is.
            If Len(FileUrl) > 0 AndAlso Not FileUrl.ToLower.Contains("$[version]") Then
                FileUrl &= ", $[Version]"
            End If
            ' An empty title leaves the existing "App.Title" entry in FixText untouched.
            If Len(FileUrl) > 0 Then
                [FixText]("App.Title") = FileUrl
            End If
            ' This is assigned first, and the next three lengths use its new value as their
            ' fallback, so a license that sets only Muster_Produkt_Bezeichnung_max_length gives
            ' all four lengths that value.
            ProductTitleShortLength = lic("SRL")("Konfiguration").TryGetValue("Muster_Produkt_Bezeichnung_max_length", ProductTitleShortLength)
            LicenseContractTitleShortLength = lic("SRL")("Konfiguration").TryGetValue("Muster_Lizenz_Vertrag_Info_max_length", ProductTitleShortLength)
            LicenseTitleShortLength = lic("SRL")("Konfiguration").TryGetValue("Muster_Lizenz_Info_max_length", ProductTitleShortLength)
            LicenseWatermarkShortLength = lic("SRL")("Konfiguration").TryGetValue("Muster_Lizenz_Aufdruck_max_length", ProductTitleShortLength)
            ShowLogInStatusInfos = lic("SRL")("Konfiguration").TryGetValue("LogIn_show_Status", True)

            ProviderFirma = lic("SRL")("Konfiguration").TryGetValue("Provider_Name", "")
            ProviderAdresse = lic("SRL")("Konfiguration").TryGetValue("Provider_Adresse", "")

            ProviderIcon = lic("SRL")("Konfiguration").TryGetValue("Provider_Icon", "")
            If Len(ProviderIcon) > 0 Then
                ' The icon is stored as ProviderIcon.ico under the version folder; the
                ' Icon_ReaderWin_URL block further down uses the same name and the same local
                ' path.
                DownloadImageAsync("App.Icon", ProviderIcon, Paths.UserPath.ConcatPath(SwitchName).ConcatPath($"Icons\{AppCore.CurrentDatas.VersionString}\ProviderIcon.ico"), firstStart)
            End If

            ProviderLogoPath = lic("SRL")("Konfiguration").TryGetValue("Provider_Logo", "")
            If Len(ProviderLogoPath) > 0 Then
                Dim value = Split(ProviderLogoPath, ".").LastOrDefault(Function(m) m.Length > 0)
                If IsNothing(value) Then
                    value = "png"
                End If
                ' The name "ProviderLogo" and this path are used again by the Provider_Logo block
                ' further down.
                DownloadImageAsync("ProviderLogo", ProviderLogoPath, Paths.UserPath.ConcatPath(SwitchName).ConcatPath($"images\{AppCore.CurrentDatas.VersionString}\ProviderLogo.{value}"), firstStart)
            End If

            ProviderLogoHeader = lic("SRL")("Konfiguration").TryGetValue("Provider_LogoHeader", "")
            If Len(ProviderLogoHeader) > 0 Then
                Dim value = Split(ProviderLogoHeader, ".").LastOrDefault(Function(m) m.Length > 0)
                If IsNothing(value) Then
                    value = "png"
                End If
                DownloadImageAsync("ProviderHeader", ProviderLogoHeader, Paths.UserPath.ConcatPath(SwitchName).ConcatPath($"images\{AppCore.CurrentDatas.VersionString}\ProviderHeader.{value}"), firstStart)
            End If

            ' Plain text values, each defaulting to an empty string when its key is absent.
            ProviderSupportEmail = lic("SRL")("Konfiguration").TryGetValue("Provider_Support_Email", "")
            ProviderSupportName = lic("SRL")("Konfiguration").TryGetValue("Provider_Support_Name", "")
            ProviderTelefon = lic("SRL")("Konfiguration").TryGetValue("Provider_Support_Telefon", "")

            ProviderUrl = lic("SRL")("Konfiguration").TryGetValue("Provider_URL", "")
            ProviderEmail = lic("SRL")("Konfiguration").TryGetValue("Provider_Email", "")

            ShopUrl = lic("SRL")("Konfiguration").TryGetValue("Shop_URL", "")

            ' "gray" is the fallback colour name when the license has no watermark colour; the
            ' text is turned into a Color by the ToColor extension.
            LicenseWatermarkColor = lic("SRL")("Konfiguration").TryGetValue("SRD_License_Watermark_Color", "gray").ToColor
            ' Font family falls back to "Verdana" and size to 9 when the keys are absent.
            LicenseWatermarkFont = New Font(lic("SRL")("Konfiguration").TryGetValue("SRD_License_Watermark_FontFamily", "Verdana"),
                                            lic("SRL")("Konfiguration").TryGetValue("SRD_License_Watermark_FontSize", 9))
            LicenseWatermarkFont = New Font("Verdana", 10)
            ' The angle is in degrees and falls back to 270; the offsets fall back to -30 vertical
            ' and -300 horizontal.
            LicenseWatermarkAngel = lic("SRL")("Konfiguration").TryGetValue("SRD_License_Watermark_Angel", 270)
            LicenseWatermarkVOffset = lic("SRL")("Konfiguration").TryGetValue("SRD_License_Watermark_VOffset", -30)
            LicenseWatermarkHOffset = lic("SRL")("Konfiguration").TryGetValue("SRD_License_Watermark_HOffset", -300)

            ' Key and IV are settings in the "SRL" section, kept per SwitchName and stored
            ' encrypted with AppCore.CryptoPassword; they decrypt the SRD values below.
            Dim Key = AppSettings.SettingValue("mSecureReader.SRL.Key", "<SRLKEY>", AppCore.CryptoPassword, , "SRL",, SwitchName)
            Dim Iv = AppSettings.SettingValue("mSecureReader.SRL.IV", "<SRL_IV>", AppCore.CryptoPassword, , "SRL",, SwitchName)
            ' The code page is stored unencrypted. With the ISO-8859-1 fallback every byte 0–255
            ' maps to exactly one character, so the byte-to-string-to-byte round trips below keep
            ' the bytes unchanged.
            Dim CodePage = AppSettings.SettingValue("mSecureReader.SRL.CodePage", "ISO-8859-1", , , "SRL",, SwitchName)
            Dim bytesDecrypted() As Byte = Nothing
            ' The code page is kept so later code decodes the SRD values with the same encoding
            ' used here.
            _SRD_CodePage = CodePage
            ' The pipeline is: Base64 text, then bytes, then a string in CodePage, then bytes
            ' again, then DES-decrypted with Key and Iv, then a string. The result is kept in
            ' CryptIt form, so any reader must undo CryptIt with Constant.CryptoPassword.
            _SRD_KEY = lic("SRL")("Konfiguration").TryGetValue("SRD_KEY", "")
            ' Text that is not valid Base64 throws a FormatException here; nothing in this method
            ' catches it, so the method stops and ConfigurationRead is not raised.
            bytesDecrypted = Convert.FromBase64String(_SRD_KEY)
            _SRD_KEY = bytesDecrypted.ToString(CodePage)
            bytesDecrypted = _SRD_KEY.ToByte(CodePage).DecryptDesToByte(Key, Iv, CodePage)
            _SRD_KEY = bytesDecrypted.ToString(CodePage)
            ' From here on _SRD_KEY holds the CryptIt form, not the decrypted text.
            _SRD_KEY = _SRD_KEY.CryptIt(Constant.CryptoPassword)
            ' The IV goes through exactly the same steps as the key, using the same Key, Iv and
            ' CodePage.
            _SRD_IV = lic("SRL")("Konfiguration").TryGetValue("SRD_IV", "")
            bytesDecrypted = Convert.FromBase64String(_SRD_IV)
            _SRD_IV = bytesDecrypted.ToString(CodePage)
            bytesDecrypted = _SRD_IV.ToByte(CodePage).DecryptDesToByte(Key, Iv, CodePage)
            _SRD_IV = bytesDecrypted.ToString(CodePage)
            _SRD_IV = _SRD_IV.CryptIt(Constant.CryptoPassword)
            bytesDecrypted = Nothing

            ' A new dictionary replaces the previous one on each call, so help URLs from an
            ' earlier license do not carry over.
            HelpDocumentationUrl = New Dictionary(Of String, String)
            ' The empty-string key holds the language-neutral help URL. Backslashes are turned
            ' into forward slashes, so "docs\help.pdf" becomes "docs/help.pdf".
            HelpDocumentationUrl.Add("", lic("SRL")("Konfiguration").TryGetValue("File_Help_URL", "").Replace("\", "/"))
            If HelpDocumentationUrl.ContainsKey("") AndAlso Not String.IsNullOrEmpty(HelpDocumentationUrl("")) Then
                ' Extension comes from the last dotted part, so ".../manual.pdf" is stored as
                ' App.Help.pdf under files\{version}.
                Dim value = Split(HelpDocumentationUrl(""), ".").LastOrDefault(Function(m) m.Length > 0)
                If IsNothing(value) Then
                    value = "pdf"
                End If
                DownloadFileAsync("App.Help", HelpDocumentationUrl(""), Paths.UserPath.ConcatPath(SwitchName).ConcatPath($"files\{AppCore.CurrentDatas.VersionString}\App.Help.{value}"), firstStart)
            End If

            ' Language codes are upper-cased for the dictionary key. Dictionary.Add throws on a
            ' duplicate key, so the codes from LanguageItemsUi must stay distinct after
            ' upper-casing.
            For Each item As srStammdaten.Languages In Me.LanguageItemsUi()
                ' An entry is added even when the license has no URL for that language, so the
                ' dictionary has one key per UI language plus the neutral one.
                HelpDocumentationUrl.Add(item.Code.ToUpper, lic("SRL")("Konfiguration").TryGetValue($"File_Help_{item.Code.ToUpper}_URL", "").Replace("\", "/"))
                ' For an empty URL, Split returns a single empty part, LastOrDefault yields
                ' Nothing and value becomes "pdf"; the check below then skips the download.
                Dim value = Split(HelpDocumentationUrl(item.Code.ToUpper), ".").LastOrDefault(Function(m) m.Length > 0)
                If IsNothing(value) Then
                    value = "pdf"
                End If
                ' Only languages with a non-empty URL are downloaded, as App.Help.{CODE}.{ext},
                ' for example App.Help.EN.pdf.
                If HelpDocumentationUrl.ContainsKey(item.Code.ToUpper) AndAlso Not String.IsNullOrEmpty(HelpDocumentationUrl(item.Code.ToUpper)) Then
                    DownloadFileAsync($"App.Help.{item.Code.ToUpper}", HelpDocumentationUrl(item.Code.ToUpper), Paths.UserPath.ConcatPath(SwitchName).ConcatPath($"files\{AppCore.CurrentDatas.VersionString}\App.Help.{item.Code.ToUpper}.{value}"), firstStart)
                End If
            Next

            ' The privacy policy has no URL key of its own. Its URL is the help URL with the last
            ' path segment replaced, so it sits in the same remote folder as the help file.
            FileUrl = lic("SRL")("Konfiguration").TryGetValue("File_Help_URL", "").Replace("\", "/")
            If Len(FileUrl) > 0 Then
                ' The extension is taken before the segment is replaced, so the local Policy file
                ' gets the help file's extension even though the remote name always ends in
                ' ".pdf".
                Dim value = Split(FileUrl, ".").LastOrDefault(Function(m) m.Length > 0)
                If IsNothing(value) Then
                    value = "pdf"
                End If
                Dim sFile = Split(FileUrl, "/").LastOrDefault(Function(m) m.Length > 0)
                If Not String.IsNullOrEmpty(sFile) Then
                    FileUrl = FileUrl.Replace(sFile, "privacypolicy.pdf")
                End If
                DownloadFileAsync("Provider.Policy", FileUrl, Paths.UserPath.ConcatPath(SwitchName).ConcatPath($"files\{AppCore.CurrentDatas.VersionString}\Policy.{value}"), firstStart)
            End If

            ' Per-language policies follow the same rule with the per-language help URL. Code "en"
            ' gives the remote name privacypolicy_en.pdf, using the code as stored, and the local
            ' name Policy.EN.pdf, using it upper-cased.
            For Each item As srStammdaten.Languages In Me.LanguageItemsUi()
                FileUrl = lic("SRL")("Konfiguration").TryGetValue($"File_Help_{item.Code.ToUpper}_URL", "").Replace("\", "/")
                Dim value = Split(FileUrl, ".").LastOrDefault(Function(m) m.Length > 0)
                If IsNothing(value) Then
                    value = "pdf"
                End If
                Dim sFile = Split(FileUrl, "/").LastOrDefault(Function(m) m.Length > 0)
                If Not String.IsNullOrEmpty(sFile) Then
                    FileUrl = FileUrl.Replace(sFile, $"privacypolicy_{item.Code}.pdf")
                End If
                ' An empty help URL has no segment, so FileUrl stays empty and the download is
                ' skipped.
                If Len(FileUrl) > 0 Then
                    DownloadFileAsync($"Provider.Policy.{item.Code.ToUpper}", FileUrl, Paths.UserPath.ConcatPath(SwitchName).ConcatPath($"files\{AppCore.CurrentDatas.VersionString}\Policy.{item.Code.ToUpper}.{value}"), firstStart)
                End If

            Next

            ' The terms file is derived the same way as the privacy policy: same help URL, last
            ' segment replaced by "AGB.pdf", stored locally as AGB.{ext}.
            FileUrl = lic("SRL")("Konfiguration").TryGetValue("File_Help_URL", "").Replace("\", "/")
            If Len(FileUrl) > 0 Then
                Dim value = Split(FileUrl, ".").LastOrDefault(Function(m) m.Length > 0)
                If IsNothing(value) Then
                    value = "pdf"
                End If
                Dim sFile = Split(FileUrl, "/").LastOrDefault(Function(m) m.Length > 0)
                If Not String.IsNullOrEmpty(sFile) Then
                    FileUrl = FileUrl.Replace(sFile, "AGB.pdf")
                End If
                DownloadFileAsync("Provider.AGB", FileUrl, Paths.UserPath.ConcatPath(SwitchName).ConcatPath($"files\{AppCore.CurrentDatas.VersionString}\AGB.{value}"), firstStart)
            End If

            ' Per-language terms follow the same pattern, for example code "de" gives AGB_de.pdf
            ' remotely and AGB.DE.pdf locally.
            For Each item As srStammdaten.Languages In Me.LanguageItemsUi()
                FileUrl = lic("SRL")("Konfiguration").TryGetValue($"File_Help_{item.Code.ToUpper}_URL", "").Replace("\", "/")
                Dim value = Split(FileUrl, ".").LastOrDefault(Function(m) m.Length > 0)
                If IsNothing(value) Then
                    value = "pdf"
                End If
                Dim sFile = Split(FileUrl, "/").LastOrDefault(Function(m) m.Length > 0)
                If Not String.IsNullOrEmpty(sFile) Then
                    FileUrl = FileUrl.Replace(sFile, $"AGB_{item.Code}.pdf")
                End If
                If Len(FileUrl) > 0 Then
                    DownloadFileAsync($"Provider.AGB.{item.Code.ToUpper}", FileUrl, Paths.UserPath.ConcatPath(SwitchName).ConcatPath($"files\{AppCore.CurrentDatas.VersionString}\AGB.{item.Code.ToUpper}.{value}"), firstStart)
                End If

            Next

            ' The Windows reader icon uses the "App.Icon" name and ProviderIcon.ico path shown
            ' above, so when both keys are set both downloads write to the same local file.
            FileUrl = lic("SRL")("Konfiguration").TryGetValue("Icon_ReaderWin_URL", "")
            If Len(FileUrl) > 0 Then
                DownloadImageAsync("App.Icon", FileUrl, Paths.UserPath.ConcatPath(SwitchName).ConcatPath($"Icons\{AppCore.CurrentDatas.VersionString}\ProviderIcon.ico"), firstStart)
            End If

            ' Repeats the Provider_Logo download with the same name and the same extension rule as
            ' above.
            FileUrl = lic("SRL")("Konfiguration").TryGetValue("Provider_Logo", "")
            If Len(FileUrl) > 0 Then

                Dim value = Split(FileUrl, ".").LastOrDefault(Function(m) m.Length > 0)
                If IsNothing(value) Then
                    value = "png"
                End If

                DownloadImageAsync("ProviderLogo", FileUrl, Paths.UserPath.ConcatPath(SwitchName).ConcatPath($"images\{AppCore.CurrentDatas.VersionString}\ProviderLogo.{value}"), firstStart)
            End If

            FileUrl = lic("SRL")("Konfiguration").TryGetValue("Icon_General_Delete", "")
            If Len(FileUrl) > 0 Then
                ' A value with nothing but separators gives no segment, so the download is
                ' skipped.
                Dim sValue = Split(FileUrl.Replace("/", "\"), "\").LastOrDefault(Function(m) m.Length > 0)
                If Not IsNothing(sValue) Then
                    DownloadImageAsync("Delete", FileUrl, Paths.UserPath.ConcatPath(SwitchName).ConcatPath($"icons\{AppCore.CurrentDatas.VersionString}\general\{sValue}"), firstStart)
                End If
            End If
            ' The online, offline and check-state icons all go into the general subfolder, keeping
            ' their remote file names.
            FileUrl = lic("SRL")("Konfiguration").TryGetValue("Icon_General_IsOnline", "")
            If Len(FileUrl) > 0 Then
                Dim sValue = Split(FileUrl.Replace("/", "\"), "\").LastOrDefault(Function(m) m.Length > 0)
                If Not IsNothing(sValue) Then
                    DownloadImageAsync("IsOnline", FileUrl, Paths.UserPath.ConcatPath(SwitchName).ConcatPath($"icons\{AppCore.CurrentDatas.VersionString}\general\{sValue}"), firstStart)
                End If
            End If
            FileUrl = lic("SRL")("Konfiguration").TryGetValue("Icon_General_IsOffline", "")
            If Len(FileUrl) > 0 Then
                Dim sValue = Split(FileUrl.Replace("/", "\"), "\").LastOrDefault(Function(m) m.Length > 0)
                If Not IsNothing(sValue) Then
                    DownloadImageAsync("IsOffline", FileUrl, Paths.UserPath.ConcatPath(SwitchName).ConcatPath($"icons\{AppCore.CurrentDatas.VersionString}\general\{sValue}"), firstStart)
                End If
            End If
            FileUrl = lic("SRL")("Konfiguration").TryGetValue("Icon_General_CheckOnlineState", "")
            If Len(FileUrl) > 0 Then
                Dim sValue = Split(FileUrl.Replace("/", "\"), "\").LastOrDefault(Function(m) m.Length > 0)
                If Not IsNothing(sValue) Then
                    DownloadImageAsync("CheckOnlineState", FileUrl, Paths.UserPath.ConcatPath(SwitchName).ConcatPath($"icons\{AppCore.CurrentDatas.VersionString}\general\{sValue}"), firstStart)
                End If
            End If

            ' The file-menu icons also go into general; icons with the same remote file name in
            ' one subfolder share one local file.
            FileUrl = lic("SRL")("Konfiguration").TryGetValue("Icon_Menu_Datei_URL", "")
            If Len(FileUrl) > 0 Then
                Dim sValue = Split(FileUrl.Replace("/", "\"), "\").LastOrDefault(Function(m) m.Length > 0)
                If Not IsNothing(sValue) Then
                    DownloadImageAsync("Menu.Datei", FileUrl, Paths.UserPath.ConcatPath(SwitchName).ConcatPath($"icons\{AppCore.CurrentDatas.VersionString}\general\{sValue}"), firstStart)
                End If
            End If
            FileUrl = lic("SRL")("Konfiguration").TryGetValue("Icon_Menu_Datei_beenden_URL", "")
            If Len(FileUrl) > 0 Then
                Dim sValue = Split(FileUrl.Replace("/", "\"), "\").LastOrDefault(Function(m) m.Length > 0)
                If Not IsNothing(sValue) Then
                    DownloadImageAsync("Menu.Datei.beenden", FileUrl, Paths.UserPath.ConcatPath(SwitchName).ConcatPath($"icons\{AppCore.CurrentDatas.VersionString}\general\{sValue}"), firstStart)
                End If
            End If
            ' The administration menu icon shares the config subfolder with the configuration
            ' submenu icons below.
            FileUrl = lic("SRL")("Konfiguration").TryGetValue("Icon_Menu_Verwaltung_URL", "")
            If Len(FileUrl) > 0 Then
                Dim sValue = Split(FileUrl.Replace("/", "\"), "\").LastOrDefault(Function(m) m.Length > 0)
                If Not IsNothing(sValue) Then
                    DownloadImageAsync("Menu.Verwaltung", FileUrl, Paths.UserPath.ConcatPath(SwitchName).ConcatPath($"icons\{AppCore.CurrentDatas.VersionString}\config\{sValue}"), firstStart)
                End If
            End If

            ' The user-data menu icon has its own user subfolder.
            FileUrl = lic("SRL")("Konfiguration").TryGetValue("Icon_Menu_Benutzerdaten_URL", "")
            If Len(FileUrl) > 0 Then
                Dim sValue = Split(FileUrl.Replace("/", "\"), "\").LastOrDefault(Function(m) m.Length > 0)
                If Not IsNothing(sValue) Then
                    DownloadImageAsync("Menu.Benutzerdaten", FileUrl, Paths.UserPath.ConcatPath(SwitchName).ConcatPath($"icons\{AppCore.CurrentDatas.VersionString}\user\{sValue}"), firstStart)
                End If
            End If

            ' The download name "Menu.Geräte" contains a non-ASCII character; it must match
            ' exactly wherever the image is looked up by this name.
            FileUrl = lic("SRL")("Konfiguration").TryGetValue("Icon_Menu_Geraete_URL", "")
            If Len(FileUrl) > 0 Then
                Dim sValue = Split(FileUrl.Replace("/", "\"), "\").LastOrDefault(Function(m) m.Length > 0)
                If Not IsNothing(sValue) Then
                    DownloadImageAsync("Menu.Geräte", FileUrl, Paths.UserPath.ConcatPath(SwitchName).ConcatPath($"icons\{AppCore.CurrentDatas.VersionString}\device\{sValue}"), firstStart)
                End If
            End If

            ' Action menu icons are kept in the action subfolder.
            FileUrl = lic("SRL")("Konfiguration").TryGetValue("Icon_Menu_Actions_URL", "")
            If Len(FileUrl) > 0 Then
                Dim sValue = Split(FileUrl.Replace("/", "\"), "\").LastOrDefault(Function(m) m.Length > 0)
                If Not IsNothing(sValue) Then
                    DownloadImageAsync("Menu.Actions", FileUrl, Paths.UserPath.ConcatPath(SwitchName).ConcatPath($"icons\{AppCore.CurrentDatas.VersionString}\action\{sValue}"), firstStart)
                End If
            End If

            ' The license menu and license import icons share the license subfolder with the
            ' license state icons further down.
            FileUrl = lic("SRL")("Konfiguration").TryGetValue("Icon_Menu_Lizenzen_URL", "")
            If Len(FileUrl) > 0 Then
                Dim sValue = Split(FileUrl.Replace("/", "\"), "\").LastOrDefault(Function(m) m.Length > 0)
                If Not IsNothing(sValue) Then
                    DownloadImageAsync("Menu.Lizenzen", FileUrl, Paths.UserPath.ConcatPath(SwitchName).ConcatPath($"icons\{AppCore.CurrentDatas.VersionString}\license\{sValue}"), firstStart)
                End If
            End If

            FileUrl = lic("SRL")("Konfiguration").TryGetValue("Icon_Menu_Lizenz_Import_URL", "")
            If Len(FileUrl) > 0 Then
                Dim sValue = Split(FileUrl.Replace("/", "\"), "\").LastOrDefault(Function(m) m.Length > 0)
                If Not IsNothing(sValue) Then
                    DownloadImageAsync("License.import", FileUrl, Paths.UserPath.ConcatPath(SwitchName).ConcatPath($"icons\{AppCore.CurrentDatas.VersionString}\license\{sValue}"), firstStart)
                End If
            End If

            ' The document menu, document import and documents-manager icons share the document
            ' subfolder.
            FileUrl = lic("SRL")("Konfiguration").TryGetValue("Icon_Menu_Dokumente_URL", "")
            If Len(FileUrl) > 0 Then
                Dim sValue = Split(FileUrl.Replace("/", "\"), "\").LastOrDefault(Function(m) m.Length > 0)
                If Not IsNothing(sValue) Then
                    DownloadImageAsync("Menu.Dokumente", FileUrl, Paths.UserPath.ConcatPath(SwitchName).ConcatPath($"icons\{AppCore.CurrentDatas.VersionString}\document\{sValue}"), firstStart)
                End If
            End If

            FileUrl = lic("SRL")("Konfiguration").TryGetValue("Icon_Menu_Dokument_Import_URL", "")
            If Len(FileUrl) > 0 Then
                Dim sValue = Split(FileUrl.Replace("/", "\"), "\").LastOrDefault(Function(m) m.Length > 0)
                If Not IsNothing(sValue) Then
                    DownloadImageAsync("Document.import", FileUrl, Paths.UserPath.ConcatPath(SwitchName).ConcatPath($"icons\{AppCore.CurrentDatas.VersionString}\document\{sValue}"), firstStart)
                End If
            End If

            ' The configuration menu and its five submenu icons (languages, storage, connection,
            ' options, display) all go into config.
            FileUrl = lic("SRL")("Konfiguration").TryGetValue("Icon_Menu_Konfiguration_URL", "")
            If Len(FileUrl) > 0 Then
                Dim sValue = Split(FileUrl.Replace("/", "\"), "\").LastOrDefault(Function(m) m.Length > 0)
                If Not IsNothing(sValue) Then
                    DownloadImageAsync("Menu.Konfiguration", FileUrl, Paths.UserPath.ConcatPath(SwitchName).ConcatPath($"icons\{AppCore.CurrentDatas.VersionString}\config\{sValue}"), firstStart)
                End If
            End If

            FileUrl = lic("SRL")("Konfiguration").TryGetValue("Icon_Menu_Konfiguration_Anwendungssprachen_URL", "")
            If Len(FileUrl) > 0 Then
                Dim sValue = Split(FileUrl.Replace("/", "\"), "\").LastOrDefault(Function(m) m.Length > 0)
                If Not IsNothing(sValue) Then
                    DownloadImageAsync("Menu.Konfiguration.Anwendungssprachen", FileUrl, Paths.UserPath.ConcatPath(SwitchName).ConcatPath($"icons\{AppCore.CurrentDatas.VersionString}\config\{sValue}"), firstStart)
                End If
            End If

            FileUrl = lic("SRL")("Konfiguration").TryGetValue("Icon_Menu_Konfiguration_Speicherorte_URL", "")
            If Len(FileUrl) > 0 Then
                Dim sValue = Split(FileUrl.Replace("/", "\"), "\").LastOrDefault(Function(m) m.Length > 0)
                If Not IsNothing(sValue) Then
                    DownloadImageAsync("Menu.Konfiguration.Speicherorte", FileUrl, Paths.UserPath.ConcatPath(SwitchName).ConcatPath($"icons\{AppCore.CurrentDatas.VersionString}\config\{sValue}"), firstStart)
                End If
            End If

            FileUrl = lic("SRL")("Konfiguration").TryGetValue("Icon_Menu_Konfiguration_Verbindungseinstellungen_URL", "")
            If Len(FileUrl) > 0 Then
                Dim sValue = Split(FileUrl.Replace("/", "\"), "\").LastOrDefault(Function(m) m.Length > 0)
                If Not IsNothing(sValue) Then
                    DownloadImageAsync("Menu.Konfiguration.Verbindungseinstellungen", FileUrl, Paths.UserPath.ConcatPath(SwitchName).ConcatPath($"icons\{AppCore.CurrentDatas.VersionString}\config\{sValue}"), firstStart)
                End If
            End If

            FileUrl = lic("SRL")("Konfiguration").TryGetValue("Icon_Menu_Konfiguration_Optionen_URL", "")
            If Len(FileUrl) > 0 Then
                Dim sValue = Split(FileUrl.Replace("/", "\"), "\").LastOrDefault(Function(m) m.Length > 0)
                If Not IsNothing(sValue) Then
                    DownloadImageAsync("Menu.Konfiguration.Optionen", FileUrl, Paths.UserPath.ConcatPath(SwitchName).ConcatPath($"icons\{AppCore.CurrentDatas.VersionString}\config\{sValue}"), firstStart)
                End If
            End If

            FileUrl = lic("SRL")("Konfiguration").TryGetValue("Icon_Menu_Konfiguration_Darstellung_URL", "")
            If Len(FileUrl) > 0 Then
                Dim sValue = Split(FileUrl.Replace("/", "\"), "\").LastOrDefault(Function(m) m.Length > 0)
                If Not IsNothing(sValue) Then
                    DownloadImageAsync("Menu.Konfiguration.Darstellung", FileUrl, Paths.UserPath.ConcatPath(SwitchName).ConcatPath($"icons\{AppCore.CurrentDatas.VersionString}\config\{sValue}"), firstStart)
                End If
            End If

            ' The info menu, reader info and help icons share the info subfolder.
            FileUrl = lic("SRL")("Konfiguration").TryGetValue("Icon_Menu_Infos_URL", "")
            If Len(FileUrl) > 0 Then
                Dim sValue = Split(FileUrl.Replace("/", "\"), "\").LastOrDefault(Function(m) m.Length > 0)
                If Not IsNothing(sValue) Then
                    DownloadImageAsync("Menu.Info", FileUrl, Paths.UserPath.ConcatPath(SwitchName).ConcatPath($"icons\{AppCore.CurrentDatas.VersionString}\info\{sValue}"), firstStart)
                End If
            End If

            FileUrl = lic("SRL")("Konfiguration").TryGetValue("Icon_Menu_Infos_Reader_URL", "")
            If Len(FileUrl) > 0 Then
                Dim sValue = Split(FileUrl.Replace("/", "\"), "\").LastOrDefault(Function(m) m.Length > 0)
                If Not IsNothing(sValue) Then
                    DownloadImageAsync("Menu.Info.Reader", FileUrl, Paths.UserPath.ConcatPath(SwitchName).ConcatPath($"icons\{AppCore.CurrentDatas.VersionString}\info\{sValue}"), firstStart)
                End If
            End If

            FileUrl = lic("SRL")("Konfiguration").TryGetValue("Icon_Menu_Infos_HilfeURL", "")
            If Len(FileUrl) > 0 Then
                Dim sValue = Split(FileUrl.Replace("/", "\"), "\").LastOrDefault(Function(m) m.Length > 0)
                If Not IsNothing(sValue) Then
                    DownloadImageAsync("Menu.Info.Hilfe", FileUrl, Paths.UserPath.ConcatPath(SwitchName).ConcatPath($"icons\{AppCore.CurrentDatas.VersionString}\info\{sValue}"), firstStart)
                End If
            End If

            ' This boolean visibility switch sits among the icon downloads and falls back to True
            ' when absent, so the display menu is shown unless the license sets it to false.
            MenuConfigurationThemesVisisble = lic("SRL")("Konfiguration").TryGetValue("Menu_Konfiguration_Darstellung_Visible", True)

            ' The license info, update, license, contract and single-license icons, with their
            ' disabled variants, all go into the license subfolder.
            FileUrl = lic("SRL")("Konfiguration").TryGetValue("Icon_License_Info_URL", "")
            If Len(FileUrl) > 0 Then
                Dim sValue = Split(FileUrl.Replace("/", "\"), "\").LastOrDefault(Function(m) m.Length > 0)
                If Not IsNothing(sValue) Then
                    DownloadImageAsync("License.Info", FileUrl, Paths.UserPath.ConcatPath(SwitchName).ConcatPath($"icons\{AppCore.CurrentDatas.VersionString}\license\{sValue}"), firstStart)
                End If
            End If

            FileUrl = lic("SRL")("Konfiguration").TryGetValue("Icon_License_Update_URL", "")
            If Len(FileUrl) > 0 Then
                Dim sValue = Split(FileUrl.Replace("/", "\"), "\").LastOrDefault(Function(m) m.Length > 0)
                If Not IsNothing(sValue) Then
                    DownloadImageAsync("License.Update", FileUrl, Paths.UserPath.ConcatPath(SwitchName).ConcatPath($"icons\{AppCore.CurrentDatas.VersionString}\license\{sValue}"), firstStart)
                End If
            End If

            FileUrl = lic("SRL")("Konfiguration").TryGetValue("Icon_License_URL", "")
            If Len(FileUrl) > 0 Then
                Dim sValue = Split(FileUrl.Replace("/", "\"), "\").LastOrDefault(Function(m) m.Length > 0)
                If Not IsNothing(sValue) Then
                    DownloadImageAsync("License", FileUrl, Paths.UserPath.ConcatPath(SwitchName).ConcatPath($"icons\{AppCore.CurrentDatas.VersionString}\license\{sValue}"), firstStart)
                End If
            End If

            FileUrl = lic("SRL")("Konfiguration").TryGetValue("Icon_License_Contract_URL", "")
            If Len(FileUrl) > 0 Then
                Dim sValue = Split(FileUrl.Replace("/", "\"), "\").LastOrDefault(Function(m) m.Length > 0)
                If Not IsNothing(sValue) Then
                    DownloadImageAsync("License.Contract", FileUrl, Paths.UserPath.ConcatPath(SwitchName).ConcatPath($"icons\{AppCore.CurrentDatas.VersionString}\license\{sValue}"), firstStart)
                End If
            End If

            FileUrl = lic("SRL")("Konfiguration").TryGetValue("Icon_License_Contract_disabled_URL", "")
            If Len(FileUrl) > 0 Then
                Dim sValue = Split(FileUrl.Replace("/", "\"), "\").LastOrDefault(Function(m) m.Length > 0)
                If Not IsNothing(sValue) Then
                    ' The download name is "LIcense.Contract.disabled" as written; lookups by name
                    ' must use the same spelling.
                    DownloadImageAsync("LIcense.Contract.disabled", FileUrl, Paths.UserPath.ConcatPath(SwitchName).ConcatPath($"icons\{AppCore.CurrentDatas.VersionString}\license\{sValue}"), firstStart)
                End If
            End If

            FileUrl = lic("SRL")("Konfiguration").TryGetValue("Icon_License_single_URL", "")
            If Len(FileUrl) > 0 Then
                Dim sValue = Split(FileUrl.Replace("/", "\"), "\").LastOrDefault(Function(m) m.Length > 0)
                If Not IsNothing(sValue) Then
                    DownloadImageAsync("License.single", FileUrl, Paths.UserPath.ConcatPath(SwitchName).ConcatPath($"icons\{AppCore.CurrentDatas.VersionString}\license\{sValue}"), firstStart)
                End If
            End If

            FileUrl = lic("SRL")("Konfiguration").TryGetValue("Icon_License_single_disabled_URL", "")
            If Len(FileUrl) > 0 Then
                Dim sValue = Split(FileUrl.Replace("/", "\"), "\").LastOrDefault(Function(m) m.Length > 0)
                If Not IsNothing(sValue) Then
                    DownloadImageAsync("License.single.disabled", FileUrl, Paths.UserPath.ConcatPath(SwitchName).ConcatPath($"icons\{AppCore.CurrentDatas.VersionString}\license\{sValue}"), firstStart)
                End If
            End If

            ' A ".gif" ending, checked case-insensitively, is replaced by ".png" in the download
            ' URL itself. ".../number.GIF" fetches ".../number.png" and is stored as number.png.
            FileUrl = lic("SRL")("Konfiguration").TryGetValue("Icon_License_use_Number_URL", "")
            If Len(FileUrl) > 0 Then
                If FileUrl.EndsWith(".gif", StringComparison.OrdinalIgnoreCase) Then
                    FileUrl = FileUrl.Substring(0, Len(FileUrl) - 4) & ".png"
                End If
                Dim sValue = Split(FileUrl.Replace("/", "\"), "\").LastOrDefault(Function(m) m.Length > 0)
                If Not IsNothing(sValue) Then
                    DownloadImageAsync("License.Number.use", FileUrl, Paths.UserPath.ConcatPath(SwitchName).ConcatPath($"icons\{AppCore.CurrentDatas.VersionString}\license\{sValue}"), firstStart)
                End If
            End If

            ' The documents-manager icon goes into the document subfolder under the name
            ' "ImageDocumentsManager".
            FileUrl = lic("SRL")("Konfiguration").TryGetValue("Icon_Documents_Manager_URL", "")
            If Len(FileUrl) > 0 Then
                Dim sValue = Split(FileUrl.Replace("/", "\"), "\").LastOrDefault(Function(m) m.Length > 0)
                If Not IsNothing(sValue) Then
                    DownloadImageAsync("ImageDocumentsManager", FileUrl, Paths.UserPath.ConcatPath(SwitchName).ConcatPath($"icons\{AppCore.CurrentDatas.VersionString}\document\{sValue}"), firstStart)
                End If
            End If

            ' The device-id icon shares the device subfolder with the devices menu icon.
            FileUrl = lic("SRL")("Konfiguration").TryGetValue("Icon_DeviceId_URL", "")
            If Len(FileUrl) > 0 Then
                Dim sValue = Split(FileUrl.Replace("/", "\"), "\").LastOrDefault(Function(m) m.Length > 0)
                If Not IsNothing(sValue) Then
                    DownloadImageAsync("DeviceId", FileUrl, Paths.UserPath.ConcatPath(SwitchName).ConcatPath($"icons\{AppCore.CurrentDatas.VersionString}\device\{sValue}"), firstStart)
                End If
            End If

            ' Group, subgroup and the four product-state icons all go into the portfolio
            ' subfolder.
            FileUrl = lic("SRL")("Konfiguration").TryGetValue("Icon_Gruppe_URL", "")
            If Len(FileUrl) > 0 Then
                Dim sValue = Split(FileUrl.Replace("/", "\"), "\").LastOrDefault(Function(m) m.Length > 0)
                If Not IsNothing(sValue) Then
                    DownloadImageAsync("Group", FileUrl, Paths.UserPath.ConcatPath(SwitchName).ConcatPath($"icons\{AppCore.CurrentDatas.VersionString}\portfolio\{sValue}"), firstStart)
                End If
            End If

            FileUrl = lic("SRL")("Konfiguration").TryGetValue("Icon_Untergruppe_URL", "")
            If Len(FileUrl) > 0 Then
                Dim sValue = Split(FileUrl.Replace("/", "\"), "\").LastOrDefault(Function(m) m.Length > 0)
                If Not IsNothing(sValue) Then
                    DownloadImageAsync("SubGroup", FileUrl, Paths.UserPath.ConcatPath(SwitchName).ConcatPath($"icons\{AppCore.CurrentDatas.VersionString}\portfolio\{sValue}"), firstStart)
                End If
            End If

            ' The four product-state icons are downloaded under the names DocumentReady,
            ' DocumentIsArchived, DocumentNeedDownload and DocumentNeedUpdate.
            FileUrl = lic("SRL")("Konfiguration").TryGetValue("Icon_Produkt_URL_ready", "")
            If Len(FileUrl) > 0 Then
                Dim sValue = Split(FileUrl.Replace("/", "\"), "\").LastOrDefault(Function(m) m.Length > 0)
                If Not IsNothing(sValue) Then
                    DownloadImageAsync("DocumentReady", FileUrl, Paths.UserPath.ConcatPath(SwitchName).ConcatPath($"icons\{AppCore.CurrentDatas.VersionString}\portfolio\{sValue}"), firstStart)
                End If
            End If

            FileUrl = lic("SRL")("Konfiguration").TryGetValue("Icon_Produkt_URL_archived", "")
            If Len(FileUrl) > 0 Then
                Dim sValue = Split(FileUrl.Replace("/", "\"), "\").LastOrDefault(Function(m) m.Length > 0)
                If Not IsNothing(sValue) Then
                    DownloadImageAsync("DocumentIsArchived", FileUrl, Paths.UserPath.ConcatPath(SwitchName).ConcatPath($"icons\{AppCore.CurrentDatas.VersionString}\portfolio\{sValue}"), firstStart)
                End If
            End If

            FileUrl = lic("SRL")("Konfiguration").TryGetValue("Icon_Produkt_URL_notLocally", "")
            If Len(FileUrl) > 0 Then
                Dim sValue = Split(FileUrl.Replace("/", "\"), "\").LastOrDefault(Function(m) m.Length > 0)
                If Not IsNothing(sValue) Then
                    DownloadImageAsync("DocumentNeedDownload", FileUrl, Paths.UserPath.ConcatPath(SwitchName).ConcatPath($"icons\{AppCore.CurrentDatas.VersionString}\portfolio\{sValue}"), firstStart)
                End If
            End If

            FileUrl = lic("SRL")("Konfiguration").TryGetValue("Icon_Produkt_URL_needUpdate", "")
            If Len(FileUrl) > 0 Then
                Dim sValue = Split(FileUrl.Replace("/", "\"), "\").LastOrDefault(Function(m) m.Length > 0)
                If Not IsNothing(sValue) Then
                    DownloadImageAsync("DocumentNeedUpdate", FileUrl, Paths.UserPath.ConcatPath(SwitchName).ConcatPath($"icons\{AppCore.CurrentDatas.VersionString}\portfolio\{sValue}"), firstStart)
                End If
            End If

            ' The marker is refreshed only when firstStart was set. Runs within a day keep the
            ' older time, so the flag turns on again once more than a day has passed since that
            ' write.
            If firstStart Then
                Try
                    ' The folder is created first so that the first write on a new machine can
                    ' succeed.
                    If Not file.Directory.Exists Then file.Directory.Create()
                    Dim ts1 As DateTime = DateTime.Now()
                    ' Any write failure is swallowed. The marker then stays missing or old, and
                    ' the next call treats it as a first start again.
                    ts1.ToString.SaveToFile(file.FullName)
                Catch
                End Try
            End If

            ' Raised only after every value has been read and every download has been started; the
            ' downloads may still be running at this point.
            RaiseEvent ConfigurationRead(SwitchName)
        End If
    End Sub

End Class
