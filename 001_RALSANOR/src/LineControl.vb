Public Class LineControl

    Private Sub LineControl_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint

        ' CREATE A PEN TO DRAW WITH
        Dim TempPen As Pen = New Pen(_LineColor)

        ' DRAW A LINE NEAR THE TOP (1 pixel height)
        e.Graphics.DrawLine(TempPen, 0, 1, Me.Width, 1)

        ' CHANGE THE PEN COLOR AND DRAW ANOTHER LINE BELOW
        TempPen.Color = _ShadeColor
        ' THE SHADE LINE SITS AT Y=3, SO THE CONTROL MUST BE AT LEAST 4 PIXELS TALL OR THIS LINE
        ' IS CLIPPED. THE DESIGNER HEIGHT IS 5.
        e.Graphics.DrawLine(TempPen, 0, 3, Me.Width, 3)

        TempPen.Dispose()

    End Sub

    ' PUBLIC PROPERTY LINECOLOR
    Private _LineColor As Color = Color.DarkGray
    Public Property LineColor() As Color
        Get
            Return _LineColor
        End Get
        Set(ByVal value As Color)
            ' SKIPPING AN UNCHANGED COLOUR AVOIDS A NEEDLESS REPAINT.
            If value = _LineColor Then Return
            _LineColor = value
            ' INVALIDATE QUEUES A REPAINT SO THE NEW COLOUR SHOWS.
            Invalidate()
        End Set
    End Property

    ' PUBLIC PROPERTY SHADE COLOR
    Private _ShadeColor As Color = Color.White
    Public Property ShadeColor() As Color
        Get
            Return _ShadeColor
        End Get
        Set(ByVal value As Color)
            If value = _ShadeColor Then Return
            _ShadeColor = value
            Invalidate()
        End Set
    End Property

End Class
