''' <summary>
''' Lets Long values use the helpers of ExtendDecimals as extension methods: each function passes
''' its argument to the ExtendDecimals function of the same name and returns that result. No
''' formatting or validation happens here, so zero, negative or very large values behave as
''' ExtendDecimals makes them. The digit count, roundTo5 flag, currency code, format style and
''' size-suffix move are forwarded unchanged, and FormatTimeValue takes its argument as
''' milliseconds. The same wrappers exist for Short and Single, so a change to one signature usually
''' belongs in the others too.
''' </summary>
Public Module ExtendLongs

#Region "Black Box "

#Region "Global"

    <Runtime.CompilerServices.Extension()>
    Public Function RoundTo5(sender As Long) As Long
        Return ExtendDecimals.RoundTo5(sender)
    End Function

    <Runtime.CompilerServices.Extension()>
    Public Function RoundMoney(sender As Long, currencyCode As String) As Long
        Return ExtendDecimals.RoundMoney(sender, currencyCode)
    End Function

    <Runtime.CompilerServices.Extension()>
    Public Function ToMoney(sender As Long, Optional ByVal numDigitsAfterLong As Integer = 2, Optional ByVal roundTo5 As Boolean = True) As String
        Return ExtendDecimals.ToMoney(sender, numDigitsAfterLong, roundTo5)
    End Function
    <Runtime.CompilerServices.Extension()>
    Public Function FormatMoney(sender As Long, Optional ByVal numDigitsAfterLong As Integer = 2, Optional ByVal roundTo5 As Boolean = True) As String
        Return ExtendDecimals.FormatMoney(sender, numDigitsAfterLong, roundTo5)
    End Function
    <Runtime.CompilerServices.Extension()>
    Public Function FormatMoney(sender As Long, currencyCode As String) As String
        Return ExtendDecimals.FormatMoney(sender, currencyCode)
    End Function

    <Runtime.CompilerServices.Extension()>
    Public Function FormatValue(sender As Long, formatStyle As String) As String
        Return ExtendDecimals.FormatValue(sender, formatStyle)
    End Function

    <Runtime.CompilerServices.Extension()>
    Public Function FormatFileSize(sender As Long) As String
        Return ExtendDecimals.FormatFileSize(sender)
    End Function
    <Runtime.CompilerServices.Extension()>
    Public Function FormatTimeValue(milliseconds As Long) As String
        Return ExtendDecimals.FormatTimeValue(milliseconds)
    End Function

    <Runtime.CompilerServices.Extension()>
    Public Function ToBoolean(sender As Long) As Boolean
        Return ExtendDecimals.ToBoolean(sender)
    End Function
    <Runtime.CompilerServices.Extension()>
    Public Function ToSqlNumeric(sender As Long) As String
        Return ExtendDecimals.ToSqlNumeric(sender)
    End Function

    <Runtime.CompilerServices.Extension()>
    Public Function SizeSuffix(value As Long, Optional ByVal move As Integer = 0) As String
        Return ExtendDecimals.SizeSuffix(value, move)
    End Function

#End Region

#End Region

End Module
