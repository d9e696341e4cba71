' Form logic for the search-mode radio buttons and their input fields, keystroke filters, and the
' id lookup box. The id lookup either runs an aid through Button132_Click or fetches trunked
' system data for a sid, and can also open the matching database web page. The rest converts
' numeric trunked-system type, flavor and voice codes into text, bins frequency lists by band, and
' runs test routines that call the RadioReference API and write tallies through Test.d. Option
' Compare Text makes the string = and Select Case comparisons here case-insensitive. It does not
' change String methods such as StartsWith.
Option Compare Text

Imports com.radioreference.api

Partial Public Class FrmImportRR_A_B_C_D
    Inherits BaseForm

    ''' <summary>
    ''' The handler runs for each of the three buttons whose Checked state changes, so it can run
    ''' more than once per click. Each run rebuilds the whole layout from whichever button is
    ''' checked, so repeat runs give the same result. Button2002 is disabled on every mode change,
    ''' so it must be re-enabled by later code before it can be used again.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2001.CheckedChanged, RadioButton2002.CheckedChanged, RadioButton2003.CheckedChanged

        Button2002.Enabled = False

        If RadioButton2001.Checked Then
            Label2001.Text = "Zip Code"
            Label2001.Enabled = True
            ' Zip mode shows the zip box and hides the callsign box, so only one of the two is on
            ' screen at a time.
            TextBox2001Zip.Visible = True
            TextBox2001Zip.Enabled = True
            TextBox2001Call.Visible = False
            Label2002.Enabled = False
            Label2003.Enabled = False
            Label2004.Enabled = False
            Label2005.Enabled = False
            TextBox2002.Enabled = False
            TextBox2003.Enabled = False
            TextBox2004.Enabled = False
            ComboBox2001.Enabled = False
        ElseIf RadioButton2002.Checked Then
            Label2001.Text = "Callsign"
            Label2001.Enabled = True
            TextBox2001Zip.Visible = False
            TextBox2001Call.Visible = True
            TextBox2001Call.Enabled = True
            Label2002.Enabled = False
            Label2003.Enabled = False
            Label2004.Enabled = False
            Label2005.Enabled = False
            TextBox2002.Enabled = False
            TextBox2003.Enabled = False
            TextBox2004.Enabled = False
            ComboBox2001.Enabled = False
        ElseIf RadioButton2003.Checked Then
            ' The third mode blanks and disables Label2001 and disables both first-field boxes
            ' without changing their Visible state. Whichever box was showing stays visible but
            ' greyed out.
            Label2001.Text = String.Empty
            Label2001.Enabled = False
            TextBox2001Zip.Enabled = False
            TextBox2001Call.Enabled = False
            Label2002.Enabled = True
            Label2003.Enabled = True
            Label2004.Enabled = True
            Label2005.Enabled = True
            TextBox2002.Enabled = True
            TextBox2003.Enabled = True
            TextBox2004.Enabled = True
            ComboBox2001.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Setting e.Handled to the filter's result drops the key whenever the filter reports True.
    ''' These two boxes also accept dash and plus, which TextBox2004 does not.
    ''' </summary>
    Private Sub TextBox2002_3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox2003.KeyPress, TextBox2002.KeyPress
        e.Handled = General.TextBoxNumbersAndDashPeriodPlusOnly(e)
    End Sub

    Private Sub TextBox2004_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox2004.KeyPress
        e.Handled = General.TextBoxNumbersAndPeriodOnly(e)
    End Sub

#Region "RadioReferenceAPI Starting Point - Section I"

    '*******************************************
    '*
    '*         RadioReference API - Section I 
    '*
    '*******************************************

    Private Sub RadioButton6001_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton6001.CheckedChanged

        ' Only RadioButton6001 is wired to this handler, but unchecking it also raises its
        ' CheckedChanged event, so the label follows either choice. Button6001_Click and
        ' Button6002_Click later read this label text for their messages and to pick the lookup.
        If RadioButton6001.Checked Then
            Label6001.Text = "aid ="

        ElseIf RadioButton6002.Checked Then
            Label6001.Text = "sid ="
        End If

    End Sub

    Private Sub Button6001_Click(sender As Object, e As EventArgs) Handles Button6001.Click

        ' On Error Resume Next also covers errors raised inside the called routines. If
        ' RetriveDataTrunking fails, Common_Enable still runs and the form is not left disabled.
        On Error Resume Next

        ' Without AuthInfo1 the click does nothing and shows no message.
        If AuthInfo1 Is Nothing Then

            Exit Sub

        End If

        If TextBox6001.Text.Trim = String.Empty Then

            TextBox6001.Focus()

            ' The field name comes from the label with " =" removed. For example, "aid =" produces
            ' "aid Must Contain A Value".
            Common_PS_RF.Message(Me, String.Concat(Label6001.Text.Replace(" =", String.Empty), " Must Contain A Value"), False)

        Else

            If RadioButton6001.Checked Then

                ' The trimmed aid is stored in Button131.Tag before Button132_Click is invoked
                ' directly with Nothing for sender and e. That order must be kept, because the tag
                ' is set first.
                Button131.Tag = TextBox6001.Text.Trim

                Button132_Click(Nothing, Nothing)

            ElseIf RadioButton6002.Checked Then

                ' The sid fetch is bracketed by Common_Disable and Common_Enable. Controls stay
                ' disabled while the synchronous call with code 7 runs.
                Common_Disable()

                RetriveDataTrunking(7, TextBox6001.Text.Trim)

                Common_Enable()

            End If

        End If

    End Sub

    Private Sub Button6002_Click(sender As Object, e As EventArgs) Handles Button6002.Click

        ' The emptiness check here compares the untrimmed text, unlike Button6001_Click. Only the
        ' id appended to the page address is trimmed.
        If TextBox6001.Text = String.Empty Then

            TextBox6001.Focus()

            Common_PS_RF.Message(Me, String.Concat(Label6001.Text.Replace(" =", String.Empty), " Must Contain A Value"), False)

        Else

            ' The page type is chosen from the label's prefix set by
            ' RadioButton6001_CheckedChanged. The trimmed id is appended to the database's aid or
            ' sid path. If the label starts with neither prefix, nothing opens.
            If Label6001.Text.StartsWith("aid") Then

                General.WebPage("https://www.radioreference.com/db/aid/" & TextBox6001.Text.Trim)

            ElseIf Label6001.Text.StartsWith("sid") Then

                General.WebPage("https://www.radioreference.com/db/sid/" & TextBox6001.Text.Trim)

            End If

        End If

    End Sub

    Private Sub TextBox6001_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox6001.KeyPress
        ' This box accepts digits only, so ids cannot contain separators.
        e.Handled = Common_PS_RF.TextBoxNumbersOnly(e)
    End Sub

#End Region

#Region "Test Routines"

    ''' <summary>
    ''' The function splits a comma-separated frequency list, counts entries per band, and returns
    ''' the code of the busiest band as a string from "0" to "5". "0" means nothing fell in any
    ''' band. Values below 25, between 512 and 764, or above 956 are ignored.
    ''' </summary>
    Private Function AnalyseFreqs(ByVal freqs As String) As String

        On Error Resume Next

        Dim i As Integer
        Dim Nums As Double

        Dim Count25To319 As Integer
        Dim Count320To512 As Integer
        Dim Count764To893 As Integer
        Dim Count894To956 As Integer
        Dim Count851To865 As Integer

        Dim arr() As String = freqs.Split(",")

        For i = 0 To arr.Length - 1

            ' The string is converted to Double implicitly using the current culture. Under On
            ' Error Resume Next, a piece that fails to convert leaves Nums at its previous value,
            ' which is then binned again. On the first piece that value is 0, which falls in no
            ' band, so an empty input string returns "0".
            Nums = arr(i)

            If Nums >= 25 AndAlso Nums <= 319.9999 Then

                Count25To319 += 1

            ElseIf Nums >= 320 AndAlso Nums <= 512 Then

                Count320To512 += 1

            ElseIf Nums >= 764 AndAlso Nums <= 893.9999 Then

                ' Inside 764–893.9999, the 851.0125–865.98 window is split out as its own band. A
                ' value in that window is counted only when its text form is exactly 8 characters
                ' long. For example, 851.0125 gives "851.0125" and counts, while 851.5 gives
                ' "851.5" and is counted in no band at all.
                If Nums >= 851.0125 AndAlso Nums <= 865.98 Then

                    If Nums.ToString.Length = 8 Then

                        Count851To865 += 1

                    End If

                Else

                    Count764To893 += 1

                End If

            ElseIf Nums >= 894 AndAlso Nums <= 956 Then

                Count894To956 += 1

            End If

        Next

        If Count25To319 = 0 AndAlso Count320To512 = 0 AndAlso Count764To893 = 0 AndAlso Count851To865 = 0 AndAlso Count894To956 = 0 Then

            Return "0"

        ElseIf Count25To319 >= Count320To512 AndAlso Count25To319 >= Count764To893 AndAlso Count25To319 >= Count851To865 AndAlso Count25To319 >= Count894To956 Then

            Return "1"

        ElseIf Count320To512 >= Count25To319 AndAlso Count320To512 >= Count764To893 AndAlso Count320To512 >= Count851To865 AndAlso Count320To512 >= Count894To956 Then

            Return "2"

        ElseIf Count764To893 >= Count25To319 AndAlso Count764To893 >= Count320To512 AndAlso Count764To893 >= Count851To865 AndAlso Count764To893 >= Count894To956 Then

            Return "3"

        ElseIf Count851To865 >= Count25To319 AndAlso Count851To865 >= Count320To512 AndAlso Count851To865 >= Count764To893 AndAlso Count851To865 >= Count894To956 Then

            Return "4"

        ElseIf Count894To956 >= Count25To319 AndAlso Count894To956 >= Count320To512 AndAlso Count894To956 >= Count764To893 AndAlso Count894To956 >= Count851To865 Then

            Return "5"

        Else

            Return "0"

        End If

    End Function

    ''' <summary>
    ''' Type selects the system family, and only families 1, 2, 3, 8, 11 and 12 look at Flavor.
    ''' Unmatched codes return text that carries the raw numbers, for example ("2", "99") gives
    ''' "EDACS Unknown - Flavor = 99". Type "90" returns the Other text with the flavor.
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

                    ' LTR flavors 6 and 12 both map to "LTR Standard".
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

            ' Type "11" is matched here first, so every type 11 result comes from this nested
            ' Select.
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

            Case "4" : Return "MPT-1327"
            Case "5" : Return "TETRA"
            Case "6" : Return "Midland CMS"
            Case "7" : Return "OpenSky"
            Case "9" : Return "iDEN"
            Case "10" : Return "SmarTrunk"
            Case "11" : Return "NXDN"
            Case "90" : Return "Other - Flavor = " & Flavor
            Case Else : Return "Unknown - Type = " & Type & " Flavor = " & Flavor

        End Select

    End Function

    ''' <summary>
    ''' The voice code is translated on its own, without the type. Many codes share "Analog". Any
    ''' unlisted code, such as "17", returns "Unknown".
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
            Case "11" : Return "Analog"
            Case "12" : Return "Analog"
            Case "13" : Return "Tetra Digital"
            Case "14" : Return "Analog"
            Case "15" : Return "TDMA Digital"
            Case "16" : Return "APCO-25 Common Air Interface Exclusive"
            Case "19" : Return "Analog"
            Case "21" : Return "Analog"
            Case "22" : Return "Other Digital"
            Case "23" : Return "iDEN TDMA"
            Case "24" : Return "Analog"
            Case "26" : Return "Analog And APCO-25 Common Air Interface"
            Case "27" : Return "NXDN Digital"
            Case "28" : Return "NXDN Digital"
            Case "29" : Return "DMR"
            Case "33" : Return "Analog And NXDN Digital"
            Case Else : Return "Unknown"

        End Select

    End Function

    Private Sub TestRoutine1()

        ' DoEvents lets pending UI messages run before and after Button1_Click. Button1_Click is
        ' called first, before any API request.
        System.Windows.Forms.Application.DoEvents()

        Button1_Click(Nothing, Nothing)

        Test.d("START")

        Dim Typ As New SortedDictionary(Of String, Integer)
        Dim TpFlVo As New SortedDictionary(Of String, Integer)
        Dim List As New List(Of Integer)

        System.Windows.Forms.Application.DoEvents()

        ' Every system id from 1 to 12784 is requested one at a time. An id that throws, for
        ' example one with no record, is skipped by the empty Catch, and the scan continues.
        For i = 1 To 12784

            Try

                Dim trsDetails As Trs = rr.getTrsDetails(i, AuthInfo1)

                List.Add(i)

                Dim sName As String = trsDetails.sName

                ' Codes are left-padded to width 3 so the SortedDictionary's string ordering
                ' matches numeric order. For example, "  8" sorts before " 12" because a space
                ' sorts before "1".
                Dim sType As String = trsDetails.sType.ToString.PadLeft(3, " ")
                Dim sFlavor As String = trsDetails.sFlavor.ToString.PadLeft(3, " ")
                Dim sVoice As String = trsDetails.sVoice.ToString.PadLeft(3, " ")

                If Typ.ContainsKey(sType) = False Then

                    Typ.Add(sType, 0)

                End If

                Typ(sType) += 1

                ' The combined key joins padded type, flavor and voice with commas. Each distinct
                ' combination gets its own counter, which is created at 0 and then incremented.
                If TpFlVo.ContainsKey(sType & "," & sFlavor & "," & sVoice) = False Then

                    TpFlVo.Add(sType & "," & sFlavor & "," & sVoice, 0)

                End If

                TpFlVo(sType & "," & sFlavor & "," & sVoice) += 1

            Catch ex As Exception

            End Try

            ' Every 50 ids the running totals are printed, so partial results are visible during
            ' the long scan. The same output is printed once more after the loop.
            If i Mod 50 = 0 Then

                Test.d(i)
                Test.d("' Type - Count")

                For Each stu In Typ

                    Test.d("' " & stu.Key & " - " & stu.Value.ToString.PadLeft(5, " "))

                Next

                Test.d("' Type, Flavor, Voice - Count")

                For Each stu In TpFlVo

                    Test.d("' " & stu.Key & " - " & stu.Value.ToString.PadLeft(5, " ")) ' Returns - Key = TypeFlavorVoice, Value = Number

                Next

            End If

        Next

        Test.d("")
        Test.d("' Type - Count")

        For Each stu In Typ

            Test.d("' " & stu.Key & " - " & stu.Value.ToString.PadLeft(5, " "))

        Next

        Test.d("' Type, Flavor, Voice - Count")

        For Each stu In TpFlVo

            Test.d("' " & stu.Key & " - " & stu.Value.ToString.PadLeft(5, " ")) ' Returns - Key = TypeFlavorVoice, Value = Number

        Next

        Test.d("FINISHED")

    End Sub

    Private Sub TestRoutine1_1()

        System.Windows.Forms.Application.DoEvents()

        Button1_Click(Nothing, Nothing)

        Test.d("START")

        ' Three lookups are probed with ids 0 to 99 each. Each result is tallied under a key built
        ' from its code fields and description.
        Dim TypeDescr As New SortedDictionary(Of String, Integer)
        Dim FlavorDescr As New SortedDictionary(Of String, Integer)
        Dim VoiceDescr As New SortedDictionary(Of String, Integer)

        System.Windows.Forms.Application.DoEvents()

        ' One Try covers all three loops. An exception from any API call, or from indexing element
        ' 0 of an empty array, ends all remaining probing. Whatever was tallied up to that point
        ' is still printed below.
        Try

            Dim sVoice, sVoiceDescr, sType, sFlavor, sFlavorDescr, sTypeDescr, sKey As String

            sKey = String.Empty
            sTypeDescr = String.Empty
            sType = String.Empty
            sFlavor = String.Empty
            sFlavorDescr = String.Empty
            sVoice = String.Empty
            sVoiceDescr = String.Empty

            For i = 0 To 99

                Dim rtt() As trsTypeDef = rr.getTrsType(i, AuthInfo1) ' Access trsTypeDef

                ' Only element 0 of each returned array is used. Any further elements in the same
                ' response are not counted.
                If rtt Is Nothing = False Then

                    sType = rtt(0).sType.ToString.PadLeft(3, " ")
                    sTypeDescr = rtt(0).sTypeDescr

                    sKey = sType & ", " & sTypeDescr

                    If TypeDescr.ContainsKey(sKey) = False Then

                        TypeDescr.Add(sKey, 0)

                    End If

                    TypeDescr(sKey) += 1

                End If

            Next

            For i = 0 To 99

                Dim rtf() As trsFlavorDef = rr.getTrsFlavor(i, AuthInfo1)

                If rtf Is Nothing = False Then

                    sType = rtf(0).sType.ToString.PadLeft(3, " ")
                    sFlavor = rtf(0).sFlavor.ToString.PadLeft(3, " ")
                    sFlavorDescr = rtf(0).sFlavorDescr

                    sKey = sType & ", " & sFlavor & ", " & sFlavorDescr

                    If FlavorDescr.ContainsKey(sKey) = False Then

                        FlavorDescr.Add(sKey, 0)

                    End If

                    FlavorDescr(sKey) += 1

                End If

            Next

            For i = 0 To 99

                Dim rtv() As trsVoiceDef = rr.getTrsVoice(i, AuthInfo1)

                If rtv Is Nothing = False Then

                    sType = rtv(0).sType.ToString.PadLeft(3, " ")
                    sVoice = rtv(0).sVoice.ToString.PadLeft(3, " ")
                    sVoiceDescr = rtv(0).sVoiceDescr

                    ' This key joins the voice code and its description with a comma and no space,
                    ' unlike the type and flavor keys.
                    sKey = sType & ", " & sVoice & "," & sVoiceDescr

                    If VoiceDescr.ContainsKey(sKey) = False Then

                        VoiceDescr.Add(sKey, 0)

                    End If

                    VoiceDescr(sKey) += 1

                End If

            Next

        Catch ex As Exception


        End Try

        ' The three tallies are printed after all probing ends or is cut short. Each tally comes
        ' out in sorted key order with its count padded to width 5.
        Test.d("")
        Test.d("' Type, sTypeDescr - Count")

        For Each stu In TypeDescr

            Test.d("' " & stu.Key & " - " & stu.Value.ToString.PadLeft(5, " "))

        Next

        Test.d("' Type, sFlavor, sFlavorDescr - Count")

        For Each stu In FlavorDescr

            Test.d("' " & stu.Key & " - " & stu.Value.ToString.PadLeft(5, " "))

        Next

        Test.d("' Type, sVoice, sVoiceDescr - Count")

        For Each stu In VoiceDescr

            Test.d("' " & stu.Key & " - " & stu.Value.ToString.PadLeft(5, " "))

        Next

        Test.d("FINISHED")

    End Sub

#End Region

End Class
