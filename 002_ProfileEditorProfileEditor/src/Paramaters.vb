''' <summary>
''' Maps individual profile settings onto editor controls. Each small class picks a CommandTag that
''' groups a record and an HpdbIndex that names one slot in that record's split field array. It then
''' sets either text box limits or a ComboBox table of stored-value/display-text pairs. Reads take
''' array(HpdbIndex) and pass it through shared Convert helpers with the class's Table and
''' DefaultHpdb, and writes run the reverse helper, so the stored value is what goes back. Several
''' constructors branch on Main._RadioType, so they must be created after that field is set.
''' QuickKeyStatus ties one hundred named check boxes to the QuickKeys record, and ServiceTypes sets
''' up a CheckedListBoxTemplate with service labels and numbers.
''' </summary>
Public Class WxFips4_5Items
    Inherits Paramaters_TextBox
    Public Sub New()
        ' The four WxFips4_ classes share CommandTag and CommandTag2nd and differ only in
        ' HpdbIndex (7, 8, 9, 10), so each reads a separate slot of the same record; MaxLength 6
        ' and the numbers-and-dash character set apply to all four.
        CommandTag = "WxSameList"
        CommandTag2nd = "SameId=5"
        HpdbIndex = 7
        MaxLength = 6
        Format = FormatType.FIPS
        CharsAccept = "TextBoxNumbersAndDashOnly"
    End Sub
End Class

Public Class WxFips4_6Items
    Inherits Paramaters_TextBox
    Public Sub New()
        CommandTag = "WxSameList"
        CommandTag2nd = "SameId=5"
        HpdbIndex = 8
        MaxLength = 6
        Format = FormatType.FIPS
        CharsAccept = "TextBoxNumbersAndDashOnly"
    End Sub
End Class

Public Class WxFips4_7Items
    Inherits Paramaters_TextBox
    Public Sub New()
        CommandTag = "WxSameList"
        CommandTag2nd = "SameId=5"
        HpdbIndex = 9
        MaxLength = 6
        Format = FormatType.FIPS
        CharsAccept = "TextBoxNumbersAndDashOnly"
    End Sub
End Class

Public Class WxFips4_8Items
    Inherits Paramaters_TextBox
    Public Sub New()
        CommandTag = "WxSameList"
        CommandTag2nd = "SameId=5"
        HpdbIndex = 10
        MaxLength = 6
        Format = FormatType.FIPS
        CharsAccept = "TextBoxNumbersAndDashOnly"
    End Sub
End Class

Public Class TgidMot_ComboBoxItems
    Inherits Paramaters_ComboBox
    Public Sub New()
        ' TgidMot and TgidEdacs both sit in the DisplayOption record but at indexes 6 and 12, so
        ' the same "DEC" key is a separate setting in each.
        CommandTag = "DisplayOption"
        HpdbIndex = 6
        DefaultHpdb = "DEC"
        Table.Add("DEC", "Decimal")
        Table.Add("HEX", "Hexadecimal")
    End Sub
End Class

Public Class TgidEdacs_ComboBoxItems
    Inherits Paramaters_ComboBox
    Public Sub New()
        CommandTag = "DisplayOption"
        HpdbIndex = 12
        DefaultHpdb = "AFS"
        Table.Add("AFS", "AFS Format")
        Table.Add("DEC", "Decimal")
    End Sub
End Class

Public Class Disp_BWC_modeItems
    Inherits Paramaters_ComboBox
    Public Sub New()
        CommandTag = "DisplayOption"
        HpdbIndex = 13
        DefaultHpdb = "COLOR"
        Table.Add("COLOR", "Color Mode")
        Table.Add("BLACK", "Black w/White Text")
        Table.Add("WHITE", "White w/Black Text")
    End Sub
End Class

Public Class LcdContrastItems
    Inherits Paramaters_ComboBox
    Public Sub New()
        CommandTag = "DisplayOption"
        HpdbIndex = 1
        DefaultHpdb = "8"
        ' Builds sixteen entries whose stored and shown text are both "0" through "15"; the
        ' default "8" is one of those keys.
        For i As Integer = 0 To 15
            Table.Add(i.ToString, i.ToString)
        Next
    End Sub
End Class

