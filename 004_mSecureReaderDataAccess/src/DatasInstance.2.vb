' Resolves the per-switch storage folders for base data and local documents, replacing the
' "$[Switch_Name]" placeholder with SwitchName, expanding environment variables and mapping the
' "<default>" marker to a folder under the user path. Each getter loads its raw value from
' PathSettings once, caches it in a backing field, creates the directory and checks that it can be
' written by saving check.txt there. If that fails, the getter falls back to a folder under
' UserPath and SwitchName and writes a protocol entry. Setters normalise the input, store
' "<default>" when it matches the default, persist the value to PathSettings and AppSettings, log
' the change and save all settings. Option Compare Text makes plain "=" string comparisons in this
' file case-insensitive.
Option Compare Text

Imports veldeDor.Library
Imports veldeDor.Library.mExtenders
Imports veldeDor.Library.mAppSettings

Partial Public Class DatasInstance

	Public Event LoadDocumentStatusChanged As LoadDocumentStatusChangedEventHandler
	Public Event LocalFileStateChanged As LocalFileStateChangedEventHandler
	Public Event ConfigurationRead As ConfigurationReadEventHandler
	Public Event DocumentsInfosCompareProgressChanged As DocumentsInfosCompareProgressChangedEventHandler
	Public Event DocumentsSynchProgressChanged As DocumentsSynchProgressChangedEventHandler
	Public Event CheckEmailExistsResult As CheckEmailExistsResultEventHandler
	Public Event LabelTextExcelDownloadUploadStatusChanged As LabelTextExcelDownloadUploadStatusChangedEventHandler

	Public ReadOnly Property SwitchName As String
		Get
			Return _switchName
		End Get
	End Property
	Public ReadOnly Property SwitchNameFromLicense As String
		Get
			Return _SwitchNameFromLicense
		End Get
	End Property

	Public ReadOnly Property InstanceId As String
		Get
			' Len of Nothing is 0, so the first read creates a GUID and every later read of this
			' object returns the same value.
			If Len(_InstanceId) = 0 Then
				_InstanceId = Guid.NewGuid().ToString
			End If
			Return _InstanceId
		End Get
	End Property

	Public ReadOnly Property Instance As mSecureReaderDataAccess.Instance
		Get
			' The instance is looked up again on every access and can be Nothing, which is why the
			' properties below check it before use.
			Return AppCore.Instance(SwitchName)
		End Get
	End Property

	Public ReadOnly Property InstanceTitle As String
		Get
			If Not IsNothing(Instance) Then
				Return Instance.Title
			Else
				Return String.Empty
			End If
		End Get
	End Property

	Public Property InstanceUrl As String
		Get
			If Not IsNothing(Instance) Then
				Return Instance.Url
			Else
				Return String.Empty
			End If
		End Get
		Set(value As String)
			If Not IsNothing(Instance) Then
				Instance.Url = value
			End If
		End Set
	End Property

	Public ReadOnly Property PathBaseDataDefault As String
		Get
			' Gives the user path joined with the switch name, always ending in a backslash. The
			' setters compare against this value to decide when to store "<default>".
			Dim result As String = Replace(ConcatPath(mAppSettings.Paths.UserPath(), "$[Switch_Name]"), "$[Switch_Name]", SwitchName)
			If Not result.EndsWith("\") Then
				result &= "\"
			End If
			Return result
		End Get
	End Property

	Public Property PathBaseData As String
		Get
			' Only the first read, or a read after the cache was emptied, loads from PathSettings.
			' Later reads reuse the cached value, including any fallback written below.
			If Len(_pathBaseData) = 0 Then
				_pathBaseData = PathSettings.BaseDataPath
				_pathBaseData = Replace(_pathBaseData, "$[Switch_Name]", SwitchName)
			End If
			Try
				' Here the cache is overwritten with the concrete default path, so "<default>"
				' does not survive a successful read.
				If _pathBaseData.Equals("<default>", StringComparison.OrdinalIgnoreCase) Then
					_pathBaseData = PathBaseDataDefault
				End If
				If _pathBaseData.Contains("%") Then
					_pathBaseData = Environment.ExpandEnvironmentVariables(_pathBaseData)
				End If
				Dim dirTest As New IO.DirectoryInfo(_pathBaseData)
				If Not dirTest.Exists Then
					dirTest.Create()
				End If
				Try
					' Writes the current time to check.txt on every read, so each read of this
					' property touches the disk.
					Dim checkFile As IO.FileInfo = SaveToFile(Date.Now.ToString, ConcatPath(dirTest.FullName, "check.txt"), False, ToEncoding("ISO-8859-1"))
					If IsNothing(checkFile) OrElse Not checkFile.Exists Then
						Throw New AccessViolationException("Could not write Check-File '" & ConcatPath(dirTest.FullName, "check.txt") & "'.")
					End If
				Catch ex As Exception
					' A path that exists but cannot be written is replaced by UserPath joined with
					' SwitchName, with no trailing backslash. The fallback itself is not tested
					' again.
					AddProtocolAsync(srStammdaten.clsEnumeratorseProtocol_Type.Err, "DatasInstance.PathBaseData()", "Path is not writeable. Reset to Default.", ex.Message, "", _pathBaseData, ConcatPath(mAppSettings.Paths.UserPath(), SwitchName), "", "", "", "", "", "", "", "")
					_pathBaseData = ConcatPath(mAppSettings.Paths.UserPath(), SwitchName)
				End Try

			Catch ex As Exception
				' Limits this error entry to one every 180 seconds, because the getter can be read
				' often while the path stays invalid. The cache is still reset on every failure.
				If DateTime.Now.Subtract(_pathBaseDataLastProtocolAdded).TotalSeconds > 180 Then
					_pathBaseDataLastProtocolAdded = DateTime.Now
					AddProtocolAsync(srStammdaten.clsEnumeratorseProtocol_Type.Err, "DatasInstance.PathBaseData()", "Path is invalid. Reset to Default.", ex.Message, "", _pathBaseData, ConcatPath(mAppSettings.Paths.UserPath(), SwitchName), "", "", "", "", "", "", "", "")
				End If
				_pathBaseData = ConcatPath(mAppSettings.Paths.UserPath(), SwitchName)
			End Try
			' Expands variables again, so a value that skipped the Try block is still resolved.
			If _pathBaseData.Contains("%") Then
				_pathBaseData = Environment.ExpandEnvironmentVariables(_pathBaseData)
			End If
			If _pathBaseData.Equals("<default>", StringComparison.OrdinalIgnoreCase) Then
				Return PathBaseDataDefault
			Else
				Return _pathBaseData
			End If
		End Get
		Set(value As String)
			' Nothing becomes empty, slashes become backslashes and a trailing backslash is added.
			' An empty value or the default path, compared case-insensitively, is stored as
			' "<default>" so that it follows SwitchName later.
			If IsNothing(value) Then value = String.Empty
			If Len(value) > 0 Then
				value = Replace(value, "/", "\")
			End If
			If Len(value) > 0 AndAlso Not value.EndsWith("\") Then
				value &= "\"
			End If
			If value.Equals(PathBaseDataDefault, StringComparison.InvariantCultureIgnoreCase) OrElse
				Len(value) = 0 Then
				value = "<default>"
			End If
			' Keeps the previous value only for the protocol entry below.
			Dim dummy As String = _pathBaseData
			_pathBaseData = value
			PathSettings.BaseDataPath = value

			' Persists the value under a key scoped to SwitchName. The second argument is the
			' fallback used when the key is missing.
			AppSettings.SettingValue("mSecureReader.Paths.BaseData", ConcatPath(mAppSettings.Paths.UserPath(), SwitchName), "", "local BaseData-Path", "Paths", False, SwitchName) = value
			Try
				' The change is logged through the instance returned for an empty key. Any
				' exception is swallowed so that saving the settings still happens.
				Dim currentInstance As DatasInstance = Datas.Instances("")
				currentInstance.AddProtocolAsync(srStammdaten.clsEnumeratorseProtocol_Type.Info, "PathBaseData()", "Base Path changed", "", "", currentInstance(False), value, dummy, "", "", "", "", "", "", "")
				currentInstance = Nothing
			Catch

			End Try

			AppCore.SaveAllSettings()
			SavePathSettings()
		End Set
	End Property

	Public ReadOnly Property DocumentsSubDir As String
		Get
			If Len(_documentsSubDir) = 0 Then
				' Read once and cached, with "documents" as the fallback subfolder name.
				_documentsSubDir = AppSettings.SettingValue("mSecureReader.Paths.DocumentsSubDir.Q4/2020", "documents", "", "local BaseData-Path", "Paths", False, SwitchName)
				_documentsSubDir = Replace(_documentsSubDir, "$[Switch_Name]", SwitchName)
			End If
			Return _documentsSubDir
		End Get
	End Property

	Public ReadOnly Property HasPathDocumentsLocal As Boolean
		Get
			' Reading PathDocumentsLocal can create folders and write check.txt, so this check has
			' side effects.
			Return Len(Trim(PathDocumentsLocal)) > 0
		End Get
	End Property

	Public ReadOnly Property PathDocumentsLocalDefault As String
		Get
			' The default local documents folder is the default base-data folder plus
			' DocumentsSubDir.
			Dim result As String = ConcatPath(PathBaseDataDefault, DocumentsSubDir).Replace("/", "\")
			If Not result.EndsWith("\") Then
				result &= "\"
			End If
			Return result
		End Get
	End Property

	Public ReadOnly Property HasPathDocumentsCentral As Boolean
		Get
			Return Len(Trim(PathDocumentsCentral)) > 0
		End Get
	End Property

	Public ReadOnly Property PathDocumentsCentralDefault As String
		Get
			' There is no default central path, so HasPathDocumentsCentral depends only on what
			' PathDocumentsCentral returns.
			Return String.Empty
		End Get
	End Property

	Public Property PathDocumentsLocal As String
		Get
			If Len(_pathDocumentsLocal) = 0 Then
				_pathDocumentsLocal = PathSettings.LocalDocumentsPath
				If IsNothing(_pathDocumentsLocal) Then _pathDocumentsLocal = ""

				If _pathDocumentsLocal.ToLower.Contains("$[Switch_Name]".ToLower) Then
					_pathDocumentsLocal = Replace(_pathDocumentsLocal, "$[Switch_Name]", SwitchName)
				End If

			End If
			Try
				' An empty path means no local documents folder is configured, so nothing is tested.
				If Len(_pathDocumentsLocal) = 0 Then Exit Try
				If _pathDocumentsLocal.Contains("%") Then
					_pathDocumentsLocal = Environment.ExpandEnvironmentVariables(_pathDocumentsLocal)
				End If
				' "<default>" is resolved only to test the folder. The cache keeps the marker, and
				' the return below resolves it again.
				Dim dirTest As New IO.DirectoryInfo(If(_pathDocumentsLocal.Equals("<default>", StringComparison.OrdinalIgnoreCase), PathDocumentsLocalDefault, _pathDocumentsLocal))
				If Not dirTest.Exists Then
					dirTest.Create()
				End If
				Try
					Dim fileCheck As String = ConcatPath(dirTest.FullName, "check.txt")
					' check.txt is written only when it is missing, so once it exists later reads
					' perform no write.
					If Not IO.File.Exists(fileCheck) Then
						Dim checkFile As IO.FileInfo = SaveToFile(Date.Now.ToString, fileCheck, False, ToEncoding("ISO-8859-1"))
						If IsNothing(checkFile) OrElse Not checkFile.Exists Then
							Throw New AccessViolationException("Could not write Check-File '" & ConcatPath(dirTest.FullName, "check.txt") & "'.")
						End If
					End If
				Catch ex As Exception
					AddProtocolAsync(srStammdaten.clsEnumeratorseProtocol_Type.Err, "DatasInstance.PathDocumentsLocal()", "Path is not writeable. Reset to Default.", ex.Message, "", _pathBaseData, ConcatPath(ConcatPath(mAppSettings.Paths.UserPath(), SwitchName), DocumentsSubDir), "", "", "", "", "", "", "", "")
					' The fallback is UserPath, SwitchName and DocumentsSubDir, with no trailing
					' backslash.
					_pathDocumentsLocal = ConcatPath(ConcatPath(mAppSettings.Paths.UserPath(), SwitchName), DocumentsSubDir)
				End Try

			Catch ex As Exception
				If DateTime.Now.Subtract(_pathDocumentsLocalLastProtocolAdded).TotalSeconds > 180 Then
					_pathDocumentsLocalLastProtocolAdded = DateTime.Now
					AddProtocolAsync(srStammdaten.clsEnumeratorseProtocol_Type.Err, "DatasInstance.PathDocumentsLocal()", "Path is invalid. Reset to Default.", ex.Message, "", _pathBaseData, ConcatPath(ConcatPath(mAppSettings.Paths.UserPath(), SwitchName), DocumentsSubDir), "", "", "", "", "", "", "", "")
				End If
				_pathDocumentsLocal = ConcatPath(ConcatPath(mAppSettings.Paths.UserPath(), SwitchName), DocumentsSubDir)
			End Try

			If IsNothing(_pathDocumentsLocal) Then _pathDocumentsLocal = ""

			If _pathDocumentsLocal.Contains("%") Then
				_pathDocumentsLocal = Environment.ExpandEnvironmentVariables(_pathDocumentsLocal)
			End If
			If _pathDocumentsLocal.Equals("<default>", StringComparison.OrdinalIgnoreCase) Then
				Return PathDocumentsLocalDefault
			Else
				Return _pathDocumentsLocal
			End If
		End Get
		Set(value As String)

			If IsNothing(value) Then value = String.Empty
			If Len(value) > 0 Then
				value = Replace(value, "/", "\")
			End If
			' "<default>" gets no trailing backslash. An empty value stays empty, which means no
			' local folder is configured, unlike the base-data setter.
			If Len(value) > 0 AndAlso Not value.EndsWith("\") AndAlso Not value.ToLower.Equals("<default>") Then
				value &= "\"
			End If
			If value.Equals(PathDocumentsLocalDefault, StringComparison.InvariantCultureIgnoreCase) Then
				value = "<default>"
			End If
			Dim dummy As String = _pathDocumentsLocal
			_pathDocumentsLocal = value
			' The cache is always updated, but settings are saved and a change is signalled only
			' when the value differs from PathSettings. Because the comparison ignores case, a
			' change in case alone is not persisted.
			If Not PathSettings.LocalDocumentsPath = value Then
				PathSettings.LocalDocumentsPath = value
				AppSettings.SettingValue("mSecureReader.Paths.Documents.local.Q3/2019", ConcatPath(ConcatPath(mAppSettings.Paths.UserPath(), SwitchName), DocumentsSubDir), "", "local Documents-Path", "Paths", False, SwitchName) = value

				Try
					Dim currentInstance As DatasInstance = Datas.Instances("")
					currentInstance.AddProtocolAsync(srStammdaten.clsEnumeratorseProtocol_Type.Info, "PathDocumentsLocal()", "Local Path changed", "", "", currentInstance(False), value, dummy, "", "", "", "", "", "", "")
					currentInstance = Nothing
				Catch

				End Try

				AppCore.SaveAllSettings()
				SavePathSettings()
				' Tells AppCore that the local path configuration changed, after both settings
				' stores have been saved.
				AppCore.SetPathConfigChanged(Items.LicenseItemProdukt.ePathType.local)
			End If
		End Set
	End Property

	Public ReadOnly Property PathDocumentsLocalConfigured As Boolean
		Get
			' Returns the same result as HasPathDocumentsLocal, including the side effects of the
			' getter.
			If Len(Trim(PathDocumentsLocal)) > 0 Then
				Return True
			Else
				Return False
			End If
		End Get
	End Property

End Class
