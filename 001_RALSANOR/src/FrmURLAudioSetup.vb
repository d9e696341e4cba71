Option Compare Text

''' <summary>
''' Sets where the scanner is reached over the network when its port is "URL": its IP address
''' (URLDataList(0)) and the UDP port its data and audio come from. A bad address or port is
''' refused and the dialog stays open.
''' </summary>
Public Class FrmURLAudioSetup

    Private Sub FrmURLAudioSetup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        If URLDataList.Count > 0 Then TextBox1.Text = URLDataList(0).ToString
        TextBox2.Text = URLDataUDPScannerPort.ToString
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim Address As Net.IPAddress = Nothing
        Dim Port As Integer
        If Not Net.IPAddress.TryParse(TextBox1.Text.Trim, Address) Then
            DialogResult = DialogResult.None
            Message(Me, "Invalid IP Address", False)
        ElseIf Not Integer.TryParse(TextBox2.Text.Trim, Port) OrElse Port < 1 OrElse Port > 65535 Then
            DialogResult = DialogResult.None
            Message(Me, "The Port Must Be 1 To 65535", False)
        Else
            URLDataList.Clear()
            URLDataList.Add(Address.ToString)
            URLDataUDPScannerPort = Port
        End If
    End Sub

End Class
