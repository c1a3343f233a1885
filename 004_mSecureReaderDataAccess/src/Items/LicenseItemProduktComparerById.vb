' Treats LicenseItemProdukt items as equal when their IDs match, for use in sets, dictionaries or
' Distinct.
Option Compare Text

Namespace Items
    Public Class LicenseItemProduktComparerById
        Implements IEqualityComparer(Of LicenseItemProdukt)

        Public Overloads Function Equals(x As LicenseItemProdukt, y As LicenseItemProdukt) As Boolean Implements IEqualityComparer(Of LicenseItemProdukt).Equals
            ' For string IDs, Option Compare Text makes this = ignore letter case, which matches
            ' the case-insensitive hash below.
            Return x.ID = y.ID
        End Function

        Public Overloads Function GetHashCode(obj As LicenseItemProdukt) As Integer Implements IEqualityComparer(Of LicenseItemProdukt).GetHashCode
            Return StringComparer.CurrentCultureIgnoreCase.GetHashCode(obj.ID)
        End Function

    End Class
End Namespace
