''' <summary>
''' Combo box column whose cells draw their own drop-down button and arrow over the base painting,
''' on selected cells only, using the cell style's colors. The constructor installs the private cell
''' type as the template, and the base drop-down display applies only to the current cell. The
''' button geometry matches DMComboBox's dark paint path.
''' </summary>
Public Class DMDataGridViewComboBoxColumn
    Inherits DataGridViewComboBoxColumn

    Public Sub New()
        ' Cells that the grid creates for this column come from this template, so they all get the
        ' custom painting.
        CellTemplate = New MyDataGridViewComboBoxCell()
        DisplayStyleForCurrentCellOnly = True
    End Sub

    Private Class MyDataGridViewComboBoxCell
        Inherits DataGridViewComboBoxCell

        ''' <summary>
        ''' Button width from the system scroll bar arrow width, read when each cell instance is
        ''' built.
        ''' </summary>
        Private _DropDownButtonWidth As Integer

        Public Sub New()
            _DropDownButtonWidth = SystemInformation.HorizontalScrollBarArrowWidth
        End Sub

        Protected Overrides Sub Paint(graphics As System.Drawing.Graphics, clipBounds As System.Drawing.Rectangle, cellBounds As System.Drawing.Rectangle, rowIndex As Integer, elementState As System.Windows.Forms.DataGridViewElementStates, value As Object, formattedValue As Object, errorText As String, cellStyle As System.Windows.Forms.DataGridViewCellStyle, advancedBorderStyle As System.Windows.Forms.DataGridViewAdvancedBorderStyle, paintParts As System.Windows.Forms.DataGridViewPaintParts)
            MyBase.Paint(graphics, clipBounds, cellBounds, rowIndex, elementState, value, formattedValue, errorText, cellStyle, advancedBorderStyle, paintParts)

            ' Only selected cells get the overlay. Example: a cell at (0,0) of 100x22 with a 16 px
            ' button gives buttonRect (83,1,16,20) and an arrow center at (91,11).
            If (elementState And DataGridViewElementStates.Selected) = DataGridViewElementStates.Selected Then
                Dim actualRect As Rectangle = cellBounds
                Dim ClientRect As New Rectangle(actualRect.Location, New Size(actualRect.Width - 1, actualRect.Height - 1))
                Dim programRect As New Rectangle(ClientRect.X + 1, ClientRect.Y + 1, ClientRect.Width - _DropDownButtonWidth - 2, ClientRect.Height - 2)
                Dim textRect As New Rectangle(programRect.X + 1, programRect.Y + 1, programRect.Width - 2, programRect.Height - 2)
                Dim buttonRect As New Rectangle(programRect.Right + 1, programRect.Y, _DropDownButtonWidth, programRect.Height + 1)

                Dim arrowpoint As New Point(CInt(buttonRect.Left + (buttonRect.Width / 2)), CInt(buttonRect.Top + (buttonRect.Height / 2)))

                Using buttonBrush As New SolidBrush(cellStyle.BackColor)
                    ' The fill reaches 2 px left and 1 px above buttonRect and uses
                    ' cellStyle.BackColor.
                    graphics.FillRectangle(buttonBrush, buttonRect.X - 2, buttonRect.Y - 1, buttonRect.Width + 2, buttonRect.Height + 1)
                End Using

                ' The V runs from 4 px on either side of the center and 1 px above it down to 3 px
                ' below it, drawn in the cell's fore color.
                Using arrowBrush As New Pen(cellStyle.ForeColor)
                    graphics.DrawLine(arrowBrush, New Point(arrowpoint.X - 4, arrowpoint.Y - 1), New Point(arrowpoint.X, arrowpoint.Y + 3))
                    graphics.DrawLine(arrowBrush, New Point(arrowpoint.X + 4, arrowpoint.Y - 1), New Point(arrowpoint.X, arrowpoint.Y + 3))
                End Using
            End If
        End Sub
    End Class

End Class
