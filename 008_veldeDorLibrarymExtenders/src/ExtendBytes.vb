Imports System.Security.Cryptography
Imports veldeDor.Library.mCrypto

Public Module ExtendBytes

#Region "Black Box "

#Region "Global"


#Region "Convert Byte To "

    ''' <summary>
    ''' Turns the code page name into an Encoding through ExtendStrings.ToEncoding and passes it to
    ''' the Encoding overload below, so both overloads decode the same way. The DES string helpers
    ''' in this module use this overload to turn their bytes back into text.
    ''' </summary>
    <Runtime.CompilerServices.Extension()>
Public Function ToString(sender As Byte(), codePage As String) As String
    Return ExtendBytes.ToString(sender, ExtendStrings.ToEncoding(codePage))
End Function

<Runtime.CompilerServices.Extension()>
Public Function ToString(sender As Byte(), encoding As System.Text.Encoding) As String
    ' No exceptions are caught here, so a Nothing array or encoding raises to the caller.
    Return encoding.GetString(sender)
End Function


''' <summary>
''' Writes each byte as its decimal value followed by a line break. For example, {1, 255} gives "1",
''' newline, "255", newline, so there is a break after the last row too; an empty array gives an
''' empty string.
''' </summary>
<Runtime.CompilerServices.Extension()>
Public Function ToByteRowsString(sender As Byte()) As String
    Dim sb As New System.Text.StringBuilder
    Try

        For i As Integer = 0 To sender.Length - 1
            sb.Append(sender(i).ToString & vbNewLine)
        Next
        Return sb.ToString()
    Catch ex As Exception
        ' Any failure, such as a Nothing array, is returned as the exception message in place of
        ' the rows, so the result alone does not show whether it is data or an error.
        Return ex.Message
    Finally
        ' Finally runs after the result string has been built, so clearing the builder does not
        ' change the value returned.
        sb.Clear()
        sb = Nothing
    End Try
End Function
''' <summary>
''' Copies the raw bits into an SByte array of the same length, so values above 127 wrap to
''' negatives: 200 becomes -56 and 255 becomes -1.
''' </summary>
<Runtime.CompilerServices.Extension()>
Public Function ToSByte(sender As Byte()) As SByte()
    Dim output As SByte() = New SByte(sender.Length - 1) {}
    Buffer.BlockCopy(sender, 0, output, 0, sender.Length)
    Return output
End Function

''' <summary>
''' Decodes the bytes as an image and resizes it through ExtendImagesAndBitmaps.Resize with the
''' given size, metadata and rendering settings. It then returns a separate Bitmap copy; on any
''' failure it returns Nothing with the exception text in returnMsg. The default width and height of
''' -1 are passed to Resize unchanged.
''' </summary>
<Runtime.CompilerServices.Extension()>
Public Function ToBitmap(ByVal sender As Byte(),
                         Optional ByVal width As Integer = -1, Optional ByVal height As Integer = -1,
                         Optional ByVal meta_title As String = "", Optional ByVal meta_author As String = "",
                         Optional ByVal meta_keywords As String = "", Optional ByVal meta_subject As String = "",
                         Optional ByVal smoothingMode As Drawing.Drawing2D.SmoothingMode = Drawing.Drawing2D.SmoothingMode.AntiAlias,
                         Optional ByVal interpolationMode As Drawing.Drawing2D.InterpolationMode = Drawing.Drawing2D.InterpolationMode.HighQualityBicubic,
                         Optional ByVal pixelOffsetMode As Drawing.Drawing2D.PixelOffsetMode = Drawing.Drawing2D.PixelOffsetMode.HighQuality,
                         Optional ByVal compositingMode As Drawing.Drawing2D.CompositingMode = Drawing.Drawing2D.CompositingMode.SourceCopy,
                         Optional ByVal compositingQuality As Drawing.Drawing2D.CompositingQuality = Drawing.Drawing2D.CompositingQuality.Default,
                         Optional ByRef returnMsg As String = "") As Drawing.Bitmap

    Dim image As Drawing.Bitmap = Nothing
    Try
        Using original As New Drawing.Bitmap(sender.ToMemoryStream)
            Using resized As Drawing.Image = ExtendImagesAndBitmaps.Resize(original, width, height, meta_title, meta_author, meta_keywords, meta_subject,
                                                smoothingMode, interpolationMode, pixelOffsetMode,
                                                compositingMode, compositingQuality, returnMsg)
                ' Copying into a new Bitmap detaches the result from the source stream and from
                ' the two images that the Using blocks dispose, so the returned bitmap stays
                ' usable after they are released.
                image = New Drawing.Bitmap(resized)
            End Using
        End Using

        Return image
    Catch ex As Exception
        returnMsg = ex.Message
        Return Nothing
    End Try

