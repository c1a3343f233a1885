' Defines the data contracts and async completion arguments a client uses to exchange content
' records, object-group trees and echo replies with a remote service. ContentMinimalSet inherits
' Id, TimingInfoMessage, the change notification and the unknown-member store from
' DataClassMinimalSet. ObjectGroupTreeItem is a separate contract that nests lists of itself to
' form a tree. Each property setter stores the value and raises PropertyChanged only when the
' value differs by the setter's own comparison. The CompletedEventArgs classes wrap the object
' array of a finished call and read typed values from fixed positions in it.
Option Strict On
Option Explicit On


Namespace srContent
    
    ''' <summary>
    ''' Content record contract that extends DataClassMinimalSet with text members. With the
    ''' DataContractSerializer, base members come first: Id, TimingInfoMessage. Then come this
    ''' class's unordered members in alphabetical order: Bezeichnung, Code, Data, SeoBezeichnung.
    ''' Last come the ordered ones by Order number, PositionKey (4) through DynData10 (17). The
    ''' contract Name and Namespace must match what the service sends, or members are not matched on
    ''' reading.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="ContentMinimalSet", [Namespace]:="Datas.ContentMinimalSet"),  _
     System.SerializableAttribute()>  _
    Public Class ContentMinimalSet
        Inherits DataClassMinimalSet
        
        ''' <summary>
        ''' OptionalField lets a formatter-based deserializer accept a stream that lacks this field
        ''' and leave it Nothing, without throwing; the same holds for every field below.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BezeichnungField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CodeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DataField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SeoBezeichnungField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PositionKeyField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StyleField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Bild1PublicUrlField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Bild2PublicUrlField As String
        
        ''' <summary>
        ''' The ten DynData fields are identical string slots, each paired with a property whose
        ''' Order runs from 8 to 17 in field order.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DynData1Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DynData2Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DynData3Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DynData4Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DynData5Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DynData6Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DynData7Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DynData8Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DynData9Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DynData10Field As String
        
        ''' <summary>
        ''' Has no Order, so it is placed among the unordered members before PositionKey, in
        ''' alphabetical position ahead of Code, Data and SeoBezeichnung.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Bezeichnung() As String
            Get
                Return Me.BezeichnungField
            End Get
            Set
                ' Compares references, not text. Assigning a new string instance that holds the
                ' same characters still replaces the field and raises the event. Assigning the
                ' very same instance, or Nothing when the field is already Nothing, changes
                ' nothing and raises nothing.
                If (Object.ReferenceEquals(Me.BezeichnungField, value) <> true) Then
                    Me.BezeichnungField = value
                    ' Uses the Protected helper of DataClassMinimalSet because the event itself is
                    ' declared in the base class. The name passed must spell the property exactly
                    ' for binding listeners to react.
                    Me.RaisePropertyChanged("Bezeichnung")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Code() As String
            Get
                Return Me.CodeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CodeField, value) <> true) Then
                    Me.CodeField = value
                    Me.RaisePropertyChanged("Code")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Data() As String
            Get
                Return Me.DataField
            End Get
            Set
                If (Object.ReferenceEquals(Me.DataField, value) <> true) Then
                    Me.DataField = value
                    Me.RaisePropertyChanged("Data")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SeoBezeichnung() As String
            Get
                Return Me.SeoBezeichnungField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SeoBezeichnungField, value) <> true) Then
                    Me.SeoBezeichnungField = value
                    Me.RaisePropertyChanged("SeoBezeichnung")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 4 is the lowest Order in this class. It still follows Id, TimingInfoMessage and
        ''' the four unordered members when written, because members with an Order always come after
        ''' those without one.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
        Public Property PositionKey() As String
            Get
                Return Me.PositionKeyField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PositionKeyField, value) <> true) Then
                    Me.PositionKeyField = value
                    Me.RaisePropertyChanged("PositionKey")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
        Public Property Style() As String
            Get
                Return Me.StyleField
            End Get
            Set
                If (Object.ReferenceEquals(Me.StyleField, value) <> true) Then
                    Me.StyleField = value
                    Me.RaisePropertyChanged("Style")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
        Public Property Bild1PublicUrl() As String
            Get
                Return Me.Bild1PublicUrlField
            End Get
            Set
                If (Object.ReferenceEquals(Me.Bild1PublicUrlField, value) <> true) Then
                    Me.Bild1PublicUrlField = value
                    Me.RaisePropertyChanged("Bild1PublicUrl")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=7)>  _
        Public Property Bild2PublicUrl() As String
            Get
                Return Me.Bild2PublicUrlField
            End Get
            Set
                If (Object.ReferenceEquals(Me.Bild2PublicUrlField, value) <> true) Then
                    Me.Bild2PublicUrlField = value
                    Me.RaisePropertyChanged("Bild2PublicUrl")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 8 to 17 for DynData1 to DynData10 keeps the ten slots in numeric sequence on the
        ''' wire. Alphabetical sorting would otherwise put DynData10 before DynData2.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)>  _
        Public Property DynData1() As String
            Get
                Return Me.DynData1Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.DynData1Field, value) <> true) Then
                    Me.DynData1Field = value
                    Me.RaisePropertyChanged("DynData1")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=9)>  _
        Public Property DynData2() As String
            Get
                Return Me.DynData2Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.DynData2Field, value) <> true) Then
                    Me.DynData2Field = value
                    Me.RaisePropertyChanged("DynData2")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=10)>  _
        Public Property DynData3() As String
            Get
                Return Me.DynData3Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.DynData3Field, value) <> true) Then
                    Me.DynData3Field = value
                    Me.RaisePropertyChanged("DynData3")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=11)>  _
        Public Property DynData4() As String
            Get
                Return Me.DynData4Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.DynData4Field, value) <> true) Then
                    Me.DynData4Field = value
                    Me.RaisePropertyChanged("DynData4")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=12)>  _
        Public Property DynData5() As String
            Get
                Return Me.DynData5Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.DynData5Field, value) <> true) Then
                    Me.DynData5Field = value
                    Me.RaisePropertyChanged("DynData5")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=13)>  _
        Public Property DynData6() As String
            Get
                Return Me.DynData6Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.DynData6Field, value) <> true) Then
                    Me.DynData6Field = value
                    Me.RaisePropertyChanged("DynData6")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=14)>  _
        Public Property DynData7() As String
            Get
                Return Me.DynData7Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.DynData7Field, value) <> true) Then
                    Me.DynData7Field = value
                    Me.RaisePropertyChanged("DynData7")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=15)>  _
        Public Property DynData8() As String
            Get
                Return Me.DynData8Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.DynData8Field, value) <> true) Then
                    Me.DynData8Field = value
                    Me.RaisePropertyChanged("DynData8")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=16)>  _
        Public Property DynData9() As String
            Get
                Return Me.DynData9Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.DynData9Field, value) <> true) Then
                    Me.DynData9Field = value
                    Me.RaisePropertyChanged("DynData9")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Highest Order of the contract, so DynData10 is always the last member written for a
        ''' ContentMinimalSet.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=17)>  _
        Public Property DynData10() As String
            Get
                Return Me.DynData10Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.DynData10Field, value) <> true) Then
                    Me.DynData10Field = value
                    Me.RaisePropertyChanged("DynData10")
                End If
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Base contract holding Id and TimingInfoMessage plus the shared notification and extension
    ''' machinery. KnownType(ContentMinimalSet) lets the serializer read or write a
    ''' ContentMinimalSet wherever a DataClassMinimalSet is declared. Without it, a derived instance
    ''' in such a slot is rejected during serialization. Adding another derived contract requires
    ''' another KnownType entry here.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="DataClassMinimalSet", [Namespace]:="http://schemas.datacontract.org/2004/07/veldeDor.Library.mDM_Data_Access_6_0_Db"& _ 
        "Con"),  _
     System.SerializableAttribute(),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(ContentMinimalSet))>  _
    Public Class DataClassMinimalSet
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Kept out of formatter-based serialization. It only carries members captured by the
        ''' DataContractSerializer, which fills it through ExtensionData.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Stays Nothing when the incoming payload has no Id member, since neither a constructor
        ''' nor an initializer sets it.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IdField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TimingInfoMessageField As String
        
        ''' <summary>
        ''' On reading, the DataContractSerializer puts members it does not recognise here. On
        ''' writing, it emits them again, so a round trip through this client keeps members the
        ''' service added later. Browsable(False) hides the property from designer property grids.
        ''' </summary>
        <System.ComponentModel.BrowsableAttribute(false)>  _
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
                ' Reference comparison as in the derived class. A new Id string equal in text to
                ' the old one still raises PropertyChanged("Id").
                If (Object.ReferenceEquals(Me.IdField, value) <> true) Then
                    Me.IdField = value
                    Me.RaisePropertyChanged("Id")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property TimingInfoMessage() As String
            Get
                Return Me.TimingInfoMessageField
            End Get
            Set
                ' Same reference rule for TimingInfoMessage. Setting it to a freshly built string
                ' on each call raises the event every time.
                If (Object.ReferenceEquals(Me.TimingInfoMessageField, value) <> true) Then
                    Me.TimingInfoMessageField = value
                    Me.RaisePropertyChanged("TimingInfoMessage")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Single event for the whole hierarchy. Derived setters reach it only through
        ''' RaisePropertyChanged, because VB lets only the declaring class raise an event.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' Raising with no subscribers does nothing. During deserialization the setters call this
        ''' too, but the object is new and no handler can be attached yet.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Tree node contract whose ParentObjectGroupItems and ChildObjectGroupItems lists hold further
    ''' nodes of the same type, so one node can carry a nested tree. It also carries Short and
    ''' Boolean option members alongside the node data. The contract does not preserve object
    ''' references, so a node reachable from itself, for example through a child's parent list,
    ''' forms a cycle the DataContractSerializer refuses to write.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="ObjectGroupTreeItem", [Namespace]:="Datas.ObjectGroupTreeItem"),  _
     System.SerializableAttribute()>  _
    Public Class ObjectGroupTreeItem
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Value-type fields fall back to 0 or False when the payload omits them, because
        ''' deserialization assigns only the members present.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LevelField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ObjectGroupField As ObjectGroup
        
        ''' <summary>
        ''' Both list fields may stay Nothing when the payload has no list, so readers must check
        ''' before enumerating.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ParentObjectGroupItemsField As System.Collections.Generic.List(Of ObjectGroupTreeItem)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ChildObjectGroupItemsField As System.Collections.Generic.List(Of ObjectGroupTreeItem)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LanguageIdField As Short
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OnlyActivesField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OnlyWithObjectGroupsContentsOrProductsField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IncludeActiveChildContentsField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TypeField As Short
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IsLockedField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MaxLevelDepthField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IncludeParentsField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IncludeChildsField As Boolean
        
        <System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Unordered, like ObjectGroup and ParentObjectGroupItems. The three are written first in
        ''' alphabetical order: Level, ObjectGroup, ParentObjectGroupItems. ChildObjectGroupItems
        ''' (Order 3) through IncludeChilds (Order 12) follow.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Level() As Integer
            Get
                Return Me.LevelField
            End Get
            Set
                ' Value comparison for Integer: setting 3 over 3 raises nothing, while 3 to 4
                ' stores and raises PropertyChanged("Level").
                If (Me.LevelField.Equals(value) <> true) Then
                    Me.LevelField = value
                    Me.RaisePropertyChanged("Level")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ObjectGroup() As ObjectGroup
            Get
                Return Me.ObjectGroupField
            End Get
            Set
                ' Reference comparison on an ObjectGroup instance. A different instance with
                ' identical contents still counts as a change.
                If (Object.ReferenceEquals(Me.ObjectGroupField, value) <> true) Then
                    Me.ObjectGroupField = value
                    Me.RaisePropertyChanged("ObjectGroup")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Replacing the list with another instance raises the event. Adding or removing items in
        ''' the existing list does not, because only the reference is compared.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ParentObjectGroupItems() As System.Collections.Generic.List(Of ObjectGroupTreeItem)
            Get
                Return Me.ParentObjectGroupItemsField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ParentObjectGroupItemsField, value) <> true) Then
                    Me.ParentObjectGroupItemsField = value
                    Me.RaisePropertyChanged("ParentObjectGroupItems")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Same list rule as the parent list. Order 3 places this list after the three unordered
        ''' members even though its Order is below any member of the other contracts here.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
        Public Property ChildObjectGroupItems() As System.Collections.Generic.List(Of ObjectGroupTreeItem)
            Get
                Return Me.ChildObjectGroupItemsField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ChildObjectGroupItemsField, value) <> true) Then
                    Me.ChildObjectGroupItemsField = value
                    Me.RaisePropertyChanged("ChildObjectGroupItems")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Short is compared by value, so only an actual numeric change raises
        ''' PropertyChanged("LanguageId").
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
        Public Property LanguageId() As Short
            Get
                Return Me.LanguageIdField
            End Get
            Set
                If (Me.LanguageIdField.Equals(value) <> true) Then
                    Me.LanguageIdField = value
                    Me.RaisePropertyChanged("LanguageId")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' The Boolean members from here through IncludeChilds all follow the same pattern. The
        ''' event fires only on a True/False flip, and an absent member reads as False.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
        Public Property OnlyActives() As Boolean
            Get
                Return Me.OnlyActivesField
            End Get
            Set
                If (Me.OnlyActivesField.Equals(value) <> true) Then
                    Me.OnlyActivesField = value
                    Me.RaisePropertyChanged("OnlyActives")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
        Public Property OnlyWithObjectGroupsContentsOrProducts() As Boolean
            Get
                Return Me.OnlyWithObjectGroupsContentsOrProductsField
            End Get
            Set
                If (Me.OnlyWithObjectGroupsContentsOrProductsField.Equals(value) <> true) Then
                    Me.OnlyWithObjectGroupsContentsOrProductsField = value
                    Me.RaisePropertyChanged("OnlyWithObjectGroupsContentsOrProducts")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=7)>  _
        Public Property IncludeActiveChildContents() As Boolean
            Get
                Return Me.IncludeActiveChildContentsField
            End Get
            Set
                If (Me.IncludeActiveChildContentsField.Equals(value) <> true) Then
                    Me.IncludeActiveChildContentsField = value
                    Me.RaisePropertyChanged("IncludeActiveChildContents")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Type is a Short stored as given; the setter does no range checks, so any Short value
        ''' passes through.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)>  _
        Public Property Type() As Short
            Get
                Return Me.TypeField
            End Get
            Set
                If (Me.TypeField.Equals(value) <> true) Then
                    Me.TypeField = value
                    Me.RaisePropertyChanged("Type")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=9)>  _
        Public Property IsLocked() As Boolean
            Get
                Return Me.IsLockedField
            End Get
            Set
                If (Me.IsLockedField.Equals(value) <> true) Then
                    Me.IsLockedField = value
                    Me.RaisePropertyChanged("IsLocked")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Stored without bounds checks; zero or negative values are accepted and serialized as
        ''' they are.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=10)>  _
        Public Property MaxLevelDepth() As Integer
            Get
                Return Me.MaxLevelDepthField
            End Get
            Set
                If (Me.MaxLevelDepthField.Equals(value) <> true) Then
                    Me.MaxLevelDepthField = value
                    Me.RaisePropertyChanged("MaxLevelDepth")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=11)>  _
        Public Property IncludeParents() As Boolean
            Get
                Return Me.IncludeParentsField
            End Get
            Set
                If (Me.IncludeParentsField.Equals(value) <> true) Then
                    Me.IncludeParentsField = value
                    Me.RaisePropertyChanged("IncludeParents")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Order 12 makes IncludeChilds the last member written for an ObjectGroupTreeItem.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=12)>  _
        Public Property IncludeChilds() As Boolean
            Get
                Return Me.IncludeChildsField
            End Get
            Set
                If (Me.IncludeChildsField.Equals(value) <> true) Then
                    Me.IncludeChildsField = value
                    Me.RaisePropertyChanged("IncludeChilds")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Separate from DataClassMinimalSet's event, since this class does not inherit that base.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Completion arguments for the echo call. The single result is read from position 0 of the
    ''' result array as a DateTime.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class ECHOCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Holds the caller's array itself, not a copy, so later changes to that array show through
        ''' Result.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' Exception, cancellation flag and user state go to AsyncCompletedEventArgs, which uses
        ''' them in RaiseExceptionIfNecessary.
        ''' </summary>
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property Result() As System.DateTime
            Get
                ' Throws before touching results if the call failed or was cancelled: a
                ' TargetInvocationException wrapping Error, or InvalidOperationException on
                ' cancellation. Reading Result is therefore only valid after a successful call.
                Me.RaiseExceptionIfNecessary
                ' Unboxes position 0; an array with no element there throws
                ' IndexOutOfRangeException.
                Return CType(Me.results(0),System.DateTime)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments whose result array carries a message string at position 0 and a
    ''' ContentSimple list at position 1; the other list-returning classes below use the same two
    ''' positions.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class GetContentSimpleByLanguageCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Guarded by the same failure check as Result, so even the message cannot be read after an
        ''' error or cancellation.
        ''' </summary>
        Public ReadOnly Property returnMsg() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Position 0 must hold a String or Nothing, otherwise the cast throws
                ' InvalidCastException.
                Return CType(Me.results(0),String)
            End Get
        End Property
        
        Public ReadOnly Property Result() As System.Collections.Generic.List(Of ContentSimple)
            Get
                Me.RaiseExceptionIfNecessary
                ' Position 1 holds the list reference as delivered; callers receive that same
                ' list, not a copy.
                Return CType(Me.results(1),System.Collections.Generic.List(Of ContentSimple))
            End Get
        End Property
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class GetContentSimpleCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        ''' <summary>
        ''' The positions read below are fixed, so the code filling results must place the message
        ''' first and the list second.
        ''' </summary>
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property returnMsg() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
        
        Public ReadOnly Property Result() As System.Collections.Generic.List(Of ContentSimple)
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),System.Collections.Generic.List(Of ContentSimple))
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Same layout as the content arguments, but position 1 is read as a list of
    ''' ObjectGroupTreeItem, the roots of the returned trees.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class GetObjectGroupsTreeCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property returnMsg() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
        
        Public ReadOnly Property Result() As System.Collections.Generic.List(Of ObjectGroupTreeItem)
            Get
                Me.RaiseExceptionIfNecessary
                ' The nodes returned can carry nested parent and child lists that may be Nothing,
                ' so walking the tree needs null checks at each level.
                Return CType(Me.results(1),System.Collections.Generic.List(Of ObjectGroupTreeItem))
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Message at position 0 and a Content list at position 1, read with the same failure guard.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class GetContentCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property returnMsg() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
        
        Public ReadOnly Property Result() As System.Collections.Generic.List(Of Content)
            Get
                Me.RaiseExceptionIfNecessary
                ' A list of any other element type at position 1 makes this cast throw
                ' InvalidCastException.
                Return CType(Me.results(1),System.Collections.Generic.List(Of Content))
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Language-specific variant with the same two-position layout as GetContentCompletedEventArgs.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class GetContentByLanguageCompletedEventArgs
        Inherits System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property returnMsg() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
        
        ''' <summary>
        ''' Checks Error and Cancelled through RaiseExceptionIfNecessary before casting position 1
        ''' to a Content list.
        ''' </summary>
        Public ReadOnly Property Result() As System.Collections.Generic.List(Of Content)
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),System.Collections.Generic.List(Of Content))
            End Get
        End Property
    End Class
End Namespace