Public Class UpsideDownItems
    Inherits Paramaters_ComboBox
    Public Sub New()
        CommandTag = "DisplayOption"
        HpdbIndex = 9
        DefaultHpdb = "Off"
        Table.Add("Off", "Off")
        Table.Add("On", "On")
    End Sub
End Class

Public Class DisplayModeItems
    Inherits Paramaters_ComboBox
    Public Sub New()
        CommandTag = "DisplayOption"
        HpdbIndex = 10
        DefaultHpdb = "Mode 1"
        Table.Add("Mode 1", "Mode 1 (Normal Mode)")
        Table.Add("Mode 2", "Mode 2 (Unit ID Mode)")
    End Sub
End Class

Public Class Linr3ModeItems
    Inherits Paramaters_ComboBox
    Public Sub New()
        CommandTag = "DisplayOption"
        HpdbIndex = 11
        DefaultHpdb = "On"
        Table.Add("Off", "Off")
        Table.Add("On", "On")
    End Sub
End Class

Public Class LightSquelchItems
    Inherits Paramaters_ComboBox
    Public Sub New()
        CommandTag = "Backlight"
        ' Only the listed radio types set anything; for any other Main._RadioType, HpdbIndex stays
        ' 0, DefaultHpdb stays Nothing and Table stays empty. The SDS group reads index 10 and
        ' adds a 15 sec entry that the other group lacks.
        Select Case Main._RadioType
            Case Main.RadioType.BCD436HP, Main.RadioType.BCD536HP, Main.RadioType.UBCD3600XLT, Main.RadioType.UBCD436PT, Main.RadioType.UBCD536PT
                HpdbIndex = 3
                DefaultHpdb = "Off"
                Table.Add("Off", "Off")
                Table.Add("5", "5 sec")
                Table.Add("10", "10 sec")
                Table.Add("OpenSquelch", "Open Squelch")
            Case Main.RadioType.SDS100, Main.RadioType.SDS150, Main.RadioType.SDS200, Main.RadioType.SDS100E, Main.RadioType.SDS200E, Main.RadioType.USDS100
                HpdbIndex = 10
                DefaultHpdb = "Off"
                Table.Add("Off", "Off")
                Table.Add("5", "5 sec")
                Table.Add("10", "10 sec")
                Table.Add("15", "15 sec")
                Table.Add("OpenSquelch", "Open Squelch")
        End Select
    End Sub
End Class
Public Class KeyBacklightItems
    Inherits Paramaters_ComboBox
    Public Sub New()
        CommandTag = "Backlight"
        Select Case Main._RadioType
            ' SDS200 and SDS200E are split off from the other SDS models: they read index 18
            ' instead of 7 and show Off/On where the others show Disable/Enable for the same
            ' stored keys.
            Case Main.RadioType.BCD436HP, Main.RadioType.BCD536HP,
                 Main.RadioType.SDS100, Main.RadioType.SDS150, Main.RadioType.SDS100E,
                 Main.RadioType.UBCD3600XLT, Main.RadioType.UBCD436PT, Main.RadioType.UBCD536PT, Main.RadioType.USDS100
                HpdbIndex = 7
                DefaultHpdb = "Off"
                Table.Add("Off", "Disable")
                Table.Add("On", "Enable")
            Case Main.RadioType.SDS200, Main.RadioType.SDS200E
                HpdbIndex = 18
                DefaultHpdb = "Off"
                Table.Add("Off", "Off")
                Table.Add("On", "On")
        End Select
    End Sub
End Class

Public Class LightKeypressItems
    Inherits Paramaters_ComboBox
    Public Sub New()
        CommandTag = "Backlight"
        ' The two groups share no key layout: the SDS group has no "Off" entry and defaults to
        ' "30", which is in its own table; unlisted radio types leave index 0 and an empty table.
        Select Case Main._RadioType
            Case Main.RadioType.BCD536HP, Main.RadioType.BCD436HP, Main.RadioType.UBCD3600XLT, Main.RadioType.UBCD436PT, Main.RadioType.UBCD536PT
                HpdbIndex = 4
                DefaultHpdb = "Off"
                Table.Add("Off", "Off")
                Table.Add("5", "5 sec")
                Table.Add("10", "10 sec")
            Case Main.RadioType.SDS100, Main.RadioType.SDS150, Main.RadioType.SDS200, Main.RadioType.SDS100E, Main.RadioType.SDS200E, Main.RadioType.USDS100
                HpdbIndex = 11
                DefaultHpdb = "30"
                Table.Add("15", "15 sec")
                Table.Add("30", "30 sec")
                Table.Add("60", "60 sec")
                Table.Add("120", "120 sec")
                Table.Add("Infinite", "Infinite")
        End Select
    End Sub
