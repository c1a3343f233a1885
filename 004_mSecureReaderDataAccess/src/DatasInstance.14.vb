' Loads the license for the service instance named by SwitchName, either from the cached file
' Data\License.v2.srl or by downloading it from the license web service, then decrypts it,
' validates it and splits its JSON into immutable dictionaries: groups, subgroups, products,
' languages, contracts, clients, device IDs and printer blacklist entries. Progress goes out
' through LoadLicenseStatus and the outcome through LoadLicenseCompleted, and the same userState
' is passed to every event. IsLoadingLicense blocks overlapping unforced calls, and LicenseLoaded
' lets later calls skip the work unless a reload is forced. Control jumps between labels: Md
' downloads, Me1 saves, decrypts and logs in, Me2 checks and parses, and LoadLicenseEnd resets the
' flag and raises the final events. The _alreadyDownloaded flag limits each call to one download.
Imports System.ComponentModel
Imports System.ServiceModel
Imports mSecureReaderDataAccess.DemoData
Imports mSecureReaderDataAccess.Items
Imports mSecureReaderDataAccess.srLizenz
Imports mSecureReaderDataAccess.srStammdaten
Imports mSecureReaderDataAccess.wcfSecureReader
Imports mSecureReaderDataAccess.wcfSecureReader.Services
Imports mSecureReaderDataAccess.wcfSecureReaderLogin
Imports mSecureReaderDataAccess.wcfStammdaten
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports veldeDor.Library.mCrypto
Imports veldeDor.Library.mExtenders


Partial Public Class DatasInstance

#Region "Event Declarations"

#End Region


#Region "ReadOnly Variables"
#End Region

