' Opens the form's management, info, import and search panels as tabbed documents in
' DocumentContainer1, and uses a string Tag on each window so that a repeated request focuses the
' existing tab instead of adding a second one. Each OpenOrDisplay method follows the same path: it
' looks the tag up, then focuses and returns on a hit. On a miss it builds a DocumentWindow with a
' localized title and fills it with one user control docked to Fill. It then sets the tag and a
' 24x24 tab icon, adds the window and focuses it. All windows except the search window also hook
' doc_HandleDestroyed. Search windows are keyed by switch name, search text and language codes,
' and are opened on a new thread started from the portfolio's SearchCalled event.
Imports System.ComponentModel
Imports System.Threading
Imports System.Windows.Forms.ComponentModel.Com2Interop
Imports DocumentFormat.OpenXml.Drawing
Imports veldeDor.Library.mExtenders
Imports mSecureReaderDataAccess
Imports mSecureReaderDataAccess.DataClasses
Imports mUITools
Imports mWmi
Imports Patagames.Pdf.Enums.FpdfFormfill
Imports PdfiumViewer
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.Docking
Imports veldeDor.Library.mUITools.Windows.UIs.Telerik.ControlDelegates
Imports Syncfusion.Shared.Base
Imports Telerik.Windows.Documents.Fixed.Model.Graphics
Imports veldeDor.Library
Imports Telerik.Windows.Documents.Fixed.Model.Layers

