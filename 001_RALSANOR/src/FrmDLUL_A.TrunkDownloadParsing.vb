Option Compare Text

Imports Microsoft.Win32
Imports System.IO.Ports
Imports System.Net.Http
Imports Newtonsoft.Json
Imports ProScan_Radio_Activities

Partial Public Class FrmDLUL_A : Inherits BaseForm

    ''' <summary>
    ''' Fills the trunk settings of TBS from downloaded report text, with InStr1(i) belonging to
    ''' TBS(i). Pass x = -1 to process banks 0 through 9, or pass a bank number to process only that
    ''' bank. The layout that is read depends on _RadioType, and a type with no Case here leaves TBS
    ''' untouched. Within a bank, only the fields that the matching trunk-type branch assigns are
    ''' changed. Every other field keeps the value TBS(i) already held, so nothing is cleared when a
    ''' bank changes trunk type.
    ''' </summary>
    Private Sub ProcessDLTrunk(ByVal InStr1() As String, ByVal x As Integer)
        ' i is the bank index shared by InStr1 and TBS, and z1 and z2 are the inclusive loop
        ' bounds set just below. In VB.NET the As Integer clause applies to every name in this Dim
        ' list, so all three are Integer and start at 0.
        Dim i, z1, z2 As Integer
        ' -1 selects all ten banks, 0 through 9. Any other value is used directly as one bank
        ' index and must be valid for both InStr1 and TBS.
        If x = -1 Then
            ' Processing all banks reads InStr1(0) through InStr1(9) and writes TBS(0) through
            ' TBS(9), so both arrays need at least ten elements. If InStr1 is shorter, the loop
            ' throws IndexOutOfRangeException at the first missing index, and the banks before it
            ' in the range have already been updated by then.
            z1 = 0
            z2 = 9
        Else
            ' For a single bank both bounds equal x, so each loop below runs exactly once.
            z1 = x
            z2 = x
        End If
        ' _RadioType is read once per call, so every bank in the range is parsed with one model's
        ' layout. Each model has its own copy of the loop and of the branch code. A change to how
        ' a shared field is read has to be repeated in every model block that reads that field.
        Select Case _RadioType
            ' BC250D mixes two ways of reading. Options such as Delay and ICall are fetched by
            ' keyword through GetRadioData. The fleet map, block sizes and frequencies are cut out
            ' of the text with Mid, at a fixed distance from the start of a label that InStr
            ' finds.
            Case RadioType.BC250D
                ' The same i indexes both InStr1 and TBS. The report for bank i must be at
                ' InStr1(i) even when only one bank is processed.
                For i = z1 To z2
                    ' With evaluates TBS(i) once for the bank, and each member written with a
                    ' leading dot inside this block is a field of that element. A field that the
                    ' chosen branch does not assign is neither read nor written here.
                    With TBS(i)
                        ' TrunkType is overwritten before the branch is chosen, so the Select Case
                        ' below tests the validated text and never the raw report value. The new
                        ' trunk type is stored even when no branch then matches.
                        .TrunkType = ValidationTrunkType(GetRadioData(InStr1(i), "TRUNKTYPE", 3))
                        ' A missing trunk type is stored as OFF. OFF has no Case below, so for
                        ' such a bank only TrunkType changes.
                        If .TrunkType = String.Empty Then .TrunkType = "OFF"
                        ' Option Compare Text at the top of the file makes this Select Case, the =
                        ' tests and the InStr label searches ignore case, so lower-case report
                        ' text still matches these labels. The String methods Replace and Trim are
                        ' not affected by it. Each Case must equal the text ValidationTrunkType
                        ' returns, apart from case. A value that matches no Case leaves the bank
                        ' with only its trunk type changed.
                        Select Case .TrunkType
                            ' Type 1 reads the common timing and ID options plus CCPlan and the
                            ' fleet map. BC250D never reads RECORD, so for every trunk type on
                            ' this model Record is left as it was.
                            Case "MOTOROLA TYPE 1"
                                ' Every keyword lookup in this method passes 3 as the third
                                ' argument to GetRadioData. Each of the six option lookups
                                ' searches the whole report on its own and writes a different
                                ' field, so their order among these lines does not change the
                                ' result.
                                .Delay = ValidationDelay(GetRadioData(InStr1(i), "DELAY", 3))
                                ' The second argument to ValidateVar depends on the field: ON for
                                ' ActivityID, Sbit, Record and Emergency, DETECT for EndCode and
                                ' AFS for the ID format. A new field read through ValidateVar
                                ' should use the same pairing that the other models' branches use
                                ' for that field.
                                .ActivityID = ValidateVar(GetRadioData(InStr1(i), "ACTIVITY", 3), "ON")
                                ' Delay, ICall and CCPlan each have a validation function of their
                                ' own. Every other option field in this method goes through
                                ' ValidateVar.
                                .ICall = ValidationICall(GetRadioData(InStr1(i), "ICALL", 3))
                                .Sbit = ValidateVar(GetRadioData(InStr1(i), "SBIT", 3), "ON")
                                .EndCode = ValidateVar(GetRadioData(InStr1(i), "ENDCODE", 3), "DETECT")
                                ' ValidationCCPlan is given only the keyword text, with no second
                                ' argument of the kind ValidateVar takes. CCPlan is read by the
                                ' Type 1, Type 2 800/900 and custom branches, but no VHF/UHF
                                ' branch of any model assigns it.
                                .CCPlan = ValidationCCPlan(GetRadioData(InStr1(i), "CCPLAN", 3))
                                ' The fleet-map name is the 16 characters that start 42 columns
                                ' after the start of the SELECT FLEET MAP label. String.Replace is
                                ' ordinal and case-sensitive, so only upper-case USER is removed.
                                ' A field reading USER CUSTOM plus padding becomes CUSTOM, which
                                ' is the value the test below looks for. A preset name passes
                                ' through unchanged apart from trimming, and the block sizes then
                                ' keep whatever they held.
                                .FleetMap = Mid(InStr1(i), InStr(InStr1(i), "SELECT FLEET MAP") + 42, 16).Replace("USER", "").Trim
                                ' FleetMap above is cut at a fixed distance from its label. The
                                ' label is 16 characters long, so a gap of 26 columns follows it,
                                ' and with the label at column 10 the read covers columns 52 to
                                ' 67. If the label is missing, InStr returns 0 and columns 42 to
                                ' 57 of the report are read instead.
                                If .FleetMap = "CUSTOM" Then
                                    ' The report numbers blocks from 0 and the fields start at 1,
                                    ' so BLOCK 0 goes to BlockSize1 and BLOCK 7 to BlockSize8.
                                    ' Each size is the two characters 52 columns after the start
                                    ' of its label. The guard and the assignment repeat the same
                                    ' InStr and Mid expression. A change to the label, offset or
                                    ' width must be made in both, or the text stored is not the
                                    ' text that was checked. A value that fails IsNumericStr
                                    ' clears that size to an empty string.
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 0") + 52, 2).Trim) Then .BlockSize1 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 0") + 52, 2).Trim Else .BlockSize1 = String.Empty
                                    ' BLOCK 1 fills BlockSize2. Each BLOCK label is 7 characters
                                    ' long, so +52 leaves a gap of 45 columns after it. With BLOCK
                                    ' 1 at column 400, the characters at columns 452 and 453 are
                                    ' checked and stored.
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 1") + 52, 2).Trim) Then .BlockSize2 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 1") + 52, 2).Trim Else .BlockSize2 = String.Empty
                                    ' Each InStr searches the whole report from column 1, so the
                                    ' blocks may appear in any order. Only the first place where
                                    ' each label text occurs is used.
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 2") + 52, 2).Trim) Then .BlockSize3 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 2") + 52, 2).Trim Else .BlockSize3 = String.Empty
                                    ' If a BLOCK label does not occur, InStr returns 0 and the
                                    ' guard checks columns 52 and 53 of the report. That text is
                                    ' stored if it passes IsNumericStr and cleared if it does not.
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 3") + 52, 2).Trim) Then .BlockSize4 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 3") + 52, 2).Trim Else .BlockSize4 = String.Empty
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 4") + 52, 2).Trim) Then .BlockSize5 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 4") + 52, 2).Trim Else .BlockSize5 = String.Empty
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 5") + 52, 2).Trim) Then .BlockSize6 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 5") + 52, 2).Trim Else .BlockSize6 = String.Empty
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 6") + 52, 2).Trim) Then .BlockSize7 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 6") + 52, 2).Trim Else .BlockSize7 = String.Empty
                                    ' BLOCK 7 is the last of the eight sizes. The blocks are read
                                    ' independently, so one bad size clears only its own field,
                                    ' and the other seven are still taken from the report.
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 7") + 52, 2).Trim) Then .BlockSize8 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 7") + 52, 2).Trim Else .BlockSize8 = String.Empty
                                End If
                            ' Type 2 800/900 reads the same options as Type 1 without the fleet
                            ' map, and reads no frequencies. Any base, spacing and offset values
                            ' already in TBS(i) stay as they were.
                            Case "MOTOROLA TYPE 2 800", "MOTOROLA TYPE 2 900"
                                ' On this model, Type 2 800/900 reads the same six options in the
                                ' same order as Type 1. FleetMap, the block sizes and all the
                                ' frequency sets keep whatever the bank held before.
                                .Delay = ValidationDelay(GetRadioData(InStr1(i), "DELAY", 3))
                                .ActivityID = ValidateVar(GetRadioData(InStr1(i), "ACTIVITY", 3), "ON")
                                .ICall = ValidationICall(GetRadioData(InStr1(i), "ICALL", 3))
                                .Sbit = ValidateVar(GetRadioData(InStr1(i), "SBIT", 3), "ON")
                                .EndCode = ValidateVar(GetRadioData(InStr1(i), "ENDCODE", 3), "DETECT")
                                .CCPlan = ValidationCCPlan(GetRadioData(InStr1(i), "CCPLAN", 3))
                            ' VHF/UHF Type 2 reads no CCPlan. Instead it reads three sets of base
                            ' frequency, spacing and channel offset. Sets 4 to 6 and the upper
                            ' frequencies are read only by the custom types, so here they keep
                            ' their old values.
                            Case "MOTOROLA TYPE 2 VHF", "MOTOROLA TYPE 2 UHF"
                                ' The five options here are read exactly as in the Type 1 branch.
                                ' Because CCPlan is not among them, a bank switched from 800 to
                                ' VHF or UHF keeps the CCPlan from its last 800 or 900 reading.
                                .Delay = ValidationDelay(GetRadioData(InStr1(i), "DELAY", 3))
                                .ActivityID = ValidateVar(GetRadioData(InStr1(i), "ACTIVITY", 3), "ON")
                                .ICall = ValidationICall(GetRadioData(InStr1(i), "ICALL", 3))
                                .Sbit = ValidateVar(GetRadioData(InStr1(i), "SBIT", 3), "ON")
                                .EndCode = ValidateVar(GetRadioData(InStr1(i), "ENDCODE", 3), "DETECT")
                                ' A base frequency is nine characters read 42 columns after the
                                ' start of its label. The field is exactly nine characters wide,
                                ' so the Replace can only act when the whole field reads
                                ' 0000.0000, which becomes 000.0000. Any other reading is stored
                                ' as trimmed. Text that fails IsNumberorPeriodStr clears the
                                ' field.
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 1") + 42, 9).Trim) Then .BaseFreq1 = Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 1") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .BaseFreq1 = String.Empty
                                ' The spacing value is six characters wide and its zeros are not
                                ' shortened, unlike the nine-character base frequency. The label
                                ' searched for has no space before the digit.
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY1") + 42, 6).Trim) Then .SpaceFreq1 = Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY1") + 42, 6).Trim Else .SpaceFreq1 = String.Empty
                                ' Two spellings of the offset label are accepted. The form without
                                ' a space is tried first, and the spaced form is tried only when
                                ' the first read is not numeric. Both reads use +46 from the start
                                ' of the label. The spaced label is one character longer, so its
                                ' value is taken one column closer to the end of the label. If
                                ' neither read is numeric, the offset is cleared.
                                If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL1") + 46, 3).Trim) Then
                                    ' The stored value is cut again with the same expression that
                                    ' passed the check. With the unspaced label at column 300, the
                                    ' offset is read from columns 346 to 348, leaving a gap of 31
                                    ' columns after the 15-character label.
                                    .OffsetChan1 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL1") + 46, 3).Trim
                                ElseIf IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 1") + 46, 3).Trim) Then
                                    ' If the unspaced label is absent, the first test reads
                                    ' columns 46 to 48 of the report, and a numeric value found
                                    ' there is stored without this fallback being tried. With the
                                    ' spaced label at column 300, this read also covers columns
                                    ' 346 to 348.
                                    .OffsetChan1 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 1") + 46, 3).Trim
                                Else
                                    ' A field that the branch reads but cannot parse is reset to
                                    ' an empty string. A field that the branch does not read keeps
                                    ' its earlier value.
                                    .OffsetChan1 = String.Empty
                                End If
                                ' Set 2 is found by a label search of its own, so the sets can
                                ' appear in the report in any order. BASE FREQUENCY 2, SPACE
                                ' FREQUENCY2 and UPPER FREQUENCY2 are each 16 characters long, so
                                ' the shared +42 leaves a 26-column gap after each label, and a
                                ' label at column 500 gives a read of columns 542 to 550.
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 2") + 42, 9).Trim) Then .BaseFreq2 = Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 2") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .BaseFreq2 = String.Empty
                                ' The spacing is checked separately from the base frequency of the
                                ' same set. A valid base with an unreadable spacing keeps the base
                                ' and clears only SpaceFreq2.
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY2") + 42, 6).Trim) Then .SpaceFreq2 = Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY2") + 42, 6).Trim Else .SpaceFreq2 = String.Empty
                                ' The choice between the two offset labels is made separately for
                                ' each set. Set 1 can be found under one spelling and set 2 under
                                ' the other in the same report.
                                If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL2") + 46, 3).Trim) Then
                                    .OffsetChan2 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL2") + 46, 3).Trim
                                ElseIf IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 2") + 46, 3).Trim) Then
                                    .OffsetChan2 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 2") + 46, 3).Trim
                                Else
                                    .OffsetChan2 = String.Empty
                                End If
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 3") + 42, 9).Trim) Then .BaseFreq3 = Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 3") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .BaseFreq3 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY3") + 42, 6).Trim) Then .SpaceFreq3 = Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY3") + 42, 6).Trim Else .SpaceFreq3 = String.Empty
                                ' As for sets 1 and 2, a numeric first read wins even if the
                                ' spaced label would give a different value. The spaced label is
                                ' searched only when the first read fails the check.
                                If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL3") + 46, 3).Trim) Then
                                    .OffsetChan3 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL3") + 46, 3).Trim
                                ElseIf IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 3") + 46, 3).Trim) Then
                                    .OffsetChan3 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 3") + 46, 3).Trim
                                Else
                                    .OffsetChan3 = String.Empty
                                End If
                            ' EDACS types read Emergency and the ID format instead of Sbit,
                            ' EndCode and CCPlan. AFS is taken from the EDCSIDFORM entry.
                            Case "EDACS WIDE", "EDACS NARROW", "EDACS SCAT"
                                ' EDACS reads Delay, ActivityID and ICall with the same keyword
                                ' lookups as the Motorola branches. Sbit, EndCode, CCPlan, the
                                ' fleet map and every frequency field keep their previous values.
                                .Delay = ValidationDelay(GetRadioData(InStr1(i), "DELAY", 3))
                                .ActivityID = ValidateVar(GetRadioData(InStr1(i), "ACTIVITY", 3), "ON")
                                .ICall = ValidationICall(GetRadioData(InStr1(i), "ICALL", 3))
                                ' Emergency is set only in the EDACS branches of the keyword
                                ' models. The BC780XLT block never assigns it.
                                .Emergency = ValidateVar(GetRadioData(InStr1(i), "EMERGENCY", 3), "ON")
                                ' AFS is read under the keyword EDCSIDFORM, not AFS. It is
                                ' assigned only in EDACS branches, so a bank that changes from
                                ' EDACS to another type keeps its last AFS value.
                                .AFS = ValidateVar(GetRadioData(InStr1(i), "EDCSIDFORM", 3), "AFS")
                            ' On this model LT reads only Delay and ActivityID.
                            Case "LT"
                                ' Unlike the EDACS branch, LT here skips ICall. Every other field,
                                ' including Sbit, EndCode, CCPlan and the frequencies, keeps what
                                ' the bank held.
                                .Delay = ValidationDelay(GetRadioData(InStr1(i), "DELAY", 3))
                                .ActivityID = ValidateVar(GetRadioData(InStr1(i), "ACTIVITY", 3), "ON")
                        End Select
                    End With
                Next
            ' BC296D uses the same keyword report as BC250D, but its Type 2 names include / P25.
            ' It also adds two custom types with up to six frequency sets.
            Case RadioType.BC296D
                ' BC296D banks are looped over with the same range and indexing as BC250D. A trunk
                ' type without / P25 in its name, such as MOTOROLA TYPE 2 800, matches no Case in
                ' this block and changes only TrunkType.
                For i = z1 To z2
                    With TBS(i)
                        .TrunkType = ValidationTrunkType(GetRadioData(InStr1(i), "TRUNKTYPE", 3))
                        ' As on BC250D, a missing trunk type is stored as OFF, and OFF has no
                        ' branch on this model either.
                        If .TrunkType = String.Empty Then .TrunkType = "OFF"
                        Select Case .TrunkType
                            ' This Type 1 branch matches the BC250D one line for line. It reads
                            ' six keyword options, then the fleet map, and for CUSTOM it reads
                            ' eight block sizes 52 columns after each BLOCK label.
                            Case "MOTOROLA TYPE 1"
                                .Delay = ValidationDelay(GetRadioData(InStr1(i), "DELAY", 3))
                                .ActivityID = ValidateVar(GetRadioData(InStr1(i), "ACTIVITY", 3), "ON")
                                .ICall = ValidationICall(GetRadioData(InStr1(i), "ICALL", 3))
                                .Sbit = ValidateVar(GetRadioData(InStr1(i), "SBIT", 3), "ON")
                                .EndCode = ValidateVar(GetRadioData(InStr1(i), "ENDCODE", 3), "DETECT")
                                .CCPlan = ValidationCCPlan(GetRadioData(InStr1(i), "CCPLAN", 3))
                                ' Sixteen characters are taken, and USER CUSTOM uses 11 of them.
                                ' Any non-space text in the 5 columns after it stays in FleetMap
                                ' after trimming and stops the match with CUSTOM on the next line.
                                .FleetMap = Mid(InStr1(i), InStr(InStr1(i), "SELECT FLEET MAP") + 42, 16).Replace("USER", "").Trim
                                ' As on BC250D, a preset fleet map leaves all eight BlockSize
                                ' fields holding their earlier values.
                                If .FleetMap = "CUSTOM" Then
                                    ' BLOCK 0 goes to BlockSize1 here as well. With BLOCK 0 at
                                    ' column 250, the size is taken from columns 302 and 303.
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 0") + 52, 2).Trim) Then .BlockSize1 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 0") + 52, 2).Trim Else .BlockSize1 = String.Empty
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 1") + 52, 2).Trim) Then .BlockSize2 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 1") + 52, 2).Trim Else .BlockSize2 = String.Empty
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 2") + 52, 2).Trim) Then .BlockSize3 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 2") + 52, 2).Trim Else .BlockSize3 = String.Empty
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 3") + 52, 2).Trim) Then .BlockSize4 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 3") + 52, 2).Trim Else .BlockSize4 = String.Empty
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 4") + 52, 2).Trim) Then .BlockSize5 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 4") + 52, 2).Trim Else .BlockSize5 = String.Empty
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 5") + 52, 2).Trim) Then .BlockSize6 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 5") + 52, 2).Trim Else .BlockSize6 = String.Empty
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 6") + 52, 2).Trim) Then .BlockSize7 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 6") + 52, 2).Trim Else .BlockSize7 = String.Empty
                                    ' All eight sizes are read again each time the fleet map reads
                                    ' CUSTOM. A size missing from the report is therefore cleared
                                    ' rather than kept.
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 7") + 52, 2).Trim) Then .BlockSize8 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 7") + 52, 2).Trim Else .BlockSize8 = String.Empty
                                End If
                            ' These trunk-type names differ from the BC250D and BC785D ones. The
                            ' Case text must match what ValidationTrunkType returns for this
                            ' model.
                            Case "MOTOROLA TYPE 2 / P25 800", "MOTOROLA TYPE 2 / P25 900"
                                ' The / P25 800 and 900 types read the same six keyword options as
                                ' Type 1. They read no fleet map and no frequencies.
                                .Delay = ValidationDelay(GetRadioData(InStr1(i), "DELAY", 3))
                                .ActivityID = ValidateVar(GetRadioData(InStr1(i), "ACTIVITY", 3), "ON")
                                .ICall = ValidationICall(GetRadioData(InStr1(i), "ICALL", 3))
                                .Sbit = ValidateVar(GetRadioData(InStr1(i), "SBIT", 3), "ON")
                                .EndCode = ValidateVar(GetRadioData(InStr1(i), "ENDCODE", 3), "DETECT")
                                .CCPlan = ValidationCCPlan(GetRadioData(InStr1(i), "CCPLAN", 3))
                            ' The / P25 VHF and UHF types read the same five options and three
                            ' frequency sets as the BC250D VHF/UHF branch. They use the same
                            ' offsets and the same fallback between the two offset-label
                            ' spellings.
                            Case "MOTOROLA TYPE 2 / P25 VHF", "MOTOROLA TYPE 2 / P25 UHF"
                                .Delay = ValidationDelay(GetRadioData(InStr1(i), "DELAY", 3))
                                .ActivityID = ValidateVar(GetRadioData(InStr1(i), "ACTIVITY", 3), "ON")
                                .ICall = ValidationICall(GetRadioData(InStr1(i), "ICALL", 3))
                                .Sbit = ValidateVar(GetRadioData(InStr1(i), "SBIT", 3), "ON")
                                .EndCode = ValidateVar(GetRadioData(InStr1(i), "ENDCODE", 3), "DETECT")
                                ' With BASE FREQUENCY 1 at column 120, the base frequency is read
                                ' from columns 162 to 170. It is stored trimmed, with 0000.0000
                                ' shortened.
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 1") + 42, 9).Trim) Then .BaseFreq1 = Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 1") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .BaseFreq1 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY1") + 42, 6).Trim) Then .SpaceFreq1 = Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY1") + 42, 6).Trim Else .SpaceFreq1 = String.Empty
                                If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL1") + 46, 3).Trim) Then
                                    .OffsetChan1 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL1") + 46, 3).Trim
                                ElseIf IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 1") + 46, 3).Trim) Then
                                    .OffsetChan1 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 1") + 46, 3).Trim
                                Else
                                    .OffsetChan1 = String.Empty
                                End If
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 2") + 42, 9).Trim) Then .BaseFreq2 = Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 2") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .BaseFreq2 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY2") + 42, 6).Trim) Then .SpaceFreq2 = Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY2") + 42, 6).Trim Else .SpaceFreq2 = String.Empty
                                If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL2") + 46, 3).Trim) Then
                                    .OffsetChan2 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL2") + 46, 3).Trim
                                ElseIf IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 2") + 46, 3).Trim) Then
                                    .OffsetChan2 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 2") + 46, 3).Trim
                                Else
                                    .OffsetChan2 = String.Empty
                                End If
                                ' Set 3 ends this branch. UpperFreq fields are read only by the
                                ' custom branches, so the non-custom VHF/UHF branches leave all of
                                ' them untouched.
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 3") + 42, 9).Trim) Then .BaseFreq3 = Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 3") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .BaseFreq3 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY3") + 42, 6).Trim) Then .SpaceFreq3 = Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY3") + 42, 6).Trim Else .SpaceFreq3 = String.Empty
                                If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL3") + 46, 3).Trim) Then
                                    .OffsetChan3 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL3") + 46, 3).Trim
                                ElseIf IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 3") + 46, 3).Trim) Then
                                    .OffsetChan3 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 3") + 46, 3).Trim
                                Else
                                    .OffsetChan3 = String.Empty
                                End If
                            ' EDACS on BC296D lists all three variants, SCAT included. It reads
                            ' the same five fields as on BC250D, and Record is not among them.
                            Case "EDACS WIDE", "EDACS NARROW", "EDACS SCAT"
                                .Delay = ValidationDelay(GetRadioData(InStr1(i), "DELAY", 3))
                                .ActivityID = ValidateVar(GetRadioData(InStr1(i), "ACTIVITY", 3), "ON")
                                .ICall = ValidationICall(GetRadioData(InStr1(i), "ICALL", 3))
                                .Emergency = ValidateVar(GetRadioData(InStr1(i), "EMERGENCY", 3), "ON")
                                .AFS = ValidateVar(GetRadioData(InStr1(i), "EDCSIDFORM", 3), "AFS")
                            ' Unlike on BC250D, the LT branch of this model also reads Record. It
                            ' is the only branch for this model that sets Record.
                            Case "LT"
                                .Delay = ValidationDelay(GetRadioData(InStr1(i), "DELAY", 3))
                                ' Record pairs the RECORD text with ON as its second argument.
                                ' Every model uses this pairing for Record, BC780XLT included.
                                .Record = ValidateVar(GetRadioData(InStr1(i), "RECORD", 3), "ON")
                                .ActivityID = ValidateVar(GetRadioData(InStr1(i), "ACTIVITY", 3), "ON")
                            ' Type 1 custom combines the Type 1 fleet-map handling with six sets
                            ' of base, upper and spacing frequency and a signed channel offset.
                            Case "MOTOROLA TYPE 1 CUSTOM"
                                ' Type 1 custom first reads the six keyword options, in the same
                                ' order as plain Type 1.
                                .Delay = ValidationDelay(GetRadioData(InStr1(i), "DELAY", 3))
                                .ActivityID = ValidateVar(GetRadioData(InStr1(i), "ACTIVITY", 3), "ON")
                                .ICall = ValidationICall(GetRadioData(InStr1(i), "ICALL", 3))
                                .Sbit = ValidateVar(GetRadioData(InStr1(i), "SBIT", 3), "ON")
                                .EndCode = ValidateVar(GetRadioData(InStr1(i), "ENDCODE", 3), "DETECT")
                                .CCPlan = ValidationCCPlan(GetRadioData(InStr1(i), "CCPLAN", 3))
                                ' Block sizes are read only when the fleet map itself reads
                                ' CUSTOM. A trunk type that contains the word CUSTOM is not
                                ' enough.
                                .FleetMap = Mid(InStr1(i), InStr(InStr1(i), "SELECT FLEET MAP") + 42, 16).Replace("USER", "").Trim
                                ' The block sizes depend on this test. The frequency sets below
                                ' are read in this branch whatever the fleet map says.
                                If .FleetMap = "CUSTOM" Then
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 0") + 52, 2).Trim) Then .BlockSize1 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 0") + 52, 2).Trim Else .BlockSize1 = String.Empty
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 1") + 52, 2).Trim) Then .BlockSize2 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 1") + 52, 2).Trim Else .BlockSize2 = String.Empty
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 2") + 52, 2).Trim) Then .BlockSize3 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 2") + 52, 2).Trim Else .BlockSize3 = String.Empty
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 3") + 52, 2).Trim) Then .BlockSize4 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 3") + 52, 2).Trim Else .BlockSize4 = String.Empty
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 4") + 52, 2).Trim) Then .BlockSize5 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 4") + 52, 2).Trim Else .BlockSize5 = String.Empty
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 5") + 52, 2).Trim) Then .BlockSize6 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 5") + 52, 2).Trim Else .BlockSize6 = String.Empty
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 6") + 52, 2).Trim) Then .BlockSize7 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 6") + 52, 2).Trim Else .BlockSize7 = String.Empty
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 7") + 52, 2).Trim) Then .BlockSize8 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 7") + 52, 2).Trim Else .BlockSize8 = String.Empty
                                End If
                                ' The six sets are read the same way, with only the digit in each
                                ' label changing. A reading that fails its check clears only that
                                ' one field and leaves the rest of the set untouched.
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 1") + 42, 9).Trim) Then .BaseFreq1 = Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 1") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .BaseFreq1 = String.Empty
                                ' The upper frequency has the same nine-character width and the
                                ' same 0000.0000 shortening as the base frequency. Its label has
                                ' no space before the digit, while the base-frequency label does.
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "UPPER FREQUENCY1") + 42, 9).Trim) Then .UpperFreq1 = Mid(InStr1(i), InStr(InStr1(i), "UPPER FREQUENCY1") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .UpperFreq1 = String.Empty
                                ' SpaceFreq1 sits between UpperFreq1 and OffsetChan1 in each set.
                                ' Its label is 16 characters long, like the base and upper labels,
                                ' so its value also begins after a 26-column gap.
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY1") + 42, 6).Trim) Then .SpaceFreq1 = Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY1") + 42, 6).Trim Else .SpaceFreq1 = String.Empty
                                ' The custom branches read the offset 47 columns after the spaced
                                ' OFFSET CHANNEL label and never try the unspaced form. That is
                                ' one column further on than the Type 2 VHF/UHF branches read from
                                ' the same spaced label.
                                If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 1") + 47, 3).Trim) Then
                                    ' With OFFSET CHANNEL 1 at column 600, the offset is read from
                                    ' columns 647 to 649. It is stored unsigned first, and the
                                    ' polarity test below may then add a sign to it.
                                    .OffsetChan1 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 1") + 47, 3).Trim
                                    ' The sign comes from a separate polarity field: five
                                    ' characters read 43 columns after the OFFSET POLARITY label.
                                    ' A reading of MINUS, in any case, adds a leading minus sign,
                                    ' so an offset of 12 is stored as -12. Any other reading
                                    ' leaves the offset unsigned. The sign is added only after the
                                    ' numeric check passes, and the signed text is not checked
                                    ' again.
                                    If Mid(InStr1(i), InStr(InStr1(i), "OFFSET POLARITY1") + 43, 5).Trim = "MINUS" Then .OffsetChan1 = "-" + .OffsetChan1
                                Else
                                    ' A non-numeric offset is cleared, and the polarity field for
                                    ' that set is not examined at all.
                                    .OffsetChan1 = String.Empty
                                End If
                                ' Set 2 repeats set 1 with every label digit changed to 2. The
                                ' four fields of a set are read independently of each other.
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 2") + 42, 9).Trim) Then .BaseFreq2 = Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 2") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .BaseFreq2 = String.Empty
                                ' UPPER FREQUENCY2 is read just like BASE FREQUENCY 2, as nine
                                ' characters 42 columns after the label. It gets the same
                                ' 0000.0000 shortening.
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "UPPER FREQUENCY2") + 42, 9).Trim) Then .UpperFreq2 = Mid(InStr1(i), InStr(InStr1(i), "UPPER FREQUENCY2") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .UpperFreq2 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY2") + 42, 6).Trim) Then .SpaceFreq2 = Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY2") + 42, 6).Trim Else .SpaceFreq2 = String.Empty
                                If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 2") + 47, 3).Trim) Then
                                    .OffsetChan2 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 2") + 47, 3).Trim
                                    ' The polarity label is 16 characters long, so +43 leaves a
                                    ' 27-column gap, and OFFSET POLARITY2 at column 800 gives
                                    ' columns 843 to 847. If that label is missing, InStr returns
                                    ' 0 and columns 43 to 47 of the report decide the sign.
                                    If Mid(InStr1(i), InStr(InStr1(i), "OFFSET POLARITY2") + 43, 5).Trim = "MINUS" Then .OffsetChan2 = "-" + .OffsetChan2
                                Else
                                    .OffsetChan2 = String.Empty
                                End If
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 3") + 42, 9).Trim) Then .BaseFreq3 = Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 3") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .BaseFreq3 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "UPPER FREQUENCY3") + 42, 9).Trim) Then .UpperFreq3 = Mid(InStr1(i), InStr(InStr1(i), "UPPER FREQUENCY3") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .UpperFreq3 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY3") + 42, 6).Trim) Then .SpaceFreq3 = Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY3") + 42, 6).Trim Else .SpaceFreq3 = String.Empty
                                If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 3") + 47, 3).Trim) Then
                                    .OffsetChan3 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 3") + 47, 3).Trim
                                    ' The sign is added as text, so an offset of 5 with MINUS
                                    ' becomes -5, and a three-digit offset becomes four characters
                                    ' long.
                                    If Mid(InStr1(i), InStr(InStr1(i), "OFFSET POLARITY3") + 43, 5).Trim = "MINUS" Then .OffsetChan3 = "-" + .OffsetChan3
                                Else
                                    .OffsetChan3 = String.Empty
                                End If
                                ' Sets 4 to 6 exist only in the custom branches. The non-custom
                                ' VHF/UHF branches stop at set 3.
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 4") + 42, 9).Trim) Then .BaseFreq4 = Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 4") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .BaseFreq4 = String.Empty
                                ' UPPER FREQUENCY4 is searched from the start of the report, like
                                ' every other label. Its value does not depend on where set 3 was
                                ' found.
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "UPPER FREQUENCY4") + 42, 9).Trim) Then .UpperFreq4 = Mid(InStr1(i), InStr(InStr1(i), "UPPER FREQUENCY4") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .UpperFreq4 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY4") + 42, 6).Trim) Then .SpaceFreq4 = Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY4") + 42, 6).Trim Else .SpaceFreq4 = String.Empty
                                ' Set 4 uses the same +47 offset and polarity handling as sets 1
                                ' to 3. If its label is missing, columns 47 to 49 of the report
                                ' are tested.
                                If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 4") + 47, 3).Trim) Then
                                    .OffsetChan4 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 4") + 47, 3).Trim
                                    If Mid(InStr1(i), InStr(InStr1(i), "OFFSET POLARITY4") + 43, 5).Trim = "MINUS" Then .OffsetChan4 = "-" + .OffsetChan4
                                Else
                                    .OffsetChan4 = String.Empty
                                End If
                                ' With BASE FREQUENCY 5 at column 1500, the base frequency is read
                                ' from columns 1542 to 1550.
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 5") + 42, 9).Trim) Then .BaseFreq5 = Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 5") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .BaseFreq5 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "UPPER FREQUENCY5") + 42, 9).Trim) Then .UpperFreq5 = Mid(InStr1(i), InStr(InStr1(i), "UPPER FREQUENCY5") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .UpperFreq5 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY5") + 42, 6).Trim) Then .SpaceFreq5 = Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY5") + 42, 6).Trim Else .SpaceFreq5 = String.Empty
                                If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 5") + 47, 3).Trim) Then
                                    .OffsetChan5 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 5") + 47, 3).Trim
                                    If Mid(InStr1(i), InStr(InStr1(i), "OFFSET POLARITY5") + 43, 5).Trim = "MINUS" Then .OffsetChan5 = "-" + .OffsetChan5
                                Else
                                    .OffsetChan5 = String.Empty
                                End If
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 6") + 42, 9).Trim) Then .BaseFreq6 = Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 6") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .BaseFreq6 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "UPPER FREQUENCY6") + 42, 9).Trim) Then .UpperFreq6 = Mid(InStr1(i), InStr(InStr1(i), "UPPER FREQUENCY6") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .UpperFreq6 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY6") + 42, 6).Trim) Then .SpaceFreq6 = Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY6") + 42, 6).Trim Else .SpaceFreq6 = String.Empty
                                If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 6") + 47, 3).Trim) Then
                                    .OffsetChan6 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 6") + 47, 3).Trim
                                    If Mid(InStr1(i), InStr(InStr1(i), "OFFSET POLARITY6") + 43, 5).Trim = "MINUS" Then .OffsetChan6 = "-" + .OffsetChan6
                                Else
                                    ' Set 6 ends the Type 1 custom branch. An unreadable offset
                                    ' for set 6 clears only OffsetChan6.
                                    .OffsetChan6 = String.Empty
                                End If
                            ' Type 2 custom reads the same six signed frequency sets as Type 1
                            ' custom, but no fleet map. FleetMap and the block sizes keep their
                            ' previous values.
                            Case "MOTOROLA TYPE 2 CUSTOM"
                                ' Type 2 custom reads the same six keyword options first, in the
                                ' same order as Type 1 custom. It never searches for SELECT FLEET
                                ' MAP.
                                .Delay = ValidationDelay(GetRadioData(InStr1(i), "DELAY", 3))
                                .ActivityID = ValidateVar(GetRadioData(InStr1(i), "ACTIVITY", 3), "ON")
                                .ICall = ValidationICall(GetRadioData(InStr1(i), "ICALL", 3))
                                .Sbit = ValidateVar(GetRadioData(InStr1(i), "SBIT", 3), "ON")
                                .EndCode = ValidateVar(GetRadioData(InStr1(i), "ENDCODE", 3), "DETECT")
                                ' CCPlan is read here, unlike in the plain VHF/UHF Type 2
                                ' branches, which never assign it.
                                .CCPlan = ValidationCCPlan(GetRadioData(InStr1(i), "CCPLAN", 3))
                                ' From here on, the branch matches the frequency part of Type 1
                                ' custom set by set. A change to a label, offset or width there
                                ' must also be made here and in both BC796D custom branches.
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 1") + 42, 9).Trim) Then .BaseFreq1 = Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 1") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .BaseFreq1 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "UPPER FREQUENCY1") + 42, 9).Trim) Then .UpperFreq1 = Mid(InStr1(i), InStr(InStr1(i), "UPPER FREQUENCY1") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .UpperFreq1 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY1") + 42, 6).Trim) Then .SpaceFreq1 = Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY1") + 42, 6).Trim Else .SpaceFreq1 = String.Empty
                                If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 1") + 47, 3).Trim) Then
                                    .OffsetChan1 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 1") + 47, 3).Trim
                                    ' For set 1, an offset of 7 with a MINUS polarity is stored as
                                    ' -7.
                                    If Mid(InStr1(i), InStr(InStr1(i), "OFFSET POLARITY1") + 43, 5).Trim = "MINUS" Then .OffsetChan1 = "-" + .OffsetChan1
                                Else
                                    .OffsetChan1 = String.Empty
                                End If
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 2") + 42, 9).Trim) Then .BaseFreq2 = Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 2") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .BaseFreq2 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "UPPER FREQUENCY2") + 42, 9).Trim) Then .UpperFreq2 = Mid(InStr1(i), InStr(InStr1(i), "UPPER FREQUENCY2") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .UpperFreq2 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY2") + 42, 6).Trim) Then .SpaceFreq2 = Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY2") + 42, 6).Trim Else .SpaceFreq2 = String.Empty
                                If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 2") + 47, 3).Trim) Then
                                    .OffsetChan2 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 2") + 47, 3).Trim
                                    If Mid(InStr1(i), InStr(InStr1(i), "OFFSET POLARITY2") + 43, 5).Trim = "MINUS" Then .OffsetChan2 = "-" + .OffsetChan2
                                Else
                                    .OffsetChan2 = String.Empty
                                End If
                                ' With BASE FREQUENCY 3 at column 1000, the base frequency is read
                                ' from columns 1042 to 1050.
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 3") + 42, 9).Trim) Then .BaseFreq3 = Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 3") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .BaseFreq3 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "UPPER FREQUENCY3") + 42, 9).Trim) Then .UpperFreq3 = Mid(InStr1(i), InStr(InStr1(i), "UPPER FREQUENCY3") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .UpperFreq3 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY3") + 42, 6).Trim) Then .SpaceFreq3 = Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY3") + 42, 6).Trim Else .SpaceFreq3 = String.Empty
                                If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 3") + 47, 3).Trim) Then
                                    .OffsetChan3 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 3") + 47, 3).Trim
                                    If Mid(InStr1(i), InStr(InStr1(i), "OFFSET POLARITY3") + 43, 5).Trim = "MINUS" Then .OffsetChan3 = "-" + .OffsetChan3
                                Else
                                    .OffsetChan3 = String.Empty
                                End If
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 4") + 42, 9).Trim) Then .BaseFreq4 = Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 4") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .BaseFreq4 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "UPPER FREQUENCY4") + 42, 9).Trim) Then .UpperFreq4 = Mid(InStr1(i), InStr(InStr1(i), "UPPER FREQUENCY4") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .UpperFreq4 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY4") + 42, 6).Trim) Then .SpaceFreq4 = Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY4") + 42, 6).Trim Else .SpaceFreq4 = String.Empty
                                ' The set 4 offset is read 47 columns after the spaced label, and
                                ' it is signed only if that text passes IsNumericStr.
                                If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 4") + 47, 3).Trim) Then
                                    .OffsetChan4 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 4") + 47, 3).Trim
                                    If Mid(InStr1(i), InStr(InStr1(i), "OFFSET POLARITY4") + 43, 5).Trim = "MINUS" Then .OffsetChan4 = "-" + .OffsetChan4
                                Else
                                    .OffsetChan4 = String.Empty
                                End If
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 5") + 42, 9).Trim) Then .BaseFreq5 = Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 5") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .BaseFreq5 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "UPPER FREQUENCY5") + 42, 9).Trim) Then .UpperFreq5 = Mid(InStr1(i), InStr(InStr1(i), "UPPER FREQUENCY5") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .UpperFreq5 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY5") + 42, 6).Trim) Then .SpaceFreq5 = Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY5") + 42, 6).Trim Else .SpaceFreq5 = String.Empty
                                If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 5") + 47, 3).Trim) Then
                                    .OffsetChan5 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 5") + 47, 3).Trim
                                    ' The set 5 polarity is read only when the set 5 offset was
                                    ' numeric. Any reading other than MINUS leaves the digits
                                    ' unsigned.
                                    If Mid(InStr1(i), InStr(InStr1(i), "OFFSET POLARITY5") + 43, 5).Trim = "MINUS" Then .OffsetChan5 = "-" + .OffsetChan5
                                Else
                                    .OffsetChan5 = String.Empty
                                End If
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 6") + 42, 9).Trim) Then .BaseFreq6 = Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 6") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .BaseFreq6 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "UPPER FREQUENCY6") + 42, 9).Trim) Then .UpperFreq6 = Mid(InStr1(i), InStr(InStr1(i), "UPPER FREQUENCY6") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .UpperFreq6 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY6") + 42, 6).Trim) Then .SpaceFreq6 = Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY6") + 42, 6).Trim Else .SpaceFreq6 = String.Empty
                                If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 6") + 47, 3).Trim) Then
                                    .OffsetChan6 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 6") + 47, 3).Trim
                                    ' The set 6 sign test is the last read in this branch.
                                    If Mid(InStr1(i), InStr(InStr1(i), "OFFSET POLARITY6") + 43, 5).Trim = "MINUS" Then .OffsetChan6 = "-" + .OffsetChan6
                                Else
                                    .OffsetChan6 = String.Empty
                                End If
                        End Select
                    End With
                Next
            ' BC780XLT reports are parsed by fixed column, by distance from a label, or by
            ' distance from the end of the text, not through GetRadioData except for CCPlan. Any
            ' shift in the report layout means changing the numbers below.
            Case RadioType.BC780XLT
                ' BC780XLT banks are looped over the same way. None of this model's branches sets
                ' ActivityID or Emergency, so those fields keep their values for every trunk type.
                For i = z1 To z2
                    With TBS(i)
                        ' This model's report is read by position rather than by keyword. The raw
                        ' trunk type is the 13 characters from column 19 with trailing spaces
                        ' removed. The Case labels below compare against what ValidationTrunkType
                        ' returns, not against these 13 characters. Unlike the other models, an
                        ' empty result is not replaced with OFF here.
                        .TrunkType = ValidationTrunkType(Mid(InStr1(i), 19, 13).TrimEnd)
                        ' No OFF default is applied, so an empty validated trunk type is stored as
                        ' empty and matches none of the Cases below. For such a bank only
                        ' TrunkType changes.
                        Select Case .TrunkType
                            ' Type 1 on this model chooses between two layouts, based on the
                            ' fleet-map text at column 63.
                            Case "MOTOROLA TYPE 1"
                                ' The fleet map is the 11 characters from column 63. USER CUSTOM
                                ' becomes CUSTOM here, just as in the keyword layouts.
                                .FleetMap = Mid(InStr1(i), 63, 11).Replace("USER", "").Trim
                                ' This test reads the raw column text, not FleetMap, so it still
                                ' sees PRESET or USER CUSTOM before USER is removed. With PRESET,
                                ' the five options are at fixed columns 111, 160, 209, 258 and
                                ' 307, which are 49 apart, with widths 11, 3, 4, 3 and 6. If the
                                ' field is neither PRESET nor USER CUSTOM, only TrunkType and
                                ' FleetMap change.
                                If Mid(InStr1(i), 63, 6) = "PRESET" Then
                                    ' In the PRESET layout, Delay is the 11 characters at columns
                                    ' 111 to 121. They are passed to ValidationDelay as cut, with
                                    ' no trimming.
                                    .Delay = ValidationDelay(Mid(InStr1(i), 111, 11))
                                    ' Record covers columns 160 to 162 and ICall columns 209 to
                                    ' 212. Each slice is passed to its validator untrimmed.
                                    .Record = ValidateVar(Mid(InStr1(i), 160, 3), "ON")
                                    .ICall = ValidationICall(Mid(InStr1(i), 209, 4))
                                    ' Sbit covers columns 258 to 260 and EndCode columns 307 to
                                    ' 312. These start columns are fixed and positive, so a short
                                    ' report makes Mid return a shorter or empty string here
                                    ' rather than throw.
                                    .Sbit = ValidateVar(Mid(InStr1(i), 258, 3), "ON")
                                    .EndCode = ValidateVar(Mid(InStr1(i), 307, 6), "DETECT")
                                    ' CCPlan is the only value looked up by keyword in this
                                    ' otherwise fixed-column branch. The USER CUSTOM branch below
                                    ' never sets CCPlan, so there it keeps its previous value.
                                    .CCPlan = ValidationCCPlan(GetRadioData(InStr1(i), "CCPLAN", 3))
                                ElseIf Mid(InStr1(i), 63, 11) = "USER CUSTOM" Then
                                    ' With a custom fleet map the options sit at different places,
                                    ' so they are found from the first RECORD in the text: 45, 94,
                                    ' 143, 192 and 241 columns after it, again 49 apart. If RECORD
                                    ' starts at column 200, Delay is read from 245, Record from
                                    ' 294, ICall from 343, Sbit from 392 and EndCode from 441.
                                    ' Every field in this branch depends on that one match.
                                    Dim recordPos As Integer = InStr(InStr1(i), "RECORD")
                                    ' If no RECORD text is present, recordPos is 0. Delay is then
                                    ' read from columns 45 to 55, and the other four fields from
                                    ' columns 94, 143, 192 and 241.
                                    .Delay = ValidationDelay(Mid(InStr1(i), recordPos + 45, 11))
                                    .Record = ValidateVar(Mid(InStr1(i), recordPos + 94, 3), "ON")
                                    .ICall = ValidationICall(Mid(InStr1(i), recordPos + 143, 4))
                                    .Sbit = ValidateVar(Mid(InStr1(i), recordPos + 192, 3), "ON")
                                    .EndCode = ValidateVar(Mid(InStr1(i), recordPos + 241, 6), "DETECT")
                                    ' In this layout a block size is read 53 columns after the
                                    ' start of its BLOCK label, one more than the other models
                                    ' use. BLOCK 0 still goes to BlockSize1.
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 0") + 53, 2).Trim) Then .BlockSize1 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 0") + 53, 2).Trim Else .BlockSize1 = String.Empty
                                    ' With BLOCK 1 at column 600, the size is read from columns
                                    ' 653 and 654, leaving a 46-column gap after the 7-character
                                    ' label.
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 1") + 53, 2).Trim) Then .BlockSize2 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 1") + 53, 2).Trim Else .BlockSize2 = String.Empty
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 2") + 53, 2).Trim) Then .BlockSize3 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 2") + 53, 2).Trim Else .BlockSize3 = String.Empty
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 3") + 53, 2).Trim) Then .BlockSize4 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 3") + 53, 2).Trim Else .BlockSize4 = String.Empty
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 4") + 53, 2).Trim) Then .BlockSize5 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 4") + 53, 2).Trim Else .BlockSize5 = String.Empty
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 5") + 53, 2).Trim) Then .BlockSize6 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 5") + 53, 2).Trim Else .BlockSize6 = String.Empty
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 6") + 53, 2).Trim) Then .BlockSize7 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 6") + 53, 2).Trim Else .BlockSize7 = String.Empty
                                    ' A missing BLOCK label makes InStr return 0, so columns 53
                                    ' and 54 of the report are tested instead.
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 7") + 53, 2).Trim) Then .BlockSize8 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 7") + 53, 2).Trim Else .BlockSize8 = String.Empty
                                End If
                            ' 800 and 900 share one fixed-column layout on this model. FleetMap,
                            ' the block sizes and every frequency field keep their previous
                            ' values.
                            Case "MOTOROLA TYPE 2 800", "MOTOROLA TYPE 2 900"
                                ' The Type 2 800/900 options are at fixed columns 64, 113, 162,
                                ' 211, 260 and 309, which are 49 apart. CCPlan is five characters
                                ' wide. No frequencies are read for these bands, so any earlier
                                ' base, spacing and offset values stay.
                                .Delay = ValidationDelay(Mid(InStr1(i), 64, 11))
                                ' Record is read from columns 113 to 115, the same range that
                                ' EDACS and LT use for Record on this model.
                                .Record = ValidateVar(Mid(InStr1(i), 113, 3), "ON")
                                .ICall = ValidationICall(Mid(InStr1(i), 162, 4))
                                .Sbit = ValidateVar(Mid(InStr1(i), 211, 3), "ON")
                                .EndCode = ValidateVar(Mid(InStr1(i), 260, 6), "DETECT")
                                ' CCPlan comes from fixed columns 309 to 313 here. The Type 1
                                ' PRESET branch finds it by keyword instead.
                                .CCPlan = ValidationCCPlan(Mid(InStr1(i), 309, 5))
                            ' VHF and UHF share one layout. The options are counted back from the
                            ' end of the report, and the frequencies are found by label.
                            Case "MOTOROLA TYPE 2 VHF", "MOTOROLA TYPE 2 UHF"
                                ' These five fields are found by counting back from the end of the
                                ' report, not from a label or a fixed column, so any text added
                                ' after them moves all five. The start positions are Length-232,
                                ' -183, -134, -86 and -37, which are gaps of 49, 49, 48 and 49.
                                ' For a 500-character report, Delay is read from column 268 to
                                ' 278, Record from 317, ICall from 366, Sbit from 414 and EndCode
                                ' from 463. A report shorter than 233 characters gives a start of
                                ' zero or less, and Mid then throws ArgumentException.
                                .Delay = ValidationDelay(Mid(InStr1(i), InStr1(i).Length - 232, 11))
                                ' Record is three characters from Length-183, so for a
                                ' 400-character report it covers columns 217 to 219.
                                .Record = ValidateVar(Mid(InStr1(i), InStr1(i).Length - 183, 3), "ON")
                                ' ICall is four characters from Length-134, so for a 400-character
                                ' report it covers columns 266 to 269. That is the same width as
                                ' the fixed-column ICall reads elsewhere on this model.
                                .ICall = ValidationICall(Mid(InStr1(i), InStr1(i).Length - 134, 4))
                                ' Sbit starts at Length-86, so for a 400-character report it
                                ' covers columns 314 to 316.
                                .Sbit = ValidateVar(Mid(InStr1(i), InStr1(i).Length - 86, 3), "ON")
                                ' EndCode ends at Length-32, so the last 32 characters of the
                                ' report are never read by this branch.
                                .EndCode = ValidateVar(Mid(InStr1(i), InStr1(i).Length - 37, 6), "DETECT")
                                ' Frequency fields in this layout use shorter labels and their own
                                ' offsets. Base and spacing are nine characters read 39 columns
                                ' after BASE FREQ. and SPACE FREQ., and the offset is three
                                ' characters read 42 columns after OFFSET CH. None of them is
                                ' validated or has its zeros shortened, so whatever text is found
                                ' is stored after trimming.
                                .BaseFreq1 = Mid(InStr1(i), InStr(InStr1(i), "BASE FREQ. 1") + 39, 9).Trim
                                ' Spacing is nine characters wide in this layout, compared with
                                ' six in the keyword layouts.
                                .SpaceFreq1 = Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQ. 1") + 39, 9).Trim
                                ' Offsets in this layout are stored unsigned, because no polarity
                                ' field is read.
                                .OffsetChan1 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CH. 1") + 42, 3).Trim
                                ' BASE FREQ. 2 is 12 characters long, so +39 leaves a 27-column
                                ' gap, and a label at column 700 gives columns 739 to 747. A
                                ' missing label reads columns 39 to 47 of the report, and that
                                ' text is stored because nothing validates it.
                                .BaseFreq2 = Mid(InStr1(i), InStr(InStr1(i), "BASE FREQ. 2") + 39, 9).Trim
                                ' SPACE FREQ. 2 is 13 characters long, so the same +39 leaves only
                                ' a 26-column gap before the spacing.
                                .SpaceFreq2 = Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQ. 2") + 39, 9).Trim
                                ' OFFSET CH. 2 is 12 characters long, so +42 leaves a 30-column
                                ' gap before the three-character offset.
                                .OffsetChan2 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CH. 2") + 42, 3).Trim
                                .BaseFreq3 = Mid(InStr1(i), InStr(InStr1(i), "BASE FREQ. 3") + 39, 9).Trim
                                .SpaceFreq3 = Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQ. 3") + 39, 9).Trim
                                ' Set 3 ends this branch. This model reads no upper frequencies
                                ' and no sets beyond set 3.
                                .OffsetChan3 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CH. 3") + 42, 3).Trim
                            ' Only the wide and narrow EDACS types are listed for this model. A
                            ' bank whose type validates to EDACS SCAT matches no Case and keeps
                            ' all its other settings.
                            Case "EDACS WIDE", "EDACS NARROW"
                                ' EDACS on this model reads no ActivityID or Emergency, so both
                                ' keep their previous values. Only four fields change here.
                                .Delay = ValidationDelay(Mid(InStr1(i), 64, 11))
                                .Record = ValidateVar(Mid(InStr1(i), 113, 3), "ON")
                                .ICall = ValidationICall(Mid(InStr1(i), 162, 4))
                                ' AFS is read from column 211, the column that holds Sbit in the
                                ' Type 2 800/900 layout. Delay, Record and ICall are also read
                                ' from the same columns as in that layout.
                                .AFS = ValidateVar(Mid(InStr1(i), 211, 3), "AFS")
                            ' LT reads two fields on this model and leaves ICall, Sbit, EndCode
                            ' and AFS as they were.
                            Case "LT"
                                ' LT reads Delay and Record from the same columns as the Type 2
                                ' 800/900 branch.
                                .Delay = ValidationDelay(Mid(InStr1(i), 64, 11))
                                .Record = ValidateVar(Mid(InStr1(i), 113, 3), "ON")
                        End Select
                    End With
                Next
            ' BC785D follows the BC250D keyword layout, trunk-type names and offsets, and reads
            ' Record in every branch.
            Case RadioType.BC785D
                ' BC785D loops like the other keyword models. No Case names a custom type or a /
                ' P25 type, so a bank that validates to one of those changes only TrunkType.
                For i = z1 To z2
                    With TBS(i)
                        .TrunkType = ValidationTrunkType(GetRadioData(InStr1(i), "TRUNKTYPE", 3))
                        If .TrunkType = String.Empty Then .TrunkType = "OFF"
                        Select Case .TrunkType
                            Case "MOTOROLA TYPE 1"
                                .Delay = ValidationDelay(GetRadioData(InStr1(i), "DELAY", 3))
                                ' Record is read by name, like the other keyword options, so its
                                ' position in the report text does not affect the result.
                                .Record = ValidateVar(GetRadioData(InStr1(i), "RECORD", 3), "ON")
                                .ActivityID = ValidateVar(GetRadioData(InStr1(i), "ACTIVITY", 3), "ON")
                                .ICall = ValidationICall(GetRadioData(InStr1(i), "ICALL", 3))
                                .Sbit = ValidateVar(GetRadioData(InStr1(i), "SBIT", 3), "ON")
                                .EndCode = ValidateVar(GetRadioData(InStr1(i), "ENDCODE", 3), "DETECT")
                                .CCPlan = ValidationCCPlan(GetRadioData(InStr1(i), "CCPLAN", 3))
                                ' The fleet-map read matches BC250D: 16 characters at +42 from
                                ' SELECT FLEET MAP, with USER removed and the result trimmed.
                                .FleetMap = Mid(InStr1(i), InStr(InStr1(i), "SELECT FLEET MAP") + 42, 16).Replace("USER", "").Trim
                                If .FleetMap = "CUSTOM" Then
                                    ' BLOCK 0 to BLOCK 7 fill BlockSize1 to BlockSize8 at +52.
                                    ' That is the keyword-layout offset, not the +53 that BC780XLT
                                    ' uses.
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 0") + 52, 2).Trim) Then .BlockSize1 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 0") + 52, 2).Trim Else .BlockSize1 = String.Empty
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 1") + 52, 2).Trim) Then .BlockSize2 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 1") + 52, 2).Trim Else .BlockSize2 = String.Empty
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 2") + 52, 2).Trim) Then .BlockSize3 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 2") + 52, 2).Trim Else .BlockSize3 = String.Empty
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 3") + 52, 2).Trim) Then .BlockSize4 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 3") + 52, 2).Trim Else .BlockSize4 = String.Empty
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 4") + 52, 2).Trim) Then .BlockSize5 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 4") + 52, 2).Trim Else .BlockSize5 = String.Empty
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 5") + 52, 2).Trim) Then .BlockSize6 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 5") + 52, 2).Trim Else .BlockSize6 = String.Empty
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 6") + 52, 2).Trim) Then .BlockSize7 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 6") + 52, 2).Trim Else .BlockSize7 = String.Empty
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 7") + 52, 2).Trim) Then .BlockSize8 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 7") + 52, 2).Trim Else .BlockSize8 = String.Empty
                                End If
                            ' Type 2 800/900 reads seven options here, Record included, and no
                            ' frequencies.
                            Case "MOTOROLA TYPE 2 800", "MOTOROLA TYPE 2 900"
                                .Delay = ValidationDelay(GetRadioData(InStr1(i), "DELAY", 3))
                                .Record = ValidateVar(GetRadioData(InStr1(i), "RECORD", 3), "ON")
                                .ActivityID = ValidateVar(GetRadioData(InStr1(i), "ACTIVITY", 3), "ON")
                                .ICall = ValidationICall(GetRadioData(InStr1(i), "ICALL", 3))
                                .Sbit = ValidateVar(GetRadioData(InStr1(i), "SBIT", 3), "ON")
                                .EndCode = ValidateVar(GetRadioData(InStr1(i), "ENDCODE", 3), "DETECT")
                                .CCPlan = ValidationCCPlan(GetRadioData(InStr1(i), "CCPLAN", 3))
                            ' VHF/UHF reads six options here, Record included, and still no
                            ' CCPlan.
                            Case "MOTOROLA TYPE 2 VHF", "MOTOROLA TYPE 2 UHF"
                                .Delay = ValidationDelay(GetRadioData(InStr1(i), "DELAY", 3))
                                .Record = ValidateVar(GetRadioData(InStr1(i), "RECORD", 3), "ON")
                                .ActivityID = ValidateVar(GetRadioData(InStr1(i), "ACTIVITY", 3), "ON")
                                .ICall = ValidationICall(GetRadioData(InStr1(i), "ICALL", 3))
                                .Sbit = ValidateVar(GetRadioData(InStr1(i), "SBIT", 3), "ON")
                                .EndCode = ValidateVar(GetRadioData(InStr1(i), "ENDCODE", 3), "DETECT")
                                ' This uses the same three-set, unsigned-offset reading as the
                                ' BC250D VHF/UHF branch, including the fallback between the two
                                ' offset-label spellings.
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 1") + 42, 9).Trim) Then .BaseFreq1 = Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 1") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .BaseFreq1 = String.Empty
                                ' With SPACE FREQUENCY1 at column 180, the six characters at
                                ' columns 222 to 227 are checked and stored.
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY1") + 42, 6).Trim) Then .SpaceFreq1 = Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY1") + 42, 6).Trim Else .SpaceFreq1 = String.Empty
                                If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL1") + 46, 3).Trim) Then
                                    .OffsetChan1 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL1") + 46, 3).Trim
                                ElseIf IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 1") + 46, 3).Trim) Then
                                    .OffsetChan1 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 1") + 46, 3).Trim
                                Else
                                    .OffsetChan1 = String.Empty
                                End If
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 2") + 42, 9).Trim) Then .BaseFreq2 = Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 2") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .BaseFreq2 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY2") + 42, 6).Trim) Then .SpaceFreq2 = Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY2") + 42, 6).Trim Else .SpaceFreq2 = String.Empty
                                If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL2") + 46, 3).Trim) Then
                                    .OffsetChan2 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL2") + 46, 3).Trim
                                ElseIf IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 2") + 46, 3).Trim) Then
                                    .OffsetChan2 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 2") + 46, 3).Trim
                                Else
                                    .OffsetChan2 = String.Empty
                                End If
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 3") + 42, 9).Trim) Then .BaseFreq3 = Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 3") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .BaseFreq3 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY3") + 42, 6).Trim) Then .SpaceFreq3 = Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY3") + 42, 6).Trim Else .SpaceFreq3 = String.Empty
                                If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL3") + 46, 3).Trim) Then
                                    .OffsetChan3 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL3") + 46, 3).Trim
                                ElseIf IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 3") + 46, 3).Trim) Then
                                    .OffsetChan3 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 3") + 46, 3).Trim
                                Else
                                    .OffsetChan3 = String.Empty
                                End If
                            ' EDACS reads six fields on this model: the five that BC250D reads,
                            ' plus Record.
                            Case "EDACS WIDE", "EDACS NARROW", "EDACS SCAT"
                                .Delay = ValidationDelay(GetRadioData(InStr1(i), "DELAY", 3))
                                .Record = ValidateVar(GetRadioData(InStr1(i), "RECORD", 3), "ON")
                                .ActivityID = ValidateVar(GetRadioData(InStr1(i), "ACTIVITY", 3), "ON")
                                .ICall = ValidationICall(GetRadioData(InStr1(i), "ICALL", 3))
                                .Emergency = ValidateVar(GetRadioData(InStr1(i), "EMERGENCY", 3), "ON")
                                .AFS = ValidateVar(GetRadioData(InStr1(i), "EDCSIDFORM", 3), "AFS")
                            ' LT reads Delay, Record and ActivityID, the same three fields as the
                            ' BC296D LT branch.
                            Case "LT"
                                .Delay = ValidationDelay(GetRadioData(InStr1(i), "DELAY", 3))
                                .Record = ValidateVar(GetRadioData(InStr1(i), "RECORD", 3), "ON")
                                .ActivityID = ValidateVar(GetRadioData(InStr1(i), "ACTIVITY", 3), "ON")
                        End Select
                    End With
                Next
            ' BC796D follows the BC296D layout, including the / P25 names and both custom types,
            ' and reads Record in every branch.
            Case RadioType.BC796D
                ' Names without / P25, such as MOTOROLA TYPE 2 VHF, match no Case on BC796D and
                ' change only TrunkType.
                For i = z1 To z2
                    With TBS(i)
                        .TrunkType = ValidationTrunkType(GetRadioData(InStr1(i), "TRUNKTYPE", 3))
                        ' As on the other keyword models, an empty trunk type is stored as OFF,
                        ' and OFF selects no branch.
                        If .TrunkType = String.Empty Then .TrunkType = "OFF"
                        Select Case .TrunkType
                            Case "MOTOROLA TYPE 1"
                                .Delay = ValidationDelay(GetRadioData(InStr1(i), "DELAY", 3))
                                .Record = ValidateVar(GetRadioData(InStr1(i), "RECORD", 3), "ON")
                                .ActivityID = ValidateVar(GetRadioData(InStr1(i), "ACTIVITY", 3), "ON")
                                .ICall = ValidationICall(GetRadioData(InStr1(i), "ICALL", 3))
                                .Sbit = ValidateVar(GetRadioData(InStr1(i), "SBIT", 3), "ON")
                                .EndCode = ValidateVar(GetRadioData(InStr1(i), "ENDCODE", 3), "DETECT")
                                .CCPlan = ValidationCCPlan(GetRadioData(InStr1(i), "CCPLAN", 3))
                                ' With the label at column 40, the fleet map is taken from the 16
                                ' characters at columns 82 to 97.
                                .FleetMap = Mid(InStr1(i), InStr(InStr1(i), "SELECT FLEET MAP") + 42, 16).Replace("USER", "").Trim
                                If .FleetMap = "CUSTOM" Then
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 0") + 52, 2).Trim) Then .BlockSize1 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 0") + 52, 2).Trim Else .BlockSize1 = String.Empty
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 1") + 52, 2).Trim) Then .BlockSize2 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 1") + 52, 2).Trim Else .BlockSize2 = String.Empty
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 2") + 52, 2).Trim) Then .BlockSize3 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 2") + 52, 2).Trim Else .BlockSize3 = String.Empty
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 3") + 52, 2).Trim) Then .BlockSize4 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 3") + 52, 2).Trim Else .BlockSize4 = String.Empty
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 4") + 52, 2).Trim) Then .BlockSize5 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 4") + 52, 2).Trim Else .BlockSize5 = String.Empty
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 5") + 52, 2).Trim) Then .BlockSize6 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 5") + 52, 2).Trim Else .BlockSize6 = String.Empty
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 6") + 52, 2).Trim) Then .BlockSize7 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 6") + 52, 2).Trim Else .BlockSize7 = String.Empty
                                    ' BLOCK 7 fills BlockSize8. If the fleet map is not CUSTOM,
                                    ' none of these eight lines run.
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 7") + 52, 2).Trim) Then .BlockSize8 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 7") + 52, 2).Trim Else .BlockSize8 = String.Empty
                                End If
                            ' The / P25 800 and 900 branch reads seven keyword options, Record
                            ' included.
                            Case "MOTOROLA TYPE 2 / P25 800", "MOTOROLA TYPE 2 / P25 900"
                                .Delay = ValidationDelay(GetRadioData(InStr1(i), "DELAY", 3))
                                .Record = ValidateVar(GetRadioData(InStr1(i), "RECORD", 3), "ON")
                                .ActivityID = ValidateVar(GetRadioData(InStr1(i), "ACTIVITY", 3), "ON")
                                .ICall = ValidationICall(GetRadioData(InStr1(i), "ICALL", 3))
                                .Sbit = ValidateVar(GetRadioData(InStr1(i), "SBIT", 3), "ON")
                                .EndCode = ValidateVar(GetRadioData(InStr1(i), "ENDCODE", 3), "DETECT")
                                .CCPlan = ValidationCCPlan(GetRadioData(InStr1(i), "CCPLAN", 3))
                            ' The / P25 VHF and UHF branch reads six options and three frequency
                            ' sets. Its offsets are unsigned and use the two-spelling fallback.
                            Case "MOTOROLA TYPE 2 / P25 VHF", "MOTOROLA TYPE 2 / P25 UHF"
                                .Delay = ValidationDelay(GetRadioData(InStr1(i), "DELAY", 3))
                                .Record = ValidateVar(GetRadioData(InStr1(i), "RECORD", 3), "ON")
                                .ActivityID = ValidateVar(GetRadioData(InStr1(i), "ACTIVITY", 3), "ON")
                                .ICall = ValidationICall(GetRadioData(InStr1(i), "ICALL", 3))
                                .Sbit = ValidateVar(GetRadioData(InStr1(i), "SBIT", 3), "ON")
                                .EndCode = ValidateVar(GetRadioData(InStr1(i), "ENDCODE", 3), "DETECT")
                                ' With BASE FREQUENCY 1 at column 130, the base frequency is read
                                ' from columns 172 to 180.
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 1") + 42, 9).Trim) Then .BaseFreq1 = Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 1") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .BaseFreq1 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY1") + 42, 6).Trim) Then .SpaceFreq1 = Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY1") + 42, 6).Trim Else .SpaceFreq1 = String.Empty
                                If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL1") + 46, 3).Trim) Then
                                    .OffsetChan1 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL1") + 46, 3).Trim
                                ElseIf IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 1") + 46, 3).Trim) Then
                                    .OffsetChan1 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 1") + 46, 3).Trim
                                Else
                                    .OffsetChan1 = String.Empty
                                End If
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 2") + 42, 9).Trim) Then .BaseFreq2 = Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 2") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .BaseFreq2 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY2") + 42, 6).Trim) Then .SpaceFreq2 = Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY2") + 42, 6).Trim Else .SpaceFreq2 = String.Empty
                                If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL2") + 46, 3).Trim) Then
                                    .OffsetChan2 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL2") + 46, 3).Trim
                                ElseIf IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 2") + 46, 3).Trim) Then
                                    .OffsetChan2 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 2") + 46, 3).Trim
                                Else
                                    .OffsetChan2 = String.Empty
                                End If
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 3") + 42, 9).Trim) Then .BaseFreq3 = Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 3") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .BaseFreq3 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY3") + 42, 6).Trim) Then .SpaceFreq3 = Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY3") + 42, 6).Trim Else .SpaceFreq3 = String.Empty
                                ' With the unspaced label at column 900, the set 3 offset is read
                                ' from columns 946 to 948. The spaced label at the same column
                                ' would give the same columns.
                                If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL3") + 46, 3).Trim) Then
                                    .OffsetChan3 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL3") + 46, 3).Trim
                                ElseIf IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 3") + 46, 3).Trim) Then
                                    .OffsetChan3 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 3") + 46, 3).Trim
                                Else
                                    .OffsetChan3 = String.Empty
                                End If
                            ' EDACS reads the same six fields as on BC785D, with all three
                            ' variants included.
                            Case "EDACS WIDE", "EDACS NARROW", "EDACS SCAT"
                                .Delay = ValidationDelay(GetRadioData(InStr1(i), "DELAY", 3))
                                .Record = ValidateVar(GetRadioData(InStr1(i), "RECORD", 3), "ON")
                                .ActivityID = ValidateVar(GetRadioData(InStr1(i), "ACTIVITY", 3), "ON")
                                .ICall = ValidationICall(GetRadioData(InStr1(i), "ICALL", 3))
                                .Emergency = ValidateVar(GetRadioData(InStr1(i), "EMERGENCY", 3), "ON")
                                .AFS = ValidateVar(GetRadioData(InStr1(i), "EDCSIDFORM", 3), "AFS")
                            ' LT reads three fields, as it does on BC296D and BC785D.
                            Case "LT"
                                .Delay = ValidationDelay(GetRadioData(InStr1(i), "DELAY", 3))
                                .Record = ValidateVar(GetRadioData(InStr1(i), "RECORD", 3), "ON")
                                .ActivityID = ValidateVar(GetRadioData(InStr1(i), "ACTIVITY", 3), "ON")
                            ' Type 1 custom reads the fleet map first and then six signed
                            ' frequency sets, as on BC296D, with Record added.
                            Case "MOTOROLA TYPE 1 CUSTOM"
                                ' Type 1 custom reads seven keyword options, then the fleet map,
                                ' then six signed frequency sets.
                                .Delay = ValidationDelay(GetRadioData(InStr1(i), "DELAY", 3))
                                .Record = ValidateVar(GetRadioData(InStr1(i), "RECORD", 3), "ON")
                                .ActivityID = ValidateVar(GetRadioData(InStr1(i), "ACTIVITY", 3), "ON")
                                .ICall = ValidationICall(GetRadioData(InStr1(i), "ICALL", 3))
                                .Sbit = ValidateVar(GetRadioData(InStr1(i), "SBIT", 3), "ON")
                                .EndCode = ValidateVar(GetRadioData(InStr1(i), "ENDCODE", 3), "DETECT")
                                .CCPlan = ValidationCCPlan(GetRadioData(InStr1(i), "CCPLAN", 3))
                                ' If the fleet map is anything other than CUSTOM, the block sizes
                                ' stay as they were, but the frequency sets below are still read.
                                .FleetMap = Mid(InStr1(i), InStr(InStr1(i), "SELECT FLEET MAP") + 42, 16).Replace("USER", "").Trim
                                If .FleetMap = "CUSTOM" Then
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 0") + 52, 2).Trim) Then .BlockSize1 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 0") + 52, 2).Trim Else .BlockSize1 = String.Empty
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 1") + 52, 2).Trim) Then .BlockSize2 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 1") + 52, 2).Trim Else .BlockSize2 = String.Empty
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 2") + 52, 2).Trim) Then .BlockSize3 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 2") + 52, 2).Trim Else .BlockSize3 = String.Empty
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 3") + 52, 2).Trim) Then .BlockSize4 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 3") + 52, 2).Trim Else .BlockSize4 = String.Empty
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 4") + 52, 2).Trim) Then .BlockSize5 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 4") + 52, 2).Trim Else .BlockSize5 = String.Empty
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 5") + 52, 2).Trim) Then .BlockSize6 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 5") + 52, 2).Trim Else .BlockSize6 = String.Empty
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 6") + 52, 2).Trim) Then .BlockSize7 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 6") + 52, 2).Trim Else .BlockSize7 = String.Empty
                                    If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "BLOCK 7") + 52, 2).Trim) Then .BlockSize8 = Mid(InStr1(i), InStr(InStr1(i), "BLOCK 7") + 52, 2).Trim Else .BlockSize8 = String.Empty
                                End If
                                ' The custom frequency reads start here. They are the same lines
                                ' as in the BC296D Type 1 custom branch.
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 1") + 42, 9).Trim) Then .BaseFreq1 = Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 1") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .BaseFreq1 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "UPPER FREQUENCY1") + 42, 9).Trim) Then .UpperFreq1 = Mid(InStr1(i), InStr(InStr1(i), "UPPER FREQUENCY1") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .UpperFreq1 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY1") + 42, 6).Trim) Then .SpaceFreq1 = Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY1") + 42, 6).Trim Else .SpaceFreq1 = String.Empty
                                If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 1") + 47, 3).Trim) Then
                                    .OffsetChan1 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 1") + 47, 3).Trim
                                    ' With OFFSET POLARITY1 at column 640, the polarity is read
                                    ' from columns 683 to 687.
                                    If Mid(InStr1(i), InStr(InStr1(i), "OFFSET POLARITY1") + 43, 5).Trim = "MINUS" Then .OffsetChan1 = "-" + .OffsetChan1
                                Else
                                    .OffsetChan1 = String.Empty
                                End If
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 2") + 42, 9).Trim) Then .BaseFreq2 = Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 2") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .BaseFreq2 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "UPPER FREQUENCY2") + 42, 9).Trim) Then .UpperFreq2 = Mid(InStr1(i), InStr(InStr1(i), "UPPER FREQUENCY2") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .UpperFreq2 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY2") + 42, 6).Trim) Then .SpaceFreq2 = Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY2") + 42, 6).Trim Else .SpaceFreq2 = String.Empty
                                If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 2") + 47, 3).Trim) Then
                                    .OffsetChan2 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 2") + 47, 3).Trim
                                    If Mid(InStr1(i), InStr(InStr1(i), "OFFSET POLARITY2") + 43, 5).Trim = "MINUS" Then .OffsetChan2 = "-" + .OffsetChan2
                                Else
                                    .OffsetChan2 = String.Empty
                                End If
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 3") + 42, 9).Trim) Then .BaseFreq3 = Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 3") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .BaseFreq3 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "UPPER FREQUENCY3") + 42, 9).Trim) Then .UpperFreq3 = Mid(InStr1(i), InStr(InStr1(i), "UPPER FREQUENCY3") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .UpperFreq3 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY3") + 42, 6).Trim) Then .SpaceFreq3 = Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY3") + 42, 6).Trim Else .SpaceFreq3 = String.Empty
                                If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 3") + 47, 3).Trim) Then
                                    .OffsetChan3 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 3") + 47, 3).Trim
                                    If Mid(InStr1(i), InStr(InStr1(i), "OFFSET POLARITY3") + 43, 5).Trim = "MINUS" Then .OffsetChan3 = "-" + .OffsetChan3
                                Else
                                    .OffsetChan3 = String.Empty
                                End If
                                ' With BASE FREQUENCY 4 at column 1200, the base frequency is read
                                ' from columns 1242 to 1250.
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 4") + 42, 9).Trim) Then .BaseFreq4 = Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 4") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .BaseFreq4 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "UPPER FREQUENCY4") + 42, 9).Trim) Then .UpperFreq4 = Mid(InStr1(i), InStr(InStr1(i), "UPPER FREQUENCY4") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .UpperFreq4 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY4") + 42, 6).Trim) Then .SpaceFreq4 = Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY4") + 42, 6).Trim Else .SpaceFreq4 = String.Empty
                                If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 4") + 47, 3).Trim) Then
                                    .OffsetChan4 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 4") + 47, 3).Trim
                                    ' For set 4, an offset of 15 with a MINUS polarity becomes
                                    ' -15.
                                    If Mid(InStr1(i), InStr(InStr1(i), "OFFSET POLARITY4") + 43, 5).Trim = "MINUS" Then .OffsetChan4 = "-" + .OffsetChan4
                                Else
                                    .OffsetChan4 = String.Empty
                                End If
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 5") + 42, 9).Trim) Then .BaseFreq5 = Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 5") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .BaseFreq5 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "UPPER FREQUENCY5") + 42, 9).Trim) Then .UpperFreq5 = Mid(InStr1(i), InStr(InStr1(i), "UPPER FREQUENCY5") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .UpperFreq5 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY5") + 42, 6).Trim) Then .SpaceFreq5 = Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY5") + 42, 6).Trim Else .SpaceFreq5 = String.Empty
                                If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 5") + 47, 3).Trim) Then
                                    .OffsetChan5 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 5") + 47, 3).Trim
                                    ' A numeric set 5 offset is stored first and then signed. If
                                    ' the offset is not numeric, the polarity text is ignored.
                                    If Mid(InStr1(i), InStr(InStr1(i), "OFFSET POLARITY5") + 43, 5).Trim = "MINUS" Then .OffsetChan5 = "-" + .OffsetChan5
                                Else
                                    .OffsetChan5 = String.Empty
                                End If
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 6") + 42, 9).Trim) Then .BaseFreq6 = Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 6") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .BaseFreq6 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "UPPER FREQUENCY6") + 42, 9).Trim) Then .UpperFreq6 = Mid(InStr1(i), InStr(InStr1(i), "UPPER FREQUENCY6") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .UpperFreq6 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY6") + 42, 6).Trim) Then .SpaceFreq6 = Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY6") + 42, 6).Trim Else .SpaceFreq6 = String.Empty
                                If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 6") + 47, 3).Trim) Then
                                    .OffsetChan6 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 6") + 47, 3).Trim
                                    ' The set 6 polarity is the last field this branch reads.
                                    If Mid(InStr1(i), InStr(InStr1(i), "OFFSET POLARITY6") + 43, 5).Trim = "MINUS" Then .OffsetChan6 = "-" + .OffsetChan6
                                Else
                                    .OffsetChan6 = String.Empty
                                End If
                            ' Type 2 custom reads six signed frequency sets and no fleet map, as
                            ' on BC296D, with Record added.
                            Case "MOTOROLA TYPE 2 CUSTOM"
                                ' Type 2 custom reads the same seven options as Type 1 custom,
                                ' then goes straight to the frequency sets.
                                .Delay = ValidationDelay(GetRadioData(InStr1(i), "DELAY", 3))
                                .Record = ValidateVar(GetRadioData(InStr1(i), "RECORD", 3), "ON")
                                .ActivityID = ValidateVar(GetRadioData(InStr1(i), "ACTIVITY", 3), "ON")
                                .ICall = ValidationICall(GetRadioData(InStr1(i), "ICALL", 3))
                                .Sbit = ValidateVar(GetRadioData(InStr1(i), "SBIT", 3), "ON")
                                .EndCode = ValidateVar(GetRadioData(InStr1(i), "ENDCODE", 3), "DETECT")
                                ' CCPlan is read here, as it is in every custom and 800/900
                                ' branch.
                                .CCPlan = ValidationCCPlan(GetRadioData(InStr1(i), "CCPLAN", 3))
                                ' Set 1 begins the frequency sets. From here the lines match the
                                ' Type 1 custom branch above, so any change to a label, offset or
                                ' width has to be made in all four custom branches of BC296D and
                                ' BC796D.
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 1") + 42, 9).Trim) Then .BaseFreq1 = Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 1") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .BaseFreq1 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "UPPER FREQUENCY1") + 42, 9).Trim) Then .UpperFreq1 = Mid(InStr1(i), InStr(InStr1(i), "UPPER FREQUENCY1") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .UpperFreq1 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY1") + 42, 6).Trim) Then .SpaceFreq1 = Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY1") + 42, 6).Trim Else .SpaceFreq1 = String.Empty
                                If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 1") + 47, 3).Trim) Then
                                    .OffsetChan1 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 1") + 47, 3).Trim
                                    If Mid(InStr1(i), InStr(InStr1(i), "OFFSET POLARITY1") + 43, 5).Trim = "MINUS" Then .OffsetChan1 = "-" + .OffsetChan1
                                Else
                                    .OffsetChan1 = String.Empty
                                End If
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 2") + 42, 9).Trim) Then .BaseFreq2 = Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 2") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .BaseFreq2 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "UPPER FREQUENCY2") + 42, 9).Trim) Then .UpperFreq2 = Mid(InStr1(i), InStr(InStr1(i), "UPPER FREQUENCY2") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .UpperFreq2 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY2") + 42, 6).Trim) Then .SpaceFreq2 = Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY2") + 42, 6).Trim Else .SpaceFreq2 = String.Empty
                                If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 2") + 47, 3).Trim) Then
                                    .OffsetChan2 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 2") + 47, 3).Trim
                                    ' With OFFSET POLARITY2 at column 820, the polarity is read
                                    ' from columns 863 to 867.
                                    If Mid(InStr1(i), InStr(InStr1(i), "OFFSET POLARITY2") + 43, 5).Trim = "MINUS" Then .OffsetChan2 = "-" + .OffsetChan2
                                Else
                                    .OffsetChan2 = String.Empty
                                End If
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 3") + 42, 9).Trim) Then .BaseFreq3 = Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 3") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .BaseFreq3 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "UPPER FREQUENCY3") + 42, 9).Trim) Then .UpperFreq3 = Mid(InStr1(i), InStr(InStr1(i), "UPPER FREQUENCY3") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .UpperFreq3 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY3") + 42, 6).Trim) Then .SpaceFreq3 = Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY3") + 42, 6).Trim Else .SpaceFreq3 = String.Empty
                                If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 3") + 47, 3).Trim) Then
                                    .OffsetChan3 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 3") + 47, 3).Trim
                                    If Mid(InStr1(i), InStr(InStr1(i), "OFFSET POLARITY3") + 43, 5).Trim = "MINUS" Then .OffsetChan3 = "-" + .OffsetChan3
                                Else
                                    .OffsetChan3 = String.Empty
                                End If
                                ' Set 4 begins the three sets that only the custom branches read.
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 4") + 42, 9).Trim) Then .BaseFreq4 = Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 4") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .BaseFreq4 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "UPPER FREQUENCY4") + 42, 9).Trim) Then .UpperFreq4 = Mid(InStr1(i), InStr(InStr1(i), "UPPER FREQUENCY4") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .UpperFreq4 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY4") + 42, 6).Trim) Then .SpaceFreq4 = Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY4") + 42, 6).Trim Else .SpaceFreq4 = String.Empty
                                If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 4") + 47, 3).Trim) Then
                                    .OffsetChan4 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 4") + 47, 3).Trim
                                    If Mid(InStr1(i), InStr(InStr1(i), "OFFSET POLARITY4") + 43, 5).Trim = "MINUS" Then .OffsetChan4 = "-" + .OffsetChan4
                                Else
                                    .OffsetChan4 = String.Empty
                                End If
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 5") + 42, 9).Trim) Then .BaseFreq5 = Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 5") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .BaseFreq5 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "UPPER FREQUENCY5") + 42, 9).Trim) Then .UpperFreq5 = Mid(InStr1(i), InStr(InStr1(i), "UPPER FREQUENCY5") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .UpperFreq5 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY5") + 42, 6).Trim) Then .SpaceFreq5 = Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY5") + 42, 6).Trim Else .SpaceFreq5 = String.Empty
                                If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 5") + 47, 3).Trim) Then
                                    .OffsetChan5 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 5") + 47, 3).Trim
                                    If Mid(InStr1(i), InStr(InStr1(i), "OFFSET POLARITY5") + 43, 5).Trim = "MINUS" Then .OffsetChan5 = "-" + .OffsetChan5
                                Else
                                    .OffsetChan5 = String.Empty
                                End If
                                ' With BASE FREQUENCY 6 at column 1600, the base frequency is read
                                ' from columns 1642 to 1650.
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 6") + 42, 9).Trim) Then .BaseFreq6 = Mid(InStr1(i), InStr(InStr1(i), "BASE FREQUENCY 6") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .BaseFreq6 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "UPPER FREQUENCY6") + 42, 9).Trim) Then .UpperFreq6 = Mid(InStr1(i), InStr(InStr1(i), "UPPER FREQUENCY6") + 42, 9).Trim.Replace("0000.0000", "000.0000") Else .UpperFreq6 = String.Empty
                                If IsNumberorPeriodStr(Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY6") + 42, 6).Trim) Then .SpaceFreq6 = Mid(InStr1(i), InStr(InStr1(i), "SPACE FREQUENCY6") + 42, 6).Trim Else .SpaceFreq6 = String.Empty
                                If IsNumericStr(Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 6") + 47, 3).Trim) Then
                                    .OffsetChan6 = Mid(InStr1(i), InStr(InStr1(i), "OFFSET CHANNEL 6") + 47, 3).Trim
                                    ' This is the last sign test in the method. If the range holds
                                    ' another bank, its report is then read from InStr1(i + 1).
                                    If Mid(InStr1(i), InStr(InStr1(i), "OFFSET POLARITY6") + 43, 5).Trim = "MINUS" Then .OffsetChan6 = "-" + .OffsetChan6
                                Else
                                    .OffsetChan6 = String.Empty
                                End If
                        End Select
                    End With
                Next
        End Select
    End Sub


End Class
