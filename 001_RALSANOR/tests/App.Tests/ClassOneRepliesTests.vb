''' <summary>
''' The poll replies of a class-1 scanner (BC785D): the channel, frequency and squelch they carry
''' reach the History grid, as the Test tab's Run Scanner Test Data replays them; a RIF reply
''' whose channel or frequency is not digits, an ERR in its place or none is passed over, and its
''' poll's open squelch counts no hit on the channel heard before and writes no Current Channel.txt.
''' </summary>
<Collection("Main")>
Public Class ClassOneRepliesTests

    <Fact>
    Public Sub ReplayedClassOnePollsFillTheHistoryGridWithTheChannelAndFrequency()
        DatabaseDTests.StartMain("NONE", Main.RadioType.BC785D)
        General.HistoryList.Clear()
        Dim Poll = Function(Rif As String, Sq As String) "START" & vbCrLf & "IDN BC785D Version 1.00" & vbCrLf & Rif & vbCrLf & "MD 02" & vbCrLf & Sq & vbCrLf & "SG 4" & vbCrLf & "LCD [SCAN            ][                ]" & vbCrLf
        File.WriteAllText(Main.ProgramDataFilesPath & "Test1 Scanner Data.txt", Poll("RIF C002 F01544300", "SQ 1") & Poll("RIF C002 F01544300", "SQ 0") & Poll("ERR", "SQ 1") & Poll("RIF C002 F01544300", "SQ 0") & Poll(String.Empty, "SQ 1") & Poll("RIF  F01544300", "SQ 1") & Poll("RIF CXYZ FABCD1234", "SQ 1") & Poll("RIF C005 F04601250", "SQ 1") & Poll("RIF C005 F04601250", "SQ 0"))
        Dim Run As CheckBox = CType(Main.fMain.Controls.Find("Test_CheckBox6", True)(0), CheckBox)
        Dim Current As String = Main.ProgramDataFilesPath & "Current Channel.txt", Written As New List(Of String)
        Main.WriteChannelInfo = True
        Try
            Run.Checked = True
            Dim Until As Date = Now.AddSeconds(10)
            Do While General.HistoryList.Count < 2 AndAlso Now < Until
                Application.DoEvents()
                ' Each poll that writes the file is seen before the next comes, 200 ms later.
                If File.Exists(Current) Then Written.Add(File.ReadAllLines(Current)(3)) : File.Delete(Current)
                Threading.Thread.Sleep(20)
            Loop
            Run.Checked = False
            Assert.Equal({"Frequency / TGID: 0154.4300", "Frequency / TGID: 0460.1250"}, Written)
            Assert.Equal({"005 0460.1250 4 1", "002 0154.4300 4 1"}, General.HistoryList.Select(Function(r) r.Channel & " " & r.Frequency & " " & r.Rssi & " " & r.Hits).ToArray)
        Finally
            Main.WriteChannelInfo = False
            DatabaseDTests.EndMain()
            General.HistoryList.Clear()
        End Try
    End Sub

End Class
