<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UcOptionsConfig
    Inherits _BaseControl

    'UserControl1 überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Me.chkProtocolizeEvents = New System.Windows.Forms.CheckBox()
        Me.chkAutoUpdateSrds = New System.Windows.Forms.CheckBox()
        Me.chkAutoUpdateSrl = New System.Windows.Forms.CheckBox()
        Me.chkNotifyAppUpdates = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'chkProtocolizeEvents
        '
        Me.chkProtocolizeEvents.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkProtocolizeEvents.Location = New System.Drawing.Point(0, 54)
        Me.chkProtocolizeEvents.Name = "chkProtocolizeEvents"
        Me.chkProtocolizeEvents.Size = New System.Drawing.Size(317, 18)
        Me.chkProtocolizeEvents.TabIndex = 1
        Me.chkProtocolizeEvents.Text = "beim Programm zur Verbesserung der Software teilnehmen"
        '
        'chkAutoUpdateSrds
        '
        Me.chkAutoUpdateSrds.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkAutoUpdateSrds.Enabled = False
        Me.chkAutoUpdateSrds.Location = New System.Drawing.Point(0, 36)
        Me.chkAutoUpdateSrds.Name = "chkAutoUpdateSrds"
        Me.chkAutoUpdateSrds.Size = New System.Drawing.Size(209, 18)
        Me.chkAutoUpdateSrds.TabIndex = 3
        Me.chkAutoUpdateSrds.Text = "Dokumente automatisch aktualisieren"
        Me.chkAutoUpdateSrds.Visible = False
        '
        'chkAutoUpdateSrl
        '
        Me.chkAutoUpdateSrl.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkAutoUpdateSrl.Enabled = False
        Me.chkAutoUpdateSrl.Location = New System.Drawing.Point(0, 18)
        Me.chkAutoUpdateSrl.Name = "chkAutoUpdateSrl"
        Me.chkAutoUpdateSrl.Size = New System.Drawing.Size(210, 18)
        Me.chkAutoUpdateSrl.TabIndex = 2
        Me.chkAutoUpdateSrl.Text = "Lizenzdaten automatisch aktualisieren"
        Me.chkAutoUpdateSrl.Visible = False
        '
        'chkNotifyAppUpdates
        '
        Me.chkNotifyAppUpdates.Dock = System.Windows.Forms.DockStyle.Top
        Me.chkNotifyAppUpdates.Location = New System.Drawing.Point(0, 0)
        Me.chkNotifyAppUpdates.Name = "chkNotifyAppUpdates"
        Me.chkNotifyAppUpdates.Size = New System.Drawing.Size(242, 18)
        Me.chkNotifyAppUpdates.TabIndex = 3
        Me.chkNotifyAppUpdates.Text = "Über Anwendungs-Updates benachrichtigen"
        '
        'UcOptionsConfig
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.Controls.Add(Me.chkProtocolizeEvents)
        Me.Controls.Add(Me.chkAutoUpdateSrds)
        Me.Controls.Add(Me.chkAutoUpdateSrl)
        Me.Controls.Add(Me.chkNotifyAppUpdates)
        Me.Name = "UcOptionsConfig"
        Me.Size = New System.Drawing.Size(418, 83)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents chkProtocolizeEvents As CheckBox
    Friend WithEvents chkAutoUpdateSrds As CheckBox
    Friend WithEvents chkAutoUpdateSrl As CheckBox
    Friend WithEvents chkNotifyAppUpdates As CheckBox
End Class
