''' <summary>
''' Column that sets its check box flat style when it joins a grid: Flat outside dark mode, Standard
''' in dark mode.
''' </summary>
Public Class DMDataGridViewCheckBoxColumn
    Inherits DataGridViewCheckBoxColumn
    Public Sub New()
        MyBase.New()
    End Sub

    Protected Overrides Sub OnDataGridViewChanged()
        If Not Main.IsDarkMode Then
            Me.FlatStyle = FlatStyle.Flat
        Else
            Me.FlatStyle = FlatStyle.Standard
        End If
    End Sub

End Class
