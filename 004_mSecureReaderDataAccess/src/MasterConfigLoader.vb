' Reads Master.config JSON files from up to three directories and merges them into one
' MasterConfig. For each merged property, the value from the application directory wins, then the
' settings directory, then the user directory. MasterConfigLoader reads and deserializes a single
' file and records the source file on the result. PathSettings forwards most of its paths to the
' shared mAppSettings.Paths state, so reading or writing them acts outside the object. ProxyConfig
' keeps proxy options in a separate JSON file that it loads when constructed and writes on Save,
' passing the password through the mExtenders crypt helpers.
Imports veldeDor.Library

Public Class MasterConfigsLoader
    Public Property ConfigMixed As MasterConfig = Nothing
    Public Property ConfigAppDir As MasterConfig = Nothing
    Public Property ConfigSettingsDir As MasterConfig = Nothing
    Public Property ConfigUserDir As MasterConfig = Nothing
    ''' <summary>
    ''' Each of the three files is loaded on its own. A missing file leaves its property Nothing,
    ''' and a failed load is only printed, so merging still goes ahead with whatever did load.
    ''' </summary>
    Public Sub New(appDir As String, settingsDir As String, userDir As String)
        Dim configFilepath = mExtenders.ConcatPath(appDir, "Master.config")
        Try
            If System.IO.File.Exists(configFilepath) Then
                ConfigAppDir = New MasterConfigLoader(New System.IO.FileInfo(configFilepath)).Config
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message)
        End Try

        configFilepath = mExtenders.ConcatPath(settingsDir, "Master.config")
        Try
            If System.IO.File.Exists(configFilepath) Then
                ConfigSettingsDir = New MasterConfigLoader(New System.IO.FileInfo(configFilepath)).Config
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message)
        End Try

        configFilepath = mExtenders.ConcatPath(userDir, "Master.config")
        Try
            If System.IO.File.Exists(configFilepath) Then
                ConfigUserDir = New MasterConfigLoader(New System.IO.FileInfo(configFilepath)).Config
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message)
        End Try

        ' This has to run after all three loads, because GetBestValue reads them. Only these nine
        ' properties are merged: SettingsPath, UserPath and the other plain path strings stay
        ' Nothing. No source file is set, so GetConfigFilePath on the result returns "".
        ConfigMixed = New MasterConfig With {
            .InitialLanguageCode = GetBestValue(Of String)("InitialLanguageCode"),
            .PathSettings = GetBestValue(Of PathSettings)("PathSettings"),
            .ProxyConfig = GetBestValue(Of ProxyConfig)("ProxyConfig"),
            .EnableUpdateNotification = GetBestValue(Of Boolean?)("EnableUpdateNotification"),
            .EnableAutoUpdateDocuments = GetBestValue(Of Boolean?)("EnableAutoUpdateDocuments"),
            .EnableAutoUpdateLicense = GetBestValue(Of Boolean?)("EnableAutoUpdateLicense"),
            .EnableCustomerExperianceProgram = GetBestValue(Of Boolean?)("EnableCustomerExperianceProgram"),
            .KeepOffline = GetBestValue(Of Boolean?)("KeepOffline"),
            .EnableConsole = GetBestValue(Of Boolean?)("EnableConsole")
            }
    End Sub

    ''' <summary>
    ''' Falls back by priority, treating Nothing and "" as unset. For a Boolean? property, False
    ''' counts as a value. For example, if the app file has EnableConsole false and the user file
    ''' has true, the result is False. If a lookup throws, the value found so far is returned.
    ''' </summary>
    Private Function GetBestValue(Of T)(propertyname As String) As T
        Dim result As T = Nothing
        Try
            If Not IsNothing(ConfigAppDir) Then result = mExtenders.ExtendObjects.GetPropertyValue(Of T)(ConfigAppDir, propertyname, Nothing)
            ' OrElse short-circuits, so GetType is only called on a non-Nothing result.
            If IsNothing(result) OrElse (result.GetType Is GetType(String) AndAlso result.ToString = "") Then
                If Not IsNothing(ConfigSettingsDir) Then result = mExtenders.ExtendObjects.GetPropertyValue(Of T)(ConfigSettingsDir, propertyname, Nothing)
            End If
            If IsNothing(result) OrElse (result.GetType Is GetType(String) AndAlso result.ToString = "") Then
                If Not IsNothing(ConfigUserDir) Then result = mExtenders.ExtendObjects.GetPropertyValue(Of T)(ConfigUserDir, propertyname, Nothing)
            End If
        Catch ex As Exception
            Console.WriteLine(ex.Message)
        End Try
        Return result
    End Function
End Class
Public Class MasterConfigLoader

    Private Property _ConfigFile As System.IO.FileInfo = Nothing
    ''' <summary>
    ''' Assigning this property loads the file immediately. Writing the backing _ConfigFile instead
    ''' would skip the load.
    ''' </summary>
    Private Property ConfigFile As System.IO.FileInfo
        Get
            Return _ConfigFile
        End Get
        Set(value As System.IO.FileInfo)
            _ConfigFile = value
            LoadConfig()
        End Set
    End Property

    Public Property Config As MasterConfig = Nothing

    Public Sub New()
        ' The parameterless form reads Master.config next to the running application.
        ConfigFile = New System.IO.FileInfo(System.IO.Path.Combine(My.Application.Info.DirectoryPath, "Master.config"))
    End Sub

    Public Sub New(ConfigFile As System.IO.FileInfo)
        Me.ConfigFile = ConfigFile
    End Sub

    ''' <summary>
    ''' Nothing here is caught: a missing file or invalid JSON throws to the caller.
    ''' MasterConfigsLoader catches and prints such failures.
    ''' </summary>
    Public Sub LoadConfig()
        Dim jsonString = System.IO.File.ReadAllText(ConfigFile.FullName)
        Config = System.Text.Json.JsonSerializer.Deserialize(Of MasterConfig)(jsonString)
        ' ConfigFile is non-public, so System.Text.Json neither reads nor writes it. The path is
        ' attached only after deserializing.
        Config.SetConfigFile(ConfigFile)
    End Sub

End Class
Public Class MasterConfig

    Private Property ConfigFile As System.IO.FileInfo = Nothing
    Public Sub SetConfigFile(configFile As IO.FileInfo)
        Me.ConfigFile = configFile
    End Sub
    ''' <summary>
    ''' Returns "" when no file was attached, as for the merged ConfigMixed.
    ''' </summary>
    Public Function GetConfigFilePath() As String
        Dim result As String
        If Not IsNothing(ConfigFile) Then
            result = ConfigFile.FullName
        Else
            result = ""
        End If
        Return result
    End Function

    Public Property InitialLanguageCode As String
    Public Property PathSettings As PathSettings
    Public Property SettingsPath As String
    Public Property UserPath As String
    Public Property DataRootPath As String
    Public Property UserFilesPath As String
    Public Property FilesPath As String
    Public Property ImagesPath As String

    Public Property ProxyConfig As ProxyConfig

    Public Property EnableUpdateNotification As Boolean?
    Public Property EnableAutoUpdateDocuments As Boolean?
    Public Property EnableAutoUpdateLicense As Boolean?
    Public Property EnableCustomerExperianceProgram As Boolean?
    Public Property EnableConsole As Boolean?
    Public Property KeepOffline As Boolean?

