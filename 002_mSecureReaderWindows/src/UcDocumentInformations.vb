Option Compare Text

Imports mSecureReaderDataAccess
Imports mSecureReaderDataAccess.DataClasses
Imports mSecureReaderDataAccess.Items

''' <summary>
''' Side panel of the PDF viewer with the document's and its licence's data. The viewer sets
''' DataSource and calls DataBind.
''' </summary>
Partial Public Class UcDocumentInformations

    ''' <summary>
    ''' Backing field for SwitchName. It stays empty until a name is set or the getter first
    ''' resolves it, and from then on it holds the resolved name.
    ''' </summary>
    Private _SwitchName As String = String.Empty
    Public Property SwitchName() As String
        Get
            ' In design mode the getter returns an empty string and leaves the cached value alone,
            ' so the designer never asks AppCore for a switch.
            If AppCore.IsInDesignMode Then Return String.Empty
            ' Empty or "default" resolves to the current switch, and the result is cached.
            If Len(_SwitchName) = 0 OrElse _SwitchName.Equals("default", StringComparison.OrdinalIgnoreCase) Then
                _SwitchName = AppCore.CurrentSwitchName
            End If
            Return _SwitchName
        End Get
        Set(value As String)
            If AppCore.IsInDesignMode Then Exit Property
            ' Under Option Compare Text the = comparison ignores case, so a value differing only
            ' in case is dropped. Passing "default" never overwrites a name already set; if the
            ' field is still empty, the getter resolves it later.
            If _SwitchName = value OrElse value.Equals("default", StringComparison.OrdinalIgnoreCase) Then Exit Property
            _SwitchName = value
        End Set
    End Property

    ''' <summary>
    ''' This is the product DataBind shows. Setting it alone changes nothing on screen until
    ''' DataBind runs. Nothing makes DataBind empty every value label, the title included.
    ''' </summary>
    Public Property DataSource As LicenseItemProdukt = Nothing

    ''' <summary>
    ''' Load subscribes to language changes and labels the captions once. Disposed removes the same
    ''' handler, so later language changes no longer reach a disposed control.
    ''' </summary>
    Private Sub UcDocumentInformations_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If AppCore.IsInDesignMode Then Exit Sub
        AddHandler AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged
        SetLabelTexts()
    End Sub

    Private Sub UcDocumentInformations_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        RemoveHandler AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged
    End Sub

    ''' <summary>
    ''' The rights words are looked up inside DataBind, so DataBind runs again after the captions to
    ''' show them in the new language. Both run on a new thread; DataBind moves itself to the UI
    ''' thread through Invoke.
    ''' </summary>
    Private Sub AppCore_LanguageChanged(newLanguageId As Short)
        If AppCore.IsInDesignMode Then Exit Sub
        Dim th As New Threading.Thread(Sub()
                                           SetLabelTexts()
                                           DataBind()
                                       End Sub) With {.Name = "SetLabelTexts()"}
        th.Start()
    End Sub

    Private Sub SetLabelTexts()
        If AppCore.IsInDesignMode Then Exit Sub
        ' Registration comes first, so the rights keys are known under this switch before the
        ' captions are relabelled.
        RegisterLabelControlsNotPermanentlyShown()
        ' The key is built from each label's name, e.g. lblJahr gives
        ' "mSecureReader.UcDocumentInformations.lblJahr.Text". The label's current text is passed
        ' as the fallback.
        For Each l As Label In {lblProduktnummer, lblJahr, lblSprache, lblRevision, lblLizenz, lblRechte, lblBeschreibung}
            ExtendersUi.SetLabelControl(l, $"mSecureReader.UcDocumentInformations.{l.Name}.Text", l.Text, SwitchName:=SwitchName)
        Next
    End Sub

    ''' <summary>
    ''' The rights words never appear as labels of their own, only inside lblRechteValue's joined
    ''' text. So all three keys are registered against that one label, each with its German default.
    ''' </summary>
    Private Sub RegisterLabelControlsNotPermanentlyShown()
        ControlsHandler.RegisterControl(lblRechteValue, "mSecureReader.UcDocumentInformations.Right.View", SwitchName, "Ansehen")
        ControlsHandler.RegisterControl(lblRechteValue, "mSecureReader.UcDocumentInformations.Right.Print", SwitchName, "Drucken")
        ControlsHandler.RegisterControl(lblRechteValue, "mSecureReader.UcDocumentInformations.Right.Copy", SwitchName, "Kopieren")
    End Sub

    ''' <summary>
    ''' Shows the values of DataSource; without one the values are emptied.
    ''' </summary>
    Public Sub DataBind()
        If AppCore.IsInDesignMode Then Exit Sub
        ' A call from a worker thread reruns DataBind on the UI thread. Invoke waits for it, and
        ' the worker's own call then ends without touching any control.
        If Me.InvokeRequired Then
            Me.Invoke(New MethodInvoker(AddressOf DataBind))
            Exit Sub
        End If

        Dim p As LicenseItemProdukt = DataSource
        If IsNothing(p) Then
            For Each l As Label In {lblTitle, lblProduktnummerValue, lblJahrValue, lblSpracheValue, lblRevisionValue, lblLizenzValue, lblRechteValue, lblBeschreibungValue}
                l.Text = String.Empty
            Next
            Exit Sub
        End If

        ' Only granted rights are listed, always in the order view, print, copy. For example, view
        ' plus copy gives "Ansehen, Kopieren" with the defaults, and no rights leaves the label
        ' empty.
        Dim rights As New List(Of String)
        If p.RightView Then rights.Add(LabelTools.Text("mSecureReader.UcDocumentInformations.Right.View", "Ansehen", , SwitchName))
        If p.RightPrint Then rights.Add(LabelTools.Text("mSecureReader.UcDocumentInformations.Right.Print", "Drucken", , SwitchName))
        If p.RightCopy Then rights.Add(LabelTools.Text("mSecureReader.UcDocumentInformations.Right.Copy", "Kopieren", , SwitchName))

        lblTitle.Text = p.Bezeichnung
        lblProduktnummerValue.Text = p.Produktnummer
        lblJahrValue.Text = p.Jahr.ToString
        lblSpracheValue.Text = p.SprachCode.ToUpper
        lblRevisionValue.Text = p.RevisionNr.ToString
        ' Both dates are formatted as two-digit day, two-digit month and four-digit year, joined
        ' by " - ".
        lblLizenzValue.Text = $"{p.LicensedFrom:dd.MM.yyyy} - {p.LicensedTo:dd.MM.yyyy}"
        lblRechteValue.Text = String.Join(", ", rights)
        lblBeschreibungValue.Text = p.Beschreibung
    End Sub

End Class
