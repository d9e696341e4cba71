' Orders scan rows by text tag, in a direction and with blank handling fixed at construction. Each
' comparison copies both tags into scratch fields and, when ascending with blanks at the bottom,
' replaces an empty or all-space tag with a high placeholder. It then compares the values as text
' and negates the result for descending order. A null row or an exception compares as equal.
Option Strict On
Option Explicit On
Option Compare Text

Imports System.Collections

Public Class ScanRowSorter
   Implements IComparer(Of ScanRowData)

   Public Enum SortType As Integer
      TextTag
   End Enum

   Private _SortType As SortType
   Private _SortDirection As ComponentModel.ListSortDirection
   Private _result As Integer
   Private _x As String = String.Empty
   Private _y As String = String.Empty
   Private _blankatbottom As Boolean
   ''' <summary>
   ''' Nothing assigns this field, so it stays False and comparisons always go through text.
   ''' </summary>
   Private _sortnumber As Boolean


   Public Sub New(ByVal SortType As SortType,
                  ByVal SortDirection As ComponentModel.ListSortDirection,
                  ByVal BlankAtBottom As Boolean)
      _SortType = SortType
      _SortDirection = SortDirection
      _blankatbottom = BlankAtBottom
   End Sub


   Private Function IComparer_Compare(ByVal x As ScanRowData,
                                      ByVal y As ScanRowData) As Integer _
                                      Implements IComparer(Of ScanRowData).Compare
      If x Is Nothing OrElse y Is Nothing Then
         Return 0
      End If

      Try
         Select Case _SortType
            Case SortType.TextTag
               _x = x.TextTag
               ' This applies only when ascending, because an empty tag already falls last in
               ' descending order.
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
