Option Compare Text

Partial Public Module Crypto

    ''' <summary>
    ''' Per-character XOR cipher: each data character is XORed with the password character at the
    ''' same position, with the password repeating. The result is written as two hex digits per
    ''' character behind a "~" prefix. Results are memoised in Cache per password.
    ''' </summary>
    <Serializable()> _
        <System.ComponentModel.DesignerCategory("code")> _
    Public Class Crypto_String

        ''' <summary>
        ''' Liste von Hex- und Original-Zeichen für die schnelle Umwandlung
        ''' </summary>
        Private StringToHex As List(Of KeyValuePair(Of String, String)) = Nothing
        ''' <summary>
        ''' Reverse of StringToHex: maps "00".."FF" to the one-character string Chr(i). InitPairs
        ''' builds both lists together.
        ''' </summary>
        Private HexToString As List(Of KeyValuePair(Of String, String)) = Nothing


        ''' <summary>
        ''' Every add builds a new immutable list and swaps the reference, so a reader holding the
        ''' old list never sees it change. Entries are never removed.
        ''' </summary>
        Private Cache As Immutable.ImmutableList(Of Tripplet) = Nothing
        ''' <summary>
        ''' One cache entry: plaintext, its hex form without the "~" prefix, and the password that
        ''' produced it.
        ''' </summary>
        Private Class Tripplet
            Property ValueDecrypted As String = String.Empty
            Property ValueCrypted As String = String.Empty
            Property Password As String = String.Empty
        End Class

        ''' <summary>
        ''' Runs its loop only while either table is Nothing and then rebuilds both. Hex gives
        ''' uppercase digits with no leading zero, so 10 becomes "A" and is padded to "0A".
        ''' </summary>
        Private Sub InitPairs()
            If IsNothing(StringToHex) OrElse
           IsNothing(HexToString) Then
                StringToHex = New List(Of KeyValuePair(Of String, String))
                HexToString = New List(Of KeyValuePair(Of String, String))

                Dim sHexValue As String = String.Empty

                For i As Integer = 0 To 255
                    sHexValue = Hex(i)
                    If Len(sHexValue) < 2 Then
                        sHexValue = "0" & sHexValue
                    End If

                    StringToHex.Add(New KeyValuePair(Of String, String)(New String(Chr(i), 1), sHexValue))
                    HexToString.Add(New KeyValuePair(Of String, String)(sHexValue, New String(Chr(i), 1)))
                Next
            End If
        End Sub
        ''' <summary>
        ''' Linear scan of 256 entries with an ordinal match, so case matters here even though
        ''' Option Compare Text applies to `=` in this file.
        ''' </summary>
        Private Function GetHexValue(letter As String) As String
            InitPairs()

            Dim Pair = StringToHex.FirstOrDefault(Function(p) p.Key.Equals(letter, StringComparison.Ordinal))

            If Not IsNothing(Pair) Then
                Return Pair.Value
            Else
                Return String.Empty
            End If
        End Function
        ''' <summary>
        ''' The match is ordinal against uppercase keys, so "0a" finds nothing. The default pair's
        ''' Nothing value then makes the method return String.Empty.
        ''' </summary>
        Private Function GetStringValue(hexValue As String) As String
            InitPairs()

            Dim Pair = HexToString.FirstOrDefault(Function(p) p.Key.Equals(hexValue, StringComparison.Ordinal))

            If Not IsNothing(Pair.Value) Then
                Return Pair.Value
            Else
                Return String.Empty
            End If
        End Function
        ''' <summary>
        ''' Matches the exact password with either the ciphertext or the plaintext, so one lookup
        ''' serves both directions and mode picks the field returned. String.Equals here is ordinal,
        ''' unlike `=` in this file.
        ''' </summary>
        Private Function FastDeCrypt(value As String, password As String, mode As eMode, ByRef found As Boolean) As String
            If IsNothing(Cache) Then
                found = found
                Return String.Empty
            End If

            Dim Pair = Cache.FirstOrDefault(Function(i) i.Password.Equals(password) AndAlso (i.ValueCrypted.Equals(value) OrElse i.ValueDecrypted.Equals(value)))

            If Not IsNothing(Pair) Then
                found = True
                Select Case mode
                    Case eMode.Crypt : Return Pair.ValueCrypted
                    Case eMode.DeCrypt : Return Pair.ValueDecrypted
                    Case Else : found = False : Return String.Empty
                End Select
            Else
                found = False
                Return String.Empty
            End If
        End Function
        ''' <summary>
        ''' Copies the current list into a builder and appends one entry. Duplicates are not
        ''' checked, and FastDeCrypt returns the first match.
        ''' </summary>
        Private Sub AddToFastDeCryptCache(valueDecrypted As String, valueCrypted As String, password As String)
            Dim builder As Immutable.ImmutableList(Of Tripplet).Builder = Nothing

            If IsNothing(Cache) Then
                builder = Immutable.ImmutableList.CreateBuilder(Of Tripplet)()
            Else
                builder = Cache.ToBuilder()
            End If

            builder.Add(New Tripplet With {.ValueDecrypted = valueDecrypted, .ValueCrypted = valueCrypted, .Password = password})
            Cache = builder.ToImmutable()

            builder.Clear()
            builder = Nothing

        End Sub

        Private Function Crypt(ByVal aData As String, ByVal aPassword As String, ByVal aMode As eMode, Optional ByRef returnError As String = "") As String
            If aMode = eMode.DeCrypt Then
                ' Strips every leading "~" before decrypting, so "~~03" and "03" decode alike and
                ' hit the same cache entry.
                While Mid(aData, 1, 1) = "~" : aData = Mid(aData, 2) : End While
            End If

            Dim mFound As Boolean
            ' On a cache hit the method returns early. Cached ciphertext is stored bare, so Crypt
            ' puts one "~" back in front.
            Dim result As String = FastDeCrypt(aData, aPassword, aMode, mFound)
            If mFound AndAlso aMode = eMode.Crypt Then
                result = "~" & result
            End If
            If mFound Then Return result

            Dim returnString As New Text.StringBuilder
            Dim DataCounter As Integer = 0
            Dim PassCounter As Integer = 0
            Dim intKey As Int64 = 0
            Dim intData As Int64 = 0
            Dim intPassword As Int64 = 0
            Dim EncData As String = ""

            Try

                If aMode = eMode.Crypt Then returnString.Append("~")

                ' Empty data skips the loop: Crypt then returns "~" and caches an empty pair. An
                ' empty password makes Asc throw on the first character, so the Catch runs.
                For DataCounter = 1 To Len(aData)
                    PassCounter = PassCounter + 1
                    If PassCounter > Len(aPassword) Then PassCounter = 1
                    intPassword = Asc(Mid(aPassword, PassCounter, 1))

                    If aMode = eMode.Crypt Then
                        intData = Asc(Mid(aData, DataCounter, 1))
                        ' Example: data "A" (65) with password "B" (66) gives 65 Xor 66 = 3, which
                        ' Hex writes as "3", padded to "03", so the result is "~03".
                        intKey = intData Xor intPassword
                        If intKey = 33 Then
                            EncData = "21"
                        ElseIf intKey = 18 Then
                            EncData = "12"
                        Else
                            EncData = Hex(intKey)
                        End If
                        If Len(EncData) < 2 Then EncData = "0" & EncData
                        returnString.Append(EncData)
                    Else
                        ' Decrypt turns each two hex digits into one character, so only Len\2
                        ' passes do work and an odd trailing digit is ignored. The password
                        ' advances once per output character, as in Crypt.
                        If DataCounter > Len(aData) \ 2 Then
                            Exit For
                        Else
                            ' "03" gives CByte("&H03") = 3, then 3 Xor 66 = 65 gives "A". Text
                            ' that is not hex throws and lands in the Catch.
                            intKey = CByte("&H" & Mid(aData, DataCounter * 2 - 1, 2))
                        End If
                        intData = intKey Xor intPassword
                        returnString.Append(Chr(intData))
                    End If
                Next

                result = returnString.ToString

                Select Case aMode
                    Case eMode.Crypt
                        ' Removes the "~" added before the loop so the cache stores bare hex, then
                        ' prefixes exactly one again.
                        While Mid(result, 1, 1) = "~" : result = Mid(result, 2) : End While
                        AddToFastDeCryptCache(aData, result, aPassword)
                        result = "~" & result
                    Case eMode.DeCrypt
                        ' The stripped input is stored as the ciphertext, so a later Crypt of this
                        ' plaintext with the same password hits the cache.
                        AddToFastDeCryptCache(result, aData, aPassword)
                End Select

                Return result

            Catch ex As Exception
                ' The exception message goes to returnError. Crypt then returns an empty string,
                ' while Decrypt returns the input with its "~" prefix removed.
                returnError = ex.Message
                If aMode = eMode.Crypt Then Return String.Empty
                Return aData
            Finally
                If Not IsNothing(returnString) Then returnString.Clear()
                returnString = Nothing
            End Try
        End Function
        ''' <summary>
        ''' Table-driven hex conversion through GetHexValue and GetStringValue. Nothing is cached,
        ''' and it works independently of Crypt and its Cache.
        ''' </summary>
        Private Function Crypt2(ByVal aData As String, ByVal aPassword As String, ByVal aMode As eMode, Optional ByRef returnError As String = "") As String
            Dim returnString As New Text.StringBuilder
            Dim DataCounter As Integer = 0
            Dim PassCounter As Integer = 0

            Try

                If aMode = eMode.Crypt Then
                    returnString.Append("~")
                Else
                    While Mid(aData, 1, 1) = "~" : aData = Mid(aData, 2) : End While
                End If


                For DataCounter = 1 To Len(aData)
                    PassCounter = PassCounter + 1
                    If PassCounter > Len(aPassword) Then PassCounter = 1
                    Dim intPassword As Int64 = Asc(Mid(aPassword, PassCounter, 1))

                    If aMode = eMode.Crypt Then
                        returnString.Append(GetHexValue(Mid(aData, DataCounter, 1)))
                    Else
                        ' The loop runs Len(aData) times but reads pairs at 2n-1. Past the end Mid
                        ' yields "", GetStringValue returns String.Empty, and the extra passes add
                        ' nothing.
                        returnString.Append(GetStringValue(Mid(aData, DataCounter * 2 - 1, 2)))
                    End If
                Next

                Return returnString.ToString

            Catch ex As Exception
                returnError = ex.Message
                Return aData
            Finally
                If Not IsNothing(returnString) Then returnString.Clear()
                returnString = Nothing
            End Try
        End Function
        ''' <summary>
        ''' DeCryptIt and CryptIt go through the cached Crypt; the "2" variants go to Crypt2.
        ''' </summary>
        Public Function DeCryptIt(ByVal aData As String, ByVal aPassword As String, Optional ByRef returnError As String = "") As String
            Return Crypt(aData, aPassword, eMode.DeCrypt, returnError)
        End Function
        Public Function DeCryptIt2(ByVal aData As String, ByVal aPassword As String, Optional ByRef returnError As String = "") As String
            Return Crypt2(aData, aPassword, eMode.DeCrypt, returnError)
        End Function
        Public Function CryptIt(ByVal aData As String, ByVal aPassword As String, Optional ByRef returnError As String = "") As String
            Return Crypt(aData, aPassword, eMode.Crypt, returnError)
        End Function
        Public Function CryptIt2(ByVal aData As String, ByVal aPassword As String, Optional ByRef returnError As String = "") As String
            Return Crypt2(aData, aPassword, eMode.Crypt, returnError)
        End Function
        ''' <summary>
        ''' Direction flag read by Crypt, Crypt2 and FastDeCrypt.
        ''' </summary>
        Public Enum eMode
            Crypt = 0
            DeCrypt = 1
        End Enum
    End Class
End Module
