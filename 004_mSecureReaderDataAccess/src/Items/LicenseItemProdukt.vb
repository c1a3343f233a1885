Option Compare Text

Imports System.Drawing
Imports System.IO
Imports Newtonsoft.Json.Linq
Imports veldeDor.Library.mExtenders
Imports veldeDor.Library.mExtenders.ExtendDateTime

Namespace Items
''' <summary>
''' One product of the licence, built from a JSON token by the constructor. It holds the product's
''' identity, licence period and rights. It finds its SRD files through Datas.Instances(SwitchName),
''' and downloads, compares, deletes and opens them, reporting progress and state through the events
''' below.
''' </summary>
Public Class LicenseItemProdukt

    ''' <summary>
    ''' Chooses which branch of the constructor reads the token, and how hasLicense decides.
    ''' </summary>
    Public Enum eSourceType
        ''' <summary>A product entry of the licence file (SRL "Produkte/Produkt").</summary>
        FromSrlItem = 1
        ''' <summary>The metadata of an SRD file or of its ".meta.V2.srd" file.</summary>
        FromSrdOrMeta = 2
    End Enum

    ''' <summary>
    ''' Selects the files GetSrdFileRevisionNr looks at: local reads only the local SRD, central
    ''' reads only the central one.
    ''' </summary>
    Public Enum ePathType
        local = 1
        central = 2
        ''' <summary>No fixed storage: the local copy is used first, then the central one.</summary>
        notAvailable = 3
    End Enum

    ''' <summary>
    ''' Filled only when the licence entry has a non-empty "Einzellizenz" object; otherwise
    ''' singleLicense stays Nothing.
    ''' </summary>
    Public Class SingleLicenseInfo
        Public Property islicensed As Boolean = False
        Public Property LicensedFrom As Date = Date.MinValue
        Public Property LicensedTo As Date = Date.MinValue
    End Class

    ''' <summary>
    ''' Raised by Compare only when NeedUpdate actually changes. DownloadSrds and DeleteSrds raise
    ''' it at their end on success and on failure.
    ''' </summary>
    Public Event LocalFileStateChanged(productItem As LicenseItemProdukt)
    ''' <summary>
    ''' Raised by DownloadSrds before the web call and by OpenDocument before extraction; userState
    ''' is passed through unchanged.
    ''' </summary>
    Public Event LoadDocumentStatusChanged(message As String, userState As Object)
    ''' <summary>
    ''' Raised only by OpenDocument, once on each of its return paths, so a caller may use either
    ''' the event or the return value.
    ''' </summary>
    Public Event LoadDocumentCompleted(result As Boolean, documentData As Byte(), documentMetaData As JObject, message As String, userState As Object)

    ''' <summary>
    ''' Key into Datas.Instances and Services.Instances; most properties and methods below read
    ''' their instance through it, so it must name a loaded instance before they are used.
    ''' </summary>
    Public Property SwitchName As String = String.Empty
    Public Property SourceType As eSourceType = eSourceType.FromSrlItem

    ''' <summary>
    ''' ID "4711" with SprachCode "de" gives "4711.DE", the key LicenseObjectProduct looks up.
    ''' </summary>
    Public ReadOnly Property Key As String
        Get
            ' SprachCode is upper-cased as a whole and not split, so a multilingual "de,en" gives
            ' "4711.DE,EN".
            Return ID & "." & SprachCode.ToUpper
        End Get
    End Property

    ''' <summary>
    ''' Product_ID falls back to this value when the token has no "Produkt_Id".
    ''' </summary>
    Public Property ID As String = String.Empty
    Public Property Product_ID As String = String.Empty
    Public Property Produktnummer As String = String.Empty
    Public Property Produktnummer_B As String = String.Empty
    Public Property Produktnummer_C As String = String.Empty
    Public Property Produktnummer_D As String = String.Empty
    Public Property Produktnummer_E As String = String.Empty
    ''' <summary>
    ''' 1900 is also the value the constructor falls back to when "Jahr" is missing.
    ''' </summary>
    Public Property Jahr As Integer = 1900
    Public Property SprachCode As String = String.Empty
    ''' <summary>
    ''' The codes of a multilingual product, split from SprachCode at ",", ";" or blanks and
    ''' upper-cased.
    ''' </summary>
    Public ReadOnly Property SprachCodes As List(Of String)
        Get
            ' "de; en" becomes "de, en" and then "de,,en". Split gives "de", "" and "en", the
            ' empty part is dropped, and the result is DE, EN.
            Return (From c In Split(SprachCode.Replace(";", ",").Replace(" ", ","), ",") Where Len(Trim(c)) > 0 Select Trim(c).ToUpper).Distinct.ToList
        End Get
    End Property
    Public Property Bezeichnung As String = String.Empty
    Public Property Beschreibung As String = String.Empty
    Public Property Stichworte As String = String.Empty
    Public Property Sequenz As Decimal = 0.0D
    ''' <summary>
    ''' Compare checks this licensed revision against the revision in the stored meta file.
    ''' </summary>
    Public Property RevisionNr As Decimal = 0D
    Public Property Updtime As Date = Date.MinValue
    ''' <summary>
    ''' These defaults are taken when the object is created and lie before each other (To is one
    ''' year before From), so LicenseStatus is False. They are replaced only on the licence-entry
    ''' path, so a product read from an SRD or meta file keeps them.
    ''' </summary>
    Public Property LicensedFrom As Date = Date.Now.AddYears(-99)
    Public Property LicensedTo As Date = Date.Now.AddYears(-100)
    Public Property DatumVon As Date = Date.MinValue
    Public Property DatumBis As Date = Date.MinValue
    Public Property LizenzId As String = String.Empty
    Public Property LizenzVertragId As String = String.Empty
    ''' <summary>
    ''' The three rights are read only from licence entries; products from SRD or meta files keep
    ''' False.
    ''' </summary>
    Public Property RightView As Boolean = False
    Public Property RightPrint As Boolean = False
    Public Property RightCopy As Boolean = False
    ''' <summary>
    ''' Stays Nothing when the token has no "RelGruppen"; groupId and subGroupId treat Nothing like
    ''' an empty list.
    ''' </summary>
    Public Property RelGruppen As List(Of String) = Nothing
    Public Property RelUnterGruppen As List(Of String) = Nothing
    Public Property isFreeVersion As Boolean = False
    Public Property singleLicense As SingleLicenseInfo = Nothing
    ''' <summary>
    ''' Set by Compare, cleared by a successful DownloadSrds; TryGetStatusImage reads it.
    ''' </summary>
    Public Property NeedUpdate As Boolean = False
    ''' <summary>
    ''' The whole token given to the constructor, so for SRD or meta files it includes the
    ''' "Document" part as well as the product.
    ''' </summary>
    Public Property JData As JToken = Nothing

    ''' <summary>The first group the product belongs to, or "".</summary>
    Public ReadOnly Property groupId As String
        Get
            If IsNothing(RelGruppen) OrElse RelGruppen.Count = 0 Then Return String.Empty
            Return RelGruppen(0)
        End Get
    End Property

    ''' <summary>The first subgroup the product belongs to, or "".</summary>
    Public ReadOnly Property subGroupId As String
        Get
            If IsNothing(RelUnterGruppen) OrElse RelUnterGruppen.Count = 0 Then Return String.Empty
            Return RelUnterGruppen(0)
        End Get
    End Property

    ''' <summary>
    ''' The subgroup item of subGroupId in the product's language, or in any language; Nothing when
    ''' the subgroups are not loaded or none matches.
    ''' </summary>
    Public ReadOnly Property subgroup As LicenseItemUntergruppe
        Get
            ' The subgroup dictionary of the instance; when it is not loaded yet, or this product
            ' has no subgroup, the answer is Nothing.
            Dim subs = Datas.Instances(SwitchName).LicenseObjectssubGroup
            If IsNothing(subs) OrElse Len(subGroupId) = 0 Then Return Nothing
            Dim result = subs.Values.FirstOrDefault(Function(s) s.ID = subGroupId AndAlso SprachCodes.Contains(s.SprachCode.ToUpper))
            ' Fallback when no subgroup entry carries one of this product's language codes: the
            ' first entry with the same ID in any language.
            If IsNothing(result) Then result = subs.Values.FirstOrDefault(Function(s) s.ID = subGroupId)
            Return result
        End Get
    End Property

    ''' <summary>
    ''' A product read from the licence is licensed. One read from an SRD or meta file is licensed
    ''' only while the loaded licence lists its product ID.
    ''' </summary>
    Public ReadOnly Property hasLicense As Boolean
        Get
            ' Licence entries are licensed by being listed; only SRD/meta products need the check
            ' against the loaded licence.
            If SourceType = eSourceType.FromSrlItem Then Return True
            Return Datas.Instances(SwitchName).HasLicenseForProduct(Product_ID)
        End Get
    End Property

    ''' <summary>
    ''' True while Date.Now lies between LicensedFrom (from 00:00) and LicensedTo (until 23:59:59).
    ''' </summary>
    Public ReadOnly Property LicenseStatus As Boolean
        Get
            ' Both bounds are widened to whole days: a LicensedFrom of 10:15 counts from 00:00
            ' that day, and a LicensedTo counts until the last millisecond of its day.
            Return LicensedFrom.EgalizeDateTimeTo00_00_00_000 <= Date.Now AndAlso LicensedTo.EgalizeDateTimeTo23_59_59_999 >= Date.Now
        End Get
    End Property

    ''' <summary>
    ''' The single-licence image of the instance, or its disabled variant when LicenseStatus is
    ''' False.
    ''' </summary>
    ReadOnly Property LicenseStatusImage As Image
        Get
            If LicenseStatus Then
                Return Datas.Instances(SwitchName).ImageLicenseSingle
            Else
                Return Datas.Instances(SwitchName).ImageLicenseSingleDisabled
            End If
        End Get
    End Property
    ReadOnly Property LicenseStatusImage16x16 As Image
        Get
            ' Resizes the image again on every read.
            Return LicenseStatusImage.Resize(16, 16)
        End Get
    End Property
    ReadOnly Property LicenseStatusImage24x24 As Image
        Get
            Return LicenseStatusImage.Resize(24, 24)
        End Get
    End Property

    ''' <summary>
    ''' The document state for the grids: archived when the licence ran out, to download when no
    ''' SRD is stored, to update when Compare found an older revision, else ready.
    ''' </summary>
    Public ReadOnly Property TryGetStatusImage As Image
        Get
            Try
                With Datas.Instances(SwitchName)
                    ' The licence check comes first, so an expired product shows as archived even
                    ' when no SRD is stored.
                    If Not LicenseStatus Then Return .ImageDocumentIsArchived24x24
                    If Not (HasSrdFileLocal OrElse HasSrdFileCentral) Then Return .ImageDocumentNeedDownload24x24
                    If NeedUpdate Then Return .ImageDocumentNeedUpdate24x24
                    Return .ImageDocumentReady24x24
                End With
            Catch
                ' Any exception, such as a missing instance or image, gives no image instead of
                ' failing the grid.
                Return Nothing
            End Try
        End Get
    End Property

    ''' <summary>The token holding the file fields (Dateipfad/Dateiname or Orig_Dateipfad/Orig_Dateiname).</summary>
    Private _FileData As JToken = Nothing

    Public ReadOnly Property SrdFilenameLocal As String
        Get
            ' _FileData is Nothing only after the parameterless constructor, so such an item has
            ' no file names and never reports a stored SRD.
            If IsNothing(_FileData) Then Return String.Empty
            Return Datas.Instances(SwitchName).TryGetDocumentFilenameLocal(_FileData)
        End Get
    End Property
    Public ReadOnly Property SrdFilenameCentral As String
        Get
            ' The central name is empty unless the instance has a central document path
            ' configured.
            If IsNothing(_FileData) OrElse Not Datas.Instances(SwitchName).PathDocumentsCentralConfigured Then Return String.Empty
            Return Datas.Instances(SwitchName).TryGetDocumentFilenameCentral(_FileData)
        End Get
    End Property
    Public ReadOnly Property HasSrdFileLocal As Boolean
        Get
            Dim f = SrdFilenameLocal
            ' A name alone is not enough; the file must exist on disk.
            Return Len(f) > 0 AndAlso File.Exists(f)
        End Get
    End Property
    Public ReadOnly Property HasSrdFileCentral As Boolean
        Get
            Dim f = SrdFilenameCentral
            Return Len(f) > 0 AndAlso File.Exists(f)
        End Get
    End Property

    ''' <summary>Lower-cased text the portfolio search looks into.</summary>
    Public ReadOnly Property SearchString As String
        Get
            ' Eleven fields joined with blanks and lower-cased; Jahr is included as text, so a
            ' search for "1900" matches the default year.
            Return String.Join(" ", {ID, Produktnummer, Produktnummer_B, Produktnummer_C, Produktnummer_D, Produktnummer_E, Jahr.ToString, SprachCode, Bezeichnung, Beschreibung, Stichworte}).ToLower
        End Get
    End Property

    Public ReadOnly Property Title As String
        Get
            ' Fills the instance's document title pattern with this product's values.
            Return ReplaceLicensePlaceholders(Datas.Instances(SwitchName).DocumentTitlePattern)
        End Get
    End Property

    ''' <summary>The title-only pattern, cut to ProductTitleShortLength when that is above 0.</summary>
    Public ReadOnly Property TitleShort As String
        Get
            Dim result = ReplaceLicensePlaceholders(Datas.Instances(SwitchName).DocumentTitleOnlyPattern)
            Dim max = Datas.Instances(SwitchName).ProductTitleShortLength
            ' With a maximum of 20 and a filled pattern of 30 characters, the first 20 characters
            ' are kept; a maximum of 0 or below keeps the whole text.
            If max > 0 AndAlso Len(result) > max Then result = result.Substring(0, max)
            Return result
        End Get
    End Property

    ''' <summary>
    ''' The text printed over the document: the watermark pattern with user and product values, cut
    ''' to LicenseWatermarkShortLength when that is above 0.
    ''' </summary>
    Public ReadOnly Property LicenseWatermarkInfo As String
        Get
            Dim result = ReplaceLicensePlaceholders(Datas.Instances(SwitchName).LicenseWatermarkPattern)
            Dim max = Datas.Instances(SwitchName).LicenseWatermarkShortLength
            If max > 0 AndAlso Len(result) > max Then result = result.Substring(0, max)
            Return result
        End Get
    End Property

    ''' <summary>
    ''' Leaves every field at its default and _FileData Nothing.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' sourceType decides where the product fields and the file fields are read from. Fields common
    ''' to both paths are read afterwards from prod.
    ''' </summary>
    Public Sub New(data As JToken, switchName As String, sourceType As eSourceType)
        Me.New
        Me.SwitchName = switchName
        Me.SourceType = sourceType
        Dim prod As JToken = data
        If sourceType = eSourceType.FromSrdOrMeta Then
            ' SRD and meta files hold {"Produkt":[{...}], "Document":[{...}]}.
            prod = data("Produkt")(0)
            _FileData = data("Document")(0)
            ID = prod("ID").TryGetValue(prod("Id").TryGetValue(""))
            Produktnummer = prod("Produktnummer").TryGetValue(prod("ProduktnummerA").TryGetValue(""))
            Produktnummer_B = prod("Produktnummer_B").TryGetValue(prod("ProduktnummerB").TryGetValue(""))
            Produktnummer_C = prod("Produktnummer_C").TryGetValue(prod("ProduktnummerC").TryGetValue(""))
            Produktnummer_D = prod("Produktnummer_D").TryGetValue(prod("ProduktnummerD").TryGetValue(""))
            Produktnummer_E = prod("Produktnummer_E").TryGetValue(prod("ProduktnummerE").TryGetValue(""))
            SprachCode = prod("Sprach_Code").TryGetValue(prod("SprachCode").TryGetValue(""))
            DatumVon = prod("Datum_VON").TryGetValue(prod("DatumVon").TryGetValue(Date.MinValue))
            DatumBis = prod("Datum_BIS").TryGetValue(prod("DatumBis").TryGetValue(Date.MinValue))
        Else
            ' A licence entry is both the product and the file description, so the same token
            ' serves both.
            _FileData = data
            ID = data("ID").TryGetValue("")
            Produktnummer = data("Produktnummer").TryGetValue("")
            Produktnummer_B = data("Produktnummer_B").TryGetValue("")
            Produktnummer_C = data("Produktnummer_C").TryGetValue("")
            Produktnummer_D = data("Produktnummer_D").TryGetValue("")
            Produktnummer_E = data("Produktnummer_E").TryGetValue("")
            SprachCode = data("Sprach_Code").TryGetValue("")
            DatumVon = data("Datum_VON").TryGetValue(Date.MinValue)
            DatumBis = data("Datum_BIS").TryGetValue(Date.MinValue)
            ' Both licence bounds are converted to local time, including the fallback values.
            LicensedFrom = data("Liz_Von").TryGetValue(Date.Now.AddYears(-99)).ToLocalTime
            LicensedTo = data("Liz_Bis").TryGetValue(Date.Now.AddYears(-100)).ToLocalTime
            LizenzId = data("Lizenz_Id").TryGetValue("")
            LizenzVertragId = data("Lizenz_Vertrag_Id").TryGetValue("")
            RightView = data("Recht_View").TryGetValue(False)
            RightPrint = data("Recht_Print").TryGetValue(False)
            RightCopy = data("Recht_CopyPaste").TryGetValue(False)
            isFreeVersion = data("Gratis").TryGetValue(False)
            If Not IsNothing(data("Einzellizenz")) AndAlso data("Einzellizenz").HasValues Then
                singleLicense = New SingleLicenseInfo With {
                    .islicensed = data("Einzellizenz")("Lizenziert").TryGetValue(False),
                    .LicensedFrom = data("Einzellizenz")("Lizenziert_von").TryGetValue(Date.MinValue),
                    .LicensedTo = data("Einzellizenz")("Lizenziert_bis").TryGetValue(Date.MinValue)}
            End If
        End If
        ' Common fields are read from prod, which is the licence entry itself or the first
        ' "Produkt" element of an SRD or meta file.
        Product_ID = prod("Produkt_Id").TryGetValue(ID)
        Jahr = prod("Jahr").TryGetValue(1900)
        Bezeichnung = prod("Bezeichnung").TryGetValue("")
        Beschreibung = prod("Beschreibung").TryGetValue("")
        Stichworte = prod("Stichworte").TryGetValue("")
        Sequenz = prod("Sequenz").TryGetValue(0D)
        ' "Revision" is preferred, with "RevisionNr" given as its default and 0 as the last
        ' default.
        RevisionNr = prod("Revision").TryGetValue(prod("RevisionNr").TryGetValue(0D))
        Updtime = prod("Updtime").TryGetValue(Date.MinValue)
        If Not IsNothing(prod("RelGruppen")) Then RelGruppen = prod("RelGruppen").GetListOfStrings("Id", "")
        If Not IsNothing(prod("RelUntergruppen")) Then RelUnterGruppen = prod("RelUntergruppen").GetListOfStrings("Id", "")
        ' Kept after all fields are read, holding the original token.
        JData = data
    End Sub

    ''' <summary>
    ''' Fills the product placeholders ($[Id], $[Produktnummer], $[Jahr], $[SprachCode],
    ''' $[Bezeichnung], $[RevisionNr], $[Lizenz.Von], $[Lizenz.Bis]), then the user placeholders of
    ''' the licence and $[Date.Now].
    ''' </summary>
    Public Function ReplaceLicensePlaceholders(data As String) As String
        ' Empty text or text without "$[" is returned as given, skipping all replacements.
        If Len(data) = 0 OrElse Not data.Contains("$[") Then Return data
        data = Replace(data, "$[Id]", ID)
        data = Replace(data, "$[Produktnummer]", Produktnummer)
        data = Replace(data, "$[Jahr]", Jahr.ToString)
        data = Replace(data, "$[SprachCode]", SprachCode.ToUpper)
        data = Replace(data, "$[Bezeichnung]", Bezeichnung)
        data = Replace(data, "$[RevisionNr]", RevisionNr.ToString)
        ' Both licence dates are written as day.month.year with two-digit day and month.
        data = Replace(data, "$[Lizenz.Von]", LicensedFrom.FormatDate("dd.MM.yyyy"))
        data = Replace(data, "$[Lizenz.Bis]", LicensedTo.FormatDate("dd.MM.yyyy"))
        ' Only placeholders still present after the product values are passed on: first to the
        ' instance for the user values, then to Tools.ReplacePlaceholders.
        If data.Contains("$[") Then data = Datas.Instances(SwitchName).ReplaceLicensePlaceholders(data)
        If data.Contains("$[") Then data = Tools.ReplacePlaceholders(data, Nothing)
        Return data
    End Function

    ''' <summary>The meta file beside an SRD: "a.X.V2.srd" gives "a.X.meta.V2.srd".</summary>
    Private Shared Function MetaFilename(srdFile As String) As String
        ' Every ".V2.srd" in the path is replaced; a name without it comes back unchanged.
        Return Replace(srdFile, ".V2.srd", ".meta.V2.srd")
    End Function

    ''' <summary>
    ''' The revision stored in the meta file of the local or central SRD; notAvailable takes the
    ''' local one first, then the central one. 0 when no meta file is there.
    ''' </summary>
    Public Function GetSrdFileRevisionNr(type As ePathType) As Decimal
        ' notAvailable adds both names, local first, so the local meta file wins when both exist.
        Dim files As New List(Of String)
        If type <> ePathType.central Then files.Add(SrdFilenameLocal)
        If type <> ePathType.local Then files.Add(SrdFilenameCentral)
        For Each f In files
            If Len(f) > 0 AndAlso File.Exists(MetaFilename(f)) Then
                ' A meta file that exists but gives no metadata is skipped, and the next file is
                ' tried.
                Dim meta = Datas.Instances(SwitchName).GetMetaDataSrd(New FileInfo(MetaFilename(f)))
                If Not IsNothing(meta) Then Return meta.RevisionNr
            End If
        Next
        ' 0 also means any licensed revision above 0 counts as newer in Compare.
        Return 0D
    End Function

    ''' <summary>
    ''' Sets NeedUpdate: True when no SRD is stored or the stored revision is older than the
    ''' licensed one.
    ''' </summary>
    Public Sub Compare()
        ' Kept so the event is raised only on a real change.
        Dim old = NeedUpdate
        If Not (HasSrdFileLocal OrElse HasSrdFileCentral) Then
            NeedUpdate = True
        Else
            ' With a stored revision 3 and RevisionNr 4, NeedUpdate becomes True; with equal
            ' revisions it becomes False.
            NeedUpdate = GetSrdFileRevisionNr(ePathType.notAvailable) < RevisionNr
        End If
        If old <> NeedUpdate Then RaiseEvent LocalFileStateChanged(Me)
    End Sub

    ''' <summary>
    ''' Downloads the SRD of this product and stores it locally and/or centrally with its meta file.
    ''' The three messages are filled by reference; False when the download or a requested save
    ''' failed.
    ''' </summary>
    Public Function DownloadSrds(saveLocal As Boolean, saveCentral As Boolean, Optional ByRef returnMsgDownload As String = "", Optional ByRef returnMsgSaveLocal As String = "", Optional ByRef returnMsgSaveCentral As String = "", Optional userState As Object = Nothing) As Boolean
        Dim data As Byte() = Nothing
        Try
            With Services.Instances(SwitchName)
                ' Starts as Fail_NO_User, and is the message shown when the service returns no
                ' data and no error text.
                Dim loginResult As srDocument.clsEnumeratorseSecureReaderLogInResult = srDocument.clsEnumeratorseSecureReaderLogInResult.Fail_NO_User
                Dim anhaengeCount As Integer = 0, md5 As String = "", srdPath As String = "", srdFilename As String = "", fileSize As Long = 0
                Dim filenameGenerated As String = "", filenames As New List(Of Object), isErsatzfile As Boolean = False, err As String = ""
                RaiseEvent LoadDocumentStatusChanged(DataClasses.LabelTools.Text("mSecureReader.Document.download", "lade Dokument herunter...", 0, SwitchName), userState)
                ' The web service fills the values declared above by reference; only the returned
                ' bytes, err and loginResult are used here.
                data = .wsDokument.GetCryptedDocumentAsByte(Product_ID, .Username, .Password, .DeviceId(False), loginResult, anhaengeCount, md5, srdPath, srdFilename, fileSize, filenameGenerated, filenames, isErsatzfile, err)
                If IsNothing(data) OrElse data.Length = 0 Then
                    ' The service's error text is preferred; otherwise the login result names the
                    ' reason.
                    returnMsgDownload = If(Len(err) > 0, err, loginResult.ToString)
                    Return False
                End If
            End With
        Catch ex As Exception
            returnMsgDownload = ex.Message
            Return False
        End Try

        Dim ok = True
        Dim relPath = String.Empty, relFile = String.Empty
        ' Central is saved before local, and both are tried even when the first save fails; each
        ' failure writes to its own message.
        If saveCentral AndAlso Not SaveSrd(data, SrdFilenameCentral, returnMsgSaveCentral) Then ok = False
        If saveLocal AndAlso Not SaveSrd(data, SrdFilenameLocal, returnMsgSaveLocal) Then ok = False
        ' Also True when neither save was requested, which still writes the meta file and clears
        ' NeedUpdate.
        If ok Then
            ' Writes the meta file beside the stored SRD (central when configured, else local).
            Datas.Instances(SwitchName).TryGetDocumentFilenameLocal(_FileData, relPath, relFile)
            ' relPath and relFile are passed to TryGetDocumentFilenameLocal, then joined with
            ' ConcatPath to form the name given to ExtractSrd.
            Datas.Instances(SwitchName).ExtractSrd(data, True, relPath.ConcatPath(relFile), False)
            NeedUpdate = False
        End If
        ' Raised whether or not the saves succeeded, so views refresh their state either way.
        RaiseEvent LocalFileStateChanged(Me)
        Return ok
    End Function

    Private Shared Function SaveSrd(data As Byte(), filename As String, ByRef returnMsg As String) As Boolean
        Try
            ' An empty name, such as a central path that is not configured, fails with "no path"
            ' instead of throwing.
            If Len(filename) = 0 Then
                returnMsg = "no path"
                Return False
            End If
            Dim fi As New FileInfo(filename)
            ' Missing folders are created; an existing file is overwritten.
            If Not fi.Directory.Exists Then fi.Directory.Create()
            File.WriteAllBytes(fi.FullName, data)
            Return True
        Catch ex As Exception
            returnMsg = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>Deletes the local and/or central SRD of this product with its meta file.</summary>
    Public Function DeleteSrds(deleteLocal As Boolean, deleteCentral As Boolean, Optional ByRef returnMsg As String = "") As Boolean
        Dim ok = True
        Dim files As New List(Of String)
        If deleteLocal Then files.Add(SrdFilenameLocal)
        If deleteCentral Then files.Add(SrdFilenameCentral)
        ' Empty names are skipped. Each file has its own Try, so one failure does not stop the
        ' others; returnMsg keeps the last error.
        For Each f In files.Where(Function(x) Len(x) > 0)
            Try
                If File.Exists(f) Then File.Delete(f)
                ' The meta file is removed even when the SRD itself was already gone.
                If File.Exists(MetaFilename(f)) Then File.Delete(MetaFilename(f))
            Catch ex As Exception
                returnMsg = ex.Message
                ok = False
            End Try
        Next
        RaiseEvent LocalFileStateChanged(Me)
        Return ok
    End Function

    ''' <summary>
    ''' Reads the stored SRD (local first, then central), decrypts it and checks its checksum.
    ''' Raises LoadDocumentCompleted with the document bytes and the SRD metadata, or with False and
    ''' the reason.
    ''' </summary>
    Public Function OpenDocument(Optional userState As Object = Nothing) As Byte()
        Dim msg = String.Empty
        ' Local is preferred over central; an empty result means neither file exists.
        Dim srdFile = If(HasSrdFileLocal, SrdFilenameLocal, If(HasSrdFileCentral, SrdFilenameCentral, String.Empty))
        If Len(srdFile) = 0 Then
            msg = DataClasses.LabelTools.Text("mSecureReader.Document.open.not found", "Dokument '$[Id]' wurde nicht gefunden.", 0, SwitchName)
            ' $[Id] in the label is replaced with ID here, not by ReplaceLicensePlaceholders.
            RaiseEvent LoadDocumentCompleted(False, Nothing, Nothing, Replace(msg, "$[Id]", ID), userState)
            Return Nothing
        End If
        With Datas.Instances(SwitchName)
            RaiseEvent LoadDocumentStatusChanged(DataClasses.LabelTools.Text("mSecureReader.Document.open", "öffne Dokument...", 0, SwitchName), userState)
            Dim srdJson As JObject = Nothing
            Dim relPath = String.Empty, relFile = String.Empty
            .TryGetDocumentFilenameLocal(_FileData, relPath, relFile)
            ' A failed extraction and one that gives no JSON are both reported as unreadable.
            If Not .ExtractSrd(File.ReadAllBytes(srdFile), False, relPath.ConcatPath(relFile), True, srdJson) OrElse IsNothing(srdJson) Then
                msg = DataClasses.LabelTools.Text("mSecureReader.Document.open.fail.extract", "Dokument '$[Id]' konnte nicht gelesen werden.", 0, SwitchName)
                RaiseEvent LoadDocumentCompleted(False, Nothing, Nothing, Replace(msg, "$[Id]", ID), userState)
                Return Nothing
            End If
            Dim docData As Byte() = Nothing
            ' The content and checksum steps write their own reason into msg; their failure events
            ' carry srdJson so the metadata stays available.
            If Not .ExctractSrdContent(srdJson, docData, Product_ID, msg) Then
                RaiseEvent LoadDocumentCompleted(False, Nothing, srdJson, msg, userState)
                Return Nothing
            End If
            If Not .ValidateChecksumSrd(srdJson, docData, Product_ID, msg) Then
                RaiseEvent LoadDocumentCompleted(False, Nothing, srdJson, msg, userState)
                Return Nothing
            End If
            ' Success is reported with an empty message, after extraction and the checksum check
            ' have both passed.
            RaiseEvent LoadDocumentCompleted(True, docData, srdJson, String.Empty, userState)
            Return docData
        End With
    End Function

    ''' <summary>
    ''' Produktnummer "A1", Jahr 1900, Bezeichnung "X" and SprachCode "de" give "A1:1900 - X (DE)".
    ''' </summary>
    Public Overloads Function ToString() As String
        Return Produktnummer & ":" & Jahr & " - " & Bezeichnung & " (" & SprachCode.ToUpper & ")"
    End Function

End Class
End Namespace
