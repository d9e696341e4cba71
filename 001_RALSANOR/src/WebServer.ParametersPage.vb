' Builds the web server's parameter page from the text after "?" in the request path. That text
' names one status value, an "HTTP <header>" entry, or, when it is blank, unknown or "all", asks
' for the full listing. ServeParameters writes the page body into one builder and the head, which
' holds a polling script, into another. It returns head followed by body, so the document reads in
' order. The script re-requests "r_u-" plus the same name on a timer chosen from browser cookies,
' and writes the returned lines into the spans whose ids match the displayed values. Option
' Compare Text makes the Select Case matches on the name case-insensitive, so "server time" picks
' the same branch as "Server Time".
Option Compare Text

Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Runtime.InteropServices
Imports Certes
Imports Certes.Acme
Imports System.Text.RegularExpressions
Imports System.Net.Security
Imports System.Net.WebSockets
Imports System.Web
Imports System.Web.HttpUtility
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports Newtonsoft.Json
Imports ProScan
Imports System.Runtime.CompilerServices
Imports System.ComponentModel
Imports ProScan1.BC_AT_ENC_DEC_PS
Imports ProScan1.HP_Global
Imports ProScan1.Common_PS_RF
Imports System.Runtime.InteropServices.WindowsRuntime
Imports System.Text.Encoding
Imports System.Media
Imports Microsoft.VisualBasic.Logging

