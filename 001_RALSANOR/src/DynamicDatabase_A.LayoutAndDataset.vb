' Builds and lays out this control's editor for channels, scan banks, search banks and the trunk
' list. SetupDataset creates the MAIN DataSet with four tables, each keyed on an integer column.
' It binds eleven channel grids and eleven trunk grids to filtered slices of those tables and
' blocks adding or deleting rows in every grid. It then hooks row-change handlers.
' InitializeControls runs SetupDataset before formatting and sizing the grids. ReSize1 runs on
' load and on every TabControl2 page change; it fits the nested tab controls to fMain.TabPage11
' and stacks the side labels and buttons beside the grid on the current page.
Option Compare Text

Partial Public Class DynamicDatabase_A
    Inherits UserControl

    ''' <summary>
    ''' Layout runs first; DynTBS_A.Updates is called only when DynTBS_A has been created.
    ''' </summary>
    Private Sub DynamicDatabase_A_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ReSize1()
        If DynTBS_A IsNot Nothing Then DynTBS_A.Updates()
    End Sub

    ''' <summary>
    ''' A different outer page puts the side buttons next to a different grid, so the layout is
    ''' redone. ToolTip1 is destroyed on a page change of any of the three tab controls.
    ''' </summary>
    Private Sub TabControl2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl2.SelectedIndexChanged
        ReSize1()
        If ToolTip1 IsNot Nothing Then ToolTip1.Destroy()
    End Sub

    ''' <summary>
    ''' An inner page change does not rerun ReSize1; it only destroys ToolTip1 when it exists.
    ''' </summary>
    Private Sub TabControl3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl3.SelectedIndexChanged
        If ToolTip1 IsNot Nothing Then ToolTip1.Destroy()
    End Sub

    Private Sub TabControl5_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl5.SelectedIndexChanged
        If ToolTip1 IsNot Nothing Then ToolTip1.Destroy()
    End Sub

    ''' <summary>
    ''' The sizes form a chain, each taken from the one before. For example, a TabPage11 of 800 by
    ''' 600 gives TabControl2 799 by 600, and TabControl5 and TabControl3 both 791 by 571.
    ''' </summary>
    Public Sub ReSize1()
        TabControl2.Width = fMain.TabPage11.Width - 1
        TabControl2.Height = fMain.TabPage11.Height
        TabControl5.Width = TabControl2.Width - 8
        TabControl5.Height = TabControl2.Height - 29
        TabControl3.Width = TabControl5.Width
        TabControl3.Height = TabControl5.Height
        ' DynTBS_A gets exactly TabControl2's bounds, so the two occupy the same rectangle.
        DynTBS_A.Bounds = TabControl2.Bounds

        Dim oo As TabPage = TabControl5.SelectedTab
        Dim top, left As Integer
        ' The match is on the page Name and is case-insensitive under Option Compare Text. A name
        ' matching none of the four cases leaves top and left at 0, so the controls below land at
        ' the top-left corner.
        Select Case TabControl2.SelectedTab.Name
            Case "TabPage22"
                ' On the channel page, the button column starts 15 pixels right of DataGrid11. Its
                ' top follows the selected inner channel page, 28 pixels lower.
                left = DataGrid11.Right + 15
                oo = TabControl5.SelectedTab
                top = oo.Top + 28

                Label16.Text = "All Channels"

            Case "TabPage23"
                ' The search grid is not inside a nested tab control, so top is taken from the
                ' outer page with a 2-pixel offset, and the gap to DataGrid3 is 11 pixels.
                left = DataGrid3.Right + 11
                oo = TabControl2.SelectedTab
                top = oo.Top + 2

                Label16.Text = "Search Banks"

            Case "TabPage24"
                ' On the trunk page, the column is placed like the channel page, but from
                ' DataGrid31 and TabControl3's selected page.
                left = DataGrid31.Right + 15
                oo = TabControl3.SelectedTab
                top = oo.Top + 28

                Label16.Text = "All Trunk List"

            Case "TabPage25"
                ' On this page, left is a fixed 660 and top comes from DynTBS_A's first page
                ' rather than from a grid.
                left = 660
                top = DynTBS_A.TabPage1.Top + 38
        End Select

        ' Label17, Button33 and Button32 are placed on every page. With top 40 and left 500,
        ' Label17 goes to (514, 40), Button33 to (500, 55), and Button32 to 4 pixels under
        ' Button33's new bottom.
        Label17.Top = top
        Label17.Left = left + 14
        Button33.Top = top + 15
        Button33.Left = left
        Button32.Top = Button33.Bottom + 4
        Button32.Left = left

        ' On TabPage25, only Label17, Button33 and Button32 stay visible; the other ten controls
        ' are hidden and keep their old positions.
        If TabControl2.SelectedTab.Name = "TabPage25" Then

            Label16.Visible = False
            Button36.Visible = False
            Button1.Visible = False
            Button2.Visible = False
            Button3.Visible = False
            Button38.Visible = False
            Button39.Visible = False
            Button43.Visible = False
            Button4.Visible = False
            Button6.Visible = False

        Else

            Label16.Visible = True
            Button36.Visible = True
            Button1.Visible = True
            Button2.Visible = True
            Button3.Visible = True
            Button38.Visible = True
            Button39.Visible = True
            Button43.Visible = True
            ' The search-bank page hides Button4 but still positions it. Button6 is placed from
            ' Button4's bounds either way, so its position is the same whether Button4 shows or
            ' not.
            If TabControl2.SelectedTab.Name = "TabPage23" Then
                Button4.Visible = False
            Else
                Button4.Visible = True
            End If
            Button6.Visible = True

            ' The second stack starts 83 pixels below top. Each Top reads the Bottom of the
            ' control placed just before it, so reordering these assignments would shift the
            ' stack.
            Label16.Top = top + 70
            Label16.Left = left + 16
            Button36.Top = top + 83
            Button36.Left = left
            Button1.Top = Button36.Bottom + 4
            Button1.Left = left
            Button2.Top = Button1.Bottom + 4
            Button2.Left = left
            Button3.Top = Button2.Bottom + 4
            Button3.Left = left
            Button38.Top = Button3.Bottom + 4
            Button38.Left = left
            Button39.Top = Button38.Bottom + 4
            Button39.Left = left
            Button43.Top = Button39.Bottom + 4
            Button43.Left = left
            Button4.Top = Button43.Bottom + 4
            Button4.Left = left
            Button6.Top = Button4.Bottom + 4
            Button6.Left = left
        End If
    End Sub

    ''' <summary>
    ''' SetupDataset runs first so every grid is bound before formatting. The width loops below read
    ''' TableStyles(0) of DataGrid11 and DataGrid31, so those grids must hold at least one table
    ''' style by that point.
    ''' </summary>
    Public Sub InitializeControls()
        SetupDataset()
        FormatDataChannelGrid(DataGrid11)
        FormatDataChannelGrid(DataGrid12)
        FormatDataChannelGrid(DataGrid13)
        FormatDataChannelGrid(DataGrid14)
        FormatDataChannelGrid(DataGrid15)
        FormatDataChannelGrid(DataGrid16)
        FormatDataChannelGrid(DataGrid17)
        FormatDataChannelGrid(DataGrid18)
        FormatDataChannelGrid(DataGrid19)
        FormatDataChannelGrid(DataGrid20)
        FormatDataChannelGrid(DataGrid21)
        FormatDataScanGrid()
        FormatDataSearchGrid()
        FormatDataTrunkListBank(DataGrid31)
        FormatDataTrunkListBank(DataGrid32)
        FormatDataTrunkListBank(DataGrid33)
        FormatDataTrunkListBank(DataGrid34)
        FormatDataTrunkListBank(DataGrid35)
        FormatDataTrunkListBank(DataGrid36)
        FormatDataTrunkListBank(DataGrid37)
        FormatDataTrunkListBank(DataGrid38)
        FormatDataTrunkListBank(DataGrid39)
        FormatDataTrunkListBank(DataGrid40)
        FormatDataTrunkListBank(DataGrid41)


        ' Only column styles with a non-empty MappingName count toward the width, each adding its
        ' Width plus 1 pixel.
        Dim ChannelColumn As Integer
        Dim LastChannelColumn, ChannelGridWidth, TrunkGridWidth, LastTrunkColumn, TrunkColumn As Integer
        LastChannelColumn = DataGrid11.TableStyles(0).GridColumnStyles.Count - 1
        For ChannelColumn = 0 To LastChannelColumn
            If DataGrid11.TableStyles(0).GridColumnStyles.Item(ChannelColumn).MappingName <> String.Empty Then ChannelGridWidth = ChannelGridWidth + DataGrid11.TableStyles(0).GridColumnStyles.Item(ChannelColumn).Width + 1
        Next

        ' The row header is added once. For example, mapped columns of 50, 80 and 40 with a
        ' 20-pixel header give 51 + 81 + 41 + 20 = 193, and all eleven channel grids take that
        ' width.
        ChannelGridWidth = ChannelGridWidth + DataGrid11.RowHeaderWidth
        DataGrid11.Width = ChannelGridWidth
        DataGrid12.Width = ChannelGridWidth
        DataGrid13.Width = ChannelGridWidth
        DataGrid14.Width = ChannelGridWidth
        DataGrid15.Width = ChannelGridWidth
        DataGrid16.Width = ChannelGridWidth
        DataGrid17.Width = ChannelGridWidth
        DataGrid18.Width = ChannelGridWidth
        DataGrid19.Width = ChannelGridWidth
        DataGrid20.Width = ChannelGridWidth
        DataGrid21.Width = ChannelGridWidth


        ' Trunk list columns add 3 pixels each instead of 1, and all 11 trunk grids then take
        ' DataGrid31's width.
        LastTrunkColumn = DataGrid31.TableStyles.Item(0).GridColumnStyles.Count - 1
        For TrunkColumn = 0 To LastTrunkColumn
            If DataGrid31.TableStyles.Item(0).GridColumnStyles.Item(TrunkColumn).MappingName <> String.Empty Then TrunkGridWidth = TrunkGridWidth + DataGrid31.TableStyles.Item(0).GridColumnStyles.Item(TrunkColumn).Width + 3
        Next

        ' The same pattern applies to the trunk grids: mapped widths plus 3 each, plus
        ' DataGrid31's row header.
        TrunkGridWidth = TrunkGridWidth + DataGrid31.RowHeaderWidth
        DataGrid31.Width = TrunkGridWidth
        DataGrid32.Width = TrunkGridWidth
        DataGrid33.Width = TrunkGridWidth
        DataGrid34.Width = TrunkGridWidth
        DataGrid35.Width = TrunkGridWidth
        DataGrid36.Width = TrunkGridWidth
        DataGrid37.Width = TrunkGridWidth
        DataGrid38.Width = TrunkGridWidth
        DataGrid39.Width = TrunkGridWidth
        DataGrid40.Width = TrunkGridWidth
        DataGrid41.Width = TrunkGridWidth
    End Sub

    ''' <summary>
    ''' Each call builds a new DataSet, new tables and new global views, then rebinds every grid, so
    ''' the grids show only what is loaded into GDSMain after this call.
    ''' </summary>
    Public Sub SetupDataset()
        Dim CM As CurrencyManager
        Dim DtaV As DataView
        Dim Rng As Integer

        GDSMain = Nothing
        GDSMain = New DataSet
        GDSMain.DataSetName = "MAIN"
        GDVChannels_A = New DataView
        GDVScan_A = New DataView
        GDVSearch_A = New DataView
        GDVTrunkListBank_A = New DataView

        ' The CHANNELS table is keyed on Channel. Adding a second row with an existing channel
        ' number raises a ConstraintException. Frequency is held as Decimal, so values keep their
        ' exact decimal digits.
        Dim DtaT1 As New DataTable("CHANNELS")
        Dim Chan As New DataColumn("Channel", GetType(System.Int32))
        Dim Freq As New DataColumn("Frequency", GetType(System.Decimal))
        Dim Tone As New DataColumn("Tone", GetType(System.String))
        Dim TxtTg As New DataColumn("Text Tag", GetType(System.String))
        Dim Att As New DataColumn("Att", GetType(System.Boolean))
        Dim LO As New DataColumn("LO", GetType(System.Boolean))
        Dim Beep As New DataColumn("Beep", GetType(System.Boolean))
        Dim Rec As New DataColumn("Record", GetType(System.Boolean))
        Dim Trnk As New DataColumn("Trunk", GetType(System.Boolean))
        Dim Pri As New DataColumn("Pri", GetType(System.Boolean))
        Dim Delay As New DataColumn("Delay", GetType(System.String))
        Dim RxMode As New DataColumn("Mode", GetType(System.String))
        Dim Stps As New DataColumn("Steps", GetType(System.String))
        ' A one-element array is used because PrimaryKey takes an array even for a single key
        ' column.
        Dim DKeys(0) As DataColumn
        DtaT1.Columns.Add(Chan)
        DtaT1.Columns.Add(Freq)
        DtaT1.Columns.Add(Tone)
        DtaT1.Columns.Add(TxtTg)
        DtaT1.Columns.Add(Att)
        DtaT1.Columns.Add(LO)
        DtaT1.Columns.Add(Beep)
        DtaT1.Columns.Add(Rec)
        DtaT1.Columns.Add(Trnk)
        DtaT1.Columns.Add(Pri)
        DtaT1.Columns.Add(Delay)
        DtaT1.Columns.Add(RxMode)
        DtaT1.Columns.Add(Stps)
        DKeys(0) = Chan
        DtaT1.PrimaryKey = DKeys
        GDSMain.Tables.Add(DtaT1)
        GDVChannels_A.Table = DtaT1
        ' AllowNew on the global view applies only to grids bound to this view directly. The
        ' per-grid views made further down are locked separately.
        GDVChannels_A.AllowNew = False


        ' Scan banks are keyed on Bank and hold only a text tag per bank.
        Dim DtaT2 As New DataTable("SCAN BANKS")
        Dim Bank2 As New DataColumn("Bank", GetType(System.Int32))
        Dim TxtTg2 As New DataColumn("Text Tag", GetType(System.String))
        Dim DKeys2(0) As DataColumn
        DtaT2.Columns.Add(Bank2)
        DtaT2.Columns.Add(TxtTg2)
        DKeys2(0) = Bank2
        DtaT2.PrimaryKey = DKeys2
        GDSMain.Tables.Add(DtaT2)
        GDVScan_A.Table = DtaT2
        GDVScan_A.AllowNew = False


        ' Search banks are keyed on Bank and carry a lower and upper limit frequency as Decimal,
        ' plus mode and step strings.
        Dim DtaT3 As New DataTable("SEARCH BANKS")
        Dim Bank3 As New DataColumn("Bank", GetType(System.Int32))
        Dim LoFreq3 As New DataColumn("Lower Limit Freq", GetType(System.Decimal))
        Dim UpFreq3 As New DataColumn("Upper Limit Freq", GetType(System.Decimal))
        Dim TxtTg3 As New DataColumn("Text Tag", GetType(System.String))
        Dim Mode3 As New DataColumn("Mode", GetType(System.String))
        Dim Steps3 As New DataColumn("Steps", GetType(System.String))
        Dim DKeys3(0) As DataColumn
        DtaT3.Columns.Add(Bank3)
        DtaT3.Columns.Add(LoFreq3)
        DtaT3.Columns.Add(UpFreq3)
        DtaT3.Columns.Add(TxtTg3)
        DtaT3.Columns.Add(Mode3)
        DtaT3.Columns.Add(Steps3)
        DKeys3(0) = Bank3
        DtaT3.PrimaryKey = DKeys3
        GDSMain.Tables.Add(DtaT3)
        GDVSearch_A.Table = DtaT3
        GDVSearch_A.AllowNew = False

        ' The trunk list is keyed on List Item. Talk Group ID is stored as a string, not a number.
        Dim DtaT4 As New DataTable("TRUNK LIST")
        Dim ListItem4 As New DataColumn("List Item", GetType(System.Int32))
        Dim TGID4 As New DataColumn("Talk Group ID", GetType(System.String))
        Dim TxtTg4 As New DataColumn("Text Tag", GetType(System.String))
        Dim Beep4 As New DataColumn("Beep", GetType(System.Boolean))
        Dim Rec4 As New DataColumn("Record", GetType(System.Boolean))
        Dim ListTxtTg4 As New DataColumn("List Text Tag", GetType(System.String))
        Dim DKeys4(0) As DataColumn
        DtaT4.Columns.Add(ListItem4)
        DtaT4.Columns.Add(TGID4)
        DtaT4.Columns.Add(TxtTg4)
        DtaT4.Columns.Add(Beep4)
        DtaT4.Columns.Add(Rec4)
        DtaT4.Columns.Add(ListTxtTg4)
        DKeys4(0) = ListItem4
        DtaT4.PrimaryKey = DKeys4
        GDSMain.Tables.Add(DtaT4)
        GDVTrunkListBank_A.Table = DtaT4
        GDVTrunkListBank_A.AllowNew = False

        ' AcceptChanges runs after all four tables are in GDSMain but before any grid is bound and
        ' before the RowChanged handlers are attached.
        AcceptChanges()


        ' Rng is the number of channels per grid, using integer division. For example, MaxChannels
        ' of 500 gives Rng 45, and 11 grids of 45 cover channels 1 to 495.
        Rng = MaxChannels \ 11

        Dim DtaVMgr0 As DataViewManager
        DtaVMgr0 = New DataViewManager(GDSMain)
        ' Both bounds are strict, so grid k (counting from 0) shows channels Rng*k+1 through
        ' Rng*(k+1). With Rng 45, DataGrid11 shows 1 to 45 and DataGrid12 shows 46 to 90.
        DtaVMgr0.DataViewSettings("CHANNELS").RowFilter = "Channel > " & Rng * 0 & "AND Channel < " & Rng * 1 + 1
        ' Each grid gets its own DataViewManager, so each has its own view with its own RowFilter.
        ' All eleven views share the rows of the single CHANNELS table, so an edit in one grid
        ' changes the same table.
        DataGrid11.SetDataBinding(DtaVMgr0, "CHANNELS")
        DtaVMgr0.Dispose()

        DtaVMgr0 = New DataViewManager(GDSMain)
        DtaVMgr0.DataViewSettings("CHANNELS").RowFilter = "Channel > " & Rng * 1 & "AND Channel < " & Rng * 2 + 1
        DataGrid12.SetDataBinding(DtaVMgr0, "CHANNELS")
        DtaVMgr0.Dispose()

        DtaVMgr0 = New DataViewManager(GDSMain)
        DtaVMgr0.DataViewSettings("CHANNELS").RowFilter = "Channel > " & Rng * 2 & "AND Channel < " & Rng * 3 + 1
        DataGrid13.SetDataBinding(DtaVMgr0, "CHANNELS")
        DtaVMgr0.Dispose()

        DtaVMgr0 = New DataViewManager(GDSMain)
        DtaVMgr0.DataViewSettings("CHANNELS").RowFilter = "Channel > " & Rng * 3 & "AND Channel < " & Rng * 4 + 1
        DataGrid14.SetDataBinding(DtaVMgr0, "CHANNELS")
        DtaVMgr0.Dispose()

        DtaVMgr0 = New DataViewManager(GDSMain)
        DtaVMgr0.DataViewSettings("CHANNELS").RowFilter = "Channel > " & Rng * 4 & "AND Channel < " & Rng * 5 + 1
        DataGrid15.SetDataBinding(DtaVMgr0, "CHANNELS")
        DtaVMgr0.Dispose()

        DtaVMgr0 = New DataViewManager(GDSMain)
        DtaVMgr0.DataViewSettings("CHANNELS").RowFilter = "Channel > " & Rng * 5 & "AND Channel < " & Rng * 6 + 1
        DataGrid16.SetDataBinding(DtaVMgr0, "CHANNELS")
        DtaVMgr0.Dispose()

        DtaVMgr0 = New DataViewManager(GDSMain)
        DtaVMgr0.DataViewSettings("CHANNELS").RowFilter = "Channel > " & Rng * 6 & "AND Channel < " & Rng * 7 + 1
        DataGrid17.SetDataBinding(DtaVMgr0, "CHANNELS")
        DtaVMgr0.Dispose()

        DtaVMgr0 = New DataViewManager(GDSMain)
        DtaVMgr0.DataViewSettings("CHANNELS").RowFilter = "Channel > " & Rng * 7 & "AND Channel < " & Rng * 8 + 1
        DataGrid18.SetDataBinding(DtaVMgr0, "CHANNELS")
        DtaVMgr0.Dispose()

        DtaVMgr0 = New DataViewManager(GDSMain)
        DtaVMgr0.DataViewSettings("CHANNELS").RowFilter = "Channel > " & Rng * 8 & "AND Channel < " & Rng * 9 + 1
        DataGrid19.SetDataBinding(DtaVMgr0, "CHANNELS")
        DtaVMgr0.Dispose()

        DtaVMgr0 = New DataViewManager(GDSMain)
        DtaVMgr0.DataViewSettings("CHANNELS").RowFilter = "Channel > " & Rng * 9 & "AND Channel < " & Rng * 10 + 1
        DataGrid20.SetDataBinding(DtaVMgr0, "CHANNELS")
        DtaVMgr0.Dispose()

        DtaVMgr0 = New DataViewManager(GDSMain)
        DtaVMgr0.DataViewSettings("CHANNELS").RowFilter = "Channel > " & Rng * 10 & "AND Channel < " & Rng * 11 + 1
        DataGrid21.SetDataBinding(DtaVMgr0, "CHANNELS")
        DtaVMgr0.Dispose()


        ' The scan and search grids are bound straight to the global views, without a row filter,
        ' so each shows its whole table.
        DataGrid2.DataSource = GDVScan_A
        DataGrid3.DataSource = GDVSearch_A

        DtaVMgr0 = New DataViewManager(GDSMain)
        ' Trunk slices are a fixed 100 items per grid, independent of MaxChannels: DataGrid31
        ' shows items 1 to 100 and DataGrid41 shows 1001 to 1100.
        DtaVMgr0.DataViewSettings("TRUNK LIST").RowFilter = "[List Item] > 0 AND [List Item] < 101"
        DataGrid31.SetDataBinding(DtaVMgr0, "TRUNK LIST")
        DtaVMgr0.Dispose()
        DtaVMgr0 = New DataViewManager(GDSMain)
        DtaVMgr0.DataViewSettings("TRUNK LIST").RowFilter = "[List Item] > 100 AND [List Item] < 201"
        DataGrid32.SetDataBinding(DtaVMgr0, "TRUNK LIST")
        DtaVMgr0.Dispose()
        DtaVMgr0 = New DataViewManager(GDSMain)
        DtaVMgr0.DataViewSettings("TRUNK LIST").RowFilter = "[List Item] > 200 AND [List Item] < 301"
        DataGrid33.SetDataBinding(DtaVMgr0, "TRUNK LIST")
        DtaVMgr0.Dispose()
        DtaVMgr0 = New DataViewManager(GDSMain)
        DtaVMgr0.DataViewSettings("TRUNK LIST").RowFilter = "[List Item] > 300 AND [List Item] < 401"
        DataGrid34.SetDataBinding(DtaVMgr0, "TRUNK LIST")
        DtaVMgr0.Dispose()
        DtaVMgr0 = New DataViewManager(GDSMain)
        DtaVMgr0.DataViewSettings("TRUNK LIST").RowFilter = "[List Item] > 400 AND [List Item] < 501"
        DataGrid35.SetDataBinding(DtaVMgr0, "TRUNK LIST")
        DtaVMgr0.Dispose()
        DtaVMgr0 = New DataViewManager(GDSMain)
        DtaVMgr0.DataViewSettings("TRUNK LIST").RowFilter = "[List Item] > 500 AND [List Item] < 601"
        DataGrid36.SetDataBinding(DtaVMgr0, "TRUNK LIST")
        DtaVMgr0.Dispose()
        DtaVMgr0 = New DataViewManager(GDSMain)
        DtaVMgr0.DataViewSettings("TRUNK LIST").RowFilter = "[List Item] > 600 AND [List Item] < 701"
        DataGrid37.SetDataBinding(DtaVMgr0, "TRUNK LIST")
        DtaVMgr0.Dispose()
        DtaVMgr0 = New DataViewManager(GDSMain)
        DtaVMgr0.DataViewSettings("TRUNK LIST").RowFilter = "[List Item] > 700 AND [List Item] < 801"
        DataGrid38.SetDataBinding(DtaVMgr0, "TRUNK LIST")
        DtaVMgr0.Dispose()
        DtaVMgr0 = New DataViewManager(GDSMain)
        DtaVMgr0.DataViewSettings("TRUNK LIST").RowFilter = "[List Item] > 800 AND [List Item] < 901"
        DataGrid39.SetDataBinding(DtaVMgr0, "TRUNK LIST")
        DtaVMgr0.Dispose()
        DtaVMgr0 = New DataViewManager(GDSMain)
        DtaVMgr0.DataViewSettings("TRUNK LIST").RowFilter = "[List Item] > 900 AND [List Item] < 1001"
        DataGrid40.SetDataBinding(DtaVMgr0, "TRUNK LIST")
        DtaVMgr0.Dispose()
        DtaVMgr0 = New DataViewManager(GDSMain)
        DtaVMgr0.DataViewSettings("TRUNK LIST").RowFilter = "[List Item] > 1000 AND [List Item] < 1101"
        DataGrid41.SetDataBinding(DtaVMgr0, "TRUNK LIST")
        DtaVMgr0.Dispose()


        ' fMain's BindingContext returns the currency manager for the same source and member pair
        ' the grid was bound with. Its List is the DataView the grid displays, and blocking new
        ' and delete there stops the grid from adding or removing rows.
        CM = fMain.BindingContext(DataGrid11.DataSource, DataGrid11.DataMember)
        DtaV = CM.List
        DtaV.AllowNew = False
        DtaV.AllowDelete = False


        CM = fMain.BindingContext(DataGrid12.DataSource, DataGrid12.DataMember)
        DtaV = CM.List
        DtaV.AllowNew = False
        DtaV.AllowDelete = False

        CM = fMain.BindingContext(DataGrid13.DataSource, DataGrid13.DataMember)
        DtaV = CM.List
        DtaV.AllowNew = False
        DtaV.AllowDelete = False

        CM = fMain.BindingContext(DataGrid14.DataSource, DataGrid14.DataMember)
        DtaV = CM.List
        DtaV.AllowNew = False
        DtaV.AllowDelete = False

        CM = fMain.BindingContext(DataGrid15.DataSource, DataGrid15.DataMember)
        DtaV = CM.List
        DtaV.AllowNew = False
        DtaV.AllowDelete = False

        CM = fMain.BindingContext(DataGrid16.DataSource, DataGrid16.DataMember)
        DtaV = CM.List
        DtaV.AllowNew = False
        DtaV.AllowDelete = False

        CM = fMain.BindingContext(DataGrid17.DataSource, DataGrid17.DataMember)
        DtaV = CM.List
        DtaV.AllowNew = False
        DtaV.AllowDelete = False

        CM = fMain.BindingContext(DataGrid18.DataSource, DataGrid18.DataMember)
        DtaV = CM.List
        DtaV.AllowNew = False
        DtaV.AllowDelete = False

        CM = fMain.BindingContext(DataGrid19.DataSource, DataGrid19.DataMember)
        DtaV = CM.List
        DtaV.AllowNew = False
        DtaV.AllowDelete = False

        CM = fMain.BindingContext(DataGrid20.DataSource, DataGrid20.DataMember)
        DtaV = CM.List
        DtaV.AllowNew = False
        DtaV.AllowDelete = False

        CM = fMain.BindingContext(DataGrid21.DataSource, DataGrid21.DataMember)
        DtaV = CM.List
        DtaV.AllowNew = False
        DtaV.AllowDelete = False

        ' DataGrid2 and DataGrid3 have a DataView as DataSource, so this list is GDVScan_A or
        ' GDVSearch_A itself. AllowNew is set again, and AllowDelete is turned off as well.
        CM = fMain.BindingContext(DataGrid2.DataSource, DataGrid2.DataMember)
        DtaV = CM.List
        DtaV.AllowNew = False
        DtaV.AllowDelete = False

        CM = fMain.BindingContext(DataGrid3.DataSource, DataGrid3.DataMember)
        DtaV = CM.List
        DtaV.AllowNew = False
        DtaV.AllowDelete = False

        ' The trunk grids get the same lock as the channel grids, one currency manager at a time.
        CM = fMain.BindingContext(DataGrid31.DataSource, DataGrid31.DataMember)
        DtaV = CM.List
        DtaV.AllowNew = False
        DtaV.AllowDelete = False

        CM = fMain.BindingContext(DataGrid32.DataSource, DataGrid32.DataMember)
        DtaV = CM.List
        DtaV.AllowNew = False
        DtaV.AllowDelete = False

        CM = fMain.BindingContext(DataGrid33.DataSource, DataGrid33.DataMember)
        DtaV = CM.List
        DtaV.AllowNew = False
        DtaV.AllowDelete = False

        CM = fMain.BindingContext(DataGrid34.DataSource, DataGrid34.DataMember)
        DtaV = CM.List
        DtaV.AllowNew = False
        DtaV.AllowDelete = False

        CM = fMain.BindingContext(DataGrid35.DataSource, DataGrid35.DataMember)
        DtaV = CM.List
        DtaV.AllowNew = False
        DtaV.AllowDelete = False

        CM = fMain.BindingContext(DataGrid36.DataSource, DataGrid36.DataMember)
        DtaV = CM.List
        DtaV.AllowNew = False
        DtaV.AllowDelete = False

        CM = fMain.BindingContext(DataGrid37.DataSource, DataGrid37.DataMember)
        DtaV = CM.List
        DtaV.AllowNew = False
        DtaV.AllowDelete = False

        CM = fMain.BindingContext(DataGrid38.DataSource, DataGrid38.DataMember)
        DtaV = CM.List
        DtaV.AllowNew = False
        DtaV.AllowDelete = False

        CM = fMain.BindingContext(DataGrid39.DataSource, DataGrid39.DataMember)
        DtaV = CM.List
        DtaV.AllowNew = False
        DtaV.AllowDelete = False

        CM = fMain.BindingContext(DataGrid40.DataSource, DataGrid40.DataMember)
        DtaV = CM.List
        DtaV.AllowNew = False
        DtaV.AllowDelete = False

        CM = fMain.BindingContext(DataGrid41.DataSource, DataGrid41.DataMember)
        DtaV = CM.List
        DtaV.AllowNew = False
        DtaV.AllowDelete = False

        CM = Nothing

        ' Handlers are attached last and to the newly created tables, so the setup steps above
        ' fire no row-change events. The scan table alone is routed to ScanTable_Changed; the
        ' other three tables share AnyTable_Changed.
        AddHandler GDVChannels_A.Table.RowChanged, AddressOf AnyTable_Changed
        AddHandler GDVScan_A.Table.RowChanged, AddressOf ScanTable_Changed
        AddHandler GDVSearch_A.Table.RowChanged, AddressOf AnyTable_Changed
        AddHandler GDVTrunkListBank_A.Table.RowChanged, AddressOf AnyTable_Changed

    End Sub

End Class
