' Shows a PDF held as a byte array in a Telerik PDF viewer and controls how it may be printed. On
' Load the control hooks the language-change event and the navigator's print events, then either
' shows the stored bytes through LoadDocument or sets up an empty viewer. BeginPrint cancels any
' job sent to a file or to a printer that matches the blacklist of the current Datas instance,
' logging each attempt, and PrintPage stamps a watermark built from ProductItem and that
' instance's font, color, offsets and angle. ProductItem and SwitchName must therefore be set
' before any print starts, and Option Compare Text makes the = and <> string comparisons in this
' file case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports veldeDor.Library.mUITools.Windows.UIs
Imports veldeDor.Library.mWmi
Imports UITelerik = veldeDor.Library.mUITools.Windows.UIs.Telerik
Imports Telerik.WinControls
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.Dialogs
Imports System.IO
Imports System.Management
Imports Telerik.Windows.Documents.Fixed
Imports Telerik.Windows.Documents.Fixed.FormatProviders.Pdf

Imports mSecureReaderDataAccess
Imports mSecureReaderDataAccess.Items
Imports mSecureReaderDataAccess.srStammdaten
Imports Telerik.Windows.Documents.Fixed.Model.Fonts.Standard
Imports Newtonsoft.Json.Linq


Partial Public Class UcDocumentPdfViewer
    Inherits _BaseControl

    Public ReadOnly Property IsPrintingDocument As Boolean = False

#Region "Products Properties"

    Private Property ControlGuid As String = Guid.NewGuid.ToString

    Private _SwitchName As String = String.Empty
    ''' <summary>
    ''' Selects which Datas instance supplies the watermark, the blacklist and the protocol log. The
    ''' getter turns an empty or "default" value into AppCore.CurrentSwitchName and caches it, so a
    ''' later change of the current switch is not seen once a name has been resolved. The setter
    ''' ignores "default", so the field only ever holds an empty string or an explicit name.
    ''' </summary>
    Public Property SwitchName As String
        Get
            ' In the designer no switch is resolved, so AppCore state is not read at design time.
            If AppCore.IsInDesignMode Then
                Return String.Empty
            Else
                If Len(_SwitchName) = 0 OrElse _SwitchName.Equals("default", StringComparison.OrdinalIgnoreCase) Then
                    _SwitchName = AppCore.CurrentSwitchName
                End If

                Return _SwitchName
            End If
        End Get
        Set(value As String)
            If _SwitchName <> value AndAlso Not value.Equals("default", StringComparison.OrdinalIgnoreCase) Then
                _SwitchName = value
            End If
        End Set
    End Property

    Public Property ProductItem As LicenseItemProdukt = Nothing
    Public Property DocumentName As String = String.Empty
    ''' <summary>
    ''' IsReady and OpenMessage report the result of the last LoadDocument call: True with an empty
    ''' message on success, or False with the exception text on failure.
    ''' </summary>
    Public Property IsReady As Boolean = False
    Public Property OpenMessage As String = String.Empty
#End Region

