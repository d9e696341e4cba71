' Edits display colors for the form and writes them back into profile.cfg. It keeps at most one of
' seven display selector controls selected and sends colors from two color pickers to whichever
' selector DisplaySelected names. The profile colors live in Main.SDSDisplayColors. Saving matches
' each DispColors line of profile.cfg to an entry there by its first 29 characters and overwrites
' the line with that stored entry. Option Compare Text makes every = and Select Case string test
' below case-insensitive, including that 29-character match.
Option Compare Text

Partial Class FrmColorSelector_C
    Inherits BaseForm

    ''' <summary>
    ''' The handler goes by DisplaySelected, not by sender, so that value must already name the
    ''' clicked control when Click fires. Each case clears the other six selectors and leaves only
    ''' the chosen one selected. A value that matches none of the seven names clears nothing.
    ''' </summary>
    Private Sub DisplayColorSelector_Click(ByVal sender As Object, ByVal e As EventArgs) Handles A1_DisplayColorSelector.Click, A6_DisplayColorSelector.Click, A7_DisplayColorSelector.Click, A2_DisplayColorSelector.Click, A3_DisplayColorSelector.Click, A4_DisplayColorSelector.Click, A5_DisplayColorSelector.Click   '06/20/21
        Select Case DisplaySelected
            Case "A1_DisplayColorSelector"
                A2_DisplayColorSelector.ClearSelection()
                A3_DisplayColorSelector.ClearSelection()
                A4_DisplayColorSelector.ClearSelection()
                A5_DisplayColorSelector.ClearSelection()
                A6_DisplayColorSelector.ClearSelection()
                A7_DisplayColorSelector.ClearSelection()

            Case "A2_DisplayColorSelector"
                A1_DisplayColorSelector.ClearSelection()
                A3_DisplayColorSelector.ClearSelection()
                A4_DisplayColorSelector.ClearSelection()
                A5_DisplayColorSelector.ClearSelection()
                A6_DisplayColorSelector.ClearSelection()
                A7_DisplayColorSelector.ClearSelection()

            Case "A3_DisplayColorSelector"
                A1_DisplayColorSelector.ClearSelection()
                A2_DisplayColorSelector.ClearSelection()
                A4_DisplayColorSelector.ClearSelection()
                A5_DisplayColorSelector.ClearSelection()
                A6_DisplayColorSelector.ClearSelection()
                A7_DisplayColorSelector.ClearSelection()

            Case "A4_DisplayColorSelector"
                A1_DisplayColorSelector.ClearSelection()
                A2_DisplayColorSelector.ClearSelection()
                A3_DisplayColorSelector.ClearSelection()
                A5_DisplayColorSelector.ClearSelection()
                A6_DisplayColorSelector.ClearSelection()
                A7_DisplayColorSelector.ClearSelection()

            Case "A5_DisplayColorSelector"
                A1_DisplayColorSelector.ClearSelection()
                A2_DisplayColorSelector.ClearSelection()
                A3_DisplayColorSelector.ClearSelection()
                A4_DisplayColorSelector.ClearSelection()
                A6_DisplayColorSelector.ClearSelection()
                A7_DisplayColorSelector.ClearSelection()

            Case "A6_DisplayColorSelector"
                A1_DisplayColorSelector.ClearSelection()
                A2_DisplayColorSelector.ClearSelection()
                A3_DisplayColorSelector.ClearSelection()
                A4_DisplayColorSelector.ClearSelection()
                A5_DisplayColorSelector.ClearSelection()
                A7_DisplayColorSelector.ClearSelection()

            Case "A7_DisplayColorSelector"
                A1_DisplayColorSelector.ClearSelection()
                A2_DisplayColorSelector.ClearSelection()
                A3_DisplayColorSelector.ClearSelection()
                A4_DisplayColorSelector.ClearSelection()
                A5_DisplayColorSelector.ClearSelection()
                A6_DisplayColorSelector.ClearSelection()
        End Select
    End Sub


    ''' <summary>
    ''' Type tells which picker fired. "FG" passes the color string as the first NewColor argument
    ''' with Nothing as the second, and "BG" does the reverse. Any other Type, or a DisplaySelected
    ''' that names no selector, changes nothing.
    ''' </summary>
    Private Sub ColorPicker_ChangedColor(ByVal Type As String, ByVal ColorsStr As String) Handles BG_ColorPicker.ChangedColor, FG_ColorPicker.ChangedColor
        ' The handler returns before the Select Case when no selector has been chosen, so the
        ' picked color is not applied anywhere.
        If DisplaySelected Is Nothing Then Exit Sub
        Select Case DisplaySelected
            Case "A1_DisplayColorSelector"
                If Type = "FG" Then A1_DisplayColorSelector.NewColor(ColorsStr, Nothing)
                If Type = "BG" Then A1_DisplayColorSelector.NewColor(Nothing, ColorsStr)
            Case "A6_DisplayColorSelector"
                If Type = "FG" Then A6_DisplayColorSelector.NewColor(ColorsStr, Nothing)
                If Type = "BG" Then A6_DisplayColorSelector.NewColor(Nothing, ColorsStr)
            Case "A2_DisplayColorSelector"
                If Type = "FG" Then A2_DisplayColorSelector.NewColor(ColorsStr, Nothing)
                If Type = "BG" Then A2_DisplayColorSelector.NewColor(Nothing, ColorsStr)
            Case "A7_DisplayColorSelector"
                If Type = "FG" Then A7_DisplayColorSelector.NewColor(ColorsStr, Nothing)
                If Type = "BG" Then A7_DisplayColorSelector.NewColor(Nothing, ColorsStr)
            Case "A3_DisplayColorSelector"
                If Type = "FG" Then A3_DisplayColorSelector.NewColor(ColorsStr, Nothing)
                If Type = "BG" Then A3_DisplayColorSelector.NewColor(Nothing, ColorsStr)
            Case "A4_DisplayColorSelector"
                If Type = "FG" Then A4_DisplayColorSelector.NewColor(ColorsStr, Nothing)
                If Type = "BG" Then A4_DisplayColorSelector.NewColor(Nothing, ColorsStr)
            Case "A5_DisplayColorSelector"
                If Type = "FG" Then A5_DisplayColorSelector.NewColor(ColorsStr, Nothing)
                If Type = "BG" Then A5_DisplayColorSelector.NewColor(Nothing, ColorsStr)
        End Select
    End Sub


    ''' <summary>
    ''' Reloads the colors through ReadSDSProfileColors(True), then invalidates each of the seven
    ''' selectors. This queues a repaint for each one so it draws with the reloaded values.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click   ' 06/18/21  Reset colors from profile.cfg
        ReadSDSProfileColors(True)

        A1_DisplayColorSelector.Invalidate()
        A6_DisplayColorSelector.Invalidate()
        A2_DisplayColorSelector.Invalidate()
        A7_DisplayColorSelector.Invalidate()
        A3_DisplayColorSelector.Invalidate()
        A4_DisplayColorSelector.Invalidate()
        A5_DisplayColorSelector.Invalidate()
    End Sub

    ''' <summary>
    ''' Returns all seven selectors to an unselected state and resets the pickers to white
    ''' foreground and black background. Each selector is cleared before its Invalidate, so the
    ''' repaint it queues draws without a selection.
    ''' </summary>
    Private Sub Common()
        A1_DisplayColorSelector.ClearSelection() : A1_DisplayColorSelector.Invalidate()
        A6_DisplayColorSelector.ClearSelection() : A6_DisplayColorSelector.Invalidate()
        A2_DisplayColorSelector.ClearSelection() : A2_DisplayColorSelector.Invalidate()
        A7_DisplayColorSelector.ClearSelection() : A7_DisplayColorSelector.Invalidate()
        A3_DisplayColorSelector.ClearSelection() : A3_DisplayColorSelector.Invalidate()
        A4_DisplayColorSelector.ClearSelection() : A4_DisplayColorSelector.Invalidate()
        A5_DisplayColorSelector.ClearSelection() : A5_DisplayColorSelector.Invalidate()

        FG_ColorPicker.SetColor(Color.White)
        BG_ColorPicker.SetColor(Color.Black)
    End Sub

    ''' <summary>
    ''' Each of the three lists is replaced by a new list rather than added to, so repeated calls
    ''' still leave 40 SimplePoints, 50 DetailPoints and 45 S_CC_WX_TOPoints. Each list keeps the
    ''' order of its Add calls.
    ''' </summary>
    Private Sub SetPoints()    ' 06/26/21
        DisplayColorSelector.SimplePoints = New List(Of Point)   'Set Points Lists
        ' These seven points with X = 1 open all three lists, in the same order.
        DisplayColorSelector.SimplePoints.Add(New Point(1, 1))
        DisplayColorSelector.SimplePoints.Add(New Point(1, 3))
        DisplayColorSelector.SimplePoints.Add(New Point(1, 9))
        DisplayColorSelector.SimplePoints.Add(New Point(1, 15))
        DisplayColorSelector.SimplePoints.Add(New Point(1, 21))
        DisplayColorSelector.SimplePoints.Add(New Point(1, 27))
        DisplayColorSelector.SimplePoints.Add(New Point(1, 29))
        DisplayColorSelector.SimplePoints.Add(New Point(2, 1))
        DisplayColorSelector.SimplePoints.Add(New Point(2, 3))
        DisplayColorSelector.SimplePoints.Add(New Point(2, 9))
        DisplayColorSelector.SimplePoints.Add(New Point(2, 15))
        DisplayColorSelector.SimplePoints.Add(New Point(2, 21))
        DisplayColorSelector.SimplePoints.Add(New Point(2, 27))
        DisplayColorSelector.SimplePoints.Add(New Point(2, 29))
        DisplayColorSelector.SimplePoints.Add(New Point(3, 1))
        DisplayColorSelector.SimplePoints.Add(New Point(5, 1))
        DisplayColorSelector.SimplePoints.Add(New Point(5, 27))
        DisplayColorSelector.SimplePoints.Add(New Point(6, 1))
        DisplayColorSelector.SimplePoints.Add(New Point(8, 1))
        DisplayColorSelector.SimplePoints.Add(New Point(8, 27))
        DisplayColorSelector.SimplePoints.Add(New Point(9, 1))
        DisplayColorSelector.SimplePoints.Add(New Point(11, 1))
        DisplayColorSelector.SimplePoints.Add(New Point(11, 27))
        DisplayColorSelector.SimplePoints.Add(New Point(12, 1))
        DisplayColorSelector.SimplePoints.Add(New Point(12, 17))
        ' From here the X = 13 run steps Y by 3 from 1 to 28, which gives ten points. The list
        ' then ends with five X = 14 points at Y = 1, 10, 11, 21 and 22. The other two lists end
        ' with the same Y pattern at X = 16 and X = 17.
        DisplayColorSelector.SimplePoints.Add(New Point(13, 1))
        DisplayColorSelector.SimplePoints.Add(New Point(13, 4))
        DisplayColorSelector.SimplePoints.Add(New Point(13, 7))
        DisplayColorSelector.SimplePoints.Add(New Point(13, 10))
        DisplayColorSelector.SimplePoints.Add(New Point(13, 13))
        DisplayColorSelector.SimplePoints.Add(New Point(13, 16))
        DisplayColorSelector.SimplePoints.Add(New Point(13, 19))
        DisplayColorSelector.SimplePoints.Add(New Point(13, 22))
        DisplayColorSelector.SimplePoints.Add(New Point(13, 25))
        DisplayColorSelector.SimplePoints.Add(New Point(13, 28))
        DisplayColorSelector.SimplePoints.Add(New Point(14, 1))
        DisplayColorSelector.SimplePoints.Add(New Point(14, 10))
        DisplayColorSelector.SimplePoints.Add(New Point(14, 11))
        DisplayColorSelector.SimplePoints.Add(New Point(14, 21))
        DisplayColorSelector.SimplePoints.Add(New Point(14, 22))

        ' DetailPoints shares the X = 1 opening with SimplePoints but then differs. For example,
        ' its X = 2 points have no Y = 3 or Y = 9.
        DisplayColorSelector.DetailPoints = New List(Of Point)
        DisplayColorSelector.DetailPoints.Add(New Point(1, 1))
        DisplayColorSelector.DetailPoints.Add(New Point(1, 3))
        DisplayColorSelector.DetailPoints.Add(New Point(1, 9))
        DisplayColorSelector.DetailPoints.Add(New Point(1, 15))
        DisplayColorSelector.DetailPoints.Add(New Point(1, 21))
        DisplayColorSelector.DetailPoints.Add(New Point(1, 27))
        DisplayColorSelector.DetailPoints.Add(New Point(1, 29))
        DisplayColorSelector.DetailPoints.Add(New Point(2, 1))
        DisplayColorSelector.DetailPoints.Add(New Point(2, 15))
        DisplayColorSelector.DetailPoints.Add(New Point(2, 21))
        DisplayColorSelector.DetailPoints.Add(New Point(2, 27))
        DisplayColorSelector.DetailPoints.Add(New Point(2, 29))
        DisplayColorSelector.DetailPoints.Add(New Point(3, 1))
        DisplayColorSelector.DetailPoints.Add(New Point(3, 17))
        DisplayColorSelector.DetailPoints.Add(New Point(4, 1))
        DisplayColorSelector.DetailPoints.Add(New Point(4, 17))
        DisplayColorSelector.DetailPoints.Add(New Point(5, 1))
        DisplayColorSelector.DetailPoints.Add(New Point(6, 1))
        DisplayColorSelector.DetailPoints.Add(New Point(6, 27))
        DisplayColorSelector.DetailPoints.Add(New Point(7, 1))
        DisplayColorSelector.DetailPoints.Add(New Point(8, 1))
        DisplayColorSelector.DetailPoints.Add(New Point(8, 27))
        DisplayColorSelector.DetailPoints.Add(New Point(9, 1))
        DisplayColorSelector.DetailPoints.Add(New Point(10, 1))
        DisplayColorSelector.DetailPoints.Add(New Point(10, 27))
        DisplayColorSelector.DetailPoints.Add(New Point(11, 1))
        DisplayColorSelector.DetailPoints.Add(New Point(11, 17))
        DisplayColorSelector.DetailPoints.Add(New Point(12, 1))
        DisplayColorSelector.DetailPoints.Add(New Point(12, 17))
        DisplayColorSelector.DetailPoints.Add(New Point(13, 1))
        DisplayColorSelector.DetailPoints.Add(New Point(13, 17))
        DisplayColorSelector.DetailPoints.Add(New Point(14, 1))
        DisplayColorSelector.DetailPoints.Add(New Point(14, 17))
        DisplayColorSelector.DetailPoints.Add(New Point(15, 1))
        DisplayColorSelector.DetailPoints.Add(New Point(15, 17))
        DisplayColorSelector.DetailPoints.Add(New Point(16, 1))
        DisplayColorSelector.DetailPoints.Add(New Point(16, 4))
        DisplayColorSelector.DetailPoints.Add(New Point(16, 7))
        DisplayColorSelector.DetailPoints.Add(New Point(16, 10))
        DisplayColorSelector.DetailPoints.Add(New Point(16, 13))
        DisplayColorSelector.DetailPoints.Add(New Point(16, 16))
        DisplayColorSelector.DetailPoints.Add(New Point(16, 19))
        DisplayColorSelector.DetailPoints.Add(New Point(16, 22))
        DisplayColorSelector.DetailPoints.Add(New Point(16, 25))
        DisplayColorSelector.DetailPoints.Add(New Point(16, 28))
        DisplayColorSelector.DetailPoints.Add(New Point(17, 1))
        DisplayColorSelector.DetailPoints.Add(New Point(17, 10))
        DisplayColorSelector.DetailPoints.Add(New Point(17, 11))
        DisplayColorSelector.DetailPoints.Add(New Point(17, 21))
        DisplayColorSelector.DetailPoints.Add(New Point(17, 22))

        ' S_CC_WX_TOPoints matches DetailPoints through (5, 1) and then differs. It has no (6,
        ' 27), adds (8, 17) and (8, 23), and jumps from X = 9 to X = 13. From (13, 1) to the end
        ' it matches DetailPoints again.
        DisplayColorSelector.S_CC_WX_TOPoints = New List(Of Point)    '06/16/21
        DisplayColorSelector.S_CC_WX_TOPoints.Add(New Point(1, 1))
        DisplayColorSelector.S_CC_WX_TOPoints.Add(New Point(1, 3))
        DisplayColorSelector.S_CC_WX_TOPoints.Add(New Point(1, 9))
        DisplayColorSelector.S_CC_WX_TOPoints.Add(New Point(1, 15))
        DisplayColorSelector.S_CC_WX_TOPoints.Add(New Point(1, 21))
        DisplayColorSelector.S_CC_WX_TOPoints.Add(New Point(1, 27))
        DisplayColorSelector.S_CC_WX_TOPoints.Add(New Point(1, 29))
        DisplayColorSelector.S_CC_WX_TOPoints.Add(New Point(2, 1))
        DisplayColorSelector.S_CC_WX_TOPoints.Add(New Point(2, 15))
        DisplayColorSelector.S_CC_WX_TOPoints.Add(New Point(2, 21))
        DisplayColorSelector.S_CC_WX_TOPoints.Add(New Point(2, 27))
        DisplayColorSelector.S_CC_WX_TOPoints.Add(New Point(2, 29))
        DisplayColorSelector.S_CC_WX_TOPoints.Add(New Point(3, 1))
        DisplayColorSelector.S_CC_WX_TOPoints.Add(New Point(3, 17))
        DisplayColorSelector.S_CC_WX_TOPoints.Add(New Point(4, 1))
        DisplayColorSelector.S_CC_WX_TOPoints.Add(New Point(4, 17))
        DisplayColorSelector.S_CC_WX_TOPoints.Add(New Point(5, 1))
        DisplayColorSelector.S_CC_WX_TOPoints.Add(New Point(6, 1))
        DisplayColorSelector.S_CC_WX_TOPoints.Add(New Point(7, 1))
        DisplayColorSelector.S_CC_WX_TOPoints.Add(New Point(8, 1))
        DisplayColorSelector.S_CC_WX_TOPoints.Add(New Point(8, 17))
        DisplayColorSelector.S_CC_WX_TOPoints.Add(New Point(8, 23))
        DisplayColorSelector.S_CC_WX_TOPoints.Add(New Point(8, 27))
        DisplayColorSelector.S_CC_WX_TOPoints.Add(New Point(9, 1))
        DisplayColorSelector.S_CC_WX_TOPoints.Add(New Point(13, 1))
        DisplayColorSelector.S_CC_WX_TOPoints.Add(New Point(13, 17))
        DisplayColorSelector.S_CC_WX_TOPoints.Add(New Point(14, 1))
        DisplayColorSelector.S_CC_WX_TOPoints.Add(New Point(14, 17))
        DisplayColorSelector.S_CC_WX_TOPoints.Add(New Point(15, 1))
        DisplayColorSelector.S_CC_WX_TOPoints.Add(New Point(15, 17))
        DisplayColorSelector.S_CC_WX_TOPoints.Add(New Point(16, 1))
        DisplayColorSelector.S_CC_WX_TOPoints.Add(New Point(16, 4))
        DisplayColorSelector.S_CC_WX_TOPoints.Add(New Point(16, 7))
        DisplayColorSelector.S_CC_WX_TOPoints.Add(New Point(16, 10))
        DisplayColorSelector.S_CC_WX_TOPoints.Add(New Point(16, 13))
        DisplayColorSelector.S_CC_WX_TOPoints.Add(New Point(16, 16))
        DisplayColorSelector.S_CC_WX_TOPoints.Add(New Point(16, 19))
        DisplayColorSelector.S_CC_WX_TOPoints.Add(New Point(16, 22))
        DisplayColorSelector.S_CC_WX_TOPoints.Add(New Point(16, 25))
        DisplayColorSelector.S_CC_WX_TOPoints.Add(New Point(16, 28))
        DisplayColorSelector.S_CC_WX_TOPoints.Add(New Point(17, 1))
        DisplayColorSelector.S_CC_WX_TOPoints.Add(New Point(17, 10))
        DisplayColorSelector.S_CC_WX_TOPoints.Add(New Point(17, 11))
        DisplayColorSelector.S_CC_WX_TOPoints.Add(New Point(17, 21))
        DisplayColorSelector.S_CC_WX_TOPoints.Add(New Point(17, 22))
    End Sub

    ''' <summary>
    ''' Saving only updates DispColors lines that already exist in profile.cfg; SaveSDSProfileColors
    ''' holds the details.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click   '06/18/21

        SaveSDSProfileColors()

    End Sub

    ''' <summary>
    ''' Returns the first entry of Main.SDSDisplayColors whose first 29 characters equal the first
    ''' 29 of SearchString, or Nothing when none match. Only that prefix identifies an entry. The
    ''' whole stored string comes back even if everything from character 30 on differs, and when
    ''' prefixes repeat the earliest entry wins.
    ''' </summary>
    Private Function SearchColorList(ByVal SearchString As String) As String

        ' Main.SDSDisplayColors must not be Nothing here. SaveSDSProfileColors checks this before
        ' it calls in.
        For Each str As String In Main.SDSDisplayColors
            ' Both strings need at least 29 characters. A shorter one makes Substring throw
            ' ArgumentOutOfRangeException, which the Catch in SaveSDSProfileColors reports before
            ' the file is written.
            If str.Substring(0, 29) = SearchString.Substring(0, 29) Then Return str    'Return base lookup
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' Rewrites profile.cfg in place. Every line read is written back, and each line that starts
    ''' with DispColors and a tab has its value swapped for the matching entry in
    ''' Main.SDSDisplayColors. Color entries with no matching line are not added. The changed flag
    ''' is cleared only after the write returns without throwing.
    ''' </summary>
    Private Sub SaveSDSProfileColors()

        ' With no color list loaded there is nothing to write. Returning here also keeps
        ' SearchColorList from looping over Nothing.
        If Main.SDSDisplayColors Is Nothing Then Exit Sub

        Try

            ' The path is built by plain concatenation, so SDSProfileLocation must end in a
            ' separator. Select_profile_cfg_Folder ensures that for any folder it sets.
            If System.IO.File.Exists(Main.SDSProfileLocation + "profile.cfg") Then
                Dim lineArray As String() = System.IO.File.ReadAllLines(Main.SDSProfileLocation + "profile.cfg")
                Dim ColorPtr As String

                For i As Integer = 0 To lineArray.Length - 1    'Search for and Update lines
                    ' StartsWith is a String method, so Option Compare Text does not apply to it
                    ' and the key test stays case-sensitive. For a line "DispColors<tab>value",
                    ' the Replace below leaves just value.
                    If lineArray(i).StartsWith("DispColors" + vbTab) Then
                        ColorPtr = lineArray(i).Replace("DispColors" + vbTab, String.Empty)

                        ColorPtr = SearchColorList(ColorPtr)
                        ' Only a matched line gets its prefix rebuilt around the stored entry. An
                        ' unmatched line is left as it was read.
                        If ColorPtr IsNot Nothing Then
                            lineArray(i) = "DispColors" + vbTab + ColorPtr
                        End If

                    End If
                Next

                ' All lines are written back whether or not they changed, replacing the file's
                ' contents. A failure here throws into the Catch, so Main.SDSDisplayColorsChanged
                ' keeps its value.
                System.IO.File.WriteAllLines(Main.SDSProfileLocation + "profile.cfg", lineArray)    'Update profile.cfg file

                Main.SDSDisplayColorsChanged = False

            Else
                ' A missing file brings up Retry or Cancel. On Retry the user picks a folder,
                ' which Select_profile_cfg_Folder stores into Main.SDSProfileLocation through its
                ' ByRef parameter, and then the save runs again. The prompt repeats until the file
                ' is found or the user cancels. Cancelling the folder dialog keeps the old
                ' location, so the next attempt prompts again.
                If MyMessageBox.Show(Me, "Unable To Locate The Sentinel profile.cfg Folder" + vbCr + vbCr + "Try Again", "RalsaNor Client", MessageBoxButtons.RetryCancel, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Retry Then
                    Select_profile_cfg_Folder(Main.SDSProfileLocation)
                    ' This nested call has its own Try, so errors in the retried save are reported
                    ' by its own Catch before control returns here.
                    SaveSDSProfileColors()   'Retry
                End If
            End If

        Catch ex As Exception
            ' Any failure while reading, matching or writing ends here with the full exception
            ' text shown, and the save is not retried.
            Message(Me, ex.ToString)
        End Try

    End Sub

    Private Sub Button4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button4.Click  '06/13/21

    End Sub

    ''' <summary>
    ''' Lets the user pick the folder that holds the Sentinel profile.cfg; Folder keeps its value
    ''' when the choice is cancelled.
    ''' </summary>
    Private Sub Select_profile_cfg_Folder(ByRef Folder As String)
        ' SelectedPath starts at the current folder, so the dialog opens there. Using disposes the
        ' dialog on every exit path.
        Using Dialog As New FolderBrowserDialog With {.Description = "Select The Sentinel profile.cfg Folder", .SelectedPath = Folder}
            ' Trimming all trailing slashes and backslashes and then appending one separator
            ' leaves exactly one at the end, so callers can append "profile.cfg" directly. For
            ' example, "C:\Cfg\" becomes "C:\Cfg" and then "C:\Cfg\", and a drive root "C:\"
            ' becomes "C:" and then "C:\".
            If Dialog.ShowDialog(Me) = DialogResult.OK Then Folder = Dialog.SelectedPath.TrimEnd("\"c, "/"c) & IO.Path.DirectorySeparatorChar
        End Using
    End Sub

End Class
