' Stores the colors, activity flag, font choices and screen text that the Display control draws.
' It also turns each scanner model's raw screen string into fixed-width text and attribute
' strings. The color setters rebuild the brushes and pens used for drawing. Activity works out the
' active colors again from the settings on Main each time it is set. Data parses the screen format
' for the current radio type and skips repeated input, but first calls
' OneTimeFontChangeOrScannerTypeChange so the fonts and font heights fit that type. Option Compare
' Text makes the string "=" tests and Select Case matches here case-insensitive.
Option Compare Text

#Region "Imports"

Imports System.Drawing.Drawing2D

Imports System.Drawing.Text

#End Region

Partial Public Class Display
    Inherits UserControl

#Region "Constants"
    ''' <summary>
    ''' Used as a field index (19) into the split SDS screen fields in Data. Each use first checks
    ''' the array length so a shorter screen cannot index past its end.
    ''' </summary>
    Private Const DMBLOCKSPACE780 As Integer = 19 '780 is only one needing this space
#End Region

#Region "Variables"
#End Region

    ''' <summary>
    ''' Drawing color for text and lines. Setting it replaces the solid brush, the 1-pixel pen and
    ''' the 2-pixel pen built from the color.
    ''' </summary>
    Public Property DisplayForeColor1 As Color

        Get
            Return _DisplayForeColor
        End Get

        Set(ByVal value As Color)

            ' Color [None], Color.Empty and Color.Transparent all become the default fore color,
            ' so drawing never uses an invisible color.
            If value.ToString <> "Color [None]" AndAlso value <> Color.Empty AndAlso Not value = Color.Transparent Then
            Else
                value = Color.DeepSkyBlue ' Was blue but when in my car looked very dark
            End If

            ' The test comes after the default is applied, so setting Empty twice in a row is also
            ' treated as no change. Nothing is rebuilt or repainted then.
            If value = _DisplayForeColor Then
                Return
            End If

            _DisplayForeColor = value

            ' Each old GDI+ object is disposed before being replaced, so repeated color changes do
            ' not leave brush or pen handles behind.
            If _ForeBrush IsNot Nothing Then
                _ForeBrush.Dispose()
            End If

            _ForeBrush = New SolidBrush(_DisplayForeColor)

            If _ForePen IsNot Nothing Then
                _ForePen.Dispose()
            End If

            _ForePen = New Pen(_DisplayForeColor)

            If _ForePenWidth2 IsNot Nothing Then
                _ForePenWidth2.Dispose()
            End If

            _ForePenWidth2 = New Pen(_DisplayForeColor, 2.0!)

            ' Asks for a repaint so the new brush and pens take effect.
            Invalidate()

        End Set

    End Property

    ''' <summary>
    ''' Background color for the drawing area. It keeps its own brush and pen and also sets the
    ''' control's BackColor, so unpainted areas match.
    ''' </summary>
    Public Property DisplayBackColor1 As Color

        Get
            Return _DisplayBackColor
        End Get

        Set(ByVal value As Color)

            ' None, Empty and Transparent fall back to black here, the same way the fore color
            ' falls back to its default.
            If value.ToString <> "Color [None]" AndAlso value <> Color.Empty AndAlso Not value = Color.Transparent Then
            Else
                value = Color.Black
            End If

            If value = _DisplayBackColor Then
                Return
            End If

            _DisplayBackColor = value

            If _BackBrush IsNot Nothing Then
                _BackBrush.Dispose()
            End If

            _BackBrush = New SolidBrush(_DisplayBackColor)

            If _BackPen IsNot Nothing Then
                _BackPen.Dispose()
            End If

            _BackPen = New Pen(_DisplayBackColor)

            ' The base BackColor is set before Invalidate, so the erase done in the repaint
            ' already uses the new color.
            BackColor = _DisplayBackColor
            Invalidate()

        End Set

    End Property


    ''' <summary>
    ''' Border color used for the active state. Activity also reads it when the active fore or back
    ''' color is set to "Same As Border".
    ''' </summary>
    Public Property DisplayActiveBorderColor As Color

        Get
            Return _DisplayActivtyBorderColor
        End Get

        Set(ByVal value As Color)

            ' An unchanged value returns before Invalidate, so there is no needless repaint.
            If value = _DisplayActivtyBorderColor Then
                Return
            End If

            _DisplayActivtyBorderColor = value

            Invalidate()

        End Set

    End Property


    ''' <summary>
    ''' True means the display is active. Setting it works out the fore and back colors from the
    ''' settings on Main and from the current scanner data, in a fixed priority order.
    ''' </summary>
    Public Property Activity As Boolean

        Get
            Return _Activity
        End Get

        Set(ByVal value As Boolean)

            'Kind of an ugly hack again but easiest way not to deal with group and group box etc...
            DisplayBackColor1 = Main.DisplayBackColor
            ' Together with the line above, this resets both colors to the global defaults each
            ' time the property is set, even when value is unchanged. Setting False therefore
            ' always restores the inactive colors.
            DisplayForeColor1 = Main.DisplayForeColor

            ' In test mode the defaults stay as they are and the stored flag is not updated.
            If Main.DisplayTestMode = True Then
                Return
            End If

            If value = True Then 'Activity checked so get a background color.. Either specific by user or by alert light/service color within the scan

                ' Under Option Compare Text this name match ignores case. Later steps can still
                ' replace the border color.
                If Main.DisplayActiveBackColor.ToString = "Color [Same As Border]" Then
                    DisplayBackColor1 = _DisplayActivtyBorderColor
                End If

                ' Comparing ToArgb with Nothing compares it with 0, so this runs only for a color
                ' with a nonzero ARGB value. A color whose only content is a name, such as "Same
                ' As Border", has ARGB 0 and keeps the border color chosen above.
                If Not Main.DisplayActiveBackColor.ToArgb = Nothing Then
                    DisplayBackColor1 = Main.DisplayActiveBackColor
                End If

                ' Setting 1 takes the back color from the alert color and setting 2 from the
                ' service color. Any other value keeps the choice made so far.
                If Main.UseAlertLightorServicesCodesBackColors = 1 Then 'Are we getting the back color from alert light or service color

                    If Not Main.ScannerData1.AlertColor1 = String.Empty Then

                        ' The alert value is used as a key into Main.AlertColorsList, and the name
                        ' found there is turned into a Color.
                        DisplayBackColor1 = Color.FromName(FindValueByKeyInList(Main.AlertColorsList, Main.ScannerData1.AlertColor1))

                        ' A color made from an empty name prints as "Color []". In that case the
                        ' raw alert value itself is tried as a color name.
                        If DisplayBackColor1.ToString = "Color []" Then 'Backcolor set to nothing.. Invalid color name.. passed  a variable
                            DisplayBackColor1 = Color.FromName(Main.ScannerData1.AlertColor1) 'Our color is not in our alertcolorlist.. Just try to use it and see what we get
                        End If

                    End If

                ElseIf Main.UseAlertLightorServicesCodesBackColors = 2 Then 'Are we getting the foreground color from service color codes setup in colors dialog

                    ' "Original" means the service color gives no override, so the earlier choice
                    ' stays.
                    If Not Main.ScannerData1.ServiceColor = String.Empty AndAlso Not Main.ScannerData1.ServiceColor = "Original" Then

                        DisplayBackColor1 = Color.FromName(Main.ScannerData1.ServiceColor)

                    End If

                End If

                ' An unknown name from Color.FromName gives ARGB 0. Any such result falls back to
                ' the global default back color. For example, a service color of "NotAColor" gives
                ' ARGB 0, so Main.DisplayBackColor is used.
                If DisplayBackColor1.ToArgb = Nothing Then
                    DisplayBackColor1 = Main.DisplayBackColor
                End If

                ' The fore color goes through the same steps as the back color above: border, then
                ' explicit active color, then alert or service color, then the default.
                If Main.DisplayActiveForeColor.ToString = "Color [Same As Border]" Then
                    DisplayForeColor1 = _DisplayActivtyBorderColor
                End If

                If Not Main.DisplayActiveForeColor.ToArgb = Nothing Then
                    DisplayForeColor1 = Main.DisplayActiveForeColor
                End If

                ' This uses its own setting, so the fore and back colors can come from different
                ' sources.
                If Main.UseAlertLightorServicesCodesForeColors = 1 Then 'Are we getting the foreground color from alert light or service color

                    If Not Main.ScannerData1.AlertColor1 = String.Empty Then

                        DisplayForeColor1 = Color.FromName(FindValueByKeyInList(Main.AlertColorsList, Main.ScannerData1.AlertColor1))

                        If DisplayForeColor1.ToString = "Color []" Then 'Backcolor set to nothing.. Invalid color name.. passed  a variable
                            DisplayForeColor1 = Color.FromName(Main.ScannerData1.AlertColor1) 'Our color is not in our alertcolorlist.. Just try to use it and see what we get
                        End If

                    End If

                ElseIf Main.UseAlertLightorServicesCodesForeColors = 2 Then 'Are we getting the foreground color from service color codes setup in colors dialog

                    If Not Main.ScannerData1.ServiceColor = String.Empty AndAlso Not Main.ScannerData1.ServiceColor = "Original" Then

                        DisplayForeColor1 = Color.FromName(Main.ScannerData1.ServiceColor)

                    End If

                End If

                ' Same fallback as for the back color: an ARGB of 0 means no usable color was
                ' found.
                If DisplayForeColor1.ToArgb = Nothing Then
                    DisplayForeColor1 = Main.DisplayForeColor
                End If

            End If

            ' The colors above are applied before this test, so a repeated True still picks up new
            ' alert or service colors. Only the flag store and its repaint are skipped.
            If value = _Activity Then
                Return
            End If

            _Activity = value
            Invalidate()

        End Set

    End Property

    ''' <summary>
    ''' Write-only. It stores the override flag and repaints, with no equality check, so each set
    ''' causes a repaint.
    ''' </summary>
    Public WriteOnly Property OverrideActivity As Boolean

        Set(ByVal value As Boolean)

            _OverrideActivity = value
            Invalidate()

        End Set

    End Property


    ''' <summary>
    ''' Clears only the visible text. It does not repaint or clear the attributes, so the change
    ''' shows on the next paint.
    ''' </summary>
    Public Sub DataEmpty()
        _Data = String.Empty
    End Sub



    ''' <summary>
    ''' Takes one raw screen string from the scanner. Its format depends on Main._RadioType, and it
    ''' is split into _Data (characters) and _Attributes (a parallel per-character attribute
    ''' string), or into _Data1 fields for SDS types.
    ''' </summary>
    Public WriteOnly Property Data As String

        Set(value As String)

            ' Static locals in an instance member are kept per control instance. They hold the
            ' last accepted input so repeated screens can be dropped without a repaint.
            Static LastData As String
            Static LastAttributes As String

            ' With no scanner class selected there is no format to parse, so the input is ignored.
            If Main.ScannerClass = 0 Then
                Return
            End If

            ' Runs before the test-mode check, so the fonts still follow the radio type while test
            ' mode blocks data.
            OneTimeFontChangeOrScannerTypeChange()

            If Main.DisplayTestMode = True Then
                Return
            End If

            Select Case Main._RadioType

                Case Main.RadioType.BC250D, Main.RadioType.BC296D, Main.RadioType.BC785D, Main.RadioType.BC796D

                    If value IsNot Nothing Then
                        ' A 128-character screen is four 32-character rows. Any other length is
                        ' dropped. A Nothing value skips this check.
                        If Not value.Length = 128 Then
                            Return
                        End If
                    End If

                    ' Each row is 16 text characters followed by 16 attribute characters. Taking
                    ' characters 1, 33, 65 and 97 for 16 each builds 64 text characters. For
                    ' example, row 2's text is characters 33 to 48.
                    _Data = Mid(value, 1, 16) & Mid(value, 33, 16) & Mid(value, 65, 16) & Mid(value, 97, 16)
                    ' The attribute blocks are taken from the offsets that follow each text block,
                    ' so attribute position n describes text position n.
                    _Attributes = Mid(value, 17, 16) & Mid(value, 49, 16) & Mid(value, 81, 16) & Mid(value, 113, 16)

                    ' The loop covers indexes 0 to 65. Indexes 64 and 65 lie past the 64-character
                    ' text, and the empty Mid check below skips them.
                    For i As Integer = 0 To 65

                        ' InStr starting at position i+1 returns i+1 only when that exact
                        ' character is '#' or '_', so this tests a single attribute position. For
                        ' example, with attributes "ab#..." and i = 2, InStr(3, ...) = 3 matches.
                        If InStr(i + 1, _Attributes, "#", CompareMethod.Text) = i + 1 OrElse InStr(i + 1, _Attributes, "_", CompareMethod.Text) = i + 1 Then 'Strobe attributes Turn off strobe

                            If Main.Flash Then

                                ' While Main.Flash is set, each character marked as strobing is
                                ' replaced by a space, so it blinks across alternate updates.
                                If Not Mid(_Data, i + 1, 1) = String.Empty Then
                                    _Data = _Data.Remove(i, 1).Insert(i, " ")
                                End If

                            End If

                        End If

                    Next i

                    ' The comparison uses the text after strobe blanking, so a change in flash
                    ' phase still counts as new data and repaints.
                    If _Data = LastData AndAlso LastAttributes = _Attributes Then
                        Return
                    End If

                    LastData = _Data
                    LastAttributes = _Attributes

                Case Main.RadioType.BC780XLT

                    If value IsNot Nothing Then
                        If Not value.Length = 126 Then
                            Return
                        End If
                    End If

                    ' This format is stored whole, with no split and no repeat check, so each
                    ' valid 126-character value repaints.
                    _Data = value

                Case Main.RadioType.BCT15, Main.RadioType.BCT15X, Main.RadioType.BR330T, Main.RadioType.BC346XT, Main.RadioType.BC346XTC, Main.RadioType.BCD325P2, Main.RadioType.BCD396T, Main.RadioType.BCD396XT, Main.RadioType.BCD996T, Main.RadioType.BCD996XT, Main.RadioType.BCD996P2, Main.RadioType.BCD160DN, Main.RadioType.BCD260DN, Main.RadioType.BC125AT, Main.RadioType.UBCD160DN, Main.RadioType.UBCD260DN, Main.RadioType.UBC125XLT, Main.RadioType.UBC126AT

                    ' At least 9 commas (10 fields) are needed: a leading attribute field, then
                    ' text and attribute pairs.
                    If value Is Nothing OrElse CountChar(value, ",") < 9 Then
                        Return
                    End If

                    ' The raw string is compared before parsing, so an identical screen costs no
                    ' work and no repaint.
                    If value = LastData Then
                        Return
                    End If

                    ' This menu screen is ignored and the previous display stays shown.
                    If value.Contains("011000, -- M E N U --  ,________________,") Then
                        Return
                    End If

                    LastData = value
                    ' Field 0 is a line-level attribute padded to 8. Each later odd field is a
                    ' line of text and the even field after it is that line's attributes, each
                    ' padded to 16.
                    Dim Parts As String() = value.Split(","c)
                    _Attributes = Parts(0).PadRight(8)

                    If Parts.Length > 2 Then
                        _Data = Parts(1).PadRight(16)
                        _Attributes &= Parts(2).PadRight(16)
                    End If

                    If Parts.Length > 4 Then
                        _Data &= Parts(3).PadRight(16)
                        _Attributes &= Parts(4).PadRight(16)
                    End If

                    If Parts.Length > 6 Then
                        _Data &= Parts(5).PadRight(16)
                        _Attributes &= Parts(6).PadRight(16)
                    End If

                    If Parts.Length > 8 Then
                        _Data &= Parts(7).PadRight(16)
                        _Attributes &= Parts(8).PadRight(16)
                    End If

                    If Parts.Length > 10 Then
                        _Data &= Parts(9).PadRight(16)
                        _Attributes &= Parts(10).PadRight(16)
                    End If

                    If Parts.Length > 12 Then
                        _Data &= Parts(11).PadRight(16)
                        _Attributes &= Parts(12).PadRight(16)
                    End If

                    If Parts.Length > 14 Then
                        _Data &= Parts(13).PadRight(16)
                        _Attributes &= Parts(14).PadRight(16)
                    End If

                    If Parts.Length > 16 Then
                        _Data &= Parts(15).PadRight(16)
                        _Attributes &= Parts(16).PadRight(16)
                    End If

                Case Main.RadioType.BCD536HP, Main.RadioType.UBCD536PT

                    If value Is Nothing OrElse CountChar(value, ",") < 9 Then
                        Return
                    End If

                    If value = LastData Then
                        Return
                    End If

                    ' This is the same menu filter as the format above, but with its wider
                    ' 36-character fields.
                    If value.Contains("011000, -- M E N U --                      ,____________________________________,") Then
                        Return
                    End If

                    LastData = value
                    Dim Parts As String() = value.Split(","c)
                    _Attributes = Parts(0).PadRight(8)

                    If Parts.Length > 2 Then
                        ' Same pair layout as the format above, but 36 characters per line, for up
                        ' to 8 lines.
                        _Data = Parts(1).PadRight(36)
                        _Attributes &= Parts(2).PadRight(36)
                    End If

                    If Parts.Length > 4 Then
                        _Data &= Parts(3).PadRight(36)
                        _Attributes &= Parts(4).PadRight(36)
                    End If

                    If Parts.Length > 6 Then
                        _Data &= Parts(5).PadRight(36)
                        _Attributes &= Parts(6).PadRight(36)
                    End If

                    If Parts.Length > 8 Then
                        _Data &= Parts(7).PadRight(36)
                        _Attributes &= Parts(8).PadRight(36)
                    End If

                    If Parts.Length > 10 Then
                        _Data &= Parts(9).PadRight(36)
                        _Attributes &= Parts(10).PadRight(36)
                    End If

                    If Parts.Length > 12 Then
                        _Data &= Parts(11).PadRight(36)
                        _Attributes &= Parts(12).PadRight(36)
                    End If

                    If Parts.Length > 14 Then
                        _Data &= Parts(13).PadRight(36)
                        _Attributes &= Parts(14).PadRight(36)
                    End If

                    If Parts.Length > 16 Then
                        _Data &= Parts(15).PadRight(36)
                        _Attributes &= Parts(16).PadRight(36)
                    End If

                    'I could allow the whole 40 (0-39) but the screen won't display it all

                Case Main.RadioType.BCD436HP, Main.RadioType.UBCD3600XLT, Main.RadioType.UBCD436PT

                    ' This format needs at least 21 commas, and it has no menu filter.
                    If value Is Nothing OrElse CountChar(value, ",") < 21 Then
                        Return
                    End If

                    If value = LastData Then
                        Return
                    End If

                    LastData = value
                    Dim Parts As String() = value.Split(","c)
                    ' The leading attribute field is padded to 20, and each text and attribute
                    ' line to 24. Up to 20 pairs (fields 1 to 40) are read.
                    _Attributes = Parts(0).PadRight(20)

                    If Parts.Length > 2 Then
                        _Data = Parts(1).PadRight(24)
                        _Attributes &= Parts(2).PadRight(24)
                    End If

                    If Parts.Length > 4 Then
                        _Data &= Parts(3).PadRight(24)
                        _Attributes &= Parts(4).PadRight(24)
                    End If

                    If Parts.Length > 6 Then
                        _Data &= Parts(5).PadRight(24)
                        _Attributes &= Parts(6).PadRight(24)
                    End If

                    If Parts.Length > 8 Then
                        _Data &= Parts(7).PadRight(24)
                        _Attributes &= Parts(8).PadRight(24)
                    End If

                    If Parts.Length > 10 Then
                        _Data &= Parts(9).PadRight(24)
                        _Attributes &= Parts(10).PadRight(24)
                    End If

                    If Parts.Length > 12 Then
                        _Data &= Parts(11).PadRight(24)
                        _Attributes &= Parts(12).PadRight(24)
                    End If

                    If Parts.Length > 14 Then
                        _Data &= Parts(13).PadRight(24)
                        _Attributes &= Parts(14).PadRight(24)
                    End If

                    If Parts.Length > 16 Then
                        _Data &= Parts(15).PadRight(24)
                        _Attributes &= Parts(16).PadRight(24)
                    End If

                    If Parts.Length > 18 Then
                        _Data &= Parts(17).PadRight(24)
                        _Attributes &= Parts(18).PadRight(24)
                    End If

                    If Parts.Length > 20 Then
                        _Data &= Parts(19).PadRight(24)
                        _Attributes &= Parts(20).PadRight(24)
                    End If

                    If Parts.Length > 22 Then
                        _Data &= Parts(21).PadRight(24)
                        _Attributes &= Parts(22).PadRight(24)
                    End If

                    If Parts.Length > 24 Then
                        _Data &= Parts(23).PadRight(24)
                        _Attributes &= Parts(24).PadRight(24)
                    End If

                    If Parts.Length > 26 Then
                        _Data &= Parts(25).PadRight(24)
                        _Attributes &= Parts(26).PadRight(24)
                    End If

                    If Parts.Length > 28 Then
                        _Data &= Parts(27).PadRight(24)
                        _Attributes &= Parts(28).PadRight(24)
                    End If

                    If Parts.Length > 30 Then
                        _Data &= Parts(29).PadRight(24)
                        _Attributes &= Parts(30).PadRight(24)
                    End If

                    If Parts.Length > 32 Then
                        _Data &= Parts(31).PadRight(24)
                        _Attributes &= Parts(32).PadRight(24)
                    End If

                    If Parts.Length > 34 Then
                        _Data &= Parts(33).PadRight(24)
                        _Attributes &= Parts(34).PadRight(24)
                    End If

                    If Parts.Length > 36 Then
                        _Data &= Parts(35).PadRight(24)
                        _Attributes &= Parts(36).PadRight(24)
                    End If

                    If Parts.Length > 38 Then
                        _Data &= Parts(37).PadRight(24)
                        _Attributes &= Parts(38).PadRight(24)
                    End If

                    If Parts.Length > 40 Then
                        _Data &= Parts(39).PadRight(24)
                        _Attributes &= Parts(40).PadRight(24)
                    End If

                Case Main.RadioType.SDS100, Main.RadioType.SDS150, Main.RadioType.SDS200, Main.RadioType.SDS100E, Main.RadioType.SDS200E, Main.RadioType.USDS100

                    ' SDS screens keep their fields separate in _Data1 rather than packing them
                    ' into fixed-width strings.
                    If value Is Nothing OrElse CountChar(value, ",") < 10 Then
                        Return
                    End If

                    If value = LastData Then
                        Return
                    End If

                    LastData = value
                    ' The whole field array is replaced each time, so later drawing reads only the
                    ' latest screen.
                    _Data1 = value.Split(","c)

                    'For Scanners That Support More Than 1 Info Color Layout This Tells The Color Layout ID Which We Need For Special Info Coloring
                    _SDSDisplayColorLayoutId = "ColorLayoutId=0"

                    ' Field 0 identifies the screen layout. Together with
                    ' Main.ScannerData1.InfoMode it picks the color layout id. Unknown or all-zero
                    ' layouts keep id 0 from the line above.
                    Select Case _Data1(0)
                        Case "00110110110000"   'TGID/Frequency Screen
                            ' Outside a menu the scan mode chooses the layout. Inside a menu, the
                            ' screen text decides instead, because InfoMode then only says "Menu".
                            If Not Main.ScannerData1.InfoMode.Contains("Menu") Then
                                If Main.ScannerData1.InfoMode.Contains("Trunk") Then
                                    _SDSDisplayColorLayoutId = "ColorLayoutId=6"
                                ElseIf Main.ScannerData1.InfoMode.Contains("Scan") Then
                                    _SDSDisplayColorLayoutId = "ColorLayoutId=1"
                                End If
                            Else
                                ' Contains is an ordinal .NET call and so it is case-sensitive,
                                ' unlike the "=" tests under Option Compare Text.
                                If value.Contains("TGID") Then
                                    _SDSDisplayColorLayoutId = "ColorLayoutId=6"
                                ElseIf value.Contains("Frequency") Then
                                    _SDSDisplayColorLayoutId = "ColorLayoutId=1"
                                End If
                            End If
                        Case "00001010100000000" 'TGID/Frequency Screen
                            If Not Main.ScannerData1.InfoMode.Contains("Menu") Then
                                If Main.ScannerData1.InfoMode.Contains("Trunk") Then
                                    _SDSDisplayColorLayoutId = "ColorLayoutId=7"
                                ElseIf Main.ScannerData1.InfoMode.Contains("Scan") Then
                                    _SDSDisplayColorLayoutId = "ColorLayoutId=2"
                                ElseIf Main.ScannerData1.InfoMode.Contains("Close Call") Then
                                    _SDSDisplayColorLayoutId = "ColorLayoutId=3"
                                End If
                            Else
                                ' For example, in a menu with field 19 "TGID Format", the id
                                ' becomes 7. A screen with 19 or fewer fields keeps id 0.
                                If _Data1.Length > DMBLOCKSPACE780 AndAlso _Data1(DMBLOCKSPACE780).Contains("TGID") Then
                                    _SDSDisplayColorLayoutId = "ColorLayoutId=7"
                                ElseIf _Data1.Length > DMBLOCKSPACE780 AndAlso _Data1(DMBLOCKSPACE780).Contains("Frequency") Then
                                    _SDSDisplayColorLayoutId = "ColorLayoutId=2"
                                End If
                            End If
                        Case "00001110000000000" 'System Or SysNet Screen
                            If Not Main.ScannerData1.InfoMode.Contains("Menu") Then
                                If Main.ScannerData1.InfoMode.Contains("Search") OrElse Main.ScannerData1.InfoMode.Contains("Close Call") Then
                                    _SDSDisplayColorLayoutId = "ColorLayoutId=3"
                                ElseIf Main.ScannerData1.InfoMode.Contains("WX") Then
                                    _SDSDisplayColorLayoutId = "ColorLayoutId=4"
                                ElseIf Main.ScannerData1.InfoMode.Contains("Tone-Out") Then
                                    _SDSDisplayColorLayoutId = "ColorLayoutId=5"
                                End If
                            Else
                                If value.Contains("Sys/Net ID") Then
                                    _SDSDisplayColorLayoutId = "ColorLayoutId=3"
                                Else
                                    '' Should Exclude WX But Weather Now Only Gets Here By Seek Or Search Here... If We Go Into WX From The Menu Then To Maybe Exit We Get The Normal Error Where Exiting Data Shows Up
                                    _SDSDisplayColorLayoutId = "ColorLayoutId=4"
                                End If
                            End If
                        ' Any InfoMode containing "analyze" selects layout 8. Otherwise the id
                        ' stays 0.
                        Case "0001111000000000"
                            'System Analyzing Now Uses General System Layout. The one with grey labels on the left. 
                            If Main.ScannerData1.InfoMode.Contains("analyze_system_status") OrElse Main.ScannerData1.InfoMode.Contains("analyze") Then
                                _SDSDisplayColorLayoutId = "ColorLayoutId=8"
                            End If
                        Case "00000000000000000000"
                    End Select

            End Select

            ' This is reached by every path that did not return early, including radio types that
            ' match no case, so the control repaints.
            Invalidate()

        End Set

    End Property

#Region "Check for Change in Scanner Class & Check Scanner Fonts For Specialized Screens"

    ''' <summary>
    ''' Sets the font sizes, measured pixel heights and fonts for the current radio type. It also
    ''' checks that the chosen font can be built, falling back when it cannot.
    ''' </summary>
    Private Sub OneTimeFontChangeOrScannerTypeChange()

        Static LastRadioType As String
        Static LastFont As String

        'We are going to perform one time checks that certain fonts are available if we don't have the OK originally.. We enter this sub regardless whether an OK or NOT OK font is selected if none is selected we enter the _Font1 then holds the default font... When the user changes the font or the scanner we enter this sub and test both then exit
        'If we don't have a low resolution version of a scanner each resolution is basically a different scanner

        If LastRadioType = Main._RadioType.ToString AndAlso LastFont = _Font1 Then 'Ensure that we don't do this every time a data portion changes and we change a lot
            Return
        End If

        ' The work runs again only when the radio type or the font name changes. Under Option
        ' Compare Text, a font name that differs only in case does not count as a change.
        LastRadioType = Main._RadioType.ToString
        LastFont = _Font1

        ' Each family sets its own point sizes before the font test, because the test builds the
        ' fonts and measures their heights at these sizes.
        Select Case Main._RadioType
            Case Main.RadioType.BC250D, Main.RadioType.BC296D, Main.RadioType.BC780XLT, Main.RadioType.BC785D, Main.RadioType.BC796D

                _LargeFontSize = 19
                _SmallFontSize = 11 'One point greater than default so we can tell that we hit this screen by changing the font

                ' This type uses its own fixed font names, tested by TestFont780, and does not
                ' build _smallfont or _largefont.
                If Main._RadioType = Main.RadioType.BC780XLT Then
                    TestFont780()
                Else
                    TestFontAllExcept780()
                End If

            Case Main.RadioType.BCT15, Main.RadioType.BCT15X, Main.RadioType.BR330T, Main.RadioType.BC346XT, Main.RadioType.BC346XTC, Main.RadioType.BCD325P2, Main.RadioType.BCD396T, Main.RadioType.BCD396XT, Main.RadioType.BCD996T, Main.RadioType.BCD996XT, Main.RadioType.BCD996P2, Main.RadioType.BCD160DN, Main.RadioType.BCD260DN, Main.RadioType.BC125AT, Main.RadioType.UBCD160DN, Main.RadioType.UBCD260DN, Main.RadioType.UBC125XLT, Main.RadioType.UBC126AT

                _LargeFontSize = 19
                _SmallFontSize = 11 'One point greater than default so we can tell that we hit this screen by changing the font
                TestFontAllExcept780()

                ' The special font is rebuilt only for these families. The first family keeps
                ' whatever was built before.
                If _specialfont IsNot Nothing Then
                    _specialfont.Dispose()
                End If

                _specialfont = New Drawing.Font("Arial", 11, Drawing.FontStyle.Bold)

            Case Main.RadioType.BCD436HP, Main.RadioType.BCD536HP, Main.RadioType.UBCD3600XLT, Main.RadioType.UBCD436PT, Main.RadioType.UBCD536PT

                _LargeFontSize = 16
                _SmallFontSize = 10 'Two points greater than default so we can tell that we hit this screen by changing the font
                TestFontAllExcept780()
                ' This must follow TestFontAllExcept780, which sets _LargeFontHeight again from
                ' the measured font each time it runs.
                _LargeFontHeight -= 2 'Take down to 15 pixels high for large

                If _specialfont IsNot Nothing Then
                    _specialfont.Dispose()
                End If

                _specialfont = New Drawing.Font("Arial", 8, Drawing.FontStyle.Bold)

            Case Main.RadioType.SDS100, Main.RadioType.SDS150, Main.RadioType.SDS100E, Main.RadioType.USDS100

                _LargeFontSize = 17
                _SmallFontSize = 10 'Two points greater than default so we can tell that we hit this screen by changing the font
                TestFontAllExcept780()
                _LargeFontHeight -= 2 'Take down to 15 pixels high for large

                If _specialfont IsNot Nothing Then
                    _specialfont.Dispose()
                End If

                _specialfont = New Drawing.Font("Arial", 8, Drawing.FontStyle.Bold)

            Case Main.RadioType.SDS200, Main.RadioType.SDS200E

                _LargeFontSize = 15
                _SmallFontSize = 10
                TestFontAllExcept780()
                _LargeFontHeight -= 2 'Take down to 13 pixels high for large

                If _specialfont IsNot Nothing Then
                    _specialfont.Dispose()
                End If

                _specialfont = New Drawing.Font("Arial", 8, Drawing.FontStyle.Bold)

        End Select

        ' Sizes are recomputed only in view type 2, after the font heights are final.
        If Main.ViewType = 2 Then
            CommonSetSizes()
        End If

    End Sub

    ''' <summary>
    ''' Fixes the three font family names used by this radio type and sets Main.EmulateFonts_A when
    ''' the wanted monospace family is not installed.
    ''' </summary>
    Private Sub TestFont780()

        Dim Test As Drawing.Font = Nothing
        Dim _FTest As New Drawing.Font("Lucida Console", 16, Drawing.FontStyle.Regular)

        ' When a family is not installed, GDI+ builds the font with a substitute family, so Name
        ' differs from the one requested.
        If Not _FTest.Name = "Lucida Console" Then
            Main.EmulateFonts_A = True
        End If

        _FTest.Dispose()

        ' A Font constructor throws when the family cannot be built in the requested style. The
        ' fallback family name is then stored for that slot.
        Try
            Test = New Drawing.Font("Arial", 7, Drawing.FontStyle.Regular)
            _FontStr780_1 = "Arial"
        Catch ex As Exception
            _FontStr780_1 = "Microsoft Sans Serif"
        End Try
        ' The previous test font is disposed before the next attempt, so only the last one is
        ' still open at the end.
        Try
            If Test IsNot Nothing Then Test.Dispose()
            Test = New Drawing.Font("Arial", 14, Drawing.FontStyle.Italic)
            _FontStr780_2 = "Arial"
        Catch ex As Exception
            _FontStr780_2 = "Microsoft Sans Serif"
        End Try
        Try
            If Test IsNot Nothing Then Test.Dispose()
            Test = New Drawing.Font("Arial", 13, FontStyle.Italic Or FontStyle.Bold)
            _FontStr780_3 = "Arial"
        Catch ex As Exception
            _FontStr780_3 = "Microsoft Sans Serif"
        End Try

        If Not Test Is Nothing Then
            Test.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' Makes sure _Font1 can be built at both sizes, measures the pixel heights, then rebuilds
    ''' _smallfont and _largefont.
    ''' </summary>
    Private Sub TestFontAllExcept780()

        Dim Test As Drawing.Font = Nothing
        Dim Test1 As Drawing.Font = Nothing

        ' If either size or style fails, _Font1 is replaced with the fallback family for
        ' everything below. LastFont then no longer matches, so the next check runs once more with
        ' the fallback.
        Try
            Test = New Drawing.Font(_Font1, _SmallFontSize, Drawing.FontStyle.Bold)
            Test1 = New Drawing.Font(_Font1, _LargeFontSize, Drawing.FontStyle.Regular)
        Catch ex As Exception
            _Font1 = "Microsoft Sans Serif"
        End Try

        If Test IsNot Nothing Then
            Test.Dispose()
        End If

        If Not Test1 Is Nothing Then
            Test1.Dispose()
        End If

        ' The same size number is given in pixels rather than points, and Height gives the line
        ' spacing in pixels for that size.
        Dim Font4CharHeight As New Drawing.Font(_Font1, _SmallFontSize, Drawing.FontStyle.Bold, GraphicsUnit.Pixel) 'Get 4 char height
        _SmallFontHeight = Font4CharHeight.Height
        Font4CharHeight.Dispose()

        'If we made it here we have an ok large and small font so make them!
        Font4CharHeight = New Drawing.Font(_Font1, _LargeFontSize, Drawing.FontStyle.Regular, GraphicsUnit.Pixel) 'Get 6 char height
        ' The same variable is reused for the large font. It is disposed only after its height has
        ' been read.
        _LargeFontHeight = Font4CharHeight.Height

        If Not _smallfont Is Nothing Then
            _smallfont.Dispose()
        End If

        ' The drawing fonts use the default point unit, so their on-screen size follows the
        ' device, unlike the pixel fonts used for measuring.
        _smallfont = New Drawing.Font(_Font1, _SmallFontSize, Drawing.FontStyle.Bold)

        If Not _largefont Is Nothing Then
            _largefont.Dispose()
        End If

        _largefont = New Drawing.Font(_Font1, _LargeFontSize, Drawing.FontStyle.Regular)

        Font4CharHeight.Dispose() 'Because we sometimes subtract 2 from the large font pixel height

    End Sub

    ''' <summary>
    ''' Font family name for screen text. Setting it reruns the font checks, which can replace the
    ''' name with the fallback family if it cannot be built.
    ''' </summary>
    Public Property SetFont As String

        Get
            Return _Font1
        End Get

        Set(value As String)

            _Font1 = value

            ' This uses the same guard as Data: with no scanner class there are no sizes to test
            ' yet.
            If Not Main.ScannerClass = 0 Then
                OneTimeFontChangeOrScannerTypeChange()
            End If

            Invalidate()

        End Set

    End Property

#End Region

    ''' <summary>
    ''' Read-only access to _WFPointerFrequency. Callers cannot set it through this property.
    ''' </summary>
    Public ReadOnly Property PointerFrequency As String

        Get
            Return _WFPointerFrequency
        End Get

    End Property

End Class
