' Builds four column-definition lists (history, recorder, UID and FTO grids) that depend on the
' radio model held in _RadioType. Each call throws away the previous lists and refills them. A
' single Select sorts the model into one of four families. Nested checks inside a family then
' change only the Boolean flag or the header text of particular entries. Each entry carries a
' field name, a header, a power-of-two value that is unique within its own list, and a Boolean.
' _RadioType must already hold the current model before this runs, because the lists are filled
' from whatever value it has at that moment.
Partial Module RadioSpecific

    ''' <summary>
    ''' Replaces the four module-level lists rather than returning anything. Every other reader of
    ''' the module sees the new contents once this returns. A model that matches no Case leaves all
    ''' four lists empty.
    ''' </summary>
    Public Sub SetGridVisibles1()
        Dim frm As FrmMain = fMain
        ' A fresh list is created on each run, so calling this twice never doubles the entries.
        ' Code that kept a reference to the old list still holds the old entries, not the new
        ' ones.
        HistoryGridColumnsShow = New List(Of GridColumns)
        RecorderGridColumnsShow = New List(Of GridColumns)
        UIDGridColumnsShow = New List(Of GridColumns)
        FTOGridColumnsShow = New List(Of GridColumns)
        ' The model is tested once at entry. There is no Case Else, so an unlisted radio type
        ' yields four lists with Count = 0, and readers must tolerate empty lists.
        Select Case _RadioType
            Case RadioType.BC250D, RadioType.BC785D, RadioType.BC796D, RadioType.BC296D, RadioType.BC780XLT
                ' History values run 1, 2, 4 … 4194304 (2^0 to 2^22) across 23 entries. Because no
                ' two share a bit, any subset sums to a unique number: Channel + Frequency + Tone
                ' = 1 + 4 + 8 = 13 stands for those three alone. Channel's flag is True only in
                ' this family.
                HistoryGridColumnsShow.Add(New GridColumns("Channel", "Channel", 1, True))
                HistoryGridColumnsShow.Add(New GridColumns("TalkGroup", "Talk Group ID", 2, True))
                HistoryGridColumnsShow.Add(New GridColumns("Frequency", "Frequency", 4, True))
                HistoryGridColumnsShow.Add(New GridColumns("Tone", "Tone", 8, True))
                HistoryGridColumnsShow.Add(New GridColumns("Rssi", "RSSI", 16, True))
                HistoryGridColumnsShow.Add(New GridColumns("Mod1", "Mod.", 32, True))
                HistoryGridColumnsShow.Add(New GridColumns("StartDateTime", "Start Date / Time", 64, True))
                HistoryGridColumnsShow.Add(New GridColumns("Duration", "Duration", 128, True))
                HistoryGridColumnsShow.Add(New GridColumns("Hits", "Hits", 256, True))
                HistoryGridColumnsShow.Add(New GridColumns("SystemTextTag", "Text Tag Line 2", 512, True))
                HistoryGridColumnsShow.Add(New GridColumns("ChannelTextTag", "Text Tag Line 1", 1024, True))
                ' UID, UIDNumber and the system/digital/service fields are False in this family,
                ' while the time and signal fields stay True.
                HistoryGridColumnsShow.Add(New GridColumns("UID", "UID", 2048, False))
                HistoryGridColumnsShow.Add(New GridColumns("UIDNumber", "UIDNumber", 4096, False))
                HistoryGridColumnsShow.Add(New GridColumns("EndDateTime", "End Date / Time", 8192, True))
                HistoryGridColumnsShow.Add(New GridColumns("SystemType", "System Type", 16384, False))
                HistoryGridColumnsShow.Add(New GridColumns("DigitalStatus", "Digital Type", 32768, False))
                HistoryGridColumnsShow.Add(New GridColumns("ServiceType", "Service Type", 65536, False))
                HistoryGridColumnsShow.Add(New GridColumns("NumberTagTune", "Number Tag Tune", 131072, False))
                HistoryGridColumnsShow.Add(New GridColumns("GroupTextTag", "Group", 262144, False))
                HistoryGridColumnsShow.Add(New GridColumns("AvgRssi", "Avg RSSI", 524288, True))
                HistoryGridColumnsShow.Add(New GridColumns("BatteryVoltage", "Battery Voltage", 1048576, False))
                HistoryGridColumnsShow.Add(New GridColumns("BatteryCurrent", "Battery Current", 2097152, False))
                HistoryGridColumnsShow.Add(New GridColumns("UsbBusVoltage", "USB Voltage", 4194304, False))

                ' Recorder numbering restarts at 1 and is assigned in a different order from
                ' History. The same field name carries a different value in each list: Channel is
                ' 1 in History but 4 here, TalkGroup is 2 versus 8. A value therefore only
                ' identifies a column within its own list. The Recorder list has 16 entries, 1
                ' through 32768.
                RecorderGridColumnsShow.Add(New GridColumns("Filename", "File Name (Editable)", 1, True))
                RecorderGridColumnsShow.Add(New GridColumns("Save", "Save", 2, True))
                RecorderGridColumnsShow.Add(New GridColumns("Channel", "Channel", 4, True))
                RecorderGridColumnsShow.Add(New GridColumns("TalkGroup", "Talk Group ID", 8, True))
                RecorderGridColumnsShow.Add(New GridColumns("Frequency", "Frequency", 16, True))
                RecorderGridColumnsShow.Add(New GridColumns("Tone", "Tone", 32, True))
                RecorderGridColumnsShow.Add(New GridColumns("Duration", "Duration", 64, True))
                RecorderGridColumnsShow.Add(New GridColumns("SystemTextTag", "Text Tag Line 2", 128, True))
                RecorderGridColumnsShow.Add(New GridColumns("EndDateTime", "End Date / Time", 256, True))
                RecorderGridColumnsShow.Add(New GridColumns("Notes", "Notes", 512, True))
                RecorderGridColumnsShow.Add(New GridColumns("StartDateTime", "Start Date / Time", 1024, True))
                RecorderGridColumnsShow.Add(New GridColumns("FileExplorer", "File Explorer", 2048, True))
                RecorderGridColumnsShow.Add(New GridColumns("UID", "UID", 4096, False))
                RecorderGridColumnsShow.Add(New GridColumns("UIDNumber", "UIDNumber", 8192, False))
                RecorderGridColumnsShow.Add(New GridColumns("ChannelTextTag", "Text Tag Line 1", 16384, True))
                RecorderGridColumnsShow.Add(New GridColumns("GroupTextTag", "Group", 32768, False))

            ' This family covers eleven models. They share one column set, apart from the UID and
            ' NumberTagTune flags, which the If/ElseIf blocks below set per model. Headers switch
            ' to "System / Site" and "Channel".
            Case RadioType.BCT15, RadioType.BCT15X, RadioType.BR330T, RadioType.BC346XT, RadioType.BC346XTC, RadioType.BCD325P2, RadioType.BCD396T, RadioType.BCD396XT, RadioType.BCD996T, RadioType.BCD996XT, RadioType.BCD996P2
                ' Channel is False here and in every family after this one. Only the first family
                ' sets it True.
                HistoryGridColumnsShow.Add(New GridColumns("Channel", "Channel", 1, False))
                HistoryGridColumnsShow.Add(New GridColumns("TalkGroup", "Talk Group ID", 2, True))
                HistoryGridColumnsShow.Add(New GridColumns("Frequency", "Frequency", 4, True))
                HistoryGridColumnsShow.Add(New GridColumns("Tone", "Tone", 8, True))
                HistoryGridColumnsShow.Add(New GridColumns("Rssi", "RSSI", 16, True))
                HistoryGridColumnsShow.Add(New GridColumns("Mod1", "Mod.", 32, True))
                HistoryGridColumnsShow.Add(New GridColumns("StartDateTime", "Start Date / Time", 64, True))
                HistoryGridColumnsShow.Add(New GridColumns("Duration", "Duration", 128, True))
                HistoryGridColumnsShow.Add(New GridColumns("Hits", "Hits", 256, True))
                HistoryGridColumnsShow.Add(New GridColumns("SystemTextTag", "System / Site", 512, True))
                HistoryGridColumnsShow.Add(New GridColumns("ChannelTextTag", "Channel", 1024, True))
                ' The four models in the If plus the seven in the ElseIf are exactly the eleven of
                ' the outer Case, so exactly one UID entry (2048) is added. A model added to the
                ' outer Case but to neither branch would get no 2048 entry at all, leaving History
                ' with 22 entries and a missing bit.
                If _RadioType = RadioType.BCD996T OrElse _RadioType = RadioType.BCT15 OrElse _RadioType = RadioType.BCD396T OrElse _RadioType = RadioType.BR330T Then
                    HistoryGridColumnsShow.Add(New GridColumns("UID", "UID", 2048, False))
                ElseIf _RadioType = RadioType.BC346XT OrElse _RadioType = RadioType.BC346XTC OrElse _RadioType = RadioType.BCD396XT OrElse _RadioType = RadioType.BCD996XT OrElse _RadioType = RadioType.BCT15X OrElse _RadioType = RadioType.BCD325P2 OrElse _RadioType = RadioType.BCD996P2 Then
                    HistoryGridColumnsShow.Add(New GridColumns("UID", "UID", 2048, True))
                End If
                HistoryGridColumnsShow.Add(New GridColumns("UIDNumber", "UIDNumber", 4096, False))
                HistoryGridColumnsShow.Add(New GridColumns("EndDateTime", "End Date / Time", 8192, True))
                HistoryGridColumnsShow.Add(New GridColumns("SystemType", "System Type", 16384, False))
                HistoryGridColumnsShow.Add(New GridColumns("DigitalStatus", "Digital Type", 32768, False))
                HistoryGridColumnsShow.Add(New GridColumns("ServiceType", "Service Type", 65536, False))
                ' Same four/seven split as for UID, with the same rule: a model must appear in one
                ' branch or value 131072 is skipped. Only the flag differs between the branches.
                If _RadioType = RadioType.BCD996T OrElse _RadioType = RadioType.BCT15 OrElse _RadioType = RadioType.BCD396T OrElse _RadioType = RadioType.BR330T Then
                    HistoryGridColumnsShow.Add(New GridColumns("NumberTagTune", "Number Tag Tune", 131072, False))
                ElseIf _RadioType = RadioType.BC346XT OrElse _RadioType = RadioType.BC346XTC OrElse _RadioType = RadioType.BCD396XT OrElse _RadioType = RadioType.BCD996XT OrElse _RadioType = RadioType.BCT15X OrElse _RadioType = RadioType.BCD325P2 OrElse _RadioType = RadioType.BCD996P2 Then
                    HistoryGridColumnsShow.Add(New GridColumns("NumberTagTune", "Number Tag Tune", 131072, True))
                End If
                ' GroupTextTag is True for all eleven models here, whereas the first family sets
                ' it False.
                HistoryGridColumnsShow.Add(New GridColumns("GroupTextTag", "Group", 262144, True))
                HistoryGridColumnsShow.Add(New GridColumns("AvgRssi", "Avg RSSI", 524288, True))
                HistoryGridColumnsShow.Add(New GridColumns("BatteryVoltage", "Battery Voltage", 1048576, False))
                HistoryGridColumnsShow.Add(New GridColumns("BatteryCurrent", "Battery Current", 2097152, False))
                HistoryGridColumnsShow.Add(New GridColumns("UsbBusVoltage", "USB Voltage", 4194304, False))

                ' The Recorder list mirrors History's choices for this family. Channel is False,
                ' and UID again depends on the four/seven model split below.
                RecorderGridColumnsShow.Add(New GridColumns("Filename", "File Name (Editable)", 1, True))
                RecorderGridColumnsShow.Add(New GridColumns("Save", "Save", 2, True))
                RecorderGridColumnsShow.Add(New GridColumns("Channel", "Channel", 4, False))
                RecorderGridColumnsShow.Add(New GridColumns("TalkGroup", "Talk Group ID", 8, True))
                RecorderGridColumnsShow.Add(New GridColumns("Frequency", "Frequency", 16, True))
                RecorderGridColumnsShow.Add(New GridColumns("Tone", "Tone", 32, True))
                RecorderGridColumnsShow.Add(New GridColumns("Duration", "Duration", 64, True))
                RecorderGridColumnsShow.Add(New GridColumns("SystemTextTag", "System / Site", 128, True))
                RecorderGridColumnsShow.Add(New GridColumns("EndDateTime", "End Date / Time", 256, True))
                RecorderGridColumnsShow.Add(New GridColumns("Notes", "Notes", 512, True))
                RecorderGridColumnsShow.Add(New GridColumns("StartDateTime", "Start Date / Time", 1024, True))
                RecorderGridColumnsShow.Add(New GridColumns("FileExplorer", "File Explorer", 2048, True))
                ' This is the third copy of the four/seven model split. All three copies must list
                ' the same models, or History and Recorder will disagree on the UID flag for a
                ' model.
                If _RadioType = RadioType.BCD996T OrElse _RadioType = RadioType.BCT15 OrElse _RadioType = RadioType.BCD396T OrElse _RadioType = RadioType.BR330T Then
                    RecorderGridColumnsShow.Add(New GridColumns("UID", "UID", 4096, False))
                ElseIf _RadioType = RadioType.BC346XT OrElse _RadioType = RadioType.BC346XTC OrElse _RadioType = RadioType.BCD396XT OrElse _RadioType = RadioType.BCD996XT OrElse _RadioType = RadioType.BCT15X OrElse _RadioType = RadioType.BCD325P2 OrElse _RadioType = RadioType.BCD996P2 Then
                    RecorderGridColumnsShow.Add(New GridColumns("UID", "UID", 4096, True))
                End If
                RecorderGridColumnsShow.Add(New GridColumns("UIDNumber", "UIDNumber", 8192, False))
                RecorderGridColumnsShow.Add(New GridColumns("ChannelTextTag", "Channel", 16384, True))
                RecorderGridColumnsShow.Add(New GridColumns("GroupTextTag", "Group", 32768, True))

                ' The UID list is filled only in this family and the next two. UIDNumber ("UID #")
                ' is False here but True in the two families that follow. The list holds 16
                ' entries with values 1 through 32768.
                UIDGridColumnsShow.Add(New GridColumns("UIDBefore", "UID Before Lookup", 1, True))
                UIDGridColumnsShow.Add(New GridColumns("UIDAfter", "UID After Lookup (Editable)", 2, True))
                UIDGridColumnsShow.Add(New GridColumns("UIDNumber", "UID #", 4, False))
                UIDGridColumnsShow.Add(New GridColumns("TalkGroup", "Talk Group ID", 8, True))
                UIDGridColumnsShow.Add(New GridColumns("Hits", "Hits", 16, True))
                UIDGridColumnsShow.Add(New GridColumns("Duration", "Duration", 32, True))
                ' System is False in every family that fills this list. It is the one UID entry
                ' that never varies.
                UIDGridColumnsShow.Add(New GridColumns("System", "System", 64, False))
                UIDGridColumnsShow.Add(New GridColumns("StartDateTime", "Start Date / Time", 128, True))
                UIDGridColumnsShow.Add(New GridColumns("EndDateTime", "End Date / Time", 256, True))
                UIDGridColumnsShow.Add(New GridColumns("SystemTextTag", "System / Site", 512, True))
                UIDGridColumnsShow.Add(New GridColumns("Frequency", "Frequency", 1024, True))
                UIDGridColumnsShow.Add(New GridColumns("ChannelTextTag", "Channel", 2048, True))
                UIDGridColumnsShow.Add(New GridColumns("GroupTextTag", "Group", 4096, True))
                UIDGridColumnsShow.Add(New GridColumns("Filename", "File Name (Editable)", 8192, True))
                UIDGridColumnsShow.Add(New GridColumns("Save", "Save", 16384, True))
                UIDGridColumnsShow.Add(New GridColumns("FileExplorer", "FileExplorer", 32768, True))

                ' The FTO list is identical in all three families that fill it. It has eight
                ' entries, values 1 through 128, all flagged True, so the sum of every value is
                ' 255.
                FTOGridColumnsShow.Add(New GridColumns("Name", "Name", 1, True))
                FTOGridColumnsShow.Add(New GridColumns("Frequency", "Frequency", 2, True))
                FTOGridColumnsShow.Add(New GridColumns("ToneA", "ToneA", 4, True))
                FTOGridColumnsShow.Add(New GridColumns("ToneB", "ToneB", 8, True))
                FTOGridColumnsShow.Add(New GridColumns("Hits", "Hits", 16, True))
                FTOGridColumnsShow.Add(New GridColumns("Duration", "Duration", 32, True))
                FTOGridColumnsShow.Add(New GridColumns("StartDateTime", "Start Date / Time", 64, True))
                FTOGridColumnsShow.Add(New GridColumns("EndDateTime", "End Date / Time", 128, True))

            ' Two-model family with "Favorite / System / Site" and "Department" headers.
            ' SystemType, DigitalStatus and ServiceType become True here, where the earlier
            ' families set them False.
            Case RadioType.BCD536HP, RadioType.UBCD536PT
                HistoryGridColumnsShow.Add(New GridColumns("Channel", "Channel", 1, False))
                HistoryGridColumnsShow.Add(New GridColumns("TalkGroup", "Talk Group ID", 2, True))
                HistoryGridColumnsShow.Add(New GridColumns("Frequency", "Frequency", 4, True))
                HistoryGridColumnsShow.Add(New GridColumns("Tone", "Tone", 8, True))
                HistoryGridColumnsShow.Add(New GridColumns("Rssi", "RSSI", 16, True))
                HistoryGridColumnsShow.Add(New GridColumns("Mod1", "Mod.", 32, True))
                HistoryGridColumnsShow.Add(New GridColumns("StartDateTime", "Start Date / Time", 64, True))
                HistoryGridColumnsShow.Add(New GridColumns("Duration", "Duration", 128, True))
                HistoryGridColumnsShow.Add(New GridColumns("Hits", "Hits", 256, True))
                HistoryGridColumnsShow.Add(New GridColumns("SystemTextTag", "Favorite / System / Site", 512, True))
                HistoryGridColumnsShow.Add(New GridColumns("ChannelTextTag", "Channel", 1024, True))
                ' UID is True unconditionally in this family, with no per-model split as in the
                ' previous family.
                HistoryGridColumnsShow.Add(New GridColumns("UID", "UID", 2048, True))
                HistoryGridColumnsShow.Add(New GridColumns("UIDNumber", "UIDNumber", 4096, False))
                HistoryGridColumnsShow.Add(New GridColumns("EndDateTime", "End Date / Time", 8192, True))
                HistoryGridColumnsShow.Add(New GridColumns("SystemType", "System Type", 16384, True))
                HistoryGridColumnsShow.Add(New GridColumns("DigitalStatus", "Digital Type", 32768, True))
                HistoryGridColumnsShow.Add(New GridColumns("ServiceType", "Service Type", 65536, True))
                HistoryGridColumnsShow.Add(New GridColumns("NumberTagTune", "Number Tag Tune", 131072, True))
                HistoryGridColumnsShow.Add(New GridColumns("GroupTextTag", "Department", 262144, True))
                HistoryGridColumnsShow.Add(New GridColumns("AvgRssi", "Avg RSSI", 524288, True))
                ' The three power fields are still added, keeping every value up to 4194304
                ' present, but flagged False.
                HistoryGridColumnsShow.Add(New GridColumns("BatteryVoltage", "Battery Voltage", 1048576, False))
                HistoryGridColumnsShow.Add(New GridColumns("BatteryCurrent", "Battery Current", 2097152, False))
                HistoryGridColumnsShow.Add(New GridColumns("UsbBusVoltage", "USB Voltage", 4194304, False))

                RecorderGridColumnsShow.Add(New GridColumns("Filename", "File Name (Editable)", 1, True))
                RecorderGridColumnsShow.Add(New GridColumns("Save", "Save", 2, True))
                RecorderGridColumnsShow.Add(New GridColumns("Channel", "Channel", 4, False))
                RecorderGridColumnsShow.Add(New GridColumns("TalkGroup", "Talk Group ID", 8, True))
                RecorderGridColumnsShow.Add(New GridColumns("Frequency", "Frequency", 16, True))
                RecorderGridColumnsShow.Add(New GridColumns("Tone", "Tone", 32, True))
                RecorderGridColumnsShow.Add(New GridColumns("Duration", "Duration", 64, True))
                RecorderGridColumnsShow.Add(New GridColumns("SystemTextTag", "Favorite / System / Site", 128, True))
                RecorderGridColumnsShow.Add(New GridColumns("EndDateTime", "End Date / Time", 256, True))
                RecorderGridColumnsShow.Add(New GridColumns("Notes", "Notes", 512, True))
                RecorderGridColumnsShow.Add(New GridColumns("StartDateTime", "Start Date / Time", 1024, True))
                RecorderGridColumnsShow.Add(New GridColumns("FileExplorer", "File Explorer", 2048, True))
                RecorderGridColumnsShow.Add(New GridColumns("UID", "UID", 4096, True))
                RecorderGridColumnsShow.Add(New GridColumns("UIDNumber", "UIDNumber", 8192, False))
                RecorderGridColumnsShow.Add(New GridColumns("ChannelTextTag", "Channel", 16384, True))
                RecorderGridColumnsShow.Add(New GridColumns("GroupTextTag", "Department", 32768, True))

                UIDGridColumnsShow.Add(New GridColumns("UIDBefore", "UID Before Lookup", 1, True))
                UIDGridColumnsShow.Add(New GridColumns("UIDAfter", "UID After Lookup (Editable)", 2, True))
                UIDGridColumnsShow.Add(New GridColumns("UIDNumber", "UID #", 4, True))
                UIDGridColumnsShow.Add(New GridColumns("TalkGroup", "Talk Group ID", 8, True))
                UIDGridColumnsShow.Add(New GridColumns("Hits", "Hits", 16, True))
                UIDGridColumnsShow.Add(New GridColumns("Duration", "Duration", 32, True))
                UIDGridColumnsShow.Add(New GridColumns("System", "System", 64, False))
                UIDGridColumnsShow.Add(New GridColumns("StartDateTime", "Start Date / Time", 128, True))
                UIDGridColumnsShow.Add(New GridColumns("EndDateTime", "End Date / Time", 256, True))
                UIDGridColumnsShow.Add(New GridColumns("SystemTextTag", "Favorite / System / Site", 512, True))
                UIDGridColumnsShow.Add(New GridColumns("Frequency", "Frequency", 1024, True))
                UIDGridColumnsShow.Add(New GridColumns("ChannelTextTag", "Channel", 2048, True))
                UIDGridColumnsShow.Add(New GridColumns("GroupTextTag", "Department", 4096, True))
                UIDGridColumnsShow.Add(New GridColumns("Filename", "File Name (Editable)", 8192, True))
                UIDGridColumnsShow.Add(New GridColumns("Save", "Save", 16384, True))
                UIDGridColumnsShow.Add(New GridColumns("FileExplorer", "FileExplorer", 32768, True))

                FTOGridColumnsShow.Add(New GridColumns("Name", "Name", 1, True))
                FTOGridColumnsShow.Add(New GridColumns("Frequency", "Frequency", 2, True))
                FTOGridColumnsShow.Add(New GridColumns("ToneA", "ToneA", 4, True))
                FTOGridColumnsShow.Add(New GridColumns("ToneB", "ToneB", 8, True))
                FTOGridColumnsShow.Add(New GridColumns("Hits", "Hits", 16, True))
                FTOGridColumnsShow.Add(New GridColumns("Duration", "Duration", 32, True))
                FTOGridColumnsShow.Add(New GridColumns("StartDateTime", "Start Date / Time", 64, True))
                FTOGridColumnsShow.Add(New GridColumns("EndDateTime", "End Date / Time", 128, True))

            ' Nine models share the 536-style column set. The only difference is the power fields,
            ' which the nested checks below decide per model.
            Case RadioType.BCD436HP, RadioType.SDS100, RadioType.SDS150, RadioType.SDS200, RadioType.SDS100E, RadioType.SDS200E, RadioType.UBCD3600XLT, RadioType.USDS100, RadioType.UBCD436PT
                HistoryGridColumnsShow.Add(New GridColumns("Channel", "Channel", 1, False))
                HistoryGridColumnsShow.Add(New GridColumns("TalkGroup", "Talk Group ID", 2, True))
                HistoryGridColumnsShow.Add(New GridColumns("Frequency", "Frequency", 4, True))
                HistoryGridColumnsShow.Add(New GridColumns("Tone", "Tone", 8, True))
                HistoryGridColumnsShow.Add(New GridColumns("Rssi", "RSSI", 16, True))
                HistoryGridColumnsShow.Add(New GridColumns("Mod1", "Mod.", 32, True))
                HistoryGridColumnsShow.Add(New GridColumns("StartDateTime", "Start Date / Time", 64, True))
                HistoryGridColumnsShow.Add(New GridColumns("Duration", "Duration", 128, True))
                HistoryGridColumnsShow.Add(New GridColumns("Hits", "Hits", 256, True))
                HistoryGridColumnsShow.Add(New GridColumns("SystemTextTag", "Favorite / System / Site", 512, True))
                HistoryGridColumnsShow.Add(New GridColumns("ChannelTextTag", "Channel", 1024, True))
                HistoryGridColumnsShow.Add(New GridColumns("UID", "UID", 2048, True))
                HistoryGridColumnsShow.Add(New GridColumns("UIDNumber", "UIDNumber", 4096, False))
                HistoryGridColumnsShow.Add(New GridColumns("EndDateTime", "End Date / Time", 8192, True))
                HistoryGridColumnsShow.Add(New GridColumns("SystemType", "System Type", 16384, True))
                HistoryGridColumnsShow.Add(New GridColumns("DigitalStatus", "Digital Type", 32768, True))
                HistoryGridColumnsShow.Add(New GridColumns("ServiceType", "Service Type", 65536, True))
                HistoryGridColumnsShow.Add(New GridColumns("NumberTagTune", "Number Tag Tune", 131072, True))
                HistoryGridColumnsShow.Add(New GridColumns("GroupTextTag", "Department", 262144, True))
                HistoryGridColumnsShow.Add(New GridColumns("AvgRssi", "Avg RSSI", 524288, True))
                ' The six models named here get True for BatteryVoltage and UsbBusVoltage. The
                ' other three models of this family (BCD436HP, UBCD3600XLT, UBCD436PT) fall to
                ' Case Else and get False.
                Select Case _RadioType
                    Case RadioType.SDS100, RadioType.SDS100E, RadioType.SDS150, RadioType.SDS200, RadioType.SDS200E, RadioType.USDS100
                        ' Both voltage entries are added before BatteryCurrent in this family. The
                        ' list order here runs 1048576, 4194304, 2097152, unlike every other
                        ' family. Anything that walks the list by position rather than by value
                        ' sees USB Voltage ahead of Battery Current only for these models.
                        HistoryGridColumnsShow.Add(New GridColumns("BatteryVoltage", "Battery Voltage", 1048576, True))  'SDS200 feature
                        HistoryGridColumnsShow.Add(New GridColumns("UsbBusVoltage", "USB Voltage", 4194304, True))  'SDS200 feature
                    Case Else
                        HistoryGridColumnsShow.Add(New GridColumns("BatteryVoltage", "Battery Voltage", 1048576, False))
                        HistoryGridColumnsShow.Add(New GridColumns("UsbBusVoltage", "USB Voltage", 4194304, False))
                End Select
                ' This is tested separately because SDS150 also takes the True branch above. The
                ' result is that SDS150 is the only model in the whole method with all three power
                ' fields True; every other model gets BatteryCurrent False.
                If _RadioType = RadioType.SDS150 Then
                    HistoryGridColumnsShow.Add(New GridColumns("BatteryCurrent", "Battery Current", 2097152, True))
                Else
                    HistoryGridColumnsShow.Add(New GridColumns("BatteryCurrent", "Battery Current", 2097152, False))
                End If

                ' The Recorder set is the same as in the 536 family, including the "Department"
                ' header and UID True.
                RecorderGridColumnsShow.Add(New GridColumns("Filename", "File Name (Editable)", 1, True))
                RecorderGridColumnsShow.Add(New GridColumns("Save", "Save", 2, True))
                RecorderGridColumnsShow.Add(New GridColumns("Channel", "Channel", 4, False))
                RecorderGridColumnsShow.Add(New GridColumns("TalkGroup", "Talk Group ID", 8, True))
                RecorderGridColumnsShow.Add(New GridColumns("Frequency", "Frequency", 16, True))
                RecorderGridColumnsShow.Add(New GridColumns("Tone", "Tone", 32, True))
                RecorderGridColumnsShow.Add(New GridColumns("Duration", "Duration", 64, True))
                RecorderGridColumnsShow.Add(New GridColumns("SystemTextTag", "Favorite / System / Site", 128, True))
                RecorderGridColumnsShow.Add(New GridColumns("EndDateTime", "End Date / Time", 256, True))
                RecorderGridColumnsShow.Add(New GridColumns("Notes", "Notes", 512, True))
                RecorderGridColumnsShow.Add(New GridColumns("StartDateTime", "Start Date / Time", 1024, True))
                RecorderGridColumnsShow.Add(New GridColumns("FileExplorer", "File Explorer", 2048, True))
                RecorderGridColumnsShow.Add(New GridColumns("UID", "UID", 4096, True))
                RecorderGridColumnsShow.Add(New GridColumns("UIDNumber", "UIDNumber", 8192, False))
                RecorderGridColumnsShow.Add(New GridColumns("ChannelTextTag", "Channel", 16384, True))
                RecorderGridColumnsShow.Add(New GridColumns("GroupTextTag", "Department", 32768, True))

                ' The UID list matches the 536 family, with UIDNumber True and System False.
                UIDGridColumnsShow.Add(New GridColumns("UIDBefore", "UID Before Lookup", 1, True))
                UIDGridColumnsShow.Add(New GridColumns("UIDAfter", "UID After Lookup (Editable)", 2, True))
                UIDGridColumnsShow.Add(New GridColumns("UIDNumber", "UID #", 4, True))
                UIDGridColumnsShow.Add(New GridColumns("TalkGroup", "Talk Group ID", 8, True))
                UIDGridColumnsShow.Add(New GridColumns("Hits", "Hits", 16, True))
                UIDGridColumnsShow.Add(New GridColumns("Duration", "Duration", 32, True))
                UIDGridColumnsShow.Add(New GridColumns("System", "System", 64, False))
                UIDGridColumnsShow.Add(New GridColumns("StartDateTime", "Start Date / Time", 128, True))
                UIDGridColumnsShow.Add(New GridColumns("EndDateTime", "End Date / Time", 256, True))
                UIDGridColumnsShow.Add(New GridColumns("SystemTextTag", "Favorite / System / Site", 512, True))
                UIDGridColumnsShow.Add(New GridColumns("Frequency", "Frequency", 1024, True))
                UIDGridColumnsShow.Add(New GridColumns("ChannelTextTag", "Channel", 2048, True))
                UIDGridColumnsShow.Add(New GridColumns("GroupTextTag", "Department", 4096, True))
                UIDGridColumnsShow.Add(New GridColumns("Filename", "File Name (Editable)", 8192, True))
                UIDGridColumnsShow.Add(New GridColumns("Save", "Save", 16384, True))
                UIDGridColumnsShow.Add(New GridColumns("FileExplorer", "FileExplorer", 32768, True))

                ' The FTO list has the same eight entries as in the other two families that fill
                ' it.
                FTOGridColumnsShow.Add(New GridColumns("Name", "Name", 1, True))
                FTOGridColumnsShow.Add(New GridColumns("Frequency", "Frequency", 2, True))
                FTOGridColumnsShow.Add(New GridColumns("ToneA", "ToneA", 4, True))
                FTOGridColumnsShow.Add(New GridColumns("ToneB", "ToneB", 8, True))
                FTOGridColumnsShow.Add(New GridColumns("Hits", "Hits", 16, True))
                FTOGridColumnsShow.Add(New GridColumns("Duration", "Duration", 32, True))
                FTOGridColumnsShow.Add(New GridColumns("StartDateTime", "Start Date / Time", 64, True))
                FTOGridColumnsShow.Add(New GridColumns("EndDateTime", "End Date / Time", 128, True))

            ' This family covers seven models. TalkGroup is False here and nowhere else.
            ' UIDGridColumnsShow is never filled, so its Count stays 0 for these radios.
            Case RadioType.BCD160DN, RadioType.BCD260DN, RadioType.BC125AT, RadioType.UBCD160DN, RadioType.UBCD260DN, RadioType.UBC125XLT, RadioType.UBC126AT
                HistoryGridColumnsShow.Add(New GridColumns("Channel", "Channel", 1, False))
                HistoryGridColumnsShow.Add(New GridColumns("TalkGroup", "Talk Group ID", 2, False))
                HistoryGridColumnsShow.Add(New GridColumns("Frequency", "Frequency", 4, True))
                HistoryGridColumnsShow.Add(New GridColumns("Tone", "Tone", 8, True))
                HistoryGridColumnsShow.Add(New GridColumns("Rssi", "RSSI", 16, True))
                HistoryGridColumnsShow.Add(New GridColumns("Mod1", "Mod.", 32, True))
                HistoryGridColumnsShow.Add(New GridColumns("StartDateTime", "Start Date / Time", 64, True))
                HistoryGridColumnsShow.Add(New GridColumns("Duration", "Duration", 128, True))
                HistoryGridColumnsShow.Add(New GridColumns("Hits", "Hits", 256, True))
                ' Headers are "System" and "Channel". UID, UIDNumber and the
                ' system/digital/service fields are all False.
                HistoryGridColumnsShow.Add(New GridColumns("SystemTextTag", "System", 512, True))
                HistoryGridColumnsShow.Add(New GridColumns("ChannelTextTag", "Channel", 1024, True))
                HistoryGridColumnsShow.Add(New GridColumns("UID", "UID", 2048, False))
                HistoryGridColumnsShow.Add(New GridColumns("UIDNumber", "UIDNumber", 4096, False))
                HistoryGridColumnsShow.Add(New GridColumns("EndDateTime", "End Date / Time", 8192, True))
                HistoryGridColumnsShow.Add(New GridColumns("SystemType", "System Type", 16384, False))
                HistoryGridColumnsShow.Add(New GridColumns("DigitalStatus", "Digital Type", 32768, False))
                HistoryGridColumnsShow.Add(New GridColumns("ServiceType", "Service Type", 65536, False))
                ' Same field and value as NumberTagTune elsewhere, but with the header "Jump to
                ' Channel" and flagged True.
                HistoryGridColumnsShow.Add(New GridColumns("NumberTagTune", "Jump to Channel", 131072, True))
                ' The four models in the first Case plus the three in the second are the seven of
                ' the outer Case, so "Bank" (262144) is always added exactly once. A model added
                ' only to the outer list would get no 262144 entry. For the second group the entry
                ' exists but is flagged False.
                Select Case _RadioType
                    Case RadioType.BCD160DN, RadioType.BCD260DN, RadioType.UBCD160DN, RadioType.UBCD260DN
                        HistoryGridColumnsShow.Add(New GridColumns("GroupTextTag", "Bank", 262144, True))
                    Case RadioType.BC125AT, RadioType.UBC125XLT, RadioType.UBC126AT
                        HistoryGridColumnsShow.Add(New GridColumns("GroupTextTag", "Bank", 262144, False))
                End Select
                HistoryGridColumnsShow.Add(New GridColumns("AvgRssi", "Avg RSSI", 524288, True))
                HistoryGridColumnsShow.Add(New GridColumns("BatteryVoltage", "Battery Voltage", 1048576, False))
                HistoryGridColumnsShow.Add(New GridColumns("BatteryCurrent", "Battery Current", 2097152, False))
                HistoryGridColumnsShow.Add(New GridColumns("UsbBusVoltage", "USB Voltage", 4194304, False))

                RecorderGridColumnsShow.Add(New GridColumns("Filename", "File Name (Editable)", 1, True))
                RecorderGridColumnsShow.Add(New GridColumns("Save", "Save", 2, True))
                ' Channel, TalkGroup, UID and UIDNumber are False in this Recorder list. Frequency
                ' and the time columns stay True.
                RecorderGridColumnsShow.Add(New GridColumns("Channel", "Channel", 4, False))
                RecorderGridColumnsShow.Add(New GridColumns("TalkGroup", "Talk Group ID", 8, False))
                RecorderGridColumnsShow.Add(New GridColumns("Frequency", "Frequency", 16, True))
                RecorderGridColumnsShow.Add(New GridColumns("Tone", "Tone", 32, True))
                RecorderGridColumnsShow.Add(New GridColumns("Duration", "Duration", 64, True))
                RecorderGridColumnsShow.Add(New GridColumns("SystemTextTag", "System", 128, True))
                RecorderGridColumnsShow.Add(New GridColumns("EndDateTime", "End Date / Time", 256, True))
                RecorderGridColumnsShow.Add(New GridColumns("Notes", "Notes", 512, True))
                RecorderGridColumnsShow.Add(New GridColumns("StartDateTime", "Start Date / Time", 1024, True))
                RecorderGridColumnsShow.Add(New GridColumns("FileExplorer", "File Explorer", 2048, True))
                RecorderGridColumnsShow.Add(New GridColumns("UID", "UID", 4096, False))
                RecorderGridColumnsShow.Add(New GridColumns("UIDNumber", "UIDNumber", 8192, False))
                RecorderGridColumnsShow.Add(New GridColumns("ChannelTextTag", "Channel", 16384, True))
                ' This repeats the Bank split used for History, using Recorder's value 32768. Both
                ' Selects must list the same models to keep the two grids in step.
                Select Case _RadioType
                    Case RadioType.BCD160DN, RadioType.BCD260DN, RadioType.UBCD160DN, RadioType.UBCD260DN
                        RecorderGridColumnsShow.Add(New GridColumns("GroupTextTag", "Bank", 32768, True))
                    Case RadioType.BC125AT, RadioType.UBC125XLT, RadioType.UBC126AT
                        RecorderGridColumnsShow.Add(New GridColumns("GroupTextTag", "Bank", 32768, False))
                End Select

                ' The FTO list has the same eight entries as in the other families. It is filled
                ' here even though the UID list is not.
                FTOGridColumnsShow.Add(New GridColumns("Name", "Name", 1, True))
                FTOGridColumnsShow.Add(New GridColumns("Frequency", "Frequency", 2, True))
                FTOGridColumnsShow.Add(New GridColumns("ToneA", "ToneA", 4, True))
                FTOGridColumnsShow.Add(New GridColumns("ToneB", "ToneB", 8, True))
                FTOGridColumnsShow.Add(New GridColumns("Hits", "Hits", 16, True))
                FTOGridColumnsShow.Add(New GridColumns("Duration", "Duration", 32, True))
                FTOGridColumnsShow.Add(New GridColumns("StartDateTime", "Start Date / Time", 64, True))
                FTOGridColumnsShow.Add(New GridColumns("EndDateTime", "End Date / Time", 128, True))

        End Select
        frm = Nothing
    End Sub

End Module
