Option Compare Text

Imports mSecureReaderDataAccess
Imports mSecureReaderDataAccess.DataClasses
Imports mSecureReaderDataAccess.Items
Imports veldeDor.Library.mUITools.Windows.UIs
Imports Telerik.WinControls
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.Docking

''' <summary>
''' Left pane of one switch: the log-in while logged out; once logged in the user info, a search
''' box and the licence's product tree (groups, subgroups, products). The status texts of the
''' licence loading are shown below the tree.
''' </summary>
Partial Public Class UcPortfolio

    ''' <summary>
    ''' Raised once the pane is loaded and shows the state of its switch.
    ''' </summary>
    Public Event IsReady()
    ''' <summary>
    ''' Raised on a double-click on a product of the tree.
    ''' </summary>
    Public Event OpenDocument(productItem As LicenseItemProdukt)
    ''' <summary>
    ''' Raised by the search box with the arguments of FormMainDPI.OpenOrDisplaySearch.
    ''' </summary>
    Public Event SearchCalled(searchText As String, selectedLanguageCodes As List(Of String), switchName As String)

    Private _SwitchName As String = String.Empty
    Public Property SwitchName() As String
        Get
            If AppCore.IsInDesignMode Then Return String.Empty
            ' Empty or "default" resolves to the current switch, and the result is cached.
            If Len(_SwitchName) = 0 OrElse _SwitchName.Equals("default", StringComparison.OrdinalIgnoreCase) Then
                _SwitchName = AppCore.CurrentSwitchName
            End If
            Return _SwitchName
        End Get
        Set(value As String)
            If AppCore.IsInDesignMode Then Exit Property
            If _SwitchName = value OrElse value.Equals("default", StringComparison.OrdinalIgnoreCase) Then Exit Property
            _SwitchName = value
            ' The log-in and the user info belong to the same switch.
            UcLogIn.SwitchName = value
            UcUserInfo.SwitchName = value
        End Set
    End Property

    Private Sub UcPortfolio_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If AppCore.IsInDesignMode Then Exit Sub

        AddHandler AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged
        With Services.Instances(SwitchName)
            Try : RemoveHandler .LogInStateChanged, AddressOf LogInStateChanged : Catch : End Try
            AddHandler .LogInStateChanged, AddressOf LogInStateChanged
        End With
        With Datas.Instances(SwitchName)
            Try : RemoveHandler .LoadLicenseStatus, AddressOf LoadLicenseStatus : Catch : End Try
            AddHandler .LoadLicenseStatus, AddressOf LoadLicenseStatus
            Try : RemoveHandler .LoadLicenseCompleted, AddressOf LoadLicenseCompleted : Catch : End Try
            AddHandler .LoadLicenseCompleted, AddressOf LoadLicenseCompleted
        End With

        SetLabelTexts()
        HandlePanels()

        RaiseEvent IsReady()
    End Sub

    Private Sub UcPortfolio_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        RemoveHandler AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged
    End Sub

    Private Sub AppCore_LanguageChanged(newLanguageId As Short)
        If AppCore.IsInDesignMode Then Exit Sub
        Dim th As New Threading.Thread(Sub() SetLabelTexts()) With {.Name = "SetLabelTexts()"}
        th.Start()
    End Sub

    Private Sub SetLabelTexts()
        If AppCore.IsInDesignMode Then Exit Sub
        ExtendersUi.SetButtonControl(bSearch, "mSecureReader.UcPortfolio.bSearch.Text", bSearch.Text, SwitchName:=SwitchName)
    End Sub

