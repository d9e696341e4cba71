' Decides whether one comma-separated scanner record matches a find request for a named parameter.
' A branch runs only when the record's first field agrees with the current TypeData value. Inside
' it, the Parameter name picks which field to test and how the user-facing FindValue is rewritten
' into the stored encoding before Match1 or Match2 compares them. Option Compare Text makes every
' =, <> and Select Case string test here case-insensitive, so "sin" or "lockout" also match, but
' String.Replace calls are unaffected and stay case-sensitive.
Option Compare Text

Partial Public Class FrmFindReplace
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InStr is the raw record, Parameter the display name of the field being searched, and
    ''' FindValue the display text the user picked. SystemType is consulted only for the TDMA slot
    ''' and trunking-frequency tests.
    ''' </summary>
    Private Function GetMatchFrom_XT(InStr As String, Parameter As String, FindValue As String, SystemType As String) As Boolean
        ' Fields are found purely by position, so a value holding a comma would shift every later
        ' index. A record shorter than the highest index a case reads raises an out-of-range
        ' exception. An empty InStr yields one empty field, which fails every tag test, and
        ' AndAlso stops before X(2) is read.
        Dim X() As String = InStr.Split(","c)
        ' TypeData 1 pairs with SIN records whose third field is CNV; SIN records with any other
        ' third field are handled by the TypeData 4 branch below.
        If TypeData = 1 AndAlso X(0) = "SIN" AndAlso X(2) = "CNV" Then '-System Info and Conventional
            Select Case Parameter
                Case "System Name" : If Match1(X(3), FindValue) Then Return True
                ' The stored key for "None" is a dot, so "None" becomes "." while a key such as
                ' "3" passes unchanged.
                Case "Quick Key" : If Match2(X(4), FindValue.Replace("None", ".")) Then Return True
                Case "Startup Key" : If Match2(X(18), FindValue.Replace("None", ".")) Then Return True
                ' Number Tag keeps "NONE" in capitals, so the display "None" is rewritten to that
                ' form.
                Case "Number Tag" : If Match2(X(24), FindValue.Replace("None", "NONE")) Then Return True
                Case "Lockout" : If Match2(ToBoolString(X(6)), FindValue) Then Return True
                ' Strips the unit suffix: "2 Sec." becomes "2" before comparing with field 5.
                Case "Hold Time" : If Match2(X(5), FindValue.Replace(" Sec.", String.Empty)) Then Return True
                Case "Delay" : If Match2(X(7), FindValue.Replace(" Sec.", String.Empty)) Then Return True
                ' The display labels map to stored codes: "Off" is 0, "Marked Channels" 1 and "All
                ' Channels" 2.
                Case "Record" : If Match2(X(19), FindValue.Replace("Off", "0").Replace("Marked Channels", "1").Replace("All Channels", "2")) Then Return True
                Case "AGC Analog" : If Match2(ToBoolString(X(25)), FindValue) Then Return True
                Case "AGC Digital" : If Match2(ToBoolString(X(26)), FindValue) Then Return True
                ' Both parameter names read the same field; "400 ms" becomes "400".
                Case "P25 Waiting", "Digital Waiting" : If Match2(X(27), FindValue.Replace(" ms", String.Empty)) Then Return True
                Case "Private / Protect" : If Match2(ToBoolString(X(28)), FindValue) Then Return True
                Case "GPS Enable" : If Match2(ToBoolString(X(23)), FindValue) Then Return True
                ' The search value is converted to the form ConvertDEGtoDMS2 produces rather than
                ' converting the stored field; True is passed for latitude and False for
                ' longitude.
                Case "Latitude" : If Match1(X(20), ConvertDEGtoDMS2(FindValue, True)) Then Return True
                Case "Longitude" : If Match1(X(21), ConvertDEGtoDMS2(FindValue, False)) Then Return True
                Case "Range"
                    ' A blank range is treated as zero so the CSng below has something to parse.
                    If FindValue.Trim = String.Empty Then FindValue = "0"
                    ' "Miles" is removed before "Mile" so the plural leaves no stray "s". The
                    ' value is doubled before comparing: "2.5 Miles" becomes 2.5, times 2 is 5,
                    ' compared as "5". Text that is still not numeric after stripping makes CSng
                    ' throw rather than return False, and the parse follows the current culture's
                    ' decimal separator.
                    If Match2(X(22), CStr(CSng(FindValue.Replace("Miles", String.Empty).Replace("Mile", String.Empty)) * 2)) Then Return True
            End Select
        ElseIf TypeData = 4 AndAlso X(0) = "SIN" AndAlso X(2) <> "CNV" Then '-TSB System Info
            Select Case Parameter
                Case "System Name" : If Match1(X(3), FindValue) Then Return True
                Case "Number Tag" : If Match2(X(24), FindValue.Replace("None", "NONE")) Then Return True
                ' "ID Scan" becomes 0 and "ID Search" becomes 1.
                Case "ID Scan / Search" : If Match2(X(31), FindValue.Replace("ID Scan", "0").Replace("ID Search", "1")) Then Return True
                Case "Delay" : If Match2(X(7), FindValue.Replace(" Sec.", String.Empty)) Then Return True
                Case "Record" : If Match2(X(19), FindValue.Replace("Off", "0").Replace("Marked Channels", "1").Replace("All Channels", "2")) Then Return True
                Case "AGC Analog" : If Match2(ToBoolString(X(25)), FindValue) Then Return True
                Case "AGC Digital" : If Match2(ToBoolString(X(26)), FindValue) Then Return True
                ' "Off" maps to 0, and "Alert 5" becomes "5" by dropping the "Alert " prefix.
                Case "Emerg. Alert" : If Match2(X(37), FindValue.Replace("Off", "0").Replace("Alert ", String.Empty)) Then Return True
                ' "Off" and "Auto" both map to 0; "Level 3" becomes "3".
                Case "Emerg. Alert Level" : If Match2(X(38), FindValue.Replace("Off", "0").Replace("Auto", "0").Replace("Level ", String.Empty)) Then Return True
                ' Colour names are upper-cased one by one. Because String.Replace is
                ' case-sensitive, only the exact capitalisation listed is rewritten, and any other
                ' text passes through untouched.
                Case "Emerg. Color" : If Match2(X(56), FindValue.Replace("Off", "OFF").Replace("Blue", "BLUE").Replace("Red", "RED").Replace("Magenta", "MAGENTA").Replace("Green", "GREEN").Replace("Cyan", "CYAN").Replace("Yellow", "YELLOW").Replace("White", "WHITE")) Then Return True
                Case "Emerg. Light"
                    ' The light encoding depends on the radio model. For BCT15X and the two
                    ' BC346XT types, Off, On, Slow Blink and Fast Blink are 0 to 3, and a miss
                    ' returns False at once. For the listed BCD models, On, Slow Blink and Fast
                    ' Blink are 0 to 2. Any other radio type compares nothing.
                    Select Case Main._RadioType
                        Case Main.RadioType.BCT15X, Main.RadioType.BC346XT, Main.RadioType.BC346XTC : If Match2(X(57), FindValue.Replace("Off", "0").Replace("On", "1").Replace("Slow Blink", "2").Replace("Fast Blink", "3")) Then Return True
                            Return (False)
                        Case Main.RadioType.BCD325P2, Main.RadioType.BCD396XT, Main.RadioType.BCD436HP, Main.RadioType.BCD536HP
                            If Match2(X(57), FindValue.Replace("On", "0").Replace("Slow Blink", "1").Replace("Fast Blink", "2")) Then Return True
                    End Select
                ' Select Case True runs the first arm whose expression is True. An empty field
                ' returns False without comparing; otherwise a match returns True and a miss falls
                ' through to the final False. "Search" is stored as "SRCH".
                Case "P25 NAC" : Select Case True
                        Case X(58) = String.Empty : Return False
                        Case Match2(X(58), FindValue.Replace("Search", "SRCH")) : Return True
                    End Select
                Case "Motorola ID Format", "ID Format" : Select Case True
                        Case X(55) = String.Empty : Return False
                        ' "Decimal" is 0 and "Hex" is 1 in field 55, and both parameter names read
                        ' it.
                        Case Match2(X(55), FindValue.Replace("Decimal", "0").Replace("Hex", "1")) : Return True
                    End Select
                Case "EDACS ID Format" : Select Case True
                        Case X(34) = String.Empty : Return False
                        Case Match2(X(34), FindValue.Replace("Decimal", "0").Replace("AFS", "1")) : Return True
                    End Select
                Case "Status Bit" : Select Case True
                        Case X(32) = String.Empty : Return False
                        Case Match2(ToBoolString(X(32)), FindValue) : Return True
                    End Select
                Case "End Code" : Select Case True
                        Case X(33) = String.Empty : Return False
                        ' "Analog & Digital" is rewritten before "Analog"; in the reverse order it
                        ' would become "1 & Digital" and never reach 2. "Detect" and "Analog"
                        ' share code 1.
                        Case Match2(X(33), FindValue.Replace("Ignore", "0").Replace("Detect", "1").Replace("Analog & Digital", "2").Replace("Analog", "1")) : Return True
                    End Select
                Case "Priority ID Scan" : Select Case True
                        Case X(59) = String.Empty : Return False
                        Case Match2(ToBoolString(X(59)), FindValue) : Return True
                    End Select
                Case "Private / Protect" : If Match2(ToBoolString(X(28)), FindValue) Then Return True
            End Select
        ElseIf TypeData = 2 AndAlso X(0) = "GIN" AndAlso X(2) = "C" Then '-Favorites List Group, Conventional
            Select Case Parameter
                Case "Group Name" : If Match1(X(3), FindValue) Then Return True
                Case "Quick Key" : If Match2(X(4), FindValue.Replace("None", ".")) Then Return True
                Case "Lockout" : If Match2(ToBoolString(X(5)), FindValue) Then Return True
                Case "GPS Enable" : If Match2(ToBoolString(X(15)), FindValue) Then Return True
                Case "Latitude" : If Match1(X(12), ConvertDEGtoDMS2(FindValue, True)) Then Return True
                Case "Longitude" : If Match1(X(13), ConvertDEGtoDMS2(FindValue, False)) Then Return True
                Case "Range"
                    If FindValue.Trim = String.Empty Then FindValue = "0"
                    If Match2(X(14), CStr(CSng(FindValue.Replace("Miles", String.Empty).Replace("Mile", String.Empty)) * 2)) Then Return True
            End Select
        ElseIf TypeData = 5 AndAlso X(0) = "GIN" AndAlso X(2) = "T" Then '-Favorites List Group, Trunking
            Select Case Parameter
                Case "Group Name" : If Match1(X(3), FindValue) Then Return True
                Case "Quick Key" : If Match2(X(4), FindValue.Replace("None", ".")) Then Return True
                Case "Lockout" : If Match2(ToBoolString(X(5)), FindValue) Then Return True
                Case "GPS Enable" : If Match2(ToBoolString(X(15)), FindValue) Then Return True
                Case "Latitude" : If Match1(X(12), ConvertDEGtoDMS2(FindValue, True)) Then Return True
                Case "Longitude" : If Match1(X(13), ConvertDEGtoDMS2(FindValue, False)) Then Return True
                Case "Range"
                    If FindValue.Trim = String.Empty Then FindValue = "0"
                    If Match2(X(14), CStr(CSng(FindValue.Replace("Miles", String.Empty).Replace("Mile", String.Empty)) * 2)) Then Return True
            End Select
        ElseIf TypeData = 7 AndAlso X(0) = "SIF" Then '-Site
            Select Case Parameter
                Case "Site Name" : If Match1(X(3), FindValue) Then Return True
                Case "Quick Key" : If Match2(X(4), FindValue.Replace("None", ".")) Then Return True
                Case "Startup Key" : If Match2(X(18), FindValue.Replace("None", ".")) Then Return True
                ' "Auto" is stored as "AUTO"; other modulation names pass unchanged.
                Case "Modulation" : If Match2(X(7), FindValue.Replace("Auto", "AUTO")) Then Return True
                Case "Attenuation" : If Match2(ToBoolString(X(8)), FindValue) Then Return True
                Case "Lockout" : If Match2(ToBoolString(X(6)), FindValue) Then Return True
                Case "Hold Time" : If Match2(X(5), FindValue.Replace(" Sec.", String.Empty)) Then Return True
                ' Follows the same Select Case True pattern: an empty field 9 returns False
                ' without a comparison.
                Case "Control Ch. Only" : Select Case True
                        Case X(9) = String.Empty : Return False
                        Case Match2(ToBoolString(X(9)), FindValue) : Return True
                    End Select
                Case "GPS Enable" : If Match2(ToBoolString(X(22)), FindValue) Then Return True
                Case "Latitude" : If Match1(X(19), ConvertDEGtoDMS2(FindValue, True)) Then Return True
                Case "Longitude" : If Match1(X(20), ConvertDEGtoDMS2(FindValue, False)) Then Return True
                Case "Range"
                    If FindValue.Trim = String.Empty Then FindValue = "0"
                    If Match2(X(21), CStr(CSng(FindValue.Replace("Miles", String.Empty).Replace("Mile", String.Empty)) * 2)) Then Return True
                Case "P25 Waiting", "Digital Waiting" : If Match2(X(26), FindValue.Replace(" ms", String.Empty)) Then Return True
            End Select
        ElseIf TypeData = 3 AndAlso X(0) = "CIN" Then '-Conventional Channel
            Select Case Parameter
                Case "Channel Name" : If Match1(X(2), FindValue) Then Return True
                ' Here the stored frequency is reformatted by FormatFreq and FindValue is used as
                ' given, the reverse of most cases, so FindValue must already be in that display
                ' form.
                Case "Frequency" : If Match1(FormatFreq(X(3)), FindValue) Then Return True
                Case "Audio Type" : If Match2(X(17), FindValue.Replace("All", "0").Replace("Analog Only", "1").Replace("Digital Only", "2")) Then Return True
                Case "Number Tag" : If Match2(X(19), FindValue.Replace("None", "NONE")) Then Return True
                ' The tone text is converted with ImportValidationToneConversion1_B before
                ' comparing with field 5.
                Case "Tone" : If Match2(X(5), ImportValidationToneConversion1_B(FindValue)) Then Return True
                Case "Tone L/O" : If Match2(ToBoolString(X(6)), FindValue) Then Return True
                ' Two parameter names read field 18. "P25 NAC" only swaps "Search" for "SRCH",
                ' while the combined parameter runs the value through
                ' Main.DynDB_B.ConvertToneConvChannels.
                Case "P25 NAC" : If Match2(X(18), FindValue.Replace("Search", "SRCH")) Then Return True
                Case "P25 NAC / Color Code / RAN / Area" : If Match2(X(18), Main.DynDB_B.ConvertToneConvChannels(FindValue, False)) Then Return True
                Case "Modulation" : If Match2(X(4), FindValue.Replace("Auto", "AUTO")) Then Return True
                Case "Attenuation" : If Match2(ToBoolString(X(9)), FindValue) Then Return True
                Case "Priority" : If Match2(ToBoolString(X(8)), FindValue) Then Return True
                ' Uses the same "Off" to 0 and "Alert n" to n mapping as the system emergency
                ' alert.
                Case "Alert Tone" : If Match2(X(10), FindValue.Replace("Off", "0").Replace("Alert ", String.Empty)) Then Return True
                ' Unlike the system version, only "Auto" maps to 0 here; "Off" passes unchanged.
                Case "Alert Level" : If Match2(X(11), FindValue.Replace("Auto", "0").Replace("Level ", String.Empty)) Then Return True
                Case "Alert Color" : If Match2(X(20), FindValue.Replace("Off", "OFF").Replace("Blue", "BLUE").Replace("Red", "RED").Replace("Magenta", "MAGENTA").Replace("Green", "GREEN").Replace("Cyan", "CYAN").Replace("Yellow", "YELLOW").Replace("White", "WHITE")) Then Return True
                ' Same per-model light encoding as the system emergency light, read from field 21.
                Case "Alert Light"
                    Select Case Main._RadioType
                        Case Main.RadioType.BCT15X, Main.RadioType.BC346XT, Main.RadioType.BC346XTC : If Match2(X(21), FindValue.Replace("Off", "0").Replace("On", "1").Replace("Slow Blink", "2").Replace("Fast Blink", "3")) Then Return True
                            Return False
                        Case Main.RadioType.BCD325P2, Main.RadioType.BCD396XT, Main.RadioType.BCD436HP, Main.RadioType.BCD536HP
                            If Match2(X(21), FindValue.Replace("On", "0").Replace("Slow Blink", "1").Replace("Fast Blink", "2")) Then Return True
                    End Select
                Case "Record" : If Match2(ToBoolString(X(16)), FindValue) Then Return True
                Case "Lockout" : If Match2(ToBoolString(X(7)), FindValue) Then Return True
                ' Volume offset is compared with no conversion.
                Case "Volume Offset" : If Match2((X(22)), FindValue) Then Return True
            End Select
        ElseIf TypeData = 6 AndAlso X(0) = "TIN" Then '-Trunking Channel
            Select Case Parameter
                Case "TGID Name" : If Match1(X(2), FindValue) Then Return True
                Case "TGID" : If Match1(X(3), FindValue) Then Return True
                ' The nested single-line If tests the slot only for DMR systems; for any other
                ' SystemType this case compares nothing and the function ends False. "Any" is
                ' stored as "ANY".
                Case "TDMA Slot" : If SystemType = "DMR" Then If Match1(X(18), FindValue.Replace("Any", "ANY")) Then Return True
                Case "Number Tag" : If Match2(X(14), FindValue.Replace("None", "NONE")) Then Return True
                Case "Priority" : If Match2(ToBoolString(X(5)), FindValue) Then Return True
                Case "Alert Tone" : If Match2(X(6), FindValue.Replace("Off", "0").Replace("Alert ", String.Empty)) Then Return True
                Case "Alert Level" : If Match2(X(7), FindValue.Replace("Auto", "0").Replace("Level ", String.Empty)) Then Return True
                Case "Alert Color" : If Match2(X(15), FindValue.Replace("Off", "OFF").Replace("Blue", "BLUE").Replace("Red", "RED").Replace("Magenta", "MAGENTA").Replace("Green", "GREEN").Replace("Cyan", "CYAN").Replace("Yellow", "YELLOW").Replace("White", "WHITE")) Then Return True
                ' Per-model light encoding again, this time from field 16.
                Case "Alert Light"
                    Select Case Main._RadioType
                        Case Main.RadioType.BCT15X, Main.RadioType.BC346XT, Main.RadioType.BC346XTC : If Match2(X(16), FindValue.Replace("Off", "0").Replace("On", "1").Replace("Slow Blink", "2").Replace("Fast Blink", "3")) Then Return True
                            Return False
                        Case Main.RadioType.BCD325P2, Main.RadioType.BCD396XT, Main.RadioType.BCD436HP, Main.RadioType.BCD536HP
                            If Match2(X(16), FindValue.Replace("On", "0").Replace("Slow Blink", "1").Replace("Fast Blink", "2")) Then Return True
                    End Select
                Case "Record" : If Match2(ToBoolString(X(11)), FindValue) Then Return True
                Case "Lockout" : If Match2(ToBoolString(X(4)), FindValue) Then Return True
                Case "Audio Type" : If Match2(X(13), FindValue.Replace("All", "0").Replace("Analog Only", "1").Replace("Digital Only", "2")) Then Return True
                Case "Volume Offset" : If Match2((X(17)), FindValue) Then Return True
            End Select
        ElseIf TypeData = 8 AndAlso X(0) = "TFQ" Then '-Trunking Frequency
            Select Case Parameter
                Case "Frequency" : If Match1(FormatFreq(X(2)), FindValue) Then Return True
                ' LCN is checked only for EDC, LTR, TRBO, DMR and NXDN systems; other types fall
                ' through to False.
                Case "LCN" : If (SystemType = "EDC" OrElse SystemType = "LTR" OrElse SystemType = "TRBO" OrElse SystemType = "DMR") OrElse SystemType = "NXDN" Then If Match1(X(3), FindValue) Then Return True
                ' Color Code and RAN / Area both read field 13 with the same conversion.
                ' SystemType decides which name applies: TRBO and DMR for Color Code, NXDN and
                ' NOFT for RAN / Area.
                Case "Color Code" : If SystemType = "TRBO" OrElse SystemType = "DMR" Then If Match2(X(13), Main.DynDB_B.ConvertToneTrunkingFrequencies(FindValue, False)) Then Return True
                Case "Lockout" : If Match2(ToBoolString(X(4)), FindValue) Then Return True
                Case "RAN / Area" : If SystemType = "NXDN" OrElse SystemType = "NOFT" Then If Match2(X(13), Main.DynDB_B.ConvertToneTrunkingFrequencies(FindValue, False)) Then Return True
            End Select
        End If
        ' Reached on every failed comparison, every unknown Parameter, and every record whose tag
        ' does not fit TypeData.
        Return (False)
    End Function

End Class
