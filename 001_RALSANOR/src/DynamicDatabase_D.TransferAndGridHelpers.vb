Option Compare Text

Imports System.Text

Partial Public Class DynamicDatabase_D

    Private ReadOnly ElapsedStopwatch As New Stopwatch
    Private WithEvents ElapsedTimer As New Timer With {.Interval = 1000}

    ''' <summary>
    ''' "Start" starts the elapsed time of the download/upload dialog from 0 and "Stop" stops it;
    ''' the dialog shows it as hh:mm:ss.
    ''' </summary>
    Private Sub UpdateElapsedTime(ByVal Action As String)
        If Action = "Start" Then
            ElapsedStopwatch.Restart()
            ElapsedTimer.Start()
        Else
            ElapsedTimer.Stop()
            ElapsedStopwatch.Stop()
        End If
        ShowElapsedTime()
    End Sub

    Private Sub ElapsedTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles ElapsedTimer.Tick
        ShowElapsedTime()
    End Sub

    Private Sub ShowElapsedTime()
        If frmDLUL IsNot Nothing Then frmDLUL.Label14.Text = ElapsedStopwatch.Elapsed.ToString("hh\:mm\:ss")
    End Sub

    ''' <summary>
    ''' The rows of a bank (1-based) in the channel table: ChannelsPerBank rows from the bank's
    ''' first channel.
    ''' </summary>
    Private Sub SelectRows(ByVal Bank As Integer, ByRef BeginRow As Integer, ByRef EndRow As Integer)
        BeginRow = (Bank - 1) * ChannelsPerBank
        EndRow = Math.Min(Bank * ChannelsPerBank, DtConvFreqs.Rows.Count) - 1
    End Sub

    ''' <summary>
    ''' Sends the settings of the editor to the scanner, one command a line as WriteSettings
    ''' writes them. The model and firmware lines are read only, and a lockout kept as GLF is
    ''' set with LOF.
    ''' </summary>
    Private Sub ULSettings()
        If Main.DLULCancelFlag Then Return
        For Each Line As String In WriteSettings().ToString.Split({vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
            If Line.StartsWith("MDL,") OrElse Line.StartsWith("VER,") Then Continue For
            If Line.StartsWith("GLF,") Then Line = "LOF," & Line.Substring(4)
            Main.fMain.TxrxSerialPortDLULModes(Line & Chr(13))
            If frmDLUL IsNot Nothing AndAlso Not (frmDLUL.ProgressBar1.Maximum < frmDLUL.ProgressBar1.Value + 1) Then frmDLUL.ProgressBar1.Value += 1
            If Main.DLULCancelFlag Then Return
        Next
    End Sub

    ''' <summary>
    ''' Puts the CIN replies of the scanner into the channel table: the fields after "CIN," are
    ''' the table's columns in order from INDEX, with the scanner's codes turned back into the grid's text.
    ''' </summary>
    Private Sub ProcessChannels(ByVal Lines As List(Of String), Optional ByVal UpdateCaptionAfter As Boolean = True)
        Disable_RowChangedFlag = True
        For Each Line As String In Lines
            If Not Line.StartsWith("CIN,") Then Continue For
            Dim Fields() As String = Line.TrimEnd(CChar(vbCr)).Split(","c)
            If Fields.Length < 3 OrElse Not IsNumericStr(Fields(1)) Then Continue For
            Dim RowIndex As Integer = CInt(Fields(1)) - 1
            If RowIndex < 0 OrElse RowIndex >= DtConvFreqs.Rows.Count Then Continue For
            Dim Row As DataRow = DtConvFreqs.Rows(RowIndex)
            For i As Integer = 2 To Math.Min(Fields.Length - 1, DtConvFreqs.Columns.Count)
                Dim Column As DataColumn = DtConvFreqs.Columns(i - 1)
                Dim Value As String = Fields(i)
                If Column.DataType Is GetType(Boolean) Then
                    Row(Column) = Value = "1"
                    Continue For
                End If
                Select Case Column.ColumnName
                    Case "FRQ" : Value = If(Val(Value) = 0, String.Empty, General.FormatFreq(Value))
                    Case "MOD" : Value = Value.Replace("AUTO", "Auto")
                    Case "DLY" : If Value <> String.Empty Then Value &= " Sec."
                    Case "CTCSS_DCS" : Value = General.FindValueByKeyInList(AnalogCodes, Value)
                    Case "D_CODE" : Value = General.FindValueByKeyInList(DigitalCodes, Value)
                    Case "NOTE" : Value = Value.Replace("Chr(44)", ",")
                End Select
                Row(Column) = Value
            Next
        Next
        Disable_RowChangedFlag = False
        If UpdateCaptionAfter Then UpdateCaption(False)
    End Sub

    ''' <summary>Redraws the grids and the caption after the settings were read.</summary>
    Private Sub RefreshEdits()
        For Each Grid As DataGridView In AllGrids()
            Grid.Refresh()
        Next
        Label902.Text = "Count: " & DataGridViewLockout.Rows.Count
        UpdateCaption(False)
    End Sub

    ''' <summary>Ends the edit of every grid so the tables hold what is shown.</summary>
    Private Sub FinishEdits()
        For Each Grid As DataGridView In AllGrids()
            Grid.EndEdit()
        Next
        If DtConvFreqs IsNot Nothing AndAlso BindingContext(DtConvFreqs) IsNot Nothing Then BindingContext(DtConvFreqs).EndCurrentEdit()
    End Sub

    Private Function AllGrids() As List(Of DataGridView)
        Dim List As New List(Of DataGridView)
        Dim Walk As Action(Of Control) = Nothing
        Walk = Sub(c As Control)
                   If TypeOf c Is DataGridView Then List.Add(DirectCast(c, DataGridView))
                   For Each Child As Control In c.Controls
                       Walk(Child)
                   Next
               End Sub
        Walk(Me)
        Return List
    End Function

    ''' <summary>Checks or clears the check box column of every row of a grid.</summary>
    Private Sub CheckBoxes(ByVal Checked As Boolean, ByVal Grid As DataGridView)
        For Each Column As DataGridViewColumn In Grid.Columns
            If TypeOf Column Is DataGridViewCheckBoxColumn Then
                For Each Row As DataGridViewRow In Grid.Rows
                    Row.Cells(Column.Index).Value = Checked
                Next
            End If
        Next
        Grid.EndEdit()
    End Sub

    ''' <summary>
    ''' Sets every band of the band defaults grid back to the scanner's own default: automatic
    ''' step and modulation.
    ''' </summary>
    Private Sub ResetDefaultBandGrid()
        For Each Row As DataGridViewRow In DataGridViewBandDefaults.Rows
            If DataGridViewBandDefaults.Columns.Contains("Step") Then Row.Cells("Step").Value = "Auto"
            If DataGridViewBandDefaults.Columns.Contains("Modulation") Then Row.Cells("Modulation").Value = "AUTO"
        Next
    End Sub

    ''' <summary>Fits the tab control to the window on the settings and scan bank tabs.</summary>
    Private Sub ReSize1()
        TabControl1.Size = New Size(ClientSize.Width - TabControl1.Left * 2, ClientSize.Height - TabControl1.Top - 4)
    End Sub

End Class
