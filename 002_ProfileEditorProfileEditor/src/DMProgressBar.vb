' ProgressBar that paints itself as a dark, bordered track with a blue gradient fill sized to
' Value/Maximum. Custom painting is enabled only when dark mode is on at construction. The style
' is not changed if the mode switches later.
Imports System.Drawing.Drawing2D


Public Class DMProgressBar
    Inherits ProgressBar

    Public Sub New()
        If Main.IsDarkMode Then
            ' UserPaint makes the system call OnPaint; double buffering avoids flicker during
            ' repeated repaints.
            SetStyle(ControlStyles.UserPaint Or ControlStyles.OptimizedDoubleBuffer, True)
        End If
    End Sub
    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Dim modRect As Rectangle = ClientRectangle
        modRect.Height -= 1
        modRect.Width -= 1
        Using bgBrush As New SolidBrush(DMColors.Background)
            e.Graphics.FillRectangle(bgBrush, modRect)
        End Using
        Using borderPen As New Pen(DMColors.BorderColor)
            e.Graphics.DrawRectangle(borderPen, modRect)
        End Using
        ' Calculate area for drawing the progress.
        If Maximum < 1 Then Return
        ' The fill starts 1 px inside the border. A Maximum below 1 returns earlier with only the
        ' empty track drawn, so the ratio never divides by zero.
        Dim modRect2 As Rectangle = ClientRectangle
        modRect2.X += 1
        ' Example: control width 200, Value 50, Maximum 100 gives 200 × 0.5 − 2 = 98 px of fill
        ' inside the border.
        modRect2.Width = CInt(modRect2.Width * (CDbl(Value) / Maximum)) - 2
        ' Value 0 gives 0 − 2 = −2, which is clamped to 0.
        If modRect2.Width < -1 Then modRect2.Width = 0
        modRect2.Y += 1
        modRect2.Height -= 2


        Dim bColor1 As Color = Color.RoyalBlue
        Dim bColor2 As Color = Color.DarkBlue

        Dim ColorBlend As New ColorBlend()
        ' The gradient runs down the control's height: dark blue at the top and bottom edges,
        ' royal blue between 20% and 30%, which makes a lighter band near the top.
        Dim ProgressBrush As New LinearGradientBrush(Point.Empty, New Point(0, Height), bColor2, bColor1)
        ColorBlend.Colors = {bColor2, bColor1, bColor1, bColor2}
        ColorBlend.Positions = {0.0F, 0.2F, 0.3F, 1.0F}
        ProgressBrush.InterpolationColors = ColorBlend
        e.Graphics.FillRectangle(ProgressBrush, modRect2)
        ProgressBrush.Dispose()

    End Sub

End Class
