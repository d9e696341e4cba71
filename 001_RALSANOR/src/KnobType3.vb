''' <summary>
''' A round, owner-drawn knob whose integer value is turned by dragging or by arrow keys and is
''' shown as eight spokes rotated by that value. A press stores the current value and the pointer
''' angle. Each move turns the pointer position into an angle, counts crossings at the bottom as
''' whole turns, and sets the value to the start value plus the angle change, cut down to a multiple
''' of 10. Input only acts once a press has set _SetFocus, and losing focus to another window clears
''' it. Value changes, Enter, double clicks and a 1.5-second hold raise events carrying the
''' control's Name.
''' </summary>
Public Class KnobType3
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Step for the arrow and page keys, and also the grid that dragged values are cut down to.
    ''' </summary>
    Const INCREMENT As Integer = 10
    ''' <summary>
    ''' Win32 WM_KILLFOCUS message number, which WndProc watches for.
    ''' </summary>
    Const WM_KILLFOCUS As Integer = 8

    Dim _KnobRect As Rectangle
    Dim _KnobCenter As Point
    Dim _KnobRadius As Integer
    Dim _SetFocus As Boolean
    ''' <summary>
    ''' Pointer angle at the press, from 1 to 360: 360 at the bottom, 270 at the right, 180 at the
    ''' top and 90 at the left, rising clockwise.
    ''' </summary>
    Dim _MouseAngle As Integer
    ''' <summary>
    ''' Value at the moment of the press; drag changes are added to it rather than to the current
    ''' value.
    ''' </summary>
    Dim _KnobStartAngle As Integer
    ''' <summary>
    ''' Whole turns counted since the press: +1 for each clockwise crossing past the bottom, -1 for
    ''' each crossing back.
    ''' </summary>
    Dim _Revolutions As Integer
    ''' <summary>
    ''' Pointer angle of the previous move, used only to spot bottom crossings.
    ''' </summary>
    Dim LastAngle As Integer
    Dim _KnobisMoving As Boolean
    Dim _KnobPressed As Boolean
    ''' <summary>
    ''' True from a press until the mouse is released, leaves the control or starts dragging; the
    ''' hold timer only acts while it is set.
    ''' </summary>
    Dim _KnobLongPress As Boolean

    Dim _Value As Integer


    Dim _AlertColor As Color
    Dim _KeyColor As Color
    ''' <summary>
    ''' Set by the wheel and cleared on mouse up; double clicks are ignored while it is set.
    ''' </summary>
    Dim _MouseKnobMove As Boolean

    Public Event KnobValueChanged(ScannerControlName As String)
    Public Event KnobDoubleClick(ScannerControlName As String)
    Public Event KnobMoving(ScannerControlName As String)
    Public Event KnobHold(ScannerControlName As String)
    Public Event KnobGotFocus(ScannerControlName As String)

    ''' <summary>
    ''' Hold timer: 1.5 seconds after a press with no drag, it raises KnobHold.
    ''' </summary>
    Dim _TimerKeyDownButton As New System.Timers.Timer(1500)

    Sub New()
        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer, True)
        UpdateStyles()
    End Sub

    Private Sub KnobType3_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Using the control as SynchronizingObject marshals Elapsed onto the UI thread, so the
        ' handler may touch the control and repaint it.
        _TimerKeyDownButton.SynchronizingObject = Me
        AddHandler _TimerKeyDownButton.Elapsed, AddressOf TimerKeyDownEventButton
    End Sub

    Private Sub TimerKeyDownEventButton(source As Object, e As Timers.ElapsedEventArgs)
        ' A drag or release since the press has cleared the flag, so this tick does nothing.
        If _KnobLongPress = False Then Exit Sub
        _TimerKeyDownButton.Stop()
        If _SetFocus Then
            RaiseEvent KnobHold(Name)
            KnobPressedIn()
        End If
    End Sub

    Private Sub KnobType3_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        Dim GPath As New Drawing2D.GraphicsPath()

        ' The radius is half the width alone. The oval region clips painting and mouse hits to the
        ' knob's ellipse.
        _KnobRect = New Rectangle(0, 0, Width, Height)
        _KnobCenter.X = Width \ 2
        _KnobCenter.Y = Height \ 2
        _KnobRadius = _KnobCenter.X

        General.GetGraphicPathOval(GPath, _KnobRect)
        Region = New Region(GPath)

        Invalidate()
        ' The region is built from the path first, so disposing the path afterwards leaves the
        ' region intact.
        GPath.Dispose()

    End Sub

    Private Sub KnobType3_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp
        _MouseKnobMove = False
        _KnobisMoving = False
        _KnobLongPress = False
        _TimerKeyDownButton.Stop()
    End Sub

    Private Sub KnobType3_MouseLeave(sender As Object, e As EventArgs) Handles Me.MouseLeave
        _KnobisMoving = False
        _KnobLongPress = False
        _TimerKeyDownButton.Stop()
    End Sub

    Private Sub KnobType3_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
        ' Presses are ignored while Main reports SOIPClientRunning in OperationMode 5.
        If Main.SOIPClientRunning AndAlso Main.OperationMode = 5 Then Exit Sub
        If Not General.IsPointinRectangle(New Point(e.X, e.Y), _KnobRect) Then Exit Sub
        _SetFocus = True
        ' Only the first press of a drag captures the reference; a repeated press before MouseUp
        ' or MouseLeave keeps the original start value and angle.
        If _KnobisMoving = False Then
            _KnobStartAngle = _Value
            _Revolutions = 0
            ' Turns the pointer offset into degrees plus 270, so straight below the center gives
            ' 90 + 270 = 360 and straight right gives 270.
            _MouseAngle = CInt(Int(Math.Atan2(e.Y - _KnobCenter.Y, e.X - _KnobCenter.X) * (180 / Math.PI)) + 270)
            ' Values above 360 come from the lower-left quarter and wrap to 1 to 90.
            If _MouseAngle > 360 Then _MouseAngle -= 360
            LastAngle = _MouseAngle
            _KnobisMoving = True
        End If
        Invalidate()
        ' The hold timer restarts on each press; MouseUp, MouseLeave or a drag keep it from
        ' acting.
        _TimerKeyDownButton.Start()
        _KnobLongPress = True
    End Sub

    Private Sub KnobType3_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        Static MoveCount As Integer
        ' Moves only count after a press on this knob has set focus and started a drag.
        If Not _SetFocus Then Exit Sub
        If Not General.IsPointinRectangle(New Point(e.X, e.Y), _KnobRect) Then Exit Sub
        If Not _KnobisMoving Then Exit Sub
        MoveCount += 1
        If MoveCount < 1 Then Exit Sub
        MoveCount = 0
        ' Offsets are passed relative to the center, the form that MouseMove1 expects.
        MouseMove1(e.X - _KnobCenter.X, e.Y - _KnobCenter.Y)
    End Sub
    ''' <summary>
    ''' Sets the value from a pointer offset (X to the right, Y down from the center): start value
    ''' plus angle change plus 360 per counted turn, cut toward zero to a multiple of 10. Example: a
    ''' press at angle 350 with value 0, then a move to 5, gives a change of -345; one turn is
    ''' counted, -345 + 360 = 15, and 10 is stored.
    ''' </summary>
    Public Sub MouseMove1(X As Integer, Y As Integer)
        RaiseEvent KnobMoving(Name)
        Dim MouseAngle As Integer = CInt(Math.Atan2(Y, X) * (180 / Math.PI)) + 270
        If MouseAngle > 360 Then MouseAngle -= 360
        ' DeltaAngle alone jumps by about 360 at the bottom; the turn counter below cancels that
        ' jump.
        Dim DeltaAngle As Integer = MouseAngle - _MouseAngle
        Dim TotalAngle As Integer = _KnobStartAngle + DeltaAngle
        ' Crossing the bottom (360 to 1) adds or removes a whole turn before _Value is set below.
        If (LastAngle > 340) And (MouseAngle < 20) Then
            _Revolutions += 1
            LastAngle = MouseAngle
        End If
        If (LastAngle <= 20) And (MouseAngle > 340) Then
            _Revolutions -= 1
            LastAngle = MouseAngle
        End If
        LastAngle = MouseAngle
        ' VB Mod keeps the sign of the dividend, so negative totals are cut toward zero: -17
        ' becomes -10 and 37 becomes 30.
        _Value = TotalAngle + _Revolutions * 360 - (TotalAngle + _Revolutions * 360) Mod INCREMENT

        Raiseevent_Invalidate_Common()
        ' Dragging cancels any pending hold.
        _KnobLongPress = False
    End Sub

    Private Sub KnobType3_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Dim BorderSize As Integer
        Dim Colorcorrection As Integer
        ' A pressed knob draws 20 levels darker: the body gradient runs from grey 244 to 148
        ' normally and from 224 to 128 when pressed.
        If _KnobPressed = False Then
            Colorcorrection = 116
        Else
            Colorcorrection = 96
        End If

        BorderSize = 4
        'Glossy Body
        Using LGBrushBody As New System.Drawing.Drawing2D.LinearGradientBrush(
                New Rectangle(_KnobRect.X + BorderSize, _KnobRect.Y + BorderSize, _KnobRect.Width - BorderSize * 2, _KnobRect.Height - BorderSize * 2),
                Color.FromArgb(128 + Colorcorrection, 128 + Colorcorrection, 128 + Colorcorrection), Color.FromArgb(32 + Colorcorrection, 32 + Colorcorrection, 32 + Colorcorrection), Drawing2D.LinearGradientMode.Vertical)
            e.Graphics.FillEllipse(LGBrushBody, New Rectangle(_KnobRect.X + BorderSize, _KnobRect.Y + BorderSize, _KnobRect.Width - BorderSize * 2, _KnobRect.Height - BorderSize * 2))
        End Using

        'Grey Lines  
        Dim GreyPen As New System.Drawing.Pen(Color.Black)
        Try
            GreyPen.Color = Color.Gray
            GreyPen.Width = 2
            GreyPen.StartCap = Drawing2D.LineCap.Round
            GreyPen.EndCap = Drawing2D.LineCap.Round
            Dim LineLength As Integer = 8
            ' Eight spokes 45 degrees apart, all offset by _Value degrees, so the pattern repeats
            ' every 45 units of value.
            For Counter As Integer = 0 To 315 Step 45
                Dim AngleDeg As Single = Counter + _Value
                Dim Angle As Single = AngleDeg * CSng(Math.PI / 180)
                Dim XB As Integer = 0
                ' Each spoke runs from the center (XB is 0, so YB and YE are the center point) out
                ' to 7 pixels inside the radius.
                Dim XE As Integer = _KnobRadius - 7
                Dim YB As Single = _KnobCenter.X + XB * CSng(Math.Cos(Angle))
                Dim YE As Single = _KnobCenter.Y + XB * CSng(Math.Sin(Angle))
                Dim XBe As Single = _KnobCenter.X + XE * CSng(Math.Cos(Angle))
                Dim YBe As Single = _KnobCenter.Y + XE * CSng(Math.Sin(Angle))
                e.Graphics.DrawLine(GreyPen, YB, YE, XBe, YBe)
            Next Counter
            'Glossy Body Innerside
            BorderSize = 13 + CInt(If(_LargeInnerDiameter, 6, 0))
            ' Skipped when the control is too small for a positive inner size.
            If (_KnobRect.Width - BorderSize * 2 > 0) AndAlso (_KnobRect.Height - BorderSize * 2 > 0) Then
                Using LGBrushBody As New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(_KnobRect.X + BorderSize, _KnobRect.Y + BorderSize, _KnobRect.Width - BorderSize * 2, _KnobRect.Height - BorderSize * 2),
                    Color.FromArgb(32 + Colorcorrection, 32 + Colorcorrection, 32 + Colorcorrection), Color.FromArgb(128 + Colorcorrection, 128 + Colorcorrection, 128 + Colorcorrection), Drawing2D.LinearGradientMode.Vertical)

                    e.Graphics.FillEllipse(LGBrushBody, New Rectangle(_KnobRect.X + BorderSize, _KnobRect.Y + BorderSize, _KnobRect.Width - BorderSize * 2, _KnobRect.Height - BorderSize * 2))
                End Using
            End If

            'Border
            GreyPen.Color = Color.Silver
            e.Graphics.DrawEllipse(GreyPen, New Rectangle(_KnobRect.X + BorderSize, _KnobRect.Y + BorderSize, _KnobRect.Width - BorderSize * 2, _KnobRect.Height - BorderSize * 2))

            'AlertColor thick
            BorderSize = 3

            ' An unset alert colour draws a black ring.
            If _AlertColor = Color.Empty Then
                GreyPen.Color = Color.Black
            Else
                GreyPen.Color = _AlertColor
            End If

            GreyPen.Width = 3
            GreyPen.StartCap = Drawing2D.LineCap.Flat
            GreyPen.EndCap = Drawing2D.LineCap.Flat
            e.Graphics.DrawArc(GreyPen, _KnobRect.X + BorderSize, _KnobRect.Y + BorderSize, _KnobRect.Width - BorderSize * 2, _KnobRect.Height - BorderSize * 2, 0, 360)

            'Keycolor
            BorderSize = 1
            ' The outer ring shows KeyColor only while focused and is grey otherwise.
            If _SetFocus = False Then
                GreyPen.Color = Color.Gray
            Else
                GreyPen.Color = _KeyColor
            End If
            GreyPen.Width = 2
            e.Graphics.DrawArc(GreyPen, _KnobRect.X + BorderSize, _KnobRect.Y + BorderSize, _KnobRect.Width - BorderSize * 2, _KnobRect.Height - 2, 0, 360)
        Finally
            If GreyPen IsNot Nothing Then GreyPen.Dispose()
        End Try
    End Sub

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)

        Select Case m.Msg
            Case WM_KILLFOCUS
                ' WParam holds the window receiving focus. Only a handoff to another window clears
                ' _SetFocus; a zero handle leaves it set.
                If m.WParam <> IntPtr.Zero Then
                    _SetFocus = False
                    Invalidate()
                End If
        End Select
        MyBase.WndProc(m)
    End Sub

    Private Sub KnobType3_DoubleClick(sender As Object, e As EventArgs) Handles Me.DoubleClick
        ' Ignored after a wheel movement until the next mouse up.
        If _MouseKnobMove = True Then Exit Sub
        RaiseEvent KnobDoubleClick(Name)
        KnobPressedIn()
    End Sub

    Private Sub KnobType3_GotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus
        RaiseEvent KnobGotFocus(Name)
    End Sub

    Private Sub KnobType3_MouseWheel(sender As Object, e As MouseEventArgs) Handles Me.MouseWheel
        _MouseKnobMove = True
    End Sub

    Protected Overrides Function IsInputKey(key As Keys) As Boolean
        Select Case key
            ' Reporting these as input keys keeps them from being used for focus navigation, so
            ' OnKeyDown receives them.
            Case Keys.Enter, Keys.PageUp, Keys.PageDown, Keys.Left, Keys.Up, Keys.Right, Keys.Down
                Return True
        End Select
        Return False
    End Function

    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        ' Keys act only while focused. Key steps are not snapped, so a value stays on the grid of
        ' 10 only if it was already on it.
        If Not _SetFocus Then Exit Sub
        ' MyBase.OnKeyDown is not called, so KeyDown handlers on this control are not raised.
        Select Case e.KeyCode
            Case Keys.Up, Keys.Right, Keys.PageUp
                _Value += INCREMENT
                Raiseevent_Invalidate_Common()
            Case Keys.Left, Keys.Down, Keys.PageDown
                _Value -= INCREMENT
                Raiseevent_Invalidate_Common()
            Case Keys.Enter
                RaiseEvent KnobDoubleClick(Name)
                KnobPressedIn()
            ' End and Home are accepted but change nothing.
            Case Keys.End
            Case Keys.Home
        End Select

    End Sub

    Private Sub Raiseevent_Invalidate_Common()
        RaiseEvent KnobValueChanged(Name)
        Invalidate()
    End Sub

    ''' <summary>
    ''' Shows the pressed look, which a new thread clears 250 ms later through KnobPressed.
    ''' </summary>
    Private Sub KnobPressedIn()
        _KnobPressed = True
        Invalidate()
        Dim myThread = New Threading.Thread(AddressOf KnobPressedIn1)
        myThread.Start()
    End Sub

    Private Sub KnobPressedIn1()
        ' The wait spins on this worker thread, leaving the UI thread free to paint the pressed
        ' look in the meantime.
        Dim Stopw As New Stopwatch()
        Stopw.Start()
        While Stopw.ElapsedMilliseconds < 250
        End While
        KnobPressed = False
    End Sub

    Public Property Value As Integer
        Get
            Return _Value
        End Get
        Set(value As Integer)
            ' Values beyond ±99,999,999 become 0 and reset the turn count; this happens before the
            ' focus check.
            If value > 99999999 Or value < -99999999 Then
                value = 0
                _Revolutions = 0
            End If
            ' A value set while unfocused is dropped entirely, with no event.
            If _SetFocus = False Then Exit Property
            _Value = value
            Raiseevent_Invalidate_Common()
        End Set
    End Property

    Public Property KeyColor As Color

        Get
            Return _KeyColor
        End Get

        Set(value As Color)
            ' Empty is ignored, so KeyColor cannot be cleared; an unchanged colour skips the
            ' repaint.
            If value = Color.Empty Then Exit Property
            If _KeyColor = value Then Exit Property
            _KeyColor = value
            Invalidate()
        End Set
    End Property

    Public Property AlertColor As Color
        Get
            Return _AlertColor
        End Get
        Set(value As Color)
            If _AlertColor = value Then Exit Property
            ' Changes are ignored while Main.DisplayTestMode is on.
            If Main.DisplayTestMode Then Exit Property
            _AlertColor = value
            Invalidate()
        End Set
    End Property

    Public Property SetFocus As Boolean

        Get
            Return _SetFocus
        End Get

        Set(value As Boolean)
            ' Setting this from code gates key input, drags, holds and Value sets, and also picks
            ' the outer ring colour.
            _SetFocus = value
            Invalidate()
        End Set
    End Property

    Public Property KnobPressed As Boolean
        Get
            Return _KnobPressed
        End Get
        Set(value As Boolean)
            _KnobPressed = value
            ' Also set from worker threads, so the repaint is posted to the UI thread.
            If InvokeRequired Then BeginInvoke(New MethodInvoker(AddressOf Invalidate)) Else Invalidate()
        End Set
    End Property

    Dim _LargeInnerDiameter As Boolean = False

    Public Property LargeInnerDiameter As Boolean
        Get
            Return _LargeInnerDiameter
        End Get
        Set(value As Boolean)
            ' There is no repaint here; the new inner size shows at the next paint.
            _LargeInnerDiameter = value
        End Set
    End Property

End Class
