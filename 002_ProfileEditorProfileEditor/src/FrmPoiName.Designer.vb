<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmPoiName
    Inherits BaseForm

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        button2 = New DMButton()
        button1 = New DMButton()
        label1 = New DMLabel()
        FileNameTextBox = New DMTextBox()
        SuspendLayout()
        ' 
        ' button2
        ' 
        button2.DialogResult = DialogResult.Cancel
        button2.Location = New Point(447, 88)
        button2.Name = "button2"
        button2.Size = New Size(75, 28)
        button2.TabIndex = 7
        button2.Text = "&Cancel"
        button2.UseVisualStyleBackColor = True
        ' 
        ' button1
        ' 
        button1.Location = New Point(366, 88)
        button1.Name = "button1"
        button1.Size = New Size(75, 28)
        button1.TabIndex = 6
        button1.Text = "&OK"
        button1.UseVisualStyleBackColor = True
        ' 
        ' label1
        ' 
        label1.AutoSize = True
        label1.Location = New Point(26, 18)
        label1.Name = "label1"
        label1.Size = New Size(129, 16)
        label1.TabIndex = 4
        label1.Text = "Enter Location Name"
        ' 
        ' FileNameTextBox
        ' 
        FileNameTextBox.Location = New Point(28, 49)
        FileNameTextBox.Margin = New Padding(3, 4, 3, 4)
        FileNameTextBox.MaxLength = 31
        FileNameTextBox.Name = "FileNameTextBox"
        FileNameTextBox.Size = New Size(494, 22)
        FileNameTextBox.TabIndex = 5
        ' 
        ' FrmInputPoiName
        ' 
        AcceptButton = button1
        AutoScaleMode = AutoScaleMode.None
        CancelButton = button2
        ClientSize = New Size(546, 136)
        ControlBox = False
        Controls.Add(button2)
        Controls.Add(button1)
        Controls.Add(label1)
        Controls.Add(FileNameTextBox)
        Font = New Font("Arial", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        MaximizeBox = False
        MinimizeBox = False
        Name = "FrmInputPoiName"
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        Text = "POI Name"
        ResumeLayout(False)
        PerformLayout()
    End Sub
    Private WithEvents button2 As DMButton
    Private WithEvents button1 As DMButton
    Private WithEvents label1 As DMLabel
    Friend WithEvents FileNameTextBox As DMTextBox
End Class