End Class

Public Class LightTimerItems
    Inherits Paramaters_ComboBox
    Public Sub New()
        CommandTag = "Backlight"
        HpdbIndex = 5
        ' HpdbIndex and the four entries are set for every radio type, but only the listed ones
        ' get a DefaultHpdb; UBCD3600XLT and any other unlisted type keep DefaultHpdb as Nothing.
        Select Case Main._RadioType
            Case Main.RadioType.BCD436HP, Main.RadioType.SDS100, Main.RadioType.SDS150, Main.RadioType.SDS100E, Main.RadioType.UBCD436PT
                DefaultHpdb = "30"
            Case Main.RadioType.BCD536HP, Main.RadioType.SDS200, Main.RadioType.SDS200E, Main.RadioType.UBCD536PT, Main.RadioType.USDS100
                DefaultHpdb = "Infinite"
        End Select
        Table.Add("10", "10 sec")
        Table.Add("30", "30 sec")
        Table.Add("60", "60 sec")
        Table.Add("Infinite", "Infinite")
    End Sub
End Class

Public Class Owners1Items
    Inherits Paramaters_TextBox
    ''' <summary>
    ''' Owners1 to Owners4 each hold one 24-character line at indexes 1 to 4 of OwnerInfo; Format
    ''' keeps its default, FormatType.None, so no frequency or FIPS handling applies.
    ''' </summary>
    Public Sub New()
        CommandTag = "OwnerInfo"
        HpdbIndex = 1
        MaxLength = 24
    End Sub
End Class

Public Class Owners2Items
    Inherits Paramaters_TextBox
    Public Sub New()
        CommandTag = "OwnerInfo"
        HpdbIndex = 2
        MaxLength = 24
    End Sub
End Class

Public Class Owners3Items
    Inherits Paramaters_TextBox
    Public Sub New()
        CommandTag = "OwnerInfo"
        HpdbIndex = 3
        MaxLength = 24
    End Sub
End Class

Public Class Owners4Items
    Inherits Paramaters_TextBox
    Public Sub New()
        CommandTag = "OwnerInfo"
        HpdbIndex = 4
        MaxLength = 24
    End Sub
End Class

Public Class SrchClo_R836FilterItems
    Inherits Paramaters_ComboBox
    Public Sub New()
        ' Several stored keys contain spaces ("Wide Normal"); ParameterList lookups compare both
        ' sides after ReplaceNoSpacesToLower, so keys must stay distinct after that transform or
        ' the later one can never be found.
        CommandTag = "SearchCommon"
        HpdbIndex = 11
        DefaultHpdb = "Global"
        Table.Add("Global", "Global")
        Table.Add("Normal", "Normal")
        Table.Add("Invert", "Invert")
        Table.Add("Auto", "Auto")
        Table.Add("Wide Normal", "Wide Normal")
        Table.Add("Wide Invert", "Wide Invert")
        Table.Add("Wide Auto", "Wide Auto")
        Table.Add("Off", "Off")
    End Sub
End Class

Public Class FlashBacklightItems
    Inherits Paramaters_ComboBox
    Public Sub New()
        CommandTag = "Backlight"
        HpdbIndex = 8
        DefaultHpdb = "Off"
        Table.Add("Off", "Off")
        Table.Add("On", "On")
    End Sub
End Class

Public Class ExternalBacklightItems
    Inherits Paramaters_ComboBox
    Public Sub New()
        CommandTag = "Backlight"
        HpdbIndex = 9
        DefaultHpdb = "On"
        ' Stored keys are Off/On, but the display text is "Backlight Off"/"Backlight On", so
        ' FindByDisp only matches the longer text.
        Table.Add("Off", "Backlight Off")
        Table.Add("On", "Backlight On")
    End Sub
