''' <summary>
''' Implements a vertical slider with Button1 as its thumb, on an inverted scale: for a non-negative
''' Maximum, the top position is Maximum and the bottom is 0. Thumb drags, track clicks and the
''' arrow, Home and End keys all go through two MoveSlider overloads. MoveSlider(delta) moves the
''' thumb by pixels and derives Value from where it ends up, while MoveSlider() positions the thumb
''' from the stored Value. _UnLocked gates every input handler and both overloads, painting follows
''' Main.IsDarkMode, and the Button* properties forward styling to the thumb.
''' </summary>
Public Class MyTrackBarAudioVertical : Inherits UserControl

    ''' <summary>
    ''' With this default, Value runs from 0 to 80.
    ''' </summary>
    Dim _maxValue As Integer = 80
    Dim _value As Integer
    Dim _smallChangePercent As Integer = 5
    ''' <summary>
    ''' Set between a mouse-down and a mouse-up on the thumb; _startDragPoint holds the grab point
    ''' in Button1's client coordinates.
    ''' </summary>
    Dim _dragModeEnabled As Boolean
    Dim _startDragPoint As Point

    ''' <summary>
    ''' When False, input and both MoveSlider overloads are ignored, so a Value set while locked
    ''' changes the number but not the thumb.
    ''' </summary>
    Dim _UnLocked As Boolean = True

    Public Sub New()
        InitializeComponent()
        SetStyle(ControlStyles.UserPaint Or ControlStyles.ResizeRedraw Or _
        ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer, True)
        Me.UpdateStyles()
    End Sub

    Private Sub UserControl1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Centers the thumb horizontally; the Double result converts implicitly to Integer, so
        ' Width 30 and a thumb 20 wide give Left 15 - 10 = 5.
        Button1.Left = ((Me.Width / 2) - (Button1.Width - (Button1.Width / 2)))
        Invalidate()
    End Sub

    Private Sub MyTrackBarAudio_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Using myPen As New Pen(Color.Black)

            ' Light mode draws a 1-pixel ControlDark line with a 2-pixel ControlLightLight line
            ' beside it, from y 1 to Height - 2; dark mode draws only the single line in
            ' DMColors.Text.
            If Main.IsDarkMode = False Then
                ' *** LIGHT MODE ***
                myPen.Color = SystemColors.ControlDark
                e.Graphics.DrawLine(myPen, CInt(Me.Width / 2) - 2, 1, CInt(Me.Width / 2) - 2, Me.Height - 2)
                myPen.Color = SystemColors.ControlLightLight
                myPen.Width = 2
                e.Graphics.DrawLine(myPen, CInt(Me.Width / 2), 1, CInt(Me.Width / 2), Me.Height - 2)

            Else
                ' *** DARK MODE ***
                myPen.Color = DMColors.Text
                e.Graphics.DrawLine(myPen, CInt(Me.Width / 2) - 2, 1, CInt(Me.Width / 2) - 2, Me.Height - 2)

            End If

        End Using
    End Sub

    Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
        ' Replaces the background fill with SystemColors.Control in light mode or
        ' DMColors.Background in dark mode.
        Using backBrush As New SolidBrush(If(Main.IsDarkMode = False, SystemColors.Control, DMColors.Background))
            e.Graphics.FillRectangle(backBrush, Me.ClientRectangle)
        End Using

    End Sub

    ''' <summary>
    ''' Moves the thumb by delta pixels, clamped inside the control, then derives _value on a
    ''' flipped scale and raises ValueChanged. Example: Height 200 and a thumb 20 high leave 180
    ''' pixels of travel; Top 45 gives ratio 0.25, buttonValue 20 with Maximum 80, and _value 80 -
    ''' 20 = 60.
    ''' </summary>
    Private Sub MoveSlider(ByVal delta As Integer)
        If _UnLocked = False Then Exit Sub

        Dim maxButtonValue As Integer
        Dim ratio As Single
        Dim maximum As Integer
        Dim buttonValue As Integer

        If delta < 0 AndAlso (Button1.Top + delta <= 0) Then
            Button1.Top = 0
        ElseIf delta > 0 AndAlso Button1.Top + Button1.Height + delta >= Me.Height Then
            Button1.Top = Me.Height - Button1.Height
        Else
            Button1.Top += delta
        End If

        maxButtonValue = Me.Height - Button1.Height
        ratio = Button1.Top / maxButtonValue

        If _maxValue < 0 Then
            maximum = _maxValue * -1
        Else
            maximum = _maxValue
        End If

        buttonValue = Convert.ToInt32(ratio * maximum)

        ' For a negative Maximum the flip uses _maxValue + buttonValue, so the top still maps to
        ' _maxValue and the bottom to 0; with Maximum -80, the bottom gives -80 + 80 = 0.
        _value = IIf(_maxValue >= 0, _maxValue - buttonValue, _maxValue + buttonValue)
        RaiseEvent ValueChanged(Me, New EventArgs)
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Inverse of MoveSlider(delta), measured up from the bottom: _value 60 with Maximum 80 gives
    ''' ratio 0.75, 135 pixels up, so Top = 180 - 135 = 45. It raises no ValueChanged.
    ''' </summary>
    Private Sub MoveSlider()
        If _UnLocked = False Then Exit Sub

        Dim maximum As Integer
        If _maxValue < 0 Then
            maximum = _maxValue * -1
        Else
            maximum = _maxValue
        End If

        Dim ratio As Single = _value / maximum

        ' Maximum 0 with _value 0 yields NaN, and the thumb stays where it is.
        If Single.IsNaN(ratio) Then Exit Sub

        Button1.Top = Me.Height - Button1.Height - Convert.ToInt32(ratio * (Me.Height - Button1.Height))
        Me.Invalidate()
    End Sub

    Private Sub Button1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button1.MouseDown
        If _UnLocked = False Then Exit Sub
        _dragModeEnabled = True
        _startDragPoint = New Point(e.X, e.Y)
    End Sub

    Private Sub Button1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button1.MouseUp
        If _UnLocked = False Then Exit Sub
        _dragModeEnabled = False
    End Sub

    Private Sub Button1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Button1.MouseMove
        If _UnLocked = False Then Exit Sub
        If _dragModeEnabled = False Then Exit Sub

        ' e.Y is measured inside the moving thumb, so this is the offset still needed to keep the
        ' grab point under the cursor.
        Dim delta As Integer = e.Y - _startDragPoint.Y

        If delta = 0 Then Exit Sub
        MoveSlider(delta)
    End Sub

    Private Sub MyTrackBar_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        If _UnLocked = False Then Exit Sub

        ' A track click moves the thumb so its bottom edge lands on the click: with Top 45, a
        ' height of 20 and a click at y 150, delta is 85 and Top becomes 130.
        Dim delta As Integer = e.Y - Button1.Top - Button1.Height

        If delta = 0 Then Exit Sub
        MoveSlider(delta)
    End Sub

    Private Sub MyTrackBar_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        If _UnLocked = False Then
            Exit Sub
        Else
        End If
    End Sub

    ''' <summary>
    ''' Up/Right (38, 39) raise the value, which moves the thumb upward here; Left/Down (37, 40)
    ''' lower it. Home (36) sets 0 at the bottom and End (35) sets Maximum at the top. Keys with
    ''' modifiers match no case, and False is returned in every case.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        If _UnLocked = False Then Return Nothing

        Select Case keyData
            Case 37, 40 'left, down
                ' A 1 percent setting steps by exactly one unit; computing it with the default
                ' Maximum 80 would also give CInt(0.8) = 1, but with Maximum 40 it would give 0.
                If _smallChangePercent = 1 Then
                    _value -= 1
                Else
                    ' The default 5 percent of 80 steps by 4.
                    _value -= CInt(_smallChangePercent / 100 * _maxValue)
                End If
                ' The event is raised here because MoveSlider() only repositions the thumb; it
                ' fires even when clamping left the value unchanged.
                If _value < 0 Then _value = 0
                MoveSlider()

                RaiseEvent ValueChanged(Me, New EventArgs)

            Case 38, 39 'up, right
                If _smallChangePercent = 1 Then
                    _value += 1
                Else
                    _value += CInt(_smallChangePercent / 100 * _maxValue)
                End If
                If _value > _maxValue Then _value = _maxValue
                MoveSlider()

                RaiseEvent ValueChanged(Me, New EventArgs)

            Case 36 'home
                _value = 0
                MoveSlider()

                RaiseEvent ValueChanged(Me, New EventArgs)

            Case 35 'end
                _value = _maxValue
                MoveSlider()

                RaiseEvent ValueChanged(Me, New EventArgs)

        End Select

        Return False
    End Function

    Public Property Value() As Integer
        Get
            Value = _value
        End Get
        Set(ByVal value As Integer)
            ' Out-of-range and unchanged values are ignored; a successful set moves the thumb but
            ' raises no ValueChanged.
            If value < 0 OrElse value > _maxValue Then Exit Property
            If value = _value Then Exit Property
            _value = value
            MoveSlider()
        End Set
    End Property

    Public Property Maximum() As Integer
        Get
            Maximum = _maxValue
        End Get
        Set(ByVal value As Integer)
            ' If the current value exceeds the new maximum, it is kept as is and the thumb is not
            ' moved.
            _maxValue = value
            If _value > _maxValue Then Exit Property

            MoveSlider()
        End Set
    End Property

    Public Property SmallChangePercent() As Integer
        Get
            SmallChangePercent = _smallChangePercent
        End Get
        Set(ByVal value As Integer)
            ' Values outside 1 to 100 are ignored.
            If value > 100 OrElse value < 1 Then Exit Property
            _smallChangePercent = value
        End Set
    End Property

    Property UnLocked As Boolean
        Get
            Return _UnLocked
        End Get
        Set(ByVal Value As Boolean)
            _UnLocked = Value
        End Set
    End Property

    ''' <summary>
    ''' These pass-throughs read and write the thumb's own styling members and then repaint this
    ''' control.
    ''' </summary>
    Property ButtonBorderRadius() As Integer
        Get
            Return _Button1.BorderRadius
        End Get
        Set(ByVal value As Integer)
            _Button1.BorderRadius = value
            Invalidate()
        End Set
    End Property

    Property ButtonColor1() As Color
        Get
            Return _Button1.Color1
        End Get
        Set(ByVal value As Color)
            _Button1.Color1 = value
            Invalidate()
        End Set
    End Property

    Property ButtonColor2() As Color
        Get
            Return _Button1.Color2
        End Get
        Set(ByVal value As Color)
            _Button1.Color2 = value
            Invalidate()
        End Set
    End Property

    Property ButtonColorBorder() As Color
        Get
            Return _Button1.ColorBorder
        End Get
        Set(ByVal value As Color)
            _Button1.ColorBorder = value
            Invalidate()
        End Set
    End Property

    Property ButtonColorIcon() As Color
        Get
            Return _Button1.ColorIcon
        End Get
        Set(ByVal value As Color)
            _Button1.ColorIcon = value
            Invalidate()
        End Set
    End Property

    Property ButtonControlType() As MyButtons.ControlType
        Get
            Return _Button1._ControlType
        End Get
        Set(ByVal value As MyButtons.ControlType)
            _Button1._ControlType = value
            Invalidate()
        End Set
    End Property

    Property ButtonStyleType() As MyButtons.StyleType
        Get
            Return _Button1._StyleType
        End Get
        Set(ByVal value As MyButtons.StyleType)
            _Button1._StyleType = value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Raised by drags, track clicks and key presses, not by the Value or Maximum setters.
    ''' </summary>
    Public Shadows Event ValueChanged As EventHandler

End Class
