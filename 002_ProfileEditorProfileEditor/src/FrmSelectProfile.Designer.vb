<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSelectProfile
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
    Private WithEvents Cancel_Button As DMButton

    'Required by the Program Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Program Designer
    'It can be modified using the Program Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Delete_Button = New Profile_Editor.ProfileEditor.DMButton()
        Me.Cancel_Button = New Profile_Editor.ProfileEditor.DMButton()
        Me.Ok_Button = New Profile_Editor.ProfileEditor.DMButton()
        Me.ListBox = New Profile_Editor.ProfileEditor.DMListBox()
        Me.ChangeFolder_Button = New Profile_Editor.ProfileEditor.DMButton()
        Me.TextBoxProfileFolder = New Profile_Editor.ProfileEditor.DMTextBox()
        Me.Label2 = New Profile_Editor.ProfileEditor.DMLabel()
        Me.CreateButton = New Profile_Editor.ProfileEditor.DMButton()
        Me.SuspendLayout()
        '
        'Delete_Button
        '
        Me.Delete_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Delete_Button.Location = New System.Drawing.Point(150, 330)
        Me.Delete_Button.Name = "Delete_Button"
        Me.Delete_Button.Size = New System.Drawing.Size(109, 28)
        Me.Delete_Button.TabIndex = 5
        Me.Delete_Button.Text = "Delete Profile"
        Me.Delete_Button.UseVisualStyleBackColor = True
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(543, 330)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(75, 28)
        Me.Cancel_Button.TabIndex = 7
        Me.Cancel_Button.Text = "&Cancel"
        Me.Cancel_Button.UseVisualStyleBackColor = True
        '
        'Ok_Button
        '
        Me.Ok_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Ok_Button.Location = New System.Drawing.Point(462, 330)
        Me.Ok_Button.Name = "Ok_Button"
        Me.Ok_Button.Size = New System.Drawing.Size(75, 28)
        Me.Ok_Button.TabIndex = 6
        Me.Ok_Button.Text = "&OK"
        Me.Ok_Button.UseVisualStyleBackColor = True
        '
        'ListBox
        '
        Me.ListBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListBox.FormattingEnabled = True
        Me.ListBox.ItemHeight = 16
        Me.ListBox.Location = New System.Drawing.Point(12, 16)
        Me.ListBox.Name = "ListBox"
        Me.ListBox.Size = New System.Drawing.Size(607, 244)
        Me.ListBox.TabIndex = 0
        '
        'ChangeFolder_Button
        '
        Me.ChangeFolder_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ChangeFolder_Button.Location = New System.Drawing.Point(588, 292)
        Me.ChangeFolder_Button.Name = "ChangeFolder_Button"
        Me.ChangeFolder_Button.Size = New System.Drawing.Size(31, 23)
        Me.ChangeFolder_Button.TabIndex = 3
        Me.ChangeFolder_Button.Text = "..."
        Me.ChangeFolder_Button.UseVisualStyleBackColor = True
        '
        'TextBoxProfileFolder
        '
        Me.TextBoxProfileFolder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxProfileFolder.Location = New System.Drawing.Point(12, 292)
        Me.TextBoxProfileFolder.Name = "TextBoxProfileFolder"
        Me.TextBoxProfileFolder.ReadOnly = True
        Me.TextBoxProfileFolder.Size = New System.Drawing.Size(567, 22)
        Me.TextBoxProfileFolder.TabIndex = 2
        Me.TextBoxProfileFolder.TabStop = False
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 273)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Folder"
        '
        'CreateButton
        '
        Me.CreateButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.CreateButton.Location = New System.Drawing.Point(12, 330)
        Me.CreateButton.Name = "CreateButton"
        Me.CreateButton.Size = New System.Drawing.Size(132, 28)
        Me.CreateButton.TabIndex = 4
        Me.CreateButton.Text = "Create New Profile"
        Me.CreateButton.UseVisualStyleBackColor = True
        '
        'FrmSelectProfile
        '
        Me.AcceptButton = Me.Ok_Button
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(631, 371)
        Me.ControlBox = False
        Me.Controls.Add(Me.CreateButton)
        Me.Controls.Add(Me.Cancel_Button)
        Me.Controls.Add(Me.Ok_Button)
        Me.Controls.Add(Me.ChangeFolder_Button)
        Me.Controls.Add(Me.TextBoxProfileFolder)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Delete_Button)
        Me.Controls.Add(Me.ListBox)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSelectProfile"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select Profile"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents Delete_Button As DMButton
    Private WithEvents Ok_Button As DMButton
    Private WithEvents ChangeFolder_Button As DMButton
    Public WithEvents TextBoxProfileFolder As DMTextBox
    Private WithEvents Label2 As DMLabel
    Private WithEvents CreateButton As DMButton
    Private WithEvents ListBox As DMListBox
End Class
