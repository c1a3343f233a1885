<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class UcImportDocuments
	Inherits _BaseControl

	'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

	'Wird vom Windows Form-Designer benötigt.
	Private components As System.ComponentModel.IContainer

  Friend WithEvents lblInfo As Telerik.WinControls.UI.RadLabel
  Friend WithEvents panelForms As Telerik.WinControls.UI.RadPanel
  Friend WithEvents panelLabels As Telerik.WinControls.UI.RadPanel
  Friend WithEvents panelOfflineSrd As Telerik.WinControls.UI.RadPanel
  Friend WithEvents tOfflineSrd As Telerik.WinControls.UI.RadTextBox
  Friend WithEvents bBrowseSrd As Telerik.WinControls.UI.RadButton
  Friend WithEvents lblOfflineSrd As Telerik.WinControls.UI.RadLabel
  Friend WithEvents lblTitle As Telerik.WinControls.UI.RadLabel
  Friend WithEvents panelInfo As Telerik.WinControls.UI.RadPanel
  Friend WithEvents lblHelpUrl As Telerik.WinControls.UI.RadLabel
  Friend WithEvents lblHelp As Telerik.WinControls.UI.RadLabel
End Class
