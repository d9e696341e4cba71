' Copies the channel currently held in Main.ScannerData1 into a small nested class, serializes it
' to indented JSON and POSTs it to Main.WebhookURL. The nested class sets the JSON field names,
' because Json.NET uses public field names as keys. A single shared HttpClient handles every call.
' Failures in the request itself are caught and passed to Test.d, so they do not reach the
' awaiting caller.
Imports System.Net.Http
Imports System.Text
Imports Newtonsoft.Json

Public Class Webhook

    ''' <summary>
    ''' A single instance is shared by all calls for the life of the process; HttpClient is built
    ''' for reuse, and creating one per request can use up sockets.
    ''' </summary>
    Private Shared ReadOnly SharedClient As New HttpClient()

    ''' <summary>
    ''' Field names are written unchanged as JSON keys, so Favorite_Name appears as "Favorite_Name";
    ''' renaming a field changes what the receiver sees.
    ''' </summary>
    Private Class ChannelInfo
        Public Scanner_Type As String
        Public Frequency As String
        Public Tone As String
        Public DMR_Slot As String
        Public TGID As String
        Public Favorite_Name As String
        Public System_Name As String
        Public Site_Name As String
        Public Group_Name As String
        Public Channel_Name As String
        Public Modulation As String
        Public RSSI As String
        Public UID_Before_Lookup As String
        Public UID_After_Lookup As String
        Public UID_Number As String
        Public Displayed_System_Type As String
        Public Digital_Status As String
        ''' <summary>
        ''' Lock_Out is the only non-string field, so it is written as a JSON true or false instead
        ''' of quoted text.
        ''' </summary>
        Public Lock_Out As Boolean
        Public Alert_Color As String
        Public Service_Type As String
    End Class

    'Sends JSON encoded channel info to user-specified webhook URL
    Public Shared Async Function SendHttpPostJsonChannelInfo() As Task

        Dim ChannelInfo = New ChannelInfo()

        With ChannelInfo

            .Scanner_Type = Main._RadioType.ToString
            .Frequency = Main.ScannerData1.Frequency
            .Tone = Main.ScannerData1.Tone
            .DMR_Slot = Main.ScannerData1.DMRSlot
            .TGID = Main.ScannerData1.TalkGroup
            .Favorite_Name = Main.ScannerData1.FavoriteName
            .System_Name = Main.ScannerData1.SystemName
            .Site_Name = Main.ScannerData1.SiteName
            .Group_Name = Main.ScannerData1.GroupName
            .Channel_Name = Main.ScannerData1.ChannelName
            .Modulation = Main.ScannerData1.Modulation

            ' The RSSI value depends on Main.RssiMeterBars, taking Rssi1 when it is False and
            ' Rssi2 otherwise.
            If Main.RssiMeterBars = False Then

                .RSSI = Main.ScannerData1.Rssi1

            Else

                .RSSI = Main.ScannerData1.Rssi2

            End If

            .UID_Before_Lookup = Main.ScannerData1.UID1
            .UID_After_Lookup = Main.ScannerData1.UID2
            .UID_Number = Main.ScannerData1.UID3
            .Displayed_System_Type = Main.ScannerData1.DisplayedSystemType
            .Digital_Status = Main.ScannerData1.DigitalStatus
            .Lock_Out = Main.ScannerData1.LO
            .Alert_Color = Main.ScannerData1.AlertColor
            .Service_Type = Main.ScannerData1.ServiceType

        End With

        Dim ChannelInfoJson = JsonConvert.SerializeObject(ChannelInfo, Formatting.Indented)

        Dim Client = SharedClient 'reuse client

        Try

            Dim JsonContent As HttpContent = New StringContent(ChannelInfoJson, Encoding.UTF8, "application/json") 'create content
            ' The response is disposed when the block ends; its status is only passed to Test.d,
            ' so a non-success code raises no error.
            Using Response As HttpResponseMessage = Await Client.PostAsync(Main.WebhookURL, JsonContent) 'make the POST request

                Test.d("A=" & Response.ToString)
                Test.d("B=" & Response.StatusCode.ToString)
                Test.d("C=" & Response.Headers.ToString)

            End Using

        Catch ex As Exception

            ' Any exception from building or sending the request, such as a malformed URL or a
            ' network failure, ends here, so the task still completes normally.
            Test.d(ex.ToString)

        End Try

    End Function

End Class
