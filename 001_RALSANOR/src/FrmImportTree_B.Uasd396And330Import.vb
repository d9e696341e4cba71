' Converts the lines of a text import file into the form's own record strings, one input line at a
' time, and replaces the caller's list with the converted records. The first comma-separated field
' picks the record kind. System, site, group, channel, LCN and TGID lines each produce one or more
' output rows. The rows start with SIN, GIN, CIN, TFQ or TIN and are built as string arrays and
' flattened by ConvertArrayToString. State carries between lines: a SIN line sets the system name
' for later systems, and a trunked SYSTEMCT or SITECT line is held until the SYSTEMT or SITET line
' that completes it. Option Compare Text makes the plain = and Select Case string tests below
' case-insensitive, while String.Replace stays case-sensitive, which is why values are uppercased
' before being replaced.
Option Compare Text
Option Strict Off
Option Explicit On

Imports System.Windows.Forms

Partial Public Class FrmImportTree_B
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Reads every entry of arrlist as one input line and builds a new list of output strings.
    ''' Because the parameter is ByRef, the caller's list is replaced by that new list at the end.
    ''' The input lines must appear in file order, because system names and trunked system or site
    ''' lines are remembered between iterations.
    ''' </summary>
    Private Sub Import_UASD_396_330(ByRef arrlist As ArrayList)
        ' Holds the comma-split fields of the current line. SYSTEMT reads it alongside strSysBuff,
        ' so at that point it holds the SYSTEMT line's own fields.
        Dim strbuff As String() = Nothing
        ' Holds the fields of the deferred SYSTEMCT or SITECT line, split again when its matching
        ' SYSTEMT or SITET line arrives.
        Dim strSysBuff As String() = Nothing
        Dim line As String
        Dim arrEntry As String() = Nothing
        ' Carries the system type code that is written into the SIN record, whether from a
        ' conventional SYSTEMCT line or from the trunked type mapping.
        Dim strSysType As String = String.Empty
        ' Last system name seen on a SIN line. It is kept across iterations and reused by every
        ' later system record until another SIN line replaces it.
        Dim strSysName As String = String.Empty
        ' Raw text of the most recent trunked SYSTEMCT line or SITECT line, kept until the line
        ' that completes it is reached.
        Dim strSysTypeEx As String = String.Empty
        ' Set per trunked system when its type gets an extra conventional GIN group after the SIN
        ' record.
        Dim bHasTalkaround As Boolean

        ' These strings receive the fleet map and band plan values through the helper calls for
        ' each trunked system. They are then copied unchanged into fields 27 to 37 of the trunked
        ' SIN record.
        Dim strFleetMapType As String = String.Empty
        Dim FleetMap As String = String.Empty
        Dim BandPlan_Base As String = String.Empty
        Dim BandPlan_Tx_A As String = String.Empty
        Dim BandPlan_Tx_B As String = String.Empty
        Dim BandPlan_Rx_A As String = String.Empty
        Dim BandPlan_Rx_B As String = String.Empty
        Dim BandPlan_TxRx_Mode As String = String.Empty
        Dim BandPlan_Tx_Offset As String = String.Empty
        Dim BandPlan_Offset_Dir As String = String.Empty
        Dim BandPlan_AlfaTag As String = String.Empty

        ' Output list. Converted rows are appended in the same order as their source lines.
        Dim arrDone As New ArrayList

        ' The first field is upper-cased, so the tag match does not depend on the input's casing.
        ' Lines whose tag matches no case below produce no output and are skipped silently.
        For i As Integer = 0 To arrlist.Count - 1
            line = CStr(arrlist(i))

            strbuff = line.Split(","c)
            Select Case strbuff(0).ToUpper
                Case "SIN"
                    ' Mid keeps at most the first 16 characters before trimming. A name such as
                    ' "County Fire Dispatch North" becomes "County Fire Disp".
                    If strbuff.Length > 1 Then strSysName = Mid(strbuff(1), 1, 16).Trim
                Case "SYSTEMCT"
                    ' A blank system type is treated as conventional.
                    If strbuff.Length > 1 AndAlso strbuff(1).Trim = String.Empty Then strbuff(1) = "CNV"
                    If _RadioType = RadioType.BCD396T Then
                        ' On the BCD396T, RACE systems are imported as plain conventional systems.
                        If strbuff.Length > 1 AndAlso strbuff(1).ToUpper = "RACE" Then strbuff(1) = "CNV"
                    End If
                    ' Only conventional types produce a row here. Under Option Compare Text, "cnv"
                    ' also matches, but field 2 keeps the original casing.
                    If strbuff.Length > 1 AndAlso (strbuff(1) = "CNV" OrElse strbuff(1) = "RACE") Then
                        If strbuff.Length > 1 Then strSysType = strbuff(1)
                        ReDim arrEntry(17)
                        arrEntry(0) = "SIN" 'Line start
                        arrEntry(1) = "0"
                        If strbuff.Length > 1 Then arrEntry(2) = strbuff(1)
                        arrEntry(3) = strSysName
                        If strbuff.Length > 3 AndAlso (strbuff(3).Trim <> String.Empty) Then
                            ' Field 3 is upper-cased first so that "none" or "None" is also turned
                            ' into ".".
                            arrEntry(4) = strbuff(3).ToUpper.Replace("NONE", ".")
                        Else
                            arrEntry(4) = "."
                        End If
                        If strbuff.Length > 4 AndAlso (strbuff(4).Trim <> String.Empty) Then
                            arrEntry(5) = strbuff(4)
                        Else
                            arrEntry(5) = "0"
                        End If
                        If strbuff.Length > 5 AndAlso (strbuff(5).Trim <> String.Empty) Then
                            ' Lockout words become 0 or 1. Any other text passes through
                            ' unchanged.
                            arrEntry(6) = strbuff(5).ToUpper.Replace("UNLOCKED", "0").Replace("LOCKOUT", "1")
                        Else
                            arrEntry(6) = "0"
                        End If
                        ' Field 7 is copied only when it is non-blank and is none of -10, -5, -2,
                        ' 10 or 30. Each of those five values, and a blank field, becomes "2".
                        If strbuff.Length > 7 AndAlso (strbuff(7).Trim <> String.Empty) AndAlso (strbuff(7) <> "-10") AndAlso (strbuff(7) <> "-5") AndAlso (strbuff(7) <> "-2") AndAlso _
                        (strbuff(7) <> "10") AndAlso (strbuff(7) <> "30") Then
                            arrEntry(7) = strbuff(7)
                        Else
                            arrEntry(7) = "2"
                        End If
                        If strbuff.Length > 8 AndAlso (strbuff(8).Trim <> String.Empty) Then
                            ' OFF is replaced before ON. Because "OFF" does not contain "ON", the
                            ' order here only matters for text mixing both words.
                            arrEntry(8) = strbuff(8).ToUpper.Replace("OFF", "0").Replace("ON", "1")
                        Else
                            arrEntry(8) = "0"
                        End If
                        ' Fields 9 and 10 are written empty in the conventional SIN row, unlike
                        ' the trunked one below.
                        arrEntry(9) = String.Empty 'hold mode
                        arrEntry(10) = String.Empty
                        If strbuff.Length > 11 AndAlso (strbuff(11).Trim <> String.Empty) Then
                            ' Converts MANUAL to MAN and DEFAULT to DFLT. A blank field falls back
                            ' to AUTO.
                            arrEntry(11) = strbuff(11).ToUpper.Replace("MANUAL", "MAN").Replace("DEFAULT", "DFLT")
                        Else
                            arrEntry(11) = "AUTO"
                        End If
                        If strbuff.Length > 12 AndAlso (strbuff(12).Trim <> String.Empty) Then
                            arrEntry(12) = strbuff(12)
                        Else
                            arrEntry(12) = "8"
                        End If
                        arrEntry(13) = "0"
                        arrEntry(14) = "0"
                        arrEntry(15) = "0"
                        arrEntry(16) = "0"
                        arrEntry(17) = "0" 'end
                        ' The conventional system is complete on this single line, so its SIN row
                        ' is emitted immediately.
                        arrDone.Add(ConvertArrayToString(arrEntry))
                    Else

                        ' Any other system type is trunked and needs the SYSTEMT line that
                        ' follows. Nothing is emitted yet; the whole line is kept for that case.
                        strSysTypeEx = line
                    End If

                ' Combines the deferred SYSTEMCT line (strSysBuff) with the SYSTEMT line (strbuff)
                ' into one SIN row, with a TRN part, and optionally a GIN row. It relies on a
                ' trunked SYSTEMCT line having been stored earlier, since strSysBuff(1) is read
                ' unconditionally.
                Case "SYSTEMT"
                    ' Reset for each trunked system so a previous system's talkaround setting does
                    ' not carry over.
                    bHasTalkaround = False
                    strSysBuff = strSysTypeEx.Split(","c)

                    ' Maps the stored type to the radio's code. MOT1 and MOT2 both collapse to
                    ' MOT. The listed Motorola-style, EDACS narrow/wide/SCAT and LTR variants are
                    ' kept, or set, and marked for talkaround. An unrecognised type leaves the
                    ' type empty.
                    Select Case strSysBuff(1)
                        Case "MOT1"
                            strSysType = "MOT"
                        Case "MOT2"
                            strSysType = "MOT"
                        Case "EDC"
                            strSysType = "EDC"
                        Case "M81S", "M81P"
                            strSysType = strSysBuff(1)
                            bHasTalkaround = True
                        Case "M82S", "M82P", "M92", "MV2", "MU2", "MP25"
                            strSysType = strSysBuff(1)
                            bHasTalkaround = True
                        Case "EDN", "EDW"
                            strSysType = strSysBuff(1)
                            bHasTalkaround = True
                        Case "EDS"
                            strSysType = "EDS"
                            bHasTalkaround = True
                        Case "LTR"
                            strSysType = "LTR"
                            bHasTalkaround = True
                        Case Else
                            strSysType = String.Empty
                    End Select

                    'Import Fleetmap
                    Import_UASD_GetFleetmap(i, arrlist, strFleetMapType, FleetMap)

                    'Import BandPlan
                    Import_UASD_GetBandPlan(i, arrlist, BandPlan_Base, BandPlan_Tx_A, BandPlan_Tx_B, BandPlan_Rx_A, BandPlan_Rx_B, _
                         BandPlan_TxRx_Mode, BandPlan_Tx_Offset, BandPlan_Offset_Dir, BandPlan_AlfaTag)

                    ' The trunked row has 43 fields (indices 0 to 42), far more than the 18-field
                    ' conventional row.
                    ReDim arrEntry(42)
                    arrEntry(0) = "SIN" 'Line start
                    arrEntry(1) = "0"

                    If _RadioType = RadioType.BR330T Then
                        ' The BR330T receives MP25 systems as M82S, applied after the mapping
                        ' above so that it overrides it.
                        If strSysType = "MP25" Then strSysType = "M82S"
                    End If

                    arrEntry(2) = strSysType
                    arrEntry(3) = strSysName
                    ' Fields 3 to 7 of the stored line fill the same positions as in the
                    ' conventional row, with the same defaults.
                    If strSysBuff.Length > 3 AndAlso (strSysBuff(3).Trim <> String.Empty) Then
                        arrEntry(4) = strSysBuff(3).ToUpper().Replace("NONE", ".")
                    Else
                        arrEntry(4) = "."
                    End If
                    If strSysBuff.Length > 4 AndAlso (strSysBuff(4).Trim <> String.Empty) Then
                        arrEntry(5) = strSysBuff(4)
                    Else
                        arrEntry(5) = "0"
                    End If
                    If strSysBuff.Length > 5 AndAlso (strSysBuff(5).Trim <> String.Empty) Then
                        arrEntry(6) = strSysBuff(5).ToUpper.Replace("UNLOCKED", "0").Replace("LOCKOUT", "1")
                    Else
                        arrEntry(6) = "0"
                    End If
                    If strSysBuff.Length > 7 AndAlso (strSysBuff(7).Trim <> String.Empty) Then
                        arrEntry(7) = strSysBuff(7)
                    Else
                        arrEntry(7) = "2"
                    End If
                    arrEntry(8) = String.Empty
                    ' Field 9 comes from the SYSTEMT line's field 7, not from the stored SYSTEMCT
                    ' line, and defaults to AUTO when absent.
                    If strbuff.Length > 7 AndAlso (strbuff(7).Trim <> String.Empty) Then
                        arrEntry(9) = strbuff(7) 'Overwrite with Linebuffer if Defined (Keeps AUTO)
                    Else
                        arrEntry(9) = "AUTO"
                    End If

                    ' The on/off value comes from the stored line's field 6 but is placed at index
                    ' 10, not index 8 as in the conventional row.
                    If strSysBuff.Length > 6 AndAlso (strSysBuff(6).Trim <> String.Empty) Then
                        arrEntry(10) = strSysBuff(6).ToUpper.Replace("OFF", "0").Replace("ON", "1")
                    Else
                        arrEntry(10) = "0"
                    End If
                    If strSysBuff.Length > 11 AndAlso (strSysBuff(11).Trim <> String.Empty) Then
                        arrEntry(11) = strSysBuff(11).ToUpper.Replace("MANUAL", "MAN").Replace("DEFAULT", "DFLT")
                    Else
                        arrEntry(11) = "AUTO"
                    End If
                    If strSysBuff.Length > 12 AndAlso (strSysBuff(12).Trim <> String.Empty) Then
                        arrEntry(12) = strSysBuff(12)
                    Else
                        arrEntry(12) = "8"
                    End If
                    arrEntry(13) = "0"
                    arrEntry(14) = "0"
                    arrEntry(15) = "0"
                    arrEntry(16) = "0"
                    arrEntry(17) = "0"
                    ' Index 17 is written as a line break followed by TRN, so the flattened string
                    ' contains a second line that starts the TRN part. Fields 18 onward belong to
                    ' that TRN line.
                    arrEntry(17) = vbCrLf & "TRN"

                    arrEntry(18) = "0"
                    ' Fields 1 to 6 of the SYSTEMT line map in order to indices 19 to 24.
                    If strbuff.Length > 1 AndAlso (strbuff(1).Trim <> String.Empty) Then
                        arrEntry(19) = strbuff(1).ToUpper.Replace("SCAN", "0").Replace("SEARCH", "1")
                    Else
                        arrEntry(19) = "0"
                    End If
                    If strbuff.Length > 2 AndAlso (strbuff(2).Trim <> String.Empty) Then
                        arrEntry(20) = strbuff(2).ToUpper.Replace("DISABLED", "0").Replace("ENABLED", "1")
                    Else
                        arrEntry(20) = "0"
                    End If
                    If strbuff.Length > 3 AndAlso (strbuff(3).Trim <> String.Empty) Then
                        arrEntry(21) = strbuff(3).ToUpper.Replace("DISABLED", "0").Replace("ENABLED", "1")
                    Else
                        arrEntry(21) = "0"
                    End If
                    If strbuff.Length > 4 AndAlso (strbuff(4).Trim <> String.Empty) Then
                        arrEntry(22) = strbuff(4).ToUpper.Replace("DECIMAL", "0").Replace("AFS", "1")
                    Else
                        arrEntry(22) = "0"
                    End If
                    If strbuff.Length > 5 AndAlso (strbuff(5).Trim <> String.Empty) Then
                        ' OFF is replaced first, then ONLY before ON. If ON were replaced first,
                        ' "ONLY" would become "1LY" instead of "2".
                        arrEntry(23) = strbuff(5).ToUpper.Replace("OFF", "0").Replace("ONLY", "2").Replace("ON", "1")
                    Else
                        arrEntry(23) = "0"
                    End If
                    If strbuff.Length > 6 AndAlso (strbuff(6).Trim <> String.Empty) Then
                        arrEntry(24) = strbuff(6).ToUpper.Replace("OFF", "0").Replace("ON", "1")
                    Else
                        arrEntry(24) = "0"
                    End If
                    ' Fields 9 and 10 of the stored line fill indices 25 and 26, defaulting to
                    ' "0".
                    If strSysBuff.Length > 9 AndAlso (strSysBuff(9).Trim <> String.Empty) Then
                        arrEntry(25) = strSysBuff(9)
                    Else
                        arrEntry(25) = "0"
                    End If
                    If strSysBuff.Length > 10 AndAlso (strSysBuff(10).Trim <> String.Empty) Then
                        arrEntry(26) = strSysBuff(10)
                    Else
                        arrEntry(26) = "0"
                    End If
                    ' The fleet map and band plan values gathered by the helper calls above fill
                    ' indices 27 to 37 in a fixed order. Any reordering must match the receiving
                    ' format.
                    arrEntry(27) = strFleetMapType
                    arrEntry(28) = FleetMap
                    arrEntry(29) = BandPlan_Base
                    arrEntry(30) = BandPlan_Tx_A
                    arrEntry(31) = BandPlan_Tx_B
                    arrEntry(32) = BandPlan_Rx_A
                    arrEntry(33) = BandPlan_Rx_B
                    arrEntry(34) = BandPlan_TxRx_Mode
                    arrEntry(35) = BandPlan_Tx_Offset
                    arrEntry(36) = BandPlan_Offset_Dir
                    arrEntry(37) = BandPlan_AlfaTag

                    arrEntry(38) = String.Empty
                    arrEntry(39) = "0"
                    arrEntry(40) = "0"
                    arrEntry(41) = "0"
                    arrEntry(42) = "0"
                    arrDone.Add(ConvertArrayToString(arrEntry))

                    ' Talkaround-capable types get a conventional (C) group right after the
                    ' system. Its name comes from field 15 of the stored line, cut to 16
                    ' characters, or defaults to "System Frequency".
                    If bHasTalkaround = True Then
                        ReDim arrEntry(11)
                        arrEntry(0) = "GIN" 'Line start
                        arrEntry(1) = "0"
                        arrEntry(2) = "C"
                        If strSysBuff.Length > 15 AndAlso Mid(strSysBuff(15), 1, 16).Trim <> String.Empty Then
                            arrEntry(3) = Mid(strSysBuff(15), 1, 16).Trim
                        Else
                            arrEntry(3) = "System Frequency"
                        End If
                        arrEntry(4) = "."
                        arrEntry(5) = "0"
                        arrEntry(6) = "0"
                        arrEntry(7) = "0"
                        arrEntry(8) = "0"
                        arrEntry(9) = "0"
                        arrEntry(10) = "0"
                        arrEntry(11) = "0" 'end
                        arrDone.Add(ConvertArrayToString(arrEntry))
                    End If


                Case "SITECT"
                    ' A site header is stored like a trunked system line, replacing the stored
                    ' text, and is used by the next SITET line.
                    strSysTypeEx = line

                Case "SITET"
                    ' Each site becomes a conventional GIN group named from field 2 of the stored
                    ' SITECT line. A blank name becomes "Unnamed Site".
                    strSysBuff = strSysTypeEx.Split(","c)
                    ReDim arrEntry(11)
                    arrEntry(0) = "GIN" 'Line start
                    arrEntry(1) = "0"
                    arrEntry(2) = "C"
                    If strSysBuff.Length > 2 AndAlso Mid(strSysBuff(2), 1, 16).Trim <> String.Empty Then
                        arrEntry(3) = Mid(strSysBuff(2), 1, 16).Trim
                    Else
                        arrEntry(3) = "Unnamed Site"
                    End If
                    arrEntry(4) = "."
                    arrEntry(5) = "0"
                    arrEntry(6) = "0"
                    arrEntry(7) = "0"
                    arrEntry(8) = "0"
                    arrEntry(9) = "0"
                    arrEntry(10) = "0"
                    arrEntry(11) = "0" 'end
                    arrDone.Add(ConvertArrayToString(arrEntry))

                ' A conventional group gets a C-type GIN row. Field 2 has NONE turned into "." and
                ' field 3 has its lock state converted to 0 or 1.
                Case "CGROUP"
                    ReDim arrEntry(11)
                    arrEntry(0) = "GIN" 'Line start
                    arrEntry(1) = "0"
                    arrEntry(2) = "C"
                    If strbuff.Length > 1 AndAlso Mid(strbuff(1), 1, 16).Trim <> String.Empty Then
                        arrEntry(3) = Mid(strbuff(1), 1, 16).Trim
                    Else
                        arrEntry(3) = "Unnamed Group"
                    End If
                    If strbuff.Length > 2 AndAlso (strbuff(2).Trim <> String.Empty) Then
                        arrEntry(4) = strbuff(2).ToUpper.Replace("NONE", ".")
                    Else
                        arrEntry(4) = "."
                    End If
                    If strbuff.Length > 3 AndAlso (strbuff(3).Trim <> String.Empty) Then
                        arrEntry(5) = strbuff(3).ToUpper.Replace("UNLOCKED", "0").Replace("LOCKOUT", "1")
                    Else
                        arrEntry(5) = "0"
                    End If
                    arrEntry(6) = "0"
                    arrEntry(7) = "0"
                    arrEntry(8) = "0"
                    arrEntry(9) = "0"
                    arrEntry(10) = "0"
                    arrEntry(11) = "0" 'end
                    arrDone.Add(ConvertArrayToString(arrEntry))


                ' A trunked group gets a T-type GIN row. Unlike CGROUP, field 2 is copied as
                ' written without the NONE replacement. Only indices 0 to 11 of the 16 slots are
                ' filled.
                Case "TGROUP"
                    ReDim arrEntry(15)
                    arrEntry(0) = "GIN" 'Line start
                    arrEntry(1) = "0"
                    arrEntry(2) = "T"
                    If strbuff.Length > 1 AndAlso Mid(strbuff(1), 1, 16).Trim <> String.Empty Then
                        arrEntry(3) = Mid(strbuff(1), 1, 16).Trim
                    Else
                        arrEntry(3) = "Unnamed Group"
                    End If
                    If strbuff.Length > 2 AndAlso (strbuff(2).Trim <> String.Empty) Then
                        arrEntry(4) = strbuff(2)
                    Else
                        arrEntry(4) = "."
                    End If
                    If strbuff.Length > 3 AndAlso (strbuff(3).Trim <> String.Empty) Then
                        arrEntry(5) = strbuff(3).ToUpper.Replace("UNLOCKED", "0").Replace("LOCKOUT", "1")
                    Else
                        arrEntry(5) = "0"
                    End If
                    arrEntry(6) = "0"
                    arrEntry(7) = "0"
                    arrEntry(8) = "0"
                    arrEntry(9) = "0"
                    arrEntry(10) = "0"
                    arrEntry(11) = "0" 'end
                    arrDone.Add(ConvertArrayToString(arrEntry))

                ' Each channel becomes a CIN row with the name cut to 16 characters, and the
                ' frequency defaulting to "00000000" when blank.
                Case "CHANNEL"
                    ReDim arrEntry(15)
                    arrEntry(0) = "CIN" 'Line start
                    arrEntry(1) = "0"
                    If strbuff.Length > 1 AndAlso Mid(strbuff(1), 1, 16).Trim <> String.Empty Then
                        arrEntry(2) = Mid(strbuff(1), 1, 16).Trim
                    Else
                        arrEntry(2) = "Unnamed Channel"
                    End If
                    If strbuff.Length > 2 AndAlso (strbuff(2).Trim <> String.Empty) Then
                        arrEntry(3) = strbuff(2)
                    Else
                        arrEntry(3) = "00000000"
                    End If
                    If strbuff.Length > 4 AndAlso strbuff(4) = "FMB" Then strbuff(4) = "WFM" 'Fix for old style BC-296D Import file. as FMB exits in UASD 1.20
                    If strbuff.Length > 4 AndAlso (strbuff(4).Trim <> String.Empty) Then
                        arrEntry(4) = strbuff(4)
                    Else
                        ' A blank modulation field is written as AUTO.
                        arrEntry(4) = "AUTO" 'In BC395D mode = AUTO, not FMB
                    End If
                    If strbuff.Length > 5 Then
                        ' A tone written with a leading C loses the C and gains a decimal point
                        ' two places from the end of the original text. For "C1000", the length is
                        ' 5, so "1000" has "." inserted at index 3, giving "100.0".
                        If strbuff(5).ToUpper.StartsWith("C") Then strbuff(5) = strbuff(5).Remove(0, 1).Insert(strbuff(5).Length - 2, ".")
                    End If
                    ' Uppercase D characters are removed before the tone text is passed to
                    ' ImportValidationToneConversion1_B. For example, "D023" is passed as "023".
                    ' The String.Replace call is case-sensitive, so a lowercase d is kept.
                    If strbuff.Length > 5 Then strbuff(5) = ImportValidationToneConversion1_B(strbuff(5).Replace("D", String.Empty))
                    ' If the line has no field 5, index 5 of the row is left unset.
                    If strbuff.Length > 5 Then arrEntry(5) = strbuff(5)
                    If strbuff.Length > 6 AndAlso (strbuff(6).Trim <> String.Empty) Then
                        arrEntry(6) = strbuff(6).ToUpper.Replace("OFF", "0").Replace("ON", "1")
                    Else
                        arrEntry(6) = "0"
                    End If
                    If strbuff.Length > 7 AndAlso (strbuff(7).Trim <> String.Empty) Then
                        arrEntry(7) = strbuff(7).ToUpper.Replace("UNLOCKED", "0").Replace("LOCKOUT", "1")
                    Else
                        arrEntry(7) = "0"
                    End If
                    If strbuff.Length > 8 AndAlso (strbuff(8).Trim <> String.Empty) Then
                        arrEntry(8) = strbuff(8).ToUpper.Replace("OFF", "0").Replace("ON", "1")
                    Else
                        arrEntry(8) = "0"
                    End If
                    If strbuff.Length > 9 AndAlso (strbuff(9).Trim <> String.Empty) Then
                        arrEntry(9) = strbuff(9).ToUpper.Replace("OFF", "0").Replace("ON", "1")
                    Else
                        arrEntry(9) = "0"
                    End If
                    If strbuff.Length > 10 AndAlso (strbuff(10).Trim <> String.Empty) Then
                        arrEntry(10) = strbuff(10).ToUpper.Replace("OFF", "0").Replace("ON", "1")
                    Else
                        arrEntry(10) = "0"
                    End If
                    If strbuff.Length > 11 AndAlso (strbuff(11).Trim <> String.Empty) Then
                        ' Only the word AUTO is converted, to "0". Any other text, for example a
                        ' number, is copied unchanged.
                        arrEntry(11) = strbuff(11).ToUpper.Replace("AUTO", "0")
                    Else
                        arrEntry(11) = "0"
                    End If
                    arrEntry(12) = "0"
                    arrEntry(13) = "0"
                    arrEntry(14) = "0"
                    arrEntry(15) = "0" 'end
                    arrDone.Add(ConvertArrayToString(arrEntry))


                ' An LCN line becomes a TFQ row. The frequency in field 2 is written before the
                ' value from field 1, so the two swap places relative to the input.
                Case "LCN"
                    ReDim arrEntry(8)
                    arrEntry(0) = "TFQ"
                    arrEntry(1) = "0"
                    If strbuff.Length > 2 AndAlso (strbuff(2).Trim <> String.Empty) Then
                        arrEntry(2) = strbuff(2)
                    Else
                        arrEntry(2) = "00000000"
                    End If
                    ' Field 1 has no default. A short line leaves index 3 unset.
                    If strbuff.Length > 1 Then arrEntry(3) = strbuff(1)
                    If strbuff.Length > 3 AndAlso (strbuff(3).Trim <> String.Empty) Then
                        arrEntry(4) = strbuff(3).ToUpper.Replace("UNLOCKED", "0").Replace("LOCKOUT", "1")
                    Else
                        arrEntry(4) = "0"
                    End If
                    arrEntry(5) = "0"
                    arrEntry(6) = "0"
                    arrEntry(7) = "0"
                    arrEntry(8) = "0" 'end
                    arrDone.Add(ConvertArrayToString(arrEntry))

                ' A TGID line becomes a TIN row with the name cut to 16 characters. The ID value
                ' in field 2 has no default.
                Case "TGID"
                    ReDim arrEntry(11)
                    arrEntry(0) = "TIN" 'Line start
                    arrEntry(1) = "0"
                    If strbuff.Length > 1 AndAlso Mid(strbuff(1), 1, 16).Trim <> String.Empty Then
                        arrEntry(2) = Mid(strbuff(1), 1, 16).Trim
                    Else
                        arrEntry(2) = "Unnamed Channel"
                    End If
                    If strbuff.Length > 2 Then arrEntry(3) = strbuff(2)
                    If strbuff.Length > 3 AndAlso (strbuff(3).Trim <> String.Empty) Then
                        arrEntry(4) = strbuff(3).ToUpper.Replace("UNLOCKED", "0").Replace("LOCKOUT", "1")
                    Else
                        arrEntry(4) = "0"
                    End If
                    arrEntry(5) = "0"
                    ' Field 4 on/off maps to index 6, and field 5 AUTO maps to index 7. Index 5 is
                    ' always "0".
                    If strbuff.Length > 4 AndAlso (strbuff(4).Trim <> String.Empty) Then
                        arrEntry(6) = strbuff(4).ToUpper.Replace("OFF", "0").Replace("ON", "1")
                    Else
                        arrEntry(6) = "0"
                    End If
                    If strbuff.Length > 5 AndAlso (strbuff(5).Trim <> String.Empty) Then
                        arrEntry(7) = strbuff(5).ToUpper.Replace("AUTO", "0")
                    Else
                        arrEntry(7) = "0"
                    End If
                    arrEntry(8) = "0"
                    arrEntry(9) = "0"
                    arrEntry(10) = "0"
                    arrEntry(11) = "0" 'end
                    arrDone.Add(ConvertArrayToString(arrEntry))

            End Select
        Next

        ' Replaces the caller's list reference with the converted rows. The original line list is
        ' no longer referenced through arrlist.
        arrlist = arrDone

    End Sub


End Class
