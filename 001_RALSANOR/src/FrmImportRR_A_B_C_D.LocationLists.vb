' Drives the cascading RadioReference location pickers on the import form. Choosing a country
' loads its nationwide agencies and its states. Choosing a state loads its agencies, trunk systems
' and counties. Choosing a county loads its categories, agencies and trunk systems. Each load is
' one call to the rr web service with AuthInfo1, and each level's DropDownClosed1 method first
' clears and disables every combo and button beneath it, so no list shows children of an earlier
' pick. Selected ids travel from MyList.HiddenData into button Tags and CountySystem, where the
' import button handlers read them back and pass them to the retrieval routines between
' Common_Disable and Common_Enable.
Option Compare Text

Partial Public Class FrmImportRR_A_B_C_D
    Inherits BaseForm

    ''' <summary>
    ''' Handles a country pick. Without AuthInfo1 nothing changes, not even the cursor. With a
    ''' selected index it resets every lower level, remembers the country in RRCountry, and fetches
    ''' the country record. It fills the nationwide systems (ComboBox191) and states (ComboBox121),
    ''' then tries to restore the last state and county picks by name. With no selection it puts the
    ''' "Select Country" placeholder back as the shown text.
    ''' </summary>
    Private Sub ComboBox111_DropDownClosed1()
        ' Resume Next lets a failed conversion or service call fall through to the remaining
        ' steps, so the cursors at the end are still restored. Service errors are reported
        ' explicitly after the call.
        On Error Resume Next
        If AuthInfo1 Is Nothing Then Exit Sub
        If ComboBox111.SelectedIndex > -1 Then
            ' The wait cursor goes on both the main window and this form, and DoEvents lets them
            ' repaint before the blocking web call.
            Main.fMain.Cursor = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            ' The reset runs through every dependent control: country link, states, nationwide
            ' systems, state systems, state trunks, counties, county categories, other county
            ' systems and county trunks. The click handlers do nothing on an empty, Nothing or
            ' non-numeric Tag, so the cleared Tags keep them inert until a fresh pick.
            Button111.Enabled = False
            Button111.Tag = String.Empty

            ComboBox121.Text = ""
            ComboBox121.Items.Clear()
            ComboBox121.Enabled = False

            Button121.Enabled = False
            Button121.Tag = String.Empty

            ComboBox191.Text = ""
            ComboBox191.Items.Clear()
            ComboBox191.Enabled = False

            Button191.Enabled = False
            Button191.Tag = String.Empty

            Button192.Enabled = False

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
            ' Button162_Click tests CountySystem, the chosen category id. Emptying it together
            ' with the category array on Button162.Tag keeps a stale county from being imported.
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

            ' The placeholder is excluded so RRCountry keeps the last real country name. Under
            ' Option Compare Text this comparison ignores case.
            If ComboBox111.Text IsNot Nothing AndAlso ComboBox111.Text <> "Select Country" Then
                RRCountry = ComboBox111.Text
            End If

            ' Real entries are MyList objects with the service id in HiddenData. The placeholder
            ' is a plain string, so the TryCast fails for it, and picking it leaves only the
            ' resets above in effect.
            Dim _MyList As MyList = TryCast(ComboBox111.Items(ComboBox111.SelectedIndex), MyList)
            If _MyList IsNot Nothing Then
                Button111.Enabled = True
                Button111.Tag = _MyList.HiddenData

                ' Err is cleared right before the call so the check after it reflects only this
                ' call. A failure is shown through Message without closing anything and is then
                ' cleared.
                Err.Clear()
                Dim _CountryInfo As com.radioreference.api.CountryInfo = rr.getCountryInfo(CInt(_MyList.HiddenData), AuthInfo1)
                If Err.Number <> 0 Then Message(Me, Err.Description, False) : Err.Clear()

                ' If the call failed, _CountryInfo is Nothing. Reading from it raises an error
                ' that Resume Next skips, so agencyList stays Nothing and this block is bypassed.
                Dim agencyList() As com.radioreference.api.Agency = _CountryInfo.agencyList
                If agencyList IsNot Nothing Then
                    Dim maxc As Integer = agencyList.Length - 1
                    For X = 0 To maxc
                        ' Each agency becomes a MyList whose text goes through FilterText and
                        ' whose id is aid as a string. For example, aid 42 becomes HiddenData
                        ' "42", which Button191.Tag receives when that agency is picked.
                        ComboBox191.Items.Add(New MyList(FilterText(agencyList(X).aName), CStr(agencyList(X).aid)))
                    Next

                    ' The placeholder is appended after the real entries and shown as the text
                    ' only when at least one entry exists, so an empty list stays disabled.
                    If ComboBox191.Items.Count > 0 Then
                        ComboBox191.Items.Add("Select Nationwide System")
                        ComboBox191.Text = "Select Nationwide System"
                        ComboBox191.Enabled = True
                    End If
                End If

                Dim stateList() As com.radioreference.api.State = _CountryInfo.stateList
                If stateList IsNot Nothing Then
                    Dim maxc As Integer = stateList.Length - 1
                    For X = 0 To maxc
                        ' States carry stid as their id; Button121.Tag receives it when the state
                        ' is picked.
                        ComboBox121.Items.Add(New MyList(FilterText(stateList(X).stateName), CStr(stateList(X).stid)))
                    Next

                    If ComboBox121.Items.Count > 0 Then
                        ' Restores the previous state by name. If RRState matches an entry, the
                        ' combo selects it and the state handler runs at once, filling the
                        ' counties. Otherwise the placeholder is added and shown. For example,
                        ' RRState "Ohio" with an entry shown as "Ohio" gives SelectedIndex > -1,
                        ' so ComboBox121_DropDownClosed1 loads Ohio's lists.
                        ComboBox121.Text = RRState

                        If ComboBox121.SelectedIndex = -1 OrElse ComboBox121.Text.Trim = String.Empty Then
                            ComboBox121.Items.Add("Select State / Province")
                            ComboBox121.Text = "Select State / Province"
                        Else
                            ComboBox121_DropDownClosed1()
                        End If

                        ComboBox121.Enabled = True
                    End If

                    ' ComboBox151 was cleared at the start of this method, so it has items only if
                    ' the state cascade just filled it. That cascade appended the "Select County"
                    ' placeholder, which is removed here before RRCounty is matched. A matching
                    ' county then loads its own lists the same way.
                    If ComboBox151.Items.Count > 0 Then
                        ComboBox151.Items.Remove("Select County")
                        ComboBox151.Text = RRCounty

                        If ComboBox151.SelectedIndex = -1 OrElse ComboBox151.Text.Trim = String.Empty Then
                            ComboBox151.Items.Add("Select County")
                            ComboBox151.Text = "Select County"
                        Else
                            ComboBox151_DropDownClosed1()
                        End If
                    End If
                End If
            End If
        Else
            ' With no selection, the placeholder is appended and shown so the combo never appears
            ' blank.
            ComboBox111.Items.Add("Select Country")
            ComboBox111.Text = "Select Country"
        End If
        ' Both cursors return to normal on every path past the AuthInfo1 check.
        Main.fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' The placeholder is removed while the list is open so it cannot be chosen as if it were a
    ''' real entry. The closed handler re-adds it when nothing ends up selected. The other combos
    ''' follow the same pattern with their own placeholder texts.
    ''' </summary>
    Private Sub ComboBox191_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox191.DropDown
        ComboBox191.Items.Remove("Select Nationwide System")
    End Sub

    Private Sub ComboBox191_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox191.DropDownClosed
        ComboBox191_DropDownClosed1()
    End Sub

    ''' <summary>
    ''' Nationwide agency pick. It only enables Button191, whose Tag gets the agency id, and the
    ''' import button Button192. No service call happens here; Button192_Click fetches the agency
    ''' details itself.
    ''' </summary>
    Private Sub ComboBox191_DropDownClosed1()
        On Error Resume Next
        If AuthInfo1 Is Nothing Then Exit Sub
        If ComboBox191.SelectedIndex > -1 Then
            Main.fMain.Cursor = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            ' Both buttons are switched off first, so picking the placeholder leaves them
            ' disabled.
            Button191.Enabled = False
            Button191.Tag = String.Empty

            Button192.Enabled = False

            Dim _MyList As MyList = TryCast(ComboBox191.Items(ComboBox191.SelectedIndex), MyList)
            If _MyList IsNot Nothing Then
                Button191.Enabled = True
                Button191.Tag = _MyList.HiddenData

                Button192.Enabled = True
            End If
        Else
            ComboBox191.Items.Add("Select Nationwide System")
            ComboBox191.Text = "Select Nationwide System"
        End If
        Main.fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub ComboBox121_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox121.DropDown
        ComboBox121.Items.Remove("Select State / Province")
    End Sub

    ''' <summary>
    ''' The event wrapper delegates to a parameterless method so the same logic can be called
    ''' directly, as the country handler does when restoring RRState.
    ''' </summary>
    Private Sub ComboBox121_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox121.DropDownClosed
        ComboBox121_DropDownClosed1()
    End Sub

    ''' <summary>
    ''' State pick. It resets everything below the state, remembers RRState, and fetches the state
    ''' record. It then fills the state agencies (131), the state trunk systems (141) and the
    ''' counties (151). Unlike the country handler it checks the record for Nothing. It does not
    ''' restore a saved county itself; the country handler does that after calling it.
    ''' </summary>
    Private Sub ComboBox121_DropDownClosed1()
        On Error Resume Next
        If AuthInfo1 Is Nothing Then Exit Sub
        If ComboBox121.SelectedIndex > -1 Then
            Main.fMain.Cursor = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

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

            ' As with the country, the placeholder text never overwrites the remembered RRState.
            If ComboBox121.Text IsNot Nothing AndAlso ComboBox121.Text <> "Select State / Province" Then
                RRState = ComboBox121.Text
            End If

            Dim _MyList As MyList = TryCast(ComboBox121.Items(ComboBox121.SelectedIndex), MyList)
            If _MyList IsNot Nothing Then
                Button121.Enabled = True
                Button121.Tag = _MyList.HiddenData

                Err.Clear()
                Dim _StateInfo As com.radioreference.api.StateInfo = rr.getStateInfo(CInt(_MyList.HiddenData), AuthInfo1)
                If Err.Number <> 0 Then Message(Me, Err.Description, False) : Err.Clear()
                If _StateInfo IsNot Nothing Then
                    Dim agencyList() As com.radioreference.api.Agency = _StateInfo.agencyList
                    If agencyList IsNot Nothing Then
                        Dim maxc As Integer = agencyList.Length - 1
                        For X = 0 To maxc
                            ComboBox131.Items.Add(New MyList(FilterText(agencyList(X).aName), CStr(agencyList(X).aid)))
                        Next

                        If ComboBox131.Items.Count > 0 Then
                            ComboBox131.Items.Add("Select State System")
                            ComboBox131.Text = "Select State System"
                            ComboBox131.Enabled = True
                        End If
                    End If

                    Dim trsList() As com.radioreference.api.TrsListDef = _StateInfo.trsList
                    If trsList IsNot Nothing Then
                        ' Trunk systems are keyed by sid. When one is picked, Button141.Tag gets
                        ' that id, and Button142_Click passes it as a string to
                        ' RetriveDataTrunking.
                        Dim max As Integer = trsList.Length - 1
                        For x = 0 To max
                            ComboBox141.Items.Add(New MyList(FilterText(trsList(x).sName), CStr(trsList(x).sid)))
                        Next

                        If ComboBox141.Items.Count > 0 Then
                            ComboBox141.Items.Add("Select State Trunk System")
                            ComboBox141.Text = "Select State Trunk System"
                            ComboBox141.Enabled = True
                        End If
                    End If

                    Dim countyList() As com.radioreference.api.County = _StateInfo.countyList
                    If countyList IsNot Nothing Then
                        Dim maxc As Integer = countyList.Length - 1
                        For x = 0 To maxc
                            ' Counties carry ctid as their id, which the county handler passes to
                            ' getCountyInfo.
                            ComboBox151.Items.Add(New MyList(FilterText(countyList(x).countyName), CStr(countyList(x).ctid)))
                        Next

                        ' This is the county placeholder that the country handler removes before
                        ' restoring RRCounty.
                        If ComboBox151.Items.Count > 0 Then
                            ComboBox151.Items.Add("Select County")
                            ComboBox151.Text = "Select County"
                            ComboBox151.Enabled = True
                        End If
                    End If
                End If
            End If
        Else
            ComboBox121.Items.Add("Select State / Province")
            ComboBox121.Text = "Select State / Province"
        End If
        Main.fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub ComboBox131_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox131.DropDown
        ComboBox131.Items.Remove("Select State System")
    End Sub

    Private Sub ComboBox131_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox131.DropDownClosed
        ComboBox131_DropDownClosed1()
    End Sub

    ''' <summary>
    ''' The optional str1 and str2 let a caller insert an entry (text str1, id str2) and select it
    ''' by setting the text before the normal logic runs. With the defaults nothing is added. After
    ''' that it behaves like the nationwide handler: Button131 gets the agency id and Button132 is
    ''' enabled for import.
    ''' </summary>
    Private Sub ComboBox131_DropDownClosed1(Optional str1 As String = "", Optional str2 As String = "")
        On Error Resume Next
        If AuthInfo1 Is Nothing Then Exit Sub
        If str1 <> String.Empty Then
            ComboBox131.Items.Add(New MyList(str1, str2))
            ComboBox131.Text = str1
            ComboBox131.Enabled = True
        End If
        If ComboBox131.SelectedIndex > -1 Then
            Main.fMain.Cursor = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            Button131.Enabled = False
            Button131.Tag = String.Empty

            Button132.Enabled = False

            Dim _MyList As MyList = TryCast(ComboBox131.Items(ComboBox131.SelectedIndex), MyList)
            If _MyList IsNot Nothing Then
                Button131.Enabled = True
                Button131.Tag = _MyList.HiddenData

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
    ''' State trunk pick. Button141.Tag gets the system sid and Button142 is enabled; nothing is
    ''' fetched until Button142 is clicked.
    ''' </summary>
    Private Sub ComboBox141_DropDownClosed1()
        On Error Resume Next
        If AuthInfo1 Is Nothing Then Exit Sub
        If ComboBox141.SelectedIndex > -1 Then
            Main.fMain.Cursor = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            Button141.Enabled = False
            Button141.Tag = String.Empty

            Button142.Enabled = False

            Dim _MyList As MyList = TryCast(ComboBox141.Items(ComboBox141.SelectedIndex), MyList)
            If _MyList IsNot Nothing Then
                Button141.Enabled = True
                Button141.Tag = _MyList.HiddenData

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
        ComboBox151_DropDownClosed1()
    End Sub

    ''' <summary>
    ''' County pick. It resets the three county-level lists and their buttons, remembers RRCounty,
    ''' and fetches the county record once. From it, it fills the categories (161), other county
    ''' agencies (171) and county trunk systems (181). Like the state-system handler, it accepts an
    ''' injected entry through str1 and str2.
    ''' </summary>
    Private Sub ComboBox151_DropDownClosed1(Optional str1 As String = "", Optional str2 As String = "")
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
            Application.DoEvents()

            Button151.Enabled = False
            Button151.Tag = String.Empty

            ComboBox161.Text = ""
            ComboBox161.Items.Clear()
            ComboBox161.Enabled = False

            Button162.Enabled = False
            ' CountySystem and Button162.Tag belong to the previous county and are emptied before
            ' the new one loads.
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

            If ComboBox151.Text IsNot Nothing AndAlso ComboBox151.Text <> "Select County" Then
                RRCounty = ComboBox151.Text
            End If

            Dim _MyList As MyList = TryCast(ComboBox151.Items(ComboBox151.SelectedIndex), MyList)
            If _MyList IsNot Nothing Then
                Button151.Enabled = True
                Button151.Tag = _MyList.HiddenData

                Err.Clear()
                Dim _CountyInfo As com.radioreference.api.CountyInfo = rr.getCountyInfo(CInt(_MyList.HiddenData), AuthInfo1)
                If Err.Number <> 0 Then Message(Me, Err.Description, False) : Err.Clear()

                If _CountyInfo IsNot Nothing Then
                    ' ctid takes the county id from the returned record rather than from the
                    ' combo's HiddenData.
                    ctid = _CountyInfo.ctid.ToString

                    Dim catList() As com.radioreference.api.cat = _CountyInfo.cats
                    If catList IsNot Nothing Then
                        Dim max As Integer = catList.Length - 1
                        For x = 0 To max
                            ComboBox161.Items.Add(New MyList(FilterText(catList(x).cName), CStr(catList(x).cid)))
                        Next

                        If ComboBox161.Items.Count > 0 Then
                            ComboBox161.Items.Add("Select County System")
                            ComboBox161.Text = "Select County System"
                            ComboBox161.Enabled = True
                        End If

                        ' The whole category array is parked on Button162.Tag, and Button162_Click
                        ' later casts it back. If the county has no categories, the Tag stays
                        ' Nothing from the reset above, so that click handler exits.
                        Button162.Tag = catList
                    End If

                    Dim agencyList() As com.radioreference.api.Agency = _CountyInfo.agencyList
                    If agencyList IsNot Nothing Then
                        Dim maxc As Integer = agencyList.Length - 1
                        For X = 0 To maxc
                            ComboBox171.Items.Add(New MyList(FilterText(agencyList(X).aName), CStr(agencyList(X).aid)))
                        Next

                        If ComboBox171.Items.Count > 0 Then
                            ComboBox171.Items.Add("Select Other County System")
                            ComboBox171.Text = "Select Other County System"
                            ComboBox171.Enabled = True
                        End If
                    End If

                    Dim trsList() As com.radioreference.api.TrsListDef = _CountyInfo.trsList
                    If trsList IsNot Nothing Then
                        Dim max As Integer = trsList.Length - 1
                        For x = 0 To max
                            ComboBox181.Items.Add(New MyList(FilterText(trsList(x).sName), CStr(trsList(x).sid)))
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
        ComboBox161_DropDownClosed1()
    End Sub

    ''' <summary>
    ''' Category pick. It stores the chosen category id in CountySystem and enables Button162. The
    ''' category array stays on Button162.Tag from the county handler; the TryCast writes it back
    ''' only when it is still an array of cat.
    ''' </summary>
    Private Sub ComboBox161_DropDownClosed1(Optional str1 As String = "", Optional str2 As String = "")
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
            Application.DoEvents()

            Button162.Enabled = False

            Dim _MyList As MyList = TryCast(ComboBox161.Items(ComboBox161.SelectedIndex), MyList)
            If _MyList IsNot Nothing Then
                CountySystem = _MyList.HiddenData

                Button162.Enabled = True

                Dim _cats() As com.radioreference.api.cat = TryCast(Button162.Tag, com.radioreference.api.cat())
                If _cats IsNot Nothing Then
                    Button162.Tag = _cats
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
        ComboBox171_DropDownClosed1()
    End Sub

    ''' <summary>
    ''' Other county agency pick. The agency id goes to Button171.Tag and is copied to
    ''' Button172.Tag, which Button172_Click checks for being numeric before fetching the agency.
    ''' </summary>
    Private Sub ComboBox171_DropDownClosed1(Optional str1 As String = "", Optional str2 As String = "")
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
            Application.DoEvents()

            Button171.Enabled = False
            Button171.Tag = String.Empty

            Button172.Enabled = False
            ' Button172.Tag is reset to Nothing, which makes Button172_Click exit on its first Tag
            ' check.
            Button172.Tag = Nothing

            Dim _MyList As MyList = TryCast(ComboBox171.Items(ComboBox171.SelectedIndex), MyList)
            If _MyList IsNot Nothing Then
                Button171.Enabled = True
                Button171.Tag = _MyList.HiddenData

                Button172.Enabled = True
                Button172.Tag = Button171.Tag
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
        ComboBox181_DropDownClosed1()
    End Sub

    ''' <summary>
    ''' County trunk pick. Button181.Tag gets the system sid and Button182 is enabled for trunked
    ''' import.
    ''' </summary>
    Private Sub ComboBox181_DropDownClosed1(Optional str1 As String = "", Optional str2 As String = "")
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
            Application.DoEvents()

            Button181.Enabled = False
            Button181.Tag = String.Empty

            Button182.Enabled = False

            Dim _MyList As MyList = TryCast(ComboBox181.Items(ComboBox181.SelectedIndex), MyList)
            If _MyList IsNot Nothing Then
                Button181.Enabled = True
                Button181.Tag = _MyList.HiddenData

                Button182.Enabled = True
            End If
        Else
            ComboBox181.Items.Add("Select County Trunk System")
            ComboBox181.Text = "Select County Trunk System"
        End If
        Main.fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Imports the chosen nationwide agency. The id in Button191.Tag must be numeric; GetAgencyInfo
    ''' fetches the agency, and its categories and the agency go to RetriveDataConventionalSystem
    ''' with the code "1". The state and other-county agency buttons work the same way with "2" and
    ''' "4".
    ''' </summary>
    Private Sub Button192_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button192.Click
        On Error Resume Next
        If AuthInfo1 Is Nothing Then Exit Sub
        If Button191.Tag Is Nothing Then Exit Sub
        If Not IsNumericStr(Button191.Tag.ToString) Then Exit Sub

        ' Common_Disable and Common_Enable bracket the retrieval. Under Resume Next an error
        ' inside the retrieval still reaches Common_Enable, so the form is re-enabled.
        Common_Disable()

        Dim _arg As com.radioreference.api.AgencyInfo = GetAgencyInfo(Button191.Tag.ToString)
        ' When GetAgencyInfo returns Nothing the retrieval is skipped, but the form is still
        ' re-enabled.
        If _arg IsNot Nothing Then RetriveDataConventionalSystem("1", _arg.cats, _arg, "")

        Common_Enable()
    End Sub

    Private Sub Button132_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button132.Click
        On Error Resume Next
        If AuthInfo1 Is Nothing Then Exit Sub
        If Button131.Tag Is Nothing Then Exit Sub
        If Not IsNumericStr(Button131.Tag.ToString) Then Exit Sub

        Common_Disable()

        Dim _arg As com.radioreference.api.AgencyInfo = GetAgencyInfo(Button131.Tag.ToString)
        ' Uses the id stored by the state-system pick, passed with code "2".
        If _arg IsNot Nothing Then RetriveDataConventionalSystem("2", _arg.cats, _arg, "")

        Common_Enable()
    End Sub

    Private Sub Button142_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button142.Click
        On Error Resume Next
        If AuthInfo1 Is Nothing Then Exit Sub
        If Button141.Tag Is Nothing Then Exit Sub
        ' Trunk ids are only checked for being non-empty, not numeric, before being passed as a
        ' string with mode 5. The county trunk button does the same with mode 6.
        If Button141.Tag.ToString = String.Empty Then Exit Sub

        Common_Disable()

        RetriveDataTrunking(5, Button141.Tag.ToString)

        Common_Enable()
    End Sub

    ''' <summary>
    ''' County category import needs both CountySystem from the category combo and the category
    ''' array on Button162.Tag. It passes Nothing instead of an AgencyInfo and the category id as
    ''' the last argument.
    ''' </summary>
    Private Sub Button162_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button162.Click
        On Error Resume Next
        If AuthInfo1 Is Nothing Then Exit Sub
        If CountySystem = String.Empty Then Exit Sub

        If Button162.Tag Is Nothing Then Exit Sub

        Common_Disable()

        ' A Tag that is not a cat array becomes Nothing through the TryCast, and that Nothing is
        ' what gets passed.
        RetriveDataConventionalSystem("3", TryCast(Button162.Tag, com.radioreference.api.cat()), Nothing, CountySystem)

        Common_Enable()
    End Sub

    Private Sub Button172_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button172.Click
        On Error Resume Next
        If AuthInfo1 Is Nothing Then Exit Sub
        If Button172.Tag Is Nothing Then Exit Sub
        If Not IsNumericStr(Button172.Tag.ToString) Then Exit Sub

        Common_Disable()

        ' The id is the copy made from Button171.Tag when the other county agency was picked.
        Dim _arg As com.radioreference.api.AgencyInfo = GetAgencyInfo(Button172.Tag.ToString)
        If _arg IsNot Nothing Then RetriveDataConventionalSystem("4", _arg.cats, _arg, "")

        Common_Enable()
    End Sub

    Private Sub Button182_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button182.Click
        On Error Resume Next
        If AuthInfo1 Is Nothing Then Exit Sub
        If Button181.Tag Is Nothing Then Exit Sub
        If Button181.Tag.ToString = String.Empty Then Exit Sub

        Common_Disable()

        RetriveDataTrunking(6, Button181.Tag.ToString)

        Common_Enable()
    End Sub

    ''' <summary>
    ''' Filters keys typed into TextBox2. The listed radio types use the Common_C character filter
    ''' and every other type uses the General one. A True result in e.Handled discards the key.
    ''' </summary>
    Private Sub TextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        Select Case _RadioType
            Case RadioType.BCD325P2, RadioType.BCD996P2,
                 RadioType.BCD396XT, RadioType.BCD996XT, RadioType.UBCD3500XLT, RadioType.UBCD3600XLT,
                 RadioType.BCD436HP, RadioType.BCD536HP, RadioType.ExpertBCD996P2,
                 RadioType.SDS100, RadioType.SDS200

                e.Handled = Common_C.ScannerLegalCharactersOnly_C(e)

            Case Else

                e.Handled = General.ScannerLegalCharactersOnly(e)
        End Select
    End Sub

    Private Sub TextBox2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.LostFocus
        ' TextBox2 edits one field of the selected tree node, and TextBox2.Tag holds that field's
        ' index. A missing node, missing index or non-numeric index leaves the node untouched.
        If TreeView1.SelectedNode Is Nothing Then Exit Sub
        If TextBox2.Tag Is Nothing Then Exit Sub
        If Not IsNumericStr(TextBox2.Tag.ToString) Then Exit Sub

        With TreeView1.SelectedNode
            ' ReplaceArray receives the node's Tag string, the field index and the new text, and
            ' its result becomes the node's Tag. The node label is then updated to the same text
            ' through General.TreeNodeText.
            .Tag = ReplaceArray(.Tag.ToString, CInt(TextBox2.Tag), TextBox2.Text)
            General.TreeNodeText(TextBox2.Text, TreeView1.SelectedNode)
        End With
    End Sub

    Private Sub Button111_Click(sender As System.Object, e As System.EventArgs) Handles Button111.Click
        ' Opens the RadioReference browse page for the selected country, built from the country id
        ' in Button111.Tag. When the Tag is empty, as the reset in the country handler leaves it,
        ' no page is opened.
        If ComboBox111.SelectedIndex > -1 AndAlso CStr(Button111.Tag) <> String.Empty Then WebPage("https://www.radioreference.com/db/browse/coid/" & CStr(Button111.Tag))
    End Sub

End Class
