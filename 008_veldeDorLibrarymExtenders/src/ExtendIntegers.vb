' Integer overloads of the Decimal extensions: each widens its argument with CDec, calls the
' same-named method in ExtendDecimals and, for rounding, narrows back with CInt, so culture, null
' and range rules are those of the Decimal versions.
Option Explicit On
Option Infer On

Imports System.Runtime.CompilerServices

Public Module ExtendIntegers

#Region "Extends: DateTime"

    <Extension()>
    Public Function ToDateTimeFromPhp(ByVal sender As Integer) As DateTime
        ' The integer counts whole seconds; 86,400 gives one day after the start of 1970.
        Return ExtendDecimals.ToDateTimeFromPhp(CDec(sender))
    End Function

#End Region

#Region "Extends: Math"

    <Extension()>
    Public Function RoundTo5(ByVal sender As Integer) As Integer
        ' For any integer, n/5 has at most one decimal place, so rounding to two places changes
        ' nothing and the result equals the input: 7 gives 1.4, then 7.
        Return CInt(ExtendDecimals.RoundTo5(CDec(sender)))
    End Function

    <Extension()>
    Public Function RoundMoney(ByVal sender As Integer, ByVal currencyCode As String) As Integer
        ' By the same arithmetic the result equals the input for "chf" and for every other code.
        Return CInt(ExtendDecimals.RoundMoney(CDec(sender), currencyCode))
    End Function

#End Region

#Region "Extends: Money"

    <Extension()>
    Public Function ToMoney(ByVal sender As Integer, Optional ByVal numDigitsAfterInteger As Integer = 2, Optional ByVal roundTo5 As Boolean = True) As String
        ' Integers pass RoundTo5 unchanged, so roundTo5 has no visible effect here; 1234 prints as
        ' "1,234.00" under en-US.
        Return ExtendDecimals.ToMoney(CDec(sender), numDigitsAfterInteger, roundTo5)
    End Function

    <Extension()>
    Public Function FormatMoney(ByVal sender As Integer, Optional ByVal numDigitsAfterInteger As Integer = 2, Optional ByVal roundTo5 As Boolean = True) As String
        Return ExtendDecimals.FormatMoney(CDec(sender), numDigitsAfterInteger, roundTo5)
    End Function

    <Extension()>
    Public Function FormatMoney(ByVal sender As Integer, ByVal currencyCode As String) As String
        Return ExtendDecimals.FormatMoney(CDec(sender), currencyCode)
    End Function

#End Region

#Region "Extends: Format"

    <Extension()>
    Public Function FormatValue(ByVal sender As Integer, ByVal formatStyle As String) As String
        Return ExtendDecimals.FormatValue(CDec(sender), formatStyle)
    End Function

    <Extension()>
    Public Function FormatFileSize(ByVal sender As Integer) As String
        Return ExtendDecimals.FormatFileSize(CDec(sender))
    End Function

    <Extension()>
    Public Function FormatTimeValue(ByVal milliseconds As Integer) As String
        Return ExtendDecimals.FormatTimeValue(CDec(milliseconds))
    End Function

    <Extension()>
    Public Function ToBoolean(ByVal sender As Integer) As Boolean
        Return ExtendDecimals.ToBoolean(CDec(sender))
    End Function

    <Extension()>
    Public Function ToSqlNumeric(ByVal sender As Integer) As String
        Return ExtendDecimals.ToSqlNumeric(CDec(sender))
    End Function

    <Extension()>
    Public Function SizeSuffix(ByVal value As Integer, Optional move As Integer = 0) As String
        ' move is passed through, so 2048 with move -1 gives "2,048.0 bytes".
        Return ExtendDecimals.SizeSuffix(CDec(value), move)
    End Function

#End Region

End Module
