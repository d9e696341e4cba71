<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class DynamicTBS_A
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Public WithEvents TabControl4 As DMTabControl
    Public WithEvents TabPage1 As TabPage
    Public WithEvents TabPage2 As TabPage
    Public WithEvents TabPage3 As TabPage
    Public WithEvents TabPage4 As TabPage
    Public WithEvents TabPage5 As TabPage
    Public WithEvents TabPage6 As TabPage
    Public WithEvents TabPage7 As TabPage
    Public WithEvents TabPage8 As TabPage
    Public WithEvents TabPage9 As TabPage
    Public WithEvents TabPage10 As TabPage

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        TabControl4 = New DMTabControl()
        TabPage1 = New TabPage
        TabPage2 = New TabPage()
        TabPage3 = New TabPage()
        TabPage4 = New TabPage()
        TabPage5 = New TabPage()
        TabPage6 = New TabPage()
        TabPage7 = New TabPage()
        TabPage8 = New TabPage()
        TabPage9 = New TabPage()
        TabPage10 = New TabPage()
        TabControl4.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl4
        '
        TabControl4.Controls.Add(TabPage1)
        TabControl4.Controls.Add(TabPage2)
        TabControl4.Controls.Add(TabPage3)
        TabControl4.Controls.Add(TabPage4)
        TabControl4.Controls.Add(TabPage5)
        TabControl4.Controls.Add(TabPage6)
        TabControl4.Controls.Add(TabPage7)
        TabControl4.Controls.Add(TabPage8)
        TabControl4.Controls.Add(TabPage9)
        TabControl4.Controls.Add(TabPage10)
        TabControl4.ItemSize = New Size(48, 21)
        TabControl4.Location = New Point(0, 0)
        TabControl4.Multiline = True
        TabControl4.Name = "TabControl4"
        TabControl4.SelectedIndex = 0
        TabControl4.Size = New Size(818, 371)
        TabControl4.TabIndex = 7
        '
        'TabPage1
        '
        TabPage1.BackColor = SystemColors.Control
        TabPage1.Location = New Point(4, 25)
        TabPage1.Name = "TabPage1"
        TabPage1.Size = New Size(810, 342)
        TabPage1.TabIndex = 0
        TabPage1.Tag = "1"
        TabPage1.Text = "Bank 1"
        '
        'TabPage2
        '
        TabPage2.BackColor = SystemColors.Control
        TabPage2.Location = New Point(4, 25)
        TabPage2.Name = "TabPage2"
        TabPage2.Size = New Size(810, 342)
        TabPage2.TabIndex = 1
        TabPage2.Text = "Bank 2"
        TabPage2.Visible = False
        '
        'TabPage3
        '
        TabPage3.Location = New Point(4, 25)
        TabPage3.Name = "TabPage3"
        TabPage3.Size = New Size(810, 342)
        TabPage3.TabIndex = 2
        TabPage3.Text = "Bank 3"
        TabPage3.Visible = False
        '
        'TabPage4
        '
        TabPage4.Location = New Point(4, 25)
        TabPage4.Name = "TabPage4"
        TabPage4.Size = New Size(810, 342)
        TabPage4.TabIndex = 3
        TabPage4.Text = "Bank 4"
        TabPage4.Visible = False
        '
        'TabPage5
        '
        TabPage5.Location = New Point(4, 25)
        TabPage5.Name = "TabPage5"
        TabPage5.Size = New Size(810, 342)
        TabPage5.TabIndex = 4
        TabPage5.Text = "Bank 5"
        TabPage5.Visible = False
        '
        'TabPage6
        '
        TabPage6.Location = New Point(4, 25)
        TabPage6.Name = "TabPage6"
        TabPage6.Size = New Size(810, 342)
        TabPage6.TabIndex = 5
        TabPage6.Text = "Bank 6"
        TabPage6.Visible = False
        '
        'TabPage7
        '
        TabPage7.Location = New Point(4, 25)
        TabPage7.Name = "TabPage7"
        TabPage7.Size = New Size(810, 342)
        TabPage7.TabIndex = 6
        TabPage7.Text = "Bank 7"
        TabPage7.Visible = False
        '
        'TabPage8
        '
        TabPage8.Location = New Point(4, 25)
        TabPage8.Name = "TabPage8"
        TabPage8.Size = New Size(810, 342)
        TabPage8.TabIndex = 7
        TabPage8.Text = "Bank 8"
        TabPage8.Visible = False
        '
        'TabPage9
        '
        TabPage9.Location = New Point(4, 25)
        TabPage9.Name = "TabPage9"
        TabPage9.Size = New Size(810, 342)
        TabPage9.TabIndex = 8
        TabPage9.Text = "Bank 9"
        TabPage9.Visible = False
        '
        'TabPage10
        '
        TabPage10.Location = New Point(4, 25)
        TabPage10.Name = "TabPage10"
        TabPage10.Size = New Size(810, 342)
        TabPage10.TabIndex = 9
        TabPage10.Text = "Bank 10"
        TabPage10.Visible = False
        '
        'DynamicTBS_A
        '
        Me.AutoScaleMode = AutoScaleMode.None
        Me.Controls.Add(TabControl4)
        Me.Font = New Font("Arial", 8.0!)
        Me.Name = "DynamicTBS_A"
        Me.Size = New Size(838, 579)
        TabControl4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
