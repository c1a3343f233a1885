' Acts as the process-wide hub that the rest of the program talks to. It loads the list of
' instances, one per switch name, from a semicolon-separated file and initialises the matching
' Services and Datas objects for each. It tracks which switch is current. It resolves option flags
' from a master config, then from marker files next to the application, then from per-switch user
' settings, and it relays events between the data layer and hosting UIs. Instances is loaded on
' first use or by Init, and most other members read it, so that load happens before anything else
' here works. Option Compare Text makes every = and Select Case string comparison in this file
' case-insensitive.
Option Compare Text
#Region "Imports"
Imports System.IO
Imports System.Timers.Timer
Imports Newtonsoft
Imports mSecureReaderDataAccess.srStammdaten
Imports System.Text.Json
Imports System.Text.Unicode
Imports System.Text.Encodings.Web
Imports System.Text.Json.Serialization
Imports System.Drawing.SystemFonts
Imports System.Reflection
Imports System.Management
Imports System.Security.AccessControl
Imports System.Net.NetworkInformation
Imports veldeDor.Library.mExtenders
Imports veldeDor.Library.mCrypto
Imports veldeDor.Library.mWmi
Imports veldeDor.Library.mOpenXml
Imports veldeDor.Library.mZIP
Imports veldeDor.Library.mAppSettings


#End Region
''' <summary>
''' Module members are shared by the whole process, so every field below is a single global state
''' seen by all callers and threads.
''' </summary>
Public Module AppCore

#Region "Events"
    ''' <summary>
    ''' Every DebugMessage overload ends by raising this event; if no host subscribes, messages go
    ''' nowhere.
    ''' </summary>
    Public Event DebugWrite(ByVal source As String, ByVal message As String, ByVal switchname As String)
    ''' <summary>
    ''' Raised only through SetStatus, which passes its arguments through unchanged.
    ''' </summary>
    Public Event StatusChanged(ByVal switchName As String, ByVal source As String, ByVal message As String, ByVal userState As Object)
    ''' <summary>
    ''' Raised only by the CurrentSwitchName setter, and only when the value really changes and is
    ''' not "default".
    ''' </summary>
    Public Event SwitchNameChanged(ByVal newSwitchName As String)
    ''' <summary>
    ''' Raised by InitInstances when the instances file is missing or holds only comment lines; the
    ''' module itself does not stop the process.
    ''' </summary>
    Public Event EndApplication(ByVal msg As String)
    ''' <summary>
    ''' Carries the whole instance list, not just the instance whose status changed.
    ''' </summary>
    Public Event OnlineStatusChanged(ByVal instanceInfos As List(Of Instance))
    Public Event LicenseItemProduktChanged(ByVal switchName As String, ByVal item As Items.LicenseItemProdukt)
    Public Event FontChanged(ByVal Font As Font)
    Public Event ScaleFactorChanged(ByVal factor As Double)
    ''' <summary>
    ''' Raised only through SetPathConfigChanged.
    ''' </summary>
    Public Event PathChanged(ByVal type As Items.LicenseItemProdukt.ePathType)
    ' mSecureReader General-Settings
    Public Property DebugMode As Boolean = False

    ''' <summary>
    ''' Gates SaveFont; until a host sets this to True, font changes raise FontChanged but nothing
    ''' is written, so LoadFont during startup does not rewrite Font.cfg.
    ''' </summary>
    Public IsReady As Boolean = False

    ''' <summary>
    ''' A new GUID string is generated once, when the module is first touched, and stays the same
    ''' for the life of the process.
    ''' </summary>
    Public Property SessionId As String = Guid.NewGuid.ToString

#End Region

#Region "private Members"
    ''' <summary>
    ''' Empty means "not resolved yet"; the CurrentSwitchName getter then fills it from the instance
    ''' flagged as default.
    ''' </summary>
    Private _CurrentSwitchName As String = String.Empty
    ''' <summary>
    ''' Created on first access to MasterConfigs and reused afterwards.
    ''' </summary>
    Private _MasterConfigs As MasterConfigsLoader = Nothing
    Private ReadOnly _CryptoPassword As String = "<CRYPTO_PASSWORD>"
    ''' <summary>
    ''' These lock flags start as True and are overwritten every time the matching option getter
    ''' runs, so they are only meaningful after that getter has been read.
    ''' </summary>
    Private _ProtocolizingCanBeChanged As Boolean = True
    Private _AutoUpdateSrlCanBeChanged As Boolean = True
    Private _AutoUpdateSrdsCanBeChanged As Boolean = True
    Private _AppUpdateMessagesCanBeChanged As Boolean = True
    ''' <summary>
    ''' Holds the first resolved proxy config; it is not resolved again when the switch changes.
    ''' </summary>
    Private _ProxyConfig As ProxyConfig = Nothing
    ''' <summary>
    ''' Stays Nothing until InitInstances or the Instance(...) property creates a list.
    ''' </summary>
    Private _Instances As List(Of Instance) = Nothing
    ''' <summary>
    ''' Starts as the system message box font; LoadFont uses its name, size and style as fallbacks
    ''' for any key missing from Font.cfg.
    ''' </summary>
    Private _Font As Font = MessageBoxFont
    ''' <summary>
    ''' Set by InitInstances; depending on the copy steps there, it ends up pointing at either the
    ''' user folder copy or the application folder copy.
    ''' </summary>
    Public Property InstancesFile As FileInfo = Nothing
#End Region

