' Supplies comparers that sort number-tag strings and lists of them, integer arrays, colors, and
' history and UID rows. Number-tag strings are comma-separated: lists are ordered by the Val of
' field 0 of their first entry, and strings inside a list by field 1. HistorySorter and UIDSorter
' map a column name to two strings, pick a numeric, date or text comparison, break a tie once with
' the previous column, and reverse for descending order. Option Compare Text makes =, <> and
' Select Case string tests here case-insensitive.
Option Compare Text

Imports System.Runtime.Serialization.Formatters.Binary

Public Class NumberTagSecondlevelListComparer1
    Implements IComparer(Of List(Of String))

    ''' <summary>
    ''' Returns 0 for every pair; its only effect is sorting both lists in place by field 1, so a
    ''' list may be re-sorted each time it takes part in a comparison.
    ''' </summary>
    Public Function Compare(x As List(Of String), y As List(Of String)) As Integer Implements System.Collections.Generic.IComparer(Of List(Of String)).Compare
        x.Sort(New NumberTagSecondlevelListComparer2)
        y.Sort(New NumberTagSecondlevelListComparer2)
        Return 0
    End Function
End Class

Public Class NumberTagSecondlevelListComparer2
    Implements IComparer(Of String)

    ''' <summary>
    ''' Orders comma-separated strings by the numeric field 1, e.g. "3,20" after "1,5" since 20 &gt;
    ''' 5; a string without a comma, or Nothing, throws inside the Try and compares equal.
    ''' </summary>
    Public Function Compare(x As String, y As String) As Integer Implements System.Collections.Generic.IComparer(Of String).Compare
        Try
            Dim a As String = x.Split(","c)(1)
            Dim b As String = y.Split(","c)(1)
            ' Val reads only a leading number, so "12abc" gives 12 and a blank or non-numeric
            ' field gives 0.
            If Val(a) = Val(b) Then Return 0
            If Val(a) < Val(b) Then Return -1
            If Val(a) > Val(b) Then Return 1
        Catch ex As Exception
        End Try
        Return 0
    End Function

End Class

Public Class NumberTagFirstlevelListComparer
    Implements IComparer(Of List(Of String))

    ''' <summary>
    ''' Orders lists by the numeric field 0 of their first entry, e.g. {"5,2"} before {"10,1"}; a
    ''' null or empty list compares equal to anything.
    ''' </summary>
    Public Function Compare(x As List(Of String), y As List(Of String)) As Integer Implements System.Collections.Generic.IComparer(Of List(Of String)).Compare
        Try
            If x Is Nothing OrElse y Is Nothing Then Return 0
            Dim listX As List(Of String) = CType(x, List(Of String))
            Dim listY As List(Of String) = CType(y, List(Of String))
            If listX Is Nothing OrElse listY Is Nothing Then Return 0
            If listX.Count = 0 OrElse listY.Count = 0 Then Return 0
            ' Split always returns at least one element, so field 0 exists even without a comma; a
            ' Nothing first entry throws and is caught, giving 0.
            Dim a As String = listX(0).Split(","c)(0)
            Dim b As String = listY(0).Split(","c)(0)
            If Val(a) = Val(b) Then Return 0
            If Val(a) < Val(b) Then Return -1
            If Val(a) > Val(b) Then Return 1
        Catch ex As Exception
        End Try
        Return 0
    End Function
End Class


Public Class ListTwoIntegersComparer
    Implements IComparer(Of Integer())

    ''' <summary>
    ''' Only element 0 decides the order, so {3,9} and {3,1} compare equal; a null array compares
    ''' equal, while an empty array throws because nothing here catches it.
    ''' </summary>
    Public Function Compare(ByVal x As Integer(), ByVal y As Integer()) As Integer Implements IComparer(Of Integer()).Compare
        If x Is Nothing OrElse y Is Nothing Then Return 0
        If x(0) = y(0) Then Return 0
        If x(0) < y(0) Then Return -1
        If x(0) > y(0) Then Return 1
        Return 0
    End Function
End Class

