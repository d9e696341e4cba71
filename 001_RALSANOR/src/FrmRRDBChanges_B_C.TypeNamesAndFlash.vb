' Makes string comparisons in this file case-insensitive. The two lookup functions turn a trunking
' system's type and flavor codes, and a voice code, into display names, falling back to text that
' includes the unmatched code. FlashLabel runs a self-repeating blink of Label3 for as long as its
' text reads "Differences Found". It uses the form's _FlashLabelRunning flag so that only one
' blink loop runs at a time.
Option Compare Text

Imports System.Drawing.Drawing2D

Partial Public Class FrmRRDBChanges_B_C
    Inherits BaseForm

#Region "Private Functions"

    ''' <summary>
    ''' The outer Select picks the system family from Type. Only families 1, 2, 3, 8, 11 and 12 look
    ''' at Flavor to pick a variant. For example, Type "2" with Flavor "10" gives "EDACS
    ''' Narrowband", and Type "1" with Flavor "99" gives "Motorola Unknown - Flavor = 99".
    ''' </summary>
    Private Function GetTypeFlavor(ByVal Type As String, ByVal Flavor As String) As String

        Select Case Type
            Case "1"
                Select Case Flavor
                    Case "1" : Return "Motorola Type I"
                    Case "2" : Return "Motorola Type II"
                    Case "3" : Return "Motorola Type IIi Hybrid"
                    Case "4" : Return "Motorola Type II SmartZone"
                    Case "5" : Return "Motorola Type II SmartZone Omnilink"
                    Case "23" : Return "Motorola Type II VOC"
                    Case "24" : Return "Motorola Type II SmartNet"
                    ' An unlisted flavor within a known family still returns the family name, with
                    ' the raw flavor appended so it can be identified.
                    Case Else : Return "Motorola Unknown - Flavor = " & Flavor
                End Select
            Case "2"
                Select Case Flavor
                    Case "6" : Return "EDACS Standard"
                    Case "7" : Return "EDACS Standard w/ESK"
                    Case "8" : Return "EDACS Standard Networked"
                    Case "9" : Return "EDACS Standard Networked w/ESK"
                    Case "10" : Return "EDACS Narrowband"
                    Case "11" : Return "EDACS Narrowband Networked"
                    Case "22" : Return "EDACS SCAT"
                    Case "40" : Return "EDACS Extended Addressing w/ESK"
                    Case Else : Return "EDACS Unknown - Flavor = " & Flavor
                End Select
            Case "3"
                Select Case Flavor
                    Case "6" : Return "LTR Standard"
                    Case "12" : Return "LTR Standard"
                    Case "13" : Return "LTR Multinet"
                    Case "14" : Return "LTR Passport"
                    Case "15" : Return "LTR Standard And Passport"
                    Case "34" : Return "LTR Net"
                    Case Else : Return "LTR Unknown - Flavor = " & Flavor
                End Select
            Case "8"
                Select Case Flavor
                    Case "20" : Return "Project 25 Phase I"
                    Case "30" : Return "Project 25 Motorola X2-TDMA"
                    Case "33" : Return "Project 25 Phase II"
                    Case Else : Return "Project Unknown - Flavor = " & Flavor
                End Select
            Case "11"
                Select Case Flavor
                    Case "29" : Return "NXDN"
                    Case "36" : Return "NXDN IDAS Type D"
                    Case "42" : Return "NXDN NEXEDGE"
                    Case "44" : Return "NXDN IDAS Type C"
                    Case Else : Return "NXDN Unknown - Flavor = " & Flavor
                End Select
            Case "12"
                Select Case Flavor
                    Case "31" : Return "DMR Motorola Capacity Plus Single Site (TRBO)"
                    Case "32" : Return "DMR Motorola Connect Plus (TRBO)"
                    Case "37" : Return "DMR Motorola Capacity Plus Multi Site (TRBO)"
                    Case "38" : Return "DMR Tier 3"
                    Case "41" : Return "DMR Hytera XPT"
                    Case "43" : Return "DMR Conventional Networked"
                    Case Else : Return "DMR Unknown - Flavor = " & Flavor
                End Select
            ' These families ignore Flavor and return a fixed name.
            Case "4" : Return "MPT-1327"
            Case "5" : Return "TETRA"
            Case "6" : Return "Midland CMS"
            Case "7" : Return "OpenSky"
            Case "9" : Return "iDEN"
            Case "10" : Return "SmarTrunk"
            Case "11" : Return "NXDN"
            ' Type 90 is the one fixed-name family that still shows the flavor.
            Case "90" : Return "Other - Flavor = " & Flavor

            ' Any unlisted type returns both raw codes, for example "Unknown - Type = 13 Flavor =
            ' 5".
            Case Else : Return "Unknown - Type = " & Type & " Flavor = " & Flavor

        End Select

    End Function

    ''' <summary>
    ''' Maps a voice-mode code to its label. Several codes share the same label, and any unlisted
    ''' code, including an empty one, returns "Unknown".
    ''' </summary>
    Private Function GetVoice(ByVal Type As String) As String

        Select Case Type
            Case "1" : Return "Analog"
            Case "2" : Return "Analog And APCO-25 Common Air Interface"
            Case "3" : Return "APCO-25 Common Air Interface Exclusive"
            Case "4" : Return "VSELP And Analog"
            Case "5" : Return "VSELP Exclusive"
            Case "6" : Return "Analog"
            Case "7" : Return "ProVoice Exclusive"
            Case "8" : Return "ProVoice And Analog"
            Case "9" : Return "AEGIS And Analog"
            Case "10" : Return "AEGIS Exclusive"
            Case "11" : Return "Analog"           ' Mobile Data Terminal
            Case "12" : Return "Analog"           ' State Police and Fire Rescue-Squads
            Case "13" : Return "Tetra Digital"
            Case "14" : Return "Analog"           ' Corrections - Gated Analog with CI However - Remain scanable in Analog (Clear)
            Case "15" : Return "TDMA Digital"
            Case "16" : Return "APCO-25 Common Air Interface Exclusive"
            Case "19" : Return "Analog"           ' State Police and Fire Rescue-Squads
            Case "21" : Return "Analog"           ' State Police - Interoperable with FirstNet
            Case "22" : Return "Other Digital"
            Case "23" : Return "iDEN TDMA"
            Case "24" : Return "Analog"           ' EDACS Intercept - gated analog with CI - backup for >19 just remains scanable in Analog
            Case "26" : Return "Analog And APCO-25 Common Air Interface"
            Case "27" : Return "NXDN Digital"
            Case "28" : Return "NXDN Digital"
            Case "29" : Return "DMR"
            Case "33" : Return "Analog And NXDN Digital"
            Case Else : Return "Unknown"
        End Select

    End Function

    ''' <summary>
    ''' Async Sub, so callers fire and forget it and cannot await it. The code up to the first Await
    ''' runs synchronously, so the flag is already set before a second call can test it.
    ''' </summary>
    Private Async Sub FlashLabel()

        ' A second call while a loop is running returns at once instead of starting another
        ' blinker.
        If _FlashLabelRunning = True Then Exit Sub

        While True

            _FlashLabelRunning = True

            ' Blinks at 500 ms, so a change to the label text is noticed up to about half a second
            ' later.
            Await Task.Delay(500)

            Label3.Visible = If(Label3.Visible = True, False, True)

            ' Under Option Compare Text this match ignores case. As long as the text matches, the
            ' loop keeps toggling visibility.
            If Label3.Text = "Differences Found" Then
            Else
                ' Once the text changes, the label is left visible rather than stranded in a
                ' hidden phase.
                Label3.Visible = True
                Exit While
            End If

        End While

        ' Cleared only after the loop ends, so FlashLabel can be started again later.
        _FlashLabelRunning = False

    End Sub

#End Region

End Class
