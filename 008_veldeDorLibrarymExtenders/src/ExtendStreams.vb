''' <summary>
''' Extension methods on IO.Stream read the whole stream into a byte array and then decode it as
''' text, write it to a file, encrypt or decrypt it with DES, or hash it with MD5. ToByte is the
''' shared reader for the DES and MD5 paths, and the DES methods hand the cipher work and the output
''' step to ExtendBytes. Each reading path rewinds a stream whose position is above zero, so one
''' stream can go through several of these calls in turn. Position and Length are used, so the
''' stream must be seekable, or the call ends in a Catch. Failures are mostly caught: the methods
''' return Nothing or an empty string and pass the error text back through a ByRef returnMsg or
''' returnFehler.
''' </summary>
Public Module ExtendStreams

    ''' <summary>Streaminhalt als Byte zurückgeben</summary>
    ''' <returns>Byte</returns>
    <Runtime.CompilerServices.Extension()>
    Public Function ToByte(sender As IO.Stream) As Byte()
        ' Starts as Nothing, and the Catch resets it, so a failure returns Nothing rather than a
        ' partly filled array.
        Dim returnValue() As Byte = Nothing
        Try
            ' Rewinds so the result covers the whole content even after an earlier read; for
            ' example, a second MD5 call on the same stream would otherwise start at the end.
            If sender.Position > 0 Then sender.Position = 0
            ' The upper bound is Length - 1, so a 10-byte stream gives indices 0 to 9. An empty
            ' stream gives bound -1, a zero-length array, so the loop is skipped and an empty
            ' array is returned. A length that cannot fit an array raises an exception, and the
            ' Catch turns it into Nothing.
            ReDim returnValue(sender.Length - 1)
            Dim offset As Integer = 0
            Do While offset < returnValue.Length
                ' Read may return fewer bytes than requested, so it is called repeatedly. Example:
                ' a 10-byte stream read as 6 and then 4 moves offset from 0 to 6 to 10 and ends
                ' the loop.
                Dim n As Integer = sender.Read(returnValue, offset, returnValue.Length - offset)
                ' A return of zero means the stream ended before Length bytes arrived; the
                ' remaining array slots stay zero.
                If n <= 0 Then Exit Do
                offset += n
            Loop
        Catch ex As Exception
            returnValue = Nothing
        End Try
        Return returnValue
    End Function

    ''' <summary>Streaminhalt entschlüsseln und als Byte zurückgeben
    ''' </summary>
    ''' <returns>Byte</returns>
    <Runtime.CompilerServices.Extension()>
    <Obsolete("Use CryptDesToByte() instead!")>
    Public Function ToByteCryptoDES(sender As IO.Stream, key As String, iv As String, ByRef returnMsg As String) As Byte()
        ' Forwards to the encrypting CryptDesToByte with its default "UTF8" encoding, and passes
        ' returnMsg by reference so its error text reaches this caller.
        Return CryptDesToByte(sender, key, iv, returnMsg:=returnMsg)
    End Function

    ''' <summary>Steraminhalt anhand eines Codepage zurückgeben</summary>
    ''' <returns>String</returns>
    <Runtime.CompilerServices.Extension()>
    Public Function ToString(sender As IO.Stream, codePage As String) As String
        ' Assigning to the function name sets the return value, so an empty string is returned
        ' unless decoding succeeds.
        ToString = ""
        Try
            If sender.Position > 0 Then sender.Position = 0
            Dim tDaten(sender.Length - 1) As Byte
            sender.Read(tDaten, 0, sender.Length)
            ' ExtendStrings.ToEncoding turns the codePage text into the Encoding that decodes the
            ' bytes.
            ToString = ExtendStrings.ToEncoding(codePage).GetString(tDaten)
            tDaten = Nothing
        Catch ex As Exception
            ToString = String.Empty
        End Try
    End Function

    ''' <summary>Streaminhalt als FileInfo-Objekt zurückgeben</summary>
    ''' <returns>IO.FileInfo</returns>
    ''' <param name="sender">IO.Stream-Objekt</param>
    ''' <param name="filename">Quelle</param>
    ''' <param name="override">
    ''' True: Überschreibt bestehende Datei
    ''' False: Überschreibt nicht bestehende Datei
    ''' </param>
    ''' <param name="returnMsg">Rückgabe von Fehlermeldungen</param>
    <Runtime.CompilerServices.Extension()>
    Public Function SaveAsFile(sender As IO.Stream, filename As String, Optional override As Boolean = False, Optional ByRef returnMsg As String = "") As IO.FileInfo
        ' f stays Nothing on every failure path, and each inner Try prefixes returnMsg with the
        ' step that failed.
        Dim f As IO.FileInfo = Nothing
        Try
            Try
                f = New IO.FileInfo(filename)
                If Not f.Directory.Exists Then
                    Try
                        ' Creates the missing target directory before the file is written.
                        f.Directory.Create()
                    Catch ex As Exception
                        returnMsg = "Create Dir: " & ex.Message
                        Return Nothing
                    End Try
                End If
            Catch ex As Exception
                returnMsg = "Create FileInfo-Object: " & ex.Message
                Return Nothing
            End Try

            Try 'Datei löschen
                ' An existing file is deleted only when override is True; otherwise the method
                ' returns before the stream is read.
                If f.Exists Then
                    If override Then
                        f.Delete()
                    Else
                        'File existiert und überschreiben ist nicht angegeben. Es wird daher nichts ausgeführt.
                        returnMsg = "File allready exists!"
                        Return Nothing
                    End If
                End If
            Catch ex As Exception
                returnMsg = "Delete existing File: " & ex.Message
                Return Nothing
            End Try
            If sender.Position > 0 Then sender.Position = 0
            Dim Daten(sender.Length - 1) As Byte
            sender.Read(Daten, 0, sender.Length)
            ' FileMode.CreateNew throws if the file exists, which is why the delete above has to
            ' run first; a file that appears in between sends control to the outer Catch.
            Using MyFile As New IO.FileStream(f.FullName, IO.FileMode.CreateNew, IO.FileAccess.Write)
                MyFile.Write(Daten, 0, Daten.Length)
                MyFile.Close()
            End Using
            Daten = Nothing
            ' A fresh FileInfo is built because FileInfo caches its state, and the earlier object
            ' would still describe the file as it was before the write.
            f = New IO.FileInfo(filename)
        Catch ex As Exception
            returnMsg = ex.Message
            f = Nothing
        Finally
        End Try
        Return f
    End Function

