''' <summary>
''' A fixed-layout front panel that arranges and styles a set of scanner buttons and knobs, then
''' relays their input to whatever hosts it. On load it hides two buttons, sets the knob ranges, and
''' positions every control. Positions come from hard-coded horizontal coordinates plus offsets
''' chosen by Main.VerticalMode, so the same controls can form a wide strip or a taller block. The
''' Resize handler pins the panel to one of two sizes by that same flag. Child mouse and knob events
''' are re-raised as panel events that carry only the child's name, and KeyColor pushes one text
''' color into the buttons and knobs.
''' </summary>
Public Class FrontPanel_HP
    Private Sub FrontPanel_HP_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Taking these two buttons out of the Controls collection means they are not displayed.
        ' The instances still exist, so the mouse handlers and the KeyColor setter below still
        ' refer to them.
        Me.Controls.Remove(ScannerButton22)
        Me.Controls.Remove(ScannerButton23)


        ' Knob1 spans 30 to 315 in steps of 15, which is (315-30)/15 = 19 steps. Knob2 spans 30 to
        ' 320 in steps of 10, which is 29 steps. Knob3 keeps whatever range it already has.
        ScannerKnob1.MaxValue = 315
        ScannerKnob1.MinValue = 30
        ScannerKnob1.Increment = 15
        ScannerKnob2.MaxValue = 320
        ScannerKnob2.MinValue = 30
        ScannerKnob2.Increment = 10

        ' Only knobs 1 and 2 are resized here. Knob3 keeps its existing size.
        ScannerKnob1.Size = New Size(50, 50)
        ScannerKnob2.Size = New Size(50, 50)


        ' The offsets start at zero, so in horizontal mode every coordinate below is used exactly
        ' as written.
        Dim xmod As Integer = 0
        Dim ymod As Integer = 0

        ' In vertical mode the two knobs move left and down. For example, Knob1 goes from (698,
        ' 25) to (368, 215).
        If Main.VerticalMode Then
            xmod = -330
            ymod = 190
        End If

        ScannerKnob1.Location = New Point(698 + xmod, 25 + ymod)
        ScannerKnob2.Location = New Point(698 + xmod, 108 + ymod)
        ' Knob3 gets an absolute position with no offset, so it sits at (15, 124) in both layouts.
        ScannerKnob3.Location = New Point(15, 124)

        ' This reassigns the offsets for the button grid rather than adding to the knob offsets.
        ' In horizontal mode they are still zero from the initial declaration.
        If Main.VerticalMode Then
            xmod = -350
            ymod = 190
        End If

        ' Buttons 1–16 form a 4×4 grid with columns at x = 482, 540, 595, 650 and rows 41 px apart
        ' starting at y = 12. In vertical mode ScannerButton1 lands at (132, 202).
        ScannerButton1.Location = New Point(482 + xmod, 12 + ymod)
        ScannerButton2.Location = New Point(482 + xmod, 53 + ymod)
        ScannerButton3.Location = New Point(482 + xmod, 94 + ymod)
        ScannerButton4.Location = New Point(482 + xmod, 135 + ymod)
        ScannerButton5.Location = New Point(540 + xmod, 12 + ymod)
        ScannerButton6.Location = New Point(540 + xmod, 53 + ymod)
        ScannerButton7.Location = New Point(540 + xmod, 94 + ymod)
        ScannerButton8.Location = New Point(540 + xmod, 135 + ymod)
        ScannerButton9.Location = New Point(595 + xmod, 12 + ymod)
        ScannerButton10.Location = New Point(595 + xmod, 53 + ymod)
        ScannerButton11.Location = New Point(595 + xmod, 94 + ymod)
        ScannerButton12.Location = New Point(595 + xmod, 135 + ymod)
        ScannerButton13.Location = New Point(650 + xmod, 12 + ymod)
        ScannerButton14.Location = New Point(650 + xmod, 53 + ymod)
        ScannerButton15.Location = New Point(650 + xmod, 94 + ymod)
        ScannerButton16.Location = New Point(650 + xmod, 135 + ymod)

        ' The bottom row uses its own smaller shift. ScannerButton17 moves from (119, 153) to (89,
        ' 173) when vertical.
        If Main.VerticalMode Then
            xmod = -30
            ymod = 20
        End If
        ' Five buttons sit 63 px apart. With the 60 px width set below, that leaves a 3 px gap
        ' between neighbours.
        ScannerButton17.Location = New Point(119 + xmod, 153 + ymod)
        ScannerButton18.Location = New Point(182 + xmod, 153 + ymod)
        ScannerButton19.Location = New Point(245 + xmod, 153 + ymod)
        ScannerButton20.Location = New Point(308 + xmod, 153 + ymod)
        ScannerButton21.Location = New Point(371 + xmod, 153 + ymod)

        ' The first grid column is 45 px wide and the other three columns are 40 px. With 30 px
        ' heights and a 41 px row pitch, vertical gaps are 11 px. Buttons 17–21 are a wider,
        ' shorter 60×20.
        ScannerButton1.Size = New Size(45, 30)
        ScannerButton2.Size = New Size(45, 30)
        ScannerButton3.Size = New Size(45, 30)
        ScannerButton4.Size = New Size(45, 30)
        ScannerButton5.Size = New Size(40, 30)
        ScannerButton6.Size = New Size(40, 30)
        ScannerButton7.Size = New Size(40, 30)
        ScannerButton8.Size = New Size(40, 30)
        ScannerButton9.Size = New Size(40, 30)
        ScannerButton10.Size = New Size(40, 30)
        ScannerButton11.Size = New Size(40, 30)
        ScannerButton12.Size = New Size(40, 30)
        ScannerButton13.Size = New Size(40, 30)
        ScannerButton14.Size = New Size(40, 30)
        ScannerButton15.Size = New Size(40, 30)
        ScannerButton16.Size = New Size(40, 30)
        ScannerButton17.Size = New Size(60, 20)
        ScannerButton18.Size = New Size(60, 20)
        ScannerButton19.Size = New Size(60, 20)
        ScannerButton20.Size = New Size(60, 20)
        ScannerButton21.Size = New Size(60, 20)

        ' All 21 visible buttons get the same DimGray background, which blends them into the panel
        ' surface.
        ScannerButton1.BackColor = Color.DimGray
        ScannerButton2.BackColor = Color.DimGray
        ScannerButton3.BackColor = Color.DimGray
        ScannerButton4.BackColor = Color.DimGray
        ScannerButton5.BackColor = Color.DimGray
        ScannerButton6.BackColor = Color.DimGray
        ScannerButton7.BackColor = Color.DimGray
        ScannerButton8.BackColor = Color.DimGray
        ScannerButton9.BackColor = Color.DimGray
        ScannerButton10.BackColor = Color.DimGray
        ScannerButton11.BackColor = Color.DimGray
        ScannerButton12.BackColor = Color.DimGray
        ScannerButton13.BackColor = Color.DimGray
        ScannerButton14.BackColor = Color.DimGray
        ScannerButton15.BackColor = Color.DimGray
        ScannerButton16.BackColor = Color.DimGray
        ScannerButton17.BackColor = Color.DimGray
        ScannerButton18.BackColor = Color.DimGray
        ScannerButton19.BackColor = Color.DimGray
        ScannerButton20.BackColor = Color.DimGray
        ScannerButton21.BackColor = Color.DimGray

        ' The 16 grid keys are DarkGray, while the bottom row is set apart in WhiteSmoke.
        ScannerButton1.ButtonColor = Color.DarkGray
        ScannerButton2.ButtonColor = Color.DarkGray
        ScannerButton3.ButtonColor = Color.DarkGray
        ScannerButton4.ButtonColor = Color.DarkGray
        ScannerButton5.ButtonColor = Color.DarkGray
        ScannerButton6.ButtonColor = Color.DarkGray
        ScannerButton7.ButtonColor = Color.DarkGray
        ScannerButton8.ButtonColor = Color.DarkGray
        ScannerButton9.ButtonColor = Color.DarkGray
        ScannerButton10.ButtonColor = Color.DarkGray
        ScannerButton11.ButtonColor = Color.DarkGray
        ScannerButton12.ButtonColor = Color.DarkGray
        ScannerButton13.ButtonColor = Color.DarkGray
        ScannerButton14.ButtonColor = Color.DarkGray
        ScannerButton15.ButtonColor = Color.DarkGray
        ScannerButton16.ButtonColor = Color.DarkGray
        ScannerButton17.ButtonColor = Color.WhiteSmoke
        ScannerButton18.ButtonColor = Color.WhiteSmoke
        ScannerButton19.ButtonColor = Color.WhiteSmoke
        ScannerButton20.ButtonColor = Color.WhiteSmoke
        ScannerButton21.ButtonColor = Color.WhiteSmoke


        ' The inverted colors pair with the normal colors above: dark grey for grid keys and
        ' Silver for the light bottom row.
        ScannerButton1.ButtonInvertColor = Color.FromArgb(64, 64, 64)
        ScannerButton2.ButtonInvertColor = Color.FromArgb(64, 64, 64)
        ScannerButton3.ButtonInvertColor = Color.FromArgb(64, 64, 64)
        ScannerButton4.ButtonInvertColor = Color.FromArgb(64, 64, 64)
        ScannerButton5.ButtonInvertColor = Color.FromArgb(64, 64, 64)
        ScannerButton6.ButtonInvertColor = Color.FromArgb(64, 64, 64)
        ScannerButton7.ButtonInvertColor = Color.FromArgb(64, 64, 64)
        ScannerButton8.ButtonInvertColor = Color.FromArgb(64, 64, 64)
        ScannerButton9.ButtonInvertColor = Color.FromArgb(64, 64, 64)
        ScannerButton10.ButtonInvertColor = Color.FromArgb(64, 64, 64)
        ScannerButton11.ButtonInvertColor = Color.FromArgb(64, 64, 64)
        ScannerButton12.ButtonInvertColor = Color.FromArgb(64, 64, 64)
        ScannerButton13.ButtonInvertColor = Color.FromArgb(64, 64, 64)
        ScannerButton14.ButtonInvertColor = Color.FromArgb(64, 64, 64)
        ScannerButton15.ButtonInvertColor = Color.FromArgb(64, 64, 64)
        ScannerButton16.ButtonInvertColor = Color.FromArgb(64, 64, 64)
        ScannerButton17.ButtonInvertColor = Color.Silver
        ScannerButton18.ButtonInvertColor = Color.Silver
        ScannerButton19.ButtonInvertColor = Color.Silver
        ScannerButton20.ButtonInvertColor = Color.Silver
        ScannerButton21.ButtonInvertColor = Color.Silver

        ' Grid keys use Style3 and the bottom row uses Style1, matching the different sizes and
        ' colors given to the two groups.
        ScannerButton1.ButtonStyle = Button_Type_2.Style.Style3
        ScannerButton2.ButtonStyle = Button_Type_2.Style.Style3
        ScannerButton3.ButtonStyle = Button_Type_2.Style.Style3
        ScannerButton4.ButtonStyle = Button_Type_2.Style.Style3
        ScannerButton5.ButtonStyle = Button_Type_2.Style.Style3
        ScannerButton6.ButtonStyle = Button_Type_2.Style.Style3
        ScannerButton7.ButtonStyle = Button_Type_2.Style.Style3
        ScannerButton8.ButtonStyle = Button_Type_2.Style.Style3
        ScannerButton9.ButtonStyle = Button_Type_2.Style.Style3
        ScannerButton10.ButtonStyle = Button_Type_2.Style.Style3
        ScannerButton11.ButtonStyle = Button_Type_2.Style.Style3
        ScannerButton12.ButtonStyle = Button_Type_2.Style.Style3
        ScannerButton13.ButtonStyle = Button_Type_2.Style.Style3
        ScannerButton14.ButtonStyle = Button_Type_2.Style.Style3
        ScannerButton15.ButtonStyle = Button_Type_2.Style.Style3
        ScannerButton16.ButtonStyle = Button_Type_2.Style.Style3
        ScannerButton17.ButtonStyle = Button_Type_2.Style.Style1
        ScannerButton18.ButtonStyle = Button_Type_2.Style.Style1
        ScannerButton19.ButtonStyle = Button_Type_2.Style.Style1
        ScannerButton20.ButtonStyle = Button_Type_2.Style.Style1
        ScannerButton21.ButtonStyle = Button_Type_2.Style.Style1

        ' Only buttons 8 and 16, the bottom keys of the second and fourth grid columns, get a
        ' ButtonSpecialText value. Every other button keeps its default.
        ScannerButton8.ButtonSpecialText = 3
        ScannerButton16.ButtonSpecialText = 4
    End Sub

    ''' <summary>
    ''' Whatever size a caller or the layout engine requests, the panel snaps back to 766×185, or to
    ''' 466×400 in vertical mode. Assigning Me.Size from inside Resize raises Resize once more, but
    ''' the size is then unchanged, so the chain stops there.
    ''' </summary>
    Private Sub FrontPanelHP_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If Not Main.VerticalMode Then
            Me.Size = New Size(766, 185)
        Else
            Me.Size = New Size(466, 400)
        End If
        ' The background panel is kept exactly the panel's size in both modes, so it always covers
        ' the whole area.
        BareFrontPanel_HP1.Size = Me.Size
    End Sub

    ''' <summary>
    ''' Every event passes the child control's Name string rather than the control itself. Handlers
    ''' therefore tell controls apart by comparing names such as "ScannerButton5" or the name a knob
    ''' reports.
    ''' </summary>
    Public Event ButtonMouseDown(ByVal ScannerControlName As String)
    Public Event ButtonMouseUp(ByVal ScannerControlName As String)
    Public Event KnobValueChanged(ByVal ScannerControlName As String)
    Public Event KnobDoubleClick(ByVal ScannerControlName As String)
    Public Event KnobHold(ByVal ScannerControlName As String)
    Public Event KnobGotFocus(ByVal ScannerControlName As String)

    ''' <summary>
    ''' One handler serves all 23 buttons, and sender identifies which one fired. The DirectCast
    ''' requires each button to be a UserControl, otherwise it throws InvalidCastException.
    ''' ScannerButton22 and 23 are listed here although Load removes them from the panel.
    ''' </summary>
    Private Sub ScannerButton_MouseDown(sender As Object, e As MouseEventArgs) Handles ScannerButton1.MouseDown,
                                                                                       ScannerButton2.MouseDown,
                                                                                        ScannerButton3.MouseDown,
                                                                                       ScannerButton4.MouseDown,
                                                                                       ScannerButton5.MouseDown,
                                                                                       ScannerButton6.MouseDown,
                                                                                       ScannerButton7.MouseDown,
                                                                                       ScannerButton8.MouseDown,
                                                                                       ScannerButton9.MouseDown,
                                                                                       ScannerButton10.MouseDown,
                                                                                       ScannerButton11.MouseDown,
                                                                                       ScannerButton12.MouseDown,
                                                                                       ScannerButton13.MouseDown,
                                                                                       ScannerButton14.MouseDown,
                                                                                       ScannerButton15.MouseDown,
                                                                                       ScannerButton16.MouseDown,
                                                                                       ScannerButton17.MouseDown,
                                                                                       ScannerButton18.MouseDown,
                                                                                       ScannerButton19.MouseDown,
                                                                                       ScannerButton20.MouseDown,
                                                                                       ScannerButton21.MouseDown,
                                                                                       ScannerButton22.MouseDown,
                                                                                       ScannerButton23.MouseDown
        ' The button's own MouseEventArgs are dropped, so listeners learn which button was pressed
        ' but not the mouse button or position.
        RaiseEvent ButtonMouseDown(DirectCast(sender, UserControl).Name)

    End Sub
    ''' <summary>
    ''' This is the counterpart of the MouseDown handler, over the same 23 buttons. A listener can
    ''' pair a down with its up by matching the name.
    ''' </summary>
    Private Sub ScannerButton_MouseUp(sender As Object, e As MouseEventArgs) Handles ScannerButton1.MouseUp,
                                                                                     ScannerButton2.MouseUp,
                                                                                      ScannerButton3.MouseUp,
                                                                                     ScannerButton4.MouseUp,
                                                                                     ScannerButton5.MouseUp,
                                                                                     ScannerButton6.MouseUp,
                                                                                     ScannerButton7.MouseUp,
                                                                                     ScannerButton8.MouseUp,
                                                                                     ScannerButton9.MouseUp,
                                                                                     ScannerButton10.MouseUp,
                                                                                     ScannerButton11.MouseUp,
                                                                                     ScannerButton12.MouseUp,
                                                                                     ScannerButton13.MouseUp,
                                                                                     ScannerButton14.MouseUp,
                                                                                     ScannerButton15.MouseUp,
                                                                                     ScannerButton16.MouseUp,
                                                                                     ScannerButton17.MouseUp,
                                                                                     ScannerButton18.MouseUp,
                                                                                     ScannerButton19.MouseUp,
                                                                                     ScannerButton20.MouseUp,
                                                                                     ScannerButton21.MouseUp,
                                                                                     ScannerButton22.MouseUp,
                                                                                     ScannerButton23.MouseUp
        ' The cast here carries the same UserControl requirement as the MouseDown handler.
        RaiseEvent ButtonMouseUp(DirectCast(sender, UserControl).Name)


    End Sub
    ''' <summary>
    ''' The knobs' own events already carry a name string, so the double-click is passed on
    ''' unchanged with no cast needed.
    ''' </summary>
    Private Sub Knob_DoubleClick(ScannerControlName As String) Handles ScannerKnob1.KnobDoubleClick,
                                                                       ScannerKnob2.KnobDoubleClick,
                                                                       ScannerKnob3.KnobDoubleClick

        RaiseEvent KnobDoubleClick(ScannerControlName)

    End Sub
    ''' <summary>
    ''' Hold events from the three knobs are forwarded with the name each knob supplies.
    ''' </summary>
    Private Sub Knob_KnobHold(ScannerControlName As String) Handles ScannerKnob1.KnobHold,
                                                                   ScannerKnob2.KnobHold,
                                                                   ScannerKnob3.KnobHold


        RaiseEvent KnobHold(ScannerControlName)

    End Sub
    ''' <summary>
    ''' Focus events from the knobs are forwarded by name. They are separate from the form's own
    ''' focus handling.
    ''' </summary>
    Private Sub Knob_GotFocus(ScannerControlName As String) Handles ScannerKnob1.KnobGotFocus,
                                                                   ScannerKnob2.KnobGotFocus,
                                                                   ScannerKnob3.KnobGotFocus

        RaiseEvent KnobGotFocus(ScannerControlName)

    End Sub
    ''' <summary>
    ''' Value changes are forwarded with the knob's name only, not the new value. A listener must
    ''' read the value from the knob with that name.
    ''' </summary>
    Private Sub Knob_ValueChanged(ScannerControlName As String) Handles ScannerKnob1.KnobValueChanged,
                                                                       ScannerKnob2.KnobValueChanged,
                                                                       ScannerKnob3.KnobValueChanged

        RaiseEvent KnobValueChanged(ScannerControlName)
    End Sub
    ''' <summary>
    ''' Reading KeyColor returns the last accepted color. Assigning it stores the color and copies
    ''' it into the text color of the grid buttons, the two hidden buttons, and all three knobs.
    ''' </summary>
    Public Property KeyColor As Color
        Get
            Return _keycolor
        End Get
        Set(value As Color)
            ' Color.Empty is ignored, so assigning it leaves the stored color and every child's
            ' color as they were. It cannot be used to clear the color.
            If value = Color.Empty Then Exit Property
            _keycolor = value

            ' Buttons 1–16 and 22–23 receive the color. Buttons 17–21 are not assigned here and
            ' keep their own text color.
            ScannerButton1.ButtonTextColor = _keycolor
            ScannerButton2.ButtonTextColor = _keycolor
            ScannerButton3.ButtonTextColor = _keycolor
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
            ScannerButton22.ButtonTextColor = _keycolor
            ScannerButton23.ButtonTextColor = _keycolor
            ' The knobs take the same color through their own KeyColor property, so buttons and
            ' knobs stay matched after each assignment.
            ScannerKnob1.KeyColor = _keycolor
            ScannerKnob2.KeyColor = _keycolor
            ScannerKnob3.KeyColor = _keycolor

        End Set
    End Property
    ''' <summary>
    ''' The getter returns Lime until a value is assigned. The field initializer does not run the
    ''' setter, so no child control receives Lime until KeyColor is set explicitly.
    ''' </summary>
    Dim _keycolor As System.Drawing.Color = Color.Lime
End Class
