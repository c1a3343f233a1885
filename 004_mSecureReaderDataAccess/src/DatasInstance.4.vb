' Exposes the class's icon bitmaps, the selected provider's details and a few settings as
' properties. Each image is addressed by a dotted string key passed to get_Image and set_Image.
' The menu, license, document-list and device-id images go to that store on every access. The
' group, subgroup and document-status images are instead cached in fields after their first
' successful read. For these cached images, the setter replaces the cached bitmap, writes it
' through set_Image and clears the 16x16 and 24x24 copies, which the sized getters rebuild on
' demand by resizing the base image. Provider values are plain field wrappers, except that
' ProviderEmail and ShopUrl rewrite their field when read.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.IO
Imports veldeDor.Library.mExtenders.ExtendImagesAndBitmaps
Imports veldeDor.Library.mExtenders.ExtendStrings

Partial Public Class DatasInstance

#Region "Icons and Bitmaps"

#Region "Groups"

#End Region

#Region "Options"

    ''' <summary>
    ''' Nothing is cached here: every read calls get_Image with the key and passes defaultBitmap
    ''' along, so a value set through the setter is seen by the next read. The setter ignores
    ''' defaultBitmap, because that parameter only serves the getter. The other menu properties in
    ''' this region follow the same pattern with their own keys.
    ''' </summary>
    Public Property ImageMenueKonfigurationVerbindungseinstellungen(Optional defaultBitmap As Drawing.Bitmap = Nothing) As Drawing.Bitmap
        Get
            Return get_Image("Menu.Konfiguration.Verbindungseinstellungen", defaultBitmap)
        End Get
        Set(value As Drawing.Bitmap)
            Call set_Image("Menu.Konfiguration.Verbindungseinstellungen", Nothing, value)
        End Set
    End Property

    Public Property ImageMenueKonfigurationOptionen(Optional defaultBitmap As Drawing.Bitmap = Nothing) As Drawing.Bitmap
        Get
            Return get_Image("Menu.Konfiguration.Optionen", defaultBitmap)
        End Get
        Set(value As Drawing.Bitmap)
            Call set_Image("Menu.Konfiguration.Optionen", Nothing, value)
        End Set
    End Property

    Public Property ImageMenueKonfigurationSchriftart(Optional defaultBitmap As Drawing.Bitmap = Nothing) As Drawing.Bitmap
        Get
            Return get_Image("Menu.Konfiguration.Schriftart", defaultBitmap)
        End Get
        Set(value As Drawing.Bitmap)
            Call set_Image("Menu.Konfiguration.Schriftart", Nothing, value)
        End Set
    End Property

    Public Property ImageMenueKonfigurationDarstellung(Optional defaultBitmap As Drawing.Bitmap = Nothing) As Drawing.Bitmap
        Get
            Return get_Image("Menu.Konfiguration.Darstellung", defaultBitmap)
        End Get
        Set(value As Drawing.Bitmap)
            Call set_Image("Menu.Konfiguration.Darstellung", Nothing, value)
        End Set
    End Property

    Public Property ImageMenueInfo(Optional defaultBitmap As Drawing.Bitmap = Nothing) As Drawing.Bitmap
        Get
            Return get_Image("Menu.Info", defaultBitmap)
        End Get
        Set(value As Drawing.Bitmap)
            Call set_Image("Menu.Info", Nothing, value)
        End Set
    End Property

    ''' <summary>
    ''' The key sits under Menu.Info, as do the keys of the next two properties, even though the
    ''' property name does not show it. When renaming or moving these properties, keep the key
    ''' string exactly as it is.
    ''' </summary>
    Public Property ImageMenueReaderInfos(Optional defaultBitmap As Drawing.Bitmap = Nothing) As Drawing.Bitmap
        Get
            Return get_Image("Menu.Info.Reader", defaultBitmap)
        End Get
        Set(value As Drawing.Bitmap)
            Call set_Image("Menu.Info.Reader", Nothing, value)
        End Set
    End Property

    Public Property ImageMenueCheckUpdate(Optional defaultBitmap As Drawing.Bitmap = Nothing) As Drawing.Bitmap
        Get
            Return get_Image("Menu.Info.UpdateCheck", defaultBitmap)
        End Get
        Set(value As Drawing.Bitmap)
            Call set_Image("Menu.Info.UpdateCheck", Nothing, value)
        End Set
    End Property

    Public Property ImageMenueHelp(Optional defaultBitmap As Drawing.Bitmap = Nothing) As Drawing.Bitmap
        Get
            Return get_Image("Menu.Info.Hilfe", defaultBitmap)
        End Get
        Set(value As Drawing.Bitmap)
            Call set_Image("Menu.Info.Hilfe", Nothing, value)
        End Set
    End Property

#End Region

    ''' <summary>
    ''' The cache is filled only while _ImageGroup is Nothing. So defaultImage counts on the first
    ''' read, or after get_Image has returned Nothing, and later calls with a different defaultImage
    ''' still get the bitmap already cached.
    ''' </summary>
    Public Property ImageGroup(Optional defaultImage As Bitmap = Nothing) As Bitmap
        Get
            If (IsNothing(_ImageGroup)) Then
                _ImageGroup = get_Image("Group", defaultImage)
            End If
            Return _ImageGroup
        End Get
        Set(ByVal value As Bitmap)
            ' The cache is updated before set_Image, so reads during or after the store see the
            ' new bitmap without another get_Image call.
            _ImageGroup = value
            Call set_Image("Group", Nothing, value)
            ' Clearing both sized copies forces them to be rebuilt from the new image. Without
            ' this, ImageGroup16x16 would keep returning a shrunk copy of the old bitmap.
            _ImageGroup16x16 = Nothing
            _ImageGroup24x24 = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Builds a 16x16 copy of ImageGroup once and keeps it until the ImageGroup setter clears it.
    ''' defaultImage is passed through, so the first read here can also fill the base cache.
    ''' Example: after ImageGroup is set to a 48x48 bitmap, the next read finds this field empty,
    ''' resizes the 48x48 image to 16x16 with antialiasing and high-quality bicubic interpolation,
    ''' and returns that same copy on later reads.
    ''' </summary>
    Public ReadOnly Property ImageGroup16x16(Optional defaultImage As Bitmap = Nothing) As Bitmap
        Get
            If (IsNothing(_ImageGroup16x16)) Then
                _ImageGroup16x16 = Resize(ImageGroup(defaultImage), 16, 16, "", "", "", "", SmoothingMode.AntiAlias, InterpolationMode.HighQualityBicubic, PixelOffsetMode.HighQuality, CompositingMode.SourceCopy, CompositingQuality.Default, "")
            End If
            Return _ImageGroup16x16
        End Get
    End Property

    ''' <summary>
    ''' Same as ImageGroup16x16, but at 24x24. The two sizes are cached separately, so reading one
    ''' never fills the other.
    ''' </summary>
    Public ReadOnly Property ImageGroup24x24(Optional defaultImage As Bitmap = Nothing) As Bitmap
        Get
            If (IsNothing(_ImageGroup24x24)) Then
                _ImageGroup24x24 = Resize(ImageGroup(defaultImage), 24, 24, "", "", "", "", SmoothingMode.AntiAlias, InterpolationMode.HighQualityBicubic, PixelOffsetMode.HighQuality, CompositingMode.SourceCopy, CompositingQuality.Default, "")
            End If
            Return _ImageGroup24x24
        End Get
    End Property

    ''' <summary>
    ''' Same cache-and-invalidate pattern as ImageGroup, under the key SubGroup and with its own
    ''' fields.
    ''' </summary>
    Public Property ImageSubGroup(Optional defaultImage As Bitmap = Nothing) As Bitmap
        Get
            If (IsNothing(_ImageSubGroup)) Then
                _ImageSubGroup = get_Image("SubGroup", defaultImage)
            End If
            Return _ImageSubGroup
        End Get
        Set(ByVal value As Bitmap)
            ' Clears the sized subgroup copies, so that ImageSubGroup16x16 and ImageSubGroup24x24
            ' are resized again from the new bitmap.
            _ImageSubGroup = value
            Call set_Image("SubGroup", Nothing, value)
            _ImageSubGroup16x16 = Nothing
            _ImageSubGroup24x24 = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Resizes ImageSubGroup to 16x16 on first use. After that, defaultImage has no effect until
    ''' the setter clears the field.
    ''' </summary>
    Public ReadOnly Property ImageSubGroup16x16(Optional defaultImage As Bitmap = Nothing) As Bitmap
        Get
            If (IsNothing(_ImageSubGroup16x16)) Then
                _ImageSubGroup16x16 = Resize(ImageSubGroup(defaultImage), 16, 16, "", "", "", "", SmoothingMode.AntiAlias, InterpolationMode.HighQualityBicubic, PixelOffsetMode.HighQuality, CompositingMode.SourceCopy, CompositingQuality.Default, "")
            End If
            Return _ImageSubGroup16x16
        End Get
    End Property

    Public ReadOnly Property ImageSubGroup24x24(Optional defaultImage As Bitmap = Nothing) As Bitmap
        Get
            If (IsNothing(_ImageSubGroup24x24)) Then
                _ImageSubGroup24x24 = Resize(ImageSubGroup(defaultImage), 24, 24, "", "", "", "", SmoothingMode.AntiAlias, InterpolationMode.HighQualityBicubic, PixelOffsetMode.HighQuality, CompositingMode.SourceCopy, CompositingQuality.Default, "")
            End If
            Return _ImageSubGroup24x24
        End Get
    End Property

#Region "Documents Menue"

    ''' <summary>
    ''' Document-status image under the key DocumentReady. It is cached, with its 16x16 and 24x24
    ''' copies invalidated on set, exactly as ImageGroup is.
    ''' </summary>
    Public Property ImageDocumentReady(Optional defaultImage As Bitmap = Nothing) As Bitmap
        Get
            If (IsNothing(_ImageDocumentReady)) Then
                _ImageDocumentReady = get_Image("DocumentReady", defaultImage)
            End If
            Return _ImageDocumentReady
        End Get
        Set(ByVal value As Bitmap)
            _ImageDocumentReady = value
            Call set_Image("DocumentReady", Nothing, value)
            _ImageDocumentReady16x16 = Nothing
            _ImageDocumentReady24x24 = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Derived from ImageDocumentReady, so a set on that property is the only thing that makes this
    ''' copy refresh.
    ''' </summary>
    Public ReadOnly Property ImageDocumentReady16x16(Optional defaultImage As Bitmap = Nothing) As Bitmap
        Get
            If (IsNothing(_ImageDocumentReady16x16)) Then
                _ImageDocumentReady16x16 = Resize(ImageDocumentReady(defaultImage), 16, 16, "", "", "", "", SmoothingMode.AntiAlias, InterpolationMode.HighQualityBicubic, PixelOffsetMode.HighQuality, CompositingMode.SourceCopy, CompositingQuality.Default, "")
            End If
            Return _ImageDocumentReady16x16
        End Get
    End Property

    Public ReadOnly Property ImageDocumentReady24x24(Optional defaultImage As Bitmap = Nothing) As Bitmap
        Get
            If (IsNothing(_ImageDocumentReady24x24)) Then
                _ImageDocumentReady24x24 = Resize(ImageDocumentReady(defaultImage), 24, 24, "", "", "", "", SmoothingMode.AntiAlias, InterpolationMode.HighQualityBicubic, PixelOffsetMode.HighQuality, CompositingMode.SourceCopy, CompositingQuality.Default, "")
            End If
            Return _ImageDocumentReady24x24
        End Get
    End Property

    ''' <summary>
    ''' Cached status image under the key DocumentIsArchived. Its setter clears both sized copies
    ''' before they can be read again.
    ''' </summary>
    Public Property ImageDocumentIsArchived(Optional defaultImage As Bitmap = Nothing) As Bitmap
        Get
            If (IsNothing(_ImageDocumentIsArchived)) Then
                _ImageDocumentIsArchived = get_Image("DocumentIsArchived", defaultImage)
            End If
            Return _ImageDocumentIsArchived
        End Get
        Set(ByVal value As Bitmap)
            _ImageDocumentIsArchived = value
            Call set_Image("DocumentIsArchived", Nothing, value)
            _ImageDocumentIsArchived16x16 = Nothing
            _ImageDocumentIsArchived24x24 = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Resized once from ImageDocumentIsArchived and reused until that property is set.
    ''' </summary>
    Public ReadOnly Property ImageDocumentIsArchived16x16(Optional defaultImage As Bitmap = Nothing) As Bitmap
        Get
            If (IsNothing(_ImageDocumentIsArchived16x16)) Then
                _ImageDocumentIsArchived16x16 = Resize(ImageDocumentIsArchived(defaultImage), 16, 16, "", "", "", "", SmoothingMode.AntiAlias, InterpolationMode.HighQualityBicubic, PixelOffsetMode.HighQuality, CompositingMode.SourceCopy, CompositingQuality.Default, "")
            End If
            Return _ImageDocumentIsArchived16x16
        End Get
    End Property

    Public ReadOnly Property ImageDocumentIsArchived24x24(Optional defaultImage As Bitmap = Nothing) As Bitmap
        Get
            If (IsNothing(_ImageDocumentIsArchived24x24)) Then
                _ImageDocumentIsArchived24x24 = Resize(ImageDocumentIsArchived(defaultImage), 24, 24, "", "", "", "", SmoothingMode.AntiAlias, InterpolationMode.HighQualityBicubic, PixelOffsetMode.HighQuality, CompositingMode.SourceCopy, CompositingQuality.Default, "")
            End If
            Return _ImageDocumentIsArchived24x24
        End Get
    End Property

    ''' <summary>
    ''' Cached status image under the key DocumentNeedDownload, following the ImageGroup pattern.
    ''' </summary>
    Public Property ImageDocumentNeedDownload(Optional defaultImage As Bitmap = Nothing) As Bitmap
        Get
            If (IsNothing(_ImageDocumentNeedDownload)) Then
                _ImageDocumentNeedDownload = get_Image("DocumentNeedDownload", defaultImage)
            End If
            Return _ImageDocumentNeedDownload
        End Get
        Set(ByVal value As Bitmap)
            _ImageDocumentNeedDownload = value
            Call set_Image("DocumentNeedDownload", Nothing, value)
            _ImageDocumentNeedDownload16x16 = Nothing
            _ImageDocumentNeedDownload24x24 = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Resized once from ImageDocumentNeedDownload. The 24x24 variant below works the same way.
    ''' </summary>
    Public ReadOnly Property ImageDocumentNeedDownload16x16(Optional defaultImage As Bitmap = Nothing) As Bitmap
        Get
            If (IsNothing(_ImageDocumentNeedDownload16x16)) Then
                _ImageDocumentNeedDownload16x16 = Resize(ImageDocumentNeedDownload(defaultImage), 16, 16, "", "", "", "", SmoothingMode.AntiAlias, InterpolationMode.HighQualityBicubic, PixelOffsetMode.HighQuality, CompositingMode.SourceCopy, CompositingQuality.Default, "")
            End If
            Return _ImageDocumentNeedDownload16x16
        End Get
    End Property

    Public ReadOnly Property ImageDocumentNeedDownload24x24(Optional defaultImage As Bitmap = Nothing) As Bitmap
        Get
            If (IsNothing(_ImageDocumentNeedDownload24x24)) Then
                _ImageDocumentNeedDownload24x24 = Resize(ImageDocumentNeedDownload(defaultImage), 24, 24, "", "", "", "", SmoothingMode.AntiAlias, InterpolationMode.HighQualityBicubic, PixelOffsetMode.HighQuality, CompositingMode.SourceCopy, CompositingQuality.Default, "")
            End If
            Return _ImageDocumentNeedDownload24x24
        End Get
    End Property

    ''' <summary>
    ''' Cached status image under the key DocumentNeedUpdate. Its setter resets both sized copies.
    ''' </summary>
    Public Property ImageDocumentNeedUpdate(Optional defaultImage As Bitmap = Nothing) As Bitmap
        Get
            If (IsNothing(_ImageDocumentNeedUpdate)) Then
                _ImageDocumentNeedUpdate = get_Image("DocumentNeedUpdate", defaultImage)
            End If
            Return _ImageDocumentNeedUpdate
        End Get
        Set(ByVal value As Bitmap)
            _ImageDocumentNeedUpdate = value
            Call set_Image("DocumentNeedUpdate", Nothing, value)
            _ImageDocumentNeedUpdate16x16 = Nothing
            _ImageDocumentNeedUpdate24x24 = Nothing
        End Set
    End Property

    ''' <summary>
    ''' Resized once from ImageDocumentNeedUpdate and held until that property is set again.
    ''' </summary>
    Public ReadOnly Property ImageDocumentNeedUpdate16x16(Optional defaultImage As Bitmap = Nothing) As Bitmap
        Get
            If (IsNothing(_ImageDocumentNeedUpdate16x16)) Then
                _ImageDocumentNeedUpdate16x16 = Resize(ImageDocumentNeedUpdate(defaultImage), 16, 16, "", "", "", "", SmoothingMode.AntiAlias, InterpolationMode.HighQualityBicubic, PixelOffsetMode.HighQuality, CompositingMode.SourceCopy, CompositingQuality.Default, "")
            End If
            Return _ImageDocumentNeedUpdate16x16
        End Get
    End Property

    Public ReadOnly Property ImageDocumentNeedUpdate24x24(Optional defaultImage As Bitmap = Nothing) As Bitmap
        Get
            If (IsNothing(_ImageDocumentNeedUpdate24x24)) Then
                _ImageDocumentNeedUpdate24x24 = Resize(ImageDocumentNeedUpdate(defaultImage), 24, 24, "", "", "", "", SmoothingMode.AntiAlias, InterpolationMode.HighQualityBicubic, PixelOffsetMode.HighQuality, CompositingMode.SourceCopy, CompositingQuality.Default, "")
            End If
            Return _ImageDocumentNeedUpdate24x24
        End Get
    End Property

