Option Compare Text

Imports mSecureReaderDataAccess
Imports mSecureReaderDataAccess.DataClasses
Imports mSecureReaderDataAccess.Items
Imports veldeDor.Library.mUITools.Windows.UIs

''' <summary>
''' Lists the licensed documents that need a download or an update and the local documents that
''' may be deleted, and synchronizes them through Datas.SynchronizeDocuments.
''' </summary>
Partial Public Class UcDocumentsManager

    ''' <summary>
    ''' Backing field. It is empty until a name is set, or until the getter resolves the current
    ''' switch and caches it.
    ''' </summary>
    Private _SwitchName As String = String.Empty
    Public Property SwitchName() As String
        Get
            ' Design mode returns an empty string without reading or changing the cache.
            If AppCore.IsInDesignMode Then Return String.Empty
            ' Empty or "default" resolves to the current switch, and the result is cached.
            If Len(_SwitchName) = 0 OrElse _SwitchName.Equals("default", StringComparison.OrdinalIgnoreCase) Then
                _SwitchName = AppCore.CurrentSwitchName
            End If
            Return _SwitchName
        End Get
        Set(value As String)
            If AppCore.IsInDesignMode Then Exit Property
            ' With Option Compare Text, a value equal except for case is ignored, and so is
            ' "default".
            If _SwitchName = value OrElse value.Equals("default", StringComparison.OrdinalIgnoreCase) Then Exit Property
            _SwitchName = value
        End Set
    End Property

    ''' <summary>
    ''' The first list refresh starts on a background thread, so Load returns without waiting for
    ''' the licence data.
    ''' </summary>
    Private Sub UcDocumentsManager_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If AppCore.IsInDesignMode Then Exit Sub
        AddHandler AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged
        SetLabelTexts()
        RefreshListAsync()
    End Sub

    Private Sub UcDocumentsManager_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        RemoveHandler AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged
    End Sub

    ''' <summary>
    ''' Only the captions and column headers are relabelled here. Action words already in the list
    ''' keep the old language until the next RefreshList builds new rows.
    ''' </summary>
    Private Sub AppCore_LanguageChanged(newLanguageId As Short)
        If AppCore.IsInDesignMode Then Exit Sub
        Dim th As New Threading.Thread(Sub() SetLabelTexts()) With {.Name = "SetLabelTexts()"}
        th.Start()
    End Sub

    ''' <summary>
    ''' This may run on a worker thread. The column headers are changed inside Me.Invoke so the list
    ''' view is only touched on its own thread.
    ''' </summary>
    Private Sub SetLabelTexts()
        If AppCore.IsInDesignMode Then Exit Sub
        RegisterLabelControlsNotPermanentlyShown()
        ExtendersUi.SetLabelControl(lblTitle, "mSecureReader.UcDocumentsManager.lblTitle.Text", lblTitle.Text, SwitchName:=SwitchName)
        ExtendersUi.SetButtonControl(bRefresh, "mSecureReader.UcDocumentsManager.bRefresh.Text", bRefresh.Text, SwitchName:=SwitchName)
        ExtendersUi.SetButtonControl(bSynchronize, "mSecureReader.UcDocumentsManager.bSynchronize.Text", bSynchronize.Text, SwitchName:=SwitchName)
        Me.Invoke(Sub()
                      For Each col As ColumnHeader In lvProducts.Columns
                          col.Text = LabelTools.Text($"mSecureReader.UcDocumentsManager.lvProducts.{col.Name}.Text", col.Text, , SwitchName)
                      Next
                  End Sub)
    End Sub

    ''' <summary>
    ''' Each column is registered as a virtual control under a key built from its name. The three
    ''' action words and the count text, whose "$[count]" RefreshList replaces, are registered with
    ''' their German defaults.
    ''' </summary>
    Private Sub RegisterLabelControlsNotPermanentlyShown()
        For Each col As ColumnHeader In lvProducts.Columns
            ControlsHandler.RegisterControlVirtual(Me, col.Name, SwitchName, $"mSecureReader.UcDocumentsManager.lvProducts.{col.Name}.Text", col.Text)
        Next
        ControlsHandler.RegisterControlVirtual(Me, "Action.download", SwitchName, "mSecureReader.UcDocumentsManager.Action.download", "herunterladen")
        ControlsHandler.RegisterControlVirtual(Me, "Action.update", SwitchName, "mSecureReader.UcDocumentsManager.Action.update", "aktualisieren")
        ControlsHandler.RegisterControlVirtual(Me, "Action.delete", SwitchName, "mSecureReader.UcDocumentsManager.Action.delete", "löschen")
        ControlsHandler.RegisterControl(lblStatus, "mSecureReader.UcDocumentsManager.Count", SwitchName, "$[count] Dokumente sind herunterzuladen, zu aktualisieren oder zu löschen.")
    End Sub

    Private Sub SetStatus(text As String, color As Color)
        ControlDelegates.SetLabel(lblStatus, text, Nothing, color, True, True, Nothing, "")
    End Sub

    ''' <summary>
    ''' Each call starts its own thread, used for Load, the refresh button and the end of a
    ''' synchronization.
    ''' </summary>
    Private Sub RefreshListAsync()
        Dim th As New Threading.Thread(Sub() RefreshList()) With {.Name = "UcDocumentsManager.RefreshList()"}
        th.Start()
    End Sub

    ''' <summary>
    ''' Reads the products of the licence, compares them with the stored files and finds the local
    ''' files no product needs any more, then lists what has to be done.
    ''' </summary>
    Private Sub RefreshList()
        If AppCore.IsInDesignMode Then Exit Sub
        ' The wait cursor stays for the whole run; the SetControl call at the end of RefreshList
        ' restores the default cursor.
        ControlDelegates.SetControl(Me, True, False, Cursors.WaitCursor)
        ' If the data access throws, products stays empty. The list is then cleared and the status
        ' reports 0 documents.
        Dim products As New List(Of LicenseItemProdukt)
        Try
            With Datas.Instances(SwitchName)
                SetStatus(LabelTools.Text("mSecureReader.Data.Load DocumentInfos.License File", "Dokumente auslesen...", , SwitchName), Color.DimGray)
                ' Comparison with the stored files only runs when the licence yields a product
                ' list.
                If Not IsNothing(.LicenseObjectsProduct(False)) Then
                    SetStatus(LabelTools.Text("mSecureReader.Data.Compare DocumentInfos", "Aktualität von lokalen Dokumenten überprüfen...", , SwitchName), Color.DimGray)
                    .UpdateCompareStateOfAllProducts()
                End If
                SetStatus(LabelTools.Text("mSecureReader.Data.Load DocumentInfos.Local", "Dokumente analysieren...", , SwitchName), Color.DimGray)
                Dim toDelete = .LicenseObjectsProductToDelete(True)
                ' This is the only source of rows. It holds products to fetch or update as well as
                ' products to delete.
                products = .LicenseObjectsProductNeedUpdate(False).ToList
            End With
        Catch ex As Exception
            AppCore.DebugMessage("UcDocumentsManager.RefreshList", ex.Message, SwitchName)
        End Try

        ' The action words are looked up once per refresh, not once per row.
        Dim actionDownload = LabelTools.Text("mSecureReader.UcDocumentsManager.Action.download", "herunterladen", , SwitchName)
        Dim actionUpdate = LabelTools.Text("mSecureReader.UcDocumentsManager.Action.update", "aktualisieren", , SwitchName)
        Dim actionDelete = LabelTools.Text("mSecureReader.UcDocumentsManager.Action.delete", "löschen", , SwitchName)
        Dim items As New List(Of ListViewItem)
        For Each p In products
            ' A product without NeedUpdate is listed as a deletion. A product that needs an update
            ' becomes "aktualisieren" if a local or central file exists, else "herunterladen". For
            ' example, NeedUpdate with only a central file gives "aktualisieren".
            Dim action As String = actionDelete
            If p.NeedUpdate Then action = If(p.HasSrdFileLocal OrElse p.HasSrdFileCentral, actionUpdate, actionDownload)
            ' Six columns, the last one empty until progress messages fill it. Tag holds the
            ' product object itself, which DocumentsSynchProgressChanged matches by reference.
            Dim item As New ListViewItem({p.Produktnummer, p.Jahr.ToString, p.SprachCode.ToUpper, p.Bezeichnung, action, ""}) With {.Tag = p}
            items.Add(item)
        Next

        ' The rows are swapped on the UI thread in one batch, with drawing suspended between
        ' BeginUpdate and EndUpdate. Synchronize is enabled only when at least one row exists, and
        ' the progress bar restarts at 0.
        Me.Invoke(Sub()
                      lvProducts.BeginUpdate()
                      lvProducts.Items.Clear()
                      lvProducts.Items.AddRange(items.ToArray)
                      lvProducts.EndUpdate()
                      bSynchronize.Enabled = items.Count > 0
                      pbSync.Value = 0
                  End Sub)
        ' For example, 3 rows turn "$[count]" into "3", giving "3 Dokumente sind herunterzuladen,
        ' zu aktualisieren oder zu löschen." with the default text.
        SetStatus(Replace(LabelTools.Text("mSecureReader.UcDocumentsManager.Count", "$[count] Dokumente sind herunterzuladen, zu aktualisieren oder zu löschen.", , SwitchName), "$[count]", items.Count.ToString), Color.DimGray)
        ControlDelegates.SetControl(Me, True, True, Cursors.Default)
    End Sub

    Private Sub bRefresh_Click(sender As Object, e As EventArgs) Handles bRefresh.Click
        If AppCore.IsInDesignMode Then Exit Sub
        RefreshListAsync()
    End Sub

    Private Sub bSynchronize_Click(sender As Object, e As EventArgs) Handles bSynchronize.Click
        If AppCore.IsInDesignMode Then Exit Sub
        SetStatus(LabelTools.Text("mSecureReader.Data.Load DocumentInfos.Online", "Dokumente abfragen...", , SwitchName), Color.DimGray)
        Dim msg As String = String.Empty
        ' When offline, the error text from IsOnline replaces "$[ERROR]". Both buttons stay
        ' enabled and no synchronization starts.
        If Not AppCore.IsOnline(False, msg) Then
            SetStatus(Replace(LabelTools.Text("mSecureReader.IsOnline.Status.fail", $"Verbindung nicht möglich:{vbNewLine}$[ERROR]", , SwitchName), "$[ERROR]", msg), Color.DarkRed)
            Exit Sub
        End If

        ' Both buttons stay disabled during the run. Refresh is re-enabled when finished is
        ' reported, and Synchronize by the RefreshList that follows, if rows remain.
        bSynchronize.Enabled = False
        bRefresh.Enabled = False
        With Datas.Instances(SwitchName)
            ' The handler is added per run and removed when finished is reported, so repeated runs
            ' do not stack handlers.
            AddHandler .DocumentsSynchProgressChanged, AddressOf DocumentsSynchProgressChanged
            ' Unchanged documents are not skipped, so the products without licence are deleted
            ' locally too. Central files are left alone, other users may still need them.
            .SynchronizeDocumentsAsync(True, .PathDocumentsCentralConfigured, True, False, False, Nothing)
        End With
    End Sub

    ''' <summary>
    ''' Progress can arrive off the UI thread, so the status goes through ControlDelegates and the
    ''' bar and rows through Me.Invoke.
    ''' </summary>
    Private Sub DocumentsSynchProgressChanged(productItem As LicenseItemProdukt, message As String, min As Long, current As Long, max As Long, currentDocumentStartWork As Boolean, currentDocumentFinished As Boolean, finished As Boolean, userState As Object)
        ' On finish the list is rebuilt; rows for finished documents disappear, and the count and
        ' Synchronize button follow what is left.
        If finished Then
            RemoveHandler Datas.Instances(SwitchName).DocumentsSynchProgressChanged, AddressOf DocumentsSynchProgressChanged
            ControlDelegates.SetButton(bRefresh, bRefresh.Text, True, True)
            RefreshListAsync()
            Exit Sub
        End If

        SetStatus(message, Color.DimGray)
        Me.Invoke(Sub()
                      ' Integer percentage, capped at 100: current 3 of max 8 gives 300 \ 8 = 37.
                      ' A max of 0 leaves the bar unchanged and avoids dividing by zero.
                      If max > 0 Then pbSync.Value = CInt(Math.Min(100, current * 100 \ max))
                      For Each item As ListViewItem In lvProducts.Items
                          ' The row is found by reference identity with the event's product. The
                          ' message goes into the sixth column, index 5.
                          If item.Tag Is productItem Then item.SubItems(5).Text = message
                      Next
                  End Sub)
    End Sub

End Class
