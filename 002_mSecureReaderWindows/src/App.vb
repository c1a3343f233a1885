' Starts the desktop application and routes its requests to the main window. Main sets
' process-wide options (DPI awareness, the PDF library, the settings file extension, the language
' order), decides the debug mode, creates the main window, wires AppCore's events to handlers, and
' only then calls AppCore.Init and runs the message loop. Each handler passes its request through
' OnMasterWindow, which moves it onto the main window's UI thread. The module also holds the
' shared scale factor with its conversion helpers, and loads and saves grid layouts in per-switch
' folders.
Imports mSecureReaderDataAccess
Imports veldeDor.Library.mAppSettings
Imports veldeDor.Library.mExtenders
Imports veldeDor.Library.mUITools.Windows.UIs
Imports Telerik.WinControls.UI

Public Module App
    Public Event ScaleFactorChanged(ByVal factor As Double)

    ''' <summary>
    ''' Stays Nothing until InitializeFormMain runs in Main. Until then OnMasterWindow drops every
    ''' request.
    ''' </summary>
    Public Property MasterWindow As FormMainDPI = Nothing


    ''' <summary>
    ''' Starts at 1.0, so both conversion helpers return their input unchanged until a factor is
    ''' set.
    ''' </summary>
    Private _ScaleFactor As Double = 1.0

    Public Property ScaleFactor() As Double
        Get
            Return _ScaleFactor
        End Get
        Set(ByVal value As Double)
            ' The event is raised only on a real change, so setting the same value again notifies
            ' no one.
            If _ScaleFactor <> value Then
                _ScaleFactor = value
                RaiseEvent ScaleFactorChanged(_ScaleFactor)
            End If
        End Set
    End Property

    ''' <summary>
    ''' The empty body is never run. The runtime binds the call to the shcore.dll export of the same
    ''' name and returns its HRESULT as an Integer.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("shcore.dll")>
    Public Function SetProcessDpiAwareness(value As _Process_DPI_Awareness) As Integer
    End Function


    ''' <summary>
    ''' ReadOnly fixes only the list reference. Main fills the contents once at startup.
    ''' </summary>
    Public ReadOnly LanguagesSequences As New List(Of KeyValuePair(Of String, Short))()

    Public IsLabelsEditorInUse As Boolean = False

    <STAThread>
    Public Sub Main()
        ' WCF calls made on the UI thread wait there for replies Mono hands to the captured context: no WinForms context, no deadlock.
        WindowsFormsSynchronizationContext.AutoInstall = False
        ' DPI awareness is set for the whole process and must come before any window is created.
        ' The return code is not checked.
        ' shcore.dll exists on Windows only; elsewhere the call is skipped.
        Try : SetProcessDpiAwareness(_Process_DPI_Awareness.Process_System_DPI_Aware) : Catch ex As Exception : End Try

        ' The PDF library is initialized once, before any window is created, so later PDF work
        ' finds it ready.
        Patagames.Pdf.Net.PdfCommon.Initialize("YOUR-PDFIUM-LICENSE-KEY")

        AppSettings.SettingsFilesExtension = ".SrConfig"

        ' Pairs are added in order, each letter key with its sequence number 1 to 4.
        LanguagesSequences.Add(New KeyValuePair(Of String, Short)("D", 1))
        LanguagesSequences.Add(New KeyValuePair(Of String, Short)("F", 2))
        LanguagesSequences.Add(New KeyValuePair(Of String, Short)("I", 3))
        LanguagesSequences.Add(New KeyValuePair(Of String, Short)("E", 4))

        ' Debug mode is forced on when the config's EnableConsole holds True. If that value is
        ' Nothing, has no value, or is False, the "Debug" start argument decides, with False as
        ' the default.
        AppCore.DebugMode = If(IsNothing(AppCore.MasterConfigs.ConfigMixed.EnableConsole) OrElse Not AppCore.MasterConfigs.ConfigMixed.EnableConsole.HasValue OrElse Not AppCore.MasterConfigs.ConfigMixed.EnableConsole.Value, AppStartArguments.Argument("Debug", False), True)

        If AppCore.DebugMode Then
            ShowConsole()

            AppCore.DebugMessage("Paths", AppCore.CurrentSwitchName)
            AppCore.DebugMessage("===========================================================", AppCore.CurrentSwitchName)
            AppCore.DebugMessage("SettingsPath: " & Paths.SettingsPath(), AppCore.CurrentSwitchName)
            AppCore.DebugMessage("ApplicationPath: " & Paths.ApplicationPath(), AppCore.CurrentSwitchName)
            AppCore.DebugMessage("DataRootPath: " & Paths.DataRootPath(), AppCore.CurrentSwitchName)
            AppCore.DebugMessage("UserFilesPath: " & Paths.UserFilesPath(), AppCore.CurrentSwitchName)
            AppCore.DebugMessage("FilesPath: " & Paths.FilesPath(), AppCore.CurrentSwitchName)
            AppCore.DebugMessage("ImagesPath: " & Paths.ImagesPath(), AppCore.CurrentSwitchName)
            AppCore.DebugMessage("UserPath: " & Paths.UserPath(), AppCore.CurrentSwitchName)


            If Not IsNothing(AppCore.MasterConfigs.ConfigAppDir) Then
                AppCore.DebugMessage("MasterConfig.AppDir: " & CStr(AppCore.MasterConfigs.ConfigAppDir.GetConfigFilePath()), AppCore.CurrentSwitchName)
                AppCore.DebugMessage("MasterConfig: " & CStr(AppCore.MasterConfigs.ConfigAppDir.GetConfigFilePath().ToFileInfo().ToText(Nothing)), AppCore.CurrentSwitchName)
            End If

            If Not IsNothing(AppCore.MasterConfigs.ConfigSettingsDir) Then
                AppCore.DebugMessage("MasterConfig.SettingsDir: " & CStr(AppCore.MasterConfigs.ConfigSettingsDir.GetConfigFilePath()), AppCore.CurrentSwitchName)
                AppCore.DebugMessage("MasterConfig: " & CStr(AppCore.MasterConfigs.ConfigSettingsDir.GetConfigFilePath().ToFileInfo().ToText(Nothing)), AppCore.CurrentSwitchName)
            End If

            If Not IsNothing(AppCore.MasterConfigs.ConfigUserDir) Then
                AppCore.DebugMessage("MasterConfig.UserDir: " & CStr(AppCore.MasterConfigs.ConfigUserDir.GetConfigFilePath()), AppCore.CurrentSwitchName)
                AppCore.DebugMessage("MasterConfig: " & CStr(AppCore.MasterConfigs.ConfigUserDir.GetConfigFilePath().ToFileInfo().ToText(Nothing)), AppCore.CurrentSwitchName)
            End If

            AppCore.DebugMessage("===========================================================", AppCore.CurrentSwitchName)
        End If

        ' The window is only constructed here. It is not shown until Application.Run, so AppCore
        ' requests before that still reach a live form.
        InitializeFormMain()

        ' Paired with RegisterAppEndAllInstances in AppCore_EndApplication, which runs when
        ' AppCore asks the application to end.
        AppCore.RegisterAppStartAllInstances("", "")

        AppCore.DebugMessage("No Update found.", AppCore.CurrentSwitchName)
        AppCore.DebugMessage("Installed Version = " & AppCore.VersionString(""), AppCore.CurrentSwitchName)
        AppCore.DebugMessage("Online Version = " & AppCore.VersionOnlineString(""), AppCore.CurrentSwitchName)

        ' Every handler is attached before AppCore.Init, so any event AppCore raises during Init
        ' already finds its handler.
        AddHandler AppCore.EndApplication, AddressOf AppCore_EndApplication

        AddHandler AppCore.OpenConfigurationCalled, AddressOf AppCore_OpenConfigurationCalled
        AddHandler AppCore.OpenAccountManagerCalled, AddressOf AppCore_OpenAccountManagerCalled
        AddHandler AppCore.ShowPortfolioCalled, AddressOf AppCore_ShowPortfolioCalled
        AddHandler AppCore.OpenDeviceIdManagerCalled, AddressOf AppCore_OpenDeviceIdManagerCalled
        AddHandler AppCore.OpenLicensesManagerCalled, AddressOf AppCore_OpenLicensesManagerCalled
        AddHandler AppCore.OpenDocumentsManagerCalled, AddressOf AppCore_OpenDocumentsManagerCalled
        AddHandler AppCore.OpenLabelsEditorCalled, AddressOf AppCore_OpenLabelsEditorCalled
        AddHandler AppCore.OpenContentCalled, AddressOf AppCore_OpenContentCalled
        AddHandler AppCore.OpenImportLicenseCalled, AddressOf AppCore_OpenImportLicenseCalled
        AddHandler AppCore.OpenImportDocumentCalled, AddressOf AppCore_OpenImportDocumentCalled
        AddHandler AppCore.HandleInfoOverlayCalled, AddressOf AppCore_HandleInfoOverlayCalled

        AppCore.DebugMessage("EnableVisualStyles", AppCore.CurrentSwitchName)

        AppCore.DebugMessage("Init", AppCore.CurrentSwitchName)
        AppCore.Init()

        AppCore.DebugMessage("Start", AppCore.CurrentSwitchName)

        ' Blocks until MasterWindow closes. That closing is what ends the normal run.
        Application.Run(MasterWindow)
    End Sub

    Private Sub InitializeFormMain()
        MasterWindow = New FormMainDPI
    End Sub

    Public Sub CloseSplash()
        On Error Resume Next

    End Sub

    Private Sub AppCore_EndApplication(ByVal msg As String)
        ' The end is registered first, because the End statement below stops the process at once
        ' without raising form closing events.
        AppCore.RegisterAppEndAllInstances("", "")

        MessageBox.Show(msg, "Exception", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)

        End
    End Sub

    Private Sub AppCore_OpenConfigurationCalled(switchName As String, accountId As String, selectedTabName As String)
        OpenConfiguration(switchName, accountId, selectedTabName)
    End Sub

    Public Sub OpenConfiguration(switchName As String, accountId As String, selectedTabName As String)
        ' Only the tab name and switch name are passed on, in that order. The account id is not
        ' forwarded.
        OnMasterWindow(Sub() MasterWindow.OpenOrDisplaySettings(selectedTabName, switchName))
    End Sub

    Private Sub AppCore_OpenAccountManagerCalled(switchName As String, accountId As String)
        OnMasterWindow(Sub() MasterWindow.OpenOrDisplayAccountManager(switchName))
    End Sub

    Private Sub AppCore_ShowPortfolioCalled()
        OnMasterWindow(Sub() MasterWindow.ShowPortfolio())
    End Sub

    Private Sub AppCore_OpenDeviceIdManagerCalled(switchName As String, accountId As String)
        OnMasterWindow(Sub() MasterWindow.OpenOrDisplayDeviceIdManager(switchName, accountId))
    End Sub

    Private Sub AppCore_OpenLicensesManagerCalled(switchName As String, accountId As String)
        ' The window method takes the account id before the switch name, the reverse of the
        ' event's order.
        OnMasterWindow(Sub() MasterWindow.OpenOrDisplayLicenseManager(accountId, switchName))
    End Sub

    Private Sub AppCore_OpenDocumentsManagerCalled(switchName As String, accountId As String)
    End Sub

    Private Sub AppCore_OpenLabelsEditorCalled(switchName As String)
        OnMasterWindow(Sub() MasterWindow.OpenOrDisplayLabelsManager(switchName))
    End Sub

    Private Sub AppCore_OpenImportLicenseCalled(switchName As String, accountId As String)
        OnMasterWindow(Sub() MasterWindow.OpenOrDisplayImportLicense(switchName, accountId))
    End Sub

    Private Sub AppCore_OpenImportDocumentCalled(switchName As String, accountId As String)
    End Sub

    Private Sub AppCore_HandleInfoOverlayCalled(show As Boolean, message As String)
        OnMasterWindow(Sub() MasterWindow.HandleInfoOverlay(show, message))
    End Sub

    Private Sub AppCore_OpenContentCalled(switchName As String, accountId As String)
        OnMasterWindow(Sub() MasterWindow.OpenOrDisplayContents(switchName))
    End Sub

    ''' <summary>
    ''' AppCore raises its events from worker threads too: the main window's work runs on its UI thread.
    ''' </summary>
    Private Sub OnMasterWindow(action As Action)
        ' A request raised before the window exists is silently ignored rather than queued.
        If IsNothing(MasterWindow) Then Exit Sub
        If MasterWindow.InvokeRequired Then
            ' Invoke is synchronous: the raising thread waits until the window has finished the
            ' action.
            MasterWindow.Invoke(action)
        Else
            action()
        End If
    End Sub

    ''' <summary>
    ''' Created once on first use. Later calls only re-show it when it is hidden.
    ''' </summary>
    Private FormConsole As FormConsole = Nothing
    Private Sub ShowConsole()
        On Error Resume Next

        ' The check repeats Main's own test, so any other caller still gets no console outside
        ' debug mode.
        If Not AppCore.DebugMode Then Exit Sub

        If IsNothing(FormConsole) Then
            FormConsole = New FormConsole()
            FormConsole.ShowForm()
        ElseIf Not FormConsole.Visible Then
            FormConsole.SetForm("mSecure Reader Console", Nothing, True, True, -1, -1, True)
        End If
    End Sub

    ''' <summary>
    ''' Converts toward unscaled units and truncates toward zero. With a factor of 1.5, 100 becomes
    ''' 66. With a factor of 0.8 it multiplies instead, so 100 becomes 80.
    ''' </summary>
    Public Function ScaleValueForCurrentDPI(ByVal value As Integer) As Integer
        If ScaleFactor > 1.0 Then
            Return CInt(Math.Truncate(value / ScaleFactor))
        ElseIf ScaleFactor < 1.0 Then
            Return CInt(Math.Truncate(value * ScaleFactor))
        Else
            Return value
        End If
    End Function

    ''' <summary>
    ''' The counterpart of ScaleValueForCurrentDPI. With a factor of 1.5, 100 becomes 150. With 0.8,
    ''' 100 becomes 125. Truncation makes round trips lossy: 100 goes to 66 and back to 99.
    ''' </summary>
    Public Function ScaleValueForCurrentDPIReverse(ByVal value As Integer) As Integer
        If ScaleFactor > 1.0 Then
            Return CInt(Math.Truncate(value * ScaleFactor))
        ElseIf ScaleFactor < 1.0 Then
            Return CInt(Math.Truncate(value / ScaleFactor))
        Else
            Return value
        End If
    End Function
    Public Sub LoadGridLayout(grid As RadGridView, region As String, name As String, switchname As String)
        Try
            Dim flInfo As IO.FileInfo = Nothing
            ' Holding Shift skips the user's saved layout, so the application's own layout files
            ' are used instead.
            If Not My.Computer.Keyboard.ShiftKeyDown Then flInfo = New IO.FileInfo(Paths.UserPath().ConcatPath(switchname).ConcatPath("config\layouts\" & region & "\" & name & ".cfg"))
            ' The lookup falls back from the user folder for the switch, to the application folder
            ' for the switch, to the application's Default folder. The first file that exists
            ' wins.
            If IsNothing(flInfo) OrElse Not flInfo.Exists Then flInfo = New IO.FileInfo(Paths.ApplicationPath().ConcatPath("config\layouts\" & switchname & "\" & region & "\" & name & ".cfg"))
            If IsNothing(flInfo) OrElse Not flInfo.Exists Then flInfo = New IO.FileInfo(Paths.ApplicationPath().ConcatPath("config\layouts\Default\" & region & "\" & name & ".cfg"))

            ' If no candidate exists the grid keeps its current layout. Any exception while
            ' loading is swallowed by the empty Catch.
            If flInfo.Exists Then veldeDor.Library.mUITools.Windows.UIs.Telerik.ControlDelegates.LoadRadGridViewLayout(grid, flInfo.FullName)
        Catch ex As Exception

        End Try
    End Sub
    Public Sub SaveGridLayout(grid As RadGridView, region As String, name As String, switchname As String)
        ' Each failing statement is skipped and the next one runs, so a failed directory creation
        ' still leads to a save attempt and no error reaches the caller.
        On Error Resume Next

        ' This is the user folder that LoadGridLayout checks first, so a saved layout takes
        ' precedence on the next load unless Shift is held.
        Dim dirInfo As New IO.DirectoryInfo(Paths.UserPath().ConcatPath(switchname).ConcatPath("config\layouts\" & region & "\"))
        If Not dirInfo.Exists Then dirInfo.Create()
        grid.SaveLayout(dirInfo.FullName.ConcatPath(name & ".cfg"))
    End Sub

    ''' <summary>
    ''' The values 0 to 2 follow the Windows PROCESS_DPI_AWARENESS constants that
    ''' SetProcessDpiAwareness expects.
    ''' </summary>
    Public Enum _Process_DPI_Awareness As Integer
        Process_DPI_Unaware = 0
        Process_System_DPI_Aware = 1
        Process_Per_Monitor_DPI_Aware = 2
    End Enum
End Module
