' Handles the main form's top menu, the context menu on the dock's document tabs, theme switching,
' and opening single-instance document windows inside DocumentContainer1. Most menu handlers hand
' off to OpenOrDisplay helpers or to Datas/AppCore calls, passing AppCore.CurrentSwitchName as the
' instance key. A document window is found again through the Tag it gets when created. That Tag is
' either a string key such as "wndSettings" or a LicenseItemProdukt matched by ID, so a repeated
' menu click re-focuses the existing window instead of opening a second one. The tab context menu
' gets localized labels from LabelTools.Text with German fallback texts, and an extra
' "NoTabGroups" entry is added when the dock does not supply one.
Imports System.Drawing.Drawing2D
Imports System.Runtime.CompilerServices
Imports System.Threading

Imports Telerik.WinControls
Imports Telerik.WinControls.Themes
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.Docking

Imports mSecureReaderDataAccess
Imports mSecureReaderDataAccess.csDBExtensions
Imports mSecureReaderDataAccess.DataClasses
Imports mSecureReaderDataAccess.Items
Imports mSecureReaderDataAccess.srStammdaten

Imports veldeDor.Library.mAppSettings
Imports veldeDor.Library.mExtenders
Imports veldeDor.Library.mUITools.Windows.UIs
Imports veldeDor.Library.mUITools.Windows.UIs.Telerik

Partial Public Class FormMainDPI
    Inherits _BaseForm


