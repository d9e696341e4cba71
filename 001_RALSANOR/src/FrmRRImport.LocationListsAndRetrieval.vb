' Drives the cascading location pickers of the import form and turns a chosen system into
' checkable tree nodes in TreeView1. Choosing a state fills the state system, state trunk system
' and county lists from rr.getStateInfo. Choosing a county fills the county system, other county
' system and county trunk system lists from rr.getCountyInfo. Each parent choice first empties and
' disables everything beneath it. Chosen ids reach the fetch buttons through their Tag properties
' and the CountySystem field, and those buttons call RetriveDataConventional or
' RetriveDataTrunking, which clear and rebuild the tree with comma-separated node tags. Every
' selection method and fetch button returns at once while AuthInfo1 is Nothing.
Option Compare Text
Option Explicit On
#Region "Imported Namespaces"
Imports System.Collections.Generic
Imports System.Linq
Imports System.Web.Services.Protocols
#End Region
Partial Public Class FrmRRImport
    Inherits System.Windows.Forms.Form
#Region "Private Instance Variables"

#End Region

    ''' <summary>
    ''' Its Tag supplies the agency id that Button192_Click fetches; the click does nothing unless
    ''' that text passes IsNumericStr.
    ''' </summary>
    Public WithEvents Button191 As System.Windows.Forms.Button

