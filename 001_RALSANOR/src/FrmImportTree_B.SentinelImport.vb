' Converts a list of tab-separated import lines into comma-separated scanner records. The first
' field of each line chooses the record kind, and the selected _RadioType shapes the result. Each
' record starts from a default field list taken from DMADefaults, and individual positions are
' then overwritten from fixed input columns, with words such as Off and On turned into codes.
' Site, band plan, fleet map and unit ID lines read or extend state left by the latest Trunk or
' Site line, so input must arrive parent-first. Option Compare Text makes Select Case and = tests
' here ignore case, while String.Replace, StartsWith and Contains still match case exactly.
Option Compare Text


Partial Public Class FrmImportTree_B
    Inherits System.Windows.Forms.Form

#Region " Import Sentinel Methods "

    ''' <summary>
    ''' Builds a new list and hands it back through arrlist. Every input string is split into
    ''' fields, the first field picks a record kind, and the matching default record is filled and
    ''' appended. BandPlan, FleetMap and UnitIds lines do not stand alone: they attach to, or copy
    ''' from, the latest Trunk, Conventional or Site record already built. Lines whose first field
    ''' matches no Case produce no output.
    ''' </summary>
    Public Shared Sub Import_Sentinel(ByRef arrlist As ArrayList)
        ' A failing statement is skipped and execution resumes at the next one. This covers an
        ' index beyond a defaults array and a failed numeric conversion, so one bad field leaves
        ' the default value in place instead of stopping the whole import.
        On Error Resume Next

        Dim temp As String
        Dim temps() As String
        ' Holds the most recent Conventional or Trunk record across iterations, so later Site and
        ' FleetMap lines can copy or edit its type in field 2 and its field 5.
        Dim sin() As String = Nothing
        ' Shared by C-Group, Site and T-Group lines; each of those cases refills it from defaults
        ' before writing to it.
        Dim gin() As String = Nothing
        ' Frequency and talkgroup record; each C-Freq, T-Freq and TGID line refills it from
        ' defaults.
        Dim fin() As String = Nothing
        ' Scratch array reused for band plans, fleet maps and UnitIds records, and briefly for the
        ' re-split Trunk record during a FleetMap line.
        Dim mcp() As String = Nothing
        ' Output list; arrlist is replaced by it only after every input line has been handled.
        Dim arrlistmod As New ArrayList
        ' Site type chosen alongside the trunk type for RadioType.BCT15 and BCD996T. Site lines
        ' for those types copy it into their field 2, and a FleetMap line can change its third
        ' character.
        Dim SStemp As String = String.Empty
        ' Position in arrlistmod of the latest Trunk record. FleetMap lines rewrite that entry and
        ' some BandPlan lines extend it, so an earlier Trunk line must have set it.
        Dim SIFIndex As Integer
        ' Position in arrlistmod of the latest Site record, where band plans for the newer radio
        ' types are appended.
        Dim GINIndex As Integer
        ' False until the first UnitIds line after a Trunk line has added the UIDs group. Each
        ' Trunk line resets it, so every trunk gets that group at most once.
        Dim trnremmot As Boolean
        Dim i As Integer
        ' Shift applied to Trunk field positions from 24 upward, so one set of indexes serves
        ' three record layouts. For example, 31+offset is 19 for BR330T and BCD396T, 26 for BCT15
        ' and BCD996T, and 31 for the newer types.
        Dim offset As Integer
        ' Each item is split on both CRLF and tab with empty entries kept, so blank columns still
        ' hold their place. Field 0 is the record kind, and every Case reads fields by fixed
        ' index, testing temps.Length first so short lines leave defaults untouched.
        For Each temp In arrlist
            ' dim import lines... create memory structures
            temps = temp.Split(New String() {vbCrLf, vbTab}, StringSplitOptions.None)

            ' Because of Option Compare Text this match ignores case, so 'trunk' and 'Trunk' both
            ' select the Trunk branch.
            Select Case temps(0)

                ' Conventional lines produce one record of type CNV, with name, flags and settings
                ' copied from fixed input columns.
                Case "Conventional"
                    ' A fresh copy of the defaults is split for every line, so values from the
                    ' previous record never leak into this one.
                    sin = DMADefaults.GetSINDefaults.Split(CChar(","))
                    sin(2) = "CNV"
                    If temps.Length > 3 Then
                        ' Commas are swapped for spaces because the record is joined with commas
                        ' later, and an embedded comma would shift every following field.
                        sin(3) = temps(3).Replace(",", " ")
                    End If
                    If temps.Length > 7 Then
                        ' Every occurrence of 'Off' becomes '.', and other text passes through;
                        ' for example 'Off' gives '.' while '3' stays '3'.
                        sin(4) = temps(7).Replace("Off", ".")
                    End If
                    If temps.Length > 9 Then
                        sin(5) = temps(9)
                    End If
                    If temps.Length > 4 Then
                        ' On/Off flags become 1/0. Replace matches substrings and is
                        ' case-sensitive, so 'on' or 'OFF' would pass through unchanged.
                        sin(6) = temps(4).Replace("Off", "0").Replace("On", "1")
                    End If
                    If temps.Length > 5 Then
                        sin(7) = temps(5)
                    End If
                    If temps.Length > 13 Then
                        ' Maps the three words to the codes AUTO, MAN and DFLT; any other text is
                        ' kept as it is.
                        sin(11) = temps(13).Replace("Auto", "AUTO").Replace("Manual", "MAN").Replace("Default", "DFLT")
                    End If
                    If temps.Length > 14 Then
                        sin(12) = temps(14)
                    End If
                    If temps.Length > 8 Then
                        ' The extra sin.Length test keeps fields 24 to 27 optional, since the
                        ' default record may be shorter than that.
                        If sin.Length > 24 Then
                            sin(24) = temps(8).Replace("Off", "NONE")
                        End If
                    End If
                    If temps.Length > 10 Then
                        If sin.Length > 25 Then
                            sin(25) = temps(10).Replace("Off", "0").Replace("On", "1")
                        End If
                    End If
                    If temps.Length > 11 Then
                        If sin.Length > 26 Then
                            sin(26) = temps(11).Replace("Off", "0").Replace("On", "1")
                        End If
                    End If
                    If temps.Length > 12 Then
                        If sin.Length > 27 Then
                            sin(27) = temps(12)
                        End If
                    End If
                    ' ConvertArrayToString turns the filled array back into one record string for
                    ' the output list.
                    arrlistmod.Add(ConvertArrayToString(sin))

                ' Trunk lines build the system record. Input field 6 names the protocol and,
                ' together with _RadioType, picks the type code in sin(2).
                Case "Trunk"
                    trnremmot = False
                    ' The two default strings are joined with CRLF before splitting on commas. The
                    ' last SIN value and the first TRN value therefore share one array element
                    ' with the line break inside, and positions past it index into the TRN
                    ' defaults.
                    sin = (DMADefaults.GetSINDefaults & vbCrLf & DMADefaults.GetTRNDefaults).Split(CChar(","))
                    ' With six or fewer fields the type code keeps its default value.
                    If temps.Length > 6 Then
                        ' Each radio type has its own protocol table. For example, 'Ltr' always
                        ' yields LTR, while 'MotoTrbo' gives TRBO only for BCD325P2 and BCD996P2
                        ' and a MOT, MOT2 or M82S code elsewhere.
                        Select Case _RadioType
                            Case RadioType.BR330T
                                Select Case temps(6)
                                    Case "Motorola"
                                        sin(2) = "M82S"
                                    Case "P25Standard"
                                        sin(2) = "M82S" 'should be MP25 for P25Standard but MC needs updated to support modm
                                    Case "P25OneFrequency"
                                        sin(2) = "M82S"
                                    Case "Edacs"
                                        sin(2) = "EDN"
                                    Case "Ltr"
                                        sin(2) = "LTR"
                                    Case "P25X2_TDMA"
                                        sin(2) = "M82S"
                                    Case "MotoTrbo"
                                        sin(2) = "M82S"
                                    Case "DmrOneFrequency"
                                        sin(2) = "M82S"
                                    ' In every table here, Case Else gives the same code as
                                    ' 'Motorola', so an unknown protocol name is treated like that
                                    ' one.
                                    Case Else
                                        sin(2) = "M82S"
                                End Select
                            Case RadioType.BCD396T
                                Select Case temps(6)
                                    Case "Motorola"
                                        sin(2) = "M82S"
                                    Case "P25Standard"
                                        sin(2) = "MP25"
                                    Case "P25OneFrequency"
                                        sin(2) = "MP25"
                                    Case "Edacs"
                                        sin(2) = "EDN"
                                    Case "Ltr"
                                        sin(2) = "LTR"
                                    Case "P25X2_TDMA"
                                        sin(2) = "MP25"
                                    Case "MotoTrbo"
                                        sin(2) = "M82S"
                                    Case "DmrOneFrequency"
                                        sin(2) = "M82S"
                                    Case Else
                                        sin(2) = "M82S"
                                End Select
                            ' BCT15 and BCD996T also need a separate site type, so each branch
                            ' sets SStemp next to sin(2); for example, 'Edacs' gives EDC for the
                            ' system and EDN for its sites.
                            Case RadioType.BCT15
                                Select Case temps(6)
                                    Case "Motorola"
                                        sin(2) = "MOT2"
                                        SStemp = "M82S"
                                    Case "P25Standard"
                                        sin(2) = "MOT2" 'should be MP25 for P25Standard but MC needs updated to support modm
                                        SStemp = "M82S"
                                    Case "P25OneFrequency"
                                        sin(2) = "MOT2"
                                        SStemp = "M82S"
                                    Case "Edacs"
                                        sin(2) = "EDC"
                                        SStemp = "EDN"
                                    Case "Ltr"
                                        sin(2) = "LTR"
                                        SStemp = "LTR"
                                    Case "P25X2_TDMA"
                                        sin(2) = "MOT2"
                                        SStemp = "M82S"
                                    Case "MotoTrbo"
                                        sin(2) = "MOT2"
                                        SStemp = "M82S"
                                    Case "DmrOneFrequency"
                                        sin(2) = "MOT2"
                                        SStemp = "M82S"
                                    Case Else
                                        sin(2) = "MOT2"
                                        SStemp = "M82S"
                                End Select
                            ' Matches the BCT15 table except that the three P25 inputs give MP25
                            ' as site type instead of M82S.
                            Case RadioType.BCD996T
                                Select Case temps(6)
                                    Case "Motorola"
                                        sin(2) = "MOT2"
                                        SStemp = "M82S"
                                    Case "P25Standard"
                                        sin(2) = "MOT2"
                                        SStemp = "MP25"
                                    Case "P25OneFrequency"
                                        sin(2) = "MOT2"
                                        SStemp = "MP25"
                                    Case "Edacs"
                                        sin(2) = "EDC"
                                        SStemp = "EDN"
                                    Case "Ltr"
                                        sin(2) = "LTR"
                                        SStemp = "LTR"
                                    Case "P25X2_TDMA"
                                        sin(2) = "MOT2"
                                        SStemp = "MP25"
                                    Case "MotoTrbo"
                                        sin(2) = "MOT2"
                                        SStemp = "M82S"
                                    Case "DmrOneFrequency"
                                        sin(2) = "MOT2"
                                        SStemp = "M82S"
                                    Case Else
                                        sin(2) = "MOT2"
                                        SStemp = "M82S"
                                End Select
                            ' These three types map every protocol to MOT, EDC or LTR.
                            Case RadioType.BCT15X, RadioType.BC346XT, RadioType.BC346XTC
                                Select Case temps(6)
                                    Case "Motorola"
                                        sin(2) = "MOT"
                                    Case "P25Standard"
                                        sin(2) = "MOT" 'should be P25S for P25Standard but MC needs updated to support modm
                                    Case "P25OneFrequency"
                                        sin(2) = "MOT"
                                    Case "Edacs"
                                        sin(2) = "EDC"
                                    Case "Ltr"
                                        sin(2) = "LTR"
                                    Case "P25X2_TDMA"
                                        sin(2) = "MOT"
                                    Case "MotoTrbo"
                                        sin(2) = "MOT"
                                    Case "DmrOneFrequency"
                                        sin(2) = "MOT"
                                    Case Else
                                        sin(2) = "MOT"
                                End Select
                            ' Unlike the BCT15X group, these types give P25S and P25F codes
                            ' instead of MOT.
                            Case RadioType.BCD396XT, RadioType.BCD996XT
                                Select Case temps(6)
                                    Case "Motorola"
                                        sin(2) = "MOT"
                                    Case "P25Standard"
                                        sin(2) = "P25S"
                                    Case "P25OneFrequency"
                                        sin(2) = "P25F"
                                    Case "Edacs"
                                        sin(2) = "EDC"
                                    Case "Ltr"
                                        sin(2) = "LTR"
                                    Case "P25X2_TDMA"
                                        sin(2) = "P25S"
                                    Case "MotoTrbo"
                                        sin(2) = "MOT"
                                    Case "DmrOneFrequency"
                                        sin(2) = "MOT"
                                    Case Else
                                        sin(2) = "MOT"
                                End Select
                            ' Same as the BCD396XT table, except that MotoTrbo maps to TRBO and
                            ' DmrOneFrequency to DMR.
                            Case RadioType.BCD325P2, RadioType.BCD996P2
                                Select Case temps(6)
                                    Case "Motorola"
                                        sin(2) = "MOT"
                                    Case "P25Standard"
                                        sin(2) = "P25S"
                                    Case "P25OneFrequency"
                                        sin(2) = "P25F"
                                    Case "Edacs"
                                        sin(2) = "EDC"
                                    Case "Ltr"
                                        sin(2) = "LTR"
                                    Case "P25X2_TDMA"
                                        sin(2) = "P25S"
                                    Case "MotoTrbo"
                                        sin(2) = "TRBO"
                                    Case "DmrOneFrequency"
                                        sin(2) = "DMR" 'scnr-279
                                    Case Else
                                        sin(2) = "MOT"
                                End Select
                        End Select
                    End If
                    ' Trunk lines take fields 4 and 5 from input columns 12 and 14, not the 7 and
                    ' 9 used for Conventional lines.
                    If temps.Length > 3 Then
                        sin(3) = temps(3).Replace(",", " ")
                    End If
                    If temps.Length > 12 Then
                        sin(4) = temps(12).Replace("Off", ".")
                    End If
                    If temps.Length > 14 Then
                        sin(5) = temps(14)
                    End If
                    If temps.Length > 4 Then
                        sin(6) = temps(4).Replace("Off", "0").Replace("On", "1")
                    End If

                    ' Chooses the layout shift. Only the newer types, with offset 0, also receive
                    ' fields 24 to 26 and 56 to 59, so the older types keep their defaults there.
                    Select Case _RadioType
                        Case RadioType.BR330T, RadioType.BCD396T
                            offset = -12
                        Case RadioType.BCT15, RadioType.BCD996T
                            offset = -5
                        Case RadioType.BCT15X, RadioType.BC346XT, RadioType.BC346XTC, RadioType.BCD325P2, RadioType.BCD396XT, RadioType.BCD996XT, RadioType.BCD996P2
                            offset = 0
                            If temps.Length > 13 Then
                                sin(24) = temps(13).Replace("Off", "NONE")
                            End If
                            If temps.Length > 15 Then
                                sin(25) = temps(15).Replace("Off", "0").Replace("On", "1")
                            End If
                            If temps.Length > 16 Then
                                sin(26) = temps(16).Replace("Off", "0").Replace("On", "1")
                            End If
                            If temps.Length > 19 Then
                                ' Colour names are upper-cased one by one; with offset 0 this
                                ' writes sin(56).
                                sin(56 + offset) = temps(19).Replace("Off", "OFF").Replace("Blue", "BLUE").Replace("Red", "RED").Replace("Magenta", "MAGENTA").Replace("Green", "GREEN").Replace("Cyan", "CYAN").Replace("Yellow", "YELLOW").Replace("White", "WHITE")
                            End If
                            Select Case _RadioType
                                Case RadioType.BC346XT, RadioType.BC346XTC
                                    If temps.Length > 20 Then
                                        ' For BC346XT and BC346XTC, Off, On, Slow Blink and Fast
                                        ' Blink become 0 to 3.
                                        sin(57 + offset) = temps(20).Replace("Off", "0").Replace("On", "1").Replace("Slow Blink", "2").Replace("Fast Blink", "3")
                                    End If
                                Case Else
                                    If temps.Length > 20 Then
                                        ' The other newer types have no Off code here: On, Slow
                                        ' Blink and Fast Blink become 0, 1 and 2, and 'Off' stays
                                        ' as text.
                                        sin(57 + offset) = temps(20).Replace("On", "0").Replace("Slow Blink", "1").Replace("Fast Blink", "2")
                                    End If
                            End Select
                            If temps.Length > 11 Then
                                ' Only the Srch keyword is upper-cased; numeric values pass
                                ' through unchanged.
                                sin(58 + offset) = temps(11).Replace("Srch", "SRCH")
                            End If
                            If temps.Length > 18 Then
                                sin(59 + offset) = temps(18).Replace("Off", "0").Replace("On", "1")
                            End If
                    End Select

                    If temps.Length > 7 Then
                        ' From here on every type uses the offset: this writes sin(19) for BR330T,
                        ' sin(26) for BCT15 and sin(31) for the newer types.
                        sin(31 + offset) = temps(7).Replace("Off", "0").Replace("On", "1")
                    End If
                    If temps.Length > 10 Then
                        ' Ignore becomes 0 and Yes becomes 1.
                        sin(32 + offset) = temps(10).Replace("Ignore", "0").Replace("Yes", "1")
                    End If
                    ' Older and newer types store the analog/digital choice differently. The older
                    ' ones use one or two 0/1 flags, the newer ones a single 0 to 2 code.
                    Select Case _RadioType
                        Case RadioType.BCT15, RadioType.BR330T, RadioType.BCD396T, RadioType.BCD996T
                            If temps.Length > 17 Then
                                Select Case temps(17)
                                    Case "Ignore"
                                        sin(33 + offset) = "0"
                                    Case "Analog"
                                        sin(33 + offset) = "1"
                                    Case "Analog+Digital"
                                        sin(33 + offset) = "1"
                                        ' Analog+Digital also sets a second flag at 50+offset,
                                        ' which is sin(38) for BR330T and sin(45) for BCT15.
                                        sin(50 + offset) = "1"
                                End Select
                            End If
                        Case RadioType.BCT15X, RadioType.BC346XT, RadioType.BC346XTC, RadioType.BCD325P2, RadioType.BCD396XT, RadioType.BCD996XT, RadioType.BCD996P2
                            If temps.Length > 17 Then
                                ' Analog+Digital is replaced before Analog. In the other order,
                                ' 'Analog+Digital' would first become '1+Digital' and never reach
                                ' code 2.
                                sin(33 + offset) = temps(17).Replace("Ignore", "0").Replace("Analog+Digital", "2").Replace("Analog", "1")
                            End If
                    End Select

                    If temps.Length > 8 Then
                        ' Off becomes 0 and other values pass through; the next field does the
                        ' same with Auto.
                        sin(37 + offset) = temps(8).Replace("Off", "0")
                    End If
                    If temps.Length > 9 Then
                        sin(38 + offset) = temps(9).Replace("Auto", "0")
                    End If
                    ' The record that goes in here may later be rewritten by FleetMap lines or
                    ' extended by BandPlan lines.
                    arrlistmod.Add(ConvertArrayToString(sin))
                    ' Saved after adding, so later FleetMap and BandPlan lines can find this
                    ' record; Site lines do not change it.
                    SIFIndex = arrlistmod.Count - 1 ' position of trunk line containing possible site on bt330

                ' C-Group lines create a group record of type C; the T-Group case builds type T
                ' the same way.
                Case "C-Group"
                    gin = DMADefaults.GetGINDefaults.Split(CChar(","))
                    gin(2) = "C"
                    If temps.Length > 3 Then
                        gin(3) = temps(3).Replace(",", " ")
                    End If
                    If temps.Length > 9 Then
                        gin(4) = temps(9).Replace("Off", ".")
                    End If
                    If temps.Length > 4 Then
                        gin(5) = temps(4).Replace("Off", "0").Replace("On", "1")
                    End If
                    If temps.Length > 5 Then
                        If gin.Length > 12 Then
                            ' Input fields 5 and 6 go through ConvertDEGtoDMS2, with True and
                            ' False telling the two calls apart. Each is written only if the
                            ' defaults reach that far.
                            gin(12) = ConvertDEGtoDMS2(temps(5), True)
                        End If
                    End If
                    If temps.Length > 6 Then
                        If gin.Length > 13 Then
                            gin(13) = ConvertDEGtoDMS2(temps(6), False)
                        End If
                    End If

                    Select Case _RadioType
                        Case RadioType.BCT15X, RadioType.BC346XT, RadioType.BC346XTC, RadioType.BCD325P2, RadioType.BCD396XT, RadioType.BCD996XT, RadioType.BCD996P2
                            ' was never entered into sentinel before gvwavefmve2.in file
                            If temps.Length > 7 Then
                                ' IsNumericStr guards the CType conversion, and AndAlso skips it
                                ' for non-numeric text. A positive value is stored doubled, for
                                ' example '2.5' becomes '5', while zero or a negative value keeps
                                ' the default.
                                If IsNumericStr(temps(7)) AndAlso CType(temps(7), Single) > 0 Then
                                    gin(14) = (CType(temps(7), Single) * 2).ToString
                                End If
                            End If
                    End Select

                    arrlistmod.Add(ConvertArrayToString(gin))

                ' Site lines build a site record whose type depends on the latest Trunk record, so
                ' a Trunk line must come before them.
                Case "Site"
                    gin = DMADefaults.GetSIFDefaults.Split(CChar(","))
                    Select Case _RadioType
                        Case RadioType.BR330T, RadioType.BCD396T
                            ' Copies the type code of the latest Trunk record, which a FleetMap
                            ' line may already have changed, for example to M81S.
                            gin(2) = sin(2) 'SCNR-340 force site to same type as trunk in case of nbfm and PS trunking
                            ' StartsWith is case-sensitive whatever Option Compare says, so only
                            ' upper-case codes match.
                            If gin(2).StartsWith("M8") Then
                                If temps.Length > 9 Then
                                    Select Case temps(9)
                                        Case "Splinter", "Sprinter" ' match because of misspelling in sentinel
                                            ' Mid replaces the fourth character, so M82S becomes
                                            ' M82P and M81S becomes M81P; Custom gives M82C.
                                            Mid(gin(2), 4, 1) = "P"
                                        Case "Custom" ' not supported in Sentinel, but just in case it gets fixed
                                            Mid(gin(2), 4, 1) = "C"
                                    End Select
                                End If
                            ElseIf gin(2).StartsWith("ED") Then
                                If temps.Length > 10 Then
                                    ' An ED code with width 'Wide' (matched case-insensitively)
                                    ' becomes EDW; any other width keeps the trunk's code, such as
                                    ' EDN.
                                    If temps(10) = "Wide" Then
                                        gin(2) = "EDW"
                                    End If
                                End If
                            End If
                        Case RadioType.BCT15, RadioType.BCD996T
                            ' These types take the site type that the last Trunk line put in
                            ' SStemp, so an MP25 site never gets the fourth-character change
                            ' below.
                            gin(2) = SStemp
                            '            SCNR-106 Custom needs a special case
                            If gin(2).StartsWith("M8") Then
                                If temps.Length > 9 Then
                                    Select Case temps(9)
                                        Case "Splinter", "Sprinter" '"Sprinter was  bug in sentinel fixed in 1.05.00"
                                            Mid(gin(2), 4, 1) = "P"
                                        Case "Custom"
                                            Mid(gin(2), 4, 1) = "C"
                                    End Select
                                End If
                            ElseIf gin(2).StartsWith("ED") Then
                                If temps.Length > 10 Then
                                    If temps(10) = "Wide" Then
                                        gin(2) = "EDW"
                                    End If
                                End If
                            End If
                            If temps.Length > 7 Then
                                ' The range field is converted by Import_SentinelGetRange, not
                                ' doubled as for the newer types.
                                gin(21) = Import_SentinelGetRange(temps(7))
                            End If
                        Case RadioType.BCT15X, RadioType.BC346XT, RadioType.BC346XTC, RadioType.BCD325P2, RadioType.BCD396XT, RadioType.BCD996XT, RadioType.BCD996P2
                            If temps.Length > 7 Then
                                If IsNumericStr(temps(7)) AndAlso CType(temps(7), Single) > 0 Then
                                    ' Doubles a positive numeric range, the same rule the group
                                    ' records use.
                                    gin(21) = (CType(temps(7), Single) * 2).ToString
                                End If
                            End If
                            If temps.Length > 9 Then
                                ' Both spellings, Splinter and Sprinter, map to SPL.
                                gin(24) = temps(9).Replace("Standard", "STD").Replace("Splinter", "SPL").Replace("Sprinter", "SPL").Replace("Custom", "CUSTOM")
                            End If
                            If temps.Length > 10 Then
                                gin(25) = temps(10).Replace("Wide", "WIDE").Replace("Narrow", "NARROW")
                            End If
                            If temps.Length > 13 Then
                                gin(26) = temps(13)
                            End If
                    End Select
                    ' Fields common to every radio type are written after the type-specific ones.
                    If temps.Length > 3 Then
                        gin(3) = temps(3).Replace(",", " ")
                    End If
                    If temps.Length > 16 Then
                        gin(4) = temps(16).Replace("Off", ".")
                    End If
                    ' Field 5 is copied from the latest Conventional or Trunk record, not read
                    ' from the Site line.
                    gin(5) = sin(5)
                    If temps.Length > 4 Then
                        gin(6) = temps(4).Replace("Off", "0").Replace("On", "1")
                    End If
                    If temps.Length > 8 Then
                        gin(7) = temps(8)
                    End If
                    If temps.Length > 12 Then
                        gin(8) = temps(12).Replace("Off", "0").Replace("On", "1")
                    End If
                    If temps.Length > 14 Then
                        ' Uses the same AUTO/MAN/DFLT mapping as Conventional records.
                        gin(10) = temps(14).Replace("Auto", "AUTO").Replace("Manual", "MAN").Replace("Default", "DFLT")
                    End If
                    If temps.Length > 15 Then
                        gin(11) = temps(15)
                    End If
                    If temps.Length > 5 Then
                        ' Site coordinates use ConvertDEGtoDMS2 like the groups, but land in
                        ' fields 19 and 20 and are written without a length check.
                        gin(19) = ConvertDEGtoDMS2(temps(5), True)
                    End If
                    If temps.Length > 6 Then
                        gin(20) = ConvertDEGtoDMS2(temps(6), False)
                    End If


                    ' The site record goes in as a separate entry after its trunk.
                    arrlistmod.Add(ConvertArrayToString(gin))
                    ' Remembered so BandPlan lines for the newer types attach to this site.
                    GINIndex = arrlistmod.Count - 1

                ' Same layout as C-Group, with type T.
                Case "T-Group"
                    gin = DMADefaults.GetGINDefaults.Split(CChar(","))
                    gin(2) = "T"
                    If temps.Length > 3 Then
                        gin(3) = temps(3).Replace(",", " ")
                    End If
                    If temps.Length > 9 Then
                        gin(4) = temps(9).Replace("Off", ".")
                    End If
                    If temps.Length > 4 Then
                        gin(5) = temps(4).Replace("Off", "0").Replace("On", "1")
                    End If
                    If temps.Length > 5 Then
                        If gin.Length > 12 Then
                            gin(12) = ConvertDEGtoDMS2(temps(5), True)
                        End If
                    End If
                    If temps.Length > 6 Then
                        If gin.Length > 13 Then
                            gin(13) = ConvertDEGtoDMS2(temps(6), False)
                        End If
                    End If
                    Select Case _RadioType
                        Case RadioType.BCT15X, RadioType.BC346XT, RadioType.BC346XTC, RadioType.BCD325P2, RadioType.BCD396XT, RadioType.BCD996XT, RadioType.BCD996P2
                            ' was never entered into sentinel before gvwavefmve2.in file
                            If temps.Length > 7 Then
                                If IsNumericStr(temps(7)) AndAlso CType(temps(7), Single) > 0 Then
                                    gin(14) = (CType(temps(7), Single) * 2).ToString
                                End If
                            End If
                    End Select
                    arrlistmod.Add(ConvertArrayToString(gin))


                ' C-Freq lines create a channel record. Input field 7 holds the tone or code and
                ' decides fields 5, 17 and 18.
                Case "C-Freq"
                    fin = DMADefaults.GetCINDefaults.Split(CChar(","))
                    If temps.Length > 3 Then
                        fin(2) = temps(3).Replace(",", " ")
                    End If
                    If temps.Length > 5 Then
                        ' FormatFreq5 converts the frequency text before it is stored.
                        fin(3) = FormatFreq5(temps(5))
                    End If
                    Select Case _RadioType
                        Case RadioType.BR330T, RadioType.BCD396T
                            If temps.Length > 6 Then
                                ' For BR330T and BCD396T, modulation FMB is renamed WFM in the
                                ' input array itself, before it is copied.
                                temps(6) = temps(6).Replace("FMB", "WFM")
                            End If
                    End Select
                    If temps.Length > 6 Then
                        fin(4) = temps(6)
                    End If
                    If temps.Length > 7 Then
                        ' Branches are tried in order. Blank means none (fields 5 and 17 set to
                        ' 0), TONE=Srch sets 127 and 1, and a TONE=C or TONE=D value is converted.
                        ' NAC=Srch must be tested before the general NAC= prefix, or 'Srch' would
                        ' be stored as a code.
                        If temps(7).Trim = String.Empty Then
                            fin(5) = "0"
                            If fin.Length > 17 Then
                                fin(17) = "0"
                            End If
                        ElseIf temps(7) = "TONE=Srch" Then
                            fin(5) = "127"
                            If fin.Length > 17 Then
                                fin(17) = "1"
                            End If
                        ElseIf temps(7).StartsWith("TONE=C") OrElse temps(7).StartsWith("TONE=D") Then
                            ' Only the text before the first comma is used, with its prefix
                            ' removed, so 'TONE=C100.0,L=On' passes '100.0' to
                            ' ImportValidationToneConversion1_B.
                            fin(5) = ImportValidationToneConversion1_B(temps(7).Split(CChar(","))(0).Replace("TONE=C", String.Empty).Replace("TONE=D", String.Empty))
                            If fin.Length > 17 Then
                                fin(17) = "1"
                            End If
                        ElseIf temps(7) = "NAC=Srch" Then
                            If fin.Length > 17 Then
                                fin(17) = "2"
                            End If
                            If fin.Length > 18 Then
                                fin(18) = "SRCH"
                            End If
                        ElseIf temps(7).StartsWith("NAC=") Then
                            If fin.Length > 17 Then
                                fin(17) = "2"
                            End If
                            If fin.Length > 18 Then
                                fin(18) = temps(7).Replace("NAC=", String.Empty)
                            End If
                        ElseIf temps(7).StartsWith("ColorCode=") Then
                            If fin.Length > 17 Then
                                fin(17) = "2"
                            End If
                            If fin.Length > 18 Then
                                ' A colour code is stored with a 100 prefix, so 'ColorCode=5'
                                ' gives '1005'.
                                fin(18) = "100" & temps(7).Replace("ColorCode=", String.Empty)
                            End If
                        End If
                        ' Tested after the branches, so the ',L=On' marker sets field 6 to 1
                        ' whatever tone was found; Contains is case-sensitive.
                        If temps(7).Contains(",L=On") Then
                            fin(6) = "1"
                        End If
                    End If
                    If temps.Length > 4 Then
                        fin(7) = temps(4).Replace("Off", "0").Replace("On", "1")
                    End If
                    If temps.Length > 17 Then
                        fin(8) = temps(17).Replace("Off", "0").Replace("On", "1")
                    End If
                    If temps.Length > 9 Then
                        fin(9) = temps(9).Replace("Off", "0").Replace("On", "1")
                    End If
                    If temps.Length > 12 Then
                        ' Off becomes 0 here, and Auto becomes 0 in the next field, as in the
                        ' Trunk record.
                        fin(10) = temps(12).Replace("Off", "0")
                    End If
                    If temps.Length > 13 Then
                        fin(11) = temps(13).Replace("Auto", "0")
                    End If

                    If temps.Length > 16 Then
                        If fin.Length > 19 Then
                            fin(19) = temps(16).Replace("Off", "NONE")
                        End If
                    End If
                    If temps.Length > 14 Then
                        If fin.Length > 20 Then
                            'sentinel radios are missing yellow normal
                            fin(20) = temps(14).Replace("Off", "OFF").Replace("Blue", "BLUE").Replace("Red", "RED").Replace("Magenta", "MAGENTA").Replace("Green", "GREEN").Replace("Cyan", "CYAN").Replace("Yellow", "YELLOW").Replace("White", "WHITE")
                        End If
                    End If
                    ' BR330T, BCD396T, BCT15 and BCD996T have no Case here, so field 21 keeps its
                    ' default for them.
                    Select Case _RadioType
                        Case RadioType.BC346XT, RadioType.BC346XTC
                            If temps.Length > 15 Then
                                If fin.Length > 21 Then
                                    fin(21) = temps(15).Replace("Off", "0").Replace("On", "1").Replace("Slow Blink", "2").Replace("Fast Blink", "3")
                                End If
                            End If
                        Case RadioType.BCT15X, RadioType.BCD325P2, RadioType.BCD396XT, RadioType.BCD996XT, RadioType.BCD996P2
                            If temps.Length > 15 Then
                                If fin.Length > 21 Then
                                    fin(21) = temps(15).Replace("On", "0").Replace("Slow Blink", "1").Replace("Fast Blink", "2")
                                End If
                            End If
                    End Select
                    If temps.Length > 11 Then
                        If fin.Length > 22 Then
                            fin(22) = temps(11)
                        End If
                    End If
                    arrlistmod.Add(ConvertArrayToString(fin))

                ' T-Freq lines read only frequency, column 6 and the Srch keyword; no name is
                ' taken from them.
                Case "T-Freq"
                    fin = DMADefaults.GetTFQDefaults.Split(CChar(","))
                    If temps.Length > 5 Then
                        fin(2) = FormatFreq5(temps(5))
                    End If
                    If temps.Length > 6 Then
                        fin(3) = temps(6)
                    End If
                    If temps.Length > 7 Then
                        If fin.Length > 13 Then
                            fin(13) = temps(7).Replace("Srch", "SRCH")
                        End If
                    End If
                    arrlistmod.Add(ConvertArrayToString(fin))

                ' TGID lines build a talkgroup record with name, ID, flags and display settings.
                Case "TGID"
                    fin = DMADefaults.GetTINDefaults.Split(CChar(","))
                    If temps.Length > 3 Then
                        fin(2) = temps(3).Replace(",", " ")
                    End If
                    If temps.Length > 5 Then
                        fin(3) = temps(5)
                    End If
                    If temps.Length > 4 Then
                        fin(4) = temps(4).Replace("Off", "0").Replace("On", "1")
                    End If
                    If temps.Length > 15 Then
                        fin(5) = temps(15).Replace("Off", "0").Replace("On", "1")
                    End If
                    If temps.Length > 10 Then
                        fin(6) = temps(10).Replace("Off", "0")
                    End If
                    If temps.Length > 11 Then
                        fin(7) = temps(11).Replace("Auto", "0")
                    End If

                    If temps.Length > 6 Then
                        If fin.Length > 13 Then
                            ' ALL, ANALOG and DIGITAL map to 0, 1 and 2 only in upper case,
                            ' because Replace ignores Option Compare.
                            fin(13) = temps(6).Replace("ALL", "0").Replace("ANALOG", "1").Replace("DIGITAL", "2")
                        End If
                    End If
                    If temps.Length > 14 Then
                        If fin.Length > 14 Then
                            fin(14) = temps(14).Replace("Off", "NONE")
                        End If
                    End If
                    If temps.Length > 12 Then
                        If fin.Length > 15 Then
                            fin(15) = temps(12).Replace("Off", "OFF").Replace("Blue", "BLUE").Replace("Red", "RED").Replace("Magenta", "MAGENTA").Replace("Green", "GREEN").Replace("Cyan", "CYAN").Replace("Yellow", "YELLOW").Replace("White", "WHITE")
                        End If
                    End If
                    ' As in C-Freq, the older types have no Case, so field 16 keeps its default.
                    Select Case _RadioType
                        Case RadioType.BC346XT, RadioType.BC346XTC
                            If temps.Length > 13 Then
                                If fin.Length > 16 Then
                                    fin(16) = temps(13).Replace("Off", "0").Replace("On", "1").Replace("Slow Blink", "2").Replace("Fast Blink", "3")
                                End If
                            End If
                        Case RadioType.BCT15X, RadioType.BCD325P2, RadioType.BCD396XT, RadioType.BCD996XT, RadioType.BCD996P2
                            If temps.Length > 13 Then
                                If fin.Length > 16 Then
                                    fin(16) = temps(13).Replace("On", "0").Replace("Slow Blink", "1").Replace("Fast Blink", "2")
                                End If
                            End If
                    End Select
                    ' Input field 9 is copied unconverted into position 17.
                    If temps.Length > 9 Then
                        If fin.Length > 17 Then
                            'SCNR-120 We need to log in signal level for proscan, sentinel users will need to reprogram if importing other import types will overwrite these with defaults.
                            fin(17) = temps(9)
                        End If
                    End If
                    If temps.Length > 16 Then
                        If fin.Length > 18 Then
                            fin(18) = temps(16).Replace("Any", "ANY")
                        End If
                    End If
                    arrlistmod.Add(ConvertArrayToString(fin))

                ' BandPlan_Mot lines are not added as records of their own; they are appended
                ' after a CRLF to the Trunk or Site record they belong to.
                Case "BandPlan_Mot"
                    mcp = DMADefaults.GetMCPDefaults2.Split(CChar(","))
                    'first assume that bp is 5k spacing since mostly non com systems are this spacing and com systems mostly typed up.
                    'for now we are going to keep this simple and only fix the freqs. Laters we can autofill and fix the start freqs
                    For i = 0 To 23
                        ' The 24 values form six groups of four. The first two of each group go
                        ' through FormatFreq5, the third through FormatFreq8, and the fourth is
                        ' copied as is; for example, i=6 gives i Mod 4=2, so
                        ' mcp(8)=FormatFreq8(temps(8)).
                        Select Case i Mod 4
                            Case 0, 1
                                If temps.Length > i + 2 Then
                                    mcp(i + 2) = FormatFreq5(temps(i + 2))
                                End If
                            Case 2
                                If temps.Length > i + 2 Then
                                    mcp(i + 2) = FormatFreq8(temps(i + 2))
                                End If
                            Case 3
                                If temps.Length > i + 2 Then
                                    mcp(i + 2) = temps(i + 2)
                                End If
                        End Select
                    Next
                    ' BR330T and BCD396T extend the latest Trunk record, and the newer types the
                    ' latest Site record. BCT15 and BCD996T have no Case, so the list is left
                    ' unchanged for them.
                    Select Case _RadioType
                        Case RadioType.BR330T, RadioType.BCD396T
                            arrlistmod(SIFIndex) = (arrlistmod(SIFIndex).ToString & vbCrLf & ConvertArrayToString(mcp))
                        Case RadioType.BCT15X, RadioType.BC346XT, RadioType.BC346XTC, RadioType.BCD325P2, RadioType.BCD396XT, RadioType.BCD996XT, RadioType.BCD996P2
                            arrlistmod(GINIndex) = (arrlistmod(GINIndex).ToString & vbCrLf & ConvertArrayToString(mcp))
                    End Select

                ' BandPlan_P25 lines store each of 32 values as upper-case hexadecimal, counted in
                ' fixed steps.
                Case "BandPlan_P25"
                    mcp = DMADefaults.GetABPDefaults.Split(CChar(","))
                    For i = 2 To 33
                        ' Even positions are divided by 0.000005 and odd ones by 0.125, and CInt
                        ' then rounds to the nearest integer, ties to even. A FormatFreq6 result
                        ' of 0.85 would give 170000, written '29810', and a FormatFreq7 result of
                        ' 12.5 gives 100, written '64'.
                        If i Mod 2 = 0 Then
                            If temps.Length > i Then
                                If mcp.Length > i Then
                                    mcp(i) = (CInt(FormatFreq6(temps(i)) / 0.000005)).ToString("X")
                                End If
                            End If
                        Else
                            If temps.Length > i Then
                                If mcp.Length > i Then
                                    mcp(i) = (CInt(FormatFreq7(temps(i)) / 0.125)).ToString("X")
                                End If
                            End If
                        End If
                    Next
                    ' Among the older types only BCD396T takes this plan, on its Trunk record; the
                    ' newer types put it on the Site record.
                    Select Case _RadioType
                        Case RadioType.BCD396T
                            arrlistmod(SIFIndex) = (arrlistmod(SIFIndex).ToString & vbCrLf & ConvertArrayToString(mcp))
                        Case RadioType.BCT15X, RadioType.BC346XT, RadioType.BC346XTC, RadioType.BCD325P2, RadioType.BCD396XT, RadioType.BCD996XT, RadioType.BCD996P2
                            arrlistmod(GINIndex) = (arrlistmod(GINIndex).ToString & vbCrLf & ConvertArrayToString(mcp))
                    End Select

                ' FleetMap lines create no record of their own: they fold eight values into the
                ' Trunk record at SIFIndex and may mark the trunk type.
                Case "FleetMap"
                    mcp = DMADefaults.GetFleetMapDefaults.Split(CChar(","))
                    If temps.Length > 2 Then
                        mcp(0) = temps(2)
                    End If
                    If temps.Length > 3 Then
                        mcp(1) = temps(3)
                    End If
                    If temps.Length > 4 Then
                        mcp(2) = temps(4)
                    End If
                    If temps.Length > 5 Then
                        mcp(3) = temps(5)
                    End If
                    If temps.Length > 6 Then
                        mcp(4) = temps(6)
                    End If
                    If temps.Length > 7 Then
                        mcp(5) = temps(7)
                    End If
                    If temps.Length > 8 Then
                        mcp(6) = temps(8)
                    End If
                    If temps.Length > 9 Then
                        mcp(7) = temps(9)
                    End If
                    ' Commas from the join are removed, so the fleet map values end up as one run
                    ' of characters in a single field.
                    Dim str As String = ConvertArrayToString(mcp).Replace(",", String.Empty)
                    ' The Trunk record is re-split on commas so one field can be set and the
                    ' record rebuilt; from here mcp holds Trunk fields, not the fleet map.
                    mcp = CStr(arrlistmod(SIFIndex)).Split(CChar(","))
                    Select Case _RadioType
                        Case RadioType.BR330T, RadioType.BCD396T
                            ' Sets the third character of the type to 1, for example M82S becomes
                            ' M81S. Because sin(2) is changed as well, later Site lines copy the
                            ' new code.
                            Mid(sin(2), 3, 1) = "1"
                            mcp(2) = sin(2)
                            ' Positions 28, 35 and 40 are the same field under the Trunk offsets
                            ' of -12, -5 and 0.
                            mcp(28) = str
                        Case RadioType.BCT15, RadioType.BCD996T
                            Mid(sin(2), 4, 1) = "1"
                            ' Both the system type (MOT2 becomes MOT1) and the site type (M82S
                            ' becomes M81S) are marked, so Site lines after this one copy the
                            ' changed SStemp.
                            Mid(SStemp, 3, 1) = "1"
                            mcp(2) = sin(2)
                            mcp(35) = str
                        Case RadioType.BCT15X, RadioType.BC346XT, RadioType.BC346XTC, RadioType.BCD325P2, RadioType.BCD396XT, RadioType.BCD996XT, RadioType.BCD996P2
                            ' The newer types store only the map and keep their type code.
                            mcp(40) = str
                    End Select
                    ' Writes the rebuilt Trunk record back over its old entry, so the record count
                    ' does not change.
                    arrlistmod(SIFIndex) = ConvertArrayToString(mcp)

                ' UnitIds lines become talkgroup records whose ID carries an 'i' prefix.
                Case "UnitIds"
                    ' Before the first such record after a Trunk line, a T group named UIDs is
                    ' added once to hold them.
                    If trnremmot = False Then
                        mcp = DMADefaults.GetGINDefaults.Split(CChar(","))
                        mcp(2) = "T"
                        mcp(3) = "UIDs"
                        arrlistmod.Add(ConvertArrayToString(mcp))
                        trnremmot = True
                    End If
                    mcp = DMADefaults.GetTINDefaults.Split(CChar(","))
                    If temps.Length > 3 Then
                        mcp(2) = temps(3).Replace(",", " ")
                    End If
                    If temps.Length > 4 Then
                        ' Prefixes the ID, so 12345 becomes 'i12345'.
                        mcp(3) = "i" & temps(4)
                    End If
                    If temps.Length > 5 Then
                        mcp(6) = temps(5).Replace("Off", "0")
                    End If
                    If temps.Length > 6 Then
                        mcp(7) = temps(6).Replace("Auto", "0")
                    End If
                    If temps.Length > 7 Then
                        If mcp.Length > 15 Then
                            mcp(15) = temps(7).Replace("Off", "OFF").Replace("Blue", "BLUE").Replace("Red", "RED").Replace("Magenta", "MAGENTA").Replace("Green", "GREEN").Replace("Cyan", "CYAN").Replace("Yellow", "YELLOW").Replace("White", "WHITE")
                        End If
                    End If
                    Select Case _RadioType
                        Case RadioType.BC346XT, RadioType.BC346XTC
                            If temps.Length > 8 Then
                                If mcp.Length > 16 Then
                                    mcp(16) = temps(8).Replace("Off", "0").Replace("On", "1").Replace("Slow Blink", "2").Replace("Fast Blink", "3")
                                End If
                            End If
                        Case RadioType.BCT15X, RadioType.BCD325P2, RadioType.BCD396XT, RadioType.BCD996XT, RadioType.BCD996P2
                            If temps.Length > 8 Then
                                If mcp.Length > 16 Then
                                    mcp(16) = temps(8).Replace("On", "0").Replace("Slow Blink", "1").Replace("Fast Blink", "2")
                                End If
                            End If
                    End Select
                    arrlistmod.Add(ConvertArrayToString(mcp))
            End Select
        Next
        ' Replaces the caller's list through ByRef. The original list object is left as it was,
        ' and input lines that matched no Case are absent from the new one.
        arrlist = arrlistmod
    End Sub

#End Region

End Class
