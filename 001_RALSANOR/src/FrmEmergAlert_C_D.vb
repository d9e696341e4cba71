Option Compare Text

''' <summary>
''' Picks an alert as a pair of values: for a tone alert the tone (Off, 1 to 9) and its level
''' (Auto, 1 to 15); for an alert light (the caller's Text says "Light") the colour and the
''' pattern. Tag brings the current "first,second" value in; on OK the caller reads ComboBox1 and
''' ComboBox2.
''' </summary>
Public Class FrmEmergAlert_C_D

    Private Sub FrmEmergAlert_C_D_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        If Text.Contains("Light") Then
            Label1.Text = "Color"
            Label2.Text = "Pattern"
            ComboBox1.Items.AddRange(New String() {"Off", "Blue", "Red", "Magenta", "Green", "Cyan", "Yellow", "White"})
            ComboBox2.Items.AddRange(New String() {"On", "Slow Blink", "Fast Blink"})
        Else
            ComboBox1.Items.Add("Off")
            For i As Integer = 1 To 9
                ComboBox1.Items.Add(i.ToString)
            Next
            ComboBox2.Items.Add("Auto")
            For i As Integer = 1 To 15
                ComboBox2.Items.Add(i.ToString)
            Next
        End If
        Dim Current() As String = If(Tag Is Nothing OrElse IsDBNull(Tag), String.Empty, Tag.ToString).Split(","c)
        ComboBox1.SelectedItem = Current(0).Trim
        If Current.Length > 1 Then ComboBox2.SelectedItem = Current(1).Trim
        If ComboBox1.SelectedIndex = -1 Then ComboBox1.SelectedIndex = 0
        If ComboBox2.SelectedIndex = -1 Then ComboBox2.SelectedIndex = 0
    End Sub

End Class
