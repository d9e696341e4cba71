' Orders TreeNode siblings for a tree sort. Compare pulls a key out of each node's tab-separated
' Tag, chosen by the SortType given to the constructor, and compares the two keys either as
' numbers through Val or as text, negating the result for a descending sort. Before any key is
' read, Compare returns 0 (equal) for nodes whose level or tag kind the chosen sort does not
' cover, and for nodes outside the selected favorites list or system. The constructor fixes every
' option, and each call keeps its working values in the instance's fields. Option Compare Text
' makes the = tests and Select Case matches below case-insensitive, while StartsWith and CompareTo
' keep their own rules.
Option Compare Text

Imports System.ComponentModel

''' <summary>
''' Jammed together from various Microsoft sources.
''' Implements a class derived from the IComparer interface
''' that can be passed to an ArrayList object in order to sort
''' its contents.
''' </summary>
Public Class TreeViewSortCustom_C

    Implements IComparer

    ''' <summary>
    ''' Working values for the current call. They live in fields rather than locals, so one instance
    ''' must not run two comparisons at the same time.
    ''' </summary>
    Dim _tnodex As TreeNode
    Dim _tnodey As TreeNode
    ''' <summary>
    ''' The current node's Tag split on tab. Field 0 names the record kind, and the other indexes
    ''' read below depend on that kind.
    ''' </summary>
    Dim _datax() As String
    Dim _x As String = String.Empty
    Dim _y As String = String.Empty
    Dim _result As Integer ' holds return value of comparison
    Dim _sorttype As SortType
    Dim _SortDirection As ListSortDirection
    ''' <summary>
    ''' Trimmed in the constructor. Compare accepts three forms: the literal ALL FAVORITES, a name
    ''' carrying the Chr(149) ALL SYSTEMS suffix, or a single favorite-system name.
    ''' </summary>
    Dim _favorite_system_name As String

    ''' <summary>
    ''' Per-level switches: favorites at level 0, systems at level 1, groups at level 2 and channels
    ''' at level 3. QuickKey reads the first three, TextTag all four, and NumberTag all but the
    ''' group switch.
    ''' </summary>
    Dim _favoritesort As Boolean
    Dim _systemsort As Boolean
    Dim _groupsort As Boolean
    Dim _channelsort As Boolean
    ''' <summary>
    ''' When set, blank keys in an ascending sort are replaced by large sentinel values so they sort
    ''' last. A descending sort skips the sentinel, leaving blanks at their low value ("0", "-1" or
    ''' empty), which the final negation moves to the end.
    ''' </summary>
    Dim _blankatbottom As Boolean
    ''' <summary>
    ''' When true, Compare compares the Val of both keys as numbers instead of comparing the
    ''' strings. The numeric sort branches set it.
    ''' </summary>
    Dim _sortnumber As Boolean
    ''' <summary>
    ''' Counts comparisons that get past the kind filter, driving the periodic DoEvents call.
    ''' </summary>
    Dim _count As Long = 0

    ''' <summary>
    ''' Only stores the options. Favorite_System must not be Nothing, because it is trimmed here
    ''' outside any error handler.
    ''' </summary>
    Sub New(ByVal SortType As SortType, ByVal SortDirection As ListSortDirection, ByVal Favorite_System As String, _
             ByVal FavoriteSort As Boolean, ByVal SystemSort As Boolean, ByVal GroupSort As Boolean, ByVal ChannelSort As Boolean, _
             ByVal BlankAtBottom As Boolean)
        _sorttype = SortType
        _SortDirection = SortDirection
        _favorite_system_name = Favorite_System.Trim
        _favoritesort = FavoriteSort
        _systemsort = SystemSort
        _groupsort = GroupSort
        _channelsort = ChannelSort
        _blankatbottom = BlankAtBottom
    End Sub

    ''' <summary>
    ''' Test the two passed objects and return a relative
    ''' integer value. Implements IComparer.Compare
    ''' </summary>
    Public Function Compare(ByVal x As Object, ByVal y As Object) As _
        Integer Implements IComparer.Compare

        Dim pass As Boolean
        ' A runtime error inside Compare, such as reading a field past the end of a short Tag,
        ' does not reach the caller. Execution resumes at the next statement.
        On Error Resume Next

        ' DirectCast of a Nothing item yields Nothing, which the test below turns into a result of
        ' 0.
        _tnodex = DirectCast(x, TreeNode)
        _tnodey = DirectCast(y, TreeNode)


        If _tnodex Is Nothing OrElse _tnodey Is Nothing Then Return 0

        ' First pass: decide from the first node alone whether this sort applies. Its level must
        ' be one enabled by the switches and its Tag must start with a kind the sort type handles;
        ' otherwise the pair is reported equal.
        Select Case _sorttype
            Case SortType.QuickKey 'process only the favorites, any system, any group, any channel
                ' AndAlso binds tighter than OrElse, so this reads as (favorites on and level 0)
                ' or (systems on and level 1) or (groups on and level 2). The empty Then branch
                ' lets matching nodes fall through.
                If _favoritesort AndAlso _tnodex.Level = 0 OrElse _
                   _systemsort AndAlso _tnodex.Level = 1 OrElse _
                   _groupsort AndAlso _tnodex.Level = 2 Then
                Else
                    Return 0
                End If
                ' StartsWith is not affected by Option Compare Text, so these prefixes must match
                ' case exactly as written.
                If _tnodex.Tag.ToString.StartsWith("F-List") OrElse _
                _tnodex.Tag.ToString.StartsWith("Conventional") OrElse _
                _tnodex.Tag.ToString.StartsWith("Trunk") OrElse _
                _tnodex.Tag.ToString.StartsWith("C-Group") OrElse _
                _tnodex.Tag.ToString.StartsWith("T-Group") OrElse _
                _tnodex.Tag.ToString.StartsWith("Site") Then
                Else
                    Return 0
                End If
            ' TextTag also admits channel nodes at level 3 and the channel-level record kinds.
            Case SortType.TextTag
                If _favoritesort AndAlso _tnodex.Level = 0 OrElse _
                   _systemsort AndAlso _tnodex.Level = 1 OrElse _
                   _groupsort AndAlso _tnodex.Level = 2 OrElse _
                   _channelsort AndAlso _tnodex.Level = 3 Then
                Else
                    Return 0
                End If
                If _tnodex.Tag.ToString.StartsWith("F-List") OrElse _
                   _tnodex.Tag.ToString.StartsWith("Conventional") OrElse _
                   _tnodex.Tag.ToString.StartsWith("Trunk") OrElse _
                   _tnodex.Tag.ToString.StartsWith("C-Group") OrElse _
                   _tnodex.Tag.ToString.StartsWith("T-Group") OrElse _
                   _tnodex.Tag.ToString.StartsWith("Site") OrElse _
                   _tnodex.Tag.ToString.StartsWith("C-Freq") OrElse _
                   _tnodex.Tag.ToString.StartsWith("TGID") OrElse _
                   _tnodex.Tag.ToString.StartsWith("UnitID") OrElse _
                   _tnodex.Tag.ToString.StartsWith("UnitIds") Then
                Else
                    Return 0
                End If
            ' The type, frequency, talkgroup and unit sorts filter by Tag kind only, at any level.
            Case SortType.SystemType
                If _tnodex.Tag.ToString.StartsWith("Conventional") OrElse _
                   _tnodex.Tag.ToString.StartsWith("Trunk") Then
                Else
                    Return 0
                End If
            Case SortType.Frequency
                If _tnodex.Tag.ToString.StartsWith("C-Freq") OrElse _
                   _tnodex.Tag.ToString.StartsWith("T-Freq") Then
                Else
                    Return 0
                End If
            Case SortType.TalkGroupID
                If _tnodex.Tag.ToString.StartsWith("TGID") Then
                Else
                    Return 0
                End If
            ' The prefix UnitIds selects these records, so a Tag that starts with UnitID but not
            ' UnitIds is excluded.
            Case SortType.UnitID
                If _tnodex.Tag.ToString.StartsWith("UnitIds") Then
                Else
                    Return 0
                End If
            ' NumberTag skips the group level and admits only the kinds that carry a number field
            ' below.
            Case SortType.NumberTag
                If _favoritesort AndAlso _tnodex.Level = 0 OrElse _
                   _systemsort AndAlso _tnodex.Level = 1 OrElse _
                   _channelsort AndAlso _tnodex.Level = 3 Then
                Else
                    Return 0
                End If
                If _tnodex.Tag.ToString.StartsWith("F-List") OrElse _
                   _tnodex.Tag.ToString.StartsWith("Conventional") OrElse _
                   _tnodex.Tag.ToString.StartsWith("Trunk") OrElse _
                   _tnodex.Tag.ToString.StartsWith("C-Freq") OrElse _
                   _tnodex.Tag.ToString.StartsWith("TGID") Then
                Else
                    Return 0
                End If
        End Select

        ' Every hundredth comparison that passes the kind filter pumps the message queue so the
        ' window keeps responding during a long sort. Any handler run here executes while the sort
        ' is still in progress.
        _count += 1
        If _count Mod 100 = 0 Then
            Application.DoEvents()
        End If

        ' Second pass: both nodes must belong to the selected favorite or system; otherwise they
        ' are reported equal.
        pass = False

        ' ALL FAVORITES admits every node without a lookup.
        If _favorite_system_name = "ALL FAVORITES" Then
            pass = True
        Else
            'separate the favorite name from the sysname, but only compare favorite names.
            If _favorite_system_name.Contains(" " & Chr(149) & " ALL SYSTEMS") Then
                ' With the ALL SYSTEMS suffix, only the text before the first Chr(149) is compared
                ' on both sides, so any system inside the named list matches. For example, a
                ' selection of Home, the separator and ALL SYSTEMS matches a node whose looked-up
                ' name is Home, the separator and any system name.
                If _favorite_system_name.Split(Chr(149))(0).Trim = Main.DynDB_C.GetFavoriteSystemName(_tnodex).Split(Chr(149))(0).Trim _
                    AndAlso _favorite_system_name.Split(Chr(149))(0).Trim = Main.DynDB_C.GetFavoriteSystemName(_tnodey).Split(Chr(149))(0).Trim Then
                    pass = True
                End If
            Else
                ' Otherwise the whole trimmed selection must equal the name looked up for each
                ' node.
                If _favorite_system_name.Trim = Main.DynDB_C.GetFavoriteSystemName(_tnodex).Trim _
                    AndAlso _favorite_system_name.Trim = Main.DynDB_C.GetFavoriteSystemName(_tnodey).Trim Then
                    pass = True
                End If
            End If
        End If

        If Not pass Then
            Return 0
        End If

        ' Third pass: build the keys _x and _y from the two Tags. Any kind a branch does not
        ' handle returns 0.
        Select Case _sorttype 'determine the x value to use for the sort
            Case SortType.QuickKey

                ' QuickKey keys are offset by record kind so the kinds fall in separate bands. For
                ' example, an F-List Tag with 5 in field 5 gives 6, a Conventional Tag with 5 in
                ' field 7 gives 106, and a group Tag with 5 in field 9 gives 306. The Integer sum
                ' is stored back into the string field and read again with Val at the end.
                _datax = _tnodex.Tag.ToString.Split(CType(vbTab, Char))
                Select Case _datax(0) ' ******* return the channel qk
                    Case "F-List"
                        _x = _datax(5)
                        If IsNumeric(_x) Then
                            _x = CInt(_x) + 1
                        Else
                            ' A blank or non-numeric field becomes 0, which lies below every key
                            ' built from a non-negative field.
                            _x = "0"
                        End If
                        ' Each kind has its own sentinel (599, 699, 799 or 899). For any field
                        ' value below 598, that sentinel lies above every numbered key of the same
                        ' kind.
                        If _blankatbottom AndAlso _x = "0" AndAlso _SortDirection = ListSortDirection.Ascending Then
                            _x = "599"
                        End If
                    Case "Conventional"
                        ' Conventional and Trunk systems share the 101 offset but read different
                        ' fields, 7 and 12.
                        _x = _datax(7)
                        If IsNumeric(_x) Then
                            _x = CInt(_x) + 101
                        Else
                            _x = "0"
                        End If
                        If _blankatbottom AndAlso _x = "0" AndAlso _SortDirection = ListSortDirection.Ascending Then
                            _x = "699"
                        End If
                    Case "Trunk"
                        _x = _datax(12)
                        If IsNumeric(_x) Then
                            _x = CInt(_x) + 101
                        Else
                            _x = "0"
                        End If
                        If _blankatbottom AndAlso _x = "0" AndAlso _SortDirection = ListSortDirection.Ascending Then
                            _x = "699"
                        End If
                    Case "Site"
                        _x = _datax(16)
                        If IsNumeric(_x) Then
                            _x = CInt(_x) + 201
                        Else
                            _x = "0"
                        End If
                        If _blankatbottom AndAlso _x = "0" AndAlso _SortDirection = ListSortDirection.Ascending Then
                            _x = "799"
                        End If
                    Case "C-Group", "T-Group"
                        _x = _datax(9)
                        If IsNumeric(_x) Then
                            _x = CInt(_x) + 301
                        Else
                            _x = "0"
                        End If
                        If _blankatbottom AndAlso _x = "0" AndAlso _SortDirection = ListSortDirection.Ascending Then
                            _x = "899"
                        End If
                    Case Else
                        Return 0
                End Select

                ' Same mapping for the second node. The two blocks must stay identical so that
                ' both keys share one scale.
                _datax = _tnodey.Tag.ToString.Split(CType(vbTab, Char))
                Select Case _datax(0) ' ******* return the channel qk
                    Case "F-List"
                        _y = _datax(5)
                        If IsNumeric(_y) Then
                            _y = CInt(_y) + 1
                        Else
                            _y = "0"
                        End If
                        If _blankatbottom AndAlso _y = "0" AndAlso _SortDirection = ListSortDirection.Ascending Then
                            _y = "599"
                        End If
                    Case "Conventional"
                        _y = _datax(7)
                        If IsNumeric(_y) Then
                            _y = CInt(_y) + 101
                        Else
                            _y = "0"
                        End If
                        If _blankatbottom AndAlso _y = "0" AndAlso _SortDirection = ListSortDirection.Ascending Then
                            _y = "699"
                        End If
                    Case "Trunk"
                        _y = _datax(12)
                        If IsNumeric(_y) Then
                            _y = CInt(_y) + 101
                        Else
                            _y = "0"
                        End If
                        If _blankatbottom AndAlso _y = "0" AndAlso _SortDirection = ListSortDirection.Ascending Then
                            _y = "699"
                        End If
                    Case "Site"
                        _y = _datax(16)
                        If IsNumeric(_y) Then
                            _y = CInt(_y) + 201
                        Else
                            _y = "0"
                        End If
                        If _blankatbottom AndAlso _y = "0" AndAlso _SortDirection = ListSortDirection.Ascending Then
                            _y = "799"
                        End If
                    Case "C-Group", "T-Group"
                        _y = _datax(9)
                        If IsNumeric(_y) Then
                            _y = CInt(_y) + 301
                        Else
                            _y = "0"
                        End If
                        If _blankatbottom AndAlso _y = "0" AndAlso _SortDirection = ListSortDirection.Ascending Then
                            _y = "899"
                        End If
                    Case Else
                        Return 0
                End Select

                _sortnumber = True

            Case SortType.TextTag

                ' TextTag compares the node's display Text, not a Tag field.
                _x = _tnodex.Text
                _datax = _tnodex.Tag.ToString.Split(CType(vbTab, Char))
                Select Case _datax(0)
                    Case "Site"
                        ' Site text gets a run of sixteen 0 characters and group text a run of
                        ' sixteen 1 characters, so among siblings every site sorts before every
                        ' group. For example, a site North gives 0000000000000000North and a group
                        ' Alpha gives 1111111111111111Alpha. A blank name leaves only the bare
                        ' prefix, which the next test catches.
                        _x = "0000000000000000" & _x.Trim 'Kludge to get the proper sort behavior for blank records
                        ' The three sentinels end in X for blank groups, Y for blank sites and Z
                        ' for other blanks. At the end of an ascending list this puts blank groups
                        ' first, then blank sites, then the rest.
                        If _blankatbottom AndAlso _x.Trim = "0000000000000000" AndAlso _SortDirection = ListSortDirection.Ascending Then
                            _x = "ZZZZZZZZZZZZZZZY"
                        End If
                    Case "C-Group", "T-Group"
                        _x = "1111111111111111" & _x.Trim 'Kludge to get the proper sort behavior for blank records
                        If _blankatbottom AndAlso _x.Trim = "1111111111111111" AndAlso _SortDirection = ListSortDirection.Ascending Then
                            _x = "ZZZZZZZZZZZZZZZX"
                        End If
                    Case "UnitID" ' don't try to sort by name for these records
                        Return 0
                End Select
                ' Any other kind with blank text goes to the very end of an ascending sort.
                If _blankatbottom AndAlso _x.Trim = String.Empty AndAlso _SortDirection = ListSortDirection.Ascending Then
                    _x = "ZZZZZZZZZZZZZZZZ"
                End If
                _y = _tnodey.Text
                _datax = _tnodey.Tag.ToString.Split(CType(vbTab, Char))
                Select Case _datax(0)
                    Case "Site"
                        _y = "0000000000000000" & _y.Trim 'Kludge to get the proper sort behavior for blank records
                        If _blankatbottom AndAlso _y.Trim = "0000000000000000" AndAlso _SortDirection = ListSortDirection.Ascending Then
                            _y = "ZZZZZZZZZZZZZZZY"
                        End If
                    Case "C-Group", "T-Group"
                        _y = "1111111111111111" & _y.Trim 'Kludge to get the proper sort behavior for blank records
                        If _blankatbottom AndAlso _y.Trim = "1111111111111111" AndAlso _SortDirection = ListSortDirection.Ascending Then
                            _y = "ZZZZZZZZZZZZZZZX"
                        End If
                    Case "UnitID" ' don't try to sort by name for these records
                        Return 0
                End Select
                If _blankatbottom AndAlso _y.Trim = String.Empty AndAlso _SortDirection = ListSortDirection.Ascending Then
                    _y = "ZZZZZZZZZZZZZZZZ"
                End If

            Case SortType.SystemType 'Help sort ascending by type
                _datax = _tnodex.Tag.ToString.Split(CType(vbTab, Char))
                Select Case _datax(0)
                    Case "Conventional", "Trunk"
                        ' Field 6 of both system kinds is compared as text.
                        _x = _datax(6)
                    Case Else
                        Return 0
                End Select
                _datax = _tnodey.Tag.ToString.Split(CType(vbTab, Char))
                Select Case _datax(0)
                    Case "Conventional", "Trunk"
                        _y = _datax(6)
                    Case Else
                        Return 0
                End Select

            Case SortType.Frequency
                _datax = _tnodex.Tag.ToString.Split(CType(vbTab, Char))
                Select Case _datax(0)
                    Case "C-Freq"
                        _x = _datax(5)
                    Case "T-Freq"
                        _x = _datax(5)
                    Case Else
                        Return 0
                End Select
                ' Both frequency kinds read field 5. Val gives 0 for blank or non-numeric text, so
                ' with BlankAtBottom those keys become 1999999999 in an ascending sort.
                If _blankatbottom AndAlso Val(_x) = 0 AndAlso _SortDirection = ListSortDirection.Ascending Then
                    _x = "1999999999"
                End If
                _datax = _tnodey.Tag.ToString.Split(CType(vbTab, Char))
                Select Case _datax(0)
                    Case "C-Freq"
                        _y = _datax(5)
                    Case "T-Freq"
                        _y = _datax(5)
                    Case Else
                        Return 0
                End Select
                If _blankatbottom AndAlso Val(_y) = 0 AndAlso _SortDirection = ListSortDirection.Ascending Then
                    _y = "1999999999"
                End If

                _sortnumber = True

            Case SortType.TalkGroupID
                _datax = _tnodex.Tag.ToString.Split(CType(vbTab, Char))
                Select Case _datax(0)
                    Case "TGID"
                        ' The talkgroup field goes through General.SortTalkGroup, and its result
                        ' is compared by Val. A blank or zero result is sent to 99999999 under
                        ' BlankAtBottom.
                        _x = General.SortTalkGroup(_datax(5))
                    Case Else
                        Return 0
                End Select
                If _blankatbottom AndAlso (_x.Trim = String.Empty OrElse Val(_x) = 0) AndAlso _SortDirection = ListSortDirection.Ascending Then
                    _x = "99999999"
                End If

                _datax = _tnodey.Tag.ToString.Split(CType(vbTab, Char))
                Select Case _datax(0)
                    Case "TGID"
                        _y = General.SortTalkGroup(_datax(5))
                    Case Else
                        Return 0
                End Select
                If _blankatbottom AndAlso (_y.Trim = String.Empty OrElse Val(_y) = 0) AndAlso _SortDirection = ListSortDirection.Ascending Then
                    _y = "99999999"
                End If

                _sortnumber = True

            Case SortType.UnitID
                _datax = _tnodex.Tag.ToString.Split(CType(vbTab, Char))
                Select Case _datax(0)
                    Case "UnitIds"
                        ' Unit records read field 4, and blank or zero values get the same
                        ' 99999999 sentinel.
                        _x = _datax(4)
                    Case Else
                        Return 0
                End Select
                If _blankatbottom AndAlso (_x.Trim = String.Empty OrElse Val(_x) = 0) AndAlso _SortDirection = ListSortDirection.Ascending Then
                    _x = "99999999"
                End If

                _datax = _tnodey.Tag.ToString.Split(CType(vbTab, Char))
                Select Case _datax(0)
                    Case "UnitIds"
                        _y = _datax(4)
                    Case Else
                        Return 0
                End Select
                If _blankatbottom AndAlso (_y.Trim = String.Empty OrElse Val(_y) = 0) AndAlso _SortDirection = ListSortDirection.Ascending Then
                    _y = "99999999"
                End If

                _sortnumber = True

            Case SortType.NumberTag 'Help sort ascending by number
                _datax = _tnodex.Tag.ToString.Split(CType(vbTab, Char))
                ' The number field sits at a different index for each kind: 6 for F-List, 8 for
                ' Conventional, 13 for Trunk, 16 for C-Freq and 14 for TGID.
                Select Case _datax(0)
                    Case "F-List"
                        _x = _datax(6)
                    Case "Conventional"
                        _x = _datax(8)
                    Case "Trunk"
                        _x = _datax(13)
                    Case "C-Freq"
                        _x = _datax(16)
                    Case "TGID"
                        _x = _datax(14)
                    Case Else
                        Return 0
                End Select
                ' Blank or non-numeric numbers become -1, so they sort ahead of any non-negative
                ' number, or move to 9999 when BlankAtBottom applies. For example, keys 3, blank
                ' and 12 sort ascending as -1, 3, 12, or with BlankAtBottom as 3, 12, 9999.
                If IsNumeric(_x) = False Then
                    _x = "-1"
                End If
                If _blankatbottom AndAlso _x = "-1" AndAlso _SortDirection = ListSortDirection.Ascending Then
                    _x = "9999"
                End If
                _datax = _tnodey.Tag.ToString.Split(CType(vbTab, Char))
                Select Case _datax(0)
                    Case "F-List"
                        _y = _datax(6)
                    Case "Conventional"
                        _y = _datax(8)
                    Case "Trunk"
                        _y = _datax(13)
                    Case "C-Freq"
                        _y = _datax(16)
                    Case "TGID"
                        _y = _datax(14)
                    Case Else
                        Return 0
                End Select
                If IsNumeric(_y) = False Then
                    _y = "-1"
                End If
                If _blankatbottom AndAlso _y = "-1" AndAlso _SortDirection = ListSortDirection.Ascending Then
                    _y = "9999"
                End If

                _sortnumber = True

        End Select

        ' If y is greater than x, output a number < 0.
        ' If x is the same as y, output 0.
        ' If x is greater than y, output a number > 0.
        If _sortnumber Then
            ' Numeric sorts compare the Double values from Val, so 10 follows 9. Text sorts use
            ' String.CompareTo, which is culture-aware and ignores Option Compare Text, so "10"
            ' comes before "9".
            _result = Val(_x).CompareTo(Val(_y))
        Else
            _result = _x.CompareTo(_y)
        End If


        'Flip if reversed sort
        If _SortDirection = ListSortDirection.Descending Then
            ' Negating the result reverses the order. Sentinels were applied only for ascending
            ' sorts, so in a descending sort the low blank keys end up last after this flip.
            _result *= -1
        End If

        Return _result

    End Function

    ''' <summary>
    ''' TextTag orders by node text, and every other member orders by a field read from the node's
    ''' Tag, as selected in Compare.
    ''' </summary>
    Enum SortType
        TextTag
        QuickKey
        SystemType
        Frequency
        TalkGroupID
        UnitID
        NumberTag
    End Enum


End Class
