''' <summary>
''' Dark-mode aware subclasses of standard Windows Forms controls that switch between their own
''' starting colors and the DMColors palette. The tab control, text box, track bar and tree view
''' initialize once, when first shown outside design mode and unless their name contains "_no_dm".
''' At that point each one records its original colors, applies the current mode through its own
''' DmMain_DarkModeChangeEvent, and subscribes that method to Main.dmMain.DarkModeChangeEvent. The
''' combo box does the same on a BackColor change, and _Flag lets disposal remove only a handler
''' that was added. The tab control and separator paint themselves, choosing their colors from
''' Main.IsDarkMode on every paint.
''' </summary>
Public Class DMTabControl
    Inherits TabControl
    Private Const MARGIN1 = 5
    ''' <summary>
    ''' Becomes True at the first initialization and stays True; it blocks a second subscription and
    ''' tells Dispose whether there is a handler to remove.
    ''' </summary>
    Dim _Flag As Boolean
    ''' <summary>
    ''' Light-mode colors, copied from the first tab page at initialization and restored on every
    ''' switch back out of dark mode.
    ''' </summary>
    Dim _OriginalBackColor As Color
    Dim _OriginalForeColor As Color
    ''' <summary>
    ''' Colors last applied to every page; DrawControl falls back to _BackColor for the background
    ''' when no tab is selected.
    ''' </summary>
    Dim _BackColor As Color
    Dim _ForeColor As Color

    Public Sub New()
        ' UserPaint with AllPaintingInWmPaint hands all drawing to OnPaint and DrawControl, double
        ' buffering avoids flicker while the whole strip is repainted, and ResizeRedraw repaints
        ' on resize so the drawn border follows the new size.
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing AndAlso _Flag Then
            ' Unsubscribing here stops the shared event from calling into a disposed control.
            RemoveHandler Main.dmMain.DarkModeChangeEvent, AddressOf DmMain_DarkModeChangeEvent
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub Me_VisibleChanged() Handles Me.VisibleChanged
        If General.IsDesignMode Then
            Exit Sub
        End If

        If Me.Visible = True Then
            ' A name containing "_no_dm" opts the control out: no colors are recorded and no
            ' handler is attached.
            If Me.Name.Contains("_no_dm") Then Exit Sub
            If _Flag = False Then
                _Flag = True
                ' The first page's colors become the reference for every page, so at least one tab
                ' page must exist when the control is first shown.
                _OriginalBackColor = TabPages(0).BackColor
                _OriginalForeColor = TabPages(0).ForeColor

                For Each page As TabPage In TabPages
                    page.BackColor = _OriginalBackColor
                    page.ForeColor = _OriginalForeColor
                Next

                ' The mode is applied at once because the event only fires on later changes; _Flag
                ' is already set, so this block cannot run again.
                DmMain_DarkModeChangeEvent()
                AddHandler Main.dmMain.DarkModeChangeEvent, AddressOf DmMain_DarkModeChangeEvent
            End If
        End If
    End Sub

    Private Sub DMTabControl_ControlAdded(sender As Object, e As ControlEventArgs) Handles Me.ControlAdded
        ' Pages added after initialization get the current colors; before initialization nothing
        ' is applied because the original colors are not yet known.
        If _Flag Then DmMain_DarkModeChangeEvent()
    End Sub

    Private Sub DmMain_DarkModeChangeEvent()
        ' Light mode restores the recorded colors; dark mode uses the palette and, when
        ' DarkMode.DMFont is set, swaps the font family while keeping the current size.
        If Main.IsDarkMode = False Then
            _BackColor = _OriginalBackColor
            _ForeColor = _OriginalForeColor
        Else
            _BackColor = DMColors.Background
            _ForeColor = DMColors.Text

            If Not String.IsNullOrEmpty(DarkMode.DMFont) Then
                Font = New Font(DarkMode.DMFont, Font.Size)
            End If
        End If

        For Each page As TabPage In TabPages
            page.BackColor = _BackColor
            page.ForeColor = _ForeColor
        Next

        ' Repaint so the custom tab strip picks up the new colors.
        Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        ' The base paint runs first, then DrawControl paints over the whole client area.
        MyBase.OnPaint(e)
        DrawControl(e.Graphics)
    End Sub

    Friend Sub DrawControl(g As Graphics)
        If Not Me.Visible Then
            Exit Sub
        End If

        Dim BorderColor As Color
        Dim TabSelectedColor As Color

        ' Border and selected-tab colors are not stored but chosen from the mode on each paint.
        If Main.IsDarkMode = False Then
            BorderColor = Color.FromArgb(220, 220, 220)
            TabSelectedColor = Color.FromArgb(250, 250, 250)
        Else
            BorderColor = DMColors.BorderColor
            TabSelectedColor = DMColors.TabSelected
        End If

        Dim TabBackColor As Color = _BackColor
        ' Filling with the selected page's color makes the area around the tabs match the visible
        ' page.
        If SelectedTab IsNot Nothing Then TabBackColor = SelectedTab.BackColor

        ' Inflating the display rectangle by the 3D border width on each side puts the border just
        ' outside the page: a display rectangle at (4,26) of 200 by 100 with width 2 becomes
        ' (2,24) of 204 by 104.
        Dim nBorderWidth As Integer = SystemInformation.Border3DSize.Width
        Dim RectWork As Rectangle = ClientRectangle
        Dim RectTabs As Rectangle = DisplayRectangle

        ' Background
        Using backBrush As New SolidBrush(TabBackColor)
            g.FillRectangle(backBrush, RectWork)
        End Using

        ' Body Border
        RectTabs.Inflate(nBorderWidth, nBorderWidth)
        Using borderPen As New Pen(BorderColor)
            g.DrawRectangle(borderPen, RectTabs)
        End Using

        ' ClipRect
        Dim OldRegion = g.Clip
        ' Tabs are clipped to the body border's horizontal span over the full client height, so no
        ' part of a tab beyond the body's left or right edge is drawn; the old clip is restored
        ' after the loop.
        g.SetClip(New Rectangle(RectTabs.Left, RectWork.Top, RectTabs.Width + MARGIN1 - MARGIN1, RectWork.Height))

        For nIndex As Integer = 0 To TabCount - 1
            DrawTab(g, TabPages(nIndex), nIndex, BorderColor, TabSelectedColor)
        Next

        g.Clip = OldRegion
    End Sub

    Private Sub DrawTab(g As Graphics, tabPage As TabPage, nIndex As Integer, BorderColor As Color, TabSelectedColor As Color)
        ' The seven points trace the header outline with 3-pixel cut corners, repeating the first
        ' point to close it.
        Dim RectTab As Rectangle = GetTabRect(nIndex)

        ' -- Fill the tab
        Dim vPolygons(6) As Point

        ' The selected tab is one pixel taller: for a tab at (10,5) of 80 by 20, its top runs from
        ' (13,4) to (87,4) with corners reaching y 7, while an unselected tab's top runs at y 5
        ' with corners at y 8; both bottoms are at y 25.
        If SelectedIndex = nIndex Then
            vPolygons(0) = New Point(RectTab.Left, RectTab.Bottom)
            vPolygons(1) = New Point(RectTab.Left, RectTab.Top + 2)
            vPolygons(2) = New Point(RectTab.Left + 3, RectTab.Top - 1)
            vPolygons(3) = New Point(RectTab.Right - 3, RectTab.Top - 1)
            vPolygons(4) = New Point(RectTab.Right, RectTab.Top + 2)
            vPolygons(5) = New Point(RectTab.Right, RectTab.Bottom)
            vPolygons(6) = New Point(RectTab.Left, RectTab.Bottom)
        Else
            vPolygons(0) = New Point(RectTab.Left, RectTab.Bottom)
            vPolygons(1) = New Point(RectTab.Left, RectTab.Top + 3)
            vPolygons(2) = New Point(RectTab.Left + 3, RectTab.Top)
            vPolygons(3) = New Point(RectTab.Right - 3, RectTab.Top)
            vPolygons(4) = New Point(RectTab.Right, RectTab.Top + 3)
            vPolygons(5) = New Point(RectTab.Right, RectTab.Bottom)
            vPolygons(6) = New Point(RectTab.Left, RectTab.Bottom)
        End If

        If SelectedIndex = nIndex Then
            Using tabBrush As New SolidBrush(TabSelectedColor)
                g.FillPolygon(tabBrush, vPolygons)
            End Using
        Else
            Using tabBrush As New SolidBrush(tabPage.BackColor)
                g.FillPolygon(tabBrush, vPolygons)
            End Using
        End If

        Using borderPen As New Pen(BorderColor)
            g.DrawPolygon(borderPen, vPolygons)
        End Using

        ' Four lines from Bottom-1 to Bottom+2 in the selected color paint over the polygon's
        ' bottom edge and the body border beneath it, so the selected tab opens into its page.
        If SelectedIndex = nIndex Then
            Using Pen = New Pen(TabSelectedColor)
                g.DrawLine(Pen, RectTab.Left + 1, RectTab.Bottom - 1, RectTab.Right - 1, RectTab.Bottom - 1)
                g.DrawLine(Pen, RectTab.Left + 1, RectTab.Bottom + 0, RectTab.Right - 1, RectTab.Bottom + 0)
                g.DrawLine(Pen, RectTab.Left + 1, RectTab.Bottom + 1, RectTab.Right - 1, RectTab.Bottom + 1)
                g.DrawLine(Pen, RectTab.Left + 1, RectTab.Bottom + 2, RectTab.Right - 1, RectTab.Bottom + 2)
            End Using

            ' Net text offset is 0 for the selected tab and +2 pixels for the others, so
            ' unselected captions sit lower.
            RectTab.Y = RectTab.Y - 2
        End If

        RectTab.Y = RectTab.Y + 2
        ' NoPrefix draws an ampersand in a page title literally instead of as a mnemonic
        ' underline.
        TextRenderer.DrawText(g, tabPage.Text, tabPage.Font, RectTab, tabPage.ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.NoPrefix)
    End Sub
