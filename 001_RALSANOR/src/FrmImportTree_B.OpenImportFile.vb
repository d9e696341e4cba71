' Lets the user pick a database or Sentinel export file, reads its records into an ArrayList and
' shows them as a tree for import. ShowImport passes the path and the chosen file type (Tag) to a
' new instance. Its Load handler reads the file, can reduce each system to one site through
' Import_SingleSite, and fills TreeView101. Option Compare Text makes the "SIN", "SIF" and "GIN"
' prefix tests case-insensitive.
Option Compare Text

Partial Class FrmImportTree_B
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Path set by the constructor and read by Load, so it must be set before the form is shown.
    ''' </summary>
    Private _FileName As String

    Public Sub New(FileName As String)
        InitializeComponent()
        _FileName = FileName
    End Sub

    ''' <summary>
    ''' Asks for a DMA database file of this program or a Sentinel export file (Kind "4" starts on
    ''' the Sentinel type) and shows its systems for checking and importing into the DMA editor.
    ''' </summary>
    Public Shared Sub ShowImport(Owner As IWin32Window, Kind As String)
        ' FilterIndex is 1-based: Kind "4" preselects the Sentinel filter (2), and any other Kind
        ' preselects the XML filter (1).
        Using d As New OpenFileDialog With {.Filter = "DMA Database File (*.xml)|*.xml|Sentinel Export File (*.txt;*.hpd)|*.txt;*.hpd", .FilterIndex = If(Kind = "4", 2, 1)}
            If d.ShowDialog(Owner) <> DialogResult.OK Then Exit Sub
            ' The parser is chosen by the filter selected when the dialog closed, not by the file
            ' extension. An .xml file opened under the Sentinel filter is therefore read as
            ' Sentinel lines.
            Using Frm As New FrmImportTree_B(d.FileName) With {.Tag = If(d.FilterIndex = 2, "4", String.Empty)}
                Frm.ShowDialog(Owner)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Reads the file into records (a Sentinel export, Tag "4", through Import_Sentinel; on a
    ''' single-site scanner the user keeps one site of each system) and shows them to check.
    ''' </summary>
    Private Sub FrmImportTree_B_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Common_PS_RF.SetFormIcon(Me)
        Text = "Import - " & IO.Path.GetFileName(_FileName)
        Dim arrlist As ArrayList
        Try
            If CStr(Tag) = "4" Then
                arrlist = New ArrayList(IO.File.ReadAllLines(_FileName))
                Import_Sentinel(arrlist)
            Else
                arrlist = New ArrayList(XDocument.Load(_FileName).Root.Elements("Record").Select(Function(r) r.Value).ToList)
            End If
        Catch ex As Exception
            ' After a read or parse failure, the tree stays empty and the single-site step is
            ' skipped.
            General.Message(Me, "Error Retriving Data From:" & vbCr & vbCr & _FileName & vbCr & vbCr & ex.Message)
            Exit Sub
        End Try
        If ScannerSingleSiteDMA Then
            ' One record a line, as in the database file, so each site block starts two lines below its system.
            arrlist = New ArrayList(arrlist.Cast(Of String).SelectMany(Function(l) l.Split({vbCrLf}, StringSplitOptions.None)).ToList)
            Import_SingleSite(arrlist)
        End If
        DynamicDatabase_B.LinesToNodes(arrlist.Cast(Of String), TreeView101.Nodes)
    End Sub

    ''' <summary>
    ''' Works in place on arrlist. For each SIN record with two or more SIF sites before the next
    ''' SIN, it removes every site block and reinserts only the one chosen in FrmImportSingleSite_B.
    ''' A block is a SIF line plus the lines that follow it up to the next SIN, GIN or SIF. Example:
    ''' SIN, X, SIF a, a1, SIF b, b1, GIN g becomes SIN, X, GIN g; choosing index 1 gives SIN, X,
    ''' SIF b, b1, GIN g.
    ''' </summary>
    Private Sub Import_SingleSite(ByRef arrlist As ArrayList)
        Dim Cur_byte(), cur_str As String
        Dim n, s, lstart, lend As Integer
        Dim sif_part As Integer
        Dim sif_arr() As ArrayList
        Dim arr_all As ArrayList

        For n = 0 To arrlist.Count - 1
            ' The For bound is fixed on entry while removals shrink the list, so this guard stops
            ' reads past its end.
            If n > arrlist.Count - 1 Then Exit For
            cur_str = arrlist.Item(n)
            cur_byte = cur_str.Split(",")
            Select Case cur_byte(0)
                Case "SIN"
                    sif_part = 0
                    lstart = n
                    ' The first pass only counts SIF lines up to the next SIN or the list end. A
                    ' system with zero or one site is left unchanged.
                    While True
                        lstart = lstart + 1
                        If lstart + 1 > arrlist.Count Then Exit While
                        If Mid(arrlist.Item(lstart), 1, 3) = "SIN" Then Exit While
                        If Mid(arrlist.Item(lstart), 1, 3) = "SIF" Then
                            sif_part = sif_part + 1
                        End If
                    End While
                    If sif_part > 1 Then
                        s = 0
                        ReDim sif_arr(sif_part - 1)
                        lstart = n
                        While True
                            lstart = lstart + 1
                            If lstart + 1 > arrlist.Count Then Exit While
                            If Mid(arrlist.Item(lstart), 1, 3) = "SIN" Then Exit While
                            If Mid(arrlist.Item(lstart), 1, 3) = "SIF" Then
                                sif_arr(s) = New ArrayList
                                sif_arr(s).Add(CStr(arrlist.Item(lstart)))
                                arrlist.RemoveAt(lstart)
                                ' Stepping back after RemoveAt keeps the index on the line that
                                ' slid into the removed slot; lend does the same.
                                lstart -= 1
                                lend = lstart
                                While True
                                    lend = lend + 1
                                    If lend + 1 > arrlist.Count Then Exit While
                                    If Mid(arrlist.Item(lend), 1, 3) = "SIN" Then Exit While
                                    If Mid(arrlist.Item(lend), 1, 3) = "GIN" Then Exit While
                                    If Mid(arrlist.Item(lend), 1, 3) = "SIF" Then Exit While
                                    sif_arr(s).Add(CStr(arrlist.Item(lend)))
                                    arrlist.RemoveAt(lend)
                                    lend = lend - 1
                                End While
                                s = s + 1
                            End If
                        End While
                        arr_all = New ArrayList
                        For ii As Integer = 0 To sif_arr.Length - 1
                            ' The dialog lists the first line of each block, its SIF header, and a
                            ' list position equals its index in sif_arr.
                            If sif_arr(ii) IsNot Nothing Then arr_all.Add(sif_arr(ii).Item(0))
                        Next ii
                        Dim f4 As New FrmImportSingleSite_B
                        f4.Tag = arr_all.Cast(Of String).ToList
                        f4.TextBox1.Text = cur_byte(3)
                        f4.ShowDialog(Me)
                        ' A block is reinserted only when Tag holds a non-negative number after
                        ' the dialog; otherwise the system keeps none of its sites. Inserting back
                        ' to front at one position keeps the block's lines in their original
                        ' order.
                        If IsNumericStr(f4.Tag) Then
                            If CInt(f4.Tag) > -1 Then
                                For s = sif_arr(f4.Tag).Count - 1 To 0 Step -1
                                    arrlist.Insert(n + 2, sif_arr(f4.Tag).Item(s))
                                Next s
                            End If
                        End If
                        f4.Close()
                        f4.Dispose()
                        f4 = Nothing
                    End If
            End Select
        Next n


    End Sub

End Class
