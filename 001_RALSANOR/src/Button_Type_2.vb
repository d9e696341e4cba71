' Draws a custom push button whose face, border and label are all painted by hand instead of by a
' standard control. Mouse down and mouse up set and clear a pressed flag and then repaint. Every
' style shows a sunken look by swapping its two gradient colors, and most styles also shrink the
' face. ButtonStyle chooses both the painted outline and, through SetRegion, the window region
' that clips the control to that outline, so the two must stay in step. A second Select on
' ButtonSpecialText picks one of many fixed label layouts and falls back to ButtonText when the
' number has no case. Option Compare Text makes the string tests here, such as the Name check and
' the "<" and ">" checks, ignore case.
Option Compare Text
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

Public Class Button_Type_2

    ''' <summary>
    ''' Full client bounds with origin (0,0), rebuilt only in the Resize handler. Painting and the
    ''' region both derive from it. The border lines use Width - 1 and Height - 1 as the last pixel
    ''' column and row, which is right only while X and Y stay 0.
    ''' </summary>
    Private _Rect As Rectangle
    ''' <summary>
    ''' Pressed flag shared by the two mouse handlers, the MouseDown1 property and Paint. Every
    ''' style reads it to choose between the raised and the sunken drawing.
    ''' </summary>
    Private _MouseDown1 As Boolean
    ''' <summary>
    ''' Top of the face gradient when raised and bottom when pressed. ButtonInvertColor always takes
    ''' the other end, so swapping the pair is what makes the face look sunken.
    ''' </summary>
    Private _buttoncolor As Color = Color.DimGray
    ''' <summary>
    ''' Bottom of the face gradient when raised and top when pressed. It also starts the red
    ''' gradient of the special Style4 pressed case.
    ''' </summary>
    Private _buttoninvertcolor As Color = Color.FromArgb(32, 32, 32)
    ''' <summary>
    ''' Fills the label brush and also colors the hand-drawn pens of several special layouts, so it
    ''' tints figures as well as text.
    ''' </summary>
    Private _buttontextcolor As Color = Color.Black
    ''' <summary>
    ''' Shown by Case Else and by special layout 2. It is String.Empty by default, so a new button
    ''' shows no caption until ButtonText is set.
    ''' </summary>
    Private _buttontext As String = String.Empty
    ''' <summary>
    ''' Read only by the Style1 branch of Paint. The other styles ignore it.
    ''' </summary>
    Private _drawrectangle As Boolean
    ''' <summary>
    ''' Font for the large glyphs and for ButtonText. It is copied from the control's Font once in
    ''' the Load handler, so a Font assigned later only shows up if this field is also set.
    ''' </summary>
    Public _Font As Font
    ''' <summary>
    ''' Because the default is Style1, the region is a plain rectangle until ButtonStyle is changed.
    ''' </summary>
    Private _ButtonStyle As Style = Style.Style1
    ''' <summary>
    ''' 0 has no case in the label Select, so a new button falls through to Case Else and shows
    ''' ButtonText.
    ''' </summary>
    Private _ButtonSpecialText As Integer = 0
    ''' <summary>
    ''' Read only by layout 21, where "&lt;" and "&gt;" draw pixel arrows and any other text is
    ''' printed as is.
    ''' </summary>
    Private _ButtonSpecialTextString As String = String.Empty

    Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Applies the region for the current style and captures the font. DrawString needs a non-null
    ''' font, so _Font must be set here before any label that uses it is painted.
    ''' </summary>
    Private Sub Button_Type_4_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        SetRegion()
        _Font = Me.Font
    End Sub

    ''' <summary>
    ''' _Rect must be rebuilt first because SetRegion reads it. Invalidate then repaints every edge
    ''' at the new size, since the edge positions move with Width and Height.
    ''' </summary>
    Private Sub Button_Type_4_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        _Rect = New Rectangle(0, 0, Me.Width, Me.Height)
        SetRegion()
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Any mouse button sets the flag. Invalidate makes Paint run again with the sunken look.
    ''' </summary>
    Private Sub Button_Type_4_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        _MouseDown1 = True
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' The control receives the release even if the pointer has left it, so the button always
    ''' returns to the raised look on release.
    ''' </summary>
    Private Sub Button_Type_4_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        _MouseDown1 = False
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Paints in two stages: the shape chosen by ButtonStyle, then the label chosen by
    ''' ButtonSpecialText on top of it. The brush, path and StringFormat are released by the Using
    ''' blocks when painting ends.
    ''' </summary>
    Private Sub Button_Type_4_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        Using _textbrush = New SolidBrush(_buttontextcolor)
            Using _path = New GraphicsPath, sf = New StringFormat
                ' CInt rounds halves to even. Height 25 gives 12.5, which becomes 12, plus 1 is
                ' 13. Height 27 gives 13.5, which becomes 14, plus 1 is 15. Most point-placed
                ' labels use this row as their vertical center.
                Dim _HalfHeight As Integer = CInt(Me.Height / 2) + 1
                ' Same rounding on the width. Width 60 gives 31, so labels placed at _HalfWidth -
                ' 1 sit at x = 30.
                Dim _HalfWidth As Integer = CInt(Me.Width / 2) + 1
                With e.Graphics
                    .SmoothingMode = SmoothingMode.AntiAlias
                    .TextRenderingHint = TextRenderingHint.AntiAlias
                    ' Centering on both axes changes how the coordinates below work. A DrawString
                    ' given a Point centers the text on that point, so those numbers are text
                    ' centers, not top-left corners. Given a Rectangle, the text is centered
                    ' inside it.
                    sf.Alignment = StringAlignment.Center
                    sf.LineAlignment = StringAlignment.Center
                    Select Case ButtonStyle
                        Case Style.Style1
                            ' Raised Style1 traces the face one pixel smaller so the right and
                            ' bottom edge lines stay inside the control. The brush spans the whole
                            ' _Rect, so the gradient runs over the full height.
                            If _MouseDown1 = False Then
                                GetGraphicPathRectangle(_path, New Rectangle(_Rect.X, _Rect.Y, _Rect.Width - 1, _Rect.Height - 1))
                                Using _brush = New LinearGradientBrush(_Rect, _buttoncolor, _buttoninvertcolor, LinearGradientMode.Vertical)
                                    .FillPath(_brush, _path)
                                End Using
                                ' White on top and left, black on right and bottom, gives a raised
                                ' bevel. At 60 by 30 the lines run along x = 0 and x = 59, and
                                ' along y = 0 and y = 29.
                                Using _pen = New Pen(Color.White)
                                    .DrawLine(_pen, _Rect.Left, _Rect.Top, _Rect.Width - 1, _Rect.Top)
                                    .DrawLine(_pen, _Rect.Left, _Rect.Top, _Rect.Left, _Rect.Height - 1)
                                End Using
                                Using _pen = New Pen(Color.Black)
                                    .DrawLine(_pen, _Rect.Width - 1, _Rect.Top, _Rect.Width - 1, _Rect.Height - 1)
                                    .DrawLine(_pen, _Rect.Left, _Rect.Height - 1, _Rect.Width - 1, _Rect.Height - 1)
                                End Using
                            Else
                                ' When pressed, the face is inset by one pixel on every side and
                                ' the gradient is reversed. All four edges are drawn black, so the
                                ' light bevel disappears.
                                GetGraphicPathRectangle(_path, New Rectangle(_Rect.X + 1, _Rect.Y + 1, _Rect.Width - 2, _Rect.Height - 2))
                                Using _brush = New LinearGradientBrush(_Rect, _buttoninvertcolor, _buttoncolor, LinearGradientMode.Vertical)
                                    .FillPath(_brush, _path)
                                End Using
                                Using _pen = New Pen(Color.Black)
                                    .DrawLine(_pen, _Rect.Left, _Rect.Top, _Rect.Width - 1, _Rect.Top)
                                    .DrawLine(_pen, _Rect.Left, _Rect.Top, _Rect.Left, _Rect.Height - 1)
                                    .DrawLine(_pen, _Rect.Width - 1, _Rect.Top, _Rect.Width - 1, _Rect.Height - 1)
                                    .DrawLine(_pen, _Rect.Left, _Rect.Height - 1, _Rect.Width - 1, _Rect.Height - 1)
                                End Using
                            End If
                            ' Drawn after the face but before the label, so any label sits on top
                            ' of it. At 60 by 30 the block starts at (5,5) and is 48 by 20. That
                            ' leaves 7 pixels on the right and 5 pixels on each other side.
                            If _drawrectangle Then .FillRectangle(Brushes.Black, New Rectangle(5, 5, _Rect.Width - 12, _Rect.Height - 10))

                        Case Style.Style2
                            ' A radius of 5 gives 10 by 10 corner boxes. This dark outline is
                            ' traced one pixel inside the bounds, whatever the pressed state.
                            GetGraphicPathRoundedRectangle(_path, New Rectangle(_Rect.X, _Rect.Y, _Rect.Width - 1, _Rect.Height - 1), 5)
                            Using _pen = New Pen(Color.FromArgb(60, 60, 60))
                                .DrawPath(_pen, _path)
                            End Using
                            ' The raised face starts one pixel in and is 3 pixels narrower and
                            ' shorter. The pressed face starts two pixels in and is 4 pixels
                            ' smaller. At width 60 that means 57 pixels wide from x = 1 when
                            ' raised, and 56 pixels wide from x = 2 when pressed.
                            If _MouseDown1 = False Then
                                Using _brush = New LinearGradientBrush(_Rect, _buttoncolor, _buttoninvertcolor, LinearGradientMode.Vertical)
                                    GetGraphicPathRoundedRectangle(_path, New Rectangle(_Rect.X + 1, _Rect.Y + 1, _Rect.Width - 3, _Rect.Height - 3), 5)
                                    .FillPath(_brush, _path)
                                End Using
                            Else
                                Using _brush = New LinearGradientBrush(_Rect, _buttoninvertcolor, _buttoncolor, LinearGradientMode.Vertical)
                                    GetGraphicPathRoundedRectangle(_path, New Rectangle(_Rect.X + 2, _Rect.Y + 2, _Rect.Width - 4, _Rect.Height - 4), 5)
                                    .FillPath(_brush, _path)
                                End Using
                            End If

                        ' Style3 first fills the full-size path with a fixed dark-to-silver
                        ' gradient that ignores the color properties. The face from the color
                        ' properties goes on top, inset 2 pixels when raised and 3 when pressed.
                        Case Style.Style3
                            GetGraphicPathOval(_path, _Rect)
                            Using _brush = New LinearGradientBrush(_Rect, Color.FromArgb(32, 32, 32), Color.Silver, LinearGradientMode.Vertical)
                                .FillPath(_brush, _path)
                            End Using
                            If _MouseDown1 = False Then
                                GetGraphicPathOval(_path, New Rectangle(_Rect.X + 2, _Rect.Y + 2, _Rect.Width - 4, _Rect.Height - 4))
                                Using _brush = New LinearGradientBrush(_Rect, _buttoncolor, _buttoninvertcolor, LinearGradientMode.Vertical)
                                    .FillPath(_brush, _path)
                                End Using
                            Else
                                GetGraphicPathOval(_path, New Rectangle(_Rect.X + 3, _Rect.Y + 3, _Rect.Width - 6, _Rect.Height - 6))
                                Using _brush = New LinearGradientBrush(_Rect, _buttoninvertcolor, _buttoncolor, LinearGradientMode.Vertical)
                                    .FillPath(_brush, _path)
                                End Using
                            End If

                        ' Like Style3 but with a fixed dark-to-DarkGray outer fill. Here the
                        ' pressed face keeps the same 2 pixel inset as the raised one.
                        Case Style.Style4
                            GetGraphicPathOval(_path, _Rect)
                            Using _brush = New LinearGradientBrush(_Rect, Color.FromArgb(64, 64, 64), Color.DarkGray, LinearGradientMode.Vertical)
                                .FillPath(_brush, _path)
                            End Using
                            If _MouseDown1 = False Then
                                GetGraphicPathOval(_path, New Rectangle(_Rect.X + 2, _Rect.Y + 2, _Rect.Width - 4, _Rect.Height - 4))
                                Using _brush = New LinearGradientBrush(_Rect, _buttoncolor, _buttoninvertcolor, LinearGradientMode.Vertical)
                                    .FillPath(_brush, _path)
                                End Using
                            Else

                                ' When Main._RadioType equals any of the six listed values and
                                ' this control's Name matches "ScannerButton2"
                                ' (case-insensitively), the pressed face fades to red instead of
                                ' ButtonColor. The shape and inset are the same as the ordinary
                                ' pressed face.
                                If (Main._RadioType = Main.RadioType.BCD396T OrElse Main._RadioType = Main.RadioType.BR330T OrElse Main._RadioType = Main.RadioType.BC346XT OrElse Main._RadioType = Main.RadioType.BC346XTC OrElse Main._RadioType = Main.RadioType.BCD396XT OrElse Main._RadioType = Main.RadioType.BCD325P2) AndAlso Name = "ScannerButton2" Then
                                    GetGraphicPathOval(_path, New Rectangle(_Rect.X + 2, _Rect.Y + 2, _Rect.Width - 4, _Rect.Height - 4))
                                    Using _brush = New LinearGradientBrush(_Rect, _buttoninvertcolor, Color.Red, LinearGradientMode.Vertical)
                                        .FillPath(_brush, _path)
                                    End Using

                                Else
                                    GetGraphicPathOval(_path, New Rectangle(_Rect.X + 2, _Rect.Y + 2, _Rect.Width - 4, _Rect.Height - 4))
                                    Using _brush = New LinearGradientBrush(_Rect, _buttoninvertcolor, _buttoncolor, LinearGradientMode.Vertical)
                                        .FillPath(_brush, _path)
                                    End Using
                                End If
                            End If
                            ' Drawn on every Style4 button, pressed or not. The ellipse box starts
                            ' at x = -2 and is 30 wide and Height + 2 tall. The arc sweeps 194
                            ' degrees clockwise from 80 to 274 degrees, so it covers the bottom,
                            ' the left side and the top. It only shades roughly the left 28
                            ' pixels, whatever the width.
                            Using _pen = New Pen(Color.Black, 2)
                                e.Graphics.DrawArc(_pen, -2, -1, 30, Me.Height + 2, 80, 194)
                            End Using

                    End Select
                    ' Drawn after the shape so it lands on top. Only a number with no Case at all
                    ' reaches Case Else. Numbers whose Case is empty (6 to 8, 10 to 12, 14 to 16,
                    ' 18 and 19) draw no label, even if ButtonText is set.
                    Select Case (ButtonSpecialText)
                        Case 1
                            ' Two overlapping full-width bands: a 15 pixel band from y = 1 in
                            ' _Font, and a 12 pixel band from y = 12 in small bold red. Both are
                            ' centered horizontally.
                            e.Graphics.DrawString("DEPT", _Font, _textbrush, New Rectangle(_Rect.X, _Rect.Y + 1, _Rect.Width, 15), sf)
                            Using _fontsmall = New Font("Arial", 8, FontStyle.Bold)
                                e.Graphics.DrawString("SITE", _fontsmall, Brushes.Red, New Rectangle(_Rect.X, _Rect.Y + 12, _Rect.Width, 12), sf)
                            End Using
                        Case 2
                            ' Same two-band layout as 1, but the top line comes from ButtonText.
                            e.Graphics.DrawString(_buttontext, _Font, _textbrush, New Rectangle(_Rect.X, _Rect.Y + 1, _Rect.Width, 15), sf)
                            Using _fontsmall = New Font("Arial", 8, FontStyle.Bold)
                                e.Graphics.DrawString("MOD", _fontsmall, Brushes.Red, New Rectangle(_Rect.X, _Rect.Y + 12, _Rect.Width, 12), sf)
                            End Using
                        Case 3
                            ' Layout 3 draws a 20 point "." centered at (10,12), with "No"
                            ' centered at x = 25 on the half-height row.
                            Using _font = New Font("Arial", 20, FontStyle.Bold)
                                e.Graphics.DrawString(".", _font, _textbrush, New Point(10, 12), sf)
                            End Using
                            Using _font = New Font("Arial", 8, FontStyle.Bold)
                                e.Graphics.DrawString("No", _font, _textbrush, New Point(25, _HalfHeight), sf)
                            End Using
                        Case 4
                            ' Layout 4 puts a large "E" at x = 12 and a small word at x = 28, both
                            ' on the half-height row.
                            e.Graphics.DrawString("E", _Font, _textbrush, New Point(12, _HalfHeight), sf)
                            Using _font = New Font("Arial", 8, FontStyle.Bold)
                                e.Graphics.DrawString("Yes", _font, _textbrush, New Point(28, _HalfHeight), sf)
                            End Using
                        Case 5
                            ' DrawThickLine is reused as an x offset for three figures. At 7 come
                            ' five short strokes, an arc and three lines in the text color. At 23
                            ' comes a slash from (26,5) down to (20,21). At 27 come the silver arc
                            ' and stroke.
                            Dim DrawThickLine As Integer = 7
                            Using _pen = New Pen(_buttontextcolor, 2)
                                e.Graphics.DrawLine(_pen, 0 + DrawThickLine, 7, 0 + DrawThickLine, 10)
                                e.Graphics.DrawLine(_pen, 3 + DrawThickLine, 5, 3 + DrawThickLine, 8)
                                e.Graphics.DrawLine(_pen, 6 + DrawThickLine, 4, 6 + DrawThickLine, 7)
                                e.Graphics.DrawLine(_pen, 9 + DrawThickLine, 5, 9 + DrawThickLine, 8)
                                e.Graphics.DrawLine(_pen, 12 + DrawThickLine, 7, 12 + DrawThickLine, 10)
                                e.Graphics.DrawArc(_pen, 2 + DrawThickLine, 8, 7, 7, 180, 180)
                                e.Graphics.DrawLine(_pen, 2 + DrawThickLine, 11, 4 + DrawThickLine, 20)
                                e.Graphics.DrawLine(_pen, 9 + DrawThickLine, 11, 7 + DrawThickLine, 20)
                                e.Graphics.DrawLine(_pen, 4 + DrawThickLine, 20, 7 + DrawThickLine, 20)
                                DrawThickLine = 23
                                e.Graphics.DrawLine(_pen, 3 + DrawThickLine, 5, -3 + DrawThickLine, 21)
                                DrawThickLine = 27
                                ' Changing Color on the same pen only affects the strokes drawn
                                ' after it. The 2 pixel width is kept.
                                _pen.Color = Color.Silver
                                e.Graphics.DrawArc(_pen, 0 + DrawThickLine, 9, 11, 11, 303, 300)
                                e.Graphics.DrawLine(_pen, 6 + DrawThickLine, 6, 6 + DrawThickLine, 15)
                            End Using
                        Case 6

                        Case 7

                        Case 8

                        Case 9
                            ' Layout 9 is a digit at x = 8 plus two lines meeting at (16,
                            ' _HalfHeight - 2) and spreading 5 pixels up and down to x = 22,
                            ' forming a left-pointing chevron. With Height 25 the vertex is
                            ' (16,11) and the ends are (22,6) and (22,16).
                            Using _pen = New Pen(_buttontextcolor, 2)
                                e.Graphics.DrawString("4", _Font, _textbrush, New Point(8, _HalfHeight), sf)
                                e.Graphics.DrawLine(_pen, 16, _HalfHeight - 2, 22, _HalfHeight - 5 - 2)
                                e.Graphics.DrawLine(_pen, 16, _HalfHeight - 2, 22, _HalfHeight + 5 - 2)
                                Using _font = New Font("Arial", 8, FontStyle.Bold)
                                    e.Graphics.DrawString("ATT", _font, _textbrush, New Point(38, _HalfHeight - 1), sf)
                                End Using
                            End Using
                        Case 10

                        Case 11

                        Case 12

                        Case 13
                            e.Graphics.DrawString("5", _Font, _textbrush, New Point(8, _HalfHeight), sf)

                        Case 14

                        Case 15

                        Case 16

                        Case 17
                            ' Mirror of layout 9. The lines meet at (22, _HalfHeight - 2), so the
                            ' chevron points right.
                            Using _pen = New Pen(_buttontextcolor, 2)
                                e.Graphics.DrawString("6", _Font, _textbrush, New Point(8, _HalfHeight), sf)

                                e.Graphics.DrawLine(_pen, 16, _HalfHeight - 5 - 2, 22, _HalfHeight - 2)
                                e.Graphics.DrawLine(_pen, 16, _HalfHeight + 5 - 2, 22, _HalfHeight - 2)
                                Using _font = New Font("Arial", 8, FontStyle.Bold)
                                    e.Graphics.DrawString("WX", _font, _textbrush, New Point(38, _HalfHeight - 1), sf)
                                End Using
                            End Using
                        Case 18

                        Case 19

                        Case 20
                            ' Same band layout as 1, but with a smaller 6 point red bottom band
                            ' starting at y = 13.
                            Using _font = New Font("Arial", 8, FontStyle.Bold)
                                e.Graphics.DrawString("REPLAY", _font, _textbrush, New Rectangle(_Rect.X, _Rect.Y + 1, _Rect.Width, 15), sf)
                            End Using
                            Using _fontsmall = New Font("Arial", 6, FontStyle.Bold)
                                e.Graphics.DrawString("RECORD", _fontsmall, Brushes.Red, New Rectangle(_Rect.X, _Rect.Y + 13, _Rect.Width, 13), sf)
                            End Using
                        Case 21
                            ' A 16 by 4 bar at the top whose left edge is _HalfWidth - 10. At
                            ' width 60 it runs from x = 21 to x = 37.
                            e.Graphics.FillRectangle(_textbrush, _HalfWidth - 10, 3, 16, 4)

                            ' plus and vert shift the hard-coded pixel columns. Columns 50 + plus
                            ' to 61 + plus land on x = 22 to 33, and rows 14 + vert to 25 + vert
                            ' land on y = 10 to 21, whatever the control size.
                            Dim plus As Integer = -28
                            Dim vert As Integer = -4
                            ' Each pair of 1 pixel columns grows one pixel up and one down. x = 22
                            ' and 23 cover y = 15 to 16, and x = 32 and 33 cover y = 10 to 21. The
                            ' result is a filled triangle with its tip on the left at x = 22.
                            If _ButtonSpecialTextString = "<" Then
                                Using _pen = New Pen(_buttontextcolor)
                                    e.Graphics.DrawLine(_pen, _Rect.X + 50 + plus, _Rect.Y + 19 + vert, _Rect.X + 50 + plus, _Rect.Y + 20 + vert)
                                    e.Graphics.DrawLine(_pen, _Rect.X + 51 + plus, _Rect.Y + 19 + vert, _Rect.X + 51 + plus, _Rect.Y + 20 + vert)
                                    e.Graphics.DrawLine(_pen, _Rect.X + 52 + plus, _Rect.Y + 18 + vert, _Rect.X + 52 + plus, _Rect.Y + 21 + vert)
                                    e.Graphics.DrawLine(_pen, _Rect.X + 53 + plus, _Rect.Y + 18 + vert, _Rect.X + 53 + plus, _Rect.Y + 21 + vert)
                                    e.Graphics.DrawLine(_pen, _Rect.X + 54 + plus, _Rect.Y + 17 + vert, _Rect.X + 54 + plus, _Rect.Y + 22 + vert)
                                    e.Graphics.DrawLine(_pen, _Rect.X + 55 + plus, _Rect.Y + 17 + vert, _Rect.X + 55 + plus, _Rect.Y + 22 + vert)
                                    e.Graphics.DrawLine(_pen, _Rect.X + 56 + plus, _Rect.Y + 16 + vert, _Rect.X + 56 + plus, _Rect.Y + 23 + vert)
                                    e.Graphics.DrawLine(_pen, _Rect.X + 57 + plus, _Rect.Y + 16 + vert, _Rect.X + 57 + plus, _Rect.Y + 23 + vert)
                                    e.Graphics.DrawLine(_pen, _Rect.X + 58 + plus, _Rect.Y + 15 + vert, _Rect.X + 58 + plus, _Rect.Y + 24 + vert)
                                    e.Graphics.DrawLine(_pen, _Rect.X + 59 + plus, _Rect.Y + 15 + vert, _Rect.X + 59 + plus, _Rect.Y + 24 + vert)
                                    e.Graphics.DrawLine(_pen, _Rect.X + 60 + plus, _Rect.Y + 14 + vert, _Rect.X + 60 + plus, _Rect.Y + 25 + vert)
                                    e.Graphics.DrawLine(_pen, _Rect.X + 61 + plus, _Rect.Y + 14 + vert, _Rect.X + 61 + plus, _Rect.Y + 25 + vert)
                                End Using
                            ElseIf _ButtonSpecialTextString = ">" Then
                                ' Mirrored columns: the tallest are at x = 22 (y = 10 to 21) and
                                ' the shortest at x = 33 (y = 15 to 16), so the tip is on the
                                ' right.
                                Using _pen = New Pen(_buttontextcolor)
                                    e.Graphics.DrawLine(_pen, _Rect.X + 50 + plus, _Rect.Y + 14 + vert, _Rect.X + 50 + plus, _Rect.Y + 25 + vert)
                                    e.Graphics.DrawLine(_pen, _Rect.X + 51 + plus, _Rect.Y + 14 + vert, _Rect.X + 51 + plus, _Rect.Y + 25 + vert)
                                    e.Graphics.DrawLine(_pen, _Rect.X + 52 + plus, _Rect.Y + 15 + vert, _Rect.X + 52 + plus, _Rect.Y + 24 + vert)
                                    e.Graphics.DrawLine(_pen, _Rect.X + 53 + plus, _Rect.Y + 15 + vert, _Rect.X + 53 + plus, _Rect.Y + 24 + vert)
                                    e.Graphics.DrawLine(_pen, _Rect.X + 54 + plus, _Rect.Y + 16 + vert, _Rect.X + 54 + plus, _Rect.Y + 23 + vert)
                                    e.Graphics.DrawLine(_pen, _Rect.X + 55 + plus, _Rect.Y + 16 + vert, _Rect.X + 55 + plus, _Rect.Y + 23 + vert)
                                    e.Graphics.DrawLine(_pen, _Rect.X + 56 + plus, _Rect.Y + 17 + vert, _Rect.X + 56 + plus, _Rect.Y + 22 + vert)
                                    e.Graphics.DrawLine(_pen, _Rect.X + 57 + plus, _Rect.Y + 17 + vert, _Rect.X + 57 + plus, _Rect.Y + 22 + vert)
                                    e.Graphics.DrawLine(_pen, _Rect.X + 58 + plus, _Rect.Y + 18 + vert, _Rect.X + 58 + plus, _Rect.Y + 21 + vert)
                                    e.Graphics.DrawLine(_pen, _Rect.X + 59 + plus, _Rect.Y + 18 + vert, _Rect.X + 59 + plus, _Rect.Y + 21 + vert)
                                    e.Graphics.DrawLine(_pen, _Rect.X + 60 + plus, _Rect.Y + 19 + vert, _Rect.X + 60 + plus, _Rect.Y + 20 + vert)
                                    e.Graphics.DrawLine(_pen, _Rect.X + 61 + plus, _Rect.Y + 19 + vert, _Rect.X + 61 + plus, _Rect.Y + 20 + vert)
                                End Using
                            Else
                                Using _font = New Font("Arial", 8, FontStyle.Bold)
                                    ' Any other string is printed in 8 point bold, centered at
                                    ' (_HalfWidth - 1, _HalfHeight). An empty string leaves only
                                    ' the bar visible.
                                    e.Graphics.DrawString(_ButtonSpecialTextString, _font, _textbrush, New Point(_HalfWidth - 1, _HalfHeight - 0), sf)
                                End Using
                            End If
                        Case 22
                            ' Layouts 22 to 30 and 32 share one pattern. A digit in _Font is
                            ' centered at x = 8, and a short 8 point word is centered at x = 31 to
                            ' 33, one pixel above the half-height row.
                            e.Graphics.DrawString("1", _Font, _textbrush, New Point(8, _HalfHeight - 0), sf)
                            Using _font = New Font("Arial", 8, FontStyle.Bold)
                                e.Graphics.DrawString("SRCH1", _font, _textbrush, New Point(33, _HalfHeight - 1), sf)
                            End Using
                        Case 23
                            e.Graphics.DrawString("2", _Font, _textbrush, New Point(8, _HalfHeight - 0), sf)
                            Using _font = New Font("Arial", 8, FontStyle.Bold)
                                e.Graphics.DrawString("SRCH2", _font, _textbrush, New Point(33, _HalfHeight - 1), sf)
                            End Using
                        Case 24
                            e.Graphics.DrawString("3", _Font, _textbrush, New Point(8, _HalfHeight - 0), sf)
                            Using _font = New Font("Arial", 8, FontStyle.Bold)
                                e.Graphics.DrawString("SRCH3", _font, _textbrush, New Point(33, _HalfHeight - 1), sf)
                            End Using
                        Case 25
                            e.Graphics.DrawString("4", _Font, _textbrush, New Point(8, _HalfHeight - 0), sf)
                            Using _font = New Font("Arial", 8, FontStyle.Bold)
                                e.Graphics.DrawString("ATT", _font, _textbrush, New Point(32, _HalfHeight - 1), sf)
                            End Using
                        Case 26
                            e.Graphics.DrawString("5", _Font, _textbrush, New Point(8, _HalfHeight - 0), sf)
                            Using _font = New Font("Arial", 8, FontStyle.Bold)
                                e.Graphics.DrawString("DIM", _font, _textbrush, New Point(31, _HalfHeight - 1), sf)
                            End Using
                        Case 27
                            e.Graphics.DrawString("6", _Font, _textbrush, New Point(8, _HalfHeight - 0), sf)
                            Using _font = New Font("Arial", 8, FontStyle.Bold)
                                e.Graphics.DrawString("WX", _font, _textbrush, New Point(31, _HalfHeight - 1), sf)
                            End Using
                        Case 28
                            e.Graphics.DrawString("7", _Font, _textbrush, New Point(8, _HalfHeight - 0), sf)
                            Using _font = New Font("Arial", 8, FontStyle.Bold)
                                e.Graphics.DrawString("IFX", _font, _textbrush, New Point(32, _HalfHeight - 1), sf)
                            End Using
                        Case 29
                            e.Graphics.DrawString("8", _Font, _textbrush, New Point(8, _HalfHeight - 0), sf)
                            Using _font = New Font("Arial", 8, FontStyle.Bold)
                                e.Graphics.DrawString("REV", _font, _textbrush, New Point(32, _HalfHeight - 1), sf)
                            End Using
                        Case 30
                            e.Graphics.DrawString("9", _Font, _textbrush, New Point(8, _HalfHeight - 0), sf)
                            Using _font = New Font("Arial", 8, FontStyle.Bold)
                                e.Graphics.DrawString("DISP", _font, _textbrush, New Point(32, _HalfHeight - 1), sf)
                            End Using
                        Case 31
                            ' Layout 31 draws a 6 by 6 block from (8, _HalfHeight - 4), so it
                            ' spans rows _HalfHeight - 4 to _HalfHeight + 1. Two words are stacked
                            ' at fixed rows 8 and 18.
                            e.Graphics.FillRectangle(_textbrush, 8, _HalfHeight - 4, 6, 6)
                            Using _font = New Font("Arial", 8, FontStyle.Bold)
                                e.Graphics.DrawString("NO", _font, _textbrush, New Point(31, 8), sf)
                                e.Graphics.DrawString("PRI", _font, _textbrush, New Point(31, 18), sf)
                            End Using
                        Case 32
                            e.Graphics.DrawString("0", _Font, _textbrush, New Point(8, _HalfHeight - 0), sf)
                            Using _font = New Font("Arial", 8, FontStyle.Bold)
                                e.Graphics.DrawString("LVL", _font, _textbrush, New Point(32, _HalfHeight - 1), sf)
                            End Using
                        Case 33
                            ' Layout 33 uses three text sizes: a large "E", an 8 point word at y =
                            ' 8, and a 7.5 point word at y = 20 shifted 2 pixels right.
                            e.Graphics.DrawString("E", _Font, _textbrush, New Point(7, _HalfHeight - 0), sf)
                            Using _font = New Font("Arial", 8, FontStyle.Bold)
                                e.Graphics.DrawString("YES", _font, _textbrush, New Point(32, 8), sf)
                            End Using
                            Using _font = New Font("Arial", 7.5, FontStyle.Bold)
                                e.Graphics.DrawString("Q.SRCH", _font, _textbrush, New Point(34, 20), sf)
                            End Using
                        Case 34
                            Using _font = New Font("Arial", 8, FontStyle.Bold)
                                ' Layouts 34, 37, 38 and 39 draw a single word centered one pixel
                                ' up and left of the button center. Layout 39 uses 9 point orange
                                ' instead of the text color.
                                e.Graphics.DrawString("AVOID", _font, _textbrush, New Point(_HalfWidth - 1, _HalfHeight - 1), sf)
                            End Using
                        Case 35
                            Using _font = New Font("Arial", 7.5, FontStyle.Bold)
                                ' Layouts 35 and 36 stack two words near the horizontal center at
                                ' fixed rows 8 and 20, so they do not follow the control height.
                                e.Graphics.DrawString("REPLAY", _font, _textbrush, New Point(_HalfWidth - 1, 8), sf)
                            End Using
                            Using _font = New Font("Arial", 7, FontStyle.Bold)
                                e.Graphics.DrawString("RECORD", _font, Brushes.Red, New Point(_HalfWidth - 1, 20), sf)
                            End Using
                        Case 36
                            Using _font = New Font("Arial", 8, FontStyle.Bold)
                                e.Graphics.DrawString("ZIP", _font, _textbrush, New Point(_HalfWidth - 1, 8), sf)
                            End Using
                            Using _font = New Font("Arial", 6.5, FontStyle.Bold)
                                e.Graphics.DrawString("SERVICES", _font, _textbrush, New Point(_HalfWidth - 2, 20), sf)
                            End Using
                        Case 37
                            Using _font = New Font("Arial", 8, FontStyle.Bold)
                                e.Graphics.DrawString("FUNC", _font, _textbrush, New Point(_HalfWidth - 1, _HalfHeight - 1), sf)
                            End Using
                        Case 38
                            Using _font = New Font("Arial", 8, FontStyle.Bold)
                                e.Graphics.DrawString("MENU", _font, _textbrush, New Point(_HalfWidth - 1, _HalfHeight - 1), sf)
                            End Using
                        Case 39
                            Using _font = New Font("Arial", 9, FontStyle.Bold)
                                e.Graphics.DrawString("Func", _font, Brushes.Orange, New Point(_HalfWidth - 1, _HalfHeight - 1), sf)
                            End Using
                        Case 40
                            Using _font = New Font("Arial", 8, FontStyle.Bold)
                                e.Graphics.DrawString("Hold", _font, _textbrush, New Point(17, 7), sf)
                            End Using
                            ' DrawCC receives the Graphics, the position (24,7) and orange. It
                            ' runs after "Hold", so its output covers that text wherever they
                            ' overlap.
                            DrawCC(e.Graphics, 24, 7, Color.Orange)
                        Case 41
                            Using _font = New Font("Arial", 8, FontStyle.Bold)
                                ' Layouts 41 and 52 put two words at rows 9 and 19. The second
                                ' word is orange and its center is 8 pixels further right.
                                e.Graphics.DrawString("Srch", _font, _textbrush, New Point(18, 9), sf)
                                e.Graphics.DrawString("Svc", _font, Brushes.Orange, New Point(26, 19), sf)
                            End Using
                        Case 42
                            Using _font = New Font("Arial", 8, FontStyle.Bold)
                                e.Graphics.DrawString("L/O", _font, _textbrush, New Point(17, 9), sf)
                            End Using
                            ' Layout 42 is anchored at origin (26,6). It draws an orange upper
                            ' half-arc in an 8 by 7 box at (27,11), then the outline of a 10 by 6
                            ' rectangle from (26,15).
                            Dim x = 26
                            Dim y = 6
                            Using _pen = New Pen(Color.Orange, 2)
                                e.Graphics.DrawArc(_pen, x + 1, y + 5, 8, 7, 180, 180)
                                e.Graphics.DrawLine(_pen, x + 0, y + 9, x + 0 + 9, y + 9)
                                e.Graphics.DrawLine(_pen, x + 0, y + 9, x + 0, y + 9 + 6)
                                e.Graphics.DrawLine(_pen, x + 0, y + 9 + 6, x + 0 + 10, y + 9 + 6)
                                e.Graphics.DrawLine(_pen, x + 0 + 10, y + 9, x + 0 + 10, y + 9 + 6)
                            End Using
                            ' The fill comes after the outline and covers its inner half. The
                            ' black dot at (29,15) and the black stroke from (31,18) to (31,21)
                            ' come last so they stay on top.
                            e.Graphics.FillRectangle(Brushes.Orange, New Rectangle(x + 0, y + 9, 10, 7))
                            e.Graphics.FillEllipse(Brushes.Black, New Rectangle(x + 3, y + 9, 4, 4))
                            Using _pen = New Pen(Color.Black, 2)
                                e.Graphics.DrawLine(_pen, x + 5, y + 12, x + 5, y + 15)
                            End Using
                        Case 43
                            ' Layout 43 reuses layout 5's figures without the slash and with the
                            ' positions swapped: the silver figure at offset 7 and the orange one
                            ' at offset 27.
                            Dim DrawThickLine As Integer = 7
                            Using _pen = New Pen(Color.Silver, 2)
                                e.Graphics.DrawArc(_pen, 0 + DrawThickLine, 9, 11, 11, 303, 300)
                                e.Graphics.DrawLine(_pen, 6 + DrawThickLine, 6, 6 + DrawThickLine, 15)

                                DrawThickLine = 27
                                _pen.Color = Color.Orange
                                e.Graphics.DrawLine(_pen, 0 + DrawThickLine, 7, 0 + DrawThickLine, 10)
                                e.Graphics.DrawLine(_pen, 3 + DrawThickLine, 5, 3 + DrawThickLine, 8)
                                e.Graphics.DrawLine(_pen, 6 + DrawThickLine, 4, 6 + DrawThickLine, 7)
                                e.Graphics.DrawLine(_pen, 9 + DrawThickLine, 5, 9 + DrawThickLine, 8)
                                e.Graphics.DrawLine(_pen, 12 + DrawThickLine, 7, 12 + DrawThickLine, 10)
                                e.Graphics.DrawArc(_pen, 2 + DrawThickLine, 8, 7, 7, 180, 180)
                                e.Graphics.DrawLine(_pen, 2 + DrawThickLine, 11, 4 + DrawThickLine, 20)
                                e.Graphics.DrawLine(_pen, 9 + DrawThickLine, 11, 7 + DrawThickLine, 20)
                                e.Graphics.DrawLine(_pen, 4 + DrawThickLine, 20, 7 + DrawThickLine, 20)
                            End Using
                        Case 44
                            ' Layouts 44, 46, 47, 53 to 57, 59 to 64 put the digit on the right at
                            ' x = 30 (x = 31 for the "E" of 47). Any word sits on the left at x =
                            ' 13 to 16, the reverse of layouts 22 to 30.
                            e.Graphics.DrawString("1", _Font, _textbrush, New Point(30, _HalfHeight - 0), sf)
                            Using _font = New Font("Arial", 8, FontStyle.Bold)
                                e.Graphics.DrawString("Pri", _font, Brushes.Orange, New Point(16, _HalfHeight - 1), sf)
                            End Using
                        Case 45
                            e.Graphics.DrawString("4", _Font, _textbrush, New Point(30, _HalfHeight - 0), sf)
                            ' Layout 45 is a left-pointing chevron with its vertex at (7,14) and
                            ' ends at (17,9) and (17,19). _Rect.X and _Rect.Y add nothing because
                            ' both are 0.
                            Dim x = 7
                            Dim y = 9
                            Using _pen = New Pen(_buttontextcolor, 2)
                                e.Graphics.DrawLine(_pen, _Rect.X + 0 + x, _Rect.Y + 5 + y, _Rect.X + 10 + x, _Rect.Y + 0 + y)
                                e.Graphics.DrawLine(_pen, _Rect.X + 0 + x, _Rect.Y + 5 + y, _Rect.X + 10 + x, _Rect.Y + 10 + y)
                            End Using
                        Case 46
                            e.Graphics.DrawString("7", _Font, _textbrush, New Point(30, _HalfHeight - 0), sf)
                            Using _font = New Font("Arial", 7, FontStyle.Bold)
                                e.Graphics.DrawString("Beep", _font, Brushes.Orange, New Point(16, _HalfHeight - 1), sf)
                            End Using
                        Case 47
                            e.Graphics.DrawString("E", _Font, _textbrush, New Point(31, _HalfHeight - 0), sf)
                            Using _font = New Font("Arial", 8, FontStyle.Bold)
                                e.Graphics.DrawString("Pgm", _font, Brushes.Orange, New Point(15, _HalfHeight - 1), sf)
                            End Using
                        Case 48
                            ' Layouts 48, 50, 65 and 66 put the digit at x = 11 and any orange
                            ' word at x = 27.
                            e.Graphics.DrawString("3", _Font, _textbrush, New Point(11, _HalfHeight - 0), sf)
                            Using _font = New Font("Arial", 8, FontStyle.Bold)
                                e.Graphics.DrawString("Wx", _font, Brushes.Orange, New Point(27, _HalfHeight - 1), sf)
                            End Using
                        Case 49
                            e.Graphics.DrawString("6", _Font, _textbrush, New Point(11, _HalfHeight - 0), sf)
                            ' Mirror of layout 45: the vertex is on the right at (33,14) and the
                            ' ends are at (23,9) and (23,19).
                            Dim x = 23
                            Dim y = 9
                            Using _pen = New Pen(_buttontextcolor, 2)
                                e.Graphics.DrawLine(_pen, _Rect.X + 0 + x, _Rect.Y + 0 + y, _Rect.X + 10 + x, _Rect.Y + 5 + y)
                                e.Graphics.DrawLine(_pen, _Rect.X + 0 + x, _Rect.Y + 10 + y, _Rect.X + 10 + x, _Rect.Y + 5 + y)
                            End Using
                        Case 50
                            e.Graphics.DrawString("9", _Font, _textbrush, New Point(11, _HalfHeight - 0), sf)

                        Case 51
                            ' Layout 51 draws a filled 7 by 8 ellipse from (7,10) beside a word
                            ' centered at x = 27.
                            e.Graphics.FillEllipse(_textbrush, New Rectangle(7, 10, 7, 8))
                            Using _font = New Font("Arial", 8, FontStyle.Bold)
                                e.Graphics.DrawString("Clr", _font, _textbrush, New Point(27, _HalfHeight - 1), sf)
                            End Using
                        Case 52
                            Using _font = New Font("Arial", 8, FontStyle.Bold)
                                e.Graphics.DrawString("Scan", _font, _textbrush, New Point(18, 9), sf)
                                e.Graphics.DrawString("Srch", _font, Brushes.Orange, New Point(26, 19), sf)
                            End Using
                        Case 53
                            e.Graphics.DrawString("1", _Font, _textbrush, New Point(30, _HalfHeight - 0), sf)
                            Using _font = New Font("Arial", 10, FontStyle.Bold)
                                e.Graphics.DrawString("sr1", _font, Brushes.Orange, New Point(16, _HalfHeight - 1), sf)
                            End Using
                        Case 54
                            e.Graphics.DrawString("2", _Font, _textbrush, New Point(30, _HalfHeight - 0), sf)
                            Using _font = New Font("Arial", 10, FontStyle.Bold)
                                e.Graphics.DrawString("sr2", _font, Brushes.Orange, New Point(16, _HalfHeight - 1), sf)
                            End Using
                        Case 55
                            e.Graphics.DrawString("3", _Font, _textbrush, New Point(30, _HalfHeight - 0), sf)
                            Using _font = New Font("Arial", 10, FontStyle.Bold)
                                e.Graphics.DrawString("sr3", _font, Brushes.Orange, New Point(16, _HalfHeight - 1), sf)
                            End Using
                        Case 56
                            e.Graphics.DrawString("4", _Font, _textbrush, New Point(30, _HalfHeight - 0), sf)
                            Using _font = New Font("Arial", 10, FontStyle.Bold)
                                e.Graphics.DrawString("ifx", _font, Brushes.Orange, New Point(16, _HalfHeight - 1), sf)
                            End Using
                        Case 57
                            e.Graphics.DrawString("7", _Font, _textbrush, New Point(30, _HalfHeight - 0), sf)
                            Using _font = New Font("Arial", 10, FontStyle.Bold)
                                e.Graphics.DrawString("att", _font, Brushes.Orange, New Point(16, _HalfHeight - 1), sf)
                            End Using
                        Case 58
                            Using _font = New Font("Arial", 10, FontStyle.Bold)
                                ' Layout 58 is layout 3 moved right. An orange word sits at x =
                                ' 12, the large "." at (21,12) and "No" at x = 31.
                                e.Graphics.DrawString("pri", _font, Brushes.Orange, New Point(12, _HalfHeight - 1), sf)
                            End Using
                            Using _font = New Font("Arial", 20, FontStyle.Bold)
                                e.Graphics.DrawString(".", _font, _textbrush, New Point(21, 12), sf)
                            End Using
                            Using _font = New Font("Arial", 8, FontStyle.Bold)
                                e.Graphics.DrawString("No", _font, _textbrush, New Point(31, _HalfHeight), sf)
                            End Using
                        Case 59
                            e.Graphics.DrawString("5", _Font, _textbrush, New Point(30, _HalfHeight - 0), sf)
                            Using _font = New Font("Arial", 10, FontStyle.Bold)
                                e.Graphics.DrawString("lvl", _font, Brushes.Orange, New Point(16, _HalfHeight - 1), sf)
                            End Using
                        Case 60
                            e.Graphics.DrawString("8", _Font, _textbrush, New Point(30, _HalfHeight - 0), sf)
                            Using _font = New Font("Arial", 10, FontStyle.Bold)
                                e.Graphics.DrawString("svc", _font, Brushes.Orange, New Point(16, _HalfHeight - 1), sf)
                            End Using
                        Case 61
                            e.Graphics.DrawString("0", _Font, _textbrush, New Point(30, _HalfHeight - 0), sf)
                            Using _font = New Font("Arial", 10, FontStyle.Bold)
                                e.Graphics.DrawString("wx", _font, Brushes.Orange, New Point(16, _HalfHeight - 1), sf)
                            End Using
                        Case 62
                            e.Graphics.DrawString("6", _Font, _textbrush, New Point(30, _HalfHeight - 0), sf)

                        Case 63
                            e.Graphics.DrawString("9", _Font, _textbrush, New Point(30, _HalfHeight - 0), sf)
                            Using _font = New Font("Arial", 8, FontStyle.Bold)
                                e.Graphics.DrawString("mod", _font, Brushes.Orange, New Point(16, _HalfHeight - 1), sf)
                            End Using
                        Case 64
                            e.Graphics.DrawString("E", _Font, _textbrush, New Point(30, _HalfHeight - 0), sf)
                            Using _font = New Font("Arial", 8, FontStyle.Bold)
                                e.Graphics.DrawString("Yes", _font, _textbrush, New Point(13, _HalfHeight - 1), sf)
                            End Using
                        Case 65
                            e.Graphics.DrawString("3", _Font, _textbrush, New Point(11, _HalfHeight - 0), sf)
                            Using _font = New Font("Arial", 8, FontStyle.Bold)
                                e.Graphics.DrawString("Step", _font, Brushes.Orange, New Point(27, _HalfHeight - 1), sf)
                            End Using
                        Case 66
                            e.Graphics.DrawString("9", _Font, _textbrush, New Point(11, _HalfHeight - 0), sf)
                            Using _font = New Font("Arial", 8, FontStyle.Bold)
                                e.Graphics.DrawString("Mod", _font, Brushes.Orange, New Point(27, _HalfHeight - 1), sf)
                            End Using
                        Case Else
                            ' Fallback for any number without a Case, including the default 0.
                            ' ButtonText is centered in the full bounds, moved down one pixel.
                            e.Graphics.DrawString(_buttontext, _Font, _textbrush, New Rectangle(_Rect.X, _Rect.Y + 1, _Rect.Width, _Rect.Height), sf)
                    End Select
                End With
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Builds the outline from the full _Rect, not the one-pixel-smaller rectangle used for
    ''' painting, and makes it the control's Region. Drawing and mouse hits outside the shape are
    ''' then cut off. Style3 and Style4 share the same GetGraphicPathOval call.
    ''' </summary>
    Private Sub SetRegion()
        Using _path = New GraphicsPath
            Select Case ButtonStyle
                Case Style.Style1
                    GetGraphicPathRectangle(_path, _Rect)
                Case Style.Style2
                    GetGraphicPathRoundedRectangle(_path, _Rect, 5)
                Case Style.Style3
                    GetGraphicPathOval(_path, _Rect)
                Case Style.Style4
                    GetGraphicPathOval(_path, _Rect)
            End Select
            Me.Region = New Region(_path)
        End Using
    End Sub

    ''' <summary>
    ''' Gradient end used for the raised top and the pressed bottom.
    ''' </summary>
    Public Property ButtonColor() As Color
        Get
            Return _buttoncolor
        End Get
        Set(ByVal v As Color)
            ' Color.Empty is ignored and the previous color is kept. The other two color setters
            ' apply the same guard.
            If v = Color.Empty Then Exit Property
            _buttoncolor = v
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Gradient end opposite ButtonColor. Setting it also changes the special red pressed face in
    ''' Style4.
    ''' </summary>
    Public Property ButtonInvertColor() As Color
        Get
            Return _buttoninvertcolor
        End Get
        Set(ByVal v As Color)
            If v = Color.Empty Then Exit Property
            _buttoninvertcolor = v
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Used for label text and for the pens of the hand-drawn figures.
    ''' </summary>
    Public Property ButtonTextColor() As Color
        Get
            Return _buttontextcolor
        End Get
        Set(ByVal v As Color)
            If v = Color.Empty Then Exit Property
            _buttontextcolor = v
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Only Case Else and layout 2 display this text.
    ''' </summary>
    Public Property ButtonText() As String
        Get
            Return _buttontext
        End Get
        Set(ByVal v As String)
            _buttontext = v
            Me.Invalidate()
        End Set
    End Property

    Public Property ButtonStyle() As Style
        Get
            Return _ButtonStyle
        End Get
        Set(ByVal v As Style)
            ' SetRegion runs before Invalidate so the next paint is already clipped to the new
            ' shape.
            _ButtonStyle = v
            SetRegion()
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' The number is not range-checked. Any value without a Case falls to Case Else and shows
    ''' ButtonText.
    ''' </summary>
    Public Property ButtonSpecialText() As Integer
        Get
            Return _ButtonSpecialText
        End Get
        Set(ByVal v As Integer)
            _ButtonSpecialText = v
            Me.Invalidate()
        End Set
    End Property

    Public Property ButtonSpecialTextString() As String
        Get
            Return _ButtonSpecialTextString
        End Get
        Set(ByVal v As String)
            ' While Main.DisplayTestMode is True, assignments are dropped and the previous string
            ' keeps being drawn.
            If Main.DisplayTestMode = True Then Exit Property
            _ButtonSpecialTextString = v
            Me.Invalidate()
        End Set
    End Property

    Public Property DrawRectangle As Boolean
        Get
            Return _drawrectangle
        End Get
        Set(v As Boolean)
            _drawrectangle = v
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Lets code show the pressed look without a click. The next real mouse release clears it
    ''' again.
    ''' </summary>
    Public Property MouseDown1 As Boolean
        Get
            Return _MouseDown1
        End Get
        Set(v As Boolean)
            _MouseDown1 = v
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Style1 is the default. Each value needs a Case in both Paint and SetRegion, or the painted
    ''' shape and the clipping region will disagree.
    ''' </summary>
    Public Enum Style
        Style1
        Style2
        Style3
        Style4
    End Enum

    ''' <summary>Adds the outline of Rect to Path.</summary>
    Private Shared Sub GetGraphicPathRectangle(ByVal Path As GraphicsPath, ByVal Rect As Rectangle)
        Path.AddRectangle(Rect)
    End Sub

    ''' <summary>Adds the outline of Rect with corners of the given Radius to Path.</summary>
    Private Shared Sub GetGraphicPathRoundedRectangle(ByVal Path As GraphicsPath, ByVal Rect As Rectangle, ByVal Radius As Integer)
        ' d is the size of the box each corner arc sits in. For Radius 5 and Rect (0,0,59,29), d
        ' is 10 and the arcs sit in 10 by 10 boxes at (0,0), (49,0), (49,19) and (0,19). The arcs
        ' are added clockwise from the top-left.
        Dim d As Integer = Radius * 2
        Path.AddArc(Rect.X, Rect.Y, d, d, 180, 90)
        Path.AddArc(Rect.Right - d, Rect.Y, d, d, 270, 90)
        Path.AddArc(Rect.Right - d, Rect.Bottom - d, d, d, 0, 90)
        Path.AddArc(Rect.X, Rect.Bottom - d, d, d, 90, 90)
        ' Consecutive arcs in one figure are joined by straight edges, and CloseFigure adds the
        ' last edge from the bottom-left arc back to the first. If Rect is narrower or shorter
        ' than d, the corner boxes overlap.
        Path.CloseFigure()
    End Sub

End Class
