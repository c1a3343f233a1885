Imports veldeDor.Library.mCrypto
Imports veldeDor.Library.mExtenders
Imports veldeDor.Library.mZIP

Public Class CryptoTests
    <Fact>
    Public Sub AesRoundTripAndWrongPassword()
        ' Crypto.Crypt on a string gives text that starts with "a~", and the plaintext must not
        ' show up anywhere in it.
        Dim crypted As String = Crypto.Crypt("geheim", "pw1")
        Assert.StartsWith("a~", crypted)
        Assert.DoesNotContain("geheim", crypted)
        Assert.Equal("geheim", Crypto.Decrypt(crypted, "pw1"))
        Dim msg As String = ""
        ' A wrong password only has to give something other than the plaintext. Whether Decrypt
        ' returns empty text or garbage, and what it writes to msg, is left open here.
        Assert.NotEqual("geheim", Crypto.Decrypt(crypted, "pw2", Crypto.eType.AES, msg))
        ' a value that is already crypted is kept as it is
        Assert.Equal(crypted, Crypto.Crypt(crypted, "pw1"))
    End Sub

    <Fact>
    Public Sub DesRoundTripAndWrongKey()
        ' The byte overload takes the key and IV as strings plus the encoding that turns them into
        ' bytes. Both are eight characters, the 8-byte key and block size DES works with.
        Dim data As Byte() = Text.Encoding.UTF8.GetBytes("Dokument-Inhalt")
        Dim enc As Text.Encoding = Text.Encoding.GetEncoding("ISO-8859-1")
        Dim crypted As Byte() = Crypto.Crypt(data, "key12345", "iv123456", enc)
        Assert.NotEqual(data, crypted)
        Assert.Equal(data, Crypto.Decrypt(crypted, "key12345", "iv123456", enc))
        Dim msg As String = ""
        ' Only the key differs from the good round trip; the IV and encoding stay the same, so the
        ' mismatch comes from the key alone.
        Assert.NotEqual(data, Crypto.Decrypt(crypted, "otherkey", "iv123456", enc, Crypto.eType.DES, msg))
    End Sub

    <Fact>
    Public Sub HashAndSaltDependsOnBothSalts()
        ' The hash comes back as Base64 text that decodes to exactly 64 bytes.
        Dim h As String = Crypto.HashAndSalt("passwort", "s1", "s2", Text.Encoding.UTF8)
        Assert.Equal(64, Convert.FromBase64String(h).Length)
        ' The string extension, given no encoding, must match the shared call with UTF-8 passed
        ' explicitly, at least for this ASCII-only input.
        Assert.Equal(h, "passwort".HashAndSalt("s1", "s2"))
        ' Only the second salt changes here, yet the hash changes, so both salts go into it.
        Assert.NotEqual(h, Crypto.HashAndSalt("passwort", "s1", "s3", Text.Encoding.UTF8))
    End Sub
End Class

Public Class ExtendersTests
    <Fact>
    Public Sub ZipAndExtractRoundTrip()
        ' A GUID-named folder under the temp path keeps repeated runs from seeing each other's
        ' files.
        Dim dir As New DirectoryInfo(Path.Combine(Path.GetTempPath(), "zip_" & Guid.NewGuid.ToString("N")))
        dir.Create()
        File.WriteAllText(Path.Combine(dir.FullName, "a.txt"), "Inhalt A")
        File.WriteAllText(Path.Combine(dir.FullName, "b.txt"), "Inhalt B")
        ' ZipIt zips the list of FileInfo, here the two text files, into one byte array.
        Dim zipped As Byte() = dir.GetFiles().ToList().ZipIt()
        ' An empty name filter returns every entry; a file name returns only the matching entry,
        ' as the next assertions check.
        Dim all = ZIP.Extract(zipped, "")
        Assert.Equal(2, all.Count)
        Dim onlyB = ZIP.Extract(zipped, "b.txt")
        Assert.Single(onlyB)
        ' Each entry's Value holds the file bytes. WriteAllText wrote UTF-8, so decoding with
        ' UTF-8 gives back the text.
        Assert.Equal("Inhalt B", Text.Encoding.UTF8.GetString(onlyB(0).Value))
        ' Bytes that are not a zip give Nothing rather than an empty list or an exception.
        Assert.Null(ZIP.Extract(Text.Encoding.UTF8.GetBytes("kein zip"), ""))
    End Sub

    <Fact>
    Public Sub ResizeUsesTheGivenInterpolation()
        ' black and white stretched with nearest neighbour: no grey in between
        Dim source As New Drawing.Bitmap(2, 1)
        source.SetPixel(0, 0, Drawing.Color.Black)
        source.SetPixel(1, 0, Drawing.Color.White)
        ' The 2x1 source becomes 8x4, so each source pixel covers four target columns.
        Dim resized As Drawing.Bitmap = CType(source.Resize(8, 4, interpolationMode:=Drawing.Drawing2D.InterpolationMode.NearestNeighbor), Drawing.Bitmap)
        For x As Integer = 0 To 7
            ' Row 2 lies inside the image. Every red value must be 0 or 255; a smoothing mode
            ' would blend the black-white edge into a grey in between.
            Assert.Contains(CInt(resized.GetPixel(x, 2).R), {0, 255})
        Next
    End Sub

    <Fact>
    Public Sub ConcatLeavesTheAddOnToTheCaller()
        Dim addOn As New Drawing.Bitmap(2, 2)
        addOn.SetPixel(0, 0, Drawing.Color.Red)
        ' Concat draws the 2x2 add-on at (0,0) onto a blank 4x4 bitmap and returns the combined
        ' image.
        Dim result As Drawing.Bitmap = New Drawing.Bitmap(4, 4).Concat(addOn, New Drawing.Point(0, 0), New Drawing.Size(2, 2))
        Assert.Equal(255, CInt(result.GetPixel(0, 0).R))
        ' The add-on can still be read after the call, so Concat has not disposed it.
        Assert.Equal(255, CInt(addOn.GetPixel(0, 0).R))
    End Sub

    <Fact>
    Public Sub PlaceholderKeyReplacesOnlyItsPlaceholder()
        ' a bare key replaces its placeholder, not the same word elsewhere
        Dim values As New List(Of KeyValuePair(Of String, String)) From {New KeyValuePair(Of String, String)("name", "Ada")}
        ' Only "$[name]" is replaced; the word "name" inside "username" stays as it is.
        Assert.Equal("Ada username", values.ReplacePlaceholders("$[name] username"))
    End Sub
