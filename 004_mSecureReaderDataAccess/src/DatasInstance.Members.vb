Imports System.Collections.Immutable
Imports System.Drawing
Imports System.IO
Imports veldeDor.Library.mExtenders

''' <summary>
''' Members the other pieces of DatasInstance call: the user id as default property, the image,
''' icon and file stores, the menu images, the help file and small helpers.
''' </summary>
Partial Public Class DatasInstance

    Private _ProtocolQueue As XDocument = Nothing

#Region "User"

    ''' <summary>
    ''' Me(False) is the id of the licence owner, the user the protocol and service calls name.
    ''' </summary>
    Default Public ReadOnly Property LanguageItems(emptyIfLicenseIsNotLoadedYet As Boolean) As String
        Get
            Return UserId(emptyIfLicenseIsNotLoadedYet)
        End Get
    End Property

    Public ReadOnly Property UserId(Optional emptyIfLicenseIsNotLoadedYet As Boolean = False) As String
        Get
            Return OwnerID(emptyIfLicenseIsNotLoadedYet)
        End Get
    End Property

    ''' <summary>
    ''' The log-in name the account is changed with: the user name of the service, else the owner's
    ''' email.
    ''' </summary>
    Public ReadOnly Property AdminMsEmail As String
        Get
            Dim login = Services.Instances(SwitchName).Username
            If Len(login) > 0 Then Return login
            Return OwnerEmail(False)
        End Get
    End Property

    Public Function DeviceId() As String
        Return Services.Instances(SwitchName).DeviceId(False)
    End Function

    ''' <summary>The application product: the brand of the version info and its version.</summary>
    Public ReadOnly Property Product(Optional reload As Boolean = False) As String
        Get
            If reload Then _version = Nothing
            Dim brand As String = String.Empty
            Try
                brand = Version()._Brand
            Catch
            End Try
            If Len(brand) = 0 Then brand = SwitchName
            Return Trim(brand & " " & VersionString)
        End Get
    End Property

    ''' <summary>
    ''' The online state as AppCore sees it; the arguments are passed through to AppCore.IsOnline.
    ''' </summary>
    Public Function IsOnline(Optional raiseEvents As Boolean = False, Optional ByRef returnMsg As String = "") As Boolean
        Return AppCore.IsOnline(raiseEvents, returnMsg)
    End Function

#End Region

#Region "Images, Icons, Files"

    ''' <summary>
    ''' The image stored under key; when none is in memory, the one the resource cache lists for the
    ''' key is loaded; else defaultImage.
    ''' </summary>
    Private Function get_Image(key As String, defaultImage As Image) As Bitmap
        If IsNothing(_Images) Then _Images = ImmutableDictionary(Of String, Bitmap).Empty
        Dim result As Bitmap = Nothing
        If _Images.TryGetValue(key.ToLower, result) AndAlso Not IsNothing(result) Then Return result
        Dim cached = CachedResourceFile(ResourceCacheHandler.eResourceType.Image, key)
        If Not IsNothing(cached) Then
            Try
                Using fs As New FileStream(cached.FullName, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                    result = New Bitmap(Image.FromStream(fs))
                End Using
                _Images = _Images.SetItem(key.ToLower, result)
                Return result
            Catch ex As Exception
                AppCore.DebugMessage(ex.Message, SwitchName)
            End Try
        End If
        If IsNothing(defaultImage) Then Return Nothing
        Return New Bitmap(defaultImage)
    End Function

    ''' <summary>Stores value under key; Nothing removes the key.</summary>
    Private Sub set_Image(key As String, defaultImage As Image, value As Bitmap)
        If IsNothing(_Images) Then _Images = ImmutableDictionary(Of String, Bitmap).Empty
        If IsNothing(value) Then
            _Images = _Images.Remove(key.ToLower)
        Else
            _Images = _Images.SetItem(key.ToLower, value)
        End If
    End Sub

    Public Property Icon(key As String, Optional defaultIcon As Icon = Nothing) As Icon
        Get
            If IsNothing(_Icons) Then _Icons = ImmutableDictionary(Of String, Icon).Empty
            Dim result As Icon = Nothing
            If _Icons.TryGetValue(key.ToLower, result) AndAlso Not IsNothing(result) Then Return result
            Dim cached = CachedResourceFile(ResourceCacheHandler.eResourceType.Icon, key)
            If Not IsNothing(cached) Then
                Try
                    result = New Icon(cached.FullName)
                    _Icons = _Icons.SetItem(key.ToLower, result)
                    Return result
                Catch ex As Exception
                    AppCore.DebugMessage(ex.Message, SwitchName)
                End Try
            End If
            Return defaultIcon
        End Get
        Set(value As Icon)
            If IsNothing(_Icons) Then _Icons = ImmutableDictionary(Of String, Icon).Empty
            If IsNothing(value) Then
                _Icons = _Icons.Remove(key.ToLower)
            Else
                _Icons = _Icons.SetItem(key.ToLower, value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' The file stored under key; when none is in memory, the one the resource cache lists for the
    ''' key; else defaultFile.
    ''' </summary>
    Private Function get_File(key As String, Optional defaultFile As FileInfo = Nothing) As FileInfo
        If IsNothing(_Files) Then _Files = ImmutableDictionary(Of String, FileInfo).Empty
        Dim result As FileInfo = Nothing
        If _Files.TryGetValue(key.ToLower, result) AndAlso Not IsNothing(result) Then Return result
        Dim cached = CachedResourceFile(ResourceCacheHandler.eResourceType.File, key)
        If Not IsNothing(cached) Then
            _Files = _Files.SetItem(key.ToLower, cached)
            Return cached
        End If
        Return defaultFile
    End Function

    ''' <summary>Stores value under key; Nothing removes the key.</summary>
    Private Sub set_File(key As String, defaultFile As FileInfo, value As FileInfo)
        If IsNothing(_Files) Then _Files = ImmutableDictionary(Of String, FileInfo).Empty
        If IsNothing(value) Then
            _Files = _Files.Remove(key.ToLower)
        Else
            _Files = _Files.SetItem(key.ToLower, value)
        End If
    End Sub

    ''' <summary>The existing file the resource cache holds for type and key, or Nothing.</summary>
    Private Function CachedResourceFile(type As ResourceCacheHandler.eResourceType, key As String) As FileInfo
        Try
            Dim item = Me.ResourceCacheHandler.GetItems(type).FirstOrDefault(Function(i) String.Equals(i.Key, key, StringComparison.OrdinalIgnoreCase))
            If Not IsNothing(item) AndAlso item.FileExists Then Return item.File
        Catch ex As Exception
            AppCore.DebugMessage(ex.Message, SwitchName)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Loads the images, icons and files of the resource cache into memory, then, when the licence
    ''' is loaded, fetches the ones its configuration names (ReadConfigData).
    ''' </summary>
    Public Sub DownloadImagesAndIcons()
        Try
            For Each it In Me.ResourceCacheHandler.GetItems(ResourceCacheHandler.eResourceType.Image).Where(Function(i) i.FileExists).ToList
                get_Image(it.Key, Nothing)
            Next
            For Each it In Me.ResourceCacheHandler.GetItems(ResourceCacheHandler.eResourceType.Icon).Where(Function(i) i.FileExists).ToList
                Dim ico = Icon(it.Key, Nothing)
            Next
            For Each it In Me.ResourceCacheHandler.GetItems(ResourceCacheHandler.eResourceType.File).Where(Function(i) i.FileExists).ToList
                get_File(it.Key, Nothing)
            Next
            If Not IsNothing(_LicenseJson) Then ReadConfigData(_LicenseJson)
        Catch ex As Exception
            AppCore.DebugMessage(ex.Message, SwitchName)
        End Try
    End Sub

    ''' <summary>
    ''' The help file in the language with languageId (-1: the current UI language), else the
    ''' language-neutral one; Nothing when neither was fetched.
    ''' </summary>
    Public ReadOnly Property HelpFile(Optional languageId As Integer = -1) As FileInfo
        Get
            Dim code As String = LanguageTools.CurrentLanguageCode
            If languageId >= 0 Then
                Dim lng = LanguageItemsUi().FirstOrDefault(Function(l) l.LanguageId = languageId)
                If Not IsNothing(lng) Then code = lng.Code
            End If
            Dim result = get_File("App.Help." & code.ToUpper, Nothing)
            If IsNothing(result) Then result = get_File("App.Help", Nothing)
            Return result
        End Get
    End Property

    Public Property ImageMenueDatei(Optional defaultBitmap As Bitmap = Nothing) As Bitmap
        Get
            Return get_Image("Menu.Datei", defaultBitmap)
        End Get
        Set(value As Bitmap)
            Call set_Image("Menu.Datei", Nothing, value)
        End Set
    End Property
    Public Property ImageMenueDateiBeenden(Optional defaultBitmap As Bitmap = Nothing) As Bitmap
        Get
            Return get_Image("Menu.Datei.beenden", defaultBitmap)
        End Get
        Set(value As Bitmap)
            Call set_Image("Menu.Datei.beenden", Nothing, value)
        End Set
    End Property
    Public Property ImageMenueVerwaltung(Optional defaultBitmap As Bitmap = Nothing) As Bitmap
        Get
            Return get_Image("Menu.Verwaltung", defaultBitmap)
        End Get
        Set(value As Bitmap)
            Call set_Image("Menu.Verwaltung", Nothing, value)
        End Set
    End Property
    Public Property ImageMenueBenutzerdaten(Optional defaultBitmap As Bitmap = Nothing) As Bitmap
        Get
            Return get_Image("Menu.Benutzerdaten", defaultBitmap)
        End Get
        Set(value As Bitmap)
            Call set_Image("Menu.Benutzerdaten", Nothing, value)
        End Set
    End Property
    Public Property ImageMenuePortfolio(Optional defaultBitmap As Bitmap = Nothing) As Bitmap
        Get
            Return get_Image("Menu.Portfolio", defaultBitmap)
        End Get
        Set(value As Bitmap)
            Call set_Image("Menu.Portfolio", Nothing, value)
        End Set
    End Property
    Public Property ImageMenueDokumente(Optional defaultBitmap As Bitmap = Nothing) As Bitmap
        Get
            Return get_Image("Menu.Dokumente", defaultBitmap)
        End Get
        Set(value As Bitmap)
            Call set_Image("Menu.Dokumente", Nothing, value)
        End Set
    End Property
    Public Property ImageMenueGeraete(Optional defaultBitmap As Bitmap = Nothing) As Bitmap
        Get
            Return get_Image("Menu.Geräte", defaultBitmap)
        End Get
        Set(value As Bitmap)
            Call set_Image("Menu.Geräte", Nothing, value)
        End Set
    End Property
    Public Property ImageMenueLizenzen(Optional defaultBitmap As Bitmap = Nothing) As Bitmap
        Get
            Return get_Image("Menu.Lizenzen", defaultBitmap)
        End Get
        Set(value As Bitmap)
            Call set_Image("Menu.Lizenzen", Nothing, value)
        End Set
    End Property
    Public Property ImageMenueKonfiguration(Optional defaultBitmap As Bitmap = Nothing) As Bitmap
        Get
            Return get_Image("Menu.Konfiguration", defaultBitmap)
        End Get
        Set(value As Bitmap)
            Call set_Image("Menu.Konfiguration", Nothing, value)
        End Set
    End Property
    Public Property ImageMenueKonfigurationAnwendungssprachen(Optional defaultBitmap As Bitmap = Nothing) As Bitmap
        Get
            Return get_Image("Menu.Konfiguration.Anwendungssprachen", defaultBitmap)
        End Get
        Set(value As Bitmap)
            Call set_Image("Menu.Konfiguration.Anwendungssprachen", Nothing, value)
        End Set
    End Property
    Public Property ImageMenueKonfigurationSpeicherorte(Optional defaultBitmap As Bitmap = Nothing) As Bitmap
        Get
            Return get_Image("Menu.Konfiguration.Speicherorte", defaultBitmap)
        End Get
        Set(value As Bitmap)
            Call set_Image("Menu.Konfiguration.Speicherorte", Nothing, value)
        End Set
    End Property
    Public Property ImageRefresh(Optional defaultBitmap As Bitmap = Nothing) As Bitmap
        Get
            Return get_Image("Refresh", defaultBitmap)
        End Get
        Set(value As Bitmap)
            Call set_Image("Refresh", Nothing, value)
        End Set
    End Property
    Public Property ProviderLogo(Optional defaultBitmap As Bitmap = Nothing) As Bitmap
        Get
            Return get_Image("ProviderLogo", defaultBitmap)
        End Get
        Set(value As Bitmap)
            Call set_Image("ProviderLogo", Nothing, value)
        End Set
    End Property

    ''' <summary>
    ''' The icon "App.Icon"; when only the image "App.Icon" was fetched, an icon made from it.
    ''' </summary>
    Public ReadOnly Property AppIcon(Optional defaultIcon As Icon = Nothing) As Icon
        Get
            Dim result = Icon("App.Icon", Nothing)
            If Not IsNothing(result) Then Return result
            Dim bmp = get_Image("App.Icon", Nothing)
            If Not IsNothing(bmp) Then
                Try
                    result = System.Drawing.Icon.FromHandle(bmp.GetHicon)
                    Icon("App.Icon") = result
                    Return result
                Catch ex As Exception
                    AppCore.DebugMessage(ex.Message, SwitchName)
                End Try
            End If
            Return defaultIcon
        End Get
    End Property

#End Region

#Region "Helpers"

    ''' <summary>
    ''' Blocks the calling thread until condition returns True (checked every 100 ms) or timeoutMs
    ''' passed; returns the last result.
    ''' </summary>
    Public Function WaitForTrue(condition As Func(Of Boolean), Optional timeoutMs As Integer = 60000) As Boolean
        Dim started = Date.Now
        Do
            Try
                If condition() Then Return True
            Catch
            End Try
            If Date.Now.Subtract(started).TotalMilliseconds >= timeoutMs Then Return False
            Threading.Thread.Sleep(100)
        Loop
    End Function

#End Region

End Class
