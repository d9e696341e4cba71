' Draws a vertical bar with arrow zones at each end and a thumb whose position shows Value within
' the range 0 to Maximum. Resize computes the track bounds, the thumb height and the arrow hit
' regions. Paint draws from that geometry plus _ThumbTop, and rebuilds the thumb region that
' clicks are tested against. Value changes come from the property, from arrow or track clicks
' through ProcessUp, or from dragging through MouseChangeValue. Each path clamps the thumb with
' CheckLimits, repaints, and raises ValueChanged; thumb placement relies on Resize having set the
' track bounds first.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Public Class DisplayVScrollbar
    ' Needs to be made into a Progress Bar not a Scroll Bar All code should be removed that has to do with scrolling
    ' This is simply for Bars
    Inherits UserControl

    ''' <summary>
    ''' Upper end of the value range; the setter keeps it at 0 or above, and 0 stops MoveThumb from
    ''' placing the thumb.
    ''' </summary>
    Private _Maximum As Integer = 0

    Private _Value As Integer = 0

    ''' <summary>
    ''' True from any mouse button press anywhere on the control until release, so every mouse move
    ''' in between drags the thumb.
    ''' </summary>
    Private _DragModeEnabled As Boolean

    ''' <summary>
    ''' Hit-test zones covering the top and bottom tenth of the control, rebuilt on each resize
    ''' after the old ones are disposed.
    ''' </summary>
    Private _UpArrowRegion As Region
    Private _DownArrowRegion As Region

    Private _Center As Integer
    Private _Width As Integer
    Private _Height10Percent As Integer
    Private _UpperTrackBoundry As Integer
    Private _BottomTrackBoundry As Integer

    ''' <summary>
    ''' Rebuilt on each paint from _ThumbTop and _ThumbHeight, so clicks before the first paint find
    ''' no thumb.
    ''' </summary>
    Private _ThumbRegion As Region
    Private _ThumbTop As Integer
    Private _ThumbHeight As Integer

    ''' <summary>
    ''' Step size for arrow and track clicks as a percent of Maximum; 1 means a step of exactly one
    ''' unit instead.
    ''' </summary>
    Private _SmallChangePercent As Integer = 10


    Public Event ValueChanged As EventHandler


    ''' <summary>
    ''' Showing the control places the thumb to match the current Value.
    ''' </summary>
    Private Sub MyVScrollbar_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Visible Then
            MoveThumb()
        End If
    End Sub

    Private Sub MyVScrollbar_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        _Width = Width - 1
        _Center = CInt(_Width / 2)

        ' Example with Height 200: the tenth is 20, the track runs from 23 to 177, and the thumb
        ' height is CInt(154 * 0.2) = 31.
        _Height10Percent = CInt(Height * 0.1)

        _UpperTrackBoundry = _Height10Percent + 3
        _BottomTrackBoundry = Height - _Height10Percent - 3


        Using gpath As New GraphicsPath
            gpath.AddRectangle(New Rectangle(0, 0, Width, _Height10Percent))
            If _UpArrowRegion IsNot Nothing Then _UpArrowRegion.Dispose()
            _UpArrowRegion = New Region(gpath)

            gpath.Reset()
            gpath.AddRectangle(New Rectangle(0, Height - _Height10Percent, Width, _Height10Percent))
            If _DownArrowRegion IsNot Nothing Then _DownArrowRegion.Dispose()
            _DownArrowRegion = New Region(gpath)
        End Using

        _ThumbHeight = CInt((_BottomTrackBoundry - _UpperTrackBoundry) * 0.2)

        ' The track bounds have just changed, so the thumb is placed again for the current Value.
        MoveThumb()
    End Sub

    Private Sub MyVScrollbar_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Me.Paint
        Dim g As Graphics = e.Graphics
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        'background
        g.FillRectangle(Brushes.MidnightBlue, 0, 0, Width, Height)

        'for sizes less than specife, decrease the padding in drawing the 
        'up and down arrows
        Dim paddingSize As Integer
        ' Narrower controls get less inset so the arrows and thumb still fit; width 16 gives
        ' _Width 15 and padding 1.
        If _Width < 13 Then
            paddingSize = 0
        ElseIf _Width < 19 Then
            paddingSize = 1
        Else
            paddingSize = 2
        End If

        Using gpath As New GraphicsPath

            'draw Up arrow
            gpath.AddLine(1 + paddingSize, _Height10Percent, _Center, 1 + paddingSize)
            gpath.AddLine(_Center, 1 + paddingSize, _Width - 1 - paddingSize, _Height10Percent)
            gpath.AddLine(_Width - 1 - paddingSize, _Height10Percent, 1 + paddingSize, _Height10Percent)

            g.FillPath(Brushes.CornflowerBlue, gpath)

            'draw down arrow
            gpath.Reset()
            gpath.AddLine(_Center, Height - 2 - paddingSize, 1 + paddingSize, Height - _Height10Percent)
            gpath.AddLine(1 + paddingSize, Height - _Height10Percent, _Width - 1 - paddingSize, Height - _Height10Percent)
            gpath.AddLine(_Width - 1 - paddingSize, Height - _Height10Percent, _Center, Height - 2 - paddingSize)

            g.FillPath(Brushes.CornflowerBlue, gpath)

        End Using

        'draw thumb
        If _ThumbRegion IsNot Nothing Then _ThumbRegion.Dispose()
        _ThumbRegion = New Region(New RectangleF(2 + paddingSize, _ThumbTop, Width - 4 - (paddingSize * 2), _ThumbHeight))
        g.FillRegion(Brushes.CornflowerBlue, _ThumbRegion)

        'draw rectangle around control
        g.DrawRectangle(Pens.CornflowerBlue, 0, 0, Width - 1, Height - 1)

    End Sub

    Private Sub MyVScrollbar_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        Invalidate()
    End Sub



    Private Sub MyVScrollbar_MouseClick(sender As Object, e As MouseEventArgs) Handles Me.MouseClick
        If _UpArrowRegion IsNot Nothing AndAlso _UpArrowRegion.IsVisible(e.X, e.Y) Then
            ProcessUp(Keys.Up)
        ElseIf _DownArrowRegion IsNot Nothing AndAlso _DownArrowRegion.IsVisible(e.X, e.Y) Then
            ProcessUp(Keys.Down)
        Else
            ' Clicks on the thumb itself do nothing; clicks in the track above or below it step
            ' once toward that side.
            If _ThumbRegion IsNot Nothing AndAlso _ThumbRegion.IsVisible(e.X, e.Y) Then
            Else
                If e.Y < _ThumbTop Then
                    ProcessUp(Keys.Up)
                ElseIf e.Y > _ThumbTop + _ThumbHeight Then
                    ProcessUp(Keys.Down)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Down increases and Up decreases Value by one step, clamped to 0 through Maximum, then the
    ''' thumb is placed again. ValueChanged is raised even when clamping leaves Value unchanged; any
    ''' other key does nothing.
    ''' </summary>
    Protected Sub ProcessUp(ByVal keyData As Keys)
        Select Case keyData
            Case Keys.Down
                If _SmallChangePercent = 1 Then
                    _Value += 1
                Else
                    ' Example: 10 percent of Maximum 250 gives a step of 25; CInt rounds halves to
                    ' the nearest even number.
                    _Value += CInt(_SmallChangePercent / 100 * _Maximum)
                End If
                If _Value > _Maximum Then
                    _Value = _Maximum
                End If

                MoveThumb()

                RaiseEvent ValueChanged(Me, New EventArgs())
            Case Keys.Up
                If _SmallChangePercent = 1 Then
                    _Value -= 1
                Else
                    _Value -= CInt(_SmallChangePercent / 100 * _Maximum)
                End If
                If _Value < 0 Then
                    _Value = 0
                End If

                MoveThumb()

                RaiseEvent ValueChanged(Me, New EventArgs())
        End Select
    End Sub

    Private Sub MyVScrollbar_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        If Not _DragModeEnabled Then Exit Sub

        MouseChangeValue(e.Y)
    End Sub

    Private Sub MyVScrollbar_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
        _DragModeEnabled = True
    End Sub

    Private Sub MyVScrollbar_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp
        _DragModeEnabled = False
    End Sub

    ''' <summary>
    ''' Reverses MoveThumb by turning a pixel position into a value. With the 200-pixel layout,
    ''' mouse Y 85 gives (85 - 23) / 123 = 0.504, so Value is 50 of Maximum 100.
    ''' </summary>
    Private Sub MouseChangeValue(ByVal MouseY As Integer)

        _ThumbTop = MouseY

        ' Clamping before Value is derived makes a drag past either end give exactly 0 or Maximum.
        CheckLimits()

        Invalidate()

        Dim availableTrackArea As Integer = _BottomTrackBoundry - _UpperTrackBoundry - _ThumbHeight
        Dim updatedPercent As Single = CSng((_ThumbTop - _UpperTrackBoundry) / availableTrackArea)
        _Value = CInt(updatedPercent * _Maximum)

        RaiseEvent ValueChanged(Me, New EventArgs())
    End Sub

    ''' <summary>
    ''' Turns Value into a pixel position: Value 50 of Maximum 100 with the 200-pixel layout gives
    ''' 0.5 * 123 = 61.5, which rounds to 62, plus 23 gives a top of 85.
    ''' </summary>
    Private Sub MoveThumb()
        ' With no range to scale against, the thumb stays where it is.
        If _Maximum = 0 Then Exit Sub

        Dim Maxi As Integer
        If _Maximum < 0 Then Maxi = _Maximum * -1 Else Maxi = _Maximum

        Dim percent As Single = CSng(_Value / Maxi)

        If Single.IsNaN(percent) Then Exit Sub

        _ThumbTop = CInt(percent * (_BottomTrackBoundry - _UpperTrackBoundry - _ThumbHeight)) + _UpperTrackBoundry
        CheckLimits()

        Invalidate()
    End Sub

    Private Sub CheckLimits()

        If _ThumbTop < _UpperTrackBoundry Then
            _ThumbTop = _UpperTrackBoundry
        End If

        If _ThumbTop > _BottomTrackBoundry - _ThumbHeight Then
            _ThumbTop = _BottomTrackBoundry - _ThumbHeight
        End If

    End Sub

    Public Property Value As Integer
        Get
            Return _Value
        End Get
        Set(ByVal value As Integer)
            ' Out-of-range assignments are ignored rather than clamped, and assigning the current
            ' value raises no event.
            If value < 0 OrElse value > _Maximum Then Return

            If value = _Value Then Exit Property

            _Value = value

            MoveThumb()

            RaiseEvent ValueChanged(Me, New EventArgs())
        End Set
    End Property
    Public Property Maximum As Integer
        Get
            Return _Maximum
        End Get
        Set(ByVal value As Integer)
            ' Negative input is stored as 0; if the current Value no longer fits, it is pulled
            ' down to the new Maximum and ValueChanged fires.
            _Maximum = value
            If _Maximum < 0 Then _Maximum = 0
            If _Value > _Maximum Then
                _Value = _Maximum
                MoveThumb()
                RaiseEvent ValueChanged(Me, New EventArgs())
            End If
        End Set
    End Property

    Public Property SmallChangePercent As Integer
        Get
            Return _SmallChangePercent
        End Get
        Set(ByVal value As Integer)
            ' Values outside 1 through 100 are ignored, and the previous step size is kept.
            If value > 100 OrElse value < 1 Then Return

            _SmallChangePercent = value
        End Set
    End Property

End Class
