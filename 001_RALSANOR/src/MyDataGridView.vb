''' <summary>
''' Grid of the import, scanner selection and control channel output windows. It takes the
''' dark mode colours, and handling DataError keeps its default error dialog from showing for
''' a value the bound column can't hold. While DisableSelectionChange is True the selection
''' stays as it is; while EnablePaint is False the grid doesn't paint, so that a long fill shows
''' only its end.
''' </summary>
Public Class MyDataGridView
    Inherits DMDataGridView

    Private _EnablePaint As Boolean = True

    Public Property DisableSelectionChange As Boolean

    Public Property EnablePaint As Boolean
        Get
            Return _EnablePaint
        End Get
        Set(value As Boolean)
            _EnablePaint = value
            If value Then Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        If _EnablePaint Then MyBase.OnPaint(e)
    End Sub

    Protected Overrides Sub SetSelectedRowCore(ByVal rowIndex As Integer, ByVal selected As Boolean)
        If Not DisableSelectionChange Then MyBase.SetSelectedRowCore(rowIndex, selected)
    End Sub

    Protected Overrides Sub SetSelectedCellCore(ByVal columnIndex As Integer, ByVal rowIndex As Integer, ByVal selected As Boolean)
        If Not DisableSelectionChange Then MyBase.SetSelectedCellCore(columnIndex, rowIndex, selected)
    End Sub

    Private Sub MyDataGridView_DataError(sender As Object, e As DataGridViewDataErrorEventArgs) Handles Me.DataError
    End Sub

End Class