End Function

''' <summary>
''' Wraps the caller's array itself rather than a copy, so the stream cannot grow past its length. A
''' Nothing array makes the constructor throw, and that becomes a Nothing result.
''' </summary>
<System.Runtime.CompilerServices.Extension()>
Public Function ToMemoryStream(sender As Byte()) As System.IO.MemoryStream
    Try
        Return New System.IO.MemoryStream(sender)
    Catch ex As Exception
        Return Nothing
    End Try
End Function

    ''' <summary>
    ''' Writes the whole array to filename, creating the parent folder when needed, and returns a
    ''' refreshed FileInfo, or Nothing with the exception text in returnMsg. With override False, an
    ''' existing file makes FileMode.CreateNew throw, so that file is left as it was and Nothing
    ''' comes back.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()>
    Public Function SaveAsFile(sender As Byte(), filename As String, Optional ByVal override As Boolean = False, Optional ByRef returnMsg As String = "") As System.IO.FileInfo
        Dim strRwr As System.IO.FileStream = Nothing
        Dim fi As IO.FileInfo = Nothing
        Try

            fi = New IO.FileInfo(filename)

            If fi.Exists = True Then
                If override = True Then
                    Try
                        ' A failed delete is ignored because FileMode.Create below also truncates
                        ' an existing file.
                        Kill(fi.FullName)
                    Catch ex As Exception
                    End Try
                End If
            End If

        If fi.Directory.Exists = False Then
            fi.Directory.Create()
        End If

            strRwr = New System.IO.FileStream(fi.FullName, If(override, System.IO.FileMode.Create, System.IO.FileMode.CreateNew))

            strRwr.Write(sender, 0, sender.Length)
        Catch ex As Exception
            returnMsg = ex.Message
            fi = Nothing
        Finally
            If IsNothing(strRwr) = False Then

                strRwr.Close()
                strRwr = Nothing
            End If
        End Try

        ' Refresh makes the returned FileInfo report the length and existence after the write, not
        ' the state cached before it.
        If IsNothing(fi) = False Then fi.Refresh()
        Return fi

    End Function


    ''' <summary>
    ''' Adds the bytes to the end of filename and returns a refreshed FileInfo, or Nothing with the
    ''' message in returnMsg; createNew True deletes an existing file first. Two calls with {1, 2}
    ''' and then {3} leave a three-byte file holding 1, 2, 3.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()>
    Public Function AppenToFile(sender As Byte(), filename As String, Optional ByVal createNew As Boolean = False, Optional ByRef returnMsg As String = "") As System.IO.FileInfo
        Dim strRwr As System.IO.FileStream = Nothing
        Dim fi As IO.FileInfo = Nothing
        Try

            fi = New IO.FileInfo(filename)

            If fi.Exists = True Then
                If createNew = True Then
                    ' Unlike in SaveAsFile, a failed delete here is not swallowed and ends the
                    ' call through the outer Catch.
                    Kill(fi.FullName)
                End If
            End If

            If fi.Directory.Exists = False Then
                fi.Directory.Create()
            End If

            ' fi.Exists keeps the value read before the delete, so after createNew removes the
            ' file this still takes the Append branch. Append mode creates a missing file, so the
            ' bytes still land in a new empty file. FileShare.ReadWrite lets other handles keep
            ' reading and writing the file meanwhile.
            If fi.Exists = False Then
                strRwr = New System.IO.FileStream(fi.FullName, System.IO.FileMode.Create)
            Else
                strRwr = New System.IO.FileStream(fi.FullName, System.IO.FileMode.Append, System.IO.FileAccess.Write, System.IO.FileShare.ReadWrite)
            End If

            strRwr.Write(sender, 0, sender.Length)
        Catch ex As Exception
            returnMsg = ex.Message
            fi = Nothing
        Finally
            If IsNothing(strRwr) = False Then

                strRwr.Close()
                strRwr = Nothing
            End If
        End Try

        If IsNothing(fi) = False Then fi.Refresh()
        Return fi
    End Function

    ''' <summary>
    ''' Encrypts with DES through Crypto.Crypt. FixStringLength forces key and IV to 8 characters,
    ''' the DES key and block size in bytes, and the encoding name decides how those strings become
    ''' bytes.
    ''' </summary>
    <Runtime.CompilerServices.Extension()>
