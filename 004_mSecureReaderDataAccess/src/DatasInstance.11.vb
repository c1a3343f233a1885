' Keeps an in-memory label cache that maps each lowercased label key to an immutable list of label
' entries, with one entry per language. The completion handler for the asynchronous label fetch
' acts only on results tagged with this instance's id, stores them and then merges them through
' FillLabels. AddOrUpdateLabelItem merges a single entry and can push it to the service; after a
' save it fetches that key's other languages and merges them without sending them back. The Excel
' export runs on a background thread. Option Compare Text makes the string comparisons here
' case-insensitive.
Option Compare Text

Imports System.Collections.Immutable
Imports System.IO
Imports veldeDor.Library.mExtenders
Imports veldeDor.Library.mSettings

Partial Public Class DatasInstance

    Private Sub wsStammdaten_GetLabelItemsShort(ByVal sender As Object, ByVal e As srStammdaten.GetLabelItemsShortCompletedEventArgs)

        If (Not IsNothing(e.UserState)) Then
            ' Other instances can share the same service object, so the UserState tag picks out
            ' this instance's own request; removing the handler makes it run once per request.
            If CStr(e.UserState) = InstanceId Then
                RemoveHandler Services.Instances(SwitchName).wsStammdaten.GetLabelItemsShortCompleted, AddressOf wsStammdaten_GetLabelItemsShort

                ' A null or empty result leaves both the stored file and the cache unchanged.
                If (Not IsNothing(e.Result)) Then
                    If Not e.Result.IsEmpty Then

                        ' The result is saved before it is merged into the cache.
                        SaveLabels(e.Result)
                        FillLabels(e.Result)

                    End If
                End If

            End If
        End If

    End Sub

    Private Sub FillLabels(labelItems As IEnumerable(Of srStammdaten.LabelModelSimple))

        If Not IsInDesignMode() Then
            Try
                If IsNothing(_LabelItems) Then
                    _LabelItems = ImmutableDictionary(Of String, ImmutableList(Of srStammdaten.LabelModelSimple)).Empty
                End If
                Dim builder1 = _LabelItems.ToBuilder()
                Dim labels As ImmutableList(Of srStammdaten.LabelModelSimple) = Nothing
                Dim builder2 As ImmutableList(Of srStammdaten.LabelModelSimple).Builder = Nothing
                Dim itemc As Integer = 0
                ' Count gives the total reported by each UpdateLabel progress event.
                Dim itemcmax = labelItems.Count

                For Each Item In labelItems

                    itemc += 1

                    RaiseEvent UpdateLabel(itemc, itemcmax, Item.Schluessel)

                    ' Keys are lowercased, so "Btn_OK" and "btn_ok" share one bucket.
                    If (builder1).TryGetValue(Item.Schluessel.ToLower, labels) = False Then
                        labels = ImmutableList(Of srStammdaten.LabelModelSimple).Empty
                    End If

                    builder2 = labels.ToBuilder()

#Region "Fill FirstItem"
                    Try
                        ' Drops the bucket's existing entry for the incoming language, so each key
                        ' keeps at most one entry per language. For example, a bucket with
                        ' languages 1 and 2 that receives language 2 ends up with language 1 and
                        ' the new entry. When nothing matches, FirstOrDefault yields Nothing and
                        ' nothing is removed.
                        builder2.Remove(builder2.FirstOrDefault(Function(entry) entry.LanguageId = Item.LanguageId))
                    Catch ex As Exception
                        Console.Write(ex.Message)
                    End Try
#End Region

                    builder2.Add(Item)

                    labels = builder2.ToImmutable()
                    builder2.Clear()
                    builder2 = Nothing

                    ' The old bucket is removed first because Add throws on an existing key.
                    builder1.Remove(Item.Schluessel.ToLower)
                    builder1.Add(Item.Schluessel.ToLower, labels)

                Next

                ' The whole batch is published at once, so an exception partway through leaves the
                ' previous cache in place.
                _LabelItems = builder1.ToImmutable()
                builder1.Clear()
                builder1 = Nothing
            Catch ex As Exception
                AppCore.DebugMessage(ex.Message, SwitchName)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Returns True only when the server accepts the save. A purely local update still changes the
    ''' cache but returns False.
    ''' </summary>
    Public Function AddOrUpdateLabelItem(ByVal item As srStammdaten.LabelModelSimple, Optional saveToDb As Boolean = False, Optional ByRef returnMsg As String = "") As Boolean

        If IsInDesignMode() Then
            Return False
        End If

        Try
            Dim oService = Services.Instances(SwitchName)

            Dim labels As ImmutableList(Of srStammdaten.LabelModelSimple) = Nothing
            Dim builder1 = LabelItems.ToBuilder()
            Dim builder2 As ImmutableList(Of srStammdaten.LabelModelSimple).Builder = Nothing

            If (builder1).TryGetValue(item.Schluessel.ToLower, labels) = False Then
                builder2 = ImmutableList.CreateBuilder(Of srStammdaten.LabelModelSimple)()
            Else
                builder2 = labels.ToBuilder()
            End If

