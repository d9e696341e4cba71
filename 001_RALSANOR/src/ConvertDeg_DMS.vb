Option Compare Text
''' <summary>
''' Convert the 13 digits to the degrees minutes and seconds ?<br/>
''' Convert the decimal degrees to the degrees minutes and seconds. Using the 13 digit protocol format ?
''' </summary>
''' <remarks></remarks>
Module ConvertDEG_DMS
    ''' <summary>
    '''     Function to convert the 13 digits to the degrees minutes decimal<br/>
    '''     CCCCFDDDMM.SS
    ''' </summary>
    ''' <param name="DMS">string Degrees, Minutes, Seconds</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ConvertProtocoltoDEG(DMS As String) As String
        ' Example: "4530 1500N" after trimming... the digits 45301500 give 45 + 30/60 + 15.00/3600
        ' = 45.504167.
        DMS = DMS.Trim
        Dim Degrees As Double
        Dim Minutes As Double
        Dim Seconds As Double
        Dim newDegrees As String
        Dim NegValue As Boolean

        ''Check to see if we are a negative number
        If DMS.EndsWith("S") OrElse DMS.EndsWith("W") Then NegValue = True
        ' These letters are removed anywhere in the text, not only at the end.
        DMS = DMS.Replace("N", String.Empty).Replace("E", String.Empty).Replace("S", String.Empty).Replace("W", String.Empty)

        ''Checks if Latitude
        If DMS.Length = 8 AndAlso IsNumericStr(DMS) Then
            ''Degrees
            If IsNumericStr(Mid(DMS, 1, 2)) Then Degrees = CDbl(Mid(DMS, 1, 2))
            If IsNumericStr(Mid(DMS, 3, 2)) Then Minutes = CDbl(Mid(DMS, 3, 2))
            ' The last four digits are seconds with two implied decimals, so "1500" becomes 15.00.
            If IsNumericStr(Mid(DMS, 5, 4)) Then Seconds = CDbl(Mid(DMS, 5, 4).Insert(2, "."))
        ElseIf DMS.Length = 9 AndAlso IsNumericStr(DMS) Then
            ''Degrees
            If IsNumericStr(Mid(DMS, 1, 3)) Then Degrees = CDbl(Mid(DMS, 1, 3))
            If IsNumericStr(Mid(DMS, 4, 2)) Then Minutes = CDbl(Mid(DMS, 4, 2))
            If IsNumericStr(Mid(DMS, 6, 4)) Then Seconds = CDbl(Mid(DMS, 6, 4).Insert(2, "."))
        Else
            Return String.Empty
        End If

        ' F6 always gives six decimals; the sign comes only from the S or W suffix.
        newDegrees = Decimal.Round(CDec(Degrees + Minutes / 60 + Seconds / 3600), 6).ToString("F6")
        If NegValue Then newDegrees = "-" & newDegrees
        Return newDegrees
    End Function

    ''' <summary>
    '''  Function to convert the decimal degrees to the degrees minutes seconds.
    '''  Using the 13 digit protocol format<br/>
    '''  CCCCFDDDMM.SS
    ''' </summary>
    ''' <param name="DecimalDegreee">string</param>
    ''' <param name="Latitude">Boolean True if latitude</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ConvertDEGtoProtocol(DecimalDegreee As String, Latitude As Boolean) As String
        Dim NegValue As Boolean
        ' Only a leading minus sets the sign; all minus signs are then stripped, and non-numeric
        ' input becomes 0.
        If DecimalDegreee.StartsWith("-") Then NegValue = True
        DecimalDegreee = DecimalDegreee.Replace("-", String.Empty)
        Dim DD As Decimal
        If IsNumericStr(DecimalDegreee) Then
            DD = CDec(DecimalDegreee)
        Else
            DD = 0
        End If
        Dim Degrees = CStr(Math.Truncate(DD))
        ' Example: 45.504167 gives degrees 45 and tempMinutes 30.25002, so minutes are 30 and
        ' seconds are 0.25002 * 60 = 15.0012, which rounds to 15.00. The result is "45301500N".
        Dim tempMinutes = (DD - Math.Truncate(DD)) * 60
        Dim tempSeconds = tempMinutes - Math.Truncate(tempMinutes)
        If Math.Round(tempSeconds * 60, 2) >= 60 Then
            tempSeconds = 0
            tempMinutes = Math.Truncate(tempMinutes) + 1
            If tempMinutes >= 60 Then
                tempMinutes = 0
                Degrees = CStr(Math.Truncate(DD) + 1)
            End If
        End If
        Dim Minutes = CStr(Math.Truncate(tempMinutes))
        Dim Seconds As String = CDbl(Math.Round(tempSeconds * 60, 2))
        If Latitude = True Then
            Degrees = Degrees.PadLeft(2, "0")
        Else
            Degrees = Degrees.PadLeft(3, "0")
            ' A longitude of exactly "0" is marked W, in line with ConvertDMStoDMS1, which
            ' rewrites an all-zero E as W.
            If DecimalDegreee = "0" Then NegValue = True
        End If
        Minutes = Minutes.PadLeft(2, "0")
        If IsNumericStr(Seconds) Then
            Seconds = Format(CDbl(Seconds), "00.00")
        Else
            Seconds = "00.00"
        End If
        ''fix for 6 digit string exception 
        If Seconds.Length > 5 Then Seconds = "00.00"
        ' Without the point the seconds are four digits, so latitude gives 8 digits plus a letter
        ' and longitude 9 digits plus a letter.
        Seconds = Seconds.Replace(".", String.Empty)
        Dim ConvertedString = Degrees & Minutes & Seconds
        If NegValue = False Then
            If Latitude = True Then ConvertedString &= "N" Else ConvertedString &= "E"
        Else
            If Latitude = True Then ConvertedString &= "S" Else ConvertedString &= "W"
        End If
        Return ConvertedString
    End Function

    ''' <summary>
    '''     Function to convert the decimal degrees to the degrees minutes seconds
    ''' </summary>
    ''' <param name="DecimalDegreee">string</param>
    ''' <param name="Latitude">Boolean True if latitude</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ConvertDEGtoDMS1(DecimalDegreee As String, Latitude As Boolean) As String()
        ' Returns degrees, minutes and seconds with the sign on the degrees and the decimal point
        ' kept. For example, -122.814444 gives "-122", "48", "52.00".
        Dim Output(2) As String
        Dim NegValue As Boolean
        If DecimalDegreee.StartsWith("-") Then NegValue = True
        DecimalDegreee = DecimalDegreee.Replace("-", String.Empty)
        Dim DD As Decimal
        If IsNumericStr(DecimalDegreee) Then
            DD = CDec(DecimalDegreee)
        Else
            DD = 0
        End If
        Dim Degrees = CStr(Math.Truncate(DD))
        If Latitude = True Then
            Degrees = Degrees.PadLeft(2, "0")
        Else
            Degrees = Degrees.PadLeft(3, "0")
        End If
        Dim tempMinutes = (DD - Math.Truncate(DD)) * 60
        Dim tempSeconds = tempMinutes - Math.Truncate(tempMinutes)
        If Math.Round(tempSeconds * 60, 2) >= 60 Then
            tempSeconds = 0
            tempMinutes = Math.Truncate(tempMinutes) + 1
            If tempMinutes >= 60 Then
                tempMinutes = 0
                Degrees = CStr(Math.Truncate(DD) + 1).PadLeft(Degrees.Length, "0"c)
            End If
        End If
        Dim Minutes = CStr(Math.Truncate(tempMinutes)).PadLeft(2, "0")
        Dim Seconds As String = CDbl(Math.Round(tempSeconds * 60, 2))
        If IsNumericStr(Seconds) Then
            Seconds = Format(CDbl(Seconds), "00.00")
        Else
            Seconds = "00.00"
        End If
        If NegValue Then Degrees = "-" & Degrees
        Output(0) = Degrees
        Output(1) = Minutes
        Output(2) = Seconds
        Return Output
    End Function

    ''' <summary>
    '''     Convert the decimal degrees to the degrees minutes seconds with the hemisphere letter
    '''     after them: N or S for a latitude, E or W for a longitude.
    ''' </summary>
    Public Function ConvertDEGtoDMS2(DecimalDegreee As String, Latitude As Boolean) As String
        Dim DMS As String = ConvertDEGtoDMS2(DecimalDegreee)
        Dim Negative As Boolean = DMS.StartsWith("-")
        If Latitude Then
            Return DMS.TrimStart("-"c) & If(Negative, "S", "N")
        End If
        Return DMS.TrimStart("-"c) & If(Negative, "W", "E")
    End Function

    ''' <summary>
    '''     Convert the decimal degrees to the degrees minutes seconds
    ''' </summary>
    ''' <param name="DecimalDegreee">string</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ConvertDEGtoDMS2(DecimalDegreee As String) As String
        ' The output is "D MM'SS.SS" with unpadded degrees, the layout ConvertDMStoDEG2 parses.
        ' For example, 45.504167 gives "45 30'15.00".
        Dim NegValue As String = String.Empty
        DecimalDegreee = DecimalDegreee.Trim
        If DecimalDegreee.StartsWith("-") Then NegValue = "-"
        DecimalDegreee = DecimalDegreee.Replace("-", String.Empty)
        Dim DD As Decimal
        If IsNumericStr(DecimalDegreee) Then
            DD = CDec(DecimalDegreee)
        Else
            DD = 0
        End If
        Dim Degrees = CStr(Math.Truncate(DD))
        Dim tempMinutes = (DD - Math.Truncate(DD)) * 60
        Dim tempSeconds = tempMinutes - Math.Truncate(tempMinutes)
        If Math.Round(tempSeconds * 60, 2) >= 60 Then
            tempSeconds = 0
            tempMinutes = Math.Truncate(tempMinutes) + 1
            If tempMinutes >= 60 Then
                tempMinutes = 0
                Degrees = CStr(Math.Truncate(DD) + 1)
            End If
        End If
        Dim Minutes = CStr(Math.Truncate(tempMinutes))
        Dim Seconds As String = CDbl(Math.Round(tempSeconds * 60, 2))
        Minutes = Minutes.PadLeft(2, "0")
        If IsNumericStr(Seconds) Then
            Seconds = Format(CDbl(Seconds), "00.00")
        Else
            Seconds = "00.00"
        End If
        ''fix for 6 digit string exception 
        If Seconds.Length > 5 Then Seconds = "00.00"
        Return $"{NegValue}{Degrees} {Minutes}'{Seconds}"
    End Function


    ''' <summary>
    ''' Fucntion to convert the decimal minutes seconds to the degrees decimal seconds.
    ''' </summary>
    ''' <param name="Degrees">string</param>
    ''' <param name="Minutes">string</param>
    ''' <param name="Seconds">string</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ConvertDMStoDEG1(Degrees As String, Minutes As String, Seconds As String) As String
        ''Value can be in neg
        Dim NewDegrees As Double
        If IsNumericStr(Degrees) Then NewDegrees = CDbl(Degrees)
        Dim NewMinutes As Double
        If IsNumericStr(Minutes) Then NewMinutes = CDbl(Minutes)
        Dim NewSeconds As Double
        If IsNumericStr(Seconds) Then NewSeconds = CDbl(Seconds)
        Dim DegreesText As String
        Dim NegValue As Boolean
        ' The sign is read from the text, so "-0" still yields a negative result. Minutes and
        ' seconds add to the magnitude: -122, 48, 52 give -122.814444.
        If Degrees.StartsWith("-") Then NegValue = True
        Degrees = Degrees.Replace("-", String.Empty)
        NewDegrees = Math.Abs(NewDegrees)
        DegreesText = CStr(Decimal.Round(CDec(NewDegrees + NewMinutes / 60 + NewSeconds / 3600), 6))
        ''fix for an exception
        Dim TempDouble As Double
        ' The value is parsed back to a Double so that F6 always prints six decimals.
        If IsNumericStr(DegreesText) Then TempDouble = CDbl(DegreesText)
        DegreesText = TempDouble.ToString("F6")
        If NegValue Then DegreesText = "-" & DegreesText
        Return DegreesText
    End Function

    ''' <summary>
    '''  Function to convert the decimal minutes seconds to the degrees decimal seconds.
    ''' </summary>
    ''' <param name="DMS">string Degrees, Minutes, Seconds Ie. -122 48'52</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ConvertDMStoDEG2(DMS As String) As String
        ' Expects "D MM'SS"; missing parts count as 0, and any exception returns "0.000000".
        Try
            Dim Degrees As Double
            Dim Minutes As Double
            Dim Seconds As Double
            Dim newDegrees As String
            Dim NegValue As Boolean
            Dim newDeg As Double
            Dim stringArray = DMS.Split(" "c)
            If stringArray.Length > 0 Then
                If stringArray(0).StartsWith("-") Then NegValue = True
                stringArray(0) = stringArray(0).Replace("-", String.Empty)
                If IsNumericStr(stringArray(0)) Then Degrees = CDbl(stringArray(0))
                If stringArray.Length > 1 Then
                    Dim stringArray1 = stringArray(1).Split("'"c)
                    If stringArray1.Length > 0 Then
                        If IsNumericStr(stringArray1(0)) Then Minutes = CDbl(stringArray1(0))
                    End If
                    If stringArray1.Length > 1 Then
                        If IsNumericStr(stringArray1(1)) Then Seconds = CDbl(stringArray1(1))
                    End If
                End If
                Degrees = Math.Abs(Degrees)
                newDegrees = CStr(Decimal.Round(CDec(Degrees + Minutes / 60 + Seconds / 3600), 6))
                ''fix for an exception
                If IsNumericStr(newDegrees) Then newDeg = CDbl(newDegrees)
                newDegrees = newDeg.ToString("F6")
                If NegValue Then newDegrees = "-" & newDegrees
            End If
            Return newDegrees
        Catch ex As Exception
            Return "0.000000"
        End Try
    End Function

    ''' <summary>
    ''' Function to ocnvert the decimal minutes seconds to the degrees minutes decimal seconds.
    ''' Using the 13 digit protocol format<br/>
    ''' CCCCFDDDMM.SS
    ''' </summary>
    ''' <param name="Degrees">string</param>
    ''' <param name="Minutes">string</param>
    ''' <param name="Seconds">string</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function ConvertDMStoDMS1(Degrees As String, Minutes As String, Seconds As String, Latitude As Boolean) As String

        'whole numbers and no decimals for the DDD MM
        If IsNumericStr(Degrees) Then
            ' CInt rounds rather than truncates, so "45.6" becomes 46.
            Degrees = CInt(Degrees)
        Else
            Degrees = "0"
        End If
        If IsNumericStr(Minutes) Then
            Minutes = CInt(Minutes)
        Else
            Minutes = "0"
        End If
        If IsNumericStr(Seconds) Then
            Seconds = CDbl(Seconds)
        Else
            Seconds = "0"
        End If

        Dim NegValue As Boolean
        If Degrees.StartsWith("-") Then NegValue = True
        Degrees = Degrees.Replace("-", String.Empty)

        If Latitude = True Then
            ' Mid keeps the leftmost digits, so an over-long value is cut, for example "1234"
            ' becomes "123".
            Degrees = Mid(Degrees, 1, 2).PadLeft(2, "0")
        Else
            Degrees = Mid(Degrees, 1, 3).PadLeft(3, "0")
        End If

        Minutes = Mid(Minutes, 1, 2).PadLeft(2, "0")
        Dim NewString As String
        'remove any decimals
        Dim stringarray() = Seconds.Split("."c)
        ' Only the first two digits of whole seconds are kept, so "123.4" becomes "12.4" and then
        ' "1240".
        stringarray(0) = Mid(stringarray(0), 1, 2)
        If stringarray.Length > 1 Then
            Seconds = stringarray(0) & "." & stringarray(1)
        Else
            Seconds = stringarray(0)
        End If
        'force the sec XX.XX
        Seconds = Format(CDbl(Seconds), "00.00").Replace(".", String.Empty)

        NewString = Degrees & Minutes & Seconds
        If NegValue = False Then
            If Latitude = True Then NewString &= "N" Else NewString &= "E"
        Else
            If Latitude = True Then NewString &= "S" Else NewString &= "W"
        End If
        ' An all-zero longitude with E is always returned as W.
        Return NewString.Replace("000000000E", "000000000W")
    End Function

End Module
