' Builds a complete HTML report of the scanner database as one string: an inline style sheet
' followed by optional sections for database info, statistics, quick keys, number tags and a
' favorites/systems listing. ExportHTML picks the sections from the check boxes, gathers data from
' the EnumerateTreeView helpers and walks the tree nodes, passing each favorite, system, group and
' channel record to ExportHTMLDatabase. That helper looks up the column layout for a record type
' and writes a header row and a data row. A shared ByRef flag lets consecutive channel-level
' records go into one table opened by the first of them. Option Compare Text makes every string
' comparison here ignore case, including the record-type tests and the Select Case on type.
Option Compare Text

Imports ProScan1

Partial Public Class DynamicDatabase_C
    Inherits BaseForm

    ''' <summary>
    ''' Each section switch is on when its check box is checked or when Nothing is passed for it, so
    ''' passing Nothing for every box exports every section. treeview1 has two roles: its checked
    ''' nodes choose which favorites and systems are listed, and its presence adds the database file
    ''' row and enables the systems section. When it is Nothing the systems section is skipped even
    ''' if Checkbox6 is on. Sections are written in a fixed order: info, statistics, quick keys,
    ''' number tags, systems.
    ''' </summary>
    Public Function ExportHTML(Checkbox1 As CheckBox, Checkbox2 As CheckBox, Checkbox4 As CheckBox, Checkbox5 As CheckBox, Checkbox6 As CheckBox, CheckBox7 As CheckBox, treeview1 As TreeView) As String
        Dim htmlstring As New Text.StringBuilder
        Dim node As TreeNode
        ' item holds the current record's fields after a Tag or tag string is split on CRLF or
        ' tab; every level of the tree walk reuses it and reassigns it before reading.
        Dim item() As String
        ' flag is passed ByRef to ExportHTMLDatabase for channel records and is reset for each
        ' group, so the first channel under each group opens a fresh table with a header.
        Dim flag As Boolean

        Dim DBInfo As Boolean
        ' A missing check box counts as checked, so the section is included by default; the same
        ' pattern follows for each switch below.
        If Checkbox1 Is Nothing OrElse Checkbox1.Checked = True Then DBInfo = True

        Dim quickkeys As Boolean
        If Checkbox2 Is Nothing OrElse Checkbox2.Checked = True Then quickkeys = True

        Dim numbertags As Boolean
        If Checkbox4 Is Nothing OrElse Checkbox4.Checked = True Then numbertags = True

        Dim stats As Boolean
        If Checkbox5 Is Nothing OrElse Checkbox5.Checked = True Then stats = True

        Dim systems As Boolean
        If Checkbox6 Is Nothing OrElse Checkbox6.Checked = True Then systems = True

        Dim showallvals As Boolean
        ' showallvals widens every record table from the columns marked for default display to all
        ' columns, and also enables the band-plan table for Site records.
        If CheckBox7 Is Nothing OrElse CheckBox7.Checked = True Then showallvals = True

        ' The style sheet below is fixed text and defines the span, th, td and band-plan classes
        ' that the generated section markup refers to.
        htmlstring.Append("<html>" & vbCrLf)

        htmlstring.Append("<head>" & vbCrLf)

        htmlstring.Append("<title>ProScan</title>" & vbCrLf)
        htmlstring.Append("<style type='text/css'>" & vbCrLf)

        htmlstring.Append("body {" & vbCrLf)
        htmlstring.Append("    font-family: Verdana,Arial,Helvetica,'Trebuchet MS',Sans-Serif;" & vbCrLf)
        htmlstring.Append("    background-color: #FFFFFF;" & vbCrLf)
        htmlstring.Append("}" & vbCrLf)
        htmlstring.Append("" & vbCrLf)
        htmlstring.Append("hr {" & vbCrLf)
        htmlstring.Append("    color: #000000;" & vbCrLf)
        htmlstring.Append("    height: 1px;" & vbCrLf)
        htmlstring.Append("}" & vbCrLf)
        htmlstring.Append("" & vbCrLf)
        htmlstring.Append("table {" & vbCrLf)
        htmlstring.Append("    border-spacing: 0px;" & vbCrLf)
        htmlstring.Append("}" & vbCrLf)
        htmlstring.Append("" & vbCrLf)
        htmlstring.Append(".span1 {" & vbCrLf)
        htmlstring.Append("    font-size: 18px;" & vbCrLf)
        htmlstring.Append("    font-weight: bold;" & vbCrLf)
        htmlstring.Append("    color: #0000FF;" & vbCrLf)
        htmlstring.Append("}" & vbCrLf)
        htmlstring.Append("" & vbCrLf)
        htmlstring.Append(".span2 {" & vbCrLf)
        htmlstring.Append("    font-size: 16px;" & vbCrLf)
        htmlstring.Append("    font-weight: bold;" & vbCrLf)
        htmlstring.Append("    color: #0000FF;" & vbCrLf)
        htmlstring.Append("}" & vbCrLf)
        htmlstring.Append("" & vbCrLf)
        htmlstring.Append(".span3 {" & vbCrLf)
        htmlstring.Append("    font-size: 14px;" & vbCrLf)
        htmlstring.Append("    font-weight: bold;" & vbCrLf)
        htmlstring.Append("}" & vbCrLf)
        htmlstring.Append("" & vbCrLf)
        htmlstring.Append("td {" & vbCrLf)
        htmlstring.Append("    padding: 1px;" & vbCrLf)
        htmlstring.Append("    text-align: left;" & vbCrLf)
        htmlstring.Append("}" & vbCrLf)
        htmlstring.Append("" & vbCrLf)
        htmlstring.Append(".th1 {" & vbCrLf)
        htmlstring.Append("    text-align: left;" & vbCrLf)
        htmlstring.Append("    width: 150px;" & vbCrLf)
        htmlstring.Append("    border-bottom-style: solid;" & vbCrLf)
        htmlstring.Append("    border-bottom-color: #000000;" & vbCrLf)
        htmlstring.Append("    border-bottom-width: 1px;" & vbCrLf)
        htmlstring.Append("    padding: 1px;" & vbCrLf)
        htmlstring.Append("    font-size: 14px;" & vbCrLf)
        htmlstring.Append("}" & vbCrLf)
        htmlstring.Append("" & vbCrLf)
        htmlstring.Append(".td1 {" & vbCrLf)
        htmlstring.Append("    text-align: left;" & vbCrLf)
        htmlstring.Append("    padding: 1px;" & vbCrLf)
        htmlstring.Append("}" & vbCrLf)
        htmlstring.Append("" & vbCrLf)
        htmlstring.Append(".td2 {" & vbCrLf)
        htmlstring.Append("    text-align: right;" & vbCrLf)
        htmlstring.Append("    padding: 1px;" & vbCrLf)
        htmlstring.Append("}" & vbCrLf)
        htmlstring.Append("" & vbCrLf)
        ' The divbp, tablebp, thbp and tdbp rules style the band-plan block for Site records: a
        ' 20px-tall div with overflow auto, holding an absolutely positioned table pulled up by
        ' 20px.
        htmlstring.Append(".divbp {" & vbCrLf)
        htmlstring.Append("    margin-top: 20px;" & vbCrLf)
        htmlstring.Append("    height: 20px;" & vbCrLf)
        htmlstring.Append("    overflow: auto; " & vbCrLf)
        htmlstring.Append("}" & vbCrLf)
        htmlstring.Append("" & vbCrLf)
        htmlstring.Append(".tablebp {" & vbCrLf)
        htmlstring.Append("    position: absolute;" & vbCrLf)
        htmlstring.Append("    margin-top: -20px;" & vbCrLf)
        htmlstring.Append("    border-spacing: 0px;" & vbCrLf)
        htmlstring.Append("}" & vbCrLf)
        htmlstring.Append("" & vbCrLf)
        htmlstring.Append(".thbp {" & vbCrLf)
        htmlstring.Append("    border-bottom-style: solid;" & vbCrLf)
        htmlstring.Append("    border-bottom-color: #000000;" & vbCrLf)
        htmlstring.Append("    border-bottom-width: 1px;" & vbCrLf)
        htmlstring.Append("    padding: 1px;" & vbCrLf)
        htmlstring.Append("    font-size: 14px;" & vbCrLf)
        htmlstring.Append("    font-weight: bold;" & vbCrLf)
        htmlstring.Append("}" & vbCrLf)
        htmlstring.Append("" & vbCrLf)
        htmlstring.Append(".tdbp {" & vbCrLf)
        htmlstring.Append("    padding: 1px;" & vbCrLf)
        htmlstring.Append("}" & vbCrLf)
        htmlstring.Append("" & vbCrLf)
        htmlstring.Append("</style>" & vbCrLf)

        htmlstring.Append("</head>" & vbCrLf)

        htmlstring.Append("<body>" & vbCrLf)

        If DBInfo = True Then

            ' With a tree supplied, the heading reads ProScan and a database file path row is
            ' added. Without one, the heading reads Database Info and only the date and scanner
            ' type rows appear.
            If treeview1 IsNot Nothing Then
                htmlstring.Append("<span class='span1'>ProScan</span><br><br>" & vbCrLf)

                htmlstring.Append("<table>" & vbCrLf)
                htmlstring.Append("<tr>" & vbCrLf)
                htmlstring.Append("<td>Date Generated:&nbsp;&nbsp;&nbsp;</td>" & vbCrLf)

                htmlstring.Append("<td>" & ProScan1.Common_PS_RF.GetCurrentDateTime(2) & "</td>" & vbCrLf)

                htmlstring.Append("</tr>" & vbCrLf)
                htmlstring.Append("<tr>" & vbCrLf)
                htmlstring.Append("<td>Scanner Type:" & vbCrLf)
                htmlstring.Append("<td>" & Main._RadioType.ToString & "</td>" & vbCrLf)
                htmlstring.Append("</tr>" & vbCrLf)
                htmlstring.Append("<tr>" & vbCrLf)
                htmlstring.Append("<td>Database File:</td>" & vbCrLf)
                htmlstring.Append("<td>" & Main.DBFile_C & "</td>" & vbCrLf)
                htmlstring.Append("</tr>" & vbCrLf)
                htmlstring.Append("</table>" & vbCrLf)
                htmlstring.Append("<hr>" & vbCrLf)


            Else
                htmlstring.Append("<span class='span1'>Database Info</span><br><br>" & vbCrLf)

                htmlstring.Append("<table>" & vbCrLf)
                htmlstring.Append("<tr>" & vbCrLf)
                htmlstring.Append("<td>Date Generated:&nbsp;&nbsp;&nbsp;</td>" & vbCrLf)
                htmlstring.Append("<td>" & ProScan1.Common_PS_RF.GetCurrentDateTime(2) & "</td>" & vbCrLf)
                htmlstring.Append("</tr>" & vbCrLf)
                htmlstring.Append("<tr>" & vbCrLf)
                htmlstring.Append("<td>Scanner Type:" & vbCrLf)
                htmlstring.Append("<td>" & Main._RadioType.ToString & "</td>" & vbCrLf)
                htmlstring.Append("</tr>" & vbCrLf)
                htmlstring.Append("</table>" & vbCrLf)
                htmlstring.Append("<hr>" & vbCrLf)
            End If

        End If

        If stats = True Then
            ' The statistics array is read by fixed position. Indices 0 to 9 map in turn to
            ' favorites, conventional systems, trunk systems, conventional groups, trunk groups,
            ' sites, conventional frequencies, TGIDs, trunk frequencies and UIDs, so it must hold
            ' at least ten entries.
            Dim statistics() As Integer = EnumerateTreeViewGetStats()

            htmlstring.Append("<span class='span2'>Statistics</span><br><br>" & vbCrLf)
            htmlstring.Append("<table>" & vbCrLf)
            htmlstring.Append("<tr>" & vbCrLf)
            htmlstring.Append("<td width='210px'><span class='span3'>Type</span></td>" & vbCrLf)
            htmlstring.Append("<td style='width: 80px;text-align: right'><span class='span3'>Quantity</span></td>" & vbCrLf)
            htmlstring.Append("<tr>" & vbCrLf)
            htmlstring.Append("<td>Favorites</td>" & vbCrLf)
            htmlstring.Append("<td class='td2'>" & statistics(0) & "</td>" & vbCrLf)
            htmlstring.Append("</tr>" & vbCrLf)
            htmlstring.Append("<tr>" & vbCrLf)
            htmlstring.Append("<td>Conventional Systems</td>" & vbCrLf)
            htmlstring.Append("<td class='td2'>" & statistics(1) & "</td>" & vbCrLf)
            htmlstring.Append("</tr>" & vbCrLf)
            htmlstring.Append("<tr>" & vbCrLf)
            htmlstring.Append("<td>Trunk Systems</td>" & vbCrLf)
            htmlstring.Append("<td class='td2'>" & statistics(2) & "</td>" & vbCrLf)
            htmlstring.Append("</tr>" & vbCrLf)
            htmlstring.Append("<tr>" & vbCrLf)
            htmlstring.Append("<td>Conventional Groups</td>" & vbCrLf)
            htmlstring.Append("<td class='td2'>" & statistics(3) & "</td>" & vbCrLf)
            htmlstring.Append("</tr>" & vbCrLf)
            htmlstring.Append("<tr>" & vbCrLf)
            htmlstring.Append("<td>Trunk Groups</td>" & vbCrLf)
            htmlstring.Append("<td class='td2'>" & statistics(4) & "</td>" & vbCrLf)
            htmlstring.Append("</tr>" & vbCrLf)

            htmlstring.Append("<tr>" & vbCrLf)
            htmlstring.Append("<td>Sites</td>" & vbCrLf)
            htmlstring.Append("<td class='td2'>" & statistics(5) & "</td>" & vbCrLf)
            htmlstring.Append("</tr>" & vbCrLf)
            htmlstring.Append("<tr>" & vbCrLf)
            htmlstring.Append("<td>Conventional Frequencies</td>" & vbCrLf)
            htmlstring.Append("<td class='td2'>" & statistics(6) & "</td>" & vbCrLf)
            htmlstring.Append("</tr>" & vbCrLf)
            htmlstring.Append("<tr>" & vbCrLf)
            htmlstring.Append("<td>TGIDs</td>" & vbCrLf)
            htmlstring.Append("<td class='td2'>" & statistics(7) & "</td>" & vbCrLf)
            htmlstring.Append("</tr>" & vbCrLf)
            htmlstring.Append("<tr>" & vbCrLf)
            htmlstring.Append("<td>Trunk Frequencies</td>" & vbCrLf)
            htmlstring.Append("<td class='td2'>" & statistics(8) & "</td>" & vbCrLf)
            htmlstring.Append("</tr>" & vbCrLf)
            htmlstring.Append("<tr>" & vbCrLf)
            htmlstring.Append("<td>UIDs</td>" & vbCrLf)
            htmlstring.Append("<td class='td2'>" & statistics(9) & "</td>" & vbCrLf)
            htmlstring.Append("</tr>" & vbCrLf)
            htmlstring.Append("</table>" & vbCrLf)
            htmlstring.Append("<hr>" & vbCrLf)
        End If

        If quickkeys = True Then
            ' SystemSiteKeys is indexed by favorite key, system slot and site/department slot.
            ' Slot (i, 0, 0) holds the favorite name, (i, t, 0) with t of 1 or more holds a system
            ' name, and (i, t, z) with z of 1 or more holds a department or site name.
            Dim SystemSiteKeys As String(,,) = EnumerateTreeViewGetSystemSiteKeys()

            ' The table has nine columns, and the three header rows stagger numbers and names so
            ' each deeper level shifts right by three cells: favorite names span 7 columns, system
            ' names 4, and site names 1.
            htmlstring.Append("<span class='span2'>Quick Keys</span><br><br>" & vbCrLf)
            htmlstring.Append("<table>" & vbCrLf)
            htmlstring.Append("<tr>" & vbCrLf)
            htmlstring.Append("<td class='td2'><span class='span3'>FQK #</span></td>" & vbCrLf)
            htmlstring.Append("<td width='15px'></td>" & vbCrLf)
            htmlstring.Append("<td colspan='7'><span class='span3'>Favorite Name</span></td>" & vbCrLf)
            htmlstring.Append("</tr>" & vbCrLf)
            htmlstring.Append("<tr>" & vbCrLf)
            htmlstring.Append("<td></td>" & vbCrLf)
            htmlstring.Append("<td></td>" & vbCrLf)
            htmlstring.Append("<td width='15px'></td>" & vbCrLf)
            htmlstring.Append("<td class='td2'><span class='span3'>SQK #</span></td>" & vbCrLf)
            htmlstring.Append("<td width='15px'></td>" & vbCrLf)
            htmlstring.Append("<td colspan='4'><span class='span3'>System Name</span></td>" & vbCrLf)
            htmlstring.Append("</tr>" & vbCrLf)
            htmlstring.Append("<tr>" & vbCrLf)
            htmlstring.Append("<td></td>" & vbCrLf)
            htmlstring.Append("<td></td>" & vbCrLf)
            htmlstring.Append("<td></td>" & vbCrLf)
            htmlstring.Append("<td></td>" & vbCrLf)
            htmlstring.Append("<td></td>" & vbCrLf)
            htmlstring.Append("<td width='15px'></td>" & vbCrLf)
            htmlstring.Append("<td class='td2'><span class='span3'>S/DQK #</span></td>" & vbCrLf)
            htmlstring.Append("<td width='15px'></td>" & vbCrLf)
            htmlstring.Append("<td><span class='span3'>Department Or Site Name</span></td>" & vbCrLf)
            htmlstring.Append("</tr>" & vbCrLf)

            ' The favorite quick key shown is the first array index itself, so index 0 appears as
            ' FQK 0, unlike the lower levels, which print one less than their index.
            Dim count1 As Integer = SystemSiteKeys.GetUpperBound(0)
            For i As Integer = 0 To count1
                ' A favorite whose name slot is null or blank is skipped together with all of its
                ' systems and sites, even if those slots hold names.
                If SystemSiteKeys(i, 0, 0) IsNot Nothing AndAlso SystemSiteKeys(i, 0, 0).Trim <> String.Empty Then
                    htmlstring.Append("<tr>" & vbCrLf)
                    htmlstring.Append("<td class='td2'>" & i & "</td>" & vbCrLf)
                    htmlstring.Append("<td></td>" & vbCrLf)
                    ' Only favorite names are trimmed before display; system and site names are
                    ' written as stored.
                    htmlstring.Append("<td colspan='7'>" & SystemSiteKeys(i, 0, 0).Trim & "</td>" & vbCrLf)
                    htmlstring.Append("</tr>" & vbCrLf)

                    Dim count2 As Integer = SystemSiteKeys.GetUpperBound(1)
                    ' Slot 0 of the second dimension holds the favorite name, so systems start at
                    ' 1 and are shown one lower: t = 1 prints SQK 0.
                    For t As Integer = 1 To count2
                        If SystemSiteKeys(i, t, 0) IsNot Nothing AndAlso SystemSiteKeys(i, t, 0).Trim <> String.Empty Then
                            htmlstring.Append("<tr>" & vbCrLf)
                            htmlstring.Append("<td></td>" & vbCrLf)
                            htmlstring.Append("<td></td>" & vbCrLf)
                            htmlstring.Append("<td></td>" & vbCrLf)
                            htmlstring.Append("<td>" & t - 1 & "</td>" & vbCrLf)
                            htmlstring.Append("<td></td>" & vbCrLf)
                            htmlstring.Append("<td colspan='4'>" & SystemSiteKeys(i, t, 0) & "</td>" & vbCrLf)
                            htmlstring.Append("</tr>" & vbCrLf)

                        End If

                        ' Sites and departments are scanned even when the system name slot is
                        ' blank, so they can be listed without a system row above them.
                        Dim count3 As Integer = SystemSiteKeys.GetUpperBound(2)
                        ' As with systems, z is shown minus one. For example, a name in
                        ' SystemSiteKeys(3, 2, 5) is printed under FQK 3, after SQK 1, as S/DQK 4.
                        For z As Integer = 1 To count3
                            If SystemSiteKeys(i, t, z) IsNot Nothing AndAlso SystemSiteKeys(i, t, z).Trim <> String.Empty Then
                                htmlstring.Append("<tr>" & vbCrLf)
                                htmlstring.Append("<td></td>" & vbCrLf)
                                htmlstring.Append("<td></td>" & vbCrLf)
                                htmlstring.Append("<td></td>" & vbCrLf)
                                htmlstring.Append("<td></td>" & vbCrLf)
                                htmlstring.Append("<td></td>" & vbCrLf)
                                htmlstring.Append("<td></td>" & vbCrLf)
                                htmlstring.Append("<td>" & z - 1 & "</td>" & vbCrLf)
                                htmlstring.Append("<td></td>" & vbCrLf)
                                htmlstring.Append("<td>" & SystemSiteKeys(i, t, z) & "</td>" & vbCrLf)
                                htmlstring.Append("</tr>" & vbCrLf)

                            End If
                        Next

                    Next

                End If
            Next

            htmlstring.Append("</table>" & vbCrLf)
            htmlstring.Append("<hr>" & vbCrLf)

        End If

        If numbertags = True Then

            Dim numbertagList As List(Of String) = EnumerateTreeViewGetSystemChannelNumberTag()
            ' The list is sorted in place with NumberTagSecondlevelListComparer_C, which works on
            ' the raw tag strings before any splitting.
            numbertagList.Sort(New NumberTagSecondlevelListComparer_C)

            htmlstring.Append("<span class='span2'>Number Tags</span><br><br>" & vbCrLf)
            htmlstring.Append("<table>" & vbCrLf)
            htmlstring.Append("<tr>" & vbCrLf)
            htmlstring.Append("<td class='td2'><span class='span3'>Favorite #</span></td>" & vbCrLf)
            htmlstring.Append("<td width='15px'></td>" & vbCrLf)
            htmlstring.Append("<td><span class='span3'>Favorite Name</span></td>" & vbCrLf)
            htmlstring.Append("<td width='15px'></td>" & vbCrLf)
            htmlstring.Append("<td class='td2'><span class='span3'>System #</span></td>" & vbCrLf)
            htmlstring.Append("<td width='15px'></td>" & vbCrLf)
            htmlstring.Append("<td><span class='span3'>System Name</span></td>" & vbCrLf)
            htmlstring.Append("<td width='15px'></td>" & vbCrLf)
            htmlstring.Append("<td class='td2'><span class='span3'>Channel #</span></td>" & vbCrLf)
            htmlstring.Append("<td width='15px'></td>" & vbCrLf)
            htmlstring.Append("<td><span class='span3'>Channel Name</span></td>" & vbCrLf)
            htmlstring.Append("<td width='15px'></td>" & vbCrLf)
            htmlstring.Append("</tr>" & vbCrLf)

            For Each tag As String In numbertagList

                ' Each tag string is split on CRLF or tab. Fields 0 to 5 fill, in order, the
                ' favorite number, favorite name, system number, system name, channel number and
                ' channel name columns.
                item = tag.Split(New String() {vbCrLf, vbTab}, StringSplitOptions.None)
                ' Entries with fewer than six fields are silently dropped, and any fields past
                ' index 5 are ignored.
                If item.Length > 5 Then

                    htmlstring.Append("<tr>" & vbCrLf)
                    htmlstring.Append("<td class='td2'>" & item(0) & "</td>" & vbCrLf)
                    htmlstring.Append("<td></td>" & vbCrLf)
                    htmlstring.Append("<td>" & item(1) & "</td>" & vbCrLf)
                    htmlstring.Append("<td></td>" & vbCrLf)
                    htmlstring.Append("<td>" & item(2) & "</td>" & vbCrLf)
                    htmlstring.Append("<td></td>" & vbCrLf)
                    htmlstring.Append("<td>" & item(3) & "</td>" & vbCrLf)
                    htmlstring.Append("<td></td>" & vbCrLf)
                    htmlstring.Append("<td>" & item(4) & "</td>" & vbCrLf)
                    htmlstring.Append("<td></td>" & vbCrLf)
                    htmlstring.Append("<td>" & item(5) & "</td>" & vbCrLf)
                    htmlstring.Append("<td></td>" & vbCrLf)
                    htmlstring.Append("</tr>" & vbCrLf)

                End If

            Next

            htmlstring.Append("</table>" & vbCrLf)
            htmlstring.Append("<hr>" & vbCrLf)

        End If

        ' The systems listing needs the display tree: its checked top-level nodes are favorites
        ' and their checked children are systems.
        If treeview1 IsNot Nothing Then
            If systems = True Then
                Dim SysName As String = String.Empty
                htmlstring.Append("<span class='span2'>Favorites / Systems</span><br><br>" & vbCrLf)

                '---favorites---
                For Each node In treeview1.Nodes
                    ' Only checked favorites are listed, so an unchecked favorite hides all of its
                    ' systems even if they are checked.
                    If node.Checked = True Then

                        ' The display node's Tag is a key into TreeView101, and the matching node
                        ' there carries the record fields in its own Tag. The result is used
                        ' without a check, so every checked node must have a match.
                        Dim Favnode As TreeNode = General.FindNodeByHashCode(TreeView101.Nodes, node.Tag.ToString)
                        item = Favnode.Tag.ToString.Split(New String() {vbCrLf, vbTab}, StringSplitOptions.None)

                        htmlstring.Append("<table>" & vbCrLf)
                        htmlstring.Append("<tr>" & vbCrLf)
                        ' Nesting is shown by an empty leading cell of 0, 30, 60 and 90 pixels for
                        ' favorites, systems, groups and channels respectively.
                        htmlstring.Append("<td width='0px'></td>" & vbCrLf)
                        htmlstring.Append("<td>" & vbCrLf)
                        ' For a favorite, field 0 is the record type, and no system type is given.
                        ' Because the literal False is passed for flag, any change
                        ' ExportHTMLDatabase makes to it is discarded, so the favorite always gets
                        ' a complete table.
                        htmlstring.Append(ExportHTMLDatabase(item(0), item, False, String.Empty, showallvals))
                        htmlstring.Append("</td>" & vbCrLf)
                        htmlstring.Append("</tr>" & vbCrLf)
                        htmlstring.Append("</table>" & vbCrLf)

                        '---conv/trunk systems---
                        For Each node2 As TreeNode In node.Nodes
                            If node2.Checked = True Then

                                Dim sysnode As TreeNode = General.FindNodeByHashCode(TreeView101.Nodes, node2.Tag.ToString)

                                item = sysnode.Tag.ToString.Split(New String() {vbCrLf, vbTab}, StringSplitOptions.None)
                                ' For a system record, field 6 is both the record type and the
                                ' system type. It is kept in SysName so every group and channel
                                ' below this system is looked up with the same system type.
                                SysName = item(6)

                                ' This table and its row stay open while the groups are written
                                ' inside it, and they are closed after the group loop.
                                htmlstring.Append("<table>" & vbCrLf)
                                htmlstring.Append("<tr>" & vbCrLf)
                                htmlstring.Append("<td width='30px'></td>" & vbCrLf)
                                htmlstring.Append("<td>" & vbCrLf)
                                htmlstring.Append(ExportHTMLDatabase(item(6), item, False, SysName, showallvals))
                                htmlstring.Append("</td>" & vbCrLf)


                                '---group---
                                For Each groupnode As TreeNode In sysnode.Nodes

                                    ' Groups are taken from the TreeView101 node, not the display
                                    ' tree, so every group of a checked system is exported whether
                                    ' or not it appears or is checked in treeview1.
                                    item = groupnode.Tag.ToString.Split(New String() {vbCrLf, vbTab}, StringSplitOptions.None)

                                    htmlstring.Append("<table>" & vbCrLf)
                                    htmlstring.Append("<tr>" & vbCrLf)
                                    htmlstring.Append("<td width='60px'></td>" & vbCrLf)
                                    htmlstring.Append("<td>" & vbCrLf)
                                    htmlstring.Append(ExportHTMLDatabase(item(0), item, False, SysName, showallvals))
                                    htmlstring.Append("</td>" & vbCrLf)
                                    htmlstring.Append("</tr>" & vbCrLf)
                                    htmlstring.Append("</table>" & vbCrLf)

                                    htmlstring.Append("<table>" & vbCrLf)
                                    htmlstring.Append("<tr>" & vbCrLf)
                                    htmlstring.Append("<td width='90px'></td>" & vbCrLf)
                                    htmlstring.Append("<td>" & vbCrLf)
                                    ' Resetting flag makes the first channel-level record of this
                                    ' group open a table with a header row; later records only add
                                    ' rows to it.
                                    flag = False

                                    '---channel/f-list/site---
                                    For Each channelnode As TreeNode In groupnode.Nodes

                                        ' Children of a group can be channels, frequency lists or
                                        ' sites; field 0 of each Tag selects the column layout.
                                        item = channelnode.Tag.ToString.Split(New String() {vbCrLf, vbTab}, StringSplitOptions.None)
                                        ' flag is shared across this loop, and after the first
                                        ' call it stays True, which suppresses the header and the
                                        ' table close for C-Freq, TGID, T-Freq and UnitIds
                                        ' records.
                                        htmlstring.Append(ExportHTMLDatabase(item(0), item, flag, SysName, showallvals))

                                    Next

                                    ' flag becomes True only once a child has been exported, so a
                                    ' group with no children writes no closing tag here.
                                    If flag = True Then
                                        htmlstring.Append("</table><br>" & vbCrLf)
                                    End If

                                    htmlstring.Append("</td>" & vbCrLf)
                                    htmlstring.Append("</tr>" & vbCrLf)
                                    htmlstring.Append("</table>" & vbCrLf)

                                Next

                                htmlstring.Append("</tr>" & vbCrLf)
                                htmlstring.Append("</table>" & vbCrLf)

                            End If
                        Next
                    End If
                Next

                ' One rule closes the whole systems section and is written once, after all
                ' favorites.
                htmlstring.Append("<hr>" & vbCrLf)

            End If
        End If

        htmlstring.Append("</body>" & vbCrLf)
        htmlstring.Append("</html>" & vbCrLf)

        Return htmlstring.ToString
    End Function

    ''' <summary>
    ''' Writes one record as HTML for the given type. Columns come from LookupTable(type,
    ''' SystemType) as object rows: element 0 is the header text, element 3 equal to 1 marks a
    ''' default column, and element 4 is appended to the th/td class name. Cell values come from
    ''' ExportConvertValues given the column row and the record fields. For the four channel-level
    ''' types, a True flag means a table is already open, so only a data row is added and the caller
    ''' closes the table; any other type gets a complete table.
    ''' </summary>
    Private Function ExportHTMLDatabase(type As String, Data() As String, ByRef flag As Boolean, SystemType As String, ShowAllValues As Boolean) As Text.StringBuilder
        Dim str As New Text.StringBuilder
        Dim endindex As Integer

        Dim tablelist As ArrayList = LookupTable(type, SystemType)

        ' The empty Then branch is the continuing-table case: a header is skipped only for a
        ' channel-level type arriving with flag already True. For example, three TGID records in
        ' one group produce one header row and three data rows.
        If (type = "C-Freq" OrElse type = "TGID" OrElse type = "T-Freq" OrElse type = "UnitIds") AndAlso flag = True Then

        Else
            ' Setting flag here, for any type, tells the caller that a table has been opened.
            flag = True
            str.Append("<table>" & vbCrLf)
            str.Append("<tr>" & vbCrLf)

            For Each item As Object() In tablelist
                ' A column appears when all values are requested or its marker equals 1. The data
                ' loop below repeats the same test, so header cells and data cells stay aligned.
                If ShowAllValues = True OrElse CInt(item(3)) = 1 Then
                    str.Append("<th class='th" & CInt(item(4)) & "'>" & CStr(item(0)) & "&nbsp;&nbsp;</th>" & vbCrLf)
                End If
            Next

            str.Append("</tr>" & vbCrLf)
            str.Append("" & vbCrLf)

        End If

        str.Append("<tr>" & vbCrLf)

        For Each item As Object() In tablelist
            If ShowAllValues = True OrElse CInt(item(3)) = 1 Then
                str.Append("<td class='td" & CInt(item(4)) & "'>" & ExportConvertValues(item, Data) & "&nbsp;&nbsp;</td>" & vbCrLf)
            End If
        Next

        ' 12 is the length of "&nbsp;&nbsp;". This trims the padding from the last cell written.
        ' If no data cell was written, it trims the last header cell instead.
        endindex = str.ToString.LastIndexOf("&nbsp;&nbsp;")
        ' LastIndexOf returns -1 when no padded cell exists at all, so nothing is removed in that
        ' case.
        If endindex > -1 Then
            str.Remove(endindex, 12)
        End If

        str.Append("</tr>" & vbCrLf)

        ' Channel-level tables are left open for the records that follow; the caller closes them
        ' once the group's children are done.
        If type = "C-Freq" OrElse type = "TGID" OrElse type = "T-Freq" OrElse type = "UnitIds" Then

        Else
            str.Append("</table><br>" & vbCrLf)
        End If

        ' The band-plan table is added only in show-all mode and only for Site records, matched
        ' without regard to case.
        If ShowAllValues = True Then
            Select Case type
                Case "Site"
                    Dim bands() As String = Nothing
                    ' bands starts as Nothing and is used only if it is non-Nothing after
                    ' GetBandPlan returns.
                    GetBandPlan(Data, bands)

                    If bands IsNot Nothing Then
                        str.Append("<div class='divbp'><table class='tablebp'>" & vbCrLf)
                        str.Append("<tr>" & vbCrLf)
                        ' A 24-value plan is labelled as six band plans of four values each
                        ' (lower, upper, spacing, offset). A 32-value plan is labelled as sixteen
                        ' plans, 0 to F, of frequency and spacing. Any other length gets no header
                        ' cells, but its values are still written.
                        If bands.Length = 24 Then
                            str.Append("<th class='thbp'>BP 1 Lower Freq.</th><th class='thbp'>BP 1 Upper Freq.</th><th class='thbp'>BP 1 Spacing</th><th class='thbp'>BP 1 Offset</th><th class='thbp'>BP 2 Lower Freq.</th><th class='thbp'>BP 2 Upper Freq.</th><th class='thbp'>BP 2 Spacing</th><th class='thbp'>BP 2 Offset</th><th class='thbp'>BP 3 Lower Freq.</th><th class='thbp'>BP 3 Upper Freq.</th><th class='thbp'>BP 3 Spacing</th><th class='thbp'>BP 3 Offset</th><th class='thbp'>BP 4 Lower Freq.</th><th class='thbp'>BP 4 Upper Freq.</th><th class='thbp'>BP 4 Spacing</th><th class='thbp'>BP 4 Offset</th><th class='thbp'>BP 5 Lower Freq.</th><th class='thbp'>BP 5 Upper Freq.</th><th class='thbp'>BP 5 Spacing</th><th class='thbp'>BP 5 Offset</th><th class='thbp'>BP 6 Lower Freq.</th><th class='thbp'>BP 6 Upper Freq.</th><th class='thbp'>BP 6 Spacing</th><th class='thbp'>BP 6 Offset</th>" & vbCrLf)
                        ElseIf bands.Length = 32 Then
                            str.Append("<th class='thbp'>BP 0 Freq.</th><th class='thbp'>BP 0 Spacing</th><th class='thbp'>BP 1 Freq.</th><th class='thbp'>BP 1 Spacing</th><th class='thbp'>BP 2 Freq.</th><th class='thbp'>BP 2 Spacing</th><th class='thbp'>BP 3 Freq.</th><th class='thbp'>BP 3 Spacing</th><th class='thbp'>BP 4 Freq.</th><th class='thbp'>BP 4 Spacing</th><th class='thbp'>BP 5 Freq.</th><th class='thbp'>BP 5 Spacing</th><th class='thbp'>BP 6 Freq.</th><th class='thbp'>BP 6 Spacing</th><th class='thbp'>BP 7 Freq.</th><th class='thbp'>BP 7 Spacing</th><th class='thbp'>BP 8 Freq.</th><th class='thbp'>BP 8 Spacing</th><th class='thbp'>BP 9 Freq.</th><th class='thbp'>BP 9 Spacing</th><th class='thbp'>BP A Freq.</th><th class='thbp'>BP A Spacing</th><th class='thbp'>BP B Freq.</th><th class='thbp'>BP B Spacing</th><th class='thbp'>BP C Freq.</th><th class='thbp'>BP C Spacing</th><th class='thbp'>BP D Freq.</th><th class='thbp'>BP D Spacing</th><th class='thbp'>BP E Freq.</th><th class='thbp'>BP E Spacing</th><th class='thbp'>BP F Freq.</th><th class='thbp'>BP F Spacing</th>" & vbCrLf)
                        End If
                        str.Append("</tr>" & vbCrLf)
                        str.Append("<tr>" & vbCrLf)
                        ' Every value becomes one cell of a single row in array order, which
                        ' matches the order of the header labels above.
                        For q As Integer = 0 To bands.Length - 1
                            str.Append("<td class='tdbp'>" & bands(q) & "</td>" & vbCrLf)
                        Next

                        str.Append("</tr>" & vbCrLf)
                        str.Append("</table>" & vbCrLf)
                        str.Append("</div><br><br><br>" & vbCrLf)

                    End If
            End Select
        End If

        Return str
    End Function

End Class
