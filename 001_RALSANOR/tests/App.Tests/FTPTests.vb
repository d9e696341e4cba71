''' <summary>
''' The scanner's profile files over FTP (FrmFTP_C), against Debian's pyftpdlib serving a folder on
''' loopback in place of the scanner's FTP server.
''' </summary>
<Collection("Main")>
Public Class FTPTests

    <Fact>
    Public Sub ProfileWrittenToTheScannerReadsBackAndAMissingFileIsNoError()
        ' The program's forms follow the main window's dark mode.
        If Main.dmMain Is Nothing Then Main.dmMain = New FrmMain
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "AppTests", Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(Folder)
        Dim Server As Process = Process.Start(New ProcessStartInfo("/usr/bin/python3", $"-m pyftpdlib -i 127.0.0.1 -p 0 -d ""{Folder}"" -w -u scanner -P secret") With {.UseShellExecute = False, .RedirectStandardError = True})
        Try
            ' The server names the port it took once it listens.
            Dim Started As String
            Do
                Started = Server.StandardError.ReadLine()
            Loop Until Started.Contains("starting FTP server on")
            Dim Port As String = Started.Substring(Started.IndexOf("server on ") + 10).Split(":"c, ","c)(1)
            Using Frm As New FrmFTP_C With {.Tag = "FTP Write Profile To The Scanner"}
                Frm.Show()
                Frm.TextBox1.Text = "127.0.0.1:" & Port
                Frm.TextBox2.Text = "scanner"
                Frm.TextBox3.Text = "secret"
                Frm.Button1.PerformClick()

                Dim FTPError As String = String.Empty
                Assert.False(Frm.FileExists("/discvery.cfg", FTPError))
                Assert.Equal(String.Empty, FTPError)
                Frm.WriteFiles("/profile.cfg", "Backlight=10" & vbCrLf, FTPError)
                Assert.Equal(String.Empty, FTPError)
                Assert.True(Frm.FileExists("/profile.cfg", FTPError))
                Assert.Equal("Backlight=10" & vbCrLf, Frm.ReadFile("/profile.cfg", FTPError))
                Assert.Equal("Backlight=10" & vbCrLf, File.ReadAllText(Path.Combine(Folder, "profile.cfg")))
            End Using
            ' A wrong password is reported, not thrown.
            Using Frm As New FrmFTP_C
                Frm.Show()
                Frm.TextBox3.Text = "wrong"
                Frm.Button1.PerformClick()
                Dim FTPError As String = String.Empty
                Frm.ReadFile("/profile.cfg", FTPError)
                Assert.NotEqual(String.Empty, FTPError)
            End Using
        Finally
            Server.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub AnEmptyAddressIsAskedForAndTheDialogStaysOpen()
        If Main.dmMain Is Nothing Then Main.dmMain = New FrmMain
        Using Frm As New FrmFTP_C, Answerer As New Timer With {.Interval = 200}, Clicker As New Timer With {.Interval = 300}
            Dim Asked As Boolean
            ' The user clicks OK with the address emptied, answers the message, then enters an address.
            AddHandler Answerer.Tick, Sub()
                                          For Each Box As MyMessageBoxForm In Application.OpenForms.OfType(Of MyMessageBoxForm).ToList
                                              Asked = True
                                              Box.DialogResult = DialogResult.OK
                                          Next
                                      End Sub
            ' One click at a time: the message box's own loop goes on running the timers.
            AddHandler Clicker.Tick, Sub()
                                         If Not Frm.Visible Then Return
                                         Clicker.Stop()
                                         Frm.TextBox1.Text = If(Asked, "127.0.0.1", String.Empty)
                                         Frm.Button1.PerformClick()
                                         Clicker.Start()
                                     End Sub
            Answerer.Start()
            Clicker.Start()
            Assert.Equal(DialogResult.OK, Frm.ShowDialog())
            Assert.True(Asked)
        End Using
    End Sub

End Class
