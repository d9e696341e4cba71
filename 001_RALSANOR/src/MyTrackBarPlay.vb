''' <summary>
''' Draws a horizontal track with a draggable thumb (Button1) and maps the thumb's position onto an
''' integer value from 0 to Maximum. There are three ways to move the thumb: dragging it, clicking
''' on the track, and using the arrow, Home and End keys. Each of these is ignored unless UnLocked
''' is True. Dragging and clicking go through MoveSlider(delta), which moves the thumb first and
''' then works out _value from where it ended up. The keys and the Value setter go the other way:
''' they change _value, and MoveSlider() then places the thumb from it. ValueChanged is raised only
''' while the thumb's own mouse button is held down, so clicks on the track and key presses report
''' through Down and Up instead.
''' </summary>
Public Class MyTrackBarPlay
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'The control's double buffer will be fixed at the default size AllPaintingInWmPaint
        'DoubleBuffer depends on AllPaintingInWmPaint
        'OptimizedDoubleBuffer helps with a smoothness (high CPU usege - higher resolution double buffer)
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)

        'If you overrode the CreateParams property and specify WS_EX_TRANSPARENT extended windows style, the control will be transparent, showing it's parent background(not recommended)
        UpdateStyles()

        'Add any initialization after the InitializeComponent() call.

    End Sub


    Private _maxValue As Integer = 100
    Private _value As Integer
    Private _smallChangePercent As Integer = 10   '% max

    ''' <summary>
    ''' Set by a mouse press on the thumb and cleared on release; while it is False, thumb MouseMove
    ''' events are ignored.
    ''' </summary>
    Private _dragModeEnabled As Boolean
    ''' <summary>
    ''' The point where the press happened, in the thumb's own coordinates. Because the thumb moves
    ''' with the mouse, e.X minus this X stays the offset still to be applied.
    ''' </summary>
    Private _startDragPoint As Point

    Private _UnLocked As Boolean
    ''' <summary>
    ''' Set only by a press on the thumb, and it gates ValueChanged in Button1_LocationChanged.
    ''' </summary>
    Private _ButtonDown As Boolean

    Private _ColorTrack1 As Color = Color.RoyalBlue
    Private _ColorTrack2 As Color = Color.SkyBlue

    Private Sub UserControl1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Button1.Left = 0
        ' Centres the thumb vertically. For example, Height 30 and thumb height 16 give 15 - 8 =
        ' 7, minus 1 = 6. Left is reset to 0 on every resize.
        Button1.Top = CInt((Me.Height / 2) - ((Button1.Height - (Button1.Height / 2)))) - 1
        Invalidate()
    End Sub

    Private Sub MyTrackBarPlay_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint

        'Draw Track
        Using pen1 As New Pen(_ColorTrack1)
            'Color Track 1
            e.Graphics.DrawLine(pen1, 1, CInt(Me.Height / 2) - 2, Button1.Left + CInt(Button1.Width / 2), CInt(Me.Height / 2) - 2)
            ' The filled part is drawn as three one-pixel lines at mid-2, mid-1 and mid, each
            ' running from x = 1 to the thumb's centre.
            pen1.Color = _ColorTrack2
            e.Graphics.DrawLine(pen1, 1, CInt(Me.Height / 2) - 1, Button1.Left + CInt(Button1.Width / 2), CInt(Me.Height / 2) - 1)

            'Shadow Track - Pen After Track - In Use Color Track 1
            pen1.Color = _ColorTrack1
            e.Graphics.DrawLine(pen1, 1, CInt(Me.Height / 2), Button1.Left + CInt(Button1.Width / 2), CInt(Me.Height / 2))

            ' The unfilled part runs from the thumb's centre to Width - 2. In light mode it is a
            ' dark top line plus a 2-pixel light line at mid; in dark mode it is a single line.
            If Main.IsDarkMode = False Then
                pen1.Color = SystemColors.ControlDark 'it is a little brighter than the core
                e.Graphics.DrawLine(pen1, Button1.Left + CInt(Button1.Width / 2), CInt(Me.Height / 2) - 2, Me.Width - 2, CInt(Me.Height / 2) - 2)
                pen1.Color = SystemColors.ControlLightLight
                pen1.Width = 2
                e.Graphics.DrawLine(pen1, Button1.Left + CInt(Button1.Width / 2), CInt(Me.Height / 2), Me.Width - 2, CInt(Me.Height / 2))
            Else
                pen1.Color = DMColors.Text
                e.Graphics.DrawLine(pen1, Button1.Left + CInt(Button1.Width / 2), CInt(Me.Height / 2) - 2, Me.Width - 2, CInt(Me.Height / 2) - 2)
            End If
        End Using
    End Sub

    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        'I really want to draw the background myself
        '-------------------------------------------
        'I'll draw my background
        If Main.IsDarkMode = False Then
            ' Paints the whole client area, and with AllPaintingInWmPaint set this happens inside
            ' the same paint pass as the track.
            Using brush1 As New SolidBrush(SystemColors.Control)
                e.Graphics.FillRectangle(brush1, Me.ClientRectangle)
            End Using
        Else
            Using brush1 As New SolidBrush(DMColors.Background)
                e.Graphics.FillRectangle(brush1, Me.ClientRectangle)
            End Using
        End If
    End Sub

    Private Sub MoveSlider(ByVal delta As Integer)
        ' Clamps the thumb between 0 and Width - Button1.Width, then turns its Left into a value.
        If UnLocked = False Then Exit Sub

        If delta < 0 Then
            If Button1.Left + delta <= 0 Then
                Button1.Left = 0
            Else
                Button1.Left += delta
            End If

        ElseIf delta > 0 Then
            If ((Button1.Left + Button1.Width + delta) >= Me.Width) Then
                Button1.Left = Me.Width - Button1.Width
            Else
                Button1.Left += delta
            End If
        End If

        ' For example, Width 200 and thumb width 20 give traversal 180. Left 90 gives ratio 0.5,
        ' and with Maximum 100 that makes realValue 50.
        Dim traversal As Integer = Me.Width - Button1.Width
        Dim ratio As Single = CType(Button1.Left, Single) / traversal
        Dim absoluteMax As Integer
        If _maxValue < 0 Then
            absoluteMax = _maxValue * -1
        Else
            absoluteMax = _maxValue
        End If

        Dim realValue As Integer = Convert.ToInt32(ratio * absoluteMax)
        ' When _maxValue >= 0 this works out to realValue. When it is negative it works out to
        ' -realValue, so Maximum -100 with ratio 0.5 gives -50.
        _value = _maxValue - CType(IIf(_maxValue >= 0, _maxValue - realValue, _maxValue + realValue), Integer)
        Me.Invalidate()
    End Sub

    Private Sub MoveSlider()
        'Sets the slider to a new Value.to absorb the ValueChanged event 
        If UnLocked = False Then Exit Sub

        Dim absoluteMax As Integer
        If _maxValue < 0 Then
            absoluteMax = _maxValue * -1
        Else
            absoluteMax = _maxValue
        End If
        ' The inverse of MoveSlider(delta): Left = (_value / |Maximum|) * traversal. With _value 0
        ' and Maximum 0 the ratio is NaN, and the thumb stays where it is.
        Dim ratio As Single = CType(_value, Single) / absoluteMax

        If (Single.IsNaN(ratio) = True) Then Exit Sub

        If (IsNumeric(ratio) = True) Then
            Button1.Left = Convert.ToInt32(ratio * (Me.Width - Button1.Width))
            Me.Invalidate()
        End If
    End Sub

    Private Sub Button1_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Button1.MouseDown
        If UnLocked = False Then Exit Sub

        _dragModeEnabled = True
        ' e is in the thumb's coordinates, so this records where on the thumb the user grabbed it.
        _startDragPoint = New Point(e.X, e.Y)
        _ButtonDown = True
        RaiseEvent Down(sender, e)
    End Sub

    Private Sub Button1_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Button1.MouseUp
        If UnLocked = False Then Exit Sub

        _dragModeEnabled = False    'Exit DragMode
        _ButtonDown = False
        RaiseEvent Up(sender, e)
    End Sub

    Private Sub Button1_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Button1.MouseMove
        If UnLocked = False Then Exit Sub

        'The Button is in DragMode e.i MouseDown has occurred 
        If _dragModeEnabled = False Then Exit Sub
        'make the delta Left.... 
        Dim delta As Integer = (e.X - _startDragPoint.X)
        If delta = 0 Then Exit Sub
        MoveSlider(delta)
    End Sub

    Private Sub Button1_LocationChanged(sender As Object, e As EventArgs) Handles Button1.LocationChanged
        'This is to check that Button1.Left has changed and prevent repeated calls to ValueChanged
        'otherwise it occurs on MouseDown/MouseUp anywhere along the track bar
        If _ButtonDown = True Then
            ' Fires for every change of location while the thumb is held, whether the movement
            ' came from dragging or from a clamp.
            RaiseEvent ValueChanged(sender, e)
        End If
    End Sub

    Private Sub MyTrackBar_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseDown
        If UnLocked = False Then Exit Sub
        ' Track coordinates: the thumb's left edge jumps to the clicked x, clamped. For example,
        ' Left 20 and a click at 50 give delta 30, so Left becomes 50. _ButtonDown is False here,
        ' so only Down is raised.
        Dim delta As Integer = (e.X - Button1.Left)
        If delta = 0 Then Exit Sub

        MoveSlider(delta)
        RaiseEvent Down(sender, e)
    End Sub

    Private Sub MyTrackBar_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseUp
        If UnLocked = False Then Exit Sub

        RaiseEvent Up(sender, e)
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        ' Returning False in every case lets the key go on through normal processing even after it
        ' has moved the thumb.
        If UnLocked = False Then Return False
        Select Case keyData
            'Left Arrow Key
            Case Keys.Left
                ' A plain arrow press moves by a fifth of the small change. With the defaults,
                ' 10/500 * 100 = 2, while Ctrl+arrow moves 10/100 * 100 = 10. The result is
                ' clamped to the range 0..Maximum.
                _value -= CType((_smallChangePercent / 500) * _maxValue, Integer)
                If _value < 0 Then _value = 0
                MoveSlider()
                ' Key moves report through Up rather than ValueChanged, because _ButtonDown is
                ' False.
                RaiseEvent Up(Me, New EventArgs())

            Case Keys.Control Or Keys.Left
                _value -= CType((_smallChangePercent / 100) * _maxValue, Integer)
                If _value < 0 Then _value = 0
                MoveSlider()
                RaiseEvent Up(Me, New EventArgs())

                'Right Arrow Key
            Case Keys.Right
                _value += CType((_smallChangePercent / 500) * _maxValue, Integer)
                If _value > _maxValue Then _value = _maxValue
                MoveSlider()
                RaiseEvent Up(Me, New EventArgs())

            Case Keys.Control Or Keys.Right
                _value += CType((_smallChangePercent / 100) * _maxValue, Integer)
                If _value > _maxValue Then _value = _maxValue
                MoveSlider()
                RaiseEvent Up(Me, New EventArgs())

            Case Keys.Home
                _value = 0
                MoveSlider()
                RaiseEvent Up(Me, New EventArgs())

            Case Keys.End
                _value = _maxValue
                MoveSlider()
                RaiseEvent Up(Me, New EventArgs())

            ' Up-arrow is matched and does nothing.
            Case Keys.Up
        End Select
        Return False
    End Function

    Public Event Down As EventHandler
    Public Event Up As EventHandler
    Public Event ValueChanged As EventHandler

    Public Property Value As Integer
        Get
            Return _value
        End Get
        Set(value As Integer)
            ' Values outside 0..Maximum and unchanged values are dropped without an error. A value
            ' that is accepted only moves the thumb when the control is UnLocked, because of the
            ' check in MoveSlider().
            If Not (value >= 0 AndAlso value <= _maxValue) Then Exit Property
            If value = _value Then Exit Property

            _value = value
            Call MoveSlider()
        End Set
    End Property

    Public Property Maximum As Integer
        Get
            Return _maxValue
        End Get
        Set(ByVal value As Integer)
            ' _value is not clamped to the new maximum. The thumb is repositioned only while
            ' _value is still within it.
            _maxValue = value
            If _value <= _maxValue Then Me.MoveSlider()
        End Set
    End Property

    Public Property SmallChangePercent As Integer
        Get
            Return _smallChangePercent
        End Get
        Set(ByVal value As Integer)
            ' Only 1..100 is accepted; anything else leaves the current percent unchanged.
            If value > 100 OrElse value < 1 Then Exit Property

            _smallChangePercent = value
        End Set
    End Property

    Public Property UnLocked As Boolean
        Get
            Return _UnLocked
        End Get
        Set(value As Boolean)
            ' No redraw or repositioning happens here, so a Value set while the control was locked
            ' stays off-screen until something else calls MoveSlider.
            _UnLocked = value
        End Set
    End Property


    ' Custom buttons
    Public Property ButtonBorderRadius As Integer
        Get
            ' The Button properties below pass straight through to the thumb control and then
            ' redraw this control.
            Return _Button1.BorderRadius
        End Get
        Set(value As Integer)
            Me._Button1.BorderRadius = value
            Invalidate()
        End Set
    End Property
    Public Property ButtonColor1 As Color
        Get
            Return _Button1.Color1
        End Get
        Set(value As Color)
            Me._Button1.Color1 = value
            Invalidate()
        End Set
    End Property
    Public Property ButtonColor2 As Color
        Get
            Return _Button1.Color2
        End Get
        Set(value As Color)
            Me._Button1.Color2 = value
            Invalidate()
        End Set
    End Property
    Public Property ButtonColorBorder As Color
        Get
            Return _Button1.ColorBorder
        End Get
        Set(value As Color)
            Me._Button1.ColorBorder = value
            Invalidate()
        End Set
    End Property
    Public Property ButtonColorIcon As Color
        Get
            Return _Button1.ColorIcon
        End Get
        Set(value As Color)
            Me._Button1.ColorIcon = value
            Invalidate()
        End Set
    End Property
    Public Property ButtonControlType As MyButtons.ControlType
        Get
            ' Reads and writes the thumb's _ControlType field directly rather than through a
            ' property; ButtonStyleType does the same with _StyleType.
            Return _Button1._ControlType
        End Get
        Set(value As MyButtons.ControlType)
            Me._Button1._ControlType = value
            Invalidate()
        End Set
    End Property
    Public Property ButtonStyleType As MyButtons.StyleType
        Get
            Return _Button1._StyleType
        End Get
        Set(value As MyButtons.StyleType)
            Me._Button1._StyleType = value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' ColorTrack1 colours the lines at mid-2 and mid, and ColorTrack2 the line at mid-1, of the
    ''' filled part of the track.
    ''' </summary>
    Public Property ColorTrack1 As Color
        Get
            Return _ColorTrack1
        End Get
        Set(value As Color)
            Me._ColorTrack1 = value
            Invalidate()
        End Set
    End Property
    Public Property ColorTrack2 As Color
        Get
            Return _ColorTrack2
        End Get
        Set(value As Color)
            Me._ColorTrack2 = value
            Invalidate()
        End Set
    End Property
End Class