#Region "Fill FirstItem"
            Try
                ' ToList takes a snapshot so that matches can be removed while iterating. Every
                ' entry with the same key and language is removed.
                For Each x In builder2.Where(Function(entry) entry.Schluessel = item.Schluessel AndAlso entry.LanguageId = item.LanguageId).ToList
                    builder2.Remove(x)
                Next
            Catch ex As Exception
                Console.Write(ex.Message)
            End Try
#End Region

            builder2.Add(item)

            labels = builder2.ToImmutable()
            builder2.Clear()
            builder2 = Nothing

            builder1.Remove(item.Schluessel.ToLower)
            builder1.Add(item.Schluessel.ToLower, labels)

            _LabelItems = builder1.ToImmutable()
            builder1.Clear()
            builder1 = Nothing

            ' Only a caller's save is sent, and only while the labels editor is open; the texts reloaded
            ' after a save are cached, not sent again.
            saveToDb = saveToDb AndAlso AddOrUpdateLabelItemEnabled
#Region "save Label in Db"
            If (saveToDb) Then

                ' An "access denied" reply blocks saving for one day.
                If (AddOrUpdateLabelDisabledUntil <= DateTime.Now) Then

                    If (oService.IsOnline AndAlso oService.UserCanAddLabels) Then

                        If (oService.wsStammdaten.SetLabel(oService.Username, oService.Password, srStammdaten.clsEnumeratorseSecureReaderLogInResult.Fail_NO_User, item.LanguageId, item.Schluessel, item.Wert, returnMsg)) Then

                            'update other langauges
                            Dim returnMsg2 As String = String.Empty
                            Dim langs = LanguageItemsUi().ToList
                            ' Passes -1 with the key to fetch the stored texts for that key.
                            ' Entries whose language is in the UI list are merged by a recursive
                            ' call without saveToDb, so no further server calls follow.
                            Dim labels2 = oService.wsStammdaten.GetLabelItemsShort(-1, item.Schluessel, returnMsg2)
                            If (Not IsNothing(labels2)) Then
                                For Each lbl In labels2
                                    If (langs.Any(Function(entry) entry.LanguageId = lbl.LanguageId)) Then

                                        If lbl.LanguageId = item.LanguageId Then
                                            item = lbl
                                        End If

                                        AddOrUpdateLabelItem(lbl)
                                    End If
                                Next
                            End If

                            Return True
                        Else
                            ' Contains checks the lowercased reply.
                            If returnMsg.ToLower.Contains("access denied!") Then
                                AddOrUpdateLabelDisabledUntil = DateTime.Now.AddDays(1)
                            End If
                            Return False
                        End If
                    End If
                End If
            End If
#End Region

            ' Reached when no save was requested, saving is disabled or blocked, the service is
            ' offline, or the user may not add labels.
            Return False

        Catch ex As Exception
            ' The exception text goes back to the caller through returnMsg.
            returnMsg = ex.Message
            Return False
        End Try

    End Function

    Public Function LabelsFileExists() As Boolean

        Return File.Exists(ConcatPath(PathBaseData, "Base\Labels.bin"))

    End Function

    Public Sub DownloadLabelTextsAsExcelAsync(ByVal savePath As String, Optional userState As Object = Nothing)

        ' A separate thread keeps the caller free while WaitForTrue is checked for the UI
        ' languages and then the labels being non-empty before the export runs.
        Dim t As New Threading.Thread(
            Sub()

                WaitForTrue(New Func(Of Boolean)(Function() LanguageItems(eLanguagesType.Ui).Any))
                WaitForTrue(New Func(Of Boolean)(Function() LabelItems.Any))

                Me.DownloadLabelTextsAsExcel(savePath, userState)

            End Sub) With {.Name = "DownloadLabelTextsAsExcel()"}

        t.Start()

    End Sub

End Class
