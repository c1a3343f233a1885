''' <summary>
''' Lets Short values use the helpers of ExtendDecimals as extension methods: each function forwards
''' its argument to the ExtendDecimals function of the same name and returns that result. No
''' formatting or validation happens here, so edge values behave as ExtendDecimals makes them. Digit
''' count, roundTo5 flag, currency code and format style are passed on unchanged, and
''' FormatTimeValue takes its argument as milliseconds. Unlike the Long and Single versions,
''' SizeSuffix takes its move argument as a Short before handing it to ExtendDecimals.SizeSuffix.
''' </summary>
Public Module ExtendShorts

#Region "Black Box "

#Region "Global"

    <Runtime.CompilerServices.Extension()>
    Public Function RoundTo5(sender As Short) As Short
        Return ExtendDecimals.RoundTo5(sender)
    End Function

    <Runtime.CompilerServices.Extension()>
    Public Function RoundMoney(sender As Short, currencyCode As String) As Short
        Return ExtendDecimals.RoundMoney(sender, currencyCode)
    End Function

    <Runtime.CompilerServices.Extension()>
    Public Function ToMoney(sender As Short, Optional ByVal numDigitsAfterShort As Integer = 2, Optional ByVal roundTo5 As Boolean = True) As String
        Return ExtendDecimals.ToMoney(sender, numDigitsAfterShort, roundTo5)
    End Function
    <Runtime.CompilerServices.Extension()>
    Public Function FormatMoney(sender As Short, Optional ByVal numDigitsAfterShort As Integer = 2, Optional ByVal roundTo5 As Boolean = True) As String
        Return ExtendDecimals.FormatMoney(sender, numDigitsAfterShort, roundTo5)
    End Function
    <Runtime.CompilerServices.Extension()>
    Public Function FormatMoney(sender As Short, currencyCode As String) As String
        Return ExtendDecimals.FormatMoney(sender, currencyCode)
    End Function

    <Runtime.CompilerServices.Extension()>
    Public Function FormatValue(sender As Short, formatStyle As String) As String
        Return ExtendDecimals.FormatValue(sender, formatStyle)
    End Function

    <Runtime.CompilerServices.Extension()>
    Public Function FormatFileSize(sender As Short) As String
        Return ExtendDecimals.FormatFileSize(sender)
    End Function
    <Runtime.CompilerServices.Extension()>
    Public Function FormatTimeValue(milliseconds As Short) As String
        Return ExtendDecimals.FormatTimeValue(milliseconds)
    End Function

    <Runtime.CompilerServices.Extension()>
    Public Function ToBoolean(sender As Short) As Boolean
        Return ExtendDecimals.ToBoolean(sender)
    End Function
    <Runtime.CompilerServices.Extension()>
    Public Function ToSqlNumeric(sender As Short) As String
        Return ExtendDecimals.ToSqlNumeric(sender)
    End Function

    <Runtime.CompilerServices.Extension()>
    Public Function SizeSuffix(value As Short, Optional ByVal move As Short = 0) As String
        Return ExtendDecimals.SizeSuffix(value, move)
    End Function

#End Region

#End Region

End Module
