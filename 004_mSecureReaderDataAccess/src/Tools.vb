' Fills "$[name]" tags in template text with values. One overload looks tags up as keys of a JSON
' token and also supplies the current date and date-time. The other takes the values from a
' product record, turns unknown tags into a warning, and then hands the two date tags to the JSON
' overload with no token. Option Compare Text makes each Replace call match tags without regard to
' case, so "$[ID]" is filled by the "id" branch.
Option Compare Text

Imports Newtonsoft.Json.Linq

Public Module Tools

    ''' <summary>
    ''' Pulls every tag out first, then replaces each in turn. If a tag occurs twice, the first
    ''' Replace fills all of its copies, so the repeat finds nothing to change.
    ''' </summary>
    Public Function ReplacePlaceholders(patternData As String, objectData As JToken) As String
        '#####################################################
        Dim PlaceHolder As String = String.Empty
        Dim PlaceHolders As List(Of String) = veldeDor.Library.mExtenders.ExtendStrings.ExtractPlaceholders(patternData, "\$\[", "\]")

        For Each PlaceHolderTag In PlaceHolders
            ' Cuts off the leading "$[" and the trailing "]". For example, "$[Title]" has length
            ' 8, so Substring(2, 5) gives "Title".
            PlaceHolder = PlaceHolderTag.Substring(2, Len(PlaceHolderTag) - 3)
            Select Case PlaceHolder.ToLower
                Case "date.now"
                    patternData = Replace(patternData, "$[date.now]", veldeDor.Library.mExtenders.ExtendDateTime.FormatDate(Date.Now, "dd.MM.yyyy"))
                Case "datetime.now"
                    patternData = Replace(patternData, "$[datetime.now]", veldeDor.Library.mExtenders.ExtendDateTime.FormatDateTime(Date.Now, "dd.MM.yyyy HH:mm:ss"))
                Case Else
                    ' With no token, tags other than the two date tags stay in the text untouched.
                    ' The product overload relies on this when it calls here with Nothing.
                    If Not IsNothing(objectData) Then
                        ' Looks the tag name up as a key of the token and passes an empty string
                        ' as the default. The tag as written in the text is replaced, so its
                        ' original case is kept.
                        patternData = Replace(patternData, PlaceHolderTag, veldeDor.Library.mExtenders.ExtendJsons.TryGetValue(objectData(PlaceHolder), ""))
                    End If
            End Select
        Next

        If Not IsNothing(PlaceHolders) Then
            PlaceHolders.Clear()
        End If
        PlaceHolders = Nothing
        Return patternData
        '#####################################################
    End Function

    ''' <summary>
    ''' Maps English and German tag names to the same product field. For example, "$[Jahr]" and
    ''' "$[Year]" both give Productyear.
    ''' </summary>
    Public Function ReplacePlaceholders(sender As mSecureReaderDataAccess.srDocument.ProductInfo, data As String) As String
        '#####################################################
        Dim PlaceHolder As String = String.Empty
        Dim PlaceHolders As List(Of String) = veldeDor.Library.mExtenders.ExtendStrings.ExtractPlaceholders(data, "\$\[", "\]")

        For Each PlaceHolderTag In PlaceHolders
            PlaceHolder = PlaceHolderTag.Substring(2, Len(PlaceHolderTag) - 3)
            Select Case PlaceHolder.ToLower
                Case "id"
                    data = Replace(data, "$[Id]", sender.Id)
                Case "productnumber"
                    data = Replace(data, "$[Productnumber]", sender.Productnumber)
                Case "produktnummer"
                    data = Replace(data, "$[Produktnummer]", sender.Productnumber)
                Case "year"
                    data = Replace(data, "$[Year]", sender.Productyear)
                Case "jahr"
                    data = Replace(data, "$[Jahr]", sender.Productyear)
                Case "title"
                    data = Replace(data, "$[Title]", sender.Title)
                Case "bezeichnung"
                    data = Replace(data, "$[Bezeichnung]", sender.Title)

                Case "languagecodes"
                    ' The codes are upper-cased, so "de,en" is written as "DE,EN".
                    data = Replace(data, "$[LanguageCodes]", sender.LanguageCodes.ToUpper)
                Case "sprachcode"
                    data = Replace(data, "$[SprachCode]", sender.LanguageCodes.ToUpper)
                Case "sprachcodes"
                    data = Replace(data, "$[SprachCodes]", sender.LanguageCodes.ToUpper)
                Case "revisionnr"
                    data = Replace(data, "$[RevisionNr]", sender.RevisionNr.ToString)
                Case "updtime"
                    data = Replace(data, "$[Updtime]", sender.Updtime.ToString)
                Case "updtime.formatdate"
                    data = Replace(data, "$[Updtime.formatDate]", veldeDor.Library.mExtenders.ExtendDateTime.FormatDate(sender.Updtime, "dd.MM.yyyy"))
                Case "updtime.todate"
                    data = Replace(data, "$[Updtime.toDate]", veldeDor.Library.mExtenders.ExtendDateTime.FormatDate(sender.Updtime, "dd.MM.yyyy"))
                Case "updtime.formatdatetime"
                    data = Replace(data, "$[Updtime.formatDateTime]", veldeDor.Library.mExtenders.ExtendDateTime.FormatDateTime(sender.Updtime, "dd.MM.yyyy HH:mm:ss"))
                Case "updtime.todatetime"
                    data = Replace(data, "$[Updtime.toDatetime]", veldeDor.Library.mExtenders.ExtendDateTime.FormatDateTime(sender.Updtime, "dd.MM.yyyy HH:mm:ss"))
                Case "sequence"
                    data = Replace(data, "$[Sequence]", sender.Sequence.ToString)
                Case "date.now", "datetime.now"
                    ' Left in place for the call below, which fills the two date tags.
                Case Else
                    ' The warning text holds no "$[", so the date check below does not pick it up
                    ' again.
                    data = Replace(data, "$[" & PlaceHolder & "]", "<'" & PlaceHolder & "' is an unknown PlaceHolder!>")
            End Select
        Next

        ' By this point the only tags that can remain are the two date tags, so the JSON overload
        ' with no token fills those and leaves nothing else to resolve.
        If data.Contains("$[") Then data = Tools.ReplacePlaceholders(data, Nothing)

        If Not IsNothing(PlaceHolders) Then
            PlaceHolders.Clear()
        End If
        PlaceHolders = Nothing
        Return data
        '#####################################################
    End Function

End Module