#Region "Toolbar"
    Private _PrintEnabled As Boolean = False
    ''' <summary>
    ''' The toolbar is rebuilt only when the value actually changes, so setting the same value again
    ''' has no effect on the navigator.
    ''' </summary>
    Public Property PrintEnabled() As Boolean
        Get
            Return _PrintEnabled
        End Get
        Set(ByVal value As Boolean)
            If Not value = _PrintEnabled Then
                _PrintEnabled = value
                SetToolButtons()
            End If
        End Set
    End Property

    Private _CopyEnabled As Boolean = False
    Public Property CopyEnabled() As Boolean
        Get
            Return _CopyEnabled
        End Get
        Set(ByVal value As Boolean)
            If Not value = _CopyEnabled Then
                _CopyEnabled = value
                SetToolButtons()
            End If
        End Set
    End Property

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Copy and full-screen are always collapsed here. Only the edit and print buttons follow
    ''' CopyEnabled and PrintEnabled, so with both flags False the navigator shows neither.
    ''' </summary>
    Private Sub SetToolButtons()
        If AppCore.IsInDesignMode Then Exit Sub
        Dim copyVisibility As ElementVisibility = ElementVisibility.Collapsed
        Dim fullScreenVisibility As ElementVisibility = ElementVisibility.Collapsed

        Dim myEdit As ElementVisibility = ElementVisibility.Collapsed
        Dim myprint As ElementVisibility = ElementVisibility.Collapsed

        If CopyEnabled Then
            myEdit = ElementVisibility.Visible
        End If
        If PrintEnabled Then
            myprint = ElementVisibility.Visible
        End If

        UITelerik.ControlDelegates.SetPdfViewerNavigator(RadPdfViewerNavigator, True, True, copyVisibility, myEdit, myprint, fullScreenVisibility)

    End Sub
#End Region

    ''' <summary>
    ''' The setter stores any new reference, and storing the same array again changes nothing.
    ''' Setting the bytes does not refresh the view: the new document only appears after
    ''' LoadDocument runs, which the Load handler does by itself if the bytes are set before the
    ''' control loads.
    ''' </summary>
    Public Property PdfDocument As Byte()
        Get
            Return _PdfDocument
        End Get
        Set(value As Byte())
            If IsNothing(value) OrElse IsNothing(_PdfDocument) OrElse Not value Is _PdfDocument Then
                _PdfDocument = value
            End If
        End Set
    End Property
    ''' <summary>
    ''' The stream is owned by the control. LoadDocument closes the old stream and replaces it each
    ''' time, so only one stream stays open per control.
    ''' </summary>
    Private _PdfMemoryStream As Stream = Nothing
    Private _PdfDocument As Byte() = Nothing

    Private Sub UcDocumentPdfViewer_Load(sender As Object, e As EventArgs) Handles Me.Load
        If AppCore.IsInDesignMode Then Exit Sub
        AddHandler AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged

        SetLabelTexts()

        RadPdfViewer.ReadingMode = ReadingMode.OnePage

        ' Without these handlers, printing from the navigator would skip the blacklist check, the
        ' watermark and the protocol entries.
        AddHandler RadPdfViewerNavigator.PrintDocument.PrintPage, AddressOf PrintPage
        AddHandler RadPdfViewerNavigator.PrintDocument.BeginPrint, AddressOf BeginPrint
        AddHandler RadPdfViewerNavigator.PrintDocument.QueryPageSettings, AddressOf QueryPageSettings
        AddHandler RadPdfViewerNavigator.PrintDocument.EndPrint, AddressOf EndPrint

        ' Bytes assigned before Load are shown at once. Otherwise the panel, viewer and navigator
        ' are set up empty, and a later LoadDocument call fills them.
        If Not IsNothing(_PdfDocument) Then
            LoadDocument()
        Else
            UITelerik.ControlDelegates.SetPanel(panelPdf,
                                      True, True, UITelerik.ControlDelegates.MyDockStyle.Fill, False, Nothing)

            UITelerik.ControlDelegates.SetPdfViewer(RadPdfViewer,
                                          True, True, False, Nothing)

            UITelerik.ControlDelegates.SetPdfViewerNavigator(RadPdfViewerNavigator,
                                                            True, True, ElementVisibility.Hidden,
                                                            ElementVisibility.Visible,
                                                            ElementVisibility.Visible,
                                                            ElementVisibility.Visible)

        End If

    End Sub

    Private Sub UcDocumentPdfViewer_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        ' Unhooks the language handler when the control is disposed, so the AppCore event no
        ' longer refers to this control after disposal.
        RemoveHandler AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged
    End Sub

