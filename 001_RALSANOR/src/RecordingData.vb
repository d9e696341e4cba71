''' <summary>
''' One row of the recorder list: the recorded file and what the scanner showed while it was
''' recorded. Style marks the row's state ("Record", "Record Blank", "Last Activity",
''' "FileMissing" or empty once the file is done).
''' </summary>
Public Class RecordingData
    Public Property Filename As String
    Public Property Save As String
    Public Property Channel As String
    Public Property TalkGroup As String
    Public Property Frequency As String
    Public Property Tone As String
    Public Property Duration As String
    Public Property SystemTextTag As String
    Public Property GroupTextTag As String
    Public Property ChannelTextTag As String
    Public Property Notes As String
    Public Property EndDateTime As String
    Public Property FileExplorer As String
    Public Property Tag As String
    Public Property Path As String
    Public Property Style As String
    Public Property StartDateTime As String
    Public Property UID As String
    Public Property UIDNumber As String

    Public Sub New(ByVal Filename As String, ByVal Save As String, ByVal Channel As String, ByVal TalkGroup As String,
                   ByVal Frequency As String, ByVal Tone As String, ByVal Duration As String, ByVal SystemTextTag As String,
                   ByVal GroupTextTag As String, ByVal ChannelTextTag As String, ByVal Notes As String, ByVal EndDateTime As String,
                   ByVal FileExplorer As String, ByVal Tag As String, ByVal Path As String, ByVal Style As String,
                   ByVal StartDateTime As String, ByVal UID As String, ByVal UIDNumber As String)
        Me.Filename = Filename
        Me.Save = Save
        Me.Channel = Channel
        Me.TalkGroup = TalkGroup
        Me.Frequency = Frequency
        Me.Tone = Tone
        Me.Duration = Duration
        Me.SystemTextTag = SystemTextTag
        Me.GroupTextTag = GroupTextTag
        Me.ChannelTextTag = ChannelTextTag
        Me.Notes = Notes
        Me.EndDateTime = EndDateTime
        Me.FileExplorer = FileExplorer
        Me.Tag = Tag
        Me.Path = Path
        Me.Style = Style
        Me.StartDateTime = StartDateTime
        Me.UID = UID
        Me.UIDNumber = UIDNumber
    End Sub
End Class
