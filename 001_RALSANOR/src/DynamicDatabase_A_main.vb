' Loads and saves a scanner database file made of two sections, each starting with a marker line:
' an XML dataset under "<MAIN>" and per-bank trunk settings under "<TBS>". OpenDBFile reads the
' file line by line into one buffer per section, loads the MAIN buffer into Main.GDSMain, and
' checks table names, row counts and channel count against Main.MaxChannels. Only when those
' checks pass does ReadTBS parse the TBS buffer tag by tag into Main.TBS entries 0 to 9 and record
' a hash of the loaded state. SaveDBFile commits pending edits, writes the dataset, then writes
' the TBS section for the same ten banks. Option Compare Text makes every string comparison here,
' Select Case included, ignore letter case.
Option Compare Text

Imports System.IO
Imports System.Text
Imports System.Xml

Partial Class DynamicDatabase_A
    Inherits System.Windows.Forms.UserControl

#Region "Database Open / Save"

    ''' <summary>
    ''' NoMessages suppresses the message boxes only; every failure path still calls CloseDBFile and
    ''' ClearTblRows so no partly loaded data stays in the tables.
    ''' </summary>
    Public Sub OpenDBFile(Optional ByVal NoMessages As Boolean = False)

        ' A missing file returns silently, even when messages are allowed, and before the cursors
        ' or bindings are touched.
        If Not File.Exists(Main.gsDBFile) Then Exit Sub

        Dim sbMainDS As New StringBuilder
        Dim sbTBSDS As New StringBuilder
        ' Section selector: 0 until the first marker line, so lines before it go into neither
        ' buffer; 1 for MAIN and 2 for TBS.
        Dim iDS As Integer

        Main.fMain.Cursor = Cursors.WaitCursor
        Me.Cursor = Cursors.WaitCursor
        ' DoEvents lets the wait cursor repaint before the load, which can take a while.
        Application.DoEvents()

        Try

            ' Bindings stay held for the whole load; the Finally block releases them on every
            ' path, including the Exit Sub branches inside the Try.
            MyDataGrid_A.HoldBindings(Me, True)
            ' Rows are cleared first so that ReadXml does not add the file's rows to those already
            ' loaded.
            ClearTblRows()

            Dim blnDBOK As Boolean

            Using r As New IO.StreamReader(Main.gsDBFile)

                Dim line As String

                Do
                    line = r.ReadLine()

                    If line IsNot Nothing Then
                        ' A marker must be the whole line, with no leading spaces. The marker line
                        ' is still appended to its buffer below, so "<MAIN>" becomes the root
                        ' element of the dataset XML.
                        Select Case line

                            Case "<MAIN>"
                                iDS = 1

                            Case "<TBS>"
                                iDS = 2

                        End Select

                        If iDS = 1 Then
                            ' Renames TRUNK_x0020_LIST_x0020_BANKS elements to TRUNK_x0020_LIST so
                            ' both spellings load into one table. It also lowercases True/False
                            ' element text to the form XML booleans use. String.Replace is
                            ' case-sensitive regardless of Option Compare.
                            sbMainDS.Append(line.Replace("TRUNK_x0020_LIST_x0020_BANKS", "TRUNK_x0020_LIST").Replace(">False<", ">false<").Replace(">True<", ">true<") + vbNewLine)
                        ElseIf iDS = 2 Then
                            ' TBS lines are kept unchanged; ReadTBS does all decoding of this
                            ' section.
                            sbTBSDS.Append(line + vbNewLine)
                        End If
                    End If

                Loop While line IsNot Nothing
            End Using

            ' InferSchema adds any tables or columns the dataset does not already define.
            ' Malformed XML throws an XmlException, which the first Catch handles.
            Main.GDSMain.ReadXml(New StringReader(sbMainDS.ToString), XmlReadMode.InferSchema)

            'MAIN DATASET BASIC FORMAT CHECK
            '************************************************************************************************
            If UCase(Main.GDSMain.DataSetName) = "MAIN" AndAlso
                           UCase(Main.GDVChannels_A.Table.TableName) = "CHANNELS" AndAlso
                           UCase(Main.GDVScan_A.Table.TableName) = "SCAN BANKS" AndAlso
                           UCase(Main.GDVSearch_A.Table.TableName) = "SEARCH BANKS" AndAlso
                           Main.GDVScan_A.Table.Rows.Count = 10 AndAlso
                           Main.GDVSearch_A.Table.Rows.Count = 10 Then

                ' Set only when the dataset is named MAIN, the three views sit on tables named
                ' CHANNELS, SCAN BANKS and SEARCH BANKS, and scan and search each hold exactly 10
                ' rows.
                blnDBOK = True

            End If
            '************************************************************************************************

            If Not blnDBOK Then 'DB Basic Format Error

                ' Format failure: the tables are emptied again, because ReadXml has already filled
                ' them.
                CloseDBFile()
                ClearTblRows()
                If NoMessages = False Then Message(Me, "Error Retriving Data From" + vbCr + vbCr + Main.gsDBFile + Main.DB_Fav_Msg2, False)
                Exit Sub

            Else 'DB Format OK, Check DB Size

                'DB SIZE CHECK
                '***************************************************************************************
                Dim blnScannerTypeOK As Boolean = False

                ' The file must hold exactly MaxChannels rows, or 50 fewer for 550 and 100 fewer
                ' for 1100. For example, with MaxChannels 550 a 500-row file passes and a 1100-row
                ' file fails. Any other MaxChannels value leaves the flag False, so every file is
                ' rejected.
                If Main.MaxChannels = 550 Then 'DB Channel Size Check

                    If (Main.GDVChannels_A.Table.Rows.Count = Main.MaxChannels OrElse (Main.GDVChannels_A.Table.Rows.Count + 50) = Main.MaxChannels) Then
                        blnScannerTypeOK = True
                    End If

                ElseIf Main.MaxChannels = 1100 Then

                    If (Main.GDVChannels_A.Table.Rows.Count = Main.MaxChannels OrElse (Main.GDVChannels_A.Table.Rows.Count + 100) = Main.MaxChannels) Then
                        blnScannerTypeOK = True
                    End If

                End If
                '***************************************************************************************

                If Not blnScannerTypeOK Then 'Wrong file size
                    CloseDBFile()
                    ClearTblRows()
                    'DB File Size Does Not Match Scanner Size
                    If NoMessages = False Then Message(Me, "Can Not Open This Database File:" + vbCr + vbCr + Main.gsDBFile + vbCr + vbCr + "Database Appears To Be For Another Scanner Type." + Main.DB_Fav_Msg2, False)
                    Exit Sub
                Else ' ALL GOOD DATABASE OPEN
                    ' TBS banks are parsed only after the dataset passes both checks, so a
                    ' rejected file never overwrites Main.TBS.
                    ReadTBS(sbTBSDS, 0, 9)

                    'DB CHECKS OUT, CONTINUE OPENING DATABASE
                    '********************************************************************

                    Me.AcceptChanges()
                    Me.ReSize1()
                    ' DBOpen becomes True only here; the Catch blocks set it False, but the two
                    ' rejection branches leave it as it was.
                    Main.DBOpen = True
                    Main.fMain.StatusBarDatabase()
                End If

            End If

        Catch ex As XmlException

            ' Raised by ReadXml on malformed XML; unlike the other failure messages, this one
            ' omits DB_Fav_Msg2.
            CloseDBFile()
            ClearTblRows()
            Main.DBOpen = False
            If NoMessages = False Then Message(Me, "Error Retriving Data From" + vbCr + vbCr + Main.gsDBFile, False)
        Catch ex As Exception
            ' Catches any other failure, including conversion errors thrown by CInt or CBool
            ' inside ReadTBS, because that call runs inside this Try.
            CloseDBFile()
            ClearTblRows()
            Main.DBOpen = False
            If NoMessages = False Then Message(Me, "Error Retriving Data From" + vbCr + vbCr + Main.gsDBFile + Main.DB_Fav_Msg2, False)
        Finally
            ' Runs after every exit from the Try, so the grid bindings and cursors are restored
            ' even after an early Exit Sub.
            MyDataGrid_A.HoldBindings(Me, False)
            Main.fMain.Cursor = Cursors.Arrow
            Me.Cursor = Cursors.Arrow
        End Try

    End Sub

    ''' <summary>
    ''' Parses the TBS text line by line as "&lt;Tag&gt;value&lt;/Tag&gt;" pairs rather than as XML.
    ''' starting and ending are inclusive zero-based bank indices; fields of banks outside that
    ''' range are skipped.
    ''' </summary>
    Private Sub ReadTBS(ByVal sb As System.Text.StringBuilder, ByVal starting As Integer, ByVal ending As Integer)
        ' vbNewLine is CR+LF, so dropping LF and splitting on CR yields one line each. _x0020_ is
        ' decoded to a space so that tags such as "<Trunk Type>" match the Case labels.
        Dim sDB As String = sb.ToString().Replace(vbLf, String.Empty).Replace("_x0020_", " ") 'Load Database
        Dim a As String() = sDB.Split(ControlChars.Cr)
        Dim s As String
        Dim s2 As String
        Dim idx1 As Integer
        Dim iBankCnt As Integer

        For Each l As String In a

            ' s2 is the opening tag up to the first ">". Lines with no ">" leave s2 empty and
            ' match no Case.
            s = l.TrimStart()
            s2 = String.Empty
            idx1 = s.IndexOf(">")
            If idx1 > -1 Then s2 = s.Substring(0, idx1 + 1)

            Select Case s2

                Case "<Bank>"
                    ' Sets the current 1-based bank number from the element text. s2.Insert(1,
                    ' "/") builds the closing tag, so "<Bank>3</Bank>" yields 3 and later fields
                    ' go to Main.TBS(2). Non-numeric text makes CInt throw.
                    iBankCnt = CInt(s.Replace(s2, String.Empty).Replace(s2.Insert(1, "/"), String.Empty))

                Case "<Trunk Type>"
                    ' Fields that appear before any <Bank> line have iBankCnt 0, giving index -1,
                    ' which fails this range test and is ignored.
                    If ((iBankCnt - 1) >= starting AndAlso (iBankCnt - 1) <= ending) Then
                        s = s.Replace(s2, String.Empty).Replace(s2.Insert(1, "/"), String.Empty)
                        ' Adapts the trunk type name to the current radio. BC296D and BC796D get
                        ' the "/ P25" names, BC780XLT gets the plain Type 2 names, and BC250D,
                        ' UBC125XLT and UBC126DT turn "MOTOROLA TYPE 1 CUSTOM" into "MOTOROLA TYPE
                        ' 1". Any other radio keeps the name unchanged.
                        Select Case s

                            Case "MOTOROLA TYPE 2 800"
                                Select Case Main._RadioType
                                    Case Main.RadioType.BC296D, Main.RadioType.BC796D
                                        s = "MOTOROLA TYPE 2 / P25 800"
                                End Select

                            Case "MOTOROLA TYPE 2 900"
                                Select Case Main._RadioType
                                    Case Main.RadioType.BC296D, Main.RadioType.BC796D
                                        s = "MOTOROLA TYPE 2 / P25 900"
                                End Select

                            Case "MOTOROLA TYPE 2 VHF"
                                Select Case Main._RadioType
                                    Case Main.RadioType.BC296D, Main.RadioType.BC796D
                                        s = "MOTOROLA TYPE 2 / P25 VHF"
                                End Select

                            Case "MOTOROLA TYPE 2 UHF"
                                Select Case Main._RadioType
                                    Case Main.RadioType.BC296D, Main.RadioType.BC796D
                                        s = "MOTOROLA TYPE 2 / P25 UHF"
                                End Select

                            Case "MOTOROLA TYPE 2 / P25 800"
                                Select Case Main._RadioType
                                    Case Main.RadioType.BC780XLT
                                        s = "MOTOROLA TYPE 2 800"
                                End Select

                            Case "MOTOROLA TYPE 2 / P25 900"
                                Select Case Main._RadioType
                                    Case Main.RadioType.BC780XLT
                                        s = "MOTOROLA TYPE 2 900"
                                End Select

                            Case "MOTOROLA TYPE 2 / P25 VHF"
                                Select Case Main._RadioType
                                    Case Main.RadioType.BC780XLT
                                        s = "MOTOROLA TYPE 2 VHF"
                                End Select

                            Case "MOTOROLA TYPE 2 / P25 UHF"
                                Select Case Main._RadioType
                                    Case Main.RadioType.BC780XLT
                                        s = "MOTOROLA TYPE 2 UHF"
                                End Select

                            Case "MOTOROLA TYPE 1 CUSTOM"
                                Select Case Main._RadioType
                                    Case Main.RadioType.BC250D, Main.RadioType.UBC125XLT, Main.RadioType.UBC126DT
                                        s = "MOTOROLA TYPE 1"
                                End Select

                            ' These names, and any value not listed at all, are stored exactly as
                            ' read.
                            Case "MOTOROLA TYPE 1", "EDACS WIDE", "EDACS NARROW", "LT", "EDACS SCAT", "MOTOROLA TYPE 2 CUSTOM", "OFF"
                                'No changes need to be made for this
                        End Select
                        Main.TBS(iBankCnt - 1).TrunkType = s
                    End If

                Case "<ICall>"
                    ' Text fields such as ICall and Delay are stored as the raw element text, with
                    ' both tags removed.
                    If ((iBankCnt - 1) >= starting AndAlso (iBankCnt - 1) <= ending) Then Main.TBS(iBankCnt - 1).ICall = s.Replace(s2, String.Empty).Replace(s2.Insert(1, "/"), String.Empty)
                Case "<Delay>"
                    If ((iBankCnt - 1) >= starting AndAlso (iBankCnt - 1) <= ending) Then Main.TBS(iBankCnt - 1).Delay = s.Replace(s2, String.Empty).Replace(s2.Insert(1, "/"), String.Empty)
                Case "<Record>"
                    ' Flag fields go through CBool; text it cannot convert throws, and
                    ' OpenDBFile's general Catch handles it.
                    If ((iBankCnt - 1) >= starting AndAlso (iBankCnt - 1) <= ending) Then Main.TBS(iBankCnt - 1).Record = CBool(s.Replace(s2, String.Empty).Replace(s2.Insert(1, "/"), String.Empty))
                Case "<Status Bit>"
                    If ((iBankCnt - 1) >= starting AndAlso (iBankCnt - 1) <= ending) Then Main.TBS(iBankCnt - 1).Sbit = CBool(s.Replace(s2, String.Empty).Replace(s2.Insert(1, "/"), String.Empty))
                Case "<End Code>"
                    If ((iBankCnt - 1) >= starting AndAlso (iBankCnt - 1) <= ending) Then Main.TBS(iBankCnt - 1).EndCode = CBool(s.Replace(s2, String.Empty).Replace(s2.Insert(1, "/"), String.Empty))
                Case "<AFS>"
                    If ((iBankCnt - 1) >= starting AndAlso (iBankCnt - 1) <= ending) Then Main.TBS(iBankCnt - 1).AFS = CBool(s.Replace(s2, String.Empty).Replace(s2.Insert(1, "/"), String.Empty))
                Case "<Emergency>"
                    If ((iBankCnt - 1) >= starting AndAlso (iBankCnt - 1) <= ending) Then Main.TBS(iBankCnt - 1).Emergency = CBool(s.Replace(s2, String.Empty).Replace(s2.Insert(1, "/"), String.Empty))
                Case "<Activity ID>"
                    If ((iBankCnt - 1) >= starting AndAlso (iBankCnt - 1) <= ending) Then Main.TBS(iBankCnt - 1).ActivityID = CBool(s.Replace(s2, String.Empty).Replace(s2.Insert(1, "/"), String.Empty))
                Case "<CC Plan>"
                    If ((iBankCnt - 1) >= starting AndAlso (iBankCnt - 1) <= ending) Then Main.TBS(iBankCnt - 1).CCPlan = s.Replace(s2, String.Empty).Replace(s2.Insert(1, "/"), String.Empty)

                ' Each of the six frequency groups, numbered 1 to 6, carries base, upper, spacing
                ' and offset values, all stored as text.
                Case "<Base Frequency 1>"
                    If ((iBankCnt - 1) >= starting AndAlso (iBankCnt - 1) <= ending) Then Main.TBS(iBankCnt - 1).BaseFreq1 = s.Replace(s2, String.Empty).Replace(s2.Insert(1, "/"), String.Empty)
                Case "<Upper Frequency 1>"
                    If ((iBankCnt - 1) >= starting AndAlso (iBankCnt - 1) <= ending) Then Main.TBS(iBankCnt - 1).UpperFreq1 = s.Replace(s2, String.Empty).Replace(s2.Insert(1, "/"), String.Empty)
                Case "<Spacing 1>"
                    If ((iBankCnt - 1) >= starting AndAlso (iBankCnt - 1) <= ending) Then Main.TBS(iBankCnt - 1).SpaceFreq1 = s.Replace(s2, String.Empty).Replace(s2.Insert(1, "/"), String.Empty)
                Case "<Offset 1>"
                    If ((iBankCnt - 1) >= starting AndAlso (iBankCnt - 1) <= ending) Then Main.TBS(iBankCnt - 1).OffsetChan1 = s.Replace(s2, String.Empty).Replace(s2.Insert(1, "/"), String.Empty)

                Case "<Base Frequency 2>"
                    If ((iBankCnt - 1) >= starting AndAlso (iBankCnt - 1) <= ending) Then Main.TBS(iBankCnt - 1).BaseFreq2 = s.Replace(s2, String.Empty).Replace(s2.Insert(1, "/"), String.Empty)
                Case "<Upper Frequency 2>"
                    If ((iBankCnt - 1) >= starting AndAlso (iBankCnt - 1) <= ending) Then Main.TBS(iBankCnt - 1).UpperFreq2 = s.Replace(s2, String.Empty).Replace(s2.Insert(1, "/"), String.Empty)
                Case "<Spacing 2>"
                    If ((iBankCnt - 1) >= starting AndAlso (iBankCnt - 1) <= ending) Then Main.TBS(iBankCnt - 1).SpaceFreq2 = s.Replace(s2, String.Empty).Replace(s2.Insert(1, "/"), String.Empty)
                Case "<Offset 2>"
                    If ((iBankCnt - 1) >= starting AndAlso (iBankCnt - 1) <= ending) Then Main.TBS(iBankCnt - 1).OffsetChan2 = s.Replace(s2, String.Empty).Replace(s2.Insert(1, "/"), String.Empty)

                Case "<Base Frequency 3>"
                    If ((iBankCnt - 1) >= starting AndAlso (iBankCnt - 1) <= ending) Then Main.TBS(iBankCnt - 1).BaseFreq3 = s.Replace(s2, String.Empty).Replace(s2.Insert(1, "/"), String.Empty)
                Case "<Upper Frequency 3>"
                    If ((iBankCnt - 1) >= starting AndAlso (iBankCnt - 1) <= ending) Then Main.TBS(iBankCnt - 1).UpperFreq3 = s.Replace(s2, String.Empty).Replace(s2.Insert(1, "/"), String.Empty)
                Case "<Spacing 3>"
                    If ((iBankCnt - 1) >= starting AndAlso (iBankCnt - 1) <= ending) Then Main.TBS(iBankCnt - 1).SpaceFreq3 = s.Replace(s2, String.Empty).Replace(s2.Insert(1, "/"), String.Empty)
                Case "<Offset 3>"
                    If ((iBankCnt - 1) >= starting AndAlso (iBankCnt - 1) <= ending) Then Main.TBS(iBankCnt - 1).OffsetChan3 = s.Replace(s2, String.Empty).Replace(s2.Insert(1, "/"), String.Empty)

                Case "<Base Frequency 4>"
                    If ((iBankCnt - 1) >= starting AndAlso (iBankCnt - 1) <= ending) Then Main.TBS(iBankCnt - 1).BaseFreq4 = s.Replace(s2, String.Empty).Replace(s2.Insert(1, "/"), String.Empty)
                Case "<Upper Frequency 4>"
                    If ((iBankCnt - 1) >= starting AndAlso (iBankCnt - 1) <= ending) Then Main.TBS(iBankCnt - 1).UpperFreq4 = s.Replace(s2, String.Empty).Replace(s2.Insert(1, "/"), String.Empty)
                Case "<Spacing 4>"
                    If ((iBankCnt - 1) >= starting AndAlso (iBankCnt - 1) <= ending) Then Main.TBS(iBankCnt - 1).SpaceFreq4 = s.Replace(s2, String.Empty).Replace(s2.Insert(1, "/"), String.Empty)
                Case "<Offset 4>"
                    If ((iBankCnt - 1) >= starting AndAlso (iBankCnt - 1) <= ending) Then Main.TBS(iBankCnt - 1).OffsetChan4 = s.Replace(s2, String.Empty).Replace(s2.Insert(1, "/"), String.Empty)

                Case "<Base Frequency 5>"
                    If ((iBankCnt - 1) >= starting AndAlso (iBankCnt - 1) <= ending) Then Main.TBS(iBankCnt - 1).BaseFreq5 = s.Replace(s2, String.Empty).Replace(s2.Insert(1, "/"), String.Empty)
                Case "<Upper Frequency 5>"
                    If ((iBankCnt - 1) >= starting AndAlso (iBankCnt - 1) <= ending) Then Main.TBS(iBankCnt - 1).UpperFreq5 = s.Replace(s2, String.Empty).Replace(s2.Insert(1, "/"), String.Empty)
                Case "<Spacing 5>"
                    If ((iBankCnt - 1) >= starting AndAlso (iBankCnt - 1) <= ending) Then Main.TBS(iBankCnt - 1).SpaceFreq5 = s.Replace(s2, String.Empty).Replace(s2.Insert(1, "/"), String.Empty)
                Case "<Offset 5>"
                    If ((iBankCnt - 1) >= starting AndAlso (iBankCnt - 1) <= ending) Then Main.TBS(iBankCnt - 1).OffsetChan5 = s.Replace(s2, String.Empty).Replace(s2.Insert(1, "/"), String.Empty)

                Case "<Base Frequency 6>"
                    If ((iBankCnt - 1) >= starting AndAlso (iBankCnt - 1) <= ending) Then Main.TBS(iBankCnt - 1).BaseFreq6 = s.Replace(s2, String.Empty).Replace(s2.Insert(1, "/"), String.Empty)
                Case "<Upper Frequency 6>"
                    If ((iBankCnt - 1) >= starting AndAlso (iBankCnt - 1) <= ending) Then Main.TBS(iBankCnt - 1).UpperFreq6 = s.Replace(s2, String.Empty).Replace(s2.Insert(1, "/"), String.Empty)
                Case "<Spacing 6>"
                    If ((iBankCnt - 1) >= starting AndAlso (iBankCnt - 1) <= ending) Then Main.TBS(iBankCnt - 1).SpaceFreq6 = s.Replace(s2, String.Empty).Replace(s2.Insert(1, "/"), String.Empty)
                Case "<Offset 6>"
                    If ((iBankCnt - 1) >= starting AndAlso (iBankCnt - 1) <= ending) Then Main.TBS(iBankCnt - 1).OffsetChan6 = s.Replace(s2, String.Empty).Replace(s2.Insert(1, "/"), String.Empty)

                ' The fleet map and the eight block sizes that follow are likewise copied as text.
                Case "<Fleetmap>"
                    If ((iBankCnt - 1) >= starting AndAlso (iBankCnt - 1) <= ending) Then Main.TBS(iBankCnt - 1).FleetMap = s.Replace(s2, String.Empty).Replace(s2.Insert(1, "/"), String.Empty)

                Case "<Block Size 1>"
                    If ((iBankCnt - 1) >= starting AndAlso (iBankCnt - 1) <= ending) Then Main.TBS(iBankCnt - 1).BlockSize1 = s.Replace(s2, String.Empty).Replace(s2.Insert(1, "/"), String.Empty)
                Case "<Block Size 2>"
                    If ((iBankCnt - 1) >= starting AndAlso (iBankCnt - 1) <= ending) Then Main.TBS(iBankCnt - 1).BlockSize2 = s.Replace(s2, String.Empty).Replace(s2.Insert(1, "/"), String.Empty)
                Case "<Block Size 3>"
                    If ((iBankCnt - 1) >= starting AndAlso (iBankCnt - 1) <= ending) Then Main.TBS(iBankCnt - 1).BlockSize3 = s.Replace(s2, String.Empty).Replace(s2.Insert(1, "/"), String.Empty)
                Case "<Block Size 4>"
                    If ((iBankCnt - 1) >= starting AndAlso (iBankCnt - 1) <= ending) Then Main.TBS(iBankCnt - 1).BlockSize4 = s.Replace(s2, String.Empty).Replace(s2.Insert(1, "/"), String.Empty)
                Case "<Block Size 5>"
                    If ((iBankCnt - 1) >= starting AndAlso (iBankCnt - 1) <= ending) Then Main.TBS(iBankCnt - 1).BlockSize5 = s.Replace(s2, String.Empty).Replace(s2.Insert(1, "/"), String.Empty)
                Case "<Block Size 6>"
                    If ((iBankCnt - 1) >= starting AndAlso (iBankCnt - 1) <= ending) Then Main.TBS(iBankCnt - 1).BlockSize6 = s.Replace(s2, String.Empty).Replace(s2.Insert(1, "/"), String.Empty)
                Case "<Block Size 7>"
                    If ((iBankCnt - 1) >= starting AndAlso (iBankCnt - 1) <= ending) Then Main.TBS(iBankCnt - 1).BlockSize7 = s.Replace(s2, String.Empty).Replace(s2.Insert(1, "/"), String.Empty)
                Case "<Block Size 8>"
                    If ((iBankCnt - 1) >= starting AndAlso (iBankCnt - 1) <= ending) Then Main.TBS(iBankCnt - 1).BlockSize8 = s.Replace(s2, String.Empty).Replace(s2.Insert(1, "/"), String.Empty)

            End Select

        Next

        ' Runs once after all lines are parsed, so controls are enabled and refreshed only after
        ' Main.TBS is complete.
        EnableTBS(True)

        ' DynTBS_A may not exist yet; when it does, it refreshes from the newly loaded Main.TBS
        ' values.
        If DynTBS_A IsNot Nothing Then DynTBS_A.Updates()

        ' The hash is taken after every TBS field is set, so it reflects the state just loaded.
        DBHashCode = GetDBHashCode()

    End Sub

    ''' <summary>
    ''' Unlike OpenDBFile, this method does not check for an open database or an existing path
    ''' before writing to Main.gsDBFile.
    ''' </summary>
    Public Sub SaveDBFile()

        Main.fMain.Cursor = Cursors.WaitCursor
        Me.Cursor = Cursors.WaitCursor

        ' Pending grid edits are committed before AcceptChanges so they are included in what
        ' WriteXml writes.
        FinishEdits("")
        Me.AcceptChanges()

        Try

            ' WriteXml replaces the whole file with the MAIN dataset; WriteXMLTBS must follow it
            ' and covers banks 0 to 9, the same range OpenDBFile reads back.
            Main.GDSMain.WriteXml(Main.gsDBFile)
            WriteXMLTBS(Main.gsDBFile, 0, 9)
        Catch ex As Exception
            ' A write error is reported with its exception text and not rethrown; the cursors are
            ' reset after the Try in either case.
            Message(Me, "Error Saving Data To" + vbCr + vbCr + Main.gsDBFile + vbCr + vbCr + ex.Message, False)
        End Try

        Main.fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow

    End Sub

#End Region

End Class
