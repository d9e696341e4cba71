''' <summary>
''' ListView that adds owner drawing to the usual dark-mode capture-and-subscribe pattern. Dark mode
''' turns OwnerDraw on so the column headers can be painted dark, while items are still drawn by the
''' system. It also keeps the last column stretched to the remaining width, both on resize and when
''' visibility changes.
''' </summary>
Public Class DMListView : Inherits ListView

    Private _Flag As Boolean
    Private _OriginalBackColor As Color
    Private _OriginalForeColor As Color
    Private _OriginalBorderStyle As BorderStyle

    Private Sub Me_VisibleChanged() Handles Me.VisibleChanged
        If General.IsDesignMode Then Return
        If Visible = True Then
            If Name.Contains("_no_dm") Then Return
            If Not _Flag Then
                _Flag = True
                _OriginalBackColor = BackColor
                _OriginalForeColor = ForeColor
                _OriginalBorderStyle = BorderStyle
                DmMain_DarkModeChangeEvent()
                AddHandler Main.dmMain.DarkModeChangeEvent, AddressOf DmMain_DarkModeChangeEvent
            End If
        End If
        ' Reached on every visibility change that passes the design-mode and _no_dm checks,
        ' whether the list is shown or hidden, so the last column is refitted when the list
        ' appears.
        Me_Resize(Nothing, Nothing)
    End Sub

    Private Sub Me_Disposed() Handles Me.Disposed
        If _Flag Then RemoveHandler Main.dmMain.DarkModeChangeEvent, AddressOf DmMain_DarkModeChangeEvent
    End Sub

    Private Sub DmMain_DarkModeChangeEvent()
        If Main.IsDarkMode = False Then
            ' Back to Normal
            BackColor = _OriginalBackColor
            ForeColor = _OriginalForeColor
            BorderStyle = _OriginalBorderStyle
            OwnerDraw = False
        Else
            ' DarkMode
            BackColor = DMColors.Background
            ForeColor = DMColors.Text
            If Not String.IsNullOrEmpty(DarkMode.DMFont) Then
                Font = New Font(DarkMode.DMFont, Font.Size)
            End If
            BorderStyle = BorderStyle.FixedSingle
            ' OwnerDraw sends header and item drawing to the DrawColumnHeader and DrawItem
            ' handlers below.
            OwnerDraw = True
        End If
        Invalidate()
    End Sub

    Private Sub Me_DrawColumnHeader(sender As Object, e As DrawListViewColumnHeaderEventArgs) Handles Me.DrawColumnHeader
        Using bgBrush As New SolidBrush(DMColors.Background)
            e.Graphics.FillRectangle(bgBrush, e.Bounds)
        End Using
        Using sf As New StringFormat With {
            .Alignment = StringAlignment.Near,
            .LineAlignment = StringAlignment.Center
        }
            Dim rect As Rectangle = e.Bounds
            rect.X += 4
            ' Header text uses a fixed Arial 10 font rather than the control's Font. It is
            ' vertically centered and starts 4 px from the column's left edge.
            Using headerFont As New Font("Arial", 10, FontStyle.Regular), textBrush As New SolidBrush(DMColors.Text)
                e.Graphics.DrawString(e.Header.Text, headerFont, textBrush, rect, sf)
            End Using
        End Using
    End Sub

    Private Sub Me_DrawItem(sender As Object, e As DrawListViewItemEventArgs) Handles Me.DrawItem
        ' Items fall back to system drawing; only the headers are custom painted.
        e.DrawDefault = True

    End Sub

    Private Sub Me_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If Columns.Count > 1 Then
            ' A width of -2 makes the ListView size this last column to fill the remaining space.
            ' With zero or one column, nothing changes.
            Columns(Columns.Count - 1).Width = -2
        End If
    End Sub
End Class
