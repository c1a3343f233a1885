' Defines the data-contract types exchanged over the srStammdaten service namespace and the
' completion arguments handed to callers when an asynchronous operation finishes. Each data type
' keeps its state in private fields and exposes properties that raise PropertyChanged only when
' the stored value differs from the incoming one, so bound views refresh only on real changes.
' Three of the data types implement IExtensibleDataObject, which lets them carry unrecognised
' elements from one deserialization to the next serialization. Each completion-args class stores
' the raw result array it is given and hands out typed values by fixed array position. Every one
' of those accessors first rethrows any error or cancellation from the operation.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Runtime.Serialization

Namespace srStammdaten
    
    ''' <summary>
    ''' Language record. Its change notification goes through RaisePropertyChanged inherited from
    ''' DataClass rather than a local event, so any listener must subscribe through the base type.
    ''' </summary>
    <  _
     Global.System.SerializableAttribute(),  _
     Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     Global.System.Runtime.Serialization.DataContractAttribute(Name:="Languages", [Namespace]:="Datas.Basics.Languages")>  _
    Public Class Languages
        Inherits DataClass
        
        ''' <summary>
        ''' OptionalField lets the formatters that honour SerializableAttribute accept payloads
        ''' lacking this field, leaving it at its default (Nothing here), instead of failing.
        ''' </summary>
        <Global.System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BezeichnungField As String
        
        <Global.System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CodeField As String
        
        <Global.System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ISOCodesField As String
        
        <Global.System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ISOCodesListField As System.Collections.Generic.List(Of String)
        
        <Global.System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IsoCodeField As String
        
        <Global.System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SequenzField As Short
        
        <Global.System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IsMasterLanguageField As Boolean
        
        ''' <summary>
        ''' Every string setter here follows one pattern: compare the current reference with the new
        ''' one, store, then notify with the property name as a literal. Renaming a property without
        ''' updating that literal makes listeners receive a name that no longer matches.
        ''' </summary>
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Bezeichnung() As String
            Get
                Return Me.BezeichnungField
            End Get
            Set
                ' Reference comparison, not text comparison: assigning a second string instance
                ' with the same characters still stores it and raises the event, while assigning
                ' Nothing over Nothing raises nothing.
                If (Object.ReferenceEquals(Me.BezeichnungField, value) <> true) Then
                    Me.BezeichnungField = value
                    Me.RaisePropertyChanged("Bezeichnung")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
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
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ISOCodes() As String
            Get
                Return Me.ISOCodesField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ISOCodesField, value) <> true) Then
                    Me.ISOCodesField = value
                    Me.RaisePropertyChanged("ISOCodes")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ISOCodesList() As System.Collections.Generic.List(Of String)
            Get
                Return Me.ISOCodesListField
            End Get
            Set
                ' Replacing the list with the identical instance is a no-op; any other instance,
                ' even an equal or empty one, triggers the notification.
                If (Object.ReferenceEquals(Me.ISOCodesListField, value) <> true) Then
                    Me.ISOCodesListField = value
                    Me.RaisePropertyChanged("ISOCodesList")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property IsoCode() As String
            Get
                Return Me.IsoCodeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.IsoCodeField, value) <> true) Then
                    Me.IsoCodeField = value
                    Me.RaisePropertyChanged("IsoCode")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Sequenz() As Short
            Get
                Return Me.SequenzField
            End Get
            Set
                ' Value comparison for the Short: with Sequenz at 3, setting 3 again stores
                ' nothing and raises no event, while setting 4 does both.
                If (Me.SequenzField.Equals(value) <> true) Then
                    Me.SequenzField = value
                    Me.RaisePropertyChanged("Sequenz")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Only this member carries an explicit Order. The data-contract serializer writes members
        ''' without Order first, alphabetically, and then ordered ones, so IsMasterLanguage is
        ''' always the last element of a serialized Languages.
        ''' </summary>
        <Global.System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
        Public Property IsMasterLanguage() As Boolean
            Get
                Return Me.IsMasterLanguageField
            End Get
            Set
                If (Me.IsMasterLanguageField.Equals(value) <> true) Then
                    Me.IsMasterLanguageField = value
                    Me.RaisePropertyChanged("IsMasterLanguage")
                End If
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Label entry with key, language and value plus record metadata. Implements its own
    ''' PropertyChanged instead of inheriting one, and keeps unknown incoming elements through
    ''' ExtensionData.
    ''' </summary>
    <  _
     Global.System.SerializableAttribute(),  _
     Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     Global.System.Runtime.Serialization.DataContractAttribute(Name:="LabelModelSimple", [Namespace]:="Datas.Models.LabelModelSimple")>  _
    Public Class LabelModelSimple
        Inherits Object
        Implements Global.System.Runtime.Serialization.IExtensibleDataObject, Global.System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' NonSerialized keeps this buffer out of formatters that use SerializableAttribute; it
        ''' only matters to the data-contract serializer through the ExtensionData property.
        ''' </summary>
        <Global.System.NonSerializedAttribute()>  _
        Private extensionDataField As Global.System.Runtime.Serialization.ExtensionDataObject
        
        <Global.System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SchluesselField As String
        
        <Global.System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LanguageIdField As Integer
        
        <Global.System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private WertField As String
        
        <Global.System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LanguageCodeField As String
        
        <Global.System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ObjectRecordVersionField As Decimal
        
        <Global.System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UpdUserField As String
        
        <Global.System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UpdTimeField As Date
        
        <Global.System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CrTimeField As Date
        
        <Global.System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StatusField As Integer
        
        <Global.System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IdField As String
        
        ''' <summary>
        ''' Filled by the data-contract serializer with elements it could not map to a member, and
        ''' written back on the next serialization, so newer fields from the other side survive a
        ''' round trip. Hidden from property grids by Browsable(false).
        ''' </summary>
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As Global.System.Runtime.Serialization.ExtensionDataObject Implements Global.System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                ' Deliberately outside the notification pattern: assigning extension data raises
                ' no PropertyChanged.
                Me.extensionDataField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Having no Order, Schluessel is serialized before LanguageId even though the Order values
        ''' start at 1; inserting a new member without Order would likewise land ahead of the
        ''' numbered ones.
        ''' </summary>
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Schluessel() As String
            Get
                Return Me.SchluesselField
            End Get
            Set
                If (Object.ReferenceEquals(Me.SchluesselField, value) <> true) Then
                    Me.SchluesselField = value
                    Me.RaisePropertyChanged("Schluessel")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Orders 1 through 9 fix the element sequence for LanguageId through Id. Changing a number
        ''' changes the expected position of that element on the wire.
        ''' </summary>
        <Global.System.Runtime.Serialization.DataMemberAttribute(Order:=1)>  _
        Public Property LanguageId() As Integer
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
        
        <Global.System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
        Public Property Wert() As String
            Get
                Return Me.WertField
            End Get
            Set
                If (Object.ReferenceEquals(Me.WertField, value) <> true) Then
                    Me.WertField = value
                    Me.RaisePropertyChanged("Wert")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
        Public Property LanguageCode() As String
            Get
                Return Me.LanguageCodeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.LanguageCodeField, value) <> true) Then
                    Me.LanguageCodeField = value
                    Me.RaisePropertyChanged("LanguageCode")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Decimal.Equals compares numeric value, so changing 1.0 to 1.00 raises no event even
        ''' though the scale differs.
        ''' </summary>
        <Global.System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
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
        
        <Global.System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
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
        
        <Global.System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
        Public Property UpdTime() As Date
            Get
                Return Me.UpdTimeField
            End Get
            Set
                ' DateTime.Equals compares ticks only, so an assignment that differs just in Kind
                ' (local versus UTC with the same ticks) is ignored and no event fires.
                If (Me.UpdTimeField.Equals(value) <> true) Then
                    Me.UpdTimeField = value
                    Me.RaisePropertyChanged("UpdTime")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute(Order:=7)>  _
        Public Property CrTime() As Date
            Get
                Return Me.CrTimeField
            End Get
            Set
                If (Me.CrTimeField.Equals(value) <> true) Then
                    Me.CrTimeField = value
                    Me.RaisePropertyChanged("CrTime")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute(Order:=8)>  _
        Public Property Status() As Integer
            Get
                Return Me.StatusField
            End Get
            Set
                If (Me.StatusField.Equals(value) <> true) Then
                    Me.StatusField = value
                    Me.RaisePropertyChanged("Status")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute(Order:=9)>  _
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
        ''' Listeners attach here; the event is raised only from RaisePropertyChanged below.
        ''' </summary>
        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        ''' <summary>
        ''' RaiseEvent is a no-op when nobody is subscribed, so setters may call this without
        ''' checking for handlers.
        ''' </summary>
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Pair of two strings with notification and extension-data support; the two members have no
    ''' Order and are therefore written alphabetically, String1 before String2.
    ''' </summary>
    <  _
     Global.System.SerializableAttribute(),  _
     Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     Global.System.Runtime.Serialization.DataContractAttribute(Name:="StringStringPair", [Namespace]:="Containers.StringStringPair")>  _
    Public Class StringStringPair
        Inherits Object
        Implements Global.System.Runtime.Serialization.IExtensibleDataObject, Global.System.ComponentModel.INotifyPropertyChanged
        
        ''' <summary>
        ''' Excluded from SerializableAttribute-based formatting, as in the other extensible types.
        ''' </summary>
        <Global.System.NonSerializedAttribute()>  _
        Private extensionDataField As Global.System.Runtime.Serialization.ExtensionDataObject
        
        <Global.System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private String1Field As String
        
        <Global.System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private String2Field As String
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
        Public Property ExtensionData() As Global.System.Runtime.Serialization.ExtensionDataObject Implements Global.System.Runtime.Serialization.IExtensibleDataObject.ExtensionData
            Get
                Return Me.extensionDataField
            End Get
            Set
                Me.extensionDataField = value
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property String1() As String
            Get
                Return Me.String1Field
            End Get
            Set
                ' Same reference test as elsewhere: an equal-text but distinct string instance
                ' still raises the event.
                If (Object.ReferenceEquals(Me.String1Field, value) <> true) Then
                    Me.String1Field = value
                    Me.RaisePropertyChanged("String1")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property String2() As String
            Get
                Return Me.String2Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.String2Field, value) <> true) Then
                    Me.String2Field = value
                    Me.RaisePropertyChanged("String2")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' The contract namespace is built from two literals joined with &amp;, so the full namespace
    ''' is their concatenation; the contract name itself contains a dot, and both must match what
    ''' the other side sends for deserialization to succeed.
    ''' </summary>
    <  _
     Global.System.SerializableAttribute(),  _
     Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     Global.System.Runtime.Serialization.DataContractAttribute(Name:="clsEnumerators.structReaderInfo", [Namespace]:="http://schemas.datacontract.org/2004/07/veldeDor.Library.mDM_Data_Access_6_0" & _
        "_DbCon")>  _
    Public Class clsEnumeratorsstructReaderInfo
        Inherits Object
        Implements Global.System.Runtime.Serialization.IExtensibleDataObject, Global.System.ComponentModel.INotifyPropertyChanged
        
        <Global.System.NonSerializedAttribute()>  _
        Private extensionDataField As Global.System.Runtime.Serialization.ExtensionDataObject
        
        ''' <summary>
        ''' Unlike the other types, these backing fields carry no OptionalField, so formatters using
        ''' SerializableAttribute expect every one of them in the payload.
        ''' </summary>
        Private _BrandField As String
        
        Private _Description_DField As String
        
        Private _Description_EField As String
        
        Private _Description_FField As String
        
        Private _Description_IField As String
        
        Private _LinkTitleField As String
        
        Private _OSTypeField As clsEnumeratorseReaderOSType
        
        Private _ShowField As Boolean
        
        Private _UrlField As String
        
        Private _VersionField As System.Version
        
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
        ''' IsRequired makes the data-contract serializer throw during deserialization when this
        ''' element is absent. The same holds for every member of this class, so each of the ten
        ''' elements must be present.
        ''' </summary>
        <Global.System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property _Brand() As String
            Get
                Return Me._BrandField
            End Get
            Set
                If (Object.ReferenceEquals(Me._BrandField, value) <> true) Then
                    Me._BrandField = value
                    Me.RaisePropertyChanged("_Brand")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property _Description_D() As String
            Get
                Return Me._Description_DField
            End Get
            Set
                If (Object.ReferenceEquals(Me._Description_DField, value) <> true) Then
                    Me._Description_DField = value
                    Me.RaisePropertyChanged("_Description_D")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property _Description_E() As String
            Get
                Return Me._Description_EField
            End Get
            Set
                If (Object.ReferenceEquals(Me._Description_EField, value) <> true) Then
                    Me._Description_EField = value
                    Me.RaisePropertyChanged("_Description_E")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property _Description_F() As String
            Get
                Return Me._Description_FField
            End Get
            Set
                If (Object.ReferenceEquals(Me._Description_FField, value) <> true) Then
                    Me._Description_FField = value
                    Me.RaisePropertyChanged("_Description_F")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property _Description_I() As String
            Get
                Return Me._Description_IField
            End Get
            Set
                If (Object.ReferenceEquals(Me._Description_IField, value) <> true) Then
                    Me._Description_IField = value
                    Me.RaisePropertyChanged("_Description_I")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property _LinkTitle() As String
            Get
                Return Me._LinkTitleField
            End Get
            Set
                If (Object.ReferenceEquals(Me._LinkTitleField, value) <> true) Then
                    Me._LinkTitleField = value
                    Me.RaisePropertyChanged("_LinkTitle")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property _OSType() As clsEnumeratorseReaderOSType
            Get
                Return Me._OSTypeField
            End Get
            Set
                ' Value comparison on the OS type: re-assigning the current value is ignored.
                If (Me._OSTypeField.Equals(value) <> true) Then
                    Me._OSTypeField = value
                    Me.RaisePropertyChanged("_OSType")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property _Show() As Boolean
            Get
                Return Me._ShowField
            End Get
            Set
                ' Boolean Equals: toggling raises the event, re-assigning the same value does not.
                If (Me._ShowField.Equals(value) <> true) Then
                    Me._ShowField = value
                    Me.RaisePropertyChanged("_Show")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property _Url() As String
            Get
                Return Me._UrlField
            End Get
            Set
                If (Object.ReferenceEquals(Me._UrlField, value) <> true) Then
                    Me._UrlField = value
                    Me.RaisePropertyChanged("_Url")
                End If
            End Set
        End Property
        
        <Global.System.Runtime.Serialization.DataMemberAttribute(IsRequired:=true)>  _
        Public Property _Version() As System.Version
            Get
                Return Me._VersionField
            End Get
            Set
                ' Version is compared by reference, so a new Version with identical numbers still
                ' counts as a change and notifies.
                If (Object.ReferenceEquals(Me._VersionField, value) <> true) Then
                    Me._VersionField = value
                    Me.RaisePropertyChanged("_Version")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' Same event contract as in the other notifying types.
        ''' </summary>
        Public Event PropertyChanged As Global.System.ComponentModel.PropertyChangedEventHandler Implements Global.System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New Global.System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    ''' <summary>
    ''' Completion arguments for ECHO. Unlike the others it exposes a single value, read from
    ''' position 0 of the result array.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class ECHOCompletedEventArgs
        Inherits Global.System.ComponentModel.AsyncCompletedEventArgs
        
        ''' <summary>
        ''' Positional results of the finished operation; the typed properties below pick fixed
        ''' slots from it.
        ''' </summary>
        Private results() As Object
        
        ''' <summary>
        ''' The base constructor records error, cancellation flag and caller state; the array
        ''' reference is stored as given.
        ''' </summary>
        Public Sub New(ByVal results() As Object, ByVal exception As Global.System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Yields a Date from slot 0 after the error check.
        ''' </summary>
        Public ReadOnly Property Result() As Date
            Get
                ' Throws instead of returning when the operation failed (a
                ' TargetInvocationException wrapping the error) or was cancelled (an
                ' InvalidOperationException), so reading Result is never a silent fallback.
                Me.RaiseExceptionIfNecessary
                ' CType on a Nothing slot produces the default Date rather than an exception; a
                ' slot of an incompatible type fails with a conversion error.
                Return CType(Me.results(0),Date)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for GetBerufstitelItems: slot 0 holds the message text, slot 1 the list
    ''' of Berufstitel.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class GetBerufstitelItemsCompletedEventArgs
        Inherits Global.System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As Global.System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' The message comes before the main result in the array, so the order here must match how
        ''' the array is filled.
        ''' </summary>
        Public ReadOnly Property returnMsg() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
        
        ''' <summary>
        ''' An empty result array makes this throw IndexOutOfRangeException; a Nothing in slot 1 is
        ''' returned as Nothing, not an empty list.
        ''' </summary>
        Public ReadOnly Property Result() As System.Collections.Generic.List(Of Berufstitel)
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),System.Collections.Generic.List(Of Berufstitel))
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for GetBriefanredenItems, laid out as message at slot 0 and
    ''' Briefanreden list at slot 1.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class GetBriefanredenItemsCompletedEventArgs
        Inherits Global.System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As Global.System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property returnMsg() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
        
        Public ReadOnly Property Result() As System.Collections.Generic.List(Of Briefanreden)
            Get
                Me.RaiseExceptionIfNecessary
                ' Cast of a reference type: Nothing passes through unchanged, so callers must
                ' handle a missing list.
                Return CType(Me.results(1),System.Collections.Generic.List(Of Briefanreden))
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for GetAnredenItems with the same message-then-list layout, the list
    ''' holding Anrede items.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class GetAnredenItemsCompletedEventArgs
        Inherits Global.System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As Global.System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Throws like every accessor here if the operation failed or was cancelled, even though
        ''' only the message is wanted.
        ''' </summary>
        Public ReadOnly Property returnMsg() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
        
        Public ReadOnly Property Result() As System.Collections.Generic.List(Of Anrede)
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),System.Collections.Generic.List(Of Anrede))
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for ClientCpip; both slots hold strings, message first and result
    ''' second.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class ClientCpipCompletedEventArgs
        Inherits Global.System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As Global.System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property returnMsg() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                ' Both slots are strings, so reading slot 0 here by mistake would still convert
                ' without error; the index alone tells the values apart.
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for GetLaenderItems: message at slot 0, list of Laender at slot 1.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class GetLaenderItemsCompletedEventArgs
        Inherits Global.System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As Global.System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property returnMsg() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
        
        Public ReadOnly Property Result() As System.Collections.Generic.List(Of Laender)
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),System.Collections.Generic.List(Of Laender))
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for GetLinks, whose result is a DataSet rather than a typed list.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class GetLinksCompletedEventArgs
        Inherits Global.System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As Global.System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property returnMsg() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
        
        Public ReadOnly Property Result() As System.Data.DataSet
            Get
                Me.RaiseExceptionIfNecessary
                ' Returns the DataSet reference from slot 1 unchanged; Nothing stays Nothing.
                Return CType(Me.results(1),System.Data.DataSet)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for GetDefaultPublicationId, message at slot 0 and the id string at
    ''' slot 1.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class GetDefaultPublicationIdCompletedEventArgs
        Inherits Global.System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As Global.System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property returnMsg() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for GetSprachen; the result is a list of the Languages records defined
    ''' above.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class GetSprachenCompletedEventArgs
        Inherits Global.System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As Global.System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property returnMsg() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
        
        Public ReadOnly Property Result() As System.Collections.Generic.List(Of Languages)
            Get
                Me.RaiseExceptionIfNecessary
                ' Each list element is a Languages instance, so bindings can watch its property
                ' changes through the base class notification.
                Return CType(Me.results(1),System.Collections.Generic.List(Of Languages))
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for SetLabelByApp, with message at slot 0 and a Boolean outcome at slot
    ''' 1.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class SetLabelByAppCompletedEventArgs
        Inherits Global.System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As Global.System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property returnMsg() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
        
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                ' A Nothing in slot 1 converts to False, indistinguishable from a genuine False
                ' outcome.
                Return CType(Me.results(1),Boolean)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for GetVersionSecureReader: message at slot 0 and version text at slot
    ''' 1.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class GetVersionSecureReaderCompletedEventArgs
        Inherits Global.System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As Global.System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        Public ReadOnly Property returnMsg() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),String)
            End Get
        End Property
        
        Public ReadOnly Property Result() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),String)
            End Get
        End Property
    End Class
    
    ''' <summary>
    ''' Completion arguments for SetLabel. It carries three values, so indexes shift: log-in result
    ''' at slot 0, message at slot 1, Boolean outcome at slot 2.
    ''' </summary>
    <Global.System.Diagnostics.DebuggerStepThroughAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>  _
    Public Class SetLabelCompletedEventArgs
        Inherits Global.System.ComponentModel.AsyncCompletedEventArgs
        
        Private results() As Object
        
        Public Sub New(ByVal results() As Object, ByVal exception As Global.System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
            MyBase.New(exception, cancelled, userState)
            Me.results = results
        End Sub
        
        ''' <summary>
        ''' Read from slot 0 here, unlike the other classes where slot 0 is the message.
        ''' </summary>
        Public ReadOnly Property returnLogIn_Result() As clsEnumeratorseSecureReaderLogInResult
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(0),clsEnumeratorseSecureReaderLogInResult)
            End Get
        End Property
        
        ''' <summary>
        ''' Slot 1 here because the log-in result occupies slot 0.
        ''' </summary>
        Public ReadOnly Property returnMsg() As String
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(1),String)
            End Get
        End Property
        
        ''' <summary>
        ''' A result array with fewer than three entries makes this accessor throw
        ''' IndexOutOfRangeException after the error check passes.
        ''' </summary>
        Public ReadOnly Property Result() As Boolean
            Get
                Me.RaiseExceptionIfNecessary
                Return CType(Me.results(2),Boolean)
            End Get
        End Property
    End Class
    
End Namespace
