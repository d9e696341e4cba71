''' <summary>
''' Dialog that shows Message for editing; the caller sets Message before showing it, then reads Tag
''' or Message after it closes to learn which button was used.
''' </summary>
Public Class FrmHotEventMessage
    Inherits BaseForm

    Public Message As String
    Public ClientAddress As String
    Public TimeRestart As String

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub FrmServerActions_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

        Common_PS_RF.SetFormIcon(Me)

        ' A null or empty Message leaves the text box as it is.
        If Not String.IsNullOrEmpty(Message) Then
            TextBox1.Text = Message.Trim()
        End If
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        ' Tag "1" marks this close, since Button2 never sets Tag.
        Tag = "1"
        Close()
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        ' Only this path writes the edited text back to Message.
        Message = TextBox1.Text.Trim()

        Me.Close()
    End Sub

End Class
