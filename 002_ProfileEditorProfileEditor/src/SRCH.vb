''' <summary>
''' Declares one small settings class per editable field, each deriving from a combo box, check box
''' or text box parameter base and doing all its work in the constructor by filling inherited
''' members. CommandTag names the record group a field belongs to ("GlobalSetting",
''' "CustomBroadcastScreen", "CloseCall", "Weather" or "WxSameList"), and HpdbIndex gives its
''' numeric slot within that group. The remaining members set defaults, choice tables, length
''' limits, value ranges and input filters. Weather SAME entries add CommandTag2nd to tell apart
''' groups that reuse the same indices. The only constructor that reads outside state is
''' SrchKey3tems, which checks Main._RadioType.
''' </summary>
Public Class SrchKey3tems
    Inherits Paramaters_ComboBox

    Sub New()

        ' Three classes in this file share the "GlobalSetting" group, at indices 11 here, 5 in
        ' CloseCallModeItems and 6 in WxPriorityItems. A new field in this group should take an
        ' index none of them uses.
        CommandTag = "GlobalSetting"
        HpdbIndex = 11
        ' "Off" is also the key of the first Table entry below, so the default is one of the
        ' listed choices.
        DefaultHpdb = "Off"

        ' The first string of each pair has the same form as DefaultHpdb ("Off", "Custom0"), while
        ' the second is readable wording; here "Off" is worded "None". These thirteen entries are
        ' added for every radio type.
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
        ' The extra choice depends on Main._RadioType as it stands when this constructor runs,
        ' since the Table is filled only here. For example, an SDS200 gets 14 entries with
        ' "Waterfall" last, and a radio type outside this Case list gets 13. A new model that
        ' should offer "Waterfall" has to be added to the Case line.
        Select Case Main._RadioType
            Case Main.RadioType.SDS200, Main.RadioType.SDS100, Main.RadioType.USDS100, Main.RadioType.SDS150, Main.RadioType.SDS185
                Table.Add("Waterfall", "Waterfall")
        End Select
    End Sub

End Class

''' <summary>
''' The ten BcsBand*Items check boxes and the twenty lower and upper text boxes share the
''' "CustomBroadcastScreen" group. Band n uses index 3n+1 for its check box, 3n+2 for its lower edge
''' and 3n+3 for its upper edge. Band 0 therefore takes 1, 2 and 3, and the thirty fields fill
''' indices 1 through 30 with no gaps or repeats.
''' </summary>
Public Class BcsBand0Items : Inherits Paramaters_CheckBox
    Sub New()
        CommandTag = "CustomBroadcastScreen"
        HpdbIndex = 1
        ' Every band check box starts at "Off", so a band is only enabled by an explicit choice.
        DefaultHpdb = "Off"
    End Sub
End Class
Public Class BcsBand1Items : Inherits Paramaters_CheckBox
    Sub New()
        CommandTag = "CustomBroadcastScreen"
        ' Index 4 is 3×1+1, which places this check box right after band 0's upper edge at index
        ' 3.
        HpdbIndex = 4
        DefaultHpdb = "Off"
    End Sub
End Class
Public Class BcsBand2Items : Inherits Paramaters_CheckBox
    Sub New()
        CommandTag = "CustomBroadcastScreen"
        HpdbIndex = 7
        DefaultHpdb = "Off"
    End Sub
End Class
Public Class BcsBand3Items : Inherits Paramaters_CheckBox
    Sub New()
        CommandTag = "CustomBroadcastScreen"
        HpdbIndex = 10
        DefaultHpdb = "Off"
    End Sub
End Class
Public Class BcsBand4Items : Inherits Paramaters_CheckBox
    Sub New()
        CommandTag = "CustomBroadcastScreen"
        ' Index 13 is 3×4+1; band 4's lower and upper edges follow at 14 and 15.
        HpdbIndex = 13
        DefaultHpdb = "Off"
    End Sub
End Class
Public Class BcsBand5Items : Inherits Paramaters_CheckBox
    Sub New()
        CommandTag = "CustomBroadcastScreen"
        HpdbIndex = 16
        DefaultHpdb = "Off"
    End Sub
End Class
Public Class BcsBand6Items : Inherits Paramaters_CheckBox
    Sub New()
        CommandTag = "CustomBroadcastScreen"
        HpdbIndex = 19
        DefaultHpdb = "Off"
    End Sub
End Class
Public Class BcsBand7Items : Inherits Paramaters_CheckBox
    Sub New()
        CommandTag = "CustomBroadcastScreen"
        HpdbIndex = 22
        DefaultHpdb = "Off"
    End Sub
End Class
Public Class BcsBand8Items : Inherits Paramaters_CheckBox
    Sub New()
        CommandTag = "CustomBroadcastScreen"
        HpdbIndex = 25
        DefaultHpdb = "Off"
    End Sub
End Class
Public Class BcsBand9Items : Inherits Paramaters_CheckBox
    Sub New()
        CommandTag = "CustomBroadcastScreen"
        ' Index 28 is 3×9+1, the last check box in the group; band 9's edges at 29 and 30 close
        ' the range.
        HpdbIndex = 28
        DefaultHpdb = "Off"
    End Sub
End Class


''' <summary>
''' Lower edge of band 0, paired with BcsUpperBand0Items at the next index. All twenty edge fields
''' use the same length, bounds, header, filter and Format, and differ only in HpdbIndex.
''' </summary>
Public Class BcsLowerBand0Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "CustomBroadcastScreen"
        ' Index 2 is 3×0+2, one above the band 0 check box.
        HpdbIndex = 2
        ' 11 is the length of the longest allowed value, "1300.000000": four integer digits, the
        ' period and six decimals (4+1+6). The minimum "25.000000" needs only 9 characters.
        MaxLength = 11
        ' Both bounds are strings with six decimals, the same precision the Frequency format uses
        ' for every band edge.
        MinValue = "25.000000"
        MaxValue = "1300.000000"
        MsgHeader = "Frequency"
        ' Each frequency field names the same filter string, so changing the accepted characters
        ' for one band without the others means editing that class alone.
        CharsAccept = "TextBoxNumbersAndPeriodOnly"
        Format = FormatType.Frequency
    End Sub
End Class

''' <summary>
''' Index 3 is 3×0+3, the upper edge for band 0. Nothing in these constructors requires the upper
''' value to exceed the lower one.
''' </summary>
Public Class BcsUpperBand0Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "CustomBroadcastScreen"
        HpdbIndex = 3
        MaxLength = 11
        MinValue = "25.000000"
        MaxValue = "1300.000000"
        MsgHeader = "Frequency"
        CharsAccept = "TextBoxNumbersAndPeriodOnly"
        Format = FormatType.Frequency
    End Sub
End Class

Public Class BcsLowerBand1Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "CustomBroadcastScreen"
        ' Index 5 is 3×1+2, the lower edge for band 1.
        HpdbIndex = 5
        MaxLength = 11
        MinValue = "25.000000"
        MaxValue = "1300.000000"
        MsgHeader = "Frequency"
        CharsAccept = "TextBoxNumbersAndPeriodOnly"
        Format = FormatType.Frequency
    End Sub
End Class

Public Class BcsUpperBand1Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "CustomBroadcastScreen"
        HpdbIndex = 6
        MaxLength = 11
        MinValue = "25.000000"
        MaxValue = "1300.000000"
        MsgHeader = "Frequency"
        CharsAccept = "TextBoxNumbersAndPeriodOnly"
        Format = FormatType.Frequency
    End Sub
End Class

Public Class BcsLowerBand2Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "CustomBroadcastScreen"
        HpdbIndex = 8
        MaxLength = 11
        MinValue = "25.000000"
        MaxValue = "1300.000000"
        MsgHeader = "Frequency"
        CharsAccept = "TextBoxNumbersAndPeriodOnly"
        Format = FormatType.Frequency
    End Sub
End Class

Public Class BcsUpperBand2Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "CustomBroadcastScreen"
        HpdbIndex = 9
        MaxLength = 11
        MinValue = "25.000000"
        MaxValue = "1300.000000"
        MsgHeader = "Frequency"
        CharsAccept = "TextBoxNumbersAndPeriodOnly"
        Format = FormatType.Frequency
    End Sub
End Class

Public Class BcsLowerBand3Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "CustomBroadcastScreen"
        ' Index 11 is 3×3+2. SrchKey3tems also uses 11, but under "GlobalSetting", so an index
        ' only identifies a field together with its CommandTag.
        HpdbIndex = 11
        MaxLength = 11
        MinValue = "25.000000"
        MaxValue = "1300.000000"
        MsgHeader = "Frequency"
        CharsAccept = "TextBoxNumbersAndPeriodOnly"
        Format = FormatType.Frequency
    End Sub
End Class

Public Class BcsUpperBand3Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "CustomBroadcastScreen"
        ' Index 12 is 3×3+3, the upper edge for band 3.
        HpdbIndex = 12
        MaxLength = 11
        MinValue = "25.000000"
        MaxValue = "1300.000000"
        MsgHeader = "Frequency"
        CharsAccept = "TextBoxNumbersAndPeriodOnly"
        Format = FormatType.Frequency
    End Sub
End Class

Public Class BcsLowerBand4Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "CustomBroadcastScreen"
        HpdbIndex = 14
        MaxLength = 11
        MinValue = "25.000000"
        MaxValue = "1300.000000"
        MsgHeader = "Frequency"
        CharsAccept = "TextBoxNumbersAndPeriodOnly"
        Format = FormatType.Frequency
    End Sub
End Class

Public Class BcsUpperBand4Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "CustomBroadcastScreen"
        HpdbIndex = 15
        MaxLength = 11
        MinValue = "25.000000"
        MaxValue = "1300.000000"
        MsgHeader = "Frequency"
        CharsAccept = "TextBoxNumbersAndPeriodOnly"
        Format = FormatType.Frequency
    End Sub
End Class

Public Class BcsLowerBand5Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "CustomBroadcastScreen"
        HpdbIndex = 17
        MaxLength = 11
        MinValue = "25.000000"
        MaxValue = "1300.000000"
        MsgHeader = "Frequency"
        CharsAccept = "TextBoxNumbersAndPeriodOnly"
        Format = FormatType.Frequency
    End Sub
End Class

Public Class BcsUpperBand5Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "CustomBroadcastScreen"
        HpdbIndex = 18
        MaxLength = 11
        MinValue = "25.000000"
        MaxValue = "1300.000000"
        MsgHeader = "Frequency"
        CharsAccept = "TextBoxNumbersAndPeriodOnly"
        Format = FormatType.Frequency
    End Sub
End Class

Public Class BcsLowerBand6Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "CustomBroadcastScreen"
        ' Index 20 is 3×6+2, the lower edge for band 6.
        HpdbIndex = 20
        MaxLength = 11
        MinValue = "25.000000"
        MaxValue = "1300.000000"
        MsgHeader = "Frequency"
        CharsAccept = "TextBoxNumbersAndPeriodOnly"
        Format = FormatType.Frequency
    End Sub
End Class

Public Class BcsUpperBand6Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "CustomBroadcastScreen"
        HpdbIndex = 21
        MaxLength = 11
        MinValue = "25.000000"
        MaxValue = "1300.000000"
        MsgHeader = "Frequency"
        CharsAccept = "TextBoxNumbersAndPeriodOnly"
        Format = FormatType.Frequency
    End Sub
End Class

Public Class BcsLowerBand7Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "CustomBroadcastScreen"
        HpdbIndex = 23
        MaxLength = 11
        MinValue = "25.000000"
        MaxValue = "1300.000000"
        MsgHeader = "Frequency"
        CharsAccept = "TextBoxNumbersAndPeriodOnly"
        Format = FormatType.Frequency
    End Sub
End Class

Public Class BcsUpperBand7Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "CustomBroadcastScreen"
        HpdbIndex = 24
        MaxLength = 11
        MinValue = "25.000000"
        MaxValue = "1300.000000"
        MsgHeader = "Frequency"
        CharsAccept = "TextBoxNumbersAndPeriodOnly"
        Format = FormatType.Frequency
    End Sub
End Class

Public Class BcsLowerBand8Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "CustomBroadcastScreen"
        HpdbIndex = 26
        MaxLength = 11
        MinValue = "25.000000"
        MaxValue = "1300.000000"
        MsgHeader = "Frequency"
        CharsAccept = "TextBoxNumbersAndPeriodOnly"
        Format = FormatType.Frequency
    End Sub
End Class

Public Class BcsUpperBand8Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "CustomBroadcastScreen"
        HpdbIndex = 27
        MaxLength = 11
        MinValue = "25.000000"
        MaxValue = "1300.000000"
        MsgHeader = "Frequency"
        CharsAccept = "TextBoxNumbersAndPeriodOnly"
        Format = FormatType.Frequency
    End Sub
End Class

Public Class BcsLowerBand9Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "CustomBroadcastScreen"
        ' Index 29 is 3×9+2, the lower edge of the last band.
        HpdbIndex = 29
        MaxLength = 11
        MinValue = "25.000000"
        MaxValue = "1300.000000"
        MsgHeader = "Frequency"
        CharsAccept = "TextBoxNumbersAndPeriodOnly"
        Format = FormatType.Frequency
    End Sub
End Class

Public Class BcsUpperBand9Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "CustomBroadcastScreen"
        ' Index 30 is 3×9+3, the highest index in the "CustomBroadcastScreen" group.
        HpdbIndex = 30
        MaxLength = 11
        MinValue = "25.000000"
        MaxValue = "1300.000000"
        MsgHeader = "Frequency"
        CharsAccept = "TextBoxNumbersAndPeriodOnly"
        Format = FormatType.Frequency
    End Sub
End Class

''' <summary>
''' A three-way choice in the "GlobalSetting" group, where each key and its wording are the same
''' string.
''' </summary>
Public Class CloseCallModeItems : Inherits Paramaters_ComboBox
    Sub New()
        CommandTag = "GlobalSetting"
        ' Index 5 is also used by ClsoeCallAlertToneTypeItems, but under the "CloseCall" tag, so
        ' the two do not collide.
        HpdbIndex = 5
        DefaultHpdb = "Off"
        Table.Add("Off", "Off")
        Table.Add("DND", "DND")
        Table.Add("Priority", "Priority")
    End Sub
End Class

''' <summary>
''' The five Clsoe* classes share the "CloseCall" group at indices 4 through 8, one each. This list
''' has "Off" plus tones "1" to "9", ten entries in all.
''' </summary>
Public Class ClsoeCallAlertToneTypeItems : Inherits Paramaters_ComboBox
    Sub New()
        CommandTag = "CloseCall"
        HpdbIndex = 5
        ' Unlike most combos here, the default is "1" rather than "Off", so a new profile starts
        ' with a tone selected.
        DefaultHpdb = "1"
        Table.Add("Off", "Off")
        Table.Add("1", "1")
        Table.Add("2", "2")
        Table.Add("3", "3")
        Table.Add("4", "4")
        Table.Add("5", "5")
        Table.Add("6", "6")
        Table.Add("7", "7")
        Table.Add("8", "8")
        Table.Add("9", "9")
    End Sub
End Class

''' <summary>
''' "Auto" plus levels "1" to "15" gives 16 entries, with "Auto" as the default.
''' </summary>
Public Class ClsoeCallAlertToneVolumeItems : Inherits Paramaters_ComboBox
    Sub New()
        CommandTag = "CloseCall"
        HpdbIndex = 6
        DefaultHpdb = "Auto"
        Table.Add("Auto", "Auto")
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

''' <summary>
''' Eight choices, "Off" plus seven colours, with "Yellow" as the default.
''' </summary>
Public Class ClsoeCallAlertTLightColorItems : Inherits Paramaters_ComboBox
    Sub New()
        CommandTag = "CloseCall"
        HpdbIndex = 7
        DefaultHpdb = "Yellow"
        Table.Add("Off", "Off")
        Table.Add("Blue", "Blue")
        Table.Add("Red", "Red")
        Table.Add("Magenta", "Magenta")
        Table.Add("Green", "Green")
        Table.Add("Cyan", "Cyan")
        Table.Add("Yellow", "Yellow")
        Table.Add("White", "White")
    End Sub
End Class

''' <summary>
''' This list has no "Off" entry; turning the light off is handled by the colour field at index 7.
''' Keys such as "Slow Blink" contain a space, so the default must match that full string.
''' </summary>
Public Class ClsoeCallAlertLightPattenItems : Inherits Paramaters_ComboBox
    Sub New()
        CommandTag = "CloseCall"
        HpdbIndex = 8
        DefaultHpdb = "Slow Blink"
        Table.Add("On", "On")
        Table.Add("Slow Blink", "Slow Blink")
        Table.Add("Fast Blink", "Fast Blink")
    End Sub
End Class

''' <summary>
''' The keys are bare second counts such as "3", and only the wording adds " sec". "Infinite" is the
''' single non-numeric key. Index 4 is the lowest in the "CloseCall" group.
''' </summary>
Public Class ClsoeCallAlertPauseTimeItems : Inherits Paramaters_ComboBox
    Sub New()
        CommandTag = "CloseCall"
        HpdbIndex = 4
        DefaultHpdb = "3"
        Table.Add("3", "3 sec")
        Table.Add("5", "5 sec")
        Table.Add("10", "10 sec")
        Table.Add("15", "15 sec")
        Table.Add("30", "30 sec")
        Table.Add("45", "45 sec")
        Table.Add("60", "60 sec")
        Table.Add("Infinite", "Infinite")
    End Sub
End Class

''' <summary>
''' A two-way choice in the "GlobalSetting" group at index 6, next to CloseCallModeItems at 5.
''' </summary>
Public Class WxPriorityItems : Inherits Paramaters_ComboBox
    Sub New()
        CommandTag = "GlobalSetting"
        HpdbIndex = 6
        DefaultHpdb = "Off"
        Table.Add("Off", "Off")
        Table.Add("Priority", "Priority")
    End Sub
End Class

''' <summary>
''' The three "Weather" fields take indices 2, 3 and 4: WxDelayItems, this class and WxAAgcItems.
''' </summary>
Public Class WxAttItems : Inherits Paramaters_ComboBox
    Sub New()
        CommandTag = "Weather"
        HpdbIndex = 3
        DefaultHpdb = "Off"
        Table.Add("Off", "Off")
        Table.Add("On", "On")
    End Sub
End Class

''' <summary>
''' Keys are signed second counts kept as strings, added in ascending numeric order from "-10" to
''' "30". The default "2" is the fifth entry, after "-10", "-5", "0" and "1".
''' </summary>
Public Class WxDelayItems : Inherits Paramaters_ComboBox
    Sub New()
        CommandTag = "Weather"
        HpdbIndex = 2
        DefaultHpdb = "2"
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

''' <summary>
''' Index 4 is the highest in the "Weather" group. This is an Off/On choice with "Off" as the
''' default.
''' </summary>
Public Class WxAAgcItems : Inherits Paramaters_ComboBox
    Sub New()
        CommandTag = "Weather"
        HpdbIndex = 4
        DefaultHpdb = "Off"
        Table.Add("Off", "Off")
        Table.Add("On", "On")
    End Sub
End Class

''' <summary>
''' Name field of the first SAME entry. It sets no Format or CharsAccept, unlike the FIPS fields,
''' and only its 24-character limit constrains it.
''' </summary>
Public Class WxName0Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "WxSameList"
        ' CommandTag2nd picks the entry within "WxSameList", because all entries reuse indices 2
        ' to 10. WxName0 through WxName4 map to "SameId=1" through "SameId=5", so the SameId is
        ' one more than the digit in the class name.
        CommandTag2nd = "SameId=1"
        HpdbIndex = 2
        MaxLength = 24
    End Sub
End Class

''' <summary>
''' FIPS slot k of an entry sits at index k+2, so slot 1 is at 3 and slot 8 at 10, right after the
''' name at index 2.
''' </summary>
Public Class WxFips0_1Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "WxSameList"
        CommandTag2nd = "SameId=1"
        HpdbIndex = 3
        ' Each FIPS field is capped at 6 characters and uses the FIPS format.
        MaxLength = 6
        Format = FormatType.FIPS
        ' Every FIPS field names this same filter string, which differs from the one the frequency
        ' fields use.
        CharsAccept = "TextBoxNumbersAndDashOnly"
    End Sub
End Class

Public Class WxFips0_2Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "WxSameList"
        CommandTag2nd = "SameId=1"
        HpdbIndex = 4
        MaxLength = 6
        Format = FormatType.FIPS
        CharsAccept = "TextBoxNumbersAndDashOnly"
    End Sub
End Class

Public Class WxFips0_3Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "WxSameList"
        CommandTag2nd = "SameId=1"
        HpdbIndex = 5
        MaxLength = 6
        Format = FormatType.FIPS
        CharsAccept = "TextBoxNumbersAndDashOnly"
    End Sub
End Class

Public Class WxFips0_4Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "WxSameList"
        CommandTag2nd = "SameId=1"
        HpdbIndex = 6
        MaxLength = 6
        Format = FormatType.FIPS
        CharsAccept = "TextBoxNumbersAndDashOnly"
    End Sub
End Class

Public Class WxFips0_5Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "WxSameList"
        CommandTag2nd = "SameId=1"
        HpdbIndex = 7
        MaxLength = 6
        Format = FormatType.FIPS
        CharsAccept = "TextBoxNumbersAndDashOnly"
    End Sub
End Class

Public Class WxFips0_6Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "WxSameList"
        CommandTag2nd = "SameId=1"
        HpdbIndex = 8
        MaxLength = 6
        Format = FormatType.FIPS
        CharsAccept = "TextBoxNumbersAndDashOnly"
    End Sub
End Class

Public Class WxFips0_7Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "WxSameList"
        CommandTag2nd = "SameId=1"
        HpdbIndex = 9
        MaxLength = 6
        Format = FormatType.FIPS
        CharsAccept = "TextBoxNumbersAndDashOnly"
    End Sub
End Class

Public Class WxFips0_8Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "WxSameList"
        CommandTag2nd = "SameId=1"
        ' Index 10 is 8+2, the last FIPS slot of the first entry.
        HpdbIndex = 10
        MaxLength = 6
        Format = FormatType.FIPS
        CharsAccept = "TextBoxNumbersAndDashOnly"
    End Sub
End Class

''' <summary>
''' Second SAME entry, "SameId=2", with the same index layout as the first: name at 2, FIPS slots at
''' 3 to 10.
''' </summary>
Public Class WxName1Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "WxSameList"
        CommandTag2nd = "SameId=2"
        HpdbIndex = 2
        MaxLength = 24
    End Sub
End Class

''' <summary>
''' Slot 1 of the second entry, at index 1+2=3.
''' </summary>
Public Class WxFips1_1Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "WxSameList"
        CommandTag2nd = "SameId=2"
        HpdbIndex = 3
        MaxLength = 6
        Format = FormatType.FIPS
        CharsAccept = "TextBoxNumbersAndDashOnly"
    End Sub
End Class

Public Class WxFips1_2Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "WxSameList"
        CommandTag2nd = "SameId=2"
        HpdbIndex = 4
        MaxLength = 6
        Format = FormatType.FIPS
        CharsAccept = "TextBoxNumbersAndDashOnly"
    End Sub
End Class

Public Class WxFips1_3Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "WxSameList"
        CommandTag2nd = "SameId=2"
        HpdbIndex = 5
        MaxLength = 6
        Format = FormatType.FIPS
        CharsAccept = "TextBoxNumbersAndDashOnly"
    End Sub
End Class

Public Class WxFips1_4Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "WxSameList"
        CommandTag2nd = "SameId=2"
        HpdbIndex = 6
        MaxLength = 6
        Format = FormatType.FIPS
        CharsAccept = "TextBoxNumbersAndDashOnly"
    End Sub
End Class

Public Class WxFips1_5Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "WxSameList"
        CommandTag2nd = "SameId=2"
        HpdbIndex = 7
        MaxLength = 6
        Format = FormatType.FIPS
        CharsAccept = "TextBoxNumbersAndDashOnly"
    End Sub
End Class

Public Class WxFips1_6Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "WxSameList"
        CommandTag2nd = "SameId=2"
        HpdbIndex = 8
        MaxLength = 6
        Format = FormatType.FIPS
        CharsAccept = "TextBoxNumbersAndDashOnly"
    End Sub
End Class

Public Class WxFips1_7Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "WxSameList"
        CommandTag2nd = "SameId=2"
        HpdbIndex = 9
        MaxLength = 6
        Format = FormatType.FIPS
        CharsAccept = "TextBoxNumbersAndDashOnly"
    End Sub
End Class

Public Class WxFips1_8Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "WxSameList"
        CommandTag2nd = "SameId=2"
        HpdbIndex = 10
        MaxLength = 6
        Format = FormatType.FIPS
        CharsAccept = "TextBoxNumbersAndDashOnly"
    End Sub
End Class

''' <summary>
''' Third SAME entry, "SameId=3". Its name again sits at index 2.
''' </summary>
Public Class WxName2Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "WxSameList"
        CommandTag2nd = "SameId=3"
        HpdbIndex = 2
        MaxLength = 24
    End Sub
End Class

Public Class WxFips2_1Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "WxSameList"
        CommandTag2nd = "SameId=3"
        HpdbIndex = 3
        MaxLength = 6
        Format = FormatType.FIPS
        CharsAccept = "TextBoxNumbersAndDashOnly"
    End Sub
End Class

Public Class WxFips2_2Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "WxSameList"
        CommandTag2nd = "SameId=3"
        HpdbIndex = 4
        MaxLength = 6
        Format = FormatType.FIPS
        CharsAccept = "TextBoxNumbersAndDashOnly"
    End Sub
End Class

Public Class WxFips2_3Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "WxSameList"
        CommandTag2nd = "SameId=3"
        HpdbIndex = 5
        MaxLength = 6
        Format = FormatType.FIPS
        CharsAccept = "TextBoxNumbersAndDashOnly"
    End Sub
End Class

Public Class WxFips2_4Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "WxSameList"
        CommandTag2nd = "SameId=3"
        HpdbIndex = 6
        MaxLength = 6
        Format = FormatType.FIPS
        CharsAccept = "TextBoxNumbersAndDashOnly"
    End Sub
End Class

Public Class WxFips2_5Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "WxSameList"
        CommandTag2nd = "SameId=3"
        HpdbIndex = 7
        MaxLength = 6
        Format = FormatType.FIPS
        CharsAccept = "TextBoxNumbersAndDashOnly"
    End Sub
End Class

Public Class WxFips2_6Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "WxSameList"
        CommandTag2nd = "SameId=3"
        HpdbIndex = 8
        MaxLength = 6
        Format = FormatType.FIPS
        CharsAccept = "TextBoxNumbersAndDashOnly"
    End Sub
End Class

Public Class WxFips2_7Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "WxSameList"
        CommandTag2nd = "SameId=3"
        HpdbIndex = 9
        MaxLength = 6
        Format = FormatType.FIPS
        CharsAccept = "TextBoxNumbersAndDashOnly"
    End Sub
End Class

''' <summary>
''' Slot 8 of the third entry, at index 8+2=10.
''' </summary>
Public Class WxFips2_8Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "WxSameList"
        CommandTag2nd = "SameId=3"
        HpdbIndex = 10
        MaxLength = 6
        Format = FormatType.FIPS
        CharsAccept = "TextBoxNumbersAndDashOnly"
    End Sub
End Class

''' <summary>
''' Fourth SAME entry, "SameId=4", laid out like the others.
''' </summary>
Public Class WxName3Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "WxSameList"
        CommandTag2nd = "SameId=4"
        HpdbIndex = 2
        MaxLength = 24
    End Sub
End Class

Public Class WxFips3_1Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "WxSameList"
        CommandTag2nd = "SameId=4"
        HpdbIndex = 3
        MaxLength = 6
        Format = FormatType.FIPS
        CharsAccept = "TextBoxNumbersAndDashOnly"
    End Sub
End Class

Public Class WxFips3_2Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "WxSameList"
        CommandTag2nd = "SameId=4"
        HpdbIndex = 4
        MaxLength = 6
        Format = FormatType.FIPS
        CharsAccept = "TextBoxNumbersAndDashOnly"
    End Sub
End Class

Public Class WxFips3_3Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "WxSameList"
        CommandTag2nd = "SameId=4"
        HpdbIndex = 5
        MaxLength = 6
        Format = FormatType.FIPS
        CharsAccept = "TextBoxNumbersAndDashOnly"
    End Sub
End Class

Public Class WxFips3_4Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "WxSameList"
        CommandTag2nd = "SameId=4"
        HpdbIndex = 6
        MaxLength = 6
        Format = FormatType.FIPS
        CharsAccept = "TextBoxNumbersAndDashOnly"
    End Sub
End Class

Public Class WxFips3_5Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "WxSameList"
        CommandTag2nd = "SameId=4"
        HpdbIndex = 7
        MaxLength = 6
        Format = FormatType.FIPS
        CharsAccept = "TextBoxNumbersAndDashOnly"
    End Sub
End Class

Public Class WxFips3_6Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "WxSameList"
        CommandTag2nd = "SameId=4"
        HpdbIndex = 8
        MaxLength = 6
        Format = FormatType.FIPS
        CharsAccept = "TextBoxNumbersAndDashOnly"
    End Sub
End Class

Public Class WxFips3_7Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "WxSameList"
        CommandTag2nd = "SameId=4"
        HpdbIndex = 9
        MaxLength = 6
        Format = FormatType.FIPS
        CharsAccept = "TextBoxNumbersAndDashOnly"
    End Sub
End Class

Public Class WxFips3_8Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "WxSameList"
        CommandTag2nd = "SameId=4"
        HpdbIndex = 10
        MaxLength = 6
        Format = FormatType.FIPS
        CharsAccept = "TextBoxNumbersAndDashOnly"
    End Sub
End Class

''' <summary>
''' Fifth SAME entry, "SameId=5", the highest SameId used in this file.
''' </summary>
Public Class WxName4Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "WxSameList"
        CommandTag2nd = "SameId=5"
        HpdbIndex = 2
        MaxLength = 24
    End Sub
End Class

''' <summary>
''' Slot 1 of the fifth entry, at index 3.
''' </summary>
Public Class WxFips4_1Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "WxSameList"
        CommandTag2nd = "SameId=5"
        HpdbIndex = 3
        MaxLength = 6
        Format = FormatType.FIPS
        CharsAccept = "TextBoxNumbersAndDashOnly"
    End Sub
End Class

Public Class WxFips4_2Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "WxSameList"
        CommandTag2nd = "SameId=5"
        HpdbIndex = 4
        MaxLength = 6
        Format = FormatType.FIPS
        CharsAccept = "TextBoxNumbersAndDashOnly"
    End Sub
End Class

Public Class WxFips4_3Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "WxSameList"
        CommandTag2nd = "SameId=5"
        HpdbIndex = 5
        MaxLength = 6
        Format = FormatType.FIPS
        CharsAccept = "TextBoxNumbersAndDashOnly"
    End Sub
End Class

''' <summary>
''' Slot 4 of the fifth entry, at index 4+2=6.
''' </summary>
Public Class WxFips4_4Items : Inherits Paramaters_TextBox
    Sub New()
        CommandTag = "WxSameList"
        CommandTag2nd = "SameId=5"
        HpdbIndex = 6
        MaxLength = 6
        Format = FormatType.FIPS
        CharsAccept = "TextBoxNumbersAndDashOnly"
    End Sub
End Class
