Imports System.Text
Imports System.Xml.Linq
Imports Newtonsoft.Json.Linq
Imports veldeDor.Library.mExtenders

''' <summary>
''' Builds licence checksum strings from licence data given either as XML or as JSON. For each input
''' form, a private GetValues overload reads a user ID, an address made from a shop URL, and three
''' counts of list entries whose IDs are not empty. It then passes these to the string-based
''' BuildCheckSumV1 or BuildCheckSumV2. V1 joins slices of the ID and the address with arithmetic on
''' the counts. V2 also turns each product into a CheckSumContentItem, joins the items in sorted
''' order, and appends an MD5 of that text to a V1 value. Failures come back as an empty string plus
''' the ByRef returnMsg, while many inner read errors are only written to the console and leave
''' default values in place.
''' </summary>
Public Class SRL

    ''' <summary>
    ''' Holds one product's fields in neutral slots so that XML and JSON sources reach V2 in the
    ''' same shape. The constructors here fill only Id, Culture, the first two dates and the first
    ''' three booleans; the remaining slots keep their initial values.
    ''' </summary>
    Public Class CheckSumContentItem

        Public Property Id As String = String.Empty
        Public Property Culture As String = String.Empty

        ''' <summary>
        ''' A date that is never assigned keeps the time at which the item was constructed, and that
        ''' time then becomes part of the V2 text.
        ''' </summary>
        Public Property DateTimeValue1 As DateTime = Date.Now
        Public Property DateTimeValue2 As DateTime = Date.Now
        Public Property DateTimeValue3 As DateTime = Date.Now
        Public Property DateTimeValue4 As DateTime = Date.Now

        Public Property BooleanValue1 As Boolean = False
        Public Property BooleanValue2 As Boolean = False
        Public Property BooleanValue3 As Boolean = False
        Public Property BooleanValue4 As Boolean = False
        Public Property BooleanValue5 As Boolean = False

        Public Sub New()

        End Sub

        ''' <summary>
        ''' The Guid is stored as its string form, and the three rights map to BooleanValue1 to
        ''' BooleanValue3 in the same order that the V2 text uses them.
        ''' </summary>
        Public Sub New(ByVal id As Guid, ByVal languageCode As String,
                       ByVal lizFrom As DateTime, ByVal lizTo As DateTime,
                       ByVal rightView As Boolean, ByVal rightPrint As Boolean, ByVal rightCopyPaste As Boolean)
            Me.Id = id.ToString
            Me.Culture = languageCode
            DateTimeValue1 = lizFrom
            DateTimeValue2 = lizTo
            BooleanValue1 = rightView
            BooleanValue2 = rightPrint
            BooleanValue3 = rightCopyPaste
        End Sub

        Public Sub New(ByVal data As XElement)
            ' With On Error Resume Next, any read that throws is skipped and that property keeps
            ' its default, so a partly malformed element still produces an item.
            On Error Resume Next
            Id = data.GetElementOrAttributeValue("ID", "")
            Culture = data.GetElementOrAttributeValue("Sprach_Code", "")
            DateTimeValue1 = data.GetElementOrAttributeValue("Liz_Von", Date.Now)
            DateTimeValue2 = data.GetElementOrAttributeValue("Liz_Bis", Date.Now)
            BooleanValue1 = data.GetElementOrAttributeValue("Recht_View", False)
            BooleanValue2 = data.GetElementOrAttributeValue("Recht_Print", False)
            BooleanValue3 = data.GetElementOrAttributeValue("Recht_CopyPaste", False)
        End Sub

        Public Sub New(ByVal data As JToken)
            On Error Resume Next

            ' Accepts both a bare product object and one wrapped under a Produkt key: if ID is
            ' missing at the top level, reading continues from the inner object.
            If IsNothing(data("ID")) Then
                data = data("Produkt")
            End If

            Id = data("ID").TryGetValue("")
            Culture = data("Sprach_Code").TryGetValue("")
            DateTimeValue1 = data("Liz_Von").TryGetValue(Date.Now)
            DateTimeValue2 = data("Liz_Bis").TryGetValue(Date.Now)
            BooleanValue1 = data("Recht_View").TryGetValue(False)
            BooleanValue2 = data("Recht_Print").TryGetValue(False)
            BooleanValue3 = data("Recht_CopyPaste").TryGetValue(False)
        End Sub

        ''' <summary>
        ''' Declared Overloads rather than Overrides, so this text is produced only when the call
        ''' goes through a CheckSumContentItem-typed reference, not through Object.
        ''' </summary>
        Public Overloads Function ToString() As String
            Return $"Id = {Id}, Culture = {Culture}, DateTimeValue1 = {DateTimeValue1.FormatDateTime("dd.MM.yyyy HH:mm:ss")}, DateTimeValue2 = {DateTimeValue2.FormatDateTime("dd.MM.yyyy HH:mm:ss")}, DateTimeValue3 = {DateTimeValue3.FormatDateTime("dd.MM.yyyy HH:mm:ss")}, DateTimeValue4 = {DateTimeValue4.FormatDateTime("dd.MM.yyyy HH:mm:ss")}, BooleanValue1 = {BooleanValue1}, BooleanValue2 = {BooleanValue2}, BooleanValue3 = {BooleanValue3}, BooleanValue4 = {BooleanValue4}, BooleanValue5 = {BooleanValue5}"
        End Function

    End Class

    Public Function BuildCheckSumV1(ByVal license As XElement,
                                    Optional ByRef returnMsg As String = "") As String
        Dim id1 As String = String.Empty
        Dim count1 As Long = 0
        Dim count2 As Long = 0
        Dim count3 As Long = 0
        Dim ad As String = String.Empty
        Try
            ' GetValues reads the user ID and the address outside its own Try blocks, so a missing
            ' Benutzer or Info element shows up here as an exception, giving an empty result and
            ' the message.
            GetValues(license, id1, ad, count1, count2, count3)

            Return BuildCheckSumV1(id1, count1, count2, count3, ad, returnMsg)
        Catch ex As Exception
            returnMsg = ex.Message
            Return String.Empty
        End Try
    End Function

    Public Function BuildCheckSumV1(ByVal license As JObject,
                                    Optional ByRef returnMsg As String = "") As String
        Dim _id1 As String = String.Empty
        Dim count1 As Long = 0
        Dim count2 As Long = 0
        Dim count3 As Long = 0
        Dim _ad As String = String.Empty
        Try
            GetValues(license, _id1, _ad, count1, count2, count3)

            Return BuildCheckSumV1(_id1, count1, count2, count3, _ad, returnMsg)
        Catch ex As Exception
            returnMsg = ex.Message
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Worked example: id1 "ABCDEFGH1234", count1 3, count2 2, address "abcdefghijklmnop", count3 4
    ''' give "ABCDEFGH" + "-12" + "ijklm" + "1504" = "ABCDEFGH-12ijklm1504".
    ''' </summary>
    Public Function BuildCheckSumV1(ByVal id1 As String,
                                    ByVal count1 As Long, ByVal count2 As Long, ByVal count3 As Long,
                                    ByVal address As String,
                                    Optional ByRef returnMsg As String = "") As String
        Dim ret As String = String.Empty

        Try
            ' id1 needs at least 8 characters and address at least 13; shorter input makes
            ' Substring throw, which the Catch turns into an empty result with the message in
            ' returnMsg.
            Return $"{id1.Substring(0, 8)}{-17 + count1 + count2}{address.Substring(8, 5)}{1500 + count3}"
        Catch ex As Exception
            returnMsg = ex.Message
            Return String.Empty
        End Try
    End Function

    Public Function BuildCheckSumV2(ByVal license As XElement,
                                    Optional ByRef returnMsg As String = "") As String
        Dim id1 As String = String.Empty
        Dim count1 As Long = 0
        Dim count2 As Long = 0
        Dim count3 As Long = 0
        Dim ad As String = String.Empty
        Try
            GetValues(license, id1, ad, count1, count2, count3)

            Dim tmpContentItems As List(Of CheckSumContentItem) = New List(Of CheckSumContentItem)
            Dim tmpItem As CheckSumContentItem
            Try
                ' XML products are collected without filtering on Id, unlike the JSON overload. If
                ' the loop throws, the items gathered so far are still hashed.
                For Each tmp As XElement In license.Element("Produkte").Elements("Produkt")
                    tmpItem = New CheckSumContentItem(tmp)
                    tmpContentItems.Add(tmpItem)
                Next
            Catch ex As Exception
                Console.Write(ex.Message)
            End Try

            Return BuildCheckSumV2(id1, count1, count2, ad, tmpContentItems, returnMsg)
        Catch ex As Exception
            returnMsg = ex.Message
            Return String.Empty
        End Try
    End Function

    Public Function BuildCheckSumV2(ByVal license As JObject,
                                    Optional ByRef returnMsg As String = "") As String
        Dim _id1 As String = String.Empty
        Dim count1 As Long = 0
        Dim count2 As Long = 0
        Dim count3 As Long = 0
        Dim _ad As String = String.Empty
        Try
            GetValues(license, _id1, _ad, count1, count2, count3)

            Dim tmpContentItems As List(Of CheckSumContentItem) = New List(Of CheckSumContentItem)
            Dim tmpItem As CheckSumContentItem = Nothing
            Try
                For Each data As JToken In license("SRL")("Produkte").GetListOfTokens("Produkt")
                    tmpItem = New CheckSumContentItem(data)
                    ' Keeps only items with a non-empty Id, the same filter GetValues uses when it
                    ' counts products.
                    If Len(tmpItem.Id) > 0 Then
                        tmpContentItems.Add(tmpItem)
                    End If
                Next
            Catch ex As Exception
                Console.Write(ex.Message)
            End Try

            Return BuildCheckSumV2(_id1, count1, count2, _ad, tmpContentItems, returnMsg)
        Catch ex As Exception
            returnMsg = ex.Message
            Return String.Empty
        End Try
    End Function

    Public Function BuildCheckSumV2(ByVal id1 As String,
                                    ByVal count1 As Long, ByVal count2 As Long,
                                    ByVal address As String,
                                    ByVal contents As List(Of CheckSumContentItem),
                                    Optional ByRef returnMsg As String = "") As String
        ' Cleared first because V1 sets returnMsg only on failure, and the check after the V1 call
        ' must not see a message the caller passed in.
        returnMsg = String.Empty

        Dim ret As String = String.Empty
        Dim tmpCond As String = String.Empty
        Dim sb As StringBuilder = New StringBuilder
        Dim lstIds As List(Of String) = New List(Of String)
        Try
            Try
                'Order By puts the items in a defined order
                For Each tmp As CheckSumContentItem In (From m As CheckSumContentItem In contents Order By m.Id, m.Culture, m.DateTimeValue1, m.DateTimeValue2, m.BooleanValue1, m.BooleanValue2, m.BooleanValue3, m.BooleanValue4, m.BooleanValue5)
                    ' Only Id, Culture, the first two dates and the first three booleans enter the
                    ' hashed text. Dates are formatted to the second, so fractional seconds do not
                    ' change the hash.
                    sb.Append($"{tmp.Id}{tmp.Culture}{tmp.DateTimeValue1.FormatDateTime("dd.MM.yyyy HH:mm:ss")}{tmp.DateTimeValue2.FormatDateTime("dd.MM.yyyy HH:mm:ss")}{tmp.BooleanValue1}{tmp.BooleanValue2}{tmp.BooleanValue3}")
                    lstIds.Add(tmp.Id)
                Next
            Catch ex As Exception
                Console.Write(ex.Message)
            End Try

            ' The third count given to V1 is taken from lstIds, which holds the IDs actually
            ' appended above, rather than from a count supplied by the caller.
            tmpCond = BuildCheckSumV1(id1, count1, count2, lstIds.Count2(Of String)(), address, returnMsg)
            ' V1 reports failure only through returnMsg. For example, a 6-character id1 makes V1
            ' fail, and this method then returns empty with that message.
            If Len(returnMsg) = 0 Then
                Return $"{tmpCond}{sb.ToString.MD5("ISO-8859-1")}"
            Else
                Return String.Empty
            End If
        Catch ex As Exception
            returnMsg = ex.Message
            Return String.Empty
        Finally
            ' The Finally block runs after the Return expression has been evaluated, so clearing
            ' the builder does not affect the string already returned.
            sb.Clear()
            sb = Nothing
            lstIds.Clear()
            lstIds = Nothing
        End Try
    End Function

    Private Sub GetValues(ByVal license As XElement,
                          Optional ByRef returnId1 As String = "",
                          Optional ByRef returnAddress As String = "",
                          Optional ByRef returnCount1 As Long = 0,
                          Optional ByRef returnCount2 As Long = 0,
                          Optional ByRef returnCount3 As Long = 0)
        returnId1 = license.Element("Benutzer").GetAttributeOrElementValue("ID", "")
        returnAddress = license.Element("Info").GetAttributeOrElementValue("URL.Shop", "").ConcatUrl("Secure_Webservice")

        Try
            ' Each count has its own guard, so a missing container leaves only that count at zero.
            ' An entry counts only if its Id is non-empty: three LizenzClient elements with one
            ' blank Id give 2.
            returnCount1 = license.Element("LizenzClients").Elements("LizenzClient").Where(Function(m) Len(m.GetElementOrAttributeValue("Id", "")) > 0).Count()
        Catch ex As Exception
            Console.Write(ex.Message)
        End Try

        Try
            returnCount2 = license.Element("GeraeteIds").Elements("GeraeteId").Where(Function(m) Len(m.GetElementOrAttributeValue("Id", "")) > 0).Count()
        Catch ex As Exception
            Console.Write(ex.Message)
        End Try

        Try
            ' Products are matched on "ID", while clients and devices above use "Id".
            returnCount3 = license.Element("Produkte").Elements("Produkt").Where(Function(m) Len(m.GetElementOrAttributeValue("ID", "")) > 0).Count()
        Catch ex As Exception
            Console.Write(ex.Message)
        End Try
    End Sub

    Private Sub GetValues(ByVal license As JObject,
                          Optional ByRef returnId1 As String = "",
                          Optional ByRef returnAddress As String = "",
                          Optional ByRef returnCount1 As Long = 0,
                          Optional ByRef returnCount2 As Long = 0,
                          Optional ByRef returnCount3 As Long = 0)
        ' JSON data sits under a top-level SRL key. These two lookups are unguarded, so a missing
        ' path propagates to the calling BuildCheckSum method.
        returnId1 = license("SRL")("Benutzer")("ID").TryGetValue("")
        returnAddress = license("SRL")("Info")("URL.Shop").TryGetValue("").ConcatUrl("Secure_Webservice")

        Try
            ' The first pass expects each entry to be wrapped under its own name, as in
            ' {"LizenzClient": {"Id": ...}}.
            returnCount1 = license("SRL")("LizenzClients").GetListOfTokens("LizenzClient").Where(Function(m) m.HasValues AndAlso Not IsNothing(m("LizenzClient")) AndAlso Len(m("LizenzClient")("Id").TryGetValue("")) > 0).Count()
        Catch ex As Exception
            Console.Write(ex.Message)
        End Try

        'Consider both possibilities
        If returnCount1 = 0 Then
            Try
                ' The second pass reads Id directly from each entry and runs only when the wrapped
                ' form found nothing, so a list that mixes both shapes counts only the wrapped
                ' entries.
                returnCount1 = license("SRL")("LizenzClients").GetListOfTokens("LizenzClient").Where(Function(m) m.HasValues AndAlso Len(m("Id").TryGetValue("")) > 0).Count()
            Catch ex As Exception
                Console.Write(ex.Message)
            End Try
        End If

        Try
            returnCount2 = license("SRL")("GeraeteIds").GetListOfTokens("GeraeteId").Where(Function(m) m.HasValues AndAlso Not IsNothing(m("GeraeteId")) AndAlso Len(m("GeraeteId")("Id").TryGetValue("")) > 0).Count()
        Catch ex As Exception
            Console.Write(ex.Message)
        End Try

        'Consider both possibilities
        If returnCount2 = 0 Then
            Try
                returnCount2 = license("SRL")("GeraeteIds").GetListOfTokens("GeraeteId").Where(Function(m) m.HasValues AndAlso Len(m("Id").TryGetValue("")) > 0).Count()
            Catch ex As Exception
                Console.Write(ex.Message)
            End Try
        End If

        'Consider both possibilities
        Try
            ' For products the order is reversed: the direct ID comes first and the wrapped form
            ' second, matching the JToken constructor, which also tries the top-level ID before
            ' Produkt.
            returnCount3 = license("SRL")("Produkte").GetListOfTokens("Produkt").Where(Function(m) m.HasValues AndAlso Len(m("ID").TryGetValue("")) > 0).Count()
        Catch ex As Exception
            Console.Write(ex.Message)
        End Try

        'Consider both possibilities
        If returnCount3 = 0 Then
            Try
                ' Runs only when no product had a direct ID, so one direct entry makes every
                ' wrapped entry uncounted.
                returnCount3 = license("SRL")("Produkte").GetListOfTokens("Produkt").Where(Function(m) m.HasValues AndAlso Not IsNothing(m("Produkt")) AndAlso Len(m("Produkt")("ID").TryGetValue("")) > 0).Count()
            Catch ex As Exception
                Console.Write(ex.Message)
            End Try
        End If
    End Sub

End Class
