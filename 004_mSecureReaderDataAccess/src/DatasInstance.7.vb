' Exposes cached reference data for the rest of DatasInstance: languages from licensed products,
' labels, salutations, countries, object groups and license objects. Each getter fills its backing
' field through a Load routine when the field is Nothing or a reload is asked for, and returns the
' cached value otherwise. The language-filtered overloads read the cached list and return a sorted
' subset. Local documents whose metadata carries no license are found by a recursive directory
' scan, made unique by ID and cached, optionally on a worker thread. Option Compare Text makes
' string "=" comparisons in this file case-insensitive.
Option Compare Text

Imports Microsoft.VisualBasic.FileIO
Imports System.Security.Cryptography
Imports System.IO
Imports System.Text.Json
Imports System.Text.Json.Serialization
Imports System.Runtime.Serialization.Formatters.Binary
Imports mSecureReaderDataAccess.srStammdaten
Imports mSecureReaderDataAccess.srContent
Imports mSecureReaderDataAccess.xmlMappingObjects
Imports mSecureReaderDataAccess.Items
Imports mSecureReaderDataAccess.DataClasses
Imports veldeDor.Library.mExtenders
Imports System.Collections.Immutable
Imports System.ServiceModel
Imports Newtonsoft.Json.Linq
Imports System.Threading

Partial Public Class DatasInstance




#Region "Cross Classes "

#Region "Languages"

    Public ReadOnly Property LanguageItemsFromLicenseProducts As IEnumerable(Of Languages)
        Get
            ' An empty result comes back both when the dictionary is Nothing and when it has no
            ' keys. Otherwise duplicate values are removed by the Languages type's own equality,
            ' and the rest are sorted by Sequenz, then by Code.
            If Not IsNothing(_LanguageItemsFromLicensedProducts) AndAlso Not ExtendEnumerables.IsEmpty(Of String)(_LanguageItemsFromLicensedProducts.Keys) Then
                Return _LanguageItemsFromLicensedProducts.Values.ToList.Distinct.OrderBy(Function(l) l.Sequenz).ThenBy(Function(l) l.Code)
            Else
                Return Enumerable.Empty(Of Languages)()

            End If

        End Get


    End Property

#End Region


#Region "labels"

    Public ReadOnly Property LabelItems(Optional reload As Boolean = False) As ImmutableDictionary(Of String, ImmutableList(Of LabelModelSimple))
        Get
            ' Unlike the other getters, this one also reloads when the dictionary exists but is
            ' empty. If the online load keeps yielding nothing, every read tries the load again.
            If reload OrElse IsNothing(_LabelItems) OrElse _LabelItems.IsEmpty Then
                LoadLabelItemsOnline(False)
            End If

            Return _LabelItems

        End Get

    End Property
#End Region

#Region "Salutation"

    Public ReadOnly Property SalutationItems(Optional reload As Boolean = False) As ImmutableList(Of Anrede)
        Get
            If reload OrElse IsNothing(_SalutationItems) Then
                LoadSalutationItems()
            End If

            Return _SalutationItems

        End Get

    End Property


    Public ReadOnly Property SalutationItems(languageId As Int16) As IEnumerable(Of Anrede)
        Get
            ' Goes through the parameterless overload, so the first use loads the salutations.
            ' Each call builds and returns a new list.
            Return SalutationItems().Where(Function(a) a.LanguageId = languageId).OrderBy(Function(a) a.Bezeichnung).Select(Function(a) a).Distinct.ToList

        End Get

    End Property

#End Region

#Region "Countries"

    Public ReadOnly Property CountryItems(Optional reload As Boolean = False) As ImmutableList(Of Laender)
        Get
            If reload OrElse IsNothing(_CountryItems) Then
                LoadCountryItems()
            End If

            Return _CountryItems

        End Get

    End Property

    Public ReadOnly Property CountryItems(languageId As Int16) As IEnumerable(Of Laender)
        Get
            ' A Boolean sorts False before True, so descending order puts default countries first.
            ' The rest follow by Sequenz, then by Bezeichnung.
            Return CountryItems().Where(Function(c) c.LanguageId = languageId) _
                .OrderByDescending(Function(c) c.isDefault).ThenBy(Function(c) c.Sequenz).ThenBy(Function(c) c.Bezeichnung) _
                .Select(Function(c) c).Distinct.ToList

        End Get

    End Property

#End Region

