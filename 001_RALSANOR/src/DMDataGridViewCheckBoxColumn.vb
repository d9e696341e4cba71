' Sets the check box style when the column joins a grid: Flat in light mode, Standard in dark
' mode.
Imports System.Windows.Forms

Public Class DMDataGridViewCheckBoxColumn
    Inherits DataGridViewCheckBoxColumn

    Protected Overrides Sub OnDataGridViewChanged()
        If Not IsDarkMode Then
            Me.FlatStyle = FlatStyle.Flat
        Else
            Me.FlatStyle = FlatStyle.Standard
        End If
    End Sub

End Class
