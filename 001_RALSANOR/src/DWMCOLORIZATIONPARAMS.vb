Imports System.Runtime.InteropServices

''' <summary>
''' The colours and blend values that dwmapi's DwmGetColorizationParameters hands back (Windows
''' only; elsewhere the call fails and the caller falls back to its fixed colour).
''' </summary>
<StructLayout(LayoutKind.Sequential)>
Public Structure DWMCOLORIZATIONPARAMS
    Public ColorizationColor As UInteger
    Public ColorizationAfterglow As UInteger
    Public ColorizationColorBalance As UInteger
    Public ColorizationAfterglowBalance As UInteger
    Public ColorizationBlurBalance As UInteger
    Public ColorizationGlassReflectionIntensity As UInteger
    Public ColorizationOpaqueBlend As UInteger
End Structure

Partial Module Common_PS_RF
    ' Exported by ordinal 127 only.
    <DllImport("dwmapi.dll", EntryPoint:="#127")>
    Private Sub DwmGetColorizationParameters(ByRef Parameters As DWMCOLORIZATIONPARAMS)
    End Sub
End Module
