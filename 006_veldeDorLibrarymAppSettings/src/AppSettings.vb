' Keeps application settings in XML files: a fixed priority file in the application's config
' folder, an AppGlobal file under BasePath and one file per switch name (profile) under BasePath.
' Each file is read lazily into an immutable dictionary keyed by lower-cased setting key, and
' profile dictionaries are themselves keyed by lower-cased switch name. Typed Item and
' SettingValue overloads funnel into the string Item, which asks GetSettingsItem (priority first,
' then either global or profile), stores the default in memory on a miss and writes through
' SetSettingsItem by swapping in a rebuilt dictionary. SaveSettingsForm writes one whole
' dictionary back to its file, and a Redirect setting found while loading a profile can move the
' active Switchname to another file. Changing BasePath resets and reloads everything, while
' changing Switchname drops only the profile caches; Option Compare Text makes every = and <>
' string test in the file case-insensitive.
Option Compare Text

Imports System.IO
Imports System.Collections.Immutable

''' <summary>
''' All state lives in module-level fields, so every caller in the process shares one set of caches,
''' one BasePath and one active Switchname.
''' </summary>
Public Module AppSettings
    ''' <summary>
    ''' When True, the first resolution of the priority and the global file path shows a message box
    ''' with the full path and whether the file exists; later accesses reuse the cached FileInfo and
    ''' show nothing.
    ''' </summary>
    Public Property DebugMode As Boolean = False
#Region "Configuration Files"
    ''' <summary>
    ''' Includes the leading dot and is appended to every file name built here, and it is stripped
    ''' from a redirect target's name to derive a switch name. Cached FileInfo objects keep the old
    ''' extension until Reset clears them.
    ''' </summary>
    Public SettingsFilesExtension As String = ".config"
    ''' <summary>
    ''' Empty means BasePath falls back to Paths.SettingsPath; only the BasePath setter assigns it,
    ''' and the getter writes its normalised form back here.
    ''' </summary>
    Private _BasePath As String = String.Empty
    ''' <summary>
    ''' Name of the active profile; it returns to "Default" on Reset, and the Switchname getter
    ''' restores it whenever it is found empty.
    ''' </summary>
    Private _SwitchName As String = "Default"
    ''' <summary>
    ''' Reads Settings.Title from the profile or global store and, when that is empty, derives a
    ''' title from the switchName argument. With the argument left at its empty default the fallback
    ''' is also empty. Example: "live_Shop_settings.xml" loses "live_", then "settings", then
    ''' ".xml", giving "Shop_".
    ''' </summary>
    Public Property Title(Optional useGlobalAppSettings As Boolean = False, Optional switchName As String = "") As String
        Get
            ' On a miss, the string Item getter stores the empty default, so after the first read
            ' the store holds an empty Settings.Title entry in memory.
            Dim tmp As String = SettingValue("Settings.Title", String.Empty, , "Title of that Settings", "Settings", useGlobalAppSettings, switchName)

            If Len(tmp) = 0 Then
                tmp = switchName
                ' The tokens are removed in this fixed order with text comparison; "settings" goes
                ' before "setting" so no stray "s" is left, and the underscore-framed infix
                ' variant is removed before its prefix and suffix forms so the parts on both sides
                ' are joined.
                tmp = Replace(tmp, "lokal_", "", , , CompareMethod.Text)
                tmp = Replace(tmp, "live_", "", , , CompareMethod.Text)
                tmp = Replace(tmp, "test_", "", , , CompareMethod.Text)
                tmp = Replace(tmp, "_lokal", "", , , CompareMethod.Text)
                tmp = Replace(tmp, "_live", "", , , CompareMethod.Text)
                tmp = Replace(tmp, "_test", "", , , CompareMethod.Text)
                tmp = Replace(tmp, "mDM_", "", , , CompareMethod.Text)
                tmp = Replace(tmp, "_ECP_", "", , , CompareMethod.Text)
                tmp = Replace(tmp, "ECP_", "", , , CompareMethod.Text)
                tmp = Replace(tmp, "_ECP", "", , , CompareMethod.Text)
                tmp = Replace(tmp, "settings", "", , , CompareMethod.Text)
                tmp = Replace(tmp, "setting", "", , , CompareMethod.Text)
                tmp = Replace(tmp, ".xml", "", , , CompareMethod.Text)
            End If

            Return tmp
        End Get
        Set(value As String)
            ' The value goes through SettingValue and Item to SetSettingsItem with saveToFile
            ' False, so it lives only in memory until SaveSettingsForm writes the store.
            SettingValue("Settings.Title", String.Empty, , "Title of that Settings", "Settings", useGlobalAppSettings, switchName) = value
        End Set
    End Property
    ''' <summary>
    ''' Same key and store routing as Title, but with no fallback: an absent description reads as an
    ''' empty string and is stored as such.
    ''' </summary>
    Public Property Description(Optional useGlobalAppSettings As Boolean = False, Optional switchName As String = "") As String
        Get
            Return SettingValue("Settings.Description", String.Empty, , "Description of that Settings", "Settings", useGlobalAppSettings, switchName)
        End Get
        Set(value As String)
            SettingValue("Settings.Description", String.Empty, , "Description of that Settings", "Settings", useGlobalAppSettings, switchName) = value
        End Set
    End Property
    ''' <summary>
    ''' Nothing means the priority file has not been loaded yet; after a load it holds a dictionary,
    ''' empty when the file is missing or has no usable Setting elements.
    ''' </summary>
    Private _SettingsItemsPriority As ImmutableDictionary(Of String, AppSettingItem) = Nothing
    Public ReadOnly Property SettingsItemsPriority() As ImmutableDictionary(Of String, AppSettingItem)
        Get
            ' Loading on first access lets callers read this property without calling Init first.
            If IsNothing(_SettingsItemsPriority) Then LoadSettings(eSettingsType.priority)
            Return _SettingsItemsPriority
        End Get
    End Property
    Private _SettingsItemsGlobal As ImmutableDictionary(Of String, AppSettingItem) = Nothing
    Public ReadOnly Property SettingsItemsGlobal() As ImmutableDictionary(Of String, AppSettingItem)
        Get
            If IsNothing(_SettingsItemsGlobal) Then LoadSettings(eSettingsType.appglobal)
            Return _SettingsItemsGlobal
        End Get
    End Property
    ''' <summary>
    ''' Outer key is the lower-cased switch name and inner key the lower-cased setting key, so
    ''' several profiles can be held at once. Reset and the Switchname setter set it back to
    ''' Nothing.
    ''' </summary>
    Private _SettingsItems As ImmutableDictionary(Of String, ImmutableDictionary(Of String, AppSettingItem)) = Nothing
    ''' <summary>
    ''' The priority and appglobal types ignore switchName and return their single store. For
    ''' profiles an empty switchName means the active Switchname, and the result falls back to an
    ''' empty dictionary when nothing could be loaded for that name.
    ''' </summary>
    Public ReadOnly Property SettingsItems(Optional type As eSettingsType = eSettingsType._default, Optional switchName As String = "") As ImmutableDictionary(Of String, AppSettingItem)
        Get
            Select Case type
                Case eSettingsType.priority
                    If IsNothing(_SettingsItemsPriority) Then LoadSettings(eSettingsType.priority)
                    Return _SettingsItemsPriority
                Case eSettingsType.appglobal
                    If IsNothing(_SettingsItemsGlobal) Then LoadSettings(eSettingsType.appglobal)
                    Return _SettingsItemsGlobal
            End Select

            If Len(switchName) = 0 Then switchName = AppSettings.Switchname
            ' Only the very first profile load happens here; later calls for a switch name not yet
            ' in the map go through the retry below.
            If IsNothing(_SettingsItems) Then LoadSettings(eSettingsType._default, switchName)
            Dim tmp As ImmutableDictionary(Of String, AppSettingItem) = Nothing
            ' Loading can follow a Redirect whose Switchname change clears _SettingsItems and
            ' refills it under another name, which is why the lookup is checked again and loading
            ' retried once for the requested name.
            If IsNothing(_SettingsItems) OrElse Not _SettingsItems.TryGetValue(switchName.ToLower, tmp) Then
                LoadSettings(eSettingsType._default, switchName)
                If IsNothing(_SettingsItems) OrElse Not _SettingsItems.TryGetValue(switchName.ToLower, tmp) Then tmp = ImmutableDictionary(Of String, AppSettingItem).Empty
            End If
            Return tmp
        End Get
    End Property

    ''' <summary>
    ''' Cached priority FileInfo; Nothing until the first access of SettingsFilePriority and again
    ''' after Reset.
    ''' </summary>
    Public _SettingsFilePriority As FileInfo = Nothing
    ''' <summary>
    ''' The path is ApplicationPath concatenated directly with "config\Priority" and the extension,
    ''' independent of BasePath. A missing folder is created on every access, and a missing file is
    ''' created empty.
    ''' </summary>
    Public ReadOnly Property SettingsFilePriority As FileInfo
        Get
            If IsNothing(_SettingsFilePriority) Then
                _SettingsFilePriority = New FileInfo($"{Paths.ApplicationPath}config\Priority{SettingsFilesExtension}")
                If DebugMode Then
                    System.Windows.Forms.MessageBox.Show($"Priority-Config = '{_SettingsFilePriority.FullName}' (Exists = {_SettingsFilePriority.Exists.ToString})", "Debug-Info", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
                End If
            End If

            If Not IsNothing(_SettingsFilePriority) AndAlso Not _SettingsFilePriority.Directory.Exists Then _SettingsFilePriority.Directory.Create()
            If Not IsNothing(_SettingsFilePriority) AndAlso Not _SettingsFilePriority.Exists Then
                ' AddNewSettingsFile also registers this file in _SettingsFile under the name
                ' "priority". Errors are swallowed, so the returned FileInfo can still report
                ' Exists as False and LoadSettings then reads nothing from it.
                Try : _SettingsFilePriority = AddNewSettingsFile(_SettingsFilePriority, "priority")
                Catch ex As Exception : End Try
            End If
            Return _SettingsFilePriority
        End Get
    End Property
    ''' <summary>
    ''' Cached global FileInfo, cleared by Reset like the priority one.
    ''' </summary>
    Public _SettingsFileGlobal As FileInfo = Nothing
    Public ReadOnly Property SettingsFileGlobal As FileInfo
        Get
            If IsNothing(_SettingsFileGlobal) Then
                ' Unlike the priority file, this one follows BasePath: with BasePath "C:\cfg\" and
                ' extension ".config" it resolves to "C:\cfg\AppGlobal.config".
                _SettingsFileGlobal = New FileInfo($"{BasePath}AppGlobal{SettingsFilesExtension}")
                If DebugMode Then
                    System.Windows.Forms.MessageBox.Show($"Global-Config = '{_SettingsFileGlobal.FullName}' (Exists = {_SettingsFileGlobal.Exists.ToString})", "Debug-Info", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
                End If
            End If

            If Not IsNothing(_SettingsFileGlobal) AndAlso Not _SettingsFileGlobal.Directory.Exists Then _SettingsFileGlobal.Directory.Create()
            If Not IsNothing(_SettingsFileGlobal) AndAlso Not _SettingsFileGlobal.Exists Then
                ' A newly created global file carries SwitchName "global" in its root and is
                ' registered in _SettingsFile under that name.
                Try : _SettingsFileGlobal = AddNewSettingsFile(_SettingsFileGlobal, "global")
                Catch ex As Exception : End Try
            End If
            Return _SettingsFileGlobal
        End Get
    End Property
    ''' <summary>
    ''' Cache of profile files keyed by lower-cased switch name; AddNewSettingsFile also adds the
    ''' priority and global files here. The Switchname setter and Reset set it to Nothing.
    ''' </summary>
    Public _SettingsFile As ImmutableDictionary(Of String, FileInfo) = Nothing
    ''' <summary>
    ''' Full names of the settings files whose settings could not be read.
    ''' </summary>
    Private _UnreadableFiles As ImmutableHashSet(Of String) = ImmutableHashSet(Of String).Empty
    ''' <summary>
    ''' An empty switchName means the active Switchname. A name not cached yet resolves to BasePath
    ''' &amp; name &amp; extension, e.g. "C:\cfg\" and "Default" give "C:\cfg\Default.config". A
    ''' missing file is created empty and an existing one is only registered, so reading this
    ''' property can write to disk.
    ''' </summary>
    Public ReadOnly Property SettingsFile(Optional switchName As String = "") As FileInfo
        Get
            If Len(switchName) = 0 Then switchName = AppSettings.Switchname
            If IsNothing(_SettingsFile) Then _SettingsFile = ImmutableDictionary(Of String, FileInfo).Empty

            Dim tmp As FileInfo = Nothing
            ' The cache key is lower-cased but the file name keeps the casing of the first lookup,
            ' so "Shop" and "SHOP" share one FileInfo.
            If Not _SettingsFile.TryGetValue(switchName.ToLower, tmp) Then
                tmp = New FileInfo($"{BasePath & switchName}{SettingsFilesExtension}")
                If Not tmp.Exists Then
                    tmp = AddNewSettingsFile(tmp, switchName)
                Else
                    UpdateSettingsFile(tmp, switchName)
                End If
            End If

            ' Runs on every call, including cache hits, so a folder deleted while the program runs
            ' is recreated before the FileInfo is returned.
            If Not IsNothing(tmp) AndAlso Not tmp.Directory.Exists Then tmp.Directory.Create()
            Return tmp
        End Get
    End Property
#End Region

#Region "Settings Item"
    ''' <summary>
    ''' In-memory form of one Setting element. Key and Value are always written back, Region and
    ''' Description only when non-empty, and Updtime is stamped with Date.Now by every write in
    ''' SetSettingsItem.
    ''' </summary>
    Public Class AppSettingItem
        Public Property Key As String = String.Empty
        Public Property Value As String = String.Empty
        Public Property Region As String = String.Empty
        Public Property Description As String = String.Empty
        ''' <summary>
        ''' Nothing here leaves the Date default, midnight on 1 January of year 1, for items built
        ''' with the parameterless constructor.
        ''' </summary>
        Public Property Updtime As Date = Nothing

        Public Sub New()
        End Sub
        ''' <summary>
        ''' A Nothing element yields an item with all strings empty. Key and Value elements must be
        ''' present, which LoadSettings checks before calling. A missing or unparseable Updtime
        ''' becomes the load time rather than an error.
        ''' </summary>
        Public Sub New(data As XElement)
            MyClass.New()

            If IsNothing(data) Then GoTo Exit_This

            Dim sRegion As String = String.Empty
            Dim sDescription As String = String.Empty
            Dim dUpdtime As Date = Date.Now

            If Not IsNothing(data.Element("Region")) AndAlso Not IsNothing(data.Element("Region").Value) Then sRegion = CType(data.Element("Region"), String)
            If Not IsNothing(data.Element("Description")) AndAlso Not IsNothing(data.Element("Description").Value) Then sDescription = CType(data.Element("Description"), String)
            ' IsDate runs first, so a malformed timestamp never reaches Date.Parse and cannot
            ' throw here.
            If Not IsNothing(data.Element("Updtime")) AndAlso Not IsNothing(data.Element("Updtime").Value) AndAlso IsDate(CType(data.Element("Updtime"), String)) Then dUpdtime = Date.Parse(CType(data.Element("Updtime"), String))
            Init(data.Element("Key").Value, data.Element("Value").Value, sRegion, sDescription, dUpdtime)
Exit_This:
            Return
        End Sub
        ''' <summary>
        ''' Used by GetSettingsItem for placeholder items and by SetSettingsItem for every stored
        ''' value.
        ''' </summary>
        Sub New(key As String, value As String, Optional region As String = "", Optional description As String = "", Optional updtime As Date = Nothing)
            MyClass.New
            Init(key, value, region, description, updtime)
        End Sub
        Private Sub Init(key As String, value As String, Optional region As String = "", Optional description As String = "", Optional updtime As Date = Nothing)
            Me.Key = key
            Me.Value = value
            Me.Region = region
            Me.Description = description
            Me.Updtime = updtime
        End Sub

        ''' <summary>
        ''' Key, Value, Region and Description are wrapped in CDATA so markup characters in values
        ''' survive a save and reload, and Updtime is written as the XElement's date content. Region
        ''' and Description are left out when empty, which reloads to the same empty strings.
        ''' </summary>
        Public Function ToXElement() As XElement
            Dim tmp As New XElement("Setting", {
                                                New XElement("Key", New XCData(Me.Key)),
                                                New XElement("Value", New XCData(Me.Value)),
                                                New XElement("Updtime", Me.Updtime)})

            If Len(Me.Region) > 0 Then tmp.Add(New XElement("Region", New XCData(Me.Region)))
            If Len(Me.Description) > 0 Then tmp.Add(New XElement("Description", New XCData(Me.Description)))
            Return tmp
        End Function
    End Class
#End Region

#Region "Collection - Methods"
    ''' <summary>
    ''' _default selects the per-switch profile file, priority the fixed file in the application's
    ''' config folder and appglobal the AppGlobal file under BasePath.
    ''' </summary>
    Public Enum eSettingsType
        _default = 0
        priority = 1
        appglobal = 2
    End Enum

    ''' <summary>
    ''' Set only by Init and cleared by Reset; lazy loads triggered by other members leave it False.
    ''' </summary>
    Private _DidInit As Boolean = False
    Public ReadOnly Property DidInit As Boolean
        Get
            Return _DidInit
        End Get
    End Property
    ''' <summary>
    ''' Loads all three stores eagerly. Only the profile load can follow a Redirect, because
    ''' LoadSettings skips the redirect lookup for file names containing "priority" or "appglobal".
    ''' </summary>
    Public Sub Init()
        LoadSettings(eSettingsType.priority)
        LoadSettings(eSettingsType.appglobal)
        LoadSettings(eSettingsType._default)
        _DidInit = True
    End Sub
    ''' <summary>
    ''' Drops every cache and FileInfo and returns the switch name to "Default", but keeps
    ''' _UnreadableFiles, so a file that failed to parse stays blocked from saving until a later
    ''' load reads it. With reinit False the stores reload lazily on next access.
    ''' </summary>
    Public Sub Reset(Optional reinit As Boolean = True)
        _DidInit = False
        _SettingsFilePriority = Nothing
        _SettingsFileGlobal = Nothing
        _SettingsFile = Nothing
        _SettingsItemsPriority = Nothing
        _SettingsItemsGlobal = Nothing
        _SettingsItems = Nothing
        _SwitchName = "Default"
        If reinit Then Init()
    End Sub
    ''' <summary>
    ''' Keys are compared lower-cased, so "Redirect" and "redirect" match. The default branch checks
    ''' the active Switchname's profile, not a named one.
    ''' </summary>
    Public Function ExistsKey(type As eSettingsType, key As String) As Boolean
        If IsNothing(_SettingsItems) Then LoadSettings(eSettingsType._default)
        If IsNothing(_SettingsItemsGlobal) Then LoadSettings(eSettingsType.appglobal)
        If IsNothing(_SettingsItemsPriority) Then LoadSettings(eSettingsType.priority)

        Select Case type
            Case eSettingsType.priority : Return _SettingsItemsPriority.ContainsKey(key.ToLower)
            Case eSettingsType.appglobal : Return _SettingsItemsGlobal.ContainsKey(key.ToLower)
            Case Else : Return SettingsItems(eSettingsType._default).ContainsKey(key.ToLower)
        End Select
    End Function

    ''' <summary>
    ''' Lookup order: the priority store only when canBePrioritySettings is True, then exactly one
    ''' of the global or profile stores chosen by useGlobalAppSettings; global and profile are never
    ''' both consulted. The Item getter passes True and SetSettingsItem passes False, so a write
    ''' picks up region and description from its target store, not from priority.
    ''' </summary>
    Private Function GetSettingsItem(key As String, Optional returnNewIfNotFound As Boolean = False, Optional useGlobalAppSettings As Boolean = False, Optional canBePrioritySettings As Boolean = False, Optional switchName As String = "") As AppSettingItem
        Dim tmpI As AppSettingItem = Nothing
        ' Loading all three stores up front guarantees the dictionaries used below and in
        ' SetSettingsItem are not Nothing.
        If IsNothing(_SettingsItemsGlobal) Then LoadSettings(eSettingsType.appglobal)
        If IsNothing(_SettingsItemsPriority) Then LoadSettings(eSettingsType.priority)
        If IsNothing(_SettingsItems) Then LoadSettings(eSettingsType._default)

        If canBePrioritySettings AndAlso _SettingsItemsPriority.TryGetValue(key.ToLower, tmpI) Then
            Return tmpI
        End If
        Dim tmpType As eSettingsType = eSettingsType._default
        If useGlobalAppSettings Then
            tmpType = eSettingsType.appglobal
        Else
            tmpType = eSettingsType._default
        End If

        ' Keys are stored lower-cased, so "Ctrl.tName.Text" is found as "ctrl.tname.text".
        If SettingsItems(tmpType, switchName).TryGetValue(key.ToLower, tmpI) Then
            Return tmpI
        ElseIf returnNewIfNotFound Then
            ' The placeholder carries an empty value and the current time; it is not added to any
            ' store here.
            Return New AppSettingItem(key, String.Empty, String.Empty, String.Empty, Date.Now)
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Builds a fresh item stamped with Date.Now, keeps the existing region and description when
    ''' none are given, and swaps a rebuilt immutable dictionary into the global or profile store.
    ''' The file is written only when saveToFile is True, which the Item setter never passes.
    ''' </summary>
    Private Sub SetSettingsItem(key As String, value As String, Optional password As String = "", Optional region As String = "", Optional description As String = "", Optional saveToFile As Boolean = False, Optional useGlobalAppSettings As Boolean = False, Optional switchName As String = "")
        If Len(switchName) = 0 Then switchName = AppSettings.Switchname

        ' With returnNewIfNotFound True the result is never Nothing, so the region and description
        ' fallback below always has an item to read.
        Dim item As AppSettingItem = GetSettingsItem(key, True, useGlobalAppSettings, False, switchName)

        ' With a password the value is passed through Crypt before storing; a value already
        ' beginning with "a~" is stored as given.
        If Len(password) > 0 AndAlso Not value.StartsWith("a~") Then value = mCrypto.Crypto.Crypt(value, password, mCrypto.Crypto.eType.RMS, "")

        Dim tmpNew As AppSettingItem = Nothing
        Dim tmpItems As ImmutableDictionary(Of String, ImmutableDictionary(Of String, AppSettingItem)).Builder = Nothing
        Dim tmpItem As ImmutableDictionary(Of String, AppSettingItem).Builder = Nothing
        If Not IsNothing(item) Then
            If Len(region) = 0 Then region = item.Region
            If Len(description) = 0 Then description = item.Description
        End If

        item = Nothing
        tmpNew = New AppSettingItem(key, value, region, description, Date.Now)

        If useGlobalAppSettings Then
            ' GetSettingsItem has already loaded the global store, so it is not Nothing here.
            tmpItem = _SettingsItemsGlobal.ToBuilder
            ' Builder Add throws on a duplicate key, so the old entry is removed first; the same
            ' Remove-then-Add pattern replaces entries throughout the file.
            tmpItem.Remove(key.ToLower)
            tmpItem.Add(key.ToLower, tmpNew)
            _SettingsItemsGlobal = tmpItem.ToImmutable
        Else
            If IsNothing(_SettingsItems) Then LoadSettings(eSettingsType._default, switchName)
            ' A switch name still missing after the load gets a new inner dictionary from the
            ' branch below.
            If Not _SettingsItems.ContainsKey(switchName.ToLower) Then LoadSettings(eSettingsType._default, switchName)

            tmpItems = _SettingsItems.ToBuilder
            Dim tmpI As ImmutableDictionary(Of String, AppSettingItem) = Nothing
            If Not tmpItems.TryGetValue(switchName.ToLower, tmpI) Then
                tmpItem = ImmutableDictionary.CreateBuilder(Of String, AppSettingItem)
            Else
                tmpItem = tmpI.ToBuilder
            End If

            tmpItem.Remove(key.ToLower)
            tmpItem.Add(key.ToLower, tmpNew)

            tmpItems.Remove(switchName.ToLower)
            ' Only this switch name's inner dictionary is replaced; other profiles held in the map
            ' stay as they are.
            tmpItems.Add(switchName.ToLower, tmpItem.ToImmutable)
            _SettingsItems = tmpItems.ToImmutable
        End If

        ' ToImmutable has already produced independent snapshots, so clearing the builders
        ' afterwards leaves the stored dictionaries intact.
        If Not IsNothing(tmpItems) Then tmpItems.Clear()
        tmpItems = Nothing
        If Not IsNothing(tmpItem) Then tmpItem.Clear()
        tmpItem = Nothing

        ' With a Nothing form SaveSettingsForm skips the controls and writes the whole target
        ' store, not just this key.
        If saveToFile Then SaveSettingsForm(Nothing, useGlobalAppSettings, switchName)
    End Sub
    ''' <summary>
    ''' A redirect value starting with "\\" or with a drive colon as its second character is
    ''' absolute; without the extension it is treated as a folder and gets the active Switchname
    ''' appended, e.g. "X:\shared" with "Default" becomes "X:\shared\Default.config". Anything else
    ''' gets the extension and is resolved in the active profile file's folder. Every error is
    ''' swallowed.
    ''' </summary>
    Private Sub HandleRedirectSettings(type As eSettingsType, Optional redirectValue As String = "")
        Try
            Dim tmp As String = redirectValue
            ' Only this fallback path trims the value and turns "/" into "\"; a redirectValue
            ' passed in is used as given. The Item lookup checks priority first and stores an
            ' empty Redirect entry on a miss.
            If Len(tmp) = 0 Then tmp = Trim(Item("Redirect")).Replace("/", "\")

            If Len(tmp) > 0 Then
                Dim tmpF As FileInfo = Nothing
                If tmp.StartsWith("\\") OrElse (tmp.Length > 1 AndAlso tmp.Substring(1, 1) = ":") Then
                    ' The If guards a Nothing extension, which would otherwise make EndsWith
                    ' throw.
                    If Not tmp.EndsWith(If(SettingsFilesExtension, "")) Then
                        If Not tmp.EndsWith("\") Then tmp &= "\"
                        tmp &= $"{Switchname}{SettingsFilesExtension}"
                    End If
                    tmpF = New FileInfo(tmp)
                Else
                    If Not tmp.EndsWith(If(SettingsFilesExtension, "")) Then tmp &= If(SettingsFilesExtension, "")
                    tmpF = New FileInfo($"{SettingsFile(Switchname).Directory.FullName}\{tmp}")
                End If

                Try
                    ' Loading a target that does not exist or is not valid XML throws, the message
                    ' goes to the console and Switchname stays unchanged.
                    Dim tmpSwitchName As String = mExtenders.ExtendXmls.GetAttributeValue(XDocument.Load(tmpF.FullName).Element("Settings"), "SwitchName", "")
                    ' Text comparison removes the extension in any casing, so "Other.CONFIG"
                    ' yields the switch name "Other".
                    If Len(tmpSwitchName) = 0 Then tmpSwitchName = Replace(tmpF.Name, SettingsFilesExtension, "", , , CompareMethod.Text)
                    ' A different name clears _SettingsFile and _SettingsItems through the
                    ' Switchname setter.
                    Switchname = tmpSwitchName
                Catch ex As Exception : Console.Write(ex.Message) : End Try

                ' When the switch name changed, _SettingsFile is Nothing and OrElse skips
                ' SettingsFile, which would otherwise create an empty file of that name under
                ' BasePath. The redirect target is then registered under the new name, so later
                ' SettingsFile calls return it instead of the BasePath file.
                If IsNothing(_SettingsFile) OrElse SettingsFile(Switchname).FullName <> tmpF.FullName Then
                    UpdateSettingsFile(tmpF, Switchname)
                    ' Reloads using the new active Switchname; the target's own load can look for
                    ' a Redirect again.
                    Call LoadSettings(type)
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Picks the file for the type, looks for a Redirect when it is a profile file, reads every
    ''' Setting into a fresh dictionary, stores it and only then follows the Redirect. A missing
    ''' file stores an empty dictionary, so keys that vanished from disk also vanish from memory.
    ''' </summary>
    Private Sub LoadSettings(type As eSettingsType, Optional switchName As String = "")
        If Len(switchName) = 0 Then switchName = AppSettings.Switchname
        Dim sRedirect As String = String.Empty
        Dim tmpItems As ImmutableDictionary(Of String, AppSettingItem).Builder = ImmutableDictionary.CreateBuilder(Of String, AppSettingItem)()
        Dim cFile As FileInfo = Nothing

        Select Case type
            Case eSettingsType.priority : cFile = SettingsFilePriority
            Case eSettingsType.appglobal : cFile = SettingsFileGlobal
            Case Else : cFile = SettingsFile(switchName)
        End Select

        ' Exists reflects the last Refresh; SettingsFile, AddNewSettingsFile and
        ' UpdateSettingsFile refresh the FileInfo they return or register.
        If cFile.Exists Then
#Region "Temporar to Copy new Settings to Newer one"
            'Debug-Info - Remember this!
            If Not cFile.Name.ToLower.Contains("priority") AndAlso Paths.ApplicationPath.ToLower.Contains("vs workspace") Then
                Dim newFile As New FileInfo($"V:\mDM\mdm_solution\___Configuration\Configuration\configs\{cFile.Name}")

                If newFile.LastWriteTime > cFile.LastWriteTime Then
                    Try : newFile.CopyTo(cFile.FullName, True) : Catch ex As Exception : End Try
                End If
            End If
#End Region

            ' The test is on the file name, case-insensitively, so a profile whose name contains
            ' "priority" or "appglobal" never looks for a Redirect.
            If Not cFile.Name.ToLower.Contains("priority") AndAlso Not cFile.Name.ToLower.Contains("appglobal") Then
                Dim sPrioRedirectTo As String = String.Empty
                Try
                    ' Reads the priority file straight from disk under the fixed name
                    ' "config/Priority.config", independent of SettingsFilesExtension and of the
                    ' cached priority store; the first Setting with key Redirect and a non-empty
                    ' value wins.
                    Dim tmpD As XDocument = XDocument.Load(New FileInfo(mExtenders.ExtendStrings.ConcatPath(Paths.ApplicationPath, "config/Priority.config")).FullName)
                    For Each setting As XElement In tmpD.Element("Settings").Elements("Setting")
                        If IsNothing(setting.Element("Key")) Then Continue For
                        If setting.Element("Key").Value.Equals("Redirect", StringComparison.OrdinalIgnoreCase) AndAlso Len(setting.Element("Value").Value) > 0 Then sPrioRedirectTo = setting.Element("Value").Value : Exit For
                    Next setting
                    ' Compares against the active Switchname, not the switchName argument: with
                    ' Switchname "Shop", a priority redirect of "X:\cfg\Shop.config" contains
                    ' "shop" and is ignored, which stops a redirected profile from redirecting
                    ' again on reload.
                    If Not sPrioRedirectTo.Equals(AppSettings.Switchname, StringComparison.OrdinalIgnoreCase) AndAlso Not sPrioRedirectTo.ToLower.Contains(AppSettings.Switchname.ToLower) Then
                        sRedirect = sPrioRedirectTo
                    End If
                Catch ex As Exception
                End Try

                ' The profile's own Redirect is consulted only when the priority file supplied
                ' none.
                If Len(sRedirect) = 0 Then
                    Try
                        Dim tmpD As XDocument = XDocument.Load(cFile.FullName)
                        For Each setting As XElement In tmpD.Element("Settings").Elements("Setting")
                            If IsNothing(setting.Element("Key")) Then Continue For
                            If setting.Element("Key").Value.Equals("Redirect", StringComparison.OrdinalIgnoreCase) AndAlso Len(setting.Element("Value").Value) > 0 Then sRedirect = setting.Element("Value").Value : Exit For
                        Next setting
                    Catch ex As Exception
                    End Try
                End If
            End If

            'Adding each Value to Items
            Try
                Dim tmpD As XDocument = XDocument.Load(cFile.FullName)
                ' A Setting without a Key or Value element is skipped. A file that can't be read
                ' is not overwritten by a later save.
                For Each setting As XElement In tmpD.Element("Settings").Elements("Setting")
                    If IsNothing(setting.Element("Key")) OrElse IsNothing(setting.Element("Value")) Then Continue For
                    ' Keys are lower-cased, and a later duplicate key in the same file replaces
                    ' the earlier one.
                    tmpItems.Remove(setting.Element("Key").Value.ToLower)
                    tmpItems.Add(setting.Element("Key").Value.ToLower, New AppSettingItem(setting))
                Next setting
                ' Success clears an earlier unreadable mark. A missing Settings root or malformed
                ' XML lands in the Catch; any settings read before the failure are still stored
                ' below, and the file is marked so SaveSettingsForm refuses to overwrite it.
                _UnreadableFiles = _UnreadableFiles.Remove(cFile.FullName)
            Catch ex As Exception
                _UnreadableFiles = _UnreadableFiles.Add(cFile.FullName)
            End Try
        End If

        ' Runs even after a read failure, so a failed load replaces the previous contents of that
        ' store.
        Select Case type
            Case eSettingsType.priority
                _SettingsItemsPriority = tmpItems.ToImmutable
            Case eSettingsType.appglobal
                _SettingsItemsGlobal = tmpItems.ToImmutable
            Case Else 'default
                Dim tmpD As ImmutableDictionary(Of String, ImmutableDictionary(Of String, AppSettingItem)).Builder = Nothing
                If Not IsNothing(_SettingsItems) Then
                    tmpD = _SettingsItems.ToBuilder
                Else
                    tmpD = ImmutableDictionary.CreateBuilder(Of String, ImmutableDictionary(Of String, AppSettingItem))
                End If
                ' Only this switch name's entry is replaced, leaving other loaded profiles
                ' untouched.
                tmpD.Remove(switchName.ToLower)
                tmpD.Add(switchName.ToLower, tmpItems.ToImmutable)
                _SettingsItems = tmpD.ToImmutable

                switchName = cFile.Name.Substring(0, Len(cFile.Name) - Len(cFile.Extension))

                If Not IsNothing(tmpD) Then tmpD.Clear()
                tmpD = Nothing
        End Select

        If Not IsNothing(tmpItems) Then tmpItems.Clear()
        tmpItems = Nothing

        ' The redirect is followed after this file's settings are stored, so the original
        ' profile's entry exists until the Switchname change clears the map.
        If Len(sRedirect) > 0 Then
            HandleRedirectSettings(type, sRedirect)
        End If
    End Sub


    ''' <summary>
    ''' The Control overload on the form handles its direct children and recurses into Panels; the
    ''' loop then runs it on each child, which also reaches controls inside one level of non-Panel
    ''' containers such as group boxes. Controls inside Panels are therefore visited twice, and
    ''' deeper non-Panel nesting is not visited.
    ''' </summary>
    Public Sub LoadSettingsForControls(form As System.Windows.Forms.Form, Optional appglobal As Boolean = False, Optional switchName As String = "")
        LoadSettingsForControls(CType(form, System.Windows.Forms.Control), appglobal, switchName)
        For Each ctrl As System.Windows.Forms.Control In form.Controls
            LoadSettingsForControls(ctrl, appglobal, switchName)
        Next
    End Sub
    ''' <summary>
    ''' Type matching is exact, so subclasses of TextBox, CheckBox, NumericUpDown or Panel are
    ''' skipped. Keys take the form "Ctrl.&lt;name&gt;.Text", ".Checked" or ".Value", and each
    ''' control's current value is the default, so a missing key stores that value in memory. On
    ''' Error Resume Next skips a control whose stored value fails to convert or assign and carries
    ''' on with the rest.
    ''' </summary>
    Public Sub LoadSettingsForControls(parent As System.Windows.Forms.Control, Optional appglobal As Boolean = False, Optional switchName As String = "")
        On Error Resume Next
        For Each ctrl As System.Windows.Forms.Control In parent.Controls
            If ctrl.GetType().Equals(GetType(System.Windows.Forms.TextBox)) Then
                Dim tmp As System.Windows.Forms.TextBox = ctrl
                ' The name comparison is case-insensitive under Option Compare Text, so a TextBox
                ' named "TLOG" is excluded too.
                If tmp.Name <> "tLog" Then tmp.Text = Item("Ctrl." & tmp.Name & ".Text", tmp.Text, , , , appglobal, switchName)
                tmp = Nothing

            ElseIf ctrl.GetType().Equals(GetType(System.Windows.Forms.CheckBox)) Then
                Dim tmp As System.Windows.Forms.CheckBox = ctrl
                ' SaveSettingsForControls writes "True" or "False"; CBool also accepts numeric
                ' strings such as "1" and "0".
                tmp.Checked = CBool(Item("Ctrl." & tmp.Name & ".Checked", tmp.Checked.ToString, , , , appglobal, switchName))
                tmp = Nothing

            ElseIf ctrl.GetType().Equals(GetType(System.Windows.Forms.NumericUpDown)) Then
                Dim tmp As System.Windows.Forms.NumericUpDown = ctrl
                ' CDec parses with the current culture, the same culture the save side uses for
                ' Value.ToString; a value outside the control's Minimum and Maximum makes the
                ' assignment fail and is skipped.
                tmp.Value = CDec(Item("Ctrl." & tmp.Name & ".Value", tmp.Value.ToString, , , , appglobal, switchName))
                tmp = Nothing

            ElseIf ctrl.GetType().Equals(GetType(System.Windows.Forms.Panel)) Then
                LoadSettingsForControls(ctrl, appglobal, switchName)
            End If
        Next
    End Sub
    ''' <summary>
    ''' Saving replaces any existing file with an empty Settings root carrying the given SwitchName,
    ''' so calling this on an existing file discards its settings. The file is registered under
    ''' switchName, and the same FileInfo is returned after a refresh so Exists is True.
    ''' </summary>
    Public Function AddNewSettingsFile(file As FileInfo, switchName As String) As FileInfo
        Dim tmp As New XDocument(New XDeclaration("1.0", "utf-8", "true"),
                           New XElement("Settings",
                                        New XAttribute("SwitchName", switchName)))
        If Not file.Directory.Exists Then file.Directory.Create()
        tmp.Save(file.FullName)
        UpdateSettingsFile(file, switchName)
        file.Refresh()
        Return file
    End Function
    ''' <summary>
    ''' Adds or replaces the cache entry for the lower-cased switch name; a Nothing file only
    ''' removes the entry.
    ''' </summary>
    Public Sub UpdateSettingsFile(file As FileInfo, switchName As String)
        If IsNothing(_SettingsFile) Then _SettingsFile = ImmutableDictionary(Of String, FileInfo).Empty

        Dim ItemsB As ImmutableDictionary(Of String, FileInfo).Builder = _SettingsFile.ToBuilder

        If Not IsNothing(file) Then file.Refresh()

        ItemsB.Remove(switchName.ToLower)
        If Not IsNothing(file) Then ItemsB.Add(switchName.ToLower, file)
        _SettingsFile = ItemsB.ToImmutable

        ItemsB.Clear()
        ItemsB = Nothing
    End Sub

    ''' <summary>
    ''' Optionally copies control values into the store, then writes one whole store, profile or
    ''' global, sorted into a new document. It returns False with a message when the target was
    ''' recorded as unreadable or on any exception, and otherwise reports whether the file exists
    ''' after writing.
    ''' </summary>
    Public Function SaveSettingsForm(Optional form As System.Windows.Forms.Form = Nothing, Optional appglobal As Boolean = False, Optional switchName As String = "", Optional ByRef returnMsg As String = "") As Boolean
        returnMsg = ""

        Try
            If Not IsNothing(form) Then SaveSettingsForControls(form, appglobal, switchName)


            Dim tmpFI As FileInfo = Nothing
            Dim tmpI As ImmutableDictionary(Of String, AppSettingItem) = Nothing
            Dim tmpD As IEnumerable(Of XElement) = Nothing
            ' For a profile the target file, the written items and the SwitchName attribute come
            ' from the switchName argument, or from the current Switchname when it is empty.
            If Not appglobal Then
                ' SettingsFile resolves an empty switchName to the active Switchname on its own,
                ' and it may create the file if it does not exist yet.
                If Not IsNothing(SettingsFile(switchName)) Then tmpFI = SettingsFile(switchName)
                If Len(switchName) = 0 Then switchName = AppSettings.Switchname
                tmpI = SettingsItems(, switchName)
            Else
                ' Reading SettingsFileGlobal fills and creates _SettingsFileGlobal, so the field
                ' is set by the time it is used.
                If Not IsNothing(SettingsFileGlobal) Then tmpFI = _SettingsFileGlobal
                ' The global file's root always carries SwitchName "AppGlobal", whatever
                ' switchName was passed.
                switchName = "AppGlobal"
                tmpI = SettingsItemsGlobal
            End If

            ' Sorting by Region then Key puts items without a region first; keys are written with
            ' the casing of the item, not the lower-cased dictionary key.
            tmpD = (From tmp In tmpI.Values.ToList
                    Order By tmp.Region, tmp.Key
                    Select tmp.ToXElement)

            If IsNothing(tmpD) Then tmpD = Enumerable.Empty(Of XElement)

            Dim tmpX As New XDocument(New XDeclaration("1.0", "utf-8", "true"),
                               New XElement("Settings", {
                                                            New XAttribute("SwitchName", switchName),
                                                            tmpD}))

            ' The check runs after the document is built but before anything touches the disk, so
            ' an unreadable file keeps its contents.
            If _UnreadableFiles.Contains(tmpFI.FullName) Then returnMsg = $"File '{tmpFI.FullName}' could not be read and is not overwritten!" : Return False
            If Not tmpFI.Directory.Exists Then tmpFI.Directory.Create()
            tmpX.Save(tmpFI.FullName)

            'Copy to Solution if Debug
            If Paths.ApplicationPath.ToLower.Contains("vs workspace") Then
                ' Development-only copy of the saved file back to a fixed shared folder, mirroring
                ' the copy-in step in LoadSettings; failures are ignored.
                Try : tmpFI.CopyTo($"V:\mDM\mdm_solution\___Configuration\Configuration\configs\{tmpFI.Name}", True) : Catch ex As Exception : End Try
            End If

            If Not IsNothing(tmpFI) Then
                tmpFI.Refresh()
                ' Refresh is needed because Exists on a FileInfo is cached from when it was last
                ' refreshed.
                Return tmpFI.Exists
            Else
                returnMsg = "File not found!"
                Return False
            End If
        Catch ex As Exception
            returnMsg = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same traversal as LoadSettingsForControls, so Panel contents are written twice with the same
    ''' values and deeper non-Panel nesting is not saved.
    ''' </summary>
    Private Sub SaveSettingsForControls(form As System.Windows.Forms.Form, Optional appglobal As Boolean = False, Optional switchName As String = "")
        SaveSettingsForControls(CType(form, System.Windows.Forms.Control), appglobal, switchName)
        For Each ctrl As System.Windows.Forms.Control In form.Controls
            SaveSettingsForControls(ctrl, appglobal, switchName)
        Next
    End Sub
    Private Sub SaveSettingsForControls(parent As System.Windows.Forms.Control, Optional appglobal As Boolean = False, Optional switchName As String = "")
        On Error Resume Next
        For Each ctrl As System.Windows.Forms.Control In parent.Controls
            If ctrl.GetType().Equals(GetType(System.Windows.Forms.TextBox)) Then
                Dim tmp As System.Windows.Forms.TextBox = ctrl
                ' The empty default is irrelevant on the setter path; values land in memory only
                ' and reach the disk through the save that follows in SaveSettingsForm.
                If tmp.Name <> "tLog" Then Item("Ctrl." & tmp.Name & ".Text", "", , , , appglobal, switchName) = tmp.Text
                tmp = Nothing

            ElseIf ctrl.GetType().Equals(GetType(System.Windows.Forms.CheckBox)) Then
                Dim tmp As System.Windows.Forms.CheckBox = ctrl
                Item("Ctrl." & tmp.Name & ".Checked", "", , , , appglobal, switchName) = tmp.Checked.ToString
                tmp = Nothing

            ElseIf ctrl.GetType().Equals(GetType(System.Windows.Forms.NumericUpDown)) Then
                Dim tmp As System.Windows.Forms.NumericUpDown = ctrl
                ' Value.ToString uses the current culture, matching the CDec used when loading.
                Item("Ctrl." & tmp.Name & ".Value", "", , , , appglobal, switchName) = tmp.Value.ToString
                tmp = Nothing

            ElseIf ctrl.GetType().Equals(GetType(System.Windows.Forms.Panel)) Then
                SaveSettingsForControls(ctrl, appglobal, switchName)
            End If
        Next
    End Sub

#End Region

''' <summary>
''' The getter turns "/" into "\" and adds a trailing "\", writing the result back, e.g. "C:/cfg"
''' becomes "C:\cfg\". An empty field returns Paths.SettingsPath unchanged. Any change in the setter
''' calls Reset, which reloads every file from the new location.
''' </summary>
Public Property BasePath As String
    Get
        If Len(_BasePath) > 0 Then
            If CType(_BasePath, String).Contains("/") Then _BasePath = CType(_BasePath, String).Replace("/", "\")
            If Not CType(_BasePath, String).EndsWith("\") Then _BasePath += "\"
            Return _BasePath
        Else
            Return Paths.SettingsPath
        End If
    End Get
    Set(value As String)
        ' The comparison is case-insensitive, so a casing-only change does not reset. It compares
        ' against the stored form: after "C:/cfg" was normalised to "C:\cfg\", setting "C:/cfg"
        ' again counts as a change and resets once more.
        If _BasePath <> value Then
            _BasePath = value
            Reset()
        End If
    End Set
End Property
''' <summary>
''' Setting Nothing means "Default". Setting "" stores it and clears the caches, and the next read
''' turns it back into "Default".
''' </summary>
Public Property Switchname() As String
    Get
        If Len(_SwitchName) = 0 Then _SwitchName = "Default"
        Return _SwitchName
    End Get
    Set(value As String)
        If IsNothing(value) Then value = "Default"
        ' Case-insensitive under Option Compare Text: "default" over "Default" changes nothing and
        ' the old casing is kept. A real change drops only the profile file and item caches; the
        ' priority and global stores stay loaded, and profiles reload lazily.
        If value <> _SwitchName Then
            _SwitchName = value
            _SettingsFile = Nothing
            _SettingsItems = Nothing
        End If
    End Set
End Property

#Region "SettingItemValue"
    ''' <summary>
    ''' A hit with a non-empty key returns the stored value, decrypted when a password is given. A
    ''' miss stores defaultValue through the setter, encrypted if a password is given, in the global
    ''' or profile store, never in priority, and returns the plain default. The priority store is
    ''' searched first but only read.
    ''' </summary>
    Public Property Item(key As String, Optional defaultValue As String = "", Optional password As String = "", Optional description As String = "", Optional region As String = "", Optional useGlobalAppSettings As Boolean = False, Optional switchName As String = "") As String
        Get
            Dim tmp As AppSettingItem = GetSettingsItem(key, False, useGlobalAppSettings, True, switchName)
            Dim sCache As String = String.Empty

            If Not IsNothing(tmp) AndAlso Len(tmp.Key) > 0 Then
                If Len(password) = 0 Then
                    Return tmp.Value
                Else
                    Return mCrypto.Crypto.Decrypt(tmp.Value, password, mCrypto.Crypto.eType.RMS, sCache)
                End If
            Else
                ' The recursive setter call goes through SetSettingsItem with saveToFile False, so
                ' a missed key is remembered only until the store is reloaded or saved.
                Item(key, "", password, description, region, useGlobalAppSettings, switchName) = defaultValue
                Return defaultValue
            End If
        End Get
        Set(value As String)
            SetSettingsItem(key, value, password, region, description, False, useGlobalAppSettings, switchName)
        End Set
    End Property
    ''' <summary>
    ''' Passes CStr(defaultValue) to the string overload, so a miss stores the default's text. The
    ''' range test runs in Double before converting: "40000" exceeds 32767 and returns the default,
    ''' while "12.6" passes and converts to 13.
    ''' </summary>
    Public Property Item(key As String, defaultValue As Short, Optional password As String = "", Optional description As String = "", Optional region As String = "", Optional useGlobalAppSettings As Boolean = False, Optional switchName As String = "") As Short
        Get
            Dim tmp As String = Item(key, CStr(defaultValue), password, description, region, useGlobalAppSettings, switchName)
            If IsNumeric(tmp) AndAlso CDbl(tmp) <= Short.MaxValue AndAlso CDbl(tmp) >= Short.MinValue Then
                Return CType(tmp, Short)
            Else
                Return defaultValue
            End If
        End Get
        Set(value As Short)
            Item(key, "", password, description, region, useGlobalAppSettings, switchName) = CType(value, String)
        End Set
    End Property
    ''' <summary>
    ''' Same pattern as the Short overload; "3000000000" is above 2147483647 and yields the default.
    ''' </summary>
    Public Property Item(key As String, defaultValue As Integer, Optional password As String = "", Optional description As String = "", Optional region As String = "", Optional useGlobalAppSettings As Boolean = False, Optional switchName As String = "") As Integer
        Get
            Dim tmp As String = Item(key, CStr(defaultValue), password, description, region, useGlobalAppSettings, switchName)
            If IsNumeric(tmp) AndAlso CDbl(tmp) <= Integer.MaxValue AndAlso CDbl(tmp) >= Integer.MinValue Then
                Return CType(tmp, Integer)
            Else
                Return defaultValue
            End If
        End Get
        Set(value As Integer)
            Item(key, "", password, description, region, useGlobalAppSettings, switchName) = CType(value, String)
        End Set
    End Property
    ''' <summary>
    ''' The bounds are compared as Double, so Long limits are checked only to Double precision.
    ''' </summary>
    Public Property Item(key As String, defaultValue As Long, Optional password As String = "", Optional description As String = "", Optional region As String = "", Optional useGlobalAppSettings As Boolean = False, Optional switchName As String = "") As Long
        Get
            Dim tmp As String = Item(key, CStr(defaultValue), password, description, region, useGlobalAppSettings, switchName)
            If IsNumeric(tmp) AndAlso CDbl(tmp) <= Long.MaxValue AndAlso CDbl(tmp) >= Long.MinValue Then
                Return CType(tmp, Long)
            Else
                Return defaultValue
            End If
        End Get
        Set(value As Long)
            Item(key, "", password, description, region, useGlobalAppSettings, switchName) = CType(value, String)
        End Set
    End Property
    ''' <summary>
    ''' Text such as "1E+39" parses but lies beyond Single.MaxValue and yields the default.
    ''' </summary>
    Public Property Item(key As String, defaultValue As Single, Optional password As String = "", Optional description As String = "", Optional region As String = "", Optional useGlobalAppSettings As Boolean = False, Optional switchName As String = "") As Single
        Get
            Dim tmp As String = Item(key, CStr(defaultValue), password, description, region, useGlobalAppSettings, switchName)
            If IsNumeric(tmp) AndAlso CDbl(tmp) <= Single.MaxValue AndAlso CDbl(tmp) >= Single.MinValue Then
                Return CType(tmp, Single)
            Else
                Return defaultValue
            End If
        End Get
        Set(value As Single)
            Item(key, "", password, description, region, useGlobalAppSettings, switchName) = CType(value, String)
        End Set
    End Property
    Public Property Item(key As String, defaultValue As Double, Optional password As String = "", Optional description As String = "", Optional region As String = "", Optional useGlobalAppSettings As Boolean = False, Optional switchName As String = "") As Double
        Get
            Dim tmp As String = Item(key, CStr(defaultValue), password, description, region, useGlobalAppSettings, switchName)
            If IsNumeric(tmp) AndAlso CDbl(tmp) <= Double.MaxValue AndAlso CDbl(tmp) >= Double.MinValue Then
                Return CType(tmp, Double)
            Else
                Return defaultValue
            End If
        End Get
        Set(value As Double)
            Item(key, "", password, description, region, useGlobalAppSettings, switchName) = CType(value, String)
        End Set
    End Property
    ''' <summary>
    ''' The stored text is converted to Decimal only after the range test passes.
    ''' </summary>
    Public Property Item(key As String, defaultValue As Decimal, Optional password As String = "", Optional description As String = "", Optional region As String = "", Optional useGlobalAppSettings As Boolean = False, Optional switchName As String = "") As Decimal
        Get
            Dim tmp As String = Item(key, CStr(defaultValue), password, description, region, useGlobalAppSettings, switchName)
            If IsNumeric(tmp) AndAlso CDbl(tmp) <= Decimal.MaxValue AndAlso CDbl(tmp) >= Decimal.MinValue Then
                Return CType(tmp, Decimal)
            Else
                Return defaultValue
            End If
        End Get
        Set(value As Decimal)
            Item(key, "", password, description, region, useGlobalAppSettings, switchName) = CType(value, String)
        End Set
    End Property
    ''' <summary>
    ''' Accepts 0, 1 and -1, and the words true/on/yes/ja or false/off/no/nein in any casing. Other
    ''' numbers such as "2" and other words return the default. A miss stores CStr(defaultValue),
    ''' i.e. "True" or "False".
    ''' </summary>
    Public Property Item(key As String, defaultValue As Boolean, Optional password As String = "", Optional description As String = "", Optional region As String = "", Optional useGlobalAppSettings As Boolean = False, Optional switchName As String = "") As Boolean
        Get
            Dim tmp As String = Item(key, CStr(defaultValue), password, description, region, useGlobalAppSettings, switchName)
            If IsNumeric(tmp) Then
                If tmp = "0" Then
                    Return False
                ElseIf tmp = "1" OrElse tmp = "-1" Then
                    Return True
                Else : Return defaultValue
                End If
            Else
                If tmp.Equals("true", StringComparison.OrdinalIgnoreCase) OrElse
                tmp.Equals("on", StringComparison.OrdinalIgnoreCase) OrElse
                tmp.Equals("yes", StringComparison.OrdinalIgnoreCase) OrElse
                tmp.Equals("ja", StringComparison.OrdinalIgnoreCase) Then Return True
                If tmp.Equals("false", StringComparison.OrdinalIgnoreCase) OrElse
                tmp.Equals("off", StringComparison.OrdinalIgnoreCase) OrElse
                tmp.Equals("no", StringComparison.OrdinalIgnoreCase) OrElse
                tmp.Equals("nein", StringComparison.OrdinalIgnoreCase) Then Return False
                Return defaultValue
            End If
        End Get
        Set(value As Boolean)
            Item(key, "", password, description, region, useGlobalAppSettings, switchName) = CType(value, String)
        End Set
    End Property
    ''' <summary>
    ''' The default is stored as the enum's number: TriState.UseDefault becomes "-2", which is
    ''' numeric but not 0, 1 or -1, so it reads back as the default. A stored "-1" from
    ''' TriState.True reads as TriState.True.
    ''' </summary>
    Public Property Item(key As String, defaultValue As TriState, Optional password As String = "", Optional description As String = "", Optional region As String = "", Optional useGlobalAppSettings As Boolean = False, Optional switchName As String = "") As TriState
        Get
            Dim tmp As String = Item(key, CStr(defaultValue), password, description, region, useGlobalAppSettings, switchName)
            If IsNumeric(tmp) Then
                If tmp = "0" Then
                    Return TriState.False
                ElseIf tmp = "1" OrElse tmp = "-1" Then
                    Return TriState.True
                Else : Return defaultValue
                End If
            Else
                If tmp.Equals("true", StringComparison.OrdinalIgnoreCase) OrElse
                tmp.Equals("on", StringComparison.OrdinalIgnoreCase) OrElse
                tmp.Equals("yes", StringComparison.OrdinalIgnoreCase) OrElse
                tmp.Equals("ja", StringComparison.OrdinalIgnoreCase) Then Return TriState.True
                If tmp.Equals("false", StringComparison.OrdinalIgnoreCase) OrElse
                tmp.Equals("off", StringComparison.OrdinalIgnoreCase) OrElse
                tmp.Equals("no", StringComparison.OrdinalIgnoreCase) OrElse
                tmp.Equals("nein", StringComparison.OrdinalIgnoreCase) Then Return TriState.False
                Return defaultValue
            End If
        End Get
        Set(value As TriState)
            Item(key, "", password, description, region, useGlobalAppSettings, switchName) = CType(value, String)
        End Set
    End Property
    ''' <summary>
    ''' CStr, IsDate and CType all use the current culture, so a date stored under one culture may
    ''' fail IsDate under another and then return the default.
    ''' </summary>
    Public Property Item(key As String, defaultValue As Date, Optional password As String = "", Optional description As String = "", Optional region As String = "", Optional useGlobalAppSettings As Boolean = False, Optional switchName As String = "") As Date
        Get
            Dim tmp As String = Item(key, CStr(defaultValue), password, description, region, useGlobalAppSettings, switchName)
            If IsDate(tmp) Then
                Return CType(tmp, Date)
            Else
                Return defaultValue
            End If
        End Get
        Set(value As Date)
            Item(key, "", password, description, region, useGlobalAppSettings, switchName) = CType(value, String)
        End Set
    End Property
    Public Property Item(key As String, defaultValue As Guid, Optional password As String = "", Optional description As String = "", Optional region As String = "", Optional useGlobalAppSettings As Boolean = False, Optional switchName As String = "") As Guid
        Get
            ' The Guid's standard string form is both the stored default and what the setter
            ' writes, and New Guid parses it back.
            Dim tmp As String = Item(key, defaultValue.ToString, password, description, region, useGlobalAppSettings, switchName)
            Dim tmpG As Guid = defaultValue
            ' Text that New Guid cannot parse leaves tmpG at defaultValue.
            Try : tmpG = New Guid(tmp) : Catch ex As Exception : End Try
            If Not IsNothing(tmpG) Then Return tmpG Else Return defaultValue
        End Get
        Set(value As Guid)
            If IsNothing(value) Then value = Guid.Empty
            Item(key, "", password, description, region, useGlobalAppSettings, switchName) = value.ToString
        End Set
    End Property
#End Region

#Region "SettingValue"
    ''' <summary>
    ''' Every SettingValue overload forwards its arguments unchanged to Item; the type of
    ''' defaultValue picks the typed Item overload, so a typed default yields typed parsing and a
    ''' typed write even though the setters ignore the default's value.
    ''' </summary>
    Public Property SettingValue(key As String, Optional defaultValue As String = "", Optional password As String = "", Optional description As String = "", Optional region As String = "", Optional useGlobalAppSettings As Boolean = False, Optional switchName As String = "") As String
        Get
            Return Item(key, defaultValue, password, description, region, useGlobalAppSettings, switchName)
        End Get
        Set(value As String)
            Item(key, defaultValue, password, description, region, useGlobalAppSettings, switchName) = value
        End Set
    End Property
    Public Property SettingValue(key As String, defaultValue As Short, Optional password As String = "", Optional description As String = "", Optional region As String = "", Optional useGlobalAppSettings As Boolean = False, Optional switchName As String = "") As Short
        Get
            Return Item(key, defaultValue, password, description, region, useGlobalAppSettings, switchName)
        End Get
        Set(value As Short)
            Item(key, defaultValue, password, description, region, useGlobalAppSettings, switchName) = value
        End Set
    End Property
    Public Property SettingValue(key As String, defaultValue As Integer, Optional password As String = "", Optional description As String = "", Optional region As String = "", Optional useGlobalAppSettings As Boolean = False, Optional switchName As String = "") As Integer
        Get
            Return Item(key, defaultValue, password, description, region, useGlobalAppSettings, switchName)
        End Get
        Set(value As Integer)
            Item(key, defaultValue, password, description, region, useGlobalAppSettings, switchName) = value
        End Set
    End Property
    Public Property SettingValue(key As String, defaultValue As Long, Optional password As String = "", Optional description As String = "", Optional region As String = "", Optional useGlobalAppSettings As Boolean = False, Optional switchName As String = "") As Long
        Get
            Return Item(key, defaultValue, password, description, region, useGlobalAppSettings, switchName)
        End Get
        Set(value As Long)
            Item(key, defaultValue, password, description, region, useGlobalAppSettings, switchName) = value
        End Set
    End Property
    Public Property SettingValue(key As String, defaultValue As Single, Optional password As String = "", Optional description As String = "", Optional region As String = "", Optional useGlobalAppSettings As Boolean = False, Optional switchName As String = "") As Single
        Get
            Return Item(key, defaultValue, password, description, region, useGlobalAppSettings, switchName)
        End Get
        Set(value As Single)
            Item(key, defaultValue, password, description, region, useGlobalAppSettings, switchName) = value
        End Set
    End Property
    Public Property SettingValue(key As String, defaultValue As Double, Optional password As String = "", Optional description As String = "", Optional region As String = "", Optional useGlobalAppSettings As Boolean = False, Optional switchName As String = "") As Double
        Get
            Return Item(key, defaultValue, password, description, region, useGlobalAppSettings, switchName)
        End Get
        Set(value As Double)
            Item(key, defaultValue, password, description, region, useGlobalAppSettings, switchName) = value
        End Set
    End Property
    Public Property SettingValue(key As String, defaultValue As Decimal, Optional password As String = "", Optional description As String = "", Optional region As String = "", Optional useGlobalAppSettings As Boolean = False, Optional switchName As String = "") As Decimal
        Get
            Return Item(key, defaultValue, password, description, region, useGlobalAppSettings, switchName)
        End Get
        Set(value As Decimal)
            Item(key, defaultValue, password, description, region, useGlobalAppSettings, switchName) = value
        End Set
    End Property
    Public Property SettingValue(key As String, defaultValue As Boolean, Optional password As String = "", Optional description As String = "", Optional region As String = "", Optional useGlobalAppSettings As Boolean = False, Optional switchName As String = "") As Boolean
        Get
            Return Item(key, defaultValue, password, description, region, useGlobalAppSettings, switchName)
        End Get
        Set(value As Boolean)
            Item(key, defaultValue, password, description, region, useGlobalAppSettings, switchName) = value
        End Set
    End Property
    Public Property SettingValue(key As String, defaultValue As TriState, Optional password As String = "", Optional description As String = "", Optional region As String = "", Optional useGlobalAppSettings As Boolean = False, Optional switchName As String = "") As TriState
        Get
            Return Item(key, defaultValue, password, description, region, useGlobalAppSettings, switchName)
        End Get
        Set(value As TriState)
            Item(key, defaultValue, password, description, region, useGlobalAppSettings, switchName) = value
        End Set
    End Property
    Public Property SettingValue(key As String, defaultValue As Date, Optional password As String = "", Optional description As String = "", Optional region As String = "", Optional useGlobalAppSettings As Boolean = False, Optional switchName As String = "") As Date
        Get
            Return Item(key, defaultValue, password, description, region, useGlobalAppSettings, switchName)
        End Get
        Set(value As Date)
            Item(key, defaultValue, password, description, region, useGlobalAppSettings, switchName) = value
        End Set
    End Property
    Public Property SettingValue(key As String, defaultValue As Guid, Optional password As String = "", Optional description As String = "", Optional region As String = "", Optional useGlobalAppSettings As Boolean = False, Optional switchName As String = "") As Guid
        Get
            Return Item(key, defaultValue, password, description, region, useGlobalAppSettings, switchName)
        End Get
        Set(value As Guid)
            Item(key, defaultValue, password, description, region, useGlobalAppSettings, switchName) = value
        End Set
    End Property
#End Region

End Module
