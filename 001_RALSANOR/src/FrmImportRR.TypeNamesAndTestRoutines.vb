Option Compare Text

Imports System.Text

Partial Public Class FrmImportRR
    Inherits System.Windows.Forms.Form

#Region "Helper Functions"
    ''' <summary>
    ''' Type selects the family; families with variants use a nested Select on Flavor, and an
    ''' unmatched flavor falls past the inner End Select to a family-level Unknown string that
    ''' embeds the raw flavor. Example: ("1","4") gives "Motorola Type II SmartZone", while
    ''' ("1","99") gives "Motorola Unknown - Flavor = 99". Types 4, 5, 6, 7, 9 and 10 ignore Flavor
    ''' entirely.
    ''' </summary>
    Private Function GetTypeFlavor(Type As String, Flavor As String) As String
        Select Case Type
            'Motorola
            Case "1"
                Select Case Flavor
                    Case "1"
                        Return "Motorola Type I"
                    Case "2"
                        Return "Motorola Type II"
                    Case "3"
                        Return "Motorola Type IIi Hybrid"
                    Case "4"
                        Return "Motorola Type II SmartZone"
                    Case "5"
                        Return "Motorola Type II SmartZone Omnilink"
                    Case "23"
                        Return "Motorola Type II VOC"
                    Case "24"
                        Return "Motorola Type II SmartNet"
                End Select
                ' Reached only when no inner case returned, so any type 1 flavor not listed above
                ' lands here.
                Return "Motorola Unknown - Flavor = " & Flavor
                'EDACS
            Case "2"
                Select Case Flavor
                    Case "6"
                        Return "EDACS Standard"
                    Case "7"
                        Return "EDACS Standard w/ESK"
                    Case "8"
                        Return "EDACS Standard Networked"
                    Case "9"
                        Return "EDACS Standard Networked w/ESK"
                    Case "10"
                        Return "EDACS Narrowband"
                    Case "11"
                        Return "EDACS Narrowband Networked"
                    Case "22"
                        Return "EDACS SCAT"
                    Case "40"
                        Return "EDACS Extended Addressing w/ESK"
                End Select
                Return "EDACS Unknown - Flavor = " & Flavor
                'LTR
            Case "3"
                Select Case Flavor
                    ' Flavors 6 and 12 give the same LTR name, and flavor 6 also means EDACS
                    ' Standard under type 2, so a flavor code only has meaning together with its
                    ' type.
                    Case "6"
                        Return "LTR Standard"
                    Case "12"
                        Return "LTR Standard"
                    Case "13"
                        Return "LTR Multinet"
                    Case "14"
                        Return "LTR Passport"
                    Case "15"
                        Return "LTR Standard And Passport"
                    Case "34"
                        Return "LTR Net"
                End Select
                Return "LTR Unknown - Flavor = " & Flavor
                'P25
            Case "8"
                Select Case Flavor
                    Case "20"
                        Return "Project 25 Phase I"
                    Case "30"
                        Return "Project 25 Motorola X2-TDMA"
                    Case "33"
                        Return "Project 25 Phase II"
                End Select
                Return "Project Unknown - Flavor = " & Flavor
                'NXDN
            Case "11"
                Select Case Flavor
                    Case "29"
                        Return "NXDN"
                    Case "36"
                        Return "NXDN IDAS Type D"
                    Case "42"
                        Return "NXDN NEXEDGE"
                    Case "44"
                        Return "NXDN IDAS Type C"
                End Select
                Return "NXDN Unknown - Flavor = " & Flavor
                'DMR
            Case "12"
                Select Case Flavor
                    Case "31"
                        Return "DMR Motorola Capacity Plus Single Site (TRBO)"
                    Case "32"
                        Return "DMR Motorola Connect Plus (TRBO)"
                    Case "37"
                        Return "DMR Motorola Capacity Plus Multi Site (TRBO)"
                    Case "38"
                        Return "DMR Tier 3"
                    Case "41"
                        Return "DMR Hytera XPT"
                    Case "43"
                        Return "DMR Conventional Networked"
                End Select
                Return "DMR Unknown - Flavor = " & Flavor
                'MPT-1327
            Case "4"
                Return "MPT-1327"
                'Tetra
            Case "5"
                Return "TETRA"
                'Midland CMS
            Case "6"
                Return "Midland CMS"
                'OpenSky
            Case "7"
                Return "OpenSky"
                'iDEN
            Case "9"
                Return "iDEN"
                'SmarTrunk
            Case "10"
                Return "SmarTrunk"
                'NXDN
            Case "11"
                Return "NXDN"
                'Other
            Case "90"
                ' Type 90 has no flavor table, so the raw flavor is echoed into the text.
                Return "Other - Flavor = " & Flavor
            Case Else
                ' Any type code not listed above lands here, with both raw codes in the text.
                Return "Unknown - Type = " & Type & " Flavor = " & Flavor
        End Select

    End Function

    ''' <summary>
    ''' Depends only on the voice code, not on type or flavor. Several codes share a label (1, 6,
    ''' 11, 12, 14, 19, 21 and 24 all give "Analog"), so a label cannot be mapped back to one code.
    ''' Codes not listed, such as 17 or 25, return "Unknown".
    ''' </summary>
    Private Function GetVoice(Type As String) As String
        Select Case Type
            Case "1"
                Return "Analog"
            Case "2"
                Return "Analog And APCO-25 Common Air Interface"
            Case "3"
                Return "APCO-25 Common Air Interface Exclusive"
            Case "4"
                Return "VSELP And Analog"
            Case "5"
                Return "VSELP Exclusive"
            Case "6"
                Return "Analog"
            Case "7"
                Return "ProVoice Exclusive"
            Case "8"
                Return "ProVoice And Analog"
            Case "9"
                Return "AEGIS And Analog"
            Case "10"
                Return "AEGIS Exclusive"
            Case "11"
                Return "Analog"
            Case "12"
                Return "Analog"
            Case "13"
                Return "Tetra Digital"
            Case "14"
                Return "Analog"
            Case "15"
                Return "TDMA Digital"
            Case "16"
                Return "APCO-25 Common Air Interface Exclusive"
            Case "19"
                Return "Analog"
            Case "21"
                Return "Analog"
            Case "22"
                Return "Other Digital"
            Case "23"
                Return "iDEN TDMA"
            Case "24"
                Return "Analog"
            Case "26"
                Return "Analog And APCO-25 Common Air Interface"
            Case "27"
                Return "NXDN Digital"
            Case "28"
                Return "NXDN Digital"
            Case "29"
                Return "DMR"
            Case "33"
                Return "Analog And NXDN Digital"
            Case Else
                Return "Unknown"
        End Select

    End Function

