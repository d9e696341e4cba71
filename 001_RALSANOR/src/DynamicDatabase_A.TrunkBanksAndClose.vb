' Holds the ten trunk-bank records in the TBS array and the shutdown steps for the database view.
' EmptyTBS blanks the records. DefaultTBS fills them with starter values. WriteXMLTBS appends a
' chosen range of them to a file as a TBS XML block. FinishEdits commits pending cell edits in the
' DataGrid controls through fMain's binding context, either for every grid or for one grid picked
' by number. CloseDBFile clears GDSMain, resets the bank tab captions on this control and on
' DynTBS_A, marks DBOpen False, then calls EmptyTBS and disables the trunk-bank editor, so a
' closed database leaves no stale bank values behind.
Partial Public Class DynamicDatabase_A
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Resets the bank records to a blank state, with empty strings and Nothing, rather than to the
    ''' placeholders DefaultTBS writes. CloseDBFile calls it after a database is closed.
    ''' </summary>
    Private Sub EmptyTBS()
        ' Indexes 0 through 9 of TBS, so the array must have at least ten elements. Bank 1 is
        ' index 0.
        For x As Integer = 0 To 9 '10 Trunk Banks
            ' Trunk type is the only field whose reset value depends on the radio model. Only the
            ' BC780XLT gets a non-OFF type here.
            Select Case _RadioType
                Case RadioType.BC246T, RadioType.BC250D
                    TBS(x).TrunkType = "OFF"
                Case RadioType.BC780XLT
                    TBS(x).TrunkType = "MOTOROLA TYPE 2 800"
                Case RadioType.BC346XT, RadioType.BC350A
                    TBS(x).TrunkType = "OFF"
                ' No assignment in this branch, and none for any model not listed, so TrunkType
                ' keeps whatever value it held before the reset.
                Case RadioType.MVT1G 'MotorolaTRBONE, does not have a trunk bank setup

            End Select
            ' The text fields become empty strings. The flag fields below become Nothing, which
            ' for a Boolean field means False.
            TBS(x).ICall = String.Empty
            TBS(x).Delay = String.Empty
            TBS(x).Record = Nothing
            TBS(x).Sbit = Nothing
            TBS(x).EndCode = Nothing
            TBS(x).AFS = Nothing
            TBS(x).BaseFreq1 = String.Empty
            TBS(x).UpperFreq1 = String.Empty
            TBS(x).SpaceFreq1 = String.Empty
            TBS(x).OffsetChan1 = String.Empty
            TBS(x).BaseFreq2 = String.Empty
            TBS(x).UpperFreq2 = String.Empty
            TBS(x).SpaceFreq2 = String.Empty
            TBS(x).OffsetChan2 = String.Empty
            TBS(x).BaseFreq3 = String.Empty
            TBS(x).UpperFreq3 = String.Empty
            TBS(x).SpaceFreq3 = String.Empty
            TBS(x).OffsetChan3 = String.Empty
            TBS(x).BaseFreq4 = String.Empty
            TBS(x).UpperFreq4 = String.Empty
            TBS(x).SpaceFreq4 = String.Empty
            TBS(x).OffsetChan4 = String.Empty
            TBS(x).BaseFreq5 = String.Empty
            TBS(x).UpperFreq5 = String.Empty
            TBS(x).SpaceFreq5 = String.Empty
            TBS(x).OffsetChan5 = String.Empty
            TBS(x).BaseFreq6 = String.Empty
            TBS(x).UpperFreq6 = String.Empty
            TBS(x).SpaceFreq6 = String.Empty
            TBS(x).OffsetChan6 = String.Empty
            TBS(x).FleetMap = String.Empty
            TBS(x).BlockSize1 = String.Empty
            TBS(x).BlockSize2 = String.Empty
            TBS(x).BlockSize3 = String.Empty
            TBS(x).BlockSize4 = String.Empty
            TBS(x).BlockSize5 = String.Empty
            TBS(x).BlockSize6 = String.Empty
            TBS(x).BlockSize7 = String.Empty
            TBS(x).BlockSize8 = String.Empty
            TBS(x).Emergency = Nothing
            TBS(x).ActivityID = Nothing
            TBS(x).CCPlan = String.Empty
        Next
        ' Lets the trunk-bank editor redraw from the blanked records if it exists. DefaultTBS has
        ' no such call, so a caller of DefaultTBS has to refresh the editor itself.
        If DynTBS_A IsNot Nothing Then DynTBS_A.Updates()
    End Sub

    ''' <summary>
    ''' Fills the same ten records with starter values instead of blanks. The frequencies are
    ''' zero-padded text like "000.0000", not numbers, which keeps the field width the string fields
    ''' hold.
    ''' </summary>
    Private Sub DefaultTBS()
        For x As Integer = 0 To 9 'ten trunk banks
            Select Case _RadioType
                Case RadioType.BC246T, RadioType.BC250D
                    TBS(x).TrunkType = "OFF"
                Case RadioType.BC780XLT
                    TBS(x).TrunkType = "MOTOROLA TYPE 2 800"
                Case RadioType.BC346XT, RadioType.BC350A
                    TBS(x).TrunkType = "OFF"
                ' Same model rule as in EmptyTBS: an MVT1G, or any unlisted model, keeps its
                ' current TrunkType.
                Case RadioType.MVT1G 'MotorolaTRBONE, does not have a trunk bank setup

            End Select
            ' Calls are OFF and the delay is "2", both stored as text. The four flags Sbit,
            ' EndCode and AFS start True while Record starts False.
            TBS(x).ICall = "OFF"
            TBS(x).Delay = "2"
            TBS(x).Record = False
            TBS(x).Sbit = True
            TBS(x).EndCode = True
            TBS(x).AFS = True
            ' Each of the six frequency groups gets the same zeroed base, upper, spacing and
            ' offset values, so no group starts with a usable plan.
            TBS(x).BaseFreq1 = "000.0000"
            TBS(x).UpperFreq1 = "000.0000"
            TBS(x).SpaceFreq1 = "00.0"
            TBS(x).OffsetChan1 = "0"
            TBS(x).BaseFreq2 = "000.0000"
            TBS(x).UpperFreq2 = "000.0000"
            TBS(x).SpaceFreq2 = "00.0"
            TBS(x).OffsetChan2 = "0"
            TBS(x).BaseFreq3 = "000.0000"
            TBS(x).UpperFreq3 = "000.0000"
            TBS(x).SpaceFreq3 = "00.0"
            TBS(x).OffsetChan3 = "0"
            TBS(x).BaseFreq4 = "000.0000"
            TBS(x).UpperFreq4 = "000.0000"
            TBS(x).SpaceFreq4 = "00.0"
            TBS(x).OffsetChan4 = "0"
            TBS(x).BaseFreq5 = "000.0000"
            TBS(x).UpperFreq5 = "000.0000"
            TBS(x).SpaceFreq5 = "00.0"
            TBS(x).OffsetChan5 = "0"
            TBS(x).BaseFreq6 = "000.0000"
            TBS(x).UpperFreq6 = "000.0000"
            TBS(x).SpaceFreq6 = "00.0"
            TBS(x).OffsetChan6 = "0"
            ' WriteXMLTBS writes this as PRESET_x0020_1, because spaces are encoded in every text
            ' value it emits.
            TBS(x).FleetMap = "PRESET 1"
            TBS(x).BlockSize1 = "0"
            TBS(x).BlockSize2 = "0"
            TBS(x).BlockSize3 = "0"
            TBS(x).BlockSize4 = "0"
            TBS(x).BlockSize5 = "0"
            TBS(x).BlockSize6 = "0"
            TBS(x).BlockSize7 = "0"
            TBS(x).BlockSize8 = "0"
            TBS(x).Emergency = False
            TBS(x).ActivityID = False
            TBS(x).CCPlan = "OFF"
        Next
    End Sub

    ''' <summary>
    ''' Appends banks starting through ending, both inclusive and zero-based, to the file as one TBS
    ''' element. Passing 0 and 9 writes all ten banks. If starting is greater than ending, the loop
    ''' body never runs and an empty &lt;TBS&gt;&lt;/TBS&gt; pair is still appended.
    ''' </summary>
    Public Sub WriteXMLTBS(ByVal filename As String, ByVal starting As Integer, ByVal ending As Integer)
        Dim y As Integer
        Dim strTemp As String
        ' The True argument opens the file in append mode, so this block lands after whatever the
        ' file already holds rather than replacing it.
        Using outfile As New IO.StreamWriter(filename, True)
            ' Separates this block from the previous content with an empty line.
            outfile.WriteLine()
            outfile.WriteLine("<TBS>")
            ' An index outside the TBS bounds throws here. The Using block still closes the file,
            ' but the partial block stays in it.
            For x As Integer = starting To ending
                outfile.WriteLine("  <TRUNK_x0020_BANK_x0020_SETTINGS>")
                ' Shifts the bank number to one-based, so x = 0 is written as <Bank>1</Bank>.
                y = x + 1
                outfile.WriteLine("    <Bank>" & y & "</Bank>")
                ' Concatenating String.Empty turns a Nothing value into an empty string, so
                ' Replace never runs on Nothing. Each space becomes _x0020_; for example,
                ' "MOTOROLA TYPE 2 800" is written as MOTOROLA_x0020_TYPE_x0020_2_x0020_800, the
                ' same encoding the element names use.
                strTemp = (TBS(x).TrunkType & String.Empty).Replace(" ", "_x0020_")
                outfile.WriteLine("    <Trunk_x0020_Type>" & strTemp & "</Trunk_x0020_Type>")
                strTemp = (TBS(x).ICall & String.Empty).Replace(" ", "_x0020_")
                outfile.WriteLine("    <ICall>" & strTemp & "</ICall>")
                strTemp = (TBS(x).Delay & String.Empty).Replace(" ", "_x0020_")
                outfile.WriteLine("    <Delay>" & strTemp & "</Delay>")
                ' Flag fields skip the space encoding. VB's implicit conversion to String writes
                ' them as their text form, such as True or False.
                strTemp = TBS(x).Record
                outfile.WriteLine("    <Record>" & strTemp & "</Record>")
                strTemp = TBS(x).Sbit
                outfile.WriteLine("    <Status_x0020_Bit>" & strTemp & "</Status_x0020_Bit>")
                strTemp = TBS(x).EndCode
                outfile.WriteLine("    <End_x0020_Code>" & strTemp & "</End_x0020_Code>")
                strTemp = TBS(x).AFS
                outfile.WriteLine("    <AFS>" & strTemp & "</AFS>")
                ' Emergency, Activity ID and CC Plan are written before the frequency groups,
                ' which is a different order from how the records are filled. Any reader of this
                ' block must look elements up by name, not by position.
                strTemp = TBS(x).Emergency
                outfile.WriteLine("    <Emergency>" & strTemp & "</Emergency>")
                strTemp = TBS(x).ActivityID
                outfile.WriteLine("    <Activity_x0020_ID>" & strTemp & "</Activity_x0020_ID>")
                strTemp = (TBS(x).CCPlan & String.Empty).Replace(" ", "_x0020_")
                outfile.WriteLine("    <CC_x0020_Plan>" & strTemp & "</CC_x0020_Plan>")
                ' Frequency groups 1 to 6 are written in the same four-element pattern: base,
                ' upper, spacing and offset. Only the trailing digit of the element name changes.
                strTemp = (TBS(x).BaseFreq1 & String.Empty).Replace(" ", "_x0020_")
                outfile.WriteLine("    <Base_x0020_Frequency_x0020_1>" & strTemp & "</Base_x0020_Frequency_x0020_1>")
                strTemp = (TBS(x).UpperFreq1 & String.Empty).Replace(" ", "_x0020_")
                outfile.WriteLine("    <Upper_x0020_Frequency_x0020_1>" & strTemp & "</Upper_x0020_Frequency_x0020_1>")
                strTemp = (TBS(x).SpaceFreq1 & String.Empty).Replace(" ", "_x0020_")
                outfile.WriteLine("    <Spacing_x0020_1>" & strTemp & "</Spacing_x0020_1>")
                strTemp = (TBS(x).OffsetChan1 & String.Empty).Replace(" ", "_x0020_")
                outfile.WriteLine("    <Offset_x0020_1>" & strTemp & "</Offset_x0020_1>")
                strTemp = (TBS(x).BaseFreq2 & String.Empty).Replace(" ", "_x0020_")
                outfile.WriteLine("    <Base_x0020_Frequency_x0020_2>" & strTemp & "</Base_x0020_Frequency_x0020_2>")
                strTemp = (TBS(x).UpperFreq2 & String.Empty).Replace(" ", "_x0020_")
                outfile.WriteLine("    <Upper_x0020_Frequency_x0020_2>" & strTemp & "</Upper_x0020_Frequency_x0020_2>")
                strTemp = (TBS(x).SpaceFreq2 & String.Empty).Replace(" ", "_x0020_")
                outfile.WriteLine("    <Spacing_x0020_2>" & strTemp & "</Spacing_x0020_2>")
                strTemp = (TBS(x).OffsetChan2 & String.Empty).Replace(" ", "_x0020_")
                outfile.WriteLine("    <Offset_x0020_2>" & strTemp & "</Offset_x0020_2>")
                strTemp = (TBS(x).BaseFreq3 & String.Empty).Replace(" ", "_x0020_")
                outfile.WriteLine("    <Base_x0020_Frequency_x0020_3>" & strTemp & "</Base_x0020_Frequency_x0020_3>")
                strTemp = (TBS(x).UpperFreq3 & String.Empty).Replace(" ", "_x0020_")
                outfile.WriteLine("    <Upper_x0020_Frequency_x0020_3>" & strTemp & "</Upper_x0020_Frequency_x0020_3>")
                strTemp = (TBS(x).SpaceFreq3 & String.Empty).Replace(" ", "_x0020_")
                outfile.WriteLine("    <Spacing_x0020_3>" & strTemp & "</Spacing_x0020_3>")
                strTemp = (TBS(x).OffsetChan3 & String.Empty).Replace(" ", "_x0020_")
                outfile.WriteLine("    <Offset_x0020_3>" & strTemp & "</Offset_x0020_3>")
                strTemp = (TBS(x).BaseFreq4 & String.Empty).Replace(" ", "_x0020_")
                outfile.WriteLine("    <Base_x0020_Frequency_x0020_4>" & strTemp & "</Base_x0020_Frequency_x0020_4>")
                strTemp = (TBS(x).UpperFreq4 & String.Empty).Replace(" ", "_x0020_")
                outfile.WriteLine("    <Upper_x0020_Frequency_x0020_4>" & strTemp & "</Upper_x0020_Frequency_x0020_4>")
                strTemp = (TBS(x).SpaceFreq4 & String.Empty).Replace(" ", "_x0020_")
                outfile.WriteLine("    <Spacing_x0020_4>" & strTemp & "</Spacing_x0020_4>")
                strTemp = (TBS(x).OffsetChan4 & String.Empty).Replace(" ", "_x0020_")
                outfile.WriteLine("    <Offset_x0020_4>" & strTemp & "</Offset_x0020_4>")
                strTemp = (TBS(x).BaseFreq5 & String.Empty).Replace(" ", "_x0020_")
                outfile.WriteLine("    <Base_x0020_Frequency_x0020_5>" & strTemp & "</Base_x0020_Frequency_x0020_5>")
                strTemp = (TBS(x).UpperFreq5 & String.Empty).Replace(" ", "_x0020_")
                outfile.WriteLine("    <Upper_x0020_Frequency_x0020_5>" & strTemp & "</Upper_x0020_Frequency_x0020_5>")
                strTemp = (TBS(x).SpaceFreq5 & String.Empty).Replace(" ", "_x0020_")
                outfile.WriteLine("    <Spacing_x0020_5>" & strTemp & "</Spacing_x0020_5>")
                strTemp = (TBS(x).OffsetChan5 & String.Empty).Replace(" ", "_x0020_")
                outfile.WriteLine("    <Offset_x0020_5>" & strTemp & "</Offset_x0020_5>")
                strTemp = (TBS(x).BaseFreq6 & String.Empty).Replace(" ", "_x0020_")
                outfile.WriteLine("    <Base_x0020_Frequency_x0020_6>" & strTemp & "</Base_x0020_Frequency_x0020_6>")
                strTemp = (TBS(x).UpperFreq6 & String.Empty).Replace(" ", "_x0020_")
                outfile.WriteLine("    <Upper_x0020_Frequency_x0020_6>" & strTemp & "</Upper_x0020_Frequency_x0020_6>")
                strTemp = (TBS(x).SpaceFreq6 & String.Empty).Replace(" ", "_x0020_")
                outfile.WriteLine("    <Spacing_x0020_6>" & strTemp & "</Spacing_x0020_6>")
                strTemp = (TBS(x).OffsetChan6 & String.Empty).Replace(" ", "_x0020_")
                outfile.WriteLine("    <Offset_x0020_6>" & strTemp & "</Offset_x0020_6>")
                strTemp = (TBS(x).FleetMap & String.Empty).Replace(" ", "_x0020_")
                outfile.WriteLine("    <Fleetmap>" & strTemp & "</Fleetmap>")
                strTemp = (TBS(x).BlockSize1 & String.Empty).Replace(" ", "_x0020_")
                outfile.WriteLine("    <Block_x0020_Size_x0020_1>" & strTemp & "</Block_x0020_Size_x0020_1>")
                strTemp = (TBS(x).BlockSize2 & String.Empty).Replace(" ", "_x0020_")
                outfile.WriteLine("    <Block_x0020_Size_x0020_2>" & strTemp & "</Block_x0020_Size_x0020_2>")
                strTemp = (TBS(x).BlockSize3 & String.Empty).Replace(" ", "_x0020_")
                outfile.WriteLine("    <Block_x0020_Size_x0020_3>" & strTemp & "</Block_x0020_Size_x0020_3>")
                strTemp = (TBS(x).BlockSize4 & String.Empty).Replace(" ", "_x0020_")
                outfile.WriteLine("    <Block_x0020_Size_x0020_4>" & strTemp & "</Block_x0020_Size_x0020_4>")
                strTemp = (TBS(x).BlockSize5 & String.Empty).Replace(" ", "_x0020_")
                outfile.WriteLine("    <Block_x0020_Size_x0020_5>" & strTemp & "</Block_x0020_Size_x0020_5>")
                strTemp = (TBS(x).BlockSize6 & String.Empty).Replace(" ", "_x0020_")
                outfile.WriteLine("    <Block_x0020_Size_x0020_6>" & strTemp & "</Block_x0020_Size_x0020_6>")
                strTemp = (TBS(x).BlockSize7 & String.Empty).Replace(" ", "_x0020_")
                outfile.WriteLine("    <Block_x0020_Size_x0020_7>" & strTemp & "</Block_x0020_Size_x0020_7>")
                strTemp = (TBS(x).BlockSize8 & String.Empty).Replace(" ", "_x0020_")
                outfile.WriteLine("    <Block_x0020_Size_x0020_8>" & strTemp & "</Block_x0020_Size_x0020_8>")
                ' Closes this bank's record. Each bank in the range gets its own
                ' TRUNK_x0020_BANK_x0020_SETTINGS element.
                outfile.WriteLine("  </TRUNK_x0020_BANK_x0020_SETTINGS>")
            Next
            ' Written inside the Using block, so the closing tag is flushed before the writer is
            ' disposed.
            outfile.WriteLine("</TBS>")
        End Using
        ' Runs only after the Using block has closed the file. It stores a fresh GetDBHashCode
        ' value once the banks are written.
        DBHashCode = GetDBHashCode()
    End Sub

    ''' <summary>
    ''' Commits in-progress edits so that bound data holds what the user typed. A numeric str1
    ''' selects one grid by its number; for example, "12" handles only DataGrid12. An empty or
    ''' non-numeric str1 leaves tabnumber at 0, which handles every grid. A number with no matching
    ''' grid, such as "5", commits nothing but still moves focus.
    ''' </summary>
    Public Sub FinishEdits(Optional ByVal str1 As String = "")
        Dim tabnumber As Integer
        ' IsNumericStr guards the CInt, so text that fails its check never reaches the conversion
        ' and simply means all grids.
        If IsNumericStr(str1) Then tabnumber = CInt(str1)
        Dim cm As CurrencyManager
        ' Each block below repeats one pattern for one grid. The grid first ends its cell edit,
        ' then the matching CurrencyManager ends the row edit, so the cell value has reached the
        ' row before the row is committed.
        If tabnumber = 0 OrElse tabnumber = 11 Then
            With DataGrid11
                ' Ends the edit at the current cell using the column style at that column number
                ' in the first table style, with abort False so the typed value is kept. The grid
                ' must have at least one table style with a column style for the current column.
                .EndEdit(.TableStyles(0).GridColumnStyles(.CurrentCell.ColumnNumber), .CurrentCell.RowNumber, False)
                ' Gets the CurrencyManager from fMain's BindingContext for the same DataSource and
                ' DataMember the grid is bound to. Committing through this manager reaches the
                ' same list the grid shows.
                cm = CType(fMain.BindingContext(.DataSource, .DataMember), CurrencyManager)
                ' Pushes the pending row edit into the underlying list. Refresh then makes the
                ' bound controls show the committed values.
                cm.EndCurrentEdit()
                cm.Refresh()
                ' Only DataGrid11 gets this step: after the commit its DataView no longer allows
                ' new or deleted rows. The cast expects the bound list to be a DataView and throws
                ' otherwise.
                CType(cm.List, DataView).AllowNew = False
                CType(cm.List, DataView).AllowDelete = False
            End With
        End If
        If tabnumber = 0 OrElse tabnumber = 12 Then
            With DataGrid12
                .EndEdit(.TableStyles(0).GridColumnStyles(.CurrentCell.ColumnNumber), .CurrentCell.RowNumber, False)
                cm = CType(fMain.BindingContext(.DataSource, .DataMember), CurrencyManager)
                cm.EndCurrentEdit()
                cm.Refresh()
            End With
        End If
        If tabnumber = 0 OrElse tabnumber = 13 Then
            With DataGrid13
                .EndEdit(.TableStyles(0).GridColumnStyles(.CurrentCell.ColumnNumber), .CurrentCell.RowNumber, False)
                cm = CType(fMain.BindingContext(.DataSource, .DataMember), CurrencyManager)
                cm.EndCurrentEdit()
                cm.Refresh()
            End With
        End If
        If tabnumber = 0 OrElse tabnumber = 14 Then
            With DataGrid14
                .EndEdit(.TableStyles(0).GridColumnStyles(.CurrentCell.ColumnNumber), .CurrentCell.RowNumber, False)
                cm = CType(fMain.BindingContext(.DataSource, .DataMember), CurrencyManager)
                cm.EndCurrentEdit()
                cm.Refresh()
            End With
        End If
        If tabnumber = 0 OrElse tabnumber = 15 Then
            With DataGrid15
                .EndEdit(.TableStyles(0).GridColumnStyles(.CurrentCell.ColumnNumber), .CurrentCell.RowNumber, False)
                cm = CType(fMain.BindingContext(.DataSource, .DataMember), CurrencyManager)
                cm.EndCurrentEdit()
                cm.Refresh()
            End With
        End If
        If tabnumber = 0 OrElse tabnumber = 16 Then
            With DataGrid16
                .EndEdit(.TableStyles(0).GridColumnStyles(.CurrentCell.ColumnNumber), .CurrentCell.RowNumber, False)
                cm = CType(fMain.BindingContext(.DataSource, .DataMember), CurrencyManager)
                cm.EndCurrentEdit()
                cm.Refresh()
            End With
        End If
        If tabnumber = 0 OrElse tabnumber = 17 Then
            With DataGrid17
                .EndEdit(.TableStyles(0).GridColumnStyles(.CurrentCell.ColumnNumber), .CurrentCell.RowNumber, False)
                cm = CType(fMain.BindingContext(.DataSource, .DataMember), CurrencyManager)
                cm.EndCurrentEdit()
                cm.Refresh()
            End With
        End If
        If tabnumber = 0 OrElse tabnumber = 18 Then
            With DataGrid18
                .EndEdit(.TableStyles(0).GridColumnStyles(.CurrentCell.ColumnNumber), .CurrentCell.RowNumber, False)
                cm = CType(fMain.BindingContext(.DataSource, .DataMember), CurrencyManager)
                cm.EndCurrentEdit()
                cm.Refresh()
            End With
        End If
        If tabnumber = 0 OrElse tabnumber = 19 Then
            With DataGrid19
                .EndEdit(.TableStyles(0).GridColumnStyles(.CurrentCell.ColumnNumber), .CurrentCell.RowNumber, False)
                cm = CType(fMain.BindingContext(.DataSource, .DataMember), CurrencyManager)
                cm.EndCurrentEdit()
                cm.Refresh()
            End With
        End If
        If tabnumber = 0 OrElse tabnumber = 20 Then
            With DataGrid20
                .EndEdit(.TableStyles(0).GridColumnStyles(.CurrentCell.ColumnNumber), .CurrentCell.RowNumber, False)
                cm = CType(fMain.BindingContext(.DataSource, .DataMember), CurrencyManager)
                cm.EndCurrentEdit()
                cm.Refresh()
            End With
        End If
        If tabnumber = 0 OrElse tabnumber = 21 Then
            With DataGrid21
                .EndEdit(.TableStyles(0).GridColumnStyles(.CurrentCell.ColumnNumber), .CurrentCell.RowNumber, False)
                cm = CType(fMain.BindingContext(.DataSource, .DataMember), CurrencyManager)
                cm.EndCurrentEdit()
                cm.Refresh()
            End With
        End If
        ' Grids 2 and 3 are handled in the same way as the numbered ranges above and below them.
        ' Because of that, the single-digit numbers 2 and 3 also select a grid.
        If tabnumber = 0 OrElse tabnumber = 2 Then
            With DataGrid2
                .EndEdit(.TableStyles(0).GridColumnStyles(.CurrentCell.ColumnNumber), .CurrentCell.RowNumber, False)
                cm = CType(fMain.BindingContext(.DataSource, .DataMember), CurrencyManager)
                cm.EndCurrentEdit()
                cm.Refresh()
            End With
        End If
        If tabnumber = 0 OrElse tabnumber = 3 Then
            With DataGrid3
                .EndEdit(.TableStyles(0).GridColumnStyles(.CurrentCell.ColumnNumber), .CurrentCell.RowNumber, False)
                cm = CType(fMain.BindingContext(.DataSource, .DataMember), CurrencyManager)
                cm.EndCurrentEdit()
                cm.Refresh()
            End With
        End If
        If tabnumber = 0 OrElse tabnumber = 31 Then
            With DataGrid31
                .EndEdit(.TableStyles(0).GridColumnStyles(.CurrentCell.ColumnNumber), .CurrentCell.RowNumber, False)
                cm = CType(fMain.BindingContext(.DataSource, .DataMember), CurrencyManager)
                cm.EndCurrentEdit()
                cm.Refresh()
            End With
        End If
        If tabnumber = 0 OrElse tabnumber = 32 Then
            With DataGrid32
                .EndEdit(.TableStyles(0).GridColumnStyles(.CurrentCell.ColumnNumber), .CurrentCell.RowNumber, False)
                cm = CType(fMain.BindingContext(.DataSource, .DataMember), CurrencyManager)
                cm.EndCurrentEdit()
                cm.Refresh()
            End With
        End If
        If tabnumber = 0 OrElse tabnumber = 33 Then
            With DataGrid33
                .EndEdit(.TableStyles(0).GridColumnStyles(.CurrentCell.ColumnNumber), .CurrentCell.RowNumber, False)
                cm = CType(fMain.BindingContext(.DataSource, .DataMember), CurrencyManager)
                cm.EndCurrentEdit()
                cm.Refresh()
            End With
        End If
        If tabnumber = 0 OrElse tabnumber = 34 Then
            With DataGrid34
                .EndEdit(.TableStyles(0).GridColumnStyles(.CurrentCell.ColumnNumber), .CurrentCell.RowNumber, False)
                cm = CType(fMain.BindingContext(.DataSource, .DataMember), CurrencyManager)
                cm.EndCurrentEdit()
                cm.Refresh()
            End With
        End If
        If tabnumber = 0 OrElse tabnumber = 35 Then
            With DataGrid35
                .EndEdit(.TableStyles(0).GridColumnStyles(.CurrentCell.ColumnNumber), .CurrentCell.RowNumber, False)
                cm = CType(fMain.BindingContext(.DataSource, .DataMember), CurrencyManager)
                cm.EndCurrentEdit()
                cm.Refresh()
            End With
        End If
        If tabnumber = 0 OrElse tabnumber = 36 Then
            With DataGrid36
                .EndEdit(.TableStyles(0).GridColumnStyles(.CurrentCell.ColumnNumber), .CurrentCell.RowNumber, False)
                cm = CType(fMain.BindingContext(.DataSource, .DataMember), CurrencyManager)
                cm.EndCurrentEdit()
                cm.Refresh()
            End With
        End If
        If tabnumber = 0 OrElse tabnumber = 37 Then
            With DataGrid37
                .EndEdit(.TableStyles(0).GridColumnStyles(.CurrentCell.ColumnNumber), .CurrentCell.RowNumber, False)
                cm = CType(fMain.BindingContext(.DataSource, .DataMember), CurrencyManager)
                cm.EndCurrentEdit()
                cm.Refresh()
            End With
        End If
        If tabnumber = 0 OrElse tabnumber = 38 Then
            With DataGrid38
                .EndEdit(.TableStyles(0).GridColumnStyles(.CurrentCell.ColumnNumber), .CurrentCell.RowNumber, False)
                cm = CType(fMain.BindingContext(.DataSource, .DataMember), CurrencyManager)
                cm.EndCurrentEdit()
                cm.Refresh()
            End With
        End If
        If tabnumber = 0 OrElse tabnumber = 39 Then
            With DataGrid39
                .EndEdit(.TableStyles(0).GridColumnStyles(.CurrentCell.ColumnNumber), .CurrentCell.RowNumber, False)
                cm = CType(fMain.BindingContext(.DataSource, .DataMember), CurrencyManager)
                cm.EndCurrentEdit()
                cm.Refresh()
            End With
        End If
        If tabnumber = 0 OrElse tabnumber = 40 Then
            With DataGrid40
                .EndEdit(.TableStyles(0).GridColumnStyles(.CurrentCell.ColumnNumber), .CurrentCell.RowNumber, False)
                cm = CType(fMain.BindingContext(.DataSource, .DataMember), CurrencyManager)
                cm.EndCurrentEdit()
                cm.Refresh()
            End With
        End If
        If tabnumber = 0 OrElse tabnumber = 41 Then
            With DataGrid41
                .EndEdit(.TableStyles(0).GridColumnStyles(.CurrentCell.ColumnNumber), .CurrentCell.RowNumber, False)
                cm = CType(fMain.BindingContext(.DataSource, .DataMember), CurrencyManager)
                cm.EndCurrentEdit()
                cm.Refresh()
            End With
        End If
        ' Drops the last reference held by this method. Each block above fetches its own manager,
        ' so nothing carries over between grids.
        cm = Nothing
        ' Moves keyboard focus away from the grids to TabControl2 once all the commits are done.
        TabControl2.Focus()
    End Sub

    ''' <summary>
    ''' Closes the open database view. It clears GDSMain, restores the default tab captions and
    ''' dialog state, marks the database closed, and blanks and disables the trunk banks. A wait
    ''' cursor is shown on both fMain and this control while the work runs.
    ''' </summary>
    Public Sub CloseDBFile()
        fMain.Cursor = Cursors.WaitCursor
        Me.Cursor = Cursors.WaitCursor
        ' Clears GDSMain first, before any grid or caption is touched.
        GDSMain.Clear()
        ' Gives each of the eleven grids, 11 through 21, focus once in turn after the clear.
        DataGrid11.Focus()
        DataGrid12.Focus()
        DataGrid13.Focus()
        DataGrid14.Focus()
        DataGrid15.Focus()
        DataGrid16.Focus()
        DataGrid17.Focus()
        DataGrid18.Focus()
        DataGrid19.Focus()
        DataGrid20.Focus()
        DataGrid21.Focus()
        ' Three sets of tabs carry bank captions, and all are reset to "Bank N": TabPage01 to
        ' TabPage010, TabPage30 to TabPage39, and DynTBS_A.TabPage1 to TabPage10. The second set
        ' is offset by 29; for example, TabPage35 becomes "Bank 6".
        TabPage01.Text = "Bank 1"
        TabPage30.Text = "Bank 1"
        DynTBS_A.TabPage1.Text = "Bank 1"
        TabPage02.Text = "Bank 2"
        TabPage31.Text = "Bank 2"
        DynTBS_A.TabPage2.Text = "Bank 2"
        TabPage03.Text = "Bank 3"
        TabPage32.Text = "Bank 3"
        DynTBS_A.TabPage3.Text = "Bank 3"
        TabPage04.Text = "Bank 4"
        TabPage33.Text = "Bank 4"
        DynTBS_A.TabPage4.Text = "Bank 4"
        TabPage05.Text = "Bank 5"
        TabPage34.Text = "Bank 5"
        DynTBS_A.TabPage5.Text = "Bank 5"
        TabPage06.Text = "Bank 6"
        TabPage35.Text = "Bank 6"
        DynTBS_A.TabPage6.Text = "Bank 6"
        TabPage07.Text = "Bank 7"
        TabPage36.Text = "Bank 7"
        DynTBS_A.TabPage7.Text = "Bank 7"
        TabPage08.Text = "Bank 8"
        TabPage37.Text = "Bank 8"
        DynTBS_A.TabPage8.Text = "Bank 8"
        TabPage09.Text = "Bank 9"
        TabPage38.Text = "Bank 9"
        DynTBS_A.TabPage9.Text = "Bank 9"
        TabPage010.Text = "Bank 10"
        TabPage39.Text = "Bank 10"
        DynTBS_A.TabPage10.Text = "Bank 10"
        ' fMain closes its data dialogs before DBOpen is cleared.
        fMain.CloseDataDialogs()
        ' Set before ReSize1 and StatusBarDatabase run, so anything they read from DBOpen already
        ' sees the database as closed.
        DBOpen = False
        Me.ReSize1()
        fMain.StatusBarDatabase()
        fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow
        ' Blanks the bank records after the cursors are restored. EmptyTBS itself uses the current
        ' radio type to choose the reset trunk type.
        EmptyTBS()
        ' Turns the trunk-bank editing off while no database is open.
        EnableTBS(False)
        ' Refreshes the trunk-bank editor again, after EnableTBS(False), so it shows the blanked
        ' records in the disabled state.
        If DynTBS_A IsNot Nothing Then DynTBS_A.Updates()
    End Sub

End Class
