' A user control that lets the user pick a local .v2.srd file and imports it into the data
' instance selected by SwitchName. On load it subscribes to language changes, registers texts that
' are shown only at times, and localizes its labels; later language changes redo the labelling on
' a worker thread. Browsing fills the path box and imports on the UI thread, while ImporSrdtAsync
' runs the same import on a new thread. The import shows a wait cursor and sets the browse button
' around the work, raises Imported on success, and reports the outcome in lblInfo in green or red.
Option Compare Text
Imports mSecureReaderDataAccess

Public Class UcImportDocuments
  Inherits _BaseControl

  Public Sub New()
    InitializeComponent()
  End Sub

  Public Event Imported()
  ''' <summary>
  ''' The getter resolves an empty or "default" value lazily to AppCore.CurrentSwitchName and caches
  ''' it, so a stored "" becomes the current switch name on first read; design mode always yields an
  ''' empty string.
  ''' </summary>
  Public Property SwitchName As String
    Get
      If AppCore.IsInDesignMode Then
        Return String.Empty
      Else
        If Len(_SwitchName) = 0 OrElse _SwitchName.Equals("default", StringComparison.OrdinalIgnoreCase) Then
          _SwitchName = AppCore.CurrentSwitchName
        End If
        Return _SwitchName
      End If
    End Get
    Set(ByVal value As String)
      If AppCore.IsInDesignMode Then
        Return
      End If
      ' Under Option Compare Text the = comparison ignores case, so "ABC" replacing "abc" is not
      ' stored; "default" in any case is ignored and keeps the previous value.
      If Not _SwitchName = value AndAlso Not value.Equals("default", StringComparison.OrdinalIgnoreCase) Then
        _SwitchName = value
      End If
    End Set
  End Property
  ''' <summary>
  ''' An empty value means the switch name is resolved again on the next read.
  ''' </summary>
  Private _SwitchName As String = String.Empty
  Private Sub UcImportDocuments_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    If AppCore.IsInDesignMode Then
      Return
    End If
    Init()
  End Sub
  Private Sub UcImportDocuments_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
    ' Pairs with the AddHandler in Init so the LanguageChanged event stops calling into this
    ' disposed control.
    RemoveHandler AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged
  End Sub
  Private Sub Init()
    If AppCore.IsInDesignMode Then
      Return
    End If
    AddHandler AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged
    SetLabelTexts()
    HandlePanelsAsync()
  End Sub
  Private Sub AppCore_LanguageChanged(newLanguageId As Short)
    If AppCore.IsInDesignMode Then
      Return
    End If
    ' The relabelling runs on a separate named thread, so SetLabelTexts executes off the UI thread
    ' here.
    SetLabelTextsAsync()
  End Sub
  Private Sub SetLabelTextsAsync()
    If AppCore.IsInDesignMode Then
      Return
    End If
    Dim thread As New System.Threading.Thread(
          Sub()
            SetLabelTexts()
          End Sub)
    thread.Name = "SetLabelTexts()"
    thread.Start()
  End Sub
  Private Sub SetLabelTexts()
    If AppCore.IsInDesignMode Then
      Return
    End If
    ' Registration runs before every labelling, so the success/failure texts and the dialog title
    ' exist under the current switch before IportSrd or the browse dialog read them.
    RegisterLabelControlsNotPermanentlyShown()
    ' Each key is built from class and control name; the current text is the fallback, and the
    ' current Visible and Enabled states are passed so labelling does not change them.
    ExtendersUi.SetLabelControl(lblTitle, $"mSecureReader.{NameOf(UcImportDocuments)}.{NameOf(lblTitle)}.Text", lblTitle.Text, -1, SwitchName, lblTitle.Visible, lblTitle.Enabled, Nothing, Nothing, Nothing)
    ExtendersUi.SetLabelControl(lblHelp, $"mSecureReader.{NameOf(UcImportDocuments)}.{NameOf(lblHelp)}.Text", lblHelp.Text, -1, SwitchName, lblHelp.Visible, lblHelp.Enabled, Nothing, Nothing, Nothing)
    ExtendersUi.SetLabelControl(lblHelpUrl, $"mSecureReader.{NameOf(UcImportDocuments)}.{NameOf(lblHelpUrl)}.Text", lblHelpUrl.Text, -1, SwitchName, lblHelpUrl.Visible, lblHelpUrl.Enabled, Nothing, Nothing, Nothing)
    ExtendersUi.SetLabelControl(lblOfflineSrd, $"mSecureReader.{NameOf(UcImportDocuments)}.{NameOf(lblOfflineSrd)}.Text", lblOfflineSrd.Text, -1, SwitchName, lblOfflineSrd.Visible, lblOfflineSrd.Enabled, Nothing, Nothing, Nothing)
    ExtendersUi.SetLabelControl(lblInfo, $"mSecureReader.{NameOf(UcImportDocuments)}.{NameOf(lblInfo)}.Text", lblInfo.Text, -1, SwitchName, lblInfo.Visible, lblInfo.Enabled, Nothing, Nothing, Nothing)
    ExtendersUi.SetLabelControl(lblOfflineSrd, $"mSecureReader.{NameOf(UcImportDocuments)}.{NameOf(lblOfflineSrd)}.Text", lblOfflineSrd.Text, -1, SwitchName, lblOfflineSrd.Visible, lblOfflineSrd.Enabled, Nothing, Nothing, Nothing)
  End Sub
  Private Sub RegisterLabelControlsNotPermanentlyShown()
    ControlsHandler.RegisterControl(bBrowseSrd, $"mSecureReader.{NameOf(UcImportDocuments)}.{NameOf(bBrowseSrd)}.Text", SwitchName, "...")
    ' lblInfo gets two keys, Import.OK and Import.fail; the fail text keeps the $[ERROR]
    ' placeholder that IportSrd fills in.
    ControlsHandler.RegisterControl(lblInfo, $"mSecureReader.{NameOf(UcImportDocuments)}.Import.OK", SwitchName, "Das Dokument wurde erfolgreich eingelesen." & vbNewLine & "Sie können dieses Fenster nun wieder schliessen oder eine weitere Datei einlesen.")
    ControlsHandler.RegisterControl(lblInfo, $"mSecureReader.{NameOf(UcImportDocuments)}.Import.fail", SwitchName, "Das Dokument konnte nicht eingelesen werden." & vbNewLine & "$[ERROR]")
    ' The open-file dialog is not a control on the form, so its title is registered virtually on
    ' this control under the name "dlgOpenSrd".
    ControlsHandler.RegisterControlVirtual(Me, "dlgOpenSrd", SwitchName, $"mSecureReader.{NameOf(UcImportDocuments)}.Select Srd.Title", "Lokal gespeichertes Dokument suchen und verwenden...")
