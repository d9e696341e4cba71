''' <summary>
''' StatusStrip that, on first becoming visible, saves its colors, applies the current mode and
''' subscribes to the mode-change event, and unsubscribes in its Dispose override. Dark mode uses a
''' transparent background with the dark text color and optional DMFont; light mode restores the
''' saved colors.
''' </summary>
Public Class DMStatusStrip : Inherits StatusStrip

    Private _Flag As Boolean = False
    Private _OriginalBackColor As Color
    Private _OriginalForeColor As Color

    Protected Overrides Sub Dispose(disposing As Boolean)
        If disposing AndAlso _Flag Then
            RemoveHandler Main.dmMain.DarkModeChangeEvent, AddressOf DmMain_DarkModeChangeEvent
        End If
        MyBase.Dispose(disposing)
    End Sub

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

    Private Sub DmMain_DarkModeChangeEvent()
        If Main.IsDarkMode = False Then
            ' Back to Normal
            BackColor = _OriginalBackColor
            ForeColor = _OriginalForeColor
        Else
            ' DarkMode
            BackColor = DMColors.Transparent
            ForeColor = DMColors.Text
            If Not String.IsNullOrEmpty(DarkMode.DMFont) Then
                Font = New Font(DarkMode.DMFont, Font.Size)
            End If
        End If
    End Sub
End Class
