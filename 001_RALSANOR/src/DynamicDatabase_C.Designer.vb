Partial Class DynamicDatabase_C
    Inherits BaseForm

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DynamicDatabase_C))
        Me.MenuStrip1 = New DMMenuStrip()
        Me.FileMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New DMToolStripSeparator()
        Me.CloseMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New DMToolStripSeparator()
        Me.ImportDMAMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportRRMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportFromHpeFileMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportSentinelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.ScannerReadMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ScannerWriteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FTPScannerReadMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FTPScannerWriteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GetClipboardMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExpandTreeMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CollapseTreeMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatisticsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UtilitiesMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FindReplaceMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FindDuplicatesMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdateTextTagsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SortMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Test1MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Test2MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestToolStripComboBox1 = New System.Windows.Forms.ToolStripComboBox()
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
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Label2 = New DMLabel()
        Me.TreeView101 = New MyTreeView_C()
        Me.Label1 = New DMLabel()
        Me.MenuStrip2 = New DMMenuStrip()
        Me.AddMenuItemFavLevel0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddMenuItemSysLevel1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddMenuItemDepLevel2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddMenuItemSiteLevel2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddMenuItemUIDLevel3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddMenuItemTGIDLevel3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddMenuItemFreqLevel3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabControl1 = New DMTabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.MyDataGridView_C_TP1_1 = New MyDataGridView_C()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label_TP1_7 = New DMLabel()
        Me.Label_TP1_6 = New DMLabel()
        Me.CheckBox_TP1_12 = New DMCheckBox()
        Me.Label_TP1_5 = New DMLabel()
        Me.Label_TP1_1 = New DMLabel()
        Me.GroupBox_TP1_1 = New DMGroupBox()
        Me.CheckBox_TP1_11 = New DMCheckBox()
        Me.CheckBox_TP1_10 = New DMCheckBox()
        Me.CheckBox_TP1_9 = New DMCheckBox()
        Me.CheckBox_TP1_8 = New DMCheckBox()
        Me.CheckBox_TP1_7 = New DMCheckBox()
        Me.CheckBox_TP1_6 = New DMCheckBox()
        Me.CheckBox_TP1_5 = New DMCheckBox()
        Me.CheckBox_TP1_4 = New DMCheckBox()
        Me.CheckBox_TP1_3 = New DMCheckBox()
        Me.CheckBox_TP1_2 = New DMCheckBox()
        Me.CheckBox_TP1_1 = New DMCheckBox()
        Me.ComboBox_TP1_2 = New DMComboBox()
        Me.Label_TP1_4 = New DMLabel()
        Me.ComboBox_TP1_1 = New DMComboBox()
        Me.Label_TP1_3 = New DMLabel()
        Me.Label_TP1_2 = New DMLabel()
        Me.TextBox_TP1_1 = New MyTextBox_C()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox_TP3_2 = New DMGroupBox()
        Me.ListBox_TP3_1 = New DMListBox()
        Me.GroupBox_TP3_1 = New DMGroupBox()
        Me.Label_TP3_1 = New DMLabel()
        Me.Button_TP3_2 = New DMButton()
        Me.Button_TP3_3 = New DMButton()
        Me.Button_TP3_1 = New DMButton()
        Me.CheckBox_TP3_00 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_99 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_01 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_98 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_02 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_97 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_03 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_96 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_04 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_95 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_05 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_94 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_06 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_93 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_07 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_92 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_08 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_91 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_09 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_90 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_10 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_89 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_11 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_88 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_12 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_87 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_13 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_86 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_14 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_85 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_15 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_84 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_16 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_83 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_17 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_82 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_18 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_81 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_19 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_80 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_20 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_79 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_21 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_78 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_22 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_77 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_23 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_76 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_24 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_75 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_25 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_74 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_26 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_73 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_27 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_72 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_28 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_71 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_29 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_70 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_30 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_69 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_31 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_68 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_32 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_67 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_33 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_66 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_34 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_65 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_35 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_64 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_36 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_63 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_37 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_62 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_38 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_61 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_39 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_60 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_40 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_59 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_41 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_58 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_42 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_57 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_43 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_56 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_44 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_55 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_45 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_54 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_46 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_53 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_47 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_52 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_48 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_51 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_49 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TP3_50 = New System.Windows.Forms.CheckBox()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.MyDataGridView_C_TP4_1 = New MyDataGridView_C()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.MyDataGridView_C_TP5_1 = New MyDataGridView_C()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.MyDataGridView_C_TP6_1 = New MyDataGridView_C()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.MyDataGridView_C_TP9_1 = New MyDataGridView_C()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.MyDataGridView_C_TP10_1 = New MyDataGridView_C()
        Me.TabPage11 = New System.Windows.Forms.TabPage()
        Me.MyDataGridView_C_TP11_1 = New MyDataGridView_C()
        Me.ComboBox_TP11_1 = New DMComboBox()
        Me.Label_TP11_1 = New DMLabel()
        Me.TabPage12 = New System.Windows.Forms.TabPage()
        Me.Label_TP12_11 = New DMLabel()
        Me.Label_TP12_12 = New DMLabel()
        Me.Label_TP12_7 = New DMLabel()
        Me.Label_TP12_8 = New DMLabel()
        Me.TextBox_TP12_9 = New MyTextBox_C()
        Me.TextBox_TP12_8 = New MyTextBox_C()
        Me.TextBox_TP12_7 = New MyTextBox_C()
        Me.TextBox_TP12_6 = New MyTextBox_C()
        Me.TextBox_TP12_5 = New MyTextBox_C()
        Me.TextBox_TP12_4 = New MyTextBox_C()
        Me.Button_TP12_2 = New DMButton()
        Me.ComboBox_TP12_2 = New DMComboBox()
        Me.Label_TP12_10 = New DMLabel()
        Me.Label_TP12_6 = New DMLabel()
        Me.Label_TP12_9 = New DMLabel()
        Me.Label_TP12_5 = New DMLabel()
        Me.Button_TP12_1 = New DMButton()
        Me.Button_TP12_4 = New DMButton()
        Me.Button_TP12_3 = New DMButton()
        Me.ComboBox_TP12_1 = New DMComboBox()
        Me.Label_TP12_1 = New DMLabel()
        Me.Label_TP12_2 = New DMLabel()
        Me.Label_TP12_4 = New DMLabel()
        Me.Label_TP12_3 = New DMLabel()
        Me.TextBox_TP12_3 = New MyTextBox_C()
        Me.TextBox_TP12_2 = New MyTextBox_C()
        Me.TextBox_TP12_1 = New MyTextBox_C()
        Me.MyDataGridView_C_TP12_1 = New MyDataGridView_C()
        Me.TabPage13 = New System.Windows.Forms.TabPage()
        Me.ComboBox_TP13_8 = New DMComboBox()
        Me.Label_TP13_8 = New DMLabel()
        Me.ComboBox_TP13_7 = New DMComboBox()
        Me.Label_TP13_7 = New DMLabel()
        Me.ComboBox_TP13_6 = New DMComboBox()
        Me.Label_TP13_6 = New DMLabel()
        Me.ComboBox_TP13_5 = New DMComboBox()
        Me.Label_TP13_5 = New DMLabel()
        Me.ComboBox_TP13_4 = New DMComboBox()
        Me.Label_TP13_4 = New DMLabel()
        Me.ComboBox_TP13_3 = New DMComboBox()
        Me.Label_TP13_3 = New DMLabel()
        Me.ComboBox_TP13_2 = New DMComboBox()
        Me.Label_TP13_2 = New DMLabel()
        Me.ComboBox_TP13_1 = New DMComboBox()
        Me.Label_TP13_1 = New DMLabel()
        Me.TabPage14 = New System.Windows.Forms.TabPage()
        Me.MyDataGridView_C_TP14_1 = New MyDataGridView_C()
        Me.TabPage15 = New System.Windows.Forms.TabPage()
        Me.MyDataGridView_C_TP15_1 = New MyDataGridView_C()
        Me.ContextMenuStrip1 = New DMContextMenuStrip()
        Me.ToolStripSeparator8 = New DMToolStripSeparator()
        Me.AddNodesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemFavLevel0 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemSysLevel1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New DMToolStripSeparator()
        Me.ToolStripMenuItemDepLevel2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemSiteLevel2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New DMToolStripSeparator()
        Me.ToolStripMenuItemTGIDLevel3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemFreqLevel3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemUIDLevel3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteNodesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyNodesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteNodesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New DMToolStripSeparator()
        Me.FillSeriesContextMenuStrip1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New DMToolStripSeparator()
        Me.AbcDefContextMenuStrip1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ABCDEFContextMenuStrip2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.abcdefContextMenuStrip3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New DMToolStripSeparator()
        Me.ExpandNodesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CollapseNodesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExpandChildNodesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CollapseChildNodesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuStrip3 = New DMContextMenuStrip()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout
        Me.ContextMenuStrip2.SuspendLayout
        CType(Me.SplitContainer1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SplitContainer1.Panel1.SuspendLayout
        Me.SplitContainer1.Panel2.SuspendLayout
        Me.SplitContainer1.SuspendLayout
        Me.MenuStrip2.SuspendLayout
        Me.TabControl1.SuspendLayout
        Me.TabPage1.SuspendLayout
        CType(Me.MyDataGridView_C_TP1_1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.TabPage2.SuspendLayout
        Me.GroupBox_TP1_1.SuspendLayout
        Me.TabPage3.SuspendLayout
        Me.GroupBox_TP3_2.SuspendLayout
        Me.GroupBox_TP3_1.SuspendLayout
        Me.TabPage4.SuspendLayout
        CType(Me.MyDataGridView_C_TP4_1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.TabPage5.SuspendLayout
        CType(Me.MyDataGridView_C_TP5_1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.TabPage6.SuspendLayout
        CType(Me.MyDataGridView_C_TP6_1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.TabPage9.SuspendLayout
        CType(Me.MyDataGridView_C_TP9_1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.TabPage10.SuspendLayout
        CType(Me.MyDataGridView_C_TP10_1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.TabPage11.SuspendLayout
        CType(Me.MyDataGridView_C_TP11_1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.TabPage12.SuspendLayout
        CType(Me.MyDataGridView_C_TP12_1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.TabPage13.SuspendLayout
        Me.TabPage14.SuspendLayout
        CType(Me.MyDataGridView_C_TP14_1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.TabPage15.SuspendLayout
        CType(Me.MyDataGridView_C_TP15_1,System.ComponentModel.ISupportInitialize).BeginInit
        Me.ContextMenuStrip1.SuspendLayout
        Me.ContextMenuStrip3.SuspendLayout
        Me.SuspendLayout
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.Menu
        Me.MenuStrip1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem(){Me.FileMenuItem1, Me.ScannerReadMenuItem, Me.ScannerWriteMenuItem, Me.FTPScannerReadMenuItem, Me.FTPScannerWriteMenuItem, Me.DeleteMenuItem, Me.CopyMenuItem, Me.PasteMenuItem, Me.GetClipboardMenuItem, Me.ExpandTreeMenuItem, Me.CollapseTreeMenuItem, Me.StatisticsToolStripMenuItem, Me.UtilitiesMenuItem, Me.Test1MenuItem, Me.Test2MenuItem, Me.TestToolStripComboBox1})
        Me.MenuStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(5, 2, 0, 2)
        Me.MenuStrip1.ShowItemToolTips = true
        Me.MenuStrip1.Size = New System.Drawing.Size(1378, 47)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileMenuItem1
        '
        Me.FileMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem(){Me.NewMenuItem, Me.OpenMenuItem, Me.SaveMenuItem, Me.SaveAsMenuItem, Me.ToolStripSeparator5, Me.CloseMenuItem, Me.ToolStripSeparator4, Me.ImportDMAMenuItem, Me.ImportRRMenuItem, Me.ImportFromHpeFileMenuItem, Me.ImportSentinelToolStripMenuItem, Me.ToolStripSeparator1, Me.ExportMenuItem, Me.ToolStripSeparator3, Me.ToolStripMenuItem1, Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.ToolStripMenuItem4, Me.ToolStripMenuItem5, Me.ToolStripSeparator14, Me.ExitMenuItem})
        Me.FileMenuItem1.Name = "FileMenuItem1"
        Me.FileMenuItem1.Size = New System.Drawing.Size(41, 20)
        Me.FileMenuItem1.Text = "File"
        '
        'NewMenuItem
        '
        Me.NewMenuItem.Name = "NewMenuItem"
        Me.NewMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N),System.Windows.Forms.Keys)
        Me.NewMenuItem.Size = New System.Drawing.Size(908, 22)
        Me.NewMenuItem.Text = "New"
        '
        'OpenMenuItem
        '
        Me.OpenMenuItem.Name = "OpenMenuItem"
        Me.OpenMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O),System.Windows.Forms.Keys)
        Me.OpenMenuItem.Size = New System.Drawing.Size(908, 22)
        Me.OpenMenuItem.Text = "Open"
        '
        'SaveMenuItem
        '
        Me.SaveMenuItem.Name = "SaveMenuItem"
        Me.SaveMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S),System.Windows.Forms.Keys)
        Me.SaveMenuItem.Size = New System.Drawing.Size(908, 22)
        Me.SaveMenuItem.Text = "Save"
        '
        'SaveAsMenuItem
        '
        Me.SaveAsMenuItem.Name = "SaveAsMenuItem"
        Me.SaveAsMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Alt) _
            Or System.Windows.Forms.Keys.S),System.Windows.Forms.Keys)
        Me.SaveAsMenuItem.Size = New System.Drawing.Size(908, 22)
        Me.SaveAsMenuItem.Text = "Save As"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.AutoSize = false
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.NoShowLine = false
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(905, 6)
        Me.ToolStripSeparator5.Text1 = ""
        '
        'CloseMenuItem
        '
        Me.CloseMenuItem.Name = "CloseMenuItem"
        Me.CloseMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W),System.Windows.Forms.Keys)
        Me.CloseMenuItem.Size = New System.Drawing.Size(908, 22)
        Me.CloseMenuItem.Text = "Close"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.AutoSize = false
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.NoShowLine = false
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(905, 6)
        Me.ToolStripSeparator4.Text1 = ""
        '
        'ImportDMAMenuItem
        '
        Me.ImportDMAMenuItem.Name = "ImportDMAMenuItem"
        Me.ImportDMAMenuItem.Size = New System.Drawing.Size(908, 22)
        Me.ImportDMAMenuItem.Text = "Import ProScan DMA (BCT15, BCT15X, BR330T, BC346XT, BC346XTC, BCD325P2, BCD396T"& _ 
    ", BCD396XT, BCD996T, BCD996XT, BCD996P2)"
        '
        'ImportRRMenuItem
        '
        Me.ImportRRMenuItem.Name = "ImportRRMenuItem"
        Me.ImportRRMenuItem.Size = New System.Drawing.Size(908, 22)
        Me.ImportRRMenuItem.Text = "Import RadioReference Web (RR Subscription Required)"
        '
        'ImportFromHpeFileMenuItem
        '
        Me.ImportFromHpeFileMenuItem.Name = "ImportFromHpeFileMenuItem"
        Me.ImportFromHpeFileMenuItem.Size = New System.Drawing.Size(908, 22)
        Me.ImportFromHpeFileMenuItem.Text = "Import Sentinel hpd (Favorites) && hpe Files"
        '
        'ImportSentinelToolStripMenuItem
        '
        Me.ImportSentinelToolStripMenuItem.Name = "ImportSentinelToolStripMenuItem"
        Me.ImportSentinelToolStripMenuItem.Size = New System.Drawing.Size(908, 22)
        Me.ImportSentinelToolStripMenuItem.Text = "Import Sentinel Database"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.AutoSize = false
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.NoShowLine = false
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(905, 6)
        Me.ToolStripSeparator1.Text1 = ""
        '
        'ExportMenuItem
        '
        Me.ExportMenuItem.Name = "ExportMenuItem"
        Me.ExportMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P),System.Windows.Forms.Keys)
        Me.ExportMenuItem.Size = New System.Drawing.Size(908, 22)
        Me.ExportMenuItem.Text = "Export / Print"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.AutoSize = false
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.NoShowLine = false
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(905, 6)
        Me.ToolStripSeparator3.Text1 = ""
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(908, 22)
        Me.ToolStripMenuItem1.Text = "&1"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(908, 22)
        Me.ToolStripMenuItem2.Text = "&2"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(908, 22)
        Me.ToolStripMenuItem3.Text = "&3"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(908, 22)
        Me.ToolStripMenuItem4.Text = "&4"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(908, 22)
        Me.ToolStripMenuItem5.Text = "&5"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.AutoSize = false
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.NoShowLine = false
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(905, 6)
        Me.ToolStripSeparator14.Text1 = ""
        '
        'ExitMenuItem
        '
        Me.ExitMenuItem.Name = "ExitMenuItem"
        Me.ExitMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4),System.Windows.Forms.Keys)
        Me.ExitMenuItem.Size = New System.Drawing.Size(908, 22)
        Me.ExitMenuItem.Text = "Exit Favorites Editor"
        '
        'ScannerReadMenuItem
        '
        Me.ScannerReadMenuItem.Name = "ScannerReadMenuItem"
        Me.ScannerReadMenuItem.Size = New System.Drawing.Size(106, 20)
        Me.ScannerReadMenuItem.Text = "Scanner Read"
        '
        'ScannerWriteMenuItem
        '
        Me.ScannerWriteMenuItem.Name = "ScannerWriteMenuItem"
        Me.ScannerWriteMenuItem.Size = New System.Drawing.Size(103, 20)
        Me.ScannerWriteMenuItem.Text = "Scanner Write"
        '
        'FTPScannerReadMenuItem
        '
        Me.FTPScannerReadMenuItem.Name = "FTPScannerReadMenuItem"
        Me.FTPScannerReadMenuItem.Size = New System.Drawing.Size(135, 20)
        Me.FTPScannerReadMenuItem.Text = "FTP Scanner Read"
        '
        'FTPScannerWriteMenuItem
        '
        Me.FTPScannerWriteMenuItem.Name = "FTPScannerWriteMenuItem"
        Me.FTPScannerWriteMenuItem.Size = New System.Drawing.Size(132, 20)
        Me.FTPScannerWriteMenuItem.Text = "FTP Scanner Write"
        '
        'DeleteMenuItem
        '
        Me.DeleteMenuItem.Name = "DeleteMenuItem"
        Me.DeleteMenuItem.Size = New System.Drawing.Size(160, 20)
        Me.DeleteMenuItem.Text = "Delete Selected Nodes"
        '
        'CopyMenuItem
        '
        Me.CopyMenuItem.Name = "CopyMenuItem"
        Me.CopyMenuItem.Size = New System.Drawing.Size(152, 20)
        Me.CopyMenuItem.Text = "Copy Selected Nodes"
        '
        'PasteMenuItem
        '
        Me.PasteMenuItem.Name = "PasteMenuItem"
        Me.PasteMenuItem.Size = New System.Drawing.Size(54, 20)
        Me.PasteMenuItem.Text = "Paste"
        '
        'GetClipboardMenuItem
        '
        Me.GetClipboardMenuItem.Name = "GetClipboardMenuItem"
        Me.GetClipboardMenuItem.Size = New System.Drawing.Size(102, 20)
        Me.GetClipboardMenuItem.Text = "Get Clipboard"
        Me.GetClipboardMenuItem.ToolTipText = "123456"
        '
        'ExpandTreeMenuItem
        '
        Me.ExpandTreeMenuItem.Name = "ExpandTreeMenuItem"
        Me.ExpandTreeMenuItem.Size = New System.Drawing.Size(97, 20)
        Me.ExpandTreeMenuItem.Text = "Expand Tree"
        '
        'CollapseTreeMenuItem
        '
        Me.CollapseTreeMenuItem.Name = "CollapseTreeMenuItem"
        Me.CollapseTreeMenuItem.Size = New System.Drawing.Size(105, 20)
        Me.CollapseTreeMenuItem.Text = "Collapse Tree"
        '
        'StatisticsToolStripMenuItem
        '
        Me.StatisticsToolStripMenuItem.Name = "StatisticsToolStripMenuItem"
        Me.StatisticsToolStripMenuItem.Size = New System.Drawing.Size(62, 20)
        Me.StatisticsToolStripMenuItem.Text = "DB Info"
        '
        'UtilitiesMenuItem
        '
        Me.UtilitiesMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem(){Me.FindReplaceMenuItem, Me.FindDuplicatesMenuItem, Me.UpdateTextTagsMenuItem, Me.SortMenuItem})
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
        'SortMenuItem
        '
        Me.SortMenuItem.Name = "SortMenuItem"
        Me.SortMenuItem.Size = New System.Drawing.Size(183, 22)
        Me.SortMenuItem.Text = "Sort"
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
        'TestToolStripComboBox1
        '
        Me.TestToolStripComboBox1.Name = "TestToolStripComboBox1"
        Me.TestToolStripComboBox1.Size = New System.Drawing.Size(200, 23)
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.BackColor = System.Drawing.SystemColors.Menu
        Me.ContextMenuStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem(){Me.ToolStripSeparator13, Me.CutToolStripMenuItem, Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.ToolStripSeparator2, Me.FillDownToolStripMenuItem, Me.FillSeriesToolStripMenuItem, Me.ToolStripSeparator6, Me.AbcDefToolStripMenuItem1, Me.ABCDEFToolStripMenuItem2, Me.abcdefToolStripMenuItem3, Me.ToolStripSeparator15, Me.SortAscendingToolStripMenuItem, Me.SortDescendingToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.ShowImageMargin = false
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(175, 264)
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.AutoSize = false
        Me.ToolStripSeparator13.ForeColor = System.Drawing.SystemColors.ControlText
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.NoShowLine = true
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(171, 22)
        Me.ToolStripSeparator13.Text1 = "System Name"
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.CutToolStripMenuItem.Text = "Cut (Change to default)"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.CopyToolStripMenuItem.Text = "Copy"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.PasteToolStripMenuItem.Text = "Paste"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.AutoSize = false
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.NoShowLine = false
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(171, 6)
        Me.ToolStripSeparator2.Text1 = ""
        '
        'FillDownToolStripMenuItem
        '
        Me.FillDownToolStripMenuItem.Name = "FillDownToolStripMenuItem"
        Me.FillDownToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.FillDownToolStripMenuItem.Text = "Fill Down"
        '
        'FillSeriesToolStripMenuItem
        '
        Me.FillSeriesToolStripMenuItem.Name = "FillSeriesToolStripMenuItem"
        Me.FillSeriesToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.FillSeriesToolStripMenuItem.Text = "Fill Series"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.AutoSize = false
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.NoShowLine = false
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(171, 6)
        Me.ToolStripSeparator6.Text1 = ""
        '
        'AbcDefToolStripMenuItem1
        '
        Me.AbcDefToolStripMenuItem1.Name = "AbcDefToolStripMenuItem1"
        Me.AbcDefToolStripMenuItem1.Size = New System.Drawing.Size(174, 22)
        Me.AbcDefToolStripMenuItem1.Text = "Abc Def"
        '
        'ABCDEFToolStripMenuItem2
        '
        Me.ABCDEFToolStripMenuItem2.Name = "ABCDEFToolStripMenuItem2"
        Me.ABCDEFToolStripMenuItem2.Size = New System.Drawing.Size(174, 22)
        Me.ABCDEFToolStripMenuItem2.Text = "ABC DEF"
        '
        'abcdefToolStripMenuItem3
        '
        Me.abcdefToolStripMenuItem3.Name = "abcdefToolStripMenuItem3"
        Me.abcdefToolStripMenuItem3.Size = New System.Drawing.Size(174, 22)
        Me.abcdefToolStripMenuItem3.Text = "abc def"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.AutoSize = false
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.NoShowLine = false
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(171, 6)
        Me.ToolStripSeparator15.Text1 = ""
        '
        'SortAscendingToolStripMenuItem
        '
        Me.SortAscendingToolStripMenuItem.Name = "SortAscendingToolStripMenuItem"
        Me.SortAscendingToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.SortAscendingToolStripMenuItem.Text = "Sort Ascending"
        '
        'SortDescendingToolStripMenuItem
        '
        Me.SortDescendingToolStripMenuItem.Name = "SortDescendingToolStripMenuItem"
        Me.SortDescendingToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.SortDescendingToolStripMenuItem.Text = "Sort Descending"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 47)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.TreeView101)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.MenuStrip2)
        Me.SplitContainer1.Panel1MinSize = 400
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl1)
        Me.SplitContainer1.Size = New System.Drawing.Size(1378, 614)
        Me.SplitContainer1.SplitterDistance = 580
        Me.SplitContainer1.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.BackColor = System.Drawing.SystemColors.Window
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(62, 135)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(142, 18)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Favorites File Closed"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TreeView101
        '
        Me.TreeView101.AllowDrop = true
        Me.TreeView101.CallingForm = MyTreeView_C.Form.DynamicDatabase_C
        Me.TreeView101.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.TreeView101.DrawMode = System.Windows.Forms.TreeViewDrawMode.OwnerDrawText
        Me.TreeView101.FullRowSelect = true
        Me.TreeView101.Location = New System.Drawing.Point(28, 69)
        Me.TreeView101.Margin = New System.Windows.Forms.Padding(4)
        Me.TreeView101.Name = "TreeView101"
        Me.TreeView101.SelectedNode1 = Nothing
        Me.TreeView101.SelectedNodes = CType(resources.GetObject("TreeView101.SelectedNodes"),System.Collections.Generic.List(Of System.Windows.Forms.TreeNode))
        Me.TreeView101.SelectionDisable = false
        Me.TreeView101.Size = New System.Drawing.Size(263, 400)
        Me.TreeView101.TabIndex = 2
        Me.TreeView101.TreeViewSelectMode = MyTreeView_C.TreeViewSelectionMode.MultiSelect
        '
        'Label1
        '
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Location = New System.Drawing.Point(10, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(319, 18)
        Me.Label1.TabIndex = 1
        '
        'MenuStrip2
        '
        Me.MenuStrip2.BackColor = System.Drawing.SystemColors.Menu
        Me.MenuStrip2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.MenuStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem(){Me.AddMenuItemFavLevel0, Me.AddMenuItemSysLevel1, Me.AddMenuItemDepLevel2, Me.AddMenuItemSiteLevel2, Me.AddMenuItemUIDLevel3, Me.AddMenuItemTGIDLevel3, Me.AddMenuItemFreqLevel3})
        Me.MenuStrip2.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.MenuStrip2.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip2.Name = "MenuStrip2"
        Me.MenuStrip2.Padding = New System.Windows.Forms.Padding(5, 2, 0, 2)
        Me.MenuStrip2.Size = New System.Drawing.Size(580, 44)
        Me.MenuStrip2.TabIndex = 0
        Me.MenuStrip2.Text = "MenuStrip2"
        '
        'AddMenuItemFavLevel0
        '
        Me.AddMenuItemFavLevel0.Name = "AddMenuItemFavLevel0"
        Me.AddMenuItemFavLevel0.Size = New System.Drawing.Size(96, 20)
        Me.AddMenuItemFavLevel0.Text = "Add Favorite"
        '
        'AddMenuItemSysLevel1
        '
        Me.AddMenuItemSysLevel1.Name = "AddMenuItemSysLevel1"
        Me.AddMenuItemSysLevel1.Size = New System.Drawing.Size(92, 20)
        Me.AddMenuItemSysLevel1.Text = "Add System"
        '
        'AddMenuItemDepLevel2
        '
        Me.AddMenuItemDepLevel2.Name = "AddMenuItemDepLevel2"
        Me.AddMenuItemDepLevel2.Size = New System.Drawing.Size(117, 20)
        Me.AddMenuItemDepLevel2.Text = "Add Department"
        '
        'AddMenuItemSiteLevel2
        '
        Me.AddMenuItemSiteLevel2.Name = "AddMenuItemSiteLevel2"
        Me.AddMenuItemSiteLevel2.Size = New System.Drawing.Size(70, 20)
        Me.AddMenuItemSiteLevel2.Text = "Add Site"
        '
        'AddMenuItemUIDLevel3
        '
        Me.AddMenuItemUIDLevel3.Name = "AddMenuItemUIDLevel3"
        Me.AddMenuItemUIDLevel3.Size = New System.Drawing.Size(86, 20)
        Me.AddMenuItemUIDLevel3.Text = "Add Unit ID"
        '
        'AddMenuItemTGIDLevel3
        '
        Me.AddMenuItemTGIDLevel3.Name = "AddMenuItemTGIDLevel3"
        Me.AddMenuItemTGIDLevel3.Size = New System.Drawing.Size(79, 20)
        Me.AddMenuItemTGIDLevel3.Text = "Add TGID"
        '
        'AddMenuItemFreqLevel3
        '
        Me.AddMenuItemFreqLevel3.Name = "AddMenuItemFreqLevel3"
        Me.AddMenuItemFreqLevel3.Size = New System.Drawing.Size(111, 20)
        Me.AddMenuItemFreqLevel3.Text = "Add Frequency"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Controls.Add(Me.TabPage10)
        Me.TabControl1.Controls.Add(Me.TabPage11)
        Me.TabControl1.Controls.Add(Me.TabPage12)
        Me.TabControl1.Controls.Add(Me.TabPage13)
        Me.TabControl1.Controls.Add(Me.TabPage14)
        Me.TabControl1.Controls.Add(Me.TabPage15)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(794, 614)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.MyDataGridView_C_TP1_1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(786, 585)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Systems"
        '
        'MyDataGridView_C_TP1_1
        '
        Me.MyDataGridView_C_TP1_1.AllowUserToAddRows = false
        Me.MyDataGridView_C_TP1_1.AllowUserToDeleteRows = false
        Me.MyDataGridView_C_TP1_1.AllowUserToResizeRows = false
        Me.MyDataGridView_C_TP1_1.BackgroundColor = System.Drawing.SystemColors.Control
        Me.MyDataGridView_C_TP1_1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MyDataGridView_C_TP1_1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MyDataGridView_C_TP1_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyDataGridView_C_TP1_1.GridColor = System.Drawing.SystemColors.Control
        Me.MyDataGridView_C_TP1_1.Location = New System.Drawing.Point(3, 3)
        Me.MyDataGridView_C_TP1_1.Name = "MyDataGridView_C_TP1_1"
        Me.MyDataGridView_C_TP1_1.RowHeadersWidth = 20
        Me.MyDataGridView_C_TP1_1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.ColumnHeaderSelect
        Me.MyDataGridView_C_TP1_1.Size = New System.Drawing.Size(780, 579)
        Me.MyDataGridView_C_TP1_1.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label_TP1_7)
        Me.TabPage2.Controls.Add(Me.Label_TP1_6)
        Me.TabPage2.Controls.Add(Me.CheckBox_TP1_12)
        Me.TabPage2.Controls.Add(Me.Label_TP1_5)
        Me.TabPage2.Controls.Add(Me.Label_TP1_1)
        Me.TabPage2.Controls.Add(Me.GroupBox_TP1_1)
        Me.TabPage2.Controls.Add(Me.CheckBox_TP1_1)
        Me.TabPage2.Controls.Add(Me.ComboBox_TP1_2)
        Me.TabPage2.Controls.Add(Me.Label_TP1_4)
        Me.TabPage2.Controls.Add(Me.ComboBox_TP1_1)
        Me.TabPage2.Controls.Add(Me.Label_TP1_3)
        Me.TabPage2.Controls.Add(Me.Label_TP1_2)
        Me.TabPage2.Controls.Add(Me.TextBox_TP1_1)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(786, 585)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Favorite Options"
        '
        'Label_TP1_7
        '
        Me.Label_TP1_7.Location = New System.Drawing.Point(124, 328)
        Me.Label_TP1_7.Name = "Label_TP1_7"
        Me.Label_TP1_7.Size = New System.Drawing.Size(118, 16)
        Me.Label_TP1_7.TabIndex = 11
        '
        'Label_TP1_6
        '
        Me.Label_TP1_6.AutoSize = true
        Me.Label_TP1_6.Location = New System.Drawing.Point(18, 326)
        Me.Label_TP1_6.Name = "Label_TP1_6"
        Me.Label_TP1_6.Size = New System.Drawing.Size(66, 16)
        Me.Label_TP1_6.TabIndex = 10
        Me.Label_TP1_6.Text = "File Name"
        '
        'CheckBox_TP1_12
        '
        Me.CheckBox_TP1_12.Location = New System.Drawing.Point(124, 60)
        Me.CheckBox_TP1_12.Name = "CheckBox_TP1_12"
        Me.CheckBox_TP1_12.Size = New System.Drawing.Size(94, 15)
        Me.CheckBox_TP1_12.TabIndex = 3
        Me.CheckBox_TP1_12.UseVisualStyleBackColor = true
        '
        'Label_TP1_5
        '
        Me.Label_TP1_5.AutoSize = true
        Me.Label_TP1_5.Location = New System.Drawing.Point(18, 60)
        Me.Label_TP1_5.Name = "Label_TP1_5"
        Me.Label_TP1_5.Size = New System.Drawing.Size(50, 16)
        Me.Label_TP1_5.TabIndex = 2
        Me.Label_TP1_5.Text = "Monitor"
        '
        'Label_TP1_1
        '
        Me.Label_TP1_1.AutoSize = true
        Me.Label_TP1_1.Location = New System.Drawing.Point(18, 20)
        Me.Label_TP1_1.Name = "Label_TP1_1"
        Me.Label_TP1_1.Size = New System.Drawing.Size(97, 16)
        Me.Label_TP1_1.TabIndex = 0
        Me.Label_TP1_1.Text = "Favorites Name"
        '
        'GroupBox_TP1_1
        '
        Me.GroupBox_TP1_1.Controls.Add(Me.CheckBox_TP1_11)
        Me.GroupBox_TP1_1.Controls.Add(Me.CheckBox_TP1_10)
        Me.GroupBox_TP1_1.Controls.Add(Me.CheckBox_TP1_9)
        Me.GroupBox_TP1_1.Controls.Add(Me.CheckBox_TP1_8)
        Me.GroupBox_TP1_1.Controls.Add(Me.CheckBox_TP1_7)
        Me.GroupBox_TP1_1.Controls.Add(Me.CheckBox_TP1_6)
        Me.GroupBox_TP1_1.Controls.Add(Me.CheckBox_TP1_5)
        Me.GroupBox_TP1_1.Controls.Add(Me.CheckBox_TP1_4)
        Me.GroupBox_TP1_1.Controls.Add(Me.CheckBox_TP1_3)
        Me.GroupBox_TP1_1.Controls.Add(Me.CheckBox_TP1_2)
        Me.GroupBox_TP1_1.Location = New System.Drawing.Point(317, 60)
        Me.GroupBox_TP1_1.Name = "GroupBox_TP1_1"
        Me.GroupBox_TP1_1.Size = New System.Drawing.Size(225, 290)
        Me.GroupBox_TP1_1.TabIndex = 12
        Me.GroupBox_TP1_1.TabStop = false
        Me.GroupBox_TP1_1.Text = "Startup Configuration Keys"
        '
        'CheckBox_TP1_11
        '
        Me.CheckBox_TP1_11.AutoSize = true
        Me.CheckBox_TP1_11.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP1_11.Location = New System.Drawing.Point(11, 242)
        Me.CheckBox_TP1_11.Name = "CheckBox_TP1_11"
        Me.CheckBox_TP1_11.Size = New System.Drawing.Size(100, 20)
        Me.CheckBox_TP1_11.TabIndex = 21
        Me.CheckBox_TP1_11.Text = "Config Key 9"
        Me.CheckBox_TP1_11.UseVisualStyleBackColor = false
        '
        'CheckBox_TP1_10
        '
        Me.CheckBox_TP1_10.AutoSize = true
        Me.CheckBox_TP1_10.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP1_10.Location = New System.Drawing.Point(10, 218)
        Me.CheckBox_TP1_10.Name = "CheckBox_TP1_10"
        Me.CheckBox_TP1_10.Size = New System.Drawing.Size(100, 20)
        Me.CheckBox_TP1_10.TabIndex = 20
        Me.CheckBox_TP1_10.Text = "Config Key 8"
        Me.CheckBox_TP1_10.UseVisualStyleBackColor = false
        '
        'CheckBox_TP1_9
        '
        Me.CheckBox_TP1_9.AutoSize = true
        Me.CheckBox_TP1_9.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP1_9.Location = New System.Drawing.Point(10, 194)
        Me.CheckBox_TP1_9.Name = "CheckBox_TP1_9"
        Me.CheckBox_TP1_9.Size = New System.Drawing.Size(100, 20)
        Me.CheckBox_TP1_9.TabIndex = 19
        Me.CheckBox_TP1_9.Text = "Config Key 7"
        Me.CheckBox_TP1_9.UseVisualStyleBackColor = false
        '
        'CheckBox_TP1_8
        '
        Me.CheckBox_TP1_8.AutoSize = true
        Me.CheckBox_TP1_8.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP1_8.Location = New System.Drawing.Point(10, 170)
        Me.CheckBox_TP1_8.Name = "CheckBox_TP1_8"
        Me.CheckBox_TP1_8.Size = New System.Drawing.Size(100, 20)
        Me.CheckBox_TP1_8.TabIndex = 18
        Me.CheckBox_TP1_8.Text = "Config Key 6"
        Me.CheckBox_TP1_8.UseVisualStyleBackColor = false
        '
        'CheckBox_TP1_7
        '
        Me.CheckBox_TP1_7.AutoSize = true
        Me.CheckBox_TP1_7.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP1_7.Location = New System.Drawing.Point(10, 146)
        Me.CheckBox_TP1_7.Name = "CheckBox_TP1_7"
        Me.CheckBox_TP1_7.Size = New System.Drawing.Size(100, 20)
        Me.CheckBox_TP1_7.TabIndex = 17
        Me.CheckBox_TP1_7.Text = "Config Key 5"
        Me.CheckBox_TP1_7.UseVisualStyleBackColor = false
        '
        'CheckBox_TP1_6
        '
        Me.CheckBox_TP1_6.AutoSize = true
        Me.CheckBox_TP1_6.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP1_6.Location = New System.Drawing.Point(10, 122)
        Me.CheckBox_TP1_6.Name = "CheckBox_TP1_6"
        Me.CheckBox_TP1_6.Size = New System.Drawing.Size(100, 20)
        Me.CheckBox_TP1_6.TabIndex = 16
        Me.CheckBox_TP1_6.Text = "Config Key 4"
        Me.CheckBox_TP1_6.UseVisualStyleBackColor = false
        '
        'CheckBox_TP1_5
        '
        Me.CheckBox_TP1_5.AutoSize = true
        Me.CheckBox_TP1_5.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP1_5.Location = New System.Drawing.Point(10, 98)
        Me.CheckBox_TP1_5.Name = "CheckBox_TP1_5"
        Me.CheckBox_TP1_5.Size = New System.Drawing.Size(100, 20)
        Me.CheckBox_TP1_5.TabIndex = 15
        Me.CheckBox_TP1_5.Text = "Config Key 3"
        Me.CheckBox_TP1_5.UseVisualStyleBackColor = false
        '
        'CheckBox_TP1_4
        '
        Me.CheckBox_TP1_4.AutoSize = true
        Me.CheckBox_TP1_4.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP1_4.Location = New System.Drawing.Point(10, 74)
        Me.CheckBox_TP1_4.Name = "CheckBox_TP1_4"
        Me.CheckBox_TP1_4.Size = New System.Drawing.Size(100, 20)
        Me.CheckBox_TP1_4.TabIndex = 14
        Me.CheckBox_TP1_4.Text = "Config Key 2"
        Me.CheckBox_TP1_4.UseVisualStyleBackColor = false
        '
        'CheckBox_TP1_3
        '
        Me.CheckBox_TP1_3.AutoSize = true
        Me.CheckBox_TP1_3.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP1_3.Location = New System.Drawing.Point(10, 50)
        Me.CheckBox_TP1_3.Name = "CheckBox_TP1_3"
        Me.CheckBox_TP1_3.Size = New System.Drawing.Size(100, 20)
        Me.CheckBox_TP1_3.TabIndex = 13
        Me.CheckBox_TP1_3.Text = "Config Key 1"
        Me.CheckBox_TP1_3.UseVisualStyleBackColor = false
        '
        'CheckBox_TP1_2
        '
        Me.CheckBox_TP1_2.AutoSize = true
        Me.CheckBox_TP1_2.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP1_2.Location = New System.Drawing.Point(10, 26)
        Me.CheckBox_TP1_2.Name = "CheckBox_TP1_2"
        Me.CheckBox_TP1_2.Size = New System.Drawing.Size(100, 20)
        Me.CheckBox_TP1_2.TabIndex = 12
        Me.CheckBox_TP1_2.Text = "Config Key 0"
        Me.CheckBox_TP1_2.UseVisualStyleBackColor = false
        '
        'CheckBox_TP1_1
        '
        Me.CheckBox_TP1_1.Location = New System.Drawing.Point(124, 100)
        Me.CheckBox_TP1_1.Name = "CheckBox_TP1_1"
        Me.CheckBox_TP1_1.Size = New System.Drawing.Size(94, 15)
        Me.CheckBox_TP1_1.TabIndex = 5
        Me.CheckBox_TP1_1.UseVisualStyleBackColor = true
        '
        'ComboBox_TP1_2
        '
        Me.ComboBox_TP1_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_TP1_2.FormattingEnabled = true
        Me.ComboBox_TP1_2.Location = New System.Drawing.Point(124, 177)
        Me.ComboBox_TP1_2.Name = "ComboBox_TP1_2"
        Me.ComboBox_TP1_2.Size = New System.Drawing.Size(95, 24)
        Me.ComboBox_TP1_2.TabIndex = 9
        '
        'Label_TP1_4
        '
        Me.Label_TP1_4.AutoSize = true
        Me.Label_TP1_4.Location = New System.Drawing.Point(18, 180)
        Me.Label_TP1_4.Name = "Label_TP1_4"
        Me.Label_TP1_4.Size = New System.Drawing.Size(95, 16)
        Me.Label_TP1_4.TabIndex = 8
        Me.Label_TP1_4.Text = "FL Number Tag"
        '
        'ComboBox_TP1_1
        '
        Me.ComboBox_TP1_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_TP1_1.FormattingEnabled = true
        Me.ComboBox_TP1_1.Location = New System.Drawing.Point(124, 136)
        Me.ComboBox_TP1_1.Name = "ComboBox_TP1_1"
        Me.ComboBox_TP1_1.Size = New System.Drawing.Size(95, 24)
        Me.ComboBox_TP1_1.TabIndex = 7
        '
        'Label_TP1_3
        '
        Me.Label_TP1_3.AutoSize = true
        Me.Label_TP1_3.Location = New System.Drawing.Point(18, 140)
        Me.Label_TP1_3.Name = "Label_TP1_3"
        Me.Label_TP1_3.Size = New System.Drawing.Size(87, 16)
        Me.Label_TP1_3.TabIndex = 6
        Me.Label_TP1_3.Text = "FL Quick Key"
        '
        'Label_TP1_2
        '
        Me.Label_TP1_2.AutoSize = true
        Me.Label_TP1_2.Location = New System.Drawing.Point(18, 100)
        Me.Label_TP1_2.Name = "Label_TP1_2"
        Me.Label_TP1_2.Size = New System.Drawing.Size(101, 16)
        Me.Label_TP1_2.TabIndex = 4
        Me.Label_TP1_2.Text = "Location Control"
        '
        'TextBox_TP1_1
        '
        Me.TextBox_TP1_1.Location = New System.Drawing.Point(124, 18)
        Me.TextBox_TP1_1.MaxLength = 0
        Me.TextBox_TP1_1.Name = "TextBox_TP1_1"
        Me.TextBox_TP1_1.Size = New System.Drawing.Size(420, 22)
        Me.TextBox_TP1_1.TabIndex = 1
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox_TP3_2)
        Me.TabPage3.Controls.Add(Me.GroupBox_TP3_1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(786, 585)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "System Quick Keys Status"
        '
        'GroupBox_TP3_2
        '
        Me.GroupBox_TP3_2.Controls.Add(Me.ListBox_TP3_1)
        Me.GroupBox_TP3_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GroupBox_TP3_2.Location = New System.Drawing.Point(0, 285)
        Me.GroupBox_TP3_2.Name = "GroupBox_TP3_2"
        Me.GroupBox_TP3_2.Size = New System.Drawing.Size(786, 300)
        Me.GroupBox_TP3_2.TabIndex = 101
        Me.GroupBox_TP3_2.TabStop = false
        Me.GroupBox_TP3_2.Text = "System Assigned To Quick Key:"
        '
        'ListBox_TP3_1
        '
        Me.ListBox_TP3_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListBox_TP3_1.FormattingEnabled = true
        Me.ListBox_TP3_1.ItemHeight = 16
        Me.ListBox_TP3_1.Location = New System.Drawing.Point(3, 18)
        Me.ListBox_TP3_1.Name = "ListBox_TP3_1"
        Me.ListBox_TP3_1.Size = New System.Drawing.Size(780, 279)
        Me.ListBox_TP3_1.TabIndex = 0
        '
        'GroupBox_TP3_1
        '
        Me.GroupBox_TP3_1.Controls.Add(Me.Label_TP3_1)
        Me.GroupBox_TP3_1.Controls.Add(Me.Button_TP3_2)
        Me.GroupBox_TP3_1.Controls.Add(Me.Button_TP3_3)
        Me.GroupBox_TP3_1.Controls.Add(Me.Button_TP3_1)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_00)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_99)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_01)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_98)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_02)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_97)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_03)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_96)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_04)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_95)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_05)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_94)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_06)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_93)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_07)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_92)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_08)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_91)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_09)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_90)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_10)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_89)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_11)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_88)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_12)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_87)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_13)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_86)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_14)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_85)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_15)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_84)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_16)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_83)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_17)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_82)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_18)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_81)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_19)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_80)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_20)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_79)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_21)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_78)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_22)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_77)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_23)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_76)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_24)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_75)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_25)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_74)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_26)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_73)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_27)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_72)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_28)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_71)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_29)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_70)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_30)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_69)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_31)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_68)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_32)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_67)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_33)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_66)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_34)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_65)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_35)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_64)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_36)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_63)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_37)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_62)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_38)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_61)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_39)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_60)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_40)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_59)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_41)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_58)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_42)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_57)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_43)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_56)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_44)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_55)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_45)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_54)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_46)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_53)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_47)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_52)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_48)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_51)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_49)
        Me.GroupBox_TP3_1.Controls.Add(Me.CheckBox_TP3_50)
        Me.GroupBox_TP3_1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox_TP3_1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox_TP3_1.Name = "GroupBox_TP3_1"
        Me.GroupBox_TP3_1.Size = New System.Drawing.Size(786, 285)
        Me.GroupBox_TP3_1.TabIndex = 100
        Me.GroupBox_TP3_1.TabStop = false
        Me.GroupBox_TP3_1.Text = "System Quick Keys Status In Favorites List"
        '
        'Label_TP3_1
        '
        Me.Label_TP3_1.AutoSize = true
        Me.Label_TP3_1.ForeColor = System.Drawing.Color.Blue
        Me.Label_TP3_1.Location = New System.Drawing.Point(486, 240)
        Me.Label_TP3_1.Name = "Label_TP3_1"
        Me.Label_TP3_1.Size = New System.Drawing.Size(0, 16)
        Me.Label_TP3_1.TabIndex = 105
        '
        'Button_TP3_2
        '
        Me.Button_TP3_2.BackColor = System.Drawing.SystemColors.Control
        Me.Button_TP3_2.Location = New System.Drawing.Point(486, 155)
        Me.Button_TP3_2.Name = "Button_TP3_2"
        Me.Button_TP3_2.Size = New System.Drawing.Size(151, 26)
        Me.Button_TP3_2.TabIndex = 103
        Me.Button_TP3_2.Text = "Check All"
        Me.Button_TP3_2.UseVisualStyleBackColor = true
        '
        'Button_TP3_3
        '
        Me.Button_TP3_3.BackColor = System.Drawing.SystemColors.Control
        Me.Button_TP3_3.Location = New System.Drawing.Point(486, 191)
        Me.Button_TP3_3.Name = "Button_TP3_3"
        Me.Button_TP3_3.Size = New System.Drawing.Size(151, 26)
        Me.Button_TP3_3.TabIndex = 104
        Me.Button_TP3_3.Text = "Uncheck All"
        Me.Button_TP3_3.UseVisualStyleBackColor = true
        '
        'Button_TP3_1
        '
        Me.Button_TP3_1.BackColor = System.Drawing.SystemColors.Control
        Me.Button_TP3_1.Location = New System.Drawing.Point(486, 76)
        Me.Button_TP3_1.Name = "Button_TP3_1"
        Me.Button_TP3_1.Size = New System.Drawing.Size(151, 67)
        Me.Button_TP3_1.TabIndex = 102
        Me.Button_TP3_1.Text = "Check All"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"Assigned"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"System Quick Keys"
        Me.Button_TP3_1.UseVisualStyleBackColor = true
        '
        'CheckBox_TP3_00
        '
        Me.CheckBox_TP3_00.AutoSize = true
        Me.CheckBox_TP3_00.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_00.Location = New System.Drawing.Point(12, 26)
        Me.CheckBox_TP3_00.Name = "CheckBox_TP3_00"
        Me.CheckBox_TP3_00.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_00.TabIndex = 0
        Me.CheckBox_TP3_00.Text = "00"
        Me.CheckBox_TP3_00.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_99
        '
        Me.CheckBox_TP3_99.AutoSize = true
        Me.CheckBox_TP3_99.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_99.Location = New System.Drawing.Point(426, 251)
        Me.CheckBox_TP3_99.Name = "CheckBox_TP3_99"
        Me.CheckBox_TP3_99.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_99.TabIndex = 99
        Me.CheckBox_TP3_99.Text = "99"
        Me.CheckBox_TP3_99.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_01
        '
        Me.CheckBox_TP3_01.AutoSize = true
        Me.CheckBox_TP3_01.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_01.Location = New System.Drawing.Point(58, 26)
        Me.CheckBox_TP3_01.Name = "CheckBox_TP3_01"
        Me.CheckBox_TP3_01.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_01.TabIndex = 1
        Me.CheckBox_TP3_01.Text = "01"
        Me.CheckBox_TP3_01.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_98
        '
        Me.CheckBox_TP3_98.AutoSize = true
        Me.CheckBox_TP3_98.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_98.Location = New System.Drawing.Point(380, 251)
        Me.CheckBox_TP3_98.Name = "CheckBox_TP3_98"
        Me.CheckBox_TP3_98.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_98.TabIndex = 98
        Me.CheckBox_TP3_98.Text = "98"
        Me.CheckBox_TP3_98.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_02
        '
        Me.CheckBox_TP3_02.AutoSize = true
        Me.CheckBox_TP3_02.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_02.Location = New System.Drawing.Point(104, 26)
        Me.CheckBox_TP3_02.Name = "CheckBox_TP3_02"
        Me.CheckBox_TP3_02.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_02.TabIndex = 2
        Me.CheckBox_TP3_02.Text = "02"
        Me.CheckBox_TP3_02.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_97
        '
        Me.CheckBox_TP3_97.AutoSize = true
        Me.CheckBox_TP3_97.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_97.Location = New System.Drawing.Point(334, 251)
        Me.CheckBox_TP3_97.Name = "CheckBox_TP3_97"
        Me.CheckBox_TP3_97.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_97.TabIndex = 97
        Me.CheckBox_TP3_97.Text = "97"
        Me.CheckBox_TP3_97.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_03
        '
        Me.CheckBox_TP3_03.AutoSize = true
        Me.CheckBox_TP3_03.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_03.Location = New System.Drawing.Point(150, 26)
        Me.CheckBox_TP3_03.Name = "CheckBox_TP3_03"
        Me.CheckBox_TP3_03.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_03.TabIndex = 3
        Me.CheckBox_TP3_03.Text = "03"
        Me.CheckBox_TP3_03.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_96
        '
        Me.CheckBox_TP3_96.AutoSize = true
        Me.CheckBox_TP3_96.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_96.Location = New System.Drawing.Point(288, 251)
        Me.CheckBox_TP3_96.Name = "CheckBox_TP3_96"
        Me.CheckBox_TP3_96.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_96.TabIndex = 96
        Me.CheckBox_TP3_96.Text = "96"
        Me.CheckBox_TP3_96.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_04
        '
        Me.CheckBox_TP3_04.AutoSize = true
        Me.CheckBox_TP3_04.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_04.Location = New System.Drawing.Point(196, 26)
        Me.CheckBox_TP3_04.Name = "CheckBox_TP3_04"
        Me.CheckBox_TP3_04.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_04.TabIndex = 4
        Me.CheckBox_TP3_04.Text = "04"
        Me.CheckBox_TP3_04.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_95
        '
        Me.CheckBox_TP3_95.AutoSize = true
        Me.CheckBox_TP3_95.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_95.Location = New System.Drawing.Point(242, 251)
        Me.CheckBox_TP3_95.Name = "CheckBox_TP3_95"
        Me.CheckBox_TP3_95.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_95.TabIndex = 95
        Me.CheckBox_TP3_95.Text = "95"
        Me.CheckBox_TP3_95.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_05
        '
        Me.CheckBox_TP3_05.AutoSize = true
        Me.CheckBox_TP3_05.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_05.Location = New System.Drawing.Point(242, 26)
        Me.CheckBox_TP3_05.Name = "CheckBox_TP3_05"
        Me.CheckBox_TP3_05.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_05.TabIndex = 5
        Me.CheckBox_TP3_05.Text = "05"
        Me.CheckBox_TP3_05.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_94
        '
        Me.CheckBox_TP3_94.AutoSize = true
        Me.CheckBox_TP3_94.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_94.Location = New System.Drawing.Point(196, 251)
        Me.CheckBox_TP3_94.Name = "CheckBox_TP3_94"
        Me.CheckBox_TP3_94.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_94.TabIndex = 94
        Me.CheckBox_TP3_94.Text = "94"
        Me.CheckBox_TP3_94.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_06
        '
        Me.CheckBox_TP3_06.AutoSize = true
        Me.CheckBox_TP3_06.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_06.Location = New System.Drawing.Point(288, 26)
        Me.CheckBox_TP3_06.Name = "CheckBox_TP3_06"
        Me.CheckBox_TP3_06.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_06.TabIndex = 6
        Me.CheckBox_TP3_06.Text = "06"
        Me.CheckBox_TP3_06.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_93
        '
        Me.CheckBox_TP3_93.AutoSize = true
        Me.CheckBox_TP3_93.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_93.Location = New System.Drawing.Point(150, 251)
        Me.CheckBox_TP3_93.Name = "CheckBox_TP3_93"
        Me.CheckBox_TP3_93.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_93.TabIndex = 93
        Me.CheckBox_TP3_93.Text = "93"
        Me.CheckBox_TP3_93.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_07
        '
        Me.CheckBox_TP3_07.AutoSize = true
        Me.CheckBox_TP3_07.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_07.Location = New System.Drawing.Point(334, 26)
        Me.CheckBox_TP3_07.Name = "CheckBox_TP3_07"
        Me.CheckBox_TP3_07.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_07.TabIndex = 7
        Me.CheckBox_TP3_07.Text = "07"
        Me.CheckBox_TP3_07.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_92
        '
        Me.CheckBox_TP3_92.AutoSize = true
        Me.CheckBox_TP3_92.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_92.Location = New System.Drawing.Point(104, 251)
        Me.CheckBox_TP3_92.Name = "CheckBox_TP3_92"
        Me.CheckBox_TP3_92.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_92.TabIndex = 92
        Me.CheckBox_TP3_92.Text = "92"
        Me.CheckBox_TP3_92.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_08
        '
        Me.CheckBox_TP3_08.AutoSize = true
        Me.CheckBox_TP3_08.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_08.Location = New System.Drawing.Point(380, 26)
        Me.CheckBox_TP3_08.Name = "CheckBox_TP3_08"
        Me.CheckBox_TP3_08.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_08.TabIndex = 8
        Me.CheckBox_TP3_08.Text = "08"
        Me.CheckBox_TP3_08.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_91
        '
        Me.CheckBox_TP3_91.AutoSize = true
        Me.CheckBox_TP3_91.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_91.Location = New System.Drawing.Point(58, 251)
        Me.CheckBox_TP3_91.Name = "CheckBox_TP3_91"
        Me.CheckBox_TP3_91.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_91.TabIndex = 91
        Me.CheckBox_TP3_91.Text = "91"
        Me.CheckBox_TP3_91.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_09
        '
        Me.CheckBox_TP3_09.AutoSize = true
        Me.CheckBox_TP3_09.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_09.Location = New System.Drawing.Point(426, 26)
        Me.CheckBox_TP3_09.Name = "CheckBox_TP3_09"
        Me.CheckBox_TP3_09.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_09.TabIndex = 9
        Me.CheckBox_TP3_09.Text = "09"
        Me.CheckBox_TP3_09.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_90
        '
        Me.CheckBox_TP3_90.AutoSize = true
        Me.CheckBox_TP3_90.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_90.Location = New System.Drawing.Point(12, 251)
        Me.CheckBox_TP3_90.Name = "CheckBox_TP3_90"
        Me.CheckBox_TP3_90.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_90.TabIndex = 90
        Me.CheckBox_TP3_90.Text = "90"
        Me.CheckBox_TP3_90.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_10
        '
        Me.CheckBox_TP3_10.AutoSize = true
        Me.CheckBox_TP3_10.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_10.Location = New System.Drawing.Point(12, 51)
        Me.CheckBox_TP3_10.Name = "CheckBox_TP3_10"
        Me.CheckBox_TP3_10.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_10.TabIndex = 10
        Me.CheckBox_TP3_10.Text = "10"
        Me.CheckBox_TP3_10.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_89
        '
        Me.CheckBox_TP3_89.AutoSize = true
        Me.CheckBox_TP3_89.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_89.Location = New System.Drawing.Point(426, 226)
        Me.CheckBox_TP3_89.Name = "CheckBox_TP3_89"
        Me.CheckBox_TP3_89.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_89.TabIndex = 89
        Me.CheckBox_TP3_89.Text = "89"
        Me.CheckBox_TP3_89.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_11
        '
        Me.CheckBox_TP3_11.AutoSize = true
        Me.CheckBox_TP3_11.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_11.Location = New System.Drawing.Point(58, 51)
        Me.CheckBox_TP3_11.Name = "CheckBox_TP3_11"
        Me.CheckBox_TP3_11.Size = New System.Drawing.Size(39, 20)
        Me.CheckBox_TP3_11.TabIndex = 11
        Me.CheckBox_TP3_11.Text = "11"
        Me.CheckBox_TP3_11.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_88
        '
        Me.CheckBox_TP3_88.AutoSize = true
        Me.CheckBox_TP3_88.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_88.Location = New System.Drawing.Point(380, 226)
        Me.CheckBox_TP3_88.Name = "CheckBox_TP3_88"
        Me.CheckBox_TP3_88.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_88.TabIndex = 88
        Me.CheckBox_TP3_88.Text = "88"
        Me.CheckBox_TP3_88.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_12
        '
        Me.CheckBox_TP3_12.AutoSize = true
        Me.CheckBox_TP3_12.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_12.Location = New System.Drawing.Point(104, 51)
        Me.CheckBox_TP3_12.Name = "CheckBox_TP3_12"
        Me.CheckBox_TP3_12.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_12.TabIndex = 12
        Me.CheckBox_TP3_12.Text = "12"
        Me.CheckBox_TP3_12.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_87
        '
        Me.CheckBox_TP3_87.AutoSize = true
        Me.CheckBox_TP3_87.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_87.Location = New System.Drawing.Point(334, 226)
        Me.CheckBox_TP3_87.Name = "CheckBox_TP3_87"
        Me.CheckBox_TP3_87.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_87.TabIndex = 87
        Me.CheckBox_TP3_87.Text = "87"
        Me.CheckBox_TP3_87.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_13
        '
        Me.CheckBox_TP3_13.AutoSize = true
        Me.CheckBox_TP3_13.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_13.Location = New System.Drawing.Point(150, 51)
        Me.CheckBox_TP3_13.Name = "CheckBox_TP3_13"
        Me.CheckBox_TP3_13.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_13.TabIndex = 13
        Me.CheckBox_TP3_13.Text = "13"
        Me.CheckBox_TP3_13.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_86
        '
        Me.CheckBox_TP3_86.AutoSize = true
        Me.CheckBox_TP3_86.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_86.Location = New System.Drawing.Point(288, 226)
        Me.CheckBox_TP3_86.Name = "CheckBox_TP3_86"
        Me.CheckBox_TP3_86.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_86.TabIndex = 86
        Me.CheckBox_TP3_86.Text = "86"
        Me.CheckBox_TP3_86.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_14
        '
        Me.CheckBox_TP3_14.AutoSize = true
        Me.CheckBox_TP3_14.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_14.Location = New System.Drawing.Point(196, 51)
        Me.CheckBox_TP3_14.Name = "CheckBox_TP3_14"
        Me.CheckBox_TP3_14.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_14.TabIndex = 14
        Me.CheckBox_TP3_14.Text = "14"
        Me.CheckBox_TP3_14.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_85
        '
        Me.CheckBox_TP3_85.AutoSize = true
        Me.CheckBox_TP3_85.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_85.Location = New System.Drawing.Point(242, 226)
        Me.CheckBox_TP3_85.Name = "CheckBox_TP3_85"
        Me.CheckBox_TP3_85.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_85.TabIndex = 85
        Me.CheckBox_TP3_85.Text = "85"
        Me.CheckBox_TP3_85.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_15
        '
        Me.CheckBox_TP3_15.AutoSize = true
        Me.CheckBox_TP3_15.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_15.Location = New System.Drawing.Point(242, 51)
        Me.CheckBox_TP3_15.Name = "CheckBox_TP3_15"
        Me.CheckBox_TP3_15.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_15.TabIndex = 15
        Me.CheckBox_TP3_15.Text = "15"
        Me.CheckBox_TP3_15.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_84
        '
        Me.CheckBox_TP3_84.AutoSize = true
        Me.CheckBox_TP3_84.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_84.Location = New System.Drawing.Point(196, 226)
        Me.CheckBox_TP3_84.Name = "CheckBox_TP3_84"
        Me.CheckBox_TP3_84.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_84.TabIndex = 84
        Me.CheckBox_TP3_84.Text = "84"
        Me.CheckBox_TP3_84.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_16
        '
        Me.CheckBox_TP3_16.AutoSize = true
        Me.CheckBox_TP3_16.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_16.Location = New System.Drawing.Point(288, 51)
        Me.CheckBox_TP3_16.Name = "CheckBox_TP3_16"
        Me.CheckBox_TP3_16.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_16.TabIndex = 16
        Me.CheckBox_TP3_16.Text = "16"
        Me.CheckBox_TP3_16.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_83
        '
        Me.CheckBox_TP3_83.AutoSize = true
        Me.CheckBox_TP3_83.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_83.Location = New System.Drawing.Point(150, 226)
        Me.CheckBox_TP3_83.Name = "CheckBox_TP3_83"
        Me.CheckBox_TP3_83.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_83.TabIndex = 83
        Me.CheckBox_TP3_83.Text = "83"
        Me.CheckBox_TP3_83.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_17
        '
        Me.CheckBox_TP3_17.AutoSize = true
        Me.CheckBox_TP3_17.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_17.Location = New System.Drawing.Point(334, 51)
        Me.CheckBox_TP3_17.Name = "CheckBox_TP3_17"
        Me.CheckBox_TP3_17.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_17.TabIndex = 17
        Me.CheckBox_TP3_17.Text = "17"
        Me.CheckBox_TP3_17.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_82
        '
        Me.CheckBox_TP3_82.AutoSize = true
        Me.CheckBox_TP3_82.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_82.Location = New System.Drawing.Point(104, 226)
        Me.CheckBox_TP3_82.Name = "CheckBox_TP3_82"
        Me.CheckBox_TP3_82.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_82.TabIndex = 82
        Me.CheckBox_TP3_82.Text = "82"
        Me.CheckBox_TP3_82.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_18
        '
        Me.CheckBox_TP3_18.AutoSize = true
        Me.CheckBox_TP3_18.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_18.Location = New System.Drawing.Point(380, 51)
        Me.CheckBox_TP3_18.Name = "CheckBox_TP3_18"
        Me.CheckBox_TP3_18.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_18.TabIndex = 18
        Me.CheckBox_TP3_18.Text = "18"
        Me.CheckBox_TP3_18.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_81
        '
        Me.CheckBox_TP3_81.AutoSize = true
        Me.CheckBox_TP3_81.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_81.Location = New System.Drawing.Point(58, 226)
        Me.CheckBox_TP3_81.Name = "CheckBox_TP3_81"
        Me.CheckBox_TP3_81.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_81.TabIndex = 81
        Me.CheckBox_TP3_81.Text = "81"
        Me.CheckBox_TP3_81.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_19
        '
        Me.CheckBox_TP3_19.AutoSize = true
        Me.CheckBox_TP3_19.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_19.Location = New System.Drawing.Point(426, 51)
        Me.CheckBox_TP3_19.Name = "CheckBox_TP3_19"
        Me.CheckBox_TP3_19.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_19.TabIndex = 19
        Me.CheckBox_TP3_19.Text = "19"
        Me.CheckBox_TP3_19.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_80
        '
        Me.CheckBox_TP3_80.AutoSize = true
        Me.CheckBox_TP3_80.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_80.Location = New System.Drawing.Point(12, 226)
        Me.CheckBox_TP3_80.Name = "CheckBox_TP3_80"
        Me.CheckBox_TP3_80.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_80.TabIndex = 80
        Me.CheckBox_TP3_80.Text = "80"
        Me.CheckBox_TP3_80.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_20
        '
        Me.CheckBox_TP3_20.AutoSize = true
        Me.CheckBox_TP3_20.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_20.Location = New System.Drawing.Point(12, 76)
        Me.CheckBox_TP3_20.Name = "CheckBox_TP3_20"
        Me.CheckBox_TP3_20.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_20.TabIndex = 20
        Me.CheckBox_TP3_20.Text = "20"
        Me.CheckBox_TP3_20.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_79
        '
        Me.CheckBox_TP3_79.AutoSize = true
        Me.CheckBox_TP3_79.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_79.Location = New System.Drawing.Point(426, 201)
        Me.CheckBox_TP3_79.Name = "CheckBox_TP3_79"
        Me.CheckBox_TP3_79.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_79.TabIndex = 79
        Me.CheckBox_TP3_79.Text = "79"
        Me.CheckBox_TP3_79.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_21
        '
        Me.CheckBox_TP3_21.AutoSize = true
        Me.CheckBox_TP3_21.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_21.Location = New System.Drawing.Point(58, 76)
        Me.CheckBox_TP3_21.Name = "CheckBox_TP3_21"
        Me.CheckBox_TP3_21.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_21.TabIndex = 21
        Me.CheckBox_TP3_21.Text = "21"
        Me.CheckBox_TP3_21.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_78
        '
        Me.CheckBox_TP3_78.AutoSize = true
        Me.CheckBox_TP3_78.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_78.Location = New System.Drawing.Point(380, 201)
        Me.CheckBox_TP3_78.Name = "CheckBox_TP3_78"
        Me.CheckBox_TP3_78.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_78.TabIndex = 78
        Me.CheckBox_TP3_78.Text = "78"
        Me.CheckBox_TP3_78.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_22
        '
        Me.CheckBox_TP3_22.AutoSize = true
        Me.CheckBox_TP3_22.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_22.Location = New System.Drawing.Point(104, 76)
        Me.CheckBox_TP3_22.Name = "CheckBox_TP3_22"
        Me.CheckBox_TP3_22.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_22.TabIndex = 22
        Me.CheckBox_TP3_22.Text = "22"
        Me.CheckBox_TP3_22.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_77
        '
        Me.CheckBox_TP3_77.AutoSize = true
        Me.CheckBox_TP3_77.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_77.Location = New System.Drawing.Point(334, 201)
        Me.CheckBox_TP3_77.Name = "CheckBox_TP3_77"
        Me.CheckBox_TP3_77.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_77.TabIndex = 77
        Me.CheckBox_TP3_77.Text = "77"
        Me.CheckBox_TP3_77.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_23
        '
        Me.CheckBox_TP3_23.AutoSize = true
        Me.CheckBox_TP3_23.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_23.Location = New System.Drawing.Point(150, 76)
        Me.CheckBox_TP3_23.Name = "CheckBox_TP3_23"
        Me.CheckBox_TP3_23.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_23.TabIndex = 23
        Me.CheckBox_TP3_23.Text = "23"
        Me.CheckBox_TP3_23.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_76
        '
        Me.CheckBox_TP3_76.AutoSize = true
        Me.CheckBox_TP3_76.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_76.Location = New System.Drawing.Point(288, 201)
        Me.CheckBox_TP3_76.Name = "CheckBox_TP3_76"
        Me.CheckBox_TP3_76.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_76.TabIndex = 76
        Me.CheckBox_TP3_76.Text = "76"
        Me.CheckBox_TP3_76.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_24
        '
        Me.CheckBox_TP3_24.AutoSize = true
        Me.CheckBox_TP3_24.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_24.Location = New System.Drawing.Point(196, 76)
        Me.CheckBox_TP3_24.Name = "CheckBox_TP3_24"
        Me.CheckBox_TP3_24.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_24.TabIndex = 24
        Me.CheckBox_TP3_24.Text = "24"
        Me.CheckBox_TP3_24.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_75
        '
        Me.CheckBox_TP3_75.AutoSize = true
        Me.CheckBox_TP3_75.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_75.Location = New System.Drawing.Point(242, 201)
        Me.CheckBox_TP3_75.Name = "CheckBox_TP3_75"
        Me.CheckBox_TP3_75.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_75.TabIndex = 75
        Me.CheckBox_TP3_75.Text = "75"
        Me.CheckBox_TP3_75.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_25
        '
        Me.CheckBox_TP3_25.AutoSize = true
        Me.CheckBox_TP3_25.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_25.Location = New System.Drawing.Point(242, 76)
        Me.CheckBox_TP3_25.Name = "CheckBox_TP3_25"
        Me.CheckBox_TP3_25.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_25.TabIndex = 25
        Me.CheckBox_TP3_25.Text = "25"
        Me.CheckBox_TP3_25.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_74
        '
        Me.CheckBox_TP3_74.AutoSize = true
        Me.CheckBox_TP3_74.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_74.Location = New System.Drawing.Point(196, 201)
        Me.CheckBox_TP3_74.Name = "CheckBox_TP3_74"
        Me.CheckBox_TP3_74.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_74.TabIndex = 74
        Me.CheckBox_TP3_74.Text = "74"
        Me.CheckBox_TP3_74.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_26
        '
        Me.CheckBox_TP3_26.AutoSize = true
        Me.CheckBox_TP3_26.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_26.Location = New System.Drawing.Point(288, 76)
        Me.CheckBox_TP3_26.Name = "CheckBox_TP3_26"
        Me.CheckBox_TP3_26.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_26.TabIndex = 26
        Me.CheckBox_TP3_26.Text = "26"
        Me.CheckBox_TP3_26.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_73
        '
        Me.CheckBox_TP3_73.AutoSize = true
        Me.CheckBox_TP3_73.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_73.Location = New System.Drawing.Point(150, 201)
        Me.CheckBox_TP3_73.Name = "CheckBox_TP3_73"
        Me.CheckBox_TP3_73.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_73.TabIndex = 73
        Me.CheckBox_TP3_73.Text = "73"
        Me.CheckBox_TP3_73.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_27
        '
        Me.CheckBox_TP3_27.AutoSize = true
        Me.CheckBox_TP3_27.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_27.Location = New System.Drawing.Point(334, 76)
        Me.CheckBox_TP3_27.Name = "CheckBox_TP3_27"
        Me.CheckBox_TP3_27.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_27.TabIndex = 27
        Me.CheckBox_TP3_27.Text = "27"
        Me.CheckBox_TP3_27.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_72
        '
        Me.CheckBox_TP3_72.AutoSize = true
        Me.CheckBox_TP3_72.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_72.Location = New System.Drawing.Point(104, 201)
        Me.CheckBox_TP3_72.Name = "CheckBox_TP3_72"
        Me.CheckBox_TP3_72.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_72.TabIndex = 72
        Me.CheckBox_TP3_72.Text = "72"
        Me.CheckBox_TP3_72.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_28
        '
        Me.CheckBox_TP3_28.AutoSize = true
        Me.CheckBox_TP3_28.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_28.Location = New System.Drawing.Point(380, 76)
        Me.CheckBox_TP3_28.Name = "CheckBox_TP3_28"
        Me.CheckBox_TP3_28.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_28.TabIndex = 28
        Me.CheckBox_TP3_28.Text = "28"
        Me.CheckBox_TP3_28.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_71
        '
        Me.CheckBox_TP3_71.AutoSize = true
        Me.CheckBox_TP3_71.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_71.Location = New System.Drawing.Point(58, 201)
        Me.CheckBox_TP3_71.Name = "CheckBox_TP3_71"
        Me.CheckBox_TP3_71.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_71.TabIndex = 71
        Me.CheckBox_TP3_71.Text = "71"
        Me.CheckBox_TP3_71.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_29
        '
        Me.CheckBox_TP3_29.AutoSize = true
        Me.CheckBox_TP3_29.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_29.Location = New System.Drawing.Point(426, 76)
        Me.CheckBox_TP3_29.Name = "CheckBox_TP3_29"
        Me.CheckBox_TP3_29.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_29.TabIndex = 29
        Me.CheckBox_TP3_29.Text = "29"
        Me.CheckBox_TP3_29.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_70
        '
        Me.CheckBox_TP3_70.AutoSize = true
        Me.CheckBox_TP3_70.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_70.Location = New System.Drawing.Point(12, 201)
        Me.CheckBox_TP3_70.Name = "CheckBox_TP3_70"
        Me.CheckBox_TP3_70.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_70.TabIndex = 70
        Me.CheckBox_TP3_70.Text = "70"
        Me.CheckBox_TP3_70.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_30
        '
        Me.CheckBox_TP3_30.AutoSize = true
        Me.CheckBox_TP3_30.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_30.Location = New System.Drawing.Point(12, 101)
        Me.CheckBox_TP3_30.Name = "CheckBox_TP3_30"
        Me.CheckBox_TP3_30.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_30.TabIndex = 30
        Me.CheckBox_TP3_30.Text = "30"
        Me.CheckBox_TP3_30.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_69
        '
        Me.CheckBox_TP3_69.AutoSize = true
        Me.CheckBox_TP3_69.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_69.Location = New System.Drawing.Point(426, 176)
        Me.CheckBox_TP3_69.Name = "CheckBox_TP3_69"
        Me.CheckBox_TP3_69.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_69.TabIndex = 69
        Me.CheckBox_TP3_69.Text = "69"
        Me.CheckBox_TP3_69.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_31
        '
        Me.CheckBox_TP3_31.AutoSize = true
        Me.CheckBox_TP3_31.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_31.Location = New System.Drawing.Point(58, 101)
        Me.CheckBox_TP3_31.Name = "CheckBox_TP3_31"
        Me.CheckBox_TP3_31.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_31.TabIndex = 31
        Me.CheckBox_TP3_31.Text = "31"
        Me.CheckBox_TP3_31.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_68
        '
        Me.CheckBox_TP3_68.AutoSize = true
        Me.CheckBox_TP3_68.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_68.Location = New System.Drawing.Point(380, 176)
        Me.CheckBox_TP3_68.Name = "CheckBox_TP3_68"
        Me.CheckBox_TP3_68.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_68.TabIndex = 68
        Me.CheckBox_TP3_68.Text = "68"
        Me.CheckBox_TP3_68.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_32
        '
        Me.CheckBox_TP3_32.AutoSize = true
        Me.CheckBox_TP3_32.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_32.Location = New System.Drawing.Point(104, 101)
        Me.CheckBox_TP3_32.Name = "CheckBox_TP3_32"
        Me.CheckBox_TP3_32.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_32.TabIndex = 32
        Me.CheckBox_TP3_32.Text = "32"
        Me.CheckBox_TP3_32.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_67
        '
        Me.CheckBox_TP3_67.AutoSize = true
        Me.CheckBox_TP3_67.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_67.Location = New System.Drawing.Point(334, 176)
        Me.CheckBox_TP3_67.Name = "CheckBox_TP3_67"
        Me.CheckBox_TP3_67.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_67.TabIndex = 67
        Me.CheckBox_TP3_67.Text = "67"
        Me.CheckBox_TP3_67.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_33
        '
        Me.CheckBox_TP3_33.AutoSize = true
        Me.CheckBox_TP3_33.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_33.Location = New System.Drawing.Point(150, 101)
        Me.CheckBox_TP3_33.Name = "CheckBox_TP3_33"
        Me.CheckBox_TP3_33.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_33.TabIndex = 33
        Me.CheckBox_TP3_33.Text = "33"
        Me.CheckBox_TP3_33.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_66
        '
        Me.CheckBox_TP3_66.AutoSize = true
        Me.CheckBox_TP3_66.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_66.Location = New System.Drawing.Point(288, 176)
        Me.CheckBox_TP3_66.Name = "CheckBox_TP3_66"
        Me.CheckBox_TP3_66.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_66.TabIndex = 66
        Me.CheckBox_TP3_66.Text = "66"
        Me.CheckBox_TP3_66.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_34
        '
        Me.CheckBox_TP3_34.AutoSize = true
        Me.CheckBox_TP3_34.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_34.Location = New System.Drawing.Point(196, 101)
        Me.CheckBox_TP3_34.Name = "CheckBox_TP3_34"
        Me.CheckBox_TP3_34.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_34.TabIndex = 34
        Me.CheckBox_TP3_34.Text = "34"
        Me.CheckBox_TP3_34.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_65
        '
        Me.CheckBox_TP3_65.AutoSize = true
        Me.CheckBox_TP3_65.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_65.Location = New System.Drawing.Point(242, 176)
        Me.CheckBox_TP3_65.Name = "CheckBox_TP3_65"
        Me.CheckBox_TP3_65.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_65.TabIndex = 65
        Me.CheckBox_TP3_65.Text = "65"
        Me.CheckBox_TP3_65.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_35
        '
        Me.CheckBox_TP3_35.AutoSize = true
        Me.CheckBox_TP3_35.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_35.Location = New System.Drawing.Point(242, 101)
        Me.CheckBox_TP3_35.Name = "CheckBox_TP3_35"
        Me.CheckBox_TP3_35.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_35.TabIndex = 35
        Me.CheckBox_TP3_35.Text = "35"
        Me.CheckBox_TP3_35.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_64
        '
        Me.CheckBox_TP3_64.AutoSize = true
        Me.CheckBox_TP3_64.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_64.Location = New System.Drawing.Point(196, 176)
        Me.CheckBox_TP3_64.Name = "CheckBox_TP3_64"
        Me.CheckBox_TP3_64.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_64.TabIndex = 64
        Me.CheckBox_TP3_64.Text = "64"
        Me.CheckBox_TP3_64.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_36
        '
        Me.CheckBox_TP3_36.AutoSize = true
        Me.CheckBox_TP3_36.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_36.Location = New System.Drawing.Point(288, 101)
        Me.CheckBox_TP3_36.Name = "CheckBox_TP3_36"
        Me.CheckBox_TP3_36.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_36.TabIndex = 36
        Me.CheckBox_TP3_36.Text = "36"
        Me.CheckBox_TP3_36.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_63
        '
        Me.CheckBox_TP3_63.AutoSize = true
        Me.CheckBox_TP3_63.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_63.Location = New System.Drawing.Point(150, 176)
        Me.CheckBox_TP3_63.Name = "CheckBox_TP3_63"
        Me.CheckBox_TP3_63.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_63.TabIndex = 63
        Me.CheckBox_TP3_63.Text = "63"
        Me.CheckBox_TP3_63.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_37
        '
        Me.CheckBox_TP3_37.AutoSize = true
        Me.CheckBox_TP3_37.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_37.Location = New System.Drawing.Point(334, 101)
        Me.CheckBox_TP3_37.Name = "CheckBox_TP3_37"
        Me.CheckBox_TP3_37.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_37.TabIndex = 37
        Me.CheckBox_TP3_37.Text = "37"
        Me.CheckBox_TP3_37.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_62
        '
        Me.CheckBox_TP3_62.AutoSize = true
        Me.CheckBox_TP3_62.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_62.Location = New System.Drawing.Point(104, 176)
        Me.CheckBox_TP3_62.Name = "CheckBox_TP3_62"
        Me.CheckBox_TP3_62.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_62.TabIndex = 62
        Me.CheckBox_TP3_62.Text = "62"
        Me.CheckBox_TP3_62.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_38
        '
        Me.CheckBox_TP3_38.AutoSize = true
        Me.CheckBox_TP3_38.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_38.Location = New System.Drawing.Point(380, 101)
        Me.CheckBox_TP3_38.Name = "CheckBox_TP3_38"
        Me.CheckBox_TP3_38.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_38.TabIndex = 38
        Me.CheckBox_TP3_38.Text = "38"
        Me.CheckBox_TP3_38.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_61
        '
        Me.CheckBox_TP3_61.AutoSize = true
        Me.CheckBox_TP3_61.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_61.Location = New System.Drawing.Point(58, 176)
        Me.CheckBox_TP3_61.Name = "CheckBox_TP3_61"
        Me.CheckBox_TP3_61.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_61.TabIndex = 61
        Me.CheckBox_TP3_61.Text = "61"
        Me.CheckBox_TP3_61.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_39
        '
        Me.CheckBox_TP3_39.AutoSize = true
        Me.CheckBox_TP3_39.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_39.Location = New System.Drawing.Point(426, 101)
        Me.CheckBox_TP3_39.Name = "CheckBox_TP3_39"
        Me.CheckBox_TP3_39.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_39.TabIndex = 39
        Me.CheckBox_TP3_39.Text = "39"
        Me.CheckBox_TP3_39.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_60
        '
        Me.CheckBox_TP3_60.AutoSize = true
        Me.CheckBox_TP3_60.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_60.Location = New System.Drawing.Point(12, 176)
        Me.CheckBox_TP3_60.Name = "CheckBox_TP3_60"
        Me.CheckBox_TP3_60.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_60.TabIndex = 60
        Me.CheckBox_TP3_60.Text = "60"
        Me.CheckBox_TP3_60.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_40
        '
        Me.CheckBox_TP3_40.AutoSize = true
        Me.CheckBox_TP3_40.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_40.Location = New System.Drawing.Point(12, 126)
        Me.CheckBox_TP3_40.Name = "CheckBox_TP3_40"
        Me.CheckBox_TP3_40.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_40.TabIndex = 40
        Me.CheckBox_TP3_40.Text = "40"
        Me.CheckBox_TP3_40.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_59
        '
        Me.CheckBox_TP3_59.AutoSize = true
        Me.CheckBox_TP3_59.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_59.Location = New System.Drawing.Point(426, 151)
        Me.CheckBox_TP3_59.Name = "CheckBox_TP3_59"
        Me.CheckBox_TP3_59.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_59.TabIndex = 59
        Me.CheckBox_TP3_59.Text = "59"
        Me.CheckBox_TP3_59.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_41
        '
        Me.CheckBox_TP3_41.AutoSize = true
        Me.CheckBox_TP3_41.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_41.Location = New System.Drawing.Point(58, 126)
        Me.CheckBox_TP3_41.Name = "CheckBox_TP3_41"
        Me.CheckBox_TP3_41.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_41.TabIndex = 41
        Me.CheckBox_TP3_41.Text = "41"
        Me.CheckBox_TP3_41.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_58
        '
        Me.CheckBox_TP3_58.AutoSize = true
        Me.CheckBox_TP3_58.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_58.Location = New System.Drawing.Point(380, 151)
        Me.CheckBox_TP3_58.Name = "CheckBox_TP3_58"
        Me.CheckBox_TP3_58.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_58.TabIndex = 58
        Me.CheckBox_TP3_58.Text = "58"
        Me.CheckBox_TP3_58.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_42
        '
        Me.CheckBox_TP3_42.AutoSize = true
        Me.CheckBox_TP3_42.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_42.Location = New System.Drawing.Point(104, 126)
        Me.CheckBox_TP3_42.Name = "CheckBox_TP3_42"
        Me.CheckBox_TP3_42.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_42.TabIndex = 42
        Me.CheckBox_TP3_42.Text = "42"
        Me.CheckBox_TP3_42.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_57
        '
        Me.CheckBox_TP3_57.AutoSize = true
        Me.CheckBox_TP3_57.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_57.Location = New System.Drawing.Point(334, 151)
        Me.CheckBox_TP3_57.Name = "CheckBox_TP3_57"
        Me.CheckBox_TP3_57.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_57.TabIndex = 57
        Me.CheckBox_TP3_57.Text = "57"
        Me.CheckBox_TP3_57.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_43
        '
        Me.CheckBox_TP3_43.AutoSize = true
        Me.CheckBox_TP3_43.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_43.Location = New System.Drawing.Point(150, 126)
        Me.CheckBox_TP3_43.Name = "CheckBox_TP3_43"
        Me.CheckBox_TP3_43.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_43.TabIndex = 43
        Me.CheckBox_TP3_43.Text = "43"
        Me.CheckBox_TP3_43.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_56
        '
        Me.CheckBox_TP3_56.AutoSize = true
        Me.CheckBox_TP3_56.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_56.Location = New System.Drawing.Point(288, 151)
        Me.CheckBox_TP3_56.Name = "CheckBox_TP3_56"
        Me.CheckBox_TP3_56.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_56.TabIndex = 56
        Me.CheckBox_TP3_56.Text = "56"
        Me.CheckBox_TP3_56.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_44
        '
        Me.CheckBox_TP3_44.AutoSize = true
        Me.CheckBox_TP3_44.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_44.Location = New System.Drawing.Point(196, 126)
        Me.CheckBox_TP3_44.Name = "CheckBox_TP3_44"
        Me.CheckBox_TP3_44.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_44.TabIndex = 44
        Me.CheckBox_TP3_44.Text = "44"
        Me.CheckBox_TP3_44.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_55
        '
        Me.CheckBox_TP3_55.AutoSize = true
        Me.CheckBox_TP3_55.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_55.Location = New System.Drawing.Point(242, 151)
        Me.CheckBox_TP3_55.Name = "CheckBox_TP3_55"
        Me.CheckBox_TP3_55.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_55.TabIndex = 55
        Me.CheckBox_TP3_55.Text = "55"
        Me.CheckBox_TP3_55.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_45
        '
        Me.CheckBox_TP3_45.AutoSize = true
        Me.CheckBox_TP3_45.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_45.Location = New System.Drawing.Point(242, 126)
        Me.CheckBox_TP3_45.Name = "CheckBox_TP3_45"
        Me.CheckBox_TP3_45.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_45.TabIndex = 45
        Me.CheckBox_TP3_45.Text = "45"
        Me.CheckBox_TP3_45.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_54
        '
        Me.CheckBox_TP3_54.AutoSize = true
        Me.CheckBox_TP3_54.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_54.Location = New System.Drawing.Point(196, 151)
        Me.CheckBox_TP3_54.Name = "CheckBox_TP3_54"
        Me.CheckBox_TP3_54.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_54.TabIndex = 54
        Me.CheckBox_TP3_54.Text = "54"
        Me.CheckBox_TP3_54.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_46
        '
        Me.CheckBox_TP3_46.AutoSize = true
        Me.CheckBox_TP3_46.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_46.Location = New System.Drawing.Point(288, 126)
        Me.CheckBox_TP3_46.Name = "CheckBox_TP3_46"
        Me.CheckBox_TP3_46.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_46.TabIndex = 46
        Me.CheckBox_TP3_46.Text = "46"
        Me.CheckBox_TP3_46.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_53
        '
        Me.CheckBox_TP3_53.AutoSize = true
        Me.CheckBox_TP3_53.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_53.Location = New System.Drawing.Point(150, 151)
        Me.CheckBox_TP3_53.Name = "CheckBox_TP3_53"
        Me.CheckBox_TP3_53.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_53.TabIndex = 53
        Me.CheckBox_TP3_53.Text = "53"
        Me.CheckBox_TP3_53.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_47
        '
        Me.CheckBox_TP3_47.AutoSize = true
        Me.CheckBox_TP3_47.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_47.Location = New System.Drawing.Point(334, 126)
        Me.CheckBox_TP3_47.Name = "CheckBox_TP3_47"
        Me.CheckBox_TP3_47.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_47.TabIndex = 47
        Me.CheckBox_TP3_47.Text = "47"
        Me.CheckBox_TP3_47.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_52
        '
        Me.CheckBox_TP3_52.AutoSize = true
        Me.CheckBox_TP3_52.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_52.Location = New System.Drawing.Point(104, 151)
        Me.CheckBox_TP3_52.Name = "CheckBox_TP3_52"
        Me.CheckBox_TP3_52.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_52.TabIndex = 52
        Me.CheckBox_TP3_52.Text = "52"
        Me.CheckBox_TP3_52.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_48
        '
        Me.CheckBox_TP3_48.AutoSize = true
        Me.CheckBox_TP3_48.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_48.Location = New System.Drawing.Point(380, 126)
        Me.CheckBox_TP3_48.Name = "CheckBox_TP3_48"
        Me.CheckBox_TP3_48.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_48.TabIndex = 48
        Me.CheckBox_TP3_48.Text = "48"
        Me.CheckBox_TP3_48.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_51
        '
        Me.CheckBox_TP3_51.AutoSize = true
        Me.CheckBox_TP3_51.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_51.Location = New System.Drawing.Point(58, 151)
        Me.CheckBox_TP3_51.Name = "CheckBox_TP3_51"
        Me.CheckBox_TP3_51.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_51.TabIndex = 51
        Me.CheckBox_TP3_51.Text = "51"
        Me.CheckBox_TP3_51.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_49
        '
        Me.CheckBox_TP3_49.AutoSize = true
        Me.CheckBox_TP3_49.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_49.Location = New System.Drawing.Point(426, 126)
        Me.CheckBox_TP3_49.Name = "CheckBox_TP3_49"
        Me.CheckBox_TP3_49.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_49.TabIndex = 49
        Me.CheckBox_TP3_49.Text = "49"
        Me.CheckBox_TP3_49.UseVisualStyleBackColor = false
        '
        'CheckBox_TP3_50
        '
        Me.CheckBox_TP3_50.AutoSize = true
        Me.CheckBox_TP3_50.BackColor = System.Drawing.SystemColors.Control
        Me.CheckBox_TP3_50.Location = New System.Drawing.Point(12, 151)
        Me.CheckBox_TP3_50.Name = "CheckBox_TP3_50"
        Me.CheckBox_TP3_50.Size = New System.Drawing.Size(40, 20)
        Me.CheckBox_TP3_50.TabIndex = 50
        Me.CheckBox_TP3_50.Text = "50"
        Me.CheckBox_TP3_50.UseVisualStyleBackColor = false
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.MyDataGridView_C_TP4_1)
        Me.TabPage4.Location = New System.Drawing.Point(4, 25)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(786, 585)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Departments"
        '
        'MyDataGridView_C_TP4_1
        '
        Me.MyDataGridView_C_TP4_1.AllowUserToAddRows = false
        Me.MyDataGridView_C_TP4_1.AllowUserToDeleteRows = false
        Me.MyDataGridView_C_TP4_1.AllowUserToResizeRows = false
        Me.MyDataGridView_C_TP4_1.BackgroundColor = System.Drawing.SystemColors.Control
        Me.MyDataGridView_C_TP4_1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MyDataGridView_C_TP4_1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MyDataGridView_C_TP4_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyDataGridView_C_TP4_1.GridColor = System.Drawing.SystemColors.Control
        Me.MyDataGridView_C_TP4_1.Location = New System.Drawing.Point(0, 0)
        Me.MyDataGridView_C_TP4_1.Name = "MyDataGridView_C_TP4_1"
        Me.MyDataGridView_C_TP4_1.RowHeadersWidth = 20
        Me.MyDataGridView_C_TP4_1.Size = New System.Drawing.Size(786, 585)
        Me.MyDataGridView_C_TP4_1.TabIndex = 1
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.MyDataGridView_C_TP5_1)
        Me.TabPage5.Location = New System.Drawing.Point(4, 25)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(786, 585)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Sites"
        '
        'MyDataGridView_C_TP5_1
        '
        Me.MyDataGridView_C_TP5_1.AllowUserToAddRows = false
        Me.MyDataGridView_C_TP5_1.AllowUserToDeleteRows = false
        Me.MyDataGridView_C_TP5_1.AllowUserToResizeRows = false
        Me.MyDataGridView_C_TP5_1.BackgroundColor = System.Drawing.SystemColors.Control
        Me.MyDataGridView_C_TP5_1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MyDataGridView_C_TP5_1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MyDataGridView_C_TP5_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyDataGridView_C_TP5_1.GridColor = System.Drawing.SystemColors.Control
        Me.MyDataGridView_C_TP5_1.Location = New System.Drawing.Point(0, 0)
        Me.MyDataGridView_C_TP5_1.Name = "MyDataGridView_C_TP5_1"
        Me.MyDataGridView_C_TP5_1.RowHeadersWidth = 20
        Me.MyDataGridView_C_TP5_1.Size = New System.Drawing.Size(786, 585)
        Me.MyDataGridView_C_TP5_1.TabIndex = 1
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.MyDataGridView_C_TP6_1)
        Me.TabPage6.Location = New System.Drawing.Point(4, 25)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(786, 585)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Unit IDs"
        '
        'MyDataGridView_C_TP6_1
        '
        Me.MyDataGridView_C_TP6_1.AllowUserToAddRows = false
        Me.MyDataGridView_C_TP6_1.AllowUserToDeleteRows = false
        Me.MyDataGridView_C_TP6_1.AllowUserToResizeRows = false
        Me.MyDataGridView_C_TP6_1.BackgroundColor = System.Drawing.SystemColors.Control
        Me.MyDataGridView_C_TP6_1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MyDataGridView_C_TP6_1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MyDataGridView_C_TP6_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyDataGridView_C_TP6_1.GridColor = System.Drawing.SystemColors.Control
        Me.MyDataGridView_C_TP6_1.Location = New System.Drawing.Point(0, 0)
        Me.MyDataGridView_C_TP6_1.Name = "MyDataGridView_C_TP6_1"
        Me.MyDataGridView_C_TP6_1.RowHeadersWidth = 20
        Me.MyDataGridView_C_TP6_1.Size = New System.Drawing.Size(786, 585)
        Me.MyDataGridView_C_TP6_1.TabIndex = 1
        '
        'TabPage9
        '
        Me.TabPage9.Controls.Add(Me.MyDataGridView_C_TP9_1)
        Me.TabPage9.Location = New System.Drawing.Point(4, 25)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(786, 585)
        Me.TabPage9.TabIndex = 9
        Me.TabPage9.Text = "Frequencies"
        '
        'MyDataGridView_C_TP9_1
        '
        Me.MyDataGridView_C_TP9_1.AllowUserToAddRows = false
        Me.MyDataGridView_C_TP9_1.AllowUserToDeleteRows = false
        Me.MyDataGridView_C_TP9_1.AllowUserToResizeRows = false
        Me.MyDataGridView_C_TP9_1.BackgroundColor = System.Drawing.SystemColors.Control
        Me.MyDataGridView_C_TP9_1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MyDataGridView_C_TP9_1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MyDataGridView_C_TP9_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyDataGridView_C_TP9_1.GridColor = System.Drawing.SystemColors.Control
        Me.MyDataGridView_C_TP9_1.Location = New System.Drawing.Point(0, 0)
        Me.MyDataGridView_C_TP9_1.Name = "MyDataGridView_C_TP9_1"
        Me.MyDataGridView_C_TP9_1.RowHeadersWidth = 20
        Me.MyDataGridView_C_TP9_1.Size = New System.Drawing.Size(786, 585)
        Me.MyDataGridView_C_TP9_1.TabIndex = 1
        '
        'TabPage10
        '
        Me.TabPage10.Controls.Add(Me.MyDataGridView_C_TP10_1)
        Me.TabPage10.Location = New System.Drawing.Point(4, 25)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Size = New System.Drawing.Size(786, 585)
        Me.TabPage10.TabIndex = 11
        Me.TabPage10.Text = "Band Plan"
        '
        'MyDataGridView_C_TP10_1
        '
        Me.MyDataGridView_C_TP10_1.AllowUserToAddRows = false
        Me.MyDataGridView_C_TP10_1.AllowUserToDeleteRows = false
        Me.MyDataGridView_C_TP10_1.AllowUserToResizeRows = false
        Me.MyDataGridView_C_TP10_1.BackgroundColor = System.Drawing.SystemColors.Control
        Me.MyDataGridView_C_TP10_1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MyDataGridView_C_TP10_1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MyDataGridView_C_TP10_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyDataGridView_C_TP10_1.GridColor = System.Drawing.SystemColors.Control
        Me.MyDataGridView_C_TP10_1.Location = New System.Drawing.Point(0, 0)
        Me.MyDataGridView_C_TP10_1.Name = "MyDataGridView_C_TP10_1"
        Me.MyDataGridView_C_TP10_1.RowHeadersWidth = 20
        Me.MyDataGridView_C_TP10_1.Size = New System.Drawing.Size(786, 585)
        Me.MyDataGridView_C_TP10_1.TabIndex = 2
        '
        'TabPage11
        '
        Me.TabPage11.Controls.Add(Me.MyDataGridView_C_TP11_1)
        Me.TabPage11.Controls.Add(Me.ComboBox_TP11_1)
        Me.TabPage11.Controls.Add(Me.Label_TP11_1)
        Me.TabPage11.Location = New System.Drawing.Point(4, 25)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Size = New System.Drawing.Size(786, 585)
        Me.TabPage11.TabIndex = 7
        Me.TabPage11.Text = "Band Plan"
        '
        'MyDataGridView_C_TP11_1
        '
        Me.MyDataGridView_C_TP11_1.AllowUserToAddRows = false
        Me.MyDataGridView_C_TP11_1.AllowUserToDeleteRows = false
        Me.MyDataGridView_C_TP11_1.AllowUserToResizeRows = false
        Me.MyDataGridView_C_TP11_1.BackgroundColor = System.Drawing.SystemColors.Control
        Me.MyDataGridView_C_TP11_1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MyDataGridView_C_TP11_1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MyDataGridView_C_TP11_1.GridColor = System.Drawing.SystemColors.Control
        Me.MyDataGridView_C_TP11_1.Location = New System.Drawing.Point(0, 60)
        Me.MyDataGridView_C_TP11_1.Name = "MyDataGridView_C_TP11_1"
        Me.MyDataGridView_C_TP11_1.RowHeadersWidth = 20
        Me.MyDataGridView_C_TP11_1.Size = New System.Drawing.Size(546, 294)
        Me.MyDataGridView_C_TP11_1.TabIndex = 9
        '
        'ComboBox_TP11_1
        '
        Me.ComboBox_TP11_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_TP11_1.FormattingEnabled = true
        Me.ComboBox_TP11_1.Items.AddRange(New Object() {"Standard", "Splinter", "Custom"})
        Me.ComboBox_TP11_1.Location = New System.Drawing.Point(114, 16)
        Me.ComboBox_TP11_1.Name = "ComboBox_TP11_1"
        Me.ComboBox_TP11_1.Size = New System.Drawing.Size(95, 24)
        Me.ComboBox_TP11_1.TabIndex = 8
        '
        'Label_TP11_1
        '
        Me.Label_TP11_1.AutoSize = true
        Me.Label_TP11_1.Location = New System.Drawing.Point(18, 20)
        Me.Label_TP11_1.Name = "Label_TP11_1"
        Me.Label_TP11_1.Size = New System.Drawing.Size(68, 16)
        Me.Label_TP11_1.TabIndex = 7
        Me.Label_TP11_1.Text = "Band Type"
        '
        'TabPage12
        '
        Me.TabPage12.AutoScroll = true
        Me.TabPage12.Controls.Add(Me.Label_TP12_11)
        Me.TabPage12.Controls.Add(Me.Label_TP12_12)
        Me.TabPage12.Controls.Add(Me.Label_TP12_7)
        Me.TabPage12.Controls.Add(Me.Label_TP12_8)
        Me.TabPage12.Controls.Add(Me.TextBox_TP12_9)
        Me.TabPage12.Controls.Add(Me.TextBox_TP12_8)
        Me.TabPage12.Controls.Add(Me.TextBox_TP12_7)
        Me.TabPage12.Controls.Add(Me.TextBox_TP12_6)
        Me.TabPage12.Controls.Add(Me.TextBox_TP12_5)
        Me.TabPage12.Controls.Add(Me.TextBox_TP12_4)
        Me.TabPage12.Controls.Add(Me.Button_TP12_2)
        Me.TabPage12.Controls.Add(Me.ComboBox_TP12_2)
        Me.TabPage12.Controls.Add(Me.Label_TP12_10)
        Me.TabPage12.Controls.Add(Me.Label_TP12_6)
        Me.TabPage12.Controls.Add(Me.Label_TP12_9)
        Me.TabPage12.Controls.Add(Me.Label_TP12_5)
        Me.TabPage12.Controls.Add(Me.Button_TP12_1)
        Me.TabPage12.Controls.Add(Me.Button_TP12_4)
        Me.TabPage12.Controls.Add(Me.Button_TP12_3)
        Me.TabPage12.Controls.Add(Me.ComboBox_TP12_1)
        Me.TabPage12.Controls.Add(Me.Label_TP12_1)
        Me.TabPage12.Controls.Add(Me.Label_TP12_2)
        Me.TabPage12.Controls.Add(Me.Label_TP12_4)
        Me.TabPage12.Controls.Add(Me.Label_TP12_3)
        Me.TabPage12.Controls.Add(Me.TextBox_TP12_3)
        Me.TabPage12.Controls.Add(Me.TextBox_TP12_2)
        Me.TabPage12.Controls.Add(Me.TextBox_TP12_1)
        Me.TabPage12.Controls.Add(Me.MyDataGridView_C_TP12_1)
        Me.TabPage12.Location = New System.Drawing.Point(4, 25)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Size = New System.Drawing.Size(786, 585)
        Me.TabPage12.TabIndex = 12
        Me.TabPage12.Text = "Location"
        '
        'Label_TP12_11
        '
        Me.Label_TP12_11.AutoSize = true
        Me.Label_TP12_11.Location = New System.Drawing.Point(321, 94)
        Me.Label_TP12_11.Name = "Label_TP12_11"
        Me.Label_TP12_11.Size = New System.Drawing.Size(14, 16)
        Me.Label_TP12_11.TabIndex = 136
        Me.Label_TP12_11.Text = "o"
        '
        'Label_TP12_12
        '
        Me.Label_TP12_12.AutoSize = true
        Me.Label_TP12_12.Location = New System.Drawing.Point(367, 98)
        Me.Label_TP12_12.Name = "Label_TP12_12"
        Me.Label_TP12_12.Size = New System.Drawing.Size(9, 16)
        Me.Label_TP12_12.TabIndex = 140
        Me.Label_TP12_12.Text = "'"
        '
        'Label_TP12_7
        '
        Me.Label_TP12_7.AutoSize = true
        Me.Label_TP12_7.Location = New System.Drawing.Point(321, 54)
        Me.Label_TP12_7.Name = "Label_TP12_7"
        Me.Label_TP12_7.Size = New System.Drawing.Size(14, 16)
        Me.Label_TP12_7.TabIndex = 132
        Me.Label_TP12_7.Text = "o"
        '
        'Label_TP12_8
        '
        Me.Label_TP12_8.AutoSize = true
        Me.Label_TP12_8.Location = New System.Drawing.Point(367, 58)
        Me.Label_TP12_8.Name = "Label_TP12_8"
        Me.Label_TP12_8.Size = New System.Drawing.Size(9, 16)
        Me.Label_TP12_8.TabIndex = 139
        Me.Label_TP12_8.Text = "'"
        '
        'TextBox_TP12_9
        '
        Me.TextBox_TP12_9.Location = New System.Drawing.Point(380, 98)
        Me.TextBox_TP12_9.MaxLength = 5
        Me.TextBox_TP12_9.Name = "TextBox_TP12_9"
        Me.TextBox_TP12_9.Size = New System.Drawing.Size(46, 22)
        Me.TextBox_TP12_9.TabIndex = 138
        '
        'TextBox_TP12_8
        '
        Me.TextBox_TP12_8.Location = New System.Drawing.Point(337, 98)
        Me.TextBox_TP12_8.MaxLength = 2
        Me.TextBox_TP12_8.Name = "TextBox_TP12_8"
        Me.TextBox_TP12_8.Size = New System.Drawing.Size(30, 22)
        Me.TextBox_TP12_8.TabIndex = 137
        '
        'TextBox_TP12_7
        '
        Me.TextBox_TP12_7.Location = New System.Drawing.Point(293, 98)
        Me.TextBox_TP12_7.MaxLength = 4
        Me.TextBox_TP12_7.Name = "TextBox_TP12_7"
        Me.TextBox_TP12_7.Size = New System.Drawing.Size(30, 22)
        Me.TextBox_TP12_7.TabIndex = 135
        '
        'TextBox_TP12_6
        '
        Me.TextBox_TP12_6.Location = New System.Drawing.Point(380, 58)
        Me.TextBox_TP12_6.MaxLength = 5
        Me.TextBox_TP12_6.Name = "TextBox_TP12_6"
        Me.TextBox_TP12_6.Size = New System.Drawing.Size(46, 22)
        Me.TextBox_TP12_6.TabIndex = 134
        '
        'TextBox_TP12_5
        '
        Me.TextBox_TP12_5.Location = New System.Drawing.Point(337, 58)
        Me.TextBox_TP12_5.MaxLength = 2
        Me.TextBox_TP12_5.Name = "TextBox_TP12_5"
        Me.TextBox_TP12_5.Size = New System.Drawing.Size(30, 22)
        Me.TextBox_TP12_5.TabIndex = 133
        '
        'TextBox_TP12_4
        '
        Me.TextBox_TP12_4.Location = New System.Drawing.Point(293, 58)
        Me.TextBox_TP12_4.MaxLength = 3
        Me.TextBox_TP12_4.Name = "TextBox_TP12_4"
        Me.TextBox_TP12_4.Size = New System.Drawing.Size(30, 22)
        Me.TextBox_TP12_4.TabIndex = 131
        '
        'Button_TP12_2
        '
        Me.Button_TP12_2.Location = New System.Drawing.Point(327, 15)
        Me.Button_TP12_2.Name = "Button_TP12_2"
        Me.Button_TP12_2.Size = New System.Drawing.Size(220, 26)
        Me.Button_TP12_2.TabIndex = 2
        Me.Button_TP12_2.Text = "Convert Circle To Rectangle"
        Me.Button_TP12_2.UseVisualStyleBackColor = true
        '
        'ComboBox_TP12_2
        '
        Me.ComboBox_TP12_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_TP12_2.FormattingEnabled = true
        Me.ComboBox_TP12_2.Items.AddRange(New Object() {"DEG", "DMS"})
        Me.ComboBox_TP12_2.Location = New System.Drawing.Point(519, 16)
        Me.ComboBox_TP12_2.Name = "ComboBox_TP12_2"
        Me.ComboBox_TP12_2.Size = New System.Drawing.Size(84, 24)
        Me.ComboBox_TP12_2.TabIndex = 5
        '
        'Label_TP12_10
        '
        Me.Label_TP12_10.AutoSize = true
        Me.Label_TP12_10.Location = New System.Drawing.Point(250, 100)
        Me.Label_TP12_10.Name = "Label_TP12_10"
        Me.Label_TP12_10.Size = New System.Drawing.Size(36, 16)
        Me.Label_TP12_10.TabIndex = 18
        Me.Label_TP12_10.Text = "DMS"
        '
        'Label_TP12_6
        '
        Me.Label_TP12_6.AutoSize = true
        Me.Label_TP12_6.Location = New System.Drawing.Point(250, 60)
        Me.Label_TP12_6.Name = "Label_TP12_6"
        Me.Label_TP12_6.Size = New System.Drawing.Size(36, 16)
        Me.Label_TP12_6.TabIndex = 10
        Me.Label_TP12_6.Text = "DMS"
        '
        'Label_TP12_9
        '
        Me.Label_TP12_9.AutoSize = true
        Me.Label_TP12_9.Location = New System.Drawing.Point(85, 100)
        Me.Label_TP12_9.Name = "Label_TP12_9"
        Me.Label_TP12_9.Size = New System.Drawing.Size(35, 16)
        Me.Label_TP12_9.TabIndex = 16
        Me.Label_TP12_9.Text = "DEG"
        '
        'Label_TP12_5
        '
        Me.Label_TP12_5.AutoSize = true
        Me.Label_TP12_5.Location = New System.Drawing.Point(85, 60)
        Me.Label_TP12_5.Name = "Label_TP12_5"
        Me.Label_TP12_5.Size = New System.Drawing.Size(35, 16)
        Me.Label_TP12_5.TabIndex = 8
        Me.Label_TP12_5.Text = "DEG"
        '
        'Button_TP12_1
        '
        Me.Button_TP12_1.Location = New System.Drawing.Point(219, 15)
        Me.Button_TP12_1.Name = "Button_TP12_1"
        Me.Button_TP12_1.Size = New System.Drawing.Size(98, 26)
        Me.Button_TP12_1.TabIndex = 4
        Me.Button_TP12_1.Text = "Google Maps"
        Me.Button_TP12_1.UseVisualStyleBackColor = true
        '
        'Button_TP12_4
        '
        Me.Button_TP12_4.Location = New System.Drawing.Point(423, 15)
        Me.Button_TP12_4.Name = "Button_TP12_4"
        Me.Button_TP12_4.Size = New System.Drawing.Size(86, 26)
        Me.Button_TP12_4.TabIndex = 3
        Me.Button_TP12_4.Text = "Delete"
        Me.Button_TP12_4.UseVisualStyleBackColor = true
        '
        'Button_TP12_3
        '
        Me.Button_TP12_3.Location = New System.Drawing.Point(327, 15)
        Me.Button_TP12_3.Name = "Button_TP12_3"
        Me.Button_TP12_3.Size = New System.Drawing.Size(86, 26)
        Me.Button_TP12_3.TabIndex = 2
        Me.Button_TP12_3.Text = "Add"
        Me.Button_TP12_3.UseVisualStyleBackColor = true
        '
        'ComboBox_TP12_1
        '
        Me.ComboBox_TP12_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_TP12_1.FormattingEnabled = true
        Me.ComboBox_TP12_1.Items.AddRange(New Object() {"Circle", "Rectangles"})
        Me.ComboBox_TP12_1.Location = New System.Drawing.Point(114, 16)
        Me.ComboBox_TP12_1.Name = "ComboBox_TP12_1"
        Me.ComboBox_TP12_1.Size = New System.Drawing.Size(95, 24)
        Me.ComboBox_TP12_1.TabIndex = 1
        '
        'Label_TP12_1
        '
        Me.Label_TP12_1.AutoSize = true
        Me.Label_TP12_1.Location = New System.Drawing.Point(18, 20)
        Me.Label_TP12_1.Name = "Label_TP12_1"
        Me.Label_TP12_1.Size = New System.Drawing.Size(87, 16)
        Me.Label_TP12_1.TabIndex = 0
        Me.Label_TP12_1.Text = "Location Type"
        '
        'Label_TP12_2
        '
        Me.Label_TP12_2.AutoSize = true
        Me.Label_TP12_2.Location = New System.Drawing.Point(18, 60)
        Me.Label_TP12_2.Name = "Label_TP12_2"
        Me.Label_TP12_2.Size = New System.Drawing.Size(53, 16)
        Me.Label_TP12_2.TabIndex = 7
        Me.Label_TP12_2.Text = "Latitude"
        '
        'Label_TP12_4
        '
        Me.Label_TP12_4.AutoSize = true
        Me.Label_TP12_4.Location = New System.Drawing.Point(18, 140)
        Me.Label_TP12_4.Name = "Label_TP12_4"
        Me.Label_TP12_4.Size = New System.Drawing.Size(44, 16)
        Me.Label_TP12_4.TabIndex = 23
        Me.Label_TP12_4.Text = "Range"
        '
        'Label_TP12_3
        '
        Me.Label_TP12_3.AutoSize = true
        Me.Label_TP12_3.Location = New System.Drawing.Point(18, 100)
        Me.Label_TP12_3.Name = "Label_TP12_3"
        Me.Label_TP12_3.Size = New System.Drawing.Size(63, 16)
        Me.Label_TP12_3.TabIndex = 15
        Me.Label_TP12_3.Text = "Longitude"
        '
        'TextBox_TP12_3
        '
        Me.TextBox_TP12_3.Location = New System.Drawing.Point(126, 138)
        Me.TextBox_TP12_3.MaxLength = 6
        Me.TextBox_TP12_3.Name = "TextBox_TP12_3"
        Me.TextBox_TP12_3.Size = New System.Drawing.Size(104, 22)
        Me.TextBox_TP12_3.TabIndex = 24
        '
        'TextBox_TP12_2
        '
        Me.TextBox_TP12_2.Location = New System.Drawing.Point(126, 98)
        Me.TextBox_TP12_2.MaxLength = 11
        Me.TextBox_TP12_2.Name = "TextBox_TP12_2"
        Me.TextBox_TP12_2.Size = New System.Drawing.Size(104, 22)
        Me.TextBox_TP12_2.TabIndex = 17
        '
        'TextBox_TP12_1
        '
        Me.TextBox_TP12_1.Location = New System.Drawing.Point(126, 58)
        Me.TextBox_TP12_1.MaxLength = 10
        Me.TextBox_TP12_1.Name = "TextBox_TP12_1"
        Me.TextBox_TP12_1.Size = New System.Drawing.Size(104, 22)
        Me.TextBox_TP12_1.TabIndex = 9
        '
        'MyDataGridView_C_TP12_1
        '
        Me.MyDataGridView_C_TP12_1.AllowUserToAddRows = false
        Me.MyDataGridView_C_TP12_1.AllowUserToDeleteRows = false
        Me.MyDataGridView_C_TP12_1.AllowUserToResizeRows = false
        Me.MyDataGridView_C_TP12_1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.MyDataGridView_C_TP12_1.BackgroundColor = System.Drawing.SystemColors.Control
        Me.MyDataGridView_C_TP12_1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MyDataGridView_C_TP12_1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MyDataGridView_C_TP12_1.GridColor = System.Drawing.SystemColors.Control
        Me.MyDataGridView_C_TP12_1.Location = New System.Drawing.Point(0, 60)
        Me.MyDataGridView_C_TP12_1.Name = "MyDataGridView_C_TP12_1"
        Me.MyDataGridView_C_TP12_1.RowHeadersVisible = false
        Me.MyDataGridView_C_TP12_1.RowHeadersWidth = 20
        Me.MyDataGridView_C_TP12_1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.MyDataGridView_C_TP12_1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.MyDataGridView_C_TP12_1.Size = New System.Drawing.Size(530, 451)
        Me.MyDataGridView_C_TP12_1.TabIndex = 6
        '
        'TabPage13
        '
        Me.TabPage13.Controls.Add(Me.ComboBox_TP13_8)
        Me.TabPage13.Controls.Add(Me.Label_TP13_8)
        Me.TabPage13.Controls.Add(Me.ComboBox_TP13_7)
        Me.TabPage13.Controls.Add(Me.Label_TP13_7)
        Me.TabPage13.Controls.Add(Me.ComboBox_TP13_6)
        Me.TabPage13.Controls.Add(Me.Label_TP13_6)
        Me.TabPage13.Controls.Add(Me.ComboBox_TP13_5)
        Me.TabPage13.Controls.Add(Me.Label_TP13_5)
        Me.TabPage13.Controls.Add(Me.ComboBox_TP13_4)
        Me.TabPage13.Controls.Add(Me.Label_TP13_4)
        Me.TabPage13.Controls.Add(Me.ComboBox_TP13_3)
        Me.TabPage13.Controls.Add(Me.Label_TP13_3)
        Me.TabPage13.Controls.Add(Me.ComboBox_TP13_2)
        Me.TabPage13.Controls.Add(Me.Label_TP13_2)
        Me.TabPage13.Controls.Add(Me.ComboBox_TP13_1)
        Me.TabPage13.Controls.Add(Me.Label_TP13_1)
        Me.TabPage13.Location = New System.Drawing.Point(4, 25)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Size = New System.Drawing.Size(786, 585)
        Me.TabPage13.TabIndex = 13
        Me.TabPage13.Text = "Fleet Map"
        '
        'ComboBox_TP13_8
        '
        Me.ComboBox_TP13_8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_TP13_8.FormattingEnabled = true
        Me.ComboBox_TP13_8.Items.AddRange(New Object() {"S-0", "S-1", "S-2", "S-3", "S-4", "S-5", "S-6", "S-7", "S-8", "S-9", "S-10", "S-11"})
        Me.ComboBox_TP13_8.Location = New System.Drawing.Point(91, 296)
        Me.ComboBox_TP13_8.Name = "ComboBox_TP13_8"
        Me.ComboBox_TP13_8.Size = New System.Drawing.Size(95, 24)
        Me.ComboBox_TP13_8.TabIndex = 22
        '
        'Label_TP13_8
        '
        Me.Label_TP13_8.AutoSize = true
        Me.Label_TP13_8.Location = New System.Drawing.Point(18, 300)
        Me.Label_TP13_8.Name = "Label_TP13_8"
        Me.Label_TP13_8.Size = New System.Drawing.Size(51, 16)
        Me.Label_TP13_8.TabIndex = 21
        Me.Label_TP13_8.Text = "Block 7"
        '
        'ComboBox_TP13_7
        '
        Me.ComboBox_TP13_7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_TP13_7.FormattingEnabled = true
        Me.ComboBox_TP13_7.Items.AddRange(New Object() {"S-0", "S-1", "S-2", "S-3", "S-4", "S-5", "S-6", "S-7", "S-8", "S-9", "S-10", "S-11", "S-12"})
        Me.ComboBox_TP13_7.Location = New System.Drawing.Point(91, 256)
        Me.ComboBox_TP13_7.Name = "ComboBox_TP13_7"
        Me.ComboBox_TP13_7.Size = New System.Drawing.Size(95, 24)
        Me.ComboBox_TP13_7.TabIndex = 20
        '
        'Label_TP13_7
        '
        Me.Label_TP13_7.AutoSize = true
        Me.Label_TP13_7.Location = New System.Drawing.Point(18, 260)
        Me.Label_TP13_7.Name = "Label_TP13_7"
        Me.Label_TP13_7.Size = New System.Drawing.Size(51, 16)
        Me.Label_TP13_7.TabIndex = 19
        Me.Label_TP13_7.Text = "Block 6"
        '
        'ComboBox_TP13_6
        '
        Me.ComboBox_TP13_6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_TP13_6.FormattingEnabled = true
        Me.ComboBox_TP13_6.Items.AddRange(New Object() {"S-0", "S-1", "S-2", "S-3", "S-4", "S-5", "S-6", "S-7", "S-8", "S-9", "S-10", "S-11"})
        Me.ComboBox_TP13_6.Location = New System.Drawing.Point(91, 216)
        Me.ComboBox_TP13_6.Name = "ComboBox_TP13_6"
        Me.ComboBox_TP13_6.Size = New System.Drawing.Size(95, 24)
        Me.ComboBox_TP13_6.TabIndex = 18
        '
        'Label_TP13_6
        '
        Me.Label_TP13_6.AutoSize = true
        Me.Label_TP13_6.Location = New System.Drawing.Point(18, 220)
        Me.Label_TP13_6.Name = "Label_TP13_6"
        Me.Label_TP13_6.Size = New System.Drawing.Size(51, 16)
        Me.Label_TP13_6.TabIndex = 17
        Me.Label_TP13_6.Text = "Block 5"
        '
        'ComboBox_TP13_5
        '
        Me.ComboBox_TP13_5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_TP13_5.FormattingEnabled = true
        Me.ComboBox_TP13_5.Items.AddRange(New Object() {"S-0", "S-1", "S-2", "S-3", "S-4", "S-5", "S-6", "S-7", "S-8", "S-9", "S-10", "S-11", "S-12", "S-13"})
        Me.ComboBox_TP13_5.Location = New System.Drawing.Point(91, 176)
        Me.ComboBox_TP13_5.Name = "ComboBox_TP13_5"
        Me.ComboBox_TP13_5.Size = New System.Drawing.Size(95, 24)
        Me.ComboBox_TP13_5.TabIndex = 16
        '
        'Label_TP13_5
        '
        Me.Label_TP13_5.AutoSize = true
        Me.Label_TP13_5.Location = New System.Drawing.Point(18, 180)
        Me.Label_TP13_5.Name = "Label_TP13_5"
        Me.Label_TP13_5.Size = New System.Drawing.Size(51, 16)
        Me.Label_TP13_5.TabIndex = 15
        Me.Label_TP13_5.Text = "Block 4"
        '
        'ComboBox_TP13_4
        '
        Me.ComboBox_TP13_4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_TP13_4.FormattingEnabled = true
        Me.ComboBox_TP13_4.Items.AddRange(New Object() {"S-0", "S-1", "S-2", "S-3", "S-4", "S-5", "S-6", "S-7", "S-8", "S-9", "S-10", "S-11"})
        Me.ComboBox_TP13_4.Location = New System.Drawing.Point(91, 136)
        Me.ComboBox_TP13_4.Name = "ComboBox_TP13_4"
        Me.ComboBox_TP13_4.Size = New System.Drawing.Size(95, 24)
        Me.ComboBox_TP13_4.TabIndex = 14
        '
        'Label_TP13_4
        '
        Me.Label_TP13_4.AutoSize = true
        Me.Label_TP13_4.Location = New System.Drawing.Point(18, 140)
        Me.Label_TP13_4.Name = "Label_TP13_4"
        Me.Label_TP13_4.Size = New System.Drawing.Size(51, 16)
        Me.Label_TP13_4.TabIndex = 13
        Me.Label_TP13_4.Text = "Block 3"
        '
        'ComboBox_TP13_3
        '
        Me.ComboBox_TP13_3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_TP13_3.FormattingEnabled = true
        Me.ComboBox_TP13_3.Items.AddRange(New Object() {"S-0", "S-1", "S-2", "S-3", "S-4", "S-5", "S-6", "S-7", "S-8", "S-9", "S-10", "S-11", "S-12"})
        Me.ComboBox_TP13_3.Location = New System.Drawing.Point(91, 96)
        Me.ComboBox_TP13_3.Name = "ComboBox_TP13_3"
        Me.ComboBox_TP13_3.Size = New System.Drawing.Size(95, 24)
        Me.ComboBox_TP13_3.TabIndex = 12
        '
        'Label_TP13_3
        '
        Me.Label_TP13_3.AutoSize = true
        Me.Label_TP13_3.Location = New System.Drawing.Point(18, 100)
        Me.Label_TP13_3.Name = "Label_TP13_3"
        Me.Label_TP13_3.Size = New System.Drawing.Size(51, 16)
        Me.Label_TP13_3.TabIndex = 11
        Me.Label_TP13_3.Text = "Block 2"
        '
        'ComboBox_TP13_2
        '
        Me.ComboBox_TP13_2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_TP13_2.FormattingEnabled = true
        Me.ComboBox_TP13_2.Items.AddRange(New Object() {"S-0", "S-1", "S-2", "S-3", "S-4", "S-5", "S-6", "S-7", "S-8", "S-9", "S-10", "S-11"})
        Me.ComboBox_TP13_2.Location = New System.Drawing.Point(91, 56)
        Me.ComboBox_TP13_2.Name = "ComboBox_TP13_2"
        Me.ComboBox_TP13_2.Size = New System.Drawing.Size(95, 24)
        Me.ComboBox_TP13_2.TabIndex = 10
        '
        'Label_TP13_2
        '
        Me.Label_TP13_2.AutoSize = true
        Me.Label_TP13_2.Location = New System.Drawing.Point(18, 60)
        Me.Label_TP13_2.Name = "Label_TP13_2"
        Me.Label_TP13_2.Size = New System.Drawing.Size(51, 16)
        Me.Label_TP13_2.TabIndex = 9
        Me.Label_TP13_2.Text = "Block 1"
        '
        'ComboBox_TP13_1
        '
        Me.ComboBox_TP13_1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_TP13_1.FormattingEnabled = true
        Me.ComboBox_TP13_1.Items.AddRange(New Object() {"S-0", "S-1", "S-2", "S-3", "S-4", "S-5", "S-6", "S-7", "S-8", "S-9", "S-10", "S-11", "S-12", "S-13", "S-14"})
        Me.ComboBox_TP13_1.Location = New System.Drawing.Point(91, 16)
        Me.ComboBox_TP13_1.Name = "ComboBox_TP13_1"
        Me.ComboBox_TP13_1.Size = New System.Drawing.Size(95, 24)
        Me.ComboBox_TP13_1.TabIndex = 8
        '
        'Label_TP13_1
        '
        Me.Label_TP13_1.AutoSize = true
        Me.Label_TP13_1.Location = New System.Drawing.Point(18, 20)
        Me.Label_TP13_1.Name = "Label_TP13_1"
        Me.Label_TP13_1.Size = New System.Drawing.Size(51, 16)
        Me.Label_TP13_1.TabIndex = 6
        Me.Label_TP13_1.Text = "Block 0"
        '
        'TabPage14
        '
        Me.TabPage14.Controls.Add(Me.MyDataGridView_C_TP14_1)
        Me.TabPage14.Location = New System.Drawing.Point(4, 25)
        Me.TabPage14.Name = "TabPage14"
        Me.TabPage14.Size = New System.Drawing.Size(786, 585)
        Me.TabPage14.TabIndex = 14
        Me.TabPage14.Text = "Channels"
        '
        'MyDataGridView_C_TP14_1
        '
        Me.MyDataGridView_C_TP14_1.AllowUserToAddRows = false
        Me.MyDataGridView_C_TP14_1.AllowUserToDeleteRows = false
        Me.MyDataGridView_C_TP14_1.AllowUserToResizeRows = false
        Me.MyDataGridView_C_TP14_1.BackgroundColor = System.Drawing.SystemColors.Control
        Me.MyDataGridView_C_TP14_1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MyDataGridView_C_TP14_1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MyDataGridView_C_TP14_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyDataGridView_C_TP14_1.GridColor = System.Drawing.SystemColors.Control
        Me.MyDataGridView_C_TP14_1.Location = New System.Drawing.Point(0, 0)
        Me.MyDataGridView_C_TP14_1.Name = "MyDataGridView_C_TP14_1"
        Me.MyDataGridView_C_TP14_1.RowHeadersWidth = 20
        Me.MyDataGridView_C_TP14_1.Size = New System.Drawing.Size(786, 585)
        Me.MyDataGridView_C_TP14_1.TabIndex = 2
        '
        'TabPage15
        '
        Me.TabPage15.Controls.Add(Me.MyDataGridView_C_TP15_1)
        Me.TabPage15.Location = New System.Drawing.Point(4, 25)
        Me.TabPage15.Name = "TabPage15"
        Me.TabPage15.Size = New System.Drawing.Size(786, 585)
        Me.TabPage15.TabIndex = 15
        Me.TabPage15.Text = "Channels"
        '
        'MyDataGridView_C_TP15_1
        '
        Me.MyDataGridView_C_TP15_1.AllowUserToAddRows = false
        Me.MyDataGridView_C_TP15_1.AllowUserToDeleteRows = false
        Me.MyDataGridView_C_TP15_1.AllowUserToResizeRows = false
        Me.MyDataGridView_C_TP15_1.BackgroundColor = System.Drawing.SystemColors.Control
        Me.MyDataGridView_C_TP15_1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MyDataGridView_C_TP15_1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MyDataGridView_C_TP15_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MyDataGridView_C_TP15_1.GridColor = System.Drawing.SystemColors.Control
        Me.MyDataGridView_C_TP15_1.Location = New System.Drawing.Point(0, 0)
        Me.MyDataGridView_C_TP15_1.Name = "MyDataGridView_C_TP15_1"
        Me.MyDataGridView_C_TP15_1.RowHeadersWidth = 20
        Me.MyDataGridView_C_TP15_1.Size = New System.Drawing.Size(786, 585)
        Me.MyDataGridView_C_TP15_1.TabIndex = 3
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.BackColor = System.Drawing.SystemColors.Menu
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem(){Me.ToolStripSeparator8, Me.AddNodesToolStripMenuItem, Me.DeleteNodesToolStripMenuItem, Me.CopyNodesToolStripMenuItem, Me.PasteNodesToolStripMenuItem, Me.ToolStripSeparator7, Me.FillSeriesContextMenuStrip1, Me.ToolStripSeparator11, Me.AbcDefContextMenuStrip1, Me.ABCDEFContextMenuStrip2, Me.abcdefContextMenuStrip3, Me.ToolStripSeparator12, Me.ExpandNodesToolStripMenuItem, Me.CollapseNodesToolStripMenuItem, Me.ExpandChildNodesToolStripMenuItem, Me.CollapseChildNodesToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.ShowImageMargin = false
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(163, 340)
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.AutoSize = false
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.NoShowLine = false
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(159, 22)
        Me.ToolStripSeparator8.Text1 = "Nodes"
        '
        'AddNodesToolStripMenuItem
        '
        Me.AddNodesToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem(){Me.ToolStripMenuItemFavLevel0, Me.ToolStripMenuItemSysLevel1, Me.ToolStripSeparator9, Me.ToolStripMenuItemDepLevel2, Me.ToolStripMenuItemSiteLevel2, Me.ToolStripSeparator10, Me.ToolStripMenuItemTGIDLevel3, Me.ToolStripMenuItemFreqLevel3, Me.ToolStripMenuItemUIDLevel3})
        Me.AddNodesToolStripMenuItem.Name = "AddNodesToolStripMenuItem"
        Me.AddNodesToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.AddNodesToolStripMenuItem.Text = "Add"
        '
        'ToolStripMenuItemFavLevel0
        '
        Me.ToolStripMenuItemFavLevel0.Name = "ToolStripMenuItemFavLevel0"
        Me.ToolStripMenuItemFavLevel0.Size = New System.Drawing.Size(137, 22)
        Me.ToolStripMenuItemFavLevel0.Text = "Favorite"
        '
        'ToolStripMenuItemSysLevel1
        '
        Me.ToolStripMenuItemSysLevel1.Name = "ToolStripMenuItemSysLevel1"
        Me.ToolStripMenuItemSysLevel1.Size = New System.Drawing.Size(137, 22)
        Me.ToolStripMenuItemSysLevel1.Text = "System"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.AutoSize = false
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.NoShowLine = false
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(134, 6)
        Me.ToolStripSeparator9.Text1 = ""
        '
        'ToolStripMenuItemDepLevel2
        '
        Me.ToolStripMenuItemDepLevel2.Name = "ToolStripMenuItemDepLevel2"
        Me.ToolStripMenuItemDepLevel2.Size = New System.Drawing.Size(137, 22)
        Me.ToolStripMenuItemDepLevel2.Text = "Department"
        '
        'ToolStripMenuItemSiteLevel2
        '
        Me.ToolStripMenuItemSiteLevel2.Name = "ToolStripMenuItemSiteLevel2"
        Me.ToolStripMenuItemSiteLevel2.Size = New System.Drawing.Size(137, 22)
        Me.ToolStripMenuItemSiteLevel2.Text = "Site"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.AutoSize = false
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.NoShowLine = false
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(134, 6)
        Me.ToolStripSeparator10.Text1 = ""
        '
        'ToolStripMenuItemTGIDLevel3
        '
        Me.ToolStripMenuItemTGIDLevel3.Name = "ToolStripMenuItemTGIDLevel3"
        Me.ToolStripMenuItemTGIDLevel3.Size = New System.Drawing.Size(137, 22)
        Me.ToolStripMenuItemTGIDLevel3.Text = "TGID"
        '
        'ToolStripMenuItemFreqLevel3
        '
        Me.ToolStripMenuItemFreqLevel3.Name = "ToolStripMenuItemFreqLevel3"
        Me.ToolStripMenuItemFreqLevel3.Size = New System.Drawing.Size(137, 22)
        Me.ToolStripMenuItemFreqLevel3.Text = "Frequency"
        '
        'ToolStripMenuItemUIDLevel3
        '
        Me.ToolStripMenuItemUIDLevel3.Name = "ToolStripMenuItemUIDLevel3"
        Me.ToolStripMenuItemUIDLevel3.Size = New System.Drawing.Size(137, 22)
        Me.ToolStripMenuItemUIDLevel3.Text = "UID"
        '
        'DeleteNodesToolStripMenuItem
        '
        Me.DeleteNodesToolStripMenuItem.Name = "DeleteNodesToolStripMenuItem"
        Me.DeleteNodesToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.Delete
        Me.DeleteNodesToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.DeleteNodesToolStripMenuItem.Text = "Delete"
        '
        'CopyNodesToolStripMenuItem
        '
        Me.CopyNodesToolStripMenuItem.Name = "CopyNodesToolStripMenuItem"
        Me.CopyNodesToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C),System.Windows.Forms.Keys)
        Me.CopyNodesToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.CopyNodesToolStripMenuItem.Text = "Copy"
        '
        'PasteNodesToolStripMenuItem
        '
        Me.PasteNodesToolStripMenuItem.Name = "PasteNodesToolStripMenuItem"
        Me.PasteNodesToolStripMenuItem.ShortcutKeyDisplayString = ""
        Me.PasteNodesToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V),System.Windows.Forms.Keys)
        Me.PasteNodesToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.PasteNodesToolStripMenuItem.Text = "Paste"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.AutoSize = false
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.NoShowLine = false
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(159, 22)
        Me.ToolStripSeparator7.Text1 = "Text Tags"
        '
        'FillSeriesContextMenuStrip1
        '
        Me.FillSeriesContextMenuStrip1.Name = "FillSeriesContextMenuStrip1"
        Me.FillSeriesContextMenuStrip1.Size = New System.Drawing.Size(162, 22)
        Me.FillSeriesContextMenuStrip1.Text = "Fill Series"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.AutoSize = false
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.NoShowLine = false
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(159, 22)
        Me.ToolStripSeparator11.Text1 = "Text Tags"
        '
        'AbcDefContextMenuStrip1
        '
        Me.AbcDefContextMenuStrip1.Name = "AbcDefContextMenuStrip1"
        Me.AbcDefContextMenuStrip1.Size = New System.Drawing.Size(162, 22)
        Me.AbcDefContextMenuStrip1.Text = "Abc Def"
        '
        'ABCDEFContextMenuStrip2
        '
        Me.ABCDEFContextMenuStrip2.Name = "ABCDEFContextMenuStrip2"
        Me.ABCDEFContextMenuStrip2.Size = New System.Drawing.Size(162, 22)
        Me.ABCDEFContextMenuStrip2.Text = "ABC DEF"
        '
        'abcdefContextMenuStrip3
        '
        Me.abcdefContextMenuStrip3.Name = "abcdefContextMenuStrip3"
        Me.abcdefContextMenuStrip3.Size = New System.Drawing.Size(162, 22)
        Me.abcdefContextMenuStrip3.Text = "abc def"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.AutoSize = false
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.NoShowLine = false
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(159, 6)
        Me.ToolStripSeparator12.Text1 = ""
        '
        'ExpandNodesToolStripMenuItem
        '
        Me.ExpandNodesToolStripMenuItem.Name = "ExpandNodesToolStripMenuItem"
        Me.ExpandNodesToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.ExpandNodesToolStripMenuItem.Text = "Expand Tree"
        '
        'CollapseNodesToolStripMenuItem
        '
        Me.CollapseNodesToolStripMenuItem.Name = "CollapseNodesToolStripMenuItem"
        Me.CollapseNodesToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.CollapseNodesToolStripMenuItem.Text = "Collapse Tree"
        '
        'ExpandChildNodesToolStripMenuItem
        '
        Me.ExpandChildNodesToolStripMenuItem.Name = "ExpandChildNodesToolStripMenuItem"
        Me.ExpandChildNodesToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.ExpandChildNodesToolStripMenuItem.Text = "Expand Child Nodes"
        '
        'CollapseChildNodesToolStripMenuItem
        '
        Me.CollapseChildNodesToolStripMenuItem.Name = "CollapseChildNodesToolStripMenuItem"
        Me.CollapseChildNodesToolStripMenuItem.Size = New System.Drawing.Size(162, 22)
        Me.CollapseChildNodesToolStripMenuItem.Text = "Collapse Child Nodes"
        '
        'ContextMenuStrip3
        '
        Me.ContextMenuStrip3.BackColor = System.Drawing.SystemColors.Menu
        Me.ContextMenuStrip3.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem(){Me.ToolStripMenuItem6, Me.ToolStripMenuItem7, Me.ToolStripMenuItem8})
        Me.ContextMenuStrip3.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip3.ShowImageMargin = false
        Me.ContextMenuStrip3.Size = New System.Drawing.Size(140, 70)
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A),System.Windows.Forms.Keys)
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(139, 22)
        Me.ToolStripMenuItem6.Text = "Select All"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C),System.Windows.Forms.Keys)
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(139, 22)
        Me.ToolStripMenuItem7.Text = "Copy"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V),System.Windows.Forms.Keys)
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(139, 22)
        Me.ToolStripMenuItem8.Text = "Paste"
        '
        'DynamicDatabase_C
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(1378, 661)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimumSize = New System.Drawing.Size(626, 360)
        Me.Name = "DynamicDatabase_C"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Favorites Lists Editor"
        Me.MenuStrip1.ResumeLayout(false)
        Me.MenuStrip1.PerformLayout
        Me.ContextMenuStrip2.ResumeLayout(false)
        Me.SplitContainer1.Panel1.ResumeLayout(false)
        Me.SplitContainer1.Panel1.PerformLayout
        Me.SplitContainer1.Panel2.ResumeLayout(false)
        CType(Me.SplitContainer1,System.ComponentModel.ISupportInitialize).EndInit
        Me.SplitContainer1.ResumeLayout(false)
        Me.MenuStrip2.ResumeLayout(false)
        Me.MenuStrip2.PerformLayout
        Me.TabControl1.ResumeLayout(false)
        Me.TabPage1.ResumeLayout(false)
        CType(Me.MyDataGridView_C_TP1_1,System.ComponentModel.ISupportInitialize).EndInit
        Me.TabPage2.ResumeLayout(false)
        Me.TabPage2.PerformLayout
        Me.GroupBox_TP1_1.ResumeLayout(false)
        Me.GroupBox_TP1_1.PerformLayout
        Me.TabPage3.ResumeLayout(false)
        Me.GroupBox_TP3_2.ResumeLayout(false)
        Me.GroupBox_TP3_1.ResumeLayout(false)
        Me.GroupBox_TP3_1.PerformLayout
        Me.TabPage4.ResumeLayout(false)
        CType(Me.MyDataGridView_C_TP4_1,System.ComponentModel.ISupportInitialize).EndInit
        Me.TabPage5.ResumeLayout(false)
        CType(Me.MyDataGridView_C_TP5_1,System.ComponentModel.ISupportInitialize).EndInit
        Me.TabPage6.ResumeLayout(false)
        CType(Me.MyDataGridView_C_TP6_1,System.ComponentModel.ISupportInitialize).EndInit
        Me.TabPage9.ResumeLayout(false)
        CType(Me.MyDataGridView_C_TP9_1,System.ComponentModel.ISupportInitialize).EndInit
        Me.TabPage10.ResumeLayout(false)
        CType(Me.MyDataGridView_C_TP10_1,System.ComponentModel.ISupportInitialize).EndInit
        Me.TabPage11.ResumeLayout(false)
        Me.TabPage11.PerformLayout
        CType(Me.MyDataGridView_C_TP11_1,System.ComponentModel.ISupportInitialize).EndInit
        Me.TabPage12.ResumeLayout(false)
        Me.TabPage12.PerformLayout
        CType(Me.MyDataGridView_C_TP12_1,System.ComponentModel.ISupportInitialize).EndInit
        Me.TabPage13.ResumeLayout(false)
        Me.TabPage13.PerformLayout
        Me.TabPage14.ResumeLayout(false)
        CType(Me.MyDataGridView_C_TP14_1,System.ComponentModel.ISupportInitialize).EndInit
        Me.TabPage15.ResumeLayout(false)
        CType(Me.MyDataGridView_C_TP15_1,System.ComponentModel.ISupportInitialize).EndInit
        Me.ContextMenuStrip1.ResumeLayout(false)
        Me.ContextMenuStrip3.ResumeLayout(false)
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub

End Class
