Option Compare Text

Imports System.IO
Imports System.Net

''' <summary>
''' Connects to the FTP server in a Sentinel-family scanner to read and write its profile files.
''' The dialog asks for the scanner's address and login (its Tag is the title); after OK the
''' caller uses FileExists, ReadFile and WriteFiles, each of which reports a failure through its
''' FTPError argument instead of throwing. The address and login are kept for the next time.
''' </summary>
Public Class FrmFTP_C

    Private Shared _Address As String = String.Empty
    Private Shared _User As String = "anonymous"
    Private Shared _Password As String = String.Empty

    Private Sub FrmFTP_C_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        Label4.Text = CStr(Tag)
        ' The scanner that is reached over the network serves FTP on the same address.
        If _Address = String.Empty AndAlso URLDataList.Count > 0 Then _Address = URLDataList(0).ToString
        TextBox1.Text = _Address
        TextBox2.Text = _User
        TextBox3.Text = _Password
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        If TextBox1.Text.Trim = String.Empty Then
            Message(Me, "Enter The Scanner's IP Address", False)
            Exit Sub
        End If
        _Address = TextBox1.Text.Trim
        _User = TextBox2.Text.Trim
        _Password = TextBox3.Text
        ' OK is given only once the entries are checked: a modal dialog closes as soon as it has one.
        DialogResult = DialogResult.OK
    End Sub

    Private Function Request(Path As String, Method As String) As FtpWebRequest
        Dim Host As String = _Address
        ' An IPv6 address goes in brackets in a URI; one colon is an address with its port.
        If Host.Count(Function(c) c = ":"c) > 1 AndAlso Not Host.StartsWith("[") Then Host = "[" & Host & "]"
        Dim R As FtpWebRequest = CType(WebRequest.Create("ftp://" & Host & Path), FtpWebRequest)
        R.Method = Method
        R.Credentials = New NetworkCredential(If(_User = String.Empty, "anonymous", _User), _Password)
        R.UseBinary = True
        R.UsePassive = True
        R.KeepAlive = False
        R.Timeout = 15000
        Return R
    End Function

    Public Function FileExists(Path As String, ByRef FTPError As String) As Boolean
        Dim Slash As Integer = Path.LastIndexOf("/"c)
        Dim Folder As String = Path.Substring(0, Slash + 1)
        Dim Name As String = Path.Substring(Slash + 1)
        Try
            ' The folder's listing is asked for: a file that is not there is an answer, not an error.
            Using Response As WebResponse = Request(Folder, WebRequestMethods.Ftp.ListDirectory).GetResponse,
                  Reader As New StreamReader(Response.GetResponseStream)
                Dim Names() As String = Reader.ReadToEnd.Split(New Char() {ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries)
                Return Names.Any(Function(n) String.Equals(n.Trim.TrimStart("/"c), Name, StringComparison.OrdinalIgnoreCase))
            End Using
        Catch ex As Exception
            FTPError = ex.Message
        End Try
        Return False
    End Function

    Public Function ReadFile(Path As String, ByRef FTPError As String) As String
        Try
            Using Response As WebResponse = Request(Path, WebRequestMethods.Ftp.DownloadFile).GetResponse,
                  Reader As New StreamReader(Response.GetResponseStream, System.Text.Encoding.UTF8)
                Return Reader.ReadToEnd
            End Using
        Catch ex As Exception
            FTPError = ex.Message
        End Try
        Return String.Empty
    End Function

    Public Sub WriteFiles(Path As String, Data As String, ByRef FTPError As String)
        Try
            Dim R As FtpWebRequest = Request(Path, WebRequestMethods.Ftp.UploadFile)
            Dim Bytes() As Byte = System.Text.Encoding.UTF8.GetBytes(Data)
            R.ContentLength = Bytes.Length
            Using Upload As Stream = R.GetRequestStream
                Upload.Write(Bytes, 0, Bytes.Length)
            End Using
            Using Response As WebResponse = R.GetResponse
            End Using
        Catch ex As Exception
            FTPError = ex.Message
        End Try
    End Sub

End Class
