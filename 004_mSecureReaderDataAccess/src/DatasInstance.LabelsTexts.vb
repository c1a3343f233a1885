' Exports the server's label texts to an Excel sheet named LabelTexts, with one Key column and one
' column per active data language, and imports such a sheet back by sending each changed cell to
' LabelTools.AddOrUpdate. Both directions fetch the current labels from the wsStammdaten service
' of Services.Instances(SwitchName), but only when AppCore reports being online. Every stage is
' reported through LabelTextExcelDownloadUploadStatusChanged: its first argument is 1 on export
' and 2 on import, and its second is 1 while running, 9 on success, 10 when no export file exists
' and 99 on failure. The import reads the same sheet name the export writes, so an exported file
' can be edited and uploaded again. A separate routine loads salutations from the service when
' online, or from a local binary file otherwise, and hands them to FillSalutations.
Option Compare Text

Imports System.Collections.Immutable
Imports mCrypto
Imports veldeDor.Library.mAppSettings
Imports veldeDor.Library.mDmShareds
Imports veldeDor.Library.mExtenders
Imports veldeDor.Library.mOpenXml
Imports veldeDor.Library.mOpenXml.Tools
Imports veldeDor.Library.mZIP
Imports mSecureReaderDataAccess.srStammdaten
Imports mSecureReaderDataAccess.DataClasses

Partial Public Class DatasInstance

