' Converts a list of comma-separated scanner-file lines into the program's own SIN, TRN, SIF, MCP,
' GIN, CIN, TFQ and TIN records, then replaces the caller's list with the converted one.
' Import_UASD_XT walks the lines in order and chooses the record to build from each line's first
' field. Several line types rely on state left by earlier lines, so the input order matters: a SIN
' line supplies the system name, and a SYSTEMCT or SITECT line is held until its SYSTEMT or SITET
' arrives. GPS, fleetmap and band-plan values from the Import_UASD_Get helpers carry forward into
' later records. Option Compare Text makes every "=" and Select Case string test here
' case-insensitive, but String.Replace stays case-sensitive, so values are uppercased before
' keywords are swapped for codes.
Option Compare Text


Partial Public Class FrmImportTree_B
    Inherits System.Windows.Forms.Form

#Region " Universal - Import Conventional X-Trunker "

    ''' <summary>
    ''' arrlist is ByRef so the method can hand back a new list at the end. Each item is read with
    ''' CStr, split on commas and dispatched on its first field; a line whose first field matches no
    ''' case produces no output. Most fields fall back to a default when the source column is
    ''' missing or blank, so short lines are tolerated. SYSTEMT and SITET are the exception: they
    ''' need a stored header line with at least two fields.
    ''' </summary>
    Private Sub Import_UASD_XT(ByRef arrlist As ArrayList)

        ' Process System Data
        Dim strReadLine As String
        Dim strReadLineSplit() As String
        ' Holds the split fields of the stored header line (stemp1) while a SYSTEMT or SITET line
        ' is handled; those records mix header fields from here with fields of the current line in
        ' strReadLineSplit.
        Dim strTempSplit() As String = Nothing
        ' stemp1 keeps the last non-conventional SYSTEMCT line or the last SITECT line as raw
        ' text; stemp2 keeps the trimmed name from the last SIN line. Both survive across loop
        ' iterations, so every later record reuses them until they are replaced.
        Dim stemp1 As String = String.Empty, stemp2 As String = String.Empty
        ' Re-created by ReDim for each record, so any element a branch does not assign is Nothing
        ' rather than an empty string.
        Dim strTempArray() As String = Nothing
        ' sTrunkingType fills field 2 of the SIN record; sTrunkingMode decides whether field 24 or
        ' 25 of a SIF record is set. Branches that don't assign sTrunkingMode keep the value left
        ' by an earlier system or site.
        Dim sTrunkingType As String = String.Empty
        Dim sTrunkingMode As String = String.Empty
        ' These start empty, so GIN records built before any SYSTEMCT or SITET line carry empty
        ' latitude, longitude, range and units.
        Dim sGpsLat As String = String.Empty
        Dim sGpsLon As String = String.Empty
        Dim sGpsRange As String = String.Empty
        Dim sGpsUnits As String = String.Empty
        ' Decides whether a SYSTEMT line also emits a SIF record (and possibly an MCP line); it is
        ' reset to False at the start of every SYSTEMT.
        Dim blnIssueSIF As Boolean
        ' Filled by Import_UASD_GetFleetmap at each SYSTEMT line and written to fields 39 and 40
        ' of that system's TRN part.
        Dim sFleetmapB As String = String.Empty
        Dim sFleetmapG As String = String.Empty
        ' Band-plan values are fetched at SYSTEMT and SITET lines and are used only in the MCP
        ' line written for MV2 and MU2 types.
        Dim sFreqTx As String = String.Empty
        Dim sTxSplit As String = String.Empty
        Dim sFreqRx As String = String.Empty
        Dim sRxSplit As String = String.Empty
        Dim sFreqRxTx As String = String.Empty
        Dim sTABandwidthTx As String = String.Empty
        Dim sTxOffset As String = String.Empty
        Dim sTABandwidthRx As String = String.Empty
        Dim sRxAltOffset As String = String.Empty

        ' Output is collected here, not in arrlist, so the input list is not altered while the
        ' loop and the Get helpers index into it.
        Dim arrlist2 As New ArrayList

        ' Process All Objects
        Dim intCount As Integer
        ' The index, not just the item, is needed because intCount is passed together with arrlist
        ' to the Import_UASD_Get helpers.
        For intCount = 0 To arrlist.Count - 1

            'Read Line
            strReadLine = CStr(arrlist.Item(intCount))
            ' A plain split on commas that ignores quotes, so a comma inside a name splits it and
            ' shifts every later field. For example, "CHANNEL,Fire Dispatch,04600000" gives three
            ' elements, with index 0 "CHANNEL".
            strReadLineSplit = strReadLine.Split(Chr(44))

            ' ToUpper and Option Compare Text both make the match case-insensitive, so "channel"
            ' and "CHANNEL" take the same branch.
            Select Case strReadLineSplit(0).ToUpper
                ' A SIN line writes nothing; it only sets the name for later SIN records. Mid
                ' keeps at most the first 16 characters and Trim drops padding, so "Metro County
                ' Public Safety" becomes "Metro County Pub".
                Case "SIN"
                    ' SIN Name (16 chars)
                    If strReadLineSplit.Length > 1 Then stemp2 = Mid(strReadLineSplit(1), 1, 16).Trim
                ' GPS values are refreshed before the type test, so both conventional and trunked
                ' systems pass them on to later GIN and SIF records.
                Case "SYSTEMCT"
                    Import_UASD_GetGPSData(intCount, arrlist, sGpsLat, sGpsLon, sGpsRange, sGpsUnits)
                    ' A blank type, or RACE in any letter case, is rewritten to CNV, so a
                    ' conventional system reaches the test below with type CNV.
                    If strReadLineSplit.Length > 1 AndAlso strReadLineSplit(1).Trim = String.Empty Then strReadLineSplit(1) = "CNV"
                    If strReadLineSplit.Length > 1 AndAlso strReadLineSplit(1).ToUpper = "RACE" Then strReadLineSplit(1) = "CNV"
                    ' A conventional system gets its SIN record at once. Every other type only
                    ' stores the line and waits for SYSTEMT.
                    If strReadLineSplit.Length > 1 AndAlso (strReadLineSplit(1) = "CNV" OrElse strReadLineSplit(1) = "RACE") Then
                        ' Conventional
                        If strReadLineSplit.Length > 1 Then sTrunkingType = strReadLineSplit(1)
                        ' Thirty fields, 0 to 29. Source fields 3, 4, 5, 7 and 13 feed hold,
                        ' avoid, lockout, delay and startup hold; all other fields are fixed
                        ' defaults.
                        ReDim strTempArray(29)
                        ' Data Type (3 chars)
                        strTempArray(0) = "SIN"
                        ' Version (1 char)
                        strTempArray(1) = "0"
                        ' Type (3 chars)
                        If strReadLineSplit.Length > 1 Then strTempArray(2) = strReadLineSplit(1)
                        ' Name (16 chars)
                        strTempArray(3) = stemp2
                        ' Hold (Default: .)
                        If strReadLineSplit.Length > 3 AndAlso strReadLineSplit(3).Trim <> String.Empty Then
                            ' The value is uppercased first because Replace is case-sensitive.
                            ' "none" becomes "."; any other hold value passes through uppercased.
                            strTempArray(4) = strReadLineSplit(3).ToUpper.Replace("NONE", ".")
                        Else
                            strTempArray(4) = "."
                        End If
                        ' Avoid (Default: 00)
                        If strReadLineSplit.Length > 4 AndAlso strReadLineSplit(4).Trim <> String.Empty Then
                            strTempArray(5) = strReadLineSplit(4)
                        Else
                            strTempArray(5) = "0"
                        End If
                        ' Lockout
                        If strReadLineSplit.Length > 5 AndAlso strReadLineSplit(5).Trim <> String.Empty Then
                            ' "Lockout" becomes "1" and "unlocked" becomes "0". A word that
                            ' matches neither, such as "Partial", stays as "PARTIAL".
                            strTempArray(6) = strReadLineSplit(5).ToUpper.Replace("UNLOCKED", "0").Replace("LOCKOUT", "1")
                        Else
                            strTempArray(6) = "0"
                        End If
                        ' Delay
                        If strReadLineSplit.Length > 7 AndAlso strReadLineSplit(7).Trim <> String.Empty AndAlso strReadLineSplit(7) <> "3" AndAlso strReadLineSplit(7) <> "4" Then
                            ' Delay is copied only when present and not "3" or "4"; blank, "3" and
                            ' "4" all fall back to "2". So "5" stays "5" and "3" becomes "2".
                            strTempArray(7) = strReadLineSplit(7)
                        Else
                            strTempArray(7) = "2"
                        End If
                        ' Not Used
                        strTempArray(8) = String.Empty
                        ' Not Used
                        strTempArray(9) = String.Empty
                        ' Not Used
                        strTempArray(10) = String.Empty
                        ' Not Used
                        strTempArray(11) = String.Empty
                        ' Not Used
                        strTempArray(12) = String.Empty
                        ' Not Used
                        strTempArray(13) = "0"
                        ' Not Used
                        strTempArray(14) = "0"
                        ' Not Used
                        strTempArray(15) = "0"
                        ' Not Used
                        strTempArray(16) = "0"
                        ' Not Used
                        strTempArray(17) = "0"
                        ' Startup CHN/GRP Hold (Default: .)
                        If strReadLineSplit.Length > 13 AndAlso strReadLineSplit(13).Trim <> String.Empty Then
                            ' Startup hold reads source field 13, skipping fields 8 to 12 of the
                            ' line.
                            strTempArray(18) = strReadLineSplit(13).ToUpper.Replace("NONE", ".")
                        Else
                            strTempArray(18) = "."
                        End If
                        ' Not Used
                        strTempArray(19) = String.Empty
                        ' Not Used
                        strTempArray(20) = String.Empty
                        ' Not Used
                        strTempArray(21) = String.Empty
                        ' Not Used
                        strTempArray(22) = String.Empty
                        ' Not Used
                        strTempArray(23) = String.Empty
                        ' Not Used
                        strTempArray(24) = "NONE"
                        ' Not Used
                        strTempArray(25) = "0"
                        ' Not Used
                        strTempArray(26) = "0"
                        ' Not Used
                        strTempArray(27) = "400"
                        ' Author Info
                        strTempArray(28) = "0"
                        ' Not Used
                        strTempArray(29) = String.Empty
                        ' Add System Data To ArrayList
                        arrlist2.Add(General.ConvertArrayToString(strTempArray))
                    Else
                        ' The whole line is kept for the SYSTEMT that follows. The conventional
                        ' branch leaves stemp1 untouched, so a SYSTEMT after a conventional
                        ' SYSTEMCT reads whatever header was stored earlier.
                        stemp1 = strReadLine
                    End If

                ' Combines the stored header (strTempSplit) with this line's own fields into one
                ' SIN+TRN entry, then possibly a SIF and an MCP line. SITECT also overwrites
                ' stemp1, so the header used is whichever of the two came last. If nothing has
                ' been stored, stemp1 splits into one empty element and reading index 1 raises
                ' IndexOutOfRangeException.
                Case "SYSTEMT"
                    ' Single Record (strTempSplit does not contain comma)
                    blnIssueSIF = False
                    strTempSplit = stemp1.Split(Chr(44))
                    ' The header's type code, matched case-insensitively, sets type, mode and
                    ' whether a SIF follows. MOT1, MOT2 and EDC set only the type and issue no
                    ' SIF. EDS and LTR request a SIF without touching the mode. For example,
                    ' "m82s" gives MOT, STD and a SIF.
                    Select Case strTempSplit(1)
                        Case "MOT1"
                            sTrunkingType = "MOT"
                        Case "MOT2"
                            sTrunkingType = "MOT"
                        Case "EDC"
                            sTrunkingType = "EDC"
                        Case "M81P", "M82P"
                            sTrunkingType = "MOT"
                            sTrunkingMode = "SPL"
                            blnIssueSIF = True
                        Case "M81S", "M82S", "M92", "MP25"
                            sTrunkingType = "MOT"
                            sTrunkingMode = "STD"
                            blnIssueSIF = True
                        Case "MV2", "MU2", "M81C", "M82C"
                            sTrunkingType = "MOT"
                            sTrunkingMode = "CUSTOM"
                            blnIssueSIF = True
                        Case "EDW"
                            sTrunkingType = "EDC"
                            sTrunkingMode = "WIDE"
                            blnIssueSIF = True
                        Case "EDN"
                            sTrunkingType = "EDC"
                            sTrunkingMode = "NARROW"
                            blnIssueSIF = True
                        Case "EDS"
                            sTrunkingType = "EDS"
                            blnIssueSIF = True
                        Case "LTR"
                            sTrunkingType = "LTR"
                            blnIssueSIF = True
                        Case Else
                            ' An unknown code leaves the SIN type blank and issues no SIF;
                            ' sTrunkingMode keeps its earlier value.
                            sTrunkingType = String.Empty
                    End Select


                    ' Fleetmap values are fetched only here, so fields 39 and 40 of each TRN part
                    ' come from this call.
                    Import_UASD_GetFleetmap(intCount, arrlist, sFleetmapB, sFleetmapG)

                    ' Band-plan values are fetched for every SYSTEMT but are written only when the
                    ' type is MV2 or MU2.
                    Import_UASD_GetBandPlan(intCount, arrlist, sFreqTx, sTxSplit, sFreqRx, sRxSplit, sFreqRxTx, sTABandwidthTx, sTxOffset, sTABandwidthRx, sRxAltOffset)

                    'puts each field in one array space
                    ReDim strTempArray(59)
                    '0
                    strTempArray(0) = "SIN"
                    '1
                    strTempArray(1) = "0"
                    '2-Set in system name appendage
                    strTempArray(2) = sTrunkingType
                    '3
                    strTempArray(3) = stemp2
                    '4
                    If strTempSplit.Length > 3 AndAlso strTempSplit(3).Trim <> String.Empty Then
                        ' Fields 0 to 28 follow the conventional SIN layout but read the stored
                        ' header. The TRN part below reads the SYSTEMT line itself, apart from the
                        ' hold times.
                        strTempArray(4) = strTempSplit(3).ToUpper.Replace("NONE", ".")
                    Else
                        strTempArray(4) = "."
                    End If
                    '5-Avoid
                    If strTempSplit.Length > 4 AndAlso strTempSplit(4).Trim <> String.Empty Then
                        strTempArray(5) = strTempSplit(4)
                    Else
                        strTempArray(5) = "0"
                    End If
                    '6-Lockout
                    If strTempSplit.Length > 5 AndAlso strTempSplit(5).Trim <> String.Empty Then
                        strTempArray(6) = strTempSplit(5).ToUpper.Replace("UNLOCKED", "0").Replace("LOCKOUT", "1")
                    Else
                        strTempArray(6) = "0"
                    End If
                    '7-Delay
                    If strTempSplit.Length > 7 AndAlso strTempSplit(7).Trim <> String.Empty AndAlso strTempSplit(7) <> "3" AndAlso strTempSplit(7) <> "4" Then
                        ' The same delay rule as the conventional branch: "3", "4" or blank
                        ' becomes "2".
                        strTempArray(7) = strTempSplit(7)
                    Else
                        strTempArray(7) = "2"
                    End If
                    '8-Not Used
                    strTempArray(8) = String.Empty
                    '9-Not Used
                    strTempArray(9) = String.Empty
                    '10-Not Used
                    strTempArray(10) = String.Empty
                    '11-Not Used
                    strTempArray(11) = String.Empty
                    '12-Not Used
                    strTempArray(12) = String.Empty
                    '13-Not Used
                    strTempArray(13) = "0"
                    '14-Not Used
                    strTempArray(14) = "0"
                    '15-Not Used
                    strTempArray(15) = "0"
                    '16-Not Used
                    strTempArray(16) = "0"
                    '17-Not Used
                    strTempArray(17) = "0"
                    '18-Startup CHN/GRP Hold
                    If strTempSplit.Length > 13 AndAlso strTempSplit(13).Trim <> String.Empty Then
                        ' Startup hold again comes from header field 13, with NONE mapped to ".".
                        strTempArray(18) = strTempSplit(13).ToUpper.Replace("NONE", ".")
                    Else
                        strTempArray(18) = "."
                    End If
                    '19-Not Used
                    strTempArray(19) = String.Empty
                    '20-Not Used
                    strTempArray(20) = String.Empty
                    '21-Not Used
                    strTempArray(21) = String.Empty
                    '22-Not Used
                    strTempArray(22) = String.Empty
                    '23-Not Used
                    strTempArray(23) = String.Empty
                    '24-Not Used
                    strTempArray(24) = "NONE"
                    '25-Not Used
                    strTempArray(25) = "0"
                    '26-Not Used
                    strTempArray(26) = "0"
                    '27-Not Used
                    strTempArray(27) = "400"
                    '28-Author Info
                    strTempArray(28) = "0"
                    '29
                    strTempArray(29) = vbNewLine & "TRN"
                    '30-Manual (Default: 0)
                    strTempArray(30) = "0"
                    '31-Priority Status (Default: 0)
                    If strReadLineSplit.Length > 1 AndAlso strReadLineSplit(1).Trim <> String.Empty Then
                        ' From here the fields come from the SYSTEMT line itself. For priority
                        ' status, "Scan" becomes "0" and "Search" becomes "1".
                        strTempArray(31) = strReadLineSplit(1).ToUpper.Replace("SCAN", "0").Replace("SEARCH", "1")
                    Else
                        strTempArray(31) = "0"
                    End If
                    '32-Expand Talk Group/User-ID (Default: 0)
                    If strReadLineSplit.Length > 2 AndAlso strReadLineSplit(2).Trim <> String.Empty Then
                        ' "Enabled" becomes "1" and "Disabled" becomes "0"; other words pass
                        ' through uppercased.
                        strTempArray(32) = strReadLineSplit(2).ToUpper.Replace("DISABLED", "0").Replace("ENABLED", "1")
                    Else
                        strTempArray(32) = "0"
                    End If
                    '33-Expand Unit Number (Default: 0)
                    If strReadLineSplit.Length > 3 AndAlso strReadLineSplit(3).Trim <> String.Empty Then
                        ' Unlike field 32, ENABLED maps to "2" here, so "Enabled" yields "2" and
                        ' "Disabled" yields "0".
                        strTempArray(33) = strReadLineSplit(3).ToUpper.Replace("DISABLED", "0").Replace("ENABLED", "2")
                    Else
                        strTempArray(33) = "0"
                    End If
                    '34-Unit ID Display (Default: 0)
                    If strReadLineSplit.Length > 4 AndAlso strReadLineSplit(4).Trim <> String.Empty Then
                        ' "Decimal" becomes "0" and "AFS" becomes "1".
                        strTempArray(34) = strReadLineSplit(4).ToUpper.Replace("DECIMAL", "0").Replace("AFS", "1")
                    Else
                        strTempArray(34) = "0"
                    End If
                    '35-Not Used
                    strTempArray(35) = String.Empty
                    '36-Not Used
                    strTempArray(36) = String.Empty
                    '37-Hold Time (Default: 0)
                    If strTempSplit.Length > 9 AndAlso strTempSplit(9).Trim <> String.Empty Then
                        ' Both hold times come back from the stored header's fields 9 and 10, not
                        ' from the SYSTEMT line; a blank value becomes "0".
                        strTempArray(37) = strTempSplit(9)
                    Else
                        strTempArray(37) = "0"
                    End If
                    '38-Hold Alt Time (Default: 0)
                    If strTempSplit.Length > 10 AndAlso strTempSplit(10).Trim <> String.Empty Then
                        strTempArray(38) = strTempSplit(10)
                    Else
                        strTempArray(38) = "0"
                    End If
                    '39-Dedicated Call Channel B (Default: 0 - Not Used)
                    strTempArray(39) = sFleetmapB
                    '40-Dedicated Call Channel G (Default: 0 - Not Used)
                    strTempArray(40) = sFleetmapG
                    '41-CWID 1 (Default: None)
                    strTempArray(41) = String.Empty
                    '42-CWID 2 (Default: None)
                    strTempArray(42) = String.Empty
                    '43-Not Used
                    strTempArray(43) = String.Empty
                    '44-Not Used
                    strTempArray(44) = String.Empty
                    '45-Not Used
                    strTempArray(45) = String.Empty
                    '46-Not Used
                    strTempArray(46) = String.Empty
                    '47-Not Used
                    strTempArray(47) = String.Empty
                    '48-Not Used
                    strTempArray(48) = String.Empty
                    '49-Not Used
                    strTempArray(49) = String.Empty
                    '50-Not Used
                    strTempArray(50) = String.Empty
                    '51-Code Plug Start Addr
                    strTempArray(51) = "0"
                    '52-Code Plug Block Size
                    strTempArray(52) = "0"
                    '53-Code Plug Channel Count
                    strTempArray(53) = "0"
                    '54-Code Plug Channel Bytes
                    strTempArray(54) = "0"
                    '55-Code Plug Channel Version
                    strTempArray(55) = "0"
                    '56-Unit Avoid Display (Default: OFF)
                    strTempArray(56) = "OFF"
                    '57-APCO Polite Mode (Default: 0)
                    strTempArray(57) = "0"
                    '58-Not Used
                    strTempArray(58) = String.Empty
                    '59-Edacs Wildcard (Default: 0)
                    strTempArray(59) = "0"
                    ' Add System Data To ArrayList
                    arrlist2.Add(General.ConvertArrayToString(strTempArray))

                    'Creates the SIF record from the previously parsed SYSTEMT
                    If blnIssueSIF = True Then

                        'puts each field in one array space
                        ReDim strTempArray(27)
                        ' The SIF uses a fresh 28-element array. The site name is header field 15
                        ' cut to 16 characters; it falls back to "Unnamed Site" when missing or
                        ' blank after trimming.
                        strTempArray(0) = "SIF"
                        strTempArray(1) = "0"
                        strTempArray(2) = String.Empty
                        If strTempSplit.Length > 15 AndAlso Mid(strTempSplit(15), 1, 16).Trim <> String.Empty Then
                            strTempArray(3) = Mid(strTempSplit(15), 1, 16).Trim
                        Else
                            strTempArray(3) = "Unnamed Site"
                        End If
                        If strTempSplit.Length > 3 AndAlso strTempSplit(3).Trim <> String.Empty Then
                            strTempArray(4) = strTempSplit(3).ToUpper.Replace("NONE", ".")
                        Else
                            strTempArray(4) = "."
                        End If
                        If strTempSplit.Length > 4 AndAlso strTempSplit(4).Trim <> String.Empty Then
                            strTempArray(5) = strTempSplit(4)
                        Else
                            strTempArray(5) = "0"
                        End If
                        If strTempSplit.Length > 5 AndAlso strTempSplit(5).Trim <> String.Empty Then
                            strTempArray(6) = strTempSplit(5).ToUpper.Replace("UNLOCKED", "0").Replace("LOCKOUT", "1")
                        Else
                            strTempArray(6) = "0"
                        End If
                        If strReadLineSplit.Length > 7 AndAlso strReadLineSplit(7).Trim <> String.Empty Then
                            ' This field comes from the SYSTEMT line's field 7, not the header. It
                            ' defaults to "AUTO" instead of "2", and "3" and "4" are not filtered
                            ' here.
                            strTempArray(7) = strReadLineSplit(7)
                        Else
                            strTempArray(7) = "AUTO"
                        End If
                        If strTempSplit.Length > 6 AndAlso strTempSplit(6).Trim <> String.Empty Then
                            ' Header field 6 maps OFF to "0" and ON to "1". "OFF" does not contain
                            ' "ON", so the order of the two replaces does not change the result.
                            strTempArray(8) = strTempSplit(6).ToUpper.Replace("OFF", "0").Replace("ON", "1")
                        Else
                            strTempArray(8) = "0"
                        End If
                        If strReadLineSplit.Length > 6 AndAlso strReadLineSplit(6).Trim <> String.Empty Then
                            ' Field 9 of the SIF reads field 6 of the SYSTEMT line, not the
                            ' header.
                            strTempArray(9) = strReadLineSplit(6).ToUpper.Replace("OFF", "0").Replace("ON", "1")
                        Else
                            strTempArray(9) = "0"
                        End If
                        ' Not Used
                        strTempArray(10) = String.Empty
                        ' Not Used
                        strTempArray(11) = String.Empty
                        ' Not Used
                        strTempArray(12) = "0"
                        ' Not Used
                        strTempArray(13) = "0"
                        ' Not Used
                        strTempArray(14) = "0"
                        ' Not Used
                        strTempArray(15) = "0"
                        ' Not Used
                        strTempArray(16) = "0"
                        ' Not Used
                        strTempArray(17) = "0"
                        ' Startup CHN/GRP Hold (Default: .)
                        If strTempSplit.Length > 13 AndAlso strTempSplit(13).Trim <> String.Empty Then
                            strTempArray(18) = strTempSplit(13).ToUpper.Replace("NONE", ".")
                        Else
                            strTempArray(18) = "."
                        End If
                        'Lat max 9 digits "90.123456"
                        strTempArray(19) = sGpsLat
                        'Lon max 9 digits "180.123456"
                        strTempArray(20) = sGpsLon
                        'Radius max 5 digits "99999"
                        strTempArray(21) = sGpsRange
                        ' Linear or Formula
                        strTempArray(22) = sGpsUnits
                        ' Not Used
                        strTempArray(23) = String.Empty
                        ' At most one of fields 24 and 25 is set: Motorola modes go in 24, EDACS
                        ' WIDE/NARROW in 25. The unset one, or both for any other mode, stays
                        ' Nothing from the ReDim. EDS and LTR never set the mode, so their SIF
                        ' takes whatever mode an earlier system or site left.
                        If sTrunkingMode = "STD" OrElse sTrunkingMode = "SPL" OrElse sTrunkingMode = "CUSTOM" Then
                            ' Motorola Standard/Special/Custom
                            strTempArray(24) = sTrunkingMode
                        Else
                            If sTrunkingMode = "WIDE" OrElse sTrunkingMode = "NARROW" Then
                                ' Edacs Wide/Narrow
                                strTempArray(25) = sTrunkingMode
                            End If
                        End If
                        '26-Hold Time (Default: 400)
                        strTempArray(26) = "400"
                        '27-Not Used
                        strTempArray(27) = ""
                        'Add SIF to ArrayList
                        arrlist2.Add(General.ConvertArrayToString(strTempArray))

                        'Motorola Type I Data
                        If strTempSplit.Length > 1 AndAlso (strTempSplit(1) = "MV2" OrElse strTempSplit(1) = "MU2") Then
                            ' For MV2 and MU2 headers an MCP line follows the SIF. Band-plan
                            ' values fill nine slots, in order: Tx freq, Tx split, Rx freq, Rx
                            ' split, RxTx freq, Tx bandwidth, Tx offset, Rx bandwidth, Rx alt
                            ' offset. The other slots are fixed "00000000", "5000" and "0". The
                            ' line is built as text, not through ConvertArrayToString.
                            arrlist2.Add("MCP,0," & sFreqTx & ",00000000," & sTxSplit & "," & sFreqRx & "," & sRxSplit & ",00000000," & sFreqRxTx & "," & sTABandwidthTx & "," & sTxOffset & ",00000000," & sTABandwidthRx & "," & sRxAltOffset & ",00000000,00000000,5000,0,00000000,00000000,5000,0,00000000,00000000,5000,0")
                        End If

                    End If

                ' SITECT emits nothing; it stores the line in stemp1 for the next SITET, replacing
                ' any system header held there.
                Case "SITECT"

                    ' Single Record (strTempSplit does not contain comma)
                    stemp1 = strReadLine

                ' Emits a SIF for the stored site header after refreshing mode, GPS and band plan.
                ' Unlike SYSTEMT, a code outside the list clears sTrunkingMode, so that SIF sets
                ' neither field 24 nor 25. The same stemp1 precondition holds: a SITET with no
                ' stored header fails at index 1.
                Case "SITET"

                    'creates the SIF record
                    strTempSplit = stemp1.Split(Chr(44))
                    Select Case strTempSplit(1)
                        Case "M81P", "M82P"
                            sTrunkingMode = "SPL"
                        Case "M81S", "M82S", "M92", "MP25"
                            sTrunkingMode = "STD"
                        Case "MV2", "MU2", "M81C", "M82C"
                            sTrunkingMode = "CUSTOM"
                        Case "EDW"
                            sTrunkingMode = "WIDE"
                        Case "EDN"
                            sTrunkingMode = "NARROW"
                        Case Else
                            sTrunkingMode = String.Empty
                    End Select

                    ' GPS is refreshed for each site, so CGROUP and TGROUP lines after this SITET
                    ' carry the site's values, not the system's.
                    Import_UASD_GetGPSData(intCount, arrlist, sGpsLat, sGpsLon, sGpsRange, sGpsUnits)

                    Import_UASD_GetBandPlan(intCount, arrlist, sFreqTx, sTxSplit, sFreqRx, sRxSplit, sFreqRxTx, sTABandwidthTx, sTxOffset, sTABandwidthRx, sRxAltOffset)

                    'puts each field in one array space
                    ReDim strTempArray(27)

                    strTempArray(0) = "SIF"
                    strTempArray(1) = "0"
                    strTempArray(2) = String.Empty
                    If strTempSplit.Length > 2 AndAlso Mid(strTempSplit(2), 1, 16).Trim <> String.Empty Then
                        ' The site name comes from header field 2 here, whereas the SYSTEMT SIF
                        ' reads field 15.
                        strTempArray(3) = Mid(strTempSplit(2), 1, 16).Trim
                    Else
                        strTempArray(3) = "Unnamed Site"
                    End If
                    If strTempSplit.Length > 3 AndAlso strTempSplit(3).Trim <> String.Empty Then
                        strTempArray(4) = strTempSplit(3).ToUpper.Replace("NONE", ".")
                    Else
                        strTempArray(4) = "."
                    End If
                    If strTempSplit.Length > 4 AndAlso strTempSplit(4).Trim <> String.Empty Then
                        strTempArray(5) = strTempSplit(4)
                    Else
                        strTempArray(5) = "0"
                    End If
                    If strTempSplit.Length > 5 AndAlso strTempSplit(5).Trim <> String.Empty Then
                        strTempArray(6) = strTempSplit(5).ToUpper.Replace("UNLOCKED", "0").Replace("LOCKOUT", "1")
                    Else
                        strTempArray(6) = "0"
                    End If
                    If strReadLineSplit.Length > 7 AndAlso strReadLineSplit(7).Trim <> String.Empty Then
                        ' As in the SYSTEMT SIF, field 7 comes from the current line with "AUTO"
                        ' as the default.
                        strTempArray(7) = strReadLineSplit(7)
                    Else
                        strTempArray(7) = "AUTO"
                    End If
                    If strTempSplit.Length > 6 AndAlso strTempSplit(6).Trim <> String.Empty Then
                        strTempArray(8) = strTempSplit(6).ToUpper.Replace("OFF", "0").Replace("ON", "1")
                    Else
                        strTempArray(8) = "0"
                    End If
                    If strReadLineSplit.Length > 6 AndAlso strReadLineSplit(6).Trim <> String.Empty Then
                        strTempArray(9) = strReadLineSplit(6).ToUpper.Replace("OFF", "0").Replace("ON", "1")
                    Else
                        strTempArray(9) = "0"
                    End If
                    ' Not Used
                    strTempArray(10) = String.Empty
                    ' Not Used
                    strTempArray(11) = String.Empty
                    ' Not Used
                    strTempArray(12) = "0"
                    ' Not Used
                    strTempArray(13) = "0"
                    ' Not Used
                    strTempArray(14) = "0"
                    ' Not Used
                    strTempArray(15) = "0"
                    ' Not Used
                    strTempArray(16) = "0"
                    ' Not Used
                    strTempArray(17) = "0"
                    ' Startup CHN/GRP Hold (Default: .)
                    If strTempSplit.Length > 13 AndAlso strTempSplit(13).Trim <> String.Empty Then
                        strTempArray(18) = strTempSplit(13).ToUpper.Replace("NONE", ".")
                    Else
                        strTempArray(18) = "."
                    End If
                    'Lat max 9 digits "90.123456"
                    strTempArray(19) = sGpsLat
                    'Lon max 9 digits "180.123456"
                    strTempArray(20) = sGpsLon
                    'Radius max 5 digits "99999"
                    strTempArray(21) = sGpsRange
                    ' Linear or Formula
                    strTempArray(22) = sGpsUnits
                    ' Not Used
                    strTempArray(23) = String.Empty
                    If sTrunkingMode = "STD" OrElse sTrunkingMode = "SPL" OrElse sTrunkingMode = "CUSTOM" Then
                        ' Motorola Standard/Special/Custom
                        strTempArray(24) = sTrunkingMode
                    Else
                        If sTrunkingMode = "WIDE" OrElse sTrunkingMode = "NARROW" Then
                            ' Edacs Wide/Narrow
                            strTempArray(25) = sTrunkingMode
                        End If
                    End If
                    '26-Hold Time (Default: 400)
                    strTempArray(26) = "400"
                    '27-Not Used
                    strTempArray(27) = ""
                    'Add SIF to ArrayList
                    arrlist2.Add(General.ConvertArrayToString(strTempArray))

                    'Motorola Type I Data
                    If strTempSplit.Length > 1 AndAlso (strTempSplit(1) = "MV2" OrElse strTempSplit(1) = "MU2") Then
                        ' Same MCP layout as the SYSTEMT case, using the band plan just fetched
                        ' for this site.
                        arrlist2.Add("MCP,0," & sFreqTx & ",00000000," & sTxSplit & "," & sFreqRx & "," & sRxSplit & ",00000000," & sFreqRxTx & "," & sTABandwidthTx & "," & sTxOffset & ",00000000," & sTABandwidthRx & "," & sRxAltOffset & ",00000000,00000000,5000,0,00000000,00000000,5000,0,00000000,00000000,5000,0")
                    End If

                ' Builds a GIN record of kind "C". The name is cut to 16 characters with "Unnamed
                ' Group" as the fallback. Source field 2 maps NONE to "." and field 3 holds
                ' lockout. The last four fields take the GPS values from the latest SYSTEMCT or
                ' SITET line.
                Case "CGROUP"

                    'puts each field in one array space
                    ReDim strTempArray(15)
                    '0
                    strTempArray(0) = "GIN"
                    '1
                    strTempArray(1) = "0"
                    '2
                    strTempArray(2) = "C"
                    '3
                    If strReadLineSplit.Length > 1 AndAlso Mid(strReadLineSplit(1), 1, 16).Trim <> String.Empty Then
                        strTempArray(3) = Mid(strReadLineSplit(1), 1, 16).Trim
                    Else
                        strTempArray(3) = "Unnamed Group"
                    End If
                    '4
                    If strReadLineSplit.Length > 2 AndAlso strReadLineSplit(2).Trim <> String.Empty Then
                        strTempArray(4) = strReadLineSplit(2).ToUpper.Replace("NONE", ".")
                    Else
                        strTempArray(4) = "."
                    End If
                    '5
                    If strReadLineSplit.Length > 3 AndAlso strReadLineSplit(3).Trim <> String.Empty Then
                        strTempArray(5) = strReadLineSplit(3).ToUpper.Replace("UNLOCKED", "0").Replace("LOCKOUT", "1")
                    Else
                        strTempArray(5) = "0"
                    End If
                    '6-7-8-9-10-11
                    strTempArray(6) = "0"
                    ' Fields 6 to 11 are always "0"; no source field feeds them.
                    strTempArray(7) = "0"
                    strTempArray(8) = "0"
                    strTempArray(9) = "0"
                    strTempArray(10) = "0"
                    strTempArray(11) = "0"
                    '12
                    strTempArray(12) = sGpsLat
                    '13
                    strTempArray(13) = sGpsLon
                    '14
                    strTempArray(14) = sGpsRange
                    '15
                    strTempArray(15) = sGpsUnits
                    'Add Data To ArrayList
                    arrlist2.Add(General.ConvertArrayToString(strTempArray))

                ' Same layout as CGROUP but of kind "T", with the same name, hold, lockout and GPS
                ' rules.
                Case "TGROUP"

                    'puts each field in one array space
                    ReDim strTempArray(15)
                    'field 0
                    strTempArray(0) = "GIN"
                    'field 1
                    strTempArray(1) = "0"
                    'field 2
                    strTempArray(2) = "T"
                    'field 3
                    If strReadLineSplit.Length > 1 AndAlso Mid(strReadLineSplit(1), 1, 16).Trim <> String.Empty Then
                        strTempArray(3) = Mid(strReadLineSplit(1), 1, 16).Trim
                    Else
                        strTempArray(3) = "Unnamed Group"
                    End If
                    'field 4
                    If strReadLineSplit.Length > 2 AndAlso strReadLineSplit(2).Trim <> String.Empty Then
                        ' As for CGROUP, NONE becomes "."; other values are kept, uppercased.
                        strTempArray(4) = strReadLineSplit(2).ToUpper.Replace("NONE", ".")
                    Else
                        strTempArray(4) = "."
                    End If
                    'field 5
                    If strReadLineSplit.Length > 3 AndAlso strReadLineSplit(3).Trim <> String.Empty Then
                        strTempArray(5) = strReadLineSplit(3).ToUpper.Replace("UNLOCKED", "0").Replace("LOCKOUT", "1")
                    Else
                        strTempArray(5) = "0"
                    End If
                    '6-11
                    strTempArray(6) = "0"
                    strTempArray(7) = "0"
                    strTempArray(8) = "0"
                    strTempArray(9) = "0"
                    strTempArray(10) = "0"
                    strTempArray(11) = "0"
                    '12
                    strTempArray(12) = sGpsLat
                    '13
                    strTempArray(13) = sGpsLon
                    '14
                    strTempArray(14) = sGpsRange
                    '15
                    strTempArray(15) = sGpsUnits
                    'Add Data To ArrayList
                    arrlist2.Add(General.ConvertArrayToString(strTempArray))

                ' Builds a 23-field CIN record. The name is cut to 16 characters with "Unnamed
                ' Channel" as the fallback.
                Case "CHANNEL"

                    'puts each field in one array space
                    ReDim strTempArray(22)
                    strTempArray(0) = "CIN"
                    strTempArray(1) = "0"
                    If strReadLineSplit.Length > 1 AndAlso Mid(strReadLineSplit(1), 1, 16).Trim <> String.Empty Then
                        strTempArray(2) = Mid(strReadLineSplit(1), 1, 16).Trim
                    Else
                        strTempArray(2) = "Unnamed Channel"
                    End If
                    If strReadLineSplit.Length > 2 AndAlso strReadLineSplit(2).Trim <> String.Empty Then
                        ' The frequency is copied as given, without validation; blank or missing
                        ' becomes "00000000".
                        strTempArray(3) = strReadLineSplit(2)
                    Else
                        strTempArray(3) = "00000000"
                    End If
                    If strReadLineSplit.Length > 4 AndAlso strReadLineSplit(4).Trim <> String.Empty Then
                        strTempArray(4) = strReadLineSplit(4)
                    Else
                        ' Source field 3 is skipped; field 4 goes here and defaults to "AUTO".
                        strTempArray(4) = "AUTO"
                    End If
                    If strReadLineSplit.Length > 5 AndAlso strReadLineSplit(5).ToUpper.StartsWith("C") Then
                        ' A tone starting with C loses the C and gains a decimal point before its
                        ' last digit. Insert uses the original length, read before the Remove.
                        ' Trace: "C1000" has length 5; Remove gives "1000"; Insert at 5-2=3 gives
                        ' "100.0".
                        strReadLineSplit(5) = strReadLineSplit(5).Remove(0, 1).Insert(strReadLineSplit(5).Length - 2, ".")
                    End If
                    If strReadLineSplit.Length > 5 Then
                        ' Uppercase "D" characters are stripped, so "D023" becomes "023"; Replace
                        ' is case-sensitive, so a lowercase "d" stays. The conversion helper also
                        ' runs on a blank field.
                        strReadLineSplit(5) = General.ImportValidationToneConversion1_B(strReadLineSplit(5).Replace("D", String.Empty))
                    End If
                    If strReadLineSplit.Length > 5 Then
                        ' When the line has fewer than six fields, element 5 stays Nothing; there
                        ' is no default here.
                        strTempArray(5) = strReadLineSplit(5)
                    End If

                    If strReadLineSplit.Length > 6 AndAlso strReadLineSplit(6).Trim <> String.Empty Then
                        ' Fields 6, 8, 9 and 10 map OFF to "0" and ON to "1"; field 7 holds
                        ' lockout. Blank or missing values become "0".
                        strTempArray(6) = strReadLineSplit(6).ToUpper.Replace("OFF", "0").Replace("ON", "1")
                    Else
                        strTempArray(6) = "0"
                    End If
                    If strReadLineSplit.Length > 7 AndAlso strReadLineSplit(7).Trim <> String.Empty Then
                        strTempArray(7) = strReadLineSplit(7).ToUpper.Replace("UNLOCKED", "0").Replace("LOCKOUT", "1")
                    Else
                        strTempArray(7) = "0"
                    End If
                    If strReadLineSplit.Length > 8 AndAlso strReadLineSplit(8).Trim <> String.Empty Then
                        strTempArray(8) = strReadLineSplit(8).ToUpper.Replace("OFF", "0").Replace("ON", "1")
                    Else
                        strTempArray(8) = "0"
                    End If
                    If strReadLineSplit.Length > 9 AndAlso strReadLineSplit(9).Trim <> String.Empty Then
                        strTempArray(9) = strReadLineSplit(9).ToUpper.Replace("OFF", "0").Replace("ON", "1")
                    Else
                        strTempArray(9) = "0"
                    End If
                    If strReadLineSplit.Length > 10 AndAlso strReadLineSplit(10).Trim <> String.Empty Then
                        strTempArray(10) = strReadLineSplit(10).ToUpper.Replace("OFF", "0").Replace("ON", "1")
                    Else
                        strTempArray(10) = "0"
                    End If
                    If strReadLineSplit.Length > 11 AndAlso strReadLineSplit(11).Trim <> String.Empty Then
                        ' "AUTO" becomes "0"; any other value passes through uppercased.
                        strTempArray(11) = strReadLineSplit(11).ToUpper.Replace("AUTO", "0")
                    Else
                        strTempArray(11) = "0"
                    End If
                    strTempArray(12) = "0"
                    strTempArray(13) = "0"
                    strTempArray(14) = "0"
                    strTempArray(15) = "0"
                    strTempArray(16) = String.Empty
                    'Signaling Type
                    If strReadLineSplit.Length > 13 AndAlso strReadLineSplit(13).Trim <> String.Empty Then
                        ' Signaling maps "All" to "0", "Analog" to "1" and "Digital" to "2".
                        ' Source field 12 is skipped.
                        strTempArray(17) = strReadLineSplit(13).ToUpper.Replace("ALL", "0").Replace("ANALOG", "1").Replace("DIGITAL", "2")
                    Else
                        strTempArray(17) = "0"
                    End If
                    'Startup
                    strTempArray(18) = "SRCH"
                    'Unit Avoid
                    strTempArray(19) = "NONE"
                    'Patch
                    strTempArray(20) = "OFF"
                    'APCO Polite Mode (Default: 0)
                    strTempArray(21) = "0"
                    'Edacs Wildcard (Default: 0)
                    strTempArray(22) = "0"
                    'Add Data To ArrayList
                    arrlist2.Add(General.ConvertArrayToString(strTempArray))

                ' Builds a TFQ record. Source fields 1 and 2 swap places: source field 2 becomes
                ' record field 2, and source field 1 becomes record field 3.
                Case "LCN"

                    'puts each field in one array space
                    ReDim strTempArray(12)
                    strTempArray(0) = "TFQ"
                    strTempArray(1) = "0"
                    If strReadLineSplit.Length > 2 AndAlso strReadLineSplit(2).Trim <> String.Empty Then
                        strTempArray(2) = strReadLineSplit(2)
                    Else
                        strTempArray(2) = "00000000"
                    End If
                    ' There is no default, so a line holding only "LCN" leaves field 3 as Nothing.
                    If strReadLineSplit.Length > 1 Then strTempArray(3) = strReadLineSplit(1)
                    If strReadLineSplit.Length > 3 AndAlso strReadLineSplit(3).Trim <> String.Empty Then
                        strTempArray(4) = strReadLineSplit(3).ToUpper.Replace("UNLOCKED", "0").Replace("LOCKOUT", "1")
                    Else
                        strTempArray(4) = "0"
                    End If
                    strTempArray(5) = "0"
                    strTempArray(6) = "0"
                    strTempArray(7) = "0"
                    strTempArray(8) = "0"
                    strTempArray(9) = String.Empty
                    strTempArray(10) = "NONE"
                    strTempArray(11) = "0"
                    strTempArray(12) = String.Empty
                    'Add Data To ArrayList
                    arrlist2.Add(General.ConvertArrayToString(strTempArray))

                ' Builds an 18-field TIN record. Lock, hide, expand and signaling read source
                ' fields 3, 4, 5 and 8.
                Case "TGID"

                    'puts each field in one array space
                    ReDim strTempArray(17)
                    strTempArray(0) = "TIN"                                   ' type identifier
                    strTempArray(1) = "0"                                     ' version
                    If strReadLineSplit.Length > 1 AndAlso Mid(strReadLineSplit(1), 1, 16).Trim <> String.Empty Then
                        strTempArray(2) = Mid(strReadLineSplit(1), 1, 16).Trim
                    Else
                        strTempArray(2) = "Unnamed Channel"
                    End If   ' name
                    ' Copied raw, with no default, so a short line leaves field 3 as Nothing.
                    If strReadLineSplit.Length > 2 Then strTempArray(3) = strReadLineSplit(2)
                    ' tag
                    If strReadLineSplit.Length > 3 AndAlso strReadLineSplit(3).Trim <> String.Empty Then
                        strTempArray(4) = strReadLineSplit(3).ToUpper.Replace("UNLOCKED", "0").Replace("LOCKOUT", "1")
                    Else
                        strTempArray(4) = "0"
                    End If 'lock
                    strTempArray(5) = "0"                                     ' group
                    If strReadLineSplit.Length > 4 AndAlso strReadLineSplit(4).Trim <> String.Empty Then
                        strTempArray(6) = strReadLineSplit(4).ToUpper.Replace("OFF", "0").Replace("ON", "1")
                    Else
                        strTempArray(6) = "0"
                    End If ' hide
                    If strReadLineSplit.Length > 5 AndAlso strReadLineSplit(5).Trim <> String.Empty Then
                        ' As for CHANNEL, "AUTO" becomes "0" and other values pass through
                        ' uppercased.
                        strTempArray(7) = strReadLineSplit(5).ToUpper.Replace("AUTO", "0")
                    Else
                        strTempArray(7) = "0"
                    End If ' expand
                    strTempArray(8) = "0"                                 ' append
                    strTempArray(9) = "0"                                 ' skip
                    strTempArray(10) = "0"                                    ' revert
                    strTempArray(11) = "0"                                   ' scan
                    strTempArray(12) = String.Empty                             ' dtd since
                    'Signaling Type
                    If strReadLineSplit.Length > 8 AndAlso strReadLineSplit(8).Trim <> String.Empty Then
                        ' Signaling reads source field 8, using the same ALL/ANALOG/DIGITAL codes
                        ' as CHANNEL.
                        strTempArray(13) = strReadLineSplit(8).ToUpper.Replace("ALL", "0").Replace("ANALOG", "1").Replace("DIGITAL", "2")  ' signaling
                    Else
                        strTempArray(13) = "0"
                    End If
                    strTempArray(14) = "NONE"                                ' pwr relay
                    strTempArray(15) = "OFF"                                 ' polite
                    'APCO Polite Mode (Default: 0)
                    strTempArray(16) = "0"
                    'Edacs Wildcard (Default: 0)
                    strTempArray(17) = "0"                                 ' wildcard
                    'Add Data To ArrayList
                    arrlist2.Add(General.ConvertArrayToString(strTempArray))

            End Select

        Next intCount
        ' Because the parameter is ByRef, the caller's variable now points at the converted list.
        ' The original list object is left as it was, and lines of unrecognised types are absent
        ' from the result.
        arrlist = arrlist2
    End Sub

#End Region

End Class
