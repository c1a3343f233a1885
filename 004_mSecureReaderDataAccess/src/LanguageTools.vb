' Resolves the current language id and converts between language ids, codes and ISO codes by
' searching the current switch's data languages first and its UI languages second. The current id
' is resolved lazily on first read: from the master config's initial language code, otherwise from
' a persisted app setting that defaults to 1. Assigning a new id persists it and raises
' LanguageChanged. An unknown id yields a placeholder string and an unknown code yields the master
' language id, while GetLanguageItemVirtual builds a Languages record with no lookup at all.
Option Compare Text
Imports mSecureReaderDataAccess.srStammdaten

Public Module LanguageTools
    ''' <summary>
    ''' Any value &lt;= 0 means "not resolved yet", and the getter resolves it again on the next
    ''' read.
    ''' </summary>
    Private _currentLanguageId As Short = -1
    Private _languageIdMaster As Short = 1
    Public Event LanguageChanged(newLanguageId As Short)
    Public Property CurrentLanguageId() As Short
        Get
            ' Example: with InitialLanguageCode "F", the id becomes that item's LanguageId. If "F"
            ' is not in either list, GetLanguageIdOfLanguageCode returns LanguageIdMaster (1),
            ' which is > 0, so the app-setting step only runs when the initial code is empty.
            If _currentLanguageId <= 0 Then
                If Not String.IsNullOrEmpty(AppCore.MasterConfigs.ConfigMixed.InitialLanguageCode) Then
                    _currentLanguageId = GetLanguageIdOfLanguageCode(AppCore.MasterConfigs.ConfigMixed.InitialLanguageCode)
                End If
                If _currentLanguageId <= 0 Then
                    _currentLanguageId = veldeDor.Library.mAppSettings.AppSettings.SettingValue("mSecureReader.Language.Id", CShort(1), "", "The currently selected LanguageId", "AppSettings", True, "")
                End If
            End If
            Return _currentLanguageId
        End Get
        Set(value As Short)
            ' Only a real change writes the setting and raises LanguageChanged; assigning the
            ' value already held does nothing.
            If _currentLanguageId <> value Then
                _currentLanguageId = value
                veldeDor.Library.mAppSettings.AppSettings.SettingValue("mSecureReader.Language.Id", CShort(1), "", "The currently selected LanguageId", "AppSettings", True, "") = value
                RaiseEvent LanguageChanged(value)
            End If
        End Set
    End Property
    Public ReadOnly Property CurrentLanguageCode() As String
        Get
            Return GetLanguageCodeOfLanguageId(CurrentLanguageId)
        End Get
    End Property
    ''' <summary>
    ''' Builds a new single-element list on each read, holding the current code in upper case, e.g.
    ''' "D".
    ''' </summary>
    Public ReadOnly Property CurrentLanguageCodes() As Collections.Generic.List(Of String)
        Get
            Dim items As New Collections.Generic.List(Of String)
            items.Add(CurrentLanguageCode.ToUpper)
            Return items
        End Get
    End Property
    Public ReadOnly Property LanguageIdMaster() As Short
        Get
            Return _languageIdMaster
        End Get
    End Property

    Public Function GetLanguageIdsOfCodeString(switchName As String, codesString As String, Optional type As DatasInstance.eLanguagesType = DatasInstance.eLanguagesType.Data) As IEnumerable(Of Short)
        Return Datas.Instances(switchName).GetLanguageIdsOfCodeString(codesString, type)
    End Function
    Public Function GetLanguageCodesOfCodeString(switchName As String, codesString As String, Optional type As DatasInstance.eLanguagesType = DatasInstance.eLanguagesType.Data) As IEnumerable(Of String)
        Return Datas.Instances(switchName).GetLanguageCodesOfCodeString(codesString, type)
    End Function
    ''' <summary>
    ''' A match in the data languages wins over one in the UI languages; Nothing is returned when
    ''' neither list has the id.
    ''' </summary>
    Public Function GetLanguageItem(languageId As Short) As Languages
        Dim item As Languages = Nothing
        item = Datas.Instances(AppCore.CurrentSwitchName).LanguageItemsData(False).FirstOrDefault(Function(i) i.LanguageId = languageId)
        If IsNothing(item) Then
            item = Datas.Instances(AppCore.CurrentSwitchName).LanguageItemsUi(False).FirstOrDefault(Function(i) i.LanguageId = languageId)
        End If
        Return item
    End Function
    ''' <summary>
    ''' The code comparison ignores case, so "fr" matches an item coded "FR".
    ''' </summary>
    Public Function GetLanguageItem(languageCode As String) As Languages
        Dim item As Languages = Nothing
        item = Datas.Instances(AppCore.CurrentSwitchName).LanguageItemsData(False).FirstOrDefault(Function(i) i.Code.Equals(languageCode, StringComparison.OrdinalIgnoreCase))
        If IsNothing(item) Then
            item = Datas.Instances(AppCore.CurrentSwitchName).LanguageItemsUi(False).FirstOrDefault(Function(i) i.Code.Equals(languageCode, StringComparison.OrdinalIgnoreCase))
        End If
        Return item
    End Function
    Public Function GetLanguageCodeOfLanguageId(languageId As Short) As String
        Dim item As Languages = GetLanguageItem(languageId)
        If Not IsNothing(item) Then
            Return item.Code
        Else
            ' Example: an unknown id 7 gives "?Code.7?", so callers get a visible placeholder
            ' instead of Nothing.
            Return "?Code." & languageId.ToString & "?"
        End If
    End Function
    Public Function GetLanguageIsoCodeOfLanguageId(languageId As Short) As String
        Dim item As Languages = GetLanguageItem(languageId)
        If Not IsNothing(item) Then
            Return item.IsoCode
        Else
            Return "?IsoCode." & languageId.ToString & "?"
        End If
    End Function
    ''' <summary>
    ''' Passing -1 (the default) means "use LanguageIdMaster", so -1 itself is never returned; e.g.
    ''' an unknown "XX" with no default gives 1.
    ''' </summary>
    Public Function GetLanguageIdOfLanguageCode(code As String, Optional defaultIfNOtFound As Short = -1) As Short
        Dim item As Languages = GetLanguageItem(code)
        If Not IsNothing(item) Then
            Return item.LanguageId
        Else
            If defaultIfNOtFound = -1 Then
                defaultIfNOtFound = LanguageIdMaster
            End If
            Return defaultIfNOtFound
        End If
    End Function
    ''' <summary>
    ''' Creates a Languages item without consulting any list. The code is upper-cased first, so "sp"
    ''' matches the "SP" case. Five codes have fixed ids and names, and every other code gets a
    ''' derived id.
    ''' </summary>
    Public Function GetLanguageItemVirtual(languageCode As String, Optional maxId As Integer = 0) As Languages
        Dim item As New Languages
        With item
            .Code = languageCode.ToUpper
            Select Case .Code
                Case "D"
                    .LanguageId = 1
                    .Bezeichnung = "deutsch"
                    .Sequenz = 1
                    .IsMasterLanguage = True
                    .IsoCode = "DE"
                Case "F"
                    .LanguageId = 4
                    .Bezeichnung = "français"
                    .Sequenz = 2
                    .IsMasterLanguage = False
                    .IsoCode = "FR"
                Case "I"
                    .LanguageId = 2
                    .Bezeichnung = "italiano"
                    .Sequenz = 3
                    .IsMasterLanguage = False
                    .IsoCode = "IT"
                Case "E"
                    .LanguageId = 6
                    .Bezeichnung = "english"
                    .Sequenz = 4
                    .IsMasterLanguage = False
                    .IsoCode = "EN"
                Case "SP"
                    .LanguageId = 5
                    .Bezeichnung = "éspaniol"
                    .Sequenz = 5
                    .IsMasterLanguage = False
                    .IsoCode = "SP"
                Case Else
                    .LanguageId = maxId
                    ' Example: an unknown code with maxId 3 gets id 103, while maxId 150 is kept
                    ' as 150. Sequenz then equals that id, and IsoCode is the code itself.
                    If .LanguageId < 100 Then
                        .LanguageId += 100
                    End If
                    .Bezeichnung = .Code.ToLower
                    .Sequenz = .LanguageId
                    .IsMasterLanguage = False
                    .IsoCode = .Code
            End Select
            ' Each identifier field receives the numeric id as text and Key receives the code, so
            ' the item can be looked up by either. All timestamps are set to the moment of
            ' creation.
            .Key = .Code
            .FremdId = .LanguageId.ToString
            .Id = .LanguageId.ToString
            .IdBest = .LanguageId.ToString
            .IdBestForUrl = .LanguageId.ToString
            .IdShort = .LanguageId.ToString
            .ISOCodes = .IsoCode
            .ISOCodesList = New List(Of String)
            .ISOCodesList.Add(.IsoCode)
            .IsMultilingual = False
            .ObjectName = "Language"
            .ObjectTypeId = 0
            .Source = "mSecureReader.LoadLicense"
            .Source_Changedate = Date.Now
            .Status = 1
            .CrTime = Date.Now
            .UpdServer = ""
            .UpdTime = Date.Now
            .UpdtimeObjectName = Date.Now
            .UpdUser = "mSecureReader"
        End With
        Return item
    End Function

End Module
