Option Compare Text

Imports System.IO
Imports mSecureReaderDataAccess
Imports mSecureReaderDataAccess.DataClasses
Imports mSecureReaderDataAccess.Items
Imports veldeDor.Library.mUITools.Windows.UIs

''' <summary>
''' Shown by UcDocument in place of the viewer when the document file is missing and cannot be
''' downloaded: try again, fetch it with the internet browser, or import a .v2.srd file.
''' </summary>
Partial Public Class UcDocumentAddOffline

    ''' <summary>
    ''' Raised after the chosen file was imported for DataSource.
    ''' </summary>
    Public Event DocumentAdded()
    ''' <summary>
    ''' Raised when the user asks to try the download again.
    ''' </summary>
    Public Event TryAgainNeeded()

    ''' <summary>
    ''' Empty means the current switch; the getter fills it in on the first read and keeps it.
    ''' </summary>
    Private _SwitchName As String = String.Empty
    Public Property SwitchName() As String
        Get
            If AppCore.IsInDesignMode Then Return String.Empty
            ' Empty or "default" resolves to the current switch, and the result is cached.
            If Len(_SwitchName) = 0 OrElse _SwitchName.Equals("default", StringComparison.OrdinalIgnoreCase) Then
                _SwitchName = AppCore.CurrentSwitchName
            End If
            Return _SwitchName
        End Get
        Set(value As String)
            If AppCore.IsInDesignMode Then Exit Property
            ' "default" leaves the value as it is, and under Option Compare Text the equality
            ' check ignores case.
            If _SwitchName = value OrElse value.Equals("default", StringComparison.OrdinalIgnoreCase) Then Exit Property
            _SwitchName = value
        End Set
    End Property

    ''' <summary>
    ''' The product whose document file is missing.
    ''' </summary>
    Public Property DataSource As LicenseItemProdukt = Nothing

    Private Sub UcDocumentAddOffline_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If AppCore.IsInDesignMode Then Exit Sub
        AddHandler AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged
        SetLabelTexts()
    End Sub

    Private Sub UcDocumentAddOffline_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        ' Removes the handler added in Load, so language changes no longer reach a disposed
        ' control.
        RemoveHandler AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged
    End Sub

    Private Sub AppCore_LanguageChanged(newLanguageId As Short)
        If AppCore.IsInDesignMode Then Exit Sub
        ' Each language change reapplies the label texts on a new thread.
        Dim th As New Threading.Thread(Sub() SetLabelTexts()) With {.Name = "SetLabelTexts()"}
        th.Start()
    End Sub

    Private Sub SetLabelTexts()
        If AppCore.IsInDesignMode Then Exit Sub
        ' Texts that are shown only at times are registered first, so the labels editor knows
        ' their keys even while they are not on screen.
        RegisterLabelControlsNotPermanentlyShown()
        ' Each control passes its current text as the default. After the first run that is the
        ' text shown then, not the designer text.
        ExtendersUi.SetLabelControl(lblTitle, "mSecureReader.UcDocumentAddOffline.lblTitle.Text", lblTitle.Text, SwitchName:=SwitchName)
        ExtendersUi.SetLabelControl(lblTryAgain, "mSecureReader.UcDocumentAddOffline.lblTryAgain.Text", lblTryAgain.Text, SwitchName:=SwitchName)
        ExtendersUi.SetButtonControl(bTryAgain, "mSecureReader.UcDocumentAddOffline.bTryAgain.Text", bTryAgain.Text, SwitchName:=SwitchName)
        ExtendersUi.SetLabelControl(lblBrowser, "mSecureReader.UcDocumentAddOffline.lblBrowser.Text", lblBrowser.Text, SwitchName:=SwitchName)
        ExtendersUi.SetButtonControl(bBrowser, "mSecureReader.UcDocumentAddOffline.bBrowser.Text", bBrowser.Text, SwitchName:=SwitchName)
        ExtendersUi.SetLabelControl(lblImport, "mSecureReader.UcDocumentAddOffline.lblImport.Text", lblImport.Text, SwitchName:=SwitchName)
    End Sub

    Private Sub RegisterLabelControlsNotPermanentlyShown()
        ' The $[ERROR] placeholder in this default text is filled in after a failed import.
        ControlsHandler.RegisterControl(lblInfo, "mSecureReader.UcDocumentAddOffline.Import.fail", SwitchName, "Das Dokument konnte nicht eingelesen werden." & vbNewLine & "$[ERROR]")
        ' The dialog title is registered as a virtual control named "dlgOpenSrd", under the same
        ' key that bBrowseSrd_Click uses for the file dialog's Title.
        ControlsHandler.RegisterControlVirtual(Me, "dlgOpenSrd", SwitchName, "mSecureReader.UcImportDocuments.Select Srd.Title", "Lokal gespeichertes Dokument suchen und verwenden...")
    End Sub

    Private Sub bTryAgain_Click(sender As Object, e As EventArgs) Handles bTryAgain.Click
        If AppCore.IsInDesignMode Then Exit Sub
        ' Clears a message from a failed import before TryAgainNeeded reaches its handler.
        lblInfo.Text = String.Empty
        RaiseEvent TryAgainNeeded()
    End Sub

    ''' <summary>
    ''' Opens the shop in the internet browser, where the document file can be downloaded.
    ''' </summary>
    Private Sub bBrowser_Click(sender As Object, e As EventArgs) Handles bBrowser.Click
        If AppCore.IsInDesignMode Then Exit Sub
        Datas.Instances(SwitchName).ExecuteAction(sender, "StartShop")
    End Sub

    Private Sub bBrowseSrd_Click(sender As Object, e As EventArgs) Handles bBrowseSrd.Click
        ' Without DataSource there is no product ID to check the file against, so the button does
        ' nothing.
        If AppCore.IsInDesignMode OrElse IsNothing(DataSource) Then Exit Sub
        ' Only one existing file matching *.v2.srd can be chosen.
        Dim browser As New OpenFileDialog With {
            .AddExtension = True,
            .CheckFileExists = True,
            .CheckPathExists = True,
            .DefaultExt = ".v2.srd",
            .Filter = "SecureReader-Dokument|*.v2.srd",
            .Multiselect = False,
            .Title = LabelTools.Text("mSecureReader.UcImportDocuments.Select Srd.Title", "Lokal gespeichertes Dokument suchen und verwenden...", 0, SwitchName)
        }
        ' Cancel or an empty name leaves the shown path as it was.
        If browser.ShowDialog() <> DialogResult.OK OrElse Len(browser.FileName) = 0 Then Exit Sub
        ' The chosen path stays in the text box whether the import succeeds or fails.
        tOfflineSrd.Text = browser.FileName

        ' The product id makes ImportSrd refuse a file that belongs to another product.
        Dim err As String = String.Empty
        With Datas.Instances(SwitchName)
            If .ImportSrd(New FileInfo(browser.FileName), True, .PathDocumentsCentralConfigured, DataSource.ID, err, Nothing) Then
                lblInfo.Text = String.Empty
                ' The old message is cleared here; the DocumentAdded handler takes over from this
                ' point.
                RaiseEvent DocumentAdded()
            Else
                Dim lstReplace As New List(Of KeyValuePair(Of String, String)) From {
                    New KeyValuePair(Of String, String)("$[ERROR]", err)
                }
                ' Example: if err holds "file not found", the default text shows "Das Dokument
                ' konnte nicht eingelesen werden." and "file not found" on the next line, in dark
                ' red. A stored label text for the key replaces that default.
                ExtendersUi.SetLabelControl(lblInfo, "mSecureReader.UcDocumentAddOffline.Import.fail", "Das Dokument konnte nicht eingelesen werden." & vbNewLine & "$[ERROR]", -1, SwitchName, True, True, lstReplace, Color.DarkRed, Nothing)
            End If
        End With
    End Sub

End Class
