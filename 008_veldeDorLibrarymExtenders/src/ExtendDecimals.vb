' Extension methods that turn Decimal values into display strings and rounded amounts: byte counts
' with binary or decimal units, second counts since 1970 into DateTime, money rounded to 0.05 for
' the code "chf", millisecond durations and a dot-separated numeric string. ToMoney and RoundMoney
' build on RoundTo5, and both FormatMoney overloads end in ToMoney. SizeSuffix asks
' ExtendEnumerables.Count2 for the length of its read-only suffix table, the module's only shared
' data.
Option Explicit On
Option Infer On

Imports System.Runtime.CompilerServices

Public Module ExtendDecimals

#Region "Extends: Sizes"

    ''' <summary>
    ''' The index equals the power of 1024, so SizeSuffixes(mag) names the unit the value was
    ''' divided into.
    ''' </summary>
    Private ReadOnly SizeSuffixes As String() = {"bytes", "KB", "MB", "GB", "TB", "PB", "EB", "ZB", "YB"}

    <Extension()>
    Public Function SizeSuffix(ByVal value As Decimal, Optional ByVal move As Integer = 0) As String
        If value < 0 Then
            ' The sign is stripped and re-added, and move is passed as 0, so negative values
            ' always get the unit chosen from their magnitude alone.
            Return "-" + SizeSuffix(-value, 0)
        End If

        If value = 0 Then
            ' Zero is answered directly because Math.Log of 0 is negative infinity, which CInt
            ' cannot convert.
            Return "0.0 bytes"
        End If

        ' CInt rounds the base-1024 logarithm to the nearest whole number, so values from 32
        ' (1024^0.5) up already switch to KB: 800 gives log 0.96, mag 1 and "0.8 KB".
        Dim mag = CInt(Math.Log(CDbl(value), 1024))
        If move > 0 Then
            ' A positive move is applied only when mag + move is below the suffix
            ' count. Otherwise it is ignored.
            If ExtendEnumerables.Count2(Of String)(SizeSuffixes) > (mag + move) Then
                mag = mag + move
            End If
        ElseIf move < 0 Then
            ' A negative move is applied only if mag stays at zero or above; mag 1 with move -2
            ' stays at 1.
            If 0 <= (mag + move) Then
                mag = mag + move
            End If
        End If

        ' Two shifts of 5 bits per step multiply to 1024^mag. For example, mag 2 divides by
        ' 1,048,576.
        Dim adjustedSize As Decimal = value / (CDec(1L << (mag * 5)) * CDec(1L << (mag * 5)))

        ' n1 rounds to one decimal and groups thousands by the current culture; 1,536 with move -1
        ' prints "1,536.0 bytes" under en-US.
        Return String.Format("{0:n1} {1}", adjustedSize, SizeSuffixes(mag))
    End Function

#End Region

#Region "Extends: DateTime"

    <Extension()>
    Public Function ToDateTimeFromPhp(ByVal sender As Decimal) As DateTime
        Return New DateTime(1970, 1, 1).AddSeconds(CDbl(sender))
    End Function

#End Region

#Region "Extends: Math"

    <Extension()>
    Public Function RoundTo5(ByVal sender As Decimal) As Decimal
        Try
            ' Scaling by 5 turns rounding to 0.01 into rounding to 0.05, with ties to even: 12.37
            ' becomes 12.35, and 12.375 (2.475) becomes 12.40. Any exception returns the input
            ' unchanged.
            Return Math.Round(sender / 5, 2) * 5
        Catch ex As Exception

        End Try
        Return sender
    End Function

    <Extension()>
    Public Function RoundMoney(ByVal sender As Decimal, ByVal currencyCode As String) As Decimal
        Try
            ' Only "chf" in any case gets 0.05 steps; other codes round to cents. A Nothing code
            ' throws inside the Try and the unrounded value comes back.
            If currencyCode.Equals("chf", StringComparison.OrdinalIgnoreCase) Then
                Return sender.RoundTo5
            End If
            Return Math.Round(sender, 2)
        Catch ex As Exception

        End Try
        Return sender
    End Function

#End Region

