' Imports field-split text into grid rows and into the per-bank trunk settings held in TBS.
' ImportSearch and ImportTrunk each fill one grid row from an array whose first element is a
' 1-based row number. ImportRR walks comma-separated records and branches on the record type in
' the first field: SIN configures the bank, GIN stores a group name, CIN and TFQ add rows to
' GDVChannels_A, and TIN adds rows to GDVTrunkListBank_A through ImportPrompt. Running counters
' and names taken from earlier records carry over to later ones, so a SIN or GIN must come before
' the records that use it. Option Compare Text makes the = comparisons and the Select Case labels
' ignore case, so a record starting "tfq" still matches "TFQ".
Option Compare Text

Partial Public Class DynamicDatabase_A
    Inherits UserControl


    ''' <summary>
    ''' data(0) is a 1-based row number and CInt(data(0) - 1) turns it into the grid index, so "3"
    ''' writes row index 2. Every column is written on each call, and a blank field sets a default
    ''' (0, empty, or "AUTO"), so an import fully replaces the row.
    ''' </summary>
    Private Sub ImportSearch(ByVal data() As String)
        If data(1).Trim <> String.Empty Then
            GDVSearch_A(CInt(data(0) - 1)).Item("Lower Limit Freq") = FormatFreq_A(data(1))
        Else
            GDVSearch_A(CInt(data(0) - 1)).Item("Lower Limit Freq") = 0
        End If

        If data(2).Trim <> String.Empty Then
            GDVSearch_A(CInt(data(0) - 1)).Item("Upper Limit Freq") = FormatFreq_A(data(2))
        Else
            GDVSearch_A(CInt(data(0) - 1)).Item("Upper Limit Freq") = 0
        End If

        If data(3).Trim <> String.Empty Then
            ' Mid keeps at most the first 16 characters, and Trim runs after the cut, so spaces at
            ' the end of those 16 characters are removed as well.
            GDVSearch_A(CInt(data(0) - 1)).Item("Text Tag") = Mid(data(3), 1, 16).Trim
        Else
            GDVSearch_A(CInt(data(0) - 1)).Item("Text Tag") = String.Empty
        End If

        If data(4).Trim <> String.Empty Then
            ' A non-blank mode passes through ImportValidationMode. A blank mode becomes "AUTO",
            ' and Steps below follows the same rule.
            GDVSearch_A(CInt(data(0) - 1)).Item("Mode") = ImportValidationMode(data(4))
        Else
            GDVSearch_A(CInt(data(0) - 1)).Item("Mode") = "AUTO"
        End If

        If data(5).Trim <> String.Empty Then
            GDVSearch_A(CInt(data(0) - 1)).Item("Steps") = ImportValidationSteps(data(5))
        Else
            GDVSearch_A(CInt(data(0) - 1)).Item("Steps") = "AUTO"
        End If

    End Sub

    ''' <summary>
    ''' Fills one trunk-list row, using the same 1-based row number and overwrite-every-column rule
    ''' as ImportSearch.
    ''' </summary>
    Private Sub ImportTrunk(ByVal data() As String)
        If data(1).Trim <> String.Empty Then
            GDVTrunkListBank_A(CInt(data(0) - 1)).Item("Talk Group ID") = data(1)
        Else
            GDVTrunkListBank_A(CInt(data(0) - 1)).Item("Talk Group ID") = String.Empty
        End If

        If data(2).Trim <> String.Empty Then
            GDVTrunkListBank_A(CInt(data(0) - 1)).Item("Text Tag") = Mid(data(2), 1, 16).Trim
        Else
            GDVTrunkListBank_A(CInt(data(0) - 1)).Item("Text Tag") = String.Empty
        End If

        ' Under Option Compare Text, "true", "TRUE" and "True" all set Beep. Any other value,
        ' including a blank one, clears it. Record below follows the same rule.
        If data(3).Trim <> String.Empty AndAlso data(3).Trim = "true" Then
            GDVTrunkListBank_A(CInt(data(0) - 1)).Item("Beep") = True
        Else
            GDVTrunkListBank_A(CInt(data(0) - 1)).Item("Beep") = False
        End If

        If data(4).Trim <> String.Empty AndAlso data(4).Trim = "true" Then
            GDVTrunkListBank_A(CInt(data(0) - 1)).Item("Record") = True
        Else
            GDVTrunkListBank_A(CInt(data(0) - 1)).Item("Record") = False
        End If

        ' The list tag is kept only on rows where the row number Mod 10 is 1, which are rows 1,
        ' 11, 21 and so on, the first of each group of ten. For example, "11" keeps the tag and
        ' "12" gets an empty one.
        If data(0) Mod 10 = 1 AndAlso data(5).Trim <> String.Empty Then
            GDVTrunkListBank_A(CInt(data(0) - 1)).Item("List Text Tag") = Mid(data(5), 1, 16).Trim
        Else
            GDVTrunkListBank_A(CInt(data(0) - 1)).Item("List Text Tag") = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Bank is 1-based, and only banks below 11 change TBS (index Bank - 1). Channel rows are
    ''' numbered from startingchannel to endingchannel, and trunk-list rows from
    ''' startingchanneltrunklist to endingchanneltrunklist.
    ''' </summary>
    Private Sub ImportRR(ByVal NodeList As List(Of String), startingchannel As String, endingchannel As Integer, Bank As Integer, startingchanneltrunklist As Integer, endingchanneltrunklist As Integer)
        Dim trunkTgid As Integer
        Dim tgid As Integer
        Dim parts() As String = Nothing
        Dim channel As Integer
        Dim cskip As Integer

        Dim CAlpha = String.Empty
        Dim Alpha = String.Empty
        Dim GroupAlpha = String.Empty
        Dim BandPlan = String.Empty
        Dim SiteBandPlan = String.Empty

        ' Any runtime error, such as a missing field index or a failed conversion, skips only the
        ' failing statement and the loop goes on. A malformed record can therefore leave some of
        ' its fields unwritten.
        On Error Resume Next
        ' Both counters start one below the first target row because each CIN, TFQ or TIN record
        ' adds one before using the counter. With startingchannel "101", channel starts at 100 and
        ' the first CIN writes row 101.
        channel = CInt(startingchannel) - 1
        cskip = startingchanneltrunklist - 1
        For Each txt As String In NodeList

            parts = txt.Split(",")
            If parts IsNot Nothing Then
                Select Case parts(0)
                    Case "SIN"
                        Select Case parts(2)
                            ' A conventional system only resets the bank's trunk type, with a
                            ' value that depends on the radio model. Models not listed leave
                            ' TrunkType as it was.
                            Case "CNV" 'bank skip (cnv,0,StarCoreMode)
                                If Bank < 11 Then
                                    Select Case _RadioType
                                        Case RadioType.BC346XT,
                                             RadioType.BCD436HP,
                                             RadioType.BCD536HP,
                                             RadioType.BCD536HPv2
                                            TBS(Bank - 1).TrunkType = "OFF"
                                        Case RadioType.BC780XLT
                                            TBS(Bank - 1).TrunkType = "MOTOROLA TYPE 2 800"
                                    End Select

                                    If DynTBS_A IsNot Nothing Then DynTBS_A.Updates()

                                End If
                            Case Else
                                ' For a trunked system, fields 8 to 13 are joined with commas, and
                                ' any "-" also becomes a comma, so a field like "851.0125-0"
                                ' supplies two values. A site band plan from
                                ' ImportRRGetSiteBandPlan replaces this whenever it holds anything
                                ' besides commas.
                                If Bank < 11 Then 'sig (sin,0,SystemType,CustomStep,DecodeMode,mod,TGIDFormat,NAC,BAND_LIMITS_FORMAT)
                                    BandPlan = (parts(8).Trim & "," & parts(9).Trim & "," & parts(10).Trim & "," & parts(11).Trim & "," & parts(12).Trim & "," & parts(13).Trim).Replace("-", ",")
                                    SiteBandPlan = ImportRRGetSiteBandPlan(NodeList)
                                    If SiteBandPlan.Replace(",", String.Empty) <> String.Empty Then
                                        BandPlan = SiteBandPlan
                                    End If

                                    Alpha = parts(3)

                                    ' The type comes from a scan of the whole record list, and the
                                    ' band plan is passed in so that Motorola types can become
                                    ' their CUSTOM form.
                                    CAlpha = ImportRRGetSystemType(NodeList, BandPlan)

                                    ' The bank's options are reset to fixed defaults before the
                                    ' fleet map and band plan are applied, so values from an
                                    ' earlier import do not survive.
                                    TBS(Bank - 1).TrunkType = CAlpha
                                    TBS(Bank - 1).ICall = "OFF"
                                    TBS(Bank - 1).Delay = "NONE"
                                    TBS(Bank - 1).Record = False
                                    TBS(Bank - 1).Sbit = False
                                    TBS(Bank - 1).EndCode = False
                                    TBS(Bank - 1).CCPlan = "OFF"
                                    TBS(Bank - 1).AFS = False
                                    TBS(Bank - 1).ActivityID = False
                                    TBS(Bank - 1).Emergency = False


                                    ' A fleet map is read only from an 8-character field, one
                                    ' character per block, checked against its own limit for that
                                    ' position. Each block starts at "0", so a character that
                                    ' fails the check leaves "0"; for example, "12300000" gives
                                    ' blocks 1, 2, 3 and then zeros. In the else branch the block
                                    ' sizes are cleared but FleetMap keeps its current value.
                                    If parts(7).Trim <> String.Empty AndAlso parts(7).Length = 8 Then
                                        TBS(Bank - 1).FleetMap = "CUSTOM"
                                        TBS(Bank - 1).BlockSize1 = "0"
                                        TBS(Bank - 1).BlockSize2 = "0"
                                        TBS(Bank - 1).BlockSize3 = "0"
                                        TBS(Bank - 1).BlockSize4 = "0"
                                        TBS(Bank - 1).BlockSize5 = "0"
                                        TBS(Bank - 1).BlockSize6 = "0"
                                        TBS(Bank - 1).BlockSize7 = "0"
                                        TBS(Bank - 1).BlockSize8 = "0"
                                        Dim v = Mid(parts(7), 1, 1)
                                        If IsNumericStr(v) AndAlso CDbl(v) < 15 Then TBS(Bank - 1).BlockSize1 = v
                                        v = Mid(parts(7), 2, 1)
                                        If IsNumericStr(v) AndAlso CDbl(v) < 12 Then TBS(Bank - 1).BlockSize2 = v
                                        v = Mid(parts(7), 3, 1)
                                        If IsNumericStr(v) AndAlso CDbl(v) < 13 Then TBS(Bank - 1).BlockSize3 = v
                                        v = Mid(parts(7), 4, 1)
                                        If IsNumericStr(v) AndAlso CDbl(v) < 12 Then TBS(Bank - 1).BlockSize4 = v
                                        v = Mid(parts(7), 5, 1)
                                        If IsNumericStr(v) AndAlso CDbl(v) < 14 Then TBS(Bank - 1).BlockSize5 = v
                                        v = Mid(parts(7), 6, 1)
                                        If IsNumericStr(v) AndAlso CDbl(v) < 12 Then TBS(Bank - 1).BlockSize6 = v
                                        v = Mid(parts(7), 7, 1)
                                        If IsNumericStr(v) AndAlso CDbl(v) < 13 Then TBS(Bank - 1).BlockSize7 = v
                                        v = Mid(parts(7), 8, 1)
                                        If IsNumericStr(v) AndAlso CDbl(v) < 12 Then TBS(Bank - 1).BlockSize8 = v

                                    Else
                                        TBS(Bank - 1).BlockSize1 = String.Empty
                                        TBS(Bank - 1).BlockSize2 = String.Empty
                                        TBS(Bank - 1).BlockSize3 = String.Empty
                                        TBS(Bank - 1).BlockSize4 = String.Empty
                                        TBS(Bank - 1).BlockSize5 = String.Empty
                                        TBS(Bank - 1).BlockSize6 = String.Empty
                                        TBS(Bank - 1).BlockSize7 = String.Empty
                                        TBS(Bank - 1).BlockSize8 = String.Empty
                                    End If

                                    ' Contains("HF") matches both VHF and UHF types. The plan is
                                    ' read as base, offset and spacing triplets, with up to three
                                    ' of them, and slots 2 and 3 are cleared when the plan is
                                    ' short.
                                    If TBS(Bank - 1).TrunkType.Contains("HF") Then
                                        Dim pData() As String = BandPlan.Split(",")
                                        If TBS(Bank - 1).TrunkType.Contains("VHF") Then
                                            If pData.Length > 0 Then TBS(Bank - 1).BaseFreq1 = pData(0) Else TBS(Bank - 1).BaseFreq1 = "136.0000"
                                        ElseIf TBS(Bank - 1).TrunkType.Contains("UHF") Then
                                            If pData.Length > 0 Then TBS(Bank - 1).BaseFreq1 = pData(0) Else TBS(Bank - 1).BaseFreq1 = "406.0000"
                                        End If

                                        If pData.Length > 1 Then TBS(Bank - 1).OffsetChan1 = pData(1) Else TBS(Bank - 1).OffsetChan1 = "50.00"
                                        If pData.Length > 2 Then TBS(Bank - 1).SpaceFreq1 = pData(2) Else TBS(Bank - 1).SpaceFreq1 = "380"

                                        If pData.Length > 3 Then TBS(Bank - 1).BaseFreq2 = pData(3) Else TBS(Bank - 1).BaseFreq2 = String.Empty
                                        If pData.Length > 4 Then TBS(Bank - 1).OffsetChan2 = pData(4) Else TBS(Bank - 1).OffsetChan2 = String.Empty
                                        If pData.Length > 5 Then TBS(Bank - 1).SpaceFreq2 = pData(5) Else TBS(Bank - 1).SpaceFreq2 = String.Empty

                                        If pData.Length > 6 Then TBS(Bank - 1).BaseFreq3 = pData(6) Else TBS(Bank - 1).BaseFreq3 = String.Empty
                                        If pData.Length > 7 Then TBS(Bank - 1).OffsetChan3 = pData(7) Else TBS(Bank - 1).OffsetChan3 = String.Empty
                                        If pData.Length > 8 Then TBS(Bank - 1).SpaceFreq3 = pData(8) Else TBS(Bank - 1).SpaceFreq3 = String.Empty

                                    ElseIf TBS(Bank - 1).TrunkType.Contains("CUSTOM") Then

                                        ' An empty plan is replaced by a fixed default and then
                                        ' split into up to six triplets. The default gives
                                        ' BaseFreq1 "851.0250", OffsetChan1 "440", SpaceFreq1
                                        ' "25.0", and BaseFreq2 "851.0125", OffsetChan2 "0",
                                        ' SpaceFreq2 "25.0". Slots 3 to 6 are left empty.
                                        If BandPlan.Replace(",", String.Empty) = String.Empty Then BandPlan = "851.0250,440,25.0,851.0125,0,25.0"
                                        Dim pData() As String = BandPlan.Split(",")
                                        If pData.Length > 0 Then TBS(Bank - 1).BaseFreq1 = pData(0) Else TBS(Bank - 1).BaseFreq1 = String.Empty
                                        If pData.Length > 1 Then TBS(Bank - 1).OffsetChan1 = pData(1) Else TBS(Bank - 1).OffsetChan1 = String.Empty
                                        If pData.Length > 2 Then TBS(Bank - 1).SpaceFreq1 = pData(2) Else TBS(Bank - 1).SpaceFreq1 = String.Empty

                                        If pData.Length > 3 Then TBS(Bank - 1).BaseFreq2 = pData(3) Else TBS(Bank - 1).BaseFreq2 = String.Empty
                                        If pData.Length > 4 Then TBS(Bank - 1).OffsetChan2 = pData(4) Else TBS(Bank - 1).OffsetChan2 = String.Empty
                                        If pData.Length > 5 Then TBS(Bank - 1).SpaceFreq2 = pData(5) Else TBS(Bank - 1).SpaceFreq2 = String.Empty

                                        If pData.Length > 6 Then TBS(Bank - 1).BaseFreq3 = pData(6) Else TBS(Bank - 1).BaseFreq3 = String.Empty
                                        If pData.Length > 7 Then TBS(Bank - 1).OffsetChan3 = pData(7) Else TBS(Bank - 1).OffsetChan3 = String.Empty
                                        If pData.Length > 8 Then TBS(Bank - 1).SpaceFreq3 = pData(8) Else TBS(Bank - 1).SpaceFreq3 = String.Empty

                                        If pData.Length > 9 Then TBS(Bank - 1).BaseFreq4 = pData(9) Else TBS(Bank - 1).BaseFreq4 = String.Empty
                                        If pData.Length > 10 Then TBS(Bank - 1).OffsetChan4 = pData(10) Else TBS(Bank - 1).OffsetChan4 = String.Empty
                                        If pData.Length > 11 Then TBS(Bank - 1).SpaceFreq4 = pData(11) Else TBS(Bank - 1).SpaceFreq4 = String.Empty

                                        If pData.Length > 12 Then TBS(Bank - 1).BaseFreq5 = pData(12) Else TBS(Bank - 1).BaseFreq5 = String.Empty
                                        If pData.Length > 13 Then TBS(Bank - 1).OffsetChan5 = pData(13) Else TBS(Bank - 1).OffsetChan5 = String.Empty
                                        If pData.Length > 14 Then TBS(Bank - 1).SpaceFreq5 = pData(14) Else TBS(Bank - 1).SpaceFreq5 = String.Empty

                                        If pData.Length > 15 Then TBS(Bank - 1).BaseFreq6 = pData(15) Else TBS(Bank - 1).BaseFreq6 = String.Empty
                                        If pData.Length > 16 Then TBS(Bank - 1).OffsetChan6 = pData(16) Else TBS(Bank - 1).OffsetChan6 = String.Empty
                                        If pData.Length > 17 Then TBS(Bank - 1).SpaceFreq6 = pData(17) Else TBS(Bank - 1).SpaceFreq6 = String.Empty

                                        ' Each slot's base, spacing and offset are passed to
                                        ' CalculateUpperFrequencies_C together with that slot's
                                        ' upper-frequency field.
                                        DynamicDatabase_C.CalculateUpperFrequencies_C(TBS(Bank - 1).BaseFreq1, TBS(Bank - 1).UpperFreq1, TBS(Bank - 1).SpaceFreq1, TBS(Bank - 1).OffsetChan1, TBS(Bank - 1).BaseFreq2, TBS(Bank - 1).UpperFreq2, TBS(Bank - 1).SpaceFreq2, TBS(Bank - 1).OffsetChan2, TBS(Bank - 1).BaseFreq3, TBS(Bank - 1).UpperFreq3, TBS(Bank - 1).SpaceFreq3, TBS(Bank - 1).OffsetChan3, TBS(Bank - 1).BaseFreq4, TBS(Bank - 1).UpperFreq4, TBS(Bank - 1).SpaceFreq4, TBS(Bank - 1).OffsetChan4, TBS(Bank - 1).BaseFreq5, TBS(Bank - 1).UpperFreq5, TBS(Bank - 1).SpaceFreq5, TBS(Bank - 1).OffsetChan5, TBS(Bank - 1).BaseFreq6, TBS(Bank - 1).UpperFreq6, TBS(Bank - 1).SpaceFreq6, TBS(Bank - 1).OffsetChan6)

                                        ' An upper frequency of "0.0000" is stored as empty so
                                        ' that an unused slot shows blank.
                                        If TBS(Bank - 1).UpperFreq1 = "0.0000" Then TBS(Bank - 1).UpperFreq1 = String.Empty
                                        If TBS(Bank - 1).UpperFreq2 = "0.0000" Then TBS(Bank - 1).UpperFreq2 = String.Empty
                                        If TBS(Bank - 1).UpperFreq3 = "0.0000" Then TBS(Bank - 1).UpperFreq3 = String.Empty
                                        If TBS(Bank - 1).UpperFreq4 = "0.0000" Then TBS(Bank - 1).UpperFreq4 = String.Empty
                                        If TBS(Bank - 1).UpperFreq5 = "0.0000" Then TBS(Bank - 1).UpperFreq5 = String.Empty
                                        If TBS(Bank - 1).UpperFreq6 = "0.0000" Then TBS(Bank - 1).UpperFreq6 = String.Empty

                                    End If
                                    ' The settings view is refreshed only when it exists, after
                                    ' all of the bank's fields are written.
                                    If DynTBS_A IsNot Nothing Then DynTBS_A.Updates()
                                End If
                        End Select
                    ' The group name stays in effect for every later TIN row until the next GIN
                    ' record replaces it.
                    Case "GIN"   ' star core group code -gin,0,Group Name,Code Frequency
                        GroupAlpha = parts(3)
                    ' SIF records do nothing in this loop; they are read only by
                    ' ImportRRGetSystemType.
                    Case "SIF"   ' signal info code
                    ' Every CIN record advances channel, even when its row is skipped for being
                    ' past endingchannel, past the table size, or too short. Later rows therefore
                    ' keep their place in the input order.
                    Case "CIN"   ' channel info code ex: CNV,0001679,Air Tower 2,0,851.3875,0,0,0,0,0,0,0,0,0,1,0,0,0,0,0,0
                        channel += 1
                        If channel <= endingchannel Then
                            If channel <= GDVChannels_A.Table.Rows.Count Then
                                If parts.Length > 4 Then
                                    Dim txt1(12) As String
                                    Dim pl As String = String.Empty
                                    Dim Mode As String = String.Empty
                                    ' A blank tone becomes "OFF". "DPL" is removed before "PL" so
                                    ' that "DPL 023" gives "023"; stripping "PL" first would leave
                                    ' "D 023".
                                    If parts(4).Trim = String.Empty Then
                                        pl = "OFF"
                                    Else
                                        pl = parts(4).Replace("DPL", String.Empty).Replace("PL", String.Empty).Trim
                                    End If

                                    ' Mode codes 1, 3 and 4 map to FM, AM and NFM. Any other code
                                    ' leaves Mode empty.
                                    Select Case parts(5)
                                        Case "1" : Mode = "FM"
                                        Case "3" : Mode = "AM"
                                        Case "4" : Mode = "NFM"
                                    End Select

                                    ' Row layout: index, frequency (field 3), tone, name (field
                                    ' 2), then flags, with field 5 set from the line's encryption
                                    ' value. The 1 and GDVChannels_A send the row to the channel
                                    ' grid.
                                    txt1(0) = channel
                                    txt1(1) = parts(3)
                                    txt1(2) = pl
                                    txt1(3) = parts(2)
                                    txt1(4) = "False"
                                    txt1(5) = "False"
                                    ' A line with fewer than 15 fields has no encryption flag and
                                    ' the field stays "False".
                                    If parts.Length > 14 AndAlso parts(14) = "1" Then txt1(5) = "True"
                                    txt1(6) = "False"
                                    txt1(7) = "False"
                                    txt1(8) = "False"
                                    txt1(9) = "False"
                                    txt1(10) = "NONE"
                                    txt1(11) = Mode
                                    txt1(12) = "AUTO"
                                    ImportPrompt(txt1, tgid, 1, GDVChannels_A)
                                End If
                            End If
                        End If
                    Case "TFQ"  ' single trunk frequency
                        'tfq,0027,852.137500,00027,LA COUNTY CHP TAC 1,Glendale
                        If (CAlpha = "LT" OrElse CAlpha.StartsWith("EDACS")) AndAlso IsNumericStr(parts(3)) Then ' We can use the order values provided
                            ' For LTR and EDACS systems, the row is placed by the record's own
                            ' channel number within the bank's share of MaxChannels. For example,
                            ' if MaxChannels were 1100, bank 2 with number 0027 would give 100 +
                            ' 27 = 127. Later records without a usable number keep counting from
                            ' that row.
                            channel = CInt((Bank - 1) * (MaxChannels / 11) + CInt(parts(3)))
                        Else
                            channel += 1
                        End If

                        If channel <= endingchannel Then
                            If channel <= GDVChannels_A.Table.Rows.Count Then
                                If parts.Length > 1 Then
                                    Dim txt1(12) As String
                                    txt1(0) = channel   ' index
                                    ' Compared with CIN rows, the tone is fixed at OFF, field 8 is
                                    ' True, the mode is AUTO, and the name is the system name from
                                    ' the SIN record rather than one from the line.
                                    txt1(1) = FormatFreq1(RemoveAfterChar("."c, parts(2)))  ' Freq
                                    txt1(2) = "OFF"     ' PL
                                    txt1(3) = Alpha     ' Alpha tag
                                    txt1(4) = "False"
                                    txt1(5) = "False"
                                    txt1(6) = "False"
                                    txt1(7) = "False"
                                    txt1(8) = "True"
                                    txt1(9) = "False"
                                    txt1(10) = "NONE"
                                    txt1(11) = "AUTO"
                                    txt1(12) = "AUTO"
                                    ImportPrompt(txt1, tgid, 1, GDVChannels_A)
                                End If
                            End If
                        End If
                    Case "TIN"   ' trunked channel info  "tin,0021791,Hwy 101 (WA) CD3B,Dispatch Law 2"
                        ' Trunk-list rows use their own counter, cskip, which is separate from
                        ' channel. It also advances for records that are not written, which keeps
                        ' later rows aligned.
                        cskip += 1
                        If cskip <= endingchanneltrunklist Then
                            If cskip <= GDVTrunkListBank_A.Table.Rows.Count Then
                                If parts.Length > 3 Then
                                    Dim txt1(5) As String

                                    ' For LTR systems the talk group id is reformatted with
                                    ' FormatTGID_LTR before it is stored.
                                    If CAlpha = "LT" Then parts(3) = FormatTGID_LTR(parts(3))

                                    ' Row layout: row number, talk group id, name, beep False,
                                    ' record False, and the current group name. The 4 and
                                    ' GDVTrunkListBank_A send the row to the trunk-list grid.
                                    txt1(0) = cskip
                                    txt1(1) = parts(3)
                                    txt1(2) = parts(2)
                                    txt1(3) = "False"
                                    txt1(4) = "False"
                                    txt1(5) = GroupAlpha
                                    ImportPrompt(txt1, trunkTgid, 4, GDVTrunkListBank_A)
                                End If
                            End If
                        End If
                End Select
            End If
        Next
    End Sub

    ''' <summary>
    ''' Scans the records in order and returns the first decision found. A SIN type that does not
    ''' start with "MOT" is returned directly. A Motorola SIN is passed over so that the first SIF
    ''' record decides instead, and that SIF always ends the scan. The result is empty when no
    ''' record decides.
    ''' </summary>
    Private Function ImportRRGetSystemType(NodeList As List(Of String), BandPlan As String) As String
        ' loop preparse to help with MOT TYPE 1& 2
        Dim parts() As String
        ' True when BandPlan holds anything besides commas; for example, ",,,,," gives False.
        Dim BandPlanPresent As Boolean = If(BandPlan.Replace(",", String.Empty) <> String.Empty, True, False)
        For Each line In NodeList
            ' Splitting on line breaks as well as commas stops a trailing line break from sticking
            ' to the last field.
            parts = line.Split(New String() {",", vbCrLf}, StringSplitOptions.None)
            Select Case parts(0)
                Case "SIN"
                    If Not parts(2).StartsWith("MOT") Then Return parts(2)
                Case "SIF"
                    ' On BC296D and BC796D, VHF, UHF and 900 types are returned unchanged. TYPE 1
                    ' and TYPE 2 become their CUSTOM form when field 9 is "1" or a band plan is
                    ' present, and otherwise stay unchanged; each Else belongs to the inner If. On
                    ' other models the SIF type is returned as it stands.
                    Select Case _RadioType
                        Case RadioType.BC296D, RadioType.BC796D
                            If parts(2).Contains("VHF") OrElse parts(2).Contains("UHF") OrElse parts(2).Contains("900") Then Return parts(2)
                            If parts(2).Contains("TYPE 1") Then If parts(9) = "1" OrElse BandPlanPresent Then Return "MOTOROLA TYPE 1 CUSTOM" Else Return parts(2)
                            If parts(2).Contains("TYPE 2") Then If parts(9) = "1" OrElse BandPlanPresent Then Return "MOTOROLA TYPE 2 CUSTOM" Else Return parts(2)
                        Case Else
                            Return parts(2)
                    End Select
                    ' Reached only on BC296D or BC796D when the SIF type matches none of the cases
                    ' above. The scan ends here and the function returns empty.
                    Exit For
            End Select
        Next
        Return String.Empty
    End Function

End Class
