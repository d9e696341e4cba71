' Adapts a DataGridView to the program's dark mode. The first visible show captures the light
' values of the grid, header and cell styles and looks up the non-public scroll bars by
' reflection. It then applies the current mode, subscribes to Main.dmMain.DarkModeChangeEvent and
' adds a Paint handler that fills the corner where both scroll bars meet. Cell painting draws
' button columns as rounded boxes, the editing combo box's list is themed, and a right click keeps
' the current selection. Disposal removes the subscription.
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices

Public Class DMDataGridView
    Inherits DataGridView

    Private _Flag As Boolean
    Private _OriginalEnableHeadersVisualStyles As Boolean
    Private _OriginalBackgroundColor As Color

    Private _OriginalGridColor As Color
    Private _OriginalDefaultCellStyle_BackColor As Color
    Private _OriginalDefaultCellStyle_ForeColor As Color
    Private _OriginalDefaultCellStyle_SelectionBackColor As Color

    Private _OriginalColumnHeadersDefaultCellStyle_BackColor As Color
    Private _OriginalColumnHeadersDefaultCellStyle_ForeColor As Color
    Private _OriginalColumnHeadersDefaultCellStyle_SelectionBackColor As Color
    Private _OriginalColumnHeadersBorderStyle As DataGridViewHeaderBorderStyle

    Private _OriginalRowHeadersDefaultCellStyle_BackColor As Color
    Private _OriginalRowHeadersDefaultCellStyle_ForeColor As Color
    Private _OriginalRowHeadersDefaultCellStyle_SelectionBackColor As Color
    Private _OriginalRowHeadersBorderStyle As DataGridViewHeaderBorderStyle

    Private _OriginalBorderStyle As BorderStyle

    ''' <summary>
    ''' Scroll bars found by reflection on first show; both the corner painter and the mode handler
    ''' use them.
    ''' </summary>
    Private hs As HScrollBar
    Private vs As VScrollBar

    Public Sub New()
        MyBase.New()
    End Sub

    Private Sub Me_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        ' Unsubscribes only if the first show subscribed.
        If _Flag Then
            RemoveHandler Main.dmMain.DarkModeChangeEvent, AddressOf DmMain_DarkModeChangeEvent
        End If
    End Sub

    ''' <summary>
    ''' A right click on a cell keeps the selection for the grid menu's items: Mono selects the
    ''' clicked cell, Windows keeps the selection. Selected rows are selected again as rows, so
    ''' they stay in SelectedRows.
    ''' </summary>
    Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
        ' The selection is copied before the base handler runs, because a click can change it.
        Dim Selected As DataGridViewCell() = SelectedCells.Cast(Of DataGridViewCell).ToArray
        Dim SelectedRowsBefore As DataGridViewRow() = SelectedRows.Cast(Of DataGridViewRow).ToArray
        MyBase.OnMouseDown(e)
        ' Nothing is restored for other buttons, when nothing was selected, or when the click hits
        ' no row (RowIndex -1, such as a column header or an empty area).
        If e.Button <> MouseButtons.Right OrElse Selected.Length = 0 OrElse HitTest(e.X, e.Y).RowIndex = -1 Then Exit Sub
        ClearSelection()
        ' Rows are selected again first so full-row selections come back as rows; the single cells
        ' follow.
        For Each Row As DataGridViewRow In SelectedRowsBefore
            Row.Selected = True
        Next
        For Each Cell As DataGridViewCell In Selected
            Cell.Selected = True
        Next
    End Sub

    Private Sub Me_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If General.IsDesignMode() Then
            Exit Sub
        End If

        ' Nothing is captured while the program is closing, and any failing step below is skipped
        ' without stopping the rest.
        If Main.ProgramClosing Then Exit Sub
        On Error Resume Next

        If Me.Visible Then

            If Me.Name.Contains("_no_dm") Then
                Exit Sub
            End If

            If Not _Flag Then
                _Flag = True

                ' Every value the mode handler restores is read here, before the first dark values
                ' are applied.
                _OriginalEnableHeadersVisualStyles = EnableHeadersVisualStyles
                _OriginalBackgroundColor = BackgroundColor
                _OriginalGridColor = GridColor

                _OriginalDefaultCellStyle_BackColor = DefaultCellStyle.BackColor
                _OriginalDefaultCellStyle_ForeColor = DefaultCellStyle.ForeColor
                _OriginalDefaultCellStyle_SelectionBackColor = DefaultCellStyle.SelectionBackColor

                _OriginalColumnHeadersDefaultCellStyle_BackColor = ColumnHeadersDefaultCellStyle.BackColor
                _OriginalColumnHeadersDefaultCellStyle_ForeColor = ColumnHeadersDefaultCellStyle.ForeColor
                _OriginalColumnHeadersDefaultCellStyle_SelectionBackColor = ColumnHeadersDefaultCellStyle.SelectionBackColor
                _OriginalColumnHeadersBorderStyle = ColumnHeadersBorderStyle

                _OriginalRowHeadersDefaultCellStyle_BackColor = RowHeadersDefaultCellStyle.BackColor
                _OriginalRowHeadersDefaultCellStyle_ForeColor = RowHeadersDefaultCellStyle.ForeColor
                _OriginalRowHeadersDefaultCellStyle_SelectionBackColor = RowHeadersDefaultCellStyle.SelectionBackColor
                _OriginalRowHeadersBorderStyle = RowHeadersBorderStyle

                _OriginalBorderStyle = BorderStyle

                ' HorizontalScrollBar and VerticalScrollBar are non-public DataGridView
                ' properties; hs and vs must be set before the mode handler below uses them.
                hs = CType(GetType(DataGridView).GetProperty("HorizontalScrollBar", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance).GetValue(Me), HScrollBar)
                vs = CType(GetType(DataGridView).GetProperty("VerticalScrollBar", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance).GetValue(Me), VScrollBar)

                DmMain_DarkModeChangeEvent()
                AddHandler Main.dmMain.DarkModeChangeEvent, AddressOf DmMain_DarkModeChangeEvent

                ' Added inside the first-show block, so each grid gets one corner painter.
                ' Example: with a 400x300 client area and both bars 17 px thick, a 17x17 square at
                ' (382,282) is filled.
                AddHandler Me.Paint, Sub(ByVal sender1 As Object, ByVal e1 As System.Windows.Forms.PaintEventArgs)
                                         If Main.IsDarkMode Then
                                             If hs.Visible AndAlso vs.Visible Then
                                                 ' Zeichne grauen Bereich
                                                 Dim vscrollTop As Integer = vs.Size.Width
                                                 Dim hscrollBottom As Integer = hs.Size.Height
                                                 Using br As New SolidBrush(DMColors.Background)
                                                     e1.Graphics.FillRectangle(br, Me.ClientRectangle.X + Me.ClientRectangle.Width - vscrollTop - 1, Me.ClientRectangle.Y + Me.ClientRectangle.Height - hscrollBottom - 1, vscrollTop, hscrollBottom)
                                                 End Using
                                             End If
                                         End If
                                     End Sub

            End If
        End If
    End Sub

    Private Sub DmMain_DarkModeChangeEvent()
        ' Mode changes during shutdown are ignored, and any failing step below is skipped without
        ' stopping the rest.
        If Main.ProgramClosing Then Exit Sub
        On Error Resume Next

        If Not Main.IsDarkMode Then

            EnableHeadersVisualStyles = _OriginalEnableHeadersVisualStyles
            BackgroundColor = _OriginalBackgroundColor
            ' A captured Color.Empty is not written back to GridColor.
            If Not _OriginalGridColor = Color.Empty Then
                GridColor = _OriginalGridColor
            End If

            DefaultCellStyle.BackColor = _OriginalDefaultCellStyle_BackColor
            DefaultCellStyle.ForeColor = _OriginalDefaultCellStyle_ForeColor
            DefaultCellStyle.SelectionBackColor = _OriginalDefaultCellStyle_SelectionBackColor

            ColumnHeadersDefaultCellStyle.BackColor = _OriginalColumnHeadersDefaultCellStyle_BackColor
            ColumnHeadersDefaultCellStyle.ForeColor = _OriginalColumnHeadersDefaultCellStyle_ForeColor
            ColumnHeadersDefaultCellStyle.SelectionBackColor = _OriginalColumnHeadersDefaultCellStyle_SelectionBackColor
            ColumnHeadersBorderStyle = _OriginalColumnHeadersBorderStyle

            RowHeadersDefaultCellStyle.BackColor = _OriginalRowHeadersDefaultCellStyle_BackColor
            RowHeadersDefaultCellStyle.ForeColor = _OriginalRowHeadersDefaultCellStyle_ForeColor
            RowHeadersDefaultCellStyle.SelectionBackColor = _OriginalRowHeadersDefaultCellStyle_SelectionBackColor
            RowHeadersBorderStyle = _OriginalRowHeadersBorderStyle

            BorderStyle = _OriginalBorderStyle
        Else
            ' Header visual styles are turned off so that the header cell style colors take
            ' effect.
            EnableHeadersVisualStyles = False
            BackgroundColor = DMColors.Background

            GridColor = DMColors.Control

            DefaultCellStyle.BackColor = DMColors.Background
            DefaultCellStyle.ForeColor = DMColors.Text
            ' Fonts are replaced with DarkMode.DMFont only when that name is set, and each keeps
            ' its current size.
            If Not String.IsNullOrEmpty(DarkMode.DMFont) Then
                DefaultCellStyle.Font = New Font(DarkMode.DMFont, DefaultCellStyle.Font.Size)
            End If
            DefaultCellStyle.SelectionBackColor = DMColors.HighLightLight

            ColumnHeadersDefaultCellStyle.BackColor = DMColors.Background
            ColumnHeadersDefaultCellStyle.ForeColor = DMColors.Text
            If Not String.IsNullOrEmpty(DarkMode.DMFont) Then
                ColumnHeadersDefaultCellStyle.Font = New Font(DarkMode.DMFont, ColumnHeadersDefaultCellStyle.Font.Size)
            End If
            ColumnHeadersDefaultCellStyle.SelectionBackColor = DMColors.Background
            ColumnHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single

            RowHeadersDefaultCellStyle.BackColor = DMColors.Background
            RowHeadersDefaultCellStyle.ForeColor = DMColors.Text
            If Not String.IsNullOrEmpty(DarkMode.DMFont) Then
                RowHeadersDefaultCellStyle.Font = New Font(DarkMode.DMFont, RowHeadersDefaultCellStyle.Font.Size)
            End If
            RowHeadersDefaultCellStyle.SelectionBackColor = DMColors.Background
            RowHeadersBorderStyle = DataGridViewHeaderBorderStyle.Single

            BorderStyle = BorderStyle.FixedSingle

            ' Button columns are made flat with a dark background; CellPainting draws their boxes.
            For Each col As DataGridViewColumn In Columns
                If TypeOf col Is DataGridViewButtonColumn Then
                    Dim btnCol As DataGridViewButtonColumn = CType(col, DataGridViewButtonColumn)
                    btnCol.FlatStyle = FlatStyle.Flat
                    btnCol.DefaultCellStyle.BackColor = DMColors.Background
                End If
            Next
        End If

        ' Both scroll bars are themed in either mode with the current mode flag.
        DarkMode.SetWindowTheme(hs.Handle, Main.IsDarkMode)
        DarkMode.SetWindowTheme(vs.Handle, Main.IsDarkMode)

        Invalidate()
    End Sub

    Private Sub DMDataGridView_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles Me.EditingControlShowing
        ' Only combo box editing controls are handled.
        Dim cbo As ComboBox = TryCast(e.Control, ComboBox)
        If cbo IsNot Nothing Then
            ' Damit die Farben funktionieren (so the colors work). The drop-down list window is
            ' then themed with the current mode, and any failure is ignored.
            cbo.FlatStyle = FlatStyle.Standard 'Damit die Farben funktionieren

            Dim PCBInfo = New Native.ComboBoxInfo()
            PCBInfo.cbSize = Marshal.SizeOf(PCBInfo)

            Try
                If Native.GetComboBoxInfo(cbo.Handle, PCBInfo) Then
                    DarkMode.SetWindowTheme(PCBInfo.hwndList, Main.IsDarkMode)
                End If
            Catch ex As Exception
            End Try

        End If
    End Sub

    Private Sub DMDataGridView_CellPainting(ByVal sender As Object, ByVal e As DataGridViewCellPaintingEventArgs) Handles Me.CellPainting
        ' Header cells (index -1) keep the default painting.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return

        If TypeOf Me.Columns(e.ColumnIndex) Is DataGridViewButtonColumn Then
            ' The grid paints the background, including the selection; e.Handled below stops the
            ' default content painting, so only what is drawn here appears.
            e.PaintBackground(e.CellBounds, True)

            ' When the back and fore colors are equal, no box or text is drawn and only the
            ' background shows.
            If e.CellStyle.BackColor <> e.CellStyle.ForeColor Then
                ' The box is inset 3 px at the left and top and 5 px at the right and bottom: a
                ' cell at (0,0) of 100x22 gives a box at (3,3) of 92x14.
                Dim rect As Rectangle = e.CellBounds
                rect.X += 3
                rect.Y += 3
                rect.Width -= 8
                rect.Height -= 8
                Dim path As GraphicsPath = General.DrawRoundedRectangle(rect.X, rect.Y, rect.Width, rect.Height, 3)
                ' The text uses the grid's DefaultCellStyle fore color, not the cell's own style.
                Dim textColor As Color = DefaultCellStyle.ForeColor
                Using br As New SolidBrush(If(Not Main.IsDarkMode, Color.WhiteSmoke, DMColors.Background))
                    e.Graphics.FillPath(br, path)
                End Using
                Using pn As New Pen(If(Not Main.IsDarkMode, Color.LightGray, Color.DarkGray))
                    e.Graphics.DrawPath(pn, path)
                End Using
                path.Dispose()

                ' Text zeichnen
                Dim sz As SizeF = e.Graphics.MeasureString(e.FormattedValue.ToString(), e.CellStyle.Font)

                If e.CellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter Then
                    ' Zentrieren
                    Dim px As Integer = CInt(rect.X + 1 + (rect.Width - sz.Width) / 2)
                    Dim py As Integer = CInt(rect.Y + (rect.Height - sz.Height) / 2)
                    Dim p As New Point(px, py)
                    TextRenderer.DrawText(e.Graphics, e.FormattedValue.ToString(), e.CellStyle.Font, p, textColor)
                Else
                    ' linksbündig
                    Dim px As Integer = rect.X + 1
                    Dim py As Integer = CInt(rect.Y + (rect.Height - sz.Height) / 2)
                    Dim p As New Point(px, py)
                    TextRenderer.DrawText(e.Graphics, e.FormattedValue.ToString(), e.CellStyle.Font, p, textColor)
                End If
            End If

            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Zeichnet Umrandung (draws the frame) in dark mode, at Width-1 by Height-1 so the right and
    ''' bottom lines fall inside the control.
    ''' </summary>
    Private Sub DMDataGridView_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        ' Zeichnet Umrandung
        If Main.IsDarkMode Then
            Using pen As New Pen(DMColors.BorderColor)
                e.Graphics.DrawRectangle(pen, New Rectangle(0, 0, Width - 1, Height - 1))
            End Using
        End If
    End Sub
End Class
