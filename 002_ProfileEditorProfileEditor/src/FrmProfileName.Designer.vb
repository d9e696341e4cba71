<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmProfileName
    Inherits BaseForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso Not components Is Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Program Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Program Designer
    'It can be modified using the Program Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.button2 = New Profile_Editor.ProfileEditor.DMButton()
        Me.button1 = New Profile_Editor.ProfileEditor.DMButton()
        Me.TextBoxProfileName = New Profile_Editor.ProfileEditor.DMTextBox()
        Me.label1 = New Profile_Editor.ProfileEditor.DMLabel()
        Me.ChangeFolder_Button = New Profile_Editor.ProfileEditor.DMButton()
        Me.TextBoxProfileFolder = New Profile_Editor.ProfileEditor.DMTextBox()
        Me.Label2 = New Profile_Editor.ProfileEditor.DMLabel()
        Me.SuspendLayout()
        '
        'button2
        '
        Me.button2.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.button2.Location = New System.Drawing.Point(447, 162)
        Me.button2.Name = "button2"
        Me.button2.Size = New System.Drawing.Size(75, 28)
        Me.button2.TabIndex = 6
        Me.button2.Text = "&Cancel"
        Me.button2.UseVisualStyleBackColor = True
        '
        'button1
        '
        Me.button1.Location = New System.Drawing.Point(366, 162)
        Me.button1.Name = "button1"
        Me.button1.Size = New System.Drawing.Size(75, 28)
        Me.button1.TabIndex = 5
        Me.button1.Text = "&OK"
        Me.button1.UseVisualStyleBackColor = True
        '
        'TextBoxProfileName
        '
        Me.TextBoxProfileName.Location = New System.Drawing.Point(28, 49)
        Me.TextBoxProfileName.MaxLength = 31
        Me.TextBoxProfileName.Name = "TextBoxProfileName"
        Me.TextBoxProfileName.Size = New System.Drawing.Size(494, 22)
        Me.TextBoxProfileName.TabIndex = 1
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(26, 18)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(145, 16)
        Me.label1.TabIndex = 0
        Me.label1.Text = "Enter New Profile Name"
        '
        'ChangeFolder_Button
        '
        Me.ChangeFolder_Button.Location = New System.Drawing.Point(491, 112)
        Me.ChangeFolder_Button.Name = "ChangeFolder_Button"
        Me.ChangeFolder_Button.Size = New System.Drawing.Size(31, 23)
        Me.ChangeFolder_Button.TabIndex = 4
        Me.ChangeFolder_Button.Text = "..."
        Me.ChangeFolder_Button.UseVisualStyleBackColor = True
        '
        'TextBoxProfileFolder
        '
        Me.TextBoxProfileFolder.Location = New System.Drawing.Point(29, 112)
        Me.TextBoxProfileFolder.Name = "TextBoxProfileFolder"
        Me.TextBoxProfileFolder.ReadOnly = True
        Me.TextBoxProfileFolder.Size = New System.Drawing.Size(456, 22)
        Me.TextBoxProfileFolder.TabIndex = 3
        Me.TextBoxProfileFolder.TabStop = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(26, 93)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Folder"
        '
        'FrmProfileName
        '
        Me.AcceptButton = Me.button1
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.button2
        Me.ClientSize = New System.Drawing.Size(546, 202)
        Me.ControlBox = False
        Me.Controls.Add(Me.ChangeFolder_Button)
        Me.Controls.Add(Me.TextBoxProfileFolder)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.label1)
        Me.Controls.Add(Me.button2)
        Me.Controls.Add(Me.button1)
        Me.Controls.Add(Me.TextBoxProfileName)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmProfileName"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Profile Name"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents button2 As DMButton
    Private WithEvents button1 As DMButton
    Private WithEvents label1 As DMLabel
    Private WithEvents ChangeFolder_Button As DMButton
    Private WithEvents Label2 As DMLabel
    Public WithEvents TextBoxProfileName As DMTextBox
    Public WithEvents TextBoxProfileFolder As DMTextBox
End Class
