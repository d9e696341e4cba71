''' <summary>
''' The knob of the audio and playback track bars: a rounded button filled from Color1 to Color2,
''' outlined in ColorBorder, with grip lines in ColorIcon. The Glass style adds a light sheen on
''' the upper half.
''' </summary>
Public Class MyButtons
    Inherits Control

    Enum ControlType As Integer
        Standard = 0
    End Enum

    Enum StyleType As Integer
        Glass = 0
    End Enum

    Public _ControlType As ControlType = ControlType.Standard
    Public _StyleType As StyleType = StyleType.Glass
    Private _BorderRadius As Integer = 3
    Private _Color1 As Color = Color.LightBlue
    Private _Color2 As Color = Color.CornflowerBlue
    Private _ColorBorder As Color = Color.CornflowerBlue
    Private _ColorIcon As Color = Color.WhiteSmoke
    Private _FocusedEnabled As Boolean = True

    Public Sub New()
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw Or
                 ControlStyles.OptimizedDoubleBuffer Or ControlStyles.SupportsTransparentBackColor, True)
    End Sub

    Property BorderRadius As Integer
        Get
            Return _BorderRadius
        End Get
        Set(value As Integer)
            _BorderRadius = value
            Invalidate()
        End Set
    End Property

    Property Color1 As Color
        Get
            Return _Color1
        End Get
        Set(value As Color)
            _Color1 = value
            Invalidate()
        End Set
    End Property

    Property Color2 As Color
        Get
            Return _Color2
        End Get
        Set(value As Color)
            _Color2 = value
            Invalidate()
        End Set
    End Property

    Property ColorBorder As Color
        Get
            Return _ColorBorder
        End Get
        Set(value As Color)
            _ColorBorder = value
            Invalidate()
        End Set
    End Property

    Property ColorIcon As Color
        Get
            Return _ColorIcon
        End Get
        Set(value As Color)
            _ColorIcon = value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' When True, the button draws a focus outline while it has the focus.
    ''' </summary>
    Property FocusedEnabled As Boolean
        Get
            Return _FocusedEnabled
        End Get
        Set(value As Boolean)
            _FocusedEnabled = value
            Invalidate()
        End Set
    End Property

    Property TypeControl As ControlType
        Get
            Return _ControlType
        End Get
        Set(value As ControlType)
            _ControlType = value
            Invalidate()
        End Set
    End Property

    Property TypeStyle As StyleType
        Get
            Return _StyleType
        End Get
        Set(value As StyleType)
            _StyleType = value
            Invalidate()
        End Set
    End Property

    Private Function RoundedPath(ByVal r As Rectangle, ByVal radius As Integer) As Drawing2D.GraphicsPath
        Dim Path As New Drawing2D.GraphicsPath
        Dim d As Integer = Math.Max(1, Math.Min(radius * 2, Math.Min(r.Width, r.Height)))
        Path.AddArc(r.X, r.Y, d, d, 180, 90)
        Path.AddArc(r.Right - d, r.Y, d, d, 270, 90)
        Path.AddArc(r.Right - d, r.Bottom - d, d, d, 0, 90)
        Path.AddArc(r.X, r.Bottom - d, d, d, 90, 90)
        Path.CloseFigure()
        Return Path
    End Function

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        If Width < 2 OrElse Height < 2 Then Exit Sub
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Dim r As New Rectangle(0, 0, Width - 1, Height - 1)
        Using Path As Drawing2D.GraphicsPath = RoundedPath(r, _BorderRadius),
              Fill As New Drawing2D.LinearGradientBrush(r, _Color1, _Color2, Drawing2D.LinearGradientMode.Vertical),
              Border As New Pen(_ColorBorder)
            e.Graphics.FillPath(Fill, Path)
            If _StyleType = StyleType.Glass Then
                Dim Upper As New Rectangle(1, 1, Width - 3, Math.Max(1, (Height - 2) \ 2))
                Using Sheen As Drawing2D.GraphicsPath = RoundedPath(Upper, _BorderRadius),
                      SheenBrush As New SolidBrush(Color.FromArgb(70, Color.White))
                    e.Graphics.FillPath(SheenBrush, Sheen)
                End Using
            End If
            e.Graphics.DrawPath(Border, Path)
        End Using

        ' Grip lines across the middle of the knob, along its longer side.
        Using Grip As New Pen(_ColorIcon)
            Dim cx As Integer = Width \ 2
            Dim cy As Integer = Height \ 2
            For i As Integer = -2 To 2 Step 2
                If Height >= Width Then
                    e.Graphics.DrawLine(Grip, 3, cy + i, Width - 4, cy + i)
                Else
                    e.Graphics.DrawLine(Grip, cx + i, 3, cx + i, Height - 4)
                End If
            Next
        End Using

        If _FocusedEnabled AndAlso Focused Then
            ControlPaint.DrawFocusRectangle(e.Graphics, New Rectangle(2, 2, Width - 4, Height - 4))
        End If
    End Sub

    Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
        MyBase.OnGotFocus(e)
        Invalidate()
    End Sub

    Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
        MyBase.OnLostFocus(e)
        Invalidate()
    End Sub

End Class
