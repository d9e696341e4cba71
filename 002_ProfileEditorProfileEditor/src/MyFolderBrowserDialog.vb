' Shows the Windows shell folder picker through SHBrowseForFolder and wraps it in a small public
' class with a path, a description, a new-folder switch and a change event. The outer class passes
' its properties and ShowDialog to a private CommonDialog subclass. That subclass's RunDialog
' builds the BROWSEINFO request, and its callback handles the dialog's initialization and
' selection-change messages. On initialization the callback preselects the initial path, reshapes
' the layout and subclasses the tree view and two buttons, so that a pending folder-name edit is
' committed when a button is pressed. Each selection change stores the new path, raises
' SelectedFolderChanged (which the wrapper re-raises) and enables OK only when the item resolves
' to a file-system path.
#Region "Usings"

Imports System
Imports System.Text
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports System.IO

#End Region

''' <summary>
''' Warpper class for Folder selection dialog
''' </summary>
Public Class MyFolderBrowserDialog
#Region "Private members"

    ''' <summary>
    ''' Created once in the constructor, so every ShowDialog call reuses the same inner dialog and
    ''' its stored paths.
    ''' </summary>
    Private m_InternalFolderBrowser As InternalFolderBrowser = Nothing

#End Region

#Region "Public class construction"

    Public Sub New()
        MyBase.New()
        m_InternalFolderBrowser = New InternalFolderBrowser()
        ' The wrapper's own event fires only through this subscription.
        AddHandler m_InternalFolderBrowser.SelectedFolderChanged, AddressOf m_InternalFolderBrowser_SelectedFolderChanged
    End Sub

#End Region

#Region "Public class event"

    Public Event SelectedFolderChanged As EventHandler
    ''' <summary>
    ''' The inner dialog is passed on as sender and Nothing as the event args, so handlers see the
    ''' private InternalFolderBrowser, not this wrapper.
    ''' </summary>
    Private Sub m_InternalFolderBrowser_SelectedFolderChanged(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent SelectedFolderChanged(sender, e)
    End Sub

#End Region

#Region "Public class methods"

    Public Function ShowDialog() As DialogResult
        Return ShowDialog(DirectCast(Nothing, IWin32Window))
    End Function

    Public Function ShowDialog(ByVal owner As IWin32Window) As DialogResult
        ' CommonDialog.ShowDialog runs RunDialog below and returns OK when it yields True and
        ' Cancel otherwise.
        Return m_InternalFolderBrowser.ShowDialog(owner)
    End Function

#End Region

#Region "Public class properties"

    Public Property SelectedPath() As String
        Get
            ' Returns the path from the last run or selection change, not the value given to the
            ' setter, which only feeds m_InitialPath.
            Return m_InternalFolderBrowser.SelectedPath
        End Get
        Set(ByVal value As String)
            ' check whether the path string exist
            Dim strSelectedPath As String = String.Empty
            ' Walks back to the deepest existing ancestor. For "C:\Data\Old\Sub" it tries all four
            ' parts joined, then "C:\Data\Old", then "C:\Data", and stops at the first one that
            ' exists. A Nothing value throws on Split and falls into the catch.
            Try
                ' Only backslashes act as separators here, so a path written with forward slashes
                ' is tested as a single piece.
                Dim arrPathcomps As String() = value.Split("\"c)
                Dim intNameLength As Integer = arrPathcomps.Length
                For i As Integer = intNameLength To 1 Step -1
                    Dim tempfullpath As String = String.Join("\", arrPathcomps, 0, i)

                    ' if exist then set this folder as the select path
                    If Directory.Exists(tempfullpath) Then
                        strSelectedPath = tempfullpath
                        Exit For
                    End If
                Next i
            Catch ex As Exception
                ' set the defualt path to MyDocument
                strSelectedPath = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            End Try
            ' Covers the case where no prefix existed and strSelectedPath is still empty, as well
            ' as a failed lookup of the default folder.
            If Not Directory.Exists(strSelectedPath) Then
                ' set the defualt path to MyDocument
                strSelectedPath = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
            End If
            ' Read only when the dialog next opens, in the BFFM_INITIALIZED branch of the
            ' callback.
            m_InternalFolderBrowser.m_InitialPath = strSelectedPath
        End Set
    End Property

    Public Property Description() As String
        Get
            Return m_InternalFolderBrowser.Description
        End Get
        Set(ByVal value As String)
            m_InternalFolderBrowser.Description = value
        End Set
    End Property
    ''' <summary>
    ''' RunDialog reads this to decide whether to add BIF_NONEWFOLDERBUTTON. The inner default is
    ''' True, so the button shows unless this is set to False.
    ''' </summary>
    Public WriteOnly Property ShowNewFolderButton() As Boolean
        Set(ByVal value As Boolean)
            m_InternalFolderBrowser.m_ShowNewFolderButton = value
        End Set
    End Property

#End Region

#Region "Win32 API"

    ''' <summary>
    ''' Native declarations for the shell folder dialog and for window subclassing; the constant
    ''' values follow the Windows SDK headers.
    ''' </summary>
    Private Class Win32API
        Public Const WM_COMMAND As Integer = &H111
        Public Const WM_USER As Integer = &H400
        Public Const WM_LBUTTONDOWN As Integer = &H201
        Public Const WM_LBUTTONUP As Integer = &H202
        Public Const GWL_WNDPROC As Integer = (-4)

        ''' <summary>
        ''' The first two are messages the dialog sends to the callback; the last two are messages
        ''' the callback sends back to the dialog window.
        ''' </summary>
        Public Const BFFM_INITIALIZED As Integer = 1
        Public Const BFFM_SELCHANGED As Integer = 2
        Public Const BFFM_SETSELECTIONW As Integer = (WM_USER + 103)
        Public Const BFFM_ENABLEOK As Integer = (WM_USER + 101)

        ''' <summary>
        ''' Bit flags ORed together into BROWSEINFO.ulFlags.
        ''' </summary>
        Public Const BIF_NEWDIALOGSTYLE As Integer = &H40
        Public Const BIF_NONEWFOLDERBUTTON As Integer = &H200

        Public Const TV_FIRST As Integer = &H1100
        Public Const TVM_ENDEDITLABELNOW As Integer = (TV_FIRST + 22)

        ''' <summary>
        ''' Must match the native callback signature, since SHBrowseForFolder calls it through a
        ''' function pointer made from lpfn.
        ''' </summary>
        Public Delegate Function BrowseCallbackProc(ByVal hwnd As IntPtr, ByVal msg As Integer, _
            ByVal lParam As IntPtr, ByVal lpData As IntPtr) As Integer

        ''' <summary>
        ''' A sequential layout is required: field order and types must match the native BROWSEINFO
        ''' exactly, or the shell reads the wrong fields.
        ''' </summary>
        <StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Auto)> _
        <Runtime.InteropServices.ComVisible(False)> _
        Public Class BROWSEINFO
            Public hwndOwner As IntPtr
            Public pidlRoot As IntPtr
            Public pszDisplayName As IntPtr
            Public lpszTitle As String
            Public ulFlags As Integer
            Public lpfn As BrowseCallbackProc
            Public lParam As IntPtr
            Public iImage As Integer
        End Class

        ''' <summary>
        ''' Returns an item ID list for the chosen folder, or zero when the user cancels; the caller
        ''' frees the list.
        ''' </summary>
        <System.Runtime.InteropServices.DllImport("shell32.dll", CharSet:=System.Runtime.InteropServices.CharSet.Auto, SetLastError:=True)> _
        Public Shared Function SHBrowseForFolder(<System.Runtime.InteropServices.InAttribute()> _
        ByVal lpbi As BROWSEINFO) As IntPtr
        End Function

        ''' <summary>
        ''' For an IUnknown-based COM import, the method order must match the interface's vtable
        ''' order.
        ''' </summary>
        <ComImportAttribute(), InterfaceType(ComInterfaceType.InterfaceIsIUnknown), _
        Guid("00000002-0000-0000-c000-000000000046"), System.Security.SuppressUnmanagedCodeSecurity()> _
        Public Interface IMalloc
            Function Alloc(ByVal cb As Int32) As IntPtr
            Sub Free(ByVal pv As IntPtr)
            Function Realloc(ByVal pv As IntPtr, ByVal cb As Int32) As IntPtr
            Function GetSize(ByVal pv As IntPtr) As Int32
            Function DidAlloc(ByVal pv As IntPtr) As Int32
            Sub HeapMinimize()
        End Interface

        ''' <summary>
        ''' The one-element array receives the shell's allocator interface, which is needed to free
        ''' item ID lists the shell allocated.
        ''' </summary>
        <System.Runtime.InteropServices.DllImport("shell32.dll", CharSet:=System.Runtime.InteropServices.CharSet.Auto, SetLastError:=True)> _
        Public Shared Function SHGetMalloc(<System.Runtime.InteropServices.Out(), _
        System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPArray)> _
        ByVal ppMalloc As IMalloc()) As Integer
        End Function

        ''' <summary>
        ''' pszPath must point to a buffer of at least MAX_PATH characters; returns False when the
        ''' item has no file-system path.
        ''' </summary>
        <System.Runtime.InteropServices.DllImport("shell32.dll", CharSet:=System.Runtime.InteropServices.CharSet.Auto, SetLastError:=True)> _
        Public Shared Function SHGetPathFromIDList(ByVal pidl As IntPtr, ByVal pszPath As IntPtr) As Boolean
        End Function
        Public Structure RECT
            Public Left As Integer
            Public Top As Integer
            Public Right As Integer
            Public Bottom As Integer
        End Structure

        <System.Runtime.InteropServices.DllImport("user32.dll", SetLastError:=True)> _
        Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
        End Function

        ''' <summary>
        ''' This String overload is used to pass the initial path with BFFM_SETSELECTIONW.
        ''' </summary>
        <System.Runtime.InteropServices.DllImport("user32.dll", CharSet:=System.Runtime.InteropServices.CharSet.Auto, SetLastError:=True)> _
        Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByVal lParam As [String]) As Integer
        End Function

        <System.Runtime.InteropServices.DllImport("user32.dll", CharSet:=System.Runtime.InteropServices.CharSet.Auto, SetLastError:=True)> _
        Public Shared Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, ByVal text As StringBuilder) As Integer
        End Function

        <System.Runtime.InteropServices.DllImport("user32.dll", CharSet:=System.Runtime.InteropServices.CharSet.Auto, SetLastError:=True)> _
        Public Shared Function FindWindow(ByVal lpClassName As [String], ByVal lpWindowName As [String]) As IntPtr
        End Function

        <System.Runtime.InteropServices.DllImport("user32.dll", CharSet:=System.Runtime.InteropServices.CharSet.Auto, SetLastError:=True)> _
        Public Shared Function FindWindowEx(ByVal hwndParent As IntPtr, ByVal hwndChildAfter As IntPtr, ByVal lpszClass As String, ByVal lpszWindow As String) As IntPtr
        End Function


        ''' <summary>
        ''' On 32-bit Windows, user32 does not export SetWindowLongPtr, so the entry point is chosen
        ''' by pointer size. Either way the previous window procedure is returned.
        ''' </summary>
        Public Shared Function SetWindowLong(ByVal hWnd As IntPtr, ByVal nIndex As Integer, ByVal dwNewLong As IntPtr) As IntPtr
            If IntPtr.Size = 8 Then Return SetWindowLongPtr64(hWnd, nIndex, dwNewLong)
            Return SetWindowLong32(hWnd, nIndex, dwNewLong)
        End Function

        <System.Runtime.InteropServices.DllImport("user32.dll", EntryPoint:="SetWindowLong", SetLastError:=True)> _
        Private Shared Function SetWindowLong32(ByVal hWnd As IntPtr, ByVal nIndex As Integer, ByVal dwNewLong As IntPtr) As IntPtr
        End Function

        <System.Runtime.InteropServices.DllImport("user32.dll", EntryPoint:="SetWindowLongPtr", SetLastError:=True)> _
        Private Shared Function SetWindowLongPtr64(ByVal hWnd As IntPtr, ByVal nIndex As Integer, ByVal dwNewLong As IntPtr) As IntPtr
        End Function

        ''' <summary>
        ''' Used by the replacement window procedures to pass every message on to the original
        ''' procedure.
        ''' </summary>
        <System.Runtime.InteropServices.DllImport("user32.dll", SetLastError:=True)> _
        Public Shared Function CallWindowProc(ByVal lpPrevWndFunc As IntPtr, ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
        End Function

        <System.Runtime.InteropServices.DllImport("user32.dll", CharSet:=System.Runtime.InteropServices.CharSet.Auto, SetLastError:=True)> _
        Public Shared Function GetWindowText(ByVal hWnd As IntPtr, ByVal lpWindowText As StringBuilder, ByVal nMaxCount As Integer) As Integer
        End Function

        <System.Runtime.InteropServices.DllImport("user32.dll", CharSet:=System.Runtime.InteropServices.CharSet.Auto, SetLastError:=True)> _
        Public Shared Function SetWindowText(ByVal hwnd As IntPtr, ByVal lpString As String) As Boolean
        End Function

        <System.Runtime.InteropServices.DllImport("user32.dll", CharSet:=System.Runtime.InteropServices.CharSet.Auto, SetLastError:=True)> _
        Public Shared Function GetClassName(ByVal hWnd As IntPtr, ByVal lpClassName As StringBuilder, ByVal nMaxCount As Integer) As Integer
        End Function

        ''' <summary>
        ''' Fills the rect in screen coordinates; only its width and height are used below.
        ''' </summary>
        <System.Runtime.InteropServices.DllImport("user32.dll", SetLastError:=True)> _
        Public Shared Function GetWindowRect(ByVal hWnd As IntPtr, <System.Runtime.InteropServices.Out()> ByRef lpRect As RECT) As Boolean
        End Function

        <System.Runtime.InteropServices.DllImport("user32.dll", SetLastError:=True)> _
        Public Shared Function SetWindowPos(ByVal hWnd As IntPtr, ByVal hWndInsertAfter As IntPtr, ByVal X As Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal uFlags As Integer) As Boolean
        End Function

    End Class

