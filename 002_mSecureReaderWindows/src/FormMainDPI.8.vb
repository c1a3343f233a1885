Imports System.Threading
Imports mSecureReaderDataAccess
Imports mSecureReaderDataAccess.Items
Imports mSecureReaderDataAccess.DataClasses
Imports veldeDor.Library.mUITools.Windows.UIs.Telerik.ControlDelegates
Imports Telerik.WinControls.UI.Docking

Partial Public Class FormMainDPI

#Region "Form and portfolio events"

    ''' <summary>
    ''' A resize can move the window to a screen with another scaling: the factor follows the
    ''' screen's DPI (96 = 1.0).
    ''' </summary>
    Private Sub FormMainDPI_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' Example: a screen at 144 DPI gives 144 / 96 = 1.5. The Graphics object is disposed right
        ' after the reading.
        Using g As Graphics = Me.CreateGraphics()
            App.ScaleFactor = g.DpiX / 96.0
        End Using
    End Sub

    Private Sub App_ScaleFactorChanged(ByVal factor As Double)
        ' The splitter position is only restored once the form reports IsReady, so a scale change
        ' before that leaves it alone.
        If IsReady Then LoadMainSplitterPosition()
    End Sub

    Private Sub UcPortfolio_IsReady() Handles UcPortfolio.IsReady
        RestoreAllNeeded()
    End Sub

    Private Sub UcPortfolio_OpenDocument(productItem As LicenseItemProdukt) Handles UcPortfolio.OpenDocument
        ' Documents opened from the portfolio use the current switch; those opened from a search
        ' use the search control's own switch.
        OpenOrDisplayDocument(productItem, AppCore.CurrentSwitchName)
    End Sub

    Private Sub UcPortfolioSearch_OpenDocumentFromSearch(sender As UcPortfolioSearch, productItem As LicenseItemProdukt)
        OpenOrDisplayDocument(productItem, sender.SwitchName)
    End Sub

    Private Sub ChangeFont()
        FontDialog1.Font = AppCore.Font
        ' The dialog starts from the application font, and only OK writes the chosen font back.
        If FontDialog1.ShowDialog(Me) = DialogResult.OK Then AppCore.Font = FontDialog1.Font
    End Sub

#End Region

#Region "Documents and offline handler"

    ''' <summary>
    ''' An open document is only focused; otherwise a tab with a UcDocument is opened. Runs on the UI thread.
    ''' </summary>
    Private Sub OpenOrDisplayDocument(productItem As LicenseItemProdukt, switchName As String)
        ' A call from another thread is rerun on the UI thread through Invoke, which waits for it,
        ' so the rest of the method runs only on the UI thread.
        If Me.InvokeRequired Then
            Me.Invoke(Sub() OpenOrDisplayDocument(productItem, switchName))
            Exit Sub
        End If

        Dim dwndDocument As DocumentWindow = CType(FindDocumentWindow(productItem), DocumentWindow)
        If IsNothing(dwndDocument) Then
            dwndDocument = New DocumentWindow(productItem.Title)
            Dim doc As New UcDocument With {.SwitchName = switchName, .DataSource = productItem, .Dock = DockStyle.Fill}
            ' CloseNow passes the product back, and its window is looked up again from it before
            ' removal.
            AddHandler doc.CloseNow, Sub(p As LicenseItemProdukt) RemoveDockDocument(DocumentContainer1, FindDocumentWindow(p))
            dwndDocument.Controls.Add(doc)
            dwndDocument.Tag = productItem
            AddHandler dwndDocument.HandleDestroyed, AddressOf doc_HandleDestroyed
            AddDockDocument(DocumentContainer1, dwndDocument)
        End If
        ' This runs for a new and an existing window alike, so opening a document twice only
        ' brings its tab to the front.
        FocusDockDocument(DocumentContainer1, dwndDocument)
    End Sub

    Public Sub OpenOrDisplayOfflineHandler(switchName As String)
        If Me.InvokeRequired Then
            Me.Invoke(Sub() OpenOrDisplayOfflineHandler(switchName))
            Exit Sub
        End If

        ' The offline window is looked up by the string "wndOffline", which is also written into
        ' its Tag and used by CloseOfflineHandler.
        Dim dwndOffline As DocumentWindow = CType(FindDocumentWindow("wndOffline"), DocumentWindow)
        If IsNothing(dwndOffline) Then
            ' The title is read once, when the window is made; reopening an existing window keeps
            ' it.
            dwndOffline = New DocumentWindow(LabelTools.Text("mSecureReader.OfflineHandler.Window.Title", "Offline", 0, switchName))
            dwndOffline.Controls.Add(New UcOfflineHandler With {.SwitchName = switchName, .Dock = DockStyle.Fill})
            dwndOffline.Tag = "wndOffline"
            AddHandler dwndOffline.HandleDestroyed, AddressOf doc_HandleDestroyed
            AddDockDocument(DocumentContainer1, dwndOffline)
        End If
        FocusDockDocument(DocumentContainer1, dwndOffline)
    End Sub

    Public Sub CloseOfflineHandler(switchName As String)
        Dim dwndOffline As DockWindow = FindDocumentWindow("wndOffline")
        ' Does nothing when no offline window is open.
        If Not IsNothing(dwndOffline) Then RemoveDockDocument(DocumentContainer1, dwndOffline)
    End Sub

    Friend Sub ShowPortfolio()
        SplitContainer1.Panel1Collapsed = False
        UcPortfolio.Visible = True
    End Sub

    ''' <summary>
    ''' Made on the first call to HandleInfoOverlay and reused afterwards.
    ''' </summary>
    Private lblInfoOverlay As Label = Nothing
    ''' <summary>
    ''' Shows a message over the main window (e.g. while a licence loads) or hides it.
    ''' </summary>
    Friend Sub HandleInfoOverlay(show As Boolean, message As String)
        If IsNothing(lblInfoOverlay) Then
            lblInfoOverlay = New Label With {.AutoSize = False, .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter, .BackColor = Color.WhiteSmoke, .Visible = False}
            SplitContainer1.Panel2.Controls.Add(lblInfoOverlay)
        End If
        lblInfoOverlay.Text = message
        lblInfoOverlay.Visible = show
        ' The label fills Panel2, and BringToFront puts it above the other controls there so the
        ' message covers them.
        If show Then lblInfoOverlay.BringToFront()
    End Sub

#End Region

End Class
