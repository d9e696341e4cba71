/*
 * Shows the Windows shell folder picker through CommonDialog and commits any folder name still
 * being edited in the tree when the user presses OK or the folder-creation button.
 * MyFolderBrowserDialog only forwards its settings and event to one InternalFolderBrowser.
 * ShowDialog reaches RunDialog, which fills a BROWSEINFO and blocks in SHBrowseForFolder while the
 * shell calls BrowseCallbackProc. On BFFM_INITIALIZED the callback preselects the initial path,
 * hides and resizes child windows, finds the tree view and buttons, and replaces their window
 * procedures. The tree-view hook sets an edit flag, and the button hooks use it on mouse-down to
 * end label editing before the click is processed. BFFM_SELCHANGED updates the selected path and
 * raises SelectedFolderChanged, which the wrapper re-raises.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Text;
using System.Threading;
using System.Windows.Forms;
using System.Runtime.InteropServices;

/// <summary>
/// MyFolderBrowserDialogクラス
/// フォルダ名編集中にOK,Make Folderボタンを押しても編集内容を確定させるFolderBrowserDialogです
/// </summary>
public class MyFolderBrowserDialog
{
    /// <summary>
    /// The single inner dialog used for this wrapper's whole life, so settings, the event and the
    /// last selected path carry over between ShowDialog calls.
    /// </summary>
    private InternalFolderBrowser m_InternalFolderBrowser = null;

    /// <summary>選択したフォルダが変更されると発生するイベント</summary>
    public event EventHandler SelectedFolderChanged;

    /// <summary>コンストラクタ</summary>
    public MyFolderBrowserDialog()
    {
        // Created here so the event hookup below has a target.
        m_InternalFolderBrowser = new InternalFolderBrowser();

        //選択したパスが変更されたとき
        m_InternalFolderBrowser.SelectedFolderChanged += new EventHandler(m_InternalFolderBrowser_SelectedFolderChanged);
    }

    /// <summary>m_InternalFolderBrowserの選択したフォルダパスが変更されたとき</summary>
    /// <param name="sender">sender</param>
    /// <param name="e">e</param>
    private void m_InternalFolderBrowser_SelectedFolderChanged(object sender, EventArgs e)
    {
        // With no subscribers nothing is raised. The sender passed on is the inner browser, not
        // this wrapper, and the EventArgs is the null the inner callback raises.
        if (SelectedFolderChanged != null)
        {
            SelectedFolderChanged(sender, e);
        }
    }

    /// <summary>フォルダ選択ダイアログを表示します</summary>
    /// <returns>OKならDialogResult.OK、キャンセルならDialogResult.Cancel</returns>
    public DialogResult ShowDialog()
    {
        // Passes a null owner on to the overload below.
        return ShowDialog(null);
    }

    /// <summary>フォルダ選択ダイアログを表示します</summary>
    /// <param name="owner">モーダルダイアログを表示するときのオーナーウィンドウのウィンドウハンドル</param>
    /// <returns>OKならDialogResult.OK、キャンセルならDialogResult.Cancel</returns>
    public DialogResult ShowDialog(IWin32Window owner)
    {
        // CommonDialog.ShowDialog calls RunDialog and maps true to DialogResult.OK and false to
        // DialogResult.Cancel.
        return m_InternalFolderBrowser.ShowDialog(owner);
    }

    /// <summary>ユーザーが選択した現在のパスを取得または設定します。</summary>
    public string SelectedPath
    {
        get
        {
            // Reads the inner selected path, which RunDialog and the selection-change callback
            // fill. The setter below does not write it.
            return m_InternalFolderBrowser.SelectedPath;
        }
        set
        {
            // Directory.Exists returns false for null, empty or missing paths, so each of these
            // falls back to the Personal special folder.
            if(!System.IO.Directory.Exists(value))
            {
                value = Environment.GetFolderPath(Environment.SpecialFolder.Personal); //存在しない場合、MyDocumentsフォルダを指定
            }
            // Stored only as the start path that BFFM_INITIALIZED selects when the dialog opens.
            m_InternalFolderBrowser.m_InitialPath = value;
        }
    }

    /// <summary>
    /// ダイアログの上にテキストとして表示される説明文を取得または設定します。</summary>
    public string Description
    {
        get
        {
            return m_InternalFolderBrowser.Description;
        }
        set
        {
            // The inner setter turns null into an empty string, and RunDialog passes the value as
            // lpszTitle.
            m_InternalFolderBrowser.Description = value;
        }
    }

    /// <summary>新しいフォルダ作成ボタンの表示/非表示をWin32API側に設定します</summary>
    public bool ShowNewFolderButton
    {
        set
        {
            // Write-only. RunDialog reads it, and false adds BIF_NONEWFOLDERBUTTON to the flags.
            m_InternalFolderBrowser.m_ShowNewFolderButton = value;
        }
    }

    /// <summary>WIN32API定義をするクラス</summary>
    private class Win32API
    {
        //コールバック指示
        [StructLayout(LayoutKind.Sequential, CharSet = CharSet.Auto)]
        [ComVisible(false)]
        public class BROWSEINFO
        {
            /// <summary>
            /// With LayoutKind.Sequential the field order must match the native BROWSEINFO layout,
            /// and CharSet.Auto decides how lpszTitle is marshalled.
            /// </summary>
            public IntPtr hwndOwner;
            public IntPtr pidlRoot;
            public IntPtr pszDisplayName;
            public string lpszTitle;
            public int ulFlags;
            public BrowseCallbackProc lpfn;
            public IntPtr lParam;
            public int iImage;
        }
        /// <summary>
        /// Signature of the shell callback. The delegate in lpfn is marshalled as a function
        /// pointer.
        /// </summary>
        public delegate int BrowseCallbackProc(IntPtr hwnd, int msg, IntPtr lParam, IntPtr lpData);

        /// <summary>
        /// The method order must match the COM vtable order of IMalloc. Only Free is used, to
        /// release the item ID list from SHBrowseForFolder.
        /// </summary>
        [ComImport, GuidAttribute("00000002-0000-0000-c000-000000000046"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown), System.Security.SuppressUnmanagedCodeSecurity]
        public interface IMalloc
        {
            IntPtr Alloc([In] int cb);
            void Free([In] IntPtr pv);
            IntPtr Realloc([In] IntPtr pv, [In] int cb);
            int GetSize([In] IntPtr pv);
            int DidAlloc([In] IntPtr pv);
            void HeapMinimize();
        }

        //コンスト
        public const int WM_COMMAND = 0x0111;
        public const int WM_USER = 0x0400;
        public const int WM_LBUTTONDOWN = 0x201;
        public const int WM_LBUTTONUP = 0x202;
        public const int GWL_WNDPROC = (-4);
        public const int BFFM_INITIALIZED = 1;
        public const int BFFM_SELCHANGED = 2;
        /// <summary>
        /// 0x0400 + 103 gives 0x0467.
        /// </summary>
        public const int BFFM_SETSELECTIONW = (WM_USER + 103);
        public const int BFFM_ENABLEOK = (WM_USER + 101);
        public const int BIF_NEWDIALOGSTYLE = 0x0040;
        public const int BIF_NONEWFOLDERBUTTON = 0x0200;
        public const int TV_FIRST = 0x1100;//TreeView用メッセージ
        /// <summary>
        /// 0x1100 + 22 gives 0x1116.
        /// </summary>
        public const int TVM_ENDEDITLABELNOW = (TV_FIRST + 22);

        //API
        [DllImport("shell32.dll", SetLastError = true, CharSet = CharSet.Auto)]
        public static extern IntPtr SHBrowseForFolder([In] BROWSEINFO lpbi);
        [DllImport("shell32.dll", SetLastError = true, CharSet = CharSet.Auto)]
        public static extern int SHGetMalloc([MarshalAs(UnmanagedType.LPArray), Out] IMalloc[] ppMalloc);
        [DllImport("shell32.dll", SetLastError = true, CharSet = CharSet.Auto)]
        public static extern bool SHGetPathFromIDList(IntPtr pidl, IntPtr pszPath);
        [DllImport("user32.dll", SetLastError = true)]
        public static extern int SendMessage(IntPtr hWnd, int msg, int wParam, int lParam);
        [DllImport("user32.dll", SetLastError = true, CharSet = CharSet.Auto)]
        public static extern int SendMessage(IntPtr hWnd, int msg, int wParam, string lParam);
        [DllImport("user32.dll", SetLastError = true, CharSet = CharSet.Auto)]
        public static extern int SendMessage(IntPtr hWnd, int msg, int wParam, StringBuilder text);
        [DllImport("user32.dll", SetLastError = true, CharSet = CharSet.Auto)]
        public static extern IntPtr FindWindow(string lpClassName, string lpWindowName);
        [DllImport("user32.dll", SetLastError = true, CharSet = CharSet.Auto)]
        public static extern IntPtr FindWindowEx(IntPtr hwndParent, IntPtr hwndChildAfter, string lpszClass, string lpszWindow);
        public static IntPtr SetWindowLong(IntPtr hWnd, int nIndex, IntPtr dwNewLong)
        {
            // A 64-bit process (IntPtr.Size 8) needs SetWindowLongPtr, which 32-bit user32 does
            // not export. Both return the previous value, here the previous window procedure.
            if (IntPtr.Size == 8) return SetWindowLongPtr64(hWnd, nIndex, dwNewLong);
            return SetWindowLong32(hWnd, nIndex, dwNewLong);
        }
        [DllImport("user32.dll", EntryPoint = "SetWindowLong", SetLastError = true)]
        private static extern IntPtr SetWindowLong32(IntPtr hWnd, int nIndex, IntPtr dwNewLong);
        [DllImport("user32.dll", EntryPoint = "SetWindowLongPtr", SetLastError = true)]
        private static extern IntPtr SetWindowLongPtr64(IntPtr hWnd, int nIndex, IntPtr dwNewLong);
        [DllImport("user32.dll", SetLastError = true)]
        public static extern IntPtr CallWindowProc(IntPtr lpPrevWndFunc, IntPtr hWnd, int Msg, IntPtr wParam, IntPtr lParam);
        [DllImport("user32.dll", SetLastError = true, CharSet = CharSet.Auto)]
        public static extern int GetWindowText(IntPtr hWnd, StringBuilder lpWindowText, int nMaxCount);
        [DllImport("user32.dll", SetLastError = true, CharSet = CharSet.Auto)]
        public static extern bool SetWindowText(IntPtr hwnd, string lpString);
        [DllImport("user32.dll", SetLastError = true, CharSet = CharSet.Auto)]
        public static extern int GetClassName(IntPtr hWnd, StringBuilder lpClassName, int nMaxCount);
        [DllImport("user32.dll", SetLastError = true)]
        public static extern bool GetWindowRect(IntPtr hWnd, out RECT lpRect);
        [DllImport("user32.dll", SetLastError = true)]
        public static extern bool SetWindowPos(IntPtr hWnd, IntPtr hWndInsertAfter, int X, int Y, int cx, int cy, int uFlags);
        /// <summary>
        /// GetWindowRect fills this in screen coordinates, and only the Right-Left and Bottom-Top
        /// differences are used.
        /// </summary>
        public struct RECT
        {
            public int Left;
            public int Top;
            public int Right;
            public int Bottom;
        }
    }

    /// <summary>フォルダ選択ダイアログ本体</summary>
    private class InternalFolderBrowser : CommonDialog
    {
        /// <summary>
        /// Set only through the wrapper's SelectedPath setter and read in BFFM_INITIALIZED.
        /// </summary>
        public string m_InitialPath;
        public bool m_ShowNewFolderButton = true;
        private string m_SelectedPath = null;
        private string m_DescriptionText = string.Empty;

        /// <summary>
        /// The previous tree-view procedure, returned by SetWindowLong; WndProcTV chains every
        /// message to it.
        /// </summary>
        private IntPtr m_oldCallbackTV; //WndProcを存在させておくための宣言

        private delegate IntPtr WindowProc(IntPtr hWnd, int Msg, IntPtr wParam, IntPtr lParam); //TreeView用
        /// <summary>
        /// Holding the delegate in a field keeps it reachable for the garbage collector while the
        /// native window calls the pointer from GetFunctionPointerForDelegate.
        /// </summary>
        private WindowProc m_newCallbackTV; //WndProcTVを登録するのに使用

        /// <summary>
        /// Found in BFFM_INITIALIZED. SendEndEdit sends TVM_ENDEDITLABELNOW to it.
        /// </summary>
        private IntPtr m_TreeView = IntPtr.Zero; //Attach用

        private IntPtr m_oldCallbackMake; //WndProcを存在させておくための宣言
        private WindowProc m_newCallbackMake; //WndProcMakeを登録するのに使用
        /// <summary>
        /// The first child of class "Button" found in BFFM_INITIALIZED, hooked with WndProcMake.
        /// </summary>
        private IntPtr m_ButtonMake = IntPtr.Zero; //Attach用

        private IntPtr m_oldCallbackOK; //WndProcを存在させておくための宣言
        private WindowProc m_newCallbackOK; //WndProcOKを登録するのに使用
        /// <summary>
        /// The child whose text is exactly "OK", hooked with WndProcOK.
        /// </summary>
        private IntPtr m_ButtonOK = IntPtr.Zero; //Attach用

        /// <summary>
        /// Set by the tree-view hook and cleared by SendEndEdit, so end-edit is sent only after an
        /// edit has been seen.
        /// </summary>
        private bool m_Editmode = false;

        /// <summary>選択したフォルダが変更されると発生するイベント</summary>
        public event EventHandler SelectedFolderChanged;

        /// <summary>IMALlockの取得</summary>
        private Win32API.IMalloc GetSHMalloc()
        {
            // SHGetMalloc fills the one-element array, and its return code is not checked.
            Win32API.IMalloc[] retval = new Win32API.IMalloc[1];
            Win32API.SHGetMalloc(retval);
            return retval[0];
        }

        /// <summary>選択パスの初期化</summary>
        public override void Reset()
        {
            m_SelectedPath = string.Empty;
        }

        /// <summary>ダイアログの実装</summary>
        protected override bool RunDialog(IntPtr hwndOwner)
        {
            // Stays false on cancel, which CommonDialog reports as Cancel.
            bool flag = false;
            // Makes sure OLE is initialized on this thread before the shell dialog runs.
            Application.OleRequired();
            IntPtr zero = IntPtr.Zero;
            try
            {
                Win32API.BROWSEINFO lpbi = new Win32API.BROWSEINFO();
                // 260 characters times the system character size; with 2-byte characters that is
                // 520 bytes.
                IntPtr pszPath = Marshal.AllocHGlobal(260 * Marshal.SystemDefaultCharSize);
                IntPtr pstrBuffer = Marshal.AllocHGlobal(260 * Marshal.SystemDefaultCharSize);
                // The BROWSEINFO keeps this delegate referenced during the blocking
                // SHBrowseForFolder call.
                Win32API.BrowseCallbackProc lpfn = new Win32API.BrowseCallbackProc(BrowseCallbackProc);
                lpbi.pidlRoot = IntPtr.Zero;
                lpbi.hwndOwner = hwndOwner;
                lpbi.pszDisplayName = pszPath;
                lpbi.lpszTitle = m_DescriptionText;
                // BIF_NEWDIALOGSTYLE selects the resizable dialog layout whose child windows the
                // callback searches.
                lpbi.ulFlags = Win32API.BIF_NEWDIALOGSTYLE;
                if (!m_ShowNewFolderButton) lpbi.ulFlags |= Win32API.BIF_NONEWFOLDERBUTTON;
                lpbi.lpfn = lpfn;
                lpbi.lParam = IntPtr.Zero;
                lpbi.iImage = 0;
                // Blocks until the dialog closes, calling BrowseCallbackProc meanwhile. It returns
                // an item ID list, or zero on cancel.
                zero = Win32API.SHBrowseForFolder(lpbi);
                string s = Marshal.PtrToStringAuto(pszPath);

                if (zero != IntPtr.Zero)
                {
                    // retrieve the path from the IDList
                    Win32API.SHGetPathFromIDList(zero, pstrBuffer);
                    // convert to string
                    m_SelectedPath = Marshal.PtrToStringAuto(pstrBuffer);
                    flag = true;
                }
                Marshal.FreeHGlobal(pstrBuffer);
                Marshal.FreeHGlobal(pszPath);
            }
            finally
            {
                // free the block of memory
                Win32API.IMalloc malloc = GetSHMalloc();
                // The ID list is allocated by the shell, so it is freed with the shell IMalloc,
                // here in finally so it also happens if an exception follows.
                if (zero != IntPtr.Zero)
                {
                    malloc.Free(zero);
                }
            }
            return flag;
        }

        /// <summary>コールバック</summary>
        private int BrowseCallbackProc(IntPtr hwnd, int msg, IntPtr lParam, IntPtr lpData)
        {
            // Returns 0 for every message.
            switch (msg)
            {
                case Win32API.BFFM_INITIALIZED:
                    //ダイアログ初期化時 イベント処理
                    if (m_InitialPath != string.Empty)
                    {
                        // A wParam of 1 tells the dialog that lParam is a path string, not an ID
                        // list.
                        Win32API.SendMessage(hwnd, Win32API.BFFM_SETSELECTIONW, 1, m_InitialPath);
                    }

                    //システムにより生成されたボタン等のハンドルを取得
                    {
                        IntPtr message_area = Win32API.FindWindowEx(hwnd, IntPtr.Zero, "static", null);
                        //上部のメーッセージエリア非表示
                        Win32API.SetWindowPos(message_area, IntPtr.Zero, 0, 0, 0, 0, 0);
                        //フォルダ選択エリア取得
                        IntPtr tmpSTR = Win32API.FindWindowEx(hwnd, IntPtr.Zero, "SHBrowseForFolder ShellNameSpace Control", null);
                        //ツリーエリア取得
                        m_TreeView = Win32API.FindWindowEx(tmpSTR, IntPtr.Zero, "SysTreeView32", null);

                        //OK、Cancel,make等ボタンはタイトルで判定するしか無いため（４６～のバージョンでは、短かくなるため不具合発生）
                        m_ButtonMake = Win32API.FindWindowEx(hwnd, IntPtr.Zero, "Button", null);

                        //親フォルダエリアを大きくする(初期値16 16 288 227)
                        Win32API.RECT pRect;
                        Win32API.GetWindowRect(tmpSTR, out pRect);
                        // Keeps the width and adds 42 pixels to the height. For example, a rect
                        // with Left 100, Right 372, Top 50 and Bottom 250 becomes 272 wide and 242
                        // high at 16,16.
                        Win32API.SetWindowPos(tmpSTR, IntPtr.Zero, 16, 16, pRect.Right - pRect.Left, pRect.Bottom - pRect.Top + 42, 0);

                        StringBuilder tx = new StringBuilder(100);
                        IntPtr fwd = IntPtr.Zero;

                        //OKボタンハンドルの取得
                        for (int cnt = 0; cnt < 100; cnt++)
                        {
                            // Passing the previous handle as child-after walks the dialog's
                            // children in order, at most 100 of them.
                            message_area = Win32API.FindWindowEx(hwnd, fwd, null, null);
                            Win32API.GetWindowText(message_area, tx, 100);
                            string buf = tx.ToString();
                            // Matches only the exact text "OK". A zero handle means the children
                            // ran out, and the walk stops without a match.
                            if (buf == "OK")
                            {
                                m_ButtonOK = message_area;
                                break;
                            }
                            else if (message_area == IntPtr.Zero)
                            {
                                break;
                            }
                            fwd = message_area;
                        }
                    }

                    // The hooks go in only after all three handles have been looked up.
                    AttachTV(m_TreeView);
                    AttachMake(m_ButtonMake);
                    AttachOK(m_ButtonOK);

                    break;

                case Win32API.BFFM_SELCHANGED:
                    //フォルダが変更された場合
                    //環境によっては、取得出来ない場合があることに注意
                    IntPtr pidlTarget = lParam;
                    // lParam is the ID list of the newly selected item.
                    if (pidlTarget != IntPtr.Zero)
                    {
                        //フォルダのパスを取得
                        IntPtr pszPath = Marshal.AllocHGlobal(260 * Marshal.SystemDefaultCharSize);
                        // False when the item has no file-system path, and OK is then disabled
                        // below.
                        bool bolRtn = Win32API.SHGetPathFromIDList(pidlTarget, pszPath);
                        m_SelectedPath = Marshal.PtrToStringAuto(pszPath);
                        Marshal.FreeHGlobal(pszPath);

                        //SelectedFolderChangedイベントを発生させる
                        if (SelectedFolderChanged != null)
                        {
                            // Raised on the dialog's thread while it is still open, so handlers
                            // run inside the modal loop.
                            SelectedFolderChanged(this, null);
                        }

                        //適切であれば OKを有効にする
                        Win32API.SendMessage(hwnd, Win32API.BFFM_ENABLEOK, 0, (bolRtn ? 1 : 0));
                    }
                    break;
            }
            return 0;
        }

        public void AttachTV(IntPtr intptr)
        {
            // Replaces the window procedure and keeps the old one, which WndProcTV forwards to.
            m_newCallbackTV = new WindowProc(WndProcTV);
            m_oldCallbackTV = Win32API.SetWindowLong(intptr, Win32API.GWL_WNDPROC, Marshal.GetFunctionPointerForDelegate(m_newCallbackTV));
        }
        public void DetachTV(IntPtr intptr)
        {
            // Restores the saved procedure and drops the delegate reference.
            if (m_newCallbackTV != null && m_oldCallbackTV != null)
            {
                Win32API.SetWindowLong(intptr, Win32API.GWL_WNDPROC, m_oldCallbackTV);
                m_newCallbackTV = null;
            }
        }
        public void AttachMake(IntPtr intptr)
        {
            m_newCallbackMake = new WindowProc(WndProcMake);
            m_oldCallbackMake = Win32API.SetWindowLong(intptr, Win32API.GWL_WNDPROC, Marshal.GetFunctionPointerForDelegate(m_newCallbackMake));
        }
        public void DetachMake(IntPtr intptr)
        {
            if (m_newCallbackMake != null && m_oldCallbackMake != null)
            {
                Win32API.SetWindowLong(intptr, Win32API.GWL_WNDPROC, m_oldCallbackMake);
                m_newCallbackMake = null;
            }
        }
        public void AttachOK(IntPtr intptr)
        {
            m_newCallbackOK = new WindowProc(WndProcOK);
            m_oldCallbackOK = Win32API.SetWindowLong(intptr, Win32API.GWL_WNDPROC, Marshal.GetFunctionPointerForDelegate(m_newCallbackOK));
        }
        public void DetachOK(IntPtr intptr)
        {
            if (m_newCallbackOK != null && m_oldCallbackOK != null)
            {
                Win32API.SetWindowLong(intptr, Win32API.GWL_WNDPROC, m_oldCallbackOK);
                m_newCallbackOK = null;
            }
        }

        /// <summary>
        /// Inspects messages and then always forwards to the previous procedure, so the tree view
        /// keeps its normal behaviour.
        /// </summary>
        private IntPtr WndProcTV(IntPtr hWnd, int Msg, IntPtr wParam, IntPtr lParam)
        {
            switch (Msg)
            {
                case Win32API.TVM_ENDEDITLABELNOW: //編集完了時
                    Debug.WriteLine("TVM_ENDEDITLABELNOW");
                    break;
                case Win32API.WM_COMMAND:
                    //フォルダ名編集状態（ShowNewFoldButton == trueでのみ感知可能 何度も感知するので１回に絞る）
                    if (wParam == (IntPtr)0x03000001)
                    {
                        m_Editmode = true;
                    }
                    break;

            }
            //処理の継続移管命令
            return Win32API.CallWindowProc(m_oldCallbackTV, hWnd, Msg, wParam, lParam);
        }
        private IntPtr WndProcMake(IntPtr hWnd, int Msg, IntPtr wParam, IntPtr lParam)
        {
            switch (Msg)
            {
                // Runs before the original procedure sees the press, so a pending label edit is
                // committed before the button acts on the click.
                case Win32API.WM_LBUTTONDOWN: //ボタンを押したタイミング
                    SendEndEdit();
                    break;
                case Win32API.WM_LBUTTONUP: //ボタンを離したタイミング
                    break;
            }
            //処理の継続移管命令
            return Win32API.CallWindowProc(m_oldCallbackMake, hWnd, Msg, wParam, lParam);
        }
        private IntPtr WndProcOK(IntPtr hWnd, int Msg, IntPtr wParam, IntPtr lParam)
        {
            switch (Msg)
            {
                // Same ordering as the folder-creation button: the edit ends before OK closes the
                // dialog with the selected path.
                case Win32API.WM_LBUTTONDOWN: //ボタンを押したタイミング
                    SendEndEdit();
                    break;
                case Win32API.WM_LBUTTONUP: //ボタンを離したタイミング
                    break;
            }
            //処理の継続移管命令
            return Win32API.CallWindowProc(m_oldCallbackOK, hWnd, Msg, wParam, lParam);
        }

        /// <summary>フォルダー編集モード終了</summary>
        private void SendEndEdit()
        {
            // Without a seen edit no message is sent, and a normal click is not delayed.
            if(m_Editmode == false) return; //editmode中じゃないなら実行しない

            int buf;
            // Up to 5 tries. A result of 1 pumps pending messages so the rename is processed,
            // waits 100 ms and stops; other results retry at once. The flag is cleared either way.
            for (int i = 0; i < 5; i++)
            {
                buf = Win32API.SendMessage(m_TreeView, Win32API.TVM_ENDEDITLABELNOW, 0, 0);
                System.Diagnostics.Debug.WriteLine("SendEndEdit=" + buf.ToString());
                if (buf == 1)
                {
                    Application.DoEvents();
                    Thread.Sleep(100);
                    break;
                }
            }
            m_Editmode = false;
        }

        /// <summary>ユーザーが選択したディレクトリの絶対パスを取得、または設定します。</summary>
        public string SelectedPath
        {
            get
            {
                return m_SelectedPath;
            }
            set
            {
                // Null is stored as an empty string.
                m_SelectedPath = value == null ? string.Empty : value;
            }
        }

        /// <summary>ダイアログボックスの上部に表示される説明テキストを取得または設定します。</summary>
        public string Description
        {
            get
            {
                return m_DescriptionText;
            }
            set
            {
                m_DescriptionText = value == null ? string.Empty : value;
            }
        }
    }
}
