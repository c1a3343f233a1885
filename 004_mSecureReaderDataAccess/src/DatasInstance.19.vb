Option Compare Text

Imports veldeDor.Library.mAppSettings
Imports veldeDor.Library.mExtenders

Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.IO

Partial Public Class DatasInstance
#Region "Events"
#End Region


#Region "Public Funktions"

	''' <summary>
	''' Unpacks a zipped SRD, reads its BSON content into a JObject, and makes sure a metadata copy
	''' (the SRD with its encrypted document bodies removed) exists beside it. The metadata path is
	''' either the caller's absolute path or a path resolved under the central or local document
	''' folder. Other methods in the class check stored SRDs: they read those metadata files back as
	''' product items, decrypt the embedded documents, and verify their checksums. A second group
	''' reads the installed version from an XML file and caches it, compares it with the version the
	''' service reports, and re-checks on timers.
	''' </summary>
	Public Function ExtractSrd(ByVal zippedSrd As Byte(), ByVal saveMetaData As Boolean, ByRef returnPathAndFilename As String, Optional ByVal dataWasLocallyLoaded As Boolean = False, Optional ByRef returnSrdJson As JObject = Nothing, Optional ByRef returnSrdJsonMeta As JObject = Nothing, Optional ByRef returnMetaDataFile As FileInfo = Nothing) As Boolean

		Dim tmpSrdBytes As Byte()
		Dim tmpSrd As List(Of KeyValuePair(Of String, Byte()))

		Dim tmpPathFileName As String = ""
		Dim tmpPathFileNameMeta As String = ""

		Dim msDocData As MemoryStream

		Dim jSerializer As JsonSerializer

		Dim tmpSearchPath_Local As String = ""
		Dim tmpSearchPath_Central As String = ""
		Dim tmpSearchPath_Absolute As String = ""
		Dim tmpSearchFile As String = ""

		Dim tmpPathFromDocument As Boolean = False

		Try
			tmpSrdBytes = zippedSrd

			' Only the first extracted entry is used; its key becomes the working file name. A
			' null or empty result makes the method return False.
			tmpSrd = veldeDor.Library.mZIP.ZIP.Extract(tmpSrdBytes, tmpPathFileName)

			If IsNothing(tmpSrd) = False AndAlso tmpSrd.IsEmpty = False Then
				'hier haben wir nun das SRD im Memory liegen
				tmpSrdBytes = tmpSrd.Item(0).Value
				tmpPathFileName = tmpSrd.Item(0).Key

				'das Dokument selbst 
				msDocData = tmpSrdBytes.ToMemoryStream

				returnSrdJson = Nothing
				Using bReader = New Newtonsoft.Json.Bson.BsonReader(msDocData)
					' The reader and the serializer both get the German culture, so
					' culture-dependent values are read the same way on every machine.
					bReader.Culture = Globalization.CultureInfo.GetCultureInfo("de")

					jSerializer = New JsonSerializer()
					jSerializer.Culture = Globalization.CultureInfo.GetCultureInfo("de")
					returnSrdJson = jSerializer.Deserialize(bReader)
				End Using


				If Len(returnPathAndFilename) = 0 Then
					' When the caller gives no path, it is built from the first Document's
					' Orig_Dateipfad and Orig_Dateiname, with doubled backslashes reduced to
					' single ones.
					returnPathAndFilename = ConcatPath(returnSrdJson("Document").Item(0).Value(Of String)("Orig_Dateipfad").Replace("\\", "\"), returnSrdJson("Document").Item(0).Value(Of String)("Orig_Dateiname").Replace("\\", "\"))
					tmpPathFromDocument = True
				End If

				' The match ignores case. For example "x\a.V2.srd" becomes "x\a.meta.V2.srd". If
				' the suffix is absent, the metadata path stays equal to the document path.
				tmpPathFileNameMeta = Replace(returnPathAndFilename, ".V2.srd", ".meta.V2.srd", 1, -1, CompareMethod.Text)


				tmpSearchPath_Local = ""
				tmpSearchPath_Central = ""
				tmpSearchPath_Absolute = ""
				tmpSearchFile = ""
				' A path counts as absolute if its second character is a colon (a drive path such
				' as "C:\…") or if it starts with a UNC "\\". A path taken from the document is
				' always treated as relative, so it cannot point anywhere it likes.
				If Not tmpPathFromDocument AndAlso Not String.IsNullOrEmpty(tmpPathFileNameMeta) AndAlso (tmpPathFileNameMeta.Substring(1, 1).Equals(":") OrElse tmpPathFileNameMeta.Replace("/", "\").StartsWith("\\")) Then
					'IST ein ABSOLUTER Pfad also extrahieren und aufhören
					tmpSearchPath_Absolute = tmpPathFileNameMeta
				Else
					'Is RELATIVE PATH
					tmpSearchPath_Local = ConcatPath(Me.PathDocumentsLocal, tmpPathFileNameMeta)
					tmpSearchPath_Central = ConcatPath(Me.PathDocumentsCentral, tmpPathFileNameMeta)

					' A document-supplied path must resolve inside both the local and the central
					' folder. For example, a name such as "..\..\x.meta.V2.srd" that leaves either
					' folder makes the whole extraction fail.
					If tmpPathFromDocument AndAlso (Not IsInsideFolder(Me.PathDocumentsLocal, tmpSearchPath_Local) OrElse Not IsInsideFolder(Me.PathDocumentsCentral, tmpSearchPath_Central)) Then
						Return False
					End If

					' The central folder is preferred when it is configured. Otherwise the local
					' folder is the primary target.
					If Me.PathDocumentsCentralConfigured = True Then
						tmpSearchPath_Absolute = tmpSearchPath_Central
					Else
						tmpSearchPath_Absolute = tmpSearchPath_Local
					End If

				End If

				' The metadata is written only for freshly received data whose target file does
				' not exist yet. SaveMetaDataSrd always returns a FileInfo for the path, even
				' after a failed write, so success is judged by Exists.
				If dataWasLocallyLoaded = False AndAlso File.Exists(tmpSearchPath_Absolute) = False Then
					returnMetaDataFile = SaveMetaDataSrd(tmpSearchPath_Absolute, returnSrdJson, returnSrdJsonMeta)

					If IsNothing(returnMetaDataFile) OrElse returnMetaDataFile.Exists = False Then
						If Me.PathDocumentsCentralConfigured = True Then
							' The fallback to the local folder is tried only when the failed
							' target was the central one.
							tmpSearchPath_Absolute = ConcatPath(Me.PathDocumentsLocal, tmpPathFileNameMeta)
							returnMetaDataFile = SaveMetaDataSrd(tmpSearchPath_Absolute, returnSrdJson, returnSrdJsonMeta)
						End If
					End If
				End If

				If Not IsNothing(returnSrdJson) Then
					' In addition, the metadata is mirrored into whichever configured folder still
					' lacks it. These results are ignored, so a failed write here does not change
					' the return value.
					If Me.PathDocumentsLocalConfigured = True AndAlso Not String.IsNullOrEmpty(tmpSearchPath_Local) AndAlso Not File.Exists(tmpSearchPath_Local) Then
						'Write Metafile in local - kann scheitern/spielt aber auch keine Rolle
						SaveMetaDataSrd(tmpSearchPath_Local, returnSrdJson)
					End If
					If Me.PathDocumentsCentralConfigured = True AndAlso Not String.IsNullOrEmpty(tmpSearchPath_Central) AndAlso Not File.Exists(tmpSearchPath_Central) Then
						'Write Metafile in central - kann scheitern/spielt aber auch keine Rolle
						SaveMetaDataSrd(tmpSearchPath_Central, returnSrdJson)
					End If
				End If

				Return True
			End If
			Return False

		Catch ex As Exception
			' Any exception, including a missing Document or Orig_ field, gives False rather than
			' an error to the caller.
			Return False
		End Try

	End Function

	''' <summary>
	''' Writes the SRD as indented JSON with every Document's Orig_Dokument_Crypted set to null,
	''' creating the directory first. When srdJson is Nothing, nothing is written. Errors only go to
	''' the debug output. The result is a new FileInfo for the path either way.
	''' </summary>
	Public Function SaveMetaDataSrd(ByVal filenameAndPath As String, Optional ByVal srdJson As JObject = Nothing, Optional ByRef returnSrdJsonMeta As JObject = Nothing) As FileInfo

		Dim fi As FileInfo

		Dim osrdJson As JObject
		Dim jSerializer As JsonSerializer

		Try
			'ist ein EXISTS check
			If IsNothing(srdJson) = False Then
				fi = New FileInfo(filenameAndPath)
				If fi.Directory.Exists = False Then
					fi.Directory.Create()
				End If

				'bei Bedarf meta daten speichern
				srdJson = srdJson.DeepClone ' the caller's SRD keeps its document data
				For Each Json In srdJson("Document")
					Json("Orig_Dokument_Crypted") = Nothing
				Next

				Using fStream = File.Open(filenameAndPath, FileMode.OpenOrCreate)
					Using sWriter = New StreamWriter(fStream)
						Using jWriter = New JsonTextWriter(sWriter)
							jWriter.Formatting = Newtonsoft.Json.Formatting.Indented
							jSerializer = New JsonSerializer()
							jSerializer.Serialize(jWriter, srdJson)
						End Using
					End Using
				End Using

				' The written content is parsed again from srdJson.Export() and handed back
				' through returnSrdJsonMeta.
				osrdJson = JObject.Parse(srdJson.Export())
				returnSrdJsonMeta = osrdJson
			End If

		Catch ex As Exception
			DebugMessage(ex.Message, SwitchName)
		End Try

		Return New FileInfo(filenameAndPath)

	End Function

	''' <summary>
	''' Reads a metadata file as ISO-8859-1 text and parses it as JSON. It then builds a product
	''' item from it, marked as coming from an SRD or meta file. It returns Nothing for a null or
	''' missing file and for any read or parse error.
	''' </summary>
	Public Function GetMetaDataSrd(ByVal file As FileInfo) As Items.LicenseItemProdukt

		Try
			If IsNothing(file) Then
				Return Nothing
			End If

			If file.Exists Then

				'Check ob eine meta.srd vorliegt
				Dim oSrdZipped As JToken = JObject.Parse(ExtendFilesystem.ToText(file, ExtendStrings.ToEncoding("ISO-8859-1")))
				GetMetaDataSrd = New Items.LicenseItemProdukt(oSrdZipped, SwitchName, Items.LicenseItemProdukt.eSourceType.FromSrdOrMeta)

			Else
				Return Nothing
			End If

		Catch ex As Exception
			DebugMessage(ex.Message, SwitchName)
			Return Nothing
		End Try

	End Function

	''' <summary>
	''' Base64-decodes and DES-decrypts each Document's Orig_Dokument_Crypted into returnDocData, so
	''' with several documents the last one decrypted is what remains. It returns False and fills
	''' returnInfo with a localised message when a body is empty or fails to decrypt.
	''' </summary>
	Public Function ExctractSrdContent(ByVal srdJson As JObject, ByRef returnDocData As Byte(), Optional ByVal returnProductId As String = "", Optional ByRef returnInfo As String = "") As Boolean

		Dim tmpOK As Boolean = True
		Dim tmpMsg As String = String.Empty

		Dim encryptedDocBase64 As String = String.Empty

		If Len(returnProductId) = 0 Then
			' returnProductId is passed ByVal, so this default from Produkt[0].ID is used only in
			' the error messages and never reaches the caller.
			returnProductId = srdJson("Produkt")(0)("ID").Value(Of String)
		End If

		'das Dokument selbst 
		For Each SrdItemDoc As JToken In srdJson("Document")
			encryptedDocBase64 = SrdItemDoc("Orig_Dokument_Crypted").TryGetValue("")
			If Len(encryptedDocBase64) > 0 Then

				'convert from base64 string to bytes
				returnDocData = Convert.FromBase64String(encryptedDocBase64)
				'entschlüsseln
				'	SRD_KEY und IV stehen nicht mehr im Code
				Dim tmpInstance As DatasInstance = Datas.Instances(SwitchName)
				' Key and IV come from the instance registered under SwitchName. Each is decrypted
				' with the application crypto password if needed and then fixed to exactly 8
				' characters with a fill character, the length DES needs. Decryption errors arrive
				' in tmpMsg.
				returnDocData = returnDocData.DecryptDesToByte(tmpInstance.SRD_KEY.DecryptItWhenNeeded(veldeDor.Library.mAppSettings.Constant.CryptoPassword).FixStringLength(8, "ç", True), tmpInstance.SRD_IV.DecryptItWhenNeeded(veldeDor.Library.mAppSettings.Constant.CryptoPassword).FixStringLength(8, "ç", True), "ASCII", tmpMsg)
				tmpInstance = Nothing

				If IsNothing(returnDocData) OrElse returnDocData.Length = 0 Then
					returnInfo = mSecureReaderDataAccess.DataClasses.LabelTools.Text("mSecureReader.Document.open.download.fail.decrypt", "Dokument '$[Id]' konnte nicht entschlüsselt werden: $[ERROR]" & vbCrLf & vbCrLf & "Bitte setzen Sie sich mit uns in Verbindung.", 0, SwitchName)
					returnInfo = Replace(returnInfo, "$[Id]", returnProductId, 1, -1, CompareMethod.Text)
					returnInfo = Replace(returnInfo, "$[ERROR]", tmpMsg, 1, -1, CompareMethod.Text)

					tmpOK = False
					Exit For
				End If
			Else
				'Error => Document ist falsch
				returnInfo = mSecureReaderDataAccess.DataClasses.LabelTools.Text("mSecureReader.Document.open.download.fail.decrypt.NULL", "Dokument '$[Id]' konnte nicht entschlüsselt werden: $[ERROR]" & vbCrLf & vbCrLf & "Bitte setzen Sie sich mit uns in Verbindung.", 0, SwitchName)
				returnInfo = Replace(returnInfo, "$[Id]", returnProductId, 1, -1, CompareMethod.Text)
				returnInfo = Replace(returnInfo, "$[ERROR]", "Document-Data is NULL!", 1, -1, CompareMethod.Text)

				' Unlike the decrypt failure above, an empty body does not leave the loop, so
				' later documents are still decrypted and returnInfo may be overwritten by a later
				' failure.
				tmpOK = False
			End If
		Next

		Return tmpOK

	End Function

	''' <summary>
	''' Recomputes the V2 checksum and compares it with each Document's PruefsummeV2, stopping at
	''' the first mismatch. Any exception while checking, such as a product ID shorter than 8
	''' characters, also makes the result False.
	''' </summary>
	Public Function ValidateChecksumSrd(ByVal srdJson As JObject, ByVal docData As Byte(), Optional ByVal returnProductId As String = "", Optional ByRef returnInfo As String = "") As Boolean

		Dim tmpOK As Boolean = True
		Dim tmpMsg As String = String.Empty

		Dim checkSum_V2 As String = String.Empty

		Dim intCount As Integer = -1
		Dim intCount_Documents As Integer = srdJson("Document").GetListOfStrings("ID", "").Count

		If Len(returnProductId) = 0 Then
			returnProductId = srdJson("Produkt")(0)("ID").Value(Of String)
		End If

		For Each SrdItemDoc As JToken In srdJson("Document")
			intCount = intCount + 1

			Try
				' The expected value is: the first 8 characters of the product ID, then (document
				' count − 15), then SwitchNameFromLicense, then (1700 + document count), then the
				' MD5 of docData. For example, with one document and ID "ABCDEFGH12" the prefix is
				' "ABCDEFGH-14" + switch name + "1701".
				Dim tmpString As String = srdJson("Produkt")(0)("ID").TryGetValue("").Substring(0, 8) & (-15 + intCount_Documents) & Me.SwitchNameFromLicense & (1700 + intCount_Documents)
				checkSum_V2 = tmpString & docData.MD5(tmpMsg)

				If SrdItemDoc("PruefsummeV2").TryGetValue("").Equals(checkSum_V2) = False Then
					'Error => Document ist falsch
					returnInfo = mSecureReaderDataAccess.DataClasses.LabelTools.Text("mSecureReader.Document.open.download.fail.checksum", "Dokument '$[Id]' konnte nicht geöffnet werden: $[ERROR]" & vbCrLf & vbCrLf & "Bitte setzen Sie sich mit uns in Verbindung.", 0, SwitchName)
					returnInfo = Replace(returnInfo, "$[Id]", returnProductId, 1, -1, CompareMethod.Text)
					returnInfo = Replace(returnInfo, "$[ERROR]", "Checksum is invalid!", 1, -1, CompareMethod.Text)

					tmpOK = False
					Exit For
				End If
			Catch ex As Exception
				DebugMessage(ex.Message, SwitchName)
				tmpOK = False ' a checksum that could not be checked does not pass
			End Try
		Next

		Return tmpOK

	End Function

#End Region


	''' <summary>
	''' Loads the local version info once and caches it in _version. It tries
	''' ApplicationPath\SwitchName\Version\Current_Version_Info.xml first and falls back to the
	''' generic file under ApplicationPath. If neither file exists, it returns an empty info without
	''' caching it, so the next call tries again.
	''' </summary>
	Public Function Version() As srStammdaten.clsEnumeratorsstructReaderInfo

		Dim tmpFilename As FileInfo
		Dim tmpDataSet As DataSet

		If IsNothing(_version) Then
			tmpFilename = New FileInfo(ConcatPath(ConcatPath(veldeDor.Library.mAppSettings.Paths.ApplicationPath, Me.SwitchName), "Version\Current_Version_Info.xml"))
			If tmpFilename.Exists = False Then
				'nehme die Version NO-USER != generic
				tmpFilename = New FileInfo(ConcatPath(veldeDor.Library.mAppSettings.Paths.ApplicationPath, "Version\Current_Version_Info.xml"))
			End If

			If tmpFilename.Exists Then
				tmpDataSet = New DataSet
				tmpDataSet.ReadXml(tmpFilename.FullName)

				_version = New srStammdaten.clsEnumeratorsstructReaderInfo
				With _version
					._Brand = tmpDataSet.Tables("Info").Rows(0).ItemData("BRAND", Me.SwitchName)
					._Description_D = tmpDataSet.Tables("Info").Rows(0).ItemData("Description_D", "")
					._Description_E = tmpDataSet.Tables("Info").Rows(0).ItemData("Description_E", "")
					._Description_F = tmpDataSet.Tables("Info").Rows(0).ItemData("Description_F", "")
					._Description_I = tmpDataSet.Tables("Info").Rows(0).ItemData("Description_I", "")
					._OSType = srStammdaten.clsEnumeratorseReaderOSType.Windows
					._Url = tmpDataSet.Tables("Info").Rows(0).ItemData("URl", "")
					._Version = New System.Version(tmpDataSet.Tables("Version").Rows(0).ItemData("Major", 0), tmpDataSet.Tables("Version").Rows(0).ItemData("Minor", 0), tmpDataSet.Tables("Version").Rows(0).ItemData("Release", 0), tmpDataSet.Tables("Version").Rows(0).ItemData("Build", 0))
				End With

				' This runs after _version is assigned, so VersionString's call back into
				' Version() finds the cache and does not recurse.
				SetReplacesItem("$[Version.online]", Me.VersionString)
			Else
				Return New srStammdaten.clsEnumeratorsstructReaderInfo
			End If
		End If

		Return _version

	End Function

	Public Function VersionString() As String
		Try
			With Me.Version()._Version
				Return $"{ .Major}.{ .Minor}.{ .Build}.{ .Revision}"
			End With
		Catch
			' An empty info has no _Version. The resulting exception is caught here and turned
			' into an empty string.
			Return String.Empty
		End Try
	End Function

	Public Function VersionHistory() As String

		Dim tmpVersion As srStammdaten.clsEnumeratorsstructReaderInfo
		Dim tmpMessage As String = String.Empty

		Try
			tmpVersion = Me.Version()
			Select Case LanguageTools.CurrentLanguageCode.ToUpper
				Case "F"
					tmpMessage = tmpVersion._Description_F
				Case "I"
					tmpMessage = tmpVersion._Description_I
				Case "E"
					tmpMessage = tmpVersion._Description_E
				Case Else
					tmpMessage = tmpVersion._Description_D
			End Select

			If Len(tmpMessage) = 0 Then
				tmpMessage = tmpVersion._Description_D
			End If

			tmpVersion = Nothing

			Return tmpMessage
		Catch
			Return String.Empty
		End Try

	End Function

	''' <summary>
	''' Asks the service registered for this SwitchName on every call. On any error it returns an
	''' empty info rather than Nothing.
	''' </summary>
	Public Function VersionOnline() As srStammdaten.clsEnumeratorsstructReaderInfo

		Dim tmpStr As String

		Try
			Dim tmpService As ServiceInstance = Services.Instances(Me.SwitchName)
			tmpStr = ""
			Return tmpService.GetVersionInfoSecureReader(tmpStr)

		Catch
			Return New srStammdaten.clsEnumeratorsstructReaderInfo
		End Try

	End Function

	Public Function VersionOnlineString() As String
		Try

			If Not IsNothing(Me.VersionOnline) Then
				With Me.VersionOnline._Version
					Return $"{ .Major}.{ .Minor}.{ .Build}.{ .Revision}"
				End With
			Else
				Return String.Empty
			End If
		Catch
			Return String.Empty
		End Try
	End Function

	Private WithEvents timerUpdateCheck As Timers.Timer
	Private WithEvents timerUpdateCheckShort As Timers.Timer
	''' <summary>
	''' The daily timer and the five-minute retry timer share this handler, so both run HasUpdate
	''' with the default notify behaviour.
	''' </summary>
	Private Sub timerUpdateCheck_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles timerUpdateCheck.Elapsed, timerUpdateCheckShort.Elapsed
		Me.HasUpdate()
	End Sub
	''' <summary>
	''' Returns True only when the local version sorts below the online one. It raises
	''' HasUpdateInfoCalled depending on notify: True always raises it, UseDefault consults the
	''' AppUpdate Messages setting, and False only logs.
	''' </summary>
	Public Function HasUpdate(Optional ByVal notify As TriState = TriState.UseDefault) As Boolean

		Dim tmpResult As Boolean = False
		Dim tmpLocalVersion As srStammdaten.clsEnumeratorsstructReaderInfo, tmpOnlineVersion As srStammdaten.clsEnumeratorsstructReaderInfo

		If AppUpdateMessages = False Then
			DebugMessage("Update-Check is disabled by 'disableUpdateMessage.option'!", Me.SwitchName)
			' When the check is disabled, the method returns before any timer is created, so no
			' periodic checks start.
			Return False
		End If

		tmpLocalVersion = Version()
		tmpOnlineVersion = Me.VersionOnline
		If Not IsNothing(tmpLocalVersion) AndAlso Not IsNothing(tmpLocalVersion._Version) Then
			DebugMessage("local Version = " & Me.VersionString, Me.SwitchName)
		Else
			DebugMessage("local Version = not available", Me.SwitchName)
		End If
		If Not IsNothing(tmpOnlineVersion) AndAlso Not IsNothing(tmpOnlineVersion._Version) Then
			DebugMessage("online Version = " & Me.VersionOnlineString, Me.SwitchName)
		Else
			DebugMessage("online Version = not available", Me.SwitchName)
		End If

		If IsNothing(timerUpdateCheck) Then
			' The 24-hour auto-reset timer is created once, on the first enabled call, and then
			' keeps repeating the check.
			timerUpdateCheck = New Timers.Timer(New TimeSpan(24, 0, 0).TotalMilliseconds)
			timerUpdateCheck.AutoReset = True
			timerUpdateCheck.Enabled = True
			timerUpdateCheck.Start()
		End If

		If Not IsNothing(tmpLocalVersion) AndAlso Not IsNothing(tmpOnlineVersion) Then
			Try
				tmpResult = tmpLocalVersion._Version.CompareTo(tmpOnlineVersion._Version) < 0

			Catch ex As Exception
				AddProtocolAsync(srStammdaten.clsEnumeratorseProtocol_Type.Err, "HasUpdate()", "could compare Versions", ex.Message, "", IsNothing(tmpLocalVersion).ToString, IsNothing(tmpOnlineVersion).ToString)
				tmpResult = False

			End Try
		Else
			If IsNothing(timerUpdateCheckShort) Then
				' If either version object is missing, a one-shot five-minute timer retries. It is
				' created once and restarted on each such failure.
				timerUpdateCheckShort = New Timers.Timer(New TimeSpan(0, 5, 0).TotalMilliseconds)
				timerUpdateCheckShort.AutoReset = False
			End If
			timerUpdateCheckShort.Enabled = True
			timerUpdateCheckShort.Start()

			tmpResult = False
		End If

		If tmpResult = True Then
			If notify = TriState.True OrElse (notify = TriState.UseDefault AndAlso AppSettings.SettingValue("mSecureReader.Config.Options.AppUpdate Messages", True, "", "Defines if Application-Updates will be notified at StartUp or not.", "App", True, Me.SwitchName)) Then
				RaiseEvent HasUpdateInfoCalled()
			Else
				AddProtocolAsync(srStammdaten.clsEnumeratorseProtocol_Type.Info, "HasUpdate()", "Update-Check disabled by Settings or Argument", "", "", AppSettings.ExistsKey(AppSettings.eSettingsType._default, "mSecureReader.Config.Options.AppUpdate Messages").ToString, AppSettings.ExistsKey(AppSettings.eSettingsType.priority, "mSecureReader.Config.Options.AppUpdate Messages").ToString, AppSettings.ExistsKey(AppSettings.eSettingsType.appglobal, "mSecureReader.Config.Options.AppUpdate Messages").ToString, "Argument (notify) = " & notify.ToString)
			End If
		End If

		Return tmpResult

	End Function

End Class