End Class

Public Class AppSettingsTests
    <Fact>
    Public Sub EncryptedValueSurvivesSaveAndLoad()
        ' The folder ends in a backslash. The second test writes its config files as this prefix
        ' plus a file name, such as "Default.config".
        Dim dir As String = Path.Combine(Path.GetTempPath(), "cfg_" & Guid.NewGuid.ToString("N")) & "\"
        veldeDor.Library.mAppSettings.AppSettings.BasePath = dir
        ' The third argument gives "pw". The saved file must then hold this value as "a~" text and
        ' never in plain form.
        veldeDor.Library.mAppSettings.AppSettings.Item("Proxy.Password", "", "pw") = "geheim"
        veldeDor.Library.mAppSettings.AppSettings.Item("Proxy.Host") = "localhost"
        Dim msg As String = ""
        ' msg is the assertion message, so a failed save shows its reason.
        Assert.True(veldeDor.Library.mAppSettings.AppSettings.SaveSettingsForm(Nothing, False, "", msg), msg)
        Dim text As String = File.ReadAllText(veldeDor.Library.mAppSettings.AppSettings.SettingsFile().FullName)
        Assert.DoesNotContain("geheim", text)
        Assert.Contains("a~", text)

        ' Reset drops the values held in memory, so the reads below come from the file, and the
        ' password is decrypted with "pw".
        veldeDor.Library.mAppSettings.AppSettings.Reset()
        Assert.Equal("geheim", veldeDor.Library.mAppSettings.AppSettings.Item("Proxy.Password", "", "pw"))
        Assert.Equal("localhost", veldeDor.Library.mAppSettings.AppSettings.Item("Proxy.Host"))

        ' Another profile is saved with its own values.
        veldeDor.Library.mAppSettings.AppSettings.Item("Proxy.Host", "", , , , False, "Other") = "otherhost"
        ' The last argument names the profile. SettingsFile("Other") is a separate file from the
        ' default one.
        Assert.True(veldeDor.Library.mAppSettings.AppSettings.SaveSettingsForm(Nothing, False, "Other", msg), msg)
        Assert.Contains("otherhost", File.ReadAllText(veldeDor.Library.mAppSettings.AppSettings.SettingsFile("Other").FullName))
    End Sub

    <Fact>
    Public Sub BadSettingsDoNotCostTheOthers()
        Dim dir As String = Path.Combine(Path.GetTempPath(), "cfg_" & Guid.NewGuid.ToString("N")) & "\"
        ' The trailing backslash is trimmed before the folder is created.
        Directory.CreateDirectory(dir.TrimEnd("\"c))
        ' a setting without a key is skipped, the ones after it are read
        File.WriteAllText(dir & "Default.config", "<Settings><Setting><Value>x</Value></Setting><Setting><Key>Proxy.Host</Key><Value>localhost</Value></Setting></Settings>")
        ' a file that can't be read is kept as it is on save
        Dim broken As String = "<Settings><Setting><Key>Proxy.Host</Key><Value>otherhost</Value></Setting>"
        ' The closing </Settings> tag is missing, so this file is not well-formed XML.
        File.WriteAllText(dir & "Other.config", broken)
        veldeDor.Library.mAppSettings.AppSettings.BasePath = dir
        ' The keyless setting is skipped and the next one is still read.
        Assert.Equal("localhost", veldeDor.Library.mAppSettings.AppSettings.Item("Proxy.Host"))
        veldeDor.Library.mAppSettings.AppSettings.Item("Proxy.Port", "", , , , False, "Other") = "8080"
        ' Saving a profile whose file could not be read returns False.
        Assert.False(veldeDor.Library.mAppSettings.AppSettings.SaveSettingsForm(Nothing, False, "Other"))
        ' The unreadable file stays unchanged, so the Proxy.Port value set above is not written
        ' over it.
        Assert.Equal(broken, File.ReadAllText(veldeDor.Library.mAppSettings.AppSettings.SettingsFile("Other").FullName))
    End Sub
End Class

Public Class OpenXmlTests
    <Fact>
    Public Sub ExcelWriteAndReadBack()
        Dim dt As New DataTable("LabelTexts")
        ' These three column names become the header row of the sheet.
        dt.Columns.Add("Key") : dt.Columns.Add("D") : dt.Columns.Add("F")
        dt.Rows.Add("mSecureReader.A", "Datei", "Fichier")
        dt.Rows.Add("mSecureReader.B", "Hilfe", "Aide")
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".xlsx")
        veldeDor.Library.mOpenXml.Excel.WriteFromDataTable(dt, file, False, Nothing)
        ' The sheet is looked up under the table's name, "LabelTexts", which the write above used.
        Dim back As DataTable = veldeDor.Library.mOpenXml.Excel.ReadAsDataTable(file, "LabelTexts", False, Nothing, Nothing)
        ' Two rows come back, so the header row is not counted as data.
        Assert.Equal(2, back.Rows.Count)
        Assert.Equal("Fichier", back.Rows(0)("F").ToString)
        Assert.Equal("mSecureReader.B", back.Rows(1)("Key").ToString)
    End Sub

    <Fact>
    Public Sub CsvDuplicateHeadersAndRequiredFields()
        Dim file As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString("N") & ".csv")
        ' The headers "Id" and "id" differ only in case. Row 1 has a quoted field containing the
        ' separator, and row 2 leaves Name empty.
        IO.File.WriteAllText(file, "Id;id;Name" & vbCrLf & "1;2;""A;B""" & vbCrLf & "3;4;" & vbCrLf)
        Dim infos As List(Of veldeDor.Library.mOpenXml.Tools.ColumnInfo) = Nothing
        ' "Name" is the only required field.
        Dim dt As DataTable = veldeDor.Library.mOpenXml.CSV.ReadAsDataTable(file, ";", Nothing, False, New List(Of String) From {"Name"}, infos)
        ' The second header is renamed "id_1", so header names are compared without regard to
        ' case.
        Assert.Equal({"Id", "id_1", "Name"}, infos.Select(Function(c) c.Name).ToArray())
        ' The row with an empty Name is dropped because Name is required.
        Assert.Equal(1, dt.Rows.Count)
        ' The quotes keep "A;B" as one value despite the separator inside.
        Assert.Equal("A;B", dt.Rows(0)("Name").ToString)
    End Sub
