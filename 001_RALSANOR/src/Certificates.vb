Imports System.IO
Imports System.Security.Cryptography.X509Certificates

''' <summary>
''' The certificate the web server uses for https: WebServer.pfx (PKCS #12, no password) in
''' the program data folder.
''' </summary>
Public NotInheritable Class Certificates

    Private Sub New()
    End Sub

    Public Const FileName As String = "WebServer.pfx"

    ''' <summary>The certificate with its private key; an exception names a missing or unreadable file.</summary>
    Public Shared Function GetCertificate() As X509Certificate2
        Dim FullName As String = Main.ProgramDataFilesPath & FileName
        If Not File.Exists(FullName) Then Throw New FileNotFoundException("No certificate file " & FullName, FullName)
        Return New X509Certificate2(FullName, String.Empty, X509KeyStorageFlags.Exportable Or X509KeyStorageFlags.PersistKeySet)
    End Function

    ''' <summary>True when the certificate has its private key and is valid today; else Error tells why.</summary>
    Public Shared Function Verify(Certificate As X509Certificate2, ByRef [Error] As String) As Boolean
        [Error] = String.Empty
        If Not Certificate.HasPrivateKey Then [Error] &= "The certificate has no private key" & vbCr
        If Now < Certificate.NotBefore Then [Error] &= "The certificate is valid from " & Certificate.NotBefore.ToString & vbCr
        If Now > Certificate.NotAfter Then [Error] &= "The certificate expired on " & Certificate.NotAfter.ToString & vbCr
        Return [Error] = String.Empty
    End Function

End Class
