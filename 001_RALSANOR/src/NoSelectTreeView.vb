' Owner-draws a tree in which each row shows the node text plus a right-aligned info column. That
' column holds a frequency, tone, talkgroup, LCN or column heading, picked from the comma- or
' tab-separated string in the node's Tag or its ancestors' Tags. Several such trees can be linked
' into a full mesh through AddLinkedTreeView. When ScrollSync is on, vertical scroll and wheel
' messages on one tree are copied to the others so their rows stay aligned. Layout relies on a
' cached flag for the vertical scroll bar, which is refreshed on expand, collapse and resize.
Option Compare Text

Imports ProScan.Helper
Imports System.Drawing.Drawing2D

#Region "No Select TreeView"
Public Class NoSelectTreeView
    Inherits DMTreeView
    ''' <summary>
    ''' Held as Object so linked views can be DropDownTreeView or NoSelectTreeView, with their
    ''' AddLinkedTreeView, Handle and RecieveWndProc members reached by late binding.
    ''' </summary>
    Private _linkedTreeViews As New List(Of Object)
    Private _ScrollSync As Boolean
    Private _VScrollBarPresent As Boolean
    ''' <summary>
    ''' Read once from the system metric when the control is constructed, and taken off the right
    ''' edge while _VScrollBarPresent is set.
    ''' </summary>
    Private _VScrollBarWidth As Integer = SystemInformation.VerticalScrollBarWidth
    Private _DuplicateColor As Color

    Const WM_LBUTTONDBLCLK As Integer = &H203
    Const WM_VSCROLL As Integer = &H115
    Const WM_MOUSEWHEEL As Integer = &H20A
    Const WS_HSCROLL As Integer = &H100000
    Const WS_VSCROLL As Integer = &H200000
    Const TVS_NOHSCROLL As Int32 = &H8000
    Const SB_VERT As Integer = 1
    Const GWL_STYLE As Integer = -16

    ''' <summary>
    ''' Builds a full mesh. Trace: A already has B, then A.AddLinkedTreeView(C) runs. A stores C,
    ''' and C stores A, whose call back into A stops at Contains. A's loop then asks B to add C,
    ''' which links B and C both ways. A repeated call returns at the Contains check.
    ''' </summary>
    Public Sub AddLinkedTreeView(treeView As Object)
        ' ensure reciprocal linking without recursion
        If Not _linkedTreeViews.Contains(treeView) Then
            _linkedTreeViews.Add(treeView)
            treeView.AddLinkedTreeView(Me)

            ' add linked tree views to the rest of the tree views
            Dim count = _linkedTreeViews.Count() - 1
            For i = 0 To count
                Dim tv = _linkedTreeViews(i)
                If tv IsNot treeView Then
                    tv.AddLinkedTreeView(treeView)
                End If
            Next
        End If
    End Sub

    Private Sub SetScrollPositions(source, dest)
        ' Copies the vertical thumb position, and the final True asks for the destination bar to
        ' be redrawn.
        Dim scrollPos = Native.GetScrollPos(source.Handle, SB_VERT)
        Native.SetScrollPos(dest.Handle, SB_VERT, scrollPos, True)
    End Sub

    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams
            ' TVS_NOHSCROLL keeps the native tree from showing a horizontal bar, so rows are laid
            ' out against the control width instead of scrolling sideways.
            If (cp.Style Or WS_HSCROLL) <> 0 Then
                cp.Style = cp.Style Or TVS_NOHSCROLL
            End If
            Return cp
        End Get
    End Property

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        ' Base handling runs first so this view has already scrolled before its position is copied
        ' to the others.
        MyBase.WndProc(m)
        If ScrollSync Then
            If m.Msg = WM_VSCROLL OrElse m.Msg = WM_MOUSEWHEEL Then
                For Each treeView In _linkedTreeViews
                    ' Meeting this control in its own list ends the loop, so views listed after it
                    ' are not updated.
                    If TypeOf treeView Is DropDownTreeView AndAlso CType(treeView, DropDownTreeView) Is Me Then
                        Exit For
                    ElseIf TypeOf treeView Is NoSelectTreeView AndAlso CType(treeView, NoSelectTreeView) Is Me Then
                        Exit For
                    Else
                        If TypeOf treeView Is DropDownTreeView Then
                            ' The position is set first, then a copy of the message, addressed to
                            ' the linked view's handle, goes through that view's RecieveWndProc.
                            ' On a NoSelectTreeView that runs the base WndProc and skips this
                            ' override, so a forwarded scroll is not forwarded again and views do
                            ' not bounce messages back and forth.
                            SetScrollPositions(Me, treeView)
                            Dim msg As New Message
                            msg.HWnd = treeView.Handle
                            msg.LParam = m.LParam
                            msg.Msg = m.Msg
                            msg.Result = m.Result
                            msg.WParam = m.WParam
                            treeView.RecieveWndProc(msg)
                        End If
                        If TypeOf treeView Is NoSelectTreeView Then
                            SetScrollPositions(Me, treeView)
                            Dim msg As New Message
                            msg.HWnd = treeView.Handle
                            msg.LParam = m.LParam
                            msg.Msg = m.Msg
                            msg.Result = m.Result
                            msg.WParam = m.WParam
                            treeView.RecieveWndProc(msg)
                        End If
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Entry point for messages forwarded by a linked view; it bypasses the sync logic in WndProc.
    ''' </summary>
    Public Sub RecieveWndProc(ByRef m As System.Windows.Forms.Message)
        MyBase.WndProc(m)
    End Sub

    Protected Overrides Sub DefWndProc(ByRef m As System.Windows.Forms.Message)
        Select Case m.Msg
            ' The double-click never reaches the default window procedure, so the native control
            ' does not act on it; every other message passes through.
            Case WM_LBUTTONDBLCLK
                Exit Sub
        End Select
        MyBase.DefWndProc(m)
    End Sub

    Private Sub NoSelectTreeView_DrawNode(sender As Object, e As System.Windows.Forms.DrawTreeNodeEventArgs) Handles Me.DrawNode
        ' Nodes that are off screen or have no Tag get nothing drawn by this handler.
        If Not e.Node.IsVisible Then Exit Sub
        If e.Node.Tag Is Nothing Then Exit Sub
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        ' One brush is reused throughout: BackColor for the row fill, DuplicateColor for the
        ' highlight, then ForeColor for the text. The fill starts a pixel above the row and is a
        ' pixel taller.
        Using backBrush As New SolidBrush(ForeColor)
            backBrush.Color = BackColor
            e.Graphics.FillRectangle(backBrush, New Rectangle(e.Bounds.X, e.Bounds.Y - 1, Me.Width - e.Bounds.X, e.Node.Bounds.Height + 1))
            Dim DMInfo As String = String.Empty
            ' Tags come comma-separated (GIN, SIF, CIN, TFQ, TIN) or tab-separated (C-Group,
            ' T-Group, Site, C-Freq, T-Freq, TGID), and splitting on both serves either. Option
            ' Compare Text makes the type tests below case-insensitive. A tag with too few fields
            ' for its type raises an index error; for example, a C-Freq tag needs at least eight
            ' fields.
            Dim NodeParts = e.Node.Tag.ToString.Split(New String() {",", vbTab}, StringSplitOptions.None)
            ' Fallback when no type matches. The widths below measure a fixed sample string, so
            ' the column has the same width on every row of a type whatever its actual value.
            Dim DMInfoWidth As Integer = 6

            ' AndAlso means only GIN tags need a third field.
            If NodeParts(0) = "GIN" AndAlso NodeParts(2) = "C" Then
                DMInfo = "Freqs"
                DMInfoWidth = e.Graphics.MeasureString("858.08125 CTCSS 156.7", Font).Width
            ElseIf NodeParts(0) = "GIN" AndAlso NodeParts(2) = "T" Then
                DMInfo = "TGIDs"
                DMInfoWidth = e.Graphics.MeasureString("1234567890", Font).Width
            ElseIf NodeParts(0) = "SIF" Then
                If e.Node.Parent IsNot Nothing Then
                    ' The system type sits in field 2 of the parent's comma-separated tag, and
                    ' only the listed types get an LCNs heading.
                    Dim SysAttrib = e.Node.Parent.Tag.ToString.Split(New Char() {","c})
                    Select Case SysAttrib(2)
                        Case "EDC", "LTR", "EDW", "EDN", "TRBO", "NXDN"
                            DMInfo = "LCNs"
                            DMInfoWidth = e.Graphics.MeasureString("LCNs", Font).Width
                    End Select
                End If
            ElseIf NodeParts(0) = "CIN" Then
                DMInfo = General.FormatFreq(NodeParts(3)) + " " + FrmRRDBChanges_B_C.ConvertToneConventionalFrequencies_B(NodeParts)
                DMInfoWidth = e.Graphics.MeasureString("858.08125 CTCSS 156.7", Font).Width
            ElseIf NodeParts(0) = "TFQ" Then
                If e.Node.Parent IsNot Nothing AndAlso e.Node.Parent.Parent IsNot Nothing Then
                    Dim SysAttrib = e.Node.Parent.Parent.Tag.ToString.Split(New Char() {","c})
                    Select Case SysAttrib(2)
                        Case "EDC", "LTR", "EDW", "EDN", "TRBO", "NXDN"
                            Dim LCN As String = NodeParts(3).Trim
                            If LCN <> String.Empty Then
                                ' Pads to two digits: 7 becomes 07, 12 stays 12, and a blank LCN
                                ' stays blank.
                                LCN = LCN.PadLeft(2, "0"c)
                            End If
                            DMInfo = LCN
                            DMInfoWidth = e.Graphics.MeasureString("LCNs", Font).Width
                    End Select
                End If
            ElseIf NodeParts(0) = "TIN" Then
                DMInfo = NodeParts(3)
                DMInfoWidth = e.Graphics.MeasureString("1234567890", Font).Width
            ElseIf NodeParts(0) = "C-Group" Then
                DMInfo = "Freqs"
                DMInfoWidth = e.Graphics.MeasureString("858.081250 CTCSS 156.7", Font).Width
            ElseIf NodeParts(0) = "T-Group" Then
                DMInfo = "TGIDs"
                DMInfoWidth = e.Graphics.MeasureString("1234567890", Font).Width
            ElseIf NodeParts(0) = "Site" Then
                If e.Node.Parent IsNot Nothing Then
                    ' Tab-format parents keep the system type in field 6.
                    Dim SysAttrib = e.Node.Parent.Tag.ToString.Split(New Char() {vbTab})
                    Select Case SysAttrib(6)
                        Case "MotoTrbo", "Edacs", "Ltr", "Nxdn"
                            DMInfo = "LCNs"
                            DMInfoWidth = e.Graphics.MeasureString("LCNs", Font).Width
                    End Select
                End If
            ElseIf NodeParts(0) = "C-Freq" Then
                DMInfo = General.FormatFreq1_C(NodeParts(5)) + " " + FrmRRDBChanges_B_C.ConvertToneConventionalFrequencies_C(NodeParts(7))
                DMInfoWidth = e.Graphics.MeasureString("858.081250 CTCSS 156.7", Font).Width
            ElseIf NodeParts(0) = "T-Freq" Then
                If e.Node.Parent IsNot Nothing AndAlso e.Node.Parent.Parent IsNot Nothing Then
                    Dim SysAttrib = e.Node.Parent.Parent.Tag.ToString.Split(New Char() {vbTab})
                    Select Case SysAttrib(6)
                        Case "MotoTrbo", "Edacs", "Ltr", "Nxdn"
                            ' Same two-digit padding as the TFQ case, but read from field 6 of the
                            ' tab format.
                            Dim LCN As String = NodeParts(6).Trim
                            If LCN <> String.Empty Then
                                LCN = LCN.PadLeft(2, "0"c)
                            End If
                            DMInfo = LCN
                            DMInfoWidth = e.Graphics.MeasureString("LCNs", Font).Width
                    End Select
                End If
            ElseIf NodeParts(0) = "TGID" Then
                DMInfo = NodeParts(5)
                DMInfoWidth = e.Graphics.MeasureString("1234567890", Font).Width
            End If

            Dim vScrollBarAdjust As Integer = 0
            ' Uses the flag from the last GetScrollBarPresent call, so the column sits left of the
            ' vertical bar whenever one is shown.
            If _VScrollBarPresent Then vScrollBarAdjust += _VScrollBarWidth

            ' Duplicate rows get a highlight that stops 4 px short of the right edge, or of the
            ' bar when it is shown.
            If e.Node.ImageKey.StartsWith("DUPLICATE") Then
                backBrush.Color = _DuplicateColor
                e.Graphics.FillRectangle(backBrush, New Rectangle(e.Bounds.X, e.Bounds.Y + 1, Me.Width - e.Bounds.X - 4 - vScrollBarAdjust, e.Bounds.Height - 1))
            End If
            backBrush.Color = ForeColor
            ' Example: Width 300, X 40, DMInfoWidth 120, scroll bar 17 gives a 119 px name box
            ' ending at x 159, 4 px before where the column starts.
            e.Graphics.DrawString(e.Node.Text, Font, backBrush, New Drawing.Rectangle(e.Bounds.X, e.Bounds.Y + 1, Me.Width - e.Bounds.X - DMInfoWidth - vScrollBarAdjust - 4, e.Bounds.Height - 1))
            If DMInfo <> String.Empty Then
                ' Only the left edge is given and nothing clips the text; with Width 300,
                ' DMInfoWidth 120 and no scroll bar the info starts at x 180.
                e.Graphics.DrawString(DMInfo, Font, backBrush, Width - DMInfoWidth - vScrollBarAdjust, e.Bounds.Y + 1)
            End If
        End Using
    End Sub

    Public Property DuplicateColor() As Color
        Get
            Return _DuplicateColor
        End Get
        Set(ByVal value As Color)
            _DuplicateColor = value
        End Set
    End Property

    Private Sub GetScrollBarPresent()
        Dim vScrollBarVisible As Boolean
        ' WS_VSCROLL is set in the window style while the native vertical bar is visible.
        Dim windowStyle As Integer = Native.GetWindowLong(Handle, GWL_STYLE)

        If (windowStyle And WS_VSCROLL) > 0 Then
            vScrollBarVisible = True
        Else : vScrollBarVisible = False
        End If
        _VScrollBarPresent = vScrollBarVisible
    End Sub

    Private Sub NoSelectTreeView_AfterExpand(sender As Object, e As TreeViewEventArgs) Handles Me.AfterExpand
        ' Expanding or collapsing changes the row count and can show or hide the bar; Invalidate
        ' repaints every row so the info column moves with it.
        GetScrollBarPresent()
        Invalidate()
    End Sub

    Private Sub DropDownTreeView_AfterCollapse(sender As Object, e As System.Windows.Forms.TreeViewEventArgs) Handles Me.AfterCollapse
        GetScrollBarPresent()
        Invalidate()
    End Sub

    Private Sub NoSelectTreeView_Resize(sender As System.Object, e As System.EventArgs) Handles Me.Resize
        ' Resizing can change whether rows overflow, so the flag is refreshed here too.
        GetScrollBarPresent()
    End Sub

    ''' <summary>
    ''' Off by default, so WndProc forwards nothing until it is set; only the view receiving the
    ''' scroll message needs it on.
    ''' </summary>
    Public Property ScrollSync() As Boolean
        Get
            Return _ScrollSync
        End Get
        Set(ByVal value As Boolean)
            _ScrollSync = value
        End Set
    End Property

End Class
#End Region
