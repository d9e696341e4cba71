' Option Compare Text makes the = string comparisons in this file case-insensitive. The form lets
' the user edit SDS display colors across seven layouts. On load, each of the seven display
' selectors gets a layout map and a ColorLayoutId key, the foreground and background pickers get
' default colors, and stored custom color slots are restored from Main. When a selector raises
' UpdateLableBackColor, the chosen area's hex colors are loaded into the two pickers. The
' per-layout buttons walk a shared point list and call DisplaySDSCommon.GetSetSDSColors for each
' point, then call Common once. On close, the form offers to save pending changes and writes the
' custom slots back to Main for the next load.
Option Compare Text

Imports System.IO

Partial Friend Class FrmColorSelector_C
    Inherits BaseForm

#Region "Event Procedures"
    ''' <summary>
    ''' Load assigns the maps and ids first, then sets picker defaults, then calls SetPoints, then
    ''' restores the custom slots, so the pickers already hold their defaults when slot colors are
    ''' written into them.
    ''' </summary>
    Private Sub FrmColorSelector_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' Profile colors are read before any selector receives its Data or its layout id.
        General.ReadSDSProfileColors(True)

        'set layout map used for each display
        A1_DisplayColorSelector.Data = "00110110110000," & ChrW(&H2) & ChrW(&H3) & "ATT   ------Date  Time  ¬" & ChrW(&HAD) & ChrW(&H83) & ChrW(&H84) &
            ",                              ,--VOL   SQ    Dig   TDMA  " & ChrW(&H85) & ChrW(&H86) & ChrW(&H1A) & ChrW(&H1B) &
            ",,System Name             ,                        ,                        ,                        ,Favorites List Name       " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) &
            ",,Department Name         ,                        ,                        ,                        ,System/Network ID         " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) &
            ",,Channel Name            ,                        ,                        ,                        ,Frequency                 " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) &
            ",                              ,Service Type    CTCSS/DCS/NAC ,,N" & ChrW(&H14) & ChrW(&H15) & ChrW(&H92) & ChrW(&H93) &
            " ±²³V+0---" & ChrW(&H8B) & ChrW(&H8C) & ChrW(&H8D) & "µ¶·" & ChrW(&HA0) & "¡¢" & ChrW(&H81) & ChrW(&H82) &
            " WX ,                              , SYSTEM      DEPT     CHANNEL ,********* ********** *********,"
        ' This id string is the same key the A1 buttons pass to GetSetSDSColors, so the selector
        ' and those handlers address the same stored layout; renaming one without the other
        ' separates them.
        A1_DisplayColorSelector.SDSDisplayColorLayoutId = "ColorLayoutId=1"

        ' The map is the same as A1's except that the second right-hand label reads "---" instead
        ' of "System/Network ID"; the buttons for both layouts iterate SimplePoints.
        A6_DisplayColorSelector.Data = "00110110110000," & ChrW(&H2) & ChrW(&H3) & "ATT   ------Date  Time  ¬" & ChrW(&HAD) & ChrW(&H83) & ChrW(&H84) &
            ",                              ,--VOL   SQ    Dig   TDMA  " & ChrW(&H85) & ChrW(&H86) & ChrW(&H1A) & ChrW(&H1B) &
            ",,System Name             ,                        ,                        ,                        ,Favorites List Name       " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) &
            ",,Department Name         ,                        ,                        ,                        ,---                       " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) &
            ",,Channel Name            ,                        ,                        ,                        ,Frequency                 " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) &
            ",                              ,Service Type    CTCSS/DCS/NAC ,,N" & ChrW(&H14) & ChrW(&H15) & ChrW(&H92) & ChrW(&H93) &
            " ±²³V+0---" & ChrW(&H8B) & ChrW(&H8C) & ChrW(&H8D) & "µ¶·" & ChrW(&HA0) & "¡¢" & ChrW(&H81) & ChrW(&H82) &
            " WX ,                              , SYSTEM      DEPT     CHANNEL ,********* ********** *********,"
        ' Layout 6 is the copy target of A1_Button2 and the copy source of A6_Button2.
        A6_DisplayColorSelector.SDSDisplayColorLayoutId = "ColorLayoutId=6"

        ' The detail map is longer, adding info areas and extra two-column rows before the closing
        ' symbol run; the buttons for layouts 2 and 7 both iterate DetailPoints.
        A2_DisplayColorSelector.Data = "00001010100000000," & ChrW(&H2) & ChrW(&H3) & "ATT   ---   Date  Time  ¬" & ChrW(&HAD) & ChrW(&H83) & ChrW(&H84) &
            ",**                            ,Info Area 1   Dig   TDMA  " & ChrW(&H85) & ChrW(&H86) & ChrW(&H1A) & ChrW(&H1B) &
            ",                              ,Info Area 2     VOL & SQ      ,                              ,Info Area 3     Number Tag    ,                              ,System Name             ,                        ,Favorites List Name       " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) &
            ",                              ,Department Name         ,                        ,---                       " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) &
            ",                              ,Channel Name            ,                        ,Frequency                 " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) &
            ",                              ,Service Type    CTCSS/DCS/NAC ,                              ,Sys/Net ID      TGID          ,                              ,RFSS ID         Site ID       ,                              ,WACN            Batt Voltage  ,                              ,Unit ID         RSSI          ,                              ,N" & ChrW(&H14) & ChrW(&H15) & ChrW(&H92) & ChrW(&H93) &
            " ±²³V+0---" & ChrW(&H8B) & ChrW(&H8C) & ChrW(&H8D) & "µ¶·" & ChrW(&HA0) & "¡¢" & ChrW(&H81) & ChrW(&H82) &
            " WX ,                              , SYSTEM      DEPT     CHANNEL  ,********* ********** *********"
        ' A2_Button2 and A7_Button2 pair this layout with layout 7, copying in opposite
        ' directions.
        A2_DisplayColorSelector.SDSDisplayColorLayoutId = "ColorLayoutId=2"

        ' Three labels differ from A2: "Site Name" replaces "---", "TGID" replaces "Frequency"
        ' beside the channel row, and "Frequency" replaces "TGID" beside "Sys/Net ID".
        A7_DisplayColorSelector.Data = "00001010100000000," & ChrW(&H2) & ChrW(&H3) & "ATT   ---   Date  Time  ¬" & ChrW(&HAD) & ChrW(&H83) & ChrW(&H84) &
            ",**                            ,Info Area 1   Dig   TDMA  " & ChrW(&H85) & ChrW(&H86) & ChrW(&H1A) & ChrW(&H1B) &
            ",                              ,Info Area 2     VOL & SQ      ,                              ,Info Area 3     Number Tag    ,                              ,System Name             ,                        ,Favorites List Name       " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) &
            ",                              ,Department Name         ,                        ,Site Name                 " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) &
            ",                              ,Channel Name            ,                        ,TGID                      " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) &
            ",                              ,Service Type    CTCSS/DCS/NAC ,                              ,Sys/Net ID      Frequency     ,                              ,RFSS ID         Site ID       ,                              ,WACN            Batt Voltage  ,                              ,Unit ID         RSSI          ,                              ,N" & ChrW(&H14) & ChrW(&H15) & ChrW(&H92) & ChrW(&H93) &
            " ±²³V+0---" & ChrW(&H8B) & ChrW(&H8C) & ChrW(&H8D) & "µ¶·" & ChrW(&HA0) & "¡¢" & ChrW(&H81) & ChrW(&H82) &
            " WX ,                              , SYSTEM      DEPT     CHANNEL  ,********* ********** *********"
        A7_DisplayColorSelector.SDSDisplayColorLayoutId = "ColorLayoutId=7"

        ' The buttons for layouts 3, 4 and 5 share one point list, S_CC_WX_TOPoints, and this map
        ' has primary areas and a mode detail area instead of named system, department and channel
        ' rows.
        A3_DisplayColorSelector.Data = "00001110000000000," & ChrW(&H2) & ChrW(&H3) & "ATT   ---   Date  Time  ¬" & ChrW(&HAD) & ChrW(&H83) & ChrW(&H84) & ChrW(&H83) & ChrW(&H84) &
            ",**                            ,Info Area 1   Dig   TDMA  " & ChrW(&H85) & ChrW(&H86) & ChrW(&H1A) & ChrW(&H1B) &
            ",                              ,Info Area 2     VOL & SQ      ,                              ,Info Area 3     ---           ,                              ,Primary Area 1          ,                        ,Primary Area 2          ,                        ,Primary Area 3          ,                        ,CTCSS/DCS/NAC   N" & ChrW(&H14) & ChrW(&H15) &
            "   " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & ChrW(&H9C) & ChrW(&H9D) & ChrW(&H9E) & ChrW(&H9F) & ChrW(&H9F) &
            ",                              ,Mode detail Area              ,                              ,                              ,                              ,                              ,                              ,                              ,                              ,Sys/Net ID      Batt Voltage  ,                              ,Unit ID         RSSI          ,                              ,TGID            RSSI Graph    ,                              ,ÈÉÊÍÎÏ±²³V+0---" & ChrW(&H8B) & ChrW(&H8C) & ChrW(&H8D) & "µ¶·" & ChrW(&HA0) & "¡¢" & ChrW(&H81) & ChrW(&H82) &
            " WX ,                              , SYSTEM      DEPT     CHANNEL  ,********* ********** *********"
        ' Layout 3 has two copy targets: Button2 writes to layout 4 and Button4 writes to layout
        ' 5.
        A3_DisplayColorSelector.SDSDisplayColorLayoutId = "ColorLayoutId=3"

        ' A4 and A5 get identical maps; compared with A3, several lower-row labels become "---"
        ' and the final symbol run is padded with dashes instead of ending in WX.
        A4_DisplayColorSelector.Data = "00001110000000000," & ChrW(&H2) & ChrW(&H3) & "ATT   ---   Date  Time  ¬" & ChrW(&HAD) & ChrW(&H83) & ChrW(&H84) & ChrW(&H83) & ChrW(&H84) &
            ",**                            ,Info Area 1   Dig   TDMA  " & ChrW(&H85) & ChrW(&H86) & ChrW(&H1A) & ChrW(&H1B) &
            ",                              ,Info Area 2     VOL & SQ      ,                              ,Info Area 3     ---           ,                              ,Primary Area 1          ,                        ,Primary Area 2          ,                        ,Primary Area 3          ,                        ,CTCSS/DCS/NAC   N" & ChrW(&H14) & ChrW(&H15) &
            "   " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & ChrW(&H9C) & ChrW(&H9D) & ChrW(&H9E) & ChrW(&H9F) & ChrW(&H9F) &
            ",                              ,Mode detail Area              ,                              ,                              ,                              ,                              ,                              ,                              ,                              ,---             Batt Voltage  ,                              ,---             RSSI          ,                              ,---             RSSI Graph    ,                              ,------±²³V+0---" & ChrW(&H8B) & ChrW(&H8C) & ChrW(&H8D) &
            "µ¶·---------,                              , SYSTEM      DEPT     CHANNEL  ,********* ********** *********"
        A4_DisplayColorSelector.SDSDisplayColorLayoutId = "ColorLayoutId=4"

        A5_DisplayColorSelector.Data = "00001110000000000," & ChrW(&H2) & ChrW(&H3) & "ATT   ---   Date  Time  ¬" & ChrW(&HAD) & ChrW(&H83) & ChrW(&H84) & ChrW(&H83) & ChrW(&H84) &
            ",**                            ,Info Area 1   Dig   TDMA  " & ChrW(&H85) & ChrW(&H86) & ChrW(&H1A) & ChrW(&H1B) &
            ",                              ,Info Area 2     VOL & SQ      ,                              ,Info Area 3     ---           ,                              ,Primary Area 1          ,                        ,Primary Area 2          ,                        ,Primary Area 3          ,                        ,CTCSS/DCS/NAC   N" & ChrW(&H14) & ChrW(&H15) &
            "   " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & ChrW(&H9C) & ChrW(&H9D) & ChrW(&H9E) & ChrW(&H9F) & ChrW(&H9F) &
            ",                              ,Mode detail Area              ,                              ,                              ,                              ,                              ,                              ,                              ,                              ,---             Batt Voltage  ,                              ,---             RSSI          ,                              ,---             RSSI Graph    ,                              ,------±²³V+0---" & ChrW(&H8B) & ChrW(&H8C) & ChrW(&H8D) &
            "µ¶·---------,                              , SYSTEM      DEPT     CHANNEL  ,********* ********** *********"
        ' The map is the same as layout 4's, so only this id keeps layout 5's stored colors
        ' separate.
        A5_DisplayColorSelector.SDSDisplayColorLayoutId = "ColorLayoutId=5"

        'init color pickers
        FG_ColorPicker.Label1.Text = "Text Color"
        ' The text picker starts as white and the back picker as black, and they stay that way
        ' until a selector reports an area's colors through UpdateLableBackColor.
        FG_ColorPicker.SetColor(Color.White)
        BG_ColorPicker.Label1.Text = "Back Color"
        BG_ColorPicker.SetColor(Color.Black)

        'create common (static) points
        SetPoints()

        'show previously selected color list boxes
        FG_ColorPicker.LastSelectedCustomBox = Main.SDSLastSelectedFGCustomBox
        ' This restores which custom slot each picker last had selected; FormClosed copies the
        ' values back into Main, so they carry over to the next time the form opens.
        BG_ColorPicker.LastSelectedCustomBox = Main.SDSLastSelectedBGCustomBox

        'set previously set custom colors from profile.cfg or default list
        If Main.SDSCustomColorList IsNot Nothing Then
            ' currentCustomColor holds the entry being parsed; the two counters are the next free
            ' custom slot for each picker, starting at zero.
            Dim currentCustomColor As String = String.Empty
            Dim customColorFG As Integer
            Dim customColorBG As Integer

            ' Entries are applied in list order, so the first valid FG_ entry fills the first
            ' foreground custom slot, the next valid one the second, and so on. BG_ entries fill
            ' the background slots the same way, independently.
            For i = 0 To Main.SDSCustomColorList.Count - 1
                currentCustomColor = Main.SDSCustomColorList(i)

                ' An entry with neither prefix is ignored.
                If currentCustomColor.StartsWith("FG_") Then
                    ' Replace removes every occurrence of "FG_", not only the leading one; the
                    ' length check that follows rejects anything that is not then exactly six
                    ' characters.
                    currentCustomColor = currentCustomColor.Replace("FG_", String.Empty)
                    ' A malformed entry is skipped without using up a slot, so later valid entries
                    ' still fill the slots in order.
                    If currentCustomColor.Length = 6 AndAlso General.IsNumericHexStr(currentCustomColor) Then
                        ' The custom slots are the last 24 labels of the picker, and this test
                        ' reduces to customColorFG < 24. Valid entries past the 24th are ignored
                        ' instead of indexing past the array.
                        If FG_ColorPicker.Label.Length - 24 + customColorFG < FG_ColorPicker.Label.Length Then
                            ' The six digits are read as RRGGBB. For example, "FF8000" gives red
                            ' 255, green 128, blue 0, and the three-argument FromArgb makes the
                            ' color fully opaque.
                            FG_ColorPicker.Label(FG_ColorPicker.Label.Length - 24 + customColorFG).BackColor = Color.FromArgb(Integer.Parse(currentCustomColor.Substring(0, 2), Globalization.NumberStyles.HexNumber), Integer.Parse(currentCustomColor.Substring(2, 2), Globalization.NumberStyles.HexNumber), Integer.Parse(currentCustomColor.Substring(4, 2), Globalization.NumberStyles.HexNumber))
                            ' The counter advances only after a color is stored, which keeps valid
                            ' entries contiguous in the slots.
                            customColorFG += 1
                        End If
                    End If
                ElseIf currentCustomColor.StartsWith("BG_") Then
                    currentCustomColor = currentCustomColor.Replace("BG_", String.Empty)
                    If currentCustomColor.Length = 6 AndAlso General.IsNumericHexStr(currentCustomColor) Then
                        ' Background slots use the same last-24 window on BG_ColorPicker with
                        ' their own counter, so FG_ and BG_ entries can be interleaved in the list
                        ' in any order.
                        If BG_ColorPicker.Label.Length - 24 + customColorBG < BG_ColorPicker.Label.Length Then
                            BG_ColorPicker.Label(BG_ColorPicker.Label.Length - 24 + customColorBG).BackColor = Color.FromArgb(Integer.Parse(currentCustomColor.Substring(0, 2), Globalization.NumberStyles.HexNumber), Integer.Parse(currentCustomColor.Substring(2, 2), Globalization.NumberStyles.HexNumber), Integer.Parse(currentCustomColor.Substring(4, 2), Globalization.NumberStyles.HexNumber))
                            customColorBG += 1
                        End If
                    End If
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Closing is not cancelled here; the prompt only decides whether SaveSDSProfileColors runs
    ''' before the form goes away.
    ''' </summary>
    Private Sub FrmColorSelector_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' The flag is read but not cleared in this handler.
        If Main.SDSDisplayColorsChanged = True Then
            Dim result As DialogResult
            result = MyMessageBox.Show(Me, "Changes Not Saved To Sentinel profile.cfg File" & vbCr & vbCr & "Save Changes", "ProScan Client", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            ' If the answer is No, nothing is written to profile.cfg, but FormClosed still updates
            ' the in-memory custom slot list.
            If result = System.Windows.Forms.DialogResult.Yes Then
                'write data to profile.cfg file

                SaveSDSProfileColors()

            End If
        End If
    End Sub

    ''' <summary>
    ''' FormClosed runs after FormClosing whichever answer was given, so custom colors reach Main
    ''' even when the profile save was declined.
    ''' </summary>
    Private Sub FrmColorSelector_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        'saving last selected custom colors
        Main.SDSLastSelectedFGCustomBox = FG_ColorPicker.LastSelectedCustomBox
        Main.SDSLastSelectedBGCustomBox = BG_ColorPicker.LastSelectedCustomBox

        'save custom colors
        Main.SDSCustomColorList = New List(Of String)
        ' The new list replaces the old one. Slots are gathered by label Name here, while Load
        ' fills them by position from the end of the array, so the round trip holds as long as the
        ' Custom-named labels are the last 24 in array order.
        For i = 0 To FG_ColorPicker.Label.Length - 1
            If FG_ColorPicker.Label(i).Name.StartsWith("Custom") Then
                ' ToArgb includes alpha, so an opaque color prints as eight hex digits: orange
                ' (255,128,0) gives "FFFF8000", and Substring(2) drops the alpha pair to leave
                ' "FF8000", the form Load parses back. A color with zero alpha prints six digits
                ' and so comes back as four after the cut, which Load skips.
                Main.SDSCustomColorList.Add("FG_" & FG_ColorPicker.Label(i).BackColor.ToArgb.ToString("X6").Substring(2))
            End If
        Next

        For i = 0 To BG_ColorPicker.Label.Length - 1
            If BG_ColorPicker.Label(i).Name.StartsWith("Custom") Then
                ' Background entries follow all foreground entries in the list, but Load does not
                ' rely on that order because it matches by prefix.
                Main.SDSCustomColorList.Add("BG_" & BG_ColorPicker.Label(i).BackColor.ToArgb.ToString("X6").Substring(2))
            End If
        Next

    End Sub

    ''' <summary>
    ''' All seven selectors raise this event. ColorsStr(0) carries the area's foreground as RRGGBB
    ''' hex and ColorsStr(1) its background; either may be Nothing or empty to leave that picker
    ''' unchanged.
    ''' </summary>
    Private Sub UpdateLableBackColor(sender As Object, ColorsStr() As String) Handles A1_DisplayColorSelector.UpdateLableBackColor, A6_DisplayColorSelector.UpdateLableBackColor, A7_DisplayColorSelector.UpdateLableBackColor, A2_DisplayColorSelector.UpdateLableBackColor, A4_DisplayColorSelector.UpdateLableBackColor, A3_DisplayColorSelector.UpdateLableBackColor, A5_DisplayColorSelector.UpdateLableBackColor
        ' The sender's control name, such as "A3_DisplayColorSelector", is kept in DisplaySelected
        ' for use outside this handler.
        DisplaySelected = CType(sender, DisplayColorSelector).Name

        ' Precondition: a non-empty value must start with six hex characters; shorter or non-hex
        ' text throws from Substring or Integer.Parse.
        If Not ColorsStr(0) Is Nothing Then
            If Not ColorsStr(0) = String.Empty Then
                'set FG color
                FG_ColorPicker.SetColor(Color.FromArgb(Integer.Parse(ColorsStr(0).Substring(0, 2), Globalization.NumberStyles.HexNumber), Integer.Parse(ColorsStr(0).Substring(2, 2), Globalization.NumberStyles.HexNumber), Integer.Parse(ColorsStr(0).Substring(4, 2), Globalization.NumberStyles.HexNumber)))
            End If
        End If

        ' The background is handled independently, so a selector can update just one picker by
        ' sending Nothing or an empty string for the other.
        If Not ColorsStr(1) Is Nothing Then
            If Not ColorsStr(1) = String.Empty Then
                'set BG color
                BG_ColorPicker.SetColor(Color.FromArgb(Integer.Parse(ColorsStr(1).Substring(0, 2), Globalization.NumberStyles.HexNumber), Integer.Parse(ColorsStr(1).Substring(2, 2), Globalization.NumberStyles.HexNumber), Integer.Parse(ColorsStr(1).Substring(4, 2), Globalization.NumberStyles.HexNumber)))
            End If
        End If

    End Sub

