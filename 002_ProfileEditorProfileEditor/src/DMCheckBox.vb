''' <summary>
''' CheckBox that toggles between its own starting colors and appearance and the dark palette. The
''' first time it becomes visible outside design mode, unless its name contains "_no_dm", it records
''' back color, fore color and Appearance, applies the current mode and subscribes to Main.dmMain's
''' DarkModeChangeEvent. Disposed removes the handler only if it was added. Dark mode forces Normal
''' appearance and may swap the font, and UseVisualStyleBackColor is kept across each switch.
''' </summary>
Public Class DMCheckBox : Inherits CheckBox
  Dim _Flag As Boolean
  Dim _OriginalBackColor As System.Drawing.Color
  Dim _OriginalForeColor As System.Drawing.Color
  Dim _OriginalAppearance As System.Windows.Forms.Appearance

  Private Sub Me_VisibleChanged() Handles Me.VisibleChanged
    If General.IsDesignMode Then Exit Sub
    If Visible Then
      If Name.Contains("_no_dm") Then Exit Sub
      If Not _Flag Then
        _Flag = True

        _OriginalBackColor = BackColor
        _OriginalForeColor = ForeColor
        _OriginalAppearance = Appearance

        DmMain_DarkModeChangeEvent()
        AddHandler Main.dmMain.DarkModeChangeEvent, AddressOf DmMain_DarkModeChangeEvent
      End If
    End If
  End Sub

  Private Sub Me_Disposed() Handles Me.Disposed
    If _Flag Then RemoveHandler Main.dmMain.DarkModeChangeEvent, AddressOf DmMain_DarkModeChangeEvent
  End Sub

  Private Sub DmMain_DarkModeChangeEvent()
    Dim tmp As Boolean = UseVisualStyleBackColor
    If Not Main.IsDarkMode Then
      BackColor = _OriginalBackColor
      ForeColor = _OriginalForeColor
      Appearance = _OriginalAppearance
    Else
      BackColor = DMColors.Background
      ForeColor = DMColors.Text
      If Not String.IsNullOrEmpty(DarkMode.DMFont) Then
        Font = New Font(DarkMode.DMFont, Font.Size)
      End If
      Appearance = System.Windows.Forms.Appearance.Normal
    End If

    UseVisualStyleBackColor = tmp
    Invalidate()
  End Sub

End Class
