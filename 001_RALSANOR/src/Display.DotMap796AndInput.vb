' Handles mouse, wheel and keyboard input on the scanner display control, and maps a code byte to
' a seven-byte row pattern for drawing. Clicks are scaled back to unscaled coordinates and
' hit-tested against three soft-key rectangles; hits and knob or waterfall actions are turned into
' key command strings sent through KEYtxPoll or SendToScannerOneTime. In ViewType 2 the control
' also drags, zooms and resizes the main form. It does this through DisplayScaleW/H,
' CommonSetSizes and _OldLocation, which the full-screen and reset handlers share. Option Compare
' Text makes string comparisons here, such as the soft-key names and the dash test,
' case-insensitive.
Option Compare Text
Option Strict On
Option Explicit On
Option Infer Off

Partial Public Class Display
    Inherits UserControl

    ''' <summary>
    ''' Returns a seven-element array for code byte ar. Every branch replaces the eight-element
    ''' array declared below, so the caller always gets exactly seven entries, and unknown codes get
    ''' all zeros. pos selects an alternate pattern for a few codes (&amp;H2B and &amp;H2D at 5,
    ''' &amp;H4C at 14, &amp;H6F at 15). For &amp;H2B and &amp;H2D the choice also sets
    ''' ScannerData1.ScanSearchDownDirection, so building the pattern has a side effect on scanner
    ''' state.
    ''' </summary>
    Private Function LookUpDMMap796(ByVal ar As Byte, ByVal pos As Integer) As Byte()
        Dim i(7) As Byte

        Select Case ar
            Case &H11
                i = New Byte() {0, 0, 0, 0, 0, 3, 3}
            Case &H12
                i = New Byte() {0, 0, 0, 0, 24, 27, 27}
            Case &H13
                i = New Byte() {0, 0, 0, 3, 3, 3, 3}
            Case &H14
                i = New Byte() {0, 0, 24, 27, 27, 27, 27}
            Case &H15
                i = New Byte() {0, 3, 3, 3, 3, 3, 3}
            Case &H16
                i = New Byte() {24, 27, 27, 27, 27, 27, 27}
            Case &H17
                i = New Byte() {31, 24, 22, 22, 24, 30, 31}
            Case &H20
                i = New Byte() {0, 0, 0, 0, 0, 0, 0}
            Case &H21
                i = New Byte() {4, 4, 4, 4, 0, 0, 4}
            Case &H22
                i = New Byte() {10, 10, 10, 0, 0, 0, 0}
            Case &H23
                i = New Byte() {10, 10, 31, 10, 31, 10, 10}
            Case &H24
                i = New Byte() {4, 30, 5, 14, 20, 15, 4}
            Case &H25
                i = New Byte() {3, DMBLOCKSPACE780, 8, 4, 2, 25, 24}
            Case &H26
                i = New Byte() {6, 9, 5, 2, 21, 9, 22}
            Case &H27
                i = New Byte() {6, 6, 4, 2, 0, 0, 0}
            Case &H28
                i = New Byte() {8, 4, 2, 2, 2, 4, 8}
            Case &H29
                i = New Byte() {2, 4, 8, 8, 8, 4, 2}
            Case &H2A
                i = New Byte() {0, 4, 21, 14, 21, 4, 0}
            Case &H2B 'Defaults to 5 column spacing (down=true)
                ' At position 5 this code gets the alternate pattern and clears the down
                ' direction; any other position gets the default and sets it.
                If pos = 5 Then
                    i = New Byte() {4, 14, 21, 4, 4, 4, 4}
                    ScannerData1.ScanSearchDownDirection = False
                Else
                    i = New Byte() {4, 4, 4, 31, 4, 4, 4}
                    ScannerData1.ScanSearchDownDirection = True
                End If
            Case &H2C
                i = New Byte() {0, 0, 0, 0, 6, 4, 2}
            Case &H2D 'Defaults to 5 column spacing (down=true)
                ' Mid is 1-based, so this tests characters 6 through 11 of _Data; when they are
                ' six dashes, the default pattern and down direction are used even at position 5.
                If pos = 5 AndAlso (Mid(_Data, 6, 6) <> "------") Then
                    i = New Byte() {4, 4, 4, 4, 21, 14, 4}
                    ScannerData1.ScanSearchDownDirection = False
                Else
                    i = New Byte() {0, 0, 0, 31, 0, 0, 0}
                    ScannerData1.ScanSearchDownDirection = True
                End If
            Case &H2E
                i = New Byte() {0, 0, 0, 0, 0, 6, 6}
            Case &H2F
                i = New Byte() {0, 16, 8, 4, 2, 1, 0}
            Case &H30
                i = New Byte() {14, 17, 25, 21, DMBLOCKSPACE780, 17, 14}
            Case &H31
                i = New Byte() {4, 6, 4, 4, 4, 4, 14}
            Case &H32
                i = New Byte() {14, 17, 16, 8, 4, 2, 31}
            Case &H33
                i = New Byte() {31, 8, 4, 8, 16, 17, 14}
            Case &H34
                i = New Byte() {8, 12, 10, 9, 31, 8, 8}
            Case &H35
                i = New Byte() {31, 1, 15, 16, 16, 17, 14}
            Case &H36
                i = New Byte() {12, 2, 1, 15, 17, 17, 14}
            Case &H37
                i = New Byte() {31, 16, 8, 4, 2, 2, 2}
            Case &H38
                i = New Byte() {14, 17, 17, 14, 17, 17, 14}
            Case &H39
                i = New Byte() {14, 17, 17, 30, 16, 8, 6}
            Case &H3A
                i = New Byte() {0, 6, 6, 0, 6, 6, 0}
            Case &H3B
                i = New Byte() {6, 6, 0, 6, 6, 4, 2}
            Case &H3C
                i = New Byte() {8, 4, 2, 1, 2, 4, 8}
            Case &H3D
                i = New Byte() {0, 0, 31, 0, 31, 0, 0}
            Case &H3E
                i = New Byte() {2, 4, 8, 16, 8, 4, 2}
            Case &H3F
                i = New Byte() {14, 17, 16, 8, 4, 0, 4}
            Case &H40
                i = New Byte() {14, 17, 16, 22, 21, 21, 14}
            Case &H41
                i = New Byte() {14, 17, 17, 17, 31, 17, 17}
            Case &H42
                i = New Byte() {15, 17, 17, 15, 17, 17, 15}
            Case &H43
                i = New Byte() {14, 17, 1, 1, 1, 17, 14}
            Case &H44
                i = New Byte() {7, 9, 17, 17, 17, 9, 7}
            Case &H45
                i = New Byte() {31, 1, 1, 15, 1, 1, 31}
            Case &H46
                i = New Byte() {31, 1, 1, 15, 1, 1, 1}
            Case &H47
                i = New Byte() {14, 17, 1, 29, 17, 17, 30}
            Case &H48
                i = New Byte() {17, 17, 17, 31, 17, 17, 17}
            Case &H49
                i = New Byte() {14, 4, 4, 4, 4, 4, 14}
            Case &H4A
                i = New Byte() {28, 8, 8, 8, 8, 9, 6}
            Case &H4B
                i = New Byte() {17, 9, 5, 3, 5, 9, 17}
            Case &H4C
                If pos = 14 Then
                    i = New Byte() {1, 1, 1, 7, 16, 8, 4}
                Else
                    i = New Byte() {1, 1, 1, 1, 1, 1, 31}
                End If
            Case &H4D
                i = New Byte() {17, 27, 21, 21, 17, 17, 17}
            Case &H4E
                i = New Byte() {17, 17, DMBLOCKSPACE780, 21, 25, 17, 17}
            Case &H4F
                i = New Byte() {14, 17, 17, 17, 17, 17, 14}
            Case &H50
                i = New Byte() {15, 17, 17, 15, 1, 1, 1}
            Case &H51
                i = New Byte() {14, 17, 17, 17, 21, 9, 22}
            Case &H52
                i = New Byte() {15, 17, 17, 15, 5, 9, 17}
            Case &H53
                i = New Byte() {14, 17, 1, 14, 16, 17, 14}
            Case &H54
                i = New Byte() {31, 4, 4, 4, 4, 4, 4}
            Case &H55
                i = New Byte() {17, 17, 17, 17, 17, 17, 14}
            Case &H56
                i = New Byte() {17, 17, 17, 17, 17, 10, 4}
            Case &H57
                i = New Byte() {17, 17, 17, 21, 21, 21, 10}
            Case &H58
                i = New Byte() {17, 17, 10, 4, 10, 17, 17}
            Case &H59
                i = New Byte() {17, 17, 17, 10, 4, 4, 4}
            Case &H5A
                i = New Byte() {31, 16, 8, 4, 2, 1, 31}
            Case &H5B
                i = New Byte() {14, 2, 2, 2, 2, 2, 14}
            Case &H5C
                i = New Byte() {17, 10, 31, 4, 31, 4, 4}
            Case &H5D
                i = New Byte() {14, 8, 8, 8, 8, 8, 14}
            Case &H5E
                i = New Byte() {4, 10, 17, 0, 0, 0, 0}
            Case &H5F
                i = New Byte() {0, 0, 0, 0, 0, 0, 31}
            Case &H60
                i = New Byte() {2, 4, 8, 0, 0, 0, 0}
            Case &H61
                i = New Byte() {0, 0, 14, 16, 30, 17, 30}
            Case &H62
                i = New Byte() {1, 1, 13, DMBLOCKSPACE780, 17, 17, 15}
            Case &H63
                i = New Byte() {0, 0, 14, 1, 1, 17, 14}
            Case &H64
                i = New Byte() {16, 16, 22, 25, 17, 17, 30}
            Case &H65
                i = New Byte() {0, 0, 14, 17, 31, 1, 14}
            Case &H66
                i = New Byte() {12, 18, 2, 7, 2, 2, 2}
            Case &H67
                i = New Byte() {0, 30, 17, 17, 30, 16, 14}
            Case &H68
                i = New Byte() {1, 1, 13, DMBLOCKSPACE780, 17, 17, 17}
            Case &H69
                i = New Byte() {4, 0, 6, 4, 4, 4, 14}
            Case &H6A
                i = New Byte() {8, 0, 12, 8, 8, 9, 6}
            Case &H6B
                i = New Byte() {1, 1, 9, 5, 3, 5, 9}
            Case &H6C
                i = New Byte() {6, 4, 4, 4, 4, 4, 14}
            Case &H6D
                i = New Byte() {0, 0, 11, 21, 21, 17, 17}
            Case &H6E
                i = New Byte() {0, 0, 13, DMBLOCKSPACE780, 17, 17, 17}
            Case &H6F
                If pos = 15 Then
                    i = New Byte() {0, 2, 1, 28, 20, 20, 28}
                Else
                    i = New Byte() {0, 0, 14, 17, 17, 17, 14}
                End If
            Case &H70
                i = New Byte() {0, 0, 15, 17, 15, 1, 1}
            Case &H71
                i = New Byte() {0, 0, 22, 25, 30, 16, 16}
            Case &H72
                i = New Byte() {0, 0, 13, DMBLOCKSPACE780, 1, 1, 1}
            Case &H73
                i = New Byte() {0, 0, 14, 1, 14, 16, 15}
            Case &H74
                i = New Byte() {2, 2, 7, 2, 2, 18, 12}
            Case &H75
                i = New Byte() {0, 0, 17, 17, 17, 25, 22}
            Case &H76
                i = New Byte() {0, 0, 17, 17, 17, 10, 4}
            Case &H77
                i = New Byte() {0, 0, 17, 17, 21, 21, 10}
            Case &H78
                i = New Byte() {0, 0, 17, 10, 4, 10, 17}
            Case &H79
                i = New Byte() {0, 0, 17, 17, 30, 16, 14}
            Case &H7A
                i = New Byte() {0, 0, 31, 8, 4, 2, 31}
            Case &H7B
                i = New Byte() {8, 4, 4, 2, 4, 4, 8}
            Case &H7C
                i = New Byte() {4, 4, 4, 4, 4, 4, 4}
            Case &H7D
                i = New Byte() {2, 4, 4, 8, 4, 4, 2}
            Case &H7E
                i = New Byte() {0, 4, 8, 31, 8, 4, 0}
            Case &HFF
                i = New Byte() {255, 255, 255, 255, 255, 255, 255}
            Case Else
                i = New Byte() {0, 0, 0, 0, 0, 0, 0}
        End Select

        Return i
    End Function

    Private Sub Display_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseDown

        ' The press point is stored before the right-button exit, so a later drag in
        ' Display_MouseMove measures its offset from here whichever button started it.
        _CurrX = CSng(e.X)
        _CurrY = CSng(e.Y)

        If e.Button = MouseButtons.Right Then Return

        Dim mx, my As Integer

        ' In the scaled view, pixel positions are divided back to unscaled units so they match the
        ' soft-key rectangles; for example e.X = 150 at scale 1.5 gives mx = 100. CInt rounds to
        ' nearest, with ties going to even.
        If ViewType = 2 Then
            mx = CInt(e.X / DisplayScaleW)
            my = CInt(e.Y / DisplayScaleH)
        Else
            mx = e.X
            my = e.Y
        End If

        ' Only the listed radio types have soft keys; for every other type the click is ignored
        ' after the press point is recorded.
        Select Case _RadioType
            Case RadioType.SDS100, RadioType.RH780, RadioType.RH796, RadioType.RH898, RadioType.HP1, RadioType.USDS100
            Case Else
                Return
        End Select

        ' Bounds are inclusive on both edges, so a point exactly on the right or bottom edge still
        ' counts. The Return means that only the first matching key is handled if rectangles
        ' overlap.
        If mx >= _softkeyrect_1.X AndAlso mx <= _softkeyrect_1.X + _softkeyrect_1.Width AndAlso my >= _softkeyrect_1.Y AndAlso my <= _softkeyrect_1.Y + _softkeyrect_1.Height Then Display_MouseDown1("SoftKey1") : Return
        If mx >= _softkeyrect_2.X AndAlso mx <= _softkeyrect_2.X + _softkeyrect_2.Width AndAlso my >= _softkeyrect_2.Y AndAlso my <= _softkeyrect_2.Y + _softkeyrect_2.Height Then Display_MouseDown1("SoftKey2") : Return
        If mx >= _softkeyrect_3.X AndAlso mx <= _softkeyrect_3.X + _softkeyrect_3.Width AndAlso my >= _softkeyrect_3.Y AndAlso my <= _softkeyrect_3.Y + _softkeyrect_3.Height Then Display_MouseDown1("SoftKey3") : Return

    End Sub

    ''' <summary>
    ''' Public, so callers other than the mouse handler can press a soft key by name. A key acts
    ''' only when its _softkeyflag is set. The pressed flag plus Invalidate make it redraw as
    ''' pressed, and the command is sent only if fMain.Allow grants basic command level. Pressed
    ''' state stays until Display_MouseUp1 clears it.
    ''' </summary>
    Public Sub Display_MouseDown1(ByVal Type As String)

        Select Case Type
            Case "SoftKey1"
                If _softkeyflag_1 Then
                    _softkeypressed_1 = True
                    Invalidate()
                    If fMain.Allow(CmdLevel.Basic, Nothing) Then KEYtxPoll(RS_Keypad("ScannerButton1", True))
                End If

            Case "SoftKey2"
                If _softkeyflag_2 Then
                    _softkeypressed_2 = True
                    Invalidate()
                    If fMain.Allow(CmdLevel.Basic, Nothing) Then KEYtxPoll(RS_Keypad("ScannerButton2", True))
                End If

            Case "SoftKey3"
                If _softkeyflag_3 Then
                    _softkeypressed_3 = True
                    Invalidate()
                    If fMain.Allow(CmdLevel.Basic, Nothing) Then KEYtxPoll(RS_Keypad("ScannerButton3", True))
                End If
        End Select

    End Sub

    Private Sub Display_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseUp

        ' All pressed flags are released on every mouse up, whichever button and view, so a soft
        ' key never stays drawn pressed.
        Display_MouseUp1()

        If ViewType <> 2 Then Return

        ' Cursor.Position is in screen coordinates, which is what Show expects, so the menu opens
        ' at the pointer.
        If e.Button = MouseButtons.Right Then ContextMenuStrip1.Show(Cursor.Position)

    End Sub

    Public Sub Display_MouseUp1()

        _softkeypressed_1 = False
        _softkeypressed_2 = False
        _softkeypressed_3 = False
        Invalidate()

    End Sub

    Public Sub Display_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseMove

        ' Dragging moves the main form by the distance from the press point. Because the control
        ' moves with the form, e.X stays near _CurrX; for example, pressed at 100 and now at 110
        ' moves the form 10 pixels right. The new location is saved so Reset Size can return to
        ' it.
        If ViewType = 2 Then
            ' w/o this code windows actually locks up if you try and shutdown windows with any type of control dragged by the mouse
            If e.Button = MouseButtons.Left Then
                fMain.Left = fMain.Left + CInt(e.X - _CurrX)
                fMain.Top = fMain.Top + CInt(e.Y - _CurrY)
                _OldLocation = fMain.Location
            End If
        End If

        ' One-shot skip: when the flag is set, this move only clears it, and neither the waterfall
        ' pointer nor the menu feature sees the event.
        If _WFDontUpdatePointerPos Then _WFDontUpdatePointerPos = False : Return

        ' Waterfall - move pointer line in graph
        If Waterfall1 IsNot Nothing Then
            ' The pointer is hidden first and shown again only when the mouse is inside the
            ' waterfall region and the right button is not held, so leaving the region or
            ' right-dragging hides it.
            Waterfall1.PointerX = -1
            If e.Button <> Windows.Forms.MouseButtons.Right Then
                If _WFregion IsNot Nothing Then ' sometimes null when moving mouse right after starting WF.
                    If _WFregion.IsVisible(e.X, e.Y) Then
                        Waterfall1.PointerX = e.X
                    End If
                End If
            End If
        End If

        ChangeMenuItemFeature_MouseMove(e)
        Return

    End Sub

    Private Sub Display_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles Me.MouseLeave

        ' Leaving the control hides the waterfall pointer line, since no MouseMove arrives outside
        ' it to do so.
        If Waterfall1 IsNot Nothing Then Waterfall1.PointerX = -1

    End Sub

    Private Sub Display_MouseWheel(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseWheel

        If ViewType = 2 Then
            ' mouse scrollwheel on display zooms display
            ' ctrl+scroll has different behaviour as setout in main.ChangeMenuItemFeature_MouseWheel
            Dim c As Control = GetChildAtPoint(e.Location)
            ' Over the knob, the wheel turns the knob by 10 per event instead of zooming. The
            ' Return skips both zoom and ChangeMenuItemFeature_MouseWheel, and a Delta of 0 counts
            ' as turning up.
            If c IsNot Nothing AndAlso c Is ScannerKnob3 Then

                ' Main.MouseWheelScroll 0 = None, 1 = Ctrl Only, 2 = No Ctrl
                Select Case Main.MouseWheelScroll
                    Case 0
                        ' no scroll wheel to scroll knob so no action
                    Case 1
                        ' In mode 1 the wheel only turns a knob that already has focus; mode 2
                        ' takes focus first, and SetFocus also makes ProcessCmdKey stop using
                        ' Up/Down for the scroll bar.
                        If ScannerKnob3.Focused Then
                            If e.Delta > -1 Then
                                ScannerKnob3.Value += 10
                            Else
                                ScannerKnob3.Value -= 10
                            End If
                        End If
                    Case 2
                        ScannerKnob3.Focus()
                        ScannerKnob3.SetFocus = True
                        If e.Delta > -1 Then
                            ScannerKnob3.Value += 10
                        Else
                            ScannerKnob3.Value -= 10
                        End If
                End Select
                Return

            End If

            ' mouse wheel zoom/scale
            If e.Delta < 0 Then
                DisplayScaleW = CSng(DisplayScaleW - 0.1)
                DisplayScaleH = CSng(DisplayScaleH - 0.1)
            Else
                DisplayScaleW = CSng(DisplayScaleW + 0.1)
                DisplayScaleH = CSng(DisplayScaleH + 0.1)
            End If

            CommonSetSizes()
            Focus()     ' prevents focus loosing when repeately using mouse wheel

        End If
        ' Reached in every view except when the knob branch returned, so the menu feature handles
        ' wheel events outside ViewType 2 too.
        ChangeMenuItemFeature_MouseWheel(e)

    End Sub

    Public Sub Display_MouseClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseClick
        ' Any single click takes knob focus away, so Up/Down arrows drive the scroll bar again in
        ' ProcessCmdKey.
        ScannerKnob3.SetFocus = False
        ChangeMenuItemFeature_MouseClick(e)
    End Sub

    Public Sub Display_MouseDoubleClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseDoubleClick

        ' Flag marks a double-click that must not reset the scaled view. It is set for a soft-key
        ' hit, and for any left double-click while the waterfall info mode is shown, even outside
        ' the graph.
        Dim Flag As Boolean
        Dim mx, my As Integer

        ' The code below appears in the ViewType = 2 ChangeMenuItemFeature_MouseDoubleClick procedure in FormEvents.vb,
        ' BUT hence the double click action must be done in ChangeMenuItemFeature_MouseDoubleClick to be compatible with the
        ' predictive menu, leave the code here for waterfall clicks (V80) as the code in FormEevents
        ' fires twice invoking the waterfall routine twice. In ViewType = 2 set flag to True to avoid reseting from fullscreen.

        If Main.ViewType = 2 Then
            mx = CInt(e.X / Main.DisplayScaleW)
            my = CInt(e.Y / Main.DisplayScaleH)
        Else
            mx = e.X
            my = e.Y
        End If

        ' End migrating to FormEvents code

        If Main.ViewType = 2 Then
            ' This uses the same inclusive hit test as Display_MouseDown, but it only records the
            ' hit and sends no key.
            Select Case Main._RadioType
                Case RadioType.SDS100, RadioType.RH780, RadioType.RH796, RadioType.RH898, RadioType.HP1, RadioType.USDS100
                    If mx >= _softkeyrect_1.X AndAlso mx <= _softkeyrect_1.X + _softkeyrect_1.Width AndAlso my >= _softkeyrect_1.Y AndAlso my <= _softkeyrect_1.Y + _softkeyrect_1.Height Then
                        Flag = True
                    ElseIf mx >= _softkeyrect_2.X AndAlso mx <= _softkeyrect_2.X + _softkeyrect_2.Width AndAlso my >= _softkeyrect_2.Y AndAlso my <= _softkeyrect_2.Y + _softkeyrect_2.Height Then
                        Flag = True
                    ElseIf mx >= _softkeyrect_3.X AndAlso mx <= _softkeyrect_3.X + _softkeyrect_3.Width AndAlso my >= _softkeyrect_3.Y AndAlso my <= _softkeyrect_3.Y + _softkeyrect_3.Height Then
                        Flag = True
                    End If
            End Select
        End If

        ' Waterfall - clicking in the waterfall graph can set a frequency
        If e.Button = Windows.Forms.MouseButtons.Left Then

            ' Contains is a case-sensitive String method, unlike the = and <> comparisons that
            ' Option Compare Text governs. The waterfall region test uses raw e.X/e.Y, not the
            ' scaled mx/my.
            If Main.ScannerData1.InfoMode.Contains("Waterfall") Then
                Flag = True
                If _WFregion IsNot Nothing Then
                    If _WFregion.IsVisible(e.X, e.Y) Then

                        ' An invalid pointer frequency returns at once, so neither
                        ' ChangeMenuItemFeature_MouseDoubleClick nor the NormalDisplay reset runs
                        ' for this double-click.
                        If Not ValidateFrequency(_WFPointerFrequency) Then Return

                        Dim PFMF As Double
                        Dim PF As Double

                        Select Case Main.WaterfallPointerMode
                            ' Mode 0 steps the scanner with up/down key presses from the marker to
                            ' the band step nearest the pointer, instead of entering a frequency.
                            ' PointerFrequency is multiplied by 1,000,000 so it can be compared
                            ' with MF in the same units.
                            Case 0

                                ' read the marker frequency
                                PFMF = Main.ScannerData1.WaterfallSettings_MF

                                ' convert to Hz
                                PF = CDbl(Main.VirtualScanner1.Display1.PointerFrequency) * 1000000

                                If PF = PFMF Then
                                    Test.d("No action as PF matches = MF")
                                Else

                                    ' for the requuired PF see how many times it can be stepped up or down
                                    ' limiting the search to within 1 unit of band limits, to avoid the scanner complaining it's outside a band
                                    ' which sometimes causes the unit to get stuck

                                    Dim MF As Double = Main.ScannerData1.WaterfallSettings_MF

                                    ' build a list of all the possible frequencies between band upper and lower
                                    Dim sf As New List(Of Double)
                                    ' Candidates are MF and every step below it down to the band
                                    ' lower limit, then every step above it up to the upper limit,
                                    ' so every candidate is reachable by a whole number of key
                                    ' presses.
                                    For n As Double = MF To Main.ScannerData1.WaterfallBand_Lower Step -Main.ScannerData1.WaterfallBand_Step
                                        sf.Add(n)
                                    Next
                                    For n As Double = MF + Main.ScannerData1.WaterfallBand_Step To Main.ScannerData1.WaterfallBand_Upper Step Main.ScannerData1.WaterfallBand_Step
                                        sf.Add(n)
                                    Next

                                    ' sort by closest value between two numbers (find the closest value to 5 in list of (1,1,2,6,13,15)
                                    sf.Sort()
                                    Dim Nearest As Double = sf(0)
                                    Dim Smallest As Double = Math.Abs(PF - Nearest)
                                    For i As Integer = 1 To sf.Count - 1
                                        Dim t As Double = Math.Abs(PF - sf(i))
                                        If t < Smallest Then
                                            Nearest = sf(i)
                                            Smallest = t
                                        End If
                                    Next

                                    Test.d("pf:             " & PF)
                                    Test.d("pf_NearestStep: " & Nearest)
                                    Test.d("MF:             " & MF.ToString)

                                    If Nearest = MF Then
                                        Test.d("No action as PF nearest step matches MF")
                                    Else

                                        ' IIf returns Object, hence ToString; ">" steps up and "<"
                                        ' steps down.
                                        Dim UD As String = IIf(Nearest > MF, ">", "<").ToString

                                        ' Number of single-step presses from MF to the nearest
                                        ' step; in the example above, |(100,000,000 − 100,025,000)
                                        ' / 12,500| = 2, so two "KEY,>,P" lines are sent.
                                        Dim count As Integer = Math.Abs(CInt((MF - Nearest) / Main.ScannerData1.WaterfallBand_Step))
                                        Test.d("count: " & count)
                                        Test.d("count/28: " & CInt(count / 28).ToString)

                                        Dim keys As String = String.Empty

                                        For k As Integer = 0 To count - 1
                                            keys &= "KEY," & UD & ",P" & vbCr
                                        Next

                                        ' DoEvents lets the wait cursor appear before the burst of
                                        ' key commands is queued.
                                        Me.Cursor = Cursors.WaitCursor
                                        fMain.Cursor = Cursors.WaitCursor
                                        Application.DoEvents()
                                        ' The flag is set before any key is sent, so the other
                                        ' routine ignores the intermediate positions the marker
                                        ' passes through.
                                        Main.WaterfallMovingMarkerInProgress = True ' tell asynch routine that we are moving the marker 
                                        ' so sync routine will not do anything and return as we want the PF set here rather than from the sync routine
                                        KEYtxPoll(keys)

                                        ' Stop_WaterFall_Move runs on its own thread, so this UI
                                        ' handler returns without waiting for it.
                                        Dim timer As New System.Threading.Thread(AddressOf Stop_WaterFall_Move)
                                        timer.Start()

                                    End If
                                End If

                            ' Mode 1 types the pointer frequency one character at a time as key
                            ' presses and finishes with E. For example, a text of "146.52" sends
                            ' keys 1, 4, 6, ., 5, 2 and then E.
                            Case 1

                                ' set scanner frequency based on mouse click position
                                Dim keys As String = String.Empty
                                For Each ch As Char In _WFPointerFrequency
                                    keys &= "KEY," & ch & ",P" & vbCr
                                Next
                                keys &= "KEY,E,P" & vbCr
                                SendToScannerOneTime(keys)

                        End Select


                    End If
                End If
            End If
        End If

        ' Start migrating this code to LockoutPanel_MouseDoubleClick
        ChangeMenuItemFeature_MouseDoubleClick(e)

        ' work around fix for ViewType 2, mouse double click returns to original screen size when on resize (FormEvents.vb MouseClick should handle this)
        If ViewType = 2 Then
            ' A double-click that hit neither a soft key nor the waterfall returns the scaled view
            ' to its normal size.
            If Flag = False Then
                NormalDisplay()
            End If
        End If

    End Sub

    Private Sub ScannerKnob3_DoubleClick(ByVal ScannerControlName As String) Handles ScannerKnob3.KnobDoubleClick
        ' send DHC to scanner to center knob on doubleclick
        ' reset center is only supported in V80 or greater firmware
        If Not fMain.Allow(CmdLevel.Basic, Nothing) Then Return
        ' Same keypad mapping as the soft keys but with False as the second argument; it is sent
        ' only if basic command level is allowed.
        KEYtxPoll(RS_Keypad(ScannerControlName, False))
    End Sub

    ''' <summary>Handles user clicks on Scanner Knob</summary>
    Private Sub ScannerKnob3_KnobValueChanged(ByVal ScannerControlName As String) Handles ScannerKnob3.KnobValueChanged

        ' Static, so the last seen value persists between calls and starts at 0. It is left
        ' unchanged while the knob is hidden, so the first change after showing is compared with
        ' the last visible value.
        Static OldValue As Integer

        ' ignore any value changes when knob is not visible
        If Not ScannerKnob3.Visible Then Return

        Dim Value As Integer

        Dim p As String = String.Empty

        Value = ScannerKnob3.Value
        ' One key press is sent per change event whatever its size, so a wheel step of 10 sends a
        ' single ">".
        If Value > OldValue Then
            p = "KEY,>,P" & vbCr
        ElseIf Value < OldValue Then
            p = "KEY,<,P" & vbCr
        End If

        If Value <> OldValue Then SerialPortSendReceive.KEYtxPoll(p)
        OldValue = Value

    End Sub

    Private Sub VScrollBar3_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles VScrollBar1.VisibleChanged
        ' Keeps the scroll bar placed correctly whenever it is shown or hidden.
        PositionScrollBar()
    End Sub

    Private Sub VScrollBar1_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles VScrollBar1.ValueChanged
        ' Mirrors the scroll position into _WFScrollBarValue so other display code can read it
        ' without touching the control.
        _WFScrollBarValue = VScrollBar1.Value
    End Sub

    Private Sub NormalDisplayToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NormalDisplayToolStripMenuItem.Click
        If ViewType = 2 Then NormalDisplay()
    End Sub

    Private Sub FullScreenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FullScreenToolStripMenuItem.Click

        If ViewType <> 2 Then Return

        Dim Screenn As Screen
        Dim s As Screen = Screen.FromPoint(Cursor.Position)
        Dim w, x, h, y As Integer

        Screenn = s
        w = Screenn.WorkingArea.Width
        x = Screenn.WorkingArea.X
        h = Screenn.WorkingArea.Height
        y = Screenn.WorkingArea.Y

        ' Each axis is scaled separately to fill the working area of the screen under the cursor,
        ' so proportions may stretch. For example, a 1920-wide area over a 480-wide display gives
        ' DisplayScaleW = 4; a screen smaller than DisplaySize is clamped to 1 by CommonSetSizes.
        DisplayScaleW = CSng(w / DisplaySize.Width)
        DisplayScaleH = CSng(h / DisplaySize.Height)

        CommonSetSizes()

        ' The location is saved only when the form is not at top 0, so repeating full screen after
        ' the form has moved to the top leaves the earlier location in place.
        If fMain.Top <> 0 Then
            _OldLocation = fMain.Location
        End If

        ' The display and the virtual scanner are pinned to the form's corner, and the form goes
        ' to the working-area origin of that screen.
        Location = New Point(0, 0)
        VirtualScanner1.Location = New Point(0, 0)
        fMain.Location = New Point(x, y)

    End Sub

    Private Sub ResetSizeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetSizeToolStripMenuItem.Click

        If ViewType <> 2 Then Return

        DisplayScaleW = 1
        DisplayScaleH = 1

        CommonSetSizes()

        ' (0,0) means no location was saved, so the form then stays where it is.
        If _OldLocation <> New Point(0, 0) Then
            fMain.Location = _OldLocation
        End If

        ' Make sure the fMain isn't off screen in to screen 0 or -1 if the screen setup has been changed by the user.
        ' This will only work on 2 screen setups which is the most likely setup. The code will put the display at the left most top posistion
        ' of the screen.

        Dim Screenn() As Screen
        Dim x, w, y, h, c As Integer

        Screenn = Screen.AllScreens
        c = Screen.AllScreens.Length
        ' The limits come from the last entry in AllScreens only. The left and top are clamped to
        ' 0, and the right and bottom edges to that screen's working area; for example, a last
        ' screen at X 1920 with width 1920 limits the form's right edge to 3840.
        x = Screenn(c - 1).WorkingArea.X
        w = Screenn(c - 1).WorkingArea.Width
        y = Screenn(c - 1).WorkingArea.Y
        h = Screenn(c - 1).WorkingArea.Height

        If fMain.Left < 0 Then fMain.Left = 0
        If fMain.Left + fMain.Width > x + w Then fMain.Left = x + w - fMain.Width
        If fMain.Top < 0 Then fMain.Top = 0
        If fMain.Top + fMain.Height > y + h Then fMain.Top = y + h - fMain.Height

    End Sub

    Private Sub ExitProScanToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitProScanToolStripMenuItem.Click

        If ViewType <> 2 Then Return

        ' Only the scaled view offers this menu action; in other views the click does nothing.
        fMain.Close()

    End Sub

    Private Sub ScannerKnob3_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ScannerKnob3.VisibleChanged
        ' Repositions the knob whenever it is shown or hidden, so it always matches the current
        ' size.
        PositionKnob()
    End Sub

    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, ByVal keyData As Keys) As Boolean

        If ViewType = 2 Then

            ' Escape and the Ctrl shortcuts apply only in the scaled view: Ctrl with minus or plus
            ' zooms by 0.1, and Ctrl with an arrow moves the main form 2 pixels.
            If keyData = Keys.Escape Then
                NormalDisplay()

            ElseIf keyData = (Keys.Control Or Keys.Subtract) OrElse keyData = (Keys.Control Or Keys.OemMinus) Then

                DisplayScaleW = CSng(DisplayScaleW - 0.1)
                DisplayScaleH = CSng(DisplayScaleH - 0.1)

                CommonSetSizes()

            ElseIf keyData = (Keys.Control Or Keys.Add) OrElse keyData = (Keys.Control Or Keys.Oemplus) Then

                DisplayScaleW = CSng(DisplayScaleW + 0.1)
                DisplayScaleH = CSng(DisplayScaleH + 0.1)

                CommonSetSizes()

            ElseIf keyData = (Keys.Control Or Keys.Left) Then

                fMain.Left -= 2

            ElseIf keyData = (Keys.Control Or Keys.Right) Then

                fMain.Left += 2

            ElseIf keyData = (Keys.Control Or Keys.Up) Then

                fMain.Top -= 2

            ElseIf keyData = (Keys.Control Or Keys.Down) Then

                fMain.Top += 2

            End If

            ' When the knob has keyboard focus, Up/Down are left to the knob and do not move the
            ' scroll bar.
            If Not ScannerKnob3.SetFocus Then
                If keyData = Keys.Down Then
                    VScrollBar1.Value += 1
                ElseIf keyData = Keys.Up Then
                    VScrollBar1.Value -= 1
                End If
            End If

        Else

            If keyData = Keys.Down Then
                VScrollBar1.Value += 1
            ElseIf keyData = Keys.Up Then
                VScrollBar1.Value -= 1
            End If

        End If

        ' The base result is always returned, so keys handled above still reach normal processing
        ' as well.
        Return MyBase.ProcessCmdKey(msg, keyData)

    End Function

    ''' <summary>
    ''' Applies the current scale in the scaled view, then places the knob and scroll bar for the
    ''' resulting size. The zoom, full-screen and reset paths all rely on it to enforce the minimum
    ''' scale of 1.
    ''' </summary>
    Private Sub CommonSetSizes()

        If ViewType = 2 Then

            ' Prevent the display scale factor going under 1
            If DisplayScaleW < 1 Then DisplayScaleW = 1
            If DisplayScaleH < 1 Then DisplayScaleH = 1

            ' The control's size is the unscaled DisplaySize times the scale; for example, a width
            ' of 320 at scale 1.5 becomes 480. The virtual scanner and the main form are then made
            ' the same size so that no border shows.
            Size = New Size(CInt(DisplaySize.Width * DisplayScaleW), CInt(DisplaySize.Height * DisplayScaleH))

            VirtualScanner1.Size = New Size(Width, Height)

            fMain.Size = New Size(Width, Height)

            Invalidate()

        End If

        ' The knob is placed only in views 1 and 2, but the scroll bar is placed in every view.
        If ViewType = 1 OrElse ViewType = 2 Then PositionKnob()

        PositionScrollBar()

    End Sub

End Class
