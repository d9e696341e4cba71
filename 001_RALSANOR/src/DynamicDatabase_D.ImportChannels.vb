' Imports conventional channel records into the existing rows of DtConvFreqs from three kinds of
' text input: comma-separated tagged records (ImportRR), tab-separated clipboard rows
' (ImportClipboard) and history log lines (ImportHistoryLog). Each importer is split by radio
' family, and the two families fill different column sets. Every record becomes a detached row
' from DtConvFreqs.NewRow, filled with parsed values plus fixed defaults. That row goes to
' ImportPrompt, which uses a ByRef choice code shared across the whole run to decide whether to
' overwrite or skip. ImportChannel then copies the values into the existing row, so the table
' never grows. Writing starts at the given channel and stops at the end of the table or at the
' next bank boundary.
Option Compare Text

Partial Public Class DynamicDatabase_D
    Inherits BaseForm

    ''' <summary>
    ''' Bank size used as the modulus that ends every import at a bank boundary. It must be non-zero
    ''' before any importer runs, because each importer evaluates findex Mod ChannelsPerBank after
    ''' writing a row.
    ''' </summary>
    Public ChannelsPerBank As Integer

#Region "Imports"

    ''' <summary>
    ''' Walks tagged comma-separated records in order. SIN and SIF records only set context: service
    ''' tag, frequency tag and, for the digital family, audio state. CIN and TFQ records each
    ''' produce one channel. Rows are written starting at startingchannel, which is 1-based.
    ''' </summary>
    Private Sub ImportRR(ByVal NodeList As List(Of String), ByVal startingchannel As Integer)
        ' A missing list imports nothing and leaves the table untouched.
        If NodeList Is Nothing Then Return
        Dim fparts() As String = Nothing
        ' Zero-based row index of the next channel to write. It advances only when a CIN or TFQ
        ' record is actually handed to ImportPrompt.
        Dim findex As Integer = startingchannel - 1
        ' Starts at 0 and is passed ByRef to ImportPrompt on every row. A choice the user makes in
        ' the overwrite dialog therefore carries over to all later rows of this import.
        Dim ImportType As Integer
        ' Both tags persist across records. A TFQ record uses whatever the most recent SIN or SIF
        ' record left here.
        Dim strServiceTag As String = String.Empty
        Dim strFrequencyTag As String = String.Empty

        ' With this active, a failing statement, such as indexing past the fields of a short
        ' record, is skipped and execution continues with the next statement instead of aborting
        ' the whole import.
        On Error Resume Next

        ' Only the listed radio families are handled. Any other radio type leaves the table
        ' unchanged.
        Select Case Main._RadioType
            Case Main.RadioType.BC125AT, Main.RadioType.UBC125XLT, Main.RadioType.UBC126AT

                For Each fstr As String In NodeList

                    fparts = fstr.Split(CChar(","))

                    If fparts IsNot Nothing Then

                        ' Option Compare Text makes these tag matches case-insensitive, so "cin"
                        ' matches the "CIN" case.
                        Select Case fparts(0)

                            Case "SIN"
                                strServiceTag = fparts(2)
                            Case "SIF"
                                ' Remembered as the display name for the TFQ records that follow,
                                ' because TFQ records carry no name of their own.
                                strFrequencyTag = fparts(3)
                            Case "CIN"
                                ' Rows are overwritten in place and never added. This guard stops
                                ' the import once the last existing row has been filled.
                                If findex < DtConvFreqs.Rows.Count Then
                                    If fparts.Length > 8 Then
                                        Dim NR As DataRow = DtConvFreqs.NewRow

                                        ' The 1-based channel number stored here is how
                                        ' ImportPrompt and ImportChannel find the target row:
                                        ' INDEX minus 1.
                                        NR("INDEX") = (findex + 1).ToString
                                        NR("NAME") = ValidateImport("NAME", fparts(2))
                                        NR("FRQ") = ValidateImport("FRQ", General.FormatFreq1(fparts(3)))
                                        ' The numeric modulation code is mapped by text
                                        ' replacement. For example, "4" becomes "NFM", "1" becomes
                                        ' "FM" and "3" becomes "AM". Other values pass through to
                                        ' ValidateImport unchanged.
                                        NR("MOD") = ValidateImport("MOD", fparts(5).Replace("4", "NFM").Replace("1", "FM").Replace("3", "AM"))
                                        NR("DLY") = "2 Sec."

                                        ' A tone field containing CSQ stays "Off". DPL must be
                                        ' tested before PL because "DPL" also contains "PL". For
                                        ' example, "DPL 023" gives "DCS 023" and "PL 100.0" gives
                                        ' "CTCSS 100.0 Hz".
                                        Dim strTone As String = "Off"
                                        If fparts(4).Contains("CSQ") Then
                                        Else
                                            If fparts(4).Contains("DPL") Then
                                                strTone = "DCS " & fparts(4).Replace("DPL", String.Empty).Trim
                                            Else
                                                If fparts(4).Contains("PL") Then
                                                    strTone = "CTCSS " & fparts(4).Replace("PL", String.Empty).Trim & " Hz"
                                                End If
                                            End If
                                        End If

                                        NR("CTCSS_DCS") = strTone
                                        ' Val reads only the leading number, so an empty or
                                        ' non-numeric frequency gives 0 and the channel is
                                        ' imported locked out.
                                        If Val(fparts(3)) = 0 Then
                                            NR("LOUT") = "True"
                                        Else
                                            NR("LOUT") = "False"
                                        End If
                                        NR("PRI") = "False"
                                        NR("RECORD") = "False"
                                        NR("NOTE") = String.Empty

                                        ' ImportPrompt decides, using the shared ImportType,
                                        ' whether this row actually overwrites the target channel.
                                        ImportPrompt(ImportType, 1, DtConvFreqs, NR)

                                        findex += 1
                                        ' Ends the import at the end of the current bank. For
                                        ' example, with 50 channels per bank and startingchannel
                                        ' 41, findex starts at 40 and channels 41 to 50 are
                                        ' written; then findex is 50, 50 Mod 50 is 0, and the
                                        ' import returns even if records remain.
                                        If findex Mod ChannelsPerBank = 0 Then
                                            Return
                                        End If
                                    End If
                                End If
                            ' A TFQ record has no tone or modulation field, so it is imported with
                            ' Auto modulation, tone Off and lockout off, named after the latest
                            ' SIF tag.
                            Case "TFQ"
                                If findex < DtConvFreqs.Rows.Count Then
                                    If fparts.Length > 4 Then
                                        Dim NR As DataRow = DtConvFreqs.NewRow

                                        NR("INDEX") = (findex + 1).ToString
                                        ' If no SIF record came before this one, the name is the
                                        ' empty starting tag.
                                        NR("NAME") = ValidateImport("NAME", strFrequencyTag)
                                        NR("FRQ") = ValidateImport("FRQ", General.FormatFreq1(fparts(2)))
                                        NR("MOD") = "Auto"
                                        NR("DLY") = "2 Sec."
                                        NR("CTCSS_DCS") = "Off"

                                        NR("LOUT") = "False"
                                        NR("PRI") = "False"
                                        NR("RECORD") = "False"
                                        NR("NOTE") = String.Empty

                                        ImportPrompt(ImportType, 1, DtConvFreqs, NR)

                                        findex += 1
                                        If findex Mod ChannelsPerBank = 0 Then
                                            Return
                                        End If
                                    End If
                                End If

                        End Select

                    End If

                Next

            ' This family's rows use a combined AUDIO_TYPE column and extra per-channel settings
            ' instead of CTCSS_DCS.
            Case Main.RadioType.BCD160DN, Main.RadioType.BCD260DN, Main.RadioType.UBCD160DN, Main.RadioType.UBCD260DN

                ' The audio code and extra digital parameter persist between records, so a TFQ row
                ' can inherit values set by an earlier SIN, SIF or CIN record.
                Dim strAudio As String = "0"
                Dim strMisc As String = String.Empty

                For Each fstr As String In NodeList

                    fparts = fstr.Split(CChar(","))

                    If fparts IsNot Nothing Then

                        Select Case fparts(0)

                            Case "SIN"
                                strServiceTag = fparts(2)
                                ' A new service clears any digital parameter left from the
                                ' previous service.
                                strAudio = "0"
                                strMisc = String.Empty

                            Case "SIF"
                                strFrequencyTag = fparts(3)
                                strAudio = "0"
                                strMisc = String.Empty

                                ' For an NXDN service, the SIF record supplies the RAN that the
                                ' following TFQ rows inherit. It is kept only if field 17 is
                                ' numeric and between 0 and 63. Otherwise the audio code is still
                                ' "2" but no RAN is recorded.
                                Select Case strServiceTag
                                    Case "NXDN"
                                        strAudio = "2"
                                        If Common_PS_RF.IsNumericStr(fparts(17)) Then
                                            If CInt(fparts(17)) > -1 AndAlso CInt(fparts(17)) < 64 Then
                                                strMisc = "RAN " & fparts(17)
                                            End If
                                        End If
                                End Select
                            Case "CIN"

                                If findex < DtConvFreqs.Rows.Count Then
                                    If fparts.Length > 8 Then


                                        Dim NR As DataRow = DtConvFreqs.NewRow

                                        NR("INDEX") = (findex + 1).ToString
                                        NR("NAME") = ValidateImport("NAME", fparts(2))
                                        NR("FRQ") = ValidateImport("FRQ", General.FormatFreq1(fparts(3)))
                                        NR("MOD") = ValidateImport("MOD", fparts(5).Replace("4", "NFM").Replace("1", "FM").Replace("3", "AM"))
                                        NR("DLY") = "2 Sec."

                                        ' CIN rows derive their audio state only from their own
                                        ' tone field, so the values are reset here rather than
                                        ' inherited.
                                        Dim strTone1 As String = String.Empty
                                        strAudio = "0"
                                        strMisc = String.Empty
                                        ' The order of checks matters. CSQ means no tone. DPL is
                                        ' tested before PL, since "DPL" contains "PL". NAC, RAN
                                        ' and Area come next. Only when none match is a color code
                                        ' taken from field 8.
                                        If fparts(4).Contains("CSQ") Then
                                        Else
                                            If fparts(4).Contains("DPL") Then
                                                strAudio = "1"
                                                strTone1 = "DCS " & fparts(4).Replace("DPL", String.Empty).Trim
                                            Else
                                                If fparts(4).Contains("PL") Then
                                                    strAudio = "1"
                                                    strTone1 = "CTCSS " & fparts(4).Replace("PL", String.Empty).Trim & " Hz"
                                                Else
                                                    If fparts(4).Contains("NAC") Then 'P25
                                                        strAudio = "2"
                                                        strMisc = "NAC " & fparts(4).Replace("NAC", String.Empty).Trim
                                                    Else
                                                        If fparts(4).Contains("RAN") Then 'NXDN
                                                            strAudio = "2"
                                                            strMisc = "RAN " & fparts(4).Replace("RAN", String.Empty).Trim
                                                        Else
                                                            ' Contains and Replace are case-sensitive regardless
                                                            ' of Option Compare Text, so the field is lowercased
                                                            ' first. For example, "AREA 3" becomes "Area 3".
                                                            If fparts(4).ToLower.Contains("area") Then 'NXDN
                                                                strAudio = "2"
                                                                strMisc = "Area " & fparts(4).ToLower.Replace("area", String.Empty).Trim
                                                            Else
                                                                'Rarely has a color code
                                                                If fparts(5).Trim = "6" AndAlso fparts(8).Trim <> String.Empty Then
                                                                    ' The audio code becomes "2" whenever field 8 is
                                                                    ' non-empty. A "Color Code n" value is added only
                                                                    ' when it is numeric and between 0 and 15.
                                                                    strAudio = "2"
                                                                    If Common_PS_RF.IsNumericStr(fparts(8)) Then
                                                                        If CInt(fparts(8)) > -1 AndAlso CInt(fparts(8)) < 16 Then
                                                                            strMisc = "Color Code " & fparts(8)
                                                                        End If
                                                                    End If
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                        ' AUDIO_TYPE is four pipe-separated parts: audio code,
                                        ' analog tone, a fixed "False", and the digital parameter.
                                        ' For example, a tone field of "NAC 293" gives
                                        ' "2||False|NAC 293", and "PL 100.0" gives "1|CTCSS 100.0
                                        ' Hz|False|".
                                        NR("AUDIO_TYPE") = strAudio & "|" & strTone1 & "|" & "False" & "|" & strMisc


                                        If Val(fparts(3)) = 0 Then
                                            NR("LOUT") = "True"
                                        Else
                                            NR("LOUT") = "False"
                                        End If
                                        NR("PRI") = "False"
                                        NR("ATT") = "False"
                                        NR("RECORD") = "False"
                                        ' These are fixed defaults for the extra columns of this
                                        ' family. They are not read from the record.
                                        NR("ALT") = "Off|Auto"
                                        NR("ALT_COLOR") = "White|Off"
                                        NR("D_WAITING") = "400 ms"
                                        NR("VOL_OFFSET") = "0"
                                        NR("DMR_SLOT") = "Any"
                                        NR("NOTE") = String.Empty

                                        ImportPrompt(ImportType, 1, DtConvFreqs, NR)

                                        findex += 1
                                        If findex Mod ChannelsPerBank = 0 Then
                                            Return
                                        End If
                                    End If
                                End If

                            Case "TFQ"
                                If findex < DtConvFreqs.Rows.Count Then
                                    If fparts.Length > 4 Then
                                        Dim NR As DataRow = DtConvFreqs.NewRow

                                        NR("INDEX") = (findex + 1).ToString
                                        NR("NAME") = ValidateImport("NAME", strFrequencyTag)
                                        NR("FRQ") = ValidateImport("FRQ", General.FormatFreq1(fparts(2)))
                                        NR("MOD") = "Auto"
                                        NR("DLY") = "2 Sec."

                                        ' Only a DMR service recomputes the audio state from the
                                        ' TFQ record itself, reading a color code from field 4.
                                        ' For other services the row keeps the audio code and
                                        ' parameter left by the latest SIN, SIF or CIN record,
                                        ' such as an NXDN RAN from SIF.
                                        Select Case strServiceTag
                                            Case "DMR"
                                                strAudio = "0"
                                                strMisc = String.Empty
                                                If fparts(4).Trim <> String.Empty Then
                                                    strAudio = "2"
                                                    If Common_PS_RF.IsNumericStr(fparts(4)) Then
                                                        ' Color codes outside 0 to 15, or non-numeric ones,
                                                        ' still mark the row digital but leave the parameter
                                                        ' empty.
                                                        If CInt(fparts(4)) > -1 AndAlso CInt(fparts(4)) < 16 Then
                                                            strMisc = "Color Code " & fparts(4)
                                                        End If
                                                    End If
                                                End If

                                        End Select
                                        ' The analog tone part is always empty for TFQ rows. For
                                        ' example, DMR with field 4 set to "1" gives
                                        ' "2||False|Color Code 1".
                                        NR("AUDIO_TYPE") = strAudio & "|" & String.Empty & "|" & "False" & "|" & strMisc


                                        NR("LOUT") = "False"
                                        NR("PRI") = "False"
                                        NR("ATT") = "False"
                                        NR("RECORD") = "False"
                                        NR("ALT") = "Off|Auto"
                                        NR("ALT_COLOR") = "White|Off"
                                        NR("D_WAITING") = "400 ms"
                                        NR("VOL_OFFSET") = "0"
                                        NR("DMR_SLOT") = "Any"
                                        NR("NOTE") = String.Empty

                                        ImportPrompt(ImportType, 1, DtConvFreqs, NR)

                                        findex += 1
                                        If findex Mod ChannelsPerBank = 0 Then
                                            Return
                                        End If
                                    End If
                                End If

                        End Select

                    End If

                Next

        End Select

    End Sub

    ''' <summary>
    ''' Imports rows copied as text, one ArrayList element per row. Each element is split on tabs
    ''' and newlines into name, frequency, an unused third field, tone and modulation.
    ''' </summary>
    Private Sub ImportClipboard(ByVal arrlist As ArrayList, ByVal startingchannel As Integer)

        Dim fparts() As String
        Dim findex As Integer = startingchannel - 1
        Dim ImportType As Integer

        On Error Resume Next

        Select Case Main._RadioType
            Case Main.RadioType.BC125AT, Main.RadioType.UBC125XLT, Main.RadioType.UBC126AT

                For Each fstr As String In arrlist

                    ' StringSplitOptions.None keeps empty fields, so the column positions stay
                    ' fixed even when a cell is blank.
                    fparts = fstr.Split(New String() {vbNewLine, vbTab}, StringSplitOptions.None)

                    If fparts IsNot Nothing Then
                        If findex < DtConvFreqs.Rows.Count Then
                            ' At least five fields are needed, because the tone is read from field
                            ' 3 and the modulation from field 4.
                            If fparts.Length > 4 Then
                                Dim NR As DataRow = DtConvFreqs.NewRow

                                NR("INDEX") = (findex + 1).ToString
                                NR("NAME") = ValidateImport("NAME", fparts(0))
                                ' Unlike ImportRR, the frequency is passed to ValidateImport
                                ' without General.FormatFreq1.
                                NR("FRQ") = ValidateImport("FRQ", fparts(1))
                                NR("MOD") = ValidateImport("MOD", fparts(4))
                                NR("DLY") = "2 Sec."

                                Dim strtdssdcs As String = "Off"
                                ' "Search" matches case-insensitively under Option Compare Text
                                ' and leaves the tone Off.
                                If fparts(3) = "Search" Then
                                Else
                                    ' After all characters except digits and periods are removed,
                                    ' a decimal point marks a CTCSS frequency and a bare number
                                    ' marks a DCS code. For example, "PL 100.0" becomes "100.0"
                                    ' and gives "CTCSS 100.0 Hz", and "DPL 023" becomes "023" and
                                    ' gives "DCS 023". A field with no digits stays Off.
                                    fparts(3) = General.RemoveCharExceptNumbersPeriod(fparts(3))
                                    If fparts(3).Contains(".") Then
                                        strtdssdcs = "CTCSS " & fparts(3).Replace("PL", String.Empty).Trim & " Hz"
                                    Else
                                        If Not fparts(3).Contains(".") AndAlso fparts(3) <> String.Empty Then
                                            strtdssdcs = "DCS " & fparts(3).Replace("DPL", String.Empty).Trim
                                        End If
                                    End If
                                End If
                                NR("CTCSS_DCS") = strtdssdcs

                                ' As in ImportRR, a frequency whose leading number is 0 or missing
                                ' is imported locked out.
                                If Val(fparts(1)) = 0 Then
                                    NR("LOUT") = "True"
                                Else
                                    NR("LOUT") = "False"
                                End If
                                NR("PRI") = "False"

                                NR("RECORD") = "False"
                                NR("NOTE") = String.Empty
                                ImportPrompt(ImportType, 1, DtConvFreqs, NR)

                                findex += 1

                                ' Stops at the end of the current bank, exactly as in ImportRR.
                                If findex Mod ChannelsPerBank = 0 Then
                                    Return
                                End If

                            End If
                        End If
                    End If

                Next
            Case Main.RadioType.BCD160DN, Main.RadioType.BCD260DN, Main.RadioType.UBCD160DN, Main.RadioType.UBCD260DN

                For Each fstr As String In arrlist

                    fparts = fstr.Split(New String() {vbNewLine, vbTab}, StringSplitOptions.None)

                    If fparts IsNot Nothing Then
                        If findex < DtConvFreqs.Rows.Count Then
                            If fparts.Length > 4 Then
                                Dim NR As DataRow = DtConvFreqs.NewRow

                                NR("INDEX") = (findex + 1).ToString
                                NR("NAME") = ValidateImport("NAME", fparts(0))
                                NR("FRQ") = ValidateImport("FRQ", fparts(1))
                                NR("MOD") = ValidateImport("MOD", fparts(4))
                                NR("DLY") = "2 Sec."

                                Dim strAudio As String = "0"
                                Dim strTone As String = String.Empty
                                Dim strMisc As String = String.Empty
                                ' Digital parameters are tested before the analog fallback, and
                                ' this order matters. The fallback strips everything but digits
                                ' and periods, so "CC 1" would otherwise be read as DCS "1". "P25
                                ' 293" is stored as "NAC 293".
                                If fparts(3).Contains("NAC") Then 'P25
                                    strAudio = "2"
                                    strMisc = "NAC " & fparts(3).Replace("NAC", String.Empty).Trim
                                Else
                                    If fparts(3).Contains("P25") Then 'P25
                                        strAudio = "2"
                                        strMisc = "NAC " & fparts(3).Replace("P25", String.Empty).Trim
                                    Else
                                        If fparts(3).Contains("RAN") Then 'NXDN
                                            strAudio = "2"
                                            strMisc = "RAN " & fparts(3).Replace("RAN", String.Empty).Trim
                                        Else
                                            If fparts(3).ToLower.Contains("area") Then 'NXDN
                                                strAudio = "2"
                                                ' Lowercasing makes the match catch "Area", "AREA"
                                                ' or "area", because Contains is case-sensitive.
                                                strMisc = "Area " & fparts(3).ToLower.Replace("area", String.Empty).Trim
                                            Else
                                                If fparts(3).Contains("CC") OrElse fparts(3).Contains("COLOR CODE") Then
                                                    strAudio = "2"
                                                    ' Both "CC" and "COLOR CODE" are removed. For
                                                    ' example, "COLOR CODE 3" gives "Color Code 3".
                                                    ' There is no range check here, unlike ImportRR.
                                                    strMisc = "Color Code " & fparts(3).Replace("CC", String.Empty).Replace("COLOR CODE", String.Empty).Trim
                                                Else
                                                    If fparts(3) = "Search" Then
                                                    Else
                                                        fparts(3) = General.RemoveCharExceptNumbersPeriod(fparts(3))
                                                        If fparts(3).Contains(".") Then
                                                            strAudio = "1"
                                                            strTone = "CTCSS " & fparts(3).Replace("PL", String.Empty).Trim & " Hz"
                                                        Else
                                                            If fparts(3).Contains(".") = False AndAlso fparts(3) <> String.Empty Then
                                                                strAudio = "1"
                                                                strTone = "DCS " & fparts(3).Replace("DPL", String.Empty).Trim
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                                ' Uses the same four-part pipe format as ImportRR. For example,
                                ' "RAN 5" gives "2||False|RAN 5".
                                NR("AUDIO_TYPE") = strAudio & "|" & strTone & "|" & "False" & "|" & strMisc


                                If Val(fparts(1)) = 0 Then
                                    NR("LOUT") = "True"
                                Else
                                    NR("LOUT") = "False"
                                End If
                                NR("PRI") = "False"
                                NR("ATT") = "False"
                                NR("RECORD") = "False"
                                NR("ALT") = "Off|Auto"
                                NR("ALT_COLOR") = "White|Off"
                                NR("D_WAITING") = "400 ms"
                                NR("VOL_OFFSET") = "0"
                                NR("DMR_SLOT") = "Any"
                                NR("NOTE") = String.Empty
                                ImportPrompt(ImportType, 1, DtConvFreqs, NR)

                                findex += 1

                                If findex Mod ChannelsPerBank = 0 Then
                                    Return
                                End If

                            End If
                        End If
                    End If

                Next

        End Select

    End Sub

    ''' <summary>
    ''' Imports comma-separated history log lines. Only CIN lines become channels, with field 1 as
    ''' the frequency and field 2 as a prefix-coded tone or digital parameter. Every imported
    ''' channel is named "History Log".
    ''' </summary>
    Private Sub ImportHistoryLog(ByVal arrlist As ArrayList, ByVal startingchannel As Integer)

        Dim fparts() As String
        Dim findex As Integer = startingchannel - 1
        Dim ImportType As Integer

        On Error Resume Next

        Select Case Main._RadioType
            Case Main.RadioType.BC125AT, Main.RadioType.UBC125XLT, Main.RadioType.UBC126AT

                For Each fstr As String In arrlist

                    fparts = fstr.Split(CChar(","))

                    If fparts IsNot Nothing Then
                        ' Lines with any other leading tag are ignored and do not advance the
                        ' channel index.
                        Select Case fparts(0)
                            Case "CIN"
                                If findex < DtConvFreqs.Rows.Count Then
                                    If fparts.Length > 1 Then
                                        Dim NR As DataRow = DtConvFreqs.NewRow

                                        NR("INDEX") = (findex + 1).ToString
                                        ' Modulation is always Auto here, because the log line
                                        ' carries no modulation field.
                                        NR("NAME") = "History Log"
                                        NR("FRQ") = ValidateImport("FRQ", fparts(1))
                                        NR("MOD") = "Auto"
                                        NR("DLY") = "2 Sec."

                                        Dim strtdssdcs As String = "Off"
                                        ' CTCSS needs "C" followed by a space. Replace then
                                        ' removes every "C" in the field, so "C 100.0" gives
                                        ' "CTCSS 100.0 Hz", and "D023" gives "DCS 023".
                                        If fparts(2).StartsWith("C ") Then
                                            strtdssdcs = "CTCSS " & fparts(2).Replace("C", String.Empty).Trim & " Hz"
                                        Else
                                            If fparts(2).StartsWith("D") Then
                                                strtdssdcs = "DCS " & fparts(2).Replace("D", String.Empty).Trim
                                            End If
                                        End If
                                        NR("CTCSS_DCS") = strtdssdcs

                                        If Val(fparts(1)) = 0 Then
                                            NR("LOUT") = "True"
                                        Else
                                            NR("LOUT") = "False"
                                        End If
                                        NR("PRI") = "False"

                                        NR("RECORD") = "False"
                                        NR("NOTE") = String.Empty
                                        ImportPrompt(ImportType, 1, DtConvFreqs, NR)

                                        findex += 1
                                        If findex Mod ChannelsPerBank = 0 Then
                                            Return
                                        End If

                                    End If
                                End If
                        End Select
                    End If

                Next
            Case Main.RadioType.BCD160DN, Main.RadioType.BCD260DN, Main.RadioType.UBCD160DN, Main.RadioType.UBCD260DN

                For Each fstr As String In arrlist

                    fparts = fstr.Split(CChar(","))

                    If fparts IsNot Nothing Then
                        Select Case fparts(0)
                            Case "CIN"
                                If findex < DtConvFreqs.Rows.Count Then
                                    If fparts.Length > 1 Then
                                        Dim NR As DataRow = DtConvFreqs.NewRow

                                        NR("INDEX") = (findex + 1).ToString
                                        NR("NAME") = "History Log"
                                        NR("FRQ") = ValidateImport("FRQ", fparts(1))
                                        NR("MOD") = "Auto"
                                        NR("DLY") = "2 Sec."
                                        Dim strAudio As String = "0"
                                        Dim strTone As String = String.Empty
                                        Dim strMisc As String = String.Empty
                                        ' Prefixes are tested in order: N for NAC, R for RAN, A
                                        ' for Area, CC for color code, then C for CTCSS and D for
                                        ' DCS. CC must be tested before C, since "CC" also starts
                                        ' with "C".
                                        If fparts(2).StartsWith("N") Then
                                            strAudio = "2"
                                            strMisc = "NAC " & fparts(2).Replace("N", String.Empty).Trim
                                        Else
                                            If fparts(2).StartsWith("R") Then
                                                strAudio = "2"
                                                strMisc = "RAN " & fparts(2).Replace("R", String.Empty).Trim
                                            Else
                                                If fparts(2).StartsWith("A") Then
                                                    strAudio = "2"
                                                    strMisc = "Area " & fparts(2).Replace("A", String.Empty).Trim
                                                Else
                                                    If fparts(2).StartsWith("CC") Then
                                                        strAudio = "2"
                                                        ' For example, "CC1" gives "Color Code 1" with audio
                                                        ' code "2". No range check is applied.
                                                        strMisc = "Color Code " & fparts(2).Replace("CC", String.Empty).Trim
                                                    Else
                                                        If fparts(2).StartsWith("C") Then
                                                            strAudio = "1"
                                                            strTone = "CTCSS " & fparts(2).Replace("C", String.Empty).Trim & " Hz"
                                                        Else
                                                            If fparts(2).StartsWith("D") Then
                                                                strAudio = "1"
                                                                strTone = "DCS " & fparts(2).Replace("D", String.Empty).Trim
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                        ' For example, "N293" gives "2||False|NAC 293" and "C
                                        ' 100.0" gives "1|CTCSS 100.0 Hz|False|".
                                        NR("AUDIO_TYPE") = strAudio & "|" & strTone & "|" & "False" & "|" & strMisc

                                        ' A zero or missing frequency locks the channel out, as in
                                        ' the other importers.
                                        If Val(fparts(1)) = 0 Then
                                            NR("LOUT") = "True"
                                        Else
                                            NR("LOUT") = "False"
                                        End If
                                        NR("PRI") = "False"
                                        NR("ATT") = "False"
                                        NR("RECORD") = "False"
                                        NR("ALT") = "Off|Auto"
                                        NR("ALT_COLOR") = "White|Off"
                                        NR("D_WAITING") = "400 ms"
                                        NR("VOL_OFFSET") = "0"
                                        NR("DMR_SLOT") = "Any"
                                        NR("NOTE") = String.Empty
                                        ImportPrompt(ImportType, 1, DtConvFreqs, NR)

                                        findex += 1
                                        If findex Mod ChannelsPerBank = 0 Then
                                            Return
                                        End If

                                    End If
                                End If
                        End Select
                    End If

                Next

        End Select

    End Sub

    ''' <summary>
    ''' Decides whether an incoming row overwrites its target channel. Type is a choice code shared
    ''' across one import run. At 0, 1 or 3 the user is asked about each occupied channel, and the
    ''' dialog's Tag becomes the new code. At 2, occupied channels are overwritten without asking.
    ''' At 4, they are skipped without asking. Empty channels are always written. Only From = 1 is
    ''' handled.
    ''' </summary>
    Private Sub ImportPrompt(ByRef Type As Integer, ByVal From As Integer, ByVal DT As DataTable, ByVal DR As DataRow)
        Select Case From
            Case 1 '1 = Frequency import
                ' The target is the existing row whose position matches the incoming row's 1-based
                ' INDEX.
                Dim i As Integer = CInt(DR("INDEX")) - 1

                ' A target is treated as occupied when its current FRQ is numeric and converts to
                ' more than zero. Anything else is treated as an empty slot.
                If Common_PS_RF.IsNumericStr(DT.Rows(i)("FRQ").ToString) AndAlso CInt(DT.Rows(i)("FRQ").ToString) > 0 Then
                    ' Codes 2 and 4 skip the dialog, so an occupied channel is then handled only
                    ' by the final check below: overwritten for 2, left alone for 4.
                    If Type = 0 OrElse Type = 1 OrElse Type = 3 Then
                        ' The dialog is shown with the channel number, the existing frequency and
                        ' name, and the incoming frequency and name for comparison.
                        Dim PRF As New FrmPrompt_D
                        PRF.type = 11 'Frequency
                        PRF.strlabel1_1 = (i + 1).ToString
                        PRF.strlabel2_1 = DT.Rows(i)("FRQ").ToString
                        PRF.strlabel2_2 = DT.Rows(i)("NAME").ToString
                        PRF.strlabel3_1 = DR("FRQ").ToString
                        PRF.strlabel3_2 = DR("NAME").ToString
                        PRF.ShowDialog(Me)
                        ' Because Type is ByRef, this choice flows back to the caller's ImportType
                        ' and governs every later row of the same import.
                        Type = CInt(PRF.Tag)
                        PRF.Dispose()
                        PRF = Nothing
                        ' Lets pending window messages run before the importer moves on to the
                        ' next record.
                        Application.DoEvents()
                    End If
                Else
                    ' An empty slot under code 3 or 4 is written here, because the final check
                    ' below covers only codes 0, 1 and 2.
                    If Type = 3 OrElse Type = 4 Then
                        ImportChannel(DR, DT)
                    End If
                End If

                ' This reduces to Type being 0, 1 or 2. For example, a dialog answer of 1 or 2
                ' writes this row, while 3 leaves it unchanged. An empty slot under code 0 is also
                ' written here.
                If Not (Type <> 0 AndAlso Type <> 1) OrElse Type = 2 Then ImportChannel(DR, DT)
        End Select
    End Sub

    ''' <summary>
    ''' Overwrites an existing table row with the values of a detached row built from DT.NewRow. The
    ''' detached row itself is never added to the table.
    ''' </summary>
    Private Sub ImportChannel(ByVal DR As DataRow, ByVal DT As DataTable)
        Dim Index As Integer = CInt(DR("INDEX")) - 1
        ' Copying the whole ItemArray replaces every column of the target, so any column the
        ' importer left unset takes the new row's default value.
        DT.Rows(Index).ItemArray = DR.ItemArray
    End Sub

#End Region

End Class
