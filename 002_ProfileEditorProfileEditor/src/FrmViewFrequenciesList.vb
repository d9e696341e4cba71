' Lets the user view and edit one list of frequencies stored in the shared profile lines in
' Main.PfList: either avoided search frequencies or intermediate frequency exchange values, chosen
' by TypeForm. On load it collects the numeric fields of every line that starts with the matching
' command tag, sorts them and shows them in display form. Adding, removing and clearing change
' only the list box and set Modified. On OK, and only when modified, UpdateList rewrites the
' tagged lines in PfList and marks the profile changed if its hash differs.
Imports System.Text

Partial Public Class FrmViewFrequenciesList
    Inherits BaseForm

    Public Enum TypeForms
        Avoided
        IFX
    End Enum
    ''' <summary>
    ''' Must be set before the form is shown, because Load reads it to choose the title and
    ''' CommandTag.
    ''' </summary>
    Public TypeForm As TypeForms
    ''' <summary>
    ''' Prefix of the profile lines this form reads on load and replaces on OK.
    ''' </summary>
    Private CommandTag As String
    ''' <summary>
    ''' Set by every edit and checked by OK, so an untouched list leaves PfList as it was.
    ''' </summary>
    Private Modified As Boolean


    Public Sub New()
        Me.InitializeComponent()
    End Sub

    Private Sub ViewFrequenciesListForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If (Me.TypeForm = TypeForms.Avoided) Then
            Me.Text = "Avoided Frequencies For Search"
            Me.CommandTag = "AvoidFreqs"
        ElseIf (Me.TypeForm = TypeForms.IFX) Then
            Me.Text = "Intermediate Frequency Exchange"
            Me.CommandTag = "IfxFreqs"
        End If

        Dim FreqArray As New List(Of Integer)

        For Each row As String In Main.PfList
            If (row.StartsWith(Me.CommandTag)) Then
                Dim Parts As String() = row.SplitTab
                Dim cols As Integer = Parts.Length - 1

                ' Values start at field 2, after the tag and the empty field that UpdateList
                ' writes with its double tab; blank or non-numeric fields are skipped.
                For i = 2 To cols
                    If (Parts(i).Trim <> String.Empty AndAlso IsNumeric(Parts(i).Trim)) Then
                        FreqArray.Add(CInt(Parts(i).Trim))
                    End If
                Next
            End If
        Next

        ' Sorted as integers before conversion, so the display order is numeric rather than
        ' textual.
        FreqArray.Sort()
        listBox_Frequencies.Items.Clear()

        For Each Value As UInteger In FreqArray
            listBox_Frequencies.Items.Add(General.ConvertHpdbFreqToDisplayFreq(Value.ToString))
        Next

        TextBox_Frequency.Select()
        Modified = False
    End Sub

    Private Sub button_Add_Click(ByVal sender As Object, ByVal e As EventArgs) Handles button_Add.Click
        Append_LockoutFrequency()
    End Sub

    Private Sub button_RemoveAll_Click(ByVal sender As Object, ByVal e As EventArgs) Handles button_RemoveAll.Click
        If (listBox_Frequencies.Items.Count = 0) Then Return

        If (MyMessageBox.Show(Me, "All Frequencies will be removed", "Profile Editor", MessageBoxButtons.YesNo,
                              MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes) Then
            listBox_Frequencies.Items.Clear()
            Modified = True
        End If
    End Sub

    Private Sub button_RemoveSelected_Click(ByVal sender As Object, ByVal e As EventArgs) Handles button_RemoveSelected.Click
        If (listBox_Frequencies.Items.Count = 0) Then
            General.Message(Me, "Select frequency")
            Return
        End If

        ' Always takes the first selected item, because each removal shrinks SelectedItems; the
        ' loop ends when nothing is selected.
        While (listBox_Frequencies.SelectedItems.Count > 0)
            Dim item = listBox_Frequencies.SelectedItems(0).ToString
            listBox_Frequencies.Items.Remove(item)
        End While

        Modified = True
    End Sub

    Private Sub textBox1_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TextBox_Frequency.KeyDown
        If (e.KeyCode = Keys.Enter) Then
            Append_LockoutFrequency()
            e.SuppressKeyPress = True
        End If
    End Sub

    Private Sub Append_LockoutFrequency()
        If Not General.IsInRange(TextBox_Frequency.Text, False) Then
            General.Message(Me, "Frequency out of range")
            Return
        End If

        If (listBox_Frequencies.Items.Count >= 100) Then
            General.Message(Me, "Maximum frequencies are 100")
            Return
        End If

        Dim Temp As Decimal
        Decimal.TryParse(TextBox_Frequency.Text, Temp)
        ' Adding a zero with six decimals sets the scale for display, while Decimal equality
        ' ignores scale, so the duplicate test still compares values.
        Temp += 0.000000D

        Dim FreqArray As New List(Of Decimal)
        Dim iExistingValue As Decimal
        Dim iLast As Integer = listBox_Frequencies.Items.Count - 1

        For i = 0 To iLast
            ' Existing entries are parsed back from their text, so a typed "150" equals
            ' "150.000000" and is rejected as a duplicate.
            Decimal.TryParse(listBox_Frequencies.Items(i).ToString(), iExistingValue)
            FreqArray.Add(iExistingValue)
        Next

        If (FreqArray.Contains(Temp)) Then
            General.Message(Me, "Frequency already exist")
            Return
        End If

        FreqArray.Add(Temp)
        FreqArray.Sort()

        listBox_Frequencies.Items.Clear()

        For Each Value As Decimal In FreqArray
            ' F6 always shows six decimals, so 151.25 appears as "151.250000".
            listBox_Frequencies.Items.Add(Value.ToString("F6"))
        Next

        TextBox_Frequency.Text = ""

        Dim Index = FreqArray.IndexOf(Temp)
        ' Scrolls the list so that the new entry is the top visible row.
        listBox_Frequencies.TopIndex = Index
        Modified = True
    End Sub

    Private Sub button_OK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles button_OK.Click
        If (Modified) Then
            UpdateList()
        End If
        Me.Close()
    End Sub

    Private Sub UpdateList()
        ' Hash taken before any change, so the profile is flagged only if its content really
        ' differs afterwards.
        Dim hc As Long = General.GetHashCodeList(Main.PfList)

        Dim sb As New StringBuilder
        sb.Append(Me.CommandTag + vbTab + vbTab)
        Dim i As Integer = 0

        For Each Item As String In listBox_Frequencies.Items
            sb.Append(General.ConvertDisplayFreqToHpdbFreq(Item) + vbTab)
            i += 1

            ' After every 16 values a line break and a new tag begin another line, so 20 values
            ' give one line of 16 and one line of 4.
            If ((i Mod 16 = 0)) Then
                sb.Append(vbCrLf + Me.CommandTag + vbTab + vbTab)
            End If
        Next

        sb.Length -= 1
        ' Drops the tab left before each embedded line break.
        sb = sb.Replace(vbTab + vbCrLf, vbCrLf)

        ' Runs backwards so that RemoveAt does not shift lines still to be checked; old lines are
        ' removed even when the list is now empty.
        For Ln As Integer = Main.PfList.Count - 1 To 0 Step -1
            If (Main.PfList(Ln).StartsWith(Me.CommandTag)) Then
                Main.PfList.RemoveAt(Ln)
            End If
        Next

        If (listBox_Frequencies.Items.Count = 0) Then
            Return
        End If

        Dim index As Integer = -1

        For Ln As Integer = 0 To Main.PfList.Count - 1
            If (Main.PfList(Ln).StartsWith("BandDefault")) Then
                index = Ln
                Exit For
            End If
        Next

        ' The block goes just before the first BandDefault line, and only when that line is found
        ' past index 1.
        If (index > 1) Then
            Main.PfList.Insert(index, sb.ToString)
        End If

        If (hc <> General.GetHashCodeList(Main.PfList)) Then
            Main.ProfileModified = True
            Main.fMain.UpdateCaption()
        End If
    End Sub

    Private Sub TextBox_Frequency_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TextBox_Frequency.KeyPress
        If (Char.IsControl(e.KeyChar) = False) Then
            ' Control keys such as Backspace and Enter pass through; Enter is handled in KeyDown.
            e.Handled = General.TextBoxNumbersAndPeriodOnly(e)
        End If
    End Sub

    Private Sub TextBox_Frequency_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox_Frequency.LostFocus
        If (TextBox_Frequency.Text <> String.Empty) Then
            TextBox_Frequency.Text = General.FormatFreq(TextBox_Frequency.Text)
        End If
    End Sub

End Class
