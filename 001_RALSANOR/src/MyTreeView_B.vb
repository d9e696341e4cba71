' Handles DrawNode to paint a tree view whose nodes carry comma-separated tags, drawing extra
' right-aligned columns per node, and runs its own single or multi selection instead of the native
' one. The Resize handler computes column x positions for the layout chosen by CallingForm.
' DrawNode reads those positions together with each node's tag to place counts, keys and type
' labels. The mouse, key and select overrides keep the native selection at Nothing, while
' SelectNode, ToggleNode, SelectSingleNode and ClearSelectedNodes keep m_SelectedNode and
' m_SelectedNodes in step with the highlight colors and ImageIndex written onto nodes. Option
' Compare Text makes every string comparison done with = or Select Case in the class
' case-insensitive.
Option Compare Text

Public Class MyTreeView_B
    Inherits DMTreeView

    ''' <summary>
    ''' Within this class the name Form refers to this enum, not System.Windows.Forms.Form. The
    ''' value stored in CallingForm picks both the column layout in the Resize handler and how
    ''' DrawNode reads tags.
    ''' </summary>
    Enum Form As Integer
        DynamicDatabase_B = 0
        FrmImportTree_B = 1
        FrmImportRR = 2
    End Enum

    ''' <summary>
    ''' SelectNode replaces the selection with one node in SingleSelect; MultiSelect lets Ctrl
    ''' toggle single nodes and Shift extend a range from the anchor.
    ''' </summary>
    Enum TreeViewSelectionMode As Integer
        SingleSelect = 0
        MultiSelect = 1
    End Enum

    ''' <summary>
    ''' Pixels by which node fills and node text are shifted right when CheckBoxes is on; zero until
    ''' the VisibleChanged handler sets it.
    ''' </summary>
    Private _CheckBoxOffset As Integer
    ''' <summary>
    ''' Column x positions in client pixels, written by the Resize handler and read by DrawNode at
    ''' paint time; a value of 1000 parks the column at x 1000 when the tree is too narrow for it.
    ''' </summary>
    Private _PositionSystem As Integer
    Private _PositionGroup As Integer
    Private _PositionSQK As Integer
    Private _PositionGQK As Integer
    Private _PositionFreq As Integer
    Private _PositionTGID As Integer
    Private _SelectionDisable As Boolean
    Private _CallingForm As Form

    ''' <summary>
    ''' Anchor for keyboard moves and Shift ranges: the node most recently passed to ToggleNode with
    ''' True, reset to Nothing once the selection list becomes empty.
    ''' </summary>
    Private m_SelectedNode As TreeNode
    ''' <summary>
    ''' Nodes shown as selected, in the order they were added; ToggleNode checks Contains before
    ''' adding, so a node appears at most once.
    ''' </summary>
    Private m_SelectedNodes As List(Of TreeNode) = Nothing
    ''' <summary>
    ''' Public field backing TreeViewSelectMode; stays SingleSelect unless changed.
    ''' </summary>
    Public _TreeViewSelectMode As TreeViewSelectionMode = TreeViewSelectionMode.SingleSelect

    Public Sub New()
        ' The list must exist before any mouse, key or focus override runs, since they all call
        ' Contains or Count on it.
        m_SelectedNodes = New List(Of TreeNode)
        ' Starts with no native selection so that only m_SelectedNode describes what is selected.
        MyBase.SelectedNode = Nothing
    End Sub

    Private Sub MyTreeView_B_VisibleChanged(sender As Object, e As System.EventArgs) Handles Me.VisibleChanged
        ' CheckBoxes is read when visibility changes rather than in the constructor, so the offset
        ' reflects the setting in place by the time the control is shown.
        If CheckBoxes Then _CheckBoxOffset = 5
    End Sub

    ''' <summary>
    ''' Lays columns out from the right edge leftward: TGID first, then each next column to the left
    ''' of the previous one; a column gets 1000 when the width does not exceed its threshold.
    ''' Example for DynamicDatabase_B at width 400 with measured widths TGIDs 40, Freqs 38, GQK 30,
    ''' SQK 28, Group 42, System 48: TGID 355, Freq 317, GQK 287, SQK 259, Group 217, System 169. At
    ''' width 300 both Group (needs more than 308) and System (needs more than 356) get 1000.
    ''' </summary>
    Private Sub MyTreeView_B_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        Dim treeWidth As Integer = Me.Width
        Select Case _CallingForm
            Case Form.DynamicDatabase_B
                Dim MinTreeWidth_B As Integer = 170 '+ class gap
                Dim Buffer As Integer = 2
                Dim WidthTGID As Integer = System.Windows.Forms.TextRenderer.MeasureText("TGIDs", Me.Font).Width + Buffer
                Dim WidthFreq As Integer = System.Windows.Forms.TextRenderer.MeasureText("Freqs", Me.Font).Width + Buffer
                Dim WidthGQK As Integer = System.Windows.Forms.TextRenderer.MeasureText("GQK", Me.Font).Width + Buffer
                Dim WidthSQK As Integer = System.Windows.Forms.TextRenderer.MeasureText("SQK", Me.Font).Width + Buffer
                Dim WidthGroup As Integer = System.Windows.Forms.TextRenderer.MeasureText("Group", Me.Font).Width + Buffer
                Dim WidthSystem As Integer = System.Windows.Forms.TextRenderer.MeasureText("System", Me.Font).Width + Buffer
                If treeWidth > MinTreeWidth_B Then _PositionTGID = treeWidth - WidthTGID - 5 Else _PositionTGID = 1000
                If treeWidth > MinTreeWidth_B + WidthTGID Then _PositionFreq = _PositionTGID - WidthFreq Else _PositionFreq = 1000
                If treeWidth > MinTreeWidth_B + WidthFreq + WidthGQK Then _PositionGQK = _PositionFreq - WidthGQK Else _PositionGQK = 1000
                If treeWidth > MinTreeWidth_B + WidthFreq + WidthGQK + WidthSQK Then _PositionSQK = _PositionGQK - WidthSQK Else _PositionSQK = 1000
                If treeWidth > MinTreeWidth_B + WidthFreq + WidthGQK + WidthSQK + WidthGroup Then _PositionGroup = _PositionSQK - WidthGroup Else _PositionGroup = 1000
                If treeWidth > MinTreeWidth_B + WidthFreq + WidthGQK + WidthSQK + WidthGroup + WidthSystem Then _PositionSystem = _PositionGroup - WidthSystem Else _PositionSystem = 1000
            Case Form.FrmImportTree_B
                ' Both import layouts use a 220 pixel threshold and have no SQK or GQK columns, so
                ' those two positions are parked at 1000 below.
                Dim MinTreeWidth_Import As Integer = 220 '+ class gap
                Dim Buffer As Integer = 2
                Dim WidthTGID As Integer = System.Windows.Forms.TextRenderer.MeasureText("TGIDs", Me.Font).Width + Buffer
                Dim WidthFreq As Integer = System.Windows.Forms.TextRenderer.MeasureText("Freqs", Me.Font).Width + Buffer
                Dim WidthGroup As Integer = System.Windows.Forms.TextRenderer.MeasureText("Group", Me.Font).Width + Buffer
                Dim WidthSystem As Integer = System.Windows.Forms.TextRenderer.MeasureText("System", Me.Font).Width + Buffer
                If treeWidth > MinTreeWidth_Import Then _PositionTGID = treeWidth - WidthTGID - 5 Else _PositionTGID = 1000
                If treeWidth > MinTreeWidth_Import + WidthTGID Then _PositionFreq = _PositionTGID - WidthFreq Else _PositionFreq = 1000
                If treeWidth > MinTreeWidth_Import + WidthFreq + WidthGroup Then _PositionGroup = _PositionFreq - WidthGroup Else _PositionGroup = 1000
                If treeWidth > MinTreeWidth_Import + WidthFreq + WidthGroup + WidthSystem Then _PositionSystem = _PositionGroup - WidthSystem Else _PositionSystem = 1000
                _PositionGQK = 1000
                _PositionSQK = 1000
            Case Form.FrmImportRR
                Dim MinTreeWidth_Import As Integer = 220 '+ class gap
                Dim Buffer As Integer = 2
                Dim WidthTGID As Integer = System.Windows.Forms.TextRenderer.MeasureText("TGIDs", Me.Font).Width + Buffer
                Dim WidthFreq As Integer = System.Windows.Forms.TextRenderer.MeasureText("Freqs", Me.Font).Width + Buffer
                Dim WidthGroup As Integer = System.Windows.Forms.TextRenderer.MeasureText("Group", Me.Font).Width + Buffer
                Dim WidthSystem As Integer = System.Windows.Forms.TextRenderer.MeasureText("System", Me.Font).Width + Buffer
                If treeWidth > MinTreeWidth_Import Then _PositionTGID = treeWidth - WidthTGID - 5 Else _PositionTGID = 1000
                If treeWidth > MinTreeWidth_Import + WidthTGID Then _PositionFreq = _PositionTGID - WidthFreq Else _PositionFreq = 1000
                If treeWidth > MinTreeWidth_Import + WidthFreq + WidthGroup Then _PositionGroup = _PositionFreq - WidthGroup Else _PositionGroup = 1000
                If treeWidth > MinTreeWidth_Import + WidthFreq + WidthGroup + WidthSystem Then _PositionSystem = _PositionGroup - WidthSystem Else _PositionSystem = 1000
                _PositionGQK = 1000
                _PositionSQK = 1000
        End Select
        ' DrawNode reads the position fields only at paint time, so the whole control is
        ' invalidated to redraw every row with the new layout.
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Paints a row in layers: a full-width background, then the node's own back color inset by
    ''' _CheckBoxOffset, then the tag-driven column texts, and last the node text over a box of its
    ''' own width. The selection code writes highlight colors onto node BackColor and ForeColor;
    ''' Color.Empty falls back to the tree's own colors.
    ''' </summary>
    Private Sub MyTreeView_DrawNode(ByVal sender As Object, ByVal e As DrawTreeNodeEventArgs) Handles Me.DrawNode
        ' only what we need to draw
        If Not e.Node.IsVisible Then Return
        ' Untagged nodes get no drawing at all from this handler, not even their text.
        If e.Node.Tag Is Nothing Then Return

        Using backgroundBrush As New SolidBrush(Color.Blue) ' We are using GDI: so define the Brush at first.

            Dim foreColor__1 As System.Drawing.Color = e.Node.ForeColor
            Dim backColor__2 As System.Drawing.Color = e.Node.BackColor
            If foreColor__1 = Color.Empty Then foreColor__1 = e.Node.TreeView.ForeColor
            If backColor__2 = Color.Empty Then backColor__2 = e.Node.TreeView.BackColor

            ' Clear background
            backgroundBrush.Color = e.Node.TreeView.BackColor
            ' Fills from one pixel right of the node's left edge to the control's right edge,
            ' wiping column text left over from an earlier paint.
            e.Graphics.FillRectangle(backgroundBrush, New Rectangle(e.Bounds.X + 1, e.Bounds.Y, Me.Width - e.Bounds.X, e.Node.Bounds.Height))

            backgroundBrush.Color = backColor__2
            ' The node back color, which is the selection highlight for selected nodes, spans the
            ' row after the checkbox offset, leaving 3 pixels at the right and one at the top.
            e.Graphics.FillRectangle(backgroundBrush, New Rectangle(e.Bounds.X + _CheckBoxOffset, e.Bounds.Y + 1, Me.Width - e.Bounds.X - 3 - _CheckBoxOffset, e.Node.Bounds.Height - 1))

            Dim arrNodeTag() As String

            ' Field 0 names the node kind, and later fields are read by position per kind. A tag
            ' with fewer than two fields ends the paint here, after only the backgrounds, so its
            ' text is not drawn.
            arrNodeTag = CStr(e.Node.Tag).Split(",")
            If arrNodeTag Is Nothing OrElse arrNodeTag.Length < 2 Then Exit Sub

            Dim optionNodeTag As String = arrNodeTag(0)

            Dim pos_X As Integer = e.Bounds.X + 115
            Dim strColumn As String = String.Empty
            Dim strSQK As String = String.Empty
            Dim mColumn As Integer
            Dim mSQK As Integer

            ' Two slots: index 0 holds the Freqs count drawn at _PositionFreq, and index 1 the
            ' TGIDs count drawn at _PositionTGID. Slots left as Nothing are skipped later because
            ' VB treats Nothing as equal to String.Empty.
            Dim columnCount(1) As String

            Select Case optionNodeTag
                ' SIN rows read field 2 as the type and field 4 as the key, so their tags are
                ' expected to carry at least five fields; the label is drawn at _PositionSystem.
                Case "SIN"
                    Select Case _CallingForm
                        Case Form.DynamicDatabase_B
                            ' With Option Compare Text this also matches "cnv" or any mixed case.
                            If arrNodeTag(2) = "CNV" Then
                                strColumn = "CONV"
                            Else
                                strColumn = arrNodeTag(2)
                            End If
                            ' Dots are stripped from field 4, so "1.2.3" shows as "S-123" and a
                            ' key made only of dots shows nothing. Other types, when
                            ' Main.ScannerSingleSiteDMA is False, take their key from
                            ' General.GetSiteKey with " (First)" appended.
                            If arrNodeTag(2) = "CNV" OrElse arrNodeTag(2) = "RACE" OrElse Main.ScannerSingleSiteDMA Then
                                If arrNodeTag(4).Replace(".", String.Empty) <> String.Empty Then
                                    strSQK = "S-" & arrNodeTag(4).Replace(".", String.Empty)
                                    mSQK = _PositionSQK
                                End If
                            Else
                                If General.GetSiteKey(e.Node) <> String.Empty Then
                                    strSQK = "S-" & General.GetSiteKey(e.Node) & " (First)"
                                    mSQK = _PositionSQK
                                End If
                            End If
                            ' Field 6 equal to "1" turns the row text red; the length test keeps
                            ' shorter tags from reading past the end.
                            If _CallingForm <> Form.FrmImportRR AndAlso arrNodeTag.Length > 6 AndAlso arrNodeTag(6) = "1" Then foreColor__1 = Color.Red
                        Case Form.FrmImportTree_B
                            If arrNodeTag(2) = "CNV" Then
                                strColumn = "CONV"
                            Else
                                strColumn = arrNodeTag(2)
                            End If
                        Case Form.FrmImportRR
                            If arrNodeTag(2) = "CNV" Then
                                strColumn = "CONV"
                            Else
                                ' ReplaceSystemType shortens the type name and yields an empty
                                ' label for names outside its table, which then leaves the column
                                ' blank.
                                strColumn = ReplaceSystemType(arrNodeTag(2))
                            End If
                    End Select
                    mColumn = _PositionSystem
                    ' The array returned by General.GetCountFreq_TGID replaces the local two-slot
                    ' array; CNV and RACE rows then drop the TGID count.
                    columnCount = General.GetCountFreq_TGID(e.Node)
                    If arrNodeTag(2) = "CNV" OrElse arrNodeTag(2) = "RACE" Then
                        columnCount(1) = String.Empty
                    End If
                ' For GIN, field 2 picks the label: C gives Freqs and T gives TGIDs, while
                ' FrmImportRR treats anything but C as TGIDs. The item count goes into the
                ' matching slot only, so a GIN row shows one count, and none if field 2 matched
                ' neither.
                Case "GIN"
                    Select Case _CallingForm
                        Case Form.DynamicDatabase_B
                            If arrNodeTag(2) = "C" Then
                                strColumn = "Freqs"
                            ElseIf arrNodeTag(2) = "T" Then
                                strColumn = "TGIDs"
                            End If
                            If arrNodeTag(4).Replace(".", String.Empty) <> String.Empty Then
                                strSQK = "G-" & arrNodeTag(4).Replace(".", String.Empty)
                                mSQK = _PositionGQK
                            End If
                            ' The red flag for GIN rows sits in field 5, not field 6.
                            If _CallingForm <> Form.FrmImportRR AndAlso arrNodeTag.Length > 5 AndAlso arrNodeTag(5) = "1" Then foreColor__1 = Color.Red
                        Case Form.FrmImportTree_B
                            If arrNodeTag(2) = "C" Then
                                strColumn = "Freqs"
                            ElseIf arrNodeTag(2) = "T" Then
                                strColumn = "TGIDs"
                            End If
                        Case Form.FrmImportRR
                            If arrNodeTag(2) = "C" Then
                                strColumn = "Freqs"
                            Else
                                strColumn = "TGIDs"
                            End If
                    End Select
                    mColumn = _PositionGroup
                    If strColumn = "Freqs" Then
                        columnCount(0) = General.GetCountItems(e.Node)
                    ElseIf strColumn = "TGIDs" Then
                        columnCount(1) = General.GetCountItems(e.Node)
                    End If
                ' SIF rows always count into the Freqs slot; only DynamicDatabase_B replaces the
                ' Freqs label with a non-blank field 2 and adds an S- key from field 4.
                Case "SIF"
                    strColumn = "Freqs"
                    If _CallingForm = Form.DynamicDatabase_B Then
                        If arrNodeTag(2).Trim <> String.Empty Then
                            strColumn = arrNodeTag(2)
                        End If
                        If arrNodeTag(4).Replace(".", String.Empty) <> String.Empty Then
                            strSQK = "S-" & arrNodeTag(4).Replace(".", String.Empty)
                            mSQK = _PositionSQK
                        End If
                        If _CallingForm <> Form.FrmImportRR AndAlso arrNodeTag.Length > 6 AndAlso arrNodeTag(6) = "1" Then foreColor__1 = Color.Red
                    End If
                    mColumn = _PositionGroup

                    columnCount(0) = General.GetCountItems(e.Node)

                ' CIN, TFQ and TIN rows draw no columns; they only carry a red flag, in field 7
                ' for CIN and field 4 for the other two, ignored in FrmImportRR.
                Case "CIN"
                    If _CallingForm <> Form.FrmImportRR AndAlso arrNodeTag.Length > 7 AndAlso arrNodeTag(7) = "1" Then foreColor__1 = Color.Red
                Case "TFQ"
                    If _CallingForm <> Form.FrmImportRR AndAlso arrNodeTag.Length > 4 AndAlso arrNodeTag(4) = "1" Then foreColor__1 = Color.Red
                Case "TIN"
                    If _CallingForm <> Form.FrmImportRR AndAlso arrNodeTag.Length > 4 AndAlso arrNodeTag(4) = "1" Then foreColor__1 = Color.Red
            End Select
            ' The one brush is recolored to the row's text color and reused for all column text.
            backgroundBrush.Color = foreColor__1
            ' Draw count

            If columnCount(0) <> String.Empty Then e.Graphics.DrawString(columnCount(0), e.Node.TreeView.Font, backgroundBrush, CSng(_PositionFreq), CSng(e.Bounds.Y + 1))
            If columnCount(1) <> String.Empty Then e.Graphics.DrawString(columnCount(1), e.Node.TreeView.Font, backgroundBrush, CSng(_PositionTGID), CSng(e.Bounds.Y + 1))

            ' mSQK is set only together with strSQK, so a key is never drawn at the default x of
            ' 0.
            If strSQK <> String.Empty Then
                e.Graphics.DrawString(strSQK, e.Node.TreeView.Font, backgroundBrush, CSng(mSQK), CSng(e.Bounds.Y + 1))
            End If

            ' Type labels land at _PositionSystem for SIN rows and at _PositionGroup for GIN and
            ' SIF rows.
            If strColumn <> String.Empty Then
                e.Graphics.DrawString(strColumn, e.Node.TreeView.Font, backgroundBrush, CSng(mColumn), CSng(e.Bounds.Y + 1))
            End If

            ' Draw node text

            Dim textSize = CInt(e.Graphics.MeasureString(e.Node.Text, e.Node.TreeView.Font).Width)
            ' A box of the node's back color, 2 pixels wider than the measured text, is painted
            ' first so that any column text drawn under the name is covered.
            backgroundBrush.Color = backColor__2
            e.Graphics.FillRectangle(backgroundBrush, New Rectangle(e.Bounds.X + _CheckBoxOffset, e.Bounds.Y + 1, CInt(textSize + 2), e.Bounds.Height))
            backgroundBrush.Color = foreColor__1
            e.Graphics.DrawString(e.Node.Text, e.Node.TreeView.Font, backgroundBrush, New Rectangle(e.Bounds.X + _CheckBoxOffset, e.Bounds.Y + 1, textSize + 8, e.Bounds.Height))

        End Using
    End Sub

    ''' <summary>
    ''' Left double clicks never reach native handling because DefWndProc drops them, so expansion
    ''' is toggled here. Me.SelectedNode is this class's own property, so the node toggled is the
    ''' current m_SelectedNode.
    ''' </summary>
    Private Sub MyTreeView_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDoubleClick
        Dim SelectedNode As TreeNode = Me.SelectedNode
        If SelectedNode Is Nothing Then Exit Sub

        If Not SelectedNode.IsExpanded Then
            SelectedNode.Expand()
        Else
            SelectedNode.Collapse()
        End If
    End Sub

    ''' <summary>
    ''' Upper-cases the name, then maps it to a short label. Option Compare Text makes the cases
    ''' case-insensitive, so mixed-case entries such as "NXDN Trunk" still match. With
    ''' Main.ScannerSingleSiteDMA on, any name starting with MOT becomes "MOT" before the table is
    ''' checked. Names outside the table return String.Empty. Example: "motorola type 1" becomes
    ''' "MOTOROLA TYPE 1" and returns "MOT1".
    ''' </summary>
    Private Function ReplaceSystemType(ByVal SystemType As String) As String

        SystemType = SystemType.ToUpper
        If Main.ScannerSingleSiteDMA AndAlso SystemType.StartsWith("MOT") Then
            Return "MOT"
        End If

        Select Case SystemType
            Case "MOTOROLA", "MOT"
                Return "MOT"

            Case "MOT TYPE 2/P25", "MOTOROLA TYPE 2 / P25 800", "MOT TYPE 2", "MOTOROLA TYPE 2 800"
                Return "MOT2"

            Case "MOT TYPE 1", "MOTOROLA TYPE 1"
                Return "MOT1"

            Case "MOT 800 MHz STANDARD"
                Return "M8S"

            Case "MOT 800 MHz SPLINTER", "SPRINTER"
                Return "M8P"

            Case "MOT P25"
                Return "MP25"

            Case "MOT Type 2 VHF", "MOTOROLA TYPE 2 / P25 VHF", "MOTOROLA TYPE 2 VHF"
                Return "MV2"

            Case "MOT Type 2 UHF", "MOTOROLA TYPE 2 / P25 UHF", "MOTOROLA TYPE 2 UHF"
                Return "MVU"

            Case "MOT Type 2 900 MHz", "MOTOROLA TYPE 2 / P25 900", "MOTOROLA TYPE 2 900"
                Return "M92"

            Case "P25STANDARD", "P25 STANDARD TRUNK"
                Return "P25"

            Case "P25X2_TDMA"
                Return "P25X2"

            Case "P25ONEFREQUENCY"
                Return "P251F"

            Case "MOTOTRBO"
                Return "TRBO"

            Case "DMRONEFREQUENCY"
                Return "DMR1F"

            Case "DMR One-Freq Trunk"
                Return "DMR"

            Case "EDACS WIDE/NARROW", "EDACS"
                Return "EDC"

            Case "EDACS NARROW"
                Return "EDN"

            Case "EDACS WIDE"
                Return "EDW"

            Case "EDACS SCAT"
                Return "EDS"

            Case "LTR", "LT"
                Return "LTR"

            Case "NXDN Trunk"
                Return "NXDN"

            Case "NXDN IDAS"
                Return "NXDN I"

            Case Else
                Return String.Empty
        End Select
    End Function

    ''' <summary>
    ''' Not passing WM_LBUTTONDBLCLK to the default window procedure keeps the native tree from
    ''' acting on left double clicks itself; expansion is handled by the MouseDoubleClick handler
    ''' using this class's selection.
    ''' </summary>
    Protected Overrides Sub DefWndProc(ByRef m As System.Windows.Forms.Message)
        ' Skip the default handling of left button double clicks
        Select Case m.Msg
            Case &H203 ' WM_LBUTTONDBLCLK
                Return
        End Select
        MyBase.DefWndProc(m)
        Return
    End Sub

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)

        ' On Error Resume Next ignores any error raised while the base procedure processes a
        ' message. Background erasing is skipped because DrawNode fills each row's background
        ' itself.
        On Error Resume Next
        Select Case m.Msg
            Case &H14 ' WM_ERASEBKGND
                ' Skip erasing the background to reduce flickering
                Return
        End Select
        MyBase.WndProc(m)
        Return
    End Sub

    ''' <summary>
    ''' Adds 2 pixels to the stored System position; the other position properties return their
    ''' fields unchanged. A parked column reads as 1000, or 1002 here.
    ''' </summary>
    Public ReadOnly Property PositionSystem() As Integer
        Get
            Return _PositionSystem + 2
        End Get
    End Property

    Public ReadOnly Property PositionGroup() As Integer
        Get
            Return _PositionGroup
        End Get
    End Property

    Public ReadOnly Property PositionSQK() As Integer
        Get
            Return _PositionSQK
        End Get
    End Property

    Public ReadOnly Property PositionGQK() As Integer
        Get
            Return _PositionGQK
        End Get
    End Property

    Public ReadOnly Property PositionFreq() As Integer
        Get
            Return _PositionFreq
        End Get
    End Property

    Public ReadOnly Property PositionTGID() As Integer
        Get
            Return _PositionTGID
        End Get
    End Property

    ''' <summary>
    ''' Defaults to DynamicDatabase_B, the enum's zero value. Positions are recomputed only in the
    ''' Resize handler, so a change takes full effect at the next resize, although DrawNode applies
    ''' the new tag rules at once.
    ''' </summary>
    Public Property CallingForm() As Form
        Get
            Return _CallingForm
        End Get
        Set(ByVal value As Form)
            _CallingForm = value
        End Set
    End Property

    ''' <summary>
    ''' SelectNode reads the mode on every call, so switching modes leaves the current selection as
    ''' it is.
    ''' </summary>
    Public Property TreeViewSelectMode() As TreeViewSelectionMode
        Get
            Return _TreeViewSelectMode
        End Get
        Set(ByVal value As TreeViewSelectionMode)
            _TreeViewSelectMode = value
        End Set
    End Property

    ''' <summary>
    ''' Hides the base SelectedNode. Reading returns m_SelectedNode. Assigning clears the whole
    ''' selection and then routes the node through SelectNode, so the modifier keys held at that
    ''' moment, the mode and SelectionDisable all apply. Assigning Nothing only clears.
    ''' </summary>
    Public Overloads Property SelectedNode() As TreeNode
        Get
            Return m_SelectedNode
        End Get
        Set(ByVal value As TreeNode)
            ClearSelectedNodes()
            If Not value Is Nothing Then
                SelectNode(value)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Assigning adds the node to the selection without clearing it and makes it the anchor,
    ''' ignoring the mode and SelectionDisable; Nothing is ignored.
    ''' </summary>
    Public Overloads Property SelectedNode1() As TreeNode
        Get
            Return m_SelectedNode
        End Get
        Set(ByVal value As TreeNode)
            If Not value Is Nothing Then
                ToggleNode(value, True)
            End If
        End Set
    End Property

    ''' <summary>
    ''' The getter returns the live list, so changes made through it skip the highlight colors. The
    ''' setter copies the incoming nodes first because value may be this same list, which
    ''' ClearSelectedNodes empties. Each copied node is then added through ToggleNode, which skips
    ''' duplicates and leaves the last node as anchor.
    ''' </summary>
    Public Property SelectedNodes() As List(Of TreeNode)
        Get
            Return m_SelectedNodes
        End Get
        Set(ByVal value As List(Of TreeNode))
            Dim lList As New List(Of TreeNode)
            If Not value Is Nothing Then
                For Each node As TreeNode In value
                    lList.Add(node)
                Next
            End If
            ClearSelectedNodes()
            If Not value Is Nothing Then
                For Each node As TreeNode In lList
                    ToggleNode(node, True)
                Next
            End If
        End Set
    End Property

    ''' <summary>
    ''' Adds roots, their children and their grandchildren only; deeper nodes are left out. Colors
    ''' are written directly rather than through ToggleNode, so m_SelectedNode stays as it was and
    ''' parents get the full highlight rather than the light tint. DoEvents lets the wait cursor
    ''' appear before the loops run.
    ''' </summary>
    Public Sub SelectAllNodes()
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        m_SelectedNodes.Clear()
        For Each n1 As TreeNode In Me.Nodes
            m_SelectedNodes.Add(n1)
            For Each n2 As TreeNode In n1.Nodes
                m_SelectedNodes.Add(n2)
                For Each n3 As TreeNode In n2.Nodes
                    m_SelectedNodes.Add(n3)
                Next
            Next
        Next

        For Each node As TreeNode In m_SelectedNodes
            node.ImageIndex = 0
            node.BackColor = DMColors.GridTreeHighLight
            node.ForeColor = SystemColors.HighlightText

        Next

        Me.Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Only SelectNode checks this flag. Direct SelectSingleNode and ToggleNode calls from keys,
    ''' drag, focus and the property setters still change the selection, and the SelectedNode setter
    ''' still clears it.
    ''' </summary>
    Public Property SelectionDisable() As Boolean
        Get
            Return _SelectionDisable
        End Get
        Set(ByVal value As Boolean)
            _SelectionDisable = value
        End Set
    End Property

    Public ReadOnly Property IsSelectedNodes() As Boolean
        Get
            Return m_SelectedNodes.Count > 0
        End Get
    End Property

    ''' <summary>
    ''' Entering the control with no anchor adds the topmost visible node to the selection, so
    ''' keyboard navigation has a starting point.
    ''' </summary>
    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
        Try
            If Me.m_SelectedNode Is Nothing AndAlso Not Me.TopNode Is Nothing Then
                ToggleNode(Me.TopNode, True)
            End If
            MyBase.OnGotFocus(e)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Right clicks leave the selection alone. For other buttons the native selection is reset
    ''' first, and only clicks right of the node's label bound, past the indent, glyph and checkbox,
    ''' go through SelectNode.
    ''' </summary>
    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            If e.Button <> MouseButtons.Right Then
                MyBase.SelectedNode = Nothing

                Dim node As TreeNode = Me.GetNodeAt(e.Location)
                If Not node Is Nothing Then
                    Dim bounds As Integer = node.Bounds.X
                    Dim width As Integer = Me.Width

                    If e.Location.X > bounds AndAlso e.Location.X < width Then
                        ' Dont change treeview selection on checkbox clicks
                        If Control.ModifierKeys = 0 AndAlso m_SelectedNodes.Contains(node) Then
                            ' Mouse down can also be the start of Drag Drop
                            ' Move selection can only be done in MouseUp if no Drag Drop occured (Change in behaviour in .Net 2.0)
                        Else
                            SelectNode(node)
                        End If
                    End If
                End If
            End If
            MyBase.OnMouseDown(e)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' A plain release on a node in a multi-node selection collapses the selection to that node,
    ''' the step OnMouseDown deferred. With Ctrl or Shift held, or with only one node selected,
    ''' nothing changes here.
    ''' </summary>
    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        Try
            If e.Button <> MouseButtons.Right Then
                Dim node As TreeNode = Me.GetNodeAt(e.Location)
                If Not node Is Nothing Then
                    ' MouseDown Selection can not be cancelled as it may also be the start of Drag Drop, so if no Drag Drop occured, change to normal type selection
                    If Control.ModifierKeys = 0 AndAlso m_SelectedNodes.Contains(node) AndAlso m_SelectedNodes.Count > 1 Then
                        Dim bounds As Integer = node.Bounds.X
                        Dim width As Integer = Me.Width
                        ' Dont change treeview selection on checkbox clicks
                        If e.Location.X > bounds AndAlso e.Location.X < width Then
                            SelectNode(node)
                        End If
                    End If
                End If
            End If
            MyBase.OnMouseUp(e)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' A drag started on an unselected node first replaces the selection with that node, so
    ''' SelectedNodes contains the dragged node during the drag; SelectionDisable is not checked
    ''' here.
    ''' </summary>
    Protected Overrides Sub OnItemDrag(ByVal e As System.Windows.Forms.ItemDragEventArgs)
        Try
            Dim draggedNode As TreeNode = TryCast(e.Item, TreeNode)
            If Not draggedNode Is Nothing Then
                If Not m_SelectedNodes.Contains(draggedNode) Then
                    SelectSingleNode(draggedNode)
                    ToggleNode(draggedNode, True)
                End If
            End If
            MyBase.OnItemDrag(e)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Every native selection change is cancelled, which keeps the base SelectedNode at Nothing so
    ''' the native highlight never competes with the colors this class paints.
    ''' </summary>
    Protected Overrides Sub OnBeforeSelect(ByVal e As System.Windows.Forms.TreeViewCancelEventArgs)
        Try
            MyBase.SelectedNode = Nothing
            ' Dont allow the TreeView to do its own selection logic
            e.Cancel = True
            MyBase.OnBeforeSelect(e)
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' SelectNode calls this with m_SelectedNode, so AfterSelect subscribers see the class's own
    ''' selection; the native selection is reset after they run.
    ''' </summary>
    Protected Overrides Sub OnAfterSelect(ByVal e As System.Windows.Forms.TreeViewEventArgs)
        Try
            MyBase.OnAfterSelect(e)
            MyBase.SelectedNode = Nothing
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The base handler runs first, and native arrow moves are cancelled in OnBeforeSelect, so
    ''' these branches supply all keyboard movement. Shift is tested as the only modifier, so Shift
    ''' with Ctrl counts as no Shift. Up and Down go through SelectNode and can extend a Shift range
    ''' in MultiSelect. The other keys replace the selection through SelectSingleNode, apart from
    ''' Home and End with Shift.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        MyBase.OnKeyDown(e)
        If e.KeyCode = Keys.ShiftKey Then Return ' We are doing a multi select with the shift key
        Dim bShiftKey As Boolean = (Control.ModifierKeys = Keys.Shift)
        Try
            If m_SelectedNode Is Nothing Then Return
            If e.KeyCode = Keys.Left Then
                If m_SelectedNode.IsExpanded AndAlso m_SelectedNode.Nodes.Count > 0 Then
                    m_SelectedNode.Collapse()
                ElseIf Not m_SelectedNode.Parent Is Nothing Then
                    SelectSingleNode(m_SelectedNode.Parent)
                End If
            ElseIf e.KeyCode = Keys.Right Then
                If Not m_SelectedNode.IsExpanded Then
                    m_SelectedNode.Expand()
                Else
                    ' When an expanded node has no children, FirstNode is Nothing and
                    ' SelectSingleNode ignores it.
                    SelectSingleNode(m_SelectedNode.FirstNode)
                End If
            ElseIf e.KeyCode = Keys.Up Then
                If Not (m_SelectedNode.PrevVisibleNode Is Nothing) Then
                    SelectNode(m_SelectedNode.PrevVisibleNode)
                End If
            ElseIf e.KeyCode = Keys.Down Then
                If Not (m_SelectedNode.NextVisibleNode Is Nothing) Then
                    SelectNode(m_SelectedNode.NextVisibleNode)
                End If
            ElseIf e.KeyCode = Keys.Home Then
                ' With Shift, Home and End extend to the anchor's first or last sibling, or to the
                ' first or last root when the anchor is a root. Without Shift they jump to the
                ' first or last root alone.
                If bShiftKey Then
                    If m_SelectedNode.Parent Is Nothing Then
                        If Me.Nodes.Count > 0 Then
                            SelectNode(Me.Nodes(0))
                        End If
                    Else
                        SelectNode(m_SelectedNode.Parent.FirstNode)
                    End If
                Else
                    If Me.Nodes.Count > 0 Then
                        SelectSingleNode(Me.Nodes(0))
                    End If
                End If
            ElseIf e.KeyCode = Keys.End Then
                If bShiftKey Then
                    If m_SelectedNode.Parent Is Nothing Then
                        If Me.Nodes.Count > 0 Then
                            SelectNode(Me.Nodes(Me.Nodes.Count - 1))
                        End If
                    Else
                        SelectNode(m_SelectedNode.Parent.LastNode)
                    End If
                Else
                    If Me.Nodes.Count > 0 Then
                        SelectSingleNode(Me.Nodes(Me.Nodes.Count - 1))
                    End If
                End If
            ElseIf e.KeyCode = Keys.PageUp Then
                ' Moves back by up to VisibleCount visible nodes, stopping early at the first one.
                ' For example, with VisibleCount 12 and only 4 visible nodes above, the top node
                ' is selected.
                Dim steps As Integer = Me.VisibleCount
                Dim n As TreeNode = m_SelectedNode
                While steps > 0 AndAlso Not (n.PrevVisibleNode Is Nothing)
                    n = n.PrevVisibleNode
                    steps -= 1
                End While
                SelectSingleNode(n)
            ElseIf e.KeyCode = Keys.PageDown Then
                Dim steps As Integer = Me.VisibleCount
                Dim n As TreeNode = m_SelectedNode
                While steps > 0 AndAlso Not (n.NextVisibleNode Is Nothing)
                    n = n.NextVisibleNode
                    steps -= 1
                End While
                SelectSingleNode(n)
            Else
                Return
            End If
        Catch ex As Exception
            HandleException(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Applies one click or key to the selection. SingleSelect, or MultiSelect with an anchor and
    ''' no modifier, replaces the selection. Ctrl alone, or no anchor yet, toggles the node. Shift
    ''' alone adds the visible nodes from the anchor to the node. Because the modifier tests are
    ''' exact, Ctrl with Shift replaces. OnAfterSelect is raised afterwards with m_SelectedNode,
    ''' which is Nothing if the list ended up empty.
    ''' </summary>
    Private Sub SelectNode(ByVal node As TreeNode)
        If _SelectionDisable Then Exit Sub
        Try
            Select Case _TreeViewSelectMode
                Case TreeViewSelectionMode.SingleSelect
                    SelectSingleNode(node)
                Case TreeViewSelectionMode.MultiSelect
                    If m_SelectedNode Is Nothing OrElse Control.ModifierKeys = Keys.Control Then
                        ' Multi select toggles
                        ' Allow multiple selects with Ctrl Key down
                        Dim selected As Boolean = m_SelectedNodes.Contains(node)
                        ToggleNode(node, Not selected)
                    ElseIf Control.ModifierKeys = Keys.Shift Then
                        Dim n1 As TreeNode = m_SelectedNode
                        Dim n2 As TreeNode = node

                        ' Multiselect down
                        ' Selects all nodes between from m_SelectedNode and current node
                        If n1.Parent Is n2.Parent Then
                            ' Siblings: walk forward or back through visible nodes from the
                            ' anchor, adding each one up to and including the target; each
                            ' ToggleNode moves the anchor, so it ends on the target. Example:
                            ' anchor at index 2 and target at index 5 adds 3, 4 and 5, plus any
                            ' expanded descendants shown between them.
                            If n1.Index < n2.Index Then
                                While Not n1 Is n2
                                    n1 = n1.NextVisibleNode
                                    If n1 Is Nothing Then Exit While ' Exit if last (visible) node 

                                    ToggleNode(n1, True)
                                End While
                            ElseIf n1.Index > n2.Index Then
                                While Not n1 Is n2
                                    n1 = n1.PrevVisibleNode
                                    If n1 Is Nothing Then Exit While ' Exit if first (visible) node 

                                    ToggleNode(n1, True)
                                End While
                            End If ' else the same so do nothing. 
                        Else
                            ' They are not in the same depth!

                            ' Find common parent
                            Dim p1 As TreeNode = n1
                            ' Both nodes are lifted to the shallower level, then climbed together
                            ' until they are siblings, whose indexes give the walk direction.
                            ' Roots have Parent Nothing, so the climb stops at the top level at
                            ' the latest. Example: an anchor two levels under root 0 and a target
                            ' one level under root 1 reach roots 0 and 1, and 0 < 1 walks forward.
                            Dim p2 As TreeNode = n2
                            While p1.Level > Math.Min(n1.Level, n2.Level)
                                p1 = p1.Parent
                            End While
                            While p2.Level > Math.Min(n1.Level, n2.Level)
                                p2 = p2.Parent
                            End While
                            While Not p1.Parent Is p2.Parent
                                p1 = p1.Parent
                                p2 = p2.Parent
                            End While

                            If p1.Index < p2.Index Then
                                While Not n1 Is n2
                                    n1 = n1.NextVisibleNode
                                    If n1 Is Nothing Then Exit While ' Exit if last (visible) node 

                                    ToggleNode(n1, True)
                                End While
                            ElseIf p1.Index > p2.Index Then
                                While Not n1 Is n2
                                    n1 = n1.PrevVisibleNode
                                    If n1 Is Nothing Then Exit While ' Exit if last (visible) node 

                                    ToggleNode(n1, True)
                                End While
                            Else
                                ' p1 and p2 are the same node here:
                                ' n1 and n2 lie on one branch at different levels
                                If n1.Level < n2.Level Then
                                    While Not n1 Is n2
                                        n1 = n1.NextVisibleNode
                                        If n1 Is Nothing Then Exit While ' Exit if last (visible) node 

                                        ToggleNode(n1, True)
                                    End While
                                Else
                                    While Not n1 Is n2
                                        n1 = n1.PrevVisibleNode
                                        If n1 Is Nothing Then Exit While ' Exit if last (visible) node 

                                        ToggleNode(n1, True)
                                    End While
                                End If
                            End If
                        End If
                    Else
                        ' A simple selection like rootnode (Control.Modifierkeys = Keys.None)
                        ' Remove old seletion(s) and add a new 1 node selection
                        SelectSingleNode(node)
                    End If
            End Select
            OnAfterSelect(New System.Windows.Forms.TreeViewEventArgs(m_SelectedNode))
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Restores the control's colors and ImageIndex -1 on each selected node and, for nodes at
    ''' level 1 or 2, on their parent and grandparent as well. The list and anchor are emptied in
    ''' Finally, so the selection is cleared even if a reset throws.
    ''' </summary>
    Public Sub ClearSelectedNodes()
        Try
            For Each node As TreeNode In m_SelectedNodes
                node.ImageIndex = -1  'SelectImagehide
                node.BackColor = Me.BackColor
                node.ForeColor = Me.ForeColor
                Select Case node.Level
                    Case 1
                        node.Parent.ImageIndex = -1
                        node.Parent.BackColor = Me.BackColor
                        node.Parent.ForeColor = Me.ForeColor
                    Case 2
                        node.Parent.ImageIndex = -1
                        node.Parent.BackColor = Me.BackColor
                        node.Parent.ForeColor = Me.ForeColor
                        node.Parent.Parent.ImageIndex = -1
                        node.Parent.Parent.BackColor = Me.BackColor
                        node.Parent.Parent.ForeColor = Me.ForeColor
                End Select
            Next
        Finally
            m_SelectedNodes.Clear()
            m_SelectedNode = Nothing
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the whole selection with one node and scrolls it into view; Nothing leaves the
    ''' selection untouched.
    ''' </summary>
    Private Sub SelectSingleNode(ByVal node As TreeNode)
        If node Is Nothing Then
            Return
        End If
        ClearSelectedNodes()
        ToggleNode(node, True)
        node.EnsureVisible()
    End Sub

    ''' <summary>
    ''' Adds or removes one node, then repaints the highlight of the whole selection. Adding makes
    ''' the node the anchor even when it is already selected. Removing resets the node and up to two
    ''' ancestors, which can wipe a tint another selected child still needs; the loop below restores
    ''' it. Example: with children X and Y of P selected, removing X clears P, and the pass over Y
    ''' tints P again.
    ''' </summary>
    Private Sub ToggleNode(ByVal node As TreeNode, ByVal bSelectNode As Boolean)
        If bSelectNode Then
            m_SelectedNode = node
            If Not m_SelectedNodes.Contains(node) Then
                m_SelectedNodes.Add(node)
                node.ImageIndex = 0 'selImageshow
                node.BackColor = DMColors.GridTreeHighLight
                node.ForeColor = SystemColors.HighlightText
            End If
        Else
            m_SelectedNodes.Remove(node)
            node.ImageIndex = -1 'selImagehide
            node.BackColor = BackColor
            node.ForeColor = ForeColor
            Select Case node.Level 'This is when you disable the highlight color on the parent of the node
                Case 1 ' Also set color on parent node
                    node.Parent.BackColor = BackColor
                    node.Parent.ForeColor = ForeColor
                Case 2 ' Also set color on parent node
                    node.Parent.BackColor = BackColor
                    node.Parent.ForeColor = ForeColor
                    node.Parent.Parent.BackColor = BackColor
                    node.Parent.Parent.ForeColor = ForeColor
            End Select
        End If
        ' After a removal the anchor stays on its previous node unless the list became empty.
        If m_SelectedNodes.Count = 0 Then m_SelectedNode = Nothing


        ' An ancestor counts as unselected when its ImageIndex is -1, which is also TreeNode's
        ' default. Such ancestors get the lighter tint with normal text, while selected ancestors
        ' keep the full highlight.
        For Each selNode As TreeNode In m_SelectedNodes
            selNode.BackColor = DMColors.GridTreeHighLight
            selNode.ForeColor = SystemColors.HighlightText
            Select Case selNode.Level 'This is when you enable the highlight color on the parent of the node
                Case 1 ' Also set color on parent node
                    If selNode.Parent.ImageIndex = -1 Then
                        selNode.Parent.BackColor = DMColors.GridTreeHighLightLight
                        selNode.Parent.ForeColor = Me.ForeColor
                    End If
                Case 2 ' Also set color on parent node
                    If selNode.Parent.ImageIndex = -1 Then
                        selNode.Parent.BackColor = DMColors.GridTreeHighLightLight
                        selNode.Parent.ForeColor = Me.ForeColor
                    End If
                    If selNode.Parent.Parent.ImageIndex = -1 Then
                        selNode.Parent.Parent.BackColor = DMColors.GridTreeHighLightLight
                        selNode.Parent.Parent.ForeColor = Me.ForeColor
                    End If
            End Select
        Next

    End Sub

    ''' <summary>
    ''' Only the exception's message text is passed to Common_PS_RF.Message along with Main.fMain.
    ''' </summary>
    Private Sub HandleException(ByVal ex As Exception)
        Common_PS_RF.Message(Main.fMain, ex.Message, False)
    End Sub

    ''' <summary>
    ''' Marks each typed character as handled so it does not reach the tree's default key press
    ''' handling.
    ''' </summary>
    Private Sub MyTreeView_B_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        e.Handled = True
    End Sub

End Class
