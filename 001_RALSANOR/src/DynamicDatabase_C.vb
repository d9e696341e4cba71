' Builds a complete, standalone HTML report of the scanner database and returns it as one string.
' ExportHTML writes a fixed head with embedded CSS. It then appends optional sections (info,
' statistics, quick keys, number tags, favorites/systems), each switched by a checkbox. The
' favorites/systems section walks the checked nodes of the passed tree and finds the matching node
' in TreeView101 from each node's Tag. It splits that node's tag into fields and hands them to
' ExportHTMLDatabase, which renders a table row from LookupTable column definitions. Option
' Compare Text makes every `=`, `<>` and Select Case on type names case-insensitive.
Option Compare Text
Imports System.Text

Partial Public Class DynamicDatabase_C
    Inherits BaseForm

    ''' <summary>
    ''' Tree that holds the full records; the tree passed to ExportHTML is only used for checked
    ''' state and for Tag keys that locate nodes here.
    ''' </summary>
    Friend WithEvents TreeView101 As MyTreeView_C

#Region "Export HTML Database"

    ''' <summary>
    ''' Each checkbox switches one section; passing Nothing counts as checked, so a call with all
    ''' Nothing exports every section with all columns. Checkbox1 is info, 2 quick keys, 4 number
    ''' tags, 5 statistics, 6 the favorites/systems tree, 7 show-all-values. A Nothing treeview1
    ''' shortens the info block and skips the tree section.
    ''' </summary>
    Public Function ExportHTML( _
     ByVal Checkbox1 As CheckBox, _
     ByVal Checkbox2 As CheckBox, _
     ByVal Checkbox4 As CheckBox, _
     ByVal Checkbox5 As CheckBox, _
     ByVal Checkbox6 As CheckBox, _
     ByVal CheckBox7 As CheckBox, _
     ByVal treeview1 As TreeView) As String

        ' sb collects the whole document in order; Data is reused as the split buffer by the
        ' number-tag and tree sections.
        Dim sb As StringBuilder = New StringBuilder
        Dim Data() As String

        '' Get export options
        Dim ExportInfo As Boolean
        ' OrElse short-circuits, so a Nothing checkbox is never dereferenced and simply enables
        ' its section.
        If Checkbox1 Is Nothing OrElse Checkbox1.Checked = True Then ExportInfo = True
        Dim ExportQuickKeys As Boolean
        If Checkbox2 Is Nothing OrElse Checkbox2.Checked = True Then ExportQuickKeys = True
        Dim ExportNumberTags As Boolean
        If Checkbox4 Is Nothing OrElse Checkbox4.Checked = True Then ExportNumberTags = True
        Dim ExportStats As Boolean
        If Checkbox5 Is Nothing OrElse Checkbox5.Checked = True Then ExportStats = True
        Dim ExportTrunking As Boolean
        If Checkbox6 Is Nothing OrElse Checkbox6.Checked = True Then ExportTrunking = True
        Dim ShowAllValues As Boolean
        If CheckBox7 Is Nothing OrElse CheckBox7.Checked = True Then ShowAllValues = True

        '' HTML WordPad Head
        sb.Append("<html>" & vbCrLf)
        sb.Append("<head>" & vbCrLf)
        sb.Append("<title>ProScan</title>" & vbCrLf)
        sb.Append("<style type='text/css'>" & vbCrLf)
        sb.Append("body {" & vbCrLf)
        sb.Append("    font-family: Verdana,Arial,Helvetica,'Trebuchet MS',Sans-Serif;" & vbCrLf)
        sb.Append("    background-color: #FFFFFF;" & vbCrLf)
        sb.Append("}" & vbCrLf)
        sb.Append("" & vbCrLf)
        sb.Append("hr {" & vbCrLf)
        sb.Append("    color: #000000;" & vbCrLf)
        sb.Append("    height: 1px;" & vbCrLf)
        sb.Append("}" & vbCrLf)
        sb.Append("" & vbCrLf)
        sb.Append("table {" & vbCrLf)
        sb.Append("    border-spacing: 0px;" & vbCrLf)
        sb.Append("}" & vbCrLf)
        sb.Append("" & vbCrLf)
        sb.Append(".span1 {" & vbCrLf)
        sb.Append("    font-size: 18px;" & vbCrLf)
        sb.Append("    font-weight: bold;" & vbCrLf)
        sb.Append("    color: #0000FF;" & vbCrLf)
        sb.Append("}" & vbCrLf)
        sb.Append("" & vbCrLf)
        sb.Append(".span2 {" & vbCrLf)
        sb.Append("    font-size: 16px;" & vbCrLf)
        sb.Append("    font-weight: bold;" & vbCrLf)
        sb.Append("    color: #0000FF;" & vbCrLf)
        sb.Append("}" & vbCrLf)
        sb.Append("" & vbCrLf)
        sb.Append(".span3 {" & vbCrLf)
        sb.Append("    font-size: 14px;" & vbCrLf)
        sb.Append("    font-weight: bold;" & vbCrLf)
        sb.Append("}" & vbCrLf)
        sb.Append("" & vbCrLf)
        sb.Append("td {" & vbCrLf)
        sb.Append("    padding: 1px;" & vbCrLf)
        sb.Append("    text-align: left;" & vbCrLf)
        sb.Append("}" & vbCrLf)
        sb.Append("" & vbCrLf)
        sb.Append(".th1 {" & vbCrLf)
        sb.Append("    text-align: left;" & vbCrLf)
        sb.Append("    width: 150px;" & vbCrLf)
        sb.Append("    border-bottom-style: solid;" & vbCrLf)
        sb.Append("    border-bottom-color: #000000;" & vbCrLf)
        sb.Append("    border-bottom-width: 1px;" & vbCrLf)
        sb.Append("    padding: 1px;" & vbCrLf)
        sb.Append("    font-size: 14px;" & vbCrLf)
        sb.Append("}" & vbCrLf)
        sb.Append("" & vbCrLf)
        ' Column alignment classes are picked by ExportHTMLDatabase as "td" plus the number in
        ' column 4 of a lookup row, e.g. 2 gives td2, which right-aligns.
        sb.Append(".td1 {" & vbCrLf)
        sb.Append("    text-align: left;" & vbCrLf)
        sb.Append("    padding: 1px;" & vbCrLf)
        sb.Append("}" & vbCrLf)
        sb.Append("" & vbCrLf)
        sb.Append(".td2 {" & vbCrLf)
        sb.Append("    text-align: right;" & vbCrLf)
        sb.Append("    padding: 1px;" & vbCrLf)
        sb.Append("}" & vbCrLf)
        sb.Append("" & vbCrLf)
        ' Classes used only by the band plan block of ExportHTMLDatabase: the div reserves a 20px
        ' band and the table is shifted up into it.
        sb.Append(".divbp {" & vbCrLf)
        sb.Append("    margin-top: 20px;" & vbCrLf)
        sb.Append("    height: 20px;" & vbCrLf)
        sb.Append("    overflow: auto; " & vbCrLf)
        sb.Append("}" & vbCrLf)
        sb.Append("" & vbCrLf)
        sb.Append(".tablebp {" & vbCrLf)
        sb.Append("    position: absolute;" & vbCrLf)
        sb.Append("    margin-top: -20px;" & vbCrLf)
        sb.Append("    border-spacing: 0px;" & vbCrLf)
        sb.Append("}" & vbCrLf)
        sb.Append("" & vbCrLf)
        sb.Append(".thbp {" & vbCrLf)
        sb.Append("    border-bottom-style: solid;" & vbCrLf)
        sb.Append("    border-bottom-color: #000000;" & vbCrLf)
        sb.Append("    border-bottom-width: 1px;" & vbCrLf)
        sb.Append("    padding: 1px;" & vbCrLf)
        sb.Append("    font-size: 14px;" & vbCrLf)
        sb.Append("    font-weight: bold;" & vbCrLf)
        sb.Append("}" & vbCrLf)
        sb.Append("" & vbCrLf)
        sb.Append(".tdbp {" & vbCrLf)
        sb.Append("    padding: 1px;" & vbCrLf)
        sb.Append("}" & vbCrLf)
        sb.Append("" & vbCrLf)
        sb.Append("</style>" & vbCrLf)
        sb.Append("</head>" & vbCrLf)
        sb.Append("<body>" & vbCrLf)

        '' Export database info
        If ExportInfo = True Then
            ' With a tree, the info block is titled with the product name and adds the database
            ' file row; without one it is titled Database Info and omits the file.
            If treeview1 IsNot Nothing Then
                sb.Append("<span class='span1'>ProScan</span><br><br>" & vbCrLf)
                sb.Append("<table>" & vbCrLf)
                sb.Append("<tr>" & vbCrLf)
                sb.Append("<td>Date Generated:&nbsp;&nbsp;&nbsp;</td>" & vbCrLf)
                sb.Append("<td>" & GetCurrentDateTime(CurrentDateTimeType.DateOnly) & "</td>" & vbCrLf)
                sb.Append("</tr>" & vbCrLf)
                sb.Append("<tr>" & vbCrLf)
                sb.Append("<td>Scanner Type:" & vbCrLf)
                sb.Append("<td>" & _RadioType.ToString & "</td>" & vbCrLf)
                sb.Append("</tr>" & vbCrLf)
                sb.Append("<tr>" & vbCrLf)
                sb.Append("<td>Database File:</td>" & vbCrLf)
                sb.Append("<td>" & DBFile_C & "</td>" & vbCrLf)
                sb.Append("</tr>" & vbCrLf)
                sb.Append("</table>" & vbCrLf)
                sb.Append("<hr>" & vbCrLf)
            Else
                sb.Append("<span class='span1'>Database Info</span><br><br>" & vbCrLf)
                sb.Append("<table>" & vbCrLf)
                sb.Append("<tr>" & vbCrLf)
                sb.Append("<td>Date Generated:&nbsp;&nbsp;&nbsp;</td>" & vbCrLf)
                sb.Append("<td>" & GetCurrentDateTime(CurrentDateTimeType.DateOnly) & "</td>" & vbCrLf)
                sb.Append("</tr>" & vbCrLf)
                sb.Append("<tr>" & vbCrLf)
                sb.Append("<td>Scanner Type:" & vbCrLf)
                sb.Append("<td>" & _RadioType.ToString & "</td>" & vbCrLf)
                sb.Append("</tr>" & vbCrLf)
                sb.Append("</table>" & vbCrLf)
                sb.Append("<hr>" & vbCrLf)
            End If
        End If

        '' Export statistics
        If ExportStats = True Then
            ' The ten rows read stats(0) to stats(9) in a fixed order, so the array must have at
            ' least ten entries in exactly this order of categories.
            Dim stats() As Integer = EnumerateTreeViewGetStats()
            sb.Append("<span class='span2'>Statistics</span><br><br>" & vbCrLf)
            sb.Append("<table>" & vbCrLf)
            sb.Append("<tr>" & vbCrLf)
            sb.Append("<td width='210px'><span class='span3'>Type</span></td>" & vbCrLf)
            sb.Append("<td style='width: 80px;text-align: right'><span class='span3'>Quantity</span></td>" & vbCrLf)
            sb.Append("<tr>" & vbCrLf)
            sb.Append("<td>Favorites</td>" & vbCrLf)
            sb.Append("<td class='td2'>" & stats(0) & "</td>" & vbCrLf)
            sb.Append("</tr>" & vbCrLf)
            sb.Append("<tr>" & vbCrLf)
            sb.Append("<td>Conventional Systems</td>" & vbCrLf)
            sb.Append("<td class='td2'>" & stats(1) & "</td>" & vbCrLf)
            sb.Append("</tr>" & vbCrLf)
            sb.Append("<tr>" & vbCrLf)
            sb.Append("<td>Trunk Systems</td>" & vbCrLf)
            sb.Append("<td class='td2'>" & stats(2) & "</td>" & vbCrLf)
            sb.Append("</tr>" & vbCrLf)
            sb.Append("<tr>" & vbCrLf)
            sb.Append("<td>Conventional Groups</td>" & vbCrLf)
            sb.Append("<td class='td2'>" & stats(3) & "</td>" & vbCrLf)
            sb.Append("</tr>" & vbCrLf)
            sb.Append("<tr>" & vbCrLf)
            sb.Append("<td>Trunk Groups</td>" & vbCrLf)
            sb.Append("<td class='td2'>" & stats(4) & "</td>" & vbCrLf)
            sb.Append("</tr>" & vbCrLf)
            sb.Append("<tr>" & vbCrLf)
            sb.Append("<td>Sites</td>" & vbCrLf)
            sb.Append("<td class='td2'>" & stats(5) & "</td>" & vbCrLf)
            sb.Append("</tr>" & vbCrLf)
            sb.Append("<tr>" & vbCrLf)
            sb.Append("<td>Conventional Frequencies</td>" & vbCrLf)
            sb.Append("<td class='td2'>" & stats(6) & "</td>" & vbCrLf)
            sb.Append("</tr>" & vbCrLf)
            sb.Append("<tr>" & vbCrLf)
            sb.Append("<td>TGIDs</td>" & vbCrLf)
            sb.Append("<td class='td2'>" & stats(7) & "</td>" & vbCrLf)
            sb.Append("</tr>" & vbCrLf)
            sb.Append("<tr>" & vbCrLf)
            sb.Append("<td>Trunk Frequencies</td>" & vbCrLf)
            sb.Append("<td class='td2'>" & stats(8) & "</td>" & vbCrLf)
            sb.Append("</tr>" & vbCrLf)
            sb.Append("<tr>" & vbCrLf)
            sb.Append("<td>UIDs</td>" & vbCrLf)
            sb.Append("<td class='td2'>" & stats(9) & "</td>" & vbCrLf)
            sb.Append("</tr>" & vbCrLf)
            sb.Append("</table>" & vbCrLf)
            sb.Append("<hr>" & vbCrLf)
        End If

        '' Export Quick Keys
        If ExportQuickKeys = True Then
            ' qk is indexed (favorite, system, department/site). Slot (fi,0,0) holds the favorite
            ' name, (fi,si,0) with si ≥ 1 the system name, and (fi,si,di) with di ≥ 1 a department
            ' or site name.
            Dim qk(,,) As String = EnumerateTreeViewGetSystemSiteKeys()
            sb.Append("<span class='span2'>Quick Keys</span><br><br>" & vbCrLf)
            sb.Append("<table>" & vbCrLf)
            ' The three header rows are staggered across nine columns so that each level's key
            ' number and name sit further right than its parent's.
            sb.Append("<tr>" & vbCrLf)
            sb.Append("<td class='td2'><span class='span3'>FQK #</span></td>" & vbCrLf)
            sb.Append("<td width='15px'></td>" & vbCrLf)
            sb.Append("<td colspan='7'><span class='span3'>Favorite Name</span></td>" & vbCrLf)
            sb.Append("</tr>" & vbCrLf)
            sb.Append("<tr>" & vbCrLf)
            sb.Append("<td></td>" & vbCrLf)
            sb.Append("<td></td>" & vbCrLf)
            sb.Append("<td width='15px'></td>" & vbCrLf)
            sb.Append("<td class='td2'><span class='span3'>SQK #</span></td>" & vbCrLf)
            sb.Append("<td width='15px'></td>" & vbCrLf)
            sb.Append("<td colspan='4'><span class='span3'>System Name</span></td>" & vbCrLf)
            sb.Append("</tr>" & vbCrLf)
            sb.Append("<tr>" & vbCrLf)
            sb.Append("<td></td>" & vbCrLf)
            sb.Append("<td></td>" & vbCrLf)
            sb.Append("<td></td>" & vbCrLf)
            sb.Append("<td></td>" & vbCrLf)
            sb.Append("<td></td>" & vbCrLf)
            sb.Append("<td width='15px'></td>" & vbCrLf)
            sb.Append("<td class='td2'><span class='span3'>S/DQK #</span></td>" & vbCrLf)
            sb.Append("<td width='15px'></td>" & vbCrLf)
            sb.Append("<td><span class='span3'>Department Or Site Name</span></td>" & vbCrLf)
            sb.Append("</tr>" & vbCrLf)

            Dim fi, si, di As Integer
            For fi = 0 To qk.GetUpperBound(0)
                ' A favorite whose name is Nothing or blank is skipped together with all its
                ' systems and departments.
                If qk(fi, 0, 0) IsNot Nothing AndAlso qk(fi, 0, 0).Trim <> String.Empty Then
                    sb.Append("<tr>" & vbCrLf)
                    sb.Append("<td class='td2'>" & fi & "</td>" & vbCrLf)
                    sb.Append("<td></td>" & vbCrLf)
                    sb.Append("<td colspan='7'>" & qk(fi, 0, 0).Trim & "</td>" & vbCrLf)
                    sb.Append("</tr>" & vbCrLf)
                    ' Index 0 of this dimension is the favorite name, so systems start at 1 and
                    ' are shown as si - 1; e.g. qk(2,1,3) is listed under FQK 2 as SQK 0, S/DQK 2.
                    For si = 1 To qk.GetUpperBound(1)
                        If qk(fi, si, 0) IsNot Nothing AndAlso qk(fi, si, 0).Trim <> String.Empty Then
                            sb.Append("<tr>" & vbCrLf)
                            sb.Append("<td></td>" & vbCrLf)
                            sb.Append("<td></td>" & vbCrLf)
                            sb.Append("<td></td>" & vbCrLf)
                            sb.Append("<td>" & si - 1 & "</td>" & vbCrLf)
                            sb.Append("<td></td>" & vbCrLf)
                            sb.Append("<td colspan='4'>" & qk(fi, si, 0) & "</td>" & vbCrLf)
                            sb.Append("</tr>" & vbCrLf)
                        End If
                        ' This loop runs whether or not the system name was written, so a
                        ' department row can appear without a system row above it.
                        For di = 1 To qk.GetUpperBound(2)
                            If qk(fi, si, di) IsNot Nothing AndAlso qk(fi, si, di).Trim <> String.Empty Then
                                sb.Append("<tr>" & vbCrLf)
                                sb.Append("<td></td>" & vbCrLf)
                                sb.Append("<td></td>" & vbCrLf)
                                sb.Append("<td></td>" & vbCrLf)
                                sb.Append("<td></td>" & vbCrLf)
                                sb.Append("<td></td>" & vbCrLf)
                                sb.Append("<td></td>" & vbCrLf)
                                sb.Append("<td>" & di - 1 & "</td>" & vbCrLf)
                                sb.Append("<td></td>" & vbCrLf)
                                sb.Append("<td>" & qk(fi, si, di) & "</td>" & vbCrLf)
                                sb.Append("</tr>" & vbCrLf)
                            End If
                        Next
                    Next
                End If
            Next
            sb.Append("</table>" & vbCrLf)
            sb.Append("<hr>" & vbCrLf)
        End If

        '' Export Number Tags
        If ExportNumberTags = True Then
            ' Each entry is one record with fields separated by tab or CRLF; the list is sorted in
            ' place with the comparer before any row is written.
            Dim nt As List(Of String) = EnumerateTreeViewGetSystemChannelNumberTag()
            nt.Sort(New NumberTagSecondlevelListComparer_C) ''Sort
            sb.Append("<span class='span2'>Number Tags</span><br><br>" & vbCrLf)
            sb.Append("<table>" & vbCrLf)
            sb.Append("<tr>" & vbCrLf)
            sb.Append("<td class='td2'><span class='span3'>Favorite #</span></td>" & vbCrLf)
            sb.Append("<td width='15px'></td>" & vbCrLf)
            sb.Append("<td><span class='span3'>Favorite Name</span></td>" & vbCrLf)
            sb.Append("<td width='15px'></td>" & vbCrLf)
            sb.Append("<td class='td2'><span class='span3'>System #</span></td>" & vbCrLf)
            sb.Append("<td width='15px'></td>" & vbCrLf)
            sb.Append("<td><span class='span3'>System Name</span></td>" & vbCrLf)
            sb.Append("<td width='15px'></td>" & vbCrLf)
            sb.Append("<td class='td2'><span class='span3'>Channel #</span></td>" & vbCrLf)
            sb.Append("<td width='15px'></td>" & vbCrLf)
            sb.Append("<td><span class='span3'>Channel Name</span></td>" & vbCrLf)
            sb.Append("<td width='15px'></td>" & vbCrLf)
            sb.Append("</tr>" & vbCrLf)

            For Each num As String In nt
                ' StringSplitOptions.None keeps empty fields so positions stay fixed:
                ' "1\t\tPolice" gives three fields with an empty name in Data(1).
                Data = num.Split(New String() {vbCrLf, vbTab}, StringSplitOptions.None)
                ' Records with fewer than six fields are dropped; fields 0 to 5 map to the six
                ' header columns and any extra fields are ignored.
                If Data.Length > 5 Then
                    sb.Append("<tr>" & vbCrLf)
                    sb.Append("<td class='td2'>" & Data(0) & "</td>" & vbCrLf)
                    sb.Append("<td></td>" & vbCrLf)
                    sb.Append("<td>" & Data(1) & "</td>" & vbCrLf)
                    sb.Append("<td></td>" & vbCrLf)
                    sb.Append("<td>" & Data(2) & "</td>" & vbCrLf)
                    sb.Append("<td></td>" & vbCrLf)
                    sb.Append("<td>" & Data(3) & "</td>" & vbCrLf)
                    sb.Append("<td></td>" & vbCrLf)
                    sb.Append("<td>" & Data(4) & "</td>" & vbCrLf)
                    sb.Append("<td></td>" & vbCrLf)
                    sb.Append("<td>" & Data(5) & "</td>" & vbCrLf)
                    sb.Append("<td></td>" & vbCrLf)
                    sb.Append("</tr>" & vbCrLf)
                End If
            Next
            sb.Append("</table>" & vbCrLf)
            sb.Append("<hr>" & vbCrLf)
        End If

        '' Export Favorites / Systems / Groups etc...
        If treeview1 IsNot Nothing AndAlso ExportTrunking = True Then
            ' Nodes are walked four levels deep: top nodes, their children (systems), then groups
            ' and channels taken from the resolved TreeView101 node.
            Dim fi, fis, si, sis, ID, tn As TreeNode
            Dim SystemType As String = String.Empty
            sb.Append("<span class='span2'>Favorites / Systems</span><br><br>" & vbCrLf)
            For Each fi In treeview1.Nodes
                If fi.Checked = True Then
                    ' The selection node's Tag is the key used to find the node in TreeView101
                    ' whose Tag holds the tab/CRLF-delimited record.
                    fis = General.FindNodeByHashCode(TreeView101.Nodes, fi.Tag.ToString)
                    Data = fis.Tag.ToString().Split(New String() {vbCrLf, vbTab}, StringSplitOptions.None)
                    sb.Append("<table>" & vbCrLf)
                    sb.Append("<tr>" & vbCrLf)
                    ' Leading empty cells of 0, 30, 60 and 90 px indent each nesting level.
                    sb.Append("<td width='0px'></td>" & vbCrLf)
                    sb.Append("<td>" & vbCrLf)
                    ' A top-level record's first field is its type key for LookupTable; it has no
                    ' system type, so String.Empty is passed.
                    sb.Append(ExportHTMLDatabase(Data(0), Data, False, String.Empty, ShowAllValues))
                    sb.Append("</td>" & vbCrLf)
                    sb.Append("</tr>" & vbCrLf)
                    sb.Append("</table>" & vbCrLf)
                    ' Only checked systems are exported, but groups and channels below them come
                    ' from sis, so every group and channel of a checked system is exported.
                    For Each si In fi.Nodes
                        If si.Checked = True Then
                            sis = General.FindNodeByHashCode(TreeView101.Nodes, si.Tag.ToString)
                            Data = sis.Tag.ToString().Split(New String() {vbCrLf, vbTab}, StringSplitOptions.None)
                            ' Field 6 of a system record is its type; it is used as the lookup key
                            ' here and carried to all its groups and channels. The record must
                            ' have at least seven fields.
                            SystemType = Data(6)
                            ' This table's row stays open after its cell; the group tables are
                            ' appended into it and it is closed after the group loop.
                            sb.Append("<table>" & vbCrLf)
                            sb.Append("<tr>" & vbCrLf)
                            sb.Append("<td width='30px'></td>" & vbCrLf)
                            sb.Append("<td>" & vbCrLf)
                            sb.Append(ExportHTMLDatabase(Data(6), Data, False, SystemType, ShowAllValues))
                            sb.Append("</td>" & vbCrLf)
                            ' Group and channel records already come from TreeView101, so their
                            ' Tags are split directly without a lookup.
                            For Each ID In sis.Nodes
                                Data = ID.Tag.ToString().Split(New String() {vbCrLf, vbTab}, StringSplitOptions.None)
                                sb.Append("<table>" & vbCrLf)
                                sb.Append("<tr>" & vbCrLf)
                                sb.Append("<td width='60px'></td>" & vbCrLf)
                                sb.Append("<td>" & vbCrLf)
                                sb.Append(ExportHTMLDatabase(Data(0), Data, False, SystemType, ShowAllValues))
                                sb.Append("</td>" & vbCrLf)
                                sb.Append("</tr>" & vbCrLf)
                                sb.Append("</table>" & vbCrLf)
                                sb.Append("<table>" & vbCrLf)
                                sb.Append("<tr>" & vbCrLf)
                                sb.Append("<td width='90px'></td>" & vbCrLf)
                                sb.Append("<td>" & vbCrLf)
                                ' FirstRun starts False for each group and is passed ByRef, so the
                                ' first channel call writes the header and opens a table, then
                                ' sets it True. Later channels add rows only, and the open table
                                ' is closed here. For a group with three TGIDs: call 1 writes
                                ' table, header and row 1, calls 2 and 3 write a row each, then
                                ' `</table><br>` follows. An empty group leaves FirstRun False and
                                ' closes nothing.
                                Dim FirstRun As Boolean = False
                                For Each tn In ID.Nodes
                                    Data = tn.Tag.ToString().Split(New String() {vbCrLf, vbTab}, StringSplitOptions.None)
                                    sb.Append(ExportHTMLDatabase(Data(0), Data, FirstRun, SystemType, ShowAllValues))
                                Next
                                If FirstRun = True Then
                                    sb.Append("</table><br>" & vbCrLf)
                                End If
                                sb.Append("</td>" & vbCrLf)
                                sb.Append("</tr>" & vbCrLf)
                                sb.Append("</table>" & vbCrLf)
                            Next
                            sb.Append("</tr>" & vbCrLf)
                            sb.Append("</table>" & vbCrLf)
                        End If
                    Next
                End If
            Next
            ' One rule closes the whole tree section, not each favorite.
            sb.Append("<hr>" & vbCrLf)
        End If

        '' HTML WordPad Tail
        sb.Append("</body>" & vbCrLf)
        sb.Append("</html>" & vbCrLf)

        ' Every section has been appended in a fixed order: info, statistics, quick keys, number
        ' tags, tree.
        Return sb.ToString

    End Function

    '' HTML Database shared function
    Private Function ExportHTMLDatabase(ByVal type As String, ByVal Data() As String, ByRef flag As Boolean, ByVal SystemType As String, ByVal ShowAllValues As Boolean) As StringBuilder
        Dim res As New StringBuilder
        ' Each entry is an Object() row: (0) is the column title, (3) an enable value where 1
        ' means shown when not showing all values, and (4) the number appended to the th/td class
        ' name.
        Dim Values As ArrayList = LookupTable(type, SystemType) 'Copy table lookups to an array
        Dim pos As Integer
        '' Add table header
        If type <> "C-Freq" AndAlso type <> "TGID" AndAlso type <> "T-Freq" AndAlso type <> "UnitIds" OrElse flag = False Then
            flag = True
            res.Append("<table>" & vbCrLf)
            res.Append("<tr>" & vbCrLf)
            For Each rowSysTab As Object() In Values
                ' Header and data loops share the same filter, so every header cell sits over its
                ' data cell.
                If ShowAllValues = True OrElse CInt(rowSysTab(3)) = 1 Then res.Append("<th class='th" & CInt(rowSysTab(4)) & "'>" & CStr(rowSysTab(0)) & "&nbsp;&nbsp;</th>" & vbCrLf)
            Next
            res.Append("</tr>" & vbCrLf & vbCrLf)
        End If
        '' Add table data
        res.Append("<tr>" & vbCrLf)
        For Each rowSysTab As Object() In Values
            '' Convert values to exportable values. Show all values, else do enable check
            If ShowAllValues = True OrElse CInt(rowSysTab(3)) = 1 Then
                ' ExportConvertValues turns the raw field for this column into display text; every
                ' data cell gets a trailing spacer.
                res.Append("<td class='td" & CInt(rowSysTab(4)) & "'>" & ExportConvertValues(rowSysTab, Data) & "&nbsp;&nbsp;</td>" & vbCrLf)
            End If
        Next

        ' Removes the spacer after the last cell; 12 is the length of "&nbsp;&nbsp;". The search
        ' covers the whole builder, so if no data cell was written, the header's last spacer is
        ' removed instead.
        pos = res.ToString().LastIndexOf("&nbsp;&nbsp;")
        ' With no spacer at all, e.g. a later channel row with no shown columns, nothing is
        ' removed.
        If pos > -1 Then
            res.Remove(pos, 12)
        End If
        res.Append("</tr>" & vbCrLf)
        ' Channel-level types leave the table open for the caller to append further rows and close
        ' it.
        If type <> "C-Freq" AndAlso type <> "TGID" AndAlso type <> "T-Freq" AndAlso type <> "UnitIds" Then res.Append("</table><br>" & vbCrLf)
        '' Add Band Plan for systems
        If ShowAllValues = True Then
            Select Case type
                Case "Site"
                    Dim valBP() As String = Nothing
                    ' If valBP is still Nothing after this call, no band plan block is written.
                    GetBandPlan(Data, valBP)
                    If valBP IsNot Nothing Then
                        res.Append("<div class='divbp'><table class='tablebp'>" & vbCrLf)
                        res.Append("<tr>" & vbCrLf)
                        ' Two layouts: 24 values are six plans of four (lower, upper, spacing,
                        ' offset), and 32 values are sixteen plans 0 to F of two (freq, spacing).
                        ' Any other length writes an empty header row followed by the values.
                        If valBP.Length = 24 Then
                            res.Append("<th class='thbp'>BP 1 Lower Freq.</th>" &
                              "<th class='thbp'>BP 1 Upper Freq.</th>" &
                              "<th class='thbp'>BP 1 Spacing</th>" &
                              "<th class='thbp'>BP 1 Offset</th>" &
                              "<th class='thbp'>BP 2 Lower Freq.</th>" &
                              "<th class='thbp'>BP 2 Upper Freq.</th>" &
                              "<th class='thbp'>BP 2 Spacing</th>" &
                              "<th class='thbp'>BP 2 Offset</th>" &
                              "<th class='thbp'>BP 3 Lower Freq.</th>" &
                              "<th class='thbp'>BP 3 Upper Freq.</th>" &
                              "<th class='thbp'>BP 3 Spacing</th>" &
                              "<th class='thbp'>BP 3 Offset</th>" &
                              "<th class='thbp'>BP 4 Lower Freq.</th>" &
                              "<th class='thbp'>BP 4 Upper Freq.</th>" &
                              "<th class='thbp'>BP 4 Spacing</th>" &
                              "<th class='thbp'>BP 4 Offset</th>" &
                              "<th class='thbp'>BP 5 Lower Freq.</th>" &
                              "<th class='thbp'>BP 5 Upper Freq.</th>" &
                              "<th class='thbp'>BP 5 Spacing</th>" &
                              "<th class='thbp'>BP 5 Offset</th>" &
                              "<th class='thbp'>BP 6 Lower Freq.</th>" &
                              "<th class='thbp'>BP 6 Upper Freq.</th>" &
                              "<th class='thbp'>BP 6 Spacing</th>" &
                              "<th class='thbp'>BP 6 Offset</th>" & vbCrLf)
                        ElseIf valBP.Length = 32 Then
                            res.Append("<th class='thbp'>BP 0 Freq.</th>" &
                              "<th class='thbp'>BP 0 Spacing</th>" &
                              "<th class='thbp'>BP 1 Freq.</th>" &
                              "<th class='thbp'>BP 1 Spacing</th>" &
                              "<th class='thbp'>BP 2 Freq.</th>" &
                              "<th class='thbp'>BP 2 Spacing</th>" &
                              "<th class='thbp'>BP 3 Freq.</th>" &
                              "<th class='thbp'>BP 3 Spacing</th>" &
                              "<th class='thbp'>BP 4 Freq.</th>" &
                              "<th class='thbp'>BP 4 Spacing</th>" &
                              "<th class='thbp'>BP 5 Freq.</th>" &
                              "<th class='thbp'>BP 5 Spacing</th>" &
                              "<th class='thbp'>BP 6 Freq.</th>" &
                              "<th class='thbp'>BP 6 Spacing</th>" &
                              "<th class='thbp'>BP 7 Freq.</th>" &
                              "<th class='thbp'>BP 7 Spacing</th>" &
                              "<th class='thbp'>BP 8 Freq.</th>" &
                              "<th class='thbp'>BP 8 Spacing</th>" &
                              "<th class='thbp'>BP 9 Freq.</th>" &
                              "<th class='thbp'>BP 9 Spacing</th>" &
                              "<th class='thbp'>BP A Freq.</th>" &
                              "<th class='thbp'>BP A Spacing</th>" &
                              "<th class='thbp'>BP B Freq.</th>" &
                              "<th class='thbp'>BP B Spacing</th>" &
                              "<th class='thbp'>BP C Freq.</th>" &
                              "<th class='thbp'>BP C Spacing</th>" &
                              "<th class='thbp'>BP D Freq.</th>" &
                              "<th class='thbp'>BP D Spacing</th>" &
                              "<th class='thbp'>BP E Freq.</th>" &
                              "<th class='thbp'>BP E Spacing</th>" &
                              "<th class='thbp'>BP F Freq.</th>" &
                              "<th class='thbp'>BP F Spacing</th>" & vbCrLf)
                        End If
                        res.Append("</tr>" & vbCrLf)
                        res.Append("<tr>" & vbCrLf)
                        ' Values go out in array order as one row, matching the headers by
                        ' position. With 24 values, indexes 4k to 4k+3 belong to plan k+1, e.g.
                        ' valBP(5) is BP 2 Upper Freq. With 32, indexes 2k and 2k+1 belong to plan
                        ' k, e.g. valBP(21) is BP A Spacing.
                        For j As Integer = 0 To valBP.Length - 1
                            res.Append("<td class='tdbp'>" & valBP(j) & "</td>" & vbCrLf)
                        Next
                        res.Append("</tr>" & vbCrLf)
                        res.Append("</table>" & vbCrLf)
                        ' The table is absolutely positioned and so takes no space in the page
                        ' flow; the line breaks keep following content below it.
                        res.Append("</div><br><br><br>" & vbCrLf)
                    End If
            End Select
        End If

        ' Returned as a StringBuilder; the caller's Append takes it as an object and writes its
        ' ToString text.
        Return res
    End Function

#End Region ' Export HTML Database

End Class
