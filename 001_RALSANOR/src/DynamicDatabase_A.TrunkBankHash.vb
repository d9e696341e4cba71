' Joins the listed settings of the first ten TBS trunk bank entries into one string and hashes it,
' so equal settings give equal values and most edits change the value. It also turns the controls
' on the DynTBS_A tab control on or off, and disposes DynTBS_A and FrmImportClipboard1 along with
' this control.
Imports Newtonsoft.Json
Imports System.Text
Imports System.Data.SqlClient
Imports System.IO.Ports

Partial Public Class DynamicDatabase_A
    Inherits UserControl

    ''' <summary>
    ''' The result is String.GetHashCode widened to Long, so it holds only Integer-range values;
    ''' that hash is not guaranteed stable across processes or runtimes, so compare values within
    ''' one run.
    ''' </summary>
    Public Function GetDBHashCode() As Long
        ' Any error, such as TBS holding fewer than ten entries, skips that statement, and the
        ' hash covers whatever was appended.
        On Error Resume Next
        Dim str As New StringBuilder
        ' Fields are appended with no separator, so "12" then "3" gives the same text, and so the
        ' same hash, as "1" then "23".
        For n1 = 0 To 9
            str.Append(TBS(n1).TrunkType)
            str.Append(TBS(n1).ICall)
            str.Append(TBS(n1).Delay)
            str.Append(TBS(n1).Record)
            str.Append(TBS(n1).Sbit)
            str.Append(TBS(n1).EndCode)
            str.Append(TBS(n1).AFS)
            str.Append(TBS(n1).BaseFreq1)
            str.Append(TBS(n1).UpperFreq1)
            str.Append(TBS(n1).SpaceFreq1)
            str.Append(TBS(n1).OffsetChan1)
            str.Append(TBS(n1).BaseFreq2)
            str.Append(TBS(n1).UpperFreq2)
            str.Append(TBS(n1).SpaceFreq2)
            str.Append(TBS(n1).OffsetChan2)
            str.Append(TBS(n1).BaseFreq3)
            str.Append(TBS(n1).UpperFreq3)
            str.Append(TBS(n1).SpaceFreq3)
            str.Append(TBS(n1).OffsetChan3)
            str.Append(TBS(n1).BaseFreq4)
            str.Append(TBS(n1).UpperFreq4)
            str.Append(TBS(n1).SpaceFreq4)
            str.Append(TBS(n1).OffsetChan4)
            str.Append(TBS(n1).BaseFreq5)
            str.Append(TBS(n1).UpperFreq5)
            str.Append(TBS(n1).SpaceFreq5)
            str.Append(TBS(n1).OffsetChan5)
            str.Append(TBS(n1).BaseFreq6)
            str.Append(TBS(n1).UpperFreq6)
            str.Append(TBS(n1).SpaceFreq6)
            str.Append(TBS(n1).OffsetChan6)
            str.Append(TBS(n1).FleetMap)
            str.Append(TBS(n1).BlockSize1)
            str.Append(TBS(n1).BlockSize2)
            str.Append(TBS(n1).BlockSize3)
            str.Append(TBS(n1).BlockSize4)
            str.Append(TBS(n1).BlockSize5)
            str.Append(TBS(n1).BlockSize6)
            str.Append(TBS(n1).BlockSize7)
            str.Append(TBS(n1).BlockSize8)
            str.Append(TBS(n1).Emergency)
            str.Append(TBS(n1).ActivityID)
            str.Append(TBS(n1).CCPlan)
        Next
        Return str.ToString.GetHashCode
    End Function

    Private Sub EnableTBS(Enable As Boolean)
        For Each ctrl As Control In DynTBS_A.TabControl4.Controls
            ctrl.Enabled = Enable
        Next
    End Sub

    Private Sub DynamicDatabase_A_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        If DynTBS_A IsNot Nothing Then DynTBS_A.Dispose()
        If FrmImportClipboard1 IsNot Nothing Then FrmImportClipboard1.Dispose()
    End Sub

End Class
