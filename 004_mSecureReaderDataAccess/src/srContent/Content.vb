Option Strict Off
Option Explicit On

Imports System
Imports System.Runtime.Serialization

Namespace srContent
	
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.Runtime.Serialization.DataContractAttribute(Name:="Content", [Namespace]:="Datas.Content"),  _
	 System.SerializableAttribute()>  _
	Partial Public Class Content
		Inherits DataClass
		
		''' <summary>
		''' Content is one displayable record exchanged under the data contract name "Content" in
		''' the namespace "Datas.Content". Peers match on those two strings, not on the Visual Basic
		''' class or namespace names. Renaming the class therefore leaves the data unchanged, while
		''' editing either string breaks exchange with every existing peer.
		''' </summary>
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Anzeigedauer_JahreField As Short
		
		''' <summary>
		''' Each field carries OptionalField, which matters when the record is binary-serialized
		''' through SerializableAttribute: a stream written without this field still loads, and the
		''' field keeps 0. The DataContract path works through the DataMember properties instead,
		''' and these private fields take no part in it.
		''' </summary>
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Anzeigedauer_MinutenField As Short
		
		''' <summary>
		''' Months are held apart from years. Nothing carries 14 months over into 1 year and 2
		''' months, so each part stays exactly as it was assigned and serialized.
		''' </summary>
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Anzeigedauer_MonateField As Short
		
		''' <summary>
		''' Seconds are not reduced modulo 60. A value of 75 is stored and written as 75, and the
		''' Minuten part is not raised by one.
		''' </summary>
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Anzeigedauer_SekundenField As Short
		
		''' <summary>
		''' Hours, like the other duration parts, may be negative. No part is checked against zero
		''' or against the other five.
		''' </summary>
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Anzeigedauer_StundenField As Short
		
		''' <summary>
		''' Days form the sixth duration part. A record whose six parts are all 0 looks the same, in
		''' memory and serialized, as one whose duration was never set.
		''' </summary>
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Anzeigedauer_TageField As Short
		
		''' <summary>
		''' String fields start as Nothing, which is a different value from an empty string both in
		''' the setters below and in serialized data.
		''' </summary>
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private AromaField As String
		
		''' <summary>
		''' Binary serialization writes fields under their own names. Renaming aspxFileField
		''' therefore changes that format, even though the aspxFile property, and with it the
		''' DataContract element name, stays the same.
		''' </summary>
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private aspxFileField As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private BackColorField As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Bereich_IDField As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private BezeichnungField As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Bild_1Field As String
		
		''' <summary>
		''' Bild_1_BreiteField is a whole-number Short, while BreiteField below is a Decimal. An
		''' image width cannot carry a fraction, but the record width can.
		''' </summary>
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Bild_1_BreiteField As Short
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Bild_10Field As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Bild_10_BreiteField As Short
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Bild_2Field As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Bild_2_BreiteField As Short
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Bild_3Field As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Bild_3_BreiteField As Short
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Bild_4Field As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Bild_4_BreiteField As Short
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Bild_5Field As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Bild_5_BreiteField As Short
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Bild_6Field As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Bild_6_BreiteField As Short
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Bild_7Field As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Bild_7_BreiteField As Short
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Bild_8Field As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Bild_8_BreiteField As Short
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Bild_9Field As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Bild_9_BreiteField As Short
		
		''' <summary>
		''' The two template image identifiers and the user image identifier are separate from
		''' Bild_1 to Bild_10. Setting one of the numbered images changes none of these three.
		''' </summary>
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private BildIdDataTemplateImageAField As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private BildIdDataTemplateImageBField As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private BildIdUserImageField As String
		
		''' <summary>
		''' BreiteField starts at 0D. Serialized, a width that was never set and an explicit width
		''' of 0 give the same output.
		''' </summary>
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private BreiteField As Decimal
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private CodeField As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Content_1Field As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Content_10Field As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Content_2Field As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Content_3Field As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Content_4Field As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Content_5Field As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Content_6Field As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Content_7Field As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Content_8Field As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Content_9Field As String
		
		''' <summary>
		''' Content_IDField changes only through its setter or through deserialization. Nothing in
		''' this class generates an identifier when a record is created, so a new instance holds
		''' Nothing here.
		''' </summary>
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Content_IDField As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Content_Template_benutzenField As Short
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Datei_1Field As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Datei_10Field As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Datei_2Field As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Datei_3Field As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Datei_4Field As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Datei_5Field As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Datei_6Field As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Datei_7Field As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Datei_8Field As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Datei_9Field As String
		
		''' <summary>
		''' No other member marks a date as unset, so Date.MinValue is the only sign that one was
		''' never assigned.
		''' </summary>
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Datum_BISField As Date
		
		''' <summary>
		''' Datum_VONField starts at Date.MinValue with Kind Unspecified, and that value is written
		''' out like any other. A receiver sees year 1, not a missing element.
		''' </summary>
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Datum_VONField As Date
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private DurchmesserField As Decimal
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private DynData1Field As String
		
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
		Private FarbeField As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Farbe2Field As String
		
		''' <summary>
		''' With Option Strict Off, assigning the Boolean True through Folgelinks_anzeigen converts
		''' by the Visual Basic rule to -1, not 1, and False becomes 0. The same holds for every
		''' Short flag here.
		''' </summary>
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Folgelinks_anzeigenField As Short
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private FontColorField As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private FontColor2Field As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private FontFamilyField As String
		
		''' <summary>
		''' FontSizeField is a Decimal, so a size such as 10.5 is kept exactly, with no rounding to
		''' a whole number.
		''' </summary>
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private FontSizeField As Decimal
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private FontSizeMesureField As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private FontStyleField As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Footer_Template_benutzenField As Short
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private FormatField As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private GoTo_SchluesselField As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Header_Template_benutzenField As Short
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private HoeheField As Decimal
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private ID_BenutzerField As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private ID_Content_TemplateField As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private ID_ObjectField As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private ID_WarenkorbDetailField As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private IdObjectTemplateField As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Include_Object_IDField As String
		
		''' <summary>
		''' IsTemplateItemField is read by no other member. Setting it to a nonzero value does not
		''' change how the other members behave or serialize.
		''' </summary>
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private IsTemplateItemField As Short
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Kategorie_IDField As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private komplettField As Short
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private LaengeField As Decimal
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private LandField As String
		
		''' <summary>
		''' No getter writes to Letzte_Anzeige_amField. Reading the record does not stamp a display
		''' time, so the value changes only when a caller or deserialization sets it.
		''' </summary>
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Letzte_Anzeige_amField As Date
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private LinkField As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Link_SpracheField As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private MarkeField As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private ObjectRecordVersionField As Decimal
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private ObjectTemplateTitleField As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Option_1Field As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Option_10Field As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Option_2Field As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Option_3Field As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Option_4Field As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Option_5Field As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Option_6Field As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Option_7Field As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Option_8Field As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Option_9Field As String
		
		''' <summary>
		''' PermissionField holds a number only. No setter here consults it, so every member accepts
		''' new values whatever Permission holds.
		''' </summary>
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private PermissionField As Short
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Position_KeyField As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private RingmassField As Decimal
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Rubrik_IDField As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private SchluesselField As String
		
		''' <summary>
		''' SequenzField is a Decimal. A value such as 1.5 can sit between 1 and 2 without
		''' renumbering either neighbour.
		''' </summary>
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private SequenzField As Decimal
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private SqlSequenceField As Decimal
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private StaerkeField As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private StyleField As String
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private targetField As String
		
		''' <summary>
		''' Umbruch_nachField and Umbruch_vorField are independent. Both may be nonzero at once, and
		''' nothing here treats one as excluding the other.
		''' </summary>
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Umbruch_nachField As Short
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private Umbruch_vorField As Short
		
		<System.Runtime.Serialization.OptionalFieldAttribute()>  _
		Private UnterRubrik_IDField As String
		
		''' <summary>
		''' Members with no Order value are written before every ordered member, sorted among
		''' themselves by ordinal name. So these eight precede BackColor in this order: the six
		''' Anzeigedauer parts, then Aroma, then aspxFile. An upper-case "A" sorts before a
		''' lower-case "a".
		''' </summary>
		<System.Runtime.Serialization.DataMemberAttribute()>  _
		Public Property Anzeigedauer_Jahre() As Short
			Get
				' The getter only returns the field. It calls nothing and raises nothing, so a
				' change handler that reads any property here triggers no further notification.
				Return Me.Anzeigedauer_JahreField
			End Get
			Set
				' Short.Equals compares values. Assigning 0 to a fresh instance therefore raises
				' nothing, because the field already holds 0.
				If (Me.Anzeigedauer_JahreField.Equals(value) <> true) Then
					' The field is assigned before the notification, so a handler that reads the
					' property sees the new value. Every setter below keeps this order.
					Me.Anzeigedauer_JahreField = value
					' The name passed here is the property's own name written as a literal. If a
					' rename leaves this string behind, listeners hear the old name. The same
					' holds for every setter below.
					Me.RaisePropertyChanged("Anzeigedauer_Jahre")
				End If
			End Set
		End Property
		
		''' <summary>
		''' No Name is given, so the property name itself is the element name in serialized data.
		''' Renaming Anzeigedauer_Minuten changes the data contract even though the member has no
		''' Order to adjust.
		''' </summary>
		<System.Runtime.Serialization.DataMemberAttribute()>  _
		Public Property Anzeigedauer_Minuten() As Short
			Get
				Return Me.Anzeigedauer_MinutenField
			End Get
			Set
				' Trace on a fresh record: setting 15 raises once (0 against 15), setting 15 again
				' raises nothing (15 against 15), and setting 0 afterwards raises again.
				If (Me.Anzeigedauer_MinutenField.Equals(value) <> true) Then
					Me.Anzeigedauer_MinutenField = value
					Me.RaisePropertyChanged("Anzeigedauer_Minuten")
				End If
			End Set
		End Property
		
		''' <summary>
		''' Ordinal sorting of the unordered names writes the duration parts as Jahre, Minuten,
		''' Monate, Sekunden, Stunden, Tage, because "Mi" sorts before "Mo" and "Se" before "St".
		''' Declaration order of the fields has no effect on this.
		''' </summary>
		<System.Runtime.Serialization.DataMemberAttribute()>  _
		Public Property Anzeigedauer_Monate() As Short
			Get
				Return Me.Anzeigedauer_MonateField
			End Get
			Set
				' The DataContract serializer fills members through their setters. Loading a
				' record with Monate 3 runs this branch once, while an incoming 0 matches the
				' default field and calls nothing.
				If (Me.Anzeigedauer_MonateField.Equals(value) <> true) Then
					Me.Anzeigedauer_MonateField = value
					Me.RaisePropertyChanged("Anzeigedauer_Monate")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute()>  _
		Public Property Anzeigedauer_Sekunden() As Short
			Get
				Return Me.Anzeigedauer_SekundenField
			End Get
			Set
				If (Me.Anzeigedauer_SekundenField.Equals(value) <> true) Then
					Me.Anzeigedauer_SekundenField = value
					Me.RaisePropertyChanged("Anzeigedauer_Sekunden")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute()>  _
		Public Property Anzeigedauer_Stunden() As Short
			Get
				Return Me.Anzeigedauer_StundenField
			End Get
			Set
				' With Option Strict Off, a Double passed in converts by Visual Basic rounding,
				' which rounds halves to even. 2.5 becomes 2 and 3.5 becomes 4 before the
				' comparison runs, so 2.5 over 2 raises nothing.
				If (Me.Anzeigedauer_StundenField.Equals(value) <> true) Then
					Me.Anzeigedauer_StundenField = value
					Me.RaisePropertyChanged("Anzeigedauer_Stunden")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute()>  _
		Public Property Anzeigedauer_Tage() As Short
			Get
				Return Me.Anzeigedauer_TageField
			End Get
			Set
				' A Short arrives here by value, so the comparison and the stored copy cannot be
				' affected later by the caller's variable.
				If (Me.Anzeigedauer_TageField.Equals(value) <> true) Then
					Me.Anzeigedauer_TageField = value
					Me.RaisePropertyChanged("Anzeigedauer_Tage")
				End If
			End Set
		End Property
		
		''' <summary>
		''' EmitDefaultValue is left at its default. A Nothing Aroma is still written, as an element
		''' marked nil, and is not left out of the output.
		''' </summary>
		<System.Runtime.Serialization.DataMemberAttribute()>  _
		Public Property Aroma() As String
			Get
				Return Me.AromaField
			End Get
			Set
				' Strings are compared by reference, not by content. Assigning a different
				' instance with the same text stores it and raises a change. Assigning the very
				' same instance, or Nothing over Nothing, raises none. An empty string assigned
				' over Nothing counts as a change.
				If (Object.ReferenceEquals(Me.AromaField, value) <> true) Then
					' Assigning a string copies only the reference. The field then shares the
					' caller's instance, which cannot be altered in place because .NET strings are
					' immutable.
					Me.AromaField = value
					Me.RaisePropertyChanged("Aroma")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute()>  _
		Public Property aspxFile() As String
			Get
				Return Me.aspxFileField
			End Get
			Set
				' String literals are interned. Assigning the literal "x" twice passes the same
				' instance and raises once. Text built at run time, for example by concatenation,
				' is a new instance each time and raises on every assignment even when the text is
				' equal.
				If (Object.ReferenceEquals(Me.aspxFileField, value) <> true) Then
					Me.aspxFileField = value
					Me.RaisePropertyChanged("aspxFile")
				End If
			End Set
		End Property
		
		''' <summary>
		''' BackColor opens the explicitly ordered members at Order 8, and values 0 to 7 are not
		''' used in this class. When two members share an Order, ordinal name decides between them.
		''' </summary>
		<System.Runtime.Serialization.DataMemberAttribute(Order:=8)>  _
		Public Property BackColor() As String
			Get
				Return Me.BackColorField
			End Get
			Set
				' Assigning a property to itself, as in record.BackColor = record.BackColor,
				' passes the instance already stored, so the check fails and nothing is raised.
				If (Object.ReferenceEquals(Me.BackColorField, value) <> true) Then
					Me.BackColorField = value
					Me.RaisePropertyChanged("BackColor")
				End If
			End Set
		End Property
		
		''' <summary>
		''' Orders run from 8 to 124 with a step of one, so no two ordered members share a value.
		''' Inserting a member between two existing ones means shifting later Orders, which changes
		''' the element sequence every peer expects.
		''' </summary>
		<System.Runtime.Serialization.DataMemberAttribute(Order:=9)>  _
		Public Property Bereich_ID() As String
			Get
				Return Me.Bereich_IDField
			End Get
			Set
				If (Object.ReferenceEquals(Me.Bereich_IDField, value) <> true) Then
					Me.Bereich_IDField = value
					Me.RaisePropertyChanged("Bereich_ID")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=10)>  _
		Public Property Bezeichnung() As String
			Get
				Return Me.BezeichnungField
			End Get
			Set
				' Bezeichnung accepts any string, including one made of spaces only. No trimming
				' happens, so " a" and "a" are stored and serialized as different values.
				If (Object.ReferenceEquals(Me.BezeichnungField, value) <> true) Then
					Me.BezeichnungField = value
					Me.RaisePropertyChanged("Bezeichnung")
				End If
			End Set
		End Property
		
		''' <summary>
		''' Bild_1 to Bild_10 and their _Breite partners are independent members. Setting an image
		''' does not touch its width, and a width may be set without any image.
		''' </summary>
		<System.Runtime.Serialization.DataMemberAttribute(Order:=11)>  _
		Public Property Bild_1() As String
			Get
				Return Me.Bild_1Field
			End Get
			Set
				' Clearing Bild_1 to Nothing after it held a value raises a change. Clearing it
				' again raises nothing, because the check sees Nothing against Nothing.
				If (Object.ReferenceEquals(Me.Bild_1Field, value) <> true) Then
					Me.Bild_1Field = value
					Me.RaisePropertyChanged("Bild_1")
				End If
			End Set
		End Property
		
		''' <summary>
		''' Widths are Short, so the largest storable width is 32767. With Option Strict Off, an
		''' Integer such as 40000 converts implicitly: the assignment compiles but throws
		''' OverflowException when it runs. Negative widths are accepted as given.
		''' </summary>
		<System.Runtime.Serialization.DataMemberAttribute(Order:=12)>  _
		Public Property Bild_1_Breite() As Short
			Get
				Return Me.Bild_1_BreiteField
			End Get
			Set
				' A width of -1 passes the check and is stored like any other Short. Only the
				' difference from the current value decides whether a notification follows.
				If (Me.Bild_1_BreiteField.Equals(value) <> true) Then
					Me.Bild_1_BreiteField = value
					Me.RaisePropertyChanged("Bild_1_Breite")
				End If
			End Set
		End Property
		
		''' <summary>
		''' Bild_10 sits at Order 13, between Bild_1_Breite and Bild_2, which matches ordinal name
		''' sorting, where "10" sorts before "2". Content_10, Datei_10, DynData10 and Option_10 are
		''' placed the same way, so their position in serialized data does not follow numeric order.
		''' </summary>
		<System.Runtime.Serialization.DataMemberAttribute(Order:=13)>  _
		Public Property Bild_10() As String
			Get
				Return Me.Bild_10Field
			End Get
			Set
				If (Object.ReferenceEquals(Me.Bild_10Field, value) <> true) Then
					Me.Bild_10Field = value
					Me.RaisePropertyChanged("Bild_10")
				End If
			End Set
		End Property
		
		''' <summary>
		''' Each width directly follows its image: Bild_10 at 13, Bild_10_Breite at 14. Serialized
		''' data therefore reads image, width, image, width through Order 30.
		''' </summary>
		<System.Runtime.Serialization.DataMemberAttribute(Order:=14)>  _
		Public Property Bild_10_Breite() As Short
			Get
				Return Me.Bild_10_BreiteField
			End Get
			Set
				If (Me.Bild_10_BreiteField.Equals(value) <> true) Then
					Me.Bild_10_BreiteField = value
					Me.RaisePropertyChanged("Bild_10_Breite")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=15)>  _
		Public Property Bild_2() As String
			Get
				Return Me.Bild_2Field
			End Get
			Set
				' Bild_2 may hold a value while Bild_1 is Nothing. Nothing here requires the
				' numbered images to be filled from the first slot onward.
				If (Object.ReferenceEquals(Me.Bild_2Field, value) <> true) Then
					Me.Bild_2Field = value
					Me.RaisePropertyChanged("Bild_2")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=16)>  _
		Public Property Bild_2_Breite() As Short
			Get
				Return Me.Bild_2_BreiteField
			End Get
			Set
				If (Me.Bild_2_BreiteField.Equals(value) <> true) Then
					Me.Bild_2_BreiteField = value
					Me.RaisePropertyChanged("Bild_2_Breite")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=17)>  _
		Public Property Bild_3() As String
			Get
				Return Me.Bild_3Field
			End Get
			Set
				If (Object.ReferenceEquals(Me.Bild_3Field, value) <> true) Then
					Me.Bild_3Field = value
					Me.RaisePropertyChanged("Bild_3")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=18)>  _
		Public Property Bild_3_Breite() As Short
			Get
				Return Me.Bild_3_BreiteField
			End Get
			Set
				If (Me.Bild_3_BreiteField.Equals(value) <> true) Then
					Me.Bild_3_BreiteField = value
					Me.RaisePropertyChanged("Bild_3_Breite")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=19)>  _
		Public Property Bild_4() As String
			Get
				Return Me.Bild_4Field
			End Get
			Set
				If (Object.ReferenceEquals(Me.Bild_4Field, value) <> true) Then
					Me.Bild_4Field = value
					Me.RaisePropertyChanged("Bild_4")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=20)>  _
		Public Property Bild_4_Breite() As Short
			Get
				Return Me.Bild_4_BreiteField
			End Get
			Set
				If (Me.Bild_4_BreiteField.Equals(value) <> true) Then
					Me.Bild_4_BreiteField = value
					Me.RaisePropertyChanged("Bild_4_Breite")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=21)>  _
		Public Property Bild_5() As String
			Get
				Return Me.Bild_5Field
			End Get
			Set
				If (Object.ReferenceEquals(Me.Bild_5Field, value) <> true) Then
					Me.Bild_5Field = value
					Me.RaisePropertyChanged("Bild_5")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=22)>  _
		Public Property Bild_5_Breite() As Short
			Get
				Return Me.Bild_5_BreiteField
			End Get
			Set
				If (Me.Bild_5_BreiteField.Equals(value) <> true) Then
					Me.Bild_5_BreiteField = value
					Me.RaisePropertyChanged("Bild_5_Breite")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=23)>  _
		Public Property Bild_6() As String
			Get
				Return Me.Bild_6Field
			End Get
			Set
				If (Object.ReferenceEquals(Me.Bild_6Field, value) <> true) Then
					Me.Bild_6Field = value
					Me.RaisePropertyChanged("Bild_6")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=24)>  _
		Public Property Bild_6_Breite() As Short
			Get
				Return Me.Bild_6_BreiteField
			End Get
			Set
				If (Me.Bild_6_BreiteField.Equals(value) <> true) Then
					Me.Bild_6_BreiteField = value
					Me.RaisePropertyChanged("Bild_6_Breite")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=25)>  _
		Public Property Bild_7() As String
			Get
				Return Me.Bild_7Field
			End Get
			Set
				If (Object.ReferenceEquals(Me.Bild_7Field, value) <> true) Then
					Me.Bild_7Field = value
					Me.RaisePropertyChanged("Bild_7")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=26)>  _
		Public Property Bild_7_Breite() As Short
			Get
				Return Me.Bild_7_BreiteField
			End Get
			Set
				If (Me.Bild_7_BreiteField.Equals(value) <> true) Then
					Me.Bild_7_BreiteField = value
					Me.RaisePropertyChanged("Bild_7_Breite")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=27)>  _
		Public Property Bild_8() As String
			Get
				Return Me.Bild_8Field
			End Get
			Set
				If (Object.ReferenceEquals(Me.Bild_8Field, value) <> true) Then
					Me.Bild_8Field = value
					Me.RaisePropertyChanged("Bild_8")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=28)>  _
		Public Property Bild_8_Breite() As Short
			Get
				Return Me.Bild_8_BreiteField
			End Get
			Set
				If (Me.Bild_8_BreiteField.Equals(value) <> true) Then
					Me.Bild_8_BreiteField = value
					Me.RaisePropertyChanged("Bild_8_Breite")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=29)>  _
		Public Property Bild_9() As String
			Get
				Return Me.Bild_9Field
			End Get
			Set
				If (Object.ReferenceEquals(Me.Bild_9Field, value) <> true) Then
					Me.Bild_9Field = value
					Me.RaisePropertyChanged("Bild_9")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=30)>  _
		Public Property Bild_9_Breite() As Short
			Get
				Return Me.Bild_9_BreiteField
			End Get
			Set
				If (Me.Bild_9_BreiteField.Equals(value) <> true) Then
					Me.Bild_9_BreiteField = value
					Me.RaisePropertyChanged("Bild_9_Breite")
				End If
			End Set
		End Property
		
		''' <summary>
		''' The two template image identifiers come at Orders 31 and 32, directly after the last
		''' image pair at Order 30. The user image identifier follows at 33.
		''' </summary>
		<System.Runtime.Serialization.DataMemberAttribute(Order:=31)>  _
		Public Property BildIdDataTemplateImageA() As String
			Get
				Return Me.BildIdDataTemplateImageAField
			End Get
			Set
				If (Object.ReferenceEquals(Me.BildIdDataTemplateImageAField, value) <> true) Then
					Me.BildIdDataTemplateImageAField = value
					Me.RaisePropertyChanged("BildIdDataTemplateImageA")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=32)>  _
		Public Property BildIdDataTemplateImageB() As String
			Get
				Return Me.BildIdDataTemplateImageBField
			End Get
			Set
				If (Object.ReferenceEquals(Me.BildIdDataTemplateImageBField, value) <> true) Then
					Me.BildIdDataTemplateImageBField = value
					Me.RaisePropertyChanged("BildIdDataTemplateImageB")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=33)>  _
		Public Property BildIdUserImage() As String
			Get
				Return Me.BildIdUserImageField
			End Get
			Set
				' BildIdUserImage is not compared with the template image identifiers. All three
				' may hold the same string, or all may be Nothing.
				If (Object.ReferenceEquals(Me.BildIdUserImageField, value) <> true) Then
					Me.BildIdUserImageField = value
					Me.RaisePropertyChanged("BildIdUserImage")
				End If
			End Set
		End Property
		
		''' <summary>
		''' Decimal.Equals compares numeric value only. Assigning 1.50 over 1.5 therefore raises
		''' nothing and keeps 1.5 with its single decimal place. Hoehe, Laenge, Durchmesser,
		''' FontSize, Ringmass, Sequenz, SqlSequence and ObjectRecordVersion follow the same rule.
		''' </summary>
		<System.Runtime.Serialization.DataMemberAttribute(Order:=34)>  _
		Public Property Breite() As Decimal
			Get
				Return Me.BreiteField
			End Get
			Set
				' When the value does differ, the new Decimal is stored with its own scale.
				' Assigning 13.00 over 12.5 keeps 13.00 with two decimal places, not 13.
				If (Me.BreiteField.Equals(value) <> true) Then
					Me.BreiteField = value
					Me.RaisePropertyChanged("Breite")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=35)>  _
		Public Property Code() As String
			Get
				Return Me.CodeField
			End Get
			Set
				' Code is compared by reference like the other strings. "ABC" and "abc" are
				' different instances and also different text, so either replaces the other and
				' raises a change.
				If (Object.ReferenceEquals(Me.CodeField, value) <> true) Then
					Me.CodeField = value
					Me.RaisePropertyChanged("Code")
				End If
			End Set
		End Property
		
		''' <summary>
		''' Text blocks Content_1 to Content_10 are independent strings. Nothing here limits their
		''' length or requires earlier blocks to be filled before later ones.
		''' </summary>
		<System.Runtime.Serialization.DataMemberAttribute(Order:=36)>  _
		Public Property Content_1() As String
			Get
				Return Me.Content_1Field
			End Get
			Set
				' Content_1 may hold a very long text. The setter compares only references, so its
				' cost does not grow with text length, unlike a character-by-character comparison.
				If (Object.ReferenceEquals(Me.Content_1Field, value) <> true) Then
					Me.Content_1Field = value
					Me.RaisePropertyChanged("Content_1")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=37)>  _
		Public Property Content_10() As String
			Get
				Return Me.Content_10Field
			End Get
			Set
				' Content_10 is written at Order 37, between Content_1 and Content_2. Serialized
				' text blocks therefore read 1, 10, 2, 3 and so on.
				If (Object.ReferenceEquals(Me.Content_10Field, value) <> true) Then
					Me.Content_10Field = value
					Me.RaisePropertyChanged("Content_10")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=38)>  _
		Public Property Content_2() As String
			Get
				Return Me.Content_2Field
			End Get
			Set
				If (Object.ReferenceEquals(Me.Content_2Field, value) <> true) Then
					Me.Content_2Field = value
					Me.RaisePropertyChanged("Content_2")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=39)>  _
		Public Property Content_3() As String
			Get
				Return Me.Content_3Field
			End Get
			Set
				If (Object.ReferenceEquals(Me.Content_3Field, value) <> true) Then
					Me.Content_3Field = value
					Me.RaisePropertyChanged("Content_3")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=40)>  _
		Public Property Content_4() As String
			Get
				Return Me.Content_4Field
			End Get
			Set
				If (Object.ReferenceEquals(Me.Content_4Field, value) <> true) Then
					Me.Content_4Field = value
					Me.RaisePropertyChanged("Content_4")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=41)>  _
		Public Property Content_5() As String
			Get
				Return Me.Content_5Field
			End Get
			Set
				If (Object.ReferenceEquals(Me.Content_5Field, value) <> true) Then
					Me.Content_5Field = value
					Me.RaisePropertyChanged("Content_5")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=42)>  _
		Public Property Content_6() As String
			Get
				Return Me.Content_6Field
			End Get
			Set
				If (Object.ReferenceEquals(Me.Content_6Field, value) <> true) Then
					Me.Content_6Field = value
					Me.RaisePropertyChanged("Content_6")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=43)>  _
		Public Property Content_7() As String
			Get
				Return Me.Content_7Field
			End Get
			Set
				If (Object.ReferenceEquals(Me.Content_7Field, value) <> true) Then
					Me.Content_7Field = value
					Me.RaisePropertyChanged("Content_7")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=44)>  _
		Public Property Content_8() As String
			Get
				Return Me.Content_8Field
			End Get
			Set
				If (Object.ReferenceEquals(Me.Content_8Field, value) <> true) Then
					Me.Content_8Field = value
					Me.RaisePropertyChanged("Content_8")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=45)>  _
		Public Property Content_9() As String
			Get
				Return Me.Content_9Field
			End Get
			Set
				If (Object.ReferenceEquals(Me.Content_9Field, value) <> true) Then
					Me.Content_9Field = value
					Me.RaisePropertyChanged("Content_9")
				End If
			End Set
		End Property
		
		''' <summary>
		''' Content_ID is not marked IsRequired, so data without it loads with Nothing here. No
		''' format is checked.
		''' </summary>
		<System.Runtime.Serialization.DataMemberAttribute(Order:=46)>  _
		Public Property Content_ID() As String
			Get
				' Until a caller or deserialization supplies an identifier, this returns Nothing.
				' Code that uses Content_ID as a key must handle that case itself.
				Return Me.Content_IDField
			End Get
			Set
				If (Object.ReferenceEquals(Me.Content_IDField, value) <> true) Then
					Me.Content_IDField = value
					Me.RaisePropertyChanged("Content_ID")
				End If
			End Set
		End Property
		
		''' <summary>
		''' Content_Template_benutzen, like Header_Template_benutzen and Footer_Template_benutzen,
		''' is a Short rather than a Boolean. This class accepts and passes on any value in the
		''' Short range, so code reading it decides how values other than 0 and 1 are treated.
		''' </summary>
		<System.Runtime.Serialization.DataMemberAttribute(Order:=47)>  _
		Public Property Content_Template_benutzen() As Short
			Get
				Return Me.Content_Template_benutzenField
			End Get
			Set
				' A value of 2 is stored and raised like 1. The flag is compared as a number, so 1
				' and 2 count as different values even if a reader treats both as "on".
				If (Me.Content_Template_benutzenField.Equals(value) <> true) Then
					Me.Content_Template_benutzenField = value
					Me.RaisePropertyChanged("Content_Template_benutzen")
				End If
			End Set
		End Property
		
		''' <summary>
		''' File entries Datei_1 to Datei_10 are plain strings. Nothing here checks that a named
		''' file exists or that a path is well formed.
		''' </summary>
		<System.Runtime.Serialization.DataMemberAttribute(Order:=48)>  _
		Public Property Datei_1() As String
			Get
				Return Me.Datei_1Field
			End Get
			Set
				' Datei_1 and Bild_1 are separate members. Setting a file entry leaves the image
				' entry of the same number unchanged.
				If (Object.ReferenceEquals(Me.Datei_1Field, value) <> true) Then
					Me.Datei_1Field = value
					Me.RaisePropertyChanged("Datei_1")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=49)>  _
		Public Property Datei_10() As String
			Get
				Return Me.Datei_10Field
			End Get
			Set
				' Datei_10 sits at Order 49, between Datei_1 and Datei_2, following the same
				' ordinal-name layout as the other numbered groups.
				If (Object.ReferenceEquals(Me.Datei_10Field, value) <> true) Then
					Me.Datei_10Field = value
					Me.RaisePropertyChanged("Datei_10")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=50)>  _
		Public Property Datei_2() As String
			Get
				Return Me.Datei_2Field
			End Get
			Set
				If (Object.ReferenceEquals(Me.Datei_2Field, value) <> true) Then
					Me.Datei_2Field = value
					Me.RaisePropertyChanged("Datei_2")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=51)>  _
		Public Property Datei_3() As String
			Get
				Return Me.Datei_3Field
			End Get
			Set
				If (Object.ReferenceEquals(Me.Datei_3Field, value) <> true) Then
					Me.Datei_3Field = value
					Me.RaisePropertyChanged("Datei_3")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=52)>  _
		Public Property Datei_4() As String
			Get
				Return Me.Datei_4Field
			End Get
			Set
				If (Object.ReferenceEquals(Me.Datei_4Field, value) <> true) Then
					Me.Datei_4Field = value
					Me.RaisePropertyChanged("Datei_4")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=53)>  _
		Public Property Datei_5() As String
			Get
				Return Me.Datei_5Field
			End Get
			Set
				If (Object.ReferenceEquals(Me.Datei_5Field, value) <> true) Then
					Me.Datei_5Field = value
					Me.RaisePropertyChanged("Datei_5")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=54)>  _
		Public Property Datei_6() As String
			Get
				Return Me.Datei_6Field
			End Get
			Set
				If (Object.ReferenceEquals(Me.Datei_6Field, value) <> true) Then
					Me.Datei_6Field = value
					Me.RaisePropertyChanged("Datei_6")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=55)>  _
		Public Property Datei_7() As String
			Get
				Return Me.Datei_7Field
			End Get
			Set
				If (Object.ReferenceEquals(Me.Datei_7Field, value) <> true) Then
					Me.Datei_7Field = value
					Me.RaisePropertyChanged("Datei_7")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=56)>  _
		Public Property Datei_8() As String
			Get
				Return Me.Datei_8Field
			End Get
			Set
				If (Object.ReferenceEquals(Me.Datei_8Field, value) <> true) Then
					Me.Datei_8Field = value
					Me.RaisePropertyChanged("Datei_8")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=57)>  _
		Public Property Datei_9() As String
			Get
				Return Me.Datei_9Field
			End Get
			Set
				If (Object.ReferenceEquals(Me.Datei_9Field, value) <> true) Then
					Me.Datei_9Field = value
					Me.RaisePropertyChanged("Datei_9")
				End If
			End Set
		End Property
		
		''' <summary>
		''' Date.Equals compares ticks and ignores Kind. Assigning the same clock value with Kind
		''' Utc over one with Kind Local raises nothing and keeps the stored Kind, and later
		''' serialization reflects that stored Kind.
		''' </summary>
		<System.Runtime.Serialization.DataMemberAttribute(Order:=58)>  _
		Public Property Datum_BIS() As Date
			Get
				Return Me.Datum_BISField
			End Get
			Set
				' Trace on a fresh record: assigning Date.MinValue raises nothing, because the
				' field already holds it. Assigning any other moment raises once, and assigning
				' that same moment again raises nothing.
				If (Me.Datum_BISField.Equals(value) <> true) Then
					Me.Datum_BISField = value
					Me.RaisePropertyChanged("Datum_BIS")
				End If
			End Set
		End Property
		
		''' <summary>
		''' No order between Datum_VON and Datum_BIS is checked. A start after the end is stored as
		''' given.
		''' </summary>
		<System.Runtime.Serialization.DataMemberAttribute(Order:=59)>  _
		Public Property Datum_VON() As Date
			Get
				Return Me.Datum_VONField
			End Get
			Set
				' Because VON and BIS are never compared, they may be assigned in either order.
				' Setting the end first and the start second gives the same stored result as the
				' reverse.
				If (Me.Datum_VONField.Equals(value) <> true) Then
					Me.Datum_VONField = value
					Me.RaisePropertyChanged("Datum_VON")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=60)>  _
		Public Property Durchmesser() As Decimal
			Get
				Return Me.DurchmesserField
			End Get
			Set
				' With Option Strict Off, a string such as "12" converts to a Decimal by the
				' current culture's number format. Text that cannot be read as a number throws
				' InvalidCastException before the comparison runs.
				If (Me.DurchmesserField.Equals(value) <> true) Then
					Me.DurchmesserField = value
					Me.RaisePropertyChanged("Durchmesser")
				End If
			End Set
		End Property
		
		''' <summary>
		''' DynData1 to DynData10 carry free text, and their Order places DynData10 directly after
		''' DynData1.
		''' </summary>
		<System.Runtime.Serialization.DataMemberAttribute(Order:=61)>  _
		Public Property DynData1() As String
			Get
				Return Me.DynData1Field
			End Get
			Set
				' DynData1 carries no type information. A number stored here is text, so "01" and
				' "1" are different values to the setter and in serialized data.
				If (Object.ReferenceEquals(Me.DynData1Field, value) <> true) Then
					Me.DynData1Field = value
					Me.RaisePropertyChanged("DynData1")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=62)>  _
		Public Property DynData10() As String
			Get
				Return Me.DynData10Field
			End Get
			Set
				' DynData10 at Order 62 comes before DynData2 at 63. Code that reads serialized
				' elements by position must follow this layout, not numeric order.
				If (Object.ReferenceEquals(Me.DynData10Field, value) <> true) Then
					Me.DynData10Field = value
					Me.RaisePropertyChanged("DynData10")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=63)>  _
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
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=64)>  _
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
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=65)>  _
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
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=66)>  _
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
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=67)>  _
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
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=68)>  _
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
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=69)>  _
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
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=70)>  _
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
		''' Colour and font members are free strings, and no colour syntax or font name is validated
		''' here. Farbe and Farbe2, FontColor and FontColor2 are separate values, and setting one
		''' never copies into the other.
		''' </summary>
		<System.Runtime.Serialization.DataMemberAttribute(Order:=71)>  _
		Public Property Farbe() As String
			Get
				Return Me.FarbeField
			End Get
			Set
				' Farbe and BackColor are separate members. Setting one leaves the other
				' untouched, and neither takes its value from the other when empty.
				If (Object.ReferenceEquals(Me.FarbeField, value) <> true) Then
					Me.FarbeField = value
					Me.RaisePropertyChanged("Farbe")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=72)>  _
		Public Property Farbe2() As String
			Get
				Return Me.Farbe2Field
			End Get
			Set
				If (Object.ReferenceEquals(Me.Farbe2Field, value) <> true) Then
					Me.Farbe2Field = value
					Me.RaisePropertyChanged("Farbe2")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=73)>  _
		Public Property Folgelinks_anzeigen() As Short
			Get
				Return Me.Folgelinks_anzeigenField
			End Get
			Set
				' The flag accepts any Short. Assigning True under Option Strict Off stores -1, so
				' a reader that tests for exactly 1 treats that record as unset.
				If (Me.Folgelinks_anzeigenField.Equals(value) <> true) Then
					Me.Folgelinks_anzeigenField = value
					Me.RaisePropertyChanged("Folgelinks_anzeigen")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=74)>  _
		Public Property FontColor() As String
			Get
				Return Me.FontColorField
			End Get
			Set
				' FontColor is stored as given. "red" and "Red" are different instances with
				' different text, so switching between them raises a change.
				If (Object.ReferenceEquals(Me.FontColorField, value) <> true) Then
					Me.FontColorField = value
					Me.RaisePropertyChanged("FontColor")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=75)>  _
		Public Property FontColor2() As String
			Get
				Return Me.FontColor2Field
			End Get
			Set
				If (Object.ReferenceEquals(Me.FontColor2Field, value) <> true) Then
					Me.FontColor2Field = value
					Me.RaisePropertyChanged("FontColor2")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=76)>  _
		Public Property FontFamily() As String
			Get
				Return Me.FontFamilyField
			End Get
			Set
				' FontFamily is one string, so a list of several family names is kept as a single
				' value with no splitting or checking.
				If (Object.ReferenceEquals(Me.FontFamilyField, value) <> true) Then
					Me.FontFamilyField = value
					Me.RaisePropertyChanged("FontFamily")
				End If
			End Set
		End Property
		
		''' <summary>
		''' FontSize and FontSizeMesure are separate members. Changing one raises a notification
		''' only for that one, so a listener that combines them has to watch both.
		''' </summary>
		<System.Runtime.Serialization.DataMemberAttribute(Order:=77)>  _
		Public Property FontSize() As Decimal
			Get
				Return Me.FontSizeField
			End Get
			Set
				' A Decimal cannot hold NaN or infinity, so FontSize always holds a finite number.
				' Zero, its starting value, and negative sizes are accepted as given.
				If (Me.FontSizeField.Equals(value) <> true) Then
					Me.FontSizeField = value
					Me.RaisePropertyChanged("FontSize")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=78)>  _
		Public Property FontSizeMesure() As String
			Get
				Return Me.FontSizeMesureField
			End Get
			Set
				' FontSizeMesure starts as Nothing while FontSize starts at 0. A record with
				' neither set serializes a size of 0 next to a nil unit.
				If (Object.ReferenceEquals(Me.FontSizeMesureField, value) <> true) Then
					Me.FontSizeMesureField = value
					Me.RaisePropertyChanged("FontSizeMesure")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=79)>  _
		Public Property FontStyle() As String
			Get
				Return Me.FontStyleField
			End Get
			Set
				If (Object.ReferenceEquals(Me.FontStyleField, value) <> true) Then
					Me.FontStyleField = value
					Me.RaisePropertyChanged("FontStyle")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=80)>  _
		Public Property Footer_Template_benutzen() As Short
			Get
				Return Me.Footer_Template_benutzenField
			End Get
			Set
				' Footer_Template_benutzen, Header_Template_benutzen and Content_Template_benutzen
				' are set independently. Changing one raises a notification only for that member.
				If (Me.Footer_Template_benutzenField.Equals(value) <> true) Then
					Me.Footer_Template_benutzenField = value
					Me.RaisePropertyChanged("Footer_Template_benutzen")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=81)>  _
		Public Property Format() As String
			Get
				Return Me.FormatField
			End Get
			Set
				' Format is a free string. Nothing here parses it or applies it to the date,
				' number or text members.
				If (Object.ReferenceEquals(Me.FormatField, value) <> true) Then
					Me.FormatField = value
					Me.RaisePropertyChanged("Format")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=82)>  _
		Public Property GoTo_Schluessel() As String
			Get
				Return Me.GoTo_SchluesselField
			End Get
			Set
				' GoTo_Schluessel and Schluessel are separate strings. Setting one never copies
				' into the other, and nothing checks that the GoTo value matches the key of any
				' record.
				If (Object.ReferenceEquals(Me.GoTo_SchluesselField, value) <> true) Then
					Me.GoTo_SchluesselField = value
					Me.RaisePropertyChanged("GoTo_Schluessel")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=83)>  _
		Public Property Header_Template_benutzen() As Short
			Get
				Return Me.Header_Template_benutzenField
			End Get
			Set
				' With Option Strict Off, the string "1" converts to the Short 1. The string "yes"
				' cannot convert and throws InvalidCastException before any field changes.
				If (Me.Header_Template_benutzenField.Equals(value) <> true) Then
					Me.Header_Template_benutzenField = value
					Me.RaisePropertyChanged("Header_Template_benutzen")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=84)>  _
		Public Property Hoehe() As Decimal
			Get
				Return Me.HoeheField
			End Get
			Set
				' Hoehe, Breite and Laenge are separate Decimals. Changing one raises a
				' notification for that one only, so a listener computing an area or volume has to
				' watch all three.
				If (Me.HoeheField.Equals(value) <> true) Then
					Me.HoeheField = value
					Me.RaisePropertyChanged("Hoehe")
				End If
			End Set
		End Property
		
		''' <summary>
		''' The ID_ and _ID link members are strings with no format check. An empty string and
		''' Nothing are different values to the setter and in serialized data.
		''' </summary>
		<System.Runtime.Serialization.DataMemberAttribute(Order:=85)>  _
		Public Property ID_Benutzer() As String
			Get
				Return Me.ID_BenutzerField
			End Get
			Set
				' A user identifier assigned here is not checked against any user store. Any
				' string, including an empty one, is stored and raised as a change.
				If (Object.ReferenceEquals(Me.ID_BenutzerField, value) <> true) Then
					Me.ID_BenutzerField = value
					Me.RaisePropertyChanged("ID_Benutzer")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=86)>  _
		Public Property ID_Content_Template() As String
			Get
				Return Me.ID_Content_TemplateField
			End Get
			Set
				If (Object.ReferenceEquals(Me.ID_Content_TemplateField, value) <> true) Then
					Me.ID_Content_TemplateField = value
					Me.RaisePropertyChanged("ID_Content_Template")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=87)>  _
		Public Property ID_Object() As String
			Get
				Return Me.ID_ObjectField
			End Get
			Set
				' ID_Object and Include_Object_ID are independent. A record may name itself in
				' both, and nothing here detects that.
				If (Object.ReferenceEquals(Me.ID_ObjectField, value) <> true) Then
					Me.ID_ObjectField = value
					Me.RaisePropertyChanged("ID_Object")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=88)>  _
		Public Property ID_WarenkorbDetail() As String
			Get
				Return Me.ID_WarenkorbDetailField
			End Get
			Set
				If (Object.ReferenceEquals(Me.ID_WarenkorbDetailField, value) <> true) Then
					Me.ID_WarenkorbDetailField = value
					Me.RaisePropertyChanged("ID_WarenkorbDetail")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=89)>  _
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
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=90)>  _
		Public Property Include_Object_ID() As String
			Get
				Return Me.Include_Object_IDField
			End Get
			Set
				If (Object.ReferenceEquals(Me.Include_Object_IDField, value) <> true) Then
					Me.Include_Object_IDField = value
					Me.RaisePropertyChanged("Include_Object_ID")
				End If
			End Set
		End Property
		
		''' <summary>
		''' IsTemplateItem, komplett, Folgelinks_anzeigen, Permission, Umbruch_nach and Umbruch_vor
		''' are also Short values with no range enforced beyond -32768 to 32767.
		''' </summary>
		<System.Runtime.Serialization.DataMemberAttribute(Order:=91)>  _
		Public Property IsTemplateItem() As Short
			Get
				Return Me.IsTemplateItemField
			End Get
			Set
				' IsTemplateItem, like every Short flag here, starts at 0 on a fresh instance.
				' Setting it to 0 raises nothing until some other value has been stored first.
				If (Me.IsTemplateItemField.Equals(value) <> true) Then
					Me.IsTemplateItemField = value
					Me.RaisePropertyChanged("IsTemplateItem")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=92)>  _
		Public Property Kategorie_ID() As String
			Get
				Return Me.Kategorie_IDField
			End Get
			Set
				If (Object.ReferenceEquals(Me.Kategorie_IDField, value) <> true) Then
					Me.Kategorie_IDField = value
					Me.RaisePropertyChanged("Kategorie_ID")
				End If
			End Set
		End Property
		
		''' <summary>
		''' Lower-case komplett sits at Order 93 among the K names. Its explicit Order, not the case
		''' of its name, decides its place.
		''' </summary>
		<System.Runtime.Serialization.DataMemberAttribute(Order:=93)>  _
		Public Property komplett() As Short
			Get
				Return Me.komplettField
			End Get
			Set
				' An incoming komplett value of 0 during deserialization matches the starting
				' field, so no notification call happens for it while loading.
				If (Me.komplettField.Equals(value) <> true) Then
					Me.komplettField = value
					Me.RaisePropertyChanged("komplett")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=94)>  _
		Public Property Laenge() As Decimal
			Get
				Return Me.LaengeField
			End Get
			Set
				' Laenge keeps the scale it was given. Assigning 3.0 over 0 stores 3.0, and a
				' later 3 over 3.0 raises nothing because the numeric values are equal.
				If (Me.LaengeField.Equals(value) <> true) Then
					Me.LaengeField = value
					Me.RaisePropertyChanged("Laenge")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=95)>  _
		Public Property Land() As String
			Get
				Return Me.LandField
			End Get
			Set
				If (Object.ReferenceEquals(Me.LandField, value) <> true) Then
					Me.LandField = value
					Me.RaisePropertyChanged("Land")
				End If
			End Set
		End Property
		
		''' <summary>
		''' The Date rules given for Datum_BIS apply here too: the comparison ignores Kind, and
		''' Date.MinValue remains when the value is never set.
		''' </summary>
		<System.Runtime.Serialization.DataMemberAttribute(Order:=96)>  _
		Public Property Letzte_Anzeige_am() As Date
			Get
				Return Me.Letzte_Anzeige_amField
			End Get
			Set
				' With Option Strict Off, a string assigned here converts to a Date by the current
				' culture's date format. Text that does not parse throws InvalidCastException, and
				' the stored value stays as it was.
				If (Me.Letzte_Anzeige_amField.Equals(value) <> true) Then
					Me.Letzte_Anzeige_amField = value
					Me.RaisePropertyChanged("Letzte_Anzeige_am")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=97)>  _
		Public Property Link() As String
			Get
				Return Me.LinkField
			End Get
			Set
				' Link is not parsed as a URI. Relative paths, absolute addresses and arbitrary
				' text are all stored as given.
				If (Object.ReferenceEquals(Me.LinkField, value) <> true) Then
					Me.LinkField = value
					Me.RaisePropertyChanged("Link")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=98)>  _
		Public Property Link_Sprache() As String
			Get
				Return Me.Link_SpracheField
			End Get
			Set
				' Link_Sprache is not tied to Link. Clearing Link leaves Link_Sprache unchanged,
				' and the reverse holds as well.
				If (Object.ReferenceEquals(Me.Link_SpracheField, value) <> true) Then
					Me.Link_SpracheField = value
					Me.RaisePropertyChanged("Link_Sprache")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=99)>  _
		Public Property Marke() As String
			Get
				Return Me.MarkeField
			End Get
			Set
				If (Object.ReferenceEquals(Me.MarkeField, value) <> true) Then
					Me.MarkeField = value
					Me.RaisePropertyChanged("Marke")
				End If
			End Set
		End Property
		
		''' <summary>
		''' ObjectRecordVersion is a plain Decimal here. Nothing in this class compares it or
		''' increments it when other members change.
		''' </summary>
		<System.Runtime.Serialization.DataMemberAttribute(Order:=100)>  _
		Public Property ObjectRecordVersion() As Decimal
			Get
				Return Me.ObjectRecordVersionField
			End Get
			Set
				' Assigning the same number again, for example 7 over 7, raises nothing. A
				' listener cannot use this notification to detect that a record was saved again
				' with an unchanged version.
				If (Me.ObjectRecordVersionField.Equals(value) <> true) Then
					Me.ObjectRecordVersionField = value
					Me.RaisePropertyChanged("ObjectRecordVersion")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=101)>  _
		Public Property ObjectTemplateTitle() As String
			Get
				Return Me.ObjectTemplateTitleField
			End Get
			Set
				' ObjectTemplateTitle is not derived from IdObjectTemplate. Each changes only when
				' it is assigned itself.
				If (Object.ReferenceEquals(Me.ObjectTemplateTitleField, value) <> true) Then
					Me.ObjectTemplateTitleField = value
					Me.RaisePropertyChanged("ObjectTemplateTitle")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=102)>  _
		Public Property Option_1() As String
			Get
				Return Me.Option_1Field
			End Get
			Set
				' Option_1 to Option_10 follow the same ordinal layout as the other numbered
				' groups, with Option_10 at Order 103 directly after Option_1 at 102.
				If (Object.ReferenceEquals(Me.Option_1Field, value) <> true) Then
					Me.Option_1Field = value
					Me.RaisePropertyChanged("Option_1")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=103)>  _
		Public Property Option_10() As String
			Get
				Return Me.Option_10Field
			End Get
			Set
				If (Object.ReferenceEquals(Me.Option_10Field, value) <> true) Then
					Me.Option_10Field = value
					Me.RaisePropertyChanged("Option_10")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=104)>  _
		Public Property Option_2() As String
			Get
				Return Me.Option_2Field
			End Get
			Set
				If (Object.ReferenceEquals(Me.Option_2Field, value) <> true) Then
					Me.Option_2Field = value
					Me.RaisePropertyChanged("Option_2")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=105)>  _
		Public Property Option_3() As String
			Get
				Return Me.Option_3Field
			End Get
			Set
				If (Object.ReferenceEquals(Me.Option_3Field, value) <> true) Then
					Me.Option_3Field = value
					Me.RaisePropertyChanged("Option_3")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=106)>  _
		Public Property Option_4() As String
			Get
				Return Me.Option_4Field
			End Get
			Set
				If (Object.ReferenceEquals(Me.Option_4Field, value) <> true) Then
					Me.Option_4Field = value
					Me.RaisePropertyChanged("Option_4")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=107)>  _
		Public Property Option_5() As String
			Get
				Return Me.Option_5Field
			End Get
			Set
				If (Object.ReferenceEquals(Me.Option_5Field, value) <> true) Then
					Me.Option_5Field = value
					Me.RaisePropertyChanged("Option_5")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=108)>  _
		Public Property Option_6() As String
			Get
				Return Me.Option_6Field
			End Get
			Set
				If (Object.ReferenceEquals(Me.Option_6Field, value) <> true) Then
					Me.Option_6Field = value
					Me.RaisePropertyChanged("Option_6")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=109)>  _
		Public Property Option_7() As String
			Get
				Return Me.Option_7Field
			End Get
			Set
				If (Object.ReferenceEquals(Me.Option_7Field, value) <> true) Then
					Me.Option_7Field = value
					Me.RaisePropertyChanged("Option_7")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=110)>  _
		Public Property Option_8() As String
			Get
				Return Me.Option_8Field
			End Get
			Set
				If (Object.ReferenceEquals(Me.Option_8Field, value) <> true) Then
					Me.Option_8Field = value
					Me.RaisePropertyChanged("Option_8")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=111)>  _
		Public Property Option_9() As String
			Get
				Return Me.Option_9Field
			End Get
			Set
				If (Object.ReferenceEquals(Me.Option_9Field, value) <> true) Then
					Me.Option_9Field = value
					Me.RaisePropertyChanged("Option_9")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=112)>  _
		Public Property Permission() As Short
			Get
				Return Me.PermissionField
			End Get
			Set
				' Permission accepts negative numbers as readily as positive ones. Nothing here
				' maps values to levels, so the meaning of any number lies with the code that
				' reads it.
				If (Me.PermissionField.Equals(value) <> true) Then
					Me.PermissionField = value
					Me.RaisePropertyChanged("Permission")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=113)>  _
		Public Property Position_Key() As String
			Get
				Return Me.Position_KeyField
			End Get
			Set
				' Position_Key is a free string. Two records may carry the same key, since nothing
				' here compares records with one another.
				If (Object.ReferenceEquals(Me.Position_KeyField, value) <> true) Then
					Me.Position_KeyField = value
					Me.RaisePropertyChanged("Position_Key")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=114)>  _
		Public Property Ringmass() As Decimal
			Get
				Return Me.RingmassField
			End Get
			Set
				' Ringmass is a Decimal like the other measurements. Assigning 54 over 54.0 raises
				' nothing, because the numeric value is unchanged.
				If (Me.RingmassField.Equals(value) <> true) Then
					Me.RingmassField = value
					Me.RaisePropertyChanged("Ringmass")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=115)>  _
		Public Property Rubrik_ID() As String
			Get
				Return Me.Rubrik_IDField
			End Get
			Set
				If (Object.ReferenceEquals(Me.Rubrik_IDField, value) <> true) Then
					Me.Rubrik_IDField = value
					Me.RaisePropertyChanged("Rubrik_ID")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=116)>  _
		Public Property Schluessel() As String
			Get
				Return Me.SchluesselField
			End Get
			Set
				' A key set to an empty string differs from a key left as Nothing. A reader that
				' treats both as missing has to check for each.
				If (Object.ReferenceEquals(Me.SchluesselField, value) <> true) Then
					Me.SchluesselField = value
					Me.RaisePropertyChanged("Schluessel")
				End If
			End Set
		End Property
		
		''' <summary>
		''' Sequenz and SqlSequence are independent. Setting either leaves the other unchanged, and
		''' neither is checked for uniqueness across records.
		''' </summary>
		<System.Runtime.Serialization.DataMemberAttribute(Order:=117)>  _
		Public Property Sequenz() As Decimal
			Get
				Return Me.SequenzField
			End Get
			Set
				' Trace: a record at Sequenz 2 moved to 1.5 raises once and stores 1.5. Setting
				' 1.50 afterwards raises nothing, and the stored scale stays one decimal place.
				If (Me.SequenzField.Equals(value) <> true) Then
					Me.SequenzField = value
					Me.RaisePropertyChanged("Sequenz")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=118)>  _
		Public Property SqlSequence() As Decimal
			Get
				Return Me.SqlSequenceField
			End Get
			Set
				' SqlSequence is compared and stored like Sequenz. A change to one raises a
				' notification for that member alone, never for both.
				If (Me.SqlSequenceField.Equals(value) <> true) Then
					Me.SqlSequenceField = value
					Me.RaisePropertyChanged("SqlSequence")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=119)>  _
		Public Property Staerke() As String
			Get
				Return Me.StaerkeField
			End Get
			Set
				' Staerke is stored as text, not as a number. "5" and "5.0" are different values
				' and are serialized as written.
				If (Object.ReferenceEquals(Me.StaerkeField, value) <> true) Then
					Me.StaerkeField = value
					Me.RaisePropertyChanged("Staerke")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=120)>  _
		Public Property Style() As String
			Get
				Return Me.StyleField
			End Get
			Set
				' Style is kept apart from FontStyle, FontFamily and the colour members. Setting
				' Style does not split its text into those members or update them.
				If (Object.ReferenceEquals(Me.StyleField, value) <> true) Then
					Me.StyleField = value
					Me.RaisePropertyChanged("Style")
				End If
			End Set
		End Property
		
		''' <summary>
		''' Lower-case target sits at Order 121, after Style. As with komplett, the explicit Order
		''' decides its position.
		''' </summary>
		<System.Runtime.Serialization.DataMemberAttribute(Order:=121)>  _
		Public Property target() As String
			Get
				Return Me.targetField
			End Get
			Set
				' The notification name is the lower-case "target". A listener that compares names
				' with case sensitivity must match it exactly, and "Target" will not match.
				If (Object.ReferenceEquals(Me.targetField, value) <> true) Then
					Me.targetField = value
					Me.RaisePropertyChanged("target")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=122)>  _
		Public Property Umbruch_nach() As Short
			Get
				Return Me.Umbruch_nachField
			End Get
			Set
				' Umbruch_nach takes any Short. A value of 3 is stored as 3, and no rule limits it
				' to 0 or 1.
				If (Me.Umbruch_nachField.Equals(value) <> true) Then
					Me.Umbruch_nachField = value
					Me.RaisePropertyChanged("Umbruch_nach")
				End If
			End Set
		End Property
		
		<System.Runtime.Serialization.DataMemberAttribute(Order:=123)>  _
		Public Property Umbruch_vor() As Short
			Get
				Return Me.Umbruch_vorField
			End Get
			Set
				' Trace: from 0, setting Umbruch_vor to -1 by assigning True raises once.
				' Assigning True again raises nothing, because -1 already equals -1.
				If (Me.Umbruch_vorField.Equals(value) <> true) Then
					Me.Umbruch_vorField = value
					Me.RaisePropertyChanged("Umbruch_vor")
				End If
			End Set
		End Property
		
		''' <summary>
		''' UnterRubrik_ID at Order 124 is the last member. A member added after it needs a higher
		''' Order to follow it.
		''' </summary>
		<System.Runtime.Serialization.DataMemberAttribute(Order:=124)>  _
		Public Property UnterRubrik_ID() As String
			Get
				Return Me.UnterRubrik_IDField
			End Get
			Set
				' UnterRubrik_ID is not checked against Rubrik_ID. A sub-category may be set with
				' no category, or may name one that belongs to a different Rubrik_ID.
				If (Object.ReferenceEquals(Me.UnterRubrik_IDField, value) <> true) Then
					Me.UnterRubrik_IDField = value
					Me.RaisePropertyChanged("UnterRubrik_ID")
				End If
			End Set
		End Property
	End Class
	
End Namespace
