' Hosts a tabbed settings page whose four child controls (languages, network proxy, storage paths,
' options) are configured for one switch name, falling back to the application's current switch.
' On load it builds the tab icons, localizes the tab titles on a background thread, and shows
' every page once so each child control loads and raises IsReady. Each IsReady handler sets a flag
' and calls ShowSelectedTab, which selects the requested page only once all four flags are set.
' Language changes from AppCore re-run the title localization until the control is disposed.
Option Compare Text

Imports mSecureReaderDataAccess
Imports mSecureReaderDataAccess.DataClasses
Imports veldeDor.Library.mUITools
Imports veldeDor.Library.mUITools.Windows.UIs
Imports veldeDor.Library.mExtenders

Public Class UcConfiguration
    Inherits _BaseControl

    Private ControlGuid As String = Guid.NewGuid.ToString
    ''' <summary>
    ''' Stays False until every page has been shown once in Load, so SelectedTabName's getter
    ''' ignores the tab selections made before then.
    ''' </summary>
    Private Property loaded As Boolean = False
    Private _SwitchName As String = String.Empty
    Public Property SwitchName() As String
        Get
            If AppCore.IsInDesignMode Then Return String.Empty
            ' An empty or "default" name is replaced by AppCore.CurrentSwitchName and cached, so
            ' later reads return that resolved name.
            If Len(_SwitchName) = 0 OrElse _SwitchName.Equals("default", StringComparison.OrdinalIgnoreCase) Then
                _SwitchName = AppCore.CurrentSwitchName
            End If
            Return _SwitchName
        End Get
        Set(value As String)
            ' Option Compare Text makes the = comparison case-insensitive, so "Main" and "MAIN"
            ' count as unchanged, and "default" is never stored.
            If _SwitchName = value OrElse value.Equals("default", StringComparison.OrdinalIgnoreCase) Then Exit Property
            _SwitchName = value
            ' Keeps the paths child control on the same switch as this control.
            If Not IsNothing(UcPathsConfigPerInstance) Then
                UcPathsConfigPerInstance.SwitchName = value
            End If
        End Set
    End Property
    Public Property AccountId As String = String.Empty

    Private Property _SelectedTabName As String = "pvLanguages"
    ''' <summary>
    ''' Reads the live selected tab only after load; before that it returns the stored name, so
    ''' designer assignments at startup are kept.
    ''' </summary>
    Public Property SelectedTabName() As String
        Get
            If Not IsNothing(pvSettings) _
               AndAlso Not IsNothing(pvSettings.SelectedTab) _
               AndAlso loaded Then
                ' ignore property assignments of designer when application starts
                _SelectedTabName = pvSettings.SelectedTab.Name
            End If
            Return _SelectedTabName
        End Get
        Set(value As String)
            ' The setter only records the name; the page is switched by ShowSelectedTab.
            If Not IsNothing(pvSettings) _
            AndAlso loaded Then
                _SelectedTabName = value
            Else
                _SelectedTabName = value
            End If
        End Set
    End Property

