<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmWaterfallDemoScreen
    Inherits BaseForm

    'Form は Dispose をオーバーライドしてコンポーネントの一覧をクリーンアップします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.groupBox2 = New DMGroupBox()
        Me.pictureBox_MK = New DMPictureBox()
        Me.pictureBox_WF5 = New DMPictureBox()
        Me.pictureBox_WF4 = New DMPictureBox()
        Me.pictureBox_WF3 = New DMPictureBox()
        Me.pictureBox_WF2 = New DMPictureBox()
        Me.pictureBox_WF1 = New DMPictureBox()
        Me.radioButton_Maker = New DMRadioButton()
        Me.radioButton_WF5 = New DMRadioButton()
        Me.radioButton_WF1 = New DMRadioButton()
        Me.radioButton_WF4 = New DMRadioButton()
        Me.radioButton_WF2 = New DMRadioButton()
        Me.radioButton_WF3 = New DMRadioButton()
        Me.button_Close = New DMButton()
        Me.button_Reset = New DMButton()
        Me.View_Wf = New DMPictureBox()
        Me.View_FFT = New DMPictureBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.groupBox1 = New DMGroupBox()
        Me.Label1 = New DMLabel()
        Me.groupBox2.SuspendLayout()
        CType(Me.pictureBox_MK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBox_WF5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBox_WF4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBox_WF3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBox_WF2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictureBox_WF1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.View_Wf, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.View_FFT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'groupBox2
        '
        Me.groupBox2.Controls.Add(Me.pictureBox_MK)
        Me.groupBox2.Controls.Add(Me.pictureBox_WF5)
        Me.groupBox2.Controls.Add(Me.pictureBox_WF4)
        Me.groupBox2.Controls.Add(Me.pictureBox_WF3)
        Me.groupBox2.Controls.Add(Me.pictureBox_WF2)
        Me.groupBox2.Controls.Add(Me.pictureBox_WF1)
        Me.groupBox2.Controls.Add(Me.radioButton_Maker)
        Me.groupBox2.Controls.Add(Me.radioButton_WF5)
        Me.groupBox2.Controls.Add(Me.radioButton_WF1)
        Me.groupBox2.Controls.Add(Me.radioButton_WF4)
        Me.groupBox2.Controls.Add(Me.radioButton_WF2)
        Me.groupBox2.Controls.Add(Me.radioButton_WF3)
        Me.groupBox2.Location = New System.Drawing.Point(508, 322)
        Me.groupBox2.Name = "groupBox2"
        Me.groupBox2.Size = New System.Drawing.Size(570, 132)
        Me.groupBox2.TabIndex = 2
        Me.groupBox2.TabStop = False
        Me.groupBox2.Text = "Colors"
        '
        'pictureBox_MK
        '
        Me.pictureBox_MK.BackColor = System.Drawing.Color.Black
        Me.pictureBox_MK.Location = New System.Drawing.Point(407, 30)
        Me.pictureBox_MK.Name = "pictureBox_MK"
        Me.pictureBox_MK.Size = New System.Drawing.Size(31, 26)
        Me.pictureBox_MK.TabIndex = 21
        Me.pictureBox_MK.TabStop = False
        '
        'pictureBox_WF5
        '
        Me.pictureBox_WF5.BackColor = System.Drawing.Color.Black
        Me.pictureBox_WF5.Location = New System.Drawing.Point(211, 62)
        Me.pictureBox_WF5.Name = "pictureBox_WF5"
        Me.pictureBox_WF5.Size = New System.Drawing.Size(31, 26)
        Me.pictureBox_WF5.TabIndex = 20
        Me.pictureBox_WF5.TabStop = False
        '
        'pictureBox_WF4
        '
        Me.pictureBox_WF4.BackColor = System.Drawing.Color.Black
        Me.pictureBox_WF4.Location = New System.Drawing.Point(211, 30)
        Me.pictureBox_WF4.Name = "pictureBox_WF4"
        Me.pictureBox_WF4.Size = New System.Drawing.Size(31, 26)
        Me.pictureBox_WF4.TabIndex = 19
        Me.pictureBox_WF4.TabStop = False
        '
        'pictureBox_WF3
        '
        Me.pictureBox_WF3.BackColor = System.Drawing.Color.Black
        Me.pictureBox_WF3.Location = New System.Drawing.Point(12, 94)
        Me.pictureBox_WF3.Name = "pictureBox_WF3"
        Me.pictureBox_WF3.Size = New System.Drawing.Size(31, 26)
        Me.pictureBox_WF3.TabIndex = 18
        Me.pictureBox_WF3.TabStop = False
        '
        'pictureBox_WF2
        '
        Me.pictureBox_WF2.BackColor = System.Drawing.Color.Black
        Me.pictureBox_WF2.Location = New System.Drawing.Point(12, 62)
        Me.pictureBox_WF2.Name = "pictureBox_WF2"
        Me.pictureBox_WF2.Size = New System.Drawing.Size(31, 26)
        Me.pictureBox_WF2.TabIndex = 17
        Me.pictureBox_WF2.TabStop = False
        '
        'pictureBox_WF1
        '
        Me.pictureBox_WF1.BackColor = System.Drawing.Color.Black
        Me.pictureBox_WF1.Location = New System.Drawing.Point(12, 30)
        Me.pictureBox_WF1.Name = "pictureBox_WF1"
        Me.pictureBox_WF1.Size = New System.Drawing.Size(31, 26)
        Me.pictureBox_WF1.TabIndex = 16
        Me.pictureBox_WF1.TabStop = False
        '
        'radioButton_Maker
        '
        Me.radioButton_Maker.AutoSize = True
        Me.radioButton_Maker.Location = New System.Drawing.Point(444, 33)
        Me.radioButton_Maker.Name = "radioButton_Maker"
        Me.radioButton_Maker.Size = New System.Drawing.Size(99, 20)
        Me.radioButton_Maker.TabIndex = 5
        Me.radioButton_Maker.TabStop = True
        Me.radioButton_Maker.Text = "Marker Color"
        Me.radioButton_Maker.UseVisualStyleBackColor = True
        '
        'radioButton_WF5
        '
        Me.radioButton_WF5.AutoSize = True
        Me.radioButton_WF5.Location = New System.Drawing.Point(248, 65)
        Me.radioButton_WF5.Name = "radioButton_WF5"
        Me.radioButton_WF5.Size = New System.Drawing.Size(140, 20)
        Me.radioButton_WF5.TabIndex = 4
        Me.radioButton_WF5.TabStop = True
        Me.radioButton_WF5.Text = "WF Level 5 (Strong)"
        Me.radioButton_WF5.UseVisualStyleBackColor = True
        '
        'radioButton_WF1
        '
        Me.radioButton_WF1.AutoSize = True
        Me.radioButton_WF1.Location = New System.Drawing.Point(49, 33)
        Me.radioButton_WF1.Name = "radioButton_WF1"
        Me.radioButton_WF1.Size = New System.Drawing.Size(136, 20)
        Me.radioButton_WF1.TabIndex = 0
        Me.radioButton_WF1.TabStop = True
        Me.radioButton_WF1.Text = "WF Level 1 (Weak)"
        Me.radioButton_WF1.UseVisualStyleBackColor = True
        '
        'radioButton_WF4
        '
        Me.radioButton_WF4.AutoSize = True
        Me.radioButton_WF4.Location = New System.Drawing.Point(248, 33)
        Me.radioButton_WF4.Name = "radioButton_WF4"
        Me.radioButton_WF4.Size = New System.Drawing.Size(90, 20)
        Me.radioButton_WF4.TabIndex = 3
        Me.radioButton_WF4.TabStop = True
        Me.radioButton_WF4.Text = "WF Level 4"
        Me.radioButton_WF4.UseVisualStyleBackColor = True
        '
        'radioButton_WF2
        '
        Me.radioButton_WF2.AutoSize = True
        Me.radioButton_WF2.Location = New System.Drawing.Point(49, 65)
        Me.radioButton_WF2.Name = "radioButton_WF2"
        Me.radioButton_WF2.Size = New System.Drawing.Size(90, 20)
        Me.radioButton_WF2.TabIndex = 1
        Me.radioButton_WF2.TabStop = True
        Me.radioButton_WF2.Text = "WF Level 2"
        Me.radioButton_WF2.UseVisualStyleBackColor = True
        '
        'radioButton_WF3
        '
        Me.radioButton_WF3.AutoSize = True
        Me.radioButton_WF3.Location = New System.Drawing.Point(49, 97)
        Me.radioButton_WF3.Name = "radioButton_WF3"
        Me.radioButton_WF3.Size = New System.Drawing.Size(90, 20)
        Me.radioButton_WF3.TabIndex = 2
        Me.radioButton_WF3.TabStop = True
        Me.radioButton_WF3.Text = "WF Level 3"
        Me.radioButton_WF3.UseVisualStyleBackColor = True
        '
        'button_Close
        '
        Me.button_Close.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.button_Close.Location = New System.Drawing.Point(982, 480)
        Me.button_Close.Name = "button_Close"
        Me.button_Close.Size = New System.Drawing.Size(96, 28)
        Me.button_Close.TabIndex = 4
        Me.button_Close.Text = "Close"
        Me.button_Close.UseVisualStyleBackColor = True
        '
        'button_Reset
        '
        Me.button_Reset.Location = New System.Drawing.Point(712, 480)
        Me.button_Reset.Name = "button_Reset"
        Me.button_Reset.Size = New System.Drawing.Size(162, 28)
        Me.button_Reset.TabIndex = 3
        Me.button_Reset.TabStop = False
        Me.button_Reset.Text = "Reset to Default Settings"
        Me.button_Reset.UseVisualStyleBackColor = True
        '
        'View_Wf
        '
        Me.View_Wf.BackColor = System.Drawing.Color.Black
        Me.View_Wf.Location = New System.Drawing.Point(12, 246)
        Me.View_Wf.Name = "View_Wf"
        Me.View_Wf.Size = New System.Drawing.Size(480, 208)
        Me.View_Wf.TabIndex = 5
        Me.View_Wf.TabStop = False
        '
        'View_FFT
        '
        Me.View_FFT.BackColor = System.Drawing.Color.Black
        Me.View_FFT.Location = New System.Drawing.Point(12, 12)
        Me.View_FFT.Name = "View_FFT"
        Me.View_FFT.Size = New System.Drawing.Size(480, 208)
        Me.View_FFT.TabIndex = 6
        Me.View_FFT.TabStop = False
        '
        'Timer1
        '
        '
        'groupBox1
        '
        Me.groupBox1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.groupBox1.Location = New System.Drawing.Point(508, 32)
        Me.groupBox1.Name = "groupBox1"
        Me.groupBox1.Size = New System.Drawing.Size(573, 275)
        Me.groupBox1.TabIndex = 1
        Me.groupBox1.TabStop = False
        Me.groupBox1.Text = "Color : "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(711, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 18)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Label1"
        '
        'FrmWaterfallDemoScreen
        '
        Me.AcceptButton = Me.button_Close
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.button_Close
        Me.ClientSize = New System.Drawing.Size(1092, 530)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.groupBox1)
        Me.Controls.Add(Me.groupBox2)
        Me.Controls.Add(Me.button_Close)
        Me.Controls.Add(Me.button_Reset)
        Me.Controls.Add(Me.View_Wf)
        Me.Controls.Add(Me.View_FFT)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmWaterfallDemoScreen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit Color Selection"
        Me.groupBox2.ResumeLayout(False)
        Me.groupBox2.PerformLayout()
        CType(Me.pictureBox_MK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBox_WF5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBox_WF4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBox_WF3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBox_WF2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictureBox_WF1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.View_Wf, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.View_FFT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents groupBox2 As DMGroupBox
    Private WithEvents pictureBox_MK As DMPictureBox
    Private WithEvents pictureBox_WF5 As DMPictureBox
    Private WithEvents pictureBox_WF4 As DMPictureBox
    Private WithEvents pictureBox_WF3 As DMPictureBox
    Private WithEvents pictureBox_WF2 As DMPictureBox
    Private WithEvents pictureBox_WF1 As DMPictureBox
    Private WithEvents radioButton_Maker As DMRadioButton
    Private WithEvents radioButton_WF5 As DMRadioButton
    Private WithEvents radioButton_WF1 As DMRadioButton
    Private WithEvents radioButton_WF4 As DMRadioButton
    Private WithEvents radioButton_WF2 As DMRadioButton
    Private WithEvents radioButton_WF3 As DMRadioButton
    Private WithEvents button_Close As DMButton
    Private WithEvents button_Reset As DMButton
    Private WithEvents View_Wf As DMPictureBox
    Private WithEvents View_FFT As DMPictureBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Private WithEvents groupBox1 As DMGroupBox
    Friend WithEvents Label1 As DMLabel
End Class
