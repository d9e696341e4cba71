<Assembly: FinalizeAfterEachTest>

''' <summary>
''' After each test a main window it left open, as a test that fails before its end does, is
''' ended, so that its timers tick into no later test. Then the fonts and bitmaps its windows leave
''' are finalized at once, while nothing draws: finalized later on the finalizer thread, they race
''' the next test's drawing in libgdiplus, which is not safe across threads.
''' </summary>
Public Class FinalizeAfterEachTest
    Inherits Xunit.Sdk.BeforeAfterTestAttribute

    Public Overrides Sub After(methodUnderTest As Reflection.MethodInfo)
        If Main.fMain IsNot Nothing AndAlso Not Main.fMain.IsDisposed Then DatabaseDTests.EndMain()
        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub

End Class