Public Class ColorComparer
    Implements IComparer(Of String)

    ''' <summary>
    ''' Orders color names by hue, then saturation, then brightness, e.g. "Red" (hue 0) before
    ''' "Blue" (hue 240). An unknown name yields a color whose components are all 0, so it compares
    ''' equal to Black. Two names for the same color, such as "Aqua" and "Cyan", also compare equal.
    ''' </summary>
    Public Function Compare(x As String, y As String) As Integer Implements System.Collections.Generic.IComparer(Of String).Compare
        Dim a = Color.FromName(x)
        Dim b = Color.FromName(y)

        Dim aHue As Single = a.GetHue
        Dim bHue As Single = b.GetHue

        Dim aSaturation As Single = a.GetSaturation
        Dim bSaturation As Single = b.GetSaturation

        Dim aBrightness As Single = a.GetBrightness
        Dim bBrightness As Single = b.GetBrightness

        ' Under Option Compare Text this test ignores case, so "red" and "Red" return 0 at once.
        If x = y Then Return 0
        If (aHue < bHue) Then Return -1
        If (aHue > bHue) Then Return 1

        ' Its the same hue, so compare saturation...
        If (aSaturation < bSaturation) Then Return -1
        If (aSaturation > bSaturation) Then Return 1

        ' Just sort on brightness...
        If (aBrightness < bBrightness) Then Return -1
        If (aBrightness > bBrightness) Then Return 1

        Return 0
    End Function
End Class

Public Class ColorNameComparer
    Implements IComparer(Of Color)

    ''' <summary>
    ''' String.CompareTo is culture-sensitive, and Option Compare Text does not affect it.
    ''' </summary>
    Public Function Compare(ByVal x As Color, ByVal y As Color) As Integer Implements IComparer(Of Color).Compare
        Return x.Name.CompareTo(y.Name)
    End Function
End Class


