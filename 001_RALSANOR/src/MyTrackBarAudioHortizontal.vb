''' <summary>
''' Implements a horizontal slider that uses Button1 as its thumb: Value runs from 0 with the thumb
''' at the left edge to Maximum with it at the right. Dragging the thumb, clicking the track and the
''' arrow, Home and End keys all go through two MoveSlider overloads. MoveSlider(delta) moves the
''' thumb by pixels and derives Value from where it ends up, while MoveSlider() places the thumb
''' from the stored Value. The _UnLocked flag gates every input handler and both overloads. Painting
''' follows Main.IsDarkMode, and the Button* properties pass styling straight through to the thumb.
''' </summary>
Public Class MyTrackBarAudioHortizontal : Inherits UserControl

    Dim _maxValue As Integer = 100
    Dim _value As Integer
    ''' <summary>
    ''' Key step as a percentage of _maxValue; the SmallChangePercent setter keeps it within 1 to
    ''' 100 and ignores anything else.
    ''' </summary>
    Dim _smallChangePercent As Integer = 5
    ''' <summary>
    ''' True only between a mouse-down and a mouse-up on the thumb; Button1_MouseMove does nothing
    ''' otherwise.
    ''' </summary>
    Dim _dragModeEnabled As Boolean
    ''' <summary>
    ''' Grab point inside the thumb, in Button1's own client coordinates.
    ''' </summary>
    Dim _startDragPoint As Point
    ''' <summary>
    ''' When False, all mouse and key input and both MoveSlider overloads do nothing, so a Value set
    ''' while locked changes the number but leaves the thumb where it is.
    ''' </summary>
    Dim _UnLocked As Boolean = True

    ''' <summary>
    ''' When True, Button1_Paint draws a vertical mark through the middle of the thumb.
    ''' </summary>
    Dim _Center As Boolean

    Public Sub New()
        InitializeComponent()
        SetStyle(ControlStyles.UserPaint Or ControlStyles.ResizeRedraw Or _
        ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer, True)
        Me.UpdateStyles()
    End Sub

    Private Sub UserControl1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Centers the thumb vertically, nudged up one pixel; for Height 30 and a thumb 20 high, 15
        ' - (20 - 10) - 1 gives Top 4.
        Button1.Top = CInt((Me.Height / 2) - (Button1.Height - (Button1.Height / 2))) - 1
        Invalidate()
    End Sub

    Private Sub MyTrackBarAudio_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        ' The track is black in light mode and DMColors.Text in dark mode, drawn 2 pixels above
        ' the vertical middle across the full width.
        Using linePen As New Pen(If(Not Main.IsDarkMode, Color.Black, DMColors.Text))
            e.Graphics.DrawLine(linePen, 0, CInt(Me.Height / 2) - 2, Me.Width - 1, CInt(Me.Height / 2) - 2)
        End Using
    End Sub

    Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
        Using backBrush As New SolidBrush(If(Main.IsDarkMode = False, SystemColors.Control, DMColors.Background))
            e.Graphics.FillRectangle(backBrush, Me.ClientRectangle)
        End Using

    End Sub

    ''' <summary>
    ''' Moves the thumb by delta pixels, clamped so it stays fully inside the control, then derives
    ''' _value from its position and raises ValueChanged. Example: Width 200 and a thumb 20 wide
    ''' leave 180 pixels of travel; Left 90 gives ratio 0.5 and, with Maximum 100, _value 50.
    ''' </summary>
    Private Sub MoveSlider(ByVal delta As Integer)
        If _UnLocked = False Then Exit Sub

        Dim maxButtonValue As Integer
        Dim ratio As Single
        Dim maximum As Integer
        Dim buttonValue As Integer

        If delta < 0 AndAlso (Button1.Left + delta <= 0) Then
            Button1.Left = 0
        ElseIf delta > 0 AndAlso Button1.Left + Button1.Width + delta >= Me.Width Then
            Button1.Left = Me.Width - Button1.Width
        Else
            Button1.Left += delta
        End If

        maxButtonValue = Me.Width - Button1.Width
        ratio = Button1.Left / maxButtonValue

        ' A negative Maximum is scaled by its magnitude.
        If _maxValue < 0 Then
            maximum = _maxValue * -1
        Else
            maximum = _maxValue
        End If

        ' Convert.ToInt32 rounds to the nearest integer with ties to even, so ratio 0.125 with
        ' Maximum 100 gives 12, not 13.
        buttonValue = Convert.ToInt32(ratio * maximum)
        _value = buttonValue

        RaiseEvent ValueChanged(Me, New EventArgs)
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Inverse of MoveSlider(delta). It does not raise ValueChanged, so callers that need the event
    ''' raise it themselves. Example: _value 25, Maximum 100 and 180 pixels of travel give Left 45.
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

        ' With Maximum 0 and _value 0 the ratio is 0/0, which is NaN, and the thumb stays where it
        ' is.
        If Single.IsNaN(ratio) Then Exit Sub

        Button1.Left = Convert.ToInt32(ratio * (Me.Width - Button1.Width))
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

        ' e.X is measured inside the thumb, which moves on each step, so this difference is the
        ' offset still needed to keep the grab point under the cursor, not a total since the drag
        ' began.
        Dim delta As Integer = e.X - _startDragPoint.X

        If delta = 0 Then Exit Sub
        MoveSlider(delta)
    End Sub

    Private Sub MyTrackBar_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        If _UnLocked = False Then Exit Sub

        ' A track click moves the thumb so its right edge lands on the click: with Left 40, a
        ' width of 20 and a click at x 100, delta is 40 and Left becomes 80.
        Dim delta As Integer = e.X - Button1.Left - Button1.Width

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
    ''' Left/Down (37, 40) lower the value by one step, Up/Right (38, 39) raise it, Home (36) sets 0
    ''' and End (35) sets Maximum. keyData includes modifier bits, so Shift+Left matches no case.
    ''' False is returned in every case.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        If _UnLocked = False Then Return Nothing

        Select Case keyData
            Case 37, 40 'left, down
                ' A 1 percent setting steps by exactly one unit; computing it would give CInt(0.4)
                ' = 0 when Maximum is 40.
                If _smallChangePercent = 1 Then
                    _value -= 1
                Else
                    ' The default 5 percent with Maximum 100 steps by 5.
                    _value -= CInt(_smallChangePercent / 100 * _maxValue)
                End If
                ' MoveSlider() only repositions the thumb, so the event is raised here, even when
                ' clamping left the value unchanged.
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
    Private Sub Button1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Button1.Paint
        Dim pen As Pen = Nothing

        If _Center Then
            pen = New Pen(Color.DarkBlue, 2)
            e.Graphics.DrawLine(pen, CInt(Button1.Width / 2) - 1, 6, CInt(Button1.Width / 2) - 1, Button1.Height - 6)
        End If

        If pen IsNot Nothing Then pen.Dispose()
    End Sub

    Public Property Value() As Integer
        Get
            Value = _value
        End Get
        Set(ByVal value As Integer)
            ' Out-of-range and unchanged values are ignored; setting Value moves the thumb but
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
            ' If the current value exceeds the new maximum, _value is kept as is and the thumb is
            ' not moved; otherwise the thumb is re-placed for the new scale.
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

    Property Center As Boolean
        Get
            Return _Center
        End Get
        Set(ByVal Value As Boolean)
            ' Repaints only the thumb, and only when the setting actually changes.
            If _Center = Value Then Exit Property
            _Center = Value
            Button1.Invalidate()
        End Set
    End Property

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
