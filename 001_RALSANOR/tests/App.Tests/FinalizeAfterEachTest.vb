<Assembly: FinalizeAfterEachTest>

''' <summary>
''' After each test the fonts and bitmaps its windows leave are finalized at once, while nothing
''' draws: finalized later on the finalizer thread, they race the next test's drawing in libgdiplus,
''' which is not safe across threads.
''' </summary>
Public Class FinalizeAfterEachTest
    Inherits Xunit.Sdk.BeforeAfterTestAttribute

    Public Overrides Sub After(methodUnderTest As Reflection.MethodInfo)
        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub

End Class
