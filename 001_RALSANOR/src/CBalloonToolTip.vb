''' <summary>
''' A balloon tip pointing at a control, used by find / replace to show what a field held or now
''' holds. Only one balloon is up at a time; Destroy takes it down.
''' </summary>
Public Class CBalloonToolTip
    Inherits ToolTip

    Private _Control As Control

    Public Sub New()
        IsBalloon = True
        UseFading = True
    End Sub

    ''' <summary>
    ''' Shows Text under the heading Title on Control. For a grid, Column names the column whose
    ''' current cell the balloon points at; otherwise it points at the control itself.
    ''' </summary>
    Public Overloads Sub Show(Control As Control, Text As Object, Title As String, Column As String)
        Destroy()
        If Control Is Nothing OrElse Control.IsDisposed Then Exit Sub
        Dim Value As String = If(Text Is Nothing, String.Empty, Text.ToString)
        If Value = String.Empty Then Value = " "
        ToolTipTitle = Title
        _Control = Control
        Dim Where As New Point(Control.Width \ 2, Control.Height \ 2)
        Dim Grid As DataGridView = TryCast(Control, DataGridView)
        If Grid IsNot Nothing AndAlso Grid.CurrentRow IsNot Nothing AndAlso Column <> String.Empty AndAlso Grid.Columns.Contains(Column) Then
            Dim R As Rectangle = Grid.GetCellDisplayRectangle(Grid.Columns(Column).Index, Grid.CurrentRow.Index, False)
            Where = New Point(R.X + R.Width \ 2, R.Y + R.Height \ 2)
        End If
        MyBase.Show(Value, Control, Where)
    End Sub

    Public Sub Destroy()
        If _Control IsNot Nothing AndAlso Not _Control.IsDisposed Then Hide(_Control)
        _Control = Nothing
    End Sub
End Class
