' Draws one frame of an emulated scanner LCD onto a GDI+ surface, using the single fixed-layout
' status string _Data. Draw780 first decodes every position of _Data into local flags and
' substrings, then paints them in ten sections from the top row down, so all parsing is done
' before anything is drawn. _Data, the brushes, pens and font names are shared state held in other
' parts of the partial Display class, and the caller supplies the Graphics. Each text field goes
' either to the segment renderers DrawLCD780 and DrawDM780 or to plain Lucida Console text, and
' Main.EmulateFonts_A decides which. Option Compare Text makes every string "=" test below a text
' comparison rather than a binary one.
Option Compare Text

Partial Public Class Display

    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Reads _Data at fixed 1-based offsets with Mid$, which returns a shorter or empty string past
    ''' the end instead of failing. A short _Data therefore leaves the trailing flags off and the
    ''' trailing text fields undrawn. The layout is: 1 sun plus, 2-4 main digits, 5-13 top labels,
    ''' 14 DATA, 15-24 digit labels 1 to 10 (the fifth read from the offset DMBLOCKSPACE780), 25-31
    ''' mode labels, 32-35 L/M/E/TRUNK, 36-64 squelch blocks, 65-73 second line left, 74-80
    ''' modulation and tone labels, 81-86 second line right, 87-94 HZ, S and signal bars, and 95-126
    ''' two 16-character lines.
    ''' </summary>
    Private Sub Draw780(ByVal g As System.Drawing.Graphics)

        'Draw the plus symbols. For this emulation we will use the sun symbol + (left)
        Dim FontBackground780 As New Font(_FontStr780_1, 7, FontStyle.Regular)
        ' Reused for several short-lived fonts. Each one is created just before its section and
        ' disposed right after, so this variable never holds a live font from one section into the
        ' next.
        Dim FontStringSun As Font

        'Extract the 3 numbers for the main channel part
        Dim MainLineLeft As String
        ' One loop counter is shared by every per-character loop below. Each For resets it to 1,
        ' so reuse is harmless.
        Dim i As Integer
        Dim SunMoonPlus As Boolean

        'Extract the 2 First Character
        '//////////////////////////////////////////////////////////////
        If Mid$(_Data, 1, 1) = "+" Then
            ' Only a literal "+" turns a symbol on. A space, any other character, or the empty
            ' string Mid$ returns past the end of _Data leaves it off. The same rule holds for
            ' every on/off position below.
            SunMoonPlus = True
        Else
            SunMoonPlus = False
        End If
        ' Takes positions 2 to 4. If _Data starts "+123", MainLineLeft is "123". If _Data is only
        ' 3 characters long, it gets "23", which fails the length-3 check in section 1, so the
        ' field is not drawn.
        MainLineLeft = Mid$(_Data, 2, 3)

        Dim Flash As Boolean
        ' The condition is true when ScannerMode is 2, 3, 4, 5, 8, 9, 10, 22 or 23. For mode 9,
        ' one inequality is False, so the AndAlso chain is False and Not makes it True, and Flash
        ' follows Main.Flash. For mode 7, every inequality is True, Not gives False, and 7 is not
        ' 23, so Flash is forced True.
        If (Not (Main.ScannerMode <> 2 AndAlso Main.ScannerMode <> 3 AndAlso Main.ScannerMode <> 4 AndAlso Main.ScannerMode <> 5 AndAlso Main.ScannerMode <> 8 AndAlso Main.ScannerMode <> 9 AndAlso Main.ScannerMode <> 10 AndAlso Main.ScannerMode <> 22) OrElse Main.ScannerMode = 23) Then
            ' Flash gates only the three main digits in section 1. In the listed modes those
            ' digits are skipped on frames where Main.Flash is False, which makes them blink.
            Flash = Main.Flash 'Get the Flash state from the Scanner
        Else
            'In normal channel mode
            'Flashing symbols colon symbols might not work in all modes
            'because they might remaining on while the screen is blinking
            'During the scan paus mode they might flash in time with the squelch close
            Flash = True 'turn off colon blanking
        End If


        'Extract the 8 Top Character , Third Character is Flash
        '//////////////////////////////////////////////////////////////
        Dim BankSym As Boolean
        ' Positions 5 to 13 are the top-row labels. Section 2 draws each at y 6.
        If Mid$(_Data, 5, 1) = "+" Then
            BankSym = True
        Else
            BankSym = False
        End If

        Dim ListSym As Boolean
        If Mid$(_Data, 6, 1) = "+" Then
            ListSym = True
        Else
            ListSym = False
        End If

        Dim ScanSym As Boolean
        If Mid$(_Data, 7, 1) = "+" Then
            ScanSym = True
        Else
            ScanSym = False
        End If

        Dim SearchSym As Boolean
        If Mid$(_Data, 8, 1) = "+" Then
            SearchSym = True
        Else
            SearchSym = False
        End If

        Dim HoldSym As Boolean
        If Mid$(_Data, 9, 1) = "+" Then
            HoldSym = True
        Else
            HoldSym = False
        End If

        Dim PriSym As Boolean
        If Mid$(_Data, 10, 1) = "+" Then
            PriSym = True
        Else
            PriSym = False
        End If

        Dim DlySym As Boolean
        If Mid$(_Data, 11, 1) = "+" Then
            DlySym = True
        Else
            DlySym = False
        End If

        Dim L_O_Sym As Boolean
        If Mid$(_Data, 12, 1) = "+" Then
            L_O_Sym = True
        Else
            L_O_Sym = False
        End If

        Dim LineSym As Boolean
        If Mid$(_Data, 13, 1) = "+" Then
            LineSym = True
        Else
            LineSym = False
        End If

        'Extract the 14 Mid Character
        '//////////////////////////////////////////////////////////////
        Dim plus As Boolean
        ' Position 14 is read here, but its DATA label is drawn last of all, at the end of the
        ' method.
        If Mid$(_Data, 14, 1) = "+" Then
            plus = True
        Else
            plus = False
        End If

        Dim x1Sym As Boolean
        ' Digit labels accept a third state. "*" makes the label follow Main.Flash, so it appears
        ' only on alternate frames and blinks. The same "+", "*" or off rule applies to the
        ' squelch blocks and to the CTCSS and DCS labels.
        If Mid$(_Data, 15, 1) = "+" Then
            x1Sym = True
        ElseIf Mid$(_Data, 15, 1) = "*" Then
            x1Sym = Main.Flash
        Else
            x1Sym = False
        End If

        Dim x2Sym As Boolean
        If Mid$(_Data, 16, 1) = "+" Then
            x2Sym = True
        ElseIf Mid$(_Data, 16, 1) = "*" Then
            x2Sym = Main.Flash
        Else
            x2Sym = False
        End If

        Dim x3Sym As Boolean
        If Mid$(_Data, 17, 1) = "+" Then
            x3Sym = True
        ElseIf Mid$(_Data, 17, 1) = "*" Then
            x3Sym = Main.Flash
        Else
            x3Sym = False
        End If

        Dim x4Sym As Boolean
        If Mid$(_Data, 18, 1) = "+" Then
            x4Sym = True
        ElseIf Mid$(_Data, 18, 1) = "*" Then
            x4Sym = Main.Flash
        Else
            x4Sym = False
        End If

        Dim x5Sym As Boolean
        ' Unlike its neighbours, which use literal positions, this flag reads the offset held in
        ' DMBLOCKSPACE780.
        If Mid$(_Data, DMBLOCKSPACE780, 1) = "+" Then
            x5Sym = True
        ElseIf Mid$(_Data, DMBLOCKSPACE780, 1) = "*" Then
            x5Sym = Main.Flash
        Else
            x5Sym = False
        End If

        Dim x6Sym As Boolean
        If Mid$(_Data, 20, 1) = "+" Then
            x6Sym = True
        ElseIf Mid$(_Data, 20, 1) = "*" Then
            x6Sym = Main.Flash
        Else
            x6Sym = False
        End If

        Dim x7Sym As Boolean
        If Mid$(_Data, 21, 1) = "+" Then
            x7Sym = True
        ElseIf Mid$(_Data, 21, 1) = "*" Then
            x7Sym = Main.Flash
        Else
            x7Sym = False
        End If

        Dim x8Sym As Boolean
        If Mid$(_Data, 22, 1) = "+" Then
            x8Sym = True
        ElseIf Mid$(_Data, 22, 1) = "*" Then
            x8Sym = Main.Flash
        Else
            x8Sym = False
        End If

        Dim x9Sym As Boolean
        If Mid$(_Data, 23, 1) = "+" Then
            x9Sym = True
        ElseIf Mid$(_Data, 23, 1) = "*" Then
            x9Sym = Main.Flash
        Else
            x9Sym = False
        End If

        Dim x10Sym As Boolean
        If Mid$(_Data, 24, 1) = "+" Then
            x10Sym = True
        ElseIf Mid$(_Data, 24, 1) = "*" Then
            x10Sym = Main.Flash
        Else
            x10Sym = False
        End If

        Dim FreqSym As Boolean
        ' Positions 25 to 31 are mode labels drawn on the y 18 row. They are on/off only, so a "*"
        ' here leaves them off rather than blinking.
        If Mid$(_Data, 25, 1) = "+" Then
            FreqSym = True
        Else
            FreqSym = False
        End If

        Dim ChanSym As Boolean
        If Mid$(_Data, 26, 1) = "+" Then
            ChanSym = True
        Else
            ChanSym = False
        End If

        Dim AlphaSym As Boolean
        If Mid$(_Data, 27, 1) = "+" Then
            AlphaSym = True
        Else
            AlphaSym = False
        End If

        Dim RmtSym As Boolean
        If Mid$(_Data, 28, 1) = "+" Then
            RmtSym = True
        Else
            RmtSym = False
        End If

        Dim AutoSym As Boolean
        If Mid$(_Data, 29, 1) = "+" Then
            AutoSym = True
        Else
            AutoSym = False
        End If

        Dim AttSym As Boolean
        If Mid$(_Data, 30, 1) = "+" Then
            AttSym = True
        Else
            AttSym = False
        End If

        Dim AltSym As Boolean
        If Mid$(_Data, 31, 1) = "+" Then
            AltSym = True
        Else
            AltSym = False
        End If

        'Extract the 1 TORF
        '//////////////////////////////////////////////////////////////
        Dim LSym As Boolean
        ' Positions 32 to 35 are the single letters L, M, E and the word TRUNK. All of them are
        ' on/off only.
        If Mid$(_Data, 32, 1) = "+" Then
            LSym = True
        Else
            LSym = False
        End If

        Dim MSym As Boolean
        If Mid$(_Data, 33, 1) = "+" Then
            MSym = True
        Else
            MSym = False
        End If

        Dim ESym As Boolean
        If Mid$(_Data, 34, 1) = "+" Then
            ESym = True
        Else
            ESym = False
        End If

        Dim TrunkSym As Boolean
        If Mid$(_Data, 35, 1) = "+" Then
            TrunkSym = True
        Else
            TrunkSym = False
        End If

        'Extract the 29 lower Character
        '//////////////////////////////////////////////////////////////
        Dim SQSym1 As Boolean
        ' Squelch block n reads position 35+n, so block 1 is position 36 and block 29 is position
        ' 64. Every block supports "*" blinking.
        If Mid$(_Data, 36, 1) = "+" Then
            SQSym1 = True
        ElseIf Mid$(_Data, 36, 1) = "*" Then
            SQSym1 = Main.Flash
        Else
            SQSym1 = False
        End If

        Dim SQSym2 As Boolean
        If Mid$(_Data, 37, 1) = "+" Then
            SQSym2 = True
        ElseIf Mid$(_Data, 37, 1) = "*" Then
            SQSym2 = Main.Flash
        Else
            SQSym2 = False
        End If

        Dim SQSym3 As Boolean
        If Mid$(_Data, 38, 1) = "+" Then
            SQSym3 = True
        ElseIf Mid$(_Data, 38, 1) = "*" Then
            SQSym3 = Main.Flash
        Else
            SQSym3 = False
        End If

        Dim SQSym4 As Boolean
        If Mid$(_Data, 39, 1) = "+" Then
            SQSym4 = True
        ElseIf Mid$(_Data, 39, 1) = "*" Then
            SQSym4 = Main.Flash
        Else
            SQSym4 = False
        End If

        Dim SQSym5 As Boolean
        If Mid$(_Data, 40, 1) = "+" Then
            SQSym5 = True
        ElseIf Mid$(_Data, 40, 1) = "*" Then
            SQSym5 = Main.Flash
        Else
            SQSym5 = False
        End If

        Dim SQSym6 As Boolean
        If Mid$(_Data, 41, 1) = "+" Then
            SQSym6 = True
        ElseIf Mid$(_Data, 41, 1) = "*" Then
            SQSym6 = Main.Flash
        Else
            SQSym6 = False
        End If

        Dim SQSym7 As Boolean
        If Mid$(_Data, 42, 1) = "+" Then
            SQSym7 = True
        ElseIf Mid$(_Data, 42, 1) = "*" Then
            SQSym7 = Main.Flash
        Else
            SQSym7 = False
        End If

        Dim SQSym8 As Boolean
        If Mid$(_Data, 43, 1) = "+" Then
            SQSym8 = True
        ElseIf Mid$(_Data, 43, 1) = "*" Then
            SQSym8 = Main.Flash
        Else
            SQSym8 = False
        End If

        Dim SQSym9 As Boolean
        If Mid$(_Data, 44, 1) = "+" Then
            SQSym9 = True
        ElseIf Mid$(_Data, 44, 1) = "*" Then
            SQSym9 = Main.Flash
        Else
            SQSym9 = False
        End If

        Dim SQSym10 As Boolean
        If Mid$(_Data, 45, 1) = "+" Then
            SQSym10 = True
        ElseIf Mid$(_Data, 45, 1) = "*" Then
            SQSym10 = Main.Flash
        Else
            SQSym10 = False
        End If

        Dim SQSym11 As Boolean
        If Mid$(_Data, 46, 1) = "+" Then
            SQSym11 = True
        ElseIf Mid$(_Data, 46, 1) = "*" Then
            SQSym11 = Main.Flash
        Else
            SQSym11 = False
        End If

        Dim SQSym12 As Boolean
        If Mid$(_Data, 47, 1) = "+" Then
            SQSym12 = True
        ElseIf Mid$(_Data, 47, 1) = "*" Then
            SQSym12 = Main.Flash
        Else
            SQSym12 = False
        End If

        Dim SQSym13 As Boolean
        If Mid$(_Data, 48, 1) = "+" Then
            SQSym13 = True
        ElseIf Mid$(_Data, 48, 1) = "*" Then
            SQSym13 = Main.Flash
        Else
            SQSym13 = False
        End If

        Dim SQSym14 As Boolean
        If Mid$(_Data, 49, 1) = "+" Then
            SQSym14 = True
        ElseIf Mid$(_Data, 49, 1) = "*" Then
            SQSym14 = Main.Flash
        Else
            SQSym14 = False
        End If

        Dim SQSym15 As Boolean
        If Mid$(_Data, 50, 1) = "+" Then
            SQSym15 = True
        ElseIf Mid$(_Data, 50, 1) = "*" Then
            SQSym15 = Main.Flash
        Else
            SQSym15 = False
        End If

        Dim SQSym16 As Boolean
        If Mid$(_Data, 51, 1) = "+" Then
            SQSym16 = True
        ElseIf Mid$(_Data, 51, 1) = "*" Then
            SQSym16 = Main.Flash
        Else
            SQSym16 = False
        End If

        Dim SQSym17 As Boolean
        If Mid$(_Data, 52, 1) = "+" Then
            SQSym17 = True
        ElseIf Mid$(_Data, 52, 1) = "*" Then
            SQSym17 = Main.Flash
        Else
            SQSym17 = False
        End If

        Dim SQSym18 As Boolean
        If Mid$(_Data, 53, 1) = "+" Then
            SQSym18 = True
        ElseIf Mid$(_Data, 53, 1) = "*" Then
            SQSym18 = Main.Flash
        Else
            SQSym18 = False
        End If

        Dim SQSym19 As Boolean
        If Mid$(_Data, 54, 1) = "+" Then
            SQSym19 = True
        ElseIf Mid$(_Data, 54, 1) = "*" Then
            SQSym19 = Main.Flash
        Else
            SQSym19 = False
        End If

        Dim SQSym20 As Boolean
        If Mid$(_Data, 55, 1) = "+" Then
            SQSym20 = True
        ElseIf Mid$(_Data, 55, 1) = "*" Then
            SQSym20 = Main.Flash
        Else
            SQSym20 = False
        End If

        Dim SQSym21 As Boolean
        If Mid$(_Data, 56, 1) = "+" Then
            SQSym21 = True
        ElseIf Mid$(_Data, 56, 1) = "*" Then
            SQSym21 = Main.Flash
        Else
            SQSym21 = False
        End If

        Dim SQSym22 As Boolean
        If Mid$(_Data, 57, 1) = "+" Then
            SQSym22 = True
        ElseIf Mid$(_Data, 57, 1) = "*" Then
            SQSym22 = Main.Flash
        Else
            SQSym22 = False
        End If

        Dim SQSym23 As Boolean
        If Mid$(_Data, 58, 1) = "+" Then
            SQSym23 = True
        ElseIf Mid$(_Data, 58, 1) = "*" Then
            SQSym23 = Main.Flash
        Else
            SQSym23 = False
        End If

        Dim SQSym24 As Boolean
        If Mid$(_Data, 59, 1) = "+" Then
            SQSym24 = True
        ElseIf Mid$(_Data, 59, 1) = "*" Then
            SQSym24 = Main.Flash
        Else
            SQSym24 = False
        End If

        Dim SQSym25 As Boolean
        If Mid$(_Data, 60, 1) = "+" Then
            SQSym25 = True
        ElseIf Mid$(_Data, 60, 1) = "*" Then
            SQSym25 = Main.Flash
        Else
            SQSym25 = False
        End If

        Dim SQSym26 As Boolean
        If Mid$(_Data, 61, 1) = "+" Then
            SQSym26 = True
        ElseIf Mid$(_Data, 61, 1) = "*" Then
            SQSym26 = Main.Flash
        Else
            SQSym26 = False
        End If

        Dim SQSym27 As Boolean
        If Mid$(_Data, 62, 1) = "+" Then
            SQSym27 = True
        ElseIf Mid$(_Data, 62, 1) = "*" Then
            SQSym27 = Main.Flash
        Else
            SQSym27 = False
        End If

        Dim SQSym28 As Boolean
        If Mid$(_Data, 63, 1) = "+" Then
            SQSym28 = True
        ElseIf Mid$(_Data, 63, 1) = "*" Then
            SQSym28 = Main.Flash
        Else
            SQSym28 = False
        End If

        Dim SQSym29 As Boolean
        If Mid$(_Data, 64, 1) = "+" Then
            SQSym29 = True
        ElseIf Mid$(_Data, 64, 1) = "*" Then
            SQSym29 = Main.Flash
        Else
            SQSym29 = False
        End If

        'Extract the 9 Bottom Character
        '//////////////////////////////////////////////////////////////
        Dim SecondLineLeft As String = Mid$(_Data, 65, 9)

        'Implicit to Others
        '//////////////////////////////////////////////////////////////
        'Implicit to SecondLineLeft
        Dim AMSym As Boolean
        ' SecondLineLeft has just taken positions 65 to 73. The four modulation labels follow
        ' directly at 74 to 77 and are drawn next to that field in section 6.
        If Mid$(_Data, 74, 1) = "+" Then
            AMSym = True
        Else
            AMSym = False
        End If

        'Implicit to SecondLineLeft
        Dim NSym As Boolean
        If Mid$(_Data, 75, 1) = "+" Then
            NSym = True
        Else
            NSym = False
        End If

        'Implicit to SecondLineLeft
        Dim FMSym As Boolean
        If Mid$(_Data, 76, 1) = "+" Then
            FMSym = True
        Else
            FMSym = False
        End If

        'Implicit to SecondLineLeft
        Dim WFMSym As Boolean
        If Mid$(_Data, 77, 1) = "+" Then
            WFMSym = True
        Else
            WFMSym = False
        End If

        'Implicit to Others
        Dim CTCSSSym1 As Boolean
        ' CTCSS at 78 and DCS at 79 are the only labels after the squelch row that can blink with
        ' "*".
        If Mid$(_Data, 78, 1) = "+" Then
            CTCSSSym1 = True
        ElseIf Mid$(_Data, 78, 1) = "*" Then
            CTCSSSym1 = Main.Flash
        Else
            CTCSSSym1 = False
        End If

        'Implicit to Others
        Dim DCSSym1 As Boolean
        If Mid$(_Data, 79, 1) = "+" Then
            DCSSym1 = True
        ElseIf Mid$(_Data, 79, 1) = "*" Then
            DCSSym1 = Main.Flash
        Else
            DCSSym1 = False
        End If

        'Implicit to Others
        Dim SSym As Boolean
        ' Position 80 is not drawn as text. Section 6 builds it from lines and ellipses.
        If Mid$(_Data, 80, 1) = "+" Then
            SSym = True
        Else
            SSym = False
        End If

        'Extract the 6 Right Character section 1 and 2
        '//////////////////////////////////////////////////////////////
        Dim SecondLineRight As String = Mid$(_Data, 81, 6)

        'Implicit to SecondLineRight
        Dim HZSym As Boolean
        ' SecondLineRight has just taken positions 81 to 86, so HZ sits at 87, right after it.
        If Mid$(_Data, 87, 1) = "+" Then
            HZSym = True
        Else
            HZSym = False
        End If

        'Implicit to Others
        Dim SSym1 As Boolean
        ' Position 88 is the italic text "S" drawn in section 7. It is separate from the line-art
        ' symbol driven by position 80.
        If Mid$(_Data, 88, 1) = "+" Then
            SSym1 = True
        Else
            SSym1 = False
        End If

        Dim SBar1Sym As Boolean
        ' Positions 89 to 94 are six signal bars. Each is tested on its own, so nothing requires
        ' the lit bars to be contiguous.
        If Mid$(_Data, 89, 1) = "+" Then
            SBar1Sym = True
        Else
            SBar1Sym = False
        End If

        Dim SBar2Sym As Boolean
        If Mid$(_Data, 90, 1) = "+" Then
            SBar2Sym = True
        Else
            SBar2Sym = False
        End If

        Dim SBar3Sym As Boolean
        If Mid$(_Data, 91, 1) = "+" Then
            SBar3Sym = True
        Else
            SBar3Sym = False
        End If

        Dim SBar4Sym As Boolean
        If Mid$(_Data, 92, 1) = "+" Then
            SBar4Sym = True
        Else
            SBar4Sym = False
        End If

        Dim SBar5Sym As Boolean
        If Mid$(_Data, 93, 1) = "+" Then
            SBar5Sym = True
        Else
            SBar5Sym = False
        End If

        Dim SBar6Sym As Boolean
        If Mid$(_Data, 94, 1) = "+" Then
            SBar6Sym = True
        Else
            SBar6Sym = False
        End If

        'Extract the 16 upper Character
        '//////////////////////////////////////////////////////////////
        Dim ThirdLine As String = Mid$(_Data, 95, 16)

        'Extract the 16 lower Character
        '//////////////////////////////////////////////////////////////
        Dim FourthLine As String = Mid$(_Data, 111, 16)

        '********************************* Draw Screen ************************************
        ' First the plus sign symbols 1 of 10
        FontStringSun = New Font(_FontStr780_2, 14, FontStyle.Italic)
        ' Drawn at (2, 6) in the font named by _FontStr780_2. The font is created and disposed on
        ' every frame whether or not the symbol is shown.
        If SunMoonPlus = True Then g.DrawString("P", FontStringSun, _ForeBrush, 2, 6)
        FontStringSun.Dispose()

        'Must draw the first set of variables so the plus symbol can be put in front of the first three characters
        'First Line Left Channel 6 - Section 1 of 10
        If Flash = True Then
            ' Only an exactly 3-character value is drawn. This needs _Data to be at least 4
            ' characters long; otherwise the field is silently skipped, and it is also skipped
            ' whenever Flash is False.
            If MainLineLeft IsNot Nothing AndAlso MainLineLeft.Length = 3 Then
                With MainLineLeft
                    If Main.EmulateFonts_A = True Then
                        ' Each character gets its own call with its 1-based index and row 1, and
                        ' DrawLCD780 places it by those two values. Sections 6 and 7 pass rows 2
                        ' and 3 to the same routine.
                        For i = 1 To .Length : DrawLCD780(g, Mid$(MainLineLeft, i, 1), i, 1) : Next i
                    Else
                        FontStringSun = New Font("Lucida Console", 19, FontStyle.Regular)
                        ' The text path draws all three characters in one call at (16, 7), so the
                        ' index-based placement of DrawLCD780 plays no part here.
                        g.DrawString(MainLineLeft, FontStringSun, _ForeBrush, 16, 7)
                        FontStringSun.Dispose()
                    End If
                End With
            End If
        End If

        '//////////////////////////////////////////////////////////////
        'Draw the 8 upper characters section 2 of 10
        '//////////////////////////////////////////////////////////////
        If BankSym = True Then g.DrawString("BANK", FontBackground780, _ForeBrush, 66, 6)
        ' All top labels share FontBackground780 and y 6. Only the fixed x offsets separate them,
        ' from BANK at 66 to LINE at 286.
        If ListSym = True Then g.DrawString("LIST", FontBackground780, _ForeBrush, 96, 6)
        If ScanSym = True Then g.DrawString("SCAN", FontBackground780, _ForeBrush, 120, 6)
        If SearchSym = True Then g.DrawString("SEARCH", FontBackground780, _ForeBrush, 150, 6)
        If HoldSym = True Then g.DrawString("HOLD", FontBackground780, _ForeBrush, 193, 6)
        If PriSym = True Then g.DrawString("PRI", FontBackground780, _ForeBrush, 223, 6)
        If DlySym = True Then g.DrawString("DLY", FontBackground780, _ForeBrush, 243, 6)
        If L_O_Sym = True Then g.DrawString("L/O", FontBackground780, _ForeBrush, 266, 6)
        If LineSym = True Then g.DrawString("LINE", FontBackground780, _ForeBrush, 286, 6)

        '//////////////////////////////////////////////////////////////
        'Draw the Mid 16 Character section 3 of 10
        '//////////////////////////////////////////////////////////////
        If x1Sym = True Then g.DrawString("1", FontBackground780, _ForeBrush, 66, 18)
        ' Digit labels step 9 pixels from x 66, so label n sits at 66+9*(n-1). For example, label
        ' 9 is at 66+72 = 138. "10" is placed at 146 rather than 147.
        If x2Sym = True Then g.DrawString("2", FontBackground780, _ForeBrush, 75, 18)
        If x3Sym = True Then g.DrawString("3", FontBackground780, _ForeBrush, 84, 18)
        If x4Sym = True Then g.DrawString("4", FontBackground780, _ForeBrush, 93, 18)
        If x5Sym = True Then g.DrawString("5", FontBackground780, _ForeBrush, 102, 18)
        If x6Sym = True Then g.DrawString("6", FontBackground780, _ForeBrush, 111, 18)
        If x7Sym = True Then g.DrawString("7", FontBackground780, _ForeBrush, 120, 18)
        If x8Sym = True Then g.DrawString("8", FontBackground780, _ForeBrush, 129, 18)
        If x9Sym = True Then g.DrawString("9", FontBackground780, _ForeBrush, 138, 18)
        If x10Sym = True Then g.DrawString("10", FontBackground780, _ForeBrush, 146, 18)

        ' The mode labels continue the y 18 row to the right of the digit labels, from FREQ at 159
        ' to ALT at 325.
        If FreqSym = True Then g.DrawString("FREQ", FontBackground780, _ForeBrush, 159, 18)
        If ChanSym = True Then g.DrawString("CHAN", FontBackground780, _ForeBrush, 188, 18)
        If AlphaSym = True Then g.DrawString("ALPHA", FontBackground780, _ForeBrush, 219, 18)
        If RmtSym = True Then g.DrawString("RMT", FontBackground780, _ForeBrush, 253, 18)
        If AutoSym = True Then g.DrawString("AUTO", FontBackground780, _ForeBrush, 276, 18)
        If AttSym = True Then g.DrawString("ATT", FontBackground780, _ForeBrush, 305, 18)
        If AltSym = True Then g.DrawString("ALT", FontBackground780, _ForeBrush, 325, 18)

        '//////////////////////////////////////////////////////////////
        'Draw the LMETrunk 1 character section 4 of 10
        '//////////////////////////////////////////////////////////////
        If LSym = True Then g.DrawString("L", FontBackground780, _ForeBrush, 5, 31)
        ' L, M, E and TRUNK share y 31 with the squelch blocks. They occupy the space left of the
        ' first block, which starts at x 85.
        If MSym = True Then g.DrawString("M", FontBackground780, _ForeBrush, 15, 31)
        If ESym = True Then g.DrawString("E", FontBackground780, _ForeBrush, 28, 31)
        If TrunkSym = True Then g.DrawString("TRUNK", FontBackground780, _ForeBrush, 40, 31)

        '//////////////////////////////////////////////////////////////
        'Draw the 29 lower Character section 5 of 10
        '//////////////////////////////////////////////////////////////
        If SQSym1 = True Then g.FillRectangle(_ForeBrush, New Rectangle(85, 31, 4, 9))
        ' Block n is a 4 by 9 rectangle at x 85+9*(n-1), y 31. The 29 blocks therefore run from 85
        ' to 341; block 29 starts at 85+9*28 = 337.
        If SQSym2 = True Then g.FillRectangle(_ForeBrush, New Rectangle(94, 31, 4, 9))
        If SQSym3 = True Then g.FillRectangle(_ForeBrush, New Rectangle(103, 31, 4, 9))
        If SQSym4 = True Then g.FillRectangle(_ForeBrush, New Rectangle(112, 31, 4, 9))
        If SQSym5 = True Then g.FillRectangle(_ForeBrush, New Rectangle(121, 31, 4, 9))
        If SQSym6 = True Then g.FillRectangle(_ForeBrush, New Rectangle(130, 31, 4, 9))
        If SQSym7 = True Then g.FillRectangle(_ForeBrush, New Rectangle(139, 31, 4, 9))
        If SQSym8 = True Then g.FillRectangle(_ForeBrush, New Rectangle(148, 31, 4, 9))
        If SQSym9 = True Then g.FillRectangle(_ForeBrush, New Rectangle(157, 31, 4, 9))
        If SQSym10 = True Then g.FillRectangle(_ForeBrush, New Rectangle(166, 31, 4, 9))
        If SQSym11 = True Then g.FillRectangle(_ForeBrush, New Rectangle(175, 31, 4, 9))
        If SQSym12 = True Then g.FillRectangle(_ForeBrush, New Rectangle(184, 31, 4, 9))
        If SQSym13 = True Then g.FillRectangle(_ForeBrush, New Rectangle(193, 31, 4, 9))
        If SQSym14 = True Then g.FillRectangle(_ForeBrush, New Rectangle(202, 31, 4, 9))
        If SQSym15 = True Then g.FillRectangle(_ForeBrush, New Rectangle(211, 31, 4, 9))
        If SQSym16 = True Then g.FillRectangle(_ForeBrush, New Rectangle(220, 31, 4, 9))
        If SQSym17 = True Then g.FillRectangle(_ForeBrush, New Rectangle(229, 31, 4, 9))
        If SQSym18 = True Then g.FillRectangle(_ForeBrush, New Rectangle(238, 31, 4, 9))
        If SQSym19 = True Then g.FillRectangle(_ForeBrush, New Rectangle(247, 31, 4, 9))
        If SQSym20 = True Then g.FillRectangle(_ForeBrush, New Rectangle(256, 31, 4, 9))
        If SQSym21 = True Then g.FillRectangle(_ForeBrush, New Rectangle(265, 31, 4, 9))
        If SQSym22 = True Then g.FillRectangle(_ForeBrush, New Rectangle(274, 31, 4, 9))
        If SQSym23 = True Then g.FillRectangle(_ForeBrush, New Rectangle(283, 31, 4, 9))
        If SQSym24 = True Then g.FillRectangle(_ForeBrush, New Rectangle(292, 31, 4, 9))
        If SQSym25 = True Then g.FillRectangle(_ForeBrush, New Rectangle(301, 31, 4, 9))
        If SQSym26 = True Then g.FillRectangle(_ForeBrush, New Rectangle(310, 31, 4, 9))
        If SQSym27 = True Then g.FillRectangle(_ForeBrush, New Rectangle(319, 31, 4, 9))
        If SQSym28 = True Then g.FillRectangle(_ForeBrush, New Rectangle(328, 31, 4, 9))
        If SQSym29 = True Then g.FillRectangle(_ForeBrush, New Rectangle(337, 31, 4, 9))

        '//////////////////////////////////////////////////////////////
        'Draw the Second Line Left characters no flash section 6 of 10
        '//////////////////////////////////////////////////////////////
        If SecondLineLeft IsNot Nothing AndAlso SecondLineLeft.Length = 9 Then
            With SecondLineLeft
                If Main.EmulateFonts_A = True Then
                    ' Same per-character routine as section 1, but with row 2. Unlike section 1,
                    ' this field is drawn whatever Flash is.
                    For i = 1 To .Length : DrawLCD780(g, Mid$(SecondLineLeft, i, 1), i, 2) : Next i
                Else
                    FontStringSun = New Font("Lucida Console", 19, FontStyle.Regular)
                    ' The text path starts at x -2, so the first glyph begins slightly left of the
                    ' control's edge.
                    g.DrawString(SecondLineLeft, FontStringSun, _ForeBrush, -2, 46)
                    FontStringSun.Dispose()
                End If
            End With
        End If

        'Extract the implicit
        If AMSym = True Then g.DrawString("AM", FontBackground780, _ForeBrush, 150, 42)
        ' AM at y 42, N and FM at y 51, and WFM at y 60 stack the modulation labels in a column
        ' around x 142 to 151, right of the second-line-left field.
        If NSym = True Then g.DrawString("N", FontBackground780, _ForeBrush, 144, 51)
        If FMSym = True Then g.DrawString("FM", FontBackground780, _ForeBrush, 151, 51)
        If WFMSym = True Then g.DrawString("WFM", FontBackground780, _ForeBrush, 142, 60)
        If CTCSSSym1 = True Then g.DrawString("CTCSS", FontBackground780, _ForeBrush, 178, 42)
        If DCSSym1 = True Then g.DrawString("DCS", FontBackground780, _ForeBrush, 228, 42)
        If SSym = True Then
            ' A local pen built from _DisplayForeColor lets its width change without altering the
            ' shared _ForePen. It is disposed at the end of this block.
            Dim FontDrawS As New Pen(_DisplayForeColor) : FontDrawS.Width = 2
            g.DrawLine(FontDrawS, 261, 48, 275, 48)
            g.DrawLine(_ForePen, 278, 44, 281, 44)
            g.DrawLine(FontDrawS, 263, 48, 263, 52)
            g.DrawLine(FontDrawS, 267, 48, 267, 52)
            ' After the two 2-pixel legs at x 263 and 267, the width goes to 3 so the crossbar
            ' between them at y 49 is drawn thicker.
            FontDrawS.Width = 3
            g.DrawLine(FontDrawS, 263, 49, 267, 49)

            g.DrawLine(_ForePen, 278, 51, 281, 51)
            g.FillEllipse(_ForeBrush, 274, 44, 10, 7)
            ' Order matters here. The back-brush ellipse sits inside the fore-brush one and
            ' hollows it into a ring. Reversing the two calls would leave a solid fore-coloured
            ' oval.
            g.FillEllipse(_BackBrush, 277, 45, 5, 5)
            FontDrawS.Dispose()
        End If

        '//////////////////////////////////////////////////////////////
        'Draw the Second Line Right characters no flash section 7 of 10
        '//////////////////////////////////////////////////////////////
        If SecondLineRight IsNot Nothing AndAlso SecondLineRight.Length = 6 Then
            With SecondLineRight
                If Main.EmulateFonts_A = True Then
                    ' Row 3 tells DrawLCD780 to place these six characters in the right-hand field
                    ' of the second line.
                    For i = 1 To .Length : DrawLCD780(g, Mid$(SecondLineRight, i, 1), i, 3) : Next i
                Else
                    FontStringSun = New Font("Lucida Console", 16, FontStyle.Regular)
                    g.DrawString(SecondLineRight, FontStringSun, _ForeBrush, 172, 52)
                    FontStringSun.Dispose()
                End If
            End With
        End If

        If HZSym = True Then g.DrawString("HZ", FontBackground780, _ForeBrush, 254, 60)
        ' This bold italic font is created and disposed on every frame, even when SSym1 is off.
        FontStringSun = New Font(_FontStr780_3, 12, FontStyle.Bold Or FontStyle.Italic)
        If SSym1 = True Then g.DrawString("S", FontStringSun, _ForeBrush, 274, 54)
        FontStringSun.Dispose()

        '//////////////////////////////////////////////////////////////
        'Draw the signal bar symbols section 8 0f 10
        '//////////////////////////////////////////////////////////////
        If SBar1Sym = True Then g.FillRectangle(_ForeBrush, New Rectangle(292, 65, 4, 4))
        ' Bar n is 4 pixels wide at x 292+9*(n-1), with height 4n and top 69-4n. All bars share a
        ' bottom edge at y 69 and grow taller to the right. For example, bar 3 is at x 310, y 57,
        ' with height 12.
        If SBar2Sym = True Then g.FillRectangle(_ForeBrush, New Rectangle(301, 61, 4, 8))
        If SBar3Sym = True Then g.FillRectangle(_ForeBrush, New Rectangle(310, 57, 4, 12))
        If SBar4Sym = True Then g.FillRectangle(_ForeBrush, New Rectangle(319, 53, 4, 16))
        If SBar5Sym = True Then g.FillRectangle(_ForeBrush, New Rectangle(328, 49, 4, 20))
        If SBar6Sym = True Then g.FillRectangle(_ForeBrush, New Rectangle(337, 45, 4, 24))

        '//////////////////////////////////////////////////////////////
        'Draw the direct measurement Digital Character section 9 of 10
        '//////////////////////////////////////////////////////////////
        If ThirdLine IsNot Nothing AndAlso ThirdLine.Length = 16 Then
            With ThirdLine
                If Main.EmulateFonts_A = True Then
                    For i = 1 To .Length : DrawDM780(g, Mid$(ThirdLine, i, 1), i, 1) : Next i
                Else
                    ' Only the text path substitutes, and only for the first character. The Mid$
                    ' statement changes the local ThirdLine, not _Data, so DrawDM780 still
                    ' receives the "~" unchanged.
                    If Mid$(ThirdLine, 1, 1) = "~" Then Mid$(ThirdLine, 1, 1) = ">"

                    FontStringSun = New Font("Lucida Console", 25, FontStyle.Regular)
                    ' Both 16-character lines use a 25-point font at x 3. They are separated by
                    ' their y positions, 69 here and 98 for the fourth line.
                    g.DrawString(ThirdLine, FontStringSun, _ForeBrush, 3, 69)
                    FontStringSun.Dispose()
                End If
            End With
        End If

        'Draw the direct measurement Digital Character section 10 of 10
        '//////////////////////////////////////////////////////////////
        If FourthLine IsNot Nothing AndAlso FourthLine.Length = 16 Then
            With FourthLine
                If Main.EmulateFonts_A = True Then
                    For i = 1 To .Length : DrawDM780(g, Mid$(FourthLine, i, 1), i, 2) : Next i
                Else
                    ' Same first-character substitution as the third line, applied to the local
                    ' FourthLine copy only.
                    If Mid$(FourthLine, 1, 1) = "~" Then Mid$(FourthLine, 1, 1) = ">"

                    FontStringSun = New Font("Lucida Console", 25, FontStyle.Regular)
                    g.DrawString(FourthLine, FontStringSun, _ForeBrush, 3, 98)
                    FontStringSun.Dispose()
                End If
            End With
        End If

        'Draw the Data Text
        If plus = True Then
            ' The DATA label comes from position 14 and is drawn after everything else. It is
            ' followed by a short slanted line from (315, 14) to (340, 9).
            g.DrawString("DATA", FontBackground780, _ForeBrush, 314, 6)
            g.DrawLine(_ForePen, 315, 14, 340, 9)
        End If

        ' FontBackground780 is used by labels in sections 2, 4 and 6 to 8 and by the DATA label.
        ' It is disposed only after that final use.
        FontBackground780.Dispose()

    End Sub

End Class
