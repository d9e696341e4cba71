''' <summary>
''' Base form that, once shown, records its starting colors in the shared Main.DMOriginalColors list
''' under a random tag and then follows the application's dark-mode switch. The Shown handler
''' registers the form, applies the current mode and subscribes to Main.dmMain.DarkModeChangeEvent.
''' Disposal unsubscribes and removes the list entry. MyMessageBoxForm instances skip all of this
''' and keep their own colors.
''' </summary>
Public Class BaseForm
    Inherits Form

    Public Sub New()
        ' In the designer no handlers are attached, so design-time instances keep their designed
        ' look.
        If General.IsDesignMode() Then Return
        AddHandler Shown,
            Sub(sender As Object, e As EventArgs)
                Dim Dark As Boolean = False
                Select Case True
                    Case TypeOf Me Is MyMessageBoxForm

                    Case Else
                        Dark = True
                End Select
                If Not Dark Then Return
                Dim r As New Random
                ' Random.Next excludes its upper bound, so tags run from 1 to 99999998, and
                ' registration below happens only if no entry already uses the tag.
                DMTag = r.Next(1, 99999999).ToString()
                Dim d = Main.DMOriginalColors.Find(Function(s) s.DMTag = DMTag)
                If d Is Nothing Then
                    Main.DMOriginalColors.Add(New DMForms(DMTag, BackColor, ForeColor))
                    ' Applied once at once so the form matches the current mode before any change
                    ' event arrives.
                    DmMain_DarkModeChangeEvent()
                    AddHandler Main.dmMain.DarkModeChangeEvent, AddressOf DmMain_DarkModeChangeEvent
                    AddHandler Disposed,
                        Sub(s2 As Object, e2 As EventArgs)
                            RemoveHandler Main.dmMain.DarkModeChangeEvent, AddressOf DmMain_DarkModeChangeEvent
                            Main.DMOriginalColors.RemoveAll(Function(s) s.DMTag = DMTag)
                        End Sub
                End If
            End Sub
    End Sub

    ''' <summary>
    ''' In light mode the colors stored at registration are restored. In dark mode DMColors is used,
    ''' plus DarkMode.DMFont at the current size if set. The system theme call and repaint run even
    ''' when no entry is found.
    ''' </summary>
    Private Sub DmMain_DarkModeChangeEvent()
        Dim d = Main.DMOriginalColors.Find(Function(s) s.DMTag = DMTag)
        If d IsNot Nothing Then
            If Not Main.IsDarkMode Then
                BackColor = d.BackColor
                ForeColor = d.ForeColor
            Else
                BackColor = DMColors.Background
                ForeColor = DMColors.Text
                If Not String.IsNullOrEmpty(DarkMode.DMFont) Then Font = New Font(DarkMode.DMFont, Font.Size)
            End If
        End If
        DarkMode.ApplySystemDarkTheme(Me, Main.IsDarkMode)
        Invalidate()
    End Sub

    Private _dmTag As String = String.Empty
    Private Property DMTag As String
        Get
            Return _dmTag
        End Get
        Set(value As String)
            _dmTag = value
        End Set
    End Property
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function
    Protected Overrides Sub WndProc(ByRef m As Message)
        Select Case m.Msg
            Case &H11S
        End Select
        Try
            MyBase.WndProc(m)
        Catch ex As Exception

        End Try
    End Sub

End Class
