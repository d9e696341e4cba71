Option Compare Text

''' <summary>
''' The colour display of the SDS scanners, drawn from the scanner's display frame: field 0
''' holds one flag a line (1 a large line, 0 a small one), the fields after it each line's text
''' and its attributes, one character a position ("*" inverse).
''' Each line and position can carry its own text and back colour for a colour layout
''' ("ColorLayoutId=n"); these are kept in Main.SDSDisplayColors as the "DispColors" entries of
''' the Sentinel profile.cfg.
''' </summary>
Public Module DisplaySDSCommon

    Public Const DefaultForeColor As String = "FFFFFF"
    Public Const DefaultBackColor As String = "000000"

    ''' <summary>
    ''' The key of one entry: the layout, the line and the position, 29 characters for a
    ''' one-digit layout, e.g. "ColorLayoutId=1", a tab, "Ln=02", a tab, "Pos=001".
    ''' </summary>
    Private Function ColorKey(LayoutId As String, Line As Integer, Position As Integer) As String
        Dim Id As String = LayoutId.Substring(LayoutId.IndexOf("="c) + 1).Trim
        Return "ColorLayoutId=" & Id & vbTab & "Ln=" & Line.ToString("00") & vbTab & "Pos=" & Position.ToString("000")
    End Function

    ''' <summary>
    ''' Reads or changes the colours of one line and position of a layout. Mode 0 returns
    ''' {text, back} as six hex digits (the defaults when none is kept); mode 1 puts the defaults
    ''' back; mode 2 keeps ForeColor and BackColor. Modes 1 and 2 mark the colours changed.
    ''' </summary>
    Public Function GetSetSDSColors(LayoutId As String, Line As Integer, Position As Integer, Mode As Integer, ForeColor As String, BackColor As String) As String()
        If Main.SDSDisplayColors Is Nothing Then Main.SDSDisplayColors = New List(Of String)
        Dim Key As String = ColorKey(If(LayoutId, "ColorLayoutId=0"), Line, Position)
        Dim Index As Integer = Main.SDSDisplayColors.FindIndex(Function(s) s.StartsWith(Key & vbTab, StringComparison.OrdinalIgnoreCase))
        Select Case Mode
            Case 1
                ForeColor = DefaultForeColor
                BackColor = DefaultBackColor
            Case 2
                ' A colour passed as Nothing keeps the one already kept for the position.
                Dim Kept() As String = GetSetSDSColors(LayoutId, Line, Position, 0, Nothing, Nothing)
                If ForeColor Is Nothing Then ForeColor = Kept(0)
                If BackColor Is Nothing Then BackColor = Kept(1)
            Case Else
                If Index < 0 Then Return {DefaultForeColor, DefaultBackColor}
                Dim Parts() As String = Main.SDSDisplayColors(Index).Split(ControlChars.Tab)
                Return {Parts(Parts.Length - 2), Parts(Parts.Length - 1)}
        End Select
        Dim Entry As String = Key & vbTab & ForeColor & vbTab & BackColor
        If Index < 0 Then Main.SDSDisplayColors.Add(Entry) Else Main.SDSDisplayColors(Index) = Entry
        Main.SDSDisplayColorsChanged = True
        Return {ForeColor, BackColor}
    End Function

    Private Function HexColor(Hex As String, Fallback As Color) As Color
        If Hex Is Nothing OrElse Hex.Length <> 6 OrElse Not Common_PS_RF.IsNumericHexStr(Hex) Then Return Fallback
        Return Color.FromArgb(255, Color.FromArgb(Convert.ToInt32(Hex, 16)))
    End Function

    ''' <summary>
    ''' Draws one frame. Lines are drawn top down in the small or large font their flag asks for,
    ''' each in the colours of its layout entry (the pens and brushes given when the layout is 0);
    ''' the positions its attributes mark "*" are drawn inverse.
    ''' The three soft keys are drawn along the bottom when their flags are set, inverted while
    ''' pressed. With UseAlertLightColor the background takes the alert light colour (or the service
    ''' type's colour) of the current transmission. The waterfall region, when given, is outlined.
    ''' </summary>
    Public Sub DrawSDS100(g As Graphics, SpecialFont As Font, SmallFont As Font, LargeFont As Font,
                          SoftKeyFlag1 As Boolean, SoftKeyFlag2 As Boolean, SoftKeyFlag3 As Boolean,
                          LayoutId As String, ForePen As Pen, ForeBrush As Brush, Data1() As String,
                          BackPen As Pen, BackBrush As Brush, DisplayColors As Integer,
                          SoftKeyPressed1 As Boolean, SoftKeyPressed2 As Boolean, SoftKeyPressed3 As Boolean,
                          Optional UseAlertLightColor As Boolean = False, Optional WFRegion As Region = Nothing,
                          Optional WFPointerFrequency As String = Nothing, Optional WFScrollBarValue As Integer = 0,
                          Optional BluetoothBmp As Bitmap = Nothing)

        If g Is Nothing OrElse Data1 Is Nothing OrElse Data1.Length = 0 Then Exit Sub
        Dim Bounds As RectangleF = g.VisibleClipBounds
        Dim ForeDefault As Color = If(TypeOf ForeBrush Is SolidBrush, CType(ForeBrush, SolidBrush).Color, Color.White)
        Dim BackDefault As Color = If(TypeOf BackBrush Is SolidBrush, CType(BackBrush, SolidBrush).Color, Color.Black)

        If UseAlertLightColor AndAlso Main.ScannerData1 IsNot Nothing Then
            ' The service type's colour with the Service Types choice; else the alert light's shade
            ' from the options, or the light's own colour name where the options hold no shade.
            Dim AlertName As String = General.FindValueByKeyInList(Main.AlertColorsList, Main.ScannerData1.AlertColor1)
            If AlertName = String.Empty Then AlertName = Main.ScannerData1.AlertColor1
            If Main.UseAlertLightorServicesCodesBackColors = 2 Then AlertName = Main.ScannerData1.ServiceColor
            If AlertName <> String.Empty Then BackDefault = Color.FromName(AlertName)
        End If
        Using b As New SolidBrush(BackDefault)
            g.FillRectangle(b, Bounds)
        End Using

        Dim UseLayout As Boolean = LayoutId IsNot Nothing AndAlso Not LayoutId.EndsWith("=0")
        Dim Flags As String = Data1(0)
        Dim SoftKeys() As Boolean = {SoftKeyFlag1, SoftKeyFlag2, SoftKeyFlag3}
        Dim SoftKeyHeight As Single = If(SoftKeys.Any(Function(k) k), SmallFont.GetHeight(g) + 4, 0)
        Dim Y As Single = 2

        For Line As Integer = 1 To Flags.Length
            If 2 * Line - 1 >= Data1.Length OrElse Y > Bounds.Bottom - SoftKeyHeight Then Exit For
            Dim LineFont As Font = If(Flags(Line - 1) = "1"c, LargeFont, SmallFont)
            Dim Height As Single = LineFont.GetHeight(g)
            Dim Fore As Color = ForeDefault, Back As Color = BackDefault
            If UseLayout Then
                Dim Colors() As String = GetSetSDSColors(LayoutId, Line, 0, 0, String.Empty, String.Empty)
                Fore = HexColor(Colors(0), ForeDefault)
                If Not UseAlertLightColor Then Back = HexColor(Colors(1), BackDefault)
            End If
            Dim Text As String = Data1(2 * Line - 1)
            Dim Attributes As String = If(2 * Line < Data1.Length, Data1(2 * Line), String.Empty).PadRight(Text.Length)
            Using bb As New SolidBrush(Back), fb As New SolidBrush(Fore), sf As New StringFormat(StringFormat.GenericTypographic)
                sf.FormatFlags = sf.FormatFlags Or StringFormatFlags.MeasureTrailingSpaces
                g.FillRectangle(bb, 0, Y, Bounds.Width, Height)
                ' The text is drawn in runs of one attribute; a "*" run is drawn inverse.
                Dim X As Single = 2, Start As Integer = 0
                Do While Start < Text.Length
                    Dim Inverse As Boolean = Attributes(Start) = "*"c
                    Dim Finish As Integer = Start + 1
                    Do While Finish < Text.Length AndAlso (Attributes(Finish) = "*"c) = Inverse
                        Finish += 1
                    Loop
                    Dim Run As String = Text.Substring(Start, Finish - Start)
                    Dim Width As Single = g.MeasureString(Run, LineFont, PointF.Empty, sf).Width
                    If Inverse Then g.FillRectangle(fb, X, Y, Width, Height)
                    g.DrawString(Run, LineFont, If(Inverse, bb, fb), X, Y, sf)
                    X += Width
                    Start = Finish
                Loop
            End Using
            Y += Height
        Next

        If SoftKeyHeight > 0 Then
            Dim Pressed() As Boolean = {SoftKeyPressed1, SoftKeyPressed2, SoftKeyPressed3}
            Dim KeyWidth As Single = (Bounds.Width - 8) / 3
            For i As Integer = 0 To 2
                If Not SoftKeys(i) Then Continue For
                Dim r As New RectangleF(2 + i * (KeyWidth + 2), Bounds.Bottom - SoftKeyHeight, KeyWidth, SoftKeyHeight - 2)
                Dim Text As String = If(2 * Flags.Length + 1 + i < Data1.Length, Data1(2 * Flags.Length + 1 + i), String.Empty)
                Using bb As New SolidBrush(If(Pressed(i), ForeDefault, BackDefault)), fb As New SolidBrush(If(Pressed(i), BackDefault, ForeDefault)), p As New Pen(ForeDefault)
                    g.FillRectangle(bb, r)
                    g.DrawRectangle(p, r.X, r.Y, r.Width, r.Height)
                    Using sf As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                        g.DrawString(Text, SmallFont, fb, r, sf)
                    End Using
                End Using
            Next
        End If

        If WFRegion IsNot Nothing Then
            Using p As New Pen(ForeDefault)
                Dim r As RectangleF = WFRegion.GetBounds(g)
                g.DrawRectangle(p, r.X, r.Y, r.Width, r.Height)
            End Using
        End If
        If BluetoothBmp IsNot Nothing Then g.DrawImage(BluetoothBmp, Bounds.Right - BluetoothBmp.Width - 2, 2)
    End Sub

End Module