#Region "Label-Texts as Excel"

	''' <summary>
	''' Runs on the caller's thread. The file is written only when the download returned a list and
	''' savePath is non-empty. Errors in the service call are logged through AppCore.DebugMessage
	''' instead of being raised, which leaves l_Result Nothing and leads to the download error
	''' status.
	''' </summary>
	Public Sub DownloadLabelTextsAsExcel(savePath As String, Optional userState As Object = Nothing)
		RaiseEvent LabelTextExcelDownloadUploadStatusChanged(1, 1, LabelTools.Text("mSecureReader.LabelTexts.Export.Status.download", "Sprachtexte herunterladen...", 0, SwitchName), userState)

		Dim fi_av As IO.FileInfo = Nothing
		Dim b_Written As Boolean = False
		Dim l_Result As List(Of LabelModelSimple) = Nothing
		With Services.Instances(SwitchName).wsStammdaten
			Dim s_err As String = String.Empty

			Try
				If AppCore.IsOnline(False, "") Then
					l_Result = .GetLabelItemsShort(0, "", s_err)
				End If
			Catch ex As Exception
				AppCore.DebugMessage(ex, SwitchName, Nothing)
			End Try

			RaiseEvent LabelTextExcelDownloadUploadStatusChanged(1, 1, LabelTools.Text("mSecureReader.LabelTexts.Export.Status.prepare", "...bereite Sprachtexte vor...", 0, SwitchName), userState)
			Dim builder = ImmutableDictionary.CreateBuilder(Of String, List(Of LabelModelSimple))()
			Dim keyItems As List(Of LabelModelSimple) = Nothing
			Dim keyUpdatedItem As LabelModelSimple = Nothing
			' Items with Status 99 or above, and keys starting with mDataManag or <Appl.Name>, are
			' dropped. Sorting by key, then language, then newest UpdTime first means the first
			' item seen for each key and language is already the newest.
			If Not IsNothing(l_Result) Then
				'--- just take the last changes of valuesItem- (Key/LanguageId) 
				l_Result = l_Result.
		Where(Function(i) i.Status < 99 AndAlso Not i.Schluessel.StartsWith("mDataManag", StringComparison.OrdinalIgnoreCase) AndAlso Not i.Schluessel.StartsWith("<Appl.Name>", StringComparison.OrdinalIgnoreCase)).
		OrderBy(Function(i) i.Schluessel).
		ThenBy(Function(i) i.LanguageId).
		ThenByDescending(Function(i) i.UpdTime).
		Select(Function(i) i).
		ToList()

				Dim l_CompleImportsStep As Decimal = 0
				Dim l_CompleImportsPercent As Decimal = 0
				Dim l_CompleImportsPercentBorder As Decimal = 0
				' Progress fires about every 5 percent. With 2000 items the step is 20 and the
				' border 100, so an event is raised on every 101st item, and the percent is items
				' so far divided by 20 (101 / 20 rounds to 5).
				Dim l_CurrentImportStep As Decimal = (l_Result.Count / 100)
				Dim l_CurrentImportPercentBorder As Decimal = l_CurrentImportStep * 5

				'--- extract only the key
				For Each valuesItem In l_Result
					l_CompleImportsStep += Decimal.One
					' TryGetValue sets keyItems to Nothing when the lowercased key is new, so the
					' previous key's list is not carried over. Lowercasing groups keys that differ
					' only in letter case.
					builder.TryGetValue(valuesItem.Schluessel.ToLower(), keyItems)
					If IsNothing(keyItems) OrElse keyItems.IsEmpty() Then
						keyItems = New List(Of LabelModelSimple)
						keyItems.Add(valuesItem)
					Else
						' Each key keeps at most one item per LanguageId, and that item is
						' replaced only by one with a strictly newer UpdTime.
						keyUpdatedItem = keyItems.FirstOrDefault(Function(i) i.LanguageId = valuesItem.LanguageId)
						If Not IsNothing(keyUpdatedItem) Then
							'--- exists, so check change
							If keyUpdatedItem.UpdTime < valuesItem.UpdTime Then
								keyItems.Remove(keyUpdatedItem)
								keyItems.Add(valuesItem)
							End If
						Else
							keyItems.Add(valuesItem)
						End If
					End If
					' Remove followed by Add stores the list whether the key is new or already
					' present. Add alone would throw for an existing key.
					builder.Remove(valuesItem.Schluessel.ToLower())
					builder.Add(valuesItem.Schluessel.ToLower(), keyItems)

					If l_CompleImportsPercentBorder >= l_CurrentImportPercentBorder Then
						l_CompleImportsPercentBorder = Decimal.Zero
						l_CompleImportsPercent = Convert.ToInt32(l_CompleImportsStep / l_CurrentImportStep)
						RaiseEvent LabelTextExcelDownloadUploadStatusChanged(1, 1, Replace(LabelTools.Text("mSecureReader.LabelTexts.Export.Status.prepare with %", "...bereite Sprachtexte vor, $[Percent]%...", 0, SwitchName), "$[Percent]", l_CompleImportsPercent.ToString()), userState)
					Else
						l_CompleImportsPercentBorder += Decimal.One
					End If
				Next

				' Only languages with Status 1 get a column, ordered by Sequenz and then Code.
				' Codes are uppercased, matching the uppercased column names the import uses.
				Dim languagesItems As List(Of Languages) = Me.LanguageItems(eLanguagesType.Data, False).
					Where(Function(l) l.Status = 1).
					OrderBy(Function(l) l.Sequenz).
					ThenBy(Function(l) l.Code).
					Select(Function(l) l).
					ToList()

				Dim targetTable As New DataTable
				targetTable.TableName = "LabelTexts"
				targetTable.Columns.Add("Key", GetType(String))
				For Each languagesItem In languagesItems
					targetTable.Columns.Add(languagesItem.Code.ToUpper(), GetType(String))
				Next

				Dim writeTable As DataRow = Nothing
				Dim readPosition As Long = 0
				Dim writePosition As Short = 0
				Dim keyValueItem As LabelModelSimple = Nothing
				' The write phase restarts its step from the number of grouped keys, but the
				' border counter keeps the value left over from the grouping loop.
				l_CompleImportsStep = builder.Keys.Count2()
				l_CurrentImportStep = l_CompleImportsStep / 100
				l_CurrentImportPercentBorder = l_CurrentImportStep * 5
				readPosition = 0
				For Each key In builder.Keys.OrderBy(Function(m) m)
					readPosition += 1

					If l_CompleImportsPercentBorder >= l_CurrentImportPercentBorder Then
						l_CompleImportsPercentBorder = Decimal.Zero
						l_CompleImportsPercent = Convert.ToInt32(readPosition / l_CurrentImportStep)
						RaiseEvent LabelTextExcelDownloadUploadStatusChanged(1, 1, Replace(LabelTools.Text("mSecureReader.LabelTexts.Export.Status.write with %", "...schreibe Tabelle, $[Percent]%...", 0, SwitchName), "$[Percent]", l_CompleImportsPercent.ToString()), userState)
					Else
						l_CompleImportsPercentBorder += Decimal.One
					End If

					writeTable = targetTable.NewRow()
					keyItems = builder(key)
					keyValueItem = keyItems.FirstOrDefault()
					' The Key cell takes the original casing of the first stored item, because the
					' dictionary key itself is lowercase.
					writeTable("Key") = keyValueItem.Schluessel

					writePosition = 0
					For Each languagesItem In languagesItems
						writePosition += 1S
						' A label's LanguageId is matched against the language's LanguageId.
						' Languages without a text get an empty cell.
						keyValueItem = keyItems.FirstOrDefault(Function(i) i.LanguageId = languagesItem.LanguageId)
						If Not IsNothing(keyValueItem) Then
							writeTable(languagesItem.Code.ToUpper()) = keyValueItem.Wert
						Else
							writeTable(languagesItem.Code.ToUpper()) = String.Empty
						End If
					Next
					Try
						targetTable.Rows.Add(writeTable)
					Catch
					End Try
				Next

				RaiseEvent LabelTextExcelDownloadUploadStatusChanged(1, 1, LabelTools.Text("mSecureReader.LabelTexts.Export.Status.build", "...erzeuge Excel...", 0, SwitchName), userState)

				' Without a path no file is written and b_Written stays False, so the closing
				' status is 10.
				If Len(savePath) > 0 Then
					Excel.WriteFromDataTable(targetTable, savePath, False, Nothing)
					b_Written = True
				Else
					RaiseEvent LabelTextExcelDownloadUploadStatusChanged(1, 99, LabelTools.Text("mSecureReader.LabelTexts.Export.Status.write.Error.missing Path", "Excel konnte nicht erzeugt werden: missing Save-Path", 0, SwitchName), userState)
				End If
			Else
				' Reached when offline or when the service call threw. In both cases s_err may
				' still be empty, because it is filled only by a completed GetLabelItemsShort
				' call.
				RaiseEvent LabelTextExcelDownloadUploadStatusChanged(1, 99, Replace(LabelTools.Text("mSecureReader.LabelTexts.Export.Status.download.Error", "Sprachtexte konnten nicht heruntergeladen werden: $[ERROR]", 0, SwitchName), "$[ERROR]", s_err), userState)
			End If
		End With

		' Status 9 is reported when the sheet was written and a file exists at savePath afterwards, otherwise status 10.
		' The first event argument is 1 for export and 2 for import, and 99 marks an error.
		If Len(savePath) > 0 AndAlso b_Written Then
			fi_av = New IO.FileInfo(savePath)
		End If
		If Not IsNothing(fi_av) AndAlso fi_av.Exists Then
			RaiseEvent LabelTextExcelDownloadUploadStatusChanged(1, 9, Replace(LabelTools.Text("mSecureReader.LabelTexts.Export.Status.done", "Sprachtexte Excel gespeichert in '$[File]'.", 0, SwitchName), "$[File]", fi_av.FullName), userState)
		Else
			RaiseEvent LabelTextExcelDownloadUploadStatusChanged(1, 10, LabelTools.Text("mSecureReader.LabelTexts.Export.Status.done with Error", "Sprachtexte Excel nicht gespeichert.", 0, SwitchName), userState)
		End If

	End Sub

	''' <summary>
	''' Starts the import on a new foreground thread and returns at once. The count returned by
	''' UploadLabelTextsAsExcel is discarded, so callers follow the result only through the status
	''' events, which are raised on that thread.
	''' </summary>
	Public Sub UploadLabelTextsAsExcelAsync(excelPath As String, Optional userState As Object = Nothing)
		Dim trd As New Threading.Thread(Sub() UploadLabelTextsAsExcel(excelPath, userState)) With {
		.Name = "UploadLabelTextsAsExcel()"
			}
		trd.Start()
	End Sub

	''' <returns>Number of Label-Texts updated/inserted</returns>
	Public Function UploadLabelTextsAsExcel(excelPath As String, Optional userState As Object = Nothing) As Long
		' Blocks until finished. The returned count includes every AddOrUpdate call that did not
		' throw, whether or not the server value actually changed.
		RaiseEvent LabelTextExcelDownloadUploadStatusChanged(2, 1, LabelTools.Text("mSecureReader.LabelTexts.Import.Status.upload", "Excel öffnen...", 0, SwitchName), userState)

		Dim cnt_Store As Long = 0

		RaiseEvent LabelTextExcelDownloadUploadStatusChanged(2, 1, LabelTools.Text("mSecureReader.LabelTexts.Import.Status.upload.read", "Excel einlesen...", 0, SwitchName), userState)
		' The sheet must be named LabelTexts, as the export writes it, and must contain a Key
		' column, which is read from every row.
		Dim dt_Import As DataTable = Excel.ReadAsDataTable(excelPath, "LabelTexts", False, Nothing, Nothing)
		Dim l_Values As List(Of LabelModelSimple) = Nothing

		With Services.Instances(SwitchName).wsStammdaten
			RaiseEvent LabelTextExcelDownloadUploadStatusChanged(2, 1, LabelTools.Text("mSecureReader.LabelTexts.Import.Status.upload.download Labels", "Aktuelle Sprachtexte herunterladen...", 0, SwitchName), userState)
			Dim s_err As String = String.Empty
			Try
				If AppCore.IsOnline(False, "") Then
					l_Values = .GetLabelItemsShort(0, "", s_err)
				End If
			Catch ex As Exception
				AppCore.DebugMessage(ex, SwitchName, Nothing)
			End Try

			Dim dic_LanguageColumns As New Dictionary(Of String, Short)
			For Each dcField As DataColumn In dt_Import.Columns
				If Not dcField.ColumnName.Equals("Key", StringComparison.OrdinalIgnoreCase) Then
					' Every column except Key is taken as a language code, stored uppercased
					' together with its data-language id from GetLanguageIdOfCode.
					dic_LanguageColumns.Add(dcField.ColumnName.ToUpper(), GetLanguageIdOfCode(dcField.ColumnName, eLanguagesType.Data))
				End If
			Next
			'---
			Dim l_CompleImportsStep As Decimal = 0
			Dim l_CompleImportsPercent As Decimal = 0
			Dim l_CompleImportsPercentBorder As Decimal = 0
			Dim l_CurrentImportStep As Decimal = (dt_Import.Rows.Count / 100)
			Dim l_CurrentImportPercentBorder As Decimal = l_CurrentImportStep * 5

			Dim s_key1 As String = String.Empty
			Dim s_key2 As String = String.Empty

			For Each dr As DataRow In dt_Import.Select()
				l_CompleImportsStep += Decimal.One

				If l_CompleImportsPercentBorder >= l_CurrentImportPercentBorder Then
					l_CompleImportsPercentBorder = Decimal.Zero
					l_CompleImportsPercent = Convert.ToInt32(l_CompleImportsStep / l_CurrentImportStep)
					RaiseEvent LabelTextExcelDownloadUploadStatusChanged(2, 1, Replace(LabelTools.Text("mSecureReader.LabelTexts.Import.Status.update with %", "...aktualisierte Sprachtext, $[Percent]%...", 0, SwitchName), "$[Percent]", l_CompleImportsPercent.ToString()), userState)
				Else
					l_CompleImportsPercentBorder += Decimal.One
				End If

				For Each kvpLanguageColumn As KeyValuePair(Of String, Short) In dic_LanguageColumns
					s_key1 = dr.ItemData("Key", "")
					s_key2 = Trim(dr.ItemData(kvpLanguageColumn.Key, ""))
					' A cell is skipped only when the downloaded labels already hold the same key,
					' language id and value, compared ignoring case. For example, Hallo on the
					' server against hallo in the cell is skipped. When l_Values is Nothing, every
					' cell is sent, empty ones included.
					If IsNothing(l_Values) OrElse Not l_Values.Any(Function(m) m.Schluessel.Equals(s_key1, StringComparison.OrdinalIgnoreCase) AndAlso
																				 m.LanguageId = kvpLanguageColumn.Value AndAlso
																				 m.Wert.Equals(s_key2, StringComparison.OrdinalIgnoreCase)) Then
						Try
							LabelTools.AddOrUpdate(s_key1, kvpLanguageColumn.Value, s_key2, 1, SwitchName, "")
							cnt_Store += 1
						Catch ex As Exception
							' A failed store is written to the console only and is not counted.
							Console.Write(ex.Message)
						End Try
					End If
				Next
			Next

			' Called once after all rows, so the label items are reloaded a single time rather
			' than once per cell.
			LoadLabelItemsOnline(False)
		End With

		' The count is formatted with no decimals and with digit grouping.
		RaiseEvent LabelTextExcelDownloadUploadStatusChanged(2, 9, Replace(LabelTools.Text("mSecureReader.LabelTexts.Import.Status.done", "$[Count] Sprachtexte aktualisiert.", 0, SwitchName), "$[Count]", FormatNumber(cnt_Store, 0, TriState.True, TriState.True, TriState.True)), userState)

		Return cnt_Store

	End Function