#Region "A1"

    ''' <summary>
    ''' Sends mode 1 with empty color strings for every point of layout 1; no result is read back.
    ''' </summary>
    Private Sub A1_Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles A1_Button1.Click
        ' The upper bound is Count - 1, so an empty point list skips the loop and Common still
        ' runs once.
        Dim count As Integer = DisplayColorSelector.SimplePoints.Count - 1

        For i = 0 To count
            ' Each point's X and Y go with the layout id, so the call is made once per point.
            DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=1", DisplayColorSelector.SimplePoints.Item(i).X, DisplayColorSelector.SimplePoints.Item(i).Y, 1, String.Empty, String.Empty)
        Next

        ' Common runs once after every point has been written, not once per point.
        Common()
    End Sub

    ''' <summary>
    ''' Copies layout 1 onto layout 6 point by point. The mode 0 call reads a pair, and the mode 2
    ''' call writes it to the same X and Y under the other id.
    ''' </summary>
    Private Sub A1_Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles A1_Button2.Click
        Dim count As Integer = DisplayColorSelector.SimplePoints.Count - 1
        Dim colors As String()

        For i = 0 To count
            ' The result is used as an array with the foreground hex first and the background hex
            ' second; Nothing means the point has nothing to copy.
            colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=1", DisplayColorSelector.SimplePoints.Item(i).X, DisplayColorSelector.SimplePoints.Item(i).Y, 0, String.Empty, String.Empty)

            If colors IsNot Nothing Then
                ' Both halves must be exactly six hex digits, or the point is left unchanged in
                ' layout 6; a pair is written whole or not at all.
                If colors(0).Length = 6 AndAlso General.IsNumericHexStr(colors(0)) AndAlso colors(1).Length = 6 AndAlso General.IsNumericHexStr(colors(1)) Then
                    ' Both ids are addressed through the same SimplePoints entry, so source and
                    ' target use the same X and Y.
                    DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=6", DisplayColorSelector.SimplePoints.Item(i).X, DisplayColorSelector.SimplePoints.Item(i).Y, 2, colors(0), colors(1))
                End If
            End If
        Next

        Common()
    End Sub

    ''' <summary>
    ''' Writes a random foreground and background to every point of layout 1 through mode 2.
    ''' </summary>
    Private Sub A1_Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles A1_Button3.Click
        Dim count As Integer = DisplayColorSelector.SimplePoints.Count - 1

        For i = 0 To count
            ' GetForeColorRandom takes no argument while GetBackColorRandom receives the loop
            ' index; both are called again for each point.
            DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=1", DisplayColorSelector.SimplePoints.Item(i).X, DisplayColorSelector.SimplePoints.Item(i).Y, 2, GetForeColorRandom(), GetBackColorRandom(i))
        Next

        Common()
    End Sub

