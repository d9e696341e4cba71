' Measures elapsed time with the performance counter, or with the multimedia timer when the
' counter frequency reads zero, and turns a track bar click directly into a tick value. New reads
' the frequency before calling Reset, because Reset and Peek both pick their clock by it.
Imports System.Runtime.InteropServices
Public NotInheritable Class MyStopWatch
    Private _Frequency As Long
    Private _StartTime As Long

    Public Sub New()
        QueryPerformanceFrequency(_Frequency)
        Reset()
    End Sub

    Public Sub Reset()
        If _Frequency > 0 = True Then
            _StartTime = GetValue
        Else
            _StartTime = timeGetTime()
        End If
    End Sub

    Public Function Peek() As Double
        Try
            If _Frequency > 0 Then
                ' Ticks divided by frequency give seconds; multiplying by 10000, rounding to Long
                ' and dividing by 10 gives milliseconds to 0.1. For example, 12,345,678 ticks at
                ' 10,000,000 per second gives 1234.6.
                Return CLng((GetValue() - _StartTime) / _Frequency * 10000) / 10
            Else
                Return (timeGetTime() - _StartTime) ' milliseconds
            End If
        Catch ex As Exception
        End Try
    End Function

    Private Function GetValue() As Long
        QueryPerformanceCounter(GetValue)
    End Function

    <DllImport("kernel32.dll", SetLastError:=True)> _
    Private Shared Function QueryPerformanceCounter(ByRef x As Long) As Integer
    End Function

    <DllImport("kernel32.dll", SetLastError:=True)> _
    Private Shared Function QueryPerformanceFrequency(ByRef x As Long) As Integer
    End Function

    <DllImport("winmm.dll", SetLastError:=True)> _
    Private Shared Function timeGetTime() As Long
    End Function

End Class

Public Class MyTrackBar
    Inherits TrackBar

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        ' This is the pixel width of one tick. For example, a width of 186 over ticks 0 to 9 gives
        ' 200/10 = 20, so a click at X=57 selects 2, and the result is capped at 9.
        Dim One As Integer = (Me.Width + 14) / (Maximum - Minimum + 1)
        Dim Two As Integer = e.X \ One
        If Two > 9 Then Two = 9
        Value = Two
    End Sub
End Class
