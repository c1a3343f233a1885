Imports System.Collections.Concurrent
Imports System.Collections.Immutable
Imports System.ComponentModel
Imports System.IO
Imports System.IO.Compression
Imports System.Net
Imports System.Runtime.CompilerServices
Imports System.Runtime.InteropServices
Imports Newtonsoft.Json
Imports System.ServiceModel
Imports System.Threading
Imports System.Web
Imports mSecureReaderDataAccess.DatasInstance.SwitchData
Imports mSecureReaderDataAccess.SwitchesInstance
Imports mSecureReaderDataAccess.ZipStorer
Imports veldeDor.Common.Iso
Imports veldeDor.Library.mCrypto
Imports veldeDor.Library.mCrypto.Common
Imports veldeDor.Library.mCrypto.SymCrypto
Imports veldeDor.Library.mExtenders.ExtendBytes
Imports veldeDor.Library.mExtenders.ExtendControls
Imports veldeDor.Library.mExtenders.ExtendEnumerables
Imports veldeDor.Library.mExtenders.ExtendNumerics
Imports veldeDor.Library.mExtenders.ExtendStrings

Partial Public Class DatasInstance

#Region "Downloads"

    ''' <summary>
    ''' Starts DownloadImage on a new thread named after the url and returns at once, so the caller
    ''' gets no result. The outcome shows only through the resource cache entry and set_Image. In
    ''' design mode no thread is started.
    ''' </summary>
    Public Sub DownloadImageAsync(ByVal imgKey As String, ByVal url As String, ByVal locallySavePath As String, Optional ByVal force As Boolean = False)
        If Not AppCore.IsInDesignMode() Then
            Dim worker As New Thread(Sub() DownloadImage(imgKey, url, locallySavePath, force)) With {.Name = "DownloadImage(" & url & ")"}
            worker.Start()
        End If
    End Sub

    ''' <summary>
    ''' Fetches an image into a versioned Images folder and then publishes it. First ".gif" names
    ''' are turned into ".png" names. The target path is resolved and checked, and an existing
    ''' non-empty file is reused unless force is set. Otherwise any current file is copied to
    ''' ".backup" before the download, and on a "404" error the loop runs once more with the
    ''' original names. If no usable file results, the backup is copied back. A non-empty file is
    ''' then added to the resource cache and decoded into a Bitmap.
    ''' </summary>
    <MethodImpl(MethodImplOptions.NoInlining Or MethodImplOptions.NoOptimization)>
    Private Sub DownloadImage(ByVal imgKey As String, ByVal url As String, ByVal locallySavePath As String, Optional ByVal force As Boolean = False)
        If Not AppCore.IsInDesignMode() Then
            Dim shopUrl As String = Services.Instances(SwitchName).ShopURL(False).Replace("\", "/")
            ' Both original values are kept for the 404 retry. For example, "img/logo.gif" is
            ' first requested as "img/logo.png", and only after a 404 is it requested as
            ' "img/logo.gif".
            Dim origUrl As String = url
            If url.EndsWith(".gif", StringComparison.OrdinalIgnoreCase) Then
                ' Subtracting 4 removes exactly the ".gif" suffix that was just matched.
                url = url.Substring(0, Len(url) - 4) & ".png"
            End If
            Dim origLocallySavePath As String = locallySavePath
            If locallySavePath.EndsWith(".gif", StringComparison.OrdinalIgnoreCase) Then
                locallySavePath = locallySavePath.Substring(0, Len(locallySavePath) - 4) & ".png"
            End If
            ' This flag limits the loop to at most two passes: the ".png" attempt, plus one pass
            ' with the original names after a 404.
            Dim retried As Boolean = False
            Dim fullPath As String
            Dim localFile As FileInfo
            Do
                fullPath = locallySavePath
                ' A second character of ":" marks a drive-qualified path such as "C:\x.png", which
                ' is used unchanged. Other paths are treated as relative. locallySavePath needs at
                ' least two characters, because Substring(1, 1) throws on anything shorter.
                If Not locallySavePath.Substring(1, 1).Equals(":") Then
                    ' Leading folder segments such as "images/" are stripped so that they are not
                    ' nested again under the base folder. On a retry pass this runs on the
                    ' restored original path.
                    locallySavePath = DeDuplicateFolders(locallySavePath)
                    ' The base folder depends on the version of the current switch's data, so each
                    ' version keeps its own image set under PathBaseData.
                    Dim baseFolder As String = ConcatPath(PathBaseData, "Images\" & Datas.Instances(AppCore.CurrentSwitchName).VersionString())
                    fullPath = ConcatPath(baseFolder, locallySavePath).Replace("\", "/")
                    ' Count -1 with CompareMethod.Text removes every case-insensitive occurrence
                    ' of the shop URL. A path that embedded the full shop address therefore ends
                    ' up relative to the base folder.
                    fullPath = Replace(fullPath, shopUrl, "", 1, -1, CompareMethod.Text)
                    ' A failed check ends the method right away. Nothing is downloaded, no backup
                    ' is made, and no cache entry or image is set.
                    If Not IsInsideFolder(baseFolder, fullPath) Then
                        AppCore.DebugMessage("DownloadImage", imgKey & " => invalid local path '" & locallySavePath & "'.", SwitchName)
                        Return
                    End If
                End If
                ' Any url starting with "http" (https included) is used as given, and everything
                ' else is joined onto the shop URL. On the retry pass a relative original url is
                ' joined again here.
                If Not url.StartsWith("http", StringComparison.OrdinalIgnoreCase) Then
                    url = ConcatUrl(Services.Instances(SwitchName).ShopURL(False), url)
                End If
                localFile = New FileInfo(fullPath)
                ' A non-empty file that is not forced skips the download and goes straight to the
                ' refresh, cache and decode steps after the loop.
                If localFile.Exists AndAlso localFile.Length <> 0 AndAlso Not force Then
                    Exit Do
                End If
                Dim wc As WebClient
                ' Any older backup is deleted first because FileInfo.CopyTo without overwrite
                ' throws when the target exists. Backup errors are only logged, and the download
                ' still goes ahead.
                If localFile.Exists Then
                    Try
                        If IO.File.Exists(localFile.FullName & ".backup") Then
                            Kill(localFile.FullName & ".backup")
                        End If
                        localFile.CopyTo(localFile.FullName & ".backup")
                    Catch ex As Exception
                        AppCore.DebugMessage(ex.Message, SwitchName)
                    End Try
                End If
                ' A fresh WebClient is made on each pass. The Finally block disposes it even when
                ' Continue Do starts the retry.
                wc = New WebClient
                Try
                    If Not localFile.Directory.Exists Then
                        localFile.Directory.Create()
                    End If
                    Dim data As Byte()
                    Dim saveError As String
                    ' Credentials are attached only when a direct-access user name is set; Len of
                    ' Nothing is 0, so a missing name also skips them.
                    If Len(Services.Instances(SwitchName).DirectAccessUsername) > 0 Then
                        Dim cred As New NetworkCredential(Services.Instances(SwitchName).DirectAccessUsername, Services.Instances(SwitchName).DirectAccessPassword)
                        wc.Credentials = cred
                    End If
                    AppCore.DebugMessage("DownloadImage", imgKey & " => downloading '" & url & "'...", SwitchName)
                    ' The download is synchronous on the worker thread. An HTTP failure surfaces
                    ' as an exception whose message is checked for "404" below.
                    data = wc.DownloadData(url)
                    saveError = String.Empty
                    ' An empty or missing response is not written, so the existing file stays as
                    ' it was and the backup step after the loop decides what remains.
                    If Not IsNothing(data) AndAlso data.Length > 0 Then
                        ' SaveAsFile reports failure only through saveError. An empty string
                        ' afterwards means the bytes were written to fullPath.
                        SaveAsFile(data, fullPath, True, saveError)
                        If Len(saveError) = 0 Then
                            AppCore.DebugMessage("DownloadImage", imgKey & " => downloaded to '" & locallySavePath & "'.", SwitchName)
                        Else
                            AppCore.DebugMessage("DownloadImage", imgKey & " => NOT saved: " & saveError, SwitchName)
                        End If
                    Else
                        AppCore.DebugMessage("DownloadImage", imgKey & " => NOT downloaded!", SwitchName)
                    End If
                    ' One completed attempt ends the loop whether or not the save succeeded. Only
                    ' a thrown 404 leads to a second pass.
                    Exit Do
                Catch ex As Exception
                    ' A 404 is recognised by the text of the message. The names are reset to their
                    ' originals and the whole path resolution runs again, but only once.
                    If ex.Message.Contains("404") AndAlso Not retried Then
                        url = origUrl
                        locallySavePath = origLocallySavePath
                        retried = True
                        Continue Do
                    End If
                    ' An error whose inner exception is exactly IOException (the type is compared,
                    ' so subclasses do not match) is not logged. All other errors are logged with
                    ' the key, url and path.
                    If IsNothing(ex.InnerException) OrElse ex.InnerException.GetType() IsNot GetType(IOException) Then
                        Dim parameters As New List(Of KeyValuePair(Of String, String))
                        parameters.Add(New KeyValuePair(Of String, String)("imgKey", imgKey))
                        parameters.Add(New KeyValuePair(Of String, String)("url", url))
                        parameters.Add(New KeyValuePair(Of String, String)("locallySavePath", locallySavePath))
                        AppCore.DebugMessage("DownloadImage", ex, SwitchName, parameters)
                    End If
                    Exit Do
                Finally
                    wc.Dispose()
                    wc = Nothing
                End Try
            Loop
            localFile.Refresh()
            ' Without a usable file, a backup from this or an earlier run is copied back over any
            ' empty file. The backup's own length is not checked here, so an empty backup is
            ' restored as it is.
            If IsNothing(localFile) OrElse Not localFile.Exists OrElse localFile.Length = 0 Then
                Try
                    Dim backupFile As New FileInfo(localFile.FullName & ".backup")
                    If backupFile.Exists Then
                        If localFile.Exists Then
                            Kill(localFile.FullName)
                        End If
                        backupFile.CopyTo(localFile.FullName)
                        localFile.Refresh()
                    End If
                Catch ex As Exception
                    AppCore.DebugMessage(ex.Message, SwitchName)
                End Try
            End If
            ' Only a non-empty file is cached. The cache entry is added before decoding, so a file
            ' that fails to load as a Bitmap is still cached but never set as an image.
            If localFile.Exists AndAlso localFile.Length > 0 Then
                Me.ResourceCacheHandler.AddResourceToCache(mSecureReaderDataAccess.ResourceCacheHandler.eResourceType.Image, imgKey, localFile.FullName)
                Dim bmp As Bitmap = Nothing
                Try
                    bmp = New Bitmap(localFile.FullName)
                Catch ex As Exception
                    Dim parameters As New List(Of KeyValuePair(Of String, String))
                    parameters.Add(New KeyValuePair(Of String, String)("imgKey", imgKey))
                    parameters.Add(New KeyValuePair(Of String, String)("url", url))
                    parameters.Add(New KeyValuePair(Of String, String)("locallySavePath", locallySavePath))
                    AppCore.DebugMessage("DownloadImage", ex, SwitchName, parameters)
                End Try
                If Not IsNothing(bmp) Then
                    ' set_Image is called only when the decode succeeded, so a failed decode
                    ' leaves any image already stored under imgKey unchanged.
                    set_Image(imgKey, Nothing, bmp)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs DownloadIcon on its own named thread in the same fire-and-forget way as
    ''' DownloadImageAsync.
    ''' </summary>
    Public Sub DownloadIconAsync(ByVal iconKey As String, ByVal url As String, ByVal locallySavePath As String, Optional ByVal force As Boolean = False)
        If Not AppCore.IsInDesignMode() Then
            Dim worker As New Thread(Sub() DownloadIcon(iconKey, url, locallySavePath, force)) With {.Name = "DownloadIcon(" & url & ")"}
            worker.Start()
        End If
    End Sub

    ''' <summary>
    ''' Follows the same steps as DownloadImage (".gif" to ".png", one 404 retry, backup and
    ''' restore), but stores files under an Icons folder and caches them as the Icon resource type.
    ''' It decodes them with Drawing.Icon and assigns them through the Icon property. Unlike
    ''' DownloadImage, a failure while restoring the backup is logged with the key, url and path.
    ''' </summary>
    <MethodImpl(MethodImplOptions.NoInlining Or MethodImplOptions.NoOptimization)>
    Private Sub DownloadIcon(ByVal iconKey As String, ByVal url As String, ByVal locallySavePath As String, Optional ByVal force As Boolean = False)
        If Not AppCore.IsInDesignMode() Then
            Dim shopUrl As String = Services.Instances(SwitchName).ShopURL(False).Replace("\", "/")
            Dim origUrl As String = url
            If url.EndsWith(".gif", StringComparison.OrdinalIgnoreCase) Then
                url = url.Substring(0, Len(url) - 4) & ".png"
            End If
            Dim origLocallySavePath As String = locallySavePath
            If locallySavePath.EndsWith(".gif", StringComparison.OrdinalIgnoreCase) Then
                locallySavePath = locallySavePath.Substring(0, Len(locallySavePath) - 4) & ".png"
            End If
            Dim retried As Boolean = False
            Dim fullPath As String
            Dim localFile As FileInfo
            Do
                fullPath = locallySavePath
                ' The same two-character precondition and drive-letter rule apply as in
                ' DownloadImage.
                If Not locallySavePath.Substring(1, 1).Equals(":") Then
                    locallySavePath = DeDuplicateFolders(locallySavePath)
                    ' Icons live beside images under PathBaseData but in their own per-version
                    ' folder, so the same relative name can exist as both an image and an icon.
                    Dim baseFolder As String = ConcatPath(PathBaseData, "Icons\" & Datas.Instances(AppCore.CurrentSwitchName).VersionString())
                    fullPath = ConcatPath(baseFolder, locallySavePath).Replace("\", "/")
                    fullPath = Replace(fullPath, shopUrl, "", 1, -1, CompareMethod.Text)
                    If Not IsInsideFolder(baseFolder, fullPath) Then
                        AppCore.DebugMessage("DownloadIcon", iconKey & " => invalid local path '" & locallySavePath & "'.", SwitchName)
                        Return
                    End If
                End If
                If Not url.StartsWith("http", StringComparison.OrdinalIgnoreCase) Then
                    url = ConcatUrl(Services.Instances(SwitchName).ShopURL(False), url)
                End If
                localFile = New FileInfo(fullPath)
                ' An existing non-empty icon is reused unless force is set. It is still cached and
                ' decoded after the loop.
                If localFile.Exists AndAlso localFile.Length <> 0 AndAlso Not force Then
                    Exit Do
                End If
                Dim wc As WebClient
                If localFile.Exists Then
                    Try
                        If IO.File.Exists(localFile.FullName & ".backup") Then
                            Kill(localFile.FullName & ".backup")
                        End If
                        localFile.CopyTo(localFile.FullName & ".backup")
                    Catch ex As Exception
                        AppCore.DebugMessage(ex.Message, SwitchName)
                    End Try
                End If
                wc = New WebClient
                Try
                    If Not localFile.Directory.Exists Then
                        localFile.Directory.Create()
                    End If
                    Dim data As Byte()
                    Dim saveError As String
                    If Len(Services.Instances(SwitchName).DirectAccessUsername) > 0 Then
                        Dim cred As New NetworkCredential(Services.Instances(SwitchName).DirectAccessUsername, Services.Instances(SwitchName).DirectAccessPassword)
                        wc.Credentials = cred
                    End If
                    AppCore.DebugMessage("DownloadIcon", iconKey & " => downloading '" & url & "'...", SwitchName)
                    data = wc.DownloadData(url)
                    saveError = String.Empty
                    If Not IsNothing(data) AndAlso data.Length > 0 Then
                        SaveAsFile(data, fullPath, True, saveError)
                        If Len(saveError) = 0 Then
                            AppCore.DebugMessage("DownloadIcon", iconKey & " => downloaded to '" & locallySavePath & "'.", SwitchName)
                        Else
                            AppCore.DebugMessage("DownloadIcon", iconKey & " => NOT saved: " & saveError, SwitchName)
                        End If
                    Else
                        AppCore.DebugMessage("DownloadIcon", iconKey & " => NOT downloaded!", SwitchName)
                    End If
                    Exit Do
                Catch ex As Exception
                    ' On the first 404 the original ".gif" url and path are restored, and the loop
                    ' resolves and downloads again.
                    If ex.Message.Contains("404") AndAlso Not retried Then
                        url = origUrl
                        locallySavePath = origLocallySavePath
                        retried = True
                        Continue Do
                    End If
                    If IsNothing(ex.InnerException) OrElse ex.InnerException.GetType() IsNot GetType(IOException) Then
                        Dim parameters As New List(Of KeyValuePair(Of String, String))
                        parameters.Add(New KeyValuePair(Of String, String)("iconKey", iconKey))
                        parameters.Add(New KeyValuePair(Of String, String)("url", url))
                        parameters.Add(New KeyValuePair(Of String, String)("locallySavePath", locallySavePath))
                        AppCore.DebugMessage("DownloadIcon", ex, SwitchName, parameters)
                    End If
                    Exit Do
                Finally
                    wc.Dispose()
                    wc = Nothing
                End Try
            Loop
            ' Refresh again so the checks below see the file as it is on disk now rather than the
            ' cached state.
            localFile.Refresh()
            If IsNothing(localFile) OrElse Not localFile.Exists OrElse localFile.Length = 0 Then
                Try
                    Dim backupFile As New FileInfo(localFile.FullName & ".backup")
                    If backupFile.Exists Then
                        If localFile.Exists Then
                            Kill(localFile.FullName)
                        End If
                        backupFile.CopyTo(localFile.FullName)
                        localFile.Refresh()
                    End If
                Catch ex As Exception
                    Dim parameters As New List(Of KeyValuePair(Of String, String))
                    parameters.Add(New KeyValuePair(Of String, String)("iconKey", iconKey))
                    parameters.Add(New KeyValuePair(Of String, String)("url", url))
                    parameters.Add(New KeyValuePair(Of String, String)("locallySavePath", locallySavePath))
                    AppCore.DebugMessage("DownloadIcon", ex, SwitchName, parameters)
                End Try
            End If
            If localFile.Exists AndAlso localFile.Length > 0 Then
                ' The file is cached before decoding, so an unreadable icon file stays in the
                ' cache even though no Icon is assigned.
                Me.ResourceCacheHandler.AddResourceToCache(mSecureReaderDataAccess.ResourceCacheHandler.eResourceType.Icon, iconKey, localFile.FullName)
                Dim ico As Drawing.Icon = Nothing
                Try
                    If localFile.Exists Then
                        ' Drawing.Icon throws for content that is not a valid icon. Only the
                        ' message is logged in that case, and no icon is assigned.
                        ico = New Drawing.Icon(localFile.FullName)
                    End If
                Catch ex As Exception
                    AppCore.DebugMessage(ex.Message, SwitchName)
                End Try
                If Not IsNothing(ico) Then
                    ' The icon is stored through the parameterised Icon property with Nothing as
                    ' its second argument, which mirrors the set_Image call in DownloadImage.
                    Icon(iconKey, Nothing) = ico
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs DownloadFile on a separate named thread and returns without waiting.
    ''' </summary>
    Public Sub DownloadFileAsync(ByVal fileKey As String, ByVal url As String, ByVal locallySavePath As String, Optional ByVal force As Boolean = False)
        If Not AppCore.IsInDesignMode() Then
            Dim worker As New Thread(Sub() DownloadFile(fileKey, url, locallySavePath, force)) With {.Name = "DownloadFile(" & url & ")"}
            worker.Start()
        End If
    End Sub

    ''' <summary>
    ''' Fetches a general file into a versioned Files folder in a single pass, with no ".gif"
    ''' renaming and no 404 retry. It keeps the same backup step, but restores a backup only if it
    ''' is non-empty and deletes an empty one. A non-empty result is handed to set_File. A
    ''' zero-length result is deleted, and no resource cache entry is made.
    ''' </summary>
    <MethodImpl(MethodImplOptions.NoInlining Or MethodImplOptions.NoOptimization)>
    Private Sub DownloadFile(ByVal fileKey As String, ByVal url As String, ByVal locallySavePath As String, Optional ByVal force As Boolean = False)
        If Not AppCore.IsInDesignMode() Then
            Dim shopUrl As String = Services.Instances(SwitchName).ShopURL(False).Replace("\", "/")
            Dim fullPath As String = locallySavePath
            ' The same drive-letter rule applies, and locallySavePath must have at least two
            ' characters.
            If Not locallySavePath.Substring(1, 1).Equals(":") Then
                locallySavePath = DeDuplicateFolders(locallySavePath)
                Dim baseFolder As String = ConcatPath(PathBaseData, "Files\" & Datas.Instances(AppCore.CurrentSwitchName).VersionString())
                fullPath = ConcatPath(baseFolder, locallySavePath).Replace("\", "/")
                fullPath = Replace(fullPath, shopUrl, "", 1, -1, CompareMethod.Text)
                If Not IsInsideFolder(baseFolder, fullPath) Then
                    AppCore.DebugMessage("DownloadFile", fileKey & " => invalid local path '" & locallySavePath & "'.", SwitchName)
                    Return
                End If
            End If
            If Not url.StartsWith("http", StringComparison.OrdinalIgnoreCase) Then
                url = ConcatUrl(Services.Instances(SwitchName).ShopURL(False), url)
            End If
            Dim localFile As New FileInfo(fullPath)
            ' This is the reverse of the skip test in the other methods: download when the file is
            ' missing or empty, or when force is set.
            If Not localFile.Exists OrElse localFile.Length = 0 OrElse force Then
                Dim wc As WebClient
                If localFile.Exists Then
                    Try
                        If IO.File.Exists(localFile.FullName & ".backup") Then
                            Kill(localFile.FullName & ".backup")
                        End If
                        localFile.CopyTo(localFile.FullName & ".backup")
                    Catch ex As Exception
                        AppCore.DebugMessage(ex.Message, SwitchName)
                    End Try
                End If
                wc = New WebClient
                Try
                    If Not localFile.Directory.Exists Then
                        localFile.Directory.Create()
                    End If
                    Dim data As Byte()
                    Dim saveError As String
                    If Len(Services.Instances(SwitchName).DirectAccessUsername) > 0 Then
                        Dim cred As New NetworkCredential(Services.Instances(SwitchName).DirectAccessUsername, Services.Instances(SwitchName).DirectAccessPassword)
                        wc.Credentials = cred
                    End If
                    AppCore.DebugMessage("DownloadFile", fileKey & " => downloading '" & url & "'...", SwitchName)
                    data = wc.DownloadData(url)
                    saveError = String.Empty
                    ' Empty responses are not saved, so a previous file survives and the restore
                    ' logic below can still bring back the backup.
                    If Not IsNothing(data) AndAlso data.Length > 0 Then
                        SaveAsFile(data, fullPath, True, saveError)
                        If Len(saveError) = 0 Then
                            AppCore.DebugMessage("DownloadFile", fileKey & " => downloaded to '" & locallySavePath & "'.", SwitchName)
                        Else
                            AppCore.DebugMessage("DownloadFile", fileKey & " => NOT saved: " & saveError, SwitchName)
                        End If
                    Else
                        AppCore.DebugMessage("DownloadFile", fileKey & " => NOT downloaded!", SwitchName)
                    End If
                Catch ex As Exception
                    ' As elsewhere, only errors whose inner exception is exactly IOException are
                    ' left out of the log.
                    If IsNothing(ex.InnerException) OrElse ex.InnerException.GetType() IsNot GetType(IOException) Then
                        Dim parameters As New List(Of KeyValuePair(Of String, String))
                        parameters.Add(New KeyValuePair(Of String, String)("fileKey", fileKey))
                        parameters.Add(New KeyValuePair(Of String, String)("url", url))
                        parameters.Add(New KeyValuePair(Of String, String)("locallySavePath", locallySavePath))
                        AppCore.DebugMessage("DownloadFile", ex, SwitchName, parameters)
                    End If
                Finally
                    wc.Dispose()
                    wc = Nothing
                End Try
            End If
            ' Refresh picks up the file's state after the download, because FileInfo caches Exists
            ' and Length.
            localFile.Refresh()
            If IsNothing(localFile) OrElse Not localFile.Exists OrElse localFile.Length = 0 Then
                Try
                    Dim backupFile As New FileInfo(localFile.FullName & ".backup")
                    If backupFile.Exists Then
                        ' Only a non-empty backup is restored. An empty backup cannot help, so it
                        ' is deleted instead, and a failure to delete it is ignored.
                        If backupFile.Length > 0 Then
                            If localFile.Exists Then
                                Kill(localFile.FullName)
                            End If
                            backupFile.CopyTo(localFile.FullName)
                            localFile.Refresh()
                        Else
                            Try
                                Kill(backupFile.FullName)
                            Catch ex As Exception
                            End Try
                        End If
                    End If
                Catch ex As Exception
                    Dim parameters As New List(Of KeyValuePair(Of String, String))
                    parameters.Add(New KeyValuePair(Of String, String)("fileKey", fileKey))
                    parameters.Add(New KeyValuePair(Of String, String)("url", url))
                    parameters.Add(New KeyValuePair(Of String, String)("locallySavePath", locallySavePath))
                    AppCore.DebugMessage("DownloadFile", ex, SwitchName, parameters)
                End Try
            End If
            ' A non-empty file is registered through set_File and ends the method. A zero-length
            ' file is deleted, and a failed delete is ignored, so no empty placeholder is kept.
            If localFile.Exists Then
                If localFile.Length > 0 Then
                    set_File(fileKey, Nothing, localFile)
                    Return
                End If
                Try
                    Kill(localFile.FullName)
                Catch ex As Exception
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Removes known leading folder segments in a fixed order, once each. Each match drops
    ''' everything up to and including the first "/". For example, "icon/image/x.png" becomes
    ''' "image/x.png", because the "image" check has already run. The checks match prefixes, not
    ''' whole segments, so "files/a.txt" loses "files/". A matching path with no "/" comes back
    ''' unchanged, because IndexOf gives -1 and Substring(0) returns the whole string. Backslash
    ''' separators are never split.
    ''' </summary>
    Private Function DeDuplicateFolders(ByVal path As String) As String
        Try
            If path.StartsWith("image", StringComparison.OrdinalIgnoreCase) Then
                path = path.Substring(path.IndexOf("/") + 1)
            End If
            If path.StartsWith("icon", StringComparison.OrdinalIgnoreCase) Then
                path = path.Substring(path.IndexOf("/") + 1)
            End If
            If path.StartsWith("file", StringComparison.OrdinalIgnoreCase) Then
                path = path.Substring(path.IndexOf("/") + 1)
            End If
            ' Paths that start with the switch name from the license lose that segment too. Any
            ' exception, such as from a Nothing prefix, is caught and returns the path as stripped
            ' so far.
            If path.StartsWith(SwitchNameFromLicense, StringComparison.OrdinalIgnoreCase) Then
                path = path.Substring(path.IndexOf("/") + 1)
            End If
            If path.StartsWith("mSecureReadder", StringComparison.OrdinalIgnoreCase) Then
                path = path.Substring(path.IndexOf("/") + 1)
            End If
            If path.StartsWith("mSecureReader", StringComparison.OrdinalIgnoreCase) Then
                path = path.Substring(path.IndexOf("/") + 1)
            End If
            Return path
        Catch ex As Exception
            Return path
        End Try
    End Function

#End Region

#Region "New implementation of switch data"

#Region "Privates"

#End Region


#Region "Publics"

    ''' <summary>
    ''' Default property that picks the UI or data language list by type. Any other enum value gets
    ''' an empty immutable list, so callers never receive Nothing.
    ''' </summary>
    Default Public ReadOnly Property LanguageItems(ByVal type As DatasInstance.eLanguagesType, Optional ByVal reload As Boolean = False) As IEnumerable(Of srStammdaten.Languages)
        Get
            Select Case type
                Case eLanguagesType.Ui
                    Return LanguageItemsUi(reload)
                Case eLanguagesType.Data
                    Return LanguageItemsData(reload)
                Case Else
                    Return ImmutableList(Of srStammdaten.Languages).Empty
            End Select
        End Get
    End Property
    ''' <summary>
    ''' Loads lazily: a reload request or a field that is still Nothing triggers
    ''' LoadLanguageItems(False), the same call LanguageItemsData makes. Only LanguageId 1 or 4
    ''' entries are kept, duplicates are removed by the type's default equality, and the rest is
    ''' sorted by Sequenz and then Code. ToList snapshots the values at the time of the call, and
    ''' the filter and sort run later over that snapshot. A field that is still Nothing or has no
    ''' keys yields an empty sequence.
    ''' </summary>
    Public ReadOnly Property LanguageItemsUi(Optional ByVal reload As Boolean = False) As IEnumerable(Of srStammdaten.Languages)
        Get
            If reload OrElse IsNothing(_LanguageItemsUi) Then
                LoadLanguageItems(False)
            End If
            If Not IsNothing(_LanguageItemsUi) AndAlso Not _LanguageItemsUi.Keys.IsEmpty Then
                Return _LanguageItemsUi.Values.ToList.Where(Function(m) m.LanguageId = 1 OrElse m.LanguageId = 4).Distinct.OrderBy(Function(l) l.Sequenz).ThenBy(Function(l) l.Code)
            Else
                Return Enumerable.Empty(Of srStammdaten.Languages)()
            End If
        End Get
    End Property
    ''' <summary>
    ''' Works like LanguageItemsUi but keeps every language id, so it returns the distinct loaded
    ''' entries sorted by Sequenz and then Code, or an empty sequence when nothing is loaded.
    ''' </summary>
    Public ReadOnly Property LanguageItemsData(Optional ByVal reload As Boolean = False) As IEnumerable(Of srStammdaten.Languages)
        Get
            If reload OrElse IsNothing(_LanguageItemsData) Then
                LoadLanguageItems(False)
            End If
            If Not IsNothing(_LanguageItemsData) AndAlso Not _LanguageItemsData.Keys.IsEmpty Then
                Return _LanguageItemsData.Values.ToList.Distinct.OrderBy(Function(l) l.Sequenz).ThenBy(Function(l) l.Code)
            Else
                Return Enumerable.Empty(Of srStammdaten.Languages)()
            End If
        End Get
    End Property
#End Region

#End Region

End Class
