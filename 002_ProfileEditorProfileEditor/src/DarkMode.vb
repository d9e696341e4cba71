Imports Microsoft.Win32
Imports Profile_Editor.ProfileEditor.Native

''' <summary>
''' Fixed palette colours are shared mutable fields; the read-only properties below choose between a
''' light system colour and a dark palette colour from IsDarkMode on every read, so they follow mode
''' changes without reinitialising.
''' </summary>
Public Class DMColors
    Public Shared Black As Color = Color.FromArgb(0, 0, 0)

    Public Shared Menu As Color = Color.FromArgb(35, 35, 35)
    Public Shared Background As Color = Color.FromArgb(35, 35, 35)
    Public Shared TabSelected As Color = Color.FromArgb(52, 52, 52)
    Public Shared Control As Color = Color.FromArgb(60, 60, 60)
    Public Shared ControlLight As Color = Color.FromArgb(90, 90, 90)
    Public Shared BorderColor As Color = Color.FromArgb(110, 110, 110)
    Public Shared Text As Color = Color.FromArgb(220, 220, 220)
    Public Shared TextDisabled As Color = Color.FromArgb(170, 170, 170)

    Public Shared HighLight As Color = Color.FromArgb(0, 120, 212)
    Public Shared HighLightLight As Color = Color.FromArgb(0, 160, 252)
    Public Shared Button_Lable_Highlight As Color = Color.FromArgb(159, 197, 198)
    Public Shared GridBackgroundDisabled As Color = Color.FromArgb(90, 90, 90)
    Public Shared ButtonHighLight As Color = Color.FromArgb(95, 158, 160)

    ''' <summary>
    ''' Alpha is 0, so the white RGB is never visible.
    ''' </summary>
    Public Shared Transparent As Color = Color.FromArgb(0, 255, 255, 255)

    Public Shared RedBright As Color = Color.FromArgb(255, 0, 0)
    Public Shared Red As Color = Color.FromArgb(180, 0, 0)
    Public Shared RedDark As Color = Color.FromArgb(110, 0, 0)

    Public Shared Green As Color = Color.FromArgb(1, 73, 66)

    Public Shared Blue As Color = Color.FromArgb(0, 0, 180)
    Public Shared BlueDark As Color = Color.FromArgb(0, 0, 110)

    Public Shared ReadOnly Property GridBackColorGray As Color
        Get
            Return If(IsDarkMode = False, SystemColors.ControlLight, GridBackgroundDisabled)
        End Get
    End Property
    Public Shared ReadOnly Property LimeGreen As Color
        Get
            Return If(IsDarkMode = False, Color.LimeGreen, Color.FromArgb(200, 255, 200))
        End Get
    End Property

    Public Shared ReadOnly Property GridTreeHighLightLight As Color
        Get
            Return If(IsDarkMode = False, ColorLightHighlight, HighLight)
        End Get
    End Property

    Public Shared ReadOnly Property GridTreeHighLight As Color
        Get
            Return If(IsDarkMode = False, SystemColors.Highlight, HighLightLight)
        End Get
    End Property
End Class
Public Class DMForms
    Sub New(DMTag As String, BackColor As Color, ForeColor As Color)
        Me.DMTag = DMTag
        Me.BackColor = BackColor
        Me.ForeColor = ForeColor
    End Sub
    Public Property DMTag As String
    Public Property BackColor As Color
    Public Property ForeColor As Color
End Class

Public Class DarkMode
    ''' <summary>
    ''' Starts as Nothing; nothing in this class assigns it.
    ''' </summary>
    Public Shared DMFont As String = Nothing

    ''' <summary>
    ''' Maps DarkModeMode 0, 1 and 2 to light, dark or the Windows app setting; any other value
    ''' leaves IsDarkMode as it was, so the DMColors properties keep their previous choice.
    ''' </summary>
    Public Shared Sub SetDarkMode()
        Select Case DarkModeMode
            Case 0 'Light
                IsDarkMode = False
            Case 1 'Dark
                IsDarkMode = True
            Case 2 'System
                IsDarkMode = IsSystemDarkMode()
        End Select
    End Sub
    ''' <summary>
    ''' IIf returns Object, hence the ToString before passing the theme name; any exception is
    ''' swallowed, leaving the window's theme unchanged.
    ''' </summary>
    Public Shared Sub SetWindowTheme(Handle As IntPtr, DarkMode As Boolean)
        Try
            Native.SetWindowTheme(Handle, IIf(DarkMode = False, "LightMode_Explorer", "DarkMode_Explorer").ToString, Nothing)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Themes the given control, then tries the caption-bar attribute, then recurses. The recursion
    ''' only descends into child controls that have children of their own.
    ''' </summary>
    Public Shared Sub ApplySystemDarkTheme(control As Control, DarkMode As Boolean)
        Try
            SetWindowTheme(control.Handle, DarkMode)
            ' Pattern is a single Int32 (4 bytes, matching the size argument), 1 for dark and 0
            ' for light. If the first attribute id returns a nonzero result, the same value is
            ' retried with the second id; errors here are swallowed separately so the recursion
            ' below still runs.
            Try
                Dim Pattern As Integer() = IIf(DarkMode = False, {0}, {1})
                'Use it to set light or dark mode for the window's caption bar when toggled this may change the title's font color (check out this reference).
                'Immersive Dark Mode https://learn.microsoft.com/en-us/windows/win32/dwm/create-effective-modern-dark-mode-system-experiences
                If DwmSetWindowAttribute(control.Handle, 19, Pattern, 4) <> 0 Then DwmSetWindowAttribute(control.Handle, 20, Pattern, 4)
            Catch ex As Exception
            End Try
            ' Controls.Count converts implicitly to Boolean, so any nonzero count counts as True.
            For Each ctl As Control In control.Controls
                If ctl.Controls.Count Then ApplySystemDarkTheme(ctl, DarkMode)
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Reads the per-user AppsUseLightTheme value; a missing key yields Nothing, which If turns
    ''' into -1, and a read exception leaves retDM at -1.
    ''' </summary>
    Public Shared Function IsSystemDarkMode() As Boolean
        Dim retDM As Integer = -1
        Try
            retDM = CInt(If(Registry.GetValue("HKEY_CURRENT_USER\SOFTWARE\Microsoft\Windows\CurrentVersion\Themes\Personalize", "AppsUseLightTheme", -1), -1))
        Catch ex As Exception
        End Try
        ' Only a stored 0 means dark: 1, -1 or an unreadable value all return False, so the System
        ' setting falls back to light.
        Return IIf(retDM = 0, True, False)
    End Function

End Class
