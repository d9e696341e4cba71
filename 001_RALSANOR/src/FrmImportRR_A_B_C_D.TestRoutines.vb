' Diagnostic routines that query the RadioReference API through rr with AuthInfo1 and write what
' they find with Test.d. Each routine first runs Button1_Click with no sender or arguments, logs
' START, walks either a list of systems or a range of numeric ids, and logs FINISHED. In the three
' id scans, an exception for one id is caught so the scan moves on to the next id.
' TestGetConventionalSystems passes each category to TestRetriveDataConventionalGroups, which adds
' to the same list the caller prints every 100 ids.
Imports com.radioreference.api
Imports System.Text

Partial Public Class FrmImportRR_A_B_C_D
    Inherits BaseForm


#Region " Test Results "
    Private Sub TestRoutine2()

        Button1_Click(Nothing, Nothing)
        Test.d("START")

        Dim ls As List(Of String) = P25List()
        Dim bps As New List(Of String)
        Dim cols As String()
        Dim ts As String

        For Each s As String In ls
            ' Each entry is split on both commas and CRLF, so index 3 is the fourth field of the
            ' entry. Only a numeric value there leads to a service call.
            cols = s.Split(New String() {",", vbCrLf}, StringSplitOptions.None)
            ts = cols(3).Trim 'trs system sid
            If IsNumericStr(ts) Then
                Dim trsDetails As com.radioreference.api.Trs = rr.getTrsDetails(CInt(ts), AuthInfo1)
                Test.d("sid= " & CInt(ts) & " Flavor=" & trsDetails.sFlavor & " Type=" & trsDetails.sType & " Name=" & trsDetails.sName)
                Dim bp = trsDetails.bandplan
                ' Only systems that come back with a bandplan are added to bps. The count logged
                ' after the loop therefore counts systems with a bandplan, not every P25 entry.
                If bp IsNot Nothing Then
                    bps.Add("sid= " & CInt(ts) & " Flavor=" & trsDetails.sFlavor & " Type=" & trsDetails.sType & " Name=" & trsDetails.sName)
                    ' The Length guards log at most the first six bandplan entries, indexes 0 to
                    ' 5. A plan with two entries logs six lines, and entries past index 5 are not
                    ' logged.
                    If bp.Length > 0 Then Test.d("Base 0    =" & bp(0).base)
                    If bp.Length > 0 Then Test.d("Spacing 0 =" & bp(0).spacing)
                    If bp.Length > 0 Then Test.d("Offset  0 =" & bp(0).offset)
                    If bp.Length > 1 Then Test.d("Base 1    =" & bp(1).base)
                    If bp.Length > 1 Then Test.d("Spacing 1 =" & bp(1).spacing)
                    If bp.Length > 1 Then Test.d("Offset  1 =" & bp(1).offset)
                    If bp.Length > 2 Then Test.d("Base 2    =" & bp(2).base)
                    If bp.Length > 2 Then Test.d("Spacing 2 =" & bp(2).spacing)
                    If bp.Length > 2 Then Test.d("Offset  2 =" & bp(2).offset)
                    If bp.Length > 3 Then Test.d("Base 3    =" & bp(3).base)
                    If bp.Length > 3 Then Test.d("Spacing 3 =" & bp(3).spacing)
                    If bp.Length > 3 Then Test.d("Offset  3 =" & bp(3).offset)
                    If bp.Length > 4 Then Test.d("Base 4    =" & bp(4).base)
                    If bp.Length > 4 Then Test.d("Spacing 4 =" & bp(4).spacing)
                    If bp.Length > 4 Then Test.d("Offset  4 =" & bp(4).offset)
                    If bp.Length > 5 Then Test.d("Base 5    =" & bp(5).base)
                    If bp.Length > 5 Then Test.d("Spacing 5 =" & bp(5).spacing)
                    If bp.Length > 5 Then Test.d("Offset  5 =" & bp(5).offset)
                End If
            End If
        Next
        Test.d("Complete List P25 Systems with bandplans, Count=" & bps.Count)

        ' The summary lines are printed again as one block after the per-system detail.
        For Each s As String In bps
            Test.d(s)
        Next

        Test.d("FINISHED")
    End Sub
    Private Sub TestRoutine3()

        Button1_Click(Nothing, Nothing)
        Test.d("START")

        Dim sb As New StringBuilder
        Dim flag As Boolean
        Dim i As Integer = 420
        Do
            Try
                ' This call is made before any site is read. If it throws for an id, the whole id
                ' is skipped.
                Dim t As Trs = rr.getTrsDetails(i, AuthInfo1)
                ' flag and sb are reset for each id, so the rebanded report covers only the
                ' current id.
                flag = False
                sb.Length = 0
                sb.Append("i=" & i.ToString & vbCrLf)

                Dim sites() As TrsSite = rr.getTrsSites(i, AuthInfo1)
                If sites IsNot Nothing Then
                    For j = 0 To sites.Length - 1
                        If sites(j).bandplan IsNot Nothing Then
                            Test.d("A=" & i)
                            Test.d("B=" & j)
                            ' An empty bandplan array has no first entry, so only the id and
                            ' site are logged for it.
                            If sites(j).bandplan.Length > 0 Then Test.d("C=" & sites(j).bandplan(0).base)
                        End If
                        ' If any site of the id has rebanded equal to 1, the buffered header is
                        ' printed once, after all its sites.
                        If sites(j).rebanded = 1 Then
                            flag = True
                        End If
                    Next
                End If
                If flag Then Test.d(sb.ToString)
            Catch ex As Exception
            End Try
            ' The increment sits outside the Try. An id whose calls throw still advances, so the
            ' scan ends after id 10000.
            i += 1
        Loop While i <= 10000

        Test.d("FINISHED")
    End Sub
    Private Sub TestRoutine4()

        Button1_Click(Nothing, Nothing)
        Test.d("START")
        Dim P25Digital = 0
        Dim i = 1
        Do
            ' The id is logged before the call, so the log shows which id was being fetched when a
            ' call stalls or fails.
            Test.d(i)
            Try
                Dim t As Trs = rr.getTrsDetails(i, AuthInfo1)
                ' P25Digital counts only systems whose sType is 1. An id that throws adds nothing.
                If t.sType = 1 Then P25Digital += 1
            Catch ex As Exception
            End Try
            i += 1
        Loop While i <= 11000

        Test.d("FINISHED")
    End Sub
    Private Sub TestGetConventionalSystems()

        ' DoEvents lets the form handle pending messages before and after the setup call, since
        ' the long scan that follows runs on this thread.
        Application.DoEvents()

        Button1_Click(Nothing, Nothing)
        Test.d("START")

        Dim ls As New List(Of String)

        Application.DoEvents()

        For i = 3600 To 15000

            Try

                Dim d1 As com.radioreference.api.AgencyInfo = rr.getAgencyInfo(i, AuthInfo1)
                ' An agency with no cats logs nothing. Any non-null agency still gets its aid line
                ' below.
                If d1 IsNot Nothing Then
                    Dim cat() As com.radioreference.api.cat = d1.cats
                    If cat IsNot Nothing Then
                        If d1 IsNot Nothing Then
                            Dim r() As com.radioreference.api.Rectangle = d1.rectangles
                            If r IsNot Nothing Then
                                Test.d("SIN," & d1.agencyName & ",aid=" & d1.aid.ToString)
                                Test.d("System Rectangles")
                                ls.Add("SIN," & d1.agencyName & ",aid=" & d1.aid.ToString)
                                For Each a In r
                                    Test.d(a.nw_lat)
                                    Test.d(a.nw_lon)
                                    Test.d(a.se_lat)
                                    Test.d(a.se_lon)
                                Next
                            End If
                        End If
                        ' Each category index is passed separately, and the helper reads the
                        ' subcategories of cats(j).
                        For j = 0 To cat.Length - 1
                            TestRetriveDataConventionalGroups(cat, d1.aid, j, ls)
                        Next
                    End If
                    Test.d("aid= " & CInt(i))
                End If
            Catch ex As Exception
            End Try

            ' Ids that are multiples of 100, such as 3600 and 3700, print the whole accumulated
            ' list. The list is never cleared, so each dump repeats every earlier SIN and GIN
            ' line.
            If i Mod 100 = 0 Then

                Test.d("every 100: " & i)
                For Each s As String In ls
                    Test.d(s)
                Next

            End If

        Next

        Test.d("FINISHED")
    End Sub
    Private Sub TestRetriveDataConventionalGroups(cats() As com.radioreference.api.cat, aid As Integer, j As Integer, ByRef list As List(Of String))
        ' A category without subcats adds nothing. Only subcategories that have rectangles produce
        ' a GIN line and coordinates.
        If cats(j).subcats IsNot Nothing Then
            For k = 0 To cats(j).subcats.Length - 1
                If cats(j).subcats(k).rectangles IsNot Nothing Then
                    Test.d("GIN,aid=" & aid & "," & cats(j).subcats(k).scName.Trim)
                    Test.d("Group Rectangles")
                    ' These GIN lines go into the caller's list and show up in its periodic dumps,
                    ' after the SIN line of the same agency.
                    list.Add("GIN,aid=" & aid & "," & cats(j).subcats(k).scName.Trim)
                    For Each a In cats(j).subcats(k).rectangles
                        Test.d(a.nw_lat)
                        Test.d(a.nw_lon)
                        Test.d(a.se_lat)
                        Test.d(a.se_lon)
                    Next
                End If
            Next
        End If

    End Sub

#End Region

End Class