Public Class HistorySorter
    Implements IComparer(Of HistoryData)

    ''' <summary>
    ''' The column to sort by and its direction; the previous column and its direction are used only
    ''' to break ties.
    ''' </summary>
    Private _SortName As String
    Private _PreviousSortName As String
    Private _SortOrder As Integer
    Private _PreviousSortOrder As Integer
    ''' <summary>
    ''' Scratch values that each comparison rewrites, so one instance must not serve two sorts
    ''' running at the same time.
    ''' </summary>
    Private _Result As Integer
    Private _X As String = String.Empty
    Private _Y As String = String.Empty
    Private _SortNumber As Boolean
    Private _SortDate As Boolean
    ''' <summary>
    ''' Set once a comparison has tried the tie-break, which limits it to a single extra level.
    ''' </summary>
    Private _Flag As Boolean

    ''' <summary>
    ''' A direction of 1 means descending; any other value leaves the order ascending.
    ''' </summary>
    Public Sub New(ByVal SortName As String, ByVal PreviousSortName As String, ByVal SortDirection As Integer, ByVal PreviousSortDirection As Integer)
        _SortName = SortName
        _SortOrder = SortDirection
        _PreviousSortName = PreviousSortName
        _PreviousSortOrder = PreviousSortDirection
    End Sub

    ''' <summary>
    ''' Clears _Flag so that each new pair of rows can fall back on the previous column once.
    ''' </summary>
    Function Compare(ByVal x As HistoryData, ByVal y As HistoryData) As Integer Implements IComparer(Of HistoryData).Compare
        _Flag = False
        Return Compare1(x, y, _SortName, _SortOrder)
    End Function

    ''' <summary>
    ''' Copies the named column of both rows into _X and _Y, flags whether they compare as numbers
    ''' or dates, compares them, then applies the tie-break and the direction; null rows compare
    ''' equal.
    ''' </summary>
    Public Function Compare1(ByVal x As HistoryData, ByVal y As HistoryData, SortName As String, SortOrder As Integer) As Integer
        If x Is Nothing OrElse y Is Nothing Then Return 0
        _SortNumber = False
        _SortDate = False
        Try
            Select Case SortName
                Case "Channel"
                    _X = SortChannel(x.Channel)
                    _Y = SortChannel(y.Channel)
                    _SortNumber = True
                Case "Frequency"
                    ' Removing "/" lets Val read past it, so "12/34" becomes "1234" and compares
                    ' as 1234.
                    _X = x.Frequency.Replace("/", String.Empty)
                    _Y = y.Frequency.Replace("/", String.Empty)
                    _SortNumber = True
                Case "Tone"
                    _X = SortTone(x.Tone)
                    _Y = SortTone(y.Tone)
                    _SortNumber = True
                Case "TalkGroup"
                    _X = SortTalkGroup(x.TalkGroup)
                    _Y = SortTalkGroup(y.TalkGroup)
                    _SortNumber = True
                Case "Rssi"
                    _X = x.Rssi
                    _Y = y.Rssi
                    _SortNumber = True
                Case "Mod1"
                    _X = x.Mod1
                    _Y = y.Mod1
                Case "StartDateTime"
                    _X = x.StartDateTime
                    _Y = y.StartDateTime
                    _SortDate = True
                ' Duration falls through to the text comparison, so if it holds bare numbers "10"
                ' sorts before "9".
                Case "Duration"
                    _X = x.Duration
                    _Y = y.Duration
                Case "Hits"
                    _X = x.Hits
                    _Y = y.Hits
                    _SortNumber = True
                Case "SystemTextTag"
                    _X = x.SystemTextTag
                    _Y = y.SystemTextTag
                Case "GroupTextTag"
                    _X = x.GroupTextTag
                    _Y = y.GroupTextTag
                Case "ChannelTextTag"
                    _X = x.ChannelTextTag
                    _Y = y.ChannelTextTag
                Case "UID"
                    _X = x.UID
                    _Y = y.UID
                    ' Numeric order applies only when both values are numeric; otherwise both
                    ' compare as text, so "123" against "ABC" uses text order.
                    If IsNumericStr(_X) AndAlso IsNumericStr(_Y) Then
                        _SortNumber = True
                    Else
                        _SortNumber = False
                    End If
                Case "UIDNumber"
                    _X = x.UIDNumber
                    _Y = y.UIDNumber
                    _SortNumber = True
                Case "EndDateTime"
                    _X = x.EndDateTime
                    _Y = y.EndDateTime
                    _SortDate = True
                Case "SystemType"
                    _X = x.SystemType
                    _Y = y.SystemType
                Case "DigitalStatus"
                    _X = x.DigitalStatus
                    _Y = y.DigitalStatus
                Case "ServiceType"
                    _X = x.ServiceType
                    _Y = y.ServiceType
                Case "NumberTagTune"
                    _X = x.NumberTagTune
                    _Y = y.NumberTagTune
                Case "AvgRssi"
                    _X = x.AvgRssi
                    _Y = y.AvgRssi
                    _SortNumber = True
                Case "BatteryVoltage"
                    _X = x.BatteryVoltage
                    _Y = y.BatteryVoltage
                    If IsNumericStr(_X) AndAlso IsNumericStr(_Y) Then
                        _SortNumber = True
                    Else
                        _SortNumber = False
                    End If
                Case "BatteryCurrent"
                    _X = x.BatteryCurrent
                    _Y = y.BatteryCurrent
                    If IsNumericStr(_X) AndAlso IsNumericStr(_Y) Then
                        _SortNumber = True
                    Else
                        _SortNumber = False
                    End If
                Case "UsbBusVoltage"
                    _X = x.UsbBusVoltage
                    _Y = y.UsbBusVoltage
                    If IsNumericStr(_X) AndAlso IsNumericStr(_Y) Then
                        _SortNumber = True
                    Else
                        _SortNumber = False
                    End If
            End Select

            ' Val returns Double, so "9" sorts before "10", and non-numeric text counts as 0.
            If _SortNumber Then
                _Result = Val(_X).CompareTo(Val(_Y))
            ElseIf _SortDate AndAlso MyIsDate(_X) AndAlso MyIsDate(_Y) Then
                ' Values compare as DateTime only when both pass MyIsDate; otherwise a date column
                ' falls through to the culture-sensitive text order below.
                _Result = Date.Compare(Convert.ToDateTime(ConvertMonthDayOrder(_X)), Convert.ToDateTime(ConvertMonthDayOrder(_Y)))
            Else
                _Result = _X.CompareTo(_Y)
            End If
            ' On the first tie, the rows are compared by the previous column with that column's
            ' own direction. For example, sorting Hits descending after StartDateTime ascending
            ' puts two rows with 5 hits in ascending start order. _Flag is set before recursing,
            ' so a tie there ends the chain.
            If _Result = 0 Then
                If Not _Flag Then
                    _Flag = True
                    ' This is skipped when there is no previous column or it matches the current
                    ' one, since that would only repeat the same test.
                    If _PreviousSortName <> String.Empty AndAlso _PreviousSortName <> SortName Then
                        _Result = Compare1(x, y, _PreviousSortName, _PreviousSortOrder)
                        Return _Result
                    End If
                End If
            End If
            ' SortOrder 1 means descending. A tie-break result is returned above, as it already
            ' carries the previous column's direction.
            If SortOrder = 1 Then
                _Result *= -1
            End If
            Return _Result
        Catch ex As Exception
            ' Any exception, such as a Nothing field reaching Replace, makes the two rows compare
            ' equal.
            Return 0
        End Try
    End Function

End Class

