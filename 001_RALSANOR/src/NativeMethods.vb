' Gathers Win32 entry points from user32, gdi32, shell32 and winmm, together with the structures
' and constants passed to them. The groups cover icon handles, writing RIFF chunks through
' multimedia file I/O, tooltip windows made with CreateWindowEx and driven by SendMessage, window
' placement and properties, screen capture, in-memory sound, and messaging between processes
' through WM_COPYDATA and private WM_APP messages. Structures are value types, usually passed
' ByRef so the native side reads or fills them in place. Their field order must match the native
' layout, because VB structures default to sequential layout. Declare statements without a charset
' marshal strings as ANSI, which matches the A-suffixed aliases.
Option Strict Off
Option Explicit On

Imports Microsoft.Win32
Imports System.Runtime.InteropServices

''' <summary>
''' Declare statements are implicitly Shared, so callers use these members through the class name
''' without an instance.
''' </summary>
Friend NotInheritable Class NativeMethods
    ''' <summary>
    ''' GetIconInfo fills this structure and creates the mask and color bitmaps, which the caller
    ''' owns and frees with DeleteObject. CreateIconIndirect builds a new icon from it, and that
    ''' icon is freed with DestroyIcon. The hotspot fields apply only when fIcon is False (cursor).
    ''' </summary>
    Public Structure IconInfo
        Dim fIcon As Boolean
        Dim xHotspot As Integer
        Dim yHotspot As Integer
        Dim hbmMask As IntPtr
        Dim hbmColor As IntPtr
    End Structure
    Public Declare Function GetIconInfo Lib "user32.dll" (ByVal hIcon As IntPtr, ByRef pIconInfo As IconInfo) As Boolean
    Public Declare Function CreateIconIndirect Lib "user32.dll" (ByRef Icon As IconInfo) As IntPtr

    ''' <summary>
    ''' SHGetFileInfo fills this structure; cbFileInfo should be its marshalled size. The two
    ''' strings are fixed-length buffers of 260 and 80 characters embedded inline, so the structure
    ''' size stays constant.
    ''' </summary>
    Structure SHFILEINFO
        Dim hIcon As IntPtr
        Dim iIcon As Integer
        Dim dwAttributes As Integer
        <MarshalAs(UnmanagedType.ByValTStr, sizeconst:=260)> Public szDisplayName As String
        <MarshalAs(UnmanagedType.ByValTStr, sizeconst:=80)> Public szTypeName As String
    End Structure

    'Structures for mmioCreateChunk - used to write a chunk to a RIFF file.
    Structure MMIOINFO
        ''' <summary>
        ''' Pointer-sized members are IntPtr so the layout follows process bitness; adwInfo0 to
        ''' adwInfo2 lay out the native three-element array inline.
        ''' </summary>
        Dim dwFlags As Integer
        Dim fccIOProc As Integer
        Dim pIOProc As IntPtr
        Dim wErrorRet As Integer
        Dim hTask As IntPtr
        Dim cchBuffer As Integer
        Dim pchBuffer As IntPtr
        Dim pchNext As IntPtr
        Dim pchEndRead As IntPtr
        Dim pchEndWrite As IntPtr
        Dim lBufOffset As Integer
        Dim lDiskOffset As Integer
        Dim adwInfo0 As Integer
        Dim adwInfo1 As Integer
        Dim adwInfo2 As Integer
        Dim dwReserved1 As Integer
        Dim dwReserved2 As Integer
        Dim hMMIO As IntPtr
    End Structure
    ''' <summary>
    ''' The returned handle is passed as hmmio to the other mmio functions; zero means the open
    ''' failed.
    ''' </summary>
    Public Declare Function mmioOpen Lib "winmm.dll" Alias "mmioOpenA" (ByVal szFileName As String, ByRef lpmmioinfo As MMIOINFO, ByVal dwOpenFlags As Integer) As Integer
    Public Declare Function mmioClose Lib "winmm.dll" (ByVal hmmio As Integer, ByVal uFlags As Integer) As Integer
    Public Declare Function mmioWrite Lib "winmm.dll" (ByVal hmmio As Integer, ByVal pch As IntPtr, ByVal cch As Integer) As Integer
    Public Declare Function mmioSeek Lib "winmm.dll" (ByVal hmmio As Integer, ByVal lOffset As Integer, ByVal iOrigin As Integer) As Integer
    ''' <summary>
    ''' Packs up to four characters into the Integer codes stored in ckid and fccType.
    ''' </summary>
    Public Declare Function mmioStringToFOURCC Lib "winmm.dll" Alias "mmioStringToFOURCCA" (ByVal sz As String, ByVal uFlags As Integer) As Integer
    ''' <summary>
    ''' mmioCreateChunk writes a chunk header and records dwDataOffset; mmioAscend later seeks back
    ''' and patches cksize. The same structure must therefore go to both calls, in that order.
    ''' </summary>
    Public Structure MMCKINFO
        Dim ckid As Integer
        Dim cksize As Integer
        Dim fccType As Integer
        Dim dwDataOffset As Integer
        Dim dwFlags As Integer
    End Structure
    Public Declare Function mmioAscend Lib "winmm.dll" (ByVal hmmio As Integer, ByRef lpck As MMCKINFO, ByVal uFlags As Integer) As Integer
    ''' <summary>
    ''' Typing the parent argument as a ByVal Integer allows 0 to be passed when no parent chunk is
    ''' searched.
    ''' </summary>
    Public Declare Function mmioDescendParent Lib "winmm.dll" Alias "mmioDescend" (ByVal hmmio As Integer, ByRef lpck As MMCKINFO, ByVal x As Integer, ByVal uFlags As Integer) As Integer
    Public Declare Function mmioCreateChunk Lib "winmm.dll" (ByVal hmmio As Integer, ByRef lpck As MMCKINFO, ByVal uFlags As Integer) As Integer

    ''' <summary>
    ''' ClientToScreen converts this point in place from client to screen coordinates.
    ''' </summary>
    Public Structure POINTAPI
        Dim x As Integer
        Dim y As Integer
    End Structure
    'tooltip declarations
    Public Const WM_USER As Short = &H400S
    'The WM_SETFONT message is sent to an application's dialog
    'box and control windows, when user-specified text appears
    Public Const WM_SETFONT As Integer = &H30
    ''' <summary>
    ''' Overloads share the SendMessageA entry point and differ only in parameter types, so VB picks
    ''' one from the argument types at each call.
    ''' </summary>
    Public Declare Function SendMessage Lib "user32.dll" Alias "SendMessageA" (ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As IntPtr
    ''' <summary>
    ''' Used with TOOLTIPS_CLASSA and WS_POPUP to create a tooltip window; the returned Integer
    ''' handle is later released with DestroyWindow.
    ''' </summary>
    Public Declare Function CreateWindowEx Lib "user32.dll" Alias "CreateWindowExA" (ByVal dwExStyle As Integer, ByVal lpClassName As String, ByVal lpWindowName As String, ByVal dwStyle As Integer, ByVal X As Integer, ByVal Y As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hWndParent As Integer, ByVal hMenu As Integer, ByVal hInstance As Integer, ByRef lpParam As Integer) As Integer
    Public Declare Function DestroyWindow Lib "user32.dll" (ByVal hwnd As Integer) As Integer
    ''' <summary>
    ''' As an Integer this hex literal is Integer.MinValue, the sentinel that asks the system for a
    ''' default position or size.
    ''' </summary>
    Public Const CW_USEDEFAULT As Integer = &H80000000
    'ToolStatus
    Public Const TTS_NOPREFIX As Short = 2
    Public Const TTF_TRANSPARENT As Short = 256
    Public Const TTF_CENTERTIP As Short = 2
    ''' <summary>
    ''' Tooltip messages are offsets from WM_USER; the A variants match the ANSI string in TOOLINFO.
    ''' </summary>
    Public Const TTM_ADDTOOLA As Integer = (WM_USER + 4)
    Public Structure RECT
        Dim left_Renamed As Integer
        Dim top As Integer
        Dim right_Renamed As Integer
        Dim bottom As Integer
    End Structure
    ''' <summary>
    ''' lSize must hold the marshalled size before TTM_ADDTOOLA is sent. With lFlags = TTF_SUBCLASS
    ''' Or TTF_IDISHWND (16 + 1 = 17), lId holds the tool control's window handle and the tooltip
    ''' watches that control's mouse messages itself.
    ''' </summary>
    Public Structure TOOLINFO
        Dim lSize As Integer
        Dim lFlags As Integer
        Dim hwnd As Integer
        Dim lId As Integer
        Dim lpRect As RECT
        Dim hInstance As Integer
        Dim lpStr As String
        Dim lParam As Integer
    End Structure
    '=========================================================================
    'deactivate tooltip
    Public Const TTM_ACTIVATE As Integer = (WM_USER + 1)
    'Triggers a paint message when cursor passes over the parent for getting text
    'from one control
    Public Declare Function SendMessageBT Lib "user32.dll" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As TOOLINFO) As Integer
    Public Declare Function SendMessageStr Lib "user32.dll" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByRef lParam As String) As Integer
    ''' <summary>
    ''' Plain integer lParam form, suited to messages such as TTM_SETMAXTIPWIDTH, TTM_ACTIVATE or
    ''' TTM_SETDELAYTIME.
    ''' </summary>
    Public Declare Function SendMessageLong Lib "user32.dll" Alias "SendMessageA" (ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer

    '=========================================================================
    'change the tooltip text (Tool Status)
    Public Const TTM_UPDATETIPTEXTA As Integer = (WM_USER + 12)
    'change the tooltip tip width and permit multiline tips (Tool Status)
    Public Const TTM_SETMAXTIPWIDTH As Integer = (WM_USER + 24)
    ' Change the clor of the tooltip
    Public Const TTM_SETTIPBKCOLOR As Integer = (WM_USER + 19)
    ' Change the text color of the tooltip
    Public Const TTM_SETTIPTEXTCOLOR As Integer = (WM_USER + 20)
    'Set the tooltip title; used for balloon style tooltips
    Public Const TTM_SETTITLE As Integer = (WM_USER + 32)

    'Tool styles and flags
    Public Const TTS_BALLOON As Short = 64
    ''' <summary>
    ''' TTS_ values are window styles combined into dwStyle with WS_POPUP, for example WS_POPUP Or
    ''' TTS_ALWAYSTIP Or TTS_BALLOON.
    ''' </summary>
    Public Const TTS_ALWAYSTIP As Short = 1

    Public Const TTF_SUBCLASS As Short = 16
    ''' <summary>
    ''' A TTF_TRACK tool is shown and moved only through TTM_TRACKACTIVATE and TTM_TRACKPOSITION,
    ''' not by hover.
    ''' </summary>
    Public Const TTF_TRACK As Short = &H20S
    Public Const TTF_IDISHWND As Short = 1


    ' Tooltip Delay Time constants
    Public Const TTM_SETDELAYTIME As Integer = (WM_USER + 3)

    ''' <summary>
    ''' These go in wParam of TTM_SETDELAYTIME, with the delay in milliseconds in lParam.
    ''' </summary>
    Public Const TTDT_AUTOPOP As Short = 2
    Public Const TTDT_INITIAL As Short = 3

    'Activate and position the tooltip at the specified location
    Public Const TTM_TRACKACTIVATE As Integer = (WM_USER + 17)
    ''' <summary>
    ''' lParam packs x in the low word and y in the high word; x = 100, y = 50 gives 50 * 65536 +
    ''' 100 = 3276900.
    ''' </summary>
    Public Const TTM_TRACKPOSITION As Integer = (WM_USER + 18)

    ''' <summary>
    ''' Same bit pattern as CW_USEDEFAULT, but used as a style bit rather than a position.
    ''' </summary>
    Public Const WS_POPUP As Integer = &H80000000

    Public Const TOOLTIPS_CLASSA As String = "tooltips_class32"

    Public Declare Function DestroyIcon Lib "user32.dll" (ByVal Handle As IntPtr) As Boolean

    Public Declare Function GetWindow Lib "user32.dll" (ByVal hWnd As IntPtr, ByVal uCmd As UInteger) As IntPtr
    ''' <summary>
    ''' The native call returns the stored handle; marshalled as Boolean, the caller learns only
    ''' whether it is nonzero. SetProp, GetProp and RemoveProp must use the same string key.
    ''' </summary>
    Public Declare Function GetProp Lib "user32.dll" Alias "GetPropA" (ByVal hwnd As IntPtr, ByVal lpString As String) As Boolean
    ''' <summary>
    ''' cch counts the terminating null, so it is GetWindowTextLength plus one for the full text.
    ''' </summary>
    Public Declare Function GetWindowText Lib "user32.dll" Alias "GetWindowTextA" (ByVal hwnd As IntPtr, ByVal lpString As String, ByVal cch As Integer) As Integer
    Public Declare Function GetWindowTextLength Lib "user32.dll" Alias "GetWindowTextLengthA" (ByVal hwnd As IntPtr) As Integer
    Public Declare Function IsWindowVisible Lib "user32.dll" (ByVal hwnd As IntPtr) As Boolean
    ''' <summary>
    ''' With SND_MEMORY the array holds a complete WAV image rather than a file name; SND_ASYNC Or
    ''' SND_MEMORY = 5 returns at once while playback continues.
    ''' </summary>
    Public Declare Function PlaySound Lib "winmm.dll" (ByVal Data As Byte(), ByVal hModule As IntPtr, ByVal dwFlags As Integer) As Integer

    ''' <summary>
    ''' Length must be set to the marshalled size before GetWindowPlacement. showCmd reports the
    ''' window state as an SW_ value, and rcNormalPosition gives the restored bounds.
    ''' </summary>
    Public Structure WINDOWPLACEMENT
        Dim Length As Integer
        Dim flags As Integer
        Dim showCmd As Integer
        Dim ptMinPosition As POINTAPI
        Dim ptMaxPosition As POINTAPI
        Dim rcNormalPosition As RECT
    End Structure

    Public Declare Function GetWindowPlacement Lib "user32.dll" (ByVal hWnd As IntPtr, ByRef lpwndpl As WINDOWPLACEMENT) As Boolean
    Public Declare Function RemoveProp Lib "user32.dll" Alias "RemovePropA" (ByVal hwnd As IntPtr, ByVal lpString As String) As Boolean
    Public Declare Function SetForegroundWindow Lib "user32.dll" (ByVal hwnd As IntPtr) As Integer
    Public Declare Function SetProp Lib "user32.dll" Alias "SetPropA" (ByVal hwnd As IntPtr, ByVal lpString As String, ByVal hData As IntPtr) As Boolean
    Public Declare Function ShowWindow Lib "user32.dll" (ByVal hwnd As IntPtr, ByVal nCmdShow As Integer) As Boolean

    ''' <summary>
    ''' The callback runs once per top-level window; returning nonzero continues the enumeration and
    ''' zero stops it.
    ''' </summary>
    Public Declare Function EnumWindows Lib "user32.dll" (ByVal lpEnumFunc As EnumWindowsProc, ByVal lParam As Integer) As Integer
    ''' <summary>
    ''' uiFlags 0 counts GDI objects and 1 counts USER objects held by the process.
    ''' </summary>
    Public Declare Function GetGuiResources Lib "user32.dll" (ByVal hProcess As IntPtr, ByVal uiFlags As Integer) As Integer
    ''' <summary>
    ''' Each DC from GetDC is returned with ReleaseDC, using the same hwnd.
    ''' </summary>
    Public Declare Function GetDC Lib "user32.dll" (ByVal hwnd As Integer) As Integer
    Public Declare Function ReleaseDC Lib "user32.dll" (ByVal hwnd As Integer, ByVal hdc As Integer) As Integer
    Public Declare Function BringWindowToTop Lib "user32.dll" (ByVal hwnd As IntPtr) As IntPtr

    Public Declare Function ClientToScreen Lib "user32.dll" (ByVal hwnd As Integer, ByRef lpPoint As NativeMethods.POINTAPI) As Integer
    ''' <summary>
    ''' With SRCCOPY as dwRop, source pixels are copied unchanged into the destination.
    ''' </summary>
    Public Declare Function BitBlt Lib "gdi32.dll" (ByVal hdcDest As IntPtr, ByVal nXDest As Integer, ByVal nYDest As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hdcSrc As IntPtr, ByVal nXSrc As Integer, ByVal nYSrc As Integer, ByVal dwRop As Integer) As Boolean
    Public Declare Function PrintWindow Lib "user32.dll" (ByVal hwnd As IntPtr, ByVal hDC As IntPtr, ByVal nFlags As UInteger) As Boolean  'used with call to flush UI threads to redraw window hidden beneath other windows

    ''' <summary>
    ''' SHGFI_ICON Or SHGFI_SMALLICON (257) puts a small icon in hIcon, which the caller must free
    ''' with DestroyIcon.
    ''' </summary>
    Public Declare Function SHGetFileInfo Lib "shell32.dll" (ByVal pszPath As String, ByVal dwFileAttributes As Integer, ByRef psfi As SHFILEINFO, ByVal cbFileInfo As Integer, ByVal uFlags As Integer) As IntPtr

    Public Declare Function DeleteObject Lib "gdi32.dll" (ByVal hObject As IntPtr) As Boolean

    ''' <summary>
    ''' On success (return 0) Path points to a Unicode string allocated by COM; it is read with
    ''' Marshal.PtrToStringUni and freed with Marshal.FreeCoTaskMem.
    ''' </summary>
    Public Declare Function SHGetKnownFolderPath Lib "shell32.dll" (ByRef ID As Guid, ByVal Flags As Integer, ByVal Token As IntPtr, ByRef Path As IntPtr) As Integer

    Public Declare Function SendMessage Lib "user32.dll" Alias "SendMessageA" (ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    ''' <summary>
    ''' For WM_COPYDATA, lpData points to cbData bytes, which the receiver can read only while it
    ''' handles the message; SendMessage blocks until then.
    ''' </summary>
    Public Declare Function SendMessage Lib "user32.dll" Alias "SendMessageA" (ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As IntPtr, ByRef lParam As COPYDATASTRUCT) As IntPtr
    ''' <summary>
    ''' Flags combine bitwise, so SWP_NOSIZE Or SWP_NOZORDER (5) moves the window without resizing
    ''' or reordering it.
    ''' </summary>
    Public Declare Function SetWindowPos Lib "user32.dll" (ByVal hwnd As IntPtr, ByVal hWndInsertAfter As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Boolean
    Public Const SWP_NOSIZE As Integer = 1
    Public Const SWP_NOZORDER As Integer = 4
    Public Const SWP_SHOWWINDOW As Integer = 64
    Public Const SWP_NOOWNERZORDER As Integer = 512
    Public Const SW_SHOWNORMAL As Integer = 1
    Public Const SW_MINIMIZE As Integer = 6
    Public Const WM_CLOSE As Integer = &H10I
    Public Const WM_COPYDATA As Integer = &H4A

    ''' <summary>
    ''' Private messages sit above WM_APP so they cannot clash with system messages; sender and
    ''' receiver must agree on values such as WM_MYMESSAGE_MUTE = &amp;H8009.
    ''' </summary>
    Public Const WM_APP As Integer = &H8000
    Public Const WM_MYMESSAGE_DISPLAY_NORMAL As Integer = WM_APP + 1
    Public Const WM_MYMESSAGE_DISPLAY_ONLY As Integer = WM_APP + 2
    Public Const WM_MYMESSAGE_DISPLAY_ONLY_BORDERLESS As Integer = WM_APP + 3
    Public Const WM_MYMESSAGE_DISPLAY_SCANNER As Integer = WM_APP + 4
    Public Const WM_MYMESSAGE_DISPLAY_ALLWAYSONTOP As Integer = WM_APP + 5
    Public Const WM_MYMESSAGE_DISPLAY_NOTALLWAYSONTOP As Integer = WM_APP + 6
    Public Const WM_MYMESSAGE_DISPLAY_SCANNER_DETACHABLE As Integer = WM_APP + 7
    Public Const WM_MYMESSAGE_UNMUTE As Integer = WM_APP + 8
    Public Const WM_MYMESSAGE_MUTE As Integer = WM_APP + 9

    ''' <summary>
    ''' Sending this with wParam HTMINBUTTON or HTMAXBUTTON simulates a press on that caption
    ''' button.
    ''' </summary>
    Public Const WM_NCLBUTTONDOWN As Integer = &HA1
    Public Const HTMINBUTTON As Integer = 8
    Public Const HTMAXBUTTON As Integer = 9

    Public Const SND_ASYNC As Integer = &H1
    Public Const SND_MEMORY As Integer = &H4

    Public Const SHGFI_SMALLICON As Integer = 1
    Public Const SHGFI_ICON As Integer = 256
    Public Const SRCCOPY As Integer = 13369376
    ''' <summary>
    ''' wParam 0 suspends repainting of the window and 1 resumes it.
    ''' </summary>
    Public Const WM_SETREDRAW As Integer = 11
    Public Const WM_HOTKEY As Integer = &H312         '; global hot key activated

    ''' <summary>
    ''' dwData is pointer-sized in the native structure, so IntPtr keeps the layout correct in both
    ''' 32- and 64-bit processes.
    ''' </summary>
    Public Structure COPYDATASTRUCT
        Dim dwData As IntPtr
        Dim cbData As Integer
        Dim lpData As IntPtr
    End Structure

    ''' <summary>
    ''' Signature for the EnumWindows callback; lParam receives the value given to EnumWindows.
    ''' </summary>
    Public Delegate Function EnumWindowsProc(ByVal hwnd As IntPtr, ByVal lParam As Integer) As Integer
End Class
