''' <summary>
''' Channel, scan, search and trunk list grid of the first scanner family's database editor,
''' formatted by DynamicDatabase_A with the *_A column styles. With VertScrollBarVisible False
''' the vertical scroll bar stays hidden, since the grid is sized to show its whole bank.
''' </summary>
Public Class MyDataGrid_A
    Inherits DataGrid

    Private _VertScrollBarVisible As Boolean = True

    Public Sub New()
        AddHandler VertScrollBar.VisibleChanged, AddressOf VertScrollBar_VisibleChanged
    End Sub

    Public Property VertScrollBarVisible As Boolean
        Get
            Return _VertScrollBarVisible
        End Get
        Set(value As Boolean)
            _VertScrollBarVisible = value
            If Not value Then VertScrollBar.Visible = False
        End Set
    End Property

    Private Sub VertScrollBar_VisibleChanged(sender As Object, e As EventArgs)
        ' The grid shows the bar again whenever it lays itself out.
        If Not _VertScrollBarVisible AndAlso VertScrollBar.Visible Then VertScrollBar.Visible = False
    End Sub

End Class
