''' <summary>
''' Provides two owner-drawn controls. The combo box paints each item itself, greys the text when
''' disabled and, once Kilometer is set, shows "Miles" or "Mile" as "km" at draw time only, leaving
''' the stored items unchanged. The label paints the Text1 string centred in its client area and
''' resizes itself to fit whenever Text1 is set.
''' </summary>
Public Class MyComboBox
    Inherits DMComboBox

    Sub New()
        ' OwnerDrawFixed makes the control raise DrawItem, so the handler below does the item
        ' painting.
        DrawMode = DrawMode.OwnerDrawFixed
    End Sub
    Private _Kilometer As Boolean = False

    Private Sub MyComboBox_DrawItem(sender As Object, e As System.Windows.Forms.DrawItemEventArgs) Handles Me.DrawItem
        ' Index is negative when there is no item to draw, so this avoids indexing Items out of
        ' range.
        If e.Index < 0 Then Exit Sub
        Using bg As New SolidBrush(Me.BackColor)
            e.Graphics.FillRectangle(bg, New Rectangle(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height))
        End Using
        Using b As New SolidBrush(Me.ForeColor)
            If Me.Enabled = False Then
                b.Color = SystemColors.GrayText
            End If
            If _Kilometer = False Then
                e.Graphics.DrawString(Me.Items(e.Index), Me.Font, b, New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height))
            Else
                ' "Miles" is replaced before "Mile", so "Miles" becomes "km" rather than "kms".
                e.Graphics.DrawString(CStr(Me.Items(e.Index)).Replace("Miles", "km").Replace("Mile", "km"), Me.Font, b, New RectangleF(e.Bounds.X, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height))
            End If
        End Using
    End Sub

    ''' <summary>
    ''' The setter does not invalidate, so the change shows only when items are next drawn.
    ''' </summary>
    WriteOnly Property Kilometer As Boolean
        Set(value As Boolean)
            _Kilometer = value
        End Set
    End Property
End Class

Public Class MyLabelDisabledColor
    Inherits DMLabel

    Dim _Text As String
    Private Sub MyLabelDisabledColor_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Dim b As SolidBrush = New SolidBrush(Me.ForeColor)

        Dim drawformat As StringFormat = New StringFormat()
        drawformat.Alignment = StringAlignment.Center
        drawformat.LineAlignment = StringAlignment.Center

        e.Graphics.DrawString(_Text, Me.Font, b, Me.ClientRectangle, drawformat)

        b.Dispose()
        drawformat.Dispose()
    End Sub

    Public Property Text1 As String
        Get
            Return _Text
        End Get
        Set(Value As String)
            _Text = Value
            Dim sz As Size = TextRenderer.MeasureText(_Text, Me.Font)
            ' Adds 2 pixels of width and 4 of height to the measured text, so text measuring 50x13
            ' gives a 52x17 label.
            Me.Size = New Size(sz.Width + 2, sz.Height + 4)
            Invalidate()
        End Set
    End Property

End Class