#Region "Log-in state and licence"
    Private Sub LogInStateChanged(loggedIn As Boolean, changedSwitchName As String)
        ' Changes of other instances are ignored.
        If Not changedSwitchName = SwitchName Then Exit Sub
        HandlePanels()
    End Sub

    ''' <summary>
    ''' Logged out shows the log-in, logged in shows user info, search and products.
    ''' </summary>
    Private Sub HandlePanels()
        If AppCore.IsInDesignMode Then Exit Sub
        Dim loggedIn As Boolean = Services.Instances(SwitchName).IsLoggedIn
        ControlDelegates.SetControl(UcLogIn, Not loggedIn, True, Cursors.Default)
        ControlDelegates.SetPanel(panelPortfolio, loggedIn, True)
        If loggedIn Then
            FillTreeAsync()
        Else
            ClearTree()
        End If
    End Sub

    Private Sub LoadLicenseStatus(message As String, showAsOverlay As Boolean, userState As Object)
        ' The last status of a load is empty and clears the line.
        ControlDelegates.SetLabel(lblStatus, message, Nothing, Color.DimGray, True, True, Nothing, "")
    End Sub

    Private Sub LoadLicenseCompleted(result As Boolean, message As String, forced As Boolean, userState As Object)
        If result Then
            FillTreeAsync()
        ElseIf Len(message) > 0 Then
            ControlDelegates.SetLabel(lblStatus, message, Nothing, Color.DarkRed, True, True, Nothing, "")
        End If
    End Sub
#End Region

#Region "Product tree"
    Private Sub FillTreeAsync()
        Dim th As New Threading.Thread(Sub() FillTree()) With {.Name = "UcPortfolio.FillTree()"}
        th.Start()
    End Sub

    Private Sub ClearTree()
        If tvProducts.InvokeRequired Then
            tvProducts.Invoke(New MethodInvoker(AddressOf ClearTree))
            Exit Sub
        End If
        tvProducts.Nodes.Clear()
    End Sub

    ''' <summary>
    ''' Builds group > subgroup > product nodes from the licence. Groups and subgroups come once per
    ''' language; the one in the current language is shown, else the first. Groups and subgroups
    ''' without products are left out (HasLicensedProducts).
    ''' </summary>
    Private Sub FillTree()
        If AppCore.IsInDesignMode Then Exit Sub
        Dim nodes As New List(Of RadTreeNode)
        Try
            With Datas.Instances(SwitchName)
                Dim groups = .LicenseObjectsGroup(False)
                Dim subgroups = .LicenseObjectssubGroup(False)
                Dim products = .LicenseObjectsProduct(False)
                If IsNothing(groups) OrElse IsNothing(products) Then Exit Try

                Dim langCode As String = LanguageTools.CurrentLanguageCode
                Dim sortedProducts = products.Values.OrderBy(Function(p) p.Sequenz).ThenBy(Function(p) p.Produktnummer).ThenBy(Function(p) p.Jahr).ThenBy(Function(p) p.SprachCode).ToList
                Dim subgroupList = If(IsNothing(subgroups), New List(Of LicenseItemUntergruppe),
                                      subgroups.Values.GroupBy(Function(s) s.ID).Select(Function(s) If(s.FirstOrDefault(Function(x) x.SprachCode = langCode), s.First)).OrderBy(Function(s) s.Sequenz).ThenBy(Function(s) s.Bezeichnung).ToList)

                For Each g In groups.Values.GroupBy(Function(x) x.ID).Select(Function(x) If(x.FirstOrDefault(Function(y) y.SprachCode = langCode), x.First)).OrderBy(Function(x) x.Sequenz).ThenBy(Function(x) x.Bezeichnung)
                    If Not .HasLicensedProducts(g.ID, "") Then Continue For
                    Dim gNode As New RadTreeNode(g.Bezeichnung) With {.Tag = g}

                    For Each sg In subgroupList.Where(Function(s) Not IsNothing(s.RelGruppen) AndAlso s.RelGruppen.Contains(g.ID))
                        If Not .HasLicensedProducts("", sg.ID) Then Continue For
                        Dim sgNode As New RadTreeNode(sg.Bezeichnung) With {.Tag = sg}
                        For Each p In sortedProducts.Where(Function(x) Not IsNothing(x.RelUnterGruppen) AndAlso x.RelUnterGruppen.Contains(sg.ID))
                            sgNode.Nodes.Add(New RadTreeNode(p.Title) With {.Tag = p})
                        Next
                        gNode.Nodes.Add(sgNode)
                    Next
                    ' Products of the group without a subgroup hang directly under the group.
                    For Each p In sortedProducts.Where(Function(x) Not IsNothing(x.RelGruppen) AndAlso x.RelGruppen.Contains(g.ID) AndAlso (IsNothing(x.RelUnterGruppen) OrElse x.RelUnterGruppen.Count = 0))
                        gNode.Nodes.Add(New RadTreeNode(p.Title) With {.Tag = p})
                    Next
                    nodes.Add(gNode)
                Next
            End With
        Catch ex As Exception
            AppCore.DebugMessage("UcPortfolio.FillTree", ex.Message, SwitchName)
        End Try

        Try
            tvProducts.Invoke(Sub()
                                  tvProducts.BeginUpdate()
                                  tvProducts.Nodes.Clear()
                                  For Each n In nodes
                                      tvProducts.Nodes.Add(n)
                                  Next
                                  tvProducts.EndUpdate()
                              End Sub)
        Catch ex As Exception
            AppCore.DebugMessage("UcPortfolio.FillTree", ex.Message, SwitchName)
        End Try
    End Sub

    Private Sub tvProducts_DoubleClick(sender As Object, e As EventArgs) Handles tvProducts.DoubleClick
        If AppCore.IsInDesignMode OrElse IsNothing(tvProducts.SelectedNode) Then Exit Sub
        Dim productItem = TryCast(tvProducts.SelectedNode.Tag, LicenseItemProdukt)
        If Not IsNothing(productItem) Then RaiseEvent OpenDocument(productItem)
    End Sub
