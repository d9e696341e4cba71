''' <summary>
''' Each class here describes one profile setting, and its constructor only assigns inherited
''' members. CommandTag names the setting's group and HpdbIndex gives its index. DefaultHpdb is set
''' to one of the first strings passed to Table.Add, and Table receives pairs whose second string is
''' the display text. The base class picks the control kind: check box, combo box, text box or list
''' view. Three constructors branch on Main._RadioType, so that field must be set before those
''' classes are created, and each instance keeps the table built for the radio type current at
''' construction.
''' </summary>
Public Class MonitorHpdbItems : Inherits Paramaters_CheckBox

	Sub New() 'Monitor HPDB
		CommandTag = "GlobalSetting"
		HpdbIndex = 1
		' A check box fills no Table, and its default is the string "Off" rather than a Boolean.
		DefaultHpdb = "Off"
	End Sub
End Class
Public Class MonitorSwsItems : Inherits Paramaters_CheckBox

	Sub New() 'Monitor SWS
		CommandTag = "GlobalSetting"
		' Shares the GlobalSetting group with the Monitor HPDB box, at index 16 instead of 1.
		HpdbIndex = 16
		DefaultHpdb = "Off"
	End Sub
End Class

Public Class PriorityScanModeItems : Inherits Paramaters_ComboBox

	Sub New() 'Priority ScanMode
		CommandTag = "GlobalSetting"
		HpdbIndex = 4
		DefaultHpdb = "Off"

		' Keys and labels are identical here, so the stored value and the shown text are the same
		' string.
		Table.Add("Off", "Off")
		Table.Add("DND", "DND")
		Table.Add("Priority", "Priority")

	End Sub

End Class
Public Class RelayDurationItems : Inherits Paramaters_ComboBox

	Sub New() 'Relay Duration
		' This is the only class in the document tagged RecordingOption.
		CommandTag = "RecordingOption"
		HpdbIndex = 1
		DefaultHpdb = "0"

		' Nine keys count seconds from 0 to 240 in steps of 30. Only "0" gets a word label, Off,
		' instead of a seconds value.
		Table.Add("0", "Off")
		Table.Add("30", "30 sec")
		Table.Add("60", "60 sec")
		Table.Add("90", "90 sec")
		Table.Add("120", "120 sec")
		Table.Add("150", "150 sec")
		Table.Add("180", "180 sec")
		Table.Add("210", "210 sec")
		Table.Add("240", "240 sec")

	End Sub

End Class
Public Class HeadphoneLROutputItems : Inherits Paramaters_ComboBox

	Sub New() 'Headphone L/R Output
		CommandTag = "GlobalSetting"
		HpdbIndex = 21
		' The default is the second of the two entries, so a new instance starts on Invert Phase,
		' not on the first item listed.
		DefaultHpdb = "Invert Phase"

		Table.Add("In Phase", "In Phase")
		Table.Add("Invert Phase", "Invert Phase")

	End Sub

End Class
Public Class PriorityIntervalItems : Inherits Paramaters_ComboBox

	Sub New() 'Priority Interval
		CommandTag = "GlobalSetting"
		HpdbIndex = 7
		DefaultHpdb = "2"

		' Builds ten keys "1" to "10". For example, i = 3 adds key "3" with label "3 sec". The
		' default "2" falls on the second entry.
		For i = 1 To 10
			Table.Add(i.ToString, i & " sec")
		Next

	End Sub

End Class
Public Class PriorityMaxChannelsItems : Inherits Paramaters_ComboBox

	Sub New() 'Priority MAX Channels
		CommandTag = "GlobalSetting"
		HpdbIndex = 8
		DefaultHpdb = "100"

		' Builds 100 keys "1" to "100", and the default "100" is the last one added.
		For i = 1 To 100
			Table.Add(i.ToString, i & " sec")
		Next

	End Sub

End Class
Public Class GlobalAttenuatorItems : Inherits Paramaters_ComboBox

	Sub New() 'Global Attenuator
		CommandTag = "GlobalSetting"
		HpdbIndex = 4
		DefaultHpdb = "Off"

		Table.Add("Off", "Off")
		Table.Add("On", "On")

	End Sub

End Class
Public Class KeyBeepItems : Inherits Paramaters_ComboBox

	Sub New() 'Key Beep
		CommandTag = "GlobalSetting"
		HpdbIndex = 13
		DefaultHpdb = "Auto"

		' Seventeen entries in display order: "Off", then the numeric keys 1 to 15, then "Auto".
		' The default is the non-numeric last key, so code reading these keys cannot treat every
		' one as an integer.
		Table.Add("Off", "Off")
		For i = 1 To 15
			Table.Add(i.ToString, "Volume " & i)
		Next
		Table.Add("Auto", "Auto")

	End Sub

End Class
Public Class KeyLockItems : Inherits Paramaters_ComboBox

	Sub New() 'Key Lock
		CommandTag = "GlobalSetting"
		HpdbIndex = 12
		DefaultHpdb = "Off"

		Table.Add("Off", "Off")
		Table.Add("On", "On")

	End Sub

End Class
Public Class BatterySaveItems : Inherits Paramaters_ComboBox

	Sub New() 'Battery Save
		CommandTag = "Battery"
		' Opens the Battery group at index 1. The other Battery settings below use indexes 4, 5
		' and 6.
		HpdbIndex = 1
		DefaultHpdb = "Off"

		Table.Add("Off", "Off")
		Table.Add("On", "On")

	End Sub

End Class
Public Class BatteryAlertToneItems : Inherits Paramaters_ComboBox

	Sub New() 'Low Battery Alert Tone
		CommandTag = "Battery"
		HpdbIndex = 5
		DefaultHpdb = "640"

		' Keys are bare frequencies from 640 to 1200 in steps of 140, five entries, and the labels
		' add " Hz". The default "640" is the lowest.
		Table.Add("640", "640 Hz")
		Table.Add("780", "780 Hz")
		Table.Add("920", "920 Hz")
		Table.Add("1060", "1060 Hz")
		Table.Add("1200", "1200 Hz")

	End Sub

End Class
Public Class BatteryAlertVolumeItems : Inherits Paramaters_ComboBox

	Sub New() 'Low Battery Alert Volume
		CommandTag = "Battery"
		HpdbIndex = 6
		DefaultHpdb = "Auto"

		' Same shape as the key beep list, with Off, Volume 1 to 15 and Auto, but under the
		' Battery tag at index 6.
		Table.Add("Off", "Off")
		For i = 1 To 15
			Table.Add(i.ToString, "Volume " & i)
		Next
		Table.Add("Auto", "Auto")

	End Sub

End Class
Public Class SystemVolumeItems : Inherits Paramaters_ComboBox

	Sub New() 'System Volume
		CommandTag = "GlobalSetting"
		HpdbIndex = 14
		DefaultHpdb = "8"

		' Keys run contiguously from "0" to "15", 16 entries. Zero shows as Off, and the default
		' "8" sits in the middle.
		Table.Add("0", "Off")
		For i = 1 To 15
			Table.Add(i.ToString, "Volume " & i)
		Next

	End Sub

End Class
Public Class SystemSquelchItems : Inherits Paramaters_ComboBox

	Sub New() 'System Squelch
		CommandTag = "GlobalSetting"
		HpdbIndex = 15
		DefaultHpdb = "2"

		' Keys again run 0 to 15. The two ends get the words Open and Tight, and 1 to 14 become
		' "Squelch n". The default "2" is the third entry.
		Table.Add("0", "Open")
		For i = 1 To 14
			Table.Add(i.ToString, "Squelch " & i)
		Next
		Table.Add("15", "Tight")

	End Sub

End Class
Public Class SiteNacItems : Inherits Paramaters_ComboBox

	Sub New()
		CommandTag = "GlobalSetting"
		HpdbIndex = 18
		DefaultHpdb = "Ignore"

		' Keys differ from labels (Ignore versus "Ignore Site NAC"), so a lookup must use the key,
		' never the shown text.
		Table.Add("Ignore", "Ignore Site NAC")
		Table.Add("Compare", "Use Site NAC")

	End Sub

End Class
Public Class GlobalAutoFilterItems : Inherits Paramaters_ComboBox

	Sub New() 'Auto Filter Mode
		CommandTag = "GlobalSetting"
		HpdbIndex = 19
		DefaultHpdb = "Normal"

		' Seven modes, each key equal to its label. The default "Normal" is the first.
		Table.Add("Normal", "Normal")
		Table.Add("Invert", "Invert")
		Table.Add("Auto", "Auto")
		Table.Add("Wide Normal", "Wide Normal")
		Table.Add("Wide Invert", "Wide Invert")
		Table.Add("Wide Auto", "Wide Auto")
		Table.Add("Off", "Off")

	End Sub

End Class
Public Class AudioOffTimeItems : Inherits Paramaters_ComboBox

	Sub New() 'Audio Off Time (ms)
		CommandTag = "GlobalSetting"
		HpdbIndex = 20
		DefaultHpdb = "0"

		' Keys are milliseconds. "0" shows as Infinite, and from 1000 the labels switch to
		' seconds, so key "2000" displays "2 sec".
		Table.Add("0", "Infinite")
		Table.Add("100", "100 ms")
		Table.Add("500", "500 ms")
		Table.Add("1000", "1 sec")
		Table.Add("2000", "2 sec")
		Table.Add("3000", "3 sec")
		Table.Add("4000", "4 sec")
		Table.Add("5000", "5 sec")
		Table.Add("10000", "10 sec")
		Table.Add("30000", "30 sec")

	End Sub

End Class
Public Class TimeZoneItems : Inherits Paramaters_ComboBox

	Sub New() 'Time Zone
		CommandTag = "ClockOption"
		HpdbIndex = 2
		' The default uses the same one-decimal form as the keys, here "-6.0", which maps to
		' "Central (GMT -6)".
		DefaultHpdb = "-6.0"

		'Values Sort are used to save the File.
		Table.Add("14.0", "GMT +14")
		' Fifty-seven keys step by 0.5 from "14.0" down to "-14.0". Every key keeps one decimal,
		' while whole-hour labels drop it: key "-5.0" shows "Eastern (GMT -5)". Six negative whole
		' hours carry a region name in their label.
		Table.Add("13.5", "GMT +13.5")
		Table.Add("13.0", "GMT +13")
		Table.Add("12.5", "GMT +12.5")
		Table.Add("12.0", "GMT +12")
		Table.Add("11.5", "GMT +11.5")
		Table.Add("11.0", "GMT +11")
		Table.Add("10.5", "GMT +10.5")
		Table.Add("10.0", "GMT +10")
		Table.Add("9.5", "GMT +9.5")
		Table.Add("9.0", "GMT +9")
		Table.Add("8.5", "GMT +8.5")
		Table.Add("8.0", "GMT +8")
		Table.Add("7.5", "GMT +7.5")
		Table.Add("7.0", "GMT +7")
		Table.Add("6.5", "GMT +6.5")
		Table.Add("6.0", "GMT +6")
		Table.Add("5.5", "GMT +5.5")
		Table.Add("5.0", "GMT +5")
		Table.Add("4.5", "GMT +4.5")
		Table.Add("4.0", "GMT +4")
		Table.Add("3.5", "GMT +3.5")
		Table.Add("3.0", "GMT +3")
		Table.Add("2.5", "GMT +2.5")
		Table.Add("2.0", "GMT +2")
		Table.Add("1.5", "GMT +1.5")
		Table.Add("1.0", "GMT +1")
		Table.Add("0.5", "GMT +0.5")
		Table.Add("0.0", "GMT")
		Table.Add("-0.5", "GMT -0.5")
		Table.Add("-1.0", "GMT -1")
		Table.Add("-1.5", "GMT -1.5")
		Table.Add("-2.0", "GMT -2")
		Table.Add("-2.5", "GMT -2.5")
		Table.Add("-3.0", "GMT -3")
		Table.Add("-3.5", "Newfoundland (GMT -3.5)")
		Table.Add("-4.0", "Atlantic Time (GMT -4)")
		Table.Add("-4.5", "GMT -4.5")
		Table.Add("-5.0", "Eastern (GMT -5)")
		Table.Add("-5.5", "GMT -5.5")
		Table.Add("-6.0", "Central (GMT -6)")
		Table.Add("-6.5", "GMT -6.5")
		Table.Add("-7.0", "Mountain (GMT -7)")
		Table.Add("-7.5", "GMT -7.5")
		Table.Add("-8.0", "Pacific (GMT -8)")
		Table.Add("-8.5", "GMT -8.5")
		Table.Add("-9.0", "Alaska (GMT -9)")
		Table.Add("-9.5", "GMT -9.5")
		Table.Add("-10.0", "Hawaii (GMT -10)")
		Table.Add("-10.5", "GMT -10.5")
		Table.Add("-11.0", "GMT -11")
		Table.Add("-11.5", "GMT -11.5")
		Table.Add("-12.0", "GMT -12")
		Table.Add("-12.5", "GMT -12.5")
		Table.Add("-13.0", "GMT -13")
		Table.Add("-13.5", "GMT -13.5")
		Table.Add("-14.0", "GMT -14")

	End Sub

End Class
Public Class SummerTimeItems : Inherits Paramaters_ComboBox

	Sub New() 'Summer Time
		' Second member of the ClockOption group, after the time zone at index 2.
		CommandTag = "ClockOption"
		HpdbIndex = 3
		DefaultHpdb = "Off"

		Table.Add("Off", "Off")
		Table.Add("On", "On")

	End Sub

End Class
Public Class GpsFormatItems : Inherits Paramaters_ComboBox

	Sub New() 'GPS Format
		CommandTag = "GpsOption"
		HpdbIndex = 1
		DefaultHpdb = "DMS"

		' Keys are short codes, DMS and Decimal, and the labels spell out the coordinate layout
		' each one shows.
		Table.Add("DMS", "DMS : DDD MM'SS.ss")
		Table.Add("Decimal", "DEG : DDD.dddddd")

	End Sub

End Class
Public Class GpsBpsItems : Inherits Paramaters_ComboBox

	Sub New() 'GPS BPS
		CommandTag = "GpsOption"
		HpdbIndex = 2
		' Only the default depends on the radio. The listed types start at 4800, and SDS200 or
		' SDS200E start at 9600. Any other Main.RadioType value skips both branches and leaves
		' DefaultHpdb unassigned by this constructor.
		Select Case Main._RadioType
			Case Main.RadioType.BCD436HP,
				 Main.RadioType.BCD536HP,
				 Main.RadioType.SDS100,
				 Main.RadioType.SDS150,
				 Main.RadioType.SDS100E,
				 Main.RadioType.UBCD436PT,
				 Main.RadioType.UBCD536PT,
				 Main.RadioType.USDS100
				DefaultHpdb = "4800"
			Case Main.RadioType.SDS200,
				 Main.RadioType.SDS200E
				DefaultHpdb = "9600"
		End Select

		' The rate list is built after the Select and is the same for every radio. "Off" comes
		' first, then 4800 doubling to 38400, then 57600 and 115200.
		Table.Add("Off", "Off")
		Table.Add("4800", "4800 bps")
		Table.Add("9600", "9600 bps")
		Table.Add("19200", "19200 bps")
		Table.Add("38400", "38400 bps")
		Table.Add("57600", "57600 bps")
		Table.Add("115200", "115200 bps")

	End Sub

End Class
Public Class GpsFunction : Inherits Paramaters_ComboBox

	Sub New() 'GPS Function
		CommandTag = "GpsOption"
		HpdbIndex = 3
		DefaultHpdb = "Off"

		' Keys Off and On are shown as Disable and Enable.
		Table.Add("Off", "Disable")
		Table.Add("On", "Enable")

	End Sub

End Class
Public Class CurrentRangeItems : Inherits Paramaters_ComboBox

	Sub New() 'Current Range
		CommandTag = "CurrentLocation"
		HpdbIndex = 3
		' The default is assigned before the branch, so it applies to every radio type. A type
		' matching neither Case gets an empty table, and "0.0" then has no entry to select.
		DefaultHpdb = "0.0"

		Select Case Main._RadioType
			Case Main.RadioType.BCD436HP,
				 Main.RadioType.BCD536HP,
				 Main.RadioType.SDS100,
				 Main.RadioType.SDS150,
				 Main.RadioType.SDS200,
				 Main.RadioType.SDS100E,
				 Main.RadioType.SDS200E,
				 Main.RadioType.UBCD436PT,
				 Main.RadioType.UBCD536PT,
				 Main.RadioType.USDS100

				' 101 keys from "0.0" to "50.0" in steps of 0.5, each shown exactly as its key.
				Table.Add("0.0", "0.0")
				Table.Add("0.5", "0.5")
				Table.Add("1.0", "1.0")
				Table.Add("1.5", "1.5")
				Table.Add("2.0", "2.0")
				Table.Add("2.5", "2.5")
				Table.Add("3.0", "3.0")
				Table.Add("3.5", "3.5")
				Table.Add("4.0", "4.0")
				Table.Add("4.5", "4.5")
				Table.Add("5.0", "5.0")
				Table.Add("5.5", "5.5")
				Table.Add("6.0", "6.0")
				Table.Add("6.5", "6.5")
				Table.Add("7.0", "7.0")
				Table.Add("7.5", "7.5")
				Table.Add("8.0", "8.0")
				Table.Add("8.5", "8.5")
				Table.Add("9.0", "9.0")
				Table.Add("9.5", "9.5")
				Table.Add("10.0", "10.0")
				Table.Add("10.5", "10.5")
				Table.Add("11.0", "11.0")
				Table.Add("11.5", "11.5")
				Table.Add("12.0", "12.0")
				Table.Add("12.5", "12.5")
				Table.Add("13.0", "13.0")
				Table.Add("13.5", "13.5")
				Table.Add("14.0", "14.0")
				Table.Add("14.5", "14.5")
				Table.Add("15.0", "15.0")
				Table.Add("15.5", "15.5")
				Table.Add("16.0", "16.0")
				Table.Add("16.5", "16.5")
				Table.Add("17.0", "17.0")
				Table.Add("17.5", "17.5")
				Table.Add("18.0", "18.0")
				Table.Add("18.5", "18.5")
				Table.Add("19.0", "19.0")
				Table.Add("19.5", "19.5")
				Table.Add("20.0", "20.0")
				Table.Add("20.5", "20.5")
				Table.Add("21.0", "21.0")
				Table.Add("21.5", "21.5")
				Table.Add("22.0", "22.0")
				Table.Add("22.5", "22.5")
				Table.Add("23.0", "23.0")
				Table.Add("23.5", "23.5")
				Table.Add("24.0", "24.0")
				Table.Add("24.5", "24.5")
				Table.Add("25.0", "25.0")
				Table.Add("25.5", "25.5")
				Table.Add("26.0", "26.0")
				Table.Add("26.5", "26.5")
				Table.Add("27.0", "27.0")
				Table.Add("27.5", "27.5")
				Table.Add("28.0", "28.0")
				Table.Add("28.5", "28.5")
				Table.Add("29.0", "29.0")
				Table.Add("29.5", "29.5")
				Table.Add("30.0", "30.0")
				Table.Add("30.5", "30.5")
				Table.Add("31.0", "31.0")
				Table.Add("31.5", "31.5")
				Table.Add("32.0", "32.0")
				Table.Add("32.5", "32.5")
				Table.Add("33.0", "33.0")
				Table.Add("33.5", "33.5")
				Table.Add("34.0", "34.0")
				Table.Add("34.5", "34.5")
				Table.Add("35.0", "35.0")
				Table.Add("35.5", "35.5")
				Table.Add("36.0", "36.0")
				Table.Add("36.5", "36.5")
				Table.Add("37.0", "37.0")
				Table.Add("37.5", "37.5")
				Table.Add("38.0", "38.0")
				Table.Add("38.5", "38.5")
				Table.Add("39.0", "39.0")
				Table.Add("39.5", "39.5")
				Table.Add("40.0", "40.0")
				Table.Add("40.5", "40.5")
				Table.Add("41.0", "41.0")
				Table.Add("41.5", "41.5")
				Table.Add("42.0", "42.0")
				Table.Add("42.5", "42.5")
				Table.Add("43.0", "43.0")
				Table.Add("43.5", "43.5")
				Table.Add("44.0", "44.0")
				Table.Add("44.5", "44.5")
				Table.Add("45.0", "45.0")
				Table.Add("45.5", "45.5")
				Table.Add("46.0", "46.0")
				Table.Add("46.5", "46.5")
				Table.Add("47.0", "47.0")
				Table.Add("47.5", "47.5")
				Table.Add("48.0", "48.0")
				Table.Add("48.5", "48.5")
				Table.Add("49.0", "49.0")
				Table.Add("49.5", "49.5")
				Table.Add("50.0", "50.0")

			Case Main.RadioType.UBCD3600XLT
				' Uses the same 101 keys as the other branch; only the labels change, adding
				' kilometres before the mile figure. The kilometres are miles times about 1.609,
				' rounded to one decimal: key "10.0" gives 16.09, shown as 16.1, and "50.0" gives
				' 80.47, shown as 80.5.
				Table.Add("0.0", "0.0 km (0.0 mile)")
				Table.Add("0.5", "0.8 km (0.5 mile)")
				Table.Add("1.0", "1.6 km (1.0 mile)")
				Table.Add("1.5", "2.4 km (1.5 mile)")
				Table.Add("2.0", "3.2 km (2.0 mile)")
				Table.Add("2.5", "4.0 km (2.5 mile)")
				Table.Add("3.0", "4.8 km (3.0 mile)")
				Table.Add("3.5", "5.6 km (3.5 mile)")
				Table.Add("4.0", "6.4 km (4.0 mile)")
				Table.Add("4.5", "7.2 km (4.5 mile)")
				Table.Add("5.0", "8.0 km (5.0 mile)")
				Table.Add("5.5", "8.8 km (5.5 mile)")
				Table.Add("6.0", "9.7 km (6.0 mile)")
				Table.Add("6.5", "10.5 km ( 6.5 mile)")
				Table.Add("7.0", "11.3 km ( 7.0 mile)")
				Table.Add("7.5", "12.1 km ( 7.5 mile)")
				Table.Add("8.0", "12.9 km ( 8.0 mile)")
				Table.Add("8.5", "13.7 km ( 8.5 mile)")
				Table.Add("9.0", "14.5 km ( 9.0 mile)")
				Table.Add("9.5", "15.3 km ( 9.5 mile)")
				Table.Add("10.0", "16.1 km (10.0 mile)")
				Table.Add("10.5", "16.9 km (10.5 mile)")
				Table.Add("11.0", "17.7 km (11.0 mile)")
				Table.Add("11.5", "18.5 km (11.5 mile)")
				Table.Add("12.0", "19.3 km (12.0 mile)")
				Table.Add("12.5", "20.1 km (12.5 mile)")
				Table.Add("13.0", "20.9 km (13.0 mile)")
				Table.Add("13.5", "21.7 km (13.5 mile)")
				Table.Add("14.0", "22.5 km (14.0 mile)")
				Table.Add("14.5", "23.3 km (14.5 mile)")
				Table.Add("15.0", "24.1 km (15.0 mile)")
				Table.Add("15.5", "24.9 km (15.5 mile)")
				Table.Add("16.0", "25.7 km (16.0 mile)")
				Table.Add("16.5", "26.5 km (16.5 mile)")
				Table.Add("17.0", "27.4 km (17.0 mile)")
				Table.Add("17.5", "28.2 km (17.5 mile)")
				Table.Add("18.0", "29.0 km (18.0 mile)")
				Table.Add("18.5", "29.8 km (18.5 mile)")
				Table.Add("19.0", "30.6 km (19.0 mile)")
				Table.Add("19.5", "31.4 km (19.5 mile)")
				Table.Add("20.0", "32.2 km (20.0 mile)")
				Table.Add("20.5", "33.0 km (20.5 mile)")
				Table.Add("21.0", "33.8 km (21.0 mile)")
				Table.Add("21.5", "34.6 km (21.5 mile)")
				Table.Add("22.0", "35.4 km (22.0 mile)")
				Table.Add("22.5", "36.2 km (22.5 mile)")
				Table.Add("23.0", "37.0 km (23.0 mile)")
				Table.Add("23.5", "37.8 km (23.5 mile)")
				Table.Add("24.0", "38.6 km (24.0 mile)")
				Table.Add("24.5", "39.4 km (24.5 mile)")
				Table.Add("25.0", "40.2 km (25.0 mile)")
				Table.Add("25.5", "41.0 km (25.5 mile)")
				Table.Add("26.0", "41.8 km (26.0 mile)")
				Table.Add("26.5", "42.6 km (26.5 mile)")
				Table.Add("27.0", "43.4 km (27.0 mile)")
				Table.Add("27.5", "44.2 km (27.5 mile)")
				Table.Add("28.0", "45.1 km (28.0 mile)")
				Table.Add("28.5", "45.9 km (28.5 mile)")
				Table.Add("29.0", "46.7 km (29.0 mile)")
				Table.Add("29.5", "47.5 km (29.5 mile)")
				Table.Add("30.0", "48.3 km (30.0 mile)")
				Table.Add("30.5", "49.1 km (30.5 mile)")
				Table.Add("31.0", "49.9 km (31.0 mile)")
				Table.Add("31.5", "50.7 km (31.5 mile)")
				Table.Add("32.0", "51.5 km (32.0 mile)")
				Table.Add("32.5", "52.3 km (32.5 mile)")
				Table.Add("33.0", "53.1 km (33.0 mile)")
				Table.Add("33.5", "53.9 km (33.5 mile)")
				Table.Add("34.0", "54.7 km (34.0 mile)")
				Table.Add("34.5", "55.5 km (34.5 mile)")
				Table.Add("35.0", "56.3 km (35.0 mile)")
				Table.Add("35.5", "57.1 km (35.5 mile)")
				Table.Add("36.0", "57.9 km (36.0 mile)")
				Table.Add("36.5", "58.7 km (36.5 mile)")
				Table.Add("37.0", "59.5 km (37.0 mile)")
				Table.Add("37.5", "60.3 km (37.5 mile)")
				Table.Add("38.0", "61.1 km (38.0 mile)")
				Table.Add("38.5", "61.9 km (38.5 mile)")
				Table.Add("39.0", "62.8 km (39.0 mile)")
				Table.Add("39.5", "63.6 km (39.5 mile)")
				Table.Add("40.0", "64.4 km (40.0 mile)")
				Table.Add("40.5", "65.2 km (40.5 mile)")
				Table.Add("41.0", "66.0 km (41.0 mile)")
				Table.Add("41.5", "66.8 km (41.5 mile)")
				Table.Add("42.0", "67.6 km (42.0 mile)")
				Table.Add("42.5", "68.4 km (42.5 mile)")
				Table.Add("43.0", "69.2 km (43.0 mile)")
				Table.Add("43.5", "70.0 km (43.5 mile)")
				Table.Add("44.0", "70.8 km (44.0 mile)")
				Table.Add("44.5", "71.6 km (44.5 mile)")
				Table.Add("45.0", "72.4 km (45.0 mile)")
				Table.Add("45.5", "73.2 km (45.5 mile)")
				Table.Add("46.0", "74.0 km (46.0 mile)")
				Table.Add("46.5", "74.8 km (46.5 mile)")
				Table.Add("47.0", "75.6 km (47.0 mile)")
				Table.Add("47.5", "76.4 km (47.5 mile)")
				Table.Add("48.0", "77.2 km (48.0 mile)")
				Table.Add("48.5", "78.0 km (48.5 mile)")
				Table.Add("49.0", "78.8 km (49.0 mile)")
				Table.Add("49.5", "79.6 km (49.5 mile)")
				Table.Add("50.0", "80.5 km (50.0 mile)")

		End Select
	End Sub

End Class
Public Class BatteryAlertIntervalItems : Inherits Paramaters_TextBox

	Sub New() 'Alert Interval
		CommandTag = "Battery"
		HpdbIndex = 4
		DefaultHpdb = "15"
		' Two characters are enough for the largest allowed value, "60". The bounds are held as
		' strings, and the default "15" lies inside 1 to 60.
		MaxLength = 2
		MinValue = "1"
		MaxValue = "60"
		MsgHeader = "Alert Interval"
		' Of the text boxes in this document, only this one assigns CharsAccept. The latitude and
		' longitude boxes leave it unset.
		CharsAccept = "TextBoxNumbersOnly"
	End Sub
End Class
Public Class CurrentLatitudeItems : Inherits Paramaters_TextBox

	Sub New() 'Current Latitude
		CommandTag = "CurrentLocation"
		HpdbIndex = 1
		' The default is written with six decimals, the same form as the longitude default.
		DefaultHpdb = "0.000000"
		MaxLength = 15
		' The bounds are strings with explicit signs, "-90" and "+90".
		MinValue = "-90"
		MaxValue = "+90"
		MsgHeader = "Latitude"
	End Sub
End Class
Public Class CurrentLongitudeItems : Inherits Paramaters_TextBox

	Sub New() 'Current Longitude
		CommandTag = "CurrentLocation"
		HpdbIndex = 2
		DefaultHpdb = "0.000000"
		' Allows one more character than latitude's 15, which fits the extra integer digit of
		' values up to 180 in size.
		MaxLength = 16
		MinValue = "-180"
		MaxValue = "+180"
		MsgHeader = "Longitude"
	End Sub
End Class
Public Class Poi_ListViewItems : Inherits Paramaters_ListView

	Sub New() 'POI ListView
		CommandTag = "InterestingLocation"
		' This list view sets no HpdbIndex or DefaultHpdb, only four columns. Widths are passed as
		' strings, 240, 130, 130 and 80, for 580 in total.
		Columns.Add("Name", "240")
		Columns.Add("Latitude", "130")
		Columns.Add("Longitude", "130")
		Columns.Add("Range", "80")
	End Sub
End Class

Public Class SrchCloAttenuatorItems : Inherits Paramaters_ComboBox

	Sub New() 'SearchClose Attenuator
		' The SearchCommon classes use indexes 2 to 10, each once: repeater find 2, attenuator 3,
		' delay 4, modulation 5, AAGC 6, DAGC 7, waiting time 8, threshold mode 9 and threshold
		' 10.
		CommandTag = "SearchCommon"
		HpdbIndex = 3
		DefaultHpdb = "Off"

		Table.Add("Off", "Off")
		Table.Add("On", "On")

	End Sub

End Class
Public Class SrchClo_ModulationItems : Inherits Paramaters_ComboBox

	Sub New() 'SearchClose Modulation
		CommandTag = "SearchCommon"
		HpdbIndex = 5
		DefaultHpdb = "Auto"

		' Keys are upper-case codes. Only the first entry has a label that differs from its key.
		Table.Add("AUTO", "Auto")
		Table.Add("AM", "AM")
		Table.Add("NFM", "NFM")
		Table.Add("FM", "FM")
		Table.Add("WFM", "WFM")
		Table.Add("FMB", "FMB")

	End Sub

End Class
Public Class SrchClo_DelayItems : Inherits Paramaters_ComboBox

	Sub New() 'SearchClose Delay
		CommandTag = "SearchCommon"
		HpdbIndex = 4
		DefaultHpdb = "2"

		' Ten keys in uneven steps. Two are negative, "-10" and "-5", then 0 to 5 one second
		' apart, then 10 and 30. The default "2" is the fifth entry.
		Table.Add("-10", "-10 sec")
		Table.Add("-5", "-5 sec")
		Table.Add("0", "0 sec")
		Table.Add("1", "1 sec")
		Table.Add("2", "2 sec")
		Table.Add("3", "3 sec")
		Table.Add("4", "4 sec")
		Table.Add("5", "5 sec")
		Table.Add("10", "10 sec")
		Table.Add("30", "30 sec")

	End Sub

End Class
Public Class SrchCloAAgcItems : Inherits Paramaters_ComboBox

	Sub New() 'SearchClose AAGC
		CommandTag = "SearchCommon"
		HpdbIndex = 6
		DefaultHpdb = "Off"

		Table.Add("Off", "Off")
		Table.Add("On", "On")

	End Sub

End Class
Public Class SrchCloDAgcItems : Inherits Paramaters_ComboBox

	Sub New() 'SearchClose DAGC
		CommandTag = "SearchCommon"
		HpdbIndex = 7
		DefaultHpdb = "Off"

		Table.Add("Off", "Off")
		Table.Add("On", "On")

	End Sub

End Class
Public Class SrchCloP25WatingItems : Inherits Paramaters_ComboBox

	Sub New() 'SearchClose Wating Time
		CommandTag = "SearchCommon"
		HpdbIndex = 8
		DefaultHpdb = "400"

		' Eleven keys from 0 to 1000 ms in steps of 100. The default "400" is the fifth entry.
		Table.Add("0", "0 ms")
		Table.Add("100", "100 ms")
		Table.Add("200", "200 ms")
		Table.Add("300", "300 ms")
		Table.Add("400", "400 ms")
		Table.Add("500", "500 ms")
		Table.Add("600", "600 ms")
		Table.Add("700", "700 ms")
		Table.Add("800", "800 ms")
		Table.Add("900", "900 ms")
		Table.Add("1000", "1000 ms")

	End Sub

End Class
Public Class SrchCloP25TresholModeItems : Inherits Paramaters_ComboBox

	Sub New() 'SearchClose P25 Treshold Mode
		CommandTag = "SearchCommon"
		HpdbIndex = 9
		DefaultHpdb = "Auto"

		' Three modes. The default "Auto" is the first key.
		Table.Add("Auto", "Auto")
		Table.Add("Manual", "Manual")
		Table.Add("Default", "Default")

	End Sub

End Class
Public Class SrchCloP25TresholdItems : Inherits Paramaters_ComboBox

	Sub New() 'SearchClose P25 Treshold
		CommandTag = "SearchCommon"
		HpdbIndex = 10
		DefaultHpdb = "13"

		' Keys run from 5 to 13 with labels equal to keys. The default "13" is the last and
		' largest value.
		Table.Add("5", "5")
		Table.Add("6", "6")
		Table.Add("7", "7")
		Table.Add("8", "8")
		Table.Add("9", "9")
		Table.Add("10", "10")
		Table.Add("11", "11")
		Table.Add("12", "12")
		Table.Add("13", "13")

	End Sub

End Class
Public Class RepeaterFindItems : Inherits Paramaters_ComboBox

	Sub New() 'Repeater Find
		CommandTag = "SearchCommon"
		HpdbIndex = 2
		DefaultHpdb = "Off"

		Table.Add("Off", "Off")
		Table.Add("On", "On")

	End Sub

End Class
Public Class SrchKey1tems : Inherits Paramaters_ComboBox

	Sub New() 'Search/Close Key1
		CommandTag = "GlobalSetting"
		HpdbIndex = 9
		DefaultHpdb = "Off"

		' Thirteen fixed entries: "Off" shown as None, Custom0 to Custom9, ToneOut and CloseCall.
		Table.Add("Off", "None")
		Table.Add("Custom0", "Custom 0")
		Table.Add("Custom1", "Custom 1")
		Table.Add("Custom2", "Custom 2")
		Table.Add("Custom3", "Custom 3")
		Table.Add("Custom4", "Custom 4")
		Table.Add("Custom5", "Custom 5")
		Table.Add("Custom6", "Custom 6")
		Table.Add("Custom7", "Custom 7")
		Table.Add("Custom8", "Custom 8")
		Table.Add("Custom9", "Custom 9")
		Table.Add("ToneOut", "Tone Out")
		Table.Add("CloseCall", "Close Call")
		' Waterfall is appended only for the seven listed types, giving them 14 entries. SDS100E,
		' SDS200, SDS200E and UBCD3600XLT keep 13.
		Select Case Main._RadioType
			Case Main.RadioType.BCD436HP,
				 Main.RadioType.BCD536HP,
				 Main.RadioType.SDS100,
				 Main.RadioType.SDS150,
				 Main.RadioType.UBCD436PT,
				 Main.RadioType.UBCD536PT,
				 Main.RadioType.USDS100
				Table.Add("Waterfall", "Waterfall")
		End Select

	End Sub

End Class
Public Class SrchKey2tems : Inherits Paramaters_ComboBox

	Sub New() 'Search/Close Key2
		CommandTag = "GlobalSetting"
		' Identical to the Key1 list except for index 10 instead of 9. An entry added to one list
		' has to be added to the other for the two keys to offer the same choices.
		HpdbIndex = 10
		DefaultHpdb = "Off"

		Table.Add("Off", "None")
		Table.Add("Custom0", "Custom 0")
		Table.Add("Custom1", "Custom 1")
		Table.Add("Custom2", "Custom 2")
		Table.Add("Custom3", "Custom 3")
		Table.Add("Custom4", "Custom 4")
		Table.Add("Custom5", "Custom 5")
		Table.Add("Custom6", "Custom 6")
		Table.Add("Custom7", "Custom 7")
		Table.Add("Custom8", "Custom 8")
		Table.Add("Custom9", "Custom 9")
		Table.Add("ToneOut", "Tone Out")
		Table.Add("CloseCall", "Close Call")
		' Uses the same seven radio types as Key1 for the Waterfall entry.
		Select Case Main._RadioType
			Case Main.RadioType.BCD436HP,
				 Main.RadioType.BCD536HP,
				 Main.RadioType.SDS100,
				 Main.RadioType.SDS150,
				 Main.RadioType.UBCD436PT,
				 Main.RadioType.UBCD536PT,
				 Main.RadioType.USDS100
				Table.Add("Waterfall", "Waterfall")
		End Select

	End Sub

End Class
