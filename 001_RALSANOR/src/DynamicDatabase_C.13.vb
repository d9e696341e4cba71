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

    ''' <summary>
    ''' Reads the card's favorites into the tree; saving then puts them in the favorites file.
    ''' Returns False when the card holds no f_list.cfg.
    ''' </summary>
    Public Function ScannerRead(ByVal Drive As String) As Boolean
        Dim Folder As String = FavoritesFolder(Drive)
        Return ReadFavoritesLists(Function(Name) If(File.Exists(Path.Combine(Folder, Name)), File.ReadAllLines(Path.Combine(Folder, Name)), Nothing))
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
        UpdateCaption()
        Return True
    End Function

    ''' <summary>
    ''' Writes the tree to the card: f_list.cfg and, for the n-th favorites list, f_00000n.hpd.
    ''' </summary>
    Public Sub ScannerWrite(ByVal Drive As String)
        Dim Folder As String = FavoritesFolder(Drive)
        Directory.CreateDirectory(Folder)
        WriteFavoritesLists(Sub(Name, Lines) File.WriteAllLines(Path.Combine(Folder, Name), Lines))
    End Sub

    ''' <summary>Writes f_list.cfg and the list files through WriteLines.</summary>
    Private Sub WriteFavoritesLists(ByVal WriteLines As Action(Of String, IEnumerable(Of String)))
        FinishEdits()
        Dim ListLines As New List(Of String)(FileHeader)
        Dim Number As Integer = 0
        For Each List As TreeNode In TreeView101.Nodes
            Number += 1
            Dim FileName As String = "f_" & Number.ToString("000000") & ".hpd"
            Dim f() As String = List.Tag.ToString.Split(vbTab(0))
            If f.Length > 2 Then f(2) = FileName
            ListLines.Add(String.Join(vbTab, f))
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
        If String.IsNullOrEmpty(Drive) OrElse CloseDBFile() Then Exit Sub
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
        Try
            ScannerWrite(Drive)
            Message(Me, "Finished writing to the scanner")
        Catch ex As Exception
            Message(Me, "Error writing to the scanner" & vbCr & vbCr & ex.Message)
        End Try
    End Sub

    ''' <summary>The card's favorites_lists folder on the scanner's FTP server (SDS200).</summary>
    Private Function FTPFavoritesPath(ByVal Name As String) As String
        Return "/" & sdRoot & "/favorites_lists/" & Name
    End Function

    Private Sub FTPScannerReadMenuItem_Click(sender As Object, e As EventArgs) Handles FTPScannerReadMenuItem.Click
        Using FTP As New FrmFTP_C With {.Tag = "FTP Scanner Read"}
            If FTP.ShowDialog(Me) <> DialogResult.OK OrElse CloseDBFile() Then Exit Sub
            Dim FTPError As String = String.Empty
            Dim Read As Boolean = ReadFavoritesLists(Function(Name) If(FTP.FileExists(FTPFavoritesPath(Name), FTPError),
                FTP.ReadFile(FTPFavoritesPath(Name), FTPError).Split({vbCrLf, vbLf}, StringSplitOptions.None), Nothing))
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
            Dim FTPError As String = String.Empty
            WriteFavoritesLists(Sub(Name, Lines) If FTPError = String.Empty Then FTP.WriteFiles(FTPFavoritesPath(Name), String.Join(vbCrLf, Lines) & vbCrLf, FTPError))
            Message(Me, If(FTPError = String.Empty, "Finished writing to the scanner", "Error writing to the scanner" & vbCr & vbCr & FTPError))
        End Using
    End Sub

End Class
