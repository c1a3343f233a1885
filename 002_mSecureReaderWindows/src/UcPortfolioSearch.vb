' Searches the product license items of the current switch, filters them by the selected language
' codes and shows the matches in the Telerik grid gvResults; double-clicking a result row raises
' OpenDocument with that item. The search text and language codes are stored per switch through
' AppSettings, and the grid layout is loaded in Load and written back on every layout change once
' IsLoading is cleared. Searching and label refreshes run on their own threads and hand results to
' the grid through ControlDelegates.SetGridView. Option Compare Text makes the string =
' comparisons in this class case-insensitive.
Option Compare Text

Imports mSecureReaderDataAccess
Imports System.Collections.Immutable
Imports System.Threading
Imports mSecureReaderDataAccess.Items
Imports veldeDor.Library.mUITools.Windows.UIs.Telerik
Imports veldeDor.Library.mExtenders
Imports veldeDor.Library.mAppSettings
Imports Telerik.WinControls.UI

Public Class UcPortfolioSearch
#Region "Events"
    Public Event OpenDocument(sender As UcPortfolioSearch, productItem As LicenseItemProdukt)
#End Region

#Region "Properties"
    ''' <summary>
    ''' Starts True so that layout events raised while Load applies the saved layout do not save it
    ''' straight back; Load clears it as its last step.
    ''' </summary>
    Private Property IsLoading As Boolean = True

    ''' <summary>
    ''' An empty or "default" value resolves to AppCore.CurrentSwitchName on first read and is
    ''' cached; setting "default" or the current value (compared case-insensitively) is ignored, so
    ''' "default" is never stored.
    ''' </summary>
    Public Property SwitchName() As String
        Get
            If AppCore.IsInDesignMode Then Return String.Empty

            If Len(_SwitchName) = 0 OrElse _SwitchName.Equals("default", StringComparison.OrdinalIgnoreCase) Then _SwitchName = AppCore.CurrentSwitchName
            Return _SwitchName
        End Get
        Set(value As String)
            If _SwitchName = value Then Exit Property
            If value.Equals("default", StringComparison.OrdinalIgnoreCase) Then Exit Property

            _SwitchName = value
        End Set
    End Property
    Private _SwitchName As String = String.Empty

    Public Property UseAutoSearch As Boolean = False

    ''' <summary>
    ''' Writes the search string back to AppSettings automatically
    ''' </summary>
    Public Property SearchString() As String
        Get
            ' Only an empty cache triggers a read, so an empty stored value is looked up again on
            ' every get.
            If Len(_SearchString) = 0 Then _SearchString = AppSettings.SettingValue("mSecureReader.UcPortfolioSearch.SearchString", "", "", "", "", False, SwitchName)
            Return _SearchString
        End Get
        Set(value As String)
            _SearchString = value
            AppSettings.SettingValue("mSecureReader.UcPortfolioSearch.SearchString", "", "", "", "", False, SwitchName) = _SearchString
        End Set
    End Property
    Private _SearchString As String = String.Empty

    Public Property SelectedLanguageCodes() As List(Of String)
        Get
            ' The stored value may use ";" or "," as separator and blanks are dropped, e.g.
            ' "de;en,,fr" becomes "de,en,,fr" and then the list de, en, fr. The key contains a
            ' space and must stay identical to the one in the setter.
            If IsNothing(_SelectedLanguageCodes) Then _SelectedLanguageCodes = Split(Replace(AppSettings.SettingValue("mSecureReader.UcPortfolioSearch.Selected LanguageCodes", "", "", "", "", False, SwitchName), ";", ","), ",").Where(Function(m) Not IsNothing(m) AndAlso Len(Trim(m)) > 0).ToList
            Return _SelectedLanguageCodes
        End Get
        Set(value As List(Of String))
            _SelectedLanguageCodes = value
            ' The list is written back joined with ";", which the getter splits again.
            AppSettings.SettingValue("mSecureReader.UcPortfolioSearch.Selected LanguageCodes", "", "", "", "", False, SwitchName) = _SelectedLanguageCodes.ToSplitString(";")
        End Set
    End Property
    Private _SelectedLanguageCodes As List(Of String) = Nothing
#End Region

