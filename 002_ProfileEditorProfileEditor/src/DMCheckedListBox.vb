''' <summary>
''' CheckedListBox that switches between its recorded colors and border style and the dark palette.
''' On its first visible showing at runtime, skipped for names containing "_no_dm", it records those
''' values, applies the current mode, then subscribes to Main.dmMain's DarkModeChangeEvent,
''' unsubscribing on Disposed. Dark mode sets a single fixed border and an optional font. Each
''' switch also passes the control's handle and the mode to DarkMode.SetWindowTheme, ignoring any
''' exception it throws.
''' </summary>
Public Class DMCheckedListBox : Inherits CheckedListBox
  Dim _Flag As Boolean
  Dim _OriginalBackColor As System.Drawing.Color
  Dim _OriginalForeColor As System.Drawing.Color
  Dim _OriginalBorderStyle As System.Windows.Forms.BorderStyle

  Private Sub Me_VisibleChanged() Handles Me.VisibleChanged
    If General.IsDesignMode Then Exit Sub
    If Visible Then
      If Name.Contains("_no_dm") Then Exit Sub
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

  Private Sub Me_Disposed() Handles Me.Disposed
    If _Flag Then RemoveHandler Main.dmMain.DarkModeChangeEvent, AddressOf DmMain_DarkModeChangeEvent
  End Sub

  Private Sub DmMain_DarkModeChangeEvent()
    If Not Main.IsDarkMode Then
      BackColor = _OriginalBackColor
      ForeColor = _OriginalForeColor
      BorderStyle = _OriginalBorderStyle
    Else
      BackColor = DMColors.Background
      ForeColor = DMColors.Text
      If Not String.IsNullOrEmpty(DarkMode.DMFont) Then
        Font = New Font(DarkMode.DMFont, Font.Size)
      End If
      BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    End If

    Try
      DarkMode.SetWindowTheme(Handle, Main.IsDarkMode)
    Catch ex As Exception

    End Try
    Invalidate()
  End Sub

End Class
