' Supplies IComparer implementations that order tree nodes, colors, tab pages, controls, key/value
' pairs and tab-separated strings. TreeViewSortCustom2 reads each TreeNode's Tag as a
' comma-separated record whose first field selects the layout. It takes the field belonging to the
' column given at construction and compares it either as text or, through Val, as a number,
' negating the result for descending order. Its per-comparison values live in instance fields, so
' one instance should serve one sort at a time. Option Compare Text makes the Select Case tests on
' record types and column names case-insensitive, while String.CompareTo calls stay culture-based.
Option Compare Text
Option Explicit On
Option Infer Off
Option Strict On

''' <summary>
''' Orders TreeNodes by one column of the comma-separated record held in each node's Tag. Unknown
''' record types or column names yield empty keys, so such nodes compare equal.
''' </summary>
Public Class TreeViewSortCustom2
    Implements IComparer(Of TreeNode)

    Private _tnodex As TreeNode
    Private _tnodey As TreeNode

    ''' <summary>
    ''' Working state reset on every Compare call. These fields aren't locals, so two sorts sharing
    ''' one instance at the same moment would overwrite each other's values.
    ''' </summary>
    Private _datax() As String
    Private _datay() As String
    Private _x As String = String.Empty
    Private _y As String = String.Empty
    Private _result As Integer
    Private _DataPropertyName As String
    Private _SortDirection As System.ComponentModel.ListSortDirection
    ''' <summary>
    ''' Counts comparisons across the life of the instance and is never reset after construction.
    ''' </summary>
    Private _count As Long
    ''' <summary>
    ''' Compare clears this flag, and either Compare1 call may set it. If either record's field is
    ''' numeric, both keys are compared numerically.
    ''' </summary>
    Private _SortNumber As Boolean

    ''' <summary>
    ''' Stores only the column name and direction; the node list argument is not kept.
    ''' </summary>
    Public Sub New(ByVal List As List(Of TreeNode), ByVal DataPropertyName As String, ByVal SortDirection As System.ComponentModel.ListSortDirection)
        _DataPropertyName = DataPropertyName
        _SortDirection = SortDirection
        _count = 0
    End Sub

    ''' <summary>
    ''' Extracts a key string from each node's Tag, compares the two keys, and flips the sign for
    ''' Descending.
    ''' </summary>
    Public Function Compare(ByVal x As TreeNode, ByVal y As TreeNode) As Integer _
        Implements IComparer(Of TreeNode).Compare
        ' With On Error Resume Next, a failing step is skipped rather than thrown. A failed
        ' assignment leaves _x or _y empty, because the shared fields are cleared before each
        ' comparison.
        On Error Resume Next

        _tnodex = x
        _tnodey = y

        ' A missing node counts as equal to anything, so it stays wherever the sort places it.
        If _tnodex Is Nothing OrElse _tnodey Is Nothing Then
            Return 0
        End If

        ' Every hundredth comparison calls Application.DoEvents, which lets the window keep
        ' processing messages during a long sort of a large tree.
        _count += 1
        If _count Mod 100 = 0 Then
            Application.DoEvents()
        End If

        _datax = Nothing
        _datay = Nothing
        _datax = _tnodex.Tag.ToString.Split(","c)
        _datay = _tnodey.Tag.ToString.Split(","c)

        ' The flag and keys must be reset before the extractions. Otherwise a numeric flag or key
        ' left over from the previous pair would carry into this one.
        _SortNumber = False
        _x = String.Empty
        _y = String.Empty
        _x = Compare1(_datax)
        _y = Compare1(_datay)

        ' Numeric mode matters for values of different lengths. As text, "10" sorts before "9",
        ' while Val gives 9 < 10. Val reads only the leading number, so text after it is ignored,
        ' and a key with no leading digits becomes 0.
        If _SortNumber Then
            _result = Val(_x).CompareTo(Val(_y))
        Else
            _result = _x.CompareTo(_y)
        End If

        ' For Descending, a result of -1 becomes 1, which reverses the order without a second
        ' comparison path.
        If _SortDirection = System.ComponentModel.ListSortDirection.Descending Then
            _result = CInt(_result) * -1
        End If

        Return _result

    End Function

    ''' <summary>
    ''' Maps a record and the current column to its key string. Field positions depend on the record
    ''' type in Data(0): CIN, TFQ or TIN. Numeric columns set _SortNumber as a side effect, and an
    ''' unmatched column returns an empty string.
    ''' </summary>
    Private Function Compare1(Data() As String) As String
        Dim datax As String = String.Empty

        Select Case Data(0)
            Case "CIN"
                Select Case _DataPropertyName
                    Case "ChannelName"
                        datax = Data(2)
                    Case "Frequency"
                        datax = Data(3)
                        _SortNumber = True
                    Case "Modulation"
                        ' Removing "AUTO" turns that value into an empty string, which sorts
                        ' before any other modulation text.
                        datax = Data(4).Replace("AUTO", String.Empty)
                    Case "Tone"
                        ' String.Replace works on substrings, so any "127" inside the tone text
                        ' becomes "1", and the result is then sorted by Val.
                        datax = Data(5).Replace("127", "1")
                        _SortNumber = True
                    Case "ToneLO"
                        datax = Data(6)
                    Case "Lockout"
                        datax = Data(7)
                    Case "Pri"
                        datax = Data(8)
                    Case "Att"
                        datax = Data(9)
                    Case "AlertTone"
                        datax = Data(10).Replace("Off", "0")
                        _SortNumber = True
                    Case "AlertLevel"
                        datax = Data(11).Replace("Auto", "0")
                        _SortNumber = True
                    Case "Record"
                        ' The Record field sits one position earlier for the BCD396T and BR330T
                        ' radio types than for the others.
                        Select Case Main._RadioType
                            Case Main.RadioType.BCD396T, Main.RadioType.BR330T
                                datax = Data(15)
                            Case Else
                                datax = Data(16)
                        End Select
                    Case "AudioType"
                        datax = Data(17)
                    Case "NumberTag"
                        ' "NONE" becomes "-1", so under Val untagged rows sort before tag 0 when
                        ' ascending.
                        datax = Data(19).Replace("NONE", "-1")
                        _SortNumber = True
                    Case "AlertColor"
                        datax = Data(20).Replace("OFF", String.Empty)
                    Case "AlertLight"
                        datax = Data(21)
                    Case "VolOffset"
                        datax = Data(22)
                        _SortNumber = True
                    Case "P25NAC"
                        ' The value from ConvertToneConvChannels, with any "Search" text removed,
                        ' is compared as text.
                        datax = Main.DynDB_B.ConvertToneConvChannels(Data(18), True).Replace("Search", String.Empty)
                    Case "Note"
                        ' A note exists only when the second-to-last field contains "NTE". The
                        ' last field then holds the note, and records without it sort as an empty
                        ' note.
                        If Data(Data.Length - 2).Contains("NTE") Then
                            datax = Data(Data.Length - 1)
                        Else
                            datax = String.Empty
                        End If
                End Select
            Case "TFQ"
                Select Case _DataPropertyName
                    Case "Frequency"
                        datax = Data(2)
                        _SortNumber = True
                    Case "LCN"
                        datax = Data(3)
                        _SortNumber = True
                    Case "Lockout"
                        datax = Data(4)
                    Case "Record"
                        Select Case Main._RadioType
                            Case Main.RadioType.BCD396T, Main.RadioType.BR330T
                                datax = Data(8)
                            Case Else
                                datax = Data(9)
                        End Select
                    Case "NumberTag"
                        datax = Data(10).Replace("NONE", "-1")
                        _SortNumber = True
                    Case "VolOffset"
                        datax = Data(11)
                        _SortNumber = True
                    Case "ColorCode"
                        datax = Data(13)
                        _SortNumber = True
                End Select
            Case "TIN"
                Select Case _DataPropertyName
                    Case "TGIDName"
                        datax = Data(2)
                    Case "TGID"
                        ' The key is whatever General.SortTalkGroup returns for the raw field,
                        ' compared through Val.
                        datax = General.SortTalkGroup(Data(3))
                        _SortNumber = True
                    Case "Lockout"
                        datax = Data(4)
                    Case "Pri"
                        datax = Data(5)
                    Case "AlertTone"
                        datax = Data(6).Replace("Off", "0")
                        _SortNumber = True
                    Case "AlertLevel"
                        datax = Data(7).Replace("Auto", "0")
                        _SortNumber = True
                    Case "Record"
                        Select Case Main._RadioType
                            Case Main.RadioType.BCD396T, Main.RadioType.BR330T
                                datax = Data(11)
                            Case Else
                                datax = Data(12)
                        End Select
                    Case "AudioType"
                        datax = Data(13)
                    Case "NumberTag"
                        datax = Data(14).Replace("NONE", "-1")
                        _SortNumber = True
                    Case "AlertColor"
                        datax = Data(15).Replace("OFF", String.Empty)
                    Case "AlertLight"
                        datax = Data(16)
                    Case "VolOffset"
                        datax = Data(17)
                        _SortNumber = True
                    Case "TDMASlot"
                        ' "Any" maps to -1 so it sorts ahead of the numbered slots.
                        datax = Data(18).Replace("Any", "-1")
                        _SortNumber = True
                    Case "Note"
                        If Data(Data.Length - 2).Contains("NTE") Then
                            datax = Data(Data.Length - 1)
                        Else
                            datax = String.Empty
                        End If
                End Select
        End Select

        Return datax
    End Function

End Class

''' <summary>
''' Orders color names by HSL lightness alone, ignoring hue and saturation.
''' </summary>
Public Class ColorComparer1
    Implements IComparer(Of String)
    Public Function Compare(ByVal x As String, ByVal y As String) As Integer _
