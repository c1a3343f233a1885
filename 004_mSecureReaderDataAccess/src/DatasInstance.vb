Imports System.Collections.Immutable
Imports System.Data
Imports System.Drawing
Imports System.IO
Imports System.Linq
Imports System.Text.Json
Imports System.Threading
Imports mSecureReaderDataAccess.Items
Imports mSecureReaderDataAccess.srBenutzerkonto
Imports mSecureReaderDataAccess.srContent
Imports mSecureReaderDataAccess.srStammdaten
Imports Newtonsoft.Json.Linq

Partial Public Class DatasInstance

    ''' <summary>
    ''' RaiseEvent on any of these events does nothing while no handler is attached, so raising them
    ''' needs no prior check for subscribers.
    ''' </summary>
    Public Event OnlineStatusChanged As OnlineStatusChangedEventHandler
    Public Event LicenseFileStateChanged As LicenseFileStateChangedEventHandler
    Public Event LicenseLockChanged As LicenseLockChangedEventHandler
    Public Event UpdateLanguage As UpdateLanguageEventHandler
    Public Event UpdateLabel As UpdateLabelEventHandler
    Public Event UpdateLicense As UpdateLicenseEventHandler
    Public Event HasUpdateInfoCalled As HasUpdateInfoCalledEventHandler
    Public Event LicenseImportCalled As LicenseImportCalledEventHandler

    Public Event LicenseUpdateCalled As LicenseUpdateCalledEventHandler
    Public Event LoadLicenseCompleted As LoadLicenseCompletedEventHandler

    Public Event LoadLicenseStatus As LoadLicenseStatusEventHandler
    Public Event LoadDocumentCompleted As LoadDocumentCompletedEventHandler
    Public Event DocumentImportCalled As DocumentImportCalledEventHandler


#Region "... Settings form WebservicesURL ..."
#End Region

    ''' <summary>
    ''' Each of these three timestamps belongs to one storage path. Each stays at DateTime.MinValue
    ''' until first assigned, which sorts before any real time.
    ''' </summary>
    Private _pathBaseDataLastProtocolAdded As DateTime
    Private _pathDocumentsLocalLastProtocolAdded As DateTime
    Private _pathDocumentsCentralLastProtocolAdded As DateTime

#Region "... Settings form PathSettings ..."


#End Region

    ''' <summary>
    ''' This field is public and mutable, so any caller can replace the font object.
    ''' </summary>
    Public LicenseWatermarkFont As Font

#Region " ... properties for check AccountItem ..."
    ''' <summary>
    ''' Stays Nothing until a list is assigned.
    ''' </summary>
    Private _OwnerBenutzergruppeCodes As List(Of String)

#End Region

#Region " ... properties for cached resources ..."
    Private _resourceCacheHandler As ResourceCacheHandler

    ''' <summary>
    ''' Each resource map is keyed by a string, so one key resolves to at most one text, file,
    ''' bitmap or icon.
    ''' </summary>
    Private _FixTexts As ImmutableDictionary(Of String, String)
    Private _Files As ImmutableDictionary(Of String, FileInfo)
    Private _Images As ImmutableDictionary(Of String, Bitmap)
    Private _Icons As ImmutableDictionary(Of String, Icon)


    ''' <summary>
    ''' Each image comes in three fields: one without a size suffix and one each for 16x16 and
    ''' 24x24. Every field is Nothing until assigned.
    ''' </summary>
    Private _ImageDelete As Bitmap
    Private _ImageDelete16x16 As Bitmap
    Private _ImageDelete24x24 As Bitmap
    Private _ImageGroup As Bitmap
    Private _ImageGroup16x16 As Bitmap
    Private _ImageGroup24x24 As Bitmap
    Private _ImageSubGroup As Bitmap
    Private _ImageSubGroup16x16 As Bitmap
    Private _ImageSubGroup24x24 As Bitmap
    Private _ImageDocumentReady As Bitmap
    Private _ImageDocumentReady16x16 As Bitmap
    Private _ImageDocumentReady24x24 As Bitmap
    Private _ImageDocumentIsArchived As Bitmap
    Private _ImageDocumentIsArchived16x16 As Bitmap
    Private _ImageDocumentIsArchived24x24 As Bitmap
    Private _ImageDocumentNeedDownload As Bitmap
    Private _ImageDocumentNeedDownload16x16 As Bitmap
    Private _ImageDocumentNeedDownload24x24 As Bitmap
    Private _ImageDocumentNeedUpdate As Bitmap
    Private _ImageDocumentNeedUpdate16x16 As Bitmap
    Private _ImageDocumentNeedUpdate24x24 As Bitmap

