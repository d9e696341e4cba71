' Orders FTOData rows by one named column and breaks ties with the previously chosen column, so a
' new sort keeps the old order among equal values. Compare clears the tie-break flag and passes
' the primary name and order to Compare1. Compare1 picks the column and compares it as a number, a
' date or text, then either recurses once into the previous column or applies its own direction. A
' null row or any exception compares as equal.
Option Compare Text          '--- makes all string comparisons case-insensitive

Imports System.Collections
Imports System.Collections.Generic
Imports System.linq
Imports System.text

Public Class FTOSorter
   Implements IComparer(Of FTOData)

#Disable Warning IDE1006 ' Naming Styles
   Dim _SortName As String
   Dim _PreviousSortName As String
   ''' <summary>
   ''' A direction of 1 reverses the comparison, and any other value keeps ascending order.
   ''' </summary>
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

   Public Function Compare(ByVal x As FTOData,
                           ByVal y As FTOData) As Integer _
                           Implements IComparer(Of FTOData).Compare
      ' Each top-level comparison must start with the flag cleared, or a tie in an earlier pair
      ' would block the fallback for later pairs.
      _Flag = False
      Compare = Compare1(x, y, _SortName, _SortOrder)
   End Function

   Public Function Compare1(ByVal x As FTOData,
                            ByVal y As FTOData,
                            ByVal SortName As String,
                            ByVal SortOrder As Integer) As Integer
      If x Is Nothing OrElse y Is Nothing Then
         Return 0
      End If

      _SortNumber = False
      _SortDate = False
      Try
         Select Case SortName
            Case "Name"
               _X = x.Name
               _Y = y.Name
            Case "Frequency"
               _X = x.Frequency
               _Y = y.Frequency
               _SortNumber = True
            Case "ToneA"
               _X = x.ToneA
               _Y = y.ToneA
               _SortNumber = True
            Case "ToneB"
               _X = x.ToneB
               _Y = y.ToneB
               _SortNumber = True
            Case "Hits"
               _X = x.Hits
               _Y = y.Hits
               _SortNumber = True
            Case "Duration"
               _X = x.Duration
               _Y = y.Duration
            Case "StartDateTime"
               _X = x.StartDateTime
               _Y = y.StartDateTime
               _SortDate = True
            Case "EndDateTime"
               _X = x.EndDateTime
               _Y = y.EndDateTime
               _SortDate = True
         End Select

         ' Numeric columns compare as numbers, so "10" ranks above "9". Dates fall back to text
         ' comparison when either value fails General.MyIsDate.
         If _SortNumber Then
            _Result = Val(_X).CompareTo(Val(_Y))
         ElseIf _SortDate AndAlso General.MyIsDate(_X) AndAlso General.MyIsDate(_Y) Then
            _Result = DateTime.Compare(Convert.ToDateTime(General.ConvertMonthDayOrder(_X)),
                                       Convert.ToDateTime(General.ConvertMonthDayOrder(_Y)))
         Else
            _Result = _X.CompareTo(_Y)
         End If

         If _Result = 0 Then
            ' The flag allows at most one drop to the previous column per comparison. A Nothing
            ' previous name also skips the fallback, because VB string equality treats Nothing as
            ' empty.
            If Not _Flag Then
               _Flag = True
               If _PreviousSortName <> String.Empty Then
                  If _PreviousSortName <> SortName Then
                     ' The fallback result is returned as is, so this level's SortOrder is not
                     ' applied to it. For example, Hits descending over Name ascending lists rows
                     ' with equal hits by name in ascending order.
                     Return Compare1(x, y, _PreviousSortName, _PreviousSortOrder)
                  End If
               End If
            End If
         End If

         If SortOrder = 1 Then
            _Result *= -1
         End If

         Return _Result
      Catch ex As Exception
         Return 0
      End Try
   End Function

End Class