#End Region

#Region "Internal Folder Browser Class"

    ''' <summary>
    ''' Does the native work: it shows the dialog, handles its callback messages and subclasses
    ''' controls inside it. Handles and callbacks are stored on the instance between calls.
    ''' </summary>
    Private Class InternalFolderBrowser
        Inherits CommonDialog

#Region "Private Delegates"

        ''' <summary>
        ''' Signature for the replacement window procedures, which are turned into function pointers
        ''' for SetWindowLong.
        ''' </summary>
        Private Delegate Function WindowProc(ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr

#End Region

#Region "Private members"

        ''' <summary>
        ''' Written directly by the wrapper's properties, not through accessors.
        ''' </summary>
        Public m_InitialPath As String
        Public m_ShowNewFolderButton As Boolean = True

        Private m_SelectedPath As String = Nothing
        Private m_DescriptionText As String = String.Empty
        ''' <summary>
        ''' Each old pointer holds the original procedure to chain to. Each delegate field keeps its
        ''' replacement procedure reachable while native code holds a pointer to it, so the garbage
        ''' collector cannot reclaim it.
        ''' </summary>
        Private m_oldCallbackTV As IntPtr
        Private m_newCallbackTV As InternalFolderBrowser.WindowProc
        Private m_oldCallbackMake As IntPtr
        Private m_newCallbackMake As InternalFolderBrowser.WindowProc
        Private m_oldCallbackOK As IntPtr
        Private m_newCallbackOK As InternalFolderBrowser.WindowProc

        ''' <summary>
        ''' Zero until the BFFM_INITIALIZED callback looks these controls up.
        ''' </summary>
        Private m_TreeView As IntPtr = System.IntPtr.Zero
        Private m_ButtonMake As IntPtr = System.IntPtr.Zero
        Private m_ButtonOK As IntPtr = System.IntPtr.Zero
        ''' <summary>
        ''' Set by WndProcTV and cleared by SendEndEdit, so an end-edit request is sent only after
        ''' an edit has been seen.
        ''' </summary>
        Private m_Editmode As Boolean = False

#End Region

#Region "Class Contructor"

        Public Sub New()
        End Sub

#End Region

#Region "Class event"

        Public Event SelectedFolderChanged As EventHandler

#End Region

#Region "Private methods"

        Private Function GetSHMalloc() As Win32API.IMalloc
            ' Must be an array with room for exactly one element to receive the native out
            ' parameter.
            Dim malloc As Win32API.IMalloc() = New Win32API.IMalloc(0) {}
            Win32API.SHGetMalloc(malloc)
            Return malloc(0)
        End Function

#End Region

#Region "Protected methods"

        Public Overrides Sub Reset()
            ' Clears only the selected path; the initial path, description and button setting are
            ' kept.
            Me.m_SelectedPath = String.Empty
        End Sub

        Protected Overrides Function RunDialog(ByVal hwndOwner As IntPtr) As Boolean
            Dim nativeResult As Boolean = False

            ' SHBrowseForFolder needs OLE initialized on the calling thread; this throws if the
            ' thread is not in a single-threaded apartment.
            Application.OleRequired()

            Dim pidlRetval As IntPtr = IntPtr.Zero

            Try
                ' #####################################
                ' Setup the BROWSINFO struct for browse
                ' #####################################

                Dim bi As Win32API.BROWSEINFO = New Win32API.BROWSEINFO
                ' Both buffers hold 260 characters (MAX_PATH) in the platform's character size,
                ' matching what the shell writes into them.
                Dim pszDisplayName As IntPtr = Marshal.AllocHGlobal(260 * Marshal.SystemDefaultCharSize)
                Dim pszPath As IntPtr = Marshal.AllocHGlobal(260 * Marshal.SystemDefaultCharSize)
                ' Bound to this instance, so the callback can reach m_InitialPath and store
                ' handles and paths on it.
                Dim bcp As Win32API.BrowseCallbackProc = New Win32API.BrowseCallbackProc(AddressOf BrowseCallbackProc)
                bi.pidlRoot = IntPtr.Zero
                bi.hwndOwner = hwndOwner
                bi.pszDisplayName = pszDisplayName
                bi.lpszTitle = Me.m_DescriptionText
                ' The new dialog style is needed for the resizable tree layout that the callback
                ' later adjusts.
                bi.ulFlags = Win32API.BIF_NEWDIALOGSTYLE
                If (Not Me.m_ShowNewFolderButton) Then
                    bi.ulFlags = bi.ulFlags Or Win32API.BIF_NONEWFOLDERBUTTON
                End If
                bi.lpfn = bcp
                bi.lParam = IntPtr.Zero
                bi.iImage = 0

                ' ############################
                ' Call the API for shell item
                ' ############################

                pidlRetval = Win32API.SHBrowseForFolder(bi)
                Dim strResult1 As String = Marshal.PtrToStringAuto(pszDisplayName)

                ' A zero result means the dialog was cancelled, so nativeResult stays False and
                ' the previous selection-change path is kept.
                If pidlRetval <> IntPtr.Zero Then
                    ' Replaces any path recorded during selection changes with the path of the
                    ' item the user confirmed.
                    Win32API.SHGetPathFromIDList(pidlRetval, pszPath)

                    Me.m_SelectedPath = Marshal.PtrToStringAuto(pszPath)

                    nativeResult = True
                End If
                Marshal.FreeHGlobal(pszPath)
                Marshal.FreeHGlobal(pszDisplayName)
            Finally
                ' The shell allocates the returned list with its allocator, so it is freed through
                ' the same allocator even if an exception occurred.
                Dim malloc As Win32API.IMalloc = Me.GetSHMalloc()
                If pidlRetval <> IntPtr.Zero Then
                    malloc.Free(pidlRetval)
                End If
            End Try
            Return nativeResult
        End Function

        ''' <summary>
        ''' Called by the shell while the dialog is open. It handles only initialization and
        ''' selection change and returns 0 for every message.
        ''' </summary>
        Private Function BrowseCallbackProc(ByVal hwnd As IntPtr, ByVal msg As Integer, ByVal lParam As IntPtr, ByVal lpData As IntPtr) As Integer
            Dim bw As Boolean
            Dim childHandle As IntPtr

            Select Case msg
                Case Win32API.BFFM_INITIALIZED
                    ' ##############################################################
                    ' Initiate the dialog, this can be done through sending message
                    ' {dialoghandle, BFFM_SETSELECTION [BFFM_SETSELECTIONA], TRUE,
                    '  pathstring}
                    ' ##############################################################
                    If Not (m_InitialPath = String.Empty) Then
                        ' A wParam of 1 tells the dialog that lParam is a path string rather than
                        ' an item ID list.
                        Win32API.SendMessage(hwnd, Win32API.BFFM_SETSELECTIONW, 1, m_InitialPath)
                    End If

                    ' Hide the Description text INFO
                    Dim DescriptionTextHandle As IntPtr = Win32API.FindWindowEx(hwnd, IntPtr.Zero, "static", Nothing)
                    ' Resizing the description label to zero width and height hides it without
                    ' destroying it.
                    Win32API.SetWindowPos(DescriptionTextHandle, IntPtr.Zero, 0, 0, 0, 0, 0)

                    ' Enlarge the Shell Treeview control
                    Dim TreeViewPARENT As IntPtr = Win32API.FindWindowEx(hwnd, IntPtr.Zero, "SHBrowseForFolder ShellNameSpace Control", Nothing)
                    ' The tree control is a child of the namespace host window, not of the dialog
                    ' itself.
                    Me.m_TreeView = Win32API.FindWindowEx(TreeViewPARENT, IntPtr.Zero, "SysTreeView32", Nothing)
                    ' The first window of class "Button" in child order is taken as the new-folder
                    ' button.
                    Me.m_ButtonMake = Win32API.FindWindowEx(hwnd, IntPtr.Zero, "Button", Nothing)

                    Dim rect As Win32API.RECT
                    Win32API.GetWindowRect(TreeViewPARENT, rect)
                    ' Moves the host to 16,16 and makes it 42 pixels taller to use the space of
                    ' the hidden label. For example, a 300 by 250 rect becomes 300 by 292.
                    Win32API.SetWindowPos(TreeViewPARENT, IntPtr.Zero, 16, 16, rect.Right - rect.Left, rect.Bottom - rect.Top + 42, 0)

                    ' Find the OK button in Browser
                    Dim buffer As New StringBuilder(100)
                    Dim previousHWND As IntPtr = IntPtr.Zero
                    Dim counter As Integer = 0
                    Dim title As String

                    ' Walks the dialog's direct children in order and keeps the first one whose
                    ' text is exactly "OK". It stops after 100 windows or when no further child
                    ' exists.
                    While counter < 100
                        childHandle = Win32API.FindWindowEx(hwnd, previousHWND, Nothing, Nothing)
                        Win32API.GetWindowText(childHandle, buffer, 100)
                        title = buffer.ToString()

                        If title = "OK" Then
                            Me.m_ButtonOK = childHandle
                            Exit While
                        End If
                        ' A zero handle means the enumeration has run out of children.
                        If childHandle = IntPtr.Zero Then Exit While
                        previousHWND = childHandle
                        counter += 1
                    End While

                    ' Subclassing happens only after all three handles are looked up; each Attach
                    ' call saves the procedure it replaces.
                    AttachTV(m_TreeView)
                    AttachMake(m_ButtonMake)
                    AttachOK(m_ButtonOK)

                    Exit Select
                Case Win32API.BFFM_SELCHANGED
                    ' For this message lParam holds the item ID list of the newly selected item;
                    ' the shell owns it, so it is not freed here.
                    Dim pathIDList As IntPtr = lParam
                    If pathIDList <> IntPtr.Zero Then
                        ' ###################
                        ' Send selected event
                        ' ###################
                        Dim pszPath As IntPtr = Marshal.AllocHGlobal(260 * Marshal.SystemDefaultCharSize)
                        ' bw is False for items without a file-system path, such as virtual shell
                        ' folders; m_SelectedPath then reads from the untouched buffer.
                        bw = Win32API.SHGetPathFromIDList(pathIDList, pszPath)
                        Me.m_SelectedPath = Marshal.PtrToStringAuto(pszPath)
                        Marshal.FreeHGlobal(pszPath)

                        ' The event fires before OK is updated. Then OK is enabled only when the
                        ' path lookup succeeded, so non-file-system items cannot be confirmed.
                        RaiseEvent SelectedFolderChanged(Me, Nothing)

                        ' ##########################################
                        ' Allow user to click OK button if selected
                        ' ##########################################

                        Win32API.SendMessage(hwnd, Win32API.BFFM_ENABLEOK, 0, If(bw, 1, 0))
                    End If
                    Exit Select
            End Select

            Return 0
        End Function

        ''' <summary>
        ''' The delegate is stored in a field before its pointer is taken, so it outlives this call
        ''' while the tree view still uses it.
        ''' </summary>
        Public Sub AttachTV(ByVal handle As IntPtr)
            ' Attach another window procedure
            m_newCallbackTV = AddressOf WndProcTV
            m_oldCallbackTV = Win32API.SetWindowLong(handle, Win32API.GWL_WNDPROC, Marshal.GetFunctionPointerForDelegate(Of WindowProc)(m_newCallbackTV))
        End Sub

        Public Sub DetachTV(ByVal handle As IntPtr)
            ' Does nothing when the procedure was never attached or the original could not be
            ' retrieved, so it never installs a zero procedure.
            If m_newCallbackTV Is Nothing OrElse m_oldCallbackTV = IntPtr.Zero Then
                Return
            End If

            ' Restore the original WindowProc
            Win32API.SetWindowLong(handle, Win32API.GWL_WNDPROC, m_oldCallbackTV)
            m_newCallbackTV = Nothing
        End Sub

        Public Sub AttachMake(ByVal handle As IntPtr)
            ' Attach another window procedure
            m_newCallbackMake = AddressOf WndProcMake
            m_oldCallbackMake = Win32API.SetWindowLong(handle, Win32API.GWL_WNDPROC, Marshal.GetFunctionPointerForDelegate(Of WindowProc)(m_newCallbackMake))
        End Sub

        Public Sub DetachMake(ByVal handle As IntPtr)
            If m_newCallbackMake Is Nothing OrElse m_oldCallbackMake = IntPtr.Zero Then
                Return
            End If

            ' Restore the original WindowProc
            Win32API.SetWindowLong(handle, Win32API.GWL_WNDPROC, m_oldCallbackMake)
            m_newCallbackMake = Nothing
        End Sub

        Public Sub AttachOK(ByVal handle As IntPtr)
            ' Attach another window procedure
            m_newCallbackOK = AddressOf WndProcOK
            m_oldCallbackOK = Win32API.SetWindowLong(handle, Win32API.GWL_WNDPROC, Marshal.GetFunctionPointerForDelegate(Of WindowProc)(m_newCallbackOK))
        End Sub

        Public Sub DetachOK(ByVal handle As IntPtr)
            If m_newCallbackOK Is Nothing OrElse m_oldCallbackOK = IntPtr.Zero Then
                Return
            End If

            ' Restore the original WindowProc
            Win32API.SetWindowLong(handle, Win32API.GWL_WNDPROC, m_oldCallbackOK)
            m_newCallbackOK = Nothing
        End Sub

        ''' <summary>
        ''' Replacement tree-view procedure: it only watches messages and always forwards them to
        ''' the original procedure.
        ''' </summary>
        Private Function WndProcTV(ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
            Select Case Msg
                Case Win32API.WM_COMMAND
                    ' A WM_COMMAND with this exact wParam is treated as the start of a label edit
                    ' and recorded for SendEndEdit.
                    If wParam = New IntPtr(&H3000001) Then
                        m_Editmode = True
                    End If
                    Exit Select
                Case Win32API.TVM_ENDEDITLABELNOW
                    Exit Select
            End Select

            ' call the original WindowProc
            Return Win32API.CallWindowProc(m_oldCallbackTV, hWnd, Msg, wParam, lParam)
        End Function

        ''' <summary>
        ''' Replacement new-folder button procedure. On mouse-down it commits any pending rename
        ''' before the button handles the click, then forwards every message.
        ''' </summary>
        Private Function WndProcMake(ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
            Select Case Msg
                Case Win32API.WM_LBUTTONDOWN
                    SendEndEdit()
                    Exit Select
                Case Win32API.WM_LBUTTONUP
                    Exit Select
            End Select

            ' call the original WindowProc
            Return Win32API.CallWindowProc(m_oldCallbackMake, hWnd, Msg, wParam, lParam)
        End Function
        ''' <summary>
        ''' Same as WndProcMake but for the OK button, so a typed folder name is committed before
        ''' the dialog confirms the selection.
        ''' </summary>
        Private Function WndProcOK(ByVal hWnd As IntPtr, ByVal Msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
            Select Case Msg
                Case Win32API.WM_LBUTTONDOWN
                    SendEndEdit()
                    Exit Select
                Case Win32API.WM_LBUTTONUP
                    Exit Select
            End Select

            ' call the original WindowProc
            Return Win32API.CallWindowProc(m_oldCallbackOK, hWnd, Msg, wParam, lParam)
        End Function

        ''' <summary>
        ''' Sends the end-edit request only after WndProcTV has flagged an edit, and clears the flag
        ''' whether or not the request succeeded.
        ''' </summary>
        Private Sub SendEndEdit()
            If m_Editmode Then
                Dim result As Integer
                Dim counter As Integer = 0
                While True
                    ' A wParam of 0 asks the tree view to save the edited label rather than
                    ' discard it.
                    result = Win32API.SendMessage(m_TreeView, Win32API.TVM_ENDEDITLABELNOW, 0, 0)
                    ' On success it pumps pending messages and waits 100 ms so the rename can
                    ' finish before the click goes on.
                    If result = 1 Then
                        Application.DoEvents()
                        Threading.Thread.Sleep(100)
                        Exit While
                    End If
                    counter += 1
                    ' The counter goes up after each failed attempt, so the loop exits once it
                    ' reaches 5, after five sends in all.
                    If counter > 4 Then Exit While
                End While
                m_Editmode = False
            End If
        End Sub
#End Region

#Region "Public proeprties"

        Public Property SelectedPath() As String
            Get
                Return Me.m_SelectedPath
            End Get
            Set(ByVal value As String)
                ' Stores an empty string in place of Nothing, so the getter never returns Nothing
                ' after an assignment.
                Me.m_SelectedPath = If(value Is Nothing, String.Empty, value)
            End Set
        End Property

        Public Property Description() As String
            Get
                Return Me.m_DescriptionText
            End Get
            Set(ByVal value As String)
                ' Stores an empty string in place of Nothing, so RunDialog always passes a string
                ' as lpszTitle.
                Me.m_DescriptionText = If(value Is Nothing, String.Empty, value)
            End Set
        End Property

#End Region

    End Class

#End Region

End Class
