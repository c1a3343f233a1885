Imports System.IO
Imports System.IO.Compression

Namespace Global.veldeDor.Library.mZIP

    ''' <summary>
    ''' Zip-Archive schreiben und lesen (System.IO.Compression)
    ''' </summary>
    Public Class ZIP

        Public Shared Function AddToZip(sourceDirectory As DirectoryInfo, zipFileInfo As FileInfo, level As CompressionLevel, recursive As Boolean, subDirFilter As String, fileFilter As String, Optional ByRef returnMsg As String = "") As FileInfo
            returnMsg = String.Empty
            Try
                ' An empty filter means all files; only the source folder's own files are taken
                ' here.
                Dim files As IEnumerable(Of FileInfo) = sourceDirectory.GetFiles(If(Len(fileFilter) = 0, "*", fileFilter), SearchOption.TopDirectoryOnly)
                If recursive Then
                    ' The folder filter is matched at every depth, and each matching folder adds
                    ' only its own files, so a file counts only when its direct parent folder
                    ' matches.
                    For Each subDir As DirectoryInfo In sourceDirectory.GetDirectories(If(Len(subDirFilter) = 0, "*", subDirFilter), SearchOption.AllDirectories)
                        files = files.Concat(subDir.GetFiles(If(Len(fileFilter) = 0, "*", fileFilter), SearchOption.TopDirectoryOnly))
                    Next
                End If

                ' The archive is always built anew, because opening in Create mode fails on an
                ' existing file.
                If zipFileInfo.Exists Then zipFileInfo.Delete()
                Using archive As ZipArchive = ZipFile.Open(zipFileInfo.FullName, ZipArchiveMode.Create)
                    For Each fi As FileInfo In files
                        ' Entry names are relative to the source folder with "/" separators:
                        ' source C:\data and file C:\data\a\b.txt give "a/b.txt".
                        archive.CreateEntryFromFile(fi.FullName, fi.FullName.Substring(sourceDirectory.FullName.Length).TrimStart("\"c, "/"c).Replace("\", "/"), level)
                    Next
                End Using
                ' Refresh makes Exists and Length describe the written archive.
                zipFileInfo.Refresh()
                Return zipFileInfo
            Catch ex As Exception
                ' Any failure, including one halfway through writing, yields Nothing with the
                ' message in returnMsg.
                returnMsg = ex.Message
                Return Nothing
            End Try
        End Function

        Public Shared Function AddToZipBytes(files As List(Of FileInfo), zipFileInfo As FileInfo, level As CompressionLevel, Optional ByRef returnMsg As String = "") As Byte()
            returnMsg = String.Empty
            Try
                Using ms As New MemoryStream()
                    ' leaveOpen keeps the stream usable once the archive is disposed, and
                    ' disposing writes the archive's directory, so the bytes are read only after
                    ' End Using.
                    Using archive As New ZipArchive(ms, ZipArchiveMode.Create, True)
                        For Each fi As FileInfo In files
                            ' Entries are flat by file name; two files with the same name from
                            ' different folders become two entries with the same name.
                            archive.CreateEntryFromFile(fi.FullName, fi.Name, level)
                        Next
                    End Using
                    ' The bytes are both written to zipFileInfo and returned.
                    File.WriteAllBytes(zipFileInfo.FullName, ms.ToArray())
                    Return ms.ToArray()
                End Using
            Catch ex As Exception
                returnMsg = ex.Message
                Return Nothing
            End Try
        End Function

        ''' <summary>
        ''' Liest die Einträge des Archivs (alle, oder nur den mit dem Namen fileName).
        ''' </summary>
        Public Shared Function Extract(data As Byte(), fileName As String) As List(Of KeyValuePair(Of String, Byte()))
            Dim result As New List(Of KeyValuePair(Of String, Byte()))
            Try
                Using archive As New ZipArchive(New MemoryStream(data), ZipArchiveMode.Read)
                    For Each entry As ZipArchiveEntry In archive.Entries
                        ' Only the last name segment is compared, ignoring case: fileName
                        ' "x\REPORT.TXT" matches both "report.txt" and "sub/report.txt".
                        If Len(fileName) > 0 AndAlso Not String.Equals(entry.Name, Path.GetFileName(fileName), StringComparison.OrdinalIgnoreCase) Then Continue For
                        Using s As Stream = entry.Open(), ms As New MemoryStream()
                            s.CopyTo(ms)
                            ' The key is the full entry path, so matches from different folders
                            ' stay apart.
                            result.Add(New KeyValuePair(Of String, Byte())(entry.FullName, ms.ToArray()))
                        End Using
                    Next
                End Using
                Return result
            Catch ex As Exception
                ' Nothing signals a failure, while an empty list means no entry matched.
                Return Nothing
            End Try
        End Function
    End Class

End Namespace
