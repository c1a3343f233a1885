' Keeps one ServiceInstance per switch name, created on first request and cached under the
' lower-cased name. An empty name means AppCore.CurrentSwitchName. Unlike Datas, no events are
' forwarded from the created instances.
Imports System.Collections.Immutable

Public Module Services
    Private _ServiceInstances As ImmutableDictionary(Of String, ServiceInstance) = Nothing
    Public ReadOnly Property Instances(Optional switchName As String = "") As ServiceInstance
        Get
            If Len(switchName) = 0 Then switchName = AppCore.CurrentSwitchName
            If IsNothing(_ServiceInstances) Then _ServiceInstances = Immutable.ImmutableDictionary(Of String, ServiceInstance).Empty

            Dim item As ServiceInstance = Nothing
            If Not _ServiceInstances.TryGetValue(switchName.ToLower, item) Then
                item = New ServiceInstance(switchName)
                _ServiceInstances = _ServiceInstances.Add(switchName.ToLower, item)
            End If
            Return item
        End Get
    End Property
End Module
