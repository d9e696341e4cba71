Option Compare Text

''' <summary>
''' Asks whether an occupied entry is overwritten during an import, copy or move. The caller sets
''' type and the label texts: strlabel1_* name the location, strlabel2_* the entry there now and
''' strlabel3_* the entry that would replace it. The answer comes back in Tag: 1 Yes, 2 Yes To
''' All, 3 No, 4 No To All.
''' </summary>
Public Class FrmPrompt

    Public type As Integer
    Public strlabel1_1 As String = String.Empty
    Public strlabel1_2 As String = String.Empty
    Public strlabel2_1 As String = String.Empty
    Public strlabel2_2 As String = String.Empty
    Public strlabel2_3 As String = String.Empty
    Public strlabel3_1 As String = String.Empty
    Public strlabel3_2 As String = String.Empty
    Public strlabel3_3 As String = String.Empty

    Private Sub FrmPrompt_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        ' 1, 2 and 11 are channels, 4, 5 and 13 search banks, 7, 8 and 14 trunk list items and 12
        ' scan banks.
        Dim Kind As String
        Select Case type
            Case 4, 5, 13 : Kind = "Search Bank"
            Case 7, 8, 14 : Kind = "Trunk List Item"
            Case 12 : Kind = "Scan Bank"
            Case Else : Kind = "Channel"
        End Select
        Label1.Text = Kind & " " & Join(strlabel1_1, strlabel1_2) & " Is In Use"
        Label2.Text = "Existing:  " & Join(strlabel2_1, strlabel2_2, strlabel2_3)
        Label3.Text = "New:  " & Join(strlabel3_1, strlabel3_2, strlabel3_3)
    End Sub

    Private Shared Function Join(ParamArray Parts() As String) As String
        Return String.Join("   ", Parts.Where(Function(s) Not String.IsNullOrEmpty(s)).Select(Function(s) s.Trim))
    End Function

    Private Sub Button_Click(sender As Object, e As EventArgs) Handles Button1.Click, Button2.Click, Button3.Click, Button4.Click
        Tag = CInt(CType(sender, Control).Name.Substring(6))
        Close()
    End Sub

    Private Sub FrmPrompt_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Escape answers No.
        If e.KeyCode = Keys.Escape Then
            Tag = 3
            Close()
        End If
    End Sub

End Class
