' Creates a new database with default channel, scan bank, search bank and trunk list rows, and
' merges records from an exported XML file into those tables. During an import, ImportXML1 splits
' the file into a MAIN and a TBS section. It turns each MAIN record into null-separated fields
' with ImportXMLConvert, filters them by the requested ranges, and hands them to ImportPrompt.
' ImportPrompt may ask before overwriting, then calls the per-table import routine. One answer
' variable is passed by reference through every record of one import, so a choice made on a
' channel also covers later scan, search and trunk records. Option Compare Text makes every string
' comparison and InStr search here case-insensitive, so "True" equals "true" and "<main>" equals
' "<MAIN>".
Option Compare Text

Imports System.IO
Imports System.Text
Imports System.Xml

Partial Public Class DynamicDatabase_A
    Inherits System.Windows.Forms.UserControl

#Region "Designer Code"

#End Region


#Region "Database File Creation"

    ''' <summary>
    ''' Appends MaxChannels channel rows, 10 scan banks, 10 search banks and 1100 trunk list items,
    ''' each with default values, then writes the dataset and the TBS data to gsDBFile. The two
    ''' HoldBindings calls bracket all row additions and must stay paired.
    ''' </summary>
    Public Sub CreateDBFile()

        Dim rowNew As DataRow
        Dim i As Integer
        Main.fMain.Cursor = Cursors.WaitCursor
        Me.Cursor = Cursors.WaitCursor
        MyDataGrid_A.HoldBindings(Me, True)

        ' Channels are numbered from 1 in row order; the import code maps record number n to row
        ' index n-1, so this numbering must stay contiguous.
        For i = 1 To Main.MaxChannels
            rowNew = Main.GDVChannels_A.Table.NewRow
            rowNew("Channel") = i
            rowNew("Frequency") = 0
            rowNew("Tone") = "OFF"
            rowNew("Text Tag") = String.Empty
            rowNew("Att") = False
            rowNew("LO") = True
            rowNew("Beep") = False
            rowNew("Record") = False
            rowNew("Trunk") = False
            rowNew("Pri") = False
            rowNew("Delay") = "NONE"
            rowNew("Mode") = "AUTO"
            rowNew("Steps") = "AUTO"
            Main.GDVChannels_A.Table.Rows.Add(rowNew)
        Next

        For i = 1 To 10
            rowNew = Main.GDVScan_A.Table.NewRow
            rowNew("Bank") = i
            rowNew("Text Tag") = String.Empty
            Main.GDVScan_A.Table.Rows.Add(rowNew)
        Next

        For i = 1 To 10
            rowNew = Main.GDVSearch_A.Table.NewRow
            rowNew("Bank") = i
            rowNew("Lower Limit Freq") = 0
            rowNew("Upper Limit Freq") = 0
            rowNew("Text Tag") = String.Empty
            rowNew("Mode") = "AUTO"
            rowNew("Steps") = "AUTO"
            Main.GDVSearch_A.Table.Rows.Add(rowNew)
        Next

        ' Items are numbered 1 to 1100; ImportPrompt passes the same one-based number to
        ' ConvertNumbertoXY when it describes an occupied trunk list slot.
        For i = 1 To 1100
            rowNew = Main.GDVTrunkListBank_A.Table.NewRow
            rowNew("List Item") = i
            rowNew("Talk Group ID") = String.Empty
            rowNew("Text Tag") = String.Empty
            rowNew("Beep") = 0
            rowNew("Record") = 0
            rowNew("List Text Tag") = String.Empty
            Main.GDVTrunkListBank_A.Table.Rows.Add(rowNew)
        Next

        MyDataGrid_A.HoldBindings(Me, False)
        AcceptChanges()

        ' write xml database files
        Try
            ' The main dataset is written first, then WriteXMLTBS writes the TBS range 0 to 9 to
            ' the same file. DBOpen is set only if every step before it succeeds; on an exception
            ' the message is shown and DBOpen keeps its earlier value.
            Main.GDSMain.WriteXml(Main.gsDBFile)
            DefaultTBS()
            WriteXMLTBS(Main.gsDBFile, 0, 9)
            EnableTBS(True)
            If DynTBS_A IsNot Nothing Then DynTBS_A.Updates()
            Main.DBOpen = True
            Main.fMain.StatusBarDatabase()
        Catch ex As Exception
            Common_PS_RF.Message(Me, ex.Message, False)
        End Try

        ' Runs whether or not the write succeeded, since the Catch above handles the error.
        Main.fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow
    End Sub

#End Region


#Region "Prompt for Dup Entry"

    ''' <summary>
    ''' data(0) is the one-based record number, so the target row is data(0)-1. The ByRef type
    ''' carries the user's answer between calls and starts at 0. From the branches: 1 overwrites
    ''' this record and asks again, 3 skips it and asks again, 2 overwrites all without asking, and
    ''' 4 skips all occupied targets without asking. An empty target is imported for any type from 0
    ''' to 4. Any other value returned by the dialog imports nothing from then on.
    ''' </summary>
    Private Sub ImportPrompt(ByVal data() As String, ByRef type As Integer, ByVal from As Integer, ByVal dv As DataView)

        Select Case from
            Case 1
                ' A channel counts as occupied when its stored frequency is above zero.
                If CInt(dv.Table.Rows.Item(data(0) - 1).Item("Frequency")) > 0 Then
                    If type = 0 OrElse type = 1 OrElse type = 3 Then
                        Dim tmpCall As New FrmPrompt
                        tmpCall.type = 11
                        ' data(0) is a string, so VB converts it to a number for the arithmetic;
                        ' the label shows the one-based record number.
                        tmpCall.strlabel1_1 = data(0) - 1 + 1
                        tmpCall.strlabel2_1 = FormatFreq_A(dv.Table.Rows.Item(data(0) - 1).Item("Frequency"))
                        tmpCall.strlabel2_2 = dv.Table.Rows.Item(data(0) - 1).Item("Text Tag")
                        tmpCall.strlabel3_1 = FormatFreq_A(data(1))
                        ' The incoming tag is shown cut to 16 characters and trimmed, the same
                        ' form ImportChannel stores.
                        tmpCall.strlabel3_2 = Mid(data(3), 1, 16).Trim
                        tmpCall.ShowDialog(Me)
                        ' The dialog returns the chosen action through its Tag, and this becomes
                        ' the mode for the rest of the import.
                        type = CType(tmpCall.Tag, Integer)
                        tmpCall.Dispose()
                        tmpCall = Nothing
                        ' Lets the form process pending events after the dialog closes, before the
                        ' next record is handled.
                        Application.DoEvents()
                    End If
                Else
                    If type = 3 OrElse type = 4 Then Call ImportChannel(data)
                End If
                If type = 0 OrElse type = 1 OrElse type = 2 Then Call ImportChannel(data)

            Case 2
                ' A scan bank counts as occupied when its text tag is not blank.
                If Trim(dv.Table.Rows.Item(data(0) - 1).Item("Text Tag")) <> String.Empty Then
                    If type = 0 OrElse type = 1 OrElse type = 3 Then
                        Dim tmpcall As New FrmPrompt
                        tmpcall.type = 12
                        tmpcall.strlabel1_1 = data(0) - 1 + 1
                        tmpcall.strlabel2_1 = dv.Table.Rows.Item(data(0) - 1).Item("Text Tag")
                        tmpcall.strlabel3_1 = Mid(data(1), 1, 16).Trim
                        tmpcall.ShowDialog(Me)
                        type = CType(tmpcall.Tag, Integer)
                        tmpcall.Dispose()
                        tmpcall = Nothing
                        Application.DoEvents()
                    End If
                Else
                    If type = 3 OrElse type = 4 Then Call ImportScan(data)
                End If
                If type = 0 OrElse type = 1 OrElse type = 2 Then Call ImportScan(data)

            Case 3
                ' A search bank counts as occupied when its lower limit frequency is above zero.
                If CInt(dv.Table.Rows.Item(data(0) - 1).Item("Lower Limit Freq")) > 0 Then
                    If type = 0 OrElse type = 1 OrElse type = 3 Then
                        Dim tmpCall As New FrmPrompt
                        tmpCall.type = 13
                        tmpCall.strlabel1_1 = data(0) - 1 + 1
                        tmpCall.strlabel2_1 = FormatFreq_A(dv.Table.Rows.Item(data(0) - 1).Item("Lower Limit Freq"))
                        tmpCall.strlabel2_2 = FormatFreq_A(dv.Table.Rows.Item(data(0) - 1).Item("Upper Limit Freq"))
                        tmpCall.strlabel2_3 = dv.Table.Rows.Item(data(0) - 1).Item("Text Tag")
                        tmpCall.strlabel3_1 = FormatFreq_A(data(1))
                        tmpCall.strlabel3_2 = FormatFreq_A(data(2))
                        tmpCall.strlabel3_3 = Mid(data(3), 1, 16).Trim
                        tmpCall.ShowDialog(Me)
                        type = CType(tmpCall.Tag, Integer)
                        tmpCall.Dispose()
                        tmpCall = Nothing
                        Application.DoEvents()
                    End If
                Else
                    If type = 3 OrElse type = 4 Then Call ImportSearch(data)
                End If
                If type = 0 OrElse type = 1 OrElse type = 2 Then Call ImportSearch(data)

            Case 4
                ' A trunk list item counts as occupied when its Talk Group ID is not blank.
                If Trim(dv.Table.Rows.Item(data(0) - 1).Item("Talk Group ID")) <> String.Empty Then
                    If type = 0 OrElse type = 1 OrElse type = 3 Then
                        Dim tmpcall As New FrmPrompt
                        tmpcall.type = 14
                        tmpcall.strlabel1_1 = data(0) - 1 + 1
                        tmpcall.strlabel1_2 = ConvertNumbertoXY(data(0) - 1 + 1)
                        tmpcall.strlabel2_1 = dv.Table.Rows.Item(data(0) - 1).Item("Talk Group ID")
                        tmpcall.strlabel2_2 = dv.Table.Rows.Item(data(0) - 1).Item("Text Tag")
                        tmpcall.strlabel3_1 = data(1)
                        tmpcall.strlabel3_2 = Mid(data(2), 1, 16).Trim
                        tmpcall.ShowDialog(Me)
                        type = CType(tmpcall.Tag, Integer)
                        tmpcall.Dispose()
                        tmpcall = Nothing
                        Application.DoEvents()
                    End If
                Else
                    If type = 3 OrElse type = 4 Then Call ImportTrunk(data)
                End If
                If type = 0 OrElse type = 1 OrElse type = 2 Then Call ImportTrunk(data)
        End Select
    End Sub

