' Defines the records that DataContractSerializer reads and writes: a base class holding the
' fields every record shares, and two derived classes, ObjectGroup and ContentSimple, that add
' their own members. Every property keeps its value in a private backing field. Its setter stores
' a new value only when it differs from the current one, then calls RaisePropertyChanged, so bound
' listeners see each accepted change once. The DataMember Order values and the class hierarchy set
' the element sequence on the wire, and base-class members always come before derived ones.
' ExtensionData keeps any incoming elements the contract does not declare, so an object that is
' read and then written again still carries them.
Option Strict Off
Option Explicit On

Imports System
Imports System.Runtime.Serialization

Namespace srContent
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="DataClass", [Namespace]:="http://schemas.datacontract.org/2004/07/veldeDor.Library.mDM_Data_Acc"& _ 
        "ess_6_0_DbCon"),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(ObjectGroup)),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(Content)),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(ContentSimple))>  _
    Partial Public Class DataClass
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' NonSerialized keeps this field out of the field-by-field formatting that the
        ''' Serializable attribute enables. Its contents reach the wire only through ExtensionData,
        ''' when DataContractSerializer writes the object back out.
        ''' </summary>
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' OptionalField on this and every backing field below lets field-based formatters accept a
        ''' stream that lacks the field. The field then keeps its type's default, here Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TimingInfoField As String
        
        ''' <summary>
        ''' Integer backing fields start at 0. DataMember leaves EmitDefaultValue on, so an object
        ''' whose ObjectTypeId was never set still writes an element with 0 rather than omitting it.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ObjectTypeIdField As Integer
        
        ''' <summary>
        ''' Reference-typed backing fields like this one start as Nothing, and
        ''' DataContractSerializer writes Nothing as a nil element instead of leaving it out.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private KeyField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IdField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LanguageIdField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatusField As Integer
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UpdUserField As String
        
        ''' <summary>
        ''' Date fields default to Date.MinValue. A record whose UpdTime was never filled carries
        ''' that value across the wire, where it cannot be told apart from a real timestamp with the
        ''' same value.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UpdTimeField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UpdServerField As String
        
        ''' <summary>
        ''' CrTimeField, like every Date field here, stores whatever Kind the assigned value
        ''' carries; nothing converts it to UTC or to local time.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CrTimeField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FremdIdField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SourceField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Source_ChangedateField As Date
        
        ''' <summary>
        ''' IdShortField, IdBestField and IdBestForUrlField are declared in this sequence, but the
        ''' Order values on the properties, not the field declarations, set the wire sequence.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IdShortField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IdBestField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IdBestForUrlField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ObjectNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UpdtimeObjectNameField As Date
        
        ''' <summary>
        ''' A Boolean field defaults to False, so an absent IsMultilingual element reads the same as
        ''' an explicit False.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IsMultilingualField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LanguageCodeField As String
        
        ''' <summary>
        ''' Holds the elements of an incoming message that match no DataMember of the runtime type.
        ''' DataContractSerializer fills it while reading and writes its contents again while
        ''' writing, so a received object that is sent back out keeps members this contract does not
        ''' declare. Setting it raises no PropertyChanged.
        ''' </summary>
        Public Property ExtensionData() As System.Runtime.Serialization.ExtensionDataObject Implements System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' TimingInfo has no Order, and DataContractSerializer writes members without an Order
        ''' before the ordered ones. TimingInfo is therefore the first DataClass element on the
        ''' wire, ahead of ObjectTypeId at Order 1.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property TimingInfo() As String
            Get
                Return Me.TimingInfoField
            End Get
            Set
                ' String setters compare references, not text. Assigning a new string instance
                ' with the same characters still stores it and raises PropertyChanged. Assigning
                ' the instance already held, or Nothing over Nothing, does nothing. Nothing and an
                ' empty string are different references, so switching between them counts as a
                ' change.
                If (Object.ReferenceEquals(Me.TimingInfoField, value) <> true) Then
                    Me.TimingInfoField = value
                    Me.RaisePropertyChanged("TimingInfo")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Within DataClass, the ordered members are written by ascending Order, from ObjectTypeId
        ''' at 1 through LanguageCode at 19. Changing an Order value changes the element sequence
        ''' the other side receives.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=1)>  _
        Public Property ObjectTypeId() As Integer
            Get
                Return Me.ObjectTypeIdField
            End Get
            Set
                ' Value-typed setters use Equals, which compares values. Setting ObjectTypeId to 5
                ' when it already holds 5 raises no event, while changing 5 to 6 stores 6 and
                ' raises one event for "ObjectTypeId".
                If (Me.ObjectTypeIdField.Equals(value) <> true) Then
                    Me.ObjectTypeIdField = value
                    Me.RaisePropertyChanged("ObjectTypeId")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Key is a plain string with no validation; any text, empty or Nothing, is accepted and
        ''' serialized as given.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
        Public Property Key() As String
            Get
                Return Me.KeyField
            End Get
            Set
                ' During deserialization DataContractSerializer assigns values through these
                ' setters, so each incoming value that differs from the field's current value also
                ' passes through RaisePropertyChanged.
                If (Object.ReferenceEquals(Me.KeyField, value) <> true) Then
                    Me.KeyField = value
                    Me.RaisePropertyChanged("Key")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Id at Order 3 is written after Key (2) and before LanguageId (4). Order values only need
        ''' to rise, and gaps between them are allowed.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
        Public Property Id() As String
            Get
                Return Me.IdField
            End Get
            Set
                If (Object.ReferenceEquals(Me.IdField, value) <> true) Then
                    Me.IdField = value
                    Me.RaisePropertyChanged("Id")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' LanguageId and LanguageCode are independent fields; setting one leaves the other
        ''' unchanged.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
        Public Property LanguageId() As Integer
            Get
                Return Me.LanguageIdField
            End Get
            Set
                ' Setting LanguageId to 0 on a new object matches the default 0, so nothing is
                ' stored and no event is raised.
                If (Me.LanguageIdField.Equals(value) <> true) Then
                    Me.LanguageIdField = value
                    Me.RaisePropertyChanged("LanguageId")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Status is an unrestricted Integer; the setter accepts any value, including negatives.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
        Public Property Status() As Integer
            Get
                Return Me.StatusField
            End Get
            Set
                ' Any differing Integer counts as a change, so setting Status 1, then 2, then 1
                ' raises two events even though the value ends where it started.
                If (Me.StatusField.Equals(value) <> true) Then
                    Me.StatusField = value
                    Me.RaisePropertyChanged("Status")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' UpdUser, UpdTime and UpdServer are set independently; no setter here fills the others or
        ''' stamps a time.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
        Public Property UpdUser() As String
            Get
                Return Me.UpdUserField
            End Get
            Set
                If (Object.ReferenceEquals(Me.UpdUserField, value) <> true) Then
                    Me.UpdUserField = value
                    Me.RaisePropertyChanged("UpdUser")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=7)>  _
        Public Property UpdTime() As Date
            Get
                Return Me.UpdTimeField
            End Get
            Set
                ' Date.Equals compares ticks only, not Kind. Replacing a Local value with a Utc
                ' value of the same ticks raises no event and keeps the old Kind, which is what
                ' then goes onto the wire.
                If (Me.UpdTimeField.Equals(value) <> true) Then
                    Me.UpdTimeField = value
                    Me.RaisePropertyChanged("UpdTime")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)>  _
        Public Property UpdServer() As String
            Get
                Return Me.UpdServerField
            End Get
            Set
                If (Object.ReferenceEquals(Me.UpdServerField, value) <> true) Then
                    Me.UpdServerField = value
                    Me.RaisePropertyChanged("UpdServer")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' CrTime is independent of UpdTime, and nothing here checks that one comes before the
        ''' other.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=9)>  _
        Public Property CrTime() As Date
            Get
                Return Me.CrTimeField
            End Get
            Set
                ' Setting CrTime to Date.MinValue on a new object compares equal to the default
                ' and raises nothing.
                If (Me.CrTimeField.Equals(value) <> true) Then
                    Me.CrTimeField = value
                    Me.RaisePropertyChanged("CrTime")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=10)>  _
        Public Property FremdId() As String
            Get
                Return Me.FremdIdField
            End Get
            Set
                If (Object.ReferenceEquals(Me.FremdIdField, value) <> true) Then
                    Me.FremdIdField = value
                    Me.RaisePropertyChanged("FremdId")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Source and Source_Changedate are separate members; setting Source does not touch the
        ''' date.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=11)>  _
        Public Property Source() As String
            Get
                Return Me.SourceField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SourceField, value) <> true) Then
                    Me.SourceField = value
                    Me.RaisePropertyChanged("Source")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Source_Changedate (Order 12) follows Source (Order 11) on the wire because of their
        ''' Order values, not their names.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=12)>  _
        Public Property Source_Changedate() As Date
            Get
                Return Me.Source_ChangedateField
            End Get
            Set
                ' Date equality is exact to the tick, so two timestamps one tick apart count as a
                ' change and raise an event.
                If (Me.Source_ChangedateField.Equals(value) <> true) Then
                    Me.Source_ChangedateField = value
                    Me.RaisePropertyChanged("Source_Changedate")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' IdShort, IdBest and IdBestForUrl are three independent strings. No setter here derives
        ''' one from another, so each holds only what was assigned or received.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=13)>  _
        Public Property IdShort() As String
            Get
                Return Me.IdShortField
            End Get
            Set
                If (Object.ReferenceEquals(Me.IdShortField, value) <> true) Then
                    Me.IdShortField = value
                    Me.RaisePropertyChanged("IdShort")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=14)>  _
        Public Property IdBest() As String
            Get
                Return Me.IdBestField
            End Get
            Set
                If (Object.ReferenceEquals(Me.IdBestField, value) <> true) Then
                    Me.IdBestField = value
                    Me.RaisePropertyChanged("IdBest")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=15)>  _
        Public Property IdBestForUrl() As String
            Get
                Return Me.IdBestForUrlField
            End Get
            Set
                If (Object.ReferenceEquals(Me.IdBestForUrlField, value) <> true) Then
                    Me.IdBestForUrlField = value
                    Me.RaisePropertyChanged("IdBestForUrl")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' ObjectName and UpdtimeObjectName are separate; setting ObjectName leaves
        ''' UpdtimeObjectName unchanged.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=16)>  _
        Public Property ObjectName() As String
            Get
                Return Me.ObjectNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ObjectNameField, value) <> true) Then
                    Me.ObjectNameField = value
                    Me.RaisePropertyChanged("ObjectName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=17)>  _
        Public Property UpdtimeObjectName() As Date
            Get
                Return Me.UpdtimeObjectNameField
            End Get
            Set
                ' This uses the same tick comparison. A stored time re-read at lower precision,
                ' such as whole seconds, and assigned back raises an event whenever ticks were
                ' dropped.
                If (Me.UpdtimeObjectNameField.Equals(value) <> true) Then
                    Me.UpdtimeObjectNameField = value
                    Me.RaisePropertyChanged("UpdtimeObjectName")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' IsMultilingual uses Boolean.Equals, so only a real flip between True and False raises
        ''' PropertyChanged.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=18)>  _
        Public Property IsMultilingual() As Boolean
            Get
                Return Me.IsMultilingualField
            End Get
            Set
                If (Me.IsMultilingualField.Equals(value) <> true) Then
                    Me.IsMultilingualField = value
                    Me.RaisePropertyChanged("IsMultilingual")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' LanguageCode has the highest Order (19), so it is the last DataClass element before any
        ''' derived-class members.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=19)>  _
        Public Property LanguageCode() As String
            Get
                Return Me.LanguageCodeField
            End Get
            Set
                ' LanguageCode keeps whatever case and form it is given. "de" and "DE" are
                ' different strings, so assigning one over the other raises an event.
                If (Object.ReferenceEquals(Me.LanguageCodeField, value) <> true) Then
                    Me.LanguageCodeField = value
                    Me.RaisePropertyChanged("LanguageCode")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Handlers run synchronously inside the setter that changed the value, on that setter's
        ''' thread, and the setter returns only after every handler has finished. An exception in a
        ''' handler leaves the property assignment after the field has already been updated.
        ''' </summary>
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' This is Protected so the derived classes' setters can report their own property names.
        ''' The name passed must match the property exactly, including case such as "canEdit", or a
        ''' binding listening for that property never sees the change.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            ' VB's RaiseEvent checks for subscribers itself, so calling this with no handler
            ' attached throws no error; Me is passed as the sender.
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="ObjectGroup", [Namespace]:="Datas.ObjectGroup")>  _
    Partial Public Class ObjectGroup
        Inherits mSecureReaderDataAccess.srContent.DataClass
        
        ''' <summary>
        ''' ObjectGroup extends DataClass. Its serialized form starts with every DataClass member
        ''' and then adds its own. Because its contract namespace differs from the base's, its own
        ''' elements are qualified by that namespace, while inherited ones keep the base namespace.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BeschreibungField As String
        
        ''' <summary>
        ''' BezeichnungField and BeschreibungField are unrelated stores; nothing copies one into the
        ''' other.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BezeichnungField As String
        
        ''' <summary>
        ''' canEdit, IsTemplateItem, showInFooterNavigation, showInHeaderNavigation and Type are
        ''' Short, not Boolean; any Short value is stored and sent as given.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private canEditField As Short
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CodeField As String
        
        ''' <summary>
        ''' The ten DynData fields are plain strings held side by side, each starting as Nothing.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DynData1Field As String
        
        ''' <summary>
        ''' DynData10 is declared between DynData1 and DynData2, matching the Order values it gets
        ''' below.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DynData10Field As String
        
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
        Private GoTo_SchluesselField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private GoTo_SchluesselProSpracheField As String
        
        ''' <summary>
        ''' ID_Object is a separate member from the inherited Id; neither setter updates the other.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ID_ObjectField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IdObjectTemplateField As String
        
        ''' <summary>
        ''' IsTemplateItemField is a Short like canEditField, defaulting to 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IsTemplateItemField As Short
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ObjectRecordVersionField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ObjectTemplateTitleField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private pageTitleField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private seoDescriptionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private seoKeywordsField As String
        
        ''' <summary>
        ''' Sequenz and SqlSequence are separate Decimal members with no link between them in this
        ''' class.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SequenzField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private showInFooterNavigationField As Short
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private showInHeaderNavigationField As Short
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Sortierung_nachField As String
        
        ''' <summary>
        ''' SqlSequenceField defaults to 0 like the other Decimal fields, so a record never given a
        ''' value serializes 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SqlSequenceField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TypeField As Short
        
        ''' <summary>
        ''' LaufzeitIsEndlessField and IsActiveField start as False.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LaufzeitIsEndlessField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IsActiveField As Boolean
        
        ''' <summary>
        ''' The list starts as Nothing and nothing here creates it. Reading ActiveContentItems on a
        ''' new object returns Nothing, and calling Add on that throws NullReferenceException.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ActiveContentItemsField As System.Collections.Generic.List(Of ContentMinimalSet)
        
        ''' <summary>
        ''' Beschreibung, Bezeichnung and canEdit carry no Order, so they are written first among
        ''' ObjectGroup's members, sorted ordinally. Uppercase letters sort before lowercase, giving
        ''' Beschreibung, Bezeichnung, canEdit.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Beschreibung() As String
            Get
                Return Me.BeschreibungField
            End Get
            Set
                If (Object.ReferenceEquals(Me.BeschreibungField, value) <> true) Then
                    Me.BeschreibungField = value
                    Me.RaisePropertyChanged("Beschreibung")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Bezeichnung() As String
            Get
                Return Me.BezeichnungField
            End Get
            Set
                If (Object.ReferenceEquals(Me.BezeichnungField, value) <> true) Then
                    Me.BezeichnungField = value
                    Me.RaisePropertyChanged("Bezeichnung")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' canEdit keeps its lowercase name in the contract, so the element must arrive as canEdit.
        ''' A differently cased element is not matched and ends up in ExtensionData.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property canEdit() As Short
            Get
                Return Me.canEditField
            End Get
            Set
                ' Short.Equals compares the numeric value, so only an actual change of canEdit
                ' raises PropertyChanged.
                If (Me.canEditField.Equals(value) <> true) Then
                    Me.canEditField = value
                    Me.RaisePropertyChanged("canEdit")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Code starts ObjectGroup's ordered members at Order 3. Order values count per class, so
        ''' this does not clash with DataClass.Id, also Order 3, because all base members are
        ''' written before any ObjectGroup member.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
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
        
        ''' <summary>
        ''' DynData1 through DynData10 are independent strings; nothing checks them or fills them in
        ''' sequence.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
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
        
        ''' <summary>
        ''' Order 5 places DynData10 right after DynData1, so the wire order is DynData1, DynData10,
        ''' DynData2 and so on up to DynData9. That is text-sort order, not numeric order, and
        ''' renumbering these members changes what the other side expects.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=7)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=9)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=10)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=11)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=12)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=13)>  _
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
        ''' GoTo_Schluessel and GoTo_SchluesselProSprache are separate strings; setting one leaves
        ''' the other untouched.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=14)>  _
        Public Property GoTo_Schluessel() As String
            Get
                Return Me.GoTo_SchluesselField
            End Get
            Set
                ' These strings are compared by reference like every other string member, so
                ' assigning the same text taken from a freshly read record still raises an event.
                If (Object.ReferenceEquals(Me.GoTo_SchluesselField, value) <> true) Then
                    Me.GoTo_SchluesselField = value
                    Me.RaisePropertyChanged("GoTo_Schluessel")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=15)>  _
        Public Property GoTo_SchluesselProSprache() As String
            Get
                Return Me.GoTo_SchluesselProSpracheField
            End Get
            Set
                If (Object.ReferenceEquals(Me.GoTo_SchluesselProSpracheField, value) <> true) Then
                    Me.GoTo_SchluesselProSpracheField = value
                    Me.RaisePropertyChanged("GoTo_SchluesselProSprache")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=16)>  _
        Public Property ID_Object() As String
            Get
                Return Me.ID_ObjectField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ID_ObjectField, value) <> true) Then
                    Me.ID_ObjectField = value
                    Me.RaisePropertyChanged("ID_Object")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' IdObjectTemplate and ObjectTemplateTitle are independent; setting the id neither loads
        ''' nor clears the title.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=17)>  _
        Public Property IdObjectTemplate() As String
            Get
                Return Me.IdObjectTemplateField
            End Get
            Set
                If (Object.ReferenceEquals(Me.IdObjectTemplateField, value) <> true) Then
                    Me.IdObjectTemplateField = value
                    Me.RaisePropertyChanged("IdObjectTemplate")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' IsTemplateItem is a Short compared by value: setting 1 over 1 raises nothing, while
        ''' changing 1 to 2 raises an event.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=18)>  _
        Public Property IsTemplateItem() As Short
            Get
                Return Me.IsTemplateItemField
            End Get
            Set
                If (Me.IsTemplateItemField.Equals(value) <> true) Then
                    Me.IsTemplateItemField = value
                    Me.RaisePropertyChanged("IsTemplateItem")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Decimal.Equals ignores scale. Setting 1.00 over a stored 1.0 raises no event and keeps
        ''' 1.0, so the serialized text stays 1.0 rather than 1.00.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=19)>  _
        Public Property ObjectRecordVersion() As Decimal
            Get
                Return Me.ObjectRecordVersionField
            End Get
            Set
                If (Me.ObjectRecordVersionField.Equals(value) <> true) Then
                    Me.ObjectRecordVersionField = value
                    Me.RaisePropertyChanged("ObjectRecordVersion")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=20)>  _
        Public Property ObjectTemplateTitle() As String
            Get
                Return Me.ObjectTemplateTitleField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ObjectTemplateTitleField, value) <> true) Then
                    Me.ObjectTemplateTitleField = value
                    Me.RaisePropertyChanged("ObjectTemplateTitle")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' pageTitle, seoDescription and seoKeywords are stored as given; these setters apply no
        ''' length limit or trimming.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=21)>  _
        Public Property pageTitle() As String
            Get
                Return Me.pageTitleField
            End Get
            Set
                If (Object.ReferenceEquals(Me.pageTitleField, value) <> true) Then
                    Me.pageTitleField = value
                    Me.RaisePropertyChanged("pageTitle")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' seoDescription accepts Nothing, which is then written as a nil element rather than left
        ''' out.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=22)>  _
        Public Property seoDescription() As String
            Get
                Return Me.seoDescriptionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.seoDescriptionField, value) <> true) Then
                    Me.seoDescriptionField = value
                    Me.RaisePropertyChanged("seoDescription")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=23)>  _
        Public Property seoKeywords() As String
            Get
                Return Me.seoKeywordsField
            End Get
            Set
                If (Object.ReferenceEquals(Me.seoKeywordsField, value) <> true) Then
                    Me.seoKeywordsField = value
                    Me.RaisePropertyChanged("seoKeywords")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Sequenz holds any Decimal, including fractions and negatives; nothing here limits its
        ''' range.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=24)>  _
        Public Property Sequenz() As Decimal
            Get
                Return Me.SequenzField
            End Get
            Set
                If (Me.SequenzField.Equals(value) <> true) Then
                    Me.SequenzField = value
                    Me.RaisePropertyChanged("Sequenz")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=25)>  _
        Public Property showInFooterNavigation() As Short
            Get
                Return Me.showInFooterNavigationField
            End Get
            Set
                If (Me.showInFooterNavigationField.Equals(value) <> true) Then
                    Me.showInFooterNavigationField = value
                    Me.RaisePropertyChanged("showInFooterNavigation")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=26)>  _
        Public Property showInHeaderNavigation() As Short
            Get
                Return Me.showInHeaderNavigationField
            End Get
            Set
                If (Me.showInHeaderNavigationField.Equals(value) <> true) Then
                    Me.showInHeaderNavigationField = value
                    Me.RaisePropertyChanged("showInHeaderNavigation")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Sortierung_nach is free text; the setter accepts any string without checking it.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=27)>  _
        Public Property Sortierung_nach() As String
            Get
                Return Me.Sortierung_nachField
            End Get
            Set
                If (Object.ReferenceEquals(Me.Sortierung_nachField, value) <> true) Then
                    Me.Sortierung_nachField = value
                    Me.RaisePropertyChanged("Sortierung_nach")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=28)>  _
        Public Property SqlSequence() As Decimal
            Get
                Return Me.SqlSequenceField
            End Get
            Set
                ' SqlSequence uses the same value comparison, so 5 and 5.000 count as equal here.
                If (Me.SqlSequenceField.Equals(value) <> true) Then
                    Me.SqlSequenceField = value
                    Me.RaisePropertyChanged("SqlSequence")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=29)>  _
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
        
        ''' <summary>
        ''' LaufzeitIsEndless and IsActive are independent Booleans; setting one never changes the
        ''' other.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=30)>  _
        Public Property LaufzeitIsEndless() As Boolean
            Get
                Return Me.LaufzeitIsEndlessField
            End Get
            Set
                If (Me.LaufzeitIsEndlessField.Equals(value) <> true) Then
                    Me.LaufzeitIsEndlessField = value
                    Me.RaisePropertyChanged("LaufzeitIsEndless")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' IsActive is Order 31 and LaufzeitIsEndless is Order 30, so LaufzeitIsEndless comes first
        ''' on the wire.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=31)>  _
        Public Property IsActive() As Boolean
            Get
                Return Me.IsActiveField
            End Get
            Set
                ' Setting IsActive to False on a fresh object raises nothing, since False is
                ' already its default.
                If (Me.IsActiveField.Equals(value) <> true) Then
                    Me.IsActiveField = value
                    Me.RaisePropertyChanged("IsActive")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Only replacing the list reference raises PropertyChanged. Add, Remove or Clear on the
        ''' current list change its contents silently, and assigning the same list instance back
        ''' raises nothing either.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute(Order:=32)>  _
        Public Property ActiveContentItems() As System.Collections.Generic.List(Of ContentMinimalSet)
            Get
                Return Me.ActiveContentItemsField
            End Get
            Set
                ' Setting Nothing over an existing list raises an event and leaves the property
                ' Nothing; the old list itself is not cleared.
                If (Object.ReferenceEquals(Me.ActiveContentItemsField, value) <> true) Then
                    Me.ActiveContentItemsField = value
                    Me.RaisePropertyChanged("ActiveContentItems")
                End If
            End Set
        End Property
    End Class
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="ContentSimple", [Namespace]:="http://schemas.datacontract.org/2004/07/veldeDor.Library.mDM_Data_Acc"& _ 
        "ess_6_0_DbCon.Datas")>  _
    Partial Public Class ContentSimple
        Inherits mSecureReaderDataAccess.srContent.DataClass
        
        ''' <summary>
        ''' ContentSimple also extends DataClass, under its own contract namespace. None of its
        ''' members has an Order, so after the base members they are written in ordinal alphabetical
        ''' order: Content, Image1Url, Image1Width, Image2Url and so on through Image5Width, then
        ''' Title.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ContentField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Image1UrlField As String
        
        ''' <summary>
        ''' Image widths are Decimal and stay 0 until set, so an image with a Url but no width
        ''' serializes a width of 0.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Image1WidthField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Image2UrlField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Image2WidthField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Image3UrlField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Image3WidthField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Image4UrlField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Image4WidthField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Image5UrlField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Image5WidthField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TitleField As String
        
        ''' <summary>
        ''' Content holds a single string with no size or format check; the setter stores whatever
        ''' instance it is given.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Content() As String
            Get
                Return Me.ContentField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ContentField, value) <> true) Then
                    Me.ContentField = value
                    Me.RaisePropertyChanged("Content")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Image1Url precedes Image1Width on the wire because ordinal comparison puts U before W;
        ''' renaming either could swap them.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Image1Url() As String
            Get
                Return Me.Image1UrlField
            End Get
            Set
                If (Object.ReferenceEquals(Me.Image1UrlField, value) <> true) Then
                    Me.Image1UrlField = value
                    Me.RaisePropertyChanged("Image1Url")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Each width is paired with its Url only by name. Nothing here requires a Url when a width
        ''' is set, or the reverse.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Image1Width() As Decimal
            Get
                Return Me.Image1WidthField
            End Get
            Set
                ' Decimal values are compared by value, so setting 120 over a stored 120.0 raises
                ' nothing and keeps 120.0.
                If (Me.Image1WidthField.Equals(value) <> true) Then
                    Me.Image1WidthField = value
                    Me.RaisePropertyChanged("Image1Width")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Image2Url() As String
            Get
                Return Me.Image2UrlField
            End Get
            Set
                If (Object.ReferenceEquals(Me.Image2UrlField, value) <> true) Then
                    Me.Image2UrlField = value
                    Me.RaisePropertyChanged("Image2Url")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Image2Width() As Decimal
            Get
                Return Me.Image2WidthField
            End Get
            Set
                ' Setting Image2Width to 0 on a new instance matches the default 0 and raises no
                ' event.
                If (Me.Image2WidthField.Equals(value) <> true) Then
                    Me.Image2WidthField = value
                    Me.RaisePropertyChanged("Image2Width")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Image3Url() As String
            Get
                Return Me.Image3UrlField
            End Get
            Set
                If (Object.ReferenceEquals(Me.Image3UrlField, value) <> true) Then
                    Me.Image3UrlField = value
                    Me.RaisePropertyChanged("Image3Url")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Image3Width is Decimal like the other widths, so a fractional width such as 33.5 is kept
        ''' exactly.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Image3Width() As Decimal
            Get
                Return Me.Image3WidthField
            End Get
            Set
                If (Me.Image3WidthField.Equals(value) <> true) Then
                    Me.Image3WidthField = value
                    Me.RaisePropertyChanged("Image3Width")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Image4Url() As String
            Get
                Return Me.Image4UrlField
            End Get
            Set
                If (Object.ReferenceEquals(Me.Image4UrlField, value) <> true) Then
                    Me.Image4UrlField = value
                    Me.RaisePropertyChanged("Image4Url")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Image4Width() As Decimal
            Get
                Return Me.Image4WidthField
            End Get
            Set
                If (Me.Image4WidthField.Equals(value) <> true) Then
                    Me.Image4WidthField = value
                    Me.RaisePropertyChanged("Image4Width")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Image5Url and Image5Width are the last image members, and Title follows them because T
        ''' sorts after I.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Image5Url() As String
            Get
                Return Me.Image5UrlField
            End Get
            Set
                If (Object.ReferenceEquals(Me.Image5UrlField, value) <> true) Then
                    Me.Image5UrlField = value
                    Me.RaisePropertyChanged("Image5Url")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Image5Width() As Decimal
            Get
                Return Me.Image5WidthField
            End Get
            Set
                If (Me.Image5WidthField.Equals(value) <> true) Then
                    Me.Image5WidthField = value
                    Me.RaisePropertyChanged("Image5Width")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Title sorts after every Image member, so it is the last ContentSimple member written.
        ''' </summary>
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
    End Class
End Namespace
