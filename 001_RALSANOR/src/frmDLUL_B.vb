' Runs a download from the scanner into the database or an upload from the database to the
' scanner, with the direction set by the form's Tag (1 for download, 2 for upload). Load restores
' the option controls from the bit flags in DLULOptions_B and relabels the form for the direction,
' and FormClosed packs the controls back into those flags. The first activation fills the system
' list, and Button3 starts DynDB_B.DownLoadUpload. While that runs, Button3 reads "Cancel" and
' only sets DLULCancelFlag. Because of Option Compare Text, the "=" tests on button text ignore
' case.
Option Compare Text

Public Class frmDLUL_B

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmDLUL_B_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        ' Each bit of DLULOptions_B drives one control: bits 1 to 16 set the download options and
        ' 32 to 8192 set the upload options, and 512 is skipped. For example, a stored 37 (1+4+32)
        ' checks DLCheckBox1, DLRadioButton1 and ULCheckBox1 and clears all the others.
        If DLULOptions_B And 1 Then DLCheckBox1.Checked = True Else DLCheckBox1.Checked = False
        If DLULOptions_B And 2 Then DLCheckBox2.Checked = True Else DLCheckBox2.Checked = False
        If DLULOptions_B And 4 Then DLRadioButton1.Checked = True Else DLRadioButton1.Checked = False
        If DLULOptions_B And 8 Then DLRadioButton2.Checked = True Else DLRadioButton2.Checked = False
        If DLULOptions_B And 16 Then DLRadioButton3.Checked = True Else DLRadioButton3.Checked = False
        If DLULOptions_B And 32 Then ULCheckBox1.Checked = True Else ULCheckBox1.Checked = False
        If DLULOptions_B And 64 Then ULCheckBox2.Checked = True Else ULCheckBox2.Checked = False
        If DLULOptions_B And 128 Then ULRadioButton1.Checked = True Else ULRadioButton1.Checked = False
        If DLULOptions_B And 256 Then ULRadioButton2.Checked = True Else ULRadioButton2.Checked = False
        If DLULOptions_B And 1024 Then ULRadioButton3.Checked = True Else ULRadioButton3.Checked = False
        If DLULOptions_B And 2048 Then ULRadioButton4.Checked = True Else ULRadioButton4.Checked = False
        If DLULOptions_B And 4096 Then ULRadioButton5.Checked = True Else ULRadioButton5.Checked = False
        If DLULOptions_B And 8192 Then ULRadioButton6.Checked = True Else ULRadioButton6.Checked = False
        Label20.Text = String.Empty
        ' If Tag is neither 1 nor 2, the designer texts and group visibility stay as they are.
        If CInt(Me.Tag) = 1 Then
            Me.Text = "Download From Scanner"
            ULGroupBox.Visible = False
            DLGroupBox.Visible = True
            Button3.Text = "Download"
            Label18.Text = "Select Systems In The Scanner"
            Label1.Text = "D/L Systems To Database"
            Label3.Text = "D/L Groups / Sites To Database"
            Label5.Text = "D/L Channels To Database"
            Label7.Text = "D/L Locations To Database"
            Label15.Visible = False
            Label16.Visible = False
        ElseIf CInt(Me.Tag) = 2 Then
            Me.Text = "Upload To Scanner"
            ULGroupBox.Visible = True
            DLGroupBox.Visible = False
            Button3.Text = "Upload"
            Label18.Text = "Select Systems In The Database"
            Label1.Text = "U/L Systems To Scanner"
            Label5.Text = "U/L Channels To Scanner"
            Label3.Text = "U/L Groups / Sites To Scanner"
            Label7.Text = "U/L Locations To Scanner"
            Label15.Visible = True
            Label16.Visible = True
        End If
        ' In single-site mode the groups label drops "Sites" and the location labels are hidden,
        ' whatever the direction.
        If ScannerSingleSiteDMA Then
            If CInt(Me.Tag) = 2 Then Label3.Text = "U/L Groups To Scanner" Else Label3.Text = "D/L Groups To Database"
            Label7.Visible = False
            Label8.Visible = False
        End If
    End Sub

    Private Sub frmDLUL_B_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' If any step fails, execution moves to the next statement, so Button3 is still enabled
        ' and the cursors are still restored.
        On Error Resume Next
        ' A Static local keeps its value for this form instance, so the list is filled only on the
        ' first activation. Later activations, such as returning from a message box, would
        ' otherwise add the systems again.
        Static ActivateFlag As Boolean
        If ActivateFlag Then Exit Sub
        ActivateFlag = True
        fMain.Cursor = System.Windows.Forms.Cursors.WaitCursor : Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' Lets the wait cursor paint before the scanner calls block the UI thread.
        System.Windows.Forms.Application.DoEvents()
        If CInt(Me.Tag) = 1 Then
            ' The scanner is prepared, read for its systems and memory, then cleaned up, in that
            ' order. Each system becomes a MyList of key and value and starts out checked.
            DynDB_B.DLULPrepare(1)
            For Each kvp As KeyValuePair(Of String, String) In DynDB_B.GetSystemsFromScanner
                CheckedListBox1.Items.Add(New MyList(kvp.Key, kvp.Value), True)
            Next
            DynDB_B.GetScannerMemory()
            DynDB_B.DLULCleanup(False)
        ElseIf CInt(Me.Tag) = 2 Then
            For Each s As String In DynDB_B.GetSystemsFromDatabase
                CheckedListBox1.Items.Add(s, True)
            Next
        End If
        Button3.Enabled = True : Button3.Focus()
        fMain.Cursor = Cursors.Arrow : Cursor = Cursors.Arrow
    End Sub

    Private Sub frmDLUL_B_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' This is the reverse of the mapping in Load. Each checked control ORs in its bit, so the
        ' next time the form opens it shows the same choices. IIf returns Object, hence each CInt.
        DLULOptions_B = CInt(IIf(DLCheckBox1.Checked, 1, 0)) Or CInt(IIf(DLCheckBox2.Checked, 2, 0)) Or CInt(IIf(DLRadioButton1.Checked, 4, 0)) Or CInt(IIf(DLRadioButton2.Checked, 8, 0)) Or CInt(IIf(DLRadioButton3.Checked, 16, 0)) _
                      Or CInt(IIf(ULCheckBox1.Checked, 32, 0)) Or CInt(IIf(ULCheckBox2.Checked, 64, 0)) Or CInt(IIf(ULRadioButton1.Checked, 128, 0)) Or CInt(IIf(ULRadioButton2.Checked, 256, 0)) Or CInt(IIf(ULRadioButton3.Checked, 1024, 0)) _
                      Or CInt(IIf(ULRadioButton4.Checked, 2048, 0)) Or CInt(IIf(ULRadioButton5.Checked, 4096, 0)) Or CInt(IIf(ULRadioButton6.Checked, 8192, 0))
    End Sub

    Private Sub frmDLUL_B_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' While a transfer runs, Escape cancels it the same way the Cancel button does. At any
        ' other time it disposes the dialog.
        If e.KeyChar = Chr(Keys.Escape) Then
            If Button3.Text = "Cancel" Then
                Button3_Click(Nothing, Nothing)
            Else
                DynDB_B.FrmDLULDispose()
            End If
        End If
    End Sub

    Private Sub ULCheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ULCheckBox1.CheckedChanged
        ' The upload option panels can be used only while ULCheckBox1 is checked.
        ULPanel1.Enabled = ULCheckBox1.Checked
        ULPanel2.Enabled = ULCheckBox1.Checked
    End Sub

    Private Sub DLCheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DLCheckBox1.CheckedChanged
        ' The download option panel can be used only while DLCheckBox1 is checked.
        DLPanel1.Enabled = DLCheckBox1.Checked
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Checks every system in the list.
        For i As Integer = 0 To CheckedListBox1.Items.Count - 1 : CheckedListBox1.SetItemChecked(i, True) : Next
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Unchecks every system in the list.
        For i As Integer = 0 To CheckedListBox1.Items.Count - 1 : CheckedListBox1.SetItemChecked(i, False) : Next
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Event_Flag blocks a second start while DownLoadUpload is running, because the DoEvents
        ' calls can let another click through. Such a click finds the text "Cancel" and only sets
        ' the cancel flag.
        Static Event_Flag As Boolean
        If Button3.Text = "Cancel" Then
            DLULCancelFlag = True
        Else
            If Event_Flag Then Exit Sub
            Event_Flag = True
            ' An upload with ULCheckBox1 and ULRadioButton1 set, when systems are listed but none
            ' is checked, is refused. Event_Flag is cleared so the user can fix the selection and
            ' try again.
            If CInt(Me.Tag) = 2 AndAlso ULCheckBox1.Checked AndAlso ULRadioButton1.Checked AndAlso CheckedListBox1.Items.Count > 0 AndAlso CheckedListBox1.CheckedItems.Count = 0 Then
                Message(Me, "To Prevent Data Loss In The Scanner..." & vbCr & vbCr & "Select At Least One System Before Uploading" & vbCr & "Or Uncheck The ""Send Selected Systems"" Option.", False)
                Event_Flag = False
            Else
                ' Button4 is disabled so the dialog cannot be disposed while the transfer runs.
                ' The result labels are blanked so old counts do not stay on screen.
                Button3.Text = "Cancel" : Button4.Enabled = False
                Label2.Text = String.Empty : Label4.Text = String.Empty : Label6.Text = String.Empty : Label8.Text = String.Empty : Label14.Text = String.Empty : Label16.Text = String.Empty
                System.Windows.Forms.Application.DoEvents()
                fMain.Cursor = System.Windows.Forms.Cursors.WaitCursor : Cursor = System.Windows.Forms.Cursors.WaitCursor
                DynDB_B.DownLoadUpload()
                fMain.Cursor = Cursors.Arrow : Cursor = Cursors.Arrow
                ' Puts back the start label that matches the direction, which also switches the
                ' button out of its Cancel role.
                If CInt(Me.Tag) = 1 Then
                    Button3.Text = "Download"
                ElseIf CInt(Me.Tag) = 2 Then
                    Button3.Text = "Upload"
                End If
                Button4.Enabled = True
                System.Windows.Forms.Application.DoEvents()
                Event_Flag = False
            End If
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' The dialog is closed through DynDB_B rather than directly, and only if DynDB_B exists.
        If DynDB_B IsNot Nothing Then DynDB_B.FrmDLULDispose()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Button5's text decides which error log to open under ProgramDataFilesPath. If
        ' Process.Start throws, for example because the file is missing, a message shows the full
        ' path instead.
        If Button5.Text.Contains("Upload Errors.txt") Then
            Try
                Process.Start(ProgramDataFilesPath & "Upload Errors.txt")
            Catch ex As Exception
                Message(Me, "Unable To Find The File" & vbCr & vbCr & ProgramDataFilesPath & "Upload Errors.txt", False)
            End Try
        ElseIf Button5.Text.Contains("Download Errors.txt") Then
            Try
                Process.Start(ProgramDataFilesPath & "Download Errors.txt")
            Catch ex As Exception
                Message(Me, "Unable To Find The File" & vbCr & vbCr & ProgramDataFilesPath & "Download Errors.txt", False)
            End Try
        End If
    End Sub

End Class