#Region "Extends: Money"

    <Extension()>
    Public Function ToMoney(ByVal sender As Decimal, Optional ByVal numDigitsAfterDecimal As Integer = 2, Optional ByVal roundTo5 As Boolean = True) As String
        Dim outNumber As Decimal = sender
        If roundTo5 Then
            outNumber = sender.RoundTo5
        End If

        ' Arguments: leading zero shown, negatives with a minus sign rather than parentheses,
        ' digits grouped, all by the current culture.
        Return FormatNumber(outNumber, numDigitsAfterDecimal, TriState.True, TriState.False, TriState.True)
    End Function

    <Extension()>
    Public Function FormatMoney(ByVal sender As Decimal, Optional ByVal numDigitsAfterDecimal As Integer = 2, Optional ByVal roundTo5 As Boolean = True) As String
        Return ToMoney(sender, numDigitsAfterDecimal, roundTo5)
    End Function

    <Extension()>
    Public Function FormatMoney(ByVal sender As Decimal, ByVal currencyCode As String) As String
        If currencyCode.Equals("chf", StringComparison.OrdinalIgnoreCase) Then
            ' CHF keeps the 0.05 rounding, other codes get plain two-digit formatting; with no Try
            ' here, currencyCode must not be Nothing.
            Return sender.ToMoney(2)
        End If

        Return sender.ToMoney(2, False)
    End Function

#End Region

#Region "Extends: Format"

    <Extension()>
    Public Function FormatValue(ByVal sender As Decimal, ByVal formatStyle As String) As String
        Return Format(sender, formatStyle)
    End Function

    <Extension()>
    Public Function FormatFileSize(ByVal sender As Decimal) As String
        ' Units step by 1000, not 1024 as in SizeSuffix, with three decimals: 1,500,000 gives
        ' "1.500 MB" under en-US. Negative values land in the first branch and, with the
        ' parentheses flag, print as "(5) Bytes".
        If sender < CDec(1000) Then
            Return FormatNumber(sender, 0, TriState.True, TriState.True, TriState.True) + " Bytes"
        ElseIf sender < CDec(1000000) Then
            Return FormatNumber(sender / CDec(1000), 3, TriState.True, TriState.True, TriState.True) + " KB"
        ElseIf sender < CDec(1000000000) Then
            Return FormatNumber(sender / CDec(1000000), 3, TriState.True, TriState.True, TriState.True) + " MB"
        End If
        Return FormatNumber(sender / CDec(1000000000), 3, TriState.True, TriState.True, TriState.True) + " GB"
    End Function

    <Extension()>
    Public Function FormatTimeValue(ByVal milliseconds As Decimal) As String
        On Error Resume Next

        Dim outString As String
        Dim ts As TimeSpan = TimeSpan.FromMilliseconds(milliseconds)

        ' The largest non-zero unit picks the layout and every pattern ends with a colon: 65,250
        ' gives "01m:05s,250ms:", and the seconds branch pads milliseconds to three digits, so
        ' 5,007 gives "05s,007ms:".
        If ts.Days > 0 Then
            outString = String.Format("{0:D2}t {1:D2}h:{2:D2}m:{3:D2}s,{4:D2}ms:", ts.Days, ts.Hours, ts.Minutes, ts.Seconds, ts.Milliseconds)
        ElseIf ts.Hours > 0 Then
            outString = String.Format("{0:D2}h:{1:D2}m:{2:D2}s,{3:D2}ms:", ts.Hours, ts.Minutes, ts.Seconds, ts.Milliseconds)
        ElseIf ts.Minutes > 0 Then
            outString = String.Format("{0:D2}m:{1:D2}s,{2:D2}ms:", ts.Minutes, ts.Seconds, ts.Milliseconds)
        ElseIf ts.Seconds > 0 Then
            outString = String.Format("{0:D2}s,{1:D3}ms:", ts.Seconds, ts.Milliseconds)
        Else
            outString = String.Format("{0:D2}ms:", ts.Milliseconds)
        End If

        Return outString
    End Function

    <Extension()>
    Public Function ToBoolean(ByVal sender As Decimal) As Boolean
        ' 1 and -1 (Visual Basic's numeric True) map to True; every other value, including 2, maps
        ' to False.
        If sender = -1 OrElse sender = 1 Then
            Return True
        End If

        Return False
    End Function

    <Extension()>
    Public Function ToSqlNumeric(ByVal sender As Decimal) As String
        ' Decimal.ToString emits no group separators, so the only comma possible is the culture's
        ' decimal separator; "12,5" becomes "12.5".
        Return sender.ToString.Replace(",", ".")
    End Function

#End Region

End Module
