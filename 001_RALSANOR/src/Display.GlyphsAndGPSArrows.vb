' Paints the individual glyphs of a display control onto a Graphics supplied by the caller:
' rotated and scaled arrows, horizontally doubled text, seven-segment characters, 5x7 dot
' characters, a 16 by 4 grid of font characters and a 16 by 4 grid of dot cells. The drawing
' methods turn a character into a segment bitmask or into row bytes through the LookUp functions,
' then test one bit per segment or dot, with ToBinary turning a 1-based column number into its
' bit. All painting uses the class's fore and back brushes and pens. The dot methods share
' _rcPixel780_796 and _extraPixel796, moving their location before each fill, and DrawFont796 and
' DrawDM796 read per-cell inverse flags from _Attributes. Option Compare Text makes the = string
' comparisons here case-insensitive, but String.Equals calls are not affected.
Option Compare Text
Partial Public Class Display
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Only DrawDM796 reads or writes this flag. It starts False for a new control, and because it
    ''' is a field, a value left set after one call carries into the next.
    ''' </summary>
    Private SpacerDotPending As Boolean

    ''' <summary>
    ''' Fills a seven-point arrow pointing right (shaft x 0..40, y 12..28, tip at x 60, y 20, offset
    ''' by the start position plus 15,20) after turning it Degrees+270 about its own center and
    ''' scaling it by 0.7. An input of 0 turns the shape 270 degrees, which on the y-down screen
    ''' points it up, and 90 gives 360, pointing right.
    ''' </summary>
    Private Sub DrawGPSLargeArrow(ByVal g As Graphics, ByVal xstartpos996 As Integer, ByVal ystartpos996 As Integer, ByVal Path As Drawing2D.GraphicsPath, ByVal Degrees As Integer)
        Dim oldpath() As Point = {New Point(xstartpos996 + 15 + 0, ystartpos996 + 20 + 12), _
                                  New Point(xstartpos996 + 15 + 40, ystartpos996 + 20 + 12), _
                                  New Point(xstartpos996 + 15 + 40, ystartpos996 + 20 + 0), _
                                  New Point(xstartpos996 + 15 + 60, ystartpos996 + 20 + 20), _
                                  New Point(xstartpos996 + 15 + 40, ystartpos996 + 20 + 40), _
                                  New Point(xstartpos996 + 15 + 40, ystartpos996 + 20 + 28), _
                                  New Point(xstartpos996 + 15 + 0, ystartpos996 + 20 + 28)}
        Dim xpos As Integer = xstartpos996 + 15 + 30
        Dim ypos As Integer = ystartpos996 + 20 + 20
        Degrees += 270
        ' Path belongs to the caller and is reused, so Reset clears whatever shape it held before
        ' the new polygon is added; only the matrix is disposed here.
        Path.Reset()
        Path.AddPolygon(oldpath)
        Dim scaleMx_buffers As New Drawing2D.Matrix
        ' Scale and RotateAt both default to MatrixOrder.Prepend, so points are rotated first and
        ' then scaled about the origin, which shrinks the start position too: start (0,0) moves
        ' the center (45,40) to (31.5,28).
        scaleMx_buffers.Scale(0.7!, 0.7!)
        scaleMx_buffers.RotateAt(Degrees, New Point(xpos, ypos))
        Path.Transform(scaleMx_buffers)
        g.FillPath(_ForeBrush, Path)
        scaleMx_buffers.Dispose()
    End Sub

    ''' <summary>
    ''' Same arrow as DrawGPSLargeArrow, placed at offset 45,78 and scaled by 0.33. With start (0,0)
    ''' the center (75,98) lands at (24.75,32.34), because the scale also applies to the position.
    ''' </summary>
    Private Sub DrawGPSSmallArrow(ByVal g As Graphics, ByVal xstartpos996 As Integer, ByVal ystartpos996 As Integer, ByVal Path As Drawing2D.GraphicsPath, ByVal Degrees As Integer)
        Dim oldpath() As Point = {New Point(xstartpos996 + 45 + 0, ystartpos996 + 78 + 12), _
                                  New Point(xstartpos996 + 45 + 40, ystartpos996 + 78 + 12), _
                                  New Point(xstartpos996 + 45 + 40, ystartpos996 + 78 + 0), _
                                  New Point(xstartpos996 + 45 + 60, ystartpos996 + 78 + 20), _
                                  New Point(xstartpos996 + 45 + 40, ystartpos996 + 78 + 40), _
                                  New Point(xstartpos996 + 45 + 40, ystartpos996 + 78 + 28), _
                                  New Point(xstartpos996 + 45 + 0, ystartpos996 + 78 + 28)}
        Dim xpos As Integer = xstartpos996 + 45 + 30
        Dim ypos As Integer = ystartpos996 + 78 + 20
        Degrees += 270
        Path.Reset()
        Path.AddPolygon(oldpath)
        Dim scaleMx_buffers As New Drawing2D.Matrix
        scaleMx_buffers.Scale(0.33!, 0.33!)
        scaleMx_buffers.RotateAt(Degrees, New Point(xpos, ypos))
        Path.Transform(scaleMx_buffers)
        g.FillPath(_ForeBrush, Path)
        scaleMx_buffers.Dispose()
    End Sub

    ''' <summary>
    ''' Draws str1 twice as wide as normal. It is placed by centering its unstretched width in a
    ''' column xwidth1 wide, then moved 4 pixels left net (plus 1, minus 5) and 2 up. Example: start
    ''' 100, width 40 and measured width 10 give CInt(1+100+(20-5))-5 = 111. The _largefont
    ''' parameter shadows the class field of the same name, so the caller's font is used.
    ''' </summary>
    Private Sub GPSStretchNESW(ByVal g As System.Drawing.Graphics, ByVal _largefont As System.Drawing.Font, ByVal xstartpos996 As Integer, ByVal ystartpos996 As Integer, ByVal str1 As String, ByVal xwidth1 As Integer)
        Dim sz As SizeF, xpos, ypos As Integer
        sz = g.MeasureString(str1, _largefont)
        xpos = CInt(1 + xstartpos996 + (CInt(xwidth1 / 2) - sz.Width / 2)) - 5
        ypos = ystartpos996 - 2
        ' TranslateTransform with Append is applied after the scale, so xpos and ypos are not
        ' doubled and the stretched text starts exactly at (xpos, ypos).
        g.ScaleTransform(2, 1)
        g.TranslateTransform(xpos, ypos, Drawing2D.MatrixOrder.Append)
        g.DrawString(str1, _largefont, _ForeBrush, 0, 0)
        ' ResetTransform returns the Graphics to identity rather than to any transform the caller
        ' had set, so callers must not rely on one surviving this call.
        g.ResetTransform()
    End Sub

    ''' <summary>
    ''' Draws one seven-segment character. type picks one of three layouts (origin, cell size,
    ''' spacing), and any other type leaves them all 0. pos 1 to 9 moves right by
    ''' (pos-1)*CharSpacing, and any other pos stays at the first cell. Example: type 2, pos 3 gives
    ''' Xoffset = -4 + 2*16 = 28.
    ''' </summary>
    Private Sub DrawLCD780(ByVal g As Graphics, ByVal instr1 As String, ByVal pos As Integer, ByVal type As Integer)
        Dim mymap As Byte
        Dim Xoffset, Xwidth, XOff1, YOffset, Height, YOff1, CharSpacing As Integer
        Select Case type
            Case 1
                Xoffset = &H15 : YOffset = 7
                Xwidth = 14 : Height = 14 : CharSpacing = 15
            Case 2
                Xoffset = -4 : YOffset = 44
                Xwidth = 16 : Height = 18 : CharSpacing = 16
            Case 3
                Xoffset = 174 : YOffset = 51
                Xwidth = 14 : Height = 14 : CharSpacing = 13
        End Select

        Dim i, j As Integer
        Select Case pos
            Case 1
                Xoffset += CharSpacing * 0
            Case 2
                Xoffset += CharSpacing * 1
            Case 3
                Xoffset += CharSpacing * 2
            Case 4
                Xoffset += CharSpacing * 3
            Case 5
                Xoffset += CharSpacing * 4
            Case 6
                Xoffset += CharSpacing * 5
            Case 7
                Xoffset += CharSpacing * 6
            Case 8
                Xoffset += CharSpacing * 7
            Case 9
                Xoffset += CharSpacing * 8
        End Select
        ' Each segment below is two parallel one-pixel lines, the second inset by a pixel at each
        ' end, giving a two-pixel stroke with tapered ends. Bits 1, 2, 4, 8, 16, 32 and 64 select
        ' top, upper right, lower right, bottom, lower left, upper left and middle; higher bits
        ' draw nothing, so a map of 6 draws only the two right-hand strokes.
        mymap = LookUpLCDMap780(instr1)
        If ((1 And mymap) = 1) Then
            g.DrawLine(_ForePen, Xoffset + 4, YOffset + 3, Xoffset + Xwidth - 4, YOffset + 3)
            g.DrawLine(_ForePen, Xoffset + 5, YOffset + 4, Xoffset + Xwidth - 5, YOffset + 4)
        End If
        If ((2 And mymap) = 2) Then
            ' CInt(Height / 2) splits the cell: for Height 14 the upper verticals end at YOffset+9
            ' and the lower ones start at YOffset+11.
            g.DrawLine(_ForePen, Xoffset + Xwidth - 3, YOffset + 4, Xoffset + Xwidth - 3, YOffset + CInt(Height / 2) + 2)
            g.DrawLine(_ForePen, Xoffset + Xwidth - 4, YOffset + 5, Xoffset + Xwidth - 4, YOffset + CInt(Height / 2) + 1)
        End If
        If ((4 And mymap) = 4) Then
            g.DrawLine(_ForePen, Xoffset + Xwidth - 3, YOffset + CInt(Height / 2) + 4, Xoffset + Xwidth - 3, YOffset + Height + 2 + 1)
            g.DrawLine(_ForePen, Xoffset + Xwidth - 4, YOffset + CInt(Height / 2) + 5, Xoffset + Xwidth - 4, YOffset + Height + 1 + 1)
        End If
        If ((8 And mymap) = 8) Then
            g.DrawLine(_ForePen, Xoffset + 5, YOffset + Height + 2 + 1, Xoffset + Xwidth - 5, YOffset + Height + 2 + 1)
            g.DrawLine(_ForePen, Xoffset + 4, YOffset + Height + 3 + 1, Xoffset + Xwidth - 4, YOffset + Height + 3 + 1)
        End If
        If ((16 And mymap) = 16) Then
            g.DrawLine(_ForePen, Xoffset + 3, YOffset + CInt(Height / 2) + 4, Xoffset + 3, YOffset + Height + 2 + 1)
            g.DrawLine(_ForePen, Xoffset + 4, YOffset + CInt(Height / 2) + 5, Xoffset + 4, YOffset + Height + 1 + 1)
        End If
        If ((32 And mymap) = 32) Then
            g.DrawLine(_ForePen, Xoffset + 3, YOffset + 4, Xoffset + 3, YOffset + CInt(Height / 2) + 2)
            g.DrawLine(_ForePen, Xoffset + 4, YOffset + 5, Xoffset + 4, YOffset + CInt(Height / 2) + 1)
        End If
        If ((64 And mymap) = 64) Then
            g.DrawLine(_ForePen, Xoffset + 4, YOffset + CInt(Height / 2) + 3, Xoffset + Xwidth - 4, YOffset + CInt(Height / 2) + 3)
            g.DrawLine(_ForePen, Xoffset + 5, YOffset + CInt(Height / 2) + 4, Xoffset + Xwidth - 5, YOffset + CInt(Height / 2) + 4)
        End If
        ' A "." gets map 0 from LookUpLCDMap780, so it shows only this 2x2 dot below the cell.
        If (instr1 = ".") Then
            g.FillRectangle(_ForeBrush, Xoffset + 8, YOffset + Height + 2, 2, 2)
        End If
    End Sub

    ''' <summary>
    ''' Draws one 5x7 dot character from the seven row bytes returned by LookUpDMMap780. type 1 or 2
    ''' picks the top row, and any other type leaves YOffset 0. pos is 1-based: cells start at x 11
    ''' and step right by DMBLOCKSPACE780.
    ''' </summary>
    Private Sub DrawDM780(ByVal g As Graphics, ByVal instr1 As String, ByVal pos As Integer, ByVal type As Integer)
        Dim mymap(7) As Byte
        Dim Xoffset, Xwidth, XOff1, YOffset, Height, YOff1 As Integer
        mymap = LookUpDMMap780(instr1)
        Select Case type
            Case 1 'DM780
                YOffset = 73
            Case 2 'ZMP780
                YOffset = 100
        End Select
        Xoffset = 11
        Xoffset = Xoffset + ((pos - 1) * DMBLOCKSPACE780)
        Dim i, j As Integer
        For i = 1 To 7
            For j = 1 To 5
                ' Column j (1 to 5) tests bit ToBinary(j), so bit 1 is the leftmost dot and bit 16
                ' the rightmost, 3 pixels apart; a row byte of 5 lights dots at Xoffset+3 and
                ' Xoffset+9. Bits above 16 are never tested.
                If ((ToBinary(j) And (mymap(i - 1))) > 0) Then
                    With _rcPixel780_796
                        ' The shared _rcPixel780_796 keeps a size set elsewhere; only its location
                        ' is moved here, so it must be positioned right before each fill.
                        .Location = New Point((Xoffset + j * 3), YOffset + i * 3)
                    End With
                    g.FillRectangle(_ForeBrush, _rcPixel780_796)
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Draws character ar(pos) in the large font on a 16-column by 4-row grid, 18 pixels per column
    ''' from x 4 and 25 pixels per row. Example: pos 21 is row 1, column 5, so XStart = 5*18+4 = 94
    ''' and Ystart = ypos+25. A pos outside 0 to 63 leaves XStart and Ystart at 0, but ar(pos) is
    ''' already read for MeasureString, so pos must lie inside ar.
    ''' </summary>
    Private Sub DrawFont796(ByVal g As Graphics, ByVal pos As Integer, ByVal ar() As Byte)
        Dim Xoffset As Integer = 4
        Dim XStart, Ystart As Integer
        Dim XWidth As Integer = 18
        Dim inverse As Boolean
        Dim rc As Rectangle
        Dim sz As SizeF = g.MeasureString(Chr(ar(pos)), _largefont)
        ' Centers the measured glyph width inside the 18-pixel column, then moves it 5 pixels
        ' right.
        Dim xpos = CInt(((XWidth - sz.Width) / 2)) + 5 'for some reason the character stretches to 7 pixels
        Dim ypos As Integer = -(CInt(_LargeFontHeight / 2) - _LargeFontSize) - 3
        Select Case pos
            Case 0 To 15
                XStart = ((pos - 0) * XWidth) + Xoffset
                Ystart = ypos
            Case 16 To 31
                XStart = ((pos - 16) * XWidth) + Xoffset
                Ystart = ypos + 25
            Case 32 To 47
                XStart = ((pos - 32) * XWidth) + Xoffset
                Ystart = ypos + 50
            Case 48 To 63
                XStart = ((pos - 48) * XWidth) + Xoffset
                Ystart = ypos + 75
        End Select

        ' Mid is 1-based, so attribute character pos+1 belongs to cell pos. A position past the
        ' end of _Attributes yields an empty string, and the cell is drawn normally.
        If Mid(_Attributes, pos + 1, 1) = "*" OrElse Mid(_Attributes, pos + 1, 1) = "_" Then inverse = True

        ' Inverse cells fill a 22x24 block and draw the character in the back brush; none of the
        ' special glyphs below are used for them.
        If (inverse) Then
            rc.Location = New Point(XStart + 3, Ystart + 1)
            rc.Size = New Size(22, 24)
            g.FillRectangle(_ForeBrush, rc)
            g.DrawString(Chr(ar(pos)), _largefont, _BackBrush, XStart + xpos, Ystart)
        Else
            ' A P at cell 0 or 7 becomes a 15x20 block with the letter cut out in the back color,
            ' drawn at XStart without the xpos centering.
            If (ar(pos) = &H50 AndAlso (pos = &H0 OrElse pos = &H7)) Then '& "P"
                rc.Location = New Point(XStart + 7, Ystart + 3)
                rc.Size = New Size(15, 20)
                g.FillRectangle(_ForeBrush, rc)
                g.DrawString(Chr(ar(pos)), _largefont, _BackBrush, XStart, Ystart)
            ElseIf (ar(pos) = &H11 AndAlso pos = 29) Then 'bar
                g.FillRectangle(_ForeBrush, New Rectangle(XStart + 8, Ystart + DMBLOCKSPACE780, 4, 3))
            ElseIf (ar(pos) = &H12 AndAlso pos = 29) Then
                g.FillRectangle(_ForeBrush, New Rectangle(XStart + 7, Ystart + DMBLOCKSPACE780, 4, 3))
                g.FillRectangle(_ForeBrush, New Rectangle(XStart + 16, Ystart + 16, 4, 6))
            ElseIf (ar(pos) = &H13 AndAlso pos = 30) Then
                g.FillRectangle(_ForeBrush, New Rectangle(XStart + 7, Ystart + 13, 4, 9))
            ElseIf (ar(pos) = &H14 AndAlso pos = 30) Then 'Medium bar
                g.FillRectangle(_ForeBrush, New Rectangle(XStart + 7, Ystart + 13, 4, 9))
                g.FillRectangle(_ForeBrush, New Rectangle(XStart + 16, Ystart + 10, 4, 12))
            ElseIf (ar(pos) = &H15 AndAlso pos = 31) Then
                g.FillRectangle(_ForeBrush, New Rectangle(XStart + 7, Ystart + 7, 4, 15))
            ElseIf (ar(pos) = &H16 AndAlso pos = 31) Then 'Large bar
                g.FillRectangle(_ForeBrush, New Rectangle(XStart + 7, Ystart + 7, 4, 15))
                g.FillRectangle(_ForeBrush, New Rectangle(XStart + 16, Ystart + 3, 4, DMBLOCKSPACE780))
            ElseIf (ar(pos) = &H2B AndAlso pos = 5 AndAlso ar(pos + 1) = &H20) Then 'plus
                g.DrawLine(_ForePenWidth2, XStart + 12, Ystart + 3, XStart + 12, Ystart + 6 * 3)
                g.DrawLine(_ForePenWidth2, XStart + 12, Ystart + 3, XStart + 12 - 6, Ystart + 3 * 3)
                g.DrawLine(_ForePenWidth2, XStart + 12, Ystart + 3, XStart + 12 + 6, Ystart + 3 * 3)
            ElseIf (ar(pos) = &H2D AndAlso pos = 5 AndAlso ar(pos + 1) = &H20) Then 'minus
                g.DrawLine(_ForePenWidth2, XStart + 12, Ystart + 3, XStart + 12, Ystart + 6 * 3)
                g.DrawLine(_ForePenWidth2, XStart + 12, Ystart + 6 * 3, XStart + 12 - 6, Ystart + 4 * 3)
                g.DrawLine(_ForePenWidth2, XStart + 12, Ystart + 6 * 3, XStart + 12 + 6, Ystart + 4 * 3)
            Else
                g.DrawString(Chr(ar(pos)), _largefont, _ForeBrush, XStart + xpos, Ystart)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Draws one cell of a 16 by 4 dot grid from the row bytes of LookUpDMMap796. Each cell is 6
    ''' dot columns by 8 dot rows, and dot (x, y) is placed at pixel (x*3+7, y*3+7). Example: pos 21
    ''' gives xStart = (21-16)*6 = 30 and yStart = 8; a pos outside 0 to 63 leaves both at 0.
    ''' </summary>
    Private Sub DrawDM796(ByVal g As Graphics, ByVal pos As Integer, ByVal ar As Byte)
        Dim x, y, xStart, yStart, char_Number As Integer
        Dim empty_row As Integer = 0
        Dim CurRow, Width1 As Integer
        Dim inverse As Boolean
        Dim mycells(7) As Byte

        Select Case pos
            Case 0 To 15
                xStart = pos * 6
                yStart = empty_row
            Case 16 To 31
                xStart = (pos - 16) * 6
                yStart = empty_row + 8
            Case 32 To 47
                xStart = (pos - 32) * 6
                yStart = empty_row + 16
            Case 48 To 63
                xStart = (pos - 48) * 6
                yStart = empty_row + 24
        End Select
        If Mid(_Attributes, pos + 1, 1) = "*" OrElse Mid(_Attributes, pos + 1, 1) = "_" Then inverse = True

        mycells = LookUpDMMap796(ar, pos)
        ' The loops visit 9 rows and 7 columns, one more each way than the cell pitch, so an
        ' inverse fill also covers the first dot column of the next cell and the first dot row of
        ' the cell below. Width1 counts the in-cell row 0 to 8 and is passed to WritePixels796 as
        ' its row.
        For y = yStart To yStart + 8
            For x = xStart To xStart + 6
                With _rcPixel780_796
                    .Location = New Point(x * 3 + 7, y * 3 + 7)
                End With
                ' The inverse fill must come before WritePixels796, which then punches lit dots
                ' out in the back brush at the same location.
                If (inverse) Then g.FillRectangle(_ForeBrush, _rcPixel780_796)
                ' SpacerDotPending is a field, so it outlives the call. It is set on every dot of an
                ' "L" in cell 14 and cleared at the next dot in columns 85 to 89.
                If ar = &H4C AndAlso pos = 14 Then SpacerDotPending = True
                ' Code &H17 lights dot column xStart on in-cell rows 1 to 7; pos 3 gives x = 61.
                If (ar = &H17 AndAlso Width1 <> 0 AndAlso Width1 <> 8) Then
                    With _extraPixel796
                        .Location = New Point(xStart * 3 + 7, y * 3 + 7)
                    End With
                    g.FillRectangle(_ForeBrush, _extraPixel796)
                End If
                ' Maps the absolute dot column to a column index 0 to 4 within its cell: cell c
                ' uses columns 6c+1 to 6c+5, and column 6c matches no case and stays a gap. Cell
                ' 0's case spans 0 to 6, so x = 0 gives index -1 (no bit) and x = 6 gives index 5,
                ' which tests bit 32.
                Select Case x
                    Case 0 To 6
                        WritePixels796(g, x - 1, Width1, mycells, inverse)
                    Case 7 To 11
                        WritePixels796(g, x - 7, Width1, mycells, inverse)
                    Case 13 To 17
                        WritePixels796(g, x - 13, Width1, mycells, inverse)
                    Case 19 To 23
                        WritePixels796(g, x - 19, Width1, mycells, inverse)
                    Case 25 To 29
                        WritePixels796(g, x - 25, Width1, mycells, inverse)
                    Case 31 To 35
                        WritePixels796(g, x - 31, Width1, mycells, inverse)
                    Case 37 To 41
                        WritePixels796(g, x - 37, Width1, mycells, inverse)
                    Case 43 To 47
                        WritePixels796(g, x - 43, Width1, mycells, inverse)
                    Case 49 To 53
                        WritePixels796(g, x - 49, Width1, mycells, inverse)
                    Case 55 To 59
                        WritePixels796(g, x - 55, Width1, mycells, inverse)
                    Case 61 To 65
                        WritePixels796(g, x - 61, Width1, mycells, inverse)
                    Case 67 To 71
                        WritePixels796(g, x - 67, Width1, mycells, inverse)
                    Case 73 To 77
                        WritePixels796(g, x - 73, Width1, mycells, inverse)
                    Case 79 To 83
                        WritePixels796(g, x - 79, Width1, mycells, inverse)
                    Case 85 To 89
                        WritePixels796(g, x - 85, Width1, mycells, inverse)
                        If SpacerDotPending Then
                            SpacerDotPending = False
                            ' Under the x*3+7 mapping, 277 and 19 are dot column 90 and dot row 4,
                            ' the gap column between cells 14 and 15 in the top row of cells.
                            _extraPixel796.Location = New Point(277, 19)
                            g.FillRectangle(_ForeBrush, _extraPixel796)
                        End If
                    Case 91 To 95
                        WritePixels796(g, x - 91, Width1, mycells, inverse)
                End Select
            Next
            Width1 += 1
        Next

    End Sub

    ''' <summary>
    ''' Draws one dot at the location already set on _rcPixel780_796. Rows 0 and 8 are margins that
    ''' draw nothing, and rows 1 to 7 read myarray(0) to myarray(6). Column index X tests bit
    ''' ToBinary(X+1), so an index below 0 gives no dot. Example: row byte 5 in cell 1 lights x = 7
    ''' and 9, pixels 28 and 34. rev selects the back brush, so the dot shows as a hole.
    ''' </summary>
    Private Sub WritePixels796(ByVal g As System.Drawing.Graphics, ByVal X As Integer, ByVal Y As Integer, ByVal myarray() As Byte, ByVal rev As Boolean)
        If (Y = 0 Or Y = 8) Then Exit Sub
        Y -= 1
        If ((ToBinary(X + 1) And (myarray(Y))) > 0) Then
            If Not rev Then
                g.FillRectangle(_ForeBrush, _rcPixel780_796)
            Else
                g.FillRectangle(_BackBrush, _rcPixel780_796)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Maps 1 to 7 onto bit values 1 to 64 (2 to the power Num-1) and everything else, including 8
    ''' and fractions, to 0. It has no access modifier, so it is Public. The calls in this class
    ''' pass Integer arguments, which bind to the Integer overload.
    ''' </summary>
    Function ToBinary(ByVal Num As Decimal) As Integer
        Select Case Num
            Case 1 : Return 1
            Case 2 : Return 2
            Case 3 : Return 4
            Case 4 : Return 8
            Case 5 : Return 16
            Case 6 : Return 32
            Case 7 : Return 64
            Case Else : Return 0
        End Select
    End Function

    ''' <summary>
    ''' Overload used by DrawDM780 and WritePixels796: 1 to 9 map to 1 to 256, and anything else,
    ''' including 0 and negatives, maps to 0, so an out-of-range column tests no bit.
    ''' </summary>
    Private Function ToBinary(ByVal Num As Integer) As Integer
        Select Case Num
            Case 1 : Return 1
            Case 2 : Return 2
            Case 3 : Return 4
            Case 4 : Return 8
            Case 5 : Return 16
            Case 6 : Return 32
            Case 7 : Return 64
            Case 8 : Return 128
            Case 9 : Return 256
            Case Else : Return 0
        End Select
    End Function

    ''' <summary>
    ''' Returns the segment bitmask that DrawLCD780 tests. String.Equals compares ordinally, so
    ''' Option Compare Text does not apply: "c" and "C" get different maps, "N" gets 0 while "n" has
    ''' one, and any other string, including empty or longer ones, gives 0 and a blank cell. A
    ''' Nothing argument throws at the first Equals call.
    ''' </summary>
    Private Function LookUpLCDMap780(ByVal instr1 As String) As Byte
        Dim mymap As Byte
        If instr1.Equals("0") Then
            mymap = 63  '0  abcdef
        ElseIf instr1.Equals("1") Then
            mymap = 6   '1  bc
        ElseIf instr1.Equals("2") Then
            mymap = 91  '2  abdeg
        ElseIf instr1.Equals("3") Then
            mymap = 79  '3  abcdg
        ElseIf instr1.Equals("4") Then
            mymap = 102 '4  bcfg
        ElseIf instr1.Equals("5") Then
            mymap = 109 '5  acdfg
        ElseIf instr1.Equals("6") Then
            mymap = 125 '6  acdefg
        ElseIf instr1.Equals("7") Then
            mymap = 7   '7  abc
        ElseIf instr1.Equals("8") Then
            ' DrawLCD780 tests bits only up to 64, so the extra high bit in 255 has no visible
            ' effect.
            mymap = 255 '8  abcdefg
        ElseIf instr1.Equals("9") Then
            mymap = 111
        ElseIf instr1.Equals("A") Then
            mymap = 119 ''A  abcefg 119
        ElseIf instr1.Equals("C") Then
            mymap = 57  ''C  adef   57
        ElseIf instr1.Equals("F") Then
            mymap = 113 ''F  aefg 113
        ElseIf instr1.Equals("I") Then
            mymap = 48
        ElseIf instr1.Equals("L") Then
            mymap = 56 'def
        ElseIf instr1.Equals("P") Then
            mymap = 115 'abefg
        ElseIf instr1.Equals("b") Then
            mymap = 124 'cdefg
        ElseIf instr1.Equals("c") Then
            mymap = 88  'deg
        ElseIf instr1.Equals("n") Then
            mymap = 84
        ElseIf instr1.Equals("-") Then
            mymap = 64  'g
        Else
            mymap = &H0
        End If
        Return mymap
    End Function

    ''' <summary>
    ''' Returns seven row bytes, top row first, for the code of the first character of instr1, in
    ''' the layout DrawDM780 reads (bit 1 is the leftmost of five columns). Space and any code
    ''' without an entry give seven zero bytes, a blank cell, while &amp;HFF sets every bit and
    ''' lights all 35 dots. Asc raises an ArgumentException on an empty string, and characters after
    ''' the first are ignored.
    ''' </summary>
    Private Function LookUpDMMap780(ByVal instr1 As String) As Byte()
        ' Every branch replaces this eight-element array with a new one of seven bytes, so callers
        ' always receive seven rows.
        Dim mymap(7) As Byte
        Select Case Asc(instr1)
            Case &H20 : mymap = New Byte(6) {}
            Case &H21 : mymap = New Byte(6) {&H4, &H4, &H4, &H4, &H0, &H0, &H4} '!
            Case &H22 : mymap = New Byte(6) {&HA, &HA, &HA, &H0, &H0, &H0, &H0} '"
            Case &H23 : mymap = New Byte(6) {&HA, &HA, &H1F, &HA, &H1F, &HA, &HA} '#
            Case &H24 : mymap = New Byte(6) {&H4, &H1E, &H5, &HE, &H14, &HF, &H4} '$
            Case &H25 : mymap = New Byte(6) {&H3, &H13, &H8, &H4, &H2, &H19, &H18} '%
            Case &H26 : mymap = New Byte(6) {&H6, &H9, &H5, &H2, &H15, &H9, &H16} '&
            Case &H27 : mymap = New Byte(6) {&H6, &H6, &H4, &H2, &H0, &H0, &H0} ''
            Case &H28 : mymap = New Byte(6) {&H8, &H4, &H2, &H2, &H2, &H4, &H8} '(
            Case &H29 : mymap = New Byte(6) {&H2, &H4, &H8, &H8, &H8, &H4, &H2} ')
            Case &H2A : mymap = New Byte(6) {&H0, &H4, &H15, &HE, &H15, &H4, &H0} '*
            Case &H2B : mymap = New Byte(6) {&H4, &H4, &H4, &H1F, &H4, &H4, &H4} '+
            Case &H2C : mymap = New Byte(6) {&H0, &H0, &H0, &H0, &H6, &H4, &H2} ',
            Case &H2D : mymap = New Byte(6) {&H0, &H0, &H0, &H1F, &H0, &H0, &H0} '-
            Case &H2E : mymap = New Byte(6) {&H0, &H0, &H0, &H0, &H0, &H6, &H6} '.
            Case &H2F : mymap = New Byte(6) {&H0, &H10, &H8, &H4, &H2, &H1, &H0} '/
            Case &H30 : mymap = New Byte(6) {&HE, &H11, &H19, &H15, &H13, &H11, &HE} '0
            Case &H31 : mymap = New Byte(6) {&H4, &H6, &H4, &H4, &H4, &H4, &HE} '1
            Case &H32 : mymap = New Byte(6) {&HE, &H11, &H10, &H8, &H4, &H2, &H1F} '2
            Case &H33 : mymap = New Byte(6) {&H1F, &H8, &H4, &H8, &H10, &H11, &HE} '3
            Case &H34 : mymap = New Byte(6) {&H8, &HC, &HA, &H9, &H1F, &H8, &H8} '4
            Case &H35 : mymap = New Byte(6) {&H1F, &H1, &HF, &H10, &H10, &H11, &HE} '5
            Case &H36 : mymap = New Byte(6) {&HC, &H2, &H1, &HF, &H11, &H11, &HE} '6
            Case &H37 : mymap = New Byte(6) {&H1F, &H10, &H8, &H4, &H2, &H2, &H2} '7
            Case &H38 : mymap = New Byte(6) {&HE, &H11, &H11, &HE, &H11, &H11, &HE} '8
            Case &H39 : mymap = New Byte(6) {&HE, &H11, &H11, &H1E, &H10, &H8, &H6} '9
            Case &H3A : mymap = New Byte(6) {&H0, &H6, &H6, &H0, &H6, &H6, &H0} ':
            Case &H3B : mymap = New Byte(6) {&H6, &H6, &H0, &H6, &H6, &H4, &H2} ';
            Case &H3C : mymap = New Byte(6) {&H8, &H4, &H2, &H1, &H2, &H4, &H8} '<
            Case &H3D : mymap = New Byte(6) {&H0, &H0, &H1F, &H0, &H1F, &H0, &H0} '=
            Case &H3E : mymap = New Byte(6) {&H2, &H4, &H8, &H10, &H8, &H4, &H2} '>
            Case &H3F : mymap = New Byte(6) {&HE, &H11, &H10, &H8, &H4, &H0, &H4} '?
            Case &H40 : mymap = New Byte(6) {&HE, &H11, &H10, &H16, &H15, &H15, &HE} '@
            Case &H41 : mymap = New Byte(6) {&HE, &H11, &H11, &H11, &H1F, &H11, &H11} 'A
            Case &H42 : mymap = New Byte(6) {&HF, &H11, &H11, &HF, &H11, &H11, &HF} 'B
            Case &H43 : mymap = New Byte(6) {&HE, &H11, &H1, &H1, &H1, &H11, &HE} 'C
            Case &H44 : mymap = New Byte(6) {&H7, &H9, &H11, &H11, &H11, &H9, &H7} 'D
            Case &H45 : mymap = New Byte(6) {&H1F, &H1, &H1, &HF, &H1, &H1, &H1F} 'E
            Case &H46 : mymap = New Byte(6) {&H1F, &H1, &H1, &HF, &H1, &H1, &H1} 'F
            Case &H47 : mymap = New Byte(6) {&HE, &H11, &H1, &H1D, &H11, &H11, &H1E} 'G
            Case &H48 : mymap = New Byte(6) {&H11, &H11, &H11, &H1F, &H11, &H11, &H11} 'H
            Case &H49 : mymap = New Byte(6) {&HE, &H4, &H4, &H4, &H4, &H4, &HE} 'I
            Case &H4A : mymap = New Byte(6) {&H1C, &H8, &H8, &H8, &H8, &H9, &H6} 'J
            Case &H4B : mymap = New Byte(6) {&H11, &H9, &H5, &H3, &H5, &H9, &H11} 'K
            Case &H4C : mymap = New Byte(6) {&H1, &H1, &H1, &H1, &H1, &H1, &H1F} 'L
            Case &H4D : mymap = New Byte(6) {&H11, &H1B, &H15, &H15, &H11, &H11, &H11} 'M
            Case &H4E : mymap = New Byte(6) {&H11, &H11, &H13, &H15, &H19, &H11, &H11} 'N
            Case &H4F : mymap = New Byte(6) {&HE, &H11, &H11, &H11, &H11, &H11, &HE} 'O
            Case &H50 : mymap = New Byte(6) {&HF, &H11, &H11, &HF, &H1, &H1, &H1} 'P
            Case &H51 : mymap = New Byte(6) {&HE, &H11, &H11, &H11, &H15, &H9, &H16} 'Q
            Case &H52 : mymap = New Byte(6) {&HF, &H11, &H11, &HF, &H5, &H9, &H11} 'R
            Case &H53 : mymap = New Byte(6) {&HE, &H11, &H1, &HE, &H10, &H11, &HE} 'S
            Case &H54 : mymap = New Byte(6) {&H1F, &H4, &H4, &H4, &H4, &H4, &H4} 'T
            Case &H55 : mymap = New Byte(6) {&H11, &H11, &H11, &H11, &H11, &H11, &HE} 'U
            Case &H56 : mymap = New Byte(6) {&H11, &H11, &H11, &H11, &H11, &HA, &H4} 'V
            Case &H57 : mymap = New Byte(6) {&H11, &H11, &H11, &H15, &H15, &H15, &HA} 'W
            Case &H58 : mymap = New Byte(6) {&H11, &H11, &HA, &H4, &HA, &H11, &H11} 'X
            Case &H59 : mymap = New Byte(6) {&H11, &H11, &H11, &HA, &H4, &H4, &H4} 'Y
            Case &H5A : mymap = New Byte(6) {&H1F, &H10, &H8, &H4, &H2, &H1, &H1F} 'Z
            Case &H5B : mymap = New Byte(6) {&HE, &H2, &H2, &H2, &H2, &H2, &HE}
            Case &H5C : mymap = New Byte(6) {&H11, &HA, &H1F, &H4, &H1F, &H4, &H4} '\
            Case &H5D : mymap = New Byte(6) {&HE, &H8, &H8, &H8, &H8, &H8, &HE}
            Case &H5E : mymap = New Byte(6) {&H4, &HA, &H11, &H0, &H0, &H0, &H0} '^
            Case &H5F : mymap = New Byte(6) {&H0, &H0, &H0, &H0, &H0, &H0, &H1F} '_
            Case &H60 : mymap = New Byte(6) {&H2, &H4, &H8, &H0, &H0, &H0, &H0} '`
            Case &H61 : mymap = New Byte(6) {&H0, &H0, &HE, &H10, &H1E, &H11, &H1E} 'a
            Case &H62 : mymap = New Byte(6) {&H1, &H1, &HD, &H13, &H11, &H11, &HF} 'b
            Case &H63 : mymap = New Byte(6) {&H0, &H0, &HE, &H1, &H1, &H11, &HE} 'c
            Case &H64 : mymap = New Byte(6) {&H10, &H10, &H16, &H19, &H11, &H11, &H1E} 'd
            Case &H65 : mymap = New Byte(6) {&H0, &H0, &HE, &H11, &H1F, &H1, &HE} 'e
            Case &H66 : mymap = New Byte(6) {&HC, &H12, &H2, &H7, &H2, &H2, &H2} 'f
            Case &H67 : mymap = New Byte(6) {&H0, &H1E, &H11, &H11, &H1E, &H10, &HE} 'g
            Case &H68 : mymap = New Byte(6) {&H1, &H1, &HD, &H13, &H11, &H11, &H11} 'h
            Case &H69 : mymap = New Byte(6) {&H4, &H0, &H6, &H4, &H4, &H4, &HE} 'i
            Case &H6A : mymap = New Byte(6) {&H8, &H0, &HC, &H8, &H8, &H9, &H6} 'j
            Case &H6B : mymap = New Byte(6) {&H1, &H1, &H9, &H5, &H3, &H5, &H9} 'k
            Case &H6C : mymap = New Byte(6) {&H6, &H4, &H4, &H4, &H4, &H4, &HE} 'l
            Case &H6D : mymap = New Byte(6) {&H0, &H0, &HB, &H15, &H15, &H11, &H11} 'm
            Case &H6E : mymap = New Byte(6) {&H0, &H0, &HD, &H13, &H11, &H11, &H11} 'n
            Case &H6F : mymap = New Byte(6) {&H0, &H0, &HE, &H11, &H11, &H11, &HE} 'o
            Case &H70 : mymap = New Byte(6) {&H0, &H0, &HF, &H11, &HF, &H1, &H1} 'p
            Case &H71 : mymap = New Byte(6) {&H0, &H0, &H16, &H19, &H1E, &H10, &H10} 'q
            Case &H72 : mymap = New Byte(6) {&H0, &H0, &HD, &H13, &H1, &H1, &H1} 'r
            Case &H73 : mymap = New Byte(6) {&H0, &H0, &HE, &H1, &HE, &H10, &HF} 's
            Case &H74 : mymap = New Byte(6) {&H2, &H2, &H7, &H2, &H2, &H12, &HC} 't
            Case &H75 : mymap = New Byte(6) {&H0, &H0, &H11, &H11, &H11, &H19, &H16} 'u
            Case &H76 : mymap = New Byte(6) {&H0, &H0, &H11, &H11, &H11, &HA, &H4} 'v
            Case &H77 : mymap = New Byte(6) {&H0, &H0, &H11, &H11, &H15, &H15, &HA} 'w
            Case &H78 : mymap = New Byte(6) {&H0, &H0, &H11, &HA, &H4, &HA, &H11} 'x
            Case &H79 : mymap = New Byte(6) {&H0, &H0, &H11, &H11, &H1E, &H10, &HE} 'y
            Case &H7A : mymap = New Byte(6) {&H0, &H0, &H1F, &H8, &H4, &H2, &H1F} 'z
            Case &H7B : mymap = New Byte(6) {&H8, &H4, &H4, &H2, &H4, &H4, &H8}
            Case &H7C : mymap = New Byte(6) {&H4, &H4, &H4, &H4, &H4, &H4, &H4} '|
            Case &H7D : mymap = New Byte(6) {&H2, &H4, &H4, &H8, &H4, &H4, &H2}
            Case &H7E : mymap = New Byte(6) {&H0, &H4, &H8, &H1F, &H8, &H4, &H0} '~
            Case &HFF : mymap = New Byte(6) {&HFF, &HFF, &HFF, &HFF, &HFF, &HFF, &HFF}
            Case Else : mymap = New Byte(6) {}
        End Select
        Return mymap
    End Function

End Class
