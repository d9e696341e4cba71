' Lets the user pick report sections (header, channels, scan banks, search banks, trunk bank
' settings, trunk list) and their ranges, then writes them as XML, HTML or CSV, or prints the HTML
' through the WebBrowser control. Load restores the last choices from ExportCheckBoxOptions_A and
' DynDB_A, and FormClosing saves them back. Every action first runs ValidataTextBoxes, which fills
' the range fields that ExportXML, ExportCSV and ExportHTML read. Printing runs in two steps: a
' button sets Type and loads the HTML, and DocumentCompleted then opens the matching dialog.
' Option Compare Text makes =, <> and Select Case string tests here ignore case, which affects the
' trunk type and fleet map checks.
Option Compare Text

Public Class FrmExportPrint_A
    Inherits BaseForm

    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Pending browser action ("Print", "Page Setup" or "Print Preview"). A print button sets it
    ''' before loading the HTML, and DocumentCompleted reads it and then clears it. While it is
    ''' empty, a finished load opens no dialog.
    ''' </summary>
    Private Type As String
    ''' <summary>
    ''' First and last channel, 1-based and inclusive. Only ValidataTextBoxes writes them, and only
    ''' while CheckBox2 is on. The exports subtract 1 to get the table row, so channel 1 is row 0.
    ''' After a failed or skipped check they keep the values from the last successful one.
    ''' </summary>
    Private StartingChannel As Integer
    Private EndingChannel As Integer
    ''' <summary>
    ''' First and last trunk list position, 1-based and inclusive. ValidataTextBoxes builds them
    ''' from the bank, list and item boxes while CheckBox6 is on, and the exports turn them into row
    ''' indexes by subtracting 1.
    ''' </summary>
    Private StartingTrunk As Integer
    Private EndingTrunk As Integer


    ''' <summary>
    ''' Fills the range boxes with defaults that suit the channel count, sets the section checks
    ''' from the saved bit mask, and then overlays any box text that FormClosing stored in DynDB_A.
    ''' </summary>
    Private Sub FrmHTMLReport_A_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Common_PS_RF.SetFormIcon(Me)

        TextBox1.Text = "1"
        ' Only the 550 and 1100 channel counts set a default end and a length limit: MaxLength 3
        ' fits 500 and MaxLength 4 fits 1000.
        If MaxChannels = 550 Then
            TextBox2.Text = "500"
            TextBox1.MaxLength = 3
            TextBox2.MaxLength = 3
        ElseIf MaxChannels = 1100 Then
            TextBox2.Text = "1000"
            TextBox1.MaxLength = 4
            TextBox2.MaxLength = 4
        End If
        TextBox3.Text = "1"
        TextBox4.Text = "1"
        TextBox5.Text = "1"
        TextBox6.Text = "10"
        TextBox7.Text = "10"
        TextBox8.Text = "10"
        ' Bank, list and item entries are limited to two digits. ValidataTextBoxes still checks
        ' the actual ranges.
        TextBox3.MaxLength = 2
        TextBox4.MaxLength = 2
        TextBox5.MaxLength = 2
        TextBox6.MaxLength = 2
        TextBox7.MaxLength = 2
        TextBox8.MaxLength = 2
        ' Bit 1 maps to CheckBox1, bit 2 to CheckBox2, and so on up to 32 for CheckBox6, the same
        ' layout FormClosing writes. For example, a mask of 6 checks only CheckBox2 and CheckBox3.
        ' Assigning Checked raises CheckedChanged only when the value really changes, and that
        ' event is what updates which range boxes are enabled.
        If (ExportCheckBoxOptions_A And 1) Then CheckBox1.Checked = True Else CheckBox1.Checked = False
        If (ExportCheckBoxOptions_A And 2) Then CheckBox2.Checked = True Else CheckBox2.Checked = False
        If (ExportCheckBoxOptions_A And 4) Then CheckBox3.Checked = True Else CheckBox3.Checked = False
        If (ExportCheckBoxOptions_A And 8) Then CheckBox4.Checked = True Else CheckBox4.Checked = False
        If (ExportCheckBoxOptions_A And 16) Then CheckBox5.Checked = True Else CheckBox5.Checked = False
        If (ExportCheckBoxOptions_A And 32) Then CheckBox6.Checked = True Else CheckBox6.Checked = False


        ' These lines run after the defaults above, so a value saved on the last close wins. The
        ' defaults remain only where the saved string is empty.
        If DynDB_A.frmExportPrintTextBox1 <> String.Empty Then TextBox1.Text = DynDB_A.frmExportPrintTextBox1 Else TextBox1.Text = "1"
        ' The end channel fallback again follows MaxChannels: 500 for 550 and 1000 for 1100.
        If MaxChannels = 550 Then
            If DynDB_A.frmExportPrintTextBox2 <> String.Empty Then TextBox2.Text = DynDB_A.frmExportPrintTextBox2 Else TextBox2.Text = "500"
        ElseIf MaxChannels = 1100 Then
            If DynDB_A.frmExportPrintTextBox2 <> String.Empty Then TextBox2.Text = DynDB_A.frmExportPrintTextBox2 Else TextBox2.Text = "1000"
        End If
        If DynDB_A.frmExportPrintTextBox3 <> String.Empty Then TextBox3.Text = DynDB_A.frmExportPrintTextBox3 Else TextBox3.Text = "1"
        If DynDB_A.frmExportPrintTextBox4 <> String.Empty Then TextBox4.Text = DynDB_A.frmExportPrintTextBox4 Else TextBox4.Text = "1"
        If DynDB_A.frmExportPrintTextBox5 <> String.Empty Then TextBox5.Text = DynDB_A.frmExportPrintTextBox5 Else TextBox5.Text = "1"
        If DynDB_A.frmExportPrintTextBox6 <> String.Empty Then TextBox6.Text = DynDB_A.frmExportPrintTextBox6 Else TextBox6.Text = "10"
        If DynDB_A.frmExportPrintTextBox7 <> String.Empty Then TextBox7.Text = DynDB_A.frmExportPrintTextBox7 Else TextBox7.Text = "10"
        If DynDB_A.frmExportPrintTextBox8 <> String.Empty Then TextBox8.Text = DynDB_A.frmExportPrintTextBox8 Else TextBox8.Text = "10"
    End Sub

    ''' <summary>
    ''' Saves the section choices and the raw box text so the next Load shows the same state. Text
    ''' is stored exactly as typed, without validation.
    ''' </summary>
    Private Sub FrmHTMLReport_A_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Builds the mask with CheckBox1 = 1 through CheckBox6 = 32. For example, CheckBox2 and
        ' CheckBox6 checked gives 2 Or 32 = 34, which Load decodes back into those two checks.
        ExportCheckBoxOptions_A = IIf(CheckBox1.Checked, 1, 0) Or IIf(CheckBox2.Checked, 2, 0) Or IIf(CheckBox3.Checked, 4, 0) Or IIf(CheckBox4.Checked, 8, 0) Or IIf(CheckBox5.Checked, 16, 0) Or IIf(CheckBox6.Checked, 32, 0)
        DynDB_A.frmExportPrintTextBox1 = TextBox1.Text
        DynDB_A.frmExportPrintTextBox2 = TextBox2.Text
        DynDB_A.frmExportPrintTextBox3 = TextBox3.Text
        DynDB_A.frmExportPrintTextBox4 = TextBox4.Text
        DynDB_A.frmExportPrintTextBox5 = TextBox5.Text
        DynDB_A.frmExportPrintTextBox6 = TextBox6.Text
        DynDB_A.frmExportPrintTextBox7 = TextBox7.Text
        DynDB_A.frmExportPrintTextBox8 = TextBox8.Text
        ' Resets the main form cursor, which DisableControls sets to a wait cursor, so it does not
        ' stay busy after this form closes.
        fMain.Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Shared by all eight range boxes. TextBoxNumbersOnly decides for each key, and a True result
    ''' marks the key handled so it never reaches the box.
    ''' </summary>
    Private Sub TextBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox8.KeyPress, TextBox7.KeyPress, TextBox6.KeyPress, TextBox5.KeyPress, TextBox4.KeyPress, TextBox3.KeyPress, TextBox2.KeyPress, TextBox1.KeyPress
        e.Handled = TextBoxNumbersOnly(e)
    End Sub

    ''' <summary>
    ''' The channel range boxes can be edited only while the channel section is selected.
    ''' </summary>
    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        TextBox1.Enabled = CheckBox2.Checked
        TextBox2.Enabled = CheckBox2.Checked
    End Sub

    ''' <summary>
    ''' Handles CheckBox5, while the next handler handles CheckBox6. Both defer to
    ''' CommonCheckBox_CheckedChanged, so the result depends on the pair of states and not on which
    ''' box changed.
    ''' </summary>
    Private Sub CheckBox6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged
        CommonCheckBox_CheckedChanged()
    End Sub

    Private Sub CheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox6.CheckedChanged
        CommonCheckBox_CheckedChanged()
    End Sub

    ''' <summary>
    ''' With neither check on, all six trunk boxes are disabled. CheckBox5 alone enables only the
    ''' start and end bank boxes (TextBox3 and TextBox6), because trunk bank settings need just a
    ''' bank range. CheckBox6 enables all six regardless of CheckBox5, because the trunk list range
    ''' also needs list and item.
    ''' </summary>
    Private Sub CommonCheckBox_CheckedChanged()
        If Not CheckBox5.Checked AndAlso Not CheckBox6.Checked Then
            TextBox3.Enabled = False
            TextBox4.Enabled = False
            TextBox5.Enabled = False
            TextBox6.Enabled = False
            TextBox7.Enabled = False
            TextBox8.Enabled = False
        ElseIf CheckBox5.Checked AndAlso Not CheckBox6.Checked Then
            TextBox3.Enabled = True
            TextBox4.Enabled = False
            TextBox5.Enabled = False
            TextBox6.Enabled = True
            TextBox7.Enabled = False
            TextBox8.Enabled = False
        ElseIf CheckBox6.Checked Then
            TextBox3.Enabled = True
            TextBox4.Enabled = True
            TextBox5.Enabled = True
            TextBox6.Enabled = True
            TextBox7.Enabled = True
            TextBox8.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' ValidataTextBoxes must run first because it sets the channel and trunk ranges that ExportXML
    ''' reads. The chosen path is kept in ImportExportPathFile, so the next save dialog opens in the
    ''' same folder.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ValidataTextBoxes() = False Then Return
        Dim SaveDia As New SaveFileDialog
        Try
            SaveDia.Title = "Export To ProScan Database File"
            SaveDia.Filter = "ProScan Database File (*.xml)|*.xml"
            SaveDia.InitialDirectory = System.IO.Path.GetDirectoryName(ImportExportPathFile)
            SaveDia.RestoreDirectory = True
            If (SaveDia.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK) Then
                ImportExportPathFile = SaveDia.FileName
                ' Controls are disabled only while the file is written. Any exception, from the
                ' dialog setup or from the export, re-enables them and shows the file name.
                DisableControls()
                ExportXML(SaveDia.FileName)
                EnableControls()
            End If
        Catch ex As Exception
            EnableControls()
            Message(Me, "Error Accessing File" & vbCr & vbCr & SaveDia.FileName, False)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the XML export, but the page is built in memory and written in one call, which
    ''' replaces an existing file.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If ValidataTextBoxes() = False Then Return
        Dim SaveDia As New SaveFileDialog
        Try
            SaveDia.Title = "Export To HTML File"
            SaveDia.Filter = "HTML Files (*.html)|*.html"
            SaveDia.InitialDirectory = System.IO.Path.GetDirectoryName(ImportExportPathFile)
            SaveDia.RestoreDirectory = True
            If (SaveDia.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK) Then
                ImportExportPathFile = SaveDia.FileName
                DisableControls()
                ' ExportHTML runs before WriteAllText is called, so an error while building the
                ' page happens before the file is opened.
                IO.File.WriteAllText(SaveDia.FileName, ExportHTML)
                EnableControls()
            End If
        Catch ex As Exception
            EnableControls()
            Message(Me, "Error Accessing File" & vbCr & vbCr & SaveDia.FileName, False)
        End Try
    End Sub

    ''' <summary>
    ''' Same flow as the HTML export, using the CSV text from ExportCSV.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If ValidataTextBoxes() = False Then Return
        Dim SaveDia As New SaveFileDialog
        Try
            SaveDia.Title = "Export To CSV File"
            SaveDia.Filter = "CSV Files (*.csv)|*.csv"
            SaveDia.InitialDirectory = System.IO.Path.GetDirectoryName(ImportExportPathFile)
            SaveDia.RestoreDirectory = True
            If (SaveDia.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK) Then
                ImportExportPathFile = SaveDia.FileName
                DisableControls()
                ' ExportCSV is evaluated before WriteAllText opens the file, just as with the HTML
                ' export.
                IO.File.WriteAllText(SaveDia.FileName, ExportCSV)
                EnableControls()
            End If
        Catch ex As Exception
            EnableControls()
            Message(Me, "Error Accessing File" & vbCr & vbCr & SaveDia.FileName, False)
        End Try
    End Sub

    ''' <summary>
    ''' Type must be set before DocumentText, because the browser reports the finished load later
    ''' through DocumentCompleted, which reads Type. On success the buttons stay disabled until that
    ''' event re-enables them. Only an error while building the HTML re-enables them here.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        If ValidataTextBoxes() = False Then Return
        Try
            DisableControls()
            Type = "Print"
            ' Assigning DocumentText only starts the load. The print itself happens in
            ' WebBrowser1_DocumentCompleted.
            WebBrowser1.DocumentText = ExportHTML()
        Catch ex As Exception
            EnableControls()
            Message(Me, "Error Creating Report" & vbCr & vbCr & ex.Message, False)
        End Try
    End Sub

    ''' <summary>
    ''' Same two-step flow as Button4, ending in the page setup dialog.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        If ValidataTextBoxes() = False Then Return
        Try
            DisableControls()
            Type = "Page Setup"
            WebBrowser1.DocumentText = ExportHTML()
        Catch ex As Exception
            EnableControls()
            Message(Me, "Error Creating Report" & vbCr & vbCr & ex.Message, False)
        End Try
    End Sub

    ''' <summary>
    ''' Same two-step flow as Button4, ending in the print preview dialog.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        If ValidataTextBoxes() = False Then Return
        Try
            DisableControls()
            Type = "Print Preview"
            WebBrowser1.DocumentText = ExportHTML()
        Catch ex As Exception
            EnableControls()
            Message(Me, "Error Creating Report" & vbCr & vbCr & ex.Message, False)
        End Try
    End Sub

    ''' <summary>
    ''' Runs once the browser has loaded the report set by one of the print buttons, then opens the
    ''' matching dialog or prints directly. Type is cleared afterwards, so a later load with no
    ''' pending action only re-enables the controls. The Select Case compares without regard to case
    ''' because of Option Compare Text.
    ''' </summary>
    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        Select Case Type
            Case "Page Setup"
                WebBrowser1.ShowPageSetupDialog()
            Case "Print Preview"
                WebBrowser1.ShowPrintPreviewDialog()
            Case "Print"
                WebBrowser1.Print()
        End Select
        Type = String.Empty
        EnableControls()
    End Sub

    ''' <summary>
    ''' Shows wait cursors on both forms and disables all six action buttons, so a second export or
    ''' print cannot start while one is running. DoEvents lets these changes paint before the export
    ''' blocks the UI thread.
    ''' </summary>
    Private Sub DisableControls()
        fMain.Cursor = Cursors.WaitCursor
        Me.Cursor = Cursors.WaitCursor
        Button1.Enabled = False
        Button2.Enabled = False
        Button3.Enabled = False
        Button4.Enabled = False
        Button5.Enabled = False
        Button6.Enabled = False
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Undoes DisableControls. It is called after a file export, after any caught error, and from
    ''' DocumentCompleted for the print actions.
    ''' </summary>
    Private Sub EnableControls()
        fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow
        Button1.Enabled = True
        Button2.Enabled = True
        Button3.Enabled = True
        Button4.Enabled = True
        Button5.Enabled = True
        Button6.Enabled = True
    End Sub

    ''' <summary>
    ''' Trims each box it checks and writes the trimmed text back. It then stores the parsed ranges
    ''' in the fields that the export routines read, so every export button must call it first. It
    ''' shows a message and returns False at the first rule that fails. Trunk boxes are checked only
    ''' when CheckBox6 is on, and the two bank boxes also when CheckBox5 is on.
    ''' </summary>
    Private Function ValidataTextBoxes() As Boolean
        ' Both channel boxes must pass IsNumericStr before the CInt conversions below.
        If CheckBox2.Checked = True Then
            TextBox1.Text = TextBox1.Text.Trim
            TextBox2.Text = TextBox2.Text.Trim
            If IsNumericStr(TextBox1.Text) = False OrElse IsNumericStr(TextBox2.Text) = False Then
                Message(Me, "Must Contain A Number", False)
                Return False
            End If
            StartingChannel = CInt(TextBox1.Text)
            EndingChannel = CInt(TextBox2.Text)
            ' Both ends must lie within 1..MaxChannels, and the start may equal the end. With 550
            ' channels, 5 to 5 exports one channel, while 0 or 551 is rejected.
            If StartingChannel < 1 OrElse StartingChannel > MaxChannels Then
                Message(Me, "Starting Channel Must Be A Number Between 1 And " & CStr(MaxChannels) & ".", False)
                Return False
            End If
            If EndingChannel < 1 OrElse EndingChannel > MaxChannels Then
                Message(Me, "Ending Channel Must Be A Number Between 1 And " & CStr(MaxChannels) & ".", False)
                Return False
            End If
            If StartingChannel > EndingChannel Then
                Message(Me, "Ending Channel Must Be Greater Then Starting Channel", False)
                Return False
            End If
        End If
        If CheckBox6.Checked = True Then
            TextBox3.Text = TextBox3.Text.Trim
            TextBox4.Text = TextBox4.Text.Trim
            TextBox5.Text = TextBox5.Text.Trim
            TextBox6.Text = TextBox6.Text.Trim
            TextBox7.Text = TextBox7.Text.Trim
            TextBox8.Text = TextBox8.Text.Trim
            ' All six trunk boxes must pass IsNumericStr before any of them is converted with CInt
            ' below.
            If Not (IsNumericStr(TextBox3.Text) AndAlso IsNumericStr(TextBox4.Text) AndAlso IsNumericStr(TextBox5.Text) AndAlso IsNumericStr(TextBox6.Text) AndAlso IsNumericStr(TextBox7.Text)) OrElse IsNumericStr(TextBox8.Text) = False Then
                Message(Me, "Must Contain A Number", False)
                Return False
            End If
            ' List and item values above 10 are rejected here. The bank is limited only by the
            ' combined 1..1100 check further down.
            If CInt(TextBox4.Text) > 10 OrElse CInt(TextBox5.Text) > 10 Then
                Message(Me, "Starting Trunk Bank Must Be A Number Between 1 And 11" & vbCr & vbCr & "List And Item Must Be Numbers Between 1 And 10", False)
                Return False
            End If
            If CInt(TextBox7.Text) > 10 OrElse CInt(TextBox8.Text) > 10 Then
                Message(Me, "Ending Trunk Bank Must Be A Number Between 1 And 11" & vbCr & vbCr & "List And Item Must Be Numbers Between 1 And 10", False)
                Return False
            End If
            ' Bank, list and item each count from 1 and combine into one 1-based position, with
            ' 100 per bank and 10 per list. Bank 2, list 3, item 4 gives 100 + 20 + 3 + 1 = 124.
            ' Bank 11, list 10, item 10 gives 1000 + 90 + 9 + 1 = 1100.
            StartingTrunk = ((CInt(TextBox3.Text) - 1) * 100) + ((CInt(TextBox4.Text) - 1) * 10) + (CInt(TextBox5.Text) - 1) + 1
            EndingTrunk = ((CInt(TextBox6.Text) - 1) * 100) + ((CInt(TextBox7.Text) - 1) * 10) + (CInt(TextBox8.Text) - 1) + 1
            ' The 1..1100 bound is what limits the bank. Bank 12, list 1, item 1 gives 1101 and is
            ' rejected. Bank 0, list 1, item 1 gives -99 and fails the lower bound.
            If StartingTrunk < 1 OrElse StartingTrunk > 1100 Then
                Message(Me, "Ending Trunk  Bank, List, And Item Must Be Greater Then Starting Trunk Bank, List, And Item", False)
                Return False
            End If
            If EndingTrunk < 1 OrElse EndingTrunk > 1100 Then
                Message(Me, "Ending Trunk  Bank, List, And Item Must Be Greater Then Starting Trunk Bank, List, And Item", False)
                Return False
            End If
            ' Equal positions pass, so a single trunk list entry can be exported.
            If StartingTrunk > EndingTrunk Then
                Message(Me, "Ending Trunk  Bank, List, And Item Must Be Greater Then Starting Trunk Bank, List, And Item", False)
                Return False
            End If
        End If
        ' TextBox3 and TextBox6 are also the trunk list start and end banks. With both sections
        ' on, the same two banks must satisfy both rules, so bank 11 passes the trunk list check
        ' above but fails here.
        If CheckBox5.Checked = True Then
            TextBox3.Text = TextBox3.Text.Trim
            TextBox6.Text = TextBox6.Text.Trim
            If IsNumericStr(TextBox3.Text) = False OrElse IsNumericStr(TextBox6.Text) = False Then
                Message(Me, "Must Contain A Number", False)
                Return False
            End If
            ' Each bank must lie in 1..10. The exports turn these into TBS indexes 0..9 by
            ' subtracting 1.
            If CInt(TextBox3.Text) < 1 OrElse CInt(TextBox3.Text) > 10 OrElse CInt(TextBox6.Text) < 1 OrElse CInt(TextBox6.Text) > 10 Then
                Message(Me, "Starting And Ending Trunk Bank Must Be Numbers Between 1 And 10", False)
                Return False
            End If
        End If
        Return True
    End Function

    ''' <summary>
    ''' Writes the selected sections as indented XML under a MAIN root: one element per table row,
    ''' with one child element per column. After that, DynDB_A.WriteXMLTBS receives the file name
    ''' for the trunk bank settings. It relies on ValidataTextBoxes having set the channel and trunk
    ''' ranges.
    ''' </summary>
    Private Sub ExportXML(ByVal fileName As String)
        Dim Comment As String = String.Empty
        Dim i, j As Integer
        Dim Temp As Object

        Using xmlOut As New System.Xml.XmlTextWriter(fileName, Nothing)

            ' The header lines become a single XML comment. With CheckBox1 off, the comment is
            ' still written, just empty.
            If CheckBox1.Checked = True Then
                Comment += vbCrLf
                Comment += "ProScan" & vbCrLf
                Comment += vbCrLf
                Comment = Comment & "Date Generated: " & GetCurrentDateTime(2) & vbCrLf
                Comment = Comment & "Scanner Type: " + _RadioType.ToString & vbCrLf
                Comment = Comment & "Database File: " & gsDBFile & vbCrLf
                Comment = Comment & vbCrLf
            End If

            xmlOut.Formatting = Xml.Formatting.Indented
            ' True makes the XML declaration carry standalone="yes".
            xmlOut.WriteStartDocument(True)
            xmlOut.WriteComment(Comment)
            xmlOut.WriteStartElement("MAIN")

            If CheckBox2.Checked = True Then
                ' Channel n is row n - 1, so channels 1 to 500 write rows 0 to 499. Each row
                ' writes its first 13 columns, 0 to 12.
                For i = StartingChannel - 1 To EndingChannel - 1
                    xmlOut.WriteStartElement("CHANNELS")
                    For j = 0 To 12
                        Temp = GDVChannels_A.Table.Rows.Item(i).ItemArray(j)
                        ' Element names cannot contain spaces, so each space becomes _x0020_, the
                        ' XmlConvert escape for a space. A column named Text Tag is written as
                        ' Text_x0020_Tag. CStr turns the cell value into the element text.
                        xmlOut.WriteElementString(GDVChannels_A.Table.Columns(j).ColumnName.Replace(" ", "_x0020_"), CStr(Temp))
                    Next j
                    xmlOut.WriteEndElement()
                Next i
            End If

            If CheckBox3.Checked = True Then
                ' Scan banks are always exported whole: rows 0 to 9, the first two columns of
                ' each.
                For i = 0 To 9
                    xmlOut.WriteStartElement("SCAN_x0020_BANKS")
                    For j = 0 To 1
                        Temp = GDVScan_A.Table.Rows.Item(i).ItemArray(j)
                        xmlOut.WriteElementString(GDVScan_A.Table.Columns(j).ColumnName.Replace(" ", "_x0020_"), CStr(Temp))
                    Next j
                    xmlOut.WriteEndElement()
                Next i
            End If

            If CheckBox4.Checked = True Then
                ' Search banks are likewise exported whole: rows 0 to 9, the first six columns of
                ' each.
                For i = 0 To 9
                    xmlOut.WriteStartElement("SEARCH_x0020_BANKS")
                    For j = 0 To 5
                        Temp = GDVSearch_A.Table.Rows.Item(i).ItemArray(j)
                        xmlOut.WriteElementString(GDVSearch_A.Table.Columns(j).ColumnName.Replace(" ", "_x0020_"), CStr(Temp))
                    Next j
                    xmlOut.WriteEndElement()
                Next i
            End If

            If CheckBox6.Checked = True Then
                ' Trunk positions map to rows the same way as channels, so position 124 is row
                ' 123.
                For i = StartingTrunk - 1 To EndingTrunk - 1
                    xmlOut.WriteStartElement("TRUNK_x0020_LIST")
                    For j = 0 To 5
                        Temp = GDVTrunkListBank_A.Table.Rows.Item(i).ItemArray(j)
                        xmlOut.WriteElementString(GDVTrunkListBank_A.Table.Columns(j).ColumnName.Replace(" ", "_x0020_"), CStr(Temp))
                    Next j
                    xmlOut.WriteEndElement()
                Next i
            End If

            ' WriteFullEndElement closes MAIN with an explicit end tag even when no section was
            ' selected, instead of a self-closing tag.
            xmlOut.WriteFullEndElement()

        End Using

        ' Runs after the Using block has disposed the writer, so the XML is complete and released
        ' by this writer when its name is handed on. The bank boxes become 0-based indexes, bank 1
        ' as 0 and bank 10 as 9.
        If CheckBox5.Checked = True Then
            DynDB_A.WriteXMLTBS(fileName, CInt(TextBox3.Text) - 1, CInt(TextBox6.Text) - 1)
        End If

    End Sub

    ''' <summary>
    ''' Builds the CSV text section by section in the order header, channels, scan banks, search
    ''' banks, trunk bank settings, trunk list. Each section has a title line, a header row, one
    ''' line per row and a blank line. Data fields are wrapped in quotes with inner quotes doubled.
    ''' </summary>
    Private Function ExportCSV() As String
        Dim TextString As String
        Dim buf As New System.Text.StringBuilder
        If CheckBox1.Checked = True Then
            buf.Append("ProScan" & vbCrLf)
            buf.Append(vbCrLf)
            buf.Append("Date Generated: " & GetCurrentDateTime(2) & vbCrLf)
            buf.Append("Scanner Type: " & _RadioType.ToString & vbCrLf)
            buf.Append("Database File: " & gsDBFile & vbCrLf)
            buf.Append(vbCrLf)
        End If

        Dim i As Integer
        Dim j As Integer
        Dim Temp As Object

        If CheckBox2.Checked = True Then
            buf.Append("Channels" & vbCrLf)
            For j = 0 To 12
                ' Each column name is followed by a comma, and the comma after the last one is
                ' stripped just below. The result is a plain header row of 13 names.
                buf.Append(GDVChannels_A.Table.Columns(j).ColumnName & ",")
            Next
            ' EndsWith removes only the single trailing comma that the loop left behind.
            If buf.ToString IsNot Nothing AndAlso buf.ToString.EndsWith(",") Then buf.Remove(buf.Length - 1, 1)
            buf.Append(vbCrLf)
            For i = StartingChannel - 1 To EndingChannel - 1
                For j = 0 To 12
                    Temp = GDVChannels_A.Table.Rows.Item(i).ItemArray(j)
                    ' Column 1 goes through FormatFreq1 and columns 4 to 9 through ToBoolString.
                    ' Every other column is written as CStr gives it.
                    Select Case j
                        Case 1
                            TextString = FormatFreq1(CStr(Temp))
                        Case 4, 5, 6, 7, 8, 9
                            TextString = ToBoolString(Temp)
                        Case Else
                            TextString = CStr(Temp)
                    End Select
                    ' Quoting example: a tag of a"b is written as "a""b" followed by the field
                    ' separator.
                    buf.Append("""" & TextString.Replace("""", """""") & """,")
                Next j
                If buf.ToString IsNot Nothing AndAlso buf.ToString.EndsWith(",") Then buf.Remove(buf.Length - 1, 1)
                buf.Append(vbCrLf)
            Next i
            buf.Append(vbCrLf)
        End If

        If CheckBox3.Checked = True Then
            buf.Append("Scan Banks" & vbCrLf)
            For j = 0 To 1
                buf.Append(GDVScan_A.Table.Columns(j).ColumnName & ",")
            Next
            If buf.ToString IsNot Nothing AndAlso buf.ToString.EndsWith(",") Then buf.Remove(buf.Length - 1, 1)
            buf.Append(vbCrLf)
            For i = 0 To 9
                For j = 0 To 1
                    TextString = CStr(GDVScan_A.Table.Rows.Item(i).ItemArray(j))
                    buf.Append("""" & TextString.Replace("""", """""") & """,")
                Next j
                If buf.ToString IsNot Nothing AndAlso buf.ToString.EndsWith(",") Then buf.Remove(buf.Length - 1, 1)
                buf.Append(vbCrLf)
            Next i
            buf.Append(vbCrLf)
        End If

        If CheckBox4.Checked = True Then
            buf.Append("Search Banks" & vbCrLf)
            For j = 0 To 5
                buf.Append(GDVSearch_A.Table.Columns(j).ColumnName & ",")
            Next
            If buf.ToString IsNot Nothing AndAlso buf.ToString.EndsWith(",") Then buf.Remove(buf.Length - 1, 1)
            buf.Append(vbCrLf)
            For i = 0 To 9
                For j = 0 To 5
                    Temp = GDVSearch_A.Table.Rows.Item(i).ItemArray(j)
                    TextString = String.Empty
                    ' In search banks, columns 1 and 2 go through FormatFreq1. The rest are
                    ' written as CStr gives them.
                    Select Case j
                        Case 1, 2
                            TextString = FormatFreq1(CStr(Temp))
                        Case Else
                            TextString = CStr(Temp)
                    End Select
                    buf.Append("""" & TextString.Replace("""", """""") & """,")
                Next j
                If buf.ToString IsNot Nothing AndAlso buf.ToString.EndsWith(",") Then buf.Remove(buf.Length - 1, 1)
                buf.Append(vbCrLf)
            Next i
            buf.Append(vbCrLf)
        End If

        ' Trunk bank settings come from TBS rather than a grid table, and the range is read
        ' directly from TextBox3 and TextBox6: banks 2 to 4 read TBS(1) to TBS(3). When the start
        ' bank is above the end bank, the loop runs zero times and only the header line is
        ' written.
        If CheckBox5.Checked = True Then
            buf.Append("Trunk Bank Settings" & vbCrLf)
            buf.Append("Bank,")
            buf.Append("Trunk Type,")
            buf.Append("I-Call,")
            buf.Append("Delay,")
            buf.Append("Record,")
            buf.Append("Status Bit,")
            buf.Append("End Code,")
            buf.Append("AFS,")
            buf.Append("Emergency,")
            buf.Append("Activity ID,")
            buf.Append("Control Channel Only,")
            buf.Append("Fleet Map")
            buf.Append(vbCrLf)
            Dim sTrunkType As String
            For i = CInt(TextBox3.Text) - 1 To CInt(TextBox6.Text) - 1
                TextString = CStr(i + 1)
                buf.Append("""" & TextString & """,")
                ' Concatenating String.Empty turns a Nothing TrunkType into an empty string, so
                ' the Contains tests below always work on a string.
                TextString = TBS(i).TrunkType & String.Empty
                buf.Append("""" & TextString & """,")
                sTrunkType = TextString
                ' Each optional field is filled only for the trunk types it applies to and is
                ' otherwise an empty quoted field, so the row keeps all 12 positions. The <> "LT"
                ' test ignores case under Option Compare Text, while Contains is case-sensitive.
                If sTrunkType <> "LT" Then
                    TextString = TBS(i).ICall
                Else
                    TextString = String.Empty
                End If
                buf.Append("""" & TextString & """,")
                TextString = TBS(i).Delay
                buf.Append("""" & TextString & """,")
                TextString = ToBoolString(TBS(i).Record)
                buf.Append("""" & TextString & """,")
                ' Status Bit, and End Code below, are filled only for types that are neither EDACS
                ' nor LT.
                If sTrunkType.Contains("EDACS") = False AndAlso sTrunkType <> "LT" Then
                    TextString = ToBoolString(TBS(i).Sbit)
                Else
                    TextString = String.Empty
                End If
                buf.Append("""" & TextString & """,")
                If sTrunkType.Contains("EDACS") = False AndAlso sTrunkType <> "LT" Then
                    TextString = ToBoolString(TBS(i).EndCode)
                Else
                    TextString = String.Empty
                End If
                buf.Append("""" & TextString & """,")
                ' AFS, and Emergency below, are filled only for EDACS types.
                If sTrunkType.Contains("EDACS") Then
                    TextString = ToBoolString(TBS(i).AFS)
                Else
                    TextString = String.Empty
                End If
                buf.Append("""" & TextString & """,")
                If sTrunkType.Contains("EDACS") Then
                    TextString = ToBoolString(TBS(i).Emergency)
                Else
                    TextString = String.Empty
                End If
                buf.Append("""" & TextString & """,")
                TextString = ToBoolString(TBS(i).ActivityID)
                buf.Append("""" & TextString & """,")
                ' Control Channel Only is filled only for types that are not EDACS, VHF, UHF or
                ' LT.
                If sTrunkType.Contains("EDACS") = False AndAlso Not sTrunkType.Contains("VHF") AndAlso Not sTrunkType.Contains("UHF") AndAlso sTrunkType <> "LT" Then
                    TextString = TBS(i).CCPlan
                Else
                    TextString = String.Empty
                End If
                buf.Append("""" & TextString & """,")
                Dim FleetMapString As String = String.Empty
                ' The fleet map is written only for types containing TYPE 1. A map whose name
                ' equals Custom, in any case under Option Compare Text, gets the GetFleetMap
                ' breakdown added to the same field, such as Custom followed by B0 = 1 B1 = 2 and
                ' so on.
                If sTrunkType.Contains("TYPE 1") Then
                    TextString = TBS(i).FleetMap
                    If TextString = "Custom" Then TextString += " " + GetFleetMap(TBS(i).BlockSize1 + TBS(i).BlockSize2 + TBS(i).BlockSize3 + TBS(i).BlockSize4 + TBS(i).BlockSize5 + TBS(i).BlockSize6 + TBS(i).BlockSize7 + TBS(i).BlockSize8)
                Else
                    TextString = String.Empty
                End If
                buf.Append("""" & TextString & """,")
                ' VHF and UHF types add, under the bank line, a band plan title, a nine-column
                ' header and one data line for three plans. Types containing CUSTOM add the same
                ' for six plans, each with an upper frequency, giving 24 columns.
                If sTrunkType.Contains("VHF") OrElse sTrunkType.Contains("UHF") Then
                    buf.Append(vbCrLf)
                    buf.Append("Band Plan" & vbCrLf)
                    buf.Append("BP1 Lower Freq.,BP1 Spacing,BP1 Offset,BP2 Lower Freq.,BP2 Spacing,BP2 Offset,BP3 Lower Freq.,BP3 Spacing,BP3 Offset")
                    buf.Append(vbCrLf)
                    buf.Append("""" & TBS(i).BaseFreq1 & """,""" & TBS(i).SpaceFreq1 & """,""" & TBS(i).OffsetChan1 & """,""" & TBS(i).BaseFreq2 & """,""" & TBS(i).SpaceFreq2 & """,""" & TBS(i).OffsetChan2 & """,""" & TBS(i).BaseFreq3 & """,""" & TBS(i).SpaceFreq3 & """,""" & TBS(i).OffsetChan3 & """")
                ElseIf sTrunkType.Contains("CUSTOM") Then
                    buf.Append(vbCrLf)
                    buf.Append("Band Plan" & vbCrLf)
                    buf.Append("BP1 Lower Freq.,BP1 Upper Freq.,BP1 Spacing,BP1 Offset,BP2 Lower Freq.,BP2 Upper Freq.,BP2 Spacing,BP2 Offset,BP3 Lower Freq.,BP3 Upper Freq.,BP3 Spacing,BP3 Offset,BP4 Lower Freq.,BP4 Upper Freq.,BP4 Spacing,BP4 Offset,BP5 Lower Freq.,BP5 Upper Freq.,BP5 Spacing,BP5 Offset,BP6 Lower Freq.,BP6 Upper Freq.,BP6 Spacing,BP6 Offset")
                    buf.Append(vbCrLf)
                    buf.Append("""" & TBS(i).BaseFreq1 & """,""" & TBS(i).UpperFreq1 & """,""" & TBS(i).SpaceFreq1 & """,""" & TBS(i).OffsetChan1 & """,""" & TBS(i).BaseFreq2 & """,""" & TBS(i).UpperFreq2 & """,""" & TBS(i).SpaceFreq2 & """,""" & TBS(i).OffsetChan2 & """,""" & TBS(i).BaseFreq3 & """,""" & TBS(i).UpperFreq3 & """,""" & TBS(i).SpaceFreq3 & """,""" & TBS(i).OffsetChan3 & """,""" & TBS(i).BaseFreq4 & """,""" & TBS(i).UpperFreq4 & """,""" & TBS(i).SpaceFreq4 & """,""" & TBS(i).OffsetChan4 & """,""" & TBS(i).BaseFreq5 & """,""" & TBS(i).UpperFreq5 & """,""" & TBS(i).SpaceFreq5 & """,""" & TBS(i).OffsetChan5 & """,""" & TBS(i).BaseFreq6 & """,""" & TBS(i).UpperFreq6 & """,""" & TBS(i).SpaceFreq6 & """,""" & TBS(i).OffsetChan6 & """")
                End If
                ' For rows without a band plan, this strips the trailing comma after the fleet map
                ' field. A band plan data line ends in a quote, so nothing is stripped then.
                If buf.ToString IsNot Nothing AndAlso buf.ToString.EndsWith(",") Then buf.Remove(buf.Length - 1, 1)
                buf.Append(vbCrLf)
            Next i
            buf.Append(vbCrLf)
        End If

        If CheckBox6.Checked = True Then
            buf.Append("Trunk List" & vbCrLf)
            For j = 0 To 5
                buf.Append(GDVTrunkListBank_A.Table.Columns(j).ColumnName & ",")
            Next
            If buf.ToString IsNot Nothing AndAlso buf.ToString.EndsWith(",") Then buf.Remove(buf.Length - 1, 1)
            buf.Append(vbCrLf)
            ' Column 0 holds the 1-based position. Val turns it into a Double and 1 is subtracted
            ' before ConvertNumbertoX_Y_Z, so a stored 124 is passed as 123. Text with no leading
            ' digits gives Val 0, so -1 is passed.
            For i = StartingTrunk - 1 To EndingTrunk - 1
                For j = 0 To 5
                    Temp = GDVTrunkListBank_A.Table.Rows.Item(i).ItemArray(j)
                    TextString = String.Empty
                    Select Case j
                        Case 0
                            TextString = ConvertNumbertoX_Y_Z((Val(Temp) - 1))
                        ' Columns 3 and 4 go through ToBoolString, and the other columns are
                        ' written as CStr gives them.
                        Case 3, 4
                            TextString = ToBoolString(Temp)
                        Case Else
                            TextString = CStr(Temp)
                    End Select
                    buf.Append("""" & TextString.Replace("""", """""") & """,")
                Next j
                If buf.ToString IsNot Nothing AndAlso buf.ToString.EndsWith(",") Then buf.Remove(buf.Length - 1, 1)
                buf.Append(vbCrLf)
            Next i
            buf.Append(vbCrLf)
        End If

        Return buf.ToString

    End Function

    ''' <summary>
    ''' Returns a complete HTML page with an embedded style sheet and one table per selected
    ''' section, in the same order as the CSV export. The same page serves the HTML file and the
    ''' browser print actions. The align variable picks the cell class: 1, 2 and 3 select td1
    ''' (left), td2 (center) and td3 (right).
    ''' </summary>
    Private Function ExportHTML() As String
        Dim TextString As String
        Dim buf As New System.Text.StringBuilder

        Dim i, j As Integer
        Dim Temp As Object
        Dim align As Integer


        ' The style block defines the font size classes, the th1 to th5 header classes and the td1
        ' to td3 alignment classes that the tables below refer to.
        buf.Append("<html>" & vbCr)
        buf.Append("<head>" & vbCr)
        buf.Append("<title>ProScan</title>" & vbCr)
        buf.Append("<style type=""text/css"">" & vbCr)
        buf.Append("body {font-family: Verdana,Arial,Helvetica,""Trebuchet MS"",Sans-Serif;}" & vbCr)
        buf.Append(".fontsize12    {font-size: 12px;}" & vbCr)
        buf.Append(".fontsize14    {font-size: 14px;}" & vbCr)
        buf.Append(".fontsize18    {font-size: 18px;}" & vbCr)
        buf.Append(".hr1" & vbCr)
        buf.Append("{" & vbCr)
        buf.Append("color: #000000;;" & vbCr)
        buf.Append("height: 1px;" & vbCr)
        buf.Append("}" & vbCr)
        buf.Append(".tablestyle1" & vbCr)
        buf.Append("{" & vbCr)
        buf.Append("}" & vbCr)
        buf.Append("th" & vbCr)
        buf.Append("{" & vbCr)
        buf.Append("font-size: 85%;" & vbCr)
        buf.Append("}" & vbCr)
        buf.Append(".th1" & vbCr)
        buf.Append("{" & vbCr)
        buf.Append("text-align: left;" & vbCr)
        buf.Append("width=30px;" & vbCr)
        buf.Append("border-bottom-style: solid;" & vbCr)
        buf.Append("border-bottom-color: #000000;" & vbCr)
        buf.Append("border-bottom-width: 1px;" & vbCr)
        buf.Append("}" & vbCr)
        buf.Append(".th2" & vbCr)
        buf.Append("{" & vbCr)
        buf.Append("text-align: center;" & vbCr)
        buf.Append("border-bottom-style: solid;" & vbCr)
        buf.Append("border-bottom-color: #000000;" & vbCr)
        buf.Append("border-bottom-width: 1px;" & vbCr)
        buf.Append("}" & vbCr)
        buf.Append(".th3" & vbCr)
        buf.Append("{" & vbCr)
        buf.Append("text-align: left;" & vbCr)
        buf.Append("border-bottom-style: solid;" & vbCr)
        buf.Append("border-bottom-color: #000000;" & vbCr)
        buf.Append("border-bottom-width: 1px;" & vbCr)
        buf.Append("}" & vbCr)
        buf.Append(".th4" & vbCr)
        buf.Append("{" & vbCr)
        buf.Append("text-align: left;" & vbCr)
        buf.Append("width=60px;" & vbCr)
        buf.Append("border-bottom-style: solid;" & vbCr)
        buf.Append("border-bottom-color: #000000;" & vbCr)
        buf.Append("border-bottom-width: 1px;" & vbCr)
        buf.Append("}" & vbCr)
        buf.Append(".th5" & vbCr)
        buf.Append("{" & vbCr)
        buf.Append("text-align: left;" & vbCr)
        buf.Append("width=120px;" & vbCr)
        buf.Append("border-bottom-style: solid;" & vbCr)
        buf.Append("border-bottom-color: #000000;" & vbCr)
        buf.Append("border-bottom-width: 1px;" & vbCr)
        buf.Append("}" & vbCr)
        buf.Append("td" & vbCr)
        buf.Append("{" & vbCr)
        buf.Append("font-size: 85%" & vbCr)
        buf.Append("}" & vbCr)
        buf.Append(".td1" & vbCr)
        buf.Append("{" & vbCr)
        buf.Append("text-align: left;" & vbCr)
        buf.Append("}" & vbCr)
        buf.Append(".td2" & vbCr)
        buf.Append("{" & vbCr)
        buf.Append("text-align: center;" & vbCr)
        buf.Append("}" & vbCr)
        buf.Append(".td3" & vbCr)
        buf.Append("{" & vbCr)
        buf.Append("text-align: right;" & vbCr)
        buf.Append("}" & vbCr)
        buf.Append("</style>" & vbCr)
        buf.Append("</head>" & vbCr)
        buf.Append("<body style=""background-color: #FFFFFF; font-size: x-small;"">" & vbCr)

        ' The header block is a two-column table of label and value, followed by a rule, mirroring
        ' the CSV header lines.
        If CheckBox1.Checked = True Then
            buf.Append("<span class=""fontsize18""><font color=""#0000FF""><b>ProScan</b></font></span><br><br>" & vbCr)
            buf.Append("<table class=""tablestyle1"" cellspacing=""0"" cellpadding=""1"">" & vbCr)
            buf.Append("<tr>" & vbCr)
            buf.Append("<td>Date Generated:&nbsp;&nbsp;&nbsp;</td>" & vbCr)
            buf.Append("<td>" & GetCurrentDateTime(2) & "</td>" & vbCr)
            buf.Append("</tr>" & vbCr)
            buf.Append("<tr>" & vbCr)
            buf.Append("<td>Scanner Type:" & vbCr)
            buf.Append("<td>" & _RadioType.ToString & "</td>" & vbCr)
            buf.Append("</tr>" & vbCr)
            buf.Append("<tr>" & vbCr)
            buf.Append("<td>Database File:</td>" & vbCr)
            buf.Append("<td>" & gsDBFile & "</td>" & vbCr)
            buf.Append("</tr>" & vbCr)
            buf.Append("</table>" & vbCr)
            buf.Append("<hr class=""hr1""><br>" & vbCr)
        End If

        If CheckBox2.Checked = True Then
            buf.Append("<span class=""fontsize14""><font color=""#0000FF""><b>Channels</b></font></span><br><br>" & vbCr)
            buf.Append("<table class=""tablestyle1"" cellspacing=""0"" cellpadding=""1"">" & vbCr)
            buf.Append("<tr>" & vbCr)
            buf.Append("<th class=""th4"">Channel</th>" & vbCr)
            buf.Append("<th class=""th3"">&nbsp;&nbsp;&nbsp;</th>" & vbCr)
            buf.Append("<th class=""th2"">Frequency&nbsp;</th>" & vbCr)
            buf.Append("<th class=""th2"">&nbsp;Tone&nbsp;</th>" & vbCr)
            buf.Append("<th class=""th2"">&nbsp;Text Tag&nbsp;</th>" & vbCr)
            buf.Append("<th class=""th2"">&nbsp;Att&nbsp;</th>" & vbCr)
            buf.Append("<th class=""th2"">&nbsp;LO&nbsp;</th>" & vbCr)
            buf.Append("<th class=""th2"">&nbsp;Beep&nbsp;</th>" & vbCr)
            buf.Append("<th class=""th2"">&nbsp;Record&nbsp;</th>" & vbCr)
            buf.Append("<th class=""th2"">&nbsp;Trunk&nbsp;</th>" & vbCr)
            buf.Append("<th class=""th2"">&nbsp;Pri&nbsp;</th>" & vbCr)
            buf.Append("<th class=""th2"">&nbsp;Delay&nbsp;</th>" & vbCr)
            buf.Append("<th class=""th2"">&nbsp;Mode&nbsp;</th>" & vbCr)
            buf.Append("<th class=""th2"">&nbsp;Steps&nbsp;</th>" & vbCr)
            buf.Append("</tr>" & vbCr)
            ' Rows follow the same channel n to row n - 1 mapping as the other exports, with 13
            ' cells plus one spacer per row.
            For i = StartingChannel - 1 To EndingChannel - 1
                buf.Append("<tr>" & vbCr)
                For j = 0 To 12
                    Temp = GDVChannels_A.Table.Rows.Item(i).ItemArray(j)
                    TextString = String.Empty
                    ' align is reset to 2 for each cell, so only the cases below change the
                    ' alignment.
                    align = 2
                    Select Case j
                        Case 0
                            ' The first cell is followed by an extra empty td so each row lines up
                            ' with the blank spacer header after Channel.
                            TextString = CStr(Temp) & "<td></td>"
                            align = 3
                        Case 1
                            TextString = FormatFreq1(CStr(Temp))
                            align = 3
                        Case 3
                            ' Only the text tag column is HTML-encoded here. The other columns go
                            ' in exactly as FormatFreq1, ToBoolString or CStr return them.
                            TextString = System.Web.HttpUtility.HtmlEncode(CStr(Temp))
                            align = 1
                        Case 4, 5, 6, 7, 8, 9
                            TextString = ToBoolString(Temp)
                        Case Else
                            TextString = CStr(Temp)
                    End Select
                    buf.Append("<td class=""td" & CStr(align) & """>" & TextString & "</td>" & vbCr)
                Next j
                buf.Append("</tr>" & vbCr)
            Next i
            buf.Append("</table>" & vbCr)
            buf.Append("<hr class=""hr1""><br>" & vbCr)
        End If

        If CheckBox3.Checked = True Then
            buf.Append("<span class=""fontsize14""><font color=""#0000FF""><b>Scan Banks</b></font></span><br><br>" & vbCr)
            buf.Append("<table class=""tablestyle1"" cellspacing=""0"" cellpadding=""1"">" & vbCr)
            buf.Append("<tr>" & vbCr)
            buf.Append("<th class=""th1"">Bank</th>" & vbCr)
            buf.Append("<th class=""th3"">&nbsp;&nbsp;&nbsp;</th>" & vbCr)
            buf.Append("<th class=""th3"">Text Tag</th>" & vbCr)
            buf.Append("</tr>" & vbCr)
            For i = 0 To 9
                buf.Append("<tr>" & vbCr)
                For j = 0 To 1
                    Temp = GDVScan_A.Table.Rows.Item(i).ItemArray(j)
                    TextString = String.Empty
                    ' Both columns set align themselves, so this loop needs no per-cell reset.
                    Select Case j
                        Case 0
                            TextString = CStr(Temp) & "<td></td>"
                            align = 3
                        Case 1
                            TextString = System.Web.HttpUtility.HtmlEncode(CStr(Temp))
                            align = 1
                    End Select
                    buf.Append("<td class=""td" & CStr(align) & """>" & TextString & "</td>" & vbCr)
                Next j
                buf.Append("</tr>" & vbCr)
            Next i
            buf.Append("</table>" & vbCr)
            buf.Append("<hr class=""hr1""><br>" & vbCr)
        End If

        If CheckBox4.Checked = True Then
            buf.Append("<span class=""fontsize14""><font color=""#0000FF""><b>Search Banks</b></font></span><br><br>" & vbCr)
            buf.Append("<table class=""tablestyle1"" cellspacing=""0"" cellpadding=""1"">" & vbCr)
            buf.Append("<tr>" & vbCr)
            buf.Append("<th class=""th1"">Bank</th>" & vbCr)
            buf.Append("<th class=""th3"">&nbsp;&nbsp;&nbsp;</th>" & vbCr)
            buf.Append("<th class=""th2"">Lower Limit Freq&nbsp;</th>" & vbCr)
            buf.Append("<th class=""th2"">&nbsp;Upper Limit Freq&nbsp;</th>" & vbCr)
            buf.Append("<th class=""th2"">&nbsp;Text Tag&nbsp;</th>" & vbCr)
            buf.Append("<th class=""th2"">&nbsp;Mode&nbsp;</th>" & vbCr)
            buf.Append("<th class=""th2"">&nbsp;Steps&nbsp;</th>" & vbCr)
            buf.Append("</tr>" & vbCr)
            For i = 0 To 9
                buf.Append("<tr>" & vbCr)
                For j = 0 To 5
                    Temp = GDVSearch_A.Table.Rows.Item(i).ItemArray(j)
                    TextString = String.Empty
                    align = 2
                    ' Column 0 is the bank number plus a spacer cell, columns 1 and 2 are
                    ' right-aligned frequencies, and the remaining columns are HTML-encoded and
                    ' centered.
                    Select Case j
                        Case 0
                            TextString = CStr(Temp) & "<td></td>"
                            align = 3
                        Case 1, 2
                            TextString = FormatFreq1(CStr(Temp))
                            align = 3
                        Case Else
                            TextString = System.Web.HttpUtility.HtmlEncode(CStr(Temp))
                    End Select
                    buf.Append("<td class=""td" & CStr(align) & """>" & TextString & "</td>" & vbCr)
                Next j
                buf.Append("</tr>" & vbCr)
            Next i
            buf.Append("</table>" & vbCr)
            buf.Append("<hr class=""hr1""><br>" & vbCr)
        End If

        If CheckBox5.Checked = True Then
            buf.Append("<span class=""fontsize14""><font color=""#0000FF""><b>Trunk Bank Settings</b></font></span><br><br>" & vbCr)
            buf.Append("<table class=""tablestyle1"" cellspacing=""0"" cellpadding=""1"">" & vbCr)
            buf.Append("<tr>" & vbCr)
            buf.Append("<th class=""th1"">Bank</th>" & vbCr)
            buf.Append("<th class=""th3"">&nbsp;&nbsp;&nbsp;</th>" & vbCr)
            buf.Append("<th class=""th2"">Trunk Type&nbsp;</th>" & vbCr)
            buf.Append("<th class=""th2"">I-Call&nbsp;</th>" & vbCr)
            buf.Append("<th class=""th2"">Delay&nbsp;</th>" & vbCr)
            buf.Append("<th class=""th2"">Record&nbsp;</th>" & vbCr)
            buf.Append("<th class=""th2"">Status Bit&nbsp;</th>" & vbCr)
            buf.Append("<th class=""th2"">End Code&nbsp;</th>" & vbCr)
            buf.Append("<th class=""th2"">AFS&nbsp;</th>" & vbCr)
            buf.Append("<th class=""th2"">Emergency&nbsp;</th>" & vbCr)
            buf.Append("<th class=""th2"">Activity ID&nbsp;</th>" & vbCr)
            buf.Append("<th class=""th2"">Control Channel Only&nbsp;</th>" & vbCr)
            buf.Append("<th class=""th2"">Fleet Map</th>" & vbCr)
            buf.Append("</tr>" & vbCr)
            Dim sTrunkType As String
            ' Each bank writes one row of 13 cells matching the 13 header cells, then optionally a
            ' fleet map row and a band plan row. Fields that do not apply show --- instead of the
            ' empty field used in the CSV.
            For i = CInt(TextBox3.Text) - 1 To CInt(TextBox6.Text) - 1
                buf.Append("<tr>" & vbCr)
                TextString = CStr(i + 1)
                align = 3
                buf.Append("<td class=""td" & CStr(align) & """>" & TextString & "</td>" & vbCr)
                buf.Append("<td></td>" & vbCr)
                ' Concatenating String.Empty turns a Nothing TrunkType into an empty string before
                ' the Contains tests.
                TextString = TBS(i).TrunkType & String.Empty
                align = 1
                buf.Append("<td class=""td" & CStr(align) & """>" & TextString & "</td>" & vbCr)
                sTrunkType = TextString
                ' The LT comparison ignores case under Option Compare Text, while the Contains
                ' checks that follow are case-sensitive.
                If sTrunkType <> "LT" Then
                    TextString = TBS(i).ICall
                Else
                    TextString = "---"
                End If
                align = 2
                buf.Append("<td class=""td" & CStr(align) & """>" & TextString & "</td>" & vbCr)
                TextString = TBS(i).Delay
                align = 2
                buf.Append("<td class=""td" & CStr(align) & """>" & TextString & "</td>" & vbCr)
                TextString = ToBoolString(TBS(i).Record)
                align = 2
                buf.Append("<td class=""td" & CStr(align) & """>" & TextString & "</td>" & vbCr)
                If sTrunkType.Contains("EDACS") = False AndAlso sTrunkType <> "LT" Then
                    TextString = ToBoolString(TBS(i).Sbit)
                Else
                    TextString = "---"
                End If
                align = 2
                buf.Append("<td class=""td" & CStr(align) & """>" & TextString & "</td>" & vbCr)
                If sTrunkType.Contains("EDACS") = False AndAlso sTrunkType <> "LT" Then
                    TextString = ToBoolString(TBS(i).EndCode)
                Else
                    TextString = "---"
                End If
                align = 2
                buf.Append("<td class=""td" & CStr(align) & """>" & TextString & "</td>" & vbCr)
                If sTrunkType.Contains("EDACS") Then
                    TextString = ToBoolString(TBS(i).AFS)
                Else
                    TextString = "---"
                End If
                align = 2
                buf.Append("<td class=""td" & CStr(align) & """>" & TextString & "</td>" & vbCr)
                If sTrunkType.Contains("EDACS") Then
                    TextString = ToBoolString(TBS(i).Emergency)
                Else
                    TextString = "---"
                End If
                align = 2
                buf.Append("<td class=""td" & CStr(align) & """>" & TextString & "</td>" & vbCr)
                TextString = ToBoolString(TBS(i).ActivityID)
                align = 2
                buf.Append("<td class=""td" & CStr(align) & """>" & TextString & "</td>" & vbCr)
                If sTrunkType.Contains("EDACS") = False AndAlso Not sTrunkType.Contains("VHF") AndAlso Not sTrunkType.Contains("UHF") AndAlso sTrunkType <> "LT" Then
                    TextString = TBS(i).CCPlan
                Else
                    TextString = "---"
                End If
                align = 2
                buf.Append("<td class=""td" & CStr(align) & """>" & TextString & "</td>" & vbCr)
                Dim FleetMapString As String = String.Empty
                ' The cell shows the map name. A name equal to CUSTOM, in any case, puts the
                ' GetFleetMap breakdown into FleetMapString for a separate row below instead of
                ' into this cell.
                If sTrunkType.Contains("TYPE 1") Then
                    TextString = TBS(i).FleetMap
                    If TextString = "CUSTOM" Then FleetMapString = GetFleetMap(TBS(i).BlockSize1 + TBS(i).BlockSize2 + TBS(i).BlockSize3 + TBS(i).BlockSize4 + TBS(i).BlockSize5 + TBS(i).BlockSize6 + TBS(i).BlockSize7 + TBS(i).BlockSize8)
                Else
                    TextString = "---"
                End If
                align = 2
                buf.Append("<td class=""td" & CStr(align) & """>" & TextString & "</td>" & vbCr)
                buf.Append("</tr>" & vbCr)
                ' Twelve empty cells push the breakdown into the 13th column, under the Fleet Map
                ' header.
                If FleetMapString <> String.Empty Then
                    buf.Append("<tr>" & vbCr)
                    buf.Append("<td></td>" & vbCr)
                    buf.Append("<td></td>" & vbCr)
                    buf.Append("<td></td>" & vbCr)
                    buf.Append("<td></td>" & vbCr)
                    buf.Append("<td></td>" & vbCr)
                    buf.Append("<td></td>" & vbCr)
                    buf.Append("<td></td>" & vbCr)
                    buf.Append("<td></td>" & vbCr)
                    buf.Append("<td></td>" & vbCr)
                    buf.Append("<td></td>" & vbCr)
                    buf.Append("<td></td>" & vbCr)
                    buf.Append("<td></td>" & vbCr)
                    buf.Append("" & vbCr)
                    buf.Append("<td>" & FleetMapString & "</td>" & vbCr)
                    buf.Append("</tr>" & vbCr)
                End If

                ' The band plan is a nested table inside one cell that spans 11 columns after two
                ' filler cells, again 13 in all. VHF and UHF types show three plans. CUSTOM types
                ' show six, split into two pairs of label and value rows.
                If sTrunkType.Contains("VHF") OrElse sTrunkType.Contains("UHF") Then
                    buf.Append("<tr>" & vbCr)
                    buf.Append("<td class=""td3"">&nbsp;</td>" & vbCr)
                    buf.Append("<td>&nbsp;</td>" & vbCr)
                    buf.Append("<td class=""td1"" colspan=""11"">" & vbCr)
                    buf.Append("<table class=""tablestyle1"" cellspacing=""0"" cellpadding=""1"">" & vbCr)
                    buf.Append("<tr>" & vbCr)
                    buf.Append("<th class=""th3"">Band Plan</th>" & vbCr)
                    buf.Append("</tr>" & vbCr)
                    buf.Append("<tr>" & vbCr)
                    buf.Append("<td>BP1 Lower Freq.&nbsp;</td>" & vbCr)
                    buf.Append("<td>BP1 Spacing&nbsp;</td>" & vbCr)
                    buf.Append("<td>BP1 Offset&nbsp;</td>" & vbCr)
                    buf.Append("<td>BP2 Lower Freq.&nbsp;</td>" & vbCr)
                    buf.Append("<td>BP2 Spacing&nbsp;</td>" & vbCr)
                    buf.Append("<td>BP2 Offset&nbsp;</td>" & vbCr)
                    buf.Append("<td>BP3 Lower Freq.&nbsp;</td>" & vbCr)
                    buf.Append("<td>BP3 Spacing&nbsp;</td>" & vbCr)
                    buf.Append("<td>BP3 Offset&nbsp;</td>" & vbCr)
                    buf.Append("</tr>" & vbCr)
                    buf.Append("<tr>" & vbCr)
                    buf.Append("<td class=""td2"">" & TBS(i).BaseFreq1 & "</td>" & vbCr)
                    buf.Append("<td class=""td2"">" & TBS(i).SpaceFreq1 & "</td>" & vbCr)
                    buf.Append("<td class=""td2"">" & TBS(i).OffsetChan1 & "</td>" & vbCr)
                    buf.Append("<td class=""td2"">" & TBS(i).BaseFreq2 & "</td>" & vbCr)
                    buf.Append("<td class=""td2"">" & TBS(i).SpaceFreq2 & "</td>" & vbCr)
                    buf.Append("<td class=""td2"">" & TBS(i).OffsetChan2 & "</td>" & vbCr)
                    buf.Append("<td class=""td2"">" & TBS(i).BaseFreq3 & "</td>" & vbCr)
                    buf.Append("<td class=""td2"">" & TBS(i).SpaceFreq3 & "</td>" & vbCr)
                    buf.Append("<td class=""td2"">" & TBS(i).OffsetChan3 & "</td>" & vbCr)
                    buf.Append("</tr>" & vbCr)
                    buf.Append("</table>" & vbCr)
                    buf.Append("</td>" & vbCr)
                    buf.Append("</tr>" & vbCr)
                ElseIf sTrunkType.Contains("CUSTOM") Then
                    buf.Append("<tr>" & vbCr)
                    buf.Append("<td class=""td3"">&nbsp;</td>" & vbCr)
                    buf.Append("<td>&nbsp;</td>" & vbCr)
                    buf.Append("<td class=""td1"" colspan=""11"">" & vbCr)
                    buf.Append("<table class=""tablestyle1"" cellspacing=""0"" cellpadding=""1"">" & vbCr)
                    buf.Append("<tr>" & vbCr)
                    buf.Append("<th class=""th3"">Band Plan</th>" & vbCr)
                    buf.Append("</tr>" & vbCr)
                    buf.Append("<tr>" & vbCr)
                    buf.Append("<td>BP1 Lower Freq.&nbsp;</td>" & vbCr)
                    buf.Append("<td>BP1 Upper Freq.&nbsp;</td>" & vbCr)
                    buf.Append("<td>BP1 Spacing&nbsp;</td>" & vbCr)
                    buf.Append("<td>BP1 Offset&nbsp;</td>" & vbCr)
                    buf.Append("<td>BP2 Lower Freq.&nbsp;</td>" & vbCr)
                    buf.Append("<td>BP2 Upper Freq.&nbsp;</td>" & vbCr)
                    buf.Append("<td>BP2 Spacing&nbsp;</td>" & vbCr)
                    buf.Append("<td>BP2 Offset&nbsp;</td>" & vbCr)
                    buf.Append("<td>BP3 Lower Freq.&nbsp;</td>" & vbCr)
                    buf.Append("<td>BP3 Upper Freq.&nbsp;</td>" & vbCr)
                    buf.Append("<td>BP3 Spacing&nbsp;</td>" & vbCr)
                    buf.Append("<td>BP3 Offset&nbsp;</td>" & vbCr)
                    buf.Append("</tr>" & vbCr)
                    buf.Append("<tr>" & vbCr)
                    buf.Append("<td class=""td2"">" & TBS(i).BaseFreq1 & "</td>" & vbCr)
                    buf.Append("<td class=""td2"">" & TBS(i).UpperFreq1 & "</td>" & vbCr)
                    buf.Append("<td class=""td2"">" & TBS(i).SpaceFreq1 & "</td>" & vbCr)
                    buf.Append("<td class=""td2"">" & TBS(i).OffsetChan1 & "</td>" & vbCr)
                    buf.Append("<td class=""td2"">" & TBS(i).BaseFreq2 & "</td>" & vbCr)
                    buf.Append("<td class=""td2"">" & TBS(i).UpperFreq2 & "</td>" & vbCr)
                    buf.Append("<td class=""td2"">" & TBS(i).SpaceFreq2 & "</td>" & vbCr)
                    buf.Append("<td class=""td2"">" & TBS(i).OffsetChan2 & "</td>" & vbCr)
                    buf.Append("<td class=""td2"">" & TBS(i).BaseFreq3 & "</td>" & vbCr)
                    buf.Append("<td class=""td2"">" & TBS(i).UpperFreq3 & "</td>" & vbCr)
                    buf.Append("<td class=""td2"">" & TBS(i).SpaceFreq3 & "</td>" & vbCr)
                    buf.Append("<td class=""td2"">" & TBS(i).OffsetChan3 & "</td>" & vbCr)
                    buf.Append("</tr>" & vbCr)
                    buf.Append("<tr>" & vbCr)
                    buf.Append("<td>BP4 Lower Freq.&nbsp;</td>" & vbCr)
                    buf.Append("<td>BP4 Upper Freq.&nbsp;</td>" & vbCr)
                    buf.Append("<td>BP4 Spacing&nbsp;</td>" & vbCr)
                    buf.Append("<td>BP4 Offset&nbsp;</td>" & vbCr)
                    buf.Append("<td>BP5 Lower Freq.&nbsp;</td>" & vbCr)
                    buf.Append("<td>BP5 Upper Freq.&nbsp;</td>" & vbCr)
                    buf.Append("<td>BP5 Spacing&nbsp;</td>" & vbCr)
                    buf.Append("<td>BP5 Offset&nbsp;</td>" & vbCr)
                    buf.Append("<td>BP6 Lower Freq.&nbsp;</td>" & vbCr)
                    buf.Append("<td>BP6 Upper Freq.&nbsp;</td>" & vbCr)
                    buf.Append("<td>BP6 Spacing&nbsp;</td>" & vbCr)
                    buf.Append("<td>BP6 Offset&nbsp;</td>" & vbCr)
                    buf.Append("</tr>" & vbCr)
                    buf.Append("<tr>" & vbCr)
                    buf.Append("<td class=""td2"">" & TBS(i).BaseFreq4 & "</td>" & vbCr)
                    buf.Append("<td class=""td2"">" & TBS(i).UpperFreq4 & "</td>" & vbCr)
                    buf.Append("<td class=""td2"">" & TBS(i).SpaceFreq4 & "</td>" & vbCr)
                    buf.Append("<td class=""td2"">" & TBS(i).OffsetChan4 & "</td>" & vbCr)
                    buf.Append("<td class=""td2"">" & TBS(i).BaseFreq5 & "</td>" & vbCr)
                    buf.Append("<td class=""td2"">" & TBS(i).UpperFreq5 & "</td>" & vbCr)
                    buf.Append("<td class=""td2"">" & TBS(i).SpaceFreq5 & "</td>" & vbCr)
                    buf.Append("<td class=""td2"">" & TBS(i).OffsetChan5 & "</td>" & vbCr)
                    buf.Append("<td class=""td2"">" & TBS(i).BaseFreq6 & "</td>" & vbCr)
                    buf.Append("<td class=""td2"">" & TBS(i).UpperFreq6 & "</td>" & vbCr)
                    buf.Append("<td class=""td2"">" & TBS(i).SpaceFreq6 & "</td>" & vbCr)
                    buf.Append("<td class=""td2"">" & TBS(i).OffsetChan6 & "</td>" & vbCr)
                    buf.Append("</tr>" & vbCr)
                    buf.Append("</table>" & vbCr)
                    buf.Append("</td>" & vbCr)
                    buf.Append("</tr>" & vbCr)
                End If
            Next i
            buf.Append("</table>" & vbCr)
            buf.Append("<hr class=""hr1""><br>" & vbCr)
        End If

        If CheckBox6.Checked = True Then
            buf.Append("<span class=""fontsize14""><font color=""#0000FF""><b>Trunk List</b></font></span><br><br>" & vbCr)
            buf.Append("<table class=""tablestyle1"" cellspacing=""0"" cellpadding=""1"">" & vbCr)
            buf.Append("<tr>" & vbCr)
            buf.Append("<th class=""th5"">Bank - List - Item</th>" & vbCr)
            buf.Append("<th class=""th3"">&nbsp;&nbsp;&nbsp;</th>" & vbCr)
            buf.Append("<th class=""th2"">Talk Group ID&nbsp;</th>" & vbCr)
            buf.Append("<th class=""th2"">Text Tag&nbsp;</th>" & vbCr)
            buf.Append("<th class=""th2"">Beep&nbsp;</th>" & vbCr)
            buf.Append("<th class=""th2"">Record&nbsp;</th>" & vbCr)
            buf.Append("<th class=""th2"">List Text Tag&nbsp;</th>" & vbCr)
            buf.Append("</tr>" & vbCr)
            ' Rows use the same position-to-row mapping as the CSV trunk list: position p reads
            ' row p - 1.
            For i = StartingTrunk - 1 To EndingTrunk - 1
                buf.Append("<tr>" & vbCr)
                For j = 0 To 5
                    Temp = GDVTrunkListBank_A.Table.Rows.Item(i).ItemArray(j)
                    TextString = String.Empty
                    align = 2
                    Select Case j
                        Case 0
                            ' Column 0 is shown through ConvertNumbertoX_Y_Z of the 0-based
                            ' number, under the Bank - List - Item header, and is followed by the
                            ' spacer cell.
                            TextString = ConvertNumbertoX_Y_Z((Val(Temp) - 1)) & "<td></td>"
                        Case 1
                            TextString = CStr(Temp)
                        Case 2
                            ' Text tag columns are HTML-encoded and left-aligned. The talk group
                            ' ID and the flags are centered.
                            TextString = System.Web.HttpUtility.HtmlEncode(CStr(Temp))
                            align = 1
                        Case 3, 4
                            TextString = ToBoolString(Temp)
                        Case 5
                            TextString = System.Web.HttpUtility.HtmlEncode(CStr(Temp))
                            align = 1
                    End Select
                    buf.Append("<td class=""td" & CStr(align) & """>" & TextString & "</td>" & vbCr)
                Next j
                buf.Append("</tr>" & vbCr)
            Next i
            buf.Append("</table>" & vbCr)
            buf.Append("<hr class=""hr1""><br>" & vbCr)
        End If

        buf.Append("</body>" & vbCr)
        buf.Append("</html>" & vbCr)

        Return buf.ToString
    End Function

    ''' <summary>
    ''' Reads the first eight characters of the argument, one per block B0 to B7, and spells each
    ''' out as " Bn = value" with uppercase A to F replaced by 10 to 15. For "12A0B3F0" it returns "
    ''' B0 = 1 B1 = 2 B2 = 10 B3 = 0 B4 = 11 B5 = 3 B6 = 15 B7 = 0". String.Replace is
    ''' case-sensitive, so lowercase letters pass through unchanged. Positions past the end of a
    ''' shorter argument give an empty value, because Mid returns an empty string there.
    ''' </summary>
    Private Function GetFleetMap(ByVal instr As String) As String
        Dim FleetMap As String = String.Empty
        ' Each Replace works on a single character, so once one letter has become digits, no later
        ' Replace in the chain can match it again.
        FleetMap &= " B0 = " & Mid(instr, 1, 1).Replace("A", "10").Replace("B", "11").Replace("C", "12").Replace("D", "13").Replace("E", "14").Replace("F", "15")
        FleetMap &= " B1 = " & Mid(instr, 2, 1).Replace("A", "10").Replace("B", "11").Replace("C", "12").Replace("D", "13").Replace("E", "14").Replace("F", "15")
        FleetMap &= " B2 = " & Mid(instr, 3, 1).Replace("A", "10").Replace("B", "11").Replace("C", "12").Replace("D", "13").Replace("E", "14").Replace("F", "15")
        FleetMap &= " B3 = " & Mid(instr, 4, 1).Replace("A", "10").Replace("B", "11").Replace("C", "12").Replace("D", "13").Replace("E", "14").Replace("F", "15")
        FleetMap &= " B4 = " & Mid(instr, 5, 1).Replace("A", "10").Replace("B", "11").Replace("C", "12").Replace("D", "13").Replace("E", "14").Replace("F", "15")
        FleetMap &= " B5 = " & Mid(instr, 6, 1).Replace("A", "10").Replace("B", "11").Replace("C", "12").Replace("D", "13").Replace("E", "14").Replace("F", "15")
        FleetMap &= " B6 = " & Mid(instr, 7, 1).Replace("A", "10").Replace("B", "11").Replace("C", "12").Replace("D", "13").Replace("E", "14").Replace("F", "15")
        FleetMap &= " B7 = " & Mid(instr, 8, 1).Replace("A", "10").Replace("B", "11").Replace("C", "12").Replace("D", "13").Replace("E", "14").Replace("F", "15")
        Return FleetMap
    End Function

End Class
