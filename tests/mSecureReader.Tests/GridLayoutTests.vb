Imports mSecureReaderDataAccess
Imports Telerik.WinControls.UI

''' <summary>A grid's column widths saved by App.SaveGridLayout come back with App.LoadGridLayout.</summary>
Public Class GridLayoutTests
    <Fact>
    Public Sub ColumnWidthRoundTrip()
        ' The first column's width is changed after the save, so only a working load can bring it
        ' back to 240. Without the load, the first assert would see 50.
        TestEnv.StartReader()
        Dim sw As String = AppCore.CurrentSwitchName
        Using grid As New RadGridView
            grid.Columns.Add(New GridViewTextBoxColumn With {.Name = "DeviceId", .Width = 240})
            grid.Columns.Add(New GridViewTextBoxColumn With {.Name = "Name", .Width = 80})
            ' The layout is stored under the section "Tests", the name "GridLayout" and the
            ' current switch. LoadGridLayout is given the same three values so that it finds it.
            mSecureReader_Windows.App.SaveGridLayout(grid, "Tests", "GridLayout", sw)
            grid.Columns(0).Width = 50

            mSecureReader_Windows.App.LoadGridLayout(grid, "Tests", "GridLayout", sw)
            Assert.Equal(240, grid.Columns(0).Width)
            Assert.Equal(80, grid.Columns(1).Width)
        End Using
    End Sub
End Class
