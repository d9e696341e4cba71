''' <summary>
''' RadioButton that saves its colors the first time it is shown, applies the current mode, and
''' subscribes to the mode-change event until disposal. Dark mode sets DMColors and the optional
''' DMFont; light mode restores the saved colors.
''' </summary>
Public Class DMRadioButton
    Inherits RadioButton


    Private _Flag As Boolean
    Private _OriginalBackColor As Color
    Private _OriginalForeColor As Color

    Private Sub Me_VisibleChanged() Handles Me.VisibleChanged
        If General.IsDesignMode Then Return
        If Visible = True Then
            If Name.Contains("_no_dm") Then Return
            If Not _Flag Then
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
        ' Setting BackColor on a button-type control turns UseVisualStyleBackColor off. The value
        ' is saved here and restored after the colors change.
        Dim useVisualStyles As Boolean = UseVisualStyleBackColor
        If Main.IsDarkMode = False Then
            ' Back to Normal
            BackColor = _OriginalBackColor
            ForeColor = _OriginalForeColor
        Else
            ' DarkMode
            BackColor = DMColors.Background
            ForeColor = DMColors.Text
            If Not String.IsNullOrEmpty(DarkMode.DMFont) Then
                Font = New Font(DarkMode.DMFont, Font.Size)
            End If
        End If

        UseVisualStyleBackColor = useVisualStyles
        Invalidate()
    End Sub
End Class
