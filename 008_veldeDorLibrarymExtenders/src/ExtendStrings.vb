Option Compare Text

Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System
Imports System.Collections.Generic
Imports System.Collections.Immutable
Imports System.Collections.Specialized
Imports System.ComponentModel
Imports System.Data
Imports System.Drawing
Imports System.IO
Imports System.Linq
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports System.Text
Imports System.Text.Encoding
Imports System.Text.RegularExpressions
Imports System.Web
Imports System.Web.HttpUtility
Imports System.Xml.Linq
Imports veldeDor.Library.mCrypto


Public Module ExtendStrings
    <Extension()>
    Public Function IsImagePath(sender As String) As Boolean
        sender = Trim(sender)

        Return sender.EndsWith(".png", StringComparison.OrdinalIgnoreCase) OrElse
               sender.EndsWith(".jpg", StringComparison.OrdinalIgnoreCase) OrElse
               sender.EndsWith(".jpeg", StringComparison.OrdinalIgnoreCase) OrElse
               sender.EndsWith(".bmp", StringComparison.OrdinalIgnoreCase) OrElse
               sender.EndsWith(".gif", StringComparison.OrdinalIgnoreCase)
    End Function


#Region " ToXXX() "


    ''' <summary>
    ''' Convert an invalid name for a directory to a 'validated' one
    '''                 ?  !  /  \  :  ;  ,  &  *  |  ¬  §  °  [  ]  {  }  <  >  .  tab  LF  LB
    ''' </summary>
    ''' <param name="sender">The invalid name</param>
    ''' <returns>The 'validated' directoryname</returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function ToValidDirectoryName(ByVal sender As String) As String
        If IsNothing(sender) Then
            sender = String.Empty
        End If

        If Len(Trim(sender)) = 0 Then
            Return String.Empty

        Else
            If sender.Contains("?") Then
                sender = Replace(sender, "?", "_", , , CompareMethod.Text)
            End If
            If sender.Contains("!") Then
                sender = Replace(sender, "!", "_", , , CompareMethod.Text)
            End If
            If sender.Contains("/") Then
                sender = Replace(sender, "/", "_", , , CompareMethod.Text)
            End If
            If sender.Contains("\") Then
                sender = Replace(sender, "\", "_", , , CompareMethod.Text)
            End If
            If sender.Contains(":") Then
                sender = Replace(sender, ":", "_", , , CompareMethod.Text)
            End If
            If sender.Contains(";") Then
                sender = Replace(sender, ";", "_", , , CompareMethod.Text)
            End If
            If sender.Contains(",") Then
                sender = Replace(sender, ",", "_", , , CompareMethod.Text)
            End If
            If sender.Contains("&") Then
                sender = Replace(sender, "&", "_", , , CompareMethod.Text)
            End If
            If sender.Contains("*") Then
                sender = Replace(sender, "*", "_", , , CompareMethod.Text)
            End If
            If sender.Contains("|") Then
                sender = Replace(sender, "|", "_", , , CompareMethod.Text)
            End If
            If sender.Contains("¬") Then
                sender = Replace(sender, "¬", "_", , , CompareMethod.Text)
            End If
            If sender.Contains("§") Then
                sender = Replace(sender, "§", "_", , , CompareMethod.Text)
            End If
            If sender.Contains("°") Then
                sender = Replace(sender, "°", "_", , , CompareMethod.Text)
            End If
            If sender.Contains("[") Then
                sender = Replace(sender, "[", "_", , , CompareMethod.Text)
            End If
            If sender.Contains("]") Then
                sender = Replace(sender, "]", "_", , , CompareMethod.Text)
            End If
            If sender.Contains("{") Then
                sender = Replace(sender, "{", "_", , , CompareMethod.Text)
            End If
            If sender.Contains("}") Then
                sender = Replace(sender, "}", "_", , , CompareMethod.Text)
            End If
            If sender.Contains("<") Then
                sender = Replace(sender, "<", "_", , , CompareMethod.Text)
            End If
            If sender.Contains(">") Then
                sender = Replace(sender, ">", "_", , , CompareMethod.Text)
            End If
            If sender.Contains(".") Then
                sender = Replace(sender, ".", "_", , , CompareMethod.Text)
            End If
            If sender.Contains(vbCrLf) Then
                sender = Replace(sender, vbCrLf, "_", , , CompareMethod.Text)
            End If
            If sender.Contains(vbCr) Then
                sender = Replace(sender, vbCr, "_", , , CompareMethod.Text)
            End If
            If sender.Contains(vbLf) Then
                sender = Replace(sender, vbLf, "_", , , CompareMethod.Text)
            End If
            If sender.Contains(vbTab) Then
                sender = Replace(sender, vbTab, "    ", , , CompareMethod.Text)
            End If

            Return sender
        End If
    End Function


    ''' <summary>
    ''' Convert an invalid name for a file to a 'validated' one
    '''                 ?  !  /  \  :  ;  ,  &  *  |  ¬  §  °  [  ]  {  }  <  >  tab  LF  LB
    ''' </summary>
    ''' <param name="sender">The invalid name</param>
    ''' <returns>The 'validated' filename</returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function ToValidFileName(ByVal sender As String) As String
        If IsNothing(sender) Then
            sender = String.Empty
        End If

        If Len(Trim(sender)) = 0 Then
            Return String.Empty

        Else
            If sender.Contains("?") Then
                sender = Replace(sender, "?", "_", , , CompareMethod.Text)
            End If
            If sender.Contains("!") Then
                sender = Replace(sender, "!", "_", , , CompareMethod.Text)
            End If
            If sender.Contains("/") Then
                sender = Replace(sender, "/", "_", , , CompareMethod.Text)
            End If
            If sender.Contains("\") Then
                sender = Replace(sender, "\", "_", , , CompareMethod.Text)
            End If
            If sender.Contains(":") Then
                sender = Replace(sender, ":", "_", , , CompareMethod.Text)
            End If
            If sender.Contains(";") Then
                sender = Replace(sender, ";", "_", , , CompareMethod.Text)
            End If
            If sender.Contains(",") Then
                sender = Replace(sender, ",", "_", , , CompareMethod.Text)
            End If
            If sender.Contains("&") Then
                sender = Replace(sender, "&", "_", , , CompareMethod.Text)
            End If
            If sender.Contains("*") Then
                sender = Replace(sender, "*", "_", , , CompareMethod.Text)
            End If
            If sender.Contains("|") Then
                sender = Replace(sender, "|", "_", , , CompareMethod.Text)
            End If
            If sender.Contains("¬") Then
                sender = Replace(sender, "¬", "_", , , CompareMethod.Text)
            End If
            If sender.Contains("§") Then
                sender = Replace(sender, "§", "_", , , CompareMethod.Text)
            End If
            If sender.Contains("°") Then
                sender = Replace(sender, "°", "_", , , CompareMethod.Text)
            End If
            If sender.Contains("[") Then
                sender = Replace(sender, "[", "_", , , CompareMethod.Text)
            End If
            If sender.Contains("]") Then
                sender = Replace(sender, "]", "_", , , CompareMethod.Text)
            End If
            If sender.Contains("{") Then
                sender = Replace(sender, "{", "_", , , CompareMethod.Text)
            End If
            If sender.Contains("}") Then
                sender = Replace(sender, "}", "_", , , CompareMethod.Text)
            End If
            If sender.Contains("<") Then
                sender = Replace(sender, "<", "_", , , CompareMethod.Text)
            End If
            If sender.Contains(">") Then
                sender = Replace(sender, ">", "_", , , CompareMethod.Text)
            End If
            If sender.Contains(vbCrLf) Then
                sender = Replace(sender, vbCrLf, "_", , , CompareMethod.Text)
            End If
            If sender.Contains(vbCr) Then
                sender = Replace(sender, vbCr, "_", , , CompareMethod.Text)
            End If
            If sender.Contains(vbLf) Then
                sender = Replace(sender, vbLf, "_", , , CompareMethod.Text)
            End If
            If sender.Contains(vbTab) Then
                sender = Replace(sender, vbTab, "    ", , , CompareMethod.Text)
            End If

            Return sender
        End If
    End Function


    ''' <summary>
    ''' Convert an invalid part of an Url to a 'validated' one
    '''                 ?  !  :  ;  ,  &  *  |  ¬  §  °  [  ]  {  }  <  >  tab  LF  LB
    ''' </summary>
    ''' <param name="sender">The invalid part of an Url</param>
    ''' <returns>The 'validated' part of an Url</returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function ToValidUrlPart(ByVal sender As String) As String
        If IsNothing(sender) Then
            sender = String.Empty
        End If

        If Len(Trim(sender)) = 0 Then
            Return String.Empty

        Else
            If sender.Contains("?") Then
                sender = Replace(sender, "?", "", , , CompareMethod.Text)
            End If
            If sender.Contains("!") Then
                sender = Replace(sender, "!", "", , , CompareMethod.Text)
            End If
            If sender.Contains(":") Then
                sender = Replace(sender, ":", "", , , CompareMethod.Text)
            End If
            If sender.Contains(";") Then
                sender = Replace(sender, ";", "", , , CompareMethod.Text)
            End If
            If sender.Contains(",") Then
                sender = Replace(sender, ",", "", , , CompareMethod.Text)
            End If
            If sender.Contains("&") Then
                sender = Replace(sender, "&", "", , , CompareMethod.Text)
            End If
            If sender.Contains("*") Then
                sender = Replace(sender, "*", "", , , CompareMethod.Text)
            End If
            If sender.Contains("|") Then
                sender = Replace(sender, "|", "", , , CompareMethod.Text)
            End If
            If sender.Contains("¬") Then
                sender = Replace(sender, "¬", "", , , CompareMethod.Text)
            End If
            If sender.Contains("§") Then
                sender = Replace(sender, "§", "", , , CompareMethod.Text)
            End If
            If sender.Contains("°") Then
                sender = Replace(sender, "°", "", , , CompareMethod.Text)
            End If
            If sender.Contains("[") Then
                sender = Replace(sender, "[", "", , , CompareMethod.Text)
            End If
            If sender.Contains("]") Then
                sender = Replace(sender, "]", "", , , CompareMethod.Text)
            End If
            If sender.Contains("{") Then
                sender = Replace(sender, "{", "", , , CompareMethod.Text)
            End If
            If sender.Contains("}") Then
                sender = Replace(sender, "}", "", , , CompareMethod.Text)
            End If
            If sender.Contains("<") Then
                sender = Replace(sender, "<", "", , , CompareMethod.Text)
            End If
            If sender.Contains(">") Then
                sender = Replace(sender, ">", "", , , CompareMethod.Text)
            End If
            If sender.Contains(vbCrLf) Then
                sender = Replace(sender, vbCrLf, "", , , CompareMethod.Text)
            End If
            If sender.Contains(vbCr) Then
                sender = Replace(sender, vbCr, "", , , CompareMethod.Text)
            End If
            If sender.Contains(vbLf) Then
                sender = Replace(sender, vbLf, "", , , CompareMethod.Text)
            End If
            If sender.Contains(vbTab) Then
                sender = Replace(sender, vbTab, "", , , CompareMethod.Text)
            End If

            Return sender
        End If
    End Function


    ''' <summary>
    ''' Concat two 'path-parts'
    ''' </summary>
    ''' <param name="sender">The original path</param>
    ''' <param name="pathToAdd">The path to add</param>
    ''' <returns>Both parts of the path concated</returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function ConcatPath(ByVal sender As String, ByVal pathToAdd As String) As String
        If IsNothing(sender) Then
            sender = String.Empty
        End If

        If Len(Trim(sender)) = 0 Then
            Return pathToAdd.Replace("/", "\")

        Else
            If IsNothing(pathToAdd) Then
                pathToAdd = String.Empty
            End If

            If Len(Trim(pathToAdd)) = 0 Then
                Return sender.Replace("/", "\")

            Else
                Dim path As String = sender.Replace("/", "\")
                pathToAdd = pathToAdd.Replace("/", "\")

                If Not path.EndsWith("\") Then
                    path &= "\"
                End If
                If pathToAdd.StartsWith("\") Then
                    pathToAdd = pathToAdd.Substring(1)
                End If
                path &= pathToAdd

                Return path
            End If
        End If
    End Function


    ''' <summary>
    ''' Concat two 'url-parts' and return the result
    ''' </summary>
    ''' <param name="sender">The original url to add</param>
    ''' <param name="UrlToAdd">The url to add</param>
    ''' <returns>Both parts of the url concated</returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function ConcatUrl(ByVal sender As String, ByVal UrlToAdd As String) As String
        If IsNothing(sender) Then
            sender = String.Empty
        End If

        If Len(Trim(sender)) = 0 Then
            Return String.Empty

        Else
            If IsNothing(UrlToAdd) Then
                UrlToAdd = String.Empty
            End If

            If Len(Trim(UrlToAdd)) = 0 Then
                Return sender

            Else
                Dim url As String = sender.Replace("\", "/")
                UrlToAdd = UrlToAdd.Replace("\", "/")

                If Not url.EndsWith("/") Then
                    url &= "/"
                End If
                If UrlToAdd.StartsWith("/") Then
                    UrlToAdd = UrlToAdd.Substring(1)
                End If
                url &= UrlToAdd

                Return url
            End If
        End If
    End Function


    ''' <summary>
    ''' Save the content of this string to a file
    ''' </summary>
    ''' <param name="sender">The text to save</param>
    ''' <param name="savePath">The path of the file, that will contains this text</param>
    ''' <param name="append">Determines whether the text was added at the end or if the original file will be overriden</param>
    ''' <param name="enc"></param>
    ''' <returns>An instance of <see cref="System.IO.FileInfo"/>, wich indicates what file was use as destination</returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function SaveToFile(ByVal sender As String, ByVal savePath As String, Optional ByVal append As Boolean = False, Optional enc As Text.Encoding = Nothing) As FileInfo
        On Error Resume Next

        If IsNothing(enc) Then
            enc = Text.Encoding.UTF8
        End If

        Dim f As New IO.FileInfo(savePath)
        If Not f.Directory.Exists Then
            f.Directory.Create()
        End If

        Using sw As New StreamWriter(f.FullName, append, enc)
            sw.Write(sender)
        End Using

        If Err.Number <> 0 Then
            Return Nothing
        End If

        Return New FileInfo(f.FullName)
    End Function


    ''' <summary>
    ''' Replace any variable with the desired values
    ''' </summary>
    ''' <param name="sender">The source, that contains variables</param>
    ''' <param name="replaces">All values, that will be inserted into the splitted source</param>
    ''' <returns>The where all variables replaced by the desired values</returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function ReplaceVariables(ByVal sender As String, ByVal replaces As Dictionary(Of String, String)) As String
        If Not sender.Contains("$[") Then
            Return sender
        ElseIf IsNothing(replaces) Then
            Return sender
        ElseIf IsNothing(replaces.FirstOrDefault) Then
            Return sender
        End If

        Dim placeholders As List(Of String) = sender.ExtractPlaceholders()

        For Each p As String In placeholders.Select(Function(value As String) value.Substring(0, Len(value) - 1).Substring(2))
            If replaces.ContainsKey(p) Then
                sender = Replace(sender, "$[" & p & "]", replaces(p))
            End If
        Next

        Return sender
    End Function


    ''' <summary>
    ''' Replace any variable with the desired values
    ''' </summary>
    ''' <param name="sender">The source, that contains variables</param>
    ''' <returns>The where all variables replaced by the desired values</returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function ReplaceVariables(ByVal sender As String) As String
        Dim returnValue As String = sender

        If returnValue.ToLower().Contains("$[ProductName]".ToLower) Then
            returnValue = Replace(returnValue, "$[ProductName]", My.Application.Info.ProductName)
        End If
        If returnValue.ToLower().Contains("$[ProductVersion]".ToLower) Then
            returnValue = Replace(returnValue, "$[ProductVersion]", My.Application.Info.Version.ToString())
        End If
        If returnValue.ToLower().Contains("$[ProductTrademark]".ToLower) Then
            returnValue = Replace(returnValue, "$[ProductTrademark]", My.Application.Info.Trademark)
        End If
        If returnValue.ToLower().Contains("$[ProductCompanyName]".ToLower) Then
            returnValue = Replace(returnValue, "$[ProductCompanyName]", My.Application.Info.CompanyName)
        End If
        If returnValue.ToLower().Contains("$[ProductCopyright]".ToLower) Then
            returnValue = Replace(returnValue, "$[ProductCopyright]", My.Application.Info.Copyright)
        End If
        If returnValue.ToLower().Contains("$[ProductDescription]".ToLower) Then
            returnValue = Replace(returnValue, "$[ProductDescription]", My.Application.Info.Description)
        End If
        If returnValue.ToLower().Contains("$[ProductTitle]".ToLower) Then
            returnValue = Replace(returnValue, "$[ProductTitle]", My.Application.Info.Title)
        End If

        Return returnValue.ReplaceVariablesDateTime()
    End Function


    ''' <summary>
    ''' Replace any date/TimeStampt placeholder with the desired values
    ''' </summary>
    ''' <param name="sender">The source, that contains placeholder for date/TimeStampts</param>
    ''' <returns>The where all placeholders replaced by the date/TimeStampts values</returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function ReplaceVariablesDateTime(ByVal sender As String) As String
        On Error Resume Next

        Dim now As DateTime = DateTime.Now
        Dim returnValue As String = sender

        If returnValue.ToLower().Contains("$[Date]".ToLower) Then
            returnValue = Replace(returnValue, "$[Date]", now.ToShortDateString)
        End If
        If returnValue.ToLower().Contains("$[Date.us]".ToLower) Then
            returnValue = Replace(returnValue, "$[Date.us]", Format(now, "yyyy-MM-dd"))
        End If

        If returnValue.ToLower().Contains("$[Time]".ToLower) Then
            returnValue = Replace(returnValue, "$[Time]", now.ToShortTimeString)
        End If

        If returnValue.ToLower().Contains("$[DateTime]".ToLower) Then
            returnValue = Replace(returnValue, "$[DateTime]", now.ToString)
        End If
        If returnValue.ToLower().Contains("$[DateTime.us]".ToLower) Then
            returnValue = Replace(returnValue, "$[DateTime.us]", Format(now, "yyyy-MM-dd HH:mm:ss"))
        End If

        If returnValue.ToLower().Contains("$[Year]".ToLower) Then
            returnValue = Replace(returnValue, "$[Year]", now.Year.ToString("D4"))
        End If
        If returnValue.ToLower().Contains("$[Month]".ToLower) Then
            returnValue = Replace(returnValue, "$[Month]", now.Month.ToString("D2"))
        End If

        If returnValue.ToLower().Contains("$[Hour]".ToLower) Then
            returnValue = Replace(returnValue, "$[Hour]", now.Hour.ToString("D2"))
        End If
        If returnValue.ToLower().Contains("$[Minute]".ToLower) Then
            returnValue = Replace(returnValue, "$[Minute]", now.Minute.ToString("D2"))
        End If
        If returnValue.ToLower().Contains("$[Second]".ToLower) Then
            returnValue = Replace(returnValue, "$[Second]", now.Second.ToString("D2"))
        End If
        If returnValue.ToLower().Contains("$[Millisecond]".ToLower) Then
            returnValue = Replace(returnValue, "$[Millisecond]", now.Millisecond.ToString("D3"))
        End If

        If returnValue.ToLower().Contains("$[Tick]".ToLower) Then
            returnValue = Replace(returnValue, "$[Tick]", now.Ticks.ToString("D21"))
        End If

        Return returnValue
    End Function


    ''' <summary>
    ''' Convert a string with invalid placeholder/variable-signs to a 'validated' string
    '''                 .  ?  !  /  \  :  ;  ,  &  *  |  ¬  §  °  [  ]  {  }  <  >  tab  LF  LB
    ''' if removeSpace is 'true' also blanks will be removed.
    ''' </summary>
    ''' <param name="sender">The invalid name</param>
    ''' <param name="removeSpaces">determines whether spaces are also removed</param>
    ''' <returns>The 'validated' String</returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function RemoveSigns(ByVal sender As String, Optional ByVal removeSpaces As Boolean = False) As String
        If IsNothing(sender) Then
            sender = String.Empty
        End If

        If Len(Trim(sender)) = 0 Then
            Return String.Empty

        Else
            If sender.Contains("?") Then
                sender = Replace(sender, "?", "", , , CompareMethod.Text)
            End If
            If sender.Contains("!") Then
                sender = Replace(sender, "!", "", , , CompareMethod.Text)
            End If
            If sender.Contains("/") Then
                sender = Replace(sender, "/", "", , , CompareMethod.Text)
            End If
            If sender.Contains("\") Then
                sender = Replace(sender, "\", "", , , CompareMethod.Text)
            End If
            If sender.Contains(":") Then
                sender = Replace(sender, ":", "", , , CompareMethod.Text)
            End If
            If sender.Contains(";") Then
                sender = Replace(sender, ";", "", , , CompareMethod.Text)
            End If
            If sender.Contains(",") Then
                sender = Replace(sender, ",", "", , , CompareMethod.Text)
            End If
            If sender.Contains("&") Then
                sender = Replace(sender, "&", "", , , CompareMethod.Text)
            End If
            If sender.Contains("*") Then
                sender = Replace(sender, "*", "", , , CompareMethod.Text)
            End If
            If sender.Contains("|") Then
                sender = Replace(sender, "|", "", , , CompareMethod.Text)
            End If
            If sender.Contains("¬") Then
                sender = Replace(sender, "¬", "", , , CompareMethod.Text)
            End If
            If sender.Contains("§") Then
                sender = Replace(sender, "§", "", , , CompareMethod.Text)
            End If
            If sender.Contains("°") Then
                sender = Replace(sender, "°", "", , , CompareMethod.Text)
            End If
            If sender.Contains("[") Then
                sender = Replace(sender, "[", "", , , CompareMethod.Text)
            End If
            If sender.Contains("]") Then
                sender = Replace(sender, "]", "", , , CompareMethod.Text)
            End If
            If sender.Contains("{") Then
                sender = Replace(sender, "{", "", , , CompareMethod.Text)
            End If
            If sender.Contains("}") Then
                sender = Replace(sender, "}", "", , , CompareMethod.Text)
            End If
            If sender.Contains("<") Then
                sender = Replace(sender, "<", "", , , CompareMethod.Text)
            End If
            If sender.Contains(">") Then
                sender = Replace(sender, ">", "", , , CompareMethod.Text)
            End If

            If removeSpaces AndAlso sender.Contains(" ") Then
                sender = Replace(sender, " ", "", , , CompareMethod.Text)
            End If

            Return sender
        End If
    End Function

#End Region



#Region " ToDirectoryInfo() / ToFileInfo() "

    ''' <summary>
    ''' Convert a string, meaning a path, to a System.IO.DirectoryInfo-instance
    ''' </summary>
    ''' <param name="sender">The path, as string</param>
    ''' <returns>The created <see cref="System.IO.DirectoryInfo"/></returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function ToDirectoryInfo(ByVal sender As String) As DirectoryInfo
        Dim retValue As DirectoryInfo = Nothing

        Try
            retValue = New DirectoryInfo(sender)
            If Not retValue.Exists Then
                retValue.Create()
            End If

        Catch ex As Exception
            retValue = Nothing

        End Try

        Return retValue
    End Function


    ''' <summary>
    ''' Convert a string, meaning a path, to a System.IO.DirectoryInfo-instance
    ''' </summary>
    ''' <param name="sender">The path, as string</param>
    ''' <returns>The created <see cref="System.IO.FileInfo"/></returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function ToFileInfo(ByVal sender As String) As FileInfo
        Dim retValue As FileInfo = Nothing

        Try
            retValue = New FileInfo(sender)
            If Not retValue.Directory.Exists Then
                retValue.Directory.Create()
            End If

        Catch ex As Exception
            retValue = Nothing

        End Try

        Return retValue
    End Function

#End Region


#Region "ToEncoding() / ToByte()"

    <Extension()>
    Public Function ToEncoding(ByVal sender As String) As Text.Encoding
        Dim encodingToUse As String = sender

        If Len(encodingToUse) = 0 Then
            encodingToUse = "Default"
        End If
        If encodingToUse.ToLower.Contains("system.text.") Then
            encodingToUse = Replace(encodingToUse, "system.text.", "", , , CompareMethod.Text)
        End If
        If encodingToUse.ToLower.Contains("encoding") Then
            encodingToUse = Replace(encodingToUse, "encoding", "", , , CompareMethod.Text)
        End If

        Select Case LCase(encodingToUse)
            Case "default", ""
                Return Text.Encoding.Default

            Case "ascii"
                Return Text.Encoding.ASCII

            Case "utf7"
                Return Text.Encoding.UTF7

            Case "utf8"
                Return Text.Encoding.UTF8

            Case Else

                Try
                    Return Text.Encoding.GetEncoding(encodingToUse)

                Catch ex As Exception
                    Return Text.Encoding.Default

                End Try
        End Select
    End Function


    ''' <summary>
    ''' Convert a string to an array of String by splitting
    ''' </summary>
    ''' <param name="sender">The text, as string, to split</param>
    ''' <param name="splittCharachter">The 'splitter', on what position the text should be splitted.</param>
    ''' <param name="removeEmpties">Determine whether empty values will be removed.</param>
    ''' <returns>An array with all splitted values.</returns>
    ''' <remarks>Default splitter is '||'!</remarks>
    <Extension()>
    Public Function ToArrayBySplit(ByVal sender As String, Optional ByVal splittCharachter As String = "||", Optional ByVal removeEmpties As Boolean = True) As String()
        If removeEmpties Then
            Return Split(sender, splittCharachter, , CompareMethod.Text).Where(Function(value As String) value.Trim.Length > 0).ToArray
        Else
            Return Split(sender, splittCharachter, , CompareMethod.Text)
        End If
    End Function


    ''' <summary>
    ''' Convert a string to a List(Of String), whereas the length is max the desired Length
    ''' </summary>
    ''' <param name="sender">The string, that must contains only values with max length</param>
    ''' <param name="maxFieldLength">The max length of thesplitted parts</param>
    ''' <param name="returnMsg"></param>
    ''' <returns>A list of String, whith all splitted parts of the original string</returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function ToMaxLengthStringList(ByVal sender As String, ByVal maxFieldLength As Integer, Optional ByRef returnMsg As String = "") As List(Of String)
        Dim retList As New List(Of String)
        Dim lastSpacePosition As Integer = -1
        Dim rest As String = sender
        Dim retPart As String = String.Empty

        Try
            If Len(sender) <= maxFieldLength Then
                retList.Add(sender)

            Else
                Do Until Len(rest) = 0
                    lastSpacePosition = 0

                    If Len(rest) <= maxFieldLength Then
                        retPart = rest
                        rest = String.Empty

                    Else
                        'If char at the desired position is a whitespace, the important char will be cutted
                        If rest.Substring(maxFieldLength, 1) = " " Then
                            retPart = rest.Substring(0, maxFieldLength)
                            rest = rest.Substring(maxFieldLength + 1)

                        Else
                            If rest.Substring(0, maxFieldLength - lastSpacePosition).LastIndexOf(vbCrLf) > -1 Then
                                lastSpacePosition = rest.Substring(0, maxFieldLength - lastSpacePosition).LastIndexOf(vbCrLf)
                                retPart = rest.Substring(0, maxFieldLength - (maxFieldLength - lastSpacePosition))
                                rest = rest.Substring(Len(retPart) + 2)

                            ElseIf rest.Substring(0, maxFieldLength - lastSpacePosition).LastIndexOf(" ") > -1 Then
                                lastSpacePosition = rest.Substring(0, maxFieldLength - lastSpacePosition).LastIndexOf(" ")
                                retPart = rest.Substring(0, maxFieldLength - (maxFieldLength - lastSpacePosition))
                                rest = rest.Substring(Len(retPart) + 1)

                            Else
                                retPart = rest.Substring(0, maxFieldLength)
                                rest = rest.Substring(Len(retPart))

                            End If
                        End If
                    End If

                    If Len(Trim(retPart)) > 0 Then
                        retList.Add(retPart)
                    End If
                Loop
            End If

            Return retList

        Catch ex As Exception
            returnMsg = ex.Message
            Return New List(Of String)

        Finally
            lastSpacePosition = 0
            rest = Nothing
            retPart = Nothing

        End Try
    End Function


    ''' <summary>
    ''' Create a real color by defining the color in three diferent styles!
    ''' When the 'splitValue' has a length greater null, all parameter must be contained in the string;
    ''' Otherwise the default color names (Forms.WebColors) will be used.
    ''' </summary>
    ''' <param name="colorSplitOrName">Defines the color in one of three styles:
    ''' ----Name of the color, as string, f.e.: "Red"
    ''' ----With thereby values for the colors-Rot/Green/Blue- as numbers (0 to 255), splitted by note, f.e.: "255/0/0"
    ''' ----With thereby values for the colors, includeing alpha, Alpha/Red/Green/Blue- as numbers (0 to 255), splitted by note, f.e.: "1/255/0/0"</param>
    ''' <param name="splitValue">Determine what note shold use to split the values inside the string.</param>
    ''' <param name="defaultColor">The color that will be returned if an error occures or no color found</param>
    ''' <returns>THe fitting, esigned or the defaultColor!</returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function ToColor(ByVal colorSplitOrName As String, Optional ByVal splitValue As String = "/", Optional ByVal defaultColor As Color = Nothing) As Color
        Try
            If defaultColor.IsEmpty Then
                defaultColor = Color.Black
            End If

            Dim colors() As String = Split(colorSplitOrName, splitValue, , CompareMethod.Text)
            Select Case colors.Length
                Case 3
                    Return Color.FromArgb(colors(0), colors(1), colors(2))

                Case 4
                    Return Color.FromArgb(colors(0), colors(1), colors(2), colors(3))

                Case Else

                    Try
                        Return Color.FromName(colorSplitOrName)

                    Catch ex As Exception
                        Return defaultColor

                    End Try
            End Select

        Catch ex As Exception
            Return defaultColor

        End Try
    End Function


    ''' <summary>
    ''' Try to fix a invalid email-address, f.e. 'account(a)mail.com' to 'account@mail.com' or 'email://account@mail.com' to 'account@mail.com'
    ''' </summary>
    ''' <param name="sender">A 'fixed' email-address, f.e. 'account@mail.com'</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function TryToFixEmail(ByVal sender As String) As String
        If IsNothing(sender) Then
            Return String.Empty
        ElseIf Len(sender) = 0 Then
            Return sender
        End If

        sender = Trim(sender)

        If sender.ToLower.Contains("(a)") Then
            sender = Replace(sender, "(a)", "@")
        End If

        sender = sender.Replace("\", "/")

        If sender.StartsWith("mailto://", StringComparison.OrdinalIgnoreCase) Then
            sender = sender.Substring(Len("mailto://"))

        ElseIf sender.StartsWith("mailto:", StringComparison.OrdinalIgnoreCase) Then
            sender = sender.Substring(Len("mailto:"))

        ElseIf sender.StartsWith("mail://", StringComparison.OrdinalIgnoreCase) Then
            sender = sender.Substring(Len("mail://"))

        ElseIf sender.StartsWith("mail:", StringComparison.OrdinalIgnoreCase) Then
            sender = sender.Substring(Len("mail:"))

        ElseIf sender.StartsWith("emailto://", StringComparison.OrdinalIgnoreCase) Then
            sender = sender.Substring(Len("emailto://"))

        ElseIf sender.StartsWith("emailto:", StringComparison.OrdinalIgnoreCase) Then
            sender = sender.Substring(Len("emailto:"))

        ElseIf sender.StartsWith("email://", StringComparison.OrdinalIgnoreCase) Then
            sender = sender.Substring(Len("email://"))

        ElseIf sender.StartsWith("email:", StringComparison.OrdinalIgnoreCase) Then
            sender = sender.Substring(Len("email:"))

        End If

        If sender.Contains(vbCrLf) Then
            sender = Replace(sender, vbCrLf, "", , , CompareMethod.Text)
        End If
        If sender.Contains(vbCr) Then
            sender = Replace(sender, vbCr, "", , , CompareMethod.Text)
        End If
        If sender.Contains(vbLf) Then
            sender = Replace(sender, vbLf, "", , , CompareMethod.Text)
        End If

        Return sender
    End Function


    ''' <summary>
    ''' Format a string by the values below!
    ''' </summary>
    ''' <param name="sender">
    ''' Use an intern format-code like- !d of a date to determine how the string should be formatted, 
    ''' otherwise use cecp-chars like "#0.0#" - both options possible. Be sure your format-string matches the given value.!
    ''' </param>
    ''' <param name="formatStyle">Determine how the value should be formated by 'formated format-code' or 'cecp-chars'.</param>
    ''' <returns>A formated string-value</returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function FormatValue(ByVal sender As String, ByVal formatStyle As String) As String
        Return Format(sender, formatStyle)
    End Function


    ''' <summary>
    ''' Convert the input-string for insertion inside a sql-statement
    ''' </summary>
    ''' <param name="sender">The string, that shold be 'converted'</param>
    ''' <returns>The sender as '<paramref name="sender"/>', f.e. '√Äry'.</returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function ToSql(ByVal sender As String) As String
        If sender.Contains("'") Then
            Return "'" & sender.Replace("'", "''") & "'"
        Else
            Return "'" & sender & "'"
        End If
    End Function


    ''' <summary>
    ''' convert the input-string for insertion inside a xml-document
    ''' </summary>
    ''' <param name="sender">The string, that shold be 'converted'</param>
    ''' <param name="onlyIfNeeded">If 'true' the string only be returned as CDATA, if the string contains '<';'>';'&'</param>
    ''' <returns>The sender as '![CDATA[<paramref name="sender"/>]]!', f.e. '<![CDATA[äöü]]>'.</returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function ToXmlCDataString(ByVal sender As String, Optional onlyIfNeeded As Boolean = True) As Object
        If onlyIfNeeded Then
            If sender.Contains("<") OrElse
                sender.Contains(">") OrElse
                sender.Contains("&") OrElse
                sender.ToLower.Contains("ä") OrElse
                sender.ToLower.Contains("ö") OrElse
                sender.ToLower.Contains("ü") Then

                Return New XCData(sender)

            Else
                Return sender

            End If
        Else
            Return New XCData(sender)

        End If
    End Function


    ''' <summary>
    ''' Convert a string to a byte() by the desired codepage
    ''' </summary>
    ''' <param name="sender">The string to convert to a byte().</param>
    ''' <param name="codePage">Which 'codepage' should be used to get a byte().</param>
    ''' <returns>The convirted byte(), encodes with the determined codepage.</returns>
    ''' <remarks>Default codepage is UTF8!</remarks>
    <Extension()>
    Public Function ToByte(ByVal sender As String, Optional ByVal codePage As String = "UTF8") As Byte()
        If Len(codePage) = 0 Then
            codePage = "UTF8"
        End If

        Return ToEncoding(codePage).GetBytes(sender)
    End Function

#End Region


#Region " ToTypeOf() "

    ''' <summary>
    ''' Convert a string to a System.Guid
    ''' </summary>
    ''' <param name="sender">The string to convert to a guid</param>
    ''' <param name="defaultValue">The default value, if an error occures</param>
    ''' <remarks></remarks>
    <Extension()>
    Public Function ToGuid(ByVal sender As String, Optional defaultValue As Guid = Nothing) As Guid
        If IsNothing(sender) Then
            Return Guid.Empty

        Else
            If sender.StartsWith("{") Then
                sender = sender.Substring(1)
            End If
            If sender.EndsWith("}") Then
                sender = sender.Substring(0, Len(sender) - 1)
            End If

            Dim returnGuid As Guid = Guid.Empty

            If Guid.TryParse(sender, returnGuid) Then
                Return returnGuid
            Else
                Return defaultValue
            End If
        End If
    End Function


    ''' <summary>
    ''' Convert a 'Kommastring' to decimal, so that all dots will be removed before trying to convert
    ''' </summary>
    ''' <param name="sender">String as "20.560,99"</param>
    ''' <returns>Converted decimal-value as decimal-value f.e.: 20560.99</returns>
    ''' <remarks>Maybe also other variable-types can be converted without an error, but the result can be ugly!</remarks>
    <Extension()>
    Public Function ToDecimal(ByVal sender As String, Optional ByVal defaultValue As Decimal = 0.0) As Decimal
        If Len(sender) = 0 OrElse Not IsNumeric(sender) Then
            Return defaultValue
        Else
            Return CDec(sender)
        End If
    End Function

    ''' <summary>
    ''' Convert a string to a boolean-value! If an error occures the conversion has been failed the returnValue is false!
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="defaultValue">The value, that will be returned, if the convertion failed.</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function ToBoolean(ByVal sender As String, Optional ByVal defaultValue As Boolean = False) As Boolean
        Dim retValue As Boolean = defaultValue

        If Not TryToBoolean(sender, retValue) Then
            retValue = defaultValue
        End If

        Return retValue
    End Function


    ''' <summary>
    ''' Try to convert a string to a boolean-value! If an error occures the conversion has been failed the returnValue is false!
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="result">The target to write the convertion-result.</param>
    ''' <returns>'true' if convertion complete without any exception, otherwise 'false'.</returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function TryToBoolean(ByVal sender As String, ByRef result As Boolean) As Boolean
        Return ExtendObjects.TryToBoolean(sender, result)
    End Function

#End Region


#Region " ToTypeOf2() "

    ''' <summary>
    ''' convert a string to CSV-value
    ''' </summary>
    ''' <param name="sender">The string, that contains CSV-formated values.</param>
    ''' <param name="templateForTargetDataSet">The targetDataSet that should be used as template for the converted DataSet.</param>
    ''' <param name="templateTableNameToUse">The name of the DataTable inside the targetDataSet,if exist, otherwise be created automatically (when containsTable is null), that will used as template for the converted DataTable.</param>
    ''' <param name="senderContainsHeaderRow">Determins wheter the senders first line contains headers.</param>
    ''' <param name="separator">Determins the separator to resolve the columns of the lines.</param>
    ''' <param name="returnMsg">The error-message, if an excpetion occures.</param>
    ''' <returns>Returns a copy of templateForTargetDataSet filled with the new values.</returns>
    <Extension()>
    Public Function ToCsv(ByVal sender As String,
                          ByVal templateForTargetDataSet As DataSet, ByVal templateTableNameToUse As String,
                          Optional senderContainsHeaderRow As Boolean = True, Optional ByVal separator As String = ";",
                          Optional ByRef returnMsg As String = "") As DataSet
        If IsNothing(templateForTargetDataSet) Then
            templateForTargetDataSet = New DataSet(templateTableNameToUse)
        End If
        If Not templateForTargetDataSet.Tables.Contains(templateTableNameToUse) Then
            templateForTargetDataSet.Tables.Add(New DataTable(templateTableNameToUse))
        End If

        templateForTargetDataSet.Merge(sender.ToCsv(templateForTargetDataSet.Tables(templateTableNameToUse), senderContainsHeaderRow, separator, returnMsg), True, MissingSchemaAction.Ignore)
        Return templateForTargetDataSet
    End Function


    ''' <summary>
    ''' convert a string to CSV-value
    ''' </summary>
    ''' <param name="sender">The string, that contains CSV-formated values.</param>
    ''' <param name="templateForTargetDataTable">The targetDataTable that should be used as template.</param>
    ''' <param name="senderContainsHeaderRow">Determins wheter the senders first line contains headers, to get the column-names.</param>
    ''' <param name="separator">Determins the separator to resolve the columns of the lines.</param>
    ''' <param name="returnMsg">The error-message, if an excpetion occures.</param>
    ''' <returns>Returns a new DataTable filled with the cvs-values.</returns>
    <Extension()>
    Public Function ToCsv(ByVal sender As String,
                          ByVal templateForTargetDataTable As DataTable,
                          Optional senderContainsHeaderRow As Boolean = True, Optional ByVal separator As String = ";",
                          Optional ByRef returnMsg As String = "") As DataTable
        Dim dr As DataRow = Nothing
        Dim columnName As String = ""
        Dim headerNames As New NameValueCollection
        Dim rowNr As Integer = 0
        Dim columnNr As Integer = 0

        Dim stringReader As New System.IO.StringReader(sender)
        Dim haveValues As Boolean = False

        If IsNothing(templateForTargetDataTable) Then
            templateForTargetDataTable = New DataTable
        End If

        ' insert values '
        templateForTargetDataTable.Rows.Clear()

        With templateForTargetDataTable
            Using parser As New FileIO.TextFieldParser(stringReader)
                ' define some parameters to divide columns '
                parser.TextFieldType = FileIO.FieldType.Delimited
                parser.Delimiters = {separator}
                parser.HasFieldsEnclosedInQuotes = True


                ' read values until there are no more lines left '
                While Not parser.EndOfData

                    Try
                        ' read the next line '
                        rowNr += 1
                        columnNr = 0
                        Dim currentRowFields() As String = parser.ReadFields

                        ' create the next datarow '
                        dr = .NewRow
                        haveValues = False

                        ' loop through all fieldss of the csv-line and insert it to the datatable '
                        For Each fieldvalue As String In currentRowFields
                            columnNr += 1

                            If rowNr = 1 And senderContainsHeaderRow Then
                                Try
                                    ' header names found '
                                    If fieldvalue.StartsWith("""") Then
                                        fieldvalue = fieldvalue.Substring(1)
                                    End If
                                    If fieldvalue.EndsWith("""") Then
                                        fieldvalue = fieldvalue.Substring(0, Len(fieldvalue) - 1)
                                    End If

                                    If IsNothing(headerNames(columnNr.ToString)) Then
                                        headerNames.Add(columnNr.ToString, fieldvalue)
                                    End If

                                    If IsNothing(.Columns(fieldvalue)) Then
                                        .Columns.Add(Trim(Replace(Replace(Replace(fieldvalue, "'", ""), """", ""), "-", "_")), GetType(String))
                                    End If

                                Catch ex As Exception

                                End Try

                            Else
                                haveValues = True

                                Try
                                    ' header names not found! e.g. 1 line csv => create own column-names '
                                    If headerNames.Count = 0 Then
                                        columnName = If(columnNr <= .Columns.Count, .Columns(columnNr - 1).ColumnName, "")
                                    Else
                                        columnName = Trim(Replace(Replace(Replace(headerNames(columnNr.ToString), "'", ""), """", ""), "-", "_"))
                                    End If

                                    Try
                                        If Len(columnName) > 0 Then
                                            ' whenever "_ID" is in the name, remove ALL quotes to save from exception '
                                            If InStr(1, columnName, "_ID", CompareMethod.Text) > 0 Then
                                                fieldvalue = Replace(fieldvalue, """", "", , , CompareMethod.Text)
                                            End If

                                            If fieldvalue.StartsWith("""") Then
                                                fieldvalue = fieldvalue.Substring(1)
                                            End If
                                            If fieldvalue.EndsWith("""") Then
                                                fieldvalue = fieldvalue.Substring(0, Len(fieldvalue) - 1)
                                            End If

                                            dr(columnName) = fieldvalue
                                        End If

                                    Catch ex As Exception
                                        Throw ex

                                    End Try

                                Catch ex As Exception
                                    Throw ex

                                End Try
                            End If
                        Next

                        Try
                            ' add the new datarow with the values of the line '
                            If haveValues Then
                                .Rows.Add(dr)
                            End If

                        Catch ex As Exception
                            Throw ex

                        End Try

                    Catch ex As FileIO.MalformedLineException

                    End Try
                End While

            End Using
        End With


        ' return the parsed result '
        Return templateForTargetDataTable.Copy
    End Function

    ''' <summary>
    ''' Convert a string to a color
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function ToColor(ByVal sender As String) As Color
        On Error Resume Next
        Dim retValue As New Color

        ' convert color ' 
        Dim converter As New ColorConverter
        retValue = CType(converter.ConvertFromString(sender.Replace("/", ", ").Replace(";", ", ")), Color)

        ' return value '
        Return retValue
    End Function


    ''' <summary>
    ''' Convert a string to a List(Of String)
    ''' </summary>
    ''' <param name="sender">The text, that should be splitted</param>
    ''' <param name="splitCharacter">The charater, on what position the text #should # be splitted</param>
    ''' <param name="removeEmptyOnes">If 'true', all entries with NO data, only empty spaces will be removed; Otherwise an emtpy entry can be inside the result</param>
    ''' <returns>A <see cref="List(Of String)"/> with all splitted parts</returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function ToList(ByVal sender As String, Optional ByVal splitCharacter As String = ";", Optional ByVal removeEmptyOnes As Boolean = True) As List(Of String)
        Return Split(sender, splitCharacter, , CompareMethod.Text).ToList.Where(Function(value As String) If(removeEmptyOnes, Len(Trim(value)) > 0, True)).ToList
    End Function


    ''' <summary>
    ''' Convert a IEnumerable(Of String) to one str seperated sting f.e. "value1; value2; value 3"
    ''' </summary>
    ''' <param name="sender">The <see cref="IEnumerable(Of String)"/>to convert</param>
    ''' <param name="splitter">The character, that should be used to separate the value</param>
    ''' <returns>A <see cref="String"/> </returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function ToSplitString(ByVal sender As IEnumerable(Of String), Optional ByVal splitter As String = ";") As String
        Dim sb As New Text.StringBuilder

        Try
            For Each s As String In sender
                Try
                    sb.Append(s & splitter)

                Catch ex As Exception
                End Try
            Next

            Return sb.ToString

        Catch ex As Exception
            Return String.Empty

        Finally
            If Not IsNothing(sb) Then
                sb.Clear()
                sb = Nothing
            End If

        End Try
    End Function


    ''' <summary>
    ''' convert an string (json-string) to a JObject, with which values can be fetched
    ''' </summary>
    ''' <param name="sender">The string, that contains the json-formated data.</param>
    ''' <param name="returnMsg">The error-message, if an excpetion occures.</param>
    ''' <returns>Returns a JObject correseponds to the sender-string, so values can be fetched by the names.</returns>
    <Extension()>
    Public Function ToJSON(ByVal sender As String, Optional ByVal returnMsg As String = "") As JObject
        Try
            Return JObject.Parse(sender)

        Catch ex As Exception
            returnMsg = ex.ToMessagesString(True, vbCrLf)
            Return Nothing
        End Try
    End Function


    ''' <summary>
    ''' convert an string (json-string) to a dictionary, with which values can be fetched
    ''' </summary>
    ''' <param name="sender">The string, that contains the json-formated data.</param>
    ''' <param name="returnMsg">The error-message, if an excpetion occures.</param>
    ''' <returns>Returns a dictionary with (if possible) unique names</returns>
    <Extension()>
    Public Function ToDictionaryByJSONString(ByVal sender As String, Optional ByVal returnMsg As String = "") As ImmutableDictionary(Of String, JToken)
        Try
            Return ToJSON(sender, returnMsg).ToDictionary(returnMsg)

        Catch ex As Exception
            returnMsg = ex.ToMessagesString(True, vbCrLf)
            Return Nothing
        End Try
    End Function


    ''' <summary>
    ''' Determine the value of the dictionary-key. As dictionary out of JSON-string
    ''' </summary>
    ''' <param name="sender">The JSON-string to convert to dictionary</param>
    ''' <param name="key">The name of key, for which value should be returned</param>
    ''' <param name="returnMsg">The error-message, if an excpetion occures.</param>
    ''' <returns>The <paramref name="key"/>-value of the converted dictionary, NOTHING if the key not exists.</returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function ToDictionaryValueByJSONString(ByVal sender As String, ByVal key As String, Optional returnMsg As String = "") As Object
        Dim json As ImmutableDictionary(Of String, JToken) = Nothing

        Try
            json = sender.ToDictionaryByJSONString(returnMsg)
            Return json(key)

        Catch ex As Exception
            returnMsg = ex.ToMessagesString(True, vbCrLf)
            Return Nothing
        Finally
            If Not IsNothing(json) Then
                json.Clear()
            End If
            json = Nothing
        End Try
    End Function


#End Region


#Region " CryptXXX() "

    ''' <summary>
    ''' Encrypt the string with a random des-key and IV.
    ''' </summary>
    ''' <param name="sender">The string which should be crypted.</param>
    ''' <param name="password">The password, used to crypt the key/value needed to encrpt the data.</param>
    ''' <returns>The encpted data as string, if an error occures the <paramref name="sender"/> is returnValue!</returns>
    <Extension()>
    Public Function CryptIt(ByVal sender As String, ByVal password As String) As String
        Return Crypto.Crypt(sender, password, Crypto.eType.NotYetCrypted, "")
    End Function


    ''' <summary>
    ''' Decrypt input-string as byte with the major-key!
    ''' </summary>
    ''' <param name="sender">The string which should be decypted.</param>
    ''' <param name="password">The password, used to decrypt the key/value needed to decrypt the data.</param>
    ''' <returns>The decrypted data as string, if an error occures the <paramref name="sender"/> is returnValue!</returns>
    <Extension()>
    Public Function DecryptIt(ByVal sender As String, ByVal password As String) As String
        Return Crypto.Decrypt(sender, password, Crypto.eType.NotYetCrypted, "")
    End Function


    ''' <summary>
    ''' Decrypt input-string with the major-key, if not yet decrypted! Otherwise return original string and output 'It's already crypted!'.
    ''' </summary>
    ''' <param name="sender">The string which should be crypted.</param>
    ''' <returns>The crypted data as string, if an error occures the <paramref name="sender"/> is returnValue!</returns>
    ''' <param name="password">The password, used to crypt the key/value needed to encrpt the data.</param>
    <Extension()>
    Public Function CryptItWhenNeeded(ByVal sender As String, ByVal password As String) As String
        Return sender.CryptIt(password)
    End Function


    ''' <summary>
    ''' Decrypt input-string as byte with the major-key, if it is crypted. Otherwise return original string and output 'It's already crypted!'.
    ''' </summary>
    ''' <param name="sender">The string which should be decrypted.</param>
    ''' <returns>The decrypted data as string, if an error occures the <paramref name="sender"/> is returnValue!</returns>
    ''' <param name="password">The password, used to decrypt the key/value needed to decrypt the data.</param>
    <Extension()>
    Public Function DecryptItWhenNeeded(ByVal sender As String, ByVal password As String) As String
        Return sender.DecryptIt(password)
    End Function


    ''' <summary>
    ''' Encrypt the string with the desired des-key and IV.
    ''' </summary>
    ''' <param name="sender">The string which should be crypted.</param>
    ''' <param name="desKey">The key, used to crypt the data.</param>
    ''' <param name="desIV">The IV key, used to crypt the data.</param>
    ''' <param name="encodingKeyAndIV">The encoding, used for key and IV</param>
    ''' <param name="encodingData">The encoding, used for data</param>
    ''' <param name="returnMsg">The error-message, if an excpetion occures.</param>
    ''' <returns>The encrypted data as string, if an error occures the <paramref name="sender"/> is returnValue!</returns>
    <Extension()>
    Public Function CryptIt(ByVal sender As String, ByVal desKey As String, ByVal desIV As String, Optional ByVal encodingKeyAndIV As String = "UTF8", Optional ByVal encodingData As String = "UTF8", Optional ByRef returnMsg As String = "") As String
        Return Crypto.Crypt(sender.ToByte(encodingData), desKey.FixStringLength(8, , True), desIV.FixStringLength(8, , True), encodingKeyAndIV.ToEncoding, Crypto.eType.BaseOnly, returnMsg).ToString(encodingData)
    End Function


    ''' <summary>
    ''' Decrypt input-string as byte with the desired key and IV!
    ''' </summary>
    ''' <param name="sender">The string which should be decrypted and returned as string.</param>
    ''' <param name="desKey">The key, used to decrypt the data.</param>
    ''' <param name="desIV">The IV key, used to decrypt the data.</param>
    ''' <param name="encodingKeyAndIV">The encoding, used for key and IV</param>
    ''' <param name="encodingData">The encoding, used for data</param>
    ''' <param name="returnMsg">The error-message, if an excpetion-message  occures.</param>
    ''' <returns>The decrypted data as string, if an error occures the <paramref name="sender"/> is returnValue!</returns>
    <Extension()>
    Public Function DecryptIt(ByVal sender As String, ByVal desKey As String, ByVal desIV As String, Optional ByVal encodingKeyAndIV As String = "UTF8", Optional ByVal encodingData As String = "UTF8", Optional ByRef returnMsg As String = "") As String
        Return Crypto.Decrypt(sender.ToByte(encodingData), desKey.FixStringLength(8, , True), desIV.FixStringLength(8, , True), encodingKeyAndIV.ToEncoding, Crypto.eType.BaseOnly, returnMsg).ToString(encodingData)
    End Function


    ''' <summary>
    ''' Encrypt the string with the desired des-key and IV, if not yet encrypted! Otherwise return original string and output 'It's already crypted!'.
    ''' </summary>
    ''' <param name="sender">The string which should be crypted.</param>
    ''' <param name="desKey">The key, used to crypt the data.</param>
    ''' <param name="desIV">The IV key, used to crypt the data.</param>
    ''' <param name="encodingKeyAndIV">The encoding, used for key and IV</param>
    ''' <param name="encodingData">The encoding, used for data</param>
    ''' <param name="returnMsg">The error-message, if an excpetion occures.</param>
    ''' <returns>The encrypted data as string, if an error occures the <paramref name="sender"/> is returnValue!</returns>
    <Extension()>
    Public Function CryptItWhenNeeded(ByVal sender As String, ByVal desKey As String, ByVal desIV As String, Optional ByVal encodingKeyAndIV As String = "UTF8", Optional ByVal encodingData As String = "UTF8", Optional ByRef returnMsg As String = "") As String
        If sender.StartsWith("d~", StringComparison.OrdinalIgnoreCase) Then
            returnMsg = "It's already crypted!"
            Return sender
        Else
            Return Crypto.Crypt(sender.ToByte(encodingData), desKey.FixStringLength(8, , True), desIV.FixStringLength(8, , True), encodingKeyAndIV.ToEncoding, Crypto.eType.BaseOnly, returnMsg).ToString(encodingData)
        End If
    End Function


    ''' <summary>
    ''' Decrypt input-string as byte with the desired key and IV, if it is crypted! Otherwise return original string and output 'It's not crypted!'.
    ''' </summary>
    ''' <param name="sender">The string which should be decrypted and returned as string.</param>
    ''' <param name="desKey">The key, used to decrypt the data.</param>
    ''' <param name="desIV">The IV key, used to decrypt the data.</param>
    ''' <param name="encodingKeyAndIV">The encoding, used for key and IV</param>
    ''' <param name="encodingData">The encoding, used for data</param>
    ''' <param name="returnMsg">The error-message, if an excpetion-message  occures.</param>
    ''' <returns>The decrypted data as string, if an error occures the <paramref name="sender"/> is returnValue!</returns>
    <Extension()>
    Public Function DecryptItWhenNeeded(ByVal sender As String, ByVal desKey As String, ByVal desIV As String, Optional ByVal encodingKeyAndIV As String = "UTF8", Optional ByVal encodingData As String = "UTF8", Optional ByRef returnMsg As String = "") As String
        If Not sender.StartsWith("d~", StringComparison.OrdinalIgnoreCase) Then
            returnMsg = "It's already crypted!"
            Return sender
        Else
            Return Crypto.Decrypt(sender.ToByte(encodingData), desKey.FixStringLength(8, , True), desIV.FixStringLength(8, , True), encodingKeyAndIV.ToEncoding, Crypto.eType.BaseOnly, returnMsg).ToString(encodingData)
        End If
    End Function



    ''' <summary>
    ''' Decrypt a crypted string inside a file with a defined key and IV to a string
    ''' </summary>
    ''' <param name="sender">The path and name of the file, where the crypted content is saved</param>
    ''' <param name="desKey">The key for the DES</param>
    ''' <param name="desIV">The Initialitation Vector</param>
    ''' <param name="encoding">The encoding for settings and key-values</param>
    ''' <param name="codePage">The encoding of the content of the file</param>
    ''' <param name="returnMsg">Any message, coming back from function</param>
    ''' <returns>Returns the uncryped byte()</returns>
    <Extension()>
    Public Function DecryptToByte(ByVal sender As String, ByVal desKey As String, ByVal desIV As String, Optional ByVal encoding As String = "UTF8", Optional ByVal codePage As String = "ISO-8859-1", Optional ByRef returnMsg As String = "") As Byte()
        returnMsg = String.Empty

        Dim retByte As Byte() = Nothing

        Dim dataToDecode As Byte() = sender.ToByte(codePage)

        If Len(returnMsg) = 0 Then
            ' try to decrypt the byte() '
            retByte = dataToDecode.DecryptDesToByte(desKey, desIV, encoding, returnMsg)

        Else
            ' decrypt error occures '
            retByte = Nothing

        End If

        ' return final byte() '
        Return retByte
    End Function


    ''' <summary>
    ''' Decrypt a crypted sstring inside a file with a defined key and IV to a string
    ''' </summary>
    ''' <param name="sender">The path and name of the file, where the crypted content is saved</param>
    ''' <param name="desKey">The key for the DES</param>
    ''' <param name="desIV">The Initialitation Vector</param>
    ''' <param name="encoding">The encoding for settings and key-values</param>
    ''' <param name="codePage">The encoding of the content of the file</param>
    ''' <param name="returnMsg">Any message, coming back from function</param>
    ''' <returns>Returns the uncryped string</returns>
    <Extension()>
    Public Function DecryptToString(ByVal sender As String, ByVal desKey As String, ByVal desIV As String, Optional ByVal encoding As String = "UTF8", Optional ByVal codePage As String = "ISO-8859-1", Optional ByRef returnMsg As String = "") As String
        ' decrypt the byte() '
        Dim dataToDecode As Byte() = sender.DecryptToByte(desKey, desIV, encoding, codePage, String.Empty)

        If Not IsNothing(dataToDecode) Then
            ' everyting seems okay, so paste the file as byte() and the key for uncryption to function and get back a byte() with all uncrypted data!
            Return dataToDecode.ToString(codePage)

        Else
            ' decrypt error occures '
            Return Nothing

        End If
    End Function


    ''' <summary>
    ''' Decrypt a crypted content of file to a defined file with a defined key and IV to a string
    ''' </summary>
    ''' <param name="sender">The path and name of the file, where the crypted content is saved</param>
    ''' <param name="desKey">The key for the DES</param>
    ''' <param name="desIV">The Initialitation Vector</param>
    ''' <param name="encoding">The encoding for settings and key-values</param>
    ''' <param name="override">Wheter the file must be overriden (i.e. if there yet exist one) or remove the old one and create a new one.</param>
    ''' <param name="returnMsg">Any message, coming back from function</param>
    ''' <returns>Returns the uncryped string</returns>
    <Extension()>
    Public Function DecryptToFile(ByVal sender As String, ByVal filename As String, ByVal desKey As String, ByVal desIV As String,
                                  Optional ByVal encoding As String = "UTF8", Optional ByVal override As Boolean = False,
                                  Optional ByRef returnMsg As String = "") As FileInfo
        ' decrypt the byte() '
        Dim dataToDecode As Byte() = sender.DecryptToByte(desKey, desIV, encoding, , String.Empty)

        If Not IsNothing(dataToDecode) Then
            ' everyting seems okay, so paste the file as byte() and the key for uncryption to function and get back a byte() with all uncrypted data!
            Return dataToDecode.SaveAsFile(filename, override, "")

        Else
            ' decrypt error occures '
            Return Nothing

        End If
    End Function

#End Region


#Region " Hash() "

    ''' <summary>
    ''' Create a Hash (SHA512) of the sender and a given salt
    ''' </summary>
    ''' <param name="sender">The original string</param>
    ''' <param name="salt1">The first part of the salt</param>
    ''' <param name="salt2">The second part of the salt</param>
    ''' <param name="encoding">The ending of the files</param>
    ''' <param name="returnMsg">Any messages, coming back from function</param>
    ''' <returns>The created hash-string</returns>
    <Extension()>
    Public Function HashAndSalt(ByVal sender As String, ByVal salt1 As String, ByVal salt2 As String,
                                Optional ByVal encoding As String = "UTF8", Optional ByRef returnMsg As String = "") As String
        returnMsg = String.Empty

        Dim myEnc As Text.Encoding = encoding.ToEncoding
        Return mCrypto.Crypto.HashAndSalt(sender, salt1, salt2, myEnc)
    End Function


#End Region


#Region " ExtractPlaceholders() "

    ''' <summary>
    ''' Extract placeholders of a string and return their values as string-collection
    ''' </summary>
    ''' <param name="sender">The <see cref="String"/>, that contains optional placeholders to extract</param>
    ''' <param name="startPattern">The regular expression for the start of a placeholder; NULL to use the default expression "\$\["</param>
    ''' <param name="endPattern">The regular expression for the end of a placeholder; NULL to use the default expression "\]"</param>
    ''' <returns>A <see cref="List(Of String)"/> with all extracted placeholders, EMPTY list if no placeholders has been found</returns>
    ''' <remarks>
    ''' See the code of ExtractPlaceholdersWithSubs()-function for details on placeholders and subs
    ''' </remarks>
    <Extension()>
    Public Function ExtractPlaceholders(ByVal sender As String, Optional ByVal startPattern As String = "\$\[", Optional ByVal endPattern As String = "\]") As List(Of String)
        If IsNothing(sender) Then
            sender = ""
        End If

        Dim retValue As New List(Of String)
        Dim rgx As MatchCollection

        ' e.g. pattern: "\[(?:(?!\]).)*(?:\[(?:(?!\]).)*\](?:(?!\]).)*)*.*?\] '
        If Len(sender) > 0 Then
            rgx = Regex.Matches(sender, startPattern & "(?:(?!" & endPattern & "|" & startPattern & ").)*(?:" & startPattern & "(?:(?!" & endPattern & "|" & startPattern & ").)*" & endPattern & "(?:(?!" & endPattern & "|" & startPattern & ").)*)*.*?" & endPattern & "", RegexOptions.IgnoreCase)

            For Each rm As Match In rgx
                retValue.Add(rm.Value)
            Next
        End If

        Return retValue
    End Function

#End Region


    ''' <summary>
    ''' Test if a string is a valid guid
    ''' </summary>
    ''' <param name="sender">The string to test</param>
    ''' <returns><see cref="Boolean"/>.True if guid is valid, false otherwise</returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function IsGuid(ByVal sender As String) As Boolean
        If IsNothing(sender) Then
            Return False

        ElseIf Len(sender) <> 36 OrElse Len(Replace(sender, "-", "")) <> 32 Then
            Return False

        Else
            Try
                Dim x As New Guid(sender)
                Return True

            Catch ex As Exception
                Return False
            End Try
        End If
    End Function


    ''' <summary>
    ''' Test if a string contains xml-chars like &lt;, &gt; or &amp; 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <returns>True if string contains any of these chars.</returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function ContainsXmlChar(ByVal sender As String) As Boolean
        Dim retValue As Boolean = False

        Try
            If sender.Contains("<") OrElse
               sender.Contains(">") OrElse
               sender.Contains("&") Then

                retValue = True
            End If

        Catch ex As Exception
            retValue = False

        End Try

        Return retValue
    End Function


    ''' <summary>
    ''' test if the sender is excluded by any given conditions
    ''' </summary>
    ''' <param name="sender">The string, that should be tested against the <paramref name="excludeConditions"/></param>
    ''' <param name="excludeConditions">The conditions, that defines one/more states, whereon the <paramref name="sender"/> should be excluded (return true)</param>
    ''' <param name="returnMsg">The error-message, if an exception occures.</param>
    ''' <returns>True, if sender matches one of the expressions, otherwise false.</returns>
    <Extension()>
    Public Function IsExcludedByCondition(ByVal sender As String, ByVal excludeConditions As String, Optional ByRef returnMsg As String = "") As Boolean
        Dim retValue As Boolean = False

        Try
            If Len(excludeConditions) > 0 Then
                If excludeConditions.EndsWith("||") Then
                    excludeConditions = excludeConditions.Substring(0, excludeConditions.Length - 2)
                End If
                If excludeConditions.Contains("||||") Then
                    excludeConditions = Replace(excludeConditions, "||||", "||")
                End If

                For Each condition As String In Split(excludeConditions.ToLower, "||")
                    If condition.ToLower.Equals("<empty>") Then
                        'sender has to be an empty string!
                        If sender.Trim.Length <> 0 Then
                            'continue vor the next condition!
                            Continue For
                        Else
                            retValue = True
                            Exit For
                        End If

                    ElseIf condition.StartsWith("=") Then
                        'sender has to exacly match the condition!
                        condition = condition.Substring(1)
                        If Not sender.ToLower.Equals(condition) Then
                            'continue vor the next condition!
                            Continue For
                        Else
                            retValue = True
                            Exit For
                        End If

                    ElseIf condition.StartsWith("*") And condition.EndsWith("*") Then
                        'sender has to match the condition. position doesn't matter!
                        condition = condition.Substring(1, condition.Length - 2)
                        If Not sender.ToLower.Contains(condition) Then
                            'continue vor the next condition!
                            Continue For
                        Else
                            retValue = True
                            Exit For
                        End If

                    ElseIf condition.StartsWith(">") OrElse condition.EndsWith("*") Then
                        'sender has to be greater or start with at characters of condition.
                        'If sender is greater than condition retuen true, means exclude!
                        If condition.StartsWith(">") Then
                            condition = condition.Substring(1)
                        End If
                        If condition.EndsWith("*") Then
                            condition = condition.Substring(0, condition.Length - 1)
                        End If

                        If IsDate(sender) And IsDate(condition) Then
                            'both can be a date!
                            If Date.Compare(Date.Parse(sender), Date.Parse(condition)) <= 0 Then
                                'continue vor the next condition!
                                Continue For
                            Else
                                retValue = True
                                Exit For
                            End If

                        ElseIf IsNumeric(sender) And IsNumeric(condition) Then
                            'both contains numbers!
                            If CSng(sender) <= CSng(condition) Then
                                'continue vor the next condition!
                                Continue For
                            Else
                                retValue = True
                                Exit For
                            End If

                        Else
                            'sender should start with text of condition!
                            If Not sender.ToLower.StartsWith(condition) Then
                                'continue vor the next condition!
                                Continue For
                            Else
                                retValue = True
                                Exit For
                            End If
                        End If

                    ElseIf condition.StartsWith("<") OrElse condition.StartsWith("*") Then
                        'sender has to be smaller or end with at characters of condition.
                        'If sender is smaller than condition retuen true
                        If condition.StartsWith("<") Then
                            condition = condition.Substring(1)
                        End If
                        If condition.StartsWith("*") Then
                            condition = condition.Substring(1)
                        End If

                        If IsDate(sender) And IsDate(condition) Then
                            'both can be a date!
                            If Date.Compare(Date.Parse(sender), Date.Parse(condition)) >= 0 Then
                                'continue vor the next condition!
                                Continue For
                            Else
                                retValue = True
                                Exit For
                            End If

                        ElseIf IsNumeric(sender) And IsNumeric(condition) Then
                            'both contains numbers!
                            If CSng(sender) >= CSng(condition) Then
                                'continue vor the next condition!
                                Continue For
                            Else
                                retValue = True
                                Exit For
                            End If

                        Else
                            'sender should end with text of condition!
                            If Not sender.ToLower.EndsWith(condition) Then
                                'continue vor the next condition!
                                Continue For
                            Else
                                retValue = True
                                Exit For
                            End If
                        End If

                    ElseIf sender.ToLower.Contains(condition) Then
                        retValue = True
                        Exit For

                    End If
                Next

            Else
                retValue = False
            End If

        Catch ex As Exception
            returnMsg = ex.Message
            retValue = False

        End Try

        Return retValue
    End Function


    ''' <summary>
    ''' Replace all prefined placeholders inside the sender with the values defined the replacements-dictionary.
    ''' </summary>
    ''' <param name="sender">The string that contains placeholders</param>
    ''' <param name="replaces">Defines what placeholders has to be replaced by which values.</param>
    ''' <returns>THe as string, but the placeholders replaced with the desired values!</returns>
    ''' <remarks>If the e.g. sender contains a value like "$[template]" and the replacements contains one item with Key="$[template]" and Value="a template-value", 
    ''' the "$[template]" will be replaced with "a template-value"!
    ''' The functions are also very usefull if you like to replace variables in string or expressions like for SMPT or FTP ;-)!</remarks>
    <Extension()>
    Public Function ReplacePlaceholders(ByVal sender As String, ByVal replaces As List(Of KeyValuePair(Of String, String))) As String
        If IsNothing(replaces) Then
            Return sender

        ElseIf IsNothing(sender) OrElse Len(Trim(sender)) = 0 OrElse Not sender.Contains("$[") Then
            Return sender

        End If

        For Each r As KeyValuePair(Of String, String) In replaces
            sender = Replace(sender, r.Key, r.Value)

            If IsNothing(sender) Then
                sender = String.Empty
            End If

            If Not sender.Contains("$[") Then
                Exit For
            End If
        Next

        Return sender
    End Function


    ''' <summary>
    ''' Replaces any placeholder inside the sender by the values of the dataObject, allways as string value!
    ''' </summary>
    ''' <typeparam name="T">The type of the dataObject</typeparam>
    ''' <param name="sender">The <see cref="System.String"/>object, that contains the placeholders to replace</param>
    ''' <param name="dataObject">The <see cref="System.Object"/>, whose properties contained the values, to replace the placeholder</param>
    ''' <param name="prefixFilter">The filter to extract one part of the placeholders</param>
    ''' <param name="keepUnknownPlaceholders">If this parameter is true, unknown placeholders will not be changed and keeped inside the result, otherwise any unknown placeholder will be replaced by {Unknown: $[place.holder.name]}</param>
    ''' <returns>
    ''' If dataObject not  NULL (nothing in VB) and sender contains any existing placeholder of dataObject, the values will be replaced
    ''' </returns>
    ''' <remarks>If parameter <paramref name="keepUnknownPlaceholders"/> is true, unknown placeholders will be kept inside the returned string</remarks>
    <Extension()>
    Public Function ReplacePlaceholders(Of T)(ByVal sender As String, ByVal dataObject As T, Optional ByVal prefixFilter As String = "", Optional ByVal keepUnknownPlaceholders As Boolean = False) As String
        Dim retValue As String = sender

        If Not IsNothing(dataObject) Then
            Dim placeholders As List(Of String) = retValue.ExtractPlaceholders()
            Dim typeInfo As Type = dataObject.GetType()
            Dim propertyValue As PropertyInfo = Nothing
            Dim objValue As Object = Nothing
            Dim placeholderFull As String = String.Empty

            For Each placeholderInside As String In placeholders.Where(Function(value As String) Len(prefixFilter) = 0 OrElse value.StartsWith("$[" & prefixFilter, StringComparison.OrdinalIgnoreCase)).Select(Function(value As String) value.Substring(0, Len(value) - 1).Substring(2))
                Try
                    placeholderFull = placeholderInside

                    If placeholderFull.Contains(".") Then
                        ' more than one level of depth required to find! '
                        Dim curLevel As Short = -1
                        Dim hasValue As Boolean = False
                        Dim lastLevelObj As Object = dataObject

                        ' get all inside side of the placeholder divided by the '.'-separator '
                        Dim splittedPlaceholder As List(Of String) = (From inside As String In Split(placeholderFull, ".") Where Len(inside) > 0 Select inside).ToList
                        Dim countOfLevels As Short = ExtendEnumerables.Count2(splittedPlaceholder)

                        For Each partInSplittedPropNames As String In splittedPlaceholder
                            curLevel += 1
                            propertyValue = lastLevelObj.GetType.GetProperty(partInSplittedPropNames)

                            If Not IsNothing(propertyValue) Then
                                objValue = propertyValue.GetValue(lastLevelObj, BindingFlags.GetProperty, Nothing, Nothing, Nothing)
                                If Not IsNothing(objValue) Then
                                    If curLevel < (countOfLevels - 1) Then
                                        lastLevelObj = objValue
                                    Else
                                        retValue = Replace(retValue, "$[" & placeholderFull & "]", objValue.ToString)
                                        hasValue = True
                                    End If
                                Else
                                    ' property found, but contains no value '
                                End If
                            Else
                                ' property not found '
                            End If
                        Next

                        If Not hasValue Then
                            If Not keepUnknownPlaceholders Then
                                retValue = Replace(retValue, "$[" & placeholderFull & "]", "{Unknown: " & placeholderFull & "}")
                            End If
                        End If
                    Else
                        propertyValue = typeInfo.GetProperty(placeholderFull)

                        If Not IsNothing(propertyValue) Then
                            objValue = propertyValue.GetValue(dataObject, BindingFlags.GetProperty, Nothing, Nothing, Nothing)
                            If Not IsNothing(objValue) Then
                                retValue = Replace(retValue, "$[" & placeholderFull & "]", objValue.ToString)
                            Else
                                ' property found, but contains no value '
                                If Not keepUnknownPlaceholders Then
                                    retValue = Replace(retValue, "$[" & placeholderFull & "]", "{Unknown: " & placeholderFull & "}")
                                End If
                            End If
                        Else
                            ' property not found '
                        End If
                    End If

                Catch ex As Exception
                    If Not keepUnknownPlaceholders Then
                        retValue = Replace(retValue, "$[" & placeholderFull & "]", "{Error: " & ex.Message & "}")
                    End If

                End Try
            Next
        End If

        Return retValue
    End Function


    ''' <summary>
    ''' Replaces any placeholder inside the sender by the values of the dataObject, allways as string value!
    ''' </summary>
    ''' <param name="sender">The <see cref="System.String"/>object, that contains the placeholders to replace</param>
    ''' <param name="dataObject">The <see cref="Newtonsoft.Json.Linq.JToken"/>, whose properties contained the values, to replace the placeholder</param>
    ''' <param name="prefixFilter">The filter to extract one part of the placeholders</param>
    ''' <param name="keepUnknownPlaceholders">If this parameter is true, unknown placeholders will not be changed and keeped inside the result, otherwise any unknown placeholder will be replaced by {Unknown: $[place.holder.name]}. Dot-Syntax is supported!</param>
    ''' <returns>A <see cref="String"/> object </returns>
    ''' <remarks>
    ''' If dataObject not NULL (nothing in VB) and sender contains any existing placeholder of dataObject, the values will be replaced
    ''' If parameter <paramref name="keepUnknownPlaceholders"/> is true, unknown placeholders will be kept inside the returned string
    ''' </remarks>
    <Extension()>
    Public Function ReplacePlaceholders(ByVal sender As String, ByVal dataObject As Newtonsoft.Json.Linq.JToken, Optional ByVal prefixFilter As String = "", Optional ByVal keepUnknownPlaceholders As Boolean = False) As String
        Dim retValue As String = sender
        Dim placeholders As List(Of String)
        Dim objValue As Newtonsoft.Json.Linq.JToken
        Dim placeholderFull As String

        If Not IsNothing(dataObject) Then
            placeholders = retValue.ExtractPlaceholders()
            objValue = Nothing
            placeholderFull = String.Empty

            If retValue.Contains("{dot}") Then
                retValue = Replace(retValue, "{dot}", ".")
            End If

            For Each placeholderInside As String In placeholders.Where(Function(value As String) Len(prefixFilter) = 0 OrElse value.StartsWith("$[" & prefixFilter, StringComparison.OrdinalIgnoreCase)).Select(Function(value As String) value.Substring(0, Len(value) - 1).Substring(2))
                Try
                    placeholderFull = placeholderInside

                    If placeholderFull.Contains(".") AndAlso Not placeholderFull.StartsWith(".") AndAlso Not placeholderFull.EndsWith(".") Then
                        ' more than one level of depth required to find! '
                        Dim curLevel As Short = -1
                        Dim hasValue As Boolean = False
                        Dim lastLevelObj As Newtonsoft.Json.Linq.JToken = dataObject

                        ' get all inside side of the placeholder divided by the '.'-separator '
                        Dim splittedPlaceholder As List(Of String) = (From inside As String In Split(placeholderFull, ".") Where Len(inside) > 0 Select inside).ToList
                        Dim countOfLevels As Short = ExtendEnumerables.Count2(splittedPlaceholder)

                        For Each partInSplittedPropNames As String In splittedPlaceholder
                            curLevel += 1
                            objValue = lastLevelObj(partInSplittedPropNames)

                            If Not IsNothing(objValue) Then
                                If curLevel < (countOfLevels - 1) Then
                                    lastLevelObj = objValue
                                Else
                                    retValue = Replace(retValue, "$[" & placeholderFull & "]", objValue.TryGetValue(String.Empty))
                                    hasValue = True
                                End If
                            Else
                                ' property not found '
                            End If
                        Next

                        If Not hasValue Then
                            If Not keepUnknownPlaceholders Then
                                retValue = Replace(retValue, "$[" & placeholderFull & "]", "{Unknown: " & placeholderFull & "}")
                            End If
                        End If
                    Else
                        If placeholderFull.Contains("{dot}") Then
                            placeholderFull = Replace(placeholderFull, "{dot}", ".")
                        End If

                        objValue = dataObject(placeholderFull)

                        If Not IsNothing(objValue) Then
                            retValue = Replace(retValue, "$[" & placeholderFull & "]", objValue.ToString)
                        Else
                            If Not keepUnknownPlaceholders Then
                                retValue = Replace(retValue, "$[" & placeholderFull & "]", "{Unknown: " & placeholderFull & "}")
                            End If
                        End If
                    End If

                Catch ex As Exception
                    If Not keepUnknownPlaceholders Then
                        retValue = Replace(retValue, "$[" & placeholderFull & "]", "{Error: " & ex.Message & "}")
                    End If

                End Try
            Next
        End If

        Return retValue
    End Function

#Region " UrlEncode() "

    ''' <summary>
    ''' Decode a HTTP encoded string. Usually used for url- / post-params
    ''' </summary>
    ''' <param name="sender">The string to decode.</param>
    ''' <returns>A <see cref="System.String"/> with the decoded content of the original string.</returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function UrlDecode(ByVal sender As String) As String
        Try
            Return HttpUtility.UrlDecode(sender)

        Catch ex As Exception
            Return (sender)

        End Try
    End Function


    ''' <summary>
    ''' Encode a string as sufficient url-content. Values like blank, ? or # will be encoded with percent-signs.
    ''' </summary>
    ''' <param name="sender">The not sufficient content of an url to a sufficient url.</param>
    ''' <returns>An url as string, where notsufficient chars will be replaced by percent-character.</returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function UrlEncode(ByVal sender As String) As String
        Try
            Return HttpUtility.UrlEncode(sender)

        Catch ex As Exception
            Return (sender)

        End Try
    End Function


    ''' <summary>
    ''' Encode a string as sufficient url-path-content. Values like blank, ? or # will be encoded with percent-signs.
    ''' </summary>
    ''' <param name="sender">The not sufficient content of an url-path to a sufficient url-path.</param>
    ''' <returns>An url-path as string, where notsufficient chars will be replaced by percent-character.</returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function UrlPathEncode(ByVal sender As String) As String
        Try
            Return System.Web.HttpUtility.UrlPathEncode(sender).Replace(":", "")

        Catch ex As Exception
            Return (sender)

        End Try
    End Function


    ''' <summary>
    ''' Encode a string to be displayed in a browser.
    ''' </summary>
    ''' <param name="sender">The string to make displayble in a browser.</param>
    ''' <returns>A string, that can be displayed inside a browser.</returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function HtmlEncode(ByVal sender As String) As String
        Try
            Return System.Web.HttpUtility.HtmlEncode(sender)

        Catch ex As Exception
            Return (sender)

        End Try
    End Function

#End Region

#Region " ToText() "

    ''' <summary>
    ''' Convert the sender string to a String that can be displayed inside a browser
    ''' </summary>
    ''' <param name="sender">The string to convert.</param>
    ''' <param name="htmlEncoded">Determine whether first all special sigths hould be HTML-encoded or not.</param>
    ''' <param name="lineBreakHandlingEnabled">Determine is any newline should be converted to a break-tag or not.</param>
    ''' <returns>The converted string, that fits the way a browser is able to display a string.</returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function ToHtml(ByVal sender As String, Optional ByVal htmlEncoded As Boolean = False, Optional ByVal lineBreakHandlingEnabled As Boolean = True, Optional ByVal replaceBulletLists As Boolean = False, Optional ByVal liClass As String = "") As String
        Dim breakCharacter As String = String.Empty

        ' keep the linebreak in front of the <br />
        If lineBreakHandlingEnabled = True Then
            breakCharacter = vbCrLf
        End If

        ' html-encode the text before any tags are inserted '
        If htmlEncoded Then
            sender = ExtendStrings.HtmlEncode(sender)
        End If

        ' replace bulletlist-entries to HTML-Listentries '
        If replaceBulletLists Then
            Dim sb As New StringBuilder

            For Each s As String In Split(sender, vbCrLf)
                If s.StartsWith("- ") Then
                    sb.Append("<li class=""" & liClass & """>" & s.Substring(2) & "</li>")
                Else
                    sb.Append(vbCrLf & s)
                End If
            Next

            sender = sb.ToString
            sb.Clear()
            sb = Nothing
        End If

        ' convert the new-lines to <br />-tags '
        If sender.Contains(vbCrLf) Then
            sender = sender.Replace(vbCrLf, "$$CrLf$$")
        End If
        If sender.Contains(vbCr) Then
            sender = sender.Replace(vbCr, "$$CrLf$$")
        End If
        If sender.Contains(vbLf) Then
            sender = sender.Replace(vbLf, "$$CrLf$$")
        End If
        If sender.Contains("$$CrLf$$") Then
            sender = sender.Replace("$$CrLf$$", breakCharacter & "<br />")
        End If

        If sender.Contains(vbTab) Then
            sender = sender.Replace(vbTab, vbTab & "&nbsp;&nbsp;&nbsp;&nbsp;")
        End If

        Return sender
    End Function


    ''' <summary>
    ''' Convert the sender string to a String that can be displayed inside a browser
    ''' </summary>
    ''' <param name="sender">The string to convert.</param>
    ''' <returns>The converted string, that fits the way a JavaScript-function inside a website is able to read a string.</returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function ToJavaScript(ByVal sender As String) As String
        ' add backslash to string, so that javascript-function will be able to read the values '
        If sender.Contains("\") Then
            sender = sender.Replace("\", "\\")
        End If
        ' replace singelquotes to avoid jaaScriptErrors, as String is defined between singleQuotes '
        If sender.Contains("'") Then
            sender = sender.Replace("'", "\'")
        End If

        ' replace linebreak by \n
        If sender.Contains(vbCrLf) Then
            sender = sender.Replace(vbCrLf, "\n")
        End If
        If sender.Contains(vbCr) Then
            sender = sender.Replace(vbCr, "\n")
        End If
        If sender.Contains(vbLf) Then
            sender = sender.Replace(vbLf, "\n")
        End If

        ' replace tabs by simple space-pair, cause tabs also be renderd as as one char! '
        If sender.Contains(vbTab) Then
            sender = sender.Replace(vbTab, "    ")
        End If

        ' return the result '
        Return sender
    End Function


    ''' <summary>
    '''                 ?  !  /  \  :  ;  ,  &  *  |  ¬  §  °  [  ]  {  }  <  >  '  ´  `
    ''' </summary>
    ''' <param name="sender">Any <see cref="System.String"/></param>
    ''' <returns>A <see cref="System.String"/> without any special chars.</returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function ToSearchStringShorten(ByVal sender As String) As String
        Dim returnString As String = sender.ToLower

        If returnString.Contains(" ") Then
            returnString = Replace(returnString, " ", "")
        End If
        ' url\file #
        If returnString.Contains("\") Then
            returnString = Replace(returnString, "\", "")
        End If
        If returnString.Contains("/") Then
            returnString = Replace(returnString, "/", "")
        End If
        ' brets #
        If returnString.Contains("(") Then
            returnString = Replace(returnString, "(", "")
        End If
        If returnString.Contains(")") Then
            returnString = Replace(returnString, ")", "")
        End If
        If returnString.Contains("[") Then
            returnString = Replace(returnString, "[", "")
        End If
        If returnString.Contains("]") Then
            returnString = Replace(returnString, "]", "")
        End If
        If returnString.Contains("{") Then
            returnString = Replace(returnString, "{", "")
        End If
        If returnString.Contains("}") Then
            returnString = Replace(returnString, "}", "")
        End If
        If returnString.Contains("'") Then
            returnString = Replace(returnString, "'", "")
        End If
        If returnString.Contains("""") Then
            returnString = Replace(returnString, """", "")
        End If
        ' seperator-sign #
        If returnString.Contains(".") Then
            returnString = Replace(returnString, ".", "")
        End If
        If returnString.Contains(",") Then
            returnString = Replace(returnString, ",", "")
        End If
        If returnString.Contains(":") Then
            returnString = Replace(returnString, ":", "")
        End If
        If returnString.Contains(";") Then
            returnString = Replace(returnString, ";", "")
        End If
        ' io-chars #
        If returnString.Contains("?") Then
            returnString = Replace(returnString, "?", "")
        End If
        If returnString.Contains("!") Then
            returnString = Replace(returnString, "!", "")
        End If
        If returnString.Contains("$") Then
            returnString = Replace(returnString, "$", "")
        End If
        ' £ ' 
        If returnString.Contains("£") Then
            returnString = Replace(returnString, "£", "")
        End If
        ' § ' 
        If returnString.Contains("§") Then
            returnString = Replace(returnString, "§", "")
        End If
        ' < > ' 
        If returnString.Contains("<") Then
            returnString = Replace(returnString, "<", "")
        End If
        If returnString.Contains(">") Then
            returnString = Replace(returnString, ">", "")
        End If
        ' strike-signs #
        If returnString.Contains("_") Then
            returnString = Replace(returnString, "_", "")
        End If
        If returnString.Contains("-") Then
            returnString = Replace(returnString, "-", "")
        End If
        If returnString.Contains("+") Then
            returnString = Replace(returnString, "+", "")
        End If
        ' caracters #
        If returnString.Contains("ä") Then
            returnString = Replace(returnString, "ä", "ae", , , CompareMethod.Binary)
        End If
        If returnString.Contains("ö") Then
            returnString = Replace(returnString, "ö", "oe", , , CompareMethod.Binary)
        End If
        If returnString.Contains("ü") Then
            returnString = Replace(returnString, "ü", "ue", , , CompareMethod.Binary)
        End If
        If returnString.Contains("Ä") Then
            returnString = Replace(returnString, "Ä", "Ae", , , CompareMethod.Binary)
        End If
        If returnString.Contains("Ö") Then
            returnString = Replace(returnString, "Ö", "Oe", , , CompareMethod.Binary)
        End If
        If returnString.Contains("Ü") Then
            returnString = Replace(returnString, "Ü", "Ue", , , CompareMethod.Binary)
        End If
        ' other caracters #
        If returnString.ToLower.Contains("é") Then
            returnString = Replace(returnString, "é", "e")
        End If
        If returnString.ToLower.Contains("è") Then
            returnString = Replace(returnString, "è", "e")
        End If
        If returnString.ToLower.Contains("à") Then
            returnString = Replace(returnString, "à", "a")
        End If
        If returnString.ToLower.Contains("ã") Then
            returnString = Replace(returnString, "ã", "a")
        End If
        If returnString.ToLower.Contains("ñ") Then
            returnString = Replace(returnString, "ñ", "n")
        End If
        If returnString.ToLower.Contains("ç") Then
            returnString = Replace(returnString, "ç", "c")
        End If
        If returnString.ToLower.Contains("â") Then
            returnString = Replace(returnString, "â", "a")
        End If
        If returnString.ToLower.Contains("ê") Then
            returnString = Replace(returnString, "ê", "e")
        End If
        If returnString.ToLower.Contains("î") Then
            returnString = Replace(returnString, "î", "i")
        End If

        Return returnString.Trim
    End Function

#End Region


#Region " FillUpWithSpaces() "

    ''' <summary>
    ''' Fill the input-string with spaces until the length of string is reached!
    ''' </summary>
    ''' <param name="sender">The string which need to be filled.</param>
    ''' <param name="length">The length of the filled string.</param>
    ''' <returns>The <paramref name="sender"/> new sized length.</returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function FillUpWithSpaces(ByVal sender As String, ByVal length As Integer) As String
        If length > 0 Then
            If sender.Length > length Then
                Return sender.Substring(0, length)
            ElseIf length - sender.Length > 0 Then
                Return sender & Space(length - sender.Length)
            Else
                Return sender
            End If

        Else
            Return sender
        End If
    End Function

#End Region


#Region " FixStringLength() "

    ''' <summary>
    ''' Determine the length of the input-string!
    ''' </summary>
    ''' <param name="sender">The string, which length need to be determined.</param>
    ''' <param name="length">The length, that should be reached.</param>
    ''' <param name="fillerString">The string, that will be used to fill the sender-string to the desired length.</param>
    ''' <param name="append">Whether the fill-string should be added at the end or the beginning of the sender to reach the <paramref name="length"/>.</param>
    ''' <returns>The <paramref name="sender"/>, shorten or filled to the desired <paramref name="length"/></returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function FixStringLength(ByVal sender As String, ByVal length As Integer, Optional ByVal fillerString As String = "_", Optional ByVal append As Boolean = True) As String
        Dim returnValue As String = ""

        If Len(sender) = length Then
            returnValue = sender

        ElseIf Len(sender) < length Then
            '   the length of 'sender' is shorter then 'length' (key) are, try to fill the 'sender' with the given 'fillerString'.
            returnValue = sender

            Do Until Len(returnValue) >= length
                If append Then
                    returnValue &= fillerString
                Else
                    returnValue = fillerString & returnValue
                End If
            Loop

        ElseIf Len(sender) > length Then
            '   the length of 'sender' is longer then 'length' (desKey) are, shorten the 'sender' to the value of 'length'.
            returnValue = sender.Substring(0, length)

            If Len(sender) > length Then
                If append Then
                    returnValue = FixStringLength(returnValue, length, "_")
                Else
                    returnValue = returnValue.Substring(Len(returnValue) - length)
                End If
            End If

        End If

        Return returnValue
    End Function

#End Region


#Region " ToCsvValue() "

    ''' <summary>
    ''' Convert a value to a HTML down
    ''' </summary>
    ''' <param name="sender">The value to convert</param>
    ''' <param name="separator">The separator, as string, used for the CSV-Value</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function ToCsvValue(ByVal sender As String, Optional ByVal separator As String = ";") As String
        Dim value As String = sender

        If value.Contains(separator) Or value.Contains("""") Then
            value = """" & value.Replace("""", """""") & """"
        End If

        If value.Contains(vbCrLf) Then
            value = value.Replace(vbCrLf, "<br />")
        ElseIf value.Contains(vbCr) Then
            value = value.Replace(vbCr, "<br />")
        ElseIf value.Contains(vbLf) Then
            value = value.Replace(vbLf, "<br />")
        End If

        Return value
    End Function
#End Region


#Region " ToMoney() / ToMoneyFormated() "

    ''' <summary>
    ''' Rounds a string to X decimals
    ''' </summary>
    ''' <param name="sender">The string to convert and reformat</param>
    ''' <param name="numDigitsAfterDecimal">The number of decimals (2)</param>
    ''' <param name="roundTo5">Should round to 5 (true)</param>
    ''' <returns>A rounded decimal, 0 if sender is non-numeric</returns>
    ''' <remarks>Using ToMoneyFormated() to get an string with all zeros to X decimals</remarks>
    <Extension()>
    Public Function ToMoney(ByVal sender As String,
                            Optional numDigitsAfterDecimal As Integer = 2, Optional roundTo5 As Boolean = True) As Decimal
        Dim value As String = sender

        If IsNumeric(value) Then
            Return CDec(ExtendDecimals.ToMoney(CDec(value), numDigitsAfterDecimal, roundTo5).Replace("'", ""))
        Else
            Return 0
        End If
    End Function


    ''' <summary>
    ''' Rounds a string to X decimals and add all zeros for non given
    ''' </summary>
    ''' <param name="sender">The string to convert and reformat</param>
    ''' <param name="numDigitsAfterDecimal">The number of decimals (2)</param>
    ''' <param name="roundTo5">Should round to 5 (true)</param>
    ''' <returns>The Value REALLY formated with all zeros</returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function ToMoneyFormated(ByVal sender As String,
                                    Optional numDigitsAfterDecimal As Integer = 2, Optional roundTo5 As Boolean = True) As String
        Dim value As String = sender

        If IsNumeric(value) Then
            Return ExtendDecimals.FormatMoney(CDec(value), numDigitsAfterDecimal, roundTo5)
        Else
            Return sender
        End If
    End Function

#End Region


#Region " ToKeyValueCollection() "

    ''' <summary>
    ''' Convert a string to a collection of keyValues
    ''' </summary>
    ''' <param name="sender">The string, that contains all key-value-pairs</param>
    ''' <param name="pairSplitter">The splitter, that separate the key-value-pairs, default is NewLine</param>
    ''' <param name="valueSplitter">The splitter, that separate the keys from values inside a KeyValue, default is ' = '(spaces also will be added)</param>
    ''' <returns>A collection with all <see cref="Global.System.Collections.Generic.KeyValuePair(Of System.String, System.String)"/> as <see cref="Global.System.Collections.Generic.List(Of System.Collections.Generic.KeyValuePair(Of System.String, System.String))"/></returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function ToKeyValueCollection(ByVal sender As String, Optional ByVal pairSplitter As String = vbCrLf, Optional ByVal valueSplitter As String = " = ") As List(Of KeyValuePair(Of String, String))
        Dim retValues As New List(Of KeyValuePair(Of String, String))
        Dim pair As KeyValuePair(Of String, String)
        Dim splittedString As String() = Nothing

        If Len(sender) > 0 Then
            For Each value In Split(sender, pairSplitter).Where(Function(s) Not s.StartsWith("#") AndAlso s.Trim.Length.Equals(0) = False)
                pair = Nothing
                splittedString = Split(value, valueSplitter)

                If splittedString.Length > 1 Then
                    ' key and value found! '
                    If Not retValues.Any(Function(p As KeyValuePair(Of String, String)) p.Key.Equals(splittedString(0), StringComparison.OrdinalIgnoreCase)) Then
                        ' key not exists '
                        pair = New KeyValuePair(Of String, String)(splittedString(0).ToLower, splittedString(1))
                    End If
                Else
                    ' key but no value found! '
                    If Not retValues.Any(Function(p As KeyValuePair(Of String, String)) p.Key.Equals(splittedString(0), StringComparison.OrdinalIgnoreCase)) Then
                        ' key not exists '
                        pair = New KeyValuePair(Of String, String)(splittedString(0).ToLower, String.Empty)
                    End If
                End If

                If Not IsNothing(pair.Key) Then
                    retValues.Add(pair)
                End If
            Next
        End If

        Return retValues
    End Function

#End Region


#Region " ToValueCollection() "

    ''' <summary>
    ''' Convert a string to a collection of values
    ''' </summary>
    ''' <param name="sender">The string, that contains all values</param>
    ''' <param name="valueSplitter">The splitter, that separate the values, default is NewLine</param>
    ''' <returns>A collection with all values as <see cref="Global.System.Collections.Generic.List(Of System.String)"/></returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function ToValueCollection(ByVal sender As String, Optional ByVal valueSplitter As String = vbCrLf) As List(Of String)
        If Len(sender) > 0 Then
            Return Split(sender, valueSplitter).ToList
        Else
            Return New List(Of String)
        End If
    End Function

#End Region


#Region " HandlePrefix() "

    ''' <summary>
    ''' Add a prefix to a string, and define whether the prefix should be added for all or only if the current item not yet contains the prefix. Or the current item allways should be replaced by the prefix if the value is empty or not. Use the placeholder &lt;empty&gt; at the start of the prefix-text to force the function to add the prefix regardless of whether it is already has one.
    ''' </summary>
    ''' <param name="sender">The string, that should gets the given prefix</param>
    ''' <param name="prefixData">The value, that will be used as prefix. If parameter starts with '&lt;empty&gt;' then the new prefix will only be added IF the current string already has a value (not an empty string). And a '&lt;!empty&gt;' forces the new prefix to be added IF the current string has NO value (is an empty string)</param>
    ''' <param name="addIfAlreadyExists">Should the prefix be added to sender if sender already has a prefix? If prefixData starts with '&lt;empty&gt;' or '&lt;!empty&gt;' then addIfAlreadyExists will be returned. True = prefixData will always be added; False = prefixData will added only when not already part of data</param>
    ''' <returns>If param <paramref name="addIfAlreadyExists"/> is true and prefixData starts with '&lt;empty&gt;' or '&lt;!empty&gt;', then addIfAlreadyExists will always be returned. If prefixData NOT starts with '&lt;empty&gt;' or '&lt;!empty&gt;' and sender.StartsWith(prefixData) is true and param addIfAlreadyExists is false then sender will returnd, otherwise sender + prefixData</returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function HandlePrefix(ByVal sender As String, ByVal prefixData As String, Optional ByVal addIfAlreadyExists As Boolean = False) As String
        If Len(prefixData) > 0 Then
            If prefixData.StartsWith("<!empty>") Then
                prefixData = prefixData.Substring(Len("<!empty>"))
                If Len(sender) = 0 Then
                    If addIfAlreadyExists Or Not sender.StartsWith(prefixData) Then
                        Return prefixData & sender
                    Else
                        Return sender
                    End If
                Else
                    Return sender
                End If
            ElseIf prefixData.StartsWith("<empty>") Then
                prefixData = prefixData.Substring(Len("<empty>"))
                If Len(sender) > 0 Then
                    If addIfAlreadyExists Or Not sender.StartsWith(prefixData) Then
                        Return prefixData & sender
                    Else
                        Return sender
                    End If
                Else
                    Return sender
                End If
            Else
                If addIfAlreadyExists Or Not sender.StartsWith(prefixData) Then
                    Return prefixData & sender
                Else
                    Return sender
                End If
            End If
        Else
            Return sender
        End If
    End Function

#End Region


#Region " HandleAddOn() "
    ''' <summary>
    ''' Add an add-on to a string, and define whether the add-on should be added for all or only if the current item not yet contains the add-on
    ''' </summary>
    ''' <param name="sender">The string, that should gets the given add-ons</param>
    ''' <param name="addOnData">The value, that will be used as add-on. If parameter starts with '&lt;empty&gt;' then the new add-on will only be added IF the current string already has a value (not an empty string). And a '&lt;!empty&gt;' forces the new add-on to be added IF the current string has NO value (is an empty string)</param>
    ''' <param name="addIfAlreadyExists">Should the add-on be added to sender if sender already has a add-on?  If addOnData starts with '&lt;empty&gt;' or '&lt;!empty&gt;' then addIfAlreadyExists will be returned. True = addOnData will always be added; False = addOnData will be added only when not already part of data</param>
    ''' <returns>If param <paramref name="addIfAlreadyExists"/> is true and addOnData starts with '&lt;empty&gt;' or '&lt;!empty&gt;', then addIfAlreadyExists will always be returned. If addOnData NOT starts with '&lt;empty&gt;' or '&lt;!empty&gt;' and sender.StartsWith(addOnData) is true and param addIfAlreadyExists is false then sender will returnd, otherwise sender + addOnData</returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function HandleAddOn(ByVal sender As String, ByVal addOnData As String, Optional ByVal addIfAlreadyExists As Boolean = False) As String
        If Len(addOnData) > 0 Then
            If addOnData.StartsWith("<!empty>") Then
                If Len(sender) > 0 Then
                    If addIfAlreadyExists Or Not sender.EndsWith(addOnData) Then
                        Return sender & addOnData
                    Else
                        Return sender
                    End If
                Else
                    Return sender
                End If
            ElseIf addOnData.StartsWith("<empty>") Then
                If Len(sender) = 0 Then
                    If addIfAlreadyExists Or Not sender.EndsWith(addOnData) Then
                        Return sender & addOnData
                    Else
                        Return sender
                    End If
                Else
                    Return sender
                End If
            Else
                If addIfAlreadyExists Or Not sender.EndsWith(addOnData) Then
                    Return sender & addOnData
                Else
                    Return sender
                End If
            End If
        Else
            Return sender
        End If
    End Function

#End Region


#Region " ContainsXXXCharacters "

    ''' <summary>
    ''' check whether the sender contains any upperCase caracters
    ''' </summary>
    ''' <param name="sender">The string to check</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <Extension()>
    Public Function ContainsUpperCaseCharacters(ByVal sender As String) As Boolean
        Return Regex.IsMatch(sender, "[A-Z]")
    End Function


    <Extension()>
    Public Function ContainsLowerCaseCharacters(ByVal sender As String) As Boolean
        Return Regex.IsMatch(sender, "[a-z]")
    End Function
    <Extension()>
    Public Function ContainsNumericCharacters(ByVal sender As String) As Boolean
        Return Regex.IsMatch(sender, "\d")
    End Function

    <Extension()>
    Public Function ContainsLetterCharacters(ByVal sender As String) As Boolean
        Return ContainsLowerCaseCharacters(sender.ToLower)
    End Function
#End Region


#Region " MD5() "


    ''' <summary>
    ''' Get the MDS5-value of a string
    ''' </summary>
    ''' <param name="sender">The string to convert to MD5</param>
    ''' <param name="codePage">The encoding of the returnValue</param>
    ''' <param name="returnMsg">Message of function</param>
    ''' <returns>The MD5 as string</returns>
    <Extension()>
    Public Function MD5(ByVal sender As String, Optional ByVal codePage As String = "UTF8", Optional ByRef returnMsg As String = "") As String
        Dim retValue As String = ""

        Try
            Dim n As Integer = 0
            Dim myHex As String = ""
            Dim myHash As Byte() = Nothing

            myHash = sender.MD5AsByte(codePage, returnMsg)

            If Len(returnMsg) = 0 Then
                For n = 0 To myHash.Length - 1
                    myHex = Conversion.Hex(myHash(n))
                    If Len(myHex) = 1 Then
                        'auffüllen, falls Länge = 1 ist (null fehlt)
                        myHex = "0" & myHex
                    End If
                    retValue &= myHex
                Next

            Else
                retValue = ""
            End If

        Catch ex As Exception
            returnMsg = ex.Message
            retValue = ""

        End Try

        Return retValue
    End Function


    ''' <summary>
    ''' Get the MDS5-value of a string
    ''' </summary>
    ''' <param name="sender">The string to convert to MD5</param>
    ''' <param name="codePage">The encoding of the returnValue in upperCase</param>
    ''' <param name="returnMsg">Message of function</param>
    ''' <returns>The MD5 as byte()</returns>
    <Extension()>
    Public Function MD5AsByte(ByVal sender As String, Optional ByVal codePage As String = "UTF8", Optional ByRef returnMsg As String = "") As Byte()
        Dim retValue As Byte() = Nothing

        Try
            Dim myData As Byte() = sender.ToByte(codePage)

            If Len(returnMsg) = 0 Then
                ' make MD5 out of given string as byte '
                Dim md5HashProvider As New Security.Cryptography.MD5CryptoServiceProvider
                retValue = md5HashProvider.ComputeHash(myData)

                ' Clean up. '
                Try
                    md5HashProvider.Clear()
                Catch
                End Try
                md5HashProvider = Nothing

            Else
                retValue = Nothing
            End If

        Catch ex As Exception
            returnMsg = ex.Message
            retValue = Nothing

        End Try

        Return retValue
    End Function

#End Region


End Module
