Partial Class BareFrontPanel_HP
    Inherits System.Windows.Forms.UserControl

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            If _sb1 IsNot Nothing Then _sb1.Dispose()
            If _pgb IsNot Nothing Then _pgb.Dispose()
            If _gpOutline IsNot Nothing Then _gpOutline.Dispose()
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Name = "BareFrontPanel_HP"
        Me.ResumeLayout(False)
    End Sub

End Class
