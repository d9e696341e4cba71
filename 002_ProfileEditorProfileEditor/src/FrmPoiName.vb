''' <summary>
''' Dialog that accepts a trimmed location name only if it is non-empty and, after
''' ReplaceNoSpacesToLower on both sides, differs from the first element of every entry in the list
''' passed to the constructor; on success it sets DialogResult to OK.
''' </summary>
Public Class FrmPoiName
    Private ExistNameList As List(Of String())
    Sub New()
        InitializeComponent()
    End Sub
    Sub New(ExistNameList As List(Of String()))
        Me.New()
        ' Chains to the parameterless constructor so InitializeComponent runs before the list is
        ' stored.
        Me.ExistNameList = ExistNameList
    End Sub

    Private Sub button1_Click(sender As Object, e As EventArgs) Handles button1.Click
        ' Returning with no DialogResult keeps the dialog open so the user can correct the name.
        If FileNameTextBox.Text = String.Empty Then Message(Me, "Enter Location Name") : Exit Sub
        For Each EntryInfo In ExistNameList
            ' Spacing and case are ignored on both sides, so with that helper "Home Base" is
            ' rejected when "homebase" is already in the list.
            If EntryInfo(0).Trim.ReplaceNoSpacesToLower = FileNameTextBox.Text.ReplaceNoSpacesToLower Then Message(Me, "Location Name already exist") : Exit Sub
        Next
        DialogResult = DialogResult.OK
    End Sub
    Private Sub FileNameTextBox_LostFocus(sender As Object, e As EventArgs) Handles FileNameTextBox.LostFocus
        ' Trimming on focus loss means the value checked in button1_Click normally has no outer
        ' spaces.
        FileNameTextBox.Text = FileNameTextBox.Text.Trim
    End Sub
End Class
