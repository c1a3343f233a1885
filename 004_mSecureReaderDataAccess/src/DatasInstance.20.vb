' Declares the callback signatures and enums nested in the partial DatasInstance class, plus plain
' data holders that the rest of the program fills and passes around. ItemDataExtended is a row for
' a language-aware listing, and it normalizes letter case only when it is constructed. Instance
' describes one named connection entry; its IsOnline setter keeps the prior value so the last
' online transition can be read back, and Replaces turns its current values into "$[Name]"
' placeholder pairs. The two license item classes in Items are each built from a Newtonsoft JSON
' token tagged with a switch name, and they keep that token in JData. Neither holder does any I/O
' of its own.
Imports System.ComponentModel
Imports System.ComponentModel.TypeConverter
Imports System.Linq.Expressions
Imports System.Management
Imports System.Net.Mail
Imports System.ServiceModel
Imports System.Text.Encodings.Web
Imports System.Text.Json
Imports System.Text.Json.Serialization
Imports mSecureReaderDataAccess.Items
Imports Newtonsoft.Json.Linq
Imports veldeDor.Library.mAppSettings
Imports veldeDor.Library.mAppSettings.AppSettings
Imports veldeDor.Library.mCrypto
Imports veldeDor.Library.mExtenders
Imports veldeDor.Library.mWmi


