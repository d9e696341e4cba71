''' <summary>
''' Label that follows the same lazy capture-and-subscribe pattern as the other dark-mode controls.
''' It also saves BorderStyle and FlatStyle so light mode can restore them. In dark mode it uses a
''' transparent background, turns a 3D border into a single line, and maps red and blue text to a
''' highlight color, while all other text becomes the normal text color.
''' </summary>
Public Class DMLabel : Inherits Label

    Private _Flag As Boolean = False
    Private _OriginalBackColor As Color
    Private _OriginalForeColor As Color
    Private _OriginalBorderStyle As BorderStyle
    Private _OriginalFlatStyle As FlatStyle

    Private Sub Me_VisibleChanged() Handles Me.VisibleChanged
        If General.IsDesignMode Then Return
        If Visible = True Then
            If Name.Contains("_no_dm") Then Return
            If Not _Flag Then
                _Flag = True
                _OriginalBackColor = BackColor
                _OriginalForeColor = ForeColor
                _OriginalBorderStyle = BorderStyle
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
        If Main.IsDarkMode = False Then
            ' Back to Normal
            BackColor = _OriginalBackColor
            ForeColor = _OriginalForeColor
            BorderStyle = _OriginalBorderStyle
            FlatStyle = _OriginalFlatStyle
        Else
            ' DarkMode
            If BorderStyle = BorderStyle.Fixed3D Then
                BorderStyle = BorderStyle.FixedSingle
            End If
            FlatStyle = FlatStyle.Standard
            BackColor = DMColors.Transparent
            ' Color equality is exact, so a red given as an ARGB value instead of the named
            ' Color.Red does not match and gets the plain text color.
            If ForeColor = Color.Red OrElse ForeColor = Color.DarkRed OrElse ForeColor = Color.Blue OrElse ForeColor = Color.DarkBlue Then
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
    End Sub
End Class
