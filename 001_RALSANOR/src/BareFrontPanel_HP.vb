Imports System.Drawing.Text

''' <summary>
''' The backdrop of FrontPanel_HP: a rounded panel with a grey gradient, the model name and the
''' knob captions, drawn behind the keys and knobs. The outline is built from the size the panel
''' has when it is resized, so it follows the horizontal and vertical layouts.
''' </summary>
Public Class BareFrontPanel_HP

    Private _sb1 As New SolidBrush(Color.WhiteSmoke)
    Private _pgb As Drawing2D.PathGradientBrush
    Private _gpOutline As Drawing2D.GraphicsPath

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub BareFrontPanel_HP_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If Width < 60 OrElse Height < 60 Then Exit Sub
        Dim p1 As Integer = Width - 40
        Dim p2 As Integer = Height - 40
        If _gpOutline IsNot Nothing Then _gpOutline.Dispose()
        If _pgb IsNot Nothing Then _pgb.Dispose()
        _gpOutline = New Drawing2D.GraphicsPath(Drawing2D.FillMode.Winding)
        _gpOutline.AddArc(7, 7, 30, 30, 180, 90)
        _gpOutline.AddLine(22, 7, p1 + 19, 7)
        _gpOutline.AddArc(p1 + 4, 7, 30, 30, 270, 90)
        _gpOutline.AddLine(p1 + 34, 22, p1 + 34, p2 + 15)
        _gpOutline.AddArc(p1 + 4, p2, 30, 30, 0, 90)
        _gpOutline.AddLine(p1 + 19, p2 + 30, 22, p2 + 30)
        _gpOutline.AddArc(7, p2, 30, 30, 90, 90)
        _gpOutline.AddLine(7, 22, 7, p2 + 15)
        _pgb = New Drawing2D.PathGradientBrush(_gpOutline)
        _pgb.CenterColor = Color.DimGray
        _pgb.SurroundColors = New Color() {Color.FromArgb(154, 154, 154)}
        _pgb.FocusScales = If(Main.VerticalMode, New PointF(0.975F, 0.975F), New PointF(0.985F, 0.95F))
        Invalidate()
    End Sub

    Private Sub BareFrontPanel_HP_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        If _gpOutline Is Nothing Then Exit Sub
        Dim g As Graphics = e.Graphics
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        g.TextRenderingHint = TextRenderingHint.AntiAlias
        g.FillPath(_pgb, _gpOutline)
        g.DrawPath(Main.Type_1_Pen, _gpOutline)

        ' The same offsets FrontPanel_HP applies to its knobs in vertical mode.
        Dim xmod As Integer = If(Main.VerticalMode, -330, 0)
        Dim ymod As Integer = If(Main.VerticalMode, 190, 0)
        Dim Model As String = If(Main._RadioType = Main.RadioType.UBCD536PT, "UBCD536PT", "BCD536HP")
        Using NameFont As New Font("Arial", 10, FontStyle.Bold Or FontStyle.Italic),
              CaptionFont As New Font("Arial", 7.5F, FontStyle.Bold)
            g.DrawString(Model, NameFont, _sb1, 480 + xmod, 166 + ymod)
            ' ScannerKnob1 above sends SQL, ScannerKnob2 below it VOL (VirtualScanner.KnobValueChanged).
            g.DrawString("SQ", CaptionFont, _sb1, 712 + xmod, 80 + ymod)
            g.DrawString("VOL", CaptionFont, _sb1, 707 + xmod, 162 + ymod)
        End Using
    End Sub

End Class
