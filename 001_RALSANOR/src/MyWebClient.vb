''' <summary>
''' WebClient whose requests give up after Timeout milliseconds, so a server that doesn't answer
''' can't hold the program's web calls.
''' </summary>
Public Class MyWebClient
    Inherits System.Net.WebClient

    Public Property Timeout As Integer = 10000

    Protected Overrides Function GetWebRequest(ByVal address As Uri) As System.Net.WebRequest
        Dim Request As System.Net.WebRequest = MyBase.GetWebRequest(address)
        If Request IsNot Nothing Then Request.Timeout = Timeout
        Return Request
    End Function

End Class
