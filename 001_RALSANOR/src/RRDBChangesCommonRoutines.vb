' Stores imported RRDB data on tree nodes and carries it across UL and DL transfers. An import
' appends a line starting with RDB to a node's Tag. That line is comma-separated after RDB in the
' DynDB_B format and tab-separated in the DynDB_C format. Before a transfer, the
' Get_ULDLRRDB_BeforeULDL methods copy each node's RDB line into a list keyed by favorite, system
' and group names; after it, the Put_ULDLRRDB_AfterDL methods rebuild the same keys and write the
' stored lines back into the Tags. Both passes must walk a tree in the same order with the same
' filters, because a repeated name is keyed by how often it has been met. Option Compare Text
' makes the = comparisons here ignore case, while .NET methods such as StartsWith and Contains are
' unaffected.
Option Compare Text
Imports System.IO
Imports System.Text

Module RRDBChangesCommonRoutines
  Public Sub AppendRRNode(Node As TreeNode, RRDBData As String)
    Test.d(vbCrLf & "RRDB Changes Feature #1 - Import from RRDB")
    ' The separator after RDB depends on whether DynDB_C exists: a comma for the B format, a tab
    ' for the C format. EnableRRDBChangesButton_B and _C each search for exactly one of these
    ' forms.
    Dim fs As Char = ","
    If DynDB_C IsNot Nothing Then
      fs = vbTab
    End If
    'ScMa as possible tabs
    RRDBData = RRDBData.Replace(",", vbTab)

    ' Only the text from RR= to the end of its line is kept; without RR= the import line carries
    ' no RR info.
    Dim RRInfo As String = GetRRInfo(RRDBData)

    ' Keeping the first ten digits of the tick count drops the last eight, so the stamp counts in
    ' units of 10^8 ticks (10 seconds). Example: ticks 638400000012345678 give 6384000000.
    Dim ImportData As String = "RDB" & fs & "TimeImported=" & Now.Ticks.ToString.Substring(0, 10) & vbTab & RRInfo
    ' Added as a new line, so earlier Tag lines stay as they are and a second import adds a second
    ' RDB line.
    Node.Tag = Node.Tag.ToString & vbCrLf & ImportData
  End Sub

  Public Sub EnableRRDBChangesButton_B(Node As TreeNode, Button As DMButton)
    Test.d(vbCrLf & "RRDB Changes Feature #2 - Enable RRDB Changes Button")
    ' Only SIN nodes with a comma-form import line qualify, and the button is only ever made
    ' visible here, never hidden.
    If Node.Tag.ToString.StartsWith("SIN") Then
      If Node.Tag.ToString.Contains(vbCrLf & "RDB,TimeImported=") Then
        Button.Visible = True
      End If
    End If
  End Sub

  Public Sub EnableRRDBChangesButton_C(Node As TreeNode, DVG As MyDataGridView_C, Row As DataGridViewRow)
    Test.d(vbCrLf & "RRDB Changes Feature #2 - Enable RRDB Changes Button")
    Dim rowIndex As Integer = Row.Index
    Dim flagEnableRRDB As Boolean = False
    ' A shared row (index -1) has no cell of its own to gray out.
    If rowIndex >= 0 Then
      ' Only Conventional or Trunk nodes with a tab-form import line leave the RRDBChanges cell as
      ' it is; every other row gets the grayed replacement below.
      If Node.Tag.ToString.StartsWith("Conventional") OrElse Node.Tag.ToString.StartsWith("Trunk") Then
        If Node.Tag.ToString.Contains(vbCrLf & "RDB" & vbTab & "TimeImported=") Then
          flagEnableRRDB = True
        End If
      End If
      If Not flagEnableRRDB Then
        Dim gray As Color = DMColors.GridBackColorGray
        ' Without an import line, the row's cell is replaced by a read-only text cell. Every
        ' color is set to gray, so the cell looks empty even when selected.
        DVG.Rows(rowIndex).Cells("RRDBChanges") = New DataGridViewTextBoxCell
        DVG.Rows(rowIndex).Cells("RRDBChanges").ReadOnly = True
        DVG.Rows(rowIndex).Cells("RRDBChanges").Style.BackColor = gray
        DVG.Rows(rowIndex).Cells("RRDBChanges").Style.ForeColor = gray
        DVG.Rows(rowIndex).Cells("RRDBChanges").Style.SelectionBackColor = gray
        DVG.Rows(rowIndex).Cells("RRDBChanges").Style.SelectionForeColor = gray
        DVG.Rows(rowIndex).Cells("RRDBChanges").Tag = String.Empty
      End If
    End If
  End Sub