End Class
Public Class PathSettings
    ''' <summary>
    ''' These two start as the literal "&lt;default&gt;" unless the JSON supplies a value.
    ''' </summary>
    Public Property LocalDocumentsPath As String = "<default>"
    Public Property CentralDocumentsPath As String = ""

    Public Property BaseDataPath As String = "<default>"
    ''' <summary>
    ''' The setter writes into mAppSettings.Paths. Deserializing JSON that contains DataRootPath, or
    ''' any of the four path properties below, therefore changes the shared paths as a side effect.
    ''' Serializing reads the current shared values rather than anything stored in this object.
    ''' </summary>
    Public Property DataRootPath As String
        Get
            Return mAppSettings.Paths.DataRootPath()
        End Get
        Set(value As String)
            mAppSettings.Paths.OverwriteDataRootPath(value)
        End Set
    End Property
    Public Property UserFilesPath As String
        Get
            Return mAppSettings.Paths.UserFilesPath()
        End Get
        Set(value As String)
            mAppSettings.Paths.OverwriteUserFilesPath(value)
        End Set
    End Property
    Public Property UserPath As String
        Get
            Return mAppSettings.Paths.UserPath()
        End Get
        Set(value As String)
            mAppSettings.Paths.OverwriteUserPath(value)
        End Set
    End Property
    Public Property FilesPath As String
        Get
            Return mAppSettings.Paths.FilesPath()
        End Get
        Set(value As String)
            mAppSettings.Paths.OverwriteFilesPath(value)
        End Set
    End Property
    Public Property ImagesPath As String
        Get
            Return mAppSettings.Paths.ImagesPath()
        End Get
        Set(value As String)
            mAppSettings.Paths.OverwriteImagesPath(value)
        End Set
    End Property