#End Region


#Region "Refresh"

    ''' <summary>
    ''' Redraws every grid so the values written by the import routines appear; ImportXML1 calls it
    ''' last.
    ''' </summary>
    Private Sub DataGridRefresh()
        DataGrid11.Refresh()
        DataGrid12.Refresh()
        DataGrid13.Refresh()
        DataGrid14.Refresh()
        DataGrid15.Refresh()
        DataGrid16.Refresh()
        DataGrid17.Refresh()
        DataGrid18.Refresh()
        DataGrid19.Refresh()
        DataGrid20.Refresh()
        DataGrid21.Refresh()
        DataGrid2.Refresh()
        DataGrid3.Refresh()
        DataGrid31.Refresh()
        DataGrid32.Refresh()
        DataGrid33.Refresh()
        DataGrid34.Refresh()
        DataGrid35.Refresh()
        DataGrid36.Refresh()
        DataGrid37.Refresh()
        DataGrid38.Refresh()
        DataGrid39.Refresh()
        DataGrid40.Refresh()
        DataGrid41.Refresh()
    End Sub

#End Region


#Region "Import XML"

    ''' <summary>
    ''' From how strarray is used: (0) and (1) bound the channel numbers inclusively, and (2) must
    ''' be "SCAN" and (3) must be "SEARCH" to import those banks. (4) and (5) bound the trunk list
    ''' items, and (6) and (7) are the one-based TBS range. On Error Resume Next lets the import
    ''' continue past a failing statement instead of stopping.
    ''' </summary>
    Private Sub ImportXML1(filename As String, strarray() As String)

        On Error Resume Next

        Dim Line As String
        Dim sr As StreamReader
        Dim csvarray() As String
        Dim typesub As Integer, type As Integer
        Dim sbmain As New StringBuilder
        Dim sbTBS As New StringBuilder
        Dim processing As Integer

        ' The first pass collects the MAIN lines and the TBS lines into separate buffers. Each
        ' marker must be alone on its line; the marker line itself is kept, and lines before the
        ' first marker are dropped.
        sr = New StreamReader(filename)
        Do
            Line = sr.ReadLine
            If Line Is Nothing Then
                Exit Do
            Else
                Select Case Line
                    Case "<MAIN>"
                        processing = 1
                    Case "<TBS>"
                        processing = 2
                End Select

                If processing = 1 Then
                    sbmain.Append(Line & vbCrLf)
                ElseIf processing = 2 Then
                    sbTBS.Append(Line & vbCrLf)
                End If
            End If
        Loop
        If sr IsNot Nothing Then
            sr.Dispose()
        End If

        ' The second pass parses only the MAIN text as XML; the TBS text goes to ReadTBS below.
        Dim xmlmain As New XmlTextReader(New StringReader(sbmain.ToString))

        Do While (xmlmain.Read())
            If xmlmain.IsStartElement() Then
                ' DataSet.WriteXml encodes spaces in table names as _x0020_, so the names are
                ' decoded before they are matched against "SCAN BANKS" and the other labels.
                Select Case xmlmain.Name.Replace("_x0020_", " ")
                    Case "CHANNELS"
                        If strarray(0) <> String.Empty AndAlso strarray(1) <> String.Empty Then
                            ' ReadInnerXml returns the record's child tags as text and moves the
                            ' reader past the record's end tag.
                            Line = ImportXMLConvert(xmlmain.ReadInnerXml, 1)
                            If Line Is Nothing Then
                                Continue Do
                            Else
                                csvarray = Nothing
                                ' Splitting on the null character gives the fields in the order
                                ' ImportXMLConvert lists the tags, with the record number in
                                ' csvarray(0).
                                csvarray = Line.Split(ControlChars.NullChar)
                                If csvarray IsNot Nothing AndAlso csvarray(0) <> String.Empty Then
                                    ' Keeps only channels inside the requested inclusive range;
                                    ' for example, with "1" to "50", record 51 is skipped. The
                                    ' next test then keeps data(0)-1 inside the table's rows.
                                    If Int(csvarray(0)) >= Int(strarray(0)) AndAlso Int(csvarray(0)) <= strarray(1) Then
                                        If Int(csvarray(0)) > 0 AndAlso Int(csvarray(0)) <= Main.GDVChannels_A.Table.Rows.Count Then
                                            ImportPrompt(csvarray, type, 1, Main.GDVChannels_A)
                                        End If
                                    End If
                                End If
                            End If
                        End If

                    Case "SCAN BANKS"
                        If strarray(2) = "SCAN" Then
                            Line = ImportXMLConvert(xmlmain.ReadInnerXml, 2)
                            If Line Is Nothing Then
                                Continue Do
                            Else
                                csvarray = Nothing
                                csvarray = Line.Split(ControlChars.NullChar)
                                If csvarray IsNot Nothing AndAlso csvarray(0) <> String.Empty Then
                                    ' Scan banks are not range-filtered; only the bounds check
                                    ' against the table's row count applies.
                                    If Int(csvarray(0)) > 0 AndAlso Int(csvarray(0)) <= Main.GDVScan_A.Table.Rows.Count Then
                                        ImportPrompt(csvarray, type, 2, Main.GDVScan_A)
                                    End If
                                End If
                            End If
                        End If

                    Case "SEARCH BANKS"
                        If strarray(3) = "SEARCH" Then
                            Line = ImportXMLConvert(xmlmain.ReadInnerXml, 3)
                            If Line Is Nothing Then
                                Continue Do
                            Else
                                csvarray = Nothing
                                csvarray = Line.Split(ControlChars.NullChar)
                                If csvarray IsNot Nothing AndAlso csvarray(0) <> String.Empty Then
                                    If Int(csvarray(0)) > 0 AndAlso Int(csvarray(0)) <= Main.GDVSearch_A.Table.Rows.Count Then
                                        ImportPrompt(csvarray, type, 3, Main.GDVSearch_A)
                                    End If
                                End If
                            End If
                        End If

                    Case "TRUNK LIST"
                        If strarray(4) <> String.Empty AndAlso strarray(5) <> String.Empty Then
                            Line = ImportXMLConvert(xmlmain.ReadInnerXml, 4)
                            If Line Is Nothing Then
                                Continue Do
                            Else
                                csvarray = Nothing
                                csvarray = Line.Split(ControlChars.NullChar)
                                If csvarray IsNot Nothing AndAlso csvarray(0) <> String.Empty Then
                                    ' Same inclusive range test as for channels, using strarray(4)
                                    ' and strarray(5).
                                    If Int(csvarray(0)) >= Int(strarray(4)) AndAlso Int(csvarray(0)) <= strarray(5) Then
                                        If Int(csvarray(0)) > 0 AndAlso Int(csvarray(0)) <= Main.GDVTrunkListBank_A.Table.Rows.Count Then
                                            ImportPrompt(csvarray, type, 4, Main.GDVTrunkListBank_A)
                                        End If
                                    End If
                                End If
                            End If
                        End If
                End Select
            End If
        Loop

        xmlmain.Close()

        ' Converts the one-based TBS range to zero-based; for example, "1" to "10" becomes 0 to 9,
        ' the range CreateDBFile writes.
        ReadTBS(sbTBS, CInt(strarray(6)) - 1, CInt(strarray(7)) - 1)

        DataGridRefresh()

    End Sub

    ''' <summary>
    ''' Turns one record's inner XML into a line joined by null characters with one field per tag,
    ''' in the fixed order below. A missing tag yields an empty field, so the field count never
    ''' changes: the import routines index Data(0) to Data(12) for channels. Values cannot hold
    ''' null characters, which XML does not allow, so the caller's split on them is safe.
    ''' </summary>
    Private Function ImportXMLConvert(instr1 As String, type As Integer) As String

        Dim itempos1 As Integer, itempos2 As Integer
        Dim strarray() As String = Nothing
        Dim item As String
        Dim strout As String = String.Empty

        ' Decoding _x0020_ lets a stored tag such as "<Text_x0020_Tag>" match "<Text Tag>".
        ' Removing CRLF also strips line breaks inside values.
        instr1 = instr1.Replace("_x0020_", " ").Replace(vbCrLf, "")

        ' A record with no content returns Nothing, and the caller then moves to the next element.
        If instr1.Trim = String.Empty Then Return Nothing

        Select Case type
            Case 1
                strarray = New String() {"<Channel>", "<Frequency>", "<Tone>", "<Text Tag>", "<Att>", "<LO>", "<Beep>", "<Record>", "<Trunk>", "<Pri>", "<Delay>", "<Mode>", "<Steps>"}
            Case 2
                strarray = New String() {"<Bank>", "<Text Tag>"}
            Case 3
                strarray = New String() {"<Bank>", "<Lower Limit Freq>", "<Upper Limit Freq>", "<Text Tag>", "<Mode>", "<Steps>"}
            Case 4
                strarray = New String() {"<List Item>", "<Talk Group ID>", "<Text Tag>", "<Beep>", "<Record>", "<List Text Tag>"}
        End Select

        For Each item In strarray
            ' InStr is one-based and returns 0 when absent; only the first occurrence of each tag
            ' is used. Inserting "/" after "<" builds the closing tag, so "<Tone>" becomes
            ' "</Tone>".
            itempos1 = InStr(instr1, item)
            itempos2 = 0
            If itempos1 > 0 Then itempos2 = InStr(instr1, item.Insert(1, "/"))

            ' Example: in "<Tone>67.0</Tone>", the opening tag is at 1 and the closing tag at 11,
            ' so Mid starts at 1+6=7 and takes 11-1-6=4 characters, giving "67.0". HtmlDecode then
            ' turns entities such as &amp; back into characters. A self-closing tag such as "<Tone
            ' />" has no match and yields an empty field.
            If itempos2 > 0 Then
                strout &= System.Net.WebUtility.HtmlDecode(Mid(instr1, itempos1 + item.Length, itempos2 - itempos1 - item.Length)) & ControlChars.NullChar
            Else
                strout &= ControlChars.NullChar
            End If
        Next
        ' Drops the trailing separator added after the last field.
        Return strout.Remove(strout.Length - 1, 1)
    End Function

