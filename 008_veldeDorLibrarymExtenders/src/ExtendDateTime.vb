''' <summary>
''' Extension methods on Date. A Date is passed by value, so none of them change the caller's
''' variable; each returns a new Date or string.
''' </summary>
Public Module ExtendDateTime

#Region "DateTime"

    ''' <summary>
    ''' Converts a System.DateTime to PHP timeValue
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()>
    Public Function ToPhpTime(ByVal sender As Date) As Double
        ' ToUniversalTime treats Unspecified values as local time and leaves Utc values alone. The
        ' 1970 epoch has Kind Unspecified and subtraction ignores Kind, so it acts as UTC
        ' midnight. Fractional seconds remain (1970-01-01 00:00:01.5 UTC gives 1.5), and dates
        ' before 1970 give negative numbers.
        Return (sender.ToUniversalTime - New Date(1970, 1, 1)).TotalSeconds
    End Function

#Region "SQL/Limit Due to Nullable/Defautl Wrong MinValues"

    ''' <summary>
    ''' Remove this in the future. You can use now
    ''' >> System.Data.SqlTypes.SqlDateTime.MinValue.Value
    ''' instead
    ''' </summary>
    <Obsolete()>
    <System.Runtime.CompilerServices.Extension()>
    Public Function ToSqlMinValueIfNeeded(ByVal sender As Date) As Date
        ' SqlDateTime.MinValue is 1753-01-01 00:00:00. Earlier dates are raised to it, later ones
        ' pass through, and the comparison ignores Kind.
        If sender < System.Data.SqlTypes.SqlDateTime.MinValue.Value Then
            Return System.Data.SqlTypes.SqlDateTime.MinValue.Value
        Else
            Return sender
        End If
    End Function

    ''' <summary>
    ''' Remove this in the future. You can use now
    ''' >> System.Data.SqlTypes.SqlDateTime.MaxValue.Value
    ''' instead
    ''' </summary>
    <Obsolete()>
    <System.Runtime.CompilerServices.Extension()>
    Public Function ToSqlMaxValueIfNeeded(ByVal sender As Date) As Date
        ' SqlDateTime.MaxValue is 9999-12-31 23:59:59.997, so only the last three milliseconds of
        ' the DateTime range are lowered.
        If sender > System.Data.SqlTypes.SqlDateTime.MaxValue.Value Then
            Return System.Data.SqlTypes.SqlDateTime.MaxValue.Value
        Else
            Return sender
        End If
    End Function

    ''' <summary>
    ''' Remove this in the future. You can use now
    ''' >> System.Data.SqlTypes.SqlDateTime.MinValue.Value
    ''' instead
    ''' </summary>
    <Obsolete()>
    <System.Runtime.CompilerServices.Extension()>
    Public Function ToMinSqlValue(ByVal sender As Date) As Date
        ' The sender value is ignored; the same constant is returned for any input.
        Return System.Data.SqlTypes.SqlDateTime.MinValue.Value
    End Function

    ''' <summary>
    ''' Remove this in the future. You can use now
    ''' >> System.Data.SqlTypes.SqlDateTime.MaxValue.Value
    ''' instead
    ''' </summary>
    <Obsolete()>
    <System.Runtime.CompilerServices.Extension()>
    Public Function ToMaxSqlValue(ByVal sender As Date) As Date
        Return System.Data.SqlTypes.SqlDateTime.MaxValue.Value
    End Function

#End Region