#Region "Properties"

    ''' <summary>
    ''' Len of Nothing or "" is 0, so those inputs return False without touching Instances; other
    ''' values are matched case-insensitively, which can trigger the first instance load.
    ''' </summary>
    Public Function IsSwitchName(value As String) As Boolean
        If CBool(Len(value)) Then
            Return Instances.Any(Function(m) m.SwitchName.Equals(value, StringComparison.OrdinalIgnoreCase))
        Else
            Return False
        End If
    End Function

    ''' <summary>The data instance of the current switch (Datas.Instances("")).</summary>
    Public ReadOnly Property CurrentDatas As DatasInstance
        Get
            Return Datas.Instances("")
        End Get
    End Property

    Public Property CurrentSwitchName As String
        Get
            ' The designer gets an empty name so that no settings or instance files are read at
            ' design time.
            If IsInDesignMode() Then Return String.Empty

            ' When the name is still unresolved, the first instance flagged IsDefault is taken.
            ' This path neither writes AppSettings nor raises SwitchNameChanged, unlike the
            ' setter. If no instance is flagged, the name stays empty until InitInstances assigns
            ' one.
            If Not CBool(Len(_CurrentSwitchName)) Then
                Dim inst As Instance = Instances.FirstOrDefault(Function(i) i.IsDefault = True)
                If Not IsNothing(inst) Then
                    _CurrentSwitchName = inst.SwitchName
                End If
            End If


            Return _CurrentSwitchName
        End Get
        Set(ByVal value As String)
            ' Under Option Compare Text, "Prod" and "PROD" count as equal, so a change only in
            ' letter case is ignored. "default", in any case, is never stored.
            If Not value = _CurrentSwitchName AndAlso Not value.Equals("default", StringComparison.OrdinalIgnoreCase) Then

                _CurrentSwitchName = value
                Debug.Print("currentSwitchName = " & value)
                ' Persisting the name lets the next start read it back in InitInstances, where it
                ' also selects which instances file is loaded.
                AppSettings.Switchname = value

                RaiseEvent SwitchNameChanged(value)

            End If
        End Set
    End Property

    Public ReadOnly Property MasterConfigs As MasterConfigsLoader
        Get
            If IsNothing(_MasterConfigs) Then
                ' Built from the application, settings and user folders; the ConfigMixed values
                ' read below all come from this one loader.
                _MasterConfigs = New MasterConfigsLoader(Paths.ApplicationPath(), Paths.SettingsPath(), Paths.UserPath())
            End If

            Return _MasterConfigs
        End Get
    End Property
    Public ReadOnly Property CryptoPassword As String
        Get
            Return _CryptoPassword
        End Get
    End Property
    ' mSecureReader-Options
    Public Property ProtocolizingCanBeChanged As Boolean
        Get
            Return _ProtocolizingCanBeChanged
        End Get
        Set(ByVal value As Boolean)
            _ProtocolizingCanBeChanged = value
        End Set
    End Property
    ''' <summary>
    ''' Precedence is master config first, then the marker file, then the per-switch user setting,
    ''' which defaults to True. For example, if no master value is set but
    ''' disableCustExperianceProgram.option exists, the result is False and
    ''' ProtocolizingCanBeChanged becomes False. Read this getter before ProtocolizingCanBeChanged,
    ''' because that flag is set here.
    ''' </summary>
    Public Property ProtocolizingEnabled As Boolean
        Get

            If IsInDesignMode() Then
                Return False
            Else
                If Not IsNothing(MasterConfigs.ConfigMixed.EnableCustomerExperianceProgram) Then
                    ProtocolizingCanBeChanged = False
                    Return MasterConfigs.ConfigMixed.EnableCustomerExperianceProgram
                Else
                    If File.Exists(ConcatPath(Paths.ApplicationPath(), $"disableCustExperianceProgram.option")) Then
                        ProtocolizingCanBeChanged = False
                        Return False
                    Else
                        ProtocolizingCanBeChanged = True
                        ' The setting is stored per switch, under the CurrentSwitchName in effect
                        ' at the time of the read.
                        Return AppSettings.SettingValue("mSecureReader.Config.Options.protocolize Events", True, , "Defines if Protocoll-Data willbe sent or not",,, CurrentSwitchName)
                    End If
                End If
            End If
        End Get
        Set(ByVal value As Boolean)
            ' The user setting is written even while a master value or marker file exists; in that
            ' case the getter keeps returning the locked value.
            AppSettings.SettingValue("mSecureReader.Config.Options.protocolize Events", True, , "Defines if Protocoll-Data willbe sent or not",,, CurrentSwitchName) = value
            ' The change is recorded as an Info protocol entry. Any exception is swallowed so that
            ' a logging failure never undoes the stored setting.
            Try
                Dim datasInst As DatasInstance = Datas.Instances()
                datasInst.AddProtocolAsync(clsEnumeratorseProtocol_Type.Info, "ProtocolizingEnabled()", "Protocol enabled", "", "", datasInst(False), value.ToString())
                datasInst = Nothing
            Catch ex As Exception
                ' Do nothing
            End Try
        End Set
    End Property
    Public Property AutoUpdateSrlCanBeChanged As Boolean
        Get
            Return _AutoUpdateSrlCanBeChanged
        End Get
        Set(ByVal value As Boolean)
            _AutoUpdateSrlCanBeChanged = value
        End Set
    End Property
    ''' <summary>
    ''' Same precedence as ProtocolizingEnabled, with marker file disableAutoUpdateSrl.option and a
    ''' user-setting default of False. The getter also sets AutoUpdateSrlCanBeChanged.
    ''' </summary>
    Public Property AutoUpdateSrl As Boolean
        Get

            If IsInDesignMode() Then
                Return False
            Else
                If Not IsNothing(MasterConfigs.ConfigMixed.EnableAutoUpdateLicense) Then
                    AutoUpdateSrlCanBeChanged = False
                    Return MasterConfigs.ConfigMixed.EnableAutoUpdateLicense
                Else
                    If File.Exists(ConcatPath(Paths.ApplicationPath(), $"disableAutoUpdateSrl.option")) Then
                        AutoUpdateSrlCanBeChanged = False
                        Return False
                    Else
                        AutoUpdateSrlCanBeChanged = True
                        Dim result As Boolean = AppSettings.SettingValue("mSecureReader.Config.Options.autoupdate Srl", False, , "Defines if the License-Data will be updated periodically",,, CurrentSwitchName)
                        Return result
                    End If
                End If
            End If
        End Get
        Set(ByVal value As Boolean)
            ' Written per current switch, then logged as an Info protocol entry with failures
            ' ignored.
            AppSettings.SettingValue("mSecureReader.Config.Options.autoupdate Srl", False, , "Defines if the License-Data will be updated periodically",,, CurrentSwitchName) = value

            Try
                Dim datasInst As DatasInstance = Datas.Instances()
                datasInst.AddProtocolAsync(clsEnumeratorseProtocol_Type.Info, "AutoUpdateSrl()", "AutoUpdate SRL", "", "", datasInst(False), value.ToString())
                datasInst = Nothing
            Catch ex As Exception
                ' Do nothing
            End Try
        End Set
    End Property
    Public Property AutoUpdateSrdsCanBeChanged As Boolean
        Get
            Return _AutoUpdateSrdsCanBeChanged
        End Get
        Set(ByVal value As Boolean)
            _AutoUpdateSrdsCanBeChanged = value
        End Set
    End Property
    ''' <summary>
    ''' Same precedence pattern, with marker file disableAutoUpdateSrd.option (no trailing s) and a
    ''' default of False. The getter sets AutoUpdateSrdsCanBeChanged.
    ''' </summary>
    Public Property AutoUpdateSrds As Boolean
        Get
            If IsInDesignMode() Then
                Return False
            Else
                If Not IsNothing(MasterConfigs.ConfigMixed.EnableAutoUpdateDocuments) Then
                    AutoUpdateSrdsCanBeChanged = False
                    Return MasterConfigs.ConfigMixed.EnableAutoUpdateDocuments
                Else
                    If File.Exists(ConcatPath(Paths.ApplicationPath(), $"disableAutoUpdateSrd.option")) Then
                        AutoUpdateSrdsCanBeChanged = False
                        Return False
                    Else
                        AutoUpdateSrdsCanBeChanged = True
                        Dim result As Boolean = AppSettings.SettingValue("mSecureReader.Config.Options.autoupdate Srds", False, , "Defines if the License-Data will be updated periodically",,, CurrentSwitchName)
                        Return result
                    End If
                End If
            End If
        End Get
        Set(ByVal value As Boolean)
            AppSettings.SettingValue("mSecureReader.Config.Options.autoupdate Srds", False, , "Defines if the License-Data will be updated periodically",,, CurrentSwitchName) = value
            Try
                Dim datasInst As DatasInstance = Datas.Instances()
                datasInst.AddProtocolAsync(clsEnumeratorseProtocol_Type.Info, "AutoUpdateSrds()", "AutoUpdate SRDs", "", "", datasInst(False), value.ToString())
                datasInst = Nothing
            Catch
                ' Do nothing
            End Try
        End Set
    End Property
    Public Property AppUpdateMessagesCanBeChanged As Boolean
        Get
            Return _AppUpdateMessagesCanBeChanged
        End Get
        Set(ByVal value As Boolean)
            _AppUpdateMessagesCanBeChanged = value
        End Set
    End Property
    ''' <summary>
    ''' Same precedence pattern, with marker file disableUpdateMessage.option and a default of True.
    ''' The getter sets AppUpdateMessagesCanBeChanged.
    ''' </summary>
    Public Property AppUpdateMessages As Boolean
        Get
            If IsInDesignMode() Then
                Return False
            Else
                If Not IsNothing(MasterConfigs.ConfigMixed.EnableUpdateNotification) Then
                    AppUpdateMessagesCanBeChanged = False
                    Return MasterConfigs.ConfigMixed.EnableUpdateNotification
                Else
                    If File.Exists(ConcatPath(Paths.ApplicationPath(), $"disableUpdateMessage.option")) Then
                        AppUpdateMessagesCanBeChanged = False
                        Return False
                    Else
                        AppUpdateMessagesCanBeChanged = True
                        Dim result As Boolean = AppSettings.SettingValue("mSecureReader.Config.Options.AppUpdate Messages", True, , "Defines if Application-Updates will be notified at StartUp or not",,, CurrentSwitchName)
                        Return result
                    End If
                End If
            End If
        End Get
        Set(ByVal value As Boolean)
            AppSettings.SettingValue("mSecureReader.Config.Options.AppUpdate Messages", True, , "Defines if Application-Updates will be notified at StartUp or not",,, CurrentSwitchName) = value
            Try
                Dim datasInst As DatasInstance = Datas.Instances()
                datasInst.AddProtocolAsync(clsEnumeratorseProtocol_Type.Info, "AppUpdateMessages()", "Update Messages", "", "", datasInst(False), value.ToString())
                datasInst = Nothing
            Catch
                ' Do nothing
            End Try
        End Set
    End Property


    ''' <summary>
    ''' Only meaningful after ProxyConfig has been read once, because that getter sets it. It is
    ''' True when the proxy comes from the master config or from the deployed Proxy.xml.
    ''' </summary>
    Public Property ProxyConfigEditDisabled As Boolean = False

    ''' <summary>
    ''' Resolved once, in this order: master config, then Proxy.xml in the application folder, then
    ''' a per-switch file under the user folder. Later reads return the cached object; assigning
    ''' Nothing through the setter makes the next read resolve again.
    ''' </summary>
    Public Property ProxyConfig As ProxyConfig
        Get
            If IsNothing(_ProxyConfig) Then
                If Not IsNothing(MasterConfigs.ConfigMixed.ProxyConfig) Then
                    _ProxyConfig = MasterConfigs.ConfigMixed.ProxyConfig
                    ProxyConfigEditDisabled = True
                    Return _ProxyConfig
                Else
                    If File.Exists(ConcatPath(Paths.ApplicationPath(), "Proxy.xml")) Then
                        ' Deployed
                        _ProxyConfig = New ProxyConfig($"{ConcatPath(Paths.ApplicationPath(), "\Proxy.xml")}", Constant.CryptoPassword)
                        ProxyConfigEditDisabled = True
                    Else
                        ' running als Addin
                        _ProxyConfig = New ProxyConfig(ConcatPath(Paths.UserPath(), $"{CurrentSwitchName}\config\Proxy.xml"), Constant.CryptoPassword)
                        ProxyConfigEditDisabled = False
                    End If
                End If
            End If
            Return _ProxyConfig
        End Get
        Set(ByVal value As ProxyConfig)
            _ProxyConfig = value
        End Set
    End Property


    Public ReadOnly Property Instances As List(Of Instance)
        Get
            ' Design time gets a fresh empty list on every call, and nothing is cached.
            If IsInDesignMode() Then Return New List(Of Instance)

            If IsNothing((_Instances)) Then
                ' The first access loads instances; Init calls InitInstances directly, which
                ' replaces the list again.
                InitInstances()
            End If
            Return _Instances
        End Get
    End Property
    ''' <summary>
    ''' Looks only in the list that is already loaded and never triggers InitInstances. It creates
    ''' an empty list when none exists, so Init or Instances must have run first for a lookup to
    ''' find anything. Names are matched case-insensitively; an unknown name returns Nothing.
    ''' </summary>
    Public ReadOnly Property Instance(ByVal switchName As String) As Instance
        Get
            If IsInDesignMode() Then
                Return Nothing
            Else

                If IsNothing(_Instances) Then
                    _Instances = New List(Of Instance)
                End If

                Dim result = _Instances.FirstOrDefault(Function(inst) inst.SwitchName.Equals(switchName, StringComparison.OrdinalIgnoreCase))

                If Not IsNothing(result) Then
                    Return result
                Else
                    Return Nothing
                End If
            End If
        End Get
    End Property
    ''' <summary>
    ''' No equality check: every assignment raises FontChanged and, once IsReady is True, rewrites
    ''' Font.cfg.
    ''' </summary>
    Public Property Font As Font
        Get
            Return _Font
        End Get
        Set(value As Font)
            _Font = value

            RaiseEvent FontChanged(_Font)
            SaveFont()
        End Set
    End Property

    ''' <summary>
    ''' Starts from the current font's values and overlays whatever Name, Size and Style keys the
    ''' per-switch Font.cfg JSON provides. Values arrive as JSON elements whose ToString gives their
    ''' raw text.
    ''' </summary>
    Public Sub LoadFont()
        Try
            Dim name As String = Font.FontFamily.Name
            Dim size As Single = Font.Size
            Dim style As FontStyle = Font.Style

            If File.Exists(ConcatPath(Paths.UserPath(), CurrentSwitchName & "\config\layouts\Font.cfg")) Then
                Dim dict As Dictionary(Of String, Object) = JsonSerializer.Deserialize(Of Dictionary(Of String, Object))(ConcatPath(Paths.UserPath(), CurrentSwitchName & "\config\layouts\Font.cfg").ToFileInfo.ToText(Nothing), GetSerializerOptionsInstance)
                If Not IsNothing(dict) AndAlso dict.ContainsKey("Name") Then
                    name = dict("Name").ToString
                End If

                If Not IsNothing(dict) AndAlso dict.ContainsKey("Size") Then
                    ' Val reads the leading number, so "9.75" gives 9.75. Non-numeric text gives
                    ' 0, which the Font constructor rejects, so the catch below leaves the font
                    ' unchanged.
                    size = Val(dict("Size").ToString)
                End If

                If Not IsNothing(dict) AndAlso dict.ContainsKey("Style") Then
                    ' Accepts either a name or the integer that SaveFont writes. Only single
                    ' styles are recognised; a stored combination such as 3 (bold plus italic)
                    ' matches no case and yields Regular.
                    Select Case dict("Style").ToString.ToLower
                        Case "bold", "1" : style = FontStyle.Bold
                        Case "italic", "2" : style = FontStyle.Italic
                        Case "strikeout", "8" : style = FontStyle.Strikeout
                        Case "underline", "4" : style = FontStyle.Underline
                        Case Else : style = FontStyle.Regular
                    End Select
                End If

            End If

            ' Assigning through the property raises FontChanged and calls SaveFont, which writes
            ' the file back only when IsReady is True.
            Font = New Font(name, size, style)
        Catch ex As Exception
            DebugMessage("AppCore.LoadFont.Exception.b", "Loading of Font-Settings fail (b): " & ex.Message, "")
        End Try
    End Sub

    Private Sub SaveFont()
        ' The style is saved as its integer value, which the numeric cases in LoadFont read back.
        If IsReady Then
            Dim dict As New Dictionary(Of String, Object) From {
                {"Name", Font.FontFamily.Name},
                {"Size", Font.Size},
                {"Style", CInt(Font.Style)}
            }
            JsonSerializer.Serialize(dict, GetSerializerOptionsInstance).SaveToFile(ConcatPath(Paths.UserPath(), CurrentSwitchName & "\config\layouts\Font.cfg"), False, Nothing)
        End If
    End Sub



    ''' <summary>
    ''' Each call subscribes to the language event again and reloads all instances.
    ''' </summary>
    Public Sub Init()
        If IsInDesignMode() Then Return

        AddHandler LanguageTools.LanguageChanged, AddressOf LanguageTools_LanguageChanged

        InitInstances()
    End Sub

    ''' <summary>
    ''' Picks the instances file, keeps a user-folder copy in step with the application-folder copy,
    ''' then creates one Instance per non-comment line and initialises its services and data. It
    ''' ends by making the default entry the current switch.
    ''' </summary>
    Private Sub InitInstances()
        If IsInDesignMode() Then Return

        ' The Debug start argument sets DebugMode; the default is False.
        DebugMode = AppStartArguments.Argument("Debug", False)


        ' The extension has to be set before AppSettings.Init so that the settings files are found
        ' under that extension.
        AppSettings.SettingsFilesExtension = ".SrConfig"
        AppSettings.Init()

        Dim switchName As String = AppSettings.Switchname
        ' The switch name becomes part of the file name. For example, "Beta" gives
        ' InstancesBeta.cfg, while "default" or an empty name gives Instances.cfg.
        If switchName.Equals("default", StringComparison.OrdinalIgnoreCase) Then switchName = String.Empty

        ' An InstanceFile start argument overrides the name stored in the global (switch-less)
        ' setting.
        Dim fn As String = AppStartArguments.Argument("InstanceFile", "")
        If Not CBool(Len(fn)) Then
            fn = AppSettings.SettingValue("mSecureReader.Instances.Filename", $"Instances{switchName}.cfg",, "Filename for the current Instances-Config",,, "")
        End If
        InstancesFile = ConcatPath(Paths.UserPath, "cfg\" & fn).ToFileInfo

        ' If there is no user copy, the application copy is used. If the user copy is older than
        ' the application copy, it is replaced. A missing application file reports a very early
        ' timestamp, so in that case the user copy is kept.
        If Not InstancesFile.Exists Then
            InstancesFile = ConcatPath(Paths.ApplicationPath(), "cfg\" & fn).ToFileInfo()
        Else
            If File.GetLastWriteTime(ConcatPath(Paths.ApplicationPath(), "cfg\" & fn)) > InstancesFile.LastWriteTime Then
                Try
                    InstancesFile.Delete()
                    File.Copy(ConcatPath(Paths.ApplicationPath(), "cfg\" & fn), InstancesFile.FullName, True)
                    ' FileInfo caches its state, so Refresh is needed before Exists and
                    ' LastWriteTime are read again below.
                    InstancesFile.Refresh()
                Catch ex As Exception
                    ' Do nothing
                End Try
            End If
        End If

        ' The previous list is discarded, so a repeated Init rebuilds every Instance object.
        _Instances = New List(Of Instance)


        ' When the chosen file is newer than the user copy, or the user copy does not exist, it is
        ' copied into the user cfg folder and InstancesFile is switched to that copy. Copy
        ' failures leave InstancesFile pointing at the source.
        If InstancesFile.Exists Then
            Dim userCfg As FileInfo = (ConcatPath(Paths.UserPath(), "cfg\" & fn)).ToFileInfo
            If Not userCfg.Directory.Exists Then
                Try
                    userCfg.Directory.Create()
                Catch
                    ' Do nothing
                End Try
            End If
            If Not userCfg.Exists OrElse userCfg.LastWriteTime < InstancesFile.LastWriteTime Then
                Try
                    InstancesFile.CopyTo(userCfg.FullName, True)
                    InstancesFile = userCfg
                    InstancesFile.Refresh()
                Catch
                    ' Do nothing
                End Try
            End If

            DebugMessage("Instances-File = '" & InstancesFile.FullName & "' (Exists = " & InstancesFile.Exists.ToString & ")", CurrentSwitchName)

            ' The file is read with the system default encoding and split on CR LF only, so a file
            ' with LF-only line endings arrives as a single line.
            Dim lines As List(Of String) = Split(ExtendFilesystem.ToText(InstancesFile, Text.Encoding.Default), vbNewLine).ToList()

            Dim cIsDefaultSwitchName As String = String.Empty

            Dim inst As Instance = Nothing
            Dim msg() As String = Nothing


            ' A file holding only lines that start with # counts as empty and ends the application
            ' through EndApplication.
            If lines.Any(Function(l) Not l.StartsWith("#")) Then
                For Each line As String In lines
                    If Not line.StartsWith("#") Then
                        ' The line format is SwitchName;IsDefault;Title;Url, and missing trailing
                        ' fields are left unset. For example, "Prod;1;Production" gives SwitchName
                        ' Prod, IsDefault True and Title Production.
                        msg = Split(line, ";")

                        inst = New Instance
                        With inst
                            .SwitchName = Trim(msg(0))

                            ' Only the first line flagged "1" becomes the default; later lines
                            ' flagged "1" stay non-default.
                            If msg.Length > 1 AndAlso Trim(msg(1)) = "1" AndAlso Not CBool(Len(cIsDefaultSwitchName)) Then
                                .IsDefault = True
                                cIsDefaultSwitchName = .SwitchName
                            End If

                            If msg.Length > 2 Then .Title = Trim(msg(2))
                            If msg.Length > 3 Then .Url = Trim(msg(3))

                            _Instances.Add(inst)


                            DebugMessage($"Init Services for '{.SwitchName}'", .SwitchName)
                            ' Services are initialised before Datas for each switch, and the
                            ' online-status handler is attached afterwards.
                            Services.Instances(.SwitchName).Init()
                            DebugMessage($"Init Datas for '{.SwitchName}'", .SwitchName)
                            Datas.Instances(.SwitchName).Init()

                            AddHandler Datas.Instances(.SwitchName).OnlineStatusChanged, AddressOf datas_OnlineStatusChanged

                        End With
                    End If
                Next

                ' When no line is flagged as default, the first instance becomes current.
                If Not CBool(Len(cIsDefaultSwitchName)) Then cIsDefaultSwitchName = _Instances.FirstOrDefault.SwitchName

                ' Goes through the setter, so the name is persisted to AppSettings and
                ' SwitchNameChanged is raised when it differs from the cached name.
                CurrentSwitchName = cIsDefaultSwitchName

            Else
                Dim msg1 As String = $"{InstancesFile.Name} found but it's empty!" & vbNewLine & "Application will be closed..."
                DebugMessage(msg1, CurrentSwitchName)

                RaiseEvent EndApplication(msg1)
            End If

        Else
            Dim msg As String = $"{InstancesFile.Name} not found!" & vbNewLine & "Application will be closed..."
            DebugMessage(msg, CurrentSwitchName)

            RaiseEvent EndApplication(msg)
        End If
    End Sub

    Public Sub CheckOnlineStatusAsync()
        ' Each call starts a new foreground thread, which keeps the process alive until its check
        ' finishes.
        Dim checkThread As New Threading.Thread(Sub() CheckOnlineStatus()) With {.Name = "CheckOnlineStatus()"}
        checkThread.Start()
    End Sub
    ''' <summary>
    ''' Stops and discards the running timer, asks every instance's service whether it is online
    ''' (raising events), then starts a new timer. On Error Resume Next lets a failing instance be
    ''' skipped while the rest are still checked.
    ''' </summary>
    Private Sub CheckOnlineStatus()
        If IsInDesignMode() Then Return


        Dim ret As String = ""

        On Error Resume Next


        If Not IsNothing(timeCheckOnlineState) Then
            timeCheckOnlineState.Stop()
            timeCheckOnlineState.Enabled = False
            timeCheckOnlineState = Nothing
        End If


        For Each i As Instance In Instances

            Dim si As ServiceInstance = Services.Instances(i.SwitchName)

            ' ret receives each instance's message in turn and is not used afterwards.
            si.IsOnline(True, ret)
        Next
        ' 180000 ms is three minutes between checks. Because timeCheckOnlineState is declared
        ' WithEvents, assigning the new timer here is what connects its Elapsed handler.
        timeCheckOnlineState = New Timers.Timer(180000)
        timeCheckOnlineState.Enabled = True
        timeCheckOnlineState.Start()
    End Sub

    Private WithEvents timeCheckOnlineState As Timers.Timer = Nothing

    ''' <summary>
    ''' Runs on a thread-pool thread and restarts the whole cycle, including replacing this timer.
    ''' </summary>
    Private Sub timeCheckOnlineState_Elapsed(sender As Object, e As Timers.ElapsedEventArgs) Handles timeCheckOnlineState.Elapsed
        CheckOnlineStatus()
    End Sub

    ''' <summary>
    ''' The instance that changed is ignored; subscribers always receive the full list.
    ''' </summary>
    Private Sub datas_OnlineStatusChanged(instance As Instance)

        RaiseEvent OnlineStatusChanged(Instances)

    End Sub

    Private _Replaces As List(Of KeyValuePair(Of String, String)) = Nothing
    ''' <summary>
    ''' The getter recreates an empty list whenever the field is Nothing, so setting Nothing clears
    ''' the entries.
    ''' </summary>
    Public Property Replaces As List(Of KeyValuePair(Of String, String))
        Get
            If IsNothing(_Replaces) Then
                _Replaces = New List(Of KeyValuePair(Of String, String))
            End If
            Return _Replaces
        End Get
        Set(value As List(Of KeyValuePair(Of String, String)))
            _Replaces = value
        End Set
    End Property
    ''' <summary>
    ''' Keys are compared with = under Option Compare Text, so "Name" replaces an existing "name".
    ''' When no key matches, FirstOrDefault yields an empty pair whose removal finds nothing, and
    ''' the call just appends. Reading Replaces first ensures _Replaces exists before the Remove and
    ''' Add below.
    ''' </summary>
    Public Sub SetReplacesItem(key As String, value As String)
        ' Update Entry if exists
        Dim oldEntry As KeyValuePair(Of String, String) = Replaces.FirstOrDefault(Function(m) m.Key = key)

        If Not IsNothing(oldEntry) Then
            _Replaces.Remove(oldEntry)
        End If

        _Replaces.Add(New KeyValuePair(Of String, String)(key, value))
    End Sub

    Public IsClosing As Boolean = False
