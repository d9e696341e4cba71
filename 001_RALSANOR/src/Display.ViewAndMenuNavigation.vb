' Handles the display control's resize view and its mouse-driven menu navigation. When ViewType is
' 2, the context menu is rebuilt with resize help and view actions, and the knob and scroll bar
' are sized from the scaled display. NormalDisplay switches back to ViewType 0. In other views,
' while ScannerMode is 30, mouse events call GetPositions to parse DisplayData into the shared row
' fields, then send step or select key strings through SerialPortSendReceive.KEYtxPoll. Option
' Compare Text makes the string equality tests in GetPositions case-insensitive.
Option Compare Text

Partial Public Class Display
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Rebuilds the context menu for the current view. The menu is always cleared, so any view
    ''' other than 2 leaves it empty.
    ''' </summary>
    Private Sub ChangedViewType()
        Test.d("ChangedViewType=" & ViewType)
        ContextMenuStrip1.Items.Clear()
        If ViewType = 2 Then
#Region "View is Resizing"
            ' Each help line is a non-clickable label coloured blue, which sets it apart from the
            ' action items added below.
            Dim labelA As New ToolStripLabel("Resize Display - Use the mouse scroll wheel, or Ctrl + Add(+) keys, or Ctrl + Subtract(-) keys")
            labelA.ForeColor = Color.Blue
            ContextMenuStrip1.Items.Add(labelA)

            Dim labelB As New ToolStripLabel("Drag Display - Hold the left button down while dragging the mouse")
            labelB.ForeColor = Color.Blue
            ContextMenuStrip1.Items.Add(labelB)

            ' The doubled ampersand shows as one literal "&" instead of marking a mnemonic key.
            Dim labelC As New ToolStripLabel("Move Display Left, Right, Up, && Down - Ctrl + Arrow keys")
            labelC.ForeColor = Color.Blue
            ContextMenuStrip1.Items.Add(labelC)

            Dim labelD As New ToolStripLabel("Exit This Menu - Esc key, or click on display, or any menu item")
            labelD.ForeColor = Color.Blue
            ContextMenuStrip1.Items.Add(labelD)

            ContextMenuStrip1.Items.Add(New DMToolStripSeparator())

            'Add the actions:
            ContextMenuStrip1.Items.AddRange(New ToolStripItem() {FullScreenToolStripMenuItem, ResetSizeToolStripMenuItem, _
                ToolStripSeparator1, NormalDisplayToolStripMenuItem, ToolStripSeparator2, ExitProScanToolStripMenuItem})
            ' Takes keyboard focus after the menu is built.
            Focus()
