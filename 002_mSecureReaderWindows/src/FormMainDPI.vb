' This is the main reader window. On load it subscribes to the shared core events and to each
' instance's configuration and login events, sets the environment label, builds the menus and
' portfolios, and finally sets IsReady. On closing it saves settings and layout while still ready,
' then clears IsReady and registers the application end for all instances. The window's size,
' position and state are stored as JSON in MainWindow.cfg, one entry per screen, under the user
' path of the current switch name. The splitter width goes to MainSplitter.cfg in the same folder.
' IsReady gates saving, so nothing is written before the load has finished.
Imports System.IO
Imports System.Text.Json
Imports veldeDor.Library.mAppSettings
Imports veldeDor.Library.mExtenders
Imports veldeDor.Library.mExtenders.ExtendFilesystem
Imports veldeDor.Library.mExtenders.ExtendStrings
Imports mSecureReaderDataAccess
Imports veldeDor.Library.mUITools.Windows.UIs
Imports Telerik.WinControls
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.Docking
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormMainDPI
    Inherits _BaseForm

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Friend WithEvents menuMain As MenuStrip
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents UcPortfolio As UcPortfolio
    Friend WithEvents RadDock1 As Telerik.WinControls.UI.Docking.RadDock
    Friend WithEvents DocumentContainer1 As Telerik.WinControls.UI.Docking.DocumentContainer
    Friend WithEvents FontDialog1 As FontDialog
    Friend WithEvents Windows8Theme As Telerik.WinControls.Themes.Windows8Theme
    Friend WithEvents lblEnvironementInfo As Label

    Public ShowOfflineHandlerIfNeededOnOnlineStatusChangedToOffline As Boolean = False
    ''' <summary>
    ''' Backing field shared by _IsReady and IsReady; it starts False so no save can happen during
    ''' construction or an incomplete load.
    ''' </summary>
    Private __IsReady As Boolean = False
    Private IsBuildingMenue As Boolean = False
    ''' <summary>
    ''' Menu items are created together with the form; only the items declared WithEvents can have
    ''' Handles clauses bound to them.
    ''' </summary>
    Private miApp As New ToolStripMenuItem
    Private WithEvents miImportLicense As New ToolStripMenuItem
    Private WithEvents miImportDocument As New ToolStripMenuItem
    Private WithEvents miEnd As New ToolStripMenuItem
    Private miAdmin As New ToolStripMenuItem
    Private miInstances As New ToolStripMenuItem
    Private miConfig As New ToolStripMenuItem
    Private WithEvents miConfigLanguages As New ToolStripMenuItem
    Private WithEvents miConfigPaths As New ToolStripMenuItem
    Private WithEvents miConfigNetwork As New ToolStripMenuItem
    Private WithEvents miConfigOptions As New ToolStripMenuItem
    Private WithEvents miConfigFont As New ToolStripMenuItem
    Private miAnsicht As New ToolStripMenuItem
    Private WithEvents miAccounts As New ToolStripMenuItem
    Private WithEvents miPortfolio As New ToolStripMenuItem
    Private WithEvents miDeviceIds As New ToolStripMenuItem
    Private WithEvents miLicenses As New ToolStripMenuItem
    Private WithEvents miDocuments As New ToolStripMenuItem
    Private WithEvents miContents As New ToolStripMenuItem
    Private WithEvents miHelp As New ToolStripMenuItem
    Private WithEvents miReaderInfos As New ToolStripMenuItem
    Private WithEvents miCheckUpdate As New ToolStripMenuItem
    Private WithEvents miShop As New ToolStripMenuItem
    Private WithEvents miLabels As New ToolStripMenuItem
    Private menuKey As String = ""
    Private IsOpeningOfflineHandler As Boolean = False

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the designer
        ' components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Plain accessor on the backing field; unlike IsReady, it does not pass the value on to
    ''' AppCore.
    ''' </summary>
    Public Property _IsReady As Boolean
        Get
            Return __IsReady
        End Get
        Set(value As Boolean)
            __IsReady = value
        End Set
    End Property

    ''' <summary>
    ''' Setting this also writes AppCore.IsReady, so the shared core sees the same readiness as the
    ''' window.
    ''' </summary>
    Public Property IsReady As Boolean
        Get
            Return _IsReady
        End Get
        Set(value As Boolean)
            _IsReady = value
            AppCore.IsReady = value
        End Set
    End Property

    Private Sub FormMainDPI_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Inside the designer the method stops here, so no core or data calls are made.
        If AppCore.IsInDesignMode() Then Return

        ' The font is loaded before any label or menu is set up.
        mSecureReaderDataAccess.AppCore.LoadFont()

        AddHandler mSecureReaderDataAccess.AppCore.OnlineStatusChanged, AddressOf AppCore_OnlineStatusChanged
        AddHandler mSecureReaderDataAccess.AppCore.StatusChanged, AddressOf AppCore_StatusChanged
        AddHandler mSecureReaderDataAccess.AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged
        AddHandler App.ScaleFactorChanged, AddressOf App_ScaleFactorChanged

        ' Each instance's SwitchName is used as the key into both Datas.Instances and
        ' Services.Instances, so every instance in AppCore must have an entry in both.
        For Each inst In mSecureReaderDataAccess.AppCore.Instances
            AddHandler Datas.Instances(inst.SwitchName).ConfigurationRead, AddressOf ConfigurationRead
            AddHandler Services.Instances(inst.SwitchName).LogInStateChanged, AddressOf LogInStateChanged
        Next

        mSecureReaderDataAccess.AppCore.DebugMessage("CheckOnlineStatusAsync", mSecureReaderDataAccess.AppCore.CurrentSwitchName)
        ' The online check is started without waiting for it; its result arrives through
        ' OnlineStatusChanged, which is why that handler is attached above first.
        mSecureReaderDataAccess.AppCore.CheckOnlineStatusAsync()
        mSecureReaderDataAccess.AppCore.DebugMessage("SetLabelTextsAsync", mSecureReaderDataAccess.AppCore.CurrentSwitchName)
        ' Both branches show the current instance's AppTitle; only the two flags differ, True for
        ' a test environment or a development run and False otherwise.
        If mSecureReaderDataAccess.Services.Instances(mSecureReaderDataAccess.AppCore.CurrentSwitchName).IsTestEnvironement OrElse mSecureReaderDataAccess.AppCore.IsDevelopment Then
            ControlDelegates.SetLabel(lblEnvironementInfo, mSecureReaderDataAccess.Datas.Instances(mSecureReaderDataAccess.AppCore.CurrentSwitchName).AppTitle, Me.Font, lblEnvironementInfo.ForeColor, True, True, Nothing, "")
        Else
            ControlDelegates.SetLabel(lblEnvironementInfo, mSecureReaderDataAccess.Datas.Instances(mSecureReaderDataAccess.AppCore.CurrentSwitchName).AppTitle, Me.Font, lblEnvironementInfo.ForeColor, False, False, Nothing, "")
        End If
        SetLabelTexts()
        mSecureReaderDataAccess.AppCore.DebugMessage("FillMenuesAsync", mSecureReaderDataAccess.AppCore.CurrentSwitchName)
        ' The menus are filled without waiting, so the load continues while they are being built.
        FillMenuesAsync()

        ' These handlers let the core ask the window to open the import, documents manager or
        ' update info views.
        AddHandler mSecureReaderDataAccess.AppCore.OpenImportDocumentCalled, AddressOf OpenOrDisplayImportDocument
        AddHandler mSecureReaderDataAccess.AppCore.OpenDocumentsManagerCalled, AddressOf OpenOrDisplayDocumentsManager
        AddHandler mSecureReaderDataAccess.AppCore.OpenUpdateInfoCalled, AddressOf OpenOrDisplayUpdateInfo

        mSecureReaderDataAccess.AppCore.DebugMessage("FillPortfolios", mSecureReaderDataAccess.AppCore.CurrentSwitchName)
        FillPortfolios()

        ' The dock's context menu service is used to hook into the context menus that RadDock
        ' displays.
        Dim menuService As ContextMenuService = RadDock1.GetService(Of ContextMenuService)()
        AddHandler menuService.ContextMenuDisplaying, AddressOf menuService_ContextMenuDisplaying
        AddHandler menuService.ContextMenuItemClicked, AddressOf menuService_ContextMenuItemClicked
        ' The update check only runs when update messages are switched on in AppCore.
        If mSecureReaderDataAccess.AppCore.AppUpdateMessages Then
            mSecureReaderDataAccess.AppCore.DebugMessage("Update-Check", mSecureReaderDataAccess.AppCore.CurrentSwitchName)
            mSecureReaderDataAccess.AppCore.HasUpdate("")
        End If
        ' Readiness is set last, so saving becomes possible only after every load step above has
        ' run.
        IsReady = True
    End Sub
    Private Sub FormMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' With On Error Resume Next a failing step does not stop the remaining shutdown steps,
        ' including clearing IsReady and registering the application end.
        On Error Resume Next
        mSecureReaderDataAccess.AppCore.DebugMessage("AppCore_FormClosing", "Application is closing", "")
        ' SaveAll runs while IsReady is still True; swapping this call with the next line would
        ' make SaveAll skip all saving.
        SaveAll()
        IsReady = False
        mSecureReaderDataAccess.AppCore.RegisterAppEndAllInstances("", "")
    End Sub

    Public Sub SaveAll()
        ' Everything is skipped unless the form is ready; inside, On Error Resume Next lets one
        ' failing instance or save step continue to the next.
        If IsReady Then
            On Error Resume Next
            mSecureReaderDataAccess.AppCore.DebugMessage("AppCore_SaveAll", "Save all Settings", "")
            For Each inst In mSecureReaderDataAccess.AppCore.Instances
                mSecureReaderDataAccess.AppCore.DebugMessage("AppCore_SaveAll", "Save Settings for " & inst.SwitchName, inst.SwitchName)
                ' Each instance gets an Info protocol entry for the close, and then its own
                ' settings are saved with no form passed.
                mSecureReaderDataAccess.Datas.Instances(inst.SwitchName).AddProtocolAsync(srStammdaten.clsEnumeratorseProtocol_Type.Info,
                                                                                          "FormMain.SaveAll",
                                                                                          "Close",
                                                                                          "mSecureReader closed",
                                                                                          "", "", "", "", "", "", "", "", "", "", "")
                AppSettings.SaveSettingsForm(Nothing, False, inst.SwitchName, "")
            Next
            ' After the instances, the splitter and window layout are written, then this form's
            ' settings, and last the call with the True flag.
            SaveMainSplitterPosition()
            SaveWindowSizePositionAndState()
            AppSettings.SaveSettingsForm(Me, False, "", "")
            AppSettings.SaveSettingsForm(Nothing, True, "", "")
        End If
    End Sub
    ''' <summary>
    ''' Loads the font, then restores the window bounds and the splitter, then pulls the window back
    ''' onto the screen.
    ''' </summary>
    Private Sub RestoreAllNeeded()
        mSecureReaderDataAccess.AppCore.LoadFont()
        mSecureReaderDataAccess.AppCore.DebugMessage("RestoreAllNeeded", "Restore last Size and Position", "")
        LoadWindowSizePositionAndState(False)
        LoadMainSplitterPosition()
        EnsureMainWindowInsideScreen()
    End Sub
    ''' <summary>
    ''' Only a window that is not maximized is checked. Only a Top below the working area's bottom
    ''' edge or a Left beyond its right edge is reset to 0; negative values are left as they are.
    ''' Example: with a working area of Top 0 and Height 1040, a Top of 1200 exceeds 1040, so Top
    ''' becomes 0 while Left stays the same.
    ''' </summary>
    Private Sub EnsureMainWindowInsideScreen()
        mSecureReaderDataAccess.AppCore.DebugMessage("AppCore_EnsureMainWindowInsideScreen", "Check Size and Position against Screen", "")
        If Me.WindowState <> FormWindowState.Maximized Then
            Try
                Dim area As Rectangle = Screen.GetWorkingArea(Me)
                If Not IsNothing(area) Then
                    Dim newTop As Integer = Me.Top
                    Dim newLeft As Integer = Me.Left
                    Dim doSet As Boolean = False

                    If Me.Top > (area.Top + area.Height) Then
                        newTop = 0
                        doSet = True
                    End If
                    If Me.Left > (area.Left + area.Width) Then
                        newLeft = 0
                        doSet = True
                    End If

                    If doSet Then
                        Me.Top = newTop
                        Me.Left = newLeft
                    End If
                Else
                    mSecureReaderDataAccess.AppCore.DebugMessage("AppCore_EnsureMainWindowInsideScreen.Exception.no Screen", "Check Size and Position against Screen fail: Cannot get the Screen!", "")
                End If
            Catch ex As Exception
                mSecureReaderDataAccess.AppCore.DebugMessage("AppCore_EnsureMainWindowInsideScreen.Exception", "Check Size and Position against Screen fail: " & ex.Message, "")
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Returns the first screen whose working area intersects the given rectangle. If none matches
    ''' and orDefault is True, it returns the primary screen; otherwise it returns Nothing.
    ''' </summary>
    Private Function GetScreenByAera(ByVal aera As Rectangle, orDefault As Boolean) As Screen
        Dim result As Screen = Screen.AllScreens.Where(Function(x) IsNothing(aera) OrElse x.WorkingArea.IntersectsWith(aera)).FirstOrDefault

        If IsNothing(result) Then
            If orDefault Then
                result = Screen.AllScreens.Where(Function(x) x.Primary).FirstOrDefault
            End If
        End If

        Return result
    End Function
    ''' <summary>
    ''' Saves only while ready, and only if the window is maximized or larger than 499 by 299
    ''' pixels. For example, a normal window of 480 by 600 is not saved.
    ''' </summary>
    Private Sub SaveWindowSizePositionAndState()
        If IsReady Then
            mSecureReaderDataAccess.AppCore.DebugMessage("SaveWindowSizePositionAndState", "Save Size, Position and WindowState", "")
            Try
                Dim fullCfg As WindowConfig = Nothing
                Dim screenCfg As New WindowConfig.ScreenItem
                Dim currentCfg As New WindowConfig.ConfigItem

                If Me.WindowState = FormWindowState.Maximized OrElse (Me.Width > 499 AndAlso Me.Height > 299) Then
                    ' An existing file is read first so that entries for other screens are kept;
                    ' if this form's screen has no entry yet, one is added and looked up again.
                    If File.Exists(ConcatPath(Paths.UserPath, mSecureReaderDataAccess.AppCore.CurrentSwitchName & "\config\layouts\MainWindow.cfg")) Then
                        Dim cArea As Rectangle = Screen.GetWorkingArea(Me)
                        Dim cScreen As Screen = GetScreenByAera(cArea, True)
                        Try
                            fullCfg = System.Text.Json.JsonSerializer.Deserialize(Of WindowConfig)(ToFileInfo(ConcatPath(Paths.UserPath, mSecureReaderDataAccess.AppCore.CurrentSwitchName & "\config\layouts\MainWindow.cfg")).ToText(Nothing), mSecureReaderDataAccess.AppCore.GetSerializerOptionsInstance)
                            screenCfg = fullCfg.GetScreenCfg(Me)
                            If IsNothing(screenCfg) Then
                                fullCfg.AddScreen(cScreen)
                                screenCfg = fullCfg.GetScreenCfg(Me)
                            End If
                            screenCfg.Current.Calculate()
                            currentCfg = screenCfg.ConfigItem
                        Catch ex As Exception
                            mSecureReaderDataAccess.AppCore.DebugMessage("SaveWindowSizePositionAndState.Exception.A", "Save of Size, Position and WindowState fail: " & ex.Message, "")
                        End Try
                    End If

                    ' If the file is missing or could not be deserialized, a new WindowConfig is
                    ' used instead, and the file is then written again from scratch.
                    If IsNothing(fullCfg) Then
                        fullCfg = New WindowConfig
                        screenCfg = fullCfg.GetScreenCfg(Me)
                        screenCfg.Current.Calculate()
                        currentCfg = screenCfg.ConfigItem
                    End If

                    ' For a maximized or minimized window, the bounds already stored for the
                    ' screen are kept, because the form's own bounds would be the maximized or
                    ' minimized ones. Only a normal window takes its live bounds.
                    If Not Me.WindowState = FormWindowState.Normal Then
                        currentCfg.width = screenCfg.Current.Width
                        currentCfg.height = screenCfg.Current.Height
                        currentCfg.top = screenCfg.Current.Top
                        currentCfg.left = screenCfg.Current.Left
                    Else
                        currentCfg.width = Me.Width
                        currentCfg.height = Me.Height
                        currentCfg.top = Me.Top
                        currentCfg.left = Me.Left
                    End If
                    ' The scale factor, the current screen key and the window state are stored
                    ' with the bounds. Calculate is then run again, and the whole config is
                    ' serialized over the same file.
                    currentCfg.ScreenScaleFactor = App.ScaleFactor
                    fullCfg.SetCurrentScreen(screenCfg.Key)
                    currentCfg.windowstate = Me.WindowState
                    screenCfg.Current.Calculate()
                    ExtendStrings.SaveToFile(System.Text.Json.JsonSerializer.Serialize(fullCfg, mSecureReaderDataAccess.AppCore.GetSerializerOptionsInstance), ConcatPath(Paths.UserPath, mSecureReaderDataAccess.AppCore.CurrentSwitchName & "\config\layouts\MainWindow.cfg"), False, Nothing)
                Else
                    ' A window that is too small is only reported on the console; the existing
                    ' file stays unchanged.
                    Console.WriteLine("zu klein, um gespeichert zu werden")
                End If
            Catch ex As Exception
                mSecureReaderDataAccess.AppCore.DebugMessage("SaveWindowSizePositionAndState.Exception.B", "Save of Size, Position and WindowState fail: " & ex.Message, "")
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Uses the last used screen's entry first, then the entry for this form's screen, then the
    ''' entry looked up with Nothing. A missing file, or one that deserializes to Nothing, gives a
    ''' new WindowConfig with that default entry.
    ''' </summary>
    Public Sub LoadWindowSizePositionAndState(Optional noFullScreen As Boolean = False)
        mSecureReaderDataAccess.AppCore.DebugMessage("LoadWindowSizePositionAndState", "Load last Size, Position and WindowState", "")
        Dim fullCfg As WindowConfig = Nothing
        Dim screenCfg As WindowConfig.ScreenItem = Nothing
        Try
            If File.Exists(ConcatPath(Paths.UserPath, mSecureReaderDataAccess.AppCore.CurrentSwitchName & "\config\layouts\MainWindow.cfg")) Then
                fullCfg = System.Text.Json.JsonSerializer.Deserialize(Of WindowConfig)(ToFileInfo(ConcatPath(Paths.UserPath, mSecureReaderDataAccess.AppCore.CurrentSwitchName & "\config\layouts\MainWindow.cfg")).ToText(Nothing), mSecureReaderDataAccess.AppCore.GetSerializerOptionsInstance)
                If Not IsNothing(fullCfg) Then
                    screenCfg = fullCfg.GetScreenCfgLastUsed
                    If IsNothing(screenCfg) Then screenCfg = fullCfg.GetScreenCfg(Me)
                    If IsNothing(screenCfg) Then screenCfg = fullCfg.GetScreenCfg(Nothing)
                Else
                    fullCfg = New WindowConfig
                    screenCfg = fullCfg.GetScreenCfg(Nothing)
                End If
            Else
                fullCfg = New WindowConfig
                screenCfg = fullCfg.GetScreenCfg(Nothing)
            End If
            screenCfg.Current.Apply(Me, False)
        Catch ex As Exception
            ' On any failure the default entry of a fresh WindowConfig is applied instead; if that
            ' also fails, the form keeps its current bounds.
            mSecureReaderDataAccess.AppCore.DebugMessage("LoadWindowSizePositionAndState.Exception", "Restore last Size, Position and WindowState fail: " & ex.Message, "")
            Try
                fullCfg = New WindowConfig
                screenCfg = fullCfg.GetScreenCfg(Nothing)
                screenCfg.Current.Apply(Me, False)
            Catch ex2 As Exception
                mSecureReaderDataAccess.AppCore.DebugMessage("LoadWindowSizePositionAndState.Exception", "Restore last Size, Position and WindowState fallback-fail: " & ex2.Message, "")
            End Try
        End Try
        ' The screen check runs in every case, including after the fallback.
        EnsureMainWindowInsideScreen()
    End Sub
    ''' <summary>
    ''' The portfolio width is reverse scaled for the current DPI before it is stored, so the saved
    ''' value does not depend on the current scale. It is saved under the single key
    ''' SplitterDistance, and, unlike the window layout, this method does not check IsReady itself.
    ''' </summary>
    Private Sub SaveMainSplitterPosition()
        Dim currentCfg As New Dictionary(Of String, Object)
        currentCfg.Add("SplitterDistance", App.ScaleValueForCurrentDPIReverse(Me.UcPortfolio.Width))
        ExtendStrings.SaveToFile(System.Text.Json.JsonSerializer.Serialize(currentCfg, mSecureReaderDataAccess.AppCore.GetSerializerOptionsInstance), ConcatPath(Paths.UserPath, mSecureReaderDataAccess.AppCore.CurrentSwitchName & "\config\layouts\MainSplitter.cfg"), False, Nothing)
    End Sub
End Class