End Class

Public Class SrlTests
    ''' <summary>
    ''' License(n) builds a licence with one user ID, one shop URL, one client, two device IDs and n
    ''' products with the IDs p1 to pn.
    ''' </summary>
    Private Shared Function License(products As Integer) As XElement
        Return New XElement("Lizenz",
            New XElement("Benutzer", New XAttribute("ID", "0123456789abcdef")),
            New XElement("Info", New XAttribute("URL.Shop", "https://shop.example.org")),
            New XElement("LizenzClients", New XElement("LizenzClient", New XAttribute("Id", "c1"))),
            New XElement("GeraeteIds", New XElement("GeraeteId", New XAttribute("Id", "g1")), New XElement("GeraeteId", New XAttribute("Id", "g2"))),
            New XElement("Produkte", Enumerable.Range(1, products).Select(Function(i) New XElement("Produkt", New XAttribute("ID", "p" & i)))))
    End Function

    <Fact>
    Public Sub CheckSumV1FollowsTheLicenseContent()
        Dim srl As New veldeDor.Library.Shared.mDmShareds.mSecureReader.Tools.SRL
        Dim sum As String = srl.BuildCheckSumV1(License(3))
        ' The sum is pinned for three products. The next line shows that a fourth product changes
        ' it.
        Assert.Equal("01234567-14shop.1503", sum)
        Assert.NotEqual(sum, srl.BuildCheckSumV1(License(4)))
        Dim msg As String = ""
        ' The overload that takes a plain string and numbers returns empty text for "short" and
        ' explains why in msg.
        Assert.Equal(String.Empty, srl.BuildCheckSumV1("short", 0, 0, 0, "x", msg))
        Assert.NotEmpty(msg)
    End Sub
End Class
