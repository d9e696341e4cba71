Imports System.Runtime.InteropServices
Imports System.Text
Imports Microsoft.Win32.SafeHandles

''' <summary>
''' Windows API declarations (kernel32, user32, gdi32, winmm, uxtheme, dwmapi).
''' </summary>
Public Module Native

    Public Const MMSYSERR_NOERROR As Integer = 0
    Public Const CALLBACK_NULL As Integer = 0
    Public Const WAVE_FORMAT_PCM As Short = 1

    <StructLayout(LayoutKind.Sequential)>
    Public Structure RECT
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer
    End Structure

    <StructLayout(LayoutKind.Sequential)>
    Public Structure ComboBoxInfo
        Public cbSize As Integer
        Public rcItem As RECT
        Public rcButton As RECT
        Public stateButton As Integer
        Public hwndCombo As IntPtr
        Public hwndEdit As IntPtr
        Public hwndList As IntPtr
    End Structure

    <StructLayout(LayoutKind.Sequential)>
    Public Structure COPYDATASTRUCT
        Public dwData As IntPtr
        Public cbData As Integer
        Public lpData As IntPtr
    End Structure

    <StructLayout(LayoutKind.Sequential)>
    Public Structure DRAWITEMSTRUCT
        Public CtlType As Integer
        Public CtlID As Integer
        Public itemID As Integer
        Public itemAction As Integer
        Public itemState As Integer
        Public hwndItem As IntPtr
        Public hDC As IntPtr
        Public rcItem As RECT
        Public itemData As IntPtr
    End Structure

    <StructLayout(LayoutKind.Sequential)>
    Public Structure COMMTIMEOUTS
        Public ReadIntervalTimeout As Integer
        Public ReadTotalTimeoutMultiplier As Integer
        Public ReadTotalTimeoutConstant As Integer
        Public WriteTotalTimeoutMultiplier As Integer
        Public WriteTotalTimeoutConstant As Integer
    End Structure

    <StructLayout(LayoutKind.Sequential, Pack:=2)>
    Public Structure WAVEFORMATEX
        Public wFormatTag As Short
        Public nChannels As Short
        Public nSamplesPerSec As Integer
        Public nAvgBytesPerSec As Integer
        Public nBlockAlign As Short
        Public wBitsPerSample As Short
        Public cbSize As Short
    End Structure

    <StructLayout(LayoutKind.Sequential)>
    Public Structure WAVEHDR
        Public lpData As IntPtr
        Public dwBufferLength As Integer
        Public dwBytesRecorded As Integer
        Public dwUser As IntPtr
        Public dwFlags As Integer
        Public dwLoops As Integer
        Public lpNext As IntPtr
        Public reserved As IntPtr
    End Structure

    <Flags()>
    Public Enum RedrawWindowFlags As UInteger
        Invalidate = &H1
        InternalPaint = &H2
        [Erase] = &H4
        Validate = &H8
        NoInternalPaint = &H10
        NoErase = &H20
        NoChildren = &H40
        AllChildren = &H80
        UpdateNow = &H100
        EraseNow = &H200
        Frame = &H400
        NoFrame = &H800
    End Enum

    ' kernel32
    <DllImport("kernel32.dll", SetLastError:=True)>
    Public Function GetCommTimeouts(hFile As SafeFileHandle, ByRef lpCommTimeouts As COMMTIMEOUTS) As Boolean
    End Function

    ' user32
    <DllImport("user32.dll")>
    Public Function SendMessage(hWnd As IntPtr, Msg As Integer, wParam As IntPtr, lParam As IntPtr) As IntPtr
    End Function

    <DllImport("user32.dll")>
    Public Function SendMessage(hWnd As IntPtr, Msg As Integer, wParam As IntPtr, ByRef lParam As COPYDATASTRUCT) As IntPtr
    End Function

    <DllImport("user32.dll")>
    Public Function GetComboBoxInfo(hWnd As IntPtr, ByRef pcbi As ComboBoxInfo) As Boolean
    End Function

    <DllImport("user32.dll")>
    Public Function GetDC(hWnd As IntPtr) As IntPtr
    End Function

    <DllImport("user32.dll")>
    Public Function GetWindowDC(hWnd As IntPtr) As IntPtr
    End Function

    <DllImport("user32.dll")>
    Public Function ReleaseDC(hWnd As IntPtr, hDC As IntPtr) As Integer
    End Function

    <DllImport("user32.dll")>
    Public Function RedrawWindow(hWnd As IntPtr, lprcUpdate As IntPtr, hrgnUpdate As IntPtr, flags As RedrawWindowFlags) As Boolean
    End Function

    <DllImport("user32.dll")>
    Public Function GetScrollPos(hWnd As IntPtr, nBar As Integer) As Integer
    End Function

    <DllImport("user32.dll")>
    Public Function SetScrollPos(hWnd As IntPtr, nBar As Integer, nPos As Integer, bRedraw As Boolean) As Integer
    End Function

    <DllImport("user32.dll")>
    Public Function GetWindowLong(hWnd As IntPtr, nIndex As Integer) As Integer
    End Function

    <DllImport("user32.dll", SetLastError:=True)>
    Public Function DestroyIcon(hIcon As IntPtr) As Boolean
    End Function

    ' gdi32
    <DllImport("gdi32.dll")>
    Public Function BitBlt(hdcDest As IntPtr, nXDest As Integer, nYDest As Integer, nWidth As Integer, nHeight As Integer,
                           hdcSrc As IntPtr, nXSrc As Integer, nYSrc As Integer, dwRop As Integer) As Boolean
    End Function

    <DllImport("gdi32.dll")>
    Public Function SelectPalette(hdc As HandleRef, hpal As HandleRef, bForceBackground As Integer) As IntPtr
    End Function

    <DllImport("gdi32.dll")>
    Public Function RealizePalette(hdc As HandleRef) As Integer
    End Function

    ' winmm
    Public Declare Ansi Function mciSendString Lib "winmm.dll" Alias "mciSendStringA" (ByVal lpstrCommand As String, ByVal lpstrReturnString As String, ByVal uReturnLength As Integer, ByVal hwndCallback As IntPtr) As Integer

    <DllImport("winmm.dll")>
    Public Function waveOutGetNumDevs() As Integer
    End Function

    <DllImport("winmm.dll")>
    Public Function waveOutOpen(ByRef hWaveOut As IntPtr, uDeviceID As Integer, ByRef lpFormat As WAVEFORMATEX, dwCallback As IntPtr, dwInstance As Integer, dwFlags As Integer) As Integer
    End Function

    <DllImport("winmm.dll")>
    Public Function waveOutPrepareHeader(hWaveOut As IntPtr, ByRef lpWaveOutHdr As WAVEHDR, uSize As Integer) As Integer
    End Function

    <DllImport("winmm.dll")>
    Public Function waveOutUnprepareHeader(hWaveOut As IntPtr, ByRef lpWaveOutHdr As WAVEHDR, uSize As Integer) As Integer
    End Function

    <DllImport("winmm.dll")>
    Public Function waveOutWrite(hWaveOut As IntPtr, ByRef lpWaveOutHdr As WAVEHDR, uSize As Integer) As Integer
    End Function

    <DllImport("winmm.dll")>
    Public Function waveOutReset(hWaveOut As IntPtr) As Integer
    End Function

    <DllImport("winmm.dll")>
    Public Function waveOutClose(hWaveOut As IntPtr) As Integer
    End Function

    ' uxtheme
    <DllImport("uxtheme.dll", CharSet:=CharSet.Unicode)>
    Public Function SetWindowTheme(hWnd As IntPtr, pszSubAppName As String, pszSubIdList As String) As Integer
    End Function

    ' dwmapi
    <DllImport("dwmapi.dll")>
    Public Function DwmSetWindowAttribute(hwnd As IntPtr, attr As Integer, attrValue As Integer(), attrSize As Integer) As Integer
    End Function

End Module
