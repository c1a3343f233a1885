' Exposes the license objects cached in fields of DatasInstance: products, license contracts,
' license clients, device ids and printer blacklist entries. The plural properties return a whole
' collection. They first call LoadLicense(Nothing, False, False) when reload is True or the
' backing field is still Nothing, so the first read fills the cache lazily. The singular lookups
' do not call LoadLicense; they read the backing field directly and return Nothing until it has
' been filled. The product list properties combine sorted, de-duplicated products with the
' products to delete, and return an empty list instead of throwing.
Imports System.Collections.Immutable

Partial Public Class DatasInstance

#Region "Produkte"

    ''' <summary>
    ''' Produkte
    ''' </summary>
    Public ReadOnly Property LicenseObjectsProductNeedUpdate(Optional reload As Boolean = False) As IEnumerable(Of Items.LicenseItemProdukt)
        Get
            Dim result As ImmutableList(Of Items.LicenseItemProdukt).Builder = ImmutableList.CreateBuilder(Of Items.LicenseItemProdukt)
            Try
                ' Sorting by Sequenz, then Produktnummer, Jahr, SprachCode and Bezeichnung happens
                ' before Distinct, so when the comparer treats two products as equal, the one that
                ' sorts first is kept. The Select is an identity projection.
                result.AddRange(LicenseObjectsProduct(reload).Values.ToList.Where(Function(p) p.NeedUpdate).OrderBy(Function(p) p.Sequenz).ThenBy(Function(p) p.Produktnummer).ThenBy(Function(p) p.Jahr).ThenBy(Function(p) p.SprachCode).ThenBy(Function(p) p.Bezeichnung).Select(Function(p) p).Distinct(New Items.LicenseItemProduktComparerById))
                ' Products to delete are appended after the sorted ones and are not passed through
                ' the comparer, so an item present in both sets appears twice.
                result.AddRange(LicenseObjectsProductToDelete.Values.ToList)
                Return result.ToList
            Catch ex As Exception
                ' Any exception from loading, sorting or comparing is swallowed and the caller
                ' gets an empty list, so an empty result does not prove there are no products.
                Return New List(Of Items.LicenseItemProdukt)
            Finally
                ' The returned List is a separate copy made by ToList, so clearing the builder
                ' here does not empty what the caller received.
                result.Clear()
                result = Nothing
            End Try
        End Get
    End Property
    ''' <summary>
    ''' Produkte
    ''' </summary>
    Public ReadOnly Property LicenseObjectsProductNeedUpdatetIncludeDeleteables(Optional reload As Boolean = False) As IEnumerable(Of Items.LicenseItemProdukt)
        Get
            Dim result As ImmutableList(Of Items.LicenseItemProdukt).Builder = ImmutableList.CreateBuilder(Of Items.LicenseItemProdukt)
            Try
                ' Same filter and ordering as LicenseObjectsProductNeedUpdate: only products with
                ' NeedUpdate set, followed by the products to delete.
                result.AddRange(LicenseObjectsProduct(reload).Values.ToList.Where(Function(p) p.NeedUpdate).OrderBy(Function(p) p.Sequenz).ThenBy(Function(p) p.Produktnummer).ThenBy(Function(p) p.Jahr).ThenBy(Function(p) p.SprachCode).ThenBy(Function(p) p.Bezeichnung).Select(Function(p) p).Distinct(New Items.LicenseItemProduktComparerById))
                result.AddRange(LicenseObjectsProductToDelete.Values.ToList)
                Return result.ToList
            Catch ex As Exception
                Return New List(Of Items.LicenseItemProdukt)
            Finally
                result.Clear()
                result = Nothing
            End Try
        End Get
    End Property
    ''' <summary>
    ''' Produkte
    ''' </summary>
    Public ReadOnly Property LicenseObjectsProductIncludeDeleteables(Optional reload As Boolean = False) As IEnumerable(Of Items.LicenseItemProdukt)
        Get
            Dim result As ImmutableList(Of Items.LicenseItemProdukt).Builder = ImmutableList.CreateBuilder(Of Items.LicenseItemProdukt)
            Try
                ' Unlike the two properties above, no NeedUpdate filter is applied, so every
                ' loaded product is returned in sorted order before the deletable ones.
                result.AddRange(LicenseObjectsProduct(reload).Values.ToList.OrderBy(Function(p) p.Sequenz).ThenBy(Function(p) p.Produktnummer).ThenBy(Function(p) p.Jahr).ThenBy(Function(p) p.SprachCode).ThenBy(Function(p) p.Bezeichnung).Select(Function(p) p).Distinct(New Items.LicenseItemProduktComparerById))
                result.AddRange(LicenseObjectsProductToDelete.Values.ToList)
                Return result.ToList
            Catch ex As Exception
                Return New List(Of Items.LicenseItemProdukt)
            Finally
                result.Clear()
                result = Nothing
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Looks up a product by Produktnummer and optional language without loading, and returns
    ''' Nothing while the product cache is unset.
    ''' </summary>
    Public ReadOnly Property LicenseObjectProduct(id As String, Optional languageCode As String = "") As Items.LicenseItemProdukt
        Get
            If IsNothing(_LicenseObjectsProduct) Then
                Return Nothing
            Else
                Dim result As Items.LicenseItemProdukt = Nothing

                ' The key is the id, a dot and the upper-cased language code: id "4711" with "de"
                ' gives "4711.DE", and the default empty code gives "4711.". Passing Nothing as
                ' languageCode throws on ToUpper.
                If _LicenseObjectsProduct.TryGetValue(id & "." & languageCode.ToUpper, result) Then
                    Return result
                Else
                    ' The fallback ignores the language and returns the first product whose
                    ' Produktnummer matches, in the dictionary's enumeration order, or Nothing if
                    ' none matches.
                    Return _LicenseObjectsProduct.Values.ToList.FirstOrDefault(Function(x) x.Produktnummer = id)
                End If
            End If
        End Get
    End Property

#End Region

#Region "Lizenzvertrag"

    Public ReadOnly Property LicenseObjectsLicenseContract(Optional reload As Boolean = False) As ImmutableDictionary(Of String, Items.LicenseItemLizenzVertrag)
        Get
            ' After LoadLicense returns, the field is returned as it is, so it can still be
            ' Nothing if loading did not set it.
            If reload OrElse IsNothing(_LicenseObjectsLicenseContract) Then
                LoadLicense(Nothing, False, False)
            End If
            Return _LicenseObjectsLicenseContract
        End Get
    End Property
    Public ReadOnly Property LicenseObjectLicenseContract(id As String) As Items.LicenseItemLizenzVertrag
        Get
            If IsNothing(_LicenseObjectsLicenseContract) Then
                Return Nothing
            Else
                Dim result As Items.LicenseItemLizenzVertrag = Nothing

                If _LicenseObjectsLicenseContract.TryGetValue(id, result) Then
                    Return result
                Else
                    ' Reached when no key equals id; it scans the values for an item whose Id
                    ' property equals id, which covers entries stored under a different key.
                    Return _LicenseObjectsLicenseContract.Values.ToList.FirstOrDefault(Function(x) x.Id = id)
                End If
            End If
        End Get
    End Property

#End Region

#Region "Lizenzclient"

    Public ReadOnly Property LicenseObjectsLicenseClient(Optional reload As Boolean = False) As ImmutableDictionary(Of String, Items.LicenseItemLizenzClient)
        Get
            ' Loads with exactly the same call as the contract, device id and blacklist
            ' properties.
            If reload OrElse IsNothing(_LicenseObjectsLicenseClient) Then
                LoadLicense(Nothing, False, False)
            End If
            Return _LicenseObjectsLicenseClient
        End Get
    End Property
    Public ReadOnly Property LicenseObjectLicenseClient(id As String) As Items.LicenseItemLizenzClient
        Get
            If IsNothing(_LicenseObjectsLicenseClient) Then
                Return Nothing
            Else
                Dim result As Items.LicenseItemLizenzClient = Nothing

                If _LicenseObjectsLicenseClient.TryGetValue(id, result) Then
                    Return result
                Else
                    Return _LicenseObjectsLicenseClient.Values.ToList.FirstOrDefault(Function(x) x.Id = id)
                End If
            End If
        End Get
    End Property

#End Region

#Region "Gerätedlder"

    Public ReadOnly Property LicenseObjectsDeviceId(Optional reload As Boolean = False) As ImmutableDictionary(Of String, Items.LicenseItemGeraeteId)
        Get
            If reload OrElse IsNothing(_LicenseObjectsDeviceId) Then
                LoadLicense(Nothing, False, False)
            End If
            Return _LicenseObjectsDeviceId
        End Get
    End Property
    ''' <summary>
    ''' Like the other single lookups, this reads _LicenseObjectsDeviceId without reloading, so call
    ''' LicenseObjectsDeviceId first if the cache may still be empty.
    ''' </summary>
    Public ReadOnly Property LicenseObjectDeviceId(id As String) As Items.LicenseItemGeraeteId
        Get
            If IsNothing(_LicenseObjectsDeviceId) Then
                Return Nothing
            Else
                Dim result As Items.LicenseItemGeraeteId = Nothing

                If _LicenseObjectsDeviceId.TryGetValue(id, result) Then
                    Return result
                Else
                    Return _LicenseObjectsDeviceId.Values.ToList.FirstOrDefault(Function(x) x.Id = id)
                End If
            End If
        End Get
    End Property

#End Region

#Region "Printerblacklist"

    Public ReadOnly Property LicenseObjectsPrinterBlackList(Optional reload As Boolean = False) As ImmutableDictionary(Of String, Items.LicenseItemPrinterBlackList)
        Get
            If reload OrElse IsNothing(_LicenseObjectsPrinterBlackList) Then
                LoadLicense(Nothing, False, False)
            End If
            Return _LicenseObjectsPrinterBlackList
        End Get
    End Property
    ''' <summary>
    ''' Looks up by key first, then by Id; every miss costs one pass over all entries.
    ''' </summary>
    Public ReadOnly Property LicenseObjectPrinterBlackList(id As String) As Items.LicenseItemPrinterBlackList
        Get
            If IsNothing(_LicenseObjectsPrinterBlackList) Then
                Return Nothing
            Else
                Dim result As Items.LicenseItemPrinterBlackList = Nothing

                If _LicenseObjectsPrinterBlackList.TryGetValue(id, result) Then
                    Return result
                Else
                    Return _LicenseObjectsPrinterBlackList.Values.ToList.FirstOrDefault(Function(x) x.Id = id)
                End If
            End If
        End Get
    End Property

#End Region

End Class
