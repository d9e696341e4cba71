Option Compare Text

''' <summary>
''' Band scope page of the main window. While running, it samples the frequency and signal
''' strength that the scanner's poll replies (PWR) leave in ScannerData1 as the scanner searches,
''' and draws the strongest level heard on each frequency across the range covered so far. The
''' custom search ranges the scanner sweeps are read and set with FrmBandScopeCustomSearch.
''' </summary>
Public Class DynamicBandScope

    ''' <summary>
    ''' Strongest level (0 to 100) seen per frequency in Hz, kept sorted by frequency.
    ''' </summary>
    Private ReadOnly _Levels As New SortedDictionary(Of Long, Integer)

    ''' <summary>The frequencies heard with the squelch open (GLG), drawn in the squelch colour.</summary>
    Private ReadOnly _Open As New HashSet(Of Long)

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Timer1.Enabled = Not Timer1.Enabled
        Button1.Text = If(Timer1.Enabled, "Stop", "Start")
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        _Levels.Clear()
        _Open.Clear()
        Label1.Text = String.Empty
        PictureBox1.Invalidate()
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Using Frm As New FrmBandScopeCustomSearch
            Frm.ShowDialog(Me)
        End Using
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Dim Frequency As Double
        Dim Level As Double
        If Not Double.TryParse(ScannerData1.Frequency, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, Frequency) OrElse Frequency <= 0 Then Exit Sub
        If Not Double.TryParse(ScannerData1.Rssi1, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, Level) Then Exit Sub
        ' PWR gives the level as 0 to 1023.
        Dim Hz As Long = CLng(Frequency * 1000000.0)
        Dim Percent As Integer = CInt(Math.Max(0, Math.Min(100, Level * 100 / 1023)))
        Dim Old As Integer
        If Not _Levels.TryGetValue(Hz, Old) OrElse Percent > Old Then _Levels(Hz) = Percent
        If ScannerData1.Activity Then _Open.Add(Hz)
        Label1.Text = ScannerData1.Frequency & " MHz  " & Percent & "%"
        PictureBox1.Invalidate()
    End Sub

    Private Sub PictureBox1_Paint(sender As Object, e As PaintEventArgs) Handles PictureBox1.Paint
        Dim g As Graphics = e.Graphics
        Dim Area As Rectangle = PictureBox1.ClientRectangle
        Dim Back As Color = If(BandScopeBackColor.IsEmpty, Color.Black, BandScopeBackColor)
        Dim Fore As Color = If(BandScopeForeColor.IsEmpty, Color.Lime, BandScopeForeColor)
        Dim TextColor As Color = If(BandScopeTextColor.IsEmpty, Color.White, BandScopeTextColor)
        Dim Squelch As Color = If(BandScopeSquelchColor.IsEmpty, Color.Red, BandScopeSquelchColor)
        g.Clear(Back)
        If _Levels.Count = 0 Then Exit Sub
        Dim Low As Long = _Levels.Keys.First
        Dim High As Long = _Levels.Keys.Last
        Dim Span As Double = Math.Max(1, High - Low)
        Dim Bottom As Integer = Area.Height - 20
        Using Pen As New Pen(Fore, 2), OpenPen As New Pen(Squelch, 2), TextBrush As New SolidBrush(TextColor)
            For Each Point As KeyValuePair(Of Long, Integer) In _Levels
                Dim x As Integer = CInt(10 + (Point.Key - Low) / Span * (Area.Width - 20))
                g.DrawLine(If(_Open.Contains(Point.Key), OpenPen, Pen), x, Bottom, x, Bottom - CInt(Point.Value / 100.0 * (Bottom - 10)))
            Next
            g.DrawString((Low / 1000000.0).ToString("0.0000"), Font, TextBrush, 4, Bottom + 2)
            Dim HighText As String = (High / 1000000.0).ToString("0.0000")
            g.DrawString(HighText, Font, TextBrush, Area.Width - g.MeasureString(HighText, Font).Width - 4, Bottom + 2)
        End Using
    End Sub

End Class