Implements IComparer(Of String).Compare
        ' Compare the brightness of the two colors.
        Dim colorx As Color = Color.FromName(x)
        Dim colory As Color = Color.FromName(y)
        ' GetBrightness is (max + min) / 2 of the RGB channels scaled to 0–1. Black gives 0, Red
        ' (255,0,0) gives 0.5 and White gives 1, so colors of equal lightness compare as 0.
        Return colorx.GetBrightness().CompareTo(colory.GetBrightness())
    End Function
End Class

Public Class TabPageIndexComparer
    Implements IComparer(Of TabPage)

    ''' <summary>
    ''' Sorts tab pages by TabIndex; a Nothing page throws NullReferenceException when its property
    ''' is read.
    ''' </summary>
    Public Function Compare(ByVal x As TabPage, ByVal y As TabPage) As _
       Integer Implements IComparer(Of TabPage).Compare

        ' Compare the TabIndex property of the two TabPage objects.
        Return x.TabIndex.CompareTo(y.TabIndex)
    End Function
End Class

Public Class ControlName
    Implements IComparer(Of Control)

    ''' <summary>
    ''' String.CompareTo is culture-sensitive and isn't governed by Option Compare Text.
    ''' </summary>
    Public Function Compare(ByVal x As Control, ByVal y As Control) As _
       Integer Implements IComparer(Of Control).Compare

        ' Compare the Name property of the two Control objects.
        Return x.Name.CompareTo(y.Name)
    End Function
End Class

Public Class ListKeyValuePair
    Implements IComparer(Of KeyValuePair(Of Integer, String()))

    ''' <summary>
    ''' Only the integer key decides order; the string arrays are ignored, and pairs with equal keys
    ''' compare as 0.
    ''' </summary>
    Public Function Compare(ByVal x As KeyValuePair(Of Integer, String()), ByVal y As KeyValuePair(Of Integer, String())) As _
       Integer Implements IComparer(Of KeyValuePair(Of Integer, String())).Compare

        ' Compare the Key property of the two pairs.
        Return x.Key.CompareTo(y.Key)
    End Function
End Class

Public Class ListKeyValuePair1
    Implements IComparer(Of KeyValuePair(Of Long, Integer))

    ''' <summary>
    ''' Ordered by the Long key alone; the Integer value plays no part.
    ''' </summary>
    Public Function Compare(ByVal x As KeyValuePair(Of Long, Integer), ByVal y As KeyValuePair(Of Long, Integer)) As _
       Integer Implements IComparer(Of KeyValuePair(Of Long, Integer)).Compare

        ' Compare the Key property of the two pairs.
        Return x.Key.CompareTo(y.Key)
    End Function
