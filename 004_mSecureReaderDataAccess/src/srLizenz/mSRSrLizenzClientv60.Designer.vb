Option Strict Off
Option Explicit On

Imports System
Imports System.Runtime.Serialization

Namespace srLizenz
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="DataClassMinimalSet", [Namespace]:="http://schemas.datacontract.org/2004/07/veldeDor.Library.mDM_Data_Access_6_0_DbCon"),  _
     System.SerializableAttribute(),  _
     System.Runtime.Serialization.KnownTypeAttribute(GetType(KommunikationMinimalSet))>  _
    Public Class DataClassMinimalSet
        Inherits Object
        Implements System.Runtime.Serialization.IExtensibleDataObject, System.ComponentModel.INotifyPropertyChanged
        
        <System.NonSerializedAttribute()>  _
        Private extensionDataField As System.Runtime.Serialization.ExtensionDataObject
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IdField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TimingInfoMessageField As String
        
        <Global.System.ComponentModel.BrowsableAttribute(false)>  _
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
                If (Object.ReferenceEquals(Me.TimingInfoMessageField, value) <> true) Then
                    Me.TimingInfoMessageField = value
                    Me.RaisePropertyChanged("TimingInfoMessage")
                End If
            End Set
        End Property
        
        Public Event PropertyChanged As System.ComponentModel.PropertyChangedEventHandler Implements System.ComponentModel.INotifyPropertyChanged.PropertyChanged
        
        Protected Sub RaisePropertyChanged(ByVal propertyName As String)
            RaiseEvent PropertyChanged(Me, New System.ComponentModel.PropertyChangedEventArgs(propertyName))
        End Sub
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="BenutzerSubSet", [Namespace]:="Datas.BenutzerSubSet"),  _
     System.SerializableAttribute()>  _
    Public Class BenutzerSubSet
        Inherits DataClassSubSet
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VornameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AnredeCodeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private KundennummerField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EmailField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private GeburtstagField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UpdtimeField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ChangedOnSourceField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RechnungszahlungField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CanEditField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CanEditCredentialsField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CanDoOrderField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LanguageCodeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private FirmaField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private Firma1Field As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PasswordResetField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SourceField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private DoubleOptInCheckedField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private MemberIndexField As Short
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EsaIdField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private KommunikationField As System.Collections.Generic.List(Of KommunikationMinimalSet)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ObjectRecordVersionField As Decimal
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Name() As String
            Get
                Return Me.NameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.NameField, value) <> true) Then
                    Me.NameField = value
                    Me.RaisePropertyChanged("Name")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Vorname() As String
            Get
                Return Me.VornameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.VornameField, value) <> true) Then
                    Me.VornameField = value
                    Me.RaisePropertyChanged("Vorname")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
        Public Property AnredeCode() As String
            Get
                Return Me.AnredeCodeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.AnredeCodeField, value) <> true) Then
                    Me.AnredeCodeField = value
                    Me.RaisePropertyChanged("AnredeCode")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
        Public Property Kundennummer() As String
            Get
                Return Me.KundennummerField
            End Get
            Set
                If (Object.ReferenceEquals(Me.KundennummerField, value) <> true) Then
                    Me.KundennummerField = value
                    Me.RaisePropertyChanged("Kundennummer")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
        Public Property Email() As String
            Get
                Return Me.EmailField
            End Get
            Set
                If (Object.ReferenceEquals(Me.EmailField, value) <> true) Then
                    Me.EmailField = value
                    Me.RaisePropertyChanged("Email")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
        Public Property Geburtstag() As Date
            Get
                Return Me.GeburtstagField
            End Get
            Set
                If (Me.GeburtstagField.Equals(value) <> true) Then
                    Me.GeburtstagField = value
                    Me.RaisePropertyChanged("Geburtstag")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
        Public Property Updtime() As Date
            Get
                Return Me.UpdtimeField
            End Get
            Set
                If (Me.UpdtimeField.Equals(value) <> true) Then
                    Me.UpdtimeField = value
                    Me.RaisePropertyChanged("Updtime")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=7)>  _
        Public Property ChangedOnSource() As Boolean
            Get
                Return Me.ChangedOnSourceField
            End Get
            Set
                If (Me.ChangedOnSourceField.Equals(value) <> true) Then
                    Me.ChangedOnSourceField = value
                    Me.RaisePropertyChanged("ChangedOnSource")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)>  _
        Public Property Rechnungszahlung() As Boolean
            Get
                Return Me.RechnungszahlungField
            End Get
            Set
                If (Me.RechnungszahlungField.Equals(value) <> true) Then
                    Me.RechnungszahlungField = value
                    Me.RaisePropertyChanged("Rechnungszahlung")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=9)>  _
        Public Property CanEdit() As Boolean
            Get
                Return Me.CanEditField
            End Get
            Set
                If (Me.CanEditField.Equals(value) <> true) Then
                    Me.CanEditField = value
                    Me.RaisePropertyChanged("CanEdit")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=10)>  _
        Public Property CanEditCredentials() As Boolean
            Get
                Return Me.CanEditCredentialsField
            End Get
            Set
                If (Me.CanEditCredentialsField.Equals(value) <> true) Then
                    Me.CanEditCredentialsField = value
                    Me.RaisePropertyChanged("CanEditCredentials")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=11)>  _
        Public Property CanDoOrder() As Boolean
            Get
                Return Me.CanDoOrderField
            End Get
            Set
                If (Me.CanDoOrderField.Equals(value) <> true) Then
                    Me.CanDoOrderField = value
                    Me.RaisePropertyChanged("CanDoOrder")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=12)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=13)>  _
        Public Property Firma() As String
            Get
                Return Me.FirmaField
            End Get
            Set
                If (Object.ReferenceEquals(Me.FirmaField, value) <> true) Then
                    Me.FirmaField = value
                    Me.RaisePropertyChanged("Firma")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=14)>  _
        Public Property Firma1() As String
            Get
                Return Me.Firma1Field
            End Get
            Set
                If (Object.ReferenceEquals(Me.Firma1Field, value) <> true) Then
                    Me.Firma1Field = value
                    Me.RaisePropertyChanged("Firma1")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=15)>  _
        Public Property PasswordReset() As String
            Get
                Return Me.PasswordResetField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PasswordResetField, value) <> true) Then
                    Me.PasswordResetField = value
                    Me.RaisePropertyChanged("PasswordReset")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=16)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=17)>  _
        Public Property DoubleOptInChecked() As Boolean
            Get
                Return Me.DoubleOptInCheckedField
            End Get
            Set
                If (Me.DoubleOptInCheckedField.Equals(value) <> true) Then
                    Me.DoubleOptInCheckedField = value
                    Me.RaisePropertyChanged("DoubleOptInChecked")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=18)>  _
        Public Property MemberIndex() As Short
            Get
                Return Me.MemberIndexField
            End Get
            Set
                If (Me.MemberIndexField.Equals(value) <> true) Then
                    Me.MemberIndexField = value
                    Me.RaisePropertyChanged("MemberIndex")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=19)>  _
        Public Property EsaId() As String
            Get
                Return Me.EsaIdField
            End Get
            Set
                If (Object.ReferenceEquals(Me.EsaIdField, value) <> true) Then
                    Me.EsaIdField = value
                    Me.RaisePropertyChanged("EsaId")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=20)>  _
        Public Property Kommunikation() As System.Collections.Generic.List(Of KommunikationMinimalSet)
            Get
                Return Me.KommunikationField
            End Get
            Set
                If (Object.ReferenceEquals(Me.KommunikationField, value) <> true) Then
                    Me.KommunikationField = value
                    Me.RaisePropertyChanged("Kommunikation")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=21)>  _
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
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="AdresseSubSet", [Namespace]:="Datas.AdresseSubSet"),  _
     System.SerializableAttribute()>  _
    Public Class AdresseSubSet
        Inherits DataClassSubSet
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AdressnummerField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private TypeField As clsEnumeratorseAdressArt
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CompanyAddOnField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private StrasseField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private HausnummerField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ZusatzField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private CoField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RegionField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private GebietField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AbteilungField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PLZField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private KommunikationField As System.Collections.Generic.List(Of KommunikationMinimalSet)
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private OrtField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private LandCodeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private VornameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private NameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private AnredeCodeField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private SourceField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ParentIdField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IsCopyField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IsValidAdrField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private IsValidAdrLastMessageField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private EmailField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private PostfachField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private UpdtimeField As Date
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ChangedOnSourceField As Boolean
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BlockField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BlockWithNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private BlockWithNameAndCompanyField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RowField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RowWithNameField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private RowWithNameAndCompanyField As String
        
        <System.Runtime.Serialization.OptionalFieldAttribute()>  _
        Private ObjectRecordVersionField As Decimal
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Adressnummer() As String
            Get
                Return Me.AdressnummerField
            End Get
            Set
                If (Object.ReferenceEquals(Me.AdressnummerField, value) <> true) Then
                    Me.AdressnummerField = value
                    Me.RaisePropertyChanged("Adressnummer")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute()>  _
        Public Property Type() As clsEnumeratorseAdressArt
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=2)>  _
        Public Property Company() As String
            Get
                Return Me.CompanyField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CompanyField, value) <> true) Then
                    Me.CompanyField = value
                    Me.RaisePropertyChanged("Company")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=3)>  _
        Public Property CompanyAddOn() As String
            Get
                Return Me.CompanyAddOnField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CompanyAddOnField, value) <> true) Then
                    Me.CompanyAddOnField = value
                    Me.RaisePropertyChanged("CompanyAddOn")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=4)>  _
        Public Property Strasse() As String
            Get
                Return Me.StrasseField
            End Get
            Set
                If (Object.ReferenceEquals(Me.StrasseField, value) <> true) Then
                    Me.StrasseField = value
                    Me.RaisePropertyChanged("Strasse")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=5)>  _
        Public Property Hausnummer() As String
            Get
                Return Me.HausnummerField
            End Get
            Set
                If (Object.ReferenceEquals(Me.HausnummerField, value) <> true) Then
                    Me.HausnummerField = value
                    Me.RaisePropertyChanged("Hausnummer")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=6)>  _
        Public Property Zusatz() As String
            Get
                Return Me.ZusatzField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ZusatzField, value) <> true) Then
                    Me.ZusatzField = value
                    Me.RaisePropertyChanged("Zusatz")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=7)>  _
        Public Property Co() As String
            Get
                Return Me.CoField
            End Get
            Set
                If (Object.ReferenceEquals(Me.CoField, value) <> true) Then
                    Me.CoField = value
                    Me.RaisePropertyChanged("Co")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=8)>  _
        Public Property Region() As String
            Get
                Return Me.RegionField
            End Get
            Set
                If (Object.ReferenceEquals(Me.RegionField, value) <> true) Then
                    Me.RegionField = value
                    Me.RaisePropertyChanged("Region")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=9)>  _
        Public Property Gebiet() As String
            Get
                Return Me.GebietField
            End Get
            Set
                If (Object.ReferenceEquals(Me.GebietField, value) <> true) Then
                    Me.GebietField = value
                    Me.RaisePropertyChanged("Gebiet")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=10)>  _
        Public Property Abteilung() As String
            Get
                Return Me.AbteilungField
            End Get
            Set
                If (Object.ReferenceEquals(Me.AbteilungField, value) <> true) Then
                    Me.AbteilungField = value
                    Me.RaisePropertyChanged("Abteilung")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=11)>  _
        Public Property PLZ() As String
            Get
                Return Me.PLZField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PLZField, value) <> true) Then
                    Me.PLZField = value
                    Me.RaisePropertyChanged("PLZ")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=12)>  _
        Public Property Kommunikation() As System.Collections.Generic.List(Of KommunikationMinimalSet)
            Get
                Return Me.KommunikationField
            End Get
            Set
                If (Object.ReferenceEquals(Me.KommunikationField, value) <> true) Then
                    Me.KommunikationField = value
                    Me.RaisePropertyChanged("Kommunikation")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=13)>  _
        Public Property Ort() As String
            Get
                Return Me.OrtField
            End Get
            Set
                If (Object.ReferenceEquals(Me.OrtField, value) <> true) Then
                    Me.OrtField = value
                    Me.RaisePropertyChanged("Ort")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=14)>  _
        Public Property LandCode() As String
            Get
                Return Me.LandCodeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.LandCodeField, value) <> true) Then
                    Me.LandCodeField = value
                    Me.RaisePropertyChanged("LandCode")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=15)>  _
        Public Property Vorname() As String
            Get
                Return Me.VornameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.VornameField, value) <> true) Then
                    Me.VornameField = value
                    Me.RaisePropertyChanged("Vorname")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=16)>  _
        Public Property Name() As String
            Get
                Return Me.NameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.NameField, value) <> true) Then
                    Me.NameField = value
                    Me.RaisePropertyChanged("Name")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=17)>  _
        Public Property AnredeCode() As String
            Get
                Return Me.AnredeCodeField
            End Get
            Set
                If (Object.ReferenceEquals(Me.AnredeCodeField, value) <> true) Then
                    Me.AnredeCodeField = value
                    Me.RaisePropertyChanged("AnredeCode")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=18)>  _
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
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=19)>  _
        Public Property ParentId() As String
            Get
                Return Me.ParentIdField
            End Get
            Set
                If (Object.ReferenceEquals(Me.ParentIdField, value) <> true) Then
                    Me.ParentIdField = value
                    Me.RaisePropertyChanged("ParentId")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=20)>  _
        Public Property IsCopy() As Boolean
            Get
                Return Me.IsCopyField
            End Get
            Set
                If (Me.IsCopyField.Equals(value) <> true) Then
                    Me.IsCopyField = value
                    Me.RaisePropertyChanged("IsCopy")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=21)>  _
        Public Property IsValidAdr() As Boolean
            Get
                Return Me.IsValidAdrField
            End Get
            Set
                If (Me.IsValidAdrField.Equals(value) <> true) Then
                    Me.IsValidAdrField = value
                    Me.RaisePropertyChanged("IsValidAdr")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=22)>  _
        Public Property IsValidAdrLastMessage() As String
            Get
                Return Me.IsValidAdrLastMessageField
            End Get
            Set
                If (Object.ReferenceEquals(Me.IsValidAdrLastMessageField, value) <> true) Then
                    Me.IsValidAdrLastMessageField = value
                    Me.RaisePropertyChanged("IsValidAdrLastMessage")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=23)>  _
        Public Property Email() As String
            Get
                Return Me.EmailField
            End Get
            Set
                If (Object.ReferenceEquals(Me.EmailField, value) <> true) Then
                    Me.EmailField = value
                    Me.RaisePropertyChanged("Email")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=24)>  _
        Public Property Postfach() As String
            Get
                Return Me.PostfachField
            End Get
            Set
                If (Object.ReferenceEquals(Me.PostfachField, value) <> true) Then
                    Me.PostfachField = value
                    Me.RaisePropertyChanged("Postfach")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=25)>  _
        Public Property Updtime() As Date
            Get
                Return Me.UpdtimeField
            End Get
            Set
                If (Me.UpdtimeField.Equals(value) <> true) Then
                    Me.UpdtimeField = value
                    Me.RaisePropertyChanged("Updtime")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=26)>  _
        Public Property ChangedOnSource() As Boolean
            Get
                Return Me.ChangedOnSourceField
            End Get
            Set
                If (Me.ChangedOnSourceField.Equals(value) <> true) Then
                    Me.ChangedOnSourceField = value
                    Me.RaisePropertyChanged("ChangedOnSource")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=27)>  _
        Public Property Block() As String
            Get
                Return Me.BlockField
            End Get
            Set
                If (Object.ReferenceEquals(Me.BlockField, value) <> true) Then
                    Me.BlockField = value
                    Me.RaisePropertyChanged("Block")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=28)>  _
        Public Property BlockWithName() As String
            Get
                Return Me.BlockWithNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.BlockWithNameField, value) <> true) Then
                    Me.BlockWithNameField = value
                    Me.RaisePropertyChanged("BlockWithName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=29)>  _
        Public Property BlockWithNameAndCompany() As String
            Get
                Return Me.BlockWithNameAndCompanyField
            End Get
            Set
                If (Object.ReferenceEquals(Me.BlockWithNameAndCompanyField, value) <> true) Then
                    Me.BlockWithNameAndCompanyField = value
                    Me.RaisePropertyChanged("BlockWithNameAndCompany")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=30)>  _
        Public Property Row() As String
            Get
                Return Me.RowField
            End Get
            Set
                If (Object.ReferenceEquals(Me.RowField, value) <> true) Then
                    Me.RowField = value
                    Me.RaisePropertyChanged("Row")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=31)>  _
        Public Property RowWithName() As String
            Get
                Return Me.RowWithNameField
            End Get
            Set
                If (Object.ReferenceEquals(Me.RowWithNameField, value) <> true) Then
                    Me.RowWithNameField = value
                    Me.RaisePropertyChanged("RowWithName")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=32)>  _
        Public Property RowWithNameAndCompany() As String
            Get
                Return Me.RowWithNameAndCompanyField
            End Get
            Set
                If (Object.ReferenceEquals(Me.RowWithNameAndCompanyField, value) <> true) Then
                    Me.RowWithNameAndCompanyField = value
                    Me.RaisePropertyChanged("RowWithNameAndCompany")
                End If
            End Set
        End Property
        
        <System.Runtime.Serialization.DataMemberAttribute(Order:=33)>  _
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
    End Class
    
End Namespace
