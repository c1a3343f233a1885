Imports System.Runtime.CompilerServices

Public Module ExtendDataRows

    ''' <summary>
    ''' The value of the column as T; defaultValue when the row or the column is missing, the cell
    ''' is DBNull or the value cannot be converted to T.
    ''' </summary>
    <Extension()>
    Public Function ItemData(Of T)(sender As DataRow, columnName As String, defaultValue As T) As T
        Try
            If IsNothing(sender) OrElse Not sender.Table.Columns.Contains(columnName) Then Return defaultValue
            Dim value = sender(columnName)
            If IsNothing(value) OrElse IsDBNull(value) Then Return defaultValue
            If TypeOf value Is T Then Return CType(value, T)
            Return CType(Convert.ChangeType(value, GetType(T), Globalization.CultureInfo.InvariantCulture), T)
        Catch ex As Exception
            Return defaultValue
        End Try
    End Function

End Module
