Option Compare Text

''' <summary>
''' TreeView Sorting class for the form FrmImportTree_B;
''' the sorting is firstly based on the "SIN" strings, follewed by "SIF", "GIN". 
''' Also the different items are sorted by the Names. 
''' </summary>
''' <remarks></remarks>
Public Class TreeViewSorAlpha_SitesTop
    Implements System.Collections.IComparer

    Private _tnodex As System.Windows.Forms.TreeNode
    Private _tnodey As System.Windows.Forms.TreeNode
    Private _data() As String

    Private _x As String = String.Empty
    Private _y As String = String.Empty
    Private _result As Integer

    ''' <summary>
    ''' Public constructor of the class TreeViewSorAlpha_SitesTop
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
    End Sub

    ''' <summary>
    ''' compare the value of two tree view nodes
    ''' </summary>
    ''' <param name="x"></param>
    ''' <param name="y"></param>
    ''' <returns>the result is descending or ascending or remain unchanged</returns>
    ''' <remarks></remarks>
    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
        ' Any non-null argument that is not a TreeNode throws here.
        Me._tnodex = CType(x, TreeNode)
        Me._tnodey = CType(y, TreeNode)

        ' Handling of null situations
        If Me._tnodex Is Nothing OrElse Me._tnodey Is Nothing Then Return 0

        ' Tag must be a non-null comma-separated record; SIN, SIF and GIN need four fields, the
        ' others three.
        _data = Me._tnodex.Tag.ToString.Split(",")
        Select Case _data(0)
            Case "SIN"
                Me._x = _data(3)
            Case "SIF"
                ' For example, a SIF named North gets the key ANorth and a GIN named North gets
                ' ZNorth.
                Me._x = "A" & _data(3)
            Case "GIN"
                Me._x = "Z" & _data(3)
            Case "CIN"
                Me._x = _data(2)
            Case "TFQ"
                Me._x = _data(2)
            Case "TIN"
                Me._x = _data(2)
        End Select

        _data = Me._tnodey.Tag.ToString.Split(",")
        Select Case _data(0)
            Case "SIN"
                Me._y = _data(3)
            Case "SIF"
                Me._y = "A" & _data(3)
            Case "GIN"
                Me._y = "Z" & _data(3)
            Case "CIN"
                Me._y = _data(2)
            Case "TFQ"
                Me._y = _data(2)
            Case "TIN"
                Me._y = _data(2)

        End Select

        ' String.CompareTo is culture-sensitive and not governed by Option Compare Text, which
        ' affects only the Select Case tests.
        Me._result = Me._x.CompareTo(Me._y)
        Return _result

    End Function

End Class