#End Region


#Region "Import Data"

    ''' <summary>
    ''' Overwrites every column of row data(0)-1 from fields 1 to 12. A blank field resets the
    ''' column to the same default CreateDBFile uses, except LO, which becomes False here but starts
    ''' as True in a new database.
    ''' </summary>
    Private Sub ImportChannel(ByVal data() As String)

        If data(1).Trim <> String.Empty Then
            ' The frequency is stored in the form FormatFreq_A returns, not as the raw text from
            ' the file.
            Main.GDVChannels_A.Table.Rows(data(0) - 1).Item("Frequency") = FormatFreq_A(data(1))
        Else
            Main.GDVChannels_A.Table.Rows(data(0) - 1).Item("Frequency") = 0
        End If
        If data(2).Trim <> String.Empty Then
            Main.GDVChannels_A.Table.Rows(data(0) - 1).Item("Tone") = ImportValidationTone_A(data(2))
        Else
            Main.GDVChannels_A.Table.Rows(data(0) - 1).Item("Tone") = "OFF"
        End If
        If data(3).Trim <> String.Empty Then
            ' The tag is cut to its first 16 characters and then trimmed, so trailing spaces left
            ' by the cut are removed.
            Main.GDVChannels_A.Table.Rows(data(0) - 1).Item("Text Tag") = Mid(data(3), 1, 16).Trim
        Else
            Main.GDVChannels_A.Table.Rows(data(0) - 1).Item("Text Tag") = String.Empty
        End If
        ' Only text equal to "true" after trimming, in any letter case, sets the flag; anything
        ' else, such as "1" or "yes", stores False.
        If data(4).Trim <> String.Empty AndAlso data(4).Trim() = "true" Then
            Main.GDVChannels_A.Table.Rows(data(0) - 1).Item("Att") = True
        Else
            Main.GDVChannels_A.Table.Rows(data(0) - 1).Item("Att") = False
        End If
        If data(5).Trim <> String.Empty AndAlso data(5).Trim() = "true" Then
            Main.GDVChannels_A.Table.Rows(data(0) - 1).Item("LO") = True
        Else
            Main.GDVChannels_A.Table.Rows(data(0) - 1).Item("LO") = False
        End If
        If data(6).Trim <> String.Empty AndAlso data(6).Trim() = "true" Then
            Main.GDVChannels_A.Table.Rows(data(0) - 1).Item("Beep") = True
        Else
            Main.GDVChannels_A.Table.Rows(data(0) - 1).Item("Beep") = False
        End If
        If data(7).Trim <> String.Empty AndAlso data(7).Trim() = "true" Then
            Main.GDVChannels_A.Table.Rows(data(0) - 1).Item("Record") = True
        Else
            Main.GDVChannels_A.Table.Rows(data(0) - 1).Item("Record") = False
        End If
        If data(8).Trim <> String.Empty AndAlso data(8).Trim() = "true" Then
            Main.GDVChannels_A.Table.Rows(data(0) - 1).Item("Trunk") = True
        Else
            Main.GDVChannels_A.Table.Rows(data(0) - 1).Item("Trunk") = False
        End If
        If data(9).Trim <> String.Empty AndAlso data(9).Trim() = "true" Then
            Main.GDVChannels_A.Table.Rows(data(0) - 1).Item("Pri") = True
        Else
            Main.GDVChannels_A.Table.Rows(data(0) - 1).Item("Pri") = False
        End If
        ' Delay, Mode and Steps pass through their validation functions; blanks get NONE, AUTO and
        ' AUTO.
        If data(10).Trim <> String.Empty Then
            Main.GDVChannels_A.Table.Rows(data(0) - 1).Item("Delay") = ImportValidationDelay(data(10))
        Else
            Main.GDVChannels_A.Table.Rows(data(0) - 1).Item("Delay") = "NONE"
        End If
        If data(11).Trim <> String.Empty Then
            Main.GDVChannels_A.Table.Rows(data(0) - 1).Item("Mode") = ImportValidationMode(data(11))
        Else
            Main.GDVChannels_A.Table.Rows(data(0) - 1).Item("Mode") = "AUTO"
        End If
        If data(12).Trim <> String.Empty Then
            Main.GDVChannels_A.Table.Rows(data(0) - 1).Item("Steps") = ImportValidationSteps(data(12))
        Else
            Main.GDVChannels_A.Table.Rows(data(0) - 1).Item("Steps") = "AUTO"
        End If

    End Sub

    ''' <summary>
    ''' Changes only the bank's text tag, cut to 16 characters and trimmed. It indexes the DataView
    ''' itself with data(0)-1 rather than its Table's Rows.
    ''' </summary>
    Private Sub ImportScan(ByVal data() As String)

        If data(1).Trim <> String.Empty Then
            Main.GDVScan_A(data(0) - 1).Item("Text Tag") = Mid(data(1), 1, 16).Trim
        Else
            Main.GDVScan_A(data(0) - 1).Item("Text Tag") = String.Empty
        End If

    End Sub

#End Region

End Class
