Option Compare Text

Partial Public Class AudioControl
    Inherits UserControl

    ''' <summary>
    ''' A processor's UpdateGUI, raised on its audio thread: the levels (meters 0 to 80 and
    ''' indicators -90 to 0 dB, left and right) go to its service's tab, and to the Monitor &amp; Test
    ''' tab while that service is under test; played audio ("Playback") goes to the output meters.
    ''' A stopped processor drops its meters. A block for the scopes goes to SetScopes.
    ''' </summary>
    Public Sub ProcesserUpdateGUI(Service As String, Code As Integer, Data As Object)
        If ProgramClosing OrElse Not IsHandleCreated Then Exit Sub
        If Code = NotifyCode.RefreshScope Then
            BeginInvoke(Sub() SetScopes(Service, CType(Data, Object())))
            Exit Sub
        End If
        Dim Levels() As Integer = If(Code = NotifyCode.RefreshLevels, CType(Data, Integer()), {0, 0, -90, -90})
        BeginInvoke(Sub()
                        Select Case Service
                            Case "Recorder" : SetLevels(Levels, AudioMeter101, AudioMeter102, Label115, Label116)
                            Case "Source Client" : SetLevels(Levels, AudioMeter401, AudioMeter402, Label415, Label416)
                            Case "Web Server" : SetLevels(Levels, AudioMeter301, AudioMeter302, Label315, Label316)
                            Case "Remote Scanner Over IP" : SetLevels(Levels, AudioMeter201, AudioMeter202, Label225, Label226)
                            Case Else
                                SetLevels(Levels, AudioMeter203, AudioMeter204, Label227, Label228)
                                SetLevels(Levels, AudioMeter503, AudioMeter504, Label523, Label524)
                        End Select
                        If Service = AudioTestService Then SetLevels(Levels, AudioMeter501, AudioMeter502, Label521, Label522)
                    End Sub)
    End Sub

    ''' <summary>
    ''' A processor's block, {sample rate, {left, right}}, goes to the scope of its service's tab,
    ''' and to the Audio Scope tab while that service is under test; played audio ("Playback") goes
    ''' to the Monitor &amp; Test tab's scope.
    ''' </summary>
    Private Sub SetScopes(Service As String, Block() As Object)
        Dim Scopes As New List(Of AudioScope)
        Select Case Service
            Case "Recorder" : Scopes.Add(AudioScope101)
            Case "Source Client" : Scopes.Add(AudioScope401)
            Case "Web Server" : Scopes.Add(AudioScope301)
            Case "Remote Scanner Over IP" : Scopes.Add(AudioScope201)
            Case Else : Scopes.Add(AudioScope501)
        End Select
        If Service = AudioTestService Then Scopes.Add(AudioScope601)
        Dim Waves()() As Double = CType(Block(1), Double()())
        For Each Scope As AudioScope In Scopes
            ' The scopes draw in the Audio Scopes Color of the options.
            Scope.LineColor = AudioScopeColor
            ' DrawGraph scales the arrays it is given, so each scope takes its own copy.
            Scope.DrawGraph(CInt(Block(0))) = {CType(Waves(0).Clone, Double()), CType(Waves(1).Clone, Double())}
        Next
    End Sub

    Private Sub SetLevels(Levels() As Integer, MeterLeft As AudioMeterHort, MeterRight As AudioMeterHort, LabelLeft As DMLabel, LabelRight As DMLabel)
        MeterLeft.Value = Levels(0)
        MeterRight.Value = Levels(1)
        LabelLeft.Text = Levels(2) & " dB"
        LabelRight.Text = Levels(3) & " dB"
    End Sub

End Class
