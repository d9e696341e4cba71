' Implements a Windows Forms user control that draws a radio-style display preview through
' DisplaySDSCommon.DrawSDS100 and lets the user click regions of it to choose which element's
' colors to edit. Setting SDSDisplayColorLayoutId builds the clickable rectangle array for one of
' three layout groups, and Data supplies the comma-separated fields to render. A click marks the
' matching rectangle, maps its index through the layout's shared point list to a line/position
' pair, and raises UpdateLableBackColor with the colors GetSetSDSColors returns. NewColor then
' writes new foreground/background strings for the marked element. Option Compare Text makes the
' layout-id Select Case tests and the Data duplicate check case-insensitive.
Option Compare Text

Imports System.ComponentModel
Imports System.Drawing.Imaging
Imports System.Math

Public Class DisplayColorSelector

    ' Events
    Public Event UpdateLableBackColor(sender As Object, ColorsStr() As String)
    ' Data Member
    Public Shared SimplePoints As List(Of Point)
    Public Shared DetailPoints As List(Of Point)
    Public Shared S_CC_WX_TOPoints As List(Of Point)
    ''' <summary>
    ''' Fields from the last accepted Data value; Paint draws nothing until it holds more than 10
    ''' entries.
    ''' </summary>
    Private _Data1() As String
    Private _DisplayForeColor As Color
    Private _DisplayBackColor As Color
    Private _largefont As Font
    Private _smallfont As Font
    Private _specialfont As Font
    Private _ForeBrush As SolidBrush
    Private _BackBrush As SolidBrush
    Private _ForePen As Pen
    Private _BackPen As Pen
    Private _Font1 As String = "Lucida Console"
    Private _LargeFontSize As Integer
    Private _SmallFontSize As Integer
    Private _LargeFontHeight As Integer
    Private _SmallFontHeight As Integer

    ' Property value
    Private _SDSDisplayColorLayoutId As String = "ColorLayoutId=0"
    ''' <summary>
    ''' Hotspot rectangles for the current layout, indexed in parallel with _softkeypressed and the
    ''' shared point lists.
    ''' </summary>
    Public _softkeyrect() As Rectangle
    Public _softkeypressed() As Boolean
    Private _softkeyrect_test As Rectangle
