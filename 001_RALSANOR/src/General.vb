Option Compare Text

Imports System.Drawing.Drawing2D
Imports System.Globalization
Imports System.IO
Imports System.Text

''' <summary>
''' Helpers the whole program calls as General.X, or unqualified through the project's import of
''' General. Where the same helper already stands in Common_PS_RF or ConvertDEG_DMS, the member
''' here hands on to it, so that a caller's unqualified name keeps binding to that module.
''' </summary>
Partial Public NotInheritable Class General

    Private Sub New()
    End Sub

    Private Shared ReadOnly Invariant As CultureInfo = CultureInfo.InvariantCulture

#Region "Handed on to Common_PS_RF and ConvertDEG_DMS"

    Public Shared Sub Message(owner As IWin32Window, Message As String, Optional ShowFullPath As Boolean = False)
        Common_PS_RF.Message(owner, Message, ShowFullPath)
    End Sub

    Public Shared Function IsNumericStr(Expression As String) As Boolean
        Return Common_PS_RF.IsNumericStr(Expression)
    End Function

    Public Shared Function IsNumericHexStr(Expression As String) As Boolean
        Return Common_PS_RF.IsNumericHexStr(Expression)
    End Function

    Public Shared Function CountChar(instr1 As String, Search As String) As Integer
        Return Common_PS_RF.CountChar(instr1, Search)
    End Function

    Public Shared Sub SetFormIcon(form As Form)
        Common_PS_RF.SetFormIcon(form)
    End Sub

    Public Shared Function IsDesignMode() As Boolean
        Return Common_PS_RF.IsDesignMode()
    End Function

    Public Shared Function ConvertDEGtoDMS1(DecimalDegree As String, Latitude As Boolean) As String()
        Return ConvertDEG_DMS.ConvertDEGtoDMS1(DecimalDegree, Latitude)
    End Function

#End Region

#Region "Values and text"

    ''' <summary>True for "1", "-1", "True" and "On"; anything else, Nothing and DBNull give False.</summary>
    Public Shared Function ToBool(value As Object) As Boolean
        If value Is Nothing OrElse IsDBNull(value) Then Return False
        If TypeOf value Is Boolean Then Return CBool(value)
        Select Case value.ToString.Trim
            Case "1", "-1", "True", "On"
                Return True
        End Select
        Return False
    End Function

    ''' <summary>The scanner's form of a flag: "1" for a true value (see ToBool), else "0".</summary>
    Public Shared Function ToBoolString(value As Object) As String
        Return If(ToBool(value), "1", "0")
    End Function

    ''' <summary>The fields joined with commas, as the scanner's records are stored.</summary>
    Public Shared Function ConvertArrayToString(Fields() As String) As String
        If Fields Is Nothing Then Return String.Empty
        Return String.Join(",", Fields)
    End Function

    ''' <summary>The comma-separated record with field Pos replaced by ReplaceElement.</summary>
    Public Shared Function ReplaceArray(Record As Object, Pos As Integer, ReplaceElement As String) As String
        Dim Fields() As String = CStr(Record).Split(","c)
        If Pos >= 0 AndAlso Pos < Fields.Length Then Fields(Pos) = ReplaceElement
        Return String.Join(",", Fields)
    End Function

    ''' <summary>
    ''' The Position-th word after Label in a screen read from the scanner; words are separated by
    ''' spaces, line breaks and the brackets around a setting. An empty string when Label is not
    ''' there or has fewer words after it.
    ''' </summary>
    Public Shared Function GetRadioData(Data As String, Label As String, Position As Integer) As String
        If String.IsNullOrEmpty(Data) OrElse String.IsNullOrEmpty(Label) Then Return String.Empty
        Dim Start As Integer = Data.IndexOf(Label, StringComparison.OrdinalIgnoreCase)
        If Start < 0 Then Return String.Empty
        Dim Words() As String = Data.Substring(Start + Label.Length).Split(New Char() {" "c, ControlChars.Cr, ControlChars.Lf, "["c, "]"c}, StringSplitOptions.RemoveEmptyEntries)
        If Position < 1 OrElse Position > Words.Length Then Return String.Empty
        Return Words(Position - 1)
    End Function

    ''' <summary>The text with the characters that break a record (commas, quotes, tabs, line breaks) taken out and runs of spaces made one.</summary>
    Public Shared Function FilterText(Text As String) As String
        If Text Is Nothing Then Return String.Empty
        Dim sb As New StringBuilder(Text.Length)
        For Each c As Char In Text
            Select Case c
                Case ","c, """"c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf
                    sb.Append(" "c)
                Case Else
                    If AscW(c) >= 32 AndAlso AscW(c) < 127 Then sb.Append(c)
            End Select
        Next
        Dim Result As String = sb.ToString
        Do While Result.Contains("  ")
            Result = Result.Replace("  ", " ")
        Loop
        Return Result.Trim
    End Function

    ''' <summary>A node tag of the class-C tree with each text field filtered as FilterText does, keeping the tab separators and the lines.</summary>
    Public Shared Function FilterNodeTags_C(Tag As String) As String
        If Tag Is Nothing Then Return String.Empty
        Return String.Join(vbCrLf, Tag.Split({vbCrLf}, StringSplitOptions.None).Select(Function(Line) String.Join(ControlChars.Tab, Line.Split(ControlChars.Tab).Select(AddressOf FilterText))))
    End Function

    ''' <summary>Text shortened to the text-tag length the scanner takes (Main.MaxTextLength, 16 when unset).</summary>
    Public Shared Function LimitTextTagsLength(Text As String) As String
        If Text Is Nothing Then Return String.Empty
        Dim MaxLength As Integer = If(Main.MaxTextLength > 0, Main.MaxTextLength, 16)
        If Text.Length > MaxLength Then Return Text.Substring(0, MaxLength)
        Return Text
    End Function

    ''' <summary>Decimal text with trailing zeros after Separator dropped, e.g. "851.012500" gives "851.0125" and "460.000" gives "460".</summary>
    Public Shared Function RemoveAfterChar(Separator As Char, Text As String) As String
        If Text Is Nothing Then Return String.Empty
        If Text.IndexOf(Separator) < 0 Then Return Text
        Return Text.TrimEnd("0"c).TrimEnd(Separator)
    End Function

    Public Shared Function RemoveCharExceptNumbersPeriod(Text As String) As String
        If Text Is Nothing Then Return String.Empty
        Return New String(Text.Where(Function(c) Char.IsDigit(c) OrElse c = "."c).ToArray)
    End Function

    Public Shared Function RemoveFileNamesNonLegalCharactersOnly(Name As String) As String
        If Name Is Nothing Then Return String.Empty
        For Each c As Char In Path.GetInvalidFileNameChars.Concat({"\"c, "/"c, ":"c, "*"c, "?"c, """"c, "<"c, ">"c, "|"c})
            Name = Name.Replace(c, "-"c)
        Next
        Return Name
    End Function

    ''' <summary>A folder path with the characters no folder name may hold replaced; drive colons and separators stay.</summary>
    Public Shared Function RemoveFolderNonLegalCharactersOnly(Folder As String) As String
        If Folder Is Nothing Then Return String.Empty
        Dim sb As New StringBuilder(Folder.Length)
        For i As Integer = 0 To Folder.Length - 1
            Dim c As Char = Folder(i)
            If c = ":"c AndAlso i = 1 Then
                sb.Append(c)
            ElseIf "*?""<>|:".IndexOf(c) >= 0 OrElse AscW(c) < 32 Then
                sb.Append("-"c)
            Else
                sb.Append(c)
            End If
        Next
        Return sb.ToString
    End Function

    ''' <summary>True for text of digits with at most one period, e.g. "154.43"; empty text is False.</summary>
    Public Shared Function IsNumberorPeriodStr(Text As String) As Boolean
        If String.IsNullOrEmpty(Text) Then Return False
        Return Text.All(Function(c) Char.IsDigit(c) OrElse c = "."c) AndAlso Text.Count(Function(c) c = "."c) <= 1 AndAlso Text <> "."
    End Function

    ''' <summary>The number at the start of Text, e.g. "12 dB" gives 12; 0 when there is none.</summary>
    Public Shared Function ConvertStrToNumber(Text As String) As Integer
        If Text Is Nothing Then Return 0
        Return CInt(Math.Round(Val(Text.Trim)))
    End Function

    Public Shared Function MyIsDate(Text As Object) As Boolean
        If Text Is Nothing OrElse IsDBNull(Text) Then Return False
        Dim Value As Date
        Return Date.TryParse(CStr(Text), CultureInfo.CurrentCulture, DateTimeStyles.None, Value) OrElse
               Date.TryParse(CStr(Text), Invariant, DateTimeStyles.None, Value)
    End Function

    ''' <summary>
    ''' A date read from the program's lists, which are written month first (Main.MonthDayYearFormat);
    ''' text that does not fit that form is read as the culture reads it.
    ''' </summary>
    Public Shared Function ConvertMonthDayOrder(Text As Object) As Date
        Dim s As String = CStr(Text).Trim
        Dim Value As Date
        Dim Formats() As String = {Main.MonthDayYearFormat & " " & Common_PS_RF.GetTimeFormat(), Main.MonthDayYearFormat, "MM/dd/yyyy HH:mm:ss", "MM/dd/yyyy h:mm:ss tt", "MM/dd/yyyy"}
        If Date.TryParseExact(s, Formats.Where(Function(f) Not String.IsNullOrWhiteSpace(f)).ToArray, Invariant, DateTimeStyles.AllowWhiteSpaces, Value) Then Return Value
        If Date.TryParse(s, Value) Then Return Value
        Return Date.MinValue
    End Function

    ''' <summary>Seconds in a duration such as "1:02:03", "02:03" or "45".</summary>
    Public Shared Function GetSecondsFromDuration(Duration As Object) As Integer
        If Duration Is Nothing Then Return 0
        Dim Seconds As Integer
        For Each Part As String In CStr(Duration).Trim.Split(":"c)
            Seconds = Seconds * 60 + CInt(Val(Part))
        Next
        Return Seconds
    End Function

    ''' <summary>True for a duration of numbers separated by colons, as GetSecondsFromDuration reads.</summary>
    Public Shared Function ValidateDuration(Duration As Object) As Boolean
        If Duration Is Nothing Then Return False
        Dim Parts() As String = CStr(Duration).Trim.Split(":"c)
        Return Parts.Length <= 3 AndAlso Parts.All(Function(p) p.Length > 0 AndAlso p.All(AddressOf Char.IsDigit))
    End Function

    ''' <summary>
    ''' Format with its % placeholders filled from Time and the scanner's latest data; the longer
    ''' placeholders are replaced before the shorter ones they begin with.
    ''' </summary>
    Public Shared Function GetFormatters(Format As String, Time As Date) As String
        If String.IsNullOrEmpty(Format) Then Return String.Empty
        Dim Data As ScannerData = If(Main.ScannerData1, New ScannerData)
        Dim Pairs As New List(Of KeyValuePair(Of String, String)) From {
            New KeyValuePair(Of String, String)("%ST", Main._RadioType.ToString),
            New KeyValuePair(Of String, String)("%DT", Common_PS_RF.GetCurrentDateTime(1, Time)),
            New KeyValuePair(Of String, String)("%DD", Time.ToString("dd", Invariant)),
            New KeyValuePair(Of String, String)("%D", Time.ToString(If(String.IsNullOrEmpty(Main.MonthDayYearFormat), "MM-dd-yyyy", Main.MonthDayYearFormat), Invariant)),
            New KeyValuePair(Of String, String)("%TT", Common_PS_RF.GetCurrentTime(Time)),
            New KeyValuePair(Of String, String)("%TG", Data.TalkGroup),
            New KeyValuePair(Of String, String)("%U1", Data.UID1),
            New KeyValuePair(Of String, String)("%U2", Data.UID2),
            New KeyValuePair(Of String, String)("%U3", Data.UID3),
            New KeyValuePair(Of String, String)("%T", Data.Tone),
            New KeyValuePair(Of String, String)("%H", Time.ToString("HH", Invariant)),
            New KeyValuePair(Of String, String)("%MD", Data.Modulation),
            New KeyValuePair(Of String, String)("%MM", Time.ToString("MMMM", CultureInfo.CurrentCulture)),
            New KeyValuePair(Of String, String)("%M", Time.ToString("MM", Invariant)),
            New KeyValuePair(Of String, String)("%YY", Time.ToString("yyyy", Invariant)),
            New KeyValuePair(Of String, String)("%Y", Time.ToString("yy", Invariant)),
            New KeyValuePair(Of String, String)("%FT", If(Data.TalkGroup <> String.Empty, Data.TalkGroup, Data.Frequency)),
            New KeyValuePair(Of String, String)("%F", Data.Frequency),
            New KeyValuePair(Of String, String)("%L1", Data.ChannelName),
            New KeyValuePair(Of String, String)("%L2", Data.SystemName),
            New KeyValuePair(Of String, String)("%L3", Data.GroupName),
            New KeyValuePair(Of String, String)("%S", Data.SystemName),
            New KeyValuePair(Of String, String)("%G", Data.GroupName),
            New KeyValuePair(Of String, String)("%C", Data.ChannelName),
            New KeyValuePair(Of String, String)("%R", Data.Rssi1)}
        Dim Result As String = Format
        For Each Pair In Pairs
            Result = Result.Replace(Pair.Key, If(Pair.Value, String.Empty))
        Next
        Return Result
    End Function

    ''' <summary>
    ''' The system's text tag of what the scanner receives now, as the log grids' "Favorite / System
    ''' / Site" columns show it: the favorites list, the system and the site that are known, e.g.
    ''' "County Public Safety" or "Full Database / Metro Trunk / Site 1".
    ''' </summary>
    Public Shared Function GetTextTag() As String
        Dim Data As ScannerData = Main.ScannerData1
        If Data Is Nothing Then Return String.Empty
        Return String.Join(" / ", {Data.FavoriteName, Data.SystemName, Data.SiteName}.Select(Function(t) t.Trim).Where(Function(t) t <> String.Empty))
    End Function

    ''' <summary>
    ''' A message of the SOIP server, framed as the messages it reads: "STARTDAT", the length of the
    ''' whole frame in five digits, the text and "ENDDAT", e.g. "STARTDAT 00026 PS04 ENDDAT".
    ''' </summary>
    Public Shared Function BuildDataString(Data As String) As String
        Return "STARTDAT " & (Data.Length + 22).ToString.PadLeft(5, "0"c) & " " & Data & " ENDDAT"
    End Function

    ''' <summary>True for a number with a period that lies in the scanners' range (see ValidateFrequency), e.g. "154.43".</summary>
    Public Shared Function IsFrequency(Text As String) As Boolean
        Return Text IsNot Nothing AndAlso Text.Contains(".") AndAlso IsNumberorPeriodStr(Text) AndAlso ValidateFrequency(Text)
    End Function

    ''' <summary>A frequency in MHz as the class-2 records keep it: eight digits in 100 Hz, e.g. "154.43" gives "01544300".</summary>
    Public Shared Function FormatFreq5(Freq As String) As String
        Dim Value As Double
        If Not ParseNumber(Freq, Value) Then Return "00000000"
        Return Math.Round(Value * 10000).ToString("00000000", Invariant)
    End Function

    ''' <summary>A P25 band plan base frequency in MHz as a number, for the 5 Hz units of the ABP record.</summary>
    Public Shared Function FormatFreq6(Freq As String) As Double
        Dim Value As Double
        If Not ParseNumber(Freq, Value) Then Return 0
        Return Value
    End Function

    ''' <summary>A P25 band plan spacing in kHz as a number, for the 125 Hz units of the ABP record.</summary>
    Public Shared Function FormatFreq7(Space As String) As Double
        Dim Value As Double
        If Not ParseNumber(If(Space, String.Empty).Replace("K", String.Empty).Replace("k", String.Empty), Value) Then Return 0
        Return Value
    End Function

    ''' <summary>A Motorola band plan step in kHz as the MCP record keeps it, in 10 Hz: "25" gives "2500", "6.25" gives "625".</summary>
    Public Shared Function FormatFreq8(Space As String) As String
        Dim Value As Double
        If Not ParseNumber(If(Space, String.Empty).Replace("K", String.Empty).Replace("k", String.Empty), Value) Then Return "0"
        Return Math.Round(Value * 100).ToString(Invariant)
    End Function

    ''' <summary>True for text of digits and dashes only.</summary>
    Public Shared Function IsNumericDashStr(Text As String) As Boolean
        Return Not String.IsNullOrEmpty(Text) AndAlso Text.All(Function(c) Char.IsDigit(c) OrElse c = "-"c)
    End Function

    ''' <summary>True for text of hex digits, dashes and the letter i (talk groups in hex, AFS or unit-ID form).</summary>
    Public Shared Function IsNumericHexStrDashi(Text As String) As Boolean
        Return Not String.IsNullOrEmpty(Text) AndAlso Text.All(Function(c) Uri.IsHexDigit(c) OrElse c = "-"c OrElse c = "i"c OrElse c = "I"c)
    End Function

    ''' <summary>True for text of hex digits and periods only.</summary>
    Public Shared Function IsNumericHexPeriodStr(Text As String) As Boolean
        Return Not String.IsNullOrEmpty(Text) AndAlso Text.All(Function(c) Uri.IsHexDigit(c) OrElse c = "."c)
    End Function

    ''' <summary>How many times Character stands at the start of Text before any other character.</summary>
    Public Shared Function CountCharsUpToFirstNonWhiteSpace(Text As String, Character As String) As Integer
        Dim Count As Integer
        Do While Count < Text.Length AndAlso Text.Substring(Count, 1) = Character
            Count += 1
        Loop
        Return Count
    End Function

    ''' <summary>The unit ID of the transmission being recorded, from the recorder's UID Column option.</summary>
    Public Shared Function GetRecordUID() As String
        Return GetUID(Main.RecordUIDColumn)
    End Function

    ''' <summary>The unit ID a UID Column option chooses: 0 before the look-up (UID1), 1 after it (UID2), 2 the unit number (UID3).</summary>
    Public Shared Function GetUID(Column As Integer) As String
        Dim Data As ScannerData = Main.ScannerData1
        If Data Is Nothing Then Return String.Empty
        Return {Data.UID1, Data.UID2, Data.UID3}(Math.Max(0, Math.Min(2, Column))).Trim
    End Function

    ''' <summary>A frequency with the DMR slot that follows it dropped: the leading digits and period, e.g. "451.1250 S1" gives "451.1250".</summary>
    Public Shared Function RemoveSlot(Freq As String) As String
        If Freq Is Nothing Then Return String.Empty
        Dim s As String = Freq.Trim
        Dim Length As Integer
        Do While Length < s.Length AndAlso (Char.IsDigit(s(Length)) OrElse s(Length) = "."c)
            Length += 1
        Loop
        Return s.Substring(0, Length)
    End Function

    ''' <summary>A copy of a list of string pairs into Target (a new list), so that editing the copy leaves Source as it is.</summary>
    Public Shared Sub CopyList_String2Elements(Source As List(Of String()), ByRef Target As List(Of String()))
        Target = New List(Of String())
        If Source Is Nothing Then Exit Sub
        For Each Pair As String() In Source
            Target.Add(If(Pair Is Nothing, Nothing, CType(Pair.Clone, String())))
        Next
    End Sub

    ''' <summary>The text with every character outside printable ASCII (32 to 126) left out.</summary>
    Public Shared Function CleanASCII_1(Text As String) As String
        If Text Is Nothing Then Return String.Empty
        Return New String(Text.Where(Function(c) AscW(c) >= 32 AndAlso AscW(c) <= 126).ToArray)
    End Function

    ''' <summary>An LTR talk group as the scanners keep it: six digits, area, home (2) and user (3), e.g. "1-02-123" gives "102123".</summary>
    Public Shared Function FormatTGID_LTR(TalkGroup As String) As String
        Dim Digits As String = New String(If(TalkGroup, String.Empty).Where(AddressOf Char.IsDigit).ToArray)
        If Digits = String.Empty Then Return If(TalkGroup, String.Empty)
        Dim Parts() As String = If(TalkGroup, String.Empty).Split("-"c)
        If Parts.Length = 3 AndAlso Parts.All(Function(p) p.Length > 0 AndAlso p.All(AddressOf Char.IsDigit)) Then
            Return Parts(0).Substring(Parts(0).Length - 1) & CInt(Parts(1)).ToString("00") & CInt(Parts(2)).ToString("000")
        End If
        Return Digits.PadLeft(6, "0"c)
    End Function

    ''' <summary>A frequency the user typed, as the class-3/4 editor shows it (see FormatFreq1_C).</summary>
    Public Shared Function FormatFreq3_C(Freq As String) As String
        Return FormatFreq1_C(Freq)
    End Function

    ''' <summary>A frequency in MHz as the class-3/4 files keep it: whole Hz, e.g. "154.43" gives "154430000".</summary>
    Public Shared Function FormatFreq2_C(Freq As String) As String
        Dim Value As Double
        If Not ParseNumber(Freq, Value) Then Return If(Freq, String.Empty)
        If Value < 10000 Then Value *= 1000000
        Return Math.Round(Value).ToString("0", Invariant)
    End Function

    ''' <summary>A tone-out frequency in Hz with one decimal.</summary>
    Public Shared Function FormatToneOutFreq1(Freq As String) As String
        Dim Value As Double
        If Not ParseNumber(Freq, Value) Then Return If(Freq, String.Empty).Trim
        Return Value.ToString("0.0", Invariant)
    End Function

    ''' <summary>A location range (miles) with one decimal; "0.0" for text that is no number.</summary>
    Public Shared Function FormatLocationRange(Range As String) As String
        Dim Value As Double
        If Not ParseNumber(Range, Value) OrElse Value < 0 Then Return "0.0"
        Return Value.ToString("0.0", Invariant)
    End Function

    ''' <summary>A class-1 tone from a file or the clipboard, as the channel grid keeps it (see ImportValidationToneConversion_A).</summary>
    Public Shared Function ImportValidationTone_A(Tone As String) As String
        Return ImportValidationToneConversion_A(Tone)
    End Function

#End Region

#Region "Lists"

    ''' <summary>The second entry of the first pair whose first entry is Key.</summary>
    Public Shared Function FindValueByKeyInList(List As List(Of String()), Key As String) As String
        If List Is Nothing OrElse Key Is Nothing Then Return String.Empty
        Dim Pair As String() = List.Find(Function(p) p IsNot Nothing AndAlso p.Length > 1 AndAlso String.Equals(p(0), Key.Trim, StringComparison.OrdinalIgnoreCase))
        Return If(Pair Is Nothing, String.Empty, Pair(1))
    End Function

    ''' <summary>The first entry of the first pair whose second entry is Value.</summary>
    Public Shared Function FindValueByValueInList(List As List(Of String()), Value As String) As String
        If List Is Nothing OrElse Value Is Nothing Then Return String.Empty
        Dim Pair As String() = List.Find(Function(p) p IsNot Nothing AndAlso p.Length > 1 AndAlso String.Equals(p(1), Value.Trim, StringComparison.OrdinalIgnoreCase))
        Return If(Pair Is Nothing, String.Empty, Pair(0))
    End Function

    ''' <summary>The service types of the scanners' databases: code and name.</summary>
    Public Shared Function ServiceCodes() As List(Of String())
        Dim Names As String() = {"1", "Multi-Dispatch", "2", "Law Dispatch", "3", "Fire Dispatch", "4", "EMS Dispatch",
            "6", "Multi-Tac", "7", "Law Tac", "8", "Fire-Tac", "9", "EMS-Tac", "11", "Interop", "12", "Hospital",
            "13", "Ham", "14", "Public Works", "15", "Aircraft", "16", "Federal", "17", "Business", "20", "Railroad",
            "21", "Other", "22", "Multi-Talk", "23", "Law Talk", "24", "Fire-Talk", "25", "EMS-Talk",
            "26", "Transportation", "29", "Emergency Ops", "30", "Military", "31", "Media", "32", "Schools",
            "33", "Security", "34", "Utilities", "37", "Corrections", "208", "Custom 1", "209", "Custom 2",
            "210", "Custom 3", "211", "Custom 4", "212", "Custom 5", "213", "Custom 6", "214", "Custom 7",
            "215", "Custom 8", "216", "Racing Officials", "217", "Racing Teams"}
        Dim List As New List(Of String())
        For i As Integer = 0 To Names.Length - 1 Step 2
            List.Add(New String() {Names(i), Names(i + 1)})
        Next
        Return List
    End Function

#End Region

#Region "Frequencies and tones"

    Private Shared Function ParseNumber(Text As Object, ByRef Value As Double) As Boolean
        If Text Is Nothing OrElse IsDBNull(Text) Then Return False
        Dim s As String = CStr(Text).Trim
        If s = String.Empty Then Return False
        Return Double.TryParse(s, NumberStyles.Float, Invariant, Value)
    End Function

    ''' <summary>
    ''' A frequency in MHz with four decimals. A value without a period is taken in the 100 Hz
    ''' steps the scanners' records hold, so "01544300" gives "154.4300".
    ''' </summary>
    Public Shared Function FormatFreq(Freq As Object) As String
        Dim Value As Double
        If Not ParseNumber(Freq, Value) Then Return If(Freq Is Nothing OrElse IsDBNull(Freq), String.Empty, CStr(Freq).Trim)
        If Not CStr(Freq).Contains(".") Then Value /= 10000
        Return Value.ToString("0.0000", Invariant)
    End Function

    ''' <summary>A frequency as the class-1 grids show it: MHz with four decimals; a whole number over 10,000 is taken in Hz.</summary>
    Public Shared Function FormatFreq1(Freq As Object) As String
        Dim Value As Double
        If Not ParseNumber(Freq, Value) Then Return If(Freq Is Nothing OrElse IsDBNull(Freq), String.Empty, CStr(Freq).Trim)
        If Value >= 10000 Then Value /= 1000000
        Return Value.ToString("0.0000", Invariant)
    End Function

    ''' <summary>A frequency as the class-C editor shows it: MHz with five decimals (Hz above 10,000 are converted).</summary>
    Public Shared Function FormatFreq1_C(Freq As Object) As String
        Dim Value As Double
        If Not ParseNumber(Freq, Value) Then Return If(Freq Is Nothing OrElse IsDBNull(Freq), String.Empty, CStr(Freq).Trim)
        If Value >= 10000 Then Value /= 1000000
        Return Value.ToString("0.00000", Invariant)
    End Function

    ''' <summary>A frequency the user typed, as the class-3/4 scanners take it: MHz with four decimals.</summary>
    Public Shared Function FormatFreq3(Freq As String) As String
        Return FormatFreq1(Freq)
    End Function

    ''' <summary>A frequency the user typed or pasted, as the class-5 grids show it: MHz with four decimals.</summary>
    Public Shared Function FormatFreq4(Freq As String) As String
        Return FormatFreq1(Freq)
    End Function

    ''' <summary>A class-1 stored frequency in display form (see FormatFreq1).</summary>
    Public Shared Function FormatFreq_A(Freq As Object) As String
        Return FormatFreq1(Freq)
    End Function

    ''' <summary>A trunk base frequency of a class-1 bank: MHz with four decimals, as keyed into the scanner.</summary>
    Public Shared Function FormatBaseFreqA(Freq As Object) As String
        Return FormatFreq1(Freq)
    End Function

    ''' <summary>A trunk channel spacing in kHz with three decimals, e.g. "12.5" gives "12.500".</summary>
    Public Shared Function FormatSpaceFreqA(Space As Object) As String
        Dim Value As Double
        If Not ParseNumber(Space, Value) Then Return If(Space Is Nothing, String.Empty, CStr(Space).Trim)
        Return Value.ToString("0.000", Invariant)
    End Function

    ''' <summary>A tone-out frequency in Hz with two decimals.</summary>
    Public Shared Function FormatToneOutFreq2(Freq As String) As String
        Dim Value As Double
        If Not ParseNumber(Freq, Value) Then Return If(Freq, String.Empty).Trim
        Return Value.ToString("0.00", Invariant)
    End Function

    Public Const LowestFrequency As Double = 25
    Public Const HighestFrequency As Double = 1300

    ''' <summary>True when Freq (MHz) lies in the range the scanners receive, LowestFrequency to HighestFrequency; any number while Bypass Frequency Out Of Range Check is ticked.</summary>
    Public Shared Function ValidateFrequency(Freq As Object) As Boolean
        Dim Value As Double
        If Not ParseNumber(Freq, Value) Then Return False
        Return Main.BypassFrequencyCheck OrElse (Value >= LowestFrequency AndAlso Value <= HighestFrequency)
    End Function

    ''' <summary>The message that names the valid frequency range.</summary>
    Public Shared Function MessageFrequencyRange() As String
        Return "Frequency out of range" & vbCr & vbCr & "Valid range: " & LowestFrequency.ToString("0.0000", Invariant) & " - " & HighestFrequency.ToString("0.0000", Invariant) & " MHz"
    End Function

    Private Shared ReadOnly CTCSSTones As String() = {"67.0", "69.3", "71.9", "74.4", "77.0", "79.7", "82.5", "85.4", "88.5", "91.5",
        "94.8", "97.4", "100.0", "103.5", "107.2", "110.9", "114.8", "118.8", "123.0", "127.3", "131.8", "136.5", "141.3",
        "146.2", "151.4", "156.7", "159.8", "162.2", "165.5", "167.9", "171.3", "173.8", "177.3", "179.9", "183.5", "186.2",
        "189.9", "192.8", "196.6", "199.5", "203.5", "206.5", "210.7", "218.1", "225.7", "229.1", "233.6", "241.8", "250.3", "254.1"}

    Private Shared ReadOnly DCSCodes As String() = {"023", "025", "026", "031", "032", "036", "043", "047", "051", "053", "054",
        "065", "071", "072", "073", "074", "114", "115", "116", "122", "125", "131", "132", "134", "143", "145", "152", "155",
        "156", "162", "165", "172", "174", "205", "212", "223", "225", "226", "243", "244", "245", "246", "251", "252", "255",
        "261", "263", "265", "266", "271", "274", "306", "311", "315", "325", "331", "332", "343", "346", "351", "356", "364",
        "365", "371", "411", "412", "413", "423", "431", "432", "445", "446", "452", "454", "455", "462", "464", "465", "466",
        "503", "506", "516", "523", "526", "532", "546", "565", "606", "612", "624", "627", "631", "632", "654", "662", "664",
        "703", "712", "723", "731", "732", "734", "743", "754"}

    ''' <summary>The CTCSS tones of the class-1 tone list, as the scanner shows them without "Hz".</summary>
    Public Shared Function AddToneDataCTCSS_A() As Object()
        Return CTCSSTones.Cast(Of Object).ToArray
    End Function

    ''' <summary>The DCS codes of the class-1 tone list.</summary>
    Public Shared Function AddToneDataDCS_A() As Object()
        Return DCSCodes.Cast(Of Object).ToArray
    End Function

    ''' <summary>The whole class-1 tone list: OFF, the CTCSS tones and the DCS codes.</summary>
    Public Shared Function AddToneDataAll_A() As Object()
        Return New Object() {"OFF"}.Concat(AddToneDataCTCSS_A).Concat(AddToneDataDCS_A).ToArray
    End Function

    ''' <summary>A class-1 tone read from the scanner's screen: a CTCSS tone, a DCS code, or "OFF".</summary>
    Public Shared Function ImportValidationToneConversion_A(Tone As String) As String
        Dim s As String = If(Tone, String.Empty).Trim.Replace("Hz", String.Empty)
        If CTCSSTones.Contains(s) OrElse DCSCodes.Contains(s) Then Return s
        Dim Value As Double
        If ParseNumber(s, Value) Then
            Dim Formatted As String = Value.ToString("0.0", Invariant)
            If CTCSSTones.Contains(Formatted) Then Return Formatted
            Formatted = CInt(Value).ToString("000")
            If DCSCodes.Contains(Formatted) Then Return Formatted
        End If
        Return "OFF"
    End Function

    ''' <summary>A class-2 tone code as shown: 0 "None", 64-113 the CTCSS tones in Hz, 127 "Search", 128-231 "DCS" codes, 240 "No Tone".</summary>
    Public Shared Function ImportValidationToneConversion_B(Code As String) As String
        Dim Value As Integer
        If Not Integer.TryParse(If(Code, String.Empty).Trim, Value) Then Return If(Code, String.Empty).Trim
        Select Case Value
            Case 0 : Return "None"
            Case 64 To 113 : Return CTCSSTones(Value - 64) & " Hz"
            Case 127 : Return "Search"
            Case 128 To 231 : Return "DCS " & DCSCodes(Value - 128)
            Case 240 : Return "No Tone"
        End Select
        Return Value.ToString
    End Function

    ''' <summary>The class-2 tone code of a tone as shown or imported ("67.0 Hz", "67.0", "DCS 023", "023", "None", "Search", "No Tone").</summary>
    Public Shared Function ImportValidationToneConversion1_B(Tone As String) As String
        Dim s As String = If(Tone, String.Empty).Trim
        Select Case s
            Case String.Empty, "None", "Off", "All" : Return "0"
            Case "Search" : Return "127"
            Case "No Tone" : Return "240"
        End Select
        s = s.Replace("Hz", String.Empty).Replace("DCS", String.Empty).Replace("CTCSS", String.Empty).Trim
        If s.Contains(".") Then
            Dim Value As Double
            If ParseNumber(s, Value) Then
                Dim i As Integer = Array.IndexOf(CTCSSTones, Value.ToString("0.0", Invariant))
                If i >= 0 Then Return CStr(64 + i)
            End If
        ElseIf s.Length > 0 AndAlso s.All(AddressOf Char.IsDigit) Then
            Dim i As Integer = Array.IndexOf(DCSCodes, s.PadLeft(3, "0"c))
            If i >= 0 AndAlso s.Length = 3 Then Return CStr(128 + i)
            Dim Value As Integer = CInt(s)
            If Value = 0 OrElse (Value >= 64 AndAlso Value <= 231) OrElse Value = 240 Then Return Value.ToString
            If i >= 0 Then Return CStr(128 + i)
        End If
        Return "0"
    End Function

    ''' <summary>A class-1 delay read from the scanner: "NONE" when none, else the seconds as the grid keeps them.</summary>
    Public Shared Function ImportValidationDelay(Delay As String) As String
        Dim s As String = If(Delay, String.Empty).Trim.ToUpper
        If s = String.Empty OrElse s = "OFF" OrElse s = "0" OrElse s = "---" Then Return "NONE"
        Return s
    End Function

    ''' <summary>A class-1 receive mode read from the scanner: AM, FM, NFM, WFM or FMB, else "AUTO".</summary>
    Public Shared Function ImportValidationMode(Mode As String) As String
        Dim s As String = If(Mode, String.Empty).Trim.ToUpper
        Select Case s
            Case "AM", "FM", "NFM", "WFM", "FMB"
                Return s
        End Select
        Return "AUTO"
    End Function

    ''' <summary>A class-1 step read from the scanner, in kHz: a number, else "AUTO".</summary>
    Public Shared Function ImportValidationSteps(Steps As String) As String
        Dim s As String = If(Steps, String.Empty).Trim
        Dim Value As Double
        If ParseNumber(s, Value) AndAlso Value > 0 Then Return s
        Return "AUTO"
    End Function

    ''' <summary>A leading-number key that sorts numerically as text, e.g. a channel "12" gives "0000000012".</summary>
    Public Shared Function SortChannel(Channel As Object) As String
        Return SortKey(Channel)
    End Function

    ''' <summary>A tone as a numeric sort key; tones without a number sort first.</summary>
    Public Shared Function SortTone(Tone As Object) As String
        Return SortKey(Tone)
    End Function

    ''' <summary>A talk group ID as a numeric sort key; IDs such as "1-02-3" or "100A" sort by their digits.</summary>
    Public Shared Function SortTalkGroup(TalkGroup As Object) As String
        Dim s As String = If(TalkGroup Is Nothing OrElse IsDBNull(TalkGroup), String.Empty, CStr(TalkGroup))
        Return SortKey(New String(s.Where(Function(c) Char.IsDigit(c) OrElse c = "."c).ToArray))
    End Function

    Private Shared Function SortKey(Value As Object) As String
        Dim s As String = If(Value Is Nothing OrElse IsDBNull(Value), String.Empty, CStr(Value)).Trim
        Dim Number As Double = Val(s)
        Return Number.ToString("0000000000.0000", Invariant) & s
    End Function

    ''' <summary>An EDACS ID written AFS (agency-fleet-subfleet, "aa-ff-s") as its decimal number.</summary>
    Public Shared Function Edacs_afs_to_decimal(Afs As String) As String
        Dim Parts() As String = If(Afs, String.Empty).Trim.Split("-"c)
        If Parts.Length <> 3 OrElse Not Parts.All(Function(p) p <> String.Empty AndAlso p.All(AddressOf Char.IsDigit)) Then Return If(Afs, String.Empty)
        Dim Agency As Integer = CInt(Parts(0)), Fleet As Integer = CInt(Parts(1)), Subfleet As Integer = CInt(Parts(2))
        If Agency > 15 OrElse Fleet > 15 OrElse Subfleet > 7 Then Return Afs
        Return CStr(Agency * 128 + Fleet * 8 + Subfleet)
    End Function

    ''' <summary>A decimal EDACS ID (0-2047) in AFS form, "aa-ff-s".</summary>
    Public Shared Function Edacs_decimal_to_afs(DecimalId As String) As String
        Dim Value As Integer
        If Not Integer.TryParse(If(DecimalId, String.Empty).Trim, Value) OrElse Value < 0 OrElse Value > 2047 Then Return If(DecimalId, String.Empty)
        Return (Value \ 128).ToString("00") & "-" & ((Value Mod 128) \ 8).ToString("00") & "-" & (Value Mod 8).ToString
    End Function

    ''' <summary>A Motorola DMR talk group written in hex as its decimal number.</summary>
    Public Shared Function Mot_dmr_hex_to_decimal(Hex As String) As String
        Dim s As String = If(Hex, String.Empty).Trim
        If s = String.Empty OrElse Not IsNumericHexStr(s) Then Return s
        Return Convert.ToInt64(s, 16).ToString
    End Function

    ''' <summary>A Motorola DMR talk group in decimal written in hex.</summary>
    Public Shared Function Mot_dmr_decimal_to_hex(DecimalId As String) As String
        Dim Value As Long
        If Not Long.TryParse(If(DecimalId, String.Empty).Trim, Value) OrElse Value < 0 Then Return If(DecimalId, String.Empty)
        Return Value.ToString("X")
    End Function

    ''' <summary>An NXDN talk group in IDAS form ("group" 0-65535 as "ggggg") as NEXEDGE shows it: the same number padded to five digits.</summary>
    Public Shared Function Convert_IDAS_To_NEXEDGE(Id As String) As String
        Dim Value As Integer
        If Not Integer.TryParse(If(Id, String.Empty).Trim, Value) OrElse Value < 0 OrElse Value > 65535 Then Return If(Id, String.Empty)
        Return (Value + 1).ToString
    End Function

    ''' <summary>The inverse of Convert_IDAS_To_NEXEDGE.</summary>
    Public Shared Function Convert_NEXEDGE_To_IDAS(Id As String) As String
        Dim Value As Integer
        If Not Integer.TryParse(If(Id, String.Empty).Trim, Value) OrElse Value < 1 OrElse Value > 65536 Then Return If(Id, String.Empty)
        Return (Value - 1).ToString
    End Function

#End Region

#Region "Banks, lists and channels of the class-1 scanners"

    Private Const ListsPerBank As Integer = 10
    Private Const ItemsPerList As Integer = 10

    ''' <summary>The bank (1 to 11) of a channel: each bank holds Main.MaxChannels \ 11 channels.</summary>
    Public Shared Function GetBank_A_D(Channel As Integer) As Integer
        Dim PerBank As Integer = Math.Max(Main.MaxChannels \ 11, 1)
        Return (Channel - 1) \ PerBank + 1
    End Function

    ''' <summary>The last channel of a bank, or 0 for a bank outside 1 to 11.</summary>
    Public Shared Function GetEndingChannel_A_D(Bank As Integer) As Integer
        If Bank < 1 OrElse Bank > 11 Then Return 0
        Return Bank * (Main.MaxChannels \ 11)
    End Function

    ''' <summary>Bank, list letter and item (1 to 10) of a 0-based trunk list row, e.g. 123 gives {"2", "C", "4"}.</summary>
    Public Shared Function ConvertNumbertoXYZ(Index As Integer) As String()
        Return {CStr(Index \ (ListsPerBank * ItemsPerList) + 1),
                ChrW(AscW("A"c) + (Index Mod (ListsPerBank * ItemsPerList)) \ ItemsPerList).ToString,
                CStr(Index Mod ItemsPerList + 1)}
    End Function

    ''' <summary>The same position as numbers, e.g. 123 gives {2, 3, 4}.</summary>
    Public Shared Function ConvertNumbertoX_Y_Z_2(Index As Integer) As Integer()
        Return {Index \ (ListsPerBank * ItemsPerList) + 1, (Index Mod (ListsPerBank * ItemsPerList)) \ ItemsPerList + 1, Index Mod ItemsPerList + 1}
    End Function

    ''' <summary>The position as the trunk list grid shows it, e.g. 123 gives "2 C4".</summary>
    Public Shared Function ConvertNumbertoXY_1(Index As Integer) As String
        Dim s() As String = ConvertNumbertoXYZ(Index)
        Return s(0) & " " & s(1) & s(2)
    End Function

    ''' <summary>
    ''' The 0-based trunk list row of a position the scanner names as "bank list item" ("2 C4");
    ''' bank 10 and item 10 are written "0". -1 for text that names no position.
    ''' </summary>
    Public Shared Function ConvertXYtoNumber_1(Position As String) As Integer
        Return ConvertXYtoNumber_2(If(Position, String.Empty).Replace(" ", String.Empty))
    End Function

    ''' <summary>As ConvertXYtoNumber_1 for the three characters without the space ("2C4").</summary>
    Public Shared Function ConvertXYtoNumber_2(Position As String) As Integer
        Dim s As String = If(Position, String.Empty).Trim.ToUpper
        If s.Length < 3 Then Return -1
        Dim Bank As Integer = If(s(0) = "0"c, 10, AscW(s(0)) - AscW("0"c))
        Dim List As Integer = AscW(s(1)) - AscW("A"c)
        Dim Item As Integer = If(s.Substring(2) = "0" OrElse s.Substring(2) = "10", 10, AscW(s(2)) - AscW("0"c))
        If Bank < 1 OrElse Bank > 11 OrElse List < 0 OrElse List >= ListsPerBank OrElse Item < 1 OrElse Item > ItemsPerList Then Return -1
        Return (Bank - 1) * ListsPerBank * ItemsPerList + List * ItemsPerList + Item - 1
    End Function

    ''' <summary>A 0-based trunk list row as "bank-list-item" numbers, e.g. 123 gives "2-3-4"; empty for a negative row.</summary>
    Public Shared Function ConvertNumbertoX_Y_Z(Index As Integer) As String
        If Index < 0 Then Return String.Empty
        Dim p() As Integer = ConvertNumbertoX_Y_Z_2(Index)
        Return p(0) & "-" & p(1) & "-" & p(2)
    End Function

    ''' <summary>
    ''' The 1-based trunk list row of a "bank-list-item" position ("2-3-4" or "2-C-4"; bank 10 and
    ''' item 10 may be written 0), or -1 for text that names no position.
    ''' </summary>
    Public Shared Function ConvertXYZtoNumber(Position As String) As Integer
        Dim p() As String = If(Position, String.Empty).Split("-"c)
        If p.Length <> 3 Then Return -1
        Dim Values(2) As Integer
        For i As Integer = 0 To 2
            Dim s As String = p(i).Trim.ToUpper
            If i = 1 AndAlso s.Length = 1 AndAlso Char.IsLetter(s(0)) Then
                Values(i) = AscW(s(0)) - AscW("A"c) + 1
            ElseIf s <> String.Empty AndAlso s.All(AddressOf Char.IsDigit) Then
                Values(i) = If(CInt(s) = 0, 10, CInt(s))
            Else
                Return -1
            End If
        Next
        If Values(0) > 11 OrElse Values(1) > ListsPerBank OrElse Values(2) > ItemsPerList Then Return -1
        Return (Values(0) - 1) * ListsPerBank * ItemsPerList + (Values(1) - 1) * ItemsPerList + Values(2)
    End Function

    ''' <summary>A 1-based channel as "bank-channel in the bank", e.g. with 1100 channels 205 gives "3-5".</summary>
    Public Shared Function ConvertNumbertoXY(Channel As Integer) As String
        Dim PerBank As Integer = Math.Max(Main.MaxChannels \ 11, 1)
        Return GetBank_A_D(Channel) & "-" & ((Channel - 1) Mod PerBank + 1)
    End Function

    ''' <summary>
    ''' Empties the class-1 rows at the given 0-based indexes: Type 3 channels, 6 search banks,
    ''' 9 trunk list items; each row gets the values a new database gives it.
    ''' </summary>
    Public Shared Sub DeleteRows_A(FromFrmReplaceOrFrmDuplicate As Boolean, Indexes As ArrayList, Type As Integer)
        Dim Table As DataTable
        Select Case Type
            Case 3 : Table = Main.GDVChannels_A.Table
            Case 6 : Table = Main.GDVSearch_A.Table
            Case 9 : Table = Main.GDVTrunkListBank_A.Table
            Case Else : Exit Sub
        End Select
        For Each Index As Object In Indexes
            Dim i As Integer = CInt(Index)
            If i < 0 OrElse i >= Table.Rows.Count Then Continue For
            Dim Row As DataRow = Table.Rows(i)
            Row.BeginEdit()
            Select Case Type
                Case 3
                    Row("Frequency") = 0 : Row("Tone") = "OFF" : Row("Text Tag") = String.Empty
                    Row("Att") = False : Row("LO") = True : Row("Beep") = False : Row("Record") = False
                    Row("Trunk") = False : Row("Pri") = False : Row("Delay") = "NONE" : Row("Mode") = "AUTO" : Row("Steps") = "AUTO"
                Case 6
                    Row("Lower Limit Freq") = 0 : Row("Upper Limit Freq") = 0 : Row("Text Tag") = String.Empty
                    Row("Mode") = "AUTO" : Row("Steps") = "AUTO"
                Case 9
                    Row("Talk Group ID") = String.Empty : Row("Text Tag") = String.Empty
                    Row("Beep") = False : Row("Record") = False
            End Select
            Row.EndEdit()
        Next
    End Sub

    ''' <summary>Switches to the download/upload mode of the link the program uses: 7 through a remote server, 3 while serving clients, else 1 on the serial port.</summary>
    Public Shared Sub ChangeOperationModeDLUL()
        If Main.fMain IsNot Nothing Then Main.fMain.TimerPoll.Stop()
        If Main.SOIPClientRunning Then
            Main.OperationMode = DLULMode.UL
        ElseIf Main.SOIPServerRunning Then
            Main.OperationMode = DLULMode.DLC
        Else
            Main.OperationMode = DLULMode.DL
        End If
    End Sub

    ''' <summary>Goes back to polling the scanner.</summary>
    Public Shared Sub ChangeOperationModePoll()
        If Main.fMain IsNot Nothing Then
            Main.fMain.TimerPollStart()
        Else
            Main.OperationMode = Enums.State.Poll
        End If
    End Sub

    ''' <summary>The firmware version the scanner reports to "VER", without the command echo.</summary>
    Public Shared Function GetScannerFirmwareVersion() As String
        If Main.fMain Is Nothing Then Return String.Empty
        Dim Reply As String = Main.fMain.TxrxSerialPortDLULModes("VER" & vbCr)
        If Reply Is Nothing Then Return String.Empty
        Return Reply.Replace("VER,", String.Empty).Trim(ControlChars.Cr, ControlChars.Lf, " "c)
    End Function

#End Region

#Region "Recorder lists"

    ''' <summary>The rows of the recorder grid (FrmMain.DataGridView9), newest where the grid option puts them.</summary>
    Public Shared RecordList As New SortedRowList(Of RecordingData)
    ''' <summary>The rows of the unit ID recorder grid (FrmMain.DataGridView16).</summary>
    Public Shared UIDList As New SortedRowList(Of UIDData)
    ''' <summary>The rows of the History grid (FrmMain.DataGridView6), filled by LogGrids.</summary>
    Public Shared HistoryList As New SortedRowList(Of HistoryData)
    ''' <summary>The rows of the fire tone-out grid (FrmMain.DataGridView17), filled by LogGrids.</summary>
    Public Shared FTOList As New SortedRowList(Of FTOData)

    ''' <summary>Deletes a recording's file, its path written with \ as the recorders write it; to the recycle bin when the options say so.</summary>
    Public Shared Sub DeleteRecordingFile(FileName As String)
        FileName = FileName.Replace("\"c, IO.Path.DirectorySeparatorChar)
        If IO.File.Exists(FileName) AndAlso RecordingFilesDeleteRecycleBin Then
            FileIO.FileSystem.DeleteFile(FileName, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.SendToRecycleBin)
        ElseIf IO.File.Exists(FileName) Then
            IO.File.Delete(FileName)
        End If
    End Sub

    Public Shared Function RecordFindStyle(Styles() As String) As Integer
        Return RecordList.FindIndex(Function(r) Styles.Contains(r.Style))
    End Function

    Public Shared Sub RecordChangeStyle(Styles() As String, NewStyle As String)
        For Each Row In RecordList
            If Styles.Contains(Row.Style) Then Row.Style = NewStyle
        Next
        If Main.fMain IsNot Nothing Then Main.fMain.DataGridView9.Invalidate()
    End Sub

    Public Shared Function RecordUIDFindStyle(Styles() As String) As Integer
        Return UIDList.FindIndex(Function(r) Styles.Contains(r.Style))
    End Function

    Public Shared Sub RecordUIDChangeStyle(Styles() As String, NewStyle As String)
        For Each Row In UIDList
            If Styles.Contains(Row.Style) Then Row.Style = NewStyle
        Next
        If Main.fMain IsNot Nothing Then Main.fMain.DataGridView16.Invalidate()
    End Sub

    ''' <summary>Scrolls the grid so that Row is in view (the last row when Row is past the end).</summary>
    Public Shared Sub ScrollGrid(Grid As DataGridView, Row As Integer)
        If Grid Is Nothing OrElse Grid.RowCount = 0 Then Exit Sub
        Row = Math.Max(0, Math.Min(Row, Grid.RowCount - 1))
        Try
            Grid.FirstDisplayedScrollingRowIndex = Row
        Catch ex As InvalidOperationException
        End Try
        Grid.Invalidate()
    End Sub

#End Region

#Region "Trees"

    ''' <summary>Sets the text of a tree node; the name shows as it is, or "(No Name)" when empty.</summary>
    Public Shared Sub TreeNodeText(Name As String, Node As TreeNode)
        Node.Text = If(String.IsNullOrWhiteSpace(Name), "(No Name)", Name.Trim)
        Node.Name = Node.Text
    End Sub

    ''' <summary>Checks or unchecks every node of the collection and all nodes below them.</summary>
    Public Shared Sub EnumerateTreeViewCheckUncheck(Nodes As TreeNodeCollection, Check As Boolean)
        For Each Node As TreeNode In Nodes
            Node.Checked = Check
            EnumerateTreeViewCheckUncheck(Node.Nodes, Check)
        Next
    End Sub

    ''' <summary>
    ''' The node, anywhere in the tree, whose own hash code (TreeNode.GetHashCode) or whose tag's
    ''' hash code (Tag.ToString.GetHashCode) is HashCode.
    ''' </summary>
    Public Shared Function FindNodeByHashCode(Nodes As TreeNodeCollection, HashCode As String) As TreeNode
        For Each Node As TreeNode In Nodes
            If CStr(Node.GetHashCode) = HashCode OrElse (Node.Tag IsNot Nothing AndAlso CStr(Node.Tag.ToString.GetHashCode) = HashCode) Then Return Node
            Dim Found As TreeNode = FindNodeByHashCode(Node.Nodes, HashCode)
            If Found IsNot Nothing Then Return Found
        Next
        Return Nothing
    End Function

    ''' <summary>The top node of the tree that Node stands in.</summary>
    Public Shared Function GetFirstLevelNode(Node As TreeNode) As TreeNode
        Do While Node IsNot Nothing AndAlso Node.Parent IsNot Nothing
            Node = Node.Parent
        Loop
        Return Node
    End Function

    ''' <summary>The tag of the top node of the tree that Node stands in.</summary>
    Public Shared Function GetFirstLevelTag(Node As TreeNode) As String
        Dim Top As TreeNode = GetFirstLevelNode(Node)
        Return If(Top Is Nothing OrElse Top.Tag Is Nothing, String.Empty, Top.Tag.ToString)
    End Function

    ''' <summary>The number of child nodes of a group: its frequencies or talk groups.</summary>
    Public Shared Function GetCountItems(Node As TreeNode) As Integer
        Return Node.Nodes.Count
    End Function

    ''' <summary>Counts below a system node: {frequencies, talk groups}, counting channel records by their tag (CIN and TFQ against TIN).</summary>
    Public Shared Function GetCountFreq_TGID(Node As TreeNode) As String()
        Dim Counts(1) As Integer
        CountFreqTGID(Node.Nodes, Counts)
        Return {CStr(Counts(0)), CStr(Counts(1))}
    End Function

    Private Shared Sub CountFreqTGID(Nodes As TreeNodeCollection, Counts() As Integer)
        For Each Node As TreeNode In Nodes
            Dim Tag As String = If(Node.Tag Is Nothing, String.Empty, Node.Tag.ToString)
            If Tag.StartsWith("CIN") OrElse Tag.StartsWith("TFQ") Then
                Counts(0) += 1
            ElseIf Tag.StartsWith("TIN") Then
                Counts(1) += 1
            End If
            CountFreqTGID(Node.Nodes, Counts)
        Next
    End Sub

    ''' <summary>
    ''' The sort key of a trunked department under the sites-on-top rule: the position of the
    ''' site it belongs to (field 4 of the node's record), counted among the site nodes of the
    ''' system, or the record's own field 4 when no site fits.
    ''' </summary>
    Public Shared Function GetSiteKey(Node As TreeNode) As String
        Dim Data() As String = If(Node.Tag Is Nothing, New String() {}, Node.Tag.ToString.Split(","c))
        If Data.Length < 5 Then Return String.Empty
        If Node.Parent Is Nothing Then Return Data(4)
        Dim SitePosition As Integer = 0
        For Each Sibling As TreeNode In Node.Parent.Nodes
            Dim Tag As String = If(Sibling.Tag Is Nothing, String.Empty, Sibling.Tag.ToString)
            If Tag.StartsWith("SIF") Then
                SitePosition += 1
                Dim SiteData() As String = Tag.Split(","c)
                If SiteData.Length > 1 AndAlso SiteData(1) = Data(4) Then Return SitePosition.ToString("0000")
            End If
        Next
        Return Data(4)
    End Function

#End Region

#Region "Key filters for text boxes (True rejects the key)"

    Private Shared Function RejectUnless(e As KeyPressEventArgs, Allowed As Func(Of Char, Boolean)) As Boolean
        If Char.IsControl(e.KeyChar) Then Return False
        Return Not Allowed(e.KeyChar)
    End Function

    Public Shared Function TextBoxNumbersAndPeriodOnly(e As KeyPressEventArgs) As Boolean
        Return RejectUnless(e, Function(c) Char.IsDigit(c) OrElse c = "."c)
    End Function

    Public Shared Function TextBoxNumbersAndDashOnly(e As KeyPressEventArgs) As Boolean
        Return RejectUnless(e, Function(c) Char.IsDigit(c) OrElse c = "-"c)
    End Function

    Public Shared Function TextBoxNumbersAndDashPeriodOnly(e As KeyPressEventArgs) As Boolean
        Return RejectUnless(e, Function(c) Char.IsDigit(c) OrElse c = "-"c OrElse c = "."c)
    End Function

    Public Shared Function TextBoxNumbersAndDashPeriodPlusOnly(e As KeyPressEventArgs) As Boolean
        Return RejectUnless(e, Function(c) Char.IsDigit(c) OrElse c = "-"c OrElse c = "."c OrElse c = "+"c)
    End Function

    ''' <summary>Digits, dash, the letters i and h, and the hex digits A-F (talk groups in hex or with a slot).</summary>
    Public Shared Function TextBoxNumbersDashiAFhOnly(e As KeyPressEventArgs) As Boolean
        Return RejectUnless(e, Function(c) Char.IsDigit(c) OrElse c = "-"c OrElse "iIhHaAbBcCdDeEfF".IndexOf(c) >= 0)
    End Function

    ''' <summary>Digits, dash, colon and space: dates and times.</summary>
    Public Shared Function TextBoxNumbersDashColunSpaceOnly(e As KeyPressEventArgs) As Boolean
        Return RejectUnless(e, Function(c) Char.IsDigit(c) OrElse c = "-"c OrElse c = ":"c OrElse c = " "c)
    End Function

    Public Shared Function TextBoxNumbersAndDashPeriodSpaceApostropheOnly(e As KeyPressEventArgs) As Boolean
        Return RejectUnless(e, Function(c) Char.IsDigit(c) OrElse c = "-"c OrElse c = "."c OrElse c = " "c OrElse c = "'"c)
    End Function

    ''' <summary>Hex digits only.</summary>
    Public Shared Function TextBoxNumbersAFOnly(e As KeyPressEventArgs) As Boolean
        Return RejectUnless(e, AddressOf Uri.IsHexDigit)
    End Function

    ''' <summary>The characters of an e-mail address: letters, digits and @ . _ - +.</summary>
    Public Shared Function TextBoxEMailCharactersOnly(e As KeyPressEventArgs) As Boolean
        Return RejectUnless(e, Function(c) (AscW(c) < 128 AndAlso Char.IsLetterOrDigit(c)) OrElse "@._-+".IndexOf(c) >= 0)
    End Function

    ''' <summary>The characters a scanner shows: printable ASCII without the comma, which separates the scanner's fields.</summary>
    Public Shared Function ScannerLegalCharactersOnly(e As KeyPressEventArgs) As Boolean
        Return RejectUnless(e, Function(c) AscW(c) >= 32 AndAlso AscW(c) <= 125 AndAlso c <> ","c)
    End Function

#End Region

#Region "Locations"

    ''' <summary>A latitude or longitude in decimal degrees with six decimals; "0" for text that is no number.</summary>
    Public Shared Function FormatLocation(Location As String) As String
        Dim Value As Double
        If Not ParseNumber(Location, Value) OrElse Value = 0 Then Return "0"
        Return Value.ToString("0.000000", Invariant)
    End Function

    ''' <summary>The degrees part of a location: up to 90 for a latitude, 180 for a longitude; the sign stays.</summary>
    Public Shared Function FormatLocationDegrees(Degrees As String, Latitude As Boolean) As String
        Dim Value As Double
        If Not ParseNumber(Degrees, Value) Then Return "0"
        Dim Limit As Integer = If(Latitude, 90, 180)
        Dim Whole As Integer = CInt(Math.Truncate(Value))
        Whole = Math.Max(-Limit, Math.Min(Limit, Whole))
        Return Whole.ToString
    End Function

    ''' <summary>The minutes part of a location, 0 to 59.</summary>
    Public Shared Function FormatLocationMinutes(Minutes As String) As String
        Dim Value As Double
        If Not ParseNumber(Minutes, Value) Then Return "0"
        Return Math.Max(0, Math.Min(59, CInt(Math.Truncate(Value)))).ToString
    End Function

    ''' <summary>The seconds part of a location, 0 to 59.99 with two decimals.</summary>
    Public Shared Function FormatLocationSeconds(Seconds As String) As String
        Dim Value As Double
        If Not ParseNumber(Seconds, Value) Then Return "0.00"
        Return Math.Max(0, Math.Min(59.99, Value)).ToString("0.00", Invariant)
    End Function

#End Region

#Region "Drawing"

    ''' <summary>The point at Radius from Center in the direction Angle (degrees, 0 to the right, clockwise on screen).</summary>
    Public Shared Function GetPoint(Angle As Double, Radius As Double, Center As Point) As Point
        Dim Radians As Double = Angle * Math.PI / 180
        Return New Point(CInt(Center.X + Radius * Math.Cos(Radians)), CInt(Center.Y + Radius * Math.Sin(Radians)))
    End Function

    Public Shared Sub GetGraphicPathOval(Path As GraphicsPath, Rect As Rectangle)
        Path.Reset()
        Path.AddEllipse(Rect)
    End Sub

    Public Shared Function IsPointinRectangle(P As Point, Rect As Rectangle) As Boolean
        Return Rect.Contains(P)
    End Function

    Public Shared Function DrawRoundedRectangle(X As Integer, Y As Integer, Width As Integer, Height As Integer, Radius As Integer) As GraphicsPath
        Return Common_PS_RF.DrawRoundedRectangle(X, Y, Width, Height, Radius)
    End Function

    ''' <summary>Draws the small "CC" (close call) mark with its top left corner at X, Y.</summary>
    Public Shared Sub DrawCC(g As Graphics, X As Integer, Y As Integer, Color As Color)
        Using f As New Font("Arial", 6.5F, FontStyle.Bold), b As New SolidBrush(Color), p As New Pen(Color)
            g.DrawRectangle(p, X, Y, 14, 9)
            g.DrawString("CC", f, b, X, Y - 1)
        End Using
    End Sub

#End Region

#Region "Files, devices and the web"

    ''' <summary>Opens a web page in the default browser.</summary>
    Public Shared Sub WebPage(Url As String)
        If String.IsNullOrWhiteSpace(Url) Then Exit Sub
        Try
            Process.Start(New ProcessStartInfo(Url) With {.UseShellExecute = True})
        Catch ex As Exception When TypeOf ex Is ComponentModel.Win32Exception OrElse TypeOf ex Is InvalidOperationException OrElse TypeOf ex Is FileNotFoundException
            Message(Main.fMain, "Unable to open " & Url & vbCr & vbCr & ex.Message, False)
        End Try
    End Sub

    ''' <summary>True when the path lies on a network drive.</summary>
    Public Shared Function IsNetworkDrive(Folder As Object) As Boolean
        Dim s As String = CStr(Folder)
        If String.IsNullOrEmpty(s) Then Return False
        If s.StartsWith("\\") Then Return True
        Try
            Dim Root As String = Path.GetPathRoot(s)
            If String.IsNullOrEmpty(Root) Then Return False
            Return New DriveInfo(Root).DriveType = DriveType.Network
        Catch ex As ArgumentException
            Return False
        End Try
    End Function

    ''' <summary>The path with a mapped network drive letter replaced by the share it stands for (from "net use"); the path itself when that is not known.</summary>
    Public Shared Function GetUNCPath(Folder As Object) As String
        Dim s As String = CStr(Folder)
        If String.IsNullOrEmpty(s) OrElse s.StartsWith("\\") OrElse s.Length < 2 OrElse s(1) <> ":"c Then Return s
        Try
            Using Key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Network\" & s(0))
                Dim Remote As Object = If(Key Is Nothing, Nothing, Key.GetValue("RemotePath"))
                If Remote IsNot Nothing Then Return CStr(Remote).TrimEnd("\"c) & s.Substring(2)
            End Using
        Catch ex As Exception When TypeOf ex Is Security.SecurityException OrElse TypeOf ex Is IOException OrElse TypeOf ex Is UnauthorizedAccessException
        End Try
        Return s
    End Function

    <Runtime.InteropServices.StructLayout(Runtime.InteropServices.LayoutKind.Sequential, CharSet:=Runtime.InteropServices.CharSet.Auto)>
    Private Structure WAVECAPS
        Public wMid As Short
        Public wPid As Short
        Public vDriverVersion As Integer
        <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.ByValTStr, SizeConst:=32)>
        Public szPname As String
        Public dwFormats As Integer
        Public wChannels As Short
        Public wReserved1 As Short
        Public dwSupport As Integer
    End Structure

    Private Declare Auto Function waveOutGetDevCaps Lib "winmm.dll" (uDeviceID As IntPtr, ByRef pwoc As WAVECAPS, cbwoc As Integer) As Integer
    Private Declare Auto Function waveInGetDevCaps Lib "winmm.dll" (uDeviceID As IntPtr, ByRef pwic As WAVECAPS, cbwic As Integer) As Integer
    Private Declare Function waveInGetNumDevs Lib "winmm.dll" () As Integer

    Public Const PrimaryPlaybackDevice As String = "Primary Sound Playback Device"
    Public Const PrimaryRecordingDevice As String = "Primary Sound Capture Device"

    ''' <summary>The names of the output devices, the primary device (the wave mapper) first.</summary>
    Public Shared Function GetWaveOutDevCaps() As String()
        Dim Names As New List(Of String) From {PrimaryPlaybackDevice}
        Try
            For i As Integer = 0 To Native.waveOutGetNumDevs() - 1
                Dim Caps As New WAVECAPS
                If waveOutGetDevCaps(New IntPtr(i), Caps, Runtime.InteropServices.Marshal.SizeOf(Caps)) = Native.MMSYSERR_NOERROR Then Names.Add(Caps.szPname)
            Next
        Catch ex As Exception When TypeOf ex Is DllNotFoundException OrElse TypeOf ex Is EntryPointNotFoundException
        End Try
        Return Names.ToArray
    End Function

    ''' <summary>The names of the input devices, the primary device (the wave mapper) first.</summary>
    Public Shared Function GetWaveInDevCaps() As String()
        Dim Names As New List(Of String) From {PrimaryRecordingDevice}
        Try
            For i As Integer = 0 To waveInGetNumDevs() - 1
                Dim Caps As New WAVECAPS
                If waveInGetDevCaps(New IntPtr(i), Caps, Runtime.InteropServices.Marshal.SizeOf(Caps)) = Native.MMSYSERR_NOERROR Then Names.Add(Caps.szPname)
            Next
        Catch ex As Exception When TypeOf ex Is DllNotFoundException OrElse TypeOf ex Is EntryPointNotFoundException
        End Try
        Return Names.ToArray
    End Function

    ''' <summary>The winmm index of the output device with the given name; -1 (the wave mapper) for the primary device, 9999 when no device has the name.</summary>
    Public Shared Function GetWaveOutDeviceID(Name As String) As Integer
        Dim Index As Integer = Array.IndexOf(GetWaveOutDevCaps(), Name)
        If Index < 0 Then Return 9999
        Return Index - 1
    End Function

    ''' <summary>
    ''' Reads the display colour lines ("DispColors", a tab, the entry) of the Sentinel profile.cfg
    ''' in Main.SDSProfileLocation into Main.SDSDisplayColors. Without Reset, colours already
    ''' read are kept.
    ''' </summary>
    Public Shared Sub ReadSDSProfileColors(Reset As Boolean)
        If Not Reset AndAlso Main.SDSDisplayColors IsNot Nothing Then Exit Sub
        Dim FileName As String = Main.SDSProfileLocation & "profile.cfg"
        If Not File.Exists(FileName) Then Exit Sub
        Dim Colors As New List(Of String)
        For Each Line As String In File.ReadAllLines(FileName)
            If Line.StartsWith("DispColors" & vbTab) Then Colors.Add(Line.Substring(("DispColors" & vbTab).Length))
        Next
        Main.SDSDisplayColors = Colors
        Main.SDSDisplayColorsChanged = False
    End Sub

#End Region

End Class
