' Holds one license contract, built either from a JSON token or from an
' srLizenz.Lizenz_VertragSet, and flattens owner, validity period, rights and status into plain
' properties. Both constructors store a switch name that selects an entry of Datas.Instances. That
' entry later supplies the info pattern, the status images, salutations and the used flag.
' OwnerInfo and LicenseInfo are built on first read and cached, so the fields they draw on must be
' filled before either is read. LicenseStatus decides which of the status images is returned.
Imports System.Drawing
Imports veldeDor.Library.mExtenders
Imports veldeDor.Library.mExtenders.ExtendDateTime
Imports veldeDor.Library.mExtenders.ExtendJsons
Imports Newtonsoft.Json.Linq

Namespace Items
Public Class LicenseItemLizenzVertrag
    Property SwitchName As String = String.Empty
    ''' <summary>
    ''' Mirrors ID, so an item can be looked up by its contract id.
    ''' </summary>
    Public ReadOnly Property Key As String
        Get
            Return ID
        End Get
    End Property
    Property LicenseUserIsOwner As Boolean = False
    Property ID As String = String.Empty
    Property Owner As String = String.Empty
    Property OwnerCompany As String = String.Empty
    Property OwnerId As String = String.Empty
    Property OwnerAnrede As String = String.Empty
    Property OwnerName As String = String.Empty
    Property OwnerVorname As String = String.Empty
    Property OwnerEmail As String = String.Empty
    Property OwnerNumber As String = String.Empty
    ''' <summary>
    ''' Cache for OwnerInfo. An empty value means it has not been built yet, and it is never
    ''' cleared, so owner fields changed after the first read do not show up.
    ''' </summary>
    Dim _ownerInfo As String = String.Empty
    ReadOnly Property OwnerInfo As String
        Get
            ' Example: company "Co", salutation "Herr", first name "Max", name "M", no email,
            ' number "42" gives "Co, " then "Co, Herr Max M", then " (42)", so the result is "Co,
            ' Herr Max M (42)". When every part is empty, the result stays empty and is rebuilt on
            ' each read.
            If Len(_ownerInfo) = 0 Then
                If Len(OwnerCompany) > 0 Then
                    _ownerInfo = OwnerCompany & ", "
                End If
                ' Trim removes only the outer spaces. A missing first name leaves a double space
                ' inside, as in "Herr  M".
                If Len(OwnerAnrede & OwnerVorname & OwnerName) > 0 Then
                    _ownerInfo &= Trim(OwnerAnrede & " " & OwnerVorname & " " & OwnerName)
                End If
                If Len(OwnerEmail & OwnerNumber) > 0 Then
                    _ownerInfo &= " ("
                    If Len(OwnerEmail) > 0 Then
                        _ownerInfo &= OwnerEmail & ", "
                    End If
                    If Len(OwnerNumber) > 0 Then
                        _ownerInfo &= OwnerNumber
                    End If
                    ' Drops the ", " left behind when an email is present but the number is empty.
                    If _ownerInfo.EndsWith(", ") Then
                        _ownerInfo = _ownerInfo.Substring(0, Len(_ownerInfo) - 2)
                    End If
                    _ownerInfo &= ")"
                End If
                ' Drops the ", " after the company when nothing follows it, so a company alone
                ' yields just "Co".
                If _ownerInfo.EndsWith(", ") Then
                    _ownerInfo = _ownerInfo.Substring(0, Len(_ownerInfo) - 2)
                End If
            End If
            Return _ownerInfo
        End Get

    End Property
    ''' <summary>
    ''' With these defaults the start lies one year after the end, which makes LicenseStatus return
    ''' True.
    ''' </summary>
    Property LicensedFrom As Date = Date.Now.AddYears(-99)
    Property LicensedTo As Date = Date.Now.AddYears(-100)
    Dim _LicenseInfo As String = String.Empty
    Public ReadOnly Property LicenseInfo As String
        Get
            ' Built once from the instance's pattern and cached. Placeholders are found
            ' case-insensitively by both the ToLower check and CompareMethod.Text. For example,
            ' "$[lizenz.nummer]: $[Lizenz.Bezeichnung]" with Number "7" and Title "Basis" becomes
            ' "7: Basis".
            If Len(_LicenseInfo) = 0 Then
                _LicenseInfo = Datas.Instances(SwitchName).LicenseContractInfoPattern
                If _LicenseInfo.ToLower.Contains("$[lizenz.nummer]") Then
                    _LicenseInfo = Replace(_LicenseInfo, "$[Lizenz.Nummer]", Number, , , CompareMethod.Text)
                End If
                If _LicenseInfo.ToLower.Contains("$[lizenz.bezeichnung]") Then
                    _LicenseInfo = Replace(_LicenseInfo, "$[Lizenz.Bezeichnung]", Title, , , CompareMethod.Text)
                End If
                If _LicenseInfo.ToLower.Contains("$[lizenz.von]") Then
                    _LicenseInfo = Replace(_LicenseInfo, "$[Lizenz.Von]", LicensedFrom.FormatDate("dd.MM.yyyy"), , , CompareMethod.Text)
                End If
                If _LicenseInfo.ToLower.Contains("$[lizenz.bis]") Then
                    _LicenseInfo = Replace(_LicenseInfo, "$[Lizenz.Bis]", LicensedTo.FormatDate("dd.MM.yyyy"), , , CompareMethod.Text)
                End If
            End If
            Return _LicenseInfo
        End Get
    End Property
    Property Info As String = String.Empty
    Property EndInfo As String = String.Empty
    Property StatusInfo As String = String.Empty
    Property RenewInfo As String = String.Empty
    Property AutoRenew As Boolean = False
    Property Title As String = String.Empty
    Property IsActive As Boolean = False
    Property Number As String = String.Empty
    Property Status As Integer = 0
    Property Updtime As Date = Date.Now
    Property Crtime As Date = Date.Now
    Property used As Boolean = False
    Property RightView As Boolean = False
    Property RightPrint As Boolean = False
    Property RightCopy As Boolean = False
    Property LanguageCode As String = ""
    ReadOnly Property LicenseStatus As Boolean
        Get
            ' True when the start is not before the end, or when Date.Now lies neither before the
            ' start nor after the end. Both dates first pass through
            ' EgalizeDateTimeTo00_00_00_000, while Date.Now is used as is.
            Return _
                 LicensedFrom.EgalizeDateTimeTo00_00_00_000 >= LicensedTo.EgalizeDateTimeTo00_00_00_000 OrElse Not (LicensedFrom.EgalizeDateTimeTo00_00_00_000 > Date.Now OrElse LicensedTo.EgalizeDateTimeTo00_00_00_000 < Date.Now)
        End Get
    End Property
    ReadOnly Property LicenseStatusImage As Image
        Get

            ' Images come from the instance chosen by SwitchName, so that name must already be
            ' set.
            If LicenseStatus Then
                Return Datas.Instances(SwitchName).ImageLicenseContract
            Else
                Return Datas.Instances(SwitchName).ImageLicenseContractDisabled
            End If
        End Get
    End Property
    ReadOnly Property LicenseStatusImage16x16 As Image
        Get
            ' Resize runs again on every read, so each call produces a new image from the current
            ' status image.
            Return LicenseStatusImage.Resize(16, 16)
        End Get
    End Property
    ReadOnly Property LicenseStatusImage24x24 As Image
        Get
            Return LicenseStatusImage.Resize(24, 24)
        End Get
    End Property

    Property UsedNUmber As String = String.Empty
    Property JData As JToken = Nothing
    Property LicenseContract As srLizenz.Lizenz_VertragSet = Nothing

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Each field falls back to the given default when TryGetValue cannot supply it. Owner and
    ''' OwnerName both read "Owner_Name". The token is kept in JData.
    ''' </summary>
    Public Sub New(ByVal data As JToken, switchName As String)
        Me.New()
        Me.SwitchName = switchName
        ID = data("Id").TryGetValue("")
        Owner = data("Owner_Name").TryGetValue("")
        OwnerCompany = data("Owner_Firma").TryGetValue("")
        OwnerAnrede = data("Owner_Anrede").TryGetValue("")
        OwnerName = data("Owner_Name").TryGetValue("")
        OwnerVorname = data("Owner_Vorname").TryGetValue("")
        OwnerEmail = data("Owner_Email").TryGetValue("")
        OwnerNumber = data("Owner_Kundennummer").TryGetValue("")
        ' The fallback dates match the property defaults, but here they also pass through
        ' ToLocalTime.
        LicensedFrom = data("Lizenziert_von").TryGetValue(Date.Now.AddYears(-99)).ToLocalTime
        LicensedTo = data("Lizenziert_bis").TryGetValue(Date.Now.AddYears(-100)).ToLocalTime
        Info = data("Information").TryGetValue("")
        EndInfo = data("AblaufInformation").TryGetValue("")
        StatusInfo = data("StatusInfo").TryGetValue("")
        RenewInfo = data("VerlaengerungsInfo").TryGetValue("")
        AutoRenew = data("verlaengern").TryGetValue(False)
        Title = data("Bezeichnung").TryGetValue("")
        IsActive = data("IsActive").TryGetValue(False)
        Number = data("Nummer").TryGetValue("")
        Status = data("Status").TryGetValue(0)
        Updtime = data("Updtime").TryGetValue(Date.Now)
        Crtime = data("Crtime").TryGetValue(Date.Now)
        used = data("Benutzt").TryGetValue(False)
        LicenseUserIsOwner = data("Eigener").TryGetValue(False)
        RightView = data("Recht_View").TryGetValue(False)
        RightPrint = data("Recht_Print").TryGetValue(False)
        RightCopy = data("Recht_CopyPaste").TryGetValue(False)

        LanguageCode = data("Sprach_Code").TryGetValue("").ToUpper
        UsedNUmber = data("ClientNummer").TryGetValue("")
        JData = data
    End Sub

    ''' <summary>
    ''' Owner data is filled only when a Benutzer is present. Otherwise every owner field is set to
    ''' an empty string.
    ''' </summary>
    Public Sub New(ByVal data As srLizenz.Lizenz_VertragSet, switchName As String)
        Me.New()
        Me.SwitchName = switchName
        Dim contractKey As String = String.Empty
        Dim vertragshaberItem As LicenseItemLizenzVertrag = Nothing
        With data
            ID = .LizenzVertrag.Id
            If Not IsNothing(.Owner.Benutzer) Then
                Owner = Trim(String.Concat(.Owner.Benutzer.Vorname, " ", .Owner.Benutzer.Name))
                If Not IsNothing(.Owner.Firmen) AndAlso Not .Owner.Firmen.IsEmpty Then
                    ' Only the first company entry is used, joining Firma and Firma1 with a space
                    ' and trimming.
                    OwnerCompany = Trim(String.Concat(.Owner.Firmen.First.Firma, " ", .Owner.Firmen.First.Firma1))
                Else
                    OwnerCompany = ""
                End If
                ' The salutation text is looked up by the user's AnredeCode, with -1 passed as the
                ' second argument.
                OwnerAnrede = Datas.Instances(SwitchName).GetSalutationByCode(.Owner.Benutzer.AnredeCode, -1)
                OwnerName = .Owner.Benutzer.Name
                OwnerVorname = .Owner.Benutzer.Vorname
                OwnerEmail = .Owner.Benutzer.Email
                OwnerNumber = .Owner.Benutzer.Kundennummer
            Else
                Owner = ""
                OwnerCompany = ""
                OwnerCompany = ""
                OwnerAnrede = ""
                OwnerName = ""
                OwnerVorname = ""
                OwnerEmail = ""
                OwnerNumber = ""
            End If
            LicensedFrom = .LizenzVertrag.Datum_VON
            LicensedTo = .LizenzVertrag.Datum_BIS
            Info = .LizenzVertrag.Information
            ' Strips a leading "Nummer - " prefix. With Nummer "7", Information "7 - Basis"
            ' becomes "Basis".
            If Info.StartsWith(String.Concat(data.LizenzVertrag.Nummer, " - ")) Then
                Info = Info.Substring(String.Concat(data.LizenzVertrag.Nummer, " - ").Length)
            End If
            EndInfo = .LizenzVertrag.AblaufInformation
            StatusInfo = .LizenzVertrag.StatusInfo
            RenewInfo = .LizenzVertrag.VerlaengerungsInfo
            AutoRenew = .LizenzVertrag.verlaengern.ToBoolean
            Title = .LizenzVertrag.Bezeichnung
            IsActive = .LizenzVertrag.IsActive
            Number = .LizenzVertrag.Nummer
            Status = .LizenzVertrag.Status
            Updtime = .LizenzVertrag.UpdTime
            Crtime = .LizenzVertrag.CrTime
            With Datas.Instances(SwitchName)
                ' The used flag is copied from the item with the same Id in the instance's
                ' LicenseObjectsLicenseContract(False) dictionary. It is False when that
                ' dictionary is Nothing or the Id is missing.
                If Not IsNothing(.LicenseObjectsLicenseContract(False)) Then
                    contractKey = data.LizenzVertrag.Id
                    If .LicenseObjectsLicenseContract(False).TryGetValue(contractKey, vertragshaberItem) Then
                        used = vertragshaberItem.used
                    Else
                        used = False
                    End If
                Else
                    used = False
                End If
            End With
            If Not IsNothing(.Owner.Benutzer) Then
                ' Compares the owner's user Id with the value returned by the instance's default
                ' indexer called with False.
                LicenseUserIsOwner = .Owner.Benutzer.Id.Equals(Datas.Instances(SwitchName)(False))
            Else
                LicenseUserIsOwner = False
            End If
            ' Rights and language come from the first article only. Recht_1, Recht_2 and Recht_3
            ' map to view, print and copy.
            If Not IsNothing(.LizenzArticles) AndAlso Not .LizenzArticles.IsEmpty Then
                RightView = .LizenzArticles.First.Recht_1.ToBoolean
                RightPrint = .LizenzArticles.First.Recht_2.ToBoolean
                RightCopy = .LizenzArticles.First.Recht_3.ToBoolean
                LanguageCode = .LizenzArticles.First.Sprach_Code.ToUpper
            Else
                RightView = False
                RightPrint = False
                RightCopy = False
                LanguageCode = ""
            End If
            ' Keeps the source set so callers can reach fields not copied above.
            LicenseContract = data
        End With

    End Sub

    ''' <summary>
    ''' Declared Overloads rather than Overrides, so a call through an Object reference still runs
    ''' Object.ToString. Example result: "7 - Basis (Co, Herr Max M (42))".
    ''' </summary>
    Public Overloads Function ToString() As String
        Return Number & " - " & Title & " (" & OwnerInfo & ")"
    End Function

End Class
End Namespace
