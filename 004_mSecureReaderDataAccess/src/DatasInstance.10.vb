' Loads, caches and stores the instance's language lists and localisation labels. Language lists
' come from the Stammdaten web service when the instance is online, otherwise from JSON files
' under Base in PathBaseData, and FillLanguages turns each list into an immutable dictionary keyed
' by upper-case code. The code-string lookups derive language ids or codes from LanguageItems and
' memoise each result per lower-cased string in immutable dictionaries that are rebuilt on every
' miss. Labels come from a recent local Labels.bin, then from the repository copy, then from the
' web service, and only Status 1 entries reach FillLabels. Option Compare Text makes the = and <>
' string comparisons here, such as the Wert check in LabelItem, ignore case.
Option Compare Text
Imports System.Collections.Immutable
Imports System.IO
Imports System.Net.NetworkInformation
Imports mSecureReaderDataAccess.AppCore
Imports mSecureReaderDataAccess.ClassListExtensions
Imports mSecureReaderDataAccess.Classes
Imports mSecureReaderDataAccess.srStammdaten
Imports Newtonsoft.Json
Imports veldeDor.Library.mAppSettings
Imports veldeDor.Library.mExtenders.ExtendEnumerables
Imports veldeDor.Library.mExtenders.ExtendFilesystem
Imports veldeDor.Library.mExtenders.ExtendObjects
Imports veldeDor.Library.mExtenders.ExtendStrings
Imports veldeDor.Library.mWmi
Partial Public Class DatasInstance

    'Localisation/Languages