#End Region

#Region "Functions"
    ''' <summary>
    ''' Only relays the arguments to StatusChanged subscribers.
    ''' </summary>
    Public Sub SetStatus(switchName As String, source As String, message As String, Optional userState As Object = Nothing)
        RaiseEvent StatusChanged(switchName, source, message, userState)
    End Sub

    Public Sub SetPathConfigChanged(type As Items.LicenseItemProdukt.ePathType)
        RaiseEvent PathChanged(type)
    End Sub

    ''' <summary>
    ''' True when the master config has KeepOffline set to True. Otherwise the presence of
    ''' OfflineOnly.cfg in the application folder decides. For example, KeepOffline False with the
    ''' file present still gives True.
    ''' </summary>
    Public ReadOnly Property OptionNeverGoOnline As Boolean
        Get
            Return If(IsNothing(MasterConfigs.ConfigMixed.KeepOffline) OrElse (Not MasterConfigs.ConfigMixed.KeepOffline.HasValue OrElse Not MasterConfigs.ConfigMixed.KeepOffline.Value), File.Exists(ConcatPath(Paths.ApplicationPath(), "OfflineOnly.cfg")), True)
        End Get
    End Property
    ''' <summary>
    ''' The offline option short-circuits before any service call. Exceptions become False, with
    ''' their message placed in returnMsg.
    ''' </summary>
    Public Function IsOnline(Optional raiseEvents As Boolean = False, Optional ByRef returnMsg As String = "") As Boolean
        Try

            If OptionNeverGoOnline() Then Return False

            Return Services.Instances().IsOnline(raiseEvents, returnMsg)
        Catch ex As Exception
            returnMsg = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Does not consult OptionNeverGoOnline; any exception maps to PcOffline, with the message
    ''' placed in returnMsg.
    ''' </summary>
    Public Function IsOnlineShop(raiseEvents As Boolean, Optional force As Boolean = False, Optional ByRef returnMsg As String = "") As ServiceInstance.eShopOnlineState

        Try
            Return Services.Instances().IsOnlineShop(raiseEvents, force, returnMsg)
        Catch ex As Exception
            returnMsg = ex.Message
            Return ServiceInstance.eShopOnlineState.PcOffline
        End Try
    End Function

    ''' <summary>
    ''' For each instance, label items are initialised before the start is registered, then
    ''' license-status and update-info handlers are attached. Calling this twice attaches the
    ''' handlers twice. On Error Resume Next moves on to the next statement after a failure.
    ''' </summary>
    Public Sub RegisterAppStartAllInstances(Optional appName As String = "", Optional appVersion As String = "")
        On Error Resume Next
        For Each inst As Instance In Instances
            Datas.Instances(inst.SwitchName).InitializeLabelItems()
            Datas.Instances(inst.SwitchName).RegisterAppStart(appName, appVersion)
            AddHandler Datas.Instances(inst.SwitchName).LoadLicenseStatus, AddressOf LoadLicense_status
            AddHandler Datas.Instances(inst.SwitchName).HasUpdateInfoCalled, AddressOf OpenUpdateInfo
        Next
    End Sub

    ''' <summary>
    ''' Registers only the start; unlike the all-instances version, it neither initialises labels
    ''' nor attaches handlers.
    ''' </summary>
    Public Sub RegisterAppStart(switchName As String, Optional appName As String = "", Optional appVersion As String = "")
        On Error Resume Next
        Datas.Instances(switchName).RegisterAppStart(appName, appVersion)
    End Sub
    Public Sub RegisterAppEndAllInstances(Optional appName As String = "", Optional appVersion As String = "")
        On Error Resume Next
        For Each inst As Instance In Instances
            Datas.Instances(inst.SwitchName).RegisterAppEnd(appName, appVersion)
        Next
    End Sub
    ''' <summary>
    ''' Has no error suppression, so exceptions reach the caller, unlike RegisterAppEndAllInstances.
    ''' </summary>
    Public Sub RegisterAppEnd(switchName As String, Optional appName As String = "", Optional appVersion As String = "")
        Datas.Instances(switchName).RegisterAppEnd(appName, appVersion)
    End Sub


    Public Event LanguageChanged(ByVal newLanguageId As Short)
    ''' <summary>
    ''' Attached in Init; it re-raises the language change to this module's own subscribers.
    ''' </summary>
    Private Sub LanguageTools_LanguageChanged(ByVal newLanguageId As Short)
        RaiseEvent LanguageChanged(newLanguageId)
    End Sub

    Private Sub LoadLicense_status(message As String, showAsOverlay As Boolean, userState As Object)
        ' The overlay is shown only when showAsOverlay is set and the message is not blank; every
        ' other status hides any overlay already shown.
        If showAsOverlay AndAlso CBool(Len(Trim(message))) Then
            HandleInfoOverlay(True, message)
        Else
            HandleInfoOverlay(False, String.Empty)
        End If
    End Sub
    Public Sub RaiseLicenseItemProduktChanged(switchName As String, item As Items.LicenseItemProdukt)
        RaiseEvent LicenseItemProduktChanged(switchName, item)
    End Sub
#End Region

#Region "Share-Functions (Use in Addins Only!)"
    Public Event OpenUpdateInfoCalled()
    ''' <summary>
    ''' Also attached to each instance's HasUpdateInfoCalled in RegisterAppStartAllInstances.
    ''' </summary>
    Public Sub OpenUpdateInfo()
        '   Uss Datas.Instances(switchName).HasUpdateInfoCalled event !
        RaiseEvent OpenUpdateInfoCalled()
    End Sub
    Public Event OpenImportDocumentCalled(switchName As String, accountId As String)
    ''' <summary>
    ''' These Open methods only raise events; a host UI must subscribe for anything to open.
    ''' </summary>
    Public Sub OpenImportDocument(switchName As String, accountId As String)
        RaiseEvent OpenImportDocumentCalled(switchName, accountId)
    End Sub
    Public Event OpenImportLicenseCalled(switchName As String, accountId As String)
    Public Sub OpenImportLicense(switchName As String, accountId As String)
        RaiseEvent OpenImportLicenseCalled(switchName, accountId)
    End Sub
    Public Event OpenContentCalled(switchName As String, accountId As String)
    Public Sub OpenContent(switchName As String, accountId As String)
        RaiseEvent OpenContentCalled(switchName, accountId)
    End Sub
    Public Sub OpenHelp(switchName As String)
        ' Unlike the event-only methods here, this one acts directly through the switch's Datas
        ' instance; StartShop below does the same.
        Datas.Instances(switchName).ExecuteAction(Nothing, "OpenHelp")
    End Sub
    Public Sub StartShop(switchName As String)
        Datas.Instances(switchName).ExecuteAction(Nothing, "StartShop")
    End Sub

    Public Event OpenConfigurationCalled(switchName As String, accountId As String, selectedTabName As String)
    Public Sub OpenConfiguration(switchName As String, accountId As String, selectedTabName As String)
        RaiseEvent OpenConfigurationCalled(switchName, accountId, selectedTabName)
    End Sub
    Public Event OpenDocumentsManagerCalled(switchName As String, accountId As String)
    Public Sub OpenDocumentsManager(switchName As String, accountId As String)
        RaiseEvent OpenDocumentsManagerCalled(switchName, accountId)
    End Sub
    Public Event OpenLicensesManagerCalled(switchName As String, accountId As String)
    Public Sub OpenLicensesManager(switchName As String, accountId As String)
        RaiseEvent OpenLicensesManagerCalled(switchName, accountId)
    End Sub
    Public Event OpenLabelsEditorCalled(switchName As String)
    Public Sub OpenLabelsEditor(switchName As String)
        RaiseEvent OpenLabelsEditorCalled(switchName)
    End Sub
    Public Event OpenDeviceIdManagerCalled(switchName As String, accountId As String)
    Public Sub OpenDeviceIdManager(switchName As String, accountId As String)
        RaiseEvent OpenDeviceIdManagerCalled(switchName, accountId)
    End Sub

    Public Event OpenAccountManagerCalled(switchName As String, accountId As String)
    Public Sub OpenAccountManager(switchName As String, accountId As String)
        RaiseEvent OpenAccountManagerCalled(switchName, accountId)
    End Sub

    Public Event ShowPortfolioCalled()
    Public Sub ShowPortfolio()
        RaiseEvent ShowPortfolioCalled()
    End Sub

    Public Event HandleInfoOverlayCalled(show As Boolean, message As String)
    Public Sub HandleInfoOverlay(show As Boolean, message As String)
        ' Debug.Print is compiled only into debug builds.
        Debug.Print($"HandleInfoOverlayCalled(show = {show.ToString}, message = '{message}')")
        RaiseEvent HandleInfoOverlayCalled(show, message)
    End Sub


#End Region

#Region "Handling-Reaction-Functions"

#End Region

#Region "Helper-Functions"

    ''' <summary>
    ''' Returns the fileversion of the Addinitself in structure mConstants.srStammdaten.enuReaderInfo
    ''' If the version of the addin is not set, the dll-Fileversion is returned
    ''' </summary>
    ''' <param name="switchName">Inqueery-SwitchName or Nothing for the CurrenSwitchName</param>
    ''' <returns>version of the addin in structure mConstants.srStammdaten.enuReaderInfo</returns>
    Public Function Version(Optional switchName As String = "") As srStammdaten.clsEnumeratorsstructReaderInfo
        ' An empty or Nothing switch name means the current switch.
        If Not CBool(Len(switchName)) Then switchName = CurrentSwitchName
        Return Datas.Instances(switchName).Version
    End Function

    ''' <summary>
    ''' Returns the fileversion of the Addinitself. 
    ''' If the version of the addin is not set, the dll-Fileversion is returned
    ''' </summary>
    ''' <param name="switchName">Inqueery-SwitchName or Nothing for the CurrenSwitchName</param>
    ''' <returns>version of the addin</returns>
    Public Function VersionString(Optional switchName As String = "") As String
        ' The argument is passed unchanged, including an empty string, with no substitution of the
        ' current switch.
        Return Datas.Instances(switchName).VersionString
    End Function

    ''' <summary>
    ''' Returns the online fileversion of the Addinitself in structure mConstants.srStammdaten.enuReaderInfo
    ''' </summary>
    ''' <param name="switchName">Inqueery-SwitchName or Nothing for the CurrenSwitchName</param>
    ''' <returns>online version of the addin  in structure mConstants.srStammdaten.enuReaderInfo</returns>
    Public Function VersionOnline(Optional switchName As String = "") As srStammdaten.clsEnumeratorsstructReaderInfo
        If Not CBool(Len(switchName)) Then switchName = CurrentSwitchName
        Return Datas.Instances(switchName).VersionOnline
    End Function

    ''' <summary>
    ''' Returns the online fileversion of the Addinitself.
    ''' </summary>
    ''' <param name="switchName">Inqueery-SwitchName or Nothing for the CurrenSwitchName</param>
    ''' <returns>online version of the addin</returns>
    Public Function VersionOnlineString(Optional switchName As String = "") As String
        Return Datas.Instances(switchName).VersionOnlineString
    End Function

    ''' <summary>
    ''' Returns if thrre is an online version available or not
    ''' </summary>
    ''' <param name="switchName">Inqueery-SwitchName or Nothing for the CurrenSwitchName</param>
    ''' <returns>True, if there is a newer version available, otherwise false</returns>
    Public Function HasUpdate(Optional switchName As String = "") As Boolean
        If Not CBool(Len(switchName)) Then switchName = CurrentSwitchName
        Return Datas.Instances(switchName).HasUpdate
    End Function