End Class

Public Class comboBox_DimmerLItems
    Inherits Paramaters_ComboBox
    Public Sub New()
        ' The three Dimmer classes share one ten-step table from 10 to 100 and differ only in
        ' HpdbIndex (15, 16, 17) and default ("10", "20", "40").
        CommandTag = "Backlight"
        HpdbIndex = 15
        DefaultHpdb = "10"
        Table.Add("10", "10%")
        Table.Add("20", "20%")
        Table.Add("30", "30%")
        Table.Add("40", "40%")
        Table.Add("50", "50%")
        Table.Add("60", "60%")
        Table.Add("70", "70%")
        Table.Add("80", "80%")
        Table.Add("90", "90%")
        Table.Add("100", "100%")
    End Sub
End Class
Public Class comboBox_DimmerMItems
    Inherits Paramaters_ComboBox
    Public Sub New()
        CommandTag = "Backlight"
        HpdbIndex = 16
        DefaultHpdb = "20"
        Table.Add("10", "10%")
        Table.Add("20", "20%")
        Table.Add("30", "30%")
        Table.Add("40", "40%")
        Table.Add("50", "50%")
        Table.Add("60", "60%")
        Table.Add("70", "70%")
        Table.Add("80", "80%")
        Table.Add("90", "90%")
        Table.Add("100", "100%")
    End Sub
End Class
Public Class comboBox_DimmerHItems
    Inherits Paramaters_ComboBox
    Public Sub New()
        CommandTag = "Backlight"
        HpdbIndex = 17
        DefaultHpdb = "40"
        Table.Add("10", "10%")
        Table.Add("20", "20%")
        Table.Add("30", "30%")
        Table.Add("40", "40%")
        Table.Add("50", "50%")
        Table.Add("60", "60%")
        Table.Add("70", "70%")
        Table.Add("80", "80%")
        Table.Add("90", "90%")
        Table.Add("100", "100%")
    End Sub
End Class

Public Class swfFrequencyItems
    Inherits Paramaters_TextBox
    Public Sub New()
        CommandTag = "Waterfall"
        HpdbIndex = 3
        ' MaxLength 11 fits the longest bound exactly: "1300.000000" is four digits, the period
        ' and six decimals. MinValue and MaxValue are kept as strings in that same six-decimal
        ' form.
        MaxLength = 11
        MinValue = "25.000000"
        MaxValue = "1300.000000"
        MsgHeader = "Frequency"
        CharsAccept = "TextBoxNumbersAndPeriodOnly"
        Format = FormatType.Frequency
        ' The flag is only stored here; nothing in this class reads it.
        Accept0MhzFrequency = False
    End Sub
End Class

Public Class swfModulationItems
    Inherits Paramaters_ComboBox
    Public Sub New()
        CommandTag = "Waterfall"
        HpdbIndex = 5
        DefaultHpdb = "AUTO"
        Table.Add("AUTO", "Auto")
        Table.Add("AM", "AM")
        Table.Add("NFM", "NFM")
        Table.Add("FM", "FM")
        Table.Add("WFM", "WFM")
        Table.Add("FMB", "FMB")
    End Sub
End Class

Public Class swfswfStepItems
    Inherits Paramaters_ComboBox
    Public Sub New()
        CommandTag = "Waterfall"
        HpdbIndex = 6
        DefaultHpdb = "Auto"
        Table.Add("Auto", "Auto")
        ' Each stored step is an integer, and its display text is that number divided by 1000 with
        ' three decimals, e.g. "8333" shows as "8.333" and "100000" as "100.000".
        Table.Add("2500", "2.500")
        Table.Add("3125", "3.125")
        Table.Add("5000", "5.000")
        Table.Add("6250", "6.250")
        Table.Add("8333", "8.333")
        Table.Add("10000", "10.000")
        Table.Add("12500", "12.500")
        Table.Add("20000", "20.000")
        Table.Add("25000", "25.000")
        Table.Add("50000", "50.000")
        Table.Add("100000", "100.000")
    End Sub
End Class

