''' <summary>
''' Picture box that changes only its background and border. It shows no text, so colour and font
''' are left alone.
''' </summary>
Public Class DMPictureBox
    Inherits PictureBox
    ''' <summary>
    ''' Set the first time the control becomes visible, so the original look is saved and the
    ''' handler is added only once, and Dispose knows whether to remove it.
    ''' </summary>
    Private _Flag As Boolean
    Private _OriginalBackColor As Color
    Private _OriginalBorderStyle As BorderStyle

    Private Sub Me_VisibleChanged() Handles Me.VisibleChanged
        If General.IsDesignMode Then Return
        If Visible = True Then
            If Name.Contains("_no_dm") Then Return
            If Not _Flag Then
                _Flag = True
                ' The originals must be saved before the first apply below, because dark mode
                ' overwrites both properties.
                _OriginalBackColor = BackColor
                _OriginalBorderStyle = BorderStyle
                DmMain_DarkModeChangeEvent()
                AddHandler Main.dmMain.DarkModeChangeEvent, AddressOf DmMain_DarkModeChangeEvent
            End If
        End If
    End Sub

    Private Sub DmMain_DarkModeChangeEvent()
        ' Light mode restores the values saved on first show.
        If Main.IsDarkMode = False Then
            ' Back to Normal
            BackColor = _OriginalBackColor
            BorderStyle = _OriginalBorderStyle

        Else
            ' DarkMode
            BackColor = DMColors.Black
            BorderStyle = BorderStyle.FixedSingle
        End If
        Invalidate()
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        ' Only unsubscribe if the show handler ever subscribed.
        If disposing AndAlso _Flag Then
            RemoveHandler Main.dmMain.DarkModeChangeEvent, AddressOf DmMain_DarkModeChangeEvent
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