#End Region

#Region "A6"

    ''' <summary>
    ''' The same mode 1 pass as A1_Button1, under layout id 6.
    ''' </summary>
    Private Sub A6_Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles A6_Button1.Click
        Dim count As Integer = DisplayColorSelector.SimplePoints.Count - 1

        For i = 0 To count
            DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=6", DisplayColorSelector.SimplePoints.Item(i).X, DisplayColorSelector.SimplePoints.Item(i).Y, 1, String.Empty, String.Empty)
        Next

        Common()
    End Sub

    ''' <summary>
    ''' The reverse of A1_Button2: reads layout 6 and writes layout 1.
    ''' </summary>
    Private Sub A6_Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles A6_Button2.Click
        Dim count As Integer = DisplayColorSelector.SimplePoints.Count - 1
        Dim colors As String()

        For i = 0 To count
            colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=6", DisplayColorSelector.SimplePoints.Item(i).X, DisplayColorSelector.SimplePoints.Item(i).Y, 0, String.Empty, String.Empty)

            ' If the read returns Nothing for a point, that point of layout 1 keeps its current
            ' colors.
            If colors IsNot Nothing Then
                If colors(0).Length = 6 AndAlso General.IsNumericHexStr(colors(0)) AndAlso colors(1).Length = 6 AndAlso General.IsNumericHexStr(colors(1)) Then
                    ' A point whose pair fails the hex check also keeps its existing layout 1
                    ' colors.
                    DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=1", DisplayColorSelector.SimplePoints.Item(i).X, DisplayColorSelector.SimplePoints.Item(i).Y, 2, colors(0), colors(1))
                End If
            End If
        Next

        Common()
    End Sub

    ''' <summary>
    ''' Random colors go to layout 6 only; layout 1 is not touched.
    ''' </summary>
    Private Sub A6_Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles A6_Button3.Click
        Dim count As Integer = DisplayColorSelector.SimplePoints.Count - 1

        For i = 0 To count
            DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=6", DisplayColorSelector.SimplePoints.Item(i).X, DisplayColorSelector.SimplePoints.Item(i).Y, 2, GetForeColorRandom(), GetBackColorRandom(i))
        Next

        Common()
    End Sub

#End Region

#Region "A2"

    ''' <summary>
    ''' The detail layouts iterate DetailPoints instead of SimplePoints, so only points in that list
    ''' are covered by the layout 2 and 7 buttons.
    ''' </summary>
    Private Sub A2_Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles A2_Button1.Click
        Dim count As Integer = DisplayColorSelector.DetailPoints.Count - 1

        For i = 0 To count
            DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints.Item(i).X, DisplayColorSelector.DetailPoints.Item(i).Y, 1, String.Empty, String.Empty)
        Next

        Common()
    End Sub

    ''' <summary>
    ''' Copies layout 2 onto layout 7 across DetailPoints, skipping any point whose pair is not two
    ''' six-digit hex strings.
    ''' </summary>
    Private Sub A2_Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles A2_Button2.Click
        Dim count As Integer = DisplayColorSelector.DetailPoints.Count - 1
        Dim colors As String()

        For i = 0 To count
            colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints.Item(i).X, DisplayColorSelector.DetailPoints.Item(i).Y, 0, String.Empty, String.Empty)

            If colors IsNot Nothing Then
                If colors(0).Length = 6 AndAlso General.IsNumericHexStr(colors(0)) AndAlso colors(1).Length = 6 AndAlso General.IsNumericHexStr(colors(1)) Then
                    DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=7", DisplayColorSelector.DetailPoints.Item(i).X, DisplayColorSelector.DetailPoints.Item(i).Y, 2, colors(0), colors(1))
                End If
            End If
        Next

        Common()
    End Sub

    ''' <summary>
    ''' Random colors for layout 2, with the point index passed to the background generator.
    ''' </summary>
    Private Sub A2_Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles A2_Button3.Click
        Dim count As Integer = DisplayColorSelector.DetailPoints.Count - 1

        For i = 0 To count
            DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints.Item(i).X, DisplayColorSelector.DetailPoints.Item(i).Y, 2, GetForeColorRandom(), GetBackColorRandom(i))
        Next

        Common()
    End Sub

