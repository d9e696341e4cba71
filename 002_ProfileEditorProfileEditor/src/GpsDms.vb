''' <summary>
''' Converts GPS coordinate text between signed decimal degrees and a degrees-minutes-seconds form
''' written as "D M' S.ssss". ConvertToDegOrToDms picks the direction from the main form's
''' GpsFormat_ComboBox text and returns the string unchanged for any other format. Text with an
''' apostrophe is treated as DMS, text without one as decimal, and failed number parses yield zero.
''' </summary>
Public Class GpsDms

    Public Shared Function ConvertToDegOrToDms(Str As String) As String
        With Main.fMain
            If .GpsFormat_ComboBox.Text.StartsWith("DEG") Then
                Str = GpsDms.ToDecimalDegree(Str)

            ElseIf .GpsFormat_ComboBox.Text.StartsWith("DMS") Then
                Str = GpsDms.FormatDmsStr(Str)
                ' FormatDmsStr pads partial DMS input first; ToDms then returns apostrophe text as
                ' it is and converts only plain decimals.
                Str = GpsDms.ToDms(Str)
            End If
        End With
        Return Str
    End Function

    Public Shared Function ToDms(Str As String) As String

        Str = Str.Trim()
        Do While Str.Contains("  ")
            Str = Str.Replace("  ", " ")
        Loop

        ' Text without an apostrophe is read as decimal degrees; an unparsable value converts as
        ' 0, giving "0 0' 00.0000".
        If Not Str.Contains("'") Then
            Dim decdeg As Decimal
            Decimal.TryParse(Str, decdeg)
            Str = ToDmsString(decdeg)
        ElseIf Str.Contains("'") Then

        End If

        Return Str
    End Function

    Public Shared Function ToDecimalDegree(Str As String) As String
        Str = Str.Trim()
        Do While Str.Contains("  ")
            Str = Str.Replace("  ", " ")
        Loop

        ' Only apostrophe text is converted; decimal input comes back trimmed, with runs of spaces
        ' collapsed.
        If Not Str.Contains("'") Then

        ElseIf Str.Contains("'") Then
            Str = ToDecimalDegreeString(Str)
            Str = FormatDecimalStr(Str)
        End If

        Return Str
    End Function

    Public Shared Function FormatDecimalStr(ByVal Str As String) As String
        If Str.Contains("'") Then Return Str

        ' Parse string to decimal, then back to string with 6 decimal places.
        Dim dec As Decimal
        ' An unparsable string leaves dec at 0, giving "0.000000".
        Decimal.TryParse(Str, dec)
        Str = dec.ToString("F6")     '0.0000005 degrees is a few centimetres.
        Return Str
    End Function

    Public Shared Function FormatDmsStr(ByVal Str As String) As String
        ' A dot means the seconds already carry decimals, so the string is returned unchanged.
        If Str.Contains(".") Then Return Str

        Dim Deg As String = "0"
        Dim Min As String = "0"
        Dim Sec As String = "0.0000"
        Dim strList() As String = Nothing

        Dim sec_dec As Decimal
        Try
            strList = Str.Split(New Char() {" "c, "'"c}, StringSplitOptions.RemoveEmptyEntries)
        Catch ex As Exception
        End Try

        If strList.Length > 0 Then Deg = strList(0)
        If strList.Length > 1 Then Min = strList(1)
        If strList.Length > 2 Then Sec = strList(2)
        Decimal.TryParse(Sec, sec_dec)
        ' Adding a four-place zero raises Decimal's scale to at least four, so "12 30' 45" becomes
        ' "12 30' 45.0000" and "12 30" becomes "12 30' 0.0000".
        sec_dec += 0.0000D
        Str = $"{Deg} {Min}' {sec_dec.ToString()}"

        Return Str
    End Function

    'Convert signed decimal degrees to Degrees Minutes Seconds fomat.
    Private Shared Function ToDmsString(ByVal degree As Decimal) As String
        Dim Result As String

        ' The work is done on the magnitude and the sign is prepended at the end; for example,
        ' -12.5125 gives 12 degrees, 30.75 minutes and 45 seconds, so "-12 30' 45.0000".
        Dim sign As String = If(degree < 0, "-", "")
        Dim wholeDegree As Double = Math.Truncate(Math.Abs(degree))
        Dim decimalMin As Double = Math.Abs(degree) - wholeDegree
        If (decimalMin < 0) Then
            decimalMin *= -1
        End If
        Dim minutes As Double = decimalMin * 60
        Dim wholeMin As Double = Math.Truncate(minutes)
        Dim decimalSec As Double = minutes - wholeMin

        Dim seconds As Double = Math.Round(decimalSec * 60, 4)
        ' Rounding to four places can reach 60. For 0.99999999 the seconds are 59.999964, which
        ' rounds to 60, so the seconds wrap to 0 and the carry passes into minutes and degrees,
        ' giving "1 0' 00.0000".
        If seconds >= 60 Then
            seconds -= 60
            wholeMin += 1
        End If
        If wholeMin >= 60 Then
            wholeMin -= 60
            wholeDegree += 1
        End If
        Dim wholeSec As Double = Math.Truncate(seconds)
        Dim decimalMs As Double = seconds - wholeSec

        Dim Min_str As String = wholeSec.ToString().PadLeft(2, "0"c)

        ' The fractional second becomes an integer count of ten-thousandths, padded to four
        ' digits, so 0.05 s prints as "0500".
        Dim decimalSecStr2 As Integer = CInt(Math.Round(decimalMs, 4) * 10000)

        Result = sign & wholeDegree & " " & wholeMin & "' " & Min_str & "." & decimalSecStr2.ToString().PadLeft(4, "0"c)

        Return Result
    End Function

    Private Shared Function ToDecimalDegreeString(Str1 As String) As String

        Dim DmsAry() As String
        Dim Deg As Double
        Dim Min As Double
        Dim Sec As Double
        Dim Neg As Boolean

        Try
            DmsAry = Str1.Split(New Char() {" "c, "'"c}, StringSplitOptions.RemoveEmptyEntries)
            Deg = DmsAry(0)
            Min = DmsAry(1)
            Sec = DmsAry(2)

            ' The StartsWith test catches input such as "-0 30' 0", where Deg parses as 0 and the
            ' sign would otherwise be lost.
            If Deg < 0 OrElse DmsAry(0).StartsWith("-") Then
                Deg *= -1D
                Neg = True
            End If

            ' For "-12 30' 45" this gives 12 + 0.5 + 0.0125 = 12.5125, which becomes "-12.512500"
            ' after the sign and formatting.
            Str1 = CStr(Deg + (Min / 60) + (Sec / 3600))
            If Neg = True Then
                Str1 = "-" & Str1
            End If
            Str1 = FormatDecimalStr(Str1)
        Catch ex As Exception
            ' Input with fewer than three parts, or with a non-numeric part, lands here and yields
            ' zero.
            Str1 = "0.000000"
        End Try

        Return Str1

    End Function

End Class
