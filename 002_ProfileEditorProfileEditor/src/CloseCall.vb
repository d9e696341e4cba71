''' <summary>
''' Close-call band list for the checked list box. The constructor attaches the given control, sets
''' the command tag "CloseCall" and builds seven band entries chosen by the global _RadioType. Every
''' entry starts checked and maps to fields 9 through 15, so the array later given to SetControl is
''' read at those indices. Init must still be called to fill the list.
''' </summary>
Public Class CloseCall
    Inherits CheckedListBoxTemplate

    Public Sub New(ByVal CheckedListBox As DMCheckedListBox)
        Me.CheckedListBox = CheckedListBox
        CommandTag = "CloseCall"
        ' The three groups differ only in labels: the second lists UHF up to 520 MHz and the third
        ' starts the top band at 806 MHz. A radio type not listed here adds no entries.
        Select Case _RadioType
            Case RadioType.BCD436HP,
                 RadioType.BCD536HP,
                 RadioType.SDS100,
                 RadioType.SDS150,
                 RadioType.SDS200
                ' ReDim Preserve sizes the table to seven slots, indices 0 to 6, whether or not it
                ' already existed.
                ReDim Preserve FuncTagTable(7 - 1)
                ' A tab separates name from range for column alignment, and the short names Air
                ' and UHF get two tabs.
                FuncTagTable(0) = New FuncTag("VHF Low 1" & vbTab & "( 25 -  54 MHz)", 9, True)
                FuncTagTable(1) = New FuncTag("VHF Low 2" & vbTab & "( 54 - 108 MHz)", 10, True)
                FuncTagTable(2) = New FuncTag("Air" & vbTab & vbTab & "(108 - 137 MHz)", 11, True)
                FuncTagTable(3) = New FuncTag("VHF High 1" & vbTab & "(137 - 225 MHz)", 12, True)
                FuncTagTable(4) = New FuncTag("VHF High 2" & vbTab & "(225 - 320 MHz)", 13, True)
                FuncTagTable(5) = New FuncTag("UHF" & vbTab & vbTab & "(320 - 512 MHz)", 14, True)
                FuncTagTable(6) = New FuncTag("800MHz+" & vbTab & "(758 -1300 MHz)", 15, True)
            Case RadioType.SDS100E,
                 RadioType.SDS200E,
                 RadioType.UBCD436PT,
                 RadioType.UBCD536PT,
                 RadioType.USDS100
                ReDim Preserve FuncTagTable(7 - 1)
                FuncTagTable(0) = New FuncTag("VHF Low 1" & vbTab & "( 25 -  54 MHz)", 9, True)
                FuncTagTable(1) = New FuncTag("VHF Low 2" & vbTab & "( 54 - 108 MHz)", 10, True)
                FuncTagTable(2) = New FuncTag("Air" & vbTab & vbTab & "(108 - 137 MHz)", 11, True)
                FuncTagTable(3) = New FuncTag("VHF High 1" & vbTab & "(137 - 225 MHz)", 12, True)
                FuncTagTable(4) = New FuncTag("VHF High 2" & vbTab & "(225 - 320 MHz)", 13, True)
                FuncTagTable(5) = New FuncTag("UHF" & vbTab & vbTab & "(320 - 520 MHz)", 14, True)
                FuncTagTable(6) = New FuncTag("800MHz+" & vbTab & "(758 -1300 MHz)", 15, True)
            Case RadioType.UBCD3600XLT
                ReDim Preserve FuncTagTable(7 - 1)
                FuncTagTable(0) = New FuncTag("VHF Low 1" & vbTab & "( 25 -  54 MHz)", 9, True)
                FuncTagTable(1) = New FuncTag("VHF Low 2" & vbTab & "( 54 - 108 MHz)", 10, True)
                FuncTagTable(2) = New FuncTag("Air" & vbTab & vbTab & "(108 - 137 MHz)", 11, True)
                FuncTagTable(3) = New FuncTag("VHF High 1" & vbTab & "(137 - 225 MHz)", 12, True)
                FuncTagTable(4) = New FuncTag("VHF High 2" & vbTab & "(225 - 320 MHz)", 13, True)
                FuncTagTable(5) = New FuncTag("UHF" & vbTab & vbTab & "(320 - 512 MHz)", 14, True)
                FuncTagTable(6) = New FuncTag("800MHz+" & vbTab & "(806 -1300 MHz)", 15, True)
        End Select
    End Sub

End Class
