''' <summary>
''' Graph of the signal strength the scanner reports (ScannerData1.Rssi1 and Rssi2, 0 to 1023),
''' sampled five times a second over the last minute. It keeps its own colours in dark mode.
''' </summary>
Public Class FrmGraphs

    Private ReadOnly _Rssi1 As New List(Of Integer)
    Private ReadOnly _Rssi2 As New List(Of Integer)
    Private Const Samples As Integer = 300

    Private Sub FrmGraphs_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        DoubleBuffered = True
        BackColor = Color.Black
        Timer1.Start()
    End Sub

    Private Shared Sub Add(List As List(Of Integer), Value As String)
        Dim v As Integer
        If Not Integer.TryParse(Value, v) Then v = 0
        List.Add(Math.Max(0, Math.Min(1023, v)))
        If List.Count > Samples Then List.RemoveAt(0)
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Add(_Rssi1, ScannerData1.Rssi1)
        Add(_Rssi2, ScannerData1.Rssi2)
        Invalidate()
    End Sub

    Private Sub FrmGraphs_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Dim Area As Rectangle = ClientRectangle
        Area.Inflate(-10, -10)
        Using Grid As New Pen(Color.FromArgb(60, 60, 60))
            For i As Integer = 0 To 4
                Dim y As Integer = Area.Bottom - i * Area.Height \ 4
                e.Graphics.DrawLine(Grid, Area.Left, y, Area.Right, y)
            Next
        End Using
        Plot(e.Graphics, Area, _Rssi1, Color.Lime)
        Plot(e.Graphics, Area, _Rssi2, Color.Orange)
    End Sub

    Private Shared Sub Plot(g As Graphics, Area As Rectangle, Values As List(Of Integer), Color As Color)
        If Values.Count < 2 Then Exit Sub
        Dim Points(Values.Count - 1) As Point
        For i As Integer = 0 To Values.Count - 1
            Points(i) = New Point(Area.Left + i * Area.Width \ (Samples - 1), Area.Bottom - Values(i) * Area.Height \ 1023)
        Next
        Using P As New Pen(Color, 2)
            g.DrawLines(P, Points)
        End Using
    End Sub

    Private Sub FrmGraphs_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Invalidate()
    End Sub

End Class
