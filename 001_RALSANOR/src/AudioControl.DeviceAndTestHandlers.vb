' Event handlers that keep the audio settings of four services (Recorder, Source Client, Web
' Server and Remote Scanner Over IP) in step between their own tabs, the shared audio test tab and
' the shared fields on Main. Each device, channel, sample-rate or bit-rate box writes its choice
' into Main and then calls that service's SetControls routine. Choosing the "URL" input collapses
' a tab to a single mono slider and meter, while any other input shows the left and right pair.
' The test tab mirrors whichever service Main.AudioTestService names by copying its sliders and
' meters, and moving the test tab's own sliders pushes values back to that service's tab. The
' speaker output sliders and the link box exist on both the scanner tab and the test tab and are
' written together, with 30 treated as the centre mark. Option Compare Text makes every string
' comparison here ignore case, including the Select Case on service names and the "URL" and
' "Stereo" tests.
Option Compare Text

Partial Public Class AudioControl
    Inherits System.Windows.Forms.UserControl

    ''' <summary>The channel mode the scanner-over-IP server last named: Mono or Stereo.</summary>
    Private _Channels As String = String.Empty

    ''' <summary>
    ''' The test tab's left input level slider pushes its value into the service named by
    ''' Main.AudioTestService, so that service's own slider, its Main LeftLineInLevel field and its
    ''' label all follow. With any other service name, only the test tab's label below is updated.
    ''' </summary>
    Private Sub TrackBar501_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar501.ValueChanged
        Select Case Main.AudioTestService
            Case "Recorder"
                TrackBar101.Value = TrackBar501.Value
                Main.LeftLineInLevelREC = (TrackBar101.Value)
                SetLeftSideLable(Main.LeftLineInLevelREC, Label111)

            Case "Source Client"
                TrackBar401.Value = TrackBar501.Value
                Main.LeftLineInLevelSC = (TrackBar401.Value)
                SetLeftSideLable(Main.LeftLineInLevelSC, Label411)

            Case "Web Server"
                TrackBar301.Value = TrackBar501.Value
                Main.LeftLineInLevelWS = (TrackBar301.Value)
                SetLeftSideLable(Main.LeftLineInLevelWS, Label311)

            Case "Remote Scanner Over IP"
                TrackBar201.Value = TrackBar501.Value
                Main.LeftLineInLevelSOIP = (TrackBar201.Value)
                SetLeftSideLable(Main.LeftLineInLevelSOIP, Label211)
        End Select
        SetLeftSideLable(TrackBar501.Value, Label511)
    End Sub

    ''' <summary>
    ''' Right-channel twin of TrackBar501_ValueChanged: it writes the service's RightLineInLevel
    ''' field, and labels the value through the same SetLeftSideLable routine used for the left
    ''' side.
    ''' </summary>
    Private Sub TrackBar502_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar502.ValueChanged
        Select Case Main.AudioTestService
            Case "Recorder"
                TrackBar102.Value = TrackBar502.Value
                Main.RightLineInLevelREC = (TrackBar102.Value)
                SetLeftSideLable(Main.RightLineInLevelREC, Label112)

            Case "Source Client"

                TrackBar402.Value = TrackBar502.Value
                Main.RightLineInLevelSC = (TrackBar402.Value)
                SetLeftSideLable(Main.RightLineInLevelSC, Label412)

            Case "Web Server"
                TrackBar302.Value = TrackBar502.Value
                Main.RightLineInLevelWS = (TrackBar302.Value)
                SetLeftSideLable(Main.RightLineInLevelWS, Label312)

            Case "Remote Scanner Over IP"
                TrackBar202.Value = TrackBar502.Value
                Main.RightLineInLevelSOIP = (TrackBar202.Value)
                SetLeftSideLable(Main.RightLineInLevelSOIP, Label212)
        End Select
        SetLeftSideLable(TrackBar502.Value, Label512)
    End Sub

    ''' <summary>
    ''' Sets the left speaker output from the test tab and copies it to the matching slider on the
    ''' scanner tab. When the link box CheckBox504 is ticked, the right output, both right sliders
    ''' and their labels take the same value, so the two channels move together. CheckSlidersCenter
    ''' then refreshes the centre marks from the final values.
    ''' </summary>
    Private Sub TrackBar503_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar503.ValueChanged
        Main.LeftSpeakerOut = TrackBar503.Value
        SetRightSideLable(Main.LeftSpeakerOut, Label513)
        TrackBar203.Value = Main.LeftSpeakerOut
        SetRightSideLable(Main.LeftSpeakerOut, Label213)
        If CheckBox504.Checked Then
            Main.RightSpeakerOut = Main.LeftSpeakerOut
            TrackBar504.Value = Main.LeftSpeakerOut
            SetRightSideLable(Main.LeftSpeakerOut, Label514)
            TrackBar204.Value = Main.LeftSpeakerOut
            SetRightSideLable(Main.LeftSpeakerOut, Label214)
        End If
        CheckSlidersCenter()
    End Sub

    ''' <summary>
    ''' Mirror of TrackBar503_ValueChanged for the right speaker output; with the link ticked, the
    ''' left side is driven to the right side's value.
    ''' </summary>
    Private Sub TrackBar504_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrackBar504.ValueChanged
        Main.RightSpeakerOut = TrackBar504.Value
        SetRightSideLable(Main.RightSpeakerOut, Label514)
        TrackBar204.Value = Main.RightSpeakerOut
        SetRightSideLable(Main.RightSpeakerOut, Label214)
        If CheckBox504.Checked Then
            Main.LeftSpeakerOut = Main.RightSpeakerOut
            TrackBar503.Value = Main.RightSpeakerOut
            SetRightSideLable(Main.RightSpeakerOut, Label513)
            TrackBar203.Value = Main.RightSpeakerOut
            SetRightSideLable(Main.RightSpeakerOut, Label213)
        End If
        CheckSlidersCenter()
    End Sub

    ''' <summary>
    ''' Runs the layout handler first, so the channel mode and visible controls match the new input
    ''' before Main.WaveInIDREC is stored. SetControlsREC then gets 1, following the numbering 1 to
    ''' 5 that the recorder boxes 101 to 105 pass.
    ''' </summary>
    Private Sub ComboBox101_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox101.DropDownClosed
        ComboBox101_SelectedIndexChanged(Nothing, Nothing)
        Main.WaveInIDREC = ComboBox101.Text
        SetControlsREC(1)
    End Sub

    ''' <summary>
    ''' The "URL" input forces mono: the channel box is locked and shows "Mono", and Button102 with
    ''' CheckBox102 appear. Any other input takes the channel mode from ComboBox102.
    ''' SetRecordModeControls("") then lays out the meters without changing the remembered server
    ''' channel mode.
    ''' </summary>
    Public Sub ComboBox101_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox101.SelectedIndexChanged
        ' Nothing here applies while Main.SOIPClientRunning is set.
        If Main.SOIPClientRunning Then Exit Sub
        If ComboBox101.Text = "URL" Then
            ComboBox102.Enabled = False
            Main.ChannelsRecord = "Mono"
            ComboBox102.Text = Main.ChannelsRecord
            Button102.Visible = True
            CheckBox102.Visible = True
        Else
            ComboBox102.Enabled = True
            Main.ChannelsRecord = ComboBox102.Text
            Button102.Visible = False
            CheckBox102.Visible = False
        End If
        SetRecordModeControls("")
        TabPage1.Invalidate()
        TabPage5.Invalidate()
        ' ComboBox501 is passed as sender because the test tab handler casts its sender to a
        ' ComboBox and reads its Text, so passing Nothing would fail there. The call re-applies
        ' the current test service so the test tab picks up the new layout.
        ComboBox501_601_SelectedIndexChanged(ComboBox501, Nothing)
        ' DoEvents lets the queued repaints of the invalidated tabs, and any other pending UI
        ' messages, run before the handler returns.
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Lays out the recorder tab's meters and sliders. Outside scanner-over-IP client mode the
    ''' layout follows ComboBox101: "URL" gives one slider and one meter placed lower (slider at 85,
    ''' meter at 123), and any other input gives the two-row layout with sliders at 55 and 115. In
    ''' client mode the layout follows the server's channel mode and all level sliders and their
    ''' labels are hidden.
    ''' </summary>
    Public Sub SetRecordModeControls(ByVal InternetMode As String)
        Dim IsNotSOIPClient As Boolean = True
        If Main.SOIPClientRunning Then IsNotSOIPClient = False
        If IsNotSOIPClient Then
            If ComboBox101.Text = "URL" Then
                AudioMeter101.Top = 123
                AudioMeter101.Visible = True
                AudioMeter102.Visible = False
                Label115.Top = 119
                Label115.Visible = True
                Label116.Visible = False
                TrackBar101.Top = 85
                TrackBar101.Visible = True
                TrackBar102.Visible = False
                Label111.Top = 73
                Label111.Visible = True
                Label112.Visible = False
            Else
                AudioMeter101.Top = 93
                AudioMeter102.Visible = True
                Label115.Top = 89
                Label116.Top = 150
                Label116.Visible = True

                TrackBar101.Top = 55
                TrackBar101.Visible = True
                TrackBar102.Top = 115
                TrackBar102.Visible = True

                Label111.Top = 43
                Label111.Visible = True
                Label112.Top = 103
                Label112.Visible = True
            End If
        Else
            ' An empty InternetMode keeps the last remembered mode, so callers that pass "" only
            ' refresh the layout. Before any mode has been named, _Channels is empty, which is not
            ' "Stereo", so the single-meter layout is used.
            If InternetMode <> "" Then _Channels = InternetMode
            If _Channels <> "Stereo" Then
                AudioMeter101.Top = 123
                AudioMeter101.Visible = True
                AudioMeter102.Visible = False
                Label115.Top = 119
                Label115.Visible = True
                Label116.Visible = False
            Else
                AudioMeter101.Top = 93
                AudioMeter102.Visible = True
                Label115.Top = 89
                Label116.Top = 150
                Label116.Visible = True
            End If
            TrackBar101.Visible = False
            TrackBar102.Visible = False
            Label111.Visible = False
            Label112.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Stores the chosen channel mode, then redoes the layout. With the "URL" input this box is
    ''' disabled, so it only changes the mode for device inputs.
    ''' </summary>
    Private Sub ComboBox102_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox102.DropDownClosed
        Main.ChannelsRecord = ComboBox102.Text
        SetControlsREC(2)
        SetRecordModeControls("")
        TabPage1.Invalidate()
        TabPage5.Invalidate()
    End Sub

    Private Sub ComboBox103_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox103.DropDownClosed
        ' Non-numeric text is ignored and Main.SampleRateREC keeps its previous value, but
        ' SetControlsREC(3) is still called.
        If Common_PS_RF.IsNumericStr(ComboBox103.Text) Then Main.SampleRateREC = ComboBox103.Text
        SetControlsREC(3)
    End Sub

    Private Sub ComboBox104_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox104.DropDownClosed
        ' WAV stores format 1 and hides the MP3 bit-rate box, while MP3 stores 2 and shows it. Any
        ' other text leaves Main.AudioFormatREC as it was.
        If ComboBox104.Text = "WAV" Then
            Label105.Visible = False
            ComboBox105.Visible = False
            Main.AudioFormatREC = 1
        ElseIf ComboBox104.Text = "MP3" Then
            Label105.Visible = True
            ComboBox105.Visible = True
            Main.AudioFormatREC = 2
        End If
        SetControlsREC(4)
    End Sub

    Private Sub ComboBox105_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox105.DropDownClosed
        ' Same numeric guard as the sample-rate box; the bit rate passes 5 to SetControlsREC.
        If Common_PS_RF.IsNumericStr(ComboBox105.Text) Then Main.MP3BitRateREC = ComboBox105.Text
        SetControlsREC(5)
    End Sub

    ''' <summary>
    ''' Same order as the recorder box: layout first, then the device id, then SetControlsSOIP.
    ''' </summary>
    Private Sub ComboBox201_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox201.DropDownClosed
        ComboBox201_SelectedIndexChanged(Nothing, Nothing)
        Main.WaveInIDSOIP = ComboBox201.Text
        SetControlsSOIP()
    End Sub

    ''' <summary>
    ''' Layout for the scanner-over-IP server input. "URL" forces mono, hides the right slider,
    ''' meter and their labels, and moves the left pair down to the single-row position. Any other
    ''' input restores the two-row layout and takes the channel mode from ComboBox202. Unlike the
    ''' recorder tab, this handler does not check for client mode.
    ''' </summary>
    Private Sub ComboBox201_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox201.SelectedIndexChanged
        If ComboBox201.Text = "URL" Then
            ComboBox202.Enabled = False
            Main.ChannelsSOIP_S = "Mono"
            ComboBox202.Text = Main.ChannelsSOIP_S
            TrackBar202.Visible = False
            AudioMeter202.Visible = False
            TrackBar201.Top = 85
            AudioMeter201.Top = 123
            Label212.Visible = False
            Label226.Visible = False
            Label211.Top = 73
            Label225.Top = 119
            Button202.Visible = True
            CheckBox202.Visible = True
        Else
            ComboBox202.Enabled = True
            Main.ChannelsSOIP_S = ComboBox202.Text
            TrackBar202.Visible = True
            AudioMeter202.Visible = True
            Label212.Visible = True
            Label226.Visible = True
            TrackBar201.Top = 55
            AudioMeter201.Top = 93
            Label211.Top = 43
            Label225.Top = 89
            Button202.Visible = False
            CheckBox202.Visible = False
        End If
        TabPage2.Invalidate()
        ' Refreshes the test tab from the current test service, which may be this one.
        ComboBox501_601_SelectedIndexChanged(ComboBox501, Nothing)
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub ComboBox202_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox202.DropDownClosed
        Main.ChannelsSOIP_S = ComboBox202.Text
        TabPage2.Invalidate()
        SetControlsSOIP()
    End Sub

    Private Sub ComboBox203_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox203.DropDownClosed
        If Common_PS_RF.IsNumericStr(ComboBox203.Text) Then Main.SampleRateSOIP_S = ComboBox203.Text
        SetControlsSOIP()
    End Sub

    Private Sub ComboBox205_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox205.DropDownClosed
        If Common_PS_RF.IsNumericStr(ComboBox205.Text) Then Main.mp3BitRateSOIP = ComboBox205.Text
        SetControlsSOIP()
    End Sub

    Private Sub ComboBox206_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox206.DropDownClosed
        ' The playback device is shared: choosing it on either the scanner tab or the test tab
        ' writes Main.WaveOutID and copies the text to the other box.
        Main.WaveOutID = ComboBox206.Text
        ComboBox506.Text = ComboBox206.Text
    End Sub

    Private Sub ComboBox506_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox506.DropDownClosed
        Main.WaveOutID = ComboBox506.Text
        ComboBox206.Text = ComboBox506.Text
    End Sub

    ''' <summary>
    ''' Both centre buttons reset the left and right outputs to 30, the same value
    ''' CheckSlidersCenter tests, and mark all four output sliders as centred.
    ''' </summary>
    Private Sub Button203_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button203.Click, Button501.Click
        Main.LeftSpeakerOut = 30
        TrackBar203.Value = Main.LeftSpeakerOut
        TrackBar203.Center = True
        SetRightSideLable(Main.LeftSpeakerOut, Label213)
        TrackBar503.Value = Main.LeftSpeakerOut
        TrackBar503.Center = True
        SetRightSideLable(Main.LeftSpeakerOut, Label513)

        Main.RightSpeakerOut = 30
        TrackBar204.Value = Main.RightSpeakerOut
        TrackBar204.Center = True
        SetRightSideLable(Main.RightSpeakerOut, Label214)
        TrackBar504.Value = Main.RightSpeakerOut
        TrackBar504.Center = True
        SetRightSideLable(Main.RightSpeakerOut, Label514)
    End Sub

    ''' <summary>
    ''' The link box exists on the scanner tab and on the test tab, and each handler copies its
    ''' state to the other so both show the same setting.
    ''' </summary>
    Private Sub CheckBox201_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox201.CheckedChanged
        CheckBox504.Checked = CheckBox201.Checked
    End Sub

    ''' <summary>
    ''' Recomputes the centre mark for each output slider. The mark is set only when the value is
    ''' exactly 30, so 29 or 31 clears it.
    ''' </summary>
    Private Sub CheckSlidersCenter()
        If TrackBar203.Value = 30 Then
            TrackBar203.Center = True
        Else
            TrackBar203.Center = False
        End If
        If TrackBar204.Value = 30 Then
            TrackBar204.Center = True
        Else
            TrackBar204.Center = False
        End If
        If TrackBar503.Value = 30 Then
            TrackBar503.Center = True
        Else
            TrackBar503.Center = False
        End If
        If TrackBar504.Value = 30 Then
            TrackBar504.Center = True
        Else
            TrackBar504.Center = False
        End If
    End Sub

    ''' <summary>
    ''' Web Server counterpart of the recorder device box, with no client-mode check and no argument
    ''' to SetControlsWS.
    ''' </summary>
    Private Sub ComboBox301_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox301.DropDownClosed
        ComboBox301_SelectedIndexChanged(Nothing, Nothing)
        Main.WaveInIDWS = ComboBox301.Text
        SetControlsWS()
    End Sub

    Private Sub ComboBox301_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox301.SelectedIndexChanged
        If ComboBox301.Text = "URL" Then
            ComboBox302.Enabled = False
            Main.ChannelsWS = "Mono"
            ComboBox302.Text = Main.ChannelsWS
            TrackBar302.Visible = False
            AudioMeter302.Visible = False
            TrackBar301.Top = 85
            AudioMeter301.Top = 123
            Label312.Visible = False
            Label316.Visible = False
            Label311.Top = 73
            Label315.Top = 119
            Button302.Visible = True
            CheckBox302.Visible = True
        Else
            ComboBox302.Enabled = True
            Main.ChannelsWS = ComboBox302.Text
            TrackBar302.Visible = True
            AudioMeter302.Visible = True
            TrackBar301.Top = 55
            AudioMeter301.Top = 93
            Label312.Visible = True
            Label316.Visible = True
            Label311.Top = 43
            Label315.Top = 89
            Button302.Visible = False
            CheckBox302.Visible = False
        End If
        TabPage3.Invalidate()
        ComboBox501_601_SelectedIndexChanged(ComboBox501, Nothing)
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub ComboBox302_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox302.DropDownClosed
        Main.ChannelsWS = ComboBox302.Text
        TabPage3.Invalidate()
        SetControlsWS()
    End Sub

    Private Sub ComboBox303_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox303.DropDownClosed
        If Common_PS_RF.IsNumericStr(ComboBox303.Text) Then Main.SampleRateWS = ComboBox303.Text
        SetControlsWS()
    End Sub

    Private Sub ComboBox304_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox304.DropDownClosed
        If Common_PS_RF.IsNumericStr(ComboBox304.Text) Then Main.mp3BitRateWS = ComboBox304.Text
        SetControlsWS()
    End Sub

    ''' <summary>
    ''' Source Client counterpart of the device box: layout first, then Main.WaveInIDSC, then
    ''' SetControlsSC.
    ''' </summary>
    Private Sub ComboBox401_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox401.DropDownClosed
        ComboBox401_SelectedIndexChanged(Nothing, Nothing)
        Main.WaveInIDSC = ComboBox401.Text
        SetControlsSC()
    End Sub

    Private Sub ComboBox401_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox401.SelectedIndexChanged
        ' Same one-row or two-row switch as the other service tabs, except that Label402 is also
        ' enabled or disabled together with the channel box.
        If ComboBox401.Text = "URL" Then
            Label402.Enabled = False
            ComboBox402.Enabled = False
            Main.ChannelsSC = "Mono"
            ComboBox402.Text = Main.ChannelsSC
            TrackBar402.Visible = False
            AudioMeter402.Visible = False
            TrackBar401.Top = 85
            AudioMeter401.Top = 123
            Label412.Visible = False
            Label416.Visible = False
            Label411.Top = 73
            Label415.Top = 119
            Button402.Visible = True
            CheckBox402.Visible = True
        Else
            Label402.Enabled = True
            ComboBox402.Enabled = True
            Main.ChannelsSC = ComboBox402.Text
            TrackBar402.Visible = True
            AudioMeter402.Visible = True
            TrackBar401.Top = 55
            AudioMeter401.Top = 93
            Label412.Visible = True
            Label416.Visible = True
            Label411.Top = 43
            Label415.Top = 89
            Button402.Visible = False
            CheckBox402.Visible = False
        End If
        TabPage4.Invalidate()
        ComboBox501_601_SelectedIndexChanged(ComboBox501, Nothing)
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub ComboBox402_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox402.DropDownClosed
        Main.ChannelsSC = ComboBox402.Text
        TabPage4.Invalidate()
        SetControlsSC()
    End Sub

    Private Sub ComboBox403_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox403.DropDownClosed
        If Common_PS_RF.IsNumericStr(ComboBox403.Text) Then Main.SampleRateSC = ComboBox403.Text
        SetControlsSC()
    End Sub

    Private Sub ComboBox404_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox404.DropDownClosed
        If Common_PS_RF.IsNumericStr(ComboBox404.Text) Then Main.mp3BitRateSC = ComboBox404.Text
        SetControlsSC()
    End Sub

    ''' <summary>
    ''' Shared by ComboBox501 on the test tab and ComboBox601 on TabPage6. The sender's text becomes
    ''' Main.AudioTestService, and both boxes are set to it. The chosen service's sliders and meter
    ''' readings are copied to the test tab, and that service's stored input id decides the one-row
    ''' or two-row layout. An unknown service name copies nothing and leaves UrlSelected empty,
    ''' which gives the two-row layout.
    ''' </summary>
    Private Sub ComboBox501_601_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox501.SelectedIndexChanged, ComboBox601.SelectedIndexChanged
        Dim sendCombo As System.Windows.Forms.ComboBox = CType(sender, System.Windows.Forms.ComboBox)
        Dim UrlSelected As String = String.Empty
        Main.AudioTestService = sendCombo.Text
        ComboBox501.Text = Main.AudioTestService
        ComboBox601.Text = Main.AudioTestService
        Select Case Main.AudioTestService
            Case "Recorder"
                TrackBar501.Value = TrackBar101.Value
                TrackBar502.Value = TrackBar102.Value
                AudioMeter501.Value = AudioMeter101.Value
                AudioMeter502.Value = AudioMeter102.Value
                UrlSelected = Main.WaveInIDREC
            Case "Source Client"
                TrackBar501.Value = TrackBar401.Value
                TrackBar502.Value = TrackBar402.Value
                AudioMeter501.Value = AudioMeter401.Value
                AudioMeter502.Value = AudioMeter402.Value
                UrlSelected = Main.WaveInIDSC
            Case "Web Server"
                TrackBar501.Value = TrackBar301.Value
                TrackBar502.Value = TrackBar302.Value
                AudioMeter501.Value = AudioMeter301.Value
                AudioMeter502.Value = AudioMeter302.Value
                UrlSelected = Main.WaveInIDWS
            Case "Remote Scanner Over IP"
                TrackBar501.Value = TrackBar201.Value
                TrackBar502.Value = TrackBar202.Value
                AudioMeter501.Value = AudioMeter201.Value
                AudioMeter502.Value = AudioMeter202.Value
                UrlSelected = Main.WaveInIDSOIP
        End Select
        ' Output meters on both tabs are reset to -90 and both scopes are cleared, so readings
        ' from the previous service are not left showing.
        AudioMeter203.Value = -90
        AudioMeter204.Value = -90
        Label227.Text = "0 dB"
        Label228.Text = "0 dB"
        ' Meter values are offset by 90 for display: a meter value of 60 shows as "-30 dB" and 90
        ' shows as "0 dB".
        Label521.Text = CStr(AudioMeter501.Value - 90) & " dB"
        Label522.Text = CStr(AudioMeter502.Value - 90) & " dB"
        AudioMeter503.Value = -90
        AudioMeter504.Value = -90
        Label523.Text = "0 dB"
        Label524.Text = "0 dB"
        AudioScope501.ClearScope()
        AudioScope601.ClearScope()
        SetLeftSideLable(TrackBar501.Value, Label511)
        SetLeftSideLable(TrackBar502.Value, Label512)
        If UrlSelected = "URL" Then
            TrackBar502.Visible = False
            AudioMeter502.Visible = False
            TrackBar501.Top = 85
            AudioMeter501.Top = 123
            Label512.Visible = False
            Label522.Visible = False
            Label511.Top = 73
            Label521.Top = 119
        Else
            TrackBar502.Visible = True
            AudioMeter502.Visible = True
            TrackBar501.Top = 55
            AudioMeter501.Top = 93
            Label512.Visible = True
            Label522.Visible = True
            Label511.Top = 43
            Label521.Top = 89
        End If
        TabPage5.Invalidate()
        Main.fMain.CheckWaveInError()
    End Sub

    Private Sub CheckBox501_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox501.CheckedChanged
        Main.CaptureTestToneOn = CheckBox501.Checked
    End Sub

    Private Sub CheckBox504_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox504.CheckedChanged
        CheckBox201.Checked = CheckBox504.Checked
    End Sub

    Private Sub CheckBox502_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox502.CheckedChanged
        ' Turning loopback off calls StopPlaybackProcessing(1) on the main form, while turning it
        ' on only sets the flag. In both cases Label229 follows the box, and the output meters on
        ' the scanner and test tabs are reset to -90 with "0 dB" labels.
        Main.AudioLoopback = CheckBox502.Checked
        TabPage5.Invalidate()
        If Main.AudioLoopback = False Then Main.fMain.StopPlaybackProcessing(1)
        Label229.Visible = CheckBox502.Checked
        AudioMeter203.Value = -90
        AudioMeter204.Value = -90
        Label227.Text = "0 dB"
        Label228.Text = "0 dB"
        AudioMeter503.Value = -90
        AudioMeter504.Value = -90
        Label523.Text = "0 dB"
        Label524.Text = "0 dB"
    End Sub

    Private Sub CheckBox503_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox503.CheckedChanged
        Main.PlaybackTestToneOn = CheckBox503.Checked
        TabPage5.Invalidate()
        ' A new thread running Main.fMain.TestTonePlayback starts each time the box becomes
        ' ticked, after Main.PlaybackTestToneOn is already True. Unticking only clears the flag
        ' and starts nothing.
        If Main.PlaybackTestToneOn Then
            Dim PlaybackTestToneOnThread As New System.Threading.Thread(New System.Threading.ThreadStart(AddressOf Main.fMain.TestTonePlayback))
            PlaybackTestToneOnThread.Start()
        End If
    End Sub

    Private Sub TrackBar505_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TrackBar505.ValueChanged
        ' The slider value maps to the level by subtracting 90: 90 gives 0 dB, 60 gives -30 dB and
        ' 0 gives -90 dB.
        Main.TestToneLevel = TrackBar505.Value - 90
        Label515.Text = CStr(Main.TestToneLevel) & " dB"
    End Sub

    Private Sub TrackBar506_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TrackBar506.ValueChanged
        ' The coarse frequency slider moves in steps of 50: value 0 gives 50 and 19 gives 1000.
        ' The fine slider TrackBar507 is set to the same frequency, and both labels show it.
        Main.TestToneFrequency = (TrackBar506.Value + 1) * 50
        TrackBar507.Value = Main.TestToneFrequency
        Label516.Text = CStr(Main.TestToneFrequency)
        Label517.Text = CStr(Main.TestToneFrequency)
    End Sub

    Private Sub TrackBar507_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TrackBar507.ValueChanged
        Main.TestToneFrequency = TrackBar507.Value
        ' Inverse of the coarse mapping, for example 1000 / 50 - 1 = 19. Between steps, CInt
        ' rounds halves to even, so 1025 gives CInt(20.5) - 1 = 19 and 1075 gives CInt(21.5) - 1 =
        ' 21. The two handlers write each other's slider, so if the coarse slider raises its
        ' handler, the frequency is reset to that slider's multiple of 50.
        TrackBar506.Value = CInt(Main.TestToneFrequency / 50) - 1
        Label516.Text = CStr(Main.TestToneFrequency)
        Label517.Text = CStr(Main.TestToneFrequency)
    End Sub

    Private Sub ComboBox502_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox502.SelectedIndexChanged
        Main.TestToneType = ComboBox502.Text
    End Sub

    ''' <summary>
    ''' All five radio buttons share this handler, which also runs for the button being unticked.
    ''' Only the ticked one decides Main.ScopeMode, 0 to 4 in button order. If none is ticked the
    ''' mode is kept, and the scope is cleared in every case.
    ''' </summary>
    Private Sub RadioButton601_602_603_604_605_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton601.CheckedChanged, RadioButton602.CheckedChanged, RadioButton603.CheckedChanged, RadioButton604.CheckedChanged, RadioButton605.CheckedChanged
        If RadioButton601.Checked Then
            Main.ScopeMode = 0
        ElseIf RadioButton602.Checked Then
            Main.ScopeMode = 1
        ElseIf RadioButton603.Checked Then
            Main.ScopeMode = 2
        ElseIf RadioButton604.Checked Then
            Main.ScopeMode = 3
        ElseIf RadioButton605.Checked Then
            Main.ScopeMode = 4
        End If
        AudioScope601.ClearScope()
    End Sub

    ''' <summary>
    ''' Adjusts main-form controls for the newly shown tab. The test tab shows ButtonWinMixer at
    ''' (193, 276), TabPage6 hides it, and the recorder tab in scanner-over-IP client mode hides
    ''' CheckBox16; the other tabs show both, with the mixer button at (395, 354). After ReSize1(6)
    ''' and CheckWaveInError, LabelFake is placed below CheckBox16 on the four service tabs, below
    ''' GroupBox503 on the test tab and below AudioScope601 on TabPage6.
    ''' </summary>
    Public Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        With Main.fMain
            If TabControl1.SelectedTab Is TabPage5 Then
                .CheckBox16.Visible = False
                .ButtonWinMixer.Visible = True
                .ButtonWinMixer.Location = New System.Drawing.Point(193, 276)
                AudioScope501.ClearScope()
            ElseIf TabControl1.SelectedTab Is TabPage6 Then
                .CheckBox16.Visible = False
                .ButtonWinMixer.Visible = False
                AudioScope601.ClearScope()
            ElseIf TabControl1.SelectedTab Is TabPage1 AndAlso Main.SOIPClientRunning Then
                .CheckBox16.Visible = False
                .ButtonWinMixer.Visible = True
                .ButtonWinMixer.Location = New System.Drawing.Point(395, 354)
            Else
                .CheckBox16.Visible = True
                .ButtonWinMixer.Visible = True
                .ButtonWinMixer.Location = New System.Drawing.Point(395, 354)
            End If
            .ReSize1(6)
            .CheckWaveInError()
            If TabControl1.SelectedTab Is TabPage1 Then
                .LabelFake.Left = 10
                .LabelFake.Top = .CheckBox16.Top + 23
            ElseIf TabControl1.SelectedTab Is TabPage2 Then
                .LabelFake.Left = 10
                .LabelFake.Top = .CheckBox16.Top + 23
            ElseIf TabControl1.SelectedTab Is TabPage3 Then
                .LabelFake.Left = 10
                .LabelFake.Top = .CheckBox16.Top + 23
            ElseIf TabControl1.SelectedTab Is TabPage4 Then
                .LabelFake.Left = 10
                .LabelFake.Top = .CheckBox16.Top + 23
            ElseIf TabControl1.SelectedTab Is TabPage5 Then
                .LabelFake.Left = 10
                .LabelFake.Top = GroupBox503.Bottom + 10
            ElseIf TabControl1.SelectedTab Is TabPage6 Then
                .LabelFake.Left = 10
                .LabelFake.Top = AudioScope601.Bottom + 23
            Else
                .LabelFake.Location = New System.Drawing.Point(0, 30)
            End If
        End With
        ' GetTabSelected then asks the audio objects behind the new tab to refresh their controls.
        GetTabSelected()
    End Sub

    Private Sub TabControl1_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.VisibleChanged
        GetTabSelected()
    End Sub

    ''' <summary>
    ''' Chooses which input object to refresh by the selected tab's Name: TabPage1 is the recorder,
    ''' TabPage2 scanner over IP, TabPage3 web server and TabPage4 source client. On TabPage5 it
    ''' refreshes the service named by Main.AudioTestService. Any object not yet created is skipped,
    ''' and other tabs refresh no input. Renaming a tab page breaks this match.
    ''' </summary>
    Private Sub GetTabSelected()
        ' Exits when Main.fMain is Nothing, since every step below goes through it.
        If Main.fMain Is Nothing Then Exit Sub
        With Main.fMain
            Select Case TabControl1.SelectedTab.Name
                Case "TabPage1"
                    If .WaveInRec IsNot Nothing Then .WaveInRec.ForceUpdateGUI()
                Case "TabPage4"
                    If .WaveInSC IsNot Nothing Then .WaveInSC.ForceUpdateGUI()
                Case "TabPage3"
                    If .WaveInWS IsNot Nothing Then .WaveInWS.ForceUpdateGUI()
                Case "TabPage2"
                    If .WaveInSOIP IsNot Nothing Then .WaveInSOIP.ForceUpdateGUI()
                Case "TabPage5"
                    Select Case Main.AudioTestService
                        Case "Recorder"
                            If .WaveInRec IsNot Nothing Then .WaveInRec.ForceUpdateGUI()
                        Case "Source Client"
                            If .WaveInSC IsNot Nothing Then .WaveInSC.ForceUpdateGUI()
                        Case "Web Server"
                            If .WaveInWS IsNot Nothing Then .WaveInWS.ForceUpdateGUI()
                        Case "Remote Scanner Over IP"
                            If .WaveInSOIP IsNot Nothing Then .WaveInSOIP.ForceUpdateGUI()
                    End Select
            End Select
            ' The playback processor is refreshed on every tab whenever it exists.
            If .PlaybackProcesser1 Is Nothing Then Exit Sub
            .PlaybackProcesser1.ForceUpdateGUI()
        End With
    End Sub

End Class
