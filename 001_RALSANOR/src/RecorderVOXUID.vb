' Turns a stream of audio level samples into a threshold flag and a VOX latch with a two-second
' hold-off. InputAudio drops samples arriving within 50 ms of the last processed one, then runs
' the threshold check, sends the level to the GUI and updates the latch. The latch flag lives in
' Main.UIDVOX_IsVOXLatched, which VOXProcess and Reset both write.
Imports System.Timers

Public Class RecorderVOXUID
    Implements IDisposable

    Private _ThreasholdLevel As Integer
    Private _ThreasholdTrigger As Boolean

#Region " Threshold Trigger / Hold Off VOX Handler "

    Public WriteOnly Property ThreasholdLevel() As Integer
        Set(ByVal value As Integer)
            _ThreasholdLevel = value
        End Set
    End Property

    Public ReadOnly Property IsThreasholdTriggered() As Boolean
        Get
            Return _ThreasholdTrigger
        End Get
    End Property

    Public Sub InputAudio(ByVal Value As Integer)
        If (Not Main.ProgramFinishedLoading) Then Exit Sub
        ' Static keeps the stopwatch between calls, so the first sample after it starts is
        ' skipped.
        Static rxwatch As New Stopwatch
        If rxwatch.IsRunning = False Then rxwatch.Start()

        ' Throttle Excecution Rate
        If rxwatch.ElapsedMilliseconds > 50 Then
            ThreasholdProcess(Value)
            Main.fMain.UpdateGUI(129, Value)
            VOXProcess()
            rxwatch.Reset()
            rxwatch.Start()
        End If
    End Sub

    Private Sub ThreasholdProcess(ByVal value As Integer)
        Static _ThreadHoldTriggerState As Boolean
        ' A value equal to the level counts as triggered, e.g. level 30 and sample 30.
        If value >= _ThreasholdLevel Then
            _ThreasholdTrigger = True

        Else
            _ThreasholdTrigger = False
        End If

        ' The GUI is told only when the trigger flips, not on every sample.
        If _ThreadHoldTriggerState <> _ThreasholdTrigger Then
            Main.fMain.UpdateGUI(43, Nothing)
        End If
        _ThreadHoldTriggerState = _ThreasholdTrigger
    End Sub

    Private Sub VOXProcess()
        Static _VOXLatchTime As DateTime
        If _ThreasholdTrigger = True Then
            ' Every triggered sample refreshes the hold time, so the latch stays on until two
            ' seconds pass with no trigger.
            _VOXLatchTime = Now
            If Not Main.UIDVOX_IsVOXLatched Then
                Main.UIDVOX_IsVOXLatched = True
                LatchStateChanged(8)
            End If
        End If
        If Main.UIDVOX_IsVOXLatched Then
            ' Release is only checked on a processed sample, so if input stops the latch stays
            ' set.
            If DateDiff(DateInterval.Second, _VOXLatchTime, Now) >= 2 Then
                Main.UIDVOX_IsVOXLatched = False
                LatchStateChanged(9)
            End If
        End If
    End Sub

    Private Sub LatchStateChanged(ByVal from As Integer)
        Main.fMain.UpdateGUI(44, Nothing)
    End Sub

    ''' <summary>
    ''' Neither the GUI nor the stored trigger state is updated here.
    ''' </summary>
    Public Sub Reset() ' Force Latch Off
        Main.UIDVOX_IsVOXLatched = False
        _ThreasholdTrigger = False
    End Sub

#End Region


#Region "IDisposable Support"
    Private disposedValue As Boolean ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
            End If

        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region
End Class