#End Region


#Region " ... properties from ProviderInfo ..."
    Private _ProviderFirma As String
    Private _ProviderAdresse As String
    Private _ProviderIcon As String
    Private _ProviderLogoPath As String
    Private _ProviderLogoHeader As String

    Private _ProviderSupportEmail As String
    Private _ProviderSupportName As String
    Private _ProviderTelefon As String
    Private _ProviderUrl As String

#End Region

#Region " ... encription parameter ..."

#End Region

#Region " ... cached items ..."
    ''' <summary>
    ''' Boolean fields default to False, so this menu flag starts off until set.
    ''' </summary>
    Private _MenuConfigurationThemesVisisble As Boolean

    ''' <summary>
    ''' The three language maps share one value type but are kept apart by use: user interface,
    ''' data, and licensed products.
    ''' </summary>
    Private _LanguageItemsUi As ImmutableDictionary(Of String, Languages)
    Private _LanguageItemsData As ImmutableDictionary(Of String, Languages)
    Private _LanguageItemsFromLicensedProducts As ImmutableDictionary(Of String, Languages)

    ''' <summary>
    ''' One key maps to a whole immutable list of labels. Adding a label to a key means replacing
    ''' both the list and the dictionary that holds it.
    ''' </summary>
    Private _LabelItems As ImmutableDictionary(Of String, ImmutableList(Of LabelModelSimple))
    Private _SalutationItems As ImmutableList(Of Anrede)
    Private _CountryItems As ImmutableList(Of Laender)
    Private _ObjectGroupItems As ImmutableList(Of ObjectGroupTreeItem)

#End Region

#Region " ... properties from license used ..."
    Private _SiaMode As Boolean
    Private _LicenseLoaded As Boolean
    ''' <summary>
    ''' This is the one public field in the license group, holding a Newtonsoft JObject rather than
    ''' a System.Text.Json type.
    ''' </summary>
    Public _LicenseJson As Newtonsoft.Json.Linq.JObject
    ''' <summary>
    ''' Each license object kind has its own dictionary keyed by string, so lookups for groups,
    ''' products, contracts, clients, device ids and blacklisted printers stay separate.
    ''' </summary>
    Private _LicenseObjectsGroup As ImmutableDictionary(Of String, LicenseItemGruppe)
    Private _LicenseObjectsSubGroup As ImmutableDictionary(Of String, LicenseItemUntergruppe)
    Private _LicenseObjectsProduct As ImmutableDictionary(Of String, LicenseItemProdukt)
    ''' <summary>
    ''' This map uses the same item type as the product map, so a product entry can be held in
    ''' either one.
    ''' </summary>
    Private _LicenseObjectsProductToDelete As ImmutableDictionary(Of String, LicenseItemProdukt)
    Private _LicenseObjectsLicenseContract As ImmutableDictionary(Of String, LicenseItemLizenzVertrag)
    Private _LicenseObjectsLicenseClient As ImmutableDictionary(Of String, LicenseItemLizenzClient)
    Private _LicenseObjectsDeviceId As ImmutableDictionary(Of String, LicenseItemGeraeteId)
    Private _LicenseObjectsPrinterBlackList As ImmutableDictionary(Of String, LicenseItemPrinterBlackList)

#End Region

    Private _StartTimeStamp As Date

    Private _ProtocolProductQueue As XDocument

    ''' <summary>
    ''' These two maps share key strings: one gives the Short ids for a key and the other gives the
    ''' string codes for the same key.
    ''' </summary>
    Private _LanguageIdsOfCodesCombinations As ImmutableDictionary(Of String, ImmutableList(Of Short))
    Private _LanguageCodesOfCodesCombinations As ImmutableDictionary(Of String, ImmutableList(Of String))

    ''' <summary>
    ''' Defaults to DateTime.MinValue, which lies before any real time until it is assigned.
    ''' </summary>
    Private AddOrUpdateLabelDisabledUntil As DateTime

    Private _AccountItem As Benutzer

    ''' <summary>
    ''' Starts as False.
    ''' </summary>
    Private _DidCompare As Boolean

#Region " ... properties for App version check ..."

    Private _version As clsEnumeratorsstructReaderInfo

#End Region

#Region " ... timer for update check product version ..."

#End Region

End Class