#Region "ComboBox Events"
    ''' <summary>
    ''' Handles a state choice. It resets every list below the state, records the state name in
    ''' Main.RRState, then fetches the state's agencies, trunked systems and counties into
    ''' ComboBox131, ComboBox141 and ComboBox151. It has no Handles clause, so it runs only when
    ''' called.
    ''' </summary>
    Private Sub ComboBox121_DropDownClosed1()
        ' Any runtime error moves on to the next statement, so the cursors are still reset at the
        ' end; the service error is reported explicitly after the getStateInfo call.
        On Error Resume Next

        If AuthInfo1 Is Nothing Then Exit Sub

        ' A selected prompt string also passes this test; it is filtered out below because it does
        ' not cast to MyList.
        If ComboBox121.SelectedIndex > -1 Then

            ' DoEvents lets the wait cursor paint before the blocking web-service call.
            Main.fMain.Cursor = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor
            System.Windows.Forms.Application.DoEvents()

            ' Everything beneath the state is cleared and disabled first, so lists, tags and
            ' CountySystem from a previous state never carry over; only lists the new data fills
            ' are re-enabled.
            Button121.Enabled = False
            Button121.Tag = String.Empty

            ComboBox131.Text = ""
            ComboBox131.Items.Clear()
            ComboBox131.Enabled = False
            Button131.Enabled = False
            Button131.Tag = String.Empty
            Button132.Enabled = False

            ComboBox141.Text = ""
            ComboBox141.Items.Clear()
            ComboBox141.Enabled = False
            Button141.Enabled = False
            Button141.Tag = String.Empty
            Button142.Enabled = False

            ComboBox151.Text = ""
            ComboBox151.Items.Clear()
            ComboBox151.Enabled = False
            Button151.Enabled = False
            Button151.Tag = String.Empty

            ComboBox161.Text = ""
            ComboBox161.Items.Clear()
            ComboBox161.Enabled = False
            Button162.Enabled = False
            ' CountySystem and Button162.Tag together drive Button162_Click, which exits while
            ' either is empty, so both are reset along with the county system list.
            CountySystem = String.Empty
            Button162.Tag = Nothing

            ComboBox171.Text = ""
            ComboBox171.Items.Clear()
            ComboBox171.Enabled = False
            Button171.Enabled = False
            Button171.Tag = String.Empty
            Button172.Enabled = False
            Button172.Tag = Nothing

            ComboBox181.Text = ""
            ComboBox181.Items.Clear()
            ComboBox181.Enabled = False
            Button181.Enabled = False
            Button181.Tag = String.Empty
            Button182.Enabled = False

            Dim Mylst As MyList
            If ComboBox121.Text IsNot Nothing Then
                ' Under Option Compare Text this comparison ignores case, so the prompt text is
                ' never stored as the state.
                If Not ComboBox121.Text = "Select State / Province" Then
                    Main.RRState = ComboBox121.Text
                End If
            End If
            ' A MyList entry carries the state id in HiddenData; the prompt string casts to
            ' Nothing and skips the fetch.
            Mylst = TryCast(ComboBox121.Items(ComboBox121.SelectedIndex), MyList)

            If Mylst IsNot Nothing Then

                Button121.Enabled = True
                Button121.Tag = Mylst.HiddenData

                Dim stateinfo1 As com.radioreference.api.StateInfo
                ' Clearing Err first makes the Err.Number test reflect only getStateInfo; on
                ' failure the message is shown and stateinfo1 stays Nothing.
                Err.Clear()
                stateinfo1 = rr.getStateInfo(Mylst.HiddenData, AuthInfo1)
                If Err.Number <> 0 Then General.Message(Me, Err.Description) : Err.Clear()
                If stateinfo1 IsNot Nothing Then

                    Dim Agcs As com.radioreference.api.Agency() = stateinfo1.agencyList
                    If Agcs IsNot Nothing Then
                        ' Each agency becomes a MyList of its filtered name and aid; that aid
                        ' later reaches Button131.Tag.
                        For i = 0 To Agcs.Length - 1
                            ComboBox131.Items.Add(New MyList(FilterText(Agcs(i).aName), Agcs(i).aid))
                        Next

                        ' The prompt is appended after the real entries, and the list is enabled
                        ' only when at least one entry arrived. An empty array leaves the list
                        ' disabled and without a prompt.
                        If ComboBox131.Items.Count > 0 Then
                            ' This text must equal the string the DropDown handler removes,
                            ' because Items.Remove compares with Equals, which Option Compare Text
                            ' does not affect.
                            ComboBox131.Items.Add("Select State System")
                            ComboBox131.Text = "Select State System"
                            ComboBox131.Enabled = True
                        End If
                    End If

                    Dim TrsLst = stateinfo1.trsList
                    If TrsLst IsNot Nothing Then
                        For i = 0 To TrsLst.Length - 1
                            ComboBox141.Items.Add(New MyList(FilterText(TrsLst(i).sName), TrsLst(i).sid))
                        Next

                        If ComboBox141.Items.Count > 0 Then
                            ComboBox141.Items.Add("Select State Trunk System")
                            ComboBox141.Text = "Select State Trunk System"
                            ComboBox141.Enabled = True
                        End If
                    End If

                    Dim Cty = stateinfo1.countyList
                    If Cty IsNot Nothing Then
                        For i = 0 To Cty.Length - 1
                            ComboBox151.Items.Add(New MyList(FilterText(Cty(i).countyName), Cty(i).ctid))
                        Next

                        If ComboBox151.Items.Count > 0 Then
                            ComboBox151.Items.Add("Select County")
                            ComboBox151.Text = "Select County"
                            ComboBox151.Enabled = True
                        End If
                    End If

                End If

            End If

        Else
            ' With no selection the prompt is added back and shown, so the box is not left blank.
            ComboBox121.Items.Add("Select State / Province")
            ComboBox121.Text = "Select State / Province"
        End If
        Main.fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' The prompt is a plain string, so Remove matches only it and no MyList entry. Removing it
    ''' before the list opens keeps it from being chosen.
    ''' </summary>
    Private Sub ComboBox131_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox131.DropDown
        ComboBox131.Items.Remove("Select State System")
    End Sub
    ''' <summary>
    ''' Empty strings take the normal path with no entry injected.
    ''' </summary>
    Private Sub ComboBox131_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox131.DropDownClosed
        ComboBox131_DropDownClosed1("", "")
    End Sub
    ''' <summary>
    ''' Handles a state system choice by copying its aid to Button131.Tag and enabling Button131 and
    ''' Button132; no service call is made. A non-empty str1 first adds a MyList with caption str1
    ''' and hidden data str2 and sets Text to it. That selects it when the caption matches an entry,
    ''' so a caller can restore a saved choice.
    ''' </summary>
    Private Sub ComboBox131_DropDownClosed1(Optional ByVal str1 As String = "", Optional ByVal str2 As String = "")
        On Error Resume Next

        If AuthInfo1 Is Nothing Then Exit Sub

        If str1 <> String.Empty Then
            ComboBox131.Items.Add(New MyList(str1, str2))
            ComboBox131.Text = str1
            ComboBox131.Enabled = True
        End If
        ' If DropDown removed the selected prompt and the user closed without picking,
        ' SelectedIndex is -1 and the else branch restores the prompt.
        If ComboBox131.SelectedIndex > -1 Then

            Main.fMain.Cursor = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor
            System.Windows.Forms.Application.DoEvents()

            ' The buttons are disabled and the tag emptied before reading the selection, so a
            ' non-MyList selection leaves Button132 unusable.
            Button131.Enabled = False
            Button131.Tag = String.Empty
            Button132.Enabled = False

            Dim Mylst As MyList
            Mylst = TryCast(ComboBox131.Items(ComboBox131.SelectedIndex), MyList)

            If Mylst IsNot Nothing Then
                Button131.Enabled = True
                Button131.Tag = Mylst.HiddenData
                Button132.Enabled = True
            End If
        Else
            ComboBox131.Items.Add("Select State System")
            ComboBox131.Text = "Select State System"
        End If

        Main.fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow
    End Sub
    Private Sub ComboBox141_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox141.DropDown
        ComboBox141.Items.Remove("Select State Trunk System")
    End Sub
    Private Sub ComboBox141_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox141.DropDownClosed
        ComboBox141_DropDownClosed1()
    End Sub
    ''' <summary>
    ''' Same pattern as the state system list, for trunked systems; the sid ends up in Button141.Tag
    ''' for Button142_Click. This one takes no restore arguments.
    ''' </summary>
    Private Sub ComboBox141_DropDownClosed1()
        On Error Resume Next

        If AuthInfo1 Is Nothing Then Exit Sub

        If ComboBox141.SelectedIndex > -1 Then

            Main.fMain.Cursor = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor
            System.Windows.Forms.Application.DoEvents()

            Button141.Enabled = False
            Button141.Tag = String.Empty
            Button142.Enabled = False

            Dim Mylst As MyList
            Mylst = TryCast(ComboBox141.Items(ComboBox141.SelectedIndex), MyList)

            If Mylst IsNot Nothing Then
                Button141.Enabled = True
                Button141.Tag = Mylst.HiddenData
                Button142.Enabled = True
            End If
        Else
            ComboBox141.Items.Add("Select State Trunk System")
            ComboBox141.Text = "Select State Trunk System"
        End If

        Main.fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub ComboBox151_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox151.DropDown
        ComboBox151.Items.Remove("Select County")
    End Sub
    Private Sub ComboBox151_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox151.DropDownClosed
        ComboBox151_DropDownClosed1("", "")
    End Sub
    ''' <summary>
    ''' Handles a county choice the way the state handler does, one level down. It resets the three
    ''' county-level lists, records Main.RRCounty and calls rr.getCountyInfo. It then fills
    ''' ComboBox161 with categories, ComboBox171 with agencies and ComboBox181 with trunked systems;
    ''' str1 and str2 restore a saved choice as in the state system handler.
    ''' </summary>
    Private Sub ComboBox151_DropDownClosed1(Optional ByVal str1 As String = "", Optional ByVal str2 As String = "")
        On Error Resume Next

        If AuthInfo1 Is Nothing Then Exit Sub

        If str1 <> String.Empty Then
            ComboBox151.Items.Add(New MyList(str1, str2))
            ComboBox151.Text = str1
            ComboBox151.Enabled = True
        End If
        If ComboBox151.SelectedIndex > -1 Then

            Main.fMain.Cursor = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor
            System.Windows.Forms.Application.DoEvents()

            ' The reset covers only the county-level lists; the state-level lists and their
            ' buttons are left as they are.
            Button151.Enabled = False
            Button151.Tag = String.Empty
            ComboBox161.Text = ""
            ComboBox161.Items.Clear()
            ComboBox161.Enabled = False
            Button162.Enabled = False
            CountySystem = String.Empty
            Button162.Tag = Nothing
            ComboBox171.Text = ""
            ComboBox171.Items.Clear()
            ComboBox171.Enabled = False
            Button171.Enabled = False
            Button171.Tag = String.Empty
            Button172.Enabled = False
            Button172.Tag = Nothing
            ComboBox181.Text = ""
            ComboBox181.Items.Clear()
            ComboBox181.Enabled = False
            Button181.Enabled = False
            Button181.Tag = String.Empty
            Button182.Enabled = False

            Dim Mylst As MyList
            If ComboBox151.Text IsNot Nothing Then
                If Not ComboBox151.Text = "Select County" Then
                    Main.RRCounty = ComboBox151.Text
                End If
            End If
            Mylst = TryCast(ComboBox151.Items(ComboBox151.SelectedIndex), MyList)

            If Mylst IsNot Nothing Then
                Button151.Enabled = True
                Button151.Tag = Mylst.HiddenData

                ' Clearing Err first makes the Err.Number test reflect only getCountyInfo.
                Err.Clear()
                Dim countyinfo = rr.getCountyInfo(Mylst.HiddenData, AuthInfo1)
                If Err.Number <> 0 Then General.Message(Me, Err.Description) : Err.Clear()

                If countyinfo IsNot Nothing Then

                    Dim cts = countyinfo.cats

                    If cts IsNot Nothing Then
                        For i = 0 To cts.Length - 1
                            ComboBox161.Items.Add(New MyList(FilterText(cts(i).cName), cts(i).cid))
                        Next

                        If ComboBox161.Items.Count > 0 Then
                            ComboBox161.Items.Add("Select County System")
                            ComboBox161.Text = "Select County System"
                            ComboBox161.Enabled = True
                        End If

                        ' The whole category array stays on Button162, so Button162_Click can
                        ' build the tree later without another service call, filtered by the
                        ' category picked in ComboBox161.
                        Button162.Tag = cts

                    End If

                    Dim Agcs = countyinfo.agencyList
                    If Agcs IsNot Nothing Then
                        For i = 0 To Agcs.Length - 1
                            ComboBox171.Items.Add(New MyList(FilterText(Agcs(i).aName), Agcs(i).aid))
                        Next

                        If ComboBox171.Items.Count > 0 Then
                            ComboBox171.Items.Add("Select Other County System")
                            ComboBox171.Text = "Select Other County System"
                            ComboBox171.Enabled = True
                        End If
                    End If

                    Dim TrsLst = countyinfo.trsList
                    If TrsLst IsNot Nothing Then
                        For i = 0 To TrsLst.Length - 1
                            ComboBox181.Items.Add(New MyList(FilterText(TrsLst(i).sName), TrsLst(i).sid))
                        Next

                        If ComboBox181.Items.Count > 0 Then
                            ComboBox181.Items.Add("Select County Trunk System")
                            ComboBox181.Text = "Select County Trunk System"
                            ComboBox181.Enabled = True
                        End If
                    End If

                End If
            End If

        Else
            ComboBox151.Items.Add("Select County")
            ComboBox151.Text = "Select County"
        End If

        Main.fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub ComboBox161_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox161.DropDown
        ComboBox161.Items.Remove("Select County System")
    End Sub
    Private Sub ComboBox161_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox161.DropDownClosed
        ComboBox161_DropDownClosed1("", "")
    End Sub
    ''' <summary>
    ''' Stores the chosen category id in CountySystem for Button162_Click, while Button162.Tag keeps
    ''' the county's full category array from the county lookup.
    ''' </summary>
    Private Sub ComboBox161_DropDownClosed1(Optional ByVal str1 As String = "", Optional ByVal str2 As String = "")
        On Error Resume Next

        If AuthInfo1 Is Nothing Then Exit Sub

        If str1 <> String.Empty Then
            ComboBox161.Items.Add(New MyList(str1, str2))
            ComboBox161.Text = str1
            ComboBox161.Enabled = True
        End If
        If ComboBox161.SelectedIndex > -1 Then

            Main.fMain.Cursor = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor
            System.Windows.Forms.Application.DoEvents()

            Button162.Enabled = False
            Dim Mylst As MyList
            Mylst = TryCast(ComboBox161.Items(ComboBox161.SelectedIndex), MyList)

            If Mylst IsNot Nothing Then
                CountySystem = Mylst.HiddenData
                Button162.Enabled = True

                Dim Dummy As com.radioreference.api.cat() = TryCast(Button162.Tag, com.radioreference.api.cat())
                If Dummy IsNot Nothing Then
                    Button162.Tag = Dummy
                End If

            End If
        Else
            ComboBox161.Items.Add("Select County System")
            ComboBox161.Text = "Select County System"
        End If

        Main.fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow

    End Sub
    Private Sub ComboBox171_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox171.DropDown
        ComboBox171.Items.Remove("Select Other County System")
    End Sub
    Private Sub ComboBox171_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox171.DropDownClosed
        ComboBox171_DropDownClosed1("", "")
    End Sub
    ''' <summary>
    ''' Handles an other county system choice. It stores the aid in Button171.Tag and fetches the
    ''' agency at once, keeping its category array in Button172.Tag for Button172_Click.
    ''' </summary>
    Private Sub ComboBox171_DropDownClosed1(Optional ByVal str1 As String = "", Optional ByVal str2 As String = "")
        On Error Resume Next

        If AuthInfo1 Is Nothing Then Exit Sub

        If str1 <> String.Empty Then
            ComboBox171.Items.Add(New MyList(str1, str2))
            ComboBox171.Text = str1
            ComboBox171.Enabled = True
        End If
        If ComboBox171.SelectedIndex > -1 Then

            Main.fMain.Cursor = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor
            System.Windows.Forms.Application.DoEvents()

            ' Button172.Tag is cleared with the rest, so a failed fetch cannot leave the previous
            ' agency's categories behind. Button172 is still enabled, but its click exits on the
            ' Nothing tag; GetAgencyInfo has already shown the error.
            Button171.Enabled = False
            Button171.Tag = String.Empty
            Button172.Enabled = False
            Button172.Tag = Nothing

            Dim Mylst As MyList
            Mylst = TryCast(ComboBox171.Items(ComboBox171.SelectedIndex), MyList)
            If Mylst IsNot Nothing Then
                Button171.Enabled = True
                Button171.Tag = Mylst.HiddenData
                Button172.Enabled = True

                Dim agencyinfo = GetAgencyInfo(Button171.Tag.ToString)
                If agencyinfo IsNot Nothing Then
                    Button172.Tag = agencyinfo.cats
                End If

            End If

        Else
            ComboBox171.Items.Add("Select Other County System")
            ComboBox171.Text = "Select Other County System"
        End If

        Main.fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub ComboBox181_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox181.DropDown
        ComboBox181.Items.Remove("Select County Trunk System")
    End Sub
    Private Sub ComboBox181_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox181.DropDownClosed
        ComboBox181_DropDownClosed1("", "")
    End Sub
    ''' <summary>
    ''' Trunked system choice at county level; the sid goes to Button181.Tag for Button182_Click.
    ''' </summary>
    Private Sub ComboBox181_DropDownClosed1(Optional ByVal str1 As String = "", Optional ByVal str2 As String = "")
        On Error Resume Next

        If AuthInfo1 Is Nothing Then Exit Sub

        If str1 <> String.Empty Then
            ComboBox181.Items.Add(New MyList(str1, str2))
            ComboBox181.Text = str1
            ComboBox181.Enabled = True
        End If
        If ComboBox181.SelectedIndex > -1 Then

            Main.fMain.Cursor = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor
            System.Windows.Forms.Application.DoEvents()

            Button181.Enabled = False
            Button181.Tag = String.Empty
            Button182.Enabled = False

            Dim Mylst As MyList
            Mylst = TryCast(ComboBox181.Items(ComboBox181.SelectedIndex), MyList)
            If Mylst IsNot Nothing Then
                Button181.Enabled = True
                Button181.Tag = Mylst.HiddenData
                Button182.Enabled = True
            End If

        Else
            ComboBox181.Items.Add("Select County Trunk System")
            ComboBox181.Text = "Select County Trunk System"
        End If

        Main.fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow
    End Sub

