' Fills ComboBox3 with the field names offered for find/replace, choosing the list from TypeData
' and, for trunk, site and fleet-map data, trimming it by SelectedSystemType. Option Compare Text
' makes every string comparison here case-insensitive, so a SelectedSystemType of "mot" matches
' "MOT". The method only appends items and never clears ComboBox3, so calling it again without
' clearing the list elsewhere duplicates entries. TypeData values outside 1 to 8 add nothing and
' leave the list as it was.
Option Compare Text

Partial Public Class FrmFindReplace
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#End Region

#Region "Functions"

#Region "Set Controls"

    ''' <summary>
    ''' The items are added in a fixed order per case, so each field name's position in ComboBox3
    ''' depends on which optional items before it were added for the current SelectedSystemType.
    ''' </summary>
    Private Sub SetDataEntryPanel346XT_15X()

        Select Case TypeData

            Case 1 'Systems

                ComboBox3.Items.Add("System Name")
                ComboBox3.Items.Add("Quick Key")
                ComboBox3.Items.Add("Startup Key")
                ComboBox3.Items.Add("Number Tag")
                ComboBox3.Items.Add("Lockout")
                ComboBox3.Items.Add("Hold Time")
                ComboBox3.Items.Add("Delay")
                ComboBox3.Items.Add("Record")

            Case 2 'Groups

                ComboBox3.Items.Add("Group Name")
                ComboBox3.Items.Add("Quick Key")
                ComboBox3.Items.Add("Lockout")
                ComboBox3.Items.Add("GPS Enable")
                ComboBox3.Items.Add("Latitude")
                ComboBox3.Items.Add("Longitude")
                ComboBox3.Items.Add("Range")


            Case 3 'Channels

                ComboBox3.Items.Add("Channel Name")
                ComboBox3.Items.Add("Frequency")
                ComboBox3.Items.Add("Number Tag")
                ComboBox3.Items.Add("Tone")
                ComboBox3.Items.Add("Tone L/O")
                ComboBox3.Items.Add("Modulation")
                ComboBox3.Items.Add("Attenuation")
                ComboBox3.Items.Add("Priority")
                ComboBox3.Items.Add("Alert Tone")
                ComboBox3.Items.Add("Alert Level")
                ComboBox3.Items.Add("Alert Light")
                ComboBox3.Items.Add("Record")
                ComboBox3.Items.Add("Lockout")
                ComboBox3.Items.Add("Volume Offset")

            ' An empty SelectedSystemType adds every trunk field, so an unknown type shows the
            ' full list rather than a reduced one.
            Case 4 'Trunk Systems

                ComboBox3.Items.Add("System Name")
                ComboBox3.Items.Add("Number Tag")
                ' Negating the chain of inequalities means the item appears when the type is
                ' empty, MOT or EDC; the OrElse adds LTR. For example, "EDS" fails both parts, so
                ' it gets no ID Scan / Search entry.
                If Not (SelectedSystemType <> String.Empty AndAlso SelectedSystemType <> "MOT" AndAlso SelectedSystemType <> "EDC") OrElse _
                                SelectedSystemType = "LTR" Then ComboBox3.Items.Add("ID Scan / Search")
                ' This is the same test with EDS also allowed, so Delay appears for empty, MOT,
                ' EDC, EDS and LTR. A type of "EDS" therefore ends with System Name, Number Tag,
                ' Delay and Record only.
                If Not (SelectedSystemType <> String.Empty AndAlso SelectedSystemType <> "MOT" AndAlso SelectedSystemType <> "EDC" AndAlso SelectedSystemType <> "EDS") OrElse _
                                SelectedSystemType = "LTR" Then ComboBox3.Items.Add("Delay")
                ComboBox3.Items.Add("Record")
                ' The emergency entries on this line and the next two share one test and appear
                ' only for empty, MOT or EDC. The OrElse repeats EDC, which the negated part
                ' already allows.
                If Not (SelectedSystemType <> String.Empty AndAlso SelectedSystemType <> "MOT") OrElse _
                                SelectedSystemType = "EDC" Then ComboBox3.Items.Add("Emerg. Alert")
                If Not (SelectedSystemType <> String.Empty AndAlso SelectedSystemType <> "MOT") OrElse _
                                SelectedSystemType = "EDC" Then ComboBox3.Items.Add("Emerg. Alert Level")
                If Not (SelectedSystemType <> String.Empty AndAlso SelectedSystemType <> "MOT") OrElse _
                                SelectedSystemType = "EDC" Then ComboBox3.Items.Add("Emerg. Light")
                ' Each of these four fields belongs to one system type, MOT or EDC, and is also
                ' shown when the type is empty.
                If SelectedSystemType = String.Empty OrElse SelectedSystemType = "MOT" Then ComboBox3.Items.Add("Motorola ID Format")
                If SelectedSystemType = String.Empty OrElse SelectedSystemType = "EDC" Then ComboBox3.Items.Add("EDACS ID Format")
                If SelectedSystemType = String.Empty OrElse SelectedSystemType = "MOT" Then ComboBox3.Items.Add("Status Bit")
                If SelectedSystemType = String.Empty OrElse SelectedSystemType = "MOT" Then ComboBox3.Items.Add("End Code")
                ' This uses the same set as ID Scan / Search, so both ID-scan entries appear or
                ' disappear together.
                If Not (SelectedSystemType <> String.Empty AndAlso SelectedSystemType <> "MOT" AndAlso SelectedSystemType <> "EDC") OrElse _
                                SelectedSystemType = "LTR" Then ComboBox3.Items.Add("Priority ID Scan")

            ' This list is identical to the Groups list in case 2.
            Case 5 'Conventional C. Freq Systems

                ComboBox3.Items.Add("Group Name")
                ComboBox3.Items.Add("Quick Key")
                ComboBox3.Items.Add("Lockout")
                ComboBox3.Items.Add("GPS Enable")
                ComboBox3.Items.Add("Latitude")
                ComboBox3.Items.Add("Longitude")
                ComboBox3.Items.Add("Range")

            Case 6 'Talkgroups

                ComboBox3.Items.Add("TGID Name")
                ComboBox3.Items.Add("TGID")
                ComboBox3.Items.Add("Number Tag")
                ComboBox3.Items.Add("Priority")
                ComboBox3.Items.Add("Alert Tone")
                ComboBox3.Items.Add("Alert Level")
                ComboBox3.Items.Add("Alert Light")
                ComboBox3.Items.Add("Record")
                ComboBox3.Items.Add("Lockout")
                ComboBox3.Items.Add("Volume Offset")

            Case 7 'CDR Type Systems

                ComboBox3.Items.Add("Site Name")
                ComboBox3.Items.Add("Quick Key")
                ComboBox3.Items.Add("Startup Key")
                ComboBox3.Items.Add("Modulation")
                ComboBox3.Items.Add("Attenuation")
                ComboBox3.Items.Add("Lockout")
                ComboBox3.Items.Add("Hold Time")
                ' Control Ch. Only is the only field in this list that depends on the system type,
                ' and it is offered for empty or MOT.
                If SelectedSystemType = String.Empty OrElse SelectedSystemType = "MOT" Then ComboBox3.Items.Add("Control Ch. Only")
                ComboBox3.Items.Add("GPS Enable")
                ComboBox3.Items.Add("Latitude")
                ComboBox3.Items.Add("Longitude")
                ComboBox3.Items.Add("Range")

            Case 8 'Conventional Freq Fleet Maps / Scan Lists

                ComboBox3.Items.Add("Frequency")
                ' LCN appears for an empty type or for EDC and LTR, so a MOT fleet map shows only
                ' Frequency and Lockout.
                If Not (SelectedSystemType <> String.Empty AndAlso SelectedSystemType <> "EDC") OrElse _
                                SelectedSystemType = "LTR" Then ComboBox3.Items.Add("LCN")
                ComboBox3.Items.Add("Lockout")

        End Select

    End Sub

#End Region

#End Region

End Class