Partial Public Class FormMainDPI
    Inherits _BaseForm

    ''' <summary>
    ''' Opens or focuses the single device manager tab; ownerId is handed to the control as
    ''' AccountId and switchName drives both the control and the title lookup.
    ''' </summary>
    Friend Sub OpenOrDisplayDeviceIdManager(switchName As String, ownerId As String)

        Dim dwndDeviceManager As Telerik.WinControls.UI.Docking.DocumentWindow =
            CType(FindDocumentWindow("wndDevices"), DocumentWindow)

        Dim mngDevice As UcDeviceManager = Nothing

        ' A window tagged "wndDevices" already exists, so it is brought to the front and nothing
        ' new is built; the cast of the first child assumes that child is the UcDeviceManager
        ' added below.
        If Not IsNothing(dwndDeviceManager) Then '---------------------------------------------- Koniguration ist schon offen ---
            If dwndDeviceManager.Controls.Count > 0 Then '-------------------------------------- Hiervon kÃ¶nnte es auch mehrere geben ...
                mngDevice = CType(dwndDeviceManager.Controls(0), UcDeviceManager)
            End If
            FocusDockDocument(DocumentContainer1, dwndDeviceManager)
            Exit Sub
        End If

        AppCore.DebugMessage("OpenOrDisplayAccountManager", "Open Device-Manager", switchName)

        ' The title comes from the label store under this key, scoped to switchName, with the
        ' German text "Geräte" as the fallback.
        dwndDeviceManager = New DocumentWindow(LabelTools.Text("mSecureReader.TopMenu.Verwaltung.Geräte.Text", "Geräte", , switchName))


        ' Dock Fill makes the manager cover the whole document window, which holds only this one
        ' control.
        mngDevice = New UcDeviceManager With {
            .SwitchName = switchName,
            .AccountId = ownerId,
            .Dock = DockStyle.Fill
        }
        dwndDeviceManager.Controls.Add(mngDevice)
        ' This tag must stay identical to the key passed to FindDocumentWindow above; if they
        ' differ, the lookup never hits and every call adds another device tab.
        dwndDeviceManager.Tag = "wndDevices"
        ' The icon comes from the image set of AppCore.CurrentSwitchName rather than the
        ' switchName argument, so it follows the current switch even when another switch is
        ' passed; the result is scaled to 24x24 for the tab.
        dwndDeviceManager.TabPanel.Image = ExtendImagesAndBitmaps.Resize(Datas.Instances(AppCore.CurrentSwitchName).ImageMenueGeraete(Global.mSecureReader_Windows.My.Resources.Resources.laptop), 24, 24)
        ' Among the tabs opened in this class, only this one and the search tab are pinned.
        dwndDeviceManager.IsPinned = True
        ' The handler is attached before the window is docked, so the destroy notification is in
        ' place for the whole life of the tab.
        AddHandler dwndDeviceManager.HandleDestroyed, AddressOf doc_HandleDestroyed
        ' The window must be added to the container before FocusDockDocument can bring it to the
        ' front.
        AddDockDocument(DocumentContainer1, dwndDeviceManager)
        FocusDockDocument(DocumentContainer1, dwndDeviceManager)
    End Sub

    ''' <summary>
    ''' Opens or focuses the license manager tab. Its parameter order is ownerId first, then
    ''' switchName, which is the reverse of the device manager, so callers must not swap them.
    ''' </summary>
    Friend Sub OpenOrDisplayLicenseManager(ownerId As String, switchName As String)

        Dim dwndLicenseManager As Telerik.WinControls.UI.Docking.DocumentWindow =
            CType(FindDocumentWindow("wndLicenses"), DocumentWindow)

        Dim mngLicense As UcLicenseManager = Nothing

        If Not IsNothing(dwndLicenseManager) Then '--------------------------------------------- Koniguration ist schon offen ---
            If dwndLicenseManager.Controls.Count > 0 Then '------------------------------------- Hiervon kÃ¶nnte es auch mehrere geben ...
                mngLicense = CType(dwndLicenseManager.Controls(0), UcLicenseManager)
            End If
            FocusDockDocument(DocumentContainer1, dwndLicenseManager)
            Exit Sub
        End If

        AppCore.DebugMessage("OpenOrDisplayAccountManager", "Open Device-Manager", switchName)

        dwndLicenseManager = New DocumentWindow(LabelTools.Text("mSecureReader.TopMenu.Verwaltung.Lizenzen.Text", "Lizenzen", , switchName))
        mngLicense = New UcLicenseManager With {
            .SwitchName = switchName,
            .AccountId = ownerId,
            .Dock = DockStyle.Fill
        }
        dwndLicenseManager.Controls.Add(mngLicense)
        ' Must match the "wndLicenses" key used in the lookup at the top of this method.
        dwndLicenseManager.Tag = "wndLicenses"
        dwndLicenseManager.TabPanel.Image = ExtendImagesAndBitmaps.Resize(Datas.Instances(AppCore.CurrentSwitchName).ImageMenueLizenzen(Global.mSecureReader_Windows.My.Resources.Resources.contract), 24, 24)
        AddHandler dwndLicenseManager.HandleDestroyed, AddressOf doc_HandleDestroyed
        AddDockDocument(DocumentContainer1, dwndLicenseManager)
        FocusDockDocument(DocumentContainer1, dwndLicenseManager)
    End Sub

    ''' <summary>
    ''' Opens or focuses the documents manager tab. Only switchName reaches the control; the window
    ''' is found by the tag "wndDoucments".
    ''' </summary>
    Private Sub OpenOrDisplayDocumentsManager(switchName As String, accountId As String)

        Dim dwndDocumentsManager As Telerik.WinControls.UI.Docking.DocumentWindow =
            CType(FindDocumentWindow("wndDoucments"), DocumentWindow)

        Dim mngDocument As UcDocumentsManager = Nothing

        If Not IsNothing(dwndDocumentsManager) Then '------------------------------------------- Koniguration ist schon offen ---
            If dwndDocumentsManager.Controls.Count > 0 Then '----------------------------------- Hiervon kÃ¶nnte es auch mehrere geben ...
                mngDocument = CType(dwndDocumentsManager.Controls(0), UcDocumentsManager)
            End If
            FocusDockDocument(DocumentContainer1, dwndDocumentsManager)
            Exit Sub
        End If

        AppCore.DebugMessage("OpenOrDisplayAccountManager", "Open Device-Manager", switchName)

        dwndDocumentsManager = New DocumentWindow(LabelTools.Text("mSecureReader.TopMenu.Verwaltung.Dokumente.Text", "Dokumente", , switchName))
        mngDocument = New UcDocumentsManager With {
            .SwitchName = switchName,
            .Dock = DockStyle.Fill
        }
        dwndDocumentsManager.Controls.Add(mngDocument)
        ' This spelling is used by both the lookup and the tag, so the two must be changed
        ' together or the existing tab will no longer be found.
        dwndDocumentsManager.Tag = "wndDoucments"
        dwndDocumentsManager.TabPanel.Image = ExtendImagesAndBitmaps.Resize(Datas.Instances(AppCore.CurrentSwitchName).ImageMenueDokumente(Global.mSecureReader_Windows.My.Resources.Resources.documentUpdate), 24, 24)
        AddHandler dwndDocumentsManager.HandleDestroyed, AddressOf doc_HandleDestroyed
        AddDockDocument(DocumentContainer1, dwndDocumentsManager)
        FocusDockDocument(DocumentContainer1, dwndDocumentsManager)
    End Sub

    ''' <summary>
    ''' Opens or focuses the label text editor tab for switchName and marks the editor as in use
    ''' when a new one is created.
    ''' </summary>
    Friend Sub OpenOrDisplayLabelsManager(switchName As String)

        Dim dwndLabels As Telerik.WinControls.UI.Docking.DocumentWindow =
            CType(FindDocumentWindow("wndLabels"), DocumentWindow)

        Dim mngLabels As UcLabelsEditor = Nothing

        If Not IsNothing(dwndLabels) Then '----------------------------------------------------- Koniguration ist schon offen ---
            If dwndLabels.Controls.Count > 0 Then '-------------------------------------------- Hiervon kÃ¶nnte es auch mehrere geben ...
                mngLabels = CType(dwndLabels.Controls(0), UcLabelsEditor)
            End If
            FocusDockDocument(DocumentContainer1, dwndLabels)
            Exit Sub
        End If

        AppCore.DebugMessage("OpenOrDisplayAccountManager", "Open Device-Manager", switchName)

        dwndLabels = New DocumentWindow(LabelTools.Text("mSecureReader.TopMenu.Verwaltung.Sprachtexte.Text", "Sprachtexte", , switchName))
        mngLabels = New UcLabelsEditor With {
            .SwitchName = switchName,
            .Dock = DockStyle.Fill
        }
        dwndLabels.Controls.Add(mngLabels)
        dwndLabels.Tag = "wndLabels"
        ' The in-use flag is set only on the create path; focusing an existing editor tab leaves
        ' it untouched, and nothing in this method resets it.
        App.IsLabelsEditorInUse = True
        dwndLabels.TabPanel.Image = ExtendImagesAndBitmaps.Resize(Datas.Instances(AppCore.CurrentSwitchName).ImageMenueKonfiguration(Global.mSecureReader_Windows.My.Resources.Resources.contract), 24, 24)
        AddHandler dwndLabels.HandleDestroyed, AddressOf doc_HandleDestroyed
        AddDockDocument(DocumentContainer1, dwndLabels)
        FocusDockDocument(DocumentContainer1, dwndLabels)
    End Sub

    ''' <summary>
    ''' Opens or focuses the reader info tab, whose title names the current switch.
    ''' </summary>
    Friend Sub OpenOrDisplayContents(switchName As String)

        Dim dwndDocuments As Telerik.WinControls.UI.Docking.DocumentWindow =
            CType(FindDocumentWindow("wndContents"), DocumentWindow)

        Dim mngContent As UcContent = Nothing

        If Not IsNothing(dwndDocuments) Then '--------------------------------------------------- Register ist schon offen ---
            If dwndDocuments.Controls.Count > 0 Then '---------------------------------------- Hiervon kÃ¶nnte es auch mehrere geben ...
                mngContent = CType(dwndDocuments.Controls(0), UcContent)
            End If
            FocusDockDocument(DocumentContainer1, dwndDocuments)
            Exit Sub
        End If

        AppCore.DebugMessage("OpenOrDisplayAccountManager", "Open Device-Manager", switchName)

        ' The fallback title is "Über " plus the current switch's SwitchName plus "-Reader"; this
        ' lookup is not scoped to switchName.
        Dim docTitle = LabelTools.Text("mSecureReader.TopMenu.Info.Reader-Infos.Text", "Über " & Datas.Instances(AppCore.CurrentSwitchName).SwitchName & "-Reader")
        ' For the switch named "default", compared without regard to case, the
        ' "<SwitchName>-Reader" part is replaced case-insensitively by "mSecureReader". If
        ' SwitchName is "Default", the fallback "Über Default-Reader" becomes "Über
        ' mSecureReader".
        If AppCore.CurrentSwitchName.Equals("default", StringComparison.OrdinalIgnoreCase) Then _
            docTitle = Replace(docTitle, Datas.Instances(AppCore.CurrentSwitchName).SwitchName & "-Reader", "mSecureReader", , , CompareMethod.Text)

        dwndDocuments = New DocumentWindow(docTitle)
        mngContent = New UcContent With {
            .SwitchName = switchName,
            .Dock = DockStyle.Fill
        }
        dwndDocuments.Controls.Add(mngContent)
        dwndDocuments.Tag = "wndContents"
        dwndDocuments.TabPanel.Image = ExtendImagesAndBitmaps.Resize(Datas.Instances(AppCore.CurrentSwitchName).ImageMenueReaderInfos(Global.mSecureReader_Windows.My.Resources.Resources.rfq), 24, 24)
        AddHandler dwndDocuments.HandleDestroyed, AddressOf doc_HandleDestroyed
        AddDockDocument(DocumentContainer1, dwndDocuments)
        FocusDockDocument(DocumentContainer1, dwndDocuments)
    End Sub

    ''' <summary>
    ''' Opens or focuses the update info tab, always for the current switch, since the method takes
    ''' no switch argument.
    ''' </summary>
    Private Sub OpenOrDisplayUpdateInfo()

        Dim switchName As String = AppCore.CurrentSwitchName


        Dim dwndUpdateinfo As Telerik.WinControls.UI.Docking.DocumentWindow =
            CType(FindDocumentWindow("wndUpdateInfo"), DocumentWindow)

        Dim myUpdateInfo As UcUpdateInfo = Nothing

        If Not IsNothing(dwndUpdateinfo) Then '------------------------------------------------- Infos werden schon angezeigt ---
            If dwndUpdateinfo.Controls.Count > 0 Then
                myUpdateInfo = CType(dwndUpdateinfo.Controls(0), UcUpdateInfo)
            End If
            FocusDockDocument(DocumentContainer1, dwndUpdateinfo)
            Exit Sub
        End If

        AppCore.DebugMessage("OpenOrDisplayAccountManager", "Open Device-Manager", switchName)

        Dim wndTitle = LabelTools.Text("mSecureReader.TopMenu.Info.Reader-Update.Text", "Neue Version")
        ' The placeholder "$[Version.online]" in the localized title is replaced,
        ' case-insensitively, with the current switch's online version string; the German fallback
        ' "Neue Version" has no placeholder, so it stays as is.
        wndTitle = Replace(wndTitle, "$[Version.online]", Datas.Instances(switchName).VersionOnlineString, , , CompareMethod.Text)

        dwndUpdateinfo = New DocumentWindow(wndTitle)
        myUpdateInfo = New UcUpdateInfo With {
            .SwitchName = switchName,
            .Dock = DockStyle.Fill
        }
        dwndUpdateinfo.Controls.Add(myUpdateInfo)
        dwndUpdateinfo.Tag = "wndUpdateInfo"
        ' Like the other info tabs, this icon is taken from the ImageMenueReaderInfos image set,
        ' here with the red reader bitmap passed in.
        dwndUpdateinfo.TabPanel.Image = ExtendImagesAndBitmaps.Resize(Datas.Instances(AppCore.CurrentSwitchName).ImageMenueReaderInfos(Global.mSecureReader_Windows.My.Resources.Resources.LANLENOR_Reader_rot), 24, 24)
        AddHandler dwndUpdateinfo.HandleDestroyed, AddressOf doc_HandleDestroyed
        AddDockDocument(DocumentContainer1, dwndUpdateinfo)
        FocusDockDocument(DocumentContainer1, dwndUpdateinfo)
    End Sub

    ''' <summary>
    ''' Opens or focuses the offline license import tab; only switchName is passed to the control.
    ''' </summary>
    Friend Sub OpenOrDisplayImportLicense(switchName As String, accountId As String)

        Dim dwndIimportLicense As Telerik.WinControls.UI.Docking.DocumentWindow =
            CType(FindDocumentWindow("wndImportLicense"), DocumentWindow)

        Dim mngLicense As UcImportLicense = Nothing

        If Not IsNothing(dwndIimportLicense) Then '---------------------------------------------- Koniguration ist schon offen ---
            If dwndIimportLicense.Controls.Count > 0 Then '------------------------------------- Hiervon kÃ¶nnte es auch mehrere geben ...
                mngLicense = CType(dwndIimportLicense.Controls(0), UcImportLicense)
            End If
            FocusDockDocument(DocumentContainer1, dwndIimportLicense)
            Exit Sub
        End If

        AppCore.DebugMessage("OpenOrDisplayImportLicense", "Open Import License", switchName)

        Dim wndTitle = LabelTools.Text("mSecureReader.TopMenu.Actions.License.Import.Text", "Lizenz offline einlesen")

        dwndIimportLicense = New DocumentWindow(wndTitle)
        mngLicense = New UcImportLicense With {
            .SwitchName = switchName,
            .Dock = DockStyle.Fill
        }
        dwndIimportLicense.Controls.Add(mngLicense)
        dwndIimportLicense.Tag = "wndImportLicense"
        ' Unlike the manager tabs, the icon here is taken from the switch named by the argument,
        ' using its license image directly.
        dwndIimportLicense.TabPanel.Image = ExtendImagesAndBitmaps.Resize(Datas.Instances(switchName).ImageLicense, 24, 24)
        AddHandler dwndIimportLicense.HandleDestroyed, AddressOf doc_HandleDestroyed
        AddDockDocument(DocumentContainer1, dwndIimportLicense)
        FocusDockDocument(DocumentContainer1, dwndIimportLicense)
    End Sub

    ''' <summary>
    ''' Opens or focuses the offline document import tab for switchName, keyed by the tag
    ''' "wndImportDocument".
    ''' </summary>
    Private Sub OpenOrDisplayImportDocument(switchName As String, accountId As String)

        Dim dwndIimportDocument As Telerik.WinControls.UI.Docking.DocumentWindow =
            CType(FindDocumentWindow("wndImportDocument"), DocumentWindow)

        Dim mngDocument As UcImportDocuments = Nothing

        If Not IsNothing(dwndIimportDocument) Then '--------------------------------------------- Koniguration ist schon offen ---
            If dwndIimportDocument.Controls.Count > 0 Then '------------------------------------ Hiervon kÃ¶nnte es auch mehrere geben ...
                mngDocument = CType(dwndIimportDocument.Controls(0), UcImportDocuments)
            End If
            FocusDockDocument(DocumentContainer1, dwndIimportDocument)
            Exit Sub
        End If

        AppCore.DebugMessage("OpenOrDisplayImportLicense", "Open Import Document", switchName)

        Dim wndTitle = LabelTools.Text("mSecureReader.TopMenu.Actions.Documents.Import.Text", "Dokument offline einlesen")

        dwndIimportDocument = New DocumentWindow(wndTitle)
        mngDocument = New UcImportDocuments With {
            .SwitchName = switchName,
            .Dock = DockStyle.Fill
        }
        dwndIimportDocument.Controls.Add(mngDocument)
        dwndIimportDocument.Tag = "wndImportDocument"
        ' The icon comes from the document import image of the switch named by the argument,
        ' scaled to 24x24.
        dwndIimportDocument.TabPanel.Image = ExtendImagesAndBitmaps.Resize(Datas.Instances(switchName).ImageMenueDokumentImport, 24, 24)
        AddHandler dwndIimportDocument.HandleDestroyed, AddressOf doc_HandleDestroyed
        AddDockDocument(DocumentContainer1, dwndIimportDocument)
        FocusDockDocument(DocumentContainer1, dwndIimportDocument)
    End Sub

    ''' <summary>
    ''' Runs on the portfolio's SearchCalled event and returns at once; OpenOrDisplaySearch runs on
    ''' a newly started thread, so all of its window lookup and creation happen on that thread.
    ''' </summary>
    Private Sub OpenOrDisplaySearchAsync(searchText As String, selectedLanguageCodes As List(Of String), switchName As String) Handles UcPortfolio.SearchCalled
        Dim myThread As New Thread(Sub() OpenOrDisplaySearch(searchText, selectedLanguageCodes, switchName))
        ' The thread name carries the search text and switch name, so each search thread can be
        ' told apart while debugging.
        myThread.Name = "OpenOrDisplaySearch(" & searchText & ", " & switchName & ")"
        myThread.Start()
    End Sub

    ''' <summary>
    ''' Opens or focuses a search result tab for one combination of switch, search text and language
    ''' codes; different combinations give separate tabs.
    ''' </summary>
    Private Sub OpenOrDisplaySearch(searchText As String, selectedLanguageCodes As List(Of String), switchName As String)


        Dim dwndSearch As Telerik.WinControls.UI.Docking.DocumentWindow =
            CType(FindSearchWindow(searchText, selectedLanguageCodes, switchName), DocumentWindow)

        ' An identical search is already open, so it is only focused and no new search is started.
        If Not IsNothing(dwndSearch) Then '---------------------------------------------------------- Schon vorhanden ....
            FocusDockDocument(DocumentContainer1, dwndSearch)
            Exit Sub
        End If

        ' The title template has two placeholders that are filled below; both replacements ignore
        ' case.
        Dim docTitle = LabelTools.Text("mSecureReader.Portfolio.Search.Window.Title.2", "'$[SearchText]' in '$[Language.Codes]'", , switchName)
        docTitle = Replace(docTitle, "$[SearchText]", searchText, , , CompareMethod.Text)
        ' The language codes are rendered into the title with ", " as the separator given to
        ' ToSplittedString.
        docTitle = Replace(docTitle, "$[Language.Codes]", selectedLanguageCodes.ToSplittedString(", "), , , CompareMethod.Text)

        AppCore.DebugMessage("OpenOrDisplaySearch", "Search: " & docTitle, switchName)

        dwndSearch = New DocumentWindow(docTitle)
        Dim mySearch As New UcPortfolioSearch With {
            .SearchString = searchText,
            .SelectedLanguageCodes = selectedLanguageCodes,
            .SwitchName = switchName,
            .Dock = DockStyle.Fill
        }
        ' The handler routes documents opened from the search results to
        ' UcPortfolioSearch_OpenDocumentFromSearch.
        AddHandler mySearch.OpenDocument, AddressOf UcPortfolioSearch_OpenDocumentFromSearch
        dwndSearch.Controls.Add(mySearch)
        ' The tag is the key that FindSearchWindow rebuilds for comparison, so both must be built
        ' the same way. For switch "default", text "vertrag" and codes de and en, it starts with
        ' "default|vertrag|", followed by the codes as ToSplittedString renders them with ";". The
        ' same codes in a different order therefore give a different key and a new tab.
        dwndSearch.Tag = switchName & "|" & searchText & "|" + selectedLanguageCodes.ToSplittedString(";")
        dwndSearch.TabPanel.Image = ExtendImagesAndBitmaps.Resize(My.Resources.Reader_Suchen, 24, 24)
        dwndSearch.IsPinned = True
        AddDockDocument(DocumentContainer1, dwndSearch)
        ' The search is started only after the control is docked, and the tab is then selected
        ' with SelectDockControl instead of FocusDockDocument.
        mySearch.SearchAsync()
        SelectDockControl(dwndSearch)
    End Sub

    ''' <summary>
    ''' Scans every dock window of the container and returns the first one whose tag is a String
    ''' equal to the composite search key, or Nothing when none matches. The comparison with
    ''' String.Equals is exact and case-sensitive, and windows with a null or non-string tag are
    ''' skipped.
    ''' </summary>
    Private Function FindSearchWindow(searchText As String, selectedLanguageCodes As List(Of String), switchName As String) As Telerik.WinControls.UI.Docking.DockWindow
        For Each dw As Telerik.WinControls.UI.Docking.DockWindow In DocumentContainer1.DockManager.DockWindows
            If Not IsNothing(dw.Tag) AndAlso dw.Tag.GetType Is GetType(String) AndAlso
                CType(dw.Tag, String).Equals(switchName & "|" & searchText & "|" + selectedLanguageCodes.ToSplittedString(";")) Then
                Return dw
            End If
        Next
        Return Nothing
    End Function

End Class
