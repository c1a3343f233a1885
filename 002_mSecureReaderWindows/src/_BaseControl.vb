Imports Telerik.WinControls.UI

Imports mSecureReaderDataAccess

Public Class _BaseControl


    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        ' Set the form's font to match the app's font
        Me.Font = AppCore.Font

        ' Listen to font changes to change our font to match
        AddHandler AppCore.FontChanged, AddressOf AppCore_FontChanged
        AddHandler App.ScaleFactorChanged, Sub(factor As Double) RaiseEvent DpiChangedAfterParent(Me, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Mono's WinForms has no DpiChangedAfterParent: the program's own DPI change (App.ScaleFactorChanged) raises it.
    ''' </summary>
    Public Shadows Event DpiChangedAfterParent As EventHandler
    Private Sub AppCore_FontChanged(ByVal font As Font)
        ' Update font to match the font change
        Me.Font = font
        UpdateFonts(Me)
    End Sub

    Private Sub _BaseControl_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        RemoveHandler AppCore.FontChanged, AddressOf AppCore_FontChanged
    End Sub

    ''' <summary>
    ''' Walks the whole control tree recursively, and Nothing is ignored.
    ''' </summary>
    Public Sub UpdateFonts(ctrl As Control)
        ' Update font on form and all children
        If Not (IsNothing(ctrl)) Then
            If Not (IsNothing(ctrl.Controls)) Then
                For Each childCtrl As Control In ctrl.Controls
                    ' Make font change where possible
                    Try
                        Dim objFontStyle As FontStyle = childCtrl.Font.Style
                        ' Keeps each child's own style, such as bold, and takes only family and
                        ' size from this control's font, so a bold label stays bold.
                        childCtrl.Font = New Font(MyBase.Font, objFontStyle)
                    Catch ex As Exception
                        ' A failure on one child is only logged, and its children are still
                        ' updated.
                        Console.WriteLine(ex.Message)
                    End Try

                    ' Also update children on children
                    UpdateFonts(childCtrl)
                Next

                ' Apply font change to selected grids
                If (ctrl.GetType Is GetType(RadGridView)) Then
                    Dim grid As RadGridView = ctrl

                    Dim objFontStyle As FontStyle = grid.Font.Style
                    grid.Font = New Font(MyBase.Font, objFontStyle)
                End If
            End If
        End If
    End Sub

    Private Sub _BaseControl_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Update fonts
        UpdateFonts(Me)
        CreateHandles(Me)
    End Sub

    ''' <summary>
    ''' Mono's InvokeRequired is False while a control has no handle, so a control first shown from a worker thread
    ''' got its window on that thread and later Invokes on it waited forever: the handles are made here, on the UI thread.
    ''' </summary>
    Private Sub CreateHandles(ctrl As Control)
        For Each c As Control In ctrl.Controls
            If Not c.IsHandleCreated Then c.Handle.ToInt64()
            CreateHandles(c)
        Next
    End Sub

End Class