Public Class swfSpanItems
    Inherits Paramaters_ComboBox
    Public Sub New()
        CommandTag = "Waterfall"
        HpdbIndex = 7
        DefaultHpdb = "2.88"
        ' Stored spans are written in MHz; entries below 1 are shown in kHz, so "0.36" becomes
        ' "360 kHz" (0.36 × 1000).
        Table.Add("0.36", "360 kHz")
        Table.Add("0.72", "720 kHz")
        Table.Add("1.44", "1.44 MHz")
        Table.Add("2.88", "2.88 MHz")
        Table.Add("5.76", "5.76 MHz")
        Table.Add("8.64", "8.64 MHz")
        Table.Add("17.28", "17.28 MHz")
    End Sub
End Class

Public Class swfRF_GainItems
    Inherits Paramaters_ComboBox
    Public Sub New()
        CommandTag = "Waterfall"
        HpdbIndex = 18
        DefaultHpdb = "Auto"
        ' Besides "Auto", sixteen numeric keys 0 to 15 are listed, each shown as itself.
        Table.Add("Auto", "Auto")
        Table.Add("0", "0")
        Table.Add("1", "1")
        Table.Add("2", "2")
        Table.Add("3", "3")
        Table.Add("4", "4")
        Table.Add("5", "5")
        Table.Add("6", "6")
        Table.Add("7", "7")
        Table.Add("8", "8")
        Table.Add("9", "9")
        Table.Add("10", "10")
        Table.Add("11", "11")
        Table.Add("12", "12")
        Table.Add("13", "13")
        Table.Add("14", "14")
        Table.Add("15", "15")
    End Sub
End Class

Public Class swf_fftDispItems
    Inherits Paramaters_ComboBox
    Public Sub New()
        CommandTag = "Waterfall"
        HpdbIndex = 14
        DefaultHpdb = "50"
        ' The stored key is the FFT share in percent, and the waterfall gets the rest, 100 minus
        ' the key: "25" shows FFT 25% / WF 75%, while "100" leaves no waterfall part.
        Table.Add("25", "FFT:25% / WF:75%")
        Table.Add("50", "FFT:50% / WF:50%")
        Table.Add("75", "FFT:75% / WF:25%")
        Table.Add("100", "FFT:100%")
    End Sub
End Class

Public Class swf_fftTypeItems
    Inherits Paramaters_ComboBox
    Public Sub New()
        CommandTag = "Waterfall"
        HpdbIndex = 13
        DefaultHpdb = "Line"
        Table.Add("Line", "Line")
        Table.Add("Bar", "Bar")
    End Sub
End Class

Public Class swfMaxHoldItems
    Inherits Paramaters_ComboBox
    Public Sub New()
        CommandTag = "Waterfall"
        HpdbIndex = 15
        DefaultHpdb = "Off"
        Table.Add("Off", "Off")
        Table.Add("On", "On")
    End Sub
End Class

Public Class swfMaxHoldTimeItems
    Inherits Paramaters_ComboBox
    Public Sub New()
        CommandTag = "Waterfall"
        HpdbIndex = 16
        DefaultHpdb = "Infinte"
        Table.Add("3", "3 sec")
        Table.Add("10", "10 sec")
        Table.Add("Infinte", "Infinte")
    End Sub
End Class

Public Class swfMarkerPositionItems
    Inherits Paramaters_ComboBox
    Public Sub New()
        CommandTag = "Waterfall"
        HpdbIndex = 17
        DefaultHpdb = "Shift"
        Table.Add("Shift", "Position Adjustable")
        Table.Add("Fixed", "Fixed in Center Screen")
    End Sub
End Class

Public Class swfMarkerWidthItems
    Inherits Paramaters_ComboBox
    Public Sub New()
        CommandTag = "Waterfall"
        HpdbIndex = 19
        DefaultHpdb = "Normal"
        Table.Add("Narrow", "Narrow")
        ' The stored key "Normal" displays as "Default", so a value read back from the combo must
        ' go through the table rather than being copied as shown.
        Table.Add("Normal", "Default")
        Table.Add("Wide", "Wide")
    End Sub
End Class

