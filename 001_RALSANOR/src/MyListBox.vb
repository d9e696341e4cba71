' Provides a list box that lives as a top-level popup window anchored to a ScannerControl, with
' its own item drawing and border. The constructor sets the popup style and parent handle through
' CreateParams, then subscribes to the parent's LocationChanged so the popup follows the parent by
' the same offset. Location is read and written relative to the parent's client origin, although
' the window itself is placed in screen coordinates. Focus, enter, leave and resize changes force
' a frame repaint, and WndProc routes reflected item drawing and non-client painting to the
' private painters.
Option Compare Text

Public Class MyListBox : Inherits ListBox
    Private _Parent As ScannerControl
    Private _Pos As Point
    Private _Initialized As Boolean
    Private _DrawMode As DrawMode = DrawMode.Normal
    Private _NoPaint As Boolean = False

    Public Sub New(Parent1 As ScannerControl, DrawMode1 As DrawMode, Name1 As String, Visible1 As Boolean)
        Me.Name = Name1
        Me.Visible = Visible1
        Me.Font = Parent1.Font
        BackColor = If(Main.IsDarkMode, DMColors.Background, SystemColors.Window)
        ForeColor = If(Main.IsDarkMode, DMColors.Text, SystemColors.WindowText)
        Me._DrawMode = DrawMode1
        Me.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me._Parent = Parent1
        Me._Initialized = True
        Me.SetTopLevel(True)
        AddHandler Me._Parent.LocationChanged, AddressOf parent_LocationChanged
        Me._Pos = Me._Parent.Location
    End Sub

    Public Shadows Property Location As Point
        Get
            ' A top-level window's Left and Top are screen coordinates, so converting them gives
            ' the position inside the parent's client area.
            Return Me._Parent.PointToClient(New Point(Me.Left, Me.Top))
        End Get
        Set
            Dim location1 As Point = Me._Parent.PointToScreen(Point.Empty)
            MyBase.Location = New Point(location1.X + Value.X, location1.Y + Value.Y)
        End Set
    End Property

    Protected Overrides ReadOnly Property DefaultSize As Size
        Get
            ' The base constructor asks for this before the fields are set, so an empty size is
            ' returned until the constructor finishes.
            Return If(Me._Initialized, MyBase.DefaultSize, System.Drawing.Size.Empty)
        End Get
    End Property

    Protected Overrides Sub SetBoundsCore(x As Integer, y As Integer, width As Integer, height As Integer, specified As BoundsSpecified)
        ' Bounds requests made during base construction are dropped; the initial position comes
        ' from CreateParams instead.
        If Me._Initialized Then
            MyBase.SetBoundsCore(x, y, width, height, specified)
        End If
    End Sub

    Private Sub parent_LocationChanged(sender As Object, e As EventArgs)
        ' Moves the popup by the parent's displacement: parent from (100,50) to (130,40) moves a
        ' popup at (200,300) to (230,290); _Pos then records the new parent position for the next
        ' move.
        MyBase.Location = New Point(Me.Left + Me._Parent.Left - Me._Pos.X, Me.Top + Me._Parent.Top - Me._Pos.Y)
        Me._Pos = Me._Parent.Location
        Dim ControlBoxTop As Integer
        ' Only the list named "MyListBox2" recomputes its height, using the bottom of whichever
        ' checkbox is visible; ControlBoxTop stays 0 if neither is.
        If Name = "MyListBox2" AndAlso Visible Then
            If _Parent.CheckBoxA2.Visible Then
                ControlBoxTop = _Parent.PanelBC.Top + _Parent.CheckBoxA2.Bottom + 6
            ElseIf _Parent.CheckBoxBC3.Visible Then
                ControlBoxTop = _Parent.PanelBC.Top + _Parent.CheckBoxBC3.Bottom + 6
            End If
            Dim H = _Parent.GetHeightListBox(Me, ControlBoxTop)
            If Height <> H - 12 Then Height = H
        End If
    End Sub

    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            Dim params As CreateParams = MyBase.CreateParams
            If Me._Parent IsNot Nothing AndAlso Not Me.DesignMode Then
                ' Adds the Win32 popup, visible and vertical-scrollbar window styles.
                params.Style = (params.Style Or &H80000000 Or &H10000000 Or &H200000)
                If Me._DrawMode = DrawMode.OwnerDrawFixed Then
                    ' The list-box fixed owner-draw style makes Windows send WM_DRAWITEM, which
                    ' arrives here reflected.
                    params.Style = (params.Style Or &H10)
                End If
                ' Owning the window by the parent handle keeps the popup above the parent while
                ' staying a separate top-level window.
                params.Parent = Me._Parent.Handle
                Dim location As Point = Me._Parent.PointToScreen(Point.Empty)
                params.X = location.X
                params.Y = location.Y
                params.Width = MyBase.DefaultSize.Width
                params.Height = MyBase.DefaultSize.Height
            End If
            Return params
        End Get
    End Property

    Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        ' Hover selects the item under the cursor; off the items IndexFromPoint returns -1, which
        ' clears the selection.
        Dim I = IndexFromPoint(e.Location)
        SelectedIndex = I
    End Sub

    Protected Overrides Sub OnGotFocus(e As EventArgs)
        MyBase.OnGotFocus(e)
        Invalidate1("OnGotFocus")
    End Sub

    Protected Overrides Sub OnLostFocus(e As EventArgs)
        MyBase.OnLostFocus(e)
        Invalidate1("OnLostFocus")
    End Sub

    Protected Overrides Sub OnEnter(e As EventArgs)
        MyBase.OnEnter(e)
        Invalidate1("OnEnter")
    End Sub

    Protected Overrides Sub OnLeave(e As EventArgs)
        MyBase.OnLeave(e)
        Invalidate1("OnLeave")
    End Sub

    Protected Overrides Sub OnResize(e As EventArgs)
        MyBase.OnResize(e)
        Invalidate1("OnResize")
    End Sub

    Private Sub Invalidate1(From As String)
        If Not Visible Then Return
        ' The Frame flag makes Windows send WM_NCPAINT, so the custom border is redrawn along with
        ' the client area.
        Native.RedrawWindow(Handle, IntPtr.Zero, IntPtr.Zero, Native.RedrawWindowFlags.Invalidate Or Native.RedrawWindowFlags.Frame)
    End Sub

    Protected Overrides Sub WndProc(ByRef m As Message)
        Select Case m.Msg
            Case &H202B ' WM_REFLECT + WM_DRAWITEM
                ' With NoPaint set the message is swallowed and no item is drawn.
                If Not Me._NoPaint Then WmReflectDrawItem(m)
            Case 133 ' WM_NCPAINT
                WmNcPaint(m)
            Case Else
                MyBase.WndProc(m)
        End Select
    End Sub

    Private Sub WmReflectDrawItem(ByRef m As Message)
        ' Unpacks the DRAWITEMSTRUCT from lParam, selects the halftone palette into its device
        ' context, and raises OnDrawItem with the item's index, state and rectangle, restoring the
        ' previous palette afterwards.
        Dim structure1 As Native.DRAWITEMSTRUCT = CType(m.GetLParam(GetType(Native.DRAWITEMSTRUCT)), Native.DRAWITEMSTRUCT)
        Dim hdc As IntPtr = structure1.hDC
        Dim halftonePalette As IntPtr = Me.SetUpPalette(hdc, False, False)
        Try
            Dim graphics1 As Graphics = Graphics.FromHdcInternal(hdc)
            Try
                Dim itemRect As Rectangle = Rectangle.FromLTRB(structure1.rcItem.Left, structure1.rcItem.Top, structure1.rcItem.Right, structure1.rcItem.Bottom)
                If Me.HorizontalScrollbar Then
                    If Me.MultiColumn Then
                        itemRect.Width = Math.Max(Me.ColumnWidth, itemRect.Width)
                    Else
                        itemRect.Width = Math.Max(Me.ColumnWidth, itemRect.Width)
                    End If
                End If
                Me.OnDrawItem(New DrawItemEventArgs(graphics1, Me.Font, itemRect, structure1.itemID, CType(structure1.itemState, System.Windows.Forms.DrawItemState), Me.ForeColor, Me.BackColor))
            Finally
                graphics1.Dispose()
            End Try
        Finally
            If halftonePalette <> IntPtr.Zero Then
                Native.SelectPalette(New System.Runtime.InteropServices.HandleRef(Nothing, hdc), New System.Runtime.InteropServices.HandleRef(Nothing, halftonePalette), 0)
            End If
        End Try
        ' A nonzero result tells Windows the item was drawn.
        m.Result = New IntPtr(1)
    End Sub

    Private Sub WmNcPaint(ByRef m As Message)
        ' The whole-window device context includes the non-client area, so the border is painted
        ' over the Fixed3D frame instead of letting the base draw it.
        Dim windowDC As IntPtr = Native.GetWindowDC(m.HWnd)
        Using graphics1 As Graphics = Graphics.FromHdc(windowDC)
            graphics1.DrawRectangle(SystemPens.MenuHighlight, New Rectangle(0, 0, Width - 1, Height - 1))
            Using pen1 As New Pen(BackColor)
                ' The inner rectangle in the back colour hides the remaining 3D edge just inside
                ' the highlight line.
                graphics1.DrawRectangle(pen1, New Rectangle(1, 1, Width - 3, Height - 3))
            End Using
        End Using
        Native.ReleaseDC(m.HWnd, windowDC)
    End Sub

    Public Property NoPaint As Boolean
        Get
            Return Me._NoPaint
        End Get
        Set
            Me._NoPaint = Value
        End Set
    End Property

    ''' <summary>
    ''' Selects the halftone palette into dc (as a background palette unless force is set) and
    ''' returns the previously selected palette so the caller can restore it; realizing only happens
    ''' when requested and a previous palette existed.
    ''' </summary>
    Private Function SetUpPalette(dc As IntPtr, force As Boolean, RealizePalette1 As Boolean) As IntPtr
        Dim halftonePalette As IntPtr = Graphics.GetHalftonePalette()
        Dim handleRef1 As New System.Runtime.InteropServices.HandleRef(Nothing, dc)
        Dim handleRef2 As New System.Runtime.InteropServices.HandleRef(Nothing, halftonePalette)
        Dim intPtr3 As IntPtr = Native.SelectPalette(handleRef1, handleRef2, If(force, 0, 1))
        If (intPtr3 <> IntPtr.Zero) AndAlso RealizePalette1 Then
            Native.RealizePalette(New System.Runtime.InteropServices.HandleRef(Nothing, dc))
        End If
        Return intPtr3
    End Function
End Class
