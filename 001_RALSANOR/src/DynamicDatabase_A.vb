' Hosts tab pages of data grids and keeps public string defaults for two groups of settings. The
' constructor builds the designer layout, then places a DynamicTBS_A on TabPage25 with
' TabControl2's bounds. Dark-mode theming starts the first time the control becomes visible and
' follows every later DarkModeChangeEvent from dmMain.
Partial Public Class DynamicDatabase_A
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Each group of eight strings defaults to "1" or "10", except the second entry, which starts
    ''' as Nothing.
    ''' </summary>
    Public frmDLULTextBox1 As String = "1"
    Public frmDLULTextBox2 As String
    Public frmDLULTextBox3 As String = "1"
    Public frmDLULTextBox4 As String = "1"
    Public frmDLULTextBox5 As String = "1"
    Public frmDLULTextBox6 As String = "10"
    Public frmDLULTextBox7 As String = "10"
    Public frmDLULTextBox8 As String = "10"


    Public frmExportPrintTextBox1 As String = "1"
    Public frmExportPrintTextBox2 As String
    Public frmExportPrintTextBox3 As String = "1"

    Public frmExportPrintTextBox4 As String = "1"
    Public frmExportPrintTextBox5 As String = "1"
    Public frmExportPrintTextBox6 As String = "10"
    Public frmExportPrintTextBox7 As String = "10"
    Public frmExportPrintTextBox8 As String = "10"
    Public DBHashCode As Long
    Public DynTBS_A As DynamicTBS_A


    Private FrmImportClipboard1 As FrmImportClipboard_A_B_C_D


    Public Sub New()
        InitializeComponent()
        ' This must follow InitializeComponent, since TabControl2 and TabPage25 only exist after
        ' it and their bounds are copied here.
        DynTBS_A = New DynamicTBS_A
        DynTBS_A.Bounds = TabControl2.Bounds
        EnableTBS(False)
        TabPage25.Controls.Add(DynTBS_A)
    End Sub

    Private _Flag As Boolean
    Private _OriginalBackColor As Color
    Private _OriginalForeColor As Color

    Private Sub DynamicDatabase_A_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Visible Then
            ' The flag makes this block run once, so the handler is subscribed a single time and
            ' the saved colours are the designer's, not dark-mode colours from an earlier pass.
            If Not _Flag Then
                _Flag = True

                _OriginalBackColor = BackColor
                _OriginalForeColor = ForeColor

                ' Calling the handler directly applies the current mode now, since subscribing
                ' only reacts to later changes.
                DmMain_DarkModeChangeEvent()
                AddHandler dmMain.DarkModeChangeEvent, AddressOf DmMain_DarkModeChangeEvent

            End If
        End If
    End Sub

    Private Sub DmMain_DarkModeChangeEvent()
        ' Light mode restores the colours saved on first show; dark mode swaps the font only when
        ' DMFont is non-empty, keeping the current size.
        If Not IsDarkMode Then
            BackColor = _OriginalBackColor
            ForeColor = _OriginalForeColor
        Else
            BackColor = DMColors.Background
            ForeColor = DMColors.Text
            If Not String.IsNullOrEmpty(DMFont) Then
                Font = New Font(DMFont, Font.Size)
            End If
        End If
        ' Runs in both branches so child controls follow the mode in either direction.
        ApplySystemDarkTheme(Me, IsDarkMode)
        Invalidate()
    End Sub

    'UserControl overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public WithEvents Button4 As DMButton
    Public WithEvents Button1 As DMButton
    Public WithEvents Button3 As DMButton
    Public WithEvents Button2 As DMButton
    Public WithEvents TabControl2 As DMTabControl
    Public WithEvents TabPage22 As System.Windows.Forms.TabPage
    Public WithEvents TabControl5 As DMTabControl
    Public WithEvents TabPage01 As System.Windows.Forms.TabPage
    Public WithEvents TabPage02 As System.Windows.Forms.TabPage
    Public WithEvents DataGrid12 As MyDataGrid_A
    Public WithEvents TabPage03 As System.Windows.Forms.TabPage
    Public WithEvents DataGrid13 As MyDataGrid_A
    Public WithEvents TabPage04 As System.Windows.Forms.TabPage
    Public WithEvents DataGrid14 As MyDataGrid_A
    Public WithEvents TabPage05 As System.Windows.Forms.TabPage
    Public WithEvents DataGrid15 As MyDataGrid_A
End Class
