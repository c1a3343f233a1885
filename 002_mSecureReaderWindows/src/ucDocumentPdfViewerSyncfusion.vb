' Shows a PDF in a Syncfusion viewer after stamping a licence watermark on every page, and vets
' each print job against a printer blacklist. Setting PdfDocument, or loading the control with one
' already set, calls LoadDocument, which watermarks the bytes into a new stream and hands it to
' the viewer on the UI thread. When printing starts, BeginPrint gathers the printer's name and WMI
' details, matches them against the blacklist for the current switch, and logs the attempt. A
' blocked job is cancelled, the document is cleared and CloseNow is raised for the host.
Imports Syncfusion.Pdf
Imports Syncfusion.Pdf.Parsing
Imports Syncfusion.Pdf.Graphics
Imports Syncfusion.Windows.Forms.PdfViewer
Imports System.Drawing.Printing
Imports System.Management
Imports mSecureReaderDataAccess.Items
Imports Telerik.WinControls
Imports veldeDor.Library

Public Class ucDocumentPdfViewerSyncfusion
    Inherits _BaseControl

    ''' <summary>
    ''' These delegates let SetPdfViewer and SetToolbarItemVisability re-invoke themselves on the
    ''' viewer's UI thread when called from another thread.
    ''' </summary>
    Private Delegate Sub SetPdfViewerDelegate(ByVal l As PdfViewerControl, ByVal enabled As Boolean, ByVal visible As Boolean, ByVal unload As Boolean, ByVal document As System.IO.Stream)
    Private Delegate Sub SetToolbarItemVisabilityDelegate(ByVal l As ToolbarItem, ByVal visible As Boolean)

    ''' <summary>
    ''' Raised only when BeginPrint blocks a print job, after the document has already been cleared.
    ''' </summary>
    Public Event CloseNow()

    Private _IsPrintingDocument As Boolean = False
    Public ReadOnly Property IsPrintingDocument() As Boolean
        Get
            Return _IsPrintingDocument
        End Get
    End Property

    Private Property ControlGuid As String = System.Guid.NewGuid.ToString()

    Private _SwitchName As String = String.Empty
    ''' <summary>
    ''' An empty or "default" value resolves to AppCore.CurrentSwitchName on first read and is
    ''' cached, so later changes to the current switch are not picked up. The setter ignores
    ''' "default" and unchanged values.
    ''' </summary>
    Public Property SwitchName() As String
        Get
            If mSecureReaderDataAccess.AppCore.IsInDesignMode() Then
                Return String.Empty
            End If

            If Len(_SwitchName) = 0 OrElse _SwitchName.Equals("default", StringComparison.OrdinalIgnoreCase) Then _SwitchName = mSecureReaderDataAccess.AppCore.CurrentSwitchName
            Return _SwitchName
        End Get
        Set(value As String)
            If _SwitchName = value Then Exit Property
            If value.Equals("default", StringComparison.OrdinalIgnoreCase) Then Exit Property

            _SwitchName = value
        End Set
    End Property

    Private _ProductItem As LicenseItemProdukt = Nothing
    ''' <summary>
    ''' Supplies the watermark text and the ID written to the print protocol entries.
    ''' </summary>
    Public Property ProductItem() As LicenseItemProdukt
        Get
            Return _ProductItem
        End Get
        Set(value As LicenseItemProdukt)
            _ProductItem = value
        End Set
    End Property

    Private _DocumentName As String = String.Empty
    Public Property DocumentName() As String
        Get
            Return _DocumentName
        End Get
        Set(value As String)
            _DocumentName = value
        End Set
    End Property

    Private _IsReady As Boolean = False
    ''' <summary>
    ''' IsReady and OpenMessage report the outcome of the last LoadDocument call: true with an empty
    ''' message, or false with the exception text.
    ''' </summary>
    Public Property IsReady() As Boolean
        Get
            Return _IsReady
        End Get
        Set(value As Boolean)
            _IsReady = value
        End Set
    End Property

    Private _OpenMessage As String = String.Empty
    Public Property OpenMessage() As String
        Get
            Return _OpenMessage
        End Get
        Set(value As String)
            _OpenMessage = value
        End Set
    End Property

    ''' <summary>
    ''' Only a real change refreshes the toolbar, so setting the same value twice does nothing.
    ''' </summary>
    Private _PrintEnabled As Boolean = False
    Public Property PrintEnabled() As Boolean
        Get
            Return _PrintEnabled
        End Get
        Set(value As Boolean)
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
        Set(value As Boolean)
            If Not (value = _CopyEnabled) Then
                _CopyEnabled = value
                SetToolButtons()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Open and Save are always hidden. Print and text selection follow PrintEnabled and
    ''' CopyEnabled.
    ''' </summary>
    Private Sub SetToolButtons()
        If mSecureReaderDataAccess.AppCore.IsInDesignMode() Then Exit Sub

        SetToolbarItemVisability(PdfViewerControl1.ToolbarSettings.OpenButton, False)
        SetToolbarItemVisability(PdfViewerControl1.ToolbarSettings.SaveButton, False)
        SetToolbarItemVisability(PdfViewerControl1.ToolbarSettings.PrintButton, PrintEnabled)
        SetToolbarItemVisability(PdfViewerControl1.ToolbarSettings.SelectionButton, CopyEnabled)
    End Sub

    Private _PdfMemoryStream As System.IO.Stream = Nothing
    Private _PdfDocument As Byte() = Nothing
    ''' <summary>
    ''' Equals on arrays compares references, so a new array with identical bytes still reloads. A
    ''' Nothing value always reloads, which unloads the viewer.
    ''' </summary>
    Public Property PdfDocument() As Byte()
        Get
            Return _PdfDocument
        End Get
        Set(value As Byte())
            If IsNothing(value) OrElse IsNothing(_PdfDocument) OrElse Not value.Equals(_PdfDocument) Then
                _PdfDocument = value
                LoadDocument()
            End If
        End Set
    End Property

    ''' <summary>
    ''' A document assigned before the control loaded is shown here, once the language handler and
    ''' label texts are in place.
    ''' </summary>
    Private Sub ucDocumentPdfViewerSyncfusion_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If mSecureReaderDataAccess.AppCore.IsInDesignMode() Then Exit Sub

        AddHandler mSecureReaderDataAccess.AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged

        SetLabelTexts()

        If Not IsNothing(_PdfDocument) Then LoadDocument()
    End Sub

    ''' <summary>
    ''' The LanguageChanged handler is on AppCore, so it is removed here to stop it from referencing
    ''' a disposed control.
    ''' </summary>
    Private Sub ucDocumentPdfViewerSyncfusion_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        RemoveHandler mSecureReaderDataAccess.AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged
    End Sub

    Private Sub AppCore_LanguageChanged(ByVal newLanguageId As Short)
        If mSecureReaderDataAccess.AppCore.IsInDesignMode() Then Exit Sub

        SetLabelTextsAsync()
    End Sub

    ''' <summary>
    ''' Label registration runs on a separate named thread, so a language change does not block the
    ''' caller.
    ''' </summary>
    Private Sub SetLabelTextsAsync()
        If mSecureReaderDataAccess.AppCore.IsInDesignMode() Then Exit Sub

        Dim tred As New System.Threading.Thread(Sub() SetLabelTexts()) With {
            .Name = "SetLabelTexts()"
        }
        tred.Start()
    End Sub

    Private Sub SetLabelTexts()
        If mSecureReaderDataAccess.AppCore.IsInDesignMode() Then Exit Sub

        RegisterLabelControlsNotPermanentlyShown()
    End Sub

    ''' <summary>
    ''' Registers the message texts used by BeginPrint on a hidden panel. The keys and German
    ''' defaults match the ones BeginPrint passes to LabelTools.Text.
    ''' </summary>
    Private Sub RegisterLabelControlsNotPermanentlyShown()
        If mSecureReaderDataAccess.AppCore.IsInDesignMode() Then Exit Sub

        Dim pnl As New Panel With {
            .Name = "Messageboxes",
            .Visible = False
        }

        mUITools.Windows.UIs.ControlDelegates.AddControlToControls(Me, pnl, False)

        ControlsHandler.RegisterControlVirtual(pnl, "Error Printing", SwitchName, "mSecureReader.UcdocumentPdfViewer.no Print.try to print to File", "Das Drucken des Dokumentes in eine Datei ist nicht erlaubt!")
        ControlsHandler.RegisterControlVirtual(pnl, "Error Printing", SwitchName, "mSecureReader.UcdocumentPdfViewer.no Print.blacklisted Printer", "Das Drucken des Dokumentes auf '$[Printer.Name]' ist nicht erlaubt!")

        ControlsHandler.RegisterControlVirtual(pnl, "Error Printing Title", SwitchName, "mSecureReader.UcdocumentPdfViewer.no Print.try to print to File.Caption", "Wichtig!")
    End Sub

    ''' <summary>
    ''' Every failure during watermarking or loading ends in the Catch. It leaves IsReady False and
    ''' puts the exception message in OpenMessage instead of throwing.
    ''' </summary>
    Public Sub LoadDocument()
        If mSecureReaderDataAccess.AppCore.IsInDesignMode() Then Exit Sub

        IsReady = False
        OpenMessage = String.Empty
        Try
            ' The previous watermarked stream is closed before it is replaced, because the viewer
            ' gets a fresh stream each time.
            If Not IsNothing(_PdfMemoryStream) Then _PdfMemoryStream.Close()

            ' Nothing or a zero-length array unloads the viewer instead of loading.
            If Not IsNothing(_PdfDocument) AndAlso _PdfDocument.Length > 0 Then
                PdfViewerControl1.RenderingEngine = PdfRenderingEngine.Pdfium

                _PdfMemoryStream = AddWatermarkedMemoryStream(_PdfDocument)
                SetPdfViewer(PdfViewerControl1, True, True, False, _PdfMemoryStream)
            Else
                PdfViewerControl1.Unload()
            End If

            SetToolButtons()

            IsReady = True
            OpenMessage = String.Empty
        Catch ex As Exception
            IsReady = False
            OpenMessage = ex.Message
        End Try
    End Sub

    Private WatermarkAdded As Boolean = False
    ''' <summary>
    ''' Loads the PDF from the given bytes, draws the rotated watermark on each page and saves the
    ''' result into a new MemoryStream. The caller's byte array is left unchanged.
    ''' </summary>
    Private Function AddWatermarkedMemoryStream(ByVal doc As Byte()) As System.IO.MemoryStream
        Dim WaterText As String = String.Empty
        Dim posx As Integer = 0
        Dim posy As Integer = 0
        Dim shiftx As Integer = posy - 50
        Dim shifty As Integer = posx - 100
        Dim WaterColor As Color = Drawing.Color.Gray

        Dim WaterFont As PdfFont = Nothing

        ' Font, color and offsets come from the instance for the current switch. The text comes
        ' from ProductItem after its placeholders are replaced.
        With mSecureReaderDataAccess.Datas.Instances(SwitchName)
            WaterText = ProductItem.LicenseWatermarkInfo
            WaterText = mSecureReaderDataAccess.Tools.ReplacePlaceholders(WaterText, Nothing)

            WaterFont = New PdfTrueTypeFont(.LicenseWatermarkFont)
            WaterColor = .LicenseWatermarkColor
            shiftx = posy + .LicenseWatermarkVOffset
            shifty = posx + .LicenseWatermarkHOffset
            Dim angel As Single = .LicenseWatermarkAngel
        End With

        Dim loadedDoc As New PdfLoadedDocument(doc)

        ' The position is taken from each page's own size. For a 595 x 842 page, shiftx = -(842 -
        ' 20) = -822 and shifty = 595 - 20 = 575. After the -90 degree rotation, this point lies
        ' 20 units in from the right and bottom edges.
        For Each page As PdfLoadedPage In loadedDoc.Pages
            Dim width As Integer = CInt(page.Size.Width)
            posy = CInt(page.Size.Height)
            shiftx = (-1 * (posy - 20))
            shifty = width - 20

            Dim graphics As PdfGraphics = page.Graphics

            ' Save and Restore confine the transparency and rotation to this watermark, so later
            ' drawing on the page is not affected.
            graphics.Save()
            ' The text is drawn at 25 percent opacity, so the page content stays readable
            ' underneath.
            graphics.SetTransparency(0.25F)
            graphics.RotateTransform(-90)
            graphics.DrawString(WaterText, WaterFont, New PdfSolidBrush(New PdfColor(WaterColor)), New PointF(shiftx, shifty))
            graphics.Restore()
        Next

        ' The document is saved into the stream before Close(True) releases the loaded document.
        Dim mStream As New System.IO.MemoryStream()
        loadedDoc.Save(mStream)
        loadedDoc.Close(True)
        WatermarkAdded = True
        Return mStream
    End Function
    ''' <summary>
    ''' Runs before each print job. It decides from printer name, caption, device ID and driver
    ''' whether the job may continue, and logs either a Print or a PrintNotAllowed protocol entry.
    ''' </summary>
    Private Sub PdfViewerControl1_BeginPrint(sender As Object, e As BeginPrintEventArgs) Handles PdfViewerControl1.BeginPrint
        Console.WriteLine("")
        If mSecureReaderDataAccess.AppCore.IsInDesignMode() Then Exit Sub

        Dim prvw As PdfViewerControl = CType(sender, PdfViewerControl)
        Dim pd As PrintDocument = prvw.PrintDocument
        Dim printController As PrintController = pd.PrintController

        Dim txtpld As String = String.Empty
        Dim BlackPrintCheck As Boolean = True
        Dim printerName As String = ""
        ' If the print document or its settings are missing, the printer name stays empty. The
        ' blacklist can then match only through WMI caption, device ID or driver.
        If Not IsNothing(pd) AndAlso Not IsNothing(pd.PrinterSettings) Then
            printerName = If(pd.PrinterSettings.PrinterName, String.Empty)
        End If

        Dim copies As Short = 0
        Dim pageRange As PrintRange = PrintRange.AllPages
        Dim fromPage As Integer = 0
        Dim toPage As Integer = 0
        Try
            ' If this read throws, copies, range and pages keep 0, AllPages, 0 and 0, and
            ' are logged with those values.
            With pd.PrinterSettings
                copies = .Copies
                pageRange = .PrintRange
                toPage = .ToPage
                fromPage = .FromPage
            End With
        Catch ex As Exception

        End Try

        Dim Caption As String = String.Empty
        Dim DeviceID As String = String.Empty
        Dim DriverName As String = String.Empty

        Dim portName As String = String.Empty
        Dim printerInfos As System.Management.PropertyDataCollection = Nothing
        ' WMI lookup failures are swallowed. Caption, DeviceID and DriverName then stay empty and
        ' cannot match any blacklist entry.
        Try
            printerInfos = mWmi.mPrinterAccess.PrinterProperties(printerName)
        Catch ex As Exception
        End Try

        Dim prop As System.Management.PropertyData = Nothing
        If Not IsNothing(printerInfos) Then
            prop = printerInfos("Caption")
            If Not IsNothing(prop) Then Caption = CStr(prop.Value)

            prop = printerInfos("DeviceID")
            If Not IsNothing(prop) Then DeviceID = CStr(prop.Value)

            prop = printerInfos("DriverName")
            If Not IsNothing(prop) Then DriverName = CStr(prop.Value)
        End If

        ' Matching is a case-insensitive substring test, and entries with a blank name are
        ' skipped. A printer-name entry is tested against the printer name, caption and device ID.
        ' A driver entry is tested against the driver name, caption and device ID. For example,
        ' entry "pdf" matches printer "Office PDF Writer".
        If mSecureReaderDataAccess.Datas.Instances(SwitchName).LicenseObjectsPrinterBlackList(False).Values.Any(Function(p) (Len(Trim(p.Printername)) > 0 AndAlso (printerName.ToLower.Contains(p.Printername.ToLower) OrElse Caption.ToLower.Contains(p.Printername.ToLower) OrElse DeviceID.ToLower.Contains(p.Printername.ToLower))) OrElse (Len(Trim(p.Drivername)) > 0 AndAlso (DriverName.ToLower.Contains(p.Drivername.ToLower) OrElse Caption.ToLower.Contains(p.Drivername.ToLower) OrElse DeviceID.ToLower.Contains(p.Drivername.ToLower)))) Then
            BlackPrintCheck = False
            txtpld = mSecureReaderDataAccess.DataClasses.LabelTools.Text("mSecureReader.UcdocumentPdfViewer.no Print.blacklisted Printer", "Das Drucken des Dokumentes auf '$[Printer.Name]' ist nicht erlaubt!", , SwitchName)
            ' CompareMethod.Text makes the placeholder replacement case-insensitive.
            txtpld = Replace(txtpld, "$[Printer.Name]", printerName, , , CompareMethod.Text)

            Try
                ' Logging errors are swallowed so they cannot interfere with blocking the job.
                Call mSecureReaderDataAccess.Datas.Instances(SwitchName).AddProtocolProductAsync(mSecureReaderDataAccess.srStammdaten.clsEnumeratorseProtocolProduct_Type.PrintNotAllowed, ProductItem.ID, "Print Document", "LicenseItemProdukt.OpenDocument()", "Try to Print on a blacklisted Printer", , , , , Me.ProductName, Me.ProductVersion, printerName, copies.ToString, pageRange.ToString, fromPage.ToString, toPage.ToString)
            Catch
            End Try
        End If


        If BlackPrintCheck Then
            ' A permitted job takes DocumentName as its print job name.
            pd.DocumentName = DocumentName
            Try
                Call mSecureReaderDataAccess.Datas.Instances(SwitchName).AddProtocolProductAsync(mSecureReaderDataAccess.srStammdaten.clsEnumeratorseProtocolProduct_Type.Print, ProductItem.ID, "Print Document", "LicenseItemProdukt.OpenDocument()", "printed", , , , , Me.ProductName, Me.ProductVersion, printerName, copies.ToString, pageRange.ToString, fromPage.ToString, toPage.ToString)
            Catch
            End Try
        Else
            RadMessageBox.Show(txtpld,
                               mSecureReaderDataAccess.DataClasses.LabelTools.Text("mSecureReader.UcdocumentPdfViewer.no Print.try to print to File.Caption", "Wichtig!", , SwitchName),
                               Windows.Forms.MessageBoxButtons.OK,
                               Telerik.WinControls.RadMessageIcon.Exclamation)

            ' Cancelling stops the job. Setting PdfDocument to Nothing goes through the setter and
            ' unloads the viewer, and CloseNow then lets the host close the view.
            e.Cancel = True
            PdfDocument = Nothing


            RaiseEvent CloseNow()
        End If
    End Sub

    Private Sub PdfViewerControl1_EndPrint(sender As Object, e As EndPrintEventArgs) Handles PdfViewerControl1.EndPrint
        Console.WriteLine("")
    End Sub

    Private Sub PdfViewerControl1_PrintProgress(sender As Object, e As PrintProgressEventArgs) Handles PdfViewerControl1.PrintProgress
        Console.WriteLine("")
    End Sub

    ''' <summary>
    ''' On Error Resume Next swallows any error here. A failed Load therefore does not reach
    ''' LoadDocument's Catch, and IsReady still becomes True.
    ''' </summary>
    Public Sub SetPdfViewer(l As PdfViewerControl, Optional enabled As Boolean = True, Optional visible As Boolean = True, Optional unload As Boolean = False, Optional document As System.IO.Stream = Nothing)
        On Error Resume Next
        If l.InvokeRequired Then
            l.Invoke(New SetPdfViewerDelegate(AddressOf SetPdfViewer), l, enabled, visible, unload, document)
        Else
            l.Enabled = enabled
            l.Visible = visible

            If unload Then
                l.Unload()
            Else
                If Not IsNothing(document) Then l.Load(document)
            End If
        End If
    End Sub

    ''' <summary>
    ''' InvokeRequired is always checked on PdfViewerControl1, since toolbar items belong to that
    ''' viewer.
    ''' </summary>
    Public Sub SetToolbarItemVisability(l As ToolbarItem, visible As Boolean)
        On Error Resume Next
        If PdfViewerControl1.InvokeRequired Then
            PdfViewerControl1.Invoke(New SetToolbarItemVisabilityDelegate(AddressOf SetToolbarItemVisability), l, visible)
        Else
            l.IsVisible = visible
        End If
    End Sub

    ''' <summary>
    ''' Ctrl+P prints through PdfViewerControl1, whose BeginPrint event this control handles.
    ''' </summary>
    Private Sub ucDocumentPdfViewerSyncfusion_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.Control AndAlso e.KeyCode = Keys.P Then
            PdfViewerControl1.Print(True)
        End If
    End Sub

End Class
