' Builds the list of field names shown in ComboBox3 on the find/replace form. The record kind in
' TypeData (1 to 8) picks the entries, and for some kinds so does the system type code in
' SelectedSystemType. Three separate builders cover three field layouts. Each one only appends to
' ComboBox3.Items and never clears it, so anything already in the list stays ahead of the new
' entries. A blank SelectedSystemType acts as "any type" and gives the fullest list, while a set
' type drops the fields that type lacks. Option Compare Text makes every "=" and "<>" string test
' below case-insensitive, so "mot1" matches "MOT1".
Option Compare Text

Partial Public Class FrmFindReplace
    Inherits Form


#Region "Sets up Select Data Type Options"

    ''' <summary>
    ''' Appends field names for the layout that includes Audio Type, Digital End Code and, on site
    ''' records, P25 Mode and P25 Level. A TypeData outside 1 to 8 matches no Case and adds nothing.
    ''' Entries go in a fixed order, so an entry's index depends on how many optional entries before
    ''' it were skipped.
    ''' </summary>
    Private Sub SetDataEntryPanel996()

        Select Case Me.TypeData
            ' Cases 1, 2, 3, 5 and 6 add fixed lists whatever the system type. Only cases 4, 7 and
            ' 8 read SelectedSystemType.
            Case 1
                Me.ComboBox3.Items.Add("System Name")
                Me.ComboBox3.Items.Add("Quick Key")
                Me.ComboBox3.Items.Add("Startup Key")
                Me.ComboBox3.Items.Add("Lockout")
                Me.ComboBox3.Items.Add("Hold Time")
                Me.ComboBox3.Items.Add("Delay")
                Me.ComboBox3.Items.Add("Data Skip")
                Me.ComboBox3.Items.Add("GPS Enable")
                Me.ComboBox3.Items.Add("Latitude")
                Me.ComboBox3.Items.Add("Longitude")
                Me.ComboBox3.Items.Add("Range")
                Me.ComboBox3.Items.Add("Record")
                Me.ComboBox3.Items.Add("P25 Mode")
                Me.ComboBox3.Items.Add("P25 Level")
            Case 2
                Me.ComboBox3.Items.Add("Group Name")
                Me.ComboBox3.Items.Add("Quick Key")
                Me.ComboBox3.Items.Add("Lockout")
            Case 3
                Me.ComboBox3.Items.Add("Channel Name")
                Me.ComboBox3.Items.Add("Frequency")
                Me.ComboBox3.Items.Add("Audio Type")
                Me.ComboBox3.Items.Add("Tone")
                Me.ComboBox3.Items.Add("Tone L/O")
                Me.ComboBox3.Items.Add("Modulation")
                Me.ComboBox3.Items.Add("Attenuation")
                Me.ComboBox3.Items.Add("Priority")
                Me.ComboBox3.Items.Add("Alert Tone")
                Me.ComboBox3.Items.Add("Alert Level")
                Me.ComboBox3.Items.Add("Record")
                Me.ComboBox3.Items.Add("Lockout")
            ' Worked example: with "LTR" the list is System Name, ID Scan / Search, Delay, Record,
            ' so Record is at index 3. With "EDS" only the Delay test passes, giving System Name,
            ' Delay, Record, and Record moves to index 2. A blank type passes every test and gives
            ' all 11 entries.
            Case 4
                Me.ComboBox3.Items.Add("System Name")
                ' In Visual Basic a Nothing string equals String.Empty under "=", so an unset
                ' SelectedSystemType is treated like a blank one and also gets the full list.
                If (Me.SelectedSystemType = String.Empty) OrElse (Me.SelectedSystemType = "MOT1") OrElse (Me.SelectedSystemType = "MOT2") OrElse (Me.SelectedSystemType = "EDC") OrElse (Me.SelectedSystemType = "LTR") Then
                    Me.ComboBox3.Items.Add("ID Scan / Search")
                End If
                ' Delay is the only conditional entry in this case that also admits "EDS".
                If (Me.SelectedSystemType = String.Empty) OrElse (Me.SelectedSystemType = "MOT1") OrElse (Me.SelectedSystemType = "MOT2") OrElse (Me.SelectedSystemType = "EDC") OrElse (Me.SelectedSystemType = "EDS") OrElse (Me.SelectedSystemType = "LTR") Then
                    Me.ComboBox3.Items.Add("Delay")
                End If
                Me.ComboBox3.Items.Add("Record")
                If (Me.SelectedSystemType = String.Empty) OrElse (Me.SelectedSystemType = "MOT1") OrElse (Me.SelectedSystemType = "MOT2") OrElse (Me.SelectedSystemType = "EDC") Then
                    Me.ComboBox3.Items.Add("Emerg. Alert")
                End If
                If (Me.SelectedSystemType = String.Empty) OrElse (Me.SelectedSystemType = "MOT1") OrElse (Me.SelectedSystemType = "MOT2") OrElse (Me.SelectedSystemType = "EDC") Then
                    Me.ComboBox3.Items.Add("Emerg. Alert Level")
                End If
                If (Me.SelectedSystemType = String.Empty) OrElse (Me.SelectedSystemType = "MOT1") OrElse (Me.SelectedSystemType = "MOT2") OrElse (Me.SelectedSystemType = "EDC") Then
                    Me.ComboBox3.Items.Add("I-Call")
                End If
                ' EDACS ID Format appears only for "EDC" or a blank type.
                If Me.SelectedSystemType = String.Empty OrElse (Me.SelectedSystemType = "EDC") Then
                    Me.ComboBox3.Items.Add("EDACS ID Format")
                End If
                ' Status Bit, End Code and Digital End Code share one rule: MOT1, MOT2 or blank
                ' only.
                If (Me.SelectedSystemType = String.Empty) OrElse (Me.SelectedSystemType = "MOT1") OrElse (Me.SelectedSystemType = "MOT2") Then
                    Me.ComboBox3.Items.Add("Status Bit")
                End If
                If (Me.SelectedSystemType = String.Empty) OrElse (Me.SelectedSystemType = "MOT1") OrElse (Me.SelectedSystemType = "MOT2") Then
                    Me.ComboBox3.Items.Add("End Code")
                End If
                If (Me.SelectedSystemType = String.Empty) OrElse (Me.SelectedSystemType = "MOT1") OrElse (Me.SelectedSystemType = "MOT2") Then
                    Me.ComboBox3.Items.Add("Digital End Code")
                End If
            Case 5
                Me.ComboBox3.Items.Add("Group Name")
                Me.ComboBox3.Items.Add("Quick Key")
                Me.ComboBox3.Items.Add("Lockout")
            Case 6
                Me.ComboBox3.Items.Add("TGID Name")
                Me.ComboBox3.Items.Add("TGID")
                Me.ComboBox3.Items.Add("Alert Tone")
                Me.ComboBox3.Items.Add("Alert Level")
                Me.ComboBox3.Items.Add("Record")
                Me.ComboBox3.Items.Add("Lockout")
                Me.ComboBox3.Items.Add("Audio Type")
            ' Modulation and Control Ch. Only need MOT1, MOT2 or blank, while P25 Mode and P25
            ' Level also admit EDC and LTR. With "EDS" this case gives 10 entries: Site Name,
            ' Quick Key, Startup Key, Attenuation, Lockout, Hold Time, GPS Enable, Latitude,
            ' Longitude, Range.
            Case 7
                Me.ComboBox3.Items.Add("Site Name")
                Me.ComboBox3.Items.Add("Quick Key")
                Me.ComboBox3.Items.Add("Startup Key")
                If (Me.SelectedSystemType = String.Empty) OrElse (Me.SelectedSystemType = "MOT1") OrElse (Me.SelectedSystemType = "MOT2") Then
                    Me.ComboBox3.Items.Add("Modulation")
                End If
                Me.ComboBox3.Items.Add("Attenuation")
                Me.ComboBox3.Items.Add("Lockout")
                Me.ComboBox3.Items.Add("Hold Time")
                If (Me.SelectedSystemType = String.Empty) OrElse (Me.SelectedSystemType = "MOT1") OrElse (Me.SelectedSystemType = "MOT2") Then
                    Me.ComboBox3.Items.Add("Control Ch. Only")
                End If
                Me.ComboBox3.Items.Add("GPS Enable")
                Me.ComboBox3.Items.Add("Latitude")
                Me.ComboBox3.Items.Add("Longitude")
                Me.ComboBox3.Items.Add("Range")
                If (Me.SelectedSystemType = String.Empty) OrElse (Me.SelectedSystemType = "MOT1") OrElse (Me.SelectedSystemType = "MOT2") OrElse (Me.SelectedSystemType = "EDC") OrElse (Me.SelectedSystemType = "LTR") Then
                    Me.ComboBox3.Items.Add("P25 Mode")
                End If
                If (Me.SelectedSystemType = String.Empty) OrElse (Me.SelectedSystemType = "MOT1") OrElse (Me.SelectedSystemType = "MOT2") OrElse (Me.SelectedSystemType = "EDC") OrElse (Me.SelectedSystemType = "LTR") Then
                    Me.ComboBox3.Items.Add("P25 Level")
                End If
            ' LCN is offered only for EDC, LTR or blank. With "MOT1" the list is just Frequency,
            ' Lockout.
            Case 8
                Me.ComboBox3.Items.Add("Frequency")
                If (Me.SelectedSystemType = String.Empty) OrElse (Me.SelectedSystemType = "EDC") OrElse (Me.SelectedSystemType = "LTR") Then
                    Me.ComboBox3.Items.Add("LCN")
                End If
                Me.ComboBox3.Items.Add("Lockout")
        End Select
    End Sub

    'ProScan 1.110
    'V15
    Private Sub SetDataEntryPanel15()

        ' Appends field names for a layout that uses the same system type codes and tests as
        ' SetDataEntryPanel996 but with different fields. Cases 1 and 7 end with State instead of
        ' P25 Mode and P25 Level. Audio Type is absent from cases 3 and 6, and case 4 has no
        ' Digital End Code.
        Select Case Me.TypeData
            Case 1
                Me.ComboBox3.Items.Add("System Name")
                Me.ComboBox3.Items.Add("Quick Key")
                Me.ComboBox3.Items.Add("Startup Key")
                Me.ComboBox3.Items.Add("Lockout")
                Me.ComboBox3.Items.Add("Hold Time")
                Me.ComboBox3.Items.Add("Delay")
                Me.ComboBox3.Items.Add("Data Skip")
                Me.ComboBox3.Items.Add("GPS Enable")
                Me.ComboBox3.Items.Add("Latitude")
                Me.ComboBox3.Items.Add("Longitude")
                Me.ComboBox3.Items.Add("Range")
                Me.ComboBox3.Items.Add("Record")
                'V15
                Me.ComboBox3.Items.Add("State")
            ' Case 1 above differs from SetDataEntryPanel996 only at its end: State replaces P25
            ' Mode and P25 Level.
            Case 2
                Me.ComboBox3.Items.Add("Group Name")
                Me.ComboBox3.Items.Add("Quick Key")
                Me.ComboBox3.Items.Add("Lockout")
            ' Audio Type is absent here, so Tone is at index 2 instead of 3.
            Case 3
                Me.ComboBox3.Items.Add("Channel Name")
                Me.ComboBox3.Items.Add("Frequency")
                Me.ComboBox3.Items.Add("Tone")
                Me.ComboBox3.Items.Add("Tone L/O")
                Me.ComboBox3.Items.Add("Modulation")
                Me.ComboBox3.Items.Add("Attenuation")
                Me.ComboBox3.Items.Add("Priority")
                Me.ComboBox3.Items.Add("Alert Tone")
                Me.ComboBox3.Items.Add("Alert Level")
                Me.ComboBox3.Items.Add("Record")
                Me.ComboBox3.Items.Add("Lockout")
            ' Each test matches SetDataEntryPanel996, so with a blank type this case gives 10
            ' entries. With "LTR" it gives System Name, ID Scan / Search, Delay, Record.
            Case 4
                Me.ComboBox3.Items.Add("System Name")
                If (Me.SelectedSystemType = String.Empty) OrElse (Me.SelectedSystemType = "MOT1") OrElse (Me.SelectedSystemType = "MOT2") OrElse (Me.SelectedSystemType = "EDC") OrElse (Me.SelectedSystemType = "LTR") Then
                    Me.ComboBox3.Items.Add("ID Scan / Search")
                End If
                If (Me.SelectedSystemType = String.Empty) OrElse (Me.SelectedSystemType = "MOT1") OrElse (Me.SelectedSystemType = "MOT2") OrElse (Me.SelectedSystemType = "EDC") OrElse (Me.SelectedSystemType = "EDS") OrElse (Me.SelectedSystemType = "LTR") Then
                    Me.ComboBox3.Items.Add("Delay")
                End If
                Me.ComboBox3.Items.Add("Record")
                If (Me.SelectedSystemType = String.Empty) OrElse (Me.SelectedSystemType = "MOT1") OrElse (Me.SelectedSystemType = "MOT2") OrElse (Me.SelectedSystemType = "EDC") Then
                    Me.ComboBox3.Items.Add("Emerg. Alert")
                End If
                If (Me.SelectedSystemType = String.Empty) OrElse (Me.SelectedSystemType = "MOT1") OrElse (Me.SelectedSystemType = "MOT2") OrElse (Me.SelectedSystemType = "EDC") Then
                    Me.ComboBox3.Items.Add("Emerg. Alert Level")
                End If
                If (Me.SelectedSystemType = String.Empty) OrElse (Me.SelectedSystemType = "MOT1") OrElse (Me.SelectedSystemType = "MOT2") OrElse (Me.SelectedSystemType = "EDC") Then
                    Me.ComboBox3.Items.Add("I-Call")
                End If
                If Me.SelectedSystemType = String.Empty OrElse (Me.SelectedSystemType = "EDC") Then
                    Me.ComboBox3.Items.Add("EDACS ID Format")
                End If
                If (Me.SelectedSystemType = String.Empty) OrElse (Me.SelectedSystemType = "MOT1") OrElse (Me.SelectedSystemType = "MOT2") Then
                    Me.ComboBox3.Items.Add("Status Bit")
                End If
                If (Me.SelectedSystemType = String.Empty) OrElse (Me.SelectedSystemType = "MOT1") OrElse (Me.SelectedSystemType = "MOT2") Then
                    Me.ComboBox3.Items.Add("End Code")
                End If
            Case 5
                Me.ComboBox3.Items.Add("Group Name")
                Me.ComboBox3.Items.Add("Quick Key")
                Me.ComboBox3.Items.Add("Lockout")
            ' Audio Type is absent, so the list ends at Lockout (index 5).
            Case 6
                Me.ComboBox3.Items.Add("TGID Name")
                Me.ComboBox3.Items.Add("TGID")
                Me.ComboBox3.Items.Add("Alert Tone")
                Me.ComboBox3.Items.Add("Alert Level")
                Me.ComboBox3.Items.Add("Record")
                Me.ComboBox3.Items.Add("Lockout")
            ' Modulation and Control Ch. Only keep the MOT1/MOT2/blank rule. No P25 entries are
            ' offered, and State is always added last whatever the system type.
            Case 7
                Me.ComboBox3.Items.Add("Site Name")
                Me.ComboBox3.Items.Add("Quick Key")
                Me.ComboBox3.Items.Add("Startup Key")
                If (Me.SelectedSystemType = String.Empty) OrElse (Me.SelectedSystemType = "MOT1") OrElse (Me.SelectedSystemType = "MOT2") Then
                    Me.ComboBox3.Items.Add("Modulation")
                End If
                Me.ComboBox3.Items.Add("Attenuation")
                Me.ComboBox3.Items.Add("Lockout")
                Me.ComboBox3.Items.Add("Hold Time")
                If (Me.SelectedSystemType = String.Empty) OrElse (Me.SelectedSystemType = "MOT1") OrElse (Me.SelectedSystemType = "MOT2") Then
                    Me.ComboBox3.Items.Add("Control Ch. Only")
                End If
                Me.ComboBox3.Items.Add("GPS Enable")
                Me.ComboBox3.Items.Add("Latitude")
                Me.ComboBox3.Items.Add("Longitude")
                Me.ComboBox3.Items.Add("Range")
                'V15
                Me.ComboBox3.Items.Add("State")
            ' Same rule as SetDataEntryPanel996: LCN only for EDC, LTR or blank.
            Case 8
                Me.ComboBox3.Items.Add("Frequency")
                If (Me.SelectedSystemType = String.Empty) OrElse (Me.SelectedSystemType = "EDC") OrElse (Me.SelectedSystemType = "LTR") Then
                    Me.ComboBox3.Items.Add("LCN")
                End If
                Me.ComboBox3.Items.Add("Lockout")
        End Select
    End Sub


    'ProScan 1.40
    'V13.3

    Private Sub SetDataEntryPanel396()

        ' Appends field names for a layout with different system type codes. EDACS-style codes
        ' here are "EDN", "EDW" and "EDS", and the MOT-style types are matched with Contains("M")
        ' instead of exact codes. Case 4 carries site-level fields such as Modulation,
        ' Attenuation, Hold Time and the P25 settings. Case 7 offers only Group Name.
        Select Case Me.TypeData
            ' Case 1 has no Startup Key, GPS or location fields, and P25 Mode and P25 Level are
            ' added for every system type.
            Case 1
                Me.ComboBox3.Items.Add("System Name")
                Me.ComboBox3.Items.Add("Quick Key")
                Me.ComboBox3.Items.Add("Lockout")
                Me.ComboBox3.Items.Add("Hold Time")
                Me.ComboBox3.Items.Add("Delay")
                Me.ComboBox3.Items.Add("Data Skip")
                Me.ComboBox3.Items.Add("Record")
                Me.ComboBox3.Items.Add("P25 Mode")
                Me.ComboBox3.Items.Add("P25 Level")
            Case 2
                Me.ComboBox3.Items.Add("Group Name")
                Me.ComboBox3.Items.Add("Quick Key")
                Me.ComboBox3.Items.Add("Lockout")
            Case 3
                Me.ComboBox3.Items.Add("Channel Name")
                Me.ComboBox3.Items.Add("Frequency")
                Me.ComboBox3.Items.Add("Tone")
                Me.ComboBox3.Items.Add("Tone L/O")
                Me.ComboBox3.Items.Add("Modulation")
                Me.ComboBox3.Items.Add("Attenuation")
                Me.ComboBox3.Items.Add("Priority")
                Me.ComboBox3.Items.Add("Alert Tone")
                Me.ComboBox3.Items.Add("Alert Level")
                Me.ComboBox3.Items.Add("Record")
                Me.ComboBox3.Items.Add("Lockout")
            ' Worked example: with "MP25", Contains("M") passes but the four tests that exclude
            ' MP25 fail, giving 14 entries. With "EDS" the list is System Name, Quick Key,
            ' Attenuation, Lockout, Hold Time, Delay, Record (7 entries). A blank type gives all
            ' 19.
            Case 4
                Me.ComboBox3.Items.Add("System Name")
                Me.ComboBox3.Items.Add("Quick Key")
                ' String.Contains is an ordinal, case-sensitive .NET call that Option Compare Text
                ' does not affect, so unlike the "=" tests it matches only an uppercase M. The
                ' blank test comes first and OrElse stops there, so Contains is never reached for
                ' a Nothing value.
                If (Me.SelectedSystemType = String.Empty) OrElse (Me.SelectedSystemType.Contains("M")) OrElse (Me.SelectedSystemType = "EDN") OrElse (Me.SelectedSystemType = "EDW") OrElse (Me.SelectedSystemType = "LTR") Then
                    Me.ComboBox3.Items.Add("ID Scan / Search")
                End If
                ' Modulation is for M-types and LTR only. No EDACS-style code gets it.
                If (Me.SelectedSystemType = String.Empty) OrElse (Me.SelectedSystemType.Contains("M")) OrElse (Me.SelectedSystemType = "LTR") Then
                    Me.ComboBox3.Items.Add("Modulation")
                End If
                ' Attenuation, Lockout, Hold Time and Delay share the widest rule, the only one in
                ' this case that admits "EDS".
                If (Me.SelectedSystemType = String.Empty) OrElse (Me.SelectedSystemType.Contains("M")) OrElse (Me.SelectedSystemType = "EDN") OrElse (Me.SelectedSystemType = "EDW") OrElse (Me.SelectedSystemType = "EDS") OrElse (Me.SelectedSystemType = "LTR") Then
                    Me.ComboBox3.Items.Add("Attenuation")
                End If
                If (Me.SelectedSystemType = String.Empty) OrElse (Me.SelectedSystemType.Contains("M")) OrElse (Me.SelectedSystemType = "EDN") OrElse (Me.SelectedSystemType = "EDW") OrElse (Me.SelectedSystemType = "EDS") OrElse (Me.SelectedSystemType = "LTR") Then
                    Me.ComboBox3.Items.Add("Lockout")
                End If
                If (Me.SelectedSystemType = String.Empty) OrElse (Me.SelectedSystemType.Contains("M")) OrElse (Me.SelectedSystemType = "EDN") OrElse (Me.SelectedSystemType = "EDW") OrElse (Me.SelectedSystemType = "EDS") OrElse (Me.SelectedSystemType = "LTR") Then
                    Me.ComboBox3.Items.Add("Hold Time")
                End If
                If (Me.SelectedSystemType = String.Empty) OrElse (Me.SelectedSystemType.Contains("M")) OrElse (Me.SelectedSystemType = "EDN") OrElse (Me.SelectedSystemType = "EDW") OrElse (Me.SelectedSystemType = "EDS") OrElse (Me.SelectedSystemType = "LTR") Then
                    Me.ComboBox3.Items.Add("Delay")
                End If
                ' And (not AndAlso) evaluates both sides, and the result is true for any type
                ' containing M except MP25. Because "<>" is case-insensitive here, "mp25" would
                ' also be excluded, though its lowercase m already fails Contains.
                If (Me.SelectedSystemType = String.Empty) OrElse ((Me.SelectedSystemType.Contains("M") And Me.SelectedSystemType <> "MP25")) Then
                    Me.ComboBox3.Items.Add("Control Ch. Only")
                End If
                Me.ComboBox3.Items.Add("Record")
                ' P25 Mode and P25 Level need an M-type or blank, so MP25 gets them even though it
                ' is kept out of Control Ch. Only.
                If (Me.SelectedSystemType = String.Empty) OrElse (Me.SelectedSystemType.Contains("M")) Then
                    Me.ComboBox3.Items.Add("P25 Mode")
                End If
                If (Me.SelectedSystemType = String.Empty) OrElse (Me.SelectedSystemType.Contains("M")) Then
                    Me.ComboBox3.Items.Add("P25 Level")
                End If
                ' The emergency and I-Call entries admit M-types plus EDN and EDW, but not EDS or
                ' LTR.
                If (Me.SelectedSystemType = String.Empty) OrElse (Me.SelectedSystemType.Contains("M")) OrElse (Me.SelectedSystemType = "EDN") OrElse (Me.SelectedSystemType = "EDW") Then
                    Me.ComboBox3.Items.Add("Emerg. Alert")
                End If
                If (Me.SelectedSystemType = String.Empty) OrElse (Me.SelectedSystemType.Contains("M")) OrElse (Me.SelectedSystemType = "EDN") OrElse (Me.SelectedSystemType = "EDW") Then
                    Me.ComboBox3.Items.Add("Emerg. Alert Level")
                End If
                If (Me.SelectedSystemType = String.Empty) OrElse (Me.SelectedSystemType.Contains("M")) OrElse (Me.SelectedSystemType = "EDN") OrElse (Me.SelectedSystemType = "EDW") Then
                    Me.ComboBox3.Items.Add("I-Call")
                End If
                ' EDACS ID Format is for EDN, EDW or blank. EDS is excluded.
                If (Me.SelectedSystemType = String.Empty) OrElse (Me.SelectedSystemType = "EDN") OrElse (Me.SelectedSystemType = "EDW") Then
                    Me.ComboBox3.Items.Add("EDACS ID Format")
                End If
                ' Status Bit, End Code and Digital End Code use the same M-but-not-MP25 rule as
                ' Control Ch. Only.
                If (Me.SelectedSystemType = String.Empty) OrElse ((Me.SelectedSystemType.Contains("M") And Me.SelectedSystemType <> "MP25")) Then
                    Me.ComboBox3.Items.Add("Status Bit")
                End If
                If (Me.SelectedSystemType = String.Empty) OrElse ((Me.SelectedSystemType.Contains("M") And Me.SelectedSystemType <> "MP25")) Then
                    Me.ComboBox3.Items.Add("End Code")
                End If
                If (Me.SelectedSystemType = String.Empty) OrElse ((Me.SelectedSystemType.Contains("M") And Me.SelectedSystemType <> "MP25")) Then
                    Me.ComboBox3.Items.Add("Digital End Code")
                End If
            Case 5
                Me.ComboBox3.Items.Add("Group Name")
                Me.ComboBox3.Items.Add("Quick Key")
                Me.ComboBox3.Items.Add("Lockout")
            Case 6
                Me.ComboBox3.Items.Add("TGID Name")
                Me.ComboBox3.Items.Add("TGID")
                Me.ComboBox3.Items.Add("Alert Tone")
                Me.ComboBox3.Items.Add("Alert Level")
                Me.ComboBox3.Items.Add("Record")
                Me.ComboBox3.Items.Add("Lockout")
            ' This case adds a single entry regardless of system type.
            Case 7
                Me.ComboBox3.Items.Add("Group Name")
            Case 8
                ' LCN is offered for EDN, EDW, LTR or blank. An M-type gets just Frequency,
                ' Lockout.
                Me.ComboBox3.Items.Add("Frequency")
                If (Me.SelectedSystemType = String.Empty) OrElse (Me.SelectedSystemType = "EDN") OrElse (Me.SelectedSystemType = "EDW") OrElse (Me.SelectedSystemType = "LTR") Then
                    Me.ComboBox3.Items.Add("LCN")
                End If
                Me.ComboBox3.Items.Add("Lockout")
        End Select
    End Sub

#End Region


End Class
