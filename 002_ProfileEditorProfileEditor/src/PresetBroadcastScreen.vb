''' <summary>
''' Two CheckedListBoxTemplate subclasses that carry only data: each keeps the DMCheckedListBox it
''' is given, sets a command tag and fills FuncTagTable with labelled FuncTag entries numbered from
''' 1 upward. In each table only the first entry has True as its Boolean argument.
''' </summary>
Public Class PresetBroadcastScreen
    Inherits CheckedListBoxTemplate
    Public Sub New(CheckedListBox As DMCheckedListBox)
        Me.CheckedListBox = CheckedListBox
        CommandTag = "PresetBroadcastScreen"
        FuncTagTable = {
                            New FuncTag("Pager", 1, True),
                            New FuncTag("FM", 2, False),
                            New FuncTag("UHF TV", 3, False),
                            New FuncTag("VHF TV", 4, False),
                            New FuncTag("NOAA WX", 5, False)
                        }
    End Sub
End Class

''' <summary>
''' Same shape as PresetBroadcastScreen, but with ten entries numbered 1 to 10: eight numbered
''' custom slots followed by two racing groups.
''' </summary>
Public Class CustomServiceTypes
    Inherits CheckedListBoxTemplate
    Public Sub New(CheckedListBox As DMCheckedListBox)
        Me.CheckedListBox = CheckedListBox
        CommandTag = "CustomServiceType"
        FuncTagTable = {
                            New FuncTag("Custom 1", 1, True),
                            New FuncTag("Custom 2", 2, False),
                            New FuncTag("Custom 3", 3, False),
                            New FuncTag("Custom 4", 4, False),
                            New FuncTag("Custom 5", 5, False),
                            New FuncTag("Custom 6", 6, False),
                            New FuncTag("Custom 7", 7, False),
                            New FuncTag("Custom 8", 8, False),
                            New FuncTag("Racing Officials", 9, False),
                            New FuncTag("Racing Teams", 10, False)
                        }
    End Sub
End Class
