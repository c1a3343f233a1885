' Shows the document of one licensed product and decides how to get it. On load the product goes
' to the offline-add panel, and then the document is opened: it loads straight away when an SRD
' file exists locally or centrally, and otherwise it is downloaded first when online. Loading runs
' on a worker thread through the switch's data instance, and the completion handler accepts only
' results tagged with this control's ControlGuid. That handler checks the view right and the
' licence date window, hands the bytes to the PDF viewer, sets the print and copy flags and logs a
' display entry. Failures fall back to the offline-add panel or raise CloseNow, and disposal logs
' a close entry with the seconds the document was shown. Option Compare Text makes string
' comparisons with = case-insensitive, including the ControlGuid match.
Option Compare Text

Imports mSecureReaderDataAccess
Imports mSecureReaderDataAccess.DatasInstance
Imports mSecureReaderDataAccess.Items
Imports mSecureReaderDataAccess.srStammdaten
Imports Newtonsoft.Json.Linq
Imports System.ComponentModel
Imports System.IO
Imports System.Threading
Imports Telerik.WinControls
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.Docking
Imports veldeDor.Library.mExtenders
Imports veldeDor.Library.mAppSettings
Imports veldeDor.Library.mUITools.Windows.UIs

Public Class UcDocument : Inherits _BaseControl

   ''' <summary>
   ''' Raised with the current DataSource when a downloaded document could not be stored and no
   ''' stored copy exists to load, and also forwarded when the PDF viewer raises its own CloseNow.
   ''' </summary>
   Event CloseNow(ByVal productItem As LicenseItemProdukt)

   ''' <summary>
   ''' Stays True until UcDocument_Load has finished, so SaveLayout does nothing while the control
   ''' is still being built.
   ''' </summary>
   Private Property IsLoading As Boolean = True
   ''' <summary>
   ''' Guard set by LoadDocument and cleared at the end of LoadDocumentCompleted, so a second
   ''' OpenDocumentAsync is not started while one is pending.
   ''' </summary>
   Private _IsLoadingDocument As Boolean = False
   Public ReadOnly Property IsLoadingDocument As Boolean
      Get
         Return _IsLoadingDocument
      End Get
   End Property
   ''' <summary>
   ''' A new value for each control instance, passed as user state to DownloadSrds and
   ''' OpenDocumentAsync; the completion handlers compare it with userState, so several document
   ''' controls can share one data instance without taking each other's results.
   ''' </summary>
   Private _ControlGuid As String = Guid.NewGuid.ToString
   Private Property ControlGuid As String
      Get
         Return _ControlGuid
      End Get
      Set(ByVal value As String)
         _ControlGuid = value
      End Set
   End Property

   Sub New()
      MyBase.New()

      InitializeComponent()
   End Sub

   Private _SwitchName As String = String.Empty
   ''' <summary>
   ''' An empty or "default" value (any case) is replaced by AppCore.CurrentSwitchName on read and
   ''' cached. The setter ignores "default", so setting "Default" leaves the field empty and the
   ''' next read returns the current switch name. In design mode the getter always returns an empty
   ''' string.
   ''' </summary>
   Public Property SwitchName() As String
      Get
         If AppCore.IsInDesignMode Then Return String.Empty
         If Len(_SwitchName) = 0 OrElse _SwitchName.Equals("default", StringComparison.OrdinalIgnoreCase) Then
            _SwitchName = AppCore.CurrentSwitchName
         End If
         Return _SwitchName
      End Get
      Set(ByVal value As String)
         If _SwitchName = value Then Return
         If value.Equals("default", StringComparison.OrdinalIgnoreCase) Then Return
         _SwitchName = value
      End Set
   End Property

   Private Property _DataSource As LicenseItemProdukt = Nothing
   ''' <summary>
   ''' Das Datasource-Objekt
   ''' </summary>
   ''' <value></value>
   ''' <returns></returns>
   ''' <remarks></remarks>
   Public Property DataSource() As LicenseItemProdukt
      Get
         Return _DataSource
      End Get
      Set(ByVal value As LicenseItemProdukt)
         If (_DataSource Is value) Then
            Return
         End If
         _DataSource = value
      End Set
   End Property

   ''' <summary>
   ''' Holds Nothing (Date.MinValue) until the viewer actually shows the document; Disposed
   ''' subtracts it from Now to get the display duration it logs.
   ''' </summary>
   Private Property DisplayDocumentStartTimestamp As Date = Nothing

   ''' <summary>
   ''' Load order matters: labels first, then the panel layout, then the DataSource hand-off to the
   ''' offline panel before OpenDocument, which may show that panel. IsLoading is cleared last.
   ''' </summary>
   Private Sub UcDocument_Load(sender As Object, e As EventArgs) Handles Me.Load
      If AppCore.IsInDesignMode Then Return

      AddHandler AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged
      SetLabelTexts()

      ' Both panels fill the control; because the viewer is brought to front last, it covers the
      ' offline panel until one of them is hidden.
      Me.UcDocumentAddOffline.Dock = DockStyle.Fill
      Me.UcDocumentPdfViewer.Dock = DockStyle.Fill
      Me.UcDocumentAddOffline.BringToFront()
      Me.UcDocumentPdfViewer.BringToFront()

      Try

         ' Looks for the dock layout in order: the user's per-switch file (skipped while Shift is
         ' held), then the application's per-switch file, then the application's Default file. Any
         ' exception from the lookup is swallowed.
         Dim fi As FileInfo = Nothing
         If My.Computer.Keyboard.ShiftKeyDown = False Then
            fi = New IO.FileInfo(ExtendStrings.ConcatPath(ExtendStrings.ConcatPath(Paths.UserPath(), SwitchName), "config\layouts\Document.MainDockLayout.cfg"))
         End If
         If IsNothing(fi) OrElse fi.Exists = False Then
            fi = New IO.FileInfo(ExtendStrings.ConcatPath(Paths.ApplicationPath(), "config\layouts\" & SwitchName & "\Document.MainDockLayout.cfg"))
         End If
         If IsNothing(fi) OrElse fi.Exists = False Then
            fi = New IO.FileInfo(ExtendStrings.ConcatPath(Paths.ApplicationPath(), "config\layouts\Default\Document.MainDockLayout.cfg"))
         End If

      Catch ex As Exception

      End Try

      Me.UcDocumentAddOffline.DataSource = DataSource

      OpenDocument()

      SetWindows()

      IsLoading = False
   End Sub

   Private Sub AppCore_LanguageChanged(newLanguageId As Short)
      If AppCore.IsInDesignMode Then Return
      SetLabelTextsAsync()
   End Sub
   ''' <summary>
   ''' Runs SetLabelTexts on a separate named thread, so a language change does not block the thread
   ''' that raised it.
   ''' </summary>
   Private Sub SetLabelTextsAsync()
      If AppCore.IsInDesignMode Then Return
      Dim thr As New Thread(New ThreadStart(Sub() SetLabelTexts())) With {.Name = "SetLabelTexts()"}
      thr.Start()
   End Sub
   Private Sub SetLabelTexts()
      If AppCore.IsInDesignMode Then Return
      RegisterLabelControlsNotPermanentlyShown()
   End Sub

   ''' <summary>
   ''' Registers the message texts under their label keys with German defaults on a hidden
   ''' "Messageboxes" panel, so they can be translated per switch. The keys match the ones later
   ''' read through LabelTools.Text in OpenDocument and LoadDocumentCompleted.
   ''' </summary>
   Private Sub RegisterLabelControlsNotPermanentlyShown()
      If AppCore.IsInDesignMode Then Return

      Dim tp As New Panel With {.Name = "Messageboxes", .Visible = False}
      ControlDelegates.AddControlToControls(Me, tp, False)

      ControlsHandler.RegisterControlVirtual(tp, "Error Download", SwitchName,
                                             "mSecureReader.UcDocument.Download SRD.error",
                                             "Der Download hat leider nicht geklappt." & vbCrLf & vbCrLf &
                                             "Fehlermeldung: $[Error]" & vbCrLf & vbCrLf &
                                             "Bitte versuchen Sie es mit ihrem Internet-Browser (Variante 2.) im folgenden Fenster) oder setzen Sie sich mit uns in Verbindung.")
      ControlsHandler.RegisterControlVirtual(tp, "Error Download", SwitchName,
                                             "mSecureReader.Document.no read right",
                                             "Ihre Lizenz enthält kein Leserecht für das gewählte Dokument.")
      ControlsHandler.RegisterControlVirtual(tp, "Error not licensed yet", SwitchName,
                                             "mSecureReader.Document.not licensed yet",
                                             "Ihre Lizenz für dieses Dokument startet erst am $[Date].")
      ControlsHandler.RegisterControlVirtual(tp, "Error License expired", SwitchName,
                                             "mSecureReader.Document.licensed expired",
                                             "Ihre Lizenz für dieses Dokument ist am $[Date] abgelaufen.")
      ControlsHandler.RegisterControlVirtual(tp, "Error no Read-Right", SwitchName,
                                             "mSecureReader.Document.no read right",
                                             "Ihre Lizenz enthält kein Leserecht für das gewählte Dokument.")

      SetWindows()
   End Sub

   ''' <summary>
   ''' Picks the way to get the document. If a stored SRD exists it loads directly with no network
   ''' access. Otherwise, when online it downloads into the configured local and central paths and
   ''' then loads. When offline it shows the offline-add panel so the user can supply the file.
   ''' </summary>
   Private Sub OpenDocument()
      If AppCore.IsInDesignMode Then Return

      If DataSource.HasSrdFileLocal OrElse DataSource.HasSrdFileCentral Then
         LoadDocumentAsync()
      Else
         Dim isOnlineCheckNotNecessary As Boolean = False
         Dim isOnlineMessage As String = ""
         ' isOnlineCheckNotNecessary and isOnlineMessage are passed in for IsOnline to fill; their
         ' values are not read again here.
         If AppCore.IsOnline(isOnlineCheckNotNecessary, isOnlineMessage) Then

            Dim lastErrorMessageDownloadSrd As String = String.Empty
            Dim lastErrorMessageSaveSrdLocal As String = String.Empty
            Dim lastErrorMessageSaveSrdCentral As String = String.Empty

            ' DownloadSrds reports failure through its return value, and fills one of three error
            ' strings to say which step failed: the download itself, the local save or the central
            ' save.
            If DataSource.DownloadSrds(Datas.Instances(SwitchName).PathDocumentsLocalConfigured, Datas.Instances(SwitchName).PathDocumentsCentralConfigured,
                                       lastErrorMessageDownloadSrd, lastErrorMessageSaveSrdLocal, lastErrorMessageSaveSrdCentral, ControlGuid) Then

               LoadDocumentAsync()

            Else

               ' Errors are handled by priority: a download error first, then a central save
               ' error, then a local save error. For example, a failed central save with a
               ' successful local save shows a warning and then loads from the local copy.
               If Not String.IsNullOrEmpty(lastErrorMessageDownloadSrd) Then
                  ' Replace follows the file's Option Compare Text, so searching for "$[ERROR]"
                  ' also matches the "$[Error]" placeholder in the text.
                  RadMessageBox.Show(Replace(DataClasses.LabelTools.Text("mSecureReader.UcDocument.Download SRD.error",
                                                                      "Der Download hat leider nicht geklappt." & vbCrLf & vbCrLf &
                                                                      "Fehlermeldung: $[Error]" & vbCrLf & vbCrLf &
                                                                                        "Bitte versuchen Sie es mit ihrem Internet-Browser (Variante 2.) im folgenden Fenster) oder setzen Sie sich mit uns in Verbindung.",
                                                                      0, SwitchName),
                                     "$[ERROR]", lastErrorMessageDownloadSrd), DataClasses.LabelTools.DefaultTextError(0, ""), MessageBoxButtons.OK, RadMessageIcon.Error)
                  ' After a failed download the viewer is hidden and the offline panel shown, so
                  ' the user can add the file by hand; that panel's events call OpenDocument
                  ' again.
                  ControlDelegates.SetControl(UcDocumentPdfViewer, False, False, Cursors.Default)
                  ControlDelegates.SetControl(UcDocumentAddOffline, True, True, Cursors.Default)

               ElseIf Not String.IsNullOrEmpty(lastErrorMessageSaveSrdCentral) Then
                  RadMessageBox.Show(Replace(DataClasses.LabelTools.Text("mSecureReader.UcDocument.Save SRD.central.error",
                                                                      "Der Download hat geklappt, jedoch konnte das Dokument nicht in Ihrer zentralen Dateiablage gespeichert werden." & vbCrLf & vbCrLf &
                                                                                    "Fehlermeldung: $[Error]" & vbCrLf & vbCrLf &
                                                                                    "Bitte setzen Sie sich mit ihrem Administrator in Verbindung.",
                                                                      0, SwitchName),
                                     "$[ERROR]", lastErrorMessageSaveSrdCentral), DataClasses.LabelTools.DefaultTextError(0, ""), MessageBoxButtons.OK, RadMessageIcon.Exclamation)

                  ' The central copy is missing, so loading goes on only if the local save worked;
                  ' otherwise the host is asked to close this document.
                  If DataSource.HasSrdFileLocal Then
                     LoadDocumentAsync()
                  Else
                     ControlDelegates.SetControl(UcDocumentPdfViewer, False, False, Cursors.Default)
                     RaiseEvent CloseNow(DataSource)
                  End If

               ElseIf Not String.IsNullOrEmpty(lastErrorMessageSaveSrdLocal) Then
                  RadMessageBox.Show(Replace(DataClasses.LabelTools.Text("mSecureReader.UcDocument.Save SRD.local.error",
                                                                         "Der Download hat geklappt, jedoch konnte das Dokument nicht in Ihrer lokalen Dateiablage gespeichert werden." & vbCrLf & vbCrLf &
                                                                         "Fehlermeldung: $[Error]" & vbCrLf & vbCrLf &
                                                                         "Bitte setzen Sie sich mit ihrem Administrator in Verbindung.",
                                                                         0, SwitchName),
                                        "$[ERROR]", lastErrorMessageSaveSrdLocal), DataClasses.LabelTools.DefaultTextError(0, ""), MessageBoxButtons.OK, RadMessageIcon.Exclamation)

                  ' Mirror of the central case: the local copy is missing, so the document loads
                  ' only from the central store.
                  If DataSource.HasSrdFileCentral Then
                     LoadDocumentAsync()
                  Else
                     ControlDelegates.SetControl(UcDocumentPdfViewer, False, False, Cursors.Default)
                     RaiseEvent CloseNow(DataSource)
                  End If

               End If
            End If

         Else
            ' Offline with no stored SRD: nothing can be loaded, so only the offline-add panel is
            ' offered.
            ControlDelegates.SetControl(UcDocumentPdfViewer, False, False, Cursors.Default)
            ControlDelegates.SetControl(UcDocumentAddOffline, True, True, Cursors.Default)
         End If

      End If

   End Sub

   Private Sub LoadDocumentAsync()
      If AppCore.IsInDesignMode Then Return
      ' The thread is named after the document title, which makes it easier to tell apart in a
      ' debugger.
      Dim thr As New Thread(New ThreadStart(Sub() LoadDocument())) With {.Name = "LoadDocument(" & DataSource.Title & ")"}
      thr.Start()
   End Sub
   ''' <summary>
   ''' Runs on the worker thread started by LoadDocumentAsync. The handlers are attached before
   ''' OpenDocumentAsync starts, so a completion that arrives quickly is not missed.
   ''' LoadDocumentCompleted removes them again once a successful result for this control arrives.
   ''' </summary>
   Private Sub LoadDocument()
      If AppCore.IsInDesignMode Then Return

      If _IsLoadingDocument = True Then Return
      _IsLoadingDocument = True

      Dim oins = Datas.Instances(SwitchName)
      AddHandler oins.LoadDocumentCompleted, AddressOf LoadDocumentCompleted
      AddHandler oins.LoadDocumentStatusChanged, AddressOf LoadDocumentStatusChanged

      oins.OpenDocumentAsync(DataSource, ControlGuid)

   End Sub

   Private Sub LoadDocumentStatusChanged(ByVal message As String, ByVal userState As Object)
      If AppCore.IsInDesignMode Then Return
      ' Status messages are filtered to this control's ControlGuid but are not shown anywhere yet.
      If Not IsNothing(userState) AndAlso CType(userState, String) = ControlGuid Then

      End If
   End Sub
   Private Sub LoadDocumentCompleted(ByVal result As Boolean, ByVal documentData As Byte(),
                                     ByVal documentMetaData As JObject, ByVal message As String, ByVal userState As Object)

      If AppCore.IsInDesignMode Then Return

      ' The data instance is shared per switch, so any control subscribed to it receives this
      ' event; only results tagged with this control's ControlGuid are handled.
      If Not IsNothing(userState) AndAlso CType(userState, String) = ControlGuid Then

         Dim lics As String = String.Empty

         If result = True Then

            Dim oins = Datas.Instances(SwitchName)
            RemoveHandler oins.LoadDocumentCompleted, AddressOf LoadDocumentCompleted
            RemoveHandler oins.LoadDocumentStatusChanged, AddressOf LoadDocumentStatusChanged

            ' The licence data is copied into locals first; every check and the print and copy
            ' flags below use these copies.
            Dim isLicenseValid As Boolean = True
            Dim licenseInvalidMessage As String = String.Empty
            Dim licensedFrom, licensedTo As Date
            licensedFrom = DateTime.MinValue
            licensedTo = DateTime.MinValue
            Dim licenseHasRightView, licenseHasRightPrint, licenseHasRightCopy As Boolean
            licenseHasRightView = False : licenseHasRightPrint = False : licenseHasRightCopy = False
            With DataSource
               licensedFrom = .LicensedFrom
               licensedTo = .LicensedTo
               licenseHasRightView = .RightView
               licenseHasRightPrint = .RightPrint
               licenseHasRightCopy = .RightCopy
            End With

            ' Checks run in order, and the first one that fails sets the message: no view right,
            ' then the licence has not started, then it has expired. Only one message is ever
            ' produced.
            If licenseHasRightView = False Then

               isLicenseValid = False
               licenseInvalidMessage = DataClasses.LabelTools.Text("mSecureReader.Document.no read right",
                                                                   "Ihre Lizenz enthält kein Leserecht für das gewählte Dokument.",
                                                                   0, SwitchName)

            ElseIf licensedFrom > DateTime.Now Then

               isLicenseValid = False
               licenseInvalidMessage = DataClasses.LabelTools.Text("mSecureReader.Document.not licensed yet",
                                                                   "Ihre Lizenz für dieses Dokument startet erst am $[Date].",
                                                                   0, SwitchName)
               licenseInvalidMessage = Replace(licenseInvalidMessage, "$[Date]",
                                                 ExtendDateTime.FormatDate(licensedFrom, "dd.MM.yyyy"))

            ElseIf ExtendDateTime.EgalizeDateTimeTo23_59_59_999(licensedTo) < ExtendDateTime.EgalizeDateTimeTo23_59_59_999(DateTime.Now) Then

               isLicenseValid = False
               licenseInvalidMessage = DataClasses.LabelTools.Text("mSecureReader.Document.licensed expired",
                                                                   "Ihre Lizenz für dieses Dokument ist am $[Date] abgelaufen.",
                                                                   0, SwitchName)
               licenseInvalidMessage = Replace(licenseInvalidMessage, "$[Date]",
                                                 ExtendDateTime.FormatDate(licensedTo, "dd.MM.yyyy"))

            End If

            ' When the licence is valid the bytes go to the viewer, and the viewer's IsReady, not
            ' the licence result, decides whether the document is shown.
            If isLicenseValid = True Then

               With Me.UcDocumentPdfViewer
                  .SwitchName = SwitchName
                  .DocumentName = DataSource.Title
                  .ProductItem = DataSource
                  .PdfDocument = documentData
                  ' Once the viewer is ready it is made visible, the offline panel is hidden, the
                  ' display start time is set and a Display protocol entry with the licence dates
                  ' is logged. Logging errors are swallowed, so they cannot stop the display.
                  If Me.UcDocumentPdfViewer.IsReady Then

                     Dim replacementInfo As New List(Of KeyValuePair(Of String, String))
                     replacementInfo.Add(New KeyValuePair(Of String, String)("$[Lizenz.Info]", DataSource.LicenseWatermarkInfo))

                     If Not Me.UcDocumentPdfViewer.Visible Then ControlDelegates.SetControl(Me.UcDocumentPdfViewer, True, True, Cursors.Default)
                     If Me.UcDocumentAddOffline.Visible Then ControlDelegates.SetControl(Me.UcDocumentAddOffline, False, False, Cursors.Default)

                     DisplayDocumentStartTimestamp = DateTime.Now
                     Try
                        Datas.Instances(SwitchName).AddProtocolProductAsync(clsEnumeratorseProtocolProduct_Type.Display, DataSource.ID,
                                                                            "Display Document", "UcDocument.LoadDocumentCompleted()", "displayed",
                                                                            "", "", "", "", "", "", "", "",
                                                                            DataSource.LicensedFrom.ToString,
                                                                            DataSource.LicensedTo.ToString,
                                                                            "", 0, "",
                                                                            DateTime.MinValue, True)
                     Catch ex As Exception

                     End Try

                  Else

                     Dim replacementInfo As New List(Of KeyValuePair(Of String, String))
                     replacementInfo.Add(New KeyValuePair(Of String, String)("$[[ERROR]]", Me.UcDocumentPdfViewer.OpenMessage))
                     ControlDelegates.SetControl(Me.UcDocumentPdfViewer, False, False, Cursors.Default)

                  End If
                  ' The print and copy flags are set from the licence whether or not the viewer
                  ' reported ready.
                  Me.UcDocumentPdfViewer.PrintEnabled = licenseHasRightPrint
                  Me.UcDocumentPdfViewer.CopyEnabled = licenseHasRightCopy
               End With

            Else

               Dim replacementInfo As New List(Of KeyValuePair(Of String, String))
               replacementInfo.Add(New KeyValuePair(Of String, String)("$[[ERROR]]", licenseInvalidMessage))
               ControlDelegates.SetControl(Me.UcDocumentPdfViewer, False, True, Cursors.Default)

            End If
         Else

            Dim replacementInfo As New List(Of KeyValuePair(Of String, String))
            replacementInfo.Add(New KeyValuePair(Of String, String)("$[[ERROR]]", message))
            ControlDelegates.SetControl(Me.UcDocumentPdfViewer, False, True, Cursors.Default)

         End If

      End If

      ' The layout refresh runs and the load guard is released at the end of every completion
      ' event this control receives.
      SetWindows()
      _IsLoadingDocument = False
   End Sub

   ''' <summary>
   ''' Adding the file offline starts the decision in OpenDocument again, which should now find a
   ''' stored SRD.
   ''' </summary>
   Private Sub UcDocumentAddOffline_DocumentAdded() Handles UcDocumentAddOffline.DocumentAdded
      If AppCore.IsInDesignMode Then Return
      OpenDocument()
   End Sub

   ''' <summary>
   ''' A retry from the offline panel repeats the whole decision, including the online check and the
   ''' download.
   ''' </summary>
   Private Sub UcDocumentAddOffline_TryAgainNeeded() Handles UcDocumentAddOffline.TryAgainNeeded
      If AppCore.IsInDesignMode Then Return
      OpenDocument()
   End Sub

   Private Sub SetWindows()
      If AppCore.IsInDesignMode Then Return
   End Sub

   Private Sub RadDock1_DockChanged(ByVal sender As Object, ByVal e As System.EventArgs)
      If AppCore.IsInDesignMode Then Return
      SaveLayout()
   End Sub

   Private Sub RadDock1_DockStateChanged(ByVal sender As Object, ByVal e As DockWindowEventArgs)
      If AppCore.IsInDesignMode Then Return
      SaveLayout()
   End Sub

   Private Sub RadDock1_PanelCollapsedChanged(ByVal sender As Object, ByVal e As SplitPanelEventArgs)
      If AppCore.IsInDesignMode Then Return
      SaveLayout()
   End Sub

   Private Sub radDock1_DockWindowSerializing(ByVal sender As Object, ByVal e As DockWindowCancelEventArgs)
      If AppCore.IsInDesignMode Then Return
   End Sub

   ''' <summary>
   ''' On Error Resume Next means a failure to create the folder is silently ignored. While the
   ''' control is still loading nothing is saved; otherwise the per-user, per-switch layout folder
   ''' is created if it is missing.
   ''' </summary>
   Private Sub SaveLayout()
      On Error Resume Next
      If IsLoading = True Then Return

      Dim di As New DirectoryInfo(ExtendStrings.ConcatPath(ExtendStrings.ConcatPath(Paths.UserPath(), SwitchName), "config\layouts\Document"))
      If di.Exists = False Then di.Create()
   End Sub

   Private Sub DocumentWindow1_Disposed(sender As Object, e As EventArgs)
      If AppCore.IsInDesignMode Then Return
   End Sub

   ''' <summary>
   ''' The language handler is detached, so AppCore no longer holds a reference to this control. A
   ''' Close protocol entry is then logged with the display duration in seconds; errors from the
   ''' duration calculation and from logging are swallowed so disposal always finishes.
   ''' </summary>
   Private Sub UcDocument_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
      If AppCore.IsInDesignMode Then Return
      RemoveHandler AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged
      SaveLayout()
      Dim TotalSeconds As Double = 0
      Try
         TotalSeconds = DateTime.Now.Subtract(DisplayDocumentStartTimestamp).TotalSeconds
      Catch ex As Exception

      End Try
      Try
         Datas.Instances(SwitchName).AddProtocolProductAsync(clsEnumeratorseProtocolProduct_Type.Display, DataSource.ID,
                                                             "Close Document", "UcDocument.Disposed()", "closed",
                                                             "", "", "", "", "", "", "", "",
                                                             DataSource.LicensedFrom.ToString,
                                                             DataSource.LicensedTo.ToString,
                                                             TotalSeconds.ToString, 0, "",
                                                             DateTime.MinValue, True)
      Catch ex As Exception

      End Try
   End Sub

   Private Sub dockMain_SelectedTabChanged(ByVal sender As Object, ByVal e As SelectedTabChangedEventArgs)
      If AppCore.IsInDesignMode Then Return
      SaveLayout()
   End Sub

   Private Sub UcDocument_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
      On Error Resume Next
   End Sub
   ''' <summary>
   ''' The viewer's close request is passed on with this control's product, so the host can tell
   ''' which document to close.
   ''' </summary>
   Private Sub UcDocumentPdfViewer_CloseNow() Handles UcDocumentPdfViewer.CloseNow
      RaiseEvent CloseNow(DataSource)
   End Sub

End Class
