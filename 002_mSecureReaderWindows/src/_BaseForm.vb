Imports Telerik.WinControls.UI

Imports mSecureReaderDataAccess

''' <summary>
''' Base of the program's forms: like _BaseControl, it follows the app's font.
''' </summary>
Public Class _BaseForm
    Inherits Form

    Public Sub New()
        ' Set the form's font to match the app's font
        Me.Font = AppCore.Font

        ' Listen to font changes to change our font to match
        AddHandler AppCore.FontChanged, AddressOf AppCore_FontChanged
    End Sub
    Private Sub AppCore_FontChanged(ByVal font As Font)
        Me.Font = font
        UpdateFonts(Me)
    End Sub

    ''' <summary>
    ''' Walks the whole control tree recursively, and Nothing is ignored; each child keeps its own style.
    ''' </summary>
    Public Sub UpdateFonts(ctrl As Control)
        If IsNothing(ctrl) OrElse IsNothing(ctrl.Controls) Then Exit Sub
        For Each childCtrl As Control In ctrl.Controls
            Try
                childCtrl.Font = New Font(MyBase.Font, childCtrl.Font.Style)
            Catch ex As Exception
                Console.WriteLine(ex.Message)
            End Try
            UpdateFonts(childCtrl)
        Next
    End Sub

    Public Sub ShowForm()
        veldeDor.Library.mUITools.Windows.UIs.ControlDelegates.ShowForm(Me)
    End Sub

    Public Sub SetForm(Optional title As String = "", Optional icon As Icon = Nothing, Optional enabled As Boolean = True, Optional visible As Boolean = True, Optional width As Integer = -1, Optional height As Integer = -1, Optional bringToFront As Boolean = False)
        veldeDor.Library.mUITools.Windows.UIs.ControlDelegates.SetForm(Me, title, icon, enabled, visible, width, height, bringToFront)
    End Sub

    Public Sub SetForm(f As Form, Optional title As String = "", Optional icon As Icon = Nothing, Optional enabled As Boolean = True, Optional visible As Boolean = True, Optional width As Integer = -1, Optional height As Integer = -1, Optional bringToFront As Boolean = False)
        veldeDor.Library.mUITools.Windows.UIs.ControlDelegates.SetForm(f, title, icon, enabled, visible, width, height, bringToFront)
    End Sub

    Private Sub _BaseForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        UpdateFonts(Me)
    End Sub

    Private Sub _BaseForm_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        RemoveHandler AppCore.FontChanged, AddressOf AppCore_FontChanged
    End Sub

End Class
