' Rebuilds the main form's tabs and the virtual scanner display whenever the selected radio type
' changes. RS_InitRadioType hides the display, saves the current tab order and selection, then
' removes and disposes the per-type tabs and controls. It resets network audio for types that
' can't keep it, and sets limits and display size for the new type, building the optional tabs
' before Common runs. It then reorders the remaining pages against the saved order, restores the
' selected page and allows resizing again. Option Compare Text makes the string tests here, such
' as tab names and "URL", ignore letter case.
Option Compare Text

Imports System.ComponentModel

Partial Module RadioSpecific

    Public Sub RS_InitRadioType()
        Dim frm As FrmMain = Main.fMain
        ' The page is remembered by name, not by object, because pages may be disposed and
        ' recreated before the selection is restored near the end.
        Dim CurTab As String = frm.TabControl1.SelectedTab.Name

        ' Reads the properties stored for FrmMain in its designer resources, so recreated tab
        ' pages get the same settings the designer gave them.
        Dim resources As New ComponentResourceManager(GetType(FrmMain))
        frm.Cursor = Cursors.WaitCursor
        ' Stays True for the whole teardown and rebuild; it is cleared only just before
        ' RS_SetViewSize, so no resize runs against half-built controls.
        NoResizeFlag = True
        'Hide the display
        VirtualScanner1.Display1.Visible = False
        frm.Panel3.Visible = False
        VirtualScanner1.Mute_CheckBox.Visible = False
        VirtualScanner1.FrequencyDisplay1.Visible = False
        frm.ClearScannerData()
        DisplaysOff()
        ' The order is captured before any page is removed, so it can be reapplied to whatever set
        ' of pages the new type ends up with.
        Dim TabOrder As List(Of String) = GetTabOrder() '18/04/2023
        ' Lets pending window messages run, so the hidden display and cleared data are painted
        ' before the slower teardown that follows.
        Application.DoEvents()
        'remove these tabs
        frm.TabControl1.Controls.Remove(frm.TabPage12)
        frm.TabControl1.Controls.Remove(frm.TabPage13)
        frm.TabControl1.Controls.Remove(frm.TabPage11)
        frm.TabControl1.Controls.Remove(frm.TabPage14)
        frm.TabControl1.Controls.Remove(frm.TabPage3)
        frm.TabControl1.Controls.Remove(frm.TabPage1)
        frm.TabControl1.Controls.Remove(frm.TabPage17)
        frm.TabControl1.Controls.Remove(frm.TabPage22)

        frm.TabControl1.Controls.Remove(frm.TabPage20)
        frm.TabControl1.Controls.Remove(frm.TabPage21)
        frm.TabControl1.Controls.Remove(frm.TabPage19)
        frm.TabControl1.Controls.Remove(frm.TabPage18)
        frm.TabControl1.Controls.Remove(frm.TabPage6)
        frm.TabControl1.Controls.Remove(frm.TabPage7)
        '
        If DynamicBandScope1 IsNot Nothing Then
            ' Each control is disposed and then set to Nothing, so the IsNot Nothing guards skip
            ' it on a later call and the setup code below has to create a fresh instance.
            DynamicBandScope1.Dispose()
            DynamicBandScope1 = Nothing
        End If
        If frm.TabPage20 IsNot Nothing Then
            frm.TabPage20.Dispose()
            frm.TabPage20 = Nothing
        End If
        If frm.TabPage21 IsNot Nothing Then
            frm.TabPage21.Dispose()
            frm.TabPage21 = Nothing
        End If
        If DynDB_A IsNot Nothing Then
            DynDB_A.Dispose()
            DynDB_A = Nothing
        End If
        If DynDB_B IsNot Nothing Then
            DynDB_B.Dispose()
            DynDB_B = Nothing
        End If
        If DynDB_C IsNot Nothing Then
            DynDB_C.Dispose()
            DynDB_C = Nothing
        End If
        If DynDB_D IsNot Nothing Then
            DynDB_D.Dispose()
            DynDB_D = Nothing
        End If
        ' TabPage11 and TabPage14 are disposed as well as removed, while the other removed pages
        ' are only taken out of the tab control and kept.
        If frm.TabPage11 IsNot Nothing Then
            frm.TabPage11.Dispose()
            frm.TabPage11 = Nothing
        End If
        If DynRW_A IsNot Nothing Then
            DynRW_A.Dispose()
            DynRW_A = Nothing
        End If
        If frm.TabPage14 IsNot Nothing Then
            frm.TabPage14.Dispose()
            frm.TabPage14 = Nothing
        End If
        ' Every front panel and the keypad on VirtualScanner1 are released, whichever one was
        ' showing, so nothing from the previous type remains.
        If VirtualScanner1.Keypad_A1 IsNot Nothing Then
            VirtualScanner1.Keypad_A1.Dispose()
            VirtualScanner1.Keypad_A1 = Nothing
        End If
        If VirtualScanner1.ScannerControl_A1 IsNot Nothing Then
            VirtualScanner1.ScannerControl_A1.Dispose()
            VirtualScanner1.ScannerControl_A1 = Nothing
        End If
        If VirtualScanner1.FrontPanel_DMA1 IsNot Nothing Then
            VirtualScanner1.FrontPanel_DMA1.Dispose()
            VirtualScanner1.FrontPanel_DMA1 = Nothing
        End If
        If VirtualScanner1.FrontPanel_HP1 IsNot Nothing Then
            VirtualScanner1.FrontPanel_HP1.Dispose()
            VirtualScanner1.FrontPanel_HP1 = Nothing
        End If
        If VirtualScanner1.FrontPanel_SDS1 IsNot Nothing Then
            VirtualScanner1.FrontPanel_SDS1.Dispose()
            VirtualScanner1.FrontPanel_SDS1 = Nothing
        End If
        If ScannerControl1 IsNot Nothing Then
            ScannerControl1.Close()
            ScannerControl1.Dispose()
            ScannerControl1 = Nothing
        End If

        ' Network audio and a network command link are kept only for the types in the first case.
        ' For every other type, any capture source set to "URL" goes back to the primary capture
        ' device and is restarted, and the network audio client is released. A "URL" command port
        ' becomes "NONE" and the serial port is closed.
        Select Case _RadioType
            Case RadioType.BCD536HP, RadioType.SDS200, RadioType.SDS200E
            'Don't close
            Case Else
                If WaveInIDREC = "URL" Then
                    WaveInIDREC = "Primary Sound Capture Device"
                    fMain.StartAudioREC(True)
                End If
                If WaveInIDSC = "URL" Then
                    WaveInIDSC = "Primary Sound Capture Device"
                    fMain.StartWaveInSC(True)
                End If
                If WaveInIDWS = "URL" Then
                    WaveInIDWS = "Primary Sound Capture Device"
                    fMain.StartWaveInWS(True)
                End If
                If WaveInIDSOIP = "URL" Then
                    WaveInIDSOIP = "Primary Sound Capture Device"
                    fMain.StartWaveInSOIP(True)
                End If
                'Dispose of Audio URL when switching to another radio type
                If Main.fMain.URLAudioClient1 IsNot Nothing Then
                    Main.fMain.URLAudioClient1.Dispose()
                    Main.fMain.URLAudioClient1 = Nothing
                End If
                If Main.CommPort = "URL" Then
                    Main.CommPort = "NONE"
                    fMain.SerialPortClose()
                    DisplaysOff()
                End If
        End Select
        'Select Case radio type supported as of 22-Jan-2019
        'Assume all tabs are removed and leave MAIN tab visible
        Select Case _RadioType
            ' The first five cases set MaxChannels and adjust the DynRW_A panel, but never assign
            ' ScannerSingleSiteDMA, so it keeps the value left by the previous type.
            Case RadioType.BC250D
                MaxChannels = 1100
                ' DynRW_A was set to Nothing above, so the panel lines that follow depend on
                ' Common having created a new instance first; placed before Common they would hit
                ' a null reference.
                Common(resources)
                DisplaySize = New Size(305, 113)
                VirtualScanner1.Display1.Size = DisplaySize
                DynRW_A.Label85.Visible = False
                DynRW_A.CheckBox5.Visible = False
                DynRW_A.Label35.Visible = True
                DynRW_A.CheckBox19.Visible = True
                DynRW_A.GroupBox5.Text = "Chain Search"
                DynRW_A.Label67.Visible = True
                DynRW_A.CheckBox20.Visible = True
                DynRW_A.Label6.Visible = True
                DynRW_A.CheckBox3.Visible = True
                ' The first two cases are identical except for this line: the search group box is
                ' hidden here and shown in the next case.
                DynRW_A.GroupBox5.Visible = False
                MaxTextLength = 16
            Case RadioType.BC296D
                MaxChannels = 1100
                Common(resources)
                DisplaySize = New Size(305, 113)
                VirtualScanner1.Display1.Size = DisplaySize
                DynRW_A.Label85.Visible = False
                DynRW_A.CheckBox5.Visible = False
                DynRW_A.Label35.Visible = True
                DynRW_A.CheckBox19.Visible = True
                DynRW_A.GroupBox5.Text = "Chain Search"
                DynRW_A.Label67.Visible = True
                DynRW_A.CheckBox20.Visible = True
                DynRW_A.Label6.Visible = True
                DynRW_A.CheckBox3.Visible = True
                DynRW_A.GroupBox5.Visible = True
                MaxTextLength = 16
            Case RadioType.BC780XLT
                MaxChannels = 550
                Common(resources)
                DisplaySize = New Size(350, 132)
                VirtualScanner1.Display1.Size = DisplaySize
                ' This type reverses the first two: it shows Label85 and CheckBox5, hides Label35,
                ' CheckBox19, Label67 and CheckBox20, and gives the group a plain title.
                DynRW_A.Label85.Visible = True
                DynRW_A.CheckBox5.Visible = True
                DynRW_A.Label35.Visible = False
                DynRW_A.CheckBox19.Visible = False
                DynRW_A.GroupBox5.Text = "Search"
                DynRW_A.Label67.Visible = False
                DynRW_A.CheckBox20.Visible = False
                DynRW_A.Label6.Visible = True
                DynRW_A.CheckBox3.Visible = True
                DynRW_A.GroupBox5.Visible = True
                MaxTextLength = 16
            Case RadioType.BC785D
                MaxChannels = 1100
                Common(resources)
                DisplaySize = New Size(305, 113)
                VirtualScanner1.Display1.Size = DisplaySize
                ' This case and the next are identical; they differ from the first two only by
                ' also showing Label85 and CheckBox5.
                DynRW_A.Label85.Visible = True
                DynRW_A.CheckBox5.Visible = True
                DynRW_A.Label35.Visible = True
                DynRW_A.CheckBox19.Visible = True
                DynRW_A.GroupBox5.Text = "Chain Search"
                DynRW_A.Label67.Visible = True
                DynRW_A.CheckBox20.Visible = True
                DynRW_A.Label6.Visible = True
                DynRW_A.CheckBox3.Visible = True
                DynRW_A.GroupBox5.Visible = True
                MaxTextLength = 16
            Case RadioType.BC796D
                MaxChannels = 1100
                Common(resources)
                DisplaySize = New Size(305, 113)
                VirtualScanner1.Display1.Size = DisplaySize
                DynRW_A.Label85.Visible = True
                DynRW_A.CheckBox5.Visible = True
                DynRW_A.Label35.Visible = True
                DynRW_A.CheckBox19.Visible = True
                DynRW_A.GroupBox5.Text = "Chain Search"
                DynRW_A.Label67.Visible = True
                DynRW_A.CheckBox20.Visible = True
                DynRW_A.Label6.Visible = True
                DynRW_A.CheckBox3.Visible = True
                DynRW_A.GroupBox5.Visible = True
                MaxTextLength = 16
            ' Cases that don't assign MaxChannels or ScannerSingleSiteDMA leave the value set for
            ' the previously selected type. Where the optional tabs are built, SetupBandScopeTab
            ' and SetupCChOutputTab always run before Common.
            Case RadioType.BCT15, RadioType.BCD996T
                ScannerSingleSiteDMA = False
                SetupBandScopeTab(resources)
                Common(resources)
                DisplaySize = New Size(281, 119)
                VirtualScanner1.Display1.Size = DisplaySize
                MaxTextLength = 16
            Case RadioType.BCD396T
                ' Set True here, unlike the neighbouring cases.
                ScannerSingleSiteDMA = True
                SetupBandScopeTab(resources)
                Common(resources)
                DisplaySize = New Size(281, 119)
                VirtualScanner1.Display1.Size = DisplaySize
                MaxTextLength = 16
            Case RadioType.BR330T
                ScannerSingleSiteDMA = True 'Was False
                Common(resources)
                DisplaySize = New Size(281, 119)
                VirtualScanner1.Display1.Size = DisplaySize
                MaxTextLength = 16
            Case RadioType.BC346XT, RadioType.BC346XTC, RadioType.BCD396XT, RadioType.BCD325P2
                ScannerSingleSiteDMA = False
                SetupBandScopeTab(resources)
                SetupCChOutputTab(resources)
                Common(resources)
                DisplaySize = New Size(281, 119)
                VirtualScanner1.Display1.Size = DisplaySize
                MaxTextLength = 16
            Case RadioType.BCT15X, RadioType.BCD996XT, RadioType.BCD996P2
                ScannerSingleSiteDMA = False
                SetupBandScopeTab(resources)
                SetupCChOutputTab(resources)
                Common(resources)
                DisplaySize = New Size(281, 119)
                VirtualScanner1.Display1.Size = DisplaySize
                MaxTextLength = 16
            Case RadioType.BCD536HP, RadioType.UBCD536PT
                ScannerSingleSiteDMA = False
                Common(resources)
                DisplaySize = New Size(436, 107)
                VirtualScanner1.Display1.Size = DisplaySize
                ' This case and the next three use a text limit of 64; every other case uses 16.
                MaxTextLength = 64
            Case RadioType.BCD436HP, RadioType.UBCD436PT, RadioType.UBCD3600XLT
                ScannerSingleSiteDMA = False 'Changed from True for BCD436HP 8-Apr-2021
                Common(resources)
                DisplaySize = New Size(292, 263)
                VirtualScanner1.Display1.Size = DisplaySize
                MaxTextLength = 64
            Case RadioType.SDS100, RadioType.SDS150, RadioType.SDS100E, RadioType.USDS100
                ScannerSingleSiteDMA = False
                Common(resources)
                DisplaySize = New Size(362, 263)
                VirtualScanner1.Display1.Size = DisplaySize
                MaxTextLength = 64
            Case RadioType.SDS200, RadioType.SDS200E
                ScannerSingleSiteDMA = False
                Common(resources)
                DisplaySize = New Size(362, 263)
                VirtualScanner1.Display1.Size = DisplaySize
                MaxTextLength = 64
            Case RadioType.BCD160DN, RadioType.BCD260DN, RadioType.UBCD160DN, RadioType.UBCD260DN
                ' These cases set MaxChannels but not ScannerSingleSiteDMA.
                MaxChannels = 1100
                SetupBandScopeTab(resources)
                Common(resources)
                DisplaySize = New Size(281, 119)
                VirtualScanner1.Display1.Size = DisplaySize
                MaxTextLength = 16
            Case RadioType.BC125AT, RadioType.UBC125XLT, RadioType.UBC126AT
                MaxChannels = 550
                Common(resources)
                DisplaySize = New Size(281, 119)
                VirtualScanner1.Display1.Size = DisplaySize
                MaxTextLength = 16
        End Select
        '20/04/2023
        Dim SortedTabs As New List(Of TabPage)
        Dim TabPosition As Integer
        ' Pages that are not in the saved order get their index from DynIndex, which starts at 100
        ' and rises by one for every page visited, found or not. Example: with a saved order of A
        ' and B, and pages visited in the order B, X, A, page X gets 101. A and B get what
        ' FindInList returns, so X sorts after them as long as those values stay below 101.
        Dim DynIndex As Integer = 100
        For Each tp As TabPage In frm.TabControl1.Controls
            TabPosition = FindInList(TabOrder, tp.Name)
            If TabPosition = -1 Then
                TabPosition = DynIndex
            End If
            ' TabIndex carries the position that the sort below works from.
            tp.TabIndex = TabPosition
            SortedTabs.Add(tp)
            DynIndex += 1
        Next
        SortedTabs.Sort(New TabPageIndexComparer)
        ' A tab control shows pages in the order of its collection, not by TabIndex, so every page
        ' is cleared and added back in sorted order.
        frm.TabControl1.TabPages.Clear()
        For Each NewTab As TabPage In SortedTabs
            frm.TabControl1.Controls.Add(NewTab)
        Next
        'end 20/04/2023
        frm.RaiseEvent_DarkModeChangeEvent()
        XMLPresentSerialPort = False
        frm.AudioControl1.SetupWaveInComboIn()
        frm.DisplayCustomCaption()
        VirtualScanner1.Display1.Visible = True
        Select Case _RadioType
            ' Only these types get a fresh, empty waterfall list on every call. All others hide
            ' the knob and scroll bar, and release any list left by a previous type.
            Case RadioType.BCD536HP, RadioType.SDS100, RadioType.SDS150, RadioType.SDS100E, RadioType.SDS200, RadioType.USDS100, RadioType.SDS200E
                WaterfallFFT_List = New List(Of Byte())
            Case Else 'Remove vertical scroll bar and Scanner Knob
                VirtualScanner1.Display1.ScannerKnob3.Visible = False
                VirtualScanner1.Display1.VScrollBar1.Visible = False
                If WaterfallFFT_List IsNot Nothing Then
                    WaterfallFFT_List.Clear()
                    WaterfallFFT_List = Nothing
                End If
        End Select
        frm.Panel3.Visible = True
        VirtualScanner1.Mute_CheckBox.Visible = True
        VirtualScanner1.Mute_CheckBox.BringToFront()
        'Check if Tab control with "MAIN" tab disappers Part I
        For Each tabitem As TabPage In frm.TabControl1.TabPages

            ' The match is by name and ignores case. If the previous page no longer exists for the
            ' new type, nothing matches and the selection stays where the re-add left it.
            If tabitem.Name = CurTab Then ' Use CurTab
                frm.TabControl1.SelectedTab = tabitem
            End If
        Next
        frm.InitiateUIDLookup()
        NoResizeFlag = False 'Set OK to change the display size
        ' Runs only after NoResizeFlag is cleared, so it can apply the DisplaySize chosen above.
        RS_SetViewSize()
        frm.ReSize1(7)
        If frm.Test_CheckBox1.Checked Then
            ' In test mode the flag is turned off while the displays are cycled off and on, then
            ' set back.
            DisplayTestMode = False
            DisplaysOff()
            DisplaysOn()
            DisplayTestMode = True
        End If

        frm.Cursor = Cursors.Arrow
        frm = Nothing
    End Sub

    Private Sub SetupBandScopeTab(resources As ComponentResourceManager)
        ' Builds TabPage20 around a new DynamicBandScope pinned at the page origin. This replaces
        ' the page and control that RS_InitRadioType disposed earlier in the same call.
        With fMain
            .TabPage20 = New TabPage
            DynamicBandScope1 = New DynamicBandScope
            DynamicBandScope1.Location = New Point(0, 0)
            .TabPage20.Controls.Add(DynamicBandScope1)
            resources.ApplyResources(.TabPage20, "TabPage20")
            ' The name is set explicitly after ApplyResources, because FindInList and the saved
            ' selection in RS_InitRadioType find the page by this name.
            .TabPage20.Name = "TabPage20"
            .TabPage20.BackColor = System.Drawing.SystemColors.Control
            ' Without ShowScrollBars the page keeps its default scrolling, so a band scope larger
            ' than the page is clipped.
            If ShowScrollBars Then .TabPage20.AutoScroll = True
        End With
    End Sub

    Private Sub SetupCChOutputTab(resources As ComponentResourceManager)
        ' Builds TabPage21 around a new DynamicCCHOutput. Unlike the band scope, it is docked to
        ' fill the page, so it resizes with the page instead of needing scroll bars.
        With fMain
            .TabPage21 = New TabPage
            DynCCH = New DynamicCCHOutput
            DynCCH.Location = New Point(0, 0)
            DynCCH.Dock = DockStyle.Fill
            .TabPage21.Controls.Add(DynCCH)
            resources.ApplyResources(.TabPage21, "TabPage21")
            ' The name matters for the same reason as TabPage20: the tab order and the saved
            ' selection look pages up by this name.
            .TabPage21.Name = "TabPage21"
            .TabPage21.BackColor = System.Drawing.SystemColors.Control
        End With
    End Sub

End Module