Public Function CryptDesToByte(sender As Byte(), desKey As String, desIV As String, Optional ByVal encoding As String = "UTF8", Optional ByRef returnMsg As String = "") As Byte()
    Return Crypto.Crypt(sender, desKey.FixStringLength(8), desIV.FixStringLength(8), encoding.ToEncoding, Crypto.eType.DES, returnMsg)
End Function
<Runtime.CompilerServices.Extension()>
Public Function CryptDesToString(sender As Byte(), desKey As String, desIV As String, Optional ByVal encoding As String = "UTF8", Optional ByRef returnMsg As String = "") As String
    ' Decodes the encrypted bytes with the same encoding name that was used for the key and IV.
    Return sender.CryptDesToByte(desKey, desIV, encoding, returnMsg).ToString(encoding)
End Function
<Runtime.CompilerServices.Extension()>
Public Function CryptDesToFile(sender As Byte(), filename As String, desKey As String, desIV As String, Optional ByVal encoding As String = "UTF8", Optional ByVal override As Boolean = False, Optional ByRef returnMsg As String = "") As System.IO.FileInfo
    ' Writes to disk only when encryption produced bytes. The same returnMsg is passed on, so a
    ' save error replaces any earlier message.
    Dim buffer As Byte() = sender.CryptDesToByte(desKey, desIV, encoding, returnMsg)
    If IsNothing(buffer) = False Then
        Return buffer.SaveAsFile(filename, override, returnMsg)
    Else
        Return Nothing
    End If
End Function
<Runtime.CompilerServices.Extension()>
Public Function DecryptDesToByte(sender As Byte(), desKey As String, desIV As String, Optional ByVal encoding As String = "UTF8", Optional ByRef returnMsg As String = "") As Byte()
    ' Cleared first, so text left over from an earlier call is not read as a failure of this one.
    returnMsg = String.Empty


    Return Crypto.Decrypt(sender, desKey.FixStringLength(8), desIV.FixStringLength(8), encoding.ToEncoding, Crypto.eType.DES, returnMsg)
End Function

<Runtime.CompilerServices.Extension()>
Public Function DecryptDesToString(sender As Byte(), desKey As String, desIV As String, Optional ByVal encoding As String = "UTF8", Optional ByRef returnMsg As String = "") As String
    ' Uses the same DES key and IV handling as DecryptDesToByte and decodes the plaintext with the
    ' same encoding name; returns Nothing when decryption yields no array.
    Dim buffer As Byte() = sender.DecryptDesToByte(desKey, desIV, encoding, returnMsg)
    If IsNothing(buffer) = False Then

        Return buffer.ToString(encoding)
    Else
        Return Nothing
    End If
End Function
<Runtime.CompilerServices.Extension()>
Public Function DecryptDesToFile(sender As Byte(), filename As String, desKey As String, desIV As String, Optional ByVal encoding As String = "UTF8", Optional ByVal override As Boolean = False, Optional ByRef returnMsg As String = "") As System.IO.FileInfo
    ' Saves through SaveAsFile only when decryption returned an array; otherwise it returns
    ' Nothing and leaves the file alone.
    Dim buffer As Byte() = sender.DecryptDesToByte(desKey, desIV, encoding, returnMsg)
    If IsNothing(buffer) = False Then

        Return buffer.SaveAsFile(filename, override)
    Else
        Return Nothing
    End If
End Function
#End Region

