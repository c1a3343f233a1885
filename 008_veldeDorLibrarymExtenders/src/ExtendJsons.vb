' Extension methods that read values out of Json.NET tokens and mostly turn failures into a
' caller-supplied default, an empty list or a message in an optional ByRef returnMsg. The typed
' TryGetValue overloads are the core. GetListOfStrings uses the String overload to flatten an
' array or a single member into text, while ToDictionary, GetListOfTokens and Export reshape or
' serialize tokens. Each TryGetValue overload looks through a "#cdata-section" member, the key
' Json.NET uses for CDATA content when converting XML, so XML-derived JSON and plain JSON read
' alike. The overload called is chosen by the static type of defaultValue, so a String default
' picks the String reader.
Imports System.Data.SqlClient
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Collections.Immutable
Imports veldeDor.Library.mExtenders.ExtendObjects
Imports veldeDor.Library.mExtenders.ExtendExceptions

Public Module ExtendJsons

    ''' <summary>
    ''' Copies each property of the object into an immutable name-to-value map. A child that cannot
    ''' be handled as a JProperty is written to the console and skipped, so the rest still load. A
    ''' failure outside the loop fills returnMsg and returns Nothing.
    ''' </summary>
    <Extension()>
    Public Function ToDictionary(sender As Newtonsoft.Json.Linq.JObject, Optional ByRef returnMsg As String = "") As ImmutableDictionary(Of String, JToken)
        Dim builder As ImmutableDictionary(Of String, JToken).Builder = Nothing

        Try
            builder = ImmutableDictionary.CreateBuilder(Of String, JToken)

            For Each jx As JToken In sender.Children().ToList
                Try
                    Dim jp As JProperty = jx

                    ' A repeated name keeps the last value seen instead of failing on Add.
                    If Not builder.ContainsKey(jp.Name) Then
                        builder.Add(jp.Name, jp.Value)
                    Else
                        builder.Item(jp.Name) = jp.Value
                    End If

                    jp = Nothing
                Catch ex As Exception
                    Console.Write(ex.Message)
                End Try

            Next

            ' ToImmutable takes a snapshot, so clearing the builder in Finally does not empty the
            ' returned dictionary.
            Return builder.ToImmutable

        Catch ex As Exception
            returnMsg = ex.ToMessagesString(True, vbCrLf)
            Return Nothing
        Finally
            builder.Clear()
            builder = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Serializes the token back to JSON text with the serializer's default settings.
    ''' </summary>
    <Extension()>
    Public Function Export(sender As JToken) As String
        Return JsonConvert.SerializeObject(sender)
    End Function

    ''' <summary>
    ''' Collects non-empty strings from one of three shapes, each read through the String
    ''' TryGetValue. For example, {"tags":["a","","b"]} with path "tags" goes through the middle
    ''' branch and yields a and b, and the empty entry is dropped.
    ''' </summary>
    <Extension()>
    Public Function GetListOfStrings(sender As JToken, path As String, Optional ByRef returnMsg As String = "") As List(Of String)

        Dim ls As New List(Of String)

        Try
            If IsNothing(sender) Then Return ls

            Dim _ret As String = String.Empty

            ' For an array sender, path names a member of each element, so [{"n":"x"},{"n":"y"}]
            ' with path "n" gives x and y.
            If sender.GetType Is GetType(JArray) Then
                For Each node In sender
                    _ret = node(path).TryGetValue(String.Empty)
                    If Len(_ret) > 0 Then ls.Add(_ret)
                Next

            ElseIf sender.HasValues AndAlso Len(path) > 0 AndAlso sender.Item(path).GetType Is GetType(JArray) Then
                ' Reached when the member named path is itself an array. SelectToken walks that
                ' array and each element is read as text.
                For Each node In sender.SelectToken(path)
                    _ret = node.TryGetValue(String.Empty)
                    If Len(_ret) > 0 Then ls.Add(_ret)
                Next

            Else
                ' Otherwise path names a single member, whose text becomes the only item.
                _ret = sender.Item(path).TryGetValue(String.Empty)
                If Len(_ret) > 0 Then ls.Add(_ret)
            End If

        Catch ex As Exception
            ' Any exception stops the scan, and items already added are still returned. A member
            ' missing from the object makes the GetType call in the array test throw, so that case
            ' also ends here with returnMsg set.
            returnMsg = ex.Message
        End Try

        Return ls

    End Function

    ''' <summary>
    ''' Uses the same three shapes as GetListOfStrings but keeps the tokens as they are. An array
    ''' sender returns its elements and ignores path. An object whose path member is an array
    ''' returns that array's elements. Anything else returns a one-item list holding the sender
    ''' itself, not the member at path.
    ''' </summary>
    <Extension()>
    Public Function GetListOfTokens(sender As JToken, path As String, Optional ByRef returnMsg As String = "") As List(Of JToken)

        Dim ls As New List(Of JToken)

        If IsNothing(sender) Then Return ls

        Try
            Dim _ret As String = String.Empty

            If sender.GetType Is GetType(JArray) Then
                For Each node In sender
                    ls.Add(node)
                Next

            ElseIf sender.HasValues AndAlso Len(path) > 0 AndAlso sender.Item(path).GetType Is GetType(JArray) Then
                For Each node In sender.SelectToken(path)
                    ls.Add(node)
                Next

            Else
                ls.Add(sender)

            End If

        Catch ex As Exception
            returnMsg = ex.Message
        End Try

        Return ls
    End Function

    ''' <summary>
    ''' A JValue yields its raw CLR value, with defaultValue standing in for JSON null. An object
    ''' carrying "#cdata-section" yields that member, and any other container is returned as the
    ''' token itself. A string key on a JArray throws, so that case ends in defaultValue.
    ''' </summary>
    <Extension()>
    Public Function TryGetValue(sender As JToken, defaultValue As Object) As Object
        Try

            If IsNothing(sender) Then Return defaultValue

            If TypeOf sender Is JValue Then Return If(CType(sender, JValue).Value, defaultValue)

            If Not IsNothing(sender("#cdata-section")) Then
                If Not IsNothing(sender.Value(Of Object)("#cdata-section")) Then
                    Return sender.Value(Of Object)("#cdata-section")
                Else
                    Return defaultValue
                End If
            Else
                Return sender
            End If

        Catch ex As Exception
            Return defaultValue
        End Try
    End Function

    ''' <summary>
    ''' Prova a resituire un valore String , se non riesce restituisce defaultValuew
    ''' </summary>
    <Extension()>
    Public Function TryGetValue(sender As JToken, defaultValue As String) As String
        Dim jProp As JProperty = Nothing

        Try

            If IsNothing(sender) Then Return defaultValue

            ' Non-values are cast to JObject, so an array fails the cast and returns defaultValue.
            If sender.GetType IsNot GetType(JValue) Then

                jProp = CType(sender, JObject).Property("#cdata-section")

                If Not IsNothing(jProp) Then
                    If Not IsNothing(jProp.Value) Then
                        Return jProp.Value

                    Else
                        Return defaultValue

                    End If
                Else
                    ' An object without the CDATA member fails Json.NET's string conversion and
                    ' falls to defaultValue.
                    If Not IsNothing(sender) Then
                        Return CType(sender, String)
                    Else
                        Return defaultValue
                    End If
                End If

            Else
                ' A JValue goes through Json.NET's string conversion, so 42 becomes "42"; a JSON
                ' null comes back as Nothing, not defaultValue.
                Return CType(sender, String)
            End If

        Catch ex As Exception
            Return defaultValue

        Finally
            jProp = Nothing
        End Try

    End Function

    ''' <summary>
    ''' Prova a resituire un valore Short , se non riesce restituisce defaultValue
    ''' </summary>
    <Extension()>
    Public Function TryGetValue(sender As JToken, defaultValue As Short) As Short
        Try

            If IsNothing(sender) Then Return defaultValue

            If ExtendObjects.HasProperty(sender, "#cdata-section") Then
                If Not IsNothing(sender.Value(Of Short)("#cdata-section")) Then
                    Return sender.Value(Of Short)("#cdata-section")
                Else
                    Return CType(sender, Short)
                End If
            Else
                Return CType(sender, Short)
            End If

        Catch ex As Exception
            Return defaultValue
        End Try
    End Function

    ''' <summary>
    ''' Prova a resituire un valore Integer , se non riesce restituisce defaultValue
    ''' </summary>
    <Extension()>
    Public Function TryGetValue(sender As JToken, defaultValue As Integer) As Integer
        Try

            If IsNothing(sender) Then Return defaultValue

            If ExtendObjects.HasProperty(sender, "#cdata-section") Then

                If Not IsNothing(sender.Value(Of Integer)("#cdata-section")) Then
                    Return sender.Value(Of Integer)("#cdata-section")
                Else
                    Return CType(sender, Integer)
                End If
            Else
                Return CType(sender, Integer)
            End If

        Catch ex As Exception
            Return defaultValue
        End Try
    End Function

    ''' <summary>
    ''' Prova a resituire un valore Single , se non riesce restituisce defaultValue
    ''' </summary>
    <Extension()>
    Public Function TryGetValue(sender As JToken, defaultValue As Single) As Single
        Try

            If IsNothing(sender) Then Return defaultValue

            If ExtendObjects.HasProperty(sender, "#cdata-section") Then

                If Not IsNothing(sender.Value(Of Single)("#cdata-section")) Then
                    Return sender.Value(Of Single)("#cdata-section")
                Else
                    Return CType(sender, Single)
                End If

            Else
                Return CType(sender, Single)
            End If

        Catch ex As Exception
            Return defaultValue
        End Try
    End Function

    ''' <summary>
    ''' Prova a resituire un valore Decimal , se non riesce restituisce defaultValue
    ''' </summary>
    <Extension()>
    Public Function TryGetValue(sender As JToken, defaultValue As Decimal) As Decimal
        Try

            If IsNothing(sender) Then Return defaultValue

            If ExtendObjects.HasProperty(sender, "#cdata-section") Then

                If Not IsNothing(sender.Value(Of Decimal)("#cdata-section")) Then
                    Return sender.Value(Of Decimal)("#cdata-section")
                Else
                    Return CType(sender, Decimal)
                End If

            Else
                Return CType(sender, Decimal)
            End If

        Catch ex As Exception
            Return defaultValue
        End Try
    End Function

    ''' <summary>
    ''' Prova a resituire un valore Date , se non riesce restituisce defaultValue
    ''' </summary>
    <Extension()>
    Public Function TryGetValue(sender As JToken, defaultValue As Date) As Date
        Try

            If IsNothing(sender) Then Return defaultValue

            If ExtendObjects.HasProperty(sender, "#cdata-section") Then

                If Not IsNothing(sender.Value(Of Date)("#cdata-section")) Then
                    Return sender.Value(Of Date)("#cdata-section")
                Else
                    Return CType(sender, Date)
                End If

            Else
                Return CType(sender, Date)
            End If

        Catch ex As Exception
            Return defaultValue
        End Try
    End Function

    ''' <summary>
    ''' Prova a resituire un valore Boolean , se non riesce restituisce defaultValue
    ''' </summary>
    <Extension()>
    Public Function TryGetValue(sender As JToken, defaultValue As Boolean) As Boolean
        Try

            If IsNothing(sender) Then Return defaultValue

            If ExtendObjects.HasProperty(sender, "#cdata-section") Then

                If Not IsNothing(sender.Value(Of Boolean)("#cdata-section")) Then
                    Return sender.Value(Of Boolean)("#cdata-section")
                Else
                    Try
                        If sender.Value(Of String).Equals("1") Then
                            Return True
                        ElseIf sender.Value(Of String).Equals("-1") Then
                            Return True
                        ElseIf sender.Value(Of String).Equals("true", StringComparison.OrdinalIgnoreCase) Then
                            Return True
                        ElseIf sender.Value(Of String).Equals("on", StringComparison.OrdinalIgnoreCase) Then
                            Return True
                        ElseIf sender.Value(Of String).Equals("0") Then
                            Return False
                        ElseIf sender.Value(Of String).Equals("false", StringComparison.OrdinalIgnoreCase) Then
                            Return False
                        ElseIf sender.Value(Of String).Equals("off", StringComparison.OrdinalIgnoreCase) Then
                            Return False
                        Else
                            Return sender.Value(Of Boolean)
                        End If
                    Catch ex As Exception
                        Try
                            Return sender.Value(Of Integer) <> 0

                        Catch exx As Exception
                            Return defaultValue
                        End Try
                    End Try
                End If
            Else
                Try
                    If sender.Value(Of String).Equals("1") Then
                        Return True
                    ElseIf sender.Value(Of String).Equals("-1") Then
                        Return True
                    ElseIf sender.Value(Of String).Equals("true", StringComparison.OrdinalIgnoreCase) Then
                        Return True
                    ElseIf sender.Value(Of String).Equals("on", StringComparison.OrdinalIgnoreCase) Then
                        Return True
                    ElseIf sender.Value(Of String).Equals("0") Then
                        Return False
                    ElseIf sender.Value(Of String).Equals("false", StringComparison.OrdinalIgnoreCase) Then
                        Return False
                    ElseIf sender.Value(Of String).Equals("off", StringComparison.OrdinalIgnoreCase) Then
                        Return False
                    Else
                        Return sender.Value(Of Boolean)
                    End If
                Catch ex As Exception
                    Try
                        Return sender.Value(Of Integer) <> 0

                    Catch exx As Exception
                        Return defaultValue
                    End Try
                End Try
            End If

        Catch ex As Exception
            Return defaultValue
        End Try
    End Function

    ''' <summary>
    ''' The value as T, read through "#cdata-section" when the token is such an object; defaultValue
    ''' when the token is Nothing, null or cannot be converted.
    ''' </summary>
    <Extension()>
    Public Function TryGetValue(Of T)(sender As JToken, defaultValue As T) As T
        Try
            If IsNothing(sender) Then Return defaultValue
            Dim v As JToken = sender
            ' Unwraps one level, so {"#cdata-section":"12"} read as Integer gives 12.
            If v.Type = JTokenType.Object AndAlso Not IsNothing(v("#cdata-section")) Then v = v("#cdata-section")
            ' Null is checked after unwrapping, so a CDATA member holding null also gives
            ' defaultValue.
            If v.Type = JTokenType.Null OrElse v.Type = JTokenType.Undefined Then Return defaultValue
            ' ToObject handles both primitives and complex types, and a failed conversion lands in
            ' the catch.
            Return v.ToObject(Of T)()
        Catch ex As Exception
            Return defaultValue
        End Try
    End Function

    ''' <summary>
    ''' The value of the child named key as T, or defaultValue when the child is missing.
    ''' </summary>
    <Extension()>
    Public Function TryGetValue(Of T)(sender As JToken, key As String, defaultValue As T) As T
        Try
            ' Only objects are indexed by name. A missing key yields Nothing, which the inner call
            ' turns into defaultValue.
            If IsNothing(sender) OrElse sender.Type <> JTokenType.Object Then Return defaultValue
            Return TryGetValue(Of T)(sender(key), defaultValue)
        Catch ex As Exception
            Return defaultValue
        End Try
    End Function

    ''' <summary>
    ''' The value as String, or "" when there is none.
    ''' </summary>
    <Extension()>
    Public Function TryGetValue(sender As JToken) As String
        ' The String argument resolves to the non-generic String reader rather than the generic
        ' one.
        Return TryGetValue(sender, String.Empty)
    End Function

End Module
