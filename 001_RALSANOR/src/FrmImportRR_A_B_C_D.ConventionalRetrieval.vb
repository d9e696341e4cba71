' Builds a two-level tree of conventional radio groups from RadioReference web-service category
' data, and opens RadioReference database pages in a browser. RetriveDataConventionalSystem clears
' TreeView1 and adds root nodes, either one for the agency or one per category matching a county
' system id. It then calls RetriveDataConventionalGroups to add a child per subcategory and passes
' the tree to EnumerateTreeViewGetFrequencies. Node Tags are positional comma-separated records.
' Option Compare Text makes every string "=" below case-insensitive.
Option Compare Text

Imports Common_PS_RF

Partial Public Class FrmImportRR_A_B_C_D
    Inherits BaseForm

    ''' <summary>
    ''' Each link button acts only when its combo has a selection and its Tag holds a non-empty id,
    ''' which is appended to a database URL and opened through WebPage.
    ''' </summary>
    Private Sub Button191_Click(sender As Object, e As EventArgs) Handles Button191.Click
        If ComboBox191.SelectedIndex > -1 Then
            If Not CStr(Button191.Tag) = String.Empty Then
                WebPage("https://www.radioreference.com/db/aid/" & CStr(Button191.Tag))
            End If
        End If
    End Sub

    ''' <summary>
    ''' The guards match the handler above; only the URL path segment differs.
    ''' </summary>
    Private Sub Button121_Click(sender As Object, e As EventArgs) Handles Button121.Click
        If ComboBox121.SelectedIndex > -1 Then
            If Not CStr(Button121.Tag) = String.Empty Then
                WebPage("https://www.radioreference.com/db/browse/stid/" & CStr(Button121.Tag))
            End If
        End If
    End Sub

    Private Sub Button131_Click(sender As Object, e As EventArgs) Handles Button131.Click
        If ComboBox131.SelectedIndex > -1 Then
            If Not CStr(Button131.Tag) = String.Empty Then
                WebPage("https://www.radioreference.com/db/aid/" & CStr(Button131.Tag))
            End If
        End If
    End Sub

    Private Sub Button141_Click(sender As Object, e As EventArgs) Handles Button141.Click
        If ComboBox141.SelectedIndex > -1 Then
            If Not CStr(Button141.Tag) = String.Empty Then
                WebPage("https://www.radioreference.com/db/sid/" & CStr(Button141.Tag))
            End If
        End If
    End Sub

    Private Sub Button151_Click(sender As Object, e As EventArgs) Handles Button151.Click
        If ComboBox151.SelectedIndex > -1 Then
            If Not CStr(Button151.Tag) = String.Empty Then
                WebPage("https://www.radioreference.com/db/browse/ctid/" & CStr(Button151.Tag))
            End If
        End If
    End Sub

    Private Sub Button171_Click(sender As Object, e As EventArgs) Handles Button171.Click
        If ComboBox171.SelectedIndex > -1 Then
            If Not CStr(Button171.Tag) = String.Empty Then
                WebPage("https://www.radioreference.com/db/aid/" & CStr(Button171.Tag))
            End If
        End If
    End Sub

    Private Sub Button181_Click(sender As Object, e As EventArgs) Handles Button181.Click
        If ComboBox181.SelectedIndex > -1 Then
            If Not CStr(Button181.Tag) = String.Empty Then
                WebPage("https://www.radioreference.com/db/sid/" & CStr(Button181.Tag))
            End If
        End If
    End Sub

    ''' <summary>
    ''' CInt throws on a non-numeric aid, and the general handler catches that. Both handlers show
    ''' the error with "Agency ID" replaced by "aid" and fall through to return Nothing.
    ''' </summary>
    Private Function GetAgencyInfo(aid As String) As com.radioreference.api.AgencyInfo
        Try
            Return rr.getAgencyInfo(CInt(aid), AuthInfo1)
        Catch ex As System.Web.Services.Protocols.SoapException
            Message(Me, ex.Message.Replace("Agency ID", "aid"), False)
        Catch ex As Exception
            Message(Me, ex.Message.Replace("Agency ID", "aid"), False)
        End Try
        Return Nothing
    End Function

    Private Sub Button14_Click(sender As Object, e As EventArgs) Handles Button14.Click
        Close()
    End Sub

    Private Sub RetriveDataConventionalSystem(RRType As String, cat() As com.radioreference.api.cat, agencyinfo As com.radioreference.api.AgencyInfo, Optional CountySystem1 As String = "")
        ' A failing statement, including one that escapes a call to RetriveDataConventionalGroups,
        ' is skipped and execution resumes at the next statement. A bad category therefore leaves
        ' a partial tree rather than aborting.
        On Error Resume Next

        ' The check comes before the clear, so a Nothing cat leaves the current tree untouched.
        If cat Is Nothing Then Exit Sub
        TreeView1.Nodes.Clear()
        Label510.Text = "Bank " & Bank
        ' Lets the cleared tree and bank label repaint before the slower web calls that follow.
        Application.DoEvents()

        ' With agency info there is a single root that uses cat(0).cid, and every category
        ' contributes groups under it. Without it, only categories whose cid text equals
        ' CountySystem1 get a root, so the default "" matches none.
        If agencyinfo IsNot Nothing Then
            Dim name As String = FilterText(agencyinfo.agencyName)
            Dim name1 As String = name

            '*** Trim Name to MaxTextLength
            name = Mid(name, 1, MaxTextLength)
            name = name.Trim
            '***

            Dim FirstLevelTreeNode As New TreeNode
            Dim ctid1 As String = String.Empty
            If Not String.IsNullOrEmpty(ctid) Then ctid1 = ctid
            ' The fields are positional: "SIN", cid, "CNV", short name, full name, then keyed RR,
            ' aid, ctid and cid. ctid1 is "" when ctid is unset.
            FirstLevelTreeNode.Tag = "SIN," & cat(0).cid & ",CNV," & name & "," & name1 & ",RR=" & RRType & ",aid=" & agencyinfo.aid.ToString & ",ctid=" & ctid1 & ",cid=" & cat(0).cid.ToString
            TreeNodeText(name, FirstLevelTreeNode)
            TreeView1.Nodes.Add(FirstLevelTreeNode)

            For i As Integer = 0 To cat.Length - 1
                RetriveDataConventionalGroups(RRType, cat, agencyinfo, i, FirstLevelTreeNode)
            Next
        Else
            For i As Integer = 0 To cat.Length - 1
                If CountySystem1 = CStr(cat(i).cid) Then
                    Dim name As String = FilterText(cat(i).cName)
                    Dim name1 As String = name

                    '*** Trim Name to MaxTextLength
                    name = Mid(name, 1, MaxTextLength)
                    name = name.Trim
                    '***

                    Dim FirstLevelTreeNode As New TreeNode
                    Dim ctid1 As String = String.Empty
                    If Not String.IsNullOrEmpty(ctid) Then ctid1 = ctid
                    ' The county branch has no agency, so aid is written empty.
                    FirstLevelTreeNode.Tag = "SIN," & cat(i).cid & ",CNV," & name & "," & name1 & ",RR=" & RRType & ",aid=" & String.Empty & ",ctid=" & ctid1 & ",cid=" & cat(i).cid.ToString
                    TreeNodeText(name, FirstLevelTreeNode)
                    TreeView1.Nodes.Add(FirstLevelTreeNode)
                    ' Passing Nothing disables the agency-based naming rule and location fallback
                    ' for these groups.
                    RetriveDataConventionalGroups(RRType, cat, Nothing, i, FirstLevelTreeNode)
                End If
            Next
        End If
        ' Frequencies are fetched only when at least one root was added.
        If TreeView1.Nodes.Count > 0 Then EnumerateTreeViewGetFrequencies(TreeView1.Nodes)
    End Sub

    Private Sub RetriveDataConventionalGroups(RRType As String, cats() As com.radioreference.api.cat, agencyinfo As com.radioreference.api.AgencyInfo, i As Integer, FirstLevelTreeNode As TreeNode)
        Dim subcats() As com.radioreference.api.subcat = cats(i).subcats
        ' A category without subcategories adds no groups under its root.
        If subcats Is Nothing Then Exit Sub

        Dim name1 As String
        Dim name As String
        Dim Authflag As Boolean

        For ii As Integer = 0 To subcats.Length - 1

            ' When Authflag is set, the group is named by the subcategory alone; otherwise it
            ' becomes "category - subcategory". For example, with MaxTextLength 64, no agency, cat
            ' "Police" and subcat "Dispatch", the name is "Police - Dispatch".
            Authflag = False
            'Always Include with MaxTextLength = 64
            If Not MaxTextLength = 64 Then Authflag = True

            'Always Include with Agency Information
            If agencyinfo IsNot Nothing AndAlso agencyinfo.agencyName.Trim = cats(i).cName.Trim Then Authflag = True

            'Always Include if they are same
            If cats(i).cName.Trim = subcats(ii).scName.Trim Then Authflag = True

            If Not Authflag Then
                name = FilterText(cats(i).cName.Trim & " - " & subcats(ii).scName.Trim)
            Else
                name = FilterText(subcats(ii).scName.Trim)
            End If
            name1 = name

            name = Mid(name, 1, MaxTextLength)
            name = name.Trim
            ' Keeps the node label from being blank after filtering and trimming.
            If name = String.Empty Then name = "Unnamed Group"

            Dim Lat As String = FormatLocation(subcats(ii).lat.ToString)
            Dim Lon As String = FormatLocation(subcats(ii).lon.ToString)
            Dim FLRange As String = subcats(ii).range.ToString
            ' Location falls back in order: subcategory, then agency, then county. A fallback
            ' applies only while both formatted coordinates are still "0".
            If Lat = "0" AndAlso Lon = "0" AndAlso agencyinfo IsNot Nothing Then
                Lat = FormatLocation(agencyinfo.lat.ToString)
                Lon = FormatLocation(agencyinfo.lon.ToString)
                FLRange = agencyinfo.range.ToString
            End If
            If Lat = "0" AndAlso Lon = "0" AndAlso Not String.IsNullOrEmpty(ctid) Then
                ' This is one web call per group that still has no location. Without a county the
                ' group keeps no location.
                Dim aa As com.radioreference.api.CountyInfo = Nothing
                Try
                    ' A non-numeric ctid or a service error shows a message, and the group keeps
                    ' "0" coordinates and the range found so far.
                    aa = rr.getCountyInfo(CInt(ctid), AuthInfo1)
                Catch ex As Exception
                    Message(Me, ex.Message, False)
                End Try
                If aa IsNot Nothing Then
                    Lat = FormatLocation(aa.lat.ToString)
                    Lon = FormatLocation(aa.lon.ToString)
                    FLRange = aa.range.ToString
                End If
            End If

            Dim SecondLevelTreeNode As New TreeNode
            ' The record holds "GIN", scid, "C", short name, lat, lon, range and full name, then
            ' keyed RR and scid.
            SecondLevelTreeNode.Tag = _
                "GIN," & subcats(ii).scid & ",C," & name & "," & Lat & "," & Lon & "," & FLRange & "," & name1 & _
                ",RR=" & RRType & ",scid=" & subcats(ii).scid.ToString

            TreeNodeText(name, SecondLevelTreeNode)
            FirstLevelTreeNode.Nodes.Add(SecondLevelTreeNode)
        Next
    End Sub

    ''' <summary>
    ''' Fetches the TRS details for sid and hands them to RetriveDataTrunking1 with the literal 5.
    ''' Any failure there or in the fetch is reported as a message and not rethrown.
    ''' </summary>
    Private Sub RetriveDataTrunking(RRType As Integer, sid As String)
        Try
            Dim trs As com.radioreference.api.Trs = rr.getTrsDetails(CInt(sid), AuthInfo1)
            RetriveDataTrunking1(5, sid, trs)

        Catch ex As System.Web.Services.Protocols.SoapException
            Message(Me, ex.Message, False)
        Catch ex As Exception
            Message(Me, ex.Message, False)
        End Try
    End Sub

End Class
