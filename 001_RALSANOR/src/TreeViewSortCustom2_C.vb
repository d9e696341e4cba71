Option Compare Text

''' <summary>
''' Compares the third scanner family's channel nodes (C-Freq, T-Freq, TGID) by the value of one
''' grid column, taken from each node's tab separated Tag. A column with no field in the node's
''' record compares by the node text.
''' </summary>
Public Class TreeViewSortCustom2_C
    Implements IComparer(Of TreeNode)

    Private ReadOnly _DataPropertyName As String
    Private ReadOnly _SortDirection As System.ComponentModel.ListSortDirection
    Private _count As Long

    Public Sub New(ByVal List As List(Of TreeNode), ByVal DataPropertyName As String, ByVal SortDirection As System.ComponentModel.ListSortDirection)
        _DataPropertyName = DataPropertyName
        _SortDirection = SortDirection
    End Sub

    Public Function Compare(ByVal x As TreeNode, ByVal y As TreeNode) As Integer Implements IComparer(Of TreeNode).Compare
        If x Is Nothing OrElse y Is Nothing Then Return 0

        _count += 1
        ' Pending window messages are processed on every 100th comparison.
        If _count Mod 100 = 0 Then Application.DoEvents()

        Dim NumberX As Boolean, NumberY As Boolean
        Dim ValueX As String = FieldValue(x, NumberX)
        Dim ValueY As String = FieldValue(y, NumberY)
        Dim Result As Integer
        If NumberX OrElse NumberY Then
            Result = Val(ValueX).CompareTo(Val(ValueY))
        Else
            Result = String.Compare(ValueX, ValueY, StringComparison.CurrentCultureIgnoreCase)
        End If
        If _SortDirection = System.ComponentModel.ListSortDirection.Descending Then Result *= -1
        Return Result
    End Function

    Private Function FieldValue(ByVal Node As TreeNode, ByRef IsNumber As Boolean) As String
        If Node.Tag Is Nothing Then Return Node.Text
        Dim Data() As String = Node.Tag.ToString.Split(New String() {vbTab}, StringSplitOptions.None)
        Dim Index As Integer = -1
        Select Case Data(0)
            Case "C-Freq"
                Select Case _DataPropertyName
                    Case "ChannelName", "Name" : Index = 3
                    Case "Avoid", "Lockout" : Index = 4
                    Case "Frequency" : Index = 5 : IsNumber = True
                    Case "Modulation" : Index = 6
                    Case "Tone", "AudioOption" : Index = 7
                    Case "ServiceType" : Index = 8 : IsNumber = True
                    Case "Att", "Attenuator" : Index = 9
                    Case "Delay" : Index = 10 : IsNumber = True
                    Case "VolOffset", "VolumeOffset" : Index = 11 : IsNumber = True
                    Case "AlertTone" : Index = 12
                    Case "AlertLevel", "AlertVolume" : Index = 13
                    Case "AlertColor", "AlertLight" : Index = 14
                    Case "AlertPattern" : Index = 15
                    Case "NumberTag" : Index = 16 : IsNumber = True
                    Case "Pri", "Priority" : Index = 17
                End Select
            Case "T-Freq"
                Select Case _DataPropertyName
                    Case "ChannelName" : Index = 3
                    Case "Avoid", "Lockout" : Index = 4
                    Case "Frequency" : Index = 5 : IsNumber = True
                    Case "LCN" : Index = 6 : IsNumber = True
                    Case "ColorCode" : Index = 7 : IsNumber = True
                End Select
            Case "TGID"
                Select Case _DataPropertyName
                    Case "ChannelName", "TGIDName", "Name" : Index = 3
                    Case "Avoid", "Lockout" : Index = 4
                    Case "TGID" : Index = 5 : IsNumber = True
                    Case "AudioType" : Index = 6
                    Case "ServiceType" : Index = 7 : IsNumber = True
                    Case "Delay" : Index = 8 : IsNumber = True
                    Case "VolOffset", "VolumeOffset" : Index = 9 : IsNumber = True
                    Case "AlertTone" : Index = 10
                    Case "AlertLevel", "AlertVolume" : Index = 11
                    Case "AlertColor", "AlertLight" : Index = 12
                    Case "AlertPattern" : Index = 13
                    Case "NumberTag" : Index = 14 : IsNumber = True
                    Case "Pri", "Priority" : Index = 15
                    Case "TDMASlot" : Index = 16
                End Select
        End Select
        If Index < 0 OrElse Index >= Data.Length Then
            IsNumber = False
            Return Node.Text
        End If
        If IsNumber AndAlso Not IsNumeric(Data(Index)) Then IsNumber = False
        Return Data(Index)
    End Function

End Class