#Region "CryptoStream aus Extend DES"

    ''' <summary>Verschlüsselung aus Streaminhlt mittels DES, Schlüsselangaben und Codepage zu Byte 
    ''' </summary>
    ''' <returns>Byte</returns>
    <Runtime.CompilerServices.Extension()>
    Public Function CryptDesToByte(sender As IO.Stream, desKey As String,
                                                      desIV As String,
                                         Optional encoding As String = "UTF8",
                                         Optional ByRef returnMsg As String = "") As Byte()
        Dim returnBytes() As Byte = Nothing
        Try
            ' The whole stream, read by ToByte, goes to ExtendBytes with returnMsg passed by
            ' reference; an exception here replaces that text with its own message.
            returnBytes = ExtendBytes.CryptDesToByte(ToByte(sender), desKey, desIV, encoding, returnMsg)
        Catch ex As Exception
            returnMsg = ex.Message
        Finally
            Try
            Catch ex As Exception
            End Try
        End Try
        Return returnBytes
    End Function

    ''' <summary>Verschlüsselung aus Streaminhlt mittels DES, Schlüsselangaben und Codepage zu String 
    ''' </summary>
    ''' <returns>String</returns>
    <Runtime.CompilerServices.Extension()>
    Public Function CryptDesToString(sender As IO.Stream, desKey As String,
                                                       desIV As String,
                                          Optional encoding As String = "UTF8",
                                          Optional ByRef returnMsg As String = "") As String
        ' The same encoding name is used for the cipher call and for turning the encrypted bytes
        ' into a string.
        Return ExtendBytes.ToString(CryptDesToByte(sender, desKey, desIV, encoding, returnMsg), encoding)
    End Function


    ''' <summary>Verschlüsselung aus Streaminhlt mittels DES, Schlüsselangaben und Codepage zu Datei 
    ''' </summary>
    ''' <returns>System.IO.FileInfo</returns>
    <Runtime.CompilerServices.Extension()>
    Public Function CryptDesToFile(sender As IO.Stream,
                                                        filename As String,
                                                        desKey As String,
                                                        desIV As String,
                                           Optional encoding As String = "UTF8",
                                           Optional override As Boolean = False,
                                           Optional ByRef returnMsg As String = "") As IO.FileInfo
        ' The encrypted bytes and the same returnMsg variable are both handed to
        ' ExtendBytes.SaveAsFile, which writes the file.
        Return ExtendBytes.SaveAsFile(CryptDesToByte(sender, desKey, desIV, encoding, returnMsg), filename, override, returnMsg)
    End Function
#End Region

#Region "DecryptoStream aus Extend DES"

    ''' <summary>Entschlüsselung aus Streaminhlt mittels DES, Schlüsselangaben und Codepage zu Byte
    ''' </summary>
    ''' <returns>Byte</returns>
    <Runtime.CompilerServices.Extension()>
    Public Function DecryptDesToByte(sender As IO.Stream, desKey As String,
                                                       desIV As String,
                                          Optional encoding As String = "UTF8",
                                          Optional ByRef returnMsg As String = "") As Byte()
        Dim returnBytes() As Byte = Nothing
        Try
            ' Mirrors CryptDesToByte, but calls the decrypting routine in ExtendBytes.
            returnBytes = ExtendBytes.DecryptDesToByte(ToByte(sender), desKey, desIV, encoding, returnMsg)
        Catch ex As Exception
            returnMsg = ex.Message
        Finally
            Try
            Catch ex As Exception
            End Try
        End Try
        Return returnBytes
    End Function

    ''' <summary>Entschlüsselung aus Streaminhlt mittels DES, Schlüsselangaben und Codepage zu String
    ''' </summary>
    ''' <returns>String</returns>
    <Runtime.CompilerServices.Extension()>
    Public Function DecryptDesToString(sender As IO.Stream, desKey As String,
                                                       desIV As String,
                                          Optional encoding As String = "UTF8",
                                          Optional ByRef returnMsg As String = "") As String
        Dim returnBytes As Byte() = DecryptDesToByte(sender, desKey, desIV, encoding, returnMsg)
        ' A failed decryption gives Nothing here, and that Nothing is returned instead of being
        ' converted to text.
        If IsNothing(returnBytes) = False Then
            Return ExtendBytes.ToString(returnBytes, encoding)
        End If
        Return Nothing
    End Function

    ''' <summary>Entschlüsselung aus Streaminhlt mittels DES, Schlüsselangaben und Codepage als Datei
    ''' </summary>
    ''' <returns>IO.FileInfo</returns>
    <Runtime.CompilerServices.Extension()>
    Public Function DecryptDesToFile(sender As IO.Stream,
                                                        filename As String,
                                                        desKey As String,
                                                        desIV As String,
                                          Optional encoding As String = "UTF8",
                                          Optional override As Boolean = False,
                                          Optional ByRef returnMsg As String = "") As IO.FileInfo
        Dim returnBytes As Byte() = DecryptDesToByte(sender, desKey, desIV, encoding, returnMsg)
        ' When decryption yields Nothing, no file is written and Nothing is returned.
        If IsNothing(returnBytes) = False Then
            Return ExtendBytes.SaveAsFile(returnBytes, filename, override, returnMsg)
        End If
        Return Nothing
    End Function
