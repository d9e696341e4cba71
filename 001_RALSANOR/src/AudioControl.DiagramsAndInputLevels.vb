' Paints the signal-path diagrams on the audio tab pages and keeps the level sliders of those tabs
' in step. Each Paint handler draws a "Capture" heading, left and right input arrows that run
' toward an "Internet" ellipse, and on some tabs a playback side ending at two speaker glyphs.
' Whether a service object on fMain exists, the channel settings and a combo box choose between
' stereo, mono, short and full lines. Short lines come from drawing full lines and then
' overdrawing part of them in BackColor, so the drawing order matters. The slider handlers store a
' value in a level field and a label, copy it to the other tabs when fMain.CheckBox16 is checked,
' and mirror it to tab 5 for the service named by AudioTestService. Option Compare Text makes
' tests such as "Stereo" and "URL" case-insensitive.
Option Compare Text

Partial Public Class AudioControl
    Inherits System.Windows.Forms.UserControl

    Private Sub TabPage2_Paint(sender As Object, e As PaintEventArgs) Handles TabPage2.Paint
        e.Graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
        DrawCapturePlaybackString(e.Graphics, True)
        ' The integer arguments convert to Boolean, so 1 is True and 0 is False. ShortLine is
        ' True, which leaves a gap before the ellipse, while fMain.SOIP_S1 is Nothing. Mono is
        ' drawn when ComboBox201 reads "URL".
        DrawCaptureSide1(e.Graphics, ChannelsSOIP_S, True, If(fMain.SOIP_S1 Is Nothing, 1, 0), If(ComboBox201.Text = "URL", 1, 0))
        DrawInternet(e.Graphics, 380)
        ' The playback lines reach the ellipse and follow ChannelsPlayback only once SOIP_C1
        ' exists. Otherwise a stereo pair is drawn with a gap at the ellipse.
        If fMain.SOIP_C1 IsNot Nothing Then
            DrawPlaybackSide1(e.Graphics, ChannelsPlayback, False)
        Else
            DrawPlaybackSide1(e.Graphics, "Stereo", True)
        End If
    End Sub

    Private Sub TabPage3_Paint(sender As Object, e As PaintEventArgs) Handles TabPage3.Paint
        e.Graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
        ' Passing False omits the "Playback" heading, because this tab draws no playback side.
        DrawCapturePlaybackString(e.Graphics, False)
        DrawCaptureSide1(e.Graphics, ChannelsWS, True, If(fMain.WebServer1 Is Nothing, 1, 0), If(ComboBox301.Text = "URL", 1, 0))
        DrawInternet(e.Graphics, 380)
    End Sub

    Private Sub TabPage4_Paint(sender As Object, e As PaintEventArgs) Handles TabPage4.Paint
        e.Graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
        DrawCapturePlaybackString(e.Graphics, False)
        DrawCaptureSide1(e.Graphics, ChannelsSC, True, If(fMain.SourceClient1 Is Nothing, 1, 0), If(ComboBox401.Text = "URL", 1, 0))
        DrawInternet(e.Graphics, 380)
    End Sub

    Private Sub TabPage5_Paint(sender As Object, e As PaintEventArgs) Handles TabPage5.Paint
        Dim RecChannels As String = String.Empty

        e.Graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
        DrawCapturePlaybackString(e.Graphics, True)
        ' AudioTestService selects which service's channel setting and running state drive the
        ' capture side. A value matching no Case draws no capture lines, although the ellipse and
        ' the playback side are still drawn.
        Select Case AudioTestService
            Case "Recorder"
                ' ShortLine is always True for the recorder. Mono is drawn only when
                ' SOIPClientRunning is False and ComboBox101 reads "URL".
                DrawCaptureSide1(e.Graphics, ChannelsRecord, True, True, If(SOIPClientRunning OrElse ComboBox101.Text <> "URL", 0, 1))
                RecChannels = ChannelsRecord
            Case "Source Client"
                DrawCaptureSide1(e.Graphics, ChannelsSC, True, If(fMain.SourceClient1 Is Nothing, 1, 0), If(ComboBox401.Text = "URL", 1, 0))
                RecChannels = ChannelsSC
            Case "Web Server"
                DrawCaptureSide1(e.Graphics, ChannelsWS, True, If(fMain.WebServer1 Is Nothing, 1, 0), If(ComboBox301.Text = "URL", 1, 0))
                RecChannels = ChannelsWS
            Case "Remote Scanner Over IP"
                DrawCaptureSide1(e.Graphics, ChannelsSOIP_S, True, If(fMain.SOIP_S1 Is Nothing, 1, 0), If(ComboBox201.Text = "URL", 1, 0))
                RecChannels = ChannelsSOIP_S
        End Select

        DrawInternet(e.Graphics, 380)
        ' In loopback, brackets lead from the cut-off capture lines around the ellipse to the
        ' playback side. In stereo, one bracket runs above at y 35 from the left line at y 70 and
        ' one runs below at y 165 from the right line at y 130. In mono, a single bracket runs
        ' below from y 100.
        If AudioLoopback Then
            Using p As New Pen(If(IsDarkMode, DMColors.Text, Color.Black))
                ' Repeats the service selection of the Select Case above to find whether the
                ' active service is set to stereo.
                If (AudioTestService = "Recorder" AndAlso ChannelsRecord = "Stereo") OrElse (AudioTestService = "Source Client" AndAlso ChannelsSC = "Stereo") OrElse (AudioTestService = "Web Server" AndAlso ChannelsWS = "Stereo") OrElse (AudioTestService = "Remote Scanner Over IP" AndAlso ChannelsSOIP_S = "Stereo") Then
                    e.Graphics.DrawLine(p, 363, 70, 363, 35)
                    e.Graphics.DrawLine(p, 363, 35, 476, 35)
                    e.Graphics.DrawLine(p, 476, 35, 476, 70)
                    e.Graphics.DrawLine(p, 363, 130, 363, 165)
                    e.Graphics.DrawLine(p, 363, 165, 476, 165)
                    e.Graphics.DrawLine(p, 476, 165, 476, 130)
                    ' ShortLine True blanks x 452 to 476, so the playback lines start where the
                    ' bracket comes down at x 476.
                    DrawPlaybackSide1(e.Graphics, "Stereo", True)
                Else
                    e.Graphics.DrawLine(p, 363, 100, 363, 165)
                    e.Graphics.DrawLine(p, 363, 165, 476, 165)
                    e.Graphics.DrawLine(p, 476, 165, 476, 100)
                    DrawPlaybackSide1(e.Graphics, "Mono", True)
                End If
            End Using
        Else
            ' Without loopback, a playing test tone forces a stereo playback pair with a gap.
            ' Otherwise the same rule as on TabPage2 applies.
            If PlaybackTestToneOn Then
                DrawPlaybackSide1(e.Graphics, "Stereo", True)
            Else
                If fMain.SOIP_C1 IsNot Nothing Then
                    DrawPlaybackSide1(e.Graphics, ChannelsPlayback, False)
                Else
                    DrawPlaybackSide1(e.Graphics, "Stereo", True)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Draws an alignment grid for placing diagram coordinates. Aqua lines are drawn every 10 px
    ''' across TabPage1's width and down to y 200. Red lines mark the left edge, the centre, the
    ''' right edge and y 0, 100 and 200.
    ''' </summary>
    Private Sub TestLines(g As Graphics)
        Using p As New Pen(Color.Aqua)

            For i As Integer = 0 To TabPage1.Width - 1
                If i Mod 10 = 0 Then
                    g.DrawLine(p, i, Me.Top, i, 200)
                End If
            Next
            For i As Integer = 0 To 200
                If i Mod 10 = 0 Then
                    g.DrawLine(p, 0, i, TabPage1.Width - 8, i)
                End If
            Next
            p.Color = Color.Red
            g.DrawLine(p, 0, Me.Top, 0, 200)
            ' (Width - 1) / 2 is a Double and CInt rounds halves to even. For a width of 810, 809
            ' / 2 = 404.5 becomes 404, so the centre line falls at x 400.
            g.DrawLine(p, CInt((TabPage1.Width - 1) / 2) - 4, Me.Top, CInt((TabPage1.Width - 1) / 2) - 4, 200)
            g.DrawLine(p, TabPage1.Width - 8, Me.Top, TabPage1.Width - 8, 200)

            g.DrawLine(p, 0, 0, TabPage1.Width - 8, 0)
            g.DrawLine(p, 0, 100, TabPage1.Width - 8, 100)
            g.DrawLine(p, 0, 200, TabPage1.Width - 8, 200)

        End Using
    End Sub

    Private Sub DrawCapturePlaybackString(g As Graphics, DrawRightSide As Boolean)
        Using sb As New SolidBrush(If(IsDarkMode, DMColors.Button_Lable_Highlight, Color.DarkBlue))
            ' A new Arial 10 font is made and disposed on every paint rather than reusing _Font1.
            Using font1 As Font = New Drawing.Font("Arial", 10, FontStyle.Regular)
                g.DrawString("Capture", font1, sb, 195, 10)
                If DrawRightSide Then
                    ' The "Playback" heading at x 620 sits over the playback lines, which run from
                    ' about x 452 to x 800.
                    g.DrawString("Playback", font1, sb, 620, 10)
                End If
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Draws the capture arrows and lines up to the ellipse. ReachEllipse only changes how far stereo
    ''' lines reach. ShortLine leaves a gap before the ellipse. DrawMono replaces both channels with
    ''' one line at y 100.
    ''' </summary>
    Private Sub DrawCaptureSide1(g As Graphics, Channels As String, ReachEllipse As Boolean, ShortLine As Boolean, DrawMono As Boolean)
        Using p As New Pen(If(IsDarkMode, DMColors.Text, Color.Black))

            ' The stereo path draws the "Left" and "Right" labels and two arrowheads whose tips
            ' are at x 32 on y 70 and y 130.
            If DrawMono = False Then
                Using sb As New SolidBrush(If(IsDarkMode, DMColors.Text, Color.Black))
                    g.DrawString("Left", _Font1, sb, 36, 52)
                    g.DrawString("Right", _Font1, sb, 36, 112)
                End Using

                g.DrawLine(p, 22, 60, 32, 70)
                g.DrawLine(p, 22, 80, 32, 70)

                g.DrawLine(p, 22, 120, 32, 130)
                g.DrawLine(p, 22, 140, 32, 130)

                ' Both channels always run straight to x 320. The remaining part depends on the
                ' channel setting.
                g.DrawLine(p, 32, 70, 320, 70)
                g.DrawLine(p, 32, 130, 320, 130)
                If Channels = "Stereo" Then
                    ' The ellipse is centred at x 420, y 100 with radii of 40 and 50. At y 70 its
                    ' edge lies at 420 - 40 × √(1 - (30/50)²) = 388, so 387 touches the curve.
                    ' Ending at 380 stops at the bounding box instead.
                    If ReachEllipse Then
                        g.DrawLine(p, 320, 70, 387, 70)
                        g.DrawLine(p, 320, 130, 387, 130)
                    Else
                        g.DrawLine(p, 320, 70, 380, 70)
                        g.DrawLine(p, 320, 130, 380, 130)
                    End If
                Else
                    ' When the setting is not "Stereo", both lines angle into (350, 100) and one
                    ' line continues to x 380, the ellipse's leftmost point.
                    g.DrawLine(p, 320, 70, 350, 100)
                    g.DrawLine(p, 350, 100, 380, 100)
                    g.DrawLine(p, 320, 130, 350, 100)
                End If


                ' The gap is made by overdrawing x 363 onward in BackColor. It must come after the
                ' lines above, or it would be painted over.
                If ShortLine Then
                    Using p2 As New Pen(BackColor)
                        If Channels = "Stereo" Then
                            g.DrawLine(p2, 363, 70, 387, 70)
                            g.DrawLine(p2, 363, 130, 387, 130)
                        Else
                            g.DrawLine(p2, 363, 100, 379, 100)
                        End If
                    End Using
                End If
            Else
                ' The mono branch draws a single arrow at y 100 with no labels and ignores
                ' Channels. Its short line simply stops at x 363 instead of being erased.
                g.DrawLine(p, 22, 90, 32, 100)
                g.DrawLine(p, 22, 110, 32, 100)
                If ShortLine Then
                    g.DrawLine(p, 32, 100, 363, 100)
                Else
                    g.DrawLine(p, 32, 100, 380, 100)
                End If
            End If

        End Using
    End Sub

    ''' <summary>
    ''' Mirrors the capture side on the right of the ellipse. When ShortLine is True, lines start
    ''' past a blanked stretch up to x 476, and two speakers are always added at x 800.
    ''' </summary>
    Private Sub DrawPlaybackSide1(g As Graphics, Channels As String, ShortLine As Boolean)
        Using p As New Pen(If(IsDarkMode, DMColors.Text, Color.Black))
            If Channels = "Stereo" Then
                ' x 452 is the ellipse's right edge at y 70 and y 130 (420 + 32), so the stereo
                ' lines start on the curve.
                g.DrawLine(p, 452, 70, 800, 70)
                g.DrawLine(p, 452, 130, 800, 130)
            Else
                ' The mono line leaves the rightmost point of the ellipse at (460, 100). It splits
                ' at x 490 into both channels, which reach y 70 and y 130 at x 520.
                g.DrawLine(p, 460, 100, 490, 100)
                g.DrawLine(p, 490, 100, 520, 70)
                g.DrawLine(p, 490, 100, 520, 130)

                g.DrawLine(p, 520, 70, 800, 70)
                g.DrawLine(p, 520, 130, 800, 130)

            End If

        End Using

        ' The erase runs after the drawing pen is disposed, using its own BackColor pen. Only the
        ' stretch up to x 476 is cleared, which matches the loopback bracket's right edge.
        If ShortLine Then
            Using p2 As New Pen(BackColor)
                If Channels = "Stereo" Then
                    g.DrawLine(p2, 452, 70, 476, 70)
                    g.DrawLine(p2, 452, 130, 476, 130)
                Else
                    g.DrawLine(p2, 460, 100, 476, 100)
                End If
            End Using
        End If

        ' A speaker body spans y + 5 to y + 25, so y 55 and y 115 centre the bodies on the channel
        ' lines at 70 and 130.
        DrawSpeaker(g, 800, 55)
        DrawSpeaker(g, 800, 115)

    End Sub

    ''' <summary>
    ''' Draws a playback path into x 380 that adapts the internet channel count to the record
    ''' channel count. Stereo into mono merges at (350, 100). Mono into stereo splits at x 300 and
    ''' reaches y 70 and y 130 at x 330. Matching counts run straight through.
    ''' </summary>
    Private Sub DrawPlaybackSide2(g As Graphics, InternetChannels As String, RecordChannels As String)
        Using p As New Pen(If(IsDarkMode, DMColors.Text, Color.Black))
            If InternetChannels = "Stereo" Then
                If RecordChannels = "Stereo" Then
                    g.DrawLine(p, 82, 70, 380, 70)
                    g.DrawLine(p, 82, 130, 380, 130)
                Else
                    g.DrawLine(p, 82, 70, 320, 70)
                    g.DrawLine(p, 82, 130, 320, 130)
                    g.DrawLine(p, 320, 70, 350, 100)
                    g.DrawLine(p, 350, 100, 380, 100)
                    g.DrawLine(p, 320, 130, 350, 100)
                End If


            Else
                If RecordChannels = "Stereo" Then
                    g.DrawLine(p, 90, 100, 300, 100)
                    g.DrawLine(p, 330, 70, 380, 70)
                    g.DrawLine(p, 330, 130, 380, 130)

                    g.DrawLine(p, 300, 100, 330, 70)
                    g.DrawLine(p, 300, 100, 330, 130)
                Else
                    g.DrawLine(p, 90, 100, 380, 100)
                End If
            End If
        End Using

    End Sub

    ''' <summary>
    ''' Draws a 10 × 20 box at (x, y + 5) with a cone flaring to x + 20 between y and y + 30. The
    ''' speaker is 30 px tall and its vertical centre is y + 15.
    ''' </summary>
    Private Sub DrawSpeaker(g As Graphics, x As Integer, y As Integer)
        Using p As New Pen(If(IsDarkMode, DMColors.Text, Color.Black))
            g.DrawRectangle(p, x + 0, y + 5 + 0, 10, 20)
            g.DrawLine(p, x + 10 + 0, y + 5 + 0, x + 20 + 0, y + 0)
            g.DrawLine(p, x + 10 + 0, y + 25 + 0, x + 20 + 0, y + 30 + 0)
            g.DrawLine(p, x + 20 + 0, y + 0, x + 20 + 0, y + 30 + 0)
        End Using
    End Sub

    ''' <summary>
    ''' The ellipse spans x to x + 80 and y 50 to 150, so its centre is at y 100. Every caller
    ''' passes 380, and the hard-coded line ends elsewhere in this file (363, 387, 452, 460, 476)
    ''' assume that position.
    ''' </summary>
    Private Sub DrawInternet(g As Graphics, x As Integer)
        Using p As New Pen(If(IsDarkMode, DMColors.Text, Color.Black))
            g.DrawEllipse(p, x + 0, 50, 80, 100)
        End Using

        Using sb As New SolidBrush(If(IsDarkMode, DMColors.Text, Color.Black))
            g.DrawString("Internet", _Font1, sb, x + 18, 92)
        End Using
    End Sub

    ''' <summary>
    ''' Draws a "Recorder" box in the slot the Internet ellipse uses, plus a "VOX Control" box at
    ''' (480, 110) that is 80 × 40. Lines tap the input down to y 170 and then rise into the VOX
    ''' box's bottom centre at (520, 150).
    ''' </summary>
    Private Sub DrawRecorder(g As Graphics, RecordChannels As String)
        Using p As New Pen(If(IsDarkMode, DMColors.Text, Color.Black))
            Using sb As New SolidBrush(If(IsDarkMode, DMColors.Text, Color.Black))
                g.DrawRectangle(p, 380, 50, 80, 100)
                g.DrawString("Recorder", _Font1, sb, 380 + 15, 93)
                g.DrawRectangle(p, 380 + 100, 50 + 60, 80, 40)
                g.DrawString("VOX", _Font1, sb, 380 + 100 + 26, 50 + 63 + 3)
                g.DrawString("Control", _Font1, sb, 380 + 100 + 19, 50 + 63 + 17)
                If RecordChannels = "Stereo" Then
                    ' In stereo, taps drop from x 340 and x 360, merge at (350, 160) and continue
                    ' as one line. In mono, a single tap runs from the y 100 line at x 365.
                    g.DrawLine(p, 340, 70, 340, 150)
                    g.DrawLine(p, 360, 130, 360, 150)

                    g.DrawLine(p, 340, 150, 350, 160)
                    g.DrawLine(p, 360, 150, 350, 160)

                    g.DrawLine(p, 350, 160, 350, 170)
                    g.DrawLine(p, 350, 170, 520, 170)
                    g.DrawLine(p, 520, 170, 520, 150)
                Else
                    g.DrawLine(p, 365, 100, 365, 170)
                    g.DrawLine(p, 365, 170, 520, 170)
                    g.DrawLine(p, 520, 170, 520, 150)
                End If
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Stores the recorder's left input level and updates its label. Setting another TrackBar's
    ''' Value raises that slider's ValueChanged only when the value changes. Its linked copy back to
    ''' this slider therefore meets an equal value and the cascade ends after one round. All linked
    ''' sliders need a range that accepts the value, or the Value setter throws.
    ''' </summary>
    Private Sub TrackBar101_ValueChanged(sender As Object, e As EventArgs) Handles TrackBar101.ValueChanged
        LeftLineInLevelREC = TrackBar101.Value
        SetLeftSideLable(LeftLineInLevelREC, Label111)
        ' With CheckBox16 checked, the level is copied to the fields, sliders and labels of the
        ' SOIP, WS and SC tabs and to tab 5.
        If fMain.CheckBox16.Checked Then
            LeftLineInLevelSOIP = LeftLineInLevelREC
            TrackBar201.Value = LeftLineInLevelREC
            SetLeftSideLable(LeftLineInLevelREC, Label211)
            LeftLineInLevelWS = LeftLineInLevelREC
            TrackBar301.Value = LeftLineInLevelREC
            SetLeftSideLable(LeftLineInLevelREC, Label311)
            LeftLineInLevelSC = LeftLineInLevelREC
            TrackBar401.Value = LeftLineInLevelREC
            SetLeftSideLable(LeftLineInLevelREC, Label411)
            TrackBar501.Value = LeftLineInLevelREC
            SetLeftSideLable(LeftLineInLevelREC, Label511)
        End If

        ' When linking is off, this is the only place that updates tab 5, and only while the
        ' recorder is the service under test.
        Select Case AudioTestService
            Case "Recorder"
                TrackBar501.Value = LeftLineInLevelREC
                SetLeftSideLable(LeftLineInLevelREC, Label511)
        End Select

    End Sub

    ''' <summary>
    ''' This is the right-channel counterpart of the recorder's left handler, with the same linking
    ''' through CheckBox16 and the same mirroring to tab 5 while "Recorder" is under test.
    ''' </summary>
    Private Sub TrackBar102_ValueChanged(sender As Object, e As EventArgs) Handles TrackBar102.ValueChanged
        RightLineInLevelREC = TrackBar102.Value
        SetLeftSideLable(RightLineInLevelREC, Label112)
        If fMain.CheckBox16.Checked Then
            RightLineInLevelSOIP = RightLineInLevelREC
            TrackBar202.Value = RightLineInLevelREC
            SetLeftSideLable(RightLineInLevelREC, Label212)
            RightLineInLevelWS = RightLineInLevelREC
            TrackBar302.Value = RightLineInLevelREC
            SetLeftSideLable(RightLineInLevelREC, Label312)
            RightLineInLevelSC = RightLineInLevelREC
            TrackBar402.Value = RightLineInLevelREC
            SetLeftSideLable(RightLineInLevelREC, Label412)
            TrackBar502.Value = RightLineInLevelREC
            SetLeftSideLable(RightLineInLevelREC, Label512)
        End If

        Select Case AudioTestService
            Case "Recorder"
                TrackBar502.Value = RightLineInLevelREC
                SetLeftSideLable(RightLineInLevelREC, Label512)
        End Select

    End Sub

    ''' <summary>
    ''' Handles the SOIP tab's left level in the same pattern. Tab 5 follows only while "Remote
    ''' Scanner Over IP" is under test or linking is on.
    ''' </summary>
    Private Sub TrackBar201_ValueChanged(sender As Object, e As EventArgs) Handles TrackBar201.ValueChanged
        LeftLineInLevelSOIP = TrackBar201.Value
        SetLeftSideLable(LeftLineInLevelSOIP, Label211)
        If fMain.CheckBox16.Checked Then
            LeftLineInLevelREC = LeftLineInLevelSOIP
            TrackBar101.Value = LeftLineInLevelSOIP
            SetLeftSideLable(LeftLineInLevelSOIP, Label111)
            LeftLineInLevelWS = LeftLineInLevelSOIP
            TrackBar301.Value = LeftLineInLevelSOIP
            SetLeftSideLable(LeftLineInLevelSOIP, Label311)
            LeftLineInLevelSC = LeftLineInLevelSOIP
            TrackBar401.Value = LeftLineInLevelSOIP
            SetLeftSideLable(LeftLineInLevelSOIP, Label411)
            TrackBar501.Value = LeftLineInLevelSOIP
            SetLeftSideLable(LeftLineInLevelSOIP, Label511)
        End If

        Select Case AudioTestService
            Case "Remote Scanner Over IP"
                TrackBar501.Value = LeftLineInLevelSOIP
                SetLeftSideLable(LeftLineInLevelSOIP, Label511)
        End Select

    End Sub

    ''' <summary>
    ''' Handles the SOIP tab's right level. The linked copies go to the REC, WS, SC and tab 5
    ''' sliders.
    ''' </summary>
    Private Sub TrackBar202_ValueChanged(sender As Object, e As EventArgs) Handles TrackBar202.ValueChanged
        RightLineInLevelSOIP = TrackBar202.Value
        SetLeftSideLable(RightLineInLevelSOIP, Label212)
        If fMain.CheckBox16.Checked Then
            RightLineInLevelREC = RightLineInLevelSOIP
            TrackBar102.Value = RightLineInLevelSOIP
            SetLeftSideLable(RightLineInLevelSOIP, Label112)
            RightLineInLevelWS = RightLineInLevelSOIP
            TrackBar302.Value = RightLineInLevelSOIP
            SetLeftSideLable(RightLineInLevelSOIP, Label312)
            RightLineInLevelSC = RightLineInLevelSOIP
            TrackBar402.Value = RightLineInLevelSOIP
            SetLeftSideLable(RightLineInLevelSOIP, Label412)
            TrackBar502.Value = RightLineInLevelSOIP
            SetLeftSideLable(RightLineInLevelSOIP, Label512)
        End If

        Select Case AudioTestService
            Case "Remote Scanner Over IP"
                TrackBar502.Value = RightLineInLevelSOIP
                SetLeftSideLable(RightLineInLevelSOIP, Label512)
        End Select

    End Sub

    ''' <summary>
    ''' The speaker output level always mirrors to TrackBar503 on tab 5, regardless of
    ''' AudioTestService. With CheckBox201 checked, left and right are forced equal.
    ''' </summary>
    Private Sub TrackBar203_ValueChanged(sender As Object, e As EventArgs) Handles TrackBar203.ValueChanged
        LeftSpeakerOut = TrackBar203.Value
        SetRightSideLable(LeftSpeakerOut, Label213)
        TrackBar503.Value = LeftSpeakerOut
        SetRightSideLable(LeftSpeakerOut, Label513)
        If CheckBox201.Checked Then
            RightSpeakerOut = LeftSpeakerOut
            TrackBar204.Value = LeftSpeakerOut
            SetRightSideLable(LeftSpeakerOut, Label214)
            TrackBar504.Value = LeftSpeakerOut
            SetRightSideLable(LeftSpeakerOut, Label514)
        End If
        ' Runs after both speaker fields and sliders hold their final values.
        CheckSlidersCenter()

    End Sub

    ''' <summary>
    ''' This is the right-speaker counterpart. With CheckBox201 checked, it sets TrackBar203, whose
    ''' handler copies the same value back without a further change.
    ''' </summary>
    Private Sub TrackBar204_ValueChanged(sender As Object, e As EventArgs) Handles TrackBar204.ValueChanged
        RightSpeakerOut = TrackBar204.Value
        SetRightSideLable(RightSpeakerOut, Label214)
        TrackBar504.Value = RightSpeakerOut
        SetRightSideLable(RightSpeakerOut, Label514)
        If CheckBox201.Checked Then
            LeftSpeakerOut = RightSpeakerOut
            TrackBar203.Value = RightSpeakerOut
            SetRightSideLable(RightSpeakerOut, Label213)
            TrackBar503.Value = RightSpeakerOut
            SetRightSideLable(RightSpeakerOut, Label513)
        End If

        CheckSlidersCenter()

    End Sub

    ''' <summary>
    ''' Handles the web server tab's left level. Tab 5 follows while "Web Server" is under test or
    ''' linking is on.
    ''' </summary>
    Private Sub TrackBar301_ValueChanged(sender As Object, e As EventArgs) Handles TrackBar301.ValueChanged
        LeftLineInLevelWS = TrackBar301.Value
        SetLeftSideLable(LeftLineInLevelWS, Label311)
        If fMain.CheckBox16.Checked Then
            LeftLineInLevelREC = LeftLineInLevelWS
            TrackBar101.Value = LeftLineInLevelWS
            SetLeftSideLable(LeftLineInLevelWS, Label111)
            LeftLineInLevelSOIP = LeftLineInLevelWS
            TrackBar201.Value = LeftLineInLevelWS
            SetLeftSideLable(LeftLineInLevelWS, Label211)
            LeftLineInLevelSC = LeftLineInLevelWS
            TrackBar401.Value = LeftLineInLevelWS
            SetLeftSideLable(LeftLineInLevelWS, Label411)
            TrackBar501.Value = LeftLineInLevelWS
            SetLeftSideLable(LeftLineInLevelWS, Label511)
        End If

        Select Case AudioTestService
            Case "Web Server"
                TrackBar501.Value = LeftLineInLevelWS
                SetLeftSideLable(LeftLineInLevelWS, Label511)
        End Select

    End Sub

    ''' <summary>
    ''' Handles the web server tab's right level, with the same linking and tab 5 rule as its left
    ''' counterpart.
    ''' </summary>
    Private Sub TrackBar302_ValueChanged(sender As Object, e As EventArgs) Handles TrackBar302.ValueChanged
        RightLineInLevelWS = TrackBar302.Value
        SetLeftSideLable(RightLineInLevelWS, Label312)
        If fMain.CheckBox16.Checked Then
            RightLineInLevelREC = RightLineInLevelWS
            TrackBar102.Value = RightLineInLevelWS
            SetLeftSideLable(RightLineInLevelWS, Label112)
            RightLineInLevelSOIP = RightLineInLevelWS
            TrackBar202.Value = RightLineInLevelWS
            SetLeftSideLable(RightLineInLevelWS, Label212)
            RightLineInLevelSC = RightLineInLevelWS
            TrackBar402.Value = RightLineInLevelWS
            SetLeftSideLable(RightLineInLevelWS, Label412)
            TrackBar502.Value = RightLineInLevelWS
            SetLeftSideLable(RightLineInLevelWS, Label512)
        End If

        Select Case AudioTestService
            Case "Web Server"
                TrackBar502.Value = RightLineInLevelWS
                SetLeftSideLable(RightLineInLevelWS, Label512)
        End Select

    End Sub

    ''' <summary>
    ''' Handles the source client tab's left level. Tab 5 follows while "Source Client" is under
    ''' test or linking is on.
    ''' </summary>
    Private Sub TrackBar401_ValueChanged(sender As Object, e As EventArgs) Handles TrackBar401.ValueChanged
        LeftLineInLevelSC = TrackBar401.Value
        SetLeftSideLable(LeftLineInLevelSC, Label411)
        If fMain.CheckBox16.Checked Then
            LeftLineInLevelREC = LeftLineInLevelSC
            TrackBar101.Value = LeftLineInLevelSC
            SetLeftSideLable(LeftLineInLevelSC, Label111)
            LeftLineInLevelSOIP = LeftLineInLevelSC
            TrackBar201.Value = LeftLineInLevelSC
            SetLeftSideLable(LeftLineInLevelSC, Label211)
            LeftLineInLevelWS = LeftLineInLevelSC
            TrackBar301.Value = LeftLineInLevelSC
            SetLeftSideLable(LeftLineInLevelSC, Label311)
            TrackBar501.Value = LeftLineInLevelSC
            SetLeftSideLable(LeftLineInLevelSC, Label511)
        End If

        Select Case AudioTestService
            Case "Source Client"
                TrackBar501.Value = LeftLineInLevelSC
                SetLeftSideLable(LeftLineInLevelSC, Label511)
        End Select

    End Sub

    ''' <summary>
    ''' Handles the source client tab's right level. It copies to REC, SOIP, WS and tab 5 when
    ''' linked, and to tab 5 while "Source Client" is under test.
    ''' </summary>
    Private Sub TrackBar402_ValueChanged(sender As Object, e As EventArgs) Handles TrackBar402.ValueChanged
        RightLineInLevelSC = TrackBar402.Value
        SetLeftSideLable(RightLineInLevelSC, Label412)
        If fMain.CheckBox16.Checked Then
            RightLineInLevelREC = RightLineInLevelSC
            TrackBar102.Value = RightLineInLevelSC
            SetLeftSideLable(RightLineInLevelSC, Label112)
            RightLineInLevelSOIP = RightLineInLevelSC
            TrackBar202.Value = RightLineInLevelSC
            SetLeftSideLable(RightLineInLevelSC, Label212)
            RightLineInLevelWS = RightLineInLevelSC
            TrackBar302.Value = RightLineInLevelSC
            SetLeftSideLable(RightLineInLevelSC, Label312)
            TrackBar502.Value = RightLineInLevelSC
            SetLeftSideLable(RightLineInLevelSC, Label512)
        End If

        Select Case AudioTestService
            Case "Source Client"
                TrackBar502.Value = RightLineInLevelSC
                SetLeftSideLable(RightLineInLevelSC, Label512)
        End Select

    End Sub

End Class
