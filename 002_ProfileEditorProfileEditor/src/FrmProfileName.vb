''' <summary>
''' Dialog that asks for a new profile name and folder, with the folder box starting at
''' Main.ProfileFolder. Confirming with a blank name closes it as Cancel. A name whose folder\name
''' directory already exists shows a message and keeps the dialog open. Otherwise the folder and
''' name are written back to Main.ProfileFolder and Main.ProfileName before the dialog closes as OK.
''' The folder button opens a folder browser and stores the chosen path with a trailing backslash.
''' </summary>
Public Class FrmProfileName

    Private Sub EnterProfileName_Load(sender As Object, e As EventArgs) Handles Me.Load
        TextBoxProfileFolder.Text = Main.ProfileFolder
    End Sub

    Private Sub button1_Click(sender As Object, e As EventArgs) Handles button1.Click
        If TextBoxProfileName.Text.Trim <> String.Empty Then
            If IO.Directory.Exists(TextBoxProfileFolder.Text & "\" & TextBoxProfileName.Text) Then
                General.Message(Me, "Profile already exist" & vbCr & vbCr & TextBoxProfileName.Text)
            Else
                Main.ProfileFolder = TextBoxProfileFolder.Text
                Main.ProfileName = TextBoxProfileName.Text
                Me.DialogResult = DialogResult.OK

            End If
        Else
            Me.DialogResult = DialogResult.Cancel
        End If
    End Sub

    Private Sub ChangeFolder_Button_Click(sender As Object, e As EventArgs) Handles ChangeFolder_Button.Click
        Dim FolderBrowser As New MyFolderBrowserDialog

        FolderBrowser.Description = "Select A Folder For The New Profile"
        FolderBrowser.SelectedPath = System.IO.Path.GetDirectoryName(TextBoxProfileFolder.Text)
        FolderBrowser.ShowNewFolderButton = True

        If FolderBrowser.ShowDialog() = DialogResult.OK Then
            TextBoxProfileFolder.Text = FolderBrowser.SelectedPath & "\"
        End If
    End Sub
End Class
