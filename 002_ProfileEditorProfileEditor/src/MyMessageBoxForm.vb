''' <summary>
''' The form behind MyMessageBox: an icon, the message and one button for each answer.
''' </summary>
Public Class MyMessageBoxForm
    Inherits BaseForm

    Private ReadOnly PictureBoxIcon As New PictureBox
    Private ReadOnly LabelText As New Label
    Private ReadOnly PanelButtons As New FlowLayoutPanel

    Public Sub New(text As String, caption As String, buttons As MessageBoxButtons, icon As MessageBoxIcon)
        MyBase.New()
        Me.Text = caption
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        StartPosition = FormStartPosition.CenterParent

        Dim image As Icon = Nothing
        Select Case icon
            Case MessageBoxIcon.Question : image = SystemIcons.Question
            Case MessageBoxIcon.Exclamation : image = SystemIcons.Exclamation
            Case MessageBoxIcon.Information : image = SystemIcons.Information
            Case MessageBoxIcon.Error : image = SystemIcons.Error
        End Select
        PictureBoxIcon.Size = New Size(32, 32)
        PictureBoxIcon.Location = New Point(12, 12)
        If image IsNot Nothing Then PictureBoxIcon.Image = image.ToBitmap() Else PictureBoxIcon.Visible = False

        LabelText.AutoSize = True
        LabelText.MaximumSize = New Size(400, 0)
        LabelText.Text = text
        LabelText.Location = New Point(If(image Is Nothing, 12, 56), 12)

        Dim answers As DialogResult()
        Select Case buttons
            Case MessageBoxButtons.OKCancel : answers = {DialogResult.OK, DialogResult.Cancel}
            Case MessageBoxButtons.AbortRetryIgnore : answers = {DialogResult.Abort, DialogResult.Retry, DialogResult.Ignore}
            Case MessageBoxButtons.YesNoCancel : answers = {DialogResult.Yes, DialogResult.No, DialogResult.Cancel}
            Case MessageBoxButtons.YesNo : answers = {DialogResult.Yes, DialogResult.No}
            Case MessageBoxButtons.RetryCancel : answers = {DialogResult.Retry, DialogResult.Cancel}
            Case Else : answers = {DialogResult.OK}
        End Select

        PanelButtons.AutoSize = True
        PanelButtons.WrapContents = False
        For Each answer In answers
            Dim b As New Button With {.Text = answer.ToString, .DialogResult = answer, .Name = "Button" & answer.ToString}
            PanelButtons.Controls.Add(b)
            If AcceptButton Is Nothing Then AcceptButton = b
            If answer = DialogResult.Cancel OrElse (answers.Length = 2 AndAlso answer = DialogResult.No) Then CancelButton = b
        Next
        If answers.Length = 1 Then CancelButton = AcceptButton

        Controls.Add(PictureBoxIcon)
        Controls.Add(LabelText)
        Controls.Add(PanelButtons)
        PanelButtons.Location = New Point(12, Math.Max(PictureBoxIcon.Bottom, LabelText.Top + LabelText.PreferredSize.Height) + 16)
        ClientSize = New Size(Math.Max(LabelText.Left + LabelText.PreferredSize.Width, PanelButtons.Left + PanelButtons.PreferredSize.Width) + 12,
                              PanelButtons.Top + PanelButtons.PreferredSize.Height + 12)
    End Sub

End Class
