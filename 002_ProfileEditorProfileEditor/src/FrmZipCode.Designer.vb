<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmZipCode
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
        textBox1 = New DMTextBox()
        label1 = New DMLabel()
        SuspendLayout()
        ' 
        ' button2
        ' 
        button2.DialogResult = DialogResult.Cancel
        button2.Location = New Point(447, 88)
        button2.Name = "button2"
        button2.Size = New Size(75, 28)
        button2.TabIndex = 3
        button2.Text = "&Cancel"
        button2.UseVisualStyleBackColor = True
        ' 
        ' button1
        ' 
        button1.Location = New Point(366, 88)
        button1.Name = "button1"
        button1.Size = New Size(75, 28)
        button1.TabIndex = 2
        button1.Text = "&OK"
        button1.UseVisualStyleBackColor = True
        ' 
        ' textBox1
        ' 
        textBox1.Location = New Point(28, 49)
        textBox1.MaxLength = 8
        textBox1.Name = "textBox1"
        textBox1.Size = New Size(494, 22)
        textBox1.TabIndex = 1
        ' 
        ' label1
        ' 
        label1.AutoSize = True
        label1.Location = New Point(26, 18)
        label1.Name = "label1"
        label1.Size = New Size(142, 16)
        label1.TabIndex = 0
        label1.Text = "Enter Zip / Postal Code"
        ' 
        ' FrmZipCode
        ' 
        AcceptButton = button1
        AutoScaleMode = AutoScaleMode.None
        CancelButton = button2
        ClientSize = New Size(546, 136)
        ControlBox = False
        Controls.Add(label1)
        Controls.Add(button2)
        Controls.Add(button1)
        Controls.Add(textBox1)
        Font = New Font("Arial", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        FormBorderStyle = FormBorderStyle.FixedDialog
        Margin = New Padding(4)
        MaximizeBox = False
        MinimizeBox = False
        Name = "FrmZipCode"
        StartPosition = FormStartPosition.CenterParent
        Text = "Zip / Postal Code"
        ResumeLayout(False)
        PerformLayout()
    End Sub
    Private WithEvents button2 As DMButton
    Private WithEvents button1 As DMButton
    Private WithEvents textBox1 As DMTextBox
    Private WithEvents label1 As DMLabel

End Class
