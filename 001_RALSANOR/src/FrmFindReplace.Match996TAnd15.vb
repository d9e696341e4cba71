' Decides whether one comma-separated scanner record matches a find criterion. The record is split
' into fields, and a branch is chosen from the form's TypeData plus the record tag in field 0
' (and, for SIN and GIN records, field 2). The Parameter label then picks which field to test.
' Before Match1 or Match2 compares the two, either the search text is rewritten into the stored
' code, or the stored field is turned into text. Option Compare Text makes the = and Select Case
' string tests here case-insensitive, but the String.Replace calls stay case-sensitive.
Option Compare Text
Option Strict Off
Option Explicit On

Partial Public Class FrmFindReplace
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns True as soon as the selected field matches. Returns False when the field does not
    ''' match or when no branch or case covers the TypeData, tag and Parameter combination.
    ''' SystemType only matters for the LCN test on TFQ records. InStr must hold enough fields for
    ''' the index the chosen Parameter reads, since a short array throws IndexOutOfRangeException
    ''' rather than returning False.
    ''' </summary>
    Private Function GetMatchFrom_996_15(ByVal InStr As String, ByVal Parameter As String, ByVal FindValue As String, ByVal SystemType As String) As Boolean
        'This function is used in 2 places, in both the find immediate and filtered find operations.  Taking the str
        'in as one large string hugely simplified the code here and in the calling code

        Dim ArgStr() As String = InStr.Split(",")

        ' Conventional system records are TypeData 1 with tag SIN and CNV in field 2; field 1 is
        ' not read anywhere in this function.
        If TypeData = 1 AndAlso ArgStr(0) = "SIN" AndAlso ArgStr(2) = "CNV" Then
            'This is System Information List (MS-CV) data
            Select Case Parameter
                Case "System Name" : If Match1(ArgStr(3), FindValue) = True Then Return True
                ' A Quick Key of "None" is stored as a dot, so the word is swapped before
                ' comparing.
                Case "Quick Key" : If Match2(ArgStr(4), FindValue.Replace("None", ".")) = True Then Return True
                Case "Startup Key" : If Match2(ArgStr(18), FindValue.Replace("None", ".")) = True Then Return True
                ' Unlike Quick Key, "None" here is sent as the upper-case word rather than a dot.
                Case "Number Tag" : If Match2(ArgStr(24), FindValue.Replace("None", "NONE")) = True Then Return True
                ' The stored flag goes through ToBoolString so it is compared in the same text
                ' form as FindValue.
                Case "Lockout" : If Match2(ToBoolString(ArgStr(6)), FindValue.Replace("None", ".")) = True Then Return True
                ' Times are held as bare numbers, so "2 Sec." is compared as "2".
                Case "Hold Time" : If Match2(ArgStr(5), FindValue.Replace(" Sec.", String.Empty)) = True Then Return True
                Case "Delay" : If Match2(ArgStr(7), FindValue.Replace(" Sec.", String.Empty)) = True Then Return True
                Case "Data Skip" : If Match2(ToBoolString(ArgStr(8)), FindValue) = True Then Return True
                ' Example: "Marked Channels" becomes "1", "All Channels" becomes "2" and "Off"
                ' becomes "0".
                Case "Record" : If Match2(ArgStr(19), FindValue.Replace("Off", "0").Replace("Marked Channels", "1").Replace("All Channels", "2")) = True Then Return True
                Case "GPS Enable" : If Match2(ToBoolString(ArgStr(23)), FindValue) = True Then Return True
                ' The search value, not the stored field, is converted by ConvertDEGtoDMS2; True
                ' is passed for latitude and False on the next line for longitude.
                Case "Latitude" : If Match1(ArgStr(20), ConvertDEGtoDMS2(FindValue, True)) = True Then Return True
                Case "Longitude" : If Match1(ArgStr(21), ConvertDEGtoDMS2(FindValue, False)) = True Then Return True
                ' A blank range is treated as "0"; no replacement below matches "0", so that
                ' string is compared unchanged.
                Case "Range" : If FindValue.Trim = String.Empty Then FindValue = "0"
                    ' Example: "10 Miles" becomes "1000" and ".5 Mile" becomes "50", so each mile
                    ' is stored as 100.
                    If Match2(ArgStr(22), FindValue.Replace(".5 Mile", "50").Replace("1 Mile", "100").Replace("3 Miles", "300").Replace("5 Miles", "500").Replace("10 Miles", "1000").Replace("20 Miles", "2000").Replace("30 Miles", "3000").Replace("50 Miles", "5000")) = True Then Return True
                ' The P25 Mode words map to the stored codes AUTO, MAN and DFLT.
                Case "P25 Mode" : If Match2(ArgStr(11), FindValue.Replace("Auto", "AUTO").Replace("Manual", "MAN").Replace("Default", "DFLT")) = True Then Return True
                Case "P25 Level" : If Match2(ArgStr(12), FindValue) = True Then Return True
                ' State names become two-letter codes, Canadian provinces take a CAN_ prefix, and
                ' "Off" becomes "00". "West Virginia" is replaced before "Virginia"; reversing
                ' them would turn it into "West VA". Because Replace is case-sensitive, lower-case
                ' input passes through unchanged.
                Case "State" : If Match2(ArgStr(24), FindValue.Replace("Off", "00").Replace("Alabama", "AL").Replace("Alaska", "AK").Replace("Arizona", "AZ").Replace("Arkansas", "AR").Replace("California", "CA").Replace("Colorado", "CO").Replace("Connecticut", "CT").Replace("Delaware", "DE").Replace("Dist.of Columbia", "DC").Replace("Florida", "FL").Replace("Georgia", "GA").Replace("Guam", "GU").Replace("Hawaii", "HI").Replace("Idaho", "ID").Replace("Illinois", "IL").Replace("Indiana", "IN").Replace("Iowa", "IA").Replace("Kansas", "KS").Replace("Kentucky", "KY").Replace("Louisiana", "LA").Replace("Maine", "Me").Replace("Maryland", "MD").Replace("Massachusetts", "MA").Replace("Michigan", "MI").Replace("Minnesota", "MN").Replace("Mississippi", "MS").Replace("Missouri", "MO").Replace("Montana", "MT").Replace("Nebraska", "NE").Replace("Nevada", "NV").Replace("New Hampshire", "NH").Replace("New Jersey", "NJ").Replace("New Mexico", "NM").Replace("New York", "NY").Replace("North Carolina", "NC").Replace("North Dakota", "ND").Replace("Ohio", "OH").Replace("Oklahoma", "OK").Replace("Oregon", "OR").Replace("Pennsylvania", "PA").Replace("Puerto Rico", "PR").Replace("Rhode Island", "RI").Replace("South Carolina", "SC").Replace("South Dakota", "SD").Replace("Tennessee", "TN").Replace("Texas", "TX").Replace("Utah", "UT").Replace("Vermont", "VT").Replace("Virgin Islands", "VI").Replace("West Virginia", "WV").Replace("Virginia", "VA").Replace("Washington", "WA").Replace("Wisconsin", "WI").Replace("Wyoming", "WY").Replace("Alberta", "CAN_AB").Replace("British Columbia", "CAN_BC").Replace("Manitoba", "CAN_MB").Replace("New Brunswick", "CAN_NB").Replace("Newfndland/Labrd", "CAN_NF").Replace("Nova Scotia", "CAN_NS").Replace("Nunavut", "CAN_NU").Replace("NW Territories", "CAN_NW").Replace("Ontario", "CAN_ON").Replace("Prince Edward Is", "CAN_PE").Replace("Quebec", "CAN_QC").Replace("Saskatchewan", "CAN_SK").Replace("Yukon", "CAN_YU")) = True Then Return True

            End Select

        ElseIf TypeData = 4 AndAlso ArgStr(0) = "SIN" AndAlso ArgStr(2) <> "CNV" Then
            'This is the Trunked System Info List (find/replace)
            Select Case Parameter
                ' Trunked system records are TypeData 4 with tag SIN and anything other than CNV
                ' in field 2.
                Case "System Name" : If Match1(ArgStr(3), FindValue) = True Then Return True
                ' ID Scan maps to 0 and ID Search to 1.
                Case "ID Scan / Search" : If Match2(ArgStr(26), FindValue.Replace("ID Scan", "0").Replace("ID Search", "1")) = True Then Return True
                Case "Delay" : If Match2(ArgStr(7), FindValue.Replace(" Sec.", String.Empty)) = True Then Return True
                Case "Record" : If Match2(ArgStr(19), FindValue.Replace("Off", "0").Replace("Marked Channels", "1").Replace("All Channels", "2")) = True Then Return True
                ' Example: "Alert 3" loses its "Alert " prefix and is compared as "3"; "Off"
                ' becomes "0".
                Case "Emerg. Alert" : If Match2(ArgStr(32), FindValue.Replace("Off", "0").Replace("Alert ", String.Empty)) = True Then Return True
                ' Auto is stored as 0, and "Level 2" is compared as "2".
                Case "Emerg. Alert Level" : If Match2(ArgStr(33), FindValue.Replace("Auto", "0").Replace("Level ", String.Empty)) = True Then Return True
                ' "Only" must be replaced before "On", or "Only" would become "1ly"; the result is
                ' Off 0, On 1, Only 2.
                Case "I-Call" : If Match2(ArgStr(30), FindValue.Replace("Off", "0").Replace("Only", "2").Replace("On", "1")) = True Then Return True
                ' An empty field means the record carries no value for this setting, so the
                ' function returns False at once instead of comparing.
                Case "EDACS ID Format" : If ArgStr(29) = String.Empty Then Return False Else If Match2(ArgStr(29), FindValue.Replace("Decimal", "0").Replace("AFS", "1")) = True Then Return True
                Case "Status Bit" : If ArgStr(27) = String.Empty Then Return False Else If Match2(ToBoolString(ArgStr(27)), FindValue) = True Then Return True
                ' "Analog & Digital" is replaced before "Analog", so it yields "2" rather than "1
                ' & Digital"; "Detect" and "Analog" both map to 1.
                Case "End Code" : If ArgStr(28) = String.Empty Then Return False Else If Match2(ArgStr(28), FindValue.Replace("Ignore", "0").Replace("Detect", "1").Replace("Analog & Digital", "2").Replace("Analog", "1")) = True Then Return True
                ' Field 45 is the highest index read in this function, so this case needs a record
                ' of at least 46 fields.
                Case "Digital End Code" : If ArgStr(45) = String.Empty Then Return False Else If Match2(ToBoolString(ArgStr(45)), FindValue) = True Then Return True

            End Select
        ElseIf TypeData = 2 AndAlso ArgStr(0) = "GIN" AndAlso ArgStr(2) = "C" Then
            'This is the Group Conventional Info List (find/replace)
            Select Case Parameter
                ' Conventional group records are TypeData 2 with tag GIN and C in field 2; Lockout
                ' sits in field 5 here, not field 6 as in system records.
                Case "Group Name" : If Match1(ArgStr(3), FindValue) = True Then Return True
                Case "Quick Key" : If Match2(ArgStr(4), FindValue.Replace("None", ".")) = True Then Return True
                Case "Lockout" : If Match2(ToBoolString(ArgStr(5)), FindValue) = True Then Return True

            End Select
        ElseIf TypeData = 5 AndAlso ArgStr(0) = "GIN" AndAlso ArgStr(2) = "T" Then
            'This is the Group Trunk Info List (MS-TT)
            Select Case Parameter
                ' Trunked group records use the same field positions as conventional groups; only
                ' TypeData 5 and T in field 2 differ.
                Case "Group Name" : If Match1(ArgStr(3), FindValue) = True Then Return True
                Case "Quick Key" : If Match2(ArgStr(4), FindValue.Replace("None", ".")) = True Then Return True
                Case "Lockout" : If Match2(ToBoolString(ArgStr(5)), FindValue) = True Then Return True

            End Select

        ElseIf TypeData = 7 AndAlso ArgStr(0) = "SIF" Then
            'This is for the Site Information List
            Select Case Parameter
                ' Site records (TypeData 7, tag SIF) resemble the conventional system layout, but
                ' several fields sit one index lower; for example, Latitude is in 19 rather than
                ' 20.
                Case "Site Name" : If Match1(ArgStr(3), FindValue) = True Then Return True
                Case "Quick Key" : If Match2(ArgStr(4), FindValue.Replace("None", ".")) = True Then Return True
                Case "Startup Key" : If Match2(ArgStr(18), FindValue.Replace("None", ".")) = True Then Return True
                Case "Modulation" : If Match2(ArgStr(7), FindValue.Replace("Auto", "AUTO")) = True Then Return True
                Case "Attenuation" : If Match2(ToBoolString(ArgStr(8)), FindValue) = True Then Return True
                Case "Lockout" : If Match2(ToBoolString(ArgStr(6)), FindValue) = True Then Return True
                Case "Hold Time" : If Match2(ArgStr(5), FindValue.Replace(" Sec.", String.Empty)) = True Then Return True
                ' An empty Control Ch. Only field makes the function return False immediately.
                Case "Control Ch. Only" : If ArgStr(9) = String.Empty Then Return False Else If Match2(ToBoolString(ArgStr(9)), FindValue) = True Then Return True
                Case "GPS Enable" : If Match2(ToBoolString(ArgStr(22)), FindValue) = True Then Return True
                Case "Latitude" : If Match1(ArgStr(19), ConvertDEGtoDMS2(FindValue, True)) = True Then Return True
                Case "Longitude" : If Match1(ArgStr(20), ConvertDEGtoDMS2(FindValue, False)) = True Then Return True

                ' Applies the same blank-to-"0" rule and mile conversion as system records, read
                ' from field 21.
                Case "Range" : If FindValue.Trim = String.Empty Then FindValue = "0"
                    If Match2(ArgStr(21), FindValue.Replace(".5 Mile", "50").Replace("1 Mile", "100").Replace("3 Miles", "300").Replace("5 Miles", "500").Replace("10 Miles", "1000").Replace("20 Miles", "2000").Replace("30 Miles", "3000").Replace("50 Miles", "5000")) = True Then Return True

                Case "P25 Mode" : If Match2(ArgStr(10), FindValue.Replace("Auto", "AUTO").Replace("Manual", "MAN").Replace("Default", "DFLT")) = True Then Return True
                Case "P25 Level" : If Match2(ArgStr(11), FindValue) = True Then Return True
                ' Uses the same state and province table as system records, read from field 23.
                Case "State" : If Match2(ArgStr(23), FindValue.Replace("Off", "00").Replace("Alabama", "AL").Replace("Alaska", "AK").Replace("Arizona", "AZ").Replace("Arkansas", "AR").Replace("California", "CA").Replace("Colorado", "CO").Replace("Connecticut", "CT").Replace("Delaware", "DE").Replace("Dist.of Columbia", "DC").Replace("Florida", "FL").Replace("Georgia", "GA").Replace("Guam", "GU").Replace("Hawaii", "HI").Replace("Idaho", "ID").Replace("Illinois", "IL").Replace("Indiana", "IN").Replace("Iowa", "IA").Replace("Kansas", "KS").Replace("Kentucky", "KY").Replace("Louisiana", "LA").Replace("Maine", "Me").Replace("Maryland", "MD").Replace("Massachusetts", "MA").Replace("Michigan", "MI").Replace("Minnesota", "MN").Replace("Mississippi", "MS").Replace("Missouri", "MO").Replace("Montana", "MT").Replace("Nebraska", "NE").Replace("Nevada", "NV").Replace("New Hampshire", "NH").Replace("New Jersey", "NJ").Replace("New Mexico", "NM").Replace("New York", "NY").Replace("North Carolina", "NC").Replace("North Dakota", "ND").Replace("Ohio", "OH").Replace("Oklahoma", "OK").Replace("Oregon", "OR").Replace("Pennsylvania", "PA").Replace("Puerto Rico", "PR").Replace("Rhode Island", "RI").Replace("South Carolina", "SC").Replace("South Dakota", "SD").Replace("Tennessee", "TN").Replace("Texas", "TX").Replace("Utah", "UT").Replace("Vermont", "VT").Replace("Virgin Islands", "VI").Replace("West Virginia", "WV").Replace("Virginia", "VA").Replace("Washington", "WA").Replace("Wisconsin", "WI").Replace("Wyoming", "WY").Replace("Alberta", "CAN_AB").Replace("British Columbia", "CAN_BC").Replace("Manitoba", "CAN_MB").Replace("New Brunswick", "CAN_NB").Replace("Newfndland/Labrd", "CAN_NF").Replace("Nova Scotia", "CAN_NS").Replace("Nunavut", "CAN_NU").Replace("NW Territories", "CAN_NW").Replace("Ontario", "CAN_ON").Replace("Prince Edward Is", "CAN_PE").Replace("Quebec", "CAN_QC").Replace("Saskatchewan", "CAN_SK").Replace("Yukon", "CAN_YU")) = True Then Return True
            End Select

        ElseIf TypeData = 3 AndAlso ArgStr(0) = "CIN" Then
            'This is for the Channel Information List
            Select Case Parameter
                ' Channel records (TypeData 3, tag CIN) carry their name in field 2 rather than 3.
                Case "Channel Name" : If Match1(ArgStr(2), FindValue) = True Then Return True
                ' Here the stored frequency is formatted with FormatFreq and FindValue is compared
                ' as typed, the reverse of the latitude cases.
                Case "Frequency" : If Match1(FormatFreq(ArgStr(3)), FindValue) = True Then Return True
                ' "All" maps to 0, "Analog Only" to 1 and "Digital Only" to 2.
                Case "Audio Type" : If Match2(ArgStr(17), FindValue.Replace("All", "0").Replace("Analog Only", "1").Replace("Digital Only", "2")) = True Then Return True
                ' The tone text from the search box goes through ImportValidationToneConversion1_B
                ' before Match2 sees it.
                Case "Tone" : If Match2(ArgStr(5), ImportValidationToneConversion1_B(FindValue)) = True Then Return True
                Case "Tone L/O" : If Match2(ToBoolString(ArgStr(6)), FindValue) = True Then Return True
                Case "Modulation" : If Match2(ArgStr(4), FindValue.Replace("Auto", "AUTO")) = True Then Return True
                Case "Attenuation" : If Match2(ToBoolString(ArgStr(9)), FindValue) = True Then Return True
                Case "Priority" : If Match2(ToBoolString(ArgStr(8)), FindValue) = True Then Return True
                ' Uses the same Off-to-0 and prefix stripping as the trunked Emerg. Alert case,
                ' read from field 10.
                Case "Alert Tone" : If Match2(ArgStr(10), FindValue.Replace("Off", "0").Replace("Alert ", String.Empty)) = True Then Return True
                Case "Alert Level" : If Match2(ArgStr(11), FindValue.Replace("Auto", "0").Replace("Level ", String.Empty)) = True Then Return True
                Case "Record" : If Match2(ToBoolString(ArgStr(16)), FindValue) = True Then Return True
                Case "Lockout" : If Match2(ToBoolString(ArgStr(7)), FindValue) = True Then Return True

            End Select

        ElseIf TypeData = 6 AndAlso ArgStr(0) = "TIN" Then
            'This is for the Trunk Talkgroup Information List
            Select Case Parameter
                ' Talkgroup records (TypeData 6, tag TIN) hold the name in field 2 and the ID in
                ' field 3, and both use Match1.
                Case "TGID Name" : If Match1(ArgStr(2), FindValue) = True Then Return True
                Case "TGID" : If Match1(ArgStr(3), FindValue) = True Then Return True
                Case "Alert Tone" : If Match2(ArgStr(6), FindValue.Replace("Off", "0").Replace("Alert ", String.Empty)) = True Then Return True
                Case "Alert Level" : If Match2(ArgStr(7), FindValue.Replace("Auto", "0").Replace("Level ", String.Empty)) = True Then Return True
                Case "Record" : If Match2(ToBoolString(ArgStr(11)), FindValue) = True Then Return True
                Case "Lockout" : If Match2(ToBoolString(ArgStr(4)), FindValue) = True Then Return True
                ' Uses the same audio type mapping as channel records, read from field 13.
                Case "Audio Type" : If Match2(ArgStr(13), FindValue.Replace("All", "0").Replace("Analog Only", "1").Replace("Digital Only", "2")) = True Then Return True

            End Select

        ElseIf TypeData = 8 AndAlso ArgStr(0) = "TFQ" Then
            'This is for the Trunk Frequency Information List
            Select Case Parameter
                ' Trunk frequency records are TypeData 8 with tag TFQ; the frequency in field 2 is
                ' formatted the same way as for channels.
                Case "Frequency" : If Match1(FormatFreq(ArgStr(2)), FindValue) = True Then Return True
                ' LCN is only tested when SystemType is EDC or LTR; for any other type this case
                ' does nothing and control falls to the final False.
                Case "LCN" : If SystemType = "EDC" OrElse SystemType = "LTR" Then If Match1(ArgStr(3), FindValue) = True Then Return True
                Case "Lockout" : If Match2(ToBoolString(ArgStr(4)), FindValue) = True Then Return True
            End Select

        End If

        ' Reached when no branch or case applied, or when the chosen comparison did not match.
        Return False

    End Function

End Class
