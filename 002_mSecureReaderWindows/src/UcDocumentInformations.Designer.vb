<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcDocumentInformations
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
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblProduktnummer = New System.Windows.Forms.Label()
        Me.lblProduktnummerValue = New System.Windows.Forms.Label()
        Me.lblJahr = New System.Windows.Forms.Label()
        Me.lblJahrValue = New System.Windows.Forms.Label()
        Me.lblSprache = New System.Windows.Forms.Label()
        Me.lblSpracheValue = New System.Windows.Forms.Label()
        Me.lblRevision = New System.Windows.Forms.Label()
        Me.lblRevisionValue = New System.Windows.Forms.Label()
        Me.lblLizenz = New System.Windows.Forms.Label()
        Me.lblLizenzValue = New System.Windows.Forms.Label()
        Me.lblRechte = New System.Windows.Forms.Label()
        Me.lblRechteValue = New System.Windows.Forms.Label()
        Me.lblBeschreibung = New System.Windows.Forms.Label()
        Me.lblBeschreibungValue = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitle.Font = New System.Drawing.Font("Segoe UI", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.MaximumSize = New System.Drawing.Size(260, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Padding = New System.Windows.Forms.Padding(0, 0, 0, 8)
        Me.lblTitle.TabIndex = 0
        '
        'lblProduktnummer
        '
        Me.lblProduktnummer.AutoSize = True
        Me.lblProduktnummer.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblProduktnummer.ForeColor = System.Drawing.Color.DimGray
        Me.lblProduktnummer.Name = "lblProduktnummer"
        Me.lblProduktnummer.TabIndex = 1
        Me.lblProduktnummer.Text = "Produktnummer:"
        '
        'lblProduktnummerValue
        '
        Me.lblProduktnummerValue.AutoSize = True
        Me.lblProduktnummerValue.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblProduktnummerValue.MaximumSize = New System.Drawing.Size(260, 0)
        Me.lblProduktnummerValue.Name = "lblProduktnummerValue"
        Me.lblProduktnummerValue.Padding = New System.Windows.Forms.Padding(0, 0, 0, 6)
        Me.lblProduktnummerValue.TabIndex = 2
        '
        'lblJahr
        '
        Me.lblJahr.AutoSize = True
        Me.lblJahr.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblJahr.ForeColor = System.Drawing.Color.DimGray
        Me.lblJahr.Name = "lblJahr"
        Me.lblJahr.TabIndex = 3
        Me.lblJahr.Text = "Jahr:"
        '
        'lblJahrValue
        '
        Me.lblJahrValue.AutoSize = True
        Me.lblJahrValue.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblJahrValue.MaximumSize = New System.Drawing.Size(260, 0)
        Me.lblJahrValue.Name = "lblJahrValue"
        Me.lblJahrValue.Padding = New System.Windows.Forms.Padding(0, 0, 0, 6)
        Me.lblJahrValue.TabIndex = 4
        '
        'lblSprache
        '
        Me.lblSprache.AutoSize = True
        Me.lblSprache.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblSprache.ForeColor = System.Drawing.Color.DimGray
        Me.lblSprache.Name = "lblSprache"
        Me.lblSprache.TabIndex = 5
        Me.lblSprache.Text = "Sprache:"
        '
        'lblSpracheValue
        '
        Me.lblSpracheValue.AutoSize = True
        Me.lblSpracheValue.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblSpracheValue.MaximumSize = New System.Drawing.Size(260, 0)
        Me.lblSpracheValue.Name = "lblSpracheValue"
        Me.lblSpracheValue.Padding = New System.Windows.Forms.Padding(0, 0, 0, 6)
        Me.lblSpracheValue.TabIndex = 6
        '
        'lblRevision
        '
        Me.lblRevision.AutoSize = True
        Me.lblRevision.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblRevision.ForeColor = System.Drawing.Color.DimGray
        Me.lblRevision.Name = "lblRevision"
        Me.lblRevision.TabIndex = 7
        Me.lblRevision.Text = "Revision:"
        '
        'lblRevisionValue
        '
        Me.lblRevisionValue.AutoSize = True
        Me.lblRevisionValue.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblRevisionValue.MaximumSize = New System.Drawing.Size(260, 0)
        Me.lblRevisionValue.Name = "lblRevisionValue"
        Me.lblRevisionValue.Padding = New System.Windows.Forms.Padding(0, 0, 0, 6)
        Me.lblRevisionValue.TabIndex = 8
        '
        'lblLizenz
        '
        Me.lblLizenz.AutoSize = True
        Me.lblLizenz.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblLizenz.ForeColor = System.Drawing.Color.DimGray
        Me.lblLizenz.Name = "lblLizenz"
        Me.lblLizenz.TabIndex = 9
        Me.lblLizenz.Text = "Lizenziert:"
        '
        'lblLizenzValue
        '
        Me.lblLizenzValue.AutoSize = True
        Me.lblLizenzValue.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblLizenzValue.MaximumSize = New System.Drawing.Size(260, 0)
        Me.lblLizenzValue.Name = "lblLizenzValue"
        Me.lblLizenzValue.Padding = New System.Windows.Forms.Padding(0, 0, 0, 6)
        Me.lblLizenzValue.TabIndex = 10
        '
        'lblRechte
        '
        Me.lblRechte.AutoSize = True
        Me.lblRechte.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblRechte.ForeColor = System.Drawing.Color.DimGray
        Me.lblRechte.Name = "lblRechte"
        Me.lblRechte.TabIndex = 11
        Me.lblRechte.Text = "Rechte:"
        '
        'lblRechteValue
        '
        Me.lblRechteValue.AutoSize = True
        Me.lblRechteValue.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblRechteValue.MaximumSize = New System.Drawing.Size(260, 0)
        Me.lblRechteValue.Name = "lblRechteValue"
        Me.lblRechteValue.Padding = New System.Windows.Forms.Padding(0, 0, 0, 6)
        Me.lblRechteValue.TabIndex = 12
        '
        'lblBeschreibung
        '
        Me.lblBeschreibung.AutoSize = True
        Me.lblBeschreibung.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblBeschreibung.ForeColor = System.Drawing.Color.DimGray
        Me.lblBeschreibung.Name = "lblBeschreibung"
        Me.lblBeschreibung.TabIndex = 13
        Me.lblBeschreibung.Text = "Beschreibung:"
        '
        'lblBeschreibungValue
        '
        Me.lblBeschreibungValue.AutoSize = True
        Me.lblBeschreibungValue.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblBeschreibungValue.MaximumSize = New System.Drawing.Size(260, 0)
        Me.lblBeschreibungValue.Name = "lblBeschreibungValue"
        Me.lblBeschreibungValue.Padding = New System.Windows.Forms.Padding(0, 0, 0, 6)
        Me.lblBeschreibungValue.TabIndex = 14
        '
        'UcDocumentInformations
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.AutoScroll = True
        Me.Controls.Add(Me.lblBeschreibungValue)
        Me.Controls.Add(Me.lblBeschreibung)
        Me.Controls.Add(Me.lblRechteValue)
        Me.Controls.Add(Me.lblRechte)
        Me.Controls.Add(Me.lblLizenzValue)
        Me.Controls.Add(Me.lblLizenz)
        Me.Controls.Add(Me.lblRevisionValue)
        Me.Controls.Add(Me.lblRevision)
        Me.Controls.Add(Me.lblSpracheValue)
        Me.Controls.Add(Me.lblSprache)
        Me.Controls.Add(Me.lblJahrValue)
        Me.Controls.Add(Me.lblJahr)
        Me.Controls.Add(Me.lblProduktnummerValue)
        Me.Controls.Add(Me.lblProduktnummer)
        Me.Controls.Add(Me.lblTitle)
        Me.Name = "UcDocumentInformations"
        Me.Padding = New System.Windows.Forms.Padding(8)
        Me.Size = New System.Drawing.Size(280, 400)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblTitle As Label
    Friend WithEvents lblProduktnummer As Label
    Friend WithEvents lblProduktnummerValue As Label
    Friend WithEvents lblJahr As Label
    Friend WithEvents lblJahrValue As Label
    Friend WithEvents lblSprache As Label
    Friend WithEvents lblSpracheValue As Label
    Friend WithEvents lblRevision As Label
    Friend WithEvents lblRevisionValue As Label
    Friend WithEvents lblLizenz As Label
    Friend WithEvents lblLizenzValue As Label
    Friend WithEvents lblRechte As Label
    Friend WithEvents lblRechteValue As Label
    Friend WithEvents lblBeschreibung As Label
    Friend WithEvents lblBeschreibungValue As Label
End Class
