' Hosts the licence manager panel: three Telerik grids show the product licences, the used licence
' contracts and the contracts still available for the current switch, and two actions activate
' either a typed licence number or a selected contract. On load the control translates its texts,
' applies saved grid layouts, sets the info labels and controls from online and email-validation
' state in HandleInfos, and starts one thread per grid to read data from
' Datas.Instances(SwitchName). A finished licence load on that instance refills all three grids.
' Layout changes are saved per grid except while IsLoading is still True, and a language change
' re-runs the translations on a new thread.
Option Compare Text
Option Explicit On
Imports mAppSettings
Imports mExtenders
Imports mExtenders.ExtendersUi
Imports mSecureReaderDataAccess
Imports mSecureReaderDataAccess.Items
Imports veldeDor.Library.mUITools
Imports Telerik.WinControls.UI

Public Class UcLicenseManager
    Inherits _BaseControl

    Private ControlGuid As String = Guid.NewGuid.ToString()
    ''' <summary>
    ''' Starts True and is cleared only at the end of the Load handler; SaveGridLayout returns early
    ''' while it is True, so the column, sort, group and size events raised while FillControl
    ''' applies the saved layouts do not write those layouts straight back.
    ''' </summary>
    Private Property IsLoading As Boolean = True


#Region "Properties"
    Private _SwitchName As String = String.Empty
    ''' <summary>
    ''' Resolves the switch that every data and translation call uses. In design mode it is always
    ''' empty. Otherwise an empty or "default" backing value (any casing) is replaced by
    ''' AppCore.CurrentSwitchName and kept, so later reads return that cached name. The setter
    ''' ignores "default", so setting "Default" and then reading yields the current switch; under
    ''' Option Compare Text the &lt;&gt; test is case-insensitive, so setting "Abc" over a stored
    ''' "abc" keeps "abc".
    ''' </summary>
    Public Property SwitchName As String
        Get
            If AppCore.IsInDesignMode() Then
                Return String.Empty
            Else
                If Len(_SwitchName) = 0 OrElse _SwitchName.Equals("default", StringComparison.OrdinalIgnoreCase) Then
                    _SwitchName = AppCore.CurrentSwitchName
                End If
                Return _SwitchName
            End If
        End Get
        Set(value As String)
            If _SwitchName <> value AndAlso Not value.Equals("default", StringComparison.OrdinalIgnoreCase) Then
                _SwitchName = value
            End If
        End Set
    End Property
    Public Property AccountId As String = String.Empty
#End Region


#Region "Eventhandlers"
    Private Sub UcLicenseManager_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' In the designer the control skips subscription, translation and data loading; the
        ' loaders and HandleInfos repeat this check because they are also reached from other entry
        ' points.
        If AppCore.IsInDesignMode() = True Then Exit Sub

        ' Subscribed here and removed in the Disposed handler; AddressOf on the same instance
        ' method yields an equal delegate, so RemoveHandler detaches exactly this subscription.
        AddHandler AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged

        SetLabelTexts()
        FillControl()

        ' Set only after FillControl returns; the loaders it started run on their own threads, so
        ' the grids may still be filling at this point.
        IsLoading = False
    End Sub

    Private Sub UcLicenseManager_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        RemoveHandler AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged
    End Sub

    ''' <summary>
    ''' The new language id is not used; SetLabelTexts reads LanguageTools.CurrentLanguageId for the
    ''' grid headers instead. The work is handed to a new thread, so the code raising the event does
    ''' not wait for every label to be re-registered and translated.
    ''' </summary>
    Private Sub AppCore_LanguageChanged(newLanguageId As Short)
        SetLabelTextsAsync()
    End Sub

#End Region

