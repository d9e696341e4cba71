<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmKnobTest
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.KnobType33 = New KnobType3()
        Me.KnobType32 = New KnobType3()
        Me.MyTrackBarAudioHortizontal1 = New MyTrackBarAudioHortizontal()
        Me.KnobType31 = New KnobType3()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(90, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Knob3"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(557, 389)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(19, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "46"
        '
        'KnobType33
        '
        Me.KnobType33.AlertColor = System.Drawing.Color.Empty
        Me.KnobType33.BackColor = System.Drawing.SystemColors.Control
        Me.KnobType33.KeyColor = System.Drawing.Color.Empty
        Me.KnobType33.KnobPressed = False
        Me.KnobType33.LargeInnerDiameter = False
        Me.KnobType33.Location = New System.Drawing.Point(513, 165)
        Me.KnobType33.Name = "KnobType33"
        Me.KnobType33.SetFocus = False
        Me.KnobType33.Size = New System.Drawing.Size(46, 46)
        Me.KnobType33.TabIndex = 11
        Me.KnobType33.Value = 0
        '
        'KnobType32
        '
        Me.KnobType32.AlertColor = System.Drawing.Color.Empty
        Me.KnobType32.BackColor = System.Drawing.SystemColors.Control
        Me.KnobType32.KeyColor = System.Drawing.Color.Empty
        Me.KnobType32.KnobPressed = False
        Me.KnobType32.LargeInnerDiameter = True
        Me.KnobType32.Location = New System.Drawing.Point(77, 193)
        Me.KnobType32.Name = "KnobType32"
        Me.KnobType32.SetFocus = False
        Me.KnobType32.Size = New System.Drawing.Size(100, 100)
        Me.KnobType32.TabIndex = 10
        Me.KnobType32.Value = 0
        '
        'MyTrackBarAudioHortizontal1
        '
        Me.MyTrackBarAudioHortizontal1.BackColor = System.Drawing.SystemColors.Control
        Me.MyTrackBarAudioHortizontal1.ButtonBorderRadius = 3
        Me.MyTrackBarAudioHortizontal1.ButtonColor1 = System.Drawing.Color.LightBlue
        Me.MyTrackBarAudioHortizontal1.ButtonColor2 = System.Drawing.Color.CornflowerBlue
        Me.MyTrackBarAudioHortizontal1.ButtonColorBorder = System.Drawing.Color.CornflowerBlue
        Me.MyTrackBarAudioHortizontal1.ButtonColorIcon = System.Drawing.Color.WhiteSmoke
        Me.MyTrackBarAudioHortizontal1.ButtonControlType = MyButtons.ControlType.Standard
        Me.MyTrackBarAudioHortizontal1.ButtonStyleType = MyButtons.StyleType.Glass
        Me.MyTrackBarAudioHortizontal1.Center = False
        Me.MyTrackBarAudioHortizontal1.Location = New System.Drawing.Point(407, 344)
        Me.MyTrackBarAudioHortizontal1.Maximum = 200
        Me.MyTrackBarAudioHortizontal1.Name = "MyTrackBarAudioHortizontal1"
        Me.MyTrackBarAudioHortizontal1.Size = New System.Drawing.Size(322, 26)
        Me.MyTrackBarAudioHortizontal1.SmallChangePercent = 1
        Me.MyTrackBarAudioHortizontal1.TabIndex = 4
        Me.MyTrackBarAudioHortizontal1.UnLocked = True
        Me.MyTrackBarAudioHortizontal1.Value = 46
        '
        'KnobType31
        '
        Me.KnobType31.AlertColor = System.Drawing.Color.Empty
        Me.KnobType31.BackColor = System.Drawing.SystemColors.Control
        Me.KnobType31.KeyColor = System.Drawing.Color.Empty
        Me.KnobType31.KnobPressed = False
        Me.KnobType31.LargeInnerDiameter = False
        Me.KnobType31.Location = New System.Drawing.Point(103, 65)
        Me.KnobType31.Name = "KnobType31"
        Me.KnobType31.SetFocus = False
        Me.KnobType31.Size = New System.Drawing.Size(46, 46)
        Me.KnobType31.TabIndex = 0
        Me.KnobType31.Value = 0
        '
        'FrmKnobTest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1409, 624)
        Me.Controls.Add(Me.KnobType33)
        Me.Controls.Add(Me.KnobType32)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.MyTrackBarAudioHortizontal1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.KnobType31)
        Me.KeyPreview = True
        Me.Name = "FrmKnobTest"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "FrmKnobTest"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents KnobType31 As KnobType3
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents MyTrackBarAudioHortizontal1 As MyTrackBarAudioHortizontal
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents KnobType32 As KnobType3
    Friend WithEvents KnobType33 As KnobType3
End Class
