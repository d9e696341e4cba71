' Lays out the virtual scanner's child controls and sizes the main form for the current
' ScannerClass and ViewType, with VerticalMode choosing between side-by-side and stacked
' arrangements. RS_SetViewSize first hides the mute checkbox, the hold and mute buttons and the A1
' scanner control. Each branch then shows only the parts its view needs and places them using the
' current sizes of Display1, the keypad or front panel, and Panel1. Display-only views fit the
' form around Display1 and finish with SetControlsDisplayOnly, while the other views also place
' the frequency display and the mute checkbox. NoResizeFlag stays True for the whole pass. The
' method does nothing until ProgramFinishedLoading is set, and nothing once ProgramClosing is set.
Partial Module RadioSpecific

#Region "RS_SetViewSize"
    ''' <summary>
    ''' Sets the form's controls based on the scanner class and view type.
    ''' </summary>
    Public Sub RS_SetViewSize()
        ' Layout depends on controls and settings that exist only after loading completes, so
        ' calls made during startup are ignored rather than placing controls against incomplete
        ' state.
        If Not ProgramFinishedLoading Then Exit Sub
        ' Once shutdown has begun there is nothing worth laying out, and the controls being
        ' positioned may already be going away.
        If ProgramClosing Then Exit Sub

        ' Raised for the whole layout pass and lowered after the Try block. The reset is reached
        ' even when an exception inside the Try is caught, but not when one of the hiding steps
        ' before the Try throws.
        NoResizeFlag = True
        ' Start from a blank slate: these controls are hidden for every class and view, and each
        ' branch below turns back on only what it uses. Hold_Button and Mute_Button are not shown
        ' again anywhere in this method.
        VirtualScanner1.Mute_CheckBox.Visible = False
        VirtualScanner1.Hold_Button.Visible = False
        VirtualScanner1.Mute_Button.Visible = False
        ' The A1 scanner control is made visible again only by the generic class in the
        ' baseline/analog views and in Keypad Only. Every other class and view leaves it hidden.
        If VirtualScanner1.ScannerControl_A1 IsNot Nothing Then VirtualScanner1.ScannerControl_A1.Visible = False

        ' The With block only supplies the form for the .Size assignments in the borderless
        ' display branches. All other work goes through VirtualScanner1 or through explicit fMain
        ' calls.
        With fMain
            Try
                'X = controls left/right, Y = controls top/bottom, Z = Size of Scanner_ABC
                Select Case ScannerClass
                    ' Each class has its own inner Select on ViewType. A ScannerClass or ViewType
                    ' value not listed here skips all placement, so only the hiding done above
                    ' takes effect before the final location call.
                    Case 1 'Generic (for any ABC scanner)
                        Select Case ViewType
                            Case 0, 5, 6 'Baseline, Analog, Analog (transparent)
                                ' These visibility changes happen before the null check below. If
                                ' any of the three controls is missing, the ones present are shown
                                ' but left wherever they already were.
                                If VirtualScanner1.Keypad_A1 IsNot Nothing Then VirtualScanner1.Keypad_A1.Visible = True
                                If VirtualScanner1.ScannerControl_A1 IsNot Nothing Then VirtualScanner1.ScannerControl_A1.Visible = True

                                ' All three controls must exist because every position below is
                                ' derived from their widths, heights and Right/Bottom edges.
                                If VirtualScanner1.Display1 IsNot Nothing AndAlso VirtualScanner1.Keypad_A1 IsNot Nothing AndAlso VirtualScanner1.ScannerControl_A1 IsNot Nothing Then
                                    ' The baseline-style views use the 28-pixel checkbox with the
                                    ' 20-pixel mute images, while the display-only views use 24
                                    ' pixels with the 16-pixel images. The image matches the
                                    ' Checked state: the "off" image when unchecked.
                                    VirtualScanner1.Mute_CheckBox.Size = New Size(28, 28)
                                    If Not VirtualScanner1.Mute_CheckBox.Checked Then
                                        VirtualScanner1.Mute_CheckBox.Image = My.Resources.MuteOff20
                                    Else
                                        VirtualScanner1.Mute_CheckBox.Image = My.Resources.MuteOn20
                                    End If
                                    ' The checkbox was hidden above, so ShowMuteIcon alone decides
                                    ' whether it reappears in this view.
                                    VirtualScanner1.Mute_CheckBox.Visible = ShowMuteIcon
                                    VirtualScanner1.FrequencyDisplay1.Visible = True

                                    ' Horizontal layout splits the leftover width of 886 into four
                                    ' equal gaps (left margin, display to keypad, keypad to
                                    ' control, right margin), then takes 3. For example, widths
                                    ' 300, 250 and 200 leave 136, giving 34 - 3 = 31. CInt rounds
                                    ' halves to even, so 34.5 would become 34.
                                    If Not VerticalMode Then
                                        'If You adjust these values, you will need to adjust values in SetControlsSDS100.
                                        Dim x As Integer = CInt((886 - VirtualScanner1.Display1.Width - VirtualScanner1.Keypad_A1.Width -
                                            VirtualScanner1.ScannerControl_A1.Width) / 4) - 3
                                        ' Centers the keypad vertically in Panel1: a height of 200
                                        ' with a keypad of 180 gives y = 10. The display and the
                                        ' A1 control share this top.
                                        Dim y As Integer = CInt((VirtualScanner1.Panel1.Height - VirtualScanner1.Keypad_A1.Height) / 2)
                                        'The 886 is the width of the panel1 in the virtual scanner borderless at 100% zoom
                                        VirtualScanner1.Display1.Location = New Point(x, y)
                                        ' Each control starts one gap to the right of the previous
                                        ' one's right edge, so the row is display, keypad,
                                        ' control, all separated by the same x.
                                        VirtualScanner1.Keypad_A1.Location = New Point(VirtualScanner1.Display1.Right + x, y)
                                        VirtualScanner1.ScannerControl_A1.Location = New Point(VirtualScanner1.Keypad_A1.Right + x, y)
                                        ' The frequency display is left-aligned with Display1 and
                                        ' bottom-aligned with the keypad, so it sits under the
                                        ' display, level with the keypad's lower edge.
                                        VirtualScanner1.FrequencyDisplay1.Location = New Point(VirtualScanner1.Display1.Left,
                                             VirtualScanner1.Keypad_A1.Bottom - VirtualScanner1.FrequencyDisplay1.Height)
                                        ' Right-aligned to Display1's right edge. The +2 puts the
                                        ' checkbox's bottom 2 pixels below the keypad's bottom: a
                                        ' keypad bottom of 190 and a height of 28 give a top of
                                        ' 164 and a bottom of 192.
                                        VirtualScanner1.Mute_CheckBox.Location = New Point(VirtualScanner1.Display1.Right - VirtualScanner1.Mute_CheckBox.Width,
                                             VirtualScanner1.Keypad_A1.Bottom - VirtualScanner1.Mute_CheckBox.Height + 2)
                                    Else 'Vertical Mode
                                        ' Vertical mode stacks the display, then the frequency
                                        ' display, then the keypad and control side by side, all
                                        ' around Panel1's horizontal center.
                                        Dim x As Integer = CInt(VirtualScanner1.Panel1.Width / 2)
                                        VirtualScanner1.Display1.Location = New Point(x - CInt(VirtualScanner1.Display1.Width / 2), 15)
                                        VirtualScanner1.FrequencyDisplay1.Location = New Point(VirtualScanner1.Display1.Left, VirtualScanner1.Display1.Bottom + 10)
                                        ' The keypad starts half of both widths plus 12 left of
                                        ' center, and the control starts 12 right of the keypad.
                                        ' With center 200, keypad 180 and control 120, that gives
                                        ' 38 and 230. The pair spans 38 to 350, so it sits 6
                                        ' pixels left of true center.
                                        VirtualScanner1.Keypad_A1.Location = New Point(x - CInt(VirtualScanner1.Keypad_A1.Width / 2) - CInt(VirtualScanner1.ScannerControl_A1.Width / 2) - 12,
                                                             VirtualScanner1.FrequencyDisplay1.Bottom + 10)
                                        VirtualScanner1.ScannerControl_A1.Location = New Point(VirtualScanner1.Keypad_A1.Right + 12,
                                                                       VirtualScanner1.FrequencyDisplay1.Bottom + 10)
                                        ' The checkbox overlaps the top of the frequency display
                                        ' by 6 pixels and is right-aligned with Display1, so
                                        ' Display1 and FrequencyDisplay1 must already be placed.
                                        VirtualScanner1.Mute_CheckBox.Location = New Point(VirtualScanner1.Display1.Right - VirtualScanner1.Mute_CheckBox.Width, VirtualScanner1.FrequencyDisplay1.Top - 6)
                                    End If
                                End If

                            ' Display Only hides the keypad but only reads Display1, so it works
                            ' even when the keypad or the A1 control is missing.
                            Case 1 'Display Only
                                If VirtualScanner1.Keypad_A1 IsNot Nothing Then VirtualScanner1.Keypad_A1.Visible = False

                                If VirtualScanner1.Display1 IsNot Nothing Then
                                    ' The form is sized to Display1 with 16 extra pixels of width,
                                    ' whereas the borderless case below sets the form size itself
                                    ' with far less padding.
                                    SizeHelper(VirtualScanner1.Display1.Width + 16, VirtualScanner1.Display1.Height)
                                    VirtualScanner1.Display1.Location = New Point(0, 0)
                                    VirtualScanner1.Mute_CheckBox.Size = New Size(24, 24)
                                    If Not VirtualScanner1.Mute_CheckBox.Checked Then
                                        VirtualScanner1.Mute_CheckBox.Image = My.Resources.MuteOff16
                                    Else
                                        VirtualScanner1.Mute_CheckBox.Image = My.Resources.MuteOn16
                                    End If
                                    ' The mute checkbox gets its small size and image here but is
                                    ' not made visible in this branch. It stays hidden from the
                                    ' first step unless SetControlsDisplayOnly changes it.
                                    VirtualScanner1.FrequencyDisplay1.Visible = False
                                    ' Called last so it runs after Display1 is at the origin and
                                    ' the form has been sized around it.
                                    SetControlsDisplayOnly()
                                End If

                            Case 2 'Display Only Borderless
                                If VirtualScanner1.Keypad_A1 IsNot Nothing Then VirtualScanner1.Keypad_A1.Visible = False

                                If VirtualScanner1.Display1 IsNot Nothing Then
                                    ' Assigns the form's Size directly, with no SizeHelper call,
                                    ' so the window matches Display1 apart from one extra pixel of
                                    ' width.
                                    .Size = New Size(VirtualScanner1.Display1.Width + 1, VirtualScanner1.Display1.Height) 'buggy Windows 10 makes + 16 if application manifest is not defined
                                    VirtualScanner1.Display1.Location = New Point(0, 0)
                                    VirtualScanner1.Mute_CheckBox.Size = New Size(24, 24)
                                    If Not VirtualScanner1.Mute_CheckBox.Checked Then
                                        VirtualScanner1.Mute_CheckBox.Image = My.Resources.MuteOff16
                                    Else
                                        VirtualScanner1.Mute_CheckBox.Image = My.Resources.MuteOn16
                                    End If
                                    VirtualScanner1.FrequencyDisplay1.Visible = False
                                    SetControlsDisplayOnly()
                                End If

                            ' Keypad Only uses the same controls and checks as the baseline views,
                            ' but it also sets the form width to the fixed 886 before laying out.
                            Case 3 'Keypad Only
                                If VirtualScanner1.Keypad_A1 IsNot Nothing Then VirtualScanner1.Keypad_A1.Visible = True
                                If VirtualScanner1.ScannerControl_A1 IsNot Nothing Then VirtualScanner1.ScannerControl_A1.Visible = True

                                If VirtualScanner1.Display1 IsNot Nothing AndAlso VirtualScanner1.Keypad_A1 IsNot Nothing AndAlso VirtualScanner1.ScannerControl_A1 IsNot Nothing Then
                                    VirtualScanner1.Mute_CheckBox.Size = New Size(28, 28)
                                    If Not VirtualScanner1.Mute_CheckBox.Checked Then
                                        VirtualScanner1.Mute_CheckBox.Image = My.Resources.MuteOff20
                                    Else
                                        VirtualScanner1.Mute_CheckBox.Image = My.Resources.MuteOn20
                                    End If
                                    VirtualScanner1.Mute_CheckBox.Visible = ShowMuteIcon
                                    VirtualScanner1.FrequencyDisplay1.Visible = True

                                    ' The form is sized first, and all placements below read
                                    ' Panel1 afterwards.
                                    SizeHelper(886, VirtualScanner1.Panel1.Height)

                                    If Not VerticalMode Then
                                        'If You adjust these values, you will need to adjust values in SetControlsSDS100.
                                        Dim x As Integer = CInt((886 - VirtualScanner1.Display1.Width - VirtualScanner1.Keypad_A1.Width -
                                                VirtualScanner1.ScannerControl_A1.Width) / 4) - 3
                                        ' Recomputes the gap so it also leaves room for the
                                        ' 20-pixel mute image. This value replaces the one from
                                        ' the line above and is the one used below: widths 300,
                                        ' 250, 200 and 20 leave 116, giving 29 - 3 = 26.
                                        x = CInt((886 - VirtualScanner1.Display1.Width - VirtualScanner1.Keypad_A1.Width -
                                                VirtualScanner1.ScannerControl_A1.Width - My.Resources.MuteOff20.Width) / 4) - 3
                                        Dim y As Integer = CInt((VirtualScanner1.Panel1.Height - VirtualScanner1.Keypad_A1.Height) / 2)
                                        'The 886 is the width of the panel1 in the virtual scanner borderless at 100% zoom
                                        VirtualScanner1.Display1.Location = New Point(x, y)
                                        VirtualScanner1.Keypad_A1.Location = New Point(VirtualScanner1.Display1.Right + x, y)
                                        ' Unlike the baseline horizontal layout, the A1 control's
                                        ' top is fixed at 4 instead of sharing the centered y of
                                        ' the display and keypad.
                                        VirtualScanner1.ScannerControl_A1.Location = New Point(VirtualScanner1.Keypad_A1.Right + x, 4)
                                        VirtualScanner1.FrequencyDisplay1.Location = New Point(VirtualScanner1.Display1.Left,
                                             VirtualScanner1.Keypad_A1.Bottom - VirtualScanner1.FrequencyDisplay1.Height)
                                        VirtualScanner1.Mute_CheckBox.Location = New Point(VirtualScanner1.Display1.Right - VirtualScanner1.Mute_CheckBox.Width,
                                                VirtualScanner1.Keypad_A1.Bottom - VirtualScanner1.Mute_CheckBox.Height + 2)
                                    Else 'Vertical Mode
                                        Dim x As Integer = CInt(VirtualScanner1.Panel1.Width / 2)
                                        VirtualScanner1.Display1.Location = New Point(x - CInt(VirtualScanner1.Display1.Width / 2), 15)
                                        VirtualScanner1.FrequencyDisplay1.Location = New Point(VirtualScanner1.Display1.Left, VirtualScanner1.Display1.Bottom + 10)
                                        VirtualScanner1.Keypad_A1.Location = New Point(x - CInt(VirtualScanner1.Keypad_A1.Width / 2) - CInt(VirtualScanner1.ScannerControl_A1.Width / 2) - 12,
                                                             VirtualScanner1.FrequencyDisplay1.Bottom + 10)
                                        VirtualScanner1.ScannerControl_A1.Location = New Point(VirtualScanner1.Keypad_A1.Right + 12,
                                                                       VirtualScanner1.FrequencyDisplay1.Bottom + 10)
                                        VirtualScanner1.Mute_CheckBox.Location = New Point(VirtualScanner1.Display1.Right - VirtualScanner1.Mute_CheckBox.Width, VirtualScanner1.FrequencyDisplay1.Top - 6)
                                    End If
                                End If

                        End Select

                    ' Classes 2 and 5 share one layout built around FrontPanel_DMA1, with Display1
                    ' placed at fixed offsets on that panel.
                    Case 2, 5 'DMA
                        Select Case ViewType
                            Case 0, 5, 6 'Baseline, Analog, Analog (transparent)
                                If VirtualScanner1.FrontPanel_DMA1 IsNot Nothing Then VirtualScanner1.FrontPanel_DMA1.Visible = True

                                ' Only the front panel and Display1 are required.
                                ' FrequencyDisplay1 and Mute_CheckBox are used without a check
                                ' here, as in every branch.
                                If VirtualScanner1.FrontPanel_DMA1 IsNot Nothing AndAlso VirtualScanner1.Display1 IsNot Nothing Then
                                    VirtualScanner1.FrequencyDisplay1.Visible = True
                                    VirtualScanner1.Mute_CheckBox.Size = New Size(28, 28)
                                    If Not VirtualScanner1.Mute_CheckBox.Checked Then
                                        VirtualScanner1.Mute_CheckBox.Image = My.Resources.MuteOff20
                                    Else
                                        VirtualScanner1.Mute_CheckBox.Image = My.Resources.MuteOn20
                                    End If

                                    ' Pins the checkbox to Panel1's bottom-right corner with a
                                    ' 1-pixel inset: a panel of 886 x 300 and a 28-pixel checkbox
                                    ' give (857, 271).
                                    VirtualScanner1.Mute_CheckBox.Location = New Point(VirtualScanner1.Panel1.Width - VirtualScanner1.Mute_CheckBox.Width - 1,
                                                                                      VirtualScanner1.Panel1.Height - VirtualScanner1.Mute_CheckBox.Height - 1)
                                    VirtualScanner1.Mute_CheckBox.Visible = ShowMuteIcon

                                    'Include the following.  This is important after switching to or from AR-DV1.
                                    Dim x As Integer = CInt((VirtualScanner1.Panel1.Width - VirtualScanner1.FrontPanel_DMA1.Width) / 2) - 1
                                    VirtualScanner1.FrontPanel_DMA1.Location = New Point(x, 0)

                                    If Not VerticalMode Then
                                        ' Display1 is fixed at 96 pixels right of the front
                                        ' panel's left edge and 32 down, so it moves with the
                                        ' centered panel. The frequency display sits 2 pixels
                                        ' under it.
                                        VirtualScanner1.Display1.Location = New Point(VirtualScanner1.FrontPanel_DMA1.Left + 96, 32)
                                        VirtualScanner1.FrequencyDisplay1.Location = New Point(VirtualScanner1.Display1.Left,
                                                                                               VirtualScanner1.Display1.Bottom + 2)
                                    Else
                                        ' In vertical mode Display1 is centered on Panel1 at a top
                                        ' of 14 instead of following the front panel's offset.
                                        Dim z As Integer = CInt(VirtualScanner1.Panel1.Width / 2)
                                        VirtualScanner1.Display1.Location = New Point(z - CInt(VirtualScanner1.Display1.Width / 2), 14)
                                        VirtualScanner1.FrequencyDisplay1.Location = New Point(VirtualScanner1.Display1.Left,
                                                                                               VirtualScanner1.Display1.Bottom + 2)
                                    End If
                                End If

                            Case 1 'Display Only
                                If VirtualScanner1.FrontPanel_DMA1 IsNot Nothing Then VirtualScanner1.FrontPanel_DMA1.Visible = False

                                If VirtualScanner1.Display1 IsNot Nothing Then
                                    SizeHelper(VirtualScanner1.Display1.Width + 16, VirtualScanner1.Display1.Height)
                                    VirtualScanner1.Display1.Location = New Point(0, 0)
                                    VirtualScanner1.Mute_CheckBox.Size = New Size(24, 24)
                                    If Not VirtualScanner1.Mute_CheckBox.Checked Then
                                        VirtualScanner1.Mute_CheckBox.Image = My.Resources.MuteOff16
                                    Else
                                        VirtualScanner1.Mute_CheckBox.Image = My.Resources.MuteOn16
                                    End If
                                    VirtualScanner1.FrequencyDisplay1.Visible = False
                                    SetControlsDisplayOnly()
                                End If

                            Case 2 'Display Only Borderless
                                If VirtualScanner1.FrontPanel_DMA1 IsNot Nothing Then VirtualScanner1.FrontPanel_DMA1.Visible = False

                                If VirtualScanner1.Display1 IsNot Nothing Then
                                    ' This borderless size uses Display1's exact dimensions, while
                                    ' the generic class adds one pixel of width.
                                    .Size = New Size(VirtualScanner1.Display1.Width, VirtualScanner1.Display1.Height)
                                    VirtualScanner1.Display1.Location = New Point(0, 0)
                                    VirtualScanner1.Mute_CheckBox.Size = New Size(24, 24)
                                    If Not VirtualScanner1.Mute_CheckBox.Checked Then
                                        VirtualScanner1.Mute_CheckBox.Image = My.Resources.MuteOff16
                                    Else
                                        VirtualScanner1.Mute_CheckBox.Image = My.Resources.MuteOn16
                                    End If
                                    VirtualScanner1.FrequencyDisplay1.Visible = False
                                    SetControlsDisplayOnly()
                                End If

                            ' Keypad Only fits the form to the front panel and places the panel at
                            ' the origin instead of centering it, so the 96-pixel display offset
                            ' below is measured from 0.
                            Case 3 'Keypad Only
                                If VirtualScanner1.FrontPanel_DMA1 IsNot Nothing Then VirtualScanner1.FrontPanel_DMA1.Visible = True

                                If VirtualScanner1.FrontPanel_DMA1 IsNot Nothing AndAlso VirtualScanner1.Display1 IsNot Nothing Then
                                    ' Sized before the checkbox is placed, so the checkbox's
                                    ' position is computed from Panel1's dimensions after
                                    ' SizeHelper has run.
                                    SizeHelper(VirtualScanner1.FrontPanel_DMA1.Width + 16, VirtualScanner1.FrontPanel_DMA1.Height)
                                    VirtualScanner1.FrontPanel_DMA1.Location = New Point(0, 0)

                                    VirtualScanner1.FrequencyDisplay1.Visible = True
                                    VirtualScanner1.Mute_CheckBox.Size = New Size(28, 28)
                                    If Not VirtualScanner1.Mute_CheckBox.Checked Then
                                        VirtualScanner1.Mute_CheckBox.Image = My.Resources.MuteOff20
                                    Else
                                        VirtualScanner1.Mute_CheckBox.Image = My.Resources.MuteOn20
                                    End If
                                    VirtualScanner1.Mute_CheckBox.Location = New Point(VirtualScanner1.Panel1.Width - VirtualScanner1.Mute_CheckBox.Width - 1,
                                                                                      VirtualScanner1.Panel1.Height - VirtualScanner1.Mute_CheckBox.Height - 1)
                                    VirtualScanner1.Mute_CheckBox.Visible = ShowMuteIcon

                                    If Not VerticalMode Then
                                        VirtualScanner1.Display1.Location = New Point(VirtualScanner1.FrontPanel_DMA1.Left + 96, 32)
                                        VirtualScanner1.FrequencyDisplay1.Location = New Point(VirtualScanner1.Display1.Left,
                                                                                               VirtualScanner1.Display1.Bottom + 2)
                                    Else 'Vertical Mode
                                        Dim x As Integer = CInt(VirtualScanner1.Panel1.Width / 2)
                                        VirtualScanner1.Display1.Location = New Point(x - CInt(VirtualScanner1.Display1.Width / 2), 14)
                                        VirtualScanner1.FrequencyDisplay1.Location = New Point(VirtualScanner1.Display1.Left,
                                                                                               VirtualScanner1.Display1.Bottom + 2)
                                    End If
                                End If

                        End Select

                    ' HomePatrol-1 has no vertical variant: the display and frequency display are
                    ' placed at fixed offsets inside FrontPanel_HP1 whatever VerticalMode is.
                    Case 3 'HomePatrol-1
                        Select Case ViewType
                            Case 0, 5, 6 'Baseline, Analog, Analog (transparent)
                                If VirtualScanner1.FrontPanel_HP1 IsNot Nothing Then VirtualScanner1.FrontPanel_HP1.Visible = True

                                If VirtualScanner1.FrontPanel_HP1 IsNot Nothing AndAlso VirtualScanner1.Display1 IsNot Nothing Then
                                    ' Same centering as the DMA layout: half the difference
                                    ' between Panel1 and front panel widths, minus one.
                                    Dim x As Integer = CInt((VirtualScanner1.Panel1.Width - VirtualScanner1.FrontPanel_HP1.Width) / 2) - 1
                                    VirtualScanner1.FrontPanel_HP1.Location = New Point(x, 0)
                                    VirtualScanner1.Display1.Location = New Point(VirtualScanner1.FrontPanel_HP1.Left + 16, 16)
                                    ' The frequency display is fixed 69 pixels right of and 130
                                    ' pixels below the front panel's top-left corner, so it moves
                                    ' with the panel.
                                    VirtualScanner1.FrequencyDisplay1.Location = New Point(VirtualScanner1.FrontPanel_HP1.Left + 69, VirtualScanner1.FrontPanel_HP1.Top + 130)
                                    VirtualScanner1.FrequencyDisplay1.Visible = True
                                    VirtualScanner1.Mute_CheckBox.Size = New Size(28, 28)
                                    If Not VirtualScanner1.Mute_CheckBox.Checked Then
                                        VirtualScanner1.Mute_CheckBox.Image = My.Resources.MuteOff20
                                    Else
                                        VirtualScanner1.Mute_CheckBox.Image = My.Resources.MuteOn20
                                    End If
                                    VirtualScanner1.Mute_CheckBox.Location = New Point(VirtualScanner1.Panel1.Width - VirtualScanner1.Mute_CheckBox.Width - 1,
                                                                                      VirtualScanner1.Panel1.Height - VirtualScanner1.Mute_CheckBox.Height - 1)
                                    VirtualScanner1.Mute_CheckBox.Visible = ShowMuteIcon
                                End If

                            ' For this class the display-only branches neither resize the mute
                            ' checkbox nor change its image. It stays hidden from the first step,
                            ' subject only to what SetControlsDisplayOnly does.
                            Case 1 'Display Only
                                If VirtualScanner1.FrontPanel_HP1 IsNot Nothing Then VirtualScanner1.FrontPanel_HP1.Visible = False

                                If VirtualScanner1.Display1 IsNot Nothing Then
                                    SizeHelper(VirtualScanner1.Display1.Width + 16, VirtualScanner1.Display1.Height)
                                    VirtualScanner1.Display1.Location = New Point(0, 0)
                                    VirtualScanner1.FrequencyDisplay1.Visible = False
                                    SetControlsDisplayOnly()
                                End If

                            Case 2 'Display Only Borderless
                                If VirtualScanner1.FrontPanel_HP1 IsNot Nothing Then VirtualScanner1.FrontPanel_HP1.Visible = False

                                If VirtualScanner1.Display1 IsNot Nothing Then
                                    .Size = New Size(VirtualScanner1.Display1.Width, VirtualScanner1.Display1.Height)
                                    VirtualScanner1.Display1.Location = New Point(0, 0)
                                    VirtualScanner1.FrequencyDisplay1.Visible = False
                                    SetControlsDisplayOnly()
                                End If

                            Case 3 'Keypad Only
                                If VirtualScanner1.FrontPanel_HP1 IsNot Nothing Then VirtualScanner1.FrontPanel_HP1.Visible = True

                                If VirtualScanner1.FrontPanel_HP1 IsNot Nothing AndAlso VirtualScanner1.Display1 IsNot Nothing Then
                                    ' The width adds 14 plus 28 to the front panel's width, and 28
                                    ' matches the checkbox size set just below.
                                    SizeHelper(VirtualScanner1.FrontPanel_HP1.Width + 14 + 28, VirtualScanner1.FrontPanel_HP1.Height)
                                    VirtualScanner1.FrontPanel_HP1.Location = New Point(0, 0)
                                    VirtualScanner1.Display1.Location = New Point(VirtualScanner1.FrontPanel_HP1.Left + 16, 16)
                                    VirtualScanner1.FrequencyDisplay1.Location = New Point(VirtualScanner1.FrontPanel_HP1.Left + 69, VirtualScanner1.FrontPanel_HP1.Top + 130)
                                    VirtualScanner1.FrequencyDisplay1.Visible = True
                                    VirtualScanner1.Mute_CheckBox.Size = New Size(28, 28)
                                    If Not VirtualScanner1.Mute_CheckBox.Checked Then
                                        VirtualScanner1.Mute_CheckBox.Image = My.Resources.MuteOff20
                                    Else
                                        VirtualScanner1.Mute_CheckBox.Image = My.Resources.MuteOn20
                                    End If

                                    VirtualScanner1.Mute_CheckBox.Location = New Point(VirtualScanner1.Panel1.Width - VirtualScanner1.Mute_CheckBox.Width - 1,
                                                                                      VirtualScanner1.Panel1.Height - VirtualScanner1.Mute_CheckBox.Height - 1)
                                    VirtualScanner1.Mute_CheckBox.Visible = ShowMuteIcon
                                End If

                        End Select

                    ' FrontPanel_SDS1 is shared by several radio models, so after placing the
                    ' panel and Display1 the layout branches again on _RadioType.
                    Case 4 'SDS 100
                        Select Case ViewType
                            Case 0, 5, 6 'Baseline, Analog, Analog (transparent)
                                If VirtualScanner1.FrontPanel_SDS1 IsNot Nothing Then VirtualScanner1.FrontPanel_SDS1.Visible = True

                                If VirtualScanner1.FrontPanel_SDS1 IsNot Nothing AndAlso VirtualScanner1.Display1 IsNot Nothing Then
                                    Dim x As Integer = CInt((VirtualScanner1.Panel1.Width - VirtualScanner1.FrontPanel_SDS1.Width) / 2) - 1
                                    VirtualScanner1.FrontPanel_SDS1.Location = New Point(x, 0)

                                    ' Display1 sits 16 pixels in from the front panel's top-left
                                    ' corner. In this view the panel is at top 0, so its top is
                                    ' 16.
                                    VirtualScanner1.Display1.Location = New Point(VirtualScanner1.FrontPanel_SDS1.Left + 16, 16)
                                    Select Case _RadioType
                                        Case RadioType.BCD436HP, RadioType.UBCD3600XLT, RadioType.UBCD436PT
                                            If Not VerticalMode Then
                                                ' Horizontal mode puts the frequency display 5
                                                ' pixels right of Display1 and bottom-aligned with
                                                ' it. A display at (16,16) of 240 x 160 and a
                                                ' frequency display 30 high give (261, 146).
                                                VirtualScanner1.FrequencyDisplay1.Location = New Point(VirtualScanner1.Display1.Left + VirtualScanner1.Display1.Width + 5,
                                                                                                        VirtualScanner1.Display1.Top + VirtualScanner1.Display1.Height - VirtualScanner1.FrequencyDisplay1.Height)
                                            Else
                                                VirtualScanner1.FrequencyDisplay1.Location = New Point(VirtualScanner1.Display1.Left,
                                                                                                        VirtualScanner1.Display1.Bottom + 5)
                                            End If
                                            VirtualScanner1.FrequencyDisplay1.Visible = True
                                            VirtualScanner1.FrontPanel_SDS1.Light1.Visible = True
                                            If _RadioType = RadioType.BCD436HP OrElse _RadioType = RadioType.UBCD436PT Then
                                                If Not VerticalMode Then
                                                    ' Light1 gets an absolute left of 565, or 580 for
                                                    ' the 3600XLT. In vertical mode its top is taken
                                                    ' from FrequencyDisplay1, so the frequency display
                                                    ' must be placed before these lines.
                                                    VirtualScanner1.FrontPanel_SDS1.Light1.Left = 565
                                                Else
                                                    VirtualScanner1.FrontPanel_SDS1.Light1.Left = 150
                                                    VirtualScanner1.FrontPanel_SDS1.Light1.Top = VirtualScanner1.FrequencyDisplay1.Top + 2
                                                End If
                                            ElseIf _RadioType = RadioType.UBCD3600XLT Then
                                                If Not VerticalMode Then
                                                    VirtualScanner1.FrontPanel_SDS1.Light1.Left = 580
                                                Else
                                                    VirtualScanner1.FrontPanel_SDS1.Light1.Left = 150
                                                    VirtualScanner1.FrontPanel_SDS1.Light1.Top = VirtualScanner1.FrequencyDisplay1.Top + 2
                                                End If
                                            End If

                                        ' These models keep the frequency display hidden. Light1
                                        ' is moved only in vertical mode; in horizontal mode it
                                        ' keeps whatever position it already had.
                                        Case RadioType.SDS100, RadioType.SDS150, RadioType.SDS200, RadioType.SDS100E, RadioType.SDS200E, RadioType.USDS100
                                            VirtualScanner1.FrequencyDisplay1.Visible = False
                                            VirtualScanner1.FrontPanel_SDS1.Light1.Visible = True
                                            If VerticalMode Then
                                                ' Subtracting the front panel's left converts
                                                ' Display1's Panel1 coordinate into one relative to
                                                ' the front panel. No vertical adjustment is made
                                                ' because the panel is at top 0 here.
                                                VirtualScanner1.FrontPanel_SDS1.Light1.Location = New Point(VirtualScanner1.Display1.Left - VirtualScanner1.FrontPanel_SDS1.Left,
                                                                                               VirtualScanner1.Display1.Bottom + 5)
                                            End If

                                        ' These models, and any _RadioType not listed, leave
                                        ' FrequencyDisplay1 and Light1 as they were, so their
                                        ' visibility carries over from earlier layouts.
                                        Case RadioType.BCD536HP
                                        Case RadioType.BC780XLT
                                        Case RadioType.BC785D
                                        Case RadioType.BC796D
                                        Case RadioType.BCD996T
                                        Case RadioType.BCD996XT
                                        Case RadioType.BCD996P2
                                    End Select
                                    VirtualScanner1.Mute_CheckBox.Size = New Size(28, 28)
                                    If Not VirtualScanner1.Mute_CheckBox.Checked Then
                                        VirtualScanner1.Mute_CheckBox.Image = My.Resources.MuteOff20
                                    Else
                                        VirtualScanner1.Mute_CheckBox.Image = My.Resources.MuteOn20
                                    End If

                                    VirtualScanner1.Mute_CheckBox.Location = New Point(VirtualScanner1.Panel1.Width - VirtualScanner1.Mute_CheckBox.Width - 1,
                                                                                       VirtualScanner1.Panel1.Height - VirtualScanner1.Mute_CheckBox.Height - 1)
                                    VirtualScanner1.Mute_CheckBox.Visible = ShowMuteIcon
                                End If

                            Case 1 'Display Only
                                If VirtualScanner1.FrontPanel_SDS1 IsNot Nothing Then VirtualScanner1.FrontPanel_SDS1.Visible = False

                                If VirtualScanner1.Display1 IsNot Nothing Then
                                    ' This class adds one pixel of height on top of the 16 pixels
                                    ' of width that the other display-only branches add.
                                    SizeHelper(VirtualScanner1.Display1.Width + 16, VirtualScanner1.Display1.Height + 1)
                                    VirtualScanner1.Display1.Location = New Point(0, 0)
                                    VirtualScanner1.FrequencyDisplay1.Visible = False
                                    SetControlsDisplayOnly()
                                End If

                            Case 2 'Display Only Borderless
                                If VirtualScanner1.FrontPanel_SDS1 IsNot Nothing Then VirtualScanner1.FrontPanel_SDS1.Visible = False

                                If VirtualScanner1.Display1 IsNot Nothing Then
                                    .Size = New Size(VirtualScanner1.Display1.Width, VirtualScanner1.Display1.Height)
                                    VirtualScanner1.Display1.Location = New Point(0, 0)
                                    VirtualScanner1.FrequencyDisplay1.Visible = False
                                    SetControlsDisplayOnly()
                                End If

                            Case 3 'Keypad Only
                                If VirtualScanner1.FrontPanel_SDS1 IsNot Nothing Then VirtualScanner1.FrontPanel_SDS1.Visible = True

                                If VirtualScanner1.FrontPanel_SDS1 IsNot Nothing AndAlso VirtualScanner1.Display1 IsNot Nothing Then
                                    ' The width adds 18 plus 28 to the front panel, slightly more
                                    ' than HomePatrol-1's 14 plus 28.
                                    SizeHelper(VirtualScanner1.FrontPanel_SDS1.Width + 18 + 28, VirtualScanner1.FrontPanel_SDS1.Height)
                                    VirtualScanner1.FrontPanel_SDS1.Location = New Point(0, 0)
                                    ' The panel is at the origin here, so Display1 ends up at (16,
                                    ' 16), and Light1's vertical-mode offset below again needs no
                                    ' vertical correction.
                                    VirtualScanner1.Display1.Location = New Point(VirtualScanner1.FrontPanel_SDS1.Left + 16, 16)
                                    Select Case _RadioType
                                        Case RadioType.BCD436HP, RadioType.UBCD3600XLT, RadioType.UBCD436PT
                                            If Not VerticalMode Then
                                                VirtualScanner1.FrequencyDisplay1.Location = New Point(VirtualScanner1.Display1.Left + VirtualScanner1.Display1.Width + 5,
                                                                                                        VirtualScanner1.Display1.Top + VirtualScanner1.Display1.Height - VirtualScanner1.FrequencyDisplay1.Height)
                                            Else
                                                VirtualScanner1.FrequencyDisplay1.Location = New Point(VirtualScanner1.Display1.Left,
                                                                                                       VirtualScanner1.Display1.Bottom + 5)
                                            End If
                                            VirtualScanner1.FrequencyDisplay1.Visible = True
                                            VirtualScanner1.FrontPanel_SDS1.Light1.Visible = True
                                            If _RadioType = RadioType.BCD436HP OrElse _RadioType = RadioType.UBCD436PT Then
                                                If Not VerticalMode Then
                                                    VirtualScanner1.FrontPanel_SDS1.Light1.Left = 565
                                                Else
                                                    VirtualScanner1.FrontPanel_SDS1.Light1.Left = 150
                                                    VirtualScanner1.FrontPanel_SDS1.Light1.Top = VirtualScanner1.FrequencyDisplay1.Top + 2
                                                End If
                                            ElseIf _RadioType = RadioType.UBCD3600XLT Then
                                                If Not VerticalMode Then
                                                    VirtualScanner1.FrontPanel_SDS1.Light1.Left = 580
                                                Else
                                                    VirtualScanner1.FrontPanel_SDS1.Light1.Left = 150
                                                    VirtualScanner1.FrontPanel_SDS1.Light1.Top = VirtualScanner1.FrequencyDisplay1.Top + 2
                                                End If
                                            End If

                                        Case RadioType.SDS100, RadioType.SDS150, RadioType.SDS200, RadioType.SDS100E, RadioType.SDS200E, RadioType.USDS100
                                            VirtualScanner1.FrequencyDisplay1.Visible = False
                                            VirtualScanner1.FrontPanel_SDS1.Light1.Visible = True
                                            If VerticalMode Then
                                                VirtualScanner1.FrontPanel_SDS1.Light1.Location = New Point(VirtualScanner1.Display1.Left - VirtualScanner1.FrontPanel_SDS1.Left,
                                                                                               VirtualScanner1.Display1.Bottom + 5)
                                            End If

                                        Case RadioType.BCD536HP
                                        Case RadioType.BC780XLT
                                        Case RadioType.BC785D
                                        Case RadioType.BC796D
                                        Case RadioType.BCD996T
                                        Case RadioType.BCD996XT
                                        Case RadioType.BCD996P2
                                    End Select
                                    VirtualScanner1.Mute_CheckBox.Size = New Size(28, 28)
                                    If Not VirtualScanner1.Mute_CheckBox.Checked Then
                                        VirtualScanner1.Mute_CheckBox.Image = My.Resources.MuteOff20
                                    Else
                                        VirtualScanner1.Mute_CheckBox.Image = My.Resources.MuteOn20
                                    End If

                                    VirtualScanner1.Mute_CheckBox.Location = New Point(VirtualScanner1.Panel1.Width - VirtualScanner1.Mute_CheckBox.Width - 1,
                                                                                       VirtualScanner1.Panel1.Height - VirtualScanner1.Mute_CheckBox.Height - 1)
                                    VirtualScanner1.Mute_CheckBox.Visible = ShowMuteIcon
                                End If

                        End Select
                End Select

                ' These two steps run after every class and view, including combinations that
                ' matched no case, unless an exception was thrown above. The moved flag is cleared
                ' before the call, so the call sees it as False.
                ScannerControl_ABC_UserMoved = False
                fMain.SetScannerControl_ABC_Location()

            Catch ex As Exception
            End Try
        End With

        NoResizeFlag = False
    End Sub
#End Region

End Module
