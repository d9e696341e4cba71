''' <summary>
''' The class-1 database editor: its file round trip with a row deleted, and a download and upload
''' through its transfer dialog against the scanner stand-in.
''' </summary>
<Collection("Main")>
Public Class DatabaseATests

    ''' <summary>Starts the scanner stand-in for the model on a free loopback port and waits until it listens.</summary>
    Friend Shared Function StartStandIn(Model As String, ByRef Port As Integer) As Process
        Dim Root As String = Path.GetFullPath(Path.Combine(Path.GetDirectoryName(GetType(DatabaseATests).Assembly.Location), "..", "..", "..", "..", "..", ".."))
        Dim StandIn As Process = Process.Start(New ProcessStartInfo("python3", "stubs/scanner/scanner_standin.py --model " & Model & " --address 127.0.0.1 --port 0") With {
            .WorkingDirectory = Root, .UseShellExecute = False, .RedirectStandardOutput = True})
        ' It names the port it took once it listens.
        Port = CInt(StandIn.StandardOutput.ReadLine().Split(":"c).Last)
        Return StandIn
    End Function

    ''' <summary>
    ''' Opens the link to the stand-in as the main window opens it; the program keeps its network
    ''' link for the network models only.
    ''' </summary>
    Friend Shared Sub OpenLink(Port As Integer)
        Main.CommPort = "URL"
        Main.URLDataUDPScannerPort = Port
        Main.SerialPort1 = New MySerialPort With {.PortName = "URL", .Encoding = System.Text.Encoding.GetEncoding(28591), .ReadTimeout = 500, .WriteTimeout = 500}
        Main.SerialPort1.Open()
    End Sub

    <Fact>
    Public Sub EditedChannelsAreThereAfterSaveAndReopen()
        DatabaseDTests.StartMain("NONE", Main.RadioType.BC785D)
        Try
            Main.gsDBFile = DatabaseDTests.TempFile("BC785D.xml")
            Main.DynDB_A.CreateDBFile()
            CType(Main.DynDB_A.Parent.Parent, TabControl).SelectedTab = CType(Main.DynDB_A.Parent, TabPage)
            Dim Table As System.Data.DataTable = Main.GDVChannels_A.Table
            TypeInCell(1, "Frequency", "154.43")
            TypeInCell(1, "Text Tag", "Fire Main")
            TypeInCell(2, "Frequency", "460.025")
            TypeInCell(2, "Text Tag", "Ops")
            Main.DynDB_A.DataGrid11.CurrentCell = New DataGridCell(3, 1)
            Assert.Equal(154.43D, CDec(Table.Rows(0)("Frequency")))
            ' Delete Selected Rows clears the selected channel to the empty one.
            Main.DynDB_A.DataGrid11.Select(1)
            Main.DynDB_A.Button43.PerformClick()
            Assert.Equal(0D, CDec(Table.Rows(1)("Frequency")))
            Main.DynDB_A.SaveDBFile()

            Table.Rows(0)("Text Tag") = "Not saved"
            Main.DynDB_A.OpenDBFile(True)
            Table = Main.GDVChannels_A.Table
            Assert.Equal(154.43D, CDec(Table.Rows(0)("Frequency")))
            Assert.Equal("Fire Main", Table.Rows(0)("Text Tag"))
            Assert.Equal(String.Empty, Table.Rows(1)("Text Tag"))
            Assert.True(Main.DBOpen)
        Finally
            DatabaseDTests.EndMain()
        End Try
    End Sub

    ''' <summary>Moves the channel grid to a cell of the first bank and types Text there, as a click and keys do.</summary>
    Private Shared Sub TypeInCell(Channel As Integer, Column As String, Text As String)
        Dim Grid As MyDataGrid_A = Main.DynDB_A.DataGrid11
        Dim Style As DataGridTextBoxColumn = CType(Grid.TableStyles(0).GridColumnStyles(Column), DataGridTextBoxColumn)
        Grid.CurrentCell = New DataGridCell(Channel - 1, Grid.TableStyles(0).GridColumnStyles.IndexOf(Style))
        Assert.Equal(Channel - 1, Grid.CurrentCell.RowNumber)
        Style.TextBox.Text = Text
    End Sub

    <Fact>
    Public Sub AnEditedChannelUploadedThenDownloadedComesBackChanged()
        Dim Port As Integer
        Dim StandIn As Process = StartStandIn("BC785D", Port)
        Try
            DatabaseDTests.StartMain("NONE", Main.RadioType.BC785D)
            OpenLink(Port)
            Main.gsDBFile = DatabaseDTests.TempFile("BC785D.xml")
            Main.DynDB_A.CreateDBFile()
            CType(Main.DynDB_A.Parent.Parent, TabControl).SelectedTab = CType(Main.DynDB_A.Parent, TabPage)
            Dim Row As System.Data.DataRow = Main.GDVChannels_A.Table.Rows(1)
            Row("Frequency") = 119.1D
            Row("Text Tag") = "Tower"
            Row("Mode") = "AM"
            Row("LO") = False
            Row("Att") = True
            Row("Delay") = "4"

            Transfer(Main.DynDB_A.Button33)
            Row("Text Tag") = "Changed here"
            Row("Frequency") = 0D
            Transfer(Main.DynDB_A.Button32)

            Assert.Equal(119.1D, CDec(Row("Frequency")))
            Assert.Equal("Tower", Row("Text Tag"))
            Assert.Equal("AM", Row("Mode"))
            Assert.False(CBool(Row("LO")))
            Assert.True(CBool(Row("Att")))
            Assert.Equal("4", Row("Delay"))
        Finally
            DatabaseDTests.EndMain()
            StandIn.Kill()
        End Try
    End Sub

    ''' <summary>
    ''' Clicks the editor's Upload or Download button and answers its dialogs as a user does:
    ''' channels 1 to 3 only, then Close once the transfer is complete.
    ''' </summary>
    Private Shared Sub Transfer(Button As Button)
        ' The poll that the last transfer restarted waits: the dialogs are answered at once, and a
        ' poll's late reply would be read as the transfer's.
        CType(GetType(FrmMain).GetProperty("TimerPoll", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Main.fMain), Timer).Stop()
        Dim Answered As Boolean = False
        Using Answer As New Timer With {.Interval = 100}
            AddHandler Answer.Tick,
                Sub()
                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                        Dim Import As FrmImport_A = TryCast(f, FrmImport_A)
                        If Import IsNot Nothing AndAlso Import.Visible Then
                            Import.CheckBox1.Checked = True
                            For Each Other As CheckBox In {Import.CheckBox2, Import.CheckBox3, Import.CheckBox4, Import.CheckBox5}
                                Other.Checked = False
                            Next
                            Import.TextBox1.Text = "1"
                            Import.TextBox2.Text = "3"
                            Import.Button2.PerformClick()
                            Answered = True
                        End If
                        Dim Dialog As FrmDLUL_A = TryCast(f, FrmDLUL_A)
                        ' Without a window manager Mono raises no Activated, which starts the transfer.
                        If Dialog IsNot Nothing AndAlso Answered AndAlso Dialog.Text = String.Empty Then GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Dialog, {EventArgs.Empty})
                        If Dialog IsNot Nothing AndAlso Dialog.Button2.Visible AndAlso Dialog.Label3.Text.EndsWith("Complete") Then Dialog.Button2.PerformClick()
                    Next
                End Sub
            Answer.Start()
            Button.PerformClick()
        End Using
    End Sub

End Class
