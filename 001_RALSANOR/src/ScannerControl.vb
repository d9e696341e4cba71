' Builds a small owned scanner-control window that can collapse to a single toggle box or expand
' to a full panel, and turns its buttons, combo boxes and pop-up lists into commands for the
' connected radio. Load picks the panel and height from ScannerClass, then fills the mode list
' (MyListBox1) and, for some radio types, the numbered jump list (MyListBox3) from _RadioType. The
' shortcut list (MyListBox2) is created for every type. Each user action, whether a direct
' frequency, number tag, jump entry, mode or shortcut, ends in ScannerControl_ABCButtonClick. Its
' type code, 1 to 4, picks between sending key sequences or commands through KEYtxPoll or fMain
' and running a shortcut. The toggle box is hit-tested through _Region, which SetPosSize rebuilds
' whenever the window collapses or expands. With Option Compare Text, string =, <> and Select Case
' comparisons ignore case, but StartsWith and Contains calls do not.
Option Compare Text

Imports System.Drawing.Drawing2D
Imports System.Text
Imports System.Windows.Forms.VisualStyles

Public Class ScannerControl

    ''' <summary>
    ''' Base width of the toggle box at the top right. Label1's width and the box rectangle are both
    ''' derived from it: with a full width of 120, Label1 ends at 120 - 16 - 3 = 101, which is where
    ''' the box starts.
    ''' </summary>
    Private Const CONTROLBOXSIZE As Integer = 16
    ''' <summary>
    ''' Vertical gap added below a check box when placing a pop-up list box or the number-tag
    ''' dialog.
    ''' </summary>
    Private Const OFFSETY As Integer = 6
    ''' <summary>
    ''' Full-panel size chosen in Load. SetPosSize restores Width and Height from these values when
    ''' expanding, and uses _Width to shift Left in both directions.
    ''' </summary>
    Private _Width As Integer
    Private _Height As Integer
    ''' <summary>
    ''' Bounds of the toggle box. Paint draws relative to it, and it is rebuilt in SetPosSize for
    ''' each style.
    ''' </summary>
    Private _Rectangle As Rectangle
    ''' <summary>
    ''' Hit-test region built from _Rectangle. The mouse handlers test the cursor against it, and
    ''' the same region is what gets invalidated and repainted. SetPosSize disposes it before
    ''' replacing it, and the Disposed handler releases it.
    ''' </summary>
    Private _Region As Region
    ''' <summary>
    ''' True while the cursor is over the toggle box. Paint uses it to choose the hover fill and
    ''' border.
    ''' </summary>
    Private _MouseOverRegion As Boolean
    ''' <summary>
    ''' False means the window is collapsed to the toggle box. True means the full panel is shown.
    ''' It is flipped by a click on the box or set through the FullStyle property.
    ''' </summary>
    Private _FullStyle As Boolean = False
    ''' <summary>
    ''' Cursor position inside Label1 at mouse down. Label1_MouseMove uses it as the anchor for
    ''' dragging the window.
    ''' </summary>
    Private _CurrX As Single
    Private _CurrY As Single
    ''' <summary>
    ''' Text of ComboBoxBC2 captured when its drop-down opens, so that DropDownClosed can tell
    ''' whether the user is switching away from "Off".
    ''' </summary>
    Private _TempComboBoxText As String = String.Empty

    ''' <summary>
    ''' Pop-up lists. MyListBox1 holds modes, MyListBox2 holds shortcuts and MyListBox3 holds jump
    ''' entries. MyListBox1 and MyListBox3 are created only for some radio types, so every use
    ''' checks for Nothing. WithEvents attaches the KeyDown, MouseDoubleClick and DrawItem handlers
    ''' below when an instance is assigned.
    ''' </summary>
    Public WithEvents MyListBox1 As MyListBox
    Public WithEvents MyListBox2 As MyListBox
    Public WithEvents MyListBox3 As MyListBox

    Public Sub New()
        InitializeComponent()
        ' The control paints its own header and toggle box. Double buffering with all painting in
        ' WM_PAINT keeps the frequent repaints from mouse movement flicker-free. ResizeRedraw
        ' repaints the whole window after SetPosSize changes its size.
        SetStyle(ControlStyles.UserPaint Or
                 ControlStyles.ResizeRedraw Or
                 ControlStyles.AllPaintingInWmPaint Or
                 ControlStyles.OptimizedDoubleBuffer, True)
        UpdateStyles()
    End Sub

    ''' <summary>
    ''' Sizes the window, lays out the header and panels, builds the per-radio-type lists and
    ''' controls, then loads the saved resume settings, the recent frequencies and the hotkey state
    ''' into the controls.
    ''' </summary>
    Private Sub ScannerControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'scanner types:
        'Class 1 - BR330T - VR
        'Class 2 - HomePatrol-1 BCD436HP BCD536HP
        'Class 3 - BCT15 100K BR330T BCD396T BCD996T BC346XT
        'Class 4 - BCT15X BCD325P2 BCD396XT BCD996XT BCD996P2
        'Class 5 - BCD160DN BCD260DN UBCD160DN UBCD260DN
        'Class 6 - SDS100 SDS150 SDS200 SDS100E SDS200E SDS150
        'Class 7 - UBCD3600XLT UBCD436PT UBCD536PT
        'Class 8 - BC125AT UBC125XLT UBC126AT

        If ScannerClass = 1 Then
            ' Class 1 uses the short PanelA layout at 120 x 106. Every other class uses PanelBC at
            ' 120 x 352.
            PanelA.Visible = True
            PanelBC.Visible = False
            _Width = 120
            _Height = 106
        Else
            PanelA.Visible = False
            PanelBC.Visible = True
            _Width = 120
            _Height = 352
        End If

        Me.Size = New Size(_Width, _Height)

        Label1.Left = 1
        Label1.Top = 2
        ' Label1 stops before the toggle box: with a width of 120 it is 120 - 16 - 3 = 101 pixels
        ' wide, spanning x = 1 to 102.
        Label1.Width = Me.Width - CONTROLBOXSIZE - 3
        Label1.Height = 18

        ' PanelBC fills the area below the 20-pixel header (Label1.Bottom = 2 + 18) with a 1-pixel
        ' margin. For the tall layout that gives 118 x (352 - 20 - 1) = 118 x 331.
        PanelBC.Location = New Point(1, Label1.Bottom)
        PanelBC.Size = New Size(Me.Width - 2, Me.Height - Label1.Bottom - 1)
        ' PanelA takes the same bounds, so whichever panel is visible occupies the same area.
        PanelA.Location = PanelBC.Location
        PanelA.Size = PanelBC.Size

        ' First toggle-box rectangle, 18 x 18 at x = 101. SetPosSize later replaces it with a
        ' 20-pixel-high one.
        _Rectangle = New Rectangle(Me.Width - CONTROLBOXSIZE - 3, 1, 18, 18)
        _Region = New Region(_Rectangle)

        ' Lines LabelBC1, LabelBC2 and LabelBC3 up with ComboBoxBC1's column.
        LabelBC1.Left = ComboBoxBC1.Left
        LabelBC1.Width = ComboBoxBC1.Width
        LabelBC2.Left = LabelBC1.Left
        LabelBC3.Left = LabelBC1.Left
        LabelBC2.Width = LabelBC1.Width
        LabelBC3.Width = LabelBC1.Width

        ' Chooses the mode list and which optional controls to show from the radio type. A type
        ' that matches no case leaves MyListBox1 and MyListBox3 as Nothing, so their check boxes
        ' do nothing.
        Select Case _RadioType
            Case RadioType.BR330T
                LabelBC2.Visible = False
                ButtonBC3.Visible = False
                CheckBoxBC1.Visible = False
                CheckBoxBC4.Visible = False
            Case RadioType.BCD396T
                MyListBox1 = New MyListBox(Me, DrawMode.Normal, NameOf(MyListBox1), False)
                ' Each entry's text must match a case in MyListBox1_Selection, ignoring case, or
                ' choosing it sends nothing. CheckBoxBC1_CheckedChanged may rewrite the "Service
                ' List" entries with names when the list opens.
                MyListBox1.Items.AddRange(New String() {
                    "Scan",
                    "Service Search - Public Safety",
                    "Service Search - News",
                    "Service Search - HAM",
                    "Service Search - Marine",
                    "Service Search - Railroad",
                    "Service Search - Air",
                    "Service Search - CB",
                    "Service Search - FRS / GMRS",
                    "Service Search - Racing",
                    "Service Search - FM",
                    "Service Search - Special",
                    "Custom Search",
                    "Close Call Only",
                    "Weather Scan - Normal",
                    "Weather Scan - SAME 1",
                    "Weather Scan - SAME 2",
                    "Weather Scan - SAME 3",
                    "Weather Scan - SAME 4",
                    "Weather Scan - SAME 5",
                    "Weather Scan - All FIPS",
                    "Fire Tone-Out"})
                LabelBC2.Visible = False
                ButtonBC3.Visible = False
                CheckBoxBC4.Visible = False
            Case RadioType.BCT15, RadioType.BCD996T
                MyListBox1 = New MyListBox(Me, DrawMode.Normal, NameOf(MyListBox1), False)
                MyListBox1.Items.AddRange(New String() {
                    "Scan",
                    "Service Search - Public Safety",
                    "Service Search - News",
                    "Service Search - HAM",
                    "Service Search - Marine",
                    "Service Search - Railroad",
                    "Service Search - Air",
                    "Service Search - CB",
                    "Service Search - FRS / GMRS",
                    "Service Search - Racing",
                    "Service Search - FM",
                    "Service Search - Special",
                    "Service Search - Military",
                    "Custom Search",
                    "Close Call Only",
                    "Weather Scan - Normal",
                    "Weather Scan - SAME 1",
                    "Weather Scan - SAME 2",
                    "Weather Scan - SAME 3",
                    "Weather Scan - SAME 4",
                    "Weather Scan - SAME 5",
                    "Weather Scan - All FIPS",
                    "Fire Tone-Out"})
                LabelBC2.Visible = False
                ButtonBC3.Visible = False
                CheckBoxBC4.Visible = False
            Case RadioType.BC346XT, RadioType.BC346XTC
                MyListBox1 = New MyListBox(Me, DrawMode.Normal, NameOf(MyListBox1), False)
                MyListBox1.Items.AddRange(New String() {
                    "Scan",
                    "Service Search - Public Safety",
                    "Service Search - News",
                    "Service Search - HAM",
                    "Service Search - Marine",
                    "Service Search - Railroad",
                    "Service Search - Air",
                    "Service Search - CB",
                    "Service Search - FRS / GMRS / MURS",
                    "Service Search - Racing",
                    "Service Search - FM",
                    "Service Search - Special",
                    "Custom Search",
                    "Close Call Only",
                    "Weather Scan - Normal",
                    "Weather Scan - SAME 1",
                    "Weather Scan - SAME 2",
                    "Weather Scan - SAME 3",
                    "Weather Scan - SAME 4",
                    "Weather Scan - SAME 5",
                    "Weather Scan - All FIPS",
                    "Fire Tone-Out"})
                LabelBC2.Visible = True
                ButtonBC3.Visible = True
                CheckBoxBC4.Visible = False
            Case RadioType.BCT15X, RadioType.BCD325P2, RadioType.BCD396XT, RadioType.BCD996XT, RadioType.BCD996P2
                MyListBox1 = New MyListBox(Me, DrawMode.Normal, NameOf(MyListBox1), False)
                MyListBox1.Items.AddRange(New String() {
                    "Scan",
                    "Service Search - Public Safety",
                    "Service Search - News",
                    "Service Search - HAM",
                    "Service Search - Marine",
                    "Service Search - Railroad",
                    "Service Search - Air",
                    "Service Search - CB",
                    "Service Search - FRS / GMRS / MURS",
                    "Service Search - Racing",
                    "Service Search - FM",
                    "Service Search - Special",
                    "Service Search - Military",
                    "Custom Search",
                    "Close Call Only",
                    "Weather Scan - Normal",
                    "Weather Scan - SAME 1",
                    "Weather Scan - SAME 2",
                    "Weather Scan - SAME 3",
                    "Weather Scan - SAME 4",
                    "Weather Scan - SAME 5",
                    "Weather Scan - All FIPS",
                    "Fire Tone-Out"})
                LabelBC2.Visible = True
                ButtonBC3.Visible = True
                CheckBoxBC4.Visible = False
            Case RadioType.BCD436HP, RadioType.BCD536HP, RadioType.UBCD3600XLT, RadioType.UBCD436PT, RadioType.UBCD536PT
                MyListBox1 = New MyListBox(Me, DrawMode.Normal, NameOf(MyListBox1), False)
                MyListBox1.Items.AddRange(New String() {
                    "Scan",
                    "Custom Search",
                    "Quick Search",
                    "Close Call Only",
                    "Weather Scan - Normal",
                    "Fire Tone-Out"})
                LabelBC2.Visible = True
                ButtonBC3.Visible = True
                CheckBoxBC4.Visible = False
            Case RadioType.SDS100, RadioType.SDS150, RadioType.SDS200, RadioType.SDS100E, RadioType.SDS200E, RadioType.USDS100
                MyListBox1 = New MyListBox(Me, DrawMode.Normal, NameOf(MyListBox1), False)
                MyListBox1.Items.AddRange(New String() {
                    "Scan",
                    "Custom Search",
                    "Quick Search",
                    "Close Call Only",
                    "Weather Scan - Normal",
                    "Fire Tone-Out",
                    "Waterfall"})
                LabelBC2.Visible = True
                ButtonBC3.Visible = True
                CheckBoxBC4.Visible = False
            Case RadioType.BCD160DN, RadioType.BCD260DN, RadioType.UBCD160DN, RadioType.UBCD260DN
                MyListBox1 = New MyListBox(Me, DrawMode.Normal, NameOf(MyListBox1), False)
                MyListBox1.Items.AddRange(New String() {
                    "Scan",
                    "Service List 1",
                    "Service List 2",
                    "Service List 3",
                    "Service List 4",
                    "Service List 5",
                    "Service List 6",
                    "Service List 7",
                    "Service List 8",
                    "Service List 9",
                    "Service List 10",
                    "Service List 11",
                    "Service List 12",
                    "Service List 13",
                    "Service List 14",
                    "Custom Search",
                    "Weather Scan - Normal",
                    "Weather Scan - SAME 1",
                    "Weather Scan - SAME 2",
                    "Weather Scan - SAME 3",
                    "Weather Scan - SAME 4",
                    "Weather Scan - SAME 5",
                    "Weather Scan - All FIPS",
                    "Fire Tone-Out"})
                ' Jump list of 1000 numbered entries, each padded to 30 characters. The padding
                ' widens the list measured by SetWidthListBox. CheckBoxBC4_CheckedChanged rewrites
                ' the entries with names each time the list opens.
                MyListBox3 = New MyListBox(Me, DrawMode.Normal, NameOf(MyListBox3), False)
                For i As Integer = 1 To 1000
                    MyListBox3.Items.Add(i.ToString.PadRight(30, " "c))
                Next

                LabelBC2.Visible = True
                ' Here LabelBC2 labels the jump-list check box instead of the number-tag button.
                LabelBC2.Text = "Jump to"

                ButtonBC3.Visible = False
                CheckBoxBC4.Visible = True
                ' CheckBoxBC4 takes the place of the hidden ButtonBC3, so the jump list opens from
                ' the same spot.
                CheckBoxBC4.Location = ButtonBC3.Location
            Case RadioType.BC125AT, RadioType.UBC125XLT, RadioType.UBC126AT
                MyListBox1 = New MyListBox(Me, DrawMode.Normal, NameOf(MyListBox1), False)
                MyListBox1.Items.AddRange(New String() {
                    "Scan",
                    "Service Search",
                    "Custom Search",
                    "Close Call Only",
                    "Weather Scan"})

                MyListBox3 = New MyListBox(Me, DrawMode.Normal, NameOf(MyListBox3), False)
                ' Same jump list as above, but with 500 entries for this group of radio types.
                For i As Integer = 1 To 500
                    MyListBox3.Items.Add(i.ToString.PadRight(30, " "c))
                Next

                LabelBC2.Visible = True
                LabelBC2.Text = "Jump to"

                ButtonBC3.Visible = False
                CheckBoxBC4.Visible = True
                CheckBoxBC4.Location = ButtonBC3.Location
        End Select

        ' Setting Checked raises CheckBoxBC1_CheckedChanged, which hides the mode list if it
        ' exists, so Load starts with the list closed.
        CheckBoxBC1.Checked = False
        ' Setting Text on a combo box selects the item that matches it exactly. If the saved value
        ' matches no item, SelectedIndex stays -1, so the first item is selected and "Off" is
        ' stored instead.
        ComboBoxBC2.Text = ResumeScanningTime
        If ComboBoxBC2.SelectedIndex = -1 Then
            ComboBoxBC2.SelectedIndex = 0
            ResumeScanningTime = "Off"
        End If

        ' Values 0, 1 and 2 mirror RadioButtonBC123_Click. Any other value leaves all three
        ' buttons unchecked.
        Select Case ResumeScanningLockout
            Case 0
                RadioButtonBC1.Checked = True
            Case 1
                RadioButtonBC2.Checked = True
            Case 2
                RadioButtonBC3.Checked = True
        End Select

        ' Loads the saved recent direct frequencies and selects the most recent one, which
        ' ButtonBC1_Click keeps at index 0.
        ComboBoxBC1.Items.AddRange(DirectFrequencies.ToArray)
        If ComboBoxBC1.Items.Count > 0 Then
            ComboBoxBC1.SelectedIndex = 0
        End If

        'max length of frequency
        Select Case ScannerClass
            ' Sets the frequency length limit for classes 2 and 5 (9 characters) and classes 3 and
            ' 4 (10 characters). Other classes keep the designer setting. These are the same class
            ' groups that ButtonBC1_Click uses to choose a formatter.
            Case 2, 5 'BC436HP BC536HP SDS100 SDS150 SDS200 UBCD3600XLT BCD160DN
                ComboBoxBC1.MaxLength = 9
            Case 3, 4 'BCT15 100K BCD996T BC346XT BCT15x BCD325P2 BCD396XT BCD996XT BCD996P2
                ComboBoxBC1.MaxLength = 10
        End Select

        ' Only one hotkey check box is visible, depending on the panel. Setting Checked can raise
        ' CheckBoxA1_BC2_CheckStateChanged, which does nothing until ProgramFinishedLoading2 is
        ' set.
        If CheckBoxA1.Visible Then
            CheckBoxA1.Checked = HotkeysEnabled
        ElseIf CheckBoxBC2.Visible Then
            CheckBoxBC2.Checked = HotkeysEnabled
        End If

        ' The shortcut list is owner-drawn so that MyListBox2_DrawItem can colour each word. It is
        ' created for every radio type.
        MyListBox2 = New MyListBox(Me, DrawMode.OwnerDrawFixed, NameOf(MyListBox2), False)
        ' These run after MyListBox2 exists because their CheckedChanged handler uses MyListBox2
        ' without a Nothing check.
        CheckBoxA2.Checked = False
        CheckBoxBC3.Checked = False
    End Sub

    ''' <summary>
    ''' A click inside the toggle box flips between the collapsed and full styles. Collapsing also
    ''' unchecks every pop-up check box and hides the lists, so no list is left floating over the
    ''' collapsed window. The new style is then copied to ControlBoxFullStyle.
    ''' </summary>
    Private Sub ScannerControl_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        If _Region.IsVisible(e.X, e.Y) Then
            Me.Invalidate(_Region)
            Select Case _FullStyle
                Case False
                    _FullStyle = True
                Case True
                    _FullStyle = False
                    If MyListBox1 IsNot Nothing Then
                        CheckBoxBC1.Checked = False
                        MyListBox1.Visible = False
                    End If
                    If MyListBox2 IsNot Nothing Then
                        CheckBoxA2.Checked = False
                        CheckBoxBC3.Checked = False
                        MyListBox2.Visible = False
                    End If
                    If MyListBox3 IsNot Nothing Then
                        CheckBoxBC4.Checked = False
                        MyListBox3.Visible = False
                    End If
            End Select
            'does not work if put in FullStyle
            SetPosSize()
            ControlBoxFullStyle = _FullStyle
        End If
    End Sub

    ''' <summary>
    ''' Repaints the toggle box so the pressed look clears.
    ''' </summary>
    Private Sub ScannerControl_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseUp
        Me.Invalidate(_Region)
    End Sub

    ''' <summary>
    ''' Tracks whether the cursor is over the toggle box. The box is invalidated on every move so
    ''' the hover fill follows the cursor.
    ''' </summary>
    Private Sub ScannerControl_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        _MouseOverRegion = _Region.IsVisible(e.X, e.Y)
        Me.Invalidate(_Region)
    End Sub

    ''' <summary>
    ''' Clears the hover look when the cursor leaves the window.
    ''' </summary>
    Private Sub ScannerControl_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MouseLeave
        _MouseOverRegion = False
        Me.Invalidate(_Region)
    End Sub

    ''' <summary>
    ''' Collapsed style: a 20-pixel header strip, the toggle box outline (filled when hovered) and
    ''' the text "SC". Full style: the toggle box, the accent-coloured strip behind Label1 and an
    ''' anti-aliased X inside the box.
    ''' </summary>
    Private Sub ScannerControl_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim TextColor As Color = If(IsDarkMode = False, Color.FromArgb(0, 120, 215), DMColors.Background)
        ' Inner border inset from _Rectangle. For the full-style rectangle (101, 1, 18, 20) this
        ' gives (102, 2, 15, 17).
        Dim RectInner As New Rectangle(_Rectangle.X + 1, _Rectangle.Y + 1, _Rectangle.Width - 3, _Rectangle.Height - 3)
        Dim CrossDrawOffset As Integer

        Select Case _FullStyle
            Case False
                Using b As New SolidBrush(If(IsDarkMode = False, Color.White, DMColors.Background))
                    ' In collapsed style the window is 27 pixels wide, so this strip covers almost
                    ' all of it.
                    e.Graphics.FillRectangle(b, 1, 1, Me.Width - 2, 20)
                End Using
                'border
                If Not _MouseOverRegion Then
                    e.Graphics.DrawRectangle(Pens.Gray, RectInner)
                Else
                    Using b As New SolidBrush(If(IsDarkMode = False, Color.FromArgb(185, 209, 234), DMColors.ControlLight)), p As New Pen(TextColor)
                        e.Graphics.FillRegion(b, _Region)
                        e.Graphics.DrawRectangle(p, RectInner)
                    End Using
                End If
                Using b As New SolidBrush(If(IsDarkMode = False, Color.Black, Color.White))
                    e.Graphics.DrawString("SC", Label1.Font, b, 2, 2)
                End Using

            Case True
                If Not _MouseOverRegion Then
                    Using b As New SolidBrush(If(IsDarkMode = False, Color.White, DMColors.Background)), p As New Pen(Color.FromArgb(70, 70, 70))
                        e.Graphics.FillRegion(b, _Region)
                        e.Graphics.DrawRectangle(p, RectInner)
                    End Using
                Else
                    Using b As New SolidBrush(If(IsDarkMode = False, Color.FromArgb(185, 209, 234), DMColors.ControlLight)), p As New Pen(TextColor)
                        e.Graphics.FillRegion(b, _Region)
                        e.Graphics.DrawRectangle(p, RectInner)
                    End Using
                End If

                Using b As New SolidBrush(TextColor)
                    ' The accent strip ends before the toggle box: 120 - 16 - 5 = 99 pixels wide
                    ' in the full layout.
                    e.Graphics.FillRectangle(b, 1, 1, Me.Width - CONTROLBOXSIZE - 5, 20) 'Fill behind the label
                End Using

                e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
                'offset from edge of CloseBox
                CrossDrawOffset = 2
                ' With the full-style rectangle (101, 1, 18, 20): X1 = 101 + 3 + 2 = 106, Y1 = 1 +
                ' 2 + 2 = 5, X2 = 101 + 3 + 18 - 7 - 2 = 113 and Y2 = 1 + 2 + 20 - 7 - 2 = 14. The
                ' two lines run from (106, 5) to (113, 14) and from (106, 14) to (113, 5).
                Dim X1 As Integer = _Rectangle.Left + 3 + CrossDrawOffset
                Dim Y1 As Integer = _Rectangle.Top + 2 + CrossDrawOffset
                Dim X2 As Integer = _Rectangle.Left + 3 + _Rectangle.Width - 7 - CrossDrawOffset
                Dim Y2 As Integer = _Rectangle.Top + 2 + _Rectangle.Height - 7 - CrossDrawOffset
                Using p As New Pen(If(IsDarkMode = False, Color.Black, Color.White))
                    e.Graphics.DrawLine(p, New Point(X1, Y1), New Point(X2, Y2))
                    e.Graphics.DrawLine(p, New Point(X1, Y2), New Point(X2, Y1))
                End Using
        End Select

    End Sub

    ''' <summary>
    ''' Docks the window at the owner's top-right corner when it is dropped within 25 pixels of that
    ''' spot, and otherwise records that the user placed it. The spot is the owner's right edge and
    ''' the top of its client area, below the title bar and, for the main form, below the menu
    ''' strip.
    ''' </summary>
    Private Sub ScannerControl_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Move
        Const Delta As Integer = 25
        Dim XBCOMid As Integer
        Dim YBCORight As Integer

        ' Ignores moves until loading is finished, so positioning during start-up is not treated
        ' as a user move.
        If Not ProgramFinishedLoading2 Then
            Exit Sub
        End If

        ' Any run-time error in the statements below is skipped, and execution continues with the
        ' next statement.
        On Error Resume Next

        XBCOMid = Me.Left + Me.Width
        YBCORight = Me.Top

        Dim XFMainRight As Integer = 0
        Dim YFMainBottom As Integer = 0
        ' The owner is identified by its Name. With no owner, or an owner of another kind, both
        ' reference values stay 0.
        If Me.Owner IsNot Nothing AndAlso Me.Owner.Name = NameOf(FrmMain) Then
            XFMainRight = fMain.Left + fMain.Width
            YFMainBottom = fMain.Top + fMain.MainMenuStrip.Height + (fMain.Height - fMain.ClientSize.Height)
        ElseIf Me.Owner IsNot Nothing AndAlso Me.Owner.Name = NameOf(FrmVirtualScanner) Then
            XFMainRight = FrmVirtualScanner1.Left + FrmVirtualScanner1.Width
            YFMainBottom = FrmVirtualScanner1.Top + (FrmVirtualScanner1.Height - FrmVirtualScanner1.ClientSize.Height)
        ElseIf Me.Owner IsNot Nothing AndAlso Me.Owner.Name = NameOf(FrmVirtualScannerSizable) Then
            XFMainRight = FrmVirtualScannerSizable1.Left + FrmVirtualScannerSizable1.Width
            YFMainBottom = FrmVirtualScannerSizable1.Top + (FrmVirtualScannerSizable1.Height - FrmVirtualScannerSizable1.ClientSize.Height)
        End If

        Dim TooFarLeft As Boolean
        Dim TooFarAbove As Boolean

        ' Cleared first, so the flag is True only when this move did not snap.
        ScannerControl_ABC_UserMoved = False

        ' Example: the owner's right edge is at 800 and its client top at 100, and the window
        ' (width 120) is moved so its right edge is at 810 and its top at 110. Both differences
        ' are under 25, so Left becomes 800 - 120 - 8 = 672 and Top becomes 93. Setting Left and
        ' Top raises Move again. That second pass sees 792 and 93, which are still inside the
        ' window, and computes the same position, so the snapping settles.
        If XBCOMid - Delta < XFMainRight AndAlso XBCOMid + Delta > XFMainRight Then TooFarLeft = True
        If YBCORight - Delta < YFMainBottom AndAlso YBCORight + Delta > YFMainBottom Then TooFarAbove = True
        If TooFarLeft AndAlso TooFarAbove Then
            Me.Left = XFMainRight - Me.Width - 8
            Me.Top = YFMainBottom - 7
        Else
            ScannerControl_ABC_UserMoved = True
        End If
    End Sub

    ''' <summary>
    ''' Escape closes every pop-up list that exists and unchecks the check box that opened it.
    ''' </summary>
    Private Sub ScannerControl_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            If MyListBox1 IsNot Nothing Then
                CheckBoxBC1.Checked = False
                MyListBox1.Visible = False
            End If
            If MyListBox2 IsNot Nothing Then
                CheckBoxA2.Checked = False
                CheckBoxBC3.Checked = False
                MyListBox2.Visible = False
            End If
            If MyListBox3 IsNot Nothing Then
                CheckBoxBC4.Checked = False
                MyListBox3.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Releases the hit-test region and the pop-up lists created in Load and sets them to Nothing.
    ''' </summary>
    Private Sub ScannerControl_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        If _Region IsNot Nothing Then
            _Region.Dispose()
            _Region = Nothing
        End If
        If MyListBox1 IsNot Nothing Then
            MyListBox1.Dispose()
            MyListBox1 = Nothing
        End If
        If MyListBox2 IsNot Nothing Then
            MyListBox2.Dispose()
            MyListBox2 = Nothing
        End If
        If MyListBox3 IsNot Nothing Then
            MyListBox3.Dispose()
            MyListBox3 = Nothing
        End If
    End Sub

    Private Sub Label1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseDown
        ' Remembers where inside Label1 the drag started.
        _CurrX = e.X
        _CurrY = e.Y
    End Sub

    ''' <summary>
    ''' While the left button is held, the window moves by the distance from the grab point. Label1
    ''' moves with the window, so each event only adds the latest offset.
    ''' </summary>
    Private Sub Label1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Label1.MouseMove
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            Me.Left += CInt(e.X - _CurrX)
            Me.Top += CInt(e.Y - _CurrY)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the layout for the current _FullStyle. Collapsing hides both panels and Label1 and
    ''' narrows the window to 16 + 8 + 3 = 27 by 20, moving Left right by 120 - 24 - 2 = 94.
    ''' Expanding restores _Width x _Height, moving Left left by 120 - 16 - 2 = 102 and showing the
    ''' panel that matches ScannerClass. The toggle-box rectangle and region are then rebuilt, and
    ''' fMain is asked to position the window.
    ''' </summary>
    Private Sub SetPosSize()
        PanelA.Visible = False
        PanelBC.Visible = False
        Dim tWidth As Integer = CONTROLBOXSIZE + 8
        Select Case _FullStyle
            Case False
                tWidth = CONTROLBOXSIZE + 8
                Label1.Visible = False
                Me.Left += _Width - tWidth - 2
                Me.Width = tWidth + 2 + 1
                Me.Height = 20
            Case True
                tWidth = CONTROLBOXSIZE
                Label1.Visible = True
                If ScannerClass = 1 Then
                    PanelA.Visible = True
                Else
                    PanelBC.Visible = True
                End If
                Me.Left -= _Width - tWidth - 2
                Me.Width = _Width
                Me.Height = _Height
        End Select

        ' The collapsed style gives Rectangle(0, 1, 26, 20). The full style with width 120 gives
        ' Rectangle(101, 1, 18, 20).
        _Rectangle = New Rectangle(Me.Width - tWidth - 3, 1, tWidth + 2, 20)
        ' The old region is disposed before it is replaced, so each rebuild holds only one region.
        If _Region IsNot Nothing Then _Region.Dispose()
        _Region = New Region(_Rectangle)

        ' Cleared before fMain places the window, so that placement is not counted as a user move.
        ScannerControl_ABC_UserMoved = False
        fMain.SetScannerControl_ABC_Location()
    End Sub

    ''' <summary>
    ''' Setting the property always runs SetPosSize, even when the value does not change.
    ''' </summary>
    Public Property FullStyle() As Boolean
        Get
            Return _FullStyle
        End Get
        Set(ByVal Value As Boolean)
            _FullStyle = Value
            SetPosSize()
        End Set
    End Property

    ''' <summary>
    ''' Sends the typed direct frequency, then keeps the combo box as a most-recent-first list of at
    ''' most 10 entries. First the text is formatted for classes 2 and 5 or classes 3 and 4, then
    ''' checked for being numeric, in range and non-zero.
    ''' </summary>
    Private Sub ButtonBC1_Click(sender As Object, e As EventArgs) Handles ButtonBC1.Click
        Select Case ScannerClass
            Case 2, 5 'BC436HP BC536HP SDS100 SDS150 SDS200 UBCD3600XLT BCD160DN
                ComboBoxBC1.Text = FormatFreq1(ComboBoxBC1.Text)
            Case 3, 4 'BCT15 100K BCD996T BC346XT BCT15x BCD325P2 BCD396XT BCD996XT BCD996P2
                ComboBoxBC1.Text = FormatFreq3(ComboBoxBC1.Text)
        End Select

        ' CSng runs only when the text has already passed the numeric and range checks, because
        ' OrElse stops as soon as the left side is True.
        If Not (IsNumericStr(ComboBoxBC1.Text) AndAlso ValidateFrequency(ComboBoxBC1.Text)) OrElse CSng(ComboBoxBC1.Text) = 0 Then
            Common_PS_RF.Message(Me, MessageFrequencyRange(), False)
            ComboBoxBC1.Focus()
            ComboBoxBC1.SelectionLength = 0
        Else
            ' ScannerControl_ABCButtonClick receives its own copy of the text, so its reformatting
            ' does not change ComboBoxBC1.Text.
            ScannerControl_ABCButtonClick(1, ComboBoxBC1.Text)
            Dim NewText As String = ComboBoxBC1.Text
            If NewText <> String.Empty Then
                ' Moves an existing entry to the top instead of duplicating it. For example, with
                ' [145.0, 155.0, 160.0], sending 155.0 gives [155.0, 145.0, 160.0].
                ' FindStringExact ignores case.
                Dim index As Integer = ComboBoxBC1.FindStringExact(NewText)
                If index > -1 Then
                    ComboBoxBC1.Items.RemoveAt(index)
                End If
                ComboBoxBC1.Items.Insert(0, NewText)
                ComboBoxBC1.SelectedIndex = 0
            End If
            ' Insertion adds only one item, so removing a single entry from the end keeps the list
            ' at 10 or fewer.
            If ComboBoxBC1.Items.Count > 10 Then
                ComboBoxBC1.Items.RemoveAt(ComboBoxBC1.Items.Count - 1)
            End If
            ' Rewrites the shared recent list in the combo box's order, which Load reloads next
            ' time.
            DirectFrequencies.Clear()
            For n As Integer = 0 To ComboBoxBC1.Items.Count - 1
                DirectFrequencies.Add(ComboBoxBC1.Items(n).ToString)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides the mode list to match CheckBoxBC1. On show, the jump list is closed, the
    ''' service-list names are refreshed, and the list is placed under the check box, aligned to the
    ''' panel's right edge.
    ''' </summary>
    Private Sub CheckBoxBC1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxBC1.CheckedChanged
        If MyListBox1 Is Nothing Then
            Exit Sub
        End If

        Dim Top As Integer
        Dim Left As Integer
        Dim Height As Integer
        Dim Width As Integer

        MyListBox1.Visible = CheckBoxBC1.Checked

        If MyListBox1.Visible Then

            If MyListBox3 IsNot Nothing Then
                CheckBoxBC4.Checked = False
                MyListBox3.Visible = False
            End If

            Select Case _RadioType
                Case RadioType.BCD160DN, RadioType.BCD260DN, RadioType.UBCD160DN, RadioType.UBCD260DN,
                     RadioType.BC125AT, RadioType.UBC125XLT, RadioType.UBC126AT
                    ' m counts only the "Service List" entries, so the k-th such entry takes row k
                    ' - 1 of the service-list grid. For example, "Service List 3" with "Fire" in
                    ' row 2, cell 1, becomes "Service List 3 - Fire". Entries beyond the grid's
                    ' row count keep their current text. Without DynDB_D the plain numbered text
                    ' is restored.
                    Dim m As Integer = 0
                    For n As Integer = 0 To MyListBox1.Items.Count - 1
                        Dim TempString As String = MyListBox1.Items(n).ToString
                        If TempString.StartsWith("Service List ") Then
                            'see if the name of ServiceList changed
                            If DynDB_D Is Nothing Then
                                MyListBox1.Items(n) = "Service List " & (m + 1).ToString
                            Else
                                If m < DynDB_D.DataGridViewServiceList.Rows.Count Then
                                    MyListBox1.Items(n) = "Service List " & (m + 1).ToString & " - " & DynDB_D.DataGridViewServiceList.Rows(m).Cells(1).Value.ToString
                                End If
                            End If
                            m += 1
                        End If
                    Next
            End Select

            MyListBox1.BringToFront()
            MyListBox1.Focus()

            ' No item is preselected, so Enter without choosing an item reaches
            ' MyListBox1_Selection with empty text and sends nothing.
            MyListBox1.SelectedIndex = -1

            ' The list sits OFFSETY below the check box. Its height is cut to fit the screen by
            ' GetHeightListBox, and it is as wide as its longest entry, ending one pixel past
            ' PanelBC's right edge.
            Top = PanelBC.Top + CheckBoxBC1.Bottom + OFFSETY
            Height = GetHeightListBox(MyListBox1, Top)
            Width = SetWidthListBox(MyListBox1)
            Left = PanelBC.Right - Width + 1
            MyListBox1.Location = New Point(Left, Top)
            MyListBox1.Size = New Size(Width, Height)
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides the jump list to match CheckBoxBC4. On show, the mode list is closed, every
    ''' entry is renamed from the conventional-frequency table, and the list is placed like the mode
    ''' list.
    ''' </summary>
    Private Sub CheckBoxBC4_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxBC4.CheckedChanged
        If MyListBox3 Is Nothing Then
            Exit Sub
        End If

        Dim Top As Integer
        Dim Left As Integer
        Dim Height As Integer
        Dim Width As Integer

        MyListBox3.Visible = CheckBoxBC4.Checked

        If MyListBox3.Visible Then
            If MyListBox1 IsNot Nothing Then
                CheckBoxBC1.Checked = False
                MyListBox1.Visible = False
            End If
            ' Entry n becomes "n+1 - NAME" from row n of DtConvFreqs, for example "7 - Dispatch".
            ' Entries past the table's rows keep their current text. Without DynDB_D every entry
            ' goes back to its padded number.
            For n As Integer = 0 To MyListBox3.Items.Count - 1
                Dim TempString As String = MyListBox3.Items(n).ToString
                If DynDB_D Is Nothing Then
                    MyListBox3.Items(n) = (n + 1).ToString.PadRight(30, " "c)
                Else
                    If n < DynDB_D.DtConvFreqs.Rows.Count Then
                        MyListBox3.Items(n) = (n + 1).ToString & " - " & DynDB_D.DtConvFreqs.Rows(n)("NAME").ToString.PadRight(30, " "c)
                    End If
                End If
            Next

            MyListBox3.BringToFront()
            MyListBox3.Focus()

            MyListBox3.SelectedIndex = -1

            Top = PanelBC.Top + CheckBoxBC4.Bottom + OFFSETY
            Height = GetHeightListBox(MyListBox3, Top)
            Width = SetWidthListBox(MyListBox3)
            Left = PanelBC.Right - Width + 1
            MyListBox3.Location = New Point(Left, Top)
            MyListBox3.Size = New Size(Width, Height)
        End If
    End Sub

    ''' <summary>
    ''' Opens the number-tag dialog next to the panel, then sends either the typed number tag or the
    ''' chosen favorites, system and channel as a jump (type 2). The sent text is kept in
    ''' NumberTagsList as a most-recent-first list of at most 10 entries.
    ''' </summary>
    Private Sub ButtonBC3_Click(sender As Object, e As EventArgs) Handles ButtonBC3.Click
        Dim p As New FrmNumberTag_BC
        ' The X works out to the panel's screen X + PanelBC.Width + 8 - p.Width, so the dialog's
        ' right edge sits 8 pixels past the panel's right edge. The Y works out to the panel's
        ' screen Y + PanelBC.Top + ButtonBC3.Bottom - 21 + 6.
        p.Location = New Point(Me.PanelBC.PointToScreen(Me.PanelBC.Location).X - Me.PanelBC.Left - p.Width + Me.PanelBC.Width + 8, Me.PanelBC.PointToScreen(Me.PanelBC.Location).Y + Me.ButtonBC3.Bottom - 21 + OFFSETY)
        p.ShowDialog(Me)
        If FrmVirtualScanner1 IsNot Nothing Then FrmVirtualScanner1.TopMost = False
        If FrmVirtualScannerSizable1 IsNot Nothing Then FrmVirtualScannerSizable1.TopMost = False

        Dim favorites As String = p.ComboBox1.Text
        Dim system As String = p.ComboBox2.Text
        Dim channel As String = p.ComboBox3.Text
        Dim numbertag As String = p.ComboBox4.Text
        ' The dialog's Tag carries the confirm flag. A Tag of Nothing converts to False, which
        ' counts as cancelled.
        Dim ok As Boolean = CBool(p.Tag)
        p.Dispose()
        p = Nothing

        If Not ok Then Exit Sub

        Dim InString As String = String.Empty
        ' A typed number tag takes precedence over the combo selections. Without a system nothing
        ' is sent. A selection that is all "None" is skipped; with Option Compare Text, that
        ' comparison ignores case.
        If numbertag <> String.Empty Then
            InString = numbertag
            ScannerControl_ABCButtonClick(2, ConditionNumerTags(numbertag))
        Else
            If favorites = String.Empty Then
                If system <> String.Empty Then
                    If system & "," & channel <> "None,None" Then
                        InString = "System = " & system & ", Channel = " & channel
                        ScannerControl_ABCButtonClick(2, ConditionNumerTags(InString))
                    End If
                End If
            Else
                If system <> String.Empty Then
                    If favorites & "," & system & "," & channel <> "None,None,None" Then
                        InString = "Favorites = " & favorites & ", System = " & system & ", Channel = " & channel
                        ScannerControl_ABCButtonClick(2, ConditionNumerTags(InString))
                    End If
                End If
            End If
        End If
        ' Moves a repeated entry to the front. The backward loop removes every index from 10
        ' upward, leaving 10 entries.
        If InString <> String.Empty Then
            If NumberTagsList.Contains(InString) Then NumberTagsList.Remove(InString)
            NumberTagsList.Insert(0, InString)
            For i As Integer = NumberTagsList.Count - 1 To 10 Step -1
                NumberTagsList.RemoveAt(i)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Escape closes the mode list. Enter sends the selected mode, as a double-click does.
    ''' </summary>
    Private Sub MyListBox1_KeyDown(sender As Object, e As KeyEventArgs) Handles MyListBox1.KeyDown
        If e.KeyCode = Keys.Escape Then
            CheckBoxBC1.Checked = False
            MyListBox1.Visible = False
        ElseIf e.KeyCode = Keys.Enter Then
            MyListBox1_Selection()
        End If
    End Sub

    Private Sub MyListBox1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles MyListBox1.MouseDoubleClick
        MyListBox1_Selection()
    End Sub

    ''' <summary>
    ''' Maps the visible mode text to the argument of a JPM command (type 3). Matching ignores case.
    ''' Service-list entries become "SVC_MODE," plus their number, so "Service List 3 - Fire" sends
    ''' "SVC_MODE,3". Text that matches nothing sends nothing.
    ''' </summary>
    Private Sub MyListBox1_Selection()

        Dim SearchMode As String = String.Empty

        Select Case MyListBox1.Text
            Case "Scan"
                SearchMode = "SCN_MODE"
            Case "Custom Search"
                SearchMode = "CTM_MODE"
            Case "Close Call Only"
                SearchMode = "CC_MODE"

            ' The entry "Weather Scan" on the short mode lists sends the same command as "Weather
            ' Scan - Normal".
            Case "Weather Scan - Normal", "Weather Scan"
                SearchMode = "WX_MODE,NORMAL"
            Case "Weather Scan - SAME 1"
                SearchMode = "WX_MODE,SAME_1"
            Case "Weather Scan - SAME 2"
                SearchMode = "WX_MODE,SAME_2"
            Case "Weather Scan - SAME 3"
                SearchMode = "WX_MODE,SAME_3"
            Case "Weather Scan - SAME 4"
                SearchMode = "WX_MODE,SAME_4"
            Case "Weather Scan - SAME 5"
                SearchMode = "WX_MODE,SAME_5"
            Case "Weather Scan - All FIPS"
                SearchMode = "WX_MODE,ALL_FIPS"

            Case "Fire Tone-Out"
                SearchMode = "FTO_MODE"

            Case "Service Search - Public Safety"
                SearchMode = "SVC_MODE,PublicSafety"
            Case "Service Search - News"
                SearchMode = "SVC_MODE,News"
            Case "Service Search - HAM"
                SearchMode = "SVC_MODE,HAM"
            Case "Service Search - Marine"
                SearchMode = "SVC_MODE,Marine"
            Case "Service Search - Railroad"
                SearchMode = "SVC_MODE,Railroad"
            Case "Service Search - Air"
                SearchMode = "SVC_MODE,Air"
            Case "Service Search - CB"
                SearchMode = "SVC_MODE,CB"
            Case "Service Search - FRS / GMRS"
                SearchMode = "SVC_MODE,FRS/GMRS"
            Case "Service Search - FRS / GMRS / MURS"
                SearchMode = "SVC_MODE,FRS/GMRS/MURS"
            Case "Service Search - Racing"
                SearchMode = "SVC_MODE,Racing"
            Case "Service Search - FM"
                SearchMode = "SVC_MODE,FM"
            Case "Service Search - Special"
                SearchMode = "SVC_MODE,Special"
            Case "Service Search - Military"
                SearchMode = "SVC_MODE,Military"

            Case "Service Search"
                SearchMode = "SVC_MODE"

            Case "Quick Search"
                SearchMode = "QSH_MODE"

            Case "Waterfall"
                SearchMode = "WF_MODE"

            Case Else
                If MyListBox1.Text.StartsWith("Service List") Then
                    SearchMode = "SVC_MODE," & GeFirstNumber(MyListBox1.Text)
                End If

        End Select

        If SearchMode <> String.Empty Then
            ScannerControl_ABCButtonClick(3, SearchMode)
        End If
    End Sub

    ''' <summary>
    ''' Escape closes the jump list. Enter jumps to the selected entry, as a double-click does.
    ''' </summary>
    Private Sub MyListBox3_KeyDown(sender As Object, e As KeyEventArgs) Handles MyListBox3.KeyDown
        If e.KeyCode = Keys.Escape Then
            CheckBoxBC4.Checked = False
            MyListBox3.Visible = False
        ElseIf e.KeyCode = Keys.Enter Then
            MyListBox3_Selection()
        End If
    End Sub

    Private Sub MyListBox3_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles MyListBox3.MouseDoubleClick
        MyListBox3_Selection()
    End Sub

    ''' <summary>
    ''' Sends the leading number of the entry as a jump (type 2). For example, "7 - Dispatch" sends
    ''' "7", and an unnamed padded entry such as "7" followed by spaces is trimmed to "7".
    ''' </summary>
    Private Sub MyListBox3_Selection()
        ScannerControl_ABCButtonClick(2, GeFirstNumber(MyListBox3.Text))
    End Sub

    ''' <summary>
    ''' Returns the text before the first " - ", with "Service List" removed and spaces trimmed. For
    ''' example, "Service List 12 - Fire" gives "12". Text without either part is only trimmed.
    ''' </summary>
    Private Function GeFirstNumber(InStr As String) As String
        Dim index = InStr.IndexOf(" - ")
        If index > -1 Then
            InStr = InStr.Substring(0, index)
        End If
        InStr = InStr.Replace("Service List", String.Empty).Trim
        Return InStr
    End Function

    'Misc Combobox
    ''' <summary>
    ''' Saves the Text of the ComboBox
    ''' </summary>
    Private Sub ComboBoxBC2_DropDown(sender As Object, e As EventArgs) Handles ComboBoxBC2.DropDown
        _TempComboBoxText = ComboBoxBC2.Text
    End Sub

    ''' <summary>
    ''' Turning resume on from "Off" requires confirmation. Cancel restores "Off" and leaves
    ''' ResumeScanningTime unchanged. Any other accepted change is stored.
    ''' </summary>
    Private Sub ComboBoxBC2_DropDownClosed(sender As Object, e As EventArgs) Handles ComboBoxBC2.DropDownClosed
        If _TempComboBoxText = "Off" AndAlso ComboBoxBC2.Text <> "Off" Then
            If MyMessageBox.Show(Me, "Turn On Resume Scan/Search" & vbCr & vbCr &
                                     "Are You Sure?", "ProScan",
                                      MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.Cancel Then
                ComboBoxBC2.Text = "Off"
                Exit Sub
            End If
        End If
        ResumeScanningTime = ComboBoxBC2.Text

    End Sub

    ''' <summary>
    ''' The first item, restored as "Off" by Load, disables the three lockout buttons. Any other
    ''' item enables them.
    ''' </summary>
    Private Sub ComboBoxBC2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxBC2.SelectedIndexChanged
        If ComboBoxBC2.SelectedIndex = 0 Then
            RadioButtonBC1.Enabled = False
            RadioButtonBC2.Enabled = False
            RadioButtonBC3.Enabled = False
        Else
            RadioButtonBC1.Enabled = True
            RadioButtonBC2.Enabled = True
            RadioButtonBC3.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' TextBoxNumbersAndPeriodOnly decides which keys to block. Setting Handled to True discards
    ''' the character.
    ''' </summary>
    Private Sub ComboBoxBC1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ComboBoxBC1.KeyPress
        e.Handled = TextBoxNumbersAndPeriodOnly(e)
    End Sub

    ''' <summary>
    ''' Enter sends the frequency through the same path as the button.
    ''' </summary>
    Private Sub ComboBoxBC1_KeyDown(sender As Object, e As KeyEventArgs) Handles ComboBoxBC1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ButtonBC1_Click(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Moves focus to the send button and clears the selection, so the chosen text is not left
    ''' highlighted.
    ''' </summary>
    Private Sub ComboBoxBC1_DropDownClosed(sender As Object, e As EventArgs) Handles ComboBoxBC1.DropDownClosed
        ButtonBC1.Focus()
        ComboBoxBC1.SelectionLength = 0
    End Sub

    Private Sub ComboBoxBC1_GotFocus(sender As Object, e As EventArgs) Handles ComboBoxBC1.GotFocus
        ComboBoxBC1.SelectionLength = 0
    End Sub


    'RadioButton resume
    ''' <summary>
    ''' Radio Button Resume Mode
    ''' </summary>
    Private Sub RadioButtonBC123_Click(sender As Object, e As EventArgs) Handles RadioButtonBC1.Click, RadioButtonBC2.Click, RadioButtonBC3.Click
        ' Stores the lockout choice as 0, 1 or 2, the same values Load uses to check a button.
        If RadioButtonBC1.Checked Then
            ResumeScanningLockout = 0
        ElseIf RadioButtonBC2.Checked Then
            ResumeScanningLockout = 1
        ElseIf RadioButtonBC3.Checked Then
            ResumeScanningLockout = 2
        End If
    End Sub

    'CheckBox hotkeys
    Private Sub CheckBoxA1_BC2_CheckStateChanged(sender As Object, e As EventArgs) Handles CheckBoxA1.CheckStateChanged, CheckBoxBC2.CheckStateChanged
        ' Reads the visible hotkey check box, then unregisters all global hotkeys and registers
        ' them again only when enabled.
        If Not ProgramFinishedLoading2 Then Exit Sub
        If CheckBoxA1.Visible Then
            HotkeysEnabled = CheckBoxA1.Checked
        ElseIf CheckBoxBC2.Visible Then
            HotkeysEnabled = CheckBoxBC2.Checked
        End If

        UnregisterGlobalHotKeys()

        If HotkeysEnabled Then
            RegisterGlobalHotKeys()
        End If
    End Sub

    ''' <summary>
    ''' Shows or hides the shortcut list to match whichever shortcut check box is visible, and
    ''' rebuilds it from ShortcutsList on every show. An entry's text is its label, followed by its
    ''' hotkey in parentheses and the word "global" for global hotkeys. An "Edit Shortcuts" entry is
    ''' added at the top when none exists.
    ''' </summary>
    Private Sub CheckBoxA2_BC3_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxA2.CheckedChanged, CheckBoxBC3.CheckedChanged
        Dim Top As Integer
        Dim Left As Integer
        Dim Height As Integer
        Dim Width As Integer

        If CheckBoxA2.Visible Then
            MyListBox2.Visible = CheckBoxA2.Checked
        ElseIf CheckBoxBC3.Visible Then
            MyListBox2.Visible = CheckBoxBC3.Checked
        End If

        If MyListBox2.Visible Then
            MyListBox2.NoPaint = True
            Dim EditShortcuts As Boolean
            ' An exception while filling the list is discarded, and the list keeps the items added
            ' before it.
            Try
                MyListBox2.Items.Clear()
                For Each item In ShortcutsList
                    If item.Hotkey = String.Empty Then
                        MyListBox2.Items.Add(New MyList(item.Label, item.Action))
                    Else
                        If item.GlobalHotkey = False Then
                            MyListBox2.Items.Add(New MyList(item.Label & " (" & item.Hotkey & ")", item.Action))
                        Else
                            MyListBox2.Items.Add(New MyList(item.Label & " (" & item.Hotkey & " global)", item.Action))
                        End If
                    End If
                    If item.Label.StartsWith("Edit Shortcuts") Then EditShortcuts = True
                Next
                If Not EditShortcuts Then MyListBox2.Items.Insert(0, New MyList("Edit Shortcuts", "Edit Shortcuts"))
            Catch ex As Exception
            End Try

            MyListBox2.BringToFront()
            MyListBox2.Focus()

            MyListBox2.SelectedIndex = -1

            ' Both panels share the same location, so PanelBC.Top is also the right base when
            ' CheckBoxA2 on PanelA is showing.
            If CheckBoxA2.Visible Then
                Top = PanelBC.Top + CheckBoxA2.Bottom + OFFSETY
            ElseIf CheckBoxBC3.Visible Then
                Top = PanelBC.Top + CheckBoxBC3.Bottom + OFFSETY
            End If

            Height = GetHeightListBox(MyListBox2, Top)
            ' The extra 16 pixels leave room beyond the widest measured entry.
            Width = SetWidthListBox(MyListBox2) + 16
            Left = PanelBC.Right - Width + 1
            MyListBox2.Location = New Point(Left, Top)
            MyListBox2.Size = New Size(Width, Height)
            MyListBox2.NoPaint = False
        End If
    End Sub

    ''' <summary>
    ''' Escape closes the shortcut list and unchecks both check boxes that can open it. Enter runs
    ''' the selected shortcut.
    ''' </summary>
    Private Sub MyListBox2_KeyDown(sender As Object, e As KeyEventArgs) Handles MyListBox2.KeyDown
        If e.KeyCode = Keys.Escape Then
            CheckBoxA2.Checked = False
            CheckBoxBC3.Checked = False
            MyListBox2.Visible = False
        ElseIf e.KeyCode = Keys.Enter Then
            MyListBox2_Selection()
        End If
    End Sub

    Private Sub MyListBox2_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles MyListBox2.MouseDoubleClick
        MyListBox2_Selection()
    End Sub

    ''' <summary>
    ''' Runs the selected shortcut. The "Edit Shortcuts" entry instead creates Shortcuts.txt and
    ''' opens it with the program the system associates with text files, showing a message if that
    ''' fails. Other entries pass their trimmed HiddenData to type 4, and entries with empty
    ''' HiddenData do nothing.
    ''' </summary>
    Private Sub MyListBox2_Selection()
        'Item can be Nothing if no Hotkey
        If MyListBox2.SelectedItem Is Nothing Then Exit Sub
        Dim TempMyCombo As MyList = CType(MyListBox2.SelectedItem, MyList)
        TempMyCombo.Data = TempMyCombo.Data.Trim
        TempMyCombo.HiddenData = TempMyCombo.HiddenData.Trim
        If TempMyCombo.Data.StartsWith("Edit Shortcuts") Then
            CreateShortcutFile()
            Try
                Process.Start(ProgramDataFilesPath & "Shortcuts.txt")
            Catch ex As Exception
                Common_PS_RF.Message(Me, "Unable To Find The File" & vbCr & vbCr & ProgramDataFilesPath & "Shortcuts.txt", False)
            End Try
        Else
            If TempMyCombo.HiddenData <> String.Empty Then
                ScannerControl_ABCButtonClick(4, TempMyCombo.HiddenData)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The height allows one row more than the item count, cut so the list does not go past the
    ''' screen's working-area height. Example: ItemHeight 13 and 23 items give 312. With a working
    ''' height of 1040, a list top of 60 and a window top of 900, the limit is 80, so 80 is
    ''' returned.
    ''' </summary>
    Public Function GetHeightListBox(ListBox As ListBox, ListBoxTop As Integer) As Integer
        Dim tHeight As Integer = ListBox.ItemHeight * (ListBox.Items.Count + 1)
        Dim ScreenHeight As Integer = Screen.FromPoint(New Point(Me.Left, Me.Top)).WorkingArea.Height
        If tHeight > ScreenHeight - ListBoxTop - Me.Top Then
            tHeight = ScreenHeight - ListBoxTop - Me.Top
        End If
        Return tHeight
    End Function

    ''' <summary>
    ''' Returns the width of the longest item text in the list's font plus 3 pixels. An empty list
    ''' gives 3.
    ''' </summary>
    Private Function SetWidthListBox(ListBox As ListBox) As Integer
        Dim MaxTextWidth As Integer
        For i As Integer = 0 To ListBox.Items.Count - 1
            Dim tWidth As Integer = TextRenderer.MeasureText(ListBox.Items(i).ToString, ListBox.Font).Width
            If tWidth > MaxTextWidth Then
                MaxTextWidth = tWidth
            End If
        Next
        Dim Width As Integer = MaxTextWidth + 3
        Return Width
    End Function

    'Format string for Passing
    Private Function ConditionNumerTags(InStr As String) As String
        ' The keys include their "= ", so splitting leaves only the values. A bare number tag
        ' contains no key and stays a single part.
        Dim Delimiters() As String = {"Favorites = ", "System = ", "Channel = "}
        ' Each part is cut at its first " - ", which also drops the ", " before the next key. For
        ' example, "Favorites = 1 - A, System = 2 - B, Channel = 3 - C" gives "1", "2" and "3",
        ' joined as "1,2,3". A bare number tag such as "12 - Tower" gives "12". Parts without a
        ' name lose the ", " before the next key, so "Favorites = 1, System = 2, Channel = 3" gives "1,2,3".
        Dim Strings() As String = InStr.Split(Delimiters, StringSplitOptions.RemoveEmptyEntries)
        For i As Integer = 0 To Strings.Length - 1
            Dim index = Strings(i).IndexOf(" - ")
            If index > -1 Then
                Strings(i) = Strings(i).Substring(0, index)
            End If
            Strings(i) = Strings(i).TrimEnd(","c, " "c)
        Next
        InStr = String.Join(",", Strings)
        Return InStr
    End Function

    ''' <summary>
    ''' Returns the text before the first space, for example "12" from "12 - Tower". Empty input
    ''' gives an empty string.
    ''' </summary>
    Private Function ConditionJumpChannel(InStr As String) As String
        Dim Strings() As String = InStr.Split(" "c)
        InStr = Strings(0)
        Return InStr
    End Function

    ''' <summary>
    ''' A mouse press on another control closes the pop-ups that control does not own. Pressing
    ''' CheckBoxBC1 leaves the mode list alone so its own handler can toggle it, and pressing
    ''' CheckBoxBC3 does the same for the shortcut list.
    ''' </summary>
    Private Sub MouseDownControls_MouseDown(sender As Object, e As MouseEventArgs) Handles ComboBoxBC1.MouseDown,
                                                                                           ComboBoxBC2.MouseDown,
                                                                                           ButtonBC1.MouseDown,
                                                                                           ButtonBC3.MouseDown,
                                                                                           CheckBoxBC1.MouseDown,
                                                                                           CheckBoxBC3.MouseDown
        Dim TempControl As Control = CType(sender, Control)

        If TempControl.Name <> NameOf(CheckBoxBC1) Then
            If MyListBox1 IsNot Nothing Then
                CheckBoxBC1.Checked = False
                MyListBox1.Visible = False
            End If
        End If

        If TempControl.Name <> NameOf(CheckBoxBC3) Then
            If MyListBox2 IsNot Nothing Then
                CheckBoxA2.Checked = False
                CheckBoxBC3.Checked = False
                MyListBox2.Visible = False
            End If
        End If


    End Sub

    ''' <summary>
    ''' Sends one user action to the radio. Type 1 is a direct frequency, type 2 a channel or
    ''' number-tag jump, type 3 a mode change through JPM, and type 4 runs a shortcut. The command
    ''' text depends on the radio type and on the operation mode.
    ''' </summary>
    Private Sub ScannerControl_ABCButtonClick(type As Integer, InString As String)

        Select Case type
            Case 1 'BC1
                Select Case _RadioType
                    Case RadioType.BC125AT, RadioType.UBC125XLT, RadioType.UBC126AT
                        Dim sb As New StringBuilder
                        ' For this group the frequency is typed as key presses: S, H, each
                        ' character, then H. For example, "162.5" sends KEY,S,P, KEY,H,P, KEY,1,P,
                        ' KEY,6,P, KEY,2,P, KEY,.,P, KEY,5,P and then KEY,H,P, each ending in a
                        ' carriage return.
                        sb.Append("KEY,S,P" & vbCr & "KEY,H,P" & vbCr)
                        For Each c As Char In InString
                            sb.Append("KEY," & c & ",P" & vbCr)
                        Next
                        sb.Append("KEY,H,P" & vbCr)
                        KEYtxPoll(sb.ToString)
                        Test.d(sb.ToString)
                    Case Else
                        ' Other radios get a QSH command through fMain's serial routine. The
                        ' number of trailing empty fields depends on the radio-type group: 8
                        ' commas for the first group, 12 for the second and none for the third.
                        ' The operation mode is switched before sending and set back to polling
                        ' afterwards.
                        InString = FormatFreq2(InString)
                        ChangeOperationModeDLUL()
                        If OperationMode = DLULMode.DL OrElse OperationMode = DLULMode.DLC OrElse OperationMode = DLULMode.DLforJANUS Then
                            ClearComPort()
                            Select Case _RadioType
                                Case RadioType.BCT15, RadioType.BR330T, RadioType.BCD396T, RadioType.BCD996T
                                    If ScannerMode = Mode.DLULCtrlBar Then
                                        RS_SendOutOfMenu()
                                    End If
                                    ' When the control bar is showing, RS_SendOutOfMenu runs
                                    ' first, then the command is sent.
                                    Test.d(fMain.TxrxSerialPortDLULModes("QSH," & InString & ",,,,,,,," & vbCr))
                                Case RadioType.BCT15X, RadioType.BC346XT, RadioType.BC346XTC, RadioType.BCD325P2, RadioType.BCD396XT, RadioType.BCD996XT, RadioType.BCD996P2,
                                     RadioType.BCD160DN, RadioType.BCD260DN, RadioType.UBCD160DN, RadioType.UBCD260DN
                                    If ScannerMode = Mode.DLULCtrlBar Then
                                        RS_SendOutOfMenu()
                                    End If
                                    Test.d(fMain.TxrxSerialPortDLULModes("QSH," & InString & ",,,,,,,,,,,," & vbCr))
                                Case RadioType.BCD436HP, RadioType.BCD536HP, RadioType.SDS100, RadioType.SDS150, RadioType.SDS200, RadioType.SDS100E, RadioType.SDS200E, RadioType.UBCD3600XLT, RadioType.USDS100, RadioType.UBCD436PT, RadioType.UBCD536PT
                                    If ScannerMode = Mode.DLULCtrlBar Then
                                        RS_SendOutOfMenu()
                                    End If
                                    Test.d(fMain.TxrxSerialPortDLULModes("QSH," & InString & vbCr))
                            End Select
                            DLULCancelFlag = False
                            ' In the DL modes the poll timer is restarted once the command is
                            ' sent.
                            fMain.TimerPollStart()
                        ElseIf OperationMode = DLULMode.UL Then
                            ' The UL mode wraps the QSH command between the "4011" and "4012"
                            ' transmissions.
                            fMain.TxrxSerialPortDLULModes("4011")
                            Select Case _RadioType
                                Case RadioType.BCT15, RadioType.BR330T, RadioType.BCD396T, RadioType.BCD996T
                                    If ScannerMode = Mode.DLULCtrlBar Then
                                        RS_SendOutOfMenu()
                                    End If
                                    Test.d(fMain.TxrxSerialPortDLULModes("QSH," & InString & ",,,,,,,," & vbCr))
                                Case RadioType.BCT15X, RadioType.BC346XT, RadioType.BC346XTC, RadioType.BCD325P2, RadioType.BCD396XT, RadioType.BCD996XT, RadioType.BCD996P2,
                                     RadioType.BCD160DN, RadioType.BCD260DN, RadioType.UBCD160DN, RadioType.UBCD260DN
                                    If ScannerMode = Mode.DLULCtrlBar Then
                                        RS_SendOutOfMenu()
                                    End If
                                    Test.d(fMain.TxrxSerialPortDLULModes("QSH," & InString & ",,,,,,,,,,,," & vbCr))
                                Case RadioType.BCD436HP, RadioType.BCD536HP, RadioType.SDS100, RadioType.SDS150, RadioType.SDS200, RadioType.SDS100E, RadioType.SDS200E, RadioType.UBCD3600XLT, RadioType.USDS100, RadioType.UBCD436PT, RadioType.UBCD536PT
                                    If ScannerMode = Mode.DLULCtrlBar Then
                                        RS_SendOutOfMenu()
                                    End If
                                    Test.d(fMain.TxrxSerialPortDLULModes("QSH," & InString & vbCr))
                            End Select
                            DLULCancelFlag = False
                            fMain.TxrxSerialPortDLULModes("4012")
                        End If
                        ChangeOperationModePoll()
                End Select
            Case 2
                Select Case _RadioType
                    Case RadioType.BC125AT, RadioType.UBC125XLT, RadioType.UBC126AT
                        ' A jump number is padded to three digits and typed as keys. For example,
                        ' "7" becomes "007" and is sent as S, H, 0, 0, 7, H.
                        InString = InString.PadLeft(3, "0"c)
                        Dim sb As New StringBuilder
                        sb.Append("KEY,S,P" & vbCr & "KEY,H,P" & vbCr)
                        For Each c As Char In InString
                            sb.Append("KEY," & c & ",P" & vbCr)
                        Next
                        sb.Append("KEY,H,P" & vbCr)
                        KEYtxPoll(sb.ToString)
                        Test.d(sb.ToString)
                    Case Else
                        ' In control-bar mode, a KEY,M,P press is sent before the JNT jump.
                        If ScannerMode = Mode.DLULCtrlBar Then
                            KEYtxPoll("KEY,M,P" & vbCr & "JNT," & InString & vbCr)
                            Test.d("KEY,M,P" & vbCr & "JNT," & InString & vbCr)
                        Else
                            KEYtxPoll("JNT," & InString & vbCr)
                            Test.d("JNT," & InString & vbCr)
                        End If
                End Select
            Case 3
                KEYtxPoll("JPM," & InString & vbCr)
                Test.d("JPM," & InString)
            Case 4
                ExecuteShortcuts(InString)
        End Select

    End Sub

    ''' <summary>
    ''' WM_DRAWITEM is sent to the parent of an owner-drawn list. This forwards it to the child
    ''' window named in the message's DRAWITEMSTRUCT, so that window gets the message. The message
    ''' still goes to the base handler afterwards.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        Dim mWFP As Integer = m.Msg
        Select Case mWFP
            Case &H2B 'WM_DRAWITEM, Control not receiving
                Dim Disp As Native.DRAWITEMSTRUCT = CType(m.GetLParam(GetType(Native.DRAWITEMSTRUCT)), Native.DRAWITEMSTRUCT)
                Native.SendMessage(Disp.hwndItem, m.Msg, m.WParam, m.LParam)
        End Select
        MyBase.WndProc(m)
    End Sub

    ''' <summary>
    ''' Draws a shortcut entry word by word so that parts can be coloured. Words containing
    ''' "invalid", "duplicate" or "in_use" are red, with "in_use" shown as "in use". Words
    ''' containing "global" are green. The "Edit Shortcuts" entry is blue. A selected row uses the
    ''' highlight text colour throughout.
    ''' </summary>
    Private Sub MyListBox2_DrawItem(sender As Object, e As DrawItemEventArgs) Handles MyListBox2.DrawItem

        Const SELECTB As DrawItemState = DrawItemState.Selected

        If e.Index > -1 Then
            Dim text As String = MyListBox2.Items(e.Index).ToString
            ' The text starts 2 pixels in from the item's left edge. Each DrawString call then
            ' moves this rectangle past the word just drawn.
            Dim rct As New Rectangle(e.Bounds.X + 1 + 1, e.Bounds.Y, e.Bounds.Width, e.Bounds.Height)
            Dim fg As Color
            Dim bg As Color
            Dim redcolor As Color
            Dim greencolor As Color

            ' Adds spaces inside the parentheses so they split into separate words. For example,
            ' "Mute (F5 global)" becomes "Mute", "(", "F5", "global" and ")". These are drawn as
            ' "Mute ", "(", "F5 ", "global" and ")", which reproduces the original spacing.
            text = text.Replace("(", "( ").Replace(")", " )")

            Dim strings() As String = text.Split(" "c)

            If (e.State And SELECTB) = SELECTB Then
                fg = SystemColors.HighlightText
                bg = SystemColors.Highlight
                redcolor = SystemColors.HighlightText
                greencolor = SystemColors.HighlightText
            Else
                If text.StartsWith("Edit Shortcuts") Then
                    fg = If(IsDarkMode = False, Color.Blue, DMColors.Button_Lable_Highlight)
                Else
                    fg = e.ForeColor
                End If
                bg = e.BackColor
                redcolor = If(IsDarkMode = False, Color.Red, DMColors.Button_Lable_Highlight)
                greencolor = If(IsDarkMode = False, Color.Green, DMColors.Button_Lable_Highlight)
            End If

            Using c As New SolidBrush(bg)
                e.Graphics.FillRectangle(c, e.Bounds)
            End Using

            Using sf As StringFormat = CType(StringFormat.GenericTypographic.Clone, StringFormat)
                ' A trailing space would otherwise be left out of the measured width, and the
                ' following word would touch this one.
                sf.FormatFlags = sf.FormatFlags Or StringFormatFlags.MeasureTrailingSpaces

                For i As Integer = 0 To strings.Length - 1
                    strings(i) = strings(i).Trim
                    If strings(i).ToLower.Contains("invalid") OrElse
                    strings(i).ToLower.Contains("duplicate") OrElse
                    strings(i).ToLower.Contains("in_use") Then
                        Using b As New SolidBrush(redcolor)
                            DrawString(e.Graphics, b, rct, sf, strings(i).Replace("in_use", "in use") & " ", e.Font)
                        End Using
                    ElseIf strings(i).ToLower.Contains("global") Then
                        Using b As New SolidBrush(greencolor)
                            DrawString(e.Graphics, b, rct, sf, strings(i), e.Font)
                        End Using
                    Else
                        Using b As New SolidBrush(fg)
                            If strings(i) = "(" Then
                                DrawString(e.Graphics, b, rct, sf, strings(i), e.Font)
                            ElseIf strings(i) = ")" Then
                                DrawString(e.Graphics, b, rct, sf, ")", e.Font)
                            ElseIf strings.Length > i + 1 AndAlso strings(i + 1) = ")" Then
                                DrawString(e.Graphics, b, rct, sf, strings(i), e.Font)
                            Else
                                DrawString(e.Graphics, b, rct, sf, strings(i) & " ", e.Font)
                            End If
                        End Using
                    End If
                Next
            End Using
            e.DrawFocusRectangle()
        End If
    End Sub

    ''' <summary>
    ''' Draws Text in Rect, then moves Rect's left edge right by the measured text width and narrows
    ''' it by the same amount. Rect is passed ByRef, so the caller's next word starts where this one
    ''' ended. The measured regions are disposed after use.
    ''' </summary>
    Private Sub DrawString(g As Graphics, Brush As Brush, ByRef Rect As Rectangle, Format As StringFormat, Text As String, Font As Font)
        Using NowFormat = CType(Format.Clone, StringFormat)
            NowFormat.SetMeasurableCharacterRanges({New CharacterRange(0, Text.Length)})
            Dim Ranges() As Region = g.MeasureCharacterRanges(Text, Font, Rect, NowFormat)
            g.DrawString(Text, Font, Brush, Rect, Format)
            If Ranges.Length > 0 Then
                ' CInt rounds the measured width to the nearest whole pixel, which is the amount
                ' the rectangle moves.
                Dim g_width As Integer = CInt(Ranges(0).GetBounds(g).Width)
                Rect.X += g_width
                Rect.Width -= g_width
            End If
            For Each r As Region In Ranges
                r.Dispose()
            Next
        End Using
    End Sub

    '2019_08_26
    Private Sub TestColors(e As DrawItemEventArgs)
        ' Outlines test squares in a column at x = 10 using fixed colours and the accent colour of
        ' the hot push-button visual style.
        Dim c1 As Color = Color.FromArgb(185, 209, 234)
        Dim c2 As Color = Color.FromArgb(148, 201, 254)
        Dim c3 As Color = Color.FromArgb(4, 204, 255)
        Dim c4 As Color = Color.FromArgb(54, 89, 152)
        Dim r As New VisualStyleRenderer(VisualStyleElement.Button.PushButton.Hot)
        Dim c5 As Color = r.GetColor(ColorProperty.AccentColorHint)
        e.Graphics.DrawRectangle(New Pen(c1), New Rectangle(10, 10, 50, 50))
        e.Graphics.DrawRectangle(New Pen(c2), New Rectangle(10, 70, 50, 50))
        e.Graphics.DrawRectangle(New Pen(c3), New Rectangle(10, 130, 50, 50))
        e.Graphics.DrawRectangle(New Pen(c4), New Rectangle(10, 130, 50, 50))
        e.Graphics.DrawRectangle(New Pen(c5), New Rectangle(10, 190, 50, 50))
    End Sub


    ''' <summary>
    ''' Can be called from any thread. Invoke runs the refresh on the window's thread and waits for
    ''' it to finish.
    ''' </summary>
    Public Sub RefreshListbox()
        If Me.InvokeRequired Then
            Invoke(Sub() RefreshListboxHelper()) 'Marshall the call to the correct thread
        Else
            RefreshListboxHelper()
        End If
    End Sub

    Private Sub RefreshListboxHelper()
        ' Rebuilds the shortcut list only when it is open, by rerunning its show logic. That logic
        ' does not use the sender or event arguments, so Nothing is passed for both.
        If MyListBox2.Visible Then
            CheckBoxA2_BC3_CheckedChanged(Nothing, Nothing)
        End If
    End Sub


End Class