#Region " RRDB Menu Item "
#Region " Get ULDLRRDB Before ULDL "
  Public Sub Get_ULDLRRDB_BeforeULDL_B(CheckedList As List(Of String), Type As String)
    Test.d(vbCrLf & "RRDB Changes Feature #3 - Get RDB Data")

    Dim ListULDLRRDB_Original As New List(Of String)

    Dim FirstLine() As String

    Dim DicSNs As New Dictionary(Of String, Integer) 'New
    Dim DicGNs As New Dictionary(Of String, Integer)

    ' For UL, the saved history is loaded first, so entries for nodes not visited now survive and
    ' visited ones are updated in place; for DL the list starts empty.
    If Type = "UL" Then
      If File.Exists(ProgramDataFilesPath & "ULDLRRDB.txt") Then
        Dim a() As String = File.ReadAllLines(ProgramDataFilesPath & "ULDLRRDB.txt")
        ListULDLRRDB_Original = New List(Of String)(a)
      End If
    End If

    For Each TN As TreeNode In DynDB_B.TreeView101.Nodes
      ' A Nothing list takes every top-level node.
      If CheckedList Is Nothing OrElse CheckedList.Contains(TN.Text.ReplaceNoSpacesToLower) Then 'New
        FirstLine = TN.Tag.ToString.Split(",")

        If FirstLine(0) = "SIN" Then
          'Output to ULDLRRDB.txt file
          Dim SN As String = FirstLine(3).ReplaceNoSpacesToLower
          ' Repeated system names get numbered keys (name#2, ...), so two systems with the same
          ' name map to different stored lines.
          Dim SN_Helper As String = DuplicateNameHelper(SN, DicSNs) 'Use New Dic
          ' Group numbering restarts for each system, so a group key is unique only within its
          ' system.
          DicGNs.Clear()

          Dim a = "SystemName=" & SN_Helper
          Dim Index As Integer = TN.Tag.ToString.IndexOf(vbCrLf & "RDB,")
          If Index > -1 Then
            ' Offset 6 skips the two-character line break and "RDB,", so sa starts at the data
            ' after the comma.
            Dim sa As String = TN.Tag.ToString.Substring(Index + 6)
            sa = GetFirstLine(sa)
            If sa.Trim <> String.Empty Then
              ' The key becomes SystemName=, the numbered name, a tab and RDB, followed by a tab
              ' and the data, e.g. SystemName=abc<tab>RDB<tab>TimeImported=...
              Get_ULDLRRDB_BeforeULDL_Add(ListULDLRRDB_Original, a & vbTab & "RDB" & vbTab & sa)
            End If
          End If

          ' Every child of a SIN node is treated as a group, named by field 3 of its comma-split
          ' Tag.
          For Each GN As TreeNode In TN.Nodes
            FirstLine = GN.Tag.ToString.Split(",")
            Dim GN_ As String = FirstLine(3).ReplaceNoSpacesToLower
            Dim GN_Helper As String = DuplicateNameHelper(GN_, DicGNs) 'Use New Dic

            a = "SystemName=" & SN_Helper & vbTab & "GroupName=" & GN_Helper
            Index = GN.Tag.ToString.IndexOf(vbCrLf & "RDB,")
            If Index > -1 Then
              Dim sa As String = GN.Tag.ToString.Substring(Index + 6)
              sa = GetFirstLine(sa)
              If sa.Trim <> String.Empty Then
                Get_ULDLRRDB_BeforeULDL_Add(ListULDLRRDB_Original, a & vbTab & "RDB" & vbTab & sa)
              End If
            End If
          Next
        End If
      End If 'New
    Next

    If Type = "DL" Then
      ' For DL the lines are only parked in TempRdb.txt, for Put_ULDLRRDB_AfterDL with From_DL to
      ' restore and then delete.
      File.WriteAllLines(ProgramDataFilesPath & "TempRdb.txt", ListULDLRRDB_Original.ToArray)
    ElseIf Type = "UL" Then
      Dim ListULDLRRDB As New List(Of String)
      For i = 0 To ListULDLRRDB_Original.Count - 1
        Dim FirstLine1() As String = ListULDLRRDB_Original(i).Split(vbTab)
        ' Padding the ten-digit stamp with eight zeros turns it back into an approximate tick
        ' count.
        Dim DateTime1Str As String = FirstLine1(0).Replace("Time=", String.Empty) & "00000000"
        Dim DateTime1Num As Long
        ' A stamp that is not numeric leaves 0, which is older than the cut-off, so such a line is
        ' dropped.
        If IsNumericStr(DateTime1Str) Then DateTime1Num = CLng(DateTime1Str)
        Dim Dtime As New DateTime(DateTime1Num)
        ' 1576800000000000 ticks are 157,680,000 seconds, that is 1825 days.
        If Now.Ticks - 1576800000000000 < DateTime1Num Then 'Keeps only lines from the last 5 years
          ListULDLRRDB.Add(ListULDLRRDB_Original(i))
        End If
      Next
      ' ULDLRRDB.txt is overwritten with the merged and pruned history.
      File.WriteAllLines(ProgramDataFilesPath & "ULDLRRDB.txt", ListULDLRRDB.ToArray)
    End If
  End Sub

  Public Sub Get_ULDLRRDB_BeforeULDL_C(CheckedList As List(Of String), Type As String)
    Test.d(vbCrLf & "RRDB Changes Feature #3 - Get RDB Data")

    Dim ListULDLRRDB_Original As New List(Of String)

    Dim FirstLine() As String

    Dim DicSNs As New Dictionary(Of String, Integer) 'New
    ' DicSNs numbers favorite names, DicFGNs system names within one favorite and DicTGNs group
    ' names within one system; the inner two are cleared as each parent starts.
    Dim DicFGNs As New Dictionary(Of String, Integer)
    Dim DicTGNs As New Dictionary(Of String, Integer)

    If Type = "UL" Then
      If File.Exists(ProgramDataFilesPath & "ULDLRRDB.txt") Then
        Dim a() As String = File.ReadAllLines(ProgramDataFilesPath & "ULDLRRDB.txt")
        ListULDLRRDB_Original = New List(Of String)(a)
      End If
    End If

    ' Any exception ends the walk silently, and the lines collected so far are still written
    ' below.
    Try
      For Each TN_FNs As TreeNode In DynDB_C.TreeView101.Nodes
        If CheckedList Is Nothing OrElse CheckedList.Contains(TN_FNs.Text.ReplaceNoSpacesToLower) Then 'New
          ' The favorite name is field 1 of the tab-split Tag.
          Dim FN As String = TN_FNs.Tag.ToString.Split(vbTab)(1).ReplaceNoSpacesToLower
          Dim FN_Helper As String = DuplicateNameHelper(FN, DicSNs) 'Use New Dic
          DicFGNs.Clear()

          For Each TN_SNs As TreeNode In TN_FNs.Nodes
            FirstLine = TN_SNs.Tag.ToString.Split(vbTab)
            ' Only Conventional and Trunk children count as systems and take a number in DicFGNs;
            ' other children are skipped.
            If FirstLine(0).StartsWith("Conventional") OrElse FirstLine(0).StartsWith("Trunk") Then
              Dim SN As String = FirstLine(3).ReplaceNoSpacesToLower
              Dim SN_Helper As String = DuplicateNameHelper(SN, DicFGNs) 'Use New Dic
              DicTGNs.Clear()

              Dim a = "FavoriteName=" & FN_Helper & vbTab & "SystemName=" & SN_Helper
              Dim Index As Integer = TN_SNs.Tag.ToString.IndexOf(vbCrLf & "RDB" & vbTab)
              If Index > -1 Then
                ' Offset 6 skips the line break, RDB and the tab.
                Dim sa As String = TN_SNs.Tag.ToString.Substring(Index + 6)
                sa = GetFirstLine(sa)
                If sa.Trim <> String.Empty Then
                  Get_ULDLRRDB_BeforeULDL_Add(ListULDLRRDB_Original, a & vbTab & "RDB" & vbTab & sa)
                End If
              End If

              For Each TN_GNs As TreeNode In TN_SNs.Nodes
                FirstLine = TN_GNs.Tag.ToString.Split(vbTab)
                ' Only C-Group, T-Group and Site children are keyed. Put_ULDLRRDB_AfterDL_C
                ' applies the same filter, so its numbering matches this one.
                If FirstLine(0).StartsWith("C-Group") OrElse FirstLine(0).StartsWith("T-Group") OrElse FirstLine(0).StartsWith("Site") Then
                  Dim GN As String = FirstLine(3).ReplaceNoSpacesToLower
                  Dim GN_Helper As String = DuplicateNameHelper(GN, DicTGNs) 'Use New Dic

                  a = "FavoriteName=" & FN_Helper & vbTab & "SystemName=" & SN_Helper & vbTab & "GroupName=" & GN_Helper
                  Index = TN_GNs.Tag.ToString.IndexOf(vbCrLf & "RDB" & vbTab)
                  If Index > -1 Then
                    Dim sa As String = TN_GNs.Tag.ToString.Substring(Index + 6)
                    sa = GetFirstLine(sa)
                    If sa.Trim <> String.Empty Then
                      Get_ULDLRRDB_BeforeULDL_Add(ListULDLRRDB_Original, a & vbTab & "RDB" & vbTab & sa)
                    End If
                  End If
                End If
              Next
            End If
          Next
        End If 'New
      Next
    Catch ex As Exception

    End Try

    If Type = "DL" Then
      File.WriteAllLines(ProgramDataFilesPath & "TempRdb.txt", ListULDLRRDB_Original.ToArray)
    ElseIf Type = "UL" Then
      Dim ListULDLRRDB As New List(Of String)
      For i = 0 To ListULDLRRDB_Original.Count - 1
        Dim FirstLine1() As String = ListULDLRRDB_Original(i).Split(vbTab)
        Dim DateTime1Str As String = FirstLine1(0).Replace("Time=", String.Empty) & "00000000"
        Dim DateTime1Num As Long
        If IsNumericStr(DateTime1Str) Then DateTime1Num = CLng(DateTime1Str)
        Dim Dtime As New DateTime(DateTime1Num)
        If Now.Ticks - 1576800000000000 < DateTime1Num Then 'Keeps only lines from the last 5 years
          ListULDLRRDB.Add(ListULDLRRDB_Original(i))
        End If
      Next
      File.WriteAllLines(ProgramDataFilesPath & "ULDLRRDB.txt", ListULDLRRDB.ToArray)
    End If
  End Sub

  ''' <summary>
  ''' Records one entry as Time=, ten digits, a tab and ID_DB. A stored line with the same key, the
  ''' text up to and including RDB, is overwritten in place; otherwise the line is appended.
  ''' </summary>
  Private Sub Get_ULDLRRDB_BeforeULDL_Add(List As List(Of String), ID_DB As String)
    ' Turns a comma-form marker into the tab form, so both formats produce comparable keys.
    ID_DB = ID_DB.Replace(vbTab & "RDB,", vbTab & "RDB" & vbTab)
    Dim flag As Boolean = False
    Dim Date_ As String = Now.Ticks.ToString.Substring(0, 10)
    ' Time= (5 characters), ten digits and a tab make a 16-character prefix, which the comparison
    ' below skips.
    Dim NewLine As String = "Time=" & Date_ & vbTab & ID_DB
    Dim IndexR As Integer = -1
    ' Adding 4 stops just before the tab after RDB, so the key ends with RDB. Example:
    ' SystemName=abc<tab>RDB<tab>... has the marker at 14, giving 18 and the key
    ' SystemName=abc<tab>RDB.
    If ID_DB.Contains(vbTab & "RDB" & vbTab) Then IndexR = ID_DB.IndexOf(vbTab & "RDB" & vbTab) + 4
    If IndexR > -1 Then
      Dim ID_DB_ As String = ID_DB.Substring(0, IndexR)
      For i = 0 To List.Count - 1 'The 16 removes the date/time from FL1 line
        ' On a stored line the marker sits 16 characters later, so Substring(16, IndexR - 16) cuts
        ' out the same key span.
        If List(i).Contains(vbTab & "RDB" & vbTab) Then IndexR = List(i).IndexOf(vbTab & "RDB" & vbTab) + 4
        If List(i).Length > IndexR Then
          Dim List_ As String = List(i).Substring(16, IndexR - 16)
          ' Under Option Compare Text, keys that differ only in case still match.
          If ID_DB_ = List_ Then
            List(i) = NewLine
            flag = True
            Exit For
          End If
        End If
      Next
    End If
    If flag = False Then
      List.Add(NewLine)
    End If
  End Sub