#Region "Language Changed"
    Private Sub AppCore_LanguageChanged(newLanguageId As Short)

        If AppCore.IsInDesignMode Then Exit Sub

        Me.SetLabelTextsAsync()
    End Sub

    ''' <summary>
    ''' The label registration runs on a new, named thread so the language change does not wait for
    ''' it. Each call reaches RegisterLabelControlsNotPermanentlyShown, which adds another hidden
    ''' panel every time.
    ''' </summary>
    Private Sub SetLabelTextsAsync()
        If AppCore.IsInDesignMode Then Exit Sub

        Dim myThread As New System.Threading.Thread(Sub()
                                                        SetLabelTexts()
                                                    End Sub)
        myThread.Name = "SetLabelTexts()"
        myThread.Start()
    End Sub

    Private Sub SetLabelTexts()
        If AppCore.IsInDesignMode Then Exit Sub

        Me.RegisterLabelControlsNotPermanentlyShown()

    End Sub

    ''' <summary>
    ''' Registers the texts that BeginPrint shows, under a hidden panel, so ControlsHandler knows
    ''' them for the current switch. The keys and German defaults must match the ones passed to
    ''' LabelTools.Text in BeginPrint, or the translated and shown texts will not line up.
    ''' </summary>
    Private Sub RegisterLabelControlsNotPermanentlyShown()
        If AppCore.IsInDesignMode Then Exit Sub

        Dim myPanel As New Panel
        myPanel.Name = "Messageboxes"
        myPanel.Visible = False
        ControlDelegates.AddControlToControls(Me, myPanel, False)

        ControlsHandler.RegisterControlVirtual(myPanel, "Error Printing", SwitchName, "mSecureReader.UcdocumentPdfViewer.no Print.try to print to File",
                                               "Das Drucken des Dokumentes in eine Datei ist nicht erlaubt!")

        ControlsHandler.RegisterControlVirtual(myPanel, "Error Printing", SwitchName, "mSecureReader.UcdocumentPdfViewer.no Print.blacklisted Printer",
                                               "Das Drucken des Dokumentes auf '$[Printer.Name]' ist nicht erlaubt!")

        ControlsHandler.RegisterControlVirtual(myPanel, "Error Printing Title", SwitchName, "mSecureReader.UcdocumentPdfViewer.no Print.try to print to File.Caption",
                                               "Wichtig!")

    End Sub
#End Region

#Region "Load Document and ShowWhileLoading"

    ''' <summary>
    ''' Exceptions are not thrown to the caller; they are recorded in IsReady and OpenMessage, so
    ''' callers must check those after this call.
    ''' </summary>
    Public Sub LoadDocument()
        If AppCore.IsInDesignMode Then Exit Sub
        Me.IsReady = False
        Me.OpenMessage = String.Empty

        Try

            If Not IsNothing(_PdfMemoryStream) Then
                _PdfMemoryStream.Close()
            End If
            If Not IsNothing(_PdfDocument) AndAlso _PdfDocument.Length > 0 Then
                ' MemoryStream wraps the byte array directly and does not copy it, so _PdfDocument
                ' must not be changed while the viewer still reads from this stream.
                _PdfMemoryStream = New MemoryStream(_PdfDocument)

                UITelerik.ControlDelegates.SetPdfViewer(RadPdfViewer,
                                          True, True, False, _PdfMemoryStream)

            Else
                ' A Nothing or zero-length array still resets the viewer, passing True and no
                ' stream instead of trying to parse empty data.
                UITelerik.ControlDelegates.SetPdfViewer(RadPdfViewer,
                                          True, True, True, Nothing)
            End If

            ' The toolbar is re-applied after each load so the copy and print buttons match the
            ' current flags for the new document.
            Me.SetToolButtons()

            Me.IsReady = True
            Me.OpenMessage = String.Empty

        Catch ex As System.Exception
            Me.IsReady = False
            Me.OpenMessage = ex.Message
        End Try

    End Sub

#End Region


