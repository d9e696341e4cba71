' Restores the DynamicDatabase_D form's controls and grids to starting values that depend on the
' radio type held in Main._RadioType. The tab captions are written first, for every type. A Select
' Case then picks one of three branches, one per group of types, and each branch walks the form in
' numbered parts: text boxes, combo boxes and check boxes first, then the data grids. Most grid
' writes address rows by a fixed index, so the grids must already hold their rows before this
' method runs; only a few loops read Rows.Count and adapt to it. A radio type matched by none of
' the three Case lines leaves everything except the tab captions unchanged, because there is no
' Case Else.
#Region " Option Statements "

Option Explicit On
Option Strict On
Option Infer Off

#End Region

Partial Public Class DynamicDatabase_D
    Inherits BaseForm

#Region " Methods "

#Region " Default "

    ''' <summary>
    ''' Sets the default settings for all controls in the form.
    ''' </summary>
    Private Sub DefaultSettings()

        ' Language
        TabPageBank1.Text = "1: Bank 1"
        ' The caption writes sit outside the Select Case, so they run for every radio type,
        ' including one that no Case matches. Each caption pairs a 1-based position with a label,
        ' and the eleventh tab gets a different label from the ten numbered banks.
        TabPageBank2.Text = "2: Bank 2"
        TabPageBank3.Text = "3: Bank 3"
        TabPageBank4.Text = "4: Bank 4"
        TabPageBank5.Text = "5: Bank 5"
        TabPageBank6.Text = "6: Bank 6"
        TabPageBank7.Text = "7: Bank 7"
        TabPageBank8.Text = "8: Bank 8"
        TabPageBank9.Text = "9: Bank 9"
        TabPageBank10.Text = "10: Bank 10"
        TabPageBank11.Text = "11: Scratch Pad"

        ' Default Value
        Select Case Main._RadioType

            ' BC125AT / UBC125XLT / UBC126AT
            Case Main.RadioType.BC125AT, Main.RadioType.UBC125XLT, Main.RadioType.UBC126AT

                ' Temp Value
                Dim BandFreq As String() = Nothing

                ' Part 1
                TextBox101.Text = String.Empty
                ' The first branch clears only the first two text boxes. Unlike the two later
                ' branches, it writes nothing to TextBox103 through TextBox106, so those keep
                ' whatever text they held before the call.
                TextBox102.Text = String.Empty
                ' Combo boxes get their defaults through Text rather than SelectedIndex. If a
                ' value is meant to line up with a list item, each string must match that item's
                ' text exactly, including case, spacing and punctuation such as the period in "2
                ' Sec.".
                ComboBox107.Text = "Off"
                ComboBox108.Text = "2"
                ComboBox109.Text = "100"
                ComboBox110.Text = "Auto"
                CheckBox111.Checked = False
                CheckBox112.Checked = False
                ComboBox113.Text = "14"
                ' ComboBox114Handy gets "Always Off" here but "10 Sec." in the two later branches,
                ' so the same control has a different default depending on the radio group. This
                ' branch sets only the Handy variants of 114 and 115 and never writes the Mobile
                ' ones.
                ComboBox114Handy.Text = "Always Off"
                ComboBox115Handy.Text = "High"
                ComboBox116.Text = "8"
                ' ComboBox120 is the only combo set by position. SelectedIndex = 0 picks its first
                ' item and throws ArgumentOutOfRangeException if the list is empty at that moment,
                ' so its items must be loaded before DefaultSettings runs.
                ComboBox120.SelectedIndex = 0

                ' Part 2
                ComboBox201_125.Text = "2 Sec."
                ' The Part 2 controls with the _125 suffix are set only in this branch. The two
                ' later branches write the _160 set instead, so each group of types touches only
                ' its own Part 2 controls.
                CheckBox202_125.Checked = True
                CheckBox203_125.Checked = False

                ' Part 3
                ComboBox211.Text = "Off"
                ' Part 3 starts with ComboBox211 at "Off". CheckBox212 is the only box in this
                ' part that ends unchecked; every other box this part writes ends checked.
                CheckBox212.Checked = False
                CheckBox213.Checked = True
                CheckBox214.Checked = True
                CheckBox216.Checked = True
                CheckBox217.Checked = True
                CheckBox218.Checked = True
                CheckBox219.Checked = True
                CheckBox220.Checked = True
                CheckBox221.Checked = True

                ' Part 4
                ' Scan Banks No. 0-9 / Bank 1-10
                For i As Integer = 0 To 9 Step +1

                    ' The guard compares i with Rows.Count, so a scan-bank grid with fewer than
                    ' ten rows is tolerated. With 6 rows, i = 0 to 5 are enabled and i = 6 to 9
                    ' are skipped instead of raising ArgumentOutOfRangeException. Only the Status
                    ' cell is touched here; bank names and other columns keep their values.
                    If i < DataGridViewScanBanks.Rows.Count Then
                        ' Status is written as a Boolean. The column name "Status" recurs in every
                        ' grid this method writes, and it always receives True or False, never
                        ' text.
                        DataGridViewScanBanks.Rows(i).Cells("Status").Value = True
                    End If

                Next

                ' Part 5
                Select Case Main._RadioType

                    ' BandFreq is assigned only inside this nested Select, whose three cases
                    ' mirror the outer Case line. If a type were added to the outer Case without a
                    ' matching inner case, BandFreq would stay Nothing, and the first BandFreq(0)
                    ' read below would throw NullReferenceException.
                    Case Main.RadioType.BC125AT
                        ' Each table holds twenty strings, read as ten consecutive lower/upper
                        ' pairs: element 2k is the lower bound and element 2k+1 the upper bound of
                        ' search bank k. In this table, pair 0 is "25.0000" to "27.9950" and pair
                        ' 4 (elements 8 and 9) is "108.0000" to "136.9916".
                        BandFreq = {"25.0000", "27.9950", "28.0000", "29.6950",
                                    "29.7000", "49.9950", "50.0000", "54.0000",
                                    "108.0000", "136.9916", "137.0000", "143.9950",
                                    "144.0000", "147.9950", "225.0000", "380.0000",
                                    "400.0000", "449.9937", "450.0000", "469.9937"}

                    Case Main.RadioType.UBC125XLT
                        ' This table has the same twenty-element, ten-pair layout, with this
                        ' type's own bounds. For example, pair 9 (elements 18 and 19) is
                        ' "806.0000" to "960.0000" here, against "450.0000" to "469.9937" in the
                        ' table above. Every table must keep exactly twenty entries, because the
                        ' loop below reads indexes up to 19 and a shorter array would throw
                        ' IndexOutOfRangeException.
                        BandFreq = {"25.0000", "27.9999", "28.0000", "30.1999",
                                    "30.2000", "49.9999", "50.0000", "88.0000",
                                    "108.0000", "136.9999", "137.0000", "143.9999",
                                    "144.0000", "174.0000", "225.0000", "399.9999",
                                    "400.0000", "512.0000", "806.0000", "960.0000"}

                    Case Main.RadioType.UBC126AT
                        ' This is the third table, again twenty entries in lower/upper order. The
                        ' values stay as four-decimal strings and go into the grid cells exactly
                        ' as written here, with no parsing or rounding on the way.
                        BandFreq = {"25.0000", "27.9950", "28.0000", "29.9950",
                                    "30.0000", "69.9950", "70.0000", "88.0000",
                                    "108.0000", "136.9875", "137.0000", "147.9950",
                                    "148.0000", "174.0000", "225.0000", "399.9750",
                                    "400.0000", "520.0000", "806.0000", "960.0000"}

                End Select

                ' Search Banks No. 0-9 / Bank A-J
                For i As Integer = 0 To 9 Step +1

                    ' The Select Case maps row i to pair i of BandFreq, that is, indexes 2i and
                    ' 2i+1. Row 3 reads BandFreq(6) and BandFreq(7), which in the third table are
                    ' "70.0000" and "88.0000". Unlike the scan-bank loop, this loop has no
                    ' Rows.Count guard, so DataGridViewSearchBanks must already have at least ten
                    ' rows or Rows(i) throws ArgumentOutOfRangeException.
                    Select Case i

                        Case 0
                            ' Lower and upper bounds go into separate cells of the same row, lower
                            ' first. Nothing here checks that lower is below upper, so the correct
                            ' order depends entirely on the tables above.
                            DataGridViewSearchBanks.Rows(i).Cells("LowerFrequency").Value = BandFreq(0)
                            DataGridViewSearchBanks.Rows(i).Cells("UpperFrequency").Value = BandFreq(1)

                        Case 1
                            DataGridViewSearchBanks.Rows(i).Cells("LowerFrequency").Value = BandFreq(2)
                            DataGridViewSearchBanks.Rows(i).Cells("UpperFrequency").Value = BandFreq(3)

                        Case 2
                            DataGridViewSearchBanks.Rows(i).Cells("LowerFrequency").Value = BandFreq(4)
                            DataGridViewSearchBanks.Rows(i).Cells("UpperFrequency").Value = BandFreq(5)

                        Case 3
                            DataGridViewSearchBanks.Rows(i).Cells("LowerFrequency").Value = BandFreq(6)
                            DataGridViewSearchBanks.Rows(i).Cells("UpperFrequency").Value = BandFreq(7)

                        Case 4
                            DataGridViewSearchBanks.Rows(i).Cells("LowerFrequency").Value = BandFreq(8)
                            DataGridViewSearchBanks.Rows(i).Cells("UpperFrequency").Value = BandFreq(9)

                        Case 5
                            DataGridViewSearchBanks.Rows(i).Cells("LowerFrequency").Value = BandFreq(10)
                            DataGridViewSearchBanks.Rows(i).Cells("UpperFrequency").Value = BandFreq(11)

                        Case 6
                            DataGridViewSearchBanks.Rows(i).Cells("LowerFrequency").Value = BandFreq(12)
                            DataGridViewSearchBanks.Rows(i).Cells("UpperFrequency").Value = BandFreq(13)

                        Case 7
                            DataGridViewSearchBanks.Rows(i).Cells("LowerFrequency").Value = BandFreq(14)
                            DataGridViewSearchBanks.Rows(i).Cells("UpperFrequency").Value = BandFreq(15)

                        Case 8
                            DataGridViewSearchBanks.Rows(i).Cells("LowerFrequency").Value = BandFreq(16)
                            DataGridViewSearchBanks.Rows(i).Cells("UpperFrequency").Value = BandFreq(17)

                        Case 9
                            DataGridViewSearchBanks.Rows(i).Cells("LowerFrequency").Value = BandFreq(18)
                            ' Case 9 reads the last pair, indexes 18 and 19, which is the highest
                            ' index any of the three tables must provide.
                            DataGridViewSearchBanks.Rows(i).Cells("UpperFrequency").Value = BandFreq(19)

                    End Select

                    ' Status is set after the Select for every row, so all ten search banks end up
                    ' enabled whatever pair they received.
                    DataGridViewSearchBanks.Rows(i).Cells("Status").Value = True

                Next

                ' Part 6
                For i As Integer = 0 To DataGridViewServiceList.Rows.Count - 1 Step +1
                    ' Part 6 loops up to Rows.Count - 1, so it adapts to however many service-list
                    ' rows exist. When the grid is empty the upper bound is -1 and the body never
                    ' runs. Only Status changes; this branch writes no list names or bank columns.
                    DataGridViewServiceList.Rows(i).Cells("Status").Value = True
                Next

                ' Part 7
                CheckBox701.Checked = False
                ' Part 7 clears only CheckBox701 and CheckBox704; the later branches also set
                ' CheckBox703 and ComboBox702, but this one does not. The branch then ends with
                ' Rows.Clear on the lockout grid, which removes every row it holds, so lockout
                ' entries are emptied rather than replaced by a default list.
                CheckBox704.Checked = False

                ' Part 8
                DataGridViewLockout.Rows.Clear()

                ' BCD160DN / BCD260DN
            Case Main.RadioType.BCD160DN, Main.RadioType.BCD260DN

                ' Part 1
                TextBox101.Text = String.Empty
                ' The second branch covers two radio types and fills Part 1 more fully than the
                ' first branch. It also writes TextBox103 to TextBox106, and it sets the Mobile
                ' variants of ComboBox114 and ComboBox115 alongside the Handy ones.
                TextBox102.Text = String.Empty
                ' This interpolated string has no placeholders, so TextBox103 always gets the same
                ' fixed text; the $ prefix does not change the result.
                TextBox103.Text = $"Uniden Bearcat"
                ' Enum ToString gives the member name of the current radio type rather than its
                ' numeric value. The text box therefore shows whichever of the two types on this
                ' Case line matched, for example the second type's name when Main._RadioType holds
                ' it.
                TextBox104.Text = Main._RadioType.ToString
                TextBox105.Text = String.Empty
                TextBox106.Text = String.Empty
                ComboBox107.Text = "Off"
                ComboBox108.Text = "2"
                ComboBox109.Text = "100"
                ComboBox110.Text = "Auto"
                CheckBox111.Checked = False
                CheckBox112.Checked = False
                ComboBox113.Text = "14"
                ' The Handy combo gets "10 Sec." here, a different default from the first branch.
                ' The Mobile pair below gets "+ Polarity" and "White", so both the Handy and
                ' Mobile controls start from a known value after a reset.
                ComboBox114Handy.Text = "10 Sec."
                ComboBox115Handy.Text = "High"
                ComboBox114Mobile.Text = "+ Polarity"
                ComboBox115Mobile.Text = "White"
                ComboBox116.Text = "8"
                ' CheckBox117 and CheckBox118 are cleared and CheckBox119 is checked. These three
                ' boxes appear only in the Part 1 lists of the two later branches.
                CheckBox117.Checked = False
                CheckBox118.Checked = False
                CheckBox119.Checked = True

                ' Part 2
                ComboBox201_160.Text = "Auto"
                ' Part 2 uses the _160-suffixed controls. The strings "2 Sec." and "400 ms" set
                ' here are the same ones that every search-bank row gets in its Delay and
                ' D_WAITING cells in Part 4, so the Part 2 controls and the per-row values agree
                ' after a reset.
                CheckBox202_160.Checked = False
                ComboBox203_160.Text = "2 Sec."
                ComboBox204_160.Text = "Off"
                ComboBox205_160.Text = "400 ms"
                CheckBox206_160.Checked = False

                ' Part 3
                ' Scan Banks No. 0-9 / Bank 1-10
                For i As Integer = 0 To 9 Step +1

                    ' This is the same Rows.Count guard as in the first branch, so missing rows
                    ' are skipped. Each existing row also gets a name from its 1-based position: i
                    ' = 0 gives "Bank 1" and i = 9 gives "Bank 10", because & turns the Integer
                    ' sum into text.
                    If i < DataGridViewScanBanks.Rows.Count Then
                        DataGridViewScanBanks.Rows(i).Cells("BankName").Value = "Bank " & (i + 1)
                        DataGridViewScanBanks.Rows(i).Cells("Status").Value = True
                        ' This branch is the only one that resets P25Phase2, Sysid and WACN; the
                        ' third branch leaves these three cells as they were.
                        DataGridViewScanBanks.Rows(i).Cells("P25Phase2").Value = False
                        ' Sysid and WACN get the Integer 0, not a string. After a reset, code
                        ' reading these cells sees a boxed Integer, while the frequency cells
                        ' elsewhere hold strings.
                        DataGridViewScanBanks.Rows(i).Cells("Sysid").Value = 0
                        DataGridViewScanBanks.Rows(i).Cells("WACN").Value = 0
                    End If

                Next

                ' Part 4
                ' Custom Search Banks No. 0-9 / Bank 1-10
                For i As Integer = 0 To 9 Step +1

                    ' Search-bank names follow the same 1-based pattern, giving "Custom 1" to
                    ' "Custom 10". This loop has no Rows.Count guard, so DataGridViewSearchBanks
                    ' must hold at least ten rows.
                    DataGridViewSearchBanks.Rows(i).Cells("SearchName").Value = "Custom " & (i + 1)

                    ' Here the ranges are written inline per row instead of coming from an array.
                    ' Both types in this branch share the same ten fixed lower/upper pairs; row 4,
                    ' for example, gets "137.0000" to "143.9999".
                    Select Case i

                        Case 0
                            DataGridViewSearchBanks.Rows(i).Cells("LowerFrequency").Value = "25.0000"
                            DataGridViewSearchBanks.Rows(i).Cells("UpperFrequency").Value = "27.9999"

                        Case 1
                            DataGridViewSearchBanks.Rows(i).Cells("LowerFrequency").Value = "28.0000"
                            DataGridViewSearchBanks.Rows(i).Cells("UpperFrequency").Value = "29.6999"

                        Case 2
                            DataGridViewSearchBanks.Rows(i).Cells("LowerFrequency").Value = "29.7000"
                            DataGridViewSearchBanks.Rows(i).Cells("UpperFrequency").Value = "49.9999"

                        Case 3
                            DataGridViewSearchBanks.Rows(i).Cells("LowerFrequency").Value = "50.0000"
                            DataGridViewSearchBanks.Rows(i).Cells("UpperFrequency").Value = "53.9999"

                        Case 4
                            DataGridViewSearchBanks.Rows(i).Cells("LowerFrequency").Value = "137.0000"
                            DataGridViewSearchBanks.Rows(i).Cells("UpperFrequency").Value = "143.9999"

                        Case 5
                            DataGridViewSearchBanks.Rows(i).Cells("LowerFrequency").Value = "144.0000"
                            DataGridViewSearchBanks.Rows(i).Cells("UpperFrequency").Value = "147.9999"

                        Case 6
                            DataGridViewSearchBanks.Rows(i).Cells("LowerFrequency").Value = "406.0000"
                            DataGridViewSearchBanks.Rows(i).Cells("UpperFrequency").Value = "419.9999"

                        Case 7
                            DataGridViewSearchBanks.Rows(i).Cells("LowerFrequency").Value = "420.0000"
                            DataGridViewSearchBanks.Rows(i).Cells("UpperFrequency").Value = "449.9999"

                        Case 8
                            DataGridViewSearchBanks.Rows(i).Cells("LowerFrequency").Value = "450.0000"
                            DataGridViewSearchBanks.Rows(i).Cells("UpperFrequency").Value = "469.9999"

                        Case 9
                            DataGridViewSearchBanks.Rows(i).Cells("LowerFrequency").Value = "806.0000"
                            DataGridViewSearchBanks.Rows(i).Cells("UpperFrequency").Value = "960.0000"

                    End Select

                    ' These cells are written after the Select for every row, so all ten search
                    ' banks share the same Step, Modulation, Att, Delay, Record and D_WAITING
                    ' values and end up enabled. Only the name and the range differ from row to
                    ' row.
                    DataGridViewSearchBanks.Rows(i).Cells("Step").Value = "Auto"
                    DataGridViewSearchBanks.Rows(i).Cells("Modulation").Value = "Auto"
                    DataGridViewSearchBanks.Rows(i).Cells("Att").Value = False
                    DataGridViewSearchBanks.Rows(i).Cells("Delay").Value = "2 Sec."
                    DataGridViewSearchBanks.Rows(i).Cells("Record").Value = False
                    DataGridViewSearchBanks.Rows(i).Cells("D_WAITING").Value = "400 ms"
                    DataGridViewSearchBanks.Rows(i).Cells("Status").Value = True

                Next

                ' Part 5
                ' Service Lists No. 0-13 / Range No. 1-10
                DataGridViewServiceList.Rows(0).Cells("Name").Value = "Public Safety"
                ' Part 5 fills service-list rows 0 to 13 by fixed index, so the grid must already
                ' hold at least fourteen rows. Each row gets a Name, the ten slots Bank1 to
                ' Bank10, and Status. Unused slots get the literal text "Not Assigned", stored as
                ' ordinary text rather than left empty or null.
                DataGridViewServiceList.Rows(0).Cells("Bank1").Value = "Pub.Safety LOW"
                DataGridViewServiceList.Rows(0).Cells("Bank2").Value = "Pub.Safety HI"
                DataGridViewServiceList.Rows(0).Cells("Bank3").Value = "Pub.Safety UHF"
                DataGridViewServiceList.Rows(0).Cells("Bank4").Value = "Pub.Safety 800"
                DataGridViewServiceList.Rows(0).Cells("Bank5").Value = "Not Assigned"
                DataGridViewServiceList.Rows(0).Cells("Bank6").Value = "Not Assigned"
                DataGridViewServiceList.Rows(0).Cells("Bank7").Value = "Not Assigned"
                DataGridViewServiceList.Rows(0).Cells("Bank8").Value = "Not Assigned"
                DataGridViewServiceList.Rows(0).Cells("Bank9").Value = "Not Assigned"
                DataGridViewServiceList.Rows(0).Cells("Bank10").Value = "Not Assigned"
                DataGridViewServiceList.Rows(0).Cells("Status").Value = True

                DataGridViewServiceList.Rows(1).Cells("Name").Value = "Media"
                ' When a list has a single entry, Bank1 repeats the list name (here "Media") and
                ' Bank2 to Bank10 are set to "Not Assigned". Every slot is written explicitly, so
                ' no value from the previous contents of the row survives the reset.
                DataGridViewServiceList.Rows(1).Cells("Bank1").Value = "Media"
                DataGridViewServiceList.Rows(1).Cells("Bank2").Value = "Not Assigned"
                DataGridViewServiceList.Rows(1).Cells("Bank3").Value = "Not Assigned"
                DataGridViewServiceList.Rows(1).Cells("Bank4").Value = "Not Assigned"
                DataGridViewServiceList.Rows(1).Cells("Bank5").Value = "Not Assigned"
                DataGridViewServiceList.Rows(1).Cells("Bank6").Value = "Not Assigned"
                DataGridViewServiceList.Rows(1).Cells("Bank7").Value = "Not Assigned"
                DataGridViewServiceList.Rows(1).Cells("Bank8").Value = "Not Assigned"
                DataGridViewServiceList.Rows(1).Cells("Bank9").Value = "Not Assigned"
                DataGridViewServiceList.Rows(1).Cells("Bank10").Value = "Not Assigned"
                DataGridViewServiceList.Rows(1).Cells("Status").Value = True

                DataGridViewServiceList.Rows(2).Cells("Name").Value = "Ham Radio"
                ' This row uses seven of its ten slots, the most of any row in this branch. Slots
                ' are filled from Bank1 upward with no gaps, so the first "Not Assigned" marks
                ' where the used entries end.
                DataGridViewServiceList.Rows(2).Cells("Bank1").Value = "Ham Radio 10m"
                DataGridViewServiceList.Rows(2).Cells("Bank2").Value = "Ham Radio 6m"
                DataGridViewServiceList.Rows(2).Cells("Bank3").Value = "Ham Radio 2m"
                DataGridViewServiceList.Rows(2).Cells("Bank4").Value = "Ham Radio 1.25m"
                DataGridViewServiceList.Rows(2).Cells("Bank5").Value = "Ham Radio 70cm"
                DataGridViewServiceList.Rows(2).Cells("Bank6").Value = "Ham Radio 33cm"
                DataGridViewServiceList.Rows(2).Cells("Bank7").Value = "Ham Radio 23cm"
                DataGridViewServiceList.Rows(2).Cells("Bank8").Value = "Not Assigned"
                DataGridViewServiceList.Rows(2).Cells("Bank9").Value = "Not Assigned"
                DataGridViewServiceList.Rows(2).Cells("Bank10").Value = "Not Assigned"
                DataGridViewServiceList.Rows(2).Cells("Status").Value = True

                DataGridViewServiceList.Rows(3).Cells("Name").Value = "Marine"
                DataGridViewServiceList.Rows(3).Cells("Bank1").Value = "Marine USA"
                DataGridViewServiceList.Rows(3).Cells("Bank2").Value = "Not Assigned"
                DataGridViewServiceList.Rows(3).Cells("Bank3").Value = "Not Assigned"
                DataGridViewServiceList.Rows(3).Cells("Bank4").Value = "Not Assigned"
                DataGridViewServiceList.Rows(3).Cells("Bank5").Value = "Not Assigned"
                DataGridViewServiceList.Rows(3).Cells("Bank6").Value = "Not Assigned"
                DataGridViewServiceList.Rows(3).Cells("Bank7").Value = "Not Assigned"
                DataGridViewServiceList.Rows(3).Cells("Bank8").Value = "Not Assigned"
                DataGridViewServiceList.Rows(3).Cells("Bank9").Value = "Not Assigned"
                DataGridViewServiceList.Rows(3).Cells("Bank10").Value = "Not Assigned"
                DataGridViewServiceList.Rows(3).Cells("Status").Value = True

                DataGridViewServiceList.Rows(4).Cells("Name").Value = "Railroad"
                DataGridViewServiceList.Rows(4).Cells("Bank1").Value = "Railroad STD"
                DataGridViewServiceList.Rows(4).Cells("Bank2").Value = "Railroad SPLT"
                DataGridViewServiceList.Rows(4).Cells("Bank3").Value = "Railroad Data"
                DataGridViewServiceList.Rows(4).Cells("Bank4").Value = "Not Assigned"
                DataGridViewServiceList.Rows(4).Cells("Bank5").Value = "Not Assigned"
                DataGridViewServiceList.Rows(4).Cells("Bank6").Value = "Not Assigned"
                DataGridViewServiceList.Rows(4).Cells("Bank7").Value = "Not Assigned"
                DataGridViewServiceList.Rows(4).Cells("Bank8").Value = "Not Assigned"
                DataGridViewServiceList.Rows(4).Cells("Bank9").Value = "Not Assigned"
                DataGridViewServiceList.Rows(4).Cells("Bank10").Value = "Not Assigned"
                DataGridViewServiceList.Rows(4).Cells("Status").Value = True

                DataGridViewServiceList.Rows(5).Cells("Name").Value = "Air Band"
                DataGridViewServiceList.Rows(5).Cells("Bank1").Value = "Air Band 8.33k"
                DataGridViewServiceList.Rows(5).Cells("Bank2").Value = "Not Assigned"
                DataGridViewServiceList.Rows(5).Cells("Bank3").Value = "Not Assigned"
                DataGridViewServiceList.Rows(5).Cells("Bank4").Value = "Not Assigned"
                DataGridViewServiceList.Rows(5).Cells("Bank5").Value = "Not Assigned"
                DataGridViewServiceList.Rows(5).Cells("Bank6").Value = "Not Assigned"
                DataGridViewServiceList.Rows(5).Cells("Bank7").Value = "Not Assigned"
                DataGridViewServiceList.Rows(5).Cells("Bank8").Value = "Not Assigned"
                DataGridViewServiceList.Rows(5).Cells("Bank9").Value = "Not Assigned"
                DataGridViewServiceList.Rows(5).Cells("Bank10").Value = "Not Assigned"
                DataGridViewServiceList.Rows(5).Cells("Status").Value = True

                DataGridViewServiceList.Rows(6).Cells("Name").Value = "CB Radio"
                DataGridViewServiceList.Rows(6).Cells("Bank1").Value = "CB Radio AM"
                DataGridViewServiceList.Rows(6).Cells("Bank2").Value = "Not Assigned"
                DataGridViewServiceList.Rows(6).Cells("Bank3").Value = "Not Assigned"
                DataGridViewServiceList.Rows(6).Cells("Bank4").Value = "Not Assigned"
                DataGridViewServiceList.Rows(6).Cells("Bank5").Value = "Not Assigned"
                DataGridViewServiceList.Rows(6).Cells("Bank6").Value = "Not Assigned"
                DataGridViewServiceList.Rows(6).Cells("Bank7").Value = "Not Assigned"
                DataGridViewServiceList.Rows(6).Cells("Bank8").Value = "Not Assigned"
                DataGridViewServiceList.Rows(6).Cells("Bank9").Value = "Not Assigned"
                DataGridViewServiceList.Rows(6).Cells("Bank10").Value = "Not Assigned"
                DataGridViewServiceList.Rows(6).Cells("Status").Value = True

                DataGridViewServiceList.Rows(7).Cells("Name").Value = "FRS/GMRS/MURS"
                DataGridViewServiceList.Rows(7).Cells("Bank1").Value = "FRS/GMRS/MURS"
                DataGridViewServiceList.Rows(7).Cells("Bank2").Value = "Not Assigned"
                DataGridViewServiceList.Rows(7).Cells("Bank3").Value = "Not Assigned"
                DataGridViewServiceList.Rows(7).Cells("Bank4").Value = "Not Assigned"
                DataGridViewServiceList.Rows(7).Cells("Bank5").Value = "Not Assigned"
                DataGridViewServiceList.Rows(7).Cells("Bank6").Value = "Not Assigned"
                DataGridViewServiceList.Rows(7).Cells("Bank7").Value = "Not Assigned"
                DataGridViewServiceList.Rows(7).Cells("Bank8").Value = "Not Assigned"
                DataGridViewServiceList.Rows(7).Cells("Bank9").Value = "Not Assigned"
                DataGridViewServiceList.Rows(7).Cells("Bank10").Value = "Not Assigned"
                DataGridViewServiceList.Rows(7).Cells("Status").Value = True

                DataGridViewServiceList.Rows(8).Cells("Name").Value = "Racing"
                DataGridViewServiceList.Rows(8).Cells("Bank1").Value = "Racing"
                DataGridViewServiceList.Rows(8).Cells("Bank2").Value = "Not Assigned"
                DataGridViewServiceList.Rows(8).Cells("Bank3").Value = "Not Assigned"
                DataGridViewServiceList.Rows(8).Cells("Bank4").Value = "Not Assigned"
                DataGridViewServiceList.Rows(8).Cells("Bank5").Value = "Not Assigned"
                DataGridViewServiceList.Rows(8).Cells("Bank6").Value = "Not Assigned"
                DataGridViewServiceList.Rows(8).Cells("Bank7").Value = "Not Assigned"
                DataGridViewServiceList.Rows(8).Cells("Bank8").Value = "Not Assigned"
                DataGridViewServiceList.Rows(8).Cells("Bank9").Value = "Not Assigned"
                DataGridViewServiceList.Rows(8).Cells("Bank10").Value = "Not Assigned"
                DataGridViewServiceList.Rows(8).Cells("Status").Value = True

                DataGridViewServiceList.Rows(9).Cells("Name").Value = "FM Broadcast"
                DataGridViewServiceList.Rows(9).Cells("Bank1").Value = "FM Broadcast"
                DataGridViewServiceList.Rows(9).Cells("Bank2").Value = "Not Assigned"
                DataGridViewServiceList.Rows(9).Cells("Bank3").Value = "Not Assigned"
                DataGridViewServiceList.Rows(9).Cells("Bank4").Value = "Not Assigned"
                DataGridViewServiceList.Rows(9).Cells("Bank5").Value = "Not Assigned"
                DataGridViewServiceList.Rows(9).Cells("Bank6").Value = "Not Assigned"
                DataGridViewServiceList.Rows(9).Cells("Bank7").Value = "Not Assigned"
                DataGridViewServiceList.Rows(9).Cells("Bank8").Value = "Not Assigned"
                DataGridViewServiceList.Rows(9).Cells("Bank9").Value = "Not Assigned"
                DataGridViewServiceList.Rows(9).Cells("Bank10").Value = "Not Assigned"
                DataGridViewServiceList.Rows(9).Cells("Status").Value = True

                DataGridViewServiceList.Rows(10).Cells("Name").Value = "Military Air"
                DataGridViewServiceList.Rows(10).Cells("Bank1").Value = "Military Air"
                DataGridViewServiceList.Rows(10).Cells("Bank2").Value = "Not Assigned"
                DataGridViewServiceList.Rows(10).Cells("Bank3").Value = "Not Assigned"
                DataGridViewServiceList.Rows(10).Cells("Bank4").Value = "Not Assigned"
                DataGridViewServiceList.Rows(10).Cells("Bank5").Value = "Not Assigned"
                DataGridViewServiceList.Rows(10).Cells("Bank6").Value = "Not Assigned"
                DataGridViewServiceList.Rows(10).Cells("Bank7").Value = "Not Assigned"
                DataGridViewServiceList.Rows(10).Cells("Bank8").Value = "Not Assigned"
                DataGridViewServiceList.Rows(10).Cells("Bank9").Value = "Not Assigned"
                DataGridViewServiceList.Rows(10).Cells("Bank10").Value = "Not Assigned"
                DataGridViewServiceList.Rows(10).Cells("Status").Value = True

                DataGridViewServiceList.Rows(11).Cells("Name").Value = "Custom 1"
                ' Rows 11 to 13 are named "Custom 1" to "Custom 3" and have all ten Bank columns
                ' set to "Not Assigned". Their Status is still True, so they start enabled even
                ' though they hold no entries.
                DataGridViewServiceList.Rows(11).Cells("Bank1").Value = "Not Assigned"
                DataGridViewServiceList.Rows(11).Cells("Bank2").Value = "Not Assigned"
                DataGridViewServiceList.Rows(11).Cells("Bank3").Value = "Not Assigned"
                DataGridViewServiceList.Rows(11).Cells("Bank4").Value = "Not Assigned"
                DataGridViewServiceList.Rows(11).Cells("Bank5").Value = "Not Assigned"
                DataGridViewServiceList.Rows(11).Cells("Bank6").Value = "Not Assigned"
                DataGridViewServiceList.Rows(11).Cells("Bank7").Value = "Not Assigned"
                DataGridViewServiceList.Rows(11).Cells("Bank8").Value = "Not Assigned"
                DataGridViewServiceList.Rows(11).Cells("Bank9").Value = "Not Assigned"
                DataGridViewServiceList.Rows(11).Cells("Bank10").Value = "Not Assigned"
                DataGridViewServiceList.Rows(11).Cells("Status").Value = True

                DataGridViewServiceList.Rows(12).Cells("Name").Value = "Custom 2"
                DataGridViewServiceList.Rows(12).Cells("Bank1").Value = "Not Assigned"
                DataGridViewServiceList.Rows(12).Cells("Bank2").Value = "Not Assigned"
                DataGridViewServiceList.Rows(12).Cells("Bank3").Value = "Not Assigned"
                DataGridViewServiceList.Rows(12).Cells("Bank4").Value = "Not Assigned"
                DataGridViewServiceList.Rows(12).Cells("Bank5").Value = "Not Assigned"
                DataGridViewServiceList.Rows(12).Cells("Bank6").Value = "Not Assigned"
                DataGridViewServiceList.Rows(12).Cells("Bank7").Value = "Not Assigned"
                DataGridViewServiceList.Rows(12).Cells("Bank8").Value = "Not Assigned"
                DataGridViewServiceList.Rows(12).Cells("Bank9").Value = "Not Assigned"
                DataGridViewServiceList.Rows(12).Cells("Bank10").Value = "Not Assigned"
                DataGridViewServiceList.Rows(12).Cells("Status").Value = True

                DataGridViewServiceList.Rows(13).Cells("Name").Value = "Custom 3"
                DataGridViewServiceList.Rows(13).Cells("Bank1").Value = "Not Assigned"
                DataGridViewServiceList.Rows(13).Cells("Bank2").Value = "Not Assigned"
                DataGridViewServiceList.Rows(13).Cells("Bank3").Value = "Not Assigned"
                DataGridViewServiceList.Rows(13).Cells("Bank4").Value = "Not Assigned"
                DataGridViewServiceList.Rows(13).Cells("Bank5").Value = "Not Assigned"
                DataGridViewServiceList.Rows(13).Cells("Bank6").Value = "Not Assigned"
                DataGridViewServiceList.Rows(13).Cells("Bank7").Value = "Not Assigned"
                DataGridViewServiceList.Rows(13).Cells("Bank8").Value = "Not Assigned"
                DataGridViewServiceList.Rows(13).Cells("Bank9").Value = "Not Assigned"
                DataGridViewServiceList.Rows(13).Cells("Bank10").Value = "Not Assigned"
                DataGridViewServiceList.Rows(13).Cells("Status").Value = True

                ' Part 6
                DataGridViewSearchKeys.Rows(0).Cells("SearchRange").Value = "Custom Search"
                ' Part 6 writes only the SearchRange column of the first three search-key rows.
                ' Other columns of DataGridViewSearchKeys and any rows past index 2 are not
                ' touched, and at least three rows must exist.
                DataGridViewSearchKeys.Rows(1).Cells("SearchRange").Value = "Service List 1"
                DataGridViewSearchKeys.Rows(2).Cells("SearchRange").Value = "Band Scope"

                ' Part 7
                For i As Integer = 0 To DataGridViewServiceSearch.Rows.Count - 1 Step +1

                    ' This Part 7 loop is count-driven like the first branch's Part 6. Every
                    ' service-search row that exists gets the same Delay, Att, Record and
                    ' D_WAITING values, and an empty grid is simply skipped.
                    DataGridViewServiceSearch.Rows(i).Cells("Delay").Value = "2 Sec."
                    DataGridViewServiceSearch.Rows(i).Cells("Att").Value = False
                    DataGridViewServiceSearch.Rows(i).Cells("Record").Value = False
                    DataGridViewServiceSearch.Rows(i).Cells("D_WAITING").Value = "400 ms"

                Next

                ' Part 8
                CheckBox601.Checked = True
                ' Of the five Part 8 check boxes, only CheckBox601 is left checked.
                CheckBox602.Checked = False
                CheckBox603.Checked = False
                CheckBox604.Checked = False
                CheckBox605.Checked = False

                ' Part 9
                ' Custom Frequency Bands No. 0-9 / Band No. 1-10
                For i As Integer = 0 To 9 Step +1

                    ' Custom bands are blanked rather than removed. Each of the ten rows keeps its
                    ' place with both bounds at "0.0000" and Status False, which leaves it
                    ' disabled. There is no count guard, so ten rows must exist.
                    DataGridViewCustomBands.Rows(i).Cells("LowerFrequency").Value = "0.0000"
                    DataGridViewCustomBands.Rows(i).Cells("UpperFrequency").Value = "0.0000"
                    DataGridViewCustomBands.Rows(i).Cells("Status").Value = False

                Next

                ' Part 10
                ComboBox702.Text = "2 Sec."
                ' Part 10 goes beyond the first branch's Part 7 by also setting ComboBox702 and
                ' CheckBox703. All three check boxes here end unchecked.
                CheckBox701.Checked = False
                CheckBox703.Checked = False
                CheckBox704.Checked = False

                ' Part 11
                ' SAME No. 0-4 / Group No. 1-5
                For i As Integer = 0 To 4 Step +1

                    ' Five SAME rows are reset, named "SAME 1" to "SAME 5" from i + 1. Each of the
                    ' eight FIPS cells gets the same six-dash placeholder, and DataGridViewFIPS
                    ' must hold at least five rows.
                    DataGridViewFIPS.Rows(i).Cells("SAMEGroupName").Value = "SAME " & (i + 1)
                    DataGridViewFIPS.Rows(i).Cells("FIPS1").Value = "------"
                    DataGridViewFIPS.Rows(i).Cells("FIPS2").Value = "------"
                    DataGridViewFIPS.Rows(i).Cells("FIPS3").Value = "------"
                    DataGridViewFIPS.Rows(i).Cells("FIPS4").Value = "------"
                    DataGridViewFIPS.Rows(i).Cells("FIPS5").Value = "------"
                    DataGridViewFIPS.Rows(i).Cells("FIPS6").Value = "------"
                    DataGridViewFIPS.Rows(i).Cells("FIPS7").Value = "------"
                    DataGridViewFIPS.Rows(i).Cells("FIPS8").Value = "------"

                Next

                ' Part 12
                ' Tone-Out No. 0-9 / Tone-Outs 1-10
                For i As Integer = 0 To 9 Step +1

                    ' Tone-out rows are named "Tone-Out 1" to "Tone-Out 10". The frequency chosen
                    ' below for row i equals 137 + i written with four decimals, so row 0 gets
                    ' "137.0000", row 7 gets "144.0000" and row 9 gets "146.0000".
                    DataGridViewFTO.Rows(i).Cells("ToneOutName").Value = "Tone-Out " & (i + 1)

                    Select Case i

                        Case 0
                            DataGridViewFTO.Rows(i).Cells("Frequency").Value = "137.0000"

                        Case 1
                            DataGridViewFTO.Rows(i).Cells("Frequency").Value = "138.0000"

                        Case 2
                            DataGridViewFTO.Rows(i).Cells("Frequency").Value = "139.0000"

                        Case 3
                            DataGridViewFTO.Rows(i).Cells("Frequency").Value = "140.0000"

                        Case 4
                            DataGridViewFTO.Rows(i).Cells("Frequency").Value = "141.0000"

                        Case 5
                            DataGridViewFTO.Rows(i).Cells("Frequency").Value = "142.0000"

                        Case 6
                            DataGridViewFTO.Rows(i).Cells("Frequency").Value = "143.0000"

                        Case 7
                            DataGridViewFTO.Rows(i).Cells("Frequency").Value = "144.0000"

                        Case 8
                            DataGridViewFTO.Rows(i).Cells("Frequency").Value = "145.0000"

                        Case 9
                            DataGridViewFTO.Rows(i).Cells("Frequency").Value = "146.0000"

                    End Select

                    ' The remaining cells are the same for every tone-out row. ALT and ALT_COLOR
                    ' each get a pipe-separated string that is stored exactly as written, and both
                    ' tone frequencies start at "0.0".
                    DataGridViewFTO.Rows(i).Cells("Modulation").Value = "FM"
                    DataGridViewFTO.Rows(i).Cells("Att").Value = False
                    DataGridViewFTO.Rows(i).Cells("Delay").Value = "2 Sec."
                    DataGridViewFTO.Rows(i).Cells("ALT").Value = "Off|Auto"
                    DataGridViewFTO.Rows(i).Cells("ToneAFrequency").Value = "0.0"
                    DataGridViewFTO.Rows(i).Cells("ToneBFrequency").Value = "0.0"
                    DataGridViewFTO.Rows(i).Cells("Record").Value = False
                    DataGridViewFTO.Rows(i).Cells("ALT_COLOR").Value = "White|Off"

                Next

                ' Part 13
                DataGridViewLockout.Rows.Clear()

                ' Part 14
                ResetDefaultBandGrid()

                ' Part 15
                TextBox1102.Text = "850.0000"
                ' TextBox1102 and these three controls make up Part 15. They are written after the
                ' lockout grid has been cleared and ResetDefaultBandGrid has run. ComboBox1103 and
                ' ComboBox1104 take text defaults, CheckBox1105 is cleared, and the branch then
                ' ends by clearing the rows of DataGridViewIFX.
                ComboBox1103.Text = "12.5K"
                ComboBox1104.Text = "2"
                CheckBox1105.Checked = False

                ' Part 16
                DataGridViewIFX.Rows.Clear()

                ' UBCD160DN / UBCD260DN
            Case Main.RadioType.UBCD160DN, Main.RadioType.UBCD260DN

                ' Part 1
                TextBox101.Text = String.Empty
                ' The third branch repeats the second branch's Part 1 and Part 2 values line for
                ' line. A change to one of these shared defaults must be made in both branches to
                ' keep the two groups of types the same.
                TextBox102.Text = String.Empty
                TextBox103.Text = $"Uniden Bearcat"
                TextBox104.Text = Main._RadioType.ToString
                TextBox105.Text = String.Empty
                TextBox106.Text = String.Empty
                ComboBox107.Text = "Off"
                ComboBox108.Text = "2"
                ComboBox109.Text = "100"
                ComboBox110.Text = "Auto"
                CheckBox111.Checked = False
                CheckBox112.Checked = False
                ComboBox113.Text = "14"
                ComboBox114Handy.Text = "10 Sec."
                ComboBox115Handy.Text = "High"
                ComboBox114Mobile.Text = "+ Polarity"
                ComboBox115Mobile.Text = "White"
                ComboBox116.Text = "8"
                CheckBox117.Checked = False
                CheckBox118.Checked = False
                CheckBox119.Checked = True

                ' Part 2
                ComboBox201_160.Text = "Auto"
                CheckBox202_160.Checked = False
                ComboBox203_160.Text = "2 Sec."
                ComboBox204_160.Text = "Off"
                ComboBox205_160.Text = "400 ms"
                CheckBox206_160.Checked = False

                ' Part 3
                ' Scan Banks No. 0-9 / Bank 1-10
                For i As Integer = 0 To 9 Step +1

                    ' This branch resets only BankName and Status for each scan bank. P25Phase2,
                    ' Sysid and WACN, which the previous branch sets to False and 0, keep their
                    ' existing values.
                    If i < DataGridViewScanBanks.Rows.Count Then
                        DataGridViewScanBanks.Rows(i).Cells("BankName").Value = "Bank " & (i + 1)
                        DataGridViewScanBanks.Rows(i).Cells("Status").Value = True
                    End If

                Next

                ' Part 4
                ' Custom Search Banks No. 0-9 / Bank 1-10
                For i As Integer = 0 To 9 Step +1

                    ' Part 4 uses the same ten inline ranges and per-row values as the previous
                    ' branch, so search banks are identical for both groups after a reset. Again
                    ' there is no count guard, so ten rows must exist.
                    DataGridViewSearchBanks.Rows(i).Cells("SearchName").Value = "Custom " & (i + 1)

                    Select Case i

                        Case 0
                            DataGridViewSearchBanks.Rows(i).Cells("LowerFrequency").Value = "25.0000"
                            DataGridViewSearchBanks.Rows(i).Cells("UpperFrequency").Value = "27.9999"

                        Case 1
                            DataGridViewSearchBanks.Rows(i).Cells("LowerFrequency").Value = "28.0000"
                            DataGridViewSearchBanks.Rows(i).Cells("UpperFrequency").Value = "29.6999"

                        Case 2
                            DataGridViewSearchBanks.Rows(i).Cells("LowerFrequency").Value = "29.7000"
                            DataGridViewSearchBanks.Rows(i).Cells("UpperFrequency").Value = "49.9999"

                        Case 3
                            DataGridViewSearchBanks.Rows(i).Cells("LowerFrequency").Value = "50.0000"
                            DataGridViewSearchBanks.Rows(i).Cells("UpperFrequency").Value = "53.9999"

                        Case 4
                            DataGridViewSearchBanks.Rows(i).Cells("LowerFrequency").Value = "137.0000"
                            DataGridViewSearchBanks.Rows(i).Cells("UpperFrequency").Value = "143.9999"

                        Case 5
                            DataGridViewSearchBanks.Rows(i).Cells("LowerFrequency").Value = "144.0000"
                            DataGridViewSearchBanks.Rows(i).Cells("UpperFrequency").Value = "147.9999"

                        Case 6
                            DataGridViewSearchBanks.Rows(i).Cells("LowerFrequency").Value = "406.0000"
                            DataGridViewSearchBanks.Rows(i).Cells("UpperFrequency").Value = "419.9999"

                        Case 7
                            DataGridViewSearchBanks.Rows(i).Cells("LowerFrequency").Value = "420.0000"
                            DataGridViewSearchBanks.Rows(i).Cells("UpperFrequency").Value = "449.9999"

                        Case 8
                            DataGridViewSearchBanks.Rows(i).Cells("LowerFrequency").Value = "450.0000"
                            DataGridViewSearchBanks.Rows(i).Cells("UpperFrequency").Value = "469.9999"

                        Case 9
                            DataGridViewSearchBanks.Rows(i).Cells("LowerFrequency").Value = "806.0000"
                            DataGridViewSearchBanks.Rows(i).Cells("UpperFrequency").Value = "960.0000"

                    End Select

                    DataGridViewSearchBanks.Rows(i).Cells("Step").Value = "Auto"
                    DataGridViewSearchBanks.Rows(i).Cells("Modulation").Value = "Auto"
                    DataGridViewSearchBanks.Rows(i).Cells("Att").Value = False
                    DataGridViewSearchBanks.Rows(i).Cells("Delay").Value = "2 Sec."
                    DataGridViewSearchBanks.Rows(i).Cells("Record").Value = False
                    DataGridViewSearchBanks.Rows(i).Cells("D_WAITING").Value = "400 ms"
                    DataGridViewSearchBanks.Rows(i).Cells("Status").Value = True

                Next

                ' Part 5
                ' Service Lists No. 0-13 / Range No. 1-10
                DataGridViewServiceList.Rows(0).Cells("Name").Value = "Emergency"
                ' Part 5 keeps the fourteen-row layout of the previous branch but uses a different
                ' set of list names. Rows 11 to 13 are again the empty "Custom" slots.
                DataGridViewServiceList.Rows(0).Cells("Bank1").Value = "Emergency"
                DataGridViewServiceList.Rows(0).Cells("Bank2").Value = "Not Assigned"
                DataGridViewServiceList.Rows(0).Cells("Bank3").Value = "Not Assigned"
                DataGridViewServiceList.Rows(0).Cells("Bank4").Value = "Not Assigned"
                DataGridViewServiceList.Rows(0).Cells("Bank5").Value = "Not Assigned"
                DataGridViewServiceList.Rows(0).Cells("Bank6").Value = "Not Assigned"
                DataGridViewServiceList.Rows(0).Cells("Bank7").Value = "Not Assigned"
                DataGridViewServiceList.Rows(0).Cells("Bank8").Value = "Not Assigned"
                DataGridViewServiceList.Rows(0).Cells("Bank9").Value = "Not Assigned"
                DataGridViewServiceList.Rows(0).Cells("Bank10").Value = "Not Assigned"
                DataGridViewServiceList.Rows(0).Cells("Status").Value = True

                DataGridViewServiceList.Rows(1).Cells("Name").Value = "Freenet"
                DataGridViewServiceList.Rows(1).Cells("Bank1").Value = "Freenet"
                DataGridViewServiceList.Rows(1).Cells("Bank2").Value = "Not Assigned"
                DataGridViewServiceList.Rows(1).Cells("Bank3").Value = "Not Assigned"
                DataGridViewServiceList.Rows(1).Cells("Bank4").Value = "Not Assigned"
                DataGridViewServiceList.Rows(1).Cells("Bank5").Value = "Not Assigned"
                DataGridViewServiceList.Rows(1).Cells("Bank6").Value = "Not Assigned"
                DataGridViewServiceList.Rows(1).Cells("Bank7").Value = "Not Assigned"
                DataGridViewServiceList.Rows(1).Cells("Bank8").Value = "Not Assigned"
                DataGridViewServiceList.Rows(1).Cells("Bank9").Value = "Not Assigned"
                DataGridViewServiceList.Rows(1).Cells("Bank10").Value = "Not Assigned"
                DataGridViewServiceList.Rows(1).Cells("Status").Value = True

                DataGridViewServiceList.Rows(2).Cells("Name").Value = "PMR/DMR 446/LPD"
                ' Bank1 to Bank3 hold the three entries named in the list title, in the same order
                ' as in the title.
                DataGridViewServiceList.Rows(2).Cells("Bank1").Value = "PMR"
                DataGridViewServiceList.Rows(2).Cells("Bank2").Value = "DMR 446"
                DataGridViewServiceList.Rows(2).Cells("Bank3").Value = "LPD"
                DataGridViewServiceList.Rows(2).Cells("Bank4").Value = "Not Assigned"
                DataGridViewServiceList.Rows(2).Cells("Bank5").Value = "Not Assigned"
                DataGridViewServiceList.Rows(2).Cells("Bank6").Value = "Not Assigned"
                DataGridViewServiceList.Rows(2).Cells("Bank7").Value = "Not Assigned"
                DataGridViewServiceList.Rows(2).Cells("Bank8").Value = "Not Assigned"
                DataGridViewServiceList.Rows(2).Cells("Bank9").Value = "Not Assigned"
                DataGridViewServiceList.Rows(2).Cells("Bank10").Value = "Not Assigned"
                DataGridViewServiceList.Rows(2).Cells("Status").Value = True

                DataGridViewServiceList.Rows(3).Cells("Name").Value = "dPMR"
                DataGridViewServiceList.Rows(3).Cells("Bank1").Value = "dPMR"
                DataGridViewServiceList.Rows(3).Cells("Bank2").Value = "Not Assigned"
                DataGridViewServiceList.Rows(3).Cells("Bank3").Value = "Not Assigned"
                DataGridViewServiceList.Rows(3).Cells("Bank4").Value = "Not Assigned"
                DataGridViewServiceList.Rows(3).Cells("Bank5").Value = "Not Assigned"
                DataGridViewServiceList.Rows(3).Cells("Bank6").Value = "Not Assigned"
                DataGridViewServiceList.Rows(3).Cells("Bank7").Value = "Not Assigned"
                DataGridViewServiceList.Rows(3).Cells("Bank8").Value = "Not Assigned"
                DataGridViewServiceList.Rows(3).Cells("Bank9").Value = "Not Assigned"
                DataGridViewServiceList.Rows(3).Cells("Bank10").Value = "Not Assigned"
                DataGridViewServiceList.Rows(3).Cells("Status").Value = True

                DataGridViewServiceList.Rows(4).Cells("Name").Value = "Marine"
                DataGridViewServiceList.Rows(4).Cells("Bank1").Value = "Marine EU"
                DataGridViewServiceList.Rows(4).Cells("Bank2").Value = "Marine UK"
                DataGridViewServiceList.Rows(4).Cells("Bank3").Value = "Not Assigned"
                DataGridViewServiceList.Rows(4).Cells("Bank4").Value = "Not Assigned"
                DataGridViewServiceList.Rows(4).Cells("Bank5").Value = "Not Assigned"
                DataGridViewServiceList.Rows(4).Cells("Bank6").Value = "Not Assigned"
                DataGridViewServiceList.Rows(4).Cells("Bank7").Value = "Not Assigned"
                DataGridViewServiceList.Rows(4).Cells("Bank8").Value = "Not Assigned"
                DataGridViewServiceList.Rows(4).Cells("Bank9").Value = "Not Assigned"
                DataGridViewServiceList.Rows(4).Cells("Bank10").Value = "Not Assigned"
                DataGridViewServiceList.Rows(4).Cells("Status").Value = True

                DataGridViewServiceList.Rows(5).Cells("Name").Value = "Air Band"
                ' Unlike the Air Band row of the previous branch, this one has a second entry in
                ' Bank2.
                DataGridViewServiceList.Rows(5).Cells("Bank1").Value = "Air Band 8.33k"
                DataGridViewServiceList.Rows(5).Cells("Bank2").Value = "Air Band 25k"
                DataGridViewServiceList.Rows(5).Cells("Bank3").Value = "Not Assigned"
                DataGridViewServiceList.Rows(5).Cells("Bank4").Value = "Not Assigned"
                DataGridViewServiceList.Rows(5).Cells("Bank5").Value = "Not Assigned"
                DataGridViewServiceList.Rows(5).Cells("Bank6").Value = "Not Assigned"
                DataGridViewServiceList.Rows(5).Cells("Bank7").Value = "Not Assigned"
                DataGridViewServiceList.Rows(5).Cells("Bank8").Value = "Not Assigned"
                DataGridViewServiceList.Rows(5).Cells("Bank9").Value = "Not Assigned"
                DataGridViewServiceList.Rows(5).Cells("Bank10").Value = "Not Assigned"
                DataGridViewServiceList.Rows(5).Cells("Status").Value = True

                DataGridViewServiceList.Rows(6).Cells("Name").Value = "Military Air"
                DataGridViewServiceList.Rows(6).Cells("Bank1").Value = "Military Air"
                DataGridViewServiceList.Rows(6).Cells("Bank2").Value = "Not Assigned"
                DataGridViewServiceList.Rows(6).Cells("Bank3").Value = "Not Assigned"
                DataGridViewServiceList.Rows(6).Cells("Bank4").Value = "Not Assigned"
                DataGridViewServiceList.Rows(6).Cells("Bank5").Value = "Not Assigned"
                DataGridViewServiceList.Rows(6).Cells("Bank6").Value = "Not Assigned"
                DataGridViewServiceList.Rows(6).Cells("Bank7").Value = "Not Assigned"
                DataGridViewServiceList.Rows(6).Cells("Bank8").Value = "Not Assigned"
                DataGridViewServiceList.Rows(6).Cells("Bank9").Value = "Not Assigned"
                DataGridViewServiceList.Rows(6).Cells("Bank10").Value = "Not Assigned"
                DataGridViewServiceList.Rows(6).Cells("Status").Value = True

                DataGridViewServiceList.Rows(7).Cells("Name").Value = "CB Radio"
                DataGridViewServiceList.Rows(7).Cells("Bank1").Value = "CB Radio AM"
                DataGridViewServiceList.Rows(7).Cells("Bank2").Value = "CB Radio FM"
                DataGridViewServiceList.Rows(7).Cells("Bank3").Value = "CB Radio UK"
                DataGridViewServiceList.Rows(7).Cells("Bank4").Value = "CB Radio Poland"
                DataGridViewServiceList.Rows(7).Cells("Bank5").Value = "Not Assigned"
                DataGridViewServiceList.Rows(7).Cells("Bank6").Value = "Not Assigned"
                DataGridViewServiceList.Rows(7).Cells("Bank7").Value = "Not Assigned"
                DataGridViewServiceList.Rows(7).Cells("Bank8").Value = "Not Assigned"
                DataGridViewServiceList.Rows(7).Cells("Bank9").Value = "Not Assigned"
                DataGridViewServiceList.Rows(7).Cells("Bank10").Value = "Not Assigned"
                DataGridViewServiceList.Rows(7).Cells("Status").Value = True

                DataGridViewServiceList.Rows(8).Cells("Name").Value = "Ham Radio"
                DataGridViewServiceList.Rows(8).Cells("Bank1").Value = "Ham Radio 10m"
                DataGridViewServiceList.Rows(8).Cells("Bank2").Value = "Ham Radio 6m"
                DataGridViewServiceList.Rows(8).Cells("Bank3").Value = "Ham Radio 4m"
                DataGridViewServiceList.Rows(8).Cells("Bank4").Value = "Ham Radio 2m"
                DataGridViewServiceList.Rows(8).Cells("Bank5").Value = "Ham Radio 70cm"

                ' This nested Select is the only place in the branch where the two types differ.
                ' The first type on the Case line leaves Bank6 of the Ham Radio row as "Not
                ' Assigned", and the second fills it with the 23cm entry, giving five or six used
                ' slots. Both types of the outer Case are covered, so Bank6 is always written.
                Select Case Main._RadioType

                    Case Main.RadioType.UBCD160DN
                        DataGridViewServiceList.Rows(8).Cells("Bank6").Value = "Not Assigned"

                    Case Main.RadioType.UBCD260DN
                        DataGridViewServiceList.Rows(8).Cells("Bank6").Value = "Ham Radio 23cm"

                End Select

                ' Bank7 to Bank10 are written after the nested Select, so the end of this row is
                ' the same whichever case ran.
                DataGridViewServiceList.Rows(8).Cells("Bank7").Value = "Not Assigned"
                DataGridViewServiceList.Rows(8).Cells("Bank8").Value = "Not Assigned"
                DataGridViewServiceList.Rows(8).Cells("Bank9").Value = "Not Assigned"
                DataGridViewServiceList.Rows(8).Cells("Bank10").Value = "Not Assigned"
                DataGridViewServiceList.Rows(8).Cells("Status").Value = True

                DataGridViewServiceList.Rows(9).Cells("Name").Value = "Mosque UK"
                DataGridViewServiceList.Rows(9).Cells("Bank1").Value = "Mosque UK"
                DataGridViewServiceList.Rows(9).Cells("Bank2").Value = "Not Assigned"
                DataGridViewServiceList.Rows(9).Cells("Bank3").Value = "Not Assigned"
                DataGridViewServiceList.Rows(9).Cells("Bank4").Value = "Not Assigned"
                DataGridViewServiceList.Rows(9).Cells("Bank5").Value = "Not Assigned"
                DataGridViewServiceList.Rows(9).Cells("Bank6").Value = "Not Assigned"
                DataGridViewServiceList.Rows(9).Cells("Bank7").Value = "Not Assigned"
                DataGridViewServiceList.Rows(9).Cells("Bank8").Value = "Not Assigned"
                DataGridViewServiceList.Rows(9).Cells("Bank9").Value = "Not Assigned"
                DataGridViewServiceList.Rows(9).Cells("Bank10").Value = "Not Assigned"
                DataGridViewServiceList.Rows(9).Cells("Status").Value = True

                DataGridViewServiceList.Rows(10).Cells("Name").Value = "Church Radio NL"
                DataGridViewServiceList.Rows(10).Cells("Bank1").Value = "Church Radio NL"
                DataGridViewServiceList.Rows(10).Cells("Bank2").Value = "Not Assigned"
                DataGridViewServiceList.Rows(10).Cells("Bank3").Value = "Not Assigned"
                DataGridViewServiceList.Rows(10).Cells("Bank4").Value = "Not Assigned"
                DataGridViewServiceList.Rows(10).Cells("Bank5").Value = "Not Assigned"
                DataGridViewServiceList.Rows(10).Cells("Bank6").Value = "Not Assigned"
                DataGridViewServiceList.Rows(10).Cells("Bank7").Value = "Not Assigned"
                DataGridViewServiceList.Rows(10).Cells("Bank8").Value = "Not Assigned"
                DataGridViewServiceList.Rows(10).Cells("Bank9").Value = "Not Assigned"
                DataGridViewServiceList.Rows(10).Cells("Bank10").Value = "Not Assigned"
                DataGridViewServiceList.Rows(10).Cells("Status").Value = True

                DataGridViewServiceList.Rows(11).Cells("Name").Value = "Custom 1"
                DataGridViewServiceList.Rows(11).Cells("Bank1").Value = "Not Assigned"
                DataGridViewServiceList.Rows(11).Cells("Bank2").Value = "Not Assigned"
                DataGridViewServiceList.Rows(11).Cells("Bank3").Value = "Not Assigned"
                DataGridViewServiceList.Rows(11).Cells("Bank4").Value = "Not Assigned"
                DataGridViewServiceList.Rows(11).Cells("Bank5").Value = "Not Assigned"
                DataGridViewServiceList.Rows(11).Cells("Bank6").Value = "Not Assigned"
                DataGridViewServiceList.Rows(11).Cells("Bank7").Value = "Not Assigned"
                DataGridViewServiceList.Rows(11).Cells("Bank8").Value = "Not Assigned"
                DataGridViewServiceList.Rows(11).Cells("Bank9").Value = "Not Assigned"
                DataGridViewServiceList.Rows(11).Cells("Bank10").Value = "Not Assigned"
                DataGridViewServiceList.Rows(11).Cells("Status").Value = True

                DataGridViewServiceList.Rows(12).Cells("Name").Value = "Custom 2"
                DataGridViewServiceList.Rows(12).Cells("Bank1").Value = "Not Assigned"
                DataGridViewServiceList.Rows(12).Cells("Bank2").Value = "Not Assigned"
                DataGridViewServiceList.Rows(12).Cells("Bank3").Value = "Not Assigned"
                DataGridViewServiceList.Rows(12).Cells("Bank4").Value = "Not Assigned"
                DataGridViewServiceList.Rows(12).Cells("Bank5").Value = "Not Assigned"
                DataGridViewServiceList.Rows(12).Cells("Bank6").Value = "Not Assigned"
                DataGridViewServiceList.Rows(12).Cells("Bank7").Value = "Not Assigned"
                DataGridViewServiceList.Rows(12).Cells("Bank8").Value = "Not Assigned"
                DataGridViewServiceList.Rows(12).Cells("Bank9").Value = "Not Assigned"
                DataGridViewServiceList.Rows(12).Cells("Bank10").Value = "Not Assigned"
                DataGridViewServiceList.Rows(12).Cells("Status").Value = True

                DataGridViewServiceList.Rows(13).Cells("Name").Value = "Custom 3"
                DataGridViewServiceList.Rows(13).Cells("Bank1").Value = "Not Assigned"
                DataGridViewServiceList.Rows(13).Cells("Bank2").Value = "Not Assigned"
                DataGridViewServiceList.Rows(13).Cells("Bank3").Value = "Not Assigned"
                DataGridViewServiceList.Rows(13).Cells("Bank4").Value = "Not Assigned"
                DataGridViewServiceList.Rows(13).Cells("Bank5").Value = "Not Assigned"
                DataGridViewServiceList.Rows(13).Cells("Bank6").Value = "Not Assigned"
                DataGridViewServiceList.Rows(13).Cells("Bank7").Value = "Not Assigned"
                DataGridViewServiceList.Rows(13).Cells("Bank8").Value = "Not Assigned"
                DataGridViewServiceList.Rows(13).Cells("Bank9").Value = "Not Assigned"
                DataGridViewServiceList.Rows(13).Cells("Bank10").Value = "Not Assigned"
                DataGridViewServiceList.Rows(13).Cells("Status").Value = True

                ' Part 6
                DataGridViewSearchKeys.Rows(0).Cells("SearchRange").Value = "Custom Search"
                ' Part 6 writes the same three SearchRange labels as the previous branch and
                ' touches no other column.
                DataGridViewSearchKeys.Rows(1).Cells("SearchRange").Value = "Service List 1"
                DataGridViewSearchKeys.Rows(2).Cells("SearchRange").Value = "Band Scope"

                ' Part 7
                For i As Integer = 0 To DataGridViewServiceSearch.Rows.Count - 1 Step +1

                    ' The service-search rows get the same values as in the previous branch, and
                    ' the loop again follows Rows.Count, so an empty grid causes no error.
                    DataGridViewServiceSearch.Rows(i).Cells("Delay").Value = "2 Sec."
                    DataGridViewServiceSearch.Rows(i).Cells("Att").Value = False
                    DataGridViewServiceSearch.Rows(i).Cells("Record").Value = False
                    DataGridViewServiceSearch.Rows(i).Cells("D_WAITING").Value = "400 ms"

                Next

                ' Part 8
                CheckBox601.Checked = True
                CheckBox602.Checked = False
                CheckBox603.Checked = False
                CheckBox604.Checked = False
                CheckBox605.Checked = False

                ' Part 9
                ' Custom Frequency Bands No. 0-9 / Band No. 1-10
                For i As Integer = 0 To 9 Step +1

                    ' As in the previous branch, the custom bands are zeroed and disabled in
                    ' place, ten rows by index.
                    DataGridViewCustomBands.Rows(i).Cells("LowerFrequency").Value = "0.0000"
                    DataGridViewCustomBands.Rows(i).Cells("UpperFrequency").Value = "0.0000"
                    DataGridViewCustomBands.Rows(i).Cells("Status").Value = False

                Next

                ' Part 10
                ComboBox702.Text = "2 Sec."
                CheckBox701.Checked = False
                CheckBox703.Checked = False
                CheckBox704.Checked = False

                ' Part 11
                ' SAME No. 0-4 / Group No. 1-5
                For i As Integer = 0 To 4 Step +1

                    ' The SAME group names and FIPS placeholders match the previous branch
                    ' exactly; five rows are required.
                    DataGridViewFIPS.Rows(i).Cells("SAMEGroupName").Value = "SAME " & (i + 1)
                    DataGridViewFIPS.Rows(i).Cells("FIPS1").Value = "------"
                    DataGridViewFIPS.Rows(i).Cells("FIPS2").Value = "------"
                    DataGridViewFIPS.Rows(i).Cells("FIPS3").Value = "------"
                    DataGridViewFIPS.Rows(i).Cells("FIPS4").Value = "------"
                    DataGridViewFIPS.Rows(i).Cells("FIPS5").Value = "------"
                    DataGridViewFIPS.Rows(i).Cells("FIPS6").Value = "------"
                    DataGridViewFIPS.Rows(i).Cells("FIPS7").Value = "------"
                    DataGridViewFIPS.Rows(i).Cells("FIPS8").Value = "------"

                Next

                ' Part 12
                ' Tone-Out No. 0-9 / Tone-Outs 1-10
                For i As Integer = 0 To 9 Step +1

                    ' The tone-out values match the previous branch: names come from i + 1, and
                    ' frequencies step by one from "137.0000" at row 0 to "146.0000" at row 9.
                    DataGridViewFTO.Rows(i).Cells("ToneOutName").Value = "Tone-Out " & (i + 1)

                    Select Case i

                        Case 0
                            DataGridViewFTO.Rows(i).Cells("Frequency").Value = "137.0000"

                        Case 1
                            DataGridViewFTO.Rows(i).Cells("Frequency").Value = "138.0000"

                        Case 2
                            DataGridViewFTO.Rows(i).Cells("Frequency").Value = "139.0000"

                        Case 3
                            DataGridViewFTO.Rows(i).Cells("Frequency").Value = "140.0000"

                        Case 4
                            DataGridViewFTO.Rows(i).Cells("Frequency").Value = "141.0000"

                        Case 5
                            DataGridViewFTO.Rows(i).Cells("Frequency").Value = "142.0000"

                        Case 6
                            DataGridViewFTO.Rows(i).Cells("Frequency").Value = "143.0000"

                        Case 7
                            DataGridViewFTO.Rows(i).Cells("Frequency").Value = "144.0000"

                        Case 8
                            DataGridViewFTO.Rows(i).Cells("Frequency").Value = "145.0000"

                        Case 9
                            DataGridViewFTO.Rows(i).Cells("Frequency").Value = "146.0000"

                    End Select

                    DataGridViewFTO.Rows(i).Cells("Modulation").Value = "FM"
                    DataGridViewFTO.Rows(i).Cells("Att").Value = False
                    DataGridViewFTO.Rows(i).Cells("Delay").Value = "2 Sec."
                    DataGridViewFTO.Rows(i).Cells("ALT").Value = "Off|Auto"
                    DataGridViewFTO.Rows(i).Cells("ToneAFrequency").Value = "0.0"
                    DataGridViewFTO.Rows(i).Cells("ToneBFrequency").Value = "0.0"
                    DataGridViewFTO.Rows(i).Cells("Record").Value = False
                    DataGridViewFTO.Rows(i).Cells("ALT_COLOR").Value = "White|Off"

                Next

                ' Part 13
                DataGridViewLockout.Rows.Clear()

                ' Part 14
                ResetDefaultBandGrid()

                ' Part 15
                TextBox1102.Text = "850.0000"
                ' Part 15 and the clearing of the lockout and IFX grids follow the same order as
                ' in the previous branch, with ResetDefaultBandGrid called between the lockout
                ' clear and these controls.
                ComboBox1103.Text = "12.5K"
                ComboBox1104.Text = "2"
                CheckBox1105.Checked = False

                ' Part 16
                DataGridViewIFX.Rows.Clear()

        End Select

    End Sub

#End Region

#End Region

End Class
