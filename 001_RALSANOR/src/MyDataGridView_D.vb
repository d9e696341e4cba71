Option Compare Text

''' <summary>
''' Bank grid of the fourth scanner family's database editor. Column names follow the table
''' fields: NAME columns take the characters the scanner accepts, FRQ takes digits and a period
''' and is put in the frequency format when the editor is left.
''' </summary>
Public Class MyDataGridView_D
    Inherits DMDataGridView

    Private _reEntrent As Boolean = False

    ''' <summary>
    ''' While the base call runs, a nested call returns True without moving the current cell.
    ''' </summary>
    Protected Overrides Function SetCurrentCellAddressCore(ByVal columnIndex As Integer,
    ByVal rowIndex As Integer, ByVal setAnchorCellAddress As Boolean,
    ByVal validateCurrentCell As Boolean, ByVal throughMouseClick As Boolean) As Boolean
        Dim Result As Boolean = True
        Try
            If Not _reEntrent Then
                _reEntrent = True
                Result = MyBase.SetCurrentCellAddressCore(columnIndex, rowIndex, setAnchorCellAddress, validateCurrentCell, throughMouseClick)
                _reEntrent = False
            End If
        Catch ex As Exception
            _reEntrent = False
        End Try
        Return Result
    End Function

    ''' <summary>
    ''' Handling DataError keeps the grid from showing its default error dialog for bad values.
    ''' </summary>
    Private Sub MyDataGridView_D_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles Me.DataError
    End Sub

    Private Sub DataGridView_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles Me.EditingControlShowing
        Dim txt As TextBox = TryCast(e.Control, TextBox)
        If txt Is Nothing OrElse CurrentCell Is Nothing Then Return

        RemoveHandler txt.KeyPress, AddressOf TextBox_KeyPressLegalCharactersOnly
        RemoveHandler txt.KeyPress, AddressOf TextBox_KeyPressNumbersAndPeriodOnly
        RemoveHandler txt.Leave, AddressOf TextBox_LeaveFreq

        Dim ColumnName As String = Columns(CurrentCell.ColumnIndex).Name
        If ColumnName.Contains("NAME") Then
            AddHandler txt.KeyPress, AddressOf TextBox_KeyPressLegalCharactersOnly
        ElseIf ColumnName = "FRQ" Then
            AddHandler txt.KeyPress, AddressOf TextBox_KeyPressNumbersAndPeriodOnly
            AddHandler txt.Leave, AddressOf TextBox_LeaveFreq
        End If
    End Sub

    Private Sub TextBox_KeyPressLegalCharactersOnly(sender As Object, e As KeyPressEventArgs)
        e.Handled = General.ScannerLegalCharactersOnly(e)
    End Sub

    Private Sub TextBox_KeyPressNumbersAndPeriodOnly(sender As Object, e As KeyPressEventArgs)
        e.Handled = General.TextBoxNumbersAndPeriodOnly(e)
    End Sub

    Private Sub TextBox_LeaveFreq(sender As Object, e As EventArgs)
        Dim tb As TextBox = DirectCast(sender, TextBox)
        If tb.Text.Trim = String.Empty Then Return
        tb.Text = General.FormatFreq1(tb.Text.Trim)
        If CurrentCell IsNot Nothing Then CurrentCell.Value = tb.Text
    End Sub

End Class
