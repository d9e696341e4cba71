''' <summary>
''' Indicator light of the front panels: a rounded bar drawn in OnLight while Illuminate is True
''' and in OffLight otherwise.
''' </summary>
Public Class LightRoundedRectangle
    Inherits Control

    Private _OnLight As Color = Color.White
    Private _OffLight As Color = Color.Gray
    Private _Illuminate As Boolean

    Public Sub New()
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw Or
                 ControlStyles.OptimizedDoubleBuffer Or ControlStyles.SupportsTransparentBackColor, True)
    End Sub

    Property OnLight As Color
        Get
            Return _OnLight
        End Get
        Set(value As Color)
            _OnLight = value
            Invalidate()
        End Set
    End Property

    Property OffLight As Color
        Get
            Return _OffLight
        End Get
        Set(value As Color)
            _OffLight = value
            Invalidate()
        End Set
    End Property

    Property Illuminate As Boolean
        Get
            Return _Illuminate
        End Get
        Set(value As Boolean)
            If _Illuminate = value Then Exit Property
            _Illuminate = value
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        If Width < 2 OrElse Height < 2 Then Exit Sub
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Dim d As Integer = Height - 1
        Using Path As New Drawing2D.GraphicsPath, b As New SolidBrush(If(_Illuminate, _OnLight, _OffLight))
            Path.AddArc(0, 0, d, d, 90, 180)
            Path.AddArc(Width - 1 - d, 0, d, d, 270, 180)
            Path.CloseFigure()
            e.Graphics.FillPath(b, Path)
        End Using
    End Sub

End Class