#End Region
#Region "Button Events"

    ''' <summary>
    ''' Fetches the agency whose id is in Button191.Tag and shows its categories. Common_Disable and
    ''' Common_Enable bracket the work, and because errors resume, Common_Enable is reached even
    ''' when retrieval fails.
    ''' </summary>
    Private Sub Button192_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button192.Click
        On Error Resume Next

        If AuthInfo1 Is Nothing Then Exit Sub

        ' A non-numeric id, such as the empty tag left by a reset, ends the click before any
        ' service call.
        If Not IsNumericStr(Button191.Tag.ToString()) Then
            Exit Sub
        End If

        Common_Disable()

        Dim agy As com.radioreference.api.AgencyInfo = GetAgencyInfo(Button191.Tag.ToString)
        If agy IsNot Nothing Then
            RetriveDataConventional(agy.cats)
        End If

        Common_Enable()
    End Sub
    ''' <summary>
    ''' Same flow for the state system chosen in ComboBox131.
    ''' </summary>
    Private Sub Button132_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button132.Click
        On Error Resume Next

        If AuthInfo1 Is Nothing Then Exit Sub

        If Not IsNumericStr(Button131.Tag.ToString()) Then
            Exit Sub
        End If

        Common_Disable()

        Dim agy As com.radioreference.api.AgencyInfo = GetAgencyInfo(Button131.Tag.ToString)
        If agy IsNot Nothing Then
            RetriveDataConventional(agy.cats)
        End If

        Common_Enable()


    End Sub
    ''' <summary>
    ''' Builds the tree for the state-level trunked system; this button passes 1 as the source to
    ''' RetriveDataTrunking, the county button passes 2.
    ''' </summary>
    Private Sub Button142_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button142.Click
        On Error Resume Next

        If AuthInfo1 Is Nothing Then Exit Sub

        If Button141.Tag.ToString = String.Empty Then
            Exit Sub
        End If

        Common_Disable()

        RetriveDataTrunking(Button141.Tag.ToString, 1)

        Common_Enable()

    End Sub
    ''' <summary>
    ''' Shows only the county category whose cid equals CountySystem, taken from the array the
    ''' county lookup stored in Button162.Tag.
    ''' </summary>
    Private Sub Button162_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button162.Click
        On Error Resume Next

        If AuthInfo1 Is Nothing Then Exit Sub

        If CountySystem = String.Empty Then
            Exit Sub
        End If

        If Button162.Tag Is Nothing Then
            Exit Sub
        End If

        Common_Disable()

        RetriveDataConventional(TryCast(Button162.Tag, com.radioreference.api.cat()), CountySystem)

        Common_Enable()

    End Sub
    ''' <summary>
    ''' Uses the category array fetched when ComboBox171 changed, with no filter, so every category
    ''' of that agency becomes a root node.
    ''' </summary>
    Private Sub Button172_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button172.Click
        On Error Resume Next

        If AuthInfo1 Is Nothing Then Exit Sub

        If Button172.Tag Is Nothing Then
            Exit Sub
        End If

        Common_Disable()

        RetriveDataConventional(TryCast(Button172.Tag, com.radioreference.api.cat()))

        Common_Enable()

    End Sub
    Private Sub Button182_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button182.Click
        On Error Resume Next

        If AuthInfo1 Is Nothing Then Exit Sub

        If Button181.Tag.ToString = String.Empty Then
            Exit Sub
        End If

        Common_Disable()

        RetriveDataTrunking(Button181.Tag.ToString, 2)

        Common_Enable()
    End Sub