End Class

Public Class NumberTagSecondlevelListComparer_C
    Implements IComparer(Of String)

    ''' <summary>
    ''' Splits each string into six fields and compares tag, color, channel, name, frequency and a
    ''' final field, in that order. Each later field matters only when all earlier ones are equal.
    ''' </summary>
    Function Compare(ByVal x As String, ByVal y As String) As Integer _
        Implements IComparer(Of String).Compare

        Try
            ' The separators are a tab and the two-character CR LF sequence, so a lone CR or LF
            ' stays inside a field.
            Dim ar1() As String = x.Split({ControlChars.Tab, ControlChars.CrLf}, StringSplitOptions.None)
            Dim ar2() As String = y.Split({ControlChars.Tab, ControlChars.CrLf}, StringSplitOptions.None)
            ' "None" becomes "1000" before Val. For example, tags "5" and "None" give 5 < 1000,
            ' which returns -1 and places untagged entries after smaller numbers.
            Dim tag As String = ar1(0).Replace("None", "1000")
            Dim tag2 As String = ar2(0).Replace("None", "1000")
            Dim color As String = ar1(1)
            Dim color2 As String = ar2(1)
            Dim ch As String = ar1(2).Replace("None", "1000")
            Dim ch2 As String = ar2(2).Replace("None", "1000")
            Dim name As String = ar1(3)
            Dim name2 As String = ar2(3)
            Dim fq As String = ar1(4).Replace("None", "1000")
            Dim fq2 As String = ar2(4).Replace("None", "1000")
            Dim cfq As String = ar1(5)
            Dim cfq2 As String = ar2(5)
            ' Tag, channel and frequency are compared as numbers, while color, name and the last
            ' field use culture text order.
            If Val(tag) = Val(tag2) Then
                Dim t As Integer
                t = color.CompareTo(color2)
                If t = 0 Then
                    If Val(ch) = Val(ch2) Then
                        t = name.CompareTo(name2)
                        If t = 0 Then
                            If Val(fq) = Val(fq2) Then
                                Return cfq.CompareTo(cfq2)
                            Else
                                If Val(fq) < Val(fq2) Then
                                    Return -1
                                ElseIf Val(fq) > Val(fq2) Then
                                    Return 1
                                Else
                                    Return 0
                                End If
                            End If
                        Else
                            Return t
                        End If
                    Else
                        If Val(ch) < Val(ch2) Then
                            Return -1
                        ElseIf Val(ch) > Val(ch2) Then
                            Return 1
                        Else
                            Return 0
                        End If
                    End If
                Else
                    Return t
                End If
            Else
                If Val(tag) < Val(tag2) Then
                    Return -1
                ElseIf Val(tag) > Val(tag2) Then
                    Return 1
                Else
                    Return 0
                End If
            End If
        Catch ex As Exception

        End Try

        ' Reached only when an exception was caught, such as a Nothing string or fewer than six
        ' fields. Malformed entries then count as equal to anything.
        Return 0
    End Function
End Class
