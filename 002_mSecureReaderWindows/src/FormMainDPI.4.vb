' Runs FillMenues on its own thread, so the caller returns without waiting for it to finish.
Imports System.Threading
Imports mSecureReaderDataAccess
Imports mExtenders
Imports mAppSettings
Imports mWmi
Imports Telerik.WinControls.Themes
Imports Telerik.WinControls.UI

Partial Public Class FormMainDPI
    Inherits _BaseForm


#Region "Properties"

    'Form designer vars.

#End Region


#Region "Thread methods"

    Private Sub FillMenuesAsync()
        ' No reference to the thread is kept after this method, so nothing can join or check it
        ' later.
        Dim thFillMenues As New Thread(AddressOf FillMenues) With {.Name = "FillMenues()"}
        thFillMenues.Start()
    End Sub

#End Region

End Class