Partial Public Class DatasInstance
    ''' <summary>
    ''' Callback whose only argument is a switch name, the same kind of string that
    ''' Instance.SwitchName and the license items carry.
    ''' </summary>
    Public Delegate Sub ConfigurationReadEventHandler(ByVal switchName As String)

    ''' <summary>
    ''' Type of Language. The Ui is the language you see in the user interface. The Data langauges are the languages you have in the application to link or translate data. There you can bind a language translator tool.
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum eLanguagesType As Integer
        ''' <summary>
        ''' The numbering starts at 1, so the default value 0 of an unassigned eLanguagesType
        ''' variable matches none of the named members.
        ''' </summary>
        Ui = 1
        Data = 2
        LicensedProducts = 3
    End Enum

    ''' <summary>
    ''' As with eLanguagesType, 0 is not a named member, so an unset field of this type matches
    ''' neither local nor central.
    ''' </summary>
    Public Enum ePathType As Integer
        local = 1
        central = 2
    End Enum


    ''' <summary>
    ''' These three progress callbacks share a current/max pair, so a receiver can compute progress
    ''' as current / max (3 of 10 gives 30%), plus one descriptive string.
    ''' </summary>
    Public Delegate Sub UpdateLicenseEventHandler(ByVal current As Integer, ByVal max As Integer, ByVal info As String)
    Public Delegate Sub UpdateLanguageEventHandler(ByVal current As Integer, ByVal max As Integer, ByVal code As String)
    Public Delegate Sub UpdateLabelEventHandler(ByVal current As Integer, ByVal max As Integer, ByVal key As String)

    Public Delegate Sub LicenseImportCalledEventHandler(ByVal action As String)
    Public Delegate Sub LicenseUpdateCalledEventHandler(ByVal action As String)

    Public Delegate Sub DocumentImportCalledEventHandler(ByVal action As String)
    Public Delegate Sub HasUpdateInfoCalledEventHandler()

    Public Delegate Sub LicenseLockChangedEventHandler(ByVal locked As Boolean)

    Public Delegate Sub LocalFileStateChangedEventHandler(ByVal switchName As String, ByVal productItem As mSecureReaderDataAccess.Items.LicenseItemProdukt)
    Public Delegate Sub LicenseFileStateChangedEventHandler(ByVal exists As Boolean)

    ''' <summary>
    ''' The type and state codes are plain Short values with no enum declared here, so their meaning
    ''' is fixed only by the code that raises and handles this callback.
    ''' </summary>
    Public Delegate Sub LabelTextExcelDownloadUploadStatusChangedEventHandler(ByVal type As Short, ByVal state As Short, ByVal msg As String, ByVal userState As Object)


    ''' <summary>
    ''' Progress is given as Long min, current and max, which leaves room for byte counts beyond the
    ''' Integer range. Three flags separately mark the start of one document, the end of one
    ''' document and the end of the whole run.
    ''' </summary>
    Public Delegate Sub DocumentsSynchProgressChangedEventHandler(ByVal productItem As mSecureReaderDataAccess.Items.LicenseItemProdukt, ByVal message As String, ByVal min As Long, ByVal current As Long, ByVal max As Long, ByVal currentDocumentStartWork As Boolean, ByVal currentDocumentFinished As Boolean, ByVal finished As Boolean, ByVal userState As Object)
    Public Delegate Sub DocumentsInfosCompareProgressChangedEventHandler(ByVal productItem As mSecureReaderDataAccess.Items.LicenseItemProdukt, ByVal message As String, ByVal min As Long, ByVal current As Long, ByVal max As Long, ByVal finished As Boolean, ByVal userState As Object)

    Public Delegate Sub LoadDocumentStatusChangedEventHandler(ByVal message As String, ByVal userState As Object)
    ''' <summary>
    ''' The completion callback hands over the raw document bytes and its JObject metadata together
    ''' with the success flag and a message.
    ''' </summary>
    Public Delegate Sub LoadDocumentCompletedEventHandler(ByVal result As Boolean, ByVal documentData() As Byte, ByVal documentMetaData As JObject, ByVal message As String, ByVal userState As Object)

    Public Delegate Sub LoadLicenseStatusEventHandler(ByVal message As String, ByVal showAsOverlay As Boolean, ByVal userState As Object)
    Public Delegate Sub LoadLicenseCompletedEventHandler(ByVal result As Boolean, ByVal message As String, ByVal forced As Boolean, ByVal userState As Object)

    Public Delegate Sub CheckEmailExistsResultEventHandler(ByVal result As Boolean, ByVal message As String, ByVal userState As Object)

    ''' <summary>
    ''' The whole Instance is passed rather than a flag, so a handler can compare IsOnline with
    ''' PreviousIsOnline to see which way the state changed.
    ''' </summary>
    Public Delegate Sub OnlineStatusChangedEventHandler(ByVal instance As Instance)
End Class

''' <summary>
''' Holds one listing row with type, ids, language, sort sequence, title and a search key, plus an
''' untyped payload in DataItem.
''' </summary>
Public Class ItemDataExtended
    Private _Type As String = String.Empty
    Private _Id As String = String.Empty
    Private _ObjectId As String = String.Empty
    Private _LanguageId As Short = 0
    Private _LanguageCode As String = ""
    Private _Sequence As Double = 0
    Private _Title As String = String.Empty
    Private _SearchValue As String = String.Empty
    ''' <summary>
    ''' Typed as Object, so callers must cast DataItem back to whatever they stored in it.
    ''' </summary>
    Private _DataItem As Object = Nothing

    'Es kann Übersetzungen geben, die keinem LanguageId Connector zugeordnet werden
    'Dazu wrden die LanguageConnectorTypeLanguageCode in der Ausgabe gesammelt
    Private _ChildsLanguageCodes As New List(Of String)

    Public Property Type() As String
        Get
            Return Me._Type
        End Get
        Set(ByVal value As String)
            Me._Type = value
        End Set
    End Property

    Public Property Id() As String
        Get
            Return Me._Id
        End Get
        Set(ByVal value As String)
            Me._Id = value
        End Set
    End Property

    Public Property ObjectId() As String
        Get
            Return Me._ObjectId
        End Get
        Set(ByVal value As String)
            Me._ObjectId = value
        End Set
    End Property

    Public Property LanguageId() As Short
        Get
            Return Me._LanguageId
        End Get
        Set(ByVal value As Short)
            Me._LanguageId = value
        End Set
    End Property

    Public Property LanguageCode() As String
        Get
            Return Me._LanguageCode
        End Get
        Set(ByVal value As String)
            Me._LanguageCode = value
        End Set
    End Property


    Public Property Sequence() As Double
        Get
            Return Me._Sequence
        End Get
        Set(ByVal value As Double)
            Me._Sequence = value
        End Set
    End Property


    Public Property Title() As String
        Get
            Return Me._Title
        End Get
        Set(ByVal value As String)
            Me._Title = value
        End Set
    End Property

    ''' <summary>
    ''' Len returns 0 for Nothing, so a missing title never throws here. A title longer than 20
    ''' characters is cut to its first 17 plus "..." (25 characters become exactly 20), while a
    ''' title of 20 or fewer comes back unchanged.
    ''' </summary>
    Public ReadOnly Property TitleShort() As String
        Get
            If Len(Me._Title) > 20 Then
                Return Me._Title.Substring(0, 17) & "..."
            Else
                Return Me._Title
            End If
        End Get
    End Property

    Public Property SearchValue() As String
        Get
            Return Me._SearchValue
        End Get
        Set(ByVal value As String)
            Me._SearchValue = value
        End Set
    End Property

    Public Property DataItem() As Object
        Get
            Return Me._DataItem
        End Get
        Set(ByVal value As Object)
            Me._DataItem = value
        End Set
    End Property

    ''' <summary>
    ''' The setter replaces the whole list, including with Nothing, so callers that add codes should
    ''' not assume the initial empty list is still in place.
    ''' </summary>
    Public Property ChildsLanguageCodes() As List(Of String)
        Get
            Return _ChildsLanguageCodes
        End Get
        Set(ByVal value As List(Of String))
            _ChildsLanguageCodes = value
        End Set
    End Property

    ''' <summary>
    ''' Type and searchValue are lowercased and languageCode is uppercased here only, because the
    ''' property setters store values as given. Passing Nothing for type, languageCode or
    ''' searchValue throws a NullReferenceException, since ToLower or ToUpper is called on it.
    ''' </summary>
    Public Sub New(ByVal type As String, ByVal id As String, ByVal objectId As String, ByVal languageId As Short, ByVal languageCode As String, ByVal title As String, ByVal searchValue As String, ByVal sequence As Double, Optional ByVal dataItem As Object = Nothing)
        Me._Type = type.ToLower
        Me._Id = id
        Me._ObjectId = objectId
        Me._LanguageId = languageId
        Me._LanguageCode = languageCode.ToUpper
        Me._Title = title
        Me._SearchValue = searchValue.ToLower
        Me._Sequence = sequence
        Me._DataItem = dataItem
    End Sub


