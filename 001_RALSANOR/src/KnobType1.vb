' Implements a round, owner-drawn knob whose integer value moves in steps of 18 by mouse dragging
' around its centre or by arrow and page keys. Resize sets the knob geometry that mouse handling
' and painting read. A mouse press inside the knob sets the focus flag and records the starting
' value and angle. Later moves turn the pointer angle into a stepped value, counting wraps past
' the top. Every change raises ValueChanged with the control's name. Return or a double-click
' raises KnobDoubleClick and briefly shows the knob as pressed.
Imports System.Threading

Public Class KnobType1

    Public Event ValueChanged(ByVal ScannerControlName As String)
    Public Event KnobDoubleClick(ByVal ScannerControlName As String)

    '   Constants and private data members
    '
    Private Const INCREMENT As Integer = 18
    Private Const WM_KILLFOCUS As Integer = &H8
    ''' <summary>
    ''' Geometry set in Resize and read by painting and mouse handling; all zero until the first
    ''' Resize.
    ''' </summary>
    Private _KnobRect As Rectangle
    Private _KnobCenter As Point
    Private _KnobRadius As Integer
    ''' <summary>
    ''' True while the knob shows its highlighted outline and accepts keys, drags and property
    ''' writes.
    ''' </summary>
    Private _SetFocus As Boolean
    ''' <summary>
    ''' Pointer angle at the last mouse press, 1 to 360, used as the zero point for drag changes.
    ''' </summary>
    Private _MouseAngle As Integer
    Private _KnobStartAngle As Integer
    ''' <summary>
    ''' Net full turns made since the last press; added as 360 per turn when the value is computed.
    ''' </summary>
    Private _Revolutions As Integer
    Private _KnobisMoving As Boolean
    Private _KnobPressed As Boolean
    Private _Value As Integer
    Private _MouseKnobMove As Boolean

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer, True)
        UpdateStyles()
    End Sub

    Private Sub KnobType1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        'This routine sets up common values used later

        _KnobRect = New Rectangle(0, 0, Width - 2, Height - 2)
        _KnobCenter.X = Width \ 2
        _KnobCenter.Y = Height \ 2

        _KnobRadius = Math.Min(_KnobRect.Width \ 2, _KnobRect.Height \ 2)

        Invalidate()

    End Sub

    Private Sub KnobType1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        _MouseKnobMove = False
        _KnobisMoving = False
    End Sub

    Private Sub KnobType1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseLeave
        _KnobisMoving = False
    End Sub

    Private Sub KnobType1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        ' Presses are ignored entirely in this mode, so focus and drag state stay as they were.
        If Main.SOIPClientRunning = True AndAlso Main.OperationMode = 5 Then Exit Sub
        _SetFocus = General.IsPointinRectangle(New Point(e.X, e.Y), _KnobRect)

        ' Only the first press of a drag records a baseline; MouseUp and MouseLeave clear the
        ' moving flag to allow the next one.
        If _KnobisMoving = False Then
            ' Save the current mouse position, the current knob angle
            ' and clear the number of revolutions the mouse has turned
            _KnobStartAngle = _Value
            _Revolutions = 0
            ' Atan2 gives -180 to 180 degrees and adding 270 shifts it; e.g. straight up gives
            ' -90+270 = 180, straight right gives 270, and left gives 450, which wraps to 90.
            ' Results run from 1 to 360.
            _MouseAngle = Int(Math.Atan2((e.Y - _KnobCenter.Y), (e.X - _KnobCenter.X)) * (180 / Math.PI)) + 270
            If _MouseAngle > 360 Then
                _MouseAngle -= 360
            End If
            ' Seeds the previous-angle tracker so the first move is not counted as a wrap.
            vm = _MouseAngle
            _KnobisMoving = True
        End If
        Invalidate()
    End Sub

    Private Sub KnobType1_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        If Not _SetFocus Then
            Exit Sub
        End If

        ' Make sure the mouse is within the knob
        ' If the mouse button is down, handle the event
        If General.IsPointinRectangle(New Point(e.X, e.Y), _KnobRect) = False Then Return
        If _KnobisMoving = True Then
            MouseMove1(e.X - _KnobCenter.X, e.Y - _KnobCenter.Y)
        End If
    End Sub

    Private vm As Integer
    Public Sub MouseMove1(ByVal X As Integer, ByVal Y As Integer)
        'Change new mouse angle into stepped values and compute number of
        ' 360 degree revolutions turned.
        ' KnobType1 - Moved from MouseMove 01-14-2005

        Dim newMouseAngle As Integer
        Dim changeInAngle As Integer
        Dim totalChangeInAngle As Integer

        ' Uses the same angle mapping as MouseDown so that the two angles are comparable.
        newMouseAngle = Int(Math.Atan2(Y, X) * (180 / Math.PI)) + 270
        If newMouseAngle > 360 Then

            newMouseAngle -= 360
        End If
        changeInAngle = newMouseAngle - _MouseAngle
        totalChangeInAngle = _KnobStartAngle + changeInAngle
        ' vm holds the angle from the previous move. Jumping from above 340 to below 20 counts as
        ' one full turn forward, and the reverse counts as one turn back. The changed count is
        ' used when _Value is set below.
        If vm > 360 - 20 And newMouseAngle < 20 Then
            _Revolutions += 1
            vm = newMouseAngle
        End If
        If vm <= 20 And newMouseAngle > 360 - 20 Then
            _Revolutions -= 1
            vm = newMouseAngle
        End If
        vm = newMouseAngle 'KnobType1 - Added 01-12-2005

        ' Rounds toward zero to a multiple of 18; e.g. start value 0, start angle 180, new angle
        ' 225 gives 45 - 9 = 36, while -45 gives -45 - (-9) = -36 because Mod keeps the dividend's
        ' sign.
        _Value = (totalChangeInAngle + (_Revolutions * 360)) - ((totalChangeInAngle + _Revolutions * 360) Mod INCREMENT)

        Raiseevent_Invalidate_Common()
    End Sub

    Private Sub KnobType1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Using pn As New Pen(Color.DarkGray, 2)
            ' Draw the knob
            e.Graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
            If _KnobPressed = False Then
                Using bhb As New Drawing2D.LinearGradientBrush(_KnobRect, Color.DimGray, Color.Black, Drawing2D.LinearGradientMode.ForwardDiagonal)
                    e.Graphics.FillEllipse(bhb, _KnobRect)
                End Using
            Else
                Using bhb As New Drawing2D.LinearGradientBrush(_KnobRect, Color.Gray, Color.Black, Drawing2D.LinearGradientMode.ForwardDiagonal)
                    e.Graphics.FillEllipse(bhb, _KnobRect)
                End Using
            End If

            If _SetFocus = False Then
                pn.Color = Color.DarkGray

            Else
                pn.Color = Color.GreenYellow
            End If
            e.Graphics.DrawEllipse(pn, _KnobRect)

            ' Draw the pointer
            pn.Width = 3
            pn.StartCap = Drawing2D.LineCap.Round
            pn.EndCap = Drawing2D.LineCap.Round
            ' Both pointer endpoints are offset by _Value, so the drawn line turns as the value
            ' changes.
            Dim pt1 As Point = General.GetPoint(_Value + 198, _KnobRadius - (_KnobRadius / 2), _KnobCenter)
            Dim pt2 As Point = General.GetPoint(_Value + INCREMENT, -_KnobRadius + 6, _KnobCenter)
            e.Graphics.DrawLine(pn, pt1, pt2)
        End Using
    End Sub

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' Stop the knob from being focused when we
        ' receive the WM_KILLFOCUS message
        Select Case m.Msg
            Case WM_KILLFOCUS
                ' WM_KILLFOCUS carries the handle of the window gaining focus; the highlight is
                ' only cleared when that handle is non-zero.
                If m.WParam <> IntPtr.Zero Then
                    _SetFocus = False
                    Invalidate()
                End If
        End Select
        MyBase.WndProc(m)
    End Sub

    Private Sub KnobType1_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseWheel
        ' Blocks double-click handling until the next MouseUp clears this flag.
        _MouseKnobMove = True
    End Sub

    ''' <summary>
    ''' Returning True makes these keys reach OnKeyDown instead of being used for form navigation;
    ''' every other key returns False.
    ''' </summary>
    Protected Overrides Function IsInputKey(ByVal key As System.Windows.Forms.Keys) As Boolean
        Select Case key
            Case Keys.Right, Keys.Left, Keys.Up, Keys.Down, Keys.PageDown, Keys.PageUp, Keys.Return
                Return True
        End Select
        Return False
    End Function

    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        If Not _SetFocus Then
            Exit Sub
        End If

        Select Case e.KeyCode
            ' Each arrow press moves one step of 18, and PageUp or PageDown moves ten steps (180).
            Case Keys.Up, Keys.Right
                _Value += INCREMENT
                Raiseevent_Invalidate_Common()
            Case Keys.Down, Keys.Left
                _Value -= INCREMENT
                Raiseevent_Invalidate_Common()
            Case Keys.PageUp
                _Value += (INCREMENT * 10)
                Raiseevent_Invalidate_Common()
            Case Keys.PageDown
                _Value -= (INCREMENT * 10)
                Raiseevent_Invalidate_Common()
            Case Keys.Return
                RaiseEvent KnobDoubleClick(Name)
                KnobPressedIn()
            Case Keys.End
            Case Keys.Home
        End Select

    End Sub

    ''' <summary>
    ''' Shared by drag and key changes so listeners hear of the change before the repaint is queued.
    ''' </summary>
    Private Sub Raiseevent_Invalidate_Common()
        RaiseEvent ValueChanged(Name)
        Invalidate()
    End Sub

    Private Sub KnobType1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.DoubleClick
        If _MouseKnobMove Then Exit Sub
        RaiseEvent KnobDoubleClick(Name)
        KnobPressedIn()
    End Sub

    Private Sub KnobPressedIn()
        _KnobPressed = True
        Invalidate()
        ' The release runs on a separate thread so the pressed look can be timed without blocking
        ' the caller.
        Dim t As Thread = New Thread(AddressOf Me.KnobPressedIn1)
        t.Start()
    End Sub

    Private Sub KnobPressedIn1()
        Dim st As New Stopwatch
        st.Start()

        ' Waits 250 ms before restoring the normal knob colour.
        While st.ElapsedMilliseconds < 250
        End While

        _KnobPressed = False
        Invalidate()
    End Sub

    '
    '   Properties
    '
    Public Property Value1() As Integer
        Get
            Return _Value
        End Get
        Set(ByVal value As Integer)
            ' Out-of-range writes become 0 and reset the turn count, and the reset happens even
            ' when the write is then ignored for lack of focus.
            If value > 99999999 Or value < -99999999 Then
                value = 0
                _Revolutions = 0
            End If

            If Not _SetFocus Then Exit Property

            _Value = value
            ' Unlike Value, this setter notifies listeners; neither setter triggers a repaint.
            RaiseEvent ValueChanged(Name)
        End Set
    End Property
    Public Property Value() As Integer
        Get
            Return _Value
        End Get
        Set(ByVal value As Integer)
            If value > 99999999 Or value < -99999999 Then
                value = 0
                _Revolutions = 0
            End If

            If Not _SetFocus Then Exit Property
            _Value = value

        End Set
    End Property

    Public Property SetFocus() As Boolean
        Get
            Return _SetFocus
        End Get
        Set(ByVal value As Boolean)
            ' Setting this directly also repaints, so the outline colour follows the flag.
            _SetFocus = value
            Invalidate()
        End Set
    End Property

End Class