#End Region
        End If
    End Sub

    ''' <summary>
    ''' Keeps the knob square at 10% of the scaled display width. For example, width 300 at scale
    ''' 1.2 gives 36, which is raised to the 46 pixel minimum. The knob is then pinned 6 pixels from
    ''' the top-right corner.
    ''' </summary>
    Private Sub PositionKnob()
        If ScannerKnob3.Visible Then
            ScannerKnob3.Size = New Size(CInt(DisplaySize.Width * DisplayScaleW * 0.1), CInt(DisplaySize.Width * DisplayScaleW * 0.1))
            If ScannerKnob3.Width < 46 Then ScannerKnob3.Size = New Size(46, 46)
            ScannerKnob3.Left = Me.Width - ScannerKnob3.Width - 6
            ScannerKnob3.Top = 6
        End If
    End Sub

    ''' <summary>
    ''' In resize view the scroll bar scales with the display. For example, width 400 at scale 1
    ''' gives a bar 10 pixels wide, and its top is 141 times the height scale. Other views use a
    ''' fixed 8 by 81 bar at top 141, always right-aligned 1 pixel from the edge.
    ''' </summary>
    Private Sub PositionScrollBar()
        If VScrollBar1.Visible Then
            If ViewType = 2 Then
                VScrollBar1.Size = New Size(CInt(DisplaySize.Width * DisplayScaleW * 0.025), CInt(DisplaySize.Height * DisplayScaleH * 0.307))
                VScrollBar1.Left = Me.Width - VScrollBar1.Width - 1
                VScrollBar1.Top = CInt(141 * DisplayScaleH)
            Else
                VScrollBar1.Size = New Size(8, 81)
                VScrollBar1.Left = Me.Width - VScrollBar1.Width - 1
                VScrollBar1.Top = 141
            End If
        End If
    End Sub

    ''' <summary>
    ''' Has no effect unless the resize view is active. It restores the control and VirtualScanner1
    ''' to their unscaled sizes and stores fMain's location in Location2. It then sets ViewType to 0
    ''' before calling fMain.CheckMenuView.
    ''' </summary>
    Private Sub NormalDisplay()
        If ViewType = 2 Then
            Me.Size = New Size(DisplaySize.Width, DisplaySize.Height) 'back to its original size 
            VirtualScanner1.Size = New Size(DisplaySize.Width, VirtualScannerHeight)
            Location2 = fMain.Location
            ViewType = 0
            fMain.CheckMenuView()
        End If
    End Sub

#Region "MouseClick"
    ''' <summary>
    ''' Only refreshes the shared row fields, so later clicks and the wheel use values from the
    ''' latest pointer position.
    ''' </summary>
    Public Sub ChangeMenuItemFeature_MouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)
        If ViewType = 2 Then Exit Sub
        If ScannerMode <> 30 Then Exit Sub
        GetPositions(e.Location.Y)
    End Sub
    Public Sub ChangeMenuItemFeature_MouseClick(ByVal e As System.Windows.Forms.MouseEventArgs)
        If DisplayDisableMouseClick Then Exit Sub
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        If ViewType = 2 Then Exit Sub
        If ScannerMode <> 30 Then Exit Sub

        GetPositions(e.Location.Y)
        ' A HighlightedRow of 0 means no marker row was found in DisplayData, so there is no
        ' starting point to step from.
        If HighlightedRow = 0 Then Exit Sub

        Dim keyText As String
        ' These three models accept row 1. All others ignore row 1 and also ignore a MouseRow of 0
        ' from a Y outside every band.
        Select Case _RadioType
            Case RadioType.BC125AT, RadioType.UBC125XLT, RadioType.UBC126AT
                If MouseRow < 1 Then Exit Sub
            Case Else
                If MouseRow < 2 Then Exit Sub
        End Select
        keyText = String.Empty
        If MouseRow <= LastRow Then
            ' Sends one step key per row between the highlighted row and the clicked row, joined
            ' into one string. For example, highlighted 2 and clicked 4 loops twice, giving
            ' "KEY,>,P" twice.
            If MouseRow > HighlightedRow Then
                For iTemp = 0 To MouseRow - HighlightedRow - 1
                    If SendKeyType = 1 Then
                        ' With SendKeyType 1, a click on row 1 adds nothing, so no key is sent.
                        If MouseRow <> 1 Then keyText &= "KEY08" & vbCr
                    ElseIf SendKeyType = 2 Then
                        keyText &= "KEY,>,P" & vbCr
                    End If
                Next
            ElseIf MouseRow < HighlightedRow Then
                For iTemp = 0 To HighlightedRow - MouseRow - 1
                    If SendKeyType = 1 Then
                        If MouseRow <> 1 Then keyText &= "KEY07" & vbCr
                    ElseIf SendKeyType = 2 Then
                        keyText &= "KEY,<,P" & vbCr
                    End If
                Next
            End If
        End If
        ' Clicking the highlighted row itself, or a row past LastRow, leaves the text empty and
        ' sends nothing.
        If keyText <> String.Empty Then SerialPortSendReceive.KEYtxPoll(keyText)
    End Sub
    ''' <summary>
    ''' Uses the same row checks as a single click, then sends one select key instead of steps.
    ''' </summary>
    Public Sub ChangeMenuItemFeature_MouseDoubleClick(ByVal e As System.Windows.Forms.MouseEventArgs)
        If DisplayDisableMouseDoubleClick Then Exit Sub
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        If ViewType = 2 Then Exit Sub
        If ScannerMode <> 30 Then Exit Sub

        GetPositions(e.Location.Y)
        If HighlightedRow = 0 Then Exit Sub

        Select Case _RadioType
            Case RadioType.BC125AT, RadioType.UBC125XLT, RadioType.UBC126AT
                If MouseRow < 1 Then Exit Sub
            Case Else
                If MouseRow < 2 Then Exit Sub
        End Select
        If MouseRow <= LastRow Then
            If SendKeyType = 1 Then
                SerialPortSendReceive.KEYtxPoll("KEY04" & vbCr)
            ElseIf SendKeyType = 2 Then
                SerialPortSendReceive.KEYtxPoll("KEY,E,P" & vbCr)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Does not call GetPositions, so SendKeyType keeps the value from the last mouse move or
    ''' click. If it is neither 1 nor 2, nothing is sent.
    ''' </summary>
    Private Sub ChangeMenuItemFeature_MouseWheel(ByVal e As System.Windows.Forms.MouseEventArgs)
        If DisplayDisableMouseWheel Then Exit Sub
        If ViewType = 2 Then Exit Sub
        If ScannerMode <> 30 Then Exit Sub
        ' A Delta of 0 counts as forward, the same as a positive Delta.
        If e.Delta > -1 Then
            If SendKeyType = 1 Then
                SerialPortSendReceive.KEYtxPoll("KEY08" & vbCr)
            ElseIf SendKeyType = 2 Then
                SerialPortSendReceive.KEYtxPoll("KEY,>,P" & vbCr)
            End If
        Else
            If SendKeyType = 1 Then
                SerialPortSendReceive.KEYtxPoll("KEY07" & vbCr)
            ElseIf SendKeyType = 2 Then
                SerialPortSendReceive.KEYtxPoll("KEY,<,P" & vbCr)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets HighlightedRow and MouseRow, then sets them, LastRow and SendKeyType from DisplayData
    ''' and the pointer's Y. Radio types not listed below leave both rows at 0 and keep the previous
    ''' LastRow and SendKeyType.
    ''' </summary>
    Private Sub GetPositions(ByVal MouseY As Integer)
        Dim aText() As String = DisplayData.Split(","c)
        HighlightedRow = 0
        MouseRow = 0

        Select Case _RadioType
            Case RadioType.BC780XLT
                Dim S(1) As String
                ' The first field must be at least 126 characters long, or Substring throws. A
                ' slice starting with "~" makes HighlightedRow 3 or 4.
                S(0) = aText(0).Substring(94, 16)
                S(1) = aText(0).Substring(110, 16)
                For iTemp = 0 To S.Length - 1
                    If S(iTemp).StartsWith("~") Then HighlightedRow = iTemp + 3
                Next
                Test.d(MouseY)
                Select Case MouseY
                    ' No Y band gives row 2, and a Y outside 2 to 125 leaves MouseRow at 0.
                    Case 2 To 71 : MouseRow = 1
                    Case 72 To 98 : MouseRow = 3
                    Case 99 To 125 : MouseRow = 4
                End Select
                LastRow = 4
                SendKeyType = 1
            Case RadioType.BC250D, RadioType.BC296D, RadioType.BC785D, RadioType.BC796D
                Dim S(3) As String
                ' Splits the first field into four 32-character slices, which needs at least 128
                ' characters. The slice holding the asterisk run gives rows 1 to 4.
                S(0) = aText(0).Substring(0, 32)
                S(1) = aText(0).Substring(32, 32)
                S(2) = aText(0).Substring(64, 32)
                S(3) = aText(0).Substring(96, 32)
                For iTemp = 0 To S.Length - 1
                    If S(iTemp).Contains("****************") Then HighlightedRow = iTemp + 1
                Next
                Select Case MouseY
                    Case 2 To 29 : MouseRow = 1
                    Case 30 To 57 : MouseRow = 2
                    Case 58 To 85 : MouseRow = 3
                    Case 86 To 113 : MouseRow = 4
                End Select
                LastRow = 4
                SendKeyType = 1
            Case RadioType.BCT15, RadioType.BCT15X, RadioType.BR330T, RadioType.BC346XT, RadioType.BC346XTC, RadioType.BCD325P2, _
                    RadioType.BCD396T, RadioType.BCD396XT, RadioType.BCD996T, _
                    RadioType.BCD996XT, RadioType.BCD996P2, RadioType.BCD160DN, RadioType.BCD260DN, _
                    RadioType.BC125AT, RadioType.UBCD160DN, RadioType.UBCD260DN, RadioType.UBC125XLT, RadioType.UBC126AT
                ' Fields alternate from index 1: field 2k-1 is the text of row k and field 2k is
                ' its marker. For example, 9 fields start LastRow at 4. A blank field 5 stops the
                ' scan with LastRow 2, and field 4 matching the asterisks sets HighlightedRow to
                ' 2.
                LastRow = aText.Length \ 2
                For iTemp = 1 To aText.Length - 1
                    If Not iTemp Mod 2 = 0 Then
                        If aText(iTemp).Trim = String.Empty Then
                            LastRow = CInt((iTemp - 1) / 2)
                            Exit For
                        End If
                    Else
                        If aText(iTemp) = "****************" Then HighlightedRow = CInt(iTemp / 2)
                    End If
                Next
                Select Case MouseY
                    Case 2 To 29 : MouseRow = 1
                    Case 30 To 57 : MouseRow = 2
                    Case 58 To 85 : MouseRow = 3
                    Case 86 To 113 : MouseRow = 4
                End Select
                SendKeyType = 2
            Case RadioType.BCD536HP, RadioType.UBCD536PT
                ' Uses the same layout as above, but needs an exact 36-asterisk marker and uses
                ' 26-pixel bands.
                LastRow = aText.Length \ 2
                For iTemp = 1 To aText.Length - 1
                    If Not iTemp Mod 2 = 0 Then
                        If aText(iTemp).Trim = String.Empty Then
                            LastRow = CInt((iTemp - 1) / 2)
                            Exit For
                        End If
                    Else
                        If aText(iTemp) = "************************************" Then HighlightedRow = CInt(iTemp / 2)
                    End If
                Next
                Select Case MouseY
                    Case 2 To 27 : MouseRow = 1
                    Case 28 To 53 : MouseRow = 2
                    Case 54 To 79 : MouseRow = 3
                    Case 80 To 105 : MouseRow = 4
                End Select
                SendKeyType = 2
            Case RadioType.BCD436HP, RadioType.SDS100, RadioType.SDS150, RadioType.SDS200, RadioType.SDS100E, RadioType.SDS200E, RadioType.UBCD3600XLT, RadioType.USDS100, RadioType.UBCD436PT
                LastRow = aText.Length \ 2
                For iTemp = 1 To aText.Length - 1
                    If Not iTemp Mod 2 = 0 Then
                        If aText(iTemp).Trim = String.Empty Then
                            LastRow = CInt((iTemp - 1) / 2)
                            Exit For
                        End If
                    Else
                        ' Here the marker test is Contains rather than equality, and the bands
                        ' below reach ten rows.
                        If aText(iTemp).Contains("************************") Then HighlightedRow = CInt(iTemp / 2)
                    End If
                Next
                Select Case MouseY
                    Case 2 To 27 : MouseRow = 1
                    Case 28 To 53 : MouseRow = 2
                    Case 54 To 79 : MouseRow = 3
                    Case 80 To 105 : MouseRow = 4
                    Case 106 To 131 : MouseRow = 5
                    Case 132 To 157 : MouseRow = 6
                    Case 158 To 183 : MouseRow = 7
                    Case 184 To 209 : MouseRow = 8
                    Case 210 To 235 : MouseRow = 9
                    Case 236 To 261 : MouseRow = 10
                End Select
                SendKeyType = 2
        End Select
    End Sub
#End Region

End Class
