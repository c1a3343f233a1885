Imports System.Windows.Forms
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.Docking
Imports TelerikDelegates = veldeDor.Library.mUITools.Windows.UIs.Telerik.ControlDelegates

Public Class UiToolsTests
    Public Class Row
        Public Property Name As String
        Public Property Nr As Integer
    End Class

    <Fact>
    Public Sub GridTreeAndDockThroughControlDelegates()
        ' The form is shown before the helper calls, so the controls already have window handles.
        ' Using disposes the form together with its controls.
        Using form As New Form()
            Dim grid As New RadGridView()
            Dim tree As New RadTreeView()
            Dim dock As New RadDock()
            Dim docs As New DocumentContainer()
            ' The document container sits inside the dock, so the documents added to it are
            ' counted in dock.DockWindows.
            dock.Controls.Add(docs)
            form.Controls.AddRange({grid, tree, dock})
            form.Show()

            ' The list items are bound as data items, so the DataBoundItem of row 1 is the second
            ' Row object.
            TelerikDelegates.SetGridView(grid, True, True, New List(Of Row) From {New Row With {.Name = "A", .Nr = 1}, New Row With {.Name = "B", .Nr = 2}})
            Assert.Equal(2, grid.RowCount)
            Assert.Equal("B", CType(grid.Rows(1).DataBoundItem, Row).Name)

            Dim root As New RadTreeNode("Gruppe")
            Dim child As New RadTreeNode("Produkt")
            ' Without a parent the node goes into the tree itself. With root as the parent, child
            ' becomes root's child, which the count of 1 checks.
            TelerikDelegates.SetTreeViewNodes(tree, root)
            TelerikDelegates.SetTreeViewNodes(tree, child, root)
            Assert.Equal(1, root.Nodes.Count)
            TelerikDelegates.RemoveTreeNode(root, child)
            Assert.Equal(0, root.Nodes.Count)

            Dim first As New DocumentWindow("Eins")
            Dim second As New DocumentWindow("Zwei")
            TelerikDelegates.AddDockDocument(docs, first)
            TelerikDelegates.AddDockDocument(docs, second)
            TelerikDelegates.FocusDockDocument(docs, first)
            Assert.Equal(2, dock.DockWindows.Count)
            ' The selected tab of the tab control that holds the first document must be that
            ' document. This shows focusing switched back from the second document added.
            Assert.Same(first, CType(first.Parent, TabControl).SelectedTab)
        End Using
    End Sub
End Class
