Partial Class AudioMeterHort
    Inherits UserControl

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If (components IsNot Nothing) Then components.Dispose()
            If (_MeterBrush IsNot Nothing) Then _MeterBrush.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    ' Benötigt für Designerunterstützung.
    <DebuggerStepThrough>
    Private Sub InitializeComponent()
        SuspendLayout()
        ' 
        ' AudioMeterHort
        ' 
        AutoScaleMode = AutoScaleMode.None
        BackColor = Color.Black
        Name = "AudioMeterHort"
        ResumeLayout(False)

    End Sub
End Class