#Region "DateMinimumValues"

    ''' <summary>
    ''' Converts DateTime.MinValue to DateTime.MinValue.AddYears(100),
    ''' if sender&lt;DateTime.MinValue.AddYears(100)
    ''' Attention, you can not use this method for database usage, 
    ''' thats one of the main ways why you might want to use it 
    ''' (remember: System.Data.SqlTypes.SqlDateTime.MinValue has other values)
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()>
    Public Function ToUseableMinValueIfNeeded(ByVal sender As Date) As Date
        ' The bound is 0101-01-01 00:00:00, which is still earlier than SqlDateTime.MinValue
        ' (1753-01-01). A sender exactly at the bound is returned unchanged.
        If sender < DateTime.MinValue.AddYears(100) Then
            Return DateTime.MinValue.AddYears(100)
        Else
            Return sender
        End If
    End Function

    ''' <summary>
    ''' Converts DateTime.MaxValue to DateTime.MaxValue.AddYears(-100),
    ''' if sender&gt;DateTime.MaxValue.AddYears(-100).
    ''' Attention, you can not use this method for database usage, 
    ''' thats one of the main ways why you might want to use it 
    ''' (remember: System.Data.SqlTypes.SqlDateTime.MaxValue has other values)
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()>
    Public Function ToUseableMaxValueIfNeeded(ByVal sender As Date) As Date
        ' The bound is 9899-12-31 23:59:59.9999999, since AddYears keeps the time of day. A sender
        ' exactly at the bound is returned unchanged.
        If sender > DateTime.MaxValue.AddYears(-100) Then
            Return DateTime.MaxValue.AddYears(-100)
        Else
            Return sender
        End If
    End Function

    ''' <summary>
    ''' Returns DateTime.MinValue.AddYears(100), you can use this 
    ''' method also for database usage, because the minimum Date you see
    ''' is DateTime.MinValue.AddYears(100).
    ''' Beside that, if you have to use/convert from/to System.Data.SqlTypes.SqlDateTime 
    ''' and compare it with DateTime, if you use this method and the System.Data.SqlTypes.SqlDateTime
    ''' is equal to DateTime.MinValue.AddYears(100) both DateTimes are equal
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()>
    Public Function ToMinUseableValue(ByVal sender As Date) As Date
        ' The sender is ignored; the result is always 0101-01-01 00:00:00.
        Return DateTime.MinValue.AddYears(100)
    End Function

    ''' <summary>
    ''' Returns DateTime.MaxValue.AddYears(-100), you can use this 
    ''' method also for database usage, because the maximum Date you see
    ''' is DateTime.MaxValue.AddYears(-100).
    ''' Beside that, if you have to use/convert from/to System.Data.SqlTypes.SqlDateTime 
    ''' and compare it with DateTime, if you use this method and the System.Data.SqlTypes.SqlDateTime
    ''' is equal to DateTime.MaxValue.AddYears(-100) both DateTimes are equal
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()>
    Public Function ToMaxUseableValue(ByVal sender As Date) As Date
        ' The sender is ignored; the result is always 9899-12-31 23:59:59.9999999.
        Return DateTime.MaxValue.AddYears(-100)
    End Function

#End Region

