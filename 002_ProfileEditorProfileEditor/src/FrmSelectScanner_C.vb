' Lists drives that carry a scanner's SD card folder and lets the user pick one, returning its
' drive letter in ScannerDrive. Loading builds the grid columns, chooses the card root folder from
' the radio type, and then scans drives, reading model, ESN and versions from scanner.inf and a
' database date from hpdb.cfg. Button3 accepts the selected row, and CancelFlag lets FormClosing
' veto one close. Button4 asks ProScan through InstancesChannels whether the radio responds, sends
' the mass-storage seconds, and counts them down with Timer1. On close, a numeric seconds value is
' saved and broadcast back.
Imports System.IO
Imports System.Threading
Public Class FrmSelectScanner_C
    ''' <summary>
    ''' Holds the Drive column text of the chosen row, such as "E:", because the trailing backslash
    ''' is stripped when rows are built.
    ''' </summary>
    Public ScannerDrive As String
    ''' <summary>
    ''' Read by _FormClosing, which cancels one close while it is True and then resets it.
    ''' </summary>
    Private CancelFlag As Boolean
    ''' <summary>
    ''' Seconds left in the countdown that Timer1 shows in Label5.
    ''' </summary>
    Private count As Integer
    ''' <summary>
    ''' Folder name under each drive root where scanner.inf and HPDB live.
    ''' </summary>
    Private sdRoot As String

    Private Sub FrmSelectScanner_C_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        General.SetFormIcon(Me)
        Me.Size = New Size(822, 460)
        Me.Text = Me.Tag.ToString()
        FormatDataGridView()

        ' UBCD436PT and UBCD536PT use "ubcdx36", and every other radio type uses "BCDx36HP".
        Select Case _RadioType
            Case RadioType.UBCD436PT, RadioType.UBCD536PT
                sdRoot = "ubcdx36"
            Case Else
                sdRoot = "BCDx36HP"
        End Select

        ReadScanner()
        TextBox_FrmSelectScanner.Text = SecondsMassStorageMode
        Button3.Select()


        ' Standalone use has no ProScan link, so the mass-storage controls that depend on it are
        ' hidden.
        If StandAlone = True Then
            Button4.Visible = False
            Label1.Visible = False
            TextBox_FrmSelectScanner.Visible = False
            Label4.Visible = False
            Label5.Visible = False
            Label2.Visible = False
            Label3.Visible = False
        End If
    End Sub

    Private Sub _FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If CancelFlag = True Then
            e.Cancel = True
            CancelFlag = False
        End If
    End Sub

    Private Sub FrmSelectScanner_C_Closed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Closed
        ' Empty or non-numeric text leaves the stored SecondsMassStorageMode unchanged and sends
        ' nothing.
        If IsNumeric(TextBox_FrmSelectScanner.Text) Then
            SecondsMassStorageMode = TextBox_FrmSelectScanner.Text
            InstancesChannels.SendMessageToProScan("Profile Editor SecondsMassStorageMode Changed", TextBox_FrmSelectScanner.Text)
        End If
    End Sub

    Private Sub FormatDataGridView()

        Dim Model As New DataGridViewTextBoxColumn()
        Dim ESN As New DataGridViewTextBoxColumn()
        Dim Registrationversion As New DataGridViewTextBoxColumn()
        Dim Firmwareversion As New DataGridViewTextBoxColumn()
        Dim Databaseupdated As New DataGridViewTextBoxColumn()
        Dim Wifiversion As New DataGridViewTextBoxColumn()
        Dim Drive As New DataGridViewTextBoxColumn()
        Dim Totalsize As New DataGridViewTextBoxColumn()
        Dim Freespace As New DataGridViewTextBoxColumn()

        DataGridView14.RowTemplate.Height = 21

        Model.Name = "Model"
        Model.HeaderText = "Model"
        Model.Width = 100

        ESN.Name = "ESN"
        ESN.HeaderText = "ESN"
        ESN.Width = 143

        Registrationversion.Name = "Registrationversion"
        Registrationversion.HeaderText = "Registration" & vbCrLf & "Version"
        Registrationversion.Width = 97

        Firmwareversion.Name = "Firmwareversion"
        Firmwareversion.HeaderText = "Firmware" & vbCrLf & "Version"
        Firmwareversion.Width = 81

        Databaseupdated.Name = "Databaseupdated"
        Databaseupdated.HeaderText = "Database" & vbCrLf & "Updated"
        Databaseupdated.Width = 83

        Wifiversion.Name = "Wifiversion"
        Wifiversion.HeaderText = "Wi-Fi" & vbCrLf & "Version"
        Wifiversion.Width = 70

        ' Types in neither case keep the column's default visibility, which is visible.
        Select Case _RadioType
            Case RadioType.BCD536HP, RadioType.SDS200, RadioType.SDS200E
                Wifiversion.Visible = True
            Case RadioType.BCD436HP, RadioType.SDS100, RadioType.SDS150, RadioType.SDS100E, RadioType.UBCD3600XLT, RadioType.UBCD436PT, RadioType.UBCD536PT, RadioType.USDS100
                Wifiversion.Visible = False
        End Select

        Drive.Name = "Drive"
        Drive.HeaderText = "Drive"
        Drive.Width = 53

        Totalsize.Name = "Totalsize"
        Totalsize.HeaderText = "Total Size"
        Totalsize.Width = 58

        Freespace.Name = "Freespace"
        Freespace.HeaderText = "Free Space"
        Freespace.Width = 67
        ' Free Space absorbs any leftover grid width, so the fixed widths above need not add up
        ' exactly.
        Freespace.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

        ' The add order sets the positional cell order that Rows.Add in ReadScanner relies on.
        DataGridView14.Columns.Add(Model)
        DataGridView14.Columns.Add(ESN)
        DataGridView14.Columns.Add(Registrationversion)
        DataGridView14.Columns.Add(Firmwareversion)
        DataGridView14.Columns.Add(Databaseupdated)
        DataGridView14.Columns.Add(Wifiversion)
        DataGridView14.Columns.Add(Drive)
        DataGridView14.Columns.Add(Totalsize)
        DataGridView14.Columns.Add(Freespace)

    End Sub

    Private Sub ReadScanner()
        ' Any failing statement is skipped and execution continues, so one bad drive or file
        ' cannot abort the scan.
        On Error Resume Next
        fMain.Cursor = Cursors.WaitCursor
        Cursor = Cursors.WaitCursor
        ' Lets the wait cursor repaint before the drive enumeration blocks the UI.
        Application.DoEvents()
        Dim drives() As DriveInfo
        drives = DriveInfo.GetDrives()
        DataGridView14.Rows.Clear()
        For Each d As DriveInfo In drives
            ' Ticking DmCheckBox1 widens the scan from removable drives to every drive type.
            If DmCheckBox1.Checked = True OrElse d.DriveType = DriveType.Removable Then
                ' Skips drives with no media, such as empty card readers.
                If d.IsReady Then
                    Dim HPNTtext As String = String.Empty
                    Dim dname As String = d.Name
                    Dim fn As String
                    Dim tLines() As String
                    Dim Fields() As String

                    ' Read Standard Dates From Root 
                    fn = dname & "\" & sdRoot & "\HPDB\hpdb.cfg"
                    If File.Exists(fn) = True Then
                        tLines = File.ReadAllLines(fn)
                        If tLines.Length > 2 Then
                            ' ReadAllLines has already removed line breaks, so in practice this
                            ' splits the third line on tabs. Only a second field longer than 10
                            ' characters is cut to its first 10, so a field of 10 or fewer leaves
                            ' the date blank.
                            Fields = tLines(2).Split(New String() {vbCrLf, vbTab}, StringSplitOptions.None)
                            If Fields.Length > 1 Then
                                If Fields(1).Length > 10 Then
                                    HPNTtext = Fields(1).Substring(0, 10)
                                End If
                            End If
                        End If
                    End If

                    fn = dname & "\" & sdRoot & "\scanner.inf"
                    If File.Exists(fn) = True Then
                        tLines = File.ReadAllLines(fn)
                        Fields = tLines(2).Split(New String() {vbCrLf, vbTab}, StringSplitOptions.None)
                        If tLines.Length > 2 Then
                            ' At least nine fields are needed, because index 8 is the Wi-Fi
                            ' version.
                            If Fields.Length > 8 Then
                                ' Fields 1, 2, 4, 3 and 8 fill Model, ESN, Registration, Firmware
                                ' and Wi-Fi in that order. Sizes are bytes divided by 1024 twice,
                                ' so 31,914,983,424 bytes shows as 30436.5.
                                DataGridView14.Rows.Add(Fields(1).Trim, Fields(2).Trim, Fields(4).Trim, Fields(3).Trim, HPNTtext.Trim, Fields(8).Trim, dname.Replace("\", String.Empty).Trim,
                                                        (Convert.ToDouble(d.TotalSize) / 1024 / 1024).ToString("F1"), (Convert.ToDouble(d.TotalFreeSpace) / 1024 / 1024).ToString("F1"))
                            End If
                        End If
                    End If
                End If
            End If
        Next
        DataGridView14.ClearSelection()
        ' Preselecting the first row lets Button3 succeed without a click when only one scanner is
        ' found.
        If DataGridView14.Rows.Count > 0 Then DataGridView14.Rows(0).Selected = True 'Select first row.
        fMain.Cursor = Cursors.Arrow
        Cursor = Cursors.Arrow
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        ReadScanner()
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        CancelFlag = False
        Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click
        If DataGridView14.SelectedRows.Count = 0 Then
            CancelFlag = True
            Message(Me, "Select At Least One Row")
        Else
            CancelFlag = False
            ' Only the first selected row is used, even if several are selected.
            ScannerDrive = DataGridView14.Rows(DataGridView14.SelectedRows(0).Index).Cells("Drive").Value.ToString()
            Close()
        End If
    End Sub
    Private Sub Button4_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button4.Click
        ' Both flags are cleared before asking, so a reply left over from an earlier check cannot
        ' count.
        RadioResponding = False
        RadioRespondingReceived = False
        InstancesChannels.SendMessageToProScan("Profile Editor GetRadioResponding", String.Empty)
        Dim stw As New Stopwatch
        stw.Start()
        ' Pumps messages so the reply can be processed on the UI thread, and stops when
        ' RadioRespondingReceived turns True.
        Do
            Application.DoEvents()
            ' Elapsed.Seconds above 9 ends the wait after about ten seconds.
            If stw.Elapsed.Seconds > 9 Then Exit Do
            If RadioRespondingReceived = True Then Exit Do
        Loop
        If RadioResponding = False Then
            Message(Me, "Scanner Must Be Communicating.")
            Exit Sub
        End If

        TextBox_FrmSelectScanner.Text = TextBox_FrmSelectScanner.Text.Trim
        ' Accepts one to three digits with a value from 1 to 999, so "0" and "1000" are rejected.
        If TextBox_FrmSelectScanner.Text.Length < 4 AndAlso TextBox_FrmSelectScanner.Text <> String.Empty AndAlso
            IsNumeric(TextBox_FrmSelectScanner.Text) AndAlso Val(TextBox_FrmSelectScanner.Text) > 0 AndAlso
            Val(TextBox_FrmSelectScanner.Text) < 1000 AndAlso Val(TextBox_FrmSelectScanner.Text) < 1000 Then
            Label5.Text = String.Empty
            ' Padded to three digits, so "5" is sent as "005".
            InstancesChannels.SendMessageToProScan("Profile Editor SendMSM", TextBox_FrmSelectScanner.Text.PadLeft(3, "0"c))
            ' Blocks the UI for five seconds before the countdown starts.
            Thread.Sleep(5000)
            Try
                ' If the conversion fails, the countdown falls back to 1.
                count = CType(TextBox_FrmSelectScanner.Text, Integer)
            Catch ex As Exception
                count = 1
            End Try
            Timer1.Start()
        Else
            Message(Me, "Seconds Out Of Range")
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer1.Tick
        ' Shows the value before decrementing and stops only below zero, so a start of 5 displays
        ' 5, 4, 3, 2, 1, 0 over six ticks.
        Label5.Text = count.ToString()
        count -= 1
        If count < 0 Then Timer1.Stop()
    End Sub

    Private Sub TextBox_FrmSelectScanner_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles TextBox_FrmSelectScanner.KeyPress
        ' Setting Handled to the helper's result discards the keystroke whenever
        ' TextBoxNumbersOnly returns True.
        e.Handled = TextBoxNumbersOnly(e)
    End Sub
End Class
