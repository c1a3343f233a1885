' Rebuilds the main form's top menu so that it matches the current switch, the login and admin
' state and the language. The build always runs on the UI thread, and a flag stops it from
' starting again while a build is under way. A key made from those four values is compared with
' the key from the last build. Only when the key differs are the Application, Administration,
' Configuration and Info menus refreshed with localized texts and switch-specific images, with
' entries added or removed by login and admin state. Each section logs its own errors, then
' SetMenu receives the top-level items, portfolio windows are appended, and fonts and
' CheckMenuAsync run on every completed pass.
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports Telerik.WinControls.UI
Imports mExtenders
Imports mSecureReaderDataAccess
Imports mSecureReaderDataAccess.DataClasses
Imports veldeDor.Library
Imports veldeDor.Library.mAppSettings
Imports veldeDor.Library.mExtenders
Imports veldeDor.Library.mUITools
Imports veldeDor.Library.mUITools.Windows.UIs.ControlDelegates
Imports Telerik.WinControls.UI.Docking
Imports RadDock = Telerik.WinControls.UI.Docking

#Region "AdditionalDetails"

Partial Public Class FormMainDPI
    Inherits _BaseForm


    ''' <summary>
    ''' May be called from any thread. Invoke is synchronous, so a background caller waits until the
    ''' UI-thread run has finished before it returns.
    ''' </summary>
    Private Sub FillMenues()
        ' Mono's WinForms draws a drop-down only when it was made on the UI thread: the items are built there.
        If Me.InvokeRequired Then Me.Invoke(New Action(AddressOf FillMenues)) : Return
        ' This return and the Invoke return come before the Try, so the Finally block does not run
        ' for them. The flag therefore stays owned by the build that is already running, and that
        ' build's Finally clears it.
        If IsBuildingMenue Then Return
        ' The flag is set before the Try, and the Finally block clears it on every path, including
        ' when a section throws.
        IsBuildingMenue = True
        Try

            ' Both flags start False. If no service exists for the current switch, the logged-out
            ' menu is built.
            Dim isLoggedIn = False
            Dim isAdmin = False
            If Not IsNothing(Services.Instances(AppCore.CurrentSwitchName)) Then
                Dim service = Services.Instances(AppCore.CurrentSwitchName)
                isLoggedIn = service.IsLoggedIn
                If isLoggedIn Then
                    ' The admin flag is reset and then read only for a logged-in session. This
                    ' means isAdmin can be True only when isLoggedIn is True, so the admin-only
                    ' entries imply the login-dependent ones.
                    service.ResetAdminFlag()
                    isAdmin = service.IsAdmin
                End If
            End If

            'check first if a new control is required
            If menuKey <> $"{AppCore.CurrentSwitchName}|{isLoggedIn}|{isAdmin}|{LanguageTools.CurrentLanguageCode}" Then

                ' Collects the top-level items in the order Application, Administration,
                ' Configuration, Info. The list is new on every rebuild and is handed to SetMenu
                ' at the end.
                Dim lsI = New List(Of ToolStripMenuItem)
                ' The key is stored before any item is built. A later call with the same state
                ' will therefore not rebuild, even if a section below fails.
                menuKey = $"{AppCore.CurrentSwitchName}|{isLoggedIn}|{isAdmin}|{LanguageTools.CurrentLanguageCode}"
                Try
                    ' Errors from this first SetMenu call are written only to the console and do
                    ' not stop the rebuild.
                    SetMenu(MainMenuStrip)
                Catch ex As Exception
                    Console.WriteLine(ex.Message)
                End Try

                ' The panel stays hidden and is attached to the form. Every RegisterControlVirtual
                ' call below uses it as the parent for that item's registration under the current
                ' switch.
                Dim pMenuItemControl = New Panel With {
                    .Name = "Menu-Items",
                    .Visible = False
                }
                AddControlToControls(Me, pMenuItemControl)

                'Application
                '-----------------------------------------------------------------------------------------------------------------------
                Try
                    With miApp
                        ' Each item follows the same pattern: a localized text with a German
                        ' fallback, an image from the switch's data instance resized to 24 by 24,
                        ' and then a registration. The resource passed to each image method is
                        ' handed to that method together with the request.
                        SetMenuItem(miApp,
                                    LabelTools.Text("mSecureReader.TopMenu.Anwendung.Text", "Datei"),
                                    Datas.Instances(AppCore.CurrentSwitchName).ImageMenueDatei(My.Resources.folder).Resize(24, 24), True)
                        ' Inside the With block, .Text is read after SetMenuItem has run. The
                        ' registration therefore receives whatever text the item carries at that
                        ' point, stored under its label key and the current switch.
                        ControlsHandler.RegisterControlVirtual(pMenuItemControl, $"miApp", "mSecureReader.TopMenu.Anwendung.Text", AppCore.CurrentSwitchName, .Text)
                    End With
                    If Not lsI.Contains(miApp) Then lsI.Add(miApp)

                    With miImportLicense
                        SetMenuItem(miImportLicense,
                                    LabelTools.Text("mSecureReader.TopMenu.Actions.License.Import.Text", "Lizenz offline einlesen"),
                                    Datas.Instances(AppCore.CurrentSwitchName).ImageLicenseImport.Resize(24, 24), True)
                        ControlsHandler.RegisterControlVirtual(pMenuItemControl, $"miImportLicense", "mSecureReader.TopMenu.Actions.License.Import.Text", AppCore.CurrentSwitchName, .Text)
                    End With
                    With miImportDocument
                        SetMenuItem(miImportDocument,
                                    LabelTools.Text("mSecureReader.TopMenu.Actions.Documents.Import.Text", "Dokument offline einlesen"),
                                    Datas.Instances(AppCore.CurrentSwitchName).ImageMenueDokumentImport.Resize(24, 24), True)
                        ControlsHandler.RegisterControlVirtual(pMenuItemControl, $"miImportDocument", "mSecureReader.TopMenu.Actions.Documents.Import.Text", AppCore.CurrentSwitchName, .Text)
                    End With
                    ' The Contains checks before Add keep repeated rebuilds from adding the same
                    ' item to a drop-down twice.
                    If Not (miApp.DropDownItems.Contains(miImportLicense)) Then
                        miApp.DropDownItems.Add(miImportLicense)
                    End If
                    If Not (miApp.DropDownItems.Contains(miImportDocument)) Then
                        miApp.DropDownItems.Add(miImportDocument)
                    End If

                    With miEnd
                        SetMenuItem(miEnd,
                                    LabelTools.Text("mSecureReader.TopMenu.Anwendung.beenden.Text", "beenden"),
                                    Datas.Instances(AppCore.CurrentSwitchName).ImageMenueDateiBeenden(My.Resources.window_close).Resize(24, 24), True)
                        ControlsHandler.RegisterControlVirtual(pMenuItemControl, $"miEnd", "mSecureReader.TopMenu.Anwendung.beenden.Text", AppCore.CurrentSwitchName, .Text)
                    End With
                    If Not (miApp.DropDownItems.Contains(miEnd)) Then
                        miApp.DropDownItems.Add(miEnd)
                    End If
                Catch ex As Exception
                    ' Each section has its own Try. A failure is written as an ERR protocol entry
                    ' tagged with the section name, and the following sections are still built.
                    Datas.Instances(AppCore.CurrentSwitchName).AddProtocolAsync(srStammdaten.clsEnumeratorseProtocol_Type.ERR, $"FillMenues()#Application", $"Fail to display the Menues!", ex.Message)
                End Try


                'Administration
                '-----------------------------------------------------------------------------------------------------------------------
                Try
                    ' The Administration item is always built and listed as a top-level item. Only
                    ' its drop-down entries depend on login and admin state.
                    With miAdmin
                        SetMenuItem(miAdmin,
                                    LabelTools.Text("mSecureReader.TopMenu.Verwaltung.Text", "Verwaltung"),
                                    Datas.Instances(AppCore.CurrentSwitchName).ImageMenueVerwaltung(My.Resources.briefcase).Resize(24, 24), True)
                        ControlsHandler.RegisterControlVirtual(pMenuItemControl, $"miAdmin", "mSecureReader.TopMenu.Verwaltung.Text", AppCore.CurrentSwitchName, .Text)
                    End With

                    If Not lsI.Contains(miAdmin) Then lsI.Add(miAdmin)

                Catch ex As Exception
                    Datas.Instances(AppCore.CurrentSwitchName).AddProtocolAsync(srStammdaten.clsEnumeratorseProtocol_Type.ERR, $"FillMenues()#Administration", $"Fail to display the Menues!", ex.Message)
                End Try
                Try

                    ' When logged in, the entry is refreshed and added. When logged out, it is
                    ' removed, so a rebuild after logout takes it out of a menu built earlier.
                    If isLoggedIn Then
                        With miAccounts
                            SetMenuItem(miAccounts,
                                        LabelTools.Text("mSecureReader.TopMenu.Verwaltung.Konto.Text", "Benutzerdaten"),
                                        Datas.Instances(AppCore.CurrentSwitchName).ImageMenueBenutzerdaten(My.Resources.user_glasses).Resize(24, 24), True)
                            ControlsHandler.RegisterControlVirtual(pMenuItemControl, $"miAccounts", "mSecureReader.TopMenu.Verwaltung.Konto.Text", AppCore.CurrentSwitchName, .Text)
                        End With

                        If Not miAdmin.DropDownItems.Contains(miAccounts) Then
                            miAdmin.DropDownItems.Add(miAccounts)
                        End If
                    Else
                        ' Logged out (or no longer admin): the entry leaves the menu again.
                        miAdmin.DropDownItems.Remove(miAccounts)
                    End If
                Catch ex As Exception
                    Datas.Instances(AppCore.CurrentSwitchName).AddProtocolAsync(srStammdaten.clsEnumeratorseProtocol_Type.ERR, $"FillMenues()#Account", $"Fail to display the Menues!", ex.Message)
                End Try

                Try

                    If isLoggedIn Then
                        With miPortfolio
                            ' The portfolio item is refreshed only when logged in. This block adds
                            ' it to no drop-down and removes it from none.
                            SetMenuItem(miPortfolio,
                                        LabelTools.Text("mSecureReader.TopMenu.Verwaltung.Portfolio.Text", "Portfolio anzeigen"),
                                        Datas.Instances(AppCore.CurrentSwitchName).ImageMenuePortfolio(My.Resources.window_sidebar).Resize(24, 24), True)
                            ControlsHandler.RegisterControlVirtual(pMenuItemControl, $"miPortfolio", "mSecureReader.TopMenu.Verwaltung.Portfolio.Text", AppCore.CurrentSwitchName, .Text)
                        End With

                    End If
                Catch ex As Exception
                    Datas.Instances(AppCore.CurrentSwitchName).AddProtocolAsync(srStammdaten.clsEnumeratorseProtocol_Type.ERR, $"FillMenues()#Account", $"Fail to display the Menues!", ex.Message)
                End Try

                Try

                    If isLoggedIn Then
                        ' The devices entry follows the login state in the same way as the
                        ' accounts entry: it is added while logged in and removed otherwise.
                        With miDeviceIds
                            SetMenuItem(miDeviceIds,
                                        LabelTools.Text("mSecureReader.TopMenu.Verwaltung.Geräte.Text", "Geräte"),
                                        Datas.Instances(AppCore.CurrentSwitchName).ImageMenueGeraete(My.Resources.laptop).Resize(24, 24), True)
                            ControlsHandler.RegisterControlVirtual(pMenuItemControl, $"miDeviceIds", "mSecureReader.TopMenu.Verwaltung.Geräte.Text", AppCore.CurrentSwitchName, .Text)
                        End With

                        If Not miAdmin.DropDownItems.Contains(miDeviceIds) Then
                            miAdmin.DropDownItems.Add(miDeviceIds)
                        End If
                    Else
                        miAdmin.DropDownItems.Remove(miDeviceIds)
                    End If
                Catch ex As Exception
                    Datas.Instances(AppCore.CurrentSwitchName).AddProtocolAsync(srStammdaten.clsEnumeratorseProtocol_Type.ERR, $"FillMenues()#DeviceIds", $"Fail to display the Menues!", ex.Message)
                End Try

                'Administration-Licenses
                '-----------------------------------------------------------------------------------------------------------------------
                Try

                    ' The licences and documents entries share one login check, so they always
                    ' appear and disappear together.
                    If isLoggedIn Then
                        With miLicenses
                            SetMenuItem(miLicenses,
                                        LabelTools.Text("mSecureReader.TopMenu.Verwaltung.Lizenzen.Text", "Lizenzen"),
                                        Datas.Instances(AppCore.CurrentSwitchName).ImageMenueLizenzen(My.Resources.contract).Resize(24, 24), True)
                            ControlsHandler.RegisterControlVirtual(pMenuItemControl, $"miLicenses", "mSecureReader.TopMenu.Verwaltung.Lizenzen.Text", AppCore.CurrentSwitchName, .Text)
                        End With

                        If Not miAdmin.DropDownItems.Contains(miLicenses) Then
                            miAdmin.DropDownItems.Add(miLicenses)
                        End If
                        ' The documents manager (miDocuments_Click) sits beside the licences.
                        SetMenuItem(miDocuments, LabelTools.Text("mSecureReader.TopMenu.Verwaltung.Dokumente.Text", "Dokumente"),
                                    Datas.Instances(AppCore.CurrentSwitchName).ImageMenueDokumente(My.Resources.documentUpdate).Resize(24, 24), True)
                        ' The documents entry gets its text and image but no
                        ' RegisterControlVirtual call here.
                        If Not miAdmin.DropDownItems.Contains(miDocuments) Then miAdmin.DropDownItems.Add(miDocuments)
                    Else
                        miAdmin.DropDownItems.Remove(miLicenses)
                        miAdmin.DropDownItems.Remove(miDocuments)
                    End If
                Catch ex As Exception
                    Datas.Instances(AppCore.CurrentSwitchName).AddProtocolAsync(srStammdaten.clsEnumeratorseProtocol_Type.ERR, $"FillMenues()#Licenses", $"Fail to display the Menues!", ex.Message)
                End Try


                Try

                    ' Language texts depend on isAdmin rather than isLoggedIn. The entry is
                    ' removed whenever the key changes to a non-admin state.
                    If isAdmin Then
                        With miLabels
                            SetMenuItem(miLabels,
                                        LabelTools.Text("mSecureReader.TopMenu.Verwaltung.Sprachtexte.Text", "Sprachtexte"),
                                        Datas.Instances(AppCore.CurrentSwitchName).ImageMenueKonfiguration(My.Resources.contract).Resize(24, 24), True)
                            ControlsHandler.RegisterControlVirtual(pMenuItemControl, $"miLabels", "mSecureReader.TopMenu.Verwaltung.Sprachtexte.Text", AppCore.CurrentSwitchName, .Text)
                        End With

                        If Not miAdmin.DropDownItems.Contains(miLabels) Then
                            miAdmin.DropDownItems.Add(miLabels)
                        End If
                    Else
                        miAdmin.DropDownItems.Remove(miLabels)
                    End If
                Catch ex As Exception
                    Datas.Instances(AppCore.CurrentSwitchName).AddProtocolAsync(srStammdaten.clsEnumeratorseProtocol_Type.ERR, $"FillMenues()#Labels", $"Fail to display the Menues!", ex.Message)
                End Try

                'Configuration
                '-----------------------------------------------------------------------------------------------------------------------
                Try
                    ' Configuration and its five entries (languages, paths, network, options,
                    ' font) are added regardless of login state. They share a single Try, so a
                    ' failure in one entry skips the entries after it in this section only.
                    With miConfig
                        SetMenuItem(miConfig,
                                    LabelTools.Text("mSecureReader.TopMenu.Konfiguration.Text", "Konfiguration"),
                                    Datas.Instances(AppCore.CurrentSwitchName).ImageMenueKonfiguration(My.Resources.window_gear).Resize(24, 24), True)
                        ControlsHandler.RegisterControlVirtual(pMenuItemControl, $"miConfig", "mSecureReader.TopMenu.Konfiguration.Text", AppCore.CurrentSwitchName, .Text)
                    End With

                    If Not lsI.Contains(miConfig) Then lsI.Add(miConfig)

                Catch ex As Exception
                    Datas.Instances(AppCore.CurrentSwitchName).AddProtocolAsync(srStammdaten.clsEnumeratorseProtocol_Type.ERR, $"FillMenues()#Konfiguration", $"Fail to display the Menues!", ex.Message)
                End Try
                Try
                    With miConfigLanguages
                        SetMenuItem(miConfigLanguages,
                                    LabelTools.Text("mSecureReader.TopMenu.Konfiguration.Sprachen.Text", "Anwendungssprache"),
                                    Datas.Instances(AppCore.CurrentSwitchName).ImageMenueKonfigurationAnwendungssprachen(My.Resources.teacher).Resize(24, 24), True)
                        ControlsHandler.RegisterControlVirtual(pMenuItemControl, $"miConfigLanguages", "mSecureReader.TopMenu.Konfiguration.Sprachen.Text", AppCore.CurrentSwitchName, .Text)
                    End With

                    If Not (miConfig.DropDownItems.Contains(miConfigLanguages)) Then
                        miConfig.DropDownItems.Add(miConfigLanguages)
                    End If
                    With miConfigPaths
                        SetMenuItem(miConfigPaths,
                                    LabelTools.Text("mSecureReader.TopMenu.Konfiguration.Pfade.Text", "Speicherorte"),
                                    Datas.Instances(AppCore.CurrentSwitchName).ImageMenueKonfigurationSpeicherorte(My.Resources.folder_document2).Resize(24, 24), True)
                        ControlsHandler.RegisterControlVirtual(pMenuItemControl, $"miConfigPaths", "mSecureReader.TopMenu.Konfiguration.Pfade.Text", AppCore.CurrentSwitchName, .Text)
                    End With

                    If Not (miConfig.DropDownItems.Contains(miConfigPaths)) Then
                        miConfig.DropDownItems.Add(miConfigPaths)
                    End If
                    With miConfigNetwork
                        SetMenuItem(miConfigNetwork,
                                    LabelTools.Text("mSecureReader.TopMenu.Konfiguration.Netzwerk.Text", "Verbindungseinstellungen"),
                                    Datas.Instances(AppCore.CurrentSwitchName).ImageMenueKonfigurationVerbindungseinstellungen(My.Resources.workstation_network).Resize(24, 24), True)
                        ControlsHandler.RegisterControlVirtual(pMenuItemControl, $"miConfigNetwork", "mSecureReader.TopMenu.Konfiguration.Netzwerk.Text", AppCore.CurrentSwitchName, .Text)
                    End With

                    If Not (miConfig.DropDownItems.Contains(miConfigNetwork)) Then
                        miConfig.DropDownItems.Add(miConfigNetwork)
                    End If
                    With miConfigOptions
                        SetMenuItem(miConfigOptions,
                                    LabelTools.Text("mSecureReader.TopMenu.Konfiguration.Optionen.Text", "Optionen"),
                                    Datas.Instances(AppCore.CurrentSwitchName).ImageMenueKonfigurationOptionen(My.Resources.toolbox).Resize(24, 24), True)
                        ControlsHandler.RegisterControlVirtual(pMenuItemControl, $"miConfigOptions", "mSecureReader.TopMenu.Konfiguration.Optionen.Text", AppCore.CurrentSwitchName, .Text)
                    End With

                    If Not (miConfig.DropDownItems.Contains(miConfigOptions)) Then
                        miConfig.DropDownItems.Add(miConfigOptions)
                    End If
                    With miConfigFont
                        SetMenuItem(miConfigFont,
                                    LabelTools.Text("mSecureReader.TopMenu.Konfiguration.Schriftart.Text", "Schriftart"),
                                    Datas.Instances(AppCore.CurrentSwitchName).ImageMenueKonfigurationSchriftart(My.Resources.text_field).Resize(24, 24), True)
                        ControlsHandler.RegisterControlVirtual(pMenuItemControl, $"miConfigFont", "mSecureReader.TopMenu.Konfiguration.Schriftart.Text", AppCore.CurrentSwitchName, .Text)
                    End With

                    If Not (miConfig.DropDownItems.Contains(miConfigFont)) Then
                        miConfig.DropDownItems.Add(miConfigFont)
                    End If

                Catch ex As Exception
                    Datas.Instances(AppCore.CurrentSwitchName).AddProtocolAsync(srStammdaten.clsEnumeratorseProtocol_Type.ERR, $"FillMenues()#Config", $"Fail to display the Menues!", ex.Message)
                End Try

                'Info
                '-----------------------------------------------------------------------------------------------------------------------
                Try
                    ' The Info item is always built. Its entries below each have their own Try.
                    With miContents
                        SetMenuItem(miContents,
                                    LabelTools.Text("mSecureReader.TopMenu.Info.Text", "Infos"),
                                    Datas.Instances(AppCore.CurrentSwitchName).ImageMenueInfo(My.Resources.information).Resize(24, 24), True)
                        ControlsHandler.RegisterControlVirtual(pMenuItemControl, $"miContents", "mSecureReader.TopMenu.Info.Text", AppCore.CurrentSwitchName, .Text)
                    End With

                    If Not lsI.Contains(miContents) Then lsI.Add(miContents)

                Catch ex As Exception
                    Datas.Instances(AppCore.CurrentSwitchName).AddProtocolAsync(srStammdaten.clsEnumeratorseProtocol_Type.ERR, $"FillMenues()#Contents", $"Fail to display the Menues!", ex.Message)
                End Try

                Try
                    With miReaderInfos
                        ' The fallback text is built from the switch's SwitchName. For the
                        ' "default" switch, the "<SwitchName>-Reader" part is replaced
                        ' case-insensitively with "mSecureReader". For example, a SwitchName of
                        ' "Demo" turns "Über Demo-Reader" into "Über mSecureReader". A localized
                        ' text that lacks that substring is left unchanged.
                        Dim RegisterText = LabelTools.Text("mSecureReader.TopMenu.Info.Reader-Infos.Text", $"Über {Datas.Instances(AppCore.CurrentSwitchName).SwitchName}-Reader")
                        If AppCore.CurrentSwitchName.Equals("default", StringComparison.OrdinalIgnoreCase) Then RegisterText = Replace(RegisterText, $"{Datas.Instances(AppCore.CurrentSwitchName).SwitchName}-Reader", "mSecureReader", , , vbTextCompare)
                        SetMenuItem(miReaderInfos,
                                    RegisterText,
                                    Datas.Instances(AppCore.CurrentSwitchName).ImageMenueReaderInfos(My.Resources.rfq).Resize(24, 24), True)
                        ControlsHandler.RegisterControlVirtual(pMenuItemControl, $"miReaderInfos", "mSecureReader.TopMenu.Info.Reader-Infos.Text", AppCore.CurrentSwitchName, .Text)
                    End With

                    If Not (miContents.DropDownItems.Contains(miReaderInfos)) Then
                        miContents.DropDownItems.Add(miReaderInfos)
                    End If


                Catch ex As Exception
                    Datas.Instances(AppCore.CurrentSwitchName).AddProtocolAsync(srStammdaten.clsEnumeratorseProtocol_Type.ERR, $"FillMenues()#ReaderInfos", $"Fail to display the Menues!", ex.Message)
                End Try
                Try


                    With miCheckUpdate
                        Dim RegisterText = LabelTools.Text("mSecureReader.TopMenu.Info.Update-Check.Text", "Auf Update prüfen")
                        ' The same default-switch replacement is applied to the update-check text.
                        ' It changes only a text that contains "<SwitchName>-Reader".
                        If AppCore.CurrentSwitchName.Equals("default", StringComparison.OrdinalIgnoreCase) Then RegisterText = Replace(RegisterText, $"{Datas.Instances(AppCore.CurrentSwitchName).SwitchName}-Reader", "mSecureReader", , , vbTextCompare)
                        SetMenuItem(miCheckUpdate,
                                    RegisterText,
                                    Datas.Instances(AppCore.CurrentSwitchName).ImageMenueCheckUpdate(My.Resources.cloud_refresh).Resize(24, 24), True)
                        ControlsHandler.RegisterControlVirtual(pMenuItemControl, $"miCheckUpdate", "mSecureReader.TopMenu.Info.Update-Check.Text", AppCore.CurrentSwitchName, .Text)
                    End With

                    ' The item is always refreshed and registered, but it is added only when
                    ' AppCore.AppUpdateMessages is True. When the flag is False, this block does
                    ' not remove an item that is already there.
                    If (AppCore.AppUpdateMessages AndAlso Not (miContents.DropDownItems.Contains(miCheckUpdate))) Then
                        miContents.DropDownItems.Add(miCheckUpdate)
                    End If

                Catch ex As Exception
                    Datas.Instances(AppCore.CurrentSwitchName).AddProtocolAsync(srStammdaten.clsEnumeratorseProtocol_Type.ERR, $"FillMenues()#ReaderInfos", $"Fail to display the Menues!", ex.Message)
                End Try
                Try
                    With miHelp
                        SetMenuItem(miHelp,
                                    LabelTools.Text("mSecureReader.TopMenu.Info.Help.Text", $"Hilfe öffnen"),
                                    Datas.Instances(AppCore.CurrentSwitchName).ImageMenueHelp(My.Resources.list_style_numbered).Resize(24, 24), True)
                        ControlsHandler.RegisterControlVirtual(pMenuItemControl, $"miHelp", "mSecureReader.TopMenu.Info.Help.Text", AppCore.CurrentSwitchName, .Text)
                    End With

                    If (Not (miContents.DropDownItems.Contains(miHelp))) Then
                        miContents.DropDownItems.Add(miHelp)
                    End If
                Catch ex As Exception
                    Datas.Instances(AppCore.CurrentSwitchName).AddProtocolAsync(srStammdaten.clsEnumeratorseProtocol_Type.ERR, $"FillMenues()#Help", $"Fail to display the Menues!", ex.Message)
                End Try
                Try
                    ' The shop entry is built only for a switch other than "default". Its fallback
                    ' text uses AppCore.Instance(...).SwitchName, and its image is the provider
                    ' logo resized with a single argument. This block does not remove the entry
                    ' for the default switch.
                    If (Not (AppCore.CurrentSwitchName.Equals("default", StringComparison.OrdinalIgnoreCase))) Then
                        With miShop
                            SetMenuItem(miShop,
                                    LabelTools.Text("mSecureReader.TopMenu.Info.Shop.Text", $"{AppCore.Instance(AppCore.CurrentSwitchName).SwitchName}-Shop öffnen"),
                                    Datas.Instances(AppCore.CurrentSwitchName).ProviderLogo.Resize(24), True)
                            ControlsHandler.RegisterControlVirtual(pMenuItemControl, $"miShop", "mSecureReader.TopMenu.Info.Shop.Text", AppCore.CurrentSwitchName, .Text)
                        End With
                        If (Not (miContents.DropDownItems.Contains(miShop))) Then
                            miContents.DropDownItems.Add(miShop)
                        End If
                    End If
                Catch ex As Exception
                    Datas.Instances(AppCore.CurrentSwitchName).AddProtocolAsync(srStammdaten.clsEnumeratorseProtocol_Type.ERR, $"FillMenues()#Shop", $"Fail to display the Menues!", ex.Message)
                End Try

                ' This second SetMenu call receives the collected top-level items and runs only
                ' after every section has been attempted, whether each succeeded or logged an
                ' error.
                SetMenu(MainMenuStrip, True, True, lsI)

                ' Portfolio windows are appended only when logged in. Both the portfolio instance
                ' for the switch and its window list may be Nothing, and either case skips the
                ' append.
                If (isLoggedIn) Then
                    Dim portfolio = UcPortfolios.Instances(AppCore.CurrentSwitchName)
                    If (Not IsNothing(portfolio)) Then
                        Dim lsp = portfolio.GetPortfolioMenuWindows()
                        If (Not IsNothing(lsp)) Then
                            AddToMenu(lsp)
                        End If
                    End If
                End If
            End If

            ' Runs on every completed pass, including passes that skipped the rebuild, so font
            ' changes reach the menu without a key change.
            UpdateFonts(MainMenuStrip)

        Catch ex As Exception
            ' This outer handler catches errors outside the per-section handlers, such as the
            ' state checks or the final SetMenu, and logs them under the plain "FillMenues()" tag.
            Datas.Instances(AppCore.CurrentSwitchName).AddProtocolAsync(srStammdaten.clsEnumeratorseProtocol_Type.ERR, $"FillMenues()", $"Fail to display the Menues!", ex.Message)
        Finally
            ' CheckMenuAsync is started before the flag is cleared, on every path through the Try.
            CheckMenuAsync()
            IsBuildingMenue = False
        End Try
    End Sub
End Class

#End Region
