''' <summary>
''' ListBox that, on first becoming visible, saves its colors and border, applies the current mode
''' and subscribes to the mode-change event, then unsubscribes on disposal. Dark mode sets DMColors,
''' the optional DMFont and a single-line border; light mode restores the saved values.
''' </summary>
Public Class DMListBox
    Inherits ListBox

    Private _Flag As Boolean
    Private _OriginalBackColor As Color
    Private _OriginalForeColor As Color
    Private _OriginalBorderStyle As BorderStyle

    Private Sub Me_VisibleChanged() Handles Me.VisibleChanged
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

    Private Sub Me_Disposed() Handles Me.Disposed
        If _Flag Then RemoveHandler Main.dmMain.DarkModeChangeEvent, AddressOf DmMain_DarkModeChangeEvent
    End Sub

    Private Sub DmMain_DarkModeChangeEvent()
        If Main.IsDarkMode = False Then
            ' Back to Normal
            BackColor = _OriginalBackColor
            ForeColor = _OriginalForeColor
            BorderStyle = _OriginalBorderStyle
        Else
            ' DarkMode
            BackColor = DMColors.Background
            ForeColor = DMColors.Text
            If Not String.IsNullOrEmpty(DarkMode.DMFont) Then
                Font = New Font(DarkMode.DMFont, Font.Size)
            End If
            ' Forced to FixedSingle whatever the designer chose; the saved original is put back in
            ' light mode.
            BorderStyle = BorderStyle.FixedSingle
        End If
        Invalidate()
    End Sub
End Class
