' Builds the main form's scanner-specific layout from the selected radio type. Common sorts
' _RadioType into one of five scanner classes and, for each class, sets ScannerClass, builds the
' matching front panel inside VirtualScanner1, sizes VirtualScanner1 from that panel, adds tab
' pages to TabControl1 in a fixed order, sets menu and button visibility, and sets the three
' database or favorites prompt strings. After the class-specific work it refreshes grid visibility
' and creates the floating ScannerControl1. RS_ConvertULDelay_A turns a delay setting's text into
' a numeric code string for a few models. GetTabOrder and FindInList read back the tab order and
' find a tab's position in it. Option Compare Text makes the string Select Case tests in this file
' ignore case.
Option Compare Text

Imports System.ComponentModel

Partial Module RadioSpecific

    ''' <summary>
    ''' Works on fMain through the With block. A _RadioType that matches no case changes nothing
    ''' inside the Select: no ScannerClass, no front panel and no tabs. The grid and ScannerControl1
    ''' steps after End Select still run. The resources object must hold the keys "TabPage11",
    ''' "TabPage14" and "FrontPanel_DMA1" for the classes that use them.
    ''' </summary>
    Private Sub Common(resources As ComponentResourceManager)
        With fMain
            ' TabControl1 shows its pages in the order of the Controls.Add calls, so the sequence
            ' inside each case is that class's visible tab order.
            Select Case _RadioType
                Case RadioType.BC250D, RadioType.BC296D, RadioType.BC785D,
                     RadioType.BC780XLT, RadioType.BC796D
                    ScannerClass = 1
                    ' Keypad and control are set up for the current radio type before they go into
                    ' Panel1. Display1 is added first, which puts it at index 0 of
                    ' Panel1.Controls, the top of the WinForms z-order.
                    VirtualScanner1.Keypad_A1 = New Keypad_A
                    VirtualScanner1.Keypad_A1.ChangeType()
                    VirtualScanner1.ScannerControl_A1 = New Control_A
                    VirtualScanner1.ScannerControl_A1.Value = 0
                    VirtualScanner1.ScannerControl_A1.RadioTypeChange()
                    VirtualScanner1.Panel1.Controls.Add(VirtualScanner1.Display1)
                    VirtualScanner1.Panel1.Controls.Add(VirtualScanner1.Keypad_A1)
                    VirtualScanner1.Panel1.Controls.Add(VirtualScanner1.ScannerControl_A1)
                    ' In horizontal mode the height follows the keypad, so a 300-pixel keypad
                    ' gives 330. Vertical mode always uses 376.
                    If VerticalMode = False Then
                        VirtualScannerHeight = VirtualScanner1.Keypad_A1.Height + 30
                    Else
                        VirtualScannerHeight = 376
                    End If
                    VirtualScanner1.Height = VirtualScannerHeight
                    ' Class 1 builds fresh TabPage11 and TabPage14 on every call. Name is set
                    ' after ApplyResources, so the final name is "TabPage11" whatever the resource
                    ' entries hold.
                    .TabPage11 = New TabPage
                    DynDB_A = New DynamicDatabase_A
                    DynDB_A.TabControl2.SelectedIndex = 0
                    .TabPage11.Controls.Add(DynDB_A)
                    resources.ApplyResources(.TabPage11, "TabPage11")
                    .TabPage11.Name = "TabPage11"
                    .TabPage11.BackColor = SystemColors.Control
                    .TabPage14 = New TabPage
                    DynRW_A = New DynamicRadiowide_A ' ScannerClass1
                    .TabPage14.Controls.Add(DynRW_A)
                    resources.ApplyResources(.TabPage14, "TabPage14")
                    .TabPage14.Name = "TabPage14"
                    .TabPage14.BackColor = SystemColors.Control
                    ' Class 1 is the only class that adds TabPage14, and it adds neither TabPage6
                    ' nor TabPage7.
                    .TabControl1.Controls.Add(.TabPage12)
                    .TabControl1.Controls.Add(.TabPage13)
                    .TabControl1.Controls.Add(.TabPage11)
                    .TabControl1.Controls.Add(.TabPage14)
                    .TabControl1.Controls.Add(.TabPage3)
                    .TabControl1.Controls.Add(.TabPage1)
                    .TabControl1.Controls.Add(.TabPage17)
                    .TabControl1.Controls.Add(.TabPage22)
                    .TabControl1.Controls.Add(.TabPage19)
                    .TabControl1.Controls.Add(.TabPage18)
                    ' Each combo is cleared and refilled. Setting SelectedItem to the combo's
                    ' current Text then tries to reselect the entry that matches what the box
                    ' already shows.
                    DynRW_A.ComboBox12.Items.Clear()
                    DynRW_A.ComboBox12.Items.AddRange(RS_AddBaudData())
                    DynRW_A.ComboBox12.SelectedItem = DynRW_A.ComboBox12.Text
                    DynRW_A.ComboBox15.Items.Clear()
                    DynRW_A.ComboBox15.Items.AddRange(AddDelayData_A())
                    DynRW_A.ComboBox15.SelectedItem = DynRW_A.ComboBox15.Text
                    DynRW_A.ComboBox11.Items.Clear()
                    DynRW_A.ComboBox11.Items.AddRange(AddLightData_A())
                    DynRW_A.ComboBox11.SelectedItem = DynRW_A.ComboBox11.Text
                    .DatabaseToolStripMenuItem.Visible = True
                    .FavoritesEditorToolStripMenuItem.Visible = False
                    .ProfileEditorToolStripMenuItem.Visible = False
                    .ProScanNonDMAToolStripMenuItem.Visible = True
                    .ProScanDMAToolStripMenuItem.Visible = False
                    .SentinelToolStripMenuItem.Visible = False
                    .Button49.Text = "Copy / Move Selected Rows To Database or Other File"
                    .Button53.Visible = True
                    ' Runs only after DynDB_A has been placed on TabPage11 and the rest of the
                    ' class-1 layout is set.
                    DynDB_A.InitializeControls()
                    .Test_Button22.Visible = False
                    .Test_Button23.Visible = False
                    DB_Fav_Msg1 = "A Database File Must Be Open" & vbCr & vbCr & "Click on the Database menu then go to New or Open"
                    DB_Fav_Msg2 = vbCr & vbCr & "File Must Be Imported Using The Database -> Import Menu"
                    DB_Fav_Msg3 = "Loading Database  .  .  ."
                Case RadioType.BC346XT, RadioType.BC346XTC, RadioType.BCD396XT, RadioType.BCD996XT, RadioType.BCD325P2, RadioType.BCD996P2,
                     RadioType.BCD396T, RadioType.BCD996T, RadioType.BCT15, RadioType.BCT15X, RadioType.BR330T  ' DMA
                    ScannerClass = 2
                    VirtualScanner1.FrontPanel_DMA1 = New FrontPanel_DMA
                    VirtualScanner1.FrontPanel_DMA1.BackColor = Color.Silver
                    VirtualScanner1.FrontPanel_DMA1.Light1Color = Color.Lime
                    VirtualScanner1.FrontPanel_DMA1.Light1On = False
                    VirtualScanner1.FrontPanel_DMA1.Light2Color = Color.Lime
                    VirtualScanner1.FrontPanel_DMA1.Light2On = False
                    ' The resource values under "FrontPanel_DMA1" are applied after the colour and
                    ' light settings above, and Name is fixed afterwards.
                    resources.ApplyResources(VirtualScanner1.FrontPanel_DMA1, "FrontPanel_DMA1")
                    VirtualScanner1.FrontPanel_DMA1.Name = "FrontPanel_DMA1"
                    VirtualScanner1.FrontPanel_DMA1.KeyColor = KeyColor
                    VirtualScanner1.Panel1.Controls.Add(VirtualScanner1.FrontPanel_DMA1)
                    VirtualScannerHeight = VirtualScanner1.FrontPanel_DMA1.Height
                    VirtualScanner1.Height = VirtualScannerHeight
                    .TabPage11 = New TabPage
                    DynDB_B = New DynamicDatabase_B
                    DynDB_B.TabControl1.SelectedIndex = 0
                    .TabPage11.Controls.Add(DynDB_B)
                    resources.ApplyResources(.TabPage11, "TabPage11")
                    .TabPage11.Name = "TabPage11"
                    .TabPage11.BackColor = SystemColors.Control
                    .TabControl1.Controls.Add(.TabPage12)
                    ' By De Morgan, the Not over the chain of <> tests is true when the type
                    ' equals any of those six, so TabPage6 is added for BC346XT, BC346XTC,
                    ' BCD396XT, BCD996XT, BCT15X, BCD325P2 and BCD996P2. For example, BCD396T
                    ' makes every <> true, the Not gives False, and it is not BCD996P2, so no
                    ' TabPage6.
                    If Not (_RadioType <> RadioType.BC346XT AndAlso _RadioType <> RadioType.BC346XTC AndAlso
                        _RadioType <> RadioType.BCD396XT AndAlso _RadioType <> RadioType.BCD996XT AndAlso
                        _RadioType <> RadioType.BCT15X AndAlso _RadioType <> RadioType.BCD325P2) OrElse
                        _RadioType = RadioType.BCD996P2 Then
                        .TabControl1.Controls.Add(.TabPage6)
                    End If
                    .TabControl1.Controls.Add(.TabPage7)
                    .TabControl1.Controls.Add(.TabPage13)
                    .TabControl1.Controls.Add(.TabPage11)
                    .TabControl1.Controls.Add(.TabPage3)
                    .TabControl1.Controls.Add(.TabPage1)
                    .TabControl1.Controls.Add(.TabPage17)
                    .TabControl1.Controls.Add(.TabPage22)
                    ' TabPage20 and TabPage21 can be Nothing, so they are added only when they
                    ' have been set.
                    If .TabPage20 IsNot Nothing Then
                        .TabControl1.Controls.Add(.TabPage20)
                    End If
                    If .TabPage21 IsNot Nothing Then
                        .TabControl1.Controls.Add(.TabPage21)
                    End If
                    .TabControl1.Controls.Add(.TabPage19)
                    .TabControl1.Controls.Add(.TabPage18)
                    .DatabaseToolStripMenuItem.Visible = True
                    .FavoritesEditorToolStripMenuItem.Visible = False
                    .ProfileEditorToolStripMenuItem.Visible = False
                    ' Classes 3 and 4 never set these three menu items, so with those classes they
                    ' keep whatever visibility they already had.
                    .ProScanNonDMAToolStripMenuItem.Visible = False
                    .ProScanDMAToolStripMenuItem.Visible = True
                    .SentinelToolStripMenuItem.Visible = True
                    .Button49.Text = "Copy / Move Selected Rows To Database or Other File"
                    .Button53.Visible = True
                    .Test_Button22.Visible = True
                    .Test_Button23.Visible = True
                    DB_Fav_Msg1 = "A Database File Must Be Open" & vbCr & vbCr & "Click on the Database menu then go to New or Open"
                    DB_Fav_Msg2 = vbCr & vbCr & "File Must Be Imported Using The Database -> Import Menu"
                    DB_Fav_Msg3 = "Loading Database  .  .  ."
                ' Class 3 adds TabPage6 and TabPage7 for every model in it. It creates no
                ' TabPage11 database page, and its tab list never includes TabPage21.
                Case RadioType.BCD536HP, RadioType.UBCD536PT  ' Uniden BC HP
                    ScannerClass = 3
                    VirtualScanner1.FrontPanel_HP1 = New FrontPanel_HP
                    VirtualScanner1.FrontPanel_HP1.KeyColor = KeyColor
                    VirtualScanner1.Panel1.Controls.Add(VirtualScanner1.FrontPanel_HP1)
                    VirtualScannerHeight = VirtualScanner1.FrontPanel_HP1.Height
                    VirtualScanner1.Height = VirtualScannerHeight
                    .TabControl1.Controls.Add(.TabPage12)
                    .TabControl1.Controls.Add(.TabPage6)
                    .TabControl1.Controls.Add(.TabPage7)
                    .TabControl1.Controls.Add(.TabPage13)
                    .TabControl1.Controls.Add(.TabPage3)
                    .TabControl1.Controls.Add(.TabPage1)
                    .TabControl1.Controls.Add(.TabPage17)
                    .TabControl1.Controls.Add(.TabPage22)
                    If .TabPage20 IsNot Nothing Then
                        .TabControl1.Controls.Add(.TabPage20)
                    End If
                    .TabControl1.Controls.Add(.TabPage19)
                    .TabControl1.Controls.Add(.TabPage18)
                    ' The Favorites Editor replaces the Database menu, and Button49's text drops
                    ' the database target to match.
                    .DatabaseToolStripMenuItem.Visible = False
                    .FavoritesEditorToolStripMenuItem.Visible = True
                    .FavoritesEditorToolStripMenuItem.Text = "    &Favorite Editor"
                    .ProfileEditorToolStripMenuItem.Visible = True
                    .Button49.Text = "Copy / Move Selected Rows To Other File"
                    .Button53.Visible = False
                    .Test_Button22.Visible = False
                    .Test_Button23.Visible = False
                    DB_Fav_Msg1 = "A Favorites File Must Be Open" & vbCr & vbCr & "Click the Favorites Editor check box in the main menu then go to " &
                                  "the File menu then go to New or Open"
                    DB_Fav_Msg2 = vbCr & vbCr & "File Must Be Imported Using The Favorites Editor -> File -> Import Menu"
                    DB_Fav_Msg3 = "Loading Favorites  .  .  ."
                ' Class 4 sets up the same way as class 3 and then also reads the Sentinel display colours,
                ' which no other class does.
                Case RadioType.SDS100, RadioType.SDS100E, RadioType.SDS150, RadioType.SDS200,
                     RadioType.SDS200E, RadioType.USDS100, RadioType.UBCD3600XLT,
                     RadioType.UBCD436PT, RadioType.BCD436HP  'Uniden Sentinel
                    ScannerClass = 4
                    ' The front panel and tab sequence match class 3. The difference, noted above,
                    ' is the Sentinel colour read at the end of the case.
                    VirtualScanner1.FrontPanel_SDS1 = New FrontPanel_SDS
                    VirtualScanner1.FrontPanel_SDS1.KeyColor = KeyColor
                    VirtualScanner1.Panel1.Controls.Add(VirtualScanner1.FrontPanel_SDS1)
                    VirtualScannerHeight = VirtualScanner1.FrontPanel_SDS1.Height
                    VirtualScanner1.Height = VirtualScannerHeight
                    .TabControl1.Controls.Add(.TabPage12)
                    .TabControl1.Controls.Add(.TabPage6)
                    .TabControl1.Controls.Add(.TabPage7)
                    .TabControl1.Controls.Add(.TabPage13)
                    .TabControl1.Controls.Add(.TabPage3)
                    .TabControl1.Controls.Add(.TabPage1)
                    .TabControl1.Controls.Add(.TabPage17)
                    .TabControl1.Controls.Add(.TabPage22)
                    If .TabPage20 IsNot Nothing Then
                        .TabControl1.Controls.Add(.TabPage20)
                    End If
                    .TabControl1.Controls.Add(.TabPage19)
                    .TabControl1.Controls.Add(.TabPage18)
                    .DatabaseToolStripMenuItem.Visible = False
                    .FavoritesEditorToolStripMenuItem.Visible = True
                    .FavoritesEditorToolStripMenuItem.Text = "    &Favorite Editor"
                    .ProfileEditorToolStripMenuItem.Visible = True
                    .Button49.Text = "Copy / Move Selected Rows To Other File"
                    .Button53.Visible = False
                    .Test_Button22.Visible = False
                    .Test_Button23.Visible = False
                    DB_Fav_Msg1 = "A Favorites File Must Be Open" & vbCr & vbCr & "Click the Favorites Editor check box in the main menu then go to " &
                                  "the File menu then go to New or Open"
                    DB_Fav_Msg2 = vbCr & vbCr & "File Must Be Imported Using The Favorites Editor -> File -> Import Menu"
                    DB_Fav_Msg3 = "Loading Favorites  .  .  ."
                    ' Runs last in the case, after the front panel, tabs and menus are in place.
                    General.ReadSDSProfileColors(False)
                ' Class 5 reuses the same FrontPanel_DMA setup as class 2, but it builds no
                ' TabPage11 and never adds TabPage6.
                Case RadioType.UBC125XLT, RadioType.BCD160DN, RadioType.BCD260DN, RadioType.UBCD160DN,
                     RadioType.UBCD260DN, RadioType.BC125AT, RadioType.UBC126AT
                    ScannerClass = 5
                    VirtualScanner1.FrontPanel_DMA1 = New FrontPanel_DMA
                    VirtualScanner1.FrontPanel_DMA1.BackColor = Color.Silver
                    VirtualScanner1.FrontPanel_DMA1.Light1Color = Color.Lime
                    VirtualScanner1.FrontPanel_DMA1.Light1On = False
                    VirtualScanner1.FrontPanel_DMA1.Light2Color = Color.Lime
                    VirtualScanner1.FrontPanel_DMA1.Light2On = False
                    resources.ApplyResources(VirtualScanner1.FrontPanel_DMA1, "FrontPanel_DMA1")
                    VirtualScanner1.FrontPanel_DMA1.Name = "FrontPanel_DMA1"
                    VirtualScanner1.FrontPanel_DMA1.KeyColor = KeyColor
                    VirtualScanner1.Panel1.Controls.Add(VirtualScanner1.FrontPanel_DMA1)
                    VirtualScannerHeight = VirtualScanner1.FrontPanel_DMA1.Height
                    VirtualScanner1.Height = VirtualScannerHeight
                    .TabControl1.Controls.Add(.TabPage12)
                    Select Case _RadioType
                        Case RadioType.BC125AT, RadioType.UBC126AT, RadioType.UBC125XLT
                            ' don't show quickkey tab
                        Case Else
                            .TabControl1.Controls.Add(.TabPage7)
                    End Select
                    .TabControl1.Controls.Add(.TabPage13)
                    .TabControl1.Controls.Add(.TabPage3)
                    .TabControl1.Controls.Add(.TabPage1)
                    .TabControl1.Controls.Add(.TabPage17)
                    .TabControl1.Controls.Add(.TabPage22)
                    If .TabPage20 IsNot Nothing Then
                        .TabControl1.Controls.Add(.TabPage20)
                    End If
                    If .TabPage21 IsNot Nothing Then
                        .TabControl1.Controls.Add(.TabPage21)
                    End If
                    .TabControl1.Controls.Add(.TabPage19)
                    .TabControl1.Controls.Add(.TabPage18)
                    .DatabaseToolStripMenuItem.Visible = False
                    .FavoritesEditorToolStripMenuItem.Visible = True
                    ' Class 5 reuses the Favorites Editor menu item and relabels it as a Database
                    ' Editor. The DB_Fav messages below point to that item.
                    .FavoritesEditorToolStripMenuItem.Text = "    &Database Editor"
                    .ProfileEditorToolStripMenuItem.Visible = False
                    .ProScanNonDMAToolStripMenuItem.Visible = False
                    .ProScanDMAToolStripMenuItem.Visible = True
                    .SentinelToolStripMenuItem.Visible = True
                    .Button49.Text = "Copy / Move Selected Rows To Database or Other File"
                    .Button53.Visible = True
                    .Test_Button22.Visible = True
                    .Test_Button23.Visible = True
                    DB_Fav_Msg1 = "A Database File Must Be Open" & vbCr & vbCr & "Click the Database Editor check box in the main menu"
                    DB_Fav_Msg2 = vbCr & vbCr & "File Must Be Imported Using The Database Editor -> File -> Import Menu"
                    DB_Fav_Msg3 = "Loading Database  .  .  ."
            End Select
            ' Everything from here runs for every radio type, including types matched by no case
            ' above.
            SetGridVisibles1()
            SetGridVisibles2()
            ' A new ScannerControl is created on every call and shown as a window owned by fMain.
            ' It is hidden again until ProgramFinishedLoading2 is True.
            ScannerControl1 = New ScannerControl
            ScannerControl1.Show(fMain)
            If ProgramFinishedLoading2 = False Then
                ScannerControl1.Visible = False
            End If
            ' Takes its style from ControlBoxFullStyle, which is applied whether or not the window
            ' is visible.
            ScannerControl1.FullStyle = ControlBoxFullStyle
        End With
    End Sub

    ''' <summary>
    ''' Returns the code string for a delay setting's text, but only for BC246T, BC246TPlus,
    ''' BC780XLT, BC785D and BC796D. Any other type, or text not listed for the type, returns "".
    ''' For example, BC785D with "INFINITE" gives "5", and BC246T with "1" gives "". Under Option
    ''' Compare Text, "none" matches "NONE".
    ''' </summary>
    Public Function RS_ConvertULDelay_A(ByVal str1 As String) As String

        Select Case _RadioType
            Case RadioType.BC246T, RadioType.BC246TPlus
                ' The BC246T models recognise only two values, and they map in reverse list order:
                ' "NONE" gives "2" and "2" gives "1".
                Select Case str1
                    Case "NONE"
                        Return "2"
                    Case "2"
                        Return "1"
                End Select

            Case RadioType.BC780XLT, RadioType.BC785D, RadioType.BC796D
                ' The eight accepted values map to "1" through "8" in the order listed. Values
                ' such as "3" or "5" are not listed and fall through to "".
                Select Case str1
                    Case "NONE"
                        Return "1"
                    Case "1"
                        Return "2"
                    Case "2"
                        Return "3"
                    Case "4"
                        Return "4"
                    Case "INFINITE"
                        Return "5"
                    Case "-2"
                        Return "6"
                    Case "-5"
                        Return "7"
                    Case "-10"
                        Return "8"
                End Select

        End Select

        ' This is the fallback for both unhandled types and unrecognised text in a handled type.
        Return ""
    End Function

    ''' <summary>
    ''' Returns a snapshot of the tab page names in their current display order. It is empty when
    ''' TabControl1 has no pages, and later tab changes do not update it.
    ''' </summary>
    Private Function GetTabOrder() As List(Of String)
        Dim list As New List(Of String)
        For Each tb As TabPage In fMain.TabControl1.TabPages
            list.Add(tb.Name)
        Next
        Return list
    End Function

    ''' <summary>The position of Name in List, or -1 when it is not there.</summary>
    Private Function FindInList(List As List(Of String), Name As String) As Integer
        ' List.IndexOf uses the default string equality, so this match is case-sensitive despite
        ' Option Compare Text. With duplicate names, it returns the first position.
        Return List.IndexOf(Name)
    End Function

End Module
