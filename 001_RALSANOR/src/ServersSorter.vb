' Compares two grid rows by the cell in the column named by the global sort name, turning IP
' addresses and connection counts into zero-padded digit strings so they compare as numbers.
' Compare clears _Flag and hands off to Compare1, which may call itself once with the previous
' sort column to break a tie; the fields are per-call scratch values that each comparison
' overwrites.
Option Compare Text

Public Class ServersSorter
    Implements IComparer

    Dim _Data() As String
    Dim _X As String = String.Empty
    Dim _Y As String = String.Empty
    Dim _SortNumber As Boolean
    Dim _Result As Integer
    Dim _Flag As Boolean

    Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        _Flag = False
        ' Clearing _Flag here limits the previous-column tie-break to one recursion per
        ' comparison.
        Return Compare1(x, y, ServersSortName, ServersSortOrder)
    End Function

    Function Compare1(ByVal x As Object, ByVal y As Object, ByVal SortName As String, ByVal SortOrder As Integer) As Integer
        _X = CType(x, DataGridViewRow).Cells(SortName).Value?.ToString
        _Y = CType(y, DataGridViewRow).Cells(SortName).Value?.ToString

        ' A null cell value yields Nothing here, so a row with an empty cell ranks equal to any
        ' other row.
        If _X Is Nothing OrElse _Y Is Nothing Then
            Return 0
        End If

        'sort number with decimal which includes an IP address string
        _SortNumber = False

        Try

            Select Case SortName

                Case "IP"
                    '123.456.789.123
                    '000123000456000789000123000456000789000123000456000789000123000456000789
                    'if Longest IP is "192.168.100.255" then 12 digits will work
                    '000192000168000100000255000192000168000100000255000192000168000100000255
                    _Data = _X.Split(".")
                    If _Data.Length = 4 Then
                        _X = _Data(0).PadLeft(3, "0"c) &
                             _Data(1).PadLeft(3, "0"c) &
                             _Data(2).PadLeft(3, "0"c) &
                             _Data(3).PadLeft(3, "0"c)
                    End If

                    _Data = _Y.Split(".")
                    If _Data.Length = 4 Then
                        _Y = _Data(0).PadLeft(3, "0"c) &
                             _Data(1).PadLeft(3, "0"c) &
                             _Data(2).PadLeft(3, "0"c) &
                             _Data(3).PadLeft(3, "0"c)
                    End If

                    ' If either side is not all digits after padding, the text comparison below is
                    ' used instead.
                    If IsNumericStr(_X) AndAlso IsNumericStr(_Y) Then _SortNumber = True

                Case "Port", "SamplesPerSec", "MP3Bitrate"
                    If IsNumericStr(_X) AndAlso IsNumericStr(_Y) Then _SortNumber = True

                Case "Conn"
                    '0/0
                    '000000
                    _Data = _X.Split("/")
                    If _Data.Length = 2 Then
                        ' For example 3/12 becomes 003012, which Val then reads as 3012.
                        _X = _Data(0).PadLeft(3, "0"c) & _Data(1).PadLeft(3, "0"c)
                    End If

                    _Data = _Y.Split("/")
                    If _Data.Length = 2 Then
                        _Y = _Data(0).PadLeft(3, "0"c) & _Data(1).PadLeft(3, "0"c)
                    End If

                    If IsNumericStr(_X) AndAlso IsNumericStr(_Y) Then _SortNumber = True

                Case Else
            End Select

            If _SortNumber = True Then
                ' Val reads the padded digits as a Double, so 12-digit IP keys compare by value
                ' rather than as text.
                _Result = Val(_X).CompareTo(Val(_Y))
            Else
                _Result = _X.CompareTo(_Y)
            End If

            'if item 1 is equal to item 2 sort record by previous column
            If _Result = 0 Then
                If _Flag = False Then
                    _Flag = True
                    ' The recursive result keeps the previous column's own order and skips the
                    ' inversion below.
                    If PreviousServersSortName <> String.Empty AndAlso PreviousServersSortName <> SortName Then
                        Return Compare1(x, y, PreviousServersSortName, PreviousServersSortOrder)
                    End If
                End If
            End If

            If SortOrder = 1 Then _Result *= -1

            Return _Result

        Catch ex As Exception
            ' Any failure, such as a column name the grid lacks, ranks the two rows equal.
            Return 0
        End Try
    End Function

End Class
