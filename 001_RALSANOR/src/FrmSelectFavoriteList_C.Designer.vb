<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmSelectFavoriteList_C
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
        Button2 = New DMButton()
        Button3 = New DMButton()
        Label1 = New DMLabel()
        ListBox1 = New DMListBox()
        CheckBox1 = New DMCheckBox()
        SuspendLayout()
        ' 
        ' Button2
        ' 
        Button2.DialogResult = DialogResult.Cancel
        Button2.Location = New Point(297, 299)
        Button2.Name = "Button2"
        Button2.Size = New Size(75, 26)
        Button2.TabIndex = 3
        Button2.Text = "Cancel"
        Button2.UseVisualStyleBackColor = True
        ' 
        ' Button3
        ' 
        Button3.DialogResult = DialogResult.OK
        Button3.Location = New Point(391, 299)
        Button3.Name = "Button3"
        Button3.Size = New Size(75, 26)
        Button3.TabIndex = 4
        Button3.Text = "OK"
        Button3.UseVisualStyleBackColor = True
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Location = New Point(16, 16)
        Label1.Name = "Label1"
        Label1.Size = New Size(59, 16)
        Label1.TabIndex = 0
        Label1.Text = "Favorites"
        ' 
        ' ListBox1
        ' 
        ListBox1.FormattingEnabled = True
        ListBox1.ItemHeight = 16
        ListBox1.Location = New Point(16, 36)
        ListBox1.Name = "ListBox1"
        ListBox1.Size = New Size(450, 244)
        ListBox1.TabIndex = 1
        ' 
        ' CheckBox1
        ' 
        CheckBox1.AutoSize = True
        CheckBox1.Location = New Point(16, 302)
        CheckBox1.Name = "CheckBox1"
        CheckBox1.Size = New Size(125, 20)
        CheckBox1.TabIndex = 2
        CheckBox1.Text = "New Favorite List"
        CheckBox1.UseVisualStyleBackColor = True
        ' 
        ' FrmSelectFavoriteList_C
        ' 
        AcceptButton = Button3
        AutoScaleMode = AutoScaleMode.None
        CancelButton = Button2
        ClientSize = New Size(483, 337)
        ControlBox = False
        Controls.Add(CheckBox1)
        Controls.Add(ListBox1)
        Controls.Add(Label1)
        Controls.Add(Button3)
        Controls.Add(Button2)
        Font = New Font("Arial", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        FormBorderStyle = FormBorderStyle.FixedSingle
        MaximizeBox = False
        MinimizeBox = False
        Name = "FrmSelectFavoriteList_C"
        ShowIcon = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        Text = "Select Favorite List"
        ResumeLayout(False)
        PerformLayout()
    End Sub

    Public WithEvents Button2 As DMButton
    Public WithEvents Button3 As DMButton
    Friend WithEvents Label1 As DMLabel
    Friend WithEvents ListBox1 As DMListBox
    Friend WithEvents CheckBox1 As DMCheckBox
End Class
