' Lists ready drives that hold a scanner SD card folder and lets the user pick one, and can also
' put the scanner into mass storage mode for a given number of seconds. Load builds the grid
' columns, picks the card root folder from _RadioType, then calls ReadScanner, which reads
' scanner.inf and HPDB\hpdb.cfg from each drive into one row per scanner. The OK button copies the
' selected row's drive into ScannerDrive before closing. CancelFlag passes a refused OK from the
' click handler to FormClosing. The Closed handler saves the seconds box back to
' SecondsMassStorageMode.
Option Compare Text

Imports System.IO
Imports System.Threading

Public Class FrmSelectScanner_C

    ''' <summary>
    ''' Drive name with its backslash removed, such as "E:" from "E:\"; it stays unset when the form
    ''' is closed with Button2.
    ''' </summary>
    Public ScannerDrive As String
    ''' <summary>
    ''' Set by a refused OK so that the close following that click is cancelled once.
    ''' </summary>
    Dim CancelFlag As Boolean

    ''' <summary>
    ''' Seconds left to show in Label5, counted down by Timer1.
    ''' </summary>
    Private count As Integer
    ''' <summary>
    ''' Card root folder name; it must be set before ReadScanner builds any path.
    ''' </summary>
    Private sdRoot As String

    Private Sub FrmSelectScanner_C_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        SetFormIcon(Me)
        Me.Size = New Size(822, 460)

        ' Tag must be set by the caller, because Tag.ToString throws when Tag is Nothing.
        Me.Text = Tag.ToString

        FormatDataGridView()

        Select Case _RadioType
            Case RadioType.UBCD3600XLTE, RadioType.UBCD3600XLT2
                sdRoot = "ubcdx36"
            Case Else
                sdRoot = "BCDx36HP"
        End Select

        ReadScanner()

        TextBox_FrmSelectScanner.Text = SecondsMassStorageMode

        Button3.Select()

    End Sub

    Private Sub _FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

        ' The flag is cleared here, so only one close is blocked.
        If CancelFlag Then
            e.Cancel = True
            CancelFlag = False
        End If

    End Sub

    Private Sub FrmSelectScanner_C_Closed(sender As Object, e As EventArgs) Handles Me.Closed

        ' Non-numeric text is dropped and the previous setting is kept.
        If IsNumericStr(TextBox_FrmSelectScanner.Text) Then
            SecondsMassStorageMode = CInt(TextBox_FrmSelectScanner.Text)
        End If

    End Sub

    Private Sub FormatDataGridView()

        Dim mod1 As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        Dim esn As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        Dim reg As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        Dim fir As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        Dim dat As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        Dim wifi As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        Dim dri As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        Dim tot As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        Dim free As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn

        DataGridView14.RowTemplate.Height = 21

        mod1.Name = "Model"
        mod1.HeaderText = "Model"
        mod1.Width = 100

        esn.Name = "ESN"
        esn.HeaderText = "ESN"
        esn.Width = 143

        reg.Name = "Registrationversion"
        reg.HeaderText = "Registration" & vbCrLf & "Version"
        reg.Width = 97

        fir.Name = "Firmwareversion"
        fir.HeaderText = "Firmware" & vbCrLf & "Version"
        fir.Width = 81

        dat.Name = "Databaseupdated"
        dat.HeaderText = "Database" & vbCrLf & "Updated"
        dat.Width = 83

        wifi.Name = "Wifiversion"
        wifi.HeaderText = "Wi-Fi" & vbCrLf & "Version"
        wifi.Width = 70

        ' Radio types not listed here keep the column's default visibility.
        Select Case _RadioType
            Case RadioType.BCD536HP, RadioType.SDS200, RadioType.SDS200E
                wifi.Visible = True
            Case RadioType.BCD436HP, RadioType.SDS100, RadioType.SDS150, RadioType.SDS100E,
                 RadioType.UBCD3600XLT, RadioType.USDS100, RadioType.UBCD3600XLTE, RadioType.UBCD3600XLT2
                wifi.Visible = False
        End Select

        dri.Name = "Drive"
        dri.HeaderText = "Drive"
        dri.Width = 53

        tot.Name = "Totalsize"
        tot.HeaderText = "Total Size"
        tot.Width = 58

        free.Name = "Freespace"
        free.HeaderText = "Free Space"
        free.Width = 67
        free.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

        DataGridView14.Columns.Add(mod1)
        DataGridView14.Columns.Add(esn)
        DataGridView14.Columns.Add(reg)
        DataGridView14.Columns.Add(fir)
        DataGridView14.Columns.Add(dat)
        DataGridView14.Columns.Add(wifi)
        DataGridView14.Columns.Add(dri)
        DataGridView14.Columns.Add(tot)
        DataGridView14.Columns.Add(free)

    End Sub

    Private Sub ReadScanner()

        ' A failing statement is skipped and the next one runs, so one unreadable drive or file
        ' does not stop the scan and the cursor is still restored at the end.
        On Error Resume Next

        fMain.Cursor = Cursors.WaitCursor
        Me.Cursor = Cursors.WaitCursor
        ' Lets the wait cursor paint before the drive scan blocks the UI thread.
        Application.DoEvents()

        Dim ds As DriveInfo() = DriveInfo.GetDrives()

        DataGridView14.Rows.Clear()

        For Each v As DriveInfo In ds

            ' Only removable drives are scanned unless DmCheckBox1 is checked, which lets every
            ' ready drive through.
            If DmCheckBox1.Checked OrElse v.DriveType = DriveType.Removable Then

                If (v.IsReady) Then

                    Dim userAreaVer As String = String.Empty
                    Dim fName As String
                    Dim rname = v.Name
                    ' Trimming the separator avoids doubling it, so "E:\" gives
                    ' "E:\BCDx36HP\HPDB\hpdb.cfg".
                    Dim hpdb As String = rname.TrimEnd("\"c, "/"c) & "\" & sdRoot & "\HPDB\hpdb.cfg"

                    If IO.File.Exists(hpdb) Then

                        Dim array As String() = IO.File.ReadAllLines(hpdb)

                        If array.Length > 2 Then

                            ' Fields on the third line are tab separated. The database date is the
                            ' first 10 characters of the second field, taken only when that field
                            ' is longer than 10; otherwise it stays empty.
                            Dim flds As String() = array(2).Split(New String() {vbCrLf, vbTab}, StringSplitOptions.None)

                            If flds.Length > 1 Then

                                If flds(1).Length > 10 Then
                                    userAreaVer = flds(1).Substring(0, 10)
                                End If
                            End If
                        End If
                    End If

                    fName = rname.TrimEnd("\"c, "/"c) & "\" & sdRoot & "\scanner.inf"

                    If (IO.File.Exists(fName)) Then

                        Dim array As String() = IO.File.ReadAllLines(fName)
                        Dim flds As String() = array(2).Split(New String() {vbCrLf, vbTab}, StringSplitOptions.None)

                        If array.Length > 2 Then

                            If flds.Length > 8 Then

                                ' The field order differs from the column order: field 4 fills
                                ' Registration and field 3 fills Firmware. Sizes are in MiB with
                                ' one decimal, so 31,914,983,424 bytes gives 30436.5.
                                DataGridView14.Rows.Add(flds(1).Trim, flds(2).Trim, flds(4).Trim,
                                flds(3).Trim, userAreaVer.Trim, flds(8).Trim,
                                rname.Replace("\", String.Empty).Trim,
                                (Convert.ToDouble(v.TotalSize) / 1024 / 1024).ToString("F1"),
                                (Convert.ToDouble(v.TotalFreeSpace) / 1024 / 1024).ToString("F1"))

                            End If
                        End If
                    End If
                End If
            End If
        Next

        ' The first row is selected so OK works without a click.
        DataGridView14.ClearSelection()

        If DataGridView14.Rows.Count > 0 Then
            DataGridView14.Rows(0).Selected = True
        End If

        fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ReadScanner()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        ' Closing here leaves ScannerDrive unset, which tells the caller nothing was chosen.
        CancelFlag = False

        Close()

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        If DataGridView14.SelectedRows.Count = 0 Then

            CancelFlag = True
            Message(Me, "Select At Least One Row", False)

            Exit Sub

        End If

        CancelFlag = False
        ' Only the first selected row is used, read through its "Drive" cell.
        ScannerDrive = DataGridView14.Rows(DataGridView14.SelectedRows(0).Index).Cells("Drive").Value.ToString
        Close()

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

        If Not RadioResponding Then

            Message(Me, "Scanner Must Be Communicating", False)
            Exit Sub

        End If

        TextBox_FrmSelectScanner.Text = TextBox_FrmSelectScanner.Text.Trim

        ' Only whole values from 1 to 999 pass: the length check rejects 4 or more characters and
        ' Val rejects 0 or less.
        If TextBox_FrmSelectScanner.Text.Length >= 4 OrElse
            TextBox_FrmSelectScanner.Text = String.Empty OrElse
            Not IsNumericStr(TextBox_FrmSelectScanner.Text) OrElse
            Val(TextBox_FrmSelectScanner.Text) <= 0 OrElse
            Val(TextBox_FrmSelectScanner.Text) >= 1000 OrElse
            Val(TextBox_FrmSelectScanner.Text) >= 1000 Then

            Message(Me, "Seconds Out Of Range", False)
            Exit Sub
        End If

        Label5.Text = String.Empty

        ' Pads to three digits, so 45 is sent as "MSM,045" followed by a carriage return.
        SendToScannerOneTime("MSM," + TextBox_FrmSelectScanner.Text.PadLeft(3, "0"c) + vbCr)

        ' Blocks the UI thread for 5 seconds before the countdown starts.
        Thread.Sleep(5000)

        Try
            ' If conversion fails, count falls back to 1.
            count = CInt(TextBox_FrmSelectScanner.Text)
        Catch ex As Exception
            count = 1
        End Try

        Timer1.Start()

    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick

        ' The value is shown before it is decremented and the timer stops once it goes below zero,
        ' so 3 displays 3, 2, 1, 0 over four ticks.
        Label5.Text = count.ToString

        count -= 1

        If count < 0 Then
            Timer1.Stop()
        End If

    End Sub
End Class
