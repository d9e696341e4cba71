' Renders one cell of a character-cell display onto a GDI+ Graphics surface, using a byte buffer
' of display codes and a parallel attribute string. The routine first walks a long chain of code
' patterns for icons, bar graphs and fixed labels. Some patterns span the next few bytes or the
' byte one row below. It then applies underline or inverse highlight from the attribute string,
' and finally draws any printable character centered in the cell. Single-height and double-height
' lines take separate paths with their own code tables, so one byte value can mean different
' things on each. Drawing an arrow code also writes a scan-direction flag into shared application
' state.
Option Compare Text
Imports ProScan
Imports System.Drawing
Imports System.Threading.Thread

Partial Public Class Display
    Inherits UserControl

    ''' <summary>
    ''' Draws the cell whose code byte is ar1(pos), with its top-left corner at (xstartpos,
    ''' ystartpos). largeline selects the double-height path. TwentyFourWidth says rows hold 24
    ''' codes instead of 36; it sets both the stride used to reach the byte one row down and the
    ''' offset into _Attributes. XWIDTH and YHEIGHT size one cell, and the two font adjustments
    ''' shift text downward. sizefont is passed by value and is reassigned by each MeasureString, so
    ''' the caller's variable is never changed. Multi-byte patterns read past pos, so the buffer
    ''' must extend far enough beyond it.
    ''' </summary>
    Private Sub CommonX36HP(g As Graphics, largeline As Boolean, ar1() As Byte, pos As Integer, pen1 As Pen, xstartpos As Integer, ystartpos As Integer, sizefont As SizeF, SMALLFONTTOPADJUSTMENT As Integer, LARGEFONTTOPADJUSTMENT As Integer, XWIDTH As Integer, YHEIGHT As Integer, TwentyFourWidth As Boolean)

        ' Single-height path. The glyph chain is an ElseIf ladder, so only the first matching
        ' pattern draws. None of the follow-on bytes in these multi-byte patterns is itself a
        ' first byte in this ladder, and none falls in the printable range 32 to 127. Their own
        ' cells therefore draw no glyph or text, which leaves room for symbols drawn here that
        ' reach past one cell width.
        If largeline = False Then

            ''''''''''''''''''''''''''''''''''''''         ANNOUNCEMENT VOLUME ICON  ''''''''''''''''''''''''''''
            If ar1(pos + 0) = &H83 AndAlso ar1(pos + 1) = &H84 Then
                ' Announcement-volume icon made of line segments in the caller's pen1. It has a
                ' short stem at x+4 and a box outline from x+9 to x+25 between y+3 and y+13. Three
                ' horizontal strokes end at x+25 and lengthen toward the bottom, starting at x+20,
                ' x+17 and x+14 on rows y+7, y+9 and y+11. The icon reaches about 25 px right of
                ' xstartpos.
                g.DrawLine(pen1, xstartpos + 4, ystartpos + 6, xstartpos + 4, ystartpos + 12)
                g.DrawLine(pen1, xstartpos + 4, ystartpos + 6, xstartpos + 4 + 5, ystartpos + 6)
                g.DrawLine(pen1, xstartpos + 4 + 5, ystartpos + 6 + 1, xstartpos + 4 + 5, ystartpos + 6 - 3)
                g.DrawLine(pen1, xstartpos + 4 + 5, ystartpos + 6 - 3, xstartpos + 4 + 5 + 16, ystartpos + 6 - 3)
                g.DrawLine(pen1, xstartpos + 4 + 5 + 16, ystartpos + 6 - 3, xstartpos + 4 + 5 + 16, ystartpos + 6 + 7)      'right side
                g.DrawLine(pen1, xstartpos + 4 + 5, ystartpos + 6 + 7, xstartpos + 4 + 5 + 16, ystartpos + 6 + 7)
                g.DrawLine(pen1, xstartpos + 4 + 5, ystartpos + 6 + 4, xstartpos + 4 + 5, ystartpos + 6 + 7)            'top down portion
                g.DrawLine(pen1, xstartpos + 4, ystartpos + 11, xstartpos + 4 + 5, ystartpos + 11)              'bottom across
                g.DrawLine(pen1, xstartpos + 4 + 16, ystartpos + 3 + 4, xstartpos + 4 + 5 + 16, ystartpos + 3 + 4)
                g.DrawLine(pen1, xstartpos + 4 + 13, ystartpos + 3 + 6, xstartpos + 4 + 5 + 16, ystartpos + 3 + 6)
                g.DrawLine(pen1, xstartpos + 4 + 10, ystartpos + 3 + 8, xstartpos + 4 + 5 + 16, ystartpos + 3 + 8)
            ElseIf ar1(pos + 0) = &HA6 Then
                ' Stepped bar graph with one to five bars, selected by &HA6, &HA7, &HA8, &HAA or
                ' &HAC. Each bar is 3 px wide on a 5 px pitch. Bar n (counting from 0) starts 2n
                ' px higher and is 2n px taller than the first, so every bottom lines up at y+14.
                ' For example, bar 2 sits at x+11 with its top at y+7 and a height of 7.
                g.FillRectangle(_ForeBrush, xstartpos + 1, ystartpos + 11, 3, 3)
            ElseIf ar1(pos + 0) = &HA7 Then
                ' Two-bar level: the single bar plus a second bar 5 px to its right, 2 px higher
                ' and 2 px taller.
                g.FillRectangle(_ForeBrush, xstartpos + 1, ystartpos + 11, 3, 3)
                g.FillRectangle(_ForeBrush, xstartpos + 1 + 5, ystartpos + 11 - 2, 3, 5)
            ElseIf ar1(pos + 0) = &HA8 AndAlso ar1(pos + 1) = &HA9 Then
                ' The three-bar level needs the pair &HA8 &HA9. Each higher level repeats the
                ' previous rectangles and adds one more.
                g.FillRectangle(_ForeBrush, xstartpos + 1, ystartpos + 11, 3, 3)
                g.FillRectangle(_ForeBrush, xstartpos + 1 + 5, ystartpos + 11 - 2, 3, 5)
                g.FillRectangle(_ForeBrush, xstartpos + 1 + 5 + 5, ystartpos + 11 - 4, 3, 7)
            ElseIf ar1(pos + 0) = &HAA AndAlso ar1(pos + 1) = &HAB Then
                g.FillRectangle(_ForeBrush, xstartpos + 1, ystartpos + 11, 3, 3)
                g.FillRectangle(_ForeBrush, xstartpos + 1 + 5, ystartpos + 11 - 2, 3, 5)
                g.FillRectangle(_ForeBrush, xstartpos + 1 + 5 + 5, ystartpos + 11 - 4, 3, 7)
                g.FillRectangle(_ForeBrush, xstartpos + 1 + 5 + 5 + 5, ystartpos + 11 - 6, 3, 9)
            ElseIf ar1(pos + 0) = &HAC AndAlso ar1(pos + 1) = &HAD Then
                ' Five bars is the tallest level: the last bar sits at x+21 with its top at y+3
                ' and a height of 11, still ending at y+14.
                g.FillRectangle(_ForeBrush, xstartpos + 1, ystartpos + 11, 3, 3)
                g.FillRectangle(_ForeBrush, xstartpos + 1 + 5, ystartpos + 11 - 2, 3, 5)
                g.FillRectangle(_ForeBrush, xstartpos + 1 + 5 + 5, ystartpos + 11 - 4, 3, 7)
                g.FillRectangle(_ForeBrush, xstartpos + 1 + 5 + 5 + 5, ystartpos + 11 - 6, 3, 9)
                g.FillRectangle(_ForeBrush, xstartpos + 1 + 5 + 5 + 5 + 5, ystartpos + 11 - 8, 3, 11)

            ElseIf ar1(pos + 0) = &H2 Then     ' up arrow
                ' Small up arrow. Three head rows 2, 4 and 6 px wide sit at y+3 to y+5 around x+6
                ' and x+7. A 2 px wide, 9 px tall shaft fill starts at y+3 and overlaps the head.
                g.DrawLine(_ForePen, xstartpos + 6, ystartpos + 2 + 1, xstartpos + 7, ystartpos + 2 + 1)
                g.DrawLine(_ForePen, xstartpos + 5, ystartpos + 3 + 1, xstartpos + 8, ystartpos + 3 + 1)     'adjusted left to right up
                g.DrawLine(_ForePen, xstartpos + 4, ystartpos + 4 + 1, xstartpos + 9, ystartpos + 4 + 1)    ' adjusted left to right up
                g.FillRectangle(_ForeBrush, xstartpos + 6, ystartpos + 3, 2, 9)
                ' Drawing an arrow also sets the scan direction on the shared Main.ScannerData1
                ' object, so the flag follows the screen contents. It changes only when an &H2 or
                ' &H3 cell is actually drawn, and if several arrow cells are drawn in one pass the
                ' last one wins.
                Main.ScannerData1.ScanSearchDownDirection = False
            ElseIf ar1(pos + 0) = &H3 Then     'down arrow
                ' Down arrow: the same shaft as the up arrow, with head rows at y+10 to y+12 that
                ' narrow toward the bottom.
                g.FillRectangle(_ForeBrush, xstartpos + 6, ystartpos + 3, 2, 9)
                g.DrawLine(_ForePen, xstartpos + 4, ystartpos + 9 + 1, xstartpos + 9, ystartpos + 9 + 1) ' adjusted left to right 
                g.DrawLine(_ForePen, xstartpos + 5, ystartpos + 10 + 1, xstartpos + 8, ystartpos + 10 + 1) ' adjusted left to right
                g.DrawLine(_ForePen, xstartpos + 6, ystartpos + 11 + 1, xstartpos + 7, ystartpos + 11 + 1) ' adjusted left to right
                Main.ScannerData1.ScanSearchDownDirection = True

            ElseIf ar1(pos + 0) = &H87 AndAlso ar1(pos + 1) = &H88 AndAlso ar1(pos + (If(TwentyFourWidth, 24, 36))) = &H89 AndAlso ar1(pos + (If(TwentyFourWidth, 24, 36)) + 1) = &H8A Then
                ' Four-code symbol spanning this cell and the one below. It needs &H87 &H88 here
                ' and &H89 &H8A one row further on, where a row is 24 codes when TwentyFourWidth
                ' is set and 36 otherwise. For example, at pos 5 in a 36-wide buffer the test
                ' reads ar1(41) and ar1(42). The figure is an outer ring with ticks at top,
                ' bottom, left and right plus a smaller inner outline. It reaches down to y+20.
                g.DrawLine(_ForePen, xstartpos + 13, ystartpos + 8, xstartpos + 13, ystartpos + 9)
                g.DrawLine(_ForePen, xstartpos + 11, ystartpos + 10, xstartpos + 11 + 4, ystartpos + 10)
                g.DrawLine(_ForePen, xstartpos + 11 + 5, ystartpos + 11, xstartpos + 11 + 5 + 1, ystartpos + 11 + 1)
                g.DrawLine(_ForePen, xstartpos + 11 + 5 + 2, ystartpos + 14, xstartpos + 11 + 5 + 2 + 1, ystartpos + 14)
                g.DrawLine(_ForePen, xstartpos + 11 + 5, ystartpos + 17, xstartpos + 11 + 5 + 1, ystartpos + 17 - 1)
                g.DrawLine(_ForePen, xstartpos + 11, ystartpos + 18, xstartpos + 11 + 4, ystartpos + 18)
                g.DrawLine(_ForePen, xstartpos + 13, ystartpos + 19, xstartpos + 13, ystartpos + 19 + 1)
                g.DrawLine(_ForePen, xstartpos + 11 - 1, ystartpos + 17, xstartpos + 11 - 2, ystartpos + 17 - 1)
                g.DrawLine(_ForePen, xstartpos + 11 - 2, ystartpos + 15, xstartpos + 11 - 2, ystartpos + 13)
                g.DrawLine(_ForePen, xstartpos + 11 - 4, ystartpos + 14, xstartpos + 11 - 3, ystartpos + 14)
                g.DrawLine(_ForePen, xstartpos + 11 - 1, ystartpos + 11, xstartpos + 11 - 2, ystartpos + 11 + 1)
                g.DrawLine(_ForePen, xstartpos + 11 + 1, ystartpos + 11 + 1, xstartpos + 11 + 1 + 2, ystartpos + 11 + 1)
                g.DrawLine(_ForePen, xstartpos + 11 + 3, ystartpos + 11 + 1, xstartpos + 11 + 3 + 1, ystartpos + 11 + 2)
                g.DrawLine(_ForePen, xstartpos + 11 + 3, ystartpos + 15 + 1, xstartpos + 11 + 3 + 1, ystartpos + 15)
                g.DrawLine(_ForePen, xstartpos + 11 + 1, ystartpos + 15 + 1, xstartpos + 11 + 1 + 2, ystartpos + 15 + 1)
                g.DrawLine(_ForePen, xstartpos + 11, ystartpos + 15, xstartpos + 11, ystartpos + 13)

            ElseIf ar1(pos + 0) = &HB5 AndAlso ar1(pos + 1) = &HB6 AndAlso ar1(pos + (If(TwentyFourWidth, 24, 36))) = &HB7 AndAlso ar1(pos + (If(TwentyFourWidth, 24, 36)) + 1) = &HB8 Then
                ' Filled counterpart of the previous symbol, keyed by &HB5 &HB6 here and &HB7 &HB8
                ' one row below. Fifteen horizontal lines from y+7 to y+21 build a solid rounded
                ' shape up to 15 px wide, from x+6 to x+20.
                g.DrawLine(_ForePen, xstartpos + 11, ystartpos + 7, xstartpos + 11 + 4, ystartpos + 7)
                g.DrawLine(_ForePen, xstartpos + 11, ystartpos + 7 + 1, xstartpos + 11 + 4, ystartpos + 7 + 1)
                g.DrawLine(_ForePen, xstartpos + 11 - 1, ystartpos + 7 + 2, xstartpos + 11 - 1 + 6, ystartpos + 7 + 2)
                g.DrawLine(_ForePen, xstartpos + 11 - 2, ystartpos + 7 + 3, xstartpos + 11 - 2 + 8, ystartpos + 7 + 3)
                g.DrawLine(_ForePen, xstartpos + 11 - 3, ystartpos + 7 + 4, xstartpos + 11 - 3 + 10, ystartpos + 7 + 4)
                g.DrawLine(_ForePen, xstartpos + 11 - 5, ystartpos + 7 + 5, xstartpos + 11 - 5 + 14, ystartpos + 7 + 5)
                g.DrawLine(_ForePen, xstartpos + 11 - 5, ystartpos + 7 + 6, xstartpos + 11 - 5 + 14, ystartpos + 7 + 6)
                g.DrawLine(_ForePen, xstartpos + 11 - 5, ystartpos + 7 + 7, xstartpos + 11 - 5 + 14, ystartpos + 7 + 7)
                g.DrawLine(_ForePen, xstartpos + 11 - 5, ystartpos + 7 + 8, xstartpos + 11 - 5 + 14, ystartpos + 7 + 8)
                g.DrawLine(_ForePen, xstartpos + 11 - 5, ystartpos + 7 + 9, xstartpos + 11 - 5 + 14, ystartpos + 7 + 9)
                g.DrawLine(_ForePen, xstartpos + 11 - 3, ystartpos + 7 + 10, xstartpos + 11 - 3 + 10, ystartpos + 7 + 10)
                g.DrawLine(_ForePen, xstartpos + 11 - 2, ystartpos + 7 + 11, xstartpos + 11 - 2 + 8, ystartpos + 7 + 11)
                g.DrawLine(_ForePen, xstartpos + 11 - 1, ystartpos + 7 + 12, xstartpos + 11 - 1 + 6, ystartpos + 7 + 12)
                g.DrawLine(_ForePen, xstartpos + 11, ystartpos + 7 + 13, xstartpos + 11 + 4, ystartpos + 7 + 13)
                g.DrawLine(_ForePen, xstartpos + 11, ystartpos + 7 + 14, xstartpos + 11 + 4, ystartpos + 7 + 14)
                'erase lines around down arrow
                g.DrawLine(_BackPen, xstartpos + 11 + 2, ystartpos + 8, xstartpos + 11 + 2, ystartpos + 9)
                ' Each erase stroke repeats one stroke of the &H87 symbol's outline exactly, using
                ' the background pen. The result is that outline cut out of the solid shape, the
                ' same figure in reverse video. The fill above must run first, or there would be
                ' nothing to cut into.
                g.DrawLine(_BackPen, xstartpos + 11 + 0, ystartpos + 10, xstartpos + 11 + 0 + 4, ystartpos + 10)
                g.DrawLine(_BackPen, xstartpos + 11 + 5, ystartpos + 11, xstartpos + 11 + 5 + 1, ystartpos + 11 + 1)
                g.DrawLine(_BackPen, xstartpos + 11 + 5 + 2, ystartpos + 14, xstartpos + 11 + 5 + 2 + 1, ystartpos + 14)
                g.DrawLine(_BackPen, xstartpos + 11 + 5, ystartpos + 17, xstartpos + 11 + 5 + 1, ystartpos + 17 - 1)
                g.DrawLine(_BackPen, xstartpos + 11, ystartpos + 18, xstartpos + 11 + 4, ystartpos + 18)
                g.DrawLine(_BackPen, xstartpos + 11 + 2, ystartpos + 19, xstartpos + 11 + 2, ystartpos + 19 + 1)
                g.DrawLine(_BackPen, xstartpos + 11 - 1, ystartpos + 17, xstartpos + 11 - 2, ystartpos + 17 - 1)
                g.DrawLine(_BackPen, xstartpos + 11 - 2, ystartpos + 15, xstartpos + 11 - 2, ystartpos + 13)
                g.DrawLine(_BackPen, xstartpos + 11 - 4, ystartpos + 14, xstartpos + 11 - 3, ystartpos + 14)
                g.DrawLine(_BackPen, xstartpos + 11 - 1, ystartpos + 11, xstartpos + 11 - 2, ystartpos + 11 + 1)
                g.DrawLine(_BackPen, xstartpos + 11 + 1, ystartpos + 11 + 1, xstartpos + 11 + 1 + 2, ystartpos + 11 + 1)
                g.DrawLine(_BackPen, xstartpos + 11 + 3, ystartpos + 11 + 1, xstartpos + 11 + 3 + 1, ystartpos + 11 + 2)
                g.DrawLine(_BackPen, xstartpos + 11 + 3, ystartpos + 15 + 1, xstartpos + 11 + 3 + 1, ystartpos + 15)
                g.DrawLine(_BackPen, xstartpos + 11 + 1, ystartpos + 15 + 1, xstartpos + 11 + 1 + 2, ystartpos + 15 + 1)
                g.DrawLine(_BackPen, xstartpos + 11, ystartpos + 15, xstartpos + 11, ystartpos + 13)

            ElseIf ar1(pos + 0) = &H4 Then     ' "F"
                ' Inverse badge: a foreground box as wide as the measured glyph and YHEIGHT-1
                ' tall, then the letter in the background brush on top. The letter must be drawn
                ' after the box or the box would hide it. The text origin sits 2 px above the box
                ' top (y+1 against y+3).
                sizefont = g.MeasureString("F", _specialfont)
                g.FillRectangle(_ForeBrush, xstartpos + 2, ystartpos + 3, sizefont.Width + 0, YHEIGHT - 1)
                g.DrawString("F", _specialfont, _BackBrush, xstartpos + 2, ystartpos + 1)

            ElseIf (ar1(pos + 0) = &H93) Then     ' "P"
                ' Same inverse badge as the &H4 case, for the single byte &H93.
                sizefont = g.MeasureString("P", _specialfont)
                g.FillRectangle(_ForeBrush, xstartpos + 2, ystartpos + 3, sizefont.Width + 0, YHEIGHT - 1)
                g.DrawString("P", _specialfont, _BackBrush, xstartpos + 2, ystartpos + 1)
            ElseIf (ar1(pos + 0) = &H94 AndAlso ar1(pos + 1) = &H95 AndAlso ar1(pos + 2) = &H96 AndAlso ar1(pos + 3) = &H97) Then     ' "AVOID" 
                ' Plain label from the four codes &H94 to &H97, centered in a 40 px field that
                ' begins 10 px right of the cell. Its x offset is (40 - width) / 2 + 10. A
                ' measured width of 30 px gives 15, so the text spans x+15 to x+45.
                sizefont = g.MeasureString("AVOID", _specialfont)
                g.DrawString("AVOID", _specialfont, _ForeBrush, xstartpos + (40 - sizefont.Width) / 2 + 10, ystartpos + 1)

            ElseIf (ar1(pos + 0) = &H98 AndAlso ar1(pos + 1) = &H99 AndAlso ar1(pos + 2) = &H9A AndAlso ar1(pos + 3) = &H9B) Then     ' "AVOID" REVERSE COLOR
                ' Reverse-color version: the whole 40 px field is filled first, then the centered
                ' text is drawn in the background brush. The box runs past this cell, over the
                ' space of the cells holding &H99 to &H9B, which draw nothing of their own.
                sizefont = g.MeasureString("AVOID", _specialfont)
                g.FillRectangle(_ForeBrush, xstartpos + 10, ystartpos + 3, 40, YHEIGHT - 1)
                g.DrawString("AVOID", _specialfont, _BackBrush, xstartpos + (40 - sizefont.Width) / 2 + 10, ystartpos + 1)

            ElseIf (ar1(pos + 0) = &H9C AndAlso ar1(pos + 1) = &H9D AndAlso ar1(pos + 2) = &H9E AndAlso ar1(pos + 3) = &H9F) Then     ' "HOLD"  REVERSE COLOR
                ' Same reversed 40 px field, driven by the four-code sequence &H9C to &H9F.
                sizefont = g.MeasureString("HOLD", _specialfont)
                g.FillRectangle(_ForeBrush, xstartpos + 10, ystartpos + 3, 40, YHEIGHT - 1)
                g.DrawString("HOLD", _specialfont, _BackBrush, xstartpos + (40 - sizefont.Width) / 2 + 10, ystartpos + 1)
                'for UBC D2313T "HOLD"; "DOUBLE AVOID"

            ElseIf (ar1(pos + 0) = &H91 AndAlso ar1(pos + 1) = &H92) Then     ' "PRI"
                ' Inverse badge for the pair &H91 &H92, made one pixel wider than the measured
                ' text.
                sizefont = g.MeasureString("PRI", _specialfont)
                g.FillRectangle(_ForeBrush, xstartpos + 2, ystartpos + 3, sizefont.Width + 1, YHEIGHT - 1)
                g.DrawString("PRI", _specialfont, _BackBrush, xstartpos + 2, ystartpos + 1)
            ElseIf ar1(pos + 0) = &HA1 AndAlso ar1(pos + 1) = &HA2 Then     ' "PRI" bk
                ' Normal-color label laid out one letter per cell slot. Letter i goes at xstartpos
                ' + i * XWIDTH + 1 in the small font, shifted down by SMALLFONTTOPADJUSTMENT. Only
                ' &HA1 &HA2 are tested, yet three slots are written, so the third letter lands in
                ' the slot after the pair.
                g.DrawString("P", _smallfont, _ForeBrush, xstartpos + 0 * XWIDTH + 1, ystartpos + SMALLFONTTOPADJUSTMENT)
                g.DrawString("R", _smallfont, _ForeBrush, xstartpos + 1 * XWIDTH + 1, ystartpos + SMALLFONTTOPADJUSTMENT)
                g.DrawString("I", _smallfont, _ForeBrush, xstartpos + 2 * XWIDTH + 1, ystartpos + SMALLFONTTOPADJUSTMENT)
            ElseIf (ar1(pos + 0) = &HB1 AndAlso ar1(pos + 1) = &HB2 AndAlso ar1(pos + 2) = &HB3) Then     ' "IFX" bk
                ' Three-code labels use the same slot layout, with all three bytes tested.
                g.DrawString("I", _smallfont, _ForeBrush, xstartpos + 0 * XWIDTH + 1, ystartpos + SMALLFONTTOPADJUSTMENT)
                g.DrawString("F", _smallfont, _ForeBrush, xstartpos + 1 * XWIDTH + 1, ystartpos + SMALLFONTTOPADJUSTMENT)
                g.DrawString("X", _smallfont, _ForeBrush, xstartpos + 2 * XWIDTH + 1, ystartpos + SMALLFONTTOPADJUSTMENT)
            ElseIf (ar1(pos + 0) = &HD0 AndAlso ar1(pos + 1) = &HD1 AndAlso ar1(pos + 2) = &HD2) Then     ' "MAX" bk
                g.DrawString("M", _smallfont, _ForeBrush, xstartpos + 0 * XWIDTH + 1, ystartpos + SMALLFONTTOPADJUSTMENT)
                g.DrawString("A", _smallfont, _ForeBrush, xstartpos + 1 * XWIDTH + 1, ystartpos + SMALLFONTTOPADJUSTMENT)
                g.DrawString("X", _smallfont, _ForeBrush, xstartpos + 2 * XWIDTH + 1, ystartpos + SMALLFONTTOPADJUSTMENT)
            ElseIf (ar1(pos + 0) = &HBB AndAlso ar1(pos + 1) = &HBC AndAlso ar1(pos + 2) = &HBD) Then     ' "NAC" bk
                ' The third slot draws a letter followed by a colon, so this label is one
                ' character wider than its three-code sequence.
                g.DrawString("N", _smallfont, _ForeBrush, xstartpos + 0 * XWIDTH + 1, ystartpos + SMALLFONTTOPADJUSTMENT)
                g.DrawString("A", _smallfont, _ForeBrush, xstartpos + 1 * XWIDTH + 1, ystartpos + SMALLFONTTOPADJUSTMENT)
                g.DrawString("C:", _smallfont, _ForeBrush, xstartpos + 2 * XWIDTH + 1, ystartpos + SMALLFONTTOPADJUSTMENT)
            ElseIf (ar1(pos + 0) = &H8 AndAlso ar1(pos + 1) = &H9 AndAlso ar1(pos + 2) = &HB) Then     ' "AM" bk - yupteru VHF-UHF Air/Marine Band
                ' Small-line band labels start at slot 1, not 0, leaving the first slot blank as a
                ' leading space. &H8 &H9 &HB puts two letters in slots 1 and 2.
                g.DrawString("A", _smallfont, _ForeBrush, xstartpos + 1 * XWIDTH + 1, ystartpos + SMALLFONTTOPADJUSTMENT)
                g.DrawString("M", _smallfont, _ForeBrush, xstartpos + 2 * XWIDTH + 1, ystartpos + SMALLFONTTOPADJUSTMENT)
            ElseIf (ar1(pos + 0) = &HC AndAlso ar1(pos + 1) = &HE AndAlso ar1(pos + 2) = &HB) Then     ' " FM" bk  - yupteru VHF-UHF FM Band
                ' This pattern shares &HC &HE with the next one. The third byte (&HB here, &H15
                ' there) decides between the two-letter and the three-letter label.
                g.DrawString("F", _smallfont, _ForeBrush, xstartpos + 1 * XWIDTH + 1, ystartpos + SMALLFONTTOPADJUSTMENT)
                g.DrawString("M", _smallfont, _ForeBrush, xstartpos + 2 * XWIDTH + 1, ystartpos + SMALLFONTTOPADJUSTMENT)
            ElseIf (ar1(pos + 0) = &HC AndAlso ar1(pos + 1) = &HE AndAlso ar1(pos + 2) = &H15 AndAlso ar1(pos + 3) = &H16) Then     ' " FMB" bk  - Uniden Bearcat 396 FM broadcast Band
                g.DrawString("F", _smallfont, _ForeBrush, xstartpos + 1 * XWIDTH + 1, ystartpos + SMALLFONTTOPADJUSTMENT)
                g.DrawString("M", _smallfont, _ForeBrush, xstartpos + 2 * XWIDTH + 1, ystartpos + SMALLFONTTOPADJUSTMENT)
                g.DrawString("B", _smallfont, _ForeBrush, xstartpos + 3 * XWIDTH + 1, ystartpos + SMALLFONTTOPADJUSTMENT)
                'FMB
            ElseIf (ar1(pos + 0) = &HF AndAlso ar1(pos + 1) = &H10 AndAlso ar1(pos + 2) = &HE AndAlso ar1(pos + 3) = &HB) Then     ' "NFM" bk - Uniden Bearcat BC396XT NFM Band
                ' Four-code band labels fill slots 1 to 3.
                g.DrawString("N", _smallfont, _ForeBrush, xstartpos + 1 * XWIDTH + 1, ystartpos + SMALLFONTTOPADJUSTMENT)
                g.DrawString("F", _smallfont, _ForeBrush, xstartpos + 2 * XWIDTH + 1, ystartpos + SMALLFONTTOPADJUSTMENT)
                g.DrawString("M", _smallfont, _ForeBrush, xstartpos + 3 * XWIDTH + 1, ystartpos + SMALLFONTTOPADJUSTMENT)
            ElseIf (ar1(pos + 0) = &H12 AndAlso ar1(pos + 1) = &H14 AndAlso ar1(pos + 2) = &HE AndAlso ar1(pos + 3) = &HB) Then     ' " WFM" bk - Uniden Bearcat BC396XT WFM broadcast Band
                g.DrawString("W", _smallfont, _ForeBrush, xstartpos + 1 * XWIDTH + 1, ystartpos + SMALLFONTTOPADJUSTMENT)
                g.DrawString("F", _smallfont, _ForeBrush, xstartpos + 2 * XWIDTH + 1, ystartpos + SMALLFONTTOPADJUSTMENT)
                g.DrawString("M", _smallfont, _ForeBrush, xstartpos + 3 * XWIDTH + 1, ystartpos + SMALLFONTTOPADJUSTMENT)
            ElseIf (ar1(pos + 0) = &HA3 AndAlso ar1(pos + 1) = &HA4 AndAlso ar1(pos + 2) = &HA5) Then     ' "ATT" bk
                ' Same slot layout: three letters in slots 0 to 2, each placed at its own multiple
                ' of XWIDTH rather than as one string.
                g.DrawString("A", _smallfont, _ForeBrush, xstartpos + 0 * XWIDTH + 1, ystartpos + SMALLFONTTOPADJUSTMENT)
                g.DrawString("T", _smallfont, _ForeBrush, xstartpos + 1 * XWIDTH + 1, ystartpos + SMALLFONTTOPADJUSTMENT)
                g.DrawString("T", _smallfont, _ForeBrush, xstartpos + 2 * XWIDTH + 1, ystartpos + SMALLFONTTOPADJUSTMENT)
            ElseIf (ar1(pos + 0) = &HC8 AndAlso ar1(pos + 1) = &HC9 AndAlso ar1(pos + 2) = &HCA) Then     ' "SCR" bk
                g.DrawString("S", _smallfont, _ForeBrush, xstartpos + 0 * XWIDTH + 1, ystartpos + SMALLFONTTOPADJUSTMENT)
                g.DrawString("C", _smallfont, _ForeBrush, xstartpos + 1 * XWIDTH + 1, ystartpos + SMALLFONTTOPADJUSTMENT)
                g.DrawString("R", _smallfont, _ForeBrush, xstartpos + 2 * XWIDTH + 1, ystartpos + SMALLFONTTOPADJUSTMENT)
            ElseIf (ar1(pos + 0) = &HCD AndAlso ar1(pos + 1) = &HCE AndAlso ar1(pos + 2) = &HCF) Then     ' "REP" bk
                g.DrawString("R", _smallfont, _ForeBrush, xstartpos + 0 * XWIDTH + 1, ystartpos + SMALLFONTTOPADJUSTMENT)
                g.DrawString("E", _smallfont, _ForeBrush, xstartpos + 1 * XWIDTH + 1, ystartpos + SMALLFONTTOPADJUSTMENT)
                g.DrawString("P", _smallfont, _ForeBrush, xstartpos + 2 * XWIDTH + 1, ystartpos + SMALLFONTTOPADJUSTMENT)
                ' 4 wheel drive symbol 4x4 GRMS

            ElseIf ar1(pos + 0) = &HC0 AndAlso ar1(pos + 1) = &HC1 Then
                ' Full four-by-four symbol. It has a top bar with two dots, a shorter bar with two
                ' dots below it, and a small cross drawn with pen1. At the right is a 2 px wide
                ' vertical stroke with a 1 px mark beneath it.
                g.DrawLine(_ForePen, xstartpos + 6, ystartpos + 3, xstartpos + 6 + 6, ystartpos + 3)
                g.DrawRectangle(_ForePen, xstartpos + 4, ystartpos + 4, 1, 1)
                g.DrawRectangle(_ForePen, xstartpos + 13, ystartpos + 4, 1, 1)
                g.DrawLine(_ForePen, xstartpos + 8, ystartpos + 6, xstartpos + 8 + 3, ystartpos + 6)
                g.DrawRectangle(_ForePen, xstartpos + 6, ystartpos + 7, 1, 1)
                g.DrawRectangle(_ForePen, xstartpos + 12, ystartpos + 7, 1, 1)
                g.DrawLine(pen1, xstartpos + 10, ystartpos + 9, xstartpos + 10, ystartpos + 9 + 4)
                g.DrawLine(pen1, xstartpos + 10 - 2, ystartpos + 11, xstartpos + 10 - 2 + 4, ystartpos + 11)
                g.FillRectangle(_ForeBrush, xstartpos + 17, ystartpos + 3, 2, 8)
                g.FillRectangle(_ForeBrush, xstartpos + 17, ystartpos + 12, 2, 1)
            ElseIf ar1(pos + 0) = &HC2 AndAlso ar1(pos + 1) = &HC3 Then
                ' "FOUR BY FOUR backwards 4" normally off 
                g.DrawLine(pen1, xstartpos + 10, ystartpos + 9, xstartpos + 10, ystartpos + 9 + 4)
                ' Only the cross: the lower part shared by every variant of this symbol.
                g.DrawLine(pen1, xstartpos + 10 - 2, ystartpos + 11, xstartpos + 10 - 2 + 4, ystartpos + 11)
            ElseIf ar1(pos + 0) = &HC4 AndAlso ar1(pos + 1) = &HC5 Then
                ' Middle variant: the inner bar and its two dots plus the cross, without the outer
                ' row.
                g.DrawLine(_ForePen, xstartpos + 8, ystartpos + 6, xstartpos + 8 + 3, ystartpos + 6)        ' med top across
                g.DrawRectangle(_ForePen, xstartpos + 6, ystartpos + 7, 1, 1)         ' top left diameter
                g.DrawRectangle(_ForePen, xstartpos + 12, ystartpos + 7, 1, 1)        ' top right diamter
                g.DrawLine(pen1, xstartpos + 10, ystartpos + 9, xstartpos + 10, ystartpos + 9 + 4)    'down line
                g.DrawLine(pen1, xstartpos + 10 - 2, ystartpos + 11, xstartpos + 10 - 2 + 4, ystartpos + 11)    ' across 
            ElseIf ar1(pos + 0) = &HC6 AndAlso ar1(pos + 1) = &HC7 Then
                ' "FOUR BY FOUR" normally off  
                g.DrawLine(_ForePen, xstartpos + 6, ystartpos + 3, xstartpos + 6 + 6, ystartpos + 3)
                ' The same strokes as the &HC0 case, without the right-hand mark.
                g.DrawRectangle(_ForePen, xstartpos + 4, ystartpos + 4, 1, 1)
                g.DrawRectangle(_ForePen, xstartpos + 13, ystartpos + 4, 1, 1)
                g.DrawLine(_ForePen, xstartpos + 8, ystartpos + 6, xstartpos + 8 + 3, ystartpos + 6)
                g.DrawRectangle(_ForePen, xstartpos + 6, ystartpos + 7, 1, 1)
                g.DrawRectangle(_ForePen, xstartpos + 12, ystartpos + 7, 1, 1)
                g.DrawLine(pen1, xstartpos + 10, ystartpos + 9, xstartpos + 10, ystartpos + 9 + 4)
                g.DrawLine(pen1, xstartpos + 10 - 2, ystartpos + 11, xstartpos + 10 - 2 + 4, ystartpos + 11)
            ElseIf ar1(pos + 0) = &H17 OrElse ar1(pos + 0) = &H1 Then     'scan flashing
                ' The outline is drawn only when pos is exactly 313: a 180 by 9 frame starting 4
                ' px left of the cell. Any other pos holding &H17 or &H1 skips it, so the frame
                ' comes from that single cell.
                If pos = 313 Then
                    g.DrawRectangle(_ForePen, xstartpos + 1 - 5, ystartpos + 2, 12 + 168, 9)
                End If
                ' &H1 adds a solid 12 by 9 block starting 3 px left of the cell. &H17 alone draws
                ' nothing apart from the frame case above.
                If ar1(pos) = &H1 Then       ' active channel bar 
                    g.FillRectangle(_ForeBrush, xstartpos + 2 - 5, ystartpos + 2, 12, 9)
                End If

            ElseIf (ar1(pos + 0) = &H8B AndAlso ar1(pos + 1) = &H8C AndAlso ar1(pos + 2) = &H8D) Then     ' "REC" bk (PSR-200) - Sony
                ' Three-code label in the same slot layout as the others.
                g.DrawString("R", _smallfont, _ForeBrush, xstartpos + 0 * XWIDTH + 1, ystartpos + SMALLFONTTOPADJUSTMENT)
                g.DrawString("E", _smallfont, _ForeBrush, xstartpos + 1 * XWIDTH + 1, ystartpos + SMALLFONTTOPADJUSTMENT)
                g.DrawString("C", _smallfont, _ForeBrush, xstartpos + 2 * XWIDTH + 1, ystartpos + SMALLFONTTOPADJUSTMENT)
            Else
            End If
            ' _Attributes is read with 1-based Mid$, at character pos+9 for 36-wide rows or pos+21
            ' for 24-wide rows. For pos 0 in a 36-wide buffer that is character 9. An underscore
            ' draws a line YHEIGHT+2 below the cell top, running from x+2 to x+XWIDTH+3.
            If (Mid$(_Attributes, pos + (If(TwentyFourWidth, 21, 9)), 1) = "_") Then       'position 9 is bottom bar for letter the line beneath
                g.DrawLine(_ForePen, xstartpos + 2, ystartpos + YHEIGHT + 2, xstartpos + XWIDTH + 3, ystartpos + YHEIGHT + 2)
            End If
            ' An asterisk marks the cell as highlighted. The cell is filled with the foreground
            ' color and the text step below switches to the background brush, giving inverse
            ' video.
            If (Mid$(_Attributes, pos + (If(TwentyFourWidth, 21, 9)), 1) = "*") Then       'in-use channel indicator
                ' This fill comes after the glyph ladder, so it covers anything that ladder drew
                ' inside the cell rectangle. Only the text drawn next shows on top of it.
                g.FillRectangle(_ForeBrush, xstartpos + 2, ystartpos + 2, XWIDTH + 1, YHEIGHT)    'highlight 50" if in use
                ' _tempbrush is a class field, but both arms of this If set it before the text
                ' step reads it. No value carries over from an earlier call.
                _tempbrush = _BackBrush
            Else
                _tempbrush = _ForeBrush
            End If
            'small font characters
            If (ar1(pos + 0) = &H6 AndAlso ar1(pos + 1) = &H7) Then
                ' Codes &H6 &H7 draw three dots, one per slot. Each dot is nudged 2 px further
                ' left than the one before (offsets +2, 0, -2).
                g.DrawString(".", _smallfont, _tempbrush, xstartpos + 0 * XWIDTH + 2, ystartpos + SMALLFONTTOPADJUSTMENT)
                g.DrawString(".", _smallfont, _tempbrush, xstartpos + 1 * XWIDTH + 0, ystartpos + SMALLFONTTOPADJUSTMENT)
                g.DrawString(".", _smallfont, _tempbrush, xstartpos + 2 * XWIDTH - 2, ystartpos + SMALLFONTTOPADJUSTMENT)
            ElseIf (ar1(pos + 0) > 31 AndAlso ar1(pos + 0) < 128) Then
                ' Printable ASCII from 32 to 127 is drawn as its own character, centered
                ' horizontally with offset (XWIDTH - width) / 2 + 2. With an XWIDTH of 12 and a 7
                ' px glyph that gives 4.5 px. Measuring each character keeps narrow and lowercase
                ' glyphs centered.
                sizefont = g.MeasureString(Chr(ar1(pos + 0)), _smallfont) ' need for WIOG  unit which uses 'lowercase'
                g.DrawString(Chr(ar1(pos + 0)), _smallfont, _tempbrush, xstartpos + (XWIDTH - sizefont.Width) / 2 + 2, ystartpos + SMALLFONTTOPADJUSTMENT)
            ElseIf (ar1(pos + 0) = &HE0) Then
                ' &HE0 is drawn as a comma, centered the same way as other characters.
                sizefont = g.MeasureString(",", _smallfont)
                g.DrawString(",", _smallfont, _tempbrush, xstartpos + (XWIDTH - sizefont.Width) / 2 + 2, ystartpos + SMALLFONTTOPADJUSTMENT)
            Else
            End If
        Else
            ''' large symbols 50 pixel long --------------------------------------------------------------------------
            '''
            If ar1(pos + 0) = &HA0 Then     '50" forced vertical narrow bar
                ' Double-height path, whose ladder uses a different code table. Here &HA0 to &HA7
                ' and &H80 to &H87 are bar heights, not the labels and bar glyphs they mean on a
                ' small line. In the &HA0 series the bottom stays at y+26: code &HA0+n fills from
                ' y+23-3n with height 3n+3, so &HA3 gives a top of y+14 and a height of 12.
                g.FillRectangle(_ForeBrush, xstartpos + 2, ystartpos + 23, 12, 3)
            ElseIf ar1(pos + 0) = &HA1 Then     '50" forced vertical narrow bar
                g.FillRectangle(_ForeBrush, xstartpos + 2, ystartpos + 20, 12, 6)
            ElseIf ar1(pos + 0) = &HA2 Then     '50" forced vertical narrow bar
                g.FillRectangle(_ForeBrush, xstartpos + 2, ystartpos + 17, 12, 9)
            ElseIf ar1(pos + 0) = &HA3 Then     'vertical narrow bar
                g.FillRectangle(_ForeBrush, xstartpos + 2, ystartpos + 14, 12, 12)

            ElseIf ar1(pos + 0) = &HA4 Then     '50" forced vertical narrow bar
                g.FillRectangle(_ForeBrush, xstartpos + 2, ystartpos + 11, 12, 15)
            ElseIf ar1(pos + 0) = &HA5 Then     '50" forced vertical narrow bar
                g.FillRectangle(_ForeBrush, xstartpos + 2, ystartpos + 8, 12, 18)
            ElseIf ar1(pos + 0) = &HA6 Then     '50" forced vertical narrow bar
                g.FillRectangle(_ForeBrush, xstartpos + 2, ystartpos + 5, 12, 21)
            ElseIf ar1(pos + 0) = &HA7 Then     '50" forced vertical narrow bar
                g.FillRectangle(_ForeBrush, xstartpos + 2, ystartpos + 2, 12, 24)

            ElseIf ar1(pos + 0) = &H80 Then     '50" forced vertical narrow bar
                ' The &H80 series uses the same 12 px width and 3 px steps but ends 2 px higher,
                ' at y+24. &H87 reaches the top of the cell at y+0.
                g.FillRectangle(_ForeBrush, xstartpos + 2, ystartpos + 21, 12, 3)
            ElseIf ar1(pos + 0) = &H81 Then     '50" forced vertical narrow bar
                g.FillRectangle(_ForeBrush, xstartpos + 2, ystartpos + 18, 12, 6)
            ElseIf ar1(pos + 0) = &H82 Then     '50" forced vertical narrow bar
                g.FillRectangle(_ForeBrush, xstartpos + 2, ystartpos + 15, 12, 9)
            ElseIf ar1(pos + 0) = &H83 Then     '50" forced vertical narrow bar
                g.FillRectangle(_ForeBrush, xstartpos + 2, ystartpos + 12, 12, 12)

            ElseIf ar1(pos + 0) = &H84 Then     '50" forced vertical narrow bar
                g.FillRectangle(_ForeBrush, xstartpos + 2, ystartpos + 9, 12, 15)
            ElseIf ar1(pos + 0) = &H85 Then     '50" forced vertical narrow bar
                g.FillRectangle(_ForeBrush, xstartpos + 2, ystartpos + 6, 12, 18)
            ElseIf ar1(pos + 0) = &H86 Then     '50" forced vertical narrow bar
                g.FillRectangle(_ForeBrush, xstartpos + 2, ystartpos + 3, 12, 21)
            ElseIf ar1(pos + 0) = &H87 Then     '50" forced vertical narrow bar
                g.FillRectangle(_ForeBrush, xstartpos + 2, ystartpos + 0, 12, 24)
            ElseIf ar1(pos + 0) = &H2 Then     ' up arrow
                ' Large up arrow. A 3 px shaft runs from y+6 to y+20, with the center column
                ' starting one pixel higher as the tip. Head rows 5, 7 and 9 px wide sit at y+7 to
                ' y+9.
                g.DrawLine(_ForePen, xstartpos + 6, ystartpos + 6, xstartpos + 6, ystartpos + 6 + 14)
                g.DrawLine(_ForePen, xstartpos + 6 + 1, ystartpos + 6 - 1, xstartpos + 6 + 1, ystartpos + 6 + 14)
                g.DrawLine(_ForePen, xstartpos + 6 + 2, ystartpos + 6, xstartpos + 6 + 2, ystartpos + 6 + 14)
                g.DrawLine(_ForePen, xstartpos + 6 - 1, ystartpos + 6 + 1, xstartpos + 6 - 1 + 4, ystartpos + 6 + 1)
                g.DrawLine(_ForePen, xstartpos + 6 - 2, ystartpos + 6 + 2, xstartpos + 6 - 2 + 6, ystartpos + 6 + 2)
                g.DrawLine(_ForePen, xstartpos + 6 - 3, ystartpos + 6 + 3, xstartpos + 6 - 3 + 8, ystartpos + 6 + 3)
                Main.ScannerData1.ScanSearchDownDirection = False
            ElseIf ar1(pos + 0) = &H3 Then     'down arrow
                ' Large down arrow, the vertical mirror. The shaft runs from y+5 to y+19 with the
                ' center column one pixel longer as the tip. Head rows at y+16 to y+18 narrow from
                ' 9 to 5 px toward the bottom.
                g.DrawLine(_ForePen, xstartpos + 6, ystartpos + 6 - 1, xstartpos + 6, ystartpos + 6 - 1 + 14)
                g.DrawLine(_ForePen, xstartpos + 6 + 1, ystartpos + 6 - 1, xstartpos + 6 + 1, ystartpos + 6 - 1 + 14 + 1)
                g.DrawLine(_ForePen, xstartpos + 6 + 2, ystartpos + 6 - 1, xstartpos + 6 + 2, ystartpos + 6 - 1 + 14)
                g.DrawLine(_ForePen, xstartpos + 6 - 1, ystartpos + 6 - 1 + 13, xstartpos + 6 - 1 + 4, ystartpos + 6 - 1 + 13)
                g.DrawLine(_ForePen, xstartpos + 6 - 2, ystartpos + 6 - 1 + 12, xstartpos + 6 - 2 + 6, ystartpos + 6 - 1 + 12)
                g.DrawLine(_ForePen, xstartpos + 6 - 3, ystartpos + 6 - 1 + 11, xstartpos + 6 - 3 + 8, ystartpos + 6 - 1 + 11)
                Main.ScannerData1.ScanSearchDownDirection = True
            ElseIf ar1(pos + 0) = &HC6 AndAlso ar1(pos + 1) = &HC7 Then     ' DIRECTION ARROW (RECORD FOR HOME TRACKING)
                ' Left-pointing arrow: a 13 by 9 body from x+12, then nine vertical lines stepping
                ' left from x+12 to x+4, each shorter than the last, forming the head. On a small
                ' line the same pair draws part of the four-by-four symbol instead.
                g.FillRectangle(_ForeBrush, xstartpos + 6 + 6, ystartpos + 11, 13, 9)
                g.DrawLine(_ForePen, xstartpos + 6 + 6, ystartpos + 6, xstartpos + 6 + 6, ystartpos + 6 + 17)
                g.DrawLine(_ForePen, xstartpos + 6 + 5, ystartpos + 7, xstartpos + 6 + 5, ystartpos + 6 + 16)
                g.DrawLine(_ForePen, xstartpos + 6 + 4, ystartpos + 6 + 2, xstartpos + 6 + 4, ystartpos + 6 + 15)
                g.DrawLine(_ForePen, xstartpos + 6 + 3, ystartpos + 6 + 3, xstartpos + 6 + 3, ystartpos + 6 + 14)
                g.DrawLine(_ForePen, xstartpos + 6 + 2, ystartpos + 6 + 4, xstartpos + 6 + 2, ystartpos + 6 + 13)
                g.DrawLine(_ForePen, xstartpos + 6 + 1, ystartpos + 6 + 5, xstartpos + 6 + 1, ystartpos + 6 + 12)
                g.DrawLine(_ForePen, xstartpos + 6, ystartpos + 6 + 6, xstartpos + 6, ystartpos + 6 + 11)
                g.DrawLine(_ForePen, xstartpos + 6 - 1, ystartpos + 6 + 7, xstartpos + 6 - 1, ystartpos + 6 + 10)
                g.DrawLine(_ForePen, xstartpos + 6 - 2, ystartpos + 6 + 8, xstartpos + 6 - 2, ystartpos + 6 + 9)
            ElseIf ar1(pos + 0) = &HC4 AndAlso ar1(pos + 1) = &HC5 Then     ' DIRECTION ARROW (RECORD FOR HOME TRACKING)
                ' Right-pointing mirror: the body from x+2 and head columns from x+15 out to x+23,
                ' each one shorter.
                g.FillRectangle(_ForeBrush, xstartpos + 2, ystartpos + 11, 13, 9)
                g.DrawLine(_ForePen, xstartpos + 6 + 9, ystartpos + 6, xstartpos + 6 + 9, ystartpos + 6 + 17)
                g.DrawLine(_ForePen, xstartpos + 6 + 10, ystartpos + 7, xstartpos + 6 + 10, ystartpos + 6 + 16)
                g.DrawLine(_ForePen, xstartpos + 6 + 11, ystartpos + 6 + 2, xstartpos + 6 + 11, ystartpos + 6 + 15)
                g.DrawLine(_ForePen, xstartpos + 6 + 12, ystartpos + 6 + 3, xstartpos + 6 + 12, ystartpos + 6 + 14)
                g.DrawLine(_ForePen, xstartpos + 6 + 13, ystartpos + 6 + 4, xstartpos + 6 + 13, ystartpos + 6 + 13)
                g.DrawLine(_ForePen, xstartpos + 6 + 14, ystartpos + 6 + 5, xstartpos + 6 + 14, ystartpos + 6 + 12)
                g.DrawLine(_ForePen, xstartpos + 6 + 15, ystartpos + 6 + 6, xstartpos + 6 + 15, ystartpos + 6 + 11)
                g.DrawLine(_ForePen, xstartpos + 6 + 16, ystartpos + 6 + 7, xstartpos + 6 + 16, ystartpos + 6 + 10)
                g.DrawLine(_ForePen, xstartpos + 6 + 17, ystartpos + 6 + 8, xstartpos + 6 + 17, ystartpos + 6 + 9)
            ElseIf ar1(pos + 0) = &H5 Then    '   circle
                ' &H5 draws a small 4 by 4 ellipse outline near the top-left of the cell.
                g.DrawEllipse(_ForePen, xstartpos + 4, ystartpos + 5, 4, 4)


            ElseIf (ar1(pos + 0) = &H88 AndAlso ar1(pos + 1) = &H89 AndAlso ar1(pos + 2) = &H8A AndAlso ar1(pos + 3) = &H8B) Then     ' "HOLD" REVERSE COLOR - Whistler  
                ' Reversed 40 px HOLD field for &H88 to &H8B, laid out like the small-line
                ' reversed fields. &H88 lies just past the &H80 to &H87 bar range tested earlier,
                ' so this branch is reachable.
                sizefont = g.MeasureString("HOLD", _specialfont)
                g.FillRectangle(_ForeBrush, xstartpos + 10, ystartpos + 3, 40, YHEIGHT - 1)
                g.DrawString("HOLD", _specialfont, _BackBrush, xstartpos + (40 - sizefont.Width) / 2 + 10, ystartpos + 1)
            ElseIf (ar1(pos + 0) = &H94 AndAlso ar1(pos + 1) = &H95 AndAlso ar1(pos + 2) = &H96 AndAlso ar1(pos + 3) = &H97) Then     ' "AVOID" REVERSE COLOR-Whistler
                sizefont = g.MeasureString("AVOID", _specialfont)
                g.FillRectangle(_ForeBrush, xstartpos + 10, ystartpos + 3, 40, YHEIGHT - 1)
                g.DrawString("AVOID", _specialfont, _BackBrush, xstartpos + (40 - sizefont.Width) / 2 + 10, ystartpos + 1)

            ElseIf (ar1(pos + 0) = &H98 AndAlso ar1(pos + 1) = &H99 AndAlso ar1(pos + 2) = &H9A AndAlso ar1(pos + 3) = &H9B) Then     ' double avoid   REVERSE COLOR-Uniden Bearcat
                ' &H98 to &H9B stacks two reversed fields: HOLD on top, then AVOID 13 px lower
                ' (box at y+16, text at y+14). Each is centered from its own fresh measurement. On
                ' a small line the same bytes give a single reversed AVOID field.
                sizefont = g.MeasureString("HOLD", _specialfont)
                g.FillRectangle(_ForeBrush, xstartpos + 10, ystartpos + 3, 40, YHEIGHT - 1)
                g.DrawString("HOLD", _specialfont, _BackBrush, xstartpos + (40 - sizefont.Width) / 2 + 10, ystartpos + 1)
                sizefont = g.MeasureString("AVOID", _specialfont)
                g.FillRectangle(_ForeBrush, xstartpos + 10, ystartpos + 16, 40, YHEIGHT - 1)
                g.DrawString("AVOID", _specialfont, _BackBrush, xstartpos + (40 - sizefont.Width) / 2 + 10, ystartpos + 14)

                'BK for large font
                '"AM"
            ElseIf (ar1(pos + 0) = &H8 AndAlso ar1(pos + 1) = &H9 AndAlso ar1(pos + 2) = &HB) Then     ' "AM"  (yupteru VHF-UHF Air/Marine band)
                ' Large band labels start at slot 0, unlike the small-line ones. Each later letter
                ' moves one extra pixel right (+1, +2, +3) on top of its XWIDTH multiple.
                g.DrawString("A", _largefont, _ForeBrush, xstartpos + 0 * XWIDTH + 1, ystartpos + LARGEFONTTOPADJUSTMENT)
                g.DrawString("M", _largefont, _ForeBrush, xstartpos + 1 * XWIDTH + 2, ystartpos + LARGEFONTTOPADJUSTMENT)  ' move m one pixel left for font
                '" FM"
            ElseIf (ar1(pos + 0) = &HC AndAlso ar1(pos + 1) = &HE AndAlso ar1(pos + 2) = &HB) Then     ' "FM" (2 threesome $0C $0E $0B)  (yupteru VHF-UHF FM band)
                g.DrawString("F", _largefont, _ForeBrush, xstartpos + 0 * XWIDTH + 1, ystartpos + LARGEFONTTOPADJUSTMENT)
                g.DrawString("M", _largefont, _ForeBrush, xstartpos + 1 * XWIDTH + 2, ystartpos + LARGEFONTTOPADJUSTMENT)
                '" FMB"
            ElseIf (ar1(pos + 0) = &HC AndAlso ar1(pos + 1) = &HE AndAlso ar1(pos + 2) = &H15 AndAlso ar1(pos + 3) = &H16) Then     ' "FMB" (3 threesome $0C $0E $0B $15 $16 $0B)  (Uniden BC396XT WFM brodcast band)
                ' Three-letter large label at offsets 1, XWIDTH+2 and 2 * XWIDTH+3. The third byte
                ' &H15 is what separates it from the two-letter &HC &HE &HB case.
                g.DrawString("F", _largefont, _ForeBrush, xstartpos + 0 * XWIDTH + 1, ystartpos + LARGEFONTTOPADJUSTMENT)
                g.DrawString("M", _largefont, _ForeBrush, xstartpos + 1 * XWIDTH + 2, ystartpos + LARGEFONTTOPADJUSTMENT)
                g.DrawString("B", _largefont, _ForeBrush, xstartpos + 2 * XWIDTH + 3, ystartpos + LARGEFONTTOPADJUSTMENT)
                '" NFM"
            ElseIf (ar1(pos + 0) = &HF AndAlso ar1(pos + 1) = &H10 AndAlso ar1(pos + 2) = &HE AndAlso ar1(pos + 3) = &HB) Then     ' "NFM" (2 threesome $0F $10 $0E $0B)  (Uniden Bearcat BC396XT NFM band)
                g.DrawString("N", _largefont, _ForeBrush, xstartpos + 0 * XWIDTH + 1, ystartpos + LARGEFONTTOPADJUSTMENT)
                g.DrawString("F", _largefont, _ForeBrush, xstartpos + 1 * XWIDTH + 2, ystartpos + LARGEFONTTOPADJUSTMENT)
                g.DrawString("M", _largefont, _ForeBrush, xstartpos + 2 * XWIDTH + 3, ystartpos + LARGEFONTTOPADJUSTMENT)
                '" WFM"
            ElseIf (ar1(pos + 0) = &H12 AndAlso ar1(pos + 1) = &H14 AndAlso ar1(pos + 2) = &HE AndAlso ar1(pos + 3) = &HB) Then     ' "WFM" (2 threesome $0F $10 $0E $0B)  (Uniden Bearcat BC396XT WFM brodcast band)
                g.DrawString("W", _largefont, _ForeBrush, xstartpos + 0 * XWIDTH + 1, ystartpos + LARGEFONTTOPADJUSTMENT)
                g.DrawString("F", _largefont, _ForeBrush, xstartpos + 1 * XWIDTH + 2, ystartpos + LARGEFONTTOPADJUSTMENT)
                g.DrawString("M", _largefont, _ForeBrush, xstartpos + 2 * XWIDTH + 3, ystartpos + LARGEFONTTOPADJUSTMENT)

            Else
            End If
            ' Same attribute position as the small path. The underline sits below both text rows,
            ' at YHEIGHT * 2 + 1.
            If (Mid$(_Attributes, pos + (If(TwentyFourWidth, 21, 9)), 1) = "_") Then
                g.DrawLine(_ForePen, xstartpos + 2, ystartpos + YHEIGHT * 2 + 1, xstartpos + XWIDTH + 3, ystartpos + YHEIGHT * 2 + 1)
            End If
            If (Mid$(_Attributes, pos + (If(TwentyFourWidth, 21, 9)), 1) = "*") Then
                ' The highlight covers the double-height cell, from y+3 down through 2 * YHEIGHT.
                g.FillRectangle(_ForeBrush, xstartpos + 2, ystartpos + 3, XWIDTH + 1, YHEIGHT * 2)    'highlight 50" if in use
                'cover up 24 character width
                If TwentyFourWidth AndAlso Mid$(_Attributes, pos + 21 - 24, 1) = "*" Then
                    ' In 24-wide mode, if the cell one row above is also highlighted, a 4 px strip
                    ' from y-1 to y+3 joins the two fills. That neighbour's attribute sits at
                    ' pos+21-24, which is pos-3. For pos 30 the tests read character 51 for this
                    ' cell and character 27 for the one above.
                    g.FillRectangle(_ForeBrush, xstartpos + 2, ystartpos - 1, XWIDTH + 1, 4)
                End If
                _tempbrush = _BackBrush
            Else
                _tempbrush = _ForeBrush
            End If
            'LARGE FONT CHARACTERS
            If (ar1(pos + 0) = &H6 AndAlso ar1(pos + 1) = &H7) Then
                ' Large dots use slot offsets of -4, -6 and -8, pulling each later dot further
                ' left.
                g.DrawString(".", _largefont, _tempbrush, xstartpos + 0 * XWIDTH - 4, ystartpos + LARGEFONTTOPADJUSTMENT)
                g.DrawString(".", _largefont, _tempbrush, xstartpos + 1 * XWIDTH - 6, ystartpos + LARGEFONTTOPADJUSTMENT)
                g.DrawString(".", _largefont, _tempbrush, xstartpos + 2 * XWIDTH - 8, ystartpos + LARGEFONTTOPADJUSTMENT)
            ElseIf (ar1(pos + 0) > 31 AndAlso ar1(pos + 0) < 128) Then
                ' Centered like the small path, but with a +3 base offset and the large font. An
                ' XWIDTH of 20 and a 12 px glyph place the character at x+7.
                sizefont = g.MeasureString(Chr(ar1(pos + 0)), _largefont)
                g.DrawString(Chr(ar1(pos + 0)), _largefont, _tempbrush, xstartpos + (XWIDTH - sizefont.Width) / 2 + 3, ystartpos + LARGEFONTTOPADJUSTMENT)
            ElseIf (ar1(pos + 0) = &HE0) Then
                ' &HE0 again maps to a comma, centered in the large font.
                sizefont = g.MeasureString(",", _largefont)  'decimal point
                g.DrawString(",", _largefont, _tempbrush, xstartpos + (XWIDTH - sizefont.Width) / 2 + 3, ystartpos + LARGEFONTTOPADJUSTMENT)
            Else
            End If

        End If

    End Sub

End Class
