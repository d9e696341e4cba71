''' <summary>
''' Supplies fixed lists that pair a short identifier with a readable label, one list each for Hugh,
''' Large, Small and icon. Each builder returns a fresh ParameterList, and GetAllParameterTables
''' joins all four in that order. Every list starts with an "Empty"/"(Empty)" entry, and keys repeat
''' across lists, so the joined list holds duplicates.
''' </summary>
Module DispItemList
    ''' <summary>
    ''' The result has 16 + 34 + 19 + 13 = 82 entries, including four "Empty" entries and repeated
    ''' keys such as "CTCSS/DCS" and "SCR".
    ''' </summary>
    Public Function GetAllParameterTables() As ParameterList
        Dim PL As New ParameterList
        PL.AddRange(GetHughParameterTable())
        PL.AddRange(GetLargeParameterTable())
        PL.AddRange(GetSmallParameterTable())
        PL.AddRange(GeticonParameterTable())
        Return PL
    End Function

    ''' <summary>
    ''' Every key in this list also appears in the Large list, which adds 18 more.
    ''' </summary>
    Public Function GetHughParameterTable() As ParameterList
        Dim PL As New ParameterList

        PL.Add("Empty", "(Empty)")
        PL.Add("CTCSS/DCS", "CTCSS/DCS/NAC")
        PL.Add("FL_Name", "Favorites List Name")
        PL.Add("Frequency", "Frequency")
        PL.Add("NumberTag", "Number Tag")
        PL.Add("SysSubID", "RF Sub System(RFSS) ID")
        PL.Add("ServiceType", "Service Type")
        PL.Add("SiteId", "Site ID")
        PL.Add("SiteName", "Site Name")
        PL.Add("SystemType", "System Type")
        PL.Add("SystemId", "System/Network ID")
        PL.Add("TGID", "TGID")
        PL.Add("UnitId", "Unit ID")
        PL.Add("UnitIdName", "Unit ID Name")
        ' Keys are compared as written, so the spaces and symbols in them, such as & and /, are
        ' part of each key.
        PL.Add("Volume&Squelch", "Volume and Squelch")
        PL.Add("WACN", "WACN")

        Return PL
    End Function

    ''' <summary>
    ''' Entries follow label order rather than key order; for example, "SysSubID" sits among the R
    ''' entries because of its RFSS label.
    ''' </summary>
    Public Function GetLargeParameterTable() As ParameterList
        Dim PL As New ParameterList

        PL.Add("Empty", "(Empty)")
        PL.Add("Battery Current", "Battery Current (SDS150)")
        ' Fahrenheit and Celsius readings use separate keys, and the Celsius key ends in _C.
        PL.Add("Battery Temperature", "Battery Temperature Fahrenheit (SDS150)")
        PL.Add("Battery Temperature_C", "Battery Temperature Celsius (SDS150)")
        PL.Add("BattVoltage", "Battery Voltage")
        PL.Add("CTCSS/DCS", "CTCSS/DCS/NAC")
        PL.Add("D_ErrorCount", "Digital Error Count")
        PL.Add("FL_Name", "Favorites List Name")
        PL.Add("Filter", "Filter")
        PL.Add("Frequency", "Frequency")
        PL.Add("latitude", "Latitude")
        PL.Add("Lcn", "LCN")
        PL.Add("longitude", "Longitude")
        PL.Add("Noise", "Noise")
        PL.Add("NumberTag", "Number Tag")
        PL.Add("SysSubID", "RF Sub System(RFSS) ID")
        PL.Add("Rssi", "RSSI")
        PL.Add("Rssi Bar", "RSSI Graph")
        PL.Add("ServiceType", "Service Type")
        PL.Add("SiteId", "Site ID")
        PL.Add("SiteName", "Site Name")
        PL.Add("SystemType", "System Type")
        PL.Add("SystemId", "System/Network ID")
        PL.Add("TdmaSlot", "TDMA Slot")
        PL.Add("TGID", "TGID")
        PL.Add("UnitId", "Unit ID")
        PL.Add("UnitIdName", "Unit ID Name")
        ' Four numbered variants of UnitIdName, each label carrying its own range, from 1-16 up to
        ' 47-60.
        PL.Add("UnitIdName_1", "Unit ID Name 1 ( 1-16)")
        PL.Add("UnitIdName_2", "Unit ID Name 2 (17-30)")
        PL.Add("UnitIdName_3", "Unit ID Name 3 (31-46)")
        PL.Add("UnitIdName_4", "Unit ID Name 4 (47-60)")
        PL.Add("USB2_vbus", "USB Vbus Voltage")
        PL.Add("Volume&Squelch", "Volume and Squelch")
        PL.Add("WACN", "WACN")

        Return PL
    End Function

    ''' <summary>
    ''' Label order holds here except for LVL, which comes after Volume; TdmaSlot also appears in
    ''' the Large list.
    ''' </summary>
    Public Function GetSmallParameterTable() As ParameterList
        Dim PL As New ParameterList

        PL.Add("Empty", "(Empty)")
        PL.Add("ATT", "Attenuator")
        PL.Add("SCR", "Broadcast Screen")
        PL.Add("CC", "Close Call")
        PL.Add("Day", "Date")
        PL.Add("P25Status", "Digital Status")
        PL.Add("GPS", "GPS")
        PL.Add("IFX", "IF Exchange")
        PL.Add("Modulation", "Modulation")
        PL.Add("P_Ch", "P-Channel")
        PL.Add("PRI", "Priority Scan")
        PL.Add("REC", "REC")
        PL.Add("REP", "Repeater Find")
        PL.Add("Squelch", "Squelch")
        PL.Add("TdmaSlot", "TDMA Slot")
        PL.Add("Time", "Time")
        PL.Add("Volume", "Volume")
        PL.Add("LVL", "LVL (Volume Offset)")
        PL.Add("WxPRI", "WX Priority")

        Return PL
    End Function

    ''' <summary>
    ''' Apart from Empty and Bluetooth, every key in this list also appears in the Small list.
    ''' </summary>
    Public Function GeticonParameterTable() As ParameterList
        Dim PL As New ParameterList

        PL.Add("Empty", "(Empty)")
        PL.Add("Bluetooth", "Bluetooth (SDS150)")
        PL.Add("SCR", "Broadcast Screen")
        PL.Add("CC", "Close Call")
        PL.Add("GPS", "GPS")
        PL.Add("IFX", "IF Exchange")
        PL.Add("Modulation", "Modulation")
        PL.Add("P_Ch", "P-Channel")
        PL.Add("PRI", "Priority Scan")
        PL.Add("REC", "REC")
        PL.Add("REP", "Repeater Find")
        PL.Add("LVL", "LVL (Volume Offset)")
        PL.Add("WxPRI", "WX Priority")

        Return PL
    End Function

End Module