#Region "Translations and Drawing"
    ''' <summary>
    ''' Returns as soon as the named thread is started; nothing waits for or joins it.
    ''' </summary>
    Private Sub SetLabelTextsAsync()
        Dim t = New System.Threading.Thread(AddressOf SetLabelTexts)
        t.Name = "SetLabelTexts()"
        t.Start()
    End Sub
    ''' <summary>
    ''' Re-registers the hidden texts first, then passes each visible label and both accept
    ''' checkboxes through SetLabelControl with the same arguments, and finally every column of the
    ''' three grids through SetGridViewColumnControl. The checkboxes get Nothing as the last
    ''' argument where labels get an empty string.
    ''' </summary>
    Private Sub SetLabelTexts()
        RegisterLabelControlsNotPermanentlyShown()


        SetLabelControl(lblStatus, -1, SwitchName, True, True, Nothing, Nothing, "")

        SetLabelControl(lblNumberTitle, -1, SwitchName, True, True, Nothing, Nothing, "")

        SetLabelControl(lblLicenseNumberInfos, -1, SwitchName, True, True, Nothing, Nothing, "")
        SetLabelControl(lblLicenseContractsUsedInfo, -1, SwitchName, True, True, Nothing, Nothing, "")
        SetLabelControl(lblLicenseContractsToUseInfo, -1, SwitchName, True, True, Nothing, Nothing, "")
        SetLabelControl(lblSingleLicensesInfo, -1, SwitchName, True, True, Nothing, Nothing, "")

        SetLabelControl(chkLicenseContractToUseAccept, -1, SwitchName, True, True, Nothing, Nothing, Nothing)
        SetLabelControl(chkLicenseNumberAccept, -1, SwitchName, True, True, Nothing, Nothing, Nothing)

        SetLabelControl(lblTitleUseNumber, -1, SwitchName, True, True, Nothing, Nothing, "")
        SetLabelControl(lblTitleLicenseContractsUsed, -1, SwitchName, True, True, Nothing, Nothing, "")
        SetLabelControl(lblTitleLicenseContractsToUse, -1, SwitchName, True, True, Nothing, Nothing, "")
        SetLabelControl(lblTitleSingleLicenses, -1, SwitchName, True, True, Nothing, Nothing, "")


        ' Each column gets a key built from the grid and column names; for a column named Status
        ' in gvSingleLicenses it is
        ' mSecureReader.UcLicenseManagerManager.gvSingleLicenses.Status.Text, with the current
        ' HeaderText passed after the key. The typed For Each variable requires every column to be
        ' a GridViewDataColumn; any other column type throws on conversion.
        For Each col As GridViewDataColumn In gvLicenseContractsToUse.Columns
            SetGridViewColumnControl(col, gvLicenseContractsToUse, "mSecureReader.UcLicenseManagerManager." + gvLicenseContractsToUse.Name + "." + col.Name + ".Text", col.HeaderText, LanguageTools.CurrentLanguageId, SwitchName, True, True, Nothing, Nothing, -1)
        Next

        For Each col As GridViewDataColumn In gvLicenseContractsUsed.Columns
            SetGridViewColumnControl(col, gvLicenseContractsUsed, "mSecureReader.UcLicenseManagerManager." + gvLicenseContractsUsed.Name + "." + col.Name + ".Text", col.HeaderText, LanguageTools.CurrentLanguageId, SwitchName, True, True, Nothing, Nothing, -1)
        Next

        For Each col As GridViewDataColumn In gvSingleLicenses.Columns
            SetGridViewColumnControl(col, gvSingleLicenses, "mSecureReader.UcLicenseManagerManager." + gvSingleLicenses.Name + "." + col.Name + ".Text", col.HeaderText, LanguageTools.CurrentLanguageId, SwitchName, True, True, Nothing, Nothing, -1)
        Next
    End Sub
    ''' <summary>
    ''' Registers, under the switch, texts that are not always on screen so translation covers them:
    ''' six message-box texts as virtual controls of a hidden panel named Messageboxes, plus the
    ''' alternate label texts, buttons and checkboxes that HandleInfos switches between. Every
    ''' registration here passes False for both flags, where HandleInfos later passes its own
    ''' values. Each call adds a new hidden panel to this control.
    ''' </summary>
    Private Sub RegisterLabelControlsNotPermanentlyShown()
        ' Hidden container that only anchors the virtual message entries; it is added to this
        ' control before any entry is registered against it.
        Dim msgContainer As New Panel() With {
            .Name = "Messageboxes", .Visible = False
        }

        veldeDor.Library.mUITools.Windows.UIs.ControlDelegates.AddControlToControls(Me, msgContainer, False)

        ' Each key here is the same one that the matching action handler later passes to
        ' LabelTools.Text when it shows the message.
        Call ControlsHandler.RegisterControlVirtual(msgContainer,
                                                    "Use Contract OK",
                                                    SwitchName,
                                                    "mSecureReader.UcLicenseManager.Use LicenseContract.OK",
                                                    "Das Abonnement wurde erfolgreich für Sie aktiviert." + vbNewLine +
                                                    "Wir laden jetzt Ihre Lizenzdaten neu.")

        Call ControlsHandler.RegisterControlVirtual(msgContainer,
                                                    "Use Contract Error",
                                                    SwitchName,
                                                    "mSecureReader.UcLicenseManager.Use LicenseContract.fail",
                                                    "Das Abonnement wurde erfolgreich für Sie aktiviert." + vbNewLine +
                                                    "Wir laden jetzt Ihre Lizenzdaten neu.")

        Call ControlsHandler.RegisterControlVirtual(msgContainer,
                                                    "Use Number OK",
                                                    SwitchName,
                                                    "mSecureReader.UcLicenseManager.Use Number.OK",
                                                    "Die Lizenznummer wurde erfolgreich aktiviert." + vbNewLine +
                                                    "Wir laden jetzt Ihre Lizenzdaten neu.")

        Call ControlsHandler.RegisterControlVirtual(msgContainer,
                                                    "Use Number Error",
                                                    SwitchName,
                                                    "mSecureReader.UcLicenseManager.Use Number.fail",
                                                    "Die Lizenznummer konnte nicht aktiviert werden:" + vbNewLine +
                                                    "$[ERROR]" + vbNewLine + vbNewLine +
                                                    "Bitte kontaktieren Sie uns. Danke.")

        Call ControlsHandler.RegisterControlVirtual(msgContainer,
                                                    "Resend Email OK",
                                                    SwitchName,
                                                    "mSecureReader.UcLicenseManager.Resend Email Validation.OK",
                                                    "Die Bestätigungsemail wurde erfolgreich an $[Email] gesendet." + vbNewLine +
                                                    "Bitte folgen Sie der darin enthaltenen Anleitung und versuchen Sie es anschliessend nochmal.")

        Call ControlsHandler.RegisterControlVirtual(msgContainer,
                                                    "Resend Email Error",
                                                    SwitchName,
                                                    "mSecureReader.UcLicenseManager.Resend Email Validation.fail",
                                                    "Die Bestätigungsemail konnte nicht versendet werden: " + vbNewLine +
                                                    "$[ERROR]" + vbNewLine + vbNewLine +
                                                    "Bitte kontaktieren Sie uns. Danke.")


        ' Register used labels to be translated
        SetLabelControl(lblLicenseNumberInfos,
                        "mSecureReader.UcLicenseManager.lblLicenseNumberInfos.Text",
                        "Geben Sie hier eine Lizenznummer aus einem Abonnement ein, um es zu nutzen.",
                        -1, SwitchName, False, False, Nothing, Nothing, "")
        SetLabelControl(lblTitleLicenseContractsToUse,
                        "mSecureReader.UcLicenseManager.lblTitleLicenseContractsToUse.Text",
                        "Hier finden Sie für sie persönlich verfügbare Abonnemente.",
                        -1, SwitchName, False, False, Nothing, Nothing, "")

        ' The resend buttons are registered without a switch name, unlike bUseNumber and
        ' bLicenseContractToUseAccept below; the same pair is repeated after each text variant.
        SetButtonControl(bResendEmailValidationLicenseNumbers, False, False, Nothing, "", Nothing)
        SetButtonControl(bResendEmailValidationLicenseContractsToUse, False, False, Nothing, "", Nothing)

        ' register Controls to be activated or deactivated by connection state
        SetCheckboxControl(chkLicenseNumberAccept, -1, SwitchName, False, False, TriState.UseDefault, Nothing)
        SetButtonControl(bUseNumber, SwitchName, False, False, Nothing, "", Nothing)

        SetCheckboxControl(chkLicenseContractToUseAccept, -1, SwitchName, False, False, TriState.UseDefault, Nothing)
        SetButtonControl(bLicenseContractToUseAccept, SwitchName, False, False, Nothing, "", Nothing)

        ' Registers the second variant of each info label, the one HandleInfos shows when the
        ' owner's email is not validated; the next block registers the offline variant, so each of
        ' the two labels ends up with three keys.
        SetLabelControl(lblLicenseNumberInfos,
                        "mSecureReader.UcLicenseManager.lblLicenseNumberInfos.Text.missing Emailvalidation",
                        "Um hier eine Lizenznummer aus einem Abonnement einzugeben, müssen Sie Ihre Emailadresse bestätigt haben.",
                        -1, SwitchName, False, False, Nothing, Nothing, "")
        SetLabelControl(lblTitleLicenseContractsToUse,
                        "mSecureReader.UcLicenseManager.lblTitleLicenseContractsToUse.Text.missing Emailvalidation",
                        "Um hier für Sie persönlich verfügbare Abonnemente zu sehen, müssen Sie Ihre Emailadresse bestätigt haben.",
                        -1, SwitchName, False, False, Nothing, Nothing, "")
        SetButtonControl(bResendEmailValidationLicenseNumbers, False, False, Nothing, "", Nothing)
        SetButtonControl(bResendEmailValidationLicenseContractsToUse, False, False, Nothing, "", Nothing)

        SetLabelControl(lblLicenseNumberInfos,
                        "mSecureReader.UcLicenseManager.lblLicenseNumberInfos.Text.offline",
                        "Sie müssen online sine, um hier eine Lizenznummer aus einem Abonnement einzugeben.",
                        -1, SwitchName, False, False, Nothing, Nothing, "")
        SetLabelControl(lblTitleLicenseContractsToUse,
                        "mSecureReader.UcLicenseManager.lblTitleLicenseContractsToUse.Text.offline",
                        "Sie müssen online sein, um hier für Sie persönlich verfügbare Abonnemente zu sehen.",
                        -1, SwitchName, False, False, Nothing, Nothing, "")
        SetButtonControl(bResendEmailValidationLicenseNumbers, False, False, Nothing, "", Nothing)
        SetButtonControl(bResendEmailValidationLicenseContractsToUse, False, False, Nothing, "", Nothing)

        ' These two labels take their registration without a key or default text, the same form
        ' SetLabelTexts and HandleInfos use for them.
        SetLabelControl(lblTitleLicenseContractsUsed, -1, SwitchName, False, False, Nothing, Nothing, "")
        SetLabelControl(lblSingleLicensesInfo, -1, SwitchName, False, False, Nothing, Nothing, "")
    End Sub
    ''' <summary>
    ''' Order matters: saved layouts are applied first, while IsLoading is still True, then
    ''' HandleInfos sets labels and enablement, and only then are the three loader threads started.
    ''' They run in parallel and in no guaranteed order; each reads Datas.Instances(SwitchName) by
    ''' itself, so the With block only supplies the instance for the event subscription.
    ''' </summary>
    Private Sub FillControl()
        LoadGridLayout(gvSingleLicenses)
        LoadGridLayout(gvLicenseContractsUsed)
        LoadGridLayout(gvLicenseContractsToUse)

        HandleInfos()

        With Datas.Instances(SwitchName)
            LoadLicensesAsync()
            LoadLicenseContractsToUseAsync()
            LoadLicenseContractsUsedAsync()

            ' Subscribes after the loaders have started; any LoadLicenseCompleted this instance
            ' raises from now on reaches Datas_Instance_LoadLicenseCompleted.
            AddHandler .LoadLicenseCompleted, AddressOf Datas_Instance_LoadLicenseCompleted
        End With

    End Sub

