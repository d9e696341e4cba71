''' <summary>
''' The open profile (Main.PfList) and its default (Main.DefaultProfileList): each line is a
''' record of tab-separated fields; field 0 names the record, and where a record occurs more
''' than once field 1 (and for display layouts field 2) tells the lines apart, e.g.
''' "ToneOut", "ToneOutId=3".
''' </summary>
Partial Public Module General

    Public Function FindInProfileList(ByVal Tag As String) As List(Of String)
        Return FindLines(PfList, Tag)
    End Function

    Public Function FindInDefaultProfileList(ByVal Tag As String) As List(Of String)
        Return FindLines(DefaultProfileList, Tag)
    End Function

    Private Function FindLines(ByVal List As List(Of String), ByVal Tag As String) As List(Of String)
        Return List.FindAll(Function(Line) Line.SplitTab(0) = Tag)
    End Function

    ''' <summary>
    ''' Sets field Index of the first Tag record.
    ''' </summary>
    Public Sub FindReplaceInProfileList(ByVal Tag As String, ByVal Index As Integer, ByVal Value As String)
        ReplaceField(PfList.FindIndex(Function(Line) Line.SplitTab(0) = Tag), {Tag}, Index, Value)
    End Sub

    ''' <summary>
    ''' Sets field Index of the Tag record whose field 1 is Tag2nd, such as "BandId=2".
    ''' </summary>
    Public Sub FindReplaceInProfileList(ByVal Tag As String, ByVal Tag2nd As String, ByVal Index As Integer, ByVal Value As String)
        ReplaceField(PfList.FindIndex(Function(Line) Matches(Line, Tag, Tag2nd)), {Tag, Tag2nd}, Index, Value)
    End Sub

    ''' <summary>
    ''' Replaces the whole record whose first three fields are Tag, Tag2nd and Tag3rd.
    ''' </summary>
    Public Sub FindReplaceInProfileList(ByVal Tag As String, ByVal Tag2nd As String, ByVal Tag3rd As String, ByVal Line As String)
        ReplaceLine(PfList.FindIndex(Function(l) Matches(l, Tag, Tag2nd, Tag3rd)), Line)
    End Sub

    ''' <summary>
    ''' Replaces the first record named like Line's field 0, such as a whole "WfColors" line.
    ''' </summary>
    Public Sub FindReplaceInProfileList(ByVal Line As String)
        Dim Tag As String = Line.SplitTab(0)
        ReplaceLine(PfList.FindIndex(Function(l) l.SplitTab(0) = Tag), Line)
    End Sub

    Private Function Matches(ByVal Line As String, ByVal ParamArray Keys As String()) As Boolean
        Dim Fields As String() = Line.SplitTab
        If Fields.Length < Keys.Length Then Return False
        For i = 0 To Keys.Length - 1
            If Fields(i) <> Keys(i) Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' A record missing from the profile is added, made of its keys and the new field.
    ''' </summary>
    Private Sub ReplaceField(ByVal LineIndex As Integer, ByVal Keys As String(), ByVal Index As Integer, ByVal Value As String)
        Dim Fields As New List(Of String)(If(LineIndex < 0, Keys, PfList(LineIndex).SplitTab))
        While Fields.Count <= Index
            Fields.Add(String.Empty)
        End While
        Fields(Index) = Value
        ReplaceLine(LineIndex, String.Join(vbTab, Fields))
    End Sub

    Private Sub ReplaceLine(ByVal LineIndex As Integer, ByVal Line As String)
        If LineIndex < 0 Then
            PfList.Add(Line)
        ElseIf PfList(LineIndex) = Line Then
            Return
        Else
            PfList(LineIndex) = Line
        End If
        ProfileModified = True
        If fMain IsNot Nothing Then fMain.UpdateCaption()
    End Sub

    ''' <summary>
    ''' The display text of a stored combo-box value. An unknown value shows as the default's
    ''' text, or as itself when the default is unknown too.
    ''' </summary>
    Public Function ConvertHpdbValueToDisplayValue(ByVal Table As ParameterList, ByVal Hpdb As String, ByVal DefaultHpdb As String) As String
        Dim Display As String = Table.FindByHpdb(Hpdb)
        If Display Is Nothing Then Display = Table.FindByHpdb(DefaultHpdb)
        Return If(Display, Hpdb)
    End Function

    ''' <summary>
    ''' The stored value of a combo-box text; unknown text stores the default.
    ''' </summary>
    Public Function ConvertDisplayValueToHpdbValue(ByVal Table As ParameterList, ByVal Display As String, ByVal DefaultHpdb As String) As String
        Return If(Table.FindByDisp(Display), DefaultHpdb)
    End Function

End Module