#Region "System And CultureInfo Format"

    ''' <summary>
    ''' Means by Default, for a german so called 'German (Germany)' culture
    ''' 
    ''' ShortDate: dd.MM.YYYY
    ''' ShortTime: HH:mm
    ''' LongTime: HH:mm:ss
    ''' A SQL DateTime should be seen as: YYYY-MM-dd HH:mm
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()>
    Public Function FormatValue(ByVal sender As Date, ByVal formatStyle As String) As String
        ' Format applies the current culture, so day and month names and the separators written as
        ' / and : follow it. Errors from the pattern are not caught here, unlike in the Format
        ' methods below.
        Return Format(sender, formatStyle)
    End Function

#End Region

#Region "Format-DateTime"

    <System.Runtime.CompilerServices.Extension()>
    Public Function FormatDate(ByVal sender As Date, Optional ByVal formatStyle As String = "dd.MM.yyyy") As String
        ' On any formatting error the result falls back to the culture's short date pattern, and
        ' the caller cannot tell the fallback from a successful format.
        Try
            Return Format(sender, formatStyle)
        Catch ex As Exception
            Return sender.ToShortDateString
        End Try
    End Function

    <System.Runtime.CompilerServices.Extension()>
    Public Function FormatDateForFile(ByVal sender As Date, Optional ByVal formatStyle As String = "yyyy-MM-dd") As String
        ' The default yyyy-MM-dd avoids / and :, which Windows does not allow in file names, and
        ' sorts chronologically as text. The fallback follows the culture's short date pattern
        ' instead.
        Try
            Return Format(sender, formatStyle)
        Catch ex As Exception
            Return sender.ToShortDateString
        End Try
    End Function

    <System.Runtime.CompilerServices.Extension()>
    Public Function FormatTime(ByVal sender As Date, Optional ByVal formatStyle As String = "HH:mm:ss") As String
        Try
            Return Format(sender, formatStyle)
        Catch ex As Exception
            ' The fallback is the full general date and time string, not just the time.
            Return sender.ToString
        End Try
    End Function

    <System.Runtime.CompilerServices.Extension()>
    Public Function FormatTimeForFile(ByVal sender As Date, Optional ByVal formatStyle As String = "HH-mm-ss") As String
        ' Hyphens replace the colons, which Windows does not allow in file names: 10:23:54 becomes
        ' 10-23-54.
        Try
            Return Format(sender, formatStyle)
        Catch ex As Exception
            Return sender.ToString
        End Try
    End Function

    <System.Runtime.CompilerServices.Extension()>
    Public Function FormatDateTime(ByVal sender As Date, Optional ByVal formatStyle As String = "dd.MM.yyyy HH:mm:ss") As String
        Try
            Return Format(sender, formatStyle)
        Catch ex As Exception
            Return sender.ToString
        End Try
    End Function

    ''' <summary>
    ''' The default gives 2018-07-11 10-23-54. With the most significant field first and every field
    ''' zero-padded, such names sort chronologically.
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()>
    Public Function FormatDateTimeForFile(ByVal sender As Date, Optional ByVal formatStyle As String = "yyyy-MM-dd HH-mm-ss") As String
        Try
            Return Format(sender, formatStyle)
        Catch ex As Exception
            Return sender.ToString
        End Try
    End Function

