' Button that swaps between its designer-set colors and a dark palette. Its first runtime showing
' takes a snapshot of back color, fore color and flat style, applies the current mode, then
' subscribes to Main.dmMain's DarkModeChangeEvent, and Disposed unsubscribes. The snapshot must be
' taken before any dark styling, because light mode restores exactly those stored values.
Imports System.Drawing.Drawing2D

Public Class DMButton : Inherits Button
  Dim _Flag As Boolean
  Dim _OriginalBackColor As System.Drawing.Color
  Dim _OriginalForeColor As System.Drawing.Color
  Dim _OriginalFlatStyle As System.Windows.Forms.FlatStyle

  Private Sub Me_VisibleChanged() Handles Me.VisibleChanged
    If General.IsDesignMode Then Exit Sub
    If Visible Then
      ' Buttons whose names contain "_no_dm" are never themed or subscribed, and _Flag stops later
      ' visibility changes from taking a new snapshot of colors that are already dark.
      If Name.Contains("_no_dm") Then Exit Sub
      If Not _Flag Then
        _Flag = True
        _OriginalBackColor = BackColor
        _OriginalForeColor = ForeColor
        _OriginalFlatStyle = FlatStyle
        DmMain_DarkModeChangeEvent()
        AddHandler Main.dmMain.DarkModeChangeEvent, AddressOf DmMain_DarkModeChangeEvent
      End If
    End If
  End Sub

  Private Sub Me_Disposed() Handles Me.Disposed
    If _Flag Then RemoveHandler Main.dmMain.DarkModeChangeEvent, AddressOf DmMain_DarkModeChangeEvent
  End Sub

  Private Sub DmMain_DarkModeChangeEvent()
    ' UseVisualStyleBackColor is read before the colors change and set back at the end, so each
    ' switch leaves that setting as it was.
    Dim tmp As Boolean = UseVisualStyleBackColor

    If Not Main.IsDarkMode Then
      BackColor = _OriginalBackColor
      ForeColor = _OriginalForeColor
      FlatStyle = _OriginalFlatStyle
    Else

      BackColor = DMColors.Control
      FlatStyle = FlatStyle.Flat
      FlatAppearance.CheckedBackColor = DMColors.ButtonHighLight

      Dim ParentForm = FindForm()

      ' The form's accept button gets the highlight border, while other buttons, and a button not
      ' yet placed on a form, get the light border.
      If ParentForm IsNot Nothing AndAlso ParentForm.AcceptButton Is Me Then
        FlatAppearance.BorderColor = DMColors.ButtonHighLight
      Else
        FlatAppearance.BorderColor = DMColors.ControlLight
      End If

      '/// Keep and use the Red Text as DMSelectionHighLight
      If ForeColor = Color.Red OrElse ForeColor = Color.DarkRed Then
        ForeColor = DMColors.Button_Lable_Highlight
        If Not String.IsNullOrEmpty(DarkMode.DMFont) Then
          Font = New Font(DarkMode.DMFont, Font.Size)
        End If
      ElseIf ForeColor = Color.Blue OrElse ForeColor = Color.DarkBlue Then
        ForeColor = DMColors.Button_Lable_Highlight
        If Not String.IsNullOrEmpty(DarkMode.DMFont) Then
          Font = New Font(DarkMode.DMFont, Font.Size)
        End If
      Else
        ForeColor = DMColors.Text
        If Not String.IsNullOrEmpty(DarkMode.DMFont) Then
          Font = New Font(DarkMode.DMFont, Font.Size)
        End If
      End If

      If Not String.IsNullOrEmpty(DarkMode.DMFont) Then
        Font = New Font(DarkMode.DMFont, Font.Size)
      End If

    End If

    UseVisualStyleBackColor = tmp
    Invalidate()
  End Sub

End Class
