Imports System.Text
Imports System.Collections.Immutable

Public Module Crypto

#Region "Crypto_String"
    ''' <summary>
    ''' Created on first access through CryptoOld and then kept for the life of the module, so its
    ''' lookup tables and result cache carry over between calls.
    ''' </summary>
    Private _CryptoOld As Crypto_String = Nothing
    ''' <summary>
    ''' Crypto-Klasse für Strings als Quelle und Ziel
    ''' </summary>
    Private ReadOnly Property CryptoOld() As Crypto_String
        Get
            If IsNothing(_CryptoOld) Then
                _CryptoOld = New Crypto_String
            End If

            Return _CryptoOld
        End Get
    End Property
    ''' <summary>
    ''' Created on first use and shared by every string Crypt or Decrypt call whose type is anything
    ''' other than OLD.
    ''' </summary>
    Private _CryptoAes As CryptoAes = Nothing
    Private ReadOnly Property CryptoAes() As CryptoAes
        Get
            If IsNothing(_CryptoAes) Then
                _CryptoAes = New CryptoAes
            End If

            Return _CryptoAes
        End Get
    End Property
    ''' <summary>
    ''' For the string overloads only OLD changes the route; AES, DES, NotYetCrypted, BaseOnly and
    ''' RMS all reach CryptoAes.
    ''' </summary>
    Public Enum eType
        ''' <summary>
        ''' Beste Verschlüsselung
        ''' </summary>
        AES = 1
        ''' <summary>
        ''' Bei Char unsortiert nicht standard
        ''' </summary>
        DES = 2
        ''' <summary>
        ''' Suboptimal, da nicht vorhersagbar, bei Char unsortiert nicht standard
        ''' </summary>
        OLD = 99
        ''' <summary>
        ''' Noch nicht verschlüsselt: AES, wenn nötig
        ''' </summary>
        NotYetCrypted = 3
        ''' <summary>
        ''' Nur die Basis (DES mit Key und IV)
        ''' </summary>
        BaseOnly = 4
        ''' <summary>
        ''' Für Einstellungen (AES)
        ''' </summary>
        RMS = 5
    End Enum
    ''' <summary>
    ''' OLD goes to Crypto_String, which reads back the "~"-prefixed hex format; every other value
    ''' goes to CryptoAes. returnMsg receives whatever error text the chosen helper writes.
    ''' </summary>
    Public Function Decrypt(ByVal data As String, ByVal password As String, Optional type As eType = eType.AES, Optional ByRef returnMsg As String = "") As String
        Select Case type
            Case eType.OLD
                Return CryptoOld.DeCryptIt(data,
                                           password,
                                           returnMsg)
            Case Else : Return CryptoAes.DeCryptIt(data,
                                         password,
                                         returnMsg)
        End Select
    End Function
    ''' <summary>
    ''' Mirror of Decrypt: text only round-trips when Decrypt gets the same type and password, e.g.
    ''' an OLD result starts with "~" and only the OLD branch reads it.
    ''' </summary>
    Public Function Crypt(ByVal data As String, ByVal password As String, Optional type As eType = eType.AES, Optional ByRef returnMsg As String = "") As String
        Select Case type
            Case eType.OLD
                Return CryptoOld.CryptIt(data,
                                           password,
                                           returnMsg)
            Case Else : Return CryptoAes.CryptIt(data,
                                         password,
                                         returnMsg)
        End Select
    End Function
#End Region

#Region "Crypto_Byte"

    ''' <summary>
    ''' Created on first use and shared by both byte-array overloads.
    ''' </summary>
    Private _CryptoDes As CryptoDes = Nothing
    Private ReadOnly Property CryptoDes() As CryptoDes
        Get
            If IsNothing(_CryptoDes) Then
                _CryptoDes = New CryptoDes
            End If

            Return _CryptoDes
        End Get
    End Property
    ''' <summary>
    ''' Hands data, key, IV and encoding unchanged to CryptoDes and assigns the result to the
    ''' function name; the type argument is not read, so every call takes the CryptoDes path.
    ''' </summary>
    Public Function Decrypt(ByVal data() As Byte, ByVal key As String, ByVal IV As String, ByVal encoding As System.Text.Encoding, Optional type As eType = eType.DES, Optional ByRef returnMsg As String = "") As Byte()

        Decrypt = CryptoDes.DeCryptIt(data,
                                     key,
                                     IV,
                                     encoding,
                                     returnMsg)


    End Function
    ''' <summary>
    ''' Counterpart of the byte Decrypt; the same key, IV and encoding must be passed on both sides
    ''' for the bytes to round-trip.
    ''' </summary>
    Public Function Crypt(ByVal data() As Byte, ByVal key As String, ByVal IV As String, ByVal encoding As System.Text.Encoding, Optional type As eType = eType.DES, Optional ByRef returnMsg As String = "") As Byte()
        Crypt = CryptoDes.CryptIt(data,
                                     key,
                                     IV,
                                     encoding,
                                     returnMsg)

    End Function
#End Region

#Region "Hashing"

    ''' <summary>
    ''' Created on first use and shared by both HashAndSalt overloads.
    ''' </summary>
    Private _CryptoHashAndSalt As HashAndSalt = Nothing
    Private ReadOnly Property CryptoHashAndSalt() As HashAndSalt
        Get
            If IsNothing(_CryptoHashAndSalt) Then
                _CryptoHashAndSalt = New HashAndSalt
            End If

            Return _CryptoHashAndSalt
        End Get
    End Property
    ''' <summary>
    ''' Byte overload: data, both salt strings and the encoding are passed unchanged to the shared
    ''' helper.
    ''' </summary>
    Public Function HashAndSalt(data() As Byte, salt1 As String, salt2 As String, ByVal encoding As Encoding) As Byte()
        Return CryptoHashAndSalt.HashAndSalt(data, salt1, salt2, encoding)
    End Function
    ''' <summary>
    ''' String overload: forwards to the helper's String overload and returns its String result.
    ''' </summary>
    Public Function HashAndSalt(data As String, salt1 As String, salt2 As String, ByVal encoding As Encoding) As String
        Return CryptoHashAndSalt.HashAndSalt(data, salt1, salt2, encoding)
    End Function
#End Region

End Module
