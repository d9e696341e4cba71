<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class VirtualScanner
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(VirtualScanner))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.FrontPanel_SDS1 = New FrontPanel_SDS()
        Me.Mute_Button = New System.Windows.Forms.PictureBox()
        Me.Hold_Button = New System.Windows.Forms.PictureBox()
        Me.FrequencyDisplay1 = New FrequencyDisplay()
        Me.Mute_CheckBox = New System.Windows.Forms.CheckBox()
        Me.Display1 = New Display()
        Me.FrontPanel_HP1 = New FrontPanel_HP()
        Me.Keypad_A1 = New Keypad_A()
        Me.ScannerControl_A1 = New Control_A()
        Me.Panel1.SuspendLayout()
        CType(Me.Mute_Button, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Hold_Button, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Black
        Me.Panel1.BackgroundImage = CType(resources.GetObject("Panel1.BackgroundImage"), System.Drawing.Image)
        Me.Panel1.Controls.Add(Me.FrontPanel_SDS1)
        Me.Panel1.Controls.Add(Me.Mute_Button)
        Me.Panel1.Controls.Add(Me.Hold_Button)
        Me.Panel1.Controls.Add(Me.FrequencyDisplay1)
        Me.Panel1.Controls.Add(Me.Mute_CheckBox)
        Me.Panel1.Controls.Add(Me.Display1)
        Me.Panel1.Controls.Add(Me.FrontPanel_HP1)
        Me.Panel1.Controls.Add(Me.Keypad_A1)
        Me.Panel1.Controls.Add(Me.ScannerControl_A1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1020, 543)
        Me.Panel1.TabIndex = 1
        '
        'FrontPanel_SDS1
        '
        Me.FrontPanel_SDS1.BackColor = System.Drawing.Color.Transparent
        Me.FrontPanel_SDS1.KeyColor = System.Drawing.Color.Lime
        Me.FrontPanel_SDS1.Location = New System.Drawing.Point(353, 204)
        Me.FrontPanel_SDS1.Name = "FrontPanel_SDS1"
        Me.FrontPanel_SDS1.Size = New System.Drawing.Size(650, 295)
        Me.FrontPanel_SDS1.TabIndex = 27
        '
        'Mute_Button
        '
        Me.Mute_Button.BackColor = System.Drawing.SystemColors.Control
        Me.Mute_Button.Location = New System.Drawing.Point(756, 168)
        Me.Mute_Button.Name = "Mute_Button"
        Me.Mute_Button.Size = New System.Drawing.Size(30, 12)
        Me.Mute_Button.TabIndex = 26
        Me.Mute_Button.TabStop = False
        Me.Mute_Button.Tag = "0"
        '
        'Hold_Button
        '
        Me.Hold_Button.BackColor = System.Drawing.SystemColors.Control
        Me.Hold_Button.Location = New System.Drawing.Point(692, 168)
        Me.Hold_Button.Name = "Hold_Button"
        Me.Hold_Button.Size = New System.Drawing.Size(30, 12)
        Me.Hold_Button.TabIndex = 25
        Me.Hold_Button.TabStop = False
        Me.Hold_Button.Tag = "0"
        '
        'FrequencyDisplay1
        '
        Me.FrequencyDisplay1.BackColor = System.Drawing.Color.Black
        Me.FrequencyDisplay1.DisplayBackColor = System.Drawing.Color.Black
        Me.FrequencyDisplay1.DisplayForeColor = System.Drawing.Color.DeepSkyBlue
        Me.FrequencyDisplay1.Font = New System.Drawing.Font("Lucida Console", 9.0!)
        Me.FrequencyDisplay1.Location = New System.Drawing.Point(692, 115)
        Me.FrequencyDisplay1.Name = "FrequencyDisplay1"
        Me.FrequencyDisplay1.Size = New System.Drawing.Size(116, 18)
        Me.FrequencyDisplay1.TabIndex = 19
        Me.FrequencyDisplay1.Value = Nothing
        '
        'Mute_CheckBox
        '
        Me.Mute_CheckBox.Appearance = System.Windows.Forms.Appearance.Button
        Me.Mute_CheckBox.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Mute_CheckBox.ForeColor = System.Drawing.SystemColors.Control
        Me.Mute_CheckBox.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Mute_CheckBox.Location = New System.Drawing.Point(812, 140)
        Me.Mute_CheckBox.Name = "Mute_CheckBox"
        Me.Mute_CheckBox.Size = New System.Drawing.Size(40, 40)
        Me.Mute_CheckBox.TabIndex = 9
        Me.Mute_CheckBox.UseVisualStyleBackColor = True
        '
        'Display1
        '
        Me.Display1.Activity = False
        Me.Display1.BackColor = System.Drawing.Color.Black
        Me.Display1.CausesValidation = False
        Me.Display1.DisplayActiveBorderColor = System.Drawing.Color.Aqua
        Me.Display1.DisplayBackColor1 = System.Drawing.Color.Black
        Me.Display1.DisplayForeColor1 = System.Drawing.Color.DeepSkyBlue
        Me.Display1.Font = New System.Drawing.Font("Arial", 8.25!)
        Me.Display1.Location = New System.Drawing.Point(112, 21)
        Me.Display1.Name = "Display1"
        Me.Display1.SetFont = "Lucida Console"
        Me.Display1.Size = New System.Drawing.Size(350, 132)
        Me.Display1.TabIndex = 13
        '
        'FrontPanel_HP1
        '
        Me.FrontPanel_HP1.BackColor = System.Drawing.Color.Black
        Me.FrontPanel_HP1.KeyColor = System.Drawing.Color.Lime
        Me.FrontPanel_HP1.Location = New System.Drawing.Point(0, 0)
        Me.FrontPanel_HP1.Name = "FrontPanel_HP1"
        Me.FrontPanel_HP1.Size = New System.Drawing.Size(766, 185)
        Me.FrontPanel_HP1.TabIndex = 18
        '
        'Keypad_A1
        '
        Me.Keypad_A1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Keypad_A1.CausesValidation = False
        Me.Keypad_A1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!)
        Me.Keypad_A1.Location = New System.Drawing.Point(392, 8)
        Me.Keypad_A1.Name = "Keypad_A1"
        Me.Keypad_A1.Size = New System.Drawing.Size(264, 160)
        Me.Keypad_A1.TabIndex = 2
        '
        'ScannerControl_A1
        '
        Me.ScannerControl_A1.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.ScannerControl_A1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ScannerControl_A1.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.ScannerControl_A1.ForeColor = System.Drawing.Color.Black
        Me.ScannerControl_A1.Location = New System.Drawing.Point(858, 20)
        Me.ScannerControl_A1.Name = "ScannerControl_A1"
        Me.ScannerControl_A1.Size = New System.Drawing.Size(146, 160)
        Me.ScannerControl_A1.TabIndex = 3
        Me.ScannerControl_A1.Value = 0
        '
        'VirtualScanner
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.Controls.Add(Me.Panel1)
        Me.Name = "VirtualScanner"
        Me.Size = New System.Drawing.Size(1020, 543)
        Me.Panel1.ResumeLayout(False)
        CType(Me.Mute_Button, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Hold_Button, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub


    Public WithEvents Panel1 As Panel
    Public WithEvents Mute_CheckBox As CheckBox
    Public WithEvents Display1 As Display
    Public WithEvents Keypad_A1 As Keypad_A
    Public WithEvents ScannerControl_A1 As Control_A
    Public WithEvents FrontPanel_DMA1 As FrontPanel_DMA
    Public WithEvents FrequencyDisplay1 As FrequencyDisplay
    Public WithEvents Hold_Button As PictureBox
    Public WithEvents Mute_Button As PictureBox
    Public WithEvents FrontPanel_HP1 As FrontPanel_HP
    Friend WithEvents FrontPanel_SDS1 As FrontPanel_SDS
End Class
