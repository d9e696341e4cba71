' Test helpers that run loops on worker threads and drive the main form fMain. One loop idles, one
' repeatedly clicks Button5, and one replays recorded scanner data through fMain.ProcessRXData.
' Every form access goes through fMain.Invoke, so it runs on the UI thread. Module-level Boolean
' flags, together with ProgramClosing, are polled between steps to end each loop. Option Compare
' Text makes string comparisons here ignore case.
Option Compare Text

Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Threading

Public Module Test2
    Public Test_Handle1 As GCHandle
    Public Test_IntPtr1 As IntPtr
    Public Test_IntPtr2 As IntPtr
    ''' <summary>
    ''' When set True, Test_SOIPClientConnectionThread returns at its next check, which comes within
    ''' about 500 ms.
    ''' </summary>
    Public Test_CancelSOIPClientConnection As Boolean
    ''' <summary>
    ''' When set True, Test_ExecuteThread returns at its next one-second check.
    ''' </summary>
    Public Test_ExitThreads As Boolean

    Public Sub Test_ExecuteThread()
        Do
            If ProgramClosing Then
                Exit Do
            End If
            If Test_ExitThreads Then
                Exit Sub
            End If

            Thread.Sleep(1000)
            Application.DoEvents()
        Loop
    End Sub

    Public Sub Test_SOIPClientConnectionThread()
        Dim TestResult As String
        Dim Attempts As Integer

        Do
            If Test_CancelSOIPClientConnection Then
                Exit Sub
            End If

            ' Invoke returns Object, so the caption is converted with CStr.
            TestResult = CStr(fMain.Invoke(Function()
                                               Return fMain.Button5.Text
                                           End Function))
            ' Any caption other than Start or Stop, compared without case, leaves the button alone
            ' on this pass.
            If TestResult = "Start" OrElse TestResult = "Stop" Then
                If TestResult = "Stop" Then
                    ' Only clicks made while the caption reads Stop are counted, so captions
                    ' Start, Stop, Start, Stop give Attempts=2.
                    Attempts += 1
                    Debug.Print("Attempts=" & CStr(Attempts))
                End If

                ' Invoke blocks until the click handler has finished on the UI thread; sender and
                ' args are passed as Nothing.
                fMain.Invoke(Sub()
                                 fMain.Button5_Click(Nothing, Nothing)
                             End Sub)
            End If

            Thread.Sleep(500)
        Loop
    End Sub

    ''' <summary>
    ''' Set by Test_Run_Scanner_Data. While it is False, a running replay thread returns at its next
    ''' check.
    ''' </summary>
    Private TestRunScannerExitThreads As Boolean

    ''' <summary>
    ''' Run=True starts a new replay thread. Run=False only clears the flag, so any running replay
    ''' stops at its next check and no thread is started.
    ''' </summary>
    Public Sub Test_Run_Scanner_Data(ByVal Run As Boolean)
        Test.Log("Test_Run_Scanner_Data-" & CStr(Run))
        TestRunScannerExitThreads = Run
        Dim frunscannerdata As New Thread(Sub()
                                              Dim sTestData As String

                                              If ProgramClosing Then Exit Sub

                                              'Exit Thread flag to shut down thread
                                              If Not TestRunScannerExitThreads Then Exit Sub

                                              sTestData = ProgramDataFilesPath & "Test1 Scanner Data.txt"

                                              If Not IO.File.Exists(sTestData) Then Exit Sub
                                              Dim filecontents As String = IO.File.ReadAllText(sTestData)
                                              filecontents = filecontents.Replace("Scanner Data", String.Empty).Trim()
                                              Dim datacommands() As String = filecontents.Split(New String() {"START"}, StringSplitOptions.RemoveEmptyEntries)
                                              Dim runs As Integer = 0
                                              Do
                                                  For Each data As String In datacommands

                                                      If ProgramClosing Then Exit Sub

                                                      data = "START" & data
                                                      ' Each record is handed on with bare CR line breaks
                                                      ' instead of CRLF.
                                                      data = data.Replace(ControlChars.CrLf, ControlChars.Cr)
                                                      fMain.rxReturnPoll = data
                                                      fMain.Invoke(Sub()
                                                                       ' The flags are checked again here because they may
                                                                       ' change between queuing this call and its running.
                                                                       If ProgramClosing Then Exit Sub
                                                                       'Exit Thread flag to shut down thread
                                                                       If Not TestRunScannerExitThreads Then Exit Sub
                                                                       fMain.ProcessRXData()
                                                                   End Sub)
                                                      If ProgramClosing Then Exit Sub
                                                      'Exit Thread flag to shut down thread
                                                      If Not TestRunScannerExitThreads Then Exit Sub
                                                      Thread.Sleep(200)
                                                      Application.DoEvents()
                                                  Next data
                                                  Application.DoEvents()
                                                  If ProgramClosing Then Exit Sub
                                                  'Exit Thread flag to shut down thread
                                                  If Not TestRunScannerExitThreads Then Exit Sub
                                                  ' The loop repeats while runs <= 10 after the
                                                  ' increment, so the file is replayed 11 times.
                                                  runs += 1
                                              Loop While runs <= 10
                                              ' Reached only after all passes finish; an early
                                              ' exit leaves Test_CheckBox6 unchanged.
                                              fMain.Invoke(Sub()
                                                               fMain.Test_CheckBox6.Checked = False
                                                           End Sub)
                                          End Sub)

        If TestRunScannerExitThreads Then frunscannerdata.Start()

    End Sub

End Module
