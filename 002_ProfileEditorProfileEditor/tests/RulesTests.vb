Public Class RulesTests

    <Fact>
    Public Sub FrequenciesAreStoredInHertzAndCheckedAgainstTheScannerRange()
        Assert.Equal("154.250000", General.ConvertHpdbFreqToDisplayFreq("154250000"))
        Assert.Equal("851012500", General.ConvertDisplayFreqToHpdbFreq("851.0125"))
        Assert.Equal(String.Empty, General.ConvertHpdbFreqToDisplayFreq(""))
        Assert.Equal("0", General.ConvertDisplayFreqToHpdbFreq("abc"))
        Assert.Equal("162.550000", General.FormatFreq("162.55"))
        Assert.True(General.IsInRange("25.000000", False))
        Assert.True(General.IsInRange("1300", False))
        Assert.False(General.IsInRange("1300.000001", False))
        Assert.False(General.IsInRange("24.9", False))
        Assert.False(General.IsInRange("0.000000", False))
        Assert.True(General.IsInRange("0.000000", True))
    End Sub

    <Fact>
    Public Sub StoredValuesConvertBothWays()
        Assert.True(General.ConvertHpdbOff_OnToFalseTrue("on", "Off"))
        Assert.False(General.ConvertHpdbOff_OnToFalseTrue("Off", "On"))
        Assert.True(General.ConvertHpdbOff_OnToFalseTrue("", "On"))
        Assert.Equal("On", General.ConvertFalseTrueToHpdbValue(True))
        Assert.Equal("Off", General.ConvertFalseTrueToHpdbValue("False"))
        Assert.Equal("1000.5", General.ConvertHpdbToneABToDisplayTone("10005"))
        Assert.Equal("10005", General.ConvertDisplayToneABToHpdbTone("1000.5"))
        Assert.Equal(String.Empty, General.ConvertHpdbToneABToDisplayTone("0"))
        Assert.Equal("ffa100", General.ConvertColorToHexString(General.ConvertHexStringToColor("FFA100")))
        Assert.Equal("006037", General.FormatFIPS("6037"))

        Dim Table As New ParameterList
        Table.Add("AUTO", "Auto")
        Table.Add("NFM", "NFM")
        Assert.Equal("NFM", General.ConvertHpdbValueToDisplayValue(Table, "nfm", "AUTO"))
        Assert.Equal("Auto", General.ConvertHpdbValueToDisplayValue(Table, "XYZ", "AUTO"))
        Assert.Equal("AUTO", General.ConvertDisplayValueToHpdbValue(Table, "Auto", "NFM"))
        Assert.Equal("NFM", General.ConvertDisplayValueToHpdbValue(Table, "?", "NFM"))
    End Sub

    <Fact>
    Public Sub ProfileRecordsAreFoundByTheirKeys()
        Main.PfList.Clear()
        Main.PfList.AddRange({"BandDefault" & vbTab & "BandId=1" & vbTab & "AM" & vbTab & "5000",
                              "BandDefault" & vbTab & "BandId=2" & vbTab & "NFM" & vbTab & "5000",
                              "DispColors" & vbTab & "DispColorId=1" & vbTab & "ColorLayoutId=2" & vbTab & "ffffff"})
        Main.ProfileModified = False
        General.FindReplaceInProfileList("BandDefault", "BandId=2", 3, "12500")
        Assert.Equal("BandDefault" & vbTab & "BandId=2" & vbTab & "NFM" & vbTab & "12500", Main.PfList(1))
        Assert.True(Main.ProfileModified)

        Main.ProfileModified = False
        General.FindReplaceInProfileList("BandDefault", 2, "AM")
        Assert.False(Main.ProfileModified)

        General.FindReplaceInProfileList("DispColors", "DispColorId=1", "ColorLayoutId=2", "DispColors" & vbTab & "DispColorId=1" & vbTab & "ColorLayoutId=2" & vbTab & "000000")
        Assert.EndsWith("000000", Main.PfList(2))

        General.FindReplaceInProfileList("WxSameList", "SameId=3", 4, "006037")
        Assert.Equal("WxSameList" & vbTab & "SameId=3" & vbTab & vbTab & vbTab & "006037", Main.PfList(3))
        Assert.Equal(2, General.FindInProfileList("BandDefault").Count)
        Main.PfList.Clear()
        Main.ProfileModified = False
    End Sub

    ''' <summary>
    ''' Opening merges profile.cfg into the model's default lines: a record keyed by "...Id=" is
    ''' matched by its number, blank fields keep the default (except OwnerInfo), unknown records
    ''' are dropped and points of interest are added.
    ''' </summary>
    <Fact>
    Public Sub OpeningMergesTheFileIntoTheDefaults()
        Using e As New Editor()
            Dim Default2 As String = e.Line("BandDefault" & vbTab & "BandId=2")
            Directory.CreateDirectory(e.Folder & "Merge")
            File.WriteAllLines(e.Folder & "Merge\profile.cfg", {
                "TargetModel" & vbTab & "Other",
                "BandDefault" & vbTab & "BandId=02" & vbTab & "WFM" & vbTab & "",
                "OwnerInfo" & vbTab & "" & vbTab & "Second",
                "NoSuchRecord" & vbTab & "x",
                "InterestingLocation" & vbTab & "Home" & vbTab & "34.0901" & vbTab & "-118.4065" & vbTab & "5 Miles"})
            e.Run("OpenProfile", e.Folder & "Merge")
            Assert.Equal("TargetModel" & vbTab & "BCDx36HP", Main.PfList(0))
            Dim Fields = Default2.Split(ControlChars.Tab)
            Assert.Equal(String.Join(vbTab, {"BandDefault", "BandId=02", "WFM", Fields(3)}), Main.PfList.First(Function(l) l.StartsWith("BandDefault" & vbTab & "BandId=02")))
            Assert.Equal("OwnerInfo" & vbTab & vbTab & "Second" & vbTab & vbTab, e.Line("OwnerInfo"))
            Assert.DoesNotContain(Main.PfList, Function(l) l.StartsWith("NoSuchRecord"))
            Assert.Equal("Home", e.Form.DGV_Poi.Rows(0).Cells(0).Value)
            Assert.False(Main.ProfileModified)
        End Using
    End Sub

    <Fact>
    Public Sub DiscoverySortUsesTheNextKeyOnTiesAndHonoursDescending()
        Using Grid As New DataGridView
            Grid.Columns.Add("Name", "Name")
            Grid.Columns.Add("Delay", "Delay")
            Grid.Rows.Add("B", "1")
            Grid.Rows.Add("A", "1")
            Grid.Rows.Add("A", "2")
            Grid.Rows.Add(Nothing, "9")
            Dim Conditions As New List(Of SortRequest) From {New SortRequest("Name", True), New SortRequest("Delay", False)}
            For Each c In Conditions
                c.SetupColumnIndex(Grid)
            Next
            Grid.Sort(New DataGridViewComparer(Conditions))
            Assert.Equal({"", "A2", "A1", "B1"}, Grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) r.Cells(0).Value & r.Cells(1).Value.ToString.Replace("9", "")))
        End Using
    End Sub

End Class
