' Holds the per-switch instance state: storage paths, the current owner's details, watermark
' settings and the protocol queue. It also loads lookup data, tracks the online state, dispatches
' named user actions and records protocol entries. Init starts the data loads and subscribes to
' login changes, which wipe the owner details when another user logs in. SetOnlineState writes the
' online flag and its message onto the shared Instance object and raises OnlineStatusChanged.
' Because Option Compare Text is set, every = and <> string comparison in this file ignores case.
Option Compare Text

Imports System.IO
Imports System.Threading
Imports System.Collections.Immutable
Imports Newtonsoft.Json.Linq
Imports mSecureReaderDataAccess.srStammdaten
Imports mSecureReaderDataAccess.srContent
Imports mSecureReaderDataAccess.Items
Imports mSecureReaderDataAccess.DataClasses
Imports veldeDor.Library.mExtenders.ExtendStrings
Imports veldeDor.Library.mAppSettings

Partial Public Class DatasInstance

	''' <summary>
	''' Receives the constructor argument and identifies which entry of Services.Instances this
	''' object works with.
	''' </summary>
	Private _switchName As String = String.Empty
	Private _SwitchNameFromLicense As String = String.Empty
	Private _InstanceId As String = String.Empty
	Private _pathBaseData As String = String.Empty
	Private _documentsSubDir As String = String.Empty

	Private _pathDocumentsLocal As String = String.Empty
	Private _pathDocumentsCentral As String = String.Empty

	''' <summary>
	''' Most of these owner fields are reset together by LogInStateChanged when the logged-in user
	''' changes; _OwnerFirma, _OwnerFirma1 and _OwnerFirmaInfo are not reset there.
	''' </summary>
	Private _OwnerID As String = String.Empty
	Private _OwnerFirma As String = String.Empty
	Private _OwnerFirma1 As String = String.Empty
	Private _OwnerAnrede As String = String.Empty
	Private _OwnerName As String = String.Empty
	Private _OwnerVorname As String = String.Empty
	Private _OwnerEmail As String = String.Empty
	Private _OwnerKundennummer As String = String.Empty
	Private _OwnerInfo As String = String.Empty
	Private _OwnerFirmaInfo As String = String.Empty

	''' <summary>
	''' These are public fields, so each instance keeps its own watermark colour, angle and offsets,
	''' and callers may overwrite the defaults.
	''' </summary>
	Public LicenseWatermarkColor As System.Drawing.Color = Color.Gray
	Public LicenseWatermarkAngel As Integer = 270
	Public LicenseWatermarkVOffset As Integer = -30
	Public LicenseWatermarkHOffset As Integer = -300

	Private _ProviderEmail As String = String.Empty
	Private _ShopUrl As String = String.Empty
	''' <summary>
	''' Defaults to the same encoding that the protocol queue declares when it is created new.
	''' </summary>
	Private _SRD_CodePage As String = "ISO-8859-1"
	Private _SRD_KEY As String = String.Empty
	Private _SRD_IV As String = String.Empty

	''' <summary>
	''' Only stores the switch name; Init must be called afterwards to load the lookup data and
	''' attach the login handler.
	''' </summary>
	Public Sub New(switchName As String)
		_switchName = switchName
	End Sub

	''' <summary>
	''' Both branches load countries and salutations and download images and icons. Only languages
	''' and labels differ: online they are loaded fresh, offline the Ensure variants are used
	''' instead.
	''' </summary>
	Public Sub Init()
		Dim checkNow As Boolean = False
		Dim onlineMessage As String = ""
		If AppCore.IsOnline(checkNow, onlineMessage) Then
			LoadLanguageItemsAsync()
			LoadLabelItemsAsync()
			LoadCountryItemsAsync()
			LoadSalutationItemsAsync()
			DownloadImagesAndIcons()
		Else
			EnsureLanguageItemsAsync()
			EnsureLabelItemsAsync()
			LoadCountryItemsAsync()
			LoadSalutationItemsAsync()
			DownloadImagesAndIcons()
		End If
		' The handler is attached after the loads are started, so it listens to the login events
		' of this switch's service instance.
		AddHandler Services.Instances(Me.SwitchName).LogInStateChanged, AddressOf LogInStateChanged
	End Sub

	''' <summary>
	''' Both arguments are ignored; the reset depends only on comparing the service's BenutzerId
	''' with _OwnerID. Under Option Compare Text, "ab12" and "AB12" count as the same user, so no
	''' reset happens.
	''' </summary>
	Private Sub LogInStateChanged(loggedIn As Boolean, changedSwitchName As String)
		If Services.Instances(Me.SwitchName).BenutzerId <> _OwnerID Then
			_OwnerAnrede = String.Empty
			_OwnerBenutzergruppeCodes = Nothing
			_OwnerEmail = String.Empty
			_OwnerID = String.Empty
			_OwnerInfo = String.Empty
			_OwnerKundennummer = String.Empty
			_OwnerName = String.Empty
			_OwnerVorname = String.Empty
		End If
	End Sub

	''' <summary>
	''' While this is False, the next SetOnlineState call always passes its change check. It turns
	''' True only when events are raised, so calls with raiseEvents False leave the way open for the
	''' first event.
	''' </summary>
	Private Property IsOnlineChangedEventRaised As Boolean = False

	Public Sub SetOnlineState(ByVal raiseEvents As Boolean, ByVal isOnline As Boolean, Optional ByVal lastOnlineCheckError As String = "")

		' Returns without doing anything in the designer or when no Instance exists yet.
		If IsInDesignMode() Then Return
		If IsNothing(Me.Instance) Then Return

		' From here on, a failing statement is skipped and execution carries on with the next one.
		On Error Resume Next
		Dim currentInstance As Instance = Me.Instance
		' The block runs on the first event-raising call, and after that whenever the online flag
		' or the stored message differs from the incoming values.
		If Not IsOnlineChangedEventRaised _
				OrElse currentInstance.IsOnline <> isOnline _
				OrElse currentInstance.LastOnlineCheckMessage <> lastOnlineCheckError Then
			' Every processed state change empties the stored client address.
			_ClientTcpIp = String.Empty
			currentInstance.IsOnline = isOnline

			If isOnline Then
				' Uses the localised label when labels are loaded for this switch; otherwise it
				' falls back to the literal text.
				If LabelTools.HasLabels(Me.SwitchName) Then
					currentInstance.LastOnlineCheckMessage = LabelTools.Text("mSecureReader.IsOnline.Status.OK", "verbunden", 0, Me.SwitchName)
				Else
					currentInstance.LastOnlineCheckMessage = "verbunden"
				End If
			Else
				' When offline, the caller's error text is stored as it is, including an empty
				' default.
				currentInstance.LastOnlineCheckMessage = lastOnlineCheckError
			End If

			If raiseEvents Then
				IsOnlineChangedEventRaised = True
				RaiseEvent OnlineStatusChanged(Me.Instance)
			End If

		End If
		currentInstance = Nothing
	End Sub

	''' <summary>
	''' Keyed by upper-case language code; while it is Nothing, OpenHelp skips the download and goes
	''' straight to HelpFile(-1).
	''' </summary>
	Private Property HelpDocumentationUrl() As Dictionary(Of String, String) = Nothing

	Public Sub ExecuteAction(sender As Object, action As String)

		If action.ToLower().StartsWith("http://") OrElse action.ToLower().StartsWith("https://") Then
			Try
				Process.Start(action)
			Catch ex As Exception
				DebugMessage(ex.Message, Me.SwitchName)
			End Try

			Return
		End If

		Select Case action.ToLower()
			Case "OpenHelp".ToLower()
				Dim filename As String = String.Empty
				Try
					If Not IsNothing(HelpDocumentationUrl) _
							AndAlso HelpDocumentationUrl.ContainsKey(LanguageTools.CurrentLanguageCode.ToUpper()) Then
						Dim url As String = HelpDocumentationUrl(LanguageTools.CurrentLanguageCode.ToUpper())
						If Not String.IsNullOrEmpty(url) Then
							' The extension is the last non-empty piece after a split on "."; for
							' "…/manual.pdf." that is "pdf", and the file is saved as
							' App.Help.<CODE>.pdf under the user path, switch name and version
							' folder.
							Dim parts As String() = Split(url, ".")
							Dim fileExtension As String = parts.LastOrDefault(Function(m) m.Length > 0)
							DownloadFile("App.Help." & LanguageTools.CurrentLanguageCode.ToUpper(), url, ConcatPath(ConcatPath(Paths.UserPath(), Me.SwitchName), "files\" & Datas.Instances(CurrentSwitchName).VersionString() & "\App.Help." & LanguageTools.CurrentLanguageCode.ToUpper() & "." & fileExtension), True)
						End If
					End If
					' Runs whether or not a download happened; its full name is kept in filename
					' so the failure message and protocol entry can show it.
					Dim helpFileInfo As FileInfo = HelpFile(-1)
					If Not IsNothing(helpFileInfo) Then filename = helpFileInfo.FullName
					If Not IsNothing(helpFileInfo) AndAlso helpFileInfo.Exists Then
						Process.Start(helpFileInfo.FullName)
					Else
						AddProtocolAsync(clsEnumeratorseProtocol_Type.Err, "Action.OpenHelp", "Hilfedatei nicht geöffnet", "has no valid Help-File", "", fileName)

						MessageBox.Show(
							Replace(
								Replace(
									LabelTools.Text("mSecureReader.Action.OpenHelp.fail",
																	"Die Hilfedatei '$[Filename]' konnte nicht geöffnet werden!" & vbNewLine &
																	vbNewLine &
																	"Fehlermeldung: $[ERROR]",
																	0, ""
																	), "$[Filename]", fileName), "$[ERROR]", "has no valid Help-File"),
							LabelTools.DefaultTextError(0, Me.SwitchName),
							MessageBoxButtons.OK,
							MessageBoxIcon.Error)
					End If

				Catch ex As Exception
					AddProtocolAsync(clsEnumeratorseProtocol_Type.Err, "Action.OpenHelp", "Hilfedatei nicht geöffnet", ex.Message, "", fileName)
					MessageBox.Show(
							Replace(
								Replace(
									LabelTools.Text("mSecureReader.Action.OpenHelp.fail",
																	"Die Hilfedatei '$[Filename]' konnte nicht geöffnet werden!" & vbNewLine &
																	vbNewLine &
																	"Fehlermeldung: $[ERROR]",
																	0, ""
																	), "$[Filename]", fileName), "$[ERROR]", ex.Message),
							LabelTools.DefaultTextError(0, Me.SwitchName),
							MessageBoxButtons.OK,
							MessageBoxIcon.Error)
				End Try


			' The plain shop URL appends the language code unchanged, while the Account variant
			' upper-cases it and then appends "Account".
			Case "StartShop".ToLower()
				Dim url As String = ConcatUrl(Services.Instances(Me.SwitchName).ShopURL(False), LanguageTools.CurrentLanguageCode)
				Try

					Process.Start(url)
				Catch ex As Exception
					AddProtocolAsync(clsEnumeratorseProtocol_Type.Err, "Action.StartShop", "Shop nicht gestartet", ex.Message, "", url)
					MessageBox.Show(
						Replace(
							Replace(
								LabelTools.Text("mSecureReader.Action.ShopStart.fail",
																"Ihr Internet-Browser durfte nicht gestartet werden!" & vbNewLine &
																"Öffnen Sie bitte selber die Webseite $[Url]." &
																vbNewLine &
																vbNewLine &
																"Fehlermeldung: $[ERROR]",
																0, ""
																), "$[URL]", url), "$[ERROR]", ex.Message),
						LabelTools.DefaultTextError(0, Me.SwitchName),
						MessageBoxButtons.OK,
						MessageBoxIcon.Error)
				End Try

			Case "StartShop.Account".ToLower()
				Dim url As String = ConcatUrl(ConcatUrl(Services.Instances(Me.SwitchName).ShopURL(False), LanguageTools.CurrentLanguageCode.ToUpper()), "Account")
				Try

					Process.Start(url)
				Catch ex As Exception
					AddProtocolAsync(clsEnumeratorseProtocol_Type.Err, "Action.StartShop.Account", "Shop nicht gestartet", ex.Message, "", url)
					MessageBox.Show(
						Replace(
							Replace(
								LabelTools.Text("mSecureReader.Action.ShopStart.fail",
																"Ihr Internet-Browser durfte nicht gestartet werden!" & vbNewLine &
																"Öffnen Sie bitte selber die Webseite $[Url]." &
																vbNewLine &
																vbNewLine &
																"Fehlermeldung: $[ERROR]",
																0, ""
																), "$[URL]", url), "$[ERROR]", ex.Message),
						LabelTools.DefaultTextError(0, Me.SwitchName),
						MessageBoxButtons.OK,
						MessageBoxIcon.Error)
				End Try


			Case "ImportLicense".ToLower()
				' Several action names are aliases: ImportLicense and LicenseImport open the same
				' dialog, as do LicenseInfo, LicenseManager and AddLicenseNumber.
				OpenImportLicense(Me.SwitchName, Me(False))


			Case "LicenseUpdate".ToLower(), "LicenseUpdate.sync".ToLower()
				' _LicenseJson is cleared before the event is raised. The action text keeps its
				' original casing, so handlers can tell "LicenseUpdate" from "LicenseUpdate.sync".
				_LicenseJson = Nothing
				RaiseEvent LicenseUpdateCalled(action)

			Case "LicenseInfo".ToLower()
				OpenLicensesManager(Me.SwitchName, Me(False))


			Case "Content".ToLower(), "Info".ToLower()
				OpenContent(Me.SwitchName, Me(False))

			Case "Configuration".ToLower(), "Config".ToLower()
				OpenConfiguration(Me.SwitchName, Me(False), "")

			Case "AccountManager".ToLower(), "Account".ToLower()
				OpenAccountManager(Me.SwitchName, Me(False))

			Case "LicenseImport".ToLower()
				OpenImportLicense(Me.SwitchName, Me(False))

			Case "LicenseManager".ToLower(), "AddLicenseNumber".ToLower()
				OpenLicensesManager(Me.SwitchName, Me(False))
			Case "DeviceIdManager".ToLower()
				OpenDeviceIdManager(Me.SwitchName, Me(False))

			Case "DocumentManager".ToLower()
				AppCore.OpenDocumentsManager(Me.SwitchName, Me(False))

			Case "ImportDocument".ToLower()
				AppCore.OpenImportDocument(Me.SwitchName, Me(False))

			Case Else
				SetStatus(Me.SwitchName, "DatasInstance.ExecuteAction(" & action & ")", "Unknown Action '" & action & "'.", Nothing)


		End Select

	End Sub

	''' <summary>
	''' Checks stop at the first missing file; the result is True only when label, language,
	''' salutation and country files all exist.
	''' </summary>
	Public Function HasAllDataForOffline() As Boolean

		If Not LabelsFileExists() Then Return False
		If Not LanguagesFilesExists() Then Return False
		If Not SalutationsFilesExists() Then Return False
		If Not CountriesFilesExists() Then Return False
		Return True
	End Function

	Private WithEvents ProtocolQueueTimer As System.Timers.Timer = Nothing

	''' <summary>
	''' Loaded lazily from Protocol\Protocol.queue under PathBaseData. A missing or unreadable file
	''' yields a new empty ProtocolQueue document instead of an error, and the loaded document is
	''' reused until the setter replaces it.
	''' </summary>
	Private Property ProtocolQueue As XDocument
		Get
			If IsNothing(_ProtocolQueue) Then
				Dim fiQueue As New FileInfo(ConcatPath(ConcatPath(Me.PathBaseData, "Protocol"), "Protocol.queue"))
				If fiQueue.Exists Then
					Try
						_ProtocolQueue = XDocument.Load(fiQueue.FullName)
					Catch ex As Exception
						_ProtocolQueue = New XDocument(New XDeclaration("1.0", "ISO-8859-1", "yes"), New XElement("ProtocolQueue"))
					End Try

				Else
					_ProtocolQueue = New XDocument(New XDeclaration("1.0", "ISO-8859-1", "yes"), New XElement("ProtocolQueue"))

				End If
			End If
			Return _ProtocolQueue
		End Get
		Set(value As XDocument)
			_ProtocolQueue = value
		End Set
	End Property

	Public AddOrUpdateLabelItemEnabled As Boolean = False

	Private IsLoadingLicense As Boolean = False

	Public LicenseLocked As Boolean = False
	Public LicenseLockMessage As String = ""
	Private _ClientTcpIp As String = String.Empty

	Private IsAddingDeviceId As Boolean = False

	''' <summary>
	''' Starts a new foreground thread for each call and discards AddProtocol's Boolean result; a
	''' still-running write keeps the process alive until it finishes. Entries are always queued
	''' when offline.
	''' </summary>
	Public Sub AddProtocolAsync(type As clsEnumeratorseProtocol_Type, methodname As String, title As String, Optional description As String = "", Optional searchString As String = "", Optional dynData1 As String = "", Optional dynData2 As String = "", Optional dynData3 As String = "", Optional dynData4 As String = "", Optional dynData5 As String = "", Optional dynData6 As String = "", Optional dynData7 As String = "", Optional dynData8 As String = "", Optional dynData9 As String = "", Optional dynData10 As String = "")

		Dim thr As New Thread(
			Sub()
				AddProtocol(type, methodname, title, description, searchString, dynData1, dynData2, dynData3, dynData4, dynData5, dynData6, dynData7, dynData8, dynData9, dynData10, True)
			End Sub)
		thr.Name = "AddProtocol"
		thr.Start()
	End Sub

	''' <summary>
	''' Supplies the remaining context before calling the full overload: Me(True), the service's
	''' device id, the current language id and Now. Now is read on the worker thread, so the
	''' timestamp can be slightly later than the AddProtocolAsync call.
	''' </summary>
	Private Function AddProtocol(
			type As clsEnumeratorseProtocol_Type,
			methodname As String,
			title As String,
			Optional description As String = "",
			Optional searchString As String = "",
			Optional dynData1 As String = "",
			Optional dynData2 As String = "",
			Optional dynData3 As String = "",
			Optional dynData4 As String = "",
			Optional dynData5 As String = "",
			Optional dynData6 As String = "",
			Optional dynData7 As String = "",
			Optional dynData8 As String = "",
			Optional dynData9 As String = "",
			Optional dynData10 As String = "",
			Optional addToQueueIfNotOnline As Boolean = True) As Boolean

		Return AddProtocol(
			type, methodname,
			title,
			description,
			Me(True),
			Services.Instances(Me.SwitchName).DeviceId(False),
			searchString,
			dynData1, dynData2, dynData3, dynData4, dynData5,
			dynData6, dynData7, dynData8, dynData9, dynData10,
			LanguageTools.CurrentLanguageId,
			Now,
			addToQueueIfNotOnline)
	End Function

End Class
