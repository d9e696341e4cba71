' Binds a checked list box to one command's on/off fields in the profile data. A subclass fills
' FuncTagTable and CommandTag. Init turns the table into list items, SetControl loads check states
' from a field array, and user checks are written back through FindReplaceInProfileList.
' NotAutoCheckedFlag separates programmatic updates from user edits so loading does not write
' back.
Imports System.Windows.Forms

Public Class CheckedListBoxTemplate

    ''' <summary>
    ''' CommandTag is passed on each write-back; FuncTagTable gives each item's label, field index
    ''' and starting check state.
    ''' </summary>
    Public CommandTag As String, FuncTagTable() As FuncTag

    Class FuncTag
        Public Title As String
        Public Id As Integer
        Public DefValue As Boolean
        Public Sub New(ByVal Title As String, ByVal Id As Integer, ByVal DefValue As Boolean)
            Me.Title = Title
            Me.Id = Id
            Me.DefValue = DefValue
        End Sub
    End Class

    Public WithEvents CheckedListBox As DMCheckedListBox

    Public Sub Init()
        CheckedListBox.Items.Clear()
        For Each m As FuncTag In FuncTagTable
            ' DefValue is only the starting check state, and SetControl later overrides it.
            CheckedListBox.Items.Add(New CheckListBoxItem(m.Id, m.Title), m.DefValue)
        Next
    End Sub

    Private Class CheckListBoxItem

        Public Sub New(ByVal HpdbIndex As Integer, ByVal Text As String)
            Me.HpdbIndex = HpdbIndex
            Me.Text = Text
        End Sub

        Public HpdbIndex As Integer
        Public Text As String

        Public Overrides Function ToString() As String
            Return Text
        End Function

    End Class

    Private NotAutoCheckedFlag As Boolean = False
    Public WriteOnly Property SetControl() As String()
        Set(ByVal value As String())
            ' Only an array longer than the item count is applied. Each item reads the field at
            ' its own HpdbIndex, so index 9 reads value(9), and only the exact text "On" checks
            ' it.
            If value.Length > CheckedListBox.Items.Count Then
                NotAutoCheckedFlag = False
                For i As Integer = 0 To CheckedListBox.Items.Count - 1
                    Dim l As CheckListBoxItem = CType(CheckedListBox.Items(i), CheckListBoxItem)
                    If value(l.HpdbIndex) = "On" Then
                        CheckedListBox.SetItemChecked(i, True)
                    Else
                        CheckedListBox.SetItemChecked(i, False)
                    End If
                Next
                ' The flag starts False, so ItemCheck ignores every change until the first
                ' accepted SetControl call finishes.
                NotAutoCheckedFlag = True
            End If
        End Set
    End Property

    Private Sub CheckedListBox_ItemCheck(sender As Object, e As ItemCheckEventArgs) Handles CheckedListBox.ItemCheck
        If NotAutoCheckedFlag Then
            Dim l As CheckListBoxItem = CType(CheckedListBox.Items(e.Index), CheckListBoxItem)
            Dim i As Integer = l.HpdbIndex
            Dim s As String = If(e.NewValue = CheckState.Checked, "On", "Off")
            ' ユーザーに操作されると変更後の値（チェック後）が渡されてくる（チェックする前にイベントが呼ばれる）
            FindReplaceInProfileList(CommandTag, l.HpdbIndex, s)
        End If
    End Sub

    Public Sub CheckUnCheck(Checked As Boolean)
        ' Whether these changes are written back depends on NotAutoCheckedFlag, since ItemCheck
        ' tests it.
        For i As Integer = 0 To CheckedListBox.Items.Count - 1 '全てチェック、チェッククリア
            CheckedListBox.SetItemChecked(i, Checked)
        Next
    End Sub

End Class