#Region "Themes_TopMenu"

    ''' <summary>
    ''' Adds the item only if the strip does not already contain it. The item is wrapped in a
    ''' one-element list because ControlDelegates.SetMenu takes a list; the boolean flags are passed
    ''' as they stand.
    ''' </summary>
    Public Sub AddToMenu(menuItem As ToolStripMenuItem)
        If Not (menuMain.Items.Contains(menuItem)) Then
            Dim menuItems As New List(Of ToolStripMenuItem)
            menuItems.Add(menuItem)

            veldeDor.Library.mUITools.Windows.UIs.ControlDelegates.SetMenu(menuMain, True, True, menuItems, False)
        End If
    End Sub

    ''' <summary>
    ''' Runs CheckMenu on a new thread so the caller does not wait for the menus to be rebuilt. The
    ''' thread name only helps to identify it in a debugger.
    ''' </summary>
    Private Sub CheckMenuAsync()
        Dim taskCheckMenus As New Thread(AddressOf CheckMenu)
        taskCheckMenus.Name = "CheckMenu()"
        taskCheckMenus.Start()
    End Sub

    ''' <summary>
    ''' Calls FillMenues when the menu strip is hidden, disabled or has no items. Any exception is
    ''' written as an error protocol entry for the current switch and not rethrown, because an
    ''' unhandled exception on a background thread would end the process.
    ''' </summary>
    Private Sub CheckMenu()
        Try
            If Not menuMain.Visible OrElse Not menuMain.Enabled OrElse menuMain.Items.Count = 0 Then FillMenues()
        Catch ex As Exception
            Datas.Instances(AppCore.CurrentSwitchName).AddProtocolAsync(clsEnumeratorseProtocol_Type.Fehlermeldung, "CheckMenu()", "Fail to display the Menues! => rerun CheckMenu()", ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Acts only on dock-window context menus of a DocumentTabStrip. Each known built-in item is
    ''' made visible and given a German fallback text. Items with any other name are collapsed.
    ''' </summary>
    Private Sub menuService_ContextMenuDisplaying(ByVal sender As Object, ByVal e As ContextMenuDisplayingEventArgs)
        If e.MenuType = ContextMenuType.DockWindow Then
            If TypeOf e.DockWindow.DockTabStrip Is DocumentTabStrip Then
                Dim exists As Boolean = False
                Dim menuText As String = ""

                ' Each item is then relabelled with LabelTools.Text using the key
                ' "mSecureReader.DocumentsTab.ContextMenu.<Name>.Text". A collapsed item also gets
                ' a lookup; its fallback is whatever menuText held from the item before it, or
                ' empty if it comes first.
                For Each menuItem As RadMenuItemBase In e.MenuItems
                    If menuItem.Name = "CloseWindow" Then
                        menuItem.Visibility = ElementVisibility.Visible
                        menuText = "Fenster schliessen"
                    ElseIf menuItem.Name = "CloseAllButThis" Then
                        menuItem.Visibility = ElementVisibility.Visible
                        menuText = "alle andern Fenster schliessen"
                    ElseIf menuItem.Name = "CloseAll" Then
                        menuItem.Visibility = ElementVisibility.Visible
                        menuText = "alle Fenster schliessen"
                    ElseIf menuItem.Name = "NewHTabGroup" Then
                        menuItem.Visibility = ElementVisibility.Visible
                        menuText = "neue horizontale Gruppe"
                    ElseIf menuItem.Name = "NewVTabGroup" Then
                        menuItem.Visibility = ElementVisibility.Visible
                        menuText = "neue vertikale Gruppe"
                    ElseIf menuItem.Name = "Floating" Then
                        menuItem.Visibility = ElementVisibility.Visible
                        menuText = "abdocken"
                    ElseIf menuItem.Name = "NoTabGroups" Then
                        If RadDock1.DockWindows.Count > 1 OrElse RadDock1.DocumentManager.DocumentArray.Any(Function(m) m.DockType = DockType.ToolWindow OrElse m.IsInFloatingMode) Then
                            menuItem.Visibility = ElementVisibility.Visible
                        Else
                            menuItem.Visibility = ElementVisibility.Visible
                        End If
                        menuText = "ohne Gruppen"
                        ' Records that the dock already supplies NoTabGroups, so the block below
                        ' does not append a second one.
                        exists = True
                    ElseIf menuItem.Name = "Docked" Then
                        menuItem.Visibility = ElementVisibility.Visible
                        menuText = "andocken"
                    ElseIf menuItem.Name = "TabbedDocument" Then
                        menuItem.Visibility = ElementVisibility.Visible
                        menuText = "als Tab anzeigen"
                    ElseIf menuItem.Name = "AutoHide" Then
                        menuItem.Visibility = ElementVisibility.Visible
                        menuText = "automatisch ausblenden"
                    ElseIf menuItem.Name = "Hidden" Then
                        menuItem.Visibility = ElementVisibility.Visible
                        menuText = "ausgeblendet"
                    ElseIf menuItem.Name = "ActivateWindow" Then
                        menuItem.Visibility = ElementVisibility.Visible
                        menuText = "aktives Fenster"
                    Else
                        menuItem.Visibility = ElementVisibility.Collapsed
                    End If
                    menuItem.Text = LabelTools.Text("mSecureReader.DocumentsTab.ContextMenu." & menuItem.Name & ".Text", menuText, 0, AppCore.CurrentSwitchName)
                Next


                ' When the dock supplied no NoTabGroups item, one is built with that name,
                ' labelled through the same key scheme, wired to ContextMenuItemAllDockedClicked
                ' and appended. A new item and a new handler are created each time the menu is
                ' shown.
                If Not exists Then
                    Dim menuItemNoTabGroups As New RadMenuItem
                    menuItemNoTabGroups.Name = "NoTabGroups"
                    If RadDock1.DockWindows.Count > 1 OrElse RadDock1.DocumentManager.DocumentArray.Any(Function(m) m.DockType = DockType.ToolWindow OrElse m.IsInFloatingMode) Then
                        menuItemNoTabGroups.Visibility = ElementVisibility.Visible
                    Else
                        menuItemNoTabGroups.Visibility = ElementVisibility.Visible
                    End If
                    menuText = "ohne Gruppen"
                    menuItemNoTabGroups.Text = LabelTools.Text("mSecureReader.DocumentsTab.ContextMenu." & menuItemNoTabGroups.Name & ".Text", menuText, 0, AppCore.CurrentSwitchName)
                    AddHandler menuItemNoTabGroups.Click, AddressOf menuService_ContextMenuItemAllDockedClicked
                    e.MenuItems.Add(menuItemNoTabGroups)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Docks every document at Fill, which merges all documents back into one group. ToList takes a
    ''' snapshot first, because DockWindow changes the collection while the loop runs.
    ''' </summary>
    Private Sub menuService_ContextMenuItemAllDockedClicked(sender As Object, e As EventArgs)
        For Each doc In RadDock1.DocumentManager.DocumentArray.ToList
            RadDock1.DockWindow(doc, DockPosition.Fill)
        Next
    End Sub

    ''' <summary>
    ''' Replaces the dock's handling of the two group commands. NewVTabGroup docks every document at
    ''' Bottom and NewHTabGroup docks every document at Right. Setting Handled stops the default
    ''' action; all other items keep their default behaviour.
    ''' </summary>
    Private Sub menuService_ContextMenuItemClicked(ByVal sender As Object, ByVal e As ContextMenuItemClickEventArgs)

        If e.Item.Name = "NewVTabGroup" Then
            e.Handled = True
            For Each doc In RadDock1.DocumentManager.DocumentArray.ToList
                RadDock1.DockWindow(doc, DockPosition.Bottom)
            Next
        ElseIf e.Item.Name = "NewHTabGroup" Then
            e.Handled = True
            For Each doc In RadDock1.DocumentManager.DocumentArray.ToList
                RadDock1.DockWindow(doc, DockPosition.Right)
            Next
        End If
    End Sub

    ''' <summary>
    ''' The clicked item's Text is used as the theme name. Matching entries under miAnsicht are
    ''' selected, the name is saved in AppSettings (default "Windows8"), the switch is logged, and
    ''' only then is the theme applied to the whole application.
    ''' </summary>
    Private Sub bThemes_Click(sender As Object, ByVal e As EventArgs)
        Dim theme As String = DirectCast(sender, ToolStripItem).Text
        For Each item As ToolStripMenuItem In miAnsicht.DropDownItems
            If item.Text.Equals(theme, StringComparison.OrdinalIgnoreCase) AndAlso Not item.Selected Then
                item.Select()
            End If
        Next
        AppSettings.SettingValue("mSecureReader.Theme.Q1/2023", "Windows8", "", "Defines the Theme on the whole Application", "theming", False, "") = theme

        Try
            ' The old theme is read before ApplicationThemeName is assigned, so the protocol entry
            ' holds both the old and the new name. The logging sits in an empty Try so that a
            ' logging failure cannot stop the theme from being applied.
            Dim oldTheme As String = String.Empty
            If Not IsNothing(ThemeResolutionService.ApplicationThemeName) Then oldTheme = ThemeResolutionService.ApplicationThemeName
            Datas.Instances("").AddProtocolAsync(clsEnumeratorseProtocol_Type.Information, "FormMain.bThemes_Click()", "Theme switched", "", "", oldTheme, theme)
        Catch
        End Try
        ThemeResolutionService.ApplicationThemeName = theme
    End Sub

#End Region

#Region "Menu_Top"
    ''' <summary>
    ''' Sets IsClosing before Application.Exit so that other handlers can tell a deliberate shutdown
    ''' apart. If Exit throws, End stops the process at once.
    ''' </summary>
    Private Sub miEnd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles miEnd.Click
        Try
            AppCore.IsClosing = True
            Application.Exit()
        Catch ex As Exception
            End
        End Try
    End Sub

    ''' <summary>
    ''' Imports are run by action name on the current switch's data instance, with this form passed
    ''' as owner.
    ''' </summary>
    Private Sub miImportLicense_Click(ByVal sender As Object, ByVal e As EventArgs) Handles miImportLicense.Click
        Datas.Instances(AppCore.CurrentSwitchName).ExecuteAction(Me, "ImportLicense")
    End Sub

    Private Sub miImportDocument_Click(ByVal sender As Object, ByVal e As EventArgs) Handles miImportDocument.Click
        Datas.Instances(AppCore.CurrentSwitchName).ExecuteAction(Me, "ImportDocument")
    End Sub

    ''' <summary>
    ''' Languages, network, options and paths all open the same settings window; only the name of
    ''' the tab to show differs.
    ''' </summary>
    Private Sub miConfigs_Click(ByVal sender As Object, ByVal e As EventArgs) Handles miConfigLanguages.Click
        OpenOrDisplaySettings("pvLanguages", AppCore.CurrentSwitchName)
    End Sub

    Private Sub miConfigNetwork_Click(ByVal sender As Object, ByVal e As EventArgs) Handles miConfigNetwork.Click
        OpenOrDisplaySettings("pvNetwork", AppCore.CurrentSwitchName)
    End Sub

    Private Sub miConfigOptions_Click(ByVal sender As Object, ByVal e As EventArgs) Handles miConfigOptions.Click
        OpenOrDisplaySettings("pvOptions", AppCore.CurrentSwitchName)
    End Sub

    Private Sub miConfigFont_Click(ByVal sender As Object, ByVal e As EventArgs) Handles miConfigFont.Click
        ChangeFont()
    End Sub

    Private Sub miConfigPaths_Click(ByVal sender As Object, ByVal e As EventArgs) Handles miConfigPaths.Click
        OpenOrDisplaySettings("pvPaths", AppCore.CurrentSwitchName)
    End Sub

    Private Sub miAccounts_Click(ByVal sender As Object, ByVal e As EventArgs) Handles miAccounts.Click
        OpenOrDisplayAccountManager(AppCore.CurrentSwitchName)
    End Sub

    Private Sub miPortfolio_Click(ByVal sender As Object, ByVal e As EventArgs) Handles miPortfolio.Click
        ShowPortfolio()
    End Sub
    ''' <summary>
    ''' The device-ID, license and document managers are scoped by both the switch name and the
    ''' OwnerID of that switch's data instance.
    ''' </summary>
    Private Sub miDeviceIds_Click(ByVal sender As Object, ByVal e As EventArgs) Handles miDeviceIds.Click
        OpenOrDisplayDeviceIdManager(AppCore.CurrentSwitchName, Datas.Instances(AppCore.CurrentSwitchName).OwnerID)
    End Sub

    Private Sub miLicenses_Click(ByVal sender As Object, ByVal e As EventArgs) Handles miLicenses.Click
        OpenOrDisplayLicenseManager(Datas.Instances(AppCore.CurrentSwitchName).OwnerID, AppCore.CurrentSwitchName)
    End Sub

    Private Sub miDocuments_Click(ByVal sender As Object, e As EventArgs) Handles miDocuments.Click
        OpenOrDisplayDocumentsManager(AppCore.CurrentSwitchName, Datas.Instances(AppCore.CurrentSwitchName).OwnerID)
    End Sub
    Private Sub miLabels_Click(sender As Object, e As EventArgs) Handles miLabels.Click
        OpenOrDisplayLabelsManager(AppCore.CurrentSwitchName)
    End Sub
    Private Sub miReaderInfos_Click(ByVal sender As Object, ByVal e As EventArgs) Handles miReaderInfos.Click
        OpenOrDisplayContents(AppCore.CurrentSwitchName)
    End Sub
    ''' <summary>
    ''' Only the no-update case is handled here. It logs the installed and online version strings
    ''' and shows an info box. When HasUpdate returns True this handler does nothing more.
    ''' </summary>
    Private Sub miCheckUpdate_Click(sender As Object, e As EventArgs) Handles miCheckUpdate.Click
        If Not AppCore.HasUpdate(AppCore.CurrentSwitchName) Then
            AppCore.DebugMessage("No Update found.", AppCore.CurrentSwitchName)
            AppCore.DebugMessage("Installed Version = " & AppCore.VersionString(""), AppCore.CurrentSwitchName)
            AppCore.DebugMessage("Online Version = " & AppCore.VersionOnlineString(""), AppCore.CurrentSwitchName)
            RadMessageBox.Show(LabelTools.Text("mSecureReader.Messagebox.Info.Has no Update.Text", "Die Software ist auf dem aktuellen Stand.", 0, ""), LabelTools.Text("mSecureReader.Messagebox.Info.Missing SearchText.Caption", "Hinweis", 0, ""), MessageBoxButtons.OK, RadMessageIcon.Info)
        End If
    End Sub
    Private Sub miHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles miHelp.Click
        AppCore.OpenHelp(AppCore.CurrentSwitchName)
    End Sub

    Private Sub miShop_Click(sender As Object, e As EventArgs) Handles miShop.Click
        AppCore.StartShop(AppCore.CurrentSwitchName)
    End Sub

#End Region

#Region "Portfolio"

    ''' <summary>
    ''' Reads the last selected instance name from settings and falls back to the current switch
    ''' when it is empty. The matching control from UcPortfolios.Instances replaces whatever Panel1
    ''' held and fills it.
    ''' </summary>
    Private Sub FillPortfolios()
        Dim currentInstanceName As String = AppSettings.SettingValue("mSecureReader.InstanceName.current", "", "", "The last selected 'Instance'", "App", True, "")
        AppCore.DebugMessage("AppCore_FillPortfolios", "Portfolios building", "")
        If Len(currentInstanceName) = 0 Then currentInstanceName = AppCore.CurrentSwitchName
        UcPortfolio = UcPortfolios.Instances(currentInstanceName)
        UcPortfolio.Dock = DockStyle.Fill
        SplitContainer1.Panel1.Controls.Clear()
        SplitContainer1.Panel1.Controls.Add(UcPortfolio)
    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' Matches windows whose Tag has exactly the type LicenseItemProdukt (a subclass does not
    ''' match) and whose ID equals the given one. Returns Nothing when no window matches.
    ''' </summary>
    Private Function FindDocumentWindow(productItem As LicenseItemProdukt) As DockWindow
        For Each child As DockWindow In DocumentContainer1.DockManager.DockWindows
            If Not IsNothing(child.Tag) AndAlso child.Tag.GetType Is GetType(LicenseItemProdukt) Then
                If CType(child.Tag, LicenseItemProdukt).ID.Equals(productItem.ID) Then Return child
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Looks up windows by their string Tag, using String.Equals, which compares ordinally and
    ''' case-sensitively. Keys such as "wndSettings" and "wndAccount" are set when the windows are
    ''' created below.
    ''' </summary>
    Private Function FindDocumentWindow(id As String) As DockWindow
        For Each child As DockWindow In DocumentContainer1.DockManager.DockWindows
            If Not IsNothing(child.Tag) AndAlso child.Tag.GetType Is GetType(String) Then
                If CType(child.Tag, String).Equals(id) Then Return child
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Checks only direct children, by exact case-sensitive name. A Nothing collection returns
    ''' False instead of failing.
    ''' </summary>
    Private Function ContainsControl(ByVal ctrls As Control.ControlCollection, ByVal name As String) As Boolean
        If IsNothing(ctrls) Then Return False
        For Each ctrl As Control In ctrls
            If ctrl.Name.Equals(name) Then Return True
        Next
        Return False
    End Function

    Private Sub doc_HandleDestroyed(sender As Object, e As EventArgs)
        On Error Resume Next
    End Sub

    ''' <summary>
    ''' If a settings window exists, its first child is treated as a UcConfiguration, switched to
    ''' the requested tab, shown and focused. Otherwise a new window is created and tagged
    ''' "wndSettings" so later calls find it, then added and focused. For a new window,
    ''' SelectedTabName is set after adding, but ShowSelectedTab is not called in this path.
    ''' </summary>
    Friend Sub OpenOrDisplaySettings(selected As String, switchName As String)
        Dim wndPersonenDaten As DocumentWindow = Nothing

        wndPersonenDaten = DirectCast(FindDocumentWindow("wndSettings"), DocumentWindow)
        Dim configurationControl As UcConfiguration = Nothing
        If Not IsNothing(wndPersonenDaten) Then
            If wndPersonenDaten.Controls.Count > 0 Then
                configurationControl = CType(wndPersonenDaten.Controls(0), UcConfiguration)
                configurationControl.SelectedTabName = selected
                configurationControl.ShowSelectedTab()
            End If
            veldeDor.Library.mUITools.Windows.UIs.Telerik.ControlDelegates.FocusDockDocument(DocumentContainer1, wndPersonenDaten)
        Else
            AppCore.DebugMessage("OpenOrDisplaySettings", "Open Settings: " & selected, switchName)

            wndPersonenDaten = New DocumentWindow(LabelTools.Text("mSecureReader.FormConfiguration.Text", "Konfiguration", 0, switchName))
            configurationControl = New UcConfiguration
            configurationControl.SwitchName = switchName
            configurationControl.Dock = DockStyle.Fill
            wndPersonenDaten.Controls.Add(configurationControl)
            wndPersonenDaten.Tag = "wndSettings"
            ' Scales the menu icon to 24x24 pixels for the document tab, using anti-aliasing and
            ' high-quality bicubic interpolation.
            wndPersonenDaten.Image = ExtendImagesAndBitmaps.Resize(Datas.Instances(AppCore.CurrentSwitchName).ImageMenueKonfigurationAnwendungssprachen(My.Resources.teacher), 24, 24, "", "", "", "", SmoothingMode.AntiAlias, InterpolationMode.HighQualityBicubic, PixelOffsetMode.HighQuality, CompositingMode.SourceCopy, CompositingQuality.Default, "")
            AddHandler wndPersonenDaten.HandleDestroyed, AddressOf doc_HandleDestroyed

            veldeDor.Library.mUITools.Windows.UIs.Telerik.ControlDelegates.AddDockDocument(DocumentContainer1, wndPersonenDaten)
            veldeDor.Library.mUITools.Windows.UIs.Telerik.ControlDelegates.FocusDockDocument(DocumentContainer1, wndPersonenDaten)
            configurationControl.SelectedTabName = selected
        End If
    End Sub

    ''' <summary>
    ''' Follows the same find-or-create pattern as the settings window, keyed by "wndAccount". An
    ''' existing window is only focused; its control is not changed.
    ''' </summary>
    Friend Sub OpenOrDisplayAccountManager(switchName As String)
        Dim wndPersonenDaten As DocumentWindow = Nothing

        wndPersonenDaten = DirectCast(FindDocumentWindow("wndAccount"), DocumentWindow)
        Dim accountControl As UcAccountManager = Nothing
        If Not IsNothing(wndPersonenDaten) Then
            If wndPersonenDaten.Controls.Count > 0 Then
                accountControl = CType(wndPersonenDaten.Controls(0), UcAccountManager)
            End If
            veldeDor.Library.mUITools.Windows.UIs.Telerik.ControlDelegates.FocusDockDocument(DocumentContainer1, wndPersonenDaten)
        Else
            AppCore.DebugMessage("OpenOrDisplayAccountManager", "Open Account-Manager", switchName)

            wndPersonenDaten = New DocumentWindow(LabelTools.Text("mSecureReader.TopMenu.Verwaltung.Konto.Text", "Konto", 0, switchName))
            accountControl = New UcAccountManager
            accountControl.SwitchName = switchName
            accountControl.Dock = DockStyle.Fill
            ' When the control raises CloseNeeded, the window is looked up by its tag at that
            ' moment and not captured here, so whichever window currently holds the tag is
            ' removed.
            AddHandler accountControl.CloseNeeded, Sub() RemoveDockDocument(DocumentContainer1, FindDocumentWindow("wndAccount"))
            wndPersonenDaten.Controls.Add(accountControl)
            wndPersonenDaten.Tag = "wndAccount"
            wndPersonenDaten.Image = ExtendImagesAndBitmaps.Resize(Datas.Instances(AppCore.CurrentSwitchName).ImageMenueBenutzerdaten(My.Resources.user_glasses), 24, 24, "", "", "", "", SmoothingMode.AntiAlias, InterpolationMode.HighQualityBicubic, PixelOffsetMode.HighQuality, CompositingMode.SourceCopy, CompositingQuality.Default, "")
            AddHandler wndPersonenDaten.HandleDestroyed, AddressOf doc_HandleDestroyed

            veldeDor.Library.mUITools.Windows.UIs.Telerik.ControlDelegates.AddDockDocument(DocumentContainer1, wndPersonenDaten)
            veldeDor.Library.mUITools.Windows.UIs.Telerik.ControlDelegates.FocusDockDocument(DocumentContainer1, wndPersonenDaten)
        End If
    End Sub

#End Region

End Class