''' <summary>
''' A list of two-element string arrays, one per choice, with the stored value at index 0 and the
''' display text at index 1.
''' </summary>
Public Class ParameterList
    Inherits Generic.List(Of String())
    ''' <summary>
    ''' Shadows hides List.Add(String()) only when called through a ParameterList reference; entries
    ''' keep insertion order, which both ToArray methods preserve.
    ''' </summary>
    Public Shadows Sub Add(Hpdb As String, Disp As String)
        MyBase.Add({Hpdb, Disp})
    End Sub
    ''' <summary>
    ''' Returns display texts in insertion order, matching HpdbToArray position by position, so
    ''' index k in one array pairs with index k in the other.
    ''' </summary>
    Public Function DispToArray() As String()
        Dim L As New List(Of String)
        For Each i In Me
            L.Add(i(1))
        Next
        Return L.ToArray
    End Function
    Public Function HpdbToArray() As String()
        Dim L As New List(Of String)
        For Each i In Me
            L.Add(i(0))
        Next
        Return L.ToArray
    End Function
    Public Function FindByHpdb(Hpdb As String) As String
        ' A Nothing or empty key returns String.Empty, while a key with no match falls through to
        ' Nothing, so callers can tell the two cases apart.
        If String.IsNullOrEmpty(Hpdb) Then Return String.Empty
        For Each i In Me
            ' Both sides go through ReplaceNoSpacesToLower before comparing, and the first
            ' matching entry wins if two keys compare equal.
            If i(0).ReplaceNoSpacesToLower = Hpdb.ReplaceNoSpacesToLower Then
                Return i(1)
            End If
        Next
        Return Nothing
    End Function
    Public Function FindByDisp(Disp As String) As String
        ' There is no empty-input check here, unlike FindByHpdb; it searches display text at index
        ' 1 and returns the stored value at index 0, or Nothing when no entry matches.
        For Each i In Me
            If i(1).ReplaceNoSpacesToLower = Disp.ReplaceNoSpacesToLower Then
                Return i(0)
            End If
        Next
        Return Nothing
    End Function
End Class
Public Class ParameterListView
    Inherits Generic.List(Of String())
    ''' <summary>
    ''' Keeps the column name and width as a two-element string array, with the width held as text.
    ''' </summary>
    Public Shadows Sub Add(ColumnName As String, Width As String)
        MyBase.Add({ColumnName, Width})
    End Sub
End Class
''' <summary>
''' Fields a subclass does not set keep their defaults: Nothing for strings, 0 for HpdbIndex and
''' MaxLength, False for Accept0MhzFrequency and FormatType.None for Format.
''' </summary>
Public Class Paramaters_TextBox
    Public CommandTag As String
    Public CommandTag2nd As String
    Public HpdbIndex As Integer
    Public DefaultHpdb As String
    Public MaxLength As Integer
    Public MinValue As String
    Public MaxValue As String
    Public MsgHeader As String
    Public CharsAccept As String
    Public Format As FormatType
    Public Accept0MhzFrequency As Boolean

    ''' <summary>
    ''' Picks array(HpdbIndex) and hands it to the string overload; an array shorter than HpdbIndex
    ''' + 1 throws IndexOutOfRangeException.
    ''' </summary>
    Public Function ReadValueHpdb(array As String()) As String
        Return ReadValueHpdb(array(HpdbIndex))
    End Function
    Public Function ReadValueHpdb(Str As String) As String
        ' Plain text values come back unchanged; only the frequency readers and writers convert.
        Return Str
    End Function
    ''' <summary>
    ''' Frequency fields read through ConvertHpdbFreqToDisplayFreq and write through
    ''' ConvertDisplayFreqToHpdbFreq, and each array overload takes array(HpdbIndex) first.
    ''' </summary>
    Public Function ReadFrequencyHpdb(array As String()) As String
        Return ReadFrequencyHpdb(array(HpdbIndex))
    End Function
    Public Function ReadFrequencyHpdb(Str As String) As String
        Return ConvertHpdbFreqToDisplayFreq(Str)
    End Function
    Public Function WriteFrequencyHpdb(array As String()) As String
        Return WriteFrequencyHpdb(array(HpdbIndex))
    End Function
    Public Function WriteFrequencyHpdb(Str As String) As String
        Return ConvertDisplayFreqToHpdbFreq(Str)
    End Function
    ''' <summary>
    ''' None is the enum's zero value, so any subclass that never sets Format gets None.
    ''' </summary>
    Public Enum FormatType
        None
        Frequency
        FIPS
    End Enum
