<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class UcPortfolioSearch
    Inherits mSecureReader_Windows._BaseControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim GridViewImageColumn1 As Telerik.WinControls.UI.GridViewImageColumn = New Telerik.WinControls.UI.GridViewImageColumn()
        Dim GridViewTextBoxColumn1 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn2 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn3 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn4 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim GridViewTextBoxColumn5 As Telerik.WinControls.UI.GridViewTextBoxColumn = New Telerik.WinControls.UI.GridViewTextBoxColumn()
        Dim TableViewDefinition1 As Telerik.WinControls.UI.TableViewDefinition = New Telerik.WinControls.UI.TableViewDefinition()
        Me.gvResults = New Telerik.WinControls.UI.RadGridView()
        CType(Me.gvResults, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvResults.MasterTemplate, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gvResults
        '
        Me.gvResults.AutoSizeRows = True
        Me.gvResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.gvResults.Location = New System.Drawing.Point(0, 0)
        Me.gvResults.MasterTemplate.AllowAddNewRow = False
        Me.gvResults.MasterTemplate.AllowDeleteRow = False
        Me.gvResults.MasterTemplate.AllowEditRow = False
        Me.gvResults.MasterTemplate.AutoGenerateColumns = False
        Me.gvResults.MasterTemplate.AutoSizeColumnsMode = Telerik.WinControls.UI.GridViewAutoSizeColumnsMode.Fill
        GridViewImageColumn1.AllowResize = False
        GridViewImageColumn1.FieldName = "TryGetStatusImage"
        GridViewImageColumn1.HeaderText = ""
        GridViewImageColumn1.ImageLayout = System.Windows.Forms.ImageLayout.Center
        GridViewImageColumn1.IsPinned = True
        GridViewImageColumn1.MinWidth = 24
        GridViewImageColumn1.Name = "colStatusImage"
        GridViewImageColumn1.PinPosition = Telerik.WinControls.UI.PinnedColumnPosition.Left
        GridViewImageColumn1.StretchVertically = False
        GridViewImageColumn1.Width = 45
        GridViewTextBoxColumn1.AllowResize = False
        GridViewTextBoxColumn1.FieldName = "Produktnummer"
        GridViewTextBoxColumn1.HeaderText = "Nummer"
        GridViewTextBoxColumn1.IsPinned = True
        GridViewTextBoxColumn1.MinWidth = 100
        GridViewTextBoxColumn1.Name = "colProduktnummer"
        GridViewTextBoxColumn1.PinPosition = Telerik.WinControls.UI.PinnedColumnPosition.Left
        GridViewTextBoxColumn1.StretchVertically = False
        GridViewTextBoxColumn1.TextAlignment = System.Drawing.ContentAlignment.TopLeft
        GridViewTextBoxColumn1.Width = 100
        GridViewTextBoxColumn2.AllowResize = False
        GridViewTextBoxColumn2.FieldName = "Produktnummer_D"
        GridViewTextBoxColumn2.HeaderText = "SN EN"
        GridViewTextBoxColumn2.IsPinned = True
        GridViewTextBoxColumn2.MinWidth = 100
        GridViewTextBoxColumn2.Name = "colProduktnummer_D"
        GridViewTextBoxColumn2.PinPosition = Telerik.WinControls.UI.PinnedColumnPosition.Left
        GridViewTextBoxColumn2.TextAlignment = System.Drawing.ContentAlignment.TopLeft
        GridViewTextBoxColumn2.Width = 100
        GridViewTextBoxColumn3.AllowResize = False
        GridViewTextBoxColumn3.DataType = GetType(Short)
        GridViewTextBoxColumn3.FieldName = "Jahr"
        GridViewTextBoxColumn3.HeaderText = "Jahr"
        GridViewTextBoxColumn3.IsPinned = True
        GridViewTextBoxColumn3.MinWidth = 40
        GridViewTextBoxColumn3.Name = "colJahr"
        GridViewTextBoxColumn3.PinPosition = Telerik.WinControls.UI.PinnedColumnPosition.Left
        GridViewTextBoxColumn3.StretchVertically = False
        GridViewTextBoxColumn3.TextAlignment = System.Drawing.ContentAlignment.TopCenter
        GridViewTextBoxColumn3.Width = 40
        GridViewTextBoxColumn4.AllowResize = False
        GridViewTextBoxColumn4.FieldName = "SprachCode"
        GridViewTextBoxColumn4.HeaderText = "Sprache"
        GridViewTextBoxColumn4.IsPinned = True
        GridViewTextBoxColumn4.MinWidth = 50
        GridViewTextBoxColumn4.Name = "colSprachCode"
        GridViewTextBoxColumn4.PinPosition = Telerik.WinControls.UI.PinnedColumnPosition.Left
        GridViewTextBoxColumn4.StretchVertically = False
        GridViewTextBoxColumn4.TextAlignment = System.Drawing.ContentAlignment.TopCenter
        GridViewTextBoxColumn5.AllowNaturalSort = False
        GridViewTextBoxColumn5.FieldName = "Bezeichnung"
        GridViewTextBoxColumn5.HeaderText = "Titel"
        GridViewTextBoxColumn5.MinWidth = 50
        GridViewTextBoxColumn5.Multiline = True
        GridViewTextBoxColumn5.Name = "colBezeichnung"
        GridViewTextBoxColumn5.TextAlignment = System.Drawing.ContentAlignment.TopLeft
        GridViewTextBoxColumn5.Width = 447
        GridViewTextBoxColumn5.WrapText = True
        Me.gvResults.MasterTemplate.Columns.AddRange(New Telerik.WinControls.UI.GridViewDataColumn() {GridViewImageColumn1, GridViewTextBoxColumn1, GridViewTextBoxColumn2, GridViewTextBoxColumn3, GridViewTextBoxColumn4, GridViewTextBoxColumn5})
        Me.gvResults.MasterTemplate.EnableAlternatingRowColor = True
        Me.gvResults.MasterTemplate.EnableGrouping = False
        Me.gvResults.MasterTemplate.ShowRowHeaderColumn = False
        Me.gvResults.MasterTemplate.ViewDefinition = TableViewDefinition1
        Me.gvResults.Name = "gvResults"
        Me.gvResults.ReadOnly = True
        Me.gvResults.ShowGroupPanel = False
        Me.gvResults.Size = New System.Drawing.Size(779, 451)
        Me.gvResults.TabIndex = 13
        '
        'UcPortfolioSearch
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.Controls.Add(Me.gvResults)
        Me.Name = "UcPortfolioSearch"
        Me.Size = New System.Drawing.Size(779, 451)
        CType(Me.gvResults.MasterTemplate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gvResults As Telerik.WinControls.UI.RadGridView
End Class
