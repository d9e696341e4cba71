' Draws a rounded panel with a gray gradient and labels it with a model name and small control
' captions, chosen from the radio type held in Main. On Load it builds an outline path from the
' control's size at that moment, plus a path gradient brush over that outline. The Paint handler
' then fills and outlines the path and draws the text. Paint therefore depends on Load having run
' first, and nothing shown rebuilds the path after a resize. Main.VerticalMode changes both the
' gradient's focus and every text offset.
Imports System.Drawing.Text

Public Class BareFrontPanel_SDS

#Region "Declarations"

    ''' <summary>
    ''' One white-smoke brush kept for the control's lifetime and shared by all the caption and
    ''' model-name drawing in DrawText.
    ''' </summary>
    Private _sb1 As New SolidBrush(Color.WhiteSmoke)
    Private _pgb As Drawing2D.PathGradientBrush
    Private _gpOutline As Drawing2D.GraphicsPath

#End Region

#Region "Constructor"

    Public Sub New()
        InitializeComponent()
    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' Load
    ''' </summary>
    Private Sub BareFrontPanel_STS_Load(ByVal sender As Object, _
                                   ByVal e As System.EventArgs) Handles MyBase.Load

        ' The outline uses 30-pixel corner arcs inset 7 pixels from the top-left. For example,
        ' with Width 640 and Height 400, p1 is 600 and p2 is 360, so the right side sits at x 634
        ' (Width-6) and the bottom at y 390 (Height-10).
        Dim p1 As Integer = Me.Width - 40
        Dim p2 As Integer = Me.Height - 40

        ' Winding fill mode makes the whole closed outline fill as one solid region. GraphicsPath
        ' joins each new arc or line to the previous segment's end point.
        _gpOutline = New System.Drawing.Drawing2D.GraphicsPath(Drawing2D.FillMode.Winding)

        ' Top Left Corner
        _gpOutline.AddArc(7, 7, 30, 30, 180, 90)

        ' Top Side
        _gpOutline.AddLine(22, 7, p1 + 19, 7)

        ' Top Right Corner
        _gpOutline.AddArc(p1 + 4, 7, 30, 30, 270, 90)

        ' Right Side
        _gpOutline.AddLine(p1 + 34, 22, p1 + 34, p2 + 15)

        ' Bottom Right Corner
        _gpOutline.AddArc(p1 + 4, p2, 30, 30, 0, 90)

        ' Bottom Side
        _gpOutline.AddLine(p1 + 19, p2 + 30, 22, p2 + 30)

        ' Bottom Left Corner
        _gpOutline.AddArc(7, p2, 30, 30, 90, 90)

        ' Left Side
        _gpOutline.AddLine(7, 22, 7, p2 + 15)

        ' The brush is built from the finished path, so it must come after every segment has been
        ' added. A single surround color is applied to every boundary point.
        _pgb = New Drawing2D.PathGradientBrush(_gpOutline)
        _pgb.CenterColor = Color.DimGray
        _pgb.SurroundColors = New Color() {Color.FromArgb(154, 154, 154)}

        ' With FocusScales near 1, DimGray fills almost the whole panel and the gradient shows
        ' only as a thin band at the edge. Horizontal mode makes that band thicker top and bottom
        ' (0.95) than at the sides (0.985); vertical mode uses the same 0.975 both ways.
        If Not Main.VerticalMode Then
            _pgb.FocusScales = New PointF(0.985F, 0.95F)
        Else
            _pgb.FocusScales = New PointF(0.975F, 0.975F)
        End If

    End Sub

    ''' <summary>
    ''' Frontpanelsts_paint
    ''' </summary>
    Private Sub BareFrontPanelSTS_Paint(ByVal sender As Object, _
                                     ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        ' Draw The Image
        DrawPanel(e.Graphics)

        ' Draw The Text
        DrawText(e.Graphics)

    End Sub

    ''' <summary>
    ''' DrawPanel
    ''' </summary>
    Private Sub DrawPanel(ByVal g As Graphics)

        ' These settings are applied on every paint because each Paint event supplies a fresh
        ' Graphics object.
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        g.TextRenderingHint = TextRenderingHint.AntiAlias

        ' Fill The Background
        g.FillPath(_pgb, _gpOutline)

        ' Add An Outline
        g.DrawPath(Main.Type_1_Pen, _gpOutline)

    End Sub

    ''' <summary>
    ''' DrawText
    ''' </summary>
    Private Sub DrawText(ByVal g As Graphics)

        ' The model name uses this 10-point bold italic font. Each case then disposes it before
        ' creating a 7.5-point caption font, and the Dispose after End Select releases whichever
        ' font is current.
        Dim _font As Font = New Font("Arial", 10, FontStyle.Bold Or FontStyle.Italic)
        ' These are x and y offsets added to the horizontal-layout coordinates. They stay 0 unless
        ' VerticalMode is set, so horizontal mode draws at the literal positions.
        Dim _passive As Integer = 0
        Dim _active As Integer = 0

        Select Case Main._RadioType
            Case Main.RadioType.BCD436HP

                ' In vertical mode the BCD436HP name moves from (470, 265) to (130, 545).
                If Main.VerticalMode Then
                    _passive = -340
                    _active = 280
                End If
                g.DrawString("BCD436HP", _font, _sb1, 470 + _passive, 265 + _active)

                ' Regular Font
                _font.Dispose()
                _font = New Font("Arial", 7.5F, FontStyle.Bold)

                If Main.VerticalMode Then
                    _passive = -320
                    _active = 295
                End If
                ' A bar 190 wide and 12 tall with radius 6. The caption starts 55 pixels in, at x
                ' 442, which matches the literal used in the UBCD436PT case.
                Common_PS_RF.DrawRoundedRectangle(g, Color.LightGray, 387 + _passive, 186 + _active, 190, 12, 6)
                g.DrawString("HOLD / RESUME", _font, Main.Type_3_SB, 387 + _passive + 55, 187 + _active)


                ' Regular Font
                _font.Dispose()
                _font = New Font("Arial", 7.5F, FontStyle.Bold)
                If Main.VerticalMode Then
                    _passive = -340
                    _active = 285
                End If
                ' The offsets are reset here so SQ and VOL line up between the first three radio
                ' types, both at y 243, with VOL 45 pixels right of SQ.
                g.DrawString("SQ", _font, _sb1, 532 + _passive, 243 + _active)
                g.DrawString("VOL", _font, _sb1, 577 + _passive, 243 + _active)

            Case Main.RadioType.UBCD3600XLT

                If Main.VerticalMode Then
                    _passive = -345
                    _active = 280
                End If
                g.DrawString("UBCD3600XLT", _font, _sb1, 470 + _passive, 265 + _active)

                ' Regular Font
                _font.Dispose()
                _font = New Font("Arial", 7.5F, FontStyle.Bold)
                If Main.VerticalMode Then
                    _passive = -340
                    _active = 285
                End If
                g.DrawString("SQ", _font, _sb1, 532 + _passive, 243 + _active)
                g.DrawString("VOL", _font, _sb1, 577 + _passive, 243 + _active)

            Case Main.RadioType.UBCD436PT

                If Main.VerticalMode Then
                    _passive = -345
                    _active = 280
                End If
                g.DrawString("UBCD436PT", _font, _sb1, 470 + _passive, 265 + _active)

                ' Regular Font
                _font.Dispose()
                _font = New Font("Arial", 7.5F, FontStyle.Bold)

                If Main.VerticalMode Then
                    _passive = -320
                    _active = 295
                End If
                Common_PS_RF.DrawRoundedRectangle(g, Color.LightGray, 387 + _passive, 186 + _active, 190, 12, 6)
                g.DrawString("HOLD / RESUME", _font, Main.Type_3_SB, 442 + _passive, 187 + _active)


                ' Regular Font
                _font.Dispose()
                _font = New Font("Arial", 7.5F, FontStyle.Bold)
                If Main.VerticalMode Then
                    _passive = -340
                    _active = 285
                End If
                g.DrawString("SQ", _font, _sb1, 532 + _passive, 243 + _active)
                g.DrawString("VOL", _font, _sb1, 577 + _passive, 243 + _active)

            Case Main.RadioType.SDS100

                If Main.VerticalMode Then
                    _passive = -320
                    _active = 275
                End If
                g.DrawString("SDS100", _font, _sb1, 440 + _passive, 265 + _active)

                ' Regular Font
                _font.Dispose()
                _font = New Font("Arial", 7.5F, FontStyle.Bold)
                ' In this case and every later one, the offsets are not changed after the model
                ' name. SQ and VOL therefore reuse (-320, 275) in vertical mode and sit 20 pixels
                ' lower, at y 263, than in the first three cases.
                g.DrawString("SQ", _font, _sb1, 532 + _passive, 263 + _active)
                g.DrawString("VOL", _font, _sb1, 577 + _passive, 263 + _active)

            Case Main.RadioType.SDS100E

                If Main.VerticalMode Then
                    _passive = -320
                    _active = 275
                End If
                g.DrawString("SDS100E", _font, _sb1, 440 + _passive, 265 + _active)

                ' Regular Font
                _font.Dispose()
                _font = New Font("Arial", 7.5F, FontStyle.Bold)
                g.DrawString("SQ", _font, _sb1, 532 + _passive, 263 + _active)
                g.DrawString("VOL", _font, _sb1, 577 + _passive, 263 + _active)
            Case Main.RadioType.SDS150

                If Main.VerticalMode Then
                    _passive = -320
                    _active = 275
                End If
                g.DrawString("SDS150", _font, _sb1, 440 + _passive, 265 + _active)

                ' Regular Font
                _font.Dispose()
                _font = New Font("Arial", 7.5F, FontStyle.Bold)
                g.DrawString("SQ", _font, _sb1, 532 + _passive, 263 + _active)
                g.DrawString("VOL", _font, _sb1, 577 + _passive, 263 + _active)

            Case Main.RadioType.SDS200E

                If Main.VerticalMode Then
                    _passive = -320
                    _active = 275
                End If
                g.DrawString("SDS200E", _font, _sb1, 440 + _passive, 265 + _active)

                ' Regular Font
                _font.Dispose()
                _font = New Font("Arial", 7.5F, FontStyle.Bold)
                g.DrawString("SQ", _font, _sb1, 532 + _passive, 263 + _active)
                g.DrawString("VOL", _font, _sb1, 577 + _passive, 263 + _active)

            Case Main.RadioType.USDS100

                If Main.VerticalMode Then
                    _passive = -320
                    _active = 275
                End If
                g.DrawString("USDS100", _font, _sb1, 440 + _passive, 265 + _active)

                ' Regular Font
                _font.Dispose()
                _font = New Font("Arial", 7.5F, FontStyle.Bold)
                g.DrawString("SQ", _font, _sb1, 532 + _passive, 263 + _active)
                g.DrawString("VOL", _font, _sb1, 577 + _passive, 263 + _active)

            ' Any radio type not listed above, including an unset value, is labeled "SDS200" with
            ' the same layout as the SDS cases.
            Case Else

                If Main.VerticalMode Then
                    _passive = -320
                    _active = 275
                End If
                g.DrawString("SDS200", _font, _sb1, 440 + _passive, 265 + _active)

                ' Regular Font
                _font.Dispose()
                _font = New Font("Arial", 7.5F, FontStyle.Bold)
                g.DrawString("SQ", _font, _sb1, 532 + _passive, 263 + _active)
                g.DrawString("VOL", _font, _sb1, 577 + _passive, 263 + _active)

        End Select

        ' Cleanup Resources
        _font.Dispose()

    End Sub

#End Region

End Class