#End Region

#Region "Test Routine"

#Region "Test 1: Display all Type, Flavor, Voice Combinations- Used to update GetTypeFlavor and GetVoice for new flavor info."

    ''' <summary>
    ''' Sweeps system ids 1 to 10000, keeping one line per distinct type, flavor and voice triple
    ''' and a separate line for every system of type 8. Each line begins with a space and an
    ''' apostrophe followed by padded codes, the id and the names from GetTypeFlavor and GetVoice,
    ''' so it reads as a Visual Basic comment line.
    ''' </summary>
    Private Sub TestRoutine1()

        'Initialize Auth values if not done yet.
        Button1_Click(Nothing, Nothing)

        Test.d("START")
        ' SystemList holds the raw "type,flavor,voice" keys used only for the duplicate check;
        ' SystemList2 holds the formatted lines that are sorted and printed.
        Dim SystemList As New List(Of String)
        Dim P25SystemList As New List(Of String)
        Dim SystemList2 As New List(Of String)
        Dim Name, Types, Flavor, Voice As String

        Dim Index As Integer = 1
        Do
            Try
                Dim details As com.radioreference.api.Trs
                ' Any exception from this call or from the reads below goes to the empty Catch, so
                ' that id adds nothing and Index still advances.
                details = rr.getTrsDetails(Index, AuthInfo1)
                Name = details.sName
                Types = details.sType.ToString
                Flavor = details.sFlavor.ToString
                Voice = details.sVoice.ToString
                ' Only the first id seen with a given triple is kept, so the Index and Name on
                ' each line belong to that first system.
                If SystemList.Contains(Types & "," & Flavor & "," & Voice) = False Then
                    SystemList.Add(Types & "," & Flavor & "," & Voice)
                    Dim t As String
                    ' Example: type "8", flavor "20", voice "3" at id 123 gives " ' 8,20, 3,  123,
                    ' Project 25 Phase I, APCO-25 Common Air Interface Exclusive", padded with
                    ' spaces to 80 characters after the two leading spaces, then ",Name". PadRight
                    ' never truncates longer text.
                    t = " '" & Types.PadLeft(2, " "c) & "," & Flavor.PadLeft(2, " "c) & "," & Voice.PadLeft(2, " "c) & "," & Index.ToString.PadLeft(5, " "c) & ",  " & (GetTypeFlavor(Types, Flavor) & ", " & GetVoice(Voice)).PadRight(80, " "c) & "," & Name
                    SystemList2.Add(t)
                    Test.d("systems: " & t)
                End If

                ' Type 8 is the code GetTypeFlavor maps to the Project 25 names. Every such system
                ' is listed here, not just one per triple.
                If Types = "8" Then
                    Dim p As String
                    p = " '" & Types.PadLeft(2, " "c) & "," & Flavor.PadLeft(2, " "c) & "," & Voice.PadLeft(2, " "c) & "," & Index.ToString.PadLeft(5, " "c) & ",  " & (GetTypeFlavor(Types, Flavor) & ", " & GetVoice(Voice)).PadRight(80, " "c) & "," & Name
                    P25SystemList.Add(p)
                    Test.d("P25 Sys: " & p)
                End If

            Catch ex As Exception

            End Try

            ' Runs on every iteration, outside the Try. Padding each code to two characters keeps
            ' single-digit codes ahead of two-digit ones in the text sort. P25SystemList is never
            ' sorted, so it stays in id order.
            SystemList2.Sort()
            ' Every 50 ids a running snapshot of both lists is printed, so partial results appear
            ' before the whole sweep ends.
            If Index Mod 50 = 0 Then
                Test.d("Unique Type, Flavor, Voice Combinations, Count=" & SystemList2.Count & "  Index=" & Index)
                For Each s As String In SystemList2
                    Test.d(s)
                Next
                Test.d("P25 Systems, Count=" & P25SystemList.Count)
                For Each s As String In P25SystemList
                    Test.d(s)
                Next
            End If

            ' Loop Until tests after the increment, so the last id requested is 10000.
            Index += 1
        Loop Until Index > 10000

        Test.d("Complete List Unique Type, Flavor, Voice Combinations, Count=" & SystemList2.Count)
        For Each s As String In SystemList2
            Test.d(s)
        Next
        Test.d("Complete List P25 Systems, Count=" & P25SystemList.Count)
        For Each s As String In P25SystemList
            Test.d(s)
        Next
        Test.d("FINISHED")

    End Sub