#Region "Localisation/Languages"
    ''' <summary>
    ''' With online True, both lists are requested from the service, and a failed request is logged
    ''' and leaves that list Nothing. Otherwise, or when the instance is unreachable, the local
    ''' files are read. A missing file gives an empty list and sets loadFromWs, which makes an
    ''' offline call repeat itself once with online True before filling.
    ''' </summary>
    Private Sub LoadLanguageItems(online As Boolean)
        Dim loadFromWs As Boolean
        Dim loadedOnline As Boolean
        Dim languagesUi As IEnumerable(Of Languages) = Nothing
        Dim languagesData As IEnumerable(Of Languages) = Nothing

        Dim instance As ServiceInstance = Services.Instances(SwitchName)
        If online Then
            Dim connected As Boolean
            ' IsOnline sets connected through its ByRef argument, which is unused here; only the
            ' return value decides whether the service is asked.
            If instance.IsOnline(connected, "") Then

                Dim ws As Isr2StammdatenClient = instance.wsStammdaten
                Try
                    languagesUi = ws.GetSprachen(RelAppsLanguageseLanguageType.Ui, "")
                Catch ex As Exception
                    DebugMessage(ex, Me.SwitchName, Nothing)
                End Try
                If Not IsNothing(languagesUi) Then
                    ' Ordering by Sequenz and then Code fixes the order FillLanguages walks, so
                    ' for a repeated code the entry that comes last in this order ends up in the
                    ' dictionary.
                    languagesUi = languagesUi.Distinct().OrderBy(Function(l) l.Sequenz).ThenBy(Function(l) l.Code)
                End If
                Try
                    languagesData = ws.GetSprachen(RelAppsLanguageseLanguageType.Data, "")
                Catch ex As Exception
                    DebugMessage(ex, Me.SwitchName, Nothing)
                End Try
                If Not IsNothing(languagesData) Then
                    languagesData = languagesData.Distinct().OrderBy(Function(l) l.Sequenz).ThenBy(Function(l) l.Code)
                End If
                ws = Nothing
                ' Set as soon as the service was reachable, even if both requests failed, so the
                ' local files are then not read as a fallback.
                loadedOnline = True
            End If
        End If

        If Not loadedOnline Then
            Dim filePath As String = String.Empty
            ' Despite the .bin extension, the file holds JSON text written by SaveLanguages in
            ' ISO-8859-1, and it is read back with the same encoding.
            Dim sourceFile As New FileInfo(ConcatPath(Me.PathBaseData, "Base\LanguagesUi.bin"))
            If sourceFile.Exists Then
                Try
                    languagesUi = JsonConvert.DeserializeObject(Of List(Of Languages))(ToText(sourceFile, ToEncoding("ISO-8859-1")))
                Catch ex As Exception
                    Console.WriteLine(ex.Message)
                End Try
                If Not IsNothing(languagesUi) Then
                    languagesUi = languagesUi.Distinct().OrderBy(Function(l) l.Sequenz).ThenBy(Function(l) l.Code)
                End If
            Else
                ' A missing file yields an empty list rather than Nothing, so FillLanguages builds
                ' no keys and keeps whatever dictionary is already set.
                languagesUi = Enumerable.Empty(Of Languages)
                loadFromWs = True
            End If


            filePath = String.Empty
            sourceFile = New FileInfo(ConcatPath(Me.PathBaseData, "Base\LanguagesData.bin"))
            If sourceFile.Exists Then
                Try
                    languagesData = JsonConvert.DeserializeObject(Of List(Of Languages))(ToText(sourceFile, ToEncoding("ISO-8859-1")))
                Catch ex As Exception
                    Console.WriteLine(ex.Message)
                End Try
                If Not IsNothing(languagesData) Then
                    languagesData = languagesData.Distinct().OrderBy(Function(l) l.Sequenz).ThenBy(Function(l) l.Code)
                End If
            Else
                languagesData = Enumerable.Empty(Of Languages)
                loadFromWs = True
            End If
        End If


        instance = Nothing
        ' Recursion happens only from an offline call, so it is at most one level deep. The nested
        ' call fills both dictionaries itself; the two fills below then pass the file results, and
        ' an empty list changes nothing.
        If loadFromWs AndAlso Not online Then
            LoadLanguageItems(True)
        End If
        FillLanguages(languagesUi, eLanguagesType.Ui)
        FillLanguages(languagesData, eLanguagesType.Data)
    End Sub

    ''' <summary>
    ''' Saves the Languages to local disk if not exists
    ''' </summary>
    ''' <param name="items"></param>
    ''' <param name="type"></param>
    Private Sub SaveLanguages(items As IEnumerable(Of Languages), type As DatasInstance.eLanguagesType)
        ' The file is written only when it does not exist yet, so a later online load never
        ' refreshes an existing copy. A type other than Ui or Data leaves fileName empty and
        ' nothing is written. Errors are recorded through AddProtocolAsync and are not rethrown.
        Try
            Dim fileName As String = ""
            Select Case type
                Case eLanguagesType.Ui
                    fileName = "LanguagesUi.bin"
                Case eLanguagesType.Data
                    fileName = "LanguagesData.bin"
            End Select
            If Not String.IsNullOrEmpty(fileName) Then
                Dim filePath = ConcatPath(Me.PathBaseData, $"Base\{fileName}")
                If Not File.Exists(filePath) Then
                    SaveToFile(JsonConvert.SerializeObject(items.ToList()), ConcatPath(Me.PathBaseData, $"Base\{fileName}"), False, ToEncoding("ISO-8859-1"))
                End If
            End If
        Catch ex As Exception
            AddProtocolAsync(clsEnumeratorseProtocol_Type.Err, "SaveLanguages()", "could Not save Languages locally", ex.Message, "", Me.SwitchName, ConcatPath(PathBaseData, $"Base\Languages*.bin"), type.ToString(), "", "", "", "", "", "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Loads the _LanguageItems asynchronously
    ''' </summary>
    Private Sub LoadLanguageItemsAsync()
        'Do Nothing vs issue!!!
        If IsInDesignMode() Then Exit Sub

    End Sub

    ''' <summary>
    ''' Loads the language items asynchronously if not exists
    ''' </summary>
    Private Sub EnsureLanguageItemsAsync()
        'Do Nothing vs issue!!!
        If IsInDesignMode() Then Exit Sub

    End Sub

    Private Sub wsStammdaten_GetLanguageItemsUi(sender As Object, e As GetSprachenCompletedEventArgs)
    End Sub
    Private Sub wsStammdaten_GetLanguageItemsData(sender As Object, e As GetSprachenCompletedEventArgs)
    End Sub

    ''' <summary>
    ''' Raises UpdateLanguage once per item as progress (i of c). Keys are the upper-cased Code, and
    ''' a repeated code replaces the earlier entry: codes "de" then "DE" leave one key "DE" holding
    ''' the second item. The stored dictionary and the local file change only when at least one key
    ''' was built.
    ''' </summary>
    Private Sub FillLanguages(items As IEnumerable(Of Languages), type As eLanguagesType)
        If Not IsInDesignMode() Then
            Try
                Dim languageDictionary As ImmutableDictionary(Of String, Languages).Builder
                languageDictionary = ImmutableDictionary.CreateBuilder(Of String, Languages)()

                Dim i As Integer = 0
                Dim c As Integer = items.Count
                For Each language In items.ToList()
                    i += 1
                    RaiseEvent UpdateLanguage(i, c, $"{language.IsoCode.ToUpper()}")
                    ' Removing before Add means the Add below never meets an existing key, so the
                    ' later item always wins.
                    If languageDictionary.ContainsKey(language.Code.ToUpper()) Then
                        languageDictionary.Remove(language.Code.ToUpper())
                    End If
                    Try
                        languageDictionary.Add(New KeyValuePair(Of String, Languages)(language.Code.ToUpper(), language))
                    Catch
                        'If a key exists, no problem, it's only once available and we ignore that.
                    End Try
                Next

                If languageDictionary.Keys.Any() Then
                    Select Case type
                        Case eLanguagesType.Ui
                            _LanguageItemsUi = languageDictionary.ToImmutable
                            ' The full list, duplicates included, is passed on for saving, not the
                            ' deduplicated dictionary.
                            SaveLanguages(items, type)
                        Case eLanguagesType.Data
                            _LanguageItemsData = languageDictionary.ToImmutable
                            SaveLanguages(items, type)
                    End Select

                Else
                    Console.WriteLine("")
                End If
                languageDictionary.Clear()
                languageDictionary = Nothing
            Catch ex As Exception
                ' A Nothing list fails at items.Count and ends up here, so the dictionaries keep
                ' their previous contents.
                DebugMessage(ex.Message, Me.SwitchName)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Matching is by substring. Each language whose code occurs anywhere in the lower-cased string
    ''' is taken, in LanguageItems order. With DE=1, EN=2 and FR=3, "de,en" gives [1, 2]. Results
    ''' are cached under the lower-cased string, so "DE,EN" reuses that entry.
    ''' </summary>
    Public Function GetLanguageIdsOfCodeString(codesString As String, type As eLanguagesType) As IEnumerable(Of Short)
        If IsNothing(_LanguageIdsOfCodesCombinations) Then _LanguageIdsOfCodesCombinations = ImmutableDictionary(Of String, ImmutableList(Of Short)).Empty

        Dim languageIds As ImmutableList(Of Short) = Nothing
        If Not _LanguageIdsOfCodesCombinations.TryGetValue(codesString.ToLower(), languageIds) Then
            Dim l As ImmutableList(Of Short).Builder, combinations As ImmutableDictionary(Of String, ImmutableList(Of Short)).Builder
            l = ImmutableList.CreateBuilder(Of Short)()
            For Each item As srStammdaten.Languages In Me.LanguageItems(type, False)
                If codesString.ToLower().Contains(item.Code.ToLower()) Then
                    ' Remove followed by Add keeps one copy of an id; a repeated id moves to the
                    ' end of the list.
                    l.Remove(CShort(item.LanguageId))
                    l.Add(CShort(item.LanguageId))
                End If
            Next
            languageIds = l.ToImmutable()
            l.Clear()
            l = Nothing

            combinations = _LanguageIdsOfCodesCombinations.ToBuilder()
            ' The immutable cache is copied to a builder, extended and swapped back in, so readers
            ' holding the old dictionary are unaffected.
            If Not combinations.ContainsKey(codesString.ToLower()) Then combinations.Add(codesString.ToLower(), languageIds)
            _LanguageIdsOfCodesCombinations = combinations.ToImmutable()
            combinations.Clear()
            combinations = Nothing
        End If
        Return languageIds
    End Function

    Public Function GetLanguageIdOfCode(code As String, type As eLanguagesType) As Short
        ' Returns the first matching id, or 0 (the Short default) when no code matches.
        Return Me.GetLanguageIdsOfCodeString(code, type).FirstOrDefault()
    End Function

    ''' <summary>
    ''' Works like GetLanguageIdsOfCodeString but yields the matching codes in upper case. For
    ''' "de;fr" with DE, EN and FR loaded, the result is ["DE", "FR"].
    ''' </summary>
    Public Function GetLanguageCodesOfCodeString(codesString As String, type As eLanguagesType) As IEnumerable(Of String)
        If IsNothing(_LanguageCodesOfCodesCombinations) Then _LanguageCodesOfCodesCombinations = ImmutableDictionary(Of String, ImmutableList(Of String)).Empty

        Dim codes As ImmutableList(Of String) = Nothing
        If Not _LanguageCodesOfCodesCombinations.TryGetValue(codesString.ToLower(), codes) Then
            Dim l As ImmutableList(Of String).Builder, combinations As ImmutableDictionary(Of String, ImmutableList(Of String)).Builder
            l = ImmutableList.CreateBuilder(Of String)()
            For Each item As srStammdaten.Languages In Me.LanguageItems(type, False)
                If codesString.ToLower().Contains(item.Code.ToLower()) Then
                    l.Remove(item.Code.ToUpper())
                    l.Add(item.Code.ToUpper())
                End If
            Next
            codes = l.ToImmutable
            l.Clear()
            l = Nothing

            combinations = _LanguageCodesOfCodesCombinations.ToBuilder()
            combinations.Add(codesString.ToLower(), codes)
            _LanguageCodesOfCodesCombinations = combinations.ToImmutable()
            combinations.Clear()
            combinations = Nothing
        End If
        Return codes
    End Function

    ''' <summary>
    ''' True only when both the Ui and the Data file are present.
    ''' </summary>
    Public Function LanguagesFilesExists() As Boolean
        Return File.Exists(ConcatPath(Me.PathBaseData, $"Base\LanguagesUi.bin")) AndAlso File.Exists(ConcatPath(Me.PathBaseData, $"Base\LanguagesData.bin"))
    End Function

#End Region

#Region "Localisation/Labels"

    Public Function HasLabels() As Boolean
        ' False while _LabelItems is Nothing or holds no keys.
        Return Not IsNothing(_LabelItems) AndAlso Not _LabelItems.Keys.IsEmpty(Of String)()
    End Function

    ''' <summary>
    ''' The getter looks up the lower-cased key and returns the entry for the requested language, or
    ''' Nothing when the key or the language is absent. A languageId of zero or below means the
    ''' current language. The setter writes only when no entry exists or Wert differs; because
    ''' comparison ignores case, "Save" to "SAVE" is not written.
    ''' </summary>
    Public Property LabelItem(key As String, Optional languageId As Short = -1) As LabelModelSimple
        Get
            If IsInDesignMode() Then
                ' At design time a placeholder is returned that carries the key as both Id and
                ' Schluessel.
                Return New LabelModelSimple() With {
                .Id = key,
                .Schluessel = key,
                .LanguageId = languageId
            }
            End If

            If languageId <= 0 Then languageId = LanguageTools.CurrentLanguageId

            Dim values As ImmutableList(Of LabelModelSimple) = Nothing
            Dim items = Me.LabelItems(False) ' Nothing while no labels could be loaded
            If Not IsNothing(items) AndAlso items.TryGetValue(key.ToLower(), values) Then
                Return values.FirstOrDefault(Function(m) m.LanguageId = languageId)
            End If
            Return Nothing
        End Get
        Set(value As LabelModelSimple)
            If languageId <= 0 Then languageId = LanguageTools.CurrentLanguageId
            Dim currentValue = Me.LabelItem(key, languageId)
            If IsNothing(currentValue) OrElse currentValue.Wert <> value.Wert Then
                Me.AddOrUpdateLabelItem(value, True, "")
            End If
        End Set
    End Property

    ''' <summary>
    ''' With force True, the local Labels.bin is skipped and the service is preferred when the
    ''' instance is online.
    ''' </summary>
    Public Sub ReloadLabelItems(Optional force As Boolean = False)
        LoadLabelItemsOnline(force)
    End Sub

    ''' <summary>
    ''' A forced load runs only when the service is reachable; otherwise the local files are tried
    ''' first.
    ''' </summary>
    Public Sub InitializeLabelItems()
        Dim instance As ServiceInstance = Services.Instances(Me.SwitchName)
        Dim connected As Boolean
        If instance.IsOnline(connected, "") Then
            LoadLabelItemsOnline(True)
        Else
            LoadLabelItemsOnline(False)
        End If
    End Sub

    ''' <summary>
    ''' Sources are tried in order: the local Labels.bin, then the repository copy under
    ''' ApplicationPath, then the service. Each file is used only if it is longer than 50 bytes and
    ''' was written within the last 90 days, so a file written 100 days ago is skipped.
    ''' </summary>
    Private Sub LoadLabelItemsOnline(Optional force As Boolean = False)
        Dim instance As ServiceInstance = Services.Instances(Me.SwitchName)

        Dim labelsFile As New FileInfo(ConcatPath(Me.PathBaseData, $"Base\Labels.bin"))
        Dim addedLabelsFileInfo As New FileInfo(ConcatPath(Paths.ApplicationPath(), $"Repository\{Me.SwitchName}\Base\Labels.bin"))

        Dim allLabels As IEnumerable(Of LabelModelSimple)

        If Not force AndAlso labelsFile.Exists AndAlso labelsFile.Length > 50 Then
            If labelsFile.LastWriteTime > Date.Now.AddDays(-90) Then
                Dim errMsg As String = String.Empty
                allLabels = labelsFile.ReadBinary(Of IEnumerable(Of LabelModelSimple))(errMsg)
                ' An unreadable file falls through to the next source. Only labels with Status 1
                ' are used.
                If Not IsNothing(allLabels) Then
                    allLabels = allLabels.Where(Function(m) m.Status = 1)
                    Me.FillLabels(allLabels)
                    Exit Sub
                End If
            End If
        End If

        Dim loadOnline As Boolean
        ' loadOnline is set only for a forced call on a reachable instance, and it then also skips
        ' the repository copy.
        If force Then
            Dim connected As Boolean, errMsg As String = ""
            If IsOnline(connected, errMsg) Then
                loadOnline = True
            End If
        End If

        If Not loadOnline AndAlso addedLabelsFileInfo.Exists AndAlso addedLabelsFileInfo.Length > 50 Then
            If addedLabelsFileInfo.LastWriteTime > Date.Now.AddDays(-90) Then
                Dim errMsg As String = String.Empty
                allLabels = addedLabelsFileInfo.ReadBinary(Of IEnumerable(Of LabelModelSimple))(errMsg)
                If Not IsNothing(allLabels) Then
                    allLabels = allLabels.Where(Function(m) m.Status = 1)
                    Me.FillLabels(allLabels)
                    Exit Sub
                End If
            End If
        End If


        Dim isConnected As Boolean
        ' Reached when both files were unusable or skipped. If the instance is offline, an empty
        ' label set is filled.
        If instance.IsOnline(isConnected, "") Then
            Dim ws As Isr2StammdatenClient = instance.wsStammdaten
            allLabels = Nothing
            Try
                Try
                    Dim errMsg As String = ""
                    allLabels = ws.GetLabelItemsShort(0, "mSecureReader.", errMsg)
                Catch ex As Exception
                    DebugMessage(ex, Me.SwitchName, Nothing)
                End Try
                ' If the request failed, allLabels is Nothing and this Where throws. The outer
                ' Catch records it, and neither the save nor the fill runs.
                allLabels = allLabels.Where(Function(m) m.Status = 1)
                ' Saving before filling lets the next non-forced load read these labels from disk.
                SaveLabels(allLabels)

                Me.FillLabels(allLabels)
            Catch ex As Exception
                AddProtocolAsync(clsEnumeratorseProtocol_Type.Err, "LoadLabelItems()", "could Not load Labels online", ex.Message, "", Me.SwitchName, "", "", "", "", "", "", "", "", "")
            End Try
            ws = Nothing
        Else
            Me.FillLabels(Enumerable.Empty(Of LabelModelSimple))
        End If
        instance = Nothing
    End Sub

    Private Sub EnsureLabelItemsAsync()
        ' Runs synchronously and non-forced, and only when no labels are loaded.
        If Not Me.HasLabels() Then Me.LoadLabelItemsOnline()
    End Sub

    Private Sub SaveLabels(items As IEnumerable(Of LabelModelSimple))
        Try
            Dim list = items.ToList()
            Dim errMsg As String = ""
            ' The list is materialised first so that the binary write sees a fixed set of items.
            ' An exception is recorded through AddProtocolAsync rather than rethrown.
            list.SaveBinary(ConcatPath(Me.PathBaseData, "Base\Labels.bin"), errMsg)
        Catch ex As Exception
            AddProtocolAsync(clsEnumeratorseProtocol_Type.Err, "SaveLabels()", "could Not save Labels locally", ex.Message, "", Me.SwitchName, ConcatPath(PathBaseData, $"Base\Labels.bin"), "", "", "", "", "", "", "", "")
        End Try
    End Sub

    ''' <summary>
    ''' Loads the Labels async
    ''' </summary>
    Private Sub LoadLabelItemsAsync()
        Dim ws As Isr2StammdatenClient = Services.Instances(SwitchName).wsStammdaten
        ' The handler is attached before the online check, so it is in place whether or not a
        ' request is started. The result arrives at wsStammdaten_GetLabelItemsShort, with
        ' InstanceId passed as the user state.
        AddHandler ws.GetLabelItemsShortCompleted, AddressOf wsStammdaten_GetLabelItemsShort
        Try
            Dim connected As Boolean, errMsg As String = ""
            If IsOnline(connected, errMsg) Then
                ws.GetLabelItemsShortAsync(0, "mSecureReader.", "", Me.InstanceId)
            End If
        Catch ex As Exception
            DebugMessage(ex, Me.SwitchName, Nothing)
            Exit Sub
        End Try
        ws = Nothing
    End Sub

#End Region

End Class
