' Lays out and paints part of an audio user control, whose child controls are declared here as
' public fields. The Resize handler places a scope, a label and a trackbar side by side inside the
' tab control once loading has finished. The Paint handler for the first tab draws a
' capture/playback diagram, choosing between a recorder-only layout and an internet-plus-playback
' layout by whether the SOIP client is running. Option Compare Text makes every string comparison
' in this file, including the ComboBox101 test, case-insensitive.
Option Compare Text

Partial Public Class AudioControl
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' WithEvents lets any handler in this partial class attach to these controls through a Handles
    ''' clause rather than by calling AddHandler.
    ''' </summary>
    Public WithEvents CheckBox201 As DMCheckBox
    Public WithEvents Label203 As DMLabel
    Public WithEvents Label201 As DMLabel
    Public WithEvents ComboBox201 As DMComboBox
    Public WithEvents AudioScope201 As AudioScope
    Public WithEvents AudioMeter204 As AudioMeterHort
    Public WithEvents AudioMeter203 As AudioMeterHort
    Public WithEvents AudioMeter202 As AudioMeterHort
    Public WithEvents AudioMeter201 As AudioMeterHort
    Public WithEvents TrackBar204 As MyTrackBarAudioHortizontal
    Public WithEvents TrackBar203 As MyTrackBarAudioHortizontal
    Public WithEvents TrackBar202 As MyTrackBarAudioHortizontal
    Public WithEvents TrackBar201 As MyTrackBarAudioHortizontal
    Public WithEvents Label522 As DMLabel
    Public WithEvents Label521 As DMLabel
    Public WithEvents Label228 As DMLabel
    Public WithEvents Label227 As DMLabel
    Public WithEvents Label524 As DMLabel
    Public WithEvents Label523 As DMLabel
    Public WithEvents Label507 As DMLabel
    Public WithEvents Label517 As DMLabel
    Public WithEvents Label505 As DMLabel
    Public WithEvents TrackBar507 As MyTrackBarAudioHortizontal
    Public WithEvents GroupBox503 As DMGroupBox
    Public WithEvents RadioButton505 As DMRadioButton
    Public WithEvents RadioButton504 As DMRadioButton
    Public WithEvents RadioButton506 As DMRadioButton
    Public WithEvents RadioButton508 As DMRadioButton
    Public WithEvents RadioButton507 As DMRadioButton
    Public WithEvents GroupBox504 As DMGroupBox
    Public WithEvents RadioButton510 As DMRadioButton
    Public WithEvents RadioButton509 As DMRadioButton
    Public WithEvents RadioButton511 As DMRadioButton
    Public WithEvents RadioButton513 As DMRadioButton
    Public WithEvents RadioButton512 As DMRadioButton
    Public WithEvents Label602 As DMLabel
    Public WithEvents Label601 As DMLabel
    Public WithEvents ComboBox601 As DMComboBox
    Public WithEvents Label604 As DMLabel
    Public WithEvents RadioButton605 As DMRadioButton
    Public WithEvents RadioButton604 As DMRadioButton
    Public WithEvents RadioButton603 As DMRadioButton
    Public WithEvents RadioButton602 As DMRadioButton
    Public WithEvents Label603 As DMLabel
    Public WithEvents RadioButton601 As DMRadioButton
    Public WithEvents Button402 As DMButton
    Public WithEvents Button102 As DMButton
    Public WithEvents Button302 As DMButton
    Public WithEvents Button202 As DMButton
    Public WithEvents CheckBox102 As DMCheckBox
    Public WithEvents CheckBox402 As DMCheckBox
    Public WithEvents CheckBox302 As DMCheckBox
    Public WithEvents CheckBox202 As DMCheckBox
    Public WithEvents Label229 As DMLabel
    Public WithEvents Label206 As DMLabel
    Public WithEvents Label508 As DMLabel
    Public WithEvents ComboBox506 As DMComboBox

    Private Sub Audio_Control_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Public Sub AudioControl_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Resize can fire before loading has finished, so layout is skipped until the flag is
        ' True.
        If ProgramFinishedLoading = False Then Exit Sub
        ' The scope's width is fixed, and the following steps work out the neighbouring positions
        ' from its right edge.
        AudioScope601.Width = 520
        Label605.Left = AudioScope601.Right + 10
        TrackBar601.Left = AudioScope601.Right + 10
        ' The trackbar fills the rest of the tab width, leaving a 20-pixel margin on the right.
        ' With the scope at Left 10, its Right is 530, so the trackbar's Left is 540; a 1000-pixel
        ' tab then gives a width of 440.
        TrackBar601.Width = TabControl1.Width - TrackBar601.Left - 20
        ' The range follows the scope width, so a width of 520 gives a Maximum of 517.
        TrackBar601.Maximum = AudioScope601.Width - 3
    End Sub

    Private Sub TabPage1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles TabPage1.Paint
        ' Anti-aliasing is set before any drawing call so every shape below is smoothed.
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        ' The caption is drawn first and in both branches, so the branch drawings paint over it.
        DrawCapturePlaybackString(e.Graphics, False)
        'Draw depending on if SOIP client is running
        If SOIPClientRunning = False Then ' SOIP client NOT running
            ' Inside this branch SOIPClientRunning is already False, so the last argument is
            ' True only when ComboBox101 reads "URL". Under Option Compare Text, "url" and "Url"
            ' match too.
            DrawCaptureSide1(e.Graphics, ChannelsRecord, False, False, IIf(SOIPClientRunning = False AndAlso ComboBox101.Text = "URL", True, False))
            ' The recorder is drawn last in both branches, after the side it connects to.
            DrawRecorder(e.Graphics, ChannelsRecord)
        Else 'SOIP client IS running
            ' The internet part and playback side replace the capture side while the client runs.
            DrawInternet(e.Graphics, 10)
            DrawPlaybackSide2(e.Graphics, ChannelsPlayback, ChannelsRecord)
            DrawRecorder(e.Graphics, ChannelsRecord)
        End If
    End Sub

End Class
