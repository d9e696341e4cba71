' Hosts the dynamic database editor window: on load it restores the saved window state, position,
' size and splitter from Main, builds each table and grid, then opens Main.DBFile_C. While the
' window is open, resize, move and splitter events write their values back to Main, but only after
' MeFinishedLoading is set at the end of load. On closing, CloseDBFile decides whether to cancel;
' if the close goes ahead, the state is saved, helper forms are closed and controls are disposed.
' Dark-mode colours are captured once on first visibility, kept in step through a Main.dmMain
' event, and unhooked on Disposed.
Partial Public Class DynamicDatabase_C
    Inherits BaseForm

    Friend WithEvents Label_TP3_1 As DMLabel
    Friend WithEvents ToolStripSeparator15 As DMToolStripSeparator
    Friend WithEvents SortAscendingToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SortDescendingToolStripMenuItem As ToolStripMenuItem

    Friend WithEvents Label_TP12_10 As DMLabel
    Friend WithEvents Label_TP12_6 As DMLabel
    Friend WithEvents Label_TP12_9 As DMLabel
    Friend WithEvents Label_TP12_5 As DMLabel
    Friend WithEvents ComboBox_TP12_2 As DMComboBox
    Friend WithEvents Button_TP12_2 As DMButton

    Friend WithEvents Label_TP1_7 As DMLabel
    Friend WithEvents Label_TP1_6 As DMLabel
    Friend WithEvents ContextMenuStrip3 As DMContextMenuStrip
    Friend WithEvents ToolStripMenuItem7 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As ToolStripMenuItem

    Public WithEvents Label_TP12_11 As DMLabel
    Public WithEvents Label_TP12_12 As DMLabel
    Public WithEvents Label_TP12_7 As DMLabel
    Public WithEvents Label_TP12_8 As DMLabel
    Public WithEvents TextBox_TP12_9 As MyTextBox_C
    Public WithEvents TextBox_TP12_8 As MyTextBox_C
    Public WithEvents TextBox_TP12_7 As MyTextBox_C
    Public WithEvents TextBox_TP12_6 As MyTextBox_C
    Public WithEvents TextBox_TP12_5 As MyTextBox_C
    Public WithEvents TextBox_TP12_4 As MyTextBox_C

    Private WithEvents DtSystems As DataTable
    Private WithEvents DtDepartments As DataTable
    Private WithEvents DtSites As DataTable
    Private WithEvents DtUnitIDs As DataTable
    Private WithEvents DtConvFreqs As DataTable
    Private WithEvents DtTrunkingFreqs As DataTable
    Private WithEvents DtTGIDChannels As DataTable

    Private WithEvents BsSystems As BindingSource
    Private WithEvents BsDepartments As BindingSource
    Private WithEvents BsSites As BindingSource
    Private WithEvents BsUnitIDs As BindingSource
    Private WithEvents BsConvFreqs As BindingSource
    Private WithEvents BsTrunkingFreqs As BindingSource
    Private WithEvents BsTGIDChannels As BindingSource

    ''' <summary>
    ''' Load order matters: the state, location and size come first so CheckFormLocation sees the
    ''' final bounds, and each table is set up before its grid is formatted. Controls_DB_Close runs
    ''' before DatabaseOpen, and MeFinishedLoading is set last so the handlers that persist layout
    ''' ignore changes made during load.
    ''' </summary>
    Private Sub DynamicDatabase_C_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.WindowState = Main.DynamicDatabaseWindowState_C
        Me.Location = Main.DynamicDatabaseLocation_C
        ' A new install has no saved size yet and keeps the designed one.
        Me.Size = Main.DynamicDatabaseSize_C
        If Me.WindowState = FormWindowState.Normal Then CheckFormLocation(Me)
        ' The splitter is only restored once the container has a width. Until then, the saved
        ' distance is left unapplied.
        If Me.SplitContainer1.Width > 0 Then Me.SplitContainer1.SplitterDistance = Main.DynamicDatabase_C_Splitter
        SetupMisc()
        SetupSystemsTable()
        FormatSystemsGrid()
        SetupDepartmentsTable()
        FormatDepartmentsGrid()
        SetupSitesTable()
        FormatSitesGrid()
        SetupUnitIDsTable()
        FormatUnitIDsGrid()
        SetupConvFrequenciesTable()
        FormatConvFrequenciesGrid()
        SetupTrunkingFrequenciesTable()
        FormatTrunkingFrequenciesGrid()
        SetupTGIDChannelsTable()
        FormatTGIDChannelsGrid()
        FormatP25BandPlanGrid()
        FormatMotorolaBandPlanGrid()
        FormatLocationGrid()
        SetMRUMenu_C()
        Controls_DB_Close()
        DatabaseOpen(Main.DBFile_C)
        Me.TextBox_TP1_1.MaxLength = Main.MaxTextLength
        ' Only SDS200 and SDS200E keep the FTP read/write menu items. Every other radio type hides
        ' both.
        Select Case Main._RadioType
            Case Is = RadioType.SDS200, RadioType.SDS200E

            Case Else
                Me.FTPScannerReadMenuItem.Visible = False
                Me.FTPScannerWriteMenuItem.Visible = False
        End Select
        ' UBCD3XHP and UBCD3XT get one SD root folder name, and every other radio type gets the
        ' other.
        Select Case Main._RadioType
            Case Is = RadioType.UBCD3XHP, RadioType.UBCD3XT
                sdRoot = "ubcdx36"
            Case Else
                sdRoot = "BCDx36HP"
        End Select
        Me.Test1MenuItem.Visible = False
        Me.Test2MenuItem.Visible = False
        ' Any exception from hiding this combo box is swallowed, so the load still reaches
        ' MeFinishedLoading.
        Try
            Me.TestToolStripComboBox1.Visible = False
        Catch ex As Exception
        End Try
        Me.MeFinishedLoading = True
    End Sub

    ''' <summary>
    ''' CloseDBFile returns True to cancel the close, in which case nothing below runs and no
    ''' settings are saved. Size and location are not saved here because the Resize and
    ''' LocationChanged handlers already keep them current.
    ''' </summary>
    Private Sub DynamicDatabase_C_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        e.Cancel = CloseDBFile()
        If e.Cancel = False Then
            Me.MeClosing = True
            Main.DynamicDatabaseWindowState_C = Me.WindowState
            Main.DynamicDatabase_C_Splitter = Me.SplitContainer1.SplitterDistance
            Main.fMain.FavoritesEditorToolStripMenuItem.Checked = False
            ' Each helper form is closed and its reference in Main is reset to Nothing, so later
            ' IsNot Nothing checks treat it as gone.
            If Main.FrmImportRR1 IsNot Nothing Then
                Main.FrmImportRR1.Close()
                Main.FrmImportRR1 = Nothing
            End If
            If Main.FrmImportHPDB_C1 IsNot Nothing Then
                Main.FrmImportHPDB_C1.Close()
                Main.FrmImportHPDB_C1 = Nothing
            End If
            If Main.FrmRRDBChanges1 IsNot Nothing Then
                Main.FrmRRDBChanges1.Close()
                Main.FrmRRDBChanges1 = Nothing
            End If
            Me.Font = Nothing

            Me.MenuStrip1.Font = Nothing
            Me.MenuStrip2.Font = Nothing
            Me.TreeView101.Font = Nothing

            Me.TreeView101.Dispose()

            Me.TabPage1.Dispose()
            Me.TabPage2.Dispose()
            Me.TabPage3.Dispose()
            Me.TabPage4.Dispose()
            Me.TabPage5.Dispose()
            Me.TabPage6.Dispose()
            Me.TabPage9.Dispose()
            Me.TabPage10.Dispose()
            Me.TabPage11.Dispose()
            Me.TabPage12.Dispose()
            Me.TabPage13.Dispose()
            Me.TabPage14.Dispose()
            Me.TabPage15.Dispose()

            ' IntPtr.Zero means no custom cursor icon exists. Otherwise its native handle is
            ' released with DestroyIcon.
            If Main.CustomCursorPtr <> IntPtr.Zero Then Native.DestroyIcon(Main.CustomCursorPtr)
            If Main.ToolTip1 IsNot Nothing Then Main.ToolTip1.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' This removes the handler added in SplitContainer1_VisibleChanged, so Main.dmMain no longer
    ''' calls into a disposed form. It then clears Main's reference and refreshes the status bar.
    ''' </summary>
    Private Sub DynamicDatabase_C_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        RemoveHandler Main.dmMain.DarkModeChangeEvent, AddressOf DmMain_DarkModeChangeEvent1
        Main.DynDB_C = Nothing
        Main.fMain.StatusBarDatabase()
    End Sub

    ''' <summary>
    ''' Layout is redone on every resize, but the size is stored only in the Normal state after
    ''' load. A maximized or minimized size therefore never replaces the restore size.
    ''' </summary>
    Private Sub DynamicDatabase_C_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ReSize1()
        If Me.MeFinishedLoading = True AndAlso Me.WindowState = FormWindowState.Normal Then
            Main.DynamicDatabaseSize_C = Me.Size
        End If
    End Sub

    Private Sub DynamicDatabase_C_LocationChanged(sender As Object, e As EventArgs) Handles Me.LocationChanged
        If Me.MeFinishedLoading = True AndAlso Me.WindowState = FormWindowState.Normal Then
            Main.DynamicDatabaseLocation_C = Me.Location
        End If
    End Sub

    Private Sub SplitContainer1_Panel1_Resize(sender As Object, e As EventArgs)
        ReSize1()
    End Sub

    ''' <summary>
    ''' Label1 and TreeView101 span Panel1 with a 3-pixel margin on each side. For example, a Panel1
    ''' width of 300 gives Left 3 and Width 294. The label sits 4 pixels under MenuStrip2, and the
    ''' tree starts 1 pixel above the label's bottom so the two overlap.
    ''' </summary>
    Private Sub ReSize1()
        Label1.Left = 3
        Label1.Width = SplitContainer1.Panel1.Width - Label1.Left - 3
        Label1.Top = Me.MenuStrip2.Bottom + 4
        TreeView101.Left = 3
        TreeView101.Width = SplitContainer1.Panel1.Width - TreeView101.Left - 3
        TreeView101.Top = Label1.Bottom - 1
        ' The height is taken from Panel2 rather than Panel1. With a Panel2 height of 500 and a
        ' tree top of 60, the tree gets 500 - 60 - 2 = 438.
        TreeView101.Height = SplitContainer1.Panel2.Height - TreeView101.Top - 2


        ' Label2 is centred in Panel1 and then shifted up and left by half of Label1's height.
        ' With a panel width of 300, a Label2 width of 100 and a Label1 height of 20: 150 - 50 -
        ' 10 + 1 = 91. CInt rounds exact halves to the even number, so CInt(2.5) gives 2.
        Label2.Left = CInt(SplitContainer1.Panel1.Width / 2) - CInt(Label2.Width / 2) - CInt(Label1.Height / 2) + 1
        Label2.Top = CInt(SplitContainer1.Panel1.Height / 2) - CInt(Label2.Height / 2) - CInt(Label1.Height / 2) + 1

    End Sub

    ''' <summary>
    ''' Splitter moves caused during load, such as the assignment in the Load handler, are ignored
    ''' because MeFinishedLoading is still False.
    ''' </summary>
    Private Sub SplitContainer1_SplitterMoved(sender As Object, e As SplitterEventArgs) Handles SplitContainer1.SplitterMoved
        If SplitContainer1.Visible = True AndAlso Me.MeFinishedLoading = True Then Main.DynamicDatabase_C_Splitter = SplitContainer1.SplitterDistance
    End Sub

    ''' <summary>
    ''' _FlagSplitContainer makes this run once, on the first time the form is visible. The designed
    ''' colours are captured before the current mode is applied, so light mode can restore them
    ''' later. The handler is attached only after that first application.
    ''' </summary>
    Private Sub SplitContainer1_VisibleChanged() Handles SplitContainer1.VisibleChanged
        If Common_PS_RF.IsDesignMode Then Exit Sub
        If _FlagSplitContainer Then Exit Sub
        If Me.Visible = True Then
            _OriginalBackColorSplitContainer = SplitContainer1.BackColor
            _OriginalForeColorSplitContainer = SplitContainer1.ForeColor

            _OriginalPanel1BackColorSplitContainer = SplitContainer1.Panel1.BackColor
            _OriginalPanel1ForeColorSplitContainer = SplitContainer1.Panel1.ForeColor

            _OriginalPanel2BackColorSplitContainer = SplitContainer1.Panel2.BackColor
            _OriginalPanel2ForeColorSplitContainer = SplitContainer1.Panel2.ForeColor

            DmMain_DarkModeChangeEvent1()
            AddHandler Main.dmMain.DarkModeChangeEvent, AddressOf DmMain_DarkModeChangeEvent1
            _FlagSplitContainer = True
        End If
    End Sub

    ''' <summary>
    ''' Light mode puts back the colours captured in SplitContainer1_VisibleChanged. Dark mode uses
    ''' DMColors and, when DarkMode.DMFont names a font, swaps the font family while keeping each
    ''' control's current size. Only colours are restored here, so fonts keep the last font
    ''' assigned.
    ''' </summary>
    Private Sub DmMain_DarkModeChangeEvent1()
        If Main.IsDarkMode = False Then
            SplitContainer1.BackColor = _OriginalBackColorSplitContainer
            SplitContainer1.ForeColor = _OriginalForeColorSplitContainer

            SplitContainer1.Panel1.BackColor = _OriginalPanel1BackColorSplitContainer
            SplitContainer1.Panel1.ForeColor = _OriginalPanel1ForeColorSplitContainer

            SplitContainer1.Panel2.BackColor = _OriginalPanel2BackColorSplitContainer
            SplitContainer1.Panel2.ForeColor = _OriginalPanel2ForeColorSplitContainer
        Else
            SplitContainer1.BackColor = DMColors.ControlLight
            SplitContainer1.ForeColor = DMColors.Text
            If Not String.IsNullOrEmpty(DarkMode.DMFont) Then SplitContainer1.Font = New Font(DarkMode.DMFont, SplitContainer1.Font.Size)

            SplitContainer1.Panel1.BackColor = DMColors.Background
            SplitContainer1.Panel1.ForeColor = DMColors.Text
            If Not String.IsNullOrEmpty(DarkMode.DMFont) Then SplitContainer1.Panel1.Font = New Font(DarkMode.DMFont, SplitContainer1.Panel1.Font.Size)

            SplitContainer1.Panel2.BackColor = DMColors.Background
            SplitContainer1.Panel2.ForeColor = DMColors.Text
            If Not String.IsNullOrEmpty(DarkMode.DMFont) Then SplitContainer1.Panel2.Font = New Font(DarkMode.DMFont, SplitContainer1.Panel2.Font.Size)
        End If
    End Sub


    ''' <summary>
    ''' Draws the column headers on Label1 at the x positions exposed by TreeView101, so each header
    ''' lines up with its tree column. "Favorite" is fixed at x = 22, and the brush is disposed by
    ''' Using after drawing.
    ''' </summary>
    Private Sub Label1_Paint(sender As Object, e As PaintEventArgs) Handles Label1.Paint
        Using lab = New SolidBrush(Me.Label1.ForeColor)

            e.Graphics.DrawString("Favorite", Me.Label1.Font, lab, 22, 0)

            e.Graphics.DrawString("System", Me.Label1.Font, lab, Me.TreeView101.PositionSystem, 0)
            e.Graphics.DrawString("Group", Me.Label1.Font, lab, Me.TreeView101.PositionGroup, 0)
            e.Graphics.DrawString("FQK", Me.Label1.Font, lab, Me.TreeView101.PositionFQK, 0)
            e.Graphics.DrawString("SQK", Me.Label1.Font, lab, Me.TreeView101.PositionSQK, 0)
            e.Graphics.DrawString("S/DQK", Me.Label1.Font, lab, Me.TreeView101.PositionGQK, 0)
            e.Graphics.DrawString("Freq's", Me.Label1.Font, lab, Me.TreeView101.PositionFreq, 0)
            e.Graphics.DrawString("TGID's", Me.Label1.Font, lab, Me.TreeView101.PositionTGID, 0)
        End Using
    End Sub

    ''' <summary>
    ''' A right-click on a node outside the current multi-selection makes that node the selection,
    ''' while a right-click inside it keeps the whole selection. The menu opens at the click point,
    ''' in TreeView101 coordinates.
    ''' </summary>
    Private Sub TreeView101_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles TreeView101.NodeMouseClick
        If e.Button <> MouseButtons.Right Then Exit Sub
        If Not TreeView101.SelectedNodes.Contains(e.Node) Then TreeView101.SelectedNode = e.Node
        ContextMenuStrip1.Show(TreeView101, e.Location)
    End Sub

End Class
