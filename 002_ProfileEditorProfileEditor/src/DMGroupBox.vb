' Gives a GroupBox a dark look that follows the application-wide mode switch. The first time the
' box becomes visible, it saves its designer colors, applies the current mode and subscribes to
' Main.dmMain's change event. Disposal unsubscribes. In dark mode the Paint handler repaints the
' whole box itself: it clears it, then draws the caption and a border that leaves a gap for the
' caption.
Imports System.Drawing.Drawing2D

Public Class DMGroupBox
    Inherits GroupBox


    ''' <summary>
    ''' Set once the colors are captured and the handler attached. It stops a second capture or a
    ''' duplicate subscription, and tells Me_Disposed whether there is a handler to remove.
    ''' </summary>
    Private _Flag As Boolean
    Private _OriginalBackColor As Color
    Private _OriginalForeColor As Color

    ''' <summary>
    ''' Colors are captured before DmMain_DarkModeChangeEvent first runs. In the reverse order,
    ''' light mode would later restore dark colors.
    ''' </summary>
    Private Sub Me_VisibleChanged() Handles Me.VisibleChanged
        If General.IsDesignMode Then Return
        If Visible = True Then
            If Name.Contains("_no_dm") Then Return
            If Not _Flag Then
                _Flag = True
                _OriginalBackColor = BackColor
                _OriginalForeColor = ForeColor
                DmMain_DarkModeChangeEvent()
                AddHandler Main.dmMain.DarkModeChangeEvent, AddressOf DmMain_DarkModeChangeEvent
            End If
        End If
    End Sub

    Private Sub Me_Disposed() Handles Me.Disposed
        If _Flag Then
            RemoveHandler Main.dmMain.DarkModeChangeEvent, AddressOf DmMain_DarkModeChangeEvent
        End If
    End Sub

    ' Sub for DarkModeChangeEvent
    Private Sub DmMain_DarkModeChangeEvent()
        If Main.IsDarkMode = False Then
            ' Back to Normal
            BackColor = _OriginalBackColor
            ForeColor = _OriginalForeColor

        Else
            ' DarkMode
            BackColor = DMColors.Background
            ForeColor = DMColors.Text
            If Not String.IsNullOrEmpty(DarkMode.DMFont) Then
                ' Font is not part of the saved state, so the dark-mode font stays after switching
                ' back to light mode.
                Font = New Font(DarkMode.DMFont, Font.Size)
            End If
        End If
        Invalidate()
    End Sub

    Private Sub groupBox1_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        If Main.IsDarkMode Then
            Dim groupBox As GroupBox = TryCast(sender, GroupBox)
            DrawGroupBox(groupBox, e.Graphics, ForeColor, DMColors.BorderColor)
        End If
    End Sub

    Private Sub DrawGroupBox(box As GroupBox, g As Graphics, textColor As Color, borderColor As Color)
        'Without anti-aliasing
        If box Is Nothing Then
            Exit Sub
        End If
        Dim textBrush As Brush = New SolidBrush(textColor)
        Dim borderBrush As Brush = New SolidBrush(borderColor)
        Dim borderPen As Pen = New Pen(borderBrush)
        ' The measured caption size sets both the border's top offset and the gap in the top line,
        ' which runs from Padding.Left to Padding.Left plus the text width.
        Dim strSize As SizeF = g.MeasureString(box.Text, box.Font)
        ' Example: a caption 14 px high in a 200×100 client area gives the rectangle (0, 7, 199,
        ' 92), so the top line passes through the middle of the text.
        Dim rect As Rectangle = New Rectangle(box.ClientRectangle.X,
            box.ClientRectangle.Y + CInt(strSize.Height / 2),
            box.ClientRectangle.Width - 1,
            box.ClientRectangle.Height - CInt(strSize.Height / 2) - 1)

        'Clear text and border
        g.Clear(BackColor)

        'Draw text
        g.DrawString(box.Text, box.Font, textBrush, box.Padding.Left, 0)

        'Drawing Border
        'Left
        g.DrawLine(borderPen, rect.Location, New Point(rect.X, rect.Y + rect.Height))
        'Right
        g.DrawLine(borderPen, New Point(rect.X + rect.Width, rect.Y), New Point(rect.X + rect.Width, rect.Y + rect.Height))
        'Bottom
        g.DrawLine(borderPen, New Point(rect.X, rect.Y + rect.Height), New Point(rect.X + rect.Width, rect.Y + rect.Height))
        'Top1
        g.DrawLine(borderPen, New Point(rect.X, rect.Y), New Point(rect.X + box.Padding.Left, rect.Y))
        'Top2
        g.DrawLine(borderPen, New Point(rect.X + box.Padding.Left + CInt(strSize.Width), rect.Y), New Point(rect.X + rect.Width, rect.Y))

        ' Pen and brushes are created on every paint, so they are released here.
        borderPen.Dispose()
        borderBrush.Dispose()
        textBrush.Dispose()

    End Sub
End Class
