' Implements a round knob control that turns an integer value up and down. The value can be
' changed by dragging the mouse around the centre, by arrow or page keys, or through the Value and
' Value1 properties. Mouse and key changes go through Raiseevent_Invalidate_Common, which clamps
' the value to MinValue..MaxValue, raises KnobValueChanged and repaints. Holding the button for
' 1500 ms raises KnobHold, and a double click or Enter raises KnobDoubleClick; both then show the
' pressed face for about 250 ms. Mouse down sets the focus flag and WM_KILLFOCUS clears it, and
' that flag gates dragging, keys, Value1 and the hold event.
Imports System.Timers

Public Class KnobType2

#Region "Data"
    ''' <summary>
    ''' Windows sends this message when the control loses keyboard focus; WndProc watches for it.
    ''' </summary>
    Private Const WM_KILLFOCUS = &H8
    Private _KnobRect As Rectangle
    Private _KnobCenter As Point
    Private _KnobRadius As Integer
    Private _SetFocus As Boolean
    Private _KnobisMoving As Boolean
    Private _KnobPressed As Boolean
    Private _KnobLongPress As Boolean
    ''' <summary>
    ''' Raw value kept in MinValue..MaxValue units; Paint also adds it to the spoke angles, so the
    ''' face turns with it.
    ''' </summary>
    Private _Value As Integer
    Private _Increment As Integer
    Private _keycolor As Color
    Private _MinValue As Integer
    Private _MaxValue As Integer
    ''' <summary>
    ''' The Value getter resets this counter to 5. The Value setter counts it down and applies a new
    ''' value only once it reaches 0.
    ''' </summary>
    Private _CountDownWaitFlag As Integer
    ''' <summary>
    ''' Set by the mouse wheel and cleared on MouseUp; while it is set, double clicks are ignored.
    ''' </summary>
    Private _MouseKnobMove As Boolean
    Private _TimerKeyDownButton As New System.Timers.Timer(1500)
#End Region

#Region "Events"
    Public Event KnobValueChanged(ScannerControlName As String)
    Public Event KnobDoubleClick(ScannerControlName As String)
    Public Event KnobMoving(ScannerControlName As String)
    Public Event KnobHold(ScannerControlName As String)
    Public Event KnobGotFocus(ScannerControlName As String)
#End Region

    Public Sub New()
        InitializeComponent()
        ' All drawing happens in the Paint handler and is double buffered, so repaints on every
        ' value step do not flicker.
        Me.SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer, True)
        Me.UpdateStyles()
    End Sub

