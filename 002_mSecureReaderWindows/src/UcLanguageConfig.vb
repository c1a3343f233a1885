Option Compare Text

Imports mSecureReaderDataAccess
Imports mSecureReaderDataAccess.DataClasses
Imports veldeDor.Library.mUITools.Windows.UIs

''' <summary>
''' Choice of the UI language. A selection sets LanguageTools.CurrentLanguageId, whose change is
''' passed on as AppCore.LanguageChanged, so menus and screens relabel themselves.
''' </summary>
Partial Public Class UcLanguageConfig

    Public Event IsReady()

    ''' <summary>
    ''' False while the list is being filled, so setting the current language there does not count
    ''' as a choice of the user.
    ''' </summary>
    Public Property IsReadyToChangeLanguage As Boolean = False

    Private Sub UcLanguageConfig_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If AppCore.IsInDesignMode Then Exit Sub

        AddHandler AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged
        SetLabelTexts()

        ' The languages may come from the service, so the list is filled off the UI thread.
        Dim th As New Threading.Thread(Sub() FillLanguages()) With {.Name = "UcLanguageConfig.FillLanguages()"}
        th.Start()
    End Sub

    Private Sub UcLanguageConfig_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        RemoveHandler AppCore.LanguageChanged, AddressOf AppCore_LanguageChanged
    End Sub

    Private Sub AppCore_LanguageChanged(newLanguageId As Short)
        If AppCore.IsInDesignMode Then Exit Sub
        Dim th As New Threading.Thread(Sub() SetLabelTexts()) With {.Name = "SetLabelTexts()"}
        th.Start()
    End Sub

    Private Sub SetLabelTexts()
        If AppCore.IsInDesignMode Then Exit Sub
        ExtendersUi.SetLabelControl(lblLanguage, "mSecureReader.UcLanguageConfig.lblLanguage.Text", lblLanguage.Text, SwitchName:=AppCore.CurrentSwitchName)
    End Sub

    Private Sub FillLanguages()
        Dim languages As New List(Of srStammdaten.Languages)
        Try
            languages = Datas.Instances(AppCore.CurrentSwitchName).LanguageItemsUi.ToList
        Catch ex As Exception
            AppCore.DebugMessage("UcLanguageConfig.FillLanguages", ex.Message, AppCore.CurrentSwitchName)
        End Try
        Dim currentId As Short = LanguageTools.CurrentLanguageId

        Try
            Me.Invoke(Sub()
                          IsReadyToChangeLanguage = False
                          cbLanguages.DisplayMember = "Bezeichnung"
                          cbLanguages.DataSource = languages
                          cbLanguages.SelectedItem = languages.FirstOrDefault(Function(l) LanguageTools.GetLanguageIdOfLanguageCode(l.Code) = currentId)
                          IsReadyToChangeLanguage = True
                          ' Raised on the UI thread, the handlers touch their controls directly.
                          RaiseEvent IsReady()
                      End Sub)
        Catch ex As Exception
            AppCore.DebugMessage("UcLanguageConfig.FillLanguages", ex.Message, AppCore.CurrentSwitchName)
        End Try
    End Sub

    Private Sub cbLanguages_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbLanguages.SelectedIndexChanged
        If AppCore.IsInDesignMode OrElse Not IsReadyToChangeLanguage Then Exit Sub

        Dim language = TryCast(cbLanguages.SelectedItem, srStammdaten.Languages)
        If IsNothing(language) Then Exit Sub

        Dim languageId As Short = LanguageTools.GetLanguageIdOfLanguageCode(language.Code)
        ' An unknown code gives -1 and leaves the language as it is.
        If languageId > 0 Then LanguageTools.CurrentLanguageId = languageId
    End Sub

End Class
