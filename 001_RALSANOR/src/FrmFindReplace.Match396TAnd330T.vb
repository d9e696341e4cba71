' Decides whether one comma-separated record line meets a single find/replace criterion. The line
' is split into fields, and the form's TypeData picks the record kind. That kind is matched on the
' leading tag (SIN, GIN, CIN, TIN, TFQ) and, for some kinds, a type field or the Trunking flag;
' Parameter then selects the field index. Display wording such as "Marked Channels" or "Alert 3"
' is rewritten into its stored code before the comparison. Option Compare Text makes the string =
' tests and Select Case labels in this file case-insensitive.
Option Compare Text
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Text.RegularExpressions
Partial Public Class FrmFindReplace
    Inherits System.Windows.Forms.Form
#Region "Variables"
#End Region
    ''' <summary>
    ''' Returns True only when the tag and type checks for the current TypeData pass and the chosen
    ''' matcher accepts the field; anything else falls through to False. Names, frequencies, TGIDs
    ''' and LCNs go to Match1, while coded values and booleans go to Match2 after translation.
    ''' SystemType is used only by the trunk frequency LCN case.
    ''' </summary>
    Private Function GetMatchFrom_396_330(ByVal InStr As String, _
                                      ByVal Parameter As String, ByVal FindValue As String, ByVal Trunking As Boolean, ByVal SystemType As String) As Boolean
        ' Holds the split fields, with index 0 as the record tag. Indexes reach 28, so a line with
        ' fewer fields than a case reads raises an out-of-range exception instead of returning
        ' False.
        Dim Arr() As String
        Arr = InStr.Split(","c)
        ' Only one TypeData branch runs, so a given call tests a record against exactly one
        ' parameter list.
        If TypeData = eSearchFindReplaceType.Status Then
            ' And does not short-circuit, so Arr(2) is read even when the tag is not SIN. Any line
            ' reaching this test therefore needs at least three fields.
            If Arr(0) = "SIN" And (Arr(2) = "CNV" Or Arr(2) = "RACE") Then
                Select Case Parameter
                    Case "System Name"                                  '1
                        If Match1(Arr(3), FindValue) Then Return True
                    Case "Quick Key"                                    '2
                        ' Replaces the display word "None" with "." before matching Quick Key. For
                        ' example, "None" becomes ".".
                        If Match2(Arr(4), FindValue.Replace("None", ".")) Then Return True
                    Case "Lockout"                                      '3
                        If Match2(General.ToBoolString(Arr(6)), FindValue.Replace("None", ".")) Then Return True
                    Case "Hold Time"                                    '4
                        ' Removes the unit suffix, so "2 Sec." is compared as "2".
                        If Match2(Arr(5), FindValue.Replace(" Sec.", String.Empty)) Then Return True
                    Case "Delay"                                        '5
                        If Match2(Arr(7), FindValue.Replace(" Sec.", String.Empty)) Then Return True
                    Case "Data Skip"                                    '6
                        If Match2(General.ToBoolString(Arr(8)), FindValue) Then Return True
                    Case "Record"                                       '7
                        ' Maps the three display choices to 0, 1 and 2. For example, "All
                        ' Channels" becomes "2".
                        If Match2(Arr(16), FindValue.Replace("Off", "0").Replace("Marked Channels", "1").Replace("All Channels", "2")) Then Return True
                    Case "P25 Mode"                                     '8
                        ' Converts to the stored mode abbreviations. For example, "Manual" becomes
                        ' "MAN".
                        If Match2(Arr(11), FindValue.Replace("Auto", "AUTO").Replace("Manual", "MAN").Replace("Default", "DFLT")) Then Return True
                    Case "P25 Level"                                    '9
                        If Match2(Arr(12), FindValue) Then Return True

                End Select
            End If
        ElseIf TypeData = eSearchFindReplaceType.GeneralSettings Then
            ' Any non-CNV system passes here, including RACE. A RACE system can therefore match
            ' under both Status and GeneralSettings.
            If Arr(0) = "SIN" And Arr(2) <> "CNV" Then
                Select Case Parameter
                    Case "System Name"                      '1
                        If Match1(Arr(3), FindValue) Then Return True
                    Case "Quick Key"                        '2
                        If Match2(Arr(4), FindValue.Replace("None", ".")) Then Return True
                    Case "ID Scan / Search"                 '3
                        ' "ID Scan" becomes "0" and "ID Search" becomes "1". Neither phrase
                        ' contains the other, so the order of the two replacements has no effect.
                        If Match2(Arr(19), FindValue.Replace("ID Scan", "0").Replace("ID Search", "1")) Then Return True
                    Case "Modulation"                       '4
                        If Match2(Arr(9), FindValue.Replace("Auto", "AUTO")) Then Return True
                    Case "Attenuation"                      '5
                        If Match2(General.ToBoolString(Arr(10)), FindValue) Then Return True
                    Case "Lockout"                          '6
                        If Match2(General.ToBoolString(Arr(6)), FindValue) Then Return True
                    Case "Hold Time"                        '7
                        If Match2(Arr(5), FindValue.Replace(" Sec.", String.Empty)) Then Return True
                    Case "Delay"                            '8
                        If Match2(Arr(7), FindValue.Replace(" Sec.", String.Empty)) Then Return True
                    Case "Control Ch. Only"                 '9
                        ' A blank field never matches and returns False before Match2 is
                        ' consulted. The same rule applies to fields 22, 20, 21 and 28 below.
                        If Arr(24) = String.Empty Then Return False
                        If Match2(General.ToBoolString(Arr(24)), FindValue) Then Return True
                    Case "Record"                           '10
                        If Match2(Arr(16), FindValue.Replace("Off", "0").Replace("Marked Channels", "1").Replace("All Channels", "2")) Then Return True
                    Case "P25 Mode"                         '11
                        If Match2(Arr(11), FindValue.Replace("Auto", "AUTO").Replace("Manual", "MAN").Replace("Default", "DFLT")) Then Return True
                    Case "P25 Level"                        '12 
                        If Match2(Arr(12), FindValue) Then Return True
                    Case "Emerg. Alert"                     '13
                        ' "Off" becomes "0", and the "Alert " prefix is stripped, so "Alert 3" is
                        ' compared as "3".
                        If Match2(Arr(25), FindValue.Replace("Off", "0").Replace("Alert ", String.Empty)) Then Return True
                    Case "Emerg. Alert Level"               '14
                        ' "Auto" becomes "0", and "Level 5" is compared as "5".
                        If Match2(Arr(26), FindValue.Replace("Auto", "0").Replace("Level ", String.Empty)) Then Return True
                    Case "I-Call"                           '15
                        ' "Only" must be replaced before "On". Otherwise "Only" would turn into
                        ' "1ly" rather than "2". "Off" is done first and holds no "On".
                        If Match2(Arr(23), FindValue.Replace("Off", "0").Replace("Only", "2").Replace("On", "1")) Then Return True
                    Case "EDACS ID Format"                  '16
                        If Arr(22) = String.Empty Then Return False
                        If Match2(Arr(22), FindValue.Replace("Decimal", "0").Replace("AFS", "1")) Then Return True
                    Case "Status Bit"                       '17
                        If Arr(20) = String.Empty Then Return False
                        If Match2(General.ToBoolString(Arr(20)), FindValue) Then Return True
                    Case "End Code"                         '18
                        If Arr(21) = String.Empty Then Return False
                        ' "Analog & Digital" is replaced before plain "Analog". Otherwise it would
                        ' become "1 & Digital" rather than "2". "Detect" and "Analog" both map to
                        ' "1".
                        If Match2(Arr(21), FindValue.Replace("Ignore", "0").Replace("Detect", "1").Replace("Analog & Digital", "2").Replace("Analog", "1")) Then Return True
                    Case "Digital End Code"                 '19
                        If Arr(28) = String.Empty Then Return False
                        If Match2(General.ToBoolString(Arr(28)), FindValue) Then Return True
                End Select
            End If
        ElseIf TypeData = eSearchFindReplaceType.ConventionalGroups Then
            ' Conventional groups are GIN records whose type field is C. This branch handles them
            ' only when Trunking is False; the TriConGroups branch handles the same records when
            ' Trunking is True.
            If Arr(0) = "GIN" And Arr(2) = "C" Then
                If Trunking = False Then
                    Select Case Parameter
                        Case "Group Name"                   '1
                            If Match1(Arr(3), FindValue) Then Return True
                        Case "Quick Key"                    '2
                            If Match2(Arr(4), FindValue.Replace("None", ".")) Then Return True
                        Case "Lockout"                      '3
                            If Match2(General.ToBoolString(Arr(5)), FindValue) Then Return True
                    End Select
                End If
            End If
        ElseIf TypeData = eSearchFindReplaceType.Fleetmap Then
            ' Fleetmap groups are GIN records whose type field is T, and the Trunking flag is not
            ' checked here.
            If Arr(0) = "GIN" And Arr(2) = "T" Then
                Select Case Parameter
                    Case "Group Name"                       '1
                        If Match1(Arr(3), FindValue) Then Return True
                    Case "Quick Key"                        '2
                        If Match2(Arr(4), FindValue.Replace("None", ".")) Then Return True
                    Case "Lockout"                          '3
                        If Match2(General.ToBoolString(Arr(5)), FindValue) Then Return True
                End Select
            End If
        ElseIf TypeData = eSearchFindReplaceType.ConventionalChannels Then
            If Arr(0) = "CIN" Then
                Select Case Parameter
                    Case "Channel Name"                     '1
                        ' Channel records keep the name at index 2, one position earlier than SIN
                        ' and GIN records.
                        If Match1(Arr(2), FindValue) Then Return True
                    Case "Frequency"                        '2
                        ' The stored frequency goes through FormatFreq before comparison, so
                        ' FindValue is expected in that formatted form.
                        If Match1(General.FormatFreq(Arr(3)), FindValue) Then Return True
                    Case "Tone"                             '3
                        ' Here the search text is converted with
                        ' ImportValidationToneConversion1_B, while the stored tone field is
                        ' compared unchanged.
                        If Match2(Arr(5), General.ImportValidationToneConversion1_B(FindValue)) Then Return True
                    Case "Tone L/O"                         '4
                        If Match2(General.ToBoolString(Arr(6)), FindValue) Then Return True
                    Case "Modulation"                       '5
                        If Match2(Arr(4), FindValue.Replace("Auto", "AUTO")) Then Return True
                    Case "Attenuation"                      '6
                        If Match2(General.ToBoolString(Arr(9)), FindValue) Then Return True
                    Case "Priority"                         '7
                        If Match2(General.ToBoolString(Arr(8)), FindValue) Then Return True
                    Case "Alert Tone"                       '8
                        If Match2(Arr(10), FindValue.Replace("Off", "0").Replace("Alert ", String.Empty)) Then Return True
                    Case "Alert Level"                      '9
                        If Match2(Arr(11), FindValue.Replace("Auto", "0").Replace("Level ", String.Empty)) Then Return True
                    Case "Record"                           '10
                        If Match2(General.ToBoolString(Arr(15)), FindValue) Then Return True
                    Case "Lockout"                          '11
                        If Match2(General.ToBoolString(Arr(7)), FindValue) Then Return True
                End Select
            End If
        ElseIf TypeData = eSearchFindReplaceType.TRIN Then
            ' Talkgroup records carry the name at index 2 and the TGID at index 3. Their flag and
            ' alert fields sit at different indexes from channel records.
            If Arr(0) = "TIN" Then
                Select Case Parameter
                    Case "TGID Name"                        '1
                        If Match1(Arr(2), FindValue) Then Return True
                    Case "TGID"                             '2
                        If Match1(Arr(3), FindValue) Then Return True
                    Case "Alert Tone"                       '3
                        If Match2(Arr(6), FindValue.Replace("Off", "0").Replace("Alert ", String.Empty)) Then Return True
                    Case "Alert Level"                      '4
                        If Match2(Arr(7), FindValue.Replace("Auto", "0").Replace("Level ", String.Empty)) Then Return True
                    Case "Record"                           '5
                        If Match2(General.ToBoolString(Arr(11)), FindValue) Then Return True
                    Case "Lockout"                          '6
                        If Match2(General.ToBoolString(Arr(4)), FindValue) Then Return True
                End Select
            End If
        ElseIf TypeData = eSearchFindReplaceType.TriConGroups Then
            If Arr(0) = "GIN" And Arr(2) = "C" Then
                ' Only the Group Name criterion exists for these records; any other Parameter
                ' reaches Return False.
                If Trunking = True Then
                    Select Case Parameter
                        Case "Group Name"               '1
                            If Match1(Arr(3), FindValue) Then Return True
                    End Select
                End If
            End If
        ElseIf TypeData = eSearchFindReplaceType.TrunkFQ Then
            If Arr(0) = "TFQ" Then
                Select Case Parameter
                    Case "Frequency"                    '1
                        If Match1(General.FormatFreq(Arr(2)), FindValue) Then Return True
                    Case "LCN"                          '2
                        ' LCN is compared only for EDN, EDW and LTR systems. For any other
                        ' SystemType the case does nothing, and the call returns False.
                        If SystemType = "EDN" OrElse SystemType = "EDW" OrElse SystemType = "LTR" Then
                            If Match1(Arr(3), FindValue) Then Return True
                        End If
                    Case "Lockout"                      '3
                        If Match2(General.ToBoolString(Arr(4)), FindValue) Then Return True
                End Select
            End If
        End If
        ' This is reached when no tag or type check passed, when Parameter names no case in the
        ' selected branch, or when the matcher rejected the field.
        Return False
    End Function
End Class
