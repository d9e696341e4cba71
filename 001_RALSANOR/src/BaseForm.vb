' Gives every derived form two shared behaviours: after it is first shown, it follows the dark
' mode switch, and each command key goes to the application hotkey handler first. The constructor
' only attaches a Shown handler, so the colours it saves are the ones the form has after its own
' setup. A random tag links the instance to its entry in DMOriginalColors, and
' DmMain_DarkModeChangeEvent reads that entry to restore the light colours. WndProc also tells
' fMain about a Windows session end before normal handling.
Option Compare Text
Imports System.Windows.Forms
''' <summary>
''' Base form so we can use the dark mode switch and hotkeys for all forms.
''' </summary>
Public Class BaseForm
    Inherits Form

    Sub New()
        ' Nothing is wired up in the designer, so no theming or event hookup runs while a derived
        ' form is being edited.
        If Common_PS_RF.IsDesignMode Then Exit Sub
        AddHandler Me.Shown, Sub()
                                 Dim UseTheme As Boolean = False
                                 ' Select Case True runs the first case whose test is true. The
                                 ' listed form types have empty cases, so UseTheme stays False and
                                 ' they are never themed; every other type reaches Case Else.
                                 Select Case True
                                     Case TypeOf Me Is FrmSplash
                                     Case TypeOf Me Is FrmGraphs
                                     Case TypeOf Me Is MyMessageBoxForm
                                     Case TypeOf Me Is FrmColorTest1
                                     Case TypeOf Me Is FrmColorTest2
                                     Case TypeOf Me Is FrmColorTest3
                                     Case TypeOf Me Is FrmColorTest4
                                     Case TypeOf Me Is FrmVirtualScanner
                                     Case TypeOf Me Is FrmVirtualScannerSizable
                                     Case Else
                                         UseTheme = True
                                 End Select
                                 If Not UseTheme Then Exit Sub
                                 'We want to reset the dark/light mode on every form that comes up.
                                 Dim [oR] As New Random
                                 ' A new tag is made each time the form is shown and keys this
                                 ' form's saved colours. Next(1, 99999999) gives a value from 1 to
                                 ' 99999998.
                                 DMTag = [oR].Next(1, 99999999).ToString
                                 Dim DMC As DMForms = DMOriginalColors.Find(Function(s) s.DMTag = DMTag)
                                 ' Colours are saved and handlers attached only when no entry
                                 ' already holds this tag.
                                 If DMC Is Nothing Then
                                     ' The colours are stored before the first theme call, so
                                     ' switching back to light mode restores what the form started
                                     ' with.
                                     DMOriginalColors.Add(New DMForms(DMTag, Me.BackColor, Me.ForeColor))
                                     ' Applies the current mode at once instead of waiting for the
                                     ' next change event.
                                     DmMain_DarkModeChangeEvent()
                                     AddHandler dmMain.DarkModeChangeEvent, AddressOf DmMain_DarkModeChangeEvent
                                     ' On dispose, the handler is detached so the shared event no
                                     ' longer calls into this form, and its saved colours are
                                     ' dropped from the list.
                                     AddHandler Disposed,
                                         Sub(s2 As Object, e2 As EventArgs)
                                             RemoveHandler dmMain.DarkModeChangeEvent, AddressOf DmMain_DarkModeChangeEvent
                                             DMOriginalColors.RemoveAll(Function(s) s.DMTag = DMTag)
                                         End Sub
                                 End If
                             End Sub
    End Sub

    ''' <summary>
    ''' Event to set the different forms colors
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DmMain_DarkModeChangeEvent()
        ' When no entry matches, as for excluded forms, the colours are left alone, but the system
        ' theme call and the repaint still run.
        Dim DMC As DMForms = DMOriginalColors.Find(Function(s) s.DMTag = DMTag)
        If DMC IsNot Nothing Then
            If Not IsDarkMode Then
                Me.BackColor = DMC.BackColor
                Me.ForeColor = DMC.ForeColor
            Else
                Me.BackColor = DMColors.Background
                Me.ForeColor = DMColors.Text
                ' The font face changes only when a dark mode font is set, and the current size is
                ' kept.
                If Not String.IsNullOrEmpty(DarkMode.DMFont) Then Me.Font = New Drawing.Font(DarkMode.DMFont, Me.Font.Size)
            End If
        End If
        DarkMode.ApplySystemDarkTheme(Me, IsDarkMode)
        Me.Invalidate()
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

    ''' <summary>
    ''' hotkeys for all forms
    ''' </summary>
    ''' <param name="msg"></param>
    ''' <param name="keyData"></param>
    ''' <returns></returns>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        ' The hotkey handler sees the key first; whatever it does, the key is still passed on to
        ' the base processing.
        If HotkeysEnabled Then ApplicatioHotKeys(keyData)

        Return MyBase.ProcessCmdKey(msg, keyData)
    End Function

    Protected Overrides Sub WndProc(ByRef m As Message)
        Select Case m.Msg
            Case CInt(&H11) 'WM_QUERYENDSESSION
                ' Runs before the base handling of the same message.
                fMain.WindowsShutdown()
        End Select
        ' An exception from the base handler goes to the application's thread exception handling.
        Try
            MyBase.WndProc(m)
        Catch ex As Exception
            Application.OnThreadException(ex)
        End Try
    End Sub

End Class
