' Orders channel rows by frequency or by text tag, using a direction and blank handling that are
' fixed when the sorter is built. Each comparison loads both values into scratch fields. It may
' swap a blank value for a high placeholder, then compares the values as numbers or as text, and
' negates the result for descending order. A null row or any exception yields 0, so the sort
' treats that pair as equal.
Option Strict On
Option Explicit On
Option Compare Text

Imports System.Collections

Public Class ChannelRowSorter
   Implements IComparer(Of ChannelRowData)

   Public Enum SortType As Integer
      TextTag
      Frequency
   End Enum

   Private _SortType As SortType
   Private _SortDirection As ComponentModel.ListSortDirection
   Private _result As Integer
   Private _x As String = String.Empty
   Private _y As String = String.Empty
   Private _blankatbottom As Boolean
   ''' <summary>
   ''' Only the Frequency branch sets this, and nothing clears it. The sort type never changes after
   ''' construction, so a TextTag sorter always compares as text.
   ''' </summary>
   Private _sortnumber As Boolean

   Public Sub New(ByVal SortType As SortType,
                  ByVal SortDirection As ComponentModel.ListSortDirection,
                  ByVal BlankAtBottom As Boolean)
      _SortType = SortType
      _SortDirection = SortDirection
      _blankatbottom = BlankAtBottom
   End Sub

   Private Function IComparer_Compare(ByVal x As ChannelRowData,
                                      ByVal y As ChannelRowData) As Integer _
                                      Implements IComparer(Of ChannelRowData).Compare
      If x Is Nothing OrElse y Is Nothing Then
         Return 0
      End If

      Try
         Select Case _SortType
            Case SortType.Frequency
               _x = x.Frequency
               ' Blanks are moved only when ascending. Val of an empty or non-numeric frequency is
               ' 0, which already falls last in descending order. When ascending, "1999.9999"
               ' parses to 1999.9999, so a blank row follows every frequency below that value.
               If _blankatbottom AndAlso
               Val(_x) = 0 AndAlso
               _SortDirection = ComponentModel.ListSortDirection.Ascending Then
                  _x = "1999.9999"
               End If
               _y = y.Frequency
               If _blankatbottom AndAlso
               Val(_y) = 0 AndAlso
               _SortDirection = ComponentModel.ListSortDirection.Ascending Then
                  _y = "1999.9999"
               End If
               _sortnumber = True
            Case SortType.TextTag
               _x = x.TextTag
               ' An all-space tag also counts as blank. The placeholder sorts after tags that
               ' compare lower than it.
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

         If _sortnumber Then
            ' Val reads only the leading numeric part, so "146.52" and "146.520" compare equal.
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
