''' <summary>
''' Lets Single values use the helpers of ExtendDecimals as extension methods, forwarding each
''' argument to the function of the same name and returning its result. Most wrappers pass the
''' Single as it is, while both FormatMoney overloads convert it explicitly with CDec first. Digit
''' count, roundTo5 flag, currency code, format style and size-suffix move are forwarded unchanged,
''' and FormatTimeValue takes its argument as milliseconds.
''' </summary>
Public Module ExtendSingles

#Region "Black Box "

#Region "Global"

    <Runtime.CompilerServices.Extension()>
    Public Function RoundTo5(sender As Single) As Single
        Return ExtendDecimals.RoundTo5(sender)
    End Function

    <Runtime.CompilerServices.Extension()>
Public Function RoundMoney(sender As Single, currencyCode As String) As Single
    Return ExtendDecimals.RoundMoney(sender, currencyCode)
End Function

<Runtime.CompilerServices.Extension()>
Public Function ToMoney(sender As Single, Optional ByVal numDigitsAfterSingle As Integer = 2, Optional ByVal roundTo5 As Boolean = True) As String
    Return ExtendDecimals.ToMoney(sender, numDigitsAfterSingle, roundTo5)
End Function
<Runtime.CompilerServices.Extension()>
Public Function FormatMoney(sender As Single, Optional ByVal numDigitsAfterSingle As Integer = 2, Optional ByVal roundTo5 As Boolean = True) As String
    ' CDec keeps about seven significant digits of the Single, so 0.1F becomes exactly 0.1; NaN,
    ' infinities or values beyond the Decimal range throw OverflowException before formatting
    ' starts.
    Return ExtendDecimals.FormatMoney(CDec(sender), numDigitsAfterSingle, roundTo5)
End Function
<Runtime.CompilerServices.Extension()>
Public Function FormatMoney(sender As Single, currencyCode As String) As String
    Return ExtendDecimals.FormatMoney(CDec(sender), currencyCode)
End Function

<Runtime.CompilerServices.Extension()>
Public Function FormatValue(sender As Single, formatStyle As String) As String
    Return ExtendDecimals.FormatValue(sender, formatStyle)
End Function

<Runtime.CompilerServices.Extension()>
Public Function FormatFileSize(sender As Single) As String
    Return ExtendDecimals.FormatFileSize(sender)
End Function
<Runtime.CompilerServices.Extension()>
Public Function FormatTimeValue(milliseconds As Single) As String
    Return ExtendDecimals.FormatTimeValue(milliseconds)
End Function

<Runtime.CompilerServices.Extension()>
Public Function ToBoolean(sender As Single) As Boolean
    Return ExtendDecimals.ToBoolean(sender)
End Function
<Runtime.CompilerServices.Extension()>
Public Function ToSqlNumeric(sender As Single) As String
    Return ExtendDecimals.ToSqlNumeric(sender)
End Function

<Runtime.CompilerServices.Extension()>
Public Function SizeSuffix(value As Single, Optional ByVal move As Integer = 0) As String
    Return ExtendDecimals.SizeSuffix(value, move)
End Function

#End Region

#End Region
End Module
