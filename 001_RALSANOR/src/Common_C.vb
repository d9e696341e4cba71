''' <summary>
''' Helpers of the class-3/4 scanners (the favorites editor and its imports).
''' </summary>
Public Module Common_C

    ''' <summary>
    ''' Key filter for names of the class-3/4 scanners: True rejects the key. These scanners keep
    ''' their lists tab-separated, so printable ASCII, commas included, is taken and the tab is not.
    ''' </summary>
    Public Function ScannerLegalCharactersOnly_C(e As KeyPressEventArgs) As Boolean
        If Char.IsControl(e.KeyChar) Then Return e.KeyChar = ControlChars.Tab
        Return AscW(e.KeyChar) < 32 OrElse AscW(e.KeyChar) > 126
    End Function

End Module
