Option Compare Text

Imports System.IO

''' <summary>
''' Scanner Read and Scanner Write: the favorites on the scanner's card in mass-storage mode,
''' chosen with FrmSelectScanner_C. The card keeps them in sdRoot\favorites_lists: f_list.cfg
''' holds the header and one F-List record a list, whose third field names the list's own file,
''' and that file holds the header and the list's systems, groups and channels.
''' </summary>
Partial Public Class DynamicDatabase_C

    Private Function FavoritesFolder(ByVal Drive As String) As String
        Return Path.Combine(Drive & Path.DirectorySeparatorChar, sdRoot, "favorites_lists")
    End Function

    ''' <summary>A file of the card: profile.cfg in sdRoot, the others in its favorites_lists folder.</summary>
    Private Function CardFile(ByVal Drive As String, ByVal Name As String) As String
        Return If(Name = "profile.cfg", Path.Combine(Drive & Path.DirectorySeparatorChar, sdRoot, Name), Path.Combine(FavoritesFolder(Drive), Name))
    End Function

    ''' <summary>
    ''' Reads the card's favorites into the tree; saving then puts them in the favorites file.
    ''' Returns False when the card holds no f_list.cfg.
    ''' </summary>
    Public Function ScannerRead(ByVal Drive As String) As Boolean
        Return ReadFavoritesLists(Function(Name) CardLines(Drive, Name))
    End Function

    Private Function CardLines(ByVal Drive As String, ByVal Name As String) As String()
        Return If(File.Exists(CardFile(Drive, Name)), File.ReadAllLines(CardFile(Drive, Name)), Nothing)
    End Function

    ''' <summary>
    ''' Reads f_list.cfg and the list files it names through ReadLines, which gives Nothing for a
    ''' file that is not there.
    ''' </summary>
    Private Function ReadFavoritesLists(ByVal ReadLines As Func(Of String, String())) As Boolean
        Dim ListLines() As String = ReadLines("f_list.cfg")
        If ListLines Is Nothing Then Return False
        Dim Lines As New List(Of String)
        For Each Line As String In ListLines
            Lines.Add(Line)
            Dim f() As String = Line.Split(vbTab(0))
            Dim ListFile() As String = If(f(0) = "F-List" AndAlso f.Length > 2 AndAlso f(2) <> String.Empty, ReadLines(f(2)), Nothing)
            If ListFile IsNot Nothing Then
                ' The list file's records from its first system on, with the lines that belong to them.
                Lines.AddRange(ListFile.SkipWhile(Function(l) Not SystemTypes.Contains(l.Split(vbTab(0))(0))).Where(Function(l) l.Split(vbTab(0))(0) <> "F-List"))
            End If
        Next
        LoadFavorites(Lines)
        ' The RadioReference stamps, which the scanner does not keep, come back by list and system name.
        Put_ULDLRRDB_AfterDL_C(Nothing, "From_UL")
        Put_ULDLRRDB_AfterDL_C(Nothing, "From_DL")
        UpdateCaption()
        Return True
    End Function

    ''' <summary>
    ''' Writes the lists chosen in Select Favorites to the card: f_list.cfg and a f_00000n.hpd a list.
    ''' </summary>
    Public Sub ScannerWrite(ByVal Drive As String, ByVal Choice As FrmSelectFavorites_C)
        Directory.CreateDirectory(FavoritesFolder(Drive))
        WriteFavoritesLists(Choice, Function(Name) CardLines(Drive, Name), Sub(Name, Lines) File.WriteAllLines(CardFile(Drive, Name), Lines))
    End Sub

    ''' <summary>
    ''' Select Favorites with every list checked; Nothing when it is cancelled. Title tells the FTP
    ''' write apart.
    ''' </summary>
    Private Function SelectFavorites(ByVal Title As String) As FrmSelectFavorites_C
        Dim Dialog As New FrmSelectFavorites_C With {.Text = Title}
        For Each List As TreeNode In TreeView101.Nodes
            Dialog.TreeView1.Nodes.Add(New TreeNode(List.Text) With {.Tag = List, .Checked = True})
        Next
        If Dialog.ShowDialog(Me) = DialogResult.OK Then Return Dialog
        Dialog.Dispose()
        Return Nothing
    End Function

    ''' <summary>
    ''' Writes the chosen lists through WriteLines: the scanner's other lists stay in f_list.cfg
    ''' (one of the same name is replaced) unless they are erased, and each chosen list goes to a
    ''' file no kept list uses. With the options, its system quick keys are all turned on, and its
    ''' service types and favorites list quick key in the scanner's profile.cfg.
    ''' </summary>
    Private Sub WriteFavoritesLists(ByVal Choice As FrmSelectFavorites_C, ByVal ReadLines As Func(Of String, String()), ByVal WriteLines As Action(Of String, IEnumerable(Of String)))
        FinishEdits()
        Dim Chosen As List(Of TreeNode) = Choice.TreeView1.Nodes.Cast(Of TreeNode).Where(Function(n) n.Checked).Select(Function(n) CType(n.Tag, TreeNode)).ToList
        Get_ULDLRRDB_BeforeULDL_C(Chosen.Select(Function(n) n.Text.ReplaceNoSpacesToLower).ToList, "UL")
        Dim ListLines As New List(Of String)(FileHeader)
        If Not Choice.CheckBox1.Checked Then ListLines.AddRange(If(ReadLines("f_list.cfg"), {}).Select(Function(l) l.Split(vbTab(0))).
            Where(Function(f) f(0) = "F-List" AndAlso f.Length > 2 AndAlso Not Chosen.Any(Function(n) n.Text = f(1))).Select(Function(f) String.Join(vbTab, f)))
        Dim Number As Integer = 0
        Dim ServiceTypes As New List(Of String), ListQuickKeys As New List(Of String)
        For Each List As TreeNode In Chosen
            Dim FileName As String
            Do
                Number += 1
                FileName = "f_" & Number.ToString("000000") & ".hpd"
            Loop While ListLines.Any(Function(l) l.StartsWith("F-List" & vbTab) AndAlso l.Split(vbTab(0)).Skip(2).FirstOrDefault = FileName)
            Dim f As New List(Of String)(List.Tag.ToString.Split(vbTab(0)))
            If f.Count > 2 Then f(2) = FileName
            If Choice.CheckBox4.Checked Then
                Do While f.Count < QuickKeyStatusField + 100
                    f.Add("Off")
                Loop
                For i As Integer = QuickKeyStatusField To QuickKeyStatusField + 99
                    f(i) = "On"
                Next
            End If
            ListLines.Add(String.Join(vbTab, f))
            If Choice.CheckBox2.Checked Then EnumerateTreeViewGetServiceTypes(f(1), ServiceTypes)
            If Choice.CheckBox3.Checked Then EnumerateTreeViewGetFLQKS(f(1), ListQuickKeys)
            Dim Records As New List(Of String)(FileHeader)
            Dim Walk As Action(Of TreeNodeCollection) = Nothing
            Walk = Sub(Nodes As TreeNodeCollection)
                       For Each Node As TreeNode In Nodes
                           Records.Add(Node.Tag.ToString)
                           Walk(Node.Nodes)
                       Next
                   End Sub
            Walk(List.Nodes)
            WriteLines(FileName, Records)
        Next
        WriteLines("f_list.cfg", ListLines)
        If Not (Choice.CheckBox2.Checked OrElse Choice.CheckBox3.Checked) Then Exit Sub
        Dim Profile() As String = ReadLines("profile.cfg")
        If Profile Is Nothing Then Exit Sub
        For i As Integer = 0 To Profile.Length - 1
            Dim p() As String = Profile(i).Split(vbTab(0))
            ' A ServiceType field is the number of its type, a QuickKeys field the key after the first.
            Dim Keys As List(Of String) = If(p(0) = "ServiceType" AndAlso Choice.CheckBox2.Checked, ServiceTypes,
                If(p(0) = "QuickKeys" AndAlso Choice.CheckBox3.Checked, ListQuickKeys.Select(Function(k) If(IsNumericStr(k), CStr(CInt(k) + 1), k)).ToList, Nothing))
            If Keys Is Nothing Then Continue For
            For Each Key As String In Keys
                If IsNumericStr(Key) AndAlso CInt(Key) > 0 AndAlso CInt(Key) < p.Length Then p(CInt(Key)) = "On"
            Next
            Profile(i) = String.Join(vbTab, p)
        Next
        WriteLines("profile.cfg", Profile)
    End Sub

    ''' <summary>The drive of the scanner chosen in FrmSelectScanner_C, or nothing when cancelled.</summary>
    Private Function SelectScannerDrive() As String
        Using Dialog As New FrmSelectScanner_C With {.Tag = "Select Scanner"}
            If Dialog.ShowDialog(Me) <> DialogResult.OK Then Return String.Empty
            Return Dialog.ScannerDrive
        End Using
    End Function

    Private Sub ScannerReadMenuItem_Click(sender As Object, e As EventArgs) Handles ScannerReadMenuItem.Click
        Dim Drive As String = SelectScannerDrive()
        If String.IsNullOrEmpty(Drive) Then Exit Sub
        Get_ULDLRRDB_BeforeULDL_C(Nothing, "DL")
        If CloseDBFile() Then Exit Sub
        If ScannerRead(Drive) Then
            Message(Me, "Finished reading from the scanner")
        Else
            Message(Me, "Error reading from the scanner" & vbCr & vbCr & Path.Combine(FavoritesFolder(Drive), "f_list.cfg") & " not found")
        End If
    End Sub

    Private Sub ScannerWriteMenuItem_Click(sender As Object, e As EventArgs) Handles ScannerWriteMenuItem.Click
        If Not DBOpen Then Exit Sub
        Dim Drive As String = SelectScannerDrive()
        If String.IsNullOrEmpty(Drive) Then Exit Sub
        Using Choice As FrmSelectFavorites_C = SelectFavorites("Select Favorites")
            If Choice Is Nothing Then Exit Sub
            Try
                ScannerWrite(Drive, Choice)
                Message(Me, "Finished writing to the scanner")
            Catch ex As Exception
                Message(Me, "Error writing to the scanner" & vbCr & vbCr & ex.Message)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' The card's favorites_lists folder on the scanner's FTP server (SDS200); profile.cfg is at
    ''' the server's root, where the profile editor reads it.
    ''' </summary>
    Private Function FTPFavoritesPath(ByVal Name As String) As String
        Return If(Name = "profile.cfg", "/", "/" & sdRoot & "/favorites_lists/") & Name
    End Function

    ''' <summary>A file of the FTP server as lines, Nothing when it is not there.</summary>
    Private Function FTPLines(ByVal FTP As FrmFTP_C, ByVal Name As String, ByRef FTPError As String) As String()
        Return If(FTP.FileExists(FTPFavoritesPath(Name), FTPError), FTP.ReadFile(FTPFavoritesPath(Name), FTPError).TrimEnd(ControlChars.Cr, ControlChars.Lf).Split({vbCrLf, vbLf}, StringSplitOptions.None), Nothing)
    End Function

    Private Sub FTPScannerReadMenuItem_Click(sender As Object, e As EventArgs) Handles FTPScannerReadMenuItem.Click
        Using FTP As New FrmFTP_C With {.Tag = "FTP Scanner Read"}
            If FTP.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            Get_ULDLRRDB_BeforeULDL_C(Nothing, "DL")
            If CloseDBFile() Then Exit Sub
            Dim FTPError As String = String.Empty
            Dim Read As Boolean = ReadFavoritesLists(Function(Name) FTPLines(FTP, Name, FTPError))
            If Read AndAlso FTPError = String.Empty Then
                Message(Me, "Finished reading from the scanner")
            Else
                Message(Me, "Error reading from the scanner" & vbCr & vbCr & If(FTPError = String.Empty, FTPFavoritesPath("f_list.cfg") & " not found", FTPError))
            End If
        End Using
    End Sub

    Private Sub FTPScannerWriteMenuItem_Click(sender As Object, e As EventArgs) Handles FTPScannerWriteMenuItem.Click
        If Not DBOpen Then Exit Sub
        Using FTP As New FrmFTP_C With {.Tag = "FTP Scanner Write"}
            If FTP.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            Using Choice As FrmSelectFavorites_C = SelectFavorites("Select Favorites - FTP Write")
                If Choice Is Nothing Then Exit Sub
                Dim FTPError As String = String.Empty
                WriteFavoritesLists(Choice, Function(Name) FTPLines(FTP, Name, FTPError),
                    Sub(Name, Lines) If FTPError = String.Empty Then FTP.WriteFiles(FTPFavoritesPath(Name), String.Join(vbCrLf, Lines) & vbCrLf, FTPError))
                Message(Me, If(FTPError = String.Empty, "Finished writing to the scanner", "Error writing to the scanner" & vbCr & vbCr & FTPError))
            End Using
        End Using
    End Sub

End Class
