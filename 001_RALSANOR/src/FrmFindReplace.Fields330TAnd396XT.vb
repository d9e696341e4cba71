' Two routines fill ComboBox3 with the field names the find/replace form offers for the record
' kind held in TypeData. One routine covers one scanner family. The other covers the 396XT/996XT
' line and also the BCD325P2 and BCD996P2 models, which it tells apart through Main._RadioType.
' Entries that apply only to some trunking protocols are filtered by SelectedSystemType, and an
' empty type shows every such entry, so the full list is available when no system is chosen. Both
' routines only append, so unless the combo is emptied first, a second call duplicates every
' entry; Option Compare Text makes the = and <> tests on type codes case-insensitive, while
' String.Contains stays case-sensitive.
Option Compare Text

Partial Public Class FrmFindReplace
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds the field choices for one record kind in the order they will be listed; a TypeData
    ''' outside 1 to 8 matches no Case and leaves the list unchanged.
    ''' </summary>
    Private Sub SetDataEntryPanel330()
        ' Only Cases 4 and 8 depend on SelectedSystemType; every other record kind gets a fixed
        ' list.
        Select Case TypeData
            Case 1  '  system data
                Me.ComboBox3.Items.Add("System Name")
                Me.ComboBox3.Items.Add("Quick Key")
                Me.ComboBox3.Items.Add("Lockout")
                Me.ComboBox3.Items.Add("Hold Time")
                Me.ComboBox3.Items.Add("Delay")
                Me.ComboBox3.Items.Add("Data Skip")
                Me.ComboBox3.Items.Add("Record")
            Case 2  '  group data
                Me.ComboBox3.Items.Add("Group Name")
                Me.ComboBox3.Items.Add("Quick Key")
                Me.ComboBox3.Items.Add("Lockout")
            Case 3  '  channel data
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
            Case 4  '  trunk data
                Me.ComboBox3.Items.Add("System Name")
                Me.ComboBox3.Items.Add("Quick Key")
                ' Read the double negative as a list of codes that show the entry: an empty type,
                ' any code containing "M", EDN, EDW or LTR; for example EDS fails every branch and
                ' hides ID Scan. Because AndAlso stops at the empty test, a Nothing type (equal to
                ' String.Empty under VB string comparison) never reaches Contains.
                If Not (SelectedSystemType <> String.Empty AndAlso Not SelectedSystemType.Contains("M") AndAlso SelectedSystemType <> "EDN" AndAlso SelectedSystemType <> "EDW") OrElse SelectedSystemType = "LTR" Then Me.ComboBox3.Items.Add("ID Scan / Search")
                ' Modulation shows only for an empty type, a code containing "M", or LTR, so EDN,
                ' EDW and EDS drop it.
                If Not (SelectedSystemType <> String.Empty AndAlso Not SelectedSystemType.Contains("M")) OrElse SelectedSystemType = "LTR" Then Me.ComboBox3.Items.Add("Modulation")
                ' This test and the next three share one condition: the entry shows for an empty
                ' type, a code containing "M", EDN, EDW, EDS or LTR, and any other code hides
                ' Attenuation, Lockout, Hold Time and Delay together.
                If Not (SelectedSystemType <> String.Empty AndAlso Not SelectedSystemType.Contains("M") AndAlso SelectedSystemType <> "EDN" AndAlso SelectedSystemType <> "EDW" AndAlso SelectedSystemType <> "EDS") OrElse SelectedSystemType = "LTR" Then Me.ComboBox3.Items.Add("Attenuation")
                If Not (SelectedSystemType <> String.Empty AndAlso Not SelectedSystemType.Contains("M") AndAlso SelectedSystemType <> "EDN" AndAlso SelectedSystemType <> "EDW" AndAlso SelectedSystemType <> "EDS") OrElse SelectedSystemType = "LTR" Then Me.ComboBox3.Items.Add("Lockout")
                If Not (SelectedSystemType <> String.Empty AndAlso Not SelectedSystemType.Contains("M") AndAlso SelectedSystemType <> "EDN" AndAlso SelectedSystemType <> "EDW" AndAlso SelectedSystemType <> "EDS") OrElse SelectedSystemType = "LTR" Then Me.ComboBox3.Items.Add("Hold Time")
                If Not (SelectedSystemType <> String.Empty AndAlso Not SelectedSystemType.Contains("M") AndAlso SelectedSystemType <> "EDN" AndAlso SelectedSystemType <> "EDW" AndAlso SelectedSystemType <> "EDS") OrElse SelectedSystemType = "LTR" Then Me.ComboBox3.Items.Add("Delay")
                ' Shows for an empty type or a code containing "M" other than MP25; And evaluates
                ' both sides, which only happens once OrElse has found the type non-empty, so
                ' Contains is never called on an empty value.
                If SelectedSystemType = String.Empty OrElse (SelectedSystemType.Contains("M") And SelectedSystemType <> "MP25") Then Me.ComboBox3.Items.Add("Control Ch. Only")
                Me.ComboBox3.Items.Add("Record")
                ' The emergency and I-Call entries show for an empty type, a code containing "M",
                ' EDN or EDW; unlike the entries above, LTR fails this test and hides all three.
                If Not (SelectedSystemType <> String.Empty AndAlso Not SelectedSystemType.Contains("M") AndAlso SelectedSystemType <> "EDN") OrElse SelectedSystemType = "EDW" Then Me.ComboBox3.Items.Add("Emerg. Alert")
                If Not (SelectedSystemType <> String.Empty AndAlso Not SelectedSystemType.Contains("M") AndAlso SelectedSystemType <> "EDN") OrElse SelectedSystemType = "EDW" Then Me.ComboBox3.Items.Add("Emerg. Alert Level")
                If Not (SelectedSystemType <> String.Empty AndAlso Not SelectedSystemType.Contains("M") AndAlso SelectedSystemType <> "EDN") OrElse SelectedSystemType = "EDW" Then Me.ComboBox3.Items.Add("I-Call")
                ' EDACS ID Format shows only for an empty type, EDN or EDW, so Motorola codes and
                ' LTR hide it.
                If Not (SelectedSystemType <> String.Empty AndAlso SelectedSystemType <> "EDN") OrElse SelectedSystemType = "EDW" Then Me.ComboBox3.Items.Add("EDACS ID Format")
                ' Status Bit and End Code use the same test as Control Ch. Only, so MP25 and codes
                ' without "M" hide them.
                If SelectedSystemType = String.Empty OrElse (SelectedSystemType.Contains("M") And SelectedSystemType <> "MP25") Then Me.ComboBox3.Items.Add("Status Bit")
                If SelectedSystemType = String.Empty OrElse (SelectedSystemType.Contains("M") And SelectedSystemType <> "MP25") Then Me.ComboBox3.Items.Add("End Code")
            Case 5  '  conventional group data
                Me.ComboBox3.Items.Add("Group Name")
                Me.ComboBox3.Items.Add("Quick Key")
                Me.ComboBox3.Items.Add("Lockout")
            Case 6  '  TGID data
                Me.ComboBox3.Items.Add("TGID Name")
                Me.ComboBox3.Items.Add("TGID")
                Me.ComboBox3.Items.Add("Alert Tone")
                Me.ComboBox3.Items.Add("Alert Level")
                Me.ComboBox3.Items.Add("Record")
                Me.ComboBox3.Items.Add("Lockout")
            Case 7  '  department data
                Me.ComboBox3.Items.Add("Group Name")
            Case 8  '  LTR trunk data
                Me.ComboBox3.Items.Add("Frequency")
                ' LCN shows for an empty type, EDN, EDW or LTR, while Frequency and Lockout appear
                ' for every type.
                If Not (SelectedSystemType <> String.Empty AndAlso SelectedSystemType <> "EDN" AndAlso SelectedSystemType <> "EDW") OrElse SelectedSystemType = "LTR" Then Me.ComboBox3.Items.Add("LCN")
                Me.ComboBox3.Items.Add("Lockout")
        End Select
    End Sub

    ''' <summary>
    ''' Same contract as the routine above, but its type codes differ (MOT, EDC, EDS, LTR, P25S,
    ''' P25F, DMR, TRBO, NXDN, NOFT appear in the tests) and several labels vary with
    ''' Main._RadioType, the BCD325P2 and BCD996P2 models getting the wider digital wording.
    ''' </summary>
    Private Sub SetDataEntryPanel396XT_996XT()
        Select Case TypeData
            Case 1  '  system data
                Me.ComboBox3.Items.Add("System Name")
                Me.ComboBox3.Items.Add("Quick Key")
                Me.ComboBox3.Items.Add("Startup Key")
                Me.ComboBox3.Items.Add("Number Tag")
                Me.ComboBox3.Items.Add("Lockout")
                Me.ComboBox3.Items.Add("Hold Time")
                Me.ComboBox3.Items.Add("Delay")
                Me.ComboBox3.Items.Add("Record")
                Me.ComboBox3.Items.Add("AGC Analog")
                Me.ComboBox3.Items.Add("AGC Digital")
                ' The last system entry is the same slot under two labels: BCD325P2 and BCD996P2
                ' show Digital Waiting, every other radio type shows P25 Waiting.
                Select Case Main._RadioType
                    Case Main.RadioType.BCD325P2, Main.RadioType.BCD996P2
                        Me.ComboBox3.Items.Add("Digital Waiting")
                    Case Else
                        Me.ComboBox3.Items.Add("P25 Waiting")
                End Select
            Case 2  '  group data
                Me.ComboBox3.Items.Add("Group Name")
                Me.ComboBox3.Items.Add("Quick Key")
                Me.ComboBox3.Items.Add("Lockout")
                Me.ComboBox3.Items.Add("GPS Enable")
                Me.ComboBox3.Items.Add("Latitude")
                Me.ComboBox3.Items.Add("Longitude")
                Me.ComboBox3.Items.Add("Range")
            Case 3  '  channel data
                Me.ComboBox3.Items.Add("Channel Name")
                Me.ComboBox3.Items.Add("Frequency")
                Me.ComboBox3.Items.Add("Number Tag")
                Me.ComboBox3.Items.Add("Audio Type")
                Me.ComboBox3.Items.Add("Tone")
                Me.ComboBox3.Items.Add("Tone L/O")

                ' The NAC label depends on the radio; a radio type matching neither pair falls to
                ' the empty Case Else and gets no NAC entry at all, so Modulation follows Tone L/O
                ' directly.
                Select Case Main._RadioType
                    Case Main.RadioType.BCD396XT, Main.RadioType.BCD996XT
                        Me.ComboBox3.Items.Add("P25 NAC")
                    Case Main.RadioType.BCD325P2, Main.RadioType.BCD996P2
                        Me.ComboBox3.Items.Add("P25 NAC / Color Code / RAN / Area")
                    Case Else
                End Select
                Me.ComboBox3.Items.Add("Modulation")
                Me.ComboBox3.Items.Add("Attenuation")
                Me.ComboBox3.Items.Add("Priority")
                Me.ComboBox3.Items.Add("Alert Tone")
                Me.ComboBox3.Items.Add("Alert Level")
                Me.ComboBox3.Items.Add("Alert Color")
                Me.ComboBox3.Items.Add("Alert Light")
                Me.ComboBox3.Items.Add("Record")
                Me.ComboBox3.Items.Add("Lockout")
                Me.ComboBox3.Items.Add("Volume Offset")     ' V14.5
            Case 4  '  trunk data
                Me.ComboBox3.Items.Add("System Name")
                Me.ComboBox3.Items.Add("Number Tag")
                ' ID Scan shows for an empty type, MOT, EDC, LTR, P25S or P25F; codes outside that
                ' set, such as EDS, hide it.
                If Not (SelectedSystemType <> String.Empty AndAlso SelectedSystemType <> "MOT" AndAlso SelectedSystemType <> "EDC" AndAlso SelectedSystemType <> "LTR" AndAlso SelectedSystemType <> "P25S") OrElse SelectedSystemType = "P25F" Then
                    Me.ComboBox3.Items.Add("ID Scan / Search")
                End If
                ' Delay uses the same set plus EDS, so an EDS system shows Delay but not ID Scan.
                If Not (SelectedSystemType <> String.Empty AndAlso SelectedSystemType <> "MOT" AndAlso SelectedSystemType <> "EDC" AndAlso SelectedSystemType <> "EDS" AndAlso SelectedSystemType <> "LTR" AndAlso SelectedSystemType <> "P25S") OrElse SelectedSystemType = "P25F" Then
                    Me.ComboBox3.Items.Add("Delay")
                End If
                Me.ComboBox3.Items.Add("Record")
                Me.ComboBox3.Items.Add("AGC Analog")
                Me.ComboBox3.Items.Add("AGC Digital")
                ' The four emergency entries share one test and appear only for an empty type, MOT
                ' or EDC.
                If Not (SelectedSystemType <> String.Empty AndAlso SelectedSystemType <> "MOT") OrElse SelectedSystemType = "EDC" Then
                    Me.ComboBox3.Items.Add("Emerg. Alert")
                End If
                If Not (SelectedSystemType <> String.Empty AndAlso SelectedSystemType <> "MOT") OrElse SelectedSystemType = "EDC" Then
                    Me.ComboBox3.Items.Add("Emerg. Alert Level")
                End If
                If Not (SelectedSystemType <> String.Empty AndAlso SelectedSystemType <> "MOT") OrElse SelectedSystemType = "EDC" Then
                    Me.ComboBox3.Items.Add("Emerg. Color")
                End If
                If Not (SelectedSystemType <> String.Empty AndAlso SelectedSystemType <> "MOT") OrElse SelectedSystemType = "EDC" Then
                    Me.ComboBox3.Items.Add("Emerg. Light")
                End If
                ' The trunk-level NAC entry is offered only for an empty type or P25F.
                If SelectedSystemType = String.Empty OrElse SelectedSystemType = "P25F" Then
                    Me.ComboBox3.Items.Add("P25 NAC")
                End If
                ' The ID format entry shows for an empty type, MOT, P25S or P25F, and its label
                ' follows the same radio split as the waiting entry.
                If Not (SelectedSystemType <> String.Empty AndAlso SelectedSystemType <> "MOT" AndAlso SelectedSystemType <> "P25S") OrElse SelectedSystemType = "P25F" Then
                    Select Case Main._RadioType
                        Case Main.RadioType.BCD325P2, Main.RadioType.BCD996P2
                            Me.ComboBox3.Items.Add("ID Format")
                        Case Else
                            Me.ComboBox3.Items.Add("Motorola ID Format")
                    End Select
                End If
                ' EDACS ID Format is limited to an empty type or EDC, and Status Bit and End Code
                ' to an empty type or MOT.
                If SelectedSystemType = String.Empty OrElse SelectedSystemType = "EDC" Then Me.ComboBox3.Items.Add("EDACS ID Format")
                If SelectedSystemType = String.Empty OrElse SelectedSystemType = "MOT" Then Me.ComboBox3.Items.Add("Status Bit")
                If SelectedSystemType = String.Empty OrElse SelectedSystemType = "MOT" Then Me.ComboBox3.Items.Add("End Code")
                ' Priority ID Scan shows for an empty type, MOT, EDC, LTR or P25S; P25F, which
                ' passes most trunk tests above, is left out here.
                If Not (SelectedSystemType <> String.Empty AndAlso SelectedSystemType <> "MOT" AndAlso SelectedSystemType <> "EDC" AndAlso SelectedSystemType <> "LTR") OrElse SelectedSystemType = "P25S" Then Me.ComboBox3.Items.Add("Priority ID Scan")
            Case 5  '  conventional group data
                Me.ComboBox3.Items.Add("Group Name")
                Me.ComboBox3.Items.Add("Quick Key")
                Me.ComboBox3.Items.Add("Lockout")
                Me.ComboBox3.Items.Add("GPS Enable")
                Me.ComboBox3.Items.Add("Latitude")
                Me.ComboBox3.Items.Add("Longitude")
                Me.ComboBox3.Items.Add("Range")
            Case 6  '  TGID data
                Me.ComboBox3.Items.Add("TGID Name")
                Me.ComboBox3.Items.Add("TGID")
                ' TDMA Slot is added only for an empty type or DMR, and when present it sits
                ' between TGID and Number Tag.
                If SelectedSystemType = String.Empty OrElse SelectedSystemType = "DMR" Then Me.ComboBox3.Items.Add("TDMA Slot")
                Me.ComboBox3.Items.Add("Number Tag")
                Me.ComboBox3.Items.Add("Priority")
                Me.ComboBox3.Items.Add("Alert Tone")
                Me.ComboBox3.Items.Add("Alert Level")
                Me.ComboBox3.Items.Add("Alert Color")
                Me.ComboBox3.Items.Add("Alert Light")
                Me.ComboBox3.Items.Add("Record")
                Me.ComboBox3.Items.Add("Lockout")
                Me.ComboBox3.Items.Add("Audio Type")
                Me.ComboBox3.Items.Add("Volume Offset")     ' V14.5
            Case 7  '  site data
                Me.ComboBox3.Items.Add("Site Name")
                Me.ComboBox3.Items.Add("Quick Key")
                Me.ComboBox3.Items.Add("Startup Key")
                Me.ComboBox3.Items.Add("Modulation")
                Me.ComboBox3.Items.Add("Attenuation")
                Me.ComboBox3.Items.Add("Lockout")
                Me.ComboBox3.Items.Add("Hold Time")
                ' Control Ch. Only and the waiting entry below appear only for an empty type or
                ' MOT; the waiting label again follows the radio split.
                If SelectedSystemType = String.Empty OrElse SelectedSystemType = "MOT" Then Me.ComboBox3.Items.Add("Control Ch. Only")
                Me.ComboBox3.Items.Add("GPS Enable")
                Me.ComboBox3.Items.Add("Latitude")
                Me.ComboBox3.Items.Add("Longitude")
                Me.ComboBox3.Items.Add("Range")
                If SelectedSystemType = String.Empty OrElse SelectedSystemType = "MOT" Then
                    Select Case Main._RadioType
                        Case Main.RadioType.BCD325P2, Main.RadioType.BCD996P2
                            Me.ComboBox3.Items.Add("Digital Waiting")
                        Case Else
                            Me.ComboBox3.Items.Add("P25 Waiting")
                    End Select
                End If
            Case 8  '  LTR site data
                Me.ComboBox3.Items.Add("Frequency")
                ' LCN shows for an empty type, EDC, LTR, TRBO, DMR or NXDN; Frequency and Lockout
                ' show for every type.
                If Not (SelectedSystemType <> String.Empty AndAlso SelectedSystemType <> "EDC" AndAlso SelectedSystemType <> "LTR" AndAlso SelectedSystemType <> "TRBO" AndAlso SelectedSystemType <> "DMR") OrElse SelectedSystemType = "NXDN" Then Me.ComboBox3.Items.Add("LCN")
                ' Color Code and RAN / Area exist only on BCD325P2 and BCD996P2; other radio types
                ' match no Case and skip both, leaving Frequency, the optional LCN and Lockout.
                Select Case Main._RadioType
                    ' Color Code needs an empty type, TRBO or DMR, and RAN / Area needs an empty
                    ' type, NXDN or NOFT, so a DMR site shows Color Code without RAN / Area.
                    Case Main.RadioType.BCD325P2, Main.RadioType.BCD996P2   ' V14.7-15
                        'Begin V13
                        If Not (SelectedSystemType <> String.Empty AndAlso SelectedSystemType <> "TRBO") OrElse (SelectedSystemType = "DMR") Then
                            Me.ComboBox3.Items.Add("Color Code")
                        End If
                        If Not (SelectedSystemType <> String.Empty AndAlso SelectedSystemType <> "NXDN") OrElse (SelectedSystemType = "NOFT") Then
                            Me.ComboBox3.Items.Add("RAN / Area")
                        End If
                End Select
                'End V13
                Me.ComboBox3.Items.Add("Lockout")
        End Select
    End Sub

End Class