#Region "Print Document"
    Private Sub EndPrint(sender As Object, e As Printing.PrintEventArgs)

    End Sub

    ' Event handler for PrintPage event.
    Private Sub PrintPage(sender As Object, e As Printing.PrintPageEventArgs)
        ' The starting values for angle, offsets and color are all replaced inside the With block
        ' below, so the instance settings always decide the watermark. Note that vMargin holds the
        ' paper width and hMargin the paper height.
        If AppCore.IsInDesignMode Then Exit Sub

        Dim PrintDocument As RadPrintDocument = sender

        Dim watermarkString As String = String.Empty
        Dim angle As Integer = 270

        Dim vMargin As Integer = PrintDocument.PaperSize.Width
        Dim hMargin As Integer = PrintDocument.PaperSize.Height
        Dim myVmargin As Integer = hMargin - 50
        Dim myHmargin As Integer = vMargin - 100
        Dim mycolor As Color = Color.Gray
        Dim myfont As Drawing.Font = Nothing
        ' ProductItem must be set, and SwitchName must name an existing Datas instance, before any
        ' page prints.
        With Datas.Instances(SwitchName)

            watermarkString = Me.ProductItem.LicenseWatermarkInfo
            ' Placeholders in the license watermark text are expanded with no extra context
            ' object.
            watermarkString = Tools.ReplacePlaceholders(watermarkString, Nothing)

            myfont = .LicenseWatermarkFont
            mycolor = .LicenseWatermarkColor

            ' The offsets are added to the paper size, which is measured in hundredths of an inch.
            ' For example, with A4 (827 x 1169) and a VOffset of -100, TextVOffset becomes 1069,
            ' and with an HOffset of -50, TextHOffset becomes 777.
            myVmargin = hMargin + .LicenseWatermarkVOffset
            myHmargin = vMargin + .LicenseWatermarkHOffset
            angle = .LicenseWatermarkAngel
        End With

        ' The watermark is assigned on every PrintPage call. AllPages and DrawInFront make it
        ' appear on every page, drawn above the page content.
        With PrintDocument.Watermark
            .AllPages = True
            .DrawInFront = True
            .Font = myfont
            .ForeColor = mycolor
            .Text = watermarkString
            .TextAngle = angle
            .TextVOffset = myVmargin
            .TextHOffset = myHmargin
        End With
    End Sub

    Private Sub BeginPrint(sender As Object, e As Printing.PrintEventArgs)
        If AppCore.IsInDesignMode Then Exit Sub

        Dim PrintDocument As RadPrintDocument = sender

        Dim strMessage As String = String.Empty
        Dim NoCancel = True

        Dim myPrinterName As String = PrintDocument.PrinterSettings.PrinterName

        Dim strToFile As String = String.Empty
        Dim numCopies As Short = 0
        Dim prPrintRange As System.Drawing.Printing.PrintRange = System.Drawing.Printing.PrintRange.AllPages
        Dim prFrompage As Integer = 0
        Dim prToPage As Integer = 0

        'Try to Read the Printser Settings
        Try

            ' Copies, range and page limits are read only for the protocol entries. If reading
            ' fails, the log falls back to 0 copies and AllPages.
            With CType(sender, RadPrintDocument).PrinterSettings
                numCopies = .Copies
                prPrintRange = .PrintRange
                prToPage = .ToPage
                prFrompage = .FromPage
            End With

        Catch ex As Exception

        End Try

        'First Step Check Print to File
        If PrintDocument.PrinterSettings.PrintToFile OrElse Len(strToFile) > 0 Then

            ' A print-to-file request is always denied. The attempt is logged as TryToPrint first,
            ' and logging errors are swallowed so they never change the cancel decision.
            Try
                Datas.Instances(SwitchName).AddProtocolProductAsync(clsEnumeratorseProtocolProduct_Type.TryToPrint, Me.ProductItem.ID, "Print Document",
                                                     "LicenseItemProdukt.OpenDocument()", "Try to Print into a File", "", "", "", "",
                                                     Me.ProductName, Me.ProductVersion,
                                                     myPrinterName, numCopies.ToString, prPrintRange.ToString, prFrompage.ToString, prToPage.ToString,
                                                     0, "", Date.MinValue, True)

            Catch ex As Exception

            End Try

            NoCancel = False

            strMessage = mSecureReaderDataAccess.DataClasses.LabelTools.Text("mSecureReader.UcdocumentPdfViewer.no Print.try to print to File",
                                                                             "Das Drucken des Dokumentes in eine Datei ist nicht erlaubt!", 0, Me.SwitchName
                                                                             )

        Else
            ' For a real printer, the WMI properties Caption, DeviceID and DriverName are read. If
            ' the lookup fails or a property is missing, that string stays empty and only the
            ' printer name can still match.
            Dim myCaption As String = String.Empty
            Dim myDeviceID As String = String.Empty
            Dim myDrivername As String = String.Empty
            Dim myPort As String = String.Empty
            Dim mydic As PropertyDataCollection = Nothing
            Try
                'Hole alle Optionen vom Drucker 
                mydic = mPrinterAccess.PrinterProperties(myPrinterName)

            Catch ex As Exception

            End Try

            Dim myProperty As PropertyData = Nothing
            If Not IsNothing(mydic) Then

                'Alle optionen einzeln abholen 
                myProperty = mydic.Item("Caption")
                If Not IsNothing(myProperty) Then myCaption = myProperty.Value

                myProperty = mydic.Item("DeviceID")
                If Not IsNothing(myProperty) Then myDeviceID = myProperty.Value

                myProperty = mydic.Item("DriverName")
                If Not IsNothing(myProperty) Then myDrivername = myProperty.Value

            End If

            ' An entry matches when its non-blank Printername appears, ignoring case, inside the
            ' printer name, caption or device ID, or when its non-blank Drivername appears inside
            ' the driver name, caption or device ID. For example, an entry with Printername "pdf"
            ' blocks "Microsoft Print to PDF". Entries whose names are blank on one side are
            ' skipped for that side.
            If Datas.Instances(SwitchName).LicenseObjectsPrinterBlackList(False).Values.Any(Function(p) (Len(Trim(p.Printername)) > 0 AndAlso
                                                      (myPrinterName.ToLower.Contains(p.Printername.ToLower) OrElse myCaption.ToLower.Contains(p.Printername.ToLower) OrElse myDeviceID.ToLower.Contains(p.Printername.ToLower))) OrElse
                                                      (Len(Trim(p.Drivername)) > 0 AndAlso
                                                      (myDrivername.ToLower.Contains(p.Drivername.ToLower) OrElse myCaption.ToLower.Contains(p.Drivername.ToLower) OrElse myDeviceID.ToLower.Contains(p.Drivername.ToLower)))) Then

                NoCancel = False
                strMessage = mSecureReaderDataAccess.DataClasses.LabelTools.Text("mSecureReader.UcdocumentPdfViewer.no Print.blacklisted Printer",
                                                                                 "Das Drucken des Dokumentes auf '$[Printer.Name]' ist nicht erlaubt!", 0, Me.SwitchName
                                                                                 )
                ' Puts the actual printer name into the message text's $[Printer.Name]
                ' placeholder.
                strMessage = Replace(strMessage, "$[Printer.Name]", myPrinterName)

                Try
                    Datas.Instances(SwitchName).AddProtocolProductAsync(clsEnumeratorseProtocolProduct_Type.TryToPrint, Me.ProductItem.ID, "Print Document",
                                                     "LicenseItemProdukt.OpenDocument()", "Try to Print on a blacklisted Printer", "", "", "", "",
                                                     Me.ProductName, Me.ProductVersion,
                                                     myPrinterName, numCopies.ToString, prPrintRange.ToString, prFrompage.ToString, prToPage.ToString,
                                                     0, "", Date.MinValue, True)

                Catch ex As Exception

                End Try

            End If

        End If

        ' Allowed jobs get DocumentName as their spooler title and are logged as DocumentPrinted.
        ' This happens when the job begins, before any page has printed.
        If NoCancel Then
            PrintDocument.DocumentName = Me.DocumentName

            Try
                Datas.Instances(SwitchName).AddProtocolProductAsync(clsEnumeratorseProtocolProduct_Type.DocumentPrinted, Me.ProductItem.ID, "Print Document",
                                             "LicenseItemProdukt.OpenDocument()", "printed", "", "", "", "",
                                             Me.ProductName, Me.ProductVersion,
                                             myPrinterName, numCopies.ToString, prPrintRange.ToString, prFrompage.ToString, prToPage.ToString,
                                             0, "", Date.MinValue, True)
            Catch ex As Exception

            End Try

        Else
            ' Denied jobs show the localized warning and then set e.Cancel, which stops the job
            ' before any PrintPage call.
            RadMessageBox.Show(strMessage,
                                                     mSecureReaderDataAccess.DataClasses.LabelTools.Text("mSecureReader.UcdocumentPdfViewer.no Print.try to print to File.Caption",
                                                                                                         "Wichtig!", 0, SwitchName),
                                                     MessageBoxButtons.OK, Telerik.WinControls.RadMessageIcon.Exclamation)
            e.Cancel = True
        End If

    End Sub

    Private Sub QueryPageSettings(sender As Object, e As Printing.QueryPageSettingsEventArgs)
        If AppCore.IsInDesignMode Then Exit Sub

    End Sub