#Region "Object Groups"

    Public ReadOnly Property ObjectGroupItems(Optional reload As Boolean = False) As ImmutableList(Of ObjectGroupTreeItem)
        Get
            If reload OrElse IsNothing(_ObjectGroupItems) Then
                LoadObjectGroupItems()
            End If

            Return _ObjectGroupItems


        End Get

    End Property

    Public ReadOnly Property ObjectGroupItems(languageId As Int16, Optional ByVal reload As Boolean = True) As IEnumerable(Of ObjectGroupTreeItem)
        Get
            ' reload defaults to True here, unlike the other overloads. A call such as
            ' ObjectGroupItems(1) therefore reloads all object groups every time, unless False is
            ' passed.
            Return ObjectGroupItems(reload).ToList.Where(Function(c) c.ObjectGroup.LanguageId = languageId) _
                .OrderBy(Function(c) c.ObjectGroup.Sequenz).ThenBy(Function(c) c.ObjectGroup.Bezeichnung).Select(Function(c) c).Distinct.ToList

        End Get

    End Property

#End Region

    Public Property SiaMode As Boolean
        Get
            Return _SiaMode
        End Get
        Set(value As Boolean)
            _SiaMode = value

        End Set

    End Property

#End Region

#Region "License"

    Public Property LicenseLoaded() As Boolean
        Get
            Return _LicenseLoaded
        End Get
        Set(value As Boolean)
            _LicenseLoaded = value

        End Set

    End Property

    ''' <summary>
    ''' The JSON, group, subgroup and product getters all call the same LoadLicense(Nothing, False,
    ''' False) when their own field is Nothing.
    ''' </summary>
    Public ReadOnly Property LicenseJson(Optional reload As Boolean = False) As JObject
        Get
            If reload OrElse IsNothing(_LicenseJson) Then
                LoadLicense(Nothing, False, False)
            End If

            Return _LicenseJson

        End Get

    End Property

    Public ReadOnly Property LicenseObjectsGroup(Optional reload As Boolean = False) As ImmutableDictionary(Of String, LicenseItemGruppe)
        Get
            If reload OrElse IsNothing(_LicenseObjectsGroup) Then
                LoadLicense(Nothing, False, False)
            End If

            Return _LicenseObjectsGroup

        End Get

    End Property

    Public ReadOnly Property LicenseObjectGroup(id As String, Optional languageCode As String = "") As LicenseItemGruppe
        Get
            ' This lookup never triggers a load. Before any license has loaded, it returns
            ' Nothing.
            If IsNothing(_LicenseObjectsGroup) Then
                Return Nothing

            Else
                Dim tmp As LicenseItemGruppe = Nothing
                ' The key is the id plus the upper-cased language code, for example "A12" and "de"
                ' give "A12.DE". With the default empty code, the key is "A12.". On a miss, a
                ' linear scan compares ID and SprachCode case-insensitively.
                If _LicenseObjectsGroup.TryGetValue(id & "." & languageCode.ToUpper, tmp) Then
                    Return tmp

                Else
                    Return _LicenseObjectsGroup.Values.ToList.FirstOrDefault(Function(p) p.ID = id AndAlso p.SprachCode = languageCode)

                End If

            End If

        End Get

    End Property

    Public ReadOnly Property LicenseObjectssubGroup(Optional reload As Boolean = False) As ImmutableDictionary(Of String, LicenseItemUntergruppe)
        Get
            If reload OrElse IsNothing(_LicenseObjectsSubGroup) Then
                LoadLicense(Nothing, False, False)
            End If

            Return _LicenseObjectsSubGroup

        End Get

    End Property

    Public ReadOnly Property LicenseObjectSubGroup(id As String, Optional languageCode As String = "") As LicenseItemUntergruppe
        Get
            ' Works like the group lookup, with the same key shape and the same fallback scan. It
            ' returns Nothing before the subgroups are loaded.
            If IsNothing(_LicenseObjectsSubGroup) Then
                Return Nothing

            Else
                Dim tmp As LicenseItemUntergruppe = Nothing
                If _LicenseObjectsSubGroup.TryGetValue(id & "." & languageCode.ToUpper, tmp) Then
                    Return tmp

                Else
                    Return _LicenseObjectsSubGroup.Values.ToList.FirstOrDefault(Function(p) p.ID = id AndAlso p.SprachCode = languageCode)

                End If

            End If

        End Get

    End Property

    Public ReadOnly Property LicenseObjectsProduct(Optional ByVal reload As Boolean = False) As ImmutableDictionary(Of String, LicenseItemProdukt)
        Get
            If reload OrElse IsNothing(_LicenseObjectsProduct) Then
                LoadLicense(Nothing, False, False)
            End If

            Return _LicenseObjectsProduct

        End Get

    End Property

    Public ReadOnly Property LicenseObjectsProductToDelete(Optional reload As Boolean = False) As ImmutableDictionary(Of String, LicenseItemProdukt)
        Get
            ' This field is filled by the local disk scan, not by LoadLicense.
            If reload OrElse IsNothing(_LicenseObjectsProductToDelete) Then
                EvaluateLocalSrdsToDelete()

            End If

            Return _LicenseObjectsProductToDelete

        End Get

    End Property


    Public Sub EvaluateLocalSrdsToDeleteAsync()
        ' The worker thread is a foreground thread, so the process waits for the scan to finish.
        ' The method itself returns at once. Until the thread assigns the field, readers see the
        ' earlier value, or they run the scan themselves if the field is still Nothing.
        Dim thread As New Thread(New ThreadStart(
                                 Sub()
                                     Call EvaluateLocalSrdsToDelete()

                                 End Sub)) With {
                                     .Name = "EvaluateLocalSrdsToDelete()"
                                 }

        thread.Start()

    End Sub


    Public Sub EvaluateLocalSrdsToDelete()
        Call AppCore.SetStatus(SwitchName, "EvaluateLocalSrdsToDelete()", LabelTools.Text("mSecureReader.Portfolio.Status.find removeable SRDs.locally", "löschbare, lokale Dokumente finden...", 0, SwitchName), Nothing)


        ' Duplicate IDs are removed first because ImmutableDictionary.CreateRange rejects
        ' duplicate keys. The comparer keeps one product per ID.
        _LicenseObjectsProductToDelete = ImmutableDictionary.CreateRange(Me.GetLocalSrdsToDelete(Nothing).
            Distinct(New LicenseItemProduktComparerById).ToList.Select(Function(p) New KeyValuePair(Of String, LicenseItemProdukt)(p.ID, p)))

        ' The count is formatted with no decimals and with digit grouping, for example 1234
        ' becomes "1,234" under an English culture.
        Call AppCore.SetStatus(SwitchName, "EvaluateLocalSrdsToDelete()", Replace(LabelTools.Text("mSecureReader.Portfolio.Status.found removeable SRDs.locally", "$[count] löschbare, lokale Dokumente gefunden.", 0, SwitchName),
                                                                                  "$[count]", FormatNumber(ExtendEnumerables.Count2(Of String)(_LicenseObjectsProductToDelete.Keys), 0, TriState.True, TriState.True, TriState.True)), Nothing)

    End Sub

    Public Function GetLocalSrdsToDelete(Optional dir As DirectoryInfo = Nothing) As List(Of LicenseItemProdukt)
        Dim result As ImmutableList(Of LicenseItemProdukt).Builder

        result = ImmutableList.CreateBuilder(Of LicenseItemProdukt)

        If IsNothing(dir) Then
            dir = New DirectoryInfo(PathDocumentsLocal)

        End If

        ' Gives the path relative to the documents root, for status text only. Slashes are
        ' normalised and the root is removed case-insensitively. For example, root "C:\Docs" and
        ' dir "C:\Docs\A" give "\A", and the root itself gives an empty string.
        Dim subdir As String = Replace(dir.FullName.Replace("/", "\"), PathDocumentsLocal.Replace("/", "\"), "", , , CompareMethod.Text)

        Call AppCore.SetStatus(SwitchName, "GetLocalSrdsToDelete()", Replace(LabelTools.Text("mSecureReader.Portfolio.Status.find removeable SRDs.locally in Directory", "löschbare, lokale Dokumente in '$[dir]' suchen...", 0, SwitchName),
                                                                              "$[dir]", subdir), Nothing)

        Dim produkt As LicenseItemProdukt = Nothing

        ' A missing directory, including a missing documents root, yields an empty list rather
        ' than an error.
        If dir.Exists Then
            ' Only metadata files ending in ".meta.V2.srd" are read. A file whose metadata cannot
            ' be turned into a product returns Nothing and is skipped.
            For Each fiSrd As FileInfo In dir.GetFiles("*.meta.V2.srd").ToList

                produkt = GetMetaDataSrd(fiSrd)
                If Not IsNothing(produkt) AndAlso Not produkt.hasLicense Then
                    Call AppCore.SetStatus(SwitchName, "GetLocalSrdsToDelete()", Replace(LabelTools.Text("mSecureReader.Portfolio.Status.found removeable SRD.locally", "löschbares, lokales Dokument gefunden: $[file].", 0, SwitchName),
                                                                                          "$[file]", ExtendStrings.ConcatPath(subdir, fiSrd.Name)), Nothing)

                    result.Add(produkt)

                End If

            Next

            ' The recursion is depth-first. Products of this directory come before those of its
            ' subdirectories, and each child level posts its own status line.
            For Each childDir As DirectoryInfo In dir.GetDirectories.ToList
                result.AddRange(GetLocalSrdsToDelete(childDir))

            Next

        End If

        Try
            ' ToList copies the builder's contents into a new mutable list. Clearing the builder
            ' in Finally therefore leaves the returned list intact.
            Return result.ToList

        Catch ex As Exception
            Return New List(Of LicenseItemProdukt)

        Finally
            result.Clear()
            result = Nothing

        End Try

    End Function
#End Region

End Class
