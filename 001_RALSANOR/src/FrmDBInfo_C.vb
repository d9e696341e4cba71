''' <summary>
''' Shows DynDB_C's HTML export in the embedded browser when the form loads, and closes the form
''' straight away if DynDB_C is Nothing.
''' </summary>
Public Class FrmDBInfo_C
    Private Sub FrmStatistics_C_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Common_PS_RF.SetFormIcon(Me)
        If DynDB_C Is Nothing Then
            Me.Close()
        Else
            fMain.Cursor = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor
            ' Lets the wait cursors repaint before the export blocks the UI thread.
            Application.DoEvents()
            Me.WebBrowser1.DocumentText = DynDB_C.ExportHTML(Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing)
            fMain.Cursor = Cursors.Arrow
            Me.Cursor = Cursors.Arrow
        End If
    End Sub
End Class
