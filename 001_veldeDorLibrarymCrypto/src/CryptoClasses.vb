Imports System.Security.Cryptography

''' <summary>
''' AES-Verschlüsselung für Strings: Schlüssel, Salt und IV aus dem Passwort (PBKDF2), Ergebnis "a~" &amp; Base64(Salt, IV, Daten)
''' </summary>
Public Class CryptoAes
    ''' <summary>
    ''' Marks text produced by CryptIt; both methods check it ordinally, so case counts.
    ''' </summary>
    Private Const Prefix As String = "a~"

    ''' <summary>
    ''' On any failure the input comes back unchanged with the exception text in returnMsg. A
    ''' Nothing input returns Nothing with an empty message.
    ''' </summary>
    Public Function CryptIt(data As String, password As String, Optional ByRef returnMsg As String = "") As String
        returnMsg = String.Empty
        If data Is Nothing Then Return data
        If data.StartsWith(Prefix, StringComparison.Ordinal) Then
            returnMsg = "It's already crypted!"
            Return data
        End If
        Try
            ' salt and IV come from the password: the same data and password give the same text
            Dim salt As Byte() = SHA256.Create().ComputeHash(Encoding.UTF8.GetBytes(If(password, String.Empty))).Take(16).ToArray()
            Using aes As Aes = CreateAes(password, salt)
                Using enc As ICryptoTransform = aes.CreateEncryptor()
                    Dim plain As Byte() = Encoding.UTF8.GetBytes(data)
                    Dim cipher As Byte() = enc.TransformFinalBlock(plain, 0, plain.Length)
                    ' The layout is 16 salt bytes, 16 IV bytes, then the cipher text. Example: a
                    ' 5-character ASCII text is 5 UTF-8 bytes, padded to one 16-byte block, so 48
                    ' bytes give 64 Base64 characters, 66 with the prefix.
                    Return Prefix & Convert.ToBase64String(salt.Concat(aes.IV).Concat(cipher).ToArray())
                End Using
            End Using
        Catch ex As Exception
            returnMsg = ex.Message
            Return data
        End Try
    End Function

    Public Function DeCryptIt(data As String, password As String, Optional ByRef returnMsg As String = "") As String
        returnMsg = String.Empty
        If data Is Nothing OrElse Not data.StartsWith(Prefix, StringComparison.Ordinal) Then
            returnMsg = "It's not crypted!"
            Return data
        End If
        Try
            ' Bad Base64, or fewer than 32 decoded bytes, ends in the Catch, which returns the
            ' input.
            Dim all As Byte() = Convert.FromBase64String(data.Substring(Prefix.Length))
            Using aes As Aes = CreateAes(password, all.Take(16).ToArray())
                ' The stored IV replaces the derived one; for text that CryptIt made with the same
                ' password the two are equal.
                aes.IV = all.Skip(16).Take(16).ToArray()
                Using dec As ICryptoTransform = aes.CreateDecryptor()
                    ' Decryption starts at byte 32, past salt and IV. A wrong password usually
                    ' fails the padding check here.
                    Return Encoding.UTF8.GetString(dec.TransformFinalBlock(all, 32, all.Length - 32))
                End Using
            End Using
        Catch ex As Exception
            returnMsg = ex.Message
            Return data
        End Try
    End Function

    ''' <summary>
    ''' PBKDF2 runs 10000 iterations. The first 32 derived bytes become an AES-256 key and the next
    ''' 16 the IV, so the order of the GetBytes calls matters. The caller disposes the returned Aes.
    ''' </summary>
    Private Shared Function CreateAes(password As String, salt As Byte()) As Aes
        Dim aes As Aes = Aes.Create()
        Using derive As New Rfc2898DeriveBytes(If(password, String.Empty), salt, 10000)
            aes.Key = derive.GetBytes(32)
            aes.IV = derive.GetBytes(16)
        End Using
        Return aes
    End Function
End Class

''' <summary>
''' DES-Verschlüsselung für Bytes mit Key und IV (je 8 Zeichen, mit der Codierung in Bytes gewandelt)
''' </summary>
Public Class CryptoDes
    Public Function CryptIt(data() As Byte, key As String, IV As String, encoding As Encoding, Optional ByRef returnMsg As String = "") As Byte()
        Return Transform(data, key, IV, encoding, True, returnMsg)
    End Function

    Public Function DeCryptIt(data() As Byte, key As String, IV As String, encoding As Encoding, Optional ByRef returnMsg As String = "") As Byte()
        Return Transform(data, key, IV, encoding, False, returnMsg)
    End Function

    ''' <summary>
    ''' DES needs an 8-byte key and IV, so the encoding decides the length: "abcdefgh" is 8 bytes in
    ''' UTF-8 but 16 in UTF-16, which throws. On any error the same data array comes back, with the
    ''' message in returnMsg.
    ''' </summary>
    Private Shared Function Transform(data() As Byte, key As String, IV As String, encoding As Encoding, encrypt As Boolean, ByRef returnMsg As String) As Byte()
        returnMsg = String.Empty
        Try
            Using des As New DESCryptoServiceProvider()
                des.Key = encoding.GetBytes(key)
                des.IV = encoding.GetBytes(IV)
                Using t As ICryptoTransform = If(encrypt, des.CreateEncryptor(), des.CreateDecryptor())
                    Return t.TransformFinalBlock(data, 0, data.Length)
                End Using
            End Using
        Catch ex As Exception
            returnMsg = ex.Message
            Return data
        End Try
    End Function
End Class

''' <summary>
''' Hash (SHA512) der Daten zwischen zwei Salt-Teilen
''' </summary>
Public Class HashAndSalt
    ''' <summary>
    ''' The salt parts use the data's encoding; the result is the 64-byte SHA-512 hash, 88
    ''' characters in the Base64 overload.
    ''' </summary>
    Public Function HashAndSalt(data() As Byte, salt1 As String, salt2 As String, encoding As Encoding) As Byte()
        Using sha As SHA512 = SHA512.Create()
            Return sha.ComputeHash(encoding.GetBytes(salt1).Concat(data).Concat(encoding.GetBytes(salt2)).ToArray())
        End Using
    End Function

    Public Function HashAndSalt(data As String, salt1 As String, salt2 As String, encoding As Encoding) As String
        Return Convert.ToBase64String(HashAndSalt(encoding.GetBytes(data), salt1, salt2, encoding))
    End Function
End Class
