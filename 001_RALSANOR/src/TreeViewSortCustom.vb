Option Compare Text

Imports System.ComponentModel

''' <summary>
''' Orders TreeView nodes whose Tag is a comma-separated record. Field 0 is the record type (SIN,
''' SIF, GIN, CIN, TIN or TFQ), and which other field is read depends on that type. All options are
''' set in the constructor, so one instance always sorts the same way.
''' </summary>
Public Class TreeViewSortCustom
    Implements IComparer

    Dim _tnodex As TreeNode
    Dim _tnodey As TreeNode
    Dim _data() As String
    Dim _x As String = String.Empty
    Dim _y As String = String.Empty
    Dim _result As Integer
    Dim _systemname As String
    Dim _sorttype As SortType
    Dim _SortDirection As ListSortDirection
    Dim _system As String
    Dim _systemsort As Boolean
    Dim _groupsort As Boolean
    Dim _channelsort As Boolean
    Dim _blankatbottom As Boolean
    Dim _sortnumber As Boolean
    ''' <summary>
    ''' Counts comparisons for the life of this instance; only the constructor sets it to zero.
    ''' </summary>
    Dim _count As Long

    ''' <summary>
    ''' System is matched against field 3 of the system node's tag; "All Systems" turns that filter
    ''' off.
    ''' </summary>
    Public Sub New(ByVal SortType As SortType, ByVal SortDirection As ListSortDirection, ByVal System As String, ByVal SystemSort As Boolean, ByVal GroupSort As Boolean, ByVal ChannelSort As Boolean, ByVal BlankAtBottom As Boolean)
        _sorttype = SortType
        _SortDirection = SortDirection
        _system = System
        _systemsort = SystemSort
        _groupsort = GroupSort
        _channelsort = ChannelSort
        _blankatbottom = BlankAtBottom
        _count = 0
    End Sub

    Enum SortType
        TextTag = 0
        QuickKey = 1
        SystemType = 2
        Frequency = 3
        TalkGroupID = 4
        NumberTag = 5
    End Enum

    ''' <summary>
    ''' A pair returns 0 when a node falls outside the chosen levels, record types or system. Only x
    ''' is checked for level and type before sorting; y is checked only where a sort case reads its
    ''' type.
    ''' </summary>
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        Try
            _tnodex = CType(x, TreeNode)
            _tnodey = CType(y, TreeNode)
            ' Or evaluates both sides, and either node missing gives 0. A non-TreeNode argument
            ' makes CType throw, and the Catch turns that into 0.
            If _tnodex Is Nothing Or _tnodey Is Nothing Then
                Return 0
            End If

            'block only selected systems
            Select Case _sorttype
                'quick key, block system / group / *channel (if FORCE is on)
                Case SortType.QuickKey
                    ' QuickKey applies only to level 0 when SystemSort is on and to level 1 when
                    ' GroupSort is on; ChannelSort has no effect here.
                    If ((_systemsort AndAlso _tnodex.Level = 0) OrElse (_groupsort AndAlso _tnodex.Level = 1)) = False Then
                        Return 0
                    End If
                    If _tnodex.Tag.ToString.StartsWith("SIN") = False AndAlso _tnodex.Tag.ToString.StartsWith("GIN") = False AndAlso _tnodex.Tag.ToString.StartsWith("SIF") = False Then
                        Return 0
                    End If

                Case SortType.TextTag
                    If ((_systemsort AndAlso _tnodex.Level = 0) OrElse (_groupsort AndAlso _tnodex.Level = 1) OrElse (_channelsort AndAlso _tnodex.Level = 2)) Then
                        'sort only selected systems
                        If _tnodex.Tag.ToString.StartsWith("SIN") = False AndAlso _tnodex.Tag.ToString.StartsWith("GIN") = False AndAlso _tnodex.Tag.ToString.StartsWith("SIF") = False _
                            AndAlso _tnodex.Tag.ToString.StartsWith("CIN") = False AndAlso _tnodex.Tag.ToString.StartsWith("TIN") = False Then
                            Return 0
                        End If
                    Else
                        Return 0
                    End If

                Case SortType.SystemType
                    If _tnodex.Tag.ToString.StartsWith("SIN") = False Then
                        Return 0
                    End If

                Case SortType.Frequency
                    If _tnodex.Tag.ToString.StartsWith("CIN") = False AndAlso _tnodex.Tag.ToString.StartsWith("TFQ") = False Then
                        Return 0
                    End If

                Case SortType.TalkGroupID
                    If _tnodex.Tag.ToString.StartsWith("TIN") = False Then
                        Return 0
                    End If

                Case SortType.NumberTag
                    ' NumberTag never orders level 1 nodes; only level 0 and level 2 qualify.
                    If ((_systemsort AndAlso _tnodex.Level = 0) OrElse (_channelsort AndAlso _tnodex.Level = 2)) Then
                        If _tnodex.Tag.ToString.StartsWith("SIN") = False AndAlso _tnodex.Tag.ToString.StartsWith("CIN") = False AndAlso _tnodex.Tag.ToString.StartsWith("TIN") = False Then
                            Return 0
                        End If
                    Else
                        Return 0
                    End If

            End Select

            _count += 1
            ' Every 100th comparison lets the message loop run so the form stays responsive during
            ' a long sort, which means event handlers can run in the middle of the sort.
            If _count Mod 100 = 0 Then
                Application.DoEvents()
            End If

            ' Parsed as (_system = "All Systems") = False. Under Option Compare Text, this test
            ' and the name match below ignore case.
            If _system = "All Systems" = False Then
                ' Levels 0 to 2 walk up to the system node, whose tag holds the system name in
                ' field 3.
                Select Case _tnodex.Level
                    Case 0
                        _systemname = CStr(_tnodex.Tag).Split(",")(3)
                    Case 1
                        _systemname = CStr(_tnodex.Parent.Tag).Split(",")(3)
                    Case 2
                        _systemname = CStr(_tnodex.Parent.Parent.Tag).Split(",")(3)
                End Select
                If _system = _systemname = False Then
                    Return 0
                End If
                Select Case _tnodey.Level
                    Case 0
                        _systemname = CStr(_tnodey.Tag).Split(",")(3)
                    Case 1
                        _systemname = CStr(_tnodey.Parent.Tag).Split(",")(3)
                    Case 2
                        _systemname = CStr(_tnodey.Parent.Parent.Tag).Split(",")(3)
                End Select
                If _system = _systemname = False Then
                    Return 0
                End If
            End If

            'sort
            Select Case _sorttype
                Case SortType.QuickKey

                    'x
                    _data = CStr(_tnodex.Tag).Split(",")
                    If _data IsNot Nothing AndAlso _data.Length > 4 Then
                        Select Case _data(0)
                            Case "SIN"
                                'use Scanner Single Site Dept A,B Prefix/Suffix rule for SitesTop Trunking
                                If _data(2) = "CNV" OrElse ScannerSingleSiteDMA Then
                                    _x = _data(4)
                                Else
                                    'SitesTop Trunking - recalculate _data(4) field (ObjP) based on Site sorting order(ObjK)
                                    _x = GetSiteKey(_tnodex)
                                End If
                                ' Offsets keep the three record types in separate bands. Key 12
                                ' becomes 13 for a system, 113 for a site and 213 for a group. A
                                ' non-numeric key becomes 0, below every band.
                                If IsNumeric(_x) Then
                                    ' The Integer is stored back into a String field by implicit
                                    ' conversion, and Val reads it again at the final comparison.
                                    _x = CType(_x, Integer) + 1
                                Else
                                    _x = "0"
                                End If
                                'if sort is ascending and blanks are at bottom then QuickKey 0 = 599
                                If _blankatbottom AndAlso _x = "0" AndAlso _SortDirection = ListSortDirection.Ascending Then _x = "599"

                            Case "SIF"
                                _x = _data(4)
                                If IsNumeric(_x) Then
                                    _x = CType(_x, Integer) + 101
                                Else
                                    _x = "0"
                                End If
                                'if sort is ascending and blanks are at bottom then QuickKey 0 = 699
                                If _blankatbottom AndAlso _x = "0" AndAlso _SortDirection = ListSortDirection.Ascending Then _x = "699"
                            Case "GIN"
                                _x = _data(4)
                                If IsNumeric(_x) Then
                                    _x = CType(_x, Integer) + 201
                                Else
                                    _x = "0"
                                End If
                                'if sort is ascending and blanks are at bottom then QuickKey 0 = 799
                                If _blankatbottom AndAlso _x = "0" AndAlso _SortDirection = ListSortDirection.Ascending Then _x = "799"
                            Case Else
                                Return 0
                        End Select
                    End If

                    'y
                    _data = CStr(_tnodey.Tag).Split(",")
                    If _data IsNot Nothing AndAlso _data.Length > 4 Then
                        Select Case _data(0)
                            Case "SIN"
                                'use Scanner Single Site Dept A,B Prefix/Suffix rule for SitesTop Trunking
                                If _data(2) = "CNV" OrElse ScannerSingleSiteDMA Then
                                    _y = _data(4)
                                Else
                                    'SitesTop Trunking - recalculate _data(4) field (ObjP) based on Site sorting order(ObjK)
                                    _y = GetSiteKey(_tnodey)
                                End If
                                If IsNumeric(_y) Then
                                    _y = CType(_y, Integer) + 1
                                Else
                                    _y = "0"
                                End If
                                'if sort is ascending and blanks are at bottom then QuickKey 0 = 599
                                If _blankatbottom AndAlso _y = "0" AndAlso _SortDirection = ListSortDirection.Ascending Then _y = "599"

                            Case "SIF"
                                _y = _data(4)
                                If IsNumeric(_y) Then
                                    _y = CType(_y, Integer) + 101
                                Else
                                    _y = "0"
                                End If
                                'if sort is ascending and blanks are at bottom then QuickKey 0 = 699
                                If _blankatbottom AndAlso _y = "0" AndAlso _SortDirection = ListSortDirection.Ascending Then _y = "699"
                            Case "GIN"
                                _y = _data(4)
                                If IsNumeric(_y) Then
                                    _y = CType(_y, Integer) + 201
                                Else
                                    _y = "0"
                                End If
                                'if sort is ascending and blanks are at bottom then QuickKey 0 = 799
                                If _blankatbottom AndAlso _y = "0" AndAlso _SortDirection = ListSortDirection.Ascending Then _y = "799"
                            Case Else
                                Return 0
                        End Select
                    End If

                    ' _sorttype never changes after construction and this flag is never cleared,
                    ' so for the numeric sort types every later comparison also uses Val.
                    _sortnumber = True

                Case SortType.TextTag
                    'sort text
                    _x = _tnodex.Text
                    _data = CStr(_tnodex.Tag).Split(",")
                    If _data IsNot Nothing AndAlso _data.Length > 0 Then
                        Select Case _data(0)
                            Case "SIF"
                                'if sort is ascending and blanks are at bottom then TextTag 0 = ZZZZ  force at bottom
                                _x = "0000000000000000" & _x.Trim
                                ' A blank site name leaves only the prefix. The X, Y and Z endings
                                ' keep blank sites above blank groups, and blank groups above
                                ' other blank names.
                                If _blankatbottom AndAlso _x.Trim = "0000000000000000" AndAlso _SortDirection = ListSortDirection.Ascending Then _x = "ZZZZZZZZZZZZZZZX"
                            Case "GIN"
                                'if sort is ascending and blanks are at bottom then TextTag 0 = ZZZZ force at bottom
                                _x = "1111111111111111" & _x.Trim
                                If _blankatbottom AndAlso _x.Trim = "1111111111111111" AndAlso _SortDirection = ListSortDirection.Ascending Then _x = "ZZZZZZZZZZZZZZZY"
                        End Select
                        'if sort is ascending then move channels with blank TextTag to the bottom
                        'if sort is ascending and blanks are at bottom then TextTag 0 = ZZZZ
                        If _blankatbottom AndAlso _x.Trim = String.Empty AndAlso _SortDirection = ListSortDirection.Ascending Then _x = "ZZZZZZZZZZZZZZZZ"
                    End If

                    'sort text
                    _y = _tnodey.Text
                    _data = CStr(_tnodey.Tag).Split(",")
                    If _data IsNot Nothing AndAlso _data.Length > 0 Then
                        Select Case _data(0)
                            Case "SIF"
                                'if sort is ascending and blanks are at bottom then TextTag 0 = ZZZZ force at bottom
                                _y = "0000000000000000" & _y.Trim
                                If _blankatbottom AndAlso _y.Trim = "0000000000000000" AndAlso _SortDirection = ListSortDirection.Ascending Then _y = "ZZZZZZZZZZZZZZZX"
                            Case "GIN"
                                'if sort is ascending and blanks are at bottom then TextTag 0 = ZZZZ force at bottom
                                _y = "1111111111111111" & _y.Trim
                                If _blankatbottom AndAlso _y.Trim = "1111111111111111" AndAlso _SortDirection = ListSortDirection.Ascending Then _y = "ZZZZZZZZZZZZZZZY"
                        End Select
                        'if sort is ascending and blanks are at bottom then TextTag 0 = ZZZZ
                        If _blankatbottom AndAlso _y.Trim = String.Empty AndAlso _SortDirection = ListSortDirection.Ascending Then _y = "ZZZZZZZZZZZZZZZZ"
                    End If

                Case SortType.SystemType
                    'x
                    _data = CStr(_tnodex.Tag).Split(",")
                    ' The type code is field 2 of a system tag and is compared as text.
                    If _data IsNot Nothing AndAlso _data.Length > 2 Then
                        Select Case _data(0)
                            Case "SIN"
                                _x = _data(2)
                            Case Else
                                Return 0
                        End Select
                    End If
                    'y
                    _data = CStr(_tnodey.Tag).Split(",")
                    If _data IsNot Nothing AndAlso _data.Length > 2 Then
                        Select Case _data(0)
                            Case "SIN"
                                _y = _data(2)
                            Case Else
                                Return 0
                        End Select
                    End If

                Case SortType.Frequency
                    'x
                    _data = CStr(_tnodex.Tag).Split(",")
                    ' More than 3 fields are required even for TFQ, which reads field 2.
                    If _data IsNot Nothing AndAlso _data.Length > 3 Then
                        Select Case _data(0)
                            Case "CIN"
                                _x = _data(3)
                            Case "TFQ"
                                _x = _data(2)
                            Case Else
                                Return 0
                        End Select
                        'if sort is ascending and blanks are at bottom then frequency 0 = 1999999 ZZZZ force at bottom
                        If _blankatbottom AndAlso Val(_x) = 0 AndAlso _SortDirection = ListSortDirection.Ascending Then _x = "19999999"
                    End If

                    'y
                    _data = CStr(_tnodey.Tag).Split(",")
                    If _data IsNot Nothing AndAlso _data.Length > 3 Then
                        Select Case _data(0)
                            Case "CIN"
                                _y = _data(3)
                            Case "TFQ"
                                _y = _data(2)
                            Case Else
                                Return 0
                        End Select
                        'if sort is ascending and blanks are at bottom then frequency 0 = 1999999 ZZZZ  force at bottom
                        If _blankatbottom AndAlso Val(_y) = 0 AndAlso _SortDirection = ListSortDirection.Ascending Then _y = "19999999"
                    End If

                    _sortnumber = True

                Case SortType.TalkGroupID
                    'x
                    _data = CStr(_tnodex.Tag).Split(",")
                    If _data IsNot Nothing AndAlso _data.Length > 3 Then
                        Select Case _data(0)
                            Case "TIN"
                                _x = SortTalkGroup(_data(3))
                            Case Else
                                Return 0
                        End Select
                        'if sort is ascending and blanks are at bottom then TalkGroupID ""/0 = 99999999 ZZZZ force at bottom
                        If _blankatbottom AndAlso (_x.Trim = String.Empty OrElse Val(_x) = 0) AndAlso _SortDirection = ListSortDirection.Ascending Then _x = "99999999"
                    End If

                    'y
                    _data = CStr(_tnodey.Tag).Split(",")
                    If _data IsNot Nothing AndAlso _data.Length > 3 Then
                        Select Case _data(0)
                            Case "TIN"
                                _y = SortTalkGroup(_data(3))
                            Case Else
                                Return 0
                        End Select
                        'if sort is ascending and blanks are at bottom then TalkGroupID ""/0 = 99999999 ZZZZ force at bottom
                        If _blankatbottom AndAlso (_y.Trim = String.Empty OrElse Val(_y) = 0) AndAlso _SortDirection = ListSortDirection.Ascending Then _y = "99999999"
                    End If

                    _sortnumber = True

                Case SortType.NumberTag
                    'x
                    _data = CStr(_tnodex.Tag).Split(",")
                    ' No field count is checked here; a tag too short for field 24, 19 or 14
                    ' throws, and the Catch returns 0.
                    Select Case _data(0)
                        Case "SIN"
                            _x = _data(24)
                        Case "CIN"
                            _x = _data(19)
                        Case "TIN"
                            _x = _data(14)
                        Case Else
                            Return 0
                    End Select

                    'if NumberTag is non-numeric then move the channels with non-numeric NumberTag to the bottom
                    If IsNumeric(_x) = False Then _x = "-1"

                    'if sort is ascending and blanks are at bottom then numbertag "" or 0 becomes = 9999 ZZZZ force at bottom
                    If _blankatbottom AndAlso _x = "-1" AndAlso _SortDirection = ListSortDirection.Ascending Then _x = "9999"

                    'y
                    _data = CStr(_tnodey.Tag).Split(",")
                    Select Case _data(0)
                        Case "SIN"
                            _y = _data(24)
                        Case "CIN"
                            _y = _data(19)
                        Case "TIN"
                            _y = _data(14)
                        Case Else
                            Return 0
                    End Select

                    'if NumberTag is non-numeric then move the channels with non-numeric NumberTag to the bottom
                    If IsNumeric(_y) = False Then _y = "-1"

                    'if sort is ascending and blanks are at bottom then NumberTag 0 or "" = 9999 ZZZZ force at bottom
                    If _blankatbottom AndAlso _y = "-1" AndAlso _SortDirection = ListSortDirection.Ascending Then _y = "9999"

                    _sortnumber = True

            End Select

            ' Val takes the leading numeric part of the text and gives 0 when there is none.
            If _sortnumber = True Then
                _result = Val(_x).CompareTo(Val(_y))
            Else
                ' String.CompareTo uses culture rules; Option Compare Text does not apply to it.
                _result = _x.CompareTo(_y)
            End If

            ' Descending order negates the ascending result, which is why the blank substitutes
            ' above are only used for ascending.
            If _SortDirection = ListSortDirection.Descending Then _result *= -1

            Return _result

        Catch ex As Exception
            Return 0
        End Try
    End Function

End Class
