' Fills the virtual scanner's display with a fixed test pattern picked by the current radio type,
' then passes the finished string to the display and sets a fixed frequency readout. Most radio
' types get one literal string, and some also switch on or recolor front-panel lights. The two
' groups handled at the end cycle through seven screens, one per call, driven by a counter that
' survives between calls. Each screen is split on commas, patched field by field and rejoined, and
' then its last text field is cut up by an asterisk mask to label three soft buttons. Option
' Compare Text makes string comparisons here, including the mask test, use text comparison.
Option Compare Text

Partial Module RadioSpecific

    ''' <summary>
    ''' Takes no arguments. Its inputs are _RadioType and the static counter, and it writes to
    ''' shared objects: DisplayData, ScannerData1 and the VirtualScanner1 panels. Each call moves to
    ''' the next screen, so calling it repeatedly steps through the patterns in order.
    ''' </summary>
    Public Sub DisplaysOn()
        ' A Static local keeps its value between calls and starts at zero, so the first call
        ' produces screen 1.
        Static TestScreenNumber As Int32
        ' The counter advances on every call, whatever the radio type, including types whose
        ' branch ignores it. Switching types mid-cycle therefore resumes at whatever number was
        ' reached.
        TestScreenNumber += 1
        ' Keeps the counter in the range 1 to 7. For example, a call that raises it from 7 to 8
        ' resets it to 1. The inner Select Case blocks cover only 1 through 7, and this range is
        ' what guarantees d or s is assigned before it is joined.
        If TestScreenNumber > 7 Then TestScreenNumber = 1

        ' Every Case assigns DisplayData. A _RadioType that matches no Case leaves DisplayData
        ' untouched here, so the display receives whatever value it already held.
        Select Case _RadioType
            Case RadioType.BC250D
                ' The pattern alternates 16-character text runs with Space(16). For example, "TEST
                ' + P C500 Lo" is 16 characters, and "1299.9250 NFM" plus the three ChrW
                ' characters is also 16. Keeping each run at 16 keeps every later run in the same
                ' position.
                DisplayData = "TEST + P C500 Lo" & Space(16) &
                              "1299.9250 NFM" & ChrW(&H12) & ChrW(&H14) & ChrW(&H16) & Space(16) & "ABCDEFGHIJKLMNOP" & Space(16) &
                              "1234567890123456" & Space(16)

            ' Uses the same layout as the previous case. Only the first run differs, and it still
            ' totals 16 characters with its ChrW character.
            Case RadioType.BC296D, RadioType.BC785D, RadioType.BC796D
                DisplayData = "TEST + " & ChrW(&H17) & " C1000Lo" & Space(16) &
                              "1299.9250 NFM" & ChrW(&H12) & ChrW(&H14) & ChrW(&H16) & Space(16) & "ABCDEFGHIJKLMNOP" & Space(16) &
                              "1234567890123456" & Space(16)

            Case RadioType.BC780XLT
                ' One unbroken literal with no commas and no Space padding. It is handed to the
                ' display exactly as written.
                DisplayData = "+500++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++1299.9250+++++++888888++++++++ABCDEFGHIJKLMNOP1234567890123456"

            ' All of these types share one comma-separated pattern and the same light settings.
            Case RadioType.BCT15, RadioType.BCT15X, RadioType.BC125AT, RadioType.BR330T, RadioType.BC346XT,
                     RadioType.BC346XTC, RadioType.BCD325P2, RadioType.BCD396T, RadioType.BCD396XT, RadioType.BCD996T,
                     RadioType.BCD996P2, RadioType.BCD996XT, RadioType.BCD160DN, RadioType.UBCD160DN,
                     RadioType.BCD260DN, RadioType.UBCD260DN, RadioType.UBC125XLT, RadioType.UBC126AT
                ' The fields are separated by commas. Doubled commas leave empty fields between
                ' the text fields, and they are kept in the string as written.
                DisplayData = "111000,ABCDEFGHIJKLMNOP,,1234567890" & ChrW(&H80) & "Ì" & ChrW(&H81) & ChrW(&H82) & "56,,abcdefghijklmnop,,ABCDEFGHIJKLMNOP,,1234567890123456,,1234567890123456,,"

                ' If FrontPanel_DMA1 is Nothing, the pattern is still assigned and shown. Only the
                ' three light settings are skipped.
                If VirtualScanner1.FrontPanel_DMA1 IsNot Nothing Then
                    ' Both lights are switched on, and the second is given a lime color, so the
                    ' test screen shows them lit.
                    VirtualScanner1.FrontPanel_DMA1.Light1On = True
                    VirtualScanner1.FrontPanel_DMA1.Light2Color = Color.Lime
                    VirtualScanner1.FrontPanel_DMA1.Light2On = True
                End If

            ' These types get one long comma-separated literal. It is built from plain text, ChrW
            ' characters, StrDup runs and Space padding, and it ends with a run of short fields.
            Case RadioType.BCD536HP, RadioType.UBCD536PT
                DisplayData =
            "001100," & ChrW(&H4) & ChrW(&H93) & ChrW(&H2) & ChrW(&H3) & ChrW(&H91) & ChrW(&H92) & "789012345678901234567890ÀÁ¬" & ChrW(&HAD) & ChrW(&H83) & ChrW(&H84) &
            "," & Space(10) & "***,±²³ ÐÑÒ »¼½ £¤¥ ÈÉÊ ÍÎÏ456" & ChrW(&H6) & ChrW(&H7) &
            ChrW(&H98) & ChrW(&H99) & ChrW(&H9A) & ChrW(&H9B) & ChrW(&H9C) & ChrW(&H9D) & ChrW(&H9E) & ChrW(&H9F) &
            ",,ÆÇ ÄÅ   " & ChrW(&HA0) & "¡¢£¤¥¦§" &
            ChrW(&H8) & ChrW(&H9) & ChrW(&HB) & ChrW(&HC) & ChrW(&HE) & ChrW(&HB) & ChrW(&HC) & ChrW(&HE) & ChrW(&H15) & ChrW(&H16) & ChrW(&HF) & ChrW(&H10) & ChrW(&HE) & ChrW(&HB) & ChrW(&H12) & ChrW(&H14) & ChrW(&HE) & ChrW(&HB) &
            "  ,," & ChrW(&H80) & ChrW(&H81) & ChrW(&H82) & ChrW(&H83) & ChrW(&H84) & ChrW(&H85) & ChrW(&H86) &
            ChrW(&H87) & ChrW(&H87) & ChrW(&H87) & ChrW(&H87) & ChrW(&H87) & ChrW(&H87) & ChrW(&H87) & ChrW(&H87) & ChrW(&H87) &
            ChrW(&H5) & ChrW(&H6) & ChrW(&H7) & "01234" & ChrW(&H98) & ChrW(&H99) & ChrW(&H9A) & ChrW(&H9B) &
            ChrW(&H88) & ChrW(&H89) & ChrW(&H8A) & ChrW(&H8B) & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) &
            "," & Space(20) & "***,B234567890123456789012345678901234µ¶," & StrDup(34, "_") & "," &
            ChrW(&H8) & ChrW(&H9) & ChrW(&HB) & ChrW(&HC) & ChrW(&HE) & ChrW(&HB) & ChrW(&HC) & ChrW(&HE) & ChrW(&H15) & ChrW(&H16) & ChrW(&HF) & ChrW(&H10) & ChrW(&HE) & ChrW(&HB) & ChrW(&H12) & ChrW(&H14) & ChrW(&HE) & ChrW(&HB) &
            "9012345678901234·¸,,1,1,0,0,,,5,OFF,3"
                ' Alongside the pattern, the alert color of ScannerKnob3 on FrontPanel_HP1 is set
                ' to lime.
                VirtualScanner1.FrontPanel_HP1.ScannerKnob3.AlertColor = Color.Lime

            ' This group's literal pairs 24-character text fields with 24-character StrDup runs of
            ' underscores or asterisks.
            Case RadioType.BCD436HP, RadioType.UBCD436PT, RadioType.UBCD3600XLT
                ' For example, "A23456789012345678901234" is 24 characters and is followed by a
                ' field of StrDup(24, "_"). Editing any text field without keeping it at 24
                ' characters breaks that pairing.
                DisplayData =
            "00110110110000," & ChrW(&H4) & ChrW(&H93) & ChrW(&H2) & ChrW(&H3) & ChrW(&H91) & ChrW(&H92) & "78901234567890¬" & ChrW(&HAD) & ChrW(&H83) & ChrW(&H84) &
            ",,A23456789012345678901234," & StrDup(24, "_") & ",ABCDEFGHIJKLMNOPQRSTUVWX," & StrDup(24, "*") &
            ",B23456789012345678901234," & StrDup(24, "*") & ",±²³ ÐÑÒ »¼½ " & ChrW(&HF) & ChrW(&H10) & ChrW(&HE) & ChrW(&HB) &
            ChrW(&H98) & ChrW(&H99) & ChrW(&H9A) & ChrW(&H9B) & ChrW(&H9C) & ChrW(&H9D) & ChrW(&H9E) & ChrW(&H9F) & "," & StrDup(24, "_") & "," &
            ChrW(&H80) & ChrW(&H81) & ChrW(&H82) & ChrW(&H83) & ChrW(&H84) & ChrW(&H85) & ChrW(&H86) & " ÆÇ ÄÅ " & ChrW(&H2) & ChrW(&H3) &
            "78901234,,12345à" & ChrW(&H5) & ChrW(&H6) & ChrW(&H7) & "012" & ChrW(&H98) & ChrW(&H99) & ChrW(&H9A) & ChrW(&H9B) &
            ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & ChrW(&H88) & ChrW(&H89) & ChrW(&H8A) & ChrW(&H8B) &
            ",,C23456789012345678901234," & Space(10) & "___," &
            ChrW(&H8) & ChrW(&H9) & ChrW(&HB) & ChrW(&HC) & ChrW(&HE) & ChrW(&HB) & ChrW(&HC) & ChrW(&HE) & ChrW(&H15) & ChrW(&H16) & ChrW(&HF) & ChrW(&H10) & ChrW(&HE) & ChrW(&HB) & ChrW(&H12) & ChrW(&H14) & ChrW(&HE) & ChrW(&HB) &
            "901234," & Space(20) & "***,D23456789012345678901234,,E23456789012345678901234," & StrDup(24, "*") &
            ",£¤¥ ÈÉÊ ÍÎÏ 345" & ChrW(&H6) & ChrW(&H7) & "8901234," & StrDup(24, "_") & ",F234567890123456789012µ¶,," &
            ChrW(&H8) & ChrW(&H9) & ChrW(&HB) & ChrW(&HC) & ChrW(&HE) & ChrW(&HB) & ChrW(&HC) & ChrW(&HE) & ChrW(&H15) & ChrW(&H16) & ChrW(&HF) & ChrW(&H10) & ChrW(&HE) & ChrW(&HB) & ChrW(&H12) & ChrW(&H14) & ChrW(&HE) & ChrW(&HB) &
            "9012·¸,,,1,1,0,0,,,0,OFF,3"
                ' The on color is set before Illuminate, so the light is lit directly in that
                ' color.
                VirtualScanner1.FrontPanel_SDS1.Light1.OnLight = Color.DeepSkyBlue
                VirtualScanner1.FrontPanel_SDS1.Light1.Illuminate = True

            ' These types cycle through seven screens. Each screen is built as one literal, split
            ' into fields, patched by index, joined back into DisplayData, and finally mined for
            ' three button labels.
            Case RadioType.SDS100, RadioType.SDS150, RadioType.SDS100E, RadioType.USDS100
                ' d starts as Nothing. It is assigned in each of the cases 1 through 7, and the
                ' counter's wrap means one of those cases always runs before String.Join reads d.
                Dim d() As String = Nothing
                ' Besides the display text, each screen sets ScannerData1.InfoMode and the on
                ' color of Light1. The panel mode and light therefore change together with the
                ' screen.
                Select Case TestScreenNumber
                    Case 1
                        ' Text fields on this screen are 24 characters wide and are separated by
                        ' fields of 30 spaces or underscores. The literal ends with a comma, so
                        ' splitting it leaves an empty last field.
                        DisplayData =
                    "00110110110000," & ChrW(&H2) & ChrW(&H3) & "ATT   ---   Date  Time  ¬" & ChrW(&HAD) & ChrW(&H83) & ChrW(&H84) & "," &
                    Space(30) & ",  VOL   SQ    P25   Slot  " & ChrW(&H85) & ChrW(&H86) & ChrW(&H1A) & ChrW(&H1B) & "," & StrDup(30, "_") &
                    ",System Name" & Space(13) & "," & Space(24) & "," & Space(24) & "," & Space(24) & ",Favorites List Name" & Space(7) & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & "," & StrDup(30, "_") &
                    ",Department Name" & Space(9) & "," & Space(24) & "," & Space(24) & "," & Space(24) & "," & Space(26) & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & "," & StrDup(30, "_") &
                    ",Channel Name" & Space(12) & "," & Space(24) & "," & Space(24) & "," & Space(24) & ",Frequency" & Space(17) & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & "," &
                    Space(30) & ",Service Type    CTCSS/DCS/NAC ," & StrDup(30, "_") &
                    ", N" & ChrW(&H14) & ChrW(&H15) & ChrW(&H92) & ChrW(&H93) & " ±²³V+0---" & ChrW(&H8B) & ChrW(&H8C) & ChrW(&H8D) & "µ¶·" & ChrW(&HA0) & "¡¢" & ChrW(&H81) & ChrW(&H82) & " WX ," &
                    Space(30) & ", ---T - Color    B-COLOR ,********* ********** *********,"
                        ' Splitting gives 30 fields here, indexes 0 to 29. Field 27 is the button
                        ' text, 28 is the asterisk mask and 29 is the empty field after the final
                        ' comma. The assignments below address fields by index, so adding or
                        ' removing a comma in the literal shifts every index after it.
                        d = DisplayData.Split(CChar(","))
                        ' The replacement keeps the 24-character width: "System Name " (12) plus
                        ' "34567890123" (11) plus "-" (1) makes 24.
                        d(5) = "System Name 34567890123-"
                        ' Fields 6 and 8 change from 24 spaces to 24 asterisks, so the width stays
                        ' the same.
                        d(6) = StrDup(24, "*")
                        ' "Simple Conv 3456789012" is 22 characters, and the two ChrW characters
                        ' bring it to 24.
                        d(7) = "Simple Conv 3456789012" & ChrW(&H6) & ChrW(&H7)
                        d(8) = StrDup(24, "*")
                        ' Field 9 started as "Favorites List Name" (19), 7 spaces and 4 ChrW
                        ' characters, which is 30. The replacement is 24 characters plus 2 plus 4,
                        ' also 30.
                        d(9) = "Favorite 012345678901234" & ChrW(&H6) & ChrW(&H7) & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97)
                        d(11) = "Department 234567890123-"
                        ' This line flashes in real scanner. Just displays these characters here.
                        d(13) = "Scan Modeà Nothing to   "
                        ' The original field 15 was 26 spaces plus four ChrW characters. Here 26
                        ' digits take the place of the spaces, and the same four characters
                        ' follow.
                        d(15) = "12345678901234567890123456" & ChrW(&H98) & ChrW(&H99) & ChrW(&H9A) & ChrW(&H9B)
                        ' "Channel " (8) plus "901234567890123" (15) plus "-" makes 24 characters.
                        d(17) = "Channel 901234567890123-"
                        ' Four ChrW characters, 18 visible characters and two more ChrW characters
                        ' make 24.
                        d(19) = ChrW(&H1A) & ChrW(&H1B) & ChrW(&H1C) & ChrW(&H1D) & "ÄÅÆÇ9012à4á6789012" & ChrW(&H6) & ChrW(&H7)
                        ' "Frequency " (10) plus 16 characters plus four ChrW characters makes 30,
                        ' matching the width of the original field 21.
                        d(21) = "Frequency 12à4á67890123456" & ChrW(&H9C) & ChrW(&H9D) & ChrW(&H9E) & ChrW(&H9F)
                        ' Emptying field 25 keeps the commas on either side. The field count and
                        ' all later indexes therefore stay the same.
                        d(25) = ""
                        ' Replaces the button text in field 27. Run through the mask in field 28,
                        ' it yields the labels "SYSTEM", "DEPT" and "CHANNEL", as traced further
                        ' down.
                        d(27) = " SYSTEM      DEPT     CHANNEL "
                        ScannerData1.InfoMode = "Scan"
                        VirtualScanner1.FrontPanel_SDS1.Light1.OnLight = Color.DeepSkyBlue

                    ' Screen 2 reuses screen 1's 30-field layout with Site Name and TGID labels
                    ' and patches only three fields.
                    Case 2
                        DisplayData =
                    "00110110110000," & ChrW(&H2) & ChrW(&H3) & "ATT   ---   Date  Time  ¬" & ChrW(&HAD) & ChrW(&H83) & ChrW(&H84) & "," &
                    Space(30) & ",  VOL   SQ    P25   Slot  " & ChrW(&H85) & ChrW(&H86) & ChrW(&H1A) & ChrW(&H1B) & "," & StrDup(30, "_") &
                    ",System Name" & Space(13) & "," & Space(24) & "," & Space(24) & "," & Space(24) & ",Favorites List Name" & Space(7) & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & "," & StrDup(30, "_") &
                    ",Department Name" & Space(9) & "," & Space(24) & "," & Space(24) & "," & Space(24) & ",Site Name" & Space(17) & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & "," & StrDup(30, "_") &
                    ",Channel Name" & Space(12) & "," & Space(24) & "," & Space(24) & "," & Space(24) & ",TGID" & Space(22) & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & "," &
                    Space(30) & ",Service Type    CTCSS/DCS/NAC ," & StrDup(30, "_") &
                    ",N" & ChrW(&H14) & ChrW(&H15) & ChrW(&H92) & ChrW(&H93) & " ±²³V+0---" & ChrW(&H8B) & ChrW(&H8C) & ChrW(&H8D) & "µ¶·" & ChrW(&HA0) & "¡¢" & ChrW(&H81) & ChrW(&H82) & " WX ," &
                    Space(30) & ",   ---     T-COLOR    B-COLOR ,********* ********** *********,"
                        ' The layout is unchanged from screen 1, so index 27 is again the button
                        ' text and 28 the mask.
                        d = DisplayData.Split(CChar(","))
                        d(5) = "System Name 34567890123-"
                        ' "Simple Trunk " (13) plus nine digits plus two ChrW characters keeps the
                        ' field at 24.
                        d(7) = "Simple Trunk 456789012" & ChrW(&H6) & ChrW(&H7)
                        d(27) = " SYSTEM      DEPT     CHANNEL "
                        ScannerData1.InfoMode = "Trunk"
                        ' The light color differs from screen 1, so each screen can be told apart
                        ' on the panel.
                        VirtualScanner1.FrontPanel_SDS1.Light1.OnLight = Color.Red

                    ' Screens 3 to 7 use a longer layout. Extra info fields and 30-space
                    ' separators push the button text to index 33, the mask to 34 and the empty
                    ' field to 35.
                    Case 3
                        DisplayData =
            "00001010100000000," & ChrW(&H2) & ChrW(&H3) & "ATT   ---   Date  Time  ¬" & ChrW(&HAD) & ChrW(&H83) & ChrW(&H84) & "," &
            Space(30) & ",Info Area 1   P25   Slot  " & ChrW(&H85) & ChrW(&H86) & ChrW(&H1A) & ChrW(&H1B) & "," &
            Space(30) & ",Info Area 2     VOL & SQ      ," &
            Space(30) & ",Info Area 3     Number Tag    ," &
            Space(30) & ",System Name" & Space(13) & "," & Space(24) & ",Favorites List Name" & Space(7) & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & "," &
            Space(30) & ",Department Name" & Space(9) & "," & Space(24) & "," & Space(26) & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & "," &
            Space(30) & ",Channel Name" & Space(12) & "," & Space(24) & ",Frequency" & Space(17) & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & "," &
            Space(30) & ",Service Type    CTCSS/DCS/NAC ," &
            Space(30) & ",Sys/Net ID      TGID" & Space(10) & "," &
            Space(30) & ",RFSS ID" & Space(9) & "Site ID" & Space(7) & "," &
            Space(30) & ",WACN" & Space(12) & "Batt Voltage  ," &
            Space(30) & ",Unit ID" & Space(9) & "RSSI" & Space(10) & "," &
            Space(30) & ",N" & ChrW(&H14) & ChrW(&H15) & ChrW(&H92) & ChrW(&H93) & " ±²³V+0---" & ChrW(&H8B) & ChrW(&H8C) & ChrW(&H8D) & "µ¶·" & ChrW(&HA0) & "¡¢" & ChrW(&H81) & ChrW(&H82) & " WX ," &
            Space(30) & ",   ---     T-COLOR    B-COLOR ,********* ********** *********,"
                        ' Splitting gives 36 fields here. Field 9 holds the System Name label and
                        ' is the only text field patched.
                        d = DisplayData.Split(CChar(","))
                        ' "System Name - Det Conv" is 22 characters, and the two ChrW characters
                        ' bring it to 24.
                        d(9) = "System Name - Det Conv" & ChrW(&H6) & ChrW(&H7)
                        ' Index 33 is patched rather than 27 because this layout is longer.
                        d(33) = " SYSTEM      DEPT     CHANNEL "
                        ScannerData1.InfoMode = "Scan"
                        VirtualScanner1.FrontPanel_SDS1.Light1.OnLight = Color.Magenta

                    ' Same layout as screen 3, with Site Name, TGID and Frequency in different
                    ' fields.
                    Case 4
                        DisplayData =
            "00001010100000000," & ChrW(&H2) & ChrW(&H3) & "ATT   ---   Date  Time  ¬" & ChrW(&HAD) & ChrW(&H83) & ChrW(&H84) & "," &
            Space(30) & ",Info Area 1   P25   Slot  " & ChrW(&H85) & ChrW(&H86) & ChrW(&H1A) & ChrW(&H1B) & "," &
            Space(30) & ",Info Area 2     VOL & SQ      ," &
            Space(30) & ",Info Area 3     Number Tag    ," &
            Space(30) & ",System Name" & Space(13) & "," & Space(24) & ",Favorites List Name" & Space(7) & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & "," &
            Space(30) & ",Department Name" & Space(9) & "," & Space(24) & ",Site Name" & Space(17) & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & "," &
            Space(30) & ",Channel Name" & Space(12) & "," & Space(24) & ",TGID" & Space(22) & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & "," &
            Space(30) & ",Service Type    CTCSS/DCS/NAC ," &
            Space(30) & ",Sys/Net ID      Frequency     ," &
            Space(30) & ",RFSS ID" & Space(9) & "Site ID" & Space(7) & "," &
            Space(30) & ",WACN" & Space(12) & "Batt Voltage  ," &
            Space(30) & ",Unit ID" & Space(9) & "RSSI" & Space(10) & "," &
            Space(30) & ",N" & ChrW(&H14) & ChrW(&H15) & ChrW(&H92) & ChrW(&H93) & " ±²³V+0---" & ChrW(&H8B) & ChrW(&H8C) & ChrW(&H8D) & "µ¶·" & ChrW(&HA0) & "¡¢" & ChrW(&H81) & ChrW(&H82) & " WX ," &
            Space(30) & ",   ---     T-COLOR    B-COLOR ,********* ********** *********,"
                        d = DisplayData.Split(CChar(","))
                        ' This label is exactly 24 characters with no trailing ChrW characters.
                        d(9) = "System Name - Detail Tru"
                        d(33) = " SYSTEM      DEPT     CHANNEL "
                        ScannerData1.InfoMode = "Trunk"
                        VirtualScanner1.FrontPanel_SDS1.Light1.OnLight = Color.Lime

                    ' Screen 5 replaces the named fields with Primary Area fields. Seven
                    ' consecutive 30-space fields fill the middle, which keeps the total at 36
                    ' fields and the button text at index 33.
                    Case 5
                        DisplayData =
            "00001110000000000," & ChrW(&H2) & ChrW(&H3) & "ATT   ---   Date  Time  ¬" & ChrW(&HAD) & ChrW(&H83) & ChrW(&H84) & "," &
            Space(30) & ",Info Area 1   P25   Slot  " & ChrW(&H85) & ChrW(&H86) & ChrW(&H1A) & ChrW(&H1B) & "," &
            Space(30) & ",Info Area 2     VOL & SQ      ," &
            Space(30) & ",Info Area 3     ---" & Space(11) & "," &
            Space(30) & ",Primary Area 1" & Space(10) & "," & Space(24) & ",Primary Area 2" & Space(10) & "," & Space(24) & ",Primary Area 3" & Space(10) & "," & Space(24) &
            ",CTCSS/DCS/NAC   N" & ChrW(&H14) & ChrW(&H15) & "   " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & ChrW(&H9C) & ChrW(&H9D) & ChrW(&H9E) & ChrW(&H9F) & "," &
            Space(30) & ",Mode detail Area" & Space(14) & "," &
            Space(30) & "," & Space(30) & "," & Space(30) & "," & Space(30) & "," & Space(30) & "," & Space(30) & "," & Space(30) &
            ",Sys/Net ID      Batt Voltage  ," &
            Space(30) & ",Unit ID" & Space(9) & "RSSI" & Space(10) & "," &
            Space(30) & ",TGID" & Space(12) & "RSSI Graph    ," &
            Space(30) & ",ÈÉÊÍÎÏ±²³V+0---" & ChrW(&H8B) & ChrW(&H8C) & ChrW(&H8D) & "µ¶·" & ChrW(&HA0) & "¡¢" & ChrW(&H81) & ChrW(&H82) & " WX ," &
            Space(30) & ",   ---     T-COLOR    B-COLOR ,********* ********** *********,"
                        d = DisplayData.Split(CChar(","))
                        ' "Primary Area 1 - Sr/CC" is 22 characters, and the two ChrW characters
                        ' make 24.
                        d(9) = "Primary Area 1 - Sr/CC" & ChrW(&H6) & ChrW(&H7)
                        d(33) = " SYSTEM      DEPT     CHANNEL "
                        ' InfoMode follows the screen: Scan, Trunk, Search, WX and Tone-Out appear
                        ' across the seven cases.
                        ScannerData1.InfoMode = "Search"
                        VirtualScanner1.FrontPanel_SDS1.Light1.OnLight = Color.Cyan

                    ' Screen 6 dashes out the lower info fields with "---" but keeps the same
                    ' field count as screen 5.
                    Case 6
                        DisplayData =
            "00001110000000000," & ChrW(&H2) & ChrW(&H3) & "ATT   ---   Date  Time  ¬" & ChrW(&HAD) & ChrW(&H83) & ChrW(&H84) & "," &
            Space(30) & ",Info Area 1   ---   ---   " & ChrW(&H85) & ChrW(&H86) & ChrW(&H1A) & ChrW(&H1B) & "," &
            Space(30) & ",Info Area 2     VOL & SQ      ," &
            Space(30) & ",Info Area 3     ---" & Space(11) & "," &
            Space(30) & ",Primary Area 1" & Space(10) & "," & Space(24) & ",Primary Area 2" & Space(10) & "," & Space(24) & ",Primary Area 3" & Space(10) & "," & Space(24) &
            ",CTCSS/DCS/NAC   N" & ChrW(&H14) & ChrW(&H15) & "   " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & ChrW(&H9C) & ChrW(&H9D) & ChrW(&H9E) & ChrW(&H9F) & "," &
            Space(30) & ",Mode detail Area" & Space(14) & "," &
            Space(30) & "," & Space(30) & "," & Space(30) & "," & Space(30) & "," & Space(30) & "," & Space(30) & "," & Space(30) &
            ",---" & Space(13) & "Batt Voltage  ," &
            Space(30) & ",---" & Space(13) & "RSSI" & Space(10) & "," &
            Space(30) & ",---" & Space(13) & "RSSI Graph    ," &
            Space(30) & ",------±²³V+0---" & ChrW(&H8B) & ChrW(&H8C) & ChrW(&H8D) & "µ¶·---------," &
            Space(30) & ",   ---     T-COLOR    B-COLOR ,********* ********** *********,"
                        d = DisplayData.Split(CChar(","))
                        d(9) = "Primary Area 1 - WX   " & ChrW(&H6) & ChrW(&H7)
                        d(33) = " SYSTEM      DEPT     CHANNEL "
                        ScannerData1.InfoMode = "WX"
                        VirtualScanner1.FrontPanel_SDS1.Light1.OnLight = Color.Yellow

                    ' Uses the same literal as screen 6. Only the field 9 label, InfoMode and
                    ' light color differ.
                    Case 7
                        DisplayData =
            "00001110000000000," & ChrW(&H2) & ChrW(&H3) & "ATT   ---   Date  Time  ¬" & ChrW(&HAD) & ChrW(&H83) & ChrW(&H84) & "," &
            Space(30) & ",Info Area 1   ---   ---   " & ChrW(&H85) & ChrW(&H86) & ChrW(&H1A) & ChrW(&H1B) & "," &
            Space(30) & ",Info Area 2     VOL & SQ      ," &
            Space(30) & ",Info Area 3     ---" & Space(11) & "," &
            Space(30) & ",Primary Area 1" & Space(10) & "," & Space(24) & ",Primary Area 2" & Space(10) & "," & Space(24) & ",Primary Area 3" & Space(10) & "," & Space(24) &
            ",CTCSS/DCS/NAC   N" & ChrW(&H14) & ChrW(&H15) & "   " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & ChrW(&H9C) & ChrW(&H9D) & ChrW(&H9E) & ChrW(&H9F) & "," &
            Space(30) & ",Mode detail Area" & Space(14) & "," &
            Space(30) & "," & Space(30) & "," & Space(30) & "," & Space(30) & "," & Space(30) & "," & Space(30) & "," & Space(30) &
            ",---" & Space(13) & "Batt Voltage  ," &
            Space(30) & ",---" & Space(13) & "RSSI" & Space(10) & "," &
            Space(30) & ",---" & Space(13) & "RSSI Graph    ," &
            Space(30) & ",------±²³V+0---" & ChrW(&H8B) & ChrW(&H8C) & ChrW(&H8D) & "µ¶·---------," &
            Space(30) & ",   ---     T-COLOR    B-COLOR ,********* ********** *********,"
                        d = DisplayData.Split(CChar(","))
                        d(9) = "Primary Area 1 - Tone " & ChrW(&H6) & ChrW(&H7)
                        d(33) = " SYSTEM      DEPT     CHANNEL "
                        ScannerData1.InfoMode = "Tone-Out"
                        VirtualScanner1.FrontPanel_SDS1.Light1.OnLight = Color.White
                End Select

                ' Runs after the screen is built, so it applies to every screen number for this
                ' type.
                Select Case _RadioType
                    Case RadioType.SDS150
                        ' Field 1 is the top field containing "ATT   ---". Each "---" in it
                        ' becomes a three-character replacement, so the field's width does not
                        ' change.
                        d(1) = d(1).Replace("---", "®¯ ")
                End Select

                ' Rejoins the fields with commas, giving the same field count that was split.
                ' DisplayData now holds the final screen.
                DisplayData = String.Join(",", d)

                ' Lights Light1 in whatever on color the screen case chose.
                VirtualScanner1.FrontPanel_SDS1.Light1.Illuminate = True

                ' Re-splits the joined string so the last fields can be read. The contents match
                ' d.
                Dim l() As String = DisplayData.Split(CChar(","))

                ' Needs at least four fields so that Length - 3 is a valid index. For a shorter
                ' string, the buttons keep their earlier text.
                If l IsNot Nothing AndAlso l.Length - 3 > 0 Then
                    ' This field is the mask. Each '*' marks a position whose character is taken
                    ' from the text field, and any other character marks a gap between labels.
                    Dim spaces() As Char = l(l.Length - 2).ToCharArray
                    ' The text field is read at every mask index, so it must be at least as long
                    ' as the mask. Both fields are 30 characters here.
                    Dim textLine As String = l(l.Length - 3)

                    Dim newText As New Text.StringBuilder

                    ' Worked example: the mask "********* ********** *********" (9 stars, a space,
                    ' 10 stars, a space, 9 stars) over " SYSTEM      DEPT     CHANNEL " keeps
                    ' indexes 0–8, 10–19 and 21–29. That gives " SYSTEM  ", vbCr, "   DEPT   ",
                    ' vbCr, " CHANNEL ".
                    For i As Int32 = 0 To spaces.Length - 1
                        If spaces(i) = "*" Then
                            newText.Append(textLine(i))
                        Else
                            ' Each non-asterisk position adds one vbCr. A run of gaps produces a
                            ' run of separators, and the split below discards those.
                            newText.Append(vbCr)
                        End If
                    Next

                    ' RemoveEmptyEntries drops the empty pieces between adjacent separators, so
                    ' only the kept runs become labels. The array l is reused to hold those
                    ' labels.
                    l = newText.ToString.Split(New String() {vbCr}, StringSplitOptions.RemoveEmptyEntries)

                    ' Trim strips the padding, so the traced example sets "SYSTEM", "DEPT" and
                    ' "CHANNEL". A button with no matching label keeps its previous text.
                    If l.Length > 0 Then VirtualScanner1.FrontPanel_SDS1.ScannerButton1.ButtonSpecialTextString = l(0).Trim
                    If l.Length > 1 Then VirtualScanner1.FrontPanel_SDS1.ScannerButton2.ButtonSpecialTextString = l(1).Trim
                    If l.Length > 2 Then VirtualScanner1.FrontPanel_SDS1.ScannerButton3.ButtonSpecialTextString = l(2).Trim
                End If

            ' Same seven-screen cycle, patching and button labeling as the previous group, but the
            ' text fields are 30 characters wide instead of 24.
            Case RadioType.SDS200, RadioType.SDS200E
                ' s starts as Nothing and is assigned in each of the cases 1 through 7, which the
                ' counter's range guarantees.
                Dim s() As String = Nothing
                Select Case TestScreenNumber
                    Case 1
                        ' The field count matches the previous group's screen 1, so index 27 is
                        ' again the button text and 28 the mask.
                        DisplayData =
                    "00110110110000," & ChrW(&H2) & ChrW(&H3) & "ATT   ---   Date  Time  ¬" & ChrW(&HAD) & ChrW(&H83) & ChrW(&H84) & "," &
                    Space(30) & ",  VOL   SQ    P25   Slot  " & ChrW(&H1A) & ChrW(&H1B) & ChrW(&H1C) & ChrW(&H1D) & "," & StrDup(30, "_") &
                    ",System Name" & Space(19) & "," & Space(30) & "," & Space(30) & "," & Space(30) & ",Favorites List Name" & Space(7) & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & "," & StrDup(30, "_") &
                    ",Department Name" & Space(15) & "," & Space(30) & "," & Space(30) & "," & Space(30) & ",---" & Space(23) & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & "," & StrDup(30, "_") &
                    ",Channel Name" & Space(18) & "," & Space(30) & "," & Space(30) & "," & Space(30) & ",Frequency" & Space(17) & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & "," &
                    Space(30) & ",Service Type    CTCSS/DCS/NAC ," & StrDup(30, "_") &
                    ",N" & ChrW(&H14) & ChrW(&H15) & ChrW(&H92) & ChrW(&H93) & " ±²³V+0---" & ChrW(&H8B) & ChrW(&H8C) & ChrW(&H8D) & "µ¶·" & ChrW(&HA0) & "¡¢" & ChrW(&H81) & ChrW(&H82) & " WX ," &
                    Space(30) & ",   ---     T-COLOR    B-COLOR ,********* ********** *********,"
                        s = DisplayData.Split(CChar(","))
                        ' "System Name " (12) plus "34567890123456789" (17) plus "-" makes 30, the
                        ' width of this group's fields.
                        s(5) = "System Name 34567890123456789-"
                        ' Fields 6 and 8 become 30 asterisks, matching the 30-space fields they
                        ' replace.
                        s(6) = StrDup(30, "*")
                        s(7) = "Simple Conv 3456789012345678" & ChrW(&H6) & ChrW(&H7)
                        s(8) = StrDup(30, "*")
                        s(9) = "Favorite 012345678901234" & ChrW(&H6) & ChrW(&H7) & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97)
                        s(9) = "UID:12345678901234      " & ChrW(&H6) & ChrW(&H7) & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97)
                        ' Field 10 becomes 26 asterisks, which is narrower than the 30-wide fields
                        ' around it.
                        s(10) = StrDup(26, "*")
                        s(11) = "Department 234567890123456789-"
                        s(12) = StrDup(30, "*")
                        ' This string is exactly 30 characters including its trailing spaces.
                        s(13) = "Scan Modeà Nothing to Scan    "
                        s(14) = StrDup(30, "*")
                        s(15) = "12345678901234567890123456" & ChrW(&H98) & ChrW(&H99) & ChrW(&H9A) & ChrW(&H9B)
                        s(15) = "UID:12345678901234        " & ChrW(&H98) & ChrW(&H99) & ChrW(&H9A) & ChrW(&H9B)
                        s(16) = StrDup(26, "*")
                        s(17) = "Channel 901234567890123456789-"
                        ' Four ChrW characters, 24 visible characters and two ChrW characters make
                        ' 30.
                        s(19) = ChrW(&H1A) & ChrW(&H1B) & ChrW(&H1C) & ChrW(&H1D) & "ÄÅÆÇ9012à4á6789012345678" & ChrW(&H6) & ChrW(&H7)
                        s(21) = "Frequency 12à4á67890123456" & ChrW(&H9C) & ChrW(&H9D) & ChrW(&H9E) & ChrW(&H9F)
                        s(21) = "UID:12345678901234        " & ChrW(&H9C) & ChrW(&H9D) & ChrW(&H9E) & ChrW(&H9F)
                        ' "UID:123456789012" (16) plus "UID:1234567890" (14) fills the
                        ' 30-character field 23.
                        s(23) = "UID:123456789012UID:1234567890"
                        s(25) = ""
                        ' As in the other group, this text under the mask in field 28 yields the
                        ' labels "SYSTEM", "DEPT" and "CHANNEL".
                        s(27) = " SYSTEM      DEPT     CHANNEL "
                        ScannerData1.InfoMode = "Scan"
                        VirtualScanner1.FrontPanel_SDS1.Light1.OnLight = Color.DeepSkyBlue

                    Case 2
                        DisplayData =
                    "00110110110000," & ChrW(&H2) & ChrW(&H3) & "ATT   ---   Date  Time  ¬" & ChrW(&HAD) & ChrW(&H83) & ChrW(&H84) & "," &
                    Space(30) & ",  VOL   SQ    P25   Slot  " & ChrW(&H85) & ChrW(&H86) & ChrW(&H1A) & ChrW(&H1B) & "," & StrDup(30, "_") &
                    ",System Name" & Space(19) & "," & Space(30) & "," & Space(30) & "," & Space(30) & ",Favorites List Name" & Space(7) & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & "," & StrDup(30, "_") &
                    ",Department Name" & Space(15) & "," & Space(30) & "," & Space(30) & "," & Space(30) & ",Site Name" & Space(17) & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & "," & StrDup(30, "_") &
                    ",Channel Name" & Space(18) & "," & Space(30) & "," & Space(30) & "," & Space(30) & ",TGID" & Space(22) & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & "," &
                    Space(30) & ",Service Type    CTCSS/DCS/NAC ," & StrDup(30, "_") &
                    ",N" & ChrW(&H14) & ChrW(&H15) & ChrW(&H92) & ChrW(&H93) & " ±²³V+0---" & ChrW(&H8B) & ChrW(&H8C) & ChrW(&H8D) & "µ¶·" & ChrW(&HA0) & "¡¢" & ChrW(&H81) & ChrW(&H82) & " WX ," &
                    Space(30) & ",   ---     T-COLOR    B-COLOR ,********* ********** *********,"
                        s = DisplayData.Split(CChar(","))
                        s(5) = "System Name 34567890123456789-"
                        ' "Simple Trunk " (13) plus 15 digits plus two ChrW characters keeps the
                        ' field at 30.
                        s(7) = "Simple Trunk 456789012345678" & ChrW(&H6) & ChrW(&H7)
                        s(27) = " SYSTEM      DEPT     CHANNEL "
                        ScannerData1.InfoMode = "Trunk"
                        VirtualScanner1.FrontPanel_SDS1.Light1.OnLight = Color.Red

                    Case 3
                        ' Screens 3 to 7 of this group again put the button text at index 33 and
                        ' the mask at 34, with 36 fields in total.
                        DisplayData =
            "00001010100000000," & ChrW(&H2) & ChrW(&H3) & "ATT   ---   Date  Time  ¬" & ChrW(&HAD) & ChrW(&H83) & ChrW(&H84) & "," &
            Space(30) & ",Info Area 1   P25   Slot  " & ChrW(&H85) & ChrW(&H86) & ChrW(&H1A) & ChrW(&H1B) & "," &
            Space(30) & ",Info Area 2     VOL & SQ    " & ChrW(&H1C) & ChrW(&H1D) & "," &
            Space(30) & ",Info Area 3     Number Tag    ," &
            Space(30) & ",System Name" & Space(19) & "," & Space(30) & ",Favorites List Name" & Space(7) & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & "," &
            Space(30) & ",Department Name" & Space(15) & "," & Space(30) & ",---" & Space(23) & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & "," &
            Space(30) & ",Channel Name" & Space(18) & "," & Space(30) & ",Frequency" & Space(17) & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & "," &
            Space(30) & ",Service Type    CTCSS/DCS/NAC ," &
            Space(30) & ",Sys/Net ID      TGID" & Space(10) & "," &
            Space(30) & ",RFSS ID" & Space(9) & "Site ID" & Space(7) & "," &
            Space(30) & ",WACN" & Space(12) & "Batt Voltage  ," &
            Space(30) & ",Unit ID" & Space(9) & "RSSI" & Space(10) & "," &
            Space(30) & ",N" & ChrW(&H14) & ChrW(&H15) & ChrW(&H92) & ChrW(&H93) & " ±²³V+0---" & ChrW(&H8B) & ChrW(&H8C) & ChrW(&H8D) & "µ¶·" & ChrW(&HA0) & "¡¢" & ChrW(&H81) & ChrW(&H82) & " WX ," &
            Space(30) & ",   ---     T-COLOR    B-COLOR ,********* ********** *********,"
                        s = DisplayData.Split(CChar(","))
                        ' "System Name - Detail Conv " (26) plus "789-" (4) makes 30.
                        s(9) = "System Name - Detail Conv 789-"
                        s(33) = " SYSTEM      DEPT     CHANNEL "
                        ScannerData1.InfoMode = "Scan"
                        VirtualScanner1.FrontPanel_SDS1.Light1.OnLight = Color.Magenta

                    Case 4
                        DisplayData =
            "00001010100000000," & ChrW(&H2) & ChrW(&H3) & "ATT   ---   Date  Time  ¬" & ChrW(&HAD) & ChrW(&H83) & ChrW(&H84) & "," &
            Space(30) & ",Info Area 1   P25   Slot  " & ChrW(&H85) & ChrW(&H86) & ChrW(&H1A) & ChrW(&H1B) & "," &
            Space(30) & ",Info Area 2     VOL & SQ      ," &
            Space(30) & ",Info Area 3     Number Tag    ," &
            Space(30) & ",System Name" & Space(19) & "," & Space(30) & ",Favorites List Name" & Space(7) & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & "," &
            Space(30) & ",Department Name" & Space(15) & "," & Space(30) & ",Site Name" & Space(17) & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & "," &
            Space(30) & ",Channel Name" & Space(18) & "," & Space(30) & ",TGID" & Space(22) & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & "," &
            Space(30) & ",Service Type    CTCSS/DCS/NAC ," &
            Space(30) & ",Sys/Net ID      Frequency     ," &
            Space(30) & ",RFSS ID" & Space(9) & "Site ID" & Space(7) & "," &
            Space(30) & ",WACN" & Space(12) & "Batt Voltage  ," &
            Space(30) & ",Unit ID" & Space(9) & "RSSI" & Space(10) & "," &
            Space(30) & ",N" & ChrW(&H14) & ChrW(&H15) & ChrW(&H92) & ChrW(&H93) & " ±²³V+0---" & ChrW(&H8B) & ChrW(&H8C) & ChrW(&H8D) & "µ¶·" & ChrW(&HA0) & "¡¢" & ChrW(&H81) & ChrW(&H82) & " WX ," &
            Space(30) & ",   ---     T-COLOR    B-COLOR ,********* ********** *********,"
                        s = DisplayData.Split(CChar(","))
                        ' This label is also exactly 30 characters.
                        s(9) = "System Name - Detail Trunk 89-"
                        s(33) = " SYSTEM      DEPT     CHANNEL "
                        ScannerData1.InfoMode = "Trunk"
                        VirtualScanner1.FrontPanel_SDS1.Light1.OnLight = Color.Lime

                    Case 5
                        ' Screen 5 fills the info and lower fields with "UID:" runs. For example,
                        ' "UID:123456789012UID:1234567890" is 30 characters.
                        DisplayData =
            "00001110000000000," & ChrW(&H2) & ChrW(&H3) & "ATT   ---   Date  Time  ¬" & ChrW(&HAD) & ChrW(&H83) & ChrW(&H84) & "," &
            Space(30) & ",Info Area 1   P25   Slot  " & ChrW(&H85) & ChrW(&H86) & ChrW(&H1A) & ChrW(&H1B) & "," &
            Space(30) & ",Info Area 2     UID:1234567890," &
            Space(30) & ",Info Area 3     UID:1234567890," &
            Space(30) & ",Primary Area 1" & Space(16) & "," & Space(30) & ",Primary Area 2" & Space(16) & "," & Space(30) & ",Primary Area 3" & Space(16) & "," & Space(30) &
            ",CTCSS/DCS/NAC   N" & ChrW(&H14) & ChrW(&H15) & "   " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & ChrW(&H9C) & ChrW(&H9D) & ChrW(&H9E) & ChrW(&H9F) & "," &
            Space(30) & ",Mode detail Area" & Space(14) & "," &
            Space(30) & "," & Space(30) & "," & Space(30) & "," & Space(30) & "," & Space(30) & "," & Space(30) & "," & Space(30) &
            ",UID:123456789012UID:1234567890," &
            Space(30) & ",UID:123456789012UID:1234567890," &
            Space(30) & ",UID:123456789012UID:1234567890," &
            Space(30) & ",ÈÉÊÍÎÏ±²³V+0---" & ChrW(&H8B) & ChrW(&H8C) & ChrW(&H8D) & "µ¶·" & ChrW(&HA0) & "¡¢" & ChrW(&H81) & ChrW(&H82) & " WX ," &
            Space(30) & ",   ---     T-COLOR    B-COLOR ,********* ********** *********,"
                        s = DisplayData.Split(CChar(","))
                        ' 28 characters plus two ChrW characters make 30.
                        s(9) = "Primary Area 1 - Search/CC 8" & ChrW(&H6) & ChrW(&H7)
                        s(33) = " SYSTEM      DEPT     CHANNEL "
                        ScannerData1.InfoMode = "Search"
                        VirtualScanner1.FrontPanel_SDS1.Light1.OnLight = Color.Cyan

                    Case 6
                        DisplayData =
            "00001110000000000," & ChrW(&H2) & ChrW(&H3) & "ATT   ---   Date  Time  ¬" & ChrW(&HAD) & ChrW(&H83) & ChrW(&H84) & "," &
            Space(30) & ",Info Area 1   P25   Slot  " & ChrW(&H85) & ChrW(&H86) & ChrW(&H1A) & ChrW(&H1B) & "," &
            Space(30) & ",Info Area 2     VOL & SQ      ," &
            Space(30) & ",Info Area 3     ---" & Space(11) & "," &
            Space(30) & ",Primary Area 1" & Space(16) & "," & Space(30) & ",Primary Area 2" & Space(16) & "," & Space(30) & ",Primary Area 3" & Space(16) & "," & Space(30) &
            ",CTCSS/DCS/NAC   N" & ChrW(&H14) & ChrW(&H15) & "   " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & ChrW(&H9C) & ChrW(&H9D) & ChrW(&H9E) & ChrW(&H9F) & "," &
            Space(30) & ",Mode detail Area" & Space(14) & "," &
            Space(30) & "," & Space(30) & "," & Space(30) & "," & Space(30) & "," & Space(30) & "," & Space(30) & "," & Space(30) &
            ",---" & Space(13) & "Batt Voltage  ," &
            Space(30) & ",---" & Space(13) & "RSSI" & Space(10) & "," &
            Space(30) & ",---" & Space(13) & "RSSI Graph    ," &
            Space(30) & ",------±²³V+0---" & ChrW(&H8B) & ChrW(&H8C) & ChrW(&H8D) & "µ¶·---------," &
            Space(30) & ",   ---     T-COLOR    B-COLOR ,********* ********** *********,"
                        s = DisplayData.Split(CChar(","))
                        ' The label follows the same 28-plus-2 width as the other Primary Area
                        ' labels.
                        s(9) = "Primary Area 1 - Weather 678" & ChrW(&H6) & ChrW(&H7)
                        s(33) = " SYSTEM      DEPT     CHANNEL "
                        ScannerData1.InfoMode = "WX"
                        VirtualScanner1.FrontPanel_SDS1.Light1.OnLight = Color.Yellow

                    Case 7
                        DisplayData =
            "00001110000000000," & ChrW(&H2) & ChrW(&H3) & "ATT   ---   Date  Time  ¬" & ChrW(&HAD) & ChrW(&H83) & ChrW(&H84) & "," &
            Space(30) & ",Info Area 1   P25   Slot  " & ChrW(&H85) & ChrW(&H86) & ChrW(&H1A) & ChrW(&H1B) & "," &
            Space(30) & ",Info Area 2     VOL & SQ      ," &
            Space(30) & ",Info Area 3     ---" & Space(11) & "," &
            Space(30) & ",Primary Area 1" & Space(16) & "," & Space(30) & ",Primary Area 2" & Space(16) & "," & Space(30) & ",Primary Area 3" & Space(16) & "," & Space(30) &
            ",CTCSS/DCS/NAC   N" & ChrW(&H14) & ChrW(&H15) & "   " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & ChrW(&H9C) & ChrW(&H9D) & ChrW(&H9E) & ChrW(&H9F) & "," &
            Space(30) & ",Mode detail Area" & Space(14) & "," &
            Space(30) & "," & Space(30) & "," & Space(30) & "," & Space(30) & "," & Space(30) & "," & Space(30) & "," & Space(30) &
            ",---" & Space(13) & "Batt Voltage  ," &
            Space(30) & ",---" & Space(13) & "RSSI" & Space(10) & "," &
            Space(30) & ",---" & Space(13) & "RSSI Graph    ," &
            Space(30) & ",------±²³V+0---" & ChrW(&H8B) & ChrW(&H8C) & ChrW(&H8D) & "µ¶·---------," &
            Space(30) & ",   ---     T-COLOR    B-COLOR ,********* ********** *********,"
                        s = DisplayData.Split(CChar(","))
                        s(9) = "Primary Area 1 - Tone Out 78" & ChrW(&H6) & ChrW(&H7)
                        s(33) = " SYSTEM      DEPT     CHANNEL "
                        ScannerData1.InfoMode = "Tone-Out"
                        VirtualScanner1.FrontPanel_SDS1.Light1.OnLight = Color.White
                End Select

                ' Rejoins the patched fields into DisplayData with the original field count.
                DisplayData = String.Join(",", s)

                ' Lights Light1 in the color set by the screen case.
                VirtualScanner1.FrontPanel_SDS1.Light1.Illuminate = True

                ' t is re-split from the joined string. Like l above, it is later reused to hold
                ' the labels.
                Dim t() As String = DisplayData.Split(CChar(","))

                ' Needs at least four fields for the Length - 3 index. Otherwise the buttons are
                ' left unchanged.
                If t IsNot Nothing AndAlso t.Length - 3 > 0 Then
                    Dim spaces() As Char = t(t.Length - 2).ToCharArray
                    Dim textLine As String = t(t.Length - 3)

                    Dim newText As New Text.StringBuilder

                    ' Each '*' in the mask copies the text character at the same index, and any
                    ' other mask character emits a vbCr separator.
                    For i As Int32 = 0 To spaces.Length - 1
                        If spaces(i) = "*" Then
                            newText.Append(textLine(i))
                        Else
                            newText.Append(vbCr)
                        End If
                    Next

                    ' Empty pieces from consecutive separators are removed, leaving one entry per
                    ' asterisk run.
                    t = newText.ToString.Split(New String() {vbCr}, StringSplitOptions.RemoveEmptyEntries)

                    ' At most three labels are assigned, each trimmed of padding. Buttons beyond
                    ' the label count keep their earlier text.
                    If t.Length > 0 Then VirtualScanner1.FrontPanel_SDS1.ScannerButton1.ButtonSpecialTextString = t(0).Trim
                    If t.Length > 1 Then VirtualScanner1.FrontPanel_SDS1.ScannerButton2.ButtonSpecialTextString = t(1).Trim
                    If t.Length > 2 Then VirtualScanner1.FrontPanel_SDS1.ScannerButton3.ButtonSpecialTextString = t(2).Trim
                End If

        End Select

        ' Cleared after every branch, so each test screen starts with no service color.
        ScannerData1.ServiceColor = String.Empty

        ' The display gets DisplayData only after all branch edits and rejoins are finished. For
        ' an unmatched type, it gets the value DisplayData already held.
        VirtualScanner1.Display1.Data = DisplayData
        ' The frequency readout is fixed at "1299.9250" for every radio type, the same figure
        ' written into the earlier patterns.
        VirtualScanner1.FrequencyDisplay1.Value = "1299.9250"
    End Sub

End Module