End Sub
  Private Sub HandlePanelsAsync()
    If AppCore.IsInDesignMode Then
      Return
    End If
    Dim thread As New System.Threading.Thread(
          Sub()
            HandlePanels()
          End Sub)
    thread.Name = "HandlePanels()"
    thread.Start()
  End Sub
  Private Sub HandlePanels()
    If AppCore.IsInDesignMode Then
      Return
    End If
  End Sub
  ''' <summary>
  ''' Returns immediately; the caller learns the result only through the Imported event and the
  ''' lblInfo message. forceOnline keeps its default False.
  ''' </summary>
  Public Sub ImporSrdtAsync()
    If AppCore.IsInDesignMode Then
      Return
    End If
    Dim thread As New System.Threading.Thread(
          Sub()
            IportSrd()
          End Sub)
    thread.Name = $"{NameOf(UcImportDocuments)}.{NameOf(IportSrd)}"
    thread.Start()
  End Sub
  Private Sub IportSrd(Optional ByVal forceOnline As Boolean = False)
    If AppCore.IsInDesignMode Then
      Return
    End If
    veldeDor.Library.mUITools.Windows.UIs.ControlDelegates.SetControl(Me, True, True, Windows.Forms.Cursors.WaitCursor)
    ' The button is set with False here and set back with True once the import has finished.
    ExtendersUi.SetButtonControl(bBrowseSrd, SwitchName, False, True, Nothing, "", Nothing)
    With Datas.Instances(SwitchName)
      Dim fiSrd As New IO.FileInfo(tOfflineSrd.Text)
      Dim err As String = String.Empty
      ' ImportSrd signals success by its return value and passes the failure reason back through
      ' err; the file is imported into the instance's configured central documents path.
      If .ImportSrd(fiSrd, True, .PathDocumentsCentralConfigured, "", err, Nothing) Then
        ' After a successful import the instance's _LicenseJson is cleared as well.
        RaiseEvent Imported()
        ._LicenseJson = Nothing
        ExtendersUi.SetLabelControl(lblInfo, "mSecureReader.UcImportDocuments.Import.OK", "Das Dokument wurde erfolgreich eingelesen." & vbNewLine & "Sie können dieses Fenster nun wieder schliessen oder eine weitere Datei einlesen.", -1, SwitchName, True, True, Nothing, Color.Green, Nothing)
      Else
        ' Maps the placeholder to the error text, e.g. err "file damaged" turns the second message
        ' line into "file damaged".
        Dim lstReplace As New List(Of KeyValuePair(Of String, String)) From {
          New KeyValuePair(Of String, String)("$[ERROR]", err)
        }
        ExtendersUi.SetLabelControl(lblInfo, "mSecureReader.UcImportDocuments.Import.fail", "Das Dokument konnte nicht eingelesen werden." & vbNewLine & "$[ERROR]", -1, SwitchName, True, True, lstReplace, Color.Red, Nothing)
      End If
    End With
    ExtendersUi.SetButtonControl(bBrowseSrd, SwitchName, True, True, Nothing, "", Nothing)
    veldeDor.Library.mUITools.Windows.UIs.ControlDelegates.SetControl(Me, True, True, Windows.Forms.Cursors.Default)
  End Sub

  Private Sub bBrowseSrd_Click(sender As Object, e As EventArgs) Handles bBrowseSrd.Click
    If AppCore.IsInDesignMode Then
      Return
    End If
    Dim oFileDialog As New Windows.Forms.OpenFileDialog With {
      .AddExtension = True,
      .AutoUpgradeEnabled = True,
      .CheckFileExists = True,
      .CheckPathExists = True,
      .DefaultExt = ".v2.srd",
      .DereferenceLinks = True,
      .Filter = "SecureReader-Lizenzdatei|*.v2.srd",
      .FilterIndex = 0,
      .Multiselect = False,
      .Title = DataClasses.LabelTools.Text("mSecureReader.UcImportDocuments.Select Srd.Title", "Lokal gespeichertes Dokument suchen und verwenden...", 0, SwitchName)
    }
    oFileDialog.ShowDialog()
    ' A cancelled dialog leaves FileName empty, so nothing is imported; otherwise the import runs
    ' synchronously on the UI thread.
    If Not IsNothing(oFileDialog.FileName) AndAlso Len(oFileDialog.FileName) > 0 Then
      veldeDor.Library.mUITools.Windows.UIs.Telerik.ControlDelegates.SetTextBox(tOfflineSrd, oFileDialog.FileName, True, True)
      IportSrd()
    End If
    oFileDialog = Nothing
  End Sub

  Private Sub UcImportDocuments_VisibleChanged(sender As Object, e As EventArgs) Handles MyBase.VisibleChanged
    ' Clears lblInfo whenever visibility changes, so a previous import result is not shown when
    ' the control reappears.
    veldeDor.Library.mUITools.Windows.UIs.Telerik.ControlDelegates.SetLabel(lblInfo, "", Nothing, Color.DarkRed, True, True, Nothing)
  End Sub

  Private Sub lblHelpUrl_Click(sender As Object, e As EventArgs) Handles lblHelpUrl.Click
    ' Hands the "StartShop" action to the data instance of the current switch, passing the clicked
    ' label as sender.
    Datas.Instances(SwitchName).ExecuteAction(sender, "StartShop")
  End Sub
End Class