#End Region

    ''' <summary>
    ''' Wraps rr.getAgencyInfo so callers get Nothing instead of an exception. A SOAP fault or any
    ''' other error is shown to the user with the text Agency ID replaced by aid, so callers must
    ''' test the result for Nothing.
    ''' </summary>
    Private Function GetAgencyInfo(ByVal aid As String) As com.radioreference.api.AgencyInfo

        Dim agencyinfo As com.radioreference.api.AgencyInfo
        Try
            agencyinfo = rr.getAgencyInfo(aid, AuthInfo1)
        Catch ex As SoapException
            Message(Me, ex.Message.Replace("Agency ID", "aid"))
            Return Nothing
        Catch ex As Exception
            Message(Me, ex.Message.Replace("Agency ID", "aid"))
            Return Nothing
        End Try

        Return agencyinfo
    End Function
    ''' <summary>
    ''' Rebuilds TreeView1 from conventional categories: each category becomes a root node and each
    ''' of its subcategories a child. An empty CountySystem keeps every category; otherwise only
    ''' categories whose cid text equals it are kept. A Nothing array returns before the tree is
    ''' cleared, so the previous tree stays.
    ''' </summary>
    Private Sub RetriveDataConventional(ByVal cat() As com.radioreference.api.cat, Optional ByVal CountySystem As String = "")
        On Error Resume Next
        Dim L_cats() As com.radioreference.api.cat
        L_cats = cat

        If L_cats Is Nothing Then
            Exit Sub
        End If

        TreeView1.Nodes.Clear()
        Dim SINText As String = ""
        Dim GINText As String = ""
        Dim cs = L_cats.Length - 1
        For i As Integer = 0 To cs
            ' Example: categories with cid 10 and 11 and CountySystem "11" give one root node;
            ' with CountySystem empty both appear.
            If CountySystem = String.Empty OrElse CountySystem = CStr(L_cats(i).cid) Then
                SINText = FilterText(L_cats(i).cName)

                If SINText = String.Empty Then
                    SINText = "Unnamed System"
                End If

                Dim tvn1 As New TreeNode
                ' Mid returns at most 16 characters, so a name such as "Metropolitan Fire
                ' Department" shows as "Metropolitan Fir" while the tag keeps both the short and
                ' the full form.
                tvn1.Tag = "SIN," & Mid(SINText, 1, 16) & "," & SINText
                TreeNodeText(Mid(SINText, 1, 16), tvn1)
                TreeView1.Nodes.Add(tvn1)
                Dim subCats() As com.radioreference.api.subcat
                subCats = L_cats(i).subcats

                If subCats IsNot Nothing Then

                    Dim subs = subCats.Length - 1
                    For j As Integer = 0 To subs
                        GINText = FilterText(subCats(j).scName)

                        If GINText = String.Empty Then
                            GINText = "Unnamed Group"
                        End If

                        Dim tvn2 As New TreeNode
                        ' Group tag: GIN, short name, full name, subcategory id, formatted lat and
                        ' lon, then range, seven comma-separated fields in all.
                        tvn2.Tag = "GIN," & Mid(GINText, 1, 16) & "," & GINText & "," & _
                            subCats(j).scid & "," & FormatLocation(subCats(j).lat.ToString) & "," & FormatLocation(subCats(j).lon.ToString) & "," & subCats(j).range
                        TreeNodeText(Mid(GINText, 1, 16), tvn2)

                        tvn1.Nodes.Add(tvn2)

                    Next
                End If
            End If

        Next

        ' Runs only when at least one root was built. EnumerateTreeViewGetFrequencies runs over
        ' the nodes, the first root is selected and every node is checked. A filter that matches
        ' nothing leaves the tree empty.
        If TreeView1.Nodes.Count > 0 Then
            EnumerateTreeViewGetFrequencies(TreeView1.Nodes)
            TreeView1.SelectedNode = TreeView1.Nodes(0)
            EnumerateTreeViewCheckUncheck(TreeView1.Nodes, True)
        End If

    End Sub
    ''' <summary>
    ''' Fetches the trunked system's details and hands them to RetriveDataTrunking1. That method
    ''' absorbs its own errors through On Error Resume Next, so these handlers report failures of
    ''' getTrsDetails itself.
    ''' </summary>
    Private Sub RetriveDataTrunking(ByVal sid As String, ByVal from As Integer)
        Try

            Dim TrsDtl As com.radioreference.api.Trs = rr.getTrsDetails(sid, AuthInfo1)
            RetriveDataTrunking1(sid, from, TrsDtl)

        Catch ex As SoapException
            Message(Me, ex.Message)
        Catch ex As Exception
            Message(Me, ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Rebuilds the tree for one trunked system in the layout the detail panels and the import
    ''' read. System: SIN,sid,name,type,flavor,voice,fleetmap,BP1,BP2,BP3,type code,,lat,lon,
    ''' range,BP4,BP5,BP6. Site: SIF,site id,name,callsign,,,band code,lat,lon,range,splinter,
    ''' rebanded,BP1-BP6. Group: GIN,id,name,lat,lon,range. Talk group: TIN,alpha tag,description,
    ''' decimal id,mode,subfleet. Frequency: TFQ,frequency,lcn,use. The codes are filled in later
    ''' by EnumerateTreeViewTrunkingLogic or the combo boxes.
    ''' </summary>
    Private Sub RetriveDataTrunking1(ByVal sid As String, ByVal from As Integer, ByVal trs As com.radioreference.api.Trs)
        On Error Resume Next
        ' A Nothing detail record leaves the current tree in place.
        If trs Is Nothing Then Exit Sub
        TreeView1.Nodes.Clear()

        ' Each band plan becomes "base-offset-spacing"; six entries, empty when missing.
        Dim BandPlan = Function(plan() As com.radioreference.api.trsBandplanDef) As String()
                           ' bps always has six entries for the BP1-BP6 slots; extra plans beyond
                           ' six are ignored and missing ones stay empty.
                           Dim bps(5) As String
                           For b As Integer = 0 To 5
                               bps(b) = String.Empty
                               If plan IsNot Nothing AndAlso b < plan.Length Then bps(b) = FormatFreq1(plan(b).base) & "-" & plan(b).offset & "-" & plan(b).spacing
                           Next
                           Return bps
                       End Function

        ' The fleet map joins blocks b0 to b7 in order, writing 0 for each missing or blank block;
        ' blocks "2" and "4" followed by six blanks give "24000000". With no fleet map the field
        ' stays empty.
        Dim FM As String = String.Empty
        If trs.fleetmap IsNot Nothing Then
            For Each block As String In New String() {trs.fleetmap.b0, trs.fleetmap.b1, trs.fleetmap.b2, trs.fleetmap.b3, trs.fleetmap.b4, trs.fleetmap.b5, trs.fleetmap.b6, trs.fleetmap.b7}
                If block Is Nothing OrElse block.Trim = String.Empty Then FM &= "0" Else FM &= block.Trim
            Next
        End If

        Dim SINText As String = FilterText(trs.sName)
        If SINText = String.Empty Then SINText = "Unnamed System"
        Dim bp() As String = BandPlan(trs.bandplan)
        Dim tvn1 As New TreeNode
        ' The system tag has 18 fields. The ",,," after BP3 leaves the type code and the next
        ' field empty for later filling.
        tvn1.Tag = "SIN," & sid & "," & SINText & "," & trs.sType & "," & trs.sFlavor & "," & trs.sVoice & "," & FM & "," & bp(0) & "," & bp(1) & "," & bp(2) & ",,," & _
            FormatLocation(trs.lat.ToString) & "," & FormatLocation(trs.lon.ToString) & "," & trs.range & "," & bp(3) & "," & bp(4) & "," & bp(5)
        TreeNodeText(Mid(SINText, 1, 16), tvn1)
        TreeView1.Nodes.Add(tvn1)

        ' Sites are fetched and added before the talk group categories, so SIF children precede
        ' GIN children under the root.
        Dim sites() As com.radioreference.api.TrsSite = rr.getTrsSites(sid, AuthInfo1)
        If sites IsNot Nothing Then
            For Each site As com.radioreference.api.TrsSite In sites
                Dim SIFText As String = FilterText(site.siteDescr)
                If SIFText = String.Empty Then SIFText = "Unnamed Site"
                Dim callsign As String = String.Empty
                ' Only the first license supplies the call sign; a site with none gets an empty
                ' call sign.
                If site.siteLicenses IsNot Nothing AndAlso site.siteLicenses.Length > 0 Then callsign = FilterText(site.siteLicenses(0).license)
                bp = BandPlan(site.bandplan)
                Dim tvn2 As New TreeNode
                ' String.Join always appends six band plan fields, empty ones included, so every
                ' site tag has 18 fields; with no band plan the tail is five commas.
                tvn2.Tag = "SIF," & site.siteId & "," & SIFText & "," & callsign & ",,,," & FormatLocation(site.lat.ToString) & "," & FormatLocation(site.lon.ToString) & "," & _
                    site.range & "," & site.splinter & "," & site.rebanded & "," & String.Join(",", bp)
                TreeNodeText(Mid(SIFText, 1, 16), tvn2)
                tvn1.Nodes.Add(tvn2)
                If site.siteFreqs IsNot Nothing Then
                    For Each sf As com.radioreference.api.TrsSiteFreq In site.siteFreqs
                        ' The frequency text passes through RemoveAfterChar and FormatFreq1, and
                        ' the node shows that value in full without the 16-character cut.
                        Dim FR As String = FormatFreq1(RemoveAfterChar("."c, sf.freq.ToString))
                        Dim tvn3 As New TreeNode
                        tvn3.Tag = "TFQ," & FR & "," & sf.lcn & "," & sf.use
                        TreeNodeText(FR, tvn3)
                        tvn2.Nodes.Add(tvn3)
                    Next
                End If
            Next
        End If

        ' Each category gets its own getTrsTalkgroups call, using the category's own sid and tgCid
        ' with zeros for the two middle arguments.
        Dim groups() As com.radioreference.api.TalkgroupCat = rr.getTrsTalkgroupCats(sid, AuthInfo1)
        If groups IsNot Nothing Then
            For Each group As com.radioreference.api.TalkgroupCat In groups
                Dim GINText As String = FilterText(group.tgCname)
                If GINText = String.Empty Then GINText = "Unnamed Group"
                Dim tvn2 As New TreeNode
                tvn2.Tag = "GIN," & group.tgCid & "," & GINText & "," & FormatLocation(group.lat.ToString) & "," & FormatLocation(group.lon.ToString) & "," & group.range
                TreeNodeText(Mid(GINText, 1, 16), tvn2)
                tvn1.Nodes.Add(tvn2)
                Dim tgs() As com.radioreference.api.Talkgroup = Nothing
                tgs = rr.getTrsTalkgroups(group.sid, group.tgCid, 0, 0, AuthInfo1)
                If tgs IsNot Nothing Then
                    For Each tg As com.radioreference.api.Talkgroup In tgs
                        ' CheckBox1 picks the description as the display name, otherwise the alpha
                        ' tag. An empty pick falls back to the other field, then to "Unnamed
                        ' Channel"; when checked, an empty description and alpha tag "FD Disp"
                        ' give "FD Disp".
                        Dim rName As String = FilterText(If(CheckBox1.Checked, tg.tgDescr, tg.tgAlpha))
                        If rName = String.Empty Then rName = FilterText(If(CheckBox1.Checked, tg.tgAlpha, tg.tgDescr))
                        If rName = String.Empty Then rName = "Unnamed Channel"
                        Dim tvn3 As New TreeNode
                        ' The tag stores both alpha tag and description whatever the display
                        ' choice.
                        tvn3.Tag = "TIN," & FilterText(tg.tgAlpha) & "," & FilterText(tg.tgDescr) & "," & tg.tgDec & "," & tg.tgMode & "," & tg.tgSubfleet
                        TreeNodeText(Mid(rName, 1, 16), tvn3)
                        tvn2.Nodes.Add(tvn3)
                    Next
                End If
            Next
        End If

        ' The site logic records the system type in both entries.
        ReDim SystemTypeForMessage(1)
        EnumerateTreeViewTrunkingLogic(TreeView1.Nodes)
        ' The root SIN node was added unconditionally above, so Nodes(0) exists here without a
        ' count check.
        TreeView1.SelectedNode = TreeView1.Nodes(0)
        EnumerateTreeViewCheckUncheck(TreeView1.Nodes, True)

    End Sub

End Class
