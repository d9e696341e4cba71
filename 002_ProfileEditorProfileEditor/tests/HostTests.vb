Imports System.Runtime.InteropServices
Imports System.Text

Public Class HostTests

    ''' <summary>
    ''' The host answers an FTP read with WM_COPYDATA: "from,name,to", bytes 1 2 3 4, then the
    ''' serialized text.
    ''' </summary>
    <Fact>
    Public Sub FtpReadReplyFromTheHostReplacesTheProfile()
        Using e As New Editor()
            Dim Text As String = "START PROFILETargetModel" & vbTab & "BCDx36HP" & vbCrLf & "OwnerInfo" & vbTab & "From FTP" & vbCrLf & "END PROFILE"
            Dim Data As Byte() = Main.CombineBytes(Main.CombineBytes(Encoding.GetEncoding(28591).GetBytes(",Profile Editor FTP Read Sendback,"), {1, 2, 3, 4}), Main.BinarySerialize(Text))
            Dim Buffer As IntPtr = Marshal.AllocHGlobal(Data.Length)
            Marshal.Copy(Data, 0, Buffer, Data.Length)
            Dim Cds As New Native.COPYDATASTRUCT With {.cbData = Data.Length, .lpData = Buffer}
            Dim CdsPtr As IntPtr = Marshal.AllocHGlobal(Marshal.SizeOf(Cds))
            Marshal.StructureToPtr(Cds, CdsPtr, False)
            Editor.Answer(Of MyMessageBoxForm)(Sub(m) m.AcceptButton.PerformClick())
            e.Run("WndProc", Message.Create(e.Form.Handle, &H4A, IntPtr.Zero, CdsPtr))
            Marshal.FreeHGlobal(CdsPtr)
            Marshal.FreeHGlobal(Buffer)
            Assert.Equal("From FTP", e.Form.Owners1_TextBox.Text)
            Assert.Contains("From FTP", File.ReadAllText(e.Folder & "Start\profile.cfg"))
        End Using
    End Sub

End Class
