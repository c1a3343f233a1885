' Carries one product record between client and service as a data contract. Each property wraps a
' private field, and its setter raises PropertyChanged only when the stored value changes.
' Incoming elements that no member declares are kept in ExtensionData and written back on
' reserialization. The DataMember Order values fix the wire sequence: the four unordered members
' come first in ordinal name order (Id, Productnumber, Productyear, Title), then LanguageCodes,
' RevisionNr, Updtime and Sequence for Order 4 to 7.
Namespace srDocument
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="ProductInfo", [Namespace]:="Datas.ProductInfo"),  _
 System.SerializableAttribute()>  _
Public Class ProductInfo
    Inherits Object
    Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
    
    ''' <summary>
    ''' Holds message elements this type does not declare, so reserializing keeps them.
    ''' NonSerialized excludes it from binary runtime serialization, so only the data contract path
    ''' preserves them.
    ''' </summary>
    <System.NonSerializedAttribute()>  _
    Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
    
    ''' <summary>
    ''' OptionalField on this and the following fields lets a binary stream lacking the field still
    ''' deserialize; the field then stays Nothing, or at the type default for value fields.
    ''' </summary>
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private IdField As String
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private ProductnumberField As String
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private ProductyearField As String
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private TitleField As String
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private LanguageCodesField As String
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private RevisionNrField As Integer
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private UpdtimeField As Date
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private SequenceField As Decimal
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
        Get
            Return Me.extensionDataField
        End Get
        Set
            Me.extensionDataField = value
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property Id() As String
        Get
            Return Me.IdField
        End Get
        Set
            ' Strings are compared by reference, not by content. Assigning a different instance
            ' with equal text stores it and raises the event, while assigning Nothing over Nothing
            ' does not.
            If (Object.ReferenceEquals(Me.IdField, value) <> true) Then
                Me.IdField = value
                Me.RaisePropertyChanged("Id")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property Productnumber() As String
        Get
            Return Me.ProductnumberField
        End Get
        Set
            If (Object.ReferenceEquals(Me.ProductnumberField, value) <> true) Then
                Me.ProductnumberField = value
                Me.RaisePropertyChanged("Productnumber")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property Productyear() As String
        Get
            Return Me.ProductyearField
        End Get
        Set
            If (Object.ReferenceEquals(Me.ProductyearField, value) <> true) Then
                Me.ProductyearField = value
                Me.RaisePropertyChanged("Productyear")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property Title() As String
        Get
            Return Me.TitleField
        End Get
        Set
            If (Object.ReferenceEquals(Me.TitleField, value) <> true) Then
                Me.TitleField = value
                Me.RaisePropertyChanged("Title")
            End If
        End Set
    End Property
    
    ''' <summary>
    ''' Order 4 places this after every unordered member. Renaming an unordered member changes its
    ''' alphabetical position among the first four on the wire.
    ''' </summary>
    <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
    Public Property LanguageCodes() As String
        Get
            Return Me.LanguageCodesField
        End Get
        Set
            If (Object.ReferenceEquals(Me.LanguageCodesField, value) <> true) Then
                Me.LanguageCodesField = value
                Me.RaisePropertyChanged("LanguageCodes")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
    Public Property RevisionNr() As Integer
        Get
            Return Me.RevisionNrField
        End Get
        Set
            If (Me.RevisionNrField.Equals(value) <> true) Then
                Me.RevisionNrField = value
                Me.RaisePropertyChanged("RevisionNr")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
    Public Property Updtime() As Date
        Get
            Return Me.UpdtimeField
        End Get
        Set
            ' Date.Equals compares ticks and ignores Kind. A value that differs only in Kind
            ' counts as unchanged, is not stored and raises no event.
            If (Me.UpdtimeField.Equals(value) <> true) Then
                Me.UpdtimeField = value
                Me.RaisePropertyChanged("Updtime")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute(Order:=7)>  _
    Public Property Sequence() As Decimal
        Get
            Return Me.SequenceField
        End Get
        Set
            ' Decimal.Equals compares numeric value, so assigning 1.00 over a stored 1.0 counts as
            ' unchanged. The field keeps its one-digit scale and no event fires.
            If (Me.SequenceField.Equals(value) <> true) Then
                Me.SequenceField = value
                Me.RaisePropertyChanged("Sequence")
            End If
        End Set
    End Property
    
    Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' Each setter calls this after updating the field, so handlers already read the new value.
    ''' With no subscribers, RaiseEvent does nothing.
    ''' </summary>
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class
End Namespace
