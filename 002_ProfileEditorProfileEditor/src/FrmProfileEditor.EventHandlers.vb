' Handles the form's events for startup, layout, closing and the editing actions of a scanner
' profile editor. On load, command-line arguments supply a parent window handle, radio type,
' favorites list path, mass-storage seconds and an icon; then controls, scanner specifics and the
' profile are set up in a fixed order. ProgramFinishedLoading gates the resize logic, which sizes
' four grids to their content and centers a button under each. Open, Save As, Close and
' scanner-type changes all save through WriteProfileFiles followed by WriteFavListsFile. The
' location handlers fill latitude and longitude from Windows location services, Google geocoding
' or a zip-code dialog, and the map buttons pass rows to a GoogleMaps instance that is created on
' first use.
Imports System.Device.Location
Imports System.IO
Imports System.Xml

Imports Profile_Editor.BcdService
Imports Profile_Editor.Language

Partial Public Class FrmProfileEditor
    Inherits BaseForm

    ''' <summary>
    ''' Declared WithEvents so that CheckBox_MouseHover_Enter can handle the hover event raised by
    ''' QuickKeyStatus through its Handles clause.
    ''' </summary>
    Private WithEvents QuickKeyStatus As QuickKeyStatus

#Region " Event Handlers"

    Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Any statement below that throws is skipped and loading continues with the next one. A
        ' bad argument or a missing file therefore leaves the related setting as it was instead of
        ' stopping the form from opening.
        On Error Resume Next

        ' Puts this instance in fMain before any of the setup calls below run.
        fMain = Me

        Dim x As Boolean = False

        ' Paths are resolved and the config is read before the command line is parsed and before
        ' any controls are initialised.
        GetPaths()

        ReadConfig()

        ' Element 0 is the executable path, so a length of 1 means no arguments were passed and
        ' the editor runs stand-alone. When arguments are passed, index 1 is a window handle, 2
        ' the radio type, 3 the favorites list path, 5 the seconds and 6 the icon. Index 4 is not
        ' read here.
        Dim CL() As String = Environment.GetCommandLineArgs()
        If CL.Length = 1 Then
            StandAlone = True
        End If

        If CL.Length > 1 Then
            'Handle to ProScan
            ProScanHandle = CL(1)
        End If
        If CL.Length > 2 Then
            'Scanner type
            _RadioType = DirectCast([Enum].Parse(GetType(RadioType), CL(2).Replace("NONE", "None")), RadioType)
        End If
        If CL.Length > 3 Then
            'This is the Favorites List path passed in from ProScan.  This would be the table for the scanner type selected in ProScan.
            If Not String.IsNullOrEmpty(CL(3)) Then
                ' An empty fourth argument keeps whatever DBFile_C already holds.
                DBFile_C = CL(3)
            End If
        End If
        ' A non-numeric fifth argument is ignored, and SecondsMassStorageMode keeps its previous
        ' value.
        If CL.Length > 5 AndAlso IsNumeric(CL(5)) Then
            'ProScan seconds for Mass Storage Mode in the Scanner - Mass Storage form. 
            SecondsMassStorageMode = CInt(CL(5))
        End If

        If CL.Length > 6 Then
            'ProScan application icon
            iconBase64String = CL(6)
        End If

        ' The argument is decoded from Base64 into a bitmap, and an icon handle is made from that
        ' bitmap. Bad Base64 or image data throws here, so the default icon remains.
        If Not String.IsNullOrEmpty(iconBase64String) Then
            ' Convert Base64 String to byte[]
            Dim imageBytes = Convert.FromBase64String(iconBase64String)

            ' Convert byte[] to Bitmap
            Using ms = New System.IO.MemoryStream(imageBytes)
                Dim bmp = New System.Drawing.Bitmap(ms)
                Me.Icon = System.Drawing.Icon.FromHandle(bmp.GetHicon())
            End Using
        End If

        ' Only the value 1 checks the menu item. Any other value leaves it as the designer set it.
        If DarkModeMode = 1 Then DarkModeToolStripMenuItem.Checked = True

        ScannerTypeToolStripMenuItem.Text = _RadioType.ToString

        ' Shows the folder of the favorites file with a trailing backslash. For example,
        ' "C:\Lists\f_list.cfg" gives "C:\Lists\".
        TextBoxFavoritesFolder.Text = Path.GetDirectoryName(DBFile_C) & "\"

        SetMRUMenu()

        InitControls()

        ' Guarantees that ProfileFolder ends with a backslash from this point on.
        If Not ProfileFolder.EndsWith("\") Then
            ProfileFolder = ProfileFolder & "\"
        End If

        'Set GLOBAL variable - Root of Scanner DB
        Select Case _RadioType
            ' Chooses sdRoot by radio type. Types not listed here leave sdRoot unchanged.
            Case RadioType.BCDx36HP, RadioType.BCD436HP, RadioType.BCD536HP
                sdRoot = "BCDx36HP"
            Case RadioType.UBCD3600XLT, RadioType.SDS100
                sdRoot = "ubcdx36"
        End Select

        ' Runs after InitControls and after sdRoot is set, the same order the scanner-type change
        ' handler uses.
        SetScannerSpecifics()

        'Select the TabPage to open to
        If Not String.IsNullOrEmpty(OpeningTab) Then
            ' The tab's caption must match OpeningTab exactly. If no tab matches, the default tab
            ' stays selected.
            For Each t As TabPage In tabControl1.TabPages
                If t.Text = OpeningTab Then
                    tabControl1.SelectedTab = t
                    Exit For
                End If
            Next
        End If

        ' Called with an empty string here and after the profile dialogs, while the MRU items pass
        ' the path stored in their Tag.
        OpenProfile("")

        ' Stand-alone runs hide the FTP items. When launched with arguments, the scanner type
        ' selector and dark mode are hidden, and the FTP items stay visible only for SDS200 and
        ' SDS200E.
        If StandAlone Then
            FTPScannerReadToolStripMenuItem.Visible = False
            FTPScannerWriteToolStripMenuItem.Visible = False
        Else
            'Disable these and assume ProScan will be running to do the reading/writing
            ScannerTypeToolStripLabel.Visible = False
            ScannerTypeToolStripMenuItem.Visible = False
            DarkModeToolStripMenuItem.Visible = False
            If _RadioType <> RadioType.SDS200 AndAlso Not _RadioType = RadioType.SDS200E Then
                FTPScannerReadToolStripMenuItem.Visible = False
                FTPScannerWriteToolStripMenuItem.Visible = False
            End If
        End If

        ' The test tab and the test menu items are removed on every start.
        tabControl1.TabPages.Remove(tabPageColorSortTest)
        TestSaveToolStripMenuItem.Visible = False
        TestOpenToolStripMenuItem.Visible = False
        Test1ToolStripMenuItem.Visible = False

        ' Set only after all setup, so Resize events raised while controls are being built do no
        ' layout work.
        ProgramFinishedLoading = True

        ' Lays out the grids once explicitly, because no Resize event may follow the flag being
        ' set.
        MainForm_Resize(Nothing, Nothing)

        d("Program Started 2")

    End Sub

    ''' <summary>
    ''' Each grid is sized before its button, because the button's position is read from the grid's
    ''' new Bottom and Width.
    ''' </summary>
    Private Sub MainForm_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        If Not ProgramFinishedLoading Then Exit Sub

        SetGridHeightWidth(DGV_CustomSearch)
        SetButtonLocation(Button12, DGV_CustomSearch)

        SetGridHeightWidth(DGV_ToneOut)
        SetButtonLocation(Button16, DGV_ToneOut)

        SetGridHeightWidth(DGV_CustomWF)
        SetButtonLocation(Button15, DGV_CustomWF)

        SetGridHeightWidth(DGV_BandDefaults)
        SetButtonLocation(Button11, DGV_BandDefaults)

    End Sub

    Private Sub ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Width is the row-header width plus 3, plus each visible column's width. For example, a 40 px
    ''' header with visible columns of 100 and 60 and a hidden column of 80 gives 40+3+160 = 203.
    ''' Height is worked out the same way from the column-header height and the visible rows.
    ''' </summary>
    Private Sub SetGridHeightWidth(dgv As DataGridView)

        Dim ControlWidth As Integer = dgv.RowHeadersWidth + 3
        For Each c As DataGridViewColumn In dgv.Columns
            If c.Visible Then ControlWidth += c.Width
        Next
        dgv.Width = ControlWidth

        Dim ControlHeight As Integer = dgv.ColumnHeadersHeight + 3
        For Each r As DataGridViewRow In dgv.Rows
            If r.Visible Then ControlHeight += r.Height
        Next
        dgv.Height = ControlHeight

    End Sub

    ''' <summary>
    ''' Places the button 20 px below the grid and offsets it by half the grid width minus half the
    ''' button width. CInt rounds halves to even, so a grid of 203 and a button of 75 give 102 - 38
    ''' = 64.
    ''' </summary>
    Private Sub SetButtonLocation(btn As DMButton, dgv As DataGridView)

        btn.Top = (dgv.Bottom + 20)
        btn.Left = CInt(dgv.Width / 2) - CInt(btn.Width / 2)

    End Sub

    ''' <summary>
    ''' Cancel sets e.Cancel and returns before anything else, so the config is not written and no
    ''' message is sent. Yes saves the profile and then the favorites. No skips saving, but the
    ''' config is still written.
    ''' </summary>
    Private Sub MainForm_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        If ProfileModified Then
            Select Case MyMessageBox.Show(Me, "Save changes to " & ProfileName, "Profile Editor", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                Case DialogResult.Yes
                    WriteProfileFiles()
                    WriteFavListsFile()
                Case DialogResult.No
                    'Don't save
                Case DialogResult.Cancel
                    e.Cancel = True
                    Exit Sub
            End Select
        End If

        WriteConfig()

        If Not String.IsNullOrEmpty(ProScanHandle) Then
            ' The handle passed on the command line is parsed to a Long and wrapped in an IntPtr.
            ' Message 32779 is then sent to that window with zero parameters. A handle string that
            ' is not numeric makes CLng throw.
            Native.SendMessage(New IntPtr(CLng(ProScanHandle)), 32779, IntPtr.Zero, IntPtr.Zero)
        End If

        ' Disposes the map's server only if a map was ever opened.
        If GoogleMaps1 IsNot Nothing AndAlso GoogleMaps1._Server IsNot Nothing Then GoogleMaps1._Server.Dispose()

    End Sub

    ''' <summary>
    ''' The grids on the newly shown tab are laid out again.
    ''' </summary>
    Private Sub tabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tabControl1.SelectedIndexChanged

        MainForm_Resize(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' The current profile and favorites are written under the old type before anything changes,
    ''' even when nothing is selected. The new type is then parsed and the form is set up again in
    ''' the same order as on load.
    ''' </summary>
    Private Sub ScannerTypeToolStripMenuItem_DropDownClosed(sender As Object, e As EventArgs) Handles ScannerTypeToolStripMenuItem.DropDownClosed

        'Scanner Type changed
        WriteProfileFiles()
        WriteFavListsFile()
        If ScannerTypeToolStripMenuItem.SelectedIndex > -1 Then
            _RadioType = CType([Enum].Parse(GetType(RadioType), ScannerTypeToolStripMenuItem.Text.Replace("NONE", "None")), RadioType)
            InitControls()
            SetScannerSpecifics()
            OpenProfile("")
            MainForm_Resize(Nothing, Nothing)
        End If

    End Sub

    Private Sub Button_TP3_2_Click(sender As System.Object, e As EventArgs) Handles Button_TP3_2.Click
        QuickKeyStatus.CheckUnCheck(True)
    End Sub

    Private Sub Button_TP3_3_Click(sender As System.Object, e As EventArgs) Handles Button_TP3_3.Click
        QuickKeyStatus.CheckUnCheck(False)
    End Sub

    ''' <summary>
    ''' Clears every quick key first, then checks one box for each favorites line whose sixth
    ''' tab-separated field is numeric. For example, "7" is padded to "CheckBox_TP3_07". Lines with
    ''' fewer fields or a non-numeric value are skipped. A number with no matching checkbox makes
    ''' the lookup return Nothing, and setting Checked then throws.
    ''' </summary>
    Private Sub Button_TP3_1_Click(sender As System.Object, e As EventArgs) Handles Button_TP3_1.Click
        Button_TP3_3_Click(Nothing, Nothing)
        For Each fltLn As String In FlList
            Dim TabSplit() As String = fltLn.SplitTab
            If TabSplit.Length > 5 Then
                If IsNumeric(TabSplit(5)) Then
                    Dim quickKey As Integer = CInt(TabSplit(5))
                    Dim CheckBoxUi As String = "CheckBox_TP3_" & quickKey.ToString.PadLeft(2, "0"c)
                    DirectCast(GroupBox_TP3_1.Controls(CheckBoxUi), CheckBox).Checked = True
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' The hovered checkbox's caption is taken as its quick key number. The lists that Listup
    ''' returns for that number replace the list box contents and appear in the group caption. A
    ''' caption that is not numeric makes Integer.Parse throw.
    ''' </summary>
    Private Sub CheckBox_MouseHover_Enter(sender As Object) Handles QuickKeyStatus.CheckBox_MouseHover_Enter

        Dim chk As CheckBox = TryCast(sender, CheckBox)
        Dim quickKey As Integer = Integer.Parse(chk.Text)

        Dim ll As List(Of String) = Listup(quickKey.ToString())

        listBox_Systems.Items.Clear()
        listBox_Systems.Items.AddRange(ll.ToArray())

        groupBox_Systems.Text = "Favorites Lists assigned to Quick Key " & quickKey & ": "

    End Sub

    Private Sub Button1_Click(sender As System.Object, e As EventArgs) Handles Button1.Click
        ServiceTypes.CheckUnCheck(True)
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As EventArgs) Handles Button2.Click
        ServiceTypes.CheckUnCheck(False)
    End Sub

    ''' <summary>
    ''' Unchecks every service type before calling Init, so Init starts from an all-unchecked state.
    ''' </summary>
    Private Sub Button5_Click(sender As System.Object, e As EventArgs) Handles Button3.Click
        ServiceTypes.CheckUnCheck(False)
        ServiceTypes.Init()
    End Sub

    Private Sub Button4_Click(sender As System.Object, e As EventArgs) Handles Button4.Click
        CustomServiceTypes.CheckUnCheck(True)
    End Sub

    Private Sub Button3_Click(sender As System.Object, e As EventArgs) Handles Button5.Click
        CustomServiceTypes.CheckUnCheck(False)
    End Sub

    Private Sub Button6_Click(sender As System.Object, e As EventArgs) Handles Button6.Click
        ' Same sequence as above, applied to the custom service types.
        CustomServiceTypes.CheckUnCheck(False)
        CustomServiceTypes.Init()
    End Sub

    Private Sub GpsFormat_ComboBox_DropDownClosed(sender As Object, e As EventArgs) Handles GpsFormat_ComboBox.DropDownClosed
        UpdateLocationDegDmsText()
    End Sub

    ''' <summary>
    ''' Starts the watcher with a 1 second start timeout, then polls its status every 200 ms on the
    ''' UI thread for up to about 5 s. The form does not respond while this runs. The position is
    ''' read even if the status never reaches Ready, and an unknown location shows a message.
    ''' </summary>
    Private Sub ComputerLocationButton_Click(sender As Object, e As EventArgs) Handles ComputerLocationButton.Click
        Me.Cursor = Cursors.WaitCursor
        Using watcher As New GeoCoordinateWatcher
            If watcher.TryStart(False, TimeSpan.FromMilliseconds(1000)) Then
                If Not watcher.Permission = GeoPositionPermission.Denied Then
                    Dim t As Date = DateTime.Now
                    While watcher.Status <> GeoPositionStatus.Ready
                        Threading.Thread.Sleep(200)
                        If DateTime.Now.Subtract(t).TotalSeconds > 5 Then Exit While
                    End While
                    Dim loc As GeoCoordinate = watcher.Position.Location
                    If Not loc.IsUnknown Then
                        Dim _Latitude As Double = loc.Latitude
                        Dim _Longitude As Double = loc.Longitude
                        ' Uses six decimal places. For example, 40.7 becomes "40.700000". The
                        ' longitude pattern allows three integer digits, so -105.25 becomes
                        ' "-105.250000".
                        CurrentLatitude_TextBox.Text = Format(Val(_Latitude), "#0.000000")
                        CurrentLongitude_TextBox.Text = Format(Val(_Longitude), "##0.000000")
                        CurrentLatitude_TextBox.UpdateTextList(False)
                        CurrentLongitude_TextBox.UpdateTextList(False)
                    Else
                        ' The cursor is reset before each message box so the dialog shows a normal
                        ' pointer. The final reset covers the success path.
                        Me.Cursor = Cursors.Arrow
                        General.Message(Me, "Unable to retrieve Latatude and Longitude" & vbCr & vbCr & "Try again")
                    End If
                Else
                    Me.Cursor = Cursors.Arrow
                    General.Message(Me, "Permission Denied" & vbCr & vbCr & "Go to Settings > Privacy & Security > Location Services")
                End If
            Else
                Me.Cursor = Cursors.Arrow
                General.Message(Me, "Unable to start Location Services")
            End If
        End Using

        Me.Cursor = Cursors.Arrow

    End Sub

    Private Sub AddressButton_Click(sender As Object, e As EventArgs) Handles AddressButton.Click
        Dim FrmAddress As New FrmAddress
        Dim x As DialogResult = FrmAddress.ShowDialog()
        If x = DialogResult.OK Then
            Try
                ' Sends the escaped address to the Google geocoding service and streams the XML
                ' reply. The code descends through geometry, then location, then lat and lng. lat
                ' is expected before lng, and both text boxes are refreshed only once lng has been
                ' read.
                Using reader As XmlReader = XmlReader.Create("https://maps.googleapis.com/maps/api/geocode/xml?address=" & Uri.EscapeDataString(FrmAddress.textBox1.Text) & "&sensor=false&key=YOUR_GOOGLE_API_KEY")
                    While reader.Read()
                        If reader.NodeType = XmlNodeType.Element Then
                            Select Case reader.Name
                                Case "geometry"
                                    While reader.Read()
                                        If reader.NodeType = XmlNodeType.Element Then
                                            Select Case reader.Name
                                                Case "location"
                                                    While reader.Read()
                                                        If reader.NodeType = XmlNodeType.Element Then
                                                            Select Case reader.Name
                                                                Case "lat"
                                                                    reader.Read()
                                                                    CurrentLatitude_TextBox.Text = Format(Val(reader.Value), "#0.000000")
                                                                Case "lng"
                                                                    reader.Read()
                                                                    CurrentLongitude_TextBox.Text = Format(Val(reader.Value), "##0.000000")
                                                                    CurrentLatitude_TextBox.UpdateTextList(False)
                                                                    CurrentLongitude_TextBox.UpdateTextList(False)
                                                                    ' Leaves only the innermost loop. The outer loops
                                                                    ' keep reading the rest of the document.
                                                                    Exit While
                                                            End Select
                                                        End If
                                                    End While
                                            End Select
                                        End If
                                    End While
                            End Select
                        End If
                    End While
                End Using
            Catch ex As Exception
                ' Any network or XML failure in the request or parsing lands here.
                General.Message(Me, "Unable to retrieve Latatude and Longitude" & vbCr & vbCr & "Try again")
            End Try

        End If
        ' The dialog is disposed whether or not it returned OK.
        FrmAddress.Dispose()

    End Sub

    Private Sub EnterZip_Button_Click(sender As Object, e As EventArgs) Handles EnterZip_Button.Click
        Dim FrmZipCode As New FrmZipCode
        Dim rtn As DialogResult = FrmZipCode.ShowDialog()
        If rtn = DialogResult.OK Then
            CurrentLatitude_TextBox.Text = FrmZipCode.Latitude.ToString
            CurrentLongitude_TextBox.Text = FrmZipCode.Longitude.ToString
            CurrentLatitude_TextBox.UpdateTextList(False)
            CurrentLongitude_TextBox.UpdateTextList(False)
        End If
        FrmZipCode.Dispose()
    End Sub

    Private Sub GoogleMapCurrentLocationButton_Click(sender As Object, e As EventArgs) Handles GoogleMapCurrentLocationButton.Click

        Dim gLst As New List(Of String())

        ' When no range is selected, the range defaults to "10 Miles" before the map data is
        ' built.
        If CurrentRange_ComboBox.SelectedIndex < 0 Then
            CurrentRange_ComboBox.Text = "10 Miles"
        End If

        ' Each map row holds a name, an empty field, the decimal latitude, the decimal longitude,
        ' the range, and an index. The index is "-1" for the current location and the grid row
        ' index for each point of interest.
        gLst.Add(New String() {"Current Location", String.Empty, _
                    GpsDms.ToDecimalDegree(CurrentLatitude_TextBox.Text), _
                    GpsDms.ToDecimalDegree(CurrentLongitude_TextBox.Text), _
                    CurrentRange_ComboBox.Text, "-1"})

        ' The map object is created once and reused. Its server is disposed when the form closes.
        If GoogleMaps1 Is Nothing Then
            GoogleMaps1 = New GoogleMaps
        End If

        GoogleMaps1.WebBrowser(gLst)

    End Sub

    Private Sub GoogleMapAllLocationsButton_Click(sender As Object, e As EventArgs) Handles GoogleMapAllLocationsButton.Click

        Dim gLst As New List(Of String())

        If CurrentRange_ComboBox.SelectedIndex < 0 Then
            CurrentRange_ComboBox.Text = "10 Miles"
        End If

        gLst.Add(New String() {"Current Location", String.Empty, _
            GpsDms.ToDecimalDegree(CurrentLatitude_TextBox.Text), _
            GpsDms.ToDecimalDegree(CurrentLongitude_TextBox.Text), _
            CurrentRange_ComboBox.Text, "-1"})

        ' Reads cells 0 to 3 of each point-of-interest row as name, latitude, longitude and range.
        ' A cell whose value is Nothing makes ToString throw.
        For Each ss As DataGridViewRow In DGV_Poi.Rows
            gLst.Add(New String() {"POI: " & ss.Cells.Item(0).Value.ToString, _
                String.Empty, _
                GpsDms.ToDecimalDegree(ss.Cells.Item(1).Value.ToString), _
                GpsDms.ToDecimalDegree(ss.Cells.Item(2).Value.ToString), _
                ss.Cells.Item(3).Value.ToString, _
                ss.Index.ToString})
        Next

        If GoogleMaps1 Is Nothing Then
            GoogleMaps1 = New GoogleMaps
        End If

        GoogleMaps1.WebBrowser(gLst)

    End Sub

    Private Sub AppendPoi_Button_Click(sender As System.Object, e As EventArgs) Handles AppendPoi_Button.Click
        DGV_Poi.Append()
    End Sub

    Private Sub RecallPoi_Button_Click(sender As System.Object, e As EventArgs) Handles RecallPoi_Button.Click
        DGV_Poi.Recall()
    End Sub

    Private Sub RemovePoi_Button_Click(sender As System.Object, e As EventArgs) Handles RemovePoi_Button.Click
        DGV_Poi.Remove()
    End Sub

    ''' <summary>
    ''' Passes FromReadProfile through to both text boxes, then refreshes the point-of-interest grid
    ''' text in the current format.
    ''' </summary>
    Private Sub UpdateLocationDegDmsText(Optional FromReadProfile As Boolean = False)

        CurrentLatitude_TextBox.UpdateTextList(FromReadProfile)
        CurrentLongitude_TextBox.UpdateTextList(FromReadProfile)

        DGV_Poi.UpdateText()

    End Sub

    Private Sub button_GlobalAvoids_Click(sender As Object, e As EventArgs) Handles button_GlobalAvoids.Click

        ' Opens the same list viewer as button_IfExchange, but in the Avoided mode.
        Dim Frm As New FrmViewFrequenciesList
        Frm.TypeForm = FrmViewFrequenciesList.TypeForms.Avoided
        Frm.ShowDialog()
        Frm.Dispose()

    End Sub

    Private Sub button_IfExchange_Click(sender As Object, e As EventArgs) Handles button_IfExchange.Click

        Dim Frm As New FrmViewFrequenciesList
        Frm.TypeForm = FrmViewFrequenciesList.TypeForms.IFX
        Frm.ShowDialog()
        Frm.Dispose()

    End Sub

    Private Sub dcvryAppend_Button_Click(sender As Object, e As EventArgs) Handles dcvryAppend_Button.Click
        DGV_Discovery.AddRows()
    End Sub

    Private Sub dcvryRmove_Button_Click(sender As Object, e As EventArgs) Handles dcvryRmove_Button.Click
        DGV_Discovery.Delete()
    End Sub

    Private Sub dcvryUp_Button_Click(sender As Object, e As EventArgs) Handles dcvryUp_Button.Click
        DGV_Discovery.MoveUp()
    End Sub

    Private Sub dcvryDownUp_Button_Click(sender As Object, e As EventArgs) Handles dcvryDownUp_Button.Click
        DGV_Discovery.MoveDown()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        DGV_Discovery.SortGrid()
    End Sub

    ''' <summary>
    ''' Handles CheckedChanged on both radio buttons, so one switch runs this twice: once for the
    ''' button that is unchecked and once for the button that is checked. Init receives True when
    ''' DMRadioButton1 is unchecked.
    ''' </summary>
    Private Sub Discover_ListBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles DMRadioButton2.CheckedChanged, DMRadioButton1.CheckedChanged
        DGV_Discovery.Init(Not DMRadioButton1.Checked)
        DGV_Discovery.SetControl()
    End Sub

    Private Sub Button10_Click(sender As System.Object, e As EventArgs) Handles Button10.Click
        PresetBroadcastScreen.CheckUnCheck(True)
    End Sub

    Private Sub Button9_Click(sender As System.Object, e As EventArgs) Handles Button9.Click
        PresetBroadcastScreen.CheckUnCheck(False)
    End Sub

    Private Sub Button8_Click(sender As System.Object, e As EventArgs) Handles Button8.Click
        ' Checks all ten broadcast band boxes, 0 to 9. Button7 clears the same ten boxes.
        CheckBox_BcsBand0.Checked = True
        CheckBox_BcsBand1.Checked = True
        CheckBox_BcsBand2.Checked = True
        CheckBox_BcsBand3.Checked = True
        CheckBox_BcsBand4.Checked = True
        CheckBox_BcsBand5.Checked = True
        CheckBox_BcsBand6.Checked = True
        CheckBox_BcsBand7.Checked = True
        CheckBox_BcsBand8.Checked = True
        CheckBox_BcsBand9.Checked = True
    End Sub

    Private Sub Button7_Click(sender As System.Object, e As EventArgs) Handles Button7.Click
        CheckBox_BcsBand0.Checked = False
        CheckBox_BcsBand1.Checked = False
        CheckBox_BcsBand2.Checked = False
        CheckBox_BcsBand3.Checked = False
        CheckBox_BcsBand4.Checked = False
        CheckBox_BcsBand5.Checked = False
        CheckBox_BcsBand6.Checked = False
        CheckBox_BcsBand7.Checked = False
        CheckBox_BcsBand8.Checked = False
        CheckBox_BcsBand9.Checked = False
    End Sub

    Private Sub Button14_Click(sender As System.Object, e As EventArgs) Handles Button14.Click
        CloseCall.CheckUnCheck(True)
    End Sub

    Private Sub Button13_Click(sender As System.Object, e As EventArgs) Handles Button13.Click
        CloseCall.CheckUnCheck(False)
    End Sub

    Private Sub Button11_Click(sender As System.Object, e As EventArgs) Handles Button11.Click
        ' Uses the button's own caption as the confirmation text. The defaults are restored only
        ' on Yes.
        If MyMessageBox.Show(Me, Button11.Text, "Profile Editor", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        DGV_BandDefaults.SetDefaults()
    End Sub

    Private Sub Button12_Click(sender As System.Object, e As EventArgs) Handles Button12.Click
        If MyMessageBox.Show(Me, Button12.Text, "Profile Editor", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        DGV_CustomSearch.SetDefaults()
        'Custom Range
    End Sub

    Private Sub Button15_Click(sender As System.Object, e As EventArgs) Handles Button15.Click
        If MyMessageBox.Show(Me, Button15.Text, "Profile Editor", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        DGV_CustomWF.SetDefaults()
    End Sub

    Private Sub Button16_Click(sender As System.Object, e As EventArgs) Handles Button16.Click
        If MyMessageBox.Show(Me, Button16.Text, "Profile Editor", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        DGV_ToneOut.SetDefaults()
    End Sub

    Private Sub button_swfColors_Click(sender As Object, e As EventArgs) Handles button_swfColors.Click
        Dim FrmSwfDemoScreen As New FrmWaterfallDemoScreen
        FrmSwfDemoScreen.ShowDialog()
        FrmSwfDemoScreen.Dispose()
    End Sub

#End Region

#Region " ToolStripMenu"

    ''' <summary>
    ''' Uses the same save prompt as closing. Cancel returns before the selection dialog opens, and
    ''' the profile is reopened only when the dialog returns OK.
    ''' </summary>
    Private Sub OpenToolStripMenuItem_Click(sender As System.Object, e As EventArgs) Handles OpenToolStripMenuItem.Click

        If ProfileModified Then
            Select Case MyMessageBox.Show(Me, "Save changes to " & ProfileName, "Profile Editor", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                Case DialogResult.Yes
                    WriteProfileFiles()
                    WriteFavListsFile()
                Case DialogResult.No
                    'Don't save
                Case DialogResult.Cancel
                    Exit Sub
            End Select
        End If

        Dim FrmSelectProfile As New FrmSelectProfile
        FrmSelectProfile.SaveAs = False
        Dim result As DialogResult = FrmSelectProfile.ShowDialog()
        FrmSelectProfile.Dispose()
        If result = DialogResult.OK Then
            OpenProfile("")
        End If

    End Sub

    Private Sub SaveToolStripMenuItem_Click(sender As System.Object, e As EventArgs) Handles SaveToolStripMenuItem.Click
        WriteProfileFiles()
        WriteFavListsFile()
    End Sub

    ''' <summary>
    ''' Differs from Open only in setting SaveAs to True on the selection dialog.
    ''' </summary>
    Public Sub SaveAsToolStripMenuItem_Click(sender As System.Object, e As EventArgs) Handles SaveAsToolStripMenuItem.Click

        If ProfileModified Then
            Select Case MyMessageBox.Show(Me, "Save changes to " & ProfileName, "Profile Editor", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                Case DialogResult.Yes
                    WriteProfileFiles()
                    WriteFavListsFile()
                Case DialogResult.No
                    'Don't save
                Case DialogResult.Cancel
                    Exit Sub
            End Select
        End If

        Dim FrmSelectProfile As New FrmSelectProfile
        FrmSelectProfile.SaveAs = True
        Dim result As DialogResult = FrmSelectProfile.ShowDialog()
        FrmSelectProfile.Dispose()
        If result = DialogResult.OK Then
            OpenProfile("")
        End If

    End Sub

    Private Sub NewToolStripMenuItem_Click(sender As System.Object, e As EventArgs) Handles NewToolStripMenuItem.Click
        CreateNewProfile()
    End Sub

    ''' <summary>
    ''' The dialog starts in the favorites folder when that path can be parsed. Otherwise the error
    ''' is ignored. The chosen folder always gets the file name f_list.cfg, and the favorites are
    ''' read again.
    ''' </summary>
    Private Sub ChangeFolder_Button_Click(sender As Object, e As EventArgs) Handles ChangeFolder_Button.Click
        Dim fbd As New MyFolderBrowserDialog
        fbd.Description = "Select The Favorites Lists Folder"
        Try
            fbd.SelectedPath = Path.GetDirectoryName(DBFile_C)
        Catch ex As Exception
        End Try
        fbd.ShowNewFolderButton = False
        If fbd.ShowDialog = Windows.Forms.DialogResult.OK Then
            DBFile_C = fbd.SelectedPath & "\" & "f_list.cfg"
            TextBoxFavoritesFolder.Text = Path.GetDirectoryName(DBFile_C)
            ReadFavListsFile()
            DGV_ScanSelection.SetControl()
        End If
    End Sub

    ''' <summary>
    ''' Reads the favorites file again from the current DBFile_C and refreshes the scan selection
    ''' grid.
    ''' </summary>
    Private Sub DmButton1_Click(sender As Object, e As EventArgs) Handles DmButton1.Click
        ReadFavListsFile()
        DGV_ScanSelection.SetControl()
    End Sub

#End Region

#Region " FileSave_MRU"

    ''' <summary>
    ''' Tag holds the profile path. An empty slot has no Tag, so ToString throws, the error is
    ''' caught, and the click does nothing.
    ''' </summary>
    Private Sub MruToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles MruToolStripMenuItem1.Click
        Try
            OpenProfile(MruToolStripMenuItem1.Tag.ToString)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub MruToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles MruToolStripMenuItem2.Click
        Try
            OpenProfile(MruToolStripMenuItem2.Tag.ToString)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub MruToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles MruToolStripMenuItem3.Click
        Try
            OpenProfile(MruToolStripMenuItem3.Tag.ToString)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub MruToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles MruToolStripMenuItem4.Click
        Try
            OpenProfile(MruToolStripMenuItem4.Tag.ToString)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub MruToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles MruToolStripMenuItem5.Click
        Try
            OpenProfile(MruToolStripMenuItem5.Tag.ToString)
        Catch ex As Exception
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Draws a checkbox glyph at (5,5) on every paint, in the state that matches the item's Checked
    ''' value.
    ''' </summary>
    Private Sub DarkModeToolStripMenuItem_Paint(sender As System.Object, e As PaintEventArgs) Handles DarkModeToolStripMenuItem.Paint
        CheckBoxRenderer.DrawCheckBox(e.Graphics, _
                                      New Point(5, 5), _
                                      If(DarkModeToolStripMenuItem.Checked, VisualStyles.CheckBoxState.CheckedNormal, VisualStyles.CheckBoxState.UncheckedNormal))
    End Sub

End Class
