' Positions and sizes the virtual scanner's child controls on the main form, using the scanner
' class (ScannerClass) and the chosen view (ViewType), with VerticalMode choosing between
' side-by-side and stacked layouts. A single entry point first hides the scanner-mode controls
' that every view starts from. It then branches into one layout per class and view, calling
' SizeHelper or setting the form's Size directly to resize the window. Finally it resets the
' user-moved flag and asks fMain to place its scanner control. NoResizeFlag is raised for the
' whole run and lowered at the end, so resizes caused during layout can be told apart from the
' user's.
Partial Module RadioSpecific
    ''' <summary>
    ''' Nothing is returned; the method works only through side effects on VirtualScanner1's
    ''' controls and fMain. Each branch checks for Nothing on the controls it needs before reading
    ''' their sizes. If any required control is Nothing, that branch's layout is skipped, but
    ''' visibility changes made earlier in the branch still apply.
    ''' </summary>
    Public Sub RS_SetViewSize()

        ' Both guards return before NoResizeFlag is set, so an early exit leaves that flag with
        ' whatever value it already had.
        If Not ProgramFinishedLoading Then
            'The program has not finished loading yet
            Exit Sub
        End If

        If ProgramClosing Then
            'The program is closing
            Exit Sub
        End If
        'Private flags set both here and in TempSizeVirtualScanner
        NoResizeFlag = True

        '*** Ensure these controls are correct for all views
        'Should be hidden if not ScannerMode enabled
        VirtualScanner1.Mute_CheckBox.Visible = False
        'Should be hidden if not ScannerMode enabled
        VirtualScanner1.Hold_Button.Visible = False
        'Should be hidden if not ScannerMode enabled
        VirtualScanner1.Mute_Button.Visible = False

        'Changed 20-4-2022 v6.6.12
        If VirtualScanner1.ScannerControl_A1 IsNot Nothing Then VirtualScanner1.ScannerControl_A1.Visible = False


        ' Inside this block, a bare .Size means fMain.Size. In the Mini 2 branches it sets the
        ' form's size directly instead of going through SizeHelper.
        With fMain
            ' An exception thrown anywhere in the layout is caught and ignored. The steps after
            ' it, including the user-moved reset and SetScannerControl_ABC_Location, are then
            ' skipped. NoResizeFlag is still cleared after End With.
            Try
                ' ScannerClass values 1, 2, 3, 4 and 5 are handled, and 5 shares the class 2
                ' layout. Any other value lays nothing out and goes straight to the user-moved
                ' reset and location call.
                Select Case ScannerClass
                    'v«««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««««« SCANNER --->
                    Case 1

                        ' ViewType 0, 5 and 6 share one layout; 1 is Display-Only, 2 is Mini 2 and
                        ' 3 is FullControl. Any other value changes nothing beyond the visibility
                        ' settings made before this Select.
                        Select Case ViewType
                            '-------------------------------------------------------------------------------
                            ' Class 1 Radio - Uniden Scanner - Normal, Compact or Mini view
                            '-------------------------------------------------------------------------------
                            Case 0, 5, 6
                                'Changed 20-4-2022 6.6.12
                                If VirtualScanner1.Keypad_A1 IsNot Nothing Then VirtualScanner1.Keypad_A1.Visible = True
                                ' Keypad and scanner control are made visible before the null
                                ' check below, so a missing Display1 still leaves them shown, just
                                ' not repositioned.
                                If VirtualScanner1.ScannerControl_A1 IsNot Nothing Then VirtualScanner1.ScannerControl_A1.Visible = True
                                ' All three controls must exist, because the spacing below reads
                                ' the widths of all of them. If one is Nothing, this view does no
                                ' positioning at all.
                                If VirtualScanner1.Display1 Is Nothing OrElse VirtualScanner1.Keypad_A1 Is Nothing OrElse VirtualScanner1.ScannerControl_A1 Is Nothing Then

                                Else
                                    'Prevent outline double border
                                    VirtualScanner1.Mute_CheckBox.Size = New Size(28, 28)
                                    ' The mute image follows the checkbox state. The 20-size
                                    ' images go with the 28×28 box, while the Display-Only and
                                    ' Mini 2 views pair the 16-size images with a 24×24 box.
                                    If VirtualScanner1.Mute_CheckBox.Checked = False Then VirtualScanner1.Mute_CheckBox.Image = My.Resources.MuteOff20 Else VirtualScanner1.Mute_CheckBox.Image = My.Resources.MuteOn20
                                    ' Mute_CheckBox was hidden at the top of the method. Only the
                                    ' Normal/Compact/Mini and FullControl layouts set it back to
                                    ' visible, and only when ShowMuteIcon is True.
                                    VirtualScanner1.Mute_CheckBox.Visible = ShowMuteIcon
                                    ' The frequency readout is shown here and hidden in the
                                    ' Display-Only and Mini 2 views, so switching views always
                                    ' sets it explicitly.
                                    VirtualScanner1.FrequencyDisplay1.Visible = True
                                    If Not VerticalMode Then
                                        ' Spreads the three controls across a fixed 886-pixel
                                        ' width, not the panel's actual width. For example, with
                                        ' widths 300, 200 and 150: (886−650)/4 = 59, minus 3 gives
                                        ' dX = 56. CInt rounds halves to even, so 238/4 = 59.5
                                        ' becomes 60.
                                        Dim dX As Integer = CInt((886 - VirtualScanner1.Display1.Width - VirtualScanner1.Keypad_A1.Width - VirtualScanner1.ScannerControl_A1.Width) / 4) - 3
                                        ' Centres the keypad vertically in Panel1. With a panel
                                        ' height of 120 and a keypad height of 100, dY is 10. The
                                        ' display and scanner control share the same top, so they
                                        ' are top-aligned with the keypad, not centred.
                                        Dim dY As Integer = CInt((VirtualScanner1.Panel1.Height - VirtualScanner1.Keypad_A1.Height) / 2)

                                        Const dY0 = 0
                                        ' Continuing the example with dX = 56, the display spans
                                        ' 56–356, the keypad 412–612 and the scanner control
                                        ' 668–818. Each Location must be set in this order,
                                        ' because each one reads the Right of the control placed
                                        ' before it.
                                        VirtualScanner1.Display1.Location = New Point(dX, dY + dY0)
                                        VirtualScanner1.Keypad_A1.Location = New Point(VirtualScanner1.Display1.Right + dX, dY + dY0)
                                        VirtualScanner1.ScannerControl_A1.Location = New Point(VirtualScanner1.Keypad_A1.Right + dX, dY + dY0)

                                        ' Bottom-aligns the frequency readout with the keypad,
                                        ' starting at the display's left edge. This depends on the
                                        ' keypad already having been moved on the line above.
                                        VirtualScanner1.FrequencyDisplay1.Location = New Point(VirtualScanner1.Display1.Left, VirtualScanner1.Keypad_A1.Bottom - VirtualScanner1.FrequencyDisplay1.Height)

                                        ' Puts the mute box at the display's right edge, hanging 2
                                        ' pixels below the keypad's bottom. For example, with the
                                        ' display's right at 356, a 28-pixel box and the keypad's
                                        ' bottom at 110, the box is placed at (328, 84).
                                        VirtualScanner1.Mute_CheckBox.Location = New Point(VirtualScanner1.Display1.Right - VirtualScanner1.Mute_CheckBox.Width, VirtualScanner1.Keypad_A1.Bottom - VirtualScanner1.Mute_CheckBox.Height + 2)
                                    Else
                                        ' Vertical mode stacks the controls: the display and the
                                        ' readout are centred on the panel's midline, and the
                                        ' keypad and scanner control sit side by side under them.
                                        Dim x As Integer = CInt(VirtualScanner1.Panel1.Width / 2)
                                        VirtualScanner1.Display1.Location = New Point(x - CInt(VirtualScanner1.Display1.Width / 2), 15)
                                        VirtualScanner1.FrequencyDisplay1.Location = New Point(VirtualScanner1.Display1.Left, VirtualScanner1.Display1.Bottom + 10)
                                        ' Places the keypad left of centre by half its own width
                                        ' plus half the scanner control's width plus 12. With x =
                                        ' 200 and widths 200 and 150, Left = 200−100−75−12 = 13,
                                        ' and the scanner control then starts at 13+200+12 = 225.
                                        VirtualScanner1.Keypad_A1.Location = New Point(x - CInt(VirtualScanner1.Keypad_A1.Width / 2) - CInt(VirtualScanner1.ScannerControl_A1.Width / 2) - 12, VirtualScanner1.FrequencyDisplay1.Bottom + 10)
                                        ' Uses the keypad's new Right, so it must follow the
                                        ' keypad line; both controls share the top just below the
                                        ' frequency readout.
                                        VirtualScanner1.ScannerControl_A1.Location = New Point(VirtualScanner1.Keypad_A1.Right + 12, VirtualScanner1.FrequencyDisplay1.Bottom + 10)

                                        ' Lifts the mute box 6 pixels above the readout's top,
                                        ' right-aligned with the display, so it overlaps the lower
                                        ' edge of the display area.
                                        VirtualScanner1.Mute_CheckBox.Location = New Point(VirtualScanner1.Display1.Right - VirtualScanner1.Mute_CheckBox.Width, VirtualScanner1.FrequencyDisplay1.Top - 6)

                                    End If

                                End If

                            '-------------------------------------------------------------------------------
                            ' Class 1 Radio - Uniden Scanner - Display-Only view
                            '-------------------------------------------------------------------------------
                            Case 1
                                'Changed 20-4-2022 v6.6.12
                                If VirtualScanner1.Keypad_A1 IsNot Nothing Then VirtualScanner1.Keypad_A1.Visible = False
                                ' Only Display1 is needed here, because the keypad was hidden
                                ' above and the scanner control stays hidden from the start of the
                                ' method.
                                If VirtualScanner1.Display1 Is Nothing Then

                                Else
                                    ' Asks SizeHelper for a size 16 pixels wider than the display
                                    ' at the display's own height. Mini 2 below sets the form size
                                    ' itself instead.
                                    SizeHelper(VirtualScanner1.Display1.Width + 16, VirtualScanner1.Display1.Height)
                                    VirtualScanner1.Display1.Location = New Point(0, 0)
                                    ' The smaller box and 16-size images are set, but Visible is
                                    ' not touched here, so the box keeps the hidden state set at
                                    ' the top unless SetControlsDisplayOnly changes it.
                                    VirtualScanner1.Mute_CheckBox.Size = New Size(24, 24)
                                    If VirtualScanner1.Mute_CheckBox.Checked = False Then VirtualScanner1.Mute_CheckBox.Image = My.Resources.MuteOff16 Else VirtualScanner1.Mute_CheckBox.Image = My.Resources.MuteOn16
                                    VirtualScanner1.FrequencyDisplay1.Visible = False
                                    ' Runs after the display is placed and the readout is hidden,
                                    ' as the last step of this view.
                                    SetControlsDisplayOnly()  'Display only
                                End If

                            '-------------------------------------------------------------------------------
                            ' Class 1 Radio - Uniden Scanner - Mini 2 view
                            '-------------------------------------------------------------------------------
                            Case 2
                                'Changed 20-4-2022 v6.6.12
                                If VirtualScanner1.Keypad_A1 IsNot Nothing Then VirtualScanner1.Keypad_A1.Visible = False
                                If VirtualScanner1.Display1 Is Nothing Then

                                Else
                                    ' Sets fMain.Size directly, to the display's width plus 1 and
                                    ' its exact height, without calling SizeHelper and without the
                                    ' 16-pixel margin used in Display-Only.
                                    .Size = New Size(VirtualScanner1.Display1.Width + 1, VirtualScanner1.Display1.Height)
                                    VirtualScanner1.Display1.Location = New Point(0, 0)
                                    VirtualScanner1.Mute_CheckBox.Size = New Size(24, 24)
                                    If VirtualScanner1.Mute_CheckBox.Checked = False Then VirtualScanner1.Mute_CheckBox.Image = My.Resources.MuteOff16 Else VirtualScanner1.Mute_CheckBox.Image = My.Resources.MuteOn16
                                    VirtualScanner1.FrequencyDisplay1.Visible = False
                                    SetControlsDisplayOnly()  'Display only
                                End If

                            '-------------------------------------------------------------------------------
                            ' Class 1 Radio - Uniden Scanner - FullControl view
                            '-------------------------------------------------------------------------------
                            Case 3
                                ' Unlike the other views, FullControl resizes the form first and
                                ' only then computes positions, so the Panel1 height read below
                                ' comes after the SizeHelper call.
                                If VirtualScanner1.Keypad_A1 IsNot Nothing Then VirtualScanner1.Keypad_A1.Visible = True
                                If VirtualScanner1.ScannerControl_A1 IsNot Nothing Then VirtualScanner1.ScannerControl_A1.Visible = True
                                If VirtualScanner1.Display1 Is Nothing OrElse VirtualScanner1.Keypad_A1 Is Nothing OrElse VirtualScanner1.ScannerControl_A1 Is Nothing Then

                                Else
                                    '11 10 2009
                                    VirtualScanner1.Mute_CheckBox.Size = New Size(28, 28)
                                    If VirtualScanner1.Mute_CheckBox.Checked = False Then VirtualScanner1.Mute_CheckBox.Image = My.Resources.MuteOff20 Else VirtualScanner1.Mute_CheckBox.Image = My.Resources.MuteOn20
                                    VirtualScanner1.Mute_CheckBox.Visible = ShowMuteIcon
                                    VirtualScanner1.FrequencyDisplay1.Visible = True

                                    ' Requests the same 886-pixel width that the spacing formula
                                    ' below assumes, keeping the gaps consistent with the window.
                                    SizeHelper(886, VirtualScanner1.Panel1.Height)

                                    If Not VerticalMode Then
                                        Dim dX As Integer = CInt((886 - VirtualScanner1.Display1.Width - VirtualScanner1.Keypad_A1.Width - VirtualScanner1.ScannerControl_A1.Width) / 4) - 3
                                        ' Replaces the dX just computed. It also subtracts the
                                        ' MuteOff20 image width before dividing by 4, so the gaps
                                        ' are narrower than in the Normal view by a quarter of
                                        ' that width.
                                        dX = CInt((886 - VirtualScanner1.Display1.Width - VirtualScanner1.Keypad_A1.Width - VirtualScanner1.ScannerControl_A1.Width - My.Resources.MuteOff20.Width) / 4) - 3
                                        Dim dY As Integer = CInt((VirtualScanner1.Panel1.Height - VirtualScanner1.Keypad_A1.Height) / 2)

                                        Const dY0 = 0
                                        VirtualScanner1.Display1.Location = New Point(dX, dY + dY0)
                                        VirtualScanner1.Keypad_A1.Location = New Point(VirtualScanner1.Display1.Right + dX, dY + dY0)
                                        ' The scanner control is pinned 4 pixels from the top
                                        ' instead of using dY, so it is not vertically centred
                                        ' like the display and keypad.
                                        VirtualScanner1.ScannerControl_A1.Location = New Point(VirtualScanner1.Keypad_A1.Right + dX, dY0 + 4)
                                        VirtualScanner1.FrequencyDisplay1.Location = New Point(VirtualScanner1.Display1.Left, VirtualScanner1.Keypad_A1.Bottom - VirtualScanner1.FrequencyDisplay1.Height)

                                        VirtualScanner1.Mute_CheckBox.Location = New Point(VirtualScanner1.Display1.Right - VirtualScanner1.Mute_CheckBox.Width, VirtualScanner1.Keypad_A1.Bottom - VirtualScanner1.Mute_CheckBox.Height + 2)
                                    Else
                                        ' The vertical FullControl layout uses the same arithmetic
                                        ' as the vertical Normal layout; only the form size
                                        ' requested above differs.
                                        Dim x As Integer = CInt(VirtualScanner1.Panel1.Width / 2)
                                        VirtualScanner1.Display1.Location = New Point(x - CInt(VirtualScanner1.Display1.Width / 2), 15)
                                        VirtualScanner1.FrequencyDisplay1.Location = New Point(VirtualScanner1.Display1.Left, VirtualScanner1.Display1.Bottom + 10)
                                        VirtualScanner1.Keypad_A1.Location = New Point(x - CInt(VirtualScanner1.Keypad_A1.Width / 2) - CInt(VirtualScanner1.ScannerControl_A1.Width / 2) - 12, VirtualScanner1.FrequencyDisplay1.Bottom + 10)
                                        VirtualScanner1.ScannerControl_A1.Location = New Point(VirtualScanner1.Keypad_A1.Right + 12, VirtualScanner1.FrequencyDisplay1.Bottom + 10)

                                        VirtualScanner1.Mute_CheckBox.Location = New Point(VirtualScanner1.Display1.Right - VirtualScanner1.Mute_CheckBox.Width, VirtualScanner1.FrequencyDisplay1.Top - 6)
                                    End If
                                End If

                        End Select

                    ' Class 5 reuses every class 2 layout unchanged; these views arrange the DMA
                    ' front panel image, not a keypad and scanner control.
                    Case 2, 5
                        Select Case ViewType
                            '-------------------------------------------------------------------------------
                            ' Class 2 Radio - Whistler or Kenwood Scanner - Normal, Compact or Mini view
                            '-------------------------------------------------------------------------------
                            Case 0, 5, 6
                                ' Shown before the null check, so the panel is visible even when
                                ' Display1 is missing and nothing gets positioned.
                                If VirtualScanner1.FrontPanel_DMA1 IsNot Nothing Then VirtualScanner1.FrontPanel_DMA1.Visible = True
                                If VirtualScanner1.FrontPanel_DMA1 Is Nothing OrElse VirtualScanner1.Display1 Is Nothing Then

                                Else
                                    VirtualScanner1.FrequencyDisplay1.Visible = True

                                    'Prevent outline double border
                                    VirtualScanner1.Mute_CheckBox.Size = New Size(28, 28)
                                    If VirtualScanner1.Mute_CheckBox.Checked = False Then VirtualScanner1.Mute_CheckBox.Image = My.Resources.MuteOff20 Else VirtualScanner1.Mute_CheckBox.Image = My.Resources.MuteOn20
                                    ' Anchors the mute box to Panel1's bottom-right corner with a
                                    ' 1-pixel margin. For example, in an 800×200 panel a 28-pixel
                                    ' box lands at (771, 171).
                                    VirtualScanner1.Mute_CheckBox.Location = New Point(VirtualScanner1.Panel1.Width - VirtualScanner1.Mute_CheckBox.Width - 1, VirtualScanner1.Panel1.Height - VirtualScanner1.Mute_CheckBox.Height - 1)
                                    VirtualScanner1.Mute_CheckBox.Visible = ShowMuteIcon

                                    ' Centres the front panel horizontally in Panel1, minus 1.
                                    ' With a panel width of 800 and a front panel width of 600, x
                                    ' is 99.
                                    Dim x As Integer = CInt((VirtualScanner1.Panel1.Width - VirtualScanner1.FrontPanel_DMA1.Width) / 2) - 1

                                    VirtualScanner1.FrontPanel_DMA1.Location = New Point(x, 0)
                                    If Not VerticalMode Then
                                        ' The display sits at a fixed offset of 96 pixels right of
                                        ' the front panel's left edge and 32 down, so it moves
                                        ' with the centred panel image.
                                        VirtualScanner1.Display1.Location = New Point(VirtualScanner1.FrontPanel_DMA1.Left + 96, 32)

                                        ' The readout goes 2 pixels below the display and is
                                        ' left-aligned with it, in both orientations.
                                        VirtualScanner1.FrequencyDisplay1.Location = New Point(VirtualScanner1.Display1.Left, VirtualScanner1.Display1.Bottom + 2)
                                    Else
                                        Dim x1 As Integer = CInt(VirtualScanner1.Panel1.Width / 2)
                                        ' In vertical mode the display is centred on Panel1
                                        ' itself, 14 pixels from the top, rather than offset from
                                        ' the front panel.
                                        VirtualScanner1.Display1.Location = New Point(x1 - CInt(VirtualScanner1.Display1.Width / 2), 14)
                                        VirtualScanner1.FrequencyDisplay1.Location = New Point(VirtualScanner1.Display1.Left, VirtualScanner1.Display1.Bottom + 2)

                                    End If
                                End If

                            '-------------------------------------------------------------------------------
                            ' Class 2 Radio - Whistler or Kenwood Scanner - Display-Only view
                            '-------------------------------------------------------------------------------
                            Case 1
                                ' Hiding the front panel leaves the display as the only laid-out
                                ' control; the SizeHelper call below sizes around Display1 alone.
                                If VirtualScanner1.FrontPanel_DMA1 IsNot Nothing Then VirtualScanner1.FrontPanel_DMA1.Visible = False

                                If VirtualScanner1.Display1 Is Nothing Then

                                Else
                                    ' Uses the same 16-pixel margin as the class 1 Display-Only
                                    ' view.
                                    SizeHelper(VirtualScanner1.Display1.Width + 16, VirtualScanner1.Display1.Height)
                                    VirtualScanner1.Display1.Location = New Point(0, 0)
                                    VirtualScanner1.Mute_CheckBox.Size = New Size(24, 24)
                                    If VirtualScanner1.Mute_CheckBox.Checked = False Then VirtualScanner1.Mute_CheckBox.Image = My.Resources.MuteOff16 Else VirtualScanner1.Mute_CheckBox.Image = My.Resources.MuteOn16
                                    VirtualScanner1.FrequencyDisplay1.Visible = False
                                    SetControlsDisplayOnly()  'Display only
                                End If

                            '-------------------------------------------------------------------------------
                            ' Class 2 Radio - Whistler or Kenwood Scanner - Mini 2 view
                            '-------------------------------------------------------------------------------
                            Case 2
                                If VirtualScanner1.FrontPanel_DMA1 IsNot Nothing Then VirtualScanner1.FrontPanel_DMA1.Visible = False

                                If VirtualScanner1.Display1 Is Nothing Then
                                Else
                                    ' Unlike class 1 Mini 2, the form gets exactly the display's
                                    ' width, with no extra pixel.
                                    .Size = New Size(VirtualScanner1.Display1.Width, VirtualScanner1.Display1.Height)

                                    VirtualScanner1.Display1.Location = New Point(0, 0)
                                    VirtualScanner1.Mute_CheckBox.Size = New Size(24, 24)
                                    If VirtualScanner1.Mute_CheckBox.Checked = False Then VirtualScanner1.Mute_CheckBox.Image = My.Resources.MuteOff16 Else VirtualScanner1.Mute_CheckBox.Image = My.Resources.MuteOn16
                                    VirtualScanner1.FrequencyDisplay1.Visible = False
                                    SetControlsDisplayOnly()  'Display only
                                End If

                            '-------------------------------------------------------------------------------
                            ' Class 2 Radio - Whistler or Kenwood Scanner - FullControl view
                            '-------------------------------------------------------------------------------
                            Case 3
                                If VirtualScanner1.FrontPanel_DMA1 IsNot Nothing Then VirtualScanner1.FrontPanel_DMA1.Visible = True

                                If VirtualScanner1.FrontPanel_DMA1 Is Nothing OrElse VirtualScanner1.Display1 Is Nothing Then

                                Else

                                    ' Sizes around the front panel plus 16 pixels, then pins the
                                    ' panel at the origin rather than centring it as the Normal
                                    ' view does.
                                    SizeHelper(VirtualScanner1.FrontPanel_DMA1.Width + 16, VirtualScanner1.FrontPanel_DMA1.Height)

                                    VirtualScanner1.FrontPanel_DMA1.Location = New Point(0, 0)

                                    VirtualScanner1.FrequencyDisplay1.Visible = True

                                    'Prevent outline double border
                                    VirtualScanner1.Mute_CheckBox.Size = New Size(28, 28)
                                    If VirtualScanner1.Mute_CheckBox.Checked = False Then VirtualScanner1.Mute_CheckBox.Image = My.Resources.MuteOff20 Else VirtualScanner1.Mute_CheckBox.Image = My.Resources.MuteOn20
                                    ' The mute box is computed from Panel1 after the SizeHelper
                                    ' call above, again 1 pixel in from the bottom-right corner.
                                    VirtualScanner1.Mute_CheckBox.Location = New Point(VirtualScanner1.Panel1.Width - VirtualScanner1.Mute_CheckBox.Width - 1, VirtualScanner1.Panel1.Height - VirtualScanner1.Mute_CheckBox.Height - 1)
                                    VirtualScanner1.Mute_CheckBox.Visible = ShowMuteIcon

                                    If Not VerticalMode Then
                                        ' Because the front panel is at the origin here, the
                                        ' display ends up at x = 96, y = 32.
                                        VirtualScanner1.Display1.Location = New Point(VirtualScanner1.FrontPanel_DMA1.Left + 96, 32)
                                        VirtualScanner1.FrequencyDisplay1.Location = New Point(VirtualScanner1.Display1.Left, VirtualScanner1.Display1.Bottom + 2)
                                    Else
                                        Dim x As Integer = CInt(VirtualScanner1.Panel1.Width / 2)
                                        VirtualScanner1.Display1.Location = New Point(x - CInt(VirtualScanner1.Display1.Width / 2), 14)
                                        VirtualScanner1.FrequencyDisplay1.Location = New Point(VirtualScanner1.Display1.Left, VirtualScanner1.Display1.Bottom + 2)
                                    End If
                                End If
                        End Select
                    'v«««««««««««««««««««««««««««««««««««««««««« SCANNER --->
                    Case 3

                        Select Case ViewType
                            '-------------------------------------------------------------------------------
                            ' Class 3 Radio - Uniden ViewMaster Scanner - Normal, Compact or Mini view
                            '-------------------------------------------------------------------------------
                            Case 0, 5, 6
                                ' Class 3 views lay out the HP front panel image; the display and
                                ' readout are placed at fixed offsets within it.
                                If VirtualScanner1.FrontPanel_HP1 IsNot Nothing Then VirtualScanner1.FrontPanel_HP1.Visible = True

                                If VirtualScanner1.FrontPanel_HP1 Is Nothing OrElse VirtualScanner1.Display1 Is Nothing Then

                                Else

                                    ' Centres the HP front panel in Panel1 with the same minus-1
                                    ' adjustment as class 2. There is no vertical-mode branch for
                                    ' class 3.
                                    Dim x As Integer = CInt((VirtualScanner1.Panel1.Width - VirtualScanner1.FrontPanel_HP1.Width) / 2) - 1
                                    VirtualScanner1.FrontPanel_HP1.Location = New Point(x, 0)
                                    VirtualScanner1.Display1.Location = New Point(VirtualScanner1.FrontPanel_HP1.Left + 16, 16)
                                    ' The readout is fixed at 69 pixels right of and 130 pixels
                                    ' below the front panel's top-left corner, so it moves with
                                    ' the panel.
                                    VirtualScanner1.FrequencyDisplay1.Location = New Point(VirtualScanner1.FrontPanel_HP1.Left + 69, VirtualScanner1.FrontPanel_HP1.Top + 130)
                                    VirtualScanner1.FrequencyDisplay1.Visible = True

                                    'Prevent outline double border
                                    VirtualScanner1.Mute_CheckBox.Size = New Size(28, 28)
                                    If VirtualScanner1.Mute_CheckBox.Checked = False Then VirtualScanner1.Mute_CheckBox.Image = My.Resources.MuteOff20 Else VirtualScanner1.Mute_CheckBox.Image = My.Resources.MuteOn20
                                    VirtualScanner1.Mute_CheckBox.Location = New Point(VirtualScanner1.Panel1.Width - VirtualScanner1.Mute_CheckBox.Width - 1, VirtualScanner1.Panel1.Height - VirtualScanner1.Mute_CheckBox.Height - 1)
                                    VirtualScanner1.Mute_CheckBox.Visible = ShowMuteIcon
                                End If

                            '-------------------------------------------------------------------------------
                            ' Class 3 Radio - Uniden ViewMaster Scanner - Display-Only view
                            '-------------------------------------------------------------------------------
                            Case 1
                                ' Class 3 Display-Only and Mini 2 leave the mute box's size and
                                ' image as they were; only class 1 and 2 change them for these
                                ' views.
                                If VirtualScanner1.FrontPanel_HP1 IsNot Nothing Then VirtualScanner1.FrontPanel_HP1.Visible = False

                                If VirtualScanner1.Display1 Is Nothing Then

                                Else
                                    ' Same 16-pixel margin around the display as the other
                                    ' Display-Only views.
                                    SizeHelper(VirtualScanner1.Display1.Width + 16, VirtualScanner1.Display1.Height)
                                    VirtualScanner1.Display1.Location = New Point(0, 0)
                                    VirtualScanner1.FrequencyDisplay1.Visible = False
                                    SetControlsDisplayOnly()  'Display only
                                End If

                            '-------------------------------------------------------------------------------
                            ' Class 3 Radio - Uniden ViewMaster Scanner - Mini 2 view
                            '-------------------------------------------------------------------------------
                            Case 2
                                ' The panel is hidden even when Display1 is Nothing, which leaves
                                ' an empty layout in that case.
                                If VirtualScanner1.FrontPanel_HP1 IsNot Nothing Then VirtualScanner1.FrontPanel_HP1.Visible = False


                                If VirtualScanner1.Display1 Is Nothing Then

                                Else
                                    ' Sets the form to exactly the display's size, as in class 2
                                    ' Mini 2.
                                    .Size = New Size(VirtualScanner1.Display1.Width, VirtualScanner1.Display1.Height)
                                    VirtualScanner1.Display1.Location = New Point(0, 0)
                                    VirtualScanner1.FrequencyDisplay1.Visible = False
                                    SetControlsDisplayOnly()  'Display only
                                End If

                            '-------------------------------------------------------------------------------
                            ' Class 3 Radio - Uniden ViewMaster Scanner - FullControl view
                            '-------------------------------------------------------------------------------
                            Case 3
                                ' FullControl pins the front panel at the origin instead of
                                ' centring it.
                                If VirtualScanner1.FrontPanel_HP1 IsNot Nothing Then VirtualScanner1.FrontPanel_HP1.Visible = True

                                If VirtualScanner1.FrontPanel_HP1 Is Nothing OrElse VirtualScanner1.Display1 Is Nothing Then

                                Else
                                    ' Adds 14 plus 28 pixels, 42 in all, to the panel width; 28
                                    ' matches the mute box width set below.
                                    SizeHelper(VirtualScanner1.FrontPanel_HP1.Width + 14 + 28, VirtualScanner1.FrontPanel_HP1.Height)
                                    VirtualScanner1.FrontPanel_HP1.Location = New Point(0, 0)
                                    VirtualScanner1.Display1.Location = New Point(VirtualScanner1.FrontPanel_HP1.Left + 16, 16)
                                    ' Uses the same 69/130 offsets as the Normal view; with the
                                    ' panel at the origin, the readout sits at (69, 130).
                                    VirtualScanner1.FrequencyDisplay1.Location = New Point(VirtualScanner1.FrontPanel_HP1.Left + 69, VirtualScanner1.FrontPanel_HP1.Top + 130)
                                    VirtualScanner1.FrequencyDisplay1.Visible = True

                                    'Prevent outline double border
                                    VirtualScanner1.Mute_CheckBox.Size = New Size(28, 28)
                                    If VirtualScanner1.Mute_CheckBox.Checked = False Then VirtualScanner1.Mute_CheckBox.Image = My.Resources.MuteOff20 Else VirtualScanner1.Mute_CheckBox.Image = My.Resources.MuteOn20
                                    ' The mute box is placed from Panel1 after SizeHelper has been
                                    ' called, at its bottom-right corner less 1 pixel.
                                    VirtualScanner1.Mute_CheckBox.Location = New Point(VirtualScanner1.Panel1.Width - VirtualScanner1.Mute_CheckBox.Width - 1, VirtualScanner1.Panel1.Height - VirtualScanner1.Mute_CheckBox.Height - 1)
                                    VirtualScanner1.Mute_CheckBox.Visible = ShowMuteIcon
                                End If

                        End Select

                    ' Class 4 views lay out the SDS front panel. The readout and the Light1
                    ' indicator depend on _RadioType, in an inner Select shared by the Normal and
                    ' FullControl views.
                    Case 4
                        ' Class 4 Radio - Uniden SmartNet scanners - Normal, Compact or Mini view
                        Select Case ViewType
                            '-------------------------------------------------------------------------------
                            ' Class 4 Radio - Uniden SmartNet scanner - Normal, Compact or Mini view
                            '-------------------------------------------------------------------------------
                            Case 0, 5, 6
                                ' Shown before the null check, so it stays visible when Display1
                                ' is Nothing.
                                If VirtualScanner1.FrontPanel_SDS1 IsNot Nothing Then VirtualScanner1.FrontPanel_SDS1.Visible = True

                                If VirtualScanner1.FrontPanel_SDS1 Is Nothing OrElse VirtualScanner1.Display1 Is Nothing Then

                                Else
                                    ' Centres the front panel in Panel1 minus 1, as classes 2 and
                                    ' 3 do; the display is then 16 pixels in from the panel's
                                    ' corner.
                                    Dim x As Integer = CInt((VirtualScanner1.Panel1.Width - VirtualScanner1.FrontPanel_SDS1.Width) / 2) - 1
                                    VirtualScanner1.FrontPanel_SDS1.Location = New Point(x, 0)
                                    VirtualScanner1.Display1.Location = New Point(VirtualScanner1.FrontPanel_SDS1.Left + 16, 16)
                                    ' Only two groups of radio types change the readout or Light1:
                                    ' the three-member group and the six-member group. The seven
                                    ' other listed types and any unlisted type fall through with
                                    ' no change here.
                                    Select Case _RadioType


                                        Case RadioType.BCD436HP, RadioType.UBCD3600XLT, RadioType.UBCD436PT
                                            If Not VerticalMode Then
                                                ' In horizontal mode the readout sits 5 pixels right
                                                ' of the display, bottom-aligned with it. For
                                                ' example, a display at (115, 16) that is 300 wide
                                                ' and 100 high, with a 20-pixel readout, gives (420,
                                                ' 96).
                                                VirtualScanner1.FrequencyDisplay1.Location = New Point(VirtualScanner1.Display1.Left + VirtualScanner1.Display1.Width + 5, VirtualScanner1.Display1.Top + VirtualScanner1.Display1.Height - VirtualScanner1.FrequencyDisplay1.Height)
                                            Else
                                                'v2.2.1.4
                                                VirtualScanner1.FrequencyDisplay1.Location = New Point(VirtualScanner1.Display1.Left, VirtualScanner1.Display1.Bottom + 5)
                                            End If

                                            VirtualScanner1.FrequencyDisplay1.Visible = True
                                            ' Light1 is a member of the front panel, so it is
                                            ' shown even though it lives inside FrontPanel_SDS1
                                            ' rather than Panel1.
                                            VirtualScanner1.FrontPanel_SDS1.Light1.Visible = True

                                            If _RadioType = RadioType.BCD436HP OrElse _RadioType = RadioType.UBCD436PT Then
                                                'Offset for the multi-colour LED range display
                                                If Not VerticalMode Then
                                                    ' Horizontal mode sets only Left, so Light1 keeps
                                                    ' whatever Top it already had.
                                                    VirtualScanner1.FrontPanel_SDS1.Light1.Left = 565   'Was 575
                                                Else
                                                    VirtualScanner1.FrontPanel_SDS1.Light1.Left = 150
                                                    ' Must follow the readout placement above, because
                                                    ' Light1's Top is taken from the readout's new Top
                                                    ' plus 2.
                                                    VirtualScanner1.FrontPanel_SDS1.Light1.Top = VirtualScanner1.FrequencyDisplay1.Top + 2
                                                End If

                                            ElseIf _RadioType = RadioType.UBCD3600XLT Then
                                                'Offset for the multi-colour LED range display
                                                If Not VerticalMode Then
                                                    ' This type gets a Left 15 pixels further right than
                                                    ' the other two types in its group; Top is again
                                                    ' left unchanged.
                                                    VirtualScanner1.FrontPanel_SDS1.Light1.Left = 580   'Was 590
                                                Else
                                                    VirtualScanner1.FrontPanel_SDS1.Light1.Left = 150
                                                    VirtualScanner1.FrontPanel_SDS1.Light1.Top = VirtualScanner1.FrequencyDisplay1.Top + 2
                                                End If
                                            End If


                                        'v2.2.3.3 Removed from this case as not used, also move offset details to here on changes above
                                        Case RadioType.SDS100, RadioType.SDS150, RadioType.SDS200, RadioType.SDS100E, RadioType.SDS200E, RadioType.USDS100
                                            ' The six-member group hides the readout, showing only
                                            ' Light1 beside the display.
                                            VirtualScanner1.FrequencyDisplay1.Visible = False
                                            VirtualScanner1.FrontPanel_SDS1.Light1.Visible = True
                                            If VerticalMode Then
                                                ' Converts the display's Panel1 position into the
                                                ' front panel's coordinates by subtracting the
                                                ' panel's Left. For example, a panel at 99 and a
                                                ' display at 115 give Light1.Left = 16, directly
                                                ' under the display. Horizontal mode leaves Light1
                                                ' where it was.
                                                VirtualScanner1.FrontPanel_SDS1.Light1.Location = New Point(VirtualScanner1.Display1.Left - VirtualScanner1.FrontPanel_SDS1.Left, VirtualScanner1.Display1.Bottom + 5)
                                            End If
                                        Case RadioType.BCD536HP


                                        Case RadioType.BC780XLT


                                        Case RadioType.BC785D

                                        Case RadioType.BC796D

                                        Case RadioType.BCD996T

                                        Case RadioType.BCD996XT

                                        Case RadioType.BCD996P2

                                    End Select

                                    'Prevent outline double border
                                    VirtualScanner1.Mute_CheckBox.Size = New Size(28, 28)
                                    If VirtualScanner1.Mute_CheckBox.Checked = False Then VirtualScanner1.Mute_CheckBox.Image = My.Resources.MuteOff20 Else VirtualScanner1.Mute_CheckBox.Image = My.Resources.MuteOn20
                                    ' The mute box goes to Panel1's bottom-right corner for every
                                    ' radio type, after the type-specific placement above.
                                    VirtualScanner1.Mute_CheckBox.Location = New Point(VirtualScanner1.Panel1.Width - VirtualScanner1.Mute_CheckBox.Width - 1, VirtualScanner1.Panel1.Height - VirtualScanner1.Mute_CheckBox.Height - 1)
                                    VirtualScanner1.Mute_CheckBox.Visible = ShowMuteIcon
                                End If

                            '-------------------------------------------------------------------------------
                            ' Class 4 Radio - Uniden SmartNet scanner - Display-Only view
                            '-------------------------------------------------------------------------------
                            Case 1
                                ' Hides the front panel, which also hides Light1, since Light1 is
                                ' a member of FrontPanel_SDS1.
                                If VirtualScanner1.FrontPanel_SDS1 IsNot Nothing Then VirtualScanner1.FrontPanel_SDS1.Visible = False

                                If VirtualScanner1.Display1 Is Nothing Then

                                Else
                                    ' Adds one extra pixel of height compared with the other
                                    ' classes' Display-Only views.
                                    SizeHelper(VirtualScanner1.Display1.Width + 16, VirtualScanner1.Display1.Height + 1)

                                    VirtualScanner1.Display1.Location = New Point(0, 0)
                                    VirtualScanner1.FrequencyDisplay1.Visible = False
                                    SetControlsDisplayOnly()  'Display only
                                End If

                            '-------------------------------------------------------------------------------
                            ' Class 4 Radio - Uniden SmartNet scanner - Mini 2 view
                            '-------------------------------------------------------------------------------
                            Case 2
                                ' Hides the front panel even when Display1 is Nothing, as the
                                ' other Mini 2 views do.
                                If VirtualScanner1.FrontPanel_SDS1 IsNot Nothing Then VirtualScanner1.FrontPanel_SDS1.Visible = False

                                If VirtualScanner1.Display1 Is Nothing Then

                                Else
                                    ' Sets the form to the display's exact size, with no margin.
                                    .Size = New Size(VirtualScanner1.Display1.Width, VirtualScanner1.Display1.Height)
                                    VirtualScanner1.Display1.Location = New Point(0, 0)
                                    VirtualScanner1.FrequencyDisplay1.Visible = False
                                    SetControlsDisplayOnly()  'Display only
                                End If

                            '-------------------------------------------------------------------------------
                            ' Class 4 Radio - Uniden SmartNet scanner - Full Control view
                            '-------------------------------------------------------------------------------
                            Case 3
                                ' Pins the front panel at the origin; the inner Select below
                                ' repeats the Normal view's per-type placement.
                                If VirtualScanner1.FrontPanel_SDS1 IsNot Nothing Then VirtualScanner1.FrontPanel_SDS1.Visible = True

                                If VirtualScanner1.FrontPanel_SDS1 Is Nothing OrElse VirtualScanner1.Display1 Is Nothing Then

                                Else
                                    ' Adds 18 plus 28, 46 pixels, to the front panel width, 4 more
                                    ' than the class 3 FullControl margin.
                                    SizeHelper(VirtualScanner1.FrontPanel_SDS1.Width + 18 + 28, VirtualScanner1.FrontPanel_SDS1.Height)
                                    VirtualScanner1.FrontPanel_SDS1.Location = New Point(0, 0)
                                    ' With the front panel at the origin, the display sits at (16,
                                    ' 16).
                                    VirtualScanner1.Display1.Location = New Point(VirtualScanner1.FrontPanel_SDS1.Left + 16, 16)
                                    Select Case _RadioType


                                        Case RadioType.BCD436HP, RadioType.UBCD3600XLT, RadioType.UBCD436PT
                                            If Not VerticalMode Then
                                                ' Same side-by-side, bottom-aligned readout
                                                ' placement as the Normal view.
                                                VirtualScanner1.FrequencyDisplay1.Location = New Point(VirtualScanner1.Display1.Left + VirtualScanner1.Display1.Width + 5, VirtualScanner1.Display1.Top + VirtualScanner1.Display1.Height - VirtualScanner1.FrequencyDisplay1.Height)
                                            Else
                                                'v2.2.1.4
                                                VirtualScanner1.FrequencyDisplay1.Location = New Point(VirtualScanner1.Display1.Left, VirtualScanner1.Display1.Bottom + 5)
                                            End If

                                            ' Light1's Left values below match the Normal view; in
                                            ' horizontal mode they are not adjusted for the
                                            ' panel's position.
                                            VirtualScanner1.FrequencyDisplay1.Visible = True
                                            VirtualScanner1.FrontPanel_SDS1.Light1.Visible = True

                                            If _RadioType = RadioType.BCD436HP OrElse _RadioType = RadioType.UBCD436PT Then
                                                'Offset for the multi-colour LED range display
                                                If Not VerticalMode Then
                                                    VirtualScanner1.FrontPanel_SDS1.Light1.Left = 565   'Was 575
                                                Else
                                                    VirtualScanner1.FrontPanel_SDS1.Light1.Left = 150
                                                    ' Depends on the readout's Top set a few lines
                                                    ' above, so that assignment must come first.
                                                    VirtualScanner1.FrontPanel_SDS1.Light1.Top = VirtualScanner1.FrequencyDisplay1.Top + 2
                                                End If

                                            ElseIf _RadioType = RadioType.UBCD3600XLT Then
                                                'Offset for the multi-colour LED range display
                                                If Not VerticalMode Then
                                                    VirtualScanner1.FrontPanel_SDS1.Light1.Left = 580   'Was 590
                                                Else
                                                    VirtualScanner1.FrontPanel_SDS1.Light1.Left = 150
                                                    VirtualScanner1.FrontPanel_SDS1.Light1.Top = VirtualScanner1.FrequencyDisplay1.Top + 2
                                                End If
                                            End If


                                        'v2.2.3.3 Removed from this case as not used, also move offset details to here on changes above
                                        Case RadioType.SDS100, RadioType.SDS150, RadioType.SDS200, RadioType.SDS100E, RadioType.SDS200E, RadioType.USDS100
                                            ' The six-member group again hides the readout and
                                            ' shows only Light1.
                                            VirtualScanner1.FrequencyDisplay1.Visible = False
                                            VirtualScanner1.FrontPanel_SDS1.Light1.Visible = True
                                            If VerticalMode Then
                                                ' With the front panel at 0, the subtraction leaves
                                                ' Light1.Left equal to Display1.Left, which is 16
                                                ' here.
                                                VirtualScanner1.FrontPanel_SDS1.Light1.Location = New Point(VirtualScanner1.Display1.Left - VirtualScanner1.FrontPanel_SDS1.Left, VirtualScanner1.Display1.Bottom + 5)
                                            End If
                                        Case RadioType.BCD536HP


                                        Case RadioType.BC780XLT


                                        Case RadioType.BC785D


                                        Case RadioType.BC796D

                                        Case RadioType.BCD996T


                                        Case RadioType.BCD996XT

                                        Case RadioType.BCD996P2


                                    End Select

                                    'Prevent outline double border
                                    VirtualScanner1.Mute_CheckBox.Size = New Size(28, 28)
                                    If VirtualScanner1.Mute_CheckBox.Checked = False Then VirtualScanner1.Mute_CheckBox.Image = My.Resources.MuteOff20 Else VirtualScanner1.Mute_CheckBox.Image = My.Resources.MuteOn20
                                    ' Placed after the type-specific block, at Panel1's
                                    ' bottom-right corner less 1 pixel.
                                    VirtualScanner1.Mute_CheckBox.Location = New Point(VirtualScanner1.Panel1.Width - VirtualScanner1.Mute_CheckBox.Width - 1, VirtualScanner1.Panel1.Height - VirtualScanner1.Mute_CheckBox.Height - 1)
                                    VirtualScanner1.Mute_CheckBox.Visible = ShowMuteIcon

                                End If
                        End Select

                End Select

                ' Runs for every ScannerClass, even ones that matched no Case. The user-moved flag
                ' is cleared before SetScannerControl_ABC_Location is called, so the call always
                ' sees it as False.
                ScannerControl_ABC_UserMoved = False
                fMain.SetScannerControl_ABC_Location()

            Catch ex As Exception
            End Try
        End With
        'Private flags set both here and in TempSizeVirtualScanner
        NoResizeFlag = False

    End Sub

End Module
