' Keeps one UcPortfolio per switch name, created on first request and reused afterwards.
Imports mSecureReaderDataAccess
Imports System.Collections.Immutable

Public Module UcPortfolios
  Private _UcPortfolios As ImmutableDictionary(Of String, UcPortfolio) = Nothing
  Public ReadOnly Property Instances(Optional switchName As String = "") As UcPortfolio
    Get
      If Len(switchName) = 0 Then switchName = AppCore.CurrentSwitchName
      If IsNothing(_UcPortfolios) Then _UcPortfolios = ImmutableDictionary(Of String, UcPortfolio).Empty
      Dim l As UcPortfolio = Nothing
      ' Keys are lowercased, so "Main" and "main" share one instance, which keeps the first
      ' caller's casing. An empty name uses AppCore.CurrentSwitchName.
      If Not _UcPortfolios.TryGetValue(switchName.ToLower, l) Then
        l = New UcPortfolio With {.SwitchName = switchName}
        _UcPortfolios = _UcPortfolios.Add(switchName.ToLower, l)
      End If
      Return l
    End Get
  End Property
End Module
