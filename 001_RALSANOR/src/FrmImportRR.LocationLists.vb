' Drives the cascading location pickers on the import form and the buttons that fetch and import
' the chosen system through the SOAP client rr. Choosing a state loads that state's agencies,
' trunk systems and counties into the next lists, and choosing a county loads its categories,
' agencies and trunk systems. Each selection stores the chosen item's hidden id in a button's Tag
' (or in CountySystem), where the view and import handlers read it back. Every list handler and
' import handler exits while AuthInfo1 is Nothing, so sign-in must set it first. Option Compare
' Text makes the placeholder and empty-string comparisons below case-insensitive.
Option Compare Text

Imports System.Web.Services.Protocols
Imports System.Web
Imports com.radioreference.api

Partial Public Class FrmImportRR
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' SOAP client that every Get*Info helper calls; must be created before any list or import
    ''' handler runs.
    ''' </summary>
    Dim rr As RRWsdl

    ''' <summary>
    ''' Credentials passed with every service call; the list and import handlers treat Nothing as
    ''' "not signed in" and do nothing.
    ''' </summary>
    Dim AuthInfo1 As authInfo

    ''' <summary>
    ''' Hidden id of the county category picked in ComboBox161; cleared whenever the state or county
    ''' changes so Button162 cannot import a stale category.
    ''' </summary>
    Dim CountySystem As String

    Public WithEvents Button111 As System.Windows.Forms.Button
    Public WithEvents ComboBox181 As System.Windows.Forms.ComboBox
    Public WithEvents ComboBox171 As System.Windows.Forms.ComboBox
    Public WithEvents ComboBox131 As System.Windows.Forms.ComboBox
    Public WithEvents ComboBox151 As System.Windows.Forms.ComboBox
    Public WithEvents ComboBox121 As System.Windows.Forms.ComboBox
    Public WithEvents ComboBox111 As System.Windows.Forms.ComboBox
    Public WithEvents TreeView1 As MyTreeView_B
    Public WithEvents Button132 As System.Windows.Forms.Button
    Public WithEvents Button182 As System.Windows.Forms.Button
    Public WithEvents Button172 As System.Windows.Forms.Button
    Public WithEvents Button142 As System.Windows.Forms.Button
    Public WithEvents ComboBox141 As System.Windows.Forms.ComboBox
    Public WithEvents ComboBox161 As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' Handles a pick in the nationwide list: puts the item's hidden id in Button191.Tag for the
    ''' view-page link and enables Button192 for import. Picking nothing puts the placeholder text
    ''' back.
    ''' </summary>
    Private Sub ComboBox191_DropDownClosed1()

        ' With Resume Next a failing step is skipped rather than aborting, so the cursors are
        ' still reset to Arrow at the end.
        On Error Resume Next

        If AuthInfo1 Is Nothing Then Exit Sub

        If ComboBox191.SelectedIndex > -1 Then

            fMain.Cursor = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor
            ' Lets the form repaint with the wait cursor before any slower work.
            Application.DoEvents()

            ' Buttons are disabled and the Tag cleared first, so they stay off when the selection
            ' is not a real entry.
            Button191.Enabled = False
            Button191.Tag = String.Empty

            Button192.Enabled = False

            ' The placeholder is a plain string, so TryCast gives Nothing and neither button is
            ' re-enabled when the placeholder is chosen.
            Dim hold As MyList = TryCast(ComboBox191.Items(ComboBox191.SelectedIndex), MyList)
            If Not hold Is Nothing Then

                Button191.Enabled = True
                Button191.Tag = hold.HiddenData

                Button192.Enabled = True

            End If

        Else
            ' SelectedIndex is -1 here, so the placeholder removed when the list opened is
            ' appended again and shown as the text.
            ComboBox191.Items.Add("Select Nationwide System")
            ComboBox191.Text = "Select Nationwide System"
        End If

        fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow

    End Sub

    ''' <summary>
    ''' Takes the placeholder out before the list opens so it cannot be chosen as a state.
    ''' </summary>
    Private Sub ComboBox121_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ComboBox121.Items.Remove("Select State / Province")

    End Sub

    Private Sub ComboBox121_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ComboBox121_DropDownClosed1()

    End Sub

    ''' <summary>
    ''' Handles a state pick. It clears and disables every list and button further down the cascade,
    ''' remembers the state name, then asks the service for the state and fills the agency,
    ''' trunk-system and county lists from the reply.
    ''' </summary>
    Private Sub ComboBox121_DropDownClosed1()

        ' Any failing step, such as a service error, is skipped so the cursors are still reset at
        ' the end.
        On Error Resume Next

        If AuthInfo1 Is Nothing Then Exit Sub

        If ComboBox121.SelectedIndex > -1 Then

            fMain.Cursor = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            ' Everything downstream depends on the old state, so all six dependent lists, their
            ' link and import buttons, CountySystem and the stored category array are reset before
            ' the new data is loaded.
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

            ' The inner test only runs when Text is not Nothing, and the placeholder text is never
            ' saved as the remembered state.
            If Not ComboBox121.Text Is Nothing Then If ComboBox121.Text <> "Select State / Province" Then RRState = ComboBox121.Text

            ' The hidden data of a real entry is the state id used both for the view-page link and
            ' for the service call.
            Dim hold As MyList = TryCast(ComboBox121.Items(ComboBox121.SelectedIndex), MyList)
            If Not hold Is Nothing Then

                Button121.Enabled = True
                Button121.Tag = hold.HiddenData

                ' GetStateInfo shows the error and returns Nothing on failure, in which case the
                ' three dependent lists stay empty and disabled.
                Dim gg As StateInfo = GetStateInfo(hold.HiddenData)
                If Not gg Is Nothing Then

                    Dim hh As Agency() = gg.agencyList
                    If Not hh Is Nothing Then

                        For x As Integer = 0 To hh.Length - 1

                            ' Each agency becomes a MyList entry with its filtered name as the
                            ' shown text and its numeric aid, as a string, as hidden data; the
                            ' import handlers convert it back with CInt.
                            ComboBox131.Items.Add(New MyList(FilterText(hh(x).aName), CStr(hh(x).aid)))

                        Next

                        ' The placeholder goes last, after the real entries, and the list is
                        ' enabled only when the state returned at least one agency. Example: three
                        ' agencies give indices 0-2 as entries and index 3 as the placeholder;
                        ' zero agencies leave the list empty and disabled.
                        If ComboBox131.Items.Count > 0 Then
                            ComboBox131.Items.Add("Select State System")
                            ComboBox131.Text = "Select State System"
                            ComboBox131.Enabled = True
                        End If

                    End If

                    Dim hh2 As TrsListDef() = gg.trsList
                    If Not hh2 Is Nothing Then

                        For x As Integer = 0 To hh2.Length - 1

                            ' Trunk systems carry their sid as hidden data; their import path
                            ' passes it as a string and does not check that it is numeric.
                            ComboBox141.Items.Add(New MyList(FilterText(hh2(x).sName), CStr(hh2(x).sid)))

                        Next

                        If ComboBox141.Items.Count > 0 Then
                            ComboBox141.Items.Add("Select State Trunk System")
                            ComboBox141.Text = "Select State Trunk System"
                            ComboBox141.Enabled = True
                        End If

                    End If

                    Dim hh3 As County() = gg.countyList
                    If Not hh3 Is Nothing Then

                        For x As Integer = 0 To hh3.Length - 1

                            ' Counties carry their ctid as hidden data, which GetCountyInfo
                            ' converts with CInt when the county is chosen.
                            ComboBox151.Items.Add(New MyList(FilterText(hh3(x).countyName), CStr(hh3(x).ctid)))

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
            ' Nothing was chosen, so the placeholder removed by the DropDown handler is restored.
            ComboBox121.Items.Add("Select State / Province")
            ComboBox121.Text = "Select State / Province"
        End If

        fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow

    End Sub

    Private Sub ComboBox131_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ComboBox131.Items.Remove("Select State System")
    End Sub

    Private Sub ComboBox131_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ComboBox131_DropDownClosed1()

    End Sub

    ''' <summary>
    ''' Handles a pick in the state agency list. When str1 is given, an entry with shown text str1
    ''' and hidden data str2 is added and its text set as the current text before the usual
    ''' selection handling, so callers can preselect an agency without the user opening the list.
    ''' </summary>
    Private Sub ComboBox131_DropDownClosed1(Optional ByVal str1 As String = "", Optional ByVal str2 As String = "")

        On Error Resume Next

        If AuthInfo1 Is Nothing Then Exit Sub

        ' An empty str1, the default when the user closes the list, skips the injection.
        If str1 <> String.Empty Then
            ComboBox131.Items.Add(New MyList(str1, str2))
            ComboBox131.Text = str1
            ComboBox131.Enabled = True
        End If

        If ComboBox131.SelectedIndex > -1 Then

            fMain.Cursor = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            Button131.Enabled = False
            Button131.Tag = String.Empty

            Button132.Enabled = False

            ' Only a MyList entry enables the link button and the import button; the placeholder
            ' string does not.
            Dim hold As MyList = TryCast(ComboBox131.Items(ComboBox131.SelectedIndex), MyList)
            If Not hold Is Nothing Then

                Button131.Enabled = True
                Button131.Tag = hold.HiddenData

                Button132.Enabled = True

            End If

        Else
            ComboBox131.Items.Add("Select State System")
            ComboBox131.Text = "Select State System"
        End If

        fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow

    End Sub

    Private Sub ComboBox141_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ComboBox141.Items.Remove("Select State Trunk System")

    End Sub

    Private Sub ComboBox141_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ComboBox141_DropDownClosed1()

    End Sub

    ''' <summary>
    ''' Handles a pick in the state trunk-system list, storing the sid in Button141.Tag for both the
    ''' view link and the Button142 import.
    ''' </summary>
    Private Sub ComboBox141_DropDownClosed1()

        On Error Resume Next

        If AuthInfo1 Is Nothing Then Exit Sub

        If ComboBox141.SelectedIndex > -1 Then

            fMain.Cursor = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            Button141.Enabled = False
            Button141.Tag = String.Empty

            Button142.Enabled = False

            Dim hold As MyList = TryCast(ComboBox141.Items(ComboBox141.SelectedIndex), MyList)
            If Not hold Is Nothing Then

                Button141.Enabled = True
                Button141.Tag = hold.HiddenData

                Button142.Enabled = True

            End If

        Else
            ComboBox141.Items.Add("Select State Trunk System")
            ComboBox141.Text = "Select State Trunk System"
        End If

        fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow

    End Sub

    Private Sub ComboBox151_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ComboBox151.Items.Remove("Select County")

    End Sub

    Private Sub ComboBox151_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ComboBox151_DropDownClosed1()

    End Sub

    ''' <summary>
    ''' Handles a county pick, optionally injecting an entry first as the agency handler does. It
    ''' resets the county-level lists, remembers the county name, then fetches the county and fills
    ''' its category, agency and trunk-system lists.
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

            fMain.Cursor = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            ' Only the county-level lists are reset here; the state-level agency and trunk lists
            ' stay as they were.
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

            ' Placeholder text is never saved as the remembered county.
            If Not ComboBox151.Text Is Nothing Then If ComboBox151.Text <> "Select County" Then RRCounty = ComboBox151.Text

            Dim hold As MyList = TryCast(ComboBox151.Items(ComboBox151.SelectedIndex), MyList)
            If Not hold Is Nothing Then

                Button151.Enabled = True
                Button151.Tag = hold.HiddenData

                ' GetCountyInfo returns Nothing after showing the error if the call fails, leaving
                ' the three county lists empty.
                Dim ccc As CountyInfo = GetCountyInfo(hold.HiddenData)
                If Not ccc Is Nothing Then

                    ' The three arrays are read together and each one is checked for Nothing on
                    ' its own, so a county may fill any subset of the lists.
                    Dim xa As cat() = ccc.cats
                    Dim yy As Agency() = ccc.agencyList
                    Dim zz As TrsListDef() = ccc.trsList

                    If Not xa Is Nothing Then
                        For n As Integer = 0 To xa.Length - 1
                            ComboBox161.Items.Add(New MyList(FilterText(xa(n).cName), CStr(xa(n).cid)))
                        Next

                        If ComboBox161.Items.Count > 0 Then
                            ComboBox161.Items.Add("Select County System")
                            ComboBox161.Text = "Select County System"
                            ComboBox161.Enabled = True
                        End If

                        ' The whole category array is kept on Button162 so the import can use it
                        ' without another service call; CountySystem, set in ComboBox161, picks
                        ' which category is imported.
                        Button162.Tag = xa

                    End If

                    If Not yy Is Nothing Then

                        For x As Integer = 0 To yy.Length - 1
                            ComboBox171.Items.Add(New MyList(FilterText(yy(x).aName), CStr(yy(x).aid)))
                        Next

                        If ComboBox171.Items.Count > 0 Then
                            ComboBox171.Items.Add("Select Other County System")
                            ComboBox171.Text = "Select Other County System"
                            ComboBox171.Enabled = True
                        End If

                    End If

                    If Not zz Is Nothing Then

                        For y As Integer = 0 To zz.Length - 1
                            ComboBox181.Items.Add(New MyList(FilterText(zz(y).sName), CStr(zz(y).sid)))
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

        fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow

    End Sub

    Private Sub ComboBox161_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ComboBox161.Items.Remove("Select County System")
    End Sub

    Private Sub ComboBox161_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ComboBox161_DropDownClosed1()

    End Sub

    ''' <summary>
    ''' Handles a category pick: stores the category id in CountySystem and enables Button162, whose
    ''' Tag already holds the category array from the county lookup.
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

            fMain.Cursor = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            Button162.Enabled = False

            Dim hold As MyList = TryCast(ComboBox161.Items(ComboBox161.SelectedIndex), MyList)
            If Not hold Is Nothing Then

                ' CountySystem is the only selection kept in a field instead of a button Tag,
                ' because Button162.Tag is already used for the category array.
                CountySystem = hold.HiddenData
                Button162.Enabled = True

                Dim a As cat() = TryCast(Button162.Tag, cat())
                If Not a Is Nothing Then Button162.Tag = a

            End If

        Else
            ComboBox161.Items.Add("Select County System")
            ComboBox161.Text = "Select County System"
        End If

        fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow

    End Sub

    Private Sub ComboBox171_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ComboBox171.Items.Remove("Select Other County System")
    End Sub

    Private Sub ComboBox171_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ComboBox171_DropDownClosed1()
    End Sub

    ''' <summary>
    ''' Handles a pick in the county agency list; the aid goes into Button171.Tag for the view link
    ''' and is copied into Button172.Tag for the import.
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

            fMain.Cursor = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            Button171.Enabled = False
            Button171.Tag = String.Empty

            ' Button172.Tag is set to Nothing, not empty, so Button172_Click's Nothing check stops
            ' an import after a failed pick.
            Button172.Enabled = False
            Button172.Tag = Nothing

            Dim hold As MyList = TryCast(ComboBox171.Items(ComboBox171.SelectedIndex), MyList)
            If Not hold Is Nothing Then

                Button171.Enabled = True
                Button171.Tag = hold.HiddenData

                Button172.Enabled = True
                Button172.Tag = Button171.Tag

            End If

        Else
            ComboBox171.Items.Add("Select Other County System")
            ComboBox171.Text = "Select Other County System"
        End If

        fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow

    End Sub

    Private Sub ComboBox181_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ComboBox181.Items.Remove("Select County Trunk System")
    End Sub

    Private Sub ComboBox181_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ComboBox181_DropDownClosed1()
    End Sub

    ''' <summary>
    ''' Handles a pick in the county trunk-system list; the sid goes into Button181.Tag, which
    ''' Button182 reads for the import.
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

            fMain.Cursor = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()

            Button181.Enabled = False
            Button181.Tag = String.Empty

            Button182.Enabled = False

            Dim hold As MyList = TryCast(ComboBox181.Items(ComboBox181.SelectedIndex), MyList)
            If Not hold Is Nothing Then

                Button181.Enabled = True
                Button181.Tag = hold.HiddenData

                Button182.Enabled = True

            End If

        Else
            ComboBox181.Items.Add("Select County Trunk System")
            ComboBox181.Text = "Select County Trunk System"
        End If

        fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow

    End Sub

    ''' <summary>
    ''' Imports the chosen nationwide agency: fetches its details and passes its categories and the
    ''' AgencyInfo to the conventional import, with an empty third argument.
    ''' </summary>
    Private Sub Button192_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button192.Click

        On Error Resume Next

        If AuthInfo1 Is Nothing Then Exit Sub
        If Button191.Tag Is Nothing Then Exit Sub
        ' GetAgencyInfo applies CInt to the id, so a non-numeric Tag, such as the empty string
        ' left by a reset, ends the handler before any call.
        If Not IsNumericStr(Button191.Tag.ToString) Then Exit Sub

        ' Common_Disable and Common_Enable bracket the import; with Resume Next a failing step is
        ' skipped, so Common_Enable is still reached.
        Common_Disable()

        Dim axx As AgencyInfo = GetAgencyInfo(Button191.Tag.ToString)
        ' A Nothing result means the lookup failed and the error was already shown, so nothing is
        ' imported.
        If Not axx Is Nothing Then RetriveDataConventional(axx.cats, axx, "")

        Common_Enable()

    End Sub

    ''' <summary>
    ''' Same agency import as Button192, using the state agency id kept in Button131.Tag.
    ''' </summary>
    Private Sub Button132_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        On Error Resume Next

        If AuthInfo1 Is Nothing Then Exit Sub
        If Button131.Tag Is Nothing Then Exit Sub
        If Not IsNumericStr(Button131.Tag.ToString) Then Exit Sub

        Common_Disable()

        Dim axx As AgencyInfo = GetAgencyInfo(Button131.Tag.ToString)
        If Not axx Is Nothing Then RetriveDataConventional(axx.cats, axx, "")

        Common_Enable()

    End Sub

    ''' <summary>
    ''' Imports the chosen state trunk system by sid. Only an empty check is done because no numeric
    ''' conversion happens in this handler; 1 is passed here where the county trunk import passes 2.
    ''' </summary>
    Private Sub Button142_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        On Error Resume Next

        If AuthInfo1 Is Nothing Then Exit Sub
        If Button141.Tag Is Nothing Then Exit Sub
        If Button141.Tag.ToString = String.Empty Then Exit Sub

        Common_Disable()

        RetriveDataTrunking(Button141.Tag.ToString, 1)

        Common_Enable()

    End Sub

    ''' <summary>
    ''' Imports one county category. It needs both CountySystem and the category array kept in
    ''' Button162.Tag, and passes no AgencyInfo but the category id as the third argument, unlike
    ''' the agency imports.
    ''' </summary>
    Private Sub Button162_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button162.Click

        On Error Resume Next

        If AuthInfo1 Is Nothing Then Exit Sub
        If CountySystem = String.Empty Then Exit Sub
        If Button162.Tag Is Nothing Then Exit Sub

        Common_Disable()

        RetriveDataConventional(TryCast(Button162.Tag, cat()), Nothing, CountySystem)

        Common_Enable()

    End Sub

    ''' <summary>
    ''' Same agency import as Button192, using the county agency id copied into Button172.Tag.
    ''' </summary>
    Private Sub Button172_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        On Error Resume Next

        If AuthInfo1 Is Nothing Then Exit Sub
        If Button172.Tag Is Nothing Then Exit Sub
        If Not IsNumericStr(Button172.Tag.ToString) Then Exit Sub

        Common_Disable()

        Dim axx As AgencyInfo = GetAgencyInfo(Button172.Tag.ToString)
        If Not axx Is Nothing Then RetriveDataConventional(axx.cats, axx, "")

        Common_Enable()

    End Sub

    ''' <summary>
    ''' Imports the chosen county trunk system by the sid in Button181.Tag, passing 2 where the
    ''' state trunk import passes 1.
    ''' </summary>
    Private Sub Button182_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        On Error Resume Next

        If AuthInfo1 Is Nothing Then Exit Sub
        If Button181.Tag Is Nothing Then Exit Sub
        If Button181.Tag.ToString = String.Empty Then Exit Sub

        Common_Disable()

        RetriveDataTrunking(Button181.Tag.ToString, 2)

        Common_Enable()

    End Sub

    ''' <summary>
    ''' Setting e.Handled to True drops the typed key. The listed radio types use one character
    ''' filter and every other type uses the general one.
    ''' </summary>
    Private Sub TextBox2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        Select Case _RadioType
            Case Main.RadioType.BCD436HP, Main.RadioType.BCD536HP, Main.RadioType.SDS100, Main.RadioType.SDS200, Main.RadioType.SDS150
                e.Handled = Common_C.ScannerLegalCharactersOnly_C(e)
            Case Else
                e.Handled = General.ScannerLegalCharactersOnly(e)
        End Select
    End Sub

    ''' <summary>
    ''' Writes the edited text back into the selected tree node when the box loses focus.
    ''' TextBox2.Tag must hold a numeric position, which ReplaceArray uses to put the text into the
    ''' node's Tag string before the node's shown text is updated.
    ''' </summary>
    Private Sub TextBox2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.LostFocus

        If TreeView1.SelectedNode Is Nothing Then Exit Sub
        If TextBox2.Tag Is Nothing Then Exit Sub
        ' A missing or non-numeric Tag means no field is being edited, so the node is left
        ' unchanged.
        If Not General.IsNumericStr(TextBox2.Tag.ToString) Then Exit Sub

        Dim n As TreeNode = TreeView1.SelectedNode
        n.Tag = General.ReplaceArray(n.Tag.ToString, CInt(TextBox2.Tag), TextBox2.Text)

        General.TreeNodeText(TextBox2.Text, n)

    End Sub

    ''' <summary>
    ''' Opens the view page for the selected item by adding a query parameter naming the id kind
    ''' (coid here) and the id from the button's Tag. The link buttons after this one follow the
    ''' same pattern with aid, stid, sid or ctid.
    ''' </summary>
    Private Sub Button111_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Both a selection and a non-empty Tag are required, so the placeholder or a cleared Tag
        ' opens nothing.
        If ComboBox111.SelectedIndex > -1 Then If CStr(Button111.Tag) <> String.Empty Then General.WebPage(PSS.a17("?b/pamcenrfria.w/:th/dsp/o.ceeeodrww/pt") & "coid=" & CStr(Button111.Tag))
    End Sub

    Private Sub Button191_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button191.Click
        If ComboBox191.SelectedIndex > -1 Then If CStr(Button191.Tag) <> String.Empty Then General.WebPage(PSS.a17("?b/pamcenrfria.w/:th/dsp/o.ceeeodrww/pt") & "aid=" & CStr(Button191.Tag))
    End Sub

    Private Sub Button121_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button121.Click
        If ComboBox121.SelectedIndex > -1 Then If CStr(Button121.Tag) <> String.Empty Then General.WebPage(PSS.a17("?b/pamcenrfria.w/:th/dsp/o.ceeeodrww/pt") & "stid=" & CStr(Button121.Tag))
    End Sub

    Private Sub Button131_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button131.Click
        If ComboBox131.SelectedIndex > -1 Then If CStr(Button131.Tag) <> String.Empty Then General.WebPage(PSS.a17("?b/pamcenrfria.w/:th/dsp/o.ceeeodrww/pt") & "aid=" & CStr(Button131.Tag))
    End Sub

    Private Sub Button141_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button141.Click
        If ComboBox141.SelectedIndex > -1 Then If CStr(Button141.Tag) <> String.Empty Then General.WebPage(PSS.a17("?b/pamcenrfria.w/:th/dsp/o.ceeeodrww/pt") & "sid=" & CStr(Button141.Tag))
    End Sub

    Private Sub Button151_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button151.Click
        If ComboBox151.SelectedIndex > -1 Then If CStr(Button151.Tag) <> String.Empty Then General.WebPage(PSS.a17("?b/pamcenrfria.w/:th/dsp/o.ceeeodrww/pt") & "ctid=" & CStr(Button151.Tag))
    End Sub

    Private Sub Button171_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button171.Click
        If ComboBox171.SelectedIndex > -1 Then If CStr(Button171.Tag) <> String.Empty Then General.WebPage(PSS.a17("?b/pamcenrfria.w/:th/dsp/o.ceeeodrww/pt") & "aid=" & CStr(Button171.Tag))
    End Sub

    Private Sub Button181_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button181.Click
        If ComboBox181.SelectedIndex > -1 Then If CStr(Button181.Tag) <> String.Empty Then General.WebPage(PSS.a17("?b/pamcenrfria.w/:th/dsp/o.ceeeodrww/pt") & "sid=" & CStr(Button181.Tag))
    End Sub


    ''' <summary>
    ''' Checks every node in the tree; Button10 below does the same with False to uncheck them.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        fMain.Cursor = Cursors.WaitCursor : Me.Cursor = Cursors.WaitCursor
        General.EnumerateTreeViewCheckUncheck(TreeView1.Nodes, True)
        fMain.Cursor = Cursors.Arrow : Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        fMain.Cursor = Cursors.WaitCursor : Me.Cursor = Cursors.WaitCursor
        General.EnumerateTreeViewCheckUncheck(TreeView1.Nodes, False)
        fMain.Cursor = Cursors.Arrow : Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub Button11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        fMain.Cursor = Cursors.WaitCursor : Me.Cursor = Cursors.WaitCursor
        ' BeginUpdate and EndUpdate stop the tree redrawing once per expanded node.
        TreeView1.BeginUpdate()
        TreeView1.ExpandAll()
        ' After everything expands the selected node may be scrolled off screen, so it is brought
        ' back into view.
        If TreeView1.IsSelectedNodes Then TreeView1.SelectedNode.EnsureVisible()
        TreeView1.EndUpdate()
        fMain.Cursor = Cursors.Arrow : Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub Button12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        fMain.Cursor = Cursors.WaitCursor : Me.Cursor = Cursors.WaitCursor
        TreeView1.CollapseAll()
        fMain.Cursor = Cursors.Arrow : Me.Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Looks up an agency by id. A non-numeric id makes CInt throw, which is caught like a service
    ''' error; both show the message with "Agency ID" shortened to "aid" and return Nothing, which
    ''' every caller checks for.
    ''' </summary>
    Private Function GetAgencyInfo(ByVal aid As String) As AgencyInfo
        Try
            Return rr.getAgencyInfo(CInt(aid), AuthInfo1)
        Catch ex As SoapException
            Message(Me, ex.Message.Replace("Agency ID", "aid"))
        Catch ex As Exception
            Message(Me, ex.Message.Replace("Agency ID", "aid"))
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns Nothing after showing the message if CInt or the service call fails; the state
    ''' handler then loads no lists.
    ''' </summary>
    Private Function GetStateInfo(ByVal stid As String) As StateInfo
        Try
            Return rr.getStateInfo(CInt(stid), AuthInfo1)
        Catch ex As Exception
            Message(Me, ex.Message)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns Nothing after showing the message if CInt or the service call fails; the county
    ''' handler then loads no lists.
    ''' </summary>
    Private Function GetCountyInfo(ByVal ctid As String) As CountyInfo
        Try
            Return rr.getCountyInfo(CInt(ctid), AuthInfo1)
        Catch ex As Exception
            Message(Me, ex.Message)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Copies the three checkbox choices into the stored import settings before closing, so they
    ''' apply the next time the form is used.
    ''' </summary>
    Private Sub Button14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        RRRememberme = CheckBox4006.Checked
        RRUseDescriptionName = CheckBox1.Checked
        RRDontImportEncryptedChannels = CheckBox512.Checked
        Close()
    End Sub

End Class
