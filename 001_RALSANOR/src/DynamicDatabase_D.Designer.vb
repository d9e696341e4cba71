Partial Class DynamicDatabase_D
    Inherits BaseForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.MenuStrip1 = New DMMenuStrip()
        Me.FileMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New DMToolStripSeparator()
        Me.ImportRRMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New DMToolStripSeparator()
        Me.ExportMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New DMToolStripSeparator()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New DMToolStripSeparator()
        Me.ExitMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DownloadMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UploadMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyPasteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MoveSelectedRowsDownMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MoveSelectedRowsUpMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetClipboardMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UtilitiesMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FindReplaceMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FindDuplicatesMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdateTextTagsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Test1MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Test2MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Test3MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestToolStripComboBox1 = New System.Windows.Forms.ToolStripComboBox()
        Me.PasteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip2 = New DMContextMenuStrip()
        Me.ToolStripSeparator13 = New DMToolStripSeparator()
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New DMToolStripSeparator()
        Me.FillDownToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FillSeriesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New DMToolStripSeparator()
        Me.AbcDefToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ABCDEFToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.abcdefToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New DMToolStripSeparator()
        Me.SortAscendingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SortDescendingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MyToolStripSeparator1 = New DMToolStripSeparator()
        Me.UploadSelectedRowsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DownloadSelectedRowsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1 = New DMTabControl()
        Me.TabPageChannels = New System.Windows.Forms.TabPage()
        Me.TabControlChannels = New DMTabControl()
        Me.TabPageBank1 = New System.Windows.Forms.TabPage()
        Me.MyDataGridView_D_TP1 = New MyDataGridView_D()
        Me.TabPageBank2 = New System.Windows.Forms.TabPage()
        Me.MyDataGridView_D_TP2 = New MyDataGridView_D()
        Me.TabPageBank3 = New System.Windows.Forms.TabPage()
        Me.MyDataGridView_D_TP3 = New MyDataGridView_D()
        Me.TabPageBank4 = New System.Windows.Forms.TabPage()
        Me.MyDataGridView_D_TP4 = New MyDataGridView_D()
        Me.TabPageBank5 = New System.Windows.Forms.TabPage()
        Me.MyDataGridView_D_TP5 = New MyDataGridView_D()
        Me.TabPageBank6 = New System.Windows.Forms.TabPage()
        Me.MyDataGridView_D_TP6 = New MyDataGridView_D()
        Me.TabPageBank7 = New System.Windows.Forms.TabPage()
        Me.MyDataGridView_D_TP7 = New MyDataGridView_D()
        Me.TabPageBank8 = New System.Windows.Forms.TabPage()
        Me.MyDataGridView_D_TP8 = New MyDataGridView_D()
        Me.TabPageBank9 = New System.Windows.Forms.TabPage()
        Me.MyDataGridView_D_TP9 = New MyDataGridView_D()
        Me.TabPageBank10 = New System.Windows.Forms.TabPage()
        Me.MyDataGridView_D_TP10 = New MyDataGridView_D()
        Me.TabPageBank11 = New System.Windows.Forms.TabPage()
        Me.MyDataGridView_D_TP11 = New MyDataGridView_D()
        Me.TabPageScanBanks = New System.Windows.Forms.TabPage()
        Me.Button3 = New DMButton()
        Me.Button4 = New DMButton()
        Me.Button1 = New DMButton()
        Me.Button2 = New DMButton()
        Me.DataGridViewSearchBanks = New MyDataGridView_D()
        Me.DataGridViewScanBanks = New MyDataGridView_D()
        Me.TabPageSettings = New System.Windows.Forms.TabPage()
        Me.TabControlSettings = New DMTabControl()
        Me.TabPageGeneral = New System.Windows.Forms.TabPage()
        Me.Panel101 = New DMPanel()
        Me.Label120 = New DMLabel()
        Me.ComboBox120 = New DMComboBox()
        Me.ComboBox114Mobile = New DMComboBox()
        Me.Label115Mobile = New DMLabel()
        Me.ComboBox115Mobile = New DMComboBox()
        Me.Label114Mobile = New DMLabel()
        Me.Label119 = New DMLabel()
        Me.CheckBox119 = New DMCheckBox()
        Me.TextBox101 = New DMTextBox()
        Me.TextBox103 = New MyTextBox()
        Me.TextBox104 = New MyTextBox()
        Me.TextBox105 = New MyTextBox()
        Me.TextBox106 = New MyTextBox()
        Me.Label101 = New DMLabel()
        Me.Label118 = New DMLabel()
        Me.Label102 = New DMLabel()
        Me.CheckBox118 = New DMCheckBox()
        Me.ComboBox113 = New DMComboBox()
        Me.Label103 = New DMLabel()
        Me.Label113 = New DMLabel()
        Me.Label105 = New DMLabel()
        Me.Label106 = New DMLabel()
        Me.Label104 = New DMLabel()
        Me.CheckBox111 = New DMCheckBox()
        Me.Label107 = New DMLabel()
        Me.Label111 = New DMLabel()
        Me.Label110 = New DMLabel()
        Me.ComboBox110 = New DMComboBox()
        Me.TextBox102 = New DMTextBox()
        Me.ComboBox107 = New DMComboBox()
        Me.ComboBox109 = New DMComboBox()
        Me.Label109 = New DMLabel()
        Me.Label112 = New DMLabel()
        Me.ComboBox108 = New DMComboBox()
        Me.CheckBox112 = New DMCheckBox()
        Me.Label108 = New DMLabel()
        Me.ComboBox114Handy = New DMComboBox()
        Me.Label115Handy = New DMLabel()
        Me.Label116 = New DMLabel()
        Me.ComboBox115Handy = New DMComboBox()
        Me.ComboBox116 = New DMComboBox()
        Me.CheckBox117 = New DMCheckBox()
        Me.Label117 = New DMLabel()
        Me.Label114Handy = New DMLabel()
        Me.TabPageSearch = New System.Windows.Forms.TabPage()
        Me.GroupBox201_160 = New DMGroupBox()
        Me.Label206_160 = New DMLabel()
        Me.Label201_160 = New DMLabel()
        Me.CheckBox206_160 = New DMCheckBox()
        Me.Label205_160 = New DMLabel()
        Me.ComboBox203_160 = New DMComboBox()
        Me.CheckBox202_160 = New DMCheckBox()
        Me.ComboBox205_160 = New DMComboBox()
        Me.Label202_160 = New DMLabel()
        Me.ComboBox201_160 = New DMComboBox()
        Me.Label203_160 = New DMLabel()
        Me.Label204_160 = New DMLabel()
        Me.ComboBox204_160 = New DMComboBox()
        Me.GroupBox203 = New DMGroupBox()
        Me.Label227 = New DMLabel()
        Me.Label226 = New DMLabel()
        Me.Label225 = New DMLabel()
        Me.Label224 = New DMLabel()
        Me.Label223 = New DMLabel()
        Me.Label222 = New DMLabel()
        Me.CheckBox221 = New DMCheckBox()
        Me.Label221 = New DMLabel()
        Me.CheckBox220 = New DMCheckBox()
        Me.CheckBox219 = New DMCheckBox()
        Me.CheckBox218 = New DMCheckBox()
        Me.CheckBox217 = New DMCheckBox()
        Me.CheckBox216 = New DMCheckBox()
        Me.Button221 = New DMButton()
        Me.Button220 = New DMButton()
        Me.Label220 = New DMLabel()
        Me.Label219 = New DMLabel()
        Me.Label218 = New DMLabel()
        Me.Label217 = New DMLabel()
        Me.Label216 = New DMLabel()
        Me.GroupBox202 = New DMGroupBox()
        Me.Label215 = New DMLabel()
        Me.CheckBox215 = New DMCheckBox()
        Me.Label214 = New DMLabel()
        Me.CheckBox214 = New DMCheckBox()
        Me.Label213 = New DMLabel()
        Me.CheckBox213 = New DMCheckBox()
        Me.Label212 = New DMLabel()
        Me.CheckBox212 = New DMCheckBox()
        Me.Label211 = New DMLabel()
        Me.ComboBox211 = New DMComboBox()
        Me.GroupBox201_125 = New DMGroupBox()
        Me.CheckBox202_125 = New DMCheckBox()
        Me.Label203_125 = New DMLabel()
        Me.CheckBox203_125 = New DMCheckBox()
        Me.Label204_125 = New DMLabel()
        Me.Label201_125 = New DMLabel()
        Me.CheckBox204_125 = New DMCheckBox()
        Me.ComboBox201_125 = New DMComboBox()
        Me.Label202_125 = New DMLabel()
        Me.DataGridViewSearchKeys = New MyDataGridView_D()
        Me.TabPageServiceList = New System.Windows.Forms.TabPage()
        Me.Button5 = New DMButton()
        Me.Button6 = New DMButton()
        Me.DataGridViewServiceList = New MyDataGridView_D()
        Me.TabPageServiceSearch = New System.Windows.Forms.TabPage()
        Me.DataGridViewServiceSearch = New MyDataGridView_D()
        Me.TabPageBroadcast = New System.Windows.Forms.TabPage()
        Me.Button7 = New DMButton()
        Me.Button8 = New DMButton()
        Me.DataGridViewCustomBands = New MyDataGridView_D()
        Me.GroupBox601 = New DMGroupBox()
        Me.CheckBox605 = New DMCheckBox()
        Me.CheckBox604 = New DMCheckBox()
        Me.CheckBox603 = New DMCheckBox()
        Me.CheckBox602 = New DMCheckBox()
        Me.CheckBox601 = New DMCheckBox()
        Me.TabPageWeather = New System.Windows.Forms.TabPage()
        Me.DataGridViewFIPS = New MyDataGridView_D()
        Me.GroupBox701 = New DMGroupBox()
        Me.CheckBox704 = New DMCheckBox()
        Me.Label704 = New DMLabel()
        Me.CheckBox701 = New DMCheckBox()
        Me.CheckBox703 = New DMCheckBox()
        Me.Label701 = New DMLabel()
        Me.Label703 = New DMLabel()
        Me.ComboBox702 = New DMComboBox()
        Me.Label702 = New DMLabel()
        Me.TabPageFTO = New System.Windows.Forms.TabPage()
        Me.DataGridViewFTO = New MyDataGridView_D()
        Me.TabPageLockout = New System.Windows.Forms.TabPage()
        Me.GroupBox906 = New DMGroupBox()
        Me.Button908 = New DMButton()
        Me.Button907 = New DMButton()
        Me.GroupBox903 = New DMGroupBox()
        Me.TextBox904 = New MyTextBox_D()
        Me.Button905 = New DMButton()
        Me.DataGridViewLockout = New MyDataGridView_D()
        Me.Label902 = New DMLabel()
        Me.Label1901 = New DMLabel()
        Me.TabPageBandDefaults = New System.Windows.Forms.TabPage()
        Me.DataGridViewBandDefaults = New MyDataGridView_D()
        Me.Button1001 = New DMButton()
        Me.TabPageBandScope = New System.Windows.Forms.TabPage()
        Me.GroupBox1101 = New DMGroupBox()
        Me.CheckBox1105 = New DMCheckBox()
        Me.TextBox1102 = New MyTextBox_D()
        Me.Label1105 = New DMLabel()
        Me.Label1102 = New DMLabel()
        Me.ComboBox1104 = New DMComboBox()
        Me.Label1103 = New DMLabel()
        Me.Label1104 = New DMLabel()
        Me.ComboBox1103 = New DMComboBox()
        Me.TabPageIFX = New System.Windows.Forms.TabPage()
        Me.GroupBox1206 = New DMGroupBox()
        Me.Button1208 = New DMButton()
        Me.Button1207 = New DMButton()
        Me.GroupBox1203 = New DMGroupBox()
        Me.TextBox1204 = New MyTextBox_D()
        Me.Button1205 = New DMButton()
        Me.DataGridViewIFX = New MyDataGridView_D()
        Me.Label1202 = New DMLabel()
        Me.Label1201 = New DMLabel()
        Me.MenuStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPageChannels.SuspendLayout()
        Me.TabControlChannels.SuspendLayout()
        Me.TabPageBank1.SuspendLayout()
        CType(Me.MyDataGridView_D_TP1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageBank2.SuspendLayout()
        CType(Me.MyDataGridView_D_TP2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageBank3.SuspendLayout()
        CType(Me.MyDataGridView_D_TP3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageBank4.SuspendLayout()
        CType(Me.MyDataGridView_D_TP4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageBank5.SuspendLayout()
        CType(Me.MyDataGridView_D_TP5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageBank6.SuspendLayout()
        CType(Me.MyDataGridView_D_TP6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageBank7.SuspendLayout()
        CType(Me.MyDataGridView_D_TP7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageBank8.SuspendLayout()
        CType(Me.MyDataGridView_D_TP8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageBank9.SuspendLayout()
        CType(Me.MyDataGridView_D_TP9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageBank10.SuspendLayout()
        CType(Me.MyDataGridView_D_TP10, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageBank11.SuspendLayout()
        CType(Me.MyDataGridView_D_TP11, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageScanBanks.SuspendLayout()
        CType(Me.DataGridViewSearchBanks, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridViewScanBanks, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageSettings.SuspendLayout()
        Me.TabControlSettings.SuspendLayout()
        Me.TabPageGeneral.SuspendLayout()
        Me.Panel101.SuspendLayout()
        Me.TabPageSearch.SuspendLayout()
        Me.GroupBox201_160.SuspendLayout()
        Me.GroupBox203.SuspendLayout()
        Me.GroupBox202.SuspendLayout()
        Me.GroupBox201_125.SuspendLayout()
        CType(Me.DataGridViewSearchKeys, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageServiceList.SuspendLayout()
        CType(Me.DataGridViewServiceList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageServiceSearch.SuspendLayout()
        CType(Me.DataGridViewServiceSearch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageBroadcast.SuspendLayout()
        CType(Me.DataGridViewCustomBands, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox601.SuspendLayout()
        Me.TabPageWeather.SuspendLayout()
        CType(Me.DataGridViewFIPS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox701.SuspendLayout()
        Me.TabPageFTO.SuspendLayout()
        CType(Me.DataGridViewFTO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageLockout.SuspendLayout()
        Me.GroupBox906.SuspendLayout()
        Me.GroupBox903.SuspendLayout()
        CType(Me.DataGridViewLockout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageBandDefaults.SuspendLayout()
        CType(Me.DataGridViewBandDefaults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageBandScope.SuspendLayout()
        Me.GroupBox1101.SuspendLayout()
        Me.TabPageIFX.SuspendLayout()
        Me.GroupBox1206.SuspendLayout()
        Me.GroupBox1203.SuspendLayout()
        CType(Me.DataGridViewIFX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.Menu
        Me.MenuStrip1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenuItem1, Me.DownloadMenuItem, Me.UploadMenuItem, Me.CopyPasteMenuItem, Me.DeleteMenuItem, Me.MoveSelectedRowsDownMenuItem, Me.MoveSelectedRowsUpMenuItem, Me.GetClipboardMenuItem, Me.UtilitiesMenuItem, Me.Test1MenuItem, Me.Test2MenuItem, Me.Test3MenuItem, Me.TestToolStripComboBox1})
        Me.MenuStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(5, 2, 0, 2)
        Me.MenuStrip1.ShowItemToolTips = True
        Me.MenuStrip1.Size = New System.Drawing.Size(1378, 47)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileMenuItem1
        '
        Me.FileMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewMenuItem, Me.OpenMenuItem, Me.SaveMenuItem, Me.SaveAsMenuItem, Me.ToolStripSeparator5, Me.ImportRRMenuItem, Me.ToolStripSeparator1, Me.ExportMenuItem, Me.ToolStripSeparator3, Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.ToolStripMenuItem4, Me.ToolStripMenuItem5, Me.ToolStripSeparator14, Me.ExitMenuItem})
        Me.FileMenuItem1.Name = "FileMenuItem1"
        Me.FileMenuItem1.Size = New System.Drawing.Size(41, 20)
        Me.FileMenuItem1.Text = "File"
        '
        'NewMenuItem
        '
        Me.NewMenuItem.Name = "NewMenuItem"
        Me.NewMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewMenuItem.Size = New System.Drawing.Size(413, 22)
        Me.NewMenuItem.Text = "New"
        '
        'OpenMenuItem
        '
        Me.OpenMenuItem.Name = "OpenMenuItem"
        Me.OpenMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenMenuItem.Size = New System.Drawing.Size(413, 22)
        Me.OpenMenuItem.Text = "Open"
        '
        'SaveMenuItem
        '
        Me.SaveMenuItem.Name = "SaveMenuItem"
        Me.SaveMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveMenuItem.Size = New System.Drawing.Size(413, 22)
        Me.SaveMenuItem.Text = "Save"
        '
        'SaveAsMenuItem
        '
        Me.SaveAsMenuItem.Name = "SaveAsMenuItem"
        Me.SaveAsMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveAsMenuItem.Size = New System.Drawing.Size(413, 22)
        Me.SaveAsMenuItem.Text = "Save As"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.AutoSize = False
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.NoShowLine = False
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(410, 6)
        Me.ToolStripSeparator5.Text1 = ""
        '
        'ImportRRMenuItem
        '
        Me.ImportRRMenuItem.Name = "ImportRRMenuItem"
        Me.ImportRRMenuItem.Size = New System.Drawing.Size(413, 22)
        Me.ImportRRMenuItem.Text = "Import RadioReference Web (RR Subscription Required)"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.AutoSize = False
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.NoShowLine = False
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(410, 6)
        Me.ToolStripSeparator1.Text1 = ""
        '
        'ExportMenuItem
        '
        Me.ExportMenuItem.Name = "ExportMenuItem"
        Me.ExportMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.ExportMenuItem.Size = New System.Drawing.Size(413, 22)
        Me.ExportMenuItem.Text = "Export / Print"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.AutoSize = False
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.NoShowLine = False
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(410, 6)
        Me.ToolStripSeparator3.Text1 = ""
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(413, 22)
        Me.ToolStripMenuItem1.Text = "&1"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(413, 22)
        Me.ToolStripMenuItem2.Text = "&2"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(413, 22)
        Me.ToolStripMenuItem3.Text = "&3"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(413, 22)
        Me.ToolStripMenuItem4.Text = "&4"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(413, 22)
        Me.ToolStripMenuItem5.Text = "&5"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.AutoSize = False
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.NoShowLine = False
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(410, 6)
        Me.ToolStripSeparator14.Text1 = ""
        '
        'ExitMenuItem
        '
        Me.ExitMenuItem.Name = "ExitMenuItem"
        Me.ExitMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.ExitMenuItem.Size = New System.Drawing.Size(413, 22)
        Me.ExitMenuItem.Text = "Exit Favorites Editor"
        '
        'DownloadMenuItem
        '
        Me.DownloadMenuItem.Name = "DownloadMenuItem"
        Me.DownloadMenuItem.Size = New System.Drawing.Size(167, 20)
        Me.DownloadMenuItem.Text = "Download From Scanner"
        '
        'UploadMenuItem
        '
        Me.UploadMenuItem.Name = "UploadMenuItem"
        Me.UploadMenuItem.Size = New System.Drawing.Size(137, 20)
        Me.UploadMenuItem.Text = "Upload To Scanner"
        '
        'CopyPasteMenuItem
        '
        Me.CopyPasteMenuItem.Name = "CopyPasteMenuItem"
        Me.CopyPasteMenuItem.Size = New System.Drawing.Size(195, 20)
        Me.CopyPasteMenuItem.Text = "Copy && Paste Selected Rows"
        '
        'DeleteMenuItem
        '
        Me.DeleteMenuItem.Name = "DeleteMenuItem"
        Me.DeleteMenuItem.Size = New System.Drawing.Size(145, 20)
        Me.DeleteMenuItem.Text = "Clear Selected Rows"
        '
        'MoveSelectedRowsDownMenuItem
        '
        Me.MoveSelectedRowsDownMenuItem.Name = "MoveSelectedRowsDownMenuItem"
        Me.MoveSelectedRowsDownMenuItem.Size = New System.Drawing.Size(184, 20)
        Me.MoveSelectedRowsDownMenuItem.Text = "Move Selected Rows Down"
        '
        'MoveSelectedRowsUpMenuItem
        '
        Me.MoveSelectedRowsUpMenuItem.Name = "MoveSelectedRowsUpMenuItem"
        Me.MoveSelectedRowsUpMenuItem.Size = New System.Drawing.Size(168, 20)
        Me.MoveSelectedRowsUpMenuItem.Text = "Move Selected Rows Up"
        '
        'GetClipboardMenuItem
        '
        Me.GetClipboardMenuItem.Name = "GetClipboardMenuItem"
        Me.GetClipboardMenuItem.Size = New System.Drawing.Size(102, 20)
        Me.GetClipboardMenuItem.Text = "Get Clipboard"
        Me.GetClipboardMenuItem.ToolTipText = "123456"
        '
        'UtilitiesMenuItem
        '
        Me.UtilitiesMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FindReplaceMenuItem, Me.FindDuplicatesMenuItem, Me.UpdateTextTagsMenuItem})
        Me.UtilitiesMenuItem.Name = "UtilitiesMenuItem"
        Me.UtilitiesMenuItem.Size = New System.Drawing.Size(62, 20)
        Me.UtilitiesMenuItem.Text = "Utilities"
        '
        'FindReplaceMenuItem
        '
        Me.FindReplaceMenuItem.Name = "FindReplaceMenuItem"
        Me.FindReplaceMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.FindReplaceMenuItem.Text = "Find && Replace"
        '
        'FindDuplicatesMenuItem
        '
        Me.FindDuplicatesMenuItem.Name = "FindDuplicatesMenuItem"
        Me.FindDuplicatesMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.FindDuplicatesMenuItem.Text = "Find Duplicates"
        '
        'UpdateTextTagsMenuItem
        '
        Me.UpdateTextTagsMenuItem.Name = "UpdateTextTagsMenuItem"
        Me.UpdateTextTagsMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.UpdateTextTagsMenuItem.Text = "Update Text Tags"
        '
        'Test1MenuItem
        '
        Me.Test1MenuItem.Name = "Test1MenuItem"
        Me.Test1MenuItem.Size = New System.Drawing.Size(56, 20)
        Me.Test1MenuItem.Text = "Test 1"
        '
        'Test2MenuItem
        '
        Me.Test2MenuItem.Name = "Test2MenuItem"
        Me.Test2MenuItem.Size = New System.Drawing.Size(56, 20)
        Me.Test2MenuItem.Text = "Test 2"
        '
        'Test3MenuItem
        '
        Me.Test3MenuItem.Name = "Test3MenuItem"
        Me.Test3MenuItem.Size = New System.Drawing.Size(56, 20)
        Me.Test3MenuItem.Text = "Test 3"
        '
        'TestToolStripComboBox1
        '
        Me.TestToolStripComboBox1.Name = "TestToolStripComboBox1"
        Me.TestToolStripComboBox1.Size = New System.Drawing.Size(200, 23)
        '
        'PasteMenuItem
        '
        Me.PasteMenuItem.Name = "PasteMenuItem"
        Me.PasteMenuItem.Size = New System.Drawing.Size(54, 20)
        Me.PasteMenuItem.Text = "Paste"
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator13, Me.CutToolStripMenuItem, Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.ToolStripSeparator2, Me.FillDownToolStripMenuItem, Me.FillSeriesToolStripMenuItem, Me.ToolStripSeparator6, Me.AbcDefToolStripMenuItem1, Me.ABCDEFToolStripMenuItem2, Me.abcdefToolStripMenuItem3, Me.ToolStripSeparator15, Me.SortAscendingToolStripMenuItem, Me.SortDescendingToolStripMenuItem, Me.MyToolStripSeparator1, Me.UploadSelectedRowsToolStripMenuItem, Me.DownloadSelectedRowsToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.ShowImageMargin = False
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(183, 314)
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.AutoSize = False
        Me.ToolStripSeparator13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.NoShowLine = True
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(179, 22)
        Me.ToolStripSeparator13.Text1 = "System Name"
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.CutToolStripMenuItem.Text = "Clear (Change to default)"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.CopyToolStripMenuItem.Text = "Copy"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.PasteToolStripMenuItem.Text = "Paste"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.AutoSize = False
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.NoShowLine = False
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(179, 6)
        Me.ToolStripSeparator2.Text1 = ""
        '
        'FillDownToolStripMenuItem
        '
        Me.FillDownToolStripMenuItem.Name = "FillDownToolStripMenuItem"
        Me.FillDownToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.FillDownToolStripMenuItem.Text = "Fill Down"
        '
        'FillSeriesToolStripMenuItem
        '
        Me.FillSeriesToolStripMenuItem.Name = "FillSeriesToolStripMenuItem"
        Me.FillSeriesToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.FillSeriesToolStripMenuItem.Text = "Fill Series"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.AutoSize = False
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.NoShowLine = False
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(179, 6)
        Me.ToolStripSeparator6.Text1 = ""
        '
        'AbcDefToolStripMenuItem1
        '
        Me.AbcDefToolStripMenuItem1.Name = "AbcDefToolStripMenuItem1"
        Me.AbcDefToolStripMenuItem1.Size = New System.Drawing.Size(182, 22)
        Me.AbcDefToolStripMenuItem1.Text = "Abc Def"
        '
        'ABCDEFToolStripMenuItem2
        '
        Me.ABCDEFToolStripMenuItem2.Name = "ABCDEFToolStripMenuItem2"
        Me.ABCDEFToolStripMenuItem2.Size = New System.Drawing.Size(182, 22)
        Me.ABCDEFToolStripMenuItem2.Text = "ABC DEF"
        '
        'abcdefToolStripMenuItem3
        '
        Me.abcdefToolStripMenuItem3.Name = "abcdefToolStripMenuItem3"
        Me.abcdefToolStripMenuItem3.Size = New System.Drawing.Size(182, 22)
        Me.abcdefToolStripMenuItem3.Text = "abc def"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.AutoSize = False
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.NoShowLine = False
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(179, 6)
        Me.ToolStripSeparator15.Text1 = ""
        '
        'SortAscendingToolStripMenuItem
        '
        Me.SortAscendingToolStripMenuItem.Name = "SortAscendingToolStripMenuItem"
        Me.SortAscendingToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.SortAscendingToolStripMenuItem.Text = "Sort Ascending"
        '
        'SortDescendingToolStripMenuItem
        '
        Me.SortDescendingToolStripMenuItem.Name = "SortDescendingToolStripMenuItem"
        Me.SortDescendingToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.SortDescendingToolStripMenuItem.Text = "Sort Descending"
        '
        'MyToolStripSeparator1
        '
        Me.MyToolStripSeparator1.AutoSize = False
        Me.MyToolStripSeparator1.Name = "MyToolStripSeparator1"
        Me.MyToolStripSeparator1.NoShowLine = False
        Me.MyToolStripSeparator1.Size = New System.Drawing.Size(179, 6)
        Me.MyToolStripSeparator1.Text1 = ""
        '
        'UploadSelectedRowsToolStripMenuItem
        '
        Me.UploadSelectedRowsToolStripMenuItem.Name = "UploadSelectedRowsToolStripMenuItem"
        Me.UploadSelectedRowsToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.UploadSelectedRowsToolStripMenuItem.Text = "Upload Selected Rows"
        '
        'DownloadSelectedRowsToolStripMenuItem
        '
        Me.DownloadSelectedRowsToolStripMenuItem.Name = "DownloadSelectedRowsToolStripMenuItem"
        Me.DownloadSelectedRowsToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.DownloadSelectedRowsToolStripMenuItem.Text = "Download Selected Rows"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPageChannels)
        Me.TabControl1.Controls.Add(Me.TabPageScanBanks)
        Me.TabControl1.Controls.Add(Me.TabPageSettings)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 47)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1378, 614)
        Me.TabControl1.TabIndex = 0
        '
        'TabPageChannels
        '
        Me.TabPageChannels.Controls.Add(Me.TabControlChannels)
        Me.TabPageChannels.Location = New System.Drawing.Point(4, 25)
        Me.TabPageChannels.Name = "TabPageChannels"
        Me.TabPageChannels.Size = New System.Drawing.Size(1370, 585)
        Me.TabPageChannels.TabIndex = 21
        Me.TabPageChannels.Text = "Channels"
        '
        'TabControlChannels
        '
        Me.TabControlChannels.Controls.Add(Me.TabPageBank1)
        Me.TabControlChannels.Controls.Add(Me.TabPageBank2)
        Me.TabControlChannels.Controls.Add(Me.TabPageBank3)
        Me.TabControlChannels.Controls.Add(Me.TabPageBank4)
        Me.TabControlChannels.Controls.Add(Me.TabPageBank5)
        Me.TabControlChannels.Controls.Add(Me.TabPageBank6)
        Me.TabControlChannels.Controls.Add(Me.TabPageBank7)
        Me.TabControlChannels.Controls.Add(Me.TabPageBank8)
        Me.TabControlChannels.Controls.Add(Me.TabPageBank9)
        Me.TabControlChannels.Controls.Add(Me.TabPageBank10)
        Me.TabControlChannels.Controls.Add(Me.TabPageBank11)
        Me.TabControlChannels.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlChannels.Location = New System.Drawing.Point(0, 0)
        Me.TabControlChannels.Name = "TabControlChannels"
        Me.TabControlChannels.SelectedIndex = 0
        Me.TabControlChannels.Size = New System.Drawing.Size(1370, 585)
        Me.TabControlChannels.TabIndex = 0
        '
        'TabPageBank1
        '
        Me.TabPageBank1.Controls.Add(Me.MyDataGridView_D_TP1)
        Me.TabPageBank1.Location = New System.Drawing.Point(4, 25)
        Me.TabPageBank1.Name = "TabPageBank1"
        Me.TabPageBank1.Size = New System.Drawing.Size(1362, 556)
        Me.TabPageBank1.TabIndex = 9
        Me.TabPageBank1.Text = "1: Bank 1"
        '
        'MyDataGridView_D_TP1
        '
        Me.MyDataGridView_D_TP1.AllowUserToAddRows = False
        Me.MyDataGridView_D_TP1.AllowUserToDeleteRows = False
        Me.MyDataGridView_D_TP1.AllowUserToResizeRows = False
        Me.MyDataGridView_D_TP1.BackgroundColor = System.Drawing.SystemColors.Control
        Me.MyDataGridView_D_TP1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MyDataGridView_D_TP1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MyDataGridView_D_TP1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyDataGridView_D_TP1.GridColor = System.Drawing.SystemColors.Control
        Me.MyDataGridView_D_TP1.Location = New System.Drawing.Point(0, 0)
        Me.MyDataGridView_D_TP1.Name = "MyDataGridView_D_TP1"
        Me.MyDataGridView_D_TP1.RowHeadersWidth = 20
        Me.MyDataGridView_D_TP1.Size = New System.Drawing.Size(1362, 556)
        Me.MyDataGridView_D_TP1.TabIndex = 4
        '
        'TabPageBank2
        '
        Me.TabPageBank2.Controls.Add(Me.MyDataGridView_D_TP2)
        Me.TabPageBank2.Location = New System.Drawing.Point(4, 25)
        Me.TabPageBank2.Name = "TabPageBank2"
        Me.TabPageBank2.Size = New System.Drawing.Size(1362, 556)
        Me.TabPageBank2.TabIndex = 10
        Me.TabPageBank2.Text = "2: Bank 2"
        '
        'MyDataGridView_D_TP2
        '
        Me.MyDataGridView_D_TP2.AllowUserToAddRows = False
        Me.MyDataGridView_D_TP2.AllowUserToDeleteRows = False
        Me.MyDataGridView_D_TP2.AllowUserToResizeRows = False
        Me.MyDataGridView_D_TP2.BackgroundColor = System.Drawing.SystemColors.Control
        Me.MyDataGridView_D_TP2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MyDataGridView_D_TP2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MyDataGridView_D_TP2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyDataGridView_D_TP2.GridColor = System.Drawing.SystemColors.Control
        Me.MyDataGridView_D_TP2.Location = New System.Drawing.Point(0, 0)
        Me.MyDataGridView_D_TP2.Name = "MyDataGridView_D_TP2"
        Me.MyDataGridView_D_TP2.RowHeadersWidth = 20
        Me.MyDataGridView_D_TP2.Size = New System.Drawing.Size(1362, 556)
        Me.MyDataGridView_D_TP2.TabIndex = 5
        '
        'TabPageBank3
        '
        Me.TabPageBank3.Controls.Add(Me.MyDataGridView_D_TP3)
        Me.TabPageBank3.Location = New System.Drawing.Point(4, 25)
        Me.TabPageBank3.Name = "TabPageBank3"
        Me.TabPageBank3.Size = New System.Drawing.Size(1362, 556)
        Me.TabPageBank3.TabIndex = 11
        Me.TabPageBank3.Text = "3: Bank 3"
        '
        'MyDataGridView_D_TP3
        '
        Me.MyDataGridView_D_TP3.AllowUserToAddRows = False
        Me.MyDataGridView_D_TP3.AllowUserToDeleteRows = False
        Me.MyDataGridView_D_TP3.AllowUserToResizeRows = False
        Me.MyDataGridView_D_TP3.BackgroundColor = System.Drawing.SystemColors.Control
        Me.MyDataGridView_D_TP3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MyDataGridView_D_TP3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MyDataGridView_D_TP3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyDataGridView_D_TP3.GridColor = System.Drawing.SystemColors.Control
        Me.MyDataGridView_D_TP3.Location = New System.Drawing.Point(0, 0)
        Me.MyDataGridView_D_TP3.Name = "MyDataGridView_D_TP3"
        Me.MyDataGridView_D_TP3.RowHeadersWidth = 20
        Me.MyDataGridView_D_TP3.Size = New System.Drawing.Size(1362, 556)
        Me.MyDataGridView_D_TP3.TabIndex = 5
        '
        'TabPageBank4
        '
        Me.TabPageBank4.Controls.Add(Me.MyDataGridView_D_TP4)
        Me.TabPageBank4.Location = New System.Drawing.Point(4, 25)
        Me.TabPageBank4.Name = "TabPageBank4"
        Me.TabPageBank4.Size = New System.Drawing.Size(1362, 556)
        Me.TabPageBank4.TabIndex = 12
        Me.TabPageBank4.Text = "4: Bank 4"
        '
        'MyDataGridView_D_TP4
        '
        Me.MyDataGridView_D_TP4.AllowUserToAddRows = False
        Me.MyDataGridView_D_TP4.AllowUserToDeleteRows = False
        Me.MyDataGridView_D_TP4.AllowUserToResizeRows = False
        Me.MyDataGridView_D_TP4.BackgroundColor = System.Drawing.SystemColors.Control
        Me.MyDataGridView_D_TP4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MyDataGridView_D_TP4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MyDataGridView_D_TP4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyDataGridView_D_TP4.GridColor = System.Drawing.SystemColors.Control
        Me.MyDataGridView_D_TP4.Location = New System.Drawing.Point(0, 0)
        Me.MyDataGridView_D_TP4.Name = "MyDataGridView_D_TP4"
        Me.MyDataGridView_D_TP4.RowHeadersWidth = 20
        Me.MyDataGridView_D_TP4.Size = New System.Drawing.Size(1362, 556)
        Me.MyDataGridView_D_TP4.TabIndex = 5
        '
        'TabPageBank5
        '
        Me.TabPageBank5.Controls.Add(Me.MyDataGridView_D_TP5)
        Me.TabPageBank5.Location = New System.Drawing.Point(4, 25)
        Me.TabPageBank5.Name = "TabPageBank5"
        Me.TabPageBank5.Size = New System.Drawing.Size(1362, 556)
        Me.TabPageBank5.TabIndex = 13
        Me.TabPageBank5.Text = "5: Bank 5"
        '
        'MyDataGridView_D_TP5
        '
        Me.MyDataGridView_D_TP5.AllowUserToAddRows = False
        Me.MyDataGridView_D_TP5.AllowUserToDeleteRows = False
        Me.MyDataGridView_D_TP5.AllowUserToResizeRows = False
        Me.MyDataGridView_D_TP5.BackgroundColor = System.Drawing.SystemColors.Control
        Me.MyDataGridView_D_TP5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MyDataGridView_D_TP5.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MyDataGridView_D_TP5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyDataGridView_D_TP5.GridColor = System.Drawing.SystemColors.Control
        Me.MyDataGridView_D_TP5.Location = New System.Drawing.Point(0, 0)
        Me.MyDataGridView_D_TP5.Name = "MyDataGridView_D_TP5"
        Me.MyDataGridView_D_TP5.RowHeadersWidth = 20
        Me.MyDataGridView_D_TP5.Size = New System.Drawing.Size(1362, 556)
        Me.MyDataGridView_D_TP5.TabIndex = 5
        '
        'TabPageBank6
        '
        Me.TabPageBank6.Controls.Add(Me.MyDataGridView_D_TP6)
        Me.TabPageBank6.Location = New System.Drawing.Point(4, 25)
        Me.TabPageBank6.Name = "TabPageBank6"
        Me.TabPageBank6.Size = New System.Drawing.Size(1362, 556)
        Me.TabPageBank6.TabIndex = 14
        Me.TabPageBank6.Text = "6: Bank 6"
        '
        'MyDataGridView_D_TP6
        '
        Me.MyDataGridView_D_TP6.AllowUserToAddRows = False
        Me.MyDataGridView_D_TP6.AllowUserToDeleteRows = False
        Me.MyDataGridView_D_TP6.AllowUserToResizeRows = False
        Me.MyDataGridView_D_TP6.BackgroundColor = System.Drawing.SystemColors.Control
        Me.MyDataGridView_D_TP6.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MyDataGridView_D_TP6.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MyDataGridView_D_TP6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyDataGridView_D_TP6.GridColor = System.Drawing.SystemColors.Control
        Me.MyDataGridView_D_TP6.Location = New System.Drawing.Point(0, 0)
        Me.MyDataGridView_D_TP6.Name = "MyDataGridView_D_TP6"
        Me.MyDataGridView_D_TP6.RowHeadersWidth = 20
        Me.MyDataGridView_D_TP6.Size = New System.Drawing.Size(1362, 556)
        Me.MyDataGridView_D_TP6.TabIndex = 5
        '
        'TabPageBank7
        '
        Me.TabPageBank7.Controls.Add(Me.MyDataGridView_D_TP7)
        Me.TabPageBank7.Location = New System.Drawing.Point(4, 25)
        Me.TabPageBank7.Name = "TabPageBank7"
        Me.TabPageBank7.Size = New System.Drawing.Size(1362, 556)
        Me.TabPageBank7.TabIndex = 15
        Me.TabPageBank7.Text = "7: Bank 7"
        '
        'MyDataGridView_D_TP7
        '
        Me.MyDataGridView_D_TP7.AllowUserToAddRows = False
        Me.MyDataGridView_D_TP7.AllowUserToDeleteRows = False
        Me.MyDataGridView_D_TP7.AllowUserToResizeRows = False
        Me.MyDataGridView_D_TP7.BackgroundColor = System.Drawing.SystemColors.Control
        Me.MyDataGridView_D_TP7.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MyDataGridView_D_TP7.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MyDataGridView_D_TP7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyDataGridView_D_TP7.GridColor = System.Drawing.SystemColors.Control
        Me.MyDataGridView_D_TP7.Location = New System.Drawing.Point(0, 0)
        Me.MyDataGridView_D_TP7.Name = "MyDataGridView_D_TP7"
        Me.MyDataGridView_D_TP7.RowHeadersWidth = 20
        Me.MyDataGridView_D_TP7.Size = New System.Drawing.Size(1362, 556)
        Me.MyDataGridView_D_TP7.TabIndex = 5
        '
        'TabPageBank8
        '
        Me.TabPageBank8.Controls.Add(Me.MyDataGridView_D_TP8)
        Me.TabPageBank8.Location = New System.Drawing.Point(4, 25)
        Me.TabPageBank8.Name = "TabPageBank8"
        Me.TabPageBank8.Size = New System.Drawing.Size(1362, 556)
        Me.TabPageBank8.TabIndex = 16
        Me.TabPageBank8.Text = "8: Bank 8"
        '
        'MyDataGridView_D_TP8
        '
        Me.MyDataGridView_D_TP8.AllowUserToAddRows = False
        Me.MyDataGridView_D_TP8.AllowUserToDeleteRows = False
        Me.MyDataGridView_D_TP8.AllowUserToResizeRows = False
        Me.MyDataGridView_D_TP8.BackgroundColor = System.Drawing.SystemColors.Control
        Me.MyDataGridView_D_TP8.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MyDataGridView_D_TP8.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MyDataGridView_D_TP8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyDataGridView_D_TP8.GridColor = System.Drawing.SystemColors.Control
        Me.MyDataGridView_D_TP8.Location = New System.Drawing.Point(0, 0)
        Me.MyDataGridView_D_TP8.Name = "MyDataGridView_D_TP8"
        Me.MyDataGridView_D_TP8.RowHeadersWidth = 20
        Me.MyDataGridView_D_TP8.Size = New System.Drawing.Size(1362, 556)
        Me.MyDataGridView_D_TP8.TabIndex = 5
        '
        'TabPageBank9
        '
        Me.TabPageBank9.Controls.Add(Me.MyDataGridView_D_TP9)
        Me.TabPageBank9.Location = New System.Drawing.Point(4, 25)
        Me.TabPageBank9.Name = "TabPageBank9"
        Me.TabPageBank9.Size = New System.Drawing.Size(1362, 556)
        Me.TabPageBank9.TabIndex = 17
        Me.TabPageBank9.Text = "9: Bank 9"
        '
        'MyDataGridView_D_TP9
        '
        Me.MyDataGridView_D_TP9.AllowUserToAddRows = False
        Me.MyDataGridView_D_TP9.AllowUserToDeleteRows = False
        Me.MyDataGridView_D_TP9.AllowUserToResizeRows = False
        Me.MyDataGridView_D_TP9.BackgroundColor = System.Drawing.SystemColors.Control
        Me.MyDataGridView_D_TP9.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MyDataGridView_D_TP9.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MyDataGridView_D_TP9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyDataGridView_D_TP9.GridColor = System.Drawing.SystemColors.Control
        Me.MyDataGridView_D_TP9.Location = New System.Drawing.Point(0, 0)
        Me.MyDataGridView_D_TP9.Name = "MyDataGridView_D_TP9"
        Me.MyDataGridView_D_TP9.RowHeadersWidth = 20
        Me.MyDataGridView_D_TP9.Size = New System.Drawing.Size(1362, 556)
        Me.MyDataGridView_D_TP9.TabIndex = 5
        '
        'TabPageBank10
        '
        Me.TabPageBank10.Controls.Add(Me.MyDataGridView_D_TP10)
        Me.TabPageBank10.Location = New System.Drawing.Point(4, 25)
        Me.TabPageBank10.Name = "TabPageBank10"
        Me.TabPageBank10.Size = New System.Drawing.Size(1362, 556)
        Me.TabPageBank10.TabIndex = 18
        Me.TabPageBank10.Text = "10: Bank 10"
        '
        'MyDataGridView_D_TP10
        '
        Me.MyDataGridView_D_TP10.AllowUserToAddRows = False
        Me.MyDataGridView_D_TP10.AllowUserToDeleteRows = False
        Me.MyDataGridView_D_TP10.AllowUserToResizeRows = False
        Me.MyDataGridView_D_TP10.BackgroundColor = System.Drawing.SystemColors.Control
        Me.MyDataGridView_D_TP10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MyDataGridView_D_TP10.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MyDataGridView_D_TP10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyDataGridView_D_TP10.GridColor = System.Drawing.SystemColors.Control
        Me.MyDataGridView_D_TP10.Location = New System.Drawing.Point(0, 0)
        Me.MyDataGridView_D_TP10.Name = "MyDataGridView_D_TP10"
        Me.MyDataGridView_D_TP10.RowHeadersWidth = 20
        Me.MyDataGridView_D_TP10.Size = New System.Drawing.Size(1362, 556)
        Me.MyDataGridView_D_TP10.TabIndex = 5
        '
        'TabPageBank11
        '
        Me.TabPageBank11.Controls.Add(Me.MyDataGridView_D_TP11)
        Me.TabPageBank11.Location = New System.Drawing.Point(4, 25)
        Me.TabPageBank11.Name = "TabPageBank11"
        Me.TabPageBank11.Size = New System.Drawing.Size(1362, 556)
        Me.TabPageBank11.TabIndex = 19
        Me.TabPageBank11.Text = "11: Scratch Pad"
        '
        'MyDataGridView_D_TP11
        '
        Me.MyDataGridView_D_TP11.AllowUserToAddRows = False
        Me.MyDataGridView_D_TP11.AllowUserToDeleteRows = False
        Me.MyDataGridView_D_TP11.AllowUserToResizeRows = False
        Me.MyDataGridView_D_TP11.BackgroundColor = System.Drawing.SystemColors.Control
        Me.MyDataGridView_D_TP11.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MyDataGridView_D_TP11.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MyDataGridView_D_TP11.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyDataGridView_D_TP11.GridColor = System.Drawing.SystemColors.Control
        Me.MyDataGridView_D_TP11.Location = New System.Drawing.Point(0, 0)
        Me.MyDataGridView_D_TP11.Name = "MyDataGridView_D_TP11"
        Me.MyDataGridView_D_TP11.RowHeadersWidth = 20
        Me.MyDataGridView_D_TP11.Size = New System.Drawing.Size(1362, 556)
        Me.MyDataGridView_D_TP11.TabIndex = 5
        '
        'TabPageScanBanks
        '
        Me.TabPageScanBanks.AutoScroll = True
        Me.TabPageScanBanks.Controls.Add(Me.Button3)
        Me.TabPageScanBanks.Controls.Add(Me.Button4)
        Me.TabPageScanBanks.Controls.Add(Me.Button1)
        Me.TabPageScanBanks.Controls.Add(Me.Button2)
        Me.TabPageScanBanks.Controls.Add(Me.DataGridViewSearchBanks)
        Me.TabPageScanBanks.Controls.Add(Me.DataGridViewScanBanks)
        Me.TabPageScanBanks.Location = New System.Drawing.Point(4, 25)
        Me.TabPageScanBanks.Name = "TabPageScanBanks"
        Me.TabPageScanBanks.Size = New System.Drawing.Size(1370, 585)
        Me.TabPageScanBanks.TabIndex = 22
        Me.TabPageScanBanks.Text = "Scan / Search Banks"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(661, 508)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(86, 26)
        Me.Button3.TabIndex = 13
        Me.Button3.Text = "Check All"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.Location = New System.Drawing.Point(661, 540)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(86, 26)
        Me.Button4.TabIndex = 14
        Me.Button4.Text = "Uncheck All"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(145, 517)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(86, 26)
        Me.Button1.TabIndex = 11
        Me.Button1.Text = "Check All"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(145, 549)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(86, 26)
        Me.Button2.TabIndex = 12
        Me.Button2.Text = "Uncheck All"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'DataGridViewSearchBanks
        '
        Me.DataGridViewSearchBanks.AllowUserToAddRows = False
        Me.DataGridViewSearchBanks.AllowUserToDeleteRows = False
        Me.DataGridViewSearchBanks.AllowUserToResizeColumns = False
        Me.DataGridViewSearchBanks.AllowUserToResizeRows = False
        Me.DataGridViewSearchBanks.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DataGridViewSearchBanks.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewSearchBanks.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridViewSearchBanks.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewSearchBanks.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridViewSearchBanks.EnableHeadersVisualStyles = False
        Me.DataGridViewSearchBanks.Location = New System.Drawing.Point(513, 170)
        Me.DataGridViewSearchBanks.MultiSelect = False
        Me.DataGridViewSearchBanks.Name = "DataGridViewSearchBanks"
        Me.DataGridViewSearchBanks.RowHeadersVisible = False
        Me.DataGridViewSearchBanks.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridViewSearchBanks.Size = New System.Drawing.Size(345, 200)
        Me.DataGridViewSearchBanks.TabIndex = 10
        '
        'DataGridViewScanBanks
        '
        Me.DataGridViewScanBanks.AllowUserToAddRows = False
        Me.DataGridViewScanBanks.AllowUserToDeleteRows = False
        Me.DataGridViewScanBanks.AllowUserToResizeColumns = False
        Me.DataGridViewScanBanks.AllowUserToResizeRows = False
        Me.DataGridViewScanBanks.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DataGridViewScanBanks.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewScanBanks.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridViewScanBanks.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewScanBanks.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridViewScanBanks.EnableHeadersVisualStyles = False
        Me.DataGridViewScanBanks.Location = New System.Drawing.Point(131, 10)
        Me.DataGridViewScanBanks.MultiSelect = False
        Me.DataGridViewScanBanks.Name = "DataGridViewScanBanks"
        Me.DataGridViewScanBanks.RowHeadersVisible = False
        Me.DataGridViewScanBanks.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridViewScanBanks.Size = New System.Drawing.Size(345, 459)
        Me.DataGridViewScanBanks.TabIndex = 9
        '
        'TabPageSettings
        '
        Me.TabPageSettings.Controls.Add(Me.TabControlSettings)
        Me.TabPageSettings.Location = New System.Drawing.Point(4, 25)
        Me.TabPageSettings.Name = "TabPageSettings"
        Me.TabPageSettings.Size = New System.Drawing.Size(1370, 585)
        Me.TabPageSettings.TabIndex = 20
        Me.TabPageSettings.Text = "Scanner Settings"
        '
        'TabControlSettings
        '
        Me.TabControlSettings.Controls.Add(Me.TabPageGeneral)
        Me.TabControlSettings.Controls.Add(Me.TabPageSearch)
        Me.TabControlSettings.Controls.Add(Me.TabPageServiceList)
        Me.TabControlSettings.Controls.Add(Me.TabPageServiceSearch)
        Me.TabControlSettings.Controls.Add(Me.TabPageBroadcast)
        Me.TabControlSettings.Controls.Add(Me.TabPageWeather)
        Me.TabControlSettings.Controls.Add(Me.TabPageFTO)
        Me.TabControlSettings.Controls.Add(Me.TabPageLockout)
        Me.TabControlSettings.Controls.Add(Me.TabPageBandDefaults)
        Me.TabControlSettings.Controls.Add(Me.TabPageBandScope)
        Me.TabControlSettings.Controls.Add(Me.TabPageIFX)
        Me.TabControlSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlSettings.Location = New System.Drawing.Point(0, 0)
        Me.TabControlSettings.Name = "TabControlSettings"
        Me.TabControlSettings.SelectedIndex = 0
        Me.TabControlSettings.Size = New System.Drawing.Size(1370, 585)
        Me.TabControlSettings.TabIndex = 1
        '
        'TabPageGeneral
        '
        Me.TabPageGeneral.Controls.Add(Me.Panel101)
        Me.TabPageGeneral.Location = New System.Drawing.Point(4, 25)
        Me.TabPageGeneral.Name = "TabPageGeneral"
        Me.TabPageGeneral.Size = New System.Drawing.Size(1362, 556)
        Me.TabPageGeneral.TabIndex = 9
        Me.TabPageGeneral.Text = "General"
        '
        'Panel101
        '
        Me.Panel101.AutoScroll = True
        Me.Panel101.BackColor = System.Drawing.SystemColors.Control
        Me.Panel101.Controls.Add(Me.Label120)
        Me.Panel101.Controls.Add(Me.ComboBox120)
        Me.Panel101.Controls.Add(Me.ComboBox114Mobile)
        Me.Panel101.Controls.Add(Me.Label115Mobile)
        Me.Panel101.Controls.Add(Me.ComboBox115Mobile)
        Me.Panel101.Controls.Add(Me.Label114Mobile)
        Me.Panel101.Controls.Add(Me.Label119)
        Me.Panel101.Controls.Add(Me.CheckBox119)
        Me.Panel101.Controls.Add(Me.TextBox101)
        Me.Panel101.Controls.Add(Me.TextBox103)
        Me.Panel101.Controls.Add(Me.TextBox104)
        Me.Panel101.Controls.Add(Me.TextBox105)
        Me.Panel101.Controls.Add(Me.TextBox106)
        Me.Panel101.Controls.Add(Me.Label101)
        Me.Panel101.Controls.Add(Me.Label118)
        Me.Panel101.Controls.Add(Me.Label102)
        Me.Panel101.Controls.Add(Me.CheckBox118)
        Me.Panel101.Controls.Add(Me.ComboBox113)
        Me.Panel101.Controls.Add(Me.Label103)
        Me.Panel101.Controls.Add(Me.Label113)
        Me.Panel101.Controls.Add(Me.Label105)
        Me.Panel101.Controls.Add(Me.Label106)
        Me.Panel101.Controls.Add(Me.Label104)
        Me.Panel101.Controls.Add(Me.CheckBox111)
        Me.Panel101.Controls.Add(Me.Label107)
        Me.Panel101.Controls.Add(Me.Label111)
        Me.Panel101.Controls.Add(Me.Label110)
        Me.Panel101.Controls.Add(Me.ComboBox110)
        Me.Panel101.Controls.Add(Me.TextBox102)
        Me.Panel101.Controls.Add(Me.ComboBox107)
        Me.Panel101.Controls.Add(Me.ComboBox109)
        Me.Panel101.Controls.Add(Me.Label109)
        Me.Panel101.Controls.Add(Me.Label112)
        Me.Panel101.Controls.Add(Me.ComboBox108)
        Me.Panel101.Controls.Add(Me.CheckBox112)
        Me.Panel101.Controls.Add(Me.Label108)
        Me.Panel101.Controls.Add(Me.ComboBox114Handy)
        Me.Panel101.Controls.Add(Me.Label115Handy)
        Me.Panel101.Controls.Add(Me.Label116)
        Me.Panel101.Controls.Add(Me.ComboBox115Handy)
        Me.Panel101.Controls.Add(Me.ComboBox116)
        Me.Panel101.Controls.Add(Me.CheckBox117)
        Me.Panel101.Controls.Add(Me.Label117)
        Me.Panel101.Controls.Add(Me.Label114Handy)
        Me.Panel101.Location = New System.Drawing.Point(63, 20)
        Me.Panel101.Name = "Panel101"
        Me.Panel101.Size = New System.Drawing.Size(835, 524)
        Me.Panel101.TabIndex = 0
        '
        'Label120
        '
        Me.Label120.BackColor = System.Drawing.SystemColors.Control
        Me.Label120.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label120.Location = New System.Drawing.Point(358, 342)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(159, 16)
        Me.Label120.TabIndex = 42
        Me.Label120.Tag = ""
        Me.Label120.Text = "Band Plan"
        Me.Label120.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox120
        '
        Me.ComboBox120.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox120.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox120.ItemHeight = 16
        Me.ComboBox120.Location = New System.Drawing.Point(528, 338)
        Me.ComboBox120.Name = "ComboBox120"
        Me.ComboBox120.Size = New System.Drawing.Size(133, 24)
        Me.ComboBox120.TabIndex = 43
        Me.ComboBox120.Tag = ""
        '
        'ComboBox114Mobile
        '
        Me.ComboBox114Mobile.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox114Mobile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox114Mobile.ItemHeight = 16
        Me.ComboBox114Mobile.Location = New System.Drawing.Point(528, 151)
        Me.ComboBox114Mobile.Name = "ComboBox114Mobile"
        Me.ComboBox114Mobile.Size = New System.Drawing.Size(133, 24)
        Me.ComboBox114Mobile.TabIndex = 31
        Me.ComboBox114Mobile.Tag = ""
        '
        'Label115Mobile
        '
        Me.Label115Mobile.BackColor = System.Drawing.SystemColors.Control
        Me.Label115Mobile.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label115Mobile.Location = New System.Drawing.Point(358, 181)
        Me.Label115Mobile.Name = "Label115Mobile"
        Me.Label115Mobile.Size = New System.Drawing.Size(159, 16)
        Me.Label115Mobile.TabIndex = 32
        Me.Label115Mobile.Tag = ""
        Me.Label115Mobile.Text = "Display Backlight Color"
        Me.Label115Mobile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox115Mobile
        '
        Me.ComboBox115Mobile.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox115Mobile.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox115Mobile.ItemHeight = 16
        Me.ComboBox115Mobile.Location = New System.Drawing.Point(528, 177)
        Me.ComboBox115Mobile.Name = "ComboBox115Mobile"
        Me.ComboBox115Mobile.Size = New System.Drawing.Size(133, 24)
        Me.ComboBox115Mobile.TabIndex = 33
        Me.ComboBox115Mobile.Tag = ""
        '
        'Label114Mobile
        '
        Me.Label114Mobile.BackColor = System.Drawing.SystemColors.Control
        Me.Label114Mobile.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label114Mobile.Location = New System.Drawing.Point(358, 155)
        Me.Label114Mobile.Name = "Label114Mobile"
        Me.Label114Mobile.Size = New System.Drawing.Size(159, 16)
        Me.Label114Mobile.TabIndex = 30
        Me.Label114Mobile.Tag = ""
        Me.Label114Mobile.Text = "Display Backlight Dimmer"
        Me.Label114Mobile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label119
        '
        Me.Label119.BackColor = System.Drawing.SystemColors.Control
        Me.Label119.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label119.Location = New System.Drawing.Point(358, 309)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(159, 16)
        Me.Label119.TabIndex = 40
        Me.Label119.Tag = ""
        Me.Label119.Text = "RX LED"
        Me.Label119.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBox119
        '
        Me.CheckBox119.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox119.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckBox119.Location = New System.Drawing.Point(528, 308)
        Me.CheckBox119.Name = "CheckBox119"
        Me.CheckBox119.Size = New System.Drawing.Size(133, 19)
        Me.CheckBox119.TabIndex = 41
        Me.CheckBox119.Tag = ""
        Me.CheckBox119.Text = "On"
        Me.CheckBox119.UseVisualStyleBackColor = False
        '
        'TextBox101
        '
        Me.TextBox101.AcceptsReturn = True
        Me.TextBox101.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox101.Location = New System.Drawing.Point(178, 12)
        Me.TextBox101.Name = "TextBox101"
        Me.TextBox101.ReadOnly = True
        Me.TextBox101.Size = New System.Drawing.Size(134, 22)
        Me.TextBox101.TabIndex = 1
        Me.TextBox101.Tag = ""
        '
        'TextBox103
        '
        Me.TextBox103.AcceptsReturn = True
        Me.TextBox103.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox103.Location = New System.Drawing.Point(178, 64)
        Me.TextBox103.MaxLength = 16
        Me.TextBox103.Name = "TextBox103"
        Me.TextBox103.Size = New System.Drawing.Size(134, 22)
        Me.TextBox103.TabIndex = 5
        Me.TextBox103.Tag = ""
        '
        'TextBox104
        '
        Me.TextBox104.AcceptsReturn = True
        Me.TextBox104.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox104.Location = New System.Drawing.Point(178, 90)
        Me.TextBox104.MaxLength = 16
        Me.TextBox104.Name = "TextBox104"
        Me.TextBox104.Size = New System.Drawing.Size(134, 22)
        Me.TextBox104.TabIndex = 7
        Me.TextBox104.Tag = ""
        '
        'TextBox105
        '
        Me.TextBox105.AcceptsReturn = True
        Me.TextBox105.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox105.Location = New System.Drawing.Point(178, 116)
        Me.TextBox105.MaxLength = 16
        Me.TextBox105.Name = "TextBox105"
        Me.TextBox105.Size = New System.Drawing.Size(134, 22)
        Me.TextBox105.TabIndex = 9
        Me.TextBox105.Tag = ""
        '
        'TextBox106
        '
        Me.TextBox106.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox106.Location = New System.Drawing.Point(178, 142)
        Me.TextBox106.MaxLength = 16
        Me.TextBox106.Name = "TextBox106"
        Me.TextBox106.Size = New System.Drawing.Size(134, 22)
        Me.TextBox106.TabIndex = 11
        Me.TextBox106.Tag = ""
        '
        'Label101
        '
        Me.Label101.BackColor = System.Drawing.SystemColors.Control
        Me.Label101.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label101.Location = New System.Drawing.Point(8, 16)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(159, 16)
        Me.Label101.TabIndex = 0
        Me.Label101.Tag = ""
        Me.Label101.Text = "Model"
        Me.Label101.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label118
        '
        Me.Label118.BackColor = System.Drawing.SystemColors.Control
        Me.Label118.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label118.Location = New System.Drawing.Point(358, 281)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(159, 16)
        Me.Label118.TabIndex = 38
        Me.Label118.Tag = ""
        Me.Label118.Text = "Global Attenuator"
        Me.Label118.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label102
        '
        Me.Label102.BackColor = System.Drawing.SystemColors.Control
        Me.Label102.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label102.Location = New System.Drawing.Point(8, 42)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(159, 16)
        Me.Label102.TabIndex = 2
        Me.Label102.Tag = ""
        Me.Label102.Text = "Version"
        Me.Label102.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBox118
        '
        Me.CheckBox118.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox118.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckBox118.Location = New System.Drawing.Point(528, 280)
        Me.CheckBox118.Name = "CheckBox118"
        Me.CheckBox118.Size = New System.Drawing.Size(133, 19)
        Me.CheckBox118.TabIndex = 39
        Me.CheckBox118.Tag = ""
        Me.CheckBox118.Text = "On"
        Me.CheckBox118.UseVisualStyleBackColor = False
        '
        'ComboBox113
        '
        Me.ComboBox113.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox113.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox113.ItemHeight = 16
        Me.ComboBox113.Location = New System.Drawing.Point(528, 37)
        Me.ComboBox113.Name = "ComboBox113"
        Me.ComboBox113.Size = New System.Drawing.Size(134, 24)
        Me.ComboBox113.TabIndex = 25
        Me.ComboBox113.Tag = ""
        '
        'Label103
        '
        Me.Label103.BackColor = System.Drawing.SystemColors.Control
        Me.Label103.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label103.Location = New System.Drawing.Point(8, 68)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(159, 16)
        Me.Label103.TabIndex = 4
        Me.Label103.Tag = ""
        Me.Label103.Text = "Opening Message"
        Me.Label103.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label113
        '
        Me.Label113.BackColor = System.Drawing.SystemColors.Control
        Me.Label113.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label113.Location = New System.Drawing.Point(358, 42)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(159, 16)
        Me.Label113.TabIndex = 24
        Me.Label113.Tag = ""
        Me.Label113.Text = "Battery Charge Time (Hr)"
        Me.Label113.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label105
        '
        Me.Label105.BackColor = System.Drawing.SystemColors.Control
        Me.Label105.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label105.Location = New System.Drawing.Point(8, 120)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(159, 16)
        Me.Label105.TabIndex = 8
        Me.Label105.Tag = ""
        Me.Label105.Text = "Opening Message"
        Me.Label105.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label106
        '
        Me.Label106.BackColor = System.Drawing.SystemColors.Control
        Me.Label106.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label106.Location = New System.Drawing.Point(8, 146)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(159, 16)
        Me.Label106.TabIndex = 10
        Me.Label106.Tag = ""
        Me.Label106.Text = "Opening Message"
        Me.Label106.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label104
        '
        Me.Label104.BackColor = System.Drawing.SystemColors.Control
        Me.Label104.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label104.Location = New System.Drawing.Point(8, 94)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(159, 16)
        Me.Label104.TabIndex = 6
        Me.Label104.Tag = ""
        Me.Label104.Text = "Opening Message"
        Me.Label104.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBox111
        '
        Me.CheckBox111.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox111.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckBox111.Location = New System.Drawing.Point(178, 276)
        Me.CheckBox111.Name = "CheckBox111"
        Me.CheckBox111.Size = New System.Drawing.Size(134, 19)
        Me.CheckBox111.TabIndex = 21
        Me.CheckBox111.Tag = ""
        Me.CheckBox111.Text = "On"
        Me.CheckBox111.UseVisualStyleBackColor = False
        '
        'Label107
        '
        Me.Label107.BackColor = System.Drawing.SystemColors.Control
        Me.Label107.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label107.Location = New System.Drawing.Point(8, 172)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(159, 16)
        Me.Label107.TabIndex = 12
        Me.Label107.Tag = ""
        Me.Label107.Text = "Priority Scan"
        Me.Label107.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label111
        '
        Me.Label111.BackColor = System.Drawing.SystemColors.Control
        Me.Label111.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label111.Location = New System.Drawing.Point(8, 278)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(159, 16)
        Me.Label111.TabIndex = 20
        Me.Label111.Tag = ""
        Me.Label111.Text = "Key Lock"
        Me.Label111.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label110
        '
        Me.Label110.BackColor = System.Drawing.SystemColors.Control
        Me.Label110.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label110.Location = New System.Drawing.Point(8, 252)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(159, 16)
        Me.Label110.TabIndex = 18
        Me.Label110.Tag = ""
        Me.Label110.Text = "Key Beep"
        Me.Label110.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox110
        '
        Me.ComboBox110.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox110.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox110.ItemHeight = 16
        Me.ComboBox110.Location = New System.Drawing.Point(178, 249)
        Me.ComboBox110.Name = "ComboBox110"
        Me.ComboBox110.Size = New System.Drawing.Size(134, 24)
        Me.ComboBox110.TabIndex = 19
        Me.ComboBox110.Tag = ""
        '
        'TextBox102
        '
        Me.TextBox102.AcceptsReturn = True
        Me.TextBox102.AcceptsTab = True
        Me.TextBox102.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox102.Location = New System.Drawing.Point(178, 38)
        Me.TextBox102.Name = "TextBox102"
        Me.TextBox102.ReadOnly = True
        Me.TextBox102.Size = New System.Drawing.Size(134, 22)
        Me.TextBox102.TabIndex = 3
        Me.TextBox102.Tag = ""
        '
        'ComboBox107
        '
        Me.ComboBox107.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox107.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox107.ItemHeight = 16
        Me.ComboBox107.Location = New System.Drawing.Point(178, 168)
        Me.ComboBox107.Name = "ComboBox107"
        Me.ComboBox107.Size = New System.Drawing.Size(134, 24)
        Me.ComboBox107.TabIndex = 13
        Me.ComboBox107.Tag = ""
        '
        'ComboBox109
        '
        Me.ComboBox109.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox109.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox109.ItemHeight = 16
        Me.ComboBox109.Location = New System.Drawing.Point(178, 221)
        Me.ComboBox109.Name = "ComboBox109"
        Me.ComboBox109.Size = New System.Drawing.Size(134, 24)
        Me.ComboBox109.TabIndex = 17
        Me.ComboBox109.Tag = ""
        '
        'Label109
        '
        Me.Label109.BackColor = System.Drawing.SystemColors.Control
        Me.Label109.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label109.Location = New System.Drawing.Point(8, 224)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(159, 16)
        Me.Label109.TabIndex = 16
        Me.Label109.Tag = ""
        Me.Label109.Text = "Priority Scan Max Chan."
        Me.Label109.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label112
        '
        Me.Label112.BackColor = System.Drawing.SystemColors.Control
        Me.Label112.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label112.Location = New System.Drawing.Point(358, 16)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(159, 16)
        Me.Label112.TabIndex = 22
        Me.Label112.Tag = ""
        Me.Label112.Text = "Battery Save"
        Me.Label112.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox108
        '
        Me.ComboBox108.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox108.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox108.ItemHeight = 16
        Me.ComboBox108.Location = New System.Drawing.Point(178, 194)
        Me.ComboBox108.Name = "ComboBox108"
        Me.ComboBox108.Size = New System.Drawing.Size(134, 24)
        Me.ComboBox108.TabIndex = 15
        Me.ComboBox108.Tag = ""
        '
        'CheckBox112
        '
        Me.CheckBox112.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox112.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckBox112.Location = New System.Drawing.Point(528, 14)
        Me.CheckBox112.Name = "CheckBox112"
        Me.CheckBox112.Size = New System.Drawing.Size(134, 19)
        Me.CheckBox112.TabIndex = 23
        Me.CheckBox112.Tag = ""
        Me.CheckBox112.Text = "On"
        Me.CheckBox112.UseVisualStyleBackColor = False
        '
        'Label108
        '
        Me.Label108.BackColor = System.Drawing.SystemColors.Control
        Me.Label108.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label108.Location = New System.Drawing.Point(8, 198)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(159, 16)
        Me.Label108.TabIndex = 14
        Me.Label108.Tag = ""
        Me.Label108.Text = "Priority Scan Interval"
        Me.Label108.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox114Handy
        '
        Me.ComboBox114Handy.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox114Handy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox114Handy.ItemHeight = 16
        Me.ComboBox114Handy.Location = New System.Drawing.Point(528, 89)
        Me.ComboBox114Handy.Name = "ComboBox114Handy"
        Me.ComboBox114Handy.Size = New System.Drawing.Size(133, 24)
        Me.ComboBox114Handy.TabIndex = 27
        Me.ComboBox114Handy.Tag = ""
        '
        'Label115Handy
        '
        Me.Label115Handy.BackColor = System.Drawing.SystemColors.Control
        Me.Label115Handy.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label115Handy.Location = New System.Drawing.Point(358, 119)
        Me.Label115Handy.Name = "Label115Handy"
        Me.Label115Handy.Size = New System.Drawing.Size(159, 16)
        Me.Label115Handy.TabIndex = 28
        Me.Label115Handy.Tag = ""
        Me.Label115Handy.Text = "Display Backlight Dimmer"
        Me.Label115Handy.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label116
        '
        Me.Label116.BackColor = System.Drawing.SystemColors.Control
        Me.Label116.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label116.Location = New System.Drawing.Point(358, 229)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(159, 16)
        Me.Label116.TabIndex = 34
        Me.Label116.Tag = ""
        Me.Label116.Text = "Display Contrast"
        Me.Label116.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox115Handy
        '
        Me.ComboBox115Handy.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox115Handy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox115Handy.ItemHeight = 16
        Me.ComboBox115Handy.Location = New System.Drawing.Point(528, 115)
        Me.ComboBox115Handy.Name = "ComboBox115Handy"
        Me.ComboBox115Handy.Size = New System.Drawing.Size(133, 24)
        Me.ComboBox115Handy.TabIndex = 29
        Me.ComboBox115Handy.Tag = ""
        '
        'ComboBox116
        '
        Me.ComboBox116.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox116.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox116.ItemHeight = 16
        Me.ComboBox116.Location = New System.Drawing.Point(528, 225)
        Me.ComboBox116.Name = "ComboBox116"
        Me.ComboBox116.Size = New System.Drawing.Size(133, 24)
        Me.ComboBox116.TabIndex = 35
        Me.ComboBox116.Tag = ""
        '
        'CheckBox117
        '
        Me.CheckBox117.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox117.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckBox117.Location = New System.Drawing.Point(528, 253)
        Me.CheckBox117.Name = "CheckBox117"
        Me.CheckBox117.Size = New System.Drawing.Size(133, 19)
        Me.CheckBox117.TabIndex = 37
        Me.CheckBox117.Tag = ""
        Me.CheckBox117.Text = "On"
        Me.CheckBox117.UseVisualStyleBackColor = False
        '
        'Label117
        '
        Me.Label117.BackColor = System.Drawing.SystemColors.Control
        Me.Label117.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label117.Location = New System.Drawing.Point(358, 255)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(159, 16)
        Me.Label117.TabIndex = 36
        Me.Label117.Tag = ""
        Me.Label117.Text = "Display Upside Down"
        Me.Label117.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label114Handy
        '
        Me.Label114Handy.BackColor = System.Drawing.SystemColors.Control
        Me.Label114Handy.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label114Handy.Location = New System.Drawing.Point(358, 93)
        Me.Label114Handy.Name = "Label114Handy"
        Me.Label114Handy.Size = New System.Drawing.Size(159, 16)
        Me.Label114Handy.TabIndex = 26
        Me.Label114Handy.Tag = ""
        Me.Label114Handy.Text = "Display Backlight"
        Me.Label114Handy.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPageSearch
        '
        Me.TabPageSearch.AutoScroll = True
        Me.TabPageSearch.Controls.Add(Me.GroupBox201_160)
        Me.TabPageSearch.Controls.Add(Me.GroupBox203)
        Me.TabPageSearch.Controls.Add(Me.GroupBox202)
        Me.TabPageSearch.Controls.Add(Me.GroupBox201_125)
        Me.TabPageSearch.Controls.Add(Me.DataGridViewSearchKeys)
        Me.TabPageSearch.Location = New System.Drawing.Point(4, 25)
        Me.TabPageSearch.Name = "TabPageSearch"
        Me.TabPageSearch.Size = New System.Drawing.Size(1362, 556)
        Me.TabPageSearch.TabIndex = 20
        Me.TabPageSearch.Text = "Search"
        '
        'GroupBox201_160
        '
        Me.GroupBox201_160.Controls.Add(Me.Label206_160)
        Me.GroupBox201_160.Controls.Add(Me.Label201_160)
        Me.GroupBox201_160.Controls.Add(Me.CheckBox206_160)
        Me.GroupBox201_160.Controls.Add(Me.Label205_160)
        Me.GroupBox201_160.Controls.Add(Me.ComboBox203_160)
        Me.GroupBox201_160.Controls.Add(Me.CheckBox202_160)
        Me.GroupBox201_160.Controls.Add(Me.ComboBox205_160)
        Me.GroupBox201_160.Controls.Add(Me.Label202_160)
        Me.GroupBox201_160.Controls.Add(Me.ComboBox201_160)
        Me.GroupBox201_160.Controls.Add(Me.Label203_160)
        Me.GroupBox201_160.Controls.Add(Me.Label204_160)
        Me.GroupBox201_160.Controls.Add(Me.ComboBox204_160)
        Me.GroupBox201_160.Location = New System.Drawing.Point(420, 315)
        Me.GroupBox201_160.Name = "GroupBox201_160"
        Me.GroupBox201_160.Size = New System.Drawing.Size(341, 189)
        Me.GroupBox201_160.TabIndex = 5
        Me.GroupBox201_160.TabStop = False
        Me.GroupBox201_160.Text = "Search Settings"
        '
        'Label206_160
        '
        Me.Label206_160.BackColor = System.Drawing.SystemColors.Control
        Me.Label206_160.Location = New System.Drawing.Point(16, 155)
        Me.Label206_160.Name = "Label206_160"
        Me.Label206_160.Size = New System.Drawing.Size(159, 16)
        Me.Label206_160.TabIndex = 6
        Me.Label206_160.Text = "Record"
        '
        'Label201_160
        '
        Me.Label201_160.BackColor = System.Drawing.SystemColors.Control
        Me.Label201_160.Location = New System.Drawing.Point(16, 24)
        Me.Label201_160.Name = "Label201_160"
        Me.Label201_160.Size = New System.Drawing.Size(159, 16)
        Me.Label201_160.TabIndex = 0
        Me.Label201_160.Text = "Modulation"
        '
        'CheckBox206_160
        '
        Me.CheckBox206_160.Location = New System.Drawing.Point(186, 155)
        Me.CheckBox206_160.Name = "CheckBox206_160"
        Me.CheckBox206_160.Size = New System.Drawing.Size(138, 19)
        Me.CheckBox206_160.TabIndex = 7
        Me.CheckBox206_160.UseVisualStyleBackColor = True
        '
        'Label205_160
        '
        Me.Label205_160.BackColor = System.Drawing.SystemColors.Control
        Me.Label205_160.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label205_160.Location = New System.Drawing.Point(16, 128)
        Me.Label205_160.Name = "Label205_160"
        Me.Label205_160.Size = New System.Drawing.Size(159, 16)
        Me.Label205_160.TabIndex = 10
        Me.Label205_160.Tag = "33"
        Me.Label205_160.Text = "Digital Waiting Time"
        Me.Label205_160.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox203_160
        '
        Me.ComboBox203_160.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox203_160.FormattingEnabled = True
        Me.ComboBox203_160.Location = New System.Drawing.Point(186, 72)
        Me.ComboBox203_160.Name = "ComboBox203_160"
        Me.ComboBox203_160.Size = New System.Drawing.Size(138, 24)
        Me.ComboBox203_160.TabIndex = 5
        '
        'CheckBox202_160
        '
        Me.CheckBox202_160.Location = New System.Drawing.Point(186, 50)
        Me.CheckBox202_160.Name = "CheckBox202_160"
        Me.CheckBox202_160.Size = New System.Drawing.Size(138, 19)
        Me.CheckBox202_160.TabIndex = 3
        Me.CheckBox202_160.UseVisualStyleBackColor = True
        '
        'ComboBox205_160
        '
        Me.ComboBox205_160.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox205_160.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox205_160.ItemHeight = 16
        Me.ComboBox205_160.Location = New System.Drawing.Point(186, 124)
        Me.ComboBox205_160.Name = "ComboBox205_160"
        Me.ComboBox205_160.Size = New System.Drawing.Size(138, 24)
        Me.ComboBox205_160.TabIndex = 11
        '
        'Label202_160
        '
        Me.Label202_160.BackColor = System.Drawing.SystemColors.Control
        Me.Label202_160.Location = New System.Drawing.Point(16, 50)
        Me.Label202_160.Name = "Label202_160"
        Me.Label202_160.Size = New System.Drawing.Size(159, 16)
        Me.Label202_160.TabIndex = 2
        Me.Label202_160.Text = "Attenuator"
        '
        'ComboBox201_160
        '
        Me.ComboBox201_160.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox201_160.FormattingEnabled = True
        Me.ComboBox201_160.Location = New System.Drawing.Point(186, 20)
        Me.ComboBox201_160.Name = "ComboBox201_160"
        Me.ComboBox201_160.Size = New System.Drawing.Size(138, 24)
        Me.ComboBox201_160.TabIndex = 1
        '
        'Label203_160
        '
        Me.Label203_160.BackColor = System.Drawing.SystemColors.Control
        Me.Label203_160.Location = New System.Drawing.Point(17, 76)
        Me.Label203_160.Name = "Label203_160"
        Me.Label203_160.Size = New System.Drawing.Size(159, 16)
        Me.Label203_160.TabIndex = 4
        Me.Label203_160.Text = "Delay"
        '
        'Label204_160
        '
        Me.Label204_160.BackColor = System.Drawing.SystemColors.Control
        Me.Label204_160.Location = New System.Drawing.Point(16, 102)
        Me.Label204_160.Name = "Label204_160"
        Me.Label204_160.Size = New System.Drawing.Size(159, 16)
        Me.Label204_160.TabIndex = 8
        Me.Label204_160.Text = "Tone Search"
        '
        'ComboBox204_160
        '
        Me.ComboBox204_160.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox204_160.FormattingEnabled = True
        Me.ComboBox204_160.Location = New System.Drawing.Point(186, 98)
        Me.ComboBox204_160.Name = "ComboBox204_160"
        Me.ComboBox204_160.Size = New System.Drawing.Size(138, 24)
        Me.ComboBox204_160.TabIndex = 9
        '
        'GroupBox203
        '
        Me.GroupBox203.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox203.Controls.Add(Me.Label227)
        Me.GroupBox203.Controls.Add(Me.Label226)
        Me.GroupBox203.Controls.Add(Me.Label225)
        Me.GroupBox203.Controls.Add(Me.Label224)
        Me.GroupBox203.Controls.Add(Me.Label223)
        Me.GroupBox203.Controls.Add(Me.Label222)
        Me.GroupBox203.Controls.Add(Me.CheckBox221)
        Me.GroupBox203.Controls.Add(Me.Label221)
        Me.GroupBox203.Controls.Add(Me.CheckBox220)
        Me.GroupBox203.Controls.Add(Me.CheckBox219)
        Me.GroupBox203.Controls.Add(Me.CheckBox218)
        Me.GroupBox203.Controls.Add(Me.CheckBox217)
        Me.GroupBox203.Controls.Add(Me.CheckBox216)
        Me.GroupBox203.Controls.Add(Me.Button221)
        Me.GroupBox203.Controls.Add(Me.Button220)
        Me.GroupBox203.Controls.Add(Me.Label220)
        Me.GroupBox203.Controls.Add(Me.Label219)
        Me.GroupBox203.Controls.Add(Me.Label218)
        Me.GroupBox203.Controls.Add(Me.Label217)
        Me.GroupBox203.Controls.Add(Me.Label216)
        Me.GroupBox203.Location = New System.Drawing.Point(1004, 86)
        Me.GroupBox203.Name = "GroupBox203"
        Me.GroupBox203.Size = New System.Drawing.Size(338, 241)
        Me.GroupBox203.TabIndex = 4
        Me.GroupBox203.TabStop = False
        Me.GroupBox203.Text = "Close Call Band"
        '
        'Label227
        '
        Me.Label227.AutoSize = True
        Me.Label227.Location = New System.Drawing.Point(169, 165)
        Me.Label227.Name = "Label227"
        Me.Label227.Size = New System.Drawing.Size(156, 16)
        Me.Label227.TabIndex = 23
        Me.Label227.Text = "806.0000 - 960.0000 MHz"
        '
        'Label226
        '
        Me.Label226.AutoSize = True
        Me.Label226.Location = New System.Drawing.Point(169, 136)
        Me.Label226.Name = "Label226"
        Me.Label226.Size = New System.Drawing.Size(84, 16)
        Me.Label226.TabIndex = 22
        Me.Label226.Text = "225-320 MHz"
        '
        'Label225
        '
        Me.Label225.AutoSize = True
        Me.Label225.Location = New System.Drawing.Point(169, 108)
        Me.Label225.Name = "Label225"
        Me.Label225.Size = New System.Drawing.Size(84, 16)
        Me.Label225.TabIndex = 21
        Me.Label225.Text = "137-225 MHz"
        '
        'Label224
        '
        Me.Label224.AutoSize = True
        Me.Label224.Location = New System.Drawing.Point(169, 80)
        Me.Label224.Name = "Label224"
        Me.Label224.Size = New System.Drawing.Size(84, 16)
        Me.Label224.TabIndex = 20
        Me.Label224.Text = "108-137 MHz"
        '
        'Label223
        '
        Me.Label223.AutoSize = True
        Me.Label223.Location = New System.Drawing.Point(169, 52)
        Me.Label223.Name = "Label223"
        Me.Label223.Size = New System.Drawing.Size(77, 16)
        Me.Label223.TabIndex = 19
        Me.Label223.Text = "54-108 MHz"
        '
        'Label222
        '
        Me.Label222.AutoSize = True
        Me.Label222.Location = New System.Drawing.Point(169, 24)
        Me.Label222.Name = "Label222"
        Me.Label222.Size = New System.Drawing.Size(66, 16)
        Me.Label222.TabIndex = 18
        Me.Label222.Text = "25-54MHz"
        '
        'CheckBox221
        '
        Me.CheckBox221.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox221.Location = New System.Drawing.Point(100, 164)
        Me.CheckBox221.Name = "CheckBox221"
        Me.CheckBox221.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CheckBox221.Size = New System.Drawing.Size(49, 19)
        Me.CheckBox221.TabIndex = 11
        Me.CheckBox221.UseVisualStyleBackColor = False
        '
        'Label221
        '
        Me.Label221.AutoSize = True
        Me.Label221.Location = New System.Drawing.Point(16, 165)
        Me.Label221.Name = "Label221"
        Me.Label221.Size = New System.Drawing.Size(33, 16)
        Me.Label221.TabIndex = 10
        Me.Label221.Text = "UHF"
        '
        'CheckBox220
        '
        Me.CheckBox220.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox220.Location = New System.Drawing.Point(100, 136)
        Me.CheckBox220.Name = "CheckBox220"
        Me.CheckBox220.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CheckBox220.Size = New System.Drawing.Size(49, 19)
        Me.CheckBox220.TabIndex = 9
        Me.CheckBox220.UseVisualStyleBackColor = False
        '
        'CheckBox219
        '
        Me.CheckBox219.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox219.Location = New System.Drawing.Point(100, 108)
        Me.CheckBox219.Name = "CheckBox219"
        Me.CheckBox219.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CheckBox219.Size = New System.Drawing.Size(49, 19)
        Me.CheckBox219.TabIndex = 7
        Me.CheckBox219.UseVisualStyleBackColor = False
        '
        'CheckBox218
        '
        Me.CheckBox218.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox218.Location = New System.Drawing.Point(100, 80)
        Me.CheckBox218.Name = "CheckBox218"
        Me.CheckBox218.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CheckBox218.Size = New System.Drawing.Size(49, 19)
        Me.CheckBox218.TabIndex = 5
        Me.CheckBox218.UseVisualStyleBackColor = False
        '
        'CheckBox217
        '
        Me.CheckBox217.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox217.Location = New System.Drawing.Point(100, 52)
        Me.CheckBox217.Name = "CheckBox217"
        Me.CheckBox217.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CheckBox217.Size = New System.Drawing.Size(49, 19)
        Me.CheckBox217.TabIndex = 3
        Me.CheckBox217.UseVisualStyleBackColor = False
        '
        'CheckBox216
        '
        Me.CheckBox216.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox216.Location = New System.Drawing.Point(100, 24)
        Me.CheckBox216.Name = "CheckBox216"
        Me.CheckBox216.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.CheckBox216.Size = New System.Drawing.Size(49, 19)
        Me.CheckBox216.TabIndex = 1
        Me.CheckBox216.UseVisualStyleBackColor = False
        '
        'Button221
        '
        Me.Button221.Location = New System.Drawing.Point(154, 196)
        Me.Button221.Name = "Button221"
        Me.Button221.Size = New System.Drawing.Size(86, 26)
        Me.Button221.TabIndex = 13
        Me.Button221.Text = "Uncheck All"
        Me.Button221.UseVisualStyleBackColor = True
        '
        'Button220
        '
        Me.Button220.Location = New System.Drawing.Point(47, 196)
        Me.Button220.Name = "Button220"
        Me.Button220.Size = New System.Drawing.Size(86, 26)
        Me.Button220.TabIndex = 12
        Me.Button220.Text = "Check All"
        Me.Button220.UseVisualStyleBackColor = True
        '
        'Label220
        '
        Me.Label220.AutoSize = True
        Me.Label220.Location = New System.Drawing.Point(16, 136)
        Me.Label220.Name = "Label220"
        Me.Label220.Size = New System.Drawing.Size(33, 16)
        Me.Label220.TabIndex = 8
        Me.Label220.Text = "UHF"
        '
        'Label219
        '
        Me.Label219.AutoSize = True
        Me.Label219.Location = New System.Drawing.Point(16, 108)
        Me.Label219.Name = "Label219"
        Me.Label219.Size = New System.Drawing.Size(68, 16)
        Me.Label219.TabIndex = 6
        Me.Label219.Text = "Military Air"
        '
        'Label218
        '
        Me.Label218.AutoSize = True
        Me.Label218.Location = New System.Drawing.Point(16, 80)
        Me.Label218.Name = "Label218"
        Me.Label218.Size = New System.Drawing.Size(63, 16)
        Me.Label218.TabIndex = 4
        Me.Label218.Text = "VHF High"
        '
        'Label217
        '
        Me.Label217.AutoSize = True
        Me.Label217.Location = New System.Drawing.Point(16, 52)
        Me.Label217.Name = "Label217"
        Me.Label217.Size = New System.Drawing.Size(49, 16)
        Me.Label217.TabIndex = 2
        Me.Label217.Text = "Civil Air"
        '
        'Label216
        '
        Me.Label216.AutoSize = True
        Me.Label216.Location = New System.Drawing.Point(16, 24)
        Me.Label216.Name = "Label216"
        Me.Label216.Size = New System.Drawing.Size(60, 16)
        Me.Label216.TabIndex = 0
        Me.Label216.Text = "VHF Low"
        '
        'GroupBox202
        '
        Me.GroupBox202.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox202.Controls.Add(Me.Label215)
        Me.GroupBox202.Controls.Add(Me.CheckBox215)
        Me.GroupBox202.Controls.Add(Me.Label214)
        Me.GroupBox202.Controls.Add(Me.CheckBox214)
        Me.GroupBox202.Controls.Add(Me.Label213)
        Me.GroupBox202.Controls.Add(Me.CheckBox213)
        Me.GroupBox202.Controls.Add(Me.Label212)
        Me.GroupBox202.Controls.Add(Me.CheckBox212)
        Me.GroupBox202.Controls.Add(Me.Label211)
        Me.GroupBox202.Controls.Add(Me.ComboBox211)
        Me.GroupBox202.Location = New System.Drawing.Point(692, 127)
        Me.GroupBox202.Name = "GroupBox202"
        Me.GroupBox202.Size = New System.Drawing.Size(295, 171)
        Me.GroupBox202.TabIndex = 3
        Me.GroupBox202.TabStop = False
        Me.GroupBox202.Text = "Close Call Settings"
        '
        'Label215
        '
        Me.Label215.AutoSize = True
        Me.Label215.Location = New System.Drawing.Point(16, 136)
        Me.Label215.Name = "Label215"
        Me.Label215.Size = New System.Drawing.Size(48, 16)
        Me.Label215.TabIndex = 8
        Me.Label215.Text = "Record"
        '
        'CheckBox215
        '
        Me.CheckBox215.Location = New System.Drawing.Point(146, 136)
        Me.CheckBox215.Name = "CheckBox215"
        Me.CheckBox215.Size = New System.Drawing.Size(134, 19)
        Me.CheckBox215.TabIndex = 9
        Me.CheckBox215.UseVisualStyleBackColor = True
        '
        'Label214
        '
        Me.Label214.AutoSize = True
        Me.Label214.Location = New System.Drawing.Point(16, 108)
        Me.Label214.Name = "Label214"
        Me.Label214.Size = New System.Drawing.Size(66, 16)
        Me.Label214.TabIndex = 6
        Me.Label214.Text = "Alert Light"
        '
        'CheckBox214
        '
        Me.CheckBox214.Location = New System.Drawing.Point(146, 106)
        Me.CheckBox214.Name = "CheckBox214"
        Me.CheckBox214.Size = New System.Drawing.Size(134, 19)
        Me.CheckBox214.TabIndex = 7
        Me.CheckBox214.UseVisualStyleBackColor = True
        '
        'Label213
        '
        Me.Label213.AutoSize = True
        Me.Label213.Location = New System.Drawing.Point(16, 80)
        Me.Label213.Name = "Label213"
        Me.Label213.Size = New System.Drawing.Size(68, 16)
        Me.Label213.TabIndex = 4
        Me.Label213.Text = "Alert Beep"
        '
        'CheckBox213
        '
        Me.CheckBox213.Location = New System.Drawing.Point(146, 78)
        Me.CheckBox213.Name = "CheckBox213"
        Me.CheckBox213.Size = New System.Drawing.Size(134, 19)
        Me.CheckBox213.TabIndex = 5
        Me.CheckBox213.UseVisualStyleBackColor = True
        '
        'Label212
        '
        Me.Label212.AutoSize = True
        Me.Label212.Location = New System.Drawing.Point(16, 52)
        Me.Label212.Name = "Label212"
        Me.Label212.Size = New System.Drawing.Size(53, 16)
        Me.Label212.TabIndex = 2
        Me.Label212.Text = "Lockout"
        '
        'CheckBox212
        '
        Me.CheckBox212.Location = New System.Drawing.Point(146, 52)
        Me.CheckBox212.Name = "CheckBox212"
        Me.CheckBox212.Size = New System.Drawing.Size(134, 19)
        Me.CheckBox212.TabIndex = 3
        Me.CheckBox212.UseVisualStyleBackColor = True
        '
        'Label211
        '
        Me.Label211.AutoSize = True
        Me.Label211.Location = New System.Drawing.Point(16, 24)
        Me.Label211.Name = "Label211"
        Me.Label211.Size = New System.Drawing.Size(102, 16)
        Me.Label211.TabIndex = 0
        Me.Label211.Text = "Close Call Mode"
        '
        'ComboBox211
        '
        Me.ComboBox211.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox211.FormattingEnabled = True
        Me.ComboBox211.Location = New System.Drawing.Point(146, 20)
        Me.ComboBox211.Name = "ComboBox211"
        Me.ComboBox211.Size = New System.Drawing.Size(134, 24)
        Me.ComboBox211.TabIndex = 1
        '
        'GroupBox201_125
        '
        Me.GroupBox201_125.Controls.Add(Me.CheckBox202_125)
        Me.GroupBox201_125.Controls.Add(Me.Label203_125)
        Me.GroupBox201_125.Controls.Add(Me.CheckBox203_125)
        Me.GroupBox201_125.Controls.Add(Me.Label204_125)
        Me.GroupBox201_125.Controls.Add(Me.Label201_125)
        Me.GroupBox201_125.Controls.Add(Me.CheckBox204_125)
        Me.GroupBox201_125.Controls.Add(Me.ComboBox201_125)
        Me.GroupBox201_125.Controls.Add(Me.Label202_125)
        Me.GroupBox201_125.Location = New System.Drawing.Point(35, 315)
        Me.GroupBox201_125.Name = "GroupBox201_125"
        Me.GroupBox201_125.Size = New System.Drawing.Size(341, 198)
        Me.GroupBox201_125.TabIndex = 0
        Me.GroupBox201_125.TabStop = False
        Me.GroupBox201_125.Text = "Search Settings"
        '
        'CheckBox202_125
        '
        Me.CheckBox202_125.Location = New System.Drawing.Point(186, 50)
        Me.CheckBox202_125.Name = "CheckBox202_125"
        Me.CheckBox202_125.Size = New System.Drawing.Size(134, 19)
        Me.CheckBox202_125.TabIndex = 14
        Me.CheckBox202_125.UseVisualStyleBackColor = True
        '
        'Label203_125
        '
        Me.Label203_125.BackColor = System.Drawing.SystemColors.Control
        Me.Label203_125.Location = New System.Drawing.Point(16, 76)
        Me.Label203_125.Name = "Label203_125"
        Me.Label203_125.Size = New System.Drawing.Size(159, 16)
        Me.Label203_125.TabIndex = 12
        Me.Label203_125.Text = "Pager Screen"
        '
        'CheckBox203_125
        '
        Me.CheckBox203_125.Location = New System.Drawing.Point(186, 76)
        Me.CheckBox203_125.Name = "CheckBox203_125"
        Me.CheckBox203_125.Size = New System.Drawing.Size(134, 19)
        Me.CheckBox203_125.TabIndex = 13
        Me.CheckBox203_125.UseVisualStyleBackColor = True
        '
        'Label204_125
        '
        Me.Label204_125.BackColor = System.Drawing.SystemColors.Control
        Me.Label204_125.Location = New System.Drawing.Point(16, 102)
        Me.Label204_125.Name = "Label204_125"
        Me.Label204_125.Size = New System.Drawing.Size(159, 16)
        Me.Label204_125.TabIndex = 6
        Me.Label204_125.Text = "Record"
        '
        'Label201_125
        '
        Me.Label201_125.BackColor = System.Drawing.SystemColors.Control
        Me.Label201_125.Location = New System.Drawing.Point(16, 24)
        Me.Label201_125.Name = "Label201_125"
        Me.Label201_125.Size = New System.Drawing.Size(159, 16)
        Me.Label201_125.TabIndex = 0
        Me.Label201_125.Text = "Delay"
        '
        'CheckBox204_125
        '
        Me.CheckBox204_125.Location = New System.Drawing.Point(186, 102)
        Me.CheckBox204_125.Name = "CheckBox204_125"
        Me.CheckBox204_125.Size = New System.Drawing.Size(134, 19)
        Me.CheckBox204_125.TabIndex = 7
        Me.CheckBox204_125.UseVisualStyleBackColor = True
        '
        'ComboBox201_125
        '
        Me.ComboBox201_125.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox201_125.FormattingEnabled = True
        Me.ComboBox201_125.Location = New System.Drawing.Point(186, 20)
        Me.ComboBox201_125.Name = "ComboBox201_125"
        Me.ComboBox201_125.Size = New System.Drawing.Size(134, 24)
        Me.ComboBox201_125.TabIndex = 1
        '
        'Label202_125
        '
        Me.Label202_125.BackColor = System.Drawing.SystemColors.Control
        Me.Label202_125.Location = New System.Drawing.Point(16, 50)
        Me.Label202_125.Name = "Label202_125"
        Me.Label202_125.Size = New System.Drawing.Size(159, 16)
        Me.Label202_125.TabIndex = 8
        Me.Label202_125.Text = "Code Search"
        '
        'DataGridViewSearchKeys
        '
        Me.DataGridViewSearchKeys.AllowUserToAddRows = False
        Me.DataGridViewSearchKeys.AllowUserToDeleteRows = False
        Me.DataGridViewSearchKeys.AllowUserToResizeColumns = False
        Me.DataGridViewSearchKeys.AllowUserToResizeRows = False
        Me.DataGridViewSearchKeys.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DataGridViewSearchKeys.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewSearchKeys.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewSearchKeys.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewSearchKeys.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridViewSearchKeys.EnableHeadersVisualStyles = False
        Me.DataGridViewSearchKeys.Location = New System.Drawing.Point(519, 116)
        Me.DataGridViewSearchKeys.MultiSelect = False
        Me.DataGridViewSearchKeys.Name = "DataGridViewSearchKeys"
        Me.DataGridViewSearchKeys.RowHeadersVisible = False
        Me.DataGridViewSearchKeys.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridViewSearchKeys.Size = New System.Drawing.Size(239, 141)
        Me.DataGridViewSearchKeys.TabIndex = 2
        '
        'TabPageServiceList
        '
        Me.TabPageServiceList.AutoScroll = True
        Me.TabPageServiceList.Controls.Add(Me.Button5)
        Me.TabPageServiceList.Controls.Add(Me.Button6)
        Me.TabPageServiceList.Controls.Add(Me.DataGridViewServiceList)
        Me.TabPageServiceList.Location = New System.Drawing.Point(4, 25)
        Me.TabPageServiceList.Name = "TabPageServiceList"
        Me.TabPageServiceList.Size = New System.Drawing.Size(1362, 556)
        Me.TabPageServiceList.TabIndex = 21
        Me.TabPageServiceList.Text = "Service List"
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(638, 259)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(86, 26)
        Me.Button5.TabIndex = 15
        Me.Button5.Text = "Check All"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(638, 291)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(86, 26)
        Me.Button6.TabIndex = 16
        Me.Button6.Text = "Uncheck All"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'DataGridViewServiceList
        '
        Me.DataGridViewServiceList.AllowUserToAddRows = False
        Me.DataGridViewServiceList.AllowUserToDeleteRows = False
        Me.DataGridViewServiceList.AllowUserToResizeColumns = False
        Me.DataGridViewServiceList.AllowUserToResizeRows = False
        Me.DataGridViewServiceList.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DataGridViewServiceList.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewServiceList.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewServiceList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewServiceList.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridViewServiceList.EnableHeadersVisualStyles = False
        Me.DataGridViewServiceList.Location = New System.Drawing.Point(294, 65)
        Me.DataGridViewServiceList.MultiSelect = False
        Me.DataGridViewServiceList.Name = "DataGridViewServiceList"
        Me.DataGridViewServiceList.RowHeadersVisible = False
        Me.DataGridViewServiceList.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridViewServiceList.Size = New System.Drawing.Size(775, 446)
        Me.DataGridViewServiceList.TabIndex = 2
        '
        'TabPageServiceSearch
        '
        Me.TabPageServiceSearch.AutoScroll = True
        Me.TabPageServiceSearch.Controls.Add(Me.DataGridViewServiceSearch)
        Me.TabPageServiceSearch.Location = New System.Drawing.Point(4, 25)
        Me.TabPageServiceSearch.Name = "TabPageServiceSearch"
        Me.TabPageServiceSearch.Size = New System.Drawing.Size(1362, 556)
        Me.TabPageServiceSearch.TabIndex = 11
        Me.TabPageServiceSearch.Text = "Service Search"
        '
        'DataGridViewServiceSearch
        '
        Me.DataGridViewServiceSearch.AllowUserToAddRows = False
        Me.DataGridViewServiceSearch.AllowUserToDeleteRows = False
        Me.DataGridViewServiceSearch.AllowUserToResizeColumns = False
        Me.DataGridViewServiceSearch.AllowUserToResizeRows = False
        Me.DataGridViewServiceSearch.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DataGridViewServiceSearch.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewServiceSearch.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewServiceSearch.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewServiceSearch.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridViewServiceSearch.EnableHeadersVisualStyles = False
        Me.DataGridViewServiceSearch.Location = New System.Drawing.Point(60, 19)
        Me.DataGridViewServiceSearch.MultiSelect = False
        Me.DataGridViewServiceSearch.Name = "DataGridViewServiceSearch"
        Me.DataGridViewServiceSearch.RowHeadersVisible = False
        Me.DataGridViewServiceSearch.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridViewServiceSearch.Size = New System.Drawing.Size(775, 446)
        Me.DataGridViewServiceSearch.TabIndex = 1
        '
        'TabPageBroadcast
        '
        Me.TabPageBroadcast.AutoScroll = True
        Me.TabPageBroadcast.Controls.Add(Me.Button7)
        Me.TabPageBroadcast.Controls.Add(Me.Button8)
        Me.TabPageBroadcast.Controls.Add(Me.DataGridViewCustomBands)
        Me.TabPageBroadcast.Controls.Add(Me.GroupBox601)
        Me.TabPageBroadcast.Location = New System.Drawing.Point(4, 25)
        Me.TabPageBroadcast.Name = "TabPageBroadcast"
        Me.TabPageBroadcast.Size = New System.Drawing.Size(1362, 556)
        Me.TabPageBroadcast.TabIndex = 13
        Me.TabPageBroadcast.Text = "Broadcast Screen"
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(619, 463)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(86, 26)
        Me.Button7.TabIndex = 15
        Me.Button7.Text = "Check All"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.Location = New System.Drawing.Point(619, 495)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(86, 26)
        Me.Button8.TabIndex = 16
        Me.Button8.Text = "Uncheck All"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'DataGridViewCustomBands
        '
        Me.DataGridViewCustomBands.AllowUserToAddRows = False
        Me.DataGridViewCustomBands.AllowUserToDeleteRows = False
        Me.DataGridViewCustomBands.AllowUserToResizeColumns = False
        Me.DataGridViewCustomBands.AllowUserToResizeRows = False
        Me.DataGridViewCustomBands.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DataGridViewCustomBands.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCustomBands.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewCustomBands.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewCustomBands.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridViewCustomBands.EnableHeadersVisualStyles = False
        Me.DataGridViewCustomBands.Location = New System.Drawing.Point(337, 64)
        Me.DataGridViewCustomBands.MultiSelect = False
        Me.DataGridViewCustomBands.Name = "DataGridViewCustomBands"
        Me.DataGridViewCustomBands.RowHeadersVisible = False
        Me.DataGridViewCustomBands.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridViewCustomBands.Size = New System.Drawing.Size(530, 360)
        Me.DataGridViewCustomBands.TabIndex = 4
        '
        'GroupBox601
        '
        Me.GroupBox601.Controls.Add(Me.CheckBox605)
        Me.GroupBox601.Controls.Add(Me.CheckBox604)
        Me.GroupBox601.Controls.Add(Me.CheckBox603)
        Me.GroupBox601.Controls.Add(Me.CheckBox602)
        Me.GroupBox601.Controls.Add(Me.CheckBox601)
        Me.GroupBox601.Location = New System.Drawing.Point(94, 40)
        Me.GroupBox601.Name = "GroupBox601"
        Me.GroupBox601.Size = New System.Drawing.Size(170, 160)
        Me.GroupBox601.TabIndex = 1
        Me.GroupBox601.TabStop = False
        Me.GroupBox601.Text = "Preset Broadcast Screen"
        '
        'CheckBox605
        '
        Me.CheckBox605.Location = New System.Drawing.Point(16, 120)
        Me.CheckBox605.Name = "CheckBox605"
        Me.CheckBox605.Size = New System.Drawing.Size(148, 19)
        Me.CheckBox605.TabIndex = 5
        Me.CheckBox605.Text = "NOAA WX"
        Me.CheckBox605.UseVisualStyleBackColor = True
        '
        'CheckBox604
        '
        Me.CheckBox604.Location = New System.Drawing.Point(16, 96)
        Me.CheckBox604.Name = "CheckBox604"
        Me.CheckBox604.Size = New System.Drawing.Size(148, 19)
        Me.CheckBox604.TabIndex = 4
        Me.CheckBox604.Text = "VHF TV"
        Me.CheckBox604.UseVisualStyleBackColor = True
        '
        'CheckBox603
        '
        Me.CheckBox603.Location = New System.Drawing.Point(16, 72)
        Me.CheckBox603.Name = "CheckBox603"
        Me.CheckBox603.Size = New System.Drawing.Size(148, 19)
        Me.CheckBox603.TabIndex = 3
        Me.CheckBox603.Text = "UHF TV"
        Me.CheckBox603.UseVisualStyleBackColor = True
        '
        'CheckBox602
        '
        Me.CheckBox602.Location = New System.Drawing.Point(16, 48)
        Me.CheckBox602.Name = "CheckBox602"
        Me.CheckBox602.Size = New System.Drawing.Size(148, 19)
        Me.CheckBox602.TabIndex = 2
        Me.CheckBox602.Text = "FM"
        Me.CheckBox602.UseVisualStyleBackColor = True
        '
        'CheckBox601
        '
        Me.CheckBox601.Location = New System.Drawing.Point(16, 24)
        Me.CheckBox601.Name = "CheckBox601"
        Me.CheckBox601.Size = New System.Drawing.Size(148, 19)
        Me.CheckBox601.TabIndex = 1
        Me.CheckBox601.Text = "Pager"
        Me.CheckBox601.UseVisualStyleBackColor = True
        '
        'TabPageWeather
        '
        Me.TabPageWeather.AutoScroll = True
        Me.TabPageWeather.Controls.Add(Me.DataGridViewFIPS)
        Me.TabPageWeather.Controls.Add(Me.GroupBox701)
        Me.TabPageWeather.Location = New System.Drawing.Point(4, 25)
        Me.TabPageWeather.Name = "TabPageWeather"
        Me.TabPageWeather.Size = New System.Drawing.Size(1362, 556)
        Me.TabPageWeather.TabIndex = 14
        Me.TabPageWeather.Text = "Weather / FIPS"
        '
        'DataGridViewFIPS
        '
        Me.DataGridViewFIPS.AllowUserToAddRows = False
        Me.DataGridViewFIPS.AllowUserToDeleteRows = False
        Me.DataGridViewFIPS.AllowUserToResizeColumns = False
        Me.DataGridViewFIPS.AllowUserToResizeRows = False
        Me.DataGridViewFIPS.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DataGridViewFIPS.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewFIPS.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewFIPS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewFIPS.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridViewFIPS.EnableHeadersVisualStyles = False
        Me.DataGridViewFIPS.Location = New System.Drawing.Point(520, 40)
        Me.DataGridViewFIPS.MultiSelect = False
        Me.DataGridViewFIPS.Name = "DataGridViewFIPS"
        Me.DataGridViewFIPS.RowHeadersVisible = False
        Me.DataGridViewFIPS.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridViewFIPS.Size = New System.Drawing.Size(738, 459)
        Me.DataGridViewFIPS.TabIndex = 5
        '
        'GroupBox701
        '
        Me.GroupBox701.Controls.Add(Me.CheckBox704)
        Me.GroupBox701.Controls.Add(Me.Label704)
        Me.GroupBox701.Controls.Add(Me.CheckBox701)
        Me.GroupBox701.Controls.Add(Me.CheckBox703)
        Me.GroupBox701.Controls.Add(Me.Label701)
        Me.GroupBox701.Controls.Add(Me.Label703)
        Me.GroupBox701.Controls.Add(Me.ComboBox702)
        Me.GroupBox701.Controls.Add(Me.Label702)
        Me.GroupBox701.Location = New System.Drawing.Point(120, 55)
        Me.GroupBox701.Name = "GroupBox701"
        Me.GroupBox701.Size = New System.Drawing.Size(290, 141)
        Me.GroupBox701.TabIndex = 0
        Me.GroupBox701.TabStop = False
        '
        'CheckBox704
        '
        Me.CheckBox704.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox704.Location = New System.Drawing.Point(186, 106)
        Me.CheckBox704.Name = "CheckBox704"
        Me.CheckBox704.Size = New System.Drawing.Size(90, 19)
        Me.CheckBox704.TabIndex = 7
        Me.CheckBox704.UseVisualStyleBackColor = False
        '
        'Label704
        '
        Me.Label704.BackColor = System.Drawing.SystemColors.Control
        Me.Label704.Location = New System.Drawing.Point(16, 108)
        Me.Label704.Name = "Label704"
        Me.Label704.Size = New System.Drawing.Size(159, 16)
        Me.Label704.TabIndex = 6
        Me.Label704.Text = "Record"
        '
        'CheckBox701
        '
        Me.CheckBox701.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox701.Location = New System.Drawing.Point(186, 22)
        Me.CheckBox701.Name = "CheckBox701"
        Me.CheckBox701.Size = New System.Drawing.Size(90, 19)
        Me.CheckBox701.TabIndex = 1
        Me.CheckBox701.UseVisualStyleBackColor = False
        '
        'CheckBox703
        '
        Me.CheckBox703.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox703.Location = New System.Drawing.Point(186, 78)
        Me.CheckBox703.Name = "CheckBox703"
        Me.CheckBox703.Size = New System.Drawing.Size(90, 19)
        Me.CheckBox703.TabIndex = 5
        Me.CheckBox703.UseVisualStyleBackColor = False
        '
        'Label701
        '
        Me.Label701.BackColor = System.Drawing.SystemColors.Control
        Me.Label701.Location = New System.Drawing.Point(16, 24)
        Me.Label701.Name = "Label701"
        Me.Label701.Size = New System.Drawing.Size(159, 16)
        Me.Label701.TabIndex = 0
        Me.Label701.Text = "Weather Alert Priority"
        '
        'Label703
        '
        Me.Label703.BackColor = System.Drawing.SystemColors.Control
        Me.Label703.Location = New System.Drawing.Point(16, 80)
        Me.Label703.Name = "Label703"
        Me.Label703.Size = New System.Drawing.Size(159, 16)
        Me.Label703.TabIndex = 4
        Me.Label703.Text = "Attenuator"
        '
        'ComboBox702
        '
        Me.ComboBox702.BackColor = System.Drawing.SystemColors.Window
        Me.ComboBox702.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox702.FormattingEnabled = True
        Me.ComboBox702.Location = New System.Drawing.Point(186, 47)
        Me.ComboBox702.Name = "ComboBox702"
        Me.ComboBox702.Size = New System.Drawing.Size(90, 24)
        Me.ComboBox702.TabIndex = 3
        '
        'Label702
        '
        Me.Label702.BackColor = System.Drawing.SystemColors.Control
        Me.Label702.Location = New System.Drawing.Point(16, 52)
        Me.Label702.Name = "Label702"
        Me.Label702.Size = New System.Drawing.Size(159, 16)
        Me.Label702.TabIndex = 2
        Me.Label702.Text = "Delay"
        '
        'TabPageFTO
        '
        Me.TabPageFTO.AutoScroll = True
        Me.TabPageFTO.Controls.Add(Me.DataGridViewFTO)
        Me.TabPageFTO.Location = New System.Drawing.Point(4, 25)
        Me.TabPageFTO.Name = "TabPageFTO"
        Me.TabPageFTO.Size = New System.Drawing.Size(1362, 556)
        Me.TabPageFTO.TabIndex = 15
        Me.TabPageFTO.Text = "Fire Tone-Out"
        '
        'DataGridViewFTO
        '
        Me.DataGridViewFTO.AllowUserToAddRows = False
        Me.DataGridViewFTO.AllowUserToDeleteRows = False
        Me.DataGridViewFTO.AllowUserToResizeColumns = False
        Me.DataGridViewFTO.AllowUserToResizeRows = False
        Me.DataGridViewFTO.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DataGridViewFTO.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewFTO.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewFTO.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewFTO.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridViewFTO.EnableHeadersVisualStyles = False
        Me.DataGridViewFTO.Location = New System.Drawing.Point(312, 59)
        Me.DataGridViewFTO.MultiSelect = False
        Me.DataGridViewFTO.Name = "DataGridViewFTO"
        Me.DataGridViewFTO.RowHeadersVisible = False
        Me.DataGridViewFTO.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridViewFTO.Size = New System.Drawing.Size(738, 459)
        Me.DataGridViewFTO.TabIndex = 6
        '
        'TabPageLockout
        '
        Me.TabPageLockout.AutoScroll = True
        Me.TabPageLockout.Controls.Add(Me.GroupBox906)
        Me.TabPageLockout.Controls.Add(Me.GroupBox903)
        Me.TabPageLockout.Controls.Add(Me.DataGridViewLockout)
        Me.TabPageLockout.Controls.Add(Me.Label902)
        Me.TabPageLockout.Controls.Add(Me.Label1901)
        Me.TabPageLockout.Location = New System.Drawing.Point(4, 25)
        Me.TabPageLockout.Name = "TabPageLockout"
        Me.TabPageLockout.Size = New System.Drawing.Size(1362, 556)
        Me.TabPageLockout.TabIndex = 16
        Me.TabPageLockout.Text = "Lockout Frequencies"
        '
        'GroupBox906
        '
        Me.GroupBox906.Controls.Add(Me.Button908)
        Me.GroupBox906.Controls.Add(Me.Button907)
        Me.GroupBox906.Location = New System.Drawing.Point(617, 254)
        Me.GroupBox906.Name = "GroupBox906"
        Me.GroupBox906.Size = New System.Drawing.Size(173, 108)
        Me.GroupBox906.TabIndex = 4
        Me.GroupBox906.TabStop = False
        Me.GroupBox906.Text = "Remove Frequency"
        '
        'Button908
        '
        Me.Button908.Location = New System.Drawing.Point(24, 64)
        Me.Button908.Name = "Button908"
        Me.Button908.Size = New System.Drawing.Size(124, 26)
        Me.Button908.TabIndex = 1
        Me.Button908.Text = "Remove All"
        Me.Button908.UseVisualStyleBackColor = True
        '
        'Button907
        '
        Me.Button907.Location = New System.Drawing.Point(24, 32)
        Me.Button907.Name = "Button907"
        Me.Button907.Size = New System.Drawing.Size(124, 26)
        Me.Button907.TabIndex = 0
        Me.Button907.Text = "Remove Selected"
        Me.Button907.UseVisualStyleBackColor = True
        '
        'GroupBox903
        '
        Me.GroupBox903.Controls.Add(Me.TextBox904)
        Me.GroupBox903.Controls.Add(Me.Button905)
        Me.GroupBox903.Location = New System.Drawing.Point(617, 133)
        Me.GroupBox903.Name = "GroupBox903"
        Me.GroupBox903.Size = New System.Drawing.Size(173, 108)
        Me.GroupBox903.TabIndex = 3
        Me.GroupBox903.TabStop = False
        Me.GroupBox903.Text = "Enter Frequency"
        '
        'TextBox904
        '
        Me.TextBox904.Location = New System.Drawing.Point(36, 32)
        Me.TextBox904.MaxLength = 9
        Me.TextBox904.Name = "TextBox904"
        Me.TextBox904.Size = New System.Drawing.Size(100, 22)
        Me.TextBox904.TabIndex = 0
        '
        'Button905
        '
        Me.Button905.Location = New System.Drawing.Point(49, 64)
        Me.Button905.Name = "Button905"
        Me.Button905.Size = New System.Drawing.Size(75, 26)
        Me.Button905.TabIndex = 1
        Me.Button905.Text = "Add"
        Me.Button905.UseVisualStyleBackColor = True
        '
        'DataGridViewLockout
        '
        Me.DataGridViewLockout.AllowUserToAddRows = False
        Me.DataGridViewLockout.AllowUserToDeleteRows = False
        Me.DataGridViewLockout.AllowUserToResizeColumns = False
        Me.DataGridViewLockout.AllowUserToResizeRows = False
        Me.DataGridViewLockout.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DataGridViewLockout.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewLockout.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.DataGridViewLockout.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewLockout.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridViewLockout.EnableHeadersVisualStyles = False
        Me.DataGridViewLockout.Location = New System.Drawing.Point(183, 84)
        Me.DataGridViewLockout.Name = "DataGridViewLockout"
        Me.DataGridViewLockout.RowHeadersVisible = False
        Me.DataGridViewLockout.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridViewLockout.Size = New System.Drawing.Size(345, 459)
        Me.DataGridViewLockout.TabIndex = 2
        '
        'Label902
        '
        Me.Label902.AutoSize = True
        Me.Label902.Location = New System.Drawing.Point(153, 54)
        Me.Label902.Name = "Label902"
        Me.Label902.Size = New System.Drawing.Size(45, 16)
        Me.Label902.TabIndex = 1
        Me.Label902.Text = "Count:"
        '
        'Label1901
        '
        Me.Label1901.AutoSize = True
        Me.Label1901.Location = New System.Drawing.Point(8, 16)
        Me.Label1901.Name = "Label1901"
        Me.Label1901.Size = New System.Drawing.Size(169, 16)
        Me.Label1901.TabIndex = 0
        Me.Label1901.Text = "Global Lockout Frequencies"
        '
        'TabPageBandDefaults
        '
        Me.TabPageBandDefaults.AutoScroll = True
        Me.TabPageBandDefaults.Controls.Add(Me.DataGridViewBandDefaults)
        Me.TabPageBandDefaults.Controls.Add(Me.Button1001)
        Me.TabPageBandDefaults.Location = New System.Drawing.Point(4, 25)
        Me.TabPageBandDefaults.Name = "TabPageBandDefaults"
        Me.TabPageBandDefaults.Size = New System.Drawing.Size(1362, 556)
        Me.TabPageBandDefaults.TabIndex = 17
        Me.TabPageBandDefaults.Text = "Band Defaults"
        '
        'DataGridViewBandDefaults
        '
        Me.DataGridViewBandDefaults.AllowUserToAddRows = False
        Me.DataGridViewBandDefaults.AllowUserToDeleteRows = False
        Me.DataGridViewBandDefaults.AllowUserToResizeColumns = False
        Me.DataGridViewBandDefaults.AllowUserToResizeRows = False
        Me.DataGridViewBandDefaults.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DataGridViewBandDefaults.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewBandDefaults.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewBandDefaults.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewBandDefaults.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridViewBandDefaults.EnableHeadersVisualStyles = False
        Me.DataGridViewBandDefaults.Location = New System.Drawing.Point(312, 59)
        Me.DataGridViewBandDefaults.MultiSelect = False
        Me.DataGridViewBandDefaults.Name = "DataGridViewBandDefaults"
        Me.DataGridViewBandDefaults.RowHeadersVisible = False
        Me.DataGridViewBandDefaults.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridViewBandDefaults.Size = New System.Drawing.Size(738, 459)
        Me.DataGridViewBandDefaults.TabIndex = 8
        '
        'Button1001
        '
        Me.Button1001.Location = New System.Drawing.Point(305, 30)
        Me.Button1001.Name = "Button1001"
        Me.Button1001.Size = New System.Drawing.Size(170, 26)
        Me.Button1001.TabIndex = 1
        Me.Button1001.Text = "Restore Factory Default"
        Me.Button1001.UseVisualStyleBackColor = True
        '
        'TabPageBandScope
        '
        Me.TabPageBandScope.AutoScroll = True
        Me.TabPageBandScope.Controls.Add(Me.GroupBox1101)
        Me.TabPageBandScope.Location = New System.Drawing.Point(4, 25)
        Me.TabPageBandScope.Name = "TabPageBandScope"
        Me.TabPageBandScope.Size = New System.Drawing.Size(1362, 556)
        Me.TabPageBandScope.TabIndex = 18
        Me.TabPageBandScope.Text = "Band Scope"
        '
        'GroupBox1101
        '
        Me.GroupBox1101.Controls.Add(Me.CheckBox1105)
        Me.GroupBox1101.Controls.Add(Me.TextBox1102)
        Me.GroupBox1101.Controls.Add(Me.Label1105)
        Me.GroupBox1101.Controls.Add(Me.Label1102)
        Me.GroupBox1101.Controls.Add(Me.ComboBox1104)
        Me.GroupBox1101.Controls.Add(Me.Label1103)
        Me.GroupBox1101.Controls.Add(Me.Label1104)
        Me.GroupBox1101.Controls.Add(Me.ComboBox1103)
        Me.GroupBox1101.Location = New System.Drawing.Point(144, 69)
        Me.GroupBox1101.Name = "GroupBox1101"
        Me.GroupBox1101.Size = New System.Drawing.Size(334, 141)
        Me.GroupBox1101.TabIndex = 0
        Me.GroupBox1101.TabStop = False
        '
        'CheckBox1105
        '
        Me.CheckBox1105.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox1105.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.CheckBox1105.Location = New System.Drawing.Point(186, 101)
        Me.CheckBox1105.Name = "CheckBox1105"
        Me.CheckBox1105.Size = New System.Drawing.Size(134, 19)
        Me.CheckBox1105.TabIndex = 7
        Me.CheckBox1105.Text = "On"
        Me.CheckBox1105.UseVisualStyleBackColor = True
        '
        'TextBox1102
        '
        Me.TextBox1102.Location = New System.Drawing.Point(186, 20)
        Me.TextBox1102.MaxLength = 8
        Me.TextBox1102.Name = "TextBox1102"
        Me.TextBox1102.Size = New System.Drawing.Size(134, 22)
        Me.TextBox1102.TabIndex = 1
        '
        'Label1105
        '
        Me.Label1105.BackColor = System.Drawing.SystemColors.Control
        Me.Label1105.Location = New System.Drawing.Point(15, 102)
        Me.Label1105.Name = "Label1105"
        Me.Label1105.Size = New System.Drawing.Size(159, 16)
        Me.Label1105.TabIndex = 6
        Me.Label1105.Text = "Max. Hold Display"
        '
        'Label1102
        '
        Me.Label1102.BackColor = System.Drawing.SystemColors.Control
        Me.Label1102.Location = New System.Drawing.Point(16, 24)
        Me.Label1102.Name = "Label1102"
        Me.Label1102.Size = New System.Drawing.Size(159, 16)
        Me.Label1102.TabIndex = 0
        Me.Label1102.Text = "Center Frequency"
        '
        'ComboBox1104
        '
        Me.ComboBox1104.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1104.FormattingEnabled = True
        Me.ComboBox1104.Location = New System.Drawing.Point(186, 71)
        Me.ComboBox1104.Name = "ComboBox1104"
        Me.ComboBox1104.Size = New System.Drawing.Size(134, 24)
        Me.ComboBox1104.TabIndex = 5
        '
        'Label1103
        '
        Me.Label1103.BackColor = System.Drawing.SystemColors.Control
        Me.Label1103.Location = New System.Drawing.Point(15, 50)
        Me.Label1103.Name = "Label1103"
        Me.Label1103.Size = New System.Drawing.Size(159, 16)
        Me.Label1103.TabIndex = 2
        Me.Label1103.Text = "Step"
        '
        'Label1104
        '
        Me.Label1104.BackColor = System.Drawing.SystemColors.Control
        Me.Label1104.Location = New System.Drawing.Point(15, 76)
        Me.Label1104.Name = "Label1104"
        Me.Label1104.Size = New System.Drawing.Size(159, 16)
        Me.Label1104.TabIndex = 4
        Me.Label1104.Text = "Span (MHz)"
        '
        'ComboBox1103
        '
        Me.ComboBox1103.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1103.FormattingEnabled = True
        Me.ComboBox1103.Location = New System.Drawing.Point(186, 46)
        Me.ComboBox1103.Name = "ComboBox1103"
        Me.ComboBox1103.Size = New System.Drawing.Size(134, 24)
        Me.ComboBox1103.TabIndex = 3
        '
        'TabPageIFX
        '
        Me.TabPageIFX.AutoScroll = True
        Me.TabPageIFX.Controls.Add(Me.GroupBox1206)
        Me.TabPageIFX.Controls.Add(Me.GroupBox1203)
        Me.TabPageIFX.Controls.Add(Me.DataGridViewIFX)
        Me.TabPageIFX.Controls.Add(Me.Label1202)
        Me.TabPageIFX.Controls.Add(Me.Label1201)
        Me.TabPageIFX.Location = New System.Drawing.Point(4, 25)
        Me.TabPageIFX.Name = "TabPageIFX"
        Me.TabPageIFX.Size = New System.Drawing.Size(1362, 556)
        Me.TabPageIFX.TabIndex = 19
        Me.TabPageIFX.Text = "IF Exchange"
        '
        'GroupBox1206
        '
        Me.GroupBox1206.Controls.Add(Me.Button1208)
        Me.GroupBox1206.Controls.Add(Me.Button1207)
        Me.GroupBox1206.Location = New System.Drawing.Point(666, 259)
        Me.GroupBox1206.Name = "GroupBox1206"
        Me.GroupBox1206.Size = New System.Drawing.Size(173, 108)
        Me.GroupBox1206.TabIndex = 9
        Me.GroupBox1206.TabStop = False
        Me.GroupBox1206.Text = "Remove Frequency"
        '
        'Button1208
        '
        Me.Button1208.Location = New System.Drawing.Point(24, 64)
        Me.Button1208.Name = "Button1208"
        Me.Button1208.Size = New System.Drawing.Size(124, 26)
        Me.Button1208.TabIndex = 1
        Me.Button1208.Text = "Remove All"
        Me.Button1208.UseVisualStyleBackColor = True
        '
        'Button1207
        '
        Me.Button1207.Location = New System.Drawing.Point(24, 32)
        Me.Button1207.Name = "Button1207"
        Me.Button1207.Size = New System.Drawing.Size(124, 26)
        Me.Button1207.TabIndex = 0
        Me.Button1207.Text = "Remove Selected"
        Me.Button1207.UseVisualStyleBackColor = True
        '
        'GroupBox1203
        '
        Me.GroupBox1203.Controls.Add(Me.TextBox1204)
        Me.GroupBox1203.Controls.Add(Me.Button1205)
        Me.GroupBox1203.Location = New System.Drawing.Point(666, 138)
        Me.GroupBox1203.Name = "GroupBox1203"
        Me.GroupBox1203.Size = New System.Drawing.Size(173, 108)
        Me.GroupBox1203.TabIndex = 8
        Me.GroupBox1203.TabStop = False
        Me.GroupBox1203.Text = "Enter Frequency"
        '
        'TextBox1204
        '
        Me.TextBox1204.Location = New System.Drawing.Point(36, 32)
        Me.TextBox1204.MaxLength = 9
        Me.TextBox1204.Name = "TextBox1204"
        Me.TextBox1204.Size = New System.Drawing.Size(100, 22)
        Me.TextBox1204.TabIndex = 0
        '
        'Button1205
        '
        Me.Button1205.Location = New System.Drawing.Point(49, 64)
        Me.Button1205.Name = "Button1205"
        Me.Button1205.Size = New System.Drawing.Size(75, 26)
        Me.Button1205.TabIndex = 1
        Me.Button1205.Text = "Add"
        Me.Button1205.UseVisualStyleBackColor = True
        '
        'DataGridViewIFX
        '
        Me.DataGridViewIFX.AllowUserToAddRows = False
        Me.DataGridViewIFX.AllowUserToDeleteRows = False
        Me.DataGridViewIFX.AllowUserToResizeColumns = False
        Me.DataGridViewIFX.AllowUserToResizeRows = False
        Me.DataGridViewIFX.BackgroundColor = System.Drawing.SystemColors.Control
        Me.DataGridViewIFX.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewIFX.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewIFX.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewIFX.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridViewIFX.EnableHeadersVisualStyles = False
        Me.DataGridViewIFX.Location = New System.Drawing.Point(232, 89)
        Me.DataGridViewIFX.Name = "DataGridViewIFX"
        Me.DataGridViewIFX.RowHeadersVisible = False
        Me.DataGridViewIFX.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridViewIFX.Size = New System.Drawing.Size(345, 459)
        Me.DataGridViewIFX.TabIndex = 7
        '
        'Label1202
        '
        Me.Label1202.AutoSize = True
        Me.Label1202.Location = New System.Drawing.Point(202, 59)
        Me.Label1202.Name = "Label1202"
        Me.Label1202.Size = New System.Drawing.Size(45, 16)
        Me.Label1202.TabIndex = 6
        Me.Label1202.Text = "Count:"
        '
        'Label1201
        '
        Me.Label1201.AutoSize = True
        Me.Label1201.Location = New System.Drawing.Point(57, 21)
        Me.Label1201.Name = "Label1201"
        Me.Label1201.Size = New System.Drawing.Size(155, 16)
        Me.Label1201.TabIndex = 5
        Me.Label1201.Text = "IF Exchange Frequencies"
        '
        'DynamicDatabase_D
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1378, 661)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(626, 360)
        Me.Name = "DynamicDatabase_D"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Database Editor"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageChannels.ResumeLayout(False)
        Me.TabControlChannels.ResumeLayout(False)
        Me.TabPageBank1.ResumeLayout(False)
        CType(Me.MyDataGridView_D_TP1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageBank2.ResumeLayout(False)
        CType(Me.MyDataGridView_D_TP2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageBank3.ResumeLayout(False)
        CType(Me.MyDataGridView_D_TP3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageBank4.ResumeLayout(False)
        CType(Me.MyDataGridView_D_TP4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageBank5.ResumeLayout(False)
        CType(Me.MyDataGridView_D_TP5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageBank6.ResumeLayout(False)
        CType(Me.MyDataGridView_D_TP6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageBank7.ResumeLayout(False)
        CType(Me.MyDataGridView_D_TP7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageBank8.ResumeLayout(False)
        CType(Me.MyDataGridView_D_TP8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageBank9.ResumeLayout(False)
        CType(Me.MyDataGridView_D_TP9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageBank10.ResumeLayout(False)
        CType(Me.MyDataGridView_D_TP10, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageBank11.ResumeLayout(False)
        CType(Me.MyDataGridView_D_TP11, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageScanBanks.ResumeLayout(False)
        CType(Me.DataGridViewSearchBanks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridViewScanBanks, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageSettings.ResumeLayout(False)
        Me.TabControlSettings.ResumeLayout(False)
        Me.TabPageGeneral.ResumeLayout(False)
        Me.Panel101.ResumeLayout(False)
        Me.Panel101.PerformLayout()
        Me.TabPageSearch.ResumeLayout(False)
        Me.GroupBox201_160.ResumeLayout(False)
        Me.GroupBox203.ResumeLayout(False)
        Me.GroupBox203.PerformLayout()
        Me.GroupBox202.ResumeLayout(False)
        Me.GroupBox202.PerformLayout()
        Me.GroupBox201_125.ResumeLayout(False)
        CType(Me.DataGridViewSearchKeys, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageServiceList.ResumeLayout(False)
        CType(Me.DataGridViewServiceList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageServiceSearch.ResumeLayout(False)
        CType(Me.DataGridViewServiceSearch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageBroadcast.ResumeLayout(False)
        CType(Me.DataGridViewCustomBands, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox601.ResumeLayout(False)
        Me.TabPageWeather.ResumeLayout(False)
        CType(Me.DataGridViewFIPS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox701.ResumeLayout(False)
        Me.TabPageFTO.ResumeLayout(False)
        CType(Me.DataGridViewFTO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageLockout.ResumeLayout(False)
        Me.TabPageLockout.PerformLayout()
        Me.GroupBox906.ResumeLayout(False)
        Me.GroupBox903.ResumeLayout(False)
        Me.GroupBox903.PerformLayout()
        CType(Me.DataGridViewLockout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageBandDefaults.ResumeLayout(False)
        CType(Me.DataGridViewBandDefaults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageBandScope.ResumeLayout(False)
        Me.GroupBox1101.ResumeLayout(False)
        Me.GroupBox1101.PerformLayout()
        Me.TabPageIFX.ResumeLayout(False)
        Me.TabPageIFX.PerformLayout()
        Me.GroupBox1206.ResumeLayout(False)
        Me.GroupBox1203.ResumeLayout(False)
        Me.GroupBox1203.PerformLayout()
        CType(Me.DataGridViewIFX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
