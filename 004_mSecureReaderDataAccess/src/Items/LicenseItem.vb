' Two classes turn JSON tokens into license group and subgroup items, each holding ID, label,
' number, language code, sequence and the raw token. The subgroup also keeps the IDs of its
' related groups. It resolves them against the group collection that Datas.Instances returns for
' its SwitchName. That collection must be loaded before ParentGruppen is read.
#Region "Imports"

Imports System.ComponentModel
Imports Newtonsoft.Json.Linq
Imports veldeDor.Library.mExtenders

#End Region

Namespace Items

#Region "LicenseItemGruppe"

Public Class LicenseItemUntergruppe

    Public Property SwitchName As String = String.Empty

    Public ReadOnly Property Key As String
        Get
            ' The ID is joined with the language code, so the same ID in two languages gets two
            ' keys: ID "7" with "de" gives "7.de".
            Return ID & "." & SprachCode
        End Get
    End Property

    Public Property ID As String = String.Empty

    Public Property Bezeichnung As String = String.Empty

    Public Property Nummer As String = String.Empty

    Public Property SprachCode As String = String.Empty

    Public Property Sequenz As Decimal = 0.0D

    Public Property RelGruppen As List(Of String) = Nothing
    ''' <summary>The first group of RelGruppen, or "".</summary>
    Public ReadOnly Property groupId As String
        Get
            If IsNothing(RelGruppen) OrElse RelGruppen.Count = 0 Then Return String.Empty
            Return RelGruppen(0)
        End Get
    End Property
    Public ReadOnly Property ParentGruppen As IEnumerable(Of LicenseItemGruppe)
        Get
            ' Any group whose language code contains this item's code, ignoring case, passes the
            ' filter, so "DE,FR" matches "de". Distinct drops the repeats that a doubled ID in
            ' RelGruppen produces in the join. The query runs again on each read.
            Return (From g In Datas.Instances(SwitchName).LicenseObjectsGroup(False).Values
                    Join gId In RelGruppen On g.ID Equals gId
                    Where g.SprachCode.ToUpper.Contains(SprachCode.ToUpper)
                    Order By g.Sequenz
                    Select g).Distinct
        End Get
    End Property

    Public Property JData As JToken = Nothing

    Public Sub New()
    End Sub
    Public Sub New(data As JToken, switchName As String)
        Me.New
        Me.SwitchName = switchName
        Me.ID = data("Id").TryGetValue("")
        Me.Bezeichnung = data("Bezeichnung").TryGetValue("")
        Me.Nummer = data("Nummer").TryGetValue("")
        Me.SprachCode = data("Sprach_Code").TryGetValue("")
        Me.Sequenz = data("Sequenz").TryGetValue(0.0D)
        Me.RelGruppen = data("RelGruppen").GetListOfStrings("Id", "")
        ' The raw token is kept for fields that are not mapped to properties.
        Me.JData = data
    End Sub

    ''' <summary>
    ''' Overloads hides ToString rather than overriding it, so calls through an Object reference
    ''' still use Object.ToString. Nummer "10", Bezeichnung "Basis" and "de" give "10 - Basis (DE)".
    ''' </summary>
    Public Overloads Function ToString() As String
        Return Nummer & " - " & Bezeichnung & " (" & SprachCode.ToUpper & ")"
    End Function

End Class

Public Class LicenseItemGruppe

    Public Property SwitchName As String = String.Empty

    Public ReadOnly Property Key As String
        Get
            Return ID & "." & SprachCode
        End Get
    End Property

    Public Property ID As String = String.Empty

    Public Property Bezeichnung As String = String.Empty

    Public Property Nummer As String = String.Empty

    Public Property SprachCode As String = String.Empty

    Public Property Sequenz As Decimal = 0.0D

    Public Property JData As JToken = Nothing

    Public Sub New()
    End Sub
    Public Sub New(data As JToken, switchName As String)
        ' This does the same mapping as the subgroup constructor, but without RelGruppen.
        Me.New
        Me.SwitchName = switchName
        Me.ID = data("Id").TryGetValue("")
        Me.Bezeichnung = data("Bezeichnung").TryGetValue("")
        Me.Nummer = data("Nummer").TryGetValue("")
        Me.SprachCode = data("Sprach_Code").TryGetValue("")
        Me.Sequenz = data("Sequenz").TryGetValue(0.0D)
        Me.JData = data
    End Sub

    Public Overloads Function ToString() As String
        Return Nummer & " - " & Bezeichnung & " (" & SprachCode.ToUpper & ")"
    End Function

End Class

#End Region

End Namespace
