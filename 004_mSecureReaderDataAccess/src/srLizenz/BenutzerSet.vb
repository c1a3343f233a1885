' Holds a BenutzerSet payload (a Benutzer item, lists of Adressen, Firmen, ObjectSettings,
' Ereignis and Zahlungsmittel entries, group codes and a few scalar values) as a data contract for
' System.Runtime.Serialization. Each property wraps a private backing field. Its setter stores a
' new value only when it differs from the old one, then fires PropertyChanged through
' RaisePropertyChanged, so bound listeners hear once per real change. Elements the data contract
' serializer does not recognise are kept in ExtensionData, so they survive a read-then-write round
' trip.
Imports System.ComponentModel
Imports System.Runtime.Serialization

Namespace srLizenz

  ''' <summary>
  ''' The DataContract Name and Namespace fix the element name and XML namespace on the wire, so
  ''' peers exchanging this type must use the same pair. DebuggerStepThrough makes the debugger step
  ''' over these accessors.
  ''' </summary>
  <Serializable>
  <DebuggerStepThrough>
  <CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")>
  <DataContractAttribute(Name:="BenutzerSet", Namespace:="Datas.BenutzerSet")>
  Public Class BenutzerSet
    Implements IExtensibleDataObject
    Implements INotifyPropertyChanged

    ''' <summary>
    ''' NonSerialized keeps the extension data out of formatter-based serialization. It is filled
    ''' and written only by the data contract serializer.
    ''' </summary>
    <NonSerialized()>
    Private extensionDataField As ExtensionDataObject
    Public Property ExtensionData() As ExtensionDataObject Implements IExtensibleDataObject.ExtensionData
      Get
        Return Me.extensionDataField
      End Get
      Set(value As ExtensionDataObject)
        Me.extensionDataField = value
      End Set
    End Property

    ''' <summary>
    ''' OptionalField, here and on every field below, lets a formatter stream that lacks the field
    ''' still load, leaving the field at its default.
    ''' </summary>
    <OptionalField()>
    Private ReturnOnlyActiveObjectsField As Boolean
    ''' <summary>
    ''' This member has no Order, so DataContractSerializer writes it ahead of every member that has
    ''' one. The ordered members then follow as 1 through 10.
    ''' </summary>
    <DataMember()>
    Public Property ReturnOnlyActiveObjects() As Boolean
      Get
        Return Me.ReturnOnlyActiveObjectsField
      End Get
      Set(value As Boolean)
        ' Value types are compared with Equals, so setting the same Boolean again raises no event.
        If (Me.ReturnOnlyActiveObjectsField.Equals(value) <> True) Then
          Me.ReturnOnlyActiveObjectsField = value
          Me.RaisePropertyChanged(NameOf(Me.ReturnOnlyActiveObjects))
        End If
      End Set
    End Property

    <OptionalField()>
    Private BenutzerField As BenutzerSubSet
    <DataMember(Order:=1)>
    Public Property Benutzer() As BenutzerSubSet
      Get
        Return Me.BenutzerField
      End Get
      Set(value As BenutzerSubSet)
        ' The comparison is by reference. Assigning a new object raises the event even if its
        ' content matches, while changes made inside the current object raise nothing.
        If (Object.ReferenceEquals(Me.BenutzerField, value) <> True) Then
          Me.BenutzerField = value
          Me.RaisePropertyChanged(NameOf(Me.Benutzer))
        End If
      End Set
    End Property

    <OptionalField()>
    Private AdressenField As System.Collections.Generic.List(Of AdresseSubSet)
    <DataMember(Order:=2)>
    Public Property Adressen() As System.Collections.Generic.List(Of AdresseSubSet)
      Get
        Return Me.AdressenField
      End Get
      Set(value As System.Collections.Generic.List(Of AdresseSubSet))
        ' Adding or removing items in the existing list does not fire PropertyChanged. Only
        ' replacing the list instance does.
        If (Object.ReferenceEquals(Me.AdressenField, value) <> True) Then
          Me.AdressenField = value
          Me.RaisePropertyChanged(NameOf(Me.Adressen))
        End If
      End Set
    End Property

    <OptionalField()>
    Private FirmenField As System.Collections.Generic.List(Of FirmenSubSet)
    <DataMember(Order:=3)>
    Public Property Firmen() As System.Collections.Generic.List(Of FirmenSubSet)
      Get
        Return Me.FirmenField
      End Get
      Set(value As System.Collections.Generic.List(Of FirmenSubSet))
        If (Object.ReferenceEquals(Me.FirmenField, value) <> True) Then
          Me.FirmenField = value
          Me.RaisePropertyChanged(NameOf(Me.Firmen))
        End If
      End Set
    End Property

    <OptionalField()>
    Private ObjectSettingsField As System.Collections.Generic.List(Of ObjectSettingSubSet)
    <DataMember(Order:=4)>
    Public Property ObjectSettings() As System.Collections.Generic.List(Of ObjectSettingSubSet)
      Get
        Return Me.ObjectSettingsField
      End Get
      Set(value As System.Collections.Generic.List(Of ObjectSettingSubSet))
        If (Object.ReferenceEquals(Me.ObjectSettingsField, value) <> True) Then
          Me.ObjectSettingsField = value
          Me.RaisePropertyChanged(NameOf(Me.ObjectSettings))
        End If
      End Set
    End Property

    <OptionalField()>
    Private BenutzergruppeCodesField As System.Collections.Generic.List(Of String)
    <DataMember(Order:=5)>
    Public Property BenutzergruppeCodes() As System.Collections.Generic.List(Of String)
      Get
        Return Me.BenutzergruppeCodesField
      End Get
      Set(value As System.Collections.Generic.List(Of String))
        ' The same reference rule applies to the group code list: only a different List instance
        ' counts as a change.
        If (Object.ReferenceEquals(Me.BenutzergruppeCodesField, value) <> True) Then
          Me.BenutzergruppeCodesField = value
          Me.RaisePropertyChanged(NameOf(Me.BenutzergruppeCodes))
        End If
      End Set
    End Property

    <OptionalField()>
    Private EreignisField As System.Collections.Generic.List(Of EreignisSubSet)
    <DataMember(Order:=6)>
    Public Property Ereignis() As System.Collections.Generic.List(Of EreignisSubSet)
      Get
        Return Me.EreignisField
      End Get
      Set(value As System.Collections.Generic.List(Of EreignisSubSet))
        If (Object.ReferenceEquals(Me.EreignisField, value) <> True) Then
          Me.EreignisField = value
          Me.RaisePropertyChanged(NameOf(Me.Ereignis))
        End If
      End Set
    End Property

    <OptionalField()>
    Private ZahlungsmittelField As System.Collections.Generic.List(Of Zahlungsmittel)
    <DataMember(Order:=7)>
    Public Property Zahlungsmittel() As System.Collections.Generic.List(Of Zahlungsmittel)
      Get
        Return Me.ZahlungsmittelField
      End Get
      Set(value As System.Collections.Generic.List(Of Zahlungsmittel))
        If (Object.ReferenceEquals(Me.ZahlungsmittelField, value) <> True) Then
          Me.ZahlungsmittelField = value
          Me.RaisePropertyChanged(NameOf(Me.Zahlungsmittel))
        End If
      End Set
    End Property

    <OptionalField()>
    Private SourceField As String
    <DataMember(Order:=8)>
    Public Property Source() As String
      Get
        Return Me.SourceField
      End Get
      Set(value As String)
        ' Strings are compared by reference, not by content. Two equal strings held in different
        ' instances count as a change and raise the event.
        If (Object.ReferenceEquals(Me.SourceField, value) <> True) Then
          Me.SourceField = value
          Me.RaisePropertyChanged(NameOf(Me.Source))
        End If
      End Set
    End Property

    <OptionalField()>
    Private ObjectRecordVersionField As Decimal
    <DataMember(Order:=9)>
    Public Property ObjectRecordVersion() As Decimal
      Get
        Return Me.ObjectRecordVersionField
      End Get
      Set(value As Decimal)
        ' Decimal.Equals compares numeric value, so changing 1.0 to 1.00 keeps the stored 1.0 and
        ' raises nothing, while 1.0 to 1.5 stores and notifies.
        If (Me.ObjectRecordVersionField.Equals(value) <> True) Then
          Me.ObjectRecordVersionField = value
          Me.RaisePropertyChanged(NameOf(Me.ObjectRecordVersion))
        End If
      End Set
    End Property

    <OptionalField()>
    Private TimingInfoMessageField As String
    <DataMember(Order:=10)>
    Public Property TimingInfoMessage() As String
      Get
        Return Me.TimingInfoMessageField
      End Get
      Set(value As String)
        ' Like Source, this string setter uses reference comparison, so an equal but separately
        ' built message still raises the event.
        If (Object.ReferenceEquals(Me.TimingInfoMessageField, value) <> True) Then
          Me.TimingInfoMessageField = value
          Me.RaisePropertyChanged(NameOf(Me.TimingInfoMessage))
        End If
      End Set
    End Property

    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' Protected, so a derived class can signal changes for its own members through the same event.
    ''' </summary>
    Protected Sub RaisePropertyChanged(propertyName As String)
      ' In Visual Basic, RaiseEvent does nothing when no handler is attached, so no null check is
      ' needed before raising.
      RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(propertyName))
    End Sub

  End Class

End Namespace
