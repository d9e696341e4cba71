''' <summary>
''' Hosts a scanner front panel. On load it labels the buttons and three knobs for the selected
''' radio model, then lays them out for a horizontal or a vertical orientation. Input from the
''' buttons, the knobs and an embedded bare panel is re-raised as events that carry the name of the
''' control it came from, so one listener can tell every front-panel input apart by name. Light and
''' colour properties remember their last value and push changes to both the bare panel and the
''' overlay lights. Load reads _RadioType and Main.VerticalMode only once, so both must be set
''' before the form loads.
''' </summary>
Public Class FrontPanel_DMA

    Private Sub FrontPanel_DMA_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Hidden by default; only the model cases that set it True below show it, so every other
        ' model keeps it hidden.
        ScannerButton20.Visible = False

        ' Each case sets the knob range and step and the button labels for one model family;
        ' buttons a case does not touch keep their designer text.
        Select Case _RadioType

            Case Main.RadioType.BCD996T, Main.RadioType.BCD996XT, Main.RadioType.BCD996P2

                ' Knob 1 spans 300 units here (330 - 30) in steps of 16, while knob 2 spans 319
                ' units (341 - 22) in steps of 11.
                ScannerKnob1.MaxValue = 330
                ScannerKnob1.MinValue = 30
                ScannerKnob1.Increment = 16
                ScannerKnob2.MaxValue = 341
                ScannerKnob2.MinValue = 22
                ScannerKnob2.Increment = 11

                ScannerButton1.ButtonText = "PRI"
                ScannerButton2.ButtonText = "WX"

            Case Main.RadioType.BCT15, Main.RadioType.BCT15X

                ScannerKnob1.MaxValue = 330
                ScannerKnob1.MinValue = 30
                ScannerKnob1.Increment = 16
                ScannerKnob2.MaxValue = 341
                ScannerKnob2.MinValue = 22
                ScannerKnob2.Increment = 11

                ScannerButton1.ButtonText = "POL"
                ScannerButton2.ButtonText = "HP"

            Case Main.RadioType.BR330T, Main.RadioType.BC346XT, Main.RadioType.BC346XTC, Main.RadioType.BCD325P2, Main.RadioType.BCD396T, Main.RadioType.BCD396XT

                ' For this family both knobs span 300 units in steps of 20, which is exactly 15
                ' steps.
                ScannerKnob1.MaxValue = 330
                ScannerKnob1.MinValue = 30
                ScannerKnob1.Increment = 20
                ScannerKnob2.MaxValue = 330
                ScannerKnob2.MinValue = 30
                ScannerKnob2.Increment = 20

                ScannerButton1.ButtonText = "FUNC"
                ScannerButton2.ButtonText = "FUNC HLD"
                ScannerButton3.ButtonText = "MENU"
                ScannerButton4.ButtonText = "L/O"
                ' ButtonSpecialText takes a number rather than a string; the numbers are kept
                ' exactly as written.
                ScannerButton5.ButtonSpecialText = 5

                ' The Left and Top set here are replaced by the shared placement further down, so
                ' only the 65 x 20 size lasts for this family.
                ScannerButton2.Left = 379
                ScannerButton2.Top = 43
                ScannerButton2.Width = 65
                ScannerButton2.Height = 20

            Case Main.RadioType.BCD160DN, Main.RadioType.UBCD160DN

                ScannerKnob1.MaxValue = 330
                ScannerKnob1.MinValue = 30
                ScannerKnob1.Increment = 20
                ScannerKnob2.MaxValue = 330
                ScannerKnob2.MinValue = 30
                ScannerKnob2.Increment = 20

                ScannerButton1.ButtonText = "Hold"
                ' From here this family labels most keys with numbered special text, and button 20
                ' is made visible at the end.
                ScannerButton2.ButtonSpecialText = 52
                ScannerButton3.ButtonText = "L/O"
                ScannerButton4.ButtonText = "MENU"
                ScannerButton5.ButtonSpecialText = 43
                ScannerButton6.ButtonSpecialText = 53
                ScannerButton7.ButtonSpecialText = 56
                ScannerButton8.ButtonSpecialText = 57
                ScannerButton9.ButtonSpecialText = 58
                ScannerButton10.ButtonSpecialText = 54
                ScannerButton11.ButtonSpecialText = 59
                ScannerButton12.ButtonSpecialText = 60
                ScannerButton13.ButtonSpecialText = 61
                ScannerButton14.ButtonSpecialText = 55
                ScannerButton15.ButtonSpecialText = 62
                ScannerButton16.ButtonSpecialText = 63
                ScannerButton17.ButtonSpecialText = 64

                ScannerButton20.Visible = True

            Case Main.RadioType.BCD260DN, Main.RadioType.UBCD260DN

                ScannerKnob1.MaxValue = 330
                ScannerKnob1.MinValue = 30
                ScannerKnob1.Increment = 16
                ScannerKnob2.MaxValue = 341
                ScannerKnob2.MinValue = 22
                ScannerKnob2.Increment = 11

                ScannerButton1.ButtonText = "PRI"
                ScannerButton2.ButtonText = "WX"
                ScannerButton3.ButtonText = "SVC"

            Case Main.RadioType.BC125AT

                ScannerKnob1.MaxValue = 330
                ScannerKnob1.MinValue = 30
                ScannerKnob1.Increment = 20
                ScannerKnob2.MaxValue = 330
                ScannerKnob2.MinValue = 30
                ScannerKnob2.Increment = 20

                ScannerButton1.ButtonSpecialText = 40
                ScannerButton2.ButtonText = "Scan"
                ScannerButton3.ButtonSpecialText = 41
                ScannerButton4.ButtonSpecialText = 42
                ScannerButton5.ButtonSpecialText = 43
                ScannerButton6.ButtonSpecialText = 44
                ScannerButton7.ButtonSpecialText = 45
                ScannerButton8.ButtonSpecialText = 46
                ScannerButton9.ButtonSpecialText = 47
                ScannerButton14.ButtonSpecialText = 48
                ScannerButton15.ButtonSpecialText = 49
                ScannerButton16.ButtonSpecialText = 50
                ScannerButton17.ButtonSpecialText = 51
                ScannerButton20.Visible = True

            Case Main.RadioType.UBC125XLT

                ScannerKnob1.MaxValue = 330
                ScannerKnob1.MinValue = 30
                ScannerKnob1.Increment = 20
                ScannerKnob2.MaxValue = 330
                ScannerKnob2.MinValue = 30
                ScannerKnob2.Increment = 20

                ScannerButton1.ButtonSpecialText = 40
                ScannerButton2.ButtonText = "Scan"
                ScannerButton3.ButtonSpecialText = 41
                ScannerButton4.ButtonSpecialText = 42
                ScannerButton5.ButtonSpecialText = 43
                ScannerButton6.ButtonSpecialText = 44
                ScannerButton7.ButtonSpecialText = 45
                ScannerButton8.ButtonSpecialText = 46
                ScannerButton9.ButtonSpecialText = 47
                ' This differs from the BC125AT and UBC126AT cases only in the numbers for buttons
                ' 14 and 16.
                ScannerButton14.ButtonSpecialText = 65
                ScannerButton15.ButtonSpecialText = 49
                ScannerButton16.ButtonSpecialText = 66
                ScannerButton17.ButtonSpecialText = 51
                ScannerButton20.Visible = True

            Case Main.RadioType.UBC126AT

                ScannerKnob1.MaxValue = 330
                ScannerKnob1.MinValue = 30
                ScannerKnob1.Increment = 20
                ScannerKnob2.MaxValue = 330
                ScannerKnob2.MinValue = 30
                ScannerKnob2.Increment = 20

                ScannerButton1.ButtonSpecialText = 40
                ScannerButton2.ButtonText = "Scan"
                ScannerButton3.ButtonSpecialText = 41
                ScannerButton4.ButtonSpecialText = 42
                ScannerButton5.ButtonSpecialText = 43
                ScannerButton6.ButtonSpecialText = 44
                ScannerButton7.ButtonSpecialText = 45
                ScannerButton8.ButtonSpecialText = 46
                ScannerButton9.ButtonSpecialText = 47
                ScannerButton14.ButtonSpecialText = 48
                ScannerButton15.ButtonSpecialText = 49
                ScannerButton16.ButtonSpecialText = 50
                ScannerButton17.ButtonSpecialText = 51
                ScannerButton20.Visible = True

        End Select

        ' A single offset moves the whole button grid in vertical mode; horizontal mode leaves it
        ' at zero, so the base coordinates are used unchanged.
        Dim MoveX As Integer = 0
        Dim MoveY As Integer = 0

        If Main.VerticalMode = True Then
            MoveX = -329
            MoveY = 150
        End If

        ' Buttons 1 to 5 form one column and the others form columns of four; e.g. in vertical
        ' mode button 1 lands at (381 - 329, 15 + 150) = (52, 165).
        ScannerButton1.Location = New Point(381 + MoveX, 15 + MoveY)
        ScannerButton2.Location = New Point(381 + MoveX, 47 + MoveY)
        ScannerButton3.Location = New Point(381 + MoveX, 79 + MoveY)
        ScannerButton4.Location = New Point(381 + MoveX, 111 + MoveY)
        ScannerButton5.Location = New Point(381 + MoveX, 143 + MoveY)
        ScannerButton6.Location = New Point(437 + MoveX, 15 + MoveY)
        ScannerButton7.Location = New Point(437 + MoveX, 57 + MoveY)
        ScannerButton8.Location = New Point(437 + MoveX, 99 + MoveY)
        ScannerButton9.Location = New Point(437 + MoveX, 141 + MoveY)
        ScannerButton10.Location = New Point(492 + MoveX, 15 + MoveY)
        ScannerButton11.Location = New Point(492 + MoveX, 57 + MoveY)
        ScannerButton12.Location = New Point(492 + MoveX, 99 + MoveY)
        ScannerButton13.Location = New Point(492 + MoveX, 141 + MoveY)
        ScannerButton14.Location = New Point(545 + MoveX, 15 + MoveY)
        ScannerButton15.Location = New Point(545 + MoveX, 57 + MoveY)
        ScannerButton16.Location = New Point(545 + MoveX, 99 + MoveY)
        ScannerButton17.Location = New Point(545 + MoveX, 141 + MoveY)
        ' Button 20 sits in its own spot beside the last column; in vertical mode that is (262,
        ' 291).
        ScannerButton20.Location = New Point(591 + MoveX, 141 + MoveY)

        ' Buttons 18 and 19 and the two overlay lights are used only in vertical mode; the
        ' horizontal branch hides them and places the knobs at fixed spots.
        If Main.VerticalMode = False Then
            'hide softkeys
            ScannerButton18.Visible = False
            ScannerButton19.Visible = False

            ScannerKnob1.Location = New Point(14, 14)
            ScannerKnob2.Location = New Point(14, 118)
            ScannerKnob3.Location = New Point(587, 41)

            Light1.Visible = False
            Light2.Visible = False
        Else
            ' In vertical mode the label on button 18 and the visibility of the lights depend on
            ' the model; only the Case Else models, which include the BCD996, BCT15 and BCD260DN
            ' families, show both lights.
            Select Case _RadioType
                Case Main.RadioType.BR330T, Main.RadioType.BC346XT, Main.RadioType.BC346XTC, Main.RadioType.BCD325P2, Main.RadioType.BCD396T, Main.RadioType.BCD396XT
                    ScannerButton18.ButtonText = "Scan / Search"
                    Light1.Visible = False
                    Light2.Visible = False
                Case Main.RadioType.BCD160DN, Main.RadioType.BC125AT, Main.RadioType.UBCD160DN, Main.RadioType.UBC125XLT, Main.RadioType.UBC126AT
                    ScannerButton18.ButtonText = "Scan"
                    Light1.Visible = False
                    Light2.Visible = False
                Case Else
                    ScannerButton18.ButtonText = "Scan / Search"
                    Light1.Visible = True
                    Light2.Visible = True
            End Select

            ScannerButton18.Visible = True
            ScannerButton19.Visible = True

            ' Knob sizes and positions are set only in this branch, so in horizontal mode the
            ' knobs keep their designer size.
            ScannerButton18.Location = New Point(29, 333)
            ScannerButton19.Location = New Point(162, 333)

            ScannerKnob1.Size = New Size(44, 44)
            ScannerKnob2.Size = New Size(44, 44)
            ScannerKnob3.Size = New Size(46, 46)

            ScannerKnob1.Location = New Point(55, 374)
            ScannerKnob2.Location = New Point(134, 374)
            ScannerKnob3.Location = New Point(210, 373)
            ' Only knob 3 is switched to the smaller inner diameter; knobs 1 and 2 keep their
            ' setting.
            ScannerKnob3.LargeInnerDiameter = False

            Light1.Location = New Point(140, 137)
            Light2.Location = New Point(210, 137)
        End If
    End Sub

    ''' <summary>
    ''' Pins the form to one fixed size per orientation, so any attempt to resize it snaps back;
    ''' this reads VerticalMode without the Main qualifier used in the load handler.
    ''' </summary>
    Private Sub FrontPanel_DMA_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If VerticalMode = False Then
            Me.Size = New Size(730, 185)
        Else
            Me.Size = New Size(306, 470)
        End If

        ' The embedded bare panel is kept the same size as the form, so it always fills it.
        BareFrontPanel_DMA1.Size = Me.Size
    End Sub


    ''' <summary>
    ''' All twenty buttons share this handler, and a listener tells them apart by control name; the
    ''' cast expects each sender to be a UserControl.
    ''' </summary>
    Public Event ButtonMouseDown(ByVal ScannerControlName As String)
    Private Sub ScannerButton_MouseDown(sender As Object, e As MouseEventArgs) Handles ScannerButton1.MouseDown, ScannerButton2.MouseDown, ScannerButton3.MouseDown, ScannerButton4.MouseDown, ScannerButton5.MouseDown, ScannerButton6.MouseDown, ScannerButton7.MouseDown, ScannerButton8.MouseDown, ScannerButton9.MouseDown, ScannerButton10.MouseDown, ScannerButton11.MouseDown, ScannerButton12.MouseDown, ScannerButton13.MouseDown, ScannerButton14.MouseDown, ScannerButton15.MouseDown, ScannerButton16.MouseDown, ScannerButton17.MouseDown, ScannerButton18.MouseDown, ScannerButton19.MouseDown, ScannerButton20.MouseDown
        RaiseEvent ButtonMouseDown(CType(sender, UserControl).Name)
    End Sub

    Public Event ButtonMouseUp(ByVal ScannerControlName As String)
    Private Sub ScannerButton_MouseUp(sender As Object, e As MouseEventArgs) Handles ScannerButton1.MouseUp, ScannerButton2.MouseUp, ScannerButton3.MouseUp, ScannerButton4.MouseUp, ScannerButton5.MouseUp, ScannerButton6.MouseUp, ScannerButton7.MouseUp, ScannerButton8.MouseUp, ScannerButton9.MouseUp, ScannerButton10.MouseUp, ScannerButton11.MouseUp, ScannerButton12.MouseUp, ScannerButton13.MouseUp, ScannerButton14.MouseUp, ScannerButton15.MouseUp, ScannerButton16.MouseUp, ScannerButton17.MouseUp, ScannerButton18.MouseUp, ScannerButton19.MouseUp, ScannerButton20.MouseUp
        RaiseEvent ButtonMouseUp(CType(sender, UserControl).Name)
    End Sub

    ''' <summary>
    ''' Presses from the embedded bare panel are re-raised through the same event, so a listener
    ''' cannot tell them from the overlay buttons except by the name passed along.
    ''' </summary>
    Private Sub BareFrontPanel_DMA1_ButtonMouseDown(ByVal ScannerControlName As String) Handles BareFrontPanel_DMA1.ButtonMouseDown
        RaiseEvent ButtonMouseDown(ScannerControlName)
    End Sub

    Private Sub BareFrontPanel_DMA1_ButtonMouseUp(ByVal ScannerControlName As String) Handles BareFrontPanel_DMA1.ButtonMouseUp
        RaiseEvent ButtonMouseUp(ScannerControlName)
    End Sub

    Public Event KnobValueChanged(ByVal ScannerControlName As String)
    ''' <summary>
    ''' The three knobs share each of these forwarders, and the name comes from the knob itself;
    ''' each public event is declared beside the forwarder that follows it.
    ''' </summary>
    Private Sub Knob_DoubleClick(ByVal ScannerControlName As String) Handles ScannerKnob1.KnobDoubleClick, ScannerKnob2.KnobDoubleClick, ScannerKnob3.KnobDoubleClick
        RaiseEvent KnobDoubleClick(ScannerControlName)
    End Sub

    Public Event KnobDoubleClick(ByVal ScannerControlName As String)
    Private Sub Knob_KnobHold(ByVal ScannerControlName As String) Handles ScannerKnob1.KnobHold, ScannerKnob2.KnobHold, ScannerKnob3.KnobHold
        RaiseEvent KnobHold(ScannerControlName)
    End Sub

    Public Event KnobHold(ByVal ScannerControlName As String)
    Private Sub Knob_GotFocus(ByVal ScannerControlName As String) Handles ScannerKnob1.KnobGotFocus, ScannerKnob2.KnobGotFocus, ScannerKnob3.KnobGotFocus
        RaiseEvent KnobGotFocus(ScannerControlName)
    End Sub

    Public Event KnobGotFocus(ByVal ScannerControlName As String)
    Private Sub Knob_ValueChanged(ByVal ScannerControlName As String) Handles ScannerKnob1.KnobValueChanged, ScannerKnob2.KnobValueChanged, ScannerKnob3.KnobValueChanged
        RaiseEvent KnobValueChanged(ScannerControlName)
    End Sub

    ''' <summary>
    ''' Setting True presses position 1 on the bare panel directly on the calling thread; setting
    ''' False runs the release through Invoke, so it executes on the thread that owns this control
    ''' and the setter waits for it to finish.
    ''' </summary>
    Public WriteOnly Property MouseDown18() As Boolean
        Set(value As Boolean)
            If value = True Then
                BareFrontPanel_DMA1.MouseDown1(1)
            Else
                Invoke(Sub() BareFrontPanel_DMA1.MouseUp1(1))
            End If
        End Set
    End Property

    ''' <summary>
    ''' Same as MouseDown18 but for position 2 on the bare panel.
    ''' </summary>
    Public WriteOnly Property MouseDown19() As Boolean
        Set(value As Boolean)
            If value = True Then
                BareFrontPanel_DMA1.MouseDown1(2)
            Else
                Invoke(Sub() BareFrontPanel_DMA1.MouseUp1(2))
            End If
        End Set
    End Property

    ''' <summary>
    ''' The current state is stored even when no change is pushed, so the getter always returns the
    ''' last value set.
    ''' </summary>
    Private p_light1on As Boolean = False
    Public Property Light1On() As Boolean
        Get
            Return p_light1on
        End Get
        Set(value As Boolean)
            ' This Static local keeps its value between calls and starts False, so setting False
            ' first does nothing; only a real change is sent to the bare panel and the overlay
            ' light.
            Static last_Light1On As Boolean
            p_light1on = value
            If p_light1on <> last_Light1On Then
                BareFrontPanel_DMA1.Light1On = p_light1on
                ' The bare panel and the overlay light both receive the state, so whichever one is
                ' visible in the current orientation shows it.
                Light1.Illuminate = p_light1on
            End If
            last_Light1On = p_light1on
        End Set
    End Property
    Private p_light2on As Boolean = False
    Public Property Light2On() As Boolean
        Get
            Return p_light2on
        End Get
        Set(value As Boolean)
            ' Same change-only push as Light1On, applied to the second light.
            Static last_Light2On As Boolean
            p_light2on = value
            If p_light2on <> last_Light2On Then
                BareFrontPanel_DMA1.Light2On = p_light2on
                Light2.Illuminate = p_light2on
            End If
            last_Light2On = p_light2on
        End Set
    End Property
    ''' <summary>
    ''' Starts as Lime, but nothing is pushed to the controls until the setter runs.
    ''' </summary>
    Private _light1color As Color = Color.Lime
    Public Property Light1Color() As Color
        Get
            Return _light1color
        End Get
        Set(value As Color)
            ' This Static local starts as the empty colour, so the first non-empty colour set
            ' always differs and is pushed.
            Static last_Light1Color As Color
            ' Color is a structure, so Nothing here means Color.Empty; an empty colour returns
            ' early and leaves the stored colour and the controls unchanged.
            If value = Nothing Then
                Return
            End If
            _light1color = value
            ' A repeated colour skips the push, so setting the same colour many times costs only a
            ' comparison.
            If _light1color <> last_Light1Color Then
                BareFrontPanel_DMA1.Light1Color = _light1color
                Light1.OnLight = _light1color
            End If
            last_Light1Color = _light1color
        End Set
    End Property
    Private _light2color As Color = Color.Lime
    Public Property Light2Color() As Color
        Get
            Return _light2color
        End Get
        Set(value As Color)
            ' Same cache-and-compare rule as Light1Color, including the early return on an empty
            ' colour.
            Static last_Light2Color As Color
            If value = Nothing Then
                Return
            End If
            _light2color = value
            If _light2color <> last_Light2Color Then
                BareFrontPanel_DMA1.Light2Color = _light2color
                Light2.OnLight = _light2color
            End If
            last_Light2Color = _light2color
        End Set
    End Property
    ''' <summary>
    ''' Unlike the light colours there is no last-value check, so each set pushes to every control.
    ''' </summary>
    Private _keycolor As Color = Color.Lime
    Public Property KeyColor() As Color
        Get
            Return _keycolor
        End Get
        Set(value As Color)
            ' An empty colour is ignored here as well, so KeyColor cannot be cleared by assigning
            ' Nothing.
            If value = Nothing Then
                Return
            End If
            _keycolor = value

            ' All twenty buttons get the text colour, including 18 to 20, which may be hidden
            ' depending on model and orientation.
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
            ScannerButton17.ButtonTextColor = _keycolor
            ScannerButton18.ButtonTextColor = _keycolor
            ScannerButton19.ButtonTextColor = _keycolor
            ScannerButton20.ButtonTextColor = _keycolor

            ' The bare panel and all three knobs take the same colour, so the key colour stays the
            ' same across the overlay and the embedded panel.
            BareFrontPanel_DMA1.KeyColor = _keycolor

            ScannerKnob1.KeyColor = _keycolor
            ScannerKnob2.KeyColor = _keycolor
            ScannerKnob3.KeyColor = _keycolor
        End Set
    End Property


End Class