End Class
Public Class Paramaters_ComboBox
    Public CommandTag As String
    Public HpdbIndex As Integer
    ''' <summary>
    ''' Table is created by a field initializer, which runs before a subclass constructor body, so
    ''' subclasses can call Table.Add directly.
    ''' </summary>
    Public Table As ParameterList = New ParameterList
    Public DefaultHpdb As String
    Public Function ReadValueHpdb(array As String()) As String
        Return ReadValueHpdb(array(HpdbIndex))
    End Function
    Public Function ReadValueHpdb(Str As String) As String
        ' Passes the stored string with this class's Table and DefaultHpdb to
        ' ConvertHpdbValueToDisplayValue; WriteValueHpdb sends the same pair to the reverse
        ' helper, and it has no array overload.
        Return ConvertHpdbValueToDisplayValue(Me.Table, Str, Me.DefaultHpdb)
    End Function
    Public Function WriteValueHpdb(Str As String) As String
        Return ConvertDisplayValueToHpdbValue(Me.Table, Str, Me.DefaultHpdb)
    End Function
End Class
Public Class Paramaters_CheckBox
    Public CommandTag As String
    Public HpdbIndex As Integer
    Public DefaultHpdb As String
    Public Function ReadValueHpdb(array As String()) As Boolean
        Return ReadValueHpdb(array(HpdbIndex))
    End Function
    Public Function ReadValueHpdb(Str As String) As Boolean
        ' Turns the stored text into a Boolean through ConvertHpdbOff_OnToFalseTrue, with
        ' DefaultHpdb passed alongside.
        Return ConvertHpdbOff_OnToFalseTrue(Str, Me.DefaultHpdb)
    End Function
    Public Function WriteValueHpdb(Bool As Boolean) As String
        ' Boolean.ToString gives "True" or "False", which the string overload passes to
        ' ConvertFalseTrueToHpdbValue.
        Return WriteValueHpdb(Bool.ToString)
    End Function
    Public Function WriteValueHpdb(BoolStr As String) As String
        Return ConvertFalseTrueToHpdbValue(BoolStr)
    End Function
End Class
Public Class Paramaters_ListView
    Public CommandTag As String
    Public Columns As New ParameterListView
