' Parses start switches of the form /key=value into one shared name/value store. The store is
' filled lazily from the command line, or from a StartArgs.txt file in the application folder when
' the command line is empty. Every typed Argument overload reads the raw text through the string
' overload, passing the marker "<default>", then converts it and falls back to the caller's
' default when conversion is not possible. ReplaceArguments substitutes $[Arg.name] placeholders
' with stored values, and ArgumentsString lists the entries one per line.
Option Compare Text

Imports veldeDor.Library.mExtenders

Public Module AppStartArguments

    Private _IsInitialized As Boolean = False
    Public Property IsInitialized() As Boolean
        Get
            Return _IsInitialized
        End Get
        Set(ByVal value As Boolean)
            _IsInitialized = value
        End Set
    End Property

    ''' <summary>
    ''' Shared by all members; keys are lowercased both on insert and on lookup, and the field stays
    ''' Nothing until first use.
    ''' </summary>
    Private _arguments As Specialized.NameValueCollection = Nothing

    Public ReadOnly Property Argument(ByVal key As String, ByVal defaultValue As String) As String
        Get
            ' With On Error Resume Next a failing statement is skipped rather than thrown, so the
            ' getter returns whatever value holds at that point.
            On Error Resume Next
            Dim value As String = ""
            If Not IsNothing(defaultValue) Then
                value = defaultValue.Trim
            End If

            ' Fills on first use and refills while the store is empty, so a command line with no
            ' key=value pairs is parsed again on every call.
            If IsNothing(_arguments) = True Then
                _arguments = New Specialized.NameValueCollection
                FillArguments()
            Else
                If _arguments.Count = 0 Then
                    FillArguments()
                End If
            End If

            ' A missing key yields Nothing from the collection, which selects the default.
            If Not IsNothing(_arguments(key.ToLower)) Then
                value = _arguments(key.ToLower).Trim
            Else
                value = defaultValue.Trim
            End If

            Return value
        End Get
    End Property

    Public ReadOnly Property Argument(ByVal key As String, ByVal defaultValue As Short) As Short
        Get
            On Error Resume Next
            Dim value As Short
            ' The marker is not numeric, so a missing key falls through to the default;
            ' "/port=8080" gives 8080 and "/port=abc" gives the default.
            Dim strValue As String = Argument(key, "<default>")
            ' The range check runs before CShort so out-of-range text gives the default instead of
            ' an overflow; "40000" exceeds 32767 and returns defaultValue.
            If IsNumeric(strValue) = True AndAlso CSng(strValue) <= Short.MaxValue AndAlso CSng(strValue) >= Short.MinValue Then
                value = CShort(strValue)
            Else
                value = defaultValue
            End If
            Return value
        End Get
    End Property

    Public ReadOnly Property Argument(ByVal key As String, ByVal defaultValue As Integer) As Integer
        Get
            On Error Resume Next
            Dim value As Integer
            Dim strValue As String = Argument(key, "<default>")
            If IsNumeric(strValue) = True AndAlso CSng(strValue) <= Integer.MaxValue AndAlso CSng(strValue) >= Integer.MinValue Then
                value = CInt(strValue)
            Else
                value = defaultValue
            End If
            Return value
        End Get
    End Property

    Public ReadOnly Property Argument(ByVal key As String, ByVal defaultValue As Int64) As Int64
        Get
            On Error Resume Next
            Dim value As Int64
            Dim strValue As String = Argument(key, "<default>")
            If IsNumeric(strValue) = True AndAlso CSng(strValue) <= Int64.MaxValue AndAlso CSng(strValue) >= Int64.MinValue Then
                value = CLng(strValue)
            Else
                value = defaultValue
            End If
            Return value
        End Get
    End Property

    Public ReadOnly Property Argument(ByVal key As String, ByVal defaultValue As Single) As Single
        Get
            On Error Resume Next
            Dim value As Single
            Dim strValue As String = Argument(key, "<default>")
            If IsNumeric(strValue) = True AndAlso CSng(strValue) <= Single.MaxValue AndAlso CSng(strValue) >= Single.MinValue Then
                value = CSng(strValue)
            Else
                value = defaultValue
            End If
            Return value
        End Get
    End Property

    Public ReadOnly Property Argument(ByVal key As String, ByVal defaultValue As Boolean) As Boolean
        Get
            On Error Resume Next
            Dim value As Boolean
            ' The marker identifies a missing key; any other present value that is not one of the
            ' listed words, including an empty one, gives False, e.g. "/verbose=Yes" is True and
            ' "/verbose=0" is False.
            Dim strValue As String = Argument(key, "<default>").ToLower
            If strValue = "<default>" Then
                value = defaultValue
            ElseIf strValue = "true" _
                OrElse strValue = "on" _
                OrElse strValue = "yes" _
                OrElse strValue = "ja" _
                OrElse strValue = "1" _
                OrElse strValue = "-1" Then
                value = True
            Else
                value = False
            End If
            Return value
        End Get
    End Property

    Public ReadOnly Property Argument(ByVal key As String, ByVal defaultValue As Guid) As Guid
        Get
            On Error Resume Next
            Dim value As Guid
            Dim strValue As String = Argument(key, "<default>")
            ' Only text that the IsGuid extension accepts reaches the Guid constructor; anything
            ' else returns the default.
            If strValue.IsGuid Then
                value = New Guid(strValue)
            Else
                value = defaultValue
            End If
            Return value
        End Get
    End Property

    Public ReadOnly Property Argument(ByVal key As String, ByVal defaultValue As Date) As Date
        Get
            On Error Resume Next
            Dim value As Date
            Dim strValue As String = Argument(key, "<default>")
            ' IsDate guards DateTime.Parse, which reads the text using the current culture.
            If IsDate(strValue) Then
                value = DateTime.Parse(strValue)
            Else
                value = defaultValue
            End If
            Return value
        End Get
    End Property

    ''' <summary>
    ''' Adds to or overwrites entries in the existing store without clearing it, so keys from an
    ''' earlier fill stay present.
    ''' </summary>
    Public Sub FillArguments()
        If IsNothing(_arguments) = True Then
            _arguments = New Specialized.NameValueCollection
        End If

        Dim strCommand As String = Command()
        ' The file is read only when the command line is empty; its text is parsed exactly like a
        ' command line.
        If Len(strCommand) = 0 AndAlso IO.File.Exists(Paths.ApplicationPath.ConcatPath("StartArgs.txt")) Then
            strCommand = Paths.ApplicationPath.ConcatPath("StartArgs.txt").ToFileInfo.ToText(Nothing)
        End If

        ' A leading space is added so the first switch is also preceded by " /"; "/Port=8080
        ' /Mode=Test" splits into "", "Port=8080" and "Mode=Test".
        Dim strArgs As String() = Split(" " & strCommand.ToString, " /", , CompareMethod.Text)
        If strArgs.Length > 0 Then
            For i As Integer = 0 To strArgs.Length - 1
                ' Segments without "=", such as the empty first segment, are ignored.
                If InStr(1, strArgs(i), "=", CompareMethod.Text) > 0 Then

                    ' Splits on every "=", so only the text up to a second "=" becomes the value:
                    ' "a=b=c" stores "b" under "a".
                    Dim strKeyValue() As String = Split(strArgs(i), "=", , CompareMethod.Text)
                    ' A repeated key replaces the earlier value instead of being appended by Add,
                    ' so the last occurrence wins.
                    If IsNothing(_arguments(strKeyValue(0).ToLower)) Then
                        _arguments.Add(strKeyValue(0).ToLower, strKeyValue(1))
                    Else
                        _arguments(strKeyValue(0).ToLower) = strKeyValue(1)
                    End If

                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Does not trigger a fill, so it returns an empty string if no Argument call has run yet.
    ''' </summary>
    Public Function ArgumentsString() As String
        If IsNothing(_arguments) = True Then
            _arguments = New Specialized.NameValueCollection
        End If

        Dim i As Integer = 0
        Dim builder As New Text.StringBuilder
        For i = 0 To _arguments.Keys.Count - 1
            builder.Append(String.Format("{0} = {1}{2}", _arguments.Keys(i), _arguments(i).Trim, vbNewLine))
        Next
        ' After the loop i equals the entry count, so the final newline is trimmed only when at
        ' least one line was written, e.g. "port = 8080" + newline + "mode = Test".
        If i > 0 Then
            builder = builder.Remove(builder.Length - Len(vbNewLine), Len(vbNewLine))
        End If
        Return builder.ToString
    End Function

    Public Function ReplaceArguments(ByVal data As String) As String

        ' Nothing input returns an empty string; the store is filled only when it has never been
        ' created, not when it is empty.
        If Not IsNothing(data) Then
            If IsNothing(_arguments) = True Then
                FillArguments()
            End If
            For Each na As String In _arguments.Keys
                ' Keys are stored lowercase, so placeholder names are matched against lowercase
                ' names; the Contains check ignores case.
                If data.ToLower.Contains(("$[Arg." & na & "]").ToLower) Then
                    data = Replace(data, "$[Arg." & na & "]", _arguments(na))
                End If
            Next
        Else
            data = String.Empty
        End If

        Return data
    End Function

End Module
