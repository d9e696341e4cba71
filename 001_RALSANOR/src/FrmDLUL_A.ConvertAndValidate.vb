' Turns scanner settings read from a report as text into short codes for the radio model in
' Main._RadioType. The Validation functions normalize raw report text into the labels the Convert
' functions match: ValidationTrunkType and ValidationICall feed ConvertULTrunk, and
' ValidationTrunkType with ValidationCCPlan feeds ConvertULTrunkCCPlan. Unrecognized input becomes
' an empty string at either stage, while LookupPreset returns Nothing instead. Option Compare Text
' makes the = and Select Case comparisons here case-insensitive, but String.Contains and
' String.Replace stay case-sensitive.
Option Compare Text
Option Explicit On
Imports System.Windows.Forms.ListViewItem

Partial Public Class FrmDLUL_A
    Inherits BaseForm


#Region "Function - Convert"
    ''' <summary>
    ''' Maps a trunk type label from ValidationTrunkType, or an I-Call setting from ValidationICall,
    ''' to a one-character code for the current model. Both kinds share one table, so "ON" and
    ''' "MOTOROLA TYPE 2 800" both give "1", and the caller must know which kind it passed. Any
    ''' other model or label falls through to String.Empty.
    ''' </summary>
    Private Function ConvertULTrunk(ByVal str1 As String) As String
        Select Case Main._RadioType

            Case Main.RadioType.BC250D, Main.RadioType.BC785D
                Select Case str1
                    Case "MOTOROLA TYPE 1"          : Return "2"
                    Case "MOTOROLA TYPE 2 800"      : Return "1"
                    Case "MOTOROLA TYPE 2 900"      : Return "3"
                    Case "MOTOROLA TYPE 2 VHF"      : Return "5"
                    Case "MOTOROLA TYPE 2 UHF"      : Return "4"
                    Case "EDACS WIDE"               : Return "6"
                    Case "EDACS NARROW"             : Return "7"
                    Case "EDACS SCAT"               : Return "8"
                    Case "LT"                       : Return "9"
                    Case "ON"                       : Return "1"
                    Case "OFF"                      : Return "2"
                    Case "ONLY"                     : Return "3"
                End Select

            Case Main.RadioType.BC296D, Main.RadioType.BC796D
                Select Case str1
                    Case "MOTOROLA TYPE 2 / P25 800": Return "1"
                    Case "MOTOROLA TYPE 1"          : Return "2"
                    Case "MOTOROLA TYPE 2 / P25 900": Return "3"
                    Case "MOTOROLA TYPE 2 / P25 VHF": Return "5"
                    Case "MOTOROLA TYPE 2 / P25 UHF": Return "4"
                    Case "EDACS WIDE"               : Return "6"
                    Case "EDACS NARROW"             : Return "7"
                    Case "EDACS SCAT"               : Return "8"
                    Case "LT"                       : Return "9"
                    ' Both custom types share code "0".
                    Case "MOTOROLA TYPE 1 CUSTOM", "MOTOROLA TYPE 2 CUSTOM": Return "0"
                    Case "ON"                       : Return "1"
                    Case "OFF"                      : Return "2"
                    Case "ONLY"                     : Return "3"
                End Select

            ' This model has no EDACS SCAT entry, so LT is "8" here rather than "9".
            Case Main.RadioType.BC780XLT
                Select Case str1
                    Case "MOTOROLA TYPE 1"          : Return "2"
                    Case "MOTOROLA TYPE 2 800"      : Return "1"
                    Case "MOTOROLA TYPE 2 900"      : Return "3"
                    Case "MOTOROLA TYPE 2 VHF"      : Return "5"
                    Case "MOTOROLA TYPE 2 UHF"      : Return "4"
                    Case "EDACS WIDE"               : Return "6"
                    Case "EDACS NARROW"             : Return "7"
                    Case "LT"                       : Return "8"
                    Case "ON"                       : Return "1"
                    Case "OFF"                      : Return "2"
                    Case "ONLY"                     : Return "3"
                End Select

        End Select
        Return String.Empty
    End Function
    ''' <summary>
    ''' Picks the control-channel plan code. trunktype must be the upper-case label from
    ''' ValidationTrunkType, since Contains is case-sensitive even under Option Compare Text. For
    ''' example, "MOTOROLA TYPE 2 / P25 900" takes the ON/OFF branch, so "ON" gives "1" and anything
    ''' else gives "2". Other types map "PLAN 1" through "PLAN 4" onto "1" through "4", and any
    ''' other value, including empty or "OFF", gives "5". A Nothing trunktype throws.
    ''' </summary>
    Private Function ConvertULTrunkCCPlan(ByVal str1 As String, ByVal trunktype As String) As String

        If trunktype.Contains("900") OrElse trunktype.Contains("CUSTOM") Then
            Select Case str1
                Case "ON" : Return "1"
                Case Else : Return "2"
            End Select
        Else
            Select Case str1
                Case "PLAN 1" : Return "1"
                Case "PLAN 2" : Return "2"
                Case "PLAN 3" : Return "3"
                Case "PLAN 4" : Return "4"
                Case Else     : Return "5"
            End Select
        End If

    End Function
    ''' <summary>
    ''' Returns eight two-digit strings for preset numbers "1" to "16". Any other value, including
    ''' "0" or padded text, leaves str as Nothing, so callers must check before indexing.
    ''' </summary>
    Private Function LookupPreset(ByVal Preset As String) As String()
        Dim str() As String = Nothing
        Select Case Preset
            Case "1"   : str = {"11","11","11","11","11","11","11","11"}
            Case "2"   : str = {"04","04","04","04","04","04","04","04"}
            Case "3"   : str = {"04","04","04","04","04","04","12","12"}
            Case "4"   : str = {"12","12","04","04","04","04","04","04"}
            Case "5"   : str = {"04","04","12","12","04","04","04","04"}
            Case "6"   : str = {"03","10","04","04","12","12","12","12"}
            Case "7"   : str = {"10","10","11","04","04","04","04","04"}
            Case "8"   : str = {"01","01","02","02","03","03","04","04"}
            Case "9"   : str = {"04","04","00","00","00","00","00","00"}
            Case "10"  : str = {"00","00","00","00","00","00","04","04"}
            Case "11"  : str = {"04","00","00","00","00","00","00","00"}
            Case "12"  : str = {"00","00","00","00","00","00","00","04"}
            Case "13"  : str = {"03","03","11","04","04","00","00","00"}
            Case "14"  : str = {"04","03","10","04","04","04","12","12"}
            Case "15"  : str = {"04","04","04","11","11","00","12","12"}
            Case "16"  : str = {"03","10","10","11","00","00","12","12"}
        End Select
        Return str
    End Function
#End Region

#Region "Function - Validation"
    ''' <summary>
    ''' Accepts only exact trunk type spellings from the report and rewrites them into
    ''' ConvertULTrunk's labels. There is no Trim here, so padded text fails. ToUpper comes before
    ''' Replace because the = tests ignore case but Replace does not; for example, "type2 vhf"
    ''' passes, becomes "TYPE2 VHF", then "MOTOROLA TYPE 2 VHF".
    ''' </summary>
    Private Function ValidationTrunkType(ByVal str1 As String) As String
        Select Case Main._RadioType

            Case Main.RadioType.BC250D, Main.RadioType.BC785D
                If str1 = "TYPE1" OrElse
                   str1 = "TYPE2 800" OrElse
                   str1 = "TYPE2 900" OrElse
                   str1 = "TYPE2 VHF" OrElse
                   str1 = "TYPE2 UHF" OrElse
                   str1 = "EDCS WIDE" OrElse
                   str1 = "EDCS NARROW" OrElse
                   str1 = "EDCS SCT." OrElse
                   str1 = "LT" Then
                    Return str1.ToUpper.Replace("TYPE", "MOTOROLA TYPE ").Replace("EDCS", "EDACS").Replace("SCT.","SCAT")
                Else
                    Return String.Empty
                End If

            Case Main.RadioType.BC296D, Main.RadioType.BC796D
                If str1 = "TYPE1" OrElse
                   str1 = "TYPE2/P25 800" OrElse
                   str1 = "TYPE2/P25 900" OrElse
                   str1 = "TYPE2/P25 VHF" OrElse
                   str1 = "TYPE2/P25 UHF" OrElse
                   str1 = "EDCS WIDE" OrElse
                   str1 = "EDCS NARROW" OrElse
                   str1 = "EDCS SCT." OrElse
                   str1 = "LT" OrElse
                   str1 = "TYPE1 CUSTOM" OrElse
                   str1 = "TYPE2 CUSTOM" Then
                    ' "TYPE2/P25 900" becomes "MOTOROLA TYPE 2/P25 900" and then "MOTOROLA TYPE 2
                    ' / P25 900". "EDCS SCT." becomes "EDACS SCAT".
                    Return str1.ToUpper.Replace("TYPE", "MOTOROLA TYPE ").Replace("/", " / ").Replace("EDCS", "EDACS").Replace("SCT.", "SCAT")
                Else
                    Return String.Empty
                End If

            Case Main.RadioType.BC780XLT
                If str1 = "TYPE1" OrElse
                   str1 = "TYPE2 800" OrElse
                   str1 = "TYPE2 900" OrElse
                   str1 = "TYPE2 VHF" OrElse
                   str1 = "TYPE2 UHF" OrElse
                   str1 = "EDCS WIDE" OrElse
                   str1 = "EDCS NARROW" OrElse
                   str1 = "LT" Then
                    Return str1.ToUpper.Replace("TYPE", "MOTOROLA TYPE ").Replace("EDCS", "EDACS")
                Else
                    Return String.Empty
                End If
        End Select
        Return String.Empty
    End Function
    Private Function ValidationDelay(ByVal str1 As String) As String
        str1 = str1.Trim.ToUpper
        Select Case Main._RadioType
            Case Main.RadioType.BC250D, Main.RadioType.BC785D
                If str1 = "ON" OrElse str1 = "OFF" Then
                    ' On these models "ON" becomes "2" and "OFF" becomes "NONE". "OFF" holds no
                    ' "ON", so the first Replace leaves it alone.
                    Return str1.Replace("ON", "2").Replace("OFF", "NONE")
                Else
                    Return String.Empty
                End If

            Case Main.RadioType.BC296D, Main.RadioType.BC796D
                If str1 = "1 SECOND" OrElse
                   str1 = "2 SECONDS" OrElse
                   str1 = "4 SECONDS" OrElse
                   str1 = "INFINITE" OrElse
                   str1 = "-2 SECONDS" OrElse
                   str1 = "-5 SECONDS" OrElse
                   str1 = "-10 SECONDS" OrElse
                   str1 = "NONE" Then
                    ' " SECONDS" must be removed before " SECOND", or "2 SECONDS" would become
                    ' "2S". In this order it gives "2", "1 SECOND" gives "1" and "-10 SECONDS"
                    ' gives "-10", while "INFINITE" and "NONE" pass unchanged.
                    Return str1.Replace(" SECONDS", "").Replace(" SECOND", "")
                Else
                    Return String.Empty
                End If

            Case Main.RadioType.BC780XLT
                ' BC780XLT takes no delay value, so every input yields empty.
                Return String.Empty

        End Select
        Return String.Empty
    End Function
    Private Function ValidationCCPlan(ByVal str1 As String) As String
        str1 = str1.Trim.ToUpper
        If str1 = "OFF" OrElse
           str1 = "ON" OrElse
           str1 = "PLAN1" OrElse
           str1 = "PLAN2" OrElse
           str1 = "PLAN3" OrElse
           str1 = "PLAN4" Then
            ' "PLAN3" becomes "PLAN 3", the form ConvertULTrunkCCPlan matches, while "ON" and
            ' "OFF" pass as they are.
            Return str1.Replace("PLAN", "PLAN ")
        Else
            Return String.Empty
        End If
    End Function

    ''' <summary>
    ''' True when the report shows the option as TrueValue ("ON", "DETECT", "AFS", ...).
    ''' </summary>
    Private Function ValidateVar(ByVal str1 As String, ByVal TrueValue As String) As Boolean
        ' Trim drops padding around the report value before comparing, so " on " counts as "ON".
        Return str1.Trim.ToUpper = TrueValue
    End Function

    ''' <summary>
    ''' The I-Call setting as ConvertULTrunk matches it: "ON", "OFF" or "ONLY", else empty.
    ''' </summary>
    Private Function ValidationICall(ByVal str1 As String) As String
        ' Trimming and upper-casing returns the setting in the exact spelling ConvertULTrunk
        ' lists.
        str1 = str1.Trim.ToUpper
        If str1 = "ON" OrElse str1 = "OFF" OrElse str1 = "ONLY" Then Return str1
        Return String.Empty
    End Function

    ''' <summary>
    ''' The tone command for a channel's stored tone: "CS" and the CTCSS frequency in whole Hz as
    ''' three digits (the form the download reads back), "DS" and a DCS code, or "CS000" for none.
    ''' </summary>
    Private Function ULToneCodeConversion_A(ByVal Tone As String) As String
        Dim s As String = General.ImportValidationToneConversion_A(Tone)
        If s = "OFF" Then Return "CS000"
        ' Any value containing a dot is taken as a CTCSS frequency. Val reads its leading number
        ' and Floor drops the fraction, so "88.5" gives 88 and "CS088".
        If s.Contains(".") Then Return "CS" & CInt(Math.Floor(Val(s))).ToString("000")
        ' Everything else is passed through after "DS" as a DCS code.
        Return "DS" & s
    End Function
#End Region


End Class