End Class
''' <summary>
''' Ties check boxes CheckBox_TP3_00 to CheckBox_TP3_99 in the given collection to the QuickKeys
''' record; the change and hover handlers exist only after Init has run.
''' </summary>
Public Class QuickKeyStatus
    Public CommandTag As String = "QuickKeys"
    Public Event CheckBox_MouseHover_Enter(sender As Object)
    Dim ControlCollection1 As Control.ControlCollection
    ''' <summary>
    ''' Starts False, so check changes write nothing back until SetControl has finished once;
    ''' SetControl clears it again while it loads values.
    ''' </summary>
    Dim NotAutoCheckedFlag As Boolean = False
    Public Sub New(ControlCollection As Control.ControlCollection)
        Me.ControlCollection1 = ControlCollection
    End Sub
    Public Sub Init()
        For i = 0 To 99
            ' PadLeft gives two-digit names, e.g. i = 7 gives "CheckBox_TP3_07"; all 100 names
            ' must be in the collection, since a missing one leaves CheckBox as Nothing and the
            ' next line fails.
            Dim CheckBoxname = "CheckBox_TP3_" & i.ToString.PadLeft(2, "0")
            Dim CheckBox As CheckBox = Me.ControlCollection1(CheckBoxname)
            ' Tag holds the box number as text, which CheckedChanged turns back into a field
            ' index.
            CheckBox.Tag = i.ToString
            ' Unchecking here happens before the handlers below are attached, so it triggers no
            ' write.
            CheckBox.Checked = False
            AddHandler CheckBox.CheckedChanged, AddressOf CheckedChanged
            AddHandler CheckBox.MouseHover, AddressOf MouseHover_Enter
            AddHandler CheckBox.Enter, AddressOf MouseHover_Enter
        Next
    End Sub
    WriteOnly Property SetControl As String()
        Set(Str As String())
            ' Only a 101-element array is accepted; any other length is ignored and the boxes keep
            ' their state. Element 0 is not read: box i takes Str(i + 1), so Str(1) feeds box 00
            ' and Str(100) feeds box 99.
            If Str.Length <> 101 Then Exit Property
            ' Clearing the flag keeps CheckedChanged from writing each loaded value straight back
            ' into the profile list.
            NotAutoCheckedFlag = False
            For i = 0 To 99
                Dim CheckBoxname = "CheckBox_TP3_" & i.ToString.PadLeft(2, "0")
                Dim CheckBox As CheckBox = Me.ControlCollection1(CheckBoxname)
                CheckBox.Checked = ConvertHpdbOff_OnToFalseTrue(Str(i + 1), "")
            Next
            NotAutoCheckedFlag = True
        End Set
    End Property
    ''' <summary>
    ''' The flag is not touched here, so after SetControl has run once, each box that changes writes
    ''' its own On/Off value through CheckedChanged.
    ''' </summary>
    Public Sub CheckUnCheck(Checked As Boolean)
        For i = 0 To 99
            Dim CheckBoxname = "CheckBox_TP3_" & i.ToString.PadLeft(2, "0")
            Dim CheckBox As CheckBox = Me.ControlCollection1(CheckBoxname)
            CheckBox.Checked = Checked
        Next
    End Sub
    Private Sub MouseHover_Enter(sender As Object, e As EventArgs)
        ' Hover and focus both raise the same event, with the check box as the sender.
        RaiseEvent CheckBox_MouseHover_Enter(sender)
    End Sub
    Private Sub CheckedChanged(sender As Object, e As EventArgs)
        If NotAutoCheckedFlag = True Then
            Dim CheckBox As CheckBox = sender
            ' Adds 1 to the Tag so the index lines up with SetControl's layout: box "07" writes
            ' field 8, the slot it was loaded from.
            Dim i As Integer = CInt(CheckBox.Tag) + 1
            Dim Value = If(CheckBox.Checked = True, "On", "Off")
            ' FindReplaceInProfileList receives the QuickKeys tag, that field index and "On" or
            ' "Off".
            FindReplaceInProfileList(Me.CommandTag, i, Value)
        End If
    End Sub
End Class
Public Class ServiceTypes
    Inherits CheckedListBoxTemplate
    Sub New(CheckedListBox As DMCheckedListBox)
        Me.CheckedListBox = CheckedListBox
        Me.CommandTag = "ServiceType"
        ' Twenty-nine entries ordered by label, not by number; each FuncTag takes a label, a
        ' number and a flag, and only the four Dispatch entries (numbers 1 to 4) pass True.
        Me.FuncTagTable = {New FuncTag("Aircraft", 15, False),
        New FuncTag("Business", 17, False),
        New FuncTag("Corrections", 37, False),
        New FuncTag("Emergency Ops", 29, False),
        New FuncTag("EMS Dispatch", 4, True),
        New FuncTag("EMS-Tac", 9, False),
        New FuncTag("EMS-Talk", 25, False),
        New FuncTag("Federal", 16, False),
        New FuncTag("Fire Dispatch", 3, True),
        New FuncTag("Fire-Tac", 8, False),
        New FuncTag("Fire-Talk", 24, False),
        New FuncTag("Ham", 13, False),
        New FuncTag("Hospital", 12, False),
        New FuncTag("Interop", 11, False),
        New FuncTag("Law Dispatch", 2, True),
        New FuncTag("Law Tac", 7, False),
        New FuncTag("Law Talk", 23, False),
        New FuncTag("Media", 31, False),
        New FuncTag("Military", 30, False),
        New FuncTag("Multi-Dispatch", 1, True),
        New FuncTag("Multi-Tac", 6, False),
        New FuncTag("Multi-Talk", 22, False),
        New FuncTag("Other", 21, False),
        New FuncTag("Public Works", 14, False),
        New FuncTag("Railroad", 20, False),
        New FuncTag("Schools", 32, False),
        New FuncTag("Security", 33, False),
        New FuncTag("Transportation", 26, False),
        New FuncTag("Utilities", 34, False)}
    End Sub
End Class
