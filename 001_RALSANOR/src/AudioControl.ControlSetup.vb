' Loads the stored audio settings into this control and writes the user's changes back to them.
' The settings cover slider ranges and positions, dB labels, device and sample-rate lists, and the
' test-tone, meter and scope options for the recorder, remote scanner, web server and source
' client sections and a test section. SetupAudioControl drives the load and calls
' SetupWaveInComboIn, SetScopeModeControls and the four SetControls methods. Those methods rebuild
' each section's MP3 bit-rate list from its sample rate and channels, then call into fMain to
' restart that section's audio input. The event handlers store choices in shared settings such as
' LevelMeters, LevelIndicators, URLAudioGain and FiltersList, or apply a checkbox to every scope;
' Option Compare Text makes string checks such as "URL" and "Stereo" case-insensitive.
Option Compare Text

Partial Public Class AudioControl
    Inherits UserControl

    Public Sub SetupAudioControl()
        ' Any line that throws is skipped and setup carries on, for example a stored level outside
        ' a slider's range or SelectedIndex = 0 on an empty device list.
        On Error Resume Next

        Dim CardArray As String()
        CardArray = GetWaveOutDevCaps()

        ' Input sliders run 0 to 30 so SetLeftSideLable can show 0 as Mute and 1 to 30 as -29 to 0
        ' dB.
        TrackBar101.Maximum = 30
        TrackBar102.Maximum = 30
        TrackBar201.Maximum = 30
        TrackBar202.Maximum = 30
        TrackBar301.Maximum = 30
        TrackBar302.Maximum = 30
        TrackBar401.Maximum = 30
        TrackBar402.Maximum = 30
        TrackBar501.Maximum = 30
        TrackBar502.Maximum = 30

        ' Output sliders run 0 to 60, which SetRightSideLable shows as -29 to +30 dB, with 30 at 0
        ' dB.
        TrackBar203.Maximum = 60
        TrackBar204.Maximum = 60
        TrackBar503.Maximum = 60
        TrackBar504.Maximum = 60

        TrackBar101.Value = LeftLineInLevelREC
        TrackBar102.Value = RightLineInLevelREC
        SetLeftSideLable(LeftLineInLevelREC, Label111)
        SetLeftSideLable(RightLineInLevelREC, Label112)
        ComboBox102.Text = ChannelsRecord
        ' A stored rate not in this list falls back to 22050, so 32000 becomes 22050; only the
        ' recorder also accepts 48000.
        If SampleRateREC <> 8000 AndAlso SampleRateREC <> 11025 AndAlso SampleRateREC <> 16000 AndAlso SampleRateREC <> 22050 AndAlso SampleRateREC <> 44100 AndAlso SampleRateREC <> 48000 Then SampleRateREC = 22050
        ComboBox103.Text = SampleRateREC
        ' Any format other than 1 is forced to 2 (MP3), and the bit-rate label and list are shown
        ' only for MP3.
        If AudioFormatREC = 1 Then
            ComboBox104.Text = "WAV"
            Label105.Visible = False
            ComboBox105.Visible = False
        Else
            AudioFormatREC = 2
            ComboBox104.Text = "MP3"
            Label105.Visible = True
            ComboBox105.Visible = True
        End If

        TrackBar201.Value = LeftLineInLevelSOIP
        TrackBar202.Value = RightLineInLevelSOIP
        SetLeftSideLable(LeftLineInLevelSOIP, Label211)
        SetLeftSideLable(RightLineInLevelSOIP, Label212)
        ' The remote scanner section always shows its bit-rate controls and keeps its rate list
        ' enabled, whatever the format.
        ComboBox203.Enabled = True
        Label205.Visible = True
        ComboBox205.Visible = True

        ComboBox202.Text = ChannelsSOIP_S
        If SampleRateSOIP_S <> 8000 AndAlso SampleRateSOIP_S <> 11025 AndAlso SampleRateSOIP_S <> 16000 AndAlso SampleRateSOIP_S <> 22050 AndAlso SampleRateSOIP_S <> 44100 Then SampleRateSOIP_S = 22050
        ComboBox203.Text = SampleRateSOIP_S

        TrackBar203.Value = LeftSpeakerOut
        TrackBar204.Value = RightSpeakerOut
        SetRightSideLable(LeftSpeakerOut, Label213)
        SetRightSideLable(RightSpeakerOut, Label214)

        ' Both output lists share one device array; if the stored WaveOutID matches no item, the
        ' first device is selected.
        ComboBox206.Items.AddRange(CardArray)
        ComboBox206.Text = WaveOutID
        If ComboBox206.SelectedIndex = -1 Then ComboBox206.SelectedIndex = 0

        ComboBox506.Items.AddRange(CardArray)
        ComboBox506.Text = WaveOutID
        If ComboBox506.SelectedIndex = -1 Then ComboBox506.SelectedIndex = 0

        TrackBar301.Value = LeftLineInLevelWS
        TrackBar302.Value = RightLineInLevelWS
        SetLeftSideLable(LeftLineInLevelWS, Label311)
        SetLeftSideLable(RightLineInLevelWS, Label312)
        ComboBox302.Text = ChannelsWS
        If SampleRateWS <> 8000 AndAlso SampleRateWS <> 11025 AndAlso SampleRateWS <> 16000 AndAlso SampleRateWS <> 22050 AndAlso SampleRateWS <> 44100 Then SampleRateWS = 22050
        ComboBox303.Text = SampleRateWS

        TrackBar401.Value = LeftLineInLevelSC
        TrackBar402.Value = RightLineInLevelSC
        SetLeftSideLable(LeftLineInLevelSC, Label411)
        SetLeftSideLable(RightLineInLevelSC, Label412)
        ComboBox402.Text = ChannelsSC
        If SampleRateSC <> 8000 AndAlso SampleRateSC <> 11025 AndAlso SampleRateSC <> 16000 AndAlso SampleRateSC <> 22050 AndAlso SampleRateSC <> 44100 Then SampleRateSC = 22050
        ComboBox403.Text = SampleRateSC

        CheckBox502.Checked = AudioLoopback
        ' The test section mirrors whichever service is chosen by copying that service's input
        ' slider positions onto sliders 501 and 502; a service name outside these four leaves them
        ' as they were.
        ComboBox501.Items.AddRange({"Recorder", "Source Client", "Web Server", "Remote Scanner Over IP"})
        ComboBox501.Text = AudioTestService
        ComboBox601.Items.AddRange({"Recorder", "Source Client", "Web Server", "Remote Scanner Over IP"})
        ComboBox601.Text = AudioTestService
        Select Case AudioTestService
            Case "Recorder"
                TrackBar501.Value = TrackBar101.Value
                TrackBar502.Value = TrackBar102.Value
            Case "Source Client"
                TrackBar501.Value = TrackBar401.Value
                TrackBar502.Value = TrackBar402.Value
            Case "Web Server"
                TrackBar501.Value = TrackBar301.Value
                TrackBar502.Value = TrackBar302.Value
            Case "Remote Scanner Over IP"
                TrackBar501.Value = TrackBar201.Value
                TrackBar502.Value = TrackBar202.Value
        End Select
        ' Test output levels always come from the remote scanner section's output sliders.
        TrackBar503.Value = TrackBar203.Value
        TrackBar504.Value = TrackBar204.Value
        ' The tone level is offset by 90 on the slider, so a level of -20 puts it at 70.
        TrackBar505.Value = TestToneLevel + 90
        ' A frequency of 1000 gives 1000 / 50 - 1 = 19; CInt rounds halves to the even number.
        TrackBar506.Value = CInt(TestToneFrequency / 50) - 1
        TrackBar507.Value = TestToneFrequency

        Label515.Text = TestToneLevel & " dB"
        Label516.Text = TestToneFrequency
        Label517.Text = TestToneFrequency

        ' Labels read the test sliders rather than a setting because those were just copied from
        ' the chosen service.
        SetLeftSideLable(TrackBar501.Value, Label511)
        SetLeftSideLable(TrackBar502.Value, Label512)
        SetRightSideLable(LeftSpeakerOut, Label513)
        SetRightSideLable(RightSpeakerOut, Label514)

        CheckBox504.Checked = CheckBox201.Checked
        ComboBox502.Text = TestToneType

        ' A value outside 0 to 4 leaves every meter radio button as it was, and likewise for the
        ' indicators below.
        Select Case LevelMeters
            Case 0
                RadioButton504.Checked = True
            Case 1
                RadioButton505.Checked = True
            Case 2
                RadioButton506.Checked = True
            Case 3
                RadioButton507.Checked = True
            Case 4
                RadioButton508.Checked = True
        End Select

        Select Case LevelIndicators
            Case 0
                RadioButton509.Checked = True
            Case 1
                RadioButton510.Checked = True
            Case 2
                RadioButton511.Checked = True
            Case 3
                RadioButton512.Checked = True
            Case 4
                RadioButton513.Checked = True
        End Select

        SetupWaveInComboIn()

        SetScopeModeControls()
        CheckSlidersCenter()
        ' The tab handler is called directly with Nothing for both arguments, so it must not rely
        ' on sender or e.
        TabControl1_SelectedIndexChanged(Nothing, Nothing)

        ' Setting these raises their CheckedChanged handlers, which copy the same value across;
        ' the chain stops because setting Checked to its current value raises no event.
        CheckBox102.Checked = URLAudioGain
        CheckBox202.Checked = URLAudioGain
        CheckBox302.Checked = URLAudioGain
        CheckBox402.Checked = URLAudioGain

        SetRecordModeControls(String.Empty)

        ' The bit-rate lists follow each service's sample rate and channels.
        SetControlsREC(0)
        ' Each of these ends by calling an fMain start routine with False for its section.
        SetControlsSC()
        SetControlsWS()
        SetControlsSOIP()

        TabPage1.Invalidate()

    End Sub

    ''' <summary>
    ''' Rebuilds the four input device lists. Only for BCD536HP, SDS200 and SDS200E is a "URL" entry
    ''' appended; for other radio types a stored "URL" choice is first reset to "Primary Sound
    ''' Capture Device". Each list falls back to its first item when the stored name matches
    ''' nothing.
    ''' </summary>
    Public Sub SetupWaveInComboIn()

        On Error Resume Next
        Dim CardArray As String()
        CardArray = GetWaveInDevCaps()

        Select Case _RadioType
            Case RadioType.BCD536HP, RadioType.SDS200, RadioType.SDS200E
                ' Concat and ToArray come from LINQ and give a new array with "URL" last.
                CardArray = CardArray.Concat({"URL"}).ToArray
            Case Else
                If WaveInIDREC = "URL" Then WaveInIDREC = "Primary Sound Capture Device"
                If WaveInIDSOIP = "URL" Then WaveInIDSOIP = "Primary Sound Capture Device"
                If WaveInIDWS = "URL" Then WaveInIDWS = "Primary Sound Capture Device"
                If WaveInIDSC = "URL" Then WaveInIDSC = "Primary Sound Capture Device"
        End Select

        ComboBox101.Items.Clear()
        ComboBox101.Items.AddRange(CardArray)
        ComboBox101.Text = WaveInIDREC
        If ComboBox101.SelectedIndex = -1 Then ComboBox101.SelectedIndex = 0

        ComboBox201.Items.Clear()
        ComboBox201.Items.AddRange(CardArray)
        ComboBox201.Text = WaveInIDSOIP
        If ComboBox201.SelectedIndex = -1 Then ComboBox201.SelectedIndex = 0

        ComboBox301.Items.Clear()
        ComboBox301.Items.AddRange(CardArray)
        ComboBox301.Text = WaveInIDWS
        If ComboBox301.SelectedIndex = -1 Then ComboBox301.SelectedIndex = 0

        ComboBox401.Items.Clear()
        ComboBox401.Items.AddRange(CardArray)
        ComboBox401.Text = WaveInIDSC
        If ComboBox401.SelectedIndex = -1 Then ComboBox401.SelectedIndex = 0

    End Sub

    Public Sub SetScopeModeControls()

        Select Case ScopeMode
            Case 1
                RadioButton602.Checked = True
            Case 2
                RadioButton603.Checked = True
            Case 3
                RadioButton604.Checked = True
            Case 4
                RadioButton605.Checked = True
            Case Else
                RadioButton601.Checked = True
        End Select

    End Sub

    Public Sub SetControlsREC(From As Integer)

        ComboBox105.Items.Clear()
        ' Above 22050 Hz the bit-rate list starts at 32; at or below it, it starts at 8.
        If SampleRateREC > 22050 Then
            ComboBox105.Items.AddRange({"32", "40", "48", "56", "64", "80", "96"})
        Else
            ComboBox105.Items.AddRange({"8", "16", "24", "32", "40", "48", "56", "64", "80", "96"})
        End If
        ComboBox105.Text = MP3BitRateREC
        ' When the stored bit rate leaves the text empty, a default is picked: 32 for stereo or
        ' rates above 22050, else 16, so mono at 44100 gets 32 and mono at 16000 gets 16.
        If ComboBox105.Text = String.Empty Then
            If ChannelsRecord = "Stereo" OrElse SampleRateREC > 22050 Then MP3BitRateREC = 32 Else MP3BitRateREC = 16
            ComboBox105.Text = MP3BitRateREC
        End If

        Dim B As Boolean
        ' With "URL" as the recorder input, no SOIP client running and a rate above 8000, WAV is
        ' locked out and the format forced to MP3; the message appears only if WAV had been
        ' selected.
        If Not SOIPClientRunning AndAlso ComboBox101.Text = "URL" AndAlso SampleRateREC > 8000 Then
            If ComboBox104.Text = "WAV" Then B = True
            ComboBox104.Enabled = False
            ComboBox104.Text = "MP3"
            AudioFormatREC = 2
            If B Then Message(Me, "Recording Format changed to MP3" & vbCrLf & vbCrLf & "This is due to unable to upsample the scanner LAN Sample Rate of 8000 to a higher Sample Rate" & vbCrLf & vbCrLf & "To record in WAV format: Change the Sample Rate to 8000", False)
        Else
            ComboBox104.Enabled = True
        End If

        ' The recorder input is restarted last, so it picks up the format and bit rate set above.
        fMain.StartAudioREC(False)

    End Sub

    ''' <summary>
    ''' When fMain.ComboBox4 reads "Broadcastify", the rate is locked to 22050 and the bit rate to a
    ''' single entry: 32 for stereo, else 16. Otherwise the lists follow the same rules as the
    ''' recorder.
    ''' </summary>
    Public Sub SetControlsSC()
        If fMain.ComboBox4.Text = "Broadcastify" OrElse
            False Then


            ComboBox403.Enabled = False
            ComboBox404.Enabled = False
            SampleRateSC = 22050

            ComboBox404.Items.Clear()
            If ChannelsSC = "Stereo" Then
                ComboBox404.Items.AddRange({"32"})
                mp3BitRateSC = 32
            Else
                ComboBox404.Items.AddRange({"16"})
                mp3BitRateSC = 16
            End If
            ComboBox403.Text = SampleRateSC
            ComboBox404.Text = mp3BitRateSC

        Else

            ComboBox403.Enabled = True
            ComboBox404.Enabled = True


            ComboBox404.Items.Clear()
            If SampleRateSC > 22050 Then
                ComboBox404.Items.AddRange({"32", "40", "48", "56", "64", "80", "96"})
            Else
                ComboBox404.Items.AddRange({"8", "16", "24", "32", "40", "48", "56", "64", "80", "96"})
            End If
            ComboBox404.Text = mp3BitRateSC
            If ComboBox404.Text = String.Empty Then
                If ChannelsSC = "Stereo" OrElse SampleRateSC > 22050 Then mp3BitRateSC = 32 Else mp3BitRateSC = 16
                ComboBox404.Text = mp3BitRateSC
            End If


        End If
        ' Called on both branches, so the source client input restarts whenever its controls are
        ' reset.
        fMain.StartWaveInSC(False)
    End Sub

    ''' <summary>
    ''' Applies the recorder's bit-rate list and default rules to the web server settings, then
    ''' restarts its input.
    ''' </summary>
    Public Sub SetControlsWS()

        ComboBox304.Items.Clear()
        If SampleRateWS > 22050 Then
            ComboBox304.Items.AddRange({"32", "40", "48", "56", "64", "80", "96"})
        Else
            ComboBox304.Items.AddRange({"8", "16", "24", "32", "40", "48", "56", "64", "80", "96"})
        End If
        ComboBox304.Text = mp3BitRateWS
        If ComboBox304.Text = String.Empty Then
            If ChannelsWS = "Stereo" OrElse SampleRateWS > 22050 Then mp3BitRateWS = 32 Else mp3BitRateWS = 16
            ComboBox304.Text = mp3BitRateWS
        End If
        fMain.StartWaveInWS(False)

    End Sub

    ''' <summary>
    ''' Applies the same bit-rate rules to the remote scanner section, then restarts its input
    ''' through fMain.
    ''' </summary>
    Public Sub SetControlsSOIP()

        ComboBox205.Items.Clear()
        If SampleRateSOIP_S > 22050 Then
            ComboBox205.Items.AddRange({"32", "40", "48", "56", "64", "80", "96"})
        Else
            ComboBox205.Items.AddRange({"8", "16", "24", "32", "40", "48", "56", "64", "80", "96"})
        End If
        ComboBox205.Text = mp3BitRateSOIP
        If ComboBox205.Text = String.Empty Then
            If ChannelsSOIP_S = "Stereo" OrElse SampleRateSOIP_S > 22050 Then mp3BitRateSOIP = 32 Else mp3BitRateSOIP = 16
            ComboBox205.Text = mp3BitRateSOIP
        End If

        fMain.StartWaveInSOIP(False)

    End Sub

    ''' <summary>
    ''' Shows 0 as Mute and any other value minus 30, so 25 gives "-5 dB".
    ''' </summary>
    Private Sub SetLeftSideLable(ByVal Value As Integer, ByVal Lbl As DMLabel)

        If Value = 0 Then
            Lbl.Text = "Mute"
        Else
            Lbl.Text = Value - 30 & " dB"
        End If

    End Sub

    ''' <summary>
    ''' Same as the input label but subtracts 30.0, so 45 gives "15 dB" and 60 gives "30 dB".
    ''' </summary>
    Private Sub SetRightSideLable(ByVal Value As Integer, ByVal Lbl As DMLabel)

        If Value = 0 Then
            Lbl.Text = "Mute"
        Else
            Lbl.Text = Value - 30.0 & " dB"
        End If

    End Sub

    ''' <summary>
    ''' Edits FiltersList through a modal FrmFilters dialog. Only numeric entries are passed in and
    ''' read back, and the list is replaced wholesale however the dialog was closed.
    ''' </summary>
    Private Sub Button502_Click(sender As Object, e As EventArgs) Handles Button502.Click

        Dim FrmFiltersLcl As New FrmFilters

        For Each item As String In FiltersList
            If IsNumericStr(item) Then FrmFiltersLcl.ListBox1.Items.Add(item)
        Next

        FrmFiltersLcl.ShowDialog(Me)

        FiltersList.Clear()

        For Each item As String In FrmFiltersLcl.ListBox1.Items
            If IsNumericStr(item) Then FiltersList.Add(item)
        Next

        ' The dialog is disposed only after its list items have been read.
        FrmFiltersLcl.Dispose()

    End Sub

    Private Sub CheckBox602_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox602.CheckedChanged

        ' One checkbox sets blending on all six scopes at once.
        AudioScope101.BrushBlend = CheckBox602.Checked
        AudioScope201.BrushBlend = CheckBox602.Checked
        AudioScope301.BrushBlend = CheckBox602.Checked
        AudioScope401.BrushBlend = CheckBox602.Checked
        AudioScope501.BrushBlend = CheckBox602.Checked
        AudioScope601.BrushBlend = CheckBox602.Checked

    End Sub

    Private Sub TextBox501_KeyPress(sender As Object, e As KeyPressEventArgs)

        ' Setting Handled to True drops the keystroke, so characters pass only when
        ' TextBoxEMailCharactersOnly returns False.
        e.Handled = TextBoxEMailCharactersOnly(e)

    End Sub

    ''' <summary>
    ''' Fires for both the button being cleared and the one being set; the If chain stores the index
    ''' of whichever is checked, and leaves LevelMeters unchanged if none is.
    ''' </summary>
    Private Sub RadioButton504_5_6_7_8_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton505.CheckedChanged, RadioButton504.CheckedChanged, RadioButton506.CheckedChanged, RadioButton508.CheckedChanged, RadioButton507.CheckedChanged

        If RadioButton504.Checked Then
            LevelMeters = 0
        ElseIf RadioButton505.Checked Then
            LevelMeters = 1
        ElseIf RadioButton506.Checked Then
            LevelMeters = 2
        ElseIf RadioButton507.Checked Then
            LevelMeters = 3
        ElseIf RadioButton508.Checked Then
            LevelMeters = 4
        End If

    End Sub

    ''' <summary>
    ''' Works like the meter handler, storing 0 to 4 in LevelIndicators.
    ''' </summary>
    Private Sub RadioButton509_10_11_12_13_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton510.CheckedChanged, RadioButton509.CheckedChanged, RadioButton511.CheckedChanged, RadioButton513.CheckedChanged, RadioButton512.CheckedChanged

        If RadioButton509.Checked Then
            LevelIndicators = 0
        ElseIf RadioButton510.Checked Then
            LevelIndicators = 1
        ElseIf RadioButton511.Checked Then
            LevelIndicators = 2
        ElseIf RadioButton512.Checked Then
            LevelIndicators = 3
        ElseIf RadioButton513.Checked Then
            LevelIndicators = 4
        End If

    End Sub

    Private Sub CheckBox601_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox601.CheckedChanged

        ' One checkbox sets amplitude scaling on all six scopes.
        AudioScope101.ScaleAmplitude = CheckBox601.Checked
        AudioScope201.ScaleAmplitude = CheckBox601.Checked
        AudioScope301.ScaleAmplitude = CheckBox601.Checked
        AudioScope401.ScaleAmplitude = CheckBox601.Checked
        AudioScope501.ScaleAmplitude = CheckBox601.Checked
        AudioScope601.ScaleAmplitude = CheckBox601.Checked

    End Sub

    Private Sub TrackBar601_ValueChanged(sender As Object, e As EventArgs) Handles TrackBar601.ValueChanged

        ' The marker on scope 601 tracks the slider value directly.
        AudioScope601.FrequencyMarker = TrackBar601.Value

    End Sub

    ''' <summary>
    ''' All four sections' buttons open the same URL audio dialog, which is disposed once it closes.
    ''' </summary>
    Private Sub Button_Click(sender As Object, e As EventArgs) Handles Button402.Click, Button102.Click, Button302.Click, Button202.Click

        Dim frm As New FrmURLAudioSetup
        frm.ShowDialog(Me)
        frm.Dispose()
        frm = Nothing

    End Sub

    Private Sub CheckBox102_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox102.CheckedChanged

        ' Each of the four gain checkboxes stores the shared setting and copies it to the other
        ' three; the later events see no change and stop.
        URLAudioGain = CheckBox102.Checked
        CheckBox202.Checked = URLAudioGain
        CheckBox302.Checked = URLAudioGain
        CheckBox402.Checked = URLAudioGain

    End Sub

    Private Sub CheckBox202_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox202.CheckedChanged

        URLAudioGain = CheckBox202.Checked
        CheckBox302.Checked = URLAudioGain
        CheckBox402.Checked = URLAudioGain
        CheckBox102.Checked = URLAudioGain

    End Sub

    Private Sub CheckBox302_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox302.CheckedChanged

        URLAudioGain = CheckBox302.Checked
        CheckBox102.Checked = URLAudioGain
        CheckBox202.Checked = URLAudioGain
        CheckBox402.Checked = URLAudioGain

    End Sub

    Private Sub CheckBox402_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox402.CheckedChanged

        URLAudioGain = CheckBox402.Checked
        CheckBox102.Checked = URLAudioGain
        CheckBox202.Checked = URLAudioGain
        CheckBox302.Checked = URLAudioGain

    End Sub

End Class
