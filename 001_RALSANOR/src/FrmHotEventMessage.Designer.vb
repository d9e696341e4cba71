Partial Class FrmHotEventMessage
    Inherits BaseForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public WithEvents Label2 As DMLabel
    Public WithEvents Button1 As DMButton
    Public WithEvents Button2 As DMButton
    Public WithEvents TextBox1 As DMTextBox
    Public WithEvents Label1 As DMLabel
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Label1 = New DMLabel()
        TextBox1 = New DMTextBox()
        Button2 = New DMButton()
        Label2 = New DMLabel()
        Button1 = New DMButton()
        SuspendLayout()
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Location = New Point(16, 22)
        Label1.Name = "Label1"
        Label1.Size = New Size(110, 14)
        Label1.TabIndex = 0
        Label1.Text = "Hot Event Description"
        Label1.TextAlign = ContentAlignment.MiddleLeft
        ' 
        ' TextBox1
        ' 
        TextBox1.Location = New Point(16, 41)
        TextBox1.MaxLength = 100
        TextBox1.Name = "TextBox1"
        TextBox1.Size = New Size(376, 20)
        TextBox1.TabIndex = 1
        ' 
        ' Button2
        ' 
        Button2.Location = New Point(221, 80)
        Button2.Name = "Button2"
        Button2.Size = New Size(75, 24)
        Button2.TabIndex = 3
        Button2.Text = "OK"
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.Location = New Point(306, 84)
        Label2.Name = "Label2"
        Label2.Size = New Size(85, 14)
        Label2.TabIndex = 4
        Label2.Text = "12 Hour Timeout"
        Label2.TextAlign = ContentAlignment.MiddleLeft
        ' 
        ' Button1
        ' 
        Button1.DialogResult = DialogResult.Cancel
        Button1.Location = New Point(108, 80)
        Button1.Name = "Button1"
        Button1.Size = New Size(75, 24)
        Button1.TabIndex = 2
        Button1.Text = "Cancel"
        ' 
        ' FrmHotEventMessage
        ' 
        AcceptButton = Button2
        AutoScaleMode = AutoScaleMode.None
        CancelButton = Button1
        ClientSize = New Size(408, 116)
        ControlBox = False
        Controls.Add(Button1)
        Controls.Add(Label2)
        Controls.Add(Label1)
        Controls.Add(Button2)
        Controls.Add(TextBox1)
        Font = New Font("Arial", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        MaximizeBox = False
        MinimizeBox = False
        Name = "FrmHotEventMessage"
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        Text = "Hot Event"
        ResumeLayout(False)
        PerformLayout()
    End Sub

End Class
