Partial Class Keypad_A
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
            If Not (stringFont Is Nothing) Then
                stringFont.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.ScannerButton23 = New Button_Type_1()
        Me.ScannerButton22 = New Button_Type_1()
        Me.ScannerButton21 = New Button_Type_1()
        Me.ScannerButton20 = New Button_Type_1()
        Me.ScannerButton19 = New Button_Type_1()
        Me.ScannerButton18 = New Button_Type_1()
        Me.ScannerButton17 = New Button_Type_1()
        Me.ScannerButton16 = New Button_Type_1()
        Me.ScannerButton15 = New Button_Type_1()
        Me.ScannerButton14 = New Button_Type_1()
        Me.ScannerButton13 = New Button_Type_1()
        Me.ScannerButton12 = New Button_Type_1()
        Me.ScannerButton11 = New Button_Type_1()
        Me.ScannerButton10 = New Button_Type_1()
        Me.ScannerButton9 = New Button_Type_1()
        Me.ScannerButton8 = New Button_Type_1()
        Me.ScannerButton7 = New Button_Type_1()
        Me.ScannerButton6 = New Button_Type_1()
        Me.ScannerButton5 = New Button_Type_1()
        Me.ScannerButton4 = New Button_Type_1()
        Me.ScannerButton3 = New Button_Type_1()
        Me.ScannerButton2 = New Button_Type_1()
        Me.ScannerButton1 = New Button_Type_1()
        Me.SuspendLayout()
        '
        'ScannerButton23
        '
        Me.ScannerButton23.BackColor = System.Drawing.Color.Gainsboro
        Me.ScannerButton23.CausesValidation = False
        Me.ScannerButton23.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScannerButton23.ForeColor = System.Drawing.Color.Black
        Me.ScannerButton23.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ScannerButton23.Location = New System.Drawing.Point(218, 138)
        Me.ScannerButton23.MouseDown1 = False
        Me.ScannerButton23.Name = "ScannerButton23"
        Me.ScannerButton23.Size = New System.Drawing.Size(40, 20)
        Me.ScannerButton23.Style = 0
        Me.ScannerButton23.TabIndex = 35
        '
        'ScannerButton22
        '
        Me.ScannerButton22.BackColor = System.Drawing.Color.Gainsboro
        Me.ScannerButton22.CausesValidation = False
        Me.ScannerButton22.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScannerButton22.ForeColor = System.Drawing.Color.Black
        Me.ScannerButton22.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ScannerButton22.Location = New System.Drawing.Point(218, 108)
        Me.ScannerButton22.MouseDown1 = False
        Me.ScannerButton22.Name = "ScannerButton22"
        Me.ScannerButton22.Size = New System.Drawing.Size(40, 20)
        Me.ScannerButton22.Style = 0
        Me.ScannerButton22.TabIndex = 34
        '
        'ScannerButton21
        '
        Me.ScannerButton21.BackColor = System.Drawing.Color.Gainsboro
        Me.ScannerButton21.CausesValidation = False
        Me.ScannerButton21.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScannerButton21.ForeColor = System.Drawing.Color.Black
        Me.ScannerButton21.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ScannerButton21.Location = New System.Drawing.Point(218, 76)
        Me.ScannerButton21.MouseDown1 = False
        Me.ScannerButton21.Name = "ScannerButton21"
        Me.ScannerButton21.Size = New System.Drawing.Size(40, 20)
        Me.ScannerButton21.Style = 0
        Me.ScannerButton21.TabIndex = 32
        '
        'ScannerButton20
        '
        Me.ScannerButton20.BackColor = System.Drawing.Color.Gainsboro
        Me.ScannerButton20.CausesValidation = False
        Me.ScannerButton20.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScannerButton20.ForeColor = System.Drawing.Color.Black
        Me.ScannerButton20.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ScannerButton20.Location = New System.Drawing.Point(218, 44)
        Me.ScannerButton20.MouseDown1 = False
        Me.ScannerButton20.Name = "ScannerButton20"
        Me.ScannerButton20.Size = New System.Drawing.Size(40, 20)
        Me.ScannerButton20.Style = 0
        Me.ScannerButton20.TabIndex = 30
        '
        'ScannerButton19
        '
        Me.ScannerButton19.BackColor = System.Drawing.Color.Gainsboro
        Me.ScannerButton19.CausesValidation = False
        Me.ScannerButton19.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScannerButton19.ForeColor = System.Drawing.Color.Black
        Me.ScannerButton19.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ScannerButton19.Location = New System.Drawing.Point(218, 12)
        Me.ScannerButton19.MouseDown1 = False
        Me.ScannerButton19.Name = "ScannerButton19"
        Me.ScannerButton19.Size = New System.Drawing.Size(40, 20)
        Me.ScannerButton19.Style = 0
        Me.ScannerButton19.TabIndex = 28
        '
        'ScannerButton18
        '
        Me.ScannerButton18.BackColor = System.Drawing.Color.Gainsboro
        Me.ScannerButton18.CausesValidation = False
        Me.ScannerButton18.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScannerButton18.ForeColor = System.Drawing.Color.Black
        Me.ScannerButton18.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ScannerButton18.Location = New System.Drawing.Point(173, 138)
        Me.ScannerButton18.MouseDown1 = False
        Me.ScannerButton18.Name = "ScannerButton18"
        Me.ScannerButton18.Size = New System.Drawing.Size(40, 20)
        Me.ScannerButton18.Style = 0
        Me.ScannerButton18.TabIndex = 26
        '
        'ScannerButton17
        '
        Me.ScannerButton17.BackColor = System.Drawing.Color.Gainsboro
        Me.ScannerButton17.CausesValidation = False
        Me.ScannerButton17.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScannerButton17.ForeColor = System.Drawing.Color.Black
        Me.ScannerButton17.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ScannerButton17.Location = New System.Drawing.Point(173, 108)
        Me.ScannerButton17.MouseDown1 = False
        Me.ScannerButton17.Name = "ScannerButton17"
        Me.ScannerButton17.Size = New System.Drawing.Size(40, 20)
        Me.ScannerButton17.Style = 0
        Me.ScannerButton17.TabIndex = 25
        '
        'ScannerButton16
        '
        Me.ScannerButton16.BackColor = System.Drawing.Color.Gainsboro
        Me.ScannerButton16.CausesValidation = False
        Me.ScannerButton16.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScannerButton16.ForeColor = System.Drawing.Color.Black
        Me.ScannerButton16.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ScannerButton16.Location = New System.Drawing.Point(173, 76)
        Me.ScannerButton16.MouseDown1 = False
        Me.ScannerButton16.Name = "ScannerButton16"
        Me.ScannerButton16.Size = New System.Drawing.Size(40, 20)
        Me.ScannerButton16.Style = 0
        Me.ScannerButton16.TabIndex = 23
        '
        'ScannerButton15
        '
        Me.ScannerButton15.BackColor = System.Drawing.Color.Gainsboro
        Me.ScannerButton15.CausesValidation = False
        Me.ScannerButton15.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScannerButton15.ForeColor = System.Drawing.Color.Black
        Me.ScannerButton15.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ScannerButton15.Location = New System.Drawing.Point(173, 44)
        Me.ScannerButton15.MouseDown1 = False
        Me.ScannerButton15.Name = "ScannerButton15"
        Me.ScannerButton15.Size = New System.Drawing.Size(40, 20)
        Me.ScannerButton15.Style = 0
        Me.ScannerButton15.TabIndex = 21
        '
        'ScannerButton14
        '
        Me.ScannerButton14.BackColor = System.Drawing.Color.Gainsboro
        Me.ScannerButton14.CausesValidation = False
        Me.ScannerButton14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScannerButton14.ForeColor = System.Drawing.Color.Black
        Me.ScannerButton14.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ScannerButton14.Location = New System.Drawing.Point(173, 12)
        Me.ScannerButton14.MouseDown1 = False
        Me.ScannerButton14.Name = "ScannerButton14"
        Me.ScannerButton14.Size = New System.Drawing.Size(40, 20)
        Me.ScannerButton14.Style = 0
        Me.ScannerButton14.TabIndex = 19
        '
        'ScannerButton13
        '
        Me.ScannerButton13.BackColor = System.Drawing.Color.Gainsboro
        Me.ScannerButton13.CausesValidation = False
        Me.ScannerButton13.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScannerButton13.ForeColor = System.Drawing.Color.Black
        Me.ScannerButton13.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ScannerButton13.Location = New System.Drawing.Point(128, 138)
        Me.ScannerButton13.MouseDown1 = False
        Me.ScannerButton13.Name = "ScannerButton13"
        Me.ScannerButton13.Size = New System.Drawing.Size(40, 20)
        Me.ScannerButton13.Style = 0
        Me.ScannerButton13.TabIndex = 17
        '
        'ScannerButton12
        '
        Me.ScannerButton12.BackColor = System.Drawing.Color.Gainsboro
        Me.ScannerButton12.CausesValidation = False
        Me.ScannerButton12.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScannerButton12.ForeColor = System.Drawing.Color.Black
        Me.ScannerButton12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ScannerButton12.Location = New System.Drawing.Point(128, 108)
        Me.ScannerButton12.MouseDown1 = False
        Me.ScannerButton12.Name = "ScannerButton12"
        Me.ScannerButton12.Size = New System.Drawing.Size(40, 20)
        Me.ScannerButton12.Style = 0
        Me.ScannerButton12.TabIndex = 16
        '
        'ScannerButton11
        '
        Me.ScannerButton11.BackColor = System.Drawing.Color.Gainsboro
        Me.ScannerButton11.CausesValidation = False
        Me.ScannerButton11.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScannerButton11.ForeColor = System.Drawing.Color.Black
        Me.ScannerButton11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ScannerButton11.Location = New System.Drawing.Point(128, 76)
        Me.ScannerButton11.MouseDown1 = False
        Me.ScannerButton11.Name = "ScannerButton11"
        Me.ScannerButton11.Size = New System.Drawing.Size(40, 20)
        Me.ScannerButton11.Style = 0
        Me.ScannerButton11.TabIndex = 14
        '
        'ScannerButton10
        '
        Me.ScannerButton10.BackColor = System.Drawing.Color.Gainsboro
        Me.ScannerButton10.CausesValidation = False
        Me.ScannerButton10.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScannerButton10.ForeColor = System.Drawing.Color.Black
        Me.ScannerButton10.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ScannerButton10.Location = New System.Drawing.Point(128, 44)
        Me.ScannerButton10.MouseDown1 = False
        Me.ScannerButton10.Name = "ScannerButton10"
        Me.ScannerButton10.Size = New System.Drawing.Size(40, 20)
        Me.ScannerButton10.Style = 0
        Me.ScannerButton10.TabIndex = 12
        '
        'ScannerButton9
        '
        Me.ScannerButton9.BackColor = System.Drawing.Color.Gainsboro
        Me.ScannerButton9.CausesValidation = False
        Me.ScannerButton9.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScannerButton9.ForeColor = System.Drawing.Color.Black
        Me.ScannerButton9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ScannerButton9.Location = New System.Drawing.Point(128, 12)
        Me.ScannerButton9.MouseDown1 = False
        Me.ScannerButton9.Name = "ScannerButton9"
        Me.ScannerButton9.Size = New System.Drawing.Size(40, 20)
        Me.ScannerButton9.Style = 0
        Me.ScannerButton9.TabIndex = 10
        '
        'ScannerButton8
        '
        Me.ScannerButton8.BackColor = System.Drawing.Color.Gainsboro
        Me.ScannerButton8.CausesValidation = False
        Me.ScannerButton8.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScannerButton8.ForeColor = System.Drawing.Color.Black
        Me.ScannerButton8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ScannerButton8.Location = New System.Drawing.Point(67, 127)
        Me.ScannerButton8.MouseDown1 = False
        Me.ScannerButton8.Name = "ScannerButton8"
        Me.ScannerButton8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ScannerButton8.Size = New System.Drawing.Size(57, 20)
        Me.ScannerButton8.Style = 0
        Me.ScannerButton8.TabIndex = 8
        '
        'ScannerButton7
        '
        Me.ScannerButton7.BackColor = System.Drawing.Color.Gainsboro
        Me.ScannerButton7.CausesValidation = False
        Me.ScannerButton7.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScannerButton7.ForeColor = System.Drawing.Color.Black
        Me.ScannerButton7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ScannerButton7.Location = New System.Drawing.Point(67, 90)
        Me.ScannerButton7.MouseDown1 = False
        Me.ScannerButton7.Name = "ScannerButton7"
        Me.ScannerButton7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ScannerButton7.Size = New System.Drawing.Size(57, 20)
        Me.ScannerButton7.Style = 0
        Me.ScannerButton7.TabIndex = 6
        '
        'ScannerButton6
        '
        Me.ScannerButton6.BackColor = System.Drawing.Color.Gainsboro
        Me.ScannerButton6.CausesValidation = False
        Me.ScannerButton6.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScannerButton6.ForeColor = System.Drawing.Color.Black
        Me.ScannerButton6.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ScannerButton6.Location = New System.Drawing.Point(67, 53)
        Me.ScannerButton6.MouseDown1 = False
        Me.ScannerButton6.Name = "ScannerButton6"
        Me.ScannerButton6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ScannerButton6.Size = New System.Drawing.Size(57, 20)
        Me.ScannerButton6.Style = 0
        Me.ScannerButton6.TabIndex = 5
        '
        'ScannerButton5
        '
        Me.ScannerButton5.BackColor = System.Drawing.Color.Gainsboro
        Me.ScannerButton5.CausesValidation = False
        Me.ScannerButton5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScannerButton5.ForeColor = System.Drawing.Color.Black
        Me.ScannerButton5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ScannerButton5.Location = New System.Drawing.Point(66, 15)
        Me.ScannerButton5.MouseDown1 = False
        Me.ScannerButton5.Name = "ScannerButton5"
        Me.ScannerButton5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ScannerButton5.Size = New System.Drawing.Size(57, 20)
        Me.ScannerButton5.Style = 0
        Me.ScannerButton5.TabIndex = 4
        '
        'ScannerButton4
        '
        Me.ScannerButton4.BackColor = System.Drawing.Color.Gainsboro
        Me.ScannerButton4.CausesValidation = False
        Me.ScannerButton4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScannerButton4.ForeColor = System.Drawing.Color.Black
        Me.ScannerButton4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ScannerButton4.Location = New System.Drawing.Point(5, 127)
        Me.ScannerButton4.MouseDown1 = False
        Me.ScannerButton4.Name = "ScannerButton4"
        Me.ScannerButton4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ScannerButton4.Size = New System.Drawing.Size(57, 20)
        Me.ScannerButton4.Style = 0
        Me.ScannerButton4.TabIndex = 3
        '
        'ScannerButton3
        '
        Me.ScannerButton3.BackColor = System.Drawing.Color.Gainsboro
        Me.ScannerButton3.CausesValidation = False
        Me.ScannerButton3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScannerButton3.ForeColor = System.Drawing.Color.Black
        Me.ScannerButton3.Location = New System.Drawing.Point(5, 90)
        Me.ScannerButton3.MouseDown1 = False
        Me.ScannerButton3.Name = "ScannerButton3"
        Me.ScannerButton3.Size = New System.Drawing.Size(57, 20)
        Me.ScannerButton3.Style = 0
        Me.ScannerButton3.TabIndex = 12
        '
        'ScannerButton2
        '
        Me.ScannerButton2.BackColor = System.Drawing.Color.Gainsboro
        Me.ScannerButton2.CausesValidation = False
        Me.ScannerButton2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScannerButton2.ForeColor = System.Drawing.Color.Black
        Me.ScannerButton2.Location = New System.Drawing.Point(5, 53)
        Me.ScannerButton2.MouseDown1 = False
        Me.ScannerButton2.Name = "ScannerButton2"
        Me.ScannerButton2.Size = New System.Drawing.Size(57, 20)
        Me.ScannerButton2.Style = 0
        Me.ScannerButton2.TabIndex = 11
        '
        'ScannerButton1
        '
        Me.ScannerButton1.BackColor = System.Drawing.Color.Gainsboro
        Me.ScannerButton1.CausesValidation = False
        Me.ScannerButton1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScannerButton1.ForeColor = System.Drawing.Color.Black
        Me.ScannerButton1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.ScannerButton1.Location = New System.Drawing.Point(6, 15)
        Me.ScannerButton1.MouseDown1 = False
        Me.ScannerButton1.Name = "ScannerButton1"
        Me.ScannerButton1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ScannerButton1.Size = New System.Drawing.Size(57, 20)
        Me.ScannerButton1.Style = 0
        Me.ScannerButton1.TabIndex = 0
        '
        'Keypad_A
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.CausesValidation = False
        Me.Controls.Add(Me.ScannerButton23)
        Me.Controls.Add(Me.ScannerButton22)
        Me.Controls.Add(Me.ScannerButton21)
        Me.Controls.Add(Me.ScannerButton20)
        Me.Controls.Add(Me.ScannerButton19)
        Me.Controls.Add(Me.ScannerButton18)
        Me.Controls.Add(Me.ScannerButton17)
        Me.Controls.Add(Me.ScannerButton16)
        Me.Controls.Add(Me.ScannerButton15)
        Me.Controls.Add(Me.ScannerButton14)
        Me.Controls.Add(Me.ScannerButton13)
        Me.Controls.Add(Me.ScannerButton12)
        Me.Controls.Add(Me.ScannerButton11)
        Me.Controls.Add(Me.ScannerButton10)
        Me.Controls.Add(Me.ScannerButton9)
        Me.Controls.Add(Me.ScannerButton8)
        Me.Controls.Add(Me.ScannerButton7)
        Me.Controls.Add(Me.ScannerButton6)
        Me.Controls.Add(Me.ScannerButton5)
        Me.Controls.Add(Me.ScannerButton4)
        Me.Controls.Add(Me.ScannerButton3)
        Me.Controls.Add(Me.ScannerButton2)
        Me.Controls.Add(Me.ScannerButton1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Name = "Keypad_A"
        Me.Size = New System.Drawing.Size(264, 176)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ScannerButton23 As Button_Type_1
    Friend WithEvents ScannerButton22 As Button_Type_1
    Friend WithEvents ScannerButton21 As Button_Type_1
    Friend WithEvents ScannerButton20 As Button_Type_1
    Friend WithEvents ScannerButton19 As Button_Type_1
    Friend WithEvents ScannerButton18 As Button_Type_1
    Friend WithEvents ScannerButton17 As Button_Type_1
    Friend WithEvents ScannerButton16 As Button_Type_1
    Friend WithEvents ScannerButton15 As Button_Type_1
    Friend WithEvents ScannerButton14 As Button_Type_1
    Friend WithEvents ScannerButton13 As Button_Type_1
    Friend WithEvents ScannerButton12 As Button_Type_1
    Friend WithEvents ScannerButton11 As Button_Type_1
    Friend WithEvents ScannerButton10 As Button_Type_1
    Friend WithEvents ScannerButton9 As Button_Type_1
    Friend WithEvents ScannerButton8 As Button_Type_1
    Friend WithEvents ScannerButton7 As Button_Type_1
    Friend WithEvents ScannerButton6 As Button_Type_1
    Friend WithEvents ScannerButton5 As Button_Type_1
    Friend WithEvents ScannerButton4 As Button_Type_1
    Friend WithEvents ScannerButton3 As Button_Type_1
    Friend WithEvents ScannerButton2 As Button_Type_1
    Friend WithEvents ScannerButton1 As Button_Type_1
End Class