#End Region

#Region "A7"

    ''' <summary>
    ''' Mode 1 pass over DetailPoints under layout id 7.
    ''' </summary>
    Private Sub A7_Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles A7_Button1.Click
        Dim count As Integer = DisplayColorSelector.DetailPoints.Count - 1

        For i = 0 To count
            DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=7", DisplayColorSelector.DetailPoints.Item(i).X, DisplayColorSelector.DetailPoints.Item(i).Y, 1, String.Empty, String.Empty)
        Next

        Common()
    End Sub

    ''' <summary>
    ''' The reverse of A2_Button2: reads layout 7 and writes layout 2.
    ''' </summary>
    Private Sub A7_Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles A7_Button2.Click
        Dim count As Integer = DisplayColorSelector.DetailPoints.Count - 1
        Dim colors As String()

        For i = 0 To count
            colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=7", DisplayColorSelector.DetailPoints.Item(i).X, DisplayColorSelector.DetailPoints.Item(i).Y, 0, String.Empty, String.Empty)

            If colors IsNot Nothing Then
                If colors(0).Length = 6 AndAlso General.IsNumericHexStr(colors(0)) AndAlso colors(1).Length = 6 AndAlso General.IsNumericHexStr(colors(1)) Then
                    DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints.Item(i).X, DisplayColorSelector.DetailPoints.Item(i).Y, 2, colors(0), colors(1))
                End If
            End If
        Next

        Common()
    End Sub

    ''' <summary>
    ''' Random colors for layout 7 only.
    ''' </summary>
    Private Sub A7_Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles A7_Button3.Click
        Dim count As Integer = DisplayColorSelector.DetailPoints.Count - 1

        For i = 0 To count
            DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=7", DisplayColorSelector.DetailPoints.Item(i).X, DisplayColorSelector.DetailPoints.Item(i).Y, 2, GetForeColorRandom(), GetBackColorRandom(i))
        Next

        Common()
    End Sub

#End Region

#Region "A3"

    ''' <summary>
    ''' Mode 1 pass for layout 3 over S_CC_WX_TOPoints, the list shared by layouts 3, 4 and 5.
    ''' </summary>
    Private Sub A3_Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles A3_Button1.Click
        Dim count As Integer = DisplayColorSelector.S_CC_WX_TOPoints.Count - 1

        For i = 0 To count
            DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=3", DisplayColorSelector.S_CC_WX_TOPoints.Item(i).X, DisplayColorSelector.S_CC_WX_TOPoints.Item(i).Y, 1, String.Empty, String.Empty)
        Next

        Common()
    End Sub

    ''' <summary>
    ''' Copies layout 3 onto layout 4; points whose pair fails the six-digit hex check keep their
    ''' layout 4 colors.
    ''' </summary>
    Private Sub A3_Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles A3_Button2.Click
        Dim count As Integer = DisplayColorSelector.S_CC_WX_TOPoints.Count - 1
        Dim colors As String()

        For i = 0 To count
            colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=3", DisplayColorSelector.S_CC_WX_TOPoints.Item(i).X, DisplayColorSelector.S_CC_WX_TOPoints.Item(i).Y, 0, String.Empty, String.Empty)

            If colors IsNot Nothing Then
                If colors(0).Length = 6 AndAlso General.IsNumericHexStr(colors(0)) AndAlso colors(1).Length = 6 AndAlso General.IsNumericHexStr(colors(1)) Then
                    DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=4", DisplayColorSelector.S_CC_WX_TOPoints.Item(i).X, DisplayColorSelector.S_CC_WX_TOPoints.Item(i).Y, 2, colors(0), colors(1))
                End If
            End If
        Next

        Common()
    End Sub

    ''' <summary>
    ''' Same read and check as A3_Button2, but the target id is layout 5.
    ''' </summary>
    Private Sub A3_Button4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles A3_Button4.Click
        Dim count As Integer = DisplayColorSelector.S_CC_WX_TOPoints.Count - 1
        Dim colors As String()

        For i = 0 To count
            colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=3", DisplayColorSelector.S_CC_WX_TOPoints.Item(i).X, DisplayColorSelector.S_CC_WX_TOPoints.Item(i).Y, 0, String.Empty, String.Empty)

            If colors IsNot Nothing Then
                If colors(0).Length = 6 AndAlso General.IsNumericHexStr(colors(0)) AndAlso colors(1).Length = 6 AndAlso General.IsNumericHexStr(colors(1)) Then
                    DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=5", DisplayColorSelector.S_CC_WX_TOPoints.Item(i).X, DisplayColorSelector.S_CC_WX_TOPoints.Item(i).Y, 2, colors(0), colors(1))
                End If
            End If
        Next

        Common()
    End Sub

    ''' <summary>
    ''' Random colors for layout 3; layouts 4 and 5 are unchanged.
    ''' </summary>
    Private Sub A3_Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles A3_Button3.Click
        Dim count As Integer = DisplayColorSelector.S_CC_WX_TOPoints.Count - 1

        For i = 0 To count
            DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=3", DisplayColorSelector.S_CC_WX_TOPoints.Item(i).X, DisplayColorSelector.S_CC_WX_TOPoints.Item(i).Y, 2, GetForeColorRandom(), GetBackColorRandom(i))
        Next

        Common()
    End Sub

