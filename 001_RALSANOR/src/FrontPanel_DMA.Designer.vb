<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrontPanel_DMA
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrontPanel_DMA))
        Me.Light2 = New LightRoundedRectangle()
        Me.Light1 = New LightRoundedRectangle()
        Me.ScannerButton19 = New Button_Type_2()
        Me.ScannerButton18 = New Button_Type_2()
        Me.ScannerButton20 = New Button_Type_2()
        Me.ScannerKnob2 = New KnobType2()
        Me.ScannerKnob3 = New KnobType3()
        Me.ScannerKnob1 = New KnobType2()
        Me.ScannerButton5 = New Button_Type_2()
        Me.ScannerButton4 = New Button_Type_2()
        Me.ScannerButton3 = New Button_Type_2()
        Me.ScannerButton2 = New Button_Type_2()
        Me.ScannerButton1 = New Button_Type_2()
        Me.ScannerButton17 = New Button_Type_2()
        Me.ScannerButton16 = New Button_Type_2()
        Me.ScannerButton15 = New Button_Type_2()
        Me.ScannerButton14 = New Button_Type_2()
        Me.ScannerButton10 = New Button_Type_2()
        Me.ScannerButton11 = New Button_Type_2()
        Me.ScannerButton12 = New Button_Type_2()
        Me.ScannerButton13 = New Button_Type_2()
        Me.ScannerButton9 = New Button_Type_2()
        Me.ScannerButton8 = New Button_Type_2()
        Me.ScannerButton7 = New Button_Type_2()
        Me.ScannerButton6 = New Button_Type_2()
        Me.BareFrontPanel_DMA1 = New BareFrontPanel_DMA()
        Me.SuspendLayout()
        '
        'Light2
        '
        Me.Light2.BackColor = System.Drawing.Color.Transparent
        Me.Light2.Location = New System.Drawing.Point(696, 154)
        Me.Light2.Name = "Light2"
        Me.Light2.OffLight = System.Drawing.Color.Gray
        Me.Light2.OnLight = System.Drawing.Color.White
        Me.Light2.Size = New System.Drawing.Size(34, 14)
        Me.Light2.TabIndex = 27
        '
        'Light1
        '
        Me.Light1.BackColor = System.Drawing.Color.Transparent
        Me.Light1.Location = New System.Drawing.Point(639, 154)
        Me.Light1.Name = "Light1"
        Me.Light1.OffLight = System.Drawing.Color.Gray
        Me.Light1.OnLight = System.Drawing.Color.White
        Me.Light1.Size = New System.Drawing.Size(34, 14)
        Me.Light1.TabIndex = 26
        '
        'ScannerButton19
        '
        Me.ScannerButton19.BackColor = System.Drawing.Color.Gray
        Me.ScannerButton19.ButtonColor = System.Drawing.Color.DarkGray
        Me.ScannerButton19.ButtonInvertColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.ScannerButton19.ButtonSpecialText = 0
        Me.ScannerButton19.ButtonSpecialTextString = ""
        Me.ScannerButton19.ButtonStyle = Button_Type_2.Style.Style3
        Me.ScannerButton19.ButtonText = "Hold / Resume"
        Me.ScannerButton19.ButtonTextColor = System.Drawing.Color.White
        Me.ScannerButton19.DrawRectangle = False
        Me.ScannerButton19.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScannerButton19.Location = New System.Drawing.Point(639, 111)
        Me.ScannerButton19.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ScannerButton19.MouseDown1 = False
        Me.ScannerButton19.Name = "ScannerButton19"
        Me.ScannerButton19.Size = New System.Drawing.Size(122, 30)
        Me.ScannerButton19.TabIndex = 23
        '
        'ScannerButton18
        '
        Me.ScannerButton18.BackColor = System.Drawing.Color.Gray
        Me.ScannerButton18.ButtonColor = System.Drawing.Color.DarkGray
        Me.ScannerButton18.ButtonInvertColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.ScannerButton18.ButtonSpecialText = 0
        Me.ScannerButton18.ButtonSpecialTextString = ""
        Me.ScannerButton18.ButtonStyle = Button_Type_2.Style.Style3
        Me.ScannerButton18.ButtonText = "Scan / Search"
        Me.ScannerButton18.ButtonTextColor = System.Drawing.Color.White
        Me.ScannerButton18.DrawRectangle = False
        Me.ScannerButton18.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScannerButton18.Location = New System.Drawing.Point(493, 111)
        Me.ScannerButton18.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ScannerButton18.MouseDown1 = False
        Me.ScannerButton18.Name = "ScannerButton18"
        Me.ScannerButton18.Size = New System.Drawing.Size(122, 30)
        Me.ScannerButton18.TabIndex = 22
        '
        'ScannerButton20
        '
        Me.ScannerButton20.BackColor = System.Drawing.Color.Gray
        Me.ScannerButton20.ButtonColor = System.Drawing.Color.DarkGray
        Me.ScannerButton20.ButtonInvertColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.ScannerButton20.ButtonSpecialText = 39
        Me.ScannerButton20.ButtonSpecialTextString = ""
        Me.ScannerButton20.ButtonStyle = Button_Type_2.Style.Style3
        Me.ScannerButton20.ButtonText = "E"
        Me.ScannerButton20.ButtonTextColor = System.Drawing.Color.White
        Me.ScannerButton20.DrawRectangle = False
        Me.ScannerButton20.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScannerButton20.Location = New System.Drawing.Point(591, 141)
        Me.ScannerButton20.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ScannerButton20.MouseDown1 = False
        Me.ScannerButton20.Name = "ScannerButton20"
        Me.ScannerButton20.Size = New System.Drawing.Size(40, 30)
        Me.ScannerButton20.TabIndex = 21
        '
        'ScannerKnob2
        '
        Me.ScannerKnob2.BackColor = System.Drawing.Color.Gray
        Me.ScannerKnob2.Increment = 11
        Me.ScannerKnob2.KeyColor = System.Drawing.Color.Transparent
        Me.ScannerKnob2.KnobPressed = False
        Me.ScannerKnob2.Location = New System.Drawing.Point(14, 118)
        Me.ScannerKnob2.MaxValue = 341
        Me.ScannerKnob2.MinValue = 22
        Me.ScannerKnob2.Name = "ScannerKnob2"
        Me.ScannerKnob2.SetFocus = False
        Me.ScannerKnob2.Size = New System.Drawing.Size(50, 50)
        Me.ScannerKnob2.TabIndex = 2
        Me.ScannerKnob2.Value = -2
        Me.ScannerKnob2.Value1 = -2
        '
        'ScannerKnob3
        '
        Me.ScannerKnob3.AlertColor = System.Drawing.Color.Empty
        Me.ScannerKnob3.BackColor = System.Drawing.Color.Gray
        Me.ScannerKnob3.KeyColor = System.Drawing.Color.Lime
        Me.ScannerKnob3.KnobPressed = False
        Me.ScannerKnob3.LargeInnerDiameter = True
        Me.ScannerKnob3.Location = New System.Drawing.Point(587, 41)
        Me.ScannerKnob3.Name = "ScannerKnob3"
        Me.ScannerKnob3.SetFocus = False
        Me.ScannerKnob3.Size = New System.Drawing.Size(100, 100)
        Me.ScannerKnob3.TabIndex = 20
        Me.ScannerKnob3.Value = 0
        '
        'ScannerKnob1
        '
        Me.ScannerKnob1.BackColor = System.Drawing.Color.Gray
        Me.ScannerKnob1.Increment = 16
        Me.ScannerKnob1.KeyColor = System.Drawing.Color.Transparent
        Me.ScannerKnob1.KnobPressed = False
        Me.ScannerKnob1.Location = New System.Drawing.Point(14, 14)
        Me.ScannerKnob1.MaxValue = 330
        Me.ScannerKnob1.MinValue = 30
        Me.ScannerKnob1.Name = "ScannerKnob1"
        Me.ScannerKnob1.SetFocus = False
        Me.ScannerKnob1.Size = New System.Drawing.Size(50, 50)
        Me.ScannerKnob1.TabIndex = 1
        Me.ScannerKnob1.Value = -2
        Me.ScannerKnob1.Value1 = -2
        '
        'ScannerButton5
        '
        Me.ScannerButton5.BackColor = System.Drawing.Color.DimGray
        Me.ScannerButton5.ButtonColor = System.Drawing.Color.DimGray
        Me.ScannerButton5.ButtonInvertColor = System.Drawing.Color.FromArgb(32, 32, 32)
        Me.ScannerButton5.ButtonSpecialText = 0
        Me.ScannerButton5.ButtonSpecialTextString = ""
        Me.ScannerButton5.ButtonStyle = Button_Type_2.Style.Style4
        Me.ScannerButton5.ButtonText = "L/O"
        Me.ScannerButton5.ButtonTextColor = System.Drawing.Color.White
        Me.ScannerButton5.DrawRectangle = False
        Me.ScannerButton5.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScannerButton5.Location = New System.Drawing.Point(381, 143)
        Me.ScannerButton5.Margin = New System.Windows.Forms.Padding(4)
        Me.ScannerButton5.MouseDown1 = False
        Me.ScannerButton5.Name = "ScannerButton5"
        Me.ScannerButton5.Size = New System.Drawing.Size(45, 26)
        Me.ScannerButton5.TabIndex = 7
        '
        'ScannerButton4
        '
        Me.ScannerButton4.BackColor = System.Drawing.Color.DimGray
        Me.ScannerButton4.ButtonColor = System.Drawing.Color.DimGray
        Me.ScannerButton4.ButtonInvertColor = System.Drawing.Color.FromArgb(32, 32, 32)
        Me.ScannerButton4.ButtonSpecialText = 0
        Me.ScannerButton4.ButtonSpecialTextString = ""
        Me.ScannerButton4.ButtonStyle = Button_Type_2.Style.Style4
        Me.ScannerButton4.ButtonText = "MENU"
        Me.ScannerButton4.ButtonTextColor = System.Drawing.Color.White
        Me.ScannerButton4.DrawRectangle = False
        Me.ScannerButton4.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScannerButton4.Location = New System.Drawing.Point(381, 111)
        Me.ScannerButton4.Margin = New System.Windows.Forms.Padding(4)
        Me.ScannerButton4.MouseDown1 = False
        Me.ScannerButton4.Name = "ScannerButton4"
        Me.ScannerButton4.Size = New System.Drawing.Size(45, 26)
        Me.ScannerButton4.TabIndex = 6
        '
        'ScannerButton3
        '
        Me.ScannerButton3.BackColor = System.Drawing.Color.DimGray
        Me.ScannerButton3.ButtonColor = System.Drawing.Color.DimGray
        Me.ScannerButton3.ButtonInvertColor = System.Drawing.Color.FromArgb(32, 32, 32)
        Me.ScannerButton3.ButtonSpecialText = 0
        Me.ScannerButton3.ButtonSpecialTextString = ""
        Me.ScannerButton3.ButtonStyle = Button_Type_2.Style.Style4
        Me.ScannerButton3.ButtonText = "GPS"
        Me.ScannerButton3.ButtonTextColor = System.Drawing.Color.White
        Me.ScannerButton3.DrawRectangle = False
        Me.ScannerButton3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScannerButton3.Location = New System.Drawing.Point(381, 79)
        Me.ScannerButton3.Margin = New System.Windows.Forms.Padding(4)
        Me.ScannerButton3.MouseDown1 = False
        Me.ScannerButton3.Name = "ScannerButton3"
        Me.ScannerButton3.Size = New System.Drawing.Size(45, 26)
        Me.ScannerButton3.TabIndex = 5
        '
        'ScannerButton2
        '
        Me.ScannerButton2.BackColor = System.Drawing.Color.DimGray
        Me.ScannerButton2.ButtonColor = System.Drawing.Color.DimGray
        Me.ScannerButton2.ButtonInvertColor = System.Drawing.Color.FromArgb(32, 32, 32)
        Me.ScannerButton2.ButtonSpecialText = 0
        Me.ScannerButton2.ButtonSpecialTextString = ""
        Me.ScannerButton2.ButtonStyle = Button_Type_2.Style.Style4
        Me.ScannerButton2.ButtonText = "WX"
        Me.ScannerButton2.ButtonTextColor = System.Drawing.Color.White
        Me.ScannerButton2.DrawRectangle = False
        Me.ScannerButton2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScannerButton2.Location = New System.Drawing.Point(381, 47)
        Me.ScannerButton2.Margin = New System.Windows.Forms.Padding(4)
        Me.ScannerButton2.MouseDown1 = False
        Me.ScannerButton2.Name = "ScannerButton2"
        Me.ScannerButton2.Size = New System.Drawing.Size(45, 26)
        Me.ScannerButton2.TabIndex = 4
        '
        'ScannerButton1
        '
        Me.ScannerButton1.BackColor = System.Drawing.Color.DimGray
        Me.ScannerButton1.ButtonColor = System.Drawing.Color.DimGray
        Me.ScannerButton1.ButtonInvertColor = System.Drawing.Color.FromArgb(32, 32, 32)
        Me.ScannerButton1.ButtonSpecialText = 0
        Me.ScannerButton1.ButtonSpecialTextString = ""
        Me.ScannerButton1.ButtonStyle = Button_Type_2.Style.Style4
        Me.ScannerButton1.ButtonText = "PRI"
        Me.ScannerButton1.ButtonTextColor = System.Drawing.Color.White
        Me.ScannerButton1.DrawRectangle = False
        Me.ScannerButton1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScannerButton1.Location = New System.Drawing.Point(381, 15)
        Me.ScannerButton1.Margin = New System.Windows.Forms.Padding(4)
        Me.ScannerButton1.MouseDown1 = False
        Me.ScannerButton1.Name = "ScannerButton1"
        Me.ScannerButton1.Size = New System.Drawing.Size(45, 26)
        Me.ScannerButton1.TabIndex = 0
        '
        'ScannerButton17
        '
        Me.ScannerButton17.BackColor = System.Drawing.Color.Gray
        Me.ScannerButton17.ButtonColor = System.Drawing.Color.DarkGray
        Me.ScannerButton17.ButtonInvertColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.ScannerButton17.ButtonSpecialText = 4
        Me.ScannerButton17.ButtonSpecialTextString = ""
        Me.ScannerButton17.ButtonStyle = Button_Type_2.Style.Style3
        Me.ScannerButton17.ButtonText = "E"
        Me.ScannerButton17.ButtonTextColor = System.Drawing.Color.White
        Me.ScannerButton17.DrawRectangle = False
        Me.ScannerButton17.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScannerButton17.Location = New System.Drawing.Point(545, 141)
        Me.ScannerButton17.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ScannerButton17.MouseDown1 = False
        Me.ScannerButton17.Name = "ScannerButton17"
        Me.ScannerButton17.Size = New System.Drawing.Size(40, 30)
        Me.ScannerButton17.TabIndex = 19
        '
        'ScannerButton16
        '
        Me.ScannerButton16.BackColor = System.Drawing.Color.Gray
        Me.ScannerButton16.ButtonColor = System.Drawing.Color.DarkGray
        Me.ScannerButton16.ButtonInvertColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.ScannerButton16.ButtonSpecialText = 0
        Me.ScannerButton16.ButtonSpecialTextString = ""
        Me.ScannerButton16.ButtonStyle = Button_Type_2.Style.Style3
        Me.ScannerButton16.ButtonText = "9"
        Me.ScannerButton16.ButtonTextColor = System.Drawing.Color.White
        Me.ScannerButton16.DrawRectangle = False
        Me.ScannerButton16.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScannerButton16.Location = New System.Drawing.Point(545, 99)
        Me.ScannerButton16.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ScannerButton16.MouseDown1 = False
        Me.ScannerButton16.Name = "ScannerButton16"
        Me.ScannerButton16.Size = New System.Drawing.Size(40, 30)
        Me.ScannerButton16.TabIndex = 16
        '
        'ScannerButton15
        '
        Me.ScannerButton15.BackColor = System.Drawing.Color.Gray
        Me.ScannerButton15.ButtonColor = System.Drawing.Color.DarkGray
        Me.ScannerButton15.ButtonInvertColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.ScannerButton15.ButtonSpecialText = 0
        Me.ScannerButton15.ButtonSpecialTextString = ""
        Me.ScannerButton15.ButtonStyle = Button_Type_2.Style.Style3
        Me.ScannerButton15.ButtonText = "6"
        Me.ScannerButton15.ButtonTextColor = System.Drawing.Color.White
        Me.ScannerButton15.DrawRectangle = False
        Me.ScannerButton15.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScannerButton15.Location = New System.Drawing.Point(545, 57)
        Me.ScannerButton15.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ScannerButton15.MouseDown1 = False
        Me.ScannerButton15.Name = "ScannerButton15"
        Me.ScannerButton15.Size = New System.Drawing.Size(40, 30)
        Me.ScannerButton15.TabIndex = 13
        '
        'ScannerButton14
        '
        Me.ScannerButton14.BackColor = System.Drawing.Color.Gray
        Me.ScannerButton14.ButtonColor = System.Drawing.Color.DarkGray
        Me.ScannerButton14.ButtonInvertColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.ScannerButton14.ButtonSpecialText = 0
        Me.ScannerButton14.ButtonSpecialTextString = ""
        Me.ScannerButton14.ButtonStyle = Button_Type_2.Style.Style3
        Me.ScannerButton14.ButtonText = "3"
        Me.ScannerButton14.ButtonTextColor = System.Drawing.Color.White
        Me.ScannerButton14.DrawRectangle = False
        Me.ScannerButton14.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScannerButton14.Location = New System.Drawing.Point(545, 15)
        Me.ScannerButton14.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ScannerButton14.MouseDown1 = False
        Me.ScannerButton14.Name = "ScannerButton14"
        Me.ScannerButton14.Size = New System.Drawing.Size(40, 30)
        Me.ScannerButton14.TabIndex = 10
        '
        'ScannerButton10
        '
        Me.ScannerButton10.BackColor = System.Drawing.Color.Gray
        Me.ScannerButton10.ButtonColor = System.Drawing.Color.DarkGray
        Me.ScannerButton10.ButtonInvertColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.ScannerButton10.ButtonSpecialText = 0
        Me.ScannerButton10.ButtonSpecialTextString = ""
        Me.ScannerButton10.ButtonStyle = Button_Type_2.Style.Style3
        Me.ScannerButton10.ButtonText = "2"
        Me.ScannerButton10.ButtonTextColor = System.Drawing.Color.White
        Me.ScannerButton10.DrawRectangle = False
        Me.ScannerButton10.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScannerButton10.Location = New System.Drawing.Point(492, 15)
        Me.ScannerButton10.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ScannerButton10.MouseDown1 = False
        Me.ScannerButton10.Name = "ScannerButton10"
        Me.ScannerButton10.Size = New System.Drawing.Size(40, 30)
        Me.ScannerButton10.TabIndex = 9
        '
        'ScannerButton11
        '
        Me.ScannerButton11.BackColor = System.Drawing.Color.Gray
        Me.ScannerButton11.ButtonColor = System.Drawing.Color.DarkGray
        Me.ScannerButton11.ButtonInvertColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.ScannerButton11.ButtonSpecialText = 0
        Me.ScannerButton11.ButtonSpecialTextString = ""
        Me.ScannerButton11.ButtonStyle = Button_Type_2.Style.Style3
        Me.ScannerButton11.ButtonText = "5"
        Me.ScannerButton11.ButtonTextColor = System.Drawing.Color.White
        Me.ScannerButton11.DrawRectangle = False
        Me.ScannerButton11.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScannerButton11.Location = New System.Drawing.Point(492, 57)
        Me.ScannerButton11.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ScannerButton11.MouseDown1 = False
        Me.ScannerButton11.Name = "ScannerButton11"
        Me.ScannerButton11.Size = New System.Drawing.Size(40, 30)
        Me.ScannerButton11.TabIndex = 12
        '
        'ScannerButton12
        '
        Me.ScannerButton12.BackColor = System.Drawing.Color.Gray
        Me.ScannerButton12.ButtonColor = System.Drawing.Color.DarkGray
        Me.ScannerButton12.ButtonInvertColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.ScannerButton12.ButtonSpecialText = 0
        Me.ScannerButton12.ButtonSpecialTextString = ""
        Me.ScannerButton12.ButtonStyle = Button_Type_2.Style.Style3
        Me.ScannerButton12.ButtonText = "8"
        Me.ScannerButton12.ButtonTextColor = System.Drawing.Color.White
        Me.ScannerButton12.DrawRectangle = False
        Me.ScannerButton12.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScannerButton12.Location = New System.Drawing.Point(492, 99)
        Me.ScannerButton12.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ScannerButton12.MouseDown1 = False
        Me.ScannerButton12.Name = "ScannerButton12"
        Me.ScannerButton12.Size = New System.Drawing.Size(40, 30)
        Me.ScannerButton12.TabIndex = 15
        '
        'ScannerButton13
        '
        Me.ScannerButton13.BackColor = System.Drawing.Color.Gray
        Me.ScannerButton13.ButtonColor = System.Drawing.Color.DarkGray
        Me.ScannerButton13.ButtonInvertColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.ScannerButton13.ButtonSpecialText = 0
        Me.ScannerButton13.ButtonSpecialTextString = ""
        Me.ScannerButton13.ButtonStyle = Button_Type_2.Style.Style3
        Me.ScannerButton13.ButtonText = "0"
        Me.ScannerButton13.ButtonTextColor = System.Drawing.Color.White
        Me.ScannerButton13.DrawRectangle = False
        Me.ScannerButton13.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScannerButton13.Location = New System.Drawing.Point(492, 141)
        Me.ScannerButton13.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ScannerButton13.MouseDown1 = False
        Me.ScannerButton13.Name = "ScannerButton13"
        Me.ScannerButton13.Size = New System.Drawing.Size(40, 30)
        Me.ScannerButton13.TabIndex = 18
        '
        'ScannerButton9
        '
        Me.ScannerButton9.BackColor = System.Drawing.Color.Gray
        Me.ScannerButton9.ButtonColor = System.Drawing.Color.DarkGray
        Me.ScannerButton9.ButtonInvertColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.ScannerButton9.ButtonSpecialText = 3
        Me.ScannerButton9.ButtonSpecialTextString = ""
        Me.ScannerButton9.ButtonStyle = Button_Type_2.Style.Style3
        Me.ScannerButton9.ButtonText = "."
        Me.ScannerButton9.ButtonTextColor = System.Drawing.Color.White
        Me.ScannerButton9.DrawRectangle = False
        Me.ScannerButton9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScannerButton9.Location = New System.Drawing.Point(437, 141)
        Me.ScannerButton9.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ScannerButton9.MouseDown1 = False
        Me.ScannerButton9.Name = "ScannerButton9"
        Me.ScannerButton9.Size = New System.Drawing.Size(40, 30)
        Me.ScannerButton9.TabIndex = 17
        '
        'ScannerButton8
        '
        Me.ScannerButton8.BackColor = System.Drawing.Color.Gray
        Me.ScannerButton8.ButtonColor = System.Drawing.Color.DarkGray
        Me.ScannerButton8.ButtonInvertColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.ScannerButton8.ButtonSpecialText = 0
        Me.ScannerButton8.ButtonSpecialTextString = ""
        Me.ScannerButton8.ButtonStyle = Button_Type_2.Style.Style3
        Me.ScannerButton8.ButtonText = "7"
        Me.ScannerButton8.ButtonTextColor = System.Drawing.Color.White
        Me.ScannerButton8.DrawRectangle = False
        Me.ScannerButton8.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScannerButton8.Location = New System.Drawing.Point(437, 99)
        Me.ScannerButton8.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ScannerButton8.MouseDown1 = False
        Me.ScannerButton8.Name = "ScannerButton8"
        Me.ScannerButton8.Size = New System.Drawing.Size(40, 30)
        Me.ScannerButton8.TabIndex = 14
        '
        'ScannerButton7
        '
        Me.ScannerButton7.BackColor = System.Drawing.Color.Gray
        Me.ScannerButton7.ButtonColor = System.Drawing.Color.DarkGray
        Me.ScannerButton7.ButtonInvertColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.ScannerButton7.ButtonSpecialText = 0
        Me.ScannerButton7.ButtonSpecialTextString = ""
        Me.ScannerButton7.ButtonStyle = Button_Type_2.Style.Style3
        Me.ScannerButton7.ButtonText = "4"
        Me.ScannerButton7.ButtonTextColor = System.Drawing.Color.White
        Me.ScannerButton7.DrawRectangle = False
        Me.ScannerButton7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScannerButton7.Location = New System.Drawing.Point(437, 57)
        Me.ScannerButton7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ScannerButton7.MouseDown1 = False
        Me.ScannerButton7.Name = "ScannerButton7"
        Me.ScannerButton7.Size = New System.Drawing.Size(40, 30)
        Me.ScannerButton7.TabIndex = 11
        '
        'ScannerButton6
        '
        Me.ScannerButton6.BackColor = System.Drawing.Color.Gray
        Me.ScannerButton6.ButtonColor = System.Drawing.Color.DarkGray
        Me.ScannerButton6.ButtonInvertColor = System.Drawing.Color.FromArgb(64, 64, 64)
        Me.ScannerButton6.ButtonSpecialText = 0
        Me.ScannerButton6.ButtonSpecialTextString = ""
        Me.ScannerButton6.ButtonStyle = Button_Type_2.Style.Style3
        Me.ScannerButton6.ButtonText = "1"
        Me.ScannerButton6.ButtonTextColor = System.Drawing.Color.White
        Me.ScannerButton6.DrawRectangle = False
        Me.ScannerButton6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ScannerButton6.Location = New System.Drawing.Point(437, 15)
        Me.ScannerButton6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.ScannerButton6.MouseDown1 = False
        Me.ScannerButton6.Name = "ScannerButton6"
        Me.ScannerButton6.Size = New System.Drawing.Size(40, 30)
        Me.ScannerButton6.TabIndex = 8
        '
        'BareFrontPanel_DMA1
        '
        Me.BareFrontPanel_DMA1.AutoSize = True
        Me.BareFrontPanel_DMA1.BackColor = System.Drawing.Color.Black
        Me.BareFrontPanel_DMA1.BackgroundImage = CType(resources.GetObject("BareFrontPanel_DMA1.BackgroundImage"), System.Drawing.Image)
        Me.BareFrontPanel_DMA1.KeyColor = System.Drawing.Color.Transparent
        Me.BareFrontPanel_DMA1.Light1Color = System.Drawing.Color.Lime
        Me.BareFrontPanel_DMA1.Light1On = False
        Me.BareFrontPanel_DMA1.Light2Color = System.Drawing.Color.Lime
        Me.BareFrontPanel_DMA1.Light2On = False
        Me.BareFrontPanel_DMA1.Location = New System.Drawing.Point(0, 0)
        Me.BareFrontPanel_DMA1.Name = "BareFrontPanel_DMA1"
        Me.BareFrontPanel_DMA1.Size = New System.Drawing.Size(730, 185)
        Me.BareFrontPanel_DMA1.TabIndex = 0
        '
        'FrontPanel_DMA
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Gray
        Me.Controls.Add(Me.Light2)
        Me.Controls.Add(Me.Light1)
        Me.Controls.Add(Me.ScannerButton19)
        Me.Controls.Add(Me.ScannerButton18)
        Me.Controls.Add(Me.ScannerButton20)
        Me.Controls.Add(Me.ScannerKnob2)
        Me.Controls.Add(Me.ScannerKnob3)
        Me.Controls.Add(Me.ScannerKnob1)
        Me.Controls.Add(Me.ScannerButton5)
        Me.Controls.Add(Me.ScannerButton4)
        Me.Controls.Add(Me.ScannerButton3)
        Me.Controls.Add(Me.ScannerButton2)
        Me.Controls.Add(Me.ScannerButton1)
        Me.Controls.Add(Me.ScannerButton17)
        Me.Controls.Add(Me.ScannerButton16)
        Me.Controls.Add(Me.ScannerButton15)
        Me.Controls.Add(Me.ScannerButton14)
        Me.Controls.Add(Me.ScannerButton10)
        Me.Controls.Add(Me.ScannerButton11)
        Me.Controls.Add(Me.ScannerButton12)
        Me.Controls.Add(Me.ScannerButton13)
        Me.Controls.Add(Me.ScannerButton9)
        Me.Controls.Add(Me.ScannerButton8)
        Me.Controls.Add(Me.ScannerButton7)
        Me.Controls.Add(Me.ScannerButton6)
        Me.Controls.Add(Me.BareFrontPanel_DMA1)
        Me.Name = "FrontPanel_DMA"
        Me.Size = New System.Drawing.Size(780, 200)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public WithEvents ScannerKnob3 As KnobType3
    Public WithEvents ScannerKnob2 As KnobType2
    Public WithEvents ScannerKnob1 As KnobType2
    Public WithEvents ScannerButton1 As Button_Type_2
    Public WithEvents ScannerButton17 As Button_Type_2
    Public WithEvents ScannerButton16 As Button_Type_2
    Public WithEvents ScannerButton15 As Button_Type_2
    Public WithEvents ScannerButton14 As Button_Type_2
    Public WithEvents ScannerButton10 As Button_Type_2
    Public WithEvents ScannerButton11 As Button_Type_2
    Public WithEvents ScannerButton12 As Button_Type_2
    Public WithEvents ScannerButton13 As Button_Type_2
    Public WithEvents ScannerButton9 As Button_Type_2
    Public WithEvents ScannerButton8 As Button_Type_2
    Public WithEvents ScannerButton7 As Button_Type_2
    Public WithEvents ScannerButton6 As Button_Type_2
    Public WithEvents ScannerButton2 As Button_Type_2
    Public WithEvents ScannerButton3 As Button_Type_2
    Public WithEvents ScannerButton4 As Button_Type_2
    Public WithEvents ScannerButton5 As Button_Type_2
    Public WithEvents BareFrontPanel_DMA1 As BareFrontPanel_DMA
    Public WithEvents ScannerButton20 As Button_Type_2
    Public WithEvents ScannerButton19 As Button_Type_2
    Public WithEvents ScannerButton18 As Button_Type_2
    Friend WithEvents Light1 As LightRoundedRectangle
    Friend WithEvents Light2 As LightRoundedRectangle
End Class
