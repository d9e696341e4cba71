''' <summary>
''' One row of the history log: the hit's channel, frequency, tone or talk group, signal and
''' times, as the history grid shows and HistorySorter orders them.
''' </summary>
Public Class HistoryData
    Public Property Channel As String = String.Empty
    Public Property TalkGroup As String = String.Empty
    Public Property Frequency As String = String.Empty
    Public Property Tone As String = String.Empty
    Public Property Rssi As String = String.Empty
    Public Property Mod1 As String = String.Empty
    Public Property StartDateTime As String = String.Empty
    Public Property Duration As String = String.Empty
    Public Property Hits As String = String.Empty
    Public Property SystemTextTag As String = String.Empty
    Public Property GroupTextTag As String = String.Empty
    Public Property ChannelTextTag As String = String.Empty
    Public Property UID As String = String.Empty
    Public Property UIDNumber As String = String.Empty
    Public Property EndDateTime As String = String.Empty
    Public Property SystemType As String = String.Empty
    Public Property DigitalStatus As String = String.Empty
    Public Property ServiceType As String = String.Empty
    Public Property NumberTagTune As String = String.Empty
    Public Property AvgRssi As String = String.Empty
    Public Property BatteryVoltage As String = String.Empty
    Public Property BatteryCurrent As String = String.Empty
    Public Property UsbBusVoltage As String = String.Empty
End Class
