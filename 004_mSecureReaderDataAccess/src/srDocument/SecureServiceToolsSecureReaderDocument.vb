' Groups a Docs list, a single Product and a Settings list into one data contract exchanged with
' the service. Setters replace whole references and raise PropertyChanged only when a different
' object is assigned. Changes inside a list raise nothing here. Members are written in ordinal
' name order: Docs, Product, Settings.
Namespace srDocument
<System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
 System.Runtime.Serialization.DataContractAttribute(Name:="SecureServiceTools.SecureReaderDocument", [Namespace]:="http://schemas.datacontract.org/2004/07/veldeDor.Library.mDM_Data_Access_6_0_DbCon"),  _
 System.SerializableAttribute()>  _
Public Class SecureServiceToolsSecureReaderDocument
    Inherits Object
    Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
    
    <System.NonSerializedAttribute()>  _
    Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
    
    ''' <summary>
    ''' Stays Nothing when the message omits Docs, since no initializer or constructor creates a
    ''' list; callers must check before iterating.
    ''' </summary>
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private DocsField As System.Collections.Generic.List(Of SecureServiceToolsSecureReaderDocumentDoc)
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private ProductField As SecureServiceToolsSecureReaderDocumentProduct
    
    <System.Runtime.Serialization.OptionalFieldAttribute()>  _
    Private SettingsField As System.Collections.Generic.List(Of SecureServiceToolsSecureReaderDocumentSettings)
    
    ''' <summary>
    ''' Holds message elements beyond Docs, Product and Settings, so reserializing this object
    ''' writes them back.
    ''' </summary>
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
    Public Property Docs() As System.Collections.Generic.List(Of SecureServiceToolsSecureReaderDocumentDoc)
        Get
            Return Me.DocsField
        End Get
        Set
            ' Adding to or removing from the current list raises no event. Only assigning another
            ' List instance does, and assigning the same instance back is ignored.
            If (Object.ReferenceEquals(Me.DocsField, value) <> true) Then
                Me.DocsField = value
                Me.RaisePropertyChanged("Docs")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property Product() As SecureServiceToolsSecureReaderDocumentProduct
        Get
            Return Me.ProductField
        End Get
        Set
            ' Product is held by reference, so edits to its own properties raise events on that
            ' object, not on Product here.
            If (Object.ReferenceEquals(Me.ProductField, value) <> true) Then
                Me.ProductField = value
                Me.RaisePropertyChanged("Product")
            End If
        End Set
    End Property
    
    <System.Runtime.Serialization.DataMemberAttribute()>  _
    Public Property Settings() As System.Collections.Generic.List(Of SecureServiceToolsSecureReaderDocumentSettings)
        Get
            Return Me.SettingsField
        End Get
        Set
            If (Object.ReferenceEquals(Me.SettingsField, value) <> true) Then
                Me.SettingsField = value
                Me.RaisePropertyChanged("Settings")
            End If
        End Set
    End Property
    
    Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
    
    ''' <summary>
    ''' Each setter calls this after storing the new reference, so handlers see the replaced list or
    ''' object.
    ''' </summary>
    Protected Sub RaisePropertyChanged(ByVal propertyName As String)
        RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
    End Sub
End Class
End Namespace