''' <summary>
''' Returns the digest from MD5AsByte as uppercase hex, two characters per byte (32 for the 16-byte
''' hash), or an empty string when hashing reports a message. Hex drops leading zeros, so a byte of
''' 10 gives "A" and is padded to "0A", while 171 gives "AB" as it is.
''' </summary>
<Runtime.CompilerServices.Extension()>
Public Function MD5(sender As Byte(), Optional ByRef returnMsg As String = "") As String
    Dim h As Integer
    Dim s As String
    Dim j As Byte()

    Dim result As String = ""

    ' Cleared first, so the Len test below reacts only to a message set during this call.
    returnMsg = String.Empty

    Try
        h = 0
        s = ""
        j = Nothing
        j = sender.MD5AsByte(returnMsg)

        If Len(returnMsg) = 0 Then
            For h = 0 To j.Length - 1
                s = Hex(j(h))
                If Len(s) = 1 Then
                    s = "0" & s
                End If
                result &= s
            Next h

        Else
            result = ""
        End If


    Catch ex As Exception
        returnMsg = ex.Message
        result = ""

    Finally
    End Try

    Return result
End Function

''' <summary>
''' Computes the 16-byte MD5 hash of the array. Any failure, including a Nothing array, returns
''' Nothing with the exception text in returnMsg. This function does not clear returnMsg, so callers
''' such as MD5 clear it themselves.
''' </summary>
<Runtime.CompilerServices.Extension()>
Public Function MD5AsByte(sender As Byte(), Optional ByRef returnMsg As String = "") As Byte()
    Dim d As MD5CryptoServiceProvider
    Dim result As Byte() = Nothing

    d = Nothing
    Try

        d = New MD5CryptoServiceProvider
        result = d.ComputeHash(sender)
        Try
            ' An error while releasing the provider is ignored because the hash has already been
            ' computed.
            d.Clear()
        Catch ex As Exception

        End Try
        d = Nothing

    Catch ex As Exception
        returnMsg = ex.Message
        result = Nothing

    End Try

    Return result
End Function

''' <summary>
''' Produces raw Deflate data with no GZip header; Decompress below reverses it. On failure the
''' message goes to returnMsg, and since no Return runs, the function yields Nothing.
''' </summary>
<Runtime.CompilerServices.Extension()>
Public Function Compress(ByVal data As Byte(), Optional ByRef returnMsg As String = "") As Byte()
    Dim output As Byte()
    Dim m_Ms As IO.MemoryStream = Nothing
    Dim gz As IO.Compression.DeflateStream = Nothing

    Try
        m_Ms = New IO.MemoryStream
        gz = New IO.Compression.DeflateStream(m_Ms, IO.Compression.CompressionMode.Compress)

        gz.Write(data, 0, data.Length)
        gz.Flush()

        ' The compression stream must be closed before ToArray so that its final block reaches the
        ' memory stream. ToArray still works after the memory stream has been closed along with
        ' it.
        gz.Close()

        output = m_Ms.ToArray

        Return output
    Catch ex As Exception
        returnMsg = ex.Message
    Finally
        ' Close on an already closed stream has no effect, so this cleanup only matters when an
        ' exception skipped the Close above.
        If IsNothing(gz) = False Then
            gz.Close()
            gz = Nothing
        End If

        If IsNothing(m_Ms) = False Then
            m_Ms.Close()
            m_Ms = Nothing
        End If
    End Try

End Function

''' <summary>
''' Inflates raw Deflate data in reads of up to 256 bytes, keeps each read as a chunk, then joins
''' the chunks into one array of the exact total length. For 600 output bytes the reads might return
''' 256, 256 and 88, giving bytesRead 600 and a 600-byte result. Empty output gives an empty array,
''' and invalid data returns Nothing with the message in returnMsg.
''' </summary>
<Runtime.CompilerServices.Extension()>
Public Function Decompress(ByVal data As Byte(), Optional ByRef returnMsg As String = "") As Byte()
    Dim output As Byte()
    Dim buffer As Byte() = New Byte(255) {}
    Dim chunks As List(Of Byte()) = New List(Of Byte())()
    Dim chunksCount As Integer = 0
    Dim bytesRead As Integer = 0
    Dim m_Ms As IO.MemoryStream = Nothing
    Dim gz As IO.Compression.DeflateStream = Nothing

    Try
        m_Ms = New IO.MemoryStream(data)
        gz = New IO.Compression.DeflateStream(m_Ms, IO.Compression.CompressionMode.Decompress)
        chunksCount = gz.Read(buffer, 0, 256)

        While chunksCount > 0
            If chunksCount = 256 Then
                ' A full buffer is stored as it is and a new one allocated, so the next Read
                ' cannot overwrite the stored chunk. A short read is copied to an exact-size array
                ' because its buffer is reused.
                chunks.Add(buffer)
                buffer = New Byte(255) {}
            Else
                Dim chunk As Byte() = New Byte(chunksCount - 1) {}
                Array.Copy(buffer, 0, chunk, 0, chunksCount)
                chunks.Add(chunk)
            End If

            bytesRead += chunksCount
            chunksCount = gz.Read(buffer, 0, 256)
        End While

        output = New Byte(bytesRead - 1) {}
        ' chunksCount is reused from here on as the write offset into output.
        chunksCount = 0

        For Each chk As Byte() In chunks
            Array.Copy(chk, 0, output, chunksCount, chk.Length)
            chunksCount += chk.Length
        Next

        Return output
    Catch ex As Exception
        returnMsg = ex.Message
        Return Nothing
    Finally
        If IsNothing(gz) = False Then
            gz.Close()
            gz = Nothing
        End If
        If IsNothing(m_Ms) = False Then
            m_Ms.Close()
            m_Ms = Nothing
        End If
    End Try


End Function

#End Region

#End Region
End Module