#End Region

#Region "Search"
    Private Sub bSearch_Click(sender As Object, e As EventArgs) Handles bSearch.Click
        If AppCore.IsInDesignMode Then Exit Sub
        Dim searchText As String = Trim(tSearch.Text)
        If Len(searchText) = 0 Then
            RadMessageBox.Show(LabelTools.Text("mSecureReader.Messagebox.Info.Missing SearchText.Text", "Bitte geben Sie zur Suche einen Suchbegriff ein.", , SwitchName),
                               LabelTools.Text("mSecureReader.Messagebox.Info.Missing SearchText.Caption", "Hinweis", , SwitchName),
                               MessageBoxButtons.OK, RadMessageIcon.Info)
            Exit Sub
        End If

        ' The search covers every language the licensed products come in; without licensed products there is nothing to search.
        Dim products = Datas.Instances(SwitchName).LicenseObjectsProduct(False)
        If IsNothing(products) Then Exit Sub
        Dim languageCodes As List(Of String) = products.Values.SelectMany(Function(p) p.SprachCodes).Distinct.ToList

        RaiseEvent SearchCalled(searchText, languageCodes, SwitchName)
    End Sub

    Private Sub tSearch_KeyUp(sender As Object, e As KeyEventArgs) Handles tSearch.KeyUp
        If e.KeyCode = Keys.Enter Then bSearch_Click(sender, e)
    End Sub
#End Region

    ''' <summary>
    ''' The menu of the open document windows of the main window; a click brings the window to
    ''' the front. Nothing when no document is open.
    ''' </summary>
    Public Function GetPortfolioMenuWindows() As ToolStripMenuItem
        If AppCore.IsInDesignMode OrElse IsNothing(App.MasterWindow) Then Return Nothing
        Dim container As DocumentContainer = App.MasterWindow.DocumentContainer1
        If IsNothing(container) OrElse IsNothing(container.DockManager) Then Return Nothing

        Dim documents = container.DockManager.DockWindows.OfType(Of DockWindow).Where(Function(dw) TypeOf dw.Tag Is LicenseItemProdukt).ToList
        If documents.Count = 0 Then Return Nothing

        Dim menu As New ToolStripMenuItem(LabelTools.Text("mSecureReader.TopMenu.Fenster.Text", "Fenster", , SwitchName)) With {.Name = "miPortfolioWindows"}
        For Each dw In documents
            Dim window As DockWindow = dw
            Dim item As New ToolStripMenuItem(window.Text)
            AddHandler item.Click, Sub() veldeDor.Library.mUITools.Windows.UIs.Telerik.ControlDelegates.FocusDockDocument(container, window)
            menu.DropDownItems.Add(item)
        Next
        Return menu
    End Function

End Class
