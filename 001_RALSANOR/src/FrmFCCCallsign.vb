' A small lookup form. Each button takes the callsign typed in its own text box, trims and
' upper-cases it, and opens an external lookup page for it; blank input opens nothing.
Option Compare Text

Public Class FrmFCCCallsign

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub FrmFCCCallsign_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        SetFormIcon(Me)

    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        If TextBox1.Text.Trim <> String.Empty Then WebPage("https://www.radioreference.com/db/fcc/callsign/" & TextBox1.Text.ToUpper.Trim)
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        ' Unlike the first button, this lookup passes the callsign as a query parameter rather
        ' than as a path segment.
        If TextBox2.Text.Trim <> String.Empty Then WebPage("https://www.radioreference.com/db/ham/callsign/?cs=" & TextBox2.Text.ToUpper.Trim)
    End Sub

End Class
