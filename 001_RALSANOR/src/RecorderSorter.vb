' Orders RecordingData rows by one named column and uses a previously chosen column to break ties.
' Compare clears the tie-break flag and calls Compare1 with the primary column and direction.
' Compare1 reduces both rows to strings, sometimes through General helpers, and compares them as
' numbers, dates or text. A tie may trigger one recursive call with the previous column and its
' own direction. A null row or a thrown exception gives 0.
Option Compare Text

Imports System.Collections
Imports System.Collections.Generic
Imports System.linq
Imports System.text

Public Class RecorderSorter
   Implements IComparer(Of RecordingData)

#Disable Warning IDE1006 ' Naming Styles
   Dim _SortName As String
   Dim _PreviousSortName As String
   Dim _SortOrder As Integer
   Dim _PreviousSortOrder As Integer
   Dim _Result As Integer
   Dim _X As String = String.Empty
   Dim _Y As String = String.Empty
   Dim _SortNumber As Boolean
   Dim _SortDate As Boolean
   Dim _Flag As Boolean
#Enable Warning IDE1006 ' Naming Styles

   Public Sub New(ByVal SortName As String,
                  ByVal PreviousSortName As String,
                  ByVal SortDirection As Integer,
                  ByVal PreviousSortDirection As Integer)
      _SortName = SortName
      _SortOrder = SortDirection
      _PreviousSortName = PreviousSortName
      _PreviousSortOrder = PreviousSortDirection
   End Sub

   Public Function Compare(ByVal x As RecordingData,
                           ByVal y As RecordingData) As Integer _
                           Implements IComparer(Of RecordingData).Compare
      ' Clearing the flag here lets every new pair use the fallback once, whatever happened in
      ' earlier comparisons.
      _Flag = False
      Compare = Compare1(x, y, _SortName, _SortOrder)
   End Function

   Public Function Compare1(ByVal x As RecordingData,
                            ByVal y As RecordingData,
                            ByVal SortName As String,
                            ByVal SortOrder As Integer) As Integer
      If x Is Nothing OrElse y Is Nothing Then
         Return 0
      End If

      _SortNumber = False
      _SortDate = False
      Try
         Select Case SortName
            Case "Filename"
               _X = x.Filename
               _Y = y.Filename
            Case "Save"
               _X = x.Save
               _Y = y.Save
            Case "Channel"
               ' Channel, tone and talk group values go through General helpers first, and the
               ' numeric comparison then reads their results with Val.
               _X = General.SortChannel(x.Channel)
               _Y = General.SortChannel(y.Channel)
               _SortNumber = True
            Case "Frequency"
               ' Val stops at the first non-numeric character, so removing slashes lets it read
               ' the whole value. For example, "123/456" becomes "123456" and parses to 123456
               ' rather than 123.
               _X = x.Frequency.Replace("/", String.Empty)
               _Y = y.Frequency.Replace("/", String.Empty)
               _SortNumber = True
            Case "Tone"
               _X = General.SortTone(x.Tone)
               _Y = General.SortTone(y.Tone)
               _SortNumber = True
            Case "TalkGroup"
               _X = General.SortTalkGroup(x.TalkGroup)
               _Y = General.SortTalkGroup(y.TalkGroup)
               _SortNumber = True
            Case "Duration"
               _X = x.Duration
               _Y = y.Duration
            Case "SystemTextTag"
               _X = x.SystemTextTag
               _Y = y.SystemTextTag
            Case "GroupTextTag"
               _X = x.GroupTextTag
               _Y = y.GroupTextTag
            Case "ChannelTextTag"
               _X = x.ChannelTextTag
               _Y = y.ChannelTextTag
            Case "EndDateTime"
               _X = x.EndDateTime
               _Y = y.EndDateTime
               _SortDate = True
            Case "Notes"
               _X = x.Notes
               _Y = y.Notes
            Case "StartDateTime"
               _X = x.StartDateTime
               _Y = y.StartDateTime
               _SortDate = True
            Case "UID"
               _X = x.UID
               _Y = y.UID
               ' The column is numeric only when both values pass IsNumericStr. With "9" and "10",
               ' a numeric comparison puts 9 first. If either value is non-numeric, both compare
               ' as text, where "10" precedes "9".
               If Common_PS_RF.IsNumericStr(_X) AndAlso Common_PS_RF.IsNumericStr(_Y) Then
                  _SortNumber = True
               Else
                  _SortNumber = False
               End If
            Case "UIDNumber"
               _X = x.UIDNumber
               _Y = y.UIDNumber
               _SortNumber = True
         End Select

         If _SortNumber Then
            _Result = Val(_X).CompareTo(Val(_Y))
         ElseIf _SortDate AndAlso General.MyIsDate(_X) AndAlso General.MyIsDate(_Y) Then
            _Result = DateTime.Compare(Convert.ToDateTime(General.ConvertMonthDayOrder(_X)),
                                       Convert.ToDateTime(General.ConvertMonthDayOrder(_Y)))
         Else
            _Result = _X.CompareTo(_Y)
         End If

         If _Result = 0 Then
            ' The fallback runs only on the first tie, only when a previous column is named, and
            ' only when it differs from the current one. Its result already carries the previous
            ' direction, so the current SortOrder is skipped for it.
            If Not _Flag Then
               _Flag = True
               If _PreviousSortName <> String.Empty Then
                  If _PreviousSortName <> SortName Then
                     Return Compare1(x, y, _PreviousSortName, _PreviousSortOrder)
                  End If
               End If
            End If
         End If

         ' A direction of 1 negates the result, and any other value keeps ascending order.
         If SortOrder = 1 Then
            _Result *= -1
         End If

         Return _Result
      Catch ex As Exception
         Return 0
      End Try
   End Function

End Class
