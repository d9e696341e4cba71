Partial Class MyTrackBarAudioHortizontal
    Inherits UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        On Error Resume Next
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button1 = New MyButtons()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BorderRadius = 3
        Me.Button1.Color1 = System.Drawing.Color.LightBlue
        Me.Button1.Color2 = System.Drawing.Color.CornflowerBlue
        Me.Button1.ColorBorder = System.Drawing.Color.CornflowerBlue
        Me.Button1.ColorIcon = System.Drawing.Color.WhiteSmoke
        Me.Button1.FocusedEnabled = True
        Me.Button1.Location = New System.Drawing.Point(43, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(17, 32)
        Me.Button1.TabIndex = 3
        Me.Button1.TypeControl = MyButtons.ControlType.Standard
        Me.Button1.TypeStyle = MyButtons.StyleType.Glass
        '
        'MyTrackBarAudioHortizontal
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.Button1)
        Me.Name = "MyTrackBarAudioHortizontal"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Button1 As MyButtons

End Class
