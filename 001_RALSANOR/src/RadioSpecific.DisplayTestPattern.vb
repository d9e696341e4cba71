' Fills the emulated scanner display with a fixed test pattern chosen by the current radio model,
' then pushes it to the on-screen display and the frequency readout. DisplaysOn advances a
' module-level screen counter on every call, and only the SDS model groups use it, to cycle
' through seven layouts. Each call also sets the panel lights, the info mode and the soft-button
' captions that go with the chosen layout. For the SDS groups, a layout is written as one
' comma-separated string, split into fields so that chosen fields can be overwritten by index,
' rejoined, and then read again to derive three button captions from its last fields. Every path
' ends by writing DisplayData to the display, clearing the service colour and showing the same
' fixed frequency text.
Option Compare Text

Imports System.ComponentModel, System.Text.RegularExpressions

Partial Module RadioSpecific

    ''' <summary>
    ''' Screen index for the SDS layouts, kept between calls. It starts at 0, so the first call
    ''' shows screen 1, and the wrap at the top of DisplaysOn keeps it between 1 and 7 as the method
    ''' leaves it. It advances for every radio type, including the ones that ignore it, so switching
    ''' model in the middle of a cycle continues from wherever the count stood.
    ''' </summary>
    Private TestScreenNumber As Integer
    ''' <summary>
    ''' Takes no arguments and returns nothing. Its result is the shared DisplayData value, plus
    ''' side effects on the VirtualScanner1 and ScannerData1 controls. Repeated calls step the SDS
    ''' models through their seven screens in order, while every other model shows the same pattern
    ''' on each call.
    ''' </summary>
    Public Sub DisplaysOn()

        ' Increment first, then wrap: 0 becomes 1 on the first call, 6 becomes 7, and 7 becomes 8,
        ' which is reset to 1, giving the repeating sequence 1, 2 … 7, 1. Because the increment
        ' comes before any use, the value seen below is never 0, and the SDS inner Select relies
        ' on that to assign the lines array.
        TestScreenNumber += 1 : If TestScreenNumber > 7 Then TestScreenNumber = 1

        ' There is no Case Else. For a radio type not listed, DisplayData keeps whatever value it
        ' already had and no lights or buttons change, but the three assignments at the end still
        ' run, so the display is refreshed with that earlier text.
        Select Case _RadioType
            Case RadioType.BC250D
                ' Fixed-width pattern built from 16-character segments. The first row fills all 16
                ' columns ("TEST + P C500 Lo"), and the frequency row is 13 visible characters
                ' plus three ChrW codes to reach 16. Each row is separated by 16 spaces, giving 8
                ' segments or 128 characters in all, and the 16-letter and 16-digit rows fill
                ' every column.
                DisplayData = "TEST + P C500 Lo                1299.9250 NFM" & ChrW(&H12) & ChrW(&H14) & ChrW(&H16) &
                              "                ABCDEFGHIJKLMNOP                1234567890123456" &
                              "                "

            Case RadioType.BC296D, RadioType.BC785D, RadioType.BC796D
                ' Same 128-character layout as the BC250D pattern, with only the first row
                ' different. ChrW(&H17) takes the place of "P" and " C1000Lo" replaces " C500 Lo",
                ' which keeps that row at 7 + 1 + 8 = 16 characters so the rows after it stay on
                ' the same offsets.
                DisplayData = "TEST + " & ChrW(&H17) & " C1000Lo                1299.9250 NFM" & ChrW(&H12) & ChrW(&H14) & ChrW(&H16) &
                              "                ABCDEFGHIJKLMNOP                1234567890123456" &
                              "                "

            Case RadioType.BC780XLT
                ' Unlike the other fixed patterns, this one has no separators and no space
                ' padding: "+" fills the unused positions. The frequency, a run of eights and the
                ' letter and digit rows sit inside one continuous string, so any text inserted or
                ' removed here moves every character after it.
                DisplayData = "+500++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++1299.9250+++++++888888++++++++ABCDEFGHIJKLMNOP1234567890123456"

            Case RadioType.BCT15, RadioType.BCT15X, RadioType.BR330T, RadioType.BC346XT, RadioType.BC346XTC,
                 RadioType.BCD325P2, RadioType.BCD396T, RadioType.BCD396XT, RadioType.BCD996T, RadioType.BCD996XT,
                 RadioType.BCD996P2, RadioType.BCD160DN, RadioType.BCD260DN, RadioType.BC125AT, RadioType.UBCD160DN,
                 RadioType.UBCD260DN, RadioType.UBC125XLT, RadioType.UBC126AT
                ' These models share one comma-separated pattern, and the empty fields between
                ' double commas hold their places so that later fields keep their positions. Split
                ' on commas, the string begins 111000 | ABCDEFGHIJKLMNOP | (empty) | a digit row.
                ' That digit row is 10 digits, four special characters and "56", which makes 16
                ' characters, the same width as the letter rows that follow.
                DisplayData = "111000,ABCDEFGHIJKLMNOP,,1234567890" & ChrW(&H80) & "Ì" & ChrW(&H81) & ChrW(&H82) &
                              "56,,abcdefghijklmnop,,ABCDEFGHIJKLMNOP,,1234567890123456,,1234567890123456,,"

                ' When the FrontPanel_DMA1 reference is Nothing, the light settings are skipped
                ' and only the display text changes. Otherwise light 1 is switched on, and light 2
                ' gets a lime colour before it is switched on.
                If VirtualScanner1.FrontPanel_DMA1 IsNot Nothing Then
                    VirtualScanner1.FrontPanel_DMA1.Light1On = True
                    VirtualScanner1.FrontPanel_DMA1.Light2Color = Color.Lime
                    VirtualScanner1.FrontPanel_DMA1.Light2On = True
                End If

            Case RadioType.BCD536HP, RadioType.UBCD536PT

                ' Comma-separated pattern in which some fields mix plain filler text with runs of
                ' ChrW codes and accented Latin-1 letters. The same 18-code sequence starting at
                ' ChrW(&H8) appears twice, once before "  ,," and once before the final digit run.
                ' The tail "1,1,0,0,,,5,OFF,3" is a series of short fields, and its empty fields
                ' hold their places between commas.
                DisplayData = "001100," &
                              ChrW(&H4) & ChrW(&H93) & ChrW(&H2) & ChrW(&H3) & ChrW(&H91) & ChrW(&H92) & "789012345678901234567890ÀÁ¬" & ChrW(&HAD) & ChrW(&H83) & ChrW(&H84) & "," &
                              "          ***," &
                              "±²³ ÐÑÒ »¼½ £¤¥ ÈÉÊ ÍÎÏ456" & ChrW(&H6) & ChrW(&H7) & ChrW(&H98) & ChrW(&H99) & ChrW(&H9A) & ChrW(&H9B) & ChrW(&H9C) & ChrW(&H9D) & ChrW(&H9E) & ChrW(&H9F) & ",," &
                              "ÆÇ ÄÅ   " & ChrW(&HA0) & "¡¢£¤¥¦§" &
                              ChrW(&H8) & ChrW(&H9) & ChrW(&HB) & ChrW(&HC) & ChrW(&HE) & ChrW(&HB) & ChrW(&HC) & ChrW(&HE) & ChrW(&H15) & ChrW(&H16) & ChrW(&HF) & ChrW(&H10) & ChrW(&HE) & ChrW(&HB) & ChrW(&H12) & ChrW(&H14) & ChrW(&HE) & ChrW(&HB) & "  ,," &
                              ChrW(&H80) & ChrW(&H81) & ChrW(&H82) & ChrW(&H83) & ChrW(&H84) & ChrW(&H85) & ChrW(&H86) &
                              ChrW(&H87) & ChrW(&H87) & ChrW(&H87) & ChrW(&H87) & ChrW(&H87) & ChrW(&H87) & ChrW(&H87) & ChrW(&H87) & ChrW(&H87) &
                              ChrW(&H5) & ChrW(&H6) & ChrW(&H7) & "01234" & ChrW(&H98) & ChrW(&H99) & ChrW(&H9A) & ChrW(&H9B) &
                              ChrW(&H88) & ChrW(&H89) & ChrW(&H8A) & ChrW(&H8B) & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & "," &
                              "                    ***," &
                              "B234567890123456789012345678901234µ¶," &
                              "__________________________________," &
                              ChrW(&H8) & ChrW(&H9) & ChrW(&HB) & ChrW(&HC) & ChrW(&HE) & ChrW(&HB) & ChrW(&HC) & ChrW(&HE) & ChrW(&H15) & ChrW(&H16) & ChrW(&HF) & ChrW(&H10) & ChrW(&HE) & ChrW(&HB) & ChrW(&H12) & ChrW(&H14) & ChrW(&HE) & ChrW(&HB) &
                              "9012345678901234·¸,,1,1,0,0,,,5,OFF,3"
                ' Sets the alert colour of knob 3 on the HP1 front panel to lime. There is no
                ' Nothing check in this branch, so it requires FrontPanel_HP1 to be assigned
                ' whenever one of these models is selected.
                VirtualScanner1.FrontPanel_HP1.ScannerKnob3.AlertColor = Color.Lime

            Case RadioType.BCD436HP, RadioType.UBCD3600XLT, RadioType.UBCD436PT

                ' Comma-separated like the BCD536HP pattern, but with a 14-character first field
                ' and more rows. Text rows of 24 characters alternate with rows of underscores or
                ' asterisks of the same width. In "A23456789012345678901234", the letter takes
                ' column 1 and each digit is its column number modulo 10, so the row visibly ends
                ' at column 24.
                DisplayData = "00110110110000," &
                              ChrW(&H4) & ChrW(&H93) & ChrW(&H2) & ChrW(&H3) & ChrW(&H91) & ChrW(&H92) & "78901234567890¬" & ChrW(&HAD) & ChrW(&H83) & ChrW(&H84) & ",," &
                              "A23456789012345678901234," &
                              "________________________," &
                              "ABCDEFGHIJKLMNOPQRSTUVWX," &
                              "************************," &
                              "B23456789012345678901234," &
                              "************************," &
                              "±²³ ÐÑÒ »¼½ " & ChrW(&HF) & ChrW(&H10) & ChrW(&HE) & ChrW(&HB) & ChrW(&H98) & ChrW(&H99) & ChrW(&H9A) & ChrW(&H9B) & ChrW(&H9C) & ChrW(&H9D) & ChrW(&H9E) & ChrW(&H9F) & "," &
                              "________________________," &
                              ChrW(&H80) & ChrW(&H81) & ChrW(&H82) & ChrW(&H83) & ChrW(&H84) & ChrW(&H85) & ChrW(&H86) & " ÆÇ ÄÅ " & ChrW(&H2) & ChrW(&H3) & "78901234,," &
                              "12345à" & ChrW(&H5) & ChrW(&H6) & ChrW(&H7) & "012" & ChrW(&H98) & ChrW(&H99) & ChrW(&H9A) & ChrW(&H9B) &
                              ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & ChrW(&H88) & ChrW(&H89) & ChrW(&H8A) & ChrW(&H8B) & ",," &
                              "C23456789012345678901234," &
                              "          ___," &
                              ChrW(&H8) & ChrW(&H9) & ChrW(&HB) & ChrW(&HC) & ChrW(&HE) & ChrW(&HB) & ChrW(&HC) & ChrW(&HE) & ChrW(&H15) & ChrW(&H16) & ChrW(&HF) & ChrW(&H10) & ChrW(&HE) & ChrW(&HB) & ChrW(&H12) & ChrW(&H14) & ChrW(&HE) & ChrW(&HB) & "901234," &
                              "                    ***," &
                              "D23456789012345678901234,," &
                              "E23456789012345678901234," &
                              "************************," &
                              "£¤¥ ÈÉÊ ÍÎÏ 345" & ChrW(&H6) & ChrW(&H7) & "8901234," &
                              "________________________," &
                              "F234567890123456789012µ¶,," &
                              ChrW(&H8) & ChrW(&H9) & ChrW(&HB) & ChrW(&HC) & ChrW(&HE) & ChrW(&HB) & ChrW(&HC) & ChrW(&HE) & ChrW(&H15) & ChrW(&H16) & ChrW(&HF) & ChrW(&H10) & ChrW(&HE) & ChrW(&HB) & ChrW(&H12) & ChrW(&H14) & ChrW(&HE) & ChrW(&HB) &
                              "9012·¸,,,1,1,0,0,,,0,OFF,3"
                ' This group drives the SDS1 front panel rather than the HP1 panel used by the
                ' BCD536HP group. Light 1 gets a deep-sky-blue on colour and is then lit, with no
                ' Nothing check on FrontPanel_SDS1.
                VirtualScanner1.FrontPanel_SDS1.Light1.OnLight = Color.DeepSkyBlue
                VirtualScanner1.FrontPanel_SDS1.Light1.Illuminate = True

            ' SDS100-family models cycle through seven screens chosen by TestScreenNumber. Each
            ' screen is one comma-separated template, split into the lines array so that fields
            ' can be overwritten by index, and then rejoined. Screen numbers map to mode and light
            ' colour as 1 Scan/DeepSkyBlue, 2 Trunk/Red, 3 Scan/Magenta, 4 Trunk/Lime, 5
            ' Search/Cyan, 6 WX/Yellow and 7 Tone-Out/White. Every screen overwrites its caption
            ' row with the same text, so these models end with the buttons labelled SYSTEM, DEPT
            ' and CHANNEL.
            Case RadioType.SDS100, RadioType.SDS150, RadioType.SDS100E, RadioType.USDS100

                ' Would stay Nothing only if TestScreenNumber were outside 1 to 7. Each inner case
                ' assigns it, and both the SDS150 edit and the Join below index into it.
                Dim lines() As String = Nothing

                Select Case TestScreenNumber
                    Case 1
                        ' Screen 1 template, which splits into 30 fields because the string ends
                        ' with a comma and so yields an empty last field. Field 0 is a
                        ' 14-character flag string. Fields 5 to 8, 11 to 14 and 17 to 20 are each
                        ' a name row followed by three 24-space rows. Fields 27 and 28 are the
                        ' 30-character caption row and its asterisk map.
                        DisplayData =
                                "00110110110000," &
                                ChrW(&H2) & ChrW(&H3) & "ATT   ---   Date  Time  ¬" & ChrW(&HAD) & ChrW(&H83) & ChrW(&H84) & "," &
                                "                              ," &
                                "  VOL   SQ    P25   Slot  " & ChrW(&H85) & ChrW(&H86) & ChrW(&H1A) & ChrW(&H1B) & "," &
                                "______________________________," &
                                "System Name             ," &
                                "                        ,                        ,                        ," &
                                "Favorites List Name       " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & "," &
                                "______________________________," &
                                "Department Name         ," &
                                "                        ,                        ,                        ," &
                                "                          " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & "," &
                                "______________________________," &
                                "Channel Name            ," &
                                "                        ,                        ,                        ," &
                                "Frequency                 " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & "," &
                                "                              ," &
                                "Service Type    CTCSS/DCS/NAC ," &
                                "______________________________," &
                                " N" & ChrW(&H14) & ChrW(&H15) & ChrW(&H92) & ChrW(&H93) & " ±²³V+0---" & ChrW(&H8B) & ChrW(&H8C) & ChrW(&H8D) & "µ¶·" & ChrW(&HA0) & "¡¢" & ChrW(&H81) & ChrW(&H82) & " WX ," &
                                "                              ," &
                                " ---T - Color    B-COLOR ," &
                                "********* ********** *********,"

                        ' Splits on the same comma the template uses. Every index below assumes
                        ' this 30-field layout, so adding or removing a comma in the template
                        ' shifts all of them.
                        lines = DisplayData.Split(CChar(","))

                        ' Overwrites keep the 24-column width of the template. "System Name " is
                        ' 12 characters, and each digit after it is its column modulo 10, so the 3
                        ' sits in column 13 and the row ends with "-" in column 24.
                        lines(5) = "System Name 34567890123-"
                        ' Fields 6 and 8 become 24 asterisks, the same width as the text fields 5
                        ' and 7 that precede them. Field 7 reaches 24 with 22 visible characters
                        ' plus two ChrW codes.
                        lines(6) = "************************"
                        lines(7) = "Simple Conv 3456789012" & ChrW(&H6) & ChrW(&H7)
                        lines(8) = "************************"
                        ' Field 9 is 24 visible characters plus six ChrW codes, 30 in all.
                        ' "Favorite " is 9 characters, so the 0 falls in column 10.
                        lines(9) = "Favorite 012345678901234" & ChrW(&H6) & ChrW(&H7) & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97)
                        lines(11) = "Department 234567890123-"
                        ' Field 13 is the middle one of the three blank rows under the department
                        ' name, and fields 12 and 14 keep their 24 spaces. "Scan Mode", an
                        ' accented letter and " Nothing to   " make 9 + 1 + 14 = 24.
                        lines(13) = "Scan Modeà Nothing to   "

                        ' The 26 leading positions of field 15 become 26 digits followed by four
                        ' ChrW codes different from the template's, so the row stays 30
                        ' characters.
                        lines(15) = "12345678901234567890123456" & ChrW(&H98) & ChrW(&H99) & ChrW(&H9A) & ChrW(&H9B)
                        lines(17) = "Channel 901234567890123-"
                        lines(19) = ChrW(&H1A) & ChrW(&H1B) & ChrW(&H1C) & ChrW(&H1D) & "ÄÅÆÇ9012à4á6789012" & ChrW(&H6) & ChrW(&H7)
                        ' "Frequency " is 10 characters, so the digits 1 and 2 take columns 11 and
                        ' 12. Accented letters stand in columns 13 and 15 where the digits 3 and 5
                        ' would be, and four codes follow the 26 characters.
                        lines(21) = "Frequency 12à4á67890123456" & ChrW(&H9C) & ChrW(&H9D) & ChrW(&H9E) & ChrW(&H9F)
                        ' Field 25, the status row in the template, is emptied for screen 1 only.
                        ' The field stays in the array as an empty string, so the field count and
                        ' the caption indexes do not change.
                        lines(25) = ""
                        ' Field 27 is the caption row read back below. Its 30 characters line up
                        ' with the asterisk map in field 28, which produces the captions SYSTEM,
                        ' DEPT and CHANNEL.
                        lines(27) = " SYSTEM      DEPT     CHANNEL "
                        ' Screen 1 shares the Scan mode with screen 3, and only the light colour
                        ' (deep sky blue against magenta) and the layout tell them apart.
                        ScannerData1.InfoMode = "Scan"
                        VirtualScanner1.FrontPanel_SDS1.Light1.OnLight = Color.DeepSkyBlue

                    Case 2
                        ' Screen 2 uses the same 30-field layout as screen 1, with a Site Name row
                        ' in field 15 and TGID in field 21 where screen 1 has a blank label and
                        ' Frequency. Only fields 5, 7 and 27 are overwritten, so the other name
                        ' rows keep their template text and the blank rows stay as spaces.
                        DisplayData =
                                "00110110110000," &
                                ChrW(&H2) & ChrW(&H3) & "ATT   ---   Date  Time  ¬" & ChrW(&HAD) & ChrW(&H83) & ChrW(&H84) & "," &
                                "                              ," &
                                "  VOL   SQ    P25   Slot  " & ChrW(&H85) & ChrW(&H86) & ChrW(&H1A) & ChrW(&H1B) & "," &
                                "______________________________," &
                                "System Name             ," &
                                "                        ,                        ,                        ," &
                                "Favorites List Name       " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & "," &
                                "______________________________," &
                                "Department Name         ," &
                                "                        ,                        ,                        ," &
                                "Site Name                 " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & "," &
                                "______________________________," &
                                "Channel Name            ," &
                                "                        ,                        ,                        ," &
                                "TGID                      " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & "," &
                                "                              ," &
                                "Service Type    CTCSS/DCS/NAC ," &
                                "______________________________," &
                                "N" & ChrW(&H14) & ChrW(&H15) & ChrW(&H92) & ChrW(&H93) & " ±²³V+0---" & ChrW(&H8B) & ChrW(&H8C) & ChrW(&H8D) & "µ¶·" & ChrW(&HA0) & "¡¢" & ChrW(&H81) & ChrW(&H82) & " WX ," &
                                "                              ," &
                                "   ---     T-COLOR    B-COLOR ," &
                                "********* ********** *********,"
                        lines = DisplayData.Split(CChar(","))
                        lines(5) = "System Name 34567890123-"
                        ' "Simple Trunk " is 13 characters, so the 4 falls in column 14, and 22
                        ' visible characters plus two codes make 24.
                        lines(7) = "Simple Trunk 456789012" & ChrW(&H6) & ChrW(&H7)
                        lines(27) = " SYSTEM      DEPT     CHANNEL "
                        ScannerData1.InfoMode = "Trunk"
                        VirtualScanner1.FrontPanel_SDS1.Light1.OnLight = Color.Red

                    Case 3
                        ' Screens 3 to 7 use a 36-field layout: a 17-character flag field, then a
                        ' 30-space field before each labelled field. The labelled rows therefore
                        ' land on the odd indexes 3, 5, 7 and so on up to 33, and the caption row
                        ' and its asterisk map move to fields 33 and 34.
                        DisplayData =
                                "00001010100000000," &
                                ChrW(&H2) & ChrW(&H3) & "ATT   ---   Date  Time  ¬" & ChrW(&HAD) & ChrW(&H83) & ChrW(&H84) & "," &
                                "                              ," &
                                "Info Area 1   P25   Slot  " & ChrW(&H85) & ChrW(&H86) & ChrW(&H1A) & ChrW(&H1B) & "," &
                                "                              ,Info Area 2     VOL & SQ      ," &
                                "                              ,Info Area 3     Number Tag    ," &
                                "                              ,System Name             ," &
                                "                        ,Favorites List Name       " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & "," &
                                "                              ,Department Name         ," &
                                "                        ,                          " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & "," &
                                "                              ,Channel Name            ," &
                                "                        ,Frequency                 " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & "," &
                                "                              ,Service Type    CTCSS/DCS/NAC ," &
                                "                              ,Sys/Net ID      TGID          ," &
                                "                              ,RFSS ID         Site ID       ," &
                                "                              ,WACN            Batt Voltage  ," &
                                "                              ,Unit ID         RSSI          ," &
                                "                              ," &
                                "N" & ChrW(&H14) & ChrW(&H15) & ChrW(&H92) & ChrW(&H93) & " ±²³V+0---" & ChrW(&H8B) & ChrW(&H8C) & ChrW(&H8D) & "µ¶·" & ChrW(&HA0) & "¡¢" & ChrW(&H81) & ChrW(&H82) & " WX ," &
                                "                              ," &
                                "   ---     T-COLOR    B-COLOR ," &
                                "********* ********** *********,"
                        lines = DisplayData.Split(CChar(","))
                        ' Only field 9, the System Name row, and the caption row are replaced.
                        ' Here 22 visible characters plus two codes keep the row at 24.
                        lines(9) = "System Name - Det Conv" & ChrW(&H6) & ChrW(&H7)
                        lines(33) = " SYSTEM      DEPT     CHANNEL "
                        ScannerData1.InfoMode = "Scan"
                        VirtualScanner1.FrontPanel_SDS1.Light1.OnLight = Color.Magenta

                    Case 4
                        ' Same layout as screen 3, but Site Name fills the unlabelled row in field
                        ' 15, TGID takes field 19 and Frequency moves into the Sys/Net ID row in
                        ' field 23, reversing where screen 3 shows Frequency and TGID.
                        DisplayData =
                                "00001010100000000," &
                                ChrW(&H2) & ChrW(&H3) & "ATT   ---   Date  Time  ¬" & ChrW(&HAD) & ChrW(&H83) & ChrW(&H84) & "," &
                                "                              ," &
                                "Info Area 1   P25   Slot  " & ChrW(&H85) & ChrW(&H86) & ChrW(&H1A) & ChrW(&H1B) & "," &
                                "                              ,Info Area 2     VOL & SQ      ," &
                                "                              ,Info Area 3     Number Tag    ," &
                                "                              ,System Name             ," &
                                "                        ,Favorites List Name       " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & "," &
                                "                              ,Department Name         ," &
                                "                        ,Site Name                 " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & "," &
                                "                              ,Channel Name            ," &
                                "                        ,TGID                      " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & "," &
                                "                              ,Service Type    CTCSS/DCS/NAC ," &
                                "                              ,Sys/Net ID      Frequency     ," &
                                "                              ,RFSS ID         Site ID       ," &
                                "                              ,WACN            Batt Voltage  ," &
                                "                              ,Unit ID         RSSI          ," &
                                "                              ," &
                                "N" & ChrW(&H14) & ChrW(&H15) & ChrW(&H92) & ChrW(&H93) & " ±²³V+0---" & ChrW(&H8B) & ChrW(&H8C) & ChrW(&H8D) & "µ¶·" & ChrW(&HA0) & "¡¢" & ChrW(&H81) & ChrW(&H82) & " WX ," &
                                "                              ," &
                                "   ---     T-COLOR    B-COLOR ," &
                                "********* ********** *********,"
                        lines = DisplayData.Split(CChar(","))
                        ' A full 24 visible characters with no trailing codes, unlike the screen 3
                        ' value.
                        lines(9) = "System Name - Detail Tru"
                        lines(33) = " SYSTEM      DEPT     CHANNEL "
                        ScannerData1.InfoMode = "Trunk"
                        VirtualScanner1.FrontPanel_SDS1.Light1.OnLight = Color.Lime

                    Case 5
                        ' Screens 5, 6 and 7 share a 36-field layout with Primary Area rows and a
                        ' Mode detail row followed by six 30-space fields. Their 17-character flag
                        ' field differs from that of screens 3 and 4 ("00001110000000000" against
                        ' "00001010100000000").
                        DisplayData =
                                "00001110000000000," &
                                ChrW(&H2) & ChrW(&H3) & "ATT   ---   Date  Time  ¬" & ChrW(&HAD) & ChrW(&H83) & ChrW(&H84) & "," &
                                "                              ," &
                                "Info Area 1   P25   Slot  " & ChrW(&H85) & ChrW(&H86) & ChrW(&H1A) & ChrW(&H1B) & "," &
                                "                              ,Info Area 2     VOL & SQ      ," &
                                "                              ,Info Area 3     ---           ," &
                                "                              ,Primary Area 1          ," &
                                "                        ,Primary Area 2          ," &
                                "                        ,Primary Area 3          ," &
                                "                        ,CTCSS/DCS/NAC   N" & ChrW(&H14) & ChrW(&H15) & "   " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & ChrW(&H9C) & ChrW(&H9D) & ChrW(&H9E) & ChrW(&H9F) & "," &
                                "                              ,Mode detail Area              ," &
                                "                              ,                              ,                              ," &
                                "                              ,                              ,                              ," &
                                "                              ,Sys/Net ID      Batt Voltage  ," &
                                "                              ,Unit ID         RSSI          ," &
                                "                              ,TGID            RSSI Graph    ," &
                                "                              ," &
                                "ÈÉÊÍÎÏ±²³V+0---" & ChrW(&H8B) & ChrW(&H8C) & ChrW(&H8D) & "µ¶·" & ChrW(&HA0) & "¡¢" & ChrW(&H81) & ChrW(&H82) & " WX ," &
                                "                              ," &
                                "   ---     T-COLOR    B-COLOR ," &
                                "********* ********** *********,"
                        lines = DisplayData.Split(CChar(","))
                        ' "Primary Area 1 - Sr/CC" is 22 characters, and two codes bring it to 24.
                        lines(9) = "Primary Area 1 - Sr/CC" & ChrW(&H6) & ChrW(&H7)
                        lines(33) = " SYSTEM      DEPT     CHANNEL "
                        ScannerData1.InfoMode = "Search"
                        VirtualScanner1.FrontPanel_SDS1.Light1.OnLight = Color.Cyan

                    Case 6
                        ' Differs from the screen 5 template in that dashes replace the P25 and
                        ' Slot labels in row 3, the Sys/Net ID, Unit ID and TGID labels in the
                        ' lower rows, and parts of the status row.
                        DisplayData =
                                "00001110000000000," &
                                ChrW(&H2) & ChrW(&H3) & "ATT   ---   Date  Time  ¬" & ChrW(&HAD) & ChrW(&H83) & ChrW(&H84) & "," &
                                "                              ," &
                                "Info Area 1   ---   ---   " & ChrW(&H85) & ChrW(&H86) & ChrW(&H1A) & ChrW(&H1B) & "," &
                                "                              ,Info Area 2     VOL & SQ      ," &
                                "                              ,Info Area 3     ---           ," &
                                "                              ,Primary Area 1          ," &
                                "                        ,Primary Area 2          ," &
                                "                        ,Primary Area 3          ," &
                                "                        ,CTCSS/DCS/NAC   N" & ChrW(&H14) & ChrW(&H15) & "   " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & ChrW(&H9C) & ChrW(&H9D) & ChrW(&H9E) & ChrW(&H9F) & "," &
                                "                              ,Mode detail Area              ," &
                                "                              ,                              ,                              ," &
                                "                              ,                              ,                              ," &
                                "                              ,---             Batt Voltage  ," &
                                "                              ,---             RSSI          ," &
                                "                              ,---             RSSI Graph    ," &
                                "                              ," &
                                "------±²³V+0---" & ChrW(&H8B) & ChrW(&H8C) & ChrW(&H8D) & "µ¶·---------," &
                                "                              ," &
                                "   ---     T-COLOR    B-COLOR ," &
                                "********* ********** *********,"
                        lines = DisplayData.Split(CChar(","))
                        lines(9) = "Primary Area 1 - WX   " & ChrW(&H6) & ChrW(&H7)
                        lines(33) = " SYSTEM      DEPT     CHANNEL "
                        ScannerData1.InfoMode = "WX"
                        VirtualScanner1.FrontPanel_SDS1.Light1.OnLight = Color.Yellow

                    Case 7
                        ' The template is character for character the same as screen 6. Only field
                        ' 9, InfoMode and the light colour tell the two screens apart.
                        DisplayData =
                                "00001110000000000," &
                                ChrW(&H2) & ChrW(&H3) & "ATT   ---   Date  Time  ¬" & ChrW(&HAD) & ChrW(&H83) & ChrW(&H84) & "," &
                                "                              ," &
                                "Info Area 1   ---   ---   " & ChrW(&H85) & ChrW(&H86) & ChrW(&H1A) & ChrW(&H1B) & "," &
                                "                              ,Info Area 2     VOL & SQ      ," &
                                "                              ,Info Area 3     ---           ," &
                                "                              ,Primary Area 1          ," &
                                "                        ,Primary Area 2          ," &
                                "                        ,Primary Area 3          ," &
                                "                        ,CTCSS/DCS/NAC   N" & ChrW(&H14) & ChrW(&H15) & "   " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & ChrW(&H9C) & ChrW(&H9D) & ChrW(&H9E) & ChrW(&H9F) & "," &
                                "                              ,Mode detail Area              ," &
                                "                              ,                              ,                              ," &
                                "                              ,                              ,                              ," &
                                "                              ,---             Batt Voltage  ," &
                                "                              ,---             RSSI          ," &
                                "                              ,---             RSSI Graph    ," &
                                "                              ," &
                                "------±²³V+0---" & ChrW(&H8B) & ChrW(&H8C) & ChrW(&H8D) & "µ¶·---------," &
                                "                              ," &
                                "   ---     T-COLOR    B-COLOR ," &
                                "********* ********** *********,"
                        lines = DisplayData.Split(CChar(","))
                        lines(9) = "Primary Area 1 - Tone " & ChrW(&H6) & ChrW(&H7)
                        lines(33) = " SYSTEM      DEPT     CHANNEL "
                        ScannerData1.InfoMode = "Tone-Out"
                        VirtualScanner1.FrontPanel_SDS1.Light1.OnLight = Color.White

                End Select

                ' Runs after the inner Select, so it edits whichever screen was chosen, and before
                ' the Join. In field 1 the template has "---" once, between "ATT" and "Date".
                ' Replacing it with three other characters leaves every column after it where it
                ' was.
                Select Case _RadioType
                    Case RadioType.SDS150
                        lines(1) = lines(1).Replace("---", "®¯ ")
                    ' The other SDS100-family models keep field 1 exactly as the template has it.
                    Case Else

                End Select

                ' Rejoining with the split character restores the original format. No replacement
                ' above contains a comma, so the rejoined string has the same field count, which
                ' keeps the caption row third from last for the code below.
                DisplayData = String.Join(",", lines)

                ' DisplayData is passed to Test.d after the join, so that call receives the edited
                ' text. The SDS200 group below makes no such call.
                Test.d(DisplayData)

                ' Light 1 is lit after the inner case has chosen its colour, so every screen turns
                ' the light on.
                VirtualScanner1.FrontPanel_SDS1.Light1.Illuminate = True

                ' The edited string is split again to read its last fields. The trailing comma
                ' makes the last element empty, so the asterisk map sits at Length - 2 and the
                ' caption row at Length - 3: fields 28 and 27 for screens 1 and 2, and 34 and 33
                ' for screens 3 to 7.
                Dim ls As String() = DisplayData.Split(CChar(","))
                If ls IsNot Nothing Then
                    ' At least four fields are needed for Length - 3 to be a valid index above
                    ' zero.
                    If ls.Length - 3 > 0 Then
                        Dim btnMap As Char() = ls(ls.Length - 2).ToCharArray
                        Dim btnLabels As String = ls(ls.Length - 3)
                        Dim sb As New Text.StringBuilder

                        ' Copies each caption character that sits under a "*" and turns every
                        ' other map character into a vbCr break. The caption row must be at least
                        ' as long as the map, because btnLabels(i) is read for every starred
                        ' position. With the map "********* ********** *********", positions 0 to
                        ' 8 give " SYSTEM  ", 9 is a break, 10 to 19 give "   DEPT   ", 20 is a
                        ' break, and 21 to 29 give " CHANNEL ".
                        For i As Integer = 0 To btnMap.Length - 1
                            If btnMap(i) = "*" Then
                                sb.Append(btnLabels(i))
                            Else
                                sb.Append(vbCr)
                            End If
                        Next
                        ' Splitting on vbCr with RemoveEmptyEntries drops the empty pieces that a
                        ' leading break or two adjacent breaks would produce, so a double space in
                        ' the map counts as one gap. The worked example yields three pieces, which
                        ' trim to SYSTEM, DEPT and CHANNEL.
                        ls = sb.ToString.Split({vbCr}, StringSplitOptions.RemoveEmptyEntries)
                        ' Up to three captions go to buttons 1 to 3 in order. Any extra pieces are
                        ' ignored, and if fewer than three are found, the remaining buttons keep
                        ' whatever text they already had.
                        If ls.Length > 0 Then VirtualScanner1.FrontPanel_SDS1.ScannerButton1.ButtonSpecialTextString = ls(0).Trim
                        If ls.Length > 1 Then VirtualScanner1.FrontPanel_SDS1.ScannerButton2.ButtonSpecialTextString = ls(1).Trim
                        If ls.Length > 2 Then VirtualScanner1.FrontPanel_SDS1.ScannerButton3.ButtonSpecialTextString = ls(2).Trim
                    End If
                End If

            ' The SDS200 models follow the same seven-screen cycle and the same mode and colour
            ' map as the SDS100 family. Their name rows are 30 characters wide instead of 24,
            ' field 1 gets no model-specific edit, and DisplayData is not passed to Test.d.
            Case RadioType.SDS200, RadioType.SDS200E
                Dim lines() As String = Nothing

                Select Case TestScreenNumber
                    Case 1
                        ' Splits into the same 30 fields as SDS100 screen 1, but with wider rows,
                        ' so each overwrite below is 30 characters where the SDS100 version is 24.
                        DisplayData =
                                "00110110110000," &
                                ChrW(&H2) & ChrW(&H3) & "ATT   ---   Date  Time  ¬" & ChrW(&HAD) & ChrW(&H83) & ChrW(&H84) & "," &
                                "                              ," &
                                "  VOL   SQ    P25   Slot  " & ChrW(&H1A) & ChrW(&H1B) & ChrW(&H1C) & ChrW(&H1D) & "," &
                                "______________________________," &
                                "System Name                   ," &
                                "                              ,                              ,                              ," &
                                "Favorites List Name       " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & "," &
                                "______________________________," &
                                "Department Name               ," &
                                "                              ,                              ,                              ," &
                                "---                       " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & "," &
                                "______________________________," &
                                "Channel Name                  ," &
                                "                              ,                              ,                              ," &
                                "Frequency                 " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & "," &
                                "                              ," &
                                "Service Type    CTCSS/DCS/NAC ," &
                                "______________________________," &
                                "N" & ChrW(&H14) & ChrW(&H15) & ChrW(&H92) & ChrW(&H93) & " ±²³V+0---" & ChrW(&H8B) & ChrW(&H8C) & ChrW(&H8D) & "µ¶·" & ChrW(&HA0) & "¡¢" & ChrW(&H81) & ChrW(&H82) & " WX ," &
                                "                              ," &
                                "   ---     T-COLOR    B-COLOR ," &
                                "********* ********** *********,"
                        lines = DisplayData.Split(CChar(","))

                        ' "System Name " is 12 characters, the digits run to 9 in column 29, and
                        ' "-" ends the row in column 30: 12 + 17 + 1 = 30.
                        lines(5) = "System Name 34567890123456789-"
                        lines(6) = "******************************"
                        lines(7) = "Simple Conv 3456789012345678" & ChrW(&H6) & ChrW(&H7)
                        lines(8) = "******************************"
                        lines(9) = "Favorite 012345678901234" & ChrW(&H6) & ChrW(&H7) & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97)
                        ' Unlike SDS100 screen 1, this screen also fills fields 10, 12, 14 and 16.
                        ' Fields 10 and 16 get 26 asterisks, matching the first 26 characters of
                        ' fields 9 and 15, which end with four trailing codes, while fields 6, 8,
                        ' 12 and 14 get 30.
                        lines(10) = "**************************"
                        lines(11) = "Department 234567890123456789-"
                        lines(12) = "******************************"
                        ' "Scan Mode", an accented letter, " Nothing to Scan" and four spaces make
                        ' 9 + 1 + 16 + 4 = 30.
                        lines(13) = "Scan Modeà Nothing to Scan    "
                        lines(14) = "******************************"
                        lines(15) = "12345678901234567890123456" & ChrW(&H98) & ChrW(&H99) & ChrW(&H9A) & ChrW(&H9B)
                        lines(16) = "**************************"
                        lines(17) = "Channel 901234567890123456789-"
                        ' Four codes, four accented letters and 20 characters of digits and
                        ' accents, then two codes: 4 + 4 + 20 + 2 = 30.
                        lines(19) = ChrW(&H1A) & ChrW(&H1B) & ChrW(&H1C) & ChrW(&H1D) & "ÄÅÆÇ9012à4á6789012345678" & ChrW(&H6) & ChrW(&H7)
                        lines(21) = "Frequency 12à4á67890123456" & ChrW(&H9C) & ChrW(&H9D) & ChrW(&H9E) & ChrW(&H9F)
                        lines(25) = ""
                        lines(27) = " SYSTEM      DEPT     CHANNEL "
                        ScannerData1.InfoMode = "Scan"
                        VirtualScanner1.FrontPanel_SDS1.Light1.OnLight = Color.DeepSkyBlue

                    Case 2
                        DisplayData =
                                "00110110110000," &
                                ChrW(&H2) & ChrW(&H3) & "ATT   ---   Date  Time  ¬" & ChrW(&HAD) & ChrW(&H83) & ChrW(&H84) & "," &
                                "                              ," &
                                "  VOL   SQ    P25   Slot  " & ChrW(&H85) & ChrW(&H86) & ChrW(&H1A) & ChrW(&H1B) & "," &
                                "______________________________," &
                                "System Name                   ," &
                                "                              ,                              ,                              ," &
                                "Favorites List Name       " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & "," &
                                "______________________________," &
                                "Department Name               ," &
                                "                              ,                              ,                              ," &
                                "Site Name                 " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & "," &
                                "______________________________," &
                                "Channel Name                  ," &
                                "                              ,                              ,                              ," &
                                "TGID                      " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & "," &
                                "                              ," &
                                "Service Type    CTCSS/DCS/NAC ," &
                                "______________________________," &
                                "N" & ChrW(&H14) & ChrW(&H15) & ChrW(&H92) & ChrW(&H93) & " ±²³V+0---" & ChrW(&H8B) & ChrW(&H8C) & ChrW(&H8D) & "µ¶·" & ChrW(&HA0) & "¡¢" & ChrW(&H81) & ChrW(&H82) & " WX ," &
                                "                              ," &
                                "   ---     T-COLOR    B-COLOR ," &
                                "********* ********** *********,"
                        lines = DisplayData.Split(CChar(","))
                        lines(5) = "System Name 34567890123456789-"
                        ' "Simple Trunk " is 13 characters, the digits run to column 28, and two
                        ' codes end the row at 30.
                        lines(7) = "Simple Trunk 456789012345678" & ChrW(&H6) & ChrW(&H7)
                        lines(27) = " SYSTEM      DEPT     CHANNEL "
                        ScannerData1.InfoMode = "Trunk"
                        VirtualScanner1.FrontPanel_SDS1.Light1.OnLight = Color.Red

                    Case 3
                        DisplayData =
                                "00001010100000000," &
                                ChrW(&H2) & ChrW(&H3) & "ATT   ---   Date  Time  ¬" & ChrW(&HAD) & ChrW(&H83) & ChrW(&H84) & "," &
                                "                              ," &
                                "Info Area 1   P25   Slot  " & ChrW(&H85) & ChrW(&H86) & ChrW(&H1A) & ChrW(&H1B) & "," &
                                "                              ,Info Area 2     VOL & SQ    " & ChrW(&H1C) & ChrW(&H1D) & "," &
                                "                              ,Info Area 3     Number Tag    ," &
                                "                              ,System Name                   ," &
                                "                              ,Favorites List Name       " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & "," &
                                "                              ,Department Name               ," &
                                "                              ,---                       " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & "," &
                                "                              ,Channel Name                  ," &
                                "                              ,Frequency                 " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & "," &
                                "                              ,Service Type    CTCSS/DCS/NAC ," &
                                "                              ,Sys/Net ID      TGID          ," &
                                "                              ,RFSS ID         Site ID       ," &
                                "                              ,WACN            Batt Voltage  ," &
                                "                              ,Unit ID         RSSI          ," &
                                "                              ," &
                                "N" & ChrW(&H14) & ChrW(&H15) & ChrW(&H92) & ChrW(&H93) & " ±²³V+0---" & ChrW(&H8B) & ChrW(&H8C) & ChrW(&H8D) & "µ¶·" & ChrW(&HA0) & "¡¢" & ChrW(&H81) & ChrW(&H82) & " WX ," &
                                "                              ," &
                                "   ---     T-COLOR    B-COLOR ," &
                                "********* ********** *********,"
                        lines = DisplayData.Split(CChar(","))
                        ' The column digits confirm the width: "System Name - Detail Conv " is 26
                        ' characters, so 7, 8 and 9 sit in columns 27 to 29 and "-" in column 30.
                        lines(9) = "System Name - Detail Conv 789-"
                        lines(33) = " SYSTEM      DEPT     CHANNEL "
                        ScannerData1.InfoMode = "Scan"
                        VirtualScanner1.FrontPanel_SDS1.Light1.OnLight = Color.Magenta

                    Case 4
                        DisplayData =
                                "00001010100000000," &
                                ChrW(&H2) & ChrW(&H3) & "ATT   ---   Date  Time  ¬" & ChrW(&HAD) & ChrW(&H83) & ChrW(&H84) & "," &
                                "                              ," &
                                "Info Area 1   P25   Slot  " & ChrW(&H85) & ChrW(&H86) & ChrW(&H1A) & ChrW(&H1B) & "," &
                                "                              ,Info Area 2     VOL & SQ      ," &
                                "                              ,Info Area 3     Number Tag    ," &
                                "                              ,System Name                   ," &
                                "                              ,Favorites List Name       " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & "," &
                                "                              ,Department Name               ," &
                                "                              ,Site Name                 " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & "," &
                                "                              ,Channel Name                  ," &
                                "                              ,TGID                      " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & "," &
                                "                              ,Service Type    CTCSS/DCS/NAC ," &
                                "                              ,Sys/Net ID      Frequency     ," &
                                "                              ,RFSS ID         Site ID       ," &
                                "                              ,WACN            Batt Voltage  ," &
                                "                              ,Unit ID         RSSI          ," &
                                "                              ," &
                                "N" & ChrW(&H14) & ChrW(&H15) & ChrW(&H92) & ChrW(&H93) & " ±²³V+0---" & ChrW(&H8B) & ChrW(&H8C) & ChrW(&H8D) & "µ¶·" & ChrW(&HA0) & "¡¢" & ChrW(&H81) & ChrW(&H82) & " WX ," &
                                "                              ," &
                                "   ---     T-COLOR    B-COLOR ," &
                                "********* ********** *********,"
                        lines = DisplayData.Split(CChar(","))
                        ' "System Name - Detail Trunk " is 27 characters, which puts 8 in column
                        ' 28, 9 in column 29 and "-" in column 30.
                        lines(9) = "System Name - Detail Trunk 89-"
                        lines(33) = " SYSTEM      DEPT     CHANNEL "
                        ScannerData1.InfoMode = "Trunk"
                        VirtualScanner1.FrontPanel_SDS1.Light1.OnLight = Color.Lime

                    Case 5
                        DisplayData =
                                "00001110000000000," &
                                ChrW(&H2) & ChrW(&H3) & "ATT   ---   Date  Time  ¬" & ChrW(&HAD) & ChrW(&H83) & ChrW(&H84) & "," &
                                "                              ," &
                                "Info Area 1   P25   Slot  " & ChrW(&H85) & ChrW(&H86) & ChrW(&H1A) & ChrW(&H1B) & "," &
                                "                              ,Info Area 2     VOL & SQ      ," &
                                "                              ,Info Area 3     ---           ," &
                                "                              ,Primary Area 1                ," &
                                "                              ,Primary Area 2                ," &
                                "                              ,Primary Area 3                ," &
                                "                              ,CTCSS/DCS/NAC   N" & ChrW(&H14) & ChrW(&H15) & "   " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & ChrW(&H9C) & ChrW(&H9D) & ChrW(&H9E) & ChrW(&H9F) & "," &
                                "                              ,Mode detail Area              ," &
                                "                              ,                              ,                              ," &
                                "                              ,                              ,                              ," &
                                "                              ,Sys/Net ID      Batt Voltage  ," &
                                "                              ,Unit ID         RSSI          ," &
                                "                              ,TGID            RSSI Graph    ," &
                                "                              ," &
                                "ÈÉÊÍÎÏ±²³V+0---" & ChrW(&H8B) & ChrW(&H8C) & ChrW(&H8D) & "µ¶·" & ChrW(&HA0) & "¡¢" & ChrW(&H81) & ChrW(&H82) & " WX ," &
                                "                              ," &
                                "   ---     T-COLOR    B-COLOR ," &
                                "********* ********** *********,"
                        lines = DisplayData.Split(CChar(","))
                        ' "Primary Area 1 - Search/CC " is 27 characters, so the 8 marks column
                        ' 28, and two codes finish the 30.
                        lines(9) = "Primary Area 1 - Search/CC 8" & ChrW(&H6) & ChrW(&H7)
                        lines(33) = " SYSTEM      DEPT     CHANNEL "
                        ScannerData1.InfoMode = "Search"
                        VirtualScanner1.FrontPanel_SDS1.Light1.OnLight = Color.Cyan

                    Case 6
                        ' Unlike SDS100 screen 6, this template keeps the P25 and Slot labels in
                        ' row 3. Dashes still replace the lower labels and parts of the status
                        ' row.
                        DisplayData =
                                "00001110000000000," &
                                ChrW(&H2) & ChrW(&H3) & "ATT   ---   Date  Time  ¬" & ChrW(&HAD) & ChrW(&H83) & ChrW(&H84) & "," &
                                "                              ," &
                                "Info Area 1   P25   Slot  " & ChrW(&H85) & ChrW(&H86) & ChrW(&H1A) & ChrW(&H1B) & "," &
                                "                              ,Info Area 2     VOL & SQ      ," &
                                "                              ,Info Area 3     ---           ," &
                                "                              ,Primary Area 1                ," &
                                "                              ,Primary Area 2                ," &
                                "                              ,Primary Area 3                ," &
                                "                              ,CTCSS/DCS/NAC   N" & ChrW(&H14) & ChrW(&H15) & "   " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & ChrW(&H9C) & ChrW(&H9D) & ChrW(&H9E) & ChrW(&H9F) & "," &
                                "                              ,Mode detail Area              ," &
                                "                              ,                              ,                              ," &
                                "                              ,                              ,                              ," &
                                "                              ,---             Batt Voltage  ," &
                                "                              ,---             RSSI          ," &
                                "                              ,---             RSSI Graph    ," &
                                "                              ," &
                                "------±²³V+0---" & ChrW(&H8B) & ChrW(&H8C) & ChrW(&H8D) & "µ¶·---------," &
                                "                              ," &
                                "   ---     T-COLOR    B-COLOR ," &
                                "********* ********** *********,"
                        lines = DisplayData.Split(CChar(","))
                        ' "Primary Area 1 - Weather " is 25 characters, the digits 6, 7 and 8 take
                        ' columns 26 to 28, and two codes reach 30.
                        lines(9) = "Primary Area 1 - Weather 678" & ChrW(&H6) & ChrW(&H7)
                        lines(33) = " SYSTEM      DEPT     CHANNEL "
                        ScannerData1.InfoMode = "WX"
                        VirtualScanner1.FrontPanel_SDS1.Light1.OnLight = Color.Yellow

                    Case 7
                        DisplayData =
                                "00001110000000000," &
                                ChrW(&H2) & ChrW(&H3) & "ATT   ---   Date  Time  ¬" & ChrW(&HAD) & ChrW(&H83) & ChrW(&H84) & "," &
                                "                              ," &
                                "Info Area 1   P25   Slot  " & ChrW(&H85) & ChrW(&H86) & ChrW(&H1A) & ChrW(&H1B) & "," &
                                "                              ,Info Area 2     VOL & SQ      ," &
                                "                              ,Info Area 3     ---           ," &
                                "                              ,Primary Area 1                ," &
                                "                              ,Primary Area 2                ," &
                                "                              ,Primary Area 3                ," &
                                "                              ,CTCSS/DCS/NAC   N" & ChrW(&H14) & ChrW(&H15) & "   " & ChrW(&H94) & ChrW(&H95) & ChrW(&H96) & ChrW(&H97) & ChrW(&H9C) & ChrW(&H9D) & ChrW(&H9E) & ChrW(&H9F) & "," &
                                "                              ,Mode detail Area              ," &
                                "                              ,                              ,                              ," &
                                "                              ,                              ,                              ," &
                                "                              ,---             Batt Voltage  ," &
                                "                              ,---             RSSI          ," &
                                "                              ,---             RSSI Graph    ," &
                                "                              ," &
                                "------±²³V+0---" & ChrW(&H8B) & ChrW(&H8C) & ChrW(&H8D) & "µ¶·---------," &
                                "                              ," &
                                "   ---     T-COLOR    B-COLOR ," &
                                "********* ********** *********,"
                        lines = DisplayData.Split(CChar(","))
                        ' "Primary Area 1 - Tone Out " is 26 characters, 7 and 8 take columns 27
                        ' and 28, and two codes reach 30.
                        lines(9) = "Primary Area 1 - Tone Out 78" & ChrW(&H6) & ChrW(&H7)
                        lines(33) = " SYSTEM      DEPT     CHANNEL "
                        ScannerData1.InfoMode = "Tone-Out"
                        VirtualScanner1.FrontPanel_SDS1.Light1.OnLight = Color.White

                End Select

                ' Rejoined without the SDS150 edit to field 1 and without the Test.d call made in
                ' the SDS100 branch.
                DisplayData = String.Join(",", lines)

                VirtualScanner1.FrontPanel_SDS1.Light1.Illuminate = True

                ' Same caption extraction as the SDS100 branch. These templates also end with a
                ' 30-character caption row, its asterisk map and an empty field, and every screen
                ' sets the same caption text, so the buttons receive SYSTEM, DEPT and CHANNEL.
                Dim ls As String() = DisplayData.Split(CChar(","))
                If ls IsNot Nothing Then
                    If ls.Length - 3 > 0 Then
                        Dim btnMap As Char() = ls(ls.Length - 2).ToCharArray
                        Dim btnLabels As String = ls(ls.Length - 3)
                        Dim sb As New Text.StringBuilder

                        For i As Integer = 0 To btnMap.Length - 1
                            If btnMap(i) = "*" Then
                                sb.Append(btnLabels(i))
                            Else
                                sb.Append(vbCr)
                            End If
                        Next
                        ' This map has only single-space gaps, so no empty pieces arise.
                        ' RemoveEmptyEntries comes into play only if the map gains a leading space
                        ' or a double space.
                        ls = sb.ToString.Split({vbCr}, StringSplitOptions.RemoveEmptyEntries)
                        If ls.Length > 0 Then VirtualScanner1.FrontPanel_SDS1.ScannerButton1.ButtonSpecialTextString = ls(0).Trim
                        If ls.Length > 1 Then VirtualScanner1.FrontPanel_SDS1.ScannerButton2.ButtonSpecialTextString = ls(1).Trim
                        If ls.Length > 2 Then VirtualScanner1.FrontPanel_SDS1.ScannerButton3.ButtonSpecialTextString = ls(2).Trim
                    End If
                End If

        End Select

        ' These three steps run for every radio type, including types with no matching case.
        ' ServiceColor is reset to an empty string on each call.
        ScannerData1.ServiceColor = String.Empty
        ' The display receives DisplayData as it stands here, either built by one of the cases or
        ' left unchanged from an earlier value.
        VirtualScanner1.Display1.Data = DisplayData
        ' The frequency readout gets the same fixed 1299.9250 text that the BC250D and
        ' BC296D-group patterns show in their frequency row, whatever the model or screen.
        VirtualScanner1.FrequencyDisplay1.Value = "1299.9250"

    End Sub

End Module