End Class

''' <summary>
''' Describes one selectable connection entry with a switch name, title, URL, a default flag and the
''' result of the latest online check.
''' </summary>
Public Class Instance
    ''' <summary>
    ''' Der Name der Datenbankverbindung
    ''' </summary>
    ''' <remarks></remarks>
    Private _SwitchName As String = String.Empty

    ''' <summary>
    ''' Gibt an, ob diese Database als Standard verwendet werden soll.
    ''' </summary>
    ''' <remarks></remarks>
    Private _IsDefault As Boolean = False
    ''' <summary>
    ''' Titel für die Auswahl.
    ''' </summary>
    ''' <remarks></remarks>
    Private _Title As String = String.Empty
    ''' <summary>
    ''' Die URL der Webserver Datenbank.
    ''' </summary>
    ''' <remarks></remarks>
    Private _Url As String = String.Empty

    Public Property SwitchName() As String
        Get
            Return Me._SwitchName
        End Get
        Set(ByVal value As String)
            Me._SwitchName = value
        End Set
    End Property

    Public Property IsDefault() As Boolean
        Get
            Return Me._IsDefault
        End Get
        Set(ByVal value As Boolean)
            Me._IsDefault = value
        End Set
    End Property
    Public Property Title() As String
        Get
            Return Me._Title
        End Get
        Set(ByVal value As String)
            Me._Title = value
        End Set
    End Property
    Public Property Url() As String
        Get
            Return Me._Url
        End Get
        Set(ByVal value As String)
            Me._Url = value
        End Set
    End Property

    Private _PreviousIsOnline As Boolean = False
    ''' <summary>
    ''' This property has a public setter besides the automatic update in IsOnline, so any caller
    ''' can overwrite the recorded previous state.
    ''' </summary>
    Public Property PreviousIsOnline() As Boolean
        Get
            Return Me._PreviousIsOnline
        End Get
        Set(ByVal value As Boolean)
            Me._PreviousIsOnline = value
        End Set
    End Property
    Private _isOnline As Boolean = False
    Public Property IsOnline() As Boolean
        Get
            Return Me._isOnline
        End Get
        Set(ByVal value As Boolean)
            ' The old value is copied before the new one is stored. Going from False to True
            ' leaves PreviousIsOnline False and IsOnline True. Setting True a second time makes
            ' both True, so a repeated check with the same outcome shows no transition.
            Me.PreviousIsOnline = Me._isOnline
            Me._isOnline = value
        End Set
    End Property

    Private _LastOnlineCheckMessage As String = String.Empty
    Public Property LastOnlineCheckMessage() As String
        Get
            Return Me._LastOnlineCheckMessage
        End Get
        Set(ByVal value As String)
            Me._LastOnlineCheckMessage = value
        End Set
    End Property
    ''' <summary>
    ''' Builds a new list on every read from the current property values, so later changes are never
    ''' reflected in a list already taken. Booleans are rendered through ToString as "True" or
    ''' "False", and the pair order is fixed.
    ''' </summary>
    Public ReadOnly Property Replaces() As List(Of KeyValuePair(Of String, String))
        Get
            Return New List(Of KeyValuePair(Of String, String)) From {
        New KeyValuePair(Of String, String)("$[Title]", Title),
        New KeyValuePair(Of String, String)("$[SwitchName]", SwitchName),
        New KeyValuePair(Of String, String)("$[Url]", Url),
        New KeyValuePair(Of String, String)("$[LastOnlineCheckMessage]", LastOnlineCheckMessage),
        New KeyValuePair(Of String, String)("$[IsOnline]", IsOnline.ToString),
        New KeyValuePair(Of String, String)("$[IsDefault]", IsDefault.ToString)
            }
        End Get
    End Property


End Class

Namespace Items
    ''' <summary>
    ''' Blacklist entry pairing a printer name with a driver name, read from a JSON token and tagged
    ''' with the switch name it belongs to.
    ''' </summary>
    Public Class LicenseItemPrinterBlackList
        Private _SwitchName As String = String.Empty
        Public Property SwitchName() As String
            Get
                Return _SwitchName
            End Get
            Set(value As String)
                _SwitchName = value
            End Set
        End Property
        ''' <summary>
        ''' Key is only an alias of Id, so changing Id changes Key too.
        ''' </summary>
        Public ReadOnly Property Key As String
            Get
                Return Id
            End Get
        End Property
        Private _Id As String = String.Empty
        Public Property Id() As String
            Get
                Return Me._Id
            End Get
            Set(ByVal value As String)
                Me._Id = value
            End Set
        End Property

        Private _Printername As String = String.Empty
        Public Property Printername() As String
            Get
                Return Me._Printername
            End Get
            Set(ByVal value As String)
                Me._Printername = value
            End Set
        End Property

        Private _Drivername As String = String.Empty
        Public Property Drivername() As String
            Get
                Return Me._Drivername
            End Get
            Set(ByVal value As String)
                Me._Drivername = value
            End Set
        End Property


        Private _JData As Newtonsoft.Json.Linq.JToken = Nothing
        Public Property JData() As Newtonsoft.Json.Linq.JToken
            Get
                Return Me._JData
            End Get
            Set(ByVal value As Newtonsoft.Json.Linq.JToken)
                Me._JData = value
            End Set
        End Property

        Public Sub New()
            _SwitchName = String.Empty
            _Id = String.Empty
            _Printername = String.Empty
            _Drivername = String.Empty
            _JData = Nothing
        End Sub

        Public Sub New(ByVal data As Newtonsoft.Json.Linq.JToken, ByVal switchName As String)
            ' Chaining to the parameterless constructor resets every field first, and the lines
            ' below then overwrite them.
            Me.New
            Me._SwitchName = switchName
            ' The Id is a fresh GUID on each construction and is not taken from the data, so two
            ' items built from the same token get different Ids and Keys.
            Me._Id = Guid.NewGuid.ToString
            ' Both names come from the attribute-style "@Printername" and "@Drivername" fields,
            ' read through the TryGetValue extension with "" as its argument. Every asterisk is
            ' removed, so "*PDF*" becomes "PDF".
            Me._Printername = data("@Printername").TryGetValue("").Replace("*", "")
            Me._Drivername = data("@Drivername").TryGetValue("").Replace("*", "")
            Me._JData = data
        End Sub

        ''' <summary>
        ''' Shadows hides Object.ToString instead of overriding it, so only calls through a variable
        ''' typed as this class get "printer / driver". Calls through an Object reference use the
        ''' inherited ToString.
        ''' </summary>
        Public Shadows Function ToString() As String
            Return _Printername & " / " & _Drivername
        End Function

    End Class

    ''' <summary>
    ''' Device entry for a license, read from a JSON token together with its status and timestamps
    ''' and tagged with a switch name.
    ''' </summary>
    Public Class LicenseItemGeraeteId
        Private _SwitchName As String = String.Empty
        Public Property SwitchName() As String
            Get
                Return _SwitchName
            End Get
            Set(value As String)
                _SwitchName = value
            End Set
        End Property
        Public ReadOnly Property Key As String
            Get
                Return Id
            End Get
        End Property
        Private _Id As String = String.Empty
        Public Property Id() As String
            Get
                Return Me._Id
            End Get
            Set(ByVal value As String)
                Me._Id = value
            End Set
        End Property

        Private _DeviceId As String = String.Empty
        Public Property DeviceId() As String
            Get
                Return Me._DeviceId
            End Get
            Set(ByVal value As String)
                Me._DeviceId = value
            End Set
        End Property

        Private _Status As Integer = 0
        Public Property Status() As Integer
            Get
                Return Me._Status
            End Get
            Set(ByVal value As Integer)
                Me._Status = value
            End Set
        End Property

        ''' <summary>
        ''' Both timestamps start at the time the object is created, and the parameterless
        ''' constructor sets them again to the current time.
        ''' </summary>
        Private _Updtime As DateTime = Datetime.Now
        Public Property Updtime() As DateTime
            Get
                Return Me._Updtime
            End Get
            Set(ByVal value As DateTime)
                Me._Updtime = value
            End Set
        End Property

        Private _Crtime As DateTime = Datetime.Now
        Public Property Crtime() As DateTime
            Get
                Return Me._Crtime
            End Get
            Set(ByVal value As DateTime)
                Me._Crtime = value
            End Set
        End Property


        Private _JData As Newtonsoft.Json.Linq.JToken = Nothing
        Public Property JData() As Newtonsoft.Json.Linq.JToken
            Get
                Return Me._JData
            End Get
            Set(ByVal value As Newtonsoft.Json.Linq.JToken)
                Me._JData = value
            End Set
        End Property

        Public Sub New()
            _SwitchName = String.Empty
            _Id = String.Empty
            _DeviceId = String.Empty
            _Status = 0
            _Updtime = Datetime.Now
            _Crtime = Datetime.Now
            _JData = Nothing
        End Sub

        Public Sub New(ByVal data As Newtonsoft.Json.Linq.JToken, ByVal switchName As String)
            Me.New
            Me._SwitchName = switchName
            ' Unlike the printer blacklist, the Id comes from the data's "Id" field, so items
            ' built from the same token share the same Id and Key. The defaults passed to
            ' TryGetValue are "", 0 and the current time for the two timestamps.
            Me._Id = data("Id").TryGetValue("")
            Me._DeviceId = data("ID_Device").TryGetValue("")
            Me._Status = data("Status").TryGetValue(0)
            Me._Updtime = data("Updtime").TryGetValue(Datetime.Now)
            Me._Crtime = data("Crtime").TryGetValue(Datetime.Now)
            Me._JData = data
        End Sub

        ''' <summary>
        ''' This also uses Shadows, so only calls through a LicenseItemGeraeteId-typed reference get
        ''' this text. The result is the device id followed by the update time in day.month.year
        ''' 24-hour form inside parentheses.
        ''' </summary>
        Public Shadows Function ToString() As String
            Return _DeviceId & " (" & _Updtime.FormatDateTime("dd.MM.yyyy HH:mm:ss") & ")"
        End Function

    End Class

End Namespace