End Class


Public Class DMTextBox
    Inherits TextBox
    Dim _Flag As Boolean
    Dim _OriginalBackColor As Color
    Dim _OriginalForeColor As Color
    ''' <summary>
    ''' Kept so light mode can undo the FixedSingle border applied in dark mode.
    ''' </summary>
    Dim _OriginalBorderStyle As BorderStyle

    Public Sub New()
    End Sub

    Private Sub Me_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If General.IsDesignMode Then
            Exit Sub
        End If

        If Me.Visible = True Then
            If Me.Name.Contains("_no_dm") Then Exit Sub
            If _Flag = False Then
                _Flag = True
                _OriginalBackColor = BackColor
                _OriginalForeColor = ForeColor
                _OriginalBorderStyle = BorderStyle
                DmMain_DarkModeChangeEvent()
                AddHandler Main.dmMain.DarkModeChangeEvent, AddressOf DmMain_DarkModeChangeEvent
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles Disposed instead of overriding Dispose, with the same rule of removing the handler
    ''' only if one was added.
    ''' </summary>
    Private Sub Me_Disposed() Handles Me.Disposed
        If _Flag Then RemoveHandler Main.dmMain.DarkModeChangeEvent, AddressOf DmMain_DarkModeChangeEvent
    End Sub

    Private Sub DmMain_DarkModeChangeEvent()
        If Main.IsDarkMode = False Then
            BackColor = _OriginalBackColor
            ForeColor = _OriginalForeColor
            BorderStyle = _OriginalBorderStyle
        Else
            ' A name containing "_special_dm_1" gets plain black and white instead of the palette,
            ' and its font is left as is.
            If Name.Contains("_special_dm_1") Then
                BackColor = Color.Black
                ForeColor = Color.White
                BorderStyle = BorderStyle.FixedSingle
            Else
                BackColor = DMColors.Background
                ForeColor = DMColors.Text

                If Not String.IsNullOrEmpty(DarkMode.DMFont) Then
                    Font = New Font(DarkMode.DMFont, Font.Size)
                End If

                BorderStyle = BorderStyle.FixedSingle
            End If
        End If

        Try
            ' Reading Handle creates the window handle if needed; any exception from the theme
            ' call is ignored so the repaint still happens.
            DarkMode.SetWindowTheme(Handle, Main.IsDarkMode)
        Catch ex As Exception
        End Try

        Invalidate()
    End Sub
End Class


Public Class DMToolStrip
    Inherits ToolStrip
    Sub New()
        MyBase.New()
        ' The renderer is fixed at construction; this class holds no mode state and subscribes to
        ' no event.
        RenderMode = ToolStripRenderMode.Professional
        Renderer = New DMRendererMenuStripContextMenuStrip()
    End Sub
End Class


Public Class DMToolStripComboBox
    Inherits ToolStripComboBox
    Dim _Flag As Boolean
    Dim _OriginalBackColor As Color
    Dim _OriginalForeColor As Color

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Runs on BackColorChanged. Setting BackColor inside DmMain_DarkModeChangeEvent raises this
    ''' event again, but _Flag is already True, so it returns without recursing.
    ''' </summary>
    Private Sub Me_VisibleChanged(sender As Object, e As EventArgs) Handles Me.BackColorChanged
        If General.IsDesignMode Then
            Exit Sub
        End If

        If Me.Visible = True Then
            If _Flag = False Then
                _Flag = True
                _OriginalBackColor = BackColor
                _OriginalForeColor = ForeColor
                DmMain_DarkModeChangeEvent()
                AddHandler Main.dmMain.DarkModeChangeEvent, AddressOf DmMain_DarkModeChangeEvent
            End If
        End If
    End Sub

    Private Sub Me_Disposed() Handles Me.Disposed
        If _Flag Then RemoveHandler Main.dmMain.DarkModeChangeEvent, AddressOf DmMain_DarkModeChangeEvent
    End Sub

    Private Sub DmMain_DarkModeChangeEvent()
        If Main.IsDarkMode = False Then
            BackColor = _OriginalBackColor
            ForeColor = _OriginalForeColor
        Else
            ' Dark mode uses DMColors.Menu here rather than the Background color the other
            ' controls use.
            BackColor = DMColors.Menu
            ForeColor = DMColors.Text
        End If

        Invalidate()
    End Sub
End Class


Public Class DMToolStripSeparator
    Inherits ToolStripSeparator
    ''' <summary>
    ''' Caption drawn centered over the separator, set through Text1.
    ''' </summary>
    Private _Text As String = String.Empty
    Private _NoShowLine As Boolean = False

    Public Sub New()
        ' AutoSize off keeps the assigned width and height that the centering below relies on.
        AutoSize = False
    End Sub

    Private Sub MyToolStripSeparator_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Me.Paint
        Dim BackColor As Color
        Dim ForeColor As Color

        If Main.IsDarkMode = False Then
            BackColor = SystemColors.Control
            ForeColor = SystemColors.ControlText
        Else
            BackColor = DMColors.Control
            ForeColor = DMColors.Text
        End If

        Dim size As SizeF = e.Graphics.MeasureString(_Text, Me.Font)

        Dim stringFormat As New StringFormat()
        stringFormat.Alignment = StringAlignment.Center
        stringFormat.LineAlignment = StringAlignment.Center

        If _NoShowLine = False Then
            ' Example: width 200 and a text 60 wide give leftX 70, so the band starts at 67 and is
            ' 200 - 140 + 6 = 66 wide, three pixels past the text on each side.
            Dim leftX As Integer = CInt((Me.Width - size.Width) / 2)

            ' With an empty caption no band is drawn and the item's area is left as it was.
            If _Text <> String.Empty Then
                Using backBrush As New SolidBrush(BackColor)
                    e.Graphics.FillRectangle(backBrush, New Rectangle(leftX - 3, 0, Me.Width - (leftX * 2) + 6, Me.Height))
                End Using
            End If
        Else
            ' With NoShowLine set, the whole item area is covered, hiding anything already drawn
            ' on it.
            Using backBrush As New SolidBrush(BackColor)
                e.Graphics.FillRectangle(backBrush, New Rectangle(0, 0, Me.Width, Me.Height))
            End Using
        End If

        Using foreBrush As New SolidBrush(ForeColor)
            e.Graphics.DrawString(_Text, Me.Font, foreBrush, New Rectangle(0, 0, Me.Width, Me.Height), stringFormat)
        End Using
        stringFormat.Dispose()
    End Sub

    ''' <summary>
    ''' Separate from the inherited Text; setting it does not repaint, so a new caption appears at
    ''' the next paint.
    ''' </summary>
    Public Property Text1 As String
        Get
            Return _Text
        End Get
        Set(value As String)
            _Text = value
        End Set
    End Property

    Public Property NoShowLine As Boolean
        Get
            Return _NoShowLine
        End Get
        Set(ByVal value As Boolean)
            _NoShowLine = value
        End Set
    End Property