#End Region

#Region "License Menue"

    ''' <summary>
    ''' The license images take no default and always pass Nothing to get_Image. They are not
    ''' cached, so each read goes back to the store. The keys mix letter case, for example
    ''' License.Info and License.update, so copy each key exactly when adding a related property.
    ''' </summary>
    Public Property ImageLicenseInfo() As Bitmap
        Get
            Return get_Image("License.Info", Nothing)
        End Get
        Set(ByVal value As Bitmap)
            Call set_Image("License.Info", Nothing, value)
        End Set
    End Property

    Public Property ImageLicenseUpdate() As Bitmap
        Get
            Return get_Image("License.update", Nothing)
        End Get
        Set(ByVal value As Bitmap)
            Call set_Image("License.update", Nothing, value)
        End Set
    End Property

    Public Property ImageLicenseImport() As Bitmap
        Get
            Return get_Image("License.import", Nothing)
        End Get
        Set(ByVal value As Bitmap)
            Call set_Image("License.import", Nothing, value)
        End Set
    End Property

    Public Property ImageLicense() As Bitmap
        Get
            Return get_Image("License", Nothing)
        End Get
        Set(ByVal value As Bitmap)
            Call set_Image("License", Nothing, value)
        End Set
    End Property

    Public Property ImageLicenseContract() As Bitmap
        Get
            Return get_Image("License.Contract", Nothing)
        End Get
        Set(ByVal value As Bitmap)
            Call set_Image("License.Contract", Nothing, value)
        End Set
    End Property

    ''' <summary>
    ''' The disabled variants are stored under their own keys with a .disabled suffix. They are not
    ''' derived from the enabled image.
    ''' </summary>
    Public Property ImageLicenseContractDisabled() As Bitmap
        Get
            Return get_Image("License.Contract.disabled", Nothing)
        End Get
        Set(ByVal value As Bitmap)
            Call set_Image("License.Contract.disabled", Nothing, value)
        End Set
    End Property

    Public Property ImageLicenseSingle() As Bitmap
        Get
            Return get_Image("License.Single", Nothing)
        End Get
        Set(ByVal value As Bitmap)
            Call set_Image("License.Single", Nothing, value)
        End Set
    End Property

    Public Property ImageLicenseSingleDisabled() As Bitmap
        Get
            Return get_Image("License.Single.disabled", Nothing)
        End Get
        Set(ByVal value As Bitmap)
            Call set_Image("License.Single.disabled", Nothing, value)
        End Set
    End Property

    Public Property ImageLicenseUseNumber() As Bitmap
        Get
            Return get_Image("License.Number.use", Nothing)
        End Get
        Set(ByVal value As Bitmap)
            Call set_Image("License.Number.use", Nothing, value)
        End Set
    End Property

#End Region

#Region "Documents Menue"

    ''' <summary>
    ''' Uncached image under the key Documents. It is read through get_Image on every access with no
    ''' default.
    ''' </summary>
    Public Property ImageDocuments() As Bitmap
        Get
            Return get_Image("Documents", Nothing)
        End Get
        Set(ByVal value As Bitmap)
            Call set_Image("Documents", Nothing, value)
        End Set
    End Property

    ''' <summary>
    ''' Key Document.import is singular, unlike the key Documents used above; the two are separate
    ''' entries.
    ''' </summary>
    Public Property ImageMenueDokumentImport() As Bitmap
        Get
            Return get_Image("Document.import", Nothing)
        End Get
        Set(ByVal value As Bitmap)
            Call set_Image("Document.import", Nothing, value)
        End Set
    End Property

#End Region

#Region "Options Menue"

    ''' <summary>
    ''' Uncached image under the key DeviceId, read with no default.
    ''' </summary>
    Public Property ImageDeviceId() As Bitmap
        Get
            Return get_Image("DeviceId", Nothing)
        End Get
        Set(ByVal value As Bitmap)
            Call set_Image("DeviceId", Nothing, value)
        End Set
    End Property

