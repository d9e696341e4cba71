<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrequencyDisplay
    Inherits System.Windows.Forms.UserControl

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing Then
            If _ForeBrush IsNot Nothing Then
                _ForeBrush.Dispose()
            End If
            If _BackBrush IsNot Nothing Then
                _BackBrush.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'FrequencyDisplay
        '
        Me.Name = "FrequencyDisplay"
        Me.ResumeLayout(False)

    End Sub
End Class
