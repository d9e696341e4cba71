''' <summary>
''' One row of the unit ID log: the unit ID before and after the lookup, its hits and times, and
''' the recording made for it. Style "Record" marks the active row.
''' </summary>
Public Class UIDData
    Public Property UIDBefore As String
    Public Property UIDAfter As String
    Public Property UIDNumber As String
    Public Property TalkGroup As String
    Public Property Hits As String
    Public Property Duration As String
    Public Property System As String
    Public Property StartDateTime As String
    Public Property EndDateTime As String
    Public Property Style As String
    Public Property SystemTextTag As String
    Public Property GroupTextTag As String
    Public Property ChannelTextTag As String
    Public Property Frequency As String
    Public Property Path As String
    Public Property Filename As String
    Public Property Save As String
    ''' <summary>
    ''' Text of the grid's File Explorer column, which opens the recording's folder.
    ''' </summary>
    Public Property FileExplorer As String = String.Empty

    Public Sub New(ByVal UIDBefore As String, ByVal UIDAfter As String, ByVal UIDNumber As String, ByVal TalkGroup As String,
                   ByVal Hits As String, ByVal Duration As String, ByVal System As String, ByVal StartDateTime As String,
                   ByVal EndDateTime As String, ByVal Style As String, ByVal SystemTextTag As String, ByVal GroupTextTag As String,
                   ByVal ChannelTextTag As String, ByVal Frequency As String, ByVal Path As String, ByVal Filename As String,
                   ByVal Save As String)
        Me.UIDBefore = UIDBefore
        Me.UIDAfter = UIDAfter
        Me.UIDNumber = UIDNumber
        Me.TalkGroup = TalkGroup
        Me.Hits = Hits
        Me.Duration = Duration
        Me.System = System
        Me.StartDateTime = StartDateTime
        Me.EndDateTime = EndDateTime
        Me.Style = Style
        Me.SystemTextTag = SystemTextTag
        Me.GroupTextTag = GroupTextTag
        Me.ChannelTextTag = ChannelTextTag
        Me.Frequency = Frequency
        Me.Path = Path
        Me.Filename = Filename
        Me.Save = Save
    End Sub
End Class