#End Region

#Region " Put ULDLRRDB After UDLD "
  ''' <summary>
  ''' Restores stored RDB lines into the DynDB_B tree, reading TempRdb.txt for From_DL or
  ''' ULDLRRDB.txt for From_UL, and returns early when that file is missing.
  ''' </summary>
  Public Sub Put_ULDLRRDB_AfterDL_B(CheckedList As List(Of String), Type As String)
    Test.d(vbCrLf & "RRDB Changes Feature #4 - Put RDB Data")
    Dim ListULDLRRDB_List() As String
    If Type = "From_DL" Then
      If Not File.Exists(ProgramDataFilesPath & "TempRdb.txt") Then
        Exit Sub
      End If
      ListULDLRRDB_List = File.ReadAllLines(ProgramDataFilesPath & "TempRdb.txt")
    ElseIf Type = "From_UL" Then
      If Not File.Exists(ProgramDataFilesPath & "ULDLRRDB.txt") Then
        Exit Sub
      End If
      ListULDLRRDB_List = File.ReadAllLines(ProgramDataFilesPath & "ULDLRRDB.txt")
    End If
    Dim ListULDLRRDB As New List(Of String)(ListULDLRRDB_List)

    Dim FirstLine() As String

    Dim DicSNs As New Dictionary(Of String, Integer) 'New
    Dim DicGNs As New Dictionary(Of String, Integer)

    ' This walk, its filter and its dictionaries must match Get_ULDLRRDB_BeforeULDL_B, so that the
    ' name#n keys line up with the stored ones.
    For Each TN As TreeNode In DynDB_B.TreeView101.Nodes
      If CheckedList Is Nothing OrElse CheckedList.Contains(TN.Text.ReplaceNoSpacesToLower) Then 'New
        FirstLine = TN.Tag.ToString.Split(",")

        If FirstLine(0) = "SIN" Then
          Dim SN As String = FirstLine(3).ReplaceNoSpacesToLower
          Dim SN_Helper As String = DuplicateNameHelper(SN, DicSNs) 'Use New Dic
          DicGNs.Clear()

          ' The lookup adds a tab after RDB, so the key SystemName=abc<tab>RDB does not match this
          ' system's group entries, which continue with GroupName=.
          Dim a = "SystemName=" & SN_Helper & vbTab & "RDB"
          Dim Line As String = Put_ULDLRRDB_AfterDL_Lookup(ListULDLRRDB, a)
          If Line.Trim <> String.Empty Then
            Dim Index As Integer = TN.Tag.ToString.IndexOf(vbCrLf & "RDB")
            ' With no RDB line, the data is appended in comma form, the form
            ' EnableRRDBChangesButton_B looks for.
            If Index = -1 Then
              TN.Tag = TN.Tag.ToString & vbCrLf & "RDB," & Line
            Else
              ' Otherwise each Tag line starting with RDB is replaced by the restored line.
              Dim ss() As String = TN.Tag.ToString.Split({vbCrLf}, StringSplitOptions.None)
              For i = 0 To ss.Length - 1
                If ss(i).StartsWith("RDB") Then
                  ss(i) = "RDB," & Line
                End If
              Next
              TN.Tag = String.Join(vbCrLf, ss)
            End If
          End If

          For Each GN As TreeNode In TN.Nodes
            FirstLine = GN.Tag.ToString.Split(",")
            Dim GN_ As String = FirstLine(3).ReplaceNoSpacesToLower
            Dim GN_Helper As String = DuplicateNameHelper(GN_, DicGNs) 'Use New Dic

            a = "SystemName=" & SN_Helper & vbTab & "GroupName=" & GN_Helper & vbTab & "RDB"
            Line = Put_ULDLRRDB_AfterDL_Lookup(ListULDLRRDB, a)
            If Line.Trim <> String.Empty Then
              Dim Index As Integer = GN.Tag.ToString.IndexOf(vbCrLf & "RDB")
              If Index = -1 Then
                GN.Tag = GN.Tag.ToString & vbCrLf & "RDB," & Line
              Else
                Dim ss() As String = GN.Tag.ToString.Split({vbCrLf}, StringSplitOptions.None)
                For i = 0 To ss.Length - 1
                  If ss(i).StartsWith("RDB") Then
                    ss(i) = "RDB," & Line
                  End If
                Next
                GN.Tag = String.Join(vbCrLf, ss)
              End If
            End If
          Next
        End If
      End If 'New
    Next

    If Type = "From_DL" Then
      ' From_DL consumes the temporary file; From_UL writes back the list with the lines that
      ' Lookup re-stamped.
      File.Delete(ProgramDataFilesPath & "TempRdb.txt")
    ElseIf Type = "From_UL" Then
      File.WriteAllLines(ProgramDataFilesPath & "ULDLRRDB.txt", ListULDLRRDB.ToArray)
    End If
  End Sub

  Public Sub Put_ULDLRRDB_AfterDL_C(CheckedList As List(Of String), Type As String)
    Test.d(vbCrLf & "RRDB Changes Feature #4 - Put RDB Data")
    Dim ListULDLRRDB_List() As String
    If Type = "From_DL" Then
      If Not File.Exists(ProgramDataFilesPath & "TempRdb.txt") Then
        Exit Sub
      End If
      ListULDLRRDB_List = File.ReadAllLines(ProgramDataFilesPath & "TempRdb.txt")
    ElseIf Type = "From_UL" Then
      If Not File.Exists(ProgramDataFilesPath & "ULDLRRDB.txt") Then
        Exit Sub
      End If
      ListULDLRRDB_List = File.ReadAllLines(ProgramDataFilesPath & "ULDLRRDB.txt")
    End If
    Dim ListULDLRRDB As New List(Of String)(ListULDLRRDB_List)

    Dim FirstLine() As String

    Dim DicSNs As New Dictionary(Of String, Integer) 'New
    Dim DicFGNs As New Dictionary(Of String, Integer)
    Dim DicTGNs As New Dictionary(Of String, Integer)

    ' Same walk as Get_ULDLRRDB_BeforeULDL_C, with the same prefix filters and dictionary resets,
    ' so the keys agree.
    For Each TN_FNs As TreeNode In DynDB_C.TreeView101.Nodes
      If CheckedList Is Nothing OrElse CheckedList.Contains(TN_FNs.Text.ReplaceNoSpacesToLower) Then 'New
        Dim FN As String = TN_FNs.Tag.ToString.Split(vbTab)(1).ReplaceNoSpacesToLower
        Dim FN_Helper As String = DuplicateNameHelper(FN, DicSNs) 'Use New Dic
        DicFGNs.Clear()

        For Each TN_SNs As TreeNode In TN_FNs.Nodes
          FirstLine = TN_SNs.Tag.ToString.Split(vbTab)
          If FirstLine(0).StartsWith("Conventional") OrElse FirstLine(0).StartsWith("Trunk") Then
            Dim SN As String = FirstLine(3).ReplaceNoSpacesToLower
            Dim SN_Helper As String = DuplicateNameHelper(SN, DicFGNs) 'Use New Dic
            DicTGNs.Clear()

            Dim a = "FavoriteName=" & FN_Helper & vbTab & "SystemName=" & SN_Helper & vbTab & "RDB"
            Dim Line As String = Put_ULDLRRDB_AfterDL_Lookup(ListULDLRRDB, a)
            If Line.Trim <> String.Empty Then
              Dim Index As Integer = TN_SNs.Tag.ToString.IndexOf(vbCrLf & "RDB")
              If Index = -1 Then
                ' The C format puts a tab after RDB, matching EnableRRDBChangesButton_C.
                TN_SNs.Tag = TN_SNs.Tag.ToString & vbCrLf & "RDB" & vbTab & Line
              Else
                Dim ss() As String = TN_SNs.Tag.ToString.Split({vbCrLf}, StringSplitOptions.None)
                For i = 0 To ss.Length - 1
                  If ss(i).StartsWith("RDB") Then
                    ss(i) = "RDB" & vbTab & Line
                  End If
                Next
                TN_SNs.Tag = String.Join(vbCrLf, ss)
              End If
            End If

            For Each TN_GNs As TreeNode In TN_SNs.Nodes
              FirstLine = TN_GNs.Tag.ToString.Split(vbTab)
              If FirstLine(0).StartsWith("C-Group") OrElse FirstLine(0).StartsWith("T-Group") OrElse FirstLine(0).StartsWith("Site") Then
                Dim GN As String = FirstLine(3).ReplaceNoSpacesToLower
                Dim GN_Helper As String = DuplicateNameHelper(GN, DicTGNs) 'Use New Dic

                a = "FavoriteName=" & FN_Helper & vbTab & "SystemName=" & SN_Helper & vbTab & "GroupName=" & GN_Helper & vbTab & "RDB"
                Line = Put_ULDLRRDB_AfterDL_Lookup(ListULDLRRDB, a)
                If Line.Trim <> String.Empty Then
                  Dim Index As Integer = TN_GNs.Tag.ToString.IndexOf(vbCrLf & "RDB")
                  If Index = -1 Then
                    TN_GNs.Tag = TN_GNs.Tag.ToString & vbCrLf & "RDB" & vbTab & Line
                  Else
                    Dim ss() As String = TN_GNs.Tag.ToString.Split({vbCrLf}, StringSplitOptions.None)
                    For i = 0 To ss.Length - 1
                      If ss(i).StartsWith("RDB") Then
                        ss(i) = "RDB" & vbTab & Line
                      End If
                    Next
                    TN_GNs.Tag = String.Join(vbCrLf, ss)
                  End If
                End If
              End If
            Next
          End If
        Next
      End If 'New
    Next

    If Type = "From_DL" Then
      File.Delete(ProgramDataFilesPath & "TempRdb.txt")
    ElseIf Type = "From_UL" Then
      File.WriteAllLines(ProgramDataFilesPath & "ULDLRRDB.txt", ListULDLRRDB.ToArray)
    End If
  End Sub

  ''' <summary>
  ''' Finds the first stored line whose text after the 16-character time prefix starts with the key
  ''' plus a tab, compared ordinally and therefore case-sensitively. Returns what follows the
  ''' tab-RDB-tab marker, e.g. X for
  ''' Time=6384000000&lt;tab&gt;SystemName=abc&lt;tab&gt;RDB&lt;tab&gt;X. Returns empty when nothing
  ''' matches or an exception occurs.
  ''' </summary>
  Private Function Put_ULDLRRDB_AfterDL_Lookup(List As List(Of String), ID_DB As String) As String
    Dim Index As Integer
    Try
      For i = 0 To List.Count - 1
        If List(i).Length > 16 AndAlso List(i).Substring(16).StartsWith(ID_DB & vbTab, StringComparison.Ordinal) Then
          ' Adding 5 passes the tab, RDB and the following tab.
          If List(i).Contains(vbTab & "RDB" & vbTab) Then Index = List(i).IndexOf(vbTab & "RDB" & vbTab) + 5
          Dim Line As String = List(i).Substring(Index, List(i).Length - Index)
          Dim Date_ As String = Now.Ticks.ToString.Substring(0, 10)
          ' Restoring also re-stamps the line, so data that keeps being restored is never aged
          ' out. The first line with the key wins.
          Dim NewLine As String = "Time=" & Date_ & vbTab & List(i).Substring(16)
          List(i) = NewLine
          Return Line
        End If
      Next
    Catch ex As Exception

    End Try
    Return String.Empty
  End Function
#End Region
#End Region

#Region " Calla "
  ''' <summary>
  ''' Position of the first RR=, or -1 if there is none.
  ''' </summary>
  Public Function RREqual(RRDBData As String) As Integer
    Return RRDBData.IndexOf("RR=")
  End Function

  ''' <summary>
  ''' Returns the text from RR= up to the line break, RR= included, or empty.
  ''' </summary>
  Public Function GetRRInfo(RRDBData As String) As String
    Dim f = RREqual(RRDBData)
    If f > -1 Then
      Return GetFirstLine(RRDBData.Substring(f))
    Else
      Return String.Empty
    End If
  End Function

  ''' <summary>
  ''' Unlike GetRRDBInfoTag, a Tag with no RR= is returned whole, with commas turned to tabs and
  ''' trimmed, rather than as empty.
  ''' </summary>
  Public Function GetRRDBInfo(NodeTag As String) As String
    'ScMa as possible tabs
    NodeTag = NodeTag.Replace(",", vbTab)
    Dim f = RREqual(NodeTag)
    If f > -1 Then
      NodeTag = GetFirstLine(NodeTag.Substring(f))
    End If
    Return NodeTag.Trim
  End Function

  Public Function GetRRDBInfoTag(NodeTag As String) As String
    'ScMa as possible tabs
    NodeTag = NodeTag.Replace(",", vbTab)
    Dim f = RREqual(NodeTag)
    If f > -1 Then
      Return GetFirstLine(NodeTag.Substring(f))
    Else
      Return String.Empty
    End If
  End Function

  Public Function StripRRDBInfo(Instr As String) As String
    Dim f = RREqual(Instr)
    ' f - 1 also drops the one separator before RR=, e.g. abc<tab>RR=x gives abc. RR= must not be
    ' at position 0, since a length of -1 makes Substring throw.
    If f > -1 Then
      'RR=uniden_hpdb.cfg2, NOT , NOT vbCrLf NOT vbTab
      Instr = Instr.Substring(0, f - 1)
    End If
    Return Instr.Trim
  End Function

  ''' <summary>
  ''' Keeps a single FrmRRDBChanges1: an open form is refreshed with ChangeSystem and focused,
  ''' rather than a second one being created.
  ''' </summary>
  Public Sub CallFrmRRDBChanges(owner As IWin32Window)
    If FrmRRDBChanges1 IsNot Nothing Then
      FrmRRDBChanges1.ChangeSystem()
      FrmRRDBChanges1.Focus()
    ElseIf FrmRRDBChanges1 Is Nothing Then
      FrmRRDBChanges1 = New FrmRRDBChanges_B_C
      FrmRRDBChanges1.Show(owner)
    End If
  End Sub

  ''' <summary>
  ''' Writes every Tag of the first three tree levels, each parent before its children, one
  ''' AppendLine per Tag. Deeper nodes are not written, and an empty tree leaves its file untouched.
  ''' Folder is prefixed as is, so it must end with a path separator.
  ''' </summary>
  Public Sub WriteDataToFiles(Folder As String, TVPS As TreeView, TVRR As TreeView)
    If TVPS.Nodes.Count > 0 Then
      Dim sPS As New StringBuilder
      For Each N As TreeNode In TVPS.Nodes
        sPS.AppendLine(N.Tag.ToString)
        For Each N1 As TreeNode In N.Nodes
          sPS.AppendLine(N1.Tag.ToString)
          For Each N2 As TreeNode In N1.Nodes
            sPS.AppendLine(N2.Tag.ToString)
          Next
        Next
      Next
      File.WriteAllText(Folder & "Test_RRDBChanges.PS", sPS.ToString)
    End If
    If TVRR.Nodes.Count > 0 Then
      Dim sRR As New StringBuilder
      For Each N As TreeNode In TVRR.Nodes
        sRR.AppendLine(N.Tag.ToString)
        For Each N1 As TreeNode In N.Nodes
          sRR.AppendLine(N1.Tag.ToString)
          For Each N2 As TreeNode In N1.Nodes
            sRR.AppendLine(N2.Tag.ToString)
          Next
        Next
      Next
      File.WriteAllText(Folder & "Test_RRDBChanges.RR", sRR.ToString)
    End If
  End Sub

  ''' <summary>
  ''' scid= is tried first, then sitid=, then tgcid=. The result is the rest of the string after the
  ''' first hit, with every copy of that label removed and trimmed, e.g. x&lt;tab&gt;scid=12 gives
  ''' 12.
  ''' </summary>
  Public Function Get_scid_sitid_tgcid(Str As String) As String
    Dim Index As Integer = Str.IndexOf("scid=")
    If Index > -1 Then
      Return Str.Substring(Index).Replace("scid=", String.Empty).Trim
    Else
      Index = Str.IndexOf("sitid=")
      If Index > -1 Then
        Return Str.Substring(Index).Replace("sitid=", String.Empty).Trim
      Else
        Index = Str.IndexOf("tgcid=")
        If Index > -1 Then
          Return Str.Substring(Index).Replace("tgcid=", String.Empty).Trim
        Else
          Return String.Empty
        End If
      End If
    End If
  End Function
#End Region
  ''' <summary>The text up to the first line break.</summary>
  Private Function GetFirstLine(Text As String) As String
    ' Either CR or LF ends the line, so both CRLF and bare LF text work; with no break, the whole
    ' text is returned.
    Dim Index As Integer = Text.IndexOfAny({ControlChars.Cr, ControlChars.Lf})
    Return If(Index < 0, Text, Text.Substring(0, Index))
  End Function

  ''' <summary>
  ''' The key of a name that may repeat: the name the first time, then the name with "#" and
  ''' its count (name#2, name#3, ...). Names counts the names met so far.
  ''' </summary>
  Private Function DuplicateNameHelper(Name As String, Names As Dictionary(Of String, Integer)) As String
    Dim Count As Integer
    ' An unseen name leaves Count at 0, so its first use gives 1 and the bare name. Example: x, y,
    ' x, x give x, y, x#2, x#3.
    Names.TryGetValue(Name, Count)
    Count += 1
    Names(Name) = Count
    Return If(Count = 1, Name, Name & "#" & Count)
  End Function

End Module
