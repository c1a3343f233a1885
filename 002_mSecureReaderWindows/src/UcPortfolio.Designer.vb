<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcPortfolio
    Inherits _BaseControl

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.UcLogIn = New mSecureReader_Windows.UcLogIn()
        Me.panelPortfolio = New System.Windows.Forms.Panel()
        Me.tvProducts = New Telerik.WinControls.UI.RadTreeView()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.panelSearch = New System.Windows.Forms.Panel()
        Me.tSearch = New System.Windows.Forms.TextBox()
        Me.bSearch = New System.Windows.Forms.Button()
        Me.UcUserInfo = New mSecureReader_Windows.UcUserInfo()
        Me.panelPortfolio.SuspendLayout()
        CType(Me.tvProducts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelSearch.SuspendLayout()
        Me.SuspendLayout()
        '
        'UcLogIn
        '
        Me.UcLogIn.Dock = System.Windows.Forms.DockStyle.Fill
        Me.UcLogIn.Location = New System.Drawing.Point(0, 0)
        Me.UcLogIn.Name = "UcLogIn"
        Me.UcLogIn.Size = New System.Drawing.Size(250, 600)
        Me.UcLogIn.TabIndex = 0
        '
        'panelPortfolio
        '
        Me.panelPortfolio.Controls.Add(Me.tvProducts)
        Me.panelPortfolio.Controls.Add(Me.lblStatus)
        Me.panelPortfolio.Controls.Add(Me.panelSearch)
        Me.panelPortfolio.Controls.Add(Me.UcUserInfo)
        Me.panelPortfolio.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panelPortfolio.Location = New System.Drawing.Point(0, 0)
        Me.panelPortfolio.Name = "panelPortfolio"
        Me.panelPortfolio.Size = New System.Drawing.Size(250, 600)
        Me.panelPortfolio.TabIndex = 1
        Me.panelPortfolio.Visible = False
        '
        'tvProducts
        '
        Me.tvProducts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tvProducts.HideSelection = False
        Me.tvProducts.Location = New System.Drawing.Point(0, 126)
        Me.tvProducts.Name = "tvProducts"
        Me.tvProducts.Size = New System.Drawing.Size(250, 434)
        Me.tvProducts.TabIndex = 2
        '
        'lblStatus
        '
        Me.lblStatus.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lblStatus.ForeColor = System.Drawing.Color.DimGray
        Me.lblStatus.Location = New System.Drawing.Point(0, 560)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(250, 40)
        Me.lblStatus.TabIndex = 3
        '
        'panelSearch
        '
        Me.panelSearch.Controls.Add(Me.tSearch)
        Me.panelSearch.Controls.Add(Me.bSearch)
        Me.panelSearch.Dock = System.Windows.Forms.DockStyle.Top
        Me.panelSearch.Location = New System.Drawing.Point(0, 101)
        Me.panelSearch.Name = "panelSearch"
        Me.panelSearch.Size = New System.Drawing.Size(250, 25)
        Me.panelSearch.TabIndex = 1
        '
        'tSearch
        '
        Me.tSearch.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tSearch.Location = New System.Drawing.Point(0, 0)
        Me.tSearch.Name = "tSearch"
        Me.tSearch.Size = New System.Drawing.Size(180, 23)
        Me.tSearch.TabIndex = 0
        '
        'bSearch
        '
        Me.bSearch.Dock = System.Windows.Forms.DockStyle.Right
        Me.bSearch.Location = New System.Drawing.Point(180, 0)
        Me.bSearch.Name = "bSearch"
        Me.bSearch.Size = New System.Drawing.Size(70, 25)
        Me.bSearch.TabIndex = 1
        Me.bSearch.Text = "suchen"
        '
        'UcUserInfo
        '
        Me.UcUserInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.UcUserInfo.Location = New System.Drawing.Point(0, 0)
        Me.UcUserInfo.Name = "UcUserInfo"
        Me.UcUserInfo.Size = New System.Drawing.Size(250, 101)
        Me.UcUserInfo.TabIndex = 0
        '
        'UcPortfolio
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.Controls.Add(Me.panelPortfolio)
        Me.Controls.Add(Me.UcLogIn)
        Me.Name = "UcPortfolio"
        Me.Size = New System.Drawing.Size(250, 600)
        Me.panelPortfolio.ResumeLayout(False)
        CType(Me.tvProducts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelSearch.ResumeLayout(False)
        Me.panelSearch.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents UcLogIn As UcLogIn
    Friend WithEvents panelPortfolio As Panel
    Friend WithEvents tvProducts As Telerik.WinControls.UI.RadTreeView
    Friend WithEvents lblStatus As Label
    Friend WithEvents panelSearch As Panel
    Friend WithEvents tSearch As TextBox
    Friend WithEvents bSearch As Button
    Friend WithEvents UcUserInfo As UcUserInfo
End Class