#End Region

#End Region

#Region "Selected Provider"

    ''' <summary>
    ''' The provider properties from here to ProviderUrl store and return their fields unchanged,
    ''' with no checks. A caller therefore gets back exactly what was set, including Nothing.
    ''' </summary>
    Public Property ProviderFirma As String
        Get
            Return _ProviderFirma
        End Get
        Set(value As String)
            _ProviderFirma = value
        End Set
    End Property

    Public Property ProviderAdresse As String
        Get
            Return _ProviderAdresse
        End Get
        Set(value As String)
            _ProviderAdresse = value
        End Set
    End Property

    Public Property ProviderIcon As String
        Get
            Return _ProviderIcon
        End Get
        Set(value As String)
            _ProviderIcon = value
        End Set
    End Property

    Public Property ProviderLogoPath As String
        Get
            Return _ProviderLogoPath
        End Get
        Set(value As String)
            _ProviderLogoPath = value
        End Set
    End Property

    Public Property ProviderLogoHeader As String
        Get
            Return _ProviderLogoHeader
        End Get
        Set(value As String)
            _ProviderLogoHeader = value
        End Set
    End Property

    Public Property ProviderSupportEmail As String
        Get
            Return _ProviderSupportEmail
        End Get
        Set(value As String)
            _ProviderSupportEmail = value
        End Set
    End Property

    Public Property ProviderSupportName As String
        Get
            Return _ProviderSupportName
        End Get
        Set(value As String)
            _ProviderSupportName = value
        End Set
    End Property

    Public Property ProviderTelefon As String
        Get
            Return _ProviderTelefon
        End Get
        Set(value As String)
            _ProviderTelefon = value
        End Set
    End Property

    Public Property ProviderUrl As String
        Get
            Return _ProviderUrl
        End Get
        Set(value As String)
            _ProviderUrl = value
        End Set
    End Property

    ''' <summary>
    ''' An empty or Nothing value is replaced by a fixed default address when read. The default is
    ''' written into the field, so later reads return it directly. Setting an empty string later
    ''' brings the default back on the next read.
    ''' </summary>
    Public Property ProviderEmail As String
        Get
            If (String.IsNullOrEmpty(_ProviderEmail)) Then
                _ProviderEmail = "shop@vendor.example"
            End If
            Return _ProviderEmail
        End Get
        Set(value As String)
            _ProviderEmail = value
        End Set
    End Property

    ''' <summary>
    ''' Reading normalizes the stored value and writes the result back into _ShopUrl, so the cleanup
    ''' is done once and persists. _ShopUrl must hold a string before the first read, because
    ''' ToLower is called on it directly.
    ''' </summary>
    Public Property ShopUrl As String
        Get
            If (_ShopUrl.ToLower.Contains("msecure_webservice")) Then
                _ShopUrl = Replace(_ShopUrl, "mSecure_Webservice", "", Compare:=CompareMethod.Text)
            End If
            ' Handles the shorter name when the longer one was not present. Example:
            ' \\srv\share\Secure_Webservice becomes \\srv\share\ here.
            If (_ShopUrl.ToLower.Contains("secure_webservice")) Then
                _ShopUrl = Replace(_ShopUrl, "Secure_Webservice", "", Compare:=CompareMethod.Text)
            End If
            ' The replacement goes through the ShopUrl setter, which only assigns the field.
            ' Continuing the example, \\srv\share\ becomes //srv/share/.
            If (_ShopUrl.Contains("\")) Then
                Me.ShopUrl = _ShopUrl.Replace("\", "/")
            End If
            If (Not _ShopUrl.EndsWith("/")) Then
                _ShopUrl &= "/"
            End If
            Return _ShopUrl
        End Get
        Set(value As String)
            _ShopUrl = value
        End Set
    End Property

    ''' <summary>
    ''' The SRD_ values are read-only here and return their backing fields unchanged; no setter in
    ''' this part of the class changes them.
    ''' </summary>
    Public ReadOnly Property SRD_CodePage As String
        Get
            Return _SRD_CodePage
        End Get
    End Property

    Public ReadOnly Property SRD_KEY As String
        Get
            Return _SRD_KEY
        End Get
    End Property

    Public ReadOnly Property SRD_IV As String
        Get
            Return _SRD_IV
        End Get
    End Property

#End Region

    Public Property MenuConfigurationThemesVisisble As Boolean
        Get
            Return _MenuConfigurationThemesVisisble
        End Get
        Set(value As Boolean)
            _MenuConfigurationThemesVisisble = value
        End Set
    End Property

    ''' <summary>
    ''' Checks the file system on every read; nothing is cached. The result is True only if the file
    ''' Data\License.v2.srl exists under PathBaseData, with the two parts joined by ConcatPath.
    ''' </summary>
    Public ReadOnly Property LocalLicenseExists() As Boolean
        Get
            Return File.Exists(ConcatPath(PathBaseData, "Data\License.v2.srl"))
        End Get
    End Property

End Class
