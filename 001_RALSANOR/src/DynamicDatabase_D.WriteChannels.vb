' Builds the channel section of a radio upload by turning each row of DtConvFreqs into one
' comma-separated line that starts with "CIN,", with a field layout chosen by _RadioType.
' SLSHelper converts in both directions between a service name and a number stored as the name's
' ServiceList position plus 2. Option Compare Text makes the "=" string tests here, such as "True"
' and "NOTE", ignore case.
Option Compare Text

Imports Common_PS_RF
Imports General
Imports Main
Imports System.Text
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports Newtonsoft.Json.Linq
Imports System.Drawing.Drawing2D

Partial Public Class DynamicDatabase_D
    Inherits BaseForm

    ''' <summary>
    ''' In read mode, a numeric string n maps to ServiceList(n - 2), so "2" gives the first entry.
    ''' Values below 2, values past the end of the list, and non-numeric text all give "Not
    ''' Assigned". In write mode the mapping runs the other way, so the first entry gives "2". A
    ''' name that is not in the list makes IndexOf return -1, so Index becomes 1 and "1" is
    ''' returned, the same as for "Not Assigned".
    ''' </summary>
    Private Function SLSHelper(ByVal InStr As String, ByVal Read As Boolean) As String

        InStr = InStr.Trim

        Dim Index As Integer

        If Read Then

            If Not IsNumericStr(InStr) Then Return ("Not Assigned")

            Index = CInt(InStr) - 2

            If Index < 0 Then Return ("Not Assigned")
            If Index > ServiceList.Count - 1 Then Return ("Not Assigned")

            Dim RetVal As String = ServiceList(Index)

            Return (RetVal)

        Else

            If InStr = "Not Assigned" Then Return ("1")

            Index = ServiceList.IndexOf(InStr) + 2

            If Index < 2 Then Return ("1")

            Return (Index.ToString)

        End If

    End Function

    Private Function WriteChannels() As StringBuilder

        Dim RetStr As New StringBuilder

        ' Radio types not named in either Case add nothing, so the method returns an empty builder
        ' for them.
        Select Case _RadioType
            Case RadioType.BC125AT, RadioType.UBC125XLT, RadioType.UBC126AT

                ' Each row's fields are joined with commas and then split again, so Records
                ' indexes follow the column order of DtConvFreqs. Records(0) is passed through
                ' unchanged.
                For Each DtRow As DataRow In DtConvFreqs.Rows

                    Dim RecStr As New StringBuilder

                    For Each DTCol As DataColumn In DtConvFreqs.Columns

                        If Not DTCol.ColumnName = "NOTE" Then
                            RecStr.Append(DtRow(DTCol).ToString & ",")
                        Else
                            ' Commas inside notes are written as the literal text "Chr(44)" so the
                            ' later Split keeps the field count aligned with the columns.
                            RecStr.Append(DtRow(DTCol).ToString.Replace(",", "Chr(44)") & ",")
                        End If


                    Next

                    ' Removes the trailing comma so the split does not produce an extra empty
                    ' field.
                    If RecStr.Length > 1 Then RecStr.Length -= 1

                    Dim Records() As String = RecStr.ToString.Split(CChar(","))

                    ' Channel names are cut to their first 16 characters.
                    Records(1) = Mid(DBStringNullCheck(Records(1)), 1, 16) 'Channel Name

                    Records(2) = FormatFreq2(DBStringNullCheck(Records(2))) 'Channel Frequency

                    Records(3) = DBStringNullCheck(Records(3)).Replace("Auto", "AUTO") 'Channel Modulation

                    Records(4) = FindAnalogCodesBy2nd(Records(4).Trim) 'Channel Tone

                    Records(5) = DBStringNullCheck(Records(5)).Replace(" Sec.", String.Empty) 'Channel Delay

                    ' Any value other than "True" (case-insensitive) becomes "0", including empty
                    ' or null cells.
                    Records(6) = If(DBStringNullCheck(Records(6)) = "True", "1", "0").ToString 'Channel Lockout

                    Records(7) = If(DBStringNullCheck(Records(7)) = "True", "1", "0").ToString 'Channel Priority

                    Records(8) = If(DBStringNullCheck(Records(8)) = "True", "1", "0").ToString 'Show Alpha Tag

                    Records(9) = DBStringNullCheck(Records(9)) 'Channel Notes

                    RetStr.Append("CIN," & String.Join(",", Records) & vbNewLine)

                Next

            Case RadioType.BCD160DN, RadioType.BCD260DN, RadioType.UBCD160DN, RadioType.UBCD260DN

                For Each DtRow As DataRow In DtConvFreqs.Rows

                    Dim RecStr As New StringBuilder

                    For Each DTCol As DataColumn In DtConvFreqs.Columns

                        If Not DTCol.ColumnName = "NOTE" Then
                            RecStr.Append(DtRow(DTCol).ToString & ",")
                        Else
                            RecStr.Append(DtRow(DTCol).ToString.Replace(",", "Chr(44)") & ",")
                        End If

                    Next

                    If RecStr.Length > 1 Then RecStr.Length -= 1

                    Dim Records() As String = RecStr.ToString.Split(CChar(","))

                    Records(1) = Mid(DBStringNullCheck(Records(1)), 1, 16) 'channel Name

                    Records(2) = FormatFreq2(DBStringNullCheck(Records(2))) 'channel Frequency

                    Records(3) = DBStringNullCheck(Records(3)).Replace("Auto", "AUTO") 'channel Modulation

                    Records(4) = DBStringNullCheck(Records(4)).Replace(" Sec.", String.Empty) 'Channel Delay

                    Dim StrTemp() As String

                    ' Column 5 packs up to four "|"-separated parts: attenuator|tone|tone
                    ' mute|digital code. These are unpacked into Records 5 to 8. A part that is
                    ' missing leaves that position holding its own column value.
                    StrTemp = DBStringNullCheck(Records(5)).Split(CChar("|"))

                    If StrTemp.Length > 0 Then Records(5) = StrTemp(0) 'Channel Analog Attenuator

                    If StrTemp.Length > 1 Then Records(6) = FindAnalogCodesBy2nd(StrTemp(1).Trim) 'Channel Analog Tone

                    If StrTemp.Length > 2 Then Records(7) = If(StrTemp(2) = "True", "1", "0").ToString 'Channel Analog Tone Mute

                    If StrTemp.Length > 3 Then Records(8) = FindDigitalCodesBy2nd(StrTemp(3).Trim) 'Channel Digital CTCSS DCS

                    Records(9) = If(DBStringNullCheck(Records(9)) = "True", "1", "0").ToString 'Channel Lockout

                    Records(10) = If(DBStringNullCheck(Records(10)) = "True", "1", "0").ToString 'Channel Priority

                    Records(11) = If(DBStringNullCheck(Records(11)) = "True", "1", "0").ToString 'Show Alpha Tag

                    Records(12) = If(DBStringNullCheck(Records(12)) = "True", "1", "0").ToString

                    ' Column 13 holds "bass|second" and column 15 holds "color|mode". Each pair is
                    ' split into two consecutive record positions.
                    StrTemp = DBStringNullCheck(Records(13)).Split(CChar("|"))

                    If StrTemp.Length > 0 Then Records(13) = StrTemp(0).Replace("Off", "0") 'Channel Bass Boost

                    If StrTemp.Length > 1 Then Records(14) = StrTemp(1).Replace("Auto", "0")

                    StrTemp = DBStringNullCheck(Records(15)).Split(CChar("|"))

                    If StrTemp.Length > 0 Then Records(15) = StrTemp(0).Replace("Blue", "BLUE").Replace("Red", "RED").Replace("Magenta", "MAGENTA").Replace("Green", "GREEN").Replace("Cyan", "CYAN").Replace("Yellow", "YELLOW").Replace("White", "WHITE")

                    ' Maps the mode text to codes: "Off"→3, "On"→0, "Slow Blink"→1 and "Fast
                    ' Blink"→2.
                    If StrTemp.Length > 1 Then Records(16) = StrTemp(1).Replace("Off", "3").Replace("On", "0").Replace("Slow Blink", "1").Replace("Fast Blink", "2")

                    Records(17) = DBStringNullCheck(Records(17)).Replace(" ms", String.Empty) 'Channel Recording Pause

                    Records(18) = DBStringNullCheck(Records(18)) 'Channel Notes

                    ' The replacement order matters. "1" must become "0" before "2" becomes "1",
                    ' or a "2" would end up as "0". With this order, "1"→"0", "2"→"1" and
                    ' "Any"→"15".
                    Records(19) = DBStringNullCheck(Records(19)).Replace("1", "0").Replace("2", "1").Replace("Any", "15") 'Channel Alternate Tone Mute

                    Records(20) = DBStringNullCheck(Records(20)) 'Channel TGID Only

                    RetStr.Append("CIN," & String.Join(",", Records) & vbNewLine)

                Next

        End Select

        ' Each appended line ends with vbNewLine, so the result is one channel per line.
        Return (RetStr)

    End Function

End Class
