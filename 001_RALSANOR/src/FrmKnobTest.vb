''' <summary>
''' A form that closes when Escape is pressed and sizes KnobType33 from a horizontal track bar,
''' holding the bar at 30 or more and showing its value in Label5.
''' </summary>
Public Class FrmKnobTest

    Private Sub Form1_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown

        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If

    End Sub

    Private Sub MyTrackBarAudioHortizontal1_ValueChanged(sender As Object, e As EventArgs) Handles MyTrackBarAudioHortizontal1.ValueChanged

        ' Values under 30 are pushed back up to 30, so the knob is never drawn smaller than 30 by
        ' 30.
        If MyTrackBarAudioHortizontal1.Value < 30 Then

            MyTrackBarAudioHortizontal1.Value = 30

        End If

        ' Width and height both take the bar value, keeping the knob square; a value of 45 gives a
        ' 45 by 45 size.
        KnobType33.Size = New Size(MyTrackBarAudioHortizontal1.Value, MyTrackBarAudioHortizontal1.Value)
        Label5.Text = MyTrackBarAudioHortizontal1.Value.ToString

    End Sub

    Private Sub KnobType52_Load(sender As Object, e As EventArgs)

    End Sub

    Private Sub MyTrackBarAudioHortizontal1_Load(sender As Object, e As EventArgs)

    End Sub
End Class
