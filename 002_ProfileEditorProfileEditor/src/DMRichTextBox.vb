' Dark-mode RichTextBox that, besides the shared capture-and-subscribe pattern, draws its own
' one-pixel border in the non-client area. In dark mode WndProc handles the non-client size
' calculation, shrinking the client area by one pixel per side and storing that thickness in
' BorderRect. It also handles the non-client paint, filling that frame with the border color after
' the default painting. Every mode change applies DarkMode.SetWindowTheme to the handle, and a
' Dispose override unsubscribes.
Imports System.Runtime.InteropServices

Public Class DMRichTextBox
    Inherits RichTextBox

    Declare Function GetWindowRect Lib "user32.dll" (ByVal hWnd As IntPtr, ByRef lpRect As RECT) As Boolean
    Declare Function GetWindowDC Lib "user32.dll" (ByVal hWnd As IntPtr) As IntPtr
    Declare Function ReleaseDC Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal hDC As IntPtr) As Integer
    Declare Function ExcludeClipRect Lib "gdi32.dll" (ByVal hdc As IntPtr, ByVal nLeftRect As Integer, ByVal nTopRect As Integer, ByVal nRightRect As Integer, ByVal nBottomRect As Integer) As Integer


    Private _Flag As Boolean
    Private _OriginalBackColor As Color
    Private _OriginalForeColor As Color
    Private _OriginalBorderStyle As BorderStyle

    ' Needed for scrollbars, remove wm_ncpaint and wm_nccaclcsize to see difference.
    Private BorderRect As RECT
    ''' <summary>
    ''' Four Integers in sequential layout (left, top, right, bottom), marshaled to and from the
    ''' message's LParam.
    ''' </summary>
    Structure RECT
        Dim Left As Integer
        Dim Top As Integer
        Dim Right As Integer
        Dim Bottom As Integer
        Public Sub New(left As Integer, top As Integer, right As Integer, bottom As Integer)
            Me.Left = left
            Me.Top = top
            Me.Right = right
            Me.Bottom = bottom
        End Sub
    End Structure
    ''' <summary>
    ''' Matches the block LParam points to when WParam is nonzero: three rectangles, then a pointer.
    ''' </summary>
    Structure NCCALCSIZE_PARAMS
        Dim rgrc0 As RECT
        Dim rgrc1 As RECT
        Dim rgrc2 As RECT
        Dim lppos As IntPtr
    End Structure

    Private Sub Me_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If General.IsDesignMode Then Return
        If Visible = True Then
            If Name.Contains("_no_dm") Then Return
            If Not _Flag Then
                _Flag = True
                _OriginalBackColor = BackColor
                _OriginalForeColor = ForeColor
                _OriginalBorderStyle = BorderStyle
                DmMain_DarkModeChangeEvent()
                AddHandler Main.dmMain.DarkModeChangeEvent, AddressOf DmMain_DarkModeChangeEvent
            End If
        End If
    End Sub

    Private Sub DmMain_DarkModeChangeEvent()
        If Main.IsDarkMode = False Then
            ' Back to Normal
            BackColor = _OriginalBackColor
            ForeColor = _OriginalForeColor
            BorderStyle = _OriginalBorderStyle

        Else
            ' Names containing "_special_dm_1" get plain black and white and keep their font.
            ' Either dark branch removes the border, leaving the frame to WndProc.
            If Name.Contains("_special_dm_1") Then
                BackColor = Color.Black
                ForeColor = Color.White
                BorderStyle = BorderStyle.None

            Else
                ' DarkMode
                BackColor = DMColors.Background
                ForeColor = DMColors.Text
                If Not String.IsNullOrEmpty(DarkMode.DMFont) Then
                    Font = New Font(DarkMode.DMFont, Font.Size)
                End If
                BorderStyle = BorderStyle.None
            End If
        End If
        ' Reading Handle creates the window if needed. Exceptions from the theme call are
        ' swallowed, so the colors still apply.
        Try
            DarkMode.SetWindowTheme(Handle, Main.IsDarkMode)
        Catch ex As Exception
        End Try
        Invalidate()
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing AndAlso _Flag Then
            RemoveHandler Main.dmMain.DarkModeChangeEvent, AddressOf DmMain_DarkModeChangeEvent
            _Flag = False
        End If
        MyBase.Dispose(disposing)
    End Sub

    ' Needed to make modern scrollbars work on this control
    Protected Overrides Sub WndProc(ByRef m As Message)
        If Not Main.IsDarkMode Then
            MyBase.WndProc(m)
            Return
        End If
        Try
            Select Case m.Msg
                ' &H85 is the non-client paint and &H83 the non-client size calculation;
                ' exceptions on either path are swallowed.
                Case &H85 : WmNcpaint(m)
                Case &H83 : WmNccalcsize(m)
                Case Else
                    MyBase.WndProc(m)
            End Select
        Catch ex As Exception
        End Try
    End Sub
    Private Sub WmNccalcsize(ByRef m As Message)
        MyBase.WndProc(m)
        Dim originalRect As RECT
        Dim nc As NCCALCSIZE_PARAMS = New NCCALCSIZE_PARAMS()
        ' With a nonzero WParam, the first rectangle of the parameter block is the proposed client
        ' area; otherwise LParam holds one RECT.
        If Not m.WParam = IntPtr.Zero Then
            nc = Marshal.PtrToStructure(m.LParam, GetType(NCCALCSIZE_PARAMS))
            originalRect = CType(nc.rgrc0, RECT)
        Else
            originalRect = Marshal.PtrToStructure(m.LParam, GetType(RECT))
        End If
        Dim rc As RECT = originalRect

        rc.Left += 1
        rc.Top += 1
        rc.Right -= 1
        rc.Bottom -= 1

        ' Example: a proposed client area (10,20,110,70) becomes (11,21,109,69), so BorderRect is
        ' (1,1,1,1).
        BorderRect = New RECT(rc.Left - originalRect.Left,
                              rc.Top - originalRect.Top,
                              originalRect.Right - rc.Right,
                              originalRect.Bottom - rc.Bottom)

        If m.WParam = IntPtr.Zero Then
            Marshal.StructureToPtr(rc, m.LParam, False)
        Else
            nc.rgrc0 = rc
            Marshal.StructureToPtr(nc, m.LParam, False)
        End If

        m.Result = New IntPtr(&H300%)
    End Sub
    Private Sub WmNcpaint(ByRef m As Message)
        MyBase.WndProc(m)
        Dim rc As New RECT
        ' GetWindowRect gives screen coordinates, and subtracting left and top makes them
        ' window-relative. Example: (300,200,420,260) becomes (0,0,120,60), then (1,1,119,59)
        ' after the inset.
        GetWindowRect(Handle, rc)
        rc.Right -= rc.Left
        rc.Bottom -= rc.Top
        rc.Top = 0
        rc.Left = 0

        rc.Left += BorderRect.Left
        rc.Top += BorderRect.Top
        rc.Right -= BorderRect.Right
        rc.Bottom -= BorderRect.Bottom

        Dim hdc As IntPtr = GetWindowDC(Handle)
        ' Excluding the inner rectangle limits the clear below to the frame. Until the first size
        ' calculation BorderRect is zero, the whole window is excluded and nothing is painted.
        ExcludeClipRect(hdc, rc.Left, rc.Top, rc.Right, rc.Bottom)

        Using g As Graphics = Graphics.FromHdc(hdc)
            g.Clear(DMColors.BorderColor)
        End Using

        ReleaseDC(Handle, hdc)
        m.Result = IntPtr.Zero
    End Sub
End Class