#Region "Panel - Events"
    Private Sub KnobType2_Load(sender As Object, e As EventArgs) Handles Me.Load
        _TimerKeyDownButton.SynchronizingObject = Me
        AddHandler _TimerKeyDownButton.Elapsed, AddressOf TimerKeyDownEventButton
    End Sub

    Private Sub TimerKeyDownEventButton(source As Object, e As ElapsedEventArgs)

        ' MouseUp, MouseLeave and MouseMove1 clear this flag, so a tick after release or after a
        ' drag does nothing.
        If Not _KnobLongPress Then Exit Sub

        _TimerKeyDownButton.Stop()

        If _SetFocus Then
            RaiseEvent KnobHold(Me.Name)
            KnobPressedIn()
        End If
    End Sub

    Private Sub KnobType2_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Dim KnobPath As New Drawing2D.GraphicsPath

        ' Example: a 60 x 40 control gives centre (30, 20) and radius Min(30, 20) = 20.
        _KnobRect = New Rectangle(0, 0, Me.Width, Me.Height)
        _KnobCenter.X = Me.Width \ 2
        _KnobCenter.Y = Me.Height \ 2
        _KnobRadius = Math.Min(_KnobRect.Width \ 2, _KnobRect.Height \ 2)

        Call GetGraphicPathOval(KnobPath, _KnobRect)

        ' The region clips both drawing and mouse hits to the oval path built from _KnobRect.
        Me.Region = New Region(KnobPath)
        Me.Invalidate()
        KnobPath.Dispose()
    End Sub

    Private Sub KnobType2_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp
        _MouseKnobMove = False
        _KnobisMoving = False
        _KnobLongPress = False
        _TimerKeyDownButton.Stop()
    End Sub

    Private Sub KnobType2_MouseLeave(sender As Object, e As EventArgs) Handles Me.MouseLeave

        _KnobisMoving = False
        _KnobLongPress = False
        _TimerKeyDownButton.Stop()
    End Sub

    Private Sub KnobType2_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
        ' Presses are ignored while Main.SOIPClientRunning is set and OperationMode is
        ' Enums.State.SOIP, or when the point lies outside _KnobRect.
        If (Main.SOIPClientRunning AndAlso Main.OperationMode = Enums.State.SOIP) OrElse Not IsPointinRectangle(New Point(e.X, e.Y), _KnobRect) Then Exit Sub

        _SetFocus = True
        _KnobisMoving = True
        Me.Invalidate()

        ' Elapsed fires after 1500 ms if the button is still down. SynchronizingObject is set on
        ' Load, so the handler and KnobHold run on the UI thread.
        _TimerKeyDownButton.Start()
        ' Setting this after Start is harmless, because the marshalled Elapsed handler cannot run
        ' until this UI-thread handler returns.
        _KnobLongPress = True
    End Sub

    ''' <summary>
    ''' Counts MouseMove events during a drag. Calls 1 to 3 return early and the fourth resets it,
    ''' so only every fourth move turns the knob.
    ''' </summary>
    Private uu As Integer

    Private Sub KnobType2_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        ' _KnobisMoving is set only by MouseDown and cleared on MouseUp or MouseLeave, so moves
        ' count only while the button is held.
        If Not _SetFocus OrElse Not IsPointinRectangle(New Point(e.X, e.Y), _KnobRect) Then Exit Sub

        If _KnobisMoving Then
            uu += 1
            If uu < 4 Then
                Exit Sub
            End If
            uu = 0
            ' Passes offsets from the knob centre, not control coordinates.
            MouseMove1(e.X - _KnobCenter.X, e.Y - _KnobCenter.Y)
        End If
    End Sub

    ''' <summary>
    ''' Angle from the previous MouseMove1 call, starting at 0; each new angle is compared with it
    ''' to pick the step direction.
    ''' </summary>
    Private uv As Integer

    ''' <summary>
    ''' Each call moves the raw value by exactly one Increment, whatever the size of the turn.
    ''' </summary>
    Public Sub MouseMove1(X As Integer, Y As Integer)
        'x wird 0 an der 12 Uhr position
        RaiseEvent KnobMoving(Me.Name)
        ' With screen Y pointing down: right gives 0 + 270 = 270, straight down 90 + 270 = 360,
        ' left 180 + 270 = 450, which wraps to 90, and up -90 + 270 = 180. Int floors the degrees,
        ' so after the wrap a runs from 1 to 360, rising clockwise.
        Dim a As Integer = CInt(Int(Math.Atan2(CDbl(Y), CDbl(X)) * (180 / Math.PI)) + 270)
        If a > 360 Then a -= 360

        ' An angle equal to or above the previous one counts as a step up. A step is taken only
        ' when the previous angle lies inside MinValue to MaxValue, so the jump across straight
        ' down (360 to 1 or back) does not step the wrong way. Limits are applied afterwards in
        ' Raiseevent_Invalidate_Common.
        If a >= uv Then
            If uv >= MinValue Then _Value += Increment
        Else
            If uv <= MaxValue Then _Value -= Increment
        End If
        uv = a
        Raiseevent_Invalidate_Common()

        ' Turning the knob cancels a pending hold even while the button is still down.
        _KnobLongPress = False
    End Sub

    Private Sub KnobType2_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Using pn As New Pen(Color.Black, 3)
            e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            pn.StartCap = Drawing2D.LineCap.Round
            pn.EndCap = Drawing2D.LineCap.Round

            ' Unpressed face: two ellipses with opposite gradients, inset 1 px and 7 px, give a
            ' raised rim. The pressed branch uses darker colours and insets of 3 px and 9 px.
            If Not _KnobPressed Then
                Dim Level As Integer = 1
                Using GrayLeft As New Drawing2D.LinearGradientBrush(New Rectangle(_KnobRect.X, _KnobRect.Y, _KnobRect.Width, _KnobRect.Height), Color.Gray, Color.FromArgb(32, 32, 32), Drawing2D.LinearGradientMode.Vertical)
                    Dim GrayRect As New Rectangle(_KnobRect.X + Level, _KnobRect.Y + Level, _KnobRect.Width - Level * 2, _KnobRect.Height - Level * 2)
                    e.Graphics.FillEllipse(GrayLeft, GrayRect)
                End Using

                Level = 7
                Using GrayRight As New Drawing2D.LinearGradientBrush(New Rectangle(_KnobRect.X, _KnobRect.Y, _KnobRect.Width, _KnobRect.Height), Color.FromArgb(32, 32, 32), Color.Gray, Drawing2D.LinearGradientMode.Vertical)
                    Dim GrayRect As New Rectangle(_KnobRect.X + Level, _KnobRect.Y + Level, _KnobRect.Width - Level * 2, _KnobRect.Height - Level * 2)
                    e.Graphics.FillEllipse(GrayRight, GrayRect)
                End Using

                pn.Color = Color.DarkGray
                ' Runs nine times (0, 45, ..., 360); 0 and 360 draw the same spoke. With radius
                ' 20, the inner distance is 20 - 20 / 2 + 6 = 16.
                For i As Integer = 0 To 360 Step 45
                    Dim point1 As Point = GetPoint(i + _Value + 180, _KnobRadius - _KnobRadius / 2 + 6, _KnobCenter)
                    Dim point2 As Point = (GetPoint(i + _Value + 0, -_KnobRadius + 4, _KnobCenter))
                    e.Graphics.DrawLine(pn, point1, point2)
                Next i
                ' The indicator is the i = 0 spoke, drawn again in the key colour over the gray
                ' one.
                pn.Color = _keycolor
                Dim pointxxx As Point = GetPoint(_Value + 180, _KnobRadius - _KnobRadius / 2 + 2, _KnobCenter)
                Dim pointxxy As Point = GetPoint(_Value + 0, -_KnobRadius + 4, _KnobCenter)
                e.Graphics.DrawLine(pn, pointxxx, pointxxy)
            Else
                Dim Level As Integer = 3
                Using GrayLeftPress As New Drawing2D.LinearGradientBrush(New Rectangle(_KnobRect.X, _KnobRect.Y, _KnobRect.Width, _KnobRect.Height), Color.DimGray, Color.FromArgb(16, 16, 16), Drawing2D.LinearGradientMode.Vertical)
                    Dim GrayRect As New Rectangle(_KnobRect.X + Level, _KnobRect.Y + Level, _KnobRect.Width - Level * 2, _KnobRect.Height - Level * 2)
                    e.Graphics.FillEllipse(GrayLeftPress, GrayRect)
                End Using

                Level = 9
                Using GrayRightPress As New Drawing2D.LinearGradientBrush(New Rectangle(_KnobRect.X, _KnobRect.Y, _KnobRect.Width, _KnobRect.Height), Color.FromArgb(16, 16, 16), Color.DimGray, Drawing2D.LinearGradientMode.Vertical)
                    Dim GrayRect As New Rectangle(_KnobRect.X + Level, _KnobRect.Y + Level, _KnobRect.Width - Level * 2, _KnobRect.Height - Level * 2)
                    e.Graphics.FillEllipse(GrayRightPress, GrayRect)
                End Using

                pn.Color = Color.DarkGray
                For i As Integer = 0 To 360 Step 45
                    Dim point1 As Point = GetPoint(i + _Value + 180, _KnobRadius - _KnobRadius / 2 + 5, _KnobCenter)
                    Dim point2 As Point = (GetPoint(i + _Value + 0, -_KnobRadius + 5, _KnobCenter))
                    e.Graphics.DrawLine(pn, point1, point2)
                Next i
                pn.Color = _keycolor
                Dim pointxxx As Point = GetPoint(_Value + 180, _KnobRadius - _KnobRadius / 2 + 1, _KnobCenter)
                Dim pointxxy As Point = GetPoint(_Value + 0, -_KnobRadius + 5, _KnobCenter)
                e.Graphics.DrawLine(pn, pointxxx, pointxxy)
            End If

            Dim GreyLevel As Integer = 2
            Dim GreyCircle As New Rectangle(_KnobRect.X + GreyLevel, _KnobRect.Y + GreyLevel, _KnobRect.Width - GreyLevel * 2, _KnobRect.Height - GreyLevel * 2)

            pn.StartCap = Drawing2D.LineCap.Flat
            pn.EndCap = Drawing2D.LineCap.Flat

            ' Focus ring inset 2 px: 1 px black without the focus flag, 2 px in the key colour
            ' with it.
            If Not _SetFocus Then
                pn.Color = Color.Black
                pn.Width = 1
                e.Graphics.DrawArc(pn, GreyCircle, 0, 360)
            Else
                pn.Color = _keycolor
                pn.Width = 2
                e.Graphics.DrawArc(pn, GreyCircle, 0, 360)
            End If

        End Using
    End Sub
#End Region

#Region "Delegaten (WndProc-Nachrichtenverschluckernd)"
    Protected Overrides Sub WndProc(ByRef m As Message)
        Select Case m.Msg
            Case WM_KILLFOCUS
                ' WParam carries the handle of the window that gains focus. When it is zero the
                ' flag stays set; the message always goes on to the base class.
                If m.WParam <> IntPtr.Zero Then
                    _SetFocus = False
                    Me.Invalidate()
                End If
            Case Else
        End Select
        MyBase.WndProc(m)
    End Sub
#End Region

#Region "Maus - Double Click"
    Private Sub KnobType2_DoubleClick(sender As Object, e As EventArgs) Handles Me.DoubleClick
        ' After a wheel turn, double clicks do nothing until the next MouseUp.
        If _MouseKnobMove Then Exit Sub
        RaiseEvent KnobDoubleClick(Me.Name)
        KnobPressedIn()
    End Sub

#End Region

#Region "GotFocus"
    Private Sub KnobType2_GotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus
        RaiseEvent KnobGotFocus(Me.Name)
    End Sub

#End Region

#Region "Mausrad"
    Private Sub KnobType2_MouseWheel(sender As Object, e As MouseEventArgs) Handles Me.MouseWheel
        _MouseKnobMove = True
    End Sub

#End Region

#Region "Tastatur Input"
    Protected Overrides Function IsInputKey(key As Keys) As Boolean
        Select Case key
            ' Prior and Next are PageUp and PageDown, and Return is Enter. Returning True delivers
            ' these keys to OnKeyDown instead of using them for dialog navigation; Home and End
            ' are not listed.
            Case Keys.Prior, Keys.Next, Keys.Left, Keys.Up, Keys.Right, Keys.Down, Keys.Return
                Return True
            Case Else
                Return False
        End Select
    End Function

    Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
        ' Keys are ignored until a mouse down or the SetFocus property has set the flag.
        If Not _SetFocus Then Return
        Select Case e.KeyCode
            Case Keys.Up, Keys.Right, Keys.PageUp
                ' Example: Min 0, Max 100, Increment 5 and raw 100; Up gives 105, which the common
                ' routine clamps back to 100.
                _Value += Increment
                Call Raiseevent_Invalidate_Common()

            Case Keys.Down, Keys.Left, Keys.PageDown
                _Value -= Increment
                Call Raiseevent_Invalidate_Common()

            Case Keys.Enter
                RaiseEvent KnobDoubleClick(Me.Name)
                KnobPressedIn()

            Case Keys.Home

            Case Keys.End

        End Select
    End Sub

    ''' <summary>
    ''' Clamps and notifies for mouse and key changes. The Value setter clamps on its own and raises
    ''' no event.
    ''' </summary>
    Private Sub Raiseevent_Invalidate_Common()
        If _Value > _MaxValue Then _Value = _MaxValue
        If _Value < _MinValue Then _Value = _MinValue
        RaiseEvent KnobValueChanged(Me.Name)

        Me.Invalidate()
    End Sub
#End Region

#Region "Hilfsl√∂sung down"
    Private Sub KnobPressedIn()
        _KnobPressed = True
        Me.Invalidate()

        ' The 250 ms wait runs on its own thread so the UI can paint the pressed face meanwhile.
        ' The later reset goes through KnobPressed, which posts the repaint to the UI thread.
        Dim Thread1 As New System.Threading.Thread(AddressOf KnobPressedIn1)
        Thread1.Start()
    End Sub

    Private Sub KnobPressedIn1()
        Dim T As New Stopwatch
        T.Start()

        ' Spins until 250 ms have passed on the stopwatch.
        While T.ElapsedMilliseconds < 250

        End While

        KnobPressed = False
    End Sub
#End Region

#Region "Properties"
    Public Property Value() As Integer
        Get
            _CountDownWaitFlag = 5
            ' Converts the raw value to a step count. Example: Min 10, Increment 5, raw 35 gives
            ' (35 - 10) / 5 = 5, and raw 37 gives CInt(5.4) = 5. An Increment of 0 makes CInt
            ' throw an OverflowException.
            Return CInt((_Value - _MinValue) / _Increment)
        End Get
        Set(ByVal Value As Integer)
            ' Writing the current step changes nothing and leaves the countdown as it is.
            If Value = CInt((_Value - _MinValue) / _Increment) Then Exit Property
            ' After a read, four differing writes only count down (5 to 4, 3, 2, 1), and the fifth
            ' reaches 0 and applies. At 0 the counter stays put, so later writes apply at once
            ' until the next read.
            Select Case _CountDownWaitFlag
                Case 5
                    _CountDownWaitFlag = 4
                Case 4
                    _CountDownWaitFlag = 3
                Case 3
                    _CountDownWaitFlag = 2
                Case 2
                    _CountDownWaitFlag = 1
                Case 1
                    _CountDownWaitFlag = 0
            End Select

            If _CountDownWaitFlag > 0 Then Exit Property

            ' Example: step 3, Min 10, Increment 5 gives raw 3 * 5 + 10 = 25 before clamping.
            _Value = Value * _Increment + _MinValue
            If _Value > _MaxValue Then _Value = _MaxValue
            If _Value < _MinValue Then _Value = _MinValue
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' The getter matches Value but does not restart the countdown. The setter applies only with
    ''' the focus flag set and raises KnobValueChanged.
    ''' </summary>
    Public Property Value1() As Integer         'Wert ohne Berechnung an das Programm weitergeben 
        Get
            Return CInt((_Value - _MinValue) / _Increment)
        End Get
        Set(ByVal Value As Integer)
            If Not _SetFocus Then Exit Property
            _Value = Value * _Increment + _MinValue
            If _Value > _MaxValue Then _Value = _MaxValue
            If _Value < _MinValue Then _Value = _MinValue
            RaiseEvent KnobValueChanged(Me.Name)
            Me.Invalidate()
        End Set
    End Property

    Public Property Increment() As Integer
        Get
            Return _Increment
        End Get
        Set(ByVal Value As Integer)
            _Increment = Value
        End Set
    End Property

    Public Property MinValue() As Integer
        Get
            Return _MinValue
        End Get
        Set(ByVal Value As Integer)
            _MinValue = Value
        End Set
    End Property

    Public Property MaxValue() As Integer
        Get
            Return _MaxValue
        End Get
        Set(ByVal Value As Integer)
            _MaxValue = Value
        End Set
    End Property

    Public Property KeyColor() As Color
        Get
            Return _keycolor
        End Get
        Set(ByVal Value As Color)
            ' Color.Empty is ignored, so the previous key colour stays.
            If Value = Color.Empty Then Exit Property
            _keycolor = Value
            Me.Invalidate()
        End Set
    End Property

    Public Property SetFocus() As Boolean
        Get
            Return _SetFocus
        End Get
        Set(ByVal Value As Boolean)
            ' Sets only the internal flag that gates input and the focus ring; Windows keyboard
            ' focus is not moved.
            _SetFocus = Value
            Me.Invalidate()
        End Set
    End Property

    Public Property KnobPressed() As Boolean
        Get
            Return _KnobPressed
        End Get
        Set(ByVal Value As Boolean)
            _KnobPressed = Value
            ' Also set from worker threads, so the repaint is posted to the UI thread.
            If Me.InvokeRequired Then Me.BeginInvoke(New MethodInvoker(AddressOf Me.Invalidate)) Else Me.Invalidate()
        End Set
    End Property
#End Region

End Class
