<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImportSingleSite_B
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
        Button2 = New DMButton()
        Label2 = New DMLabel()
        Label1 = New DMLabel()
        TextBox1 = New DMTextBox()
        ComboBox1 = New DMComboBox()
        Label3 = New DMLabel()
        Me.SuspendLayout()
        ' 
        ' Button2
        ' 
        Button2.Location = New Point(114, 159)
        Button2.Name = "Button2"
        Button2.Size = New Size(75, 26)
        Button2.TabIndex = 5
        Button2.Text = "OK"
        Button2.UseVisualStyleBackColor = True
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.Location = New Point(16, 99)
        Label2.Name = "Label2"
        Label2.Size = New Size(37, 16)
        Label2.TabIndex = 3
        Label2.Text = "Sites"
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Location = New Point(16, 43)
        Label1.Name = "Label1"
        Label1.Size = New Size(52, 16)
        Label1.TabIndex = 1
        Label1.Text = "System"
        ' 
        ' TextBox1
        ' 
        TextBox1.Location = New Point(16, 65)
        TextBox1.Name = "TextBox1"
        TextBox1.ReadOnly = True
        TextBox1.Size = New Size(266, 22)
        TextBox1.TabIndex = 2
        ' 
        ' ComboBox1
        ' 
        ComboBox1.DropDownStyle = ComboBoxStyle.DropDownList
        ComboBox1.FormattingEnabled = True
        ComboBox1.Location = New Point(16, 120)
        ComboBox1.Name = "ComboBox1"
        ComboBox1.Size = New Size(266, 24)
        ComboBox1.TabIndex = 4
        ' 
        ' Label3
        ' 
        Label3.AutoSize = True
        Label3.Location = New Point(16, 16)
        Label3.Name = "Label3"
        Label3.Size = New Size(213, 16)
        Label3.TabIndex = 0
        Label3.Text = "Select Site For Single Site Scanner"
        ' 
        ' FrmImportSingleSite_B
        ' 
        AcceptButton = Button2
        AutoScaleMode = AutoScaleMode.None
        ClientSize = New Size(298, 196)
        ControlBox = False
        Controls.Add(Label3)
        Controls.Add(TextBox1)
        Controls.Add(Label1)
        Controls.Add(Label2)
        Controls.Add(Button2)
        Controls.Add(ComboBox1)
        Font = New Font("Arial", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        FormBorderStyle = FormBorderStyle.FixedSingle
        KeyPreview = True
        MaximizeBox = False
        MinimizeBox = False
        Name = "FrmImportSingleSite_B"
        ShowIcon = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        Text = "Select Site"
        ResumeLayout(False)
        PerformLayout()
    End Sub
    Public WithEvents Button2 As DMButton
    Public WithEvents Label2 As DMLabel
    Public WithEvents Label1 As DMLabel
    Public WithEvents TextBox1 As DMTextBox
    Public WithEvents ComboBox1 As DMComboBox
    Public WithEvents Label3 As DMLabel
End Class
