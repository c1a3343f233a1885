' Shows a licensed PDF in a Pdfium viewer, stamps a license watermark on every page before
' display, and controls printing and copying. Assigning PdfDocument bytes calls LoadDocument,
' which closes the previous stream and builds a watermarked copy with AddWatermarkedMemoryStream.
' It then hands that copy to the viewer through the thread-marshalling SetPdfViewer. The Load
' handler builds the search, rotate, zoom, clipboard and print tool strips, and PrintEnabled and
' CopyEnabled then show or hide the print and clipboard strips. PrintDoc_BeginPrint checks each
' print job against print-to-file and a printer blacklist, and print attempts and text copies are
' written to the product protocol.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports veldeDor.Library
Imports veldeDor.Library.mExtenders
Imports mSecureReaderDataAccess
Imports mSecureReaderDataAccess.DataClasses
Imports mSecureReaderDataAccess.Items

''' <summary>
''' SwitchName selects which Datas instance supplies document metadata, watermark settings and the
''' printer blacklist. ProductItem must be set before bytes are loaded, because the watermark text
''' comes from it; if it is missing, LoadDocument catches the exception and leaves IsReady False.
''' </summary>
Public Class ucDocumentPdfViewerPdfium
    Inherits mSecureReader_Windows._BaseControl

#Region "Events..."
    Event CloseNow()

#End Region

#Region "Properties..."

    Private _IsPrintingDocument As Boolean = False
    ''' <summary>
    ''' Liefert zurück, ob gerade eine Datei gedruckt wird.
    ''' </summary>
    Public ReadOnly Property IsPrintingDocument() As Boolean
        Get
            Return _IsPrintingDocument
        End Get
    End Property

    Private Property ControlGuid As String = Guid.NewGuid.ToString


    Private _SwitchName As String = String.Empty
    ''' <summary>
    ''' Bei MultiLanguage gibt es konkrete Empfänger.
    ''' </summary>
    Public Property SwitchName() As String
        Get
            ' In the designer no switch name is resolved, so AppCore data is never touched there.
            If AppCore.IsInDesignMode Then
                Return String.Empty
            Else
                ' An empty or "default" name is replaced by AppCore.CurrentSwitchName and cached
                ' in the field, so later reads keep that value even if the current switch name
                ' changes afterwards.
                If Len(_SwitchName) = 0 OrElse _SwitchName.Equals("default", StringComparison.OrdinalIgnoreCase) Then
                    _SwitchName = AppCore.CurrentSwitchName
                End If
                Return _SwitchName
            End If
        End Get
        Set(ByVal value As String)
            ' Assigning "default" is ignored and keeps the previous value, while an unchanged
            ' value is a no-op; a stored empty name is therefore resolved lazily by the getter.
            If _SwitchName <> value Then
                If Not value.Equals("default", StringComparison.OrdinalIgnoreCase) Then
                    _SwitchName = value
                End If
            End If
        End Set
    End Property

    Private _ProductItem As LicenseItemProdukt = Nothing
    Public Property ProductItem As LicenseItemProdukt
        Get
            Return _ProductItem
        End Get
        Set(value As LicenseItemProdukt)
            ' Only a different object reference rebinds the information panel, so setting the same
            ' item again does no work.
            If _ProductItem IsNot value Then
                _ProductItem = value

                UcDocumentInformations1.DataSource = _ProductItem
                UcDocumentInformations1.DataBind()

                mUITools.Windows.UIs.ControlDelegates.SetControl(UcDocumentInformations1, False, True, Cursors.Help)
            End If
        End Set
    End Property

    Private _DocumentName As String = String.Empty
    Public Property DocumentName As String
        Get
            Return _DocumentName
        End Get
        Set(value As String)
            _DocumentName = value
        End Set
    End Property


    Private _IsReady As Boolean = False
    Public Property IsReady As Boolean
        Get
            Return _IsReady
        End Get
        Set(value As Boolean)
            _IsReady = value
        End Set
    End Property

    Private _OpenMessage As String = String.Empty
    Public Property OpenMessage As String
        Get
            Return _OpenMessage
        End Get
        Set(value As String)
            _OpenMessage = value
        End Set
    End Property

    Private _PrintEnabled As Boolean = False
    Public Property PrintEnabled As Boolean
        Get
            Return _PrintEnabled
        End Get
        Set(value As Boolean)
            ' Changing the flag immediately re-applies tool strip visibility; setting the current
            ' value again does nothing.
            If Not value = _PrintEnabled Then
                _PrintEnabled = value
                SetToolButtons()
            End If
        End Set
    End Property

    Private _CopyEnabled As Boolean = False
    Public Property CopyEnabled As Boolean
        Get
            Return _CopyEnabled
        End Get
        Set(value As Boolean)
            ' Same pattern as PrintEnabled, but for the clipboard strip.
            If Not value = _CopyEnabled Then
                _CopyEnabled = value
                SetToolButtons()
            End If
        End Set
    End Property

    ''' <summary>
    ''' The print strip is visible only while PrintEnabled is True and the clipboard strip only
    ''' while CopyEnabled is True. Both default to False, so both strips start hidden. Before Load
    ''' creates the strips, the Nothing checks skip them, and Load calls this method again
    ''' afterwards.
    ''' </summary>
    Private Sub SetToolButtons()
        If Not AppCore.IsInDesignMode Then
            If Not IsNothing(tsMain) Then
                SetToolbarItemVisability(tsMain, PrintEnabled)
            End If

            If Not IsNothing(tsCopy) Then
                SetToolbarItemVisability(tsCopy, CopyEnabled)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Holds the watermarked stream handed to the viewer; this control owns it and closes it at the
    ''' start of the next LoadDocument.
    ''' </summary>
    Private _PdfMemoryStream As IO.Stream = Nothing

    Private _PdfDocument As Byte() = Nothing
    Public Property PdfDocument As Byte()
        Get
            Return _PdfDocument
        End Get
        Set(value As Byte())
            ' Reloads when either side is Nothing or the reference differs. Assigning the same
            ' non-empty array twice therefore loads only once, while assigning Nothing always
            ' reaches LoadDocument, which then closes the viewer's document.
            If IsNothing(value) OrElse IsNothing(_PdfDocument) OrElse value IsNot _PdfDocument Then
                _PdfDocument = value
                LoadDocument()
            End If
        End Set
    End Property

#End Region

#Region "Konstruktor..."

#End Region

#Region "UserControl Eventhandling..."

#Region "ToolStrips"
    ''' <summary>
    ''' Created in the Load handler and Nothing until then; SetToolButtons and SetLabelTexts depend
    ''' on the fixed item indexes set up there.
    ''' </summary>
    Private tsSearch As Patagames.Pdf.Net.Controls.WinForms.ToolBars.PdfToolStripSearch = Nothing
    Private tsRotate As Patagames.Pdf.Net.Controls.WinForms.ToolBars.PdfToolStripRotate = Nothing
    Private tsZoom As Patagames.Pdf.Net.Controls.WinForms.ToolBars.PdfToolStripZoom = Nothing
    Private tsViewModes As Patagames.Pdf.Net.Controls.WinForms.ToolBars.PdfToolStripViewModes = Nothing
    Private tsCopy As Patagames.Pdf.Net.Controls.WinForms.ToolBars.PdfToolStripClipboard = Nothing
    Private tsMain As Patagames.Pdf.Net.Controls.WinForms.ToolBars.PdfToolStripMain = Nothing

#End Region

    ''' <summary>
    ''' Builds the tool strips at runtime, wires each one to PdfViewer1, blanks their captions and
    ''' turns tooltips off, because the item texts are set explicitly.
    ''' </summary>
    Private Sub ucDocumentPdfViewerPdfium_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Not AppCore.IsInDesignMode Then
            AddHandler AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged

            PdfToolStripPages.Text = ""
            PdfToolStripPages.ShowItemToolTips = False

            PdfToolStripViewModes.Text = ""
            PdfToolStripViewModes.ShowItemToolTips = False

            PdfToolStripZoomEx.Text = ""
            PdfToolStripZoomEx.ShowItemToolTips = False

            tsSearch = New Patagames.Pdf.Net.Controls.WinForms.ToolBars.PdfToolStripSearch With {.PdfViewer = PdfViewer1}
            tsSearch.CanOverflow = False
            tsSearch.Text = ""
            tsSearch.ShowItemToolTips = False
            ' The first item of the search strip gets the search icon scaled to 16 by 16 pixels.
            ExtendObjects.SetPropertyValue(tsSearch.Items(0), "Image", My.Resources.Resources.Reader_Suchen.Resize(16, 16, "", "", "", "", SmoothingMode.AntiAlias, InterpolationMode.HighQualityBicubic, PixelOffsetMode.HighQuality, CompositingMode.SourceCopy, CompositingQuality.Default, ""), "")
            ToolStripContainerMain.TopToolStripPanel.Controls.Add(tsSearch)

            tsRotate = New Patagames.Pdf.Net.Controls.WinForms.ToolBars.PdfToolStripRotate() With {.PdfViewer = PdfViewer1}
            tsRotate.CanOverflow = False
            tsRotate.Text = ""
            tsRotate.ShowItemToolTips = False
            ' Rotate items 0 and 1 get the left and right labels and icons, each sized by
            ' SetToolStripItemDefault to a 40 pixel button.
            SetToolStripItemDefault(tsRotate.Items(0), LabelTools.Text("mSecureReader.UcDocument.btnRotateLeft.Text", "", -1, SwitchName).Trim, My.Resources.Reader_Seite_drehen_links, True, True)
            SetToolStripItemDefault(tsRotate.Items(1), LabelTools.Text("mSecureReader.UcDocument.btnRotateRight.Text", "", -1, SwitchName).Trim, My.Resources.Reader_Seite_drehen_rechts, True, True)
            ToolStripContainerMain.TopToolStripPanel.Controls.Add(tsRotate)
            ' Rotate and zoom clicks also go to ItemClicked, but only the clipboard button
            ' triggers logging there.
            AddHandler tsRotate.ItemClicked, AddressOf ItemClicked

            tsZoom = New Patagames.Pdf.Net.Controls.WinForms.ToolBars.PdfToolStripZoom() With {.PdfViewer = PdfViewer1}
            tsZoom.CanOverflow = False
            tsZoom.Text = ""
            tsZoom.ShowItemToolTips = False
            ' Only zoom items 0 and 2 are restyled; item 1 keeps the library's default appearance.
            SetToolStripItemDefault(tsZoom.Items(0), LabelTools.Text("mSecureReader.UcDocument.btnZoomOut.Text", "", -1, SwitchName).Trim, My.Resources.Reader_Lupe_minus, True, True)
            SetToolStripItemDefault(tsZoom.Items(2), LabelTools.Text("mSecureReader.UcDocument.btnZoomIn.Text", "", -1, SwitchName).Trim, My.Resources.Reader_Lupe_plus, True, True)
            ToolStripContainerMain.TopToolStripPanel.Controls.Add(tsZoom)
            AddHandler tsZoom.ItemClicked, AddressOf ItemClicked

            tsCopy = New Patagames.Pdf.Net.Controls.WinForms.ToolBars.PdfToolStripClipboard() With {.PdfViewer = PdfViewer1}
            tsCopy.CanOverflow = False
            tsCopy.Text = ""
            tsCopy.ShowItemToolTips = False
            ' After the first built-in clipboard item is removed, the item now at index 0 becomes
            ' the copy button; ItemClicked and SetLabelTexts address it by that index.
            tsCopy.Items.RemoveAt(0)
            SetToolStripItemDefault(tsCopy.Items(0), LabelTools.Text("mSecureReader.UcDocument.btnCopy.Text", "", -1, SwitchName).Trim, My.Resources.Reader_Kopieren, True, True)
            ToolStripContainerMain.TopToolStripPanel.Controls.Add(tsCopy)
            AddHandler tsCopy.ItemClicked, AddressOf ItemClicked

            tsMain = New Patagames.Pdf.Net.Controls.WinForms.ToolBars.PdfToolStripMain() With {.PdfViewer = PdfViewer1}
            tsMain.CanOverflow = False
            tsMain.Text = ""
            tsMain.ShowItemToolTips = False
            ' As with the clipboard strip, the first item is dropped, so index 0 becomes the print
            ' button.
            tsMain.Items.RemoveAt(0)
            SetToolStripItemDefault(tsMain.Items(0), LabelTools.Text("mSecureReader.UcDocument.btnPrint.Text", "", -1, SwitchName).Trim, My.Resources.Reader_Drucker, True, True)
            ToolStripContainerMain.TopToolStripPanel.Controls.Add(tsMain)
            ' Every print document the print strip creates is hooked here, so the blacklist and
            ' print-to-file checks run before any page is printed.
            AddHandler tsMain.PdfPrintDocumentCreated, AddressOf PdfPrintDocumentCreated

            ' Applies PrintEnabled and CopyEnabled now that the strips exist, since earlier
            ' property changes found them still Nothing.
            SetToolButtons()

            SetLabelTexts()

            ' A document assigned before the control loaded is loaded again here, so toolbar
            ' visibility is re-applied after the strips exist.
            If Not IsNothing(_PdfDocument) Then
                LoadDocument()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Detaches from the application-wide language event so it no longer calls into a disposed
    ''' control.
    ''' </summary>
    Private Sub ucDocumentPdfViewerPdfium_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        RemoveHandler AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged
    End Sub

    Private Sub AppCore_LanguageChanged(newLanguageId As Short)
        If Not AppCore.IsInDesignMode Then
            ' Label texts are refreshed on a separate thread so the language switch does not block
            ' the caller.
            SetLabelTextsAsync()
        End If
    End Sub

    Private Sub SetLabelTextsAsync()
        If Not AppCore.IsInDesignMode Then
            ' The thread is named after the method it runs.
            Dim thread = New System.Threading.Thread(AddressOf SetLabelTexts) With {.Name = "SetLabelTexts()"}
            thread.Start()
        End If
    End Sub

    ''' <summary>
    ''' Runs both on the UI thread from Load and on a worker thread after a language change. On
    ''' Error Resume Next skips any failing statement so the remaining items still receive their
    ''' texts.
    ''' </summary>
    Private Sub SetLabelTexts()
        On Error Resume Next

        If Not AppCore.IsInDesignMode Then
            ' Each call registers the translation keys used by the print error message boxes, so
            ' they can be translated even though no visible label shows them.
            RegisterLabelControlsNotPermanentlyShown()

            Dim tag As String = ""

            ' Each item's Tag receives its translation key, and its text is looked up with a
            ' single space as the fallback; the index checks match the item layout built in Load.
            If Not IsNothing(tsMain.Items) AndAlso tsMain.Items.Count > 0 Then
                tag = "mSecureReader.UcDocument.btnPrint.Text"
                tsMain.Items(0).Tag = tag
                ExtendersUi.SetToolStripItemControl(tsMain.Items(0), True, True, tsMain.Items(0).Image, mSecureReaderDataAccess.DataClasses.LabelTools.Text(tag, " ", -1, SwitchName), Nothing)
            End If

            If Not IsNothing(tsCopy.Items) AndAlso tsCopy.Items.Count > 0 Then
                tag = "mSecureReader.UcDocument.btnCopy.Text"
                tsCopy.Items(0).Tag = tag
                ExtendersUi.SetToolStripItemControl(tsCopy.Items(0), True, True, tsCopy.Items(0).Image, mSecureReaderDataAccess.DataClasses.LabelTools.Text(tag, " ", -1, SwitchName), Nothing)
            End If

            If Not IsNothing(tsZoom.Items) AndAlso tsZoom.Items.Count > 0 Then
                tag = "mSecureReader.UcDocument.btnZoomOut.Text"
                tsZoom.Items(0).Tag = tag
                ExtendersUi.SetToolStripItemControl(tsZoom.Items(0), True, True, tsZoom.Items(0).Image, mSecureReaderDataAccess.DataClasses.LabelTools.Text(tag, " ", -1, SwitchName), Nothing)
            End If
            If Not IsNothing(tsZoom.Items) AndAlso tsZoom.Items.Count > 2 Then
                tag = "mSecureReader.UcDocument.btnZoomIn.Text"
                tsZoom.Items(2).Tag = tag
                ExtendersUi.SetToolStripItemControl(tsZoom.Items(2), True, True, tsZoom.Items(2).Image, mSecureReaderDataAccess.DataClasses.LabelTools.Text(tag, " ", -1, SwitchName), Nothing)
            End If

            If Not IsNothing(tsRotate.Items) AndAlso tsRotate.Items.Count > 0 Then
                tag = "mSecureReader.UcDocument.btnRotateLeft.Text"
                tsRotate.Items(0).Tag = tag
                ExtendersUi.SetToolStripItemControl(tsRotate.Items(0), True, True, tsRotate.Items(0).Image, mSecureReaderDataAccess.DataClasses.LabelTools.Text(tag, " ", -1, SwitchName), Nothing)
            End If
            If Not IsNothing(tsRotate.Items) AndAlso tsRotate.Items.Count > 1 Then
                tag = "mSecureReader.UcDocument.btnRotateRight.Text"
                tsRotate.Items(1).Tag = tag
                ExtendersUi.SetToolStripItemControl(tsRotate.Items(1), True, True, tsRotate.Items(1).Image, mSecureReaderDataAccess.DataClasses.LabelTools.Text(tag, " ", -1, SwitchName), Nothing)
            End If

            If Not IsNothing(btnIndex) Then
                tag = "mSecureReader.UcDocument.btnIndex.Text"
                btnIndex.Tag = tag
                ' Unlike the strip items, the index and info buttons fall back to German captions
                ' when no translation exists.
                ExtendersUi.SetToolStripButtonControl(btnIndex, True, True, btnIndex.Image, mSecureReaderDataAccess.DataClasses.LabelTools.Text(tag, "Inhaltsverzeichnis", -1, SwitchName), Nothing)
            End If

            If Not IsNothing(btnInfos) Then
                tag = "mSecureReader.UcDocument.btnInfos.Text"
                btnInfos.Tag = tag
                ExtendersUi.SetToolStripButtonControl(btnInfos, True, True, btnInfos.Image, mSecureReaderDataAccess.DataClasses.LabelTools.Text(tag, "Dokument- + Lizenz-Informationen", -1, SwitchName), Nothing)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Adds a hidden panel named "Messageboxes" as the owner of virtual label registrations. The
    ''' keys and German defaults registered here are the same ones PrintDoc_BeginPrint looks up for
    ''' its error texts and caption.
    ''' </summary>
    Private Sub RegisterLabelControlsNotPermanentlyShown()
        If Not AppCore.IsInDesignMode Then
            Dim p As New Panel
            p.Name = "Messageboxes"
            p.Visible = False
            mUITools.Windows.UIs.ControlDelegates.AddControlToControls(Me, p, False)

            ControlsHandler.RegisterControlVirtual(p, "Error Printing", SwitchName, "mSecureReader.UcdocumentPdfViewer.no Print.try to print to File", "Das Drucken des Dokumentes in eine Datei ist nicht erlaubt!")
            ControlsHandler.RegisterControlVirtual(p, "Error Printing", SwitchName, "mSecureReader.UcdocumentPdfViewer.no Print.blacklisted Printer", "Das Drucken des Dokumentes auf '$[Printer.Name]' ist nicht erlaubt!")
            ControlsHandler.RegisterControlVirtual(p, "Error Printing Title", SwitchName, "mSecureReader.UcdocumentPdfViewer.no Print.try to print to File.Caption", "Wichtig!")
        End If
    End Sub

    ''' <summary>
    ''' Resets IsReady and OpenMessage, then rebuilds the viewer content from _PdfDocument. On
    ''' success IsReady becomes True with an empty message. Any failure in watermarking or loading
    ''' leaves IsReady False and puts the exception text in OpenMessage.
    ''' </summary>
    Public Sub LoadDocument()
        If Not AppCore.IsInDesignMode Then
            IsReady = False
            OpenMessage = String.Empty

            Try
                ' The previous stream is closed before a new one replaces it, whether or not new
                ' bytes follow.
                If Not IsNothing(_PdfMemoryStream) Then
                    _PdfMemoryStream.Close()
                End If

                ' Null or zero-length bytes skip watermarking and close the viewer's document
                ' instead.
                If Not IsNothing(_PdfDocument) AndAlso _PdfDocument.Length > 0 Then
                    _PdfMemoryStream = AddWatermarkedMemoryStream(_PdfDocument)

                    SetPdfViewer(PdfViewer1, True, True, False, _PdfMemoryStream)

                    ' Metadata is written only after the viewer actually holds a document.
                    ' Failures here are only written to the console and do not reset IsReady.
                    If Not IsNothing(PdfViewer1.Document) Then
                        Try
                            With Datas.Instances(SwitchName)
                                PdfViewer1.Document.Title = ProductItem.TitleShort
                                PdfViewer1.Document.Subject = ProductItem.Beschreibung

                                ' An author already in the PDF is kept; only an empty author is
                                ' replaced by the instance title.
                                If String.IsNullOrEmpty(PdfViewer1.Document.Author) Then
                                    PdfViewer1.Document.Author = .InstanceTitle
                                End If
                                PdfViewer1.Document.Producer = .InstanceTitle
                                ' The creator combines the instance's application title with a
                                ' fixed suffix.
                                PdfViewer1.Document.Creator = $"{.AppTitle}, galviNix Services AG"
                            End With
                        Catch ex As Exception
                            Console.WriteLine(ex.Message)
                        End Try
                    End If
                Else
                    PdfViewer1.CloseDocument()
                End If

                ' Tool strip visibility is re-applied after every load, including the empty case.
                SetToolButtons()
                IsReady = True
                OpenMessage = String.Empty
            Catch ex As Exception
                IsReady = False
                OpenMessage = ex.Message
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Loads the raw bytes into a separate Pdfium document, adds one semi-transparent text object
    ''' with the license text to each page, and saves the result into a new MemoryStream. The caller
    ''' owns the returned stream; the caller's byte array is only read.
    ''' </summary>
    Private Function AddWatermarkedMemoryStream(ByVal doc As Byte()) As IO.MemoryStream
        Dim licenseInfos As String = String.Empty

        Dim xLocation As Integer = 0
        Dim yLocation As Integer = 0
        Dim xSpan As Integer = yLocation - 50
        Dim ySpan As Integer = xLocation - 100
        Dim licenseColor = System.Drawing.Color.Gray
        Dim wmFont As System.Drawing.Font = Nothing
        Dim textFont As Patagames.Pdf.Net.PdfFont = Nothing
        ' Throws on bytes that are not a valid PDF, and LoadDocument turns that into OpenMessage.
        Dim xPdfDocument As Patagames.Pdf.Net.PdfDocument = Patagames.Pdf.Net.PdfDocument.Load(doc)

        With Datas.Instances(SwitchName)
            licenseInfos = ProductItem.LicenseWatermarkInfo
            ' Line breaks become spaces, each pair of spaces is removed and " ," becomes ",". For
            ' example, "Lizenz A ,B" followed by a line break and "Nr 1" becomes "Lizenz A,B Nr
            ' 1".
            licenseInfos = licenseInfos.Replace(ChrW(13) & ChrW(10), " ").Replace("  ", "").Replace(" ,", ",")
            Dim lstPlaceHolders As New List(Of KeyValuePair(Of String, String))
            ' The $[Date.Now] placeholder is filled with today's date in dd.MM.yyyy form, so the
            ' watermark shows the day the document was opened.
            lstPlaceHolders.Add(New KeyValuePair(Of String, String)("$[Date.Now]", Date.Now.FormatDate("dd.MM.yyyy")))
            licenseInfos = licenseInfos.ReplacePlaceholders(lstPlaceHolders)
            wmFont = .LicenseWatermarkFont
            ' The text always uses the stock Arial font embedded in this document; only the size
            ' comes from the configured watermark font.
            textFont = Patagames.Pdf.Net.PdfFont.CreateStock(xPdfDocument, Patagames.Pdf.Enums.FontStockNames.Arial)
            licenseColor = .LicenseWatermarkColor
            yLocation += .LicenseWatermarkVOffset
            xLocation += .LicenseWatermarkHOffset
            Dim wmAngle As Integer = .LicenseWatermarkAngel
        End With

        ' Each page is changed in place; GenerateContent writes the added object into the page
        ' content before the page handle is disposed.
        For Each pdfPage As Patagames.Pdf.Net.PdfPage In xPdfDocument.Pages
            xLocation = pdfPage.Width

            Dim yTopLocation As Integer = CInt(pdfPage.Height) - 20
            Dim xCenterLocation As Integer = xLocation - 20

            Dim xSpanBottomLeft As Single = 55
            Dim ySpanBottomLeft As Single = 20
            ' Fixed position 55 by 20 in page units; in PDF coordinates the origin is the
            ' lower-left corner, so the text sits near the bottom left of every page.
            Dim text = Patagames.Pdf.Net.PdfTextObject.Create(licenseInfos, xSpanBottomLeft, ySpanBottomLeft, textFont, wmFont.Size)
            ' An opacity of 0.4 keeps the page content readable underneath the license text.
            text.SetOpacity(0.4!, False)

            Dim matrix As New Patagames.Pdf.FS_MATRIX
            matrix.Rotate(90, True)
            Dim b = matrix.Is90Rotated


            pdfPage.PageObjects.Add(text)
            pdfPage.GenerateContent(False)
            pdfPage.Dispose()
        Next
        ' The modified document is saved to memory, and the Pdfium document is disposed once its
        ' bytes are in the stream.
        Dim stream As New System.IO.MemoryStream
        xPdfDocument.Save(stream)
        xPdfDocument.Dispose()
        WatermarkAdded = True

        Return stream
    End Function

    ''' <summary>
    ''' Called by the print strip for each new print document. It attaches the BeginPrint check and
    ''' EndPrint handler and names the job after the product's short title.
    ''' </summary>
    Private Sub PdfPrintDocumentCreated(sender As Object, e As Patagames.Pdf.Net.EventArguments.EventArgs(Of Patagames.Pdf.Net.Controls.WinForms.PdfPrintDocument))
        If Not AppCore.IsInDesignMode Then
            Try
                Dim printDoc As PrintDocument = e.Value

                AddHandler printDoc.BeginPrint, AddressOf PrintDoc_BeginPrint
                AddHandler printDoc.EndPrint, AddressOf PrintDoc_EndPrint

                printDoc.DocumentName = ProductItem.TitleShort
            Catch ex As Exception
                Console.WriteLine("")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Runs before any page is printed and decides whether the job may proceed. Print-to-file is
    ''' refused. Otherwise the printer is looked up through WMI and matched against the instance's
    ''' blacklist. Every allowed or refused attempt is logged to the product protocol, and a refusal
    ''' shows a message box and cancels the job.
    ''' </summary>
    Private Sub PrintDoc_BeginPrint(ByVal sender As Object, ByVal e As PrintEventArgs)
        If Not AppCore.IsInDesignMode Then
            Try
                Dim printDoc As PrintDocument = sender

                Dim fError As String = String.Empty
                Dim fPermittedPrinting As Boolean = True
                Dim fp As String = printDoc.PrinterSettings.PrinterName
                Dim fc As String = String.Empty
                Dim fCopies As Short = 0
                Dim fPrintRange As PrintRange = PrintRange.AllPages
                Dim fFromPage As Integer = 0
                Dim fToPage As Integer = 0

                ' If the printer settings cannot be read, the logged values stay at 0 copies, all
                ' pages and pages 0 to 0.
                Try
                    With printDoc.PrinterSettings
                        fCopies = .Copies
                        fPrintRange = .PrintRange
                        fToPage = .ToPage
                        fFromPage = .FromPage
                    End With
                Catch xEx As Exception

                End Try

                'Print to File
                If printDoc.PrinterSettings.PrintToFile OrElse Len(fc) > 0 Then
                    ' The attempt is logged before the refusal. Logging errors are swallowed so
                    ' they can never let the job through.
                    Try
                        Datas.Instances(SwitchName).AddProtocolProductAsync(srStammdaten.clsEnumeratorseProtocolProduct_Type.Print, ProductItem.ID, "Print Document", "LicenseItemProdukt.PrintDocument()", "Try to Print into a File", "", "", "", "", "", "", fp, fCopies.ToString, fPrintRange.ToString, fFromPage.ToString, fToPage.ToString, 0, "", Date.MinValue, True)
                    Catch
                    End Try

                    fPermittedPrinting = False
                    fError = LabelTools.Text("mSecureReader.UcdocumentPdfViewer.no Print.try to print to File", "Das Drucken des Dokumentes in eine Datei ist nicht erlaubt!", 0, SwitchName)
                Else
                    Dim PrinterCaption As String = String.Empty
                    Dim PrinterDeviceId As String = String.Empty
                    Dim PrinterDriver As String = String.Empty
                    Dim PrinterPort As String = String.Empty

                    Dim oCol As Management.PropertyDataCollection = Nothing
                    ' If the WMI lookup fails or finds nothing, caption, device ID and driver stay
                    ' empty, and only the queue name can match the blacklist.
                    Try
                        oCol = mWmi.mPrinterAccess.PrinterProperties(fp)
                    Catch ex As Exception

                    End Try
                    Dim xpdata As Management.PropertyData = Nothing

                    If Not IsNothing(oCol) Then
                        xpdata = oCol.Item("Caption")
                        If Not IsNothing(xpdata) Then PrinterCaption = CStr(xpdata.Value)

                        xpdata = oCol.Item("DeviceID")
                        If Not IsNothing(xpdata) Then PrinterDeviceId = CStr(xpdata.Value)

                        xpdata = oCol.Item("DriverName")
                        If Not IsNothing(xpdata) Then PrinterDriver = CStr(xpdata.Value)
                    End If

                    ' Case-insensitive substring matching. A non-blank printer name entry is
                    ' checked against the queue name, WMI caption and device ID; a non-blank
                    ' driver entry is checked against the driver name, caption and device ID. For
                    ' example, an entry "pdf" blocks a queue named "Floor2 PDF". Blank entries
                    ' never match.
                    If Datas.Instances(SwitchName).LicenseObjectsPrinterBlackList(False).Values.Any(Function(p)
                                                                                                        Return Len(Trim(p.Printername)) > 0 AndAlso (fp.ToLower.Contains(p.Printername.ToLower) OrElse
                                                                                                        PrinterCaption.ToLower.Contains(p.Printername.ToLower) OrElse
                                                                                                        PrinterDeviceId.ToLower.Contains(p.Printername.ToLower)) OrElse
                                                                                                        Len(Trim(p.Drivername)) > 0 AndAlso (PrinterDriver.ToLower.Contains(p.Drivername.ToLower) OrElse
                                                                                                        PrinterCaption.ToLower.Contains(p.Drivername.ToLower) OrElse
                                                                                                        PrinterDeviceId.ToLower.Contains(p.Drivername.ToLower))
                                                                                                    End Function) Then
                        fPermittedPrinting = False
                        fError = LabelTools.Text("mSecureReader.UcdocumentPdfViewer.no Print.blacklisted Printer", "Das Drucken des Dokumentes auf '$[Printer.Name]' ist nicht erlaubt!", 0, SwitchName)
                        ' The $[Printer.Name] placeholder in the message is replaced
                        ' case-insensitively with the queue name.
                        fError = Replace(fError, "$[Printer.Name]", fp, , , CompareMethod.Text)
                        Try
                            Datas.Instances(SwitchName).AddProtocolProductAsync(srStammdaten.clsEnumeratorseProtocolProduct_Type.Print, ProductItem.ID, "Print Document", "LicenseItemProdukt.PrintDocument()", "Try to Print on a blacklisted Printer", "", "", "", "", "", "", fp, fCopies.ToString, fPrintRange.ToString, fFromPage.ToString, fToPage.ToString, 0, "", Date.MinValue, True)
                        Catch
                        End Try
                    End If
                End If

                If fPermittedPrinting Then
                    ' Only allowed jobs are renamed from the short title to DocumentName.
                    printDoc.DocumentName = DocumentName

                    Try
                        Datas.Instances(SwitchName).AddProtocolProductAsync(srStammdaten.clsEnumeratorseProtocolProduct_Type.Print, ProductItem.ID, "Print Document", "LicenseItemProdukt.PrintDocument()", "printed", "", "", "", "", "", "", fp, fCopies.ToString, fPrintRange.ToString, fFromPage.ToString, fToPage.ToString, 0, "", Date.MinValue, True)
                    Catch
                    End Try
                Else
                    Telerik.WinControls.RadMessageBox.Show(fError, DataClasses.LabelTools.Text("mSecureReader.UcdocumentPdfViewer.no Print.try to print to File.Caption", "Wichtig!", 0, SwitchName), MessageBoxButtons.OK, Telerik.WinControls.RadMessageIcon.Exclamation)
                    ' Cancelling BeginPrint stops the print job before any page is sent.
                    e.Cancel = True
                End If
            Catch ex As Exception
                Console.WriteLine("")
            End Try
        End If
    End Sub

    Private Sub PrintDoc_EndPrint(ByVal sender As Object, ByVal e As PrintEventArgs)
        If Not AppCore.IsInDesignMode Then
            Try
                Console.WriteLine("")
            Catch ex As Exception
                Console.WriteLine("")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Only the copy button with a non-empty viewer selection is logged; all other clicks on the
    ''' shared handler are ignored.
    ''' </summary>
    Private Sub ItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs)
        If e.ClickedItem Is tsCopy.Items(0) AndAlso Not String.IsNullOrEmpty(PdfViewer1.SelectedText) Then
            ProtocollizeTextCopied(PdfViewer1.SelectedText)
        End If
    End Sub

    ''' <summary>
    ''' Logs a text copy with its character count and the current page number, which is CurrentIndex
    ''' plus one because the index is zero-based. Any failure is swallowed so copying still works.
    ''' </summary>
    Private Sub ProtocollizeTextCopied(ByVal text As String)
        Try
            If String.IsNullOrEmpty(text) Then
                text = ""
            End If

            Dim charCount As Decimal = text.Length
            Dim endText As String = ""
            Dim loggedText As String = text

            ' Texts over 200 characters are shortened to the first and last 96 characters around a
            ' "..." line break "..." marker. A 250-character copy therefore logs characters 1 to
            ' 96 and 155 to 250, while the full count of 250 is still recorded.
            If charCount > 200 Then
                Dim beginText As String = text.Substring(0, 96)
                endText = text.Substring(charCount - 96)

                loggedText = beginText & "..." & ChrW(13) & ChrW(10) & "..." & endText
            End If

            Datas.Instances(SwitchName).AddProtocolProductAsync(srStammdaten.clsEnumeratorseProtocolProduct_Type.Copy, ProductItem.ID, "Copy Document Content", "LicenseItemProdukt.CopyDocumentContent()", "copied", CStr(charCount), loggedText, "", "", "", "", "", "", "", CStr(PdfViewer1.CurrentIndex + 1), "", 0, "", Date.MinValue, True)
        Catch ex As Exception
        End Try
    End Sub

    Private Delegate Sub SetPdfViewerDelegate(ByVal l As Patagames.Pdf.Net.Controls.WinForms.PdfViewer, ByVal enabled As Boolean, ByVal visible As Boolean, ByVal unload As Boolean, ByVal document As IO.Stream)
    ''' <summary>
    ''' Marshals to the viewer's UI thread if needed and re-enters itself there. unload takes
    ''' precedence over document, and a Nothing document changes only Enabled and Visible.
    ''' </summary>
    Public Sub SetPdfViewer(ByVal l As Patagames.Pdf.Net.Controls.WinForms.PdfViewer, Optional ByVal enabled As Boolean = True, Optional ByVal visible As Boolean = True, Optional ByVal unload As Boolean = False, Optional ByVal document As IO.Stream = Nothing)
        On Error Resume Next

        If l.InvokeRequired Then
            l.Invoke(New SetPdfViewerDelegate(AddressOf SetPdfViewer), New Object() {l, enabled, visible, unload, document})
        Else
            l.Enabled = enabled
            l.Visible = visible
            If unload Then
                l.CloseDocument()
            ElseIf Not IsNothing(document) Then
                l.LoadDocument(document)
            End If
        End If
    End Sub

    Private Delegate Sub SetToolStripItemDelegate(ByVal l As ToolStripItem, ByVal text As String, ByVal image As Image, ByVal width As Integer, ByVal height As Integer, ByVal visible As Boolean, ByVal enabled As Boolean)
    ''' <summary>
    ''' Marshals through the owning strip or the current parent, whichever needs Invoke, then sets
    ''' size and display style on the UI thread. Text plus image shows both, an image alone shows
    ''' only the image, and anything else shows text; the image is always placed above the text.
    ''' </summary>
    Public Sub SetToolStripItem(ByVal l As ToolStripItem, ByVal text As String, ByVal image As Image, ByVal width As Integer, ByVal height As Integer, ByVal visible As Boolean, ByVal enabled As Boolean)
        On Error Resume Next

        If Not IsNothing(l.Owner) AndAlso l.Owner.InvokeRequired Then
            l.Owner.Invoke(New SetToolStripItemDelegate(AddressOf SetToolStripItem), New Object() {l, text, image, width, height, visible, enabled})
        ElseIf Not IsNothing(l.GetCurrentParent) AndAlso l.GetCurrentParent.InvokeRequired Then
            l.GetCurrentParent.Invoke(New SetToolStripItemDelegate(AddressOf SetToolStripItem), New Object() {l, text, image, width, height, visible, enabled})
        Else
            l.AutoSize = True
            l.Width = width
            l.Height = height
            If Not String.IsNullOrEmpty(text) AndAlso Not IsNothing(image) Then
                l.DisplayStyle = ToolStripItemDisplayStyle.ImageAndText
                l.TextImageRelation = TextImageRelation.ImageAboveText
            ElseIf Not IsNothing(image) Then
                l.DisplayStyle = ToolStripItemDisplayStyle.Image
                l.TextImageRelation = TextImageRelation.ImageAboveText
            Else
                l.DisplayStyle = ToolStripItemDisplayStyle.Text
                l.TextImageRelation = TextImageRelation.ImageAboveText
            End If
            l.Text = text
            l.Image = image
        End If
    End Sub

    ''' <summary>
    ''' Builds a 40 by 40 button. The icon is scaled to the width left after horizontal padding, so
    ''' padding of 2 on each side gives a 36 pixel wide icon.
    ''' </summary>
    Public Sub SetToolStripItemDefault(ByVal l As ToolStripItem, ByVal text As String, ByVal image As Image, Optional ByVal visible As Boolean = True, Optional ByVal enabled As Boolean = True)
        Dim availableWidth As Integer = 40
        Dim availableHeight As Integer = availableWidth

        If Not IsNothing(image) Then
            image = image.Resize(availableWidth - (l.Padding.Left + l.Padding.Right), -1, "", "", "", "", SmoothingMode.AntiAlias, InterpolationMode.HighQualityBicubic, PixelOffsetMode.HighQuality, CompositingMode.SourceCopy, CompositingQuality.Default, "")
        End If

        SetToolStripItem(l, text, image, availableWidth, availableHeight, visible, enabled)
    End Sub

    Private Delegate Sub SetToolbarItemVisabilityDelegate(ByVal l As Patagames.Pdf.Net.Controls.WinForms.ToolBars.PdfToolStrip, ByVal visible As Boolean)
    ''' <summary>
    ''' Marshals through PdfViewer1, which lives on the same UI thread as the tool strips.
    ''' </summary>
    Public Sub SetToolbarItemVisability(ByVal l As Patagames.Pdf.Net.Controls.WinForms.ToolBars.PdfToolStrip, ByVal visible As Boolean)
        On Error Resume Next

        If PdfViewer1.InvokeRequired Then
            PdfViewer1.Invoke(New SetToolbarItemVisabilityDelegate(AddressOf SetToolbarItemVisability), New Object() {l, visible})
        Else
            l.Visible = visible
        End If
    End Sub

    Private Sub ucDocumentPdfViewerPdfium_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.Control AndAlso e.KeyData = Keys.P Then
            Console.WriteLine("")
        End If
    End Sub

    Private Sub PdfViewer1_TextChanged(sender As Object, e As EventArgs) Handles PdfViewer1.TextChanged
        Console.WriteLine("")
    End Sub

    Private Sub PdfViewer1_SelectionChanged(sender As Object, e As EventArgs) Handles PdfViewer1.SelectionChanged
        Console.WriteLine("")
    End Sub

    Private Sub PdfPrintDocument1_EndPrint(sender As Object, e As PrintEventArgs)
        Console.WriteLine("")
    End Sub

    ''' <summary>
    ''' Each click toggles the bookmark pane between shown and hidden.
    ''' </summary>
    Private Sub ToolStripButtonIndex_Click(sender As Object, e As EventArgs) Handles btnIndex.Click
        BookmarksViewer1.Visible = Not BookmarksViewer1.Visible
    End Sub

    ''' <summary>
    ''' Each click toggles the document and license information panel built from ProductItem.
    ''' </summary>
    Private Sub btnInfos_Click(sender As Object, e As EventArgs) Handles btnInfos.Click
        UcDocumentInformations1.Visible = Not UcDocumentInformations1.Visible
    End Sub

    ''' <summary>
    ''' Set to True by AddWatermarkedMemoryStream once a watermarked copy has been saved.
    ''' </summary>
    Private WatermarkAdded As Boolean = False

#End Region

End Class
