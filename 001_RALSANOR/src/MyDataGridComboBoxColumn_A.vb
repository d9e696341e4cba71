''' <summary>
''' Column of the first scanner family's grids whose cell is edited with a drop-down list. The
''' list items are put in ColumnComboBox.Items; the chosen item's text is written to the cell
''' when the list is left.
''' </summary>
Public Class MyDataGridComboBoxColumn_A
    Inherits DataGridTextBoxColumn

    Public WithEvents ColumnComboBox As ComboBox
    Private _source As CurrencyManager
    Private _rowNum As Integer
    Private _isEditing As Boolean

    Sub New()
        ColumnComboBox = New ComboBox With {
            .DropDownStyle = ComboBoxStyle.DropDownList,
            .Visible = False
        }
    End Sub

    Protected Overrides Sub Edit(ByVal source As CurrencyManager, ByVal rowNum As Integer, ByVal bounds As Rectangle, ByVal [readOnly] As Boolean, ByVal instantText As String, ByVal cellIsVisible As Boolean)
        MyBase.Edit(source, rowNum, bounds, [readOnly], instantText, cellIsVisible)
        If [readOnly] OrElse Me.ReadOnly OrElse Not cellIsVisible Then Exit Sub

        _rowNum = rowNum
        _source = source
        If ColumnComboBox.Parent IsNot Me.TextBox.Parent Then
            Me.TextBox.Parent.Controls.Add(ColumnComboBox)
        End If
        ColumnComboBox.Font = Me.TextBox.Font
        ColumnComboBox.Bounds = New Rectangle(Me.TextBox.Left, Me.TextBox.Top, Me.TextBox.Width, ColumnComboBox.Height)
        Dim value As Object = GetColumnValueAtRow(source, rowNum)
        Dim text As String = If(value Is Nothing OrElse IsDBNull(value), String.Empty, value.ToString)
        Dim index As Integer = ColumnComboBox.FindStringExact(text)
        If index >= 0 Then ColumnComboBox.SelectedIndex = index Else ColumnComboBox.Text = text
        Me.TextBox.Visible = False
        ColumnComboBox.Visible = True
        ColumnComboBox.BringToFront()
        ColumnComboBox.Focus()
        _isEditing = True
    End Sub

    Protected Overrides Function Commit(ByVal dataSource As CurrencyManager, ByVal rowNum As Integer) As Boolean
        If _isEditing Then
            _isEditing = False
            ' The text box gets the same text, so the base commit writes the chosen item too.
            Me.TextBox.Text = ColumnComboBox.Text
            Try
                SetColumnValueAtRow(dataSource, rowNum, ColumnComboBox.Text)
            Catch ex As Exception
                Abort(rowNum)
                Return False
            End Try
        End If
        Return MyBase.Commit(dataSource, rowNum)
    End Function

    Protected Overrides Sub ConcedeFocus()
        ColumnComboBox.Visible = False
        MyBase.ConcedeFocus()
    End Sub

    Private Sub ColumnComboBox_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles ColumnComboBox.Leave
        If _isEditing Then
            _isEditing = False
            Me.TextBox.Text = ColumnComboBox.Text
            Try
                SetColumnValueAtRow(_source, _rowNum, ColumnComboBox.Text)
            Catch ex As Exception
            End Try
            Invalidate()
        End If
        ColumnComboBox.Visible = False
    End Sub

End Class
