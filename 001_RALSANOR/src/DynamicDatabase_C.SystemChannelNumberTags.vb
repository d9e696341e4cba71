Option Compare Text

Partial Public Class DynamicDatabase_C
    Inherits BaseForm

    ''' <summary>
    ''' Returns one six-field tab-separated record per frequency or talkgroup, plus placeholder
    ''' records for groups and systems without entries.
    ''' </summary>
    Public Function EnumerateTreeViewGetSystemChannelNumberTag() As List(Of String)

        Dim ListOfTags As New List(Of String)

        ' Any runtime error, such as a tag with fewer fields than an index read below, skips only
        ' the failing statement, and the loops carry on.
        On Error Resume Next

        Dim ATList() As String
        Dim SystemTag As String
        Dim SystemChannelNumberTag As String
        Dim ChannelNumberControlChannel As String
        Dim PropertiesControlChannel As String
        Dim AgencyName As String
        Dim TBGroupTag As String
        Dim FreeMode As Boolean
        Dim NoFreqRecordAdded As Boolean

        'Evaluates each agency and returns tags with associated frequency

        For Each myNode As TreeNode In TreeView101.Nodes

            ChannelNumberControlChannel = String.Empty
            SystemTag = String.Empty
            PropertiesControlChannel = String.Empty
            AgencyName = String.Empty
            SystemChannelNumberTag = String.Empty
            TBGroupTag = String.Empty
            FreeMode = False
            NoFreqRecordAdded = False

            'Splits the tag into an array
            ATList = myNode.Tag.ToString.Split(New String() {vbCrLf, vbTab}, StringSplitOptions.None)

            'Gets Control Channel
            SystemTag = ATList(1)
            'Gets Free Mode, Changes 'Off' to 'None' if it is present, tag is stored in ChannelNumberControlChannel
            ChannelNumberControlChannel = ATList(6).Replace("Off", "None")
            'Creates a line with control channel
            SystemChannelNumberTag = ChannelNumberControlChannel & vbTab & SystemTag & vbTab & "None" & vbTab & vbTab & "None" & vbTab

            'Evaluates control channel free mode
            For Each mySubNode As TreeNode In myNode.Nodes

                TBGroupTag = String.Empty
                NoFreqRecordAdded = False

                'Splits the tag into an array
                ATList = mySubNode.Tag.ToString.Split(New String() {vbCrLf, vbTab}, StringSplitOptions.None)

                ' Option Compare Text makes these Case matches case-insensitive, so "trunk" also
                ' matches.
                Select Case ATList(0)

                    Case "Conventional"

                        AgencyName = ATList(3)
                        ' String.Replace is case-sensitive and replaces every "Off" in the field,
                        ' including inside longer text.
                        PropertiesControlChannel = ATList(8).Replace("Off", "None")
                        ' Placeholder group record, for example "None", "S", "None", "A" gives
                        ' "None\tS\tNone\tA\tNone\t", with an empty last field.
                        TBGroupTag = ChannelNumberControlChannel & vbTab & SystemTag & vbTab & PropertiesControlChannel & vbTab & AgencyName & vbTab & "None" & vbTab

                    Case "Trunk"

                        AgencyName = ATList(3)
                        PropertiesControlChannel = ATList(13).Replace("Off", "None")
                        TBGroupTag = ChannelNumberControlChannel & vbTab & SystemTag & vbTab & PropertiesControlChannel & vbTab & AgencyName & vbTab & "None" & vbTab

                End Select

                'Checks for frequencies
                For Each myFrequencyNodes As TreeNode In mySubNode.Nodes

                    ' Frequency nodes sit two levels below the group node, so the intermediate
                    ' level's own tags are never read.
                    For Each myFrequencyNode As TreeNode In myFrequencyNodes.Nodes

                        'Splits the tag into an array
                        ATList = myFrequencyNode.Tag.ToString.Split(New String() {vbCrLf, vbTab}, StringSplitOptions.None)

                        'Checks for conventional or trunked system
                        Select Case ATList(0)

                            Case "C-Freq"
                                ' The fields are system free mode, system, group property, agency,
                                ' frequency property and field 3.
                                ListOfTags.Add(ChannelNumberControlChannel & vbTab & SystemTag & vbTab & PropertiesControlChannel & vbTab & AgencyName & vbTab & ATList(16).Replace("Off", "None") & vbTab & ATList(3))
                                NoFreqRecordAdded = True

                            Case "TGID"
                                ListOfTags.Add(ChannelNumberControlChannel & vbTab & SystemTag & vbTab & PropertiesControlChannel & vbTab & AgencyName & vbTab & ATList(14).Replace("Off", "None") & vbTab & ATList(3))
                                NoFreqRecordAdded = True

                        End Select

                    Next

                Next

                If NoFreqRecordAdded = False Then
                    ' Stays empty when the group type is neither Conventional nor Trunk, so no
                    ' placeholder is added.
                    If TBGroupTag <> String.Empty Then
                        ListOfTags.Add(TBGroupTag)
                        FreeMode = True
                    End If
                Else
                    FreeMode = True
                End If

            Next

            'Add unknown TG if no other TG present
            'Adds Control List only if there are no entries in the Control List. The list will still work without it
            If FreeMode = False Then
                If SystemChannelNumberTag <> String.Empty Then
                    ListOfTags.Add(SystemChannelNumberTag)
                End If
            End If

        Next

        Return ListOfTags

    End Function

End Class
