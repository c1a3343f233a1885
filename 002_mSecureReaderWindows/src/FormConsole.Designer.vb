<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FormConsole
	Inherits _BaseForm

	'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
	<System.Diagnostics.DebuggerNonUserCode()>
	Protected Overrides Sub Dispose(disposing As Boolean)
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
	<System.Diagnostics.DebuggerStepThrough()>
	Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormConsole))
        Me.pageviewInstances = New Telerik.WinControls.UI.RadPageView()
        CType(Me.pageviewInstances, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pageviewInstances
        '
        Me.pageviewInstances.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pageviewInstances.Location = New System.Drawing.Point(0, 0)
        Me.pageviewInstances.Name = "pageviewInstances"
        Me.pageviewInstances.Size = New System.Drawing.Size(1056, 501)
        Me.pageviewInstances.TabIndex = 4
        CType(Me.pageviewInstances.GetChildAt(0), Telerik.WinControls.UI.RadPageViewStripElement).StripButtons = Telerik.WinControls.UI.StripViewButtons.Scroll
        CType(Me.pageviewInstances.GetChildAt(0), Telerik.WinControls.UI.RadPageViewStripElement).StripAlignment = CType(2, Telerik.WinControls.UI.StripViewAlignment)
        '
        'FormConsole
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(1056, 501)
        Me.Controls.Add(Me.pageviewInstances)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "FormConsole"
        Me.Text = "Secure Reader Console"
        CType(Me.pageviewInstances, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
	Friend WithEvents pageviewInstances As Telerik.WinControls.UI.RadPageView
End Class