#Region "Protocolizing"

    ''' <summary>
    ''' Walks to the innermost exception and uses only its message; outer messages are dropped. Each
    ''' parameter is appended as "Key = Value" on its own line, and the final line break is trimmed.
    ''' For example, inner message "Access denied" with parameter ("file", "a.cfg") gives two lines.
    ''' </summary>
    Public Sub DebugMessage(ex As Exception, switchName As String, Optional parameters As List(Of KeyValuePair(Of String, String)) = Nothing)
        Dim message As String = String.Empty
        Dim iEx As Exception = ex
        Do While Not IsNothing(iEx.InnerException)
            iEx = iEx.InnerException
        Loop
        If Not message.Contains(iEx.Message) Then message &= iEx.Message & vbNewLine
        If Not IsNothing(parameters) Then
            For Each par As KeyValuePair(Of String, String) In parameters
                message &= par.Key & " = " & par.Value & vbNewLine
            Next
        End If

        If message.EndsWith(vbNewLine) Then message = message.SubString(0, Len(message) - Len(vbNewLine))

        DebugMessage("mSecureReader", message, switchName)
    End Sub
    ''' <summary>
    ''' Uses the module's fixed default source name.
    ''' </summary>
    Public Sub DebugMessage(message As String, switchName As String)
        DebugMessage("mSecureReader", message, switchName)
    End Sub
    Public Sub DebugMessage(source As String, ex As Exception, switchName As String, Optional parameters As List(Of KeyValuePair(Of String, String)) = Nothing)
        Dim message As String = String.Empty
        Dim iEx As Exception = ex
        Do While Not IsNothing(iEx.InnerException)
            iEx = iEx.InnerException
        Loop
        If Not message.Contains(iEx.Message) Then message &= iEx.Message & vbNewLine
        If Not IsNothing(parameters) Then
            For Each par As KeyValuePair(Of String, String) In parameters
                message &= par.Key & " = " & par.Value & vbNewLine
            Next
        End If

        If message.EndsWith(vbNewLine) Then message = message.SubString(0, Len(message) - Len(vbNewLine))

        DebugMessage(source, message, switchName)
    End Sub
    ''' <summary>
    ''' Every overload ends here; without DebugWrite subscribers nothing is written.
    ''' </summary>
    Public Sub DebugMessage(source As String, message As String, switchName As String)
        RaiseEvent DebugWrite(source, message, switchName)
    End Sub

#End Region

#Region "Shared-Env-Functions"
    Private _IsInDesignMode As TriState = TriState.UseDefault
    ''' <summary>
    ''' The result is cached after the first successful check. If the check throws, the cache stays
    ''' UseDefault, so the check is retried next time and False is returned meanwhile. The process
    ''' name is matched case-sensitively.
    ''' </summary>
    Public Function IsInDesignMode() As Boolean
        If _IsInDesignMode = TriState.UseDefault Then
            Try
                If Process.GetCurrentProcess.ProcessName.Equals("devenv") OrElse
                Componentmodel.LicenseManager.UsageMode = Componentmodel.LicenseUsageMode.Designtime Then
                    _IsInDesignMode = TriState.True
                Else
                    _IsInDesignMode = TriState.False
                End If
            Catch ex As Exception
                ' do nothing
            End Try
        End If
        Return _IsInDesignMode = TriState.True
    End Function
    Private _IsDevelopment As TriState = TriState.UseDefault
    ''' <summary>
    ''' True when the lowercased application path contains "mdm_solution"; the result is cached like
    ''' IsInDesignMode.
    ''' </summary>
    Public Function IsDevelopment() As Boolean
        If _IsDevelopment = TriState.UseDefault Then
            Try
                If Paths.ApplicationPath().ToLower.Contains("mdm_solution") Then
                    _IsDevelopment = TriState.True
                Else
                    _IsDevelopment = TriState.False
                End If
            Catch ex As Exception
                ' do nothing
            End Try
        End If
        Return _IsDevelopment = TriState.True
    End Function
