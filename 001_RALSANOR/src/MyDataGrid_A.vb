''' <summary>
''' Channel, scan, search and trunk list grid of the first scanner family's database editor,
''' formatted by DynamicDatabase_A with the *_A column styles. With VertScrollBarVisible False
''' the vertical scroll bar stays hidden, since the grid is sized to show its whole bank.
''' </summary>
Public Class MyDataGrid_A
    Inherits DataGrid

    Private _VertScrollBarVisible As Boolean = True
    Private _HeldSource As Object
    Private _HeldMember As String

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

    ''' <summary>
    ''' Unbinds (Hold True) or binds again (Hold False) every MyDataGrid_A under Parent. A table
    ''' whose view takes no new rows is filled while its grids are unbound: under Mono a grid that
    ''' sees its empty list gain a first row moves to that row before it has drawn it, fails, and
    ''' takes no click or key after that.
    ''' </summary>
    Public Shared Sub HoldBindings(ByVal Parent As Control, ByVal Hold As Boolean)
        For Each c As Control In Parent.Controls
            Dim g As MyDataGrid_A = TryCast(c, MyDataGrid_A)
            If g Is Nothing Then
                HoldBindings(c, Hold)
            ElseIf Hold Then
                g._HeldSource = g.DataSource
                g._HeldMember = g.DataMember
                g.SetDataBinding(Nothing, String.Empty)
            ElseIf g._HeldSource IsNot Nothing Then
                g.SetDataBinding(g._HeldSource, g._HeldMember)
                g._HeldSource = Nothing
            End If
        Next
    End Sub

End Class
