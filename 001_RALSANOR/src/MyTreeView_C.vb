Option Compare Text

''' <summary>
''' Favorites tree of the third scanner family's database editor. It keeps MyTreeView_B's own
''' multi-node selection; its node tags are tab separated (record type in field 0, name in
''' field 3), so the columns are laid out and the nodes drawn here: System, Group, FQK, SQK,
''' S/DQK, Freq's and TGID's, right to left from the TGID column, a column that doesn't fit being
''' parked at 1000.
''' </summary>
Public Class MyTreeView_C
    Inherits MyTreeView_B

    Shadows Enum Form As Integer
        DynamicDatabase_C = 0
    End Enum

    Private _CallingForm As Form
    Private _PositionSystem As Integer = 1000
    Private _PositionGroup As Integer = 1000
    Private _PositionFQK As Integer = 1000
    Private _PositionSQK As Integer = 1000
    Private _PositionGQK As Integer = 1000
    Private _PositionFreq As Integer = 1000
    Private _PositionTGID As Integer = 1000

    Public Shadows Property CallingForm() As Form
        Get
            Return _CallingForm
        End Get
        Set(ByVal value As Form)
            _CallingForm = value
        End Set
    End Property

    Public Shadows ReadOnly Property PositionSystem() As Integer
        Get
            Return _PositionSystem + 2
        End Get
    End Property

    Public Shadows ReadOnly Property PositionGroup() As Integer
        Get
            Return _PositionGroup
        End Get
    End Property

    Public ReadOnly Property PositionFQK() As Integer
        Get
            Return _PositionFQK
        End Get
    End Property

    Public Shadows ReadOnly Property PositionSQK() As Integer
        Get
            Return _PositionSQK
        End Get
    End Property

    Public Shadows ReadOnly Property PositionGQK() As Integer
        Get
            Return _PositionGQK
        End Get
    End Property

    Public Shadows ReadOnly Property PositionFreq() As Integer
        Get
            Return _PositionFreq
        End Get
    End Property

    Public Shadows ReadOnly Property PositionTGID() As Integer
        Get
            Return _PositionTGID
        End Get
    End Property

    Private Sub MyTreeView_C_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Const MinTreeWidth As Integer = 170
        Const Buffer As Integer = 2
        Dim Names() As String = {"TGID's", "Freq's", "S/DQK", "SQK", "FQK", "Group", "System"}
        Dim Positions(Names.Length - 1) As Integer
        Dim Used As Integer = MinTreeWidth
        Dim Right As Integer = Width - 5
        For i As Integer = 0 To Names.Length - 1
            Dim ColumnWidth As Integer = TextRenderer.MeasureText(Names(i), Font).Width + Buffer
            If Width > Used + If(i = 0, 0, ColumnWidth) AndAlso Right < 1000 Then
                Right -= ColumnWidth
                Positions(i) = Right
                Used += ColumnWidth
            Else
                Positions(i) = 1000
                Right = 1000
            End If
        Next
        _PositionTGID = Positions(0)
        _PositionFreq = Positions(1)
        _PositionGQK = Positions(2)
        _PositionSQK = Positions(3)
        _PositionFQK = Positions(4)
        _PositionGroup = Positions(5)
        _PositionSystem = Positions(6)
        Invalidate()
    End Sub

    ''' <summary>The top node that the focus selects when none is selected shows its records, as a click on it does.</summary>
    Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
        Dim Before As TreeNode = SelectedNode
        MyBase.OnGotFocus(e)
        If Before Is Nothing AndAlso SelectedNode IsNot Nothing Then OnAfterSelect(New TreeViewEventArgs(SelectedNode))
    End Sub

    ''' <summary>
    ''' Runs after MyTreeView_B's handler, which clears the row but draws no text for a tab
    ''' separated tag. The system type is drawn under System, the kind of a department or site
    ''' under Group, and its channel count under Freq's or TGID's.
    ''' </summary>
    Private Sub MyTreeView_C_DrawNode(ByVal sender As Object, ByVal e As DrawTreeNodeEventArgs) Handles Me.DrawNode
        If Not e.Node.IsVisible OrElse e.Node.Tag Is Nothing Then Return
        Dim Data() As String = e.Node.Tag.ToString.Split(New String() {vbTab}, StringSplitOptions.None)
        If Data.Length < 2 Then Return

        Dim Fore As Color = If(e.Node.ForeColor = Color.Empty, ForeColor, e.Node.ForeColor)
        Dim Back As Color = If(e.Node.BackColor = Color.Empty, BackColor, e.Node.BackColor)
        Using b As New SolidBrush(Fore)
            Dim Y As Single = CSng(e.Bounds.Y + 1)
            Select Case Data(0)
                Case "Conventional", "Trunk"
                    e.Graphics.DrawString(Data(0), Font, b, CSng(_PositionSystem), Y)
                Case "C-Group", "T-Group", "Site"
                    Dim Kind As String = If(Data(0) = "C-Group", "Freqs", If(Data(0) = "T-Group", "TGIDs", "Site"))
                    e.Graphics.DrawString(Kind, Font, b, CSng(_PositionGroup), Y)
                    e.Graphics.DrawString(CStr(e.Node.Nodes.Count), Font, b, CSng(If(Data(0) = "T-Group", _PositionTGID, _PositionFreq)), Y)
            End Select

            Dim TextWidth As Integer = CInt(e.Graphics.MeasureString(e.Node.Text, Font).Width)
            Using bb As New SolidBrush(Back)
                e.Graphics.FillRectangle(bb, New Rectangle(e.Bounds.X, e.Bounds.Y + 1, TextWidth + 2, e.Bounds.Height - 1))
            End Using
            e.Graphics.DrawString(e.Node.Text, Font, b, New Rectangle(e.Bounds.X, e.Bounds.Y + 1, TextWidth + 8, e.Bounds.Height))
        End Using
    End Sub

End Class