#Region "Form Functions"
    Private Sub UcPortfolioSearch_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Paired with the RemoveHandler in Disposed so the handler does not outlive the control.
        AddHandler AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged

        ' Uses the same "Search"/"GridLayout" keys and switch as SaveLayout, so a saved layout is
        ' restored here.
        Call App.LoadGridLayout(gvResults, "Search", "GridLayout", SwitchName)
        UpdateFonts(gvResults)

        SetLabelTexts()

        IsLoading = False
    End Sub

    Private Sub AppCore_LanguageChanged(newLanguageId As Short)
        SetLabelTextsAsync()
    End Sub

    Private Sub UcPortfolioSearch_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        RemoveHandler AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged
    End Sub

    Private Sub SetLabelTextsAsync()
        Dim th As New Thread(Sub()
                                 Call SetLabelTexts()
                             End Sub) With {.Name = "SetLabelTexts()"}
        th.Start()
    End Sub

    Private Sub SetLabelTexts()
        RegisterLabelControlsNotPermanentlyShown()

        Dim cName As String = ""
        Dim hText As String = ""
        For Each column As GridViewDataColumn In gvResults.Columns
            ' Builds one translation key per column, e.g. column Jahr gives
            ' "mSecureReader.UcPortfolioSearch.gvResults.Jahr.Text"; the current header text goes
            ' along with it.
            cName = "mSecureReader.UcPortfolioSearch." & gvResults.Name & "." & column.Name & ".Text"
            hText = column.HeaderText
            Call SetGridViewColumnControl(column, gvResults, cName, hText, LanguageTools.CurrentLanguageId, SwitchName, True, True, Nothing, Nothing, -1)
        Next
    End Sub

    Private Sub RegisterLabelControlsNotPermanentlyShown()
    End Sub

    ''' <summary>
    ''' The thread name carries the search text as it stood at the call.
    ''' </summary>
    Public Sub SearchAsync()
        Dim th As New Thread(Sub()
                                 Call Search()
                             End Sub) With {.Name = "UcPortfolioSearch.Search(" & SearchString & ")"}
        th.Start()
    End Sub

    Private Sub Search()
        If AppCore.IsInDesignMode Then Exit Sub

        ' The grid is set once with no data before filtering and again with the results at the
        ' end.
        Call ControlDelegates.SetGridView(gvResults, True, False, Nothing, Nothing, True, 0)

        Dim liList As IEnumerable(Of LicenseItemProdukt) = Datas.Instances(SwitchName).LicenseObjectsProduct(False).Values
        Dim searchText As String = SearchString.ToLower
        Dim selLanguageCodes As List(Of String) = SelectedLanguageCodes

        Dim foundList As IEnumerable(Of LicenseItemProdukt) = Nothing
        Dim fl As ImmutableList(Of LicenseItemProdukt).Builder = ImmutableList.CreateBuilder(Of LicenseItemProdukt)
        ' The switch name is cut out of the search text, e.g. switch "abc" and text "abc 2023"
        ' leave " 2023", including the leading space, which Contains must then match.
        searchText = searchText.Replace(SwitchName.ToLower, "")
        ' The whole remaining text is matched as one substring of each item's SearchString, and an
        ' item must also share a language code with the selection; results are ordered by Sequenz,
        ' Produktnummer, Jahr, SprachCode, Bezeichnung.
        fl.AddRange(From p As LicenseItemProdukt In liList Where p.SearchString.Contains(searchText) AndAlso p.SprachCodes.ContainsAny(selLanguageCodes) Order By p.Sequenz, p.Produktnummer, p.Jahr, p.SprachCode, p.Bezeichnung Select p)

        'load result to foundList
        foundList = fl.ToList
        ' The list was already copied from the builder, so clearing it does not touch foundList.
        fl.Clear()

        Call ControlDelegates.SetGridView(gvResults, True, True, foundList.ToList, Nothing, True, 0)
    End Sub

    <Obsolete("Gem. Testing vom 17.02.2023, XYZ")>
    Private Sub SearchExtended()
        If AppCore.IsInDesignMode Then Exit Sub

        Call ControlDelegates.SetGridView(gvResults, True, False, Nothing, Nothing, True, 0)

        Dim liList As IEnumerable(Of LicenseItemProdukt) = Datas.Instances(SwitchName).LicenseObjectsProduct(False).Values
        Dim searchText As String = SearchString.ToLower
        Dim selLanguageCodes As List(Of String) = SelectedLanguageCodes

        Dim nL As IEnumerable(Of LicenseItemProdukt) = Nothing
        Dim refineL As Boolean = False

        ' " -" marks an exclusion term as "[minus]" before the remaining "-" and "+" become plain
        ' separators, e.g. "foo -bar" becomes "foo [minus]bar" and splits into "foo" and
        ' "[minus]bar".
        If searchText.Contains(" -") Then searchText = searchText.Replace(" -", " [minus]")
        If searchText.Contains("-") Then searchText = searchText.Replace("-", " ")
        If searchText.Contains("+") Then searchText = searchText.Replace("+", " ")
        Dim sL() As String = Split(searchText.ToLower, " ")

        Dim fl As ImmutableList(Of LicenseItemProdukt).Builder = Nothing
        ' Each term narrows the list from the previous term: a plain term keeps only its matches,
        ' a "[minus]" term removes its matches, so "foo [minus]bar" leaves items matching foo but
        ' not bar.
        For Each s As String In (From v As String In sL Where Len(Trim(v)) > 0 Select Trim(v).ToLower)
            refineL = False
            If s.StartsWith("[minus]", StringComparison.OrdinalIgnoreCase) Then
                refineL = True
                s = s.Substring(7)
            End If

            fl = ImmutableList.CreateBuilder(Of LicenseItemProdukt)

            'und searchString vom jeweils ersten Eintrag (switchName) entfernen
            s = s.ToSearchStringShorten
            s = s.Replace(SwitchName.ToLower, "")

            For Each prod As LicenseItemProdukt In liList.Where(Function(p) p.SearchString.Contains(s) AndAlso p.SprachCodes.ContainsAny(selLanguageCodes)).Select(Function(p) p)
                ' Removing before adding keeps each product in the builder at most once.
                fl.Remove(prod)
                fl.Add(prod)
            Next

            nL = fl.ToList
            fl.Clear()

            If Not refineL Then
                liList = nL
            Else
                liList = liList.Except(nL)
            End If
        Next
        ' Here SprachCode sorts before Jahr, unlike the order in Search.
        liList = liList.OrderBy(Function(p) p.Sequenz).ThenBy(Function(p) p.Produktnummer).ThenBy(Function(p) p.SprachCode).ThenBy(Function(p) p.Jahr).ThenBy(Function(p) p.Bezeichnung) _
                          .Select(Function(p) p)

        Call ControlDelegates.SetGridView(gvResults, True, True, liList.ToList, Nothing, True, 0)
    End Sub

    Private Sub gvResults_CellDoubleClick(sender As Object, e As Telerik.WinControls.UI.GridViewCellEventArgs) Handles gvResults.CellDoubleClick
        If Not IsNothing(e.Row.DataBoundItem) Then
            ' The exact type check leaves out rows bound to any subclass of LicenseItemProdukt.
            If e.Row.DataBoundItem.GetType Is GetType(LicenseItemProdukt) Then
                RaiseEvent OpenDocument(Me, e.Row.DataBoundItem)
            End If
        End If
    End Sub

#Region "Form Layout saving functions"
    Private Sub SaveLayout()
        ' Any error while saving the layout is ignored so that resizing or sorting the grid never
        ' fails because of it.
        On Error Resume Next

        If IsLoading Then Exit Sub

        Call App.SaveGridLayout(gvResults, "Search", "GridLayout", SwitchName)
    End Sub

    Private Sub gvResults_ColumnWidthChanged(sender As Object, e As System.Windows.Forms.ColumnWidthChangedEventArgs) Handles gvResults.ColumnWidthChanged
        SaveLayout()
    End Sub

    Private Sub gvResults_GroupByChanged(sender As Object, e As GridViewCollectionChangedEventArgs) Handles gvResults.GroupByChanged
        SaveLayout()
    End Sub

    Private Sub gvResults_GroupSortChanged(sender As Object, e As GridViewGroupSortChangedEventArgs) Handles gvResults.GroupSortChanged
        SaveLayout()
    End Sub

    Private Sub gvResults_SizeChanged(sender As Object, e As EventArgs) Handles gvResults.SizeChanged
        SaveLayout()
    End Sub

    Private Sub gvResults_SortChanged(sender As Object, e As GridViewCollectionChangedEventArgs) Handles gvResults.SortChanged
        SaveLayout()
    End Sub
#End Region

#End Region
End Class
