' Gives a ComboBox a dark look that follows the program's dark-mode switch. On its first visible
' show the control records its light colors and flat style, applies the current mode and
' subscribes to Main.dmMain.DarkModeChangeEvent. The handler swaps colors and themes the drop-down
' list window. In dark mode WndProc lets the default window procedure draw only the text area,
' then draws the frame, the drop-down button and its arrow itself, and answers WM_CTLCOLORLISTBOX
' with a cached brush. The mouse handlers track whether the pointer is over the button so that the
' next paint can highlight it.
Imports System.Runtime.InteropServices

Public Class DMComboBox
    Inherits ComboBox

    ''' <summary>
    ''' Win32 painting and GDI region calls that WndProc uses to paint straight into the window's DC
    ''' under a clip region.
    ''' </summary>
    <DllImport("user32.dll")> _
    Private Shared Function BeginPaint(ByVal hWnd As IntPtr, <[In](), Out()> ByRef lpPaint As PAINTSTRUCT) As IntPtr
    End Function
    <DllImport("user32.dll")> _
    Private Shared Function EndPaint(ByVal hWnd As IntPtr, ByRef lpPaint As PAINTSTRUCT) As Boolean
    End Function

    <DllImport("gdi32.dll")> _
    Public Shared Function SelectClipRgn(hDC As IntPtr, hRgn As IntPtr) As Int32
    End Function

    <DllImport("user32.dll")>
    Public Shared Function GetUpdateRgn(hwnd As IntPtr, hrgn As IntPtr, fErase As Boolean) As Integer
    End Function

    <DllImport("gdi32.dll")>
    Friend Shared Function DeleteObject(hObject As IntPtr) As Boolean
    End Function
    <DllImport("gdi32.dll")>
    Private Shared Function CreateRectRgn(x1 As Integer, y1 As Integer, x2 As Integer, y2 As Integer) As IntPtr
    End Function
    <DllImport("gdi32.dll")> _
    Private Shared Function CreateSolidBrush(ByVal color As Integer) As IntPtr
    End Function
    <DllImport("gdi32.dll")> _
    Private Shared Function SetBkColor(ByVal hdc As IntPtr, ByVal color As Integer) As Integer
    End Function

    ''' <summary>
    ''' Set on the first visible show, so the originals are captured and the handler is added only
    ''' once; Dispose also reads it to know whether a handler exists.
    ''' </summary>
    Private _Flag As Boolean
    Private _OriginalBackColor As Color
    Private _OriginalForeColor As Color
    Private _OriginalFlatStyle As FlatStyle
    ''' <summary>
    ''' The drop-down button area from the last dark paint, used by the mouse handlers for
    ''' hit-testing and partial invalidation; it stays Nothing until the first such paint.
    ''' </summary>
    Private _Region As System.Drawing.Region
    Private _InnerBorderColor As Color
    Private _OuterBorderColor As Color
    Private _ArrowColor As Color
    Private _ButtonColor As Color
    ''' <summary>
    ''' True while the pointer is over _Region; the next paint then fills the button DimGray.
    ''' </summary>
    Private _OverRegion As Boolean = False
    ''' <summary>
    ''' Width of the drawn button, taken from the system scroll bar arrow width on first show; zero
    ''' until then.
    ''' </summary>
    Private _DropDownButtonWidth As Integer
    ''' <summary>
    ''' Brush returned for WM_CTLCOLORLISTBOX and the Win32 color it was made with; this control
    ''' owns it and deletes it in Dispose.
    ''' </summary>
    Private _ListBrush As IntPtr = IntPtr.Zero
    Private _ListBrushColor As Integer

    ''' <summary>
    ''' Matches the Win32 PAINTSTRUCT: the RECT is flattened into four Integers and the 32 reserved
    ''' bytes into eight Integers, and the Boolean fields marshal as 4-byte BOOL.
    ''' </summary>
    Private Structure PAINTSTRUCT
        Public hdc As IntPtr
        Public fErase As Boolean
        Public rcPaint_left As Integer
        Public rcPaint_top As Integer
        Public rcPaint_right As Integer
        Public rcPaint_bottom As Integer
        Public fRestore As Boolean
        Public fIncUpdate As Boolean
        Public reserved1 As Integer
        Public reserved2 As Integer
        Public reserved3 As Integer
        Public reserved4 As Integer
        Public reserved5 As Integer
        Public reserved6 As Integer
        Public reserved7 As Integer
        Public reserved8 As Integer
    End Structure

    ''' <summary>
    ''' Return codes of SelectClipRgn and GetUpdateRgn that describe the resulting region.
    ''' </summary>
    Public Enum RegionFlags
        [ERROR] = 0
        NULLREGION = 1
        SIMPLEREGION = 2
        COMPLEXREGION = 3
    End Enum

    Private Const WM_PAINT As Integer = &HF

    Public Sub New()
        SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
    End Sub

    Private Sub Me_VisibleChanged() Handles Me.VisibleChanged
        ' In the designer nothing is captured or subscribed.
        If General.IsDesignMode() Then
            Exit Sub
        End If

        If Me.Visible Then

            ' A name that contains "_no_dm" keeps the control from capturing its values and from
            ' subscribing to mode changes.
            If Me.Name.Contains("_no_dm") Then
                Exit Sub
            End If

            If Not _Flag Then
                _Flag = True

                ' The originals are read before the first mode change is applied; otherwise the
                ' dark values would be saved as the light ones.
                _OriginalBackColor = BackColor
                _OriginalForeColor = ForeColor
                _OriginalFlatStyle = FlatStyle
                _DropDownButtonWidth = SystemInformation.HorizontalScrollBarArrowWidth

                ' Applies the current mode once now, then again on each later mode change.
                DmMain_DarkModeChangeEvent()
                AddHandler Main.dmMain.DarkModeChangeEvent, AddressOf DmMain_DarkModeChangeEvent
            End If
        End If
    End Sub

    Private Sub DmMain_DarkModeChangeEvent()
        If Not Main.IsDarkMode Then
            BackColor = _OriginalBackColor
            ForeColor = _OriginalForeColor
            FlatStyle = _OriginalFlatStyle
        Else
            BackColor = DMColors.Background
            ForeColor = DMColors.Text
            If Not String.IsNullOrEmpty(DarkMode.DMFont) Then
                Font = New Font(DarkMode.DMFont, Font.Size)
            End If
            FlatStyle = FlatStyle.Flat
            ' The outer color equals the BackColor just set, so the lines drawn on programRect and
            ' textRect blend into the background, while ClientRect gets the visible border color.
            _OuterBorderColor = BackColor
            _InnerBorderColor = DMColors.BorderColor
        End If

        Dim PCBInfo = New Native.ComboBoxInfo()
        ' cbSize must hold the struct size before GetComboBoxInfo runs. hwndList is the drop-down
        ' list window and is themed with the current mode flag. Any failure is ignored and
        ' Invalidate still runs.
        PCBInfo.cbSize = Marshal.SizeOf(PCBInfo)

        Try
            If Native.GetComboBoxInfo(Me.Handle, PCBInfo) Then
                DarkMode.SetWindowTheme(PCBInfo.hwndList, Main.IsDarkMode)
            End If
        Catch ex As Exception
        End Try

        Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
    End Sub

    Protected Overrides Sub WndProc(ByRef m As Message)
        ' Because of On Error Resume Next, a step in the paint path that fails is skipped and the
        ' next line runs.
        On Error Resume Next
        If Not Main.IsDarkMode Then
            MyBase.WndProc(m)
            Exit Sub
        End If

        Select Case m.Msg
            ' The base handler runs first. Then the list's background color and returned brush are
            ' replaced with BackColor, so the drop-down list paints dark. The brush is created
            ' once per color and reused.
            Case &H138 'WM_CTLCOLORLISTBOX
                MyBase.WndProc(m)
                SetBkColor(m.WParam, ColorTranslator.ToWin32(Me.BackColor))
                Dim clr As Integer = ColorTranslator.ToWin32(Me.BackColor)
                If _ListBrush = IntPtr.Zero OrElse _ListBrushColor <> clr Then
                    If _ListBrush <> IntPtr.Zero Then DeleteObject(_ListBrush)
                    _ListBrush = CreateSolidBrush(clr)
                    _ListBrushColor = clr
                End If
                m.Result = _ListBrush
                Exit Sub
        End Select

        If m.Msg = WM_PAINT Then
            ' The Simple style has no drop-down button and is painted entirely by the base
            ' handler.
            If Not DropDownStyle = ComboBoxStyle.Simple Then
                ' Layout example: a 121x22 client area with a 16 px button gives ClientRect
                ' (0,0,120,21), programRect (1,1,102,19), textRect (2,2,100,17), buttonRect
                ' (104,1,16,20) and arrowpoint (112,11).
                Dim actualRect As Rectangle = ClientRectangle
                Dim ClientRect As New Rectangle(actualRect.Location, New Size(actualRect.Width - 1, actualRect.Height - 1))
                Dim programRect As New Rectangle(ClientRect.X + 1, ClientRect.Y + 1, ClientRect.Width - _DropDownButtonWidth - 2, ClientRect.Height - 2)
                Dim textRect As New Rectangle(programRect.X + 1, programRect.Y + 1, programRect.Width - 2, programRect.Height - 2)
                Dim buttonRect As New Rectangle(programRect.Right + 1, programRect.Y, _DropDownButtonWidth, programRect.Height + 1)

                ' Recomputed on each paint so it follows size changes; the mouse handlers read it.
                _Region = New Region(buttonRect)

                Dim arrowpoint As New Point(buttonRect.Left + (buttonRect.Width / 2), buttonRect.Top + (buttonRect.Height / 2))
                Dim ps As New PAINTSTRUCT()
                Dim hDC As IntPtr
                Dim bFromBeginPaint As Boolean = False
                ' When WParam holds no DC, BeginPaint supplies one and it is stored in WParam so
                ' that DefWndProc paints into the same DC; EndPaint runs only in this case.
                If (m.WParam = IntPtr.Zero) Then
                    hDC = BeginPaint(Handle, ps)
                    m.WParam = hDC
                    bFromBeginPaint = True
                Else
                    hDC = m.WParam
                End If

                ' Clipping to textRect lets the default window procedure draw only the text and
                ' selection, which leaves the frame and button to the drawing below.
                Dim hRgn As IntPtr = CreateRectRgn(textRect.Left, textRect.Top, textRect.Right, textRect.Bottom)
                If hRgn = IntPtr.Zero Then
                    ' Where gdi32 has no region calls (Mono maps it onto libgdiplus, and its WParam
                    ' holds no DC) the base control paints itself, and the frame and button below are
                    ' drawn over it on the window.
                    MyBase.WndProc(m)
                Else
                    SelectClipRgn(hDC, hRgn)
                    DefWndProc(m)
                End If
                DeleteObject(hRgn)

                ' The clip is widened to the whole client area so the frame and button aren't cut
                ' off; if no region can be made, a Graphics from CreateGraphics is used instead of
                ' the DC.
                hRgn = CreateRectRgn(actualRect.Left, actualRect.Top, actualRect.Right, actualRect.Bottom)
                SelectClipRgn(hDC, hRgn)


                Using graphic As Graphics = If(hRgn = IntPtr.Zero, CreateGraphics(), Graphics.FromHdc(hDC))

                    ' The button is filled DimGray when it is hovered or disabled, and with
                    ' BackColor otherwise.
                    Dim buttonColor As Color = BackColor
                    If Enabled AndAlso _OverRegion Then
                        buttonColor = Color.DimGray
                    ElseIf Not Enabled Then
                        buttonColor = Color.DimGray
                    End If

                    Using buttonBrush As New SolidBrush(buttonColor)
                        ' The fill reaches 2 pixels left of buttonRect and 1 pixel above it, which
                        ' also covers the gap next to programRect.
                        graphic.FillRectangle(buttonBrush, buttonRect.X - 2, buttonRect.Y - 1, buttonRect.Width + 2, buttonRect.Height + 1)
                    End Using

                    ' The arrow is a V of two lines that run from 4 px left and right of the
                    ' center to 4 px below it; in the layout example they go from (108,11) and
                    ' (116,11) to (112,15).
                    Using arrowBrush As New Pen(If(Enabled, DMColors.Text, Color.Black))
                        graphic.DrawLine(arrowBrush, New Point(arrowpoint.X - 4, arrowpoint.Y - 0), New Point(arrowpoint.X, arrowpoint.Y + 4))
                        graphic.DrawLine(arrowBrush, New Point(arrowpoint.X + 4, arrowpoint.Y - 0), New Point(arrowpoint.X, arrowpoint.Y + 4))
                    End Using
                    ' ClientRect is one pixel smaller than the client area, so its right and
                    ' bottom lines land inside the control.
                    Using borders = New Pen(_OuterBorderColor)
                        graphic.DrawRectangle(borders, programRect)
                        graphic.DrawRectangle(borders, textRect)
                    End Using

                    Using borders = New Pen(_InnerBorderColor)
                        graphic.DrawRectangle(borders, ClientRect)
                    End Using


                End Using


                If (bFromBeginPaint) Then
                    EndPaint(Handle, ps)
                End If

                ' Releases the widened region; the text-area region was already released above.
                DeleteObject(hRgn)
            Else
                MyBase.WndProc(m)
            End If
        Else
            MyBase.WndProc(m)
            Exit Sub
        End If

    End Sub

    Private Sub Me_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        If Not Main.IsDarkMode Then Exit Sub
        If _Region Is Nothing Then Exit Sub

        If _Region.IsVisible(e.X, e.Y) Then
            _OverRegion = True
        Else
            _OverRegion = False
        End If

        ' Only the button area is invalidated, so a hover change repaints just the button.
        Invalidate(_Region)
    End Sub

    Private Sub Me__MouseLeave(sender As Object, e As EventArgs) Handles Me.MouseLeave
        If Not Main.IsDarkMode Then Exit Sub
        If _Region Is Nothing Then Exit Sub

        _OverRegion = False
        Invalidate(_Region)
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        ' The handler is removed only if it was added. The list brush is a GDI handle and is
        ' deleted whether Dispose runs from disposing or from finalizing.
        If disposing AndAlso _Flag Then RemoveHandler Main.dmMain.DarkModeChangeEvent, AddressOf DmMain_DarkModeChangeEvent
        If _ListBrush <> IntPtr.Zero Then
            DeleteObject(_ListBrush)
            _ListBrush = IntPtr.Zero
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
