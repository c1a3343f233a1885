' Resolves and caches the folder layout the application works in. It covers the application
' folder, a solution folder found by walking upward to one containing a "___Configuration"
' subfolder, and a settings folder. It also covers a "_Data" root with Files, Images and UserFiles
' beneath it, and a per-user folder under the roaming application-data folder. Most getters
' compute once and store the result in a private field, and the Overwrite subs replace the cached
' value with an environment-expanded path. Returned paths end in a backslash so file names can be
' appended directly, and two functions convert between absolute paths and $[Name.Path] tokens.
Option Compare Text

Imports System.Web
Imports System.Web.Hosting
Imports System.IO
Imports veldeDor.Library.mCrypto.CryptoText
Imports veldeDor.Library.mExtenders.ExtendStrings

Public Module Paths

    Private _ApplicationPath As String = String.Empty
    Public Function ApplicationPath() As String
        ' Also recomputes when the cached folder sits in the ASP.NET shadow-copy folder or has
        ' vanished.
        If Len(_ApplicationPath) = 0 OrElse _ApplicationPath.ToLower.Contains("Temporary ASP.NET Files".ToLower) OrElse _ApplicationPath = "\" OrElse Directory.Exists(_ApplicationPath) = False Then
            Dim dir As DirectoryInfo = Nothing
            Dim strPath As String = String.Empty
            Try
                ' Prefers the hosting environment's physical path, then the current request's
                ' path, then the executable folder.
                If IsNothing(HostingEnvironment.ApplicationPhysicalPath) = False Then
                    dir = New DirectoryInfo(HostingEnvironment.ApplicationPhysicalPath)
                ElseIf IsNothing(HttpContext.Current) = False Then
                    With HttpContext.Current.Server
                        dir = New DirectoryInfo(HttpContext.Current.Request.PhysicalApplicationPath)
                    End With
                Else
                    dir = New DirectoryInfo(My.Application.Info.DirectoryPath)
                End If
                ' Strips build output folders: C:\App\bin\Debug becomes C:\App.
                If dir.Name.ToLower = "debug" OrElse dir.Name.ToLower = "release" Then
                    dir = dir.Parent
                End If
                If dir.Name.ToLower = "bin" Then
                    dir = dir.Parent
                End If
                strPath = dir.FullName
            Catch ex As Exception
                ' Any failure yields "", which becomes "\" below; because "\" is recomputed, the
                ' next call tries again.
                strPath = ""
            End Try

            strPath = strPath.Replace("/", "\")
            If strPath.EndsWith("\") = False Then
                strPath &= "\"
            End If
            _ApplicationPath = strPath
        End If
        Return _ApplicationPath
    End Function

    Private _SolutionPath As String = String.Empty
    Public Function SolutionPath() As String
        Dim strSolutionPath As String = String.Empty
        ' Recomputed on every call while _SolutionPath is empty.
        If Len(_SolutionPath) = 0 Then
            Dim di As DirectoryInfo = New DirectoryInfo(ApplicationPath)
            Dim diSolution As DirectoryInfo = di
            ' Walks upward and stops at the first folder with a "___Configuration*" subfolder.
            ' With no match it ends at the folder just below the drive root: from C:\A\B the
            ' result is C:\A. If ApplicationPath is the root, the loop never runs and the root is
            ' returned.
            While IsNothing(di.Parent) = False
                diSolution = di

                If diSolution.GetDirectories("___Configuration*").Length > 0 Then
                    Exit While
                End If

                di = di.Parent
            End While

            If IsNothing(diSolution) = False Then
                strSolutionPath = diSolution.FullName.Replace("/", "\")
            End If
        Else
            strSolutionPath = Environment.ExpandEnvironmentVariables(_SolutionPath)
        End If

        If strSolutionPath.EndsWith("\") = False Then
            strSolutionPath &= "\"
        End If

        Return strSolutionPath
    End Function

    Private _SettingsPathBasic As String = String.Empty
    Public Function SettingsPath() As String
        Dim strSettingsPath As String = String.Empty
        If Len(_SettingsPathBasic) = 0 Then
            Dim di As DirectoryInfo = New DirectoryInfo(SolutionPath)

            ' Any prefix is allowed here, and the first match is used; without one, settings fall
            ' back to a Config folder under UserPath.
            If IsNothing(di) = False AndAlso di.GetDirectories("*___Configuration*").Length > 0 Then
                strSettingsPath = di.GetDirectories("*___Configuration*")(0).FullName.Replace("/", "\") & "\Configuration\configs\"
            Else
                strSettingsPath = UserPath() & "Config\"
            End If

            _SettingsPathBasic = Environment.ExpandEnvironmentVariables(strSettingsPath)
        Else
            strSettingsPath = _SettingsPathBasic
        End If
        If strSettingsPath.EndsWith("\") = False Then
            strSettingsPath &= "\"
        End If
        Return strSettingsPath
    End Function

    Private _DataRootPath As String = String.Empty
    Public Function DataRootPath() As String
        If Len(_DataRootPath) = 0 Then
            Dim di As DirectoryInfo = New DirectoryInfo(SolutionPath)
            ' Looks for _Data under the solution folder, then the application folder, then tries
            ' creating it in the same order. If both creations fail, di still points at the
            ' application folder, which then becomes the data root.
            If di.GetDirectories("_Data").Length > 0 Then
                di = di.GetDirectories("_Data")(0)
            Else
                di = New DirectoryInfo(ApplicationPath)
                If di.GetDirectories("_Data").Length > 0 Then
                    di = di.GetDirectories("_Data")(0)
                Else
                    Try
                        Directory.CreateDirectory(SolutionPath & "_Data")
                        di = New DirectoryInfo(SolutionPath & "_Data")
                    Catch
                        Try
                            Directory.CreateDirectory(ApplicationPath & "_Data")
                            di = New DirectoryInfo(ApplicationPath & "_Data")
                        Catch
                        End Try
                    End Try
                End If
            End If

            If IsNothing(di) = False Then
                _DataRootPath = di.FullName.Replace("/", "\")
                If _DataRootPath.EndsWith("\") = False Then
                    _DataRootPath &= "\"
                End If
            End If

        End If

        Return _DataRootPath
    End Function

    ''' <summary>
    ''' The value is stored as given after expansion, so callers must supply the trailing backslash
    ''' themselves; the same holds for the other Overwrite subs.
    ''' </summary>
    Public Sub OverwriteDataRootPath(ByVal newPath As String)
        _DataRootPath = Environment.ExpandEnvironmentVariables(newPath)
    End Sub

    Private _UserFilesPath As String = String.Empty
    Public Function UserFilesPath() As String
        If Len(_UserFilesPath) = 0 Then
            Dim di As DirectoryInfo = New DirectoryInfo(DataRootPath() & "UserFiles")
            ' A failed creation is ignored and the path is still cached and returned.
            If di.Exists = False Then
                Try
                    di.Create()
                Catch
                End Try
            End If

            If IsNothing(di) = False Then
                _UserFilesPath = di.FullName
                If _UserFilesPath.EndsWith("\") = False Then
                    _UserFilesPath &= "\"
                End If
            End If
        End If
        Return _UserFilesPath
    End Function

    Public Sub OverwriteUserFilesPath(ByVal newPath As String)
        _UserFilesPath = Environment.ExpandEnvironmentVariables(newPath)
    End Sub

    Private _FilesPath As String = String.Empty
    Public Function FilesPath() As String
        If Len(_FilesPath) = 0 Then
            Dim di As DirectoryInfo = New DirectoryInfo(DataRootPath() & "Files")
            If di.Exists = False Then
                Try
                    di.Create()
                Catch
                End Try
            End If

            If IsNothing(di) = False Then
                _FilesPath = di.FullName
                If _FilesPath.EndsWith("\") = False Then
                    _FilesPath &= "\"
                End If
            End If
        End If
        Return _FilesPath
    End Function

    Public Sub OverwriteFilesPath(ByVal newPath As String)
        _FilesPath = Environment.ExpandEnvironmentVariables(newPath)
    End Sub

    Private _ImagesPath As String = String.Empty
    Public Function ImagesPath() As String
        If Len(_ImagesPath) = 0 Then
            Dim di As DirectoryInfo = New DirectoryInfo(DataRootPath() & "Images")
            If di.Exists = False Then
                Try
                    di.Create()
                Catch
                End Try
            End If

            If IsNothing(di) = False Then
                _ImagesPath = di.FullName
                If _ImagesPath.EndsWith("\") = False Then
                    _ImagesPath &= "\"
                End If
            End If
        End If
        Return _ImagesPath
    End Function

    Public Sub OverwriteImagesPath(ByVal newPath As String)
        _ImagesPath = Environment.ExpandEnvironmentVariables(newPath)
    End Sub

    Private _UserPath As String = String.Empty
    Public Function UserPath() As String
        If Len(_UserPath) = 0 Then
            ' Combines the roaming application-data folder with a fixed vendor folder name and the
            ' product name.
            _UserPath = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData).Replace("/", "\")
            If _UserPath.EndsWith("\") = False Then
                _UserPath &= "\"
            End If
            _UserPath = _UserPath & "galviNix Services AG" & "\" & My.Application.Info.ProductName & "\"
        End If
        Return _UserPath
    End Function

    Public Sub OverwriteUserPath(ByVal newPath As String)
        _UserPath = Environment.ExpandEnvironmentVariables(newPath)
    End Sub

    ''' <summary>
    ''' Checks run in this order, and once a prefix becomes a token the later checks no longer
    ''' match. C:\Sol\_Data\Files\a.png becomes "$[Files.Path]a.png", provided it lies outside the
    ''' application and settings folders. Every getter is called here, which can create the _Data,
    ''' Files, Images and UserFiles folders.
    ''' </summary>
    Public Function ReplacePathsWithVars(ByVal path As String) As String
        If path.ToLower.StartsWith(ApplicationPath.ToLower) Then
            path = Replace(path, ApplicationPath, "$[App.Path]")
        End If
        If path.ToLower.StartsWith(SettingsPath.ToLower) Then
            path = Replace(path, SettingsPath, "$[Settings.Path]")
        End If
        If path.ToLower.StartsWith(FilesPath.ToLower) Then
            path = Replace(path, FilesPath, "$[Files.Path]")
        End If
        If path.ToLower.StartsWith(ImagesPath.ToLower) Then
            path = Replace(path, ImagesPath, "$[Images.Path]")
        End If
        If path.ToLower.StartsWith(UserFilesPath.ToLower) Then
            path = Replace(path, UserFilesPath, "$[UserFiles.Path]")
        End If
        If path.ToLower.StartsWith(UserPath.ToLower) Then
            path = Replace(path, UserPath, "$[User.Path]")
        End If
        If path.ToLower.StartsWith(DataRootPath.ToLower) Then
            path = Replace(path, DataRootPath, "$[DataRoot.Path]")
        End If
        If path.ToLower.StartsWith(SolutionPath.ToLower) Then
            path = Replace(path, SolutionPath, "$[Solution.Path]")
        End If
        Return path
    End Function

    ''' <summary>
    ''' Each getter is called only when its token is present, so resolving a token can create the
    ''' folder it names.
    ''' </summary>
    Public Function ReplaceVarsWithPath(ByVal path As String) As String
        If path.ToLower.Contains("$[App.Path]".ToLower) Then
            path = Replace(path, "$[App.Path]", ApplicationPath)
        End If
        If path.ToLower.Contains("$[Settings.Path]".ToLower) Then
            path = Replace(path, "$[Settings.Path]", SettingsPath)
        End If
        If path.ToLower.Contains("$[Files.Path]".ToLower) Then
            path = Replace(path, "$[Files.Path]", FilesPath)
        End If
        If path.ToLower.Contains("$[Images.Path]".ToLower) Then
            path = Replace(path, "$[Images.Path]", ImagesPath)
        End If
        If path.ToLower.Contains("$[UserFiles.Path]".ToLower) Then
            path = Replace(path, "$[UserFiles.Path]", UserFilesPath)
        End If
        If path.ToLower.Contains("$[User.Path]".ToLower) Then
            path = Replace(path, "$[User.Path]", UserPath)
        End If
        If path.ToLower.Contains("$[DataRoot.Path]".ToLower) Then
            path = Replace(path, "$[DataRoot.Path]", DataRootPath)
        End If
        If path.ToLower.Contains("$[Solution.Path]".ToLower) Then
            path = Replace(path, "$[Solution.Path]", SolutionPath)
        End If
        Return path
    End Function

End Module
