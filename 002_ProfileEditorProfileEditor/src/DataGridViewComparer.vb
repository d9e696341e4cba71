' Compares DataGridView rows for a multi-column sort. Rows are compared key by key in the order of
' the SortRequest list, and the first key whose cell texts differ decides. The non-generic
' IComparer entry forwards to the public Compare.
Imports System
Imports System.Collections
Imports System.Collections.Generic
Imports System.Windows.Forms

Public Class DataGridViewComparer
    Implements IComparer

    Private SortConditions As List(Of SortRequest)

    Public Sub New(ByVal SortConditions As List(Of SortRequest))
        Me.SortConditions = SortConditions
    End Sub

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer

        ' 入力された Object が NULL か
        If x Is Nothing AndAlso y Is Nothing Then
            '2つの Object が NULL の場合は 0 を返す
            Return 0
        ElseIf x Is Nothing Then
            '検査対象オブジェクトの方が NULL の場合は -1 を返す
            Return -1
        ElseIf y Is Nothing Then
            '比較対象オブジェクトの方が NULL の場合は 1 を返す
            Return 1
        End If

        Dim result As Integer = 0
        Dim tx As DataGridViewRow = CType(x, DataGridViewRow)
        Dim ty As DataGridViewRow = CType(y, DataGridViewRow)

        If tx Is Nothing AndAlso ty Is Nothing Then
            '2つの Object が NULL の場合は 0 を返す
            Return 0
        ElseIf tx Is Nothing Then
            '検査対象オブジェクトの方が NULL の場合は -1 を返す
            Return -1
        ElseIf ty Is Nothing Then
            '比較対象オブジェクトの方が NULL の場合は 1 を返す
            Return 1
        End If

        For Each i As SortRequest In SortConditions
            ' Cells are compared as strings from ToString, so numbers order as text and "10" sorts
            ' before "9".
            Dim vx As String = tx.Cells(i.ColumnIndex).Value?.ToString()
            Dim vy As String = ty.Cells(i.ColumnIndex).Value?.ToString()

            ' A missing value on both sides moves on to the next key. A missing value on one side
            ' sorts first in either direction, since these returns skip the Descending flip.
            If vx Is Nothing AndAlso vy Is Nothing Then Continue For
            If vx Is Nothing Then Return -1
            If vy Is Nothing Then Return 1

            result = vx.CompareTo(vy)

            If result <> 0 Then
                ' 値が異なる場合
                Return result * If(i.Direction = SortOrder.Descending, -1, 1)
            End If
        Next

        ' Rows equal on every key, or an empty condition list, give 0.
        Return 0

    End Function

    Private Function IComparer_Compare(x As Object, y As Object) As Integer Implements IComparer.Compare
        Return Compare(x, y)
    End Function
End Class