End Class


Public Class DMTrackBar
    Inherits TrackBar
    Dim _Flag As Boolean
    Dim _OriginalBackColor As System.Drawing.Color
    Dim _OriginalForeColor As System.Drawing.Color

    Private Sub Me_VisibleChanged() Handles Me.VisibleChanged
        If General.IsDesignMode Then
            Exit Sub
        End If

        If Me.Visible = True Then
            If Me.Name.Contains("_no_dm") Then Exit Sub
            If _Flag = False Then
                _Flag = True
                _OriginalBackColor = BackColor
                _OriginalForeColor = ForeColor
                DmMain_DarkModeChangeEvent()
                AddHandler Main.dmMain.DarkModeChangeEvent, AddressOf DmMain_DarkModeChangeEvent
            End If
        End If
    End Sub

    Private Sub Me_Disposed() Handles Me.Disposed
        If _Flag Then RemoveHandler Main.dmMain.DarkModeChangeEvent, AddressOf DmMain_DarkModeChangeEvent
    End Sub

    ''' <summary>
    ''' Same switch as the text box, but no theme call or Invalidate follows.
    ''' </summary>
    Private Sub DmMain_DarkModeChangeEvent()
        If Main.IsDarkMode = False Then
            BackColor = _OriginalBackColor
            ForeColor = _OriginalForeColor
        Else
            BackColor = DMColors.Background
            ForeColor = DMColors.Text

            If Not String.IsNullOrEmpty(DarkMode.DMFont) Then
                Font = New Font(DarkMode.DMFont, Font.Size)
            End If
        End If
    End Sub
End Class


Public Class DMTreeView
    Inherits TreeView
    Private _Flag As Boolean
    Private _OriginalBackColor As System.Drawing.Color
    Private _OriginalForeColor As System.Drawing.Color

    Public Sub New()
        _Flag = False
    End Sub

    ''' <summary>
    ''' Handle creation also runs initialization, so a tree that is already visible is themed
    ''' without a VisibleChanged event; _Flag stops the two paths from subscribing twice.
    ''' </summary>
    Private Sub DMTreeView_HandleCreated(sender As Object, e As EventArgs) Handles Me.HandleCreated
        Me_VisibleChanged()
    End Sub

    Private Sub Me_VisibleChanged() Handles Me.VisibleChanged
        If General.IsDesignMode Then
            Exit Sub
        End If

        If Me.Visible = True Then
            If Me.Name.Contains("_no_dm") Then Exit Sub
            If _Flag = False Then
                _Flag = True
                _OriginalBackColor = BackColor
                _OriginalForeColor = ForeColor
                DmMain_DarkModeChangeEvent()
                AddHandler Main.dmMain.DarkModeChangeEvent, AddressOf DmMain_DarkModeChangeEvent
            End If
        End If
    End Sub

    Private Sub Me_Disposed() Handles Me.Disposed
        If _Flag Then RemoveHandler Main.dmMain.DarkModeChangeEvent, AddressOf DmMain_DarkModeChangeEvent
    End Sub

    Private Sub DmMain_DarkModeChangeEvent()
        BackColor = DMColors.Background
        ForeColor = DMColors.Text

        If Main.IsDarkMode = False Then
            BackColor = _OriginalBackColor
            ForeColor = _OriginalForeColor
        Else
            BackColor = DMColors.Background
            ForeColor = DMColors.Text

            If Not String.IsNullOrEmpty(DarkMode.DMFont) Then
                Font = New Font(DarkMode.DMFont, Font.Size)
            End If
        End If

        Try
            ' Same native theme call as the text box, with exceptions ignored.
            DarkMode.SetWindowTheme(Handle, Main.IsDarkMode)
        Catch ex As Exception
        End Try

        Invalidate()
    End Sub
End Class