#End Region

#Region "Streaminhalt als MD5"

    ''' <summary>Beliebigen Dateiinhalt als MD5-Checksumme berechnen und als String zurückgeben
    ''' </summary>
    ''' <param name="returnFehler">Variable, in dem Fehlermeldungen zurückgegeben werden</param>
    ''' <returns>String</returns>
    <Runtime.CompilerServices.Extension()>
    Public Function MD5(sender As IO.Stream,
                        Optional ByRef returnFehler As String = "") As String
        Dim ReturnString As String = ""
        Try
            Dim a As Integer = 0
            Dim s As String = ""
            Dim MD5Bytes() As Byte = Nothing
            MD5Bytes = MD5AsByte(sender, returnFehler)
            ' Success is judged only by returnFehler being empty after MD5AsByte. A caller who
            ' passes in a non-empty string gets "" even when hashing succeeded.
            If Len(returnFehler) = 0 Then
                For a = 0 To (MD5Bytes.Length - 1)
                    ' Hex gives uppercase digits without a leading zero, so single digits are
                    ' padded: byte 10 becomes "A" and then "0A", and 255 becomes "FF". The 16-byte
                    ' hash therefore gives 32 characters.
                    s = Hex(MD5Bytes(a))
                    If Len(s) = 1 Then s = "0" & s
                    ReturnString &= s
                Next
            Else
                ReturnString = ""
            End If
        Catch ex As Exception
            returnFehler = ex.Message
            ReturnString = ""
        End Try
        Return ReturnString
    End Function

    ''' <summary>Dateiinhalt der als Byte übergebenen Daten als MD5-Checksumme berechnen und als Byte zurückgeben
    ''' </summary>
    ''' <param name="returnFehler">Variable, in dem Fehlermeldungen zurückgegeben werden</param>
    ''' <returns>Byte()</returns>
    <Runtime.CompilerServices.Extension()>
    Public Function MD5AsByte(sender As IO.Stream,
                              Optional ByRef returnFehler As String = "") As Byte()
        Dim returnValue() As Byte = Nothing
        Try
            ' Loads the whole stream into memory. If ToByte returns Nothing, ComputeHash throws
            ' ArgumentNullException, and the Catch stores that message in returnFehler.
            Dim DataBytes() As Byte = ToByte(sender)
            Dim MD5 As New Security.Cryptography.MD5CryptoServiceProvider
            returnValue = MD5.ComputeHash(DataBytes)
            Try
                ' A failure while releasing the provider is ignored, because the hash has already
                ' been computed.
                MD5.Clear()
            Catch ex As Exception
            End Try
            MD5 = Nothing
        Catch ex As Exception
            returnFehler = ex.Message
            returnValue = Nothing
        End Try
        Return returnValue
    End Function
#End Region

End Module