#End Region
    ''' <summary>
    ''' When the viewer finishes loading a document, its link annotations are listed in
    ''' gvAnnotations. ToList materializes the lazy iterator before it is handed to the grid.
    ''' </summary>
    Private Sub RadPdfViewer_DocumentLoaded(sender As Object, e As EventArgs) Handles RadPdfViewer.DocumentLoaded
        If AppCore.IsInDesignMode Then Exit Sub
        Dim links = Me.GetAllLinks(CType(sender, RadPdfViewerElement).Document)

        Dim bookmarks = Me.GetAllBookmarks(CType(sender, RadPdfViewerElement).Document)

        UITelerik.ControlDelegates.SetGridView(gvAnnotations, False, False, links.ToList, Nothing, True, 0)

    End Sub


#Region "Bookmarks and Link.. not the best way to visualize them"
    ''' <summary>
    ''' Yields, lazily, only the annotations that are links; in design mode it yields nothing.
    ''' </summary>
    Private Iterator Function GetAllLinks(document As Telerik.Windows.Documents.Fixed.Model.RadFixedDocument) _
        As IEnumerable(Of Telerik.Windows.Documents.Fixed.Model.Annotations.Link)
        If AppCore.IsInDesignMode Then Exit Function
        For Each annotation As Telerik.Windows.Documents.Fixed.Model.Annotations.Annotation In document.Annotations
            Dim link = TryCast(annotation, Telerik.Windows.Documents.Fixed.Model.Annotations.Link)
            If link IsNot Nothing Then
                Yield link
            End If
        Next
    End Function

    ''' <summary>
    ''' Yields the target of each link that has one; links without a destination are skipped.
    ''' </summary>
    Private Iterator Function GetAllBookmarks(document As Telerik.Windows.Documents.Fixed.Model.RadFixedDocument) As _
                                        IEnumerable(Of Telerik.Windows.Documents.Fixed.Model.Navigation.Destination)
        If AppCore.IsInDesignMode Then Exit Function
        For Each annotation As Telerik.Windows.Documents.Fixed.Model.Annotations.Annotation In document.Annotations
            Dim link = TryCast(annotation, Telerik.Windows.Documents.Fixed.Model.Annotations.Link)
            If link IsNot Nothing AndAlso link.Destination IsNot Nothing Then
                Yield link.Destination
            End If
        Next
    End Function
#End Region

End Class
