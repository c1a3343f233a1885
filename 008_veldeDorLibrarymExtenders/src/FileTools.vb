Imports System.Drawing
Imports System.IO

''' <summary>
''' Icons der Dateitypen, im Cache-Pfad zwischengespeichert
''' </summary>
Public Class IconGenerator
    ''' <summary>
    ''' The member name, not the number, goes into the cache file name through size.ToString, so
    ''' renaming a member leaves icons already cached under the old name unused.
    ''' </summary>
    Public Enum IconSize
        LargeIcon = 0
        SmallIcon = 1
    End Enum

    Public Shared Function GetDefaultIcon(path As String, Optional size As IconSize = IconSize.LargeIcon, Optional cachePath As String = "") As Icon
        Dim cacheFile As String = String.Empty
        If Len(cachePath) > 0 Then
            ' Icons are cached per extension and size, not per file: "C:\Docs\Report.PDF" with
            ' SmallIcon gives "pdf_SmallIcon.ico", and every PDF then shares it.
            cacheFile = IO.Path.Combine(cachePath, IO.Path.GetExtension(path).TrimStart("."c).ToLower & "_" & size.ToString & ".ico")
            ' A cached file is returned as it is, without extracting again.
            If File.Exists(cacheFile) Then Return New Icon(cacheFile)
        End If

        Dim ico As Icon = Nothing
        Try
            ' A missing or unreadable file throws here, and the catch turns that into the fallback
            ' below.
            ico = Icon.ExtractAssociatedIcon(path)
        Catch ex As Exception
            ico = Nothing
        End Try
        ' WinLogo stands in whenever no associated icon could be had, and it is cached like a real
        ' one.
        If IsNothing(ico) Then ico = SystemIcons.WinLogo
        ' The 16x16 copy is what gets saved for SmallIcon, so the cache holds the size that was
        ' asked for.
        If size = IconSize.SmallIcon Then ico = New Icon(ico, 16, 16)

        If Len(cacheFile) > 0 Then
            Directory.CreateDirectory(cachePath)
            Using fs As New FileStream(cacheFile, FileMode.Create)
                ico.Save(fs)
            End Using
        End If
        Return ico
    End Function
End Class

Namespace FileLockInfo
    ''' <summary>
    ''' Prozesse, die eine Datei gesperrt halten
    ''' </summary>
    Public Class Win32Processes
        ''' <summary>
        ''' Sucht die Prozesse, die die Datei geöffnet haben (über /proc, wo es das gibt); sonst eine leere Liste.
        ''' </summary>
        Public Shared Function GetProcessesLockingFile(path As String) As List(Of Process)
            Dim result As New List(Of Process)
            ' Only systems with /proc are searched; elsewhere, and for an empty path, the list
            ' stays empty.
            If Len(path) = 0 OrElse Not Directory.Exists("/proc") Then Return result
            Dim fullPath As String = IO.Path.GetFullPath(path)
            For Each p As Process In Process.GetProcesses()
                Try
                    ' Each entry in /proc/<pid>/fd is a link to a file the process has open;
                    ' processes whose folder cannot be read are skipped by the empty catch.
                    For Each fd As String In Directory.GetFiles("/proc/" & p.Id & "/fd")
                        If String.Equals(ReadLink(fd), fullPath) Then
                            result.Add(p)
                            ' Stopping at the first match adds each process at most once.
                            Exit For
                        End If
                    Next
                Catch ex As Exception
                End Try
            Next
            Return result
        End Function

        <Runtime.InteropServices.DllImport("libc", EntryPoint:="readlink")>
        Private Shared Function NativeReadLink(path As String, buffer As Byte(), size As IntPtr) As IntPtr
        End Function

        Private Shared Function ReadLink(fd As String) As String
            Try
                Dim buffer(4095) As Byte
                ' readlink returns the byte count or -1 and writes no terminating zero, so only
                ' the first n bytes are decoded; targets longer than the buffer come back cut
                ' short and never match.
                Dim n As Integer = NativeReadLink(fd, buffer, New IntPtr(buffer.Length)).ToInt32()
                Return If(n > 0, System.Text.Encoding.UTF8.GetString(buffer, 0, n), String.Empty)
            Catch ex As Exception
                Return String.Empty
            End Try
        End Function
    End Class
End Namespace