#End Region

#Region "Test 2: Display All Bandplans found - Used to identify Special Case bandplans'"

    ''' <summary>
    ''' Takes the rows returned by P25List, reads the fourth comma- or CRLF-separated field of each
    ''' as a system id, and for each numeric id prints the system's bandplan entries. There is no
    ''' Try here, so an exception from rr ends the whole routine.
    ''' </summary>
    Private Sub TestRoutine2()

        'Initialize Auth values if not done yet.
        Button1_Click(Nothing, Nothing)

        Test.d("START")
        Dim SystemList As List(Of String) = P25List()
        Dim SystemList2 As New List(Of String)
        Dim sid As String
        For Each s As String In SystemList
            ' Example: the row "a,b,c, 1234,d" splits so that index 3 is " 1234", trimmed to
            ' "1234". A row with fewer than four fields throws IndexOutOfRangeException.
            sid = s.Split(New String() {",", vbCrLf}, StringSplitOptions.None)(3).Trim
            ' Ids that are not numeric are skipped without a lookup.
            If General.IsNumericStr(sid) = True Then
                Dim details As com.radioreference.api.Trs
                details = rr.getTrsDetails(CInt(sid), AuthInfo1)
                Test.d("sid= " & CInt(sid) & " Flavor=" & details.sFlavor & " Type=" & details.sType & " Name=" & details.sName)
                Dim bpd() As com.radioreference.api.trsBandplanDef = details.bandplan
                ' A system whose bandplan is Nothing is printed by the line above but not added to
                ' SystemList2. The final count covers only systems that returned an array, even an
                ' empty one.
                If bpd IsNot Nothing Then
                    SystemList2.Add("sid= " & CInt(sid) & " Flavor=" & details.sFlavor & " Type=" & details.sType & " Name=" & details.sName)
                    ' Base, spacing and offset are printed only for indexes below Length, and
                    ' entries past index 5 are never printed.
                    If bpd.Length > 0 Then Test.d("Base 0    =" & bpd(0).base)
                    If bpd.Length > 0 Then Test.d("Spacing 0 =" & bpd(0).spacing)
                    If bpd.Length > 0 Then Test.d("Offset  0 =" & bpd(0).offset)
                    If bpd.Length > 1 Then Test.d("Base 1    =" & bpd(1).base)
                    If bpd.Length > 1 Then Test.d("Spacing 1 =" & bpd(1).spacing)
                    If bpd.Length > 1 Then Test.d("Offset  1 =" & bpd(1).offset)
                    If bpd.Length > 2 Then Test.d("Base 2    =" & bpd(2).base)
                    If bpd.Length > 2 Then Test.d("Spacing 2 =" & bpd(2).spacing)
                    If bpd.Length > 2 Then Test.d("Offset  2 =" & bpd(2).offset)
                    If bpd.Length > 3 Then Test.d("Base 3    =" & bpd(3).base)
                    If bpd.Length > 3 Then Test.d("Spacing 3 =" & bpd(3).spacing)
                    If bpd.Length > 3 Then Test.d("Offset  3 =" & bpd(3).offset)
                    If bpd.Length > 4 Then Test.d("Base 4    =" & bpd(4).base)
                    If bpd.Length > 4 Then Test.d("Spacing 4 =" & bpd(4).spacing)
                    If bpd.Length > 4 Then Test.d("Offset  4 =" & bpd(4).offset)
                    If bpd.Length > 5 Then Test.d("Base 5    =" & bpd(5).base)
                    If bpd.Length > 5 Then Test.d("Spacing 5 =" & bpd(5).spacing)
                    If bpd.Length > 5 Then Test.d("Offset  5 =" & bpd(5).offset)
                End If
            End If
        Next
        Test.d("Complete List P25 Systems with bandplans, Count=" & SystemList2.Count)
        For Each s As String In SystemList2
            Test.d(s)
        Next
        Test.d("FINISHED")

    End Sub

#End Region

#Region "Test 3: Display rebanded Systems, used to identify missing bandplans."

    ''' <summary>
    ''' Walks system ids 420 to 10000, fetches each system's sites, and prints the id whenever at
    ''' least one site has rebanded equal to 1. For each site with a bandplan it also prints the id,
    ''' the site index and the first bandplan base.
    ''' </summary>
    Private Sub TestRoutine3()

        'Initialize Auth values if not done yet.
        Button1_Click(Nothing, Nothing)

        Test.d("START")
        Dim outString As New StringBuilder
        For Index As Integer = 420 To 10000
            Try
                Dim details As com.radioreference.api.Trs
                details = rr.getTrsDetails(Index, AuthInfo1)
                Dim rebanded As Boolean = False
                ' Clearing the builder for each id means it only ever holds the i= line of the
                ' current id.
                outString.Length = 0
                outString.Append("i=" & Index.ToString & vbCrLf)
                Dim siteDetails() As com.radioreference.api.TrsSite = rr.getTrsSites(Index, AuthInfo1)
                If siteDetails IsNot Nothing Then
                    For Index2 As Integer = 0 To siteDetails.Length - 1
                        If siteDetails(Index2).bandplan IsNot Nothing Then
                            Test.d("A=" & Index)
                            Test.d("B=" & Index2)
                            ' Reads bandplan(0) directly, so an empty array throws into the Catch,
                            ' which drops the rest of that id, including its rebanded output.
                            Test.d("C=" & siteDetails(Index2).bandplan(0).base)
                        End If
                        ' A single site with rebanded equal to 1 is enough; other values leave the
                        ' flag as it was.
                        If siteDetails(Index2).rebanded = 1 Then
                            rebanded = True
                        End If
                    Next
                End If
                If rebanded = True Then
                    Test.d(outString.ToString)
                End If
            Catch ex As Exception

            End Try

        Next
        Test.d("FINISHED")

    End Sub