#Region "Format-DateTime-Complex"

    ''' <summary>
    ''' Format a time/datetime/date
    ''' variable you can use in formatting and text:
    ''' $[Date.FormatStyle] for convert sender to the formatted Date value and using it in text
    ''' $[Time.FormatStyle] for convert sender to the formatted Time value and using it in text
    ''' 
    ''' Examples:
    ''' "am $[Date.FormatStyle], um $[Time.FormatStyle] Uhr"
    ''' would become (dd.MM.yyyy, HH:mm:ss)
    ''' "am 12.04.2018, um 15:22:05 Uhr"
    ''' 
    ''' "am $[Date.FormatStyle], um $[Time.FormatStyle] Uhr"
    ''' and (dddd, dd. MMMM yyyy, HH:mm:ss)
    ''' would become
    ''' "am Thursday, 12. April 2018, um 15:22:05 Uhr"
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()>
    Public Function FormatDateUmTime(ByVal sender As Date,
                           Optional ByVal text As String = "am $[Date.FormatStyle], um $[Time.FormatStyle] Uhr",
                           Optional ByVal formatStyleDate As String = "dd.MM.yyyy",
                           Optional ByVal formatStyleTime As String = "HH:mm:ss") As String
        Try
            ' Both parts are formatted up front, even if the text uses neither placeholder.
            Dim _FormatedDate = Format(sender, formatStyleDate)
            Dim _FormatedTime = Format(sender, formatStyleTime)
            Dim _returnValue As String = text

            ' Replace with CompareMethod.Text matches case-insensitively, so $[date.formatstyle]
            ' is replaced too. A count of -1 replaces every occurrence. Start 1 keeps the whole
            ' string, because Replace drops everything before its start position.
            If _returnValue.ToLower.Contains("$[Date.FormatStyle]".ToLower) Then
                _returnValue = Replace(_returnValue, "$[Date.FormatStyle]", _FormatedDate, 1, -1, CompareMethod.Text)
            End If
            If _returnValue.ToLower.Contains("$[Time.FormatStyle]".ToLower) Then
                _returnValue = Replace(_returnValue, "$[Time.FormatStyle]", _FormatedTime, 1, -1, CompareMethod.Text)
            End If
            Return _returnValue
        Catch ex As Exception
            ' A Nothing text fails on ToLower and lands here, as does any other error. The whole
            ' sentence is then replaced by just the short date.
            Return sender.ToShortDateString
        End Try
    End Function

#End Region

#End Region

#Region "DateTime Segments"

    ''' <summary>
    ''' Sender: 11.07.2018 10:23:54:054 >>> 01.01.1980 10:23:54:054
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()>
    Public Function EgalizeDateTimeTo01_01_1980(ByVal sender As Date, Optional ByVal alternateTimeIf00_00_00_000 As TimeSpan = Nothing) As Date
        ' On Error Resume Next means a failing Date constructor does not throw. Execution falls
        ' through to End Function, and the default Date, 0001-01-01 00:00:00, is returned instead.
        ' The same holds for every Egalize method below.
        On Error Resume Next
        If IsNothing(sender) Then Return sender
        'Right TimeFormat?
        If Not IsNothing(alternateTimeIf00_00_00_000) AndAlso
                sender.Hour = 0 AndAlso
                sender.Minute = 0 AndAlso
                sender.Second = 0 AndAlso
                sender.Millisecond = 0 Then
            ' Nothing for a TimeSpan is TimeSpan.Zero, so with no alternate given a midnight
            ' sender still yields 1980-01-01 00:00:00. Only the Hours to Milliseconds components
            ' are used and Days are dropped, so 1.02:30:00 gives 02:30:00. A negative TimeSpan
            ' makes the constructor fail and the default Date is returned.
            Return New Date(1980,
                            1,
                            1,
                            alternateTimeIf00_00_00_000.Hours,
                            alternateTimeIf00_00_00_000.Minutes,
                            alternateTimeIf00_00_00_000.Seconds,
                            alternateTimeIf00_00_00_000.Milliseconds,
                            DateTimeKind.Local)
        Else
            Return New Date(1980,
                            1,
                            1,
                            sender.Hour,
                            sender.Minute,
                            sender.Second,
                            sender.Millisecond,
                            DateTimeKind.Local)
        End If
    End Function

    ''' <summary>
    ''' Sender: 11.07.2018 10:23:54:054 >>> 11.07.2018 10:00:00:000
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()>
    Public Function EgalizeDateTimeTo00Minutes00SecondsAnd000Milliseconds(ByVal sender As Date) As Date
        On Error Resume Next
        ' The result is always labelled DateTimeKind.Local. A Utc or Unspecified sender keeps its
        ' wall-clock numbers and is not converted, so a later ToUniversalTime on the result treats
        ' them as local time.
        Return New Date(sender.Year,
                        sender.Month,
                        sender.Day,
                        sender.Hour,
                        0,
                        0,
                        0,
                        DateTimeKind.Local)
    End Function

    ''' <summary>
    ''' Sender: 11.07.2018 10:23:54:054 >>> 11.07.2018 10:23:00:000
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()>
    Public Function EgalizeDateTimeTo00SecondsAnd000Milliseconds(ByVal sender As Date) As Date
        On Error Resume Next
        Return New Date(sender.Year,
                        sender.Month,
                        sender.Day,
                        sender.Hour,
                        sender.Minute,
                        0,
                        0,
                        DateTimeKind.Local)
    End Function

    ''' <summary>
    ''' Sender: 11.07.2018 10:23:54:054 >>> 11.07.2018 10:23:54:000
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()>
    Public Function EgalizeDateTimeTo000Milliseconds(ByVal sender As Date) As Date
        On Error Resume Next
        Return New Date(sender.Year,
                        sender.Month,
                        sender.Day,
                        sender.Hour,
                        sender.Minute,
                        sender.Second,
                        0,
                        DateTimeKind.Local)
    End Function

    <System.Runtime.CompilerServices.Extension()>
    Public Function EgalizeDateTimeTo00_00_00_000(ByVal sender As Date) As Date
        On Error Resume Next
        ' A sender already at midnight comes back unchanged and keeps its own Kind; any other
        ' value is rebuilt with Kind Local. Ticks below one millisecond count as midnight here, so
        ' 00:00:00.0004 is returned as it is.
        If sender.Hour > 0 OrElse
                sender.Minute > 0 OrElse
                sender.Second > 0 OrElse
                sender.Millisecond > 0 Then
            Return New Date(sender.Year,
                            sender.Month,
                            sender.Day,
                            0,
                            0,
                            0,
                            0,
                            DateTimeKind.Local)
        Else
            Return sender
        End If
    End Function

    <System.Runtime.CompilerServices.Extension()>
    Public Function EgalizeDateTimeTo23_59_59_999(ByVal sender As Date) As Date
        On Error Resume Next
        ' Only a time of exactly 23:59:59.999 is returned unchanged, including any ticks below the
        ' millisecond. Later times of the same day, up to 23:59:59.9999999, compare greater than
        ' the result. SqlDateTime has 1/300 s precision and rounds 23:59:59.999 up to 00:00:00.000
        ' of the next day.
        If sender.Hour < 23 OrElse
                sender.Minute < 59 OrElse
                sender.Second < 59 OrElse
                sender.Millisecond < 999 Then
            Return New Date(sender.Year,
                            sender.Month,
                            sender.Day,
                            23,
                            59,
                            59,
                            999,
                            DateTimeKind.Local)
        Else
            Return sender
        End If
    End Function

    ''' <summary>
    ''' Sender: 22.07.2018 10:23:54:054 >>> 01.07.2018 10:23:54:054
    ''' or 01.07.2018 00:00:00:000 if egalizeDateTimeTo00_00_000=True
    ''' or 01.07.2018 23:59:59:999 if egalizeDateTimeTo23_59_999=True
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()>
    Public Function EgalizeDateTo_FirstDayOfMonth(ByVal sender As Date,
                                                  Optional ByVal egalizeDateTimeTo00_00_000 As Boolean = True,
                                                  Optional ByVal egalizeDateTimeTo23_59_999 As Boolean = False) As Date
        On Error Resume Next
        ' The flags are checked in order, so when both are True the time becomes 00:00:00.000. The
        ' second flag only applies when the first is False, and with both False the sender's time
        ' of day is kept.
        If egalizeDateTimeTo00_00_000 Then
            Return New Date(sender.Year,
                            sender.Month,
                            1,
                            0,
                            0,
                            0,
                            0,
                            DateTimeKind.Local)
        ElseIf egalizeDateTimeTo23_59_999 Then
            Return New Date(sender.Year,
                            sender.Month,
                            1,
                            23,
                            59,
                            59,
                            999,
                            DateTimeKind.Local)
        Else
            Return New Date(sender.Year,
                            sender.Month,
                            1,
                            sender.Hour,
                            sender.Minute,
                            sender.Second,
                            sender.Millisecond,
                            DateTimeKind.Local)
        End If
    End Function

    ''' <summary>
    ''' Sender: 10.07.2018 10:23:54:054 >>> 31.07.2018 10:23:54:054
    ''' or 31.07.2018 00:00:00:000 if egalizeDateTimeTo00_00_000=True
    ''' or 31.07.2018 23:59:59:999 if egalizeDateTimeTo23_59_999=True
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()>
    Public Function EgalizeDateTo_LastDayOfMonth(ByVal sender As Date,
                                                 Optional ByVal egalizeDateTimeTo00_00_000 As Boolean = True,
                                                 Optional ByVal egalizeDateTimeTo23_59_999 As Boolean = False) As Date
        On Error Resume Next
        If egalizeDateTimeTo00_00_000 Then
            ' DaysInMonth accounts for leap years: February 2020 gives the 29th, February 2019 the
            ' 28th.
            Return New Date(sender.Year,
                            sender.Month,
                            DateTime.DaysInMonth(sender.Year, sender.Month),
                            0,
                            0,
                            0,
                            0,
                            DateTimeKind.Local)
        ElseIf egalizeDateTimeTo23_59_999 Then
            Return New Date(sender.Year,
                            sender.Month,
                            DateTime.DaysInMonth(sender.Year, sender.Month),
                            23,
                            59,
                            59,
                            999,
                            DateTimeKind.Local)
        Else
            Return New Date(sender.Year,
                            sender.Month,
                            DateTime.DaysInMonth(sender.Year, sender.Month),
                            sender.Hour,
                            sender.Minute,
                            sender.Second,
                            sender.Millisecond,
                            DateTimeKind.Local)
        End If
    End Function

    ''' <summary>
    ''' Sender: 11.07.2018 10:23:54:054 >>> 01.01.2018 10:23:54:054
    ''' or 01.01.2018 00:00:00:000 if egalizeDateTimeTo00_00_000=True
    ''' or 01.01.2018 23:59:59:999 if egalizeDateTimeTo23_59_999=True
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()>
    Public Function EgalizeDateTo_FirstDayOfYear(ByVal sender As Date,
                                                 Optional ByVal egalizeDateTimeTo00_00_000 As Boolean = True,
                                                 Optional ByVal egalizeDateTimeTo23_59_999 As Boolean = False) As Date
        On Error Resume Next
        If egalizeDateTimeTo00_00_000 Then
            Return New Date(sender.Year,
                            1,
                            1,
                            0,
                            0,
                            0,
                            0,
                            DateTimeKind.Local)
        ElseIf egalizeDateTimeTo23_59_999 Then
            Return New Date(sender.Year,
                            1,
                            1,
                            23,
                            59,
                            59,
                            999,
                            DateTimeKind.Local)
        Else
            Return New Date(sender.Year,
                            1,
                            1,
                            sender.Hour,
                            sender.Minute,
                            sender.Second,
                            sender.Millisecond,
                            DateTimeKind.Local)
        End If
    End Function

    ''' <summary>
    ''' Sender: 10.07.2018 10:23:54:054 >>> 31.12.2018 10:23:54:054
    ''' or 31.12.2018 00:00:00:000 if egalizeDateTimeTo00_00_000=True
    ''' or 31.12.2018 23:59:59:999 if egalizeDateTimeTo23_59_999=True
    ''' </summary>
    <System.Runtime.CompilerServices.Extension()>
    Public Function EgalizeDateTo_LastDayOfYear(ByVal sender As Date,
                                                Optional ByVal egalizeDateTimeTo00_00_000 As Boolean = True,
                                                Optional ByVal egalizeDateTimeTo23_59_999 As Boolean = False) As Date
        On Error Resume Next
        If egalizeDateTimeTo00_00_000 Then
            Return New Date(sender.Year,
                            12,
                            31,
                            0,
                            0,
                            0,
                            0,
                            DateTimeKind.Local)
        ElseIf egalizeDateTimeTo23_59_999 Then
            Return New Date(sender.Year,
                            12,
                            31,
                            23,
                            59,
                            59,
                            999,
                            DateTimeKind.Local)
        Else
            Return New Date(sender.Year,
                            12,
                            31,
                            sender.Hour,
                            sender.Minute,
                            sender.Second,
                            sender.Millisecond,
                            DateTimeKind.Local)
        End If
    End Function

#End Region

#End Region

End Module