#End Region

#Region "GridView Layout"
    ''' <summary>
    ''' Maps a grid to the layout key it is stored under, by reference identity; any other grid
    ''' gives an empty string, which LoadGridLayout and SaveGridLayout both treat as nothing to do.
    ''' </summary>
    Private Function GetGridNameByGrid(grid As RadGridView) As String
        Dim gridName As String = String.Empty

        If grid Is gvSingleLicenses Then
            gridName = "GridLayout.SingleLicenses"
        ElseIf grid Is gvLicenseContractsUsed Then
            gridName = "GridLayout.Contracts.used"
        ElseIf grid Is gvLicenseContractsToUse Then
            gridName = "GridLayout.Contracts.available"
        End If
        Return gridName
    End Function
    ''' <summary>
    ''' Applies the layout stored under section LicenseManager and the grid's key for this switch,
    ''' and only afterwards runs UpdateFonts on the grid.
    ''' </summary>
    Private Sub LoadGridLayout(grid As RadGridView)
        Dim Name As String = GetGridNameByGrid(grid)
        If Not String.IsNullOrEmpty(Name) Then
            Call App.LoadGridLayout(grid, "LicenseManager", Name, SwitchName)
            UpdateFonts(grid)
        End If
    End Sub
    ''' <summary>
    ''' On Error Resume Next makes any failure while saving be passed over, so the method just ends;
    ''' saves are skipped entirely while IsLoading is True.
    ''' </summary>
    Private Sub SaveGridLayout(grid As RadGridView)
        On Error Resume Next

        If IsLoading Then Exit Sub

        Dim gridName As String = GetGridNameByGrid(grid)
        If Not String.IsNullOrEmpty(gridName) Then
            Call App.SaveGridLayout(grid, "LicenseManager", gridName, SwitchName)
        End If
    End Sub
    ''' <summary>
    ''' Column width, group-by, group-sort and sort events arrive with the grid's
    ''' MasterGridViewTemplate as sender, so its Owner gives the RadGridView to save; the
    ''' SizeChanged handler below gets the grid itself and casts it directly.
    ''' </summary>
    Private Sub grids_ColumnWidthChanged(sender As Object, e As System.Windows.Forms.ColumnWidthChangedEventArgs) Handles gvSingleLicenses.ColumnWidthChanged,
                                                                                                                            gvLicenseContractsUsed.ColumnWidthChanged,
                                                                                                                            gvLicenseContractsToUse.ColumnWidthChanged
        SaveGridLayout(DirectCast(sender, MasterGridViewTemplate).Owner)
    End Sub
    Private Sub grids_GroupByChanged(ByVal sender As Object, ByVal e As GridViewCollectionChangedEventArgs) Handles gvSingleLicenses.GroupByChanged,
                                                                                                                gvLicenseContractsUsed.GroupByChanged,
                                                                                                                gvLicenseContractsToUse.GroupByChanged
        SaveGridLayout(DirectCast(sender, MasterGridViewTemplate).Owner)
    End Sub

    Private Sub grids_GroupSortChanged(ByVal sender As Object, ByVal e As GridViewGroupSortChangedEventArgs) Handles gvSingleLicenses.GroupSortChanged,
                                                                                                                    gvLicenseContractsUsed.GroupSortChanged,
                                                                                                                    gvLicenseContractsToUse.GroupSortChanged
        SaveGridLayout(DirectCast(sender, MasterGridViewTemplate).Owner)
    End Sub
    Private Sub grids_SizeChanged(sender As Object, e As EventArgs) Handles gvSingleLicenses.SizeChanged,
                                                                            gvLicenseContractsUsed.SizeChanged,
                                                                            gvLicenseContractsToUse.SizeChanged
        SaveGridLayout(DirectCast(sender, RadGridView))
    End Sub
    Private Sub grids_SortChanged(ByVal sender As Object, ByVal e As GridViewCollectionChangedEventArgs) Handles gvSingleLicenses.SortChanged,
                                                                                                                gvLicenseContractsUsed.SortChanged,
                                                                                                                gvLicenseContractsToUse.SortChanged
        SaveGridLayout(DirectCast(sender, MasterGridViewTemplate).Owner)
    End Sub

#End Region

#Region "Data Handling Eventhandlers"
    Private Sub Datas_Instance_LoadLicenseCompleted(ByVal result As Boolean, ByVal message As String, forced As Boolean, userState As Object)
        ' Only a loaded licence has new data; after a failed load the grids' own reads would start the next load.
        If result Then
            LoadLicensesAsync()
            LoadLicenseContractsToUseAsync()
            LoadLicenseContractsUsedAsync()
        End If

        ' Runs whatever the result, passing True for both flags of bUseNumber after
        ' bUseNumber_Click passed False as the last one when the activation began.
        SetButtonControl(bUseNumber, SwitchName, True, True, Nothing, "", Nothing)
    End Sub
#End Region

#Region "Data Loading"

    ''' <summary>
    ''' Chooses one of three states from the switch's data instance. Online with a validated owner
    ''' email: normal texts, resend buttons off, both action panels on, checkboxes and buttons set
    ''' from the current input. Online without validation: the missing-email texts, both resend
    ''' buttons on, the number panel True, False and the contract panel False, False. Offline: the
    ''' offline texts, resend buttons off and both panels False, False. It runs on load, on every
    ''' selection change in the available-contracts grid and on a contract click with nothing
    ''' selected.
    ''' </summary>
    Private Sub HandleInfos()
        If AppCore.IsInDesignMode() = True Then Exit Sub

        With Datas.Instances(SwitchName)
            Dim isOnline = False
            Dim offlineMsg = ""
            ' Only the return value of IsOnline picks the branch; the two locals are handed to it
            ' and not read afterwards.
            If AppCore.IsOnline(isOnline, offlineMsg) = True Then

                If .OwnerIsEmailValidated = True Then
                    SetLabelControl(lblLicenseNumberInfos,
                                    "mSecureReader.UcLicenseManager.lblLicenseNumberInfos.Text",
                                    "Geben Sie hier eine Lizenznummer aus einem Abonnement ein, um es zu nutzen.",
                                    -1, SwitchName, True, True, Nothing, Nothing, "")
                    SetLabelControl(lblTitleLicenseContractsToUse,
                                    "mSecureReader.UcLicenseManager.lblTitleLicenseContractsToUse.Text",
                                    "Hier finden Sie für sie persönlich verfügbare Abonnemente.",
                                    -1, SwitchName, True, True, Nothing, Nothing, "")

                    SetButtonControl(bResendEmailValidationLicenseNumbers, False, False, Nothing, "", Nothing)
                    SetButtonControl(bResendEmailValidationLicenseContractsToUse, False, False, Nothing, "", Nothing)

                    veldeDor.Library.mUITools.Windows.UIs.ControlDelegates.SetPanel(panelLicenseNumberUseFunctions, True, True)

                    SetCheckboxControl(chkLicenseNumberAccept, -1, SwitchName, True, True, TriState.UseDefault, Nothing)
                    ' The last flag needs both typed text and the accept box: with tNumber holding
                    ' "ABC" and the box unchecked it is False; once the box changes,
                    ' chkLicenseNumberAccept_CheckStateChanged sets it from the box alone.
                    SetButtonControl(bUseNumber, SwitchName, True, Len(tNumber.Text) > 0 AndAlso chkLicenseNumberAccept.Checked, Nothing, "", Nothing)

                    veldeDor.Library.mUITools.Windows.UIs.ControlDelegates.SetPanel(panelLicenseContractsToUseUseFunctions, True, True)

                    ' The checkbox's last flag follows the selection in gvLicenseContractsToUse,
                    ' so with zero selected rows it is False, and the contract button's last flag
                    ' follows the checkbox state.
                    SetCheckboxControl(chkLicenseContractToUseAccept, -1, SwitchName, True, gvLicenseContractsToUse.SelectedRows.Count > 0, TriState.UseDefault, Nothing)
                    SetButtonControl(bLicenseContractToUseAccept, SwitchName, True, chkLicenseContractToUseAccept.Checked, Nothing, "", Nothing)
                Else
                    SetLabelControl(lblLicenseNumberInfos,
                                    "mSecureReader.UcLicenseManager.lblLicenseNumberInfos.Text.missing Emailvalidation",
                                    "Um hier eine Lizenznummer aus einem Abonnement einzugeben, müssen Sie Ihre Emailadresse bestätigt haben.",
                                    -1, SwitchName, True, True, Nothing, Nothing, "")
                    SetLabelControl(lblTitleLicenseContractsToUse,
                                    "mSecureReader.UcLicenseManager.lblTitleLicenseContractsToUse.Text.missing Emailvalidation",
                                    "Um hier für Sie persönlich verfügbare Abonnemente zu sehen, müssen Sie Ihre Emailadresse bestätigt haben.",
                                    -1, SwitchName, True, True, Nothing, Nothing, "")

                    SetButtonControl(bResendEmailValidationLicenseNumbers, True, True, Nothing, "", Nothing)
                    SetButtonControl(bResendEmailValidationLicenseContractsToUse, True, True, Nothing, "", Nothing)

                    veldeDor.Library.mUITools.Windows.UIs.ControlDelegates.SetPanel(panelLicenseNumberUseFunctions, True, False)
                    veldeDor.Library.mUITools.Windows.UIs.ControlDelegates.SetPanel(panelLicenseContractsToUseUseFunctions, False, False)
                End If
            Else
                SetLabelControl(lblLicenseNumberInfos,
                                "mSecureReader.UcLicenseManager.lblLicenseNumberInfos.Text.offline",
                                "Sie müssen online sine, um hier eine Lizenznummer aus einem Abonnement einzugeben.",
                                -1, SwitchName, True, True, Nothing, Nothing, "")
                SetLabelControl(lblTitleLicenseContractsToUse,
                                "mSecureReader.UcLicenseManager.lblTitleLicenseContractsToUse.Text.offline",
                                "Sie müssen online sein, um hier für Sie persönlich verfügbare Abonnemente zu sehen.",
                                -1, SwitchName, True, True, Nothing, Nothing, "")

                SetButtonControl(bResendEmailValidationLicenseNumbers, False, False, Nothing, "", Nothing)
                SetButtonControl(bResendEmailValidationLicenseContractsToUse, False, False, Nothing, "", Nothing)

                veldeDor.Library.mUITools.Windows.UIs.ControlDelegates.SetPanel(panelLicenseNumberUseFunctions, False, False)
                veldeDor.Library.mUITools.Windows.UIs.ControlDelegates.SetPanel(panelLicenseContractsToUseUseFunctions, False, False)
            End If
        End With

        ' These two labels are set the same way in all three branches.
        SetLabelControl(lblTitleLicenseContractsUsed, -1, SwitchName, True, True, Nothing, Nothing, "")
        SetLabelControl(lblSingleLicensesInfo, -1, SwitchName, True, True, Nothing, Nothing, "")
    End Sub

    ''' <summary>
    ''' Starts the loader on its own named thread and returns at once; FillControl and the
    ''' completion handler start all three loaders this way, one right after the other.
    ''' </summary>
    Private Sub LoadLicenseContractsToUseAsync()
        Dim t = New System.Threading.Thread(AddressOf LoadLicenseContractsToUse)
        t.Name = "LoadLicenseContractsToUse"
        t.Start()
    End Sub
    ''' <summary>
    ''' Fills the available-contracts grid only when online and the owner's email is validated;
    ''' otherwise the grid gets just the data-less call. In the filling branch the grid is first set
    ''' with no data source and False as the second flag, then LicenseContractsToUse is called, and
    ''' the grid is set again with the returned list and True.
    ''' </summary>
    Private Sub LoadLicenseContractsToUse()
        If AppCore.IsInDesignMode() = True Then Exit Sub

        With Datas.Instances(SwitchName)
            Dim isOnline = False
            Dim offlineMsg = ""
            If AppCore.IsOnline(isOnline, offlineMsg) = True AndAlso .OwnerIsEmailValidated = True Then
                veldeDor.Library.mUITools.Windows.UIs.Telerik.ControlDelegates.SetGridView(gvLicenseContractsToUse, True, False, Nothing, Nothing, True, 0)
                Dim contractsToUse As List(Of LicenseItemLizenzVertrag) = .LicenseContractsToUse()

                veldeDor.Library.mUITools.Windows.UIs.Telerik.ControlDelegates.SetGridView(gvLicenseContractsToUse, True, True, contractsToUse, Nothing, True, 0)
            Else
                veldeDor.Library.mUITools.Windows.UIs.Telerik.ControlDelegates.SetGridView(gvLicenseContractsToUse, True, False, Nothing, Nothing, True, 0)
            End If
        End With
    End Sub

    Private Sub LoadLicenseContractsUsedAsync()
        Dim t = New System.Threading.Thread(AddressOf LoadLicenseContractsUsed)
        t.Name = "LoadLicenseContractsUsed"
        t.Start()
    End Sub
    ''' <summary>
    ''' Applies the same online and email-validation gate as LoadLicenseContractsToUse, with the
    ''' same two-step SetGridView around the data read.
    ''' </summary>
    Private Sub LoadLicenseContractsUsed()
        If AppCore.IsInDesignMode() = True Then Exit Sub

        With Datas.Instances(SwitchName)
            Dim isOnline = False
            Dim offlineMsg = ""
            If AppCore.IsOnline(isOnline, offlineMsg) = True AndAlso
               .OwnerIsEmailValidated = True Then
                veldeDor.Library.mUITools.Windows.UIs.Telerik.ControlDelegates.SetGridView(gvLicenseContractsUsed, True, False, Nothing, Nothing, True, 0)
                Dim contractsAll As List(Of LicenseItemLizenzVertrag) = Nothing
                If Not IsNothing(.LicenseObjectsLicenseContract(False)) Then
                    ' Keeps only contracts with used = True, highest LicenseStatus first, then
                    ' LicensedTo ascending: contracts A (status 2, "Zed"), B (status 2, "Amy") and
                    ' C (status 1) show as B, A, C. When LicenseObjectsLicenseContract(False)
                    ' returns Nothing, contractsAll stays Nothing and the grid is bound to
                    ' Nothing.
                    contractsAll = .LicenseObjectsLicenseContract(False).Values.
                                                   Where(Function(p) p.used = True).
                                                   OrderByDescending(Function(p) p.LicenseStatus).
                                                      ThenBy(Function(p) p.LicensedTo).
                                                   Select(Function(p) p).ToList
                End If

                veldeDor.Library.mUITools.Windows.UIs.Telerik.ControlDelegates.SetGridView(gvLicenseContractsUsed, True, True, contractsAll, Nothing, True, 0)
            Else
                veldeDor.Library.mUITools.Windows.UIs.Telerik.ControlDelegates.SetGridView(gvLicenseContractsUsed, True, False, Nothing, Nothing, True, 0)
            End If
        End With
    End Sub

    Private Sub LoadLicensesAsync()
        Dim t = New System.Threading.Thread(AddressOf LoadLicenses)
        t.Name = "LoadLicenses"
        t.Start()
    End Sub
    ''' <summary>
    ''' Unlike the two contract loaders it runs without the online or email check, reading
    ''' LicenseObjectsProduct(False) from the switch's instance.
    ''' </summary>
    Private Sub LoadLicenses()
        If AppCore.IsInDesignMode() = True Then Exit Sub

        With Datas.Instances(SwitchName)
            veldeDor.Library.mUITools.Windows.UIs.Telerik.ControlDelegates.SetGridView(gvSingleLicenses, True, False, Nothing, Nothing, True, 0)
            Dim licensesAll As List(Of LicenseItemProdukt) = Nothing
            If Not IsNothing(.LicenseObjectsProduct(False)) Then
                ' Keeps products with a non-empty LizenzId (Len of Nothing is 0, so missing ids
                ' drop out too), then orders by LicenseStatus descending and Produktnummer, Jahr
                ' and SprachCode ascending, so two licences with the same status and product
                ' number are ordered by year and then language code.
                licensesAll = _
                   .LicenseObjectsProduct(False).Values.
                                           Where(Function(p) Len(p.LizenzId) > 0).
                                           OrderByDescending(Function(p) p.LicenseStatus).
                                              ThenBy(Function(p) p.Produktnummer).
                                              ThenBy(Function(p) p.Jahr).
                                              ThenBy(Function(p) p.SprachCode).
                                           Select(Function(p) p).ToList
            End If

            veldeDor.Library.mUITools.Windows.UIs.Telerik.ControlDelegates.SetGridView(gvSingleLicenses, True, True, licensesAll, Nothing, True, 0)
        End With
    End Sub