Public Class UIDSorter
    Implements IComparer(Of UIDData)

    ''' <summary>
    ''' Same state as HistorySorter: the column pair, scratch values that each comparison rewrites,
    ''' and the one-level tie-break flag.
    ''' </summary>
    Private _SortName As String
    Private _PreviousSortName As String
    Private _SortOrder As Integer
    Private _PreviousSortOrder As Integer
    Private _Result As Integer
    Private _X As String = String.Empty
    Private _Y As String = String.Empty
    Private _SortNumber As Boolean
    Private _SortDate As Boolean
    Private _Flag As Boolean

    Public Sub New(ByVal SortName As String, ByVal PreviousSortName As String, ByVal SortDirection As Integer, ByVal PreviousSortDirection As Integer)
        _SortName = SortName
        _SortOrder = SortDirection
        _PreviousSortName = PreviousSortName
        _PreviousSortOrder = PreviousSortDirection
    End Sub

    ''' <summary>
    ''' Resets the tie-break flag for each new pair of rows.
    ''' </summary>
    Function Compare(ByVal x As UIDData, ByVal y As UIDData) As Integer Implements System.Collections.Generic.IComparer(Of UIDData).Compare
        _Flag = False
        Return Compare1(x, y, _SortName, _SortOrder)
    End Function

    ''' <summary>
    ''' Maps a UIDData column name to two strings and compares them under the same numeric, date,
    ''' text, tie-break and direction rules as HistorySorter.Compare1; null rows compare equal.
    ''' </summary>
    Public Function Compare1(ByVal x As UIDData, ByVal y As UIDData, SortName As String, SortOrder As Integer) As Integer
        If x Is Nothing OrElse y Is Nothing Then Return 0
        _SortNumber = False
        _SortDate = False
        Try
            Select Case SortName
                Case "UIDBefore"
                    _X = x.UIDBefore
                    _Y = y.UIDBefore
                    ' UIDBefore and UIDAfter sort numerically only when both values are numeric,
                    ' and otherwise as text.
                    If IsNumericStr(_X) AndAlso IsNumericStr(_Y) Then
                        _SortNumber = True
                    Else
                        _SortNumber = False
                    End If
                Case "UIDAfter"
                    _X = x.UIDAfter
                    _Y = y.UIDAfter
                    If IsNumericStr(_X) AndAlso IsNumericStr(_Y) Then
                        _SortNumber = True
                    Else
                        _SortNumber = False
                    End If
                Case "UIDNumber"
                    _X = x.UIDNumber
                    _Y = y.UIDNumber
                    _SortNumber = True
                Case "TalkGroup"
                    _X = SortTalkGroup(x.TalkGroup)
                    _Y = SortTalkGroup(y.TalkGroup)
                    _SortNumber = True
                Case "Frequency"
                    _X = x.Frequency.Replace("/", String.Empty)
                    _Y = y.Frequency.Replace("/", String.Empty)
                    _SortNumber = True
                Case "Hits"
                    _X = x.Hits
                    _Y = y.Hits
                    _SortNumber = True
                Case "Duration"
                    ' Duration, System, the text tags, Filename and Save all compare as text.
                    _X = x.Duration
                    _Y = y.Duration
                Case "System"
                    _X = x.System
                    _Y = y.System
                Case "StartDateTime"
                    _X = x.StartDateTime
                    _Y = y.StartDateTime
                    _SortDate = True
                Case "EndDateTime"
                    _X = x.EndDateTime
                    _Y = y.EndDateTime
                    _SortDate = True
                Case "SystemTextTag"
                    _X = x.SystemTextTag
                    _Y = y.SystemTextTag
                Case "GroupTextTag"
                    _X = x.GroupTextTag
                    _Y = y.GroupTextTag
                Case "ChannelTextTag"
                    _X = x.ChannelTextTag
                    _Y = y.ChannelTextTag
                Case "Filename"
                    _X = x.Filename
                    _Y = y.Filename
                Case "Save"
                    _X = x.Save
                    _Y = y.Save
            End Select

            ' Numbers compare as Double via Val, and dates compare as DateTime only when both pass
            ' MyIsDate; anything else uses culture-sensitive text order.
            If _SortNumber Then
                _Result = Val(_X).CompareTo(Val(_Y))
            ElseIf _SortDate AndAlso MyIsDate(_X) AndAlso MyIsDate(_Y) Then
                _Result = Date.Compare(Convert.ToDateTime(ConvertMonthDayOrder(_X)), Convert.ToDateTime(ConvertMonthDayOrder(_Y)))
            Else
                _Result = _X.CompareTo(_Y)
            End If
            ' The first tie defers to the previous column and returns that result unchanged,
            ' keeping the previous column's own direction.
            If _Result = 0 Then
                If Not _Flag Then
                    _Flag = True
                    If _PreviousSortName <> String.Empty AndAlso _PreviousSortName <> SortName Then
                        _Result = Compare1(x, y, _PreviousSortName, _PreviousSortOrder)
                        Return _Result
                    End If
                End If
            End If
            ' The tie-break result is returned above, as it already applied the previous
            ' direction.
            If SortOrder = 1 Then
                _Result *= -1
            End If
            Return _Result
        Catch ex As Exception
            ' An exception while comparing makes the two rows compare equal.
            Return 0
        End Try
    End Function

End Class
