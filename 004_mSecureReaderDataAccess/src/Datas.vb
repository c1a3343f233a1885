' Keeps one DatasInstance per switch name, creating it on first request and reusing it afterwards.
' It also forwards each instance's LocalFileStateChanged through one module-level event, so
' callers can subscribe once instead of to every instance.
Imports mSecureReaderDataAccess.AppCore
Imports mSecureReaderDataAccess.srStammdaten
Imports mSecureReaderDataAccess.Items
Imports System.Collections.Immutable

Public Module Datas
#Region "Events"
    Public Event LocalFileStateChanged(switchName As String, productItem As mSecureReaderDataAccess.Items.LicenseItemProdukt)
#End Region
    Private _DatasInstances As ImmutableDictionary(Of String, DatasInstance) = Nothing
    ''' <summary>
    ''' An empty name falls back to AppCore.CurrentSwitchName. Lookup and storage both use the
    ''' lower-cased name, so "Main" and "main" share one instance and one event subscription.
    ''' </summary>
    Public ReadOnly Property Instances(Optional switchName As String = "") As DatasInstance
        Get
            If Len(switchName) = 0 Then switchName = AppCore.CurrentSwitchName
            If IsNothing(_DatasInstances) Then _DatasInstances = Immutable.ImmutableDictionary(Of String, DatasInstance).Empty

            Dim item As DatasInstance = Nothing
            If Not _DatasInstances.TryGetValue(switchName.ToLower, item) Then
                item = New DatasInstance(switchName)
                AddHandler item.LocalFileStateChanged, AddressOf item_LocalFileStateChanged
                _DatasInstances = _DatasInstances.Add(switchName.ToLower, item)
            End If
            Return item
        End Get
    End Property
    Private Sub item_LocalFileStateChanged(switchName As String, productItem As LicenseItemProdukt)
        RaiseEvent LocalFileStateChanged(switchName, productItem)
    End Sub


End Module
