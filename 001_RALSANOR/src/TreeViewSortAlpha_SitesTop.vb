' Orders tree nodes by a key built from their comma-separated Tag, whose first field names the
' record kind and picks which fields form the key. SIF keys begin with AAAA and GIN keys usually
' with ZZZZ, so SIF nodes group ahead of GIN nodes, and the result of Get_scid_sitid_tgcid is
' appended to both kinds of key.
Option Compare Text

Public Class TreeViewSortAlpha_SitesTop
    Implements IComparer

    Dim _tnodex As TreeNode
    Dim _tnodey As TreeNode
    Dim _data() As String
    Dim _x As String = String.Empty
    Dim _y As String = String.Empty
    Dim _result As Integer

    Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        _tnodex = CType(x, TreeNode)
        _tnodey = CType(y, TreeNode)
        If _tnodex Is Nothing Or _tnodey Is Nothing Then
            Return 0
        End If

        'x
        _data = _tnodex.Tag.ToString.Split(",")
        ' Under Option Compare Text these kind codes match regardless of case.
        Select Case _data(0)
            Case "SIN"
                _x = _data(3)
            Case "SIF"
                _x = "AAAA" & _data(3) & Get_scid_sitid_tgcid(_tnodex.Tag.ToString)
            Case "GIN"
                ' When the global flag is off, every GIN node sorts after the SIF nodes; when it
                ' is on, a C in field 2 places the node among the AAAA keys and a T places it
                ' after them.
                If ScannerSingleSiteDMA = False Then
                    _x = "ZZZZ" & _data(3) & Get_scid_sitid_tgcid(_tnodex.Tag.ToString)
                ElseIf ScannerSingleSiteDMA = True Then
                    If _data(2) = "C" Then
                        _x = "AAAA" & _data(3) & Get_scid_sitid_tgcid(_tnodex.Tag.ToString)
                    ElseIf _data(2) = "T" Then
                        _x = "ZZZZ" & _data(3) & Get_scid_sitid_tgcid(_tnodex.Tag.ToString)
                    End If
                End If

            Case "CIN"
                _x = _data(2)
            Case "TFQ"
                ' Fields 2 and 3 are joined by a dash, e.g. A and B give A-B.
                _x = _data(2) & "-" & _data(3)
            Case "TIN"
                _x = _data(2)
        End Select

        'y
        _data = _tnodey.Tag.ToString.Split(",")
        Select Case _data(0)
            Case "SIN"
                _y = _data(3)
            Case "SIF"
                _y = "AAAA" & _data(3) & Get_scid_sitid_tgcid(_tnodey.Tag.ToString)
            Case "GIN"
                If ScannerSingleSiteDMA = False Then
                    _y = "ZZZZ" & _data(3) & Get_scid_sitid_tgcid(_tnodey.Tag.ToString)
                ElseIf ScannerSingleSiteDMA = True Then
                    If _data(2) = "C" Then
                        _y = "AAAA" & _data(3) & Get_scid_sitid_tgcid(_tnodey.Tag.ToString)
                    ElseIf _data(2) = "T" Then
                        _y = "ZZZZ" & _data(3) & Get_scid_sitid_tgcid(_tnodey.Tag.ToString)
                    End If
                End If
            Case "CIN"
                _y = _data(2)
            Case "TFQ"
                _y = _data(2) & "-" & _data(3)
            Case "TIN"
                _y = _data(2)
        End Select

        ' String.CompareTo uses the current culture and is not governed by Option Compare.
        _result = _x.CompareTo(_y)
        Return _result
    End Function

End Class
