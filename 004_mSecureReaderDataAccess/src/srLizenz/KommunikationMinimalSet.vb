' Defines a serializable data contract holding a few strings and a decimal version number, each
' behind a property. Each setter stores a new value and calls the inherited RaisePropertyChanged
' with the property's name, but only when the value differs from the stored one. The attributes
' fix the contract's name and namespace.
Imports System.Runtime.Serialization

Namespace srLizenz
<Serializable(),
 DebuggerStepThrough(),
 System.CodeDom.Compiler.GeneratedCode("System.Runtime.Serialization", "4.0.0.0"),
 DataContract(Name:="KommunikationMinimalSet", [Namespace]:="Datas.KommunikationMinimalSet")>
Partial Public Class KommunikationMinimalSet
    Inherits DataClassMinimalSet

    ''' <summary>
    ''' OptionalField lets formatter-based deserialization accept data that lacks these fields,
    ''' leaving them Nothing or zero.
    ''' </summary>
    <OptionalField()>
    Private TypeField As String
    <OptionalField()>
    Private TypeTitleField As String
    <OptionalField()>
    Private BezeichnungField As String
    <OptionalField()>
    Private LinkField As String
    <OptionalField()>
    Private ParentIdField As String
    <OptionalField()>
    Private FremdIdField As String
    <OptionalField()>
    Private ObjectRecordVersionField As Decimal

    ''' <summary>
    ''' The parameterless constructor leaves every field at its default: strings Nothing, version 0.
    ''' </summary>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Type and TypeTitle carry no Order, so the data contract serializer writes them after any
    ''' base-class members and before the members numbered 2 to 6.
    ''' </summary>
    <DataMember()>
    Public Property [Type]() As String
        Get
            Return TypeField
        End Get
        Set(value As String)
            ' The check is by reference, so assigning an equal string held in a different instance
            ' still raises a notification, while assigning the same instance, or Nothing over
            ' Nothing, does not.
            If Not Object.ReferenceEquals(TypeField, value) Then
                TypeField = value
                RaisePropertyChanged("Type")
            End If
        End Set
    End Property

    <DataMember()>
    Public Property TypeTitle() As String
        Get
            Return TypeTitleField
        End Get
        Set(value As String)
            If Not Object.ReferenceEquals(TypeTitleField, value) Then
                TypeTitleField = value
                RaisePropertyChanged("TypeTitle")
            End If
        End Set
    End Property

    <DataMember(Order:=2)>
    Public Property Bezeichnung() As String
        Get
            Return BezeichnungField
        End Get
        Set(value As String)
            If Not Object.ReferenceEquals(BezeichnungField, value) Then
                BezeichnungField = value
                RaisePropertyChanged("Bezeichnung")
            End If
        End Set
    End Property

    <DataMember(Order:=3)>
    Public Property Link() As String
        Get
            Return LinkField
        End Get
        Set(value As String)
            If Not Object.ReferenceEquals(LinkField, value) Then
                LinkField = value
                RaisePropertyChanged("Link")
            End If
        End Set
    End Property

    <DataMember(Order:=4)>
    Public Property ParentId() As String
        Get
            Return ParentIdField
        End Get
        Set(value As String)
            If Not Object.ReferenceEquals(ParentIdField, value) Then
                ParentIdField = value
                RaisePropertyChanged("ParentId")
            End If
        End Set
    End Property

    <DataMember(Order:=5)>
    Public Property FremdId() As String
        Get
            Return FremdIdField
        End Get
        Set(value As String)
            If Not Object.ReferenceEquals(FremdIdField, value) Then
                FremdIdField = value
                RaisePropertyChanged("FremdId")
            End If
        End Set
    End Property

    <DataMember(Order:=6)>
    Public Property ObjectRecordVersion() As Decimal
        Get
            Return ObjectRecordVersionField
        End Get
        Set(value As Decimal)
            ' Unlike the string properties, the decimal is compared by value, so setting 1.0 over
            ' 1 raises no notification because Decimal.Equals treats them as equal.
            If Not ObjectRecordVersionField.Equals(value) Then
                ObjectRecordVersionField = value
                RaisePropertyChanged("ObjectRecordVersion")
            End If
        End Set
    End Property

End Class

End Namespace