End Class
Public Class ProxyConfig
    ''' <summary>
    ''' Being private, these are never serialized. They are set only by the two-argument
    ''' constructor, so an instance deserialized inside MasterConfig keeps the initial values.
    ''' </summary>
    Private Property ConfigFilePath As String = ""
    Private Property CryptoPassword As String = ""
    Public Property useProxy As Boolean = False
    Public Property proxyType As String = "default"
    Public Property host As String = ""
    Public Property port As Integer = 8080
    Public Property url As String = ""
    Public Property useCredentials As Boolean = False
    Public Property username As String = ""
    Private Property _password As String = ""
    ''' <summary>
    ''' Both the getter and the setter run the value through DecryptItWhenNeeded, and null or empty
    ''' input is stored as "". Save turns _password back through CryptItWhenNeeded.
    ''' </summary>
    Public Property password As String
        Get
            Return mExtenders.DecryptItWhenNeeded(_password, CryptoPassword)
        End Get
        Set(value As String)
            If Not String.IsNullOrEmpty(value) Then
                _password = mExtenders.DecryptItWhenNeeded(value, CryptoPassword)
            Else
                _password = ""
            End If
        End Set
    End Property

#Region "ProxyConfig Save and Load"
    ''' <summary>
    ''' Used when System.Text.Json builds a ProxyConfig inside MasterConfig. It loads nothing.
    ''' </summary>
    Public Sub New()

    End Sub
    Public Sub New(proxyConfigFilePath As String, cryptoPassword As String)
        Me.ConfigFilePath = proxyConfigFilePath
        Me.CryptoPassword = cryptoPassword
        Me.Load()
    End Sub

    ''' <summary>
    ''' Every key is optional, and an absent key keeps its default: with no "port" key, port stays
    ''' 8080. If a conversion fails, the inner Catch ends the reading at that key. Keys read before
    ''' it keep their loaded values, and later keys keep their defaults.
    ''' </summary>
    Private Sub Load()
        AppCore.DebugMessage("ProxyConfig", "Load", "")
        Try
            Dim dictionary As Dictionary(Of String, Object) = New Dictionary(Of String, Object)
            If System.IO.File.Exists(Me.ConfigFilePath) Then
                Try
                    dictionary = System.Text.Json.JsonSerializer.Deserialize(Of Dictionary(Of String, Object))(mExtenders.ToText(mExtenders.ToFileInfo(Me.ConfigFilePath), Nothing), AppCore.GetSerializerOptionsInstance())

                    ' Values are converted from their ToString text with CBool and CInt, so a
                    ' non-boolean or non-numeric entry throws here.
                    If Not IsNothing(dictionary) AndAlso dictionary.ContainsKey("useProxy") Then useProxy = CBool(dictionary("useProxy").ToString)
                    If Not IsNothing(dictionary) AndAlso dictionary.ContainsKey("proxyType") Then proxyType = dictionary("proxyType").ToString
                    If Not IsNothing(dictionary) AndAlso dictionary.ContainsKey("host") Then host = dictionary("host").ToString
                    If Not IsNothing(dictionary) AndAlso dictionary.ContainsKey("port") Then port = CInt(dictionary("port").ToString)
                    If Not IsNothing(dictionary) AndAlso dictionary.ContainsKey("url") Then url = dictionary("url").ToString
                    If Not IsNothing(dictionary) AndAlso dictionary.ContainsKey("useCredentials") Then useCredentials = CBool(dictionary("useCredentials").ToString)
                    If Not IsNothing(dictionary) AndAlso dictionary.ContainsKey("username") Then username = dictionary("username").ToString
                    ' This goes through the public password setter, so the stored value passes
                    ' through DecryptItWhenNeeded.
                    If Not IsNothing(dictionary) AndAlso dictionary.ContainsKey("password") Then password = dictionary("password").ToString
                Catch ex As System.Exception
                    AppCore.DebugMessage("ProxyConfig.Load.Exception.A", "Load of Proxy-Config fail: " & ex.Message, "")
                End Try
            End If
        Catch ex As System.Exception
            AppCore.DebugMessage("ProxyConfig.Load.Exception.B", "Load of Proxy-Config fail: " & ex.Message, "")
        End Try
    End Sub

    ''' <summary>
    ''' Writes the same eight keys that Load reads, with the password encrypted by CryptItWhenNeeded
    ''' when the helper decides to. Any failure is only logged, so callers are not told when a save
    ''' fails.
    ''' </summary>
    Public Sub Save()
        Try
            mExtenders.SaveToFile(System.Text.Json.JsonSerializer.Serialize(New Dictionary(Of String, Object) From {
                                    {"useProxy", Me.useProxy},
                                    {"proxyType", Me.proxyType},
                                    {"host", Me.host},
                                    {"port", Me.port},
                                    {"url", Me.url},
                                    {"useCredentials", Me.useCredentials},
                                    {"username", Me.username},
                                    {"password", mExtenders.CryptItWhenNeeded(_password, CryptoPassword)}
                                }, AppCore.GetSerializerOptionsInstance()), Me.ConfigFilePath, False, Nothing)
        Catch ex As Exception
            AppCore.DebugMessage("UcProxyconfig.SaveProxyconfig.Exception.B", "Save of Proxy-Config fail: " & ex.Message, "")
        End Try
    End Sub

#End Region

End Class
