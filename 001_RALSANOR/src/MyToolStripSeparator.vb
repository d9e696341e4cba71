' A toolstrip separator whose Paint handler draws a centered caption on a light background. The
' caption and the NoShowLine flag only change what the next repaint fills.
Imports System.Drawing.Drawing2D
Public Class MyToolStripSeparator
    Inherits ToolStripSeparator

    Private _Text As String = String.Empty
    Private _NoShowLine As Boolean = False
    Public Sub New()
        ' With AutoSize off, the item keeps whatever size it is given.
        AutoSize = False
    End Sub

    Private Sub MyToolStripSeparator_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        Dim Size As SizeF = e.Graphics.MeasureString(_Text, Font)
        Using output As New StringFormat
        output.Alignment = StringAlignment.Center
        output.LineAlignment = StringAlignment.Center


        Using backBrush As New SolidBrush(Color.FromArgb(252, 252, 252))
        If Not _NoShowLine Then
            ' The fill band is the text width plus 3 pixels on each side. For example, a width of
            ' 100 and a text width of 40 give Startpoint 30 and a rectangle at x 27 that is 46
            ' wide.
            Dim Startpoint As Integer = CInt((Width - Size.Width) / 2)
            e.Graphics.FillRectangle(backBrush, New Rectangle(Startpoint - 3, 0, Width - (Startpoint * 2) + 6, Height))
        Else
            ' With NoShowLine set, the whole item is filled.
            e.Graphics.FillRectangle(backBrush, New Rectangle(0, 0, Width, Height))
        End If
        End Using

        e.Graphics.DrawString(_Text, Font, SystemBrushes.ControlText, New Rectangle(0, 0, Width, Height), output)
        End Using
    End Sub

    ''' <summary>
    ''' The setter only stores the caption and does not request a repaint.
    ''' </summary>
    Public Property Text1() As String
        Get
            Return _Text
        End Get
        Set(ByVal object_ As String)
            _Text = object_
        End Set
    End Property

    Public Property NoShowLine() As Boolean
        Get
            Return _NoShowLine
        End Get
        Set(ByVal object_ As Boolean)
            _NoShowLine = object_
        End Set
    End Property
End Class
