''' <summary>
''' Lets the user choose up to three sort keys from a caller-supplied list of key names, each with
''' an ascending or descending choice. When button1 is clicked, each chosen key becomes a
''' SortRequest, and callers read these through SortConditions. SortRequest.SetupColumnIndex must
''' then be called to resolve each key to a DataGridView column.
''' </summary>
Public Class FrmSortDialogBox

    Private KeyString As List(Of String)
    Private Results As List(Of SortRequest)

    Public Sub New(KeyString As List(Of String))
        InitializeComponent()
        Me.KeyString = KeyString
    End Sub

    Private Sub SortDialogBox_Load(sender As Object, e As EventArgs) Handles Me.Load
        Results = New List(Of SortRequest)

        ' A combo box is enabled and filled only when enough keys exist, so with one key only
        ' comboBox1 is usable.
        If KeyString.Count >= 3 Then
            setupComboBox(comboBox3)
        End If
        If KeyString.Count >= 2 Then
            setupComboBox(comboBox2)
        End If
        If KeyString.Count >= 1 Then
            setupComboBox(comboBox1)
            ' Index 0 is "(None)", so index 1 preselects the first key.
            comboBox1.SelectedIndex = 1
        End If
    End Sub

    Private Sub setupComboBox(combobox As ComboBox)
        combobox.Enabled = True
        combobox.Items.Add("(None)")
        combobox.Items.AddRange(KeyString.ToArray)
    End Sub

    Private Sub button1_Click(sender As Object, e As EventArgs) Handles button1.Click


        FeedbackCombobox(comboBox1, RadioButton_Ascending1.Checked)
        FeedbackCombobox(comboBox2, RadioButton_Ascending2.Checked)
        FeedbackCombobox(comboBox3, RadioButton_Ascending3.Checked)


    End Sub

    Private Sub FeedbackCombobox(combobox As ComboBox, Ascending As Boolean)
        ' Empty text covers boxes left unpopulated because there were too few keys.
        If combobox.Text <> "(None)" AndAlso combobox.Text <> "" Then
            Results.Add(New SortRequest(combobox.Text, Ascending))

        End If

    End Sub

    ''' <summary>
    ''' Entries come in comboBox1, 2, 3 order, so the primary key comes first.
    ''' </summary>
    Friend ReadOnly Property SortConditions As List(Of SortRequest)
        Get
            Return Me.Results
        End Get
    End Property
End Class

Public Class SortRequest
    Friend KeyWord As String
    Friend Direction As System.Windows.Forms.SortOrder
    Friend ColumnIndex As Integer

    Public Sub New(KeyWord As String, Ascending As Boolean)
        Me.KeyWord = KeyWord
        If Ascending Then
            Me.Direction = SortOrder.Ascending
        Else
            Me.Direction = SortOrder.Descending
        End If
    End Sub

    ''' <summary>
    ''' The first column whose header matches wins. With no match, ColumnIndex keeps its previous
    ''' value, which is 0 by default.
    ''' </summary>
    Friend Sub SetupColumnIndex(dgv As DataGridView)
        For Each column As DataGridViewColumn In dgv.Columns
            If column.HeaderText = KeyWord Then
                ColumnIndex = column.Index
                Exit For
            End If
        Next
    End Sub

End Class
