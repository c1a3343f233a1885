' Bundles a license contract with its owner, its client and article lists, billing and delivery
' addresses and a timing message into one data contract. Each property setter stores a new value
' only when it differs from the current one, then raises PropertyChanged with the property's name,
' so bound views refresh only on real changes. ExtensionData keeps elements the contract does not
' know, so they survive a read followed by a resend.
Option Strict On
Option Explicit On

Namespace srLizenz


''' <summary>
''' The DataContract name and namespace set the element names on the wire; Serializable additionally
''' allows binary serialization of the fields below.
''' </summary>
<Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
 Global.System.Runtime.Serialization.DataContractAttribute(Name:="Lizenz_VertragSet", [Namespace]:="Datas.Lizenz_VertragSet"),  _
 Global.System.SerializableAttribute()>  _
Public Class Lizenz_VertragSet
    Inherits Object
    Implements Global.System.Runtime.Serialization.IExtensibleDataObject, Global.System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' Excluded from binary serialization; data contract deserialization fills it through the
    ''' ExtensionData property instead.
    ''' </summary>
    <Global.System.NonSerializedAttribute()>  _
    Private extensionDataField As Global.System.Runtime.Serialization.ExtensionDataObject
    
    ''' <summary>
    ''' OptionalField lets binary deserialization succeed when a stream lacks this field, which then
    ''' keeps its default: False here and Nothing for the reference fields.
    ''' </summary>
    <Global.System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private ReturnOnlyActiveObjectsField As Boolean
    
    <Global.System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private LizenzVertragField As Lizenz_Vertrag
    
    <Global.System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private OwnerField As BenutzerSet
    
    <Global.System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private LizenzClientsField As Global.System.Collections.Generic.List(Of Lizenz_ClientSet)
    
    <Global.System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private LizenzArticlesField As Global.System.Collections.Generic.List(Of Lizenz_Artikel)
    
    <Global.System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private AdresseFactureField As Adresse
    
    <Global.System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private AdresseDeliveryField As Adresse
    
    <Global.System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private TimingInfoMessageField As String
    
    <Global.System.ComponentModel.BrowsableAttribute(false)>  _
    Public Property ExtensionData() As Global.System.Runtime.Serialization.ExtensionDataObject Implements Global.System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
        Get
            Return Me.extensionDataField
        End Get
        Set
            Me.extensionDataField = value
        End Set
    End Property
    
    ''' <summary>
    ''' No Order is given, so under data contract rules this member is written before the ordered
    ''' members 1 to 7.
    ''' </summary>
    <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property ReturnOnlyActiveObjects() As Boolean
        Get
            Return Me.ReturnOnlyActiveObjectsField
        End Get
        Set
            ' Value comparison: setting the same Boolean again raises no event.
            If (Me.ReturnOnlyActiveObjectsField.Equals(value) <> true) Then
                Me.ReturnOnlyActiveObjectsField = value
                Me.RaisePropertyChanged("ReturnOnlyActiveObjects")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute(Order:=1)>  _
    Public Property LizenzVertrag() As Lizenz_Vertrag
        Get
            Return Me.LizenzVertragField
        End Get
        Set
            ' Compares references, not contents. Assigning a different instance with equal data
            ' still raises the event, while changing the existing object in place raises none.
            If (Object.ReferenceEquals(Me.LizenzVertragField, value) <> true) Then
                Me.LizenzVertragField = value
                Me.RaisePropertyChanged("LizenzVertrag")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
    Public Property Owner() As BenutzerSet
        Get
            Return Me.OwnerField
        End Get
        Set
            If (Object.ReferenceEquals(Me.OwnerField, value) <> true) Then
                Me.OwnerField = value
                Me.RaisePropertyChanged("Owner")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
    Public Property LizenzClients() As Global.System.Collections.Generic.List(Of Lizenz_ClientSet)
        Get
            Return Me.LizenzClientsField
        End Get
        Set
            ' Replacing the list raises LizenzClients, but adding or removing items in the current
            ' list raises nothing here.
            If (Object.ReferenceEquals(Me.LizenzClientsField, value) <> true) Then
                Me.LizenzClientsField = value
                Me.RaisePropertyChanged("LizenzClients")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
    Public Property LizenzArticles() As Global.System.Collections.Generic.List(Of Lizenz_Artikel)
        Get
            Return Me.LizenzArticlesField
        End Get
        Set
            If (Object.ReferenceEquals(Me.LizenzArticlesField, value) <> true) Then
                Me.LizenzArticlesField = value
                Me.RaisePropertyChanged("LizenzArticles")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
    Public Property AdresseFacture() As Adresse
        Get
            Return Me.AdresseFactureField
        End Get
        Set
            If (Object.ReferenceEquals(Me.AdresseFactureField, value) <> true) Then
                Me.AdresseFactureField = value
                Me.RaisePropertyChanged("AdresseFacture")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
    Public Property AdresseDelivery() As Adresse
        Get
            Return Me.AdresseDeliveryField
        End Get
        Set
            If (Object.ReferenceEquals(Me.AdresseDeliveryField, value) <> true) Then
                Me.AdresseDeliveryField = value
                Me.RaisePropertyChanged("AdresseDelivery")
            End If
        End Set
    End Property
    
    <Global.System.Runtime.Serialization.DataMemberAttribute(Order:=7)>  _
    Public Property TimingInfoMessage() As String
        Get
            Return Me.TimingInfoMessageField
        End Get
        Set
            ' Strings are compared by reference too, so equal text held in a different string
            ' instance still raises PropertyChanged.
            If (Object.ReferenceEquals(Me.TimingInfoMessageField, value) <> true) Then
                Me.TimingInfoMessageField = value
                Me.RaisePropertyChanged("TimingInfoMessage")
            End If
        End Set
    End Property
    
    Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' RaiseEvent does nothing when no handler is attached, so the setters can call this without a
    ''' check.
    ''' </summary>
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class
End Namespace
