' Keeps per-monitor window settings and turns them into a form's size, position and state.
' WindowConfig holds one ScreenItem per monitor, keyed by device name. Each item pairs stored
' ConfigItem values with a lazily built CalculatedDimensionsAndPositions, which clamps those
' values to the monitor's working area and to the scale factor in App.ScaleFactor. Callers pick an
' item with GetScreenCfg, GetScreenCfgByKey or GetScreenCfgLastUsed, mark it with
' SetCurrentScreen, and call Current.Apply on a form. The scale factor is shared state: changing
' it writes App.ScaleFactor and rebuilds the default and minimum sizes.
Imports System.Runtime.CompilerServices

Public Class WindowConfig

    ''' <summary>
    ''' The constructor fills this with one item per monitor present at that time; AddScreen
    ''' recreates the list if it is Nothing.
    ''' </summary>
    Public Property Screens As List(Of ScreenItem) = Nothing

    Public Function GetScreenCfg(form As Form) As ScreenItem
        Dim AreaRect As New Rectangle
        Dim foundScreen As Screen = Nothing


        ' With a form, GetWorkingArea gives the working area of the monitor holding the form, and
        ' that area is matched back to a Screen; without a form, the primary screen is used. The
        ' result is Nothing if that monitor's key has no entry in Screens.
        If Not IsNothing(form) Then
            AreaRect = Screen.GetWorkingArea(form)
            foundScreen = GetScreenByAera(AreaRect, True)
        Else
            foundScreen = Screen.PrimaryScreen
        End If

        Return GetScreenCfgByKey(foundScreen.GetScreenKey())
    End Function

    Public Function GetScreenCfgLastUsed() As ScreenItem
        ' Returns Nothing when no item is marked.
        Return Screens.FirstOrDefault(Function(m) m.IsCurrent)
    End Function

    Public Function GetScreenCfgByKey(key As String) As ScreenItem
        Return Screens.FirstOrDefault(Function(m) m.Key = key)
    End Function

    Private Function GetScreenByAera(aera As Rectangle, orDefault As Boolean) As Screen
        ' All four edges must equal a monitor's working area. If none matches and orDefault is
        ' True, the primary screen is returned; otherwise the result is Nothing.
        Dim foundScreen As Screen = (From m As Screen In Screen.AllScreens Where aera.Top = m.WorkingArea.Top AndAlso aera.Left = m.WorkingArea.Left AndAlso aera.Width = m.WorkingArea.Width AndAlso aera.Height = m.WorkingArea.Height).FirstOrDefault

        If IsNothing(foundScreen) Then
            If orDefault Then foundScreen = Screen.AllScreens.Where(Function(m) m.Primary).FirstOrDefault
        End If

        Return foundScreen
    End Function

    Public Sub New()
        Me.Screens = (From screen As Screen In Screen.AllScreens Select New ScreenItem(screen)).ToList
    End Sub


    Public Sub SetCurrentScreen(screen As Screen)
        Dim key As String = screen.GetScreenKey
        SetCurrentScreen(key)
    End Sub

    Public Sub SetCurrentScreen(key As String)
        ' The flag is cleared on every non-matching item, so an unknown key leaves no item
        ' current.
        For Each item In Screens
            If item.Key = key Then
                item.IsCurrent = True
            Else
                item.IsCurrent = False
            End If
        Next
    End Sub

    Public Sub AddScreen(screen As Screen)
        If IsNothing(Screens) Then Screens = New List(Of ScreenItem)
        ' An existing entry with the same device name is replaced by a fresh item, so its stored
        ' ConfigItem values and IsCurrent flag are lost.
        Dim screenItem As ScreenItem = GetScreenCfgByKey(screen.GetScreenKey)
        If Not IsNothing(screenItem) Then
            Screens.Remove(screenItem)
        End If

        Screens.Add(New ScreenItem(screen))
    End Sub

    Public Class ScreenItem
        ''' <summary>
        ''' Unlike the screen constructor, this leaves Key empty and ConfigItem Nothing.
        ''' </summary>
        Public Sub New()
        End Sub

        Public Sub New(screen As Screen)
            ' Key must be assigned before _Screen, because the Key setter clears _Screen.
            Me.Key = screen.GetScreenKey
            Me._Screen = screen

            Me.ConfigItem = New WindowConfig.ConfigItem
        End Sub

        Private Property _Key As String = ""
        Public Property Key() As String
            Get
                ' While a screen is attached and the key is non-empty, the key is refreshed from
                ' that screen's device name.
                If (Not String.IsNullOrEmpty(_Key) AndAlso Not IsNothing(_Screen)) Then
                    _Key = _Screen.GetScreenKey
                End If
                Return _Key
            End Get
            Set(value As String)
                Me._Key = value
                ' Dropping the cached screen makes the Screen property look it up again by the new
                ' key.
                Me._Screen = Nothing
            End Set
        End Property

        Public Property IsCurrent As Boolean = False

        Private Property _Screen As Screen = Nothing
        Public ReadOnly Property Screen As Screen
            Get
                ' Stays Nothing when no connected monitor has this device name, and in that case
                ' Calculate skips clamping.
                If IsNothing(_Screen) Then _Screen = System.Windows.Forms.Screen.AllScreens.FirstOrDefault(Function(m) m.DeviceName = Me.Key)
                Return _Screen
            End Get
        End Property

        Public Property ConfigItem As ConfigItem = Nothing

        Private Property _Current As CalculatedDimensionsAndPositions = Nothing
        Public ReadOnly Property Current As CalculatedDimensionsAndPositions
            Get
                If IsNothing(_Current) Then
                    ' Built once per item; its constructor runs Calculate against this item's
                    ' ConfigItem.
                    _Current = New CalculatedDimensionsAndPositions(Me)
                End If

                Return _Current
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return Me.Key
        End Function
    End Class
    Public Class ConfigItem

        Public Sub New()

        End Sub

        Public Property ScreenScaleFactor As Double = 0

        ''' <summary>
        ''' -1 marks an unset size, because Calculate copies width and height only when they are
        ''' positive.
        ''' </summary>
        Public Property width As Integer = -1
        Public Property height As Integer = -1
        Public Property top As Integer = -1
        Public Property left As Integer = -1
        Public Property windowstate As FormWindowState = FormWindowState.Normal


    End Class
    Public Class CalculatedDimensionsAndPositions
        Public Sub New()
            ScreenScaleFactor = App.ScaleFactor
        End Sub

        Public Sub New(screen As ScreenItem)
            ' App.ScaleFactor differs from the initial 0 unless that factor is 0, so the defaults
            ' are recomputed before SetScreen calculates.
            ScreenScaleFactor = App.ScaleFactor
            SetScreen(screen)
        End Sub


        Private Property Screen As ScreenItem = Nothing
        Private Property _ScreenScaleFactor As Double = 0
        Public Property ScreenScaleFactor As Double
            Get
                Return _ScreenScaleFactor
            End Get
            Set(value As Double)
                ' A real change also writes App.ScaleFactor, which ResetDefaultValues reads, so
                ' the field must be set before the reset.
                If _ScreenScaleFactor <> value Then
                    _ScreenScaleFactor = value
                    App.ScaleFactor = value
                    ResetDefaultValues()
                End If
            End Set
        End Property


        Public Property defaultWidth As Integer = 800
        Public Property defaultHeight As Integer = 600
        Public Property defaultTop As Integer = 50
        Public Property defaultLeft As Integer = 50
        Public Property minimumWidth As Integer = 500
        Public Property minimumHeight As Integer = 300

        ''' <summary>
        ''' A factor of 1 restores the base constants. Any other factor scales the base constants,
        ''' so each successive change starts from the same base values.
        ''' </summary>
        Public Sub ResetDefaultValues()
            ' With factor 1.25, 800 becomes 640, 600 becomes 480, 50 becomes 40 and 500 becomes
            ' 400; with 0.8, 800 also becomes 640. These values overwrite anything set through
            ' SetDefaults.
            defaultWidth = IIf(App.ScaleFactor <> 1, ScaleValueForCurrentDPI(800), 800)
            defaultHeight = IIf(App.ScaleFactor <> 1, ScaleValueForCurrentDPI(600), 600)
            defaultTop = IIf(App.ScaleFactor <> 1, ScaleValueForCurrentDPI(50), 50)
            defaultLeft = IIf(App.ScaleFactor <> 1, ScaleValueForCurrentDPI(50), 50)
            minimumWidth = IIf(App.ScaleFactor <> 1, ScaleValueForCurrentDPI(500), 500)
            minimumHeight = IIf(App.ScaleFactor <> 1, ScaleValueForCurrentDPI(300), 300)
        End Sub

        Public Sub SetScreen(screen As ScreenItem)
            Me.Screen = screen
            Calculate()
        End Sub

        ''' <summary>
        ''' Values set here last only until the scale factor next changes, because that change calls
        ''' ResetDefaultValues.
        ''' </summary>
        Public Sub SetDefaults(width As Integer, height As Integer, top As Integer, left As Integer, minWidth As Integer, minHeight As Integer)
            defaultWidth = width
            defaultHeight = height
            defaultTop = top
            defaultLeft = left
            minimumWidth = minWidth
            minimumHeight = minHeight
        End Sub

        Public Property Width As Integer = 800
        Public Property Height As Integer = 600
        Public Property Top As Integer = 50
        Public Property Left As Integer = 50

        Public Sub Calculate()
            If Not IsNothing(Screen) Then
                ' Syncing first lets a factor changed elsewhere rescale the defaults and minimums
                ' before the checks below use them.
                If ScreenScaleFactor <> App.ScaleFactor Then ScreenScaleFactor = App.ScaleFactor

                ' A non-positive stored size keeps the previous Width or Height, which start at
                ' 800 by 600; top and left are copied as stored.
                If Screen.ConfigItem.width > 0 Then Width = Screen.ConfigItem.width
                If Screen.ConfigItem.height > 0 Then Height = Screen.ConfigItem.height
                Top = Screen.ConfigItem.top
                Left = Screen.ConfigItem.left

                If Not IsNothing(Screen.Screen) Then
                    ' An out-of-range size falls back to the minimum, not to the working-area
                    ' size. For example, with a working area 1920 wide and factor 1, a stored
                    ' width of 2500 becomes 500.
                    If Width < minimumWidth OrElse Width > Screen.Screen.WorkingArea.Width Then Width = minimumWidth
                    If Height < minimumHeight OrElse Height > Screen.Screen.WorkingArea.Height Then Height = minimumHeight

                    ' Positions above or to the left of the working area are moved inside it by
                    ' the default offset. For example, the unset value -1 on a monitor whose area
                    ' starts at 0 gives 0 + 50 = 50.
                    If Top < Screen.Screen.WorkingArea.Top Then Top = Screen.Screen.WorkingArea.Top + defaultTop
                    If Left < Screen.Screen.WorkingArea.Left Then Left = Screen.Screen.WorkingArea.Left + defaultLeft
                Else
                    Console.WriteLine("")
                End If
            End If
        End Sub

        Private Function ScaleValueForCurrentDPI(value As Integer, Optional factor As Double = 0) As Integer
            ' A factor of 0 means this object's ScreenScaleFactor is used.
            If factor = 0 Then factor = ScreenScaleFactor
            ' Both branches shrink the value, and fractions are truncated: 100 becomes 80 for
            ' factor 1.25 (100 / 1.25) and also for 0.8 (100 * 0.8).
            If factor > 1 Then
                Return CInt(Math.Truncate(value / factor))
            ElseIf factor < 1 Then
                Return CInt(Math.Truncate(value * factor))
            Else
                Return value
            End If
        End Function
        Public Sub Apply(form As Form, Optional noFullScreen As Boolean = False)
            If Not IsNothing(Screen) Then
                ' Recalculating first picks up any ConfigItem or scale change made since this
                ' object was built.
                Calculate()

                form.SuspendLayout()
                ' The position is set before maximizing, so the form sits on that monitor when it
                ' maximizes; noFullScreen forces the restored path.
                If Screen.ConfigItem.windowstate = FormWindowState.Maximized AndAlso Not noFullScreen Then
                    form.Top = Top
                    form.Left = Left
                    form.WindowState = FormWindowState.Maximized
                Else
                    ' The state is made Normal before the bounds are set, so they apply to a
                    ' restored window.
                    form.WindowState = FormWindowState.Normal
                    form.Top = Top
                    form.Left = Left
                    form.Size = New Size(Width, Height)
                End If

                form.ResumeLayout()
                form.PerformLayout()
            End If

        End Sub
    End Class
End Class


Public Module ScreenExtenders
    ''' <summary>
    ''' With no As clause, the device name is returned as Object. A Nothing screen yields the
    ''' primary screen's name.
    ''' </summary>
    <Extension>
    Public Function GetScreenKey(sender As Screen)
        If IsNothing(sender) Then
            sender = Screen.PrimaryScreen
        End If

        Return sender.DeviceName
    End Function

End Module
