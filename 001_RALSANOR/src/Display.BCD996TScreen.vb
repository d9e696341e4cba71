' Renders a 16-column, 8-row character display onto a Graphics surface for a range of scanner
' radio types. Cell contents come from _Data and per-row and per-cell flags from _Attributes.
' Draw996 walks the 128 cells in order and places each row from a running count of tall rows. For
' each cell it either recognises a run of special byte codes and paints a multi-cell symbol or
' label, or draws the byte as a character with optional underline or inverse video. Which symbols
' and labels are recognised also depends on Main._RadioType, and drawing a tall-row arrow writes
' Main.ScannerData1.ScanSearchDownDirection as a side effect.
Option Compare Text

Imports System.Drawing.Drawing2D

Partial Public Class Display
    Inherits System.Windows.Forms.UserControl

#Region " Draw Methods - Uniden Model 996, 996T "


    ''' <summary>
    ''' Paints the whole display into g in one pass. It relies on these class fields being set
    ''' before painting: _Data, _Attributes, the fonts, pens and brushes, and the font size and
    ''' height fields. _Data is read as one byte per cell, row-major, 16 cells per row. _Attributes
    ''' holds eight row flags followed by one attribute character per cell. Apart from the
    ''' search-direction flag it may set on Main.ScannerData1, the code shown here only draws.
    ''' </summary>
    Private Sub Draw996(ByVal g As System.Drawing.Graphics)
        Dim PosY1, PosX1, PosY2, PosX2 As Integer
        Dim Count As Integer  ' Offset in 'Data' substring
        Dim x As Integer  ' Loop Control variable
        Dim LargeRow As Boolean
        ' Counts the tall rows placed so far. Each tall row occupies two 13-pixel slots, so every
        ' later row moves down one slot per earlier tall row, and a row that would fall past the
        ' eighth slot is skipped.
        Dim space As Integer 'Offset for cell that have icons that take up extra space
        ' One flag per row, sized from the trimmed length of the first eight characters of
        ' _Attributes, while the characters themselves are read from their untrimmed positions. If
        ' all eight are blank the array has length zero, no row sets LargeRow, and every row is
        ' drawn small.
        Dim Attr(Mid(_Attributes, 1, 8).Trim.Length - 1) As Boolean
        Dim txtSize As SizeF
        Dim exist_OK, retuj As Boolean

        ' Code page 28591 is ISO-8859-1, which maps characters 0 to 255 to single bytes of the
        ' same value. So d(i) is the code of the character in cell i, and the symbol codes above
        ' &H7F reach the byte tests unchanged.
        Dim d() As Byte = System.Text.Encoding.GetEncoding(28591).GetBytes(_Data)

        ' Offsets for Text
        Dim OffsetLgY As Integer = -(CInt(_LargeFontHeight / 2) - _LargeFontSize) - 8   ' Normaly 4 if Font Height is Even, and normaly 5 if Font Height is Odd
        ' Vertical text offsets that lift each glyph into its cell, built from half the font
        ' height minus the font size. CInt rounds halves to even, so a height of 21 gives 10 and a
        ' height of 23 gives 12. Example: large height 22 and size 14 give -(11 - 14) - 8 = -5;
        ' small height 16 and size 9 give -(8 - 9) - 6 = -5.
        Dim OffsetSmY As Integer = -(CInt(_SmallFontHeight / 2) - _SmallFontSize) - 6

        ' Scales the small-row underline and inverse height as 12 / PenWidthOffset. With
        ' _LargeFontSize 11 the factor is 1, so the inverse block is 13 pixels tall and the
        ' underline sits at PosY1 + 10. With size 22 the factor is 2, giving a block 7 tall and an
        ' underline at PosY1 + 4.
        Dim PenWidthOffset As Single = _LargeFontSize / 11

        ' One path object is reused for every triangle in the loop and is also handed to the GPS
        ' arrow helpers. Each use in this method calls Reset first. Using disposes the path when
        ' painting ends, including when a draw call throws.
        Using GP As New GraphicsPath

            '---------------------- Set attributes for each cell in Boolean array ------------------------
            For x = 0 To Attr.Length - 1
                ' Mid is one-based, so flag x is at position x + 1. ToBool turns each character
                ' into the row's tall-row flag.
                Attr(x) = ToBool(Mid(_Attributes, x + 1, 1))
            Next

            '---------------------------------- Draw all of the Items  -----------------------------------
            space = 0
            ' Count is the cell index: row = Count \ 16 and column = Count Mod 16. Branches that
            ' draw a symbol spanning several cells advance Count themselves. Because a VB For loop
            ' continues from the modified variable, the Next step then lands on the first cell
            ' after the symbol.
            For Count = 0 To 127
                ' Both flags are reset for each cell. exist_OK says the cell's row fits on screen;
                ' retuj says the cell is already drawn or must stay blank, which skips the plain
                ' character drawing.
                exist_OK = False
                retuj = False

                Select Case Count
                    ' Row 0. A row's position and height are fixed only at its first cell; the
                    ' other fifteen cells reuse PosY1 and LargeRow. Rows 0 to 3 are always placed
                    ' at PosY1 = 8 + (row + space) * 13. With row 0 tall, row 1 starts at 8 + (1 +
                    ' 1) * 13 = 34 instead of 21.
                    Case 0 To 15
                        PosX1 = Count - 0
                        If Count = 0 Then
                            PosY1 = 8 + ((0 + space) * 13)
                            ' When Attr has no entry for this row, LargeRow keeps the previous
                            ' row's value, or False for row 0.
                            If Attr.Length > 0 Then LargeRow = Attr(0)
                            If LargeRow = True Then
                                PosY2 = 24
                                ' space is increased only after this row's PosY1 is set, so the
                                ' extra slot moves the rows below it and not this one.
                                space += 1
                            Else
                                PosY2 = 12
                            End If
                        End If
                        exist_OK = True
                    Case 16 To 31
                        PosX1 = Count - 16
                        If Count = 16 Then
                            PosY1 = 8 + ((1 + space) * 13)
                            If Attr.Length > 1 Then LargeRow = Attr(1)
                            If LargeRow = True Then
                                PosY2 = 24
                                space += 1
                            Else
                                PosY2 = 12
                            End If
                        End If
                        exist_OK = True
                    Case 32 To 47
                        PosX1 = Count - 32
                        If Count = 32 Then
                            PosY1 = 8 + ((2 + space) * 13)
                            If Attr.Length > 2 Then LargeRow = Attr(2)
                            If LargeRow = True Then
                                PosY2 = 24
                                space += 1
                            Else
                                PosY2 = 12
                            End If
                        End If
                        exist_OK = True
                    Case 48 To 63
                        PosX1 = Count - 48
                        If Count = 48 Then
                            PosY1 = 8 + ((3 + space) * 13)
                            If Attr.Length > 3 Then LargeRow = Attr(3)
                            If LargeRow = True Then
                                PosY2 = 24
                                space += 1
                            Else
                                PosY2 = 12
                            End If
                        End If
                        exist_OK = True
                    Case 64 To 79
                        ' Rows 4 to 7 are drawn only while slots remain: row n needs space < 8 -
                        ' n, so rows plus extra slots never exceed eight. Example: with rows 0 and
                        ' 1 tall, space is 2, so row 4 starts at 8 + 6 * 13 = 86 and row 5 at 99.
                        ' Rows 6 and 7 need space below 2 and 1, so they are skipped and their 32
                        ' cells keep exist_OK False.
                        If space < 4 Then
                            PosX1 = Count - 64
                            If Count = 64 Then
                                PosY1 = 8 + ((4 + space) * 13)
                                If Attr.Length > 4 Then LargeRow = Attr(4)
                                If LargeRow = True Then
                                    PosY2 = 24
                                    space += 1
                                Else
                                    PosY2 = 12
                                End If
                            End If
                            exist_OK = True
                        End If
                    Case 80 To 95
                        If space < 3 Then
                            PosX1 = Count - 80
                            If Count = 80 Then
                                PosY1 = 8 + ((5 + space) * 13)
                                If Attr.Length > 5 Then LargeRow = Attr(5)
                                If LargeRow = True Then
                                    PosY2 = 24
                                    space += 1
                                Else
                                    PosY2 = 12
                                End If
                            End If
                            exist_OK = True
                        End If
                    Case 96 To 111
                        If space < 2 Then
                            PosX1 = Count - 96
                            If Count = 96 Then
                                PosY1 = 8 + ((6 + space) * 13)
                                If Attr.Length > 6 Then LargeRow = Attr(6)
                                If LargeRow = True Then
                                    PosY2 = 24
                                    space += 1
                                Else
                                    PosY2 = 12
                                End If
                            End If
                            exist_OK = True
                        End If
                    Case 112 To 127
                        ' Row 7 fits only when no earlier row was tall.
                        If space < 1 Then
                            PosX1 = Count - 112
                            If Count = 112 Then
                                PosY1 = 8 + ((7 + space) * 13)
                                If Attr.Length > 7 Then LargeRow = Attr(7)
                                If LargeRow = True Then
                                    PosY2 = 24
                                    space += 1
                                Else
                                    PosY2 = 12
                                End If
                            End If
                            exist_OK = True
                        End If
                End Select

                ' Left edge of the cell. Cells are 17 pixels apart starting at 5, so column 0 is
                ' at 5, column 3 at 56 and column 15 at 260. A few fixed-position symbols below
                ' compute x from PosX1 * 16 instead.
                PosX2 = 5 + PosX1 * 17

                ' Cells in skipped rows and cells past the end of _Data are not drawn at all, not
                ' even their underline or inverse attribute.
                If (exist_OK = True) AndAlso (d.Length > Count) Then
                    ' Small rows. The chain below tests each known byte sequence starting at this
                    ' cell, and the first match wins. A match paints its symbol or label and sets
                    ' retuj, so the plain character step is skipped. It also adds to Count the
                    ' number of extra cells the symbol covers, for example Count += 3 for a
                    ' four-cell label. A longer sequence sharing a prefix with a shorter one must
                    ' stay above it, as the &HA1 &HA2 group shows.
                    If Not LargeRow Then
                        ' Two-cell outline symbol with a filled triangle in its lower right. Count
                        ' is not advanced, so the loop still visits the second cell. For some
                        ' radio types, the Case 15 check below keeps that cell blank when the pair
                        ' ends row 0.
                        If (d(Count + 0) = &H83) AndAlso (d(Count + 1) = &H84) Then

                            g.DrawRectangle(_ForePenWidth2, PosX2 + 7, PosY1 + 3, 18, 11)
                            g.DrawRectangle(_ForePenWidth2, PosX2 + 3, PosY1 + 6, 4, 5)

                            Dim p() As Point = {New Point(PosX2 + 25, PosY1 + 5), New Point(PosX2 + 25, PosY1 + 14), New Point(PosX2 + 15, PosY1 + 14)}
                            g.FillPolygon(_ForeBrush, p)

                            retuj = True

                        ElseIf (d(Count + 0) = &H85) AndAlso (d(Count + 1) = &H86) Then

                            ' Drawn only for the listed radio types. For any other type, no later
                            ' ElseIf is tried and retuj stays False, so the first byte falls
                            ' through to ordinary character drawing.
                            Select Case Main._RadioType
                                Case Main.RadioType.BCT15X,
                                    Main.RadioType.BR330T,
                                    Main.RadioType.BC346XT,
                                    Main.RadioType.BC346XTC,
                                    Main.RadioType.BCD325P2,
                                    Main.RadioType.BCD396T,
                                    Main.RadioType.BCD396XT,
                                    Main.RadioType.BCD996XT,
                                    Main.RadioType.BCD996P2,
                                    Main.RadioType.BR8600T,
                                    Main.RadioType.UBC125XLT,
                                    Main.RadioType.UBC126AT

                                    g.DrawLine(_ForePenWidth2, PosX2 + 8, PosY1 + 8, PosX2 + 22, PosY1 + 8)
                                    g.DrawLine(_ForePenWidth2, PosX2 + 9, PosY1 + 8, PosX2 + 9, PosY1 + 15)
                                    g.DrawLine(_ForePenWidth2, PosX2 + 16, PosY1 + 8, PosX2 + 16, PosY1 + 15)
                                    g.DrawEllipse(_ForePenWidth2, PosX2 + 22, PosY1 + 3, 8, 9)

                                    ' The ellipse ends 30 pixels right of PosX2, inside the second
                                    ' cell that this advance consumes.
                                    Count += 1
                                    retuj = True
                            End Select

                        ElseIf (d.Length > (Count + 17)) AndAlso (d(Count + 0) = &H87) AndAlso (d(Count + 1) = &H88) AndAlso (d(Count + 16) = &H89) AndAlso (d(Count + 17) = &H8A) Then
                            ' Two-by-two symbol. It needs this pair plus a matching pair 16 cells
                            ' later, directly below in the next row, which is why the length check
                            ' covers Count + 17. Its lines run from three pixels above PosY1 to
                            ' about two small rows down, one pixel row per call.
                            g.DrawLine(_ForePen, PosX2 + 17, PosY1 + 1 - 3, PosX2 + 18, PosY1 + 1 - 3)
                            g.DrawLine(_ForePen, PosX2 + 17, PosY1 + 2 - 3, PosX2 + 18, PosY1 + 2 - 3)
                            g.DrawLine(_ForePen, PosX2 + 17, PosY1 + 3 - 3, PosX2 + 18, PosY1 + 3 - 3)
                            g.DrawLine(_ForePen, PosX2 + 17, PosY1 + 4 - 3, PosX2 + 18, PosY1 + 4 - 3)

                            g.DrawLine(_ForePen, PosX2 + 13, PosY1 + 5 - 3, PosX2 + 22, PosY1 + 5 - 3)
                            g.DrawLine(_ForePen, PosX2 + 13, PosY1 + 6 - 3, PosX2 + 22, PosY1 + 6 - 3)

                            g.DrawLine(_ForePen, PosX2 + 11, PosY1 + 7 - 3, PosX2 + 12, PosY1 + 7 - 3)
                            g.DrawLine(_ForePen, PosX2 + 23, PosY1 + 7 - 3, PosX2 + 24, PosY1 + 7 - 3)
                            g.DrawLine(_ForePen, PosX2 + 11, PosY1 + 8 - 3, PosX2 + 12, PosY1 + 8 - 3)
                            g.DrawLine(_ForePen, PosX2 + 23, PosY1 + 8 - 3, PosX2 + 24, PosY1 + 8 - 3)

                            g.DrawLine(_ForePen, PosX2 + 9, PosY1 + 9 - 3, PosX2 + 10, PosY1 + 9 - 3)
                            g.DrawLine(_ForePen, PosX2 + 15, PosY1 + 9 - 3, PosX2 + 20, PosY1 + 9 - 3)
                            g.DrawLine(_ForePen, PosX2 + 25, PosY1 + 9 - 3, PosX2 + 26, PosY1 + 9 - 3)
                            g.DrawLine(_ForePen, PosX2 + 9, PosY1 + 10 - 3, PosX2 + 10, PosY1 + 10 - 3)
                            g.DrawLine(_ForePen, PosX2 + 15, PosY1 + 10 - 3, PosX2 + 20, PosY1 + 10 - 3)
                            g.DrawLine(_ForePen, PosX2 + 25, PosY1 + 10 - 3, PosX2 + 26, PosY1 + 10 - 3)

                            g.DrawLine(_ForePen, PosX2 + 7, PosY1 + 11 - 3, PosX2 + 8, PosY1 + 11 - 3)
                            g.DrawLine(_ForePen, PosX2 + 13, PosY1 + 11 - 3, PosX2 + 14, PosY1 + 11 - 3)
                            g.DrawLine(_ForePen, PosX2 + 21, PosY1 + 11 - 3, PosX2 + 22, PosY1 + 11 - 3)
                            g.DrawLine(_ForePen, PosX2 + 7, PosY1 + 12 - 3, PosX2 + 8, PosY1 + 12 - 3)
                            g.DrawLine(_ForePen, PosX2 + 13, PosY1 + 12 - 3, PosX2 + 14, PosY1 + 12 - 3)
                            g.DrawLine(_ForePen, PosX2 + 21, PosY1 + 12 - 3, PosX2 + 22, PosY1 + 12 - 3)

                            g.DrawLine(_ForePen, PosX2 + 3, PosY1 + 13 - 3, PosX2 + 8, PosY1 + 13 - 3)
                            g.DrawLine(_ForePen, PosX2 + 13, PosY1 + 13 - 3, PosX2 + 14, PosY1 + 13 - 3)
                            g.DrawLine(_ForePen, PosX2 + 27, PosY1 + 13 - 3, PosX2 + 30, PosY1 + 13 - 3)
                            g.DrawLine(_ForePen, PosX2 + 3, PosY1 + 14 - 3, PosX2 + 8, PosY1 + 14 - 3)
                            g.DrawLine(_ForePen, PosX2 + 13, PosY1 + 14 - 3, PosX2 + 14, PosY1 + 14 - 3)
                            g.DrawLine(_ForePen, PosX2 + 27, PosY1 + 14 - 3, PosX2 + 30, PosY1 + 14 - 3)

                            g.DrawLine(_ForePen, PosX2 + 7, PosY1 + 15 - 3, PosX2 + 8, PosY1 + 15 - 3)
                            g.DrawLine(_ForePen, PosX2 + 13, PosY1 + 15 - 3, PosX2 + 14, PosY1 + 15 - 3)
                            g.DrawLine(_ForePen, PosX2 + 21, PosY1 + 15 - 3, PosX2 + 22, PosY1 + 15 - 3)
                            g.DrawLine(_ForePen, PosX2 + 7, PosY1 + 16 - 3, PosX2 + 8, PosY1 + 16 - 3)
                            g.DrawLine(_ForePen, PosX2 + 13, PosY1 + 16 - 3, PosX2 + 14, PosY1 + 16 - 3)
                            g.DrawLine(_ForePen, PosX2 + 21, PosY1 + 16 - 3, PosX2 + 22, PosY1 + 16 - 3)

                            g.DrawLine(_ForePen, PosX2 + 9, PosY1 + 17 - 3, PosX2 + 10, PosY1 + 17 - 3)
                            g.DrawLine(_ForePen, PosX2 + 15, PosY1 + 17 - 3, PosX2 + 20, PosY1 + 17 - 3)
                            g.DrawLine(_ForePen, PosX2 + 25, PosY1 + 17 - 3, PosX2 + 26, PosY1 + 17 - 3)
                            g.DrawLine(_ForePen, PosX2 + 9, PosY1 + 18 - 3, PosX2 + 10, PosY1 + 18 - 3)
                            g.DrawLine(_ForePen, PosX2 + 15, PosY1 + 18 - 3, PosX2 + 20, PosY1 + 18 - 3)
                            g.DrawLine(_ForePen, PosX2 + 25, PosY1 + 18 - 3, PosX2 + 26, PosY1 + 18 - 3)

                            g.DrawLine(_ForePen, PosX2 + 11, PosY1 + DMBLOCKSPACE780 - 3, PosX2 + 12, PosY1 + DMBLOCKSPACE780 - 3)
                            g.DrawLine(_ForePen, PosX2 + 23, PosY1 + DMBLOCKSPACE780 - 3, PosX2 + 24, PosY1 + DMBLOCKSPACE780 - 3)
                            g.DrawLine(_ForePen, PosX2 + 11, PosY1 + 20 - 3, PosX2 + 12, PosY1 + 20 - 3)
                            g.DrawLine(_ForePen, PosX2 + 23, PosY1 + 20 - 3, PosX2 + 24, PosY1 + 20 - 3)

                            g.DrawLine(_ForePen, PosX2 + 13, PosY1 + 21 - 3, PosX2 + 22, PosY1 + 21 - 3)
                            g.DrawLine(_ForePen, PosX2 + 13, PosY1 + 22 - 3, PosX2 + 22, PosY1 + 22 - 3)

                            g.DrawLine(_ForePen, PosX2 + 17, PosY1 + 23 - 3, PosX2 + 18, PosY1 + 23 - 3)
                            g.DrawLine(_ForePen, PosX2 + 17, PosY1 + 24 - 3, PosX2 + 18, PosY1 + 24 - 3)
                            g.DrawLine(_ForePen, PosX2 + 17, PosY1 + 25 - 3, PosX2 + 18, PosY1 + 25 - 3)
                            g.DrawLine(_ForePen, PosX2 + 17, PosY1 + 26 - 3, PosX2 + 18, PosY1 + 26 - 3)

                            ' Only the two cells in this row are consumed. The lower pair is kept
                            ' blank by the Case 78 check, and only when the symbol starts at cell
                            ' 62.
                            Count += 1
                            retuj = True

                        ElseIf (d(Count + 0) = &H8B) Then
                            ' Single-cell inverse letter: a foreground block with the letter
                            ' painted in the background brush. Count += 0 means the symbol covers
                            ' only this cell.
                            g.FillRectangle(_ForeBrush, PosX2 + 2, PosY1 + 0, 10, 13)
                            g.DrawString("F", _specialfont, _BackBrush, PosX2 + 0, PosY1 - 2)
                            Count += 0
                            retuj = True
                        ElseIf (d(Count + 0) = &H8C) Then
                            g.FillRectangle(_ForeBrush, PosX2 + 2, PosY1 + 0, 10, 13)
                            g.DrawString("P", _specialfont, _BackBrush, PosX2 + 0, PosY1 - 2)
                            Count += 0
                            retuj = True

                        ElseIf (d(Count + 0) = &H8D) AndAlso (d(Count + 1) = &H8E) AndAlso (d(Count + 2) = &H8F) AndAlso (d(Count + 3) = &H90) Then
                            ' Labels are spread one letter per cell at 16-pixel steps, each letter
                            ' one pixel further left than the grid. Four letters take four cells,
                            ' so Count += 3 moves past them.
                            g.DrawString("H", _smallfont, _ForeBrush, PosX2 + 0 + 1, PosY1 + OffsetSmY)
                            g.DrawString("O", _smallfont, _ForeBrush, PosX2 + 16 + 0, PosY1 + OffsetSmY)
                            g.DrawString("L", _smallfont, _ForeBrush, PosX2 + 32 - 1, PosY1 + OffsetSmY)
                            g.DrawString("D", _smallfont, _ForeBrush, PosX2 + 48 - 2, PosY1 + OffsetSmY)
                            Count += 3
                            retuj = True

                        ElseIf (d(Count + 0) = &H91) AndAlso (d(Count + 1) = &H92) AndAlso (d(Count + 2) = &H93) AndAlso (d(Count + 3) = &H94) Then
                            g.DrawString("D", _smallfont, _ForeBrush, PosX2 + 0 + 1, PosY1 + OffsetSmY)
                            g.DrawString("S", _smallfont, _ForeBrush, PosX2 + 16 + 0, PosY1 + OffsetSmY)
                            g.DrawString("K", _smallfont, _ForeBrush, PosX2 + 32 - 1, PosY1 + OffsetSmY)
                            g.DrawString("P", _smallfont, _ForeBrush, PosX2 + 48 - 2, PosY1 + OffsetSmY)
                            Count += 3
                            retuj = True

                        ElseIf (d(Count + 0) = &H95) AndAlso (d(Count + 1) = &H96) AndAlso (d(Count + 2) = &H97) Then
                            g.DrawString("L", _smallfont, _ForeBrush, PosX2 + 0 + 1, PosY1 + OffsetSmY)
                            g.DrawString("/", _smallfont, _ForeBrush, PosX2 + 16 + 0, PosY1 + OffsetSmY)
                            g.DrawString("O", _smallfont, _ForeBrush, PosX2 + 32 - 1, PosY1 + OffsetSmY)
                            Count += 2
                            retuj = True

                        ElseIf (d(Count + 0) = &H98) AndAlso (d(Count + 1) = &H99) AndAlso (d(Count + 2) = &H9A) Then
                            g.DrawString("A", _smallfont, _ForeBrush, PosX2 + 0 + 1, PosY1 + OffsetSmY)
                            g.DrawString("M", _smallfont, _ForeBrush, PosX2 + 16 + 0, PosY1 + OffsetSmY)
                            Count += 2
                            retuj = True

                        ElseIf (d(Count + 0) = &H9B) AndAlso (d(Count + 1) = &H9C) AndAlso (d(Count + 2) = &H9A) Then
                            ' This three-byte form and the four-byte form below share their first
                            ' two bytes but differ in the third, so their order does not change
                            ' which one matches.
                            g.DrawString("F", _smallfont, _ForeBrush, PosX2 + 0 + 1, PosY1 + OffsetSmY)
                            g.DrawString("M", _smallfont, _ForeBrush, PosX2 + 16 + 0, PosY1 + OffsetSmY)
                            Count += 2
                            retuj = True

                        ElseIf (d(Count + 0) = &H9B) AndAlso (d(Count + 1) = &H9C) AndAlso (d(Count + 2) = &HB9) AndAlso (d(Count + 3) = &HBA) Then
                            g.DrawString("F", _smallfont, _ForeBrush, PosX2 + 0 + 1, PosY1 + OffsetSmY)
                            g.DrawString("M", _smallfont, _ForeBrush, PosX2 + 16 + 0, PosY1 + OffsetSmY)
                            g.DrawString("B", _smallfont, _ForeBrush, PosX2 + 32 - 1, PosY1 + OffsetSmY)
                            Count += 3
                            retuj = True

                        ElseIf (d(Count + 0) = &H9D) AndAlso (d(Count + 1) = &H9E) AndAlso (d(Count + 2) = &H9C) AndAlso (d(Count + 3) = &H9A) Then
                            g.DrawString("N", _smallfont, _ForeBrush, PosX2 + 0 + 1, PosY1 + OffsetSmY)
                            g.DrawString("F", _smallfont, _ForeBrush, PosX2 + 16 + 0, PosY1 + OffsetSmY)
                            g.DrawString("M", _smallfont, _ForeBrush, PosX2 + 32 - 1, PosY1 + OffsetSmY)
                            Count += 3
                            retuj = True

                        ElseIf (d(Count + 0) = &H9F) AndAlso (d(Count + 1) = &HA0) AndAlso (d(Count + 2) = &H9C) AndAlso (d(Count + 3) = &H9A) Then
                            g.DrawString("W", _smallfont, _ForeBrush, PosX2 + 0 + 1, PosY1 + OffsetSmY)
                            g.DrawString("F", _smallfont, _ForeBrush, PosX2 + 16 + 0, PosY1 + OffsetSmY)
                            g.DrawString("M", _smallfont, _ForeBrush, PosX2 + 32 - 1, PosY1 + OffsetSmY)
                            Count += 3
                            retuj = True

                        ElseIf (d(Count + 0) = &H92) Then
                            ' Single-cell inverse letter with a block one pixel wider than the
                            ' &H8B and &H8C cells.
                            g.FillRectangle(_ForeBrush, PosX2 + 2, PosY1 + 0, 11, 13)
                            g.DrawString("C", _specialfont, _BackBrush, PosX2 + 0, PosY1 - 2)
                            Count += 0
                            retuj = True

                        ElseIf (d(Count + 0) = &H93) AndAlso (d(Count + 1) = &H94) AndAlso (d(Count + 2) = &H96) AndAlso (d(Count + 3) = &H97) Then
                            g.DrawString("T", _smallfont, _ForeBrush, PosX2 + 0 + 1, PosY1 + OffsetSmY)
                            g.DrawString("L", _smallfont, _ForeBrush, PosX2 + 16 + 2, PosY1 + OffsetSmY)
                            g.DrawString("/", _smallfont, _ForeBrush, PosX2 + 32 + 1, PosY1 + OffsetSmY)
                            g.DrawString("O", _smallfont, _ForeBrush, PosX2 + 48 - 0, PosY1 + OffsetSmY)
                            Count += 3
                            retuj = True

                        ElseIf (d(Count + 0) = &HA1) AndAlso (d(Count + 1) = &HA2) AndAlso (d(Count + 2) = &H91) Then
                            ' The three &HA1 &HA2 forms are tested longest first; moving the bare
                            ' pair above these two would hide them. This form tests three bytes
                            ' but draws four characters and advances Count by 3, so the fourth
                            ' cell is covered whatever it holds.
                            g.DrawString("P", _smallfont, _ForeBrush, PosX2 + 0 + 1, PosY1 + OffsetSmY)
                            g.DrawString("R", _smallfont, _ForeBrush, PosX2 + 16 + 0, PosY1 + OffsetSmY)
                            g.DrawString("I", _smallfont, _ForeBrush, PosX2 + 32 - 1, PosY1 + OffsetSmY)
                            g.DrawString("+", _smallfont, _ForeBrush, PosX2 + 48 - 2, PosY1 + OffsetSmY - 1)
                            Count += 3
                            retuj = True

                        ElseIf (d(Count + 0) = &HA1) AndAlso (d(Count + 1) = &HA2) AndAlso (d(Count + 2) = &HA4) AndAlso (d(Count + 3) = &HA5) Then
                            ' Five characters at 13-pixel steps (16 minus 3 per letter) fitted
                            ' into four cells. Count += 3 skips the other three.
                            g.DrawString("G", _smallfont, _ForeBrush, PosX2 + 0 + 0, PosY1 + OffsetSmY)
                            g.DrawString("-", _smallfont, _ForeBrush, PosX2 + 16 - 3, PosY1 + OffsetSmY)
                            g.DrawString("A", _smallfont, _ForeBrush, PosX2 + 32 - 6, PosY1 + OffsetSmY)
                            g.DrawString("T", _smallfont, _ForeBrush, PosX2 + 48 - 9, PosY1 + OffsetSmY)
                            g.DrawString("T", _smallfont, _ForeBrush, PosX2 + 64 - 12, PosY1 + OffsetSmY)
                            Count += 3
                            retuj = True

                        ElseIf (d(Count + 0) = &HA1) AndAlso (d(Count + 1) = &HA2) Then
                            ' The bare pair fits three letters into two cells at offsets 0, 13 and
                            ' 24 pixels. Count += 1 consumes the second cell.
                            g.DrawString("P", _smallfont, _ForeBrush, PosX2 + 0 - 0, PosY1 + OffsetSmY)
                            g.DrawString("R", _smallfont, _ForeBrush, PosX2 + 16 - 3, PosY1 + OffsetSmY)
                            g.DrawString("I", _smallfont, _ForeBrush, PosX2 + 32 - 8, PosY1 + OffsetSmY)
                            Count += 1
                            retuj = True

                        ElseIf (d(Count + 0) = &HA3) AndAlso (d(Count + 1) = &HA4) AndAlso (d(Count + 2) = &HA5) Then
                            g.DrawString("A", _smallfont, _ForeBrush, PosX2 + 0 + 1, PosY1 + OffsetSmY)
                            g.DrawString("T", _smallfont, _ForeBrush, PosX2 + 16 + 0, PosY1 + OffsetSmY)
                            g.DrawString("T", _smallfont, _ForeBrush, PosX2 + 32 - 1, PosY1 + OffsetSmY)
                            Count += 2
                            retuj = True

                        ElseIf (d(Count + 0) = &HA6) Then
                            ' These five branches draw a rising row of 4-pixel-wide bars, one more
                            ' bar per code. Each bar is 8 pixels right of the last and 2 pixels
                            ' taller, and all end at PosY1 + 14, for example 7 + 7 and -1 + 15.
                            ' Every form consumes two cells via Count += 1, although the wider
                            ' sets reach into later cells.
                            g.FillRectangle(_ForeBrush, PosX2 + 0, PosY1 + 7, 4, 7)
                            Count += 1
                            retuj = True

                        ElseIf (d(Count + 0) = &HA7) Then
                            g.FillRectangle(_ForeBrush, PosX2 + 0, PosY1 + 7, 4, 7)
                            g.FillRectangle(_ForeBrush, PosX2 + 8, PosY1 + 5, 4, 9)
                            Count += 1
                            retuj = True

                        ElseIf (d(Count + 0) = &HA8) AndAlso (d(Count + 1) = &HA9) Then
                            g.FillRectangle(_ForeBrush, PosX2 + 0, PosY1 + 7, 4, 7)
                            g.FillRectangle(_ForeBrush, PosX2 + 8, PosY1 + 5, 4, 9)
                            g.FillRectangle(_ForeBrush, PosX2 + 16, PosY1 + 3, 4, 11)
                            Count += 1
                            retuj = True

                        ElseIf (d(Count + 0) = &HAA) AndAlso (d(Count + 1) = &HAB) Then
                            g.FillRectangle(_ForeBrush, PosX2 + 0, PosY1 + 7, 4, 7)
                            g.FillRectangle(_ForeBrush, PosX2 + 8, PosY1 + 5, 4, 9)
                            g.FillRectangle(_ForeBrush, PosX2 + 16, PosY1 + 3, 4, 11)
                            g.FillRectangle(_ForeBrush, PosX2 + 24, PosY1 + 1, 4, 13)
                            Count += 1
                            retuj = True

                        ElseIf (d(Count + 0) = &HAC) AndAlso (d(Count + 1) = &HAD) Then
                            g.FillRectangle(_ForeBrush, PosX2 + 0, PosY1 + 7, 4, 7)
                            g.FillRectangle(_ForeBrush, PosX2 + 8, PosY1 + 5, 4, 9)
                            g.FillRectangle(_ForeBrush, PosX2 + 16, PosY1 + 3, 4, 11)
                            g.FillRectangle(_ForeBrush, PosX2 + 24, PosY1 + 1, 4, 13)
                            g.FillRectangle(_ForeBrush, PosX2 + 32, PosY1 + -1, 4, 15)
                            Count += 1
                            retuj = True

                        ElseIf (d(Count + 0) = &HAE) Then
                            ' The four codes &HAE, &HAF, &HB0 and &HB4 combine a 5 x 8 block and a
                            ' 5 x 1 dash in left and right slots. Their x adds PosX1 on top of
                            ' PosX2, so the marks shift right one pixel per column. Example:
                            ' column 3 gives PosX2 = 56 and the left mark at 56 + 2 + 3 = 61.
                            g.FillRectangle(_ForeBrush, PosX2 + 2 + PosX1, PosY1 + 0, 5.0F, 8.0F)
                            g.FillRectangle(_ForeBrush, PosX2 + 11 + PosX1, PosY1 + 6 + 1, 5, 1)
                            Count += 0
                            retuj = True

                        ElseIf (d(Count + 0) = &HAF) Then
                            g.FillRectangle(_ForeBrush, PosX2 + 2 + PosX1, PosY1 + 6 + 1, 5, 1)
                            g.FillRectangle(_ForeBrush, PosX2 + 11 + PosX1, PosY1 + 0, 5.0F, 8.0F)
                            Count += 0
                            retuj = True

                        ElseIf (d(Count + 0) = &HB0) Then
                            g.FillRectangle(_ForeBrush, PosX2 + 2 + PosX1, PosY1 + 0, 5.0F, 8.0F)
                            g.FillRectangle(_ForeBrush, PosX2 + 11 + PosX1, PosY1 + 0, 5.0F, 8.0F)
                            Count += 0
                            retuj = True

                        ElseIf (d(Count + 0) = &HB4) Then
                            g.FillRectangle(_ForeBrush, PosX2 + 2 + PosX1, PosY1 + 6 + 1, 5, 1)
                            g.FillRectangle(_ForeBrush, PosX2 + 11 + PosX1, PosY1 + 6 + 1, 5, 1)
                            Count += 0
                            retuj = True


                        ElseIf (d.Length > (Count + 17)) AndAlso (d(Count + 0) = &HB5) AndAlso (d(Count + 1) = &HB6) AndAlso (d(Count + 16) = &HB7) AndAlso (d(Count + 17) = &HB8) Then
                            ' Second two-by-two symbol, with the same 16-cell-apart test as the
                            ' earlier one but starting five pixels above PosY1. Its lower half is
                            ' skipped by Case 78 only when it starts at cell 62.
                            g.DrawLine(_ForePen, PosX2 + 13, PosY1 + 1 - 5, PosX2 + 22, PosY1 + 1 - 5)
                            g.DrawLine(_ForePen, PosX2 + 13, PosY1 + 2 - 5, PosX2 + 22, PosY1 + 2 - 5)
                            g.DrawLine(_ForePen, PosX2 + 13, PosY1 + 3 - 5, PosX2 + 16, PosY1 + 3 - 5)
                            g.DrawLine(_ForePen, PosX2 + DMBLOCKSPACE780, PosY1 + 3 - 5, PosX2 + 22, PosY1 + 3 - 5)
                            g.DrawLine(_ForePen, PosX2 + 13, PosY1 + 4 - 5, PosX2 + 16, PosY1 + 4 - 5)
                            g.DrawLine(_ForePen, PosX2 + DMBLOCKSPACE780, PosY1 + 4 - 5, PosX2 + 22, PosY1 + 4 - 5)

                            g.DrawLine(_ForePen, PosX2 + 11, PosY1 + 5 - 5, PosX2 + 16, PosY1 + 5 - 5)
                            g.DrawLine(_ForePen, PosX2 + DMBLOCKSPACE780, PosY1 + 5 - 5, PosX2 + 24, PosY1 + 5 - 5)
                            g.DrawLine(_ForePen, PosX2 + 11, PosY1 + 6 - 5, PosX2 + 16, PosY1 + 6 - 5)
                            g.DrawLine(_ForePen, PosX2 + DMBLOCKSPACE780, PosY1 + 6 - 5, PosX2 + 24, PosY1 + 6 - 5)

                            g.DrawLine(_ForePen, PosX2 + 9, PosY1 + 7 - 5, PosX2 + 12, PosY1 + 7 - 5)
                            g.DrawLine(_ForePen, PosX2 + 23, PosY1 + 7 - 5, PosX2 + 26, PosY1 + 7 - 5)
                            g.DrawLine(_ForePen, PosX2 + 9, PosY1 + 8 - 5, PosX2 + 12, PosY1 + 8 - 5)
                            g.DrawLine(_ForePen, PosX2 + 23, PosY1 + 8 - 5, PosX2 + 26, PosY1 + 8 - 5)

                            g.DrawLine(_ForePen, PosX2 + 7, PosY1 + 9 - 5, PosX2 + 10, PosY1 + 9 - 5)
                            g.DrawLine(_ForePen, PosX2 + 13, PosY1 + 9 - 5, PosX2 + 22, PosY1 + 9 - 5)
                            g.DrawLine(_ForePen, PosX2 + 25, PosY1 + 9 - 5, PosX2 + 28, PosY1 + 9 - 5)

                            g.DrawLine(_ForePen, PosX2 + 7, PosY1 + 10 - 5, PosX2 + 10, PosY1 + 10 - 5)
                            g.DrawLine(_ForePen, PosX2 + 13, PosY1 + 10 - 5, PosX2 + 22, PosY1 + 10 - 5)
                            g.DrawLine(_ForePen, PosX2 + 25, PosY1 + 10 - 5, PosX2 + 28, PosY1 + 10 - 5)

                            g.DrawLine(_ForePen, PosX2 + 1, PosY1 + 11 - 5, PosX2 + 8, PosY1 + 11 - 5)
                            g.DrawLine(_ForePen, PosX2 + 11, PosY1 + 11 - 5, PosX2 + 14, PosY1 + 11 - 5)
                            g.DrawLine(_ForePen, PosX2 + 21, PosY1 + 11 - 5, PosX2 + 24, PosY1 + 11 - 5)
                            g.DrawLine(_ForePen, PosX2 + 27, PosY1 + 11 - 5, PosX2 + 32, PosY1 + 11 - 5)

                            g.DrawLine(_ForePen, PosX2 + 1, PosY1 + 12 - 5, PosX2 + 8, PosY1 + 12 - 5)
                            g.DrawLine(_ForePen, PosX2 + 11, PosY1 + 12 - 5, PosX2 + 14, PosY1 + 12 - 5)
                            g.DrawLine(_ForePen, PosX2 + 21, PosY1 + 12 - 5, PosX2 + 24, PosY1 + 12 - 5)
                            g.DrawLine(_ForePen, PosX2 + 27, PosY1 + 12 - 5, PosX2 + 32, PosY1 + 12 - 5)

                            g.DrawLine(_ForePen, PosX2 + 1, PosY1 + 13 - 5, PosX2 + 6, PosY1 + 13 - 5)
                            g.DrawLine(_ForePen, PosX2 + 9, PosY1 + 13 - 5, PosX2 + 12, PosY1 + 13 - 5)
                            g.DrawLine(_ForePen, PosX2 + 15, PosY1 + 13 - 5, PosX2 + 20, PosY1 + 13 - 5)
                            g.DrawLine(_ForePen, PosX2 + 23, PosY1 + 13 - 5, PosX2 + 32, PosY1 + 13 - 5)

                            g.DrawLine(_ForePen, PosX2 + 1, PosY1 + 14 - 5, PosX2 + 6, PosY1 + 14 - 5)
                            g.DrawLine(_ForePen, PosX2 + 9, PosY1 + 14 - 5, PosX2 + 12, PosY1 + 14 - 5)
                            g.DrawLine(_ForePen, PosX2 + 15, PosY1 + 14 - 5, PosX2 + 20, PosY1 + 14 - 5)
                            g.DrawLine(_ForePen, PosX2 + 23, PosY1 + 14 - 5, PosX2 + 32, PosY1 + 14 - 5)

                            g.DrawLine(_ForePen, PosX2 + 1, PosY1 + 15 - 5, PosX2 + 2, PosY1 + 15 - 5)
                            g.DrawLine(_ForePen, PosX2 + 9, PosY1 + 15 - 5, PosX2 + 12, PosY1 + 15 - 5)
                            g.DrawLine(_ForePen, PosX2 + 15, PosY1 + 15 - 5, PosX2 + 20, PosY1 + 15 - 5)
                            g.DrawLine(_ForePen, PosX2 + 23, PosY1 + 15 - 5, PosX2 + 26, PosY1 + 15 - 5)
                            g.DrawLine(_ForePen, PosX2 + 31, PosY1 + 15 - 5, PosX2 + 32, PosY1 + 15 - 5)

                            g.DrawLine(_ForePen, PosX2 + 1, PosY1 + 16 - 5, PosX2 + 2, PosY1 + 16 - 5)
                            g.DrawLine(_ForePen, PosX2 + 9, PosY1 + 16 - 5, PosX2 + 12, PosY1 + 16 - 5)
                            g.DrawLine(_ForePen, PosX2 + 15, PosY1 + 16 - 5, PosX2 + 20, PosY1 + 16 - 5)
                            g.DrawLine(_ForePen, PosX2 + 23, PosY1 + 16 - 5, PosX2 + 26, PosY1 + 16 - 5)
                            g.DrawLine(_ForePen, PosX2 + 31, PosY1 + 16 - 5, PosX2 + 32, PosY1 + 16 - 5)

                            g.DrawLine(_ForePen, PosX2 + 1, PosY1 + 17 - 5, PosX2 + 6, PosY1 + 17 - 5)
                            g.DrawLine(_ForePen, PosX2 + 9, PosY1 + 17 - 5, PosX2 + 12, PosY1 + 17 - 5)
                            g.DrawLine(_ForePen, PosX2 + 15, PosY1 + 17 - 5, PosX2 + 20, PosY1 + 17 - 5)
                            g.DrawLine(_ForePen, PosX2 + 23, PosY1 + 17 - 5, PosX2 + 32, PosY1 + 17 - 5)
                            g.DrawLine(_ForePen, PosX2 + 1, PosY1 + 18 - 5, PosX2 + 6, PosY1 + 18 - 5)
                            g.DrawLine(_ForePen, PosX2 + 9, PosY1 + 18 - 5, PosX2 + 12, PosY1 + 18 - 5)
                            g.DrawLine(_ForePen, PosX2 + 15, PosY1 + 18 - 5, PosX2 + 20, PosY1 + 18 - 5)
                            g.DrawLine(_ForePen, PosX2 + 23, PosY1 + 18 - 5, PosX2 + 32, PosY1 + 18 - 5)

                            g.DrawLine(_ForePen, PosX2 + 1, PosY1 + DMBLOCKSPACE780 - 5, PosX2 + 8, PosY1 + DMBLOCKSPACE780 - 5)
                            g.DrawLine(_ForePen, PosX2 + 11, PosY1 + DMBLOCKSPACE780 - 5, PosX2 + 14, PosY1 + DMBLOCKSPACE780 - 5)
                            g.DrawLine(_ForePen, PosX2 + 21, PosY1 + DMBLOCKSPACE780 - 5, PosX2 + 24, PosY1 + DMBLOCKSPACE780 - 5)
                            g.DrawLine(_ForePen, PosX2 + 27, PosY1 + DMBLOCKSPACE780 - 5, PosX2 + 32, PosY1 + DMBLOCKSPACE780 - 5)
                            g.DrawLine(_ForePen, PosX2 + 1, PosY1 + 20 - 5, PosX2 + 8, PosY1 + 20 - 5)
                            g.DrawLine(_ForePen, PosX2 + 11, PosY1 + 20 - 5, PosX2 + 14, PosY1 + 20 - 5)
                            g.DrawLine(_ForePen, PosX2 + 21, PosY1 + 20 - 5, PosX2 + 24, PosY1 + 20 - 5)
                            g.DrawLine(_ForePen, PosX2 + 27, PosY1 + 20 - 5, PosX2 + 32, PosY1 + 20 - 5)

                            g.DrawLine(_ForePen, PosX2 + 7, PosY1 + 21 - 5, PosX2 + 10, PosY1 + 21 - 5)
                            g.DrawLine(_ForePen, PosX2 + 13, PosY1 + 21 - 5, PosX2 + 22, PosY1 + 21 - 5)
                            g.DrawLine(_ForePen, PosX2 + 25, PosY1 + 21 - 5, PosX2 + 28, PosY1 + 21 - 5)

                            g.DrawLine(_ForePen, PosX2 + 7, PosY1 + 22 - 5, PosX2 + 10, PosY1 + 22 - 5)
                            g.DrawLine(_ForePen, PosX2 + 13, PosY1 + 22 - 5, PosX2 + 22, PosY1 + 22 - 5)
                            g.DrawLine(_ForePen, PosX2 + 25, PosY1 + 22 - 5, PosX2 + 28, PosY1 + 22 - 5)

                            g.DrawLine(_ForePen, PosX2 + 9, PosY1 + 23 - 5, PosX2 + 12, PosY1 + 23 - 5)
                            g.DrawLine(_ForePen, PosX2 + 23, PosY1 + 23 - 5, PosX2 + 26, PosY1 + 23 - 5)

                            g.DrawLine(_ForePen, PosX2 + 9, PosY1 + 24 - 5, PosX2 + 12, PosY1 + 24 - 5)
                            g.DrawLine(_ForePen, PosX2 + 23, PosY1 + 24 - 5, PosX2 + 26, PosY1 + 24 - 5)

                            g.DrawLine(_ForePen, PosX2 + 11, PosY1 + 25 - 5, PosX2 + 16, PosY1 + 25 - 5)
                            g.DrawLine(_ForePen, PosX2 + DMBLOCKSPACE780, PosY1 + 25 - 5, PosX2 + 24, PosY1 + 25 - 5)
                            g.DrawLine(_ForePen, PosX2 + 11, PosY1 + 26 - 5, PosX2 + 16, PosY1 + 26 - 5)
                            g.DrawLine(_ForePen, PosX2 + DMBLOCKSPACE780, PosY1 + 26 - 5, PosX2 + 24, PosY1 + 26 - 5)

                            g.DrawLine(_ForePen, PosX2 + 13, PosY1 + 27 - 5, PosX2 + 16, PosY1 + 27 - 5)
                            g.DrawLine(_ForePen, PosX2 + DMBLOCKSPACE780, PosY1 + 27 - 5, PosX2 + 22, PosY1 + 27 - 5)
                            g.DrawLine(_ForePen, PosX2 + 13, PosY1 + 28 - 5, PosX2 + 16, PosY1 + 28 - 5)
                            g.DrawLine(_ForePen, PosX2 + DMBLOCKSPACE780, PosY1 + 28 - 5, PosX2 + 22, PosY1 + 28 - 5)

                            g.DrawLine(_ForePen, PosX2 + 13, PosY1 + 29 - 5, PosX2 + 22, PosY1 + 29 - 5)
                            g.DrawLine(_ForePen, PosX2 + 13, PosY1 + 30 - 5, PosX2 + 22, PosY1 + 30 - 5)

                            Count += 1
                            retuj = True

                        ElseIf (d(Count + 0) = &HBB) AndAlso (d(Count + 1) = &HBC) Then
                            g.FillRectangle(_ForeBrush, PosX2 + 2, PosY1 + 0, 13, 13)
                            g.DrawString("M", _specialfont, _BackBrush, PosX2 + 0, PosY1 - 2)
                            Count += 1
                            retuj = True

                        ElseIf (d(Count + 0) = &HBD) Then 'Up
                            ' These four single-cell icons ignore PosY1 and PosX2. They are drawn
                            ' at a fixed y of 77 to 86 with x = PosX1 * 16 plus an offset, so they
                            ' land at the same height whichever row holds the code. Example:
                            ' column 2 puts the 'Up' cap at x = 46.
                            g.FillRectangle(_ForeBrush, PosX1 * 16 + 14, 77, 2, 2)
                            g.FillRectangle(_ForeBrush, PosX1 * 16 + 12, 79, 6, 7)
                            Count += 0
                            retuj = True
                        ElseIf (d(Count + 0) = &HBE) Then 'Down
                            g.FillRectangle(_ForeBrush, PosX1 * 16 + 22, 77, 2, 2)
                            g.FillRectangle(_ForeBrush, PosX1 * 16 + 20, 79, 6, 7)
                            Count += 0
                            retuj = True
                        ElseIf (d(Count + 0) = &HBF) Then 'Sound Off
                            g.FillRectangle(_ForeBrush, PosX1 * 16 + 14, 77, 2, 4)
                            g.FillRectangle(_ForeBrush, PosX1 * 16 + 12, 81, 6, 5)
                            Count += 0
                            retuj = True
                        ElseIf (d(Count + 0) = &HC0) Then 'Sound On
                            g.FillRectangle(_ForeBrush, PosX1 * 16 + 14, 77, 2, 4)
                            g.FillRectangle(_ForeBrush, PosX1 * 16 + 12, 81, 6, 5)
                            ' 'Sound On' is the 'Sound Off' pair of rectangles plus the 'Down'
                            ' pair, eight pixels further right.
                            g.FillRectangle(_ForeBrush, PosX1 * 16 + 22, 77, 2, 2)
                            g.FillRectangle(_ForeBrush, PosX1 * 16 + 20, 79, 6, 7)
                            Count += 0
                            retuj = True

                        ElseIf (d(Count + 0) = &HC1) AndAlso (d(Count + 1) = &HC2) AndAlso (d(Count + 2) = &HC3) AndAlso (d(Count + 3) = &HC4) Then
                            g.DrawString("S", _smallfont, _ForeBrush, PosX2 + 0 + 1, PosY1 + OffsetSmY)
                            g.DrawString("R", _smallfont, _ForeBrush, PosX2 + 16 + 0, PosY1 + OffsetSmY)
                            g.DrawString("C", _smallfont, _ForeBrush, PosX2 + 32 - 1, PosY1 + OffsetSmY)
                            g.DrawString("H", _smallfont, _ForeBrush, PosX2 + 48 - 2, PosY1 + OffsetSmY)
                            Count += 3
                            retuj = True

                        ElseIf (d(Count + 0) = &HC5) AndAlso (d(Count + 1) = &HC6) AndAlso (d(Count + 2) = &HC7) Then
                            ' The same three bytes get a different label by radio type: the three
                            ' listed types get the first label, every other type the second. Count
                            ' += 2 in both cases.
                            Select Case Main._RadioType
                                Case Main.RadioType.BC125AT,
                                    Main.RadioType.UBC125XLT,
                                    Main.RadioType.UBC126AT
                                    g.DrawString("S", _smallfont, _ForeBrush, PosX2 + 0 + 1, PosY1 + OffsetSmY)
                                    g.DrawString("R", _smallfont, _ForeBrush, PosX2 + 16 + 0, PosY1 + OffsetSmY)
                                    g.DrawString("C:", _smallfont, _ForeBrush, PosX2 + 32 - 1, PosY1 + OffsetSmY)

                                Case Else
                                    g.DrawString("I", _smallfont, _ForeBrush, PosX2 + 0 + 1, PosY1 + OffsetSmY)
                                    g.DrawString("F", _smallfont, _ForeBrush, PosX2 + 16 + 0, PosY1 + OffsetSmY)
                                    g.DrawString("X", _smallfont, _ForeBrush, PosX2 + 32 - 1, PosY1 + OffsetSmY)
                            End Select

                            Count += 2
                            retuj = True


                        ElseIf (d(Count + 0) = &HC8) AndAlso (d(Count + 1) = &HC9) AndAlso (d(Count + 2) = &HCA) Then
                            g.DrawString("S", _smallfont, _ForeBrush, PosX2 + 0 + 1, PosY1 + OffsetSmY)
                            g.DrawString("C", _smallfont, _ForeBrush, PosX2 + 16 + 0, PosY1 + OffsetSmY)
                            g.DrawString("R", _smallfont, _ForeBrush, PosX2 + 32 - 1, PosY1 + OffsetSmY)
                            Count += 2
                            retuj = True

                        ElseIf (d(Count + 0) = &HCD) AndAlso (d(Count + 1) = &HCE) AndAlso (d(Count + 2) = &HCF) Then
                            Select Case Main._RadioType
                                Case Main.RadioType.BC125AT,
                                    Main.RadioType.UBC125XLT,
                                    Main.RadioType.UBC126AT
                                    g.DrawString("B", _smallfont, _ForeBrush, PosX2 + 0 + 1, PosY1 + OffsetSmY)
                                    g.DrawString("N", _smallfont, _ForeBrush, PosX2 + 16 + 0, PosY1 + OffsetSmY)
                                    g.DrawString("K:", _smallfont, _ForeBrush, PosX2 + 32 - 1, PosY1 + OffsetSmY)

                                Case Else
                                    g.DrawString("R", _smallfont, _ForeBrush, PosX2 + 0 + 1, PosY1 + OffsetSmY)
                                    g.DrawString("E", _smallfont, _ForeBrush, PosX2 + 16 + 0, PosY1 + OffsetSmY)
                                    g.DrawString("P", _smallfont, _ForeBrush, PosX2 + 32 - 1, PosY1 + OffsetSmY)
                            End Select

                            Count += 2
                            retuj = True

                        ElseIf (d(Count + 0) = &HCD) AndAlso (d(Count + 1) = &HCE) AndAlso (d(Count + 2) = &HD7) Then
                            Select Case Main._RadioType
                                Case Main.RadioType.BC125AT,
                                    Main.RadioType.UBC125XLT,
                                    Main.RadioType.UBC126AT
                                    g.DrawString("B", _smallfont, _ForeBrush, PosX2 + 0 + 1, PosY1 + OffsetSmY)
                                    g.DrawString("N", _smallfont, _ForeBrush, PosX2 + 16 + 0, PosY1 + OffsetSmY)
                                    g.DrawString("D:", _smallfont, _ForeBrush, PosX2 + 32 - 1, PosY1 + OffsetSmY)
                            End Select
                            ' Only the listed types draw a label for this sequence. For other
                            ' types nothing is drawn, yet Count still advances by 2 and retuj is
                            ' set, so the three cells stay blank.
                            Count += 2
                            retuj = True


                        ElseIf (d(Count + 0) = &HD0) AndAlso (d(Count + 1) = &HD1) AndAlso (d(Count + 2) = &HD2) Then
                            g.DrawString("M", _smallfont, _ForeBrush, PosX2 + 0 + 1, PosY1 + OffsetSmY)
                            g.DrawString("A", _smallfont, _ForeBrush, PosX2 + 16 + 0, PosY1 + OffsetSmY)
                            g.DrawString("X", _smallfont, _ForeBrush, PosX2 + 32 - 1, PosY1 + OffsetSmY)
                            Count += 2
                            retuj = True

                        ElseIf (d(Count + 0) = &HD4) AndAlso (d(Count + 1) = &HD5) AndAlso (d(Count + 2) = &HD6) Then
                            Select Case Main._RadioType
                                Case Main.RadioType.BC125AT,
                                    Main.RadioType.UBC125XLT,
                                    Main.RadioType.UBC126AT
                                    g.DrawString("S", _smallfont, _ForeBrush, PosX2 + 0 + 1, PosY1 + OffsetSmY)
                                    g.DrawString("V", _smallfont, _ForeBrush, PosX2 + 16 + 0, PosY1 + OffsetSmY)
                                    g.DrawString("C:", _smallfont, _ForeBrush, PosX2 + 32 - 1, PosY1 + OffsetSmY)

                                Case Else
                                    g.DrawString("N", _smallfont, _ForeBrush, PosX2 + 0 + 1, PosY1 + OffsetSmY)
                                    g.DrawString("A", _smallfont, _ForeBrush, PosX2 + 16 + 0, PosY1 + OffsetSmY)
                                    g.DrawString("C:", _smallfont, _ForeBrush, PosX2 + 32 - 1, PosY1 + OffsetSmY)
                            End Select
                            Count += 2
                            retuj = True


                        ElseIf (d(Count + 0) = &HD8) AndAlso (d(Count + 1) = &HD9) AndAlso (d(Count + 2) = &HDA) Then
                            ' Inverse variant: a 38 x 12 foreground block starting 12 pixels into
                            ' the first cell. The letters are painted in the background brush,
                            ' shifted right by 10, 8 and 6 pixels so they sit inside the block.
                            g.FillRectangle(_ForeBrush, PosX2 + 12, PosY1 + OffsetSmY + 1, 38, 12)
                            g.DrawString("P", _smallfont, _BackBrush, PosX2 + 0 + 1 + 10, PosY1 + OffsetSmY)
                            g.DrawString("R", _smallfont, _BackBrush, PosX2 + 16 + 0 + 8, PosY1 + OffsetSmY)
                            g.DrawString("I", _smallfont, _BackBrush, PosX2 + 32 - 1 + 6, PosY1 + OffsetSmY)
                            Count += 2
                            retuj = True

                        ElseIf (d(Count + 0) = &HDB) AndAlso (d(Count + 1) = &HDC) AndAlso (d(Count + 2) = &HDD) Then
                            ' These three sequences draw, for every radio type, the same three
                            ' characters that the type-dependent branches above draw only for the
                            ' listed types.
                            g.DrawString("B", _smallfont, _ForeBrush, PosX2 + 0 + 1, PosY1 + OffsetSmY)
                            g.DrawString("N", _smallfont, _ForeBrush, PosX2 + 16 + 0, PosY1 + OffsetSmY)
                            g.DrawString("K:", _smallfont, _ForeBrush, PosX2 + 32 - 1, PosY1 + OffsetSmY)
                            Count += 2
                            retuj = True


                        ElseIf (d(Count + 0) = &HE0) AndAlso (d(Count + 1) = &HE1) AndAlso (d(Count + 2) = &HE2) Then
                            g.DrawString("S", _smallfont, _ForeBrush, PosX2 + 0 + 1, PosY1 + OffsetSmY)
                            g.DrawString("R", _smallfont, _ForeBrush, PosX2 + 16 + 0, PosY1 + OffsetSmY)
                            g.DrawString("C:", _smallfont, _ForeBrush, PosX2 + 32 - 1, PosY1 + OffsetSmY)
                            Count += 2
                            retuj = True

                        ElseIf (d(Count + 0) = &HE3) AndAlso (d(Count + 1) = &HE4) AndAlso (d(Count + 2) = &HE5) Then
                            g.DrawString("S", _smallfont, _ForeBrush, PosX2 + 0 + 1, PosY1 + OffsetSmY)
                            g.DrawString("V", _smallfont, _ForeBrush, PosX2 + 16 + 0, PosY1 + OffsetSmY)
                            g.DrawString("C:", _smallfont, _ForeBrush, PosX2 + 32 - 1, PosY1 + OffsetSmY)
                            Count += 2
                            retuj = True

                        ElseIf (d(Count + 0) = &HE8) AndAlso (d(Count + 1) = &HE9) AndAlso (d(Count + 2) = &HEA) Then
                            ' Same letters and positions as the inverse form above, but in the
                            ' foreground brush with no block behind them.
                            g.DrawString("P", _smallfont, _ForeBrush, PosX2 + 0 + 1 + 10, PosY1 + OffsetSmY)
                            g.DrawString("R", _smallfont, _ForeBrush, PosX2 + 16 + 0 + 8, PosY1 + OffsetSmY)
                            g.DrawString("I", _smallfont, _ForeBrush, PosX2 + 32 - 1 + 6, PosY1 + OffsetSmY)
                            Count += 2
                            retuj = True


                        End If

                        ' Post-checks on the cell index after any advance made above, whether
                        ' Count got here by the loop or by a jump. They can mark a cell as handled
                        ' through retuj or draw extra shapes before the plain character step
                        ' decides whether to draw.
                        Select Case Count
                            Case 15
                                Select Case Main._RadioType
                                    Case Main.RadioType.BC346XT,
                                            Main.RadioType.BC346XTC,
                                            Main.RadioType.BCD325P2,
                                            Main.RadioType.BCD396T,
                                            Main.RadioType.BCD396XT,
                                            Main.RadioType.BCD436HP
                                        ' Count 15 is the last column of row 0. For these types,
                                        ' when cells 14 and 15 hold the outline symbol's pair, the
                                        ' second cell is not drawn as a character.
                                        If d(Count - 1) = &H83 AndAlso d(Count) = &H84 Then
                                            retuj = True
                                        End If
                                End Select
                            Case 78
                                ' Cells 62 and 63 end row 3, and 78 and 79 end row 4 directly
                                ' below them. If a two-by-two symbol starts at 62, its lower bytes
                                ' are not drawn: Count jumps to 79 and the loop moves on to 80.
                                If (d(62) = &HB5) AndAlso (d(63) = &HB6) AndAlso (d(78) = &HB7) AndAlso (d(79) = &HB8) Then
                                    Count = 79
                                    retuj = True
                                ElseIf ((d(62) = &H87) AndAlso (d(63) = &H88) AndAlso (d(78) = &H89) AndAlso (d(79) = &H8A)) Then
                                    Count = 79
                                    retuj = True
                                End If
                            ' Row 5, columns 1 to 15, for the listed types. Cells holding segment
                            ' codes are drawn as parts of a framed strip instead of characters.
                            Case 81 To 95
                                Select Case Main._RadioType
                                    Case Main.RadioType.BC346XT,
                                         Main.RadioType.BC346XTC,
                                         Main.RadioType.BCD325P2,
                                         Main.RadioType.BCD396T,
                                         Main.RadioType.BCD396XT,
                                         Main.RadioType.BCD436HP,
                                         Main.RadioType.BCD160DN,
                                         Main.RadioType.BC125AT,
                                         Main.RadioType.UBCD160DN,
                                         Main.RadioType.UBC125XLT,
                                         Main.RadioType.UBC126AT
                                        ' The test is true exactly when the byte is &H80, &HB1,
                                        ' &HB2 or &HB3. Not(...) is true when the byte equals one
                                        ' of the first three, and OrElse adds &HB3. The frame is
                                        ' drawn once, when column 1 qualifies. Each &H80 cell is
                                        ' filled solid; the other three codes only suppress the
                                        ' character.
                                        If Not ((d(Count) <> &H80) AndAlso (d(Count) <> &HB1) AndAlso (d(Count) <> &HB2)) OrElse (d(Count) = &HB3) Then
                                            If Count = 81 Then
                                                ' Column 1 has PosX2 = 22, so the frame runs from x
                                                ' 17 to 271: 12 pixels tall, starting 3 below the
                                                ' row top.
                                                g.DrawRectangle(_ForePen, PosX2 - 5, PosY1 + 3, 254, 12)
                                            End If
                                            If d(Count) = &H80 Then
                                                g.FillRectangle(_ForeBrush, PosX2 - 5, PosY1 + 3, 17, 13)
                                            End If
                                            retuj = True
                                        End If
                                End Select
                        End Select

                        ' Plain character drawing, reached when no symbol or post-check has
                        ' claimed the cell.
                        If Not retuj Then
                            ' Per-cell attributes start at character 9 of _Attributes, after the
                            ' eight row flags: cell 0 uses position 9 and cell 20 uses position
                            ' 29. A position past the end makes Mid return an empty string, so the
                            ' cell gets neither attribute.
                            If Mid(_Attributes, Count + 9, 1) = "_" Then
                                ' The underline spans 17 pixels, the full cell pitch, so
                                ' underlines in adjacent cells join into one line.
                                g.DrawLine(_ForePen, PosX2, PosY1 + CInt(12.0F / PenWidthOffset) - 2, PosX2 + 16 + 1, PosY1 + CInt(12.0F / PenWidthOffset) - 2)
                            End If
                            ' Draw Inverse character if asked, else if not inverse draw a Space as a filler
                            If Mid(_Attributes, Count + 9, 1) = "*" Then
                                ' Inverse: fill the cell 16 pixels wide, then draw the content in
                                ' the background brush. &H80 and &HCC are painted as shapes rather
                                ' than glyphs in both the inverse and normal branches.
                                g.FillRectangle(_ForeBrush, PosX2, PosY1, 16, CInt(12.0F / PenWidthOffset) + 1)
                                Select Case (d(Count))
                                    Case &H80   ' ThreeQuarterBlock 
                                        g.FillRectangle(_BackBrush, PosX2 + 4, PosY1 + 1, 8.0F, 6.0F)

                                    Case &HCC   ' Bullet 
                                        g.DrawEllipse(_BackPen, PosX2 + 5, PosY1 + 3, 4, 4)

                                    Case Else
                                        txtSize = g.MeasureString(Chr(d(Count)), _smallfont)
                                        ' Centres the glyph in the 16-pixel cell from its measured
                                        ' width. For example, a glyph 10 pixels wide starts at
                                        ' PosX2 + 3.
                                        g.DrawString(Chr(d(Count)), _smallfont, _BackBrush, PosX2 + (16 - txtSize.Width) / 2.0F, PosY1 + OffsetSmY)
                                End Select
                            Else
                                Select Case (d(Count))
                                    Case &H80   ' ThreeQuarterBlock 
                                        g.FillRectangle(_ForeBrush, PosX2 + 4, PosY1 + 1, 8.0F, 6.0F)
                                    Case &HCC   ' Bullet 
                                        g.DrawEllipse(_ForePen, PosX2 + 5, PosY1 + 3, 4, 4)
                                    Case Else
                                        txtSize = g.MeasureString(Chr(d(Count)), _smallfont)
                                        g.DrawString(Chr(d(Count)), _smallfont, _ForeBrush, PosX2 + (16 - txtSize.Width) / 2.0F, PosY1 + OffsetSmY)
                                End Select
                            End If
                        End If

                    Else

                        ' Draw the bottom line of the segment 
                        If Mid(_Attributes, Count + 9, 1) = "_" Then
                            ' Tall rows use a fixed underline 24 pixels below the row top and a 17
                            ' x 25 inverse fill, independent of PenWidthOffset.
                            g.DrawLine(_ForePen, PosX2, PosY1 + 24, PosX2 + 16 + 1, PosY1 + 24)
                        End If
                        ' Draw Inverse character if asked, else if not inverse draw a Space as a filler
                        If Mid(_Attributes, Count + 9, 1) = "*" Then
                            g.FillRectangle(_ForeBrush, PosX2, PosY1, 17, 25)

                            Select Case (d(Count))
                                Case &H80   ' ThreeQuarterBlock 
                                    g.FillRectangle(_BackBrush, PosX2 + 2, PosY1 + 3, 13, 18)
                                Case &H81   ' HorizontalScrollBar 
                                    ' Both arrow shapes are a stem rectangle plus a triangle built
                                    ' from three AddLine calls. In the inverse branch the triangle
                                    ' is filled with the background brush so it shows against the
                                    ' block.
                                    g.FillRectangle(_ForeBrush, PosX2 + 7, PosY1 + 9, 3, 14)

                                    ' Reset clears any figure left from an earlier cell before
                                    ' this triangle is built. Without it, FillPath would repaint
                                    ' the old triangles as well.
                                    GP.Reset()
                                    GP.AddLine(PosX2 + 8, PosY1 + 3, PosX2 + 13, PosY1 + 9)
                                    GP.AddLine(PosX2 + 4, PosY1 + 8, PosX2 + 13, PosY1 + 9)
                                    GP.AddLine(PosX2 + 4, PosY1 + 8, PosX2 + 8, PosY1 + 3)
                                    g.FillPath(_BackBrush, GP)

                                Case &H82   ' VerticalScrollBar 
                                    g.FillRectangle(_ForeBrush, PosX2 + 7, PosY1 + 4, 3, 14)

                                    GP.Reset()
                                    GP.AddLine(PosX2 + 8, PosY1 + 23, PosX2 + 13, PosY1 + 18)
                                    GP.AddLine(PosX2 + 3, PosY1 + 17, PosX2 + 13, PosY1 + 18)
                                    GP.AddLine(PosX2 + 3, PosY1 + 17, PosX2 + 8, PosY1 + 23)
                                    g.FillPath(_BackBrush, GP)

                                Case &HCC   ' Bullet 
                                    g.DrawEllipse(_BackPen, PosX2 + 5, PosY1 + 3, 4, 4)

                                Case Else
                                    txtSize = g.MeasureString(Chr(d(Count)), _largefont)
                                    g.DrawString(Chr(d(Count)), _largefont, _BackBrush, PosX2 + (16 - txtSize.Width) / 2.0F, PosY1 + OffsetLgY)
                            End Select
                        Else
                            If (d(Count + 0) = &H80) Then  ' ThreeQuarterBlock 
                                g.FillRectangle(_ForeBrush, PosX2 + 2, PosY1 + 3, 13, 18)
                            ElseIf (d(Count + 0) = &H81) Then   ' HorizontalScrollBar 
                                g.FillRectangle(_ForeBrush, PosX2 + 7, PosY1 + 7, 4, 14)

                                GP.Reset()
                                GP.AddLine(PosX2 + 9, PosY1 + 1, PosX2 + 15, PosY1 + 7)
                                GP.AddLine(PosX2 + 3, PosY1 + 7, PosX2 + 15, PosY1 + 7)
                                GP.AddLine(PosX2 + 3, PosY1 + 7, PosX2 + 9, PosY1 + 1)
                                g.FillPath(_ForeBrush, GP)

                                Count += 0
                                ' Drawing this arrow also records a direction on
                                ' Main.ScannerData1: False here, True for &H82 below. This happens
                                ' only for tall, non-inverse cells. The value persists after
                                ' painting, so the last such arrow painted decides it.
                                Main.ScannerData1.ScanSearchDownDirection = False

                            ElseIf (d(Count + 0) = &H82) Then   ' VerticalScrollBar 
                                g.FillRectangle(_ForeBrush, PosX2 + 7, PosY1 + 2, 4, 14)

                                GP.Reset()
                                GP.AddLine(PosX2 + 9, PosY1 + 21, PosX2 + 15, PosY1 + 15)
                                GP.AddLine(PosX2 + 3, PosY1 + 15, PosX2 + 15, PosY1 + 15)
                                GP.AddLine(PosX2 + 3, PosY1 + 15, PosX2 + 9, PosY1 + 21)
                                g.FillPath(_ForeBrush, GP)

                                Count += 0
                                Main.ScannerData1.ScanSearchDownDirection = True

                                ' Draw GPS Arrows
                            ElseIf d(Count) = &H84 AndAlso d(Count + 1) = &H85 AndAlso d(Count + 2) = &H86 AndAlso d(Count + 3) = &H87 AndAlso d(Count + 16) = &H8C AndAlso d(Count + 17) = &H8D AndAlso d(Count + 18) = &H8E AndAlso d(Count + DMBLOCKSPACE780) = &H8F Then
                                ' Large arrow spanning four cells in this row and four in the next
                                ' (Count + 16 to Count + 18, and Count + DMBLOCKSPACE780). Each
                                ' pattern passes its own direction number to the helper. Count +=
                                ' 3 consumes only the four cells in this row.
                                DrawGPSLargeArrow(g, PosX2, PosY1, GP, 135)
                                Count += 3
                            ElseIf d(Count) = &H88 AndAlso d(Count + 1) = &H89 AndAlso d(Count + 2) = &H8A AndAlso d(Count + 3) = &H8B AndAlso d(Count + 16) = &H90 AndAlso d(Count + 17) = &H91 AndAlso d(Count + 18) = &H92 AndAlso d(Count + DMBLOCKSPACE780) = &H93 Then
                                DrawGPSLargeArrow(g, PosX2, PosY1, GP, 45)
                                Count += 3
                            ElseIf d(Count) = &H98 AndAlso d(Count + 1) = &H99 AndAlso d(Count + 2) = &H9A AndAlso d(Count + 3) = &H9B AndAlso d(Count + 16) = &HA0 AndAlso d(Count + 17) = &HA1 AndAlso d(Count + 18) = &HA2 AndAlso d(Count + DMBLOCKSPACE780) = &HA3 Then
                                DrawGPSLargeArrow(g, PosX2, PosY1, GP, 0)
                                Count += 3
                            ElseIf d(Count) = &HAC AndAlso d(Count + 1) = &HAD AndAlso d(Count + 2) = &HAE AndAlso d(Count + 3) = &HAF AndAlso d(Count + 16) = &HB4 AndAlso d(Count + 17) = &HB5 AndAlso d(Count + 18) = &HB6 AndAlso d(Count + DMBLOCKSPACE780) = &HB7 Then
                                DrawGPSLargeArrow(g, PosX2, PosY1, GP, 90)
                                Count += 3
                            ElseIf d(Count) = &HB8 AndAlso d(Count + 1) = &HB9 AndAlso d(Count + 2) = &HBA AndAlso d(Count + 3) = &HBB AndAlso d(Count + 16) = &HC0 AndAlso d(Count + 17) = &HC1 AndAlso d(Count + 18) = &HC2 AndAlso d(Count + DMBLOCKSPACE780) = &HC3 Then
                                DrawGPSLargeArrow(g, PosX2, PosY1, GP, 315)
                                Count += 3
                            ElseIf d(Count) = &HC4 AndAlso d(Count + 1) = &HC5 Then
                                ' A rectangle from 6 to 20 pixels plus a triangle whose tip is at
                                ' PosX2 + 30, so the shape points right and extends into the next
                                ' cell, which Count += 1 consumes. The &HC6 &HC7 branch mirrors
                                ' it, with the tip at PosX2 + 6.
                                g.FillRectangle(_ForeBrush, PosX2 + 6, PosY1 + 8, 14, 12)

                                GP.Reset()
                                GP.AddLine(PosX2 + 20, PosY1 + 24, PosX2 + 20, PosY1 + 2)
                                GP.AddLine(PosX2 + 20, PosY1 + 2, PosX2 + 30, PosY1 + 12)
                                GP.AddLine(PosX2 + 30, PosY1 + 14, PosX2 + 20, PosY1 + 24)
                                g.FillPath(_ForeBrush, GP)
                                Count += 1
                            ElseIf d(Count) = &HC6 AndAlso d(Count + 1) = &HC7 Then
                                g.FillRectangle(_ForeBrush, PosX2 + 16, PosY1 + 8, 14, 12)

                                GP.Reset()
                                GP.AddLine(PosX2 + 16, PosY1 + 24, PosX2 + 16, PosY1 + 2)
                                GP.AddLine(PosX2 + 16, PosY1 + 2, PosX2 + 6, PosY1 + 12)
                                GP.AddLine(PosX2 + 6, PosY1 + 14, PosX2 + 16, PosY1 + 24)
                                g.FillPath(_ForeBrush, GP)
                                Count += 1

                            ElseIf d(Count) = &HC8 AndAlso d(Count + 1) = &HC9 AndAlso d(Count + 2) = &HCA AndAlso d(Count + 3) = &HCB AndAlso d(Count + 16) = &HD0 AndAlso d(Count + 17) = &HD1 AndAlso d(Count + 18) = &HD2 AndAlso d(Count + DMBLOCKSPACE780) = &HD3 Then
                                DrawGPSLargeArrow(g, PosX2, PosY1, GP, 270)
                                Count += 3
                            ElseIf d(Count) = &HD8 AndAlso d(Count + 1) = &HD9 AndAlso d(Count + 2) = &HDA AndAlso d(Count + 3) = &HDB AndAlso d(Count + 16) = &HE0 AndAlso d(Count + 17) = &HE1 AndAlso d(Count + 18) = &HE2 AndAlso d(Count + DMBLOCKSPACE780) = &HE3 Then
                                DrawGPSLargeArrow(g, PosX2, PosY1, GP, 225)
                                Count += 3
                            ElseIf d(Count) = &HE8 AndAlso d(Count + 1) = &HE9 AndAlso d(Count + 2) = &HEA AndAlso d(Count + 3) = &HEB AndAlso d(Count + 16) = &HF0 AndAlso d(Count + 17) = &HF1 AndAlso d(Count + 18) = &HF2 AndAlso d(Count + DMBLOCKSPACE780) = &HF3 Then
                                DrawGPSLargeArrow(g, PosX2, PosY1, GP, 180)
                                Count += 3

                                ' Draw Small GPS Arrows
                            ElseIf d(Count) = &HBC AndAlso d(Count + 1) = &HBD Then
                                ' Two-cell small arrows: each byte pair passes its own direction
                                ' number to DrawGPSSmallArrow, and Count += 1 covers the second
                                ' cell.
                                DrawGPSSmallArrow(g, PosX2, PosY1, GP, 0)
                                Count += 1
                            ElseIf d(Count) = &H9C AndAlso d(Count + 1) = &H9D Then
                                DrawGPSSmallArrow(g, PosX2, PosY1, GP, 45)
                                Count += 1
                            ElseIf d(Count) = &HC4 AndAlso d(Count + 1) = &HC5 Then
                                DrawGPSSmallArrow(g, PosX2, PosY1, GP, 90)
                                Count += 1
                            ElseIf d(Count) = &H94 AndAlso d(Count + 1) = &H95 Then
                                DrawGPSSmallArrow(g, PosX2, PosY1, GP, 135)
                                Count += 1
                            ElseIf d(Count) = &HBE AndAlso d(Count + 1) = &HBF Then
                                DrawGPSSmallArrow(g, PosX2, PosY1, GP, 180)
                                Count += 1
                            ElseIf d(Count) = &H96 AndAlso d(Count + 1) = &H97 Then
                                DrawGPSSmallArrow(g, PosX2, PosY1, GP, 225)
                                Count += 1
                            ElseIf d(Count) = &HC6 AndAlso d(Count + 1) = &HC7 Then
                                DrawGPSSmallArrow(g, PosX2, PosY1, GP, 270)
                                Count += 1
                            ElseIf d(Count) = &H9E AndAlso d(Count + 1) = &H9F Then
                                DrawGPSSmallArrow(g, PosX2, PosY1, GP, 315)
                                Count += 1

                                ' Draw Small GPS NESW
                            ElseIf d(Count) = &HA6 AndAlso d(Count + 1) = &HA7 Then
                                txtSize = g.MeasureString("N", _largefont)
                                ' The letter is centred on the 16-pixel cell from its measured
                                ' large-font width, and 16 is passed as the last argument to
                                ' GPSStretchNESW. Each pair still consumes two cells.
                                GPSStretchNESW(g, _largefont, PosX2 + (16 - txtSize.Width) / 2.0F, PosY1, "N", 16)
                                Count += 1
                            ElseIf d(Count) = &HA4 AndAlso d(Count + 1) = &HA5 Then
                                txtSize = g.MeasureString("E", _largefont)
                                GPSStretchNESW(g, _largefont, PosX2 + (16 - txtSize.Width) / 2.0F, PosY1, "E", 16)
                                Count += 1
                            ElseIf d(Count) = &HAA AndAlso d(Count + 1) = &HAB Then
                                txtSize = g.MeasureString("S", _largefont)
                                GPSStretchNESW(g, _largefont, PosX2 + (16 - txtSize.Width) / 2.0F, PosY1, "S", 16)
                                Count += 1
                            ElseIf d(Count) = &HA8 AndAlso d(Count + 1) = &HA9 Then
                                txtSize = g.MeasureString("W", _largefont)
                                GPSStretchNESW(g, _largefont, PosX2 + (16 - txtSize.Width) / 2.0F, PosY1, "W", 16)
                                Count += 1


                            ElseIf d(Count + 0) = &HCC Then  ' Bullet 
                                g.DrawEllipse(_ForePen, PosX2 + 5, PosY1 + 3, 4, 4)
                                Count += 0
                            ElseIf d(Count + 0) = &HD4 Then   ' Fblock 
                                g.FillRectangle(_ForeBrush, PosX2 + 3, PosY1 + 3, 10, 13)
                                g.DrawString("F", _specialfont, _BackBrush, PosX2 + 1, PosY1 + 1)
                                Count += 0
                            ElseIf d(Count + 0) = &HDD AndAlso d(Count + 1) = &HDE AndAlso d(Count + 2) = &HDF Then   '  L / 0  length = 7
                                ' When the string is wider than 16 pixels, the centring term goes
                                ' negative, so the text starts left of the cell and runs over the
                                ' next cells. Count += 2 consumes two of them.
                                txtSize = g.MeasureString("L / O", _largefont)
                                g.DrawString("L / O", _largefont, _ForeBrush, PosX2 + (16 - txtSize.Width) / 2.0F, PosY1 + OffsetLgY)
                                Count += 2

                                ' Elephants have 2 Up and Down arrow icons. So take as well
                            ElseIf Not (d(Count + 0) <> &HD5 AndAlso
                                    d(Count + 0) <> &HD6 AndAlso
                                    d(Count + 0) <> &HD7 AndAlso
                                    d(Count + 0) <> &HDC AndAlso
                                    d(Count + 0) <> &HE3 AndAlso
                                    d(Count + 0) <> &HE4 AndAlso
                                    d(Count + 0) <> &HE5 AndAlso
                                    d(Count + 0) <> &HE6 AndAlso
                                    d(Count + 0) <> &HE7 AndAlso
                                    d(Count + 0) <> &HE8 AndAlso
                                    d(Count + 0) <> &HEB AndAlso
                                    d(Count + 0) <> &HEC AndAlso
                                    d(Count + 0) <> &HED AndAlso
                                    d(Count + 0) <> &HEE AndAlso
                                    d(Count + 0) <> &HEF AndAlso
                                    d(Count + 0) <> &HF4 AndAlso
                                    d(Count + 0) <> &HF5 AndAlso
                                    d(Count + 0) <> &HF6 AndAlso
                                    d(Count + 0) <> &HF7 AndAlso
                                    d(Count + 0) <> &HF8 AndAlso
                                    d(Count + 0) <> &HF9 AndAlso
                                    d(Count + 0) <> &HFA AndAlso
                                    d(Count + 0) <> &HFB) OrElse
                                    d(Count + 0) = &HFC Then   ' Draw UpDown Arrow Symbols

                                Const DRAW_SGN_X_OFFSET As Integer = 12
                                Const DRAW_SGN_LINE_WDH As Integer = 6
                                ' These bar symbols use their own grid: x starts at PosX1 * 16 +
                                ' 12 rather than PosX2, so column 4 starts at 76. Left bars sit at
                                ' +0 and right bars at +8, each 6 pixels wide.
                                Dim DRAW_SGN_X_START As Integer = PosX1 * 16 + DRAW_SGN_X_OFFSET
                                Dim DRAW_SGN_Y_START As Integer
                                ' Y is fixed per row: 21 for row 1 and 53 for row 2. In any other
                                ' row the value stays 0 from Dim, so the bars are drawn relative
                                ' to y = 0.
                                If (Count >= 16) AndAlso (Count <= 31) Then
                                    DRAW_SGN_Y_START = 21
                                ElseIf (Count >= 32) AndAlso (Count <= 47) Then
                                    DRAW_SGN_Y_START = 53
                                End If

                                Select Case (d(Count))
                                    Case &HD5
                                        ' Bar heights come in four levels of 8, 16, 24 and 32
                                        ' pixels, with tops at +15, +7, -1 and -9. Every bar
                                        ' therefore ends at DRAW_SGN_Y_START + 23 and grows upward
                                        ' from a shared baseline.
                                        g.FillRectangle(_ForeBrush, DRAW_SGN_X_START + 8, DRAW_SGN_Y_START + 15, DRAW_SGN_LINE_WDH, 8)
                                    Case &HD6
                                        g.FillRectangle(_ForeBrush, DRAW_SGN_X_START + 8, DRAW_SGN_Y_START + 7, DRAW_SGN_LINE_WDH, 2 * 8)
                                    Case &HD7
                                        g.FillRectangle(_ForeBrush, DRAW_SGN_X_START + 8, DRAW_SGN_Y_START - 1, DRAW_SGN_LINE_WDH, 3 * 8)
                                    Case &HDC
                                        g.FillRectangle(_ForeBrush, DRAW_SGN_X_START + 8, DRAW_SGN_Y_START - 9, DRAW_SGN_LINE_WDH, 4 * 8)

                                    Case &HE3
                                        g.FillRectangle(_ForeBrush, DRAW_SGN_X_START + 0, DRAW_SGN_Y_START + 15, DRAW_SGN_LINE_WDH, 8)
                                    Case &HE4
                                        g.FillRectangle(_ForeBrush, DRAW_SGN_X_START + 0, DRAW_SGN_Y_START + 15, DRAW_SGN_LINE_WDH, 8)
                                        g.FillRectangle(_ForeBrush, DRAW_SGN_X_START + 8, DRAW_SGN_Y_START + 15, DRAW_SGN_LINE_WDH, 8)
                                    Case &HE5
                                        g.FillRectangle(_ForeBrush, DRAW_SGN_X_START + 0, DRAW_SGN_Y_START + 15, DRAW_SGN_LINE_WDH, 8)
                                        g.FillRectangle(_ForeBrush, DRAW_SGN_X_START + 8, DRAW_SGN_Y_START + 7, DRAW_SGN_LINE_WDH, 2 * 8)
                                    Case &HE6
                                        g.FillRectangle(_ForeBrush, DRAW_SGN_X_START + 0, DRAW_SGN_Y_START + 15, DRAW_SGN_LINE_WDH, 8)
                                        g.FillRectangle(_ForeBrush, DRAW_SGN_X_START + 8, DRAW_SGN_Y_START - 1, DRAW_SGN_LINE_WDH, 3 * 8)
                                    Case &HE7
                                        g.FillRectangle(_ForeBrush, DRAW_SGN_X_START + 0, DRAW_SGN_Y_START + 15, DRAW_SGN_LINE_WDH, 8)
                                        g.FillRectangle(_ForeBrush, DRAW_SGN_X_START + 8, DRAW_SGN_Y_START - 9, DRAW_SGN_LINE_WDH, 4 * 8)

                                    Case &HE8
                                        g.FillRectangle(_ForeBrush, DRAW_SGN_X_START + 0, DRAW_SGN_Y_START - 1, DRAW_SGN_LINE_WDH, 3 * 8)

                                    Case &HEB
                                        g.FillRectangle(_ForeBrush, DRAW_SGN_X_START + 0, DRAW_SGN_Y_START + 7, DRAW_SGN_LINE_WDH, 2 * 8)
                                    Case &HEC
                                        g.FillRectangle(_ForeBrush, DRAW_SGN_X_START + 0, DRAW_SGN_Y_START + 7, DRAW_SGN_LINE_WDH, 2 * 8)
                                        g.FillRectangle(_ForeBrush, DRAW_SGN_X_START + 8, DRAW_SGN_Y_START + 15, DRAW_SGN_LINE_WDH, 8)
                                    Case &HED
                                        g.FillRectangle(_ForeBrush, DRAW_SGN_X_START + 0, DRAW_SGN_Y_START + 7, DRAW_SGN_LINE_WDH, 2 * 8)
                                        g.FillRectangle(_ForeBrush, DRAW_SGN_X_START + 8, DRAW_SGN_Y_START + 7, DRAW_SGN_LINE_WDH, 2 * 8)
                                    Case &HEE
                                        ' Each code picks a level for the left bar and one for the
                                        ' right. &HEE, for instance, draws a level-2 left bar (16
                                        ' pixels from Y + 7) and a level-3 right bar (24 pixels
                                        ' from Y - 1). &HD5 to &HDC draw only a right bar; &HE3,
                                        ' &HE8, &HEB and &HF8 draw only a left bar.
                                        g.FillRectangle(_ForeBrush, DRAW_SGN_X_START + 0, DRAW_SGN_Y_START + 7, DRAW_SGN_LINE_WDH, 2 * 8)
                                        g.FillRectangle(_ForeBrush, DRAW_SGN_X_START + 8, DRAW_SGN_Y_START - 1, DRAW_SGN_LINE_WDH, 3 * 8)
                                    Case &HEF
                                        g.FillRectangle(_ForeBrush, DRAW_SGN_X_START + 0, DRAW_SGN_Y_START + 7, DRAW_SGN_LINE_WDH, 2 * 8)
                                        g.FillRectangle(_ForeBrush, DRAW_SGN_X_START + 8, DRAW_SGN_Y_START - 9, DRAW_SGN_LINE_WDH, 4 * 8)

                                    Case &HF4
                                        g.FillRectangle(_ForeBrush, DRAW_SGN_X_START + 0, DRAW_SGN_Y_START - 1, DRAW_SGN_LINE_WDH, 3 * 8)
                                        g.FillRectangle(_ForeBrush, DRAW_SGN_X_START + 8, DRAW_SGN_Y_START + 15, DRAW_SGN_LINE_WDH, 8)
                                    Case &HF5
                                        g.FillRectangle(_ForeBrush, DRAW_SGN_X_START + 0, DRAW_SGN_Y_START - 1, DRAW_SGN_LINE_WDH, 3 * 8)
                                        g.FillRectangle(_ForeBrush, DRAW_SGN_X_START + 8, DRAW_SGN_Y_START + 7, DRAW_SGN_LINE_WDH, 2 * 8)
                                    Case &HF6
                                        g.FillRectangle(_ForeBrush, DRAW_SGN_X_START + 0, DRAW_SGN_Y_START - 1, DRAW_SGN_LINE_WDH, 3 * 8)
                                        g.FillRectangle(_ForeBrush, DRAW_SGN_X_START + 8, DRAW_SGN_Y_START - 1, DRAW_SGN_LINE_WDH, 3 * 8)
                                    Case &HF7
                                        g.FillRectangle(_ForeBrush, DRAW_SGN_X_START + 0, DRAW_SGN_Y_START - 1, DRAW_SGN_LINE_WDH, 3 * 8)
                                        g.FillRectangle(_ForeBrush, DRAW_SGN_X_START + 8, DRAW_SGN_Y_START - 9, DRAW_SGN_LINE_WDH, 4 * 8)

                                    Case &HF8
                                        g.FillRectangle(_ForeBrush, DRAW_SGN_X_START + 0, DRAW_SGN_Y_START - 9, DRAW_SGN_LINE_WDH, 4 * 8)
                                    Case &HF9
                                        g.FillRectangle(_ForeBrush, DRAW_SGN_X_START + 0, DRAW_SGN_Y_START - 9, DRAW_SGN_LINE_WDH, 4 * 8)
                                        g.FillRectangle(_ForeBrush, DRAW_SGN_X_START + 8, DRAW_SGN_Y_START + 15, DRAW_SGN_LINE_WDH, 8)
                                    Case &HFA
                                        g.FillRectangle(_ForeBrush, DRAW_SGN_X_START + 0, DRAW_SGN_Y_START - 9, DRAW_SGN_LINE_WDH, 4 * 8)
                                        g.FillRectangle(_ForeBrush, DRAW_SGN_X_START + 8, DRAW_SGN_Y_START + 7, DRAW_SGN_LINE_WDH, 2 * 8)
                                    Case &HFB
                                        g.FillRectangle(_ForeBrush, DRAW_SGN_X_START + 0, DRAW_SGN_Y_START - 9, DRAW_SGN_LINE_WDH, 4 * 8)
                                        g.FillRectangle(_ForeBrush, DRAW_SGN_X_START + 8, DRAW_SGN_Y_START - 1, DRAW_SGN_LINE_WDH, 3 * 8)
                                    Case &HFC
                                        g.FillRectangle(_ForeBrush, DRAW_SGN_X_START + 0, DRAW_SGN_Y_START - 9, DRAW_SGN_LINE_WDH, 4 * 8)
                                        g.FillRectangle(_ForeBrush, DRAW_SGN_X_START + 8, DRAW_SGN_Y_START - 9, DRAW_SGN_LINE_WDH, 4 * 8)

                                End Select
                            Else
                                ' Any other byte in a tall row is drawn as one large-font
                                ' character, centred in the 16-pixel cell in the foreground brush,
                                ' and covers only this cell.
                                txtSize = g.MeasureString(Chr(d(Count)), _largefont)
                                g.DrawString(Chr(d(Count)), _largefont, _ForeBrush, PosX2 + (16 - txtSize.Width) / 2.0F, PosY1 + OffsetLgY)
                            End If

                        End If

                    End If

                End If

            Next Count

        End Using

    End Sub

#End Region

End Class
