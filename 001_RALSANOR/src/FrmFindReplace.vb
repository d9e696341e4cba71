' Runs find, find-next and replace across several data views, choosing its layout and search
' routine from the From mode that GetFrom sets during Load. Load restores the last session's
' choices from the shared FindReplaceOptions values, and FormClosed writes them back, packing the
' six checkboxes into one bit mask. The combo handlers form a chain: ComboBox1 rebuilds
' ComboBox2's type list, ComboBox2 turns its text into TypeData and calls SetDataEntryPanel, and
' ComboBox3 calls SetType and SetVisibles. Button1 runs Find Next and doubles as a cancel button
' through CancelFlag. Option Compare Text makes the string equality tests and Select Case matches
' here ignore case.
Option Compare Text
Partial Public Class FrmFindReplace
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Load applies this outer size, border included, over the designer's 644x279 client size.
    ''' </summary>
    Private Const ME_WIDTH As Integer = 660
    Private Const ME_HEIGHT As Integer = 308
    ''' <summary>
    ''' From selects what the dialog works on: 1 database tree, 2 channel banks, 3 search, 4 trunk
    ''' banks, 5 history log, 6 recorder, 7 UID log, 8 FTO log, 9 favorites tree. Load and every
    ''' handler branch on it.
    ''' </summary>
    Private From As Integer

    ''' <summary>
    ''' Holds the HiddenData code of the system picked in ComboBox1. "CNV" and "RACE" count as
    ''' conventional, and any other code counts as trunking.
    ''' </summary>
    Private SelectedSystemType As String
    ''' <summary>
    ''' Holds the system name with its " - Conventional" or " - Trunking" suffix removed.
    ''' </summary>
    Private SelecteSystemName As String
    ''' <summary>
    ''' Only the values 1 and 2 are tested here. With 1, the wildcard note and Replace Partial
    ''' apply. With 2, values are picked from ComboBox4 and ComboBox5 instead of being typed.
    ''' </summary>
    Private TypeEditControl As Integer
    ''' <summary>
    ''' ComboBox3's handler compares this before and after SetType to tell whether the value lists
    ''' changed.
    ''' </summary>
    Private TypeComboBox As Integer
    ''' <summary>
    ''' Holds 1 to 8 for the eight database type entries in ComboBox2, in list order.
    ''' </summary>
    Private TypeData As Integer
    ''' <summary>
    ''' Set to False when a Find Next starts, and to True by the Cancel click or when the form
    ''' closes. Button1 reads it afterwards to skip the Not Found message after a cancel.
    ''' </summary>
    Public CancelFlag As Boolean

    ''' <summary>
    ''' These keep the last ComboBox2 choice for each scope (all systems, conventional, trunking),
    ''' so switching systems in ComboBox1 brings back the type last used for that kind.
    ''' </summary>
    Private TempComboTextAllSystems As String
    Private TempComboTextCNV As String
    Private TempComboTextTRUNK As String

    Public WithEvents Label7 As Label
    Public WithEvents CheckBox6 As CheckBox
    Public WithEvents Label4 As Label
    Public WithEvents Button3 As Button
    Public WithEvents Button7 As Button
    Public WithEvents Button5 As Button
    Public WithEvents Button2 As Button
    Public WithEvents CheckBox5 As CheckBox
    Public WithEvents CheckBox2 As CheckBox
    ''' <summary>
    ''' Each input slot has three stacked controls in the same place: TextBoxFR1, ComboBox4 and
    ''' CheckBox3 at 112,88, and TextBoxFR2, ComboBox5 and CheckBox4 at 299,88. Find All and Find
    ''' Partial also share one spot, so the visibility code decides which of each set shows.
    ''' </summary>
    Public WithEvents ComboBox4 As ComboBox
    Public WithEvents Label8 As Label
    Public WithEvents CheckBox3 As CheckBox
    Public WithEvents Label1 As Label
    Public WithEvents ComboBox1 As ComboBox
    Public WithEvents Label2 As Label
    Public WithEvents ComboBox2 As ComboBox
    Public WithEvents Button4 As Button
    Public WithEvents CheckBox1 As CheckBox
    Public WithEvents Label6 As Label
    Public WithEvents ComboBox5 As ComboBox
    Public WithEvents CheckBox4 As CheckBox
    Public WithEvents TextBoxFR2 As MyTextBox
    Public WithEvents Button6 As Button
    Public WithEvents Button1 As Button
    Public WithEvents Label3 As Label
    Public WithEvents ComboBox3 As ComboBox
    Public WithEvents Label5 As Label
    Public WithEvents TextBoxFR1 As MyTextBox
    Public WithEvents Button8 As Button

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox5 = New System.Windows.Forms.CheckBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.CheckBox6 = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBoxFR2 = New MyTextBox()
        Me.TextBoxFR1 = New MyTextBox()
        Me.SuspendLayout()
        '
        'Button8
        '
        Me.Button8.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button8.Location = New System.Drawing.Point(559, 243)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(79, 23)
        Me.Button8.TabIndex = 24
        Me.Button8.Text = "Close"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(326, 187)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(143, 23)
        Me.Button6.TabIndex = 22
        Me.Button6.Text = "Replace Rows Selected"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(14, 187)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(143, 23)
        Me.Button1.TabIndex = 16
        Me.Button1.Text = "Find Next"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(428, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(55, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Parameter"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.Location = New System.Drawing.Point(428, 34)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(210, 21)
        Me.ComboBox3.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(112, 70)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(56, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Find What"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(114, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Find && Replace Where"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Location = New System.Drawing.Point(10, 34)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(210, 21)
        Me.ComboBox1.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(236, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(106, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Find && Replace Type"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.Location = New System.Drawing.Point(236, 34)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(180, 21)
        Me.ComboBox2.TabIndex = 3
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(170, 215)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(143, 23)
        Me.Button4.TabIndex = 19
        Me.Button4.Text = "Find && Replace All"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(10, 83)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(83, 17)
        Me.CheckBox1.TabIndex = 6
        Me.CheckBox1.Text = "Match Case"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(299, 70)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Replace With"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox5
        '
        Me.ComboBox5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox5.Location = New System.Drawing.Point(299, 88)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox5.TabIndex = 13
        '
        'CheckBox4
        '
        Me.CheckBox4.Location = New System.Drawing.Point(299, 88)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(150, 24)
        Me.CheckBox4.TabIndex = 13
        '
        'ComboBox4
        '
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.Location = New System.Drawing.Point(112, 88)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(150, 21)
        Me.ComboBox4.TabIndex = 9
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(131, 147)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(362, 13)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "DEG Format 33.948382 - South And West Prepend With The Negitive Sign"
        '
        'CheckBox3
        '
        Me.CheckBox3.Location = New System.Drawing.Point(112, 88)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(150, 24)
        Me.CheckBox3.TabIndex = 9
        '
        'CheckBox2
        '
        Me.CheckBox2.Location = New System.Drawing.Point(112, 111)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(95, 17)
        Me.CheckBox2.TabIndex = 11
        Me.CheckBox2.Text = "Find All"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'CheckBox5
        '
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox5.Location = New System.Drawing.Point(112, 111)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(78, 17)
        Me.CheckBox5.TabIndex = 10
        Me.CheckBox5.Text = "Find Partial"
        Me.CheckBox5.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(170, 187)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(143, 23)
        Me.Button3.TabIndex = 18
        Me.Button3.Text = "Find && Select All"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(326, 215)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(143, 23)
        Me.Button7.TabIndex = 23
        Me.Button7.Text = "Delete Rows Selected"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(170, 243)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(143, 23)
        Me.Button5.TabIndex = 20
        Me.Button5.Text = "Find && Delete All"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(14, 215)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(143, 23)
        Me.Button2.TabIndex = 17
        Me.Button2.Text = "Find Previous"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'CheckBox6
        '
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox6.Cursor = System.Windows.Forms.Cursors.Hand
        Me.CheckBox6.Location = New System.Drawing.Point(299, 111)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(98, 17)
        Me.CheckBox6.TabIndex = 15
        Me.CheckBox6.Text = "Replace Partial"
        Me.CheckBox6.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(326, 170)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(170, 13)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Does Not Depend on ""Find What"""
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(131, 130)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(160, 13)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Wildcards * And ? Are Accepted"
        '
        'TextBoxFR2
        '
        Me.TextBoxFR2.Location = New System.Drawing.Point(299, 88)
        Me.TextBoxFR2.MaxLength = 16
        Me.TextBoxFR2.Name = "TextBoxFR2"
        Me.TextBoxFR2.Size = New System.Drawing.Size(150, 20)
        Me.TextBoxFR2.TabIndex = 14
        '
        'TextBoxFR1
        '
        Me.TextBoxFR1.Location = New System.Drawing.Point(112, 88)
        Me.TextBoxFR1.MaxLength = 16
        Me.TextBoxFR1.Name = "TextBoxFR1"
        Me.TextBoxFR1.Size = New System.Drawing.Size(150, 20)
        Me.TextBoxFR1.TabIndex = 8
        '
        'FrmFindReplace
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.Button8
        Me.ClientSize = New System.Drawing.Size(644, 279)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CheckBox6)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.TextBoxFR2)
        Me.Controls.Add(Me.TextBoxFR1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ComboBox3)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.CheckBox3)
        Me.Controls.Add(Me.ComboBox4)
        Me.Controls.Add(Me.CheckBox4)
        Me.Controls.Add(Me.ComboBox5)
        Me.Controls.Add(Me.CheckBox5)
        Me.Controls.Add(Me.CheckBox2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmFindReplace"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Find & Replace"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private Sub FrmFindReplace_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        ' Resetting the size here keeps the form at a fixed size before any per-mode changes.
        Me.Size = New System.Drawing.Size(ME_WIDTH, ME_HEIGHT)

        ' GetFrom must run first, because every layout branch below and every handler depends on
        ' From.
        GetFrom()
        Select Case From
            ' The database and favorites modes hide Find & Select All and move Replace All and
            ' Delete All up by about one row to fill its slot. The row buttons act on tree nodes
            ' here, not on grid rows.
            Case 1, 9
                Me.Text = If(From = 9, "Find & Replace - Favorites", "Find & Replace - Database")
                Button3.Visible = False
                Button4.Top = 185
                Button5.Top = 213
                Button6.Text = "Replace Node Selected"
                Button7.Text = "Delete Node Selected"
            Case 2
                Me.Text = "Find & Select / Replace - Database Channel Banks"
                ' The bank modes have no type list, so Parameter moves left into the type column
                ' at x=236.
                Label3.Left = 236
                ComboBox3.Left = 236
                Label2.Visible = False
                ComboBox2.Visible = False
            Case 3
                Me.Text = "Find & Select / Replace - Database Search"
                ' The search, logging and recorder modes have neither a where list nor a type
                ' list, so Parameter moves to the left edge.
                Label1.Visible = False
                ComboBox1.Visible = False
                Label3.Left = 10
                ComboBox3.Left = 10
                Label2.Visible = False
                ComboBox2.Visible = False
            Case 4
                Me.Text = "Find & Select / Replace - Database Trunk Banks"
                Label3.Left = 236
                ComboBox3.Left = 236
                Label2.Visible = False
                ComboBox2.Visible = False
            Case 5
                Me.Text = "Find & Select / Replace - History Logging"
                Label1.Visible = False
                ComboBox1.Visible = False
                Label2.Visible = False
                ComboBox2.Visible = False
                Label3.Left = 10
                ComboBox3.Left = 10
            Case 6
                Me.Text = "Find & Select / Replace - Recorder"
                Label1.Visible = False
                ComboBox1.Visible = False
                Label2.Visible = False
                ComboBox2.Visible = False
                Label3.Left = 10
                ComboBox3.Left = 10
            Case 7
                Me.Text = "Find & Select / Replace - UID Logging"
                Label1.Visible = False
                ComboBox1.Visible = False
                Label2.Visible = False
                ComboBox2.Visible = False
                Label3.Left = 10
                ComboBox3.Left = 10
            Case 8
                Me.Text = "Find & Select / Replace - FTO Logging"
                Label1.Visible = False
                ComboBox1.Visible = False
                Label2.Visible = False
                ComboBox2.Visible = False
                Label3.Left = 10
                ComboBox3.Left = 10
        End Select

        'fill parameter combo boxes
        FillComboBox()

        ' set focus on textbox 1
        TextBoxFR1.Focus()
        'position where it was positioned before being closed.
        Me.Location = FindReplaceOptionsPosition
        'if the values are less than 1, then probably being opened for the first time
        'so position near the main form
        If Me.Location.X < 1 OrElse Me.Location.Y < 1 Then
            ' A saved position of 0 or less on either axis is treated as never saved, and the form
            ' opens offset 8,26 from the main form.
            Me.Left = Main.fMain.Left + 8
            Me.Top = Main.fMain.Top + 26
        End If

        ' Order matters here. With DropDownList style, setting Text picks the matching item and
        ' raises SelectedIndexChanged, so ComboBox1 must be restored before ComboBox2, whose list
        ' ComboBox1's handler rebuilds. Text that matches no item leaves the index at -1.
        ComboBox1.Text = FindReplaceOptionsWhere
        ComboBox2.Text = FindReplaceOptionsType
        ComboBox3.Text = FindReplaceOptionsParameter
        TextBoxFR1.Text = FindReplaceOptionsFindTextBox
        ComboBox4.Text = FindReplaceOptionsFindComboBox
        TextBoxFR2.Text = FindReplaceOptionsReplaceTextBox
        ComboBox5.Text = FindReplaceOptionsReplaceComboBox
        ' The bits are 1 Match Case, 2 Find All, 4 CheckBox3, 8 CheckBox4, 16 Find Partial and 32
        ' Replace Partial. For example, 17 ticks Match Case and Find Partial. Ticking a box raises
        ' its CheckedChanged handler, so ComboBox4's enabled state and the partial-match controls
        ' are updated as well.
        If (FindReplaceOptionsCheckboxes And 1) Then CheckBox1.Checked = True
        If (FindReplaceOptionsCheckboxes And 2) Then CheckBox2.Checked = True
        If (FindReplaceOptionsCheckboxes And 4) Then CheckBox3.Checked = True
        If (FindReplaceOptionsCheckboxes And 8) Then CheckBox4.Checked = True
        If (FindReplaceOptionsCheckboxes And 16) Then CheckBox5.Checked = True
        If (FindReplaceOptionsCheckboxes And 32) Then CheckBox6.Checked = True

        ' Any list whose saved text matched nothing falls back to its first item, provided the
        ' list has items.
        If ComboBox1.SelectedIndex = -1 AndAlso ComboBox1.Items.Count > 0 Then ComboBox1.SelectedIndex = 0
        If ComboBox2.SelectedIndex = -1 AndAlso ComboBox2.Items.Count > 0 Then ComboBox2.SelectedIndex = 0
        If ComboBox3.SelectedIndex = -1 AndAlso ComboBox3.Items.Count > 0 Then ComboBox3.SelectedIndex = 0
        If ComboBox4.SelectedIndex = -1 AndAlso ComboBox4.Items.Count > 0 Then ComboBox4.SelectedIndex = 0
        If ComboBox5.SelectedIndex = -1 AndAlso ComboBox5.Items.Count > 0 Then ComboBox5.SelectedIndex = 0

        ' Gives each open dialog a fresh balloon tooltip. FormClosed and Button1 destroy it.
        Main.ToolTip1 = New CBalloonToolTip
    End Sub

    Private Sub FrmFindReplace_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Raises CancelFlag in the same way the Cancel click does.
        CancelFlag = True
        FindReplaceOptionsPosition = Me.Location
        FindReplaceOptionsWhere = ComboBox1.Text
        FindReplaceOptionsType = ComboBox2.Text
        FindReplaceOptionsParameter = ComboBox3.Text
        FindReplaceOptionsFindTextBox = TextBoxFR1.Text
        FindReplaceOptionsFindComboBox = ComboBox4.Text
        FindReplaceOptionsReplaceTextBox = TextBoxFR2.Text
        FindReplaceOptionsReplaceComboBox = ComboBox5.Text
        ' This is the reverse of the unpacking in Load. For example, ticking Match Case and
        ' Replace Partial gives 1 Or 32 = 33.
        FindReplaceOptionsCheckboxes = CType(IIf(CheckBox1.Checked, 1, 0), Integer) Or
                                        CType(IIf(CheckBox2.Checked, 2, 0), Integer) Or
                                        CType(IIf(CheckBox3.Checked, 4, 0), Integer) Or
                                        CType(IIf(CheckBox4.Checked, 8, 0), Integer) Or
                                        CType(IIf(CheckBox5.Checked, 16, 0), Integer) Or
                                        CType(IIf(CheckBox6.Checked, 32, 0), Integer)
        If Main.ToolTip1 IsNot Nothing Then Main.ToolTip1.Destroy()
    End Sub

    ''' <summary>
    ''' Only the database mode reacts to this list. Favorites is not a case here, so its ComboBox2
    ''' keeps what FillComboBox put in it.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        'build list
        Select Case From
            Case 1
                ' Nothing is rebuilt while the database tree is empty.
                If Main.DynDB_B.TreeView101.Nodes.Count = 0 Then Exit Sub
                'populate combobox 2 based on selection made
                Dim sys As MyList = CType(ComboBox1.SelectedItem, MyList)
                ' For example, "County - Trunking" becomes "County".
                SelecteSystemName = sys.Data.Replace(" - Conventional", String.Empty).Replace(" - Trunking", String.Empty)
                SelectedSystemType = sys.HiddenData
                ComboBox2.Items.Clear()

                ' Index 0 is the all-systems entry and gets both sets of types. A single system
                ' gets only the conventional set or only the trunking set, so the list is never
                ' empty and index 0 below is always valid. The leading spaces show the hierarchy,
                ' and ComboBox2's handler must match them exactly.
                If (ComboBox1.SelectedIndex = 0 OrElse SelectedSystemType = "CNV") OrElse SelectedSystemType = "RACE" Then
                    ComboBox2.Items.Add("Systems - Conventional")
                    ComboBox2.Items.Add("    Groups - Conventional")
                    ComboBox2.Items.Add("        Channels - Conventional")
                End If

                If ComboBox1.SelectedIndex = 0 OrElse
                        ((SelectedSystemType <> "CNV") AndAlso (SelectedSystemType <> "RACE")) Then
                    ComboBox2.Items.Add("Systems - Trunking")
                    ComboBox2.Items.Add("    Groups - Trunking")
                    ComboBox2.Items.Add("        Channels - Trunking")
                    ComboBox2.Items.Add("    Sites - Trunking")
                    ComboBox2.Items.Add("        Frequencies - Trunking")
                End If

                ' Brings back the type last chosen for this scope. Any text that no longer matches
                ' leaves the index at -1, which the next step handles.
                If ComboBox1.SelectedIndex = 0 Then
                    If TempComboTextAllSystems <> vbNullString Then
                        ComboBox2.Text = TempComboTextAllSystems
                    End If
                Else
                    If SelectedSystemType = "CNV" OrElse SelectedSystemType = "RACE" Then
                        If TempComboTextCNV <> vbNullString Then
                            ComboBox2.Text = TempComboTextCNV
                        End If
                    Else
                        If TempComboTextTRUNK <> vbNullString Then
                            ComboBox2.Text = TempComboTextTRUNK
                        End If
                    End If
                End If

                If ComboBox2.SelectedIndex = -1 Then ComboBox2.SelectedIndex = 0

            Case 2

            Case 3

            Case 4

            Case 5

            Case 6

            Case 7

            Case 8

        End Select
    End Sub

    ''' <summary>
    ''' Sets TypeData, remembers the choice for the current scope, and then lets SetDataEntryPanel
    ''' lay out the value inputs.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        Select Case From
            Case 1
                ' Case is ignored in these matches, but the spaces are not. Text that matches none
                ' of them leaves TypeData unchanged.
                Select Case ComboBox2.Text
                    Case "Systems - Conventional"
                        TypeData = 1
                    Case "    Groups - Conventional"
                        TypeData = 2
                    Case "        Channels - Conventional"
                        TypeData = 3
                    Case "Systems - Trunking"
                        TypeData = 4
                    Case "    Groups - Trunking"
                        TypeData = 5
                    Case "        Channels - Trunking"
                        TypeData = 6
                    Case "    Sites - Trunking"
                        TypeData = 7
                    Case "        Frequencies - Trunking"
                        TypeData = 8
                    Case Else

                End Select

                ' Empty text is not stored, so clearing the list does not wipe the remembered
                ' choice. SetDataEntryPanel runs in either branch.
                If ComboBox1.SelectedIndex = 0 Then
                    If ComboBox2.Text <> vbNullString Then
                        TempComboTextAllSystems = ComboBox2.Text
                    End If
                    SetDataEntryPanel()
                Else
                    If SelectedSystemType = "CNV" OrElse SelectedSystemType = "RACE" Then
                        If ComboBox2.Text <> vbNullString Then
                            TempComboTextCNV = ComboBox2.Text
                        End If
                    Else
                        If ComboBox2.Text <> vbNullString Then
                            TempComboTextTRUNK = ComboBox2.Text
                        End If
                    End If
                    SetDataEntryPanel()
                End If

            Case 2

            Case 3

            Case 4

            Case 5

            Case 6

            Case 7

            Case 8

            ' Favorites calls SetDataEntryPanel without mapping TypeData.
            Case 9
                SetDataEntryPanel()
        End Select
    End Sub

    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
        ' Keeps the current value texts, because SetType and SetVisibles may refill the value
        ' lists.
        Dim T4 As String = ComboBox4.Text
        Dim T5 As String = ComboBox5.Text
        Dim LastComboBox As Integer = TypeComboBox
        SetType()
        SetVisibles()
        'if the parameter changed, set the combo text back to the original so the enable disable code works.
        'but only do this if the parameter text control is a selection not a text box.
        If TypeEditControl = 2 Then
            ' The old values are put back only when the same list source is still in use.
            ' Otherwise, or when they no longer match, each list falls back to its first item.
            If LastComboBox = TypeComboBox Then
                If T4 <> vbNullString Then ComboBox4.Text = T4
                If T5 <> vbNullString Then ComboBox5.Text = T5
            End If
            If ComboBox4.Items.Count > 0 AndAlso ComboBox4.SelectedIndex = -1 Then ComboBox4.SelectedIndex = 0
            If ComboBox5.Items.Count > 0 AndAlso ComboBox5.SelectedIndex = -1 Then ComboBox5.SelectedIndex = 0
        End If
        TextBoxFR1.Focus()
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        ' Find All matches any value, so the value list is disabled.
        ComboBox4.Enabled = Not CheckBox2.Checked
    End Sub

    Private Sub CheckBox5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged
        ' The wildcard note shows only in text mode with Find Partial off. Replace Partial is
        ' enabled only in text mode with Find Partial on. In other modes, both are off.
        If TypeEditControl = 1 AndAlso Not CheckBox5.Checked Then
            Label7.Visible = True
        Else
            Label7.Visible = False
        End If

        If TypeEditControl = 1 AndAlso CheckBox5.Checked Then
            CheckBox6.Enabled = True
        Else
            CheckBox6.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Blocks a second search from starting while one is running. Clicks during a run see the
    ''' "Cancel" label and take the cancel branch instead.
    ''' </summary>
    Private bu As Boolean
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim FoundFlag As Boolean
        If Me.Button1.Text = "Find Next" Then
            ' The database modes need an open database, and nothing happens without one.
            If (From = 1 OrElse From = 2 OrElse From = 3 OrElse From = 4) AndAlso Not Main.DBOpen Then Exit Sub
            If bu Then Exit Sub
            bu = True
            If Main.ToolTip1 IsNot Nothing Then Main.ToolTip1.Destroy()
            Me.Button1.Text = "Cancel"
            Me.Cursor = Cursors.WaitCursor
            CancelFlag = False
            ' Button states are disabled for the run and switched back on afterwards.
            DisableEnableButtons(1, False)
            Select Case From
                Case 1, 9
                    ' Database and favorites use the tree routine. Banks and search pass 1 to 3 to
                    ' the grid routine, and the logging and recorder modes pass their own grid
                    ' with 1 to 4. FoundFlag starts False and is read after the call.
                    Find_ReplaceAll_DeleteAll_Data_B(FrmFindReplace.GridOperation.FindNext, FoundFlag)
                Case 2
                    Find_SelectAll_ReplaceAll_DeleteAll_Data_A(1, FrmFindReplace.GridOperation.FindNext, FoundFlag)
                Case 3
                    Find_SelectAll_ReplaceAll_DeleteAll_Data_A(2, FrmFindReplace.GridOperation.FindNext, FoundFlag)
                Case 4
                    Find_SelectAll_ReplaceAll_DeleteAll_Data_A(3, FrmFindReplace.GridOperation.FindNext, FoundFlag)
                Case 5
                    Find_SelectAll_ReplaceAll_DeleteAll_Logging_Recorder(Main.fMain.DataGridView6, 1, FrmFindReplace.GridOperation.FindNext, FoundFlag)
                Case 6
                    Find_SelectAll_ReplaceAll_DeleteAll_Logging_Recorder(Main.fMain.DataGridView9, 2, FrmFindReplace.GridOperation.FindNext, FoundFlag)
                Case 7
                    Find_SelectAll_ReplaceAll_DeleteAll_Logging_Recorder(Main.fMain.DataGridView16, 3, FrmFindReplace.GridOperation.FindNext, FoundFlag)
                Case 8
                    Find_SelectAll_ReplaceAll_DeleteAll_Logging_Recorder(Main.fMain.DataGridView17, 4, FrmFindReplace.GridOperation.FindNext, FoundFlag)
            End Select
            Me.Button1.Text = "Find Next"
            Me.Cursor = Cursors.Arrow
            DisableEnableButtons(1, True)
            ' A miss reports "Not Found" with the search value unless the run was cancelled, in
            ' which case nothing is shown. A hit shows a "Found" tooltip.
            If FoundFlag = False Then
                If CancelFlag = False Then
                    Message(Me, GetFindValue() & " Not Found")
                Else

                End If
            Else
                ToolTipShow("Found")
            End If
            bu = False
        Else
            ' While labelled Cancel, the button only raises CancelFlag, and the running search's
            ' own branch then finishes and restores the button.
            CancelFlag = True
        End If
    End Sub

End Class
