Namespace srSortiment
    
    ''' <summary>
    ''' The wire identity is the Name and Namespace given here, not the class name. Changing either
    ''' stops matching the service's messages.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="Untergruppe", [Namespace]:="Datas.Untergruppe"),  _
     System.SerializableAttribute()>  _
    Public Class Untergruppe
        Inherits DataClass
        
        ''' <summary>
        ''' Fields marked optional are tolerated when missing during formatter deserialization. They
        ''' then keep their type default.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BeschreibungField As String
        
        ''' <summary>
        ''' Bezeichnung and Bezeichnung2 are independent members on the wire. Nothing here copies
        ''' one into the other.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BezeichnungField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Bezeichnung2Field As String
        
        ''' <summary>
        ''' Nummer is held as text next to the Decimal NummerAsNumber. They are separate members,
        ''' and this class does not keep them in step.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NummerField As String
        
        ''' <summary>
        ''' A missing Decimal member arrives as 0, so absent and zero cannot be told apart.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NummerAsNumberField As Decimal
        
        ''' <summary>
        ''' ObjectRecordVersion is only stored and reported here. This class never increments or
        ''' compares it.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ObjectRecordVersionField As Decimal
        
        ''' <summary>
        ''' Sequenz and SqlSequence are unrelated Decimal members in this class. Each setter
        ''' notifies only its own name.
        ''' </summary>
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SequenzField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Sortierung_nachField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SqlSequenceField As Decimal
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StyleField As String
        
        ''' <summary>
        ''' With no Name given, the property name is the wire member name. Renaming the property
        ''' changes the contract.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Beschreibung() As String
            Get
                Return Me.BeschreibungField
            End Get
            Set
                ' A different string instance with equal text still counts as a change and raises
                ' the notification.
                If (Object.ReferenceEquals(Me.BeschreibungField, value) <> true) Then
                    ' The field is set before the event is raised, so handlers that read
                    ' Beschreibung see the new value.
                    Me.BeschreibungField = value
                    ' Listeners match on this text, so it has to stay equal to the property name
                    ' if the property is renamed.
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
                ' Nothing over Nothing counts as no change, while Nothing to an empty string
                ' counts as a change because they are different references.
                If (Object.ReferenceEquals(Me.BezeichnungField, value) <> true) Then
                    Me.BezeichnungField = value
                    Me.RaisePropertyChanged("Bezeichnung")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Bezeichnung2() As String
            Get
                Return Me.Bezeichnung2Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.Bezeichnung2Field, value) <> true) Then
                    Me.Bezeichnung2Field = value
                    Me.RaisePropertyChanged("Bezeichnung2")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Nummer() As String
            Get
                Return Me.NummerField
            End Get
            Set
                ' Setting Nummer does not update NummerAsNumber. A caller setting Nummer to "12"
                ' must set NummerAsNumber to 12 itself if the two are to agree.
                If (Object.ReferenceEquals(Me.NummerField, value) <> true) Then
                    Me.NummerField = value
                    Me.RaisePropertyChanged("Nummer")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property NummerAsNumber() As Decimal
            Get
                Return Me.NummerAsNumberField
            End Get
            Set
                ' Decimal.Equals compares by value. Setting 1.00 over 1.0 counts as equal, so the
                ' old scale stays stored and no notification is raised.
                If (Me.NummerAsNumberField.Equals(value) <> true) Then
                    Me.NummerAsNumberField = value
                    Me.RaisePropertyChanged("NummerAsNumber")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property ObjectRecordVersion() As Decimal
            Get
                Return Me.ObjectRecordVersionField
            End Get
            Set
                ' Setting the value it already holds, for example 3 over 3, raises nothing.
                If (Me.ObjectRecordVersionField.Equals(value) <> true) Then
                    Me.ObjectRecordVersionField = value
                    Me.RaisePropertyChanged("ObjectRecordVersion")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property SqlSequence() As Decimal
            Get
                Return Me.SqlSequenceField
            End Get
            Set
                If (Me.SqlSequenceField.Equals(value) <> true) Then
                    Me.SqlSequenceField = value
                    Me.RaisePropertyChanged("SqlSequence")
                End If
            End Set
        End Property
        
        ''' <summary>
        ''' With no Order given, members are written after the base class's members in alphabetical
        ''' order. Here that order matches the declaration order, ending with Style.
        ''' </summary>
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Style() As String
            Get
                Return Me.StyleField
            End Get
            Set
                ' Style uses the same reference test as the other string properties, so Nothing
                ' over Nothing stays silent.
                If (Object.ReferenceEquals(Me.StyleField, value) <> true) Then
                    Me.StyleField = value
                    Me.RaisePropertyChanged("Style")
                End If
            End Set
        End Property
    End Class
    
End Namespace
