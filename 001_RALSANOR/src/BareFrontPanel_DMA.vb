' Draws a scanner front panel as a Windows Forms user control and turns two curved keys on its
' right into clickable buttons. Painting chooses between a fixed-size horizontal layout and a
' vertical layout sized from the control, then draws labels that depend on _RadioType. Button
' shapes and indicator lights are built once in the constructor as paths and regions in
' horizontal-layout pixels, and the mouse handlers hit-test against them. A press snapshots the
' control, darkens the copy and paints it clipped to the button; a release, or leaving the button,
' invalidates that region so the next Paint restores it. Option Compare Text makes string =
' comparisons here, such as the font-name check, case-insensitive.
Option Compare Text

''' <summary>
''' Paint and the mouse handlers share the pressed flags, the cached darkened snapshots and the
''' light and key colors. Property setters and mouse handlers only invalidate regions or draw
''' transiently, and Paint then reads those fields to redraw.
''' </summary>
Public Class BareFrontPanel_DMA
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Raised when a button is pressed, by the mouse or by calling MouseDown1. The argument is
    ''' "ScannerButton18" for the upper button and "ScannerButton19" for the lower one.
    ''' </summary>
    Public Event ButtonMouseDown(ByVal ScannerControlName As String)
    ''' <summary>
    ''' Raised when a press ends, either on release or when the pointer leaves the held button. It
    ''' carries the same names as ButtonMouseDown.
    ''' </summary>
    Public Event ButtonMouseUp(ByVal ScannerControlName As String)

    ''' <summary>
    ''' Set while the matching button is held. MouseUp uses them to end a press even when the
    ''' pointer is released outside the button, and MouseMove clears them when the pointer leaves.
    ''' </summary>
    Private mousedownflag1, mousedownflag2 As Boolean
    ''' <summary>
    ''' Color of the curved key texts drawn around both buttons; changing it through KeyColor
    ''' repaints both button regions.
    ''' </summary>
    Private _keycolor As Color = Color.Lime
    Private _light1color As Color = Color.Lime
    Private _light2color As Color = Color.Lime
    ''' <summary>
    ''' Lit state of the two indicator lights. Drawlights fills a light with its own color only
    ''' while its flag is True, otherwise with Type_1_SB.
    ''' </summary>
    Private _light1on, _light2on As Boolean
    ''' <summary>
    ''' Outline of the upper button, used for hit-testing. rButton1 is the same shape as a Region
    ''' for clipping and invalidation, and bmButtonDown1 holds the darkened snapshot shown while the
    ''' button is held.
    ''' </summary>
    Private gpButton1 As Drawing2D.GraphicsPath
    Private rButton1 As Region
    Private bmButtonDown1 As Bitmap
    ''' <summary>
    ''' Counterparts of the three fields above, for the lower button.
    ''' </summary>
    Private gpButton2 As Drawing2D.GraphicsPath
    Private rButton2 As Region
    Private bmButtonDown2 As Bitmap
    ''' <summary>
    ''' Shape and bounding rectangle of each light. The light properties inflate and invalidate the
    ''' rectangles, so they must stay in step with the paths.
    ''' </summary>
    Private gpLight1 As Drawing2D.GraphicsPath
    Private rectLight1 As Rectangle
    Private gpLight2 As Drawing2D.GraphicsPath
    Private rectLight2 As Rectangle
    ''' <summary>
    ''' Holds "Arial Black" or "Arial", decided once in the constructor and read by DrawCircularText
    ''' to choose the curved-text font.
    ''' </summary>
    Private FontStr1 As String
    ''' <summary>
    ''' Background brush and outline for the vertical layout. They are kept between paints so
    ''' DrawPanelVertical can dispose the previous pair before building a new one sized to the
    ''' current control.
    ''' </summary>
    Private _pgb As Drawing2D.PathGradientBrush
    Private _gpOutline As Drawing2D.GraphicsPath

    ''' <summary>
    ''' Detects the font, then builds the shapes. PrepareButtons must run before any mouse event,
    ''' because the handlers call IsVisible on gpButton1 and gpButton2 without a null check.
    ''' </summary>
    Public Sub New()
        InitializeComponent()

        Dim FontObj As Font = Nothing
        ' Only an exception from the constructor call switches the curved text to Arial. The test
        ' font is disposed at once, because only its name is kept.
        Try
            FontObj = New Font("Arial Black", 7, FontStyle.Regular)
            FontStr1 = "Arial Black"
        Catch ex As Exception
            FontStr1 = "Arial"
        End Try
        If FontObj IsNot Nothing Then FontObj.Dispose()

        PrepareButtons()
        PrepareLights()
    End Sub

    ''' <summary>
    ''' Horizontal mode draws the background, then the curved key texts, then the labels. Vertical
    ''' mode skips the curved texts and the lights, whose positions exist only in horizontal
    ''' coordinates. Each step paints over the previous one, so the order matters.
    ''' </summary>
    Private Sub BareFrontPanel_DMA_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        If VerticalMode = False Then
            DrawPanel(e.Graphics)
            DrawCircularText(e.Graphics)
            DrawText(e.Graphics)
        Else
            DrawPanelVertical(e.Graphics)
            DrawTextVertical(e.Graphics)
        End If
    End Sub

    ''' <summary>
    ''' Both buttons lie between two circles that share the center (637, 91). The box at (546, 0) of
    ''' 182 pixels gives radius 91, and the box at (581, 35) of 112 pixels gives radius 56. GDI+
    ''' angles run clockwise from the positive x axis, so the upper button starts at 270 (straight
    ''' up) and turns right, and the lower one runs from just past 0 to 90 (straight down).
    ''' </summary>
    Private Sub PrepareButtons()
        'Prepare Buttons
        Me.gpButton1 = New Drawing2D.GraphicsPath
        Me.gpButton2 = New Drawing2D.GraphicsPath

        'Button 1
        gpButton1.AddLine(637, 0, 637, 35)
        gpButton1.AddLine(692, 82, 728, 82)
        gpButton1.AddArc(546, 0, 182, 182, 270, 84)
        gpButton1.CloseFigure()
        ' The inner arc forms its own figure. Under the path's default alternate fill, any area it
        ' shares with the first figure counts as outside for hit-testing and for the region.
        gpButton1.AddArc(581, 35, 112, 112, 270, 80)
        Me.rButton1 = New Region(gpButton1)

        'Button 2
        gpButton2.AddLine(637, 147, 637, 182)
        gpButton2.AddLine(692, 100, 728, 100)
        gpButton2.AddArc(546, 0, 182, 182, 6, 84)
        ' For the lower button the inner arc is added before CloseFigure, so both arcs and both
        ' lines belong to a single figure.
        gpButton2.AddArc(581, 35, 112, 112, 9, 80)
        gpButton2.CloseFigure()
        Me.rButton2 = New Region(gpButton2)
    End Sub

    ''' <summary>
    ''' Each light is an 18 by 10 rectangle with a half-circle cap on its right. radius works out as
    ''' CInt(18 / 2 + 10 / 2 - 1) = 13, so the cap is drawn in the 10-pixel square whose left edge
    ''' is at x 13.
    ''' </summary>
    Private Sub PrepareLights()
        Dim radius As Integer

        'Prepare Light
        Me.gpLight1 = New Drawing2D.GraphicsPath
        Me.rectLight1 = New Rectangle(0, 74, 18, 10)
        gpLight1.AddRectangle(rectLight1)
        radius = CInt(rectLight1.Width / 2 + rectLight1.Height / 2 - 1)
        ' The cap's square spans x 13 to 23 and is centered on x 18, the rectangle's right edge.
        ' Sweeping 180 degrees from 270 (top) through the right side, it extends the light from x
        ' 18 to 23 without overlapping the rectangle.
        gpLight1.AddArc(rectLight1.X + radius, rectLight1.Y, rectLight1.Height, rectLight1.Height, 270, 180)

        'Prepare Light
        Me.gpLight2 = New Drawing2D.GraphicsPath
        Me.rectLight2 = New Rectangle(0, 99, 18, 10)
        radius = CInt(rectLight2.Width / 2 + rectLight2.Height / 2 - 1)
        gpLight2.AddArc(rectLight2.X + radius, rectLight2.Y, rectLight2.Height, rectLight2.Height, 270, 180)
        gpLight2.AddRectangle(rectLight2)

    End Sub

    ''' <summary>
    ''' Uses fixed coordinates for a panel about 728 by 182 pixels, whatever the control's size. The
    ''' outer shape joins 73-pixel corner arcs on the left, a rectangle from x 37 to 639 and a
    ''' 181-pixel half circle on the right.
    ''' </summary>
    Private Sub DrawPanel(ByVal g As Graphics)
        'Attempts to draw the Panel
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Dim gpOutline As New Drawing2D.GraphicsPath
        ' The gradient spans y 0 to 241, taller than the 182-pixel panel. The fill therefore runs
        ' from gray 144 at the top to only about gray 72 at the panel's bottom edge, not to 48.
        Dim pgb As New Drawing2D.LinearGradientBrush(New Rectangle(0, 0, 794, 241), Color.FromArgb(144, 144, 144), Color.FromArgb(48, 48, 48), Drawing2D.LinearGradientMode.Vertical)
        Dim penOutline As Pen = New Pen(Color.FromArgb(48, 48, 48), 2)

        'Create Outline
        gpOutline.FillMode = Drawing2D.FillMode.Winding
        gpOutline.AddArc(1, 1, 73, 73, 180, 90)
        gpOutline.AddArc(1, 109, 73, 73, 90, 90)
        gpOutline.AddRectangle(New Rectangle(37, 1, 602, 181))
        gpOutline.AddArc(547, 1, 181, 181, 270, 180)
        gpOutline.CloseAllFigures()
        'Fill Gradient
        g.DrawPath(penOutline, gpOutline)
        g.FillPath(pgb, gpOutline)

        ' The same path is reused for an inner shape inset by about 8 pixels. The corner boxes
        ' shrink from 73 to 57 and the half circle from 181 to 165, and this shape is filled with
        ' Type_3_SB.
        gpOutline.Reset()
        'Create Outline
        gpOutline.FillMode = Drawing2D.FillMode.Winding
        gpOutline.AddArc(9, 9, 57, 57, 180, 90)
        gpOutline.AddArc(9, 117, 57, 57, 90, 90)
        gpOutline.AddRectangle(New Rectangle(37, 9, 600, 165))
        gpOutline.AddArc(554, 9, 165, 165, 270, 180)
        gpOutline.CloseAllFigures()
        'Fill Gradient
        g.FillPath(Type_3_SB, gpOutline)
        ' Type_1_SB then covers x 90 to 395 and y 10 to 174, on top of the inner fill.
        g.FillRectangle(Type_1_SB, 90, 10, 305, 164)

        'Draw External Border of Buttons
        DrawsButtonBorders(g)

        'Dispose Objects
        pgb.Dispose()
        penOutline.Dispose()
        gpOutline.Dispose()
    End Sub

    ''' <summary>
    ''' Builds a rounded rectangle from the control's size, with 30-pixel corner boxes (radius 15)
    ''' joined by straight edges. For a 330 by 480 control, w is 290 and h is 440, so the outline
    ''' spans x 7 to 324 and y 7 to 470.
    ''' </summary>
    Private Sub DrawPanelVertical(ByVal g As Graphics)
        'Attempts to draw the Panel

        Dim w As Integer = Me.Width - 40
        Dim h As Integer = Me.Height - 40

        ' The previous brush and path are disposed before being replaced, so repeated paints do
        ' not pile up GDI+ objects. The newest pair stays alive until the next vertical paint.
        If _pgb IsNot Nothing Then _pgb.Dispose()
        If _gpOutline IsNot Nothing Then _gpOutline.Dispose()
        _gpOutline = New Drawing2D.GraphicsPath(Drawing2D.FillMode.Winding)
        _gpOutline.AddArc(7, 7, 30, 30, 180, 90)
        _gpOutline.AddLine(22, 7, w + 19, 7)
        _gpOutline.AddArc(w + 4, 7, 30, 30, 270, 90)
        _gpOutline.AddLine(w + 34, 22, w + 34, h + 15)
        _gpOutline.AddArc(w + 4, h, 30, 30, 0, 90)
        _gpOutline.AddLine(w + 19, h + 30, 22, h + 30)
        _gpOutline.AddArc(7, h, 30, 30, 90, 90)
        _gpOutline.AddLine(7, 22, 7, h + 15)

        ' The gradient runs from DimGray inside to a lighter gray at the outline. FocusScales
        ' close to 1 make the center color fill almost the whole shape (0.975 shrinks it by 2.5
        ' percent each way), so the lighter shade shows only as a thin rim.
        _pgb = New Drawing2D.PathGradientBrush(_gpOutline)
        _pgb.CenterColor = Color.DimGray
        _pgb.SurroundColors = New Color() {Color.FromArgb(154, 154, 154)}
        If VerticalMode = False Then
            _pgb.FocusScales = New PointF(0.985F, 0.95F)
        Else
            _pgb.FocusScales = New PointF(0.975F, 0.975F)
        End If

        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
        g.FillPath(_pgb, _gpOutline)
        g.DrawPath(Type_1_Pen, _gpOutline)
    End Sub

    ''' <summary>
    ''' Called only from DrawText, for the radio types that show lights. An unlit light is filled
    ''' with Type_1_SB and a lit one with its current color.
    ''' </summary>
    Private Sub Drawlights(ByVal g As Graphics)
        'Draw View Type 1 Lights
        Dim sbLight As Brush = New SolidBrush(Color.Blue)

        'Light 1
        If _light1on = False Then
            g.FillPath(Type_1_SB, gpLight1)
        Else
            CType(sbLight, SolidBrush).Color = _light1color
            g.FillPath(sbLight, gpLight1)
        End If
        'Light 2
        If _light2on = False Then
            g.FillPath(Type_1_SB, gpLight2)
        Else
            CType(sbLight, SolidBrush).Color = _light2color
            g.FillPath(sbLight, gpLight2)
        End If

        'Dispose Objects
        sbLight.Dispose()
    End Sub

    ''' <summary>
    ''' Places the curved labels around the buttons. Forward texts use radius 74 from (566, 16), so
    ''' their circle is centered at (640, 90). Reverse texts use radius 62 from (576, 30), centered
    ''' at (638, 92). Both centers sit near the buttons' center (637, 91), so the letters fall
    ''' between the inner and outer button arcs.
    ''' </summary>
    Private Sub DrawCircularText(ByVal g As Graphics)
        DrawCircularText("                                                      ", g, _keycolor, 95, 74, 566, 16, True)
        DrawCircularText("                                                      ", g, _keycolor, 130, 74, 566, 16, True)
        ' Angles are in degrees, with 90 at the top. The listed types get a single SCAN starting
        ' at 120. All other types get SCAN at 92, a slash at 122 and SEARCH from 127. Each letter
        ' advances about 6.6 degrees, so the four letters from 92 end near 112, before the slash.
        Select Case _RadioType
            Case RadioType.BCD160DN, RadioType.BC125AT, RadioType.UBCD160DN, RadioType.UBC125XLT, RadioType.UBC126AT
                DrawCircularText("SCAN", g, _keycolor, 120, 74, 566, 16, True)
            Case Else
                DrawCircularText("SCAN", g, _keycolor, 92, 74, 566, 16, True)
                DrawCircularText("/", g, _keycolor, 122, 74, 566, 16, True)
                DrawCircularText("SEARCH", g, _keycolor, 127, 74, 566, 16, True)
        End Select

        DrawCircularText("                                                      ", g, _keycolor, 236, 62, 576, 30, False)
        DrawCircularText("                                                      ", g, _keycolor, 201, 62, 576, 30, False)
        ' These calls use FowardDirection False on the lower arc, where letters advance from right
        ' to left. The words are therefore stored reversed so they read left to right on screen.
        DrawCircularText("DLOH", g, _keycolor, 247, 62, 576, 30, False)
        DrawCircularText("/", g, _keycolor, 237, 62, 576, 30, False)
        DrawCircularText("EMUSER", g, _keycolor, 199, 62, 576, 30, False)

    End Sub

    ''' <summary>
    ''' Draws the horizontal-layout labels: SQ and VOL always, then, for each _RadioType, the
    ''' lights, the key labels and the model line. A type without a Case gets only SQ and VOL.
    ''' </summary>
    Private Sub DrawText(ByVal g As Graphics)
        'Draw Type 3 Buttons
        Dim Font1 As New Font("Arial", 7.5, FontStyle.Bold)
        Dim Font2 As New Font("Arial", 7, FontStyle.Bold)
        Dim Font3 As New Font("Arial", 10, FontStyle.Bold Or FontStyle.Italic)
        Dim pen1 As New Pen(Color.WhiteSmoke, 2)
        Dim sb1 As New SolidBrush(Color.WhiteSmoke)
        Dim sb2 As New SolidBrush(Color.Silver)
        Dim sb3 As New SolidBrush(Color.Gainsboro)
        Dim sf1 As New StringFormat
        sf1.Alignment = StringAlignment.Center
        sf1.LineAlignment = StringAlignment.Near

        ' sf1 centers the model text horizontally in this 279 by 20 box and aligns it to the box's
        ' top.
        Dim LCDArea As New Rectangle(96, 14, 279, 20)

        g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
        g.DrawString("SQ", Font1, sb1, 68, 16)
        g.DrawString("VOL", Font1, sb1, 60, 115)

        'Draw Right Side Text
        Select Case _RadioType
            Case RadioType.BCD996T
                ' Drawlights runs only in the BCD996T, BCT15, BCT15X, BCD996XT, BCD996P2 and
                ' BCD260DN/UBCD260DN cases. Other types show no lights even when Light1On or
                ' Light2On is set.
                Drawlights(g)
                g.DrawString("DBL", Font2, sb1, 66, 44)
                g.DrawString("CLICK", Font2, sb1, 59, 54)
                General.DrawCC(g, 66, 64, Color.WhiteSmoke)
                General.DrawCC(g, 28, 72, Color.WhiteSmoke)
                g.DrawString("DBL", Font2, sb1, 67, 144)
                g.DrawString("CLICK", Font2, sb1, 60, 154)
                g.DrawString("LIGHT", Font2, sb1, 60, 164)
                g.DrawString("TRUNKTRACKER IV           BCD996T", Font3, sb2, LCDArea, sf1)
                g.DrawString("SRCH 1       SRCH 2       SRCH 3", Font2, sb1, 440, 46)
                g.DrawString("SRCH 4       SRCH 5       SRCH 6", Font2, sb1, 440, 88)
                g.DrawString("ATT              REV", Font2, sb1, 446, 130)
                g.DrawString("DBL", Font2, sb1, 596, 15)
                g.DrawString("CLICK", Font2, sb1, 592, 25)
                g.DrawString("FUNC", Font2, sb1, 592, 35)
                g.DrawString("ALERT", Font1, sb1, 26, 100)
            Case RadioType.BCT15
                Drawlights(g)
                g.DrawString("DBL", Font2, sb1, 66, 44)
                g.DrawString("CLICK", Font2, sb1, 59, 54)
                g.DrawString("STATE", Font2, sb1, 56, 64)
                g.DrawString("DBL", Font2, sb1, 67, 144)
                g.DrawString("CLICK", Font2, sb1, 60, 154)
                g.DrawString("MUTE", Font2, sb1, 60, 164)
                g.DrawString("TRUNKTRACKER III           BCT15", Font3, sb2, LCDArea, sf1)
                g.DrawString("PRI               WX", Font2, sb1, 447, 46)
                g.DrawString("SRCH 1       SRCH 2       SRCH 3", Font2, sb1, 440, 88)
                g.DrawString("ATT              REV          ALERT", Font2, sb1, 446, 130)
                g.DrawString("DBL", Font2, sb1, 596, 15)
                g.DrawString("CLICK", Font2, sb1, 592, 25)
                g.DrawString("FUNC", Font2, sb1, 592, 35)
                General.DrawCC(g, 537, 42, Color.WhiteSmoke)
                General.DrawCC(g, 28, 72, Color.WhiteSmoke)
                g.DrawString("ALERT", Font1, sb1, 26, 100)
            Case RadioType.BCD396T
                g.DrawString("TRUNKTRACKER IV           BCD396T", Font3, sb2, LCDArea, sf1)
                g.DrawString("PRI               WX", Font2, sb1, 473, 40)
                g.DrawString("RCL", Font2, sb1, 473, 124)
                g.DrawString("REV                                 ATT", Font2, sb1, 473, 165)
                g.DrawString("DBL", Font2, sb1, 602, 20)
                g.DrawString("CLICK", Font2, sb1, 598, 30)
                pen1.Color = Color.WhiteSmoke
                ' Two-pixel lines and a small filled circle draw a mark near (420, 168). The later
                ' cases that use it repeat the same coordinates.
                g.DrawLine(pen1, 420, 168, 431, 168)
                pen1.Color = Color.Gainsboro
                g.DrawLine(pen1, 420, 168, 418, 172)
                g.DrawLine(pen1, 425, 168, 423, 172)
                g.FillEllipse(sb3, 430, 164, 7, 7)
                General.DrawCC(g, 612, 152, Color.WhiteSmoke)
            Case RadioType.BR330T
                g.DrawString("TRUNKTRACKER III          BR330T", Font3, sb2, LCDArea, sf1)
                g.DrawString("PRI               WX", Font2, sb1, 473, 40)
                g.DrawString("RCL", Font2, sb1, 473, 124)
                g.DrawString("REV             CAR            ATT", Font2, sb1, 473, 165)
                g.DrawString("DBL", Font2, sb1, 602, 20)
                g.DrawString("CLICK", Font2, sb1, 598, 30)
                pen1.Color = Color.WhiteSmoke
                g.DrawLine(pen1, 420, 168, 431, 168)
                pen1.Color = Color.Gainsboro
                g.DrawLine(pen1, 420, 168, 418, 172)
                g.DrawLine(pen1, 425, 168, 423, 172)
                g.FillEllipse(sb3, 430, 164, 7, 7)
                General.DrawCC(g, 612, 152, Color.WhiteSmoke)
            Case RadioType.BC346XT
                g.DrawString("TRUNKTRACKER III          BC346XT", Font3, sb2, LCDArea, sf1)
                g.DrawString("SR1             SR2           SR3", Font1, sb1, 472, 40)
                g.DrawString("IFX             LVL      DISP", Font1, sb1, 472, 87)
                g.DrawString("ATT             REV          MOD", Font1, sb1, 472, 125)
                g.DrawString("PRI              WX             GPS", Font1, sb1, 472, 163)
                g.DrawString("DBL", Font2, sb1, 602, 20)
                g.DrawString("CLICK", Font2, sb1, 598, 30)
                pen1.Color = Color.WhiteSmoke
                g.DrawLine(pen1, 420, 168, 431, 168)
                pen1.Color = Color.Gainsboro
                g.DrawLine(pen1, 420, 168, 418, 172)
                g.DrawLine(pen1, 425, 168, 423, 172)
                g.FillEllipse(sb3, 430, 164, 7, 7)
                General.DrawCC(g, 612, 152, Color.WhiteSmoke)
            Case RadioType.BC346XTC
                g.DrawString("TRUNKTRACKER III         BC346XTC", Font3, sb2, LCDArea, sf1)
                g.DrawString("SR1             SR2           SR3", Font1, sb1, 472, 40)
                g.DrawString("IFX             LVL      DISP", Font1, sb1, 472, 87)
                g.DrawString("ATT             REV          MOD", Font1, sb1, 472, 125)
                g.DrawString("PRI              WX             GPS", Font1, sb1, 472, 163)
                g.DrawString("DBL", Font2, sb1, 602, 20)
                g.DrawString("CLICK", Font2, sb1, 598, 30)
                pen1.Color = Color.WhiteSmoke
                g.DrawLine(pen1, 420, 168, 431, 168)
                pen1.Color = Color.Gainsboro
                g.DrawLine(pen1, 420, 168, 418, 172)
                g.DrawLine(pen1, 425, 168, 423, 172)
                g.FillEllipse(sb3, 430, 164, 7, 7)
                General.DrawCC(g, 612, 152, Color.WhiteSmoke)
            Case RadioType.BCD396XT
                g.DrawString("TRUNKTRACKER IV           BCD396XT", Font3, sb2, LCDArea, sf1)
                g.DrawString("SR1             SR2           SR3", Font1, sb1, 472, 40)
                g.DrawString("IFX             LVL      DISP", Font1, sb1, 472, 87)
                g.DrawString("ATT             REV          MOD", Font1, sb1, 472, 125)
                g.DrawString("PRI              WX             GPS", Font1, sb1, 472, 163)
                g.DrawString("DBL", Font2, sb1, 602, 20)
                g.DrawString("CLICK", Font2, sb1, 598, 30)
                pen1.Color = Color.WhiteSmoke
                g.DrawLine(pen1, 420, 168, 431, 168)
                pen1.Color = Color.Gainsboro
                g.DrawLine(pen1, 420, 168, 418, 172)
                g.DrawLine(pen1, 425, 168, 423, 172)
                g.FillEllipse(sb3, 430, 164, 7, 7)
                General.DrawCC(g, 612, 152, Color.WhiteSmoke)
            Case RadioType.BCD325P2
                g.DrawString("TRUNKTRACKER V            BCD325P2", Font3, sb2, LCDArea, sf1)
                g.DrawString("SR1             SR2           SR3", Font1, sb1, 472, 40)
                g.DrawString("IFX             LVL      DISP", Font1, sb1, 472, 87)
                g.DrawString("ATT             REV          MOD", Font1, sb1, 472, 125)
                g.DrawString("PRI              WX             GPS", Font1, sb1, 472, 163)
                g.DrawString("DBL", Font2, sb1, 602, 20)
                g.DrawString("CLICK", Font2, sb1, 598, 30)
                pen1.Color = Color.WhiteSmoke
                g.DrawLine(pen1, 420, 168, 431, 168)
                pen1.Color = Color.Gainsboro
                g.DrawLine(pen1, 420, 168, 418, 172)
                g.DrawLine(pen1, 425, 168, 423, 172)
                g.FillEllipse(sb3, 430, 164, 7, 7)
                General.DrawCC(g, 612, 152, Color.WhiteSmoke)
            Case RadioType.BCT15X
                Drawlights(g)
                g.DrawString("DBL", Font2, sb1, 66, 40)
                g.DrawString("CLICK", Font2, sb1, 59, 50)
                g.DrawString("MUTE", Font2, sb1, 59, 60)
                General.DrawCC(g, 66, 70, Color.WhiteSmoke)
                General.DrawCC(g, 28, 72, Color.WhiteSmoke)
                g.DrawString("DBL", Font2, sb1, 67, 144)
                g.DrawString("CLICK", Font2, sb1, 60, 154)
                g.DrawString("STATE", Font2, sb1, 56, 164)
                g.DrawString("TRUNKTRACKER III           BCT15X", Font3, sb2, LCDArea, sf1)
                g.DrawString("PRI", Font2, sb1, 420, 39)
                g.DrawString("SRCH 1       SRCH 2       SRCH 3", Font2, sb1, 440, 46)
                g.DrawString("ALT", Font2, sb1, 418, 70)
                g.DrawString("IFX                LVL            DISP", Font2, sb1, 446, 88)
                g.DrawString("WX", Font2, sb1, 419, 103)
                g.DrawString("ATT              REV            MOD", Font2, sb1, 446, 130)
                g.DrawString("DBL", Font2, sb1, 596, 15)
                g.DrawString("CLICK", Font2, sb1, 592, 25)
                g.DrawString("FUNC", Font2, sb1, 592, 35)
                g.DrawString("ALERT", Font1, sb1, 26, 100)
            Case RadioType.BCD996XT
                Drawlights(g)
                g.DrawString("DBL", Font2, sb1, 66, 44)
                g.DrawString("CLICK", Font2, sb1, 59, 54)
                General.DrawCC(g, 66, 65, Color.WhiteSmoke)
                General.DrawCC(g, 28, 72, Color.WhiteSmoke)
                g.DrawString("DBL", Font2, sb1, 67, 144)
                g.DrawString("CLICK", Font2, sb1, 60, 154)
                g.DrawString("LIGHT", Font2, sb1, 60, 164)
                g.DrawString("TRUNKTRACKER IV           BCD996XT", Font3, sb2, LCDArea, sf1)
                g.DrawString("SRCH 1       SRCH 2       SRCH 3", Font2, sb1, 440, 46)
                g.DrawString("IFX                LVL            DISP", Font2, sb1, 446, 88)
                g.DrawString("ATT              REV            MOD", Font2, sb1, 446, 130)
                g.DrawString("DBL", Font2, sb1, 596, 15)
                g.DrawString("CLICK", Font2, sb1, 592, 25)
                g.DrawString("FUNC", Font2, sb1, 592, 35)
                g.DrawString("ALERT", Font1, sb1, 26, 100)
            Case RadioType.BCD996P2
                Drawlights(g)
                g.DrawString("DBL", Font2, sb1, 66, 44)
                g.DrawString("CLICK", Font2, sb1, 59, 54)
                General.DrawCC(g, 66, 65, Color.WhiteSmoke)
                General.DrawCC(g, 28, 72, Color.WhiteSmoke)
                g.DrawString("DBL", Font2, sb1, 67, 144)
                g.DrawString("CLICK", Font2, sb1, 60, 154)
                g.DrawString("LIGHT", Font2, sb1, 60, 164)
                g.DrawString("TRUNKTRACKER V            BCD996P2", Font3, sb2, LCDArea, sf1)
                g.DrawString("SRCH 1       SRCH 2       SRCH 3", Font2, sb1, 440, 46)
                g.DrawString("IFX                LVL            DISP", Font2, sb1, 446, 88)
                g.DrawString("ATT              REV            MOD", Font2, sb1, 446, 130)
                g.DrawString("DBL", Font2, sb1, 596, 15)
                g.DrawString("CLICK", Font2, sb1, 592, 25)
                g.DrawString("FUNC", Font2, sb1, 592, 35)
                g.DrawString("ALERT", Font1, sb1, 26, 100)
            Case RadioType.BCD260DN, RadioType.UBCD260DN
                Drawlights(g)
                g.DrawString("PUSH", Font2, sb1, 61, 50)
                g.DrawString("TONE", Font2, sb1, 61, 60)
                g.DrawString("OUT", Font2, sb1, 61, 70)
                g.DrawString("RX", Font1, sb1, 26, 74)
                g.DrawString("ALERT", Font1, sb1, 26, 99)
                g.DrawString("PUSH", Font2, sb1, 60, 154)
                g.DrawString("LIGHT", Font2, sb1, 60, 164)
                ' For these types the enum name itself is the model text, drawn at a fixed point
                ' instead of centered in LCDArea.
                g.DrawString(_RadioType.ToString, Font3, sb2, 280, 14)
                g.DrawString("SRCH 1       SRCH 2       SRCH 3", Font2, sb1, 440, 46)
                g.DrawString("IFX                LVL", Font2, sb1, 446, 88)
                g.DrawString("ATT                                 MOD", Font2, sb1, 446, 130)
                g.DrawString("PUSH", Font2, sb1, 592, 25)
                g.DrawString("FUNC", Font2, sb1, 592, 35)
            Case RadioType.BCD160DN, RadioType.BC125AT, RadioType.UBCD160DN, RadioType.UBC125XLT, RadioType.UBC126AT
                g.DrawString(_RadioType.ToString, Font3, sb2, 280, 14)
        End Select

        'Dispose Objects
        Font1.Dispose()
        Font2.Dispose()
        Font3.Dispose()
        pen1.Dispose()
        sb1.Dispose()
        sb2.Dispose()
        sb3.Dispose()
    End Sub

    ''' <summary>
    ''' Vertical-layout counterpart of DrawText, with the same fonts and brushes, coordinates for
    ''' the vertical panel, and no lights. LCDArea spans the full control width at y 437, and sf1
    ''' centers text both ways, so the model line stays centered as the control widens.
    ''' </summary>
    Private Sub DrawTextVertical(ByVal g As Graphics)
        'Draw Type 3 Buttons
        Dim Font1 As New Font("Arial", 7.5, FontStyle.Bold)
        Dim Font2 As New Font("Arial", 7, FontStyle.Bold)
        Dim Font3 As New Font("Arial", 10, FontStyle.Bold Or FontStyle.Italic)
        Dim pen1 As New Pen(Color.WhiteSmoke, 2)
        Dim sb1 As New SolidBrush(Color.WhiteSmoke)
        Dim sb2 As New SolidBrush(Color.Silver)
        Dim sb3 As New SolidBrush(Color.Gainsboro)
        Dim sf1 As New StringFormat
        sf1.Alignment = StringAlignment.Center
        sf1.LineAlignment = StringAlignment.Center
        Dim LCDArea As New Rectangle(0, 437, Me.Width, 20)

        g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
        g.DrawString("SQ", Font1, sb1, 98, 374)
        g.DrawString("VOL", Font1, sb1, 177, 374)

        'Draw Right Side Text
        Select Case _RadioType
            Case RadioType.BR330T
                g.DrawString("PRI               WX", Font2, sb1, 116, 197)
                g.DrawString("RCL", Font2, sb1, 116, 281)
                g.DrawString("REV             CAR            ATT", Font2, sb1, 116, 323)
                pen1.Color = Color.WhiteSmoke
                g.DrawLine(pen1, 91, 319, 102, 319)
                pen1.Color = Color.Gainsboro
                g.DrawLine(pen1, 91, 319, 89, 323)
                g.DrawLine(pen1, 97, 319, 94, 323)
                g.FillEllipse(sb3, 101, 315, 7, 7)
                General.DrawCC(g, 274, 361, Color.WhiteSmoke)
                g.DrawString("DBL", Font2, sb1, 259, 394)
                g.DrawString("CLICK", Font2, sb1, 255, 404)
                g.DrawString("TRUNKTRACKER III          BR330T", Font3, sb2, LCDArea, sf1)
            Case RadioType.BCD396T
                g.DrawString("PRI               WX", Font2, sb1, 116, 197)
                g.DrawString("RCL", Font2, sb1, 116, 281)
                g.DrawString("REV                                 ATT", Font2, sb1, 116, 323)
                pen1.Color = Color.WhiteSmoke
                g.DrawLine(pen1, 91, 319, 102, 319)
                pen1.Color = Color.Gainsboro
                g.DrawLine(pen1, 91, 319, 89, 323)
                g.DrawLine(pen1, 97, 319, 94, 323)
                g.FillEllipse(sb3, 101, 315, 7, 7)
                General.DrawCC(g, 274, 361, Color.WhiteSmoke)
                g.DrawString("DBL", Font2, sb1, 259, 394)
                g.DrawString("CLICK", Font2, sb1, 255, 404)
                g.DrawString("TRUNKTRACKER IV           BCD396T", Font3, sb2, LCDArea, sf1)
            Case RadioType.BCT15
                General.DrawCC(g, 176, 142, Color.WhiteSmoke)
                g.DrawString("ALERT", Font1, sb1, 244, 144)
                g.DrawString("STATE", Font2, sb1, 96, 414)
                g.DrawString("MUTE", Font2, sb1, 177, 414)
                g.DrawString("PRI               WX", Font2, sb1, 116, 197)
                g.DrawString("SRCH 1       SRCH 2       SRCH 3", Font2, sb1, 112, 239)
                g.DrawString("ATT              REV          ALERT", Font2, sb1, 116, 281)
                g.DrawString("DBL", Font2, sb1, 104, 394)
                g.DrawString("CLICK", Font2, sb1, 97, 404)
                g.DrawString("DBL", Font2, sb1, 183, 394)
                g.DrawString("CLICK", Font2, sb1, 176, 404)
                g.DrawString("DBL", Font2, sb1, 259, 394)
                g.DrawString("CLICK", Font2, sb1, 255, 404)
                g.DrawString("FUNC", Font2, sb1, 255, 414)
                g.DrawString("TRUNKTRACKER III           BCT15", Font3, sb2, LCDArea, sf1)
            Case RadioType.BCD996T
                General.DrawCC(g, 176, 142, Color.WhiteSmoke)
                g.DrawString("ALERT", Font1, sb1, 244, 144)
                g.DrawString("LIGHT", Font2, sb1, 176, 414)
                g.DrawString("SRCH 1       SRCH 2       SRCH 3", Font2, sb1, 112, 197)
                g.DrawString("SRCH 4       SRCH 5       SRCH 6", Font2, sb1, 112, 239)
                g.DrawString("ATT              REV", Font2, sb1, 116, 281)
                g.DrawString("DBL", Font2, sb1, 104, 394)
                g.DrawString("CLICK", Font2, sb1, 97, 404)
                General.DrawCC(g, 104, 415, Color.WhiteSmoke)
                g.DrawString("DBL", Font2, sb1, 183, 394)
                g.DrawString("CLICK", Font2, sb1, 176, 404)
                g.DrawString("DBL", Font2, sb1, 259, 394)
                g.DrawString("CLICK", Font2, sb1, 255, 404)
                g.DrawString("FUNC", Font2, sb1, 255, 414)
                g.DrawString("TRUNKTRACKER IV           BCD996T", Font3, sb2, LCDArea, sf1)
            Case RadioType.BC346XT
                g.DrawString("SR1            SR2            SR3", Font1, sb1, 116, 197)
                g.DrawString("IFX              LVL           DISP", Font1, sb1, 116, 239)
                g.DrawString("ATT            REV           MOD", Font1, sb1, 116, 281)
                g.DrawString("PRI              WX            GPS", Font1, sb1, 116, 323)

                pen1.Color = Color.WhiteSmoke
                g.DrawLine(pen1, 91, 319, 102, 319)
                pen1.Color = Color.Gainsboro
                g.DrawLine(pen1, 91, 319, 89, 323)
                g.DrawLine(pen1, 97, 319, 94, 323)
                g.FillEllipse(sb3, 101, 315, 7, 7)
                General.DrawCC(g, 274, 361, Color.WhiteSmoke)

                g.DrawString("DBL", Font2, sb1, 259, 394)
                g.DrawString("CLICK", Font2, sb1, 255, 404)
                g.DrawString("TRUNKTRACKER III          BC346XT", Font3, sb2, LCDArea, sf1)
            Case RadioType.BC346XTC
                g.DrawString("SR1            SR2            SR3", Font1, sb1, 116, 197)
                g.DrawString("IFX              LVL           DISP", Font1, sb1, 116, 239)
                g.DrawString("ATT            REV           MOD", Font1, sb1, 116, 281)
                g.DrawString("PRI              WX            GPS", Font1, sb1, 116, 323)

                pen1.Color = Color.WhiteSmoke
                g.DrawLine(pen1, 91, 319, 102, 319)
                pen1.Color = Color.Gainsboro
                g.DrawLine(pen1, 91, 319, 89, 323)
                g.DrawLine(pen1, 97, 319, 94, 323)
                g.FillEllipse(sb3, 101, 315, 7, 7)
                General.DrawCC(g, 274, 361, Color.WhiteSmoke)

                g.DrawString("DBL", Font2, sb1, 259, 394)
                g.DrawString("CLICK", Font2, sb1, 255, 404)
                g.DrawString("TRUNKTRACKER III          BC346XTC", Font3, sb2, LCDArea, sf1)
            Case RadioType.BCT15X
                General.DrawCC(g, 176, 142, Color.WhiteSmoke)
                g.DrawString("ALERT", Font1, sb1, 244, 144)
                g.DrawString("PRI", Font2, sb1, 91, 188)
                g.DrawString("ALT", Font2, sb1, 90, 220)
                g.DrawString("WX", Font2, sb1, 90, 254)
                g.DrawString("SRCH 1       SRCH 2       SRCH 3", Font2, sb1, 112, 197)
                g.DrawString("IFX               LVL            DISP", Font2, sb1, 118, 239)
                g.DrawString("ATT              REV            MOD", Font2, sb1, 117, 281)
                g.DrawString("DBL", Font2, sb1, 104, 394)
                g.DrawString("CLICK", Font2, sb1, 97, 404)
                g.DrawString("MUTE", Font2, sb1, 97, 414)
                General.DrawCC(g, 120, 420, Color.WhiteSmoke)
                g.DrawString("DBL", Font2, sb1, 183, 394)
                g.DrawString("CLICK", Font2, sb1, 176, 404)
                g.DrawString("STATE", Font2, sb1, 176, 414)
                g.DrawString("DBL", Font2, sb1, 259, 394)
                g.DrawString("CLICK", Font2, sb1, 255, 404)
                g.DrawString("FUNC", Font2, sb1, 255, 414)
                g.DrawString("TRUNKTRACKER III           BCT15X", Font3, sb2, LCDArea, sf1)
            Case RadioType.BCD396XT
                g.DrawString("SR1            SR2           SR3", Font1, sb1, 116, 197)
                g.DrawString("IFX              LVL           DISP", Font1, sb1, 116, 239)
                g.DrawString("ATT            REV           MOD", Font1, sb1, 116, 281)
                g.DrawString("PRI              WX            GPS", Font1, sb1, 116, 323)

                pen1.Color = Color.WhiteSmoke
                g.DrawLine(pen1, 91, 319, 102, 319)
                pen1.Color = Color.Gainsboro
                g.DrawLine(pen1, 91, 319, 89, 323)
                g.DrawLine(pen1, 97, 319, 94, 323)
                g.FillEllipse(sb3, 101, 315, 7, 7)
                General.DrawCC(g, 274, 361, Color.WhiteSmoke)

                g.DrawString("DBL", Font2, sb1, 259, 394)
                g.DrawString("CLICK", Font2, sb1, 255, 404)
                g.DrawString("TRUNKTRACKER IV           BCD396XT", Font3, sb2, LCDArea, sf1)
            Case RadioType.BCD325P2
                g.DrawString("SR1            SR2           SR3", Font1, sb1, 116, 197)
                g.DrawString("IFX              LVL           DISP", Font1, sb1, 116, 239)
                g.DrawString("ATT            REV           MOD", Font1, sb1, 116, 281)
                g.DrawString("PRI              WX            GPS", Font1, sb1, 116, 323)

                pen1.Color = Color.WhiteSmoke
                g.DrawLine(pen1, 91, 319, 102, 319)
                pen1.Color = Color.Gainsboro
                g.DrawLine(pen1, 91, 319, 89, 323)
                g.DrawLine(pen1, 97, 319, 94, 323)
                g.FillEllipse(sb3, 101, 315, 7, 7)
                General.DrawCC(g, 274, 361, Color.WhiteSmoke)

                g.DrawString("DBL", Font2, sb1, 259, 394)
                g.DrawString("CLICK", Font2, sb1, 255, 404)
                g.DrawString("TRUNKTRACKER V            BCD325P2", Font3, sb2, LCDArea, sf1)
            Case RadioType.BCD996XT
                General.DrawCC(g, 176, 142, Color.WhiteSmoke)
                g.DrawString("ALERT", Font1, sb1, 244, 144)
                g.DrawString("LIGHT", Font2, sb1, 176, 414)
                g.DrawString("SRCH 1       SRCH 2       SRCH 3", Font2, sb1, 112, 197)
                g.DrawString("IFX               LVL            DISP", Font2, sb1, 118, 239)
                g.DrawString("ATT              REV            MOD", Font2, sb1, 117, 281)
                g.DrawString("DBL", Font2, sb1, 104, 394)
                g.DrawString("CLICK", Font2, sb1, 97, 404)
                General.DrawCC(g, 104, 415, Color.WhiteSmoke)
                g.DrawString("DBL", Font2, sb1, 183, 394)
                g.DrawString("CLICK", Font2, sb1, 176, 404)
                g.DrawString("DBL", Font2, sb1, 259, 394)
                g.DrawString("CLICK", Font2, sb1, 255, 404)
                g.DrawString("FUNC", Font2, sb1, 255, 414)
                g.DrawString("TRUNKTRACKER IV           BCD996XT", Font3, sb2, LCDArea, sf1)
            Case RadioType.BCD996P2
                General.DrawCC(g, 176, 142, Color.WhiteSmoke)
                g.DrawString("ALERT", Font1, sb1, 244, 144)
                g.DrawString("LIGHT", Font2, sb1, 176, 414)
                g.DrawString("SRCH 1       SRCH 2       SRCH 3", Font2, sb1, 112, 197)
                g.DrawString("IFX               LVL            DISP", Font2, sb1, 118, 239)
                g.DrawString("ATT              REV            MOD", Font2, sb1, 117, 281)
                g.DrawString("DBL", Font2, sb1, 104, 394)
                g.DrawString("CLICK", Font2, sb1, 97, 404)
                General.DrawCC(g, 104, 415, Color.WhiteSmoke)
                g.DrawString("DBL", Font2, sb1, 183, 394)
                g.DrawString("CLICK", Font2, sb1, 176, 404)
                g.DrawString("DBL", Font2, sb1, 259, 394)
                g.DrawString("CLICK", Font2, sb1, 255, 404)
                g.DrawString("FUNC", Font2, sb1, 255, 414)
                g.DrawString("TRUNKTRACKER V            BCD996P2", Font3, sb2, LCDArea, sf1)
            Case RadioType.BCD260DN, RadioType.UBCD260DN
                g.DrawString("RX", Font1, sb1, 174, 144)
                g.DrawString("ALERT", Font1, sb1, 244, 144)
                g.DrawString("SRCH 1       SRCH 2       SRCH 3", Font2, sb1, 112, 197)
                g.DrawString("IFX              LVL", Font1, sb1, 116, 239)
                g.DrawString("ATT                                 MOD", Font2, sb1, 117, 281)
                g.DrawString("PUSH", Font2, sb1, 100, 394)
                g.DrawString("TONE", Font2, sb1, 100, 404)
                g.DrawString("OUT", Font2, sb1, 101, 414)
                g.DrawString("PUSH", Font2, sb1, 177, 404)
                g.DrawString("LIGHT", Font2, sb1, 177, 414)
                g.DrawString("PUSH", Font2, sb1, 255, 404)
                g.DrawString("FUNC", Font2, sb1, 255, 414)
                ' As in the horizontal layout, the enum name is the model text, but here it is
                ' centered in LCDArea like the other types.
                g.DrawString(_RadioType.ToString, Font3, sb2, LCDArea, sf1)
            Case RadioType.BCD160DN, RadioType.BC125AT, RadioType.UBCD160DN, RadioType.UBC125XLT, RadioType.UBC126AT
                g.DrawString(_RadioType.ToString, Font3, sb2, LCDArea, sf1)
        End Select

        'Dispose Objects
        Font1.Dispose()
        Font2.Dispose()
        Font3.Dispose()
        pen1.Dispose()
        sb1.Dispose()
        sb2.Dispose()
        sb3.Dispose()
    End Sub

    ''' <summary>
    ''' Draws Text one character at a time along a circle. For letter i the angle is θ = Angle·π/180
    ''' + 0.115·i radians, and the letter's origin is (CX + r(1 − cos θ), CY + r(1 − sin θ)). That
    ''' is a circle of radius r centered at (CX + r, CY + r). Because y points down, 90 degrees puts
    ''' a letter at the top, and larger angles move clockwise toward the right.
    ''' </summary>
    Private Sub DrawCircularText(ByVal Text As String, ByVal g As Graphics, ByVal color As Color, ByVal Angle As Double, ByVal radius As Single, ByVal CX As Integer, ByVal CY As Integer, ByVal FowardDirection As Boolean)
        Dim i As Integer
        Dim LetterAngle As Single   ' angle of each letter
        Dim font1 As Font
        Dim sb1 As Brush = New SolidBrush(color)
        Dim direcn As Integer

        ' The base rotation keeps letters upright where they are meant to be read. Forward text
        ' uses −90, so at Angle 90 (the top) the rotation is 0. Reverse text uses −270, so the
        ' rotation is 0 at 270, the bottom.
        If FowardDirection = True Then
            direcn = -90
        Else
            direcn = -270
        End If

        font1 = New Font("Arial", 8, FontStyle.Bold)
        ' Both fonts use the same step of 0.115 radian, about 6.6 degrees per letter. At radius 74
        ' that puts letter origins roughly 8.5 pixels apart.
        If FontStr1 = "Arial Black" Then
            font1.Dispose()
            font1 = New Font("Arial Black", 7, FontStyle.Regular)
            'Setup Dim Letter Angle for Arial Black
            LetterAngle = 0.115
        Else
            'Setup Dim Letter Angle for Arial
            LetterAngle = 0.115
        End If

        g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
        For i = 0 To Text.Length - 1
            ' Each letter gets its own translate and rotate. ResetTransform afterwards stops the
            ' transforms from piling up between letters, and it also clears any transform the
            ' caller had set on g.
            g.TranslateTransform(CX + CSng(radius * (1 - Math.Cos(LetterAngle * i + Angle / 180 * Math.PI))), CY + CSng(radius * (1 - Math.Sin(LetterAngle * i + Angle / 180 * Math.PI))))
            ' 180·LetterAngle·i/π converts the radian step to degrees so each glyph turns with the
            ' circle. Letter 3, for example, is rotated about 19.8 degrees more than letter 0.
            g.RotateTransform(direcn + CSng(Angle) + 180 * LetterAngle * i / CSng(Math.PI))
            g.DrawString(Text(i).ToString, font1, sb1, 0, 0)
            g.ResetTransform()
        Next
        ' Text rendering is left at SystemDefault. DrawText and DrawTextVertical set AntiAlias
        ' again before drawing their labels.
        g.TextRenderingHint = System.Drawing.Text.TextRenderingHint.SystemDefault

        'Dispose Objects
        font1.Dispose()
        sb1.Dispose()
    End Sub

    ''' <summary>
    ''' Strokes the inner arcs and straight edges of both button outlines in a darker gray, using
    ''' the same coordinates as PrepareButtons. Change both places together when moving a button.
    ''' </summary>
    Private Sub DrawsButtonBorders(ByVal g As Graphics)
        Dim pen1 As Pen = New Pen(Color.FromArgb(64, 64, 64), 2)

        'Draw External Border of Buttons
        g.DrawLine(pen1, 692, 82, 728, 82)
        g.DrawArc(pen1, 581, 35, 112, 112, 270, 80)
        g.DrawLine(pen1, 637, 0, 637, 35)
        g.DrawLine(pen1, 692, 100, 728, 100)
        g.DrawArc(pen1, 581, 35, 112, 112, 9, 80)
        g.DrawLine(pen1, 637, 147, 637, 182)
        pen1.Dispose()
    End Sub

    ''' <summary>
    ''' Copies what is currently drawn on the control, at the control's size, and keeps a darkened
    ''' copy in bmButtonDown1 for MouseDown1 to show while button 1 is held.
    ''' </summary>
    Public Sub ConvertScreentoBMP1(ByVal g As Graphics)
        Dim destDeviceContext As IntPtr
        Dim srcDeviceContext As IntPtr

        'Duplicating the area
        Using bm1 As New Bitmap(Me.Width, Me.Height, g)
            Using bmg As Graphics = Graphics.FromImage(bm1)
                ' GDI+ calls on a Graphics fail while its device context from GetHdc is held. Both
                ' contexts are therefore released right after the copy, before bm1 is used again.
                destDeviceContext = g.GetHdc()
                srcDeviceContext = bmg.GetHdc()
                Native.BitBlt(srcDeviceContext, 0, 0, Me.Width, Me.Height, destDeviceContext, 0, 0, 13369376)
                g.ReleaseHdc(destDeviceContext)
                bmg.ReleaseHdc(srcDeviceContext)
                ' The previous snapshot is disposed before it is replaced. A separate Bitmap is
                ' made from bm1 because bm1 is disposed when its Using block ends.
                If bmButtonDown1 IsNot Nothing Then
                    bmButtonDown1.Dispose()
                End If
                bmButtonDown1 = New Bitmap(bm1)
                Me.TranslateGrayScale(bmButtonDown1, 0.7)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Works like ConvertScreentoBMP1 but stores the result in bmButtonDown2, for button 2.
    ''' </summary>
    Public Sub ConvertScreentoBMP2(ByVal g As Graphics)
        Dim destDeviceContext As IntPtr
        Dim srcDeviceContext As IntPtr

        'Duplicating the area
        Using bm1 As New Bitmap(Me.Width, Me.Height, g)
            Using bmg As Graphics = Graphics.FromImage(bm1)
                destDeviceContext = g.GetHdc()
                srcDeviceContext = bmg.GetHdc()
                Native.BitBlt(srcDeviceContext, 0, 0, Me.Width, Me.Height, destDeviceContext, 0, 0, 13369376)
                g.ReleaseHdc(destDeviceContext)
                bmg.ReleaseHdc(srcDeviceContext)
                If bmButtonDown2 IsNot Nothing Then
                    bmButtonDown2.Dispose()
                End If
                bmButtonDown2 = New Bitmap(bm1)
                Me.TranslateGrayScale(bmButtonDown2, 0.7)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Redraws Img in place through a color matrix that multiplies red, green and blue by
    ''' ContrastFactor and adds 0.001 to each, leaving alpha unchanged. Channels are not mixed, so
    ''' colors are darkened rather than turned gray: with 0.7, a pixel of (200, 100, 50) becomes
    ''' about (140, 70, 35).
    ''' </summary>
    Private Sub TranslateGrayScale(ByVal Img As Image, ByVal ContrastFactor As Single)
        ' A copy is used as the source because Img is also the drawing target.
        Using ImgEdit As New Bitmap(Img)
            Using GraphicImage As Graphics = Graphics.FromImage(Img)
                Using g_attr As New Imaging.ImageAttributes()
                    g_attr.SetColorMatrix(New Imaging.ColorMatrix(New Single()() {New Single() {ContrastFactor, 0, 0, 0, 0}, New Single() {0, ContrastFactor, 0, 0, 0}, New Single() {0, 0, ContrastFactor, 0, 0}, New Single() {0, 0, 0, 1, 0}, New Single() {0.001, 0.001, 0.001, 0, 1}}))
                    GraphicImage.DrawImage(ImgEdit, New Rectangle(0, 0, Img.Width, Img.Height), 0, 0, Img.Width, Img.Height, GraphicsUnit.Pixel, g_attr)
                End Using
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Hit-tests the press against the button paths in control coordinates. Button 1 is tested
    ''' first, and a press outside both buttons does nothing.
    ''' </summary>
    Private Sub BareFrontPanel_DMA_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        'Test to see if Button 1 is pressed
        If gpButton1.IsVisible(e.X, e.Y) Then
            MouseDown1(1)
        ElseIf gpButton2.IsVisible(e.X, e.Y) Then
            MouseDown1(2)
        End If
    End Sub

    ''' <summary>
    ''' Public, so a press can also be shown without the mouse. It draws through CreateGraphics
    ''' instead of invalidating, so the pressed look lasts only until the next Paint of that area.
    ''' MouseUp1 relies on this and invalidates the region to restore the normal look.
    ''' </summary>
    Public Sub MouseDown1(ByVal Button As Integer)
        'MouseDown For Program Edit
        If Button = 1 Then
            'Button 1 Mouse Down
            mousedownflag1 = True
            Using g As Graphics = Me.CreateGraphics
                ' The snapshot is taken from the control's current pixels and darkened, then drawn
                ' back clipped to the button region, so only the button darkens.
                ConvertScreentoBMP1(g)
                If bmButtonDown1 IsNot Nothing Then
                    g.Clip = rButton1
                    g.DrawImage(bmButtonDown1, 0, 0)
                    ' The curved texts are redrawn over the darkened image in the key color so the
                    ' labels stay at full brightness. The clip still limits them to this button.
                    DrawCircularText(g)
                End If
            End Using
            ' The event is raised even when no snapshot could be drawn.
            RaiseEvent ButtonMouseDown("ScannerButton18")
        ElseIf Button = 2 Then
            'Button 2 Mouse Down
            mousedownflag2 = True
            Using g As Graphics = Me.CreateGraphics
                ConvertScreentoBMP2(g)
                If bmButtonDown2 IsNot Nothing Then
                    g.Clip = rButton2
                    g.DrawImage(bmButtonDown2, 0, 0)
                    DrawCircularText(g)
                End If
            End Using
            RaiseEvent ButtonMouseDown("ScannerButton19")
        End If
    End Sub

    ''' <summary>
    ''' A release ends button 1's press if it lands on button 1 or button 1 was held, and this is
    ''' checked before button 2. A release over a button therefore raises ButtonMouseUp even without
    ''' a recorded press.
    ''' </summary>
    Private Sub BareFrontPanel_DMA_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        If gpButton1.IsVisible(e.X, e.Y) OrElse mousedownflag1 = True Then
            MouseUp1(1)
        ElseIf gpButton2.IsVisible(e.X, e.Y) OrElse mousedownflag2 = True Then
            MouseUp1(2)
        End If
    End Sub

    ''' <summary>
    ''' Clears the held flag and invalidates the button region, so the next Paint replaces the
    ''' transient darkened image with the normal drawing. It then raises ButtonMouseUp.
    ''' </summary>
    Public Sub MouseUp1(ByVal Button As Integer)
        'MouseUp for Program Edit
        If Button = 1 Then
            'Button 1 Mouse Up
            mousedownflag1 = False
            Me.Invalidate(rButton1)
            RaiseEvent ButtonMouseUp("ScannerButton18")
        ElseIf Button = 2 Then
            'Button 2 Mouse Up
            mousedownflag2 = False
            Me.Invalidate(rButton2)
            RaiseEvent ButtonMouseUp("ScannerButton19")
        End If
    End Sub

    ''' <summary>
    ''' Dragging off a held button counts as releasing it: the flag is cleared, the region repainted
    ''' and ButtonMouseUp raised once. A later MouseUp outside the buttons then finds the flag clear
    ''' and does nothing.
    ''' </summary>
    Private Sub BareFrontPanel_DMA_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        'MouseUp for Program Edit
        If gpButton1.IsVisible(e.X, e.Y) = False AndAlso mousedownflag1 = True Then
            'Button 1 Mouse Up
            mousedownflag1 = False
            Me.Invalidate(rButton1)
            RaiseEvent ButtonMouseUp("ScannerButton18")
        ElseIf gpButton2.IsVisible(e.X, e.Y) = False AndAlso mousedownflag2 = True Then
            'Button 2 Mouse Up
            mousedownflag2 = False
            Me.Invalidate(rButton2)
            RaiseEvent ButtonMouseUp("ScannerButton19")
        End If
    End Sub

#Region "Properties"
    <System.ComponentModel.Browsable(False)> _
    Public Property Light1Color() As Color
        Get
            Return _light1color
        End Get
        Set(ByVal value As Color)
            ' Color.Empty is ignored and the previous color stays.
            If value = Color.Empty Then Exit Property

            _light1color = value
            ' A Static local in an instance member keeps one value per control across calls. It
            ' starts as the default Color, so the first set with any non-empty color repaints;
            ' later sets repaint only when the color changes.
            Static last__light1color As Color
            If _light1color <> last__light1color Then
                ' For the invalidation, the light rectangle (0, 74, 18, 10) is inflated to (−6,
                ' 73, 30, 12) so the cap that reaches x 23 is covered too. It is then shrunk back
                ' so rectLight1 is unchanged for later setters.
                rectLight1.Inflate(6, 1)
                Me.Invalidate(rectLight1)
                rectLight1.Inflate(-6, -1)
            End If
            last__light1color = _light1color
        End Set
    End Property

    ''' <summary>
    ''' Follows the same rules as Light1Color, for the second light, whose rectangle starts at y 99.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public Property Light2Color() As Color
        Get
            Return _light2color
        End Get
        Set(ByVal value As Color)
            If value = Color.Empty Then Exit Property

            _light2color = value
            Static last__light2color As Color
            If _light2color <> last__light2color Then
                rectLight2.Inflate(6, 1)
                Me.Invalidate(rectLight2)
                rectLight2.Inflate(-6, -1)
            End If
            last__light2color = _light2color
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public Property Light1On() As Boolean
        Get
            Return _light1on
        End Get
        Set(ByVal value As Boolean)
            _light1on = value
            ' Starts as False, so setting False first causes no repaint. Only a change from the
            ' last value set invalidates the light area, which is inflated and restored as in
            ' Light1Color.
            Static last__scanLight1on As Boolean
            If _light1on <> last__scanLight1on Then
                rectLight1.Inflate(6, 1)
                Me.Invalidate(rectLight1)
                rectLight1.Inflate(-6, -1)
            End If
            last__scanLight1on = _light1on
        End Set
    End Property

    ''' <summary>
    ''' Works like Light1On, for the second light.
    ''' </summary>
    <System.ComponentModel.Browsable(False)> _
    Public Property Light2On() As Boolean
        Get
            Return _light2on
        End Get
        Set(ByVal value As Boolean)
            _light2on = value
            Static last__scanLight2on As Boolean
            If _light2on <> last__scanLight2on Then
                rectLight2.Inflate(6, 1)
                Me.Invalidate(rectLight2)
                rectLight2.Inflate(-6, -1)
            End If
            last__scanLight2on = _light2on
        End Set
    End Property

    <System.ComponentModel.Browsable(False)> _
    Public Property KeyColor() As Color
        Get
            Return _keycolor
        End Get
        Set(ByVal value As Color)
            ' Color.Empty is ignored. Any other value repaints both button regions, where the
            ' curved key-color texts lie, even when the color is unchanged.
            If value = Color.Empty Then Exit Property

            _keycolor = value
            Me.Invalidate(rButton1)
            Me.Invalidate(rButton2)
        End Set
    End Property

#End Region

End Class
