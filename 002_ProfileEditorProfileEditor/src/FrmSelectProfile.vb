''' <summary>
''' Dialog for choosing a profile: every directory beneath the shown folder, searched recursively,
''' that contains a profile.cfg file is listed by its full path. GetProfiles rebuilds the list on
''' load, after a folder change and after CreateButton calls Main.fMain.CreateNewProfile. It
''' preselects the first path whose last folder equals Main.ProfileName, else the first item, and
''' swallows search errors. OK always stores the folder in Main.ProfileFolder, then closes as OK
''' with the selected path's last segment as Main.ProfileName, or as Cancel when nothing is
''' selected. SaveAs must be set before showing. Delete removes the selected directory recursively
''' after confirmation.
''' </summary>
Public Class FrmSelectProfile

    Public SaveAs As Boolean
    Private tempProfilePathName As String

    Private Sub EnterProfileName_Load(sender As Object, e As EventArgs) Handles Me.Load
        TextBoxProfileFolder.Text = Main.ProfileFolder
        GetProfiles()

        If Not SaveAs Then
            CreateButton.Enabled = False
        Else
            CreateButton.Enabled = True
            CreateButton.Select()
        End If
    End Sub

    Private Sub ChangeFolder_Button_Click_1(sender As Object, e As EventArgs) Handles ChangeFolder_Button.Click
        Dim FolderBrowser As New MyFolderBrowserDialog

        FolderBrowser.Description = "Select A Profile Folder"
        FolderBrowser.SelectedPath = TextBoxProfileFolder.Text
        FolderBrowser.ShowNewFolderButton = True

        If FolderBrowser.ShowDialog() = DialogResult.OK Then
            TextBoxProfileFolder.Text = FolderBrowser.SelectedPath
            GetProfiles()
        End If
    End Sub

    Private Sub Ok_Button_Click(sender As Object, e As EventArgs) Handles Ok_Button.Click
        Main.ProfileFolder = TextBoxProfileFolder.Text
        If Not String.IsNullOrEmpty(tempProfilePathName) Then
            Main.ProfileName = IO.Path.GetFileName(tempProfilePathName)
            DialogResult = DialogResult.OK
        Else
            DialogResult = DialogResult.Cancel
            Exit Sub
        End If

        DialogResult = DialogResult.OK
    End Sub

    Private Sub ListBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox.SelectedIndexChanged
        ' Clears the path when the selection becomes empty.
        If Not ListBox.SelectedItem Is Nothing Then
            tempProfilePathName = ListBox.SelectedItem.ToString
        Else
            tempProfilePathName = Nothing
        End If
    End Sub

    Private Sub Delete_Button_Click(sender As Object, e As EventArgs) Handles Delete_Button.Click
        If ListBox.SelectedIndex = -1 Then
            General.Message(Me, "No profile selected")
            Exit Sub
        End If

        If MyMessageBox.Show(Me, "Delete selected profile" & vbCrLf & vbCrLf & IO.Path.GetFileName(ListBox.SelectedItem.ToString), "Profile Editor", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then
            Exit Sub
        End If

        Try
            IO.Directory.Delete(ListBox.SelectedItem.ToString, True)
            ListBox.Items.Remove(ListBox.SelectedItem)
        Catch ex As Exception
            General.Message(Me, ex.ToString)
        End Try
    End Sub

    Private Sub CreateButton_Click(sender As Object, e As EventArgs) Handles CreateButton.Click
        Main.fMain.CreateNewProfile()
        GetProfiles()
    End Sub

    Private Sub GetProfiles()
        ListBox.Items.Clear()
        Dim SearchFolder As String = TextBoxProfileFolder.Text

        Try
            Dim AllCfg() As String = IO.Directory.GetFiles(SearchFolder, "profile.cfg", IO.SearchOption.AllDirectories)
            For Each Profile As String In AllCfg
                Profile = IO.Path.GetDirectoryName(Profile)
                ListBox.Items.Add(Profile)
            Next
            Dim initIndex As Integer = -1
            For i = 0 To ListBox.Items.Count - 1
                ' First path whose last folder is the current name wins.
                If IO.Path.GetFileName(ListBox.Items(i).ToString) = Main.ProfileName Then
                    initIndex = i
                    Exit For
                End If
            Next
            If initIndex > -1 Then
                ListBox.SelectedIndex = initIndex
            End If

            If ListBox.Items.Count > 0 AndAlso ListBox.SelectedIndex = -1 Then
                ListBox.SelectedIndex = 0
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class