#End Region
#Region "SaveAllSettings"
    ''' <summary>
    ''' Global settings are saved first, then each instance's settings, resource cache and path
    ''' settings. Steps that return False are logged as Err protocol entries and the loop continues,
    ''' while a thrown exception ends the loop and is written to the console.
    ''' </summary>
    Public Sub SaveAllSettings()
        If Not IsInDesignMode Then


            Try
                Dim errMsg As String = String.Empty
                If Not AppSettings.SaveSettingsForm(Nothing, True, "", errMsg) Then
                    Datas.Instances(CurrentSwitchName).AddProtocolAsync(clsEnumeratorseProtocol_Type.Err, "SaveAllSettings()", "AppGlobal-Settings not saved", errMsg)
                End If

                For Each inst As Instance In Instances
                    If Not AppSettings.SaveSettingsForm(Nothing, False, inst.SwitchName, errMsg) Then
                        Datas.Instances(inst.SwitchName).AddProtocolAsync(clsEnumeratorseProtocol_Type.Err, "SaveAllSettings()", "Settings not saved", errMsg,, inst.SwitchName)
                    End If
                    If Not Datas.Instances(inst.SwitchName).ResourceCacheHandler.Save(errMsg) Then
                        Datas.Instances(inst.SwitchName).AddProtocolAsync(clsEnumeratorseProtocol_Type.Err, "SaveAllSettings()", "Resource-Cache not saved", errMsg,, inst.SwitchName)
                    End If
                    Datas.Instances(inst.SwitchName).SavePathSettings()
                Next
            Catch ex As Exception
                Console.WriteLine(ex.Message)
            End Try
        End If
    End Sub

#End Region

    Public Function GetSerializerOptionsInstance() As JsonSerializerOptions
        ' A new options object is built on every call, so changes to one instance do not affect
        ' other callers.
        Dim lOptions As New JsonSerializerOptions

        With lOptions
            Dim encoder As JavaScriptEncoder = JavaScriptEncoder.Create(UnicodeRanges.BasicLatin, UnicodeRanges.Latin1Supplement)
            Dim converter As New List(Of JsonConverter)()


            .AllowTrailingCommas = True
            .PropertyNameCaseInsensitive = True
            .WriteIndented = True
            .IgnoreReadOnlyFields = True
            .IgnoreReadOnlyProperties = True
            .IncludeFields = True
            ' Null values are left out when writing, and trailing commas and any letter case of
            ' property names are accepted when reading.
            .DefaultIgnoreCondition = JsonIgnoreCondition.WhenWritingNull
            .Encoder = encoder
        End With

        Return lOptions
    End Function

#End Region


End Module