#Region "                               Method"
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Builds the brushes and pens from the colors current at load time, overwriting any the
    ''' property setters created earlier.
    ''' </summary>
    Private Sub DisplayColorSelector_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        _ForeBrush = New SolidBrush(_DisplayForeColor)
        _BackBrush = New SolidBrush(_DisplayBackColor)
        _ForePen = New Pen(_DisplayForeColor)
        _BackPen = New Pen(_DisplayBackColor)
        Me.BackColor = Color.Black
        MyBase.BackColor = _DisplayBackColor

        ' Small text is 10 pt bold and large text 18 pt regular, both in the Lucida Console face;
        ' the special font is 8 pt bold Arial.
        _LargeFontSize = 18
        _SmallFontSize = 10
        _smallfont = New Font(_Font1, _SmallFontSize, FontStyle.Bold)
        _largefont = New Font(_Font1, _LargeFontSize, FontStyle.Regular)
        _specialfont = New Font("Arial", 8, FontStyle.Bold)
    End Sub

    ''' <summary>
    ''' Renders the display, then outlines every hotspot and highlights the selected ones; the
    ''' layout id must already be set because both loops read the hotspot arrays.
    ''' </summary>
    Private Sub DisplayColorSelector_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Dim rnd = New System.Random()
        Dim i As Integer

        ' 10 commas split into 11 fields, matching the Data setter's minimum, so any accepted Data
        ' value passes this check.
        If _Data1 IsNot Nothing AndAlso _Data1.Length > 10 Then
            DisplaySDSCommon.DrawSDS100(e.Graphics, _specialfont, _smallfont, _largefont, False, False, False, _SDSDisplayColorLayoutId, _ForePen, _ForeBrush, _Data1, _BackPen, _BackBrush, 0, False, False, False)
            ' Draw rectangles so we can see the hotspots if we need to later
            Using grayPen As New Pen(Color.Gray, 1), lightGrayPen As New Pen(Color.LightGray, 1)
                ' Each hotspot gets a gray outline plus a light gray one inset by one pixel, e.g.
                ' (2,2,23,12) also gets (3,3,21,10).
                For i = 0 To _softkeypressed.Length - 1
                    e.Graphics.DrawRectangle(grayPen, _softkeyrect(i))
                    e.Graphics.DrawRectangle(lightGrayPen, New Rectangle(_softkeyrect(i).X + 1, _softkeyrect(i).Y + 1, _softkeyrect(i).Width - 2, _softkeyrect(i).Height - 2))
                Next
            End Using

            ' Selected hotspots get a 4-pixel red frame grown by one pixel up/left and three in
            ' size, e.g. (2,2,23,12) becomes (1,1,26,15).
            Using redPen As New Pen(Color.Red, 4)
                For i = 0 To _softkeypressed.Length - 1
                    If _softkeypressed(i) = True Then
                        e.Graphics.DrawRectangle(redPen, New Rectangle(_softkeyrect(i).X - 1, _softkeyrect(i).Y - 1, _softkeyrect(i).Width + 3, _softkeyrect(i).Height + 3))
                    End If
                Next
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Hit-tests the click against every hotspot, selects the one hit, and reports that element's
    ''' colors; a click outside all hotspots leaves nothing selected.
    ''' </summary>
    Private Sub DisplayColorSelector_MouseDown(sender As Object, e As MouseEventArgs) Handles MyBase.MouseDown
        Dim i As Integer
        Dim line As Integer
        Dim position As Integer

        ' Any previous selection is cleared first, so at most the newly clicked hotspot stays
        ' marked.
        ClearSelection()
        For i = 0 To _softkeyrect.Length - 1
            ' Edges count as inside: (2,2,23,12) covers x 2 to 25 and the next rectangle starts at
            ' 26. Rectangles in each layout sit one pixel apart, so a click hits at most one.
            If e.X >= _softkeyrect(i).X AndAlso e.X <= _softkeyrect(i).X + _softkeyrect(i).Width AndAlso e.Y >= _softkeyrect(i).Y AndAlso e.Y <= _softkeyrect(i).Y + _softkeyrect(i).Height Then
                _softkeypressed(i) = True
                ' Translates the rectangle index into the line/position pair that GetSetSDSColors
                ' expects.
                Lookup(i, line, position)
                ' Called with 0 and empty color strings; its return value becomes the event's
                ' color array.
                RaiseEvent UpdateLableBackColor(Me, DisplaySDSCommon.GetSetSDSColors(_SDSDisplayColorLayoutId, line, position, 0, String.Empty, String.Empty))
            End If
        Next
        ' Repaints so the red frame shows on the new selection.
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Reads line from X and position from Y of the point at Index in the list for the current
    ''' layout group. An unmatched id leaves both ByRef values as the caller passed them.
    ''' </summary>
    Private Sub Lookup(Index As Integer, ByRef line As Integer, ByRef position As Integer)
        Select Case _SDSDisplayColorLayoutId
            Case "ColorLayoutId=1", "ColorLayoutId=6"
                'Lookup - For Simple Color Layout
                line = SimplePoints.Item(Index).X
                position = SimplePoints.Item(Index).Y
            Case "ColorLayoutId=2", "ColorLayoutId=7"
                'Lookup - For Detail Color Layout
                line = DetailPoints.Item(Index).X
                position = DetailPoints.Item(Index).Y
            Case "ColorLayoutId=3", "ColorLayoutId=4", "ColorLayoutId=5"
                'Lookup - For S_CC_WX_TO Color Layout
                line = S_CC_WX_TOPoints.Item(Index).X
                position = S_CC_WX_TOPoints.Item(Index).Y
        End Select
        Exit Sub
    End Sub
    ''' <summary>
    ''' Unmarks every hotspot and repaints; requires the pressed array to be allocated by setting a
    ''' layout id.
    ''' </summary>
    Public Sub ClearSelection()
        Dim i As Integer
        For i = 0 To _softkeypressed.Length - 1
            _softkeypressed(i) = False
        Next
        Me.Invalidate()
    End Sub
    ''' <summary>
    ''' Applies the given foreground and background color strings to every selected element through
    ''' GetSetSDSColors.
    ''' </summary>
    Public Sub NewColor(ByVal FG_NewColor As String, ByVal BG_NewColor As String)
        Dim i As Integer
        Dim line As Integer
        Dim position As Integer
        For i = 0 To _softkeypressed.Length - 1
            If _softkeypressed(i) = True Then
                Lookup(i, line, position)
                ' Called with 2 and the new colors; the return value is not used here.
                DisplaySDSCommon.GetSetSDSColors(_SDSDisplayColorLayoutId, line, position, 2, FG_NewColor, BG_NewColor)
                ' Repeated invalidations within the loop merge into a single pending repaint.
                Me.Invalidate()
            End If
        Next

    End Sub
