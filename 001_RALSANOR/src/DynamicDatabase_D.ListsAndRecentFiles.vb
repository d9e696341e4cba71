Option Compare Text

Imports System.IO

Partial Public Class DynamicDatabase_D

    ''' <summary>
    ''' Gives the settings lists their choices, in the text that ProcessSettings shows and
    ''' WriteSettings turns back into the scanner's codes.
    ''' </summary>
    Private Sub FillSettingsLists()
        Dim Numbers = Function(First As Integer, Last As Integer, Suffix As String) Enumerable.Range(First, Last - First + 1).Select(Function(n) n & Suffix).ToArray
        Dim Delays As String() = {"-10 Sec.", "-5 Sec.", "-2 Sec.", "0 Sec.", "1 Sec.", "2 Sec.", "3 Sec.", "4 Sec.", "5 Sec.", "10 Sec.", "30 Sec."}
        Dim Handheld As Boolean = Main._RadioType = Main.RadioType.BC125AT OrElse Main._RadioType = Main.RadioType.UBC125XLT OrElse Main._RadioType = Main.RadioType.UBC126AT
        Dim Lists As New Dictionary(Of DMComboBox, String()) From {
            {ComboBox107, {"Off", "On", "Plus On", "DND"}},
            {ComboBox108, Numbers(1, 10, String.Empty)},
            {ComboBox109, Numbers(1, 100, String.Empty)},
            {ComboBox110, {"Auto"}.Concat(Numbers(1, 15, String.Empty)).Concat({"Off"}).ToArray},
            {ComboBox113, Numbers(1, 16, String.Empty)},
            {ComboBox114Handy, If(Handheld, {"Always On", "Always Off", "Keypress", "Key + Squelch", "Squelch"}, {"10 Sec.", "30 Sec.", "Keypress", "Squelch", "Infinite"})},
            {ComboBox115Handy, {"Low", "Middle", "High"}},
            {ComboBox114Mobile, {"Off", "Low", "Medium", "High", "- Polarity", "+ Polarity"}},
            {ComboBox115Mobile, {"Blue", "Red", "Magenta", "Green", "Cyan", "Yellow", "White"}},
            {ComboBox116, Numbers(1, 15, String.Empty)},
            {ComboBox201_125, {"-10 Sec.", "-5 Sec.", "0 Sec.", "1 Sec.", "2 Sec.", "3 Sec.", "4 Sec.", "5 Sec."}},
            {ComboBox201_160, {"Auto", "AM", "FM", "NFM"}},
            {ComboBox203_160, Delays},
            {ComboBox204_160, {"Off", "CTCSS / DCS", "NAC/CC/RAN/Area"}},
            {ComboBox205_160, Enumerable.Range(0, 11).Select(Function(n) n * 100 & " ms").ToArray},
            {ComboBox211, {"Off", "CC Pri", "CC DND", "CC Only"}},
            {ComboBox702, Delays},
            {ComboBox1103, {"5K", "6.25K", "7.5K", "8.33K", "9K", "10K", "12.5K", "15K", "20K", "25K", "50K", "100K"}},
            {ComboBox1104, {"0.2", "0.4", "0.6", "0.8", "1", "2", "4", "6", "8", "10", "20", "40", "60", "80", "100"}}}
        For Each Pair As KeyValuePair(Of DMComboBox, String()) In Lists
            If Pair.Key.Items.Count = 0 Then Pair.Key.Items.AddRange(Pair.Value)
        Next
    End Sub

    ''' <summary>
    ''' Shows the recent files (Main.MRUList_D, five at most) in the File menu; each item keeps
    ''' its file in Tag.
    ''' </summary>
    Private Sub SetMRUMenu_D()
        Dim Items As ToolStripMenuItem() = {ToolStripMenuItem1, ToolStripMenuItem2, ToolStripMenuItem3, ToolStripMenuItem4, ToolStripMenuItem5}
        For i As Integer = 0 To Items.Length - 1
            Items(i).Visible = i < Main.MRUList_D.Count
            Items(i).Tag = If(i < Main.MRUList_D.Count, Main.MRUList_D(i), String.Empty)
            Items(i).Text = "&" & (i + 1) & " " & CStr(Items(i).Tag)
        Next
        ToolStripSeparator3.Visible = Main.MRUList_D.Count > 0
    End Sub

    ''' <summary>Puts the file at the top of the recent files list.</summary>
    Private Sub AddToMRU_D(FileName As String)
        Main.MRUList_D.Remove(FileName)
        Main.MRUList_D.Insert(0, FileName)
        Do While Main.MRUList_D.Count > 5
            Main.MRUList_D.RemoveAt(Main.MRUList_D.Count - 1)
        Loop
        SetMRUMenu_D()
    End Sub

    Private Sub MRUMenuItem_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click, ToolStripMenuItem2.Click,
        ToolStripMenuItem3.Click, ToolStripMenuItem4.Click, ToolStripMenuItem5.Click
        Dim FileName As String = CStr(CType(sender, ToolStripMenuItem).Tag)
        If File.Exists(FileName) Then
            OpenDBFile(FileName)
        Else
            Common_PS_RF.Message(Me, "Unable To Find The File" & vbCr & vbCr & FileName, False)
            Main.MRUList_D.Remove(FileName)
            SetMRUMenu_D()
        End If
    End Sub

End Class
