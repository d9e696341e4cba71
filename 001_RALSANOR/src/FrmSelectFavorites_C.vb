''' <summary>
''' Lets the user check or uncheck nodes in a tree and set four option checkboxes, whose states are
''' kept in the shared bitmask Main.SelectFavoritesOptionsCheckboxes_C. Loading the form sets the
''' boxes from that mask, and closing the form writes them back, so the choices carry over to the
''' next time the form opens. Two buttons check or uncheck every tree node, and a third closes the
''' form.
''' </summary>
Public Class FrmSelectFavorites_C
	Public Sub New()
		InitializeComponent()
	End Sub

	Private Sub FrmSelectFavorites_C_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		SetFormIcon(Me)

		Main.fMain.Cursor = Cursors.WaitCursor
		Cursor = Cursors.WaitCursor
		' Processes pending messages so the wait cursor shows before the checkboxes are set.
		Application.DoEvents()

		' Each bit maps to one box: 1, 2, 4 and 8 for CheckBox1 to CheckBox4. For example, a
		' stored 5 checks boxes 1 and 3.
		If (Main.SelectFavoritesOptionsCheckboxes_C And 1) <> 0 Then CheckBox1.Checked = True
		If (Main.SelectFavoritesOptionsCheckboxes_C And 2) <> 0 Then CheckBox2.Checked = True
		If (Main.SelectFavoritesOptionsCheckboxes_C And 4) <> 0 Then CheckBox3.Checked = True
		If (Main.SelectFavoritesOptionsCheckboxes_C And 8) <> 0 Then CheckBox4.Checked = True

		Main.fMain.Cursor = Cursors.Arrow
		Cursor = Cursors.Arrow
    End Sub

	Private Sub FrmSelectFavorites_C_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
		' Rebuilds the mask from all four boxes. For example, boxes 2 and 4 checked give 2 Or 8 =
		' 10.
		Main.SelectFavoritesOptionsCheckboxes_C = CInt(IIf(CheckBox1.Checked, 1, 0)) Or CInt(IIf(CheckBox2.Checked, 2, 0)) Or CInt(IIf(CheckBox3.Checked, 4, 0)) Or CInt(IIf(CheckBox4.Checked, 8, 0))
	End Sub

	Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
		Main.fMain.Cursor = Cursors.WaitCursor
		Cursor = Cursors.WaitCursor

		EnumerateTreeViewCheckUncheck(TreeView1.Nodes, True)

		Main.fMain.Cursor = Cursors.Arrow
		Cursor = Cursors.Arrow
	End Sub

	Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
		Main.fMain.Cursor = Cursors.WaitCursor
		Cursor = Cursors.WaitCursor

		EnumerateTreeViewCheckUncheck(TreeView1.Nodes, False)

		Main.fMain.Cursor = Cursors.Arrow
		Cursor = Cursors.Arrow
	End Sub

	Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
		' The command is sent only when the title contains "FTP Write" and ScannerMode is 32. It
		' runs on its own thread, and Close runs without waiting for it to finish.
		If Text.Contains("FTP Write") AndAlso Main.ScannerMode = 32 Then
			Dim SendStart As Threading.ThreadStart = Sub() SendToScannerOneTime("EFM,UNIDEN" & vbCr)
			Dim ThreadSend As New Threading.Thread(SendStart)
			ThreadSend.Start()
		End If

		Close()
	End Sub

	Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
		Button4.Select()
	End Sub
End Class
