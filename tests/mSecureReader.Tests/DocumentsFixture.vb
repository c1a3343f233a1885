Imports System.Collections.Immutable
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports Newtonsoft.Json.Linq
Imports mSecureReaderDataAccess
Imports mSecureReaderDataAccess.Items
Imports veldeDor.Library.mAppSettings
Imports veldeDor.Library.mExtenders

''' <summary>
''' State behind the licence, built in the test: a switch with its own SRL key and IV (the code's
''' settings keys), a licence configuration carrying a test SRD key, products from licence-style
''' JTokens, and .V2.srd files made with that key. Nothing here is a licence of the program.
''' </summary>
Friend Module DocumentsFixture
    ''' <summary>
    ''' The switch name written into the licence configuration and into every V2 checksum.
    ''' </summary>
    Friend Const LicenseSwitch As String = "TST"
    ''' <summary>
    ''' The documents' DES key and IV, eight characters each; SrdIv on the next line is its partner.
    ''' </summary>
    Private Const SrdKey As String = "srdKey#1"
    Private Const SrdIv As String = "srdIv#01"

    Friend Function NewInstance(switchName As String) As DatasInstance
        TestEnv.UseTempUser()
        ' The SRL key and IV are stored in this switch's settings, crypted with
        ' AppCore.CryptoPassword. The licence's SRD key and IV are wrapped with them.
        Const srlKey As String = "srlKey#1", srlIv As String = "srlIv#01", cp As String = "ISO-8859-1"
        AppSettings.SettingValue("mSecureReader.SRL.Key", "<SRLKEY>", AppCore.CryptoPassword, , "SRL",, switchName) = srlKey
        AppSettings.SettingValue("mSecureReader.SRL.IV", "<SRL_IV>", AppCore.CryptoPassword, , "SRL",, switchName) = srlIv
        ' wrap DES-crypts a string with the SRL key and IV and Base64-encodes the result, the form
        ' in which SRD_KEY and SRD_IV are put into the licence JSON.
        Dim wrap = Function(v As String) Convert.ToBase64String(v.ToByte(cp).CryptDesToByte(srlKey, srlIv, cp))
        Dim d = Datas.Instances(switchName)
        ' The Benutzer values set here are what the watermark test later finds in the page text.
        d._LicenseJson = JObject.FromObject(New With {.SRL = New With {
            .Konfiguration = New With {.Switch_Name = LicenseSwitch, .SRD_KEY = wrap(SrdKey), .SRD_IV = wrap(SrdIv)},
            .Benutzer = New With {.Vorname = "Erika", .Name = "Muster", .Kundennummer = "K-4711", .Firma_Registriert = "Test AG"}}})
        ' Reads the configuration from the JSON just set, including the wrapped SRD key and IV.
        d.ReadConfigData(d._LicenseJson)
        ' Each instance gets a fresh local documents folder, so .srd files stored by earlier tests
        ' are not seen.
        d.PathDocumentsLocal = Path.Combine(Path.GetTempPath(), "srd_" & Guid.NewGuid.ToString("N"))
        ' An empty printer blacklist, so no print is refused unless a test sets its own list.
        SetField(d, "_LicenseObjectsPrinterBlackList", ImmutableDictionary(Of String, LicenseItemPrinterBlackList).Empty)
        Return d
    End Function

    ''' <summary>A product as the licence lists it (SRL "Produkte/Produkt").</summary>
    Friend Function Product(d As DatasInstance, nr As Integer, lang As String, title As String, Optional fromDay As Integer = -1, Optional toDay As Integer = 30,
                            Optional view As Boolean = True, Optional group As String = "G1", Optional subgroup As String = "") As LicenseItemProdukt
        ' The ID is nr padded to eight digits followed by a fixed tail; for example, nr 7 gives
        ' "00000007-0000-4000-8000-000000000000", so Left(ID, 8) is the padded number. Licence
        ' dates are counted in days from today.
        Dim j = JObject.FromObject(New With {
            .ID = $"{nr:00000000}-0000-4000-8000-000000000000", .Sprach_Code = lang, .Bezeichnung = title, .Produktnummer = $"P-{nr}", .Jahr = 2024,
            .Liz_Von = Date.Today.AddDays(fromDay), .Liz_Bis = Date.Today.AddDays(toDay),
            .Recht_View = view, .Recht_Print = True, .Recht_CopyPaste = False,
            .Dateipfad = "buch" & nr, .Dateiname = title & ".pdf",
            .RelGruppen = New Object() {New With {.Id = group}}, .RelUntergruppen = If(subgroup = "", New Object() {}, New Object() {New With {.Id = subgroup}})})
        Return New LicenseItemProdukt(j, d.SwitchName, LicenseItemProdukt.eSourceType.FromSrlItem)
    End Function

    Friend Sub SetLicenseObjects(d As DatasInstance, products As IEnumerable(Of LicenseItemProdukt), Optional groups As IEnumerable(Of LicenseItemGruppe) = Nothing, Optional subgroups As IEnumerable(Of LicenseItemUntergruppe) = Nothing)
        ' Items are keyed by their Key. ToImmutableDictionary throws if two items share a key.
        SetField(d, "_LicenseObjectsProduct", products.ToImmutableDictionary(Function(p) p.Key))
        ' If no groups or subgroups are given, empty dictionaries are set.
        SetField(d, "_LicenseObjectsGroup", If(groups, New List(Of LicenseItemGruppe)).ToImmutableDictionary(Function(g) g.Key))
        SetField(d, "_LicenseObjectsSubGroup", If(subgroups, New List(Of LicenseItemUntergruppe)).ToImmutableDictionary(Function(g) g.Key))
    End Sub

    ''' <summary>
    ''' The .V2.srd of the product: a zip holding the BSON of {Produkt:[..], Document:[..]}, the
    ''' document DES-crypted with the test SRD key, PruefsummeV2 built as the reader checks it.
    ''' </summary>
    Friend Function MakeSrd(d As DatasInstance, p As LicenseItemProdukt, pdf As Byte(), Optional checksum As String = Nothing) As Byte()
        Dim relPath = "", relFile = ""
        ' The document's relative path and file name come from the product's JData.
        d.TryGetDocumentFilenameLocal(p.JData, relPath, relFile)
        Dim srd = JObject.FromObject(New With {
            .Produkt = {New With {p.ID, .Sprach_Code = p.SprachCode, p.Bezeichnung, p.Produktnummer, p.Jahr, .Revision = 1}},
            .Document = {New With {.ID = "D1", .Orig_Dateipfad = relPath, .Orig_Dateiname = relFile,
                                   .Orig_Dokument_Crypted = Convert.ToBase64String(pdf.CryptDesToByte(SrdKey, SrdIv, "ASCII")),
                                   .PruefsummeV2 = If(checksum, Left(p.ID, 8) & (-15 + 1) & LicenseSwitch & (1700 + 1) & pdf.MD5)}}})
        ' The BSON file takes the document's file name inside a fresh temp folder, because ZipIt
        ' zips files from disk.
        Dim tmp As New FileInfo(Path.Combine(Path.GetTempPath(), Guid.NewGuid.ToString("N"), relFile))
        tmp.Directory.Create()
        ' The Using block closes the writer and stream before the file is zipped.
        Using fs = tmp.Create(), w As New Newtonsoft.Json.Bson.BsonWriter(fs)
            srd.WriteTo(w)
        End Using
        Return New List(Of FileInfo) From {tmp}.ZipIt()
    End Function

    Friend Sub StoreSrd(d As DatasInstance, p As LicenseItemProdukt, srd As Byte())
        ' The folder is created first, because SrdFilenameLocal points into the fresh local
        ' documents folder.
        Dim fi As New FileInfo(p.SrdFilenameLocal)
        fi.Directory.Create()
        File.WriteAllBytes(fi.FullName, srd)
    End Sub

    ''' <summary>A PDF with the given pages (300 x 400 pt), each a black bar and the text "Seite n".</summary>
    Friend Function TinyPdf(pages As Integer) As Byte()
        ' Objects are numbered 1 catalog, 2 page tree, 3 font, then page i as object 4+2i with its
        ' content as 5+2i; for two pages that is 4/5 and 6/7.
        Dim objs As New List(Of String) From {"<< /Type /Catalog /Pages 2 0 R >>",
            $"<< /Type /Pages /Kids [{String.Join(" ", Enumerable.Range(0, pages).Select(Function(i) $"{4 + 2 * i} 0 R"))}] /Count {pages} >>",
            "<< /Type /Font /Subtype /Type1 /BaseFont /Helvetica >>"}
        For i = 0 To pages - 1
            ' Draws a black filled 260x60 rectangle at (20,300), then the text at (20,200).
            Dim content = $"0 0 0 rg 20 300 260 60 re f BT /F1 12 Tf 20 200 Td (Seite {i + 1}) Tj ET"
            objs.Add($"<< /Type /Page /Parent 2 0 R /MediaBox [0 0 300 400] /Resources << /Font << /F1 3 0 R >> >> /Contents {5 + 2 * i} 0 R >>")
            ' The content is ASCII, so its character count equals the byte length written into
            ' /Length.
            objs.Add($"<< /Length {content.Length} >>" & vbLf & "stream" & vbLf & content & vbLf & "endstream")
        Next
        Dim sb As New Text.StringBuilder("%PDF-1.4" & vbLf)
        Dim offsets As New List(Of Integer)
        For i = 0 To objs.Count - 1
            ' Each offset is a character position, which equals the byte offset because the output
            ' is ASCII.
            offsets.Add(sb.Length)
            sb.Append($"{i + 1} 0 obj" & vbLf & objs(i) & vbLf & "endobj" & vbLf)
        Next
        Dim xref = sb.Length
        ' The xref table has objs.Count+1 entries: the free entry 0, then one per object. Each
        ' entry is 20 bytes, counting the trailing space and LF.
        sb.Append("xref" & vbLf & $"0 {objs.Count + 1}" & vbLf & "0000000000 65535 f " & vbLf)
        For Each o In offsets
            sb.Append(o.ToString("0000000000") & " 00000 n " & vbLf)
        Next
        ' startxref gives the offset of the "xref" keyword recorded above.
        sb.Append($"trailer << /Size {objs.Count + 1} /Root 1 0 R >>" & vbLf & "startxref" & vbLf & xref & vbLf & "%%EOF")
        Return Text.Encoding.ASCII.GetBytes(sb.ToString)
    End Function

    Friend Sub SetField(o As Object, name As String, value As Object)
        ' If no such field exists, GetField returns Nothing and SetValue throws a
        ' NullReferenceException.
        o.GetType.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(o, value)
    End Sub

    ''' <summary>A Friend (designer) member or a private method of a control of the program.</summary>
    Friend Function Member(o As Object, name As String) As Object
        ' In VB, WithEvents designer fields are exposed as properties, which is why they are read
        ' with GetProperty.
        Return o.GetType.GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(o)
    End Function
    Friend Function Invoke(o As Object, name As String, ParamArray args As Object()) As Object
        Return o.GetType.GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(o, args)
    End Function

    Friend Function WaitFor(condition As Func(Of Boolean), Optional seconds As Integer = 30) As Boolean
        Dim until = Date.Now.AddSeconds(seconds)
        ' Polls every 20 ms and pumps messages each time, so UI events and timers run on the test
        ' thread.
        While Date.Now < until
            Application.DoEvents()
            If condition() Then Return True
            Thread.Sleep(20)
        End While
        ' One last check after the deadline.
        Return condition()
    End Function

    ''' <summary>Runs the action and closes every modal box it shows; returns their caption and text.</summary>
    Friend Function CaptureMessageBoxes(action As Action) As List(Of String)
        Dim texts As New List(Of String)
        ' A WinForms timer ticks on the UI thread even while a modal box runs its own message
        ' loop, so it can close the box.
        Using t As New Windows.Forms.Timer With {.Interval = 100}
            AddHandler t.Tick, Sub()
                                   For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal).ToList
                                       ' Only if the form has a private "msgbox_text" field is its
                                       ' text recorded; otherwise only the caption and "|" are
                                       ' added.
                                       Dim fld = f.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                       texts.Add(f.Text & "|" & If(fld Is Nothing, "", CStr(fld.GetValue(f))))
                                       f.Close()
                                   Next
                               End Sub
            t.Start()
            action()
            t.Stop()
        End Using
        Return texts
    End Function
End Module