#Region "Control Events"
    Private Sub UcConfiguration_Load(sender As Object, e As EventArgs) Handles Me.Load
        If AppCore.IsInDesignMode Then Exit Sub
        ' The icon keys added here are the same keys SetLabelTexts assigns to the pages; each
        ' image is resized to 18 by 18 pixels.
        With Datas.Instances(SwitchName)
            imgLstTabIcons.Images.Add("language", .ImageMenueKonfigurationAnwendungssprachen(My.Resources.teacher).Resize(18, 18))
            imgLstTabIcons.Images.Add("network", .ImageMenueKonfigurationVerbindungseinstellungen(My.Resources.workstation_network).Resize(18, 18))
            imgLstTabIcons.Images.Add("paths", .ImageMenueKonfigurationSpeicherorte(My.Resources.folder_document2).Resize(18, 18))
            imgLstTabIcons.Images.Add("options", .ImageMenueKonfigurationOptionen(My.Resources.toolbox).Resize(18, 18))
        End With
        If Not IsNothing(UcPathsConfigPerInstance) Then
            UcPathsConfigPerInstance.SwitchName = SwitchName
        End If
        ' Removed again in UcConfiguration_Disposed, so AppCore stops calling back into a disposed
        ' control.
        AddHandler AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged
        SetLabelTextsAsync()

        ' A page's control loads, and raises IsReady, only once its page was shown, so each page is
        ' shown once here; ShowSelectedTab then selects the asked page.
        For Each page As TabPage In pvSettings.TabPages : pvSettings.SelectedTab = page : Next
        ' Set after the loop, so the pages cycled through above are not taken as the requested
        ' tab.
        loaded = True
        ShowSelectedTab()
    End Sub

    Private Sub UcConfiguration_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        RemoveHandler AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged
    End Sub

    Private Sub AppCore_LanguageChanged(newLanguageId As Short)
        SetLabelTextsAsync()
    End Sub

    Private Sub SetLabelTextsAsync()
        ' Titles are looked up off the UI thread; the pages are updated through ControlDelegates.
        Dim thread As New Threading.Thread(Sub() SetLabelTexts()) With {
            .Name = "SetLabelTexts()"
        }
        thread.Start()
    End Sub

    Private Sub SetLabelTexts()
        ' An error on one page's title skips to the next, so the remaining tabs still get their
        ' text and icon.
        On Error Resume Next
        With Datas.Instances(SwitchName)
            ' The page's current text is passed along with the label key and the switch name.
            ControlDelegates.SetTabControlPage(pvLanguages, LabelTools.Text("mSecureReader.FormConfiguration.gbLanguage.Text", pvLanguages.Text, , SwitchName), "language")
            ControlDelegates.SetTabControlPage(pvNetwork, LabelTools.Text("mSecureReader.FormConfiguration.gbNetwork.Text", pvNetwork.Text, , SwitchName), "network")
            ControlDelegates.SetTabControlPage(pvOptions, LabelTools.Text("mSecureReader.FormConfiguration.gbOptions.Text", pvOptions.Text, , SwitchName), "options")
            ControlDelegates.SetTabControlPage(pvPaths, LabelTools.Text("mSecureReader.FormConfiguration.gbPaths.Text", pvPaths.Text, , SwitchName), "paths")
        End With
    End Sub

    Private Sub UcLanguageConfig_Load(sender As Object, e As EventArgs) Handles UcLanguageConfig.Load
        On Error Resume Next
    End Sub

    Private CtrlLanguagesLoaded As Boolean = False
    Private Sub UcLanguageConfig_LanguagesLoaded() Handles UcLanguageConfig.IsReady
        CtrlLanguagesLoaded = True
        ShowSelectedTab()
    End Sub

    Private CtrlOptionsLoaded As Boolean = False
    Private Sub UcOptions_IsReady() Handles UcOptions.IsReady
        CtrlOptionsLoaded = True
        ShowSelectedTab()
    End Sub

    Private CtrlPathsLoaded As Boolean = False
    Private Sub UcPathsConfigPerInstance_IsReady() Handles UcPathsConfigPerInstance.IsReady
        CtrlPathsLoaded = True
        ShowSelectedTab()
    End Sub

    Private CtrlProxyLoaded As Boolean = False
    Private Sub UcProxyConfig_IsReady() Handles UcProxyConfig.IsReady
        CtrlProxyLoaded = True
        ShowSelectedTab()
    End Sub

    Public Sub ShowSelectedTab()
        On Error Resume Next
        ' Every IsReady handler and Load call this, so the selection happens on whichever call
        ' finds all four controls ready.
        If CtrlLanguagesLoaded AndAlso CtrlOptionsLoaded AndAlso CtrlPathsLoaded AndAlso CtrlProxyLoaded Then
            SelectedTabName = _SelectedTabName
            ' For example, "pvPaths" selects the paths page, while an empty or unknown name such
            ' as "pvFoo" falls to the languages page.
            Select Case _SelectedTabName
                Case NameOf(pvPaths) : ControlDelegates.SetTabControl(pvSettings, True, True, pvPaths)
                Case NameOf(pvNetwork) : ControlDelegates.SetTabControl(pvSettings, True, True, pvNetwork)
                Case NameOf(pvOptions) : ControlDelegates.SetTabControl(pvSettings, True, True, pvOptions)
                Case Else : ControlDelegates.SetTabControl(pvSettings, True, True, pvLanguages)
            End Select
        End If
        ' Runs whether or not the controls are ready, repainting the tab control and all four
        ' children at once.
        pvSettings.Refresh()
        pvSettings.Update()
        UcLanguageConfig.Refresh()
        UcLanguageConfig.Update()
        UcPathsConfigPerInstance.Refresh()
        UcPathsConfigPerInstance.Update()
        UcProxyConfig.Refresh()
        UcProxyConfig.Update()
        UcOptions.Refresh()
        UcOptions.Update()
    End Sub

#End Region
End Class
