' Converts values between their stored form and the text shown in the form's controls: system type
' names, fleet map codes, frequency strings and on/off flags. Where both directions exist,
' DirectionToControl picks the direction. Option Compare Text makes the string = comparisons here
' case-insensitive. The String.Replace chains still match case exactly.
Option Compare Text

Imports BluetoothProxy.Common_Proxy
Imports System.ComponentModel
Imports System.IO.Ports
Imports BluetoothProxy.Bluetooth_BJ_UV82
Imports Newtonsoft.Json
Imports RalsaNor1.BluetoothMaster
Imports RalsaNor1.USB_IO

Partial Public Class DynamicDatabase_C
    Inherits BaseForm

    ''' <summary>
    ''' Holds components that Dispose releases before the base form is disposed.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Returns True only when Index falls inside Data and that element is not blank after trimming.
    ''' </summary>
    Private Function LengthAndStringEmptyOK(Index As Integer, Data As String()) As Boolean
        If Data.Length > Index AndAlso Not Data(Index).Trim = String.Empty Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Replacements run in order, so the longer "NxdnOneFrequency" is rewritten before the bare
    ''' "Nxdn" rule. Because Replace is case-sensitive, the result "NXDN One Frequency" is not
    ''' matched again. An input with no listed name is returned unchanged.
    ''' </summary>
    Public Function ConvertSystemType(Value As String, DirectionToControl As Boolean) As String
        If Value Is Nothing Then Return String.Empty

        Dim res As String = String.Empty

        If DirectionToControl Then
            res = Value.Replace("Conventional", "Conventional") _
                  .Replace("P25Standard", "P25 Trunk") _
                  .Replace("P25X2_TDMA", "P25 X2-TDMA") _
                  .Replace("P25OneFrequency", "P25 One Frequency") _
                  .Replace("Motorola", "Motorola") _
                  .Replace("MotoTrbo", "MotoTRBO") _
                  .Replace("DmrOneFrequency", "DMR One Frequency") _
                  .Replace("NxdnOneFrequency", "NXDN One Frequency") _
                  .Replace("Nxdn", "NXDN Trunk") _
                  .Replace("Edacs", "EDACS") _
                  .Replace("Ltr", "LTR")
        Else
            ' "NXDN One Frequency" must be handled before "NXDN Trunk", mirroring the order used
            ' in the other direction.
            res = Value.Replace("Conventional", "Conventional") _
                  .Replace("P25 Trunk", "P25Standard") _
                  .Replace("P25 X2-TDMA", "P25X2_TDMA") _
                  .Replace("P25 One Frequency", "P25OneFrequency") _
                  .Replace("Motorola", "Motorola") _
                  .Replace("MotoTRBO", "MotoTrbo") _
                  .Replace("DMR One Frequency", "DmrOneFrequency") _
                  .Replace("NXDN One Frequency", "NxdnOneFrequency") _
                  .Replace("NXDN Trunk", "Nxdn") _
                  .Replace("EDACS", "Edacs") _
                  .Replace("LTR", "Ltr")
        End If

        Return res

    End Function

    Private Function ConvertFleetMap(Value As String, DirectionToControl As Boolean) As String
        If Value Is Nothing Then Return String.Empty

        Dim res As String = String.Empty

        If DirectionToControl Then
            ' Each hex letter becomes its decimal value and the result gets an "S-" prefix, e.g.
            ' "A" becomes "S-10".
            res = "S-" & Value.Replace("A", "10") _
            .Replace("B", "11") _
            .Replace("C", "12") _
            .Replace("D", "13") _
            .Replace("E", "14") _
            .Replace("F", "15")
        Else
            ' Reverses the forward mapping: "S-14" loses its prefix to give "14", which then
            ' becomes "E".
            res = Value.Replace("S-", String.Empty) _
            .Replace("10", "A") _
            .Replace("11", "B") _
            .Replace("12", "C") _
            .Replace("13", "D") _
            .Replace("14", "E") _
            .Replace("15", "F")
        End If

        Return res
    End Function

    Public Function FormatFreq4_C(str1 As String) As String
        ' Val reads the leading number, and the dot is then dropped, e.g. "146.52" becomes
        ' "146.520000" and then "146520000".
        Dim res As String = Format(Val(str1), "0.000000")
        Return res.Replace(".", String.Empty)
    End Function

    Private Function FormatSpaceFreq1_C(str1 As String) As String
        If Common_PS_RF.IsNumericStr(str1) Then
            ' Divides by 1000, so "12500" gives "12.500". Anything the numeric check rejects
            ' yields "0.000".
            Dim tmp As Double = CDbl(str1) / 1000
            str1 = Format(tmp, "0.000")
        Else
            str1 = "0.000"
        End If
        Return str1
    End Function

    Public Function FormatSpaceFreq2_C(str1 As String) As String
        ' A non-numeric input gives Val 0, so the result is "0.000".
        Dim res As String = Format(Val(str1), "0.000")
        Return res
    End Function

    Private Function ToBool_C(value As Object) As Boolean
        If value Is Nothing Then Return False

        ' Under Option Compare Text, "on" or "ON" also count as true.
        If value.ToString = "On" OrElse
           value.ToString = "1" Then
            Return True
        End If
        Return False
    End Function

    Public Function ToBoolString_C(value As Object) As String
        ' Nothing gives "0", unlike the "On"/"Off" returned for every other input. "1", "-1",
        ' "true" and "on" in any case map to "On".
        If value Is Nothing Then Return "0"

        If value.ToString = "1" OrElse
           value.ToString = "-1" OrElse
           value.ToString.ToUpper = "TRUE" OrElse
           value.ToString.ToUpper = "ON" Then
            Return "On"
        End If
        Return "Off"
    End Function

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(disposing As Boolean)
        Try
            ' Components are released only on an explicit dispose. The base form is still disposed
            ' even if that step throws.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
