<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSelectScanner_C
    Inherits BaseForm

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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Button2 = New DMButton()
        Me.Button3 = New DMButton()
        Me.Button1 = New DMButton()
        Me.Label1 = New DMLabel()
        Me.Label2 = New DMLabel()
        Me.Button4 = New DMButton()
        Me.Label3 = New DMLabel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label5 = New DMLabel()
        Me.TextBox_FrmSelectScanner = New DMTextBox()
        Me.DataGridView14 = New System.Windows.Forms.DataGridView()
        Me.DmCheckBox1 = New DMCheckBox()
        Me.Label4 = New DMLabel()
        CType(Me.DataGridView14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button2
        '
        Me.Button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button2.Location = New System.Drawing.Point(614, 384)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 26)
        Me.Button2.TabIndex = 10
        Me.Button2.Text = "Cancel"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button3.Location = New System.Drawing.Point(715, 384)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(75, 26)
        Me.Button3.TabIndex = 11
        Me.Button3.Text = "OK"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(715, 338)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 26)
        Me.Button1.TabIndex = 7
        Me.Button1.Text = "Refresh"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(259, 342)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(117, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Seconds (1 to 999)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Location = New System.Drawing.Point(16, 374)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(503, 16)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Go to Mass Storage Mode for nnn seconds, then automatically reboots to serial mod" & _
    "e"
        '
        'Button4
        '
        Me.Button4.AutoSize = True
        Me.Button4.Location = New System.Drawing.Point(16, 338)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(230, 26)
        Me.Button4.TabIndex = 1
        Me.Button4.Text = "Send MSM Command To Scanner "
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Location = New System.Drawing.Point(16, 395)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(483, 16)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "A USB Cable connection is required for the scanner to go into Mass Storage mode"
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label5.Location = New System.Drawing.Point(572, 342)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(36, 16)
        Me.Label5.TabIndex = 5
        '
        'TextBox_FrmSelectScanner
        '
        Me.TextBox_FrmSelectScanner.Location = New System.Drawing.Point(385, 340)
        Me.TextBox_FrmSelectScanner.MaxLength = 3
        Me.TextBox_FrmSelectScanner.Name = "TextBox_FrmSelectScanner"
        Me.TextBox_FrmSelectScanner.Size = New System.Drawing.Size(39, 22)
        Me.TextBox_FrmSelectScanner.TabIndex = 3
        '
        'DataGridView14
        '
        Me.DataGridView14.AllowUserToAddRows = False
        Me.DataGridView14.AllowUserToDeleteRows = False
        Me.DataGridView14.AllowUserToResizeRows = False
        Me.DataGridView14.BackgroundColor = System.Drawing.SystemColors.ControlLight
        Me.DataGridView14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView14.CellBorderStyle = System.Windows.Forms.DataGridViewCellBorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView14.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView14.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView14.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView14.EnableHeadersVisualStyles = False
        Me.DataGridView14.GridColor = System.Drawing.Color.FromArgb(CType(CType(208, Byte), Integer), CType(CType(215, Byte), Integer), CType(CType(229, Byte), Integer))
        Me.DataGridView14.Location = New System.Drawing.Point(16, 16)
        Me.DataGridView14.MultiSelect = False
        Me.DataGridView14.Name = "DataGridView14"
        Me.DataGridView14.ReadOnly = True
        Me.DataGridView14.RowHeadersVisible = False
        Me.DataGridView14.RowHeadersWidth = 20
        Me.DataGridView14.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView14.RowTemplate.Height = 18
        Me.DataGridView14.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView14.ShowRowErrors = False
        Me.DataGridView14.Size = New System.Drawing.Size(774, 301)
        Me.DataGridView14.StandardTab = True
        Me.DataGridView14.TabIndex = 0
        '
        'DmCheckBox1
        '
        Me.DmCheckBox1.AutoSize = True
        Me.DmCheckBox1.Location = New System.Drawing.Point(625, 341)
        Me.DmCheckBox1.Name = "DmCheckBox1"
        Me.DmCheckBox1.Size = New System.Drawing.Size(80, 20)
        Me.DmCheckBox1.TabIndex = 6
        Me.DmCheckBox1.Text = "All Drives"
        Me.DmCheckBox1.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Location = New System.Drawing.Point(438, 342)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(127, 16)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Seconds Remaining:"
        '
        'FrmSelectScanner_C
        '
        Me.AcceptButton = Me.Button3
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.Button2
        Me.ClientSize = New System.Drawing.Size(798, 413)
        Me.ControlBox = False
        Me.Controls.Add(Me.DmCheckBox1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox_FrmSelectScanner)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.DataGridView14)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSelectScanner_C"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Read From Scanner"
        CType(Me.DataGridView14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Button2 As DMButton
    Public WithEvents Button3 As DMButton
    Public WithEvents DataGridView14 As DataGridView
    Public WithEvents Button1 As DMButton
    Friend WithEvents TextBox_FrmSelectScanner As DMTextBox
    Friend WithEvents Label1 As DMLabel
    Friend WithEvents Label2 As DMLabel
    Public WithEvents Button4 As DMButton
    Friend WithEvents Label3 As DMLabel
    Friend WithEvents Timer1 As Timer
    Friend WithEvents Label5 As DMLabel
    Friend WithEvents DmCheckBox1 As DMCheckBox
    Friend WithEvents Label4 As DMLabel
End Class
