' Extension methods for LINQ to XML that turn an element into indented text, optionally as
' numbered HTML lines, and read attribute or child-element text with a fallback default. Each
' lookup family has one Object-typed core that finds the text and returns the default on absence
' or any exception. The typed overloads pass their default through CObj so that core is the
' overload chosen, then rely on late-bound conversion of the returned Object to their own type.
' Two families differ only in order: one tries the child element first, the other the attribute
' first.
Imports System.Runtime.CompilerServices
Imports System.Text
Imports System.Xml

Public Module ExtendXmls

    <Extension>
    Public Function ToStringIndented(sender As XElement, Optional asHtml As Boolean = False, Optional codePage As String = "ISO-8859-1", Optional indentChars As String = vbTab, Optional newLineChars As String = vbCrLf, Optional tabChars As String = "....", Optional newLineHandling As NewLineHandling = NewLineHandling.Replace) As String

        ' The string form is built in sb; in HTML mode sbh wraps each line of it, and both
        ' builders are emptied in Finally once rslt holds its own string.
        Dim rslt As String
        Dim sb As StringBuilder = New StringBuilder()
        Dim sbh As StringBuilder = Nothing

        Try
            Dim xmlWriterSettings As XmlWriterSettings = New XmlWriterSettings With {
                .Indent = True,
                .IndentChars = indentChars,
                .NewLineChars = newLineChars,
                .Encoding = codePage.ToEncoding(),
                .NewLineHandling = newLineHandling
            }

            ' Disposing the writer at End Using flushes it into sb, so sb is read only after this
            ' block.
            Using writer As XmlWriter = XmlWriter.Create(sb, xmlWriterSettings)
                sender.Save(writer)
            End Using

            If Not asHtml Then

                rslt = sb.ToString()

            Else

                Dim lns As Integer = 0

                sbh = New StringBuilder()

                '<code class="codeBlockXml">
                sbh.Append("<code class=""codeBlockXml"">")

                '<br />
                sbh.Append("<br />")


                ' The split is always on vbCrLf whatever newLineChars was, so with a different
                ' newline setting the whole text becomes one numbered line.
                For Each ln As String In Split(sb.ToString(), vbCrLf, , CompareMethod.Text)
                    lns = lns + 1
                    sbh.Append("<samp>" & Format(lns, "00#") & " " & System.Net.WebUtility.HtmlEncode(ln).Replace(vbTab, tabChars) & "</samp><br />")
                Next

                '</code>
                sbh.Append("</code>")

                rslt = sbh.ToString()

            End If

        Catch ex As Exception
            ' Any failure, including one from codePage.ToEncoding, is passed on to the caller.
            Throw
        Finally
            ' sbh is only created in HTML mode, hence the Nothing check; clearing the builders
            ' does not alter rslt, since strings are immutable.
            If Not IsNothing(sbh) Then
                sbh.Clear()
                sbh = Nothing
            End If
            sb.Clear()
            sb = Nothing
        End Try

        Return rslt

    End Function

    ''' <summary>
    ''' Same steps as the XElement version applied to a whole document; being Private, it is
    ''' reachable only from inside this module.
    ''' </summary>
    <Extension>
    Private Function ToStringIndented(sender As XDocument, Optional asHtml As Boolean = False, Optional codePage As String = "ISO-8859-1", Optional indentChars As String = vbTab, Optional newLineChars As String = vbCrLf, Optional tabChars As String = "....", Optional newLineHandling As NewLineHandling = NewLineHandling.Replace) As String

        Dim rslt As String
        Dim sb As StringBuilder = New StringBuilder()
        Dim sbh As StringBuilder = Nothing

        Try
            Dim xmlWriterSettings As XmlWriterSettings = New XmlWriterSettings With {
                .Indent = True,
                .IndentChars = indentChars,
                .NewLineChars = newLineChars,
                .Encoding = codePage.ToEncoding(),
                .NewLineHandling = newLineHandling
            }

            Using writer As XmlWriter = XmlWriter.Create(sb, xmlWriterSettings)
                sender.Save(writer)
            End Using

            If Not asHtml Then

                rslt = sb.ToString()

            Else

                Dim lns As Integer = 0

                sbh = New StringBuilder()

                '<code class="codeBlockXml">
                sbh.Append("<code class=""codeBlockXml"">")

                '<br />
                sbh.Append("<br />")


                For Each ln As String In Split(sb.ToString(), vbCrLf, , CompareMethod.Text)
                    lns = lns + 1
                    sbh.Append("<samp>" & Format(lns, "00#") & " " & System.Net.WebUtility.HtmlEncode(ln).Replace(vbTab, tabChars) & "</samp><br />")
                Next

                '</code>
                sbh.Append("</code>")

                rslt = sbh.ToString()

            End If

        Catch ex As Exception
            Throw
        Finally
            If Not IsNothing(sbh) Then
                sbh.Clear()
                sbh = Nothing
            End If
            sb.Clear()
            sb = Nothing
        End Try

        Return rslt

    End Function

    ''' <summary>
    ''' Core attribute lookup: returns the attribute's text as a String, or defaultValue unchanged
    ''' when the attribute is missing. Any exception, including a NullReferenceException when sender
    ''' is Nothing, also yields the default.
    ''' </summary>
    <Extension>
    Public Function GetAttributeValue(sender As XElement, attributeName As String, defaultValue As Object) As Object

        Dim rslt As Object

        Try
            ' The attribute is looked up again for each check and for the read; the name is
            ' matched as given, with no namespace added.
            If Not IsNothing(sender.Attribute(attributeName)) Then
                If Not IsNothing(sender.Attribute(attributeName).Value) Then
                    rslt = sender.Attribute(attributeName).Value
                Else
                    rslt = defaultValue
                End If
            Else
                rslt = defaultValue
            End If
        Catch ex As Exception
            rslt = defaultValue
        End Try

        Return rslt

    End Function

    <Extension>
    Public Function GetAttributeValue(sender As XElement, attributeName As String, defaultValue As String) As String

        ' CObj makes the Object overload the one chosen; passing the String directly would resolve
        ' back to this same method and recurse without end. A present but empty attribute returns
        ' "", not the default.
        Return GetAttributeValue(sender, attributeName, CObj(defaultValue))

    End Function

    ''' <summary>
    ''' The Object result is converted to Short on return; text such as "abc" or an empty value
    ''' raises InvalidCastException and yields the default. Out-of-range text such as "70000" raises
    ''' OverflowException instead, which is not caught here and reaches the caller.
    ''' </summary>
    <Extension>
    Public Function GetAttributeValue(sender As XElement, attributeName As String, defaultValue As Short) As Short

        Try
            Return GetAttributeValue(sender, attributeName, CObj(defaultValue))
        Catch ex As InvalidCastException
            Return defaultValue
        End Try

    End Function

    ''' <summary>
    ''' Same conversion rule as the Short overload: "42" gives 42, "4x2" gives the default, and
    ''' overflow propagates.
    ''' </summary>
    <Extension>
    Public Function GetAttributeValue(sender As XElement, attributeName As String, defaultValue As Integer) As Integer

        Try
            Return GetAttributeValue(sender, attributeName, CObj(defaultValue))
        Catch ex As InvalidCastException
            Return defaultValue
        End Try

    End Function

    ''' <summary>
    ''' Conversion to Single follows the same rule; decimal text is read by the runtime's string
    ''' conversion, not by a fixed format.
    ''' </summary>
    <Extension>
    Public Function GetAttributeValue(sender As XElement, attributeName As String, defaultValue As Single) As Single

        Try
            Return GetAttributeValue(sender, attributeName, CObj(defaultValue))
        Catch ex As InvalidCastException
            Return defaultValue
        End Try

    End Function

    ''' <summary>
    ''' The Object result is converted to String before parsing, so a missing attribute sends the
    ''' default through a string round trip and back. Text that DateTime.Parse cannot read throws
    ''' FormatException to the caller rather than returning the default.
    ''' </summary>
    <Extension>
    Public Function GetAttributeValue(sender As XElement, attributeName As String, defaultValue As DateTime) As DateTime

        Return DateTime.Parse(GetAttributeValue(sender, attributeName, CObj(defaultValue)))

    End Function

    ''' <summary>
    ''' Late-bound conversion accepts "True"/"False" in any case and numeric text, non-zero being
    ''' True; other text such as "yes" raises InvalidCastException, which is not caught here.
    ''' </summary>
    <Extension>
    Public Function GetAttributeValue(sender As XElement, attributeName As String, defaultValue As Boolean) As Boolean

        Return GetAttributeValue(sender, attributeName, CObj(defaultValue))

    End Function

    ''' <summary>
    ''' Core child-element lookup, built like the attribute version; Element returns the first
    ''' matching child, and its Value joins the text of all its descendants, so
    ''' &lt;p&gt;a&lt;b&gt;c&lt;/b&gt;&lt;/p&gt; reads as "ac".
    ''' </summary>
    <Extension>
    Public Function GetElementValue(sender As XElement, ElementName As String, defaultValue As Object) As Object

        Dim rslt As Object

        Try
            If Not IsNothing(sender.Element(ElementName)) Then
                If Not IsNothing(sender.Element(ElementName).Value) Then
                    rslt = sender.Element(ElementName).Value
                Else
                    rslt = defaultValue
                End If
            Else
                rslt = defaultValue
            End If
        Catch ex As Exception
            rslt = defaultValue
        End Try

        Return rslt

    End Function

    <Extension>
    Public Function GetElementValue(sender As XElement, ElementName As String, defaultValue As String) As String

        ' CObj again selects the Object overload and prevents self-recursion; an empty element
        ' yields "".
        Return GetElementValue(sender, ElementName, CObj(defaultValue))

    End Function

    ''' <summary>
    ''' An empty element gives "", which fails conversion and returns the default; overflow is still
    ''' passed on.
    ''' </summary>
    <Extension>
    Public Function GetElementValue(sender As XElement, ElementName As String, defaultValue As Short) As Short

        Try
            Return GetElementValue(sender, ElementName, CObj(defaultValue))
        Catch ex As InvalidCastException
            Return defaultValue
        End Try

    End Function

    ''' <summary>
    ''' As for Short: "7" gives 7, an empty or non-numeric element gives the default.
    ''' </summary>
    <Extension>
    Public Function GetElementValue(sender As XElement, ElementName As String, defaultValue As Integer) As Integer

        Try
            Return GetElementValue(sender, ElementName, CObj(defaultValue))
        Catch ex As InvalidCastException
            Return defaultValue
        End Try

    End Function

    ''' <summary>
    ''' Non-numeric text gives the default; the conversion itself decides how decimal text is read.
    ''' </summary>
    <Extension>
    Public Function GetElementValue(sender As XElement, ElementName As String, defaultValue As Single) As Single

        Try
            Return GetElementValue(sender, ElementName, CObj(defaultValue))
        Catch ex As InvalidCastException
            Return defaultValue
        End Try

    End Function

    ''' <summary>
    ''' Parses the element text, or the default converted to text; unreadable text throws
    ''' FormatException.
    ''' </summary>
    <Extension>
    Public Function GetElementValue(sender As XElement, ElementName As String, defaultValue As DateTime) As DateTime

        Return DateTime.Parse(GetElementValue(sender, ElementName, CObj(defaultValue)))

    End Function

    ''' <summary>
    ''' Uses the general Boolean conversion, unlike the word list of the element-or-attribute
    ''' Boolean overload; unrecognised text throws.
    ''' </summary>
    <Extension>
    Public Function GetElementValue(sender As XElement, ElementName As String, defaultValue As Boolean) As Boolean

        Return GetElementValue(sender, ElementName, CObj(defaultValue))

    End Function

    ''' <summary>
    ''' Child element first, attribute second. A present element wins even when empty, so for &lt;x
    ''' a="5"&gt;&lt;a/&gt;&lt;/x&gt; the name "a" yields "" and the attribute is never read.
    ''' </summary>
    <Extension>
    Public Function GetElementOrAttributeValue(sender As XElement, ElementOrAttributeName As String, defaultValue As Object) As Object

        Dim rslt As Object

        Try
            If Not IsNothing(sender.Element(ElementOrAttributeName)) Then
                If Not IsNothing(sender.Element(ElementOrAttributeName).Value) Then
                    rslt = sender.Element(ElementOrAttributeName).Value
                Else
                    rslt = defaultValue
                End If
            Else
                If Not IsNothing(sender.Attribute(ElementOrAttributeName)) Then
                    If Not IsNothing(sender.Attribute(ElementOrAttributeName).Value) Then
                        rslt = sender.Attribute(ElementOrAttributeName).Value
                    Else
                        rslt = defaultValue
                    End If
                Else
                    rslt = defaultValue
                End If
            End If
        Catch ex As Exception
            rslt = defaultValue
        End Try

        Return rslt

    End Function

    <Extension>
    Public Function GetElementOrAttributeValue(sender As XElement, ElementOrAttributeName As String, defaultValue As String) As String

        Return GetElementOrAttributeValue(sender, ElementOrAttributeName, CObj(defaultValue))

    End Function

    ''' <summary>
    ''' Conversion failures return the default; with &lt;x a="5"&gt;&lt;a/&gt;&lt;/x&gt; this
    ''' returns the default, not 5.
    ''' </summary>
    <Extension>
    Public Function GetElementOrAttributeValue(sender As XElement, ElementOrAttributeName As String, defaultValue As Short) As Short

        Try
            Return GetElementOrAttributeValue(sender, ElementOrAttributeName, CObj(defaultValue))
        Catch ex As InvalidCastException
            Return defaultValue
        End Try

    End Function

    ''' <summary>
    ''' "12" converts to 12; text that is not a number returns the default, overflow reaches the
    ''' caller.
    ''' </summary>
    <Extension>
    Public Function GetElementOrAttributeValue(sender As XElement, ElementOrAttributeName As String, defaultValue As Integer) As Integer

        Try
            Return GetElementOrAttributeValue(sender, ElementOrAttributeName, CObj(defaultValue))
        Catch ex As InvalidCastException
            Return defaultValue
        End Try

    End Function

    ''' <summary>
    ''' Non-numeric text returns the default.
    ''' </summary>
    <Extension>
    Public Function GetElementOrAttributeValue(sender As XElement, ElementOrAttributeName As String, defaultValue As Single) As Single

        Try
            Return GetElementOrAttributeValue(sender, ElementOrAttributeName, CObj(defaultValue))
        Catch ex As InvalidCastException
            Return defaultValue
        End Try

    End Function

    ''' <summary>
    ''' A missing name parses the default's text form; unparseable text throws FormatException.
    ''' </summary>
    <Extension>
    Public Function GetElementOrAttributeValue(sender As XElement, ElementOrAttributeName As String, defaultValue As DateTime) As DateTime

        Return DateTime.Parse(GetElementOrAttributeValue(sender, ElementOrAttributeName, CObj(defaultValue)))

    End Function

    ''' <summary>
    ''' Reads a switch word instead of relying on general conversion. Case is ignored: "true", "1",
    ''' "-1", "on", "ein" mean True; "false", "0", "off", "aus" mean False; anything else, such as
    ''' "2", "yes" or " true" with a space, returns the default without throwing.
    ''' </summary>
    <Extension>
    Public Function GetElementOrAttributeValue(sender As XElement, ElementOrAttributeName As String, defaultValue As Boolean) As Boolean

        Dim rslt As Boolean
        ' When nothing is found, the boxed Boolean default comes back and converts to "True" or
        ' "False", which the word checks below map back to that same value.
        Dim val As String = GetElementOrAttributeValue(sender, ElementOrAttributeName, CObj(defaultValue))

        If Not IsNothing(val) Then

            val = val.ToLower()
            If val.Equals("true") OrElse val.Equals("1") OrElse val.Equals("-1") OrElse val.Equals("on") OrElse val.Equals("ein") Then
                rslt = True
            Else
                If val.Equals("false") OrElse val.Equals("0") OrElse val.Equals("off") OrElse val.Equals("aus") Then
                    rslt = False
                Else
                    rslt = defaultValue
                End If
            End If

        Else
            rslt = defaultValue
        End If

        Return rslt

    End Function

    ''' <summary>
    ''' Mirror of GetElementOrAttributeValue with the attribute tried first, so a present attribute,
    ''' even an empty one, hides a child element of the same name.
    ''' </summary>
    <Extension>
    Public Function GetAttributeOrElementValue(sender As XElement, AttributeOrElementName As String, defaultValue As Object) As Object

        Dim rslt As Object

        Try
            If Not IsNothing(sender.Attribute(AttributeOrElementName)) Then
                If Not IsNothing(sender.Attribute(AttributeOrElementName).Value) Then
                    rslt = sender.Attribute(AttributeOrElementName).Value
                Else
                    rslt = defaultValue
                End If
            Else
                If Not IsNothing(sender.Element(AttributeOrElementName)) Then
                    If Not IsNothing(sender.Element(AttributeOrElementName).Value) Then
                        rslt = sender.Element(AttributeOrElementName).Value
                    Else
                        rslt = defaultValue
                    End If
                Else
                    rslt = defaultValue
                End If
            End If
        Catch ex As Exception
            rslt = defaultValue
        End Try

        Return rslt

    End Function

    <Extension>
    Public Function GetAttributeOrElementValue(sender As XElement, AttributeOrElementName As String, defaultValue As String) As String

        ' CObj selects the Object overload; the result is the attribute text, else the element
        ' text, else the default.
        Return GetAttributeOrElementValue(sender, AttributeOrElementName, CObj(defaultValue))

    End Function

    ''' <summary>
    ''' Failed conversion returns the default; overflow propagates.
    ''' </summary>
    <Extension>
    Public Function GetAttributeOrElementValue(sender As XElement, AttributeOrElementName As String, defaultValue As Short) As Short

        Try
            Return GetAttributeOrElementValue(sender, AttributeOrElementName, CObj(defaultValue))
        Catch ex As InvalidCastException
            Return defaultValue
        End Try

    End Function

    ''' <summary>
    ''' "9" converts to 9; non-numeric or empty text gives the default.
    ''' </summary>
    <Extension>
    Public Function GetAttributeOrElementValue(sender As XElement, AttributeOrElementName As String, defaultValue As Integer) As Integer

        Try
            Return GetAttributeOrElementValue(sender, AttributeOrElementName, CObj(defaultValue))
        Catch ex As InvalidCastException
            Return defaultValue
        End Try

    End Function

    ''' <summary>
    ''' Non-numeric text gives the default.
    ''' </summary>
    <Extension>
    Public Function GetAttributeOrElementValue(sender As XElement, AttributeOrElementName As String, defaultValue As Single) As Single

        Try
            Return GetAttributeOrElementValue(sender, AttributeOrElementName, CObj(defaultValue))
        Catch ex As InvalidCastException
            Return defaultValue
        End Try

    End Function

    ''' <summary>
    ''' Text that DateTime.Parse rejects throws FormatException instead of returning the default.
    ''' </summary>
    <Extension>
    Public Function GetAttributeOrElementValue(sender As XElement, AttributeOrElementName As String, defaultValue As DateTime) As DateTime

        Return DateTime.Parse(GetAttributeOrElementValue(sender, AttributeOrElementName, CObj(defaultValue)))

    End Function

    ''' <summary>
    ''' General Boolean conversion: "1" and "True" give True, but words like "on" raise
    ''' InvalidCastException, which this overload does not catch.
    ''' </summary>
    <Extension>
    Public Function GetAttributeOrElementValue(sender As XElement, AttributeOrElementName As String, defaultValue As Boolean) As Boolean

        Return GetAttributeOrElementValue(sender, AttributeOrElementName, CObj(defaultValue))

    End Function

End Module
