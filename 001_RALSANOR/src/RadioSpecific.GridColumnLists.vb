' Builds the column definitions for four grids (history, recorder, UID and FTO) according to the
' scanner model held in _RadioType. SetGridVisibles1 first replaces each shared list with a new
' empty one. A Select Case on the model then fills the lists with GridColumns entries, each made
' from a field key, a header caption, a power-of-two value and, for some entries, a trailing
' False. The model groups reuse the same keys and values but differ in captions, in which entries
' carry False, and in whether the UID and FTO lists get filled at all. The lists are module-level
' state rebuilt from scratch, so _RadioType must be set before the call, and any reference taken
' to an earlier list object still holds the old contents.
Imports System.IO
Imports System.Net.Mail
Imports System.Windows.Forms.VisualStyles
Imports Microsoft.VisualBasic.CompilerServices
Imports System.Net.Http
Imports System.Device.Location

Partial Module RadioSpecific

    ''' <summary>
    ''' Takes no arguments and returns nothing; its whole result is the four rebuilt lists. Within
    ''' one list every entry gets a distinct power of two, so a set of columns can be written as the
    ''' sum of their values and decoded back without ambiguity. For example, in the history list
    ''' Channel 1 + Frequency 4 + Duration 128 = 133, and 133 can only come from those three.
    ''' </summary>
    Public Sub SetGridVisibles1()

        With Main.fMain
            ' All four lists are replaced before the model is examined, so calling this again
            ' after _RadioType changes never mixes entries from two models. A model with no case
            ' below is left with four empty lists rather than null ones.
            HistoryGridColumnsShow = New List(Of GridColumns)()
            RecorderGridColumnsShow = New List(Of GridColumns)()
            UIDGridColumnsShow = New List(Of GridColumns)()
            FTOGridColumnsShow = New List(Of GridColumns)()

            ' There is no Case Else, so an unlisted model adds nothing. VB cases do not fall
            ' through, so the Exit Select at the end of each branch only leaves early and does not
            ' change which entries are added.
            Select Case _RadioType
                Case RadioType.BC250D, RadioType.BC296D, RadioType.BC780XLT, RadioType.BC785D, RadioType.BC796D

                    ' History values double from 1 (2^0) to 4194304 (2^22) across 23 entries, so
                    ' all of them together sum to 8388607 (2^23 − 1). This is the only group where
                    ' Channel is added without False.
                    HistoryGridColumnsShow.Add(New GridColumns("Channel", "Channel", 1))
                    HistoryGridColumnsShow.Add(New GridColumns("TalkGroup", "Talk Group ID", 2))
                    HistoryGridColumnsShow.Add(New GridColumns("Frequency", "Frequency", 4))
                    HistoryGridColumnsShow.Add(New GridColumns("Tone", "Tone", 8))
                    HistoryGridColumnsShow.Add(New GridColumns("Rssi", "RSSI", 16))
                    HistoryGridColumnsShow.Add(New GridColumns("Mod1", "Mod.", 32))
                    HistoryGridColumnsShow.Add(New GridColumns("StartDateTime", "Start Date / Time", 64))
                    HistoryGridColumnsShow.Add(New GridColumns("Duration", "Duration", 128))
                    HistoryGridColumnsShow.Add(New GridColumns("Hits", "Hits", 256))
                    HistoryGridColumnsShow.Add(New GridColumns("SystemTextTag", "Text Tag Line 2", 512))
                    HistoryGridColumnsShow.Add(New GridColumns("ChannelTextTag", "Text Tag Line 1", 1024))
                    ' From here on this group passes False on most of the optional fields,
                    ' including UID, UIDNumber, the three type fields, Group and the battery and
                    ' USB readings. Among the later entries, only EndDateTime and AvgRssi omit it.
                    HistoryGridColumnsShow.Add(New GridColumns("UID", "UID", 2048, False))
                    HistoryGridColumnsShow.Add(New GridColumns("UIDNumber", "UIDNumber", 4096, False))
                    HistoryGridColumnsShow.Add(New GridColumns("EndDateTime", "End Date / Time", 8192))
                    HistoryGridColumnsShow.Add(New GridColumns("SystemType", "System Type", 16384, False))
                    HistoryGridColumnsShow.Add(New GridColumns("DigitalStatus", "Digital Type", 32768, False))
                    HistoryGridColumnsShow.Add(New GridColumns("ServiceType", "Service Type", 65536, False))
                    HistoryGridColumnsShow.Add(New GridColumns("NumberTagTune", "Number Tag Tune", 131072, False))
                    HistoryGridColumnsShow.Add(New GridColumns("GroupTextTag", "Group", 262144, False))
                    HistoryGridColumnsShow.Add(New GridColumns("AvgRssi", "Avg RSSI", 524288))
                    HistoryGridColumnsShow.Add(New GridColumns("BatteryVoltage", "Battery Voltage", 1048576, False))
                    HistoryGridColumnsShow.Add(New GridColumns("BatteryCurrent", "Battery Current", 2097152, False))
                    HistoryGridColumnsShow.Add(New GridColumns("UsbBusVoltage", "USB Voltage", 4194304, False))

                    ' Recorder values restart at 1 and run to 32768 over 16 entries, so the same
                    ' number names different keys in different lists. For example, 4 is Channel
                    ' here but Frequency in the history list.
                    RecorderGridColumnsShow.Add(New GridColumns("Filename", "File Name (Editable)", 1))
                    RecorderGridColumnsShow.Add(New GridColumns("Save", "Save", 2))
                    RecorderGridColumnsShow.Add(New GridColumns("Channel", "Channel", 4))
                    RecorderGridColumnsShow.Add(New GridColumns("TalkGroup", "Talk Group ID", 8))
                    RecorderGridColumnsShow.Add(New GridColumns("Frequency", "Frequency", 16))
                    RecorderGridColumnsShow.Add(New GridColumns("Tone", "Tone", 32))
                    RecorderGridColumnsShow.Add(New GridColumns("Duration", "Duration", 64))
                    RecorderGridColumnsShow.Add(New GridColumns("SystemTextTag", "Text Tag Line 2", 128))
                    RecorderGridColumnsShow.Add(New GridColumns("EndDateTime", "End Date / Time", 256))
                    RecorderGridColumnsShow.Add(New GridColumns("Notes", "Notes", 512))
                    RecorderGridColumnsShow.Add(New GridColumns("StartDateTime", "Start Date / Time", 1024))
                    RecorderGridColumnsShow.Add(New GridColumns("FileExplorer", "File Explorer", 2048))
                    ' UID and UIDNumber are passed False in the recorder list for these models, as
                    ' they are in the history list.
                    RecorderGridColumnsShow.Add(New GridColumns("UID", "UID", 4096, False))
                    RecorderGridColumnsShow.Add(New GridColumns("UIDNumber", "UIDNumber", 8192, False))
                    RecorderGridColumnsShow.Add(New GridColumns("ChannelTextTag", "Text Tag Line 1", 16384))
                    RecorderGridColumnsShow.Add(New GridColumns("GroupTextTag", "Group", 32768, False))

                    ' Leaves with the UID and FTO lists still empty, so anything reading them for
                    ' these models gets zero entries.
                    Exit Select

                ' Eleven models share one layout. Inner If/ElseIf blocks split them into a group
                ' of four and a group of seven that differ only in whether certain UID and
                ' NumberTagTune entries carry False.
                Case RadioType.BCT15, RadioType.BCT15X, RadioType.BR330T, RadioType.BC346XT, RadioType.BC346XTC, RadioType.BCD325P2, RadioType.BCD396T, RadioType.BCD396XT, RadioType.BCD996T, RadioType.BCD996XT, RadioType.BCD996P2

                    ' Channel is passed False here and in every later group, while the
                    ' ChannelTextTag entry takes the Channel caption instead.
                    HistoryGridColumnsShow.Add(New GridColumns("Channel", "Channel", 1, False))
                    HistoryGridColumnsShow.Add(New GridColumns("TalkGroup", "Talk Group ID", 2))
                    HistoryGridColumnsShow.Add(New GridColumns("Frequency", "Frequency", 4))
                    HistoryGridColumnsShow.Add(New GridColumns("Tone", "Tone", 8))
                    HistoryGridColumnsShow.Add(New GridColumns("Rssi", "RSSI", 16))
                    HistoryGridColumnsShow.Add(New GridColumns("Mod1", "Mod.", 32))
                    HistoryGridColumnsShow.Add(New GridColumns("StartDateTime", "Start Date / Time", 64))
                    HistoryGridColumnsShow.Add(New GridColumns("Duration", "Duration", 128))
                    HistoryGridColumnsShow.Add(New GridColumns("Hits", "Hits", 256))
                    ' For these models the system and channel text tags are captioned System /
                    ' Site and Channel, the same keys the first group captions as text tag lines.
                    HistoryGridColumnsShow.Add(New GridColumns("SystemTextTag", "System / Site", 512))
                    HistoryGridColumnsShow.Add(New GridColumns("ChannelTextTag", "Channel", 1024))

                    ' The four models named here and the seven in the ElseIf together are exactly
                    ' the eleven in the Case, so every model adds one UID entry at 2048 and the
                    ' value sequence has no gap. A model added to the Case but to neither branch
                    ' would get no UID entry, and the history list would jump from 1024 straight
                    ' to 4096.
                    If _RadioType = RadioType.BCD996T OrElse _RadioType = RadioType.BCT15 OrElse _RadioType = RadioType.BCD396T OrElse _RadioType = RadioType.BR330T Then
                        HistoryGridColumnsShow.Add(New GridColumns("UID", "UID", 2048, False))
                    ElseIf _RadioType = RadioType.BC346XT OrElse _RadioType = RadioType.BC346XTC OrElse _RadioType = RadioType.BCD396XT OrElse _RadioType = RadioType.BCD996XT OrElse _RadioType = RadioType.BCT15X OrElse _RadioType = RadioType.BCD325P2 OrElse _RadioType = RadioType.BCD996P2 Then
                        HistoryGridColumnsShow.Add(New GridColumns("UID", "UID", 2048))
                    End If

                    ' UIDNumber, SystemType, DigitalStatus and ServiceType get False for all
                    ' eleven models, regardless of the four/seven split.
                    HistoryGridColumnsShow.Add(New GridColumns("UIDNumber", "UIDNumber", 4096, False))
                    HistoryGridColumnsShow.Add(New GridColumns("EndDateTime", "End Date / Time", 8192))
                    HistoryGridColumnsShow.Add(New GridColumns("SystemType", "System Type", 16384, False))
                    HistoryGridColumnsShow.Add(New GridColumns("DigitalStatus", "Digital Type", 32768, False))
                    HistoryGridColumnsShow.Add(New GridColumns("ServiceType", "Service Type", 65536, False))

                    ' Same four-versus-seven split as the UID entry above, applied to
                    ' NumberTagTune at 131072. Both branches must keep matching the Case list, or
                    ' the entry drops out for the unmatched model.
                    If _RadioType = RadioType.BCD996T OrElse _RadioType = RadioType.BCT15 OrElse _RadioType = RadioType.BCD396T OrElse _RadioType = RadioType.BR330T Then
                        HistoryGridColumnsShow.Add(New GridColumns("NumberTagTune", "Number Tag Tune", 131072, False))
                    ElseIf _RadioType = RadioType.BC346XT OrElse _RadioType = RadioType.BC346XTC OrElse _RadioType = RadioType.BCD396XT OrElse _RadioType = RadioType.BCD996XT OrElse _RadioType = RadioType.BCT15X OrElse _RadioType = RadioType.BCD325P2 OrElse _RadioType = RadioType.BCD996P2 Then
                        HistoryGridColumnsShow.Add(New GridColumns("NumberTagTune", "Number Tag Tune", 131072))
                    End If

                    ' Group is added without False for all eleven models, whereas the first group
                    ' passes False on the same key.
                    HistoryGridColumnsShow.Add(New GridColumns("GroupTextTag", "Group", 262144))
                    HistoryGridColumnsShow.Add(New GridColumns("AvgRssi", "Avg RSSI", 524288))
                    HistoryGridColumnsShow.Add(New GridColumns("BatteryVoltage", "Battery Voltage", 1048576, False))
                    HistoryGridColumnsShow.Add(New GridColumns("BatteryCurrent", "Battery Current", 2097152, False))
                    HistoryGridColumnsShow.Add(New GridColumns("UsbBusVoltage", "USB Voltage", 4194304, False))

                    ' The recorder layout keeps the first group's keys and values, but passes
                    ' False on Channel and uses the System / Site and Channel captions.
                    RecorderGridColumnsShow.Add(New GridColumns("Filename", "File Name (Editable)", 1))
                    RecorderGridColumnsShow.Add(New GridColumns("Save", "Save", 2))
                    RecorderGridColumnsShow.Add(New GridColumns("Channel", "Channel", 4, False))
                    RecorderGridColumnsShow.Add(New GridColumns("TalkGroup", "Talk Group ID", 8))
                    RecorderGridColumnsShow.Add(New GridColumns("Frequency", "Frequency", 16))
                    RecorderGridColumnsShow.Add(New GridColumns("Tone", "Tone", 32))
                    RecorderGridColumnsShow.Add(New GridColumns("Duration", "Duration", 64))
                    RecorderGridColumnsShow.Add(New GridColumns("SystemTextTag", "System / Site", 128))
                    RecorderGridColumnsShow.Add(New GridColumns("EndDateTime", "End Date / Time", 256))
                    RecorderGridColumnsShow.Add(New GridColumns("Notes", "Notes", 512))
                    RecorderGridColumnsShow.Add(New GridColumns("StartDateTime", "Start Date / Time", 1024))
                    RecorderGridColumnsShow.Add(New GridColumns("FileExplorer", "File Explorer", 2048))

                    ' Recorder UID follows the same four/seven split as the history UID entry. It
                    ' sits at 4096 here because recorder values are numbered separately from
                    ' history values.
                    If _RadioType = RadioType.BCD996T OrElse _RadioType = RadioType.BCT15 OrElse _RadioType = RadioType.BCD396T OrElse _RadioType = RadioType.BR330T Then
                        RecorderGridColumnsShow.Add(New GridColumns("UID", "UID", 4096, False))
                    ElseIf _RadioType = RadioType.BC346XT OrElse _RadioType = RadioType.BC346XTC OrElse _RadioType = RadioType.BCD396XT OrElse _RadioType = RadioType.BCD996XT OrElse _RadioType = RadioType.BCT15X OrElse _RadioType = RadioType.BCD325P2 OrElse _RadioType = RadioType.BCD996P2 Then
                        RecorderGridColumnsShow.Add(New GridColumns("UID", "UID", 4096))
                    End If

                    RecorderGridColumnsShow.Add(New GridColumns("UIDNumber", "UIDNumber", 8192, False))
                    RecorderGridColumnsShow.Add(New GridColumns("ChannelTextTag", "Channel", 16384))
                    RecorderGridColumnsShow.Add(New GridColumns("GroupTextTag", "Group", 32768))

                    ' The UID list gets sixteen entries valued 1 to 32768, and both UIDAfter and
                    ' Filename are captioned as editable.
                    UIDGridColumnsShow.Add(New GridColumns("UIDBefore", "UID Before Lookup", 1))
                    UIDGridColumnsShow.Add(New GridColumns("UIDAfter", "UID After Lookup (Editable)", 2))
                    ' UIDNumber is captioned UID # in this list and passed False only in this
                    ' group; the two later groups that fill the UID list omit False on it.
                    UIDGridColumnsShow.Add(New GridColumns("UIDNumber", "UID #", 4, False))
                    UIDGridColumnsShow.Add(New GridColumns("TalkGroup", "Talk Group ID", 8))
                    UIDGridColumnsShow.Add(New GridColumns("Hits", "Hits", 16))
                    UIDGridColumnsShow.Add(New GridColumns("Duration", "Duration", 32))
                    ' System is passed False in the UID list for every group that fills it.
                    UIDGridColumnsShow.Add(New GridColumns("System", "System", 64, False))
                    UIDGridColumnsShow.Add(New GridColumns("StartDateTime", "Start Date / Time", 128))
                    UIDGridColumnsShow.Add(New GridColumns("EndDateTime", "End Date / Time", 256))
                    UIDGridColumnsShow.Add(New GridColumns("SystemTextTag", "System / Site", 512))
                    UIDGridColumnsShow.Add(New GridColumns("Frequency", "Frequency", 1024))
                    UIDGridColumnsShow.Add(New GridColumns("ChannelTextTag", "Channel", 2048))
                    UIDGridColumnsShow.Add(New GridColumns("GroupTextTag", "Group", 4096))
                    UIDGridColumnsShow.Add(New GridColumns("Filename", "File Name (Editable)", 8192))
                    UIDGridColumnsShow.Add(New GridColumns("Save", "Save", 16384))
                    UIDGridColumnsShow.Add(New GridColumns("FileExplorer", "FileExplorer", 32768))

                    ' The FTO list is the same eight entries, valued 1 to 128, in every group that
                    ' fills it. The first group is the only one that leaves it empty.
                    FTOGridColumnsShow.Add(New GridColumns("Name", "Name", 1))
                    FTOGridColumnsShow.Add(New GridColumns("Frequency", "Frequency", 2))
                    FTOGridColumnsShow.Add(New GridColumns("ToneA", "ToneA", 4))
                    FTOGridColumnsShow.Add(New GridColumns("ToneB", "ToneB", 8))
                    FTOGridColumnsShow.Add(New GridColumns("Hits", "Hits", 16))
                    FTOGridColumnsShow.Add(New GridColumns("Duration", "Duration", 32))
                    FTOGridColumnsShow.Add(New GridColumns("StartDateTime", "Start Date / Time", 64))
                    FTOGridColumnsShow.Add(New GridColumns("EndDateTime", "End Date / Time", 128))
                    Exit Select

                ' Two models. Compared with the eleven-model group, System Type, Digital Type,
                ' Service Type, Number Tag Tune and UID are added without False, and the captions
                ' read Favorite / System / Site and Department.
                Case RadioType.BCD536HP, RadioType.UBCD536PT

                    HistoryGridColumnsShow.Add(New GridColumns("Channel", "Channel", 1, False))
                    HistoryGridColumnsShow.Add(New GridColumns("TalkGroup", "Talk Group ID", 2))
                    HistoryGridColumnsShow.Add(New GridColumns("Frequency", "Frequency", 4))
                    HistoryGridColumnsShow.Add(New GridColumns("Tone", "Tone", 8))
                    HistoryGridColumnsShow.Add(New GridColumns("Rssi", "RSSI", 16))
                    HistoryGridColumnsShow.Add(New GridColumns("Mod1", "Mod.", 32))
                    HistoryGridColumnsShow.Add(New GridColumns("StartDateTime", "Start Date / Time", 64))
                    HistoryGridColumnsShow.Add(New GridColumns("Duration", "Duration", 128))
                    HistoryGridColumnsShow.Add(New GridColumns("Hits", "Hits", 256))
                    HistoryGridColumnsShow.Add(New GridColumns("SystemTextTag", "Favorite / System / Site", 512))
                    HistoryGridColumnsShow.Add(New GridColumns("ChannelTextTag", "Channel", 1024))
                    HistoryGridColumnsShow.Add(New GridColumns("UID", "UID", 2048))
                    HistoryGridColumnsShow.Add(New GridColumns("UIDNumber", "UIDNumber", 4096, False))
                    HistoryGridColumnsShow.Add(New GridColumns("EndDateTime", "End Date / Time", 8192))
                    HistoryGridColumnsShow.Add(New GridColumns("SystemType", "System Type", 16384))
                    HistoryGridColumnsShow.Add(New GridColumns("DigitalStatus", "Digital Type", 32768))
                    HistoryGridColumnsShow.Add(New GridColumns("ServiceType", "Service Type", 65536))
                    HistoryGridColumnsShow.Add(New GridColumns("NumberTagTune", "Number Tag Tune", 131072))
                    HistoryGridColumnsShow.Add(New GridColumns("GroupTextTag", "Department", 262144))
                    HistoryGridColumnsShow.Add(New GridColumns("AvgRssi", "Avg RSSI", 524288))
                    ' All three power readings get False here, and they are added in value order
                    ' 1048576, 2097152, 4194304. The next group adds the same three in a different
                    ' order.
                    HistoryGridColumnsShow.Add(New GridColumns("BatteryVoltage", "Battery Voltage", 1048576, False))
                    HistoryGridColumnsShow.Add(New GridColumns("BatteryCurrent", "Battery Current", 2097152, False))
                    HistoryGridColumnsShow.Add(New GridColumns("UsbBusVoltage", "USB Voltage", 4194304, False))

                    RecorderGridColumnsShow.Add(New GridColumns("Filename", "File Name (Editable)", 1))
                    RecorderGridColumnsShow.Add(New GridColumns("Save", "Save", 2))
                    RecorderGridColumnsShow.Add(New GridColumns("Channel", "Channel", 4, False))
                    RecorderGridColumnsShow.Add(New GridColumns("TalkGroup", "Talk Group ID", 8))
                    RecorderGridColumnsShow.Add(New GridColumns("Frequency", "Frequency", 16))
                    RecorderGridColumnsShow.Add(New GridColumns("Tone", "Tone", 32))
                    RecorderGridColumnsShow.Add(New GridColumns("Duration", "Duration", 64))
                    RecorderGridColumnsShow.Add(New GridColumns("SystemTextTag", "Favorite / System / Site", 128))
                    RecorderGridColumnsShow.Add(New GridColumns("EndDateTime", "End Date / Time", 256))
                    RecorderGridColumnsShow.Add(New GridColumns("Notes", "Notes", 512))
                    RecorderGridColumnsShow.Add(New GridColumns("StartDateTime", "Start Date / Time", 1024))
                    RecorderGridColumnsShow.Add(New GridColumns("FileExplorer", "File Explorer", 2048))
                    ' Recorder UID omits False for both models, matching the history entry.
                    RecorderGridColumnsShow.Add(New GridColumns("UID", "UID", 4096))
                    RecorderGridColumnsShow.Add(New GridColumns("UIDNumber", "UIDNumber", 8192, False))
                    RecorderGridColumnsShow.Add(New GridColumns("ChannelTextTag", "Channel", 16384))
                    RecorderGridColumnsShow.Add(New GridColumns("GroupTextTag", "Department", 32768))

                    UIDGridColumnsShow.Add(New GridColumns("UIDBefore", "UID Before Lookup", 1))
                    UIDGridColumnsShow.Add(New GridColumns("UIDAfter", "UID After Lookup (Editable)", 2))
                    ' UIDNumber omits False here, unlike the eleven-model group, which passes
                    ' False on the same entry.
                    UIDGridColumnsShow.Add(New GridColumns("UIDNumber", "UID #", 4))
                    UIDGridColumnsShow.Add(New GridColumns("TalkGroup", "Talk Group ID", 8))
                    UIDGridColumnsShow.Add(New GridColumns("Hits", "Hits", 16))
                    UIDGridColumnsShow.Add(New GridColumns("Duration", "Duration", 32))
                    UIDGridColumnsShow.Add(New GridColumns("System", "System", 64, False))
                    UIDGridColumnsShow.Add(New GridColumns("StartDateTime", "Start Date / Time", 128))
                    UIDGridColumnsShow.Add(New GridColumns("EndDateTime", "End Date / Time", 256))
                    UIDGridColumnsShow.Add(New GridColumns("SystemTextTag", "Favorite / System / Site", 512))
                    UIDGridColumnsShow.Add(New GridColumns("Frequency", "Frequency", 1024))
                    UIDGridColumnsShow.Add(New GridColumns("ChannelTextTag", "Channel", 2048))
                    UIDGridColumnsShow.Add(New GridColumns("GroupTextTag", "Department", 4096))
                    UIDGridColumnsShow.Add(New GridColumns("Filename", "File Name (Editable)", 8192))
                    UIDGridColumnsShow.Add(New GridColumns("Save", "Save", 16384))
                    UIDGridColumnsShow.Add(New GridColumns("FileExplorer", "FileExplorer", 32768))

                    FTOGridColumnsShow.Add(New GridColumns("Name", "Name", 1))
                    FTOGridColumnsShow.Add(New GridColumns("Frequency", "Frequency", 2))
                    FTOGridColumnsShow.Add(New GridColumns("ToneA", "ToneA", 4))
                    FTOGridColumnsShow.Add(New GridColumns("ToneB", "ToneB", 8))
                    FTOGridColumnsShow.Add(New GridColumns("Hits", "Hits", 16))
                    FTOGridColumnsShow.Add(New GridColumns("Duration", "Duration", 32))
                    FTOGridColumnsShow.Add(New GridColumns("StartDateTime", "Start Date / Time", 64))
                    FTOGridColumnsShow.Add(New GridColumns("EndDateTime", "End Date / Time", 128))
                    Exit Select

                ' Nine models. The history, recorder, UID and FTO entries match the previous group
                ' except for the battery and USB readings, which vary by model below.
                Case RadioType.BCD436HP, RadioType.SDS100, RadioType.SDS150, RadioType.SDS200, RadioType.SDS100E, RadioType.SDS200E, RadioType.UBCD3600XLT, RadioType.USDS100, RadioType.UBCD436PT

                    HistoryGridColumnsShow.Add(New GridColumns("Channel", "Channel", 1, False))
                    HistoryGridColumnsShow.Add(New GridColumns("TalkGroup", "Talk Group ID", 2))
                    HistoryGridColumnsShow.Add(New GridColumns("Frequency", "Frequency", 4))
                    HistoryGridColumnsShow.Add(New GridColumns("Tone", "Tone", 8))
                    HistoryGridColumnsShow.Add(New GridColumns("Rssi", "RSSI", 16))
                    HistoryGridColumnsShow.Add(New GridColumns("Mod1", "Mod.", 32))
                    HistoryGridColumnsShow.Add(New GridColumns("StartDateTime", "Start Date / Time", 64))
                    HistoryGridColumnsShow.Add(New GridColumns("Duration", "Duration", 128))
                    HistoryGridColumnsShow.Add(New GridColumns("Hits", "Hits", 256))
                    HistoryGridColumnsShow.Add(New GridColumns("SystemTextTag", "Favorite / System / Site", 512))
                    HistoryGridColumnsShow.Add(New GridColumns("ChannelTextTag", "Channel", 1024))
                    ' UID and the three type fields omit False for all nine models, as in the
                    ' previous group.
                    HistoryGridColumnsShow.Add(New GridColumns("UID", "UID", 2048))
                    HistoryGridColumnsShow.Add(New GridColumns("UIDNumber", "UIDNumber", 4096, False))
                    HistoryGridColumnsShow.Add(New GridColumns("EndDateTime", "End Date / Time", 8192))
                    HistoryGridColumnsShow.Add(New GridColumns("SystemType", "System Type", 16384))
                    HistoryGridColumnsShow.Add(New GridColumns("DigitalStatus", "Digital Type", 32768))
                    HistoryGridColumnsShow.Add(New GridColumns("ServiceType", "Service Type", 65536))
                    HistoryGridColumnsShow.Add(New GridColumns("NumberTagTune", "Number Tag Tune", 131072))
                    HistoryGridColumnsShow.Add(New GridColumns("GroupTextTag", "Department", 262144))
                    HistoryGridColumnsShow.Add(New GridColumns("AvgRssi", "Avg RSSI", 524288))

                    ' The six models in this inner case get BatteryVoltage and UsbBusVoltage
                    ' without False. The other three in the outer case (SDS200, SDS200E and
                    ' UBCD3600XLT) reach Case Else and get both with False.
                    Select Case _RadioType
                        Case RadioType.BCD436HP, RadioType.SDS100, RadioType.SDS150, RadioType.SDS100E, RadioType.UBCD436PT, RadioType.USDS100
                            HistoryGridColumnsShow.Add(New GridColumns("BatteryVoltage", "Battery Voltage", 1048576))
                            HistoryGridColumnsShow.Add(New GridColumns("UsbBusVoltage", "USB Voltage", 4194304))
                            Exit Select
                        ' Every outer model reaches one of the two inner branches, so both power
                        ' entries are always added, with or without False.
                        Case Else
                            HistoryGridColumnsShow.Add(New GridColumns("BatteryVoltage", "Battery Voltage", 1048576, False))
                            HistoryGridColumnsShow.Add(New GridColumns("UsbBusVoltage", "USB Voltage", 4194304, False))
                            Exit Select
                    End Select

                    ' BatteryCurrent is added after UsbBusVoltage, so in this group a list
                    ' position no longer follows its value. Positions 20, 21 and 22 hold 1048576
                    ' (2^20), 4194304 (2^22) and 2097152 (2^21), so these entries must be matched
                    ' by value rather than by position. Only SDS150 omits False on BatteryCurrent.
                    If _RadioType = RadioType.SDS150 Then
                        HistoryGridColumnsShow.Add(New GridColumns("BatteryCurrent", "Battery Current", 2097152))
                    Else
                        HistoryGridColumnsShow.Add(New GridColumns("BatteryCurrent", "Battery Current", 2097152, False))
                    End If

                    ' The recorder and UID lists below repeat the previous group entry for entry,
                    ' including the Favorite / System / Site and Department captions.
                    RecorderGridColumnsShow.Add(New GridColumns("Filename", "File Name (Editable)", 1))
                    RecorderGridColumnsShow.Add(New GridColumns("Save", "Save", 2))
                    RecorderGridColumnsShow.Add(New GridColumns("Channel", "Channel", 4, False))
                    RecorderGridColumnsShow.Add(New GridColumns("TalkGroup", "Talk Group ID", 8))
                    RecorderGridColumnsShow.Add(New GridColumns("Frequency", "Frequency", 16))
                    RecorderGridColumnsShow.Add(New GridColumns("Tone", "Tone", 32))
                    RecorderGridColumnsShow.Add(New GridColumns("Duration", "Duration", 64))
                    RecorderGridColumnsShow.Add(New GridColumns("SystemTextTag", "Favorite / System / Site", 128))
                    RecorderGridColumnsShow.Add(New GridColumns("EndDateTime", "End Date / Time", 256))
                    RecorderGridColumnsShow.Add(New GridColumns("Notes", "Notes", 512))
                    RecorderGridColumnsShow.Add(New GridColumns("StartDateTime", "Start Date / Time", 1024))
                    RecorderGridColumnsShow.Add(New GridColumns("FileExplorer", "File Explorer", 2048))
                    RecorderGridColumnsShow.Add(New GridColumns("UID", "UID", 4096))
                    RecorderGridColumnsShow.Add(New GridColumns("UIDNumber", "UIDNumber", 8192, False))
                    RecorderGridColumnsShow.Add(New GridColumns("ChannelTextTag", "Channel", 16384))
                    RecorderGridColumnsShow.Add(New GridColumns("GroupTextTag", "Department", 32768))

                    ' As in the previous group, UIDNumber omits False and System carries it.
                    UIDGridColumnsShow.Add(New GridColumns("UIDBefore", "UID Before Lookup", 1))
                    UIDGridColumnsShow.Add(New GridColumns("UIDAfter", "UID After Lookup (Editable)", 2))
                    UIDGridColumnsShow.Add(New GridColumns("UIDNumber", "UID #", 4))
                    UIDGridColumnsShow.Add(New GridColumns("TalkGroup", "Talk Group ID", 8))
                    UIDGridColumnsShow.Add(New GridColumns("Hits", "Hits", 16))
                    UIDGridColumnsShow.Add(New GridColumns("Duration", "Duration", 32))
                    UIDGridColumnsShow.Add(New GridColumns("System", "System", 64, False))
                    UIDGridColumnsShow.Add(New GridColumns("StartDateTime", "Start Date / Time", 128))
                    UIDGridColumnsShow.Add(New GridColumns("EndDateTime", "End Date / Time", 256))
                    UIDGridColumnsShow.Add(New GridColumns("SystemTextTag", "Favorite / System / Site", 512))
                    UIDGridColumnsShow.Add(New GridColumns("Frequency", "Frequency", 1024))
                    UIDGridColumnsShow.Add(New GridColumns("ChannelTextTag", "Channel", 2048))
                    UIDGridColumnsShow.Add(New GridColumns("GroupTextTag", "Department", 4096))
                    UIDGridColumnsShow.Add(New GridColumns("Filename", "File Name (Editable)", 8192))
                    UIDGridColumnsShow.Add(New GridColumns("Save", "Save", 16384))
                    UIDGridColumnsShow.Add(New GridColumns("FileExplorer", "FileExplorer", 32768))

                    FTOGridColumnsShow.Add(New GridColumns("Name", "Name", 1))
                    FTOGridColumnsShow.Add(New GridColumns("Frequency", "Frequency", 2))
                    FTOGridColumnsShow.Add(New GridColumns("ToneA", "ToneA", 4))
                    FTOGridColumnsShow.Add(New GridColumns("ToneB", "ToneB", 8))
                    FTOGridColumnsShow.Add(New GridColumns("Hits", "Hits", 16))
                    FTOGridColumnsShow.Add(New GridColumns("Duration", "Duration", 32))
                    FTOGridColumnsShow.Add(New GridColumns("StartDateTime", "Start Date / Time", 64))
                    FTOGridColumnsShow.Add(New GridColumns("EndDateTime", "End Date / Time", 128))
                    Exit Select

                ' Seven models, split by three inner selects into the four BCD/UBCD DN models and
                ' the three 125/126 models. This group fills history, recorder and FTO but leaves
                ' UIDGridColumnsShow empty.
                Case RadioType.BCD160DN, RadioType.BCD260DN, RadioType.BC125AT, RadioType.UBCD160DN, RadioType.UBCD260DN, RadioType.UBC125XLT, RadioType.UBC126AT

                    HistoryGridColumnsShow.Add(New GridColumns("Channel", "Channel", 1, False))
                    ' The two inner cases together cover all seven outer models, so exactly one
                    ' TalkGroup entry at 2 is always added. Only the 125/126 models get it with
                    ' False.
                    Select Case _RadioType
                        Case RadioType.BCD160DN, RadioType.BCD260DN, RadioType.UBCD160DN, RadioType.UBCD260DN
                            HistoryGridColumnsShow.Add(New GridColumns("TalkGroup", "Talk Group ID", 2))
                            Exit Select
                        Case RadioType.BC125AT, RadioType.UBC125XLT, RadioType.UBC126AT
                            HistoryGridColumnsShow.Add(New GridColumns("TalkGroup", "Talk Group ID", 2, False))
                            Exit Select
                    End Select
                    HistoryGridColumnsShow.Add(New GridColumns("Frequency", "Frequency", 4))
                    HistoryGridColumnsShow.Add(New GridColumns("Tone", "Tone", 8))
                    HistoryGridColumnsShow.Add(New GridColumns("Rssi", "RSSI", 16))
                    HistoryGridColumnsShow.Add(New GridColumns("Mod1", "Mod.", 32))
                    HistoryGridColumnsShow.Add(New GridColumns("StartDateTime", "Start Date / Time", 64))
                    HistoryGridColumnsShow.Add(New GridColumns("Duration", "Duration", 128))
                    HistoryGridColumnsShow.Add(New GridColumns("Hits", "Hits", 256))
                    ' Captions here are System and Channel for the two text tag keys, and further
                    ' down Jump to Channel and Bank for keys that other groups caption
                    ' differently.
                    HistoryGridColumnsShow.Add(New GridColumns("SystemTextTag", "System", 512))
                    HistoryGridColumnsShow.Add(New GridColumns("ChannelTextTag", "Channel", 1024))
                    HistoryGridColumnsShow.Add(New GridColumns("UID", "UID", 2048, False))
                    HistoryGridColumnsShow.Add(New GridColumns("UIDNumber", "UIDNumber", 4096, False))
                    HistoryGridColumnsShow.Add(New GridColumns("EndDateTime", "End Date / Time", 8192))
                    HistoryGridColumnsShow.Add(New GridColumns("SystemType", "System Type", 16384, False))
                    HistoryGridColumnsShow.Add(New GridColumns("DigitalStatus", "Digital Type", 32768, False))
                    HistoryGridColumnsShow.Add(New GridColumns("ServiceType", "Service Type", 65536, False))
                    ' NumberTagTune omits False for all seven models and takes the Jump to Channel
                    ' caption.
                    HistoryGridColumnsShow.Add(New GridColumns("NumberTagTune", "Jump to Channel", 131072))
                    ' The Bank entry follows the same split as TalkGroup, with False only for the
                    ' 125/126 models. Keeping the inner cases complete keeps 262144 present for
                    ' every model.
                    Select Case _RadioType
                        Case RadioType.BCD160DN, RadioType.BCD260DN, RadioType.UBCD160DN, RadioType.UBCD260DN
                            HistoryGridColumnsShow.Add(New GridColumns("GroupTextTag", "Bank", 262144))
                            Exit Select
                        Case RadioType.BC125AT, RadioType.UBC125XLT, RadioType.UBC126AT
                            HistoryGridColumnsShow.Add(New GridColumns("GroupTextTag", "Bank", 262144, False))
                            Exit Select
                    End Select

                    ' AvgRssi omits False, while UID, UIDNumber, the three type fields and all
                    ' three power readings get it for every model in this group. The power
                    ' readings are added in value order.
                    HistoryGridColumnsShow.Add(New GridColumns("AvgRssi", "Avg RSSI", 524288))
                    HistoryGridColumnsShow.Add(New GridColumns("BatteryVoltage", "Battery Voltage", 1048576, False))
                    HistoryGridColumnsShow.Add(New GridColumns("BatteryCurrent", "Battery Current", 2097152, False))
                    HistoryGridColumnsShow.Add(New GridColumns("UsbBusVoltage", "USB Voltage", 4194304, False))

                    ' Recorder entries repeat the history split. TalkGroup at 8 and Bank at 32768
                    ' carry False only for the 125/126 models, and UID and UIDNumber carry it for
                    ' all seven.
                    RecorderGridColumnsShow.Add(New GridColumns("Filename", "File Name (Editable)", 1))
                    RecorderGridColumnsShow.Add(New GridColumns("Save", "Save", 2))
                    RecorderGridColumnsShow.Add(New GridColumns("Channel", "Channel", 4, False))
                    ' Covers the same seven models as the outer case, so the recorder list always
                    ' gets its TalkGroup entry at 8.
                    Select Case _RadioType
                        Case RadioType.BCD160DN, RadioType.BCD260DN, RadioType.UBCD160DN, RadioType.UBCD260DN
                            RecorderGridColumnsShow.Add(New GridColumns("TalkGroup", "Talk Group ID", 8))
                            Exit Select
                        Case RadioType.BC125AT, RadioType.UBC125XLT, RadioType.UBC126AT
                            RecorderGridColumnsShow.Add(New GridColumns("TalkGroup", "Talk Group ID", 8, False))
                            Exit Select
                    End Select
                    RecorderGridColumnsShow.Add(New GridColumns("Frequency", "Frequency", 16))
                    RecorderGridColumnsShow.Add(New GridColumns("Tone", "Tone", 32))
                    RecorderGridColumnsShow.Add(New GridColumns("Duration", "Duration", 64))
                    RecorderGridColumnsShow.Add(New GridColumns("SystemTextTag", "System", 128))
                    RecorderGridColumnsShow.Add(New GridColumns("EndDateTime", "End Date / Time", 256))
                    RecorderGridColumnsShow.Add(New GridColumns("Notes", "Notes", 512))
                    RecorderGridColumnsShow.Add(New GridColumns("StartDateTime", "Start Date / Time", 1024))
                    RecorderGridColumnsShow.Add(New GridColumns("FileExplorer", "File Explorer", 2048))
                    RecorderGridColumnsShow.Add(New GridColumns("UID", "UID", 4096, False))
                    RecorderGridColumnsShow.Add(New GridColumns("UIDNumber", "UIDNumber", 8192, False))
                    RecorderGridColumnsShow.Add(New GridColumns("ChannelTextTag", "Channel", 16384))
                    ' Same complete split for Bank at 32768, so the recorder list ends with 16
                    ' entries valued 1 to 32768 for every model in this group.
                    Select Case _RadioType
                        Case RadioType.BCD160DN, RadioType.BCD260DN, RadioType.UBCD160DN, RadioType.UBCD260DN
                            RecorderGridColumnsShow.Add(New GridColumns("GroupTextTag", "Bank", 32768))
                            Exit Select
                        Case RadioType.BC125AT, RadioType.UBC125XLT, RadioType.UBC126AT
                            RecorderGridColumnsShow.Add(New GridColumns("GroupTextTag", "Bank", 32768, False))
                            Exit Select
                    End Select

                    ' The FTO entries are identical to those of the earlier groups. Since this
                    ' group builds no UID list, these are the last entries added before leaving.
                    FTOGridColumnsShow.Add(New GridColumns("Name", "Name", 1))
                    FTOGridColumnsShow.Add(New GridColumns("Frequency", "Frequency", 2))
                    FTOGridColumnsShow.Add(New GridColumns("ToneA", "ToneA", 4))
                    FTOGridColumnsShow.Add(New GridColumns("ToneB", "ToneB", 8))
                    FTOGridColumnsShow.Add(New GridColumns("Hits", "Hits", 16))
                    FTOGridColumnsShow.Add(New GridColumns("Duration", "Duration", 32))
                    FTOGridColumnsShow.Add(New GridColumns("StartDateTime", "Start Date / Time", 64))
                    FTOGridColumnsShow.Add(New GridColumns("EndDateTime", "End Date / Time", 128))
                    Exit Select
            End Select
        End With
    End Sub


End Module
