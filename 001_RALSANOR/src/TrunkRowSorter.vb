' Orders trunk rows by talk group ID or by text tag, with direction and blank handling fixed at
' construction. The talk group is first passed through General.SortTalkGroup and then compared as
' a number, while tags are compared as text. When ascending with blanks at the bottom, an empty
' value is replaced by a high placeholder, and descending order negates the result. A null row or
' any exception compares as equal.
Option Strict On
Option Explicit On
Option Compare Text

Imports System.Collections

Public Class TrunkRowSorter
   Implements IComparer(Of TrunkRowData)

   Public Enum SortType As Integer
      TalkGroupID
      TextTag
   End Enum

   Private _SortType As SortType
   Private _SortDirection As ComponentModel.ListSortDirection
   Private _result As Integer
   Private _x As String = String.Empty
   Private _y As String = String.Empty
   Private _blankatbottom As Boolean
   ''' <summary>
   ''' This is set only by the TalkGroupID branch and is never cleared, which is consistent because
   ''' the sort type is fixed per instance.
   ''' </summary>
   Private _sortnumber As Boolean


   Public Sub New(ByVal SortType As SortType,
                  ByVal SortDirection As ComponentModel.ListSortDirection,
                   ByVal BlankAtBottom As Boolean)
      _SortType = SortType
      _SortDirection = SortDirection
      _blankatbottom = BlankAtBottom
   End Sub

   Private Function IComparer_Compare(ByVal x As TrunkRowData,
                                      ByVal y As TrunkRowData) As Integer _
                                      Implements IComparer(Of TrunkRowData).Compare
      If x Is Nothing OrElse y Is Nothing Then
         Return 0
      End If

      Try
         Select Case _SortType
            Case SortType.TalkGroupID
               _x = General.SortTalkGroup(x.TalkGroupID)
               ' The blank test checks the helper's output for empty text, not whether its Val is
               ' 0, so a result of "0" stays in place. A blank becomes "99999999", and Val reads
               ' that as 99999999, so it follows every smaller ID.
               If _blankatbottom AndAlso
               _x.Trim = String.Empty AndAlso
               _SortDirection = ComponentModel.ListSortDirection.Ascending Then
                  _x = "99999999"
               End If
               _y = General.SortTalkGroup(y.TalkGroupID)
               If _blankatbottom AndAlso
               _y.Trim = String.Empty AndAlso
               _SortDirection = ComponentModel.ListSortDirection.Ascending Then
                  _y = "99999999"
               End If
               _sortnumber = True

            Case SortType.TextTag
               _x = x.TextTag
               ' Only ascending order needs this, because empty tags already fall last when
               ' descending.
               If _blankatbottom AndAlso
               _x.Trim = String.Empty AndAlso
               _SortDirection = ComponentModel.ListSortDirection.Ascending Then
                  _x = "ZZZZZZZZZZZZZZZZ"
               End If
               _y = y.TextTag
               If _blankatbottom AndAlso
               _y.Trim = String.Empty AndAlso
               _SortDirection = ComponentModel.ListSortDirection.Ascending Then
                  _y = "ZZZZZZZZZZZZZZZZ"
               End If

         End Select

         ' When the talk group text has no leading number, Val yields 0, so such rows tie with
         ' each other.
         If _sortnumber Then
            _result = Val(_x).CompareTo(Val(_y))
         Else
            _result = _x.CompareTo(_y)
         End If

         If _SortDirection = ComponentModel.ListSortDirection.Descending Then
            _result *= -1
         End If

         Return _result
      Catch ex As Exception
         Return 0
      End Try
   End Function

End Class
