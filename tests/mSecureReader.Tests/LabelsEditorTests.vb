Imports System.Windows.Forms
Imports mSecureReaderDataAccess
Imports mSecureReader_Windows

''' <summary>Verwaltung > Sprachtexte (admin): a registered control picked in the tree fills one box per language; saving writes the texts to the server; refresh builds the tree again.</summary>
Public Class LabelsEditorTests
    Private Shared Iterator Function AllNodes(nodes As TreeNodeCollection) As IEnumerable(Of TreeNode)
        For Each n As TreeNode In nodes
            Yield n
            For Each c In AllNodes(n.Nodes)
                Yield c
            Next
        Next
    End Function

    <Fact>
    Public Sub AdminSavesTheFrenchTextOfAPickedControl()
        TestEnv.StartReader()
        Dim switchName As String = AppCore.CurrentSwitchName
        Assert.True(TestEnv.WaitUntil(Function() Services.Instances(switchName).IsOnline(True)))
        Assert.True(Services.Instances(switchName).LogIn("admin", "admin", False))
        Const key As String = "mSecureReader.UcLabelsEditor.bSave.Text"
        Dim french As Short = LanguageTools.GetLanguageIdOfLanguageCode("F")
        Dim form As New Form With {.Size = New Drawing.Size(1000, 700)}
        Dim editor As New UcLabelsEditor With {.SwitchName = switchName, .Dock = DockStyle.Fill}
        Try
            form.Controls.Add(editor)
            form.Show()
            Dim tree As TreeView = DirectCast(editor.Controls.Find("treeNavigation", True).Single(), TreeView)
            Dim node As TreeNode = Nothing
            Assert.True(TestEnv.Pump(Function()
                                 node = AllNodes(tree.Nodes).FirstOrDefault(Function(n) TypeOf n.Tag Is ControlsHandler.ControlKeyPair AndAlso CType(n.Tag, ControlsHandler.ControlKeyPair).LabelKey = key)
                                 Return node IsNot Nothing
                             End Function))
            tree.SelectedNode = node
            Dim box As Control = editor.Controls.Find("tValue_" & french, True).Single()
            ' filled from the server, or with the "[F]" placeholder of the German text
            Assert.NotEqual("", box.Text)

            Dim text As String = "enregistrer " & Now.Ticks
            box.Text = text
            Using answer As New MessageBoxAnswer(DialogResult.OK)
                DirectCast(editor.Controls.Find("bSave", True).Single(), Button).PerformClick()
                Assert.Empty(answer.Captions)
            End Using
            Dim msg As String = ""
            Dim saved = Services.Instances(switchName).wsStammdaten.GetLabelItems(french, key, msg)
            Assert.Equal(text, saved.Single().Wert)

            ' the refresh button's load (on a thread of its own there) builds the tree again, with one editor box per language
            Invoke(editor, "LoadControls")
            Assert.Contains(AllNodes(tree.Nodes), Function(n) TypeOf n.Tag Is ControlsHandler.ControlKeyPair AndAlso CType(n.Tag, ControlsHandler.ControlKeyPair).LabelKey = key)
            Assert.Single(editor.Controls.Find("tValue_" & french, True))

            ' the untranslated texts' navigator after a recount left the index past the end (the last one was translated): it shows the last one of the total
            Dim field As Func(Of String, Integer) = Function(name) CInt(GetType(UcLabelsEditor).GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(editor))
            Dim total As Integer = field("UntranslatedTotal")
            SetField(editor, "UntranslatedIndex", total)
            Invoke(editor, "SetLabelTextUntranslatedNavInfo")
            Assert.Equal(total, field("UntranslatedTotal"))
            Assert.Equal(total - 1, field("UntranslatedIndex"))
        Finally
            form.Dispose()
            Datas.Instances(switchName).RemoveDeviceId(Services.Instances(switchName).DeviceId(False))
            Services.Instances(switchName).LogOut()
        End Try
    End Sub

    ' The editor's Excel buttons: all texts exported to a sheet (Key, D, F), a changed cell imported back to the server.
    <Fact>
    Public Sub ExcelExportAndImportOfAllTexts()
        TestEnv.StartReader()
        Dim switchName As String = AppCore.CurrentSwitchName
        Dim datas As DatasInstance = mSecureReaderDataAccess.Datas.Instances(switchName)
        Assert.True(TestEnv.WaitUntil(Function() Services.Instances(switchName).IsOnline(True)))
        Assert.True(Services.Instances(switchName).LogIn("admin", "admin", False))
        Const key As String = "mSecureReader.Portfolio.Error.open License.online"
        Dim file As String = Path.Combine(TestEnv.NewTempFolder("msr_xlsx"), "labels.xlsx")
        Dim states As New Concurrent.ConcurrentQueue(Of String)
        Dim onStatus As DatasInstance.LabelTextExcelDownloadUploadStatusChangedEventHandler = Sub(t, st, m, u) states.Enqueue(t & "." & st)
        AddHandler datas.LabelTextExcelDownloadUploadStatusChanged, onStatus
        ' as the editor while it is open
        datas.AddOrUpdateLabelItemEnabled = True
        Try
            datas.DownloadLabelTextsAsExcel(file)
            Assert.Contains("1.9", states)
            Dim sheet As DataTable = veldeDor.Library.mOpenXml.Excel.ReadAsDataTable(file, "LabelTexts", False, Nothing, Nothing)
            Dim row As DataRow = sheet.Select().Single(Function(r) CStr(r("Key")) = key)
            Dim msg As String = ""
            Dim french As Short = LanguageTools.GetLanguageIdOfLanguageCode("F")
            Assert.Equal(Services.Instances(switchName).wsStammdaten.GetLabelItems(french, key, msg).Single().Wert, CStr(row("F")))

            Dim text As String = "impossible de télécharger la licence " & Now.Ticks
            row("F") = text
            veldeDor.Library.mOpenXml.Excel.WriteFromDataTable(sheet, file, False, Nothing)
            ' (a cell of a language the key has no text in counts too)
            Assert.True(datas.UploadLabelTextsAsExcel(file) >= 1)
            Assert.Equal(text, Services.Instances(switchName).wsStammdaten.GetLabelItems(french, key, msg).Single().Wert)
        Finally
            datas.AddOrUpdateLabelItemEnabled = False
            RemoveHandler datas.LabelTextExcelDownloadUploadStatusChanged, onStatus
            datas.RemoveDeviceId(Services.Instances(switchName).DeviceId(False))
            Services.Instances(switchName).LogOut()
        End Try
    End Sub
End Class