#End Region


	''' <summary>
	''' saves the anrede to LocalRespository
	''' </summary>
	Private Sub LoadSalutationItems()
		Dim a_err As String = String.Empty
		Dim l_Anrede As IEnumerable(Of Anrede) = Nothing
		Dim inst = Services.Instances(SwitchName)

		With inst
			' Uses the instance's own online check, whereas the label methods ask AppCore.
			If .IsOnline(False, "") Then
				With .wsStammdaten
					Try
						' An exception leaves l_Anrede Nothing, and that value is still passed to
						' SaveSalutations.
						l_Anrede = .GetAnredenItems(-99, a_err)
					Catch ex As Exception
						AppCore.DebugMessage(ex, SwitchName, Nothing)
					End Try
				End With

				SaveSalutations(l_Anrede)
			Else
				'--- get local salutations
				Dim s_Err As String = String.Empty
				' The base-data file takes priority over the copy under the application's
				' Repository folder for this SwitchName. When neither file exists, an empty
				' sequence is used.
				Dim fi_base As New IO.FileInfo(ConcatPath(PathBaseData, "Base\Salutations.bin"))
				Dim fi_repo As New IO.FileInfo(ConcatPath(Paths.ApplicationPath(), "Repository\" & SwitchName & "\Base\Salutations.bin"))

				If fi_base.Exists Then
					l_Anrede = fi_base.ReadBinary(Of IEnumerable(Of Anrede))(s_Err)
				ElseIf fi_repo.Exists Then
					l_Anrede = fi_repo.ReadBinary(Of IEnumerable(Of Anrede))(s_Err)
				Else
					l_Anrede = Enumerable.Empty(Of Anrede)()
				End If
			End If
		End With

		' Both branches end here, so FillSalutations receives whatever was downloaded or read,
		' which is Nothing after a failed download.
		FillSalutations(l_Anrede)
	End Sub

End Class
