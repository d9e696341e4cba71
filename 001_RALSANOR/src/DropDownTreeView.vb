' Draws a tree whose nodes carry comparison results: an action combo on each Missing or Different
' node, a View button on Different nodes and a web-page button on top-level nodes, all laid out
' leftward from the control's right edge. Painting records offsets and button rectangles in
' fields, and the mouse handlers reuse them for hit testing, so hits match what was last painted.
' A press only marks a button Pressed; its action runs on the following node click and is
' cancelled if the pointer leaves first. Linked trees follow this tree's vertical scrolling when
' ScrollSync is on.
Option Compare Text

Imports System.Drawing.Drawing2D

''' <summary>
''' Option Compare Text makes every string comparison here case-insensitive, including the
''' _ButtonType checks and the RR code match.
''' </summary>
Public Class DropDownTreeView
    Inherits DMTreeView

    ''' <summary>
    ''' Width of the drawn action box and of the mouse hit range; the shown combo itself is set 65
    ''' wide.
    ''' </summary>
    Private Const COMBO_WIDTH As Integer = 64

    Private Const WM_LBUTTONDBLCLK As Integer = &H203
    Private Const WM_VSCROLL As Integer = &H115
    Private Const WM_MOUSEWHEEL As Integer = &H20A
    Private Const WS_HSCROLL As Integer = &H100000
    Private Const WS_VSCROLL As Integer = &H200000
    Private Const TVS_NOHSCROLL As Int32 = &H8000
    Private Const SB_VERT As Integer = 1
    Private Const GWL_STYLE As Integer = -16

    ''' <summary>
    ''' Distance from the right edge to the action box, set while painting: 70, plus the scroll bar
    ''' width when the bar shows. OnMouseDown tests clicks against it.
    ''' </summary>
    Private _ComboOffset As Integer
    Private _ViewButtonOffset As Integer
    Private _VScrollBarPresent As Boolean
    ''' <summary>
    ''' _ViewButtonRect and _RRButtonRect hold X and size with Y = 0; each hit test shifts them down
    ''' by the node's Bounds.Y.
    ''' </summary>
    Private _ViewButtonRect As Rectangle
    Private _RRButtonRect As Rectangle
    ''' <summary>
    ''' The RR button sits farther left on non-Regular nodes because of the action box, so its
    ''' rectangle is kept per NodeType and chosen by the pressed node's type.
    ''' </summary>
    Private _RRButtonRects As Dictionary(Of DropDownTreeNode.NodeType, Rectangle) = New Dictionary(Of DropDownTreeNode.NodeType, Rectangle)()

    Private _ComboNode As DropDownTreeNode = Nothing
    Private _ButtonNode As DropDownTreeNode = Nothing

    ''' <summary>
    ''' Members are called late bound through Object, so each must expose AddLinkedTreeView, Handle
    ''' and RecieveWndProc.
    ''' </summary>
    Private _LinkedTreeViews As List(Of Object) = New List(Of Object)()

    Private _ScrollSync As Boolean

    ''' <summary>
    ''' Holds "view" or "rr", the button hit by the last press, so its rectangle can be rebuilt on
    ''' release, cancel and reset.
    ''' </summary>
    Private _ButtonType As String

    Private _VScrollBarWidth As Integer = SystemInformation.VerticalScrollBarWidth

    Private _MissingPSColor As Color
    Private _MissingRRDBColor As Color
    Private _DifferentColor As Color

    Public Event ShowDifferencesBox(ByVal Header As String, ByVal Contents As String, ByVal ImageKey As String)

    ''' <summary>
    ''' Links are made mutual and spread to the whole group. This tree records the new one, and the
    ''' new one records this tree; its call back here stops at the Contains check. Every tree
    ''' already linked is then told to link to it. Example: with A linked to B,
    ''' A.AddLinkedTreeView(C) leaves A, B and C each holding the other two.
    ''' </summary>
    Public Sub AddLinkedTreeView(ByVal treeView As Object)

        ' the treeView may be my class or NoSelectTreeView

        If Not _LinkedTreeViews.Contains(treeView) Then
            _LinkedTreeViews.Add(treeView)

            treeView.AddLinkedTreeView(Me)

            For i As Integer = 0 To _LinkedTreeViews.Count - 1
                Dim tree As Object = _LinkedTreeViews(i)

                If tree IsNot treeView Then
                    tree.AddLinkedTreeView(treeView)
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Copies only the vertical scroll bar position through the Win32 GetScrollPos and SetScrollPos
    ''' calls; the content moves when WndProc replays the scroll message on the destination.
    ''' </summary>
    Private Sub SetScrollPositions(ByVal source As Object, ByVal dest As Object)
        Dim sp As Integer = GetScrollPos(source.Handle, SB_VERT)

        SetScrollPos(dest.Handle, SB_VERT, sp, True)
    End Sub

    ''' <summary>
    ''' Adds TVS_NOHSCROLL to the base creation parameters so the native tree shows no horizontal
    ''' scroll bar.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams As CreateParams
        Get
            Dim cp As CreateParams = MyBase.CreateParams

            ' always turn this off for our custom version of DropDownTreeview
            If (cp.Style Or WS_HSCROLL) Then
                cp.Style = cp.Style Or TVS_NOHSCROLL
            End If

            Return cp
        End Get
    End Property

    ''' <summary>
    ''' The base handles the message first. Only then, for vertical scroll and wheel messages while
    ''' ScrollSync is on, each linked tree gets the same bar position and a copy of the message.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        MyBase.WndProc(m)

        If _ScrollSync Then
            ' is this a scroll messages?
            If m.Msg = WM_VSCROLL OrElse m.Msg = WM_MOUSEWHEEL Then
                ' yes, scroll the linked trees to the same position

                For Each item As Object In _LinkedTreeViews
                    ' The loop stops altogether if it reaches this tree itself in the list.
                    If TypeOf item Is DropDownTreeView AndAlso CType(item, DropDownTreeView) Is Me Then
                        Exit Sub
                    End If

                    If TypeOf item Is NoSelectTreeView AndAlso CType(item, NoSelectTreeView) Is Me Then
                        Exit Sub
                    End If

                    If TypeOf item Is DropDownTreeView Then
                        Dim treeView As DropDownTreeView = CType(item, DropDownTreeView)
                        SetScrollPositions(Me, treeView)
                        ' The copy is readdressed to the linked tree's handle so that tree's base
                        ' procedure acts on its own window.
                        Dim m2 As Message = New Message() With {.HWnd = treeView.Handle, .LParam = m.LParam,
                            .Msg = m.Msg, .Result = m.Result, .WParam = m.WParam}
                        treeView.RecieveWndProc(m2)
                    End If

                    If TypeOf item Is NoSelectTreeView Then
                        Dim treeView As NoSelectTreeView = CType(item, NoSelectTreeView)
                        SetScrollPositions(Me, treeView)
                        Dim m2 As Message = New Message() With {.HWnd = treeView.Handle, .LParam = m.LParam,
                            .Msg = m.Msg, .Result = m.Result, .WParam = m.WParam}
                        treeView.RecieveWndProc(m2)
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Entry point for forwarded messages; it bypasses this class's WndProc override, so a
    ''' receiving DropDownTreeView forwards nothing further and linked trees cannot bounce the
    ''' message back and forth.
    ''' </summary>
    Public Sub RecieveWndProc(ByRef m As System.Windows.Forms.Message)
        MyBase.WndProc(m)
    End Sub

    ''' <summary>
    ''' Left double-clicks are dropped before default processing, so a quick second click on a box
    ''' or button gets no native double-click handling; every other message passes through.
    ''' </summary>
    Protected Overrides Sub DefWndProc(ByRef m As System.Windows.Forms.Message)
        Select Case m.Msg
            Case WM_LBUTTONDBLCLK
                Exit Sub
            Case Else
                MyBase.DefWndProc(m)
        End Select
    End Sub

    ''' <summary>
    ''' Skips nodes that are not visible or have no Tag, and casts the rest to DropDownTreeNode. It
    ''' clears the row, then places boxes right to left: the action box, the View button (Different
    ''' only) and the RR button (level 0 only). ttoffset2 tracks the width used at the right so the
    ''' fill and text stop before the boxes.
    ''' </summary>
    Private Sub DropDownTreeView_DrawNode(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawTreeNodeEventArgs) Handles Me.DrawNode
        If e.Node.IsVisible = False Then
            Exit Sub
        End If

        If e.Node.Tag Is Nothing Then
            Exit Sub
        End If

        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias

        Using br As SolidBrush = New SolidBrush(Me.ForeColor)
            br.Color = Me.BackColor
            ' Clears from the node's X to the control's right edge, starting one pixel above the
            ' row, so earlier boxes and text do not show through.
            e.Graphics.FillRectangle(br, New Rectangle(e.Bounds.X, e.Bounds.Y - 1, Me.Width - e.Bounds.X, e.Node.Bounds.Height + 1))

            Dim node As DropDownTreeNode = CType(e.Node, DropDownTreeNode)
            Using pn As Pen = New Pen(Color.FromArgb(175, 175, 255))
                Dim ttoffset2 As Integer = 2
                Dim fnts As Color
                If Main.IsDarkMode Then
                    fnts = DMColors.Button_Lable_Highlight

                Else
                    fnts = Color.Blue
                End If


                If _VScrollBarPresent Then
                    ' ttoffset2 is the space reserved on the right; it starts at 2 and grows with
                    ' each box drawn.
                    ttoffset2 += _VScrollBarWidth
                End If

                ' NodeType.Regular is 0, so only Missing and Different nodes get an action box.
                If node.Type <> 0 Then
                    _ComboOffset = 70

                    If _VScrollBarPresent Then
                        _ComboOffset += _VScrollBarWidth
                    End If

                    ' Example: with a 17-pixel scroll bar, _ComboOffset is 87, so the box spans
                    ' Width-87 to Width-23 and the current Action name is written inside it.
                    DrawRoundedRectangle(e.Graphics, pn, e.Bounds, _ComboOffset, COMBO_WIDTH, False)

                    br.Color = fnts
                    e.Graphics.DrawString(node.Action.ToString(), Me.Font, br, Me.Width - _ComboOffset + 2, e.Bounds.Y + 1)

                    ttoffset2 = _ComboOffset

                    Dim width1 As Integer = (CInt(e.Graphics.MeasureString("View", Me.Font).Width + 4))

                    ' The View button ends 4 pixels left of the action box: if "View" measures 30,
                    ' width1 is 34 and the button runs from Width-108 to Width-74 without a scroll
                    ' bar.
                    _ViewButtonOffset = width1 + _ComboOffset + 4

                    If node.Type = DropDownTreeNode.NodeType.Different Then
                        If node.ButtonState = DropDownTreeNode.PushButtonState.Normal Then
                            DrawRoundedRectangle(e.Graphics, pn, e.Bounds, _ViewButtonOffset, width1, False)

                        ElseIf node.ButtonState = DropDownTreeNode.PushButtonState.Pressed Then
                            DrawRoundedRectangle(e.Graphics, pn, e.Bounds, _ViewButtonOffset, width1, True)
                        End If

                        e.Graphics.DrawString("View", Me.Font, br, Me.Width - _ViewButtonOffset + 2, e.Bounds.Y + 1)

                        _ViewButtonRect = New Rectangle(Me.Width - _ViewButtonOffset, 0, width1 + 1, e.Bounds.Height)

                        ttoffset2 = _ViewButtonOffset
                    End If
                End If

                If e.Node.Level = 0 Then
                    Dim width1 As Integer = (CInt(e.Graphics.MeasureString("RR Web Page", Me.Font).Width + 4))
                    Dim offset180 As Integer = width1 + 4

                    ' The RR button goes left of whatever is already drawn: offset180 = text width
                    ' + 4 + 4 + ttoffset2, so on a Regular top-level node with no scroll bar it
                    ' adds 2.
                    offset180 += ttoffset2

                    If node.ButtonState = DropDownTreeNode.PushButtonState.Normal Then
                        DrawRoundedRectangle(e.Graphics, pn, e.Bounds, offset180, width1, False)

                    ElseIf node.ButtonState = DropDownTreeNode.PushButtonState.Pressed Then
                        DrawRoundedRectangle(e.Graphics, pn, e.Bounds, offset180, width1, True)
                    End If

                    ' A Tag line starting with RR=3 grays the button text, and OnMouseDown accepts
                    ' no press on such nodes.
                    If node.Tag.ToString.Contains(vbCrLf & "RR=3") Then
                        If Not Main.IsDarkMode Then
                            br.Color = SystemColors.ControlDark
                        Else
                            br.Color = DMColors.ControlLight
                        End If

                    Else
                        br.Color = fnts
                    End If


                    e.Graphics.DrawString("RR Web Page", Me.Font, br, Me.Width - offset180 + 2, e.Bounds.Y + 1)

                    _RRButtonRect = New Rectangle(Me.Width - offset180, 0, width1 + 1, e.Bounds.Height)
                    _RRButtonRects(node.Type) = _RRButtonRect

                    ' Adds a 4-pixel gap so the node text stops short of the RR button.
                    ttoffset2 = offset180 + 4
                End If

                br.Color = BackColor

                Select Case node.Type
                    Case DropDownTreeNode.NodeType.MissingPS
                        br.Color = _MissingPSColor
                    Case DropDownTreeNode.NodeType.MissingRRDB
                        br.Color = _MissingRRDBColor
                    Case DropDownTreeNode.NodeType.Different
                        br.Color = _DifferentColor
                End Select

                ' Fills the row with the color for its type, leaving ttoffset2 + 2 pixels clear at
                ' the right for the boxes; Regular rows keep BackColor.
                e.Graphics.FillRectangle(br, New Rectangle(e.Bounds.X, e.Bounds.Y + 1, Me.Width - e.Bounds.X - ttoffset2 - 2, e.Bounds.Height - 1))

                If node.Type = DropDownTreeNode.NodeType.MissingPS OrElse node.Type = DropDownTreeNode.NodeType.MissingRRDB Then
                    If Not Main.IsDarkMode Then
                        br.Color = ForeColor

                    Else
                        ' In dark mode, Missing rows get black text over their type fill.
                        br.Color = Color.Black
                    End If

                    ' freq node in a missing radio
                    If (Not String.IsNullOrEmpty(e.Node.ImageKey) AndAlso e.Node.ImageKey.Contains("Freq")) OrElse e.Node.ImageKey.Contains("TGID") Then
                        ' The value shown is the ImageKey text after its first dash with any Freq:
                        ' or TGID: label removed. For example, "x-TGID: 100" shows 100,
                        ' right-aligned just left of the action box. Its width is added to
                        ' ttoffset2 so the node text does not run into it.
                        Dim idx As Integer = e.Node.ImageKey.IndexOf("-")
                        If idx > -1 Then
                            Dim s As String = e.Node.ImageKey.Substring(idx + 1)
                            s = s.Replace("Freq:", String.Empty).Replace("TGID:", String.Empty).Trim()

                            Dim sw As Integer = CInt(e.Graphics.MeasureString(s, Me.Font).Width)

                            e.Graphics.DrawString(s, Me.Font, br, Me.Width - _ComboOffset - sw, e.Bounds.Y + 1)

                            ttoffset2 += sw
                        End If
                    End If
                Else
                    br.Color = ForeColor
                End If

                ' The node text is clipped to a rectangle that ends at the reserved right-side
                ' space.
                e.Graphics.DrawString(e.Node.Text, Me.Font, br, New Rectangle(e.Bounds.X, e.Bounds.Y + 1, Me.Width - e.Bounds.X - ttoffset2 + 4, e.Bounds.Height - 1))
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Outlines a box Width1 wide, starting Offset pixels left of the control's right edge and
    ''' inset 1 pixel from the row's top and bottom, with 2-pixel diagonal corners built from eight
    ''' lines. Shaded gives the pressed look: a light blue fill with a blue outline instead of the
    ''' given pen.
    ''' </summary>
    Private Sub DrawRoundedRectangle(ByVal g As Graphics, ByVal p As Pen, ByVal Bounds As Rectangle, ByVal Offset As Integer, ByVal Width1 As Integer, ByVal Shaded As Boolean)
        Using gp As GraphicsPath = New GraphicsPath()
            gp.AddLine(Me.Width - Offset, Bounds.Bottom - 3, Me.Width - Offset, Bounds.Y + 3)
            gp.AddLine(Me.Width - Offset, Bounds.Y + 3, Me.Width - Offset + 2, Bounds.Y + 1)
            gp.AddLine(Me.Width - Offset + 2, Bounds.Y + 1, Me.Width - Offset + Width1 - 2, Bounds.Y + 1)
            gp.AddLine(Me.Width - Offset + Width1 - 2, Bounds.Y + 1, Me.Width - Offset + Width1, Bounds.Y + 3)
            gp.AddLine(Me.Width - Offset + Width1, Bounds.Y + 3, Me.Width - Offset + Width1, Bounds.Bottom - 3)
            gp.AddLine(Me.Width - Offset + Width1, Bounds.Bottom - 3, Me.Width - Offset + Width1 - 2, Bounds.Bottom - 1)
            gp.AddLine(Me.Width - Offset + Width1 - 2, Bounds.Bottom - 1, Me.Width - Offset + 2, Bounds.Bottom - 1)
            gp.AddLine(Me.Width - Offset + 2, Bounds.Bottom - 1, Me.Width - Offset, Bounds.Bottom - 3)

            If Not Shaded Then
                g.DrawPath(p, gp)
            Else
                Using br As SolidBrush = New SolidBrush(Color.LightBlue)
                    g.FillPath(br, gp)
                End Using

                g.DrawPath(Pens.Blue, gp)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Clears any earlier pressed button, then tests two hits at the pointer. The action box places
    ''' the node's combo over itself and opens it; a View or RR button is only marked Pressed here.
    ''' On Error Resume Next skips each failing statement without ending the handler.
    ''' </summary>
    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)

        ' just cover all of this in case there is some sort of control nesting problem with the combo box
        On Error Resume Next

        ButtonShowsNormal()

        _ComboNode = TryCast(Me.GetNodeAt(e.Location), DropDownTreeNode)

        If Not _ComboNode Is Nothing Then
            ' Uses the _ComboOffset left by the last paint together with COMBO_WIDTH.
            If e.X >= Me.Width - _ComboOffset AndAlso e.X <= Me.Width - _ComboOffset + COMBO_WIDTH Then
                ' Regular nodes have no items, so no combo opens for them.
                If _ComboNode.ComboBox.Items.Count > 0 Then
                    Me.Controls.Add(_ComboNode.ComboBox)

                    ' Setting Text to the current Action selects the matching item; if nothing
                    ' matches, the first item is taken.
                    _ComboNode.ComboBox.Text = _ComboNode.Action.ToString()

                    If _ComboNode.ComboBox.SelectedIndex = -1 Then
                        _ComboNode.ComboBox.SelectedIndex = 0
                    End If

                    _ComboNode.ComboBox.SetBounds(Me.Width - _ComboOffset, _ComboNode.Bounds.Y - 2, 65, _ComboNode.Bounds.Height)
                    ' Handlers are attached on each open and removed in HideComboBox, which either
                    ' event calls once a choice is made or the list closes.
                    AddHandler _ComboNode.ComboBox.SelectedValueChanged, AddressOf ComboBox_SelectedValueChanged
                    AddHandler _ComboNode.ComboBox.DropDownClosed, AddressOf ComboBox_DropDownClosed
                    _ComboNode.ComboBox.Show()
                    _ComboNode.ComboBox.DroppedDown = True
                End If
            End If

        End If

        _ButtonNode = TryCast(Me.GetNodeAt(e.Location), DropDownTreeNode)

        ' _ButtonNode is reassigned on every press, even when no button is hit, and the later
        ' handlers act on it.
        If Not _ButtonNode Is Nothing AndAlso Not _ButtonNode.Tag.ToString.Contains(vbCrLf & "RR=3") Then

            ' Both button rectangles are moved from Y = 0 down to this node's row before the point
            ' is tested.
            Dim viewR = New Rectangle(New Point(0, _ButtonNode.Bounds.Y) + New Size(_ViewButtonRect.Location), _ViewButtonRect.Size)
            If _RRButtonRects.ContainsKey(_ButtonNode.Type) Then
                _RRButtonRect = _RRButtonRects(_ButtonNode.Type)
            End If
            Dim RRR = New Rectangle(New Point(0, _ButtonNode.Bounds.Y) + New Size(_RRButtonRect.Location), _RRButtonRect.Size)

            ' View is tested first and only on Different nodes; the RR button only on level-0
            ' nodes.
            If _ButtonNode.Type = DropDownTreeNode.NodeType.Different AndAlso viewR.Contains(e.Location) Then
                _ButtonNode.ButtonState = DropDownTreeNode.PushButtonState.Pressed
                _ButtonType = "view"
                Me.Invalidate(viewR)

            ElseIf _ButtonNode.Level = 0 AndAlso RRR.Contains(e.Location) Then
                _ButtonNode.ButtonState = DropDownTreeNode.PushButtonState.Pressed
                _ButtonType = "rr"
                Me.Invalidate(RRR)
            End If
        End If

        MyBase.OnMouseDown(e)
    End Sub

    ''' <summary>
    ''' Completes a press. If the clicked node's button is still Pressed (the pointer never left
    ''' it), it is reset to Normal, the action named by _ButtonType runs, and the button area is
    ''' repainted.
    ''' </summary>
    Protected Overrides Sub OnNodeMouseClick(ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs)
        Dim r As Rectangle

        If TypeOf e.Node Is DropDownTreeNode Then
            _ButtonNode = TryCast(e.Node, DropDownTreeNode)

            If Not _ButtonNode Is Nothing AndAlso _ButtonNode.ButtonState = DropDownTreeNode.PushButtonState.Pressed Then
                _ButtonNode.ButtonState = DropDownTreeNode.PushButtonState.Normal

                If _ButtonType = "view" Then
                    If _ButtonNode.Type = DropDownTreeNode.NodeType.Different AndAlso Not String.IsNullOrEmpty(_ButtonNode.ImageKey) Then
                        Const header As String = "Database Differences"

                        ' The event carries a fixed header, then that header plus the _Differences
                        ' text of FrmRRDBChanges_B_C with CRLF pairs turned into single CRs, then
                        ' the node's ImageKey from its eighth character on.
                        RaiseEvent ShowDifferencesBox(header,
                                                        (header & vbCrLf & vbCrLf & FrmRRDBChanges_B_C._Differences.ToString()).Replace(vbCrLf, vbCr),
                                                        _ButtonNode.ImageKey.Substring(7).Replace(vbCrLf, vbCr).Trim())
                    End If

                    r = New Rectangle(New Point(0, _ButtonNode.Bounds.Y) + New Size(_ViewButtonRect.Location), _ViewButtonRect.Size)

                ElseIf _ButtonType = "rr" Then
                    If _ButtonNode.Level = 0 Then
                        ' The Tag is read as CRLF-separated lines. A line like "RR=5<Tab>sid=123"
                        ' yields code RR=5 and id 123, which is appended to the web address for
                        ' that kind of record. RR=3 and unlisted codes open nothing, and a code
                        ' with no tab part is skipped.
                        Dim hdr = _ButtonNode.Tag.ToString.Split(New String() {vbCrLf}, StringSplitOptions.None)

                        For Each s As String In hdr
                            If s.StartsWith("RR=") Then
                                Dim parts = s.Split(New Char() {vbTab})
                                Select Case parts(0)
                                    Case "RR=1"
                                        If parts.Length > 1 Then
                                            WebPage("https://www.radioreference.com/db/aid/" & parts(1).Replace("aid=", String.Empty))
                                        End If
                                    Case "RR=2"
                                        If parts.Length > 1 Then
                                            WebPage("https://www.radioreference.com/db/aid/" & parts(1).Replace("aid=", String.Empty))
                                        End If
                                    Case "RR=3"
                                    Case "RR=4"
                                        If parts.Length > 1 Then
                                            WebPage("https://www.radioreference.com/db/aid/" & parts(1).Replace("aid=", String.Empty))
                                        End If
                                    Case "RR=5"
                                        If parts.Length > 1 Then
                                            WebPage("https://www.radioreference.com/db/sid/" & parts(1).Replace("sid=", String.Empty))
                                        End If
                                    Case "RR=7"
                                        If parts.Length > 1 Then
                                            WebPage("https://www.radioreference.com/db/subcat/" & parts(1).Replace("scid=", String.Empty))
                                        End If
                                End Select
                            End If
                        Next
                    End If

                    r = New Rectangle(New Point(0, _ButtonNode.Bounds.Y) + New Size(_RRButtonRect.Location), _RRButtonRect.Size)
                End If

                Me.Invalidate(r)
            End If

        End If

        MyBase.OnNodeMouseClick(e)
    End Sub

    ''' <summary>
    ''' Releases any pressed button and repaints it before the base handling.
    ''' </summary>
    Protected Overrides Sub OnNodeMouseDoubleClick(ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs)
        ButtonShowsNormal()

        MyBase.OnNodeMouseDoubleClick(e)
    End Sub

    ''' <summary>
    ''' Moving off a pressed button resets it to Normal and repaints it, so releasing elsewhere
    ''' cancels its action in OnNodeMouseClick.
    ''' </summary>
    Protected Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim r As Rectangle

        If Not _ButtonNode Is Nothing AndAlso _ButtonNode.ButtonState <> DropDownTreeNode.PushButtonState.Normal Then
            If _ButtonType = "view" Then
                r = New Rectangle(New Point(0, _ButtonNode.Bounds.Y) + New Size(_ViewButtonRect.Location), _ViewButtonRect.Size)
            ElseIf _ButtonType = "rr" Then
                r = New Rectangle(New Point(0, _ButtonNode.Bounds.Y) + New Size(_RRButtonRect.Location), _RRButtonRect.Size)
            End If

            If Not r.Contains(e.Location) Then
                _ButtonNode.ButtonState = DropDownTreeNode.PushButtonState.Normal

                Me.Invalidate(r)
            End If
        End If

        MyBase.OnMouseMove(e)
    End Sub

    ''' <summary>
    ''' Resets a pressed button to Normal and repaints its rectangle; called before each new press
    ''' and on double-click.
    ''' </summary>
    Private Sub ButtonShowsNormal()
        Dim r As Rectangle

        If Not _ButtonNode Is Nothing AndAlso _ButtonNode.ButtonState <> DropDownTreeNode.PushButtonState.Normal Then
            _ButtonNode.ButtonState = DropDownTreeNode.PushButtonState.Normal

            If _ButtonType = "view" Then
                r = New Rectangle(New Point(0, _ButtonNode.Bounds.Y) + New Size(_ViewButtonRect.Location), _ViewButtonRect.Size)
            ElseIf _ButtonType = "rr" Then
                r = New Rectangle(New Point(0, _ButtonNode.Bounds.Y) + New Size(_RRButtonRect.Location), _RRButtonRect.Size)
            End If

            Me.Invalidate(r)
        End If
    End Sub

    ''' <summary>
    ''' Both the selection change and the list closing hide the combo; the first call clears
    ''' _ComboNode, so the second does nothing.
    ''' </summary>
    Private Sub ComboBox_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        HideComboBox()
    End Sub

    Private Sub ComboBox_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs)
        HideComboBox()
    End Sub

    Protected Overrides Sub OnMouseWheel(ByVal e As System.Windows.Forms.MouseEventArgs)
        ' just hide this thing, dont update the box
        HideComboBox()

        MyBase.OnMouseWheel(e)
    End Sub

    ''' <summary>
    ''' Detaches the handlers first, so closing the list here cannot call back in. It then stores
    ''' the chosen text as the node's Action through Enum.Parse, since the item names are NodeAction
    ''' names. Finally it removes the combo from the tree and clears _ComboNode. Any exception is
    ''' discarded.
    ''' </summary>
    Private Sub HideComboBox()
        Try
            If Not _ComboNode Is Nothing Then
                RemoveHandler _ComboNode.ComboBox.SelectedValueChanged, AddressOf ComboBox_SelectedValueChanged
                RemoveHandler _ComboNode.ComboBox.DropDownClosed, AddressOf ComboBox_DropDownClosed

                If _ComboNode.ComboBox.Text <> String.Empty Then
                    _ComboNode.Action = DirectCast([Enum].Parse(GetType(DropDownTreeNode.NodeAction), _ComboNode.ComboBox.Text), DropDownTreeNode.NodeAction)
                End If

                _ComboNode.ComboBox.Hide()
                _ComboNode.ComboBox.DroppedDown = False
                Me.Controls.Remove(_ComboNode.ComboBox)
                _ComboNode = Nothing
            End If
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Escape is kept from the tree and only closes an open combo list.
    ''' </summary>
    Private Sub DropDownTreeView_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True

            If Not _ComboNode Is Nothing AndAlso Not _ComboNode.ComboBox Is Nothing Then
                _ComboNode.ComboBox.DroppedDown = False
            End If
        End If
    End Sub

    Public Property MissingPSColor As Color
        Get
            Return _MissingPSColor
        End Get
        Set(value As Color)
            _MissingPSColor = value
        End Set
    End Property

    Public Property MissingRRDBColor As Color
        Get
            Return _MissingRRDBColor
        End Get
        Set(value As Color)
            _MissingRRDBColor = value
        End Set
    End Property

    Public Property DifferentColor As Color
        Get
            Return _DifferentColor
        End Get
        Set(value As Color)
            _DifferentColor = value
        End Set
    End Property

    ''' <summary>
    ''' Reads the Win32 window style; if WS_VSCROLL is set, the vertical bar shows and DrawNode
    ''' moves all boxes left by its width.
    ''' </summary>
    Private Sub GetScrollBarPresent()
        Dim style As Integer = GetWindowLong(Me.Handle, GWL_STYLE)

        If (style And WS_VSCROLL) > 0 Then
            _VScrollBarPresent = True
        Else
            _VScrollBarPresent = False
        End If
    End Sub

    ''' <summary>
    ''' Expanding, collapsing and resizing can add or remove the vertical bar, so each rechecks it;
    ''' expand and collapse also repaint so the boxes move.
    ''' </summary>
    Private Sub NoSelectTreeView_AfterExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Me.AfterExpand
        GetScrollBarPresent()

        Me.Invalidate()
    End Sub

    Private Sub DropDownTreeView_AfterCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles Me.AfterCollapse
        GetScrollBarPresent()

        Me.Invalidate()
    End Sub

    Private Sub NoSelectTreeView_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        GetScrollBarPresent()
    End Sub

    ''' <summary>
    ''' Only this tree's own setting decides whether its scrolling is forwarded to the linked trees.
    ''' </summary>
    Public Property ScrollSync As Boolean
        Get
            Return _ScrollSync
        End Get
        Set(value As Boolean)
            _ScrollSync = value
        End Set
    End Property
End Class
