Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

''' <summary>
''' Hilfen für CSV und Excel: Spalteninfos und JSON-Serialisierung
''' </summary>
Public Module Tools

    ''' <summary>
    ''' Eine gelesene Spalte: Name, Position, Typ und Vorgabewert
    ''' </summary>
    Public Class ColumnInfo
        Public Property Name As String = String.Empty
        Public Property Index As Integer
        Public Property Type As System.Type = GetType(String)
        Public Property DefaultValue As Object
    End Class

    ''' <summary>
    ''' Serialisiert den Wert als JSON-Objekt; was kein Objekt ist (z. B. die Zeilen einer DataTable), steht unter "data".
    ''' </summary>
    Public Function Serialize(Of T)(value As T, Optional indented As Boolean = False) As String
        Dim token As JToken = If(IsNothing(value), JValue.CreateNull(), JToken.FromObject(value))
        If token.Type <> JTokenType.Object Then token = New JObject(New JProperty("data", token))
        Return token.ToString(If(indented, Formatting.Indented, Formatting.None))
    End Function
End Module
