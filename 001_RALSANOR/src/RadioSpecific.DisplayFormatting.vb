' Builds the text frame for the virtual scanner's main display, with a layout chosen by the radio
' model in _RadioType. DisplayMsg puts a length-limited message into that model's frame: older
' models use fixed-width, space-padded strings, and newer ones use comma-separated fields after a
' run of 1 flags. DisplaysOff writes a blank frame in the same style, resets model-specific
' front-panel lights and labels, and clears the activity and frequency readouts. Both methods
' store the frame in the shared DisplayData before assigning it to Display1.
Partial Module RadioSpecific

#Region "Display Formatting"
    Public Sub DisplayMsg(ByVal Line2 As String)

        Select Case _RadioType

            Case RadioType.BC250D, RadioType.BC296D, RadioType.BC785D, RadioType.BC796D
                ' The message fills the last 32 of 128 characters, so "SCAN" becomes 96 spaces,
                ' then "SCAN", then 28 spaces, the same width as the Space(128) blank in
                ' DisplaysOff.
                DisplayData = Space(96) + Mid(Line2, 1, 16).PadRight(32)

            Case RadioType.BC780XLT
                ' Mid cuts the message to 16 characters, and 110 plus 16 gives the 126-character
                ' width that DisplaysOff blanks.
                DisplayData = Space(110) + Mid(Line2, 1, 16).PadRight(16)

            Case RadioType.BCT15, RadioType.BCT15X, RadioType.BR330T, RadioType.BC346XT, RadioType.BC346XTC, RadioType.BCD325P2, RadioType.BCD396T, RadioType.BCD396XT, RadioType.BCD996T, RadioType.BCD996XT, RadioType.BCD996P2, RadioType.BCD160DN, RadioType.BCD260DN, RadioType.BC125AT, RadioType.UBCD160DN, RadioType.UBCD260DN, RadioType.UBC125XLT, RadioType.UBC126AT
                ' The text is the field after the "1111" flags and is followed by eight empty
                ' fields.
                DisplayData = "1111," + Mid(Line2, 1, 16).PadRight(16) + ",,,,,,,,"

            Case RadioType.BCD536HP, RadioType.UBCD536PT
                DisplayData = "1111," + Mid(Line2, 1, 36).PadRight(36) + ",,,,,,,,,,,,,,,,"

            Case RadioType.BCD436HP, RadioType.SDS100, RadioType.SDS150, RadioType.SDS200, RadioType.SDS100E, RadioType.SDS200E, RadioType.UBCD3600XLT, RadioType.USDS100, RadioType.UBCD436PT
                ' Only 24 message characters are kept, but they are padded to a 36-character
                ' field.
                DisplayData = "1111111111," + Mid(Line2, 1, 24).PadRight(36) + ",,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,"

        End Select

        ' For a model not listed above, DisplayData keeps its previous value, so the last frame is
        ' shown again.
        VirtualScanner1.Display1.Data = DisplayData

    End Sub

    Public Sub DisplaysOff()

        ' In display test mode the current display content is left untouched.
        If DisplayTestMode = True Then Exit Sub

        Select Case _RadioType

            Case RadioType.BC780XLT
                DisplayData = Space(126)

            Case RadioType.BC250D, RadioType.BC296D, RadioType.BC785D, RadioType.BC796D
                DisplayData = Space(128)

            Case RadioType.BCT15, RadioType.BCT15X, RadioType.BR330T, RadioType.BC346XT, RadioType.BC346XTC, RadioType.BCD325P2, RadioType.BCD396T, RadioType.BCD396XT, RadioType.BCD996T, RadioType.BCD996XT, RadioType.BCD996P2, RadioType.BCD160DN, RadioType.BCD260DN, RadioType.BC125AT, RadioType.UBCD160DN, RadioType.UBCD260DN, RadioType.UBC125XLT, RadioType.UBC126AT
                DisplayData = ",,,,,,,,,"
                If VirtualScanner1.FrontPanel_DMA1 IsNot Nothing Then
                    VirtualScanner1.FrontPanel_DMA1.Light1On = False
                    VirtualScanner1.FrontPanel_DMA1.Light2On = False
                End If

            Case RadioType.BCD536HP, RadioType.UBCD536PT
                DisplayData = ",,,,,,,,,,,,,,,,,"
                If VirtualScanner1.FrontPanel_HP1 IsNot Nothing Then
                    VirtualScanner1.FrontPanel_HP1.ScannerKnob3.AlertColor = Nothing
                End If

            Case RadioType.BCD436HP, RadioType.UBCD3600XLT, RadioType.UBCD436PT
                DisplayData = ",,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,"
                If VirtualScanner1.FrontPanel_SDS1 IsNot Nothing Then
                    VirtualScanner1.FrontPanel_SDS1.Light1.Illuminate = False
                    VirtualScanner1.FrontPanel_SDS1.Light1.OnLight = Nothing
                End If

            ' These models also have their three button captions set back to SYSTEM, DEPT and
            ' CHANNEL.
            Case RadioType.SDS100, RadioType.SDS150, RadioType.SDS200, RadioType.SDS100E, RadioType.SDS200E, RadioType.USDS100
                DisplayData = ",,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,,"
                If VirtualScanner1.FrontPanel_SDS1 IsNot Nothing Then
                    VirtualScanner1.FrontPanel_SDS1.Light1.Illuminate = False
                    VirtualScanner1.FrontPanel_SDS1.Light1.OnLight = Nothing
                    VirtualScanner1.FrontPanel_SDS1.ScannerButton1.ButtonSpecialTextString = "SYSTEM"
                    VirtualScanner1.FrontPanel_SDS1.ScannerButton2.ButtonSpecialTextString = "DEPT"
                    VirtualScanner1.FrontPanel_SDS1.ScannerButton3.ButtonSpecialTextString = "CHANNEL"
                End If

        End Select

        VirtualScanner1.Display1.DataEmpty()
        VirtualScanner1.Display1.Data = DisplayData

        ' Clears the activity and frequency readouts so that no stale values remain.
        VirtualScanner1.Display1.Activity = False
        VirtualScanner1.FrequencyDisplay1.Value = String.Empty

    End Sub

#End Region

End Module
