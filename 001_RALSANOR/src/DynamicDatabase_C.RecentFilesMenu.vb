' Refreshes the five recent-file menu slots on Main.DynDB_C from Main.MRUList_C. Every slot and
' the separator are first hidden and cleared. Entries then fill the slots in list order, so a
' shorter list leaves the trailing slots hidden.
Imports System.IO

Partial Public Class DynamicDatabase_C

    Inherits BaseForm

#Region " Windows Form Designer generated code "

#End Region

	Private Sub SetMRUMenu_C()
		' Updates the File menu with recently used file list

		On Error Resume Next

		Dim counter As Integer

		With Main.DynDB_C

			' Reset the captions and hide them
			.ToolStripMenuItem1.Visible = False
			' Clearing Tag stops a hidden slot from keeping a path left over from an earlier,
			' longer list.
			.ToolStripMenuItem1.Tag() = String.Empty
			.ToolStripMenuItem2.Visible = False
			.ToolStripMenuItem2.Tag() = String.Empty
			.ToolStripMenuItem3.Visible = False
			.ToolStripMenuItem3.Tag() = String.Empty
			.ToolStripMenuItem4.Visible = False
			.ToolStripMenuItem4.Tag() = String.Empty
			.ToolStripMenuItem5.Visible = False
			.ToolStripMenuItem5.Tag() = String.Empty
			.ToolStripSeparator3.Visible = False

			' Only indexes 0 to 4 match a Case, so list entries after the fifth are never shown.
			For counter = 0 To Main.MRUList_C.Count - 1
				Select Case counter
					Case 0
						' Tag holds the whole list entry, while the caption shows only its
						' directory, so C:\Data\a.db appears as C:\Data.
						.ToolStripMenuItem1.Tag() = Main.MRUList_C.Item(counter)
						.ToolStripMenuItem1.Text = Path.GetDirectoryName(Main.MRUList_C.Item(counter))
						.ToolStripMenuItem1.Visible = True
					Case(1)
						.ToolStripMenuItem2.Tag() = Main.MRUList_C.Item(counter)
						.ToolStripMenuItem2.Text = Path.GetDirectoryName(Main.MRUList_C.Item(counter))
						.ToolStripMenuItem2.Visible = True
					Case(2)
						.ToolStripMenuItem3.Tag() = Main.MRUList_C.Item(counter)
						.ToolStripMenuItem3.Text = Path.GetDirectoryName(Main.MRUList_C.Item(counter))
						.ToolStripMenuItem3.Visible = True
					Case(3)
						.ToolStripMenuItem4.Tag() = Main.MRUList_C.Item(counter)
						.ToolStripMenuItem4.Text = Path.GetDirectoryName(Main.MRUList_C.Item(counter))
						.ToolStripMenuItem4.Visible = True
					Case(4)
						.ToolStripMenuItem5.Tag() = Main.MRUList_C.Item(counter)
						.ToolStripMenuItem5.Text = Path.GetDirectoryName(Main.MRUList_C.Item(counter))
						.ToolStripMenuItem5.Visible = True
				End Select
			Next counter

			' The separator is shown only when at least one slot was filled.
			If Main.MRUList_C.Count > 0 Then .ToolStripSeparator3.Visible = True

		End With

	End Sub

End Class
