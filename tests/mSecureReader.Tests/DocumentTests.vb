Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports Newtonsoft.Json.Linq
Imports mSecureReader_Windows
Imports mSecureReaderDataAccess
Imports mSecureReaderDataAccess.Items
Imports Patagames.Pdf.Net.Controls.WinForms
Imports Telerik.WinControls.UI
Imports veldeDor.Library.mExtenders
Imports System.Collections.Immutable

''' <summary>Open a document behind the licence (test products and .V2.srd, see DocumentsFixture).</summary>
<Collection("Documents")>
Public Class DocumentOpenTests

    ''' <summary>
    ''' Shows a UcDocument for product p and waits until the instance raises LoadDocumentCompleted
    ''' and the control has stopped loading. completed reports whether both happened within
    ''' WaitFor's 30 seconds. Returns the Pdfium viewer held in the control's UcDocumentPdfViewer
    ''' member.
    ''' </summary>
    Private Shared Function ShowDocument(form As Form, d As DatasInstance, p As LicenseItemProdukt, ByRef completed As Boolean) As ucDocumentPdfViewerPdfium
        Dim done = False
        ' The handler is attached before the control is built and shown, so a completion raised
        ' during that step is not missed.
        AddHandler d.LoadDocumentCompleted, Sub(r, b, m, s, u) done = True
        Dim uc As New UcDocument With {.SwitchName = d.SwitchName, .DataSource = p, .Dock = DockStyle.Fill}
        form.Controls.Add(uc)
        form.Show()
        completed = WaitFor(Function() done AndAlso Not uc.IsLoadingDocument)
        Return CType(Member(uc, "UcDocumentPdfViewer"), ucDocumentPdfViewerPdfium)
    End Function

    <Fact>
    Public Sub SrdOpensInTheViewerWithWatermarkAndRights()
        ' Each test uses its own switch name, so instances share no licence objects or document
        ' folders.
        Dim d = NewInstance("docs_open")
        Dim p = Product(d, 1, "de", "Testbuch")
        SetLicenseObjects(d, {p})
        StoreSrd(d, p, MakeSrd(d, p, TinyPdf(2)))

        Using form As New Form With {.Size = New Size(700, 800)}
            Dim completed As Boolean
            Dim viewer = ShowDocument(form, d, p, completed)
            Assert.True(completed)
            ' The viewer's open message is the assertion text, so a failed open shows why.
            Assert.True(WaitFor(Function() viewer.IsReady), viewer.OpenMessage)
            Dim pv = CType(Member(viewer, "PdfViewer1"), PdfViewer)
            Assert.Equal(2, pv.Document.Pages.Count)
            ' 300 x 400 pt is the MediaBox that TinyPdf gives every page.
            Assert.Equal(300.0F, pv.Document.Pages(0).Width)
            Assert.Equal(400.0F, pv.Document.Pages(0).Height)
            ' The black bar of page 1 is painted by the viewer.
            Using bmp As New Bitmap(pv.Width, pv.Height)
                pv.DrawToBitmap(bmp, New Rectangle(0, 0, pv.Width, pv.Height))
                ' Samples every fourth pixel in both directions, a grid of Width\4 by Height\4
                ' points, and needs at least one with brightness below 0.1, the black bar of the
                ' page content.
                Assert.Contains(Enumerable.Range(0, bmp.Height \ 4).SelectMany(Function(y) Enumerable.Range(0, bmp.Width \ 4).Select(Function(x) bmp.GetPixel(x * 4, y * 4))), Function(c) c.GetBrightness < 0.1)
            End Using
            ' The watermark (licence user of the test) is text of the page.
            Invoke(pv, "SelectAll")
            ' "Seite 1" comes from the page content. The user's name and customer number come from
            ' the licence set in NewInstance, so finding them shows the watermark was added as
            ' text.
            Assert.Contains("Seite 1", pv.SelectedText)
            Assert.Contains("Erika Muster", pv.SelectedText)
            Assert.Contains("K-4711", pv.SelectedText)
            ' Both rights follow the product: Product sets Recht_Print to True and Recht_CopyPaste
            ' to False.
            Assert.True(viewer.PrintEnabled)
            Assert.False(viewer.CopyEnabled)
        End Using
    End Sub

    <Fact>
    Public Sub TamperedSrdIsRefusedByTheChecksum()
        Dim d = NewInstance("docs_tamper")
        Dim p = Product(d, 2, "de", "Manipuliert")
        SetLicenseObjects(d, {p})
        Dim pdf = TinyPdf(1)
        ' Same document, checksum of other bytes.
        StoreSrd(d, p, MakeSrd(d, p, pdf, Left(p.ID, 8) & "-14" & LicenseSwitch & "1701" & TinyPdf(2).MD5))
        Dim result As Boolean = True, message = ""
        AddHandler p.LoadDocumentCompleted, Sub(r, b, m, s, u)
                                                result = r
                                                message = s
                                            End Sub
        ' OpenDocument returns Nothing, and the product's event reports False together with the
        ' checksum message.
        Assert.Null(p.OpenDocument())
        Assert.False(result)
        Assert.Contains("Checksum is invalid!", message)
    End Sub

    <Fact>
    Public Sub ProductWithoutViewRightOrOutsideItsDatesIsNotShown()
        Dim d = NewInstance("docs_rights")
        ' Three ways to be hidden: no view right, a licence that starts in two days, and one that
        ' ended two days ago. Product's defaults (yesterday to 30 days ahead) are the valid case.
        Dim products = {Product(d, 3, "de", "OhneLeserecht", view:=False), Product(d, 4, "de", "Zukunft", fromDay:=2, toDay:=30), Product(d, 5, "de", "Abgelaufen", fromDay:=-30, toDay:=-2)}
        SetLicenseObjects(d, products)
        For Each p In products
            StoreSrd(d, p, MakeSrd(d, p, TinyPdf(1)))
            Using form As New Form
                Dim completed As Boolean
                Dim viewer = ShowDocument(form, d, p, completed)
                Assert.True(completed, p.Bezeichnung)
                ' Each load completes, yet neither the viewer's PdfDocument nor the Pdfium
                ' document is set.
                Assert.Null(viewer.PdfDocument)
                Assert.Null(CType(Member(viewer, "PdfViewer1"), PdfViewer).Document)
            End Using
        Next
    End Sub

    <Fact>
    Public Sub BlacklistedPrinterIsRefused()
        Dim d = NewInstance("docs_print")
        Dim p = Product(d, 6, "de", "Drucken")
        SetLicenseObjects(d, {p})
        ' One blacklist entry with the pattern "*pdf*" replaces the empty list set by NewInstance.
        SetField(d, "_LicenseObjectsPrinterBlackList", New Dictionary(Of String, LicenseItemPrinterBlackList) From {
                 {"1", New LicenseItemPrinterBlackList(JObject.Parse("{""@Printername"":""*pdf*""}"), d.SwitchName)}}.ToImmutableDictionary)
        Using form As New Form
            ' The viewer is built directly, without UcDocument, and given the PDF bytes by hand.
            Dim viewer As New ucDocumentPdfViewerPdfium With {.SwitchName = d.SwitchName, .ProductItem = p, .DocumentName = "Druckauftrag Test", .Dock = DockStyle.Fill}
            form.Controls.Add(viewer)
            form.Show()
            viewer.PdfDocument = TinyPdf(2)
            Assert.True(viewer.IsReady, viewer.OpenMessage)
            Dim pv = CType(Member(viewer, "PdfViewer1"), PdfViewer)

            ' BeginPrint names the job after the document only when it lets the job pass.
            Dim print = Function(printer As String) As String
                            ' PdfPrintDocument has no public constructor, so it is created by
                            ' reflection around the loaded document.
                            Dim doc = CType(Activator.CreateInstance(GetType(PdfPrintDocument), Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {pv.Document}, Nothing), PdfPrintDocument)
                            ' Calls the viewer's handler for a newly created print document by
                            ' hand, since no print dialog creates one in this test.
                            Invoke(viewer, "PdfPrintDocumentCreated", Me, New Patagames.Pdf.Net.EventArguments.EventArgs(Of PdfPrintDocument)(doc))
                            ' PreviewPrintController renders the pages in memory, so nothing goes
                            ' to a spooler.
                            doc.PrintController = New PreviewPrintController
                            ' Mono's PrinterSettings looks a printer name up in CUPS; here the name is only set.
                            Dim field = GetType(PrinterSettings).GetField("printer_name", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                            If field Is Nothing Then doc.PrinterSettings.PrinterName = printer Else field.SetValue(doc.PrinterSettings, printer)
                            Try
                                doc.Print()
                            Catch ex As Exception
                                ' No such printer on this machine; BeginPrint has run before.
                            End Try
                            ' The document name after Print shows whether BeginPrint let the job
                            ' pass.
                            Return doc.DocumentName
                        End Function

            Dim jobName = ""
            ' "Team PDF Printer" matches "*pdf*" only if case is ignored, so this refusal also
            ' shows that the match ignores case.
            Dim boxes = CaptureMessageBoxes(Sub() jobName = print("Team PDF Printer"))
            Assert.NotEqual("Druckauftrag Test", jobName)
            Assert.Contains(boxes, Function(b) b.Contains("Team PDF Printer"))

            ' A printer name without "pdf" shows no box and keeps the document name as the job
            ' name.
            boxes = CaptureMessageBoxes(Sub() jobName = print("Office Laser"))
            Assert.Empty(boxes)
            Assert.Equal("Druckauftrag Test", jobName)
        End Using
    End Sub
End Class

''' <summary>Import a .V2.srd into the local documents.</summary>
<Collection("Documents")>
Public Class DocumentImportTests
    <Fact>
    Public Sub ImportSrdCopiesAGoodFileAndRefusesABadOne()
        Dim d = NewInstance("docs_import")
        Dim p = Product(d, 7, "de", "Import")
        Dim other = Product(d, 8, "de", "Fremd")
        SetLicenseObjects(d, {p, other})
        Dim dir = Path.Combine(Path.GetTempPath(), "imp_" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(dir)
        Dim good As New FileInfo(Path.Combine(dir, "good.V2.srd"))
        File.WriteAllBytes(good.FullName, MakeSrd(d, p, TinyPdf(1)))
        Dim bad As New FileInfo(Path.Combine(dir, "bad.V2.srd"))
        ' The "0" replaces the computed checksum, so this file differs from the good one only in
        ' its checksum.
        File.WriteAllBytes(bad.FullName, MakeSrd(d, p, TinyPdf(1), "0"))

        Dim msg = ""
        ' The third argument asks for no central copy; the fourth is the product the file must
        ' belong to.
        Assert.False(d.ImportSrd(bad, True, False, p.ID, msg))
        Assert.Contains("Checksum is invalid!", msg)
        Assert.False(p.HasSrdFileLocal)
        ' A good file given with another product's ID is refused, and nothing is stored for that
        ' product.
        Assert.False(d.ImportSrd(good, True, False, other.ID, msg))
        Assert.False(other.HasSrdFileLocal)

        msg = ""
        Assert.True(d.ImportSrd(good, True, False, p.ID, msg), msg)
        Assert.True(p.HasSrdFileLocal)
        ' The stored file is a byte-for-byte copy of the imported one.
        Assert.Equal(File.ReadAllBytes(good.FullName), File.ReadAllBytes(p.SrdFilenameLocal))

        ' A central copy that fails fails the import, although the local copy works.
        d.PathDocumentsCentral = Path.Combine(dir, "central")
        ' A plain file sits where the product's central folder must be created, so creating that
        ' folder, and with it the central copy, fails.
        File.WriteAllText(Path.GetDirectoryName(p.SrdFilenameCentral), "a file where the product's folder goes")
        Assert.False(d.ImportSrd(good, True, True, p.ID, msg))
        ' "nicht kopiert" is part of the German error text the import returns.
        Assert.Contains("nicht kopiert", msg)
    End Sub
End Class

''' <summary>The portfolio tree and the search over the licence objects.</summary>
<Collection("Documents")>
Public Class PortfolioTests
    ''' <summary>
    ''' Three products, all in group G1 by Product's default: a German and a French one in subgroup
    ''' U1, and a German one with no subgroup. Groups G1 and G2 exist, and U1 belongs to G1.
    ''' </summary>
    Private Shared Function Setup(sw As String) As DatasInstance
        Dim d = NewInstance(sw)
        ' g builds a group item from a JObject, in the shape the licence delivers it.
        Dim g = Function(id As String, name As String) New LicenseItemGruppe(JObject.FromObject(New With {.Id = id, .Bezeichnung = name, .Sprach_Code = "de"}), sw)
        Dim sg = New LicenseItemUntergruppe(JObject.FromObject(New With {.Id = "U1", .Bezeichnung = "Normen", .Sprach_Code = "de", .RelGruppen = New Object() {New With {.Id = "G1"}}}), sw)
        SetLicenseObjects(d, {Product(d, 11, "de", "Bauen", subgroup:="U1"), Product(d, 12, "fr", "Construire", subgroup:="U1"), Product(d, 13, "de", "Handbuch")},
                          {g("G1", "Technik"), g("G2", "Leer")}, {sg})
        Return d
    End Function

    <Fact>
    Public Sub TreeListsGroupsSubgroupsAndProducts()
        Dim d = Setup("docs_tree")
        Using form As New Form
            Dim uc As New UcPortfolio With {.SwitchName = d.SwitchName, .Dock = DockStyle.Fill}
            form.Controls.Add(uc)
            form.Show()
            ' FillTree is private and is called directly, so the tree is built at once.
            Invoke(uc, "FillTree")
            Dim tree = CType(Member(uc, "tvProducts"), RadTreeView)
            ' G2 has no products and is left out.
            Assert.Equal({"Technik"}, tree.Nodes.Cast(Of RadTreeNode).Select(Function(n) n.Text))
            Dim g1 = tree.Nodes(0)
            Assert.Equal("Normen", g1.Nodes(0).Text)
            ' The subgroup's child nodes carry their products in Tag; both languages are listed,
            ' in the order given.
            Assert.Equal({"Bauen", "Construire"}, g1.Nodes(0).Nodes.Cast(Of RadTreeNode).Select(Function(n) CType(n.Tag, LicenseItemProdukt).Bezeichnung))
            ' The product without a subgroup hangs directly under the group, after the subgroup
            ' node.
            Assert.Equal("Handbuch", CType(g1.Nodes(1).Tag, LicenseItemProdukt).Bezeichnung)
        End Using
    End Sub

    <Fact>
    Public Sub SearchFiltersByTextAndLanguageAndEmptySearchGivesTheHint()
        Dim d = Setup("docs_search")
        Using form As New Form
            ' "bau" must match "Bauen" and the code "DE" must match the product's "de", so both
            ' comparisons ignore case.
            Dim search As New UcPortfolioSearch With {.SwitchName = d.SwitchName, .SearchString = "bau", .SelectedLanguageCodes = New List(Of String) From {"DE"}, .Dock = DockStyle.Fill}
            form.Controls.Add(search)
            form.Show()
            Invoke(search, "Search")
            Dim grid = CType(Member(search, "gvResults"), RadGridView)
            Assert.True(WaitFor(Function() grid.RowCount > 0))
            ' Only "Bauen" is found: "Construire" is French, and "Handbuch" does not contain
            ' "bau".
            Assert.Equal({"Bauen"}, Enumerable.Range(0, grid.RowCount).Select(Function(i) CType(grid.Rows(i).DataBoundItem, LicenseItemProdukt).Bezeichnung))
            search.SelectedLanguageCodes = New List(Of String) From {"DE", "FR"}
            ' "P-1" is contained in every product number here (P-11, P-12, P-13), so with both
            ' languages all three products are found.
            search.SearchString = "P-1"
            Invoke(search, "Search")
            Assert.True(WaitFor(Function() grid.RowCount = 3))

            ' An empty search text gives the hint and no search.
            Dim portfolio As New UcPortfolio With {.SwitchName = d.SwitchName}
            form.Controls.Add(portfolio)
            Dim called = False
            AddHandler portfolio.SearchCalled, Sub(t, l, s) called = True
            ' The click handler runs while the search box is still empty.
            Dim boxes = CaptureMessageBoxes(Sub() Invoke(portfolio, "bSearch_Click", Nothing, EventArgs.Empty))
            Assert.False(called)
            Assert.Contains(boxes, Function(b) b.Contains("Suchbegriff"))
        End Using
    End Sub

    <Fact>
    Public Sub SearchWithoutLicenceSearchesNothing()
        ' as after a log-in that the licence service refused: no licensed products
        TestEnv.StartReader()
        Using form As New Form
            ' "Reader" is the switch StartReader prepares; no licence objects are set for it here.
            Dim portfolio As New UcPortfolio With {.SwitchName = "Reader"}
            form.Controls.Add(portfolio)
            Dim called = False
            AddHandler portfolio.SearchCalled, Sub(t, l, s) called = True
            CType(Member(portfolio, "tSearch"), TextBox).Text = "Recht"
            ' Message boxes are closed only so the test does not block; their texts are not
            ' checked.
            CaptureMessageBoxes(Sub() Invoke(portfolio, "bSearch_Click", Nothing, EventArgs.Empty))
            Assert.False(called)
        End Using
    End Sub
End Class
