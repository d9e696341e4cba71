Partial Class DisplayColorSelector
    Inherits System.Windows.Forms.UserControl

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If components IsNot Nothing Then
                components.Dispose()
            End If
            If _largefont IsNot Nothing Then
                _largefont.Dispose()
            End If
            If _smallfont IsNot Nothing Then
                _smallfont.Dispose()
            End If
            If _specialfont IsNot Nothing Then
                _specialfont.Dispose()
            End If
            If _ForeBrush IsNot Nothing Then
                _ForeBrush.Dispose()
            End If
            If _BackBrush IsNot Nothing Then
                _BackBrush.Dispose()
            End If
            If _ForePen IsNot Nothing Then
                _ForePen.Dispose()
            End If
            If _BackPen IsNot Nothing Then
                _BackPen.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.SuspendLayout()
        '
        'Display
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Black
        Me.CausesValidation = False
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Display"
        Me.Size = New System.Drawing.Size(330, 132)
        Me.ResumeLayout(False)

    End Sub

End Class
