''' <summary>
''' Keypad panel that hosts 23 ScannerButton controls and draws its own gray border and white
''' legends around them. The legends drawn in Paint and the button geometry set in ChangeType both
''' depend on Main._RadioType, with one branch for GRE/GRE_PSR_500, one for BC780XLT and a shared
''' fallback for any other type, so the two methods must stay in step whenever a layout changes.
''' ChangeType hides the Main.VirtualScanner1.Keypad_A1 instance, rewrites every button's position,
''' size, Style and Text, then makes it visible again so it is painted with the matching legends.
''' The three private handlers turn the Click, MouseDown and MouseUp of all 23 buttons into this
''' control's own events, keeping the originating button as sender so a host handles one event set.
''' </summary>
Public Class Keypad_A

    ''' <summary>
    ''' Raised for a click on any of the 23 buttons, with that button (not this panel) as sender, so
    ''' handlers must identify the key from sender.
    ''' </summary>
    Public Event ButtonClick(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' Carries the MouseEventArgs unchanged, so its coordinates are relative to the pressed button
    ''' rather than to this panel.
    ''' </summary>
    Public Event ButtonMouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
    Public Event ButtonMouseUp(ByVal sender As Object, ByVal e As MouseEventArgs)
    ''' <summary>
    ''' One font for every DrawString call in Paint; all legend coordinates assume this 7-point
    ''' size, so changing it shifts the text against the buttons.
    ''' </summary>
    Dim stringFont As New Font("Microsoft Sans Serif", 7, FontStyle.Regular)

    Public Sub New()
        InitializeComponent()
        ' AllPaintingInWmPaint reduces flicker, ResizeRedraw repaints the whole control when its
        ' size changes, and SupportsTransparentBackColor allows a BackColor with alpha below 255.
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
        ' Applies the styles just set so they take effect immediately.
        Me.UpdateStyles()
        ' The layouts place their lowest buttons at Top 153 or 154 with Height 20, ending at 173
        ' or 174, so 176 keeps them inside the border drawn at Height - 1 = 175.
        Me.Height = 176
    End Sub

    Private Sub Keypad_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        Test.d(Me.Height)
        ' The border is drawn from the current Width and Height, so a full repaint is needed after
        ' every size change to keep it on the edges.
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Builds a brush and a pen on each paint, draws the border, then the legends for the current
    ''' Main._RadioType, and disposes both at the end.
    ''' </summary>
    Private Sub Keypad_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
        ' Starts white for the legends on every paint; the GRE branch recolors it for the knob
        ' only after all of its text is drawn.
        Dim pWhite As New SolidBrush(Color.White)
        ' Only the GRE branch draws with this pen.
        Dim pFrom As New Pen(Color.Gainsboro)

        'create border
        With Me
            ' DrawRectangle covers width + 1 pixels, so Width - 1 keeps the right and bottom edges
            ' visible; for a 260-wide panel the outline spans x 0 to 259.
            e.Graphics.DrawRectangle(Pens.Gray, 0, 0, .Width - 1, .Height - 1)
        End With

        'TEXT /////////////////////////////////////////////////////////////////////
        'set the text mode
        e.Graphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAliasGridFit

        'scanner text /////////////////////////////////////////////////////////////
        Select Case Main._RadioType
            ' Legends here pair with the GRE layout in ChangeType, where x = 10 puts the number
            ' columns at 50, 112 and 170 and the rows at 48, 83, 118 and 153.
            Case Main.RadioType.GRE, Main.RadioType.GRE_PSR_500
                'text description (centered)
                e.Graphics.DrawString("CH", stringFont, pWhite, -1, -1)
                e.Graphics.DrawString("FREQ", stringFont, pWhite, 39, -1)
                ' "MENU / BK", "TRUNK" and "TRNSFR" label buttons 2, 21 and 23, which have empty
                ' Text in this layout; "TRUNK" at y 38 sits just above button 21 at Top 47.
                e.Graphics.DrawString("MENU / BK", stringFont, pWhite, 0, 38)
                ' The range rows at y 37, 72, 107 and 142 are 35 apart like the number rows, each
                ' 11 pixels above its row, and the embedded spaces line up each range over its
                ' digit column.
                e.Graphics.DrawString("1 - 100            101 - 200        201 - 300", stringFont, pWhite, 54, 37)
                e.Graphics.DrawString("301 - 400          401 - 500        501 - 600", stringFont, pWhite, 49, 72)
                e.Graphics.DrawString("601 - 700          701 - 800        801 - 900", stringFont, pWhite, 49, 107)
                ' This row labels the bottom keys ".", "0" and "E".
                e.Graphics.DrawString("REVERSE        901 - 1000       SELECT", stringFont, pWhite, 46, 142)
                e.Graphics.DrawString("TRUNK", stringFont, pWhite, 219, 38)
                e.Graphics.DrawString("TRNSFR", stringFont, pWhite, 217, 110)
                e.Graphics.DrawString("MUTE", stringFont, pWhite, 223, 147)

                'slide shape
                pFrom.Color = Color.Gainsboro
                ' A 2-pixel Gainsboro bar from x 12 to 31 at y 118 with two ticks down to y 122,
                ' drawn just above blank button 4 whose Top is 122.
                pFrom.Width = 2
                e.Graphics.DrawLine(pFrom, 12, 118, 31, 118)
                e.Graphics.DrawLine(pFrom, 14, 118, 14, 122)
                e.Graphics.DrawLine(pFrom, 18, 118, 18, 122)

                'circle
                pWhite.Color = Color.Gainsboro
                ' Reuses the white brush, recolored Gainsboro, for the 9 by 8 knob spanning x 25
                ' to 34 and y 114 to 122 at the right end of the bar.
                e.Graphics.FillEllipse(pWhite, 25, 114, 9, 8)
                pFrom.Color = Color.Black
                pFrom.Width = 3
                ' The 3-pixel black line at x 30 from y 117 to 120 falls inside the knob's
                ' ellipse.
                e.Graphics.DrawLine(pFrom, 30, 117, 30, 120)

                'dispose of brushes/pens
                pFrom.Dispose()

            ' Legends pair with the BC780XLT layout: range rows at y 1, 37, 73 and 109 sit 11
            ' pixels above the number rows at 12, 48, 84 and 120.
            Case Main.RadioType.BC780XLT
                'add text to panel
                e.Graphics.DrawString("SERVICE", stringFont, pWhite, 73, 54)
                e.Graphics.DrawString("MUTE", stringFont, pWhite, 81, 125)
                e.Graphics.DrawString("1 - 50       51 - 100    101 - 150", stringFont, pWhite, 137, 1)
                e.Graphics.DrawString("151 - 200   201 - 250   251 - 300", stringFont, pWhite, 129, 37)
                e.Graphics.DrawString("301 - 350   351 - 400   401 - 450", stringFont, pWhite, 130, 73)
                ' The bottom range row labels the ".", "0" and "E" keys at Top 120.
                e.Graphics.DrawString("RVRS      451 - 500        REM", stringFont, pWhite, 133, 109)

            ' Any radio type other than the three named ones gets this drawing, matching the Case
            ' Else layout in ChangeType.
            Case Else
                'add text to panel
                e.Graphics.DrawString("BACK", stringFont, pWhite, 19, 125)
                e.Graphics.DrawString("MANUAL", stringFont, pWhite, 72, 18)
                ' Same row spacing as the BC780XLT legends, with ranges of 100 instead of 50,
                ' across the number columns at 128, 173 and 218.
                e.Graphics.DrawString("1 - 100     101 - 200    201 - 300", stringFont, pWhite, 133, 1)
                e.Graphics.DrawString("301 - 400   401 - 500   501 - 600", stringFont, pWhite, 129, 37)
                e.Graphics.DrawString("601 - 700   701 - 800   801 - 900", stringFont, pWhite, 130, 73)
                e.Graphics.DrawString("RVRS      901 - 1000   SELECT", stringFont, pWhite, 133, 109)
                e.Graphics.DrawString("MUTE", stringFont, pWhite, 224, 143)
        End Select

        'dispose of brushes/pens
        pWhite.Dispose()
        ' Releases the GDI objects created for this paint; both are rebuilt on the next one.
        pFrom.Dispose()
    End Sub

    ''' <summary>
    ''' A single handler serves all 23 buttons through its Handles list; a button added to the
    ''' designer must be added to this list and to the two below, or its input never leaves this
    ''' control.
    ''' </summary>
    Private Sub Button_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles ScannerButton1.Click, ScannerButton2.Click, ScannerButton3.Click, ScannerButton4.Click, ScannerButton5.Click, ScannerButton6.Click,
                ScannerButton7.Click, ScannerButton8.Click, ScannerButton9.Click, ScannerButton10.Click, ScannerButton11.Click, ScannerButton12.Click,
                ScannerButton13.Click, ScannerButton14.Click, ScannerButton15.Click, ScannerButton16.Click, ScannerButton17.Click, ScannerButton18.Click,
                ScannerButton19.Click, ScannerButton20.Click, ScannerButton21.Click, ScannerButton22.Click, ScannerButton23.Click
        ' Passes the original button as sender so the host can tell the keys apart.
        RaiseEvent ButtonClick(sender, e)
    End Sub

    Private Sub Button_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) _
        Handles ScannerButton1.MouseDown, ScannerButton2.MouseDown, ScannerButton3.MouseDown, ScannerButton4.MouseDown, ScannerButton5.MouseDown, ScannerButton6.MouseDown,
                ScannerButton7.MouseDown, ScannerButton8.MouseDown, ScannerButton9.MouseDown, ScannerButton10.MouseDown, ScannerButton11.MouseDown, ScannerButton12.MouseDown,
                ScannerButton13.MouseDown, ScannerButton14.MouseDown, ScannerButton15.MouseDown, ScannerButton16.MouseDown, ScannerButton17.MouseDown, ScannerButton18.MouseDown,
                ScannerButton19.MouseDown, ScannerButton20.MouseDown, ScannerButton21.MouseDown, ScannerButton22.MouseDown, ScannerButton23.MouseDown
        ' Forwards the press unchanged, letting the host act on press and release separately.
        RaiseEvent ButtonMouseDown(sender, e)
    End Sub

    Private Sub Button_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) _
        Handles ScannerButton1.MouseUp, ScannerButton2.MouseUp, ScannerButton3.MouseUp, ScannerButton4.MouseUp, ScannerButton5.MouseUp, ScannerButton6.MouseUp,
                ScannerButton7.MouseUp, ScannerButton8.MouseUp, ScannerButton9.MouseUp, ScannerButton10.MouseUp, ScannerButton11.MouseUp, ScannerButton12.MouseUp,
                ScannerButton13.MouseUp, ScannerButton14.MouseUp, ScannerButton15.MouseUp, ScannerButton16.MouseUp, ScannerButton17.MouseUp, ScannerButton18.MouseUp,
                ScannerButton19.MouseUp, ScannerButton20.MouseUp, ScannerButton21.MouseUp, ScannerButton22.MouseUp, ScannerButton23.MouseUp
        ' Forwards the release with the same sender and arguments the button produced.
        RaiseEvent ButtonMouseUp(sender, e)
    End Sub

    ''' <summary>
    ''' Always lays out Main.VirtualScanner1.Keypad_A1, not Me, so calling it on another instance
    ''' still changes that one. It must be run after Main._RadioType changes, because Paint reads
    ''' the same value and the legends only line up with the matching layout.
    ''' </summary>
    Public Sub ChangeType()
        ' Hiding first keeps the 23 buttons from being shown in a half-moved state while their
        ' properties are rewritten one at a time.
        With (Main.VirtualScanner1.Keypad_A1)
            'hide the control
            .Hide()

            'set defaults
            Dim x = 10

            ' Each branch sets Left, Top, Width, Height, Style and Text for all 23 buttons, so
            ' none keeps a value from the previous type.
            Select Case Main._RadioType
                ' Only this branch uses x; every Left is x plus an offset, so changing x moves the
                ' whole GRE layout, for example button 20 from 10 + 208 = 218.
                Case Main.RadioType.GRE, Main.RadioType.GRE_PSR_500
                    'set stuff
                    .ScannerButton1.Left = x + 0
                    .ScannerButton1.Top = 3
                    .ScannerButton1.Width = 37
                    .ScannerButton1.Height = 37
                    .ScannerButton1.Style = 2
                    ' In this layout Style 2 goes with the square outer keys (37 by 37 or 30 by
                    ' 30) and Style 1 with the 20-pixel-high inner keys; the other layouts use
                    ' Style 1 throughout.
                    .ScannerButton1.Text = "HOLD MAN"

                    ' Buttons 2 to 4 sit at x - 2 = 8, two pixels left of button 1, in a column of
                    ' 30 by 30 keys.
                    .ScannerButton2.Left = x - 2
                    .ScannerButton2.Top = 48
                    .ScannerButton2.Width = 30
                    .ScannerButton2.Height = 30
                    .ScannerButton2.Style = 2
                    ' Left blank because Paint draws "MENU / BK" just above it.
                    .ScannerButton2.Text = String.Empty

                    .ScannerButton3.Left = x - 2
                    .ScannerButton3.Top = 83
                    .ScannerButton3.Width = 30
                    .ScannerButton3.Height = 30
                    .ScannerButton3.Style = 2
                    .ScannerButton3.Text = "L/O"

                    .ScannerButton4.Left = x - 2
                    .ScannerButton4.Top = 122
                    .ScannerButton4.Width = 30
                    .ScannerButton4.Height = 30
                    .ScannerButton4.Style = 2
                    ' Also blank; Paint draws the slide shape above its Top of 122.
                    .ScannerButton4.Text = String.Empty

                    ' Buttons 5, 10 and 15 form the 50-wide top row at Top 12, between the painted
                    ' "CH" / "FREQ" legends and the digits.
                    .ScannerButton5.Left = x + 42
                    .ScannerButton5.Top = 12
                    .ScannerButton5.Width = 50
                    .ScannerButton5.Height = 20
                    .ScannerButton5.Style = 1
                    .ScannerButton5.Text = "SCAN"

                    .ScannerButton6.Left = x + 40
                    .ScannerButton6.Top = 48
                    .ScannerButton6.Width = 40
                    .ScannerButton6.Height = 20
                    .ScannerButton6.Style = 1
                    ' Digits are numbered down each column: 6 to 9 at x + 40, 11 to 14 at x + 102
                    ' and 16 to 19 at x + 160, so a given button name means a different key in
                    ' each layout (button 6 is "1" here and "SRCH" for BC780XLT).
                    .ScannerButton6.Text = "1"

                    .ScannerButton7.Left = x + 40
                    .ScannerButton7.Top = 83
                    .ScannerButton7.Width = 40
                    .ScannerButton7.Height = 20
                    .ScannerButton7.Style = 1
                    .ScannerButton7.Text = "4"

                    .ScannerButton8.Left = x + 40
                    .ScannerButton8.Top = 118
                    .ScannerButton8.Width = 40
                    .ScannerButton8.Height = 20
                    .ScannerButton8.Style = 1
                    .ScannerButton8.Text = "7"

                    .ScannerButton9.Left = x + 40
                    ' Row Tops 48, 83, 118 and 153 step by 35, the same step as the range legends
                    ' painted 11 pixels above them.
                    .ScannerButton9.Top = 153
                    .ScannerButton9.Width = 40
                    .ScannerButton9.Height = 20
                    .ScannerButton9.Style = 1
                    .ScannerButton9.Text = "."

                    .ScannerButton10.Left = x + 97
                    .ScannerButton10.Top = 12
                    .ScannerButton10.Width = 50
                    .ScannerButton10.Height = 20
                    .ScannerButton10.Style = 1
                    .ScannerButton10.Text = "SERVICE"

                    .ScannerButton11.Left = x + 102
                    .ScannerButton11.Top = 48
                    .ScannerButton11.Width = 40
                    .ScannerButton11.Height = 20
                    .ScannerButton11.Style = 1
                    .ScannerButton11.Text = "2"

                    .ScannerButton12.Left = x + 102
                    .ScannerButton12.Top = 83
                    .ScannerButton12.Width = 40
                    .ScannerButton12.Height = 20
                    .ScannerButton12.Style = 1
                    .ScannerButton12.Text = "5"

                    .ScannerButton13.Left = x + 102
                    .ScannerButton13.Top = 118
                    .ScannerButton13.Width = 40
                    .ScannerButton13.Height = 20
                    .ScannerButton13.Style = 1
                    .ScannerButton13.Text = "8"

                    .ScannerButton14.Left = x + 102
                    .ScannerButton14.Top = 153
                    .ScannerButton14.Width = 40
                    .ScannerButton14.Height = 20
                    .ScannerButton14.Style = 1
                    .ScannerButton14.Text = "0"

                    .ScannerButton15.Left = x + 152
                    .ScannerButton15.Top = 12
                    .ScannerButton15.Width = 50
                    .ScannerButton15.Height = 20
                    .ScannerButton15.Style = 1
                    .ScannerButton15.Text = "SEARCH"

                    .ScannerButton16.Left = x + 160
                    .ScannerButton16.Top = 48
                    .ScannerButton16.Width = 40
                    .ScannerButton16.Height = 20
                    .ScannerButton16.Style = 1
                    .ScannerButton16.Text = "3"

                    .ScannerButton17.Left = x + 160
                    .ScannerButton17.Top = 83
                    .ScannerButton17.Width = 40
                    .ScannerButton17.Height = 20
                    .ScannerButton17.Style = 1
                    .ScannerButton17.Text = "6"

                    .ScannerButton18.Left = x + 160
                    .ScannerButton18.Top = 118
                    .ScannerButton18.Width = 40
                    .ScannerButton18.Height = 20
                    .ScannerButton18.Style = 1
                    .ScannerButton18.Text = "9"

                    .ScannerButton19.Left = x + 160
                    .ScannerButton19.Top = 153
                    .ScannerButton19.Width = 40
                    .ScannerButton19.Height = 20
                    .ScannerButton19.Style = 1
                    .ScannerButton19.Text = "E"

                    ' The right column starts at x + 208 = 218; with Width 37 its edge reaches
                    ' 255.
                    .ScannerButton20.Left = x + 208
                    .ScannerButton20.Top = 3
                    .ScannerButton20.Width = 37
                    .ScannerButton20.Height = 37
                    .ScannerButton20.Style = 2
                    .ScannerButton20.Text = "RSM"

                    .ScannerButton21.Left = x + 213
                    .ScannerButton21.Top = 47
                    .ScannerButton21.Width = 30
                    .ScannerButton21.Height = 30
                    .ScannerButton21.Style = 2
                    ' Blank; Paint draws "TRUNK" at y 38 above it.
                    .ScannerButton21.Text = String.Empty

                    .ScannerButton22.Left = x + 213
                    .ScannerButton22.Top = 81
                    .ScannerButton22.Width = 30
                    .ScannerButton22.Height = 30
                    .ScannerButton22.Style = 2
                    ' The only labeled 30 by 30 key in the right column; it has no painted legend.
                    .ScannerButton22.Text = "PRI"

                    .ScannerButton23.Left = x + 213
                    .ScannerButton23.Top = 120
                    .ScannerButton23.Width = 30
                    .ScannerButton23.Height = 30
                    .ScannerButton23.Style = 2
                    ' Blank; Paint draws "TRNSFR" at y 110 above its Top of 120.
                    .ScannerButton23.Text = String.Empty

                ' Absolute positions: two 57-wide function columns at Left 5 and 67 with rows 30,
                ' 66, 102 and 137, then three 40-wide key columns at 128, 173 and 218 with rows
                ' 12, 48, 84, 120 and 154.
                Case Main.RadioType.BC780XLT
                    'set stuff
                    .ScannerButton1.Left = 5
                    .ScannerButton1.Top = 30
                    .ScannerButton1.Width = 57
                    .ScannerButton1.Height = 20
                    .ScannerButton1.Style = 1
                    .ScannerButton1.Text = "SCAN"

                    .ScannerButton2.Left = 5
                    .ScannerButton2.Top = 66
                    .ScannerButton2.Width = 57
                    .ScannerButton2.Height = 20
                    .ScannerButton2.Style = 1
                    .ScannerButton2.Text = "MAN"

                    .ScannerButton3.Left = 5
                    .ScannerButton3.Top = 102
                    .ScannerButton3.Width = 57
                    .ScannerButton3.Height = 20
                    .ScannerButton3.Style = 1
                    .ScannerButton3.Text = "TRUNK"

                    .ScannerButton4.Left = 5
                    .ScannerButton4.Top = 137
                    .ScannerButton4.Width = 57
                    .ScannerButton4.Height = 20
                    .ScannerButton4.Style = 1
                    .ScannerButton4.Text = "MENU"

                    .ScannerButton5.Left = 67
                    .ScannerButton5.Top = 30
                    .ScannerButton5.Width = 57
                    .ScannerButton5.Height = 20
                    .ScannerButton5.Style = 1
                    .ScannerButton5.Text = "HOLD"

                    .ScannerButton6.Left = 67
                    .ScannerButton6.Top = 66
                    .ScannerButton6.Width = 57
                    .ScannerButton6.Height = 20
                    .ScannerButton6.Style = 1
                    .ScannerButton6.Text = "SRCH"

                    .ScannerButton7.Left = 67
                    .ScannerButton7.Top = 102
                    .ScannerButton7.Width = 57
                    .ScannerButton7.Height = 20
                    .ScannerButton7.Style = 1
                    .ScannerButton7.Text = "LIMIT"

                    .ScannerButton8.Left = 67
                    .ScannerButton8.Top = 137
                    .ScannerButton8.Width = 57
                    .ScannerButton8.Height = 20
                    .ScannerButton8.Style = 1
                    .ScannerButton8.Text = "SELECT"

                    ' Buttons 9 to 13 fill the first key column top to bottom, 14 to 18 the second
                    ' and 19 to 23 the third, five keys each.
                    .ScannerButton9.Left = 128
                    .ScannerButton9.Top = 12
                    .ScannerButton9.Width = 40
                    .ScannerButton9.Height = 20
                    .ScannerButton9.Style = 1
                    .ScannerButton9.Text = "1"

                    .ScannerButton10.Left = 128
                    .ScannerButton10.Top = 48
                    .ScannerButton10.Width = 40
                    .ScannerButton10.Height = 20
                    .ScannerButton10.Style = 1
                    .ScannerButton10.Text = "4"

                    .ScannerButton11.Left = 128
                    .ScannerButton11.Top = 84
                    .ScannerButton11.Width = 40
                    .ScannerButton11.Height = 20
                    .ScannerButton11.Style = 1
                    .ScannerButton11.Text = "7"

                    .ScannerButton12.Left = 128
                    .ScannerButton12.Top = 120
                    .ScannerButton12.Width = 40
                    .ScannerButton12.Height = 20
                    .ScannerButton12.Style = 1
                    .ScannerButton12.Text = "."

                    .ScannerButton13.Left = 128
                    .ScannerButton13.Top = 154
                    .ScannerButton13.Width = 40
                    .ScannerButton13.Height = 20
                    .ScannerButton13.Style = 1
                    ' The fifth row at Top 154 holds L/O, PRI and WX, below the last painted range
                    ' row.
                    .ScannerButton13.Text = "L/O"

                    .ScannerButton14.Left = 173
                    .ScannerButton14.Top = 12
                    .ScannerButton14.Width = 40
                    .ScannerButton14.Height = 20
                    .ScannerButton14.Style = 1
                    .ScannerButton14.Text = "2"

                    .ScannerButton15.Left = 173
                    .ScannerButton15.Top = 48
                    .ScannerButton15.Width = 40
                    .ScannerButton15.Height = 20
                    .ScannerButton15.Style = 1
                    .ScannerButton15.Text = "5"

                    .ScannerButton16.Left = 173
                    .ScannerButton16.Top = 84
                    .ScannerButton16.Width = 40
                    .ScannerButton16.Height = 20
                    .ScannerButton16.Style = 1
                    .ScannerButton16.Text = "8"

                    .ScannerButton17.Left = 173
                    .ScannerButton17.Top = 120
                    .ScannerButton17.Width = 40
                    .ScannerButton17.Height = 20
                    .ScannerButton17.Style = 1
                    .ScannerButton17.Text = "0"

                    .ScannerButton18.Left = 173
                    .ScannerButton18.Top = 154
                    .ScannerButton18.Width = 40
                    .ScannerButton18.Height = 20
                    .ScannerButton18.Style = 1
                    .ScannerButton18.Text = "PRI"

                    .ScannerButton19.Left = 218
                    .ScannerButton19.Top = 12
                    .ScannerButton19.Width = 40
                    .ScannerButton19.Height = 20
                    .ScannerButton19.Style = 1
                    .ScannerButton19.Text = "3"

                    .ScannerButton20.Left = 218
                    .ScannerButton20.Top = 48
                    .ScannerButton20.Width = 40
                    .ScannerButton20.Height = 20
                    .ScannerButton20.Style = 1
                    .ScannerButton20.Text = "6"

                    .ScannerButton21.Left = 218
                    .ScannerButton21.Top = 84
                    .ScannerButton21.Width = 40
                    .ScannerButton21.Height = 20
                    .ScannerButton21.Style = 1
                    .ScannerButton21.Text = "9"

                    .ScannerButton22.Left = 218
                    .ScannerButton22.Top = 120
                    .ScannerButton22.Width = 40
                    .ScannerButton22.Height = 20
                    .ScannerButton22.Style = 1
                    .ScannerButton22.Text = "E"

                    ' The rightmost column ends at 218 + 40 = 258.
                    .ScannerButton23.Left = 218
                    .ScannerButton23.Top = 154
                    .ScannerButton23.Width = 40
                    .ScannerButton23.Height = 20
                    .ScannerButton23.Style = 1
                    .ScannerButton23.Text = "WX"
                ' Same geometry and Style as BC780XLT; only the Text of buttons 2, 3, 6, 8 and 23
                ' differs (SRVC, SRCH, RSM, TRUNK and TRNF instead of MAN, TRUNK, SRCH, SELECT and
                ' WX).
                Case Else
                    'do stuff based on brand
                    .ScannerButton1.Left = 5
                    .ScannerButton1.Top = 30
                    .ScannerButton1.Width = 57
                    .ScannerButton1.Height = 20
                    .ScannerButton1.Style = 1
                    .ScannerButton1.Text = "SCAN"

                    .ScannerButton2.Left = 5
                    .ScannerButton2.Top = 66
                    .ScannerButton2.Width = 57
                    .ScannerButton2.Height = 20
                    .ScannerButton2.Style = 1
                    ' Paint draws no "SERVICE" legend for this layout, so this key carries the
                    ' label itself.
                    .ScannerButton2.Text = "SRVC"

                    .ScannerButton3.Left = 5
                    .ScannerButton3.Top = 102
                    .ScannerButton3.Width = 57
                    .ScannerButton3.Height = 20
                    .ScannerButton3.Style = 1
                    .ScannerButton3.Text = "SRCH"

                    .ScannerButton4.Left = 5
                    .ScannerButton4.Top = 137
                    .ScannerButton4.Width = 57
                    .ScannerButton4.Height = 20
                    .ScannerButton4.Style = 1
                    .ScannerButton4.Text = "MENU"

                    .ScannerButton5.Left = 67
                    .ScannerButton5.Top = 30
                    .ScannerButton5.Width = 57
                    .ScannerButton5.Height = 20
                    .ScannerButton5.Style = 1
                    .ScannerButton5.Text = "HOLD"

                    .ScannerButton6.Left = 67
                    .ScannerButton6.Top = 66
                    .ScannerButton6.Width = 57
                    .ScannerButton6.Height = 20
                    .ScannerButton6.Style = 1
                    .ScannerButton6.Text = "RSM"

                    .ScannerButton7.Left = 67
                    .ScannerButton7.Top = 102
                    .ScannerButton7.Width = 57
                    .ScannerButton7.Height = 20
                    .ScannerButton7.Style = 1
                    .ScannerButton7.Text = "LIMIT"

                    .ScannerButton8.Left = 67
                    .ScannerButton8.Top = 137
                    .ScannerButton8.Width = 57
                    .ScannerButton8.Height = 20
                    .ScannerButton8.Style = 1
                    ' Bottom of the second function column, under the LIMIT key, at the same Top
                    ' of 137 as MENU.
                    .ScannerButton8.Text = "TRUNK"

                    .ScannerButton9.Left = 128
                    .ScannerButton9.Top = 12
                    .ScannerButton9.Width = 40
                    .ScannerButton9.Height = 20
                    .ScannerButton9.Style = 1
                    .ScannerButton9.Text = "1"

                    .ScannerButton10.Left = 128
                    .ScannerButton10.Top = 48
                    .ScannerButton10.Width = 40
                    .ScannerButton10.Height = 20
                    .ScannerButton10.Style = 1
                    .ScannerButton10.Text = "4"

                    .ScannerButton11.Left = 128
                    .ScannerButton11.Top = 84
                    .ScannerButton11.Width = 40
                    .ScannerButton11.Height = 20
                    .ScannerButton11.Style = 1
                    .ScannerButton11.Text = "7"

                    .ScannerButton12.Left = 128
                    .ScannerButton12.Top = 120
                    .ScannerButton12.Width = 40
                    .ScannerButton12.Height = 20
                    .ScannerButton12.Style = 1
                    .ScannerButton12.Text = "."

                    .ScannerButton13.Left = 128
                    .ScannerButton13.Top = 154
                    .ScannerButton13.Width = 40
                    .ScannerButton13.Height = 20
                    .ScannerButton13.Style = 1
                    .ScannerButton13.Text = "L/O"

                    .ScannerButton14.Left = 173
                    .ScannerButton14.Top = 12
                    .ScannerButton14.Width = 40
                    .ScannerButton14.Height = 20
                    .ScannerButton14.Style = 1
                    .ScannerButton14.Text = "2"

                    .ScannerButton15.Left = 173
                    .ScannerButton15.Top = 48
                    .ScannerButton15.Width = 40
                    .ScannerButton15.Height = 20
                    .ScannerButton15.Style = 1
                    .ScannerButton15.Text = "5"

                    .ScannerButton16.Left = 173
                    .ScannerButton16.Top = 84
                    .ScannerButton16.Width = 40
                    .ScannerButton16.Height = 20
                    .ScannerButton16.Style = 1
                    .ScannerButton16.Text = "8"

                    .ScannerButton17.Left = 173
                    .ScannerButton17.Top = 120
                    .ScannerButton17.Width = 40
                    .ScannerButton17.Height = 20
                    .ScannerButton17.Style = 1
                    .ScannerButton17.Text = "0"

                    .ScannerButton18.Left = 173
                    .ScannerButton18.Top = 154
                    .ScannerButton18.Width = 40
                    .ScannerButton18.Height = 20
                    .ScannerButton18.Style = 1
                    ' Middle column bottom row, matching PRI in the BC780XLT layout.
                    .ScannerButton18.Text = "PRI"

                    .ScannerButton19.Left = 218
                    .ScannerButton19.Top = 12
                    .ScannerButton19.Width = 40
                    .ScannerButton19.Height = 20
                    .ScannerButton19.Style = 1
                    .ScannerButton19.Text = "3"

                    .ScannerButton20.Left = 218
                    .ScannerButton20.Top = 48
                    .ScannerButton20.Width = 40
                    .ScannerButton20.Height = 20
                    .ScannerButton20.Style = 1
                    .ScannerButton20.Text = "6"

                    .ScannerButton21.Left = 218
                    .ScannerButton21.Top = 84
                    .ScannerButton21.Width = 40
                    .ScannerButton21.Height = 20
                    .ScannerButton21.Style = 1
                    .ScannerButton21.Text = "9"

                    .ScannerButton22.Left = 218
                    .ScannerButton22.Top = 120
                    .ScannerButton22.Width = 40
                    .ScannerButton22.Height = 20
                    .ScannerButton22.Style = 1
                    .ScannerButton22.Text = "E"

                    .ScannerButton23.Left = 218
                    .ScannerButton23.Top = 154
                    .ScannerButton23.Width = 40
                    .ScannerButton23.Height = 20
                    .ScannerButton23.Style = 1
                    ' Paint draws "MUTE" at (224, 143) just above this key.
                    .ScannerButton23.Text = "TRNF"
            End Select

            'show the control
            .Visible = True
        End With
    End Sub

End Class
