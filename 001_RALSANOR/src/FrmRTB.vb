''' <summary>
''' A form that takes its owner's font on load, so it must be shown with an Owner set.
''' FrmRTBDisposeFlag reads False while the form is open and True once it closes, when it disposes
''' itself. Escape closes it.
''' </summary>
Public Class FrmRTB

    Private Sub FrmRTB_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        Call SetFormIcon(Me)

        Me.Font = Me.Owner.Font

        FrmRTBDisposeFlag = False

    End Sub

    Private Sub FrmRTB_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then Me.Close()

    End Sub

    Private Sub FrmRTB_Closed(sender As Object, e As System.EventArgs) Handles Me.Closed

        FrmRTBDisposeFlag = True

        MyBase.Dispose()

    End Sub

End Class
