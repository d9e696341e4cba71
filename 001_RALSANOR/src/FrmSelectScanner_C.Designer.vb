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
        components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle14 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Button2 = New DMButton()
        Button3 = New DMButton()
        Button1 = New DMButton()
        Label1 = New DMLabel()
        Label2 = New DMLabel()
        Button4 = New DMButton()
        Label3 = New DMLabel()
        Label4 = New DMLabel()
        Timer1 = New Timer(components)
        Label5 = New DMLabel()
        TextBox_FrmSelectScanner = New MyTextBox_C()
        DataGridView14 = New MyDataGridView()
        DmCheckBox1 = New DMCheckBox()
        CType(DataGridView14, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' Button2
        ' 
        Button2.DialogResult = DialogResult.Cancel
        Button2.Location = New Point(614, 384)
        Button2.Name = "Button2"
        Button2.Size = New Size(75, 26)
        Button2.TabIndex = 10
        Button2.Text = "Cancel"
        Button2.UseVisualStyleBackColor = True
        ' 
        ' Button3
        ' 
        Button3.DialogResult = DialogResult.OK
        Button3.Location = New Point(715, 384)
        Button3.Name = "Button3"
        Button3.Size = New Size(75, 26)
        Button3.TabIndex = 11
        Button3.Text = "OK"
        Button3.UseVisualStyleBackColor = True
        ' 
        ' Button1
        ' 
        Button1.Location = New Point(715, 338)
        Button1.Name = "Button1"
        Button1.Size = New Size(75, 26)
        Button1.TabIndex = 7
        Button1.Text = "Refresh"
        Button1.UseVisualStyleBackColor = True
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Location = New Point(259, 342)
        Label1.Name = "Label1"
        Label1.Size = New Size(117, 16)
        Label1.TabIndex = 2
        Label1.Text = "Seconds (1 to 999)"
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.BackColor = SystemColors.Control
        Label2.Location = New Point(16, 374)
        Label2.Name = "Label2"
        Label2.Size = New Size(503, 16)
        Label2.TabIndex = 8
        Label2.Text = "Go to Mass Storage Mode for nnn seconds, then automatically reboots to serial mode"
        ' 
        ' Button4
        ' 
        Button4.AutoSize = True
        Button4.Location = New Point(16, 338)
        Button4.Name = "Button4"
        Button4.Size = New Size(230, 26)
        Button4.TabIndex = 1
        Button4.Text = "Send MSM Command To Scanner "
        Button4.UseVisualStyleBackColor = True
        ' 
        ' Label3
        ' 
        Label3.AutoSize = True
        Label3.BackColor = SystemColors.Control
        Label3.Location = New Point(16, 395)
        Label3.Name = "Label3"
        Label3.Size = New Size(483, 16)
        Label3.TabIndex = 9
        Label3.Text = "A USB Cable connection is required for the scanner to go into Mass Storage mode"
        ' 
        ' Label4
        ' 
        Label4.AutoSize = True
        Label4.BackColor = SystemColors.Control
        Label4.Location = New Point(438, 342)
        Label4.Name = "Label4"
        Label4.Size = New Size(127, 16)
        Label4.TabIndex = 4
        Label4.Text = "Seconds Remaining:"
        ' 
        ' Timer1
        ' 
        Timer1.Interval = 1000
        ' 
        ' Label5
        ' 
        Label5.BackColor = SystemColors.Control
        Label5.BorderStyle = BorderStyle.Fixed3D
        Label5.Location = New Point(572, 342)
        Label5.Name = "Label5"
        Label5.Size = New Size(36, 16)
        Label5.TabIndex = 5
        ' 
        ' TextBox_FrmSelectScanner
        ' 
        TextBox_FrmSelectScanner.Location = New Point(385, 340)
        TextBox_FrmSelectScanner.MaxLength = 3
        TextBox_FrmSelectScanner.Name = "TextBox_FrmSelectScanner"
        TextBox_FrmSelectScanner.Size = New Size(39, 22)
        TextBox_FrmSelectScanner.TabIndex = 3
        ' 
        ' DataGridView14
        ' 
        DataGridView14.AllowUserToAddRows = False
        DataGridView14.AllowUserToDeleteRows = False
        DataGridView14.AllowUserToResizeRows = False
        DataGridView14.BackgroundColor = SystemColors.ControlLight
        DataGridView14.BorderStyle = BorderStyle.Fixed3D
        DataGridView14.CellBorderStyle = DataGridViewCellBorderStyle.None
        DataGridViewCellStyle14.Alignment = DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = SystemColors.Control
        DataGridViewCellStyle14.Font = New Font("Arial", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle14.ForeColor = SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = SystemColors.Control
        DataGridViewCellStyle14.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = DataGridViewTriState.True
        DataGridView14.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        DataGridView14.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridView14.DisableSelectionChange = False
        DataGridView14.EditMode = DataGridViewEditMode.EditOnEnter
        DataGridView14.EnableHeadersVisualStyles = False
        DataGridView14.EnablePaint = True
        DataGridView14.GridColor = Color.FromArgb(CByte(208), CByte(215), CByte(229))
        DataGridView14.Location = New Point(16, 16)
        DataGridView14.MultiSelect = False
        DataGridView14.Name = "DataGridView14"
        DataGridView14.ReadOnly = True
        DataGridView14.RowHeadersVisible = False
        DataGridView14.RowHeadersWidth = 20
        DataGridView14.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridView14.RowTemplate.Height = 18
        DataGridView14.SelectionMode = DataGridViewSelectionMode.FullRowSelect
        DataGridView14.ShowRowErrors = False
        DataGridView14.Size = New Size(774, 301)
        DataGridView14.StandardTab = True
        DataGridView14.TabIndex = 0
        ' 
        ' DmCheckBox1
        ' 
        DmCheckBox1.AutoSize = True
        DmCheckBox1.Location = New Point(625, 341)
        DmCheckBox1.Name = "DmCheckBox1"
        DmCheckBox1.Size = New Size(80, 20)
        DmCheckBox1.TabIndex = 6
        DmCheckBox1.Text = "All Drives"
        DmCheckBox1.UseVisualStyleBackColor = True
        ' 
        ' FrmSelectScanner_C
        ' 
        AcceptButton = Button3
        AutoScaleMode = AutoScaleMode.None
        CancelButton = Button2
        ClientSize = New Size(800, 413)
        ControlBox = False
        Controls.Add(DmCheckBox1)
        Controls.Add(Label5)
        Controls.Add(Label4)
        Controls.Add(Label3)
        Controls.Add(Button4)
        Controls.Add(Label2)
        Controls.Add(Label1)
        Controls.Add(TextBox_FrmSelectScanner)
        Controls.Add(Button1)
        Controls.Add(DataGridView14)
        Controls.Add(Button3)
        Controls.Add(Button2)
        Font = New Font("Arial", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        FormBorderStyle = FormBorderStyle.FixedSingle
        MaximizeBox = False
        MinimizeBox = False
        Name = "FrmSelectScanner_C"
        ShowIcon = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        Text = "Read From Scanner"
        CType(DataGridView14, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Public WithEvents Button2 As DMButton
    Public WithEvents Button3 As DMButton
    Public WithEvents DataGridView14 As MyDataGridView
    Public WithEvents Button1 As DMButton
    Friend WithEvents TextBox_FrmSelectScanner As MyTextBox_C
    Friend WithEvents Label1 As DMLabel
    Friend WithEvents Label2 As DMLabel
    Public WithEvents Button4 As DMButton
    Friend WithEvents Label3 As DMLabel
    Friend WithEvents Label4 As DMLabel
    Friend WithEvents Timer1 As Timer
    Friend WithEvents Label5 As DMLabel
    Friend WithEvents DmCheckBox1 As DMCheckBox
End Class
