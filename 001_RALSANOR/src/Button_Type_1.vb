' Draws a custom clickable button whose shape, fill colour and label depend on a style number, the
' pointer and key state, the control's Name and the current radio type. Mouse, focus and Space-key
' overrides update the state flags and call Invalidate. Each repaint builds the outline, fills and
' strokes it, and sets Region from it so only the outline accepts clicks. It then draws either a
' text label or, for certain button names on certain radios, a triangle, arc-arrow or spoke glyph.
' Option Compare Text makes the Name checks case-insensitive.
Option Compare Text

Public Class Button_Type_1

    ''' <summary>
    ''' Outline selector read by Paint: 1 gives a rounded rectangle and 2 an ellipse; other values
    ''' add no figure to the path.
    ''' </summary>
    Private _Style As Integer
    ''' <summary>
    ''' Set by mouse down, Space key down or MouseDown1, and cleared by mouse up, click, mouse leave
    ''' or Space key up. Paint uses it to inset the outline and pick the pressed colour.
    ''' </summary>
    Private _MousePressed As Boolean
    Private _MeGotFocus As Boolean
    Private _MouseOver As Boolean
    Private _NormalColor As Color = Color.Gainsboro
    Private _MouseOverColor As Color = Color.Silver
    Private _PressedColor As Color = Color.Gray
    ''' <summary>
    ''' Captured from Font in the Load handler; every label is measured and drawn with this value.
    ''' </summary>
    Private _Font As Font

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or
                    ControlStyles.UserPaint Or
                    ControlStyles.ResizeRedraw, True)

        Me.UpdateStyles()

    End Sub

    Private Sub Button_Type_1_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        _Font = Font

    End Sub

    Private Sub Button_Type_1_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Using TempPath As New System.Drawing.Drawing2D.GraphicsPath, Pen1 As New Pen(Color.Black, 3), SB As New SolidBrush(Color.Blue)
            Dim d As Integer = 10
            Dim x0 As Integer
            Dim y0 As Integer
            Dim x As Integer = 5
            Dim y As Integer
            Dim Radius As Integer = 10
            Dim Width0 As Integer = Width
            Dim Height0 As Integer = Height
            Dim DrawSize As SizeF
            Dim Pnt1 As Point
            Dim Pnt2 As Point
            Dim Center As New Point

            e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

            ' The pressed look shrinks the outline 2 px on every side with a tighter corner. For a
            ' 60x30 button: unpressed it spans 0..60 x 0..30 with 20 px corner arcs; pressed it
            ' spans 2..58 x 2..28 with 14 px arcs.
            If _MousePressed Then
                x0 = 2
                y0 = 2
                Width0 -= 4
                Height0 -= 4
                Radius = 7

            End If

            If _Style = 1 Then
                ' Traced clockwise from the top-left: top edge, top-right arc from 270 degrees,
                ' right edge, then the bottom-right, bottom-left and top-left corners. Unpressed
                ' at 60x30, the top edge runs from (7,-1) to (40,-1) and the first arc sits in the
                ' box (40,-1,20,20).
                TempPath.AddLine(x0 + Radius - 3, y0 - 1, x0 + Width0 - (Radius * 2), y0 - 1)
                TempPath.AddArc(x0 + Width0 - (Radius * 2), y0 - 1, Radius * 2, Radius * 2, 270, 90)
                TempPath.AddLine(x0 + Width0, y0 + Radius, x0 + Width0, y0 + Height0 - (Radius * 2))
                TempPath.AddArc(x0 + Width0 - (Radius * 2), y0 + Height0 - (Radius * 2), Radius * 2, Radius * 2, 0, 90)
                TempPath.AddLine(x0 + Width0 - (Radius * 2), y0 + Height0, x0 + Radius, y0 + Height0)
                TempPath.AddArc(x0, y0 + Height0 - (Radius * 2), Radius * 2, Radius * 2, 90, 90)
                TempPath.AddLine(x0, y0 + Height0 - (Radius * 2), x0, y0 + Radius)
                TempPath.AddArc(x0, -1 + y0, Radius * 2, -1 + (Radius * 2), 180, 90)
            ElseIf _Style = 2 Then
                ' Width and height are reduced by 1 so the ellipse fits inside the client area.
                TempPath.AddEllipse(x0 + 0, y0 + 0, Width0 - 1, Height0 - 1)
            End If

            ' Pressed wins over hover, so a button held under the pointer shows _PressedColor.
            If _MousePressed = True Then
                SB.Color = _PressedColor
            ElseIf _MouseOver = True Then
                SB.Color = _MouseOverColor
            Else
                SB.Color = _NormalColor
            End If

            e.Graphics.FillPath(SB, TempPath)
            e.Graphics.DrawPath(Pen1, TempPath)

            ' The control is clipped to the outline, so clicks and drawing outside it are ignored.
            ' It is rebuilt on every paint, so the hit area also shrinks while the button is
            ' pressed. The outline is closed first: libgdiplus clips later paints to nothing
            ' with a Region made from an open figure.
            TempPath.CloseFigure()
            Region = New Region(TempPath)

            ' The outline has already been filled, stroked and turned into Region, so the path is
            ' emptied for reuse by the glyph branches below.
            TempPath.Reset()

            DrawSize = e.Graphics.MeasureString(Text, _Font)

            ' Glyph branches apply only when both the button name and _RadioType match. Any other
            ' button falls to the last branch, which draws black text centred with a small
            ' rightward nudge.
            If Name = "ScannerButton5" AndAlso (_RadioType = RadioType.BC780XLT OrElse _RadioType = RadioType.BC785D OrElse _RadioType = RadioType.BC796D) Then
                ' Upward triangle of side d at the left edge. Example: Height 30 gives y = 15 - 5
                ' - 1 = 9, apex (10,9) and base from (5,19) to (15,19).
                y = (Height \ 2) - (d \ 2) - 1

                TempPath.AddLine(x + (d \ 2), y, x + d, y + d)
                TempPath.AddLine(x + d, y + d, x, y + d)
                TempPath.AddLine(x, y + d, x + (d \ 2), y)
                e.Graphics.FillPath(Type_1_SB, TempPath)

                SB.Color = ForeColor
                ' The label starts 3 px right of the triangle (x + d + 3 = 18) and is centred
                ' vertically.
                e.Graphics.DrawString(Text, _Font, SB, x + d + 3, (Height - DrawSize.Height) / 2)

            ElseIf Name = "ScannerButton7" AndAlso (_RadioType = RadioType.BC780XLT OrElse _RadioType = RadioType.BC785D OrElse _RadioType = RadioType.BC796D) Then
                ' Downward triangle: the top edge runs (5,y) to (15,y) and the point sits at
                ' (10,y+10); the +1 puts it 2 px lower than the upward triangle.
                y = (Height \ 2) - (d \ 2) + 1

                TempPath.AddLine(x, y, x + d, y)
                TempPath.AddLine(x + d, y, x + (d \ 2), y + d)
                TempPath.AddLine(x + (d \ 2), y + d, x, y)

                SB.Color = Color.Black
                e.Graphics.FillPath(SB, TempPath)

                SB.Color = ForeColor
                e.Graphics.DrawString(Text, _Font, SB, x + d + 3, (Height - DrawSize.Height) / 2)

            ElseIf Name = "ScannerButton6" AndAlso (_RadioType = RadioType.BC785D OrElse _RadioType = RadioType.BC796D) Then

                Pen1.Color = Color.Black
                Pen1.Width = 1

                Pen1.EndCap = Drawing2D.LineCap.ArrowAnchor

                ' Two thin arcs with arrowhead end caps on opposite halves of the outline; they
                ' follow x0 and Width0, so they shrink with the pressed inset.
                e.Graphics.DrawArc(Pen1, x0, y0 + 2, Width0 - 4, Height0 - 4, 210, 135)

                e.Graphics.DrawArc(Pen1, x0 + 2, y0 + 1, Width0 - 4, Height0 - 4, 25, 135)

                SB.Color = ForeColor
                e.Graphics.DrawString(Text, _Font, SB, (Width - DrawSize.Width) / 2, (Height - DrawSize.Height) / 2)

            ElseIf Name = "ScannerButton20" AndAlso (_RadioType = RadioType.BC250D OrElse _RadioType = RadioType.BC296D) Then

                Pen1.Color = Color.Black
                Pen1.Width = 1

                Pen1.EndCap = Drawing2D.LineCap.ArrowAnchor

                e.Graphics.DrawArc(Pen1, x0 + 5, y0 + 6, Width0 - 12, Height0 - 12, 225, 100)

                e.Graphics.DrawArc(Pen1, x0 + 6, y0 + 5, Width0 - 12, Height0 - 12, 45, 100)

                SB.Color = ForeColor
                e.Graphics.DrawString(Text, _Font, SB, (Width - DrawSize.Width + 3) / 2, (Height - DrawSize.Height) / 2)

            ElseIf Name = "ScannerButton1" AndAlso (_RadioType = RadioType.BC250D OrElse _RadioType = RadioType.BC296D) Then

                SB.Color = ForeColor
                ' The two-line label is placed at fixed coordinates; Text is not drawn in this
                ' case.
                e.Graphics.DrawString("HOLD", _Font, SB, CSng(3), CSng(8))
                e.Graphics.DrawString("MAN", _Font, SB, CSng(4), CSng(17))


            ElseIf Name = "ScannerButton4" AndAlso (_RadioType = RadioType.BC250D OrElse _RadioType = RadioType.BC296D) Then
                ' Half the width, used below as the base length for the spoke end points.
                Dim d1 As Integer = CInt(Width / 2)

                SB.Color = Color.Black

                ' Filled centre dot whose size grows by the press offset, e.g. 10x10 unpressed and
                ' 12x12 pressed.
                e.Graphics.FillEllipse(SB, CInt(Width / 2) - CInt(Radius / 2) - CInt(x0 / 2), CInt(Height / 2) - CInt(Radius / 2) - y0, Radius + x0, Radius + y0)


                Pen1.Color = Color.Black
                Pen1.Width = 6

                e.Graphics.DrawLine(Pen1, CInt(Width / 2), CInt(Height / 2) + 2, CInt(Width / 2), CInt(Height / 2) + 9 - y0)

                Center.X = CInt(Width / 2)
                Center.Y = CInt(Height / 2)
                Pen1.Width = 1

                ' Seven spokes at 45, 90, ... 315 degrees. Each goes from a GetPoint result at the
                ' opposite angle to one at the spoke angle. Example: Width 40 and unpressed gives
                ' d1 = 20, distances 11 and -16.
                For d2 As Integer = 45 To 315 Step 45
                    Pnt1 = GetPoint(d2 + 180, (d1 - (d1 / 2) + 1) - CInt(y0 / 2), Center)
                    Pnt2 = GetPoint(d2 + 0, (0 - d1 + 4) + y0, Center)

                    e.Graphics.DrawLine(Pen1, Pnt1, Pnt2)
                Next

            ElseIf (Name = "ScannerButton3" OrElse Name = "ScannerButton22") AndAlso (_RadioType = RadioType.BC250D OrElse _RadioType = RadioType.BC296D) Then

                SB.Color = Color.Black

                e.Graphics.DrawString(Text, _Font, SB, (Width - DrawSize.Width + 2) / 2, (Height - DrawSize.Height) / 2)

            Else

                SB.Color = Color.Black

                e.Graphics.DrawString(Text, _Font, SB, (Width - DrawSize.Width + 5) / 2, (Height - DrawSize.Height) / 2)

            End If
        End Using

    End Sub

    Public ReadOnly Property BackgroundImage As Image
        Get
            Return MyBase.BackgroundImage
        End Get
    End Property

    ''' <summary>
    ''' Setting Text repaints, so the new label appears at once.
    ''' </summary>
    Public Overrides Property Text() As String
        Get
            Return MyBase.Text
        End Get
        Set(value As String)
            MyBase.Text = value
            Invalidate()
        End Set
    End Property

    Public Property Style As Int32
        Get
            Return _Style
        End Get
        Set(value As Int32)
            _Style = value
        End Set
    End Property

    Protected Overrides Sub OnResize(e As EventArgs)
        Invalidate()
    End Sub

    Protected Overrides Sub OnGotFocus(e As EventArgs)
        _MeGotFocus = True

        Invalidate()
    End Sub

    Protected Overrides Sub OnLostFocus(e As EventArgs)
        _MeGotFocus = False
        Invalidate()

    End Sub

    Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
        If e.KeyCode = Keys.Space Then
            _MousePressed = True
            Invalidate()
        End If
    End Sub

    ''' <summary>
    ''' Releasing Space clears the pressed look and raises Click, so the keyboard can trigger the
    ''' same handlers as the mouse.
    ''' </summary>
    Protected Overrides Sub OnKeyUp(e As KeyEventArgs)
        If e.KeyCode = Keys.Space Then
            _MousePressed = False
            Invalidate()
            RaiseEvent Click(Me, e)
        End If

    End Sub

    Protected Overrides Sub OnMouseEnter(e As EventArgs)
        _MouseOver = True
        Invalidate()
    End Sub

    ''' <summary>
    ''' Leaving also clears the pressed state, so dragging off a held button restores the normal
    ''' colour and full-size outline.
    ''' </summary>
    Protected Overrides Sub OnMouseLeave(e As EventArgs)
        _MouseOver = False
        _MousePressed = False
        Invalidate()
    End Sub

    ''' <summary>
    ''' This class raises its own Click, MouseDown and MouseUp events from the overrides below and
    ''' from the Space key handler.
    ''' </summary>
    Public Event Click(sender As Object, e As EventArgs)

    Public Event MouseDown(sender As Object, e As MouseEventArgs)

    Public Event MouseUp(sender As Object, e As MouseEventArgs)

    Protected Overrides Sub OnClick(e As EventArgs)
        _MousePressed = False
        Invalidate()
        RaiseEvent Click(Me, e)
    End Sub

    Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
        _MousePressed = True
        Invalidate()
        RaiseEvent MouseDown(Me, e)
    End Sub

    Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
        _MousePressed = False
        Invalidate()
        RaiseEvent MouseUp(Me, e)
    End Sub

    ''' <summary>
    ''' Lets other code show or clear the pressed look and repaint it without any mouse or key
    ''' input.
    ''' </summary>
    Public Property MouseDown1 As Boolean
        Get
            Return _MousePressed
        End Get
        Set(value As Boolean)
            _MousePressed = value
            Invalidate()
        End Set
    End Property

End Class
