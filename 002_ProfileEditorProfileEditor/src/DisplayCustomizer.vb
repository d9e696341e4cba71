' Shows a clickable mock-up of a radio display for one of seven layouts and keeps it in step with
' two kinds of tab-separated profile lines: DispColors, holding hex color pairs, and DispOptItems,
' holding the Item name shown in each selectable slot. Init must run first, because it builds the
' Item catalog and every slot that the other methods read. SetControl loads the profile into the
' slots. A click records a slot, and ForeColorChanged1, BackColorChanged1 and SetDisplayItems2
' then edit that slot and write the profile back at once. GetFileColorItems and GetFileDispItems
' fix the group order that maps each line's id to slots.
Imports System.Text

''' <summary>
''' Designer-backed control: New calls InitializeComponent, and DrawDisplay places every slot in the
''' control's own Controls collection, so the slots are child controls positioned by code rather
''' than by the designer.
''' </summary>
Public Class DisplayCustomizer
    ''' <summary>
    ''' Raised with this control's own Name and the slot that just became current, both on a click
    ''' and from SetDefaultButton, so a listener can show that slot's colors or item for editing.
    ''' </summary>
    Public Event SetItemColor(Name As String, Button As DispCustomizeItem)
    ''' <summary>
    ''' The layout given to Init. Every Select Case in the class branches on it, so the groups, ids
    ''' and default slots all follow from this one value.
    ''' </summary>
    Private _Type As Type
    ''' <summary>
    ''' Target of ForeColorChanged1, BackColorChanged1 and SetDisplayItems2. It stays Nothing until
    ''' a slot is clicked or SetDefaultButton runs, and those three methods return without doing
    ''' anything in that case.
    ''' </summary>
    Private _LastDisplayButtonPressed As DispCustomizeItem 'to fix errors when clicking another tab
    ''' <summary>
    ''' Written by Init as bare digits and appended to "ColorLayoutId=" and "DispLayoutId=" when
    ''' lines are rebuilt. The two numberings differ for the same layout, e.g. SimpleTrunk is color
    ''' layout 6 but display layout 2, so they cannot be swapped for each other.
    ''' </summary>
    Private _ColorLayoutId, _DispLayoutId As String

    ''' <summary>
    ''' Catalog of every selectable Item. SetDisplayItems and SetDisplayItems2 look up Items here by
    ''' Name, so an Item that is created but not added can never be restored from the profile or
    ''' chosen by the user.
    ''' </summary>
    Private Itemsist As New List(Of Item)

    ''' <summary>
    ''' One Item per kind of display content. A single instance can sit in several slots at once;
    ''' for example, EmptyItem fills many option and icon slots, and AvoidItem fills all three avoid
    ''' slots. Those slots therefore share one object rather than holding copies.
    ''' </summary>
    Public FuncItem, AttenuatorItem, EmptyItem, DateItem, TimeItem, SIGItem, BatCurrentItem, BatTemperatureItem,
                     BatTemperature_C_Item, BatVoltageItem, Space0Item, VolumeItem, SquelchItem, DigitalStatusItem,
                     TDMASlotItem, KeyItem, DirItem, SystemNameItem, FLNameItem, AvoidItem, DepartmentNameItem,
                     SiteNameItem, ChannelNameItem,
                     ServiceTypeItem,
                     CTCSS_DCS_NACItem, ModulationItem, P_ChItem, IFXItem, LVLItem, RecItem,
                     GpsItem, Priority_ScanItem, Close_CallItem, WX_PriorityItem, Soft1_KeyItem, Space1_Item,
                     Soft2_KeyItem, Space2_Item, Soft3_KeyItem, FrequencyItem, TGIDItem, Info_area_1Item, Info_area_2Item,
                     Volume_and_SquelchItem, Info_area_3Item, NumberTagItem, SystemIdItem, SysSubIDItem, SiteIdItem,
                     WACNItem, NoiseItem, UnitIdItem, UnitIdNameItem, UnitIdName_1Item, UnitIdName_2Item,
                     UnitIdName_3Item, UnitIdName_4Item, RssiItem, Rssi_BarItem, Primary_1Item, Primary_2Item, Primary_3Item,
                     SubInfoItem, HoldItem, ModeDetailAreaItem, BroadcastScreenItem,
                     RepeaterFindItem, SystemTypeItem, D_ErrorCountItem, FilterItem, latitudeItem, longitudeItem, LcnItem, USB_vbusItem, BtItem As Item
    ''' <summary>
    ''' Slots of the current layout in drawing order. DrawDisplay walks it to place controls and
    ''' break rows, UnselectAllButtons clears the highlight from it, and SetDisplayItems searches it
    ''' by Name to find the slot that receives a loaded Item.
    ''' </summary>
    Private DispOptionItemList As New List(Of DispCustomizeItem)

    ''' <summary>
    ''' Every slot any layout can use. Each Init branch assigns only the subset its layout draws,
    ''' and Display_Click handles Click for all of them through WithEvents, so a slot that has been
    ''' assigned is wired without an explicit AddHandler.
    ''' </summary>
    Private WithEvents Func, Option_1, Option_2, Option_3, Option_4, Signal_meter, Battery, Space_0, Option_5, Option_6,
                       Option_7, Option_8, Key_lock, Direction, System_name, System_option, System_avoid,
                       Dept_name, Dept_option, Dept_avoid, Channel_name, Channel_option, Channel_avoid,
                       Option_A, Option_B, Icon_1, Icon_2, Icon_3, Icon_4, Icon_5, Icon_6, Icon_7, Icon_8, Icon_9, Icon_a,
                       Soft1_key, Space_1, Soft2_key, Space_2, Soft3_key,
                       Info_area_1, Info_area_2, Info_area_3, Option_C_1, Option_C_2,
                       Option_A_1, Option_B_1, Option_A_2, Option_B_2, Option_A_3, Option_B_3,
                       Option_A_4, Option_B_4, Option_A_5, Option_B_5,
                       Primary_area_1, Primary_area_2, Primary_area_3, Sub_info_area, Modulation,
                       FrequencyAvoid, FrequencyHold, Mode_detail_area As DispCustomizeItem

    ''' <summary>
    ''' Seven layouts. Init maps each one to a color layout id and a display layout id, and
    ''' SetControl and GetCopy repeat those same numbers as literals.
    ''' </summary>
    Public Enum Type
        SimpleConventional
        SimpleTrunk
        DetailConventional
        DetailTrunk
        Search_CloseCall
        Weather
        Tone_Out
    End Enum

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Fixes the layout ids and recreates the Item catalog and all slots for the given layout. It
    ''' then fills DispOptionItemList and draws it. It has to run before SetControl,
    ''' GetFileColorItems or any edit method, because they all read the fields it assigns. Slot
    ''' defaults set here are later overridden by SetControl wherever the profile has matching
    ''' lines.
    ''' </summary>
    Public Sub Init(Type As Type)
        ' The first numeric argument of the slots in a row adds up to 613, the value given to
        ' full-row slots such as System_name. For example, the top row is Column1 + 4 × Column2 +
        ' Column1 + Column1 = 39 + 496 + 39 + 39 = 613. Changing one of these constants shifts
        ' every row that uses it.
        Dim Column1 As Integer = 39
        Dim Column2 As Integer = 124
        ' Icon_5, Icon_8 and Icon_9 use Column3 + 1. This makes the ten-icon row 7 × 61 + 3 × 62 =
        ' 613, which matches the rows above it.
        Dim Column3 As Integer = 61    'Row01: 1-7, Row02: 8-12
        Dim Column4 As Integer = 35
        ' Column5 and Column6 replace Column4 as the second numeric argument only for the large
        ' name and primary-area slots: 142 in the two simple layouts and 72 in the others.
        ' Mode_detail_area uses Column6 - 2 = 140.
        Dim Column5 As Integer = 72    'height police
        Dim Column6 As Integer = 142   'height name samples

        ' Stored before the branches so that the nested Select Case blocks further down, and all
        ' later calls, see the new layout.
        _Type = Type
        ' Each layout gets a fixed pair of ids, e.g. DetailTrunk becomes color 7 and display 4.
        ' SetControl tests the same numbers as literals, so both places must change together.
        Select Case _Type
            Case DisplayCustomizer.Type.SimpleConventional
                _ColorLayoutId = "1"
                _DispLayoutId = "1"
            Case DisplayCustomizer.Type.SimpleTrunk
                _ColorLayoutId = "6"
                _DispLayoutId = "2"
            Case DisplayCustomizer.Type.DetailConventional
                _ColorLayoutId = "2"
                _DispLayoutId = "3"
            Case DisplayCustomizer.Type.DetailTrunk
                _ColorLayoutId = "7"
                _DispLayoutId = "4"
            Case DisplayCustomizer.Type.Search_CloseCall
                _ColorLayoutId = "3"
                _DispLayoutId = "5"
            Case DisplayCustomizer.Type.Weather
                _ColorLayoutId = "4"
                _DispLayoutId = "6"
            Case DisplayCustomizer.Type.Tone_Out
                _ColorLayoutId = "5"
                _DispLayoutId = "7"
        End Select
        ' Items are recreated on each Init, so any slot built afterwards refers to the new
        ' instances. The third Boolean argument is True only for Func, the three soft keys and
        ' Hold, and the fourth argument is a short text that most Items leave empty.
        FuncItem = New Item("Func", "Func", True, "")
        AttenuatorItem = New Item("ATT", "Attenuator", False, "")
        EmptyItem = New Item("Empty", "(Empty)", False, "")
        DateItem = New Item("Day", "Date", False, "")
        TimeItem = New Item("Time", "Time", False, "")
        SIGItem = New Item("SIG", "Signal Strength", False, "Sig")
        BatCurrentItem = New Item("Battery Current", "Battery Current (SDS150)", False, "")
        BatTemperatureItem = New Item("Battery Temperature", "Battery Temperature Fahrenheit (SDS150)", False, "")
        BatTemperature_C_Item = New Item("Battery Temperature_C", "Battery Temperature Celsius (SDS150)", False, "")
        BatVoltageItem = New Item("BattVoltage", "Battery Voltage", False, "Bat")
        Space0Item = New Item("SP0", "Space 0", False, "Sp 0")
        VolumeItem = New Item("Volume", "Volume", False, "")
        SquelchItem = New Item("Squelch", "Squelch", False, "")
        DigitalStatusItem = New Item("P25Status", "Digital Status", False, "")
        TDMASlotItem = New Item("TdmaSlot", "TDMA Slot", False, "")
        KeyItem = New Item("Key", "Key", False, "")
        DirItem = New Item("Dir", "Direction", False, "Dir")
        SystemNameItem = New Item("SystemName", "System Name", False, "")
        FLNameItem = New Item("FL_Name", "Favorites List Name", False, "")
        AvoidItem = New Item("Avoid", "Avoid", False, "")
        DepartmentNameItem = New Item("DepartmentName", "Department Name", False, "")
        SiteNameItem = New Item("SiteName", "Site Name", False, "")
        ChannelNameItem = New Item("ChannelName", "Channel Name", False, "")
        CTCSS_DCS_NACItem = New Item("CTCSS/DCS", "CTCSS/DCS/NAC", False, "")
        ServiceTypeItem = New Item("ServiceType", "Service Type", False, "")
        ModulationItem = New Item("Modulation", "Modulation", False, "Mod.")
        P_ChItem = New Item("P_Ch", "P-Channel", False, "P-Ch")
        IFXItem = New Item("IFX", "IF Exchange", False, "IFX")
        LVLItem = New Item("LVL", "LVL (Volume Offset)", False, "LVL")
        RecItem = New Item("REC", "REC", False, "")
        GpsItem = New Item("GPS", "GPS", False, "")
        Priority_ScanItem = New Item("PRI", "Priority Scan", False, "Pri")
        Close_CallItem = New Item("CC", "Close Call", False, "Close")
        WX_PriorityItem = New Item("WxPRI", "WX Priority", False, "WX")
        Soft1_KeyItem = New Item("Soft1Key", "Soft1 Key", True, "")
        Space1_Item = New Item("SP1", "Space 1", False, "S1")
        Soft2_KeyItem = New Item("Soft2Key", "Soft2 Key", True, "")
        Space2_Item = New Item("SP2", "Space 2", False, "S2")
        Soft3_KeyItem = New Item("Soft3 Key", "Soft3 Key", True, "")
        FrequencyItem = New Item("Frequency", "Frequency", False, "")
        TGIDItem = New Item("TGID", "TGID", False, "")
        Info_area_1Item = New Item("Info Area 1", "Info Area 1", False, "")
        Info_area_2Item = New Item("Info Area 2", "Info Area 2", False, "")
        Volume_and_SquelchItem = New Item("Volume&Squelch", "Volume and Squelch", False, "")
        Info_area_3Item = New Item("Info Area 3", "Info Area 3", False, "")
        NumberTagItem = New Item("NumberTag", "Number Tag", False, "")
        SystemIdItem = New Item("SystemId", "System/Network ID", False, "")
        SysSubIDItem = New Item("SysSubID", "RF Sub System(RFSS) ID", False, "")
        SiteIdItem = New Item("SiteId", "Site ID", False, "")
        WACNItem = New Item("WACN", "WACN", False, "")
        NoiseItem = New Item("Noise", "Noise", False, "")
        UnitIdItem = New Item("UnitId", "Unit ID", False, "")
        UnitIdNameItem = New Item("UnitIdName", "Unit ID Name", False, "")
        UnitIdName_1Item = New Item("UnitIdName_1", "Unit ID Name 1 ( 1-16)", False, "")
        UnitIdName_2Item = New Item("UnitIdName_2", "Unit ID Name 2 (17-30)", False, "")
        UnitIdName_3Item = New Item("UnitIdName_3", "Unit ID Name 3 (31-46)", False, "")
        UnitIdName_4Item = New Item("UnitIdName_4", "Unit ID Name 4 (47-60)", False, "")
        RssiItem = New Item("Rssi", "RSSI", False, "")
        Rssi_BarItem = New Item("Rssi Bar", "RSSI Graph", False, "")
        Primary_1Item = New Item("Primary1", "Primary Area-1", False, "")
        Primary_2Item = New Item("Primary2", "Primary Area-2", False, "")
        Primary_3Item = New Item("Primary3", "Primary Area-3", False, "")
        SubInfoItem = New Item("SubInfo", "Sub Info", False, "")
        HoldItem = New Item("Hold", "Hold", True, "")
        ModeDetailAreaItem = New Item("DetailInfo", "Detail Info", False, "")
        BroadcastScreenItem = New Item("SCR", "Broadcast Screen", False, "Broad")
        RepeaterFindItem = New Item("REP", "Repeater Find", False, "Rep")
        SystemTypeItem = New Item("SystemType", "System Type", False, "")
        D_ErrorCountItem = New Item("D_ErrorCount", "Digital Error Count", False, "")
        FilterItem = New Item("Filter", "Filter", False, "")
        latitudeItem = New Item("latitude", "Latitude", False, "")
        longitudeItem = New Item("longitude", "Longitude", False, "")
        LcnItem = New Item("Lcn", "LCN", False, "")
        USB_vbusItem = New Item("USB2_vbus", "USB Vbus Voltage", False, "")
        BtItem = New Item("Bluetooth", "Bluetooth (SDS150)", False, "BT")

        'now add function to Itemsist
        Itemsist.Clear()
        ' Itemsist is cleared first so that a second Init does not append a second set of Items. A
        ' duplicate Name would matter because the lookup in SetDisplayItems keeps the last match
        ' it finds.
        Itemsist.Add(FuncItem)
        Itemsist.Add(AttenuatorItem)
        Itemsist.Add(EmptyItem)
        Itemsist.Add(DateItem)
        Itemsist.Add(TimeItem)
        Itemsist.Add(SIGItem)
        Itemsist.Add(BatCurrentItem)
        Itemsist.Add(BatTemperatureItem)
        Itemsist.Add(BatTemperature_C_Item)
        Itemsist.Add(BatVoltageItem)
        Itemsist.Add(Space0Item)
        Itemsist.Add(VolumeItem)
        Itemsist.Add(SquelchItem)
        Itemsist.Add(DigitalStatusItem)
        Itemsist.Add(TDMASlotItem)
        Itemsist.Add(KeyItem)
        Itemsist.Add(DirItem)
        Itemsist.Add(SystemNameItem)
        Itemsist.Add(FLNameItem)
        Itemsist.Add(AvoidItem)
        Itemsist.Add(DepartmentNameItem)
        Itemsist.Add(SiteNameItem)
        Itemsist.Add(ChannelNameItem)
        Itemsist.Add(ServiceTypeItem)
        Itemsist.Add(CTCSS_DCS_NACItem)
        Itemsist.Add(ModulationItem)
        Itemsist.Add(P_ChItem)
        Itemsist.Add(IFXItem)
        Itemsist.Add(LVLItem)
        Itemsist.Add(RecItem)
        Itemsist.Add(GpsItem)
        Itemsist.Add(Priority_ScanItem)
        Itemsist.Add(Close_CallItem)
        Itemsist.Add(WX_PriorityItem)
        Itemsist.Add(Soft1_KeyItem)
        Itemsist.Add(Space1_Item)
        Itemsist.Add(Soft2_KeyItem)
        Itemsist.Add(Space2_Item)
        Itemsist.Add(Soft3_KeyItem)
        Itemsist.Add(FrequencyItem)
        Itemsist.Add(TGIDItem)
        Itemsist.Add(Info_area_1Item)
        Itemsist.Add(Info_area_2Item)
        Itemsist.Add(Volume_and_SquelchItem)
        Itemsist.Add(Info_area_3Item)
        Itemsist.Add(NumberTagItem)
        Itemsist.Add(SystemIdItem)
        Itemsist.Add(SysSubIDItem)
        Itemsist.Add(SiteIdItem)
        Itemsist.Add(WACNItem)
        Itemsist.Add(NoiseItem)
        Itemsist.Add(UnitIdItem)
        Itemsist.Add(UnitIdNameItem)
        Itemsist.Add(UnitIdName_1Item)
        Itemsist.Add(UnitIdName_2Item)
        Itemsist.Add(UnitIdName_3Item)
        Itemsist.Add(UnitIdName_4Item)
        Itemsist.Add(RssiItem)
        Itemsist.Add(Rssi_BarItem)
        Itemsist.Add(Primary_1Item)
        Itemsist.Add(Primary_2Item)
        Itemsist.Add(Primary_3Item)
        Itemsist.Add(SubInfoItem)
        Itemsist.Add(HoldItem)
        Itemsist.Add(ModeDetailAreaItem)
        Itemsist.Add(BroadcastScreenItem)
        Itemsist.Add(RepeaterFindItem)
        Itemsist.Add(SystemTypeItem)
        Itemsist.Add(D_ErrorCountItem)
        Itemsist.Add(FilterItem)
        Itemsist.Add(latitudeItem)
        Itemsist.Add(longitudeItem)
        Itemsist.Add(LcnItem)
        Itemsist.Add(USB_vbusItem)
        Itemsist.Add(BtItem)

        ' Builds the slots in three layout families. Within each family, a nested Select Case
        ' changes only the default Item of a few slots for the conventional, trunk, search,
        ' weather or tone variant.
        Select Case _Type
            Case DisplayCustomizer.Type.SimpleConventional, DisplayCustomizer.Type.SimpleTrunk
                ' Each slot receives its own name as its first argument. SetDisplayItems later
                ' compares slot Names between DispOptionItemList and the group arrays, so two
                ' slots with the same name would both receive the same loaded Item.
                Func = New DispCustomizeItem("Func", FuncItem, Color.White, Color.Black, Column1, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Fix, False)
                Option_1 = New DispCustomizeItem("Option_1", AttenuatorItem, Color.White, Color.Black, Column2, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Small, False)
                Option_2 = New DispCustomizeItem("Option_2", EmptyItem, Color.White, Color.Black, Column2, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Small, False)
                Option_3 = New DispCustomizeItem("Option_3", DateItem, Color.White, Color.Black, Column2, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Small, False)
                Option_4 = New DispCustomizeItem("Option_4", TimeItem, Color.White, Color.Black, Column2, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Small, False)
                Signal_meter = New DispCustomizeItem("Signal_meter", SIGItem, Color.White, Color.Black, Column1, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Fix, False)
                ' Battery is built with True as its last argument, and so are the other slots that
                ' finish a visual row, such as Direction, System_name and Icon_a. DrawDisplay
                ' starts a new row after any slot whose LastColumn is set.
                Battery = New DispCustomizeItem("Battery", BatVoltageItem, Color.White, Color.Black, Column1, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Fix, True)
                Space_0 = New DispCustomizeItem("Space_0", Space0Item, Color.White, Color.Black, Column1, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Fix, False)
                Option_5 = New DispCustomizeItem("Option_5", VolumeItem, Color.White, Color.Black, Column2, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Small, False)
                Option_6 = New DispCustomizeItem("Option_6", SquelchItem, Color.White, Color.Black, Column2, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Small, False)
                Option_7 = New DispCustomizeItem("Option_7", DigitalStatusItem, Color.White, Color.Black, Column2, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Small, False)
                Option_8 = New DispCustomizeItem("Option_8", TDMASlotItem, Color.White, Color.Black, Column2, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Small, False)
                Key_lock = New DispCustomizeItem("Key_lock", KeyItem, Color.White, Color.Black, Column1, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Fix, False)
                Direction = New DispCustomizeItem("Direction", DirItem, Color.White, Color.Black, Column1, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Fix, True)
                ' The name slots take the whole 613 width and the tall Column6 height in the
                ' simple layouts. Their avoid slots sit on the next line as System_option 545 plus
                ' System_avoid 67, which is 612.
                System_name = New DispCustomizeItem("System_name", SystemNameItem, Color.OrangeRed, Color.Black, 613, Column6, DispCustomizeItem.SizeFont.Large, DispCustomizeItem.DispItemType.Fix, True)
                System_option = New DispCustomizeItem("System_option", FLNameItem, Color.OrangeRed, Color.Black, 545, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Huge, False)
                System_avoid = New DispCustomizeItem("System_avoid", AvoidItem, Color.OrangeRed, Color.Black, 67, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Fix, True)
                Dept_name = New DispCustomizeItem("Dept_name", DepartmentNameItem, Color.DarkOrange, Color.Black, 613, Column6, DispCustomizeItem.SizeFont.Large, DispCustomizeItem.DispItemType.Fix, True)
                Dept_avoid = New DispCustomizeItem("Dept_avoid", AvoidItem, Color.DarkOrange, Color.Black, 67, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Fix, True)
                Channel_name = New DispCustomizeItem("Channel_name", ChannelNameItem, Color.Gold, Color.Black, 613, Column6, DispCustomizeItem.SizeFont.Large, DispCustomizeItem.DispItemType.Fix, True)
                Channel_avoid = New DispCustomizeItem("Channel_avoid", AvoidItem, Color.Gold, Color.Black, 67, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Fix, True)
                ' Option_A 306 + Option_B 307 = 613 fills one row. Only Option_B ends the row.
                Option_A = New DispCustomizeItem("Option_A", ServiceTypeItem, Color.DarkSalmon, Color.Black, 306, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Large, False)
                Option_B = New DispCustomizeItem("Option_B", CTCSS_DCS_NACItem, Color.DarkSalmon, Color.Black, 307, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Large, True)
                Icon_1 = New DispCustomizeItem("Icon_1", ModulationItem, Color.White, Color.Black, Column3, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Icon, False)
                Icon_2 = New DispCustomizeItem("Icon_2", P_ChItem, Color.White, Color.Black, Column3, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Icon, False)
                Icon_3 = New DispCustomizeItem("Icon_3", IFXItem, Color.White, Color.Black, Column3, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Icon, False)
                Icon_4 = New DispCustomizeItem("Icon_4", LVLItem, Color.White, Color.Black, Column3, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Icon, False)
                ' Icon_5 starts with EmptyItem in every layout, so it shows nothing until the
                ' profile or the user assigns an Item to it.
                Icon_5 = New DispCustomizeItem("Icon_5", EmptyItem, Color.White, Color.Black, Column3 + 1, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Icon, False)
                Icon_6 = New DispCustomizeItem("Icon_6", RecItem, Color.White, Color.Black, Column3, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Icon, False)
                Icon_7 = New DispCustomizeItem("Icon_7", GpsItem, Color.White, Color.Black, Column3, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Icon, False)
                Icon_8 = New DispCustomizeItem("Icon_8", Priority_ScanItem, Color.White, Color.Black, Column3 + 1, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Icon, False)
                Icon_9 = New DispCustomizeItem("Icon_9", Close_CallItem, Color.White, Color.Black, Column3 + 1, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Icon, False)
                Icon_a = New DispCustomizeItem("Icon_a", WX_PriorityItem, Color.White, Color.Black, Column3, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Icon, True)
                ' Soft-key row: 3 × 191 + 2 × 20 = 613, with all five slots 42 high. This row is
                ' identical in all three families.
                Soft1_key = New DispCustomizeItem("Soft1_key", Soft1_KeyItem, Color.White, Color.Black, 191, 42, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Fix, False)
                Space_1 = New DispCustomizeItem("Space_1", Space1_Item, Color.White, Color.Black, 20, 42, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Fix, False)
                Soft2_key = New DispCustomizeItem("Soft2_key", Soft2_KeyItem, Color.White, Color.Black, 191, 42, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Fix, False)
                Space_2 = New DispCustomizeItem("Space_2", Space2_Item, Color.White, Color.Black, 20, 42, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Fix, False)
                Soft3_key = New DispCustomizeItem("Soft3_key", Soft3_KeyItem, Color.White, Color.Black, 191, 42, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Fix, False)

                ' The conventional and trunk variants differ only in the default content of
                ' Dept_option and Channel_option: EmptyItem and FrequencyItem versus SiteNameItem
                ' and TGIDItem.
                Select Case _Type
                    Case DisplayCustomizer.Type.SimpleConventional
                        Dept_option = New DispCustomizeItem("Dept_option", EmptyItem, Color.DarkOrange, Color.Black, 545, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Huge, False)
                        Channel_option = New DispCustomizeItem("Channel_option", FrequencyItem, Color.Gold, Color.Black, 545, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Huge, False)
                    Case DisplayCustomizer.Type.SimpleTrunk
                        Dept_option = New DispCustomizeItem("Dept_option", SiteNameItem, Color.DarkOrange, Color.Black, 545, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Huge, False)
                        Channel_option = New DispCustomizeItem("Channel_option", TGIDItem, Color.Gold, Color.Black, 545, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Huge, False)
                End Select
                ' Cleared before refilling so a repeated Init does not keep slots from the earlier
                ' layout. The array order below is exactly the on-screen order.
                DispOptionItemList.Clear()
                DispOptionItemList.AddRange({Func, Option_1, Option_2, Option_3, Option_4, Signal_meter, Battery, Space_0, Option_5, Option_6, Option_7, Option_8, Key_lock, Direction,
                                 System_name, System_option, System_avoid, Dept_name, Dept_option, Dept_avoid,
                                 Channel_name, Channel_option, Channel_avoid, Option_A, Option_B, Icon_1, Icon_2, Icon_3, Icon_4, Icon_5,
                                 Icon_6, Icon_7, Icon_8, Icon_9, Icon_a, Soft1_key, Space_1, Soft2_key, Space_2, Soft3_key})
            ' The detail family drops Space_0, Option_5, Option_6, Option_A and Option_B. It adds
            ' three info-area rows and up to ten paired A/B option slots, and it uses the shorter
            ' Column5 height for the name rows.
            Case DisplayCustomizer.Type.DetailConventional, DisplayCustomizer.Type.DetailTrunk
                Func = New DispCustomizeItem("Func", FuncItem, Color.White, Color.Black, Column1, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Fix, False)
                Option_1 = New DispCustomizeItem("Option_1", AttenuatorItem, Color.White, Color.Black, Column2, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Small, False)
                Option_2 = New DispCustomizeItem("Option_2", EmptyItem, Color.White, Color.Black, Column2, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Small, False)
                Option_3 = New DispCustomizeItem("Option_3", DateItem, Color.White, Color.Black, Column2, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Small, False)
                Option_4 = New DispCustomizeItem("Option_4", TimeItem, Color.White, Color.Black, Column2, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Small, False)
                Signal_meter = New DispCustomizeItem("Signal_meter", SIGItem, Color.White, Color.Black, Column1, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Fix, False)
                Battery = New DispCustomizeItem("Battery", BatVoltageItem, Color.White, Color.Black, Column1, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Fix, True)
                ' Second row: Info_area_1 287 + Option_7 124 + Option_8 124 + Key_lock 39 +
                ' Direction 39 = 613. The 287 width takes the place of the Space_0, Option_5 and
                ' Option_6 slots used in the simple layouts.
                Info_area_1 = New DispCustomizeItem("Info_area_1", Info_area_1Item, Color.White, Color.Black, 287, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Fix, False)
                Option_7 = New DispCustomizeItem("Option_7", DigitalStatusItem, Color.White, Color.Black, Column2, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Small, False)
                Option_8 = New DispCustomizeItem("Option_8", TDMASlotItem, Color.White, Color.Black, Column2, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Small, False)
                Key_lock = New DispCustomizeItem("Key_lock", KeyItem, Color.White, Color.Black, Column1, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Fix, False)
                Direction = New DispCustomizeItem("Direction", DirItem, Color.White, Color.Black, Column1, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Fix, True)
                ' Info_area_2 306 + Option_C_1 307 = 613, and Info_area_3 and Option_C_2 repeat
                ' that split on the next row.
                Info_area_2 = New DispCustomizeItem("Info_area_2", Info_area_2Item, Color.White, Color.Black, 306, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Fix, False)
                Option_C_1 = New DispCustomizeItem("Option_C_1", Volume_and_SquelchItem, Color.White, Color.Black, 307, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Large, True)
                Info_area_3 = New DispCustomizeItem("Info_area_3", Info_area_3Item, Color.White, Color.Black, 306, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Fix, False)
                Option_C_2 = New DispCustomizeItem("Option_C_2", NumberTagItem, Color.White, Color.Black, 307, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Large, True)
                System_name = New DispCustomizeItem("System_name", SystemNameItem, Color.OrangeRed, Color.Black, 613, Column5, DispCustomizeItem.SizeFont.Large, DispCustomizeItem.DispItemType.Fix, True)
                System_option = New DispCustomizeItem("System_option", FLNameItem, Color.OrangeRed, Color.Black, 545, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Huge, False)
                System_avoid = New DispCustomizeItem("System_avoid", AvoidItem, Color.OrangeRed, Color.Black, 67, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Fix, True)
                Dept_name = New DispCustomizeItem("Dept_name", DepartmentNameItem, Color.DarkOrange, Color.Black, 613, Column5, DispCustomizeItem.SizeFont.Large, DispCustomizeItem.DispItemType.Fix, True)
                Dept_avoid = New DispCustomizeItem("Dept_avoid", AvoidItem, Color.DarkOrange, Color.Black, 67, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Fix, True)
                Channel_name = New DispCustomizeItem("Channel_name", ChannelNameItem, Color.Gold, Color.Black, 613, Column5, DispCustomizeItem.SizeFont.Large, DispCustomizeItem.DispItemType.Fix, True)
                Channel_avoid = New DispCustomizeItem("Channel_avoid", AvoidItem, Color.Gold, Color.Black, 67, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Fix, True)
                ' Option_A_1 and Option_B_1 are drawn in Gold, which matches the channel rows,
                ' while the remaining A/B pairs use DarkSalmon.
                Option_A_1 = New DispCustomizeItem("Option_A_1", ServiceTypeItem, Color.Gold, Color.Black, 306, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Large, False)
                Option_B_1 = New DispCustomizeItem("Option_B_1", CTCSS_DCS_NACItem, Color.Gold, Color.Black, 307, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Large, True)
                Option_A_2 = New DispCustomizeItem("Option_A_2", SystemIdItem, Color.DarkSalmon, Color.Black, 306, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Large, False)

                Option_A_3 = New DispCustomizeItem("Option_A_3", SysSubIDItem, Color.DarkSalmon, Color.Black, 306, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Large, False)
                Option_B_3 = New DispCustomizeItem("Option_B_3", SiteIdItem, Color.DarkSalmon, Color.Black, 307, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Large, True)
                Option_A_4 = New DispCustomizeItem("Option_A_4", WACNItem, Color.DarkSalmon, Color.Black, 306, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Large, False)
                ' Only the default of Option_B_4 depends on the radio type chosen in Main:
                ' NoiseItem for the two listed types and BatVoltageItem for any other. A profile
                ' line can still replace it in SetControl.
                If Main._RadioType = Main.RadioType.SDS200 OrElse Main._RadioType = Main.RadioType.SDS200E Then
                    Option_B_4 = New DispCustomizeItem("Option_B_4", NoiseItem, Color.DarkSalmon, Color.Black, 307, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Large, True)
                Else 'SDS150
                    Option_B_4 = New DispCustomizeItem("Option_B_4", BatVoltageItem, Color.DarkSalmon, Color.Black, 307, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Large, True)
                End If
                Option_A_5 = New DispCustomizeItem("Option_A_5", UnitIdItem, Color.DarkSalmon, Color.Black, 306, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Large, False)
                Option_B_5 = New DispCustomizeItem("Option_B_5", RssiItem, Color.DarkSalmon, Color.Black, 307, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Large, True)
                Icon_1 = New DispCustomizeItem("Icon_1", ModulationItem, Color.White, Color.Black, Column3, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Icon, False)
                Icon_2 = New DispCustomizeItem("Icon_2", P_ChItem, Color.White, Color.Black, Column3, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Icon, False)
                Icon_3 = New DispCustomizeItem("Icon_3", IFXItem, Color.White, Color.Black, Column3, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Icon, False)
                Icon_4 = New DispCustomizeItem("Icon_4", LVLItem, Color.White, Color.Black, Column3, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Icon, False)
                Icon_5 = New DispCustomizeItem("Icon_5", EmptyItem, Color.White, Color.Black, Column3 + 1, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Icon, False)
                Icon_6 = New DispCustomizeItem("Icon_6", RecItem, Color.White, Color.Black, Column3, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Icon, False)
                Icon_7 = New DispCustomizeItem("Icon_7", GpsItem, Color.White, Color.Black, Column3, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Icon, False)
                Icon_8 = New DispCustomizeItem("Icon_8", Priority_ScanItem, Color.White, Color.Black, Column3 + 1, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Icon, False)
                Icon_9 = New DispCustomizeItem("Icon_9", Close_CallItem, Color.White, Color.Black, Column3 + 1, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Icon, False)
                Icon_a = New DispCustomizeItem("Icon_a", WX_PriorityItem, Color.White, Color.Black, Column3, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Icon, True)
                Soft1_key = New DispCustomizeItem("Soft1_key", Soft1_KeyItem, Color.White, Color.Black, 191, 42, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Fix, False)
                Space_1 = New DispCustomizeItem("Space_1", Space1_Item, Color.White, Color.Black, 20, 42, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Fix, False)
                Soft2_key = New DispCustomizeItem("Soft2_key", Soft2_KeyItem, Color.White, Color.Black, 191, 42, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Fix, False)
                Space_2 = New DispCustomizeItem("Space_2", Space2_Item, Color.White, Color.Black, 20, 42, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Fix, False)
                Soft3_key = New DispCustomizeItem("Soft3_key", Soft3_KeyItem, Color.White, Color.Black, 191, 42, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Fix, False)

                ' The variants swap two defaults. The conventional layout shows FrequencyItem in
                ' Channel_option and TGIDItem in Option_B_2, and the trunk layout reverses them.
                Select Case _Type
                    Case DisplayCustomizer.Type.DetailConventional
                        Dept_option = New DispCustomizeItem("Dept_option", EmptyItem, Color.DarkOrange, Color.Black, 545, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Huge, False)
                        Channel_option = New DispCustomizeItem("Channel_option", FrequencyItem, Color.Gold, Color.Black, 545, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Huge, False)
                        Option_B_2 = New DispCustomizeItem("Option_B_2", TGIDItem, Color.DarkSalmon, Color.Black, 307, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Large, True)

                    Case DisplayCustomizer.Type.DetailTrunk
                        Dept_option = New DispCustomizeItem("Dept_option", SiteNameItem, Color.DarkOrange, Color.Black, 545, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Huge, False)
                        Channel_option = New DispCustomizeItem("Channel_option", TGIDItem, Color.Gold, Color.Black, 545, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Huge, False)
                        Option_B_2 = New DispCustomizeItem("Option_B_2", FrequencyItem, Color.DarkSalmon, Color.Black, 307, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Large, True)

                End Select

                'add all button to a list
                DispOptionItemList.Clear()
                ' This order is the drawing order. Each slot with LastColumn set ends a row, so
                ' moving an entry moves it on screen as well as changing which row it lands in.
                DispOptionItemList.AddRange({Func, Option_1, Option_2, Option_3, Option_4, Signal_meter, Battery, Info_area_1,
                                 Option_7, Option_8, Key_lock, Direction,
                                 Info_area_2, Option_C_1, Info_area_3, Option_C_2,
                                 System_name, System_option, System_avoid, Dept_name, Dept_option, Dept_avoid,
                                 Channel_name, Channel_option, Channel_avoid, Option_A_1, Option_B_1,
                                 Option_A_2, Option_B_2, Option_A_3, Option_B_3,
                                 Option_A_4, Option_B_4, Option_A_5, Option_B_5,
                                 Icon_1, Icon_2, Icon_3, Icon_4, Icon_5,
                                 Icon_6, Icon_7, Icon_8, Icon_9, Icon_a, Soft1_key, Space_1, Soft2_key, Space_2, Soft3_key})
            ' Search, weather and tone layouts use three primary areas and a detail area instead
            ' of system, department and channel names. Their slots are all created here except
            ' seven option and icon slots that the nested Select Case fills per variant.
            Case DisplayCustomizer.Type.Search_CloseCall, DisplayCustomizer.Type.Weather, DisplayCustomizer.Type.Tone_Out
                Func = New DispCustomizeItem("Func", FuncItem, Color.White, Color.Black, Column1, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Fix, False)
                Option_1 = New DispCustomizeItem("Option_1", AttenuatorItem, Color.White, Color.Black, Column2, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Small, False)
                Option_2 = New DispCustomizeItem("Option_2", EmptyItem, Color.White, Color.Black, Column2, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Small, False)
                Option_3 = New DispCustomizeItem("Option_3", DateItem, Color.White, Color.Black, Column2, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Small, False)
                Option_4 = New DispCustomizeItem("Option_4", TimeItem, Color.White, Color.Black, Column2, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Small, False)
                Signal_meter = New DispCustomizeItem("Signal_meter", SIGItem, Color.White, Color.Black, Column1, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Fix, False)
                Battery = New DispCustomizeItem("Battery", BatVoltageItem, Color.White, Color.Black, Column1, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Fix, True)
                Info_area_1 = New DispCustomizeItem("Info_area_1", Info_area_1Item, Color.White, Color.Black, 287, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Fix, False)
                Key_lock = New DispCustomizeItem("Key_lock", KeyItem, Color.White, Color.Black, Column1, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Fix, False)
                Direction = New DispCustomizeItem("Direction", DirItem, Color.White, Color.Black, Column1, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Fix, True)
                Info_area_2 = New DispCustomizeItem("Info_area_2", Info_area_2Item, Color.White, Color.Black, 306, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Fix, False)
                Option_C_1 = New DispCustomizeItem("Option_C_1", Volume_and_SquelchItem, Color.White, Color.Black, 307, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Large, True)
                Info_area_3 = New DispCustomizeItem("Info_area_3", Info_area_3Item, Color.White, Color.Black, 306, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Fix, False)
                Option_C_2 = New DispCustomizeItem("Option_C_2", EmptyItem, Color.White, Color.Black, 307, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Large, True)
                ' Each primary area is a full 613-wide row at the Column5 height. Two use
                ' OrangeRed and the third uses Gold.
                Primary_area_1 = New DispCustomizeItem("Primary_area_1", Primary_1Item, Color.OrangeRed, Color.Black, 613, Column5, DispCustomizeItem.SizeFont.Large, DispCustomizeItem.DispItemType.Fix, True)
                Primary_area_2 = New DispCustomizeItem("Primary_area_2", Primary_2Item, Color.OrangeRed, Color.Black, 613, Column5, DispCustomizeItem.SizeFont.Large, DispCustomizeItem.DispItemType.Fix, True)
                Primary_area_3 = New DispCustomizeItem("Primary_area_3", Primary_3Item, Color.Gold, Color.Black, 613, Column5, DispCustomizeItem.SizeFont.Large, DispCustomizeItem.DispItemType.Fix, True)
                ' The sub-info row is Sub_info_area 306 + Modulation 160 + FrequencyAvoid 73 +
                ' FrequencyHold 73 = 612, and FrequencyHold ends it.
                Sub_info_area = New DispCustomizeItem("Sub_info_area", SubInfoItem, Color.Gold, Color.Black, 306, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Fix, False)
                Modulation = New DispCustomizeItem("Modulation", ModulationItem, Color.Gold, Color.Black, 160, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Fix, False)
                FrequencyAvoid = New DispCustomizeItem("FrequencyAvoid", AvoidItem, Color.Gold, Color.Black, 73, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Fix, False)
                FrequencyHold = New DispCustomizeItem("FrequencyHold", HoldItem, Color.Gold, Color.Black, 73, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Fix, True)
                Mode_detail_area = New DispCustomizeItem("Mode_detail_area", ModeDetailAreaItem, Color.Gold, Color.Black, 613, Column6 - 2, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Fix, True)
                ' Option_B_2 and Option_B_3 are shared by all three variants, so they are set
                ' before the nested Select Case. The A-side slots and Option_B_1 are left to each
                ' variant.
                Option_B_2 = New DispCustomizeItem("Option_B_2", RssiItem, Color.DarkSalmon, Color.Black, 307, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Large, True)
                Option_B_3 = New DispCustomizeItem("Option_B_3", Rssi_BarItem, Color.DarkSalmon, Color.Black, 306, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Large, True)
                Icon_3 = New DispCustomizeItem("Icon_3", IFXItem, Color.White, Color.Black, Column3, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Icon, False)
                Icon_4 = New DispCustomizeItem("Icon_4", LVLItem, Color.White, Color.Black, Column3, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Icon, False)
                Icon_5 = New DispCustomizeItem("Icon_5", EmptyItem, Color.White, Color.Black, Column3 + 1, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Icon, False)
                Icon_6 = New DispCustomizeItem("Icon_6", RecItem, Color.White, Color.Black, Column3, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Icon, False)
                Icon_7 = New DispCustomizeItem("Icon_7", GpsItem, Color.White, Color.Black, Column3, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Icon, False)
                Soft1_key = New DispCustomizeItem("Soft1_key", Soft1_KeyItem, Color.White, Color.Black, 191, 42, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Fix, False)
                Space_1 = New DispCustomizeItem("Space_1", Space1_Item, Color.White, Color.Black, 20, 42, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Fix, False)
                Soft2_key = New DispCustomizeItem("Soft2_key", Soft2_KeyItem, Color.White, Color.Black, 191, 42, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Fix, False)
                Space_2 = New DispCustomizeItem("Space_2", Space2_Item, Color.White, Color.Black, 20, 42, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Fix, False)
                Soft3_key = New DispCustomizeItem("Soft3_key", Soft3_KeyItem, Color.White, Color.Black, 191, 42, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Fix, False)

                ' Search_CloseCall gets real defaults in its option and icon slots. Weather and
                ' Tone_Out fill the same slots with EmptyItem and keep only BatVoltageItem in
                ' Option_B_1.
                Select Case _Type
                    Case DisplayCustomizer.Type.Search_CloseCall
                        Option_7 = New DispCustomizeItem("Option_7", DigitalStatusItem, Color.White, Color.Black, Column2, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Small, False)
                        Option_8 = New DispCustomizeItem("Option_8", TDMASlotItem, Color.White, Color.Black, Column2, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Small, False)
                        Option_A_1 = New DispCustomizeItem("Option_A_1", SystemIdItem, Color.DarkSalmon, Color.Black, 306, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Large, False)
                        ' Same radio-type rule as Option_B_4 in the detail layouts: NoiseItem for
                        ' the two listed types and BatVoltageItem for any other.
                        If Main._RadioType = Main.RadioType.SDS200 OrElse Main._RadioType = Main.RadioType.SDS200E Then
                            Option_B_1 = New DispCustomizeItem("Option_B_1", NoiseItem, Color.DarkSalmon, Color.Black, 307, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Large, True)
                        Else 'SDS150
                            Option_B_1 = New DispCustomizeItem("Option_B_1", BatVoltageItem, Color.DarkSalmon, Color.Black, 307, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Large, True)
                        End If

                        Option_A_2 = New DispCustomizeItem("Option_A_2", UnitIdItem, Color.DarkSalmon, Color.Black, 306, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Large, False)
                        Option_A_3 = New DispCustomizeItem("Option_A_3", TGIDItem, Color.DarkSalmon, Color.Black, 306, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Large, False)
                        Icon_1 = New DispCustomizeItem("Icon_1", BroadcastScreenItem, Color.White, Color.Black, Column3, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Icon, False)
                        Icon_2 = New DispCustomizeItem("Icon_2", RepeaterFindItem, Color.White, Color.Black, Column3, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Icon, False)
                        Icon_8 = New DispCustomizeItem("Icon_8", Priority_ScanItem, Color.White, Color.Black, Column3 + 1, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Icon, False)
                        Icon_9 = New DispCustomizeItem("Icon_9", Close_CallItem, Color.White, Color.Black, Column3 + 1, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Icon, False)
                        Icon_a = New DispCustomizeItem("Icon_a", WX_PriorityItem, Color.White, Color.Black, Column3, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Icon, True)
                    Case DisplayCustomizer.Type.Weather
                        Option_7 = New DispCustomizeItem("Option_7", EmptyItem, Color.White, Color.Black, Column2, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Small, False)
                        Option_8 = New DispCustomizeItem("Option_8", EmptyItem, Color.White, Color.Black, Column2, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Small, False)
                        Option_A_1 = New DispCustomizeItem("Option_A_1", EmptyItem, Color.DarkSalmon, Color.Black, 306, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Large, False)
                        Option_B_1 = New DispCustomizeItem("Option_B_1", BatVoltageItem, Color.DarkSalmon, Color.Black, 307, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Large, True)
                        Option_A_2 = New DispCustomizeItem("Option_A_2", EmptyItem, Color.DarkSalmon, Color.Black, 306, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Large, False)
                        Option_A_3 = New DispCustomizeItem("Option_A_3", EmptyItem, Color.DarkSalmon, Color.Black, 306, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Large, False)
                        Icon_1 = New DispCustomizeItem("Icon_1", EmptyItem, Color.White, Color.Black, Column3, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Icon, False)
                        Icon_2 = New DispCustomizeItem("Icon_2", EmptyItem, Color.White, Color.Black, Column3, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Icon, False)
                        Icon_8 = New DispCustomizeItem("Icon_8", EmptyItem, Color.White, Color.Black, Column3 + 1, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Icon, False)
                        Icon_9 = New DispCustomizeItem("Icon_9", EmptyItem, Color.White, Color.Black, Column3 + 1, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Icon, False)
                        Icon_a = New DispCustomizeItem("Icon_a", EmptyItem, Color.White, Color.Black, Column3, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Icon, True)
                    ' Tone_Out defaults are identical to Weather's, so only the layout ids from
                    ' Init set the two layouts apart.
                    Case DisplayCustomizer.Type.Tone_Out
                        Option_7 = New DispCustomizeItem("Option_7", EmptyItem, Color.White, Color.Black, Column2, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Small, False)
                        Option_8 = New DispCustomizeItem("Option_8", EmptyItem, Color.White, Color.Black, Column2, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Small, False)
                        Option_A_1 = New DispCustomizeItem("Option_A_1", EmptyItem, Color.DarkSalmon, Color.Black, 306, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Large, False)
                        Option_B_1 = New DispCustomizeItem("Option_B_1", BatVoltageItem, Color.DarkSalmon, Color.Black, 307, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Large, True)
                        Option_A_2 = New DispCustomizeItem("Option_A_2", EmptyItem, Color.DarkSalmon, Color.Black, 306, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Large, False)
                        Option_A_3 = New DispCustomizeItem("Option_A_3", EmptyItem, Color.DarkSalmon, Color.Black, 306, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Large, False)
                        Icon_1 = New DispCustomizeItem("Icon_1", EmptyItem, Color.White, Color.Black, Column3, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Icon, False)
                        Icon_2 = New DispCustomizeItem("Icon_2", EmptyItem, Color.White, Color.Black, Column3, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Icon, False)
                        Icon_8 = New DispCustomizeItem("Icon_8", EmptyItem, Color.White, Color.Black, Column3 + 1, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Icon, False)
                        Icon_9 = New DispCustomizeItem("Icon_9", EmptyItem, Color.White, Color.Black, Column3 + 1, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Icon, False)
                        Icon_a = New DispCustomizeItem("Icon_a", EmptyItem, Color.White, Color.Black, Column3, Column4, DispCustomizeItem.SizeFont.Small, DispCustomizeItem.DispItemType.Icon, True)
                End Select

                ' Option_B_3 ends its row after Option_A_3, so Option_A_3 306 + Option_B_3 306
                ' share one line here.
                DispOptionItemList.Clear()
                DispOptionItemList.AddRange({Func, Option_1, Option_2, Option_3, Option_4, Signal_meter, Battery, Info_area_1,
                                 Option_7, Option_8, Key_lock, Direction,
                                 Info_area_2, Option_C_1, Info_area_3, Option_C_2,
                                 Primary_area_1, Primary_area_2, Primary_area_3,
                                 Sub_info_area, Modulation, FrequencyAvoid, FrequencyHold,
                                 Mode_detail_area, Option_A_1, Option_B_1, Option_A_2,
                                 Option_B_2, Option_A_3, Option_B_3,
                                 Icon_1, Icon_2, Icon_3, Icon_4, Icon_5,
                                 Icon_6, Icon_7, Icon_8, Icon_9, Icon_a, Soft1_key, Space_1, Soft2_key, Space_2, Soft3_key})
        End Select
        ' Called only after DispOptionItemList is filled, because DrawDisplay places exactly what
        ' that list holds.
        DrawDisplay()
    End Sub

    ''' <summary>
    ''' Flows the slots left to right starting at (1, 1) and moves to a new row after every slot
    ''' whose LastColumn is set. For example, Func at X = 1 ends at Right = 40 when 39 wide, so
    ''' Option_1 starts at 40. After Battery, X returns to 1 and Y becomes Battery.Bottom.
    ''' </summary>
    Private Sub DrawDisplay()
        Dim X As Integer = 1
        Dim Y As Integer = 1

        'add to the setting the button
        For a As Integer = 0 To DispOptionItemList.Count - 1
            DispOptionItemList(a).Location = New Point(X, Y)
            Controls.Add(DispOptionItemList(a))
            ' Each slot starts exactly where the previous one ends, with no gap, so the row widths
            ' set in Init decide the overall width of the display.
            X = DispOptionItemList(a).Right + 0
            ' The next row's Y is taken only from the slot that ends the row. If an earlier slot
            ' in that row were taller, the next row would overlap it.
            If DispOptionItemList(a).LastColumn Then
                X = 1
                Y = DispOptionItemList(a).Bottom + 0
            End If
        Next
    End Sub

    ''' <summary>
    ''' Loads the profile into the slots in two passes: colors from DispColors lines of this color
    ''' layout, then Item choices from DispOptItems lines of this display layout. Lines that belong
    ''' to other layouts are skipped, and slots with no matching line keep their current values.
    ''' </summary>
    Public Sub SetControl()
        Dim Parameters As List(Of String)
        Dim SetItem As Boolean
        Dim DispItems As List(Of DispCustomizeItem())
        Dim DispParameters As List(Of String)
        'Update color
        Dim fileColorItems = GetFileColorItems()
        Parameters = General.FindInProfileList("DispColors")

        'Get the line with the good layout
        For Each item In Parameters
            SetItem = False 'if the parameter must be set or not
            ' Following the sample line in UpdateColorItemsPFList, field 0 is the keyword, field 1
            ' is DispColorId=n, field 2 is ColorLayoutId=m, and the remaining fields hold the hex
            ' colors.
            Dim parameter = item.SplitTab

            ' Each case accepts only the literal id that Init gave its layout, e.g. DetailTrunk
            ' accepts "ColorLayoutId=7". SetItem is reset for every line so that a match on one
            ' line does not carry over to the next.
            Select Case _Type
                Case DisplayCustomizer.Type.SimpleConventional
                    If parameter(2) = "ColorLayoutId=1" Then SetItem = True
                    If SetItem = True Then SetDisplayColors(parameter, fileColorItems)
                Case DisplayCustomizer.Type.SimpleTrunk
                    If parameter(2) = "ColorLayoutId=6" Then SetItem = True
                    If SetItem = True Then SetDisplayColors(parameter, fileColorItems)
                Case DisplayCustomizer.Type.DetailConventional
                    If parameter(2) = "ColorLayoutId=2" Then SetItem = True
                    If SetItem = True Then SetDisplayColors(parameter, fileColorItems)
                Case DisplayCustomizer.Type.DetailTrunk
                    If parameter(2) = "ColorLayoutId=7" Then SetItem = True
                    If SetItem = True Then SetDisplayColors(parameter, fileColorItems)
                Case DisplayCustomizer.Type.Search_CloseCall
                    If parameter(2) = "ColorLayoutId=3" Then SetItem = True
                    If SetItem = True Then SetDisplayColors(parameter, fileColorItems)
                Case DisplayCustomizer.Type.Weather
                    If parameter(2) = "ColorLayoutId=4" Then SetItem = True
                    If SetItem = True Then SetDisplayColors(parameter, fileColorItems)
                Case DisplayCustomizer.Type.Tone_Out
                    If parameter(2) = "ColorLayoutId=5" Then SetItem = True
                    If SetItem = True Then SetDisplayColors(parameter, fileColorItems)
            End Select
        Next

        ' Placed between the two passes: colors are already loaded when the event fires, so a
        ' listener receives Func with its colors from the profile.
        SetDefaultButton()

        'Update menu
        DispItems = GetFileDispItems()
        ' Same matching as the color pass, but on field 2 as DispLayoutId, whose numbers differ
        ' from the color ids for the trunk layouts.
        DispParameters = General.FindInProfileList("DispOptItems")

        For Each item In DispParameters
            SetItem = False 'if the parameter must be set or not
            Dim parameter = item.SplitTab
            Select Case _Type
                Case DisplayCustomizer.Type.SimpleConventional
                    If parameter(2) = "DispLayoutId=1" Then SetItem = True
                    If SetItem = True Then SetDisplayItems(parameter, DispItems)
                Case DisplayCustomizer.Type.SimpleTrunk
                    If parameter(2) = "DispLayoutId=2" Then SetItem = True
                    If SetItem = True Then SetDisplayItems(parameter, DispItems)
                Case DisplayCustomizer.Type.DetailConventional
                    If parameter(2) = "DispLayoutId=3" Then SetItem = True
                    If SetItem = True Then SetDisplayItems(parameter, DispItems)
                Case DisplayCustomizer.Type.DetailTrunk
                    If parameter(2) = "DispLayoutId=4" Then SetItem = True
                    If SetItem = True Then SetDisplayItems(parameter, DispItems)
                Case DisplayCustomizer.Type.Search_CloseCall
                    If parameter(2) = "DispLayoutId=5" Then SetItem = True
                    If SetItem = True Then SetDisplayItems(parameter, DispItems)
                Case DisplayCustomizer.Type.Weather
                    If parameter(2) = "DispLayoutId=6" Then SetItem = True
                    If SetItem = True Then SetDisplayItems(parameter, DispItems)
                Case DisplayCustomizer.Type.Tone_Out
                    If parameter(2) = "DispLayoutId=7" Then SetItem = True
                    If SetItem = True Then SetDisplayItems(parameter, DispItems)
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Makes Func the slot being edited and announces it. Every layout creates Func, so the target
    ''' is never Nothing after Init.
    ''' </summary>
    Public Sub SetDefaultButton()
        _LastDisplayButtonPressed = Func
        RaiseEvent SetItemColor(Name, Func)
    End Sub

    ''' <summary>
    ''' Applies one DispOptItems line. DispOptId=n selects group n of GetFileDispItems, and for slot
    ''' k the name in field 3 + k is looked up in Itemsist. For example, in a simple layout
    ''' "DispOptItems, DispOptId=2, DispLayoutId=1, ServiceType, CTCSS/DCS" puts ServiceTypeItem in
    ''' Option_A and CTCSS_DCS_NACItem in Option_B. Missing or unknown names leave their slots
    ''' unchanged, and extra names are ignored.
    ''' </summary>
    Private Sub SetDisplayItems(ByVal Parameter() As String, ByVal fileDisplayItems As List(Of DispCustomizeItem()))
        ' At least one item name has to follow the three fixed fields, otherwise there is nothing
        ' to apply.
        If Parameter.Length <= 3 Then Exit Sub
        'Extract num
        Dim IdSplit = Parameter(1).Split("="c)
        If IdSplit Is Nothing OrElse IdSplit.Length < 2 Then Exit Sub
        Dim Id As Integer

        ' The Boolean result is not used, so Id keeps its initial 0 when the text after "=" is not
        ' a number.
        Integer.TryParse(IdSplit(1), Id)
        ' Ids past the last group are ignored, e.g. DispOptId=5 when GetFileDispItems returns four
        ' groups.
        If fileDisplayItems.Count < Id Then Exit Sub

        'first we get the models
        Dim ItemsOfTheGoodNum() As DispCustomizeItem = fileDisplayItems(Id - 1)
        For ItemNum As Integer = 0 To ItemsOfTheGoodNum.Length - 1

            'first we get the item object
            Dim Item As Item = Nothing
            ' Slots beyond the number of names in the line are skipped. Five names for a ten-icon
            ' group change only Icon_1 to Icon_5.
            If ItemNum < Parameter.Length - 3 Then
                ' The scan does not stop at the first hit, so if two Items shared a Name, the
                ' later one in Itemsist would be chosen.
                For Each ItemUP In Itemsist
                    If ItemUP.Name = Parameter(3 + ItemNum) Then Item = ItemUP
                Next

                'now we associate this with the object button
                If Item IsNot Nothing Then
                    ' The group entry and the drawn slot are matched by Name, so the Item lands on
                    ' the slot in DispOptionItemList that has that name.
                    For ButtonNum As Integer = 0 To DispOptionItemList.Count - 1
                        If DispOptionItemList(ButtonNum).Name = ItemsOfTheGoodNum(ItemNum).Name Then DispOptionItemList(ButtonNum).Item = Item
                    Next
                End If

            End If
        Next

    End Sub

    ''' <summary>
    ''' Applies one DispColors line. After the three fixed fields, the colors come in pairs, one
    ''' pair per slot of group DispColorId - 1 of GetFileColorItems. Normally the first color of a
    ''' pair is ForeColor; for a slot with Reverse set, the first color becomes BackColor.
    ''' </summary>
    Private Sub SetDisplayColors(ByVal Parameter() As String, fileColorItems As List(Of DispCustomizeItem()))
        If Parameter.Length <= 3 Then Exit Sub
        'Extract num
        Dim IdSplit = Parameter(1).Split("="c)
        If IdSplit Is Nothing OrElse IdSplit.Length < 2 Then Exit Sub
        Dim Id As Integer

        Integer.TryParse(IdSplit(1), Id)
        ' Ids outside 1 to the number of groups are ignored, which covers both a 0 left by a
        ' failed parse and an id too large for the layout.
        If fileColorItems.Count < Id OrElse Id <= 0 Then Exit Sub

        'first we get the models
        Dim ItemsOfTheGoodNum() As DispCustomizeItem = fileColorItems(Id - 1)

        For ItemNum As Integer = 0 To ItemsOfTheGoodNum.Length - 1
            ' Entries that are Nothing are skipped. The empty second group of the search-type
            ' layouts has no entries, so a line for it changes nothing.
            If ItemsOfTheGoodNum(ItemNum) IsNot Nothing Then
                ' Limits the slots to the number of color pairs in the line. For example, with 9
                ' fields (9 - 3) / 2 = 3, so slots 0 to 2 read fields 3 and 4, 5 and 6, and 7 and
                ' 8.
                If ItemNum < (Parameter.Length - 3) / 2 Then
                    If Not ItemsOfTheGoodNum(ItemNum).Reverse Then
                        ItemsOfTheGoodNum(ItemNum).ForeColor = General.ConvertHexStringToColor(Parameter(3 + ItemNum * 2))
                        ItemsOfTheGoodNum(ItemNum).BackColor = General.ConvertHexStringToColor(Parameter(3 + ItemNum * 2 + 1))
                    Else
                        ItemsOfTheGoodNum(ItemNum).ForeColor = General.ConvertHexStringToColor(Parameter(3 + ItemNum * 2 + 1))
                        ItemsOfTheGoodNum(ItemNum).BackColor = General.ConvertHexStringToColor(Parameter(3 + ItemNum * 2))
                    End If
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Rewrites every DispColors line of this color layout from the slots' current colors, one line
    ''' per non-empty group. Each line is handed to FindReplaceInProfileList together with its
    ''' keyword, DispColorId and ColorLayoutId fields.
    ''' </summary>
    Private Sub UpdateColorItemsPFList()
        'DispColors     DispColorId=1   ColorLayoutId=1 820000  FF0000    ad8d8d  FF0000
        Dim PFListNum As Integer = 1
        Dim StringBuilder As New StringBuilder
        Dim fileColorItems = GetFileColorItems()
        ' The number also advances for empty groups, so ids stay equal to list position. The
        ' search-type layouts therefore write DispColorId 1 and 3 to 7, with 2 skipped.
        For Each DispCustomizeItems In fileColorItems
            If DispCustomizeItems.Length > 0 Then
                ' The builder is reused for each group, so it is emptied before the next line is
                ' assembled.
                StringBuilder.Length = 0
                StringBuilder.Append("DispColors" & vbTab & "DispColorId=" & PFListNum & vbTab & "ColorLayoutId=" & _ColorLayoutId)
                For Each _DispCustomizeItem In DispCustomizeItems
                    ' The inverse of SetDisplayColors: a Reverse slot writes BackColor first. This
                    ' keeps a load followed by a save from swapping its colors.
                    If Not _DispCustomizeItem.Reverse Then
                        StringBuilder.Append(vbTab & General.ConvertColorToHexString(_DispCustomizeItem.ForeColor) & vbTab &
                                             General.ConvertColorToHexString(_DispCustomizeItem.BackColor))
                    Else
                        StringBuilder.Append(vbTab & General.ConvertColorToHexString(_DispCustomizeItem.BackColor) & vbTab &
                                             General.ConvertColorToHexString(_DispCustomizeItem.ForeColor))
                    End If
                Next
                General.FindReplaceInProfileList("DispColors", "DispColorId=" & PFListNum, "ColorLayoutId=" & _ColorLayoutId, StringBuilder.ToString)
            End If
            PFListNum = PFListNum + 1
        Next
    End Sub

    ''' <summary>
    ''' Rewrites every DispOptItems line of this display layout from the Item currently held by each
    ''' slot in each group of GetFileDispItems. The ids are numbered by list position, the same way
    ''' as the color lines.
    ''' </summary>
    Private Sub UpdateDisplayItemsPFList()
        'DispOptItems   DispOptId=1 DispLayoutId=1    Attenuator     Empty  Day   Time   Sig    Bat    Vol   Sql  P25Status  TDMA Slot   Key   Dir     SystemName1      SystemName2      Department1      Department2      ChannelName1     ChannelName2 ServiceType    CTCSS DCS NAC     Modulation P_Ch IFX LVL REC GPS  PRI   CC   WX S1 S1 S2 S2 S3
        Dim PFListNum As Integer = 1
        Dim StringBuilder As New StringBuilder
        Dim fileDispItems = GetFileDispItems()
        For Each DispCustomizeItems In fileDispItems
            If DispCustomizeItems.Length > 0 Then
                StringBuilder.Length = 0
                StringBuilder.Append("DispOptItems" & vbTab & "DispOptId=" & PFListNum & vbTab & "DispLayoutId=" & _DispLayoutId)
                For Each _DispCustomizeItem In DispCustomizeItems
                    ' The Name written here is what SetDisplayItems searches for in Itemsist when
                    ' loading, so Item names must stay unique and unchanged for saved profiles to
                    ' load back.
                    StringBuilder.Append(vbTab & _DispCustomizeItem.Item.Name)
                Next
                General.FindReplaceInProfileList("DispOptItems", "DispOptId=" & PFListNum, "DispLayoutId=" & _DispLayoutId, StringBuilder.ToString)
            End If
            PFListNum = PFListNum + 1
        Next
    End Sub

    ''' <summary>
    ''' Groups the slots for DispColors lines: the group at index i corresponds to DispColorId = i +
    ''' 1, and the element order is the order of the color pairs in the line. Every layout returns
    ''' seven groups, so ids 1 to 7 mean the same kind of group in each family.
    ''' </summary>
    Public Function GetFileColorItems() As List(Of DispCustomizeItem())
        Dim DispCustomizeItemArrayList As New List(Of DispCustomizeItem())

        'DispColors     DispColorId=1   ColorLayoutId=1 820000  FF0000    ad8d8d  FF0000
        Select Case _Type
            Case DisplayCustomizer.Type.SimpleConventional, DisplayCustomizer.Type.SimpleTrunk
                DispCustomizeItemArrayList.Add({System_name, System_avoid, Dept_name, Dept_avoid, Channel_name, Channel_avoid})
                DispCustomizeItemArrayList.Add({System_option, Dept_option, Channel_option})
                DispCustomizeItemArrayList.Add({Option_1, Option_2, Option_3, Option_4, Option_5, Option_6, Option_7, Option_8})
                DispCustomizeItemArrayList.Add({Option_A, Option_B})
                DispCustomizeItemArrayList.Add({Icon_1, Icon_2, Icon_3, Icon_4, Icon_5, Icon_6, Icon_7, Icon_8, Icon_9, Icon_a})
                DispCustomizeItemArrayList.Add({Func, Signal_meter, Battery, Space_0, Key_lock, Direction})
                DispCustomizeItemArrayList.Add({Soft1_key, Space_1, Soft2_key, Space_2, Soft3_key})
            Case DisplayCustomizer.Type.DetailConventional, DisplayCustomizer.Type.DetailTrunk
                DispCustomizeItemArrayList.Add({System_name, System_avoid, Dept_name, Dept_avoid, Channel_name, Channel_avoid,
                                               Info_area_1, Info_area_2, Info_area_3})
                DispCustomizeItemArrayList.Add({System_option, Dept_option, Channel_option})
                DispCustomizeItemArrayList.Add({Option_1, Option_2, Option_3, Option_4, Option_7, Option_8})
                DispCustomizeItemArrayList.Add({Option_A_1, Option_B_1, Option_A_2, Option_B_2, Option_A_3, Option_B_3, Option_A_4, Option_B_4, Option_A_5, Option_B_5,
                                                Option_C_1, Option_C_2})
                DispCustomizeItemArrayList.Add({Icon_1, Icon_2, Icon_3, Icon_4, Icon_5, Icon_6, Icon_7, Icon_8, Icon_9, Icon_a})
                DispCustomizeItemArrayList.Add({Func, Signal_meter, Battery, Key_lock, Direction})
                DispCustomizeItemArrayList.Add({Soft1_key, Space_1, Soft2_key, Space_2, Soft3_key})
            Case DisplayCustomizer.Type.Search_CloseCall, DisplayCustomizer.Type.Weather, DisplayCustomizer.Type.Tone_Out
                DispCustomizeItemArrayList.Add({Primary_area_1, Primary_area_2, Primary_area_3, Sub_info_area, Modulation, FrequencyAvoid, FrequencyHold,
                                               Mode_detail_area, Info_area_1, Info_area_2, Info_area_3})
                ' An empty placeholder that keeps the later groups at ids 3 to 7. It has to stay
                ' even though these layouts have no option row under the names.
                DispCustomizeItemArrayList.Add({})
                DispCustomizeItemArrayList.Add({Option_1, Option_2, Option_3, Option_4, Option_7, Option_8})
                DispCustomizeItemArrayList.Add({Option_A_1, Option_B_1, Option_A_2, Option_B_2, Option_A_3, Option_B_3,
                                                Option_C_1, Option_C_2})
                DispCustomizeItemArrayList.Add({Icon_1, Icon_2, Icon_3, Icon_4, Icon_5, Icon_6, Icon_7, Icon_8, Icon_9, Icon_a})
                DispCustomizeItemArrayList.Add({Func, Signal_meter, Battery, Key_lock, Direction})
                DispCustomizeItemArrayList.Add({Soft1_key, Space_1, Soft2_key, Space_2, Soft3_key})
        End Select

        Return DispCustomizeItemArrayList
    End Function

    ''' <summary>
    ''' Groups the slots for DispOptItems lines in four groups: the name options, the A/B option
    ''' pairs, the top options and the icons. This order differs from the color groups, so a
    ''' DispOptId and a DispColorId with the same number refer to different slots.
    ''' </summary>
    Public Function GetFileDispItems() As List(Of DispCustomizeItem())
        Dim DispCustomizeItemArrayList As New List(Of DispCustomizeItem())
        '2nd part :
        'DispOptItems   DispOptId=1 DispLayoutId=1    Attenuator     Empty  Day   Time   Sig    Bat    Vol   Sql  P25Status  TDMA Slot   Key   Dir     SystemName1      SystemName2      Department1      Department2      ChannelName1     ChannelName2 ServiceType    CTCSS DCS NAC     Modulation P_Ch IFX LVL REC GPS  PRI   CC   WX S1 S1 S2 S2 S3
        Select Case _Type
            Case DisplayCustomizer.Type.SimpleConventional, DisplayCustomizer.Type.SimpleTrunk
                DispCustomizeItemArrayList.Add({System_option, Dept_option, Channel_option})
                DispCustomizeItemArrayList.Add({Option_A, Option_B})
                DispCustomizeItemArrayList.Add({Option_1, Option_2, Option_3, Option_4, Option_5, Option_6, Option_7, Option_8})
                DispCustomizeItemArrayList.Add({Icon_1, Icon_2, Icon_3, Icon_4, Icon_5, Icon_6, Icon_7, Icon_8, Icon_9, Icon_a})
            Case DisplayCustomizer.Type.DetailConventional, DisplayCustomizer.Type.DetailTrunk
                DispCustomizeItemArrayList.Add({System_option, Dept_option, Channel_option})
                DispCustomizeItemArrayList.Add({Option_A_1, Option_B_1, Option_A_2, Option_B_2, Option_A_3, Option_B_3, Option_A_4, Option_B_4, Option_A_5, Option_B_5,
                                                Option_C_1, Option_C_2})
                DispCustomizeItemArrayList.Add({Option_1, Option_2, Option_3, Option_4, Option_7, Option_8})
                DispCustomizeItemArrayList.Add({Icon_1, Icon_2, Icon_3, Icon_4, Icon_5, Icon_6, Icon_7, Icon_8, Icon_9, Icon_a})
            Case DisplayCustomizer.Type.Search_CloseCall, DisplayCustomizer.Type.Weather, DisplayCustomizer.Type.Tone_Out
                ' A placeholder like the one in GetFileColorItems, keeping the A/B pairs at
                ' DispOptId 2.
                DispCustomizeItemArrayList.Add({})
                DispCustomizeItemArrayList.Add({Option_A_1, Option_B_1, Option_A_2, Option_B_2, Option_A_3, Option_B_3,
                                                Option_C_1, Option_C_2})
                DispCustomizeItemArrayList.Add({Option_1, Option_2, Option_3, Option_4, Option_7, Option_8})
                DispCustomizeItemArrayList.Add({Icon_1, Icon_2, Icon_3, Icon_4, Icon_5, Icon_6, Icon_7, Icon_8, Icon_9, Icon_a})
        End Select

        Return DispCustomizeItemArrayList
    End Function

    ''' <summary>
    ''' Handles a click on any slot: it makes that slot the edit target, announces it, and moves the
    ''' selection highlight to it.
    ''' </summary>
    Private Sub Display_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Func.Click, Option_1.Click, Option_2.Click, Option_3.Click,
            Option_4.Click, Signal_meter.Click, Battery.Click, Space_0.Click, Option_5.Click, Option_6.Click, Option_7.Click,
            Option_8.Click, Key_lock.Click, Direction.Click, System_name.Click, System_option.Click, System_avoid.Click,
            Dept_name.Click, Dept_option.Click, Dept_avoid.Click, Channel_name.Click, Channel_option.Click, Channel_avoid.Click,
            Option_A.Click, Option_B.Click, Icon_1.Click, Icon_2.Click, Icon_3.Click, Icon_4.Click, Icon_5.Click, Icon_6.Click,
            Icon_7.Click, Icon_8.Click, Icon_9.Click, Icon_a.Click, Soft1_key.Click, Space_1.Click, Soft2_key.Click, Space_2.Click,
            Soft3_key.Click, Info_area_1.Click, Info_area_2.Click, Info_area_3.Click, Option_C_1.Click, Option_C_2.Click,
            Option_A_1.Click, Option_B_1.Click, Option_A_2.Click, Option_B_2.Click, Option_A_3.Click, Option_B_3.Click,
            Option_A_4.Click, Option_B_4.Click, Option_A_5.Click, Option_B_5.Click, Primary_area_1.Click, Primary_area_2.Click,
            Primary_area_3.Click, Sub_info_area.Click, Modulation.Click, FrequencyAvoid.Click, FrequencyHold.Click,
            Mode_detail_area.Click
        ' Only the slot fields listed in Handles reach this method, so the cast always succeeds.
        Dim Button As DispCustomizeItem = DirectCast(sender, DispCustomizeItem)
        _LastDisplayButtonPressed = Button
        RaiseEvent SetItemColor(Name, Button)

        ' Everything is cleared before the new slot is marked, so exactly one slot is highlighted
        ' afterwards.
        UnselectAllButtons()
        Button.Selected = True
    End Sub

    ''' <summary>
    ''' Sets the current slot's foreground color. The slot is updated even when the color is
    ''' unchanged, but the profile is rewritten only when the color actually differs.
    ''' </summary>
    Public Sub ForeColorChanged1(ByVal Color As Color)
        If _LastDisplayButtonPressed Is Nothing Then Exit Sub
        Dim OldColor As Color = _LastDisplayButtonPressed.ForeColor
        _LastDisplayButtonPressed.ForeColor = Color
        ' The comparison uses the value saved before the assignment, so an unchanged color does
        ' not trigger a rewrite of every color line.
        If OldColor = Color Then Exit Sub
        UpdateColorItemsPFList()
    End Sub

    ''' <summary>
    ''' The background counterpart of ForeColorChanged1, following the same order of steps and the
    ''' same early exit.
    ''' </summary>
    Public Sub BackColorChanged1(ByVal Color As Color)
        If _LastDisplayButtonPressed Is Nothing Then Exit Sub
        Dim OldColor As Color = _LastDisplayButtonPressed.BackColor
        _LastDisplayButtonPressed.BackColor = Color
        If OldColor = Color Then Exit Sub
        UpdateColorItemsPFList()
    End Sub

    ''' <summary>
    ''' Copies every DispColors and DispOptItems line from the default profile into the current
    ''' profile, for all layouts and not only this one. Each line is keyed by its first three
    ''' fields. SetControl then reloads the slots from the result.
    ''' </summary>
    Public Sub SetDefaults()
        'set default colors
        Dim Parameters = General.FindInDefaultProfileList("DispColors")
        For I As Integer = 0 To Parameters.Count - 1
            Dim Parameter = Parameters(I).SplitTab
            General.FindReplaceInProfileList(Parameter(0), Parameter(1), Parameter(2), Parameters(I))
        Next

        Dim Parameters1 = General.FindInDefaultProfileList("DispOptItems")
        For I As Integer = 0 To Parameters1.Count - 1
            Dim Parameter = Parameters1(I).SplitTab
            General.FindReplaceInProfileList(Parameter(0), Parameter(1), Parameter(2), Parameters1(I))
        Next
        SetControl()
    End Sub

    ''' <summary>
    ''' Overwrites every six-character color in this layout's DispColors lines with two fixed values
    ''' and reloads, so all slots take on a uniform test scheme.
    ''' </summary>
    Public Sub SetTestColors()
        'test colors
        Dim Parameters = General.FindInProfileList("DispColors")
        For I As Integer = 0 To Parameters.Count - 1
            Dim Parameter = Parameters(I).SplitTab
            If Parameter(2) = "ColorLayoutId=" & _ColorLayoutId Then

                For J As Integer = 3 To Parameter.Length - 1
                    ' Field parity chooses the value. Field 3, the first color of slot 0's pair,
                    ' is odd and gets "00ff00", while field 4 is even and gets "0000ff". Because
                    ' Reverse slots read their pair swapped, they show the two values the other
                    ' way round.
                    If Parameter(J).Length = 6 AndAlso J Mod 2 = 0 Then
                        Parameter(J) = "0000ff"
                    ElseIf Parameter(J).Length = 6 AndAlso J Mod 2 <> 0 Then
                        Parameter(J) = "00ff00"
                    End If
                Next
                ' The edited fields are joined back with tabs so that the stored line keeps its
                ' original layout.
                Parameters(I) = String.Join(vbTab, Parameter)
                General.FindReplaceInProfileList(Parameter(0), Parameter(1), Parameter(2), Parameters(I))
            End If
        Next
        SetControl()
    End Sub

    ''' <summary>
    ''' Puts the Item whose Name equals NewHiddenData into the current slot and saves the display
    ''' lines. If no Item has that Name, nothing changes and nothing is written.
    ''' </summary>
    Public Sub SetDisplayItems2(ByVal NewHiddenData As String)
        If _LastDisplayButtonPressed Is Nothing Then Exit Sub
        For Each Item In Itemsist
            If Item.Name = NewHiddenData Then
                _LastDisplayButtonPressed.Item = Item
                ' The save sits inside the match, so the lines are written once for each matching
                ' Item.
                UpdateDisplayItemsPFList()
            End If
        Next
    End Sub

    ''' <summary>
    ''' Clears any highlight left from an earlier visit each time the control is shown.
    ''' </summary>
    Private Sub DisplayCustomizer_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Visible Then UnselectAllButtons()
    End Sub

    Private Sub UnselectAllButtons()
        For I As Integer = 0 To DispOptionItemList.Count - 1
            DispOptionItemList(I).Selected = False
        Next
    End Sub

    ''' <summary>
    ''' Copies this layout's lines onto its sibling layouts in the profile by changing only the
    ''' layout id field, while the DispColorId or DispOptId and the values stay the same. The pairs
    ''' are SimpleConventional with SimpleTrunk and DetailConventional with DetailTrunk. Each of the
    ''' search, weather and tone layouts is copied to both of the other two. The slots are not
    ''' reloaded here.
    ''' </summary>
    Public Sub GetCopy()
        Dim parameters As List(Of String)
        parameters = General.FindInProfileList("DispColors")
        For Each p In parameters
            Dim parameter = p.SplitTab
            If _Type = DisplayCustomizer.Type.SimpleConventional AndAlso parameter(2) = "ColorLayoutId=1" Then
                ' "ColorLayoutId" contains no digits, so the Replace changes only the id, e.g.
                ' "ColorLayoutId=1" becomes "ColorLayoutId=6". The new field 2 is also the lookup
                ' key, so the copy replaces the sibling's line and leaves the source line
                ' untouched.
                parameter(2) = parameter(2).Replace("1", "6")
                p = String.Join(vbTab, parameter)
                General.FindReplaceInProfileList(parameter(0), parameter(1), parameter(2), p)
            End If
            If _Type = DisplayCustomizer.Type.SimpleTrunk AndAlso parameter(2) = "ColorLayoutId=6" Then
                parameter(2) = parameter(2).Replace("6", "1")
                p = String.Join(vbTab, parameter)
                General.FindReplaceInProfileList(parameter(0), parameter(1), parameter(2), p)
            End If
            If _Type = DisplayCustomizer.Type.DetailConventional AndAlso parameter(2) = "ColorLayoutId=2" Then
                parameter(2) = parameter(2).Replace("2", "7")
                p = String.Join(vbTab, parameter)
                General.FindReplaceInProfileList(parameter(0), parameter(1), parameter(2), p)
            End If
            If _Type = DisplayCustomizer.Type.DetailTrunk AndAlso parameter(2) = "ColorLayoutId=7" Then
                parameter(2) = parameter(2).Replace("7", "2")
                p = String.Join(vbTab, parameter)
                General.FindReplaceInProfileList(parameter(0), parameter(1), parameter(2), p)
            End If
            If _Type = DisplayCustomizer.Type.Search_CloseCall AndAlso parameter(2) = "ColorLayoutId=3" Then
                ' Two writes from one source line: 3 becomes 4 and is stored for Weather, then 4
                ' becomes 5 and is stored for Tone_Out. The second Replace works on the already
                ' changed field.
                parameter(2) = parameter(2).Replace("3", "4")
                p = String.Join(vbTab, parameter)
                General.FindReplaceInProfileList(parameter(0), parameter(1), parameter(2), p)
                parameter(2) = parameter(2).Replace("4", "5")
                p = String.Join(vbTab, parameter)
                General.FindReplaceInProfileList(parameter(0), parameter(1), parameter(2), p)
            End If

            ' Weather copies to 5 for Tone_Out first and then to 3 for Search_CloseCall.
            If _Type = DisplayCustomizer.Type.Weather AndAlso parameter(2) = "ColorLayoutId=4" Then
                parameter(2) = parameter(2).Replace("4", "5")
                p = String.Join(vbTab, parameter)
                General.FindReplaceInProfileList(parameter(0), parameter(1), parameter(2), p)
                parameter(2) = parameter(2).Replace("5", "3")
                p = String.Join(vbTab, parameter)
                General.FindReplaceInProfileList(parameter(0), parameter(1), parameter(2), p)
            End If
            ' Tone_Out copies to 3 for Search_CloseCall first and then to 4 for Weather.
            If _Type = DisplayCustomizer.Type.Tone_Out AndAlso parameter(2) = "ColorLayoutId=5" Then
                parameter(2) = parameter(2).Replace("5", "3")
                p = String.Join(vbTab, parameter)
                General.FindReplaceInProfileList(parameter(0), parameter(1), parameter(2), p)
                parameter(2) = parameter(2).Replace("3", "4")
                p = String.Join(vbTab, parameter)
                General.FindReplaceInProfileList(parameter(0), parameter(1), parameter(2), p)
            End If
        Next

        '2nd part :
        'DispOptItems   DispOptId=1 DispLayoutId=1    Attenuator     Empty  Day   Time   Sig    Bat    Vol   Sql  P25Status  TDMA Slot   Key   Dir     SystemName1      SystemName2      Department1      Department2      ChannelName1     ChannelName2 ServiceType    CTCSS DCS NAC     Modulation P_Ch IFX LVL REC GPS  PRI   CC   WX S1 S1 S2 S2 S3
        Dim parametersopt As List(Of String)
        ' The same copying for the display lines, using the display ids: 1 and 2 swap, 3 and 4
        ' swap, and each of 5, 6 and 7 is written to the other two.
        parametersopt = General.FindInProfileList("DispOptItems")
        For Each p In parametersopt
            Dim parameter = p.SplitTab
            If _Type = DisplayCustomizer.Type.SimpleConventional AndAlso parameter(2) = "DispLayoutId=1" Then
                parameter(2) = parameter(2).Replace("1", "2")
                p = String.Join(vbTab, parameter)
                General.FindReplaceInProfileList(parameter(0), parameter(1), parameter(2), p)
            End If
            If _Type = DisplayCustomizer.Type.SimpleTrunk AndAlso parameter(2) = "DispLayoutId=2" Then
                parameter(2) = parameter(2).Replace("2", "1")
                p = String.Join(vbTab, parameter)
                General.FindReplaceInProfileList(parameter(0), parameter(1), parameter(2), p)
            End If
            If _Type = DisplayCustomizer.Type.DetailConventional AndAlso parameter(2) = "DispLayoutId=3" Then
                parameter(2) = parameter(2).Replace("3", "4")
                p = String.Join(vbTab, parameter)
                General.FindReplaceInProfileList(parameter(0), parameter(1), parameter(2), p)
            End If
            If _Type = DisplayCustomizer.Type.DetailTrunk AndAlso parameter(2) = "DispLayoutId=4" Then
                parameter(2) = parameter(2).Replace("4", "3")
                p = String.Join(vbTab, parameter)
                General.FindReplaceInProfileList(parameter(0), parameter(1), parameter(2), p)
            End If
            If _Type = DisplayCustomizer.Type.Search_CloseCall AndAlso parameter(2) = "DispLayoutId=5" Then
                parameter(2) = parameter(2).Replace("5", "6")
                p = String.Join(vbTab, parameter)
                General.FindReplaceInProfileList(parameter(0), parameter(1), parameter(2), p)
                ' The second Replace again starts from the already changed field: 5 became 6 for
                ' Weather, and that 6 now becomes 7 for Tone_Out.
                parameter(2) = parameter(2).Replace("6", "7")
                p = String.Join(vbTab, parameter)
                General.FindReplaceInProfileList(parameter(0), parameter(1), parameter(2), p)
            End If
            If _Type = DisplayCustomizer.Type.Weather AndAlso parameter(2) = "DispLayoutId=6" Then
                parameter(2) = parameter(2).Replace("6", "7")
                p = String.Join(vbTab, parameter)
                General.FindReplaceInProfileList(parameter(0), parameter(1), parameter(2), p)
                parameter(2) = parameter(2).Replace("7", "5")
                p = String.Join(vbTab, parameter)
                General.FindReplaceInProfileList(parameter(0), parameter(1), parameter(2), p)
            End If
            If _Type = DisplayCustomizer.Type.Tone_Out AndAlso parameter(2) = "DispLayoutId=7" Then
                parameter(2) = parameter(2).Replace("7", "5")
                p = String.Join(vbTab, parameter)
                General.FindReplaceInProfileList(parameter(0), parameter(1), parameter(2), p)
                parameter(2) = parameter(2).Replace("5", "6")
                p = String.Join(vbTab, parameter)
                General.FindReplaceInProfileList(parameter(0), parameter(1), parameter(2), p)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Only reloads the slots from the profile through SetControl. It copies nothing itself, so
    ''' lines written by GetCopy for this layout become visible here.
    ''' </summary>
    Public Sub SetCopy()
        SetControl()
    End Sub

End Class
