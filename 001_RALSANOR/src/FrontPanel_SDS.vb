''' <summary>
''' Builds a scanner front panel from 21 ScannerButton controls, three ScannerKnob controls and a
''' backing BareFrontPanel_STS1. On load it reads Main._RadioType and Main.VerticalMode to pick knob
''' ranges and a button and knob layout, and Resize pins the panel to a matching fixed size. Mouse
''' and knob events from the child controls are not handled here. They are re-raised as the panel's
''' own events, carrying the child control's name, so a host can tell which control acted. KeyColor
''' pushes one text colour to the buttons and knobs, with the top three buttons depending on the
''' radio type.
''' </summary>
Public Class FrontPanel_SDS
    ''' <summary>
    ''' Runs once when the panel loads. Main._RadioType and Main.VerticalMode must already be set by
    ''' then, because the layout is fixed here and is not recomputed if either changes later.
    ''' </summary>
    Private Sub FrontPanel_STS_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Knob ranges depend only on radio type, not on orientation. SDS200 and SDS200E knob 1
        ' spans 30 to 315 in steps of 15, which is (315-30)/15 = 19 increments. Every other type
        ' uses 30 to 330 in steps of 20 for both knobs.
        Select Case Main._RadioType
            Case Main.RadioType.SDS200, Main.RadioType.SDS200E      'SDS Models
                ScannerKnob1.MaxValue = 315
                ScannerKnob1.MinValue = 30
                ScannerKnob1.Increment = 15
                ScannerKnob2.MaxValue = 320
                ScannerKnob2.MinValue = 30
                ScannerKnob2.Increment = 10
            Case Else
                ScannerKnob1.MaxValue = 330
                ScannerKnob1.MinValue = 30
                ScannerKnob1.Increment = 20
                ScannerKnob2.MaxValue = 330
                ScannerKnob2.MinValue = 30
                ScannerKnob2.Increment = 20
        End Select

        ' Despite their names, VOff is always added to the X coordinate and HOff to the Y
        ' coordinate. Both stay 0 in horizontal mode, so the literal coordinates below are the
        ' horizontal layout.
        Dim VOff As Integer = 0
        Dim HOff As Integer = 0

        Select Case Main._RadioType
            Case Main.RadioType.BCD436HP, Main.RadioType.UBCD3600XLT, Main.RadioType.UBCD436PT           'UBCD3600XLT, #BCD436HP
                ' In vertical mode the button block is shifted left and down. For example,
                ' ScannerButton1 moves from (385, 158) to (385-318, 158+295) = (67, 453).
                If Main.VerticalMode Then
                    VOff = -318
                    HOff = 295
                End If

                ScannerButton1.Location = New Point(385 + VOff, 158 + HOff)
                ScannerButton2.Location = New Point(451 + VOff, 158 + HOff)
                ScannerButton3.Location = New Point(517 + VOff, 158 + HOff)
                ScannerButton4.Location = New Point(418 + VOff, 18 + HOff)
                ScannerButton5.Location = New Point(484 + VOff, 18 + HOff)
                ScannerButton6.Location = New Point(550 + VOff, 18 + HOff)
                ScannerButton7.Location = New Point(418 + VOff, 53 + HOff)
                ScannerButton8.Location = New Point(484 + VOff, 53 + HOff)
                ScannerButton9.Location = New Point(550 + VOff, 53 + HOff)
                ScannerButton10.Location = New Point(418 + VOff, 88 + HOff)
                ScannerButton11.Location = New Point(484 + VOff, 88 + HOff)
                ScannerButton12.Location = New Point(550 + VOff, 88 + HOff)
                ScannerButton13.Location = New Point(418 + VOff, 123 + HOff)
                ScannerButton14.Location = New Point(484 + VOff, 123 + HOff)
                ScannerButton15.Location = New Point(550 + VOff, 123 + HOff)

                ScannerButton16.Location = New Point(352 + VOff, 18 + HOff)
                ScannerButton17.Location = New Point(352 + VOff, 53 + HOff)
                ScannerButton18.Location = New Point(352 + VOff, 88 + HOff)
                ScannerButton19.Location = New Point(352 + VOff, 123 + HOff)

                ' The offsets are reassigned before the bottom row, so buttons 20 and 21 and the
                ' three knobs get a different shift from buttons 1 to 19. Moving this block above
                ' the earlier assignments would misplace the upper buttons in vertical mode.
                If Main.VerticalMode Then
                    VOff = -340
                    HOff = 285
                End If
                ScannerButton20.Location = New Point(395 + VOff, 218 + HOff)
                ScannerButton21.Location = New Point(449 + VOff, 218 + HOff)

                ScannerKnob1.Location = New Point(506 + VOff, 213 + HOff)
                ScannerKnob2.Location = New Point(549 + VOff, 213 + HOff)
                ScannerKnob3.Location = New Point(593 + VOff, 206 + HOff)

                ' Only this radio family resizes, recolours and relabels buttons 1 to 3 and 16 to
                ' 19. In the other branch these buttons keep whatever size, colour and text they
                ' already had.
                ScannerButton1.Size = New Size(60, 28)
                ScannerButton2.Size = New Size(60, 28)
                ScannerButton3.Size = New Size(60, 28)

                ScannerButton16.Size = New Size(57, 28)
                ScannerButton17.Size = New Size(57, 28)
                ScannerButton18.Size = New Size(57, 28)
                ScannerButton19.Size = New Size(57, 28)

                ScannerButton1.ButtonColor = Color.WhiteSmoke
                ScannerButton2.ButtonColor = Color.WhiteSmoke
                ScannerButton3.ButtonColor = Color.WhiteSmoke
                ScannerButton1.ButtonInvertColor = Color.Silver
                ScannerButton2.ButtonInvertColor = Color.Silver
                ScannerButton3.ButtonInvertColor = Color.Silver

                ' Each button gets a fixed ButtonSpecialText code for this layout. The other
                ' branch assigns none, so those values come from elsewhere.
                ScannerButton1.ButtonSpecialText = 0
                ScannerButton2.ButtonSpecialText = 1
                ScannerButton3.ButtonSpecialText = 2
                ScannerButton4.ButtonSpecialText = 22
                ScannerButton5.ButtonSpecialText = 23
                ScannerButton6.ButtonSpecialText = 24
                ScannerButton7.ButtonSpecialText = 9
                ScannerButton8.ButtonSpecialText = 13
                ScannerButton9.ButtonSpecialText = 17
                ScannerButton10.ButtonSpecialText = 28
                ScannerButton11.ButtonSpecialText = 29
                ScannerButton12.ButtonSpecialText = 30
                ScannerButton13.ButtonSpecialText = 31
                ScannerButton14.ButtonSpecialText = 32
                ScannerButton15.ButtonSpecialText = 33
                ScannerButton16.ButtonSpecialText = 34
                ScannerButton17.ButtonSpecialText = 35
                ScannerButton18.ButtonSpecialText = 36
                ScannerButton19.ButtonSpecialText = 5
                ScannerButton20.ButtonSpecialText = 37
                ScannerButton21.ButtonSpecialText = 38

                ' These labels and the black text are set at load only. The KeyColor setter
                ' repeats the black text for this family, so later key colour changes do not
                ' recolour these three buttons.
                ScannerButton1.ButtonText = "SYSTEM"
                ScannerButton2.ButtonText = "DEPT"
                ScannerButton3.ButtonText = "CHANNEL"
                ScannerButton1.ButtonTextColor = Color.Black
                ScannerButton2.ButtonTextColor = Color.Black
                ScannerButton3.ButtonTextColor = Color.Black
            ' Every other radio type, SDS included, uses this layout. Here buttons 16 to 19 form a
            ' horizontal row at Y 193 instead of a column at X 352. The bottom controls sit 10 to
            ' 20 pixels lower than in the first branch.
            Case Else
                If Main.VerticalMode Then
                    VOff = -320
                    HOff = 275
                End If
                ScannerButton1.Location = New Point(418 + VOff, 158 + HOff)
                ScannerButton2.Location = New Point(484 + VOff, 158 + HOff)
                ScannerButton3.Location = New Point(550 + VOff, 158 + HOff)
                ScannerButton4.Location = New Point(418 + VOff, 18 + HOff)
                ScannerButton5.Location = New Point(484 + VOff, 18 + HOff)
                ScannerButton6.Location = New Point(550 + VOff, 18 + HOff)
                ScannerButton7.Location = New Point(418 + VOff, 53 + HOff)
                ScannerButton8.Location = New Point(484 + VOff, 53 + HOff)
                ScannerButton9.Location = New Point(550 + VOff, 53 + HOff)
                ScannerButton10.Location = New Point(418 + VOff, 88 + HOff)
                ScannerButton11.Location = New Point(484 + VOff, 88 + HOff)
                ScannerButton12.Location = New Point(550 + VOff, 88 + HOff)
                ScannerButton13.Location = New Point(418 + VOff, 123 + HOff)
                ScannerButton14.Location = New Point(484 + VOff, 123 + HOff)
                ScannerButton15.Location = New Point(550 + VOff, 123 + HOff)

                ScannerButton16.Location = New Point(409 + VOff, 193 + HOff)
                ScannerButton17.Location = New Point(463 + VOff, 193 + HOff)
                ScannerButton18.Location = New Point(517 + VOff, 193 + HOff)
                ScannerButton19.Location = New Point(571 + VOff, 193 + HOff)

                ScannerButton20.Location = New Point(395 + VOff, 228 + HOff)
                ScannerButton21.Location = New Point(449 + VOff, 228 + HOff)

                ScannerKnob1.Location = New Point(506 + VOff, 233 + HOff)
                ScannerKnob2.Location = New Point(549 + VOff, 233 + HOff)
                ScannerKnob3.Location = New Point(593 + VOff, 226 + HOff)

                ' Light1 is positioned only in this branch. For the first radio family it keeps
                ' its existing location.
                Light1.Location = New Point(395 + VOff, 265 + HOff)
        End Select

    End Sub

    ''' <summary>
    ''' Each event carries the Name of the child control that caused it. Handlers identify the
    ''' control by that string.
    ''' </summary>
    Public Event ButtonMouseDown(ScannerControlName As String)
    Public Event ButtonMouseUp(ScannerControlName As String)
    Public Event KnobValueChanged(ScannerControlName As String)
    Public Event KnobDoubleClick(ScannerControlName As String)
    Public Event KnobHold(ScannerControlName As String)
    Public Event KnobGotFocus(ScannerControlName As String)

    ''' <summary>
    ''' Forces a fixed size on every resize, so callers cannot stretch the panel. Horizontal mode is
    ''' always 650 by 295. Vertical mode is 322 by 575 for the first radio family and 392 by 575
    ''' otherwise, matching the narrower vertical layout chosen at load.
    ''' </summary>
    Private Sub FrontPanelSTS_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If Main.VerticalMode = False Then
            Me.Size = New System.Drawing.Size(650, 295)
        Else
            Select Case Main._RadioType
                Case Main.RadioType.BCD436HP, Main.RadioType.UBCD3600XLT, Main.RadioType.UBCD436PT
                    Me.Size = New System.Drawing.Size(322, 575)
                Case Else
                    Me.Size = New System.Drawing.Size(392, 575)
            End Select
        End If
        ' The backing panel is kept the same size as the form, so it always covers the whole
        ' client area after the size is pinned.
        Me.BareFrontPanel_STS1.Size = Me.Size
    End Sub


    ''' <summary>
    ''' All 21 buttons share this handler. The sender is cast to UserControl only to read its Name,
    ''' so a sender that is not a UserControl would throw InvalidCastException.
    ''' </summary>
    Private Sub ScannerButton_MouseDown(sender As Object, e As MouseEventArgs) Handles ScannerButton1.MouseDown, ScannerButton4.MouseDown, ScannerButton5.MouseDown,
        ScannerButton7.MouseDown, ScannerButton8.MouseDown, ScannerButton10.MouseDown, ScannerButton13.MouseDown, ScannerButton11.MouseDown, ScannerButton9.MouseDown,
        ScannerButton3.MouseDown, ScannerButton2.MouseDown, ScannerButton16.MouseDown, ScannerButton6.MouseDown,
        ScannerButton17.MouseDown, ScannerButton14.MouseDown, ScannerButton12.MouseDown, ScannerButton15.MouseDown,
        ScannerButton18.MouseDown, ScannerButton19.MouseDown, ScannerButton20.MouseDown, ScannerButton21.MouseDown

        RaiseEvent ButtonMouseDown(CType(sender, UserControl).Name)
    End Sub

    ''' <summary>
    ''' Mirrors the MouseDown handler for the same 21 buttons. A host sees a matching down and up
    ''' pair for each click, both carrying the same control name.
    ''' </summary>
    Private Sub ScannerButton_MouseUp(sender As Object, e As MouseEventArgs) Handles ScannerButton1.MouseUp, ScannerButton4.MouseUp, ScannerButton5.MouseUp,
        ScannerButton7.MouseUp, ScannerButton8.MouseUp, ScannerButton10.MouseUp, ScannerButton13.MouseUp, ScannerButton11.MouseUp, ScannerButton9.MouseUp,
        ScannerButton3.MouseUp, ScannerButton2.MouseUp, ScannerButton16.MouseUp, ScannerButton6.MouseUp,
        ScannerButton17.MouseUp, ScannerButton14.MouseUp, ScannerButton12.MouseUp, ScannerButton15.MouseUp,
        ScannerButton18.MouseUp, ScannerButton19.MouseUp, ScannerButton20.MouseUp, ScannerButton21.MouseUp

        RaiseEvent ButtonMouseUp(CType(sender, UserControl).Name)
    End Sub
    ''' <summary>
    ''' The knobs already supply their own name, so the value is forwarded unchanged without any
    ''' cast.
    ''' </summary>
    Private Sub Knob_DoubleClick(ScannerControlName As String) Handles ScannerKnob1.KnobDoubleClick, ScannerKnob2.KnobDoubleClick, ScannerKnob3.KnobDoubleClick
        RaiseEvent KnobDoubleClick(ScannerControlName)
    End Sub

    Private Sub Knob_KnobHold(ScannerControlName As String) Handles ScannerKnob1.KnobHold, ScannerKnob2.KnobHold, ScannerKnob3.KnobHold
        RaiseEvent KnobHold(ScannerControlName)
    End Sub

    Private Sub Knob_GotFocus(ScannerControlName As String) Handles ScannerKnob1.KnobGotFocus, ScannerKnob2.KnobGotFocus, ScannerKnob3.KnobGotFocus
        RaiseEvent KnobGotFocus(ScannerControlName)
    End Sub

    Private Sub Knob_ValueChanged(ScannerControlName As String) Handles ScannerKnob1.KnobValueChanged, ScannerKnob2.KnobValueChanged, ScannerKnob3.KnobValueChanged
        RaiseEvent KnobValueChanged(ScannerControlName)
    End Sub

    ''' <summary>
    ''' Lime is the default until KeyColor is assigned. Nothing in Load applies this default to the
    ''' child controls, so it takes effect on them only after the setter runs.
    ''' </summary>
    Dim _keycolor As Color = Color.Lime
    Property KeyColor As Color
        Get
            Return _keycolor
        End Get
        Set(value As Color)
            ' For a Color structure, Nothing is the default empty Color. Assigning Color.Empty is
            ' therefore ignored entirely, and the previous key colour and all child colours stay
            ' as they were.
            If value = Nothing Then
                Exit Property
            End If
            _keycolor = value
            ' Buttons 1 to 3 depend on the radio type. The first family forces black text, and the
            ' listed SDS models take the key colour. The remaining listed models, and any type not
            ' listed, leave these three buttons unchanged.
            Select Case Main._RadioType
                Case Main.RadioType.BCD436HP, Main.RadioType.UBCD3600XLT, Main.RadioType.UBCD436PT
                    ScannerButton1.ButtonTextColor = Color.Black
                    ScannerButton2.ButtonTextColor = Color.Black
                    ScannerButton3.ButtonTextColor = Color.Black
                Case Main.RadioType.SDS100, Main.RadioType.SDS150, Main.RadioType.SDS200, Main.RadioType.SDS100E, Main.RadioType.SDS200E, Main.RadioType.USDS100
                    ScannerButton1.ButtonTextColor = _keycolor
                    ScannerButton2.ButtonTextColor = _keycolor
                    ScannerButton3.ButtonTextColor = _keycolor
                Case Main.RadioType.BCD536HP
                Case Main.RadioType.BC780XLT
                Case Main.RadioType.BC785D
                Case Main.RadioType.BC796D
                Case Main.RadioType.BCD996T
                Case Main.RadioType.BCD996XT
                Case Main.RadioType.BCD996P2

            End Select

            ' Buttons 4 to 21 and all three knobs take the key colour for every radio type. This
            ' runs after the Select, so the radio type never affects these controls.
            ScannerButton4.ButtonTextColor = _keycolor
            ScannerButton5.ButtonTextColor = _keycolor
            ScannerButton6.ButtonTextColor = _keycolor
            ScannerButton7.ButtonTextColor = _keycolor
            ScannerButton8.ButtonTextColor = _keycolor
            ScannerButton9.ButtonTextColor = _keycolor
            ScannerButton10.ButtonTextColor = _keycolor
            ScannerButton11.ButtonTextColor = _keycolor
            ScannerButton12.ButtonTextColor = _keycolor
            ScannerButton13.ButtonTextColor = _keycolor
            ScannerButton14.ButtonTextColor = _keycolor
            ScannerButton15.ButtonTextColor = _keycolor
            ScannerButton16.ButtonTextColor = _keycolor
            ScannerButton17.ButtonTextColor = _keycolor
            ScannerButton18.ButtonTextColor = _keycolor
            ScannerButton19.ButtonTextColor = _keycolor
            ScannerButton20.ButtonTextColor = _keycolor
            ScannerButton21.ButtonTextColor = _keycolor
            ScannerKnob1.KeyColor = _keycolor
            ScannerKnob2.KeyColor = _keycolor
            ScannerKnob3.KeyColor = _keycolor

        End Set
    End Property


End Class
