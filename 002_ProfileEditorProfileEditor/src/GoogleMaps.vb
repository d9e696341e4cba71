Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Threading

''' <summary>
''' Shows locations on a Google map in the default web browser. The page is served from this
''' computer (http://localhost) so that the maps script accepts it.
''' </summary>
Public Class GoogleMaps

    ''' <summary>The page server, disposed when the editor closes.</summary>
    Public _Server As IDisposable

    Private _Listener As HttpListener
    Private _Page As String = String.Empty
    Private _Url As String

    ''' <summary>
    ''' Each entry: name, (unused), decimal latitude, decimal longitude, range text such as
    ''' "10 Miles", row index. The range is drawn as a circle round the marker.
    ''' </summary>
    Public Sub WebBrowser(ByVal Locations As List(Of String()))
        _Page = BuildPage(Locations)
        Try
            If _Listener Is Nothing Then StartServer()
            Process.Start(_Url)
        Catch ex As Exception
            General.Message(fMain, "Unable to show the map" & vbCr & vbCr & ex.Message)
        End Try
    End Sub

    Private Sub StartServer()
        Dim Port As Integer
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Port = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        _Url = "http://localhost:" & Port & "/"
        _Listener = New HttpListener
        _Listener.Prefixes.Add(_Url)
        _Listener.Start()
        _Server = _Listener
        Dim t As New Thread(AddressOf Serve) With {.IsBackground = True}
        t.Start()
    End Sub

    Private Sub Serve()
        Try
            While _Listener.IsListening
                Dim context = _Listener.GetContext()
                Dim Data As Byte() = Encoding.UTF8.GetBytes(_Page)
                context.Response.ContentType = "text/html; charset=utf-8"
                context.Response.ContentLength64 = Data.Length
                context.Response.OutputStream.Write(Data, 0, Data.Length)
                context.Response.OutputStream.Close()
            End While
        Catch ex As Exception
            ' The listener was closed.
        End Try
    End Sub

    Private Shared Function BuildPage(ByVal Locations As List(Of String())) As String
        Dim js As New StringBuilder
        For Each l In Locations
            Dim Miles As Double = Val(l(4))
            js.AppendLine(String.Format(Globalization.CultureInfo.InvariantCulture,
                "add({0},{1},{2},{3});", Quote(l(0)), Val(l(2)), Val(l(3)), Miles * 1609.344))
        Next
        Return "<!DOCTYPE html><html><head><meta charset=""utf-8""><title>Profile Editor</title>" &
            "<style>html,body,#map{height:100%;margin:0}</style></head><body><div id=""map""></div><script>" &
            "var pts=[];function add(n,la,lo,r){pts.push({n:n,p:{lat:la,lng:lo},r:r});}" & js.ToString &
            "function initMap(){var b=new google.maps.LatLngBounds();var m=new google.maps.Map(document.getElementById('map'),{zoom:9,center:pts[0].p});" &
            "pts.forEach(function(x){new google.maps.Marker({position:x.p,map:m,title:x.n});" &
            "if(x.r>0){var c=new google.maps.Circle({map:m,center:x.p,radius:x.r,fillOpacity:0.1,strokeWeight:1});b.union(c.getBounds());}else{b.extend(x.p);}});" &
            "if(pts.length>1||pts[0].r>0){m.fitBounds(b);}}</script>" &
            "<script async src=""https://maps.googleapis.com/maps/api/js?callback=initMap""></script></body></html>"
    End Function

    Private Shared Function Quote(ByVal Text As String) As String
        Return "'" & Text.Replace("\", "\\").Replace("'", "\'").Replace("<", "\x3c") & "'"
    End Function

End Class