#End Region

#Region "                               Proprity"
    Public Property DisplayForeColor() As Color
        Get
            Return _DisplayForeColor
        End Get
        Set(ByVal value As Color)
            ' Empty or transparent colors are replaced with DeepSkyBlue so the foreground stays
            ' visible.
            If value = Color.Empty OrElse value = Color.Transparent Then value = Color.DeepSkyBlue
            ' An unchanged color returns early, skipping the brush and pen rebuild and the
            ' repaint.
            If _DisplayForeColor = value Then Exit Property
            _DisplayForeColor = value
            ' The old brush and pen are disposed before being replaced so their GDI handles are
            ' released.
            If _ForeBrush IsNot Nothing Then _ForeBrush.Dispose()
            _ForeBrush = New SolidBrush(_DisplayForeColor)

            If _ForePen IsNot Nothing Then _ForePen.Dispose()
            _ForePen = New Pen(_DisplayForeColor)
            Me.Invalidate()
        End Set
    End Property


    ' Back color property, set value then set the brush object
    Public Property DisplayBackColor1() As Color

        Get
            Return _DisplayBackColor
        End Get

        Set(ByVal value As Color)

            ' Empty or transparent backgrounds fall back to Black.
            If value = Color.Empty OrElse value = Color.Transparent Then value = Color.Black
            If _DisplayBackColor = value Then Exit Property
            _DisplayBackColor = value
            If _BackBrush IsNot Nothing Then _BackBrush.Dispose()
            _BackBrush = New SolidBrush(_DisplayBackColor)
            If _BackPen IsNot Nothing Then _BackPen.Dispose()
            _BackPen = New Pen(_DisplayBackColor)
            ' The control's own background follows, so areas DrawSDS100 doesn't cover match the
            ' display color.
            MyBase.BackColor = _DisplayBackColor
            Me.Invalidate()
        End Set

    End Property
    ''' <summary>
    ''' Accepts a comma-separated record to display; null, short or repeated values are ignored
    ''' without repainting.
    ''' </summary>
    Public WriteOnly Property Data() As String
        Set(ByVal value As String)
            ' A Static local in an instance member keeps its value per control instance between
            ' calls.
            Static previousValue As String

            If value Is Nothing Then Exit Property
            ' At least 10 commas, i.e. 11 or more fields, are required; "a,b,c" with 2 commas is
            ' rejected.
            If General.CountChar(value, ",") < 10 Then Exit Property 'value must have at least 10 entries
            ' Under Option Compare Text this comparison ignores case, so a value differing only in
            ' letter case counts as a repeat.
            If value = previousValue Then Exit Property
            previousValue = value
            ' Splits on the comma character; empty fields between adjacent commas are kept as
            ' empty strings.
            _Data1 = value.Split(Chr(44))
            Me.Invalidate()
        End Set
    End Property
    ''' <summary>
    ''' Selects the layout and rebuilds its hotspot rectangles; the ids used by Lookup and
    ''' GetSetSDSColors come from this same value.
    ''' </summary>
    Public Property SDSDisplayColorLayoutId() As String
        Get
            Return _SDSDisplayColorLayoutId
        End Get
        Set(ByVal value As String)
            _SDSDisplayColorLayoutId = value
            ' Ids 1 and 6 share one geometry, 2 and 7 another, and 3, 4 and 5 a third, matching
            ' the groups in Lookup. Any other id keeps the previous arrays.
            Select Case _SDSDisplayColorLayoutId
                Case "ColorLayoutId=1", "ColorLayoutId=6"
                    ' ReDim allocates fresh arrays, so every pressed flag starts False and any
                    ' earlier selection is dropped.
                    ReDim _softkeyrect(39)
                    ReDim _softkeypressed(39)

                    _softkeyrect(0) = New Rectangle(2, 2, 23, 12)
                    _softkeyrect(1) = New Rectangle(26, 2, 71, 12)
                    _softkeyrect(2) = New Rectangle(98, 2, 71, 12)
                    _softkeyrect(3) = New Rectangle(170, 2, 71, 12)
                    _softkeyrect(4) = New Rectangle(242, 2, 71, 12)
                    _softkeyrect(5) = New Rectangle(314, 2, 23, 12)
                    _softkeyrect(6) = New Rectangle(338, 2, 23, 12)

                    _softkeyrect(7) = New Rectangle(2, 15, 23, 12)
                    _softkeyrect(8) = New Rectangle(26, 15, 71, 12)
                    _softkeyrect(9) = New Rectangle(98, 15, 71, 12)
                    _softkeyrect(10) = New Rectangle(170, 15, 71, 12)
                    _softkeyrect(11) = New Rectangle(242, 15, 71, 12)
                    _softkeyrect(12) = New Rectangle(314, 15, 23, 12)
                    _softkeyrect(13) = New Rectangle(338, 15, 23, 12)

                    ' Tall regions such as this one (51 pixels high) cover the multi-row text
                    ' areas; rows of 12-pixel cells step by 13 to leave the one-pixel gap.
                    _softkeyrect(14) = New Rectangle(2, 28, 359, 51)

                    _softkeyrect(15) = New Rectangle(2, 80, 312, 12)
                    _softkeyrect(16) = New Rectangle(315, 80, 46, 12)

                    _softkeyrect(17) = New Rectangle(2, 93, 359, 51)

                    _softkeyrect(18) = New Rectangle(2, 145, 312, 12)
                    _softkeyrect(19) = New Rectangle(315, 145, 46, 12)

                    _softkeyrect(20) = New Rectangle(2, 158, 359, 51)

                    _softkeyrect(21) = New Rectangle(2, 210, 312, 12)
                    _softkeyrect(22) = New Rectangle(315, 210, 46, 12)

                    _softkeyrect(23) = New Rectangle(2, 223, 191, 12)
                    _softkeyrect(24) = New Rectangle(194, 223, 167, 12)
                    _softkeyrect(25) = New Rectangle(2, 236, 35, 12)
                    _softkeyrect(26) = New Rectangle(38, 236, 35, 12)
                    _softkeyrect(27) = New Rectangle(74, 236, 35, 12)
                    _softkeyrect(28) = New Rectangle(110, 236, 35, 12)
                    _softkeyrect(29) = New Rectangle(146, 236, 35, 12)
                    _softkeyrect(30) = New Rectangle(182, 236, 35, 12)
                    _softkeyrect(31) = New Rectangle(218, 236, 35, 12)
                    _softkeyrect(32) = New Rectangle(254, 236, 35, 12)
                    _softkeyrect(33) = New Rectangle(290, 236, 35, 12)
                    _softkeyrect(34) = New Rectangle(326, 236, 35, 12)

                    _softkeyrect(35) = New Rectangle(2, 249, 108, 12)
                    _softkeyrect(36) = New Rectangle(111, 249, 10, 12)
                    _softkeyrect(37) = New Rectangle(122, 249, 119, 12)
                    _softkeyrect(38) = New Rectangle(242, 249, 10, 12)
                    _softkeyrect(39) = New Rectangle(253, 249, 108, 12)

                Case "ColorLayoutId=2", "ColorLayoutId=7"
                    ' Fifty hotspots, indexes 0 to 49; DetailPoints must have an entry for each.
                    ReDim _softkeyrect(49)
                    ReDim _softkeypressed(49)


                    _softkeyrect(0) = New Rectangle(2, 2, 23, 12)
                    _softkeyrect(1) = New Rectangle(26, 2, 71, 12)
                    _softkeyrect(2) = New Rectangle(98, 2, 71, 12)
                    _softkeyrect(3) = New Rectangle(170, 2, 71, 12)
                    _softkeyrect(4) = New Rectangle(242, 2, 71, 12)
                    _softkeyrect(5) = New Rectangle(314, 2, 23, 12)
                    _softkeyrect(6) = New Rectangle(338, 2, 23, 12)

                    _softkeyrect(7) = New Rectangle(2, 15, 167, 12)
                    _softkeyrect(8) = New Rectangle(170, 15, 71, 12)
                    _softkeyrect(9) = New Rectangle(242, 15, 71, 12)
                    _softkeyrect(10) = New Rectangle(314, 15, 23, 12)
                    _softkeyrect(11) = New Rectangle(338, 15, 23, 12)

                    _softkeyrect(12) = New Rectangle(2, 28, 191, 12)
                    _softkeyrect(13) = New Rectangle(194, 28, 167, 12)
                    _softkeyrect(14) = New Rectangle(2, 41, 191, 12)
                    _softkeyrect(15) = New Rectangle(194, 41, 167, 12)
                    _softkeyrect(16) = New Rectangle(2, 54, 359, 25)

                    _softkeyrect(17) = New Rectangle(2, 80, 312, 12)
                    _softkeyrect(18) = New Rectangle(315, 80, 46, 12)

                    _softkeyrect(19) = New Rectangle(2, 93, 359, 25)

                    _softkeyrect(20) = New Rectangle(2, 119, 312, 12)
                    _softkeyrect(21) = New Rectangle(315, 119, 46, 12)

                    _softkeyrect(22) = New Rectangle(2, 132, 359, 25)

                    _softkeyrect(23) = New Rectangle(2, 158, 312, 12)
                    _softkeyrect(24) = New Rectangle(315, 158, 46, 12)

                    _softkeyrect(25) = New Rectangle(2, 171, 191, 12)
                    _softkeyrect(26) = New Rectangle(194, 171, 167, 12)
                    _softkeyrect(27) = New Rectangle(2, 184, 191, 12)
                    _softkeyrect(28) = New Rectangle(194, 184, 167, 12)
                    _softkeyrect(29) = New Rectangle(2, 197, 191, 12)
                    _softkeyrect(30) = New Rectangle(194, 197, 167, 12)
                    _softkeyrect(31) = New Rectangle(2, 210, 191, 12)
                    _softkeyrect(32) = New Rectangle(194, 210, 167, 12)
                    _softkeyrect(33) = New Rectangle(2, 223, 191, 12)
                    _softkeyrect(34) = New Rectangle(194, 223, 167, 12)

                    _softkeyrect(35) = New Rectangle(2, 236, 35, 12)
                    _softkeyrect(36) = New Rectangle(38, 236, 35, 12)
                    _softkeyrect(37) = New Rectangle(74, 236, 35, 12)
                    _softkeyrect(38) = New Rectangle(110, 236, 35, 12)
                    _softkeyrect(39) = New Rectangle(146, 236, 35, 12)
                    _softkeyrect(40) = New Rectangle(182, 236, 35, 12)
                    _softkeyrect(41) = New Rectangle(218, 236, 35, 12)
                    _softkeyrect(42) = New Rectangle(254, 236, 35, 12)
                    _softkeyrect(43) = New Rectangle(290, 236, 35, 12)
                    _softkeyrect(44) = New Rectangle(326, 236, 35, 12)

                    _softkeyrect(45) = New Rectangle(2, 249, 108, 12)
                    _softkeyrect(46) = New Rectangle(111, 249, 10, 12)
                    _softkeyrect(47) = New Rectangle(122, 249, 119, 12)
                    _softkeyrect(48) = New Rectangle(242, 249, 10, 12)
                    _softkeyrect(49) = New Rectangle(253, 249, 108, 12)

                Case "ColorLayoutId=3", "ColorLayoutId=4", "ColorLayoutId=5"
                    ' Forty-five hotspots, indexes 0 to 44, looked up in S_CC_WX_TOPoints.
                    ReDim _softkeyrect(44)
                    ReDim _softkeypressed(44)

                    _softkeyrect(0) = New Rectangle(2, 2, 23, 12)
                    _softkeyrect(1) = New Rectangle(26, 2, 71, 12)
                    _softkeyrect(2) = New Rectangle(98, 2, 71, 12)
                    _softkeyrect(3) = New Rectangle(170, 2, 71, 12)
                    _softkeyrect(4) = New Rectangle(242, 2, 71, 12)
                    _softkeyrect(5) = New Rectangle(314, 2, 23, 12)
                    _softkeyrect(6) = New Rectangle(338, 2, 23, 12)

                    _softkeyrect(7) = New Rectangle(2, 15, 167, 12)
                    _softkeyrect(8) = New Rectangle(170, 15, 71, 12)
                    _softkeyrect(9) = New Rectangle(242, 15, 71, 12)
                    _softkeyrect(10) = New Rectangle(314, 15, 23, 12)
                    _softkeyrect(11) = New Rectangle(338, 15, 23, 12)

                    _softkeyrect(12) = New Rectangle(2, 28, 191, 12)
                    _softkeyrect(13) = New Rectangle(194, 28, 167, 12)
                    _softkeyrect(14) = New Rectangle(2, 41, 191, 12)
                    _softkeyrect(15) = New Rectangle(194, 41, 167, 12)

                    _softkeyrect(16) = New Rectangle(2, 54, 359, 25)
                    _softkeyrect(17) = New Rectangle(2, 80, 359, 25)
                    _softkeyrect(18) = New Rectangle(2, 106, 359, 25)

                    _softkeyrect(19) = New Rectangle(2, 132, 191, 12)
                    _softkeyrect(20) = New Rectangle(194, 132, 73, 12)
                    _softkeyrect(21) = New Rectangle(268, 132, 46, 12)
                    _softkeyrect(22) = New Rectangle(315, 132, 46, 12)

                    _softkeyrect(23) = New Rectangle(2, 145, 359, 51)

                    _softkeyrect(24) = New Rectangle(2, 197, 191, 12)
                    _softkeyrect(25) = New Rectangle(194, 197, 167, 12)
                    _softkeyrect(26) = New Rectangle(2, 210, 191, 12)
                    _softkeyrect(27) = New Rectangle(194, 210, 167, 12)
                    _softkeyrect(28) = New Rectangle(2, 223, 191, 12)
                    _softkeyrect(29) = New Rectangle(194, 223, 167, 12)

                    _softkeyrect(30) = New Rectangle(2, 236, 35, 12)
                    _softkeyrect(31) = New Rectangle(38, 236, 35, 12)
                    _softkeyrect(32) = New Rectangle(74, 236, 35, 12)
                    _softkeyrect(33) = New Rectangle(110, 236, 35, 12)
                    _softkeyrect(34) = New Rectangle(146, 236, 35, 12)
                    _softkeyrect(35) = New Rectangle(182, 236, 35, 12)
                    _softkeyrect(36) = New Rectangle(218, 236, 35, 12)
                    _softkeyrect(37) = New Rectangle(254, 236, 35, 12)
                    _softkeyrect(38) = New Rectangle(290, 236, 35, 12)
                    _softkeyrect(39) = New Rectangle(326, 236, 35, 12)

                    _softkeyrect(40) = New Rectangle(2, 249, 108, 12)
                    _softkeyrect(41) = New Rectangle(111, 249, 10, 12)
                    _softkeyrect(42) = New Rectangle(122, 249, 119, 12)
                    _softkeyrect(43) = New Rectangle(242, 249, 10, 12)
                    _softkeyrect(44) = New Rectangle(253, 249, 108, 12)
            End Select
            ' Repaints so the outlines match the new layout, including when the id matched no
            ' case.
            Me.Invalidate()
        End Set

    End Property

#End Region
End Class
