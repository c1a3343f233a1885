' Resolves display texts by key and language from the label store of a switch instance, falls back
' to built-in German defaults, and writes missing or still-untranslated entries back into the
' store. The DefaultText helpers map an enum value to a store key and a fallback text, pass both
' to Text, and then fill the placeholders with String.Format or Replace. Text first resolves the
' master-language entry by recursion and uses it as the fallback for other languages; a
' target-language copy made from that fallback is marked with a leading "[CODE]". Untranslateds
' finds entries that are missing or still carry such a marker, and TranslateUntranslateds walks
' that list, raising progress events and writing each result through AddOrUpdate. Option Compare
' Text makes every = and <> string comparison in this module case-insensitive.
Option Compare Text

Imports System.Threading
Imports mSecureReaderDataAccess.srStammdaten
Imports veldeDor.Library.mExtenders
Imports System.Collections.Immutable

Namespace DataClasses
    Public Module LabelTools

        ''' <summary>
        ''' Values are grouped by purpose: 1 is a caption, the 10s are titles, the 50s are
        ''' validation messages, the 100s are questions and the 150s are status and error messages.
        ''' DefaultText maps each value to a store key and a German fallback.
        ''' </summary>
        Public Enum eDefaultTextType
            ErrorCaption = 1
            NewItemTitle = 10
            RelateItemTitle = 11
            RequiredFieldValidationError = 50
            UniqueValueFieldValidationError = 51
            RangeValidationError = 51
            ValidDataValidationError = 52
            DeleteQuestion = 100
            DeleteQuestionNeutral = 101
            Question = 110
            SaveOk = 150
            DeleteOk = 151
            Ok = 152
            Info = 153
            Loading = 154
            SaveErrorGeneralMessage = 158
            SaveError = 159
            [Error] = 160
            ConnectionError = 161
        End Enum

        ''' <summary>
        ''' Looks up the store instance for the switch name and asks it whether it holds labels.
        ''' </summary>
        Public Function HasLabels(switchName As String) As Boolean
            Return Datas.Instances(switchName).HasLabels()
        End Function

        ''' <summary>
        ''' Each case passes a key under "mSecureReader.DefaultTexts." and a German fallback to
        ''' Text, and returns the text with its placeholders still in place for the caller to fill.
        ''' An omitted languageId arrives as 0, which Text treats as the current language. The store
        ''' keys for DeleteQuestionNeutral and Question end in "Simple" rather than the enum name.
        ''' </summary>
        Public Function DefaultText(type As LabelTools.eDefaultTextType, Optional languageId As Short = Nothing, Optional switchName As String = "") As String
            Select Case type
                Case eDefaultTextType.ErrorCaption 'Fehlercaption
                    Return Text("mSecureReader.DefaultTexts.ErrorCaption", "Fehler", languageId, switchName)
                Case eDefaultTextType.NewItemTitle '  Neu: '%'
                    Return Text("mSecureReader.DefaultTexts.NewItemTitle", "neue '{0}'", languageId, switchName)
                Case eDefaultTextType.RelateItemTitle '  %' hinzufügen (verbinden)
                    Return Text("mSecureReader.DefaultTexts.RelateItemTitle", "'{0}' hinzufügen (verbinden)", languageId, switchName)
                Case eDefaultTextType.RequiredFieldValidationError '  '%' darf nicht leer sein!
                    Return Text("mSecureReader.DefaultTexts.RequiredFieldValidationError", "'{0}' darf nicht leer sein!", languageId, switchName)
                Case eDefaultTextType.UniqueValueFieldValidationError '  Es existiert schon ein '%3'-Datensatz mit '%1' = '%2'!
                    ' The fallback text expects the field in {0}, the value in {1} and the item
                    ' type in {2}, which is the argument order
                    ' DefaultTextUniqueValueFieldValidationError uses.
                    Return Text("mSecureReader.DefaultTexts.UniqueValueFieldValidationError", "Es existiert schon ein '{2}'-Datensatz mit '{0}' = '{1}!", languageId, switchName)
                Case eDefaultTextType.ValidDataValidationError '  Der Wert '%2' für '%1' ist ungültig!%3
                    ' The vbCrLf puts the {2} text on its own line below the main message.
                    Return Text("mSecureReader.DefaultTexts.ValidDataValidationError", "Der Wert '{1}' für '{0}' ist ungültig!" & vbCrLf & "{2}", languageId, switchName)
                Case eDefaultTextType.DeleteQuestion '  Wollen Sie '%' wirklich löschen?
                    Return Text("mSecureReader.DefaultTexts.DeleteQuestion", "Wollen Sie '{0}' wirklich löschen?", languageId, switchName)
                Case eDefaultTextType.DeleteQuestionNeutral '  Wirklich löschen?
                    Return Text("mSecureReader.DefaultTexts.DeleteQuestionSimple", "Wirklich löschen?", languageId, switchName)
                Case eDefaultTextType.Question '  Frage
                    Return Text("mSecureReader.DefaultTexts.QuestionSimple", "Frage", languageId, switchName)
                Case eDefaultTextType.SaveOk '  Gespeichert am %1, um %2 Uhr.
                    Return Text("mSecureReader.DefaultTexts.SaveOK", "Gespeichert am {0}, um {1} Uhr.", languageId, switchName)
                Case eDefaultTextType.Ok '  Ok
                    Return Text("mSecureReader.DefaultTexts.OK", "OK", languageId, switchName)
                Case eDefaultTextType.Info '  Info
                    Return Text("mSecureReader.DefaultTexts.Info", "Info", languageId, switchName)
                Case eDefaultTextType.Loading '  Wird aktualisiert...
                    Return Text("mSecureReader.DefaultTexts.Loading", "aktualisiere...", languageId, switchName)
                Case eDefaultTextType.DeleteOk '  Gelöscht am %1, um %2 Uhr.
                    Return Text("mSecureReader.DefaultTexts.DeleteOk", "Gelöscht am {0}, um {1} Uhr.", languageId, switchName)
                Case eDefaultTextType.SaveError '  Fehler beim Speichern: %1
                    Return Text("mSecureReader.DefaultTexts.SaveError", "Fehler beim Speichern: {0}", languageId, switchName)
                Case eDefaultTextType.Error '  Fehler
                    Return Text("mSecureReader.DefaultTexts.Error", "Fehler", languageId, switchName)
                ' This text uses the "$[ERROR]" token instead of a {0} slot;
                ' DefaultTextConnectionError swaps it in with Replace.
                Case eDefaultTextType.ConnectionError '  Verbindungsfehler $[ERROR].
                    Return Text("mSecureReader.DefaultTexts.ConnectionError", "Verbindungsfehler: $[ERROR]", languageId, switchName)
                Case eDefaultTextType.SaveErrorGeneralMessage 'Nicht gespeichert
                    Return Text("mSecureReader.DefaultTexts.SaveErrorGeneralMessage", "Nicht gespeichert.", languageId, switchName)
                ' Reached only for integers cast to the enum that no case covers. For example,
                ' CType(7, eDefaultTextType) returns "unkonw DefaultTextType '7'!".
                Case Else
                    Return "unkonw DefaultTextType '" & type & "'!"
            End Select
        End Function

        ''' <summary>
        ''' Builds the key from the type name and uses the name itself as the fallback. For example,
        ''' "Order" looks up "mSecureReader.DefaultTexts.ItemType.Order", and if no entry exists,
        ''' "Order" is stored and returned.
        ''' </summary>
        Public Function ItemTypeNameText(itemTypeName As String, Optional languageId As Short = Nothing, Optional switchName As String = "") As String
            Return Text("mSecureReader.DefaultTexts.ItemType." & itemTypeName, itemTypeName, languageId, switchName)
        End Function

        ''' <summary>
        ''' The type name is translated first and then put into the title. With the built-in
        ''' fallback, "Order" becomes "neue 'Order'".
        ''' </summary>
        Public Function DefaultTextNewItem(itemTypeName As String, Optional languageId As Short = Nothing, Optional switchName As String = "") As String
            Dim itemName As String = ItemTypeNameText(itemTypeName, languageId, switchName)
            Return String.Format(DefaultText(eDefaultTextType.NewItemTitle, languageId, switchName), itemName)
        End Function

        Public Function DefaultTextRelateItem(itemTypeName As String, Optional languageId As Short = Nothing, Optional switchName As String = "") As String
            Dim itemName As String = ItemTypeNameText(itemTypeName, languageId, switchName)
            Return String.Format(DefaultText(eDefaultTextType.RelateItemTitle, languageId, switchName), itemName)
        End Function

        Public Function DefaultTextRequiredFieldValidationError(fieldName As String, Optional languageId As Short = Nothing, Optional switchName As String = "") As String
            Return String.Format(DefaultText(eDefaultTextType.RequiredFieldValidationError, languageId, switchName), fieldName)
        End Function

        ''' <summary>
        ''' Only the type name is translated, through ItemTypeNameText; the field name and value are
        ''' inserted as passed.
        ''' </summary>
        Public Function DefaultTextUniqueValueFieldValidationError(fieldName As String, value As String, typeName As String, Optional languageId As Short = Nothing, Optional switchName As String = "") As String
            Return String.Format(DefaultText(eDefaultTextType.UniqueValueFieldValidationError, languageId, switchName), fieldName, value, ItemTypeNameText(typeName, languageId, switchName))
        End Function

        Public Function DefaultTextRangeValidationError(fieldName As String, minValue As String, maxValue As String, Optional languageId As Short = Nothing, Optional switchName As String = "") As String
            Return String.Format(DefaultText(eDefaultTextType.UniqueValueFieldValidationError, languageId, switchName), fieldName, minValue, maxValue)
        End Function
        Public Function DefaultTextValidDataValidationError(objectName As String, Optional languageId As Short = Nothing, Optional switchName As String = "") As String
            Return String.Format(DefaultText(eDefaultTextType.ValidDataValidationError, languageId, switchName), objectName)
        End Function

        Public Function DefaultTextQuestion(Optional languageId As Short = Nothing, Optional switchName As String = "") As String
            Return DefaultText(eDefaultTextType.Question, languageId, switchName)
        End Function

        ''' <summary>
        ''' This overload takes no object name, so it returns the neutral question; the overload
        ''' below names the object.
        ''' </summary>
        Public Function DefaultTextDeleteQuestion(Optional languageId As Short = Nothing, Optional switchName As String = "") As String
            Return DefaultText(eDefaultTextType.DeleteQuestionNeutral, languageId, switchName)
        End Function

        Public Function DefaultTextDeleteQuestion(objectName As String, Optional languageId As Short = Nothing, Optional switchName As String = "") As String
            Return String.Format(DefaultText(eDefaultTextType.DeleteQuestion, languageId, switchName), objectName)
        End Function

        ''' <summary>
        ''' The date fills {0} with the pattern "dd.MM.yyyy" and the time fills {1} with "HH:mm:ss",
        ''' both through ExtendDateTime.
        ''' </summary>
        Public Function DefaultTextSaveOk(timestamp As DateTime, Optional languageId As Short = Nothing, Optional switchName As String = "") As String
            Return String.Format(DefaultText(eDefaultTextType.SaveOk, languageId, switchName), ExtendDateTime.FormatDate(timestamp, "dd.MM.yyyy"), ExtendDateTime.FormatTime(timestamp, "HH:mm:ss"))
        End Function

        Public Function DefaultTextOk(Optional languageId As Short = Nothing, Optional switchName As String = "") As String
            Return DefaultText(eDefaultTextType.Ok, languageId, switchName)
        End Function

        Public Function DefaultTextInfo(Optional languageId As Short = Nothing, Optional switchName As String = "") As String
            Return DefaultText(eDefaultTextType.Info, languageId, switchName)
        End Function

        Public Function DefaultTextLoading(Optional languageId As Short = Nothing, Optional switchName As String = "") As String
            Return DefaultText(eDefaultTextType.Loading, languageId, switchName)
        End Function

        Public Function DefaultTextDeleteOk(timestamp As DateTime, Optional languageId As Short = Nothing, Optional switchName As String = "") As String
            Return String.Format(DefaultText(eDefaultTextType.DeleteOk, languageId, switchName), ExtendDateTime.FormatDate(timestamp, "dd.MM.yyyy"), ExtendDateTime.FormatTime(timestamp, "HH:mm:ss"))
        End Function

        Public Function DefaultTextConnectionError(connectionMessage As String, Optional languageId As Short = Nothing, Optional switchName As String = "") As String
            ' Replace is used instead of String.Format, so braces inside connectionMessage are
            ' left alone. The "$[Url]" token is not in the built-in fallback, so the second
            ' Replace only changes stored texts that contain it.
            Return Replace(Replace(DefaultText(eDefaultTextType.ConnectionError, languageId, switchName), "$[ERROR]", connectionMessage), "$[Url]", Services.Instances(switchName).Item(False))
        End Function

        Public Function DefaultTextError(Optional languageId As Short = Nothing, Optional switchName As String = "") As String
            Return DefaultText(eDefaultTextType.Error, languageId, switchName)
        End Function

        Public Function DefaultTextSaveError(errorMsg As String, Optional languageId As Short = Nothing, Optional switchName As String = "") As String
            Return String.Format(DefaultText(eDefaultTextType.SaveError, languageId, switchName), errorMsg)
        End Function

        Public Function DefaultTextSaveErrorGeneralMessage(Optional languageId As Short = Nothing, Optional switchName As String = "") As String
            Return DefaultText(eDefaultTextType.SaveErrorGeneralMessage, languageId, switchName)
        End Function

        ''' <summary>
        ''' Returns the stored text for the key and language. If there is none, it stores the
        ''' fallback (marked for non-master languages) and returns that. Non-master calls recurse
        ''' exactly once into the master language, because the inner call has isMasterLanguage set
        ''' to True.
        ''' </summary>
        Public Function Text(key As String, defaultValue As String, Optional languageId As Short = Nothing, Optional switchName As String = "") As String
            ' In design mode the store is never touched and the fallback is returned as given.
            If AppCore.IsInDesignMode() Then
                Return defaultValue
            End If
            If IsNothing(key) Then
                Return defaultValue
            End If
            Dim resultText As String = defaultValue
            ' Both 0, which is what an omitted Optional Short gives, and negative ids select the
            ' current language.
            If languageId <= 0 Then
                languageId = LanguageTools.CurrentLanguageId
            End If
            ' The prefix check lowercases the key, so "Foo.Bar" becomes "mSecureReader.Foo.Bar"
            ' while "MSECUREREADER.Foo" is kept unchanged.
            If Not key.ToLower.StartsWith("msecurereader.") Then
                key = "mSecureReader." & key
            End If
            Dim languageCode As String = GetLanguageCodeOfLanguageId(languageId)
            Dim languageIsoCode As String = GetLanguageIsoCodeOfLanguageId(languageId)
            Dim masterLanguageCode As String = GetLanguageCodeOfLanguageId(LanguageTools.LanguageIdMaster)
            Dim isMasterLanguage As Boolean = languageId.Equals(LanguageTools.LanguageIdMaster)
            Dim defaultValueMasterLanguage As String = Nothing
            ' The master-language text is resolved first, which creates it from defaultValue if
            ' needed. It then becomes the fallback for this language, so a stored master
            ' translation wins over the caller's fallback.
            If Not isMasterLanguage Then
                defaultValueMasterLanguage = Text(key, defaultValue, LanguageTools.LanguageIdMaster, switchName)
            Else
                defaultValueMasterLanguage = defaultValue
            End If

            Dim item As LabelModelSimple = Datas.Instances(switchName).LabelItem(key, languageId)
            ' AndAlso binds tighter than OrElse. The branch is taken when no entry exists, when
            ' the entry is empty while the master text is not, or when the entry still starts with
            ' this language's "[CODE]" marker.
            If IsNothing(item) OrElse
                    ((Len(item.Wert) = 0 AndAlso Len(defaultValueMasterLanguage) > 0 OrElse
                        (item.Wert.StartsWith("[" & languageCode & "]", StringComparison.OrdinalIgnoreCase)))) Then
                ' The fallback for a non-master language is the master text with any master marker
                ' removed.
                If Not isMasterLanguage Then
                    If defaultValueMasterLanguage.StartsWith("[" & masterLanguageCode & "]", StringComparison.OrdinalIgnoreCase) Then
                        defaultValueMasterLanguage = Trim(Replace(defaultValueMasterLanguage, "[" & masterLanguageCode & "]", ""))
                    End If
                    defaultValue = defaultValueMasterLanguage
                    ' resultText still holds the caller's fallback here. It is replaced by a
                    ' marked copy only when it is blank or equals the master text, ignoring case.
                    ' For example, with code "EN" and master text "Fehler", the fallback "Fehler"
                    ' becomes "[EN] Fehler", while a caller fallback of "Error" is kept unmarked.
                    If (Len(Trim(resultText)) = 0 OrElse resultText = defaultValue) AndAlso Not String.IsNullOrEmpty(defaultValueMasterLanguage) Then
                        resultText = "[" & languageCode & "] " & defaultValue
                    End If
                Else
                    If resultText.StartsWith("[" & masterLanguageCode & "]", StringComparison.OrdinalIgnoreCase) Then
                        resultText = Trim(Replace(resultText, "[" & masterLanguageCode & "]", ""))
                    End If
                End If

                ' The text is written back with the master text as the master-language value, so
                ' AddOrUpdate can create the master entry too if it is still missing.
                item = AddOrUpdate(key, languageId, resultText, 1, switchName, defaultValue)

                ' Only the master marker is removed before returning. A non-master result keeps
                ' its "[CODE]" prefix in the returned text, so it shows as untranslated.
                If resultText.StartsWith("[" & masterLanguageCode & "]", StringComparison.OrdinalIgnoreCase) Then
                    resultText = Trim(Replace(resultText, "[" & masterLanguageCode & "]", ""))
                End If
                Return resultText
            Else
                ' A found entry is returned without the first matching marker from
                ' CurrentLanguageCodes. The trimmed text is also assigned back to item.Wert.
                If item.Wert.StartsWith("[") Then
                    For Each ltp As String In LanguageTools.CurrentLanguageCodes
                        If item.Wert.StartsWith("[" & ltp & "]", StringComparison.CurrentCultureIgnoreCase) Then
                            item.Wert = Trim(item.Wert.Substring(Len("[" & ltp & "]")))
                        End If
                    Next
                End If
                Return item.Wert
            End If
        End Function

        ''' <summary>
        ''' Builds a new LabelModelSimple on every call and puts it into the store under the key and
        ''' language. All languages of a key share one Id, which is taken from the master entry. For
        ''' a non-master language without a master entry, the master entry is created first by
        ''' recursion.
        ''' </summary>
        Public Function AddOrUpdate(key As String, languageId As Short, value As String, state As Short, switchName As String, Optional valueInMasterLanguage As String = "") As LabelModelSimple
            Dim item As LabelModelSimple = Nothing
            Dim isNewItem As Boolean = False
            ' Calls for the master language keep this fresh Guid.
            Dim itemId As String = Guid.NewGuid.ToString
            Dim languageCode As String = GetLanguageCodeOfLanguageId(languageId)
            If Not languageId.Equals(LanguageTools.LanguageIdMaster) Then
                Dim masterLanguageItem As LabelModelSimple = Datas.Instances(switchName).LabelItem(key, LanguageTools.LanguageIdMaster)
                If Not IsNothing(masterLanguageItem) Then
                    itemId = masterLanguageItem.Id
                    isNewItem = False
                Else
                    isNewItem = True
                    ' The master entry is created from valueInMasterLanguage, or from value if
                    ' that is empty. Any leading marker for the target language is removed, so
                    ' "[EN] Save" becomes "Save" in the master language.
                    If Len(valueInMasterLanguage) = 0 Then
                        valueInMasterLanguage = value
                    End If

                    If valueInMasterLanguage.StartsWith("[" & languageCode & "]") Then
                        valueInMasterLanguage = Trim(valueInMasterLanguage.Substring(Len("[" & languageCode & "]")))
                    End If

                    masterLanguageItem = AddOrUpdate(key, LanguageTools.LanguageIdMaster, valueInMasterLanguage, state, switchName, "")
                    itemId = masterLanguageItem.Id
                End If
            End If
            item = New LabelModelSimple
            With item
                .Id = itemId
                .Status = 1
                .LanguageId = languageId
                .UpdTime = Now
                .UpdUser = Services.Instances(switchName).Username
                ' CrTime is set only in the branch that had to create the master entry.
                If isNewItem Then
                    .CrTime = Now
                End If
                .Schluessel = key
                .Wert = value
            End With
            Datas.Instances("").LabelItem(item.Schluessel, item.LanguageId) = item
            Return item
        End Function

        ''' <summary>
        ''' Builds the full list from Untranslateds and then counts it, so it costs the same as
        ''' Untranslateds.
        ''' </summary>
        Public Function UntranslatedsCount(Optional languageIds As List(Of Short) = Nothing, Optional switchName As String = "") As Integer
            Return Untranslateds(languageIds, switchName).Count2(Of LabelModelSimple)()
        End Function

        ''' <summary>
        ''' A key that is untranslated in several languages appears only once.
        ''' </summary>
        Public Function UntranslatedKey(Optional languageIds As List(Of Short) = Nothing, Optional switchName As String = "") As List(Of String)
            Return Untranslateds(languageIds, switchName).Select(Function(lbl) lbl.Schluessel).Distinct().ToList()
        End Function

        ''' <summary>
        ''' Lists the entries that still need translating. These are existing entries that are empty
        ''' or marked with "[CODE]", plus entries built in memory for languages that have no entry.
        ''' The built entries are not written to the store.
        ''' </summary>
        Public Function Untranslateds(Optional languageIds As List(Of Short) = Nothing, Optional switchName As String = "") As List(Of LabelModelSimple)
            ' An empty switch name means the current switch of AppCore.
            If Len(switchName) = 0 Then
                switchName = AppCore.CurrentSwitchName
            End If
            ' When no list is given, the ids of active non-master UI languages are collected.
            If IsNothing(languageIds) Then
                languageIds = Datas.Instances(switchName).LanguageItemsUi().ToList().Where(Function(l) l.LanguageId <> LanguageTools.LanguageIdMaster AndAlso l.Status.ToBoolean).Select(Function(l) CShort(l.LanguageId)).ToList()

            End If
            Dim result As List(Of LabelModelSimple)
            Dim untranslatedList As ImmutableList(Of LabelModelSimple).Builder = ImmutableList.CreateBuilder(Of LabelModelSimple)()
            Dim item As LabelModelSimple = Nothing
            Dim itemMasterLanguage As LabelModelSimple = Nothing
            Dim languageCode As String = String.Empty
            Dim isoCode As String = String.Empty
            Dim languageItems As List(Of Languages) = Datas.Instances(switchName).LanguageItemsUi().ToList()
            ' Each value holds one key's entries across languages. A key with no master-language
            ' entry is skipped completely.
            For Each itemType As ImmutableList(Of LabelModelSimple) In Datas.Instances(switchName).LabelItems().Values

                itemMasterLanguage = itemType.FirstOrDefault(Function(m) m.LanguageId = LanguageTools.LanguageIdMaster)
                If Not IsNothing(itemMasterLanguage) Then
                    For Each lngId As Languages In languageItems
                        ' Both the language code and the ISO code are upper-cased, so a marker
                        ' using either form is recognised.
                        languageCode = LanguageTools.GetLanguageCodeOfLanguageId(lngId.LanguageId).ToUpper
                        isoCode = LanguageTools.GetLanguageIsoCodeOfLanguageId(lngId.LanguageId).ToUpper
                        item = itemType.FirstOrDefault(Function(m) m.LanguageId = lngId.LanguageId)
                        If Not IsNothing(item) Then
                            ' An entry counts as untranslated if it is blank while the master text
                            ' is not, or if it starts with either marker, with or without a space
                            ' before the master text.
                            If (Len(Trim(item.Wert)) = 0 AndAlso Len(Trim(itemMasterLanguage.Wert)) > 0) OrElse
                                    (item.Wert.StartsWith("[" & languageCode & "]") OrElse
                                    item.Wert.StartsWith("[" & isoCode & "]") OrElse
                                item.Wert = "[" & languageCode & "] " & itemMasterLanguage.Wert OrElse
                                item.Wert = "[" & languageCode & "]" & itemMasterLanguage.Wert OrElse
                                item.Wert = "[" & isoCode & "] " & itemMasterLanguage.Wert OrElse
                                item.Wert = "[" & isoCode & "]" & itemMasterLanguage.Wert) Then

                                untranslatedList.Add(item)
                            End If
                        Else
                            ' Languages with no entry get a copy of the master item with that
                            ' language's id and a marked master text. For example, code "EN" and
                            ' master "Speichern" give "[EN] Speichern".
                            item = New LabelModelSimple
                            Dim _msg As String = String.Empty
                            itemMasterLanguage.CopyValues(item, True, True, _msg)
                            item.LanguageId = lngId.LanguageId
                            item.Wert = "[" & languageCode & "] " & itemMasterLanguage.Wert
                            untranslatedList.Add(item)
                        End If
                    Next
                End If
            Next
            ' If the builder cannot be turned into a List, an empty list is returned. The builder
            ' is then cleared.
            Try
                result = untranslatedList.ToList
            Catch ex As Exception
                result = New List(Of LabelModelSimple)
            Finally
                untranslatedList.Clear()
                untranslatedList = Nothing
            End Try
            Return result
        End Function

        ''' <summary>
        ''' The arguments are min, current, max, a message and the caller's userState. When
        ''' TranslateUntranslatedsAsync is used, handlers run on the worker thread.
        ''' </summary>
        Public Event TranslateUntranslateds_Progress(min As Integer, current As Integer, max As Integer, msg As String, userState As Object)
        ''' <summary>
        ''' Returns at once without waiting for the thread. The end of the work is signalled only by
        ''' the last progress event, which reports 100 of 100.
        ''' </summary>
        Public Sub TranslateUntranslatedsAsync(switchname As String, Optional userState As Object = Nothing)
            Dim t As New Thread(Sub() TranslateUntranslateds(switchname, userState))
            t.Name = "TranslateUntranslatedsAsync()"
            t.Start()
        End Sub


        ''' <summary>
        ''' Walks the untranslated list, raising one progress event per entry, and writes each
        ''' result back through AddOrUpdate.
        ''' </summary>
        Public Sub TranslateUntranslateds(switchname As String, Optional userState As Object = Nothing)
            RaiseEvent TranslateUntranslateds_Progress(0, 1, 100, "Initialize Translation...", userState)
            Dim instance As DatasInstance = Datas.Instances(switchname)
            Dim untranslatedItems As List(Of LabelModelSimple) = Untranslateds()
            Dim languageCode As String = String.Empty
            Dim labelItem As LabelModelSimple = Nothing
            Dim languageIsoCode As String = GetLanguageIsoCodeOfLanguageId(LanguageTools.LanguageIdMaster)
            Dim translatedText As String = String.Empty
            Dim progressCount As Integer = 0
            ' The progress maximum is the number of entries, so current runs from 1 to that count.
            Dim maxProgressCount As Integer = untranslatedItems.Count2(Of LabelModelSimple)()
            For Each itrans In untranslatedItems
                progressCount += 1
                ' The marker written for this entry uses the upper-cased ISO code, which
                ' Untranslateds also recognises.
                languageCode = GetLanguageIsoCodeOfLanguageId(itrans.LanguageId).ToUpper

                RaiseEvent TranslateUntranslateds_Progress(0, progressCount, maxProgressCount, "Translate '" & itrans.Schluessel & "' (" & languageCode & ")", userState)
                ' Untranslateds adds the entries of one key one after another, so the master entry
                ' is looked up once for each run of the same key.
                If IsNothing(labelItem) OrElse Not labelItem.Schluessel.Equals(itrans.Schluessel) Then
                    labelItem = instance.LabelItem(itrans.Schluessel, LanguageTools.LanguageIdMaster)
                End If
                ' Master texts of three or fewer characters after trimming are skipped. For
                ' example, "OK" is never written back.
                If Not IsNothing(labelItem) AndAlso Len(Trim(labelItem.Wert)) > 3 Then
                    translatedText = ""
                    If ExtendStrings.RemoveSigns(translatedText, True).Equals(ExtendStrings.RemoveSigns(labelItem.Wert, True), StringComparison.OrdinalIgnoreCase) Then
                        translatedText = "[" & languageCode & "] " & labelItem.Wert
                    End If

                    ' The master entry exists at this point, so AddOrUpdate reuses its Id. The
                    ' master's status and text are passed along as well.
                    AddOrUpdate(itrans.Schluessel, itrans.LanguageId, translatedText, labelItem.Status, switchname, labelItem.Wert)
                End If
            Next
            instance = Nothing
            RaiseEvent TranslateUntranslateds_Progress(0, 100, 100, "Translation finidhed.", userState)
        End Sub

    End Module
End Namespace