#End Region

#Region "Actions"
    ''' <summary>
    ''' The contract button's last flag follows this checkbox alone.
    ''' </summary>
    Private Sub chkLicenseContractToUseAccept_CheckStateChanged(sender As Object, e As EventArgs) Handles chkLicenseContractToUseAccept.CheckStateChanged
        SetButtonControl(bLicenseContractToUseAccept, SwitchName, True, chkLicenseContractToUseAccept.Checked, Nothing, "", Nothing)
    End Sub
    ''' <summary>
    ''' A click with no selected row only refreshes the state through HandleInfos. Otherwise the
    ''' first selected row's bound item must be a LicenseItemLizenzVertrag; its ID is the contract
    ''' passed to UseLicenseContract.
    ''' </summary>
    Private Sub bLicenseContractToUseAccept_Click(sender As Object, e As EventArgs) Handles bLicenseContractToUseAccept.Click
        If gvLicenseContractsToUse.SelectedRows.Count = 0 Then
            HandleInfos()
            Exit Sub
        End If

        Dim LicenseNumber As String = String.Empty
        Dim ContractType As String = String.Empty
        Dim LizenzId As String = String.Empty

        Dim ContractTo As String = String.Empty

        ContractTo = CType(gvLicenseContractsToUse.SelectedRows(0).DataBoundItem, LicenseItemLizenzVertrag).ID
        With Datas.Instances(SwitchName)
            ' The optional arguments in between stay at their defaults; ContractType starts empty
            ' and its value after the call is what replaces $[ERROR] in the failure message. Both
            ' message keys are among those registered in RegisterLabelControlsNotPermanentlyShown.
            If .UseLicenseContract(ContractTo, , , , , ContractType) = True Then
                RadMessageBox.Show(DataClasses.LabelTools.Text("mSecureReader.UcLicenseManager.Use LicenseContract.OK",
                                                               "Das Abonnement wurde erfolgreich für Sie aktiviert." + vbNewLine +
                                                               "Wir laden jetzt Ihre Lizenzdaten neu.",
                                                               0, SwitchName),
                                   DataClasses.LabelTools.DefaultTextInfo(0, SwitchName),
                                   System.Windows.Forms.MessageBoxButtons.OK,
                                   Telerik.WinControls.RadMessageIcon.Info)
            Else
                RadMessageBox.Show(Replace(DataClasses.LabelTools.Text("mSecureReader.UcLicenseManager.Use LicenseContract.fail",
                                                                       "Das Abonnement konnte nicht aktiviert werden:" + vbNewLine +
                                                                       "$[ERROR]" + vbNewLine + vbNewLine +
                                                                       "Bitte kontaktieren Sie uns. Danke.",
                                                                       0, SwitchName),
                                           "$[ERROR]",
                                           ContractType),
                                   DataClasses.LabelTools.DefaultTextError(0, SwitchName),
                                   System.Windows.Forms.MessageBoxButtons.OK,
                                   Telerik.WinControls.RadMessageIcon.Error)
            End If
        End With
    End Sub

    Private Sub chkLicenseNumberAccept_CheckStateChanged(sender As Object, e As EventArgs) Handles chkLicenseNumberAccept.CheckStateChanged
        SetButtonControl(bUseNumber, SwitchName, True, chkLicenseNumberAccept.Checked, Nothing, "", Nothing)
    End Sub
    ''' <summary>
    ''' Passes False as the button's last flag before the activation call; it is set again by
    ''' Datas_Instance_LoadLicenseCompleted, HandleInfos or a change of the accept checkbox. The
    ''' tNumber text goes to UseLicenseNumber as typed, and ContractType after the call fills
    ''' $[ERROR] on failure.
    ''' </summary>
    Private Sub bUseNumber_Click(sender As Object, e As EventArgs) Handles bUseNumber.Click
        SetButtonControl(bUseNumber, SwitchName, True, False, Nothing, "", Nothing)

        Dim LicenseNumber As String = String.Empty
        Dim ContractType As String = String.Empty
        Dim LizenzId As String = String.Empty

        With Datas.Instances(SwitchName)
            If .UseLicenseNumber(tNumber.Text, , , ContractType) = True Then
                RadMessageBox.Show(DataClasses.LabelTools.Text("mSecureReader.UcLicenseManager.Use Number.OK",
                                                               "Die Lizenznummer wurde erfolgreich aktiviert." + vbNewLine +
                                                               "Wir laden jetzt Ihre Lizenzdaten neu.",
                                                               0, SwitchName),
                                   DataClasses.LabelTools.DefaultTextInfo(0, SwitchName),
                                   System.Windows.Forms.MessageBoxButtons.OK,
                                   Telerik.WinControls.RadMessageIcon.Info)
            Else
                RadMessageBox.Show(Replace(DataClasses.LabelTools.Text("mSecureReader.UcLicenseManager.Use Number.fail",
                                                                       "Die Lizenznummer konnte nicht aktiviert werden:" + vbNewLine +
                                                                       "$[ERROR]" + vbNewLine + vbNewLine +
                                                                       "Bitte kontaktieren Sie uns. Danke.",
                                                                       0, SwitchName),
                                           "$[ERROR]",
                                           ContractType),
                                   DataClasses.LabelTools.DefaultTextError(0, SwitchName),
                                   System.Windows.Forms.MessageBoxButtons.OK,
                                   Telerik.WinControls.RadMessageIcon.Error)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Both resend buttons share one action; HandleInfos passes True for their flags only in the
    ''' online state without a validated email.
    ''' </summary>
    Private Sub bResendEmailValidationLicenseNumbers_Click(sender As Object, e As EventArgs) Handles bResendEmailValidationLicenseNumbers.Click
        ResendEmailValidation()
    End Sub
    Private Sub bResendEmailValidationLicenseContractsToUse_Click(sender As Object, e As EventArgs) Handles bResendEmailValidationLicenseContractsToUse.Click
        ResendEmailValidation()
    End Sub
    ''' <summary>
    ''' email and errormsg start empty and are handed to SendEmailValidationEmail; on success the
    ''' value of email after the call replaces $[Email], on failure errormsg replaces $[ERROR].
    ''' </summary>
    Private Sub ResendEmailValidation()
        Dim email As String = String.Empty
        Dim errormsg As String = String.Empty

        With Datas.Instances(SwitchName)
            If .SendEmailValidationEmail(email, errormsg) = True Then
                RadMessageBox.Show(Replace(DataClasses.LabelTools.Text("mSecureReader.UcLicenseManager.Resend Email Validation.OK",
                                                                       "Die Bestätigungsemail wurde erfolgreich an $[Email] gesendet." + vbNewLine +
                                                                       "Bitte folgen Sie der darin enthaltenen Anleitung und versuchen Sie es anschliessend nochmal.",
                                                                       0, SwitchName),
                                           "$[Email]",
                                           email),
                                   DataClasses.LabelTools.DefaultTextInfo(0, SwitchName),
                                   System.Windows.Forms.MessageBoxButtons.OK,
                                   Telerik.WinControls.RadMessageIcon.Info)
            Else
                RadMessageBox.Show(Replace(DataClasses.LabelTools.Text("mSecureReader.UcLicenseManager.Resend Email Validation.fail",
                                                                       "Die Bestätigungsemail konnte nicht versendet werden: " + vbNewLine +
                                                                       "$[ERROR]" + vbNewLine + vbNewLine +
                                                                       "Bitte kontaktieren Sie uns. Danke.",
                                                                       0, SwitchName),
                                           "$[ERROR]",
                                           errormsg),
                                   DataClasses.LabelTools.DefaultTextError(0, SwitchName),
                                   System.Windows.Forms.MessageBoxButtons.OK,
                                   Telerik.WinControls.RadMessageIcon.Error)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Every selection change recomputes the whole info state, which is how the contract checkbox
    ''' follows whether a row is selected.
    ''' </summary>
    Private Sub gvLicenseContractsToUse_SelectionChanged(sender As Object, e As EventArgs) Handles gvLicenseContractsToUse.SelectionChanged
        HandleInfos()
    End Sub
#End Region

End Class