#Region "Variables"
	''' <summary>
	''' forceReloadLicense skips both the local cache read and the LicenseLoaded shortcut.
	''' forceReDownloadLicense has the same effect, because it is folded into forceReloadLicense
	''' once the Try begins.
	''' </summary>
	Public Sub LoadLicense(Optional ByVal userState As Object = Nothing, Optional ByVal forceReloadLicense As Boolean = False, Optional ByVal forceReDownloadLicense As Boolean = False)
		' These early exits leave IsLoadingLicense untouched and raise no completion event.
		If AppCore.IsInDesignMode() OrElse AppCore.IsClosing Then Exit Sub
		' An unforced call made during a running load is dropped. A forced call still proceeds
		' while the other load is running.
		If IsLoadingLicense AndAlso Not forceReloadLicense Then Exit Sub
		RaiseEvent LoadLicenseStatus(DataClasses.LabelTools.Text("mSecureReader.Portfolio.Status.reload License", "aktuelisiere Ihre Lizenz...", , SwitchName), False, userState)

		' V2.00.16820 Statusvariable
		IsLoadingLicense = True

		' Only this value is reported by the final LoadLicenseCompleted. It becomes True only when
		' the license was already loaded or was parsed to the end.
		Dim result As Boolean = False

		' V2.00.16825 Usermanagement ' V2.00.16807 Login
		Services.Instances(SwitchName).ClearUserStates()

		' Every Exit Try and the outer Catch land at LoadLicenseEnd, so the loading flag is always
		' reset once this point is reached.
		Try
			If forceReDownloadLicense Then forceReloadLicense = True

			Dim Instance As ServiceInstance = Services.Instances(SwitchName)

			Dim login As String = Instance.Username
			Dim pwd As String = Instance.Password

			' The credential key is trimmed, so a key of only blanks, such as "  ", counts as
			' absent and the username and password are used instead.
			Dim _credKey As String = String.Empty
			If Not IsNothing(Instance.CredKey) Then _credKey = Instance.CredKey
			_credKey = Trim(_credKey)
			Dim isWithCrecKey As Boolean = Len(_credKey) > 0

			' Without a credential key, both username and password are required. For example,
			' login "abc" with an empty password exits here with result False.
			If Not isWithCrecKey AndAlso (Len(login) = 0 OrElse Len(pwd) = 0) Then
				Exit Try
			End If

			If LicenseLoaded AndAlso forceReloadLicense = False Then
				result = True
				Exit Try
			End If

			Dim _error As String = String.Empty

			' This starts as Fail_NO_User and is passed on to the service call and to
			' LogInByLicenseFile, whose result later drives the Select Case.
			Dim _status As srLizenz.clsEnumeratorseSecureReaderLogInResult = srLizenz.clsEnumeratorseSecureReaderLogInResult.Fail_NO_User
			Dim _status_text As String = String.Empty
			Dim _licenceNumberString As String = String.Empty
			Dim _errorInit As String = String.Empty
			Dim _data As Byte() = Nothing
			Dim isLocalFileFound As Boolean = False

			' This is set before every jump back to Md and after each successful download. That
			' caps a call at one download, so the retries cannot loop.
			Dim _alreadyDownloaded As Boolean = False

			' local file
			RaiseEvent LoadLicenseStatus(DataClasses.LabelTools.Text("mSecureReader.Portfolio.Status.open License.locally", "lade lokale Lizenz...", , SwitchName), False, userState)
			' The cache is read as ISO-8859-1 text and turned back into bytes, the same encoding
			' the save below uses.
			If forceReloadLicense = False Then
				Try
					Dim fi = New IO.FileInfo(ConcatPath(PathBaseData, "Data\License.v2.srl"))
					If fi.Exists Then
						_data = (fi.ToText("ISO-8859-1".ToEncoding)).ToByte("ISO-8859-1")
						isLocalFileFound = Not IsNothing(_data) AndAlso _data.Length > 0
					End If
				Catch ex As Exception
					' A read failure is reported as a failed completion, but the method continues,
					' so a download can still supply the data.
					_error = DataClasses.LabelTools.Text("mSecureReader.Portfolio.Error.open License.locally", "konnte lokale Lizenz nicht laden: $[ERROR]", , SwitchName)
					_error = Replace(_error, "$[ERROR]", ex.Message, , , CompareMethod.Text)
					RaiseEvent LoadLicenseCompleted(False, _error, forceReloadLicense, userState)
				End Try

			End If

			' Jumps straight to decryption with the cached bytes unless auto-update is on and the
			' machine is online. Example: AutoUpdateSrl False with a cached file present uses the
			' cache even when online. Without cached bytes the code falls through to Md.
			If Not (AppCore.AutoUpdateSrl AndAlso AppCore.IsOnline(False, "")) AndAlso Not IsNothing(_data) AndAlso _data.Length > 0 Then GoTo Me1

Md:
			' Md is reached on the first pass, or again from validation when the license should be
			' fetched fresh. When offline, the local file is read instead.
			If AppCore.IsOnline(False, "") Then

				AppCore.SetStatus(SwitchName, "LoadLicense", DataClasses.LabelTools.Text("mSecureReader.Portfolio.Status.open License.online", "lade Lizenz online herunter...", , SwitchName), userState)
				RaiseEvent LoadLicenseStatus(DataClasses.LabelTools.Text("mSecureReader.Portfolio.Status.open License.online", "lade Lizenz online herunter...", , SwitchName), True, userState)

				Try
					' The status, status text, license number and error variables are handed to
					' the service call together with the device ID, so that it can report its
					' outcome through them.
					If Not isWithCrecKey Then
						_data = Instance.wsLizenz.GetLizenzDatei(login, pwd, Instance.DeviceId(False), _status, _status_text, _licenceNumberString, _errorInit)
					Else
						_data = Instance.wsLizenz.GetLizenzDateiByCredKey(_credKey, Instance.DeviceId(False), _status, _status_text, _licenceNumberString, _errorInit)
					End If

					' A service error is reported, yet processing continues with whatever bytes
					' came back. Empty data later ends with result False.
					If Len(_errorInit) > 0 Then
						_error = DataClasses.LabelTools.Text("mSecureReader.Portfolio.Error.open License.online", "konnte ihre Lizenz nicht herunterladen: $[ERROR]", , SwitchName)
						_error = Replace(_error, "$[ERROR]", _errorInit, , , CompareMethod.Text)
						RaiseEvent LoadLicenseCompleted(False, _error, forceReloadLicense, userState)
						RaiseEvent LoadLicenseStatus(_error, False, userState)
					End If
					' Clearing isLocalFileFound makes Me1 write the downloaded bytes over the
					' cached file.
					_LicenseJson = Nothing
					_alreadyDownloaded = True
					isLocalFileFound = False
				Catch ex As Exception
					' An exception while downloading ends the load at once through LoadLicenseEnd,
					' and result stays False.
					_error = DataClasses.LabelTools.Text("mSecureReader.Portfolio.Error.open License.online", "konnte ihre Lizenz nicht herunterladen: $[ERROR]", , SwitchName)
					_error = Replace(_error, "$[ERROR]", ex.Message, , , CompareMethod.Text)
					RaiseEvent LoadLicenseCompleted(False, _error, forceReloadLicense, userState)
					GoTo LoadLicenseEnd
				End Try
			Else
				' This is the offline fallback. It is the only way a forced reload, which skipped
				' the first cache read, gets local data.
				Try
					Dim fi = New IO.FileInfo(ConcatPath(PathBaseData, "Data\License.v2.srl"))
					If fi.Exists Then
						_data = fi.ToText("ISO-8859-1".ToEncoding).ToByte("ISO-8859-1")
						isLocalFileFound = Not IsNothing(_data) AndAlso _data.Length > 0
					End If

				Catch ex As Exception
					_error = DataClasses.LabelTools.Text("mSecureReader.Portfolio.Error.open License.locally", "konnte lokale Lizenz nicht laden: $[ERROR]", , SwitchName)
					_error = Replace(_error, "$[ERROR]", ex.Message, , , CompareMethod.Text)
					RaiseEvent LoadLicenseCompleted(False, _error, forceReloadLicense, userState)
				End Try
			End If

Me1:
			' No bytes from either source means result False without a further error message.
			If Not IsNothing(_data) AndAlso _data.Length > 0 Then

				Try
					' Only bytes that did not come from the cache are saved. A failed save is
					' reported, but decryption still goes ahead.
					If Not isLocalFileFound Then
						_data.ToString("ISO-8859-1").SaveToFile(ConcatPath(PathBaseData, "Data\License.v2.srl"), False, "ISO-8859-1".ToEncoding)
					End If
				Catch ex As Exception
					RaiseEvent LoadLicenseCompleted(False, "Could Not save Licensedata locally: " & ex.Message, forceReloadLicense, userState)
				End Try

				' DecryptLicense yields Nothing on failure. That Nothing leads to the Else branch
				' below, which reports _errorInit.
				_LicenseJson = DecryptLicense(_data, _errorInit, userState)

				If Not IsNothing(_LicenseJson) Then

					' In development builds the decrypted JSON is written to a temp file named
					' after the status text. Failures there go only to the console.
					If AppCore.IsDevelopment Then
						Try
							_LicenseJson.ToString(Formatting.Indented).SaveToFile("c:\temp\" & _status_text & ".V2.SRL.json", False, Nothing)
						Catch ex As Exception
							Console.WriteLine(ex.Message)
						End Try
					End If


					RaiseEvent LoadLicenseStatus(DataClasses.LabelTools.Text("mSecureReader.Portfolio.Status.open License.validate", "überprüfe ihre Lizenz...", , SwitchName), False, userState)
					Dim dsi As ServiceInstance = Services.Instances(SwitchName)

					' AndAlso binds tighter than OrElse, so this reads as credential key OR (login
					' AND password).
					If isWithCrecKey OrElse Len(login) > 0 AndAlso Len(pwd) > 0 Then
						If LogInByLicenseFile(login, pwd, _credKey, _status, _errorInit, userState, True) Then GoTo Me2
						' For each failed status the first failure goes back to Md for a fresh
						' file. Only Fail_NO_User and unknown_Device_ID then raise their own
						' localized message. Any other status ends silently with result False.
						Select Case _status
							Case srLizenz.clsEnumeratorseSecureReaderLogInResult.Fail_NO_User
								If Not _alreadyDownloaded Then
									_alreadyDownloaded = True
									GoTo Md ' datei erneut laden
								End If

								_error = DataClasses.LabelTools.Text("mSecureReader.Portfolio.Error.open License.validate.user", "Die Lizenz ist ungültig. Ihr Benutzername konnte nicht bestätigt werden.", , SwitchName)
								RaiseEvent LoadLicenseCompleted(False, _error, forceReloadLicense, userState)
								Exit Try
							Case srLizenz.clsEnumeratorseSecureReaderLogInResult.unknown_Device_ID
								If Not _alreadyDownloaded Then
									_alreadyDownloaded = True
									GoTo Md ' datei erneut laden
								End If

								_error = DataClasses.LabelTools.Text("mSecureReader.Portfolio.Error.open License.validate.password", "Die Lizenz ist ungültig. Ihr Passwort konnte nicht bestätigt werden.", , SwitchName)
								RaiseEvent LoadLicenseCompleted(False, _error, forceReloadLicense, userState)
								Exit Try
							Case Else
								If Not _alreadyDownloaded Then
									_alreadyDownloaded = True
									GoTo Md ' datei erneut laden
								End If

						End Select
					End If
					' Reached only after a failed login that can no longer retry, so the parse
					' below is skipped.
					Exit Try

Me2:
					' jedes Mal prüfen
					If Not TestCheckSumOfLicenseFile(_errorInit) Then
						_error = DataClasses.LabelTools.Text("mSecureReader.Portfolio.Error.open License.validate.checksum", "Die Lizenz ist ungültig. Die Lizenzdatei ist beschädigt oder wurde manipuliert.", , SwitchName)
						_error = Replace(_error, "$[ERROR]", _errorInit, , , CompareMethod.Text)
						RaiseEvent LoadLicenseCompleted(False, "Could Not read Licensedata: " & _error, forceReloadLicense, userState)
						Exit Try
					End If

					If Not TestExpirationOfLicenseFile(_errorInit) Then
						_error = DataClasses.LabelTools.Text("mSecureReader.Portfolio.Error.open License.validate.expiration", "Die Lizenz ist ungültig. $[ERROR].", , SwitchName)
						_error = Replace(_error, "$[ERROR]", _errorInit, , , CompareMethod.Text)
						RaiseEvent LoadLicenseCompleted(False, "Could Not read Licensedata: " & _error, forceReloadLicense, userState)
						Exit Try
					End If

					' User states are cleared a second time, after validation and before the new
					' license data is read in.
					Services.Instances(SwitchName).ClearUserStates()


					' An empty product list triggers one fresh download when online. Otherwise
					' loading continues and the product dictionary stays empty.
					If Not IsNothing(_LicenseJson) AndAlso Not IsNothing(_LicenseJson("SRL")("Produkte")) AndAlso Not _LicenseJson("SRL")("Produkte").HasValues Then
						' versuch nocheinmal zu laden
						If AppCore.IsOnline(False, "") Then
							If Not _alreadyDownloaded Then
								_alreadyDownloaded = True
								GoTo Md ' datei erneut laden
							End If
						End If
					End If

					' Configuration values are read before the item collections are built.
					If Not IsNothing(_LicenseJson) Then ReadConfigData(_LicenseJson, userState)

					Dim _itemGroup As LicenseItemGruppe = Nothing
					' Each section uses the same pattern: fill a builder, then publish it with
					' ToImmutable. Remove before Add makes the last entry with a given key win
					' instead of throwing; two groups keyed "A" leave only the second.
					Dim _objgroups = System.Collections.Immutable.ImmutableDictionary.CreateBuilder(Of String, Items.LicenseItemGruppe)

					RaiseEvent LoadLicenseStatus(DataClasses.LabelTools.Text("mSecureReader.Portfolio.Status.open License.read Groups", "lese Gruppen aus...", , SwitchName), False, userState)
					If Not IsNothing(_LicenseJson) AndAlso Not IsNothing(_LicenseJson("SRL")("Gruppen")) AndAlso _LicenseJson("SRL")("Gruppen").HasValues Then
						' Groups, subgroups and products have no local Try around the enumeration
						' itself, so a failure reaching the list ends the whole load through the
						' outer handler.
						For Each it In (_LicenseJson("SRL")("Gruppen")("Gruppe")).GetListOfTokens("", "")
							Try
								_itemGroup = New Items.LicenseItemGruppe(it, SwitchName)
								_objgroups.Remove(_itemGroup.Key)
								_objgroups.Add(_itemGroup.Key, _itemGroup)
							Catch ex As Exception
								AppCore.DebugMessage(ex.Message, SwitchName)
							End Try
						Next
					End If
					' The field is replaced in one assignment, so it never holds a half-filled
					' dictionary. Clearing the builder afterwards does not affect the immutable
					' snapshot.
					_LicenseObjectsGroup = _objgroups.ToImmutable
					_objgroups.Clear() : _objgroups = Nothing

					Dim _itemSubGroup As LicenseItemUntergruppe = Nothing
					Dim _objSubgroups = System.Collections.Immutable.ImmutableDictionary.CreateBuilder(Of String, Items.LicenseItemUntergruppe)

					RaiseEvent LoadLicenseStatus(DataClasses.LabelTools.Text("mSecureReader.Portfolio.Status.open License.read Subgroups", "lese Untergruppen aus...", , SwitchName), False, userState)
					If Not IsNothing(_LicenseJson) AndAlso Not IsNothing(_LicenseJson("SRL")("Untergruppen")) AndAlso _LicenseJson("SRL")("Untergruppen").HasValues Then
						For Each it In (_LicenseJson("SRL")("Untergruppen")("Untergruppe")).GetListOfTokens("", "")
							Try
								_itemSubGroup = New Items.LicenseItemUntergruppe(it, SwitchName)
								_objSubgroups.Remove(_itemSubGroup.Key)
								_objSubgroups.Add(_itemSubGroup.Key, _itemSubGroup)
							Catch ex As Exception
								AppCore.DebugMessage(ex.Message, SwitchName)
							End Try
						Next
					End If
					_LicenseObjectsSubGroup = _objSubgroups.ToImmutable
					_objSubgroups.Clear() : _objSubgroups = Nothing

					Dim _itemProduct As LicenseItemProdukt = Nothing
					Dim _objDocuments = System.Collections.Immutable.ImmutableDictionary.CreateBuilder(Of String, Items.LicenseItemProdukt)
					Dim _objLanguage = System.Collections.Immutable.ImmutableDictionary.CreateBuilder(Of String, Languages)
					' Read All Products
					Dim _tmpLanguageId As Integer = 0

					RaiseEvent LoadLicenseStatus(DataClasses.LabelTools.Text("mSecureReader.Portfolio.Status.open License.read Products", "lese Dokumente aus...", , SwitchName), False, userState)
					If Not IsNothing(_LicenseJson) AndAlso Not IsNothing(_LicenseJson("SRL")("Produkte")) AndAlso _LicenseJson("SRL")("Produkte").HasValues Then
						For Each it In (_LicenseJson("SRL")("Produkte")("Produkt")).GetListOfTokens("", "")
							Try
								_itemProduct = New Items.LicenseItemProdukt(it, SwitchName, LicenseItemProdukt.eSourceType.FromSrlItem)
								' Each product's LocalFileStateChanged is routed to
								' itemProd_LocalFileStateChanged on this instance.
								AddHandler _itemProduct.LocalFileStateChanged, AddressOf itemProd_LocalFileStateChanged
								_objDocuments.Remove(_itemProduct.Key)
								_objDocuments.Add(_itemProduct.Key, _itemProduct)

								' Language codes are upper-cased, so "de" and "De" share one
								' entry. A new code is passed ID 0 when the builder is empty,
								' otherwise one more than the highest LanguageId already stored.
								' If the items keep the ID they are given, codes de, EN, De yield
								' DE=0 and EN=1.
								For Each _lngCode In _itemProduct.SprachCodes
									If Not _objLanguage.ContainsKey(_lngCode.ToUpper) Then
										If Not IsNothing(_objLanguage) AndAlso _objLanguage.Count > 0 Then
											_tmpLanguageId = _objLanguage.Values.Max(Function(m) m.LanguageId) + 1
										End If
										_objLanguage.Add(_lngCode.ToUpper, LanguageTools.GetLanguageItemVirtual(_lngCode.ToUpper, _tmpLanguageId))
									End If
								Next
							Catch ex As Exception
								AppCore.DebugMessage(ex.Message, SwitchName)
							End Try
						Next
					End If

					_LicenseObjectsProduct = _objDocuments.ToImmutable
					_objDocuments.Clear() : _objDocuments = Nothing
					' The language set is derived only from the products just read, so it is
					' rebuilt on every load.
					_LanguageItemsFromLicensedProducts = _objLanguage.ToImmutable
					_objLanguage.Clear() : _objLanguage = Nothing

					Dim _itemContract As LicenseItemLizenzVertrag = Nothing
					Dim _objContracts = System.Collections.Immutable.ImmutableDictionary.CreateBuilder(Of String, LicenseItemLizenzVertrag)
					' Read All LicenseContracts
					RaiseEvent LoadLicenseStatus(DataClasses.LabelTools.Text("mSecureReader.Portfolio.Status.open License.read LicenseContracts", "lese Abonnemente aus...", , SwitchName), False, userState)
					If Not IsNothing(_LicenseJson) AndAlso Not IsNothing(_LicenseJson("SRL")("LizenzVertraege")) AndAlso _LicenseJson("SRL")("LizenzVertraege").HasValues Then

						' Unlike the earlier sections, an error while enumerating contracts is
						' swallowed here. The entries collected so far are kept and published.
						Try
							For Each it In (_LicenseJson("SRL")("LizenzVertraege")("LizenzVertrag")).GetListOfTokens("", "")
								Try
									_itemContract = New Items.LicenseItemLizenzVertrag(it, SwitchName)
									_objContracts.Remove(_itemContract.Key)
									_objContracts.Add(_itemContract.Key, _itemContract)
								Catch ex As Exception
									AppCore.DebugMessage(ex.Message, SwitchName)
								End Try
							Next
						Catch
						End Try
					End If
					_LicenseObjectsLicenseContract = _objContracts.ToImmutable
					_objContracts.Clear() : _objContracts = Nothing
					Dim _itemClients As LicenseItemLizenzClient = Nothing
					Dim _objClients = System.Collections.Immutable.ImmutableDictionary.CreateBuilder(Of String, LicenseItemLizenzClient)
					' Read All LicenseClients
					RaiseEvent LoadLicenseStatus(DataClasses.LabelTools.Text("mSecureReader.Portfolio.Status.open License.read LicenseClients", "lese Lizenznummern aus...", , SwitchName), False, userState)
					' Clients follow the same pattern: per-entry errors are logged, and
					' enumeration errors are swallowed.
					If Not IsNothing(_LicenseJson) AndAlso Not IsNothing(_LicenseJson("SRL")("LizenzClients")) AndAlso _LicenseJson("SRL")("LizenzClients").HasValues Then

						Try
							For Each it In (_LicenseJson("SRL")("LizenzClients")("LizenzClient")).GetListOfTokens("", "")
								Try
									_itemClients = New Items.LicenseItemLizenzClient(it, SwitchName)
									_objClients.Remove(_itemClients.Key)
									_objClients.Add(_itemClients.Key, _itemClients)
								Catch ex As Exception
									AppCore.DebugMessage(ex.Message, SwitchName)
								End Try
							Next
						Catch
						End Try
					End If
					_LicenseObjectsLicenseClient = _objClients.ToImmutable
					_objClients.Clear() : _objClients = Nothing
					Dim _itemDeviceIds As LicenseItemGeraeteId = Nothing
					Dim _objDeviceIds = System.Collections.Immutable.ImmutableDictionary.CreateBuilder(Of String, LicenseItemGeraeteId)
					' Read All DeviceIds
					RaiseEvent LoadLicenseStatus(DataClasses.LabelTools.Text("mSecureReader.Portfolio.Status.open License.read DeviceIds", "lese registrierte Geräte aus...", , SwitchName), False, userState)
					' Device IDs are handled the same way, keyed by each item's Key.
					If Not IsNothing(_LicenseJson) AndAlso Not IsNothing(_LicenseJson("SRL")("GeraeteIds")) AndAlso _LicenseJson("SRL")("GeraeteIds").HasValues Then

						Try
							For Each it In (_LicenseJson("SRL")("GeraeteIds")("GeraeteId")).GetListOfTokens("", "")
								Try
									_itemDeviceIds = New Items.LicenseItemGeraeteId(it, SwitchName)
									_objDeviceIds.Remove(_itemDeviceIds.Key)
									_objDeviceIds.Add(_itemDeviceIds.Key, _itemDeviceIds)
								Catch ex As Exception
									AppCore.DebugMessage(ex.Message, SwitchName)
								End Try
							Next
						Catch
						End Try
					End If
					_LicenseObjectsDeviceId = _objDeviceIds.ToImmutable
					_objDeviceIds.Clear() : _objDeviceIds = Nothing

					Dim _itemPrinterBlackList As LicenseItemPrinterBlackList = Nothing
					Dim _objPrinterBlackList = System.Collections.Immutable.ImmutableDictionary.CreateBuilder(Of String, LicenseItemPrinterBlackList)
					' Read Printer Blacklist
					RaiseEvent LoadLicenseStatus(DataClasses.LabelTools.Text("mSecureReader.Portfolio.Status.open License.read PrinterBlackLists", "lese Druckereinstellungen aus...", , SwitchName), False, userState)
					' The printer blacklist uses the inner element "Printer" and the same
					' swallow-and-keep handling.
					If Not IsNothing(_LicenseJson) AndAlso Not IsNothing(_LicenseJson("SRL")("Printer_Blacklist")) AndAlso _LicenseJson("SRL")("Printer_Blacklist").HasValues Then

						Try
							For Each it In (_LicenseJson("SRL")("Printer_Blacklist")("Printer")).GetListOfTokens("", "")
								Try
									_itemPrinterBlackList = New Items.LicenseItemPrinterBlackList(it, SwitchName)
									_objPrinterBlackList.Remove(_itemPrinterBlackList.Key)
									_objPrinterBlackList.Add(_itemPrinterBlackList.Key, _itemPrinterBlackList)
								Catch ex As Exception
									AppCore.DebugMessage(ex.Message, SwitchName)
								End Try

							Next
						Catch

						End Try

					End If
					_LicenseObjectsPrinterBlackList = _objPrinterBlackList.ToImmutable
					_objPrinterBlackList.Clear() : _objPrinterBlackList = Nothing


				Else
					RaiseEvent LoadLicenseCompleted(False, _errorInit, forceReloadLicense, userState)
					Exit Try
				End If

				' The flag is set only after every collection has been published, so the shortcut
				' near the top never skips a half-finished load.
				LicenseLoaded = True
				result = True
			Else
				result = False
			End If
			Instance = Nothing

		Catch ex As Exception

			' Unexpected exceptions are written to the protocol asynchronously, and result keeps
			' its last value.
			AddProtocolAsync(srStammdaten.clsEnumeratorseProtocol_Type.Err, "LoadLicense()", "could Not load License", ex.Message, "", SwitchName, "", "", "", "", "", "", "", "", "")
		End Try

' Every path except the two early exits at the top reaches this point. Listeners may already have
' seen a failed completion with a message; they then get this final one with the overall result
' and an empty message, plus an empty status to clear the display.
LoadLicenseEnd:
		' V2.00.16820 Statusvariable
		IsLoadingLicense = False
		RaiseEvent LoadLicenseCompleted(result, "", forceReloadLicense, userState)
		RaiseEvent LoadLicenseStatus("", False, userState)
	End Sub

#End Region
End Class
