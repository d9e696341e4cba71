' Draws a horizontal level meter whose fill width follows Value, clamped to 0..80, using a
' lime-yellow-red gradient brush. The brush is created on Load and rebuilt on resize to span the
' current width, and changing Value or resizing triggers a repaint.
Imports System.Drawing.Drawing2D

Public Class AudioMeterHort

    Public Sub New()
        InitializeComponent()
        ' Double-buffered user painting avoids flicker when Value changes often, and ResizeRedraw
        ' repaints on any size change.
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
        Me.UpdateStyles()
    End Sub

    Private _Value As Integer
    Private _MeterBrush As LinearGradientBrush
    Private _ColorBlend As New ColorBlend(3)

    Private Sub AudioMeterHort_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Define color blend
        _ColorBlend.Colors = New Color() {Color.Lime, Color.Yellow, Color.Red}
        ' Yellow is reached at 80% of the width, so the last fifth of the scale shades into red.
        _ColorBlend.Positions = {0, 0.8F, 1}

        _MeterBrush = New LinearGradientBrush(New Point(0, 0), New Point(Width, 0), Color.Lime, Color.Red)
        _MeterBrush.InterpolationColors = _ColorBlend
    End Sub

    Private Sub AudioMeterHort_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Using borderPen As New Pen(If(Not Main.IsDarkMode, Color.DarkGray, DMColors.BorderColor))
            e.Graphics.DrawRectangle(borderPen, 0, 0, Width - 1, Height - 1)
        End Using
        ' The fill scales by Value/80 inside a 3-pixel margin; for example, width 106 and Value 40
        ' gives 100 * 0.5 = 50 pixels.
        e.Graphics.FillRectangle(_MeterBrush, 3.0F, 2.0F, (Width - 6) * CSng(_Value / 80), Height - 4)
    End Sub

    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        MyBase.OnResize(e)
        ' Skipped before Load creates the brush, or at zero width, where the gradient's end points
        ' would coincide.
        If _MeterBrush IsNot Nothing AndAlso Width > 0 Then
            _MeterBrush.Dispose()
            _MeterBrush = New LinearGradientBrush(New Point(0, 0), New Point(Width, 0), Color.Lime, Color.Red)
            _MeterBrush.InterpolationColors = _ColorBlend
        End If
        Invalidate()
    End Sub

    Property Value() As Integer
        Get
            Return _Value
        End Get
        Set(ByVal value As Integer)
            If value > 80 Then value = 80
            If value < 0 Then value = 0

            If _Value = value Then Return 'Don't redraw the same value
            _Value = value
            Invalidate()
        End Set
    End Property
End Class
