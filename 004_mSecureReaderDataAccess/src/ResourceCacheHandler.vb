' Maps (resource type, key) pairs to local file paths for one switch and persists that map as a
' binary file named after the current data version string. The map is loaded lazily by the first
' add, remove or query. Load prefers the file under PathBase and otherwise uses the copy in the
' application's Repository folder for this switch. Changes are written to disk only when Save is
' called. Every change builds and swaps in a new immutable dictionary instead of mutating the
' current one.
Imports System.Collections.Immutable
Imports System.IO

Public Class ResourceCacheHandler
    Private Property SwitchName As String = String.Empty
    Private Property PathBase As String = String.Empty
    ''' <summary>
    ''' Stays Nothing until first use; after Load it is at least empty, even when no cache file
    ''' could be read. Keys have the form "&lt;type number&gt;.&lt;lower-case key&gt;", e.g. Image
    ''' with "Logo" becomes "2.logo".
    ''' </summary>
    Private _ResourceCacheItems As ImmutableDictionary(Of String, ResourceCacheItem) = Nothing

    Public Sub New(switchName As String, pathBase As String)
        Me.SwitchName = switchName
        Me.PathBase = pathBase
    End Sub
    Public Enum eResourceType
        _undefined = 0
        File = 1
        Image = 2
        Icon = 3
    End Enum
    ''' <summary>
    ''' Marked Serializable because Save and Load write and read these items through a binary file.
    ''' </summary>
    <Serializable>
    Public Class ResourceCacheItem
        Public Property ItemId As String = Guid.NewGuid.ToString
        Public Property Type As eResourceType = eResourceType._undefined
        Public Property Key As String = String.Empty
        Private _Path As String = String.Empty
        ''' <summary>
        ''' The setter stores the value in its variable form via ReplacePathsWithVars, and the
        ''' getter expands it with ReplaceVarsWithPath on every read. The serialized _Path therefore
        ''' holds the variable form, while callers see the expanded path.
        ''' </summary>
        Public Property Path As String
            Get
                Return veldeDor.Library.mAppSettings.Paths.ReplaceVarsWithPath(_Path)
            End Get
            Set(value As String)
                _Path = veldeDor.Library.mAppSettings.Paths.ReplacePathsWithVars(value)
            End Set
        End Property
        Public ReadOnly Property File As FileInfo
            Get
                Return New FileInfo(Path)
            End Get
        End Property
        ''' <summary>
        ''' False for an empty path, a missing file or a zero-byte file. The length check comes
        ''' first, so no FileInfo is built from an empty path.
        ''' </summary>
        Public ReadOnly Property FileExists As Boolean
            Get
                Return Len(Path) > 0 AndAlso _
                       File.Exists AndAlso _
                       File.Length > 0L
            End Get
        End Property
    End Class

#Region "Add / Remove / Get"
    ''' <summary>
    ''' Any existing entry with the same type and key is removed first, so repeated adds keep only
    ''' the last path. Key matching ignores case, but the item keeps the key's original spelling.
    ''' </summary>
    Public Sub AddResourceToCache(type As eResourceType, key As String, localPath As String)
        If IsNothing(_ResourceCacheItems) Then
            Load()
        End If

        Dim items As ImmutableDictionary(Of String, ResourceCacheItem).Builder = _ResourceCacheItems.ToBuilder
        Dim itemKey As String = CInt(type).ToString & "." & key.ToLower
        items.Remove(itemKey)
        items.Add(itemKey, New ResourceCacheItem With {.Type = type, .Key = key, .Path = localPath})
        _ResourceCacheItems = items.ToImmutable
        items.Clear()
        items = Nothing
    End Sub
    ''' <summary>
    ''' Removing a key that is not present leaves the map unchanged and raises no error.
    ''' </summary>
    Public Sub RemoveResourceFromCache(type As eResourceType, key As String)
        If IsNothing(_ResourceCacheItems) Then
            Load()
        End If

        Dim items As ImmutableDictionary(Of String, ResourceCacheItem).Builder = _ResourceCacheItems.ToBuilder
        Dim itemKey As String = CInt(type).ToString & "." & key.ToLower
        items.Remove(itemKey)
        _ResourceCacheItems = items.ToImmutable
        items.Clear()
        items = Nothing
    End Sub
    ''' <summary>
    ''' Selects entries by the "&lt;type number&gt;." prefix of their keys; e.g. Image (2) returns
    ''' every entry whose key starts with "2.". The result is a separate list, so later adds or
    ''' removes do not change it.
    ''' </summary>
    Public Function GetItems(type As eResourceType) As IEnumerable(Of ResourceCacheItem)
        If IsNothing(_ResourceCacheItems) Then
            Load()
        End If

        Dim items As ImmutableList(Of ResourceCacheItem).Builder = ImmutableList.CreateBuilder(Of ResourceCacheItem)
        For Each key As String In _ResourceCacheItems.Keys.Where(Function(s) s.StartsWith(CInt(type) & ".")).ToList
            items.Add(_ResourceCacheItems(key))
        Next
        Return items.ToList
    End Function
#End Region
#Region "Save & Load"
    ''' <summary>
    ''' Writes to PathBase\Data\ResourcesCache\&lt;version&gt;.bin, taking the version string from
    ''' the current switch's DatasInstance. If the map was never loaded, an empty map is written.
    ''' Returns True on success, or False with the exception message in returnMsg.
    ''' </summary>
    Public Function Save(Optional ByRef returnMsg As String = "") As Boolean
        If IsNothing(_ResourceCacheItems) Then
            _ResourceCacheItems = Immutable.ImmutableDictionary(Of String, ResourceCacheItem).Empty
        End If

        Dim result As Boolean = False
        Dim file As New FileInfo(veldeDor.Library.mExtenders.ConcatPath(PathBase, "Data\ResourcesCache\" & Datas.Instances(AppCore.CurrentSwitchName).VersionString & ".bin"))
        Try
            ' Stored as a list of key/value pairs, which is the same shape Load reads back with
            ' ReadBinary.
            Dim SaveItems = _ResourceCacheItems.ToList
            veldeDor.Library.mExtenders.ExtendObjects.SaveBinary(SaveItems, file.FullName)
            Dim details As New List(Of KeyValuePair(Of String, String))
            details.Add(New KeyValuePair(Of String, String)("File", file.FullName))
            AppCore.DebugMessage("ResourceCacheHandler.Save()", "Saved" & vbNewLine &
                                 "File = " & file.FullName & vbNewLine &
                                 "Size = " & file.Length & vbNewLine &
                                 "Count = " & _ResourceCacheItems.Keys.Count.ToString, "")
            result = True
        Catch ex As Exception
            Dim details As New List(Of KeyValuePair(Of String, String))
            details.Add(New KeyValuePair(Of String, String)("File", file.FullName))
            AppCore.DebugMessage("ResourceCacheHandler.Save()", ex, "", details)
            result = False
            returnMsg = ex.Message
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Only the first call to add, remove or query reaches this, while the map is still Nothing. A
    ''' candidate file counts only if it exists and is non-empty. A non-empty returnMsg from
    ''' ReadBinary marks a failed read and leaves the map empty. When neither file is usable, the
    ''' message names only the PathBase file.
    ''' </summary>
    Private Function Load(Optional ByRef returnMsg As String = "") As Boolean
        If IsNothing(_ResourceCacheItems) Then
            _ResourceCacheItems = Immutable.ImmutableDictionary(Of String, ResourceCacheItem).Empty
        End If

        Dim result As Boolean = False
        Dim file As New FileInfo(veldeDor.Library.mExtenders.ConcatPath(PathBase, "Data\ResourcesCache\" & Datas.Instances(AppCore.CurrentSwitchName).VersionString & ".bin"))
        Dim fileInPath As New FileInfo(veldeDor.Library.mExtenders.ConcatPath(veldeDor.Library.mAppSettings.Paths.ApplicationPath, "Repository\" & SwitchName & "\Data\ResourcesCache\" & Datas.Instances(AppCore.CurrentSwitchName).VersionString & ".bin"))
        Try
            If file.Exists AndAlso
               file.Length > 0L Then
                Dim itemsList As List(Of KeyValuePair(Of String, ResourceCacheItem)) = Nothing
                itemsList = veldeDor.Library.mExtenders.ExtendObjects.ReadBinary(Of List(Of KeyValuePair(Of String, ResourceCacheItem)))(file, returnMsg)
                If Len(returnMsg) > 0 Then
                    returnMsg &= vbNewLine & "File = '" & file.FullName & "'"
                    AppCore.DebugMessage("ResourceCacheHandler.Load()", returnMsg, "")
                    result = False
                Else
                    ' ImmutableDictionary.CreateRange throws on duplicate keys; such an exception
                    ' ends in the Catch block, which returns False with the map still empty.
                    _ResourceCacheItems = Immutable.ImmutableDictionary.CreateRange(Of String, ResourceCacheItem)(itemsList)
                    AppCore.DebugMessage("ResourceCacheHandler.Load()", "Loaded" & vbNewLine &
                                 "File = " & file.FullName & vbNewLine &
                                 "Size = " & file.Length & vbNewLine &
                                 "Count = " & _ResourceCacheItems.Keys.Count.ToString, "")
                    result = True
                End If
            ElseIf fileInPath.Exists AndAlso
               fileInPath.Length > 0L Then
                Dim itemsList As List(Of KeyValuePair(Of String, ResourceCacheItem)) = Nothing
                itemsList = veldeDor.Library.mExtenders.ExtendObjects.ReadBinary(Of List(Of KeyValuePair(Of String, ResourceCacheItem)))(fileInPath, returnMsg)
                If Len(returnMsg) > 0 Then
                    returnMsg &= vbNewLine & "File = '" & fileInPath.FullName & "'"
                    AppCore.DebugMessage("ResourceCacheHandler.Load()", returnMsg, "")
                    result = False
                Else
                    _ResourceCacheItems = Immutable.ImmutableDictionary.CreateRange(Of String, ResourceCacheItem)(itemsList)
                    AppCore.DebugMessage("ResourceCacheHandler.Load()", "Loaded" & vbNewLine &
                                 "File = " & fileInPath.FullName & vbNewLine &
                                 "Size = " & fileInPath.Length & vbNewLine &
                                 "Count = " & _ResourceCacheItems.Keys.Count.ToString, "")
                    result = True
                End If
            Else
                returnMsg = "File not found or is empty" & vbNewLine &
                            "File = '" & file.FullName & "'"
                AppCore.DebugMessage("ResourceCacheHandler.Load()", returnMsg, "")
                result = False
            End If
        Catch ex As Exception
            Dim details As New List(Of KeyValuePair(Of String, String))
            details.Add(New KeyValuePair(Of String, String)("File", file.FullName))
            AppCore.DebugMessage("ResourceCacheHandler.Load()", ex, "", details)
            result = False
            returnMsg = ex.Message
        End Try
        Return result
    End Function
#End Region

End Class
