Imports System.Text
Imports System.Xml

Public Module ExtendExceptions

#Region "Black Box "

#Region "Exception To Xml"

    ''' <summary>
    ''' With includeInnerExceptions False, builds one Exception element for sender alone. It holds
    ''' TargetSite's module and method names as attributes, message, source and stack trace as
    ''' CDATA, and an empty InnerException element. With True, it nests one such element per
    ''' exception in the chain and wraps the outermost in an extra Exception root.
    ''' </summary>
    <Runtime.CompilerServices.Extension()>
    Public Function ToMessageXml(sender As Exception, Optional ByVal includeInnerExceptions As Boolean = True) As XElement

        Dim xFile As XElement = Nothing

        If includeInnerExceptions = False Then
            Dim Modulename As String = String.Empty
            Dim name As String = String.Empty

            Dim ex As Exception = sender
            ' TargetSite is Nothing for an exception that was never thrown, so both lookups are
            ' guarded and leave the names empty.
            Try
                Modulename = ex.TargetSite.Module.Name
            Catch
            End Try
            Try
                name = ex.TargetSite.Name
            Catch
            End Try

            xFile = New XElement("Exception",
                                 New XAttribute("Type", ex.GetType().Name),
                                 New XAttribute("Modulename", Modulename),
                                 New XAttribute("Name", name),
                                 New XElement("Message", New XCData(ex.Message)),
                                 New XElement("Source", New XCData(If(ex.Source, String.Empty))),
                                 New XElement("StackTrace", New XCData(If(ex.StackTrace, String.Empty))),
                                 New XElement("InnerException", Nothing)
                                 )
            ex = Nothing
        Else
            Dim ExceptionsList = New List(Of Exception)


            Dim xexInner As XElement = Nothing
            Dim xex As XElement = Nothing
            Dim tmpEx As Exception = sender
            While Not IsNothing(tmpEx)
                ExceptionsList.Add(tmpEx)
                tmpEx = tmpEx.InnerException
            End While

            ' Reversing puts the innermost exception first, so each element can be nested inside
            ' the next outer one. For A wrapping B wrapping C, the loop builds C, places it in B's
            ' InnerException, then places B in A's, and xex ends as A.
            ExceptionsList.Reverse()

            For Each ex As Exception In ExceptionsList
                xexInner = ex.ToMessageXml(False)
                If IsNothing(xex) = False AndAlso IsNothing(xexInner) = False Then
                    xexInner.Element("InnerException").Add(xex)
                End If
                xex = xexInner
            Next

            xFile = New XElement("Exception",
                                 xex
                                 )
        End If

        Return xFile
    End Function

    ''' <summary>
    ''' Turns the XML from ToMessageXml into indented text through ExtendXmls.ToStringIndented, with
    ''' tab indentation, ISO-8859-1 and newline replacement.
    ''' </summary>
    <Runtime.CompilerServices.Extension()>
    Public Function ToMessageXmlString(sender As Exception, Optional ByVal includeInnerExceptions As Boolean = True) As String
        Return ExtendXmls.ToStringIndented(sender.ToMessageXml(includeInnerExceptions), False, "ISO-8859-1", vbTab, vbNewLine, "....", NewLineHandling.Replace)
    End Function

#End Region


#Region "Exception To List"

    ''' <summary>
    ''' Returns sender followed by its inner exceptions, outermost first. With
    ''' includeInnerExceptions False only sender is listed, and a Nothing sender gives an empty
    ''' list.
    ''' </summary>
    <Runtime.CompilerServices.Extension()>
    Public Function ToExceptionsList(sender As Exception, Optional ByVal includeInnerExceptions As Boolean = True) As List(Of Exception)
        Dim ExceptionsList As New List(Of Exception)

        Dim tmpEx As Exception = sender
        While Not IsNothing(tmpEx)
            ExceptionsList.Add(tmpEx)
            If includeInnerExceptions = False Then Exit While
            tmpEx = tmpEx.InnerException
        End While

        Return ExceptionsList

    End Function

    <Runtime.CompilerServices.Extension()>
    Public Function ToMessagesList(sender As Exception, Optional ByVal includeInnerExceptions As Boolean = True) As List(Of String)
        Dim ExceptionsList = sender.ToExceptionsList(includeInnerExceptions)
        Return (From ex As Exception In ExceptionsList Select ex.Message).ToList

    End Function
#End Region

#Region "Exception To String"

    ''' <summary>
    ''' Appends each message followed by splitValue, so the result ends with the separator: messages
    ''' "a" and "b" give "a", newline, "b", newline.
    ''' </summary>
    <Runtime.CompilerServices.Extension()>
    Public Function ToMessagesString(sender As Exception, Optional ByVal includeInnerExceptions As Boolean = True, Optional ByVal splitValue As String = vbNewLine) As String
        Dim sb As New StringBuilder
        For Each ex As String In sender.ToMessagesList(includeInnerExceptions)
            sb.Append(ex & splitValue)
        Next
        Try
            Return sb.ToString()
        Catch ex As Exception
            Return String.Empty
        Finally
            sb.Clear()
            sb = Nothing
        End Try
    End Function

#End Region

#End Region
End Module
