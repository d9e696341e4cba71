' Renders two fixed grids of character blocks onto a Graphics surface. DrawHP536 lays out 288
' blocks as 8 columns of 36 rows, and DrawHP436 lays out 480 blocks as 20 columns of 24 rows. Both
' read _Data as Latin-1 bytes, one byte per block in column-major order, and read _Attributes as
' one bold flag per column. Column left edges build up as the loop moves right: 26 is added after
' a bold column and 13 after a normal one, and each row sits 12 units below the one before. Each
' block that has a data byte is handed to CommonX36HP with its position and bold state.
Imports System.Drawing.Drawing2D
Imports System.Text

Partial Public Class Display
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Walks blocks 0 to 287 in order. The order matters because curleft and bbold carry state from
    ''' one column to the next, so each column's left edge depends on the bold flags of all the
    ''' columns before it.
    ''' </summary>
    Private Sub DrawHP536(g As Graphics)
        Dim curblock As Integer
        Dim curleft As Integer = 0
        Dim line As Integer
        Dim p As Integer
        Dim curtop As Integer
        ' The array length is the trimmed length of the first 8 attribute characters, so a shorter
        ' or space-padded _Attributes gives fewer flags. An empty string gives a zero-length
        ' array, and every column then stays non-bold.
        Dim bold(Mid(_Attributes, 1, 8).Trim.Length - 1) As Boolean ' fixed start / lenght for HP ALU segments
        Dim s As SizeF
        Dim bbold As Boolean
        Dim running As Boolean
        ' Code page 28591 is ISO-8859-1, which maps each character code 0-255 to a single byte, so
        ' byte index equals character index and curblock can index the data directly. Character
        ' 220 is turned into a comma first.
        Dim a() As Byte = Encoding.GetEncoding(28591).GetBytes(_Data.Replace(Chr(220), ","))
        Using gp As New GraphicsPath
            ' Flags are read by position from the untrimmed string, one character per column, and
            ' converted with ToBool.
            For i = 0 To bold.Length - 1
                bold(i) = ToBool(Mid(_Attributes, i + 1, 1))
            Next
            ' Each 36-block range below is one column. Inside it, line is the row within the
            ' column, and the column's first block moves curleft and picks up that column's bold
            ' flag.
            For curblock = 0 To 287
                running = False
                Select Case curblock
                    Case Is < 36
                        line = curblock - 0
                        ' The first column starts at x = 0. Its flag is set before any width is
                        ' added, so it only affects where column 1 begins.
                        If curblock = 0 Then
                            curleft += 0
                            ' The length check keeps an empty attribute string from indexing a
                            ' zero-length array.
                            If bold.Length > 0 Then bbold = bold(0)
                        End If
                        running = True
                    Case Is < 72
                        line = curblock - 36
                        If curblock = 36 Then
                            ' bbold still holds the previous column's flag here, so the step
                            ' reflects the width of the column just finished: 13 after a normal
                            ' column, 26 after a bold one.
                            If Not bbold Then
                                curleft += 13
                            Else
                                curleft += 26
                            End If
                            ' When _Attributes has fewer than two flags, this column keeps the
                            ' previous bbold instead of resetting to non-bold.
                            If bold.Length > 1 Then bbold = bold(1)
                        End If
                        running = True
                    Case Is < 108
                        line = curblock - 72
                        If curblock = 72 Then
                            If Not bbold Then
                                curleft += 13
                            Else
                                curleft += 26
                            End If
                            If bold.Length > 2 Then bbold = bold(2)
                        End If
                        running = True
                    Case Is < 144
                        line = curblock - 108
                        If curblock = 108 Then
                            If Not bbold Then
                                curleft += 13
                            Else
                                curleft += 26
                            End If
                            If bold.Length > 3 Then bbold = bold(3)
                        End If
                        running = True
                    Case Is < 180
                        line = curblock - 144
                        If curblock = 144 Then
                            If Not bbold Then
                                curleft += 13
                            Else
                                curleft += 26
                            End If
                            If bold.Length > 4 Then bbold = bold(4)
                        End If
                        running = True
                    Case Is < 216
                        line = curblock - 180
                        If curblock = 180 Then
                            If Not bbold Then
                                curleft += 13
                            Else
                                curleft += 26
                            End If
                            If bold.Length > 5 Then bbold = bold(5)
                        End If
                        running = True
                    Case Is < 252
                        line = curblock - 216
                        If curblock = 216 Then
                            If Not bbold Then
                                curleft += 13
                            Else
                                curleft += 26
                            End If
                            If bold.Length > 6 Then bbold = bold(6)
                        End If
                        running = True
                    Case Is < 288
                        line = curblock - 252
                        ' Last column: if columns 0 to 6 are all non-bold, its left edge is 7 * 13
                        ' = 91, and each bold column among them adds another 13.
                        If curblock = 252 Then
                            If Not bbold Then
                                curleft += 13
                            Else
                                curleft += 26
                            End If
                            If bold.Length > 7 Then bbold = bold(7)
                        End If
                        running = True
                End Select
                ' p is always 0, so curtop is simply line * 12, putting row 0 at y = 0 and row 35
                ' at y = 420. Example: block 100 falls in the 72 to 107 range (column 2), so line
                ' = 28 and curtop = 336.
                p = 0
                curtop = p + line * 12
                ' Blocks past the end of the byte array are skipped, so a short _Data leaves the
                ' tail of the grid undrawn instead of failing. running is set in every case above,
                ' so the byte count is the real limit.
                If running AndAlso a.Length > curblock Then CommonX36HP(g, bbold, a, curblock, _ForePenWidth2, curtop, curleft, s, 1, 4, 11, 11, False)
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Same layout scheme as DrawHP536, but with 480 blocks arranged as 20 columns of 24 rows, and
    ''' True instead of False as the last CommonX36HP argument.
    ''' </summary>
    Private Sub DrawHP436(g As Graphics)
        Dim curblock As Integer
        Dim curleft As Integer = 0
        Dim line As Integer
        Dim p As Integer
        Dim curtop As Integer
        ' Up to 20 column flags are taken here, one per column. With fewer flags, later columns
        ' reuse the last flag that was read.
        Dim bold(Mid(_Attributes, 1, 20).Trim.Length - 1) As Boolean ' fixed start / lenght for HP ALU segments
        Dim s As SizeF
        Dim bbold As Boolean
        Dim running As Boolean
        ' Same Latin-1 conversion as DrawHP536: one byte per _Data character, with character 220
        ' replaced by a comma.
        Dim a() As Byte = Encoding.GetEncoding(28591).GetBytes(_Data.Replace(Chr(220), ","))
        Using gp As New GraphicsPath
            For i = 0 To bold.Length - 1
                bold(i) = ToBool(Mid(_Attributes, i + 1, 1))
            Next
            ' Column boundaries fall every 24 blocks (0, 24, 48 and so on up to 456), and each
            ' boundary advances curleft once.
            For curblock = 0 To 479
                running = False
                Select Case curblock
                    Case Is < 24
                        line = curblock - 0
                        If curblock = 0 Then
                            curleft += 0
                            If bold.Length > 0 Then bbold = bold(0)
                        End If
                        running = True
                    Case Is < 48
                        line = curblock - 24
                        If curblock = 24 Then
                            ' This width step uses column 0's flag, still held in bbold, before
                            ' the assignment below replaces it with column 1's flag.
                            If Not bbold Then
                                curleft += 13
                            Else
                                curleft += 26
                            End If
                            If bold.Length > 1 Then bbold = bold(1)
                        End If
                        running = True
                    Case Is < 72
                        line = curblock - 48
                        If curblock = 48 Then
                            If Not bbold Then
                                curleft += 13
                            Else
                                curleft += 26
                            End If
                            ' A flag index at or beyond the array length leaves bbold unchanged,
                            ' so a single-flag string makes every column share column 0's
                            ' boldness.
                            If bold.Length > 2 Then bbold = bold(2)
                        End If
                        running = True
                    Case Is < 96
                        line = curblock - 72
                        If curblock = 72 Then
                            If Not bbold Then
                                curleft += 13
                            Else
                                curleft += 26
                            End If
                            If bold.Length > 3 Then bbold = bold(3)
                        End If
                        running = True
                    Case Is < 120
                        line = curblock - 96
                        If curblock = 96 Then
                            If Not bbold Then
                                curleft += 13
                            Else
                                curleft += 26
                            End If
                            If bold.Length > 4 Then bbold = bold(4)
                        End If
                        running = True
                    Case Is < 144
                        line = curblock - 120
                        If curblock = 120 Then
                            If Not bbold Then
                                curleft += 13
                            Else
                                curleft += 26
                            End If
                            If bold.Length > 5 Then bbold = bold(5)
                        End If
                        running = True
                    Case Is < 168
                        line = curblock - 144
                        If curblock = 144 Then
                            If Not bbold Then
                                curleft += 13
                            Else
                                curleft += 26
                            End If
                            If bold.Length > 6 Then bbold = bold(6)
                        End If
                        running = True
                    Case Is < 192
                        line = curblock - 168
                        If curblock = 168 Then
                            If Not bbold Then
                                curleft += 13
                            Else
                                curleft += 26
                            End If
                            If bold.Length > 7 Then bbold = bold(7)
                        End If
                        running = True
                    Case Is < 216
                        line = curblock - 192
                        If curblock = 192 Then
                            If Not bbold Then
                                curleft += 13
                            Else
                                curleft += 26
                            End If
                            If bold.Length > 8 Then bbold = bold(8)
                        End If
                        running = True
                    Case Is < 240
                        line = curblock - 216
                        If curblock = 216 Then
                            If Not bbold Then
                                curleft += 13
                            Else
                                curleft += 26
                            End If
                            If bold.Length > 9 Then bbold = bold(9)
                        End If
                        running = True
                    Case Is < 264
                        line = curblock - 240
                        If curblock = 240 Then
                            If Not bbold Then
                                curleft += 13
                            Else
                                curleft += 26
                            End If
                            If bold.Length > 10 Then bbold = bold(10)
                        End If
                        running = True
                    Case Is < 288
                        line = curblock - 264
                        If curblock = 264 Then
                            If Not bbold Then
                                curleft += 13
                            Else
                                curleft += 26
                            End If
                            If bold.Length > 11 Then bbold = bold(11)
                        End If
                        running = True
                    Case Is < 312
                        line = curblock - 288
                        If curblock = 288 Then
                            If Not bbold Then
                                curleft += 13
                            Else
                                curleft += 26
                            End If
                            If bold.Length > 12 Then bbold = bold(12)
                        End If
                        running = True
                    Case Is < 336
                        line = curblock - 312
                        If curblock = 312 Then
                            If Not bbold Then
                                curleft += 13
                            Else
                                curleft += 26
                            End If
                            If bold.Length > 13 Then bbold = bold(13)
                        End If
                        running = True
                    Case Is < 360
                        line = curblock - 336
                        If curblock = 336 Then
                            If Not bbold Then
                                curleft += 13
                            Else
                                curleft += 26
                            End If
                            If bold.Length > 14 Then bbold = bold(14)
                        End If
                        running = True
                    Case Is < 384
                        line = curblock - 360
                        If curblock = 360 Then
                            If Not bbold Then
                                curleft += 13
                            Else
                                curleft += 26
                            End If
                            If bold.Length > 15 Then bbold = bold(15)
                        End If
                        running = True
                    Case Is < 408
                        line = curblock - 384
                        If curblock = 384 Then
                            If Not bbold Then
                                curleft += 13
                            Else
                                curleft += 26
                            End If
                            If bold.Length > 16 Then bbold = bold(16)
                        End If
                        running = True
                    Case Is < 432
                        line = curblock - 408
                        If curblock = 408 Then
                            If Not bbold Then
                                curleft += 13
                            Else
                                curleft += 26
                            End If
                            If bold.Length > 17 Then bbold = bold(17)
                        End If
                        running = True
                    Case Is < 456
                        line = curblock - 432
                        If curblock = 432 Then
                            If Not bbold Then
                                curleft += 13
                            Else
                                curleft += 26
                            End If
                            If bold.Length > 18 Then bbold = bold(18)
                        End If
                        running = True
                    ' The final column covers blocks 456 to 479. If all 19 earlier columns are
                    ' non-bold, its left edge is 19 * 13 = 247.
                    Case Is < 480
                        line = curblock - 456
                        If curblock = 456 Then
                            If Not bbold Then
                                curleft += 13
                            Else
                                curleft += 26
                            End If
                            ' This column's flag index comes from DMBLOCKSPACE780, and the flag is
                            ' read only when the bold array is longer than that value. Otherwise
                            ' the previous column's state carries over.
                            If bold.Length > DMBLOCKSPACE780 Then bbold = bold(DMBLOCKSPACE780)
                        End If
                        running = True
                End Select
                ' curtop = line * 12 with p fixed at 0, so the 24 rows span y = 0 to 276.
                p = 0
                curtop = p + line * 12
                ' Only blocks with a matching data byte are passed on. The trailing True is the
                ' one argument that differs from the DrawHP536 call.
                If running AndAlso a.Length > curblock Then CommonX36HP(g, bbold, a, curblock, _ForePenWidth2, curtop, curleft, s, 1, 4, 11, 11, True)
            Next
        End Using
    End Sub
End Class
