' Shows the download or upload options for the scanner transfer and keeps them as bit flags in
' Main.DLULOptions_D. Load unpacks the bits into check boxes, radio buttons and the ten
' CheckedListBox1 items, and FormClosed packs them back. List item states reach the packed value
' only through the Bool array, which ItemCheck fills while CheckFlag is set. Tag picks the mode: 1
' shows the download group and 2 shows the upload group. Button3 starts
' Main.DynDB_D.DownLoadUpload, and while the transfer runs the same button cancels it.
Option Compare Text

Public Class frmDLUL_D
    Inherits BaseForm

    ''' <summary>
    ''' Mirror of CheckedListBox1 item states, indexed by item; FormClosed reads indices 0 to 9 from
    ''' here rather than from the list box.
    ''' </summary>
    Dim Bool(10) As Boolean
    ''' <summary>
    ''' Gate for CheckedListBox1_ItemCheck: the change is copied into Bool only while this is True,
    ''' during Load, the select or clear buttons, and mouse or key presses on the list.
    ''' </summary>
    Dim CheckFlag As Boolean

    Private Sub frmDLUL_D_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Common_PS_RF.SetFormIcon(Me)
        ' Each bit maps to one control; for example 1029 (1 + 4 + 1024) checks DLCheckBox1,
        ' DLRadioButton1 and list item 0 and clears everything else.
        If (Main.DLULOptions_D And 1) <> 0 Then
            DLCheckBox1.Checked = True
        Else
            DLCheckBox1.Checked = False
        End If
        If (Main.DLULOptions_D And 2) <> 0 Then
            DLCheckBox2.Checked = True
        Else
            DLCheckBox2.Checked = False
        End If
        If (Main.DLULOptions_D And 4) <> 0 Then
            DLRadioButton1.Checked = True
        Else
            DLRadioButton1.Checked = False
        End If
        If (Main.DLULOptions_D And 8) <> 0 Then
            DLRadioButton2.Checked = True
        Else
            DLRadioButton2.Checked = False
        End If
        If (Main.DLULOptions_D And 16) <> 0 Then
            DLRadioButton3.Checked = True
        Else
            DLRadioButton3.Checked = False
        End If
        If (Main.DLULOptions_D And 32) <> 0 Then
            ULCheckBox1.Checked = True
        Else
            ULCheckBox1.Checked = False
        End If
        If (Main.DLULOptions_D And 64) <> 0 Then
            ULCheckBox2.Checked = True
        Else
            ULCheckBox2.Checked = False
        End If
        If (Main.DLULOptions_D And 128) <> 0 Then
            ULRadioButton1.Checked = True
        Else
            ULRadioButton1.Checked = False
        End If
        If (Main.DLULOptions_D And 256) <> 0 Then
            ULRadioButton2.Checked = True
        Else
            ULRadioButton2.Checked = False
        End If
        If (Main.DLULOptions_D And 512) <> 0 Then
            ULRadioButton3.Checked = True
        Else
            ULRadioButton3.Checked = False
        End If
        ' Opened so that the SetItemChecked calls below also write their states into Bool through
        ' ItemCheck.
        CheckFlag = True
        If (Main.DLULOptions_D And 1024) <> 0 Then
            CheckedListBox1.SetItemChecked(0, True)
        Else
            CheckedListBox1.SetItemChecked(0, False)
        End If
        If (Main.DLULOptions_D And 2048) <> 0 Then
            CheckedListBox1.SetItemChecked(1, True)
        Else
            CheckedListBox1.SetItemChecked(1, False)
        End If
        If (Main.DLULOptions_D And 4096) <> 0 Then
            CheckedListBox1.SetItemChecked(2, True)
        Else
            CheckedListBox1.SetItemChecked(2, False)
        End If
        If (Main.DLULOptions_D And 8192) <> 0 Then
            CheckedListBox1.SetItemChecked(3, True)
        Else
            CheckedListBox1.SetItemChecked(3, False)
        End If
        If (Main.DLULOptions_D And 16384) <> 0 Then
            CheckedListBox1.SetItemChecked(4, True)
        Else
            CheckedListBox1.SetItemChecked(4, False)
        End If
        ' Item 5 uses 65536, so the value 32768 is never read or written by this form.
        If (Main.DLULOptions_D And 65536) <> 0 Then
            CheckedListBox1.SetItemChecked(5, True)
        Else
            CheckedListBox1.SetItemChecked(5, False)
        End If
        If (Main.DLULOptions_D And 131072) <> 0 Then
            CheckedListBox1.SetItemChecked(6, True)
        Else
            CheckedListBox1.SetItemChecked(6, False)
        End If
        If (Main.DLULOptions_D And 262144) <> 0 Then
            CheckedListBox1.SetItemChecked(7, True)
        Else
            CheckedListBox1.SetItemChecked(7, False)
        End If
        If (Main.DLULOptions_D And 524288) <> 0 Then
            CheckedListBox1.SetItemChecked(8, True)
        Else
            CheckedListBox1.SetItemChecked(8, False)
        End If
        If (Main.DLULOptions_D And 1048576) <> 0 Then
            CheckedListBox1.SetItemChecked(9, True)
        Else
            CheckedListBox1.SetItemChecked(9, False)
        End If
        CheckFlag = False
        ' Tag must hold 1 or 2 before Load; any other number leaves both groups and the button
        ' text as designed.
        If CInt(Me.Tag) = 1 Then
            Me.Text = "Download From Scanner"
            ULGroupBox.Visible = False
            DLGroupBox.Visible = True
            Button3.Text = "Download"
        ElseIf CInt(Me.Tag) = 2 Then
            Me.Text = "Upload To Scanner"
            ULGroupBox.Visible = True
            DLGroupBox.Visible = False
            Button3.Text = "Upload"
        End If
    End Sub

    Private Sub frmDLUL_D_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Rebuilds the full flag value on close using the same bit layout as Load. List items come
        ' from Bool, so a list change made while CheckFlag was False is not saved.
        Main.DLULOptions_D = CInt(IIf(DLCheckBox1.Checked, 1, 0)) Or CInt(IIf(DLCheckBox2.Checked, 2, 0)) Or CInt(IIf(DLRadioButton1.Checked, 4, 0)) Or CInt(IIf(DLRadioButton2.Checked, 8, 0)) Or CInt(IIf(DLRadioButton3.Checked, 16, 0)) Or CInt(IIf(ULCheckBox1.Checked, 32, 0)) Or CInt(IIf(ULCheckBox2.Checked, 64, 0)) Or CInt(IIf(ULRadioButton1.Checked, 128, 0)) Or CInt(IIf(ULRadioButton2.Checked, 256, 0)) Or CInt(IIf(ULRadioButton3.Checked, 512, 0)) Or CInt(IIf(Bool(0), 1024, 0)) Or CInt(IIf(Bool(1), 2048, 0)) Or CInt(IIf(Bool(2), 4096, 0)) Or CInt(IIf(Bool(3), 8192, 0)) Or CInt(IIf(Bool(4), 16384, 0)) Or CInt(IIf(Bool(5), 65536, 0)) Or CInt(IIf(Bool(6), 131072, 0)) Or CInt(IIf(Bool(7), 262144, 0)) Or CInt(IIf(Bool(8), 524288, 0)) Or CInt(IIf(Bool(9), 1048576, 0))
    End Sub

    Private Sub CheckedListBox1_ItemCheck(ByVal sender As Object, ByVal e As ItemCheckEventArgs) Handles CheckedListBox1.ItemCheck
        ' ItemCheck fires before the item changes, so e.NewValue rather than GetItemChecked gives
        ' the state being set.
        If CheckFlag Then
            If e.NewValue = CheckState.Checked Then
                Bool(e.Index) = True
            Else
                Bool(e.Index) = False
            End If
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        Dim X As Integer
        ' CheckFlag stays True around the loop so each item's new state reaches Bool.
        CheckFlag = True
        For X = 0 To CheckedListBox1.Items.Count - 1
            CheckedListBox1.SetItemChecked(X, True)
        Next X
        CheckFlag = False
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        Dim X As Integer
        CheckFlag = True
        For X = 0 To CheckedListBox1.Items.Count - 1
            CheckedListBox1.SetItemChecked(X, False)
        Next X
        CheckFlag = False
    End Sub

    ''' <summary>
    ''' A click or key press can toggle an item, so the gate is open from press to release.
    ''' </summary>
    Private Sub CheckedListBox1_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles CheckedListBox1.MouseDown
        CheckFlag = True
    End Sub

    Private Sub CheckedListBox1_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles CheckedListBox1.MouseUp
        CheckFlag = False
    End Sub

    Private Sub CheckedListBox1_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles CheckedListBox1.KeyDown
        CheckFlag = True
    End Sub

    Private Sub CheckedListBox1_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) Handles CheckedListBox1.KeyUp
        CheckFlag = False
    End Sub

    ''' <summary>
    ''' Re-entrancy guard, True while DownLoadUpload is running.
    ''' </summary>
    Dim el As Boolean
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click
        ' Without a Main.DynDB_D object neither a transfer nor a cancel is possible.
        If Main.DynDB_D Is Nothing Then Exit Sub
        ' While a transfer runs the button reads "Cancel", so a click that reaches here only
        ' raises Main.DLULCancelFlag and returns.
        If Button3.Text = "Cancel" Then
            Main.DLULCancelFlag = True
            Exit Sub
        End If
        ' Stops a second transfer from starting inside the first one.
        If el = True Then Exit Sub
        el = True
        Button3.Text = "Cancel"
        Button4.Enabled = False
        Label14.Text = String.Empty
        ' Lets the "Cancel" text, the disabled Button4 and the cleared Label14 repaint before the
        ' blocking call.
        Application.DoEvents()
        Main.fMain.Cursor = Cursors.WaitCursor
        Me.Cursor = Cursors.WaitCursor
        Main.DynDB_D.DownLoadUpload()
        Main.fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow
        ' Puts back the mode caption that Load set, which also re-arms the button for the next
        ' transfer.
        If CInt(Me.Tag) = 1 Then
            Button3.Text = "Download"
        ElseIf CInt(Me.Tag) = 2 Then
            Button3.Text = "Upload"
        End If
        Button4.Enabled = True
        Application.DoEvents()
        el = False
    End Sub

    ''' <summary>
    ''' In download mode the three download radio buttons can be used only while DLCheckBox1 is
    ''' ticked. This also runs when Load sets the box, if that changes its value.
    ''' </summary>
    Private Sub DLCheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles DLCheckBox1.CheckedChanged
        If CInt(Me.Tag) = 1 Then
            DLRadioButton3.Enabled = DLCheckBox1.Checked
            DLRadioButton1.Enabled = DLCheckBox1.Checked
            DLRadioButton2.Enabled = DLCheckBox1.Checked
        End If
    End Sub

    ''' <summary>
    ''' Upload counterpart: the upload radio buttons follow ULCheckBox1, but only when Tag is 2.
    ''' </summary>
    Private Sub ULCheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ULCheckBox1.CheckedChanged
        If CInt(Me.Tag) = 2 Then
            ULRadioButton3.Enabled = ULCheckBox1.Checked
            ULRadioButton1.Enabled = ULCheckBox1.Checked
            ULRadioButton2.Enabled = ULCheckBox1.Checked
        End If
    End Sub
End Class