#End Region

#Region "A4"

    ''' <summary>
    ''' Mode 1 pass for layout 4 over the shared three-layout point list.
    ''' </summary>
    Private Sub A4_Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles A4_Button1.Click
        Dim count As Integer = DisplayColorSelector.S_CC_WX_TOPoints.Count - 1

        For i = 0 To count
            DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=4", DisplayColorSelector.S_CC_WX_TOPoints.Item(i).X, DisplayColorSelector.S_CC_WX_TOPoints.Item(i).Y, 1, String.Empty, String.Empty)
        Next

        Common()
    End Sub

    ''' <summary>
    ''' Copies layout 4 onto layout 3.
    ''' </summary>
    Private Sub A4_Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles A4_Button2.Click
        Dim count As Integer = DisplayColorSelector.S_CC_WX_TOPoints.Count - 1
        Dim colors As String()

        For i = 0 To count
            colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=4", DisplayColorSelector.S_CC_WX_TOPoints.Item(i).X, DisplayColorSelector.S_CC_WX_TOPoints.Item(i).Y, 0, String.Empty, String.Empty)

            If colors IsNot Nothing Then
                If colors(0).Length = 6 AndAlso General.IsNumericHexStr(colors(0)) AndAlso colors(1).Length = 6 AndAlso General.IsNumericHexStr(colors(1)) Then
                    DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=3", DisplayColorSelector.S_CC_WX_TOPoints.Item(i).X, DisplayColorSelector.S_CC_WX_TOPoints.Item(i).Y, 2, colors(0), colors(1))
                End If
            End If
        Next

        Common()
    End Sub

    ''' <summary>
    ''' Copies layout 4 onto layout 5. Across layouts 3, 4 and 5, each layout has one copy button
    ''' per sibling, giving six copy directions in all.
    ''' </summary>
    Private Sub A4_Button4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles A4_Button4.Click
        Dim count As Integer = DisplayColorSelector.S_CC_WX_TOPoints.Count - 1
        Dim colors As String()

        For i = 0 To count
            colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=4", DisplayColorSelector.S_CC_WX_TOPoints.Item(i).X, DisplayColorSelector.S_CC_WX_TOPoints.Item(i).Y, 0, String.Empty, String.Empty)

            If colors IsNot Nothing Then
                If colors(0).Length = 6 AndAlso General.IsNumericHexStr(colors(0)) AndAlso colors(1).Length = 6 AndAlso General.IsNumericHexStr(colors(1)) Then
                    DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=5", DisplayColorSelector.S_CC_WX_TOPoints.Item(i).X, DisplayColorSelector.S_CC_WX_TOPoints.Item(i).Y, 2, colors(0), colors(1))
                End If
            End If
        Next

        Common()
    End Sub

    ''' <summary>
    ''' Random colors for layout 4 only.
    ''' </summary>
    Private Sub A4_Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles A4_Button3.Click
        Dim count As Integer = DisplayColorSelector.S_CC_WX_TOPoints.Count - 1

        For i = 0 To count
            DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=4", DisplayColorSelector.S_CC_WX_TOPoints.Item(i).X, DisplayColorSelector.S_CC_WX_TOPoints.Item(i).Y, 2, GetForeColorRandom(), GetBackColorRandom(i))
        Next

        Common()
    End Sub

#End Region

#Region "A5"

    ''' <summary>
    ''' Mode 1 pass for layout 5 over S_CC_WX_TOPoints.
    ''' </summary>
    Private Sub A5_Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles A5_Button1.Click
        Dim count As Integer = DisplayColorSelector.S_CC_WX_TOPoints.Count - 1

        For i = 0 To count
            DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=5", DisplayColorSelector.S_CC_WX_TOPoints.Item(i).X, DisplayColorSelector.S_CC_WX_TOPoints.Item(i).Y, 1, String.Empty, String.Empty)
        Next

        Common()
    End Sub

    ''' <summary>
    ''' Copies layout 5 onto layout 3, using the same per-point validity check as the other copy
    ''' buttons.
    ''' </summary>
    Private Sub A5_Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles A5_Button2.Click
        Dim count As Integer = DisplayColorSelector.S_CC_WX_TOPoints.Count - 1
        Dim colors As String()

        For i = 0 To count
            colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=5", DisplayColorSelector.S_CC_WX_TOPoints.Item(i).X, DisplayColorSelector.S_CC_WX_TOPoints.Item(i).Y, 0, String.Empty, String.Empty)

            If colors IsNot Nothing Then
                If colors(0).Length = 6 AndAlso General.IsNumericHexStr(colors(0)) AndAlso colors(1).Length = 6 AndAlso General.IsNumericHexStr(colors(1)) Then
                    DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=3", DisplayColorSelector.S_CC_WX_TOPoints.Item(i).X, DisplayColorSelector.S_CC_WX_TOPoints.Item(i).Y, 2, colors(0), colors(1))
                End If
            End If
        Next

        Common()
    End Sub

    ''' <summary>
    ''' Copies layout 5 onto layout 4; since the two share a map, this makes them match at every
    ''' point that has a valid pair.
    ''' </summary>
    Private Sub A5_Button4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles A5_Button4.Click
        Dim count As Integer = DisplayColorSelector.S_CC_WX_TOPoints.Count - 1
        Dim colors As String()

        For i = 0 To count
            colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=5", DisplayColorSelector.S_CC_WX_TOPoints.Item(i).X, DisplayColorSelector.S_CC_WX_TOPoints.Item(i).Y, 0, String.Empty, String.Empty)

            If colors IsNot Nothing Then
                If colors(0).Length = 6 AndAlso General.IsNumericHexStr(colors(0)) AndAlso colors(1).Length = 6 AndAlso General.IsNumericHexStr(colors(1)) Then
                    DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=4", DisplayColorSelector.S_CC_WX_TOPoints.Item(i).X, DisplayColorSelector.S_CC_WX_TOPoints.Item(i).Y, 2, colors(0), colors(1))
                End If
            End If
        Next

        Common()
    End Sub

    ''' <summary>
    ''' Random colors for layout 5, followed by a single call to Common.
    ''' </summary>
    Private Sub A5_Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles A5_Button3.Click
        Dim count As Integer = DisplayColorSelector.S_CC_WX_TOPoints.Count - 1

        For i = 0 To count
            DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=5", DisplayColorSelector.S_CC_WX_TOPoints.Item(i).X, DisplayColorSelector.S_CC_WX_TOPoints.Item(i).Y, 2, GetForeColorRandom(), GetBackColorRandom(i))
        Next

        Common()
    End Sub

#End Region

#End Region

End Class
