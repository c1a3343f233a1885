''' <summary>
''' Defines a public class with no fields, holding only an empty public constructor.
''' </summary>
Public Class SRD

    Public Sub New()
    End Sub
End Class
