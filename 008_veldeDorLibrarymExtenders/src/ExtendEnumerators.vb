Imports System.Reflection

Public Module ExtendEnumerators

#Region "Black Box "

    ''' <summary>
    ''' Lists each constant of T as an Integer value and name pair; only the type T matters, not the
    ''' value passed in. The enum's non-literal value field is skipped, and a constant that cannot
    ''' convert to Integer is written to the console and left out.
    ''' </summary>
    <Runtime.CompilerServices.Extension()>
Function EnumToList(Of T)(ByVal sender As T) As List(Of KeyValuePair(Of Integer, String))
    Dim t_Type As Type = GetType(T)
    Dim t_Fields() As FieldInfo = t_Type.GetFields()
    Dim list As New List(Of KeyValuePair(Of Integer, String))

    For Each fInfo As FieldInfo In t_Fields
        If Not fInfo.IsLiteral Then Continue For

        Try
            list.Add(New KeyValuePair(Of Integer, String)(CType(fInfo.GetValue(Nothing), Integer), fInfo.Name))
        Catch ex As Exception
            Console.Write(ex.Message)
        End Try
    Next

    Return list
End Function

#End Region

End Module