#End Region

#Region "Test 4: Get all NXDN systems, Verify number of talkgroup cats- only 1 API used."

    ''' <summary>
    ''' Scans ids 484 to 11000. For each system whose sType is 11 it counts the system, prints and
    ''' logs its name, id and GetTypeFlavor label, then asks rr for the system's talkgroup
    ''' categories and reports how many came back.
    ''' </summary>
    Private Sub TestRoutine4()

        'Initialize Auth values if not done yet.
        Button1_Click(Nothing, Nothing)

        Test.d("START")

        Dim SystemCount As Integer
        Dim Index As Integer
        Test.Log("NXDN System")
        For Index = 484 To 11000 'get all systems with returned talkgroup details.
            Test.d(Index)
            Try
                Dim details As com.radioreference.api.Trs
                details = rr.getTrsDetails(Index, AuthInfo1)
                ' sType is compared as a number here, while GetTypeFlavor gets its text form.
                ' 11.ToString gives "11", which matches the NXDN case.
                If details.sType = 11 Then
                    Dim FriendlyTypeFlavor As String
                    ' SystemCount starts at the Integer default of zero and is a running total, so
                    ' the third matching system prints systemcount=3.
                    SystemCount += 1
                    FriendlyTypeFlavor = GetTypeFlavor(details.sType.ToString, details.sFlavor.ToString)
                    Test.d("Name=" & details.sName & ", sid=" & Index.ToString & ", FriendlyTypeFlavor=" & FriendlyTypeFlavor & ", systemcount=" & SystemCount)
                    Test.Log("Name=" & details.sName & ", sid=" & Index.ToString & ", FriendlyTypeFlavor=" & FriendlyTypeFlavor & ", systemcount=" & SystemCount)
                    Dim rrCats() As com.radioreference.api.TalkgroupCat
                    rrCats = rr.getTrsTalkgroupCats(Index, AuthInfo1)
                    ' When the category call returns Nothing, no count line is printed for that
                    ' system. The count shown is rrCats.Length, the number of TalkgroupCat entries
                    ' returned.
                    If rrCats IsNot Nothing Then
                        Test.d("TG Count=" & rrCats.Length)
                        Test.Log("TG Count=" & rrCats.Length)
                    End If
                End If

            Catch ex As Exception

            End Try

        Next
        Test.d("FINISHED")

    End Sub

#End Region

#End Region

End Class
