''' <summary>
''' Window message numbers the main window handles.
''' </summary>
Friend NotInheritable Class NativeMethods
    Public Const WM_COPYDATA As Integer = &H4A
End Class
