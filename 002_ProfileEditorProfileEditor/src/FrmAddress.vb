''' <summary>
''' Asks for a street address to look up the location of.
''' </summary>
Public Class FrmAddress
    Inherits BaseForm

    Friend WithEvents textBox1 As DMTextBox
    Private WithEvents label1 As DMLabel
    Private WithEvents button1 As DMButton
    Private WithEvents button2 As DMButton

    Public Sub New()
        label1 = New DMLabel With {.Text = "Address", .Location = New Point(12, 15), .AutoSize = True}
        textBox1 = New DMTextBox With {.Name = "textBox1", .Location = New Point(80, 12), .Size = New Size(440, 22)}
        button1 = New DMButton With {.Name = "button1", .Text = "&OK", .Location = New Point(364, 48), .Size = New Size(75, 28), .DialogResult = DialogResult.OK}
        button2 = New DMButton With {.Name = "button2", .Text = "&Cancel", .Location = New Point(445, 48), .Size = New Size(75, 28), .DialogResult = DialogResult.Cancel}
        Controls.AddRange(New Control() {label1, textBox1, button1, button2})
        AcceptButton = button1
        CancelButton = button2
        ClientSize = New Size(534, 88)
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent
        Text = "Address"
    End Sub

End Class