Partial Public Class WebServer
    Implements IDisposable

    ''' <summary>
    ''' Returns an empty string when FileNameModified has no "?", because both builders stay empty;
    ''' otherwise it returns a whole HTML document. The headers object is changed in place:
    ''' FileNameModified loses its query, and the caller sees that change afterwards.
    ''' </summary>
    Private Function ServeParameters(ByVal cUserConnection As WebServer_UserConnection, ByVal cHTTPRequestHeaders1 As HTTPRequestHeaders, ByVal HTTPRequestHeadersDict1 As SortedDictionary(Of String, String)) As String
        Dim Loc1 As Integer
        Dim sb As New System.Text.StringBuilder
        Dim sb1 As New System.Text.StringBuilder
        ' InStr is 1-based and returns 0 when the text is absent, so Loc1 > 0 means a "?" exists.
        ' For "p?Title", Loc1 is 2, Mid from 3 gives "Title", and Mid(…, 1, 1) leaves "p" as the
        ' path.
        Loc1 = InStr(cHTTPRequestHeaders1.FileNameModified, "?")
        If Loc1 > 0 Then
            Dim ParameterName As String
            Dim ResponseNull1 As Boolean
            Dim v As String = Mid(cHTTPRequestHeaders1.FileNameModified, Loc1 + 1)
            ParameterName = v
            ' A query that is empty or only whitespace becomes "all". No Case matches "all", so it
            ' reaches the full listing and the full polling script below.
            If ParameterName.Trim = String.Empty Then ParameterName = "all"
            cHTTPRequestHeaders1.FileNameModified = Mid(cHTTPRequestHeaders1.FileNameModified, 1, Loc1 - 1)
            ' The body goes into sb1 and is only joined after the head in sb on return, so the
            ' body can be built before the head's script is chosen.
            sb1.Append("<body id='param_body'>" & vbCrLf)
            sb1.Append("<div id='param_innerbody'>" & vbCrLf)
            sb1.Append("&nbsp;<a href='javascript:history.back(1)'>Back</a><br><br>" & vbCrLf)
            ' StartsWith is a .NET call that Option Compare Text does not affect, so only the
            ' exact casing "HTTP " selects the single-header view. "http Host" instead falls into
            ' the Select below, matches nothing and shows the full listing.
            If ParameterName.StartsWith("HTTP ") Then
                ' Replace removes every "HTTP " in the name, not just the leading one, before the
                ' lookup; "HTTP User-Agent" looks up "User-Agent". Whether that key match ignores
                ' case depends on the comparer the caller gave the SortedDictionary.
                If HTTPRequestHeadersDict1.ContainsKey(ParameterName.Replace("HTTP ", String.Empty)) Then
                    ' Both the header name and its value pass through HtmlEncode, since both come
                    ' from the client's request. The shown name keeps its "HTTP " prefix, and
                    ' every header line reuses span id param_span23.
                    sb1.Append(HttpUtility.HtmlEncode(ParameterName) & "=<span id='param_span23'>" & HttpUtility.HtmlEncode(HTTPRequestHeadersDict1.Item(ParameterName.Replace("HTTP ", String.Empty))) & "</span><br>" & vbCrLf)
                Else
                    ' A header that is not present falls back to the full listing rather than an
                    ' empty page.
                    ResponseNull1 = True
                End If
            Else
                ' Each named case writes one line inside a span with a fixed id. The get_data
                ' script below and the full listing use the same ids, so changing an id here means
                ' changing it in all three places.
                Select Case ParameterName
                    Case "Server Version"
                        sb1.Append("Server Version=<span id='param_span1'>ProScan " & VersionNumber & "</span><br>" & vbCrLf)
                    Case "Server Time"
                        sb1.Append("Server Time=<span id='param_span2'>" & GetCurrentDateTime(1) & "</span><br>" & vbCrLf)
                    Case "Title"
                        sb1.Append("Title=<span id='param_span3'>" & _Title & "</span><br>" & vbCrLf)
                    Case "Stream Description"
                        sb1.Append("Stream Description=<span id='param_span4'>" & _StreamDesc & "</span><br>" & vbCrLf)
                    Case "Home Page"
                        sb1.Append("Home Page=<span id='param_span5'>" & _WebSite & "</span><br>" & vbCrLf)
                    Case "Comments"
                        sb1.Append("Comments=<span id='param_span6'>" & _Comments & "</span><br>" & vbCrLf)
                    Case "Stream Name"
                        sb1.Append("Stream Name=<span id='param_span7'>" & _StreamName & "</span><br>" & vbCrLf)
                    Case "Current Listeners"
                        sb1.Append("Current Listeners=<span id='param_span8'>" & CurrentListenersWS & "</span><br>" & vbCrLf)
                    Case "Peak Listeners"
                        sb1.Append("Peak Listeners=<span id='param_span9'>" & PeakListenersWS & "</span><br>" & vbCrLf)
                    Case "Channels"
                        sb1.Append("Channels=<span id='param_span10'>" & _Channels & "</span><br>" & vbCrLf)
                    Case "Samples Per Second"
                        sb1.Append("Samples Per Second=<span id='param_span11'>" & _SampleRate & "</span><br>" & vbCrLf)
                    Case "mp3 Bitrate"
                        sb1.Append("mp3 Bitrate=<span id='param_span12'>" & _mp3BitRate & "</span><br>" & vbCrLf)
                    Case "Scanner Type"
                        sb1.Append("Scanner Type=<span id='param_span13'>" & _RadioType.ToString & "</span><br>" & vbCrLf)
                    Case "Scanner Activity"
                        ' The scanner cases read ScannerData1 at the moment the page is built;
                        ' later changes reach the browser only through the polling script.
                        sb1.Append("Scanner Activity=<span id='param_span14'>" & ScannerData1.Activity & "</span><br>" & vbCrLf)
                    Case "Scanner Frequency"
                        sb1.Append("Scanner Frequency=<span id='param_span15'>" & ScannerData1.Frequency & "</span><br>" & vbCrLf)
                    Case "Scanner Tone"
                        sb1.Append("Scanner Tone=<span id='param_span16'>" & ScannerData1.Tone & "</span><br>" & vbCrLf)
                    Case "Scanner Talk Group"
                        sb1.Append("Scanner Talk Group=<span id='param_span17'>" & ScannerData1.TalkGroup & "</span><br>" & vbCrLf)
                    Case "Scanner System Name"
                        sb1.Append("Scanner System Name=<span id='param_span18'>" & ScannerData1.SystemName & "</span><br>" & vbCrLf)
                    Case "Scanner Group Name"
                        sb1.Append("Scanner Group Name=<span id='param_span19'>" & ScannerData1.GroupName & "</span><br>" & vbCrLf)
                    Case "Scanner Channel Name"
                        sb1.Append("Scanner Channel Name=<span id='param_span20'>" & ScannerData1.ChannelName & "</span><br>" & vbCrLf)
                    Case "Scanner UID"
                        sb1.Append("Scanner UID=<span id='param_span21'>" & ScannerData1.UID1 & "</span><br>" & vbCrLf)
                    Case "Metadata"
                        sb1.Append("Metadata=<span id='param_span22'>" & MetaDataWebPageWS & "</span><br>" & vbCrLf)
                    Case "Remote Address"
                        ' Any exception here is swallowed, for example when RemoteEndPointIP is
                        ' Nothing, so the page is still served without the line.
                        Try
                            Loc1 = cUserConnection.RemoteEndPointIP.LastIndexOf(":")
                            If Loc1 > 0 Then
                                sb1.Append("<br>" & vbCrLf)
                                sb1.Append("Remote Address=<span id='param_span32'>" & cUserConnection.RemoteEndPointIP.Substring(0, Loc1) & "</span><br>" & vbCrLf)
                            End If
                        Catch ex As Exception
                        End Try
                        Exit Select
                    Case "Remote Port"
                        Try
                            Loc1 = cUserConnection.RemoteEndPointIP.LastIndexOf(":")
                            If Loc1 > 0 Then
                                sb1.Append("<br>" & vbCrLf)
                                sb1.Append("Remote Port=<span id='param_span33'>" & cUserConnection.RemoteEndPointIP.Substring(Loc1 + 1) & "</span><br>" & vbCrLf)
                            End If
                        Catch ex As Exception
                        End Try
                        Exit Select
                    ' Every name that matches no case, including "all", sets the flag for the full
                    ' listing.
                    Case Else
                        ResponseNull1 = True
                        Exit Select
                End Select
            End If
            ' The full listing writes span ids 1 to 22, plus 32 and 33, plus one param_span23 line
            ' per header, so the Case Else poller below finds every target it updates. The blank
            ' <br> lines group the server, stream, scanner, metadata, connection and header
            ' sections.
            If ResponseNull1 Then
                sb1.Append("Server Version=<span id='param_span1'>ProScan " & VersionNumber & "</span><br>" & vbCrLf)
                sb1.Append("Server Time=<span id='param_span2'>" & GetCurrentDateTime(1) & "</span><br>" & vbCrLf)
                sb1.Append("<br>" & vbCrLf)
                sb1.Append("Title=<span id='param_span3'>" & _Title & "</span><br>" & vbCrLf)
                sb1.Append("Stream Description=<span id='param_span4'>" & _StreamDesc & "</span><br>" & vbCrLf)
                sb1.Append("Home Page=<span id='param_span5'>" & _WebSite & "</span><br>" & vbCrLf)
                sb1.Append("Comments=<span id='param_span6'>" & _Comments & "</span><br>" & vbCrLf)
                sb1.Append("Stream Name=<span id='param_span7'>" & _StreamName & "</span><br>" & vbCrLf)
                sb1.Append("Current Listeners=<span id='param_span8'>" & CurrentListenersWS & "</span><br>" & vbCrLf)
                sb1.Append("Peak Listeners=<span id='param_span9'>" & PeakListenersWS & "</span><br>" & vbCrLf)
                sb1.Append("Channels=<span id='param_span10'>" & _Channels & "</span><br>" & vbCrLf)
                sb1.Append("Samples Per Second=<span id='param_span11'>" & _SampleRate & "</span><br>" & vbCrLf)
                sb1.Append("mp3 Bitrate=<span id='param_span12'>" & _mp3BitRate & "</span><br>" & vbCrLf)
                sb1.Append("<br>" & vbCrLf)
                sb1.Append("Scanner Type=<span id='param_span13'>" & _RadioType.ToString & "</span><br>" & vbCrLf)
                sb1.Append("Scanner Activity=<span id='param_span14'>" & ScannerData1.Activity & "</span><br>" & vbCrLf)
                sb1.Append("Scanner Frequency=<span id='param_span15'>" & ScannerData1.Frequency & "</span><br>" & vbCrLf)
                sb1.Append("Scanner Tone=<span id='param_span16'>" & ScannerData1.Tone & "</span><br>" & vbCrLf)
                sb1.Append("Scanner Talk Group=<span id='param_span17'>" & ScannerData1.TalkGroup & "</span><br>" & vbCrLf)
                sb1.Append("Scanner System Name=<span id='param_span18'>" & ScannerData1.SystemName & "</span><br>" & vbCrLf)
                sb1.Append("Scanner Group Name=<span id='param_span19'>" & ScannerData1.GroupName & "</span><br>" & vbCrLf)
                sb1.Append("Scanner Channel Name=<span id='param_span20'>" & ScannerData1.ChannelName & "</span><br>" & vbCrLf)
                sb1.Append("Scanner UID=<span id='param_span21'>" & ScannerData1.UID1 & "</span><br>" & vbCrLf)
                sb1.Append("<br>" & vbCrLf)
                sb1.Append("Metadata=<span id='param_span22'>" & MetaDataWebPageWS & "</span><br>" & vbCrLf)
                ' Address and port come from one split here, so both lines appear together or
                ' neither does.
                Try
                    Loc1 = cUserConnection.RemoteEndPointIP.LastIndexOf(":")
                    If Loc1 > 0 Then
                        sb1.Append("<br>" & vbCrLf)
                        sb1.Append("Remote Address=<span id='param_span32'>" & cUserConnection.RemoteEndPointIP.Substring(0, Loc1) & "</span><br>" & vbCrLf)
                        sb1.Append("Remote Port=<span id='param_span33'>" & cUserConnection.RemoteEndPointIP.Substring(Loc1 + 1) & "</span><br>" & vbCrLf)
                    End If
                Catch ex As Exception
                End Try
                sb1.Append("<br>" & vbCrLf)
                ' A SortedDictionary enumerates in key order, so headers are listed sorted by
                ' name. Each line takes the "HTTP " prefix, the same name form that the
                ' single-header query accepts.
                For Each kvp1 As KeyValuePair(Of String, String) In HTTPRequestHeadersDict1
                    sb1.Append("HTTP " & HttpUtility.HtmlEncode(kvp1.Key) & "=<span id='param_span23'>" & HttpUtility.HtmlEncode(kvp1.Value) & "</span><br>" & vbCrLf)
                Next
            End If
            ' The closing html tag ends the element that the head builder opens, which is why sb
            ' must come before sb1 in the returned string.
            sb1.Append("</div>" & vbCrLf)
            sb1.Append("</body>" & vbCrLf)
            sb1.Append("</html>" & vbCrLf)
            sb.Append("<!DOCTYPE html>" & vbCrLf)
            sb.Append("<html lang='en'>" & vbCrLf)
            sb.Append("<head>" & vbCrLf)
            sb.Append("    <meta charset='UTF-8'>" & vbCrLf)
            sb.Append("    <meta http-equiv='X-UA-Compatible' content='IE=edge'/>" & vbCrLf)
            sb.Append("    <title>ProScan Web Server List of Parameters</title>" & vbCrLf)
            ' The icon from GetFavoriteIcon is embedded as a base64 data URI, so it arrives inside
            ' the page and needs no separate request.
            sb.Append("    <link rel='icon' href='data:image/x-icon;base64," & GetFavoriteIcon() & "' type='image/x-icon'>" & vbCrLf)
            sb.Append("    <link rel='stylesheet' type='text/css' href='style1.css'>" & vbCrLf)
            ' Both the document-ready hook and get_data call jQuery's $, so the page never
            ' refreshes if this script fails to load.
            sb.Append("    <script type='text/javascript' src='https://code.jquery.com/jquery-3.7.1.js'></script>" & vbCrLf)

            sb.Append("    <script>" & vbCrLf)
            sb.Append("        <!--" & vbCrLf)
            ' The option1 cookie picks the refresh period in milliseconds; for example '3' gives
            ' 1000. getCookie returns the string '-1' when the cookie is missing, which hits
            ' default and leaves the period at -1, meaning no polling.
            sb.Append("        var response_update_interval = -1;" & vbCrLf)
            sb.Append("        var refresh_id;" & vbCrLf)
            sb.Append("        switch(getCookie('option1')) {" & vbCrLf)
            sb.Append("            case '0':" & vbCrLf)
            sb.Append("                response_update_interval = -1;" & vbCrLf)
            sb.Append("                break;" & vbCrLf)
            sb.Append("            case '1':" & vbCrLf)
            sb.Append("                response_update_interval = 200;" & vbCrLf)
            sb.Append("                break;" & vbCrLf)
            sb.Append("            case '2':" & vbCrLf)
            sb.Append("                response_update_interval = 500;" & vbCrLf)
            sb.Append("                break;" & vbCrLf)
            sb.Append("            case '3':" & vbCrLf)
            sb.Append("                response_update_interval = 1000;" & vbCrLf)
            sb.Append("                break;" & vbCrLf)
            sb.Append("            case '4':" & vbCrLf)
            sb.Append("                response_update_interval = 2000;" & vbCrLf)
            sb.Append("                break;" & vbCrLf)
            sb.Append("            case '5':" & vbCrLf)
            sb.Append("                response_update_interval = 5000;" & vbCrLf)
            sb.Append("                break;" & vbCrLf)
            sb.Append("            case '6':" & vbCrLf)
            sb.Append("                response_update_interval = 10000;" & vbCrLf)
            sb.Append("                break;" & vbCrLf)
            sb.Append("            case '7':" & vbCrLf)
            sb.Append("                response_update_interval = 30000;" & vbCrLf)
            sb.Append("                break;" & vbCrLf)
            sb.Append("            case '8':" & vbCrLf)
            sb.Append("                response_update_interval = 60000;" & vbCrLf)
            sb.Append("                break;" & vbCrLf)
            sb.Append("            default:" & vbCrLf)
            sb.Append("                response_update_interval = -1;" & vbCrLf)
            sb.Append("                break;" & vbCrLf)
            sb.Append("        }" & vbCrLf)
            ' metadatadelay holds the raw option2 cookie string, or '-1' when it is missing, and
            ' is sent as ",md=" in the Metadata and fallback requests.
            sb.Append("        var metadatadelay = getCookie('option2');" & vbCrLf)
            ' push_poll_option defaults to true, because a missing cookie yields '-1', which is
            ' not 'false'; the period is then forced to 100 ms whatever option1 says. Only an
            ' explicit 'false', in any letter case, uses the option1 period, which includes -1 for
            ' no polling.
            sb.Append("        var push_poll_option = true;" & vbCrLf)
            sb.Append("            if (getCookie('push_poll_option').toLowerCase() === 'false') {" & vbCrLf)
            sb.Append("                push_poll_option = false;" & vbCrLf)
            sb.Append("            }" & vbCrLf)
            sb.Append("        var temp_response_update_interval;" & vbCrLf)
            sb.Append("        if (push_poll_option == false) {" & vbCrLf)
            sb.Append("            temp_response_update_interval = response_update_interval;" & vbCrLf)
            sb.Append("        } else {" & vbCrLf)
            sb.Append("            temp_response_update_interval = 100;" & vbCrLf)
            sb.Append("        }" & vbCrLf)

            ' The timer starts once the DOM is ready, so the spans exist before the first response
            ' is written. getCookie can be called above its definition because JavaScript hoists
            ' function declarations.
            sb.Append("        $(document).ready(function() {" & vbCrLf)
            sb.Append("            starttimer();" & vbCrLf)
            sb.Append("        });" & vbCrLf)
            sb.Append("" & vbCrLf)
            ' Splits document.cookie on ';', strips leading spaces and matches name + '=' as a
            ' prefix. Because '=' is part of the match, 'option1' does not match an 'option10'
            ' cookie. The value is returned without URI decoding.
            sb.Append("        function getCookie(name) {" & vbCrLf)
            sb.Append("            var nameEQ = name + '=';" & vbCrLf)
            sb.Append("            var ca = document.cookie.split(';');" & vbCrLf)
            sb.Append("            for(var i=0;i < ca.length;i++) {" & vbCrLf)
            sb.Append("                var c = ca[i];" & vbCrLf)
            sb.Append("                while (c.charAt(0)==' ') c = c.substring(1,c.length);" & vbCrLf)
            sb.Append("                if (c.indexOf(nameEQ) == 0) return c.substring(nameEQ.length,c.length);" & vbCrLf)
            sb.Append("            }" & vbCrLf)
            sb.Append("            return '-1';" & vbCrLf)
            sb.Append("        }" & vbCrLf)

            sb.Append("" & vbCrLf)

            ' clearInterval runs first so that a second call replaces the earlier timer instead of
            ' adding one; clearing an undefined id does nothing. With a period of -1, no timer is
            ' scheduled.
            sb.Append("        function starttimer() {" & vbCrLf)
            sb.Append("            clearInterval(refresh_id);" & vbCrLf)
            sb.Append("            if (temp_response_update_interval > -1 ) {" & vbCrLf)
            sb.Append("                refresh_id = setInterval(function() {" & vbCrLf)
            sb.Append("                    get_data();" & vbCrLf)
            sb.Append("                }, temp_response_update_interval);" & vbCrLf)
            sb.Append("            }" & vbCrLf)
            sb.Append("        }" & vbCrLf)
            sb.Append("" & vbCrLf)
            ' The body of get_data depends on ParameterName. Each single-value case requests
            ' "r_u-" plus the name and writes the first CRLF-separated line of the reply into its
            ' one span. Names with no case here, such as Title, "all", header views and the remote
            ' address or port, use Case Else.
            sb.Append("        function get_data() {" & vbCrLf)
            Select Case ParameterName
                Case "Server Time"
                    ' ParameterName goes in as received, but to reach this case it must equal one
                    ' of the literal names apart from letter case, so it holds only letters and
                    ' spaces.
                    sb.Append("$.get('r_u-" & ParameterName & "', function(data) {" & vbCrLf)
                    sb.Append("var data1 = data.split('\r\n');" & vbCrLf)
                    sb.Append("if (data1.length > 0) $('#param_span2').html(data1[0]);" & vbCrLf)
                Case "Current Listeners"
                    sb.Append("$.get('r_u-" & ParameterName & "', function(data) {" & vbCrLf)
                    sb.Append("var data1 = data.split('\r\n');" & vbCrLf)
                    sb.Append("if (data1.length > 0) $('#param_span8').html(data1[0]);" & vbCrLf)
                Case "Peak Listeners"
                    sb.Append("$.get('r_u-" & ParameterName & "', function(data) {" & vbCrLf)
                    sb.Append("var data1 = data.split('\r\n');" & vbCrLf)
                    sb.Append("if (data1.length > 0) $('#param_span9').html(data1[0]);" & vbCrLf)
                Case "Scanner Type"
                    sb.Append("$.get('r_u-" & ParameterName & "', function(data) {" & vbCrLf)
                    sb.Append("var data1 = data.split('\r\n');" & vbCrLf)
                    sb.Append("if (data1.length > 0) $('#param_span13').html(data1[0]);" & vbCrLf)
                Case "Scanner Activity"
                    sb.Append("$.get('r_u-" & ParameterName & "', function(data) {" & vbCrLf)
                    sb.Append("var data1 = data.split('\r\n');" & vbCrLf)
                    sb.Append("if (data1.length > 0) $('#param_span14').html(data1[0]);" & vbCrLf)
                Case "Scanner Frequency"
                    sb.Append("$.get('r_u-" & ParameterName & "', function(data) {" & vbCrLf)
                    sb.Append("var data1 = data.split('\r\n');" & vbCrLf)
                    sb.Append("if (data1.length > 0) $('#param_span15').html(data1[0]);" & vbCrLf)
                Case "Scanner Tone"
                    sb.Append("$.get('r_u-" & ParameterName & "', function(data) {" & vbCrLf)
                    sb.Append("var data1 = data.split('\r\n');" & vbCrLf)
                    sb.Append("if (data1.length > 0) $('#param_span16').html(data1[0]);" & vbCrLf)
                Case "Scanner Talk Group"
                    sb.Append("$.get('r_u-" & ParameterName & "', function(data) {" & vbCrLf)
                    sb.Append("var data1 = data.split('\r\n');" & vbCrLf)
                    sb.Append("if (data1.length > 0) $('#param_span17').html(data1[0]);" & vbCrLf)
                Case "Scanner System Name"
                    sb.Append("$.get('r_u-" & ParameterName & "', function(data) {" & vbCrLf)
                    sb.Append("var data1 = data.split('\r\n');" & vbCrLf)
                    sb.Append("if (data1.length > 0) $('#param_span18').html(data1[0]);" & vbCrLf)
                Case "Scanner Group Name"
                    sb.Append("$.get('r_u-" & ParameterName & "', function(data) {" & vbCrLf)
                    sb.Append("var data1 = data.split('\r\n');" & vbCrLf)
                    sb.Append("if (data1.length > 0) $('#param_span19').html(data1[0]);" & vbCrLf)
                Case "Scanner Channel Name"
                    sb.Append("$.get('r_u-" & ParameterName & "', function(data) {" & vbCrLf)
                    sb.Append("var data1 = data.split('\r\n');" & vbCrLf)
                    sb.Append("if (data1.length > 0) $('#param_span20').html(data1[0]);" & vbCrLf)
                Case "Scanner UID"
                    sb.Append("$.get('r_u-" & ParameterName & "', function(data) {" & vbCrLf)
                    sb.Append("var data1 = data.split('\r\n');" & vbCrLf)
                    sb.Append("if (data1.length > 0) $('#param_span21').html(data1[0]);" & vbCrLf)
                Case "Metadata"
                    ' The Metadata request adds '&' and ',md=' plus the delay; with option2 set to
                    ' 2000, the request path reads "r_u-Metadata&,md=2000".
                    sb.Append("$.get('r_u-" & ParameterName & "'+ '&' + ',md=' + metadatadelay, function(data) {" & vbCrLf)
                    sb.Append("var data1 = data.split('\r\n');" & vbCrLf)
                    sb.Append("if (data1.length > 0) $('#param_span22').html(data1[0]);" & vbCrLf)
                Case Else
                    ' JavaScriptStringEncode is used here because this name can be any query text
                    ' placed inside a quoted script string. Reply lines map in a fixed order: 0 is
                    ' server time, 1 and 2 are current and peak listeners, 3 is scanner type, 4 to
                    ' 11 are scanner activity through UID, and 12 is metadata. Each write is
                    ' guarded by the length, so a shorter reply updates only the leading spans.
                    ' jQuery calls on ids that are absent from a single-value page do nothing.
                    sb.Append("$.get('r_u-" & HttpUtility.JavaScriptStringEncode(ParameterName) & "'+ '&' + ',md=' + metadatadelay, function(data) {" & vbCrLf)
                    sb.Append("var data1 = data.split('\r\n');" & vbCrLf)
                    sb.Append("if (data1.length > 0) $('#param_span2').html(data1[0]);" & vbCrLf)
                    sb.Append("if (data1.length > 1) $('#param_span8').html(data1[1]);" & vbCrLf)
                    sb.Append("if (data1.length > 2) $('#param_span9').html(data1[2]);" & vbCrLf)
                    sb.Append("if (data1.length > 3) $('#param_span13').html(data1[3]);" & vbCrLf)
                    sb.Append("if (data1.length > 4) $('#param_span14').html(data1[4]);" & vbCrLf)
                    sb.Append("if (data1.length > 5) $('#param_span15').html(data1[5]);" & vbCrLf)
                    sb.Append("if (data1.length > 6) $('#param_span16').html(data1[6]);" & vbCrLf)
                    sb.Append("if (data1.length > 7) $('#param_span17').html(data1[7]);" & vbCrLf)
                    sb.Append("if (data1.length > 8) $('#param_span18').html(data1[8]);" & vbCrLf)
                    sb.Append("if (data1.length > 9) $('#param_span19').html(data1[9]);" & vbCrLf)
                    sb.Append("if (data1.length > 10) $('#param_span20').html(data1[10]);" & vbCrLf)
                    sb.Append("if (data1.length > 11) $('#param_span21').html(data1[11]);" & vbCrLf)
                    sb.Append("if (data1.length > 12) $('#param_span22').html(data1[12]);" & vbCrLf)
            End Select
            ' Closes the $.get callback and call that every branch above opens.
            sb.Append("            });" & vbCrLf)
            sb.Append("        }" & vbCrLf)
            sb.Append("" & vbCrLf)
            ' The leading // keeps the closing HTML comment marker inside a JavaScript comment,
            ' matching the <!-- that opens the script body.
            sb.Append("    //-->" & vbCrLf)
            sb.Append("    </script>" & vbCrLf)
            sb.Append("</head>" & vbCrLf)
            sb.Append("" & vbCrLf)
        End If
        ' Head first, then body; when there was no "?", both builders are empty and the result is
        ' "".
        Return sb.ToString & sb1.ToString
    End Function

End Class
