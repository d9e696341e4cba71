' Logs a user in to the web service through an RRWsdl client, then fills a cascade of pick lists,
' starting with countries and then the nationwide systems and states or provinces of the chosen
' country. The load handler restores the saved settings, and the login handler builds AuthInfo1.
' GetCountrys fills the country list, and closing the country list loads that country's agencies
' and states. AuthInfo1 is the shared gate: every later step exits while it is Nothing, so the
' lists stay inert until a login succeeds. Each list uses a removable "Select ..." placeholder
' item, and the last country, state and county chosen are remembered in RRCountry, RRState and
' RRCounty. Option Compare Text makes the = and <> string tests below ignore case.
Option Compare Text

Imports System.Net
Imports System.Web.Services.Protocols
Imports com.radioreference.api

Partial Public Class FrmImportRR
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Controls are declared WithEvents so the Handles clauses in this class can bind to their
    ''' events.
    ''' </summary>
    Public WithEvents Button162 As System.Windows.Forms.Button
    Public WithEvents RadioButton6001 As System.Windows.Forms.RadioButton
    Public WithEvents RadioButton6002 As System.Windows.Forms.RadioButton
    Public WithEvents TextBox6001 As System.Windows.Forms.TextBox
    Public WithEvents Button6001 As System.Windows.Forms.Button
    Public WithEvents Button6002 As System.Windows.Forms.Button
    Public WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Public WithEvents Label6001 As System.Windows.Forms.Label
    Public WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents CheckBox4006 As System.Windows.Forms.CheckBox
    Public WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Public WithEvents ComboBox191 As System.Windows.Forms.ComboBox
    Public WithEvents Button192 As System.Windows.Forms.Button
    Public WithEvents TabPage3 As System.Windows.Forms.TabPage
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label510 As System.Windows.Forms.Label
    Public WithEvents TextBox511 As System.Windows.Forms.TextBox
    Public WithEvents Label509 As System.Windows.Forms.Label
    Public WithEvents Button191 As System.Windows.Forms.Button
    Public WithEvents Button141 As System.Windows.Forms.Button
    Public WithEvents Button121 As System.Windows.Forms.Button
    Public WithEvents Button181 As System.Windows.Forms.Button
    Public WithEvents Button171 As System.Windows.Forms.Button
    Public WithEvents Button151 As System.Windows.Forms.Button
    Public WithEvents Button131 As System.Windows.Forms.Button
    Friend WithEvents CheckBox512 As System.Windows.Forms.CheckBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents TextBox2 As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents TextBox1 As System.Windows.Forms.TextBox

    Private Sub FrmRRImport_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Any failing step is skipped and the next one runs, so a partial setup still shows the
        ' form.
        On Error Resume Next
        System.Windows.Forms.Application.DoEvents()

        SetFormIcon(Me)
        Me.Cursor = Cursors.WaitCursor

        General.SetFormSmallResolution(Me)

        '*** check the remember me box if we have stored IDs 
        CheckBox4006.Checked = RRRememberme
        ' Without remember me, the stored credentials are blanked so they are neither shown nor
        ' reused.
        If CheckBox4006.Checked = False Then
            RRUsername = String.Empty
            RRPassword = String.Empty
        End If

        '*** fill the name and pass boxes from what we have stored
        TextBox4001.Text = RRUsername
        TextBox4002.Text = RRPassword

        '*** fill the dist list boxes too
        ComboBox2001.Items.AddRange(New String() {"Miles", "Kilometers", "Nautical Miles"})
        ' Index 0 makes Miles the default distance unit.
        ComboBox2001.SelectedIndex = 0

        If DynDB_A IsNot Nothing Then
            Label509.Text = "Starting Channel 1 To " & MaxChannels
            Label509.Visible = True
            Label510.Visible = True
            ' The length limit equals the digit count of MaxChannels, so 500 channels allows 3
            ' characters.
            TextBox511.MaxLength = MaxChannels.ToString.Length
            TextBox511.Text = "1"
            ' Calls the change handler directly so its logic runs for the default "1" without
            ' waiting for user input.
            TextBox511_TextChanged(Nothing, Nothing)
            TextBox511.Visible = True
        Else
            ' Only the DynDB_A case shows the starting channel entry, and if no DynDB is set the
            ' visibility is left as designed.
            If DynDB_B IsNot Nothing Then
                Label509.Visible = False
                Label510.Visible = False
                TextBox511.Visible = False
            Else
                If DynDB_C IsNot Nothing Then
                    Label509.Visible = False
                    Label510.Visible = False
                    TextBox511.Visible = False
                End If
            End If
        End If

        Label3.Text = "Short Name To Fit Scanner.  Length Limited To " & MaxTextLength & " Characters"
        TextBox2.MaxLength = MaxTextLength
        CheckBox1.Checked = RRUseDescriptionName

        CheckBox512.Checked = RRDontImportEncryptedChannels

        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub Label2_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Label2.Paint
        Using HeadingBrush As New SolidBrush(Label2.ForeColor)
            ' Name sits at a fixed x of 40, and the other headings use TreeView1's column
            ' positions so each heading lines up above its tree column.
            e.Graphics.DrawString("Name", Label2.Font, HeadingBrush, 40, 1)
            e.Graphics.DrawString("System", Label2.Font, HeadingBrush, TreeView1.PositionSystem, 1)
            e.Graphics.DrawString("Group", Label2.Font, HeadingBrush, TreeView1.PositionGroup, 1)
            e.Graphics.DrawString("Freqs", Label2.Font, HeadingBrush, TreeView1.PositionFreq, 1)
            e.Graphics.DrawString("TGIDs", Label2.Font, HeadingBrush, TreeView1.PositionTGID, 1)
        End Using
    End Sub

    '*** button to start the login
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs)

        fMain.Cursor = Cursors.WaitCursor
        Me.Cursor = Cursors.WaitCursor
        System.Windows.Forms.Application.DoEvents()

        ' A fresh client and authInfo are built on each attempt, so values from a failed login are
        ' not carried over.
        RR = New RRWsdl()
        RR.UserAgent = "ProScan"

        AuthInfo1 = New authInfo()

        Try
            AuthInfo1.username = TextBox4001.Text
            AuthInfo1.password = TextBox4002.Text
            AuthInfo1.appKey = PSS.DecodeText("0443336")
            AuthInfo1.version = "15"
            AuthInfo1.style = "rpc"

            ' getUserData checks the credentials, and a rejected login raises a SoapException that
            ' is caught below.
            Dim Result As UserInfo = RR.getUserData(AuthInfo1)
            Dim Result2 As CountryInfo = RR.getCountryInfo(0, AuthInfo1)

            Label4004.Text = "Expires  " & Result.subExpireDate

            GetCountrys()

        Catch ex As SoapException
            ' Clearing AuthInfo1 on failure makes GetCountrys and the country handler exit early,
            ' which keeps the lists locked.
            AuthInfo1 = Nothing
            Message(Me, ex.Message.Replace("Username", "User Name"))
            TextBox4001.Focus()
        Catch ex As Exception
            AuthInfo1 = Nothing
            Message(Me, ex.Message)
        End Try

        fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow
    End Sub


    '*** fill the country list
    Private Sub GetCountrys()

        ' Nothing is fetched until a login has set AuthInfo1.
        If AuthInfo1 Is Nothing Then
            Exit Sub
        End If

        Try
            fMain.Cursor = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor
            System.Windows.Forms.Application.DoEvents()

            Dim CountryList() As Country = RR.getCountryList

            Dim CountryUS() As String = Nothing
            Dim CountryAust() As String = Nothing
            Dim CountryCan() As String = Nothing
            Dim CountryUK() As String = Nothing

            If CountryList IsNot Nothing Then
                ComboBox111.Enabled = True
                ' The four named countries are held back in two-element arrays of name and coid,
                ' and every other country is added in service order with its name filtered.
                For A As Integer = 0 To CountryList.Length - 1
                    If CountryList(A).countryName = "United States" Then
                        CountryUS = New String() {CountryList(A).countryName, CStr(CountryList(A).coid)}
                    ElseIf CountryList(A).countryName = "Canada" Then
                        CountryCan = New String() {CountryList(A).countryName, CStr(CountryList(A).coid)}
                    ElseIf CountryList(A).countryName = "Australia" Then
                        CountryAust = New String() {CountryList(A).countryName, CStr(CountryList(A).coid)}
                    ElseIf CountryList(A).countryName = "United Kingdom" Then
                        CountryUK = New String() {CountryList(A).countryName, CStr(CountryList(A).coid)}
                    Else
                        ComboBox111.Items.Add(New MyList(FilterText(CountryList(A).countryName), CStr(CountryList(A).coid)))
                    End If
                Next

                If ComboBox111.Items.Count > 0 Then
                    ' The held-back countries are inserted at fixed slots ahead of the rest, so
                    ' when all four are found the order is United States, Australia, Canada,
                    ' United Kingdom at indexes 0 to 3.
                    If CountryUS IsNot Nothing Then ComboBox111.Items.Insert(0, New MyList(CountryUS(0), CountryUS(1)))
                    If CountryAust IsNot Nothing Then ComboBox111.Items.Insert(1, New MyList(CountryAust(0), CountryAust(1)))
                    If CountryCan IsNot Nothing Then ComboBox111.Items.Insert(2, New MyList(CountryCan(0), CountryCan(1)))
                    If CountryUK IsNot Nothing Then ComboBox111.Items.Insert(3, New MyList(CountryUK(0), CountryUK(1)))

                    ' Setting Text selects a matching item if one exists, so a remembered country
                    ' is restored, and a blank or unmatched value leaves SelectedIndex at -1.
                    ComboBox111.Text = RRCountry
                    If ComboBox111.SelectedIndex = -1 OrElse ComboBox111.Text.Trim = String.Empty Then
                        ComboBox111.Items.Add("Select Country")
                        ComboBox111.Text = "Select Country"
                    Else
                        ' A restored country loads its states and agencies at once, as if the user
                        ' had picked it.
                        ComboBox111_DropDownClosed1()
                    End If
                End If

                ' After a successful list load the login controls are locked and the browsing
                ' controls are opened up.
                Button1.Enabled = False
                GroupBox4.Enabled = False
                TabControl1.Enabled = True
                CheckBox1.Enabled = True
                GroupBox5.Enabled = True

                ' Credentials are kept for the next session only when remember me is ticked.
                If CheckBox4006.Checked Then
                    RRUsername = TextBox4001.Text
                    RRPassword = TextBox4002.Text
                End If
            End If
        Catch ex As WebException
            Message(Me, "Unable To Connect To The Remote Server At " & PSS.DecodeText("2asmcenrfria.p/:thpo/o.ceeeodria/pt") & vbCr & vbCr & ex.ToString)
            ' On any failure the form goes back to the login state so the user can try again.
            Button1.Enabled = True
            GroupBox4.Enabled = True
            TabControl1.Enabled = False
            CheckBox1.Enabled = False
            GroupBox5.Enabled = False
        Catch ex As Exception
            Message(Me, "Unable To Connect To The Remote Server At " & PSS.DecodeText("2asmcenrfria.p/:thpo/o.ceeeodria/pt") & vbCr & vbCr & ex.ToString)
            Button1.Enabled = True
            GroupBox4.Enabled = True
            TabControl1.Enabled = False
            CheckBox1.Enabled = False
            GroupBox5.Enabled = False
        Finally
            fMain.Cursor = Cursors.Arrow
            Me.Cursor = Cursors.Arrow
        End Try
    End Sub

    '*** country dropdown
    Private Sub ComboBox111_DropDown(sender As Object, e As System.EventArgs)
        ' The placeholder is removed while the list is open so it cannot be picked; removing an
        ' item that is absent does nothing.
        ComboBox111.Items.Remove("Select Country")
    End Sub

    '*** country dropdown closed
    Private Sub ComboBox111_DropDownClosed(sender As Object, e As System.EventArgs)
        ComboBox111_DropDownClosed1()
    End Sub

    Private Sub ComboBox111_DropDownClosed1()
        ' Errors from the web call and the handlers it triggers are skipped rather than thrown.
        On Error Resume Next

        If AuthInfo1 Is Nothing Then Exit Sub

        If ComboBox111.SelectedIndex > -1 Then
            fMain.Cursor = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor
            System.Windows.Forms.Application.DoEvents()

            '*** reset the lower boxes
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

            If ComboBox111.Text IsNot Nothing Then
                ' The placeholder text is never stored as the remembered country.
                If ComboBox111.Text <> "Select Country" Then
                    RRCountry = ComboBox111.Text
                End If
            End If

            ' TryCast yields Nothing for the placeholder string, so only a real country loads
            ' data.
            Dim MyItem As MyList = TryCast(ComboBox111.Items.Item(ComboBox111.SelectedIndex), MyList)  '*** selected country
            Dim CoID As Integer

            If MyItem IsNot Nothing Then
                Button111.Enabled = True
                Button111.Tag = MyItem.HiddenData   '*** save the co id
                CoID = CInt(MyItem.HiddenData)

                ' Err is cleared before the call so the check after it reports only this call's
                ' error.
                Err.Clear()
                Dim CountryData As CountryInfo = RR.getCountryInfo(CoID, AuthInfo1)   '*** connect to net and get the states and agencies
                If Err.Number <> 0 Then Message(Me, Err.Description) : Err.Clear()
                ' If the call failed, CountryData is Nothing, these reads raise errors that are
                ' skipped, and Ag and St stay Nothing, so neither list below is filled.
                Dim Ag() As Agency = CountryData.agencyList
                Dim St() As State = CountryData.stateList

                If Ag IsNot Nothing Then    '*** nationwide systems
                    For A As Integer = 0 To Ag.Length - 1
                        ComboBox191.Items.Add(New MyList(FilterText(Ag(A).aName), CStr(Ag(A).aid)))
                    Next
                    ' The nationwide placeholder is added and the list enabled only when the
                    ' country has at least one agency.
                    If ComboBox191.Items.Count > 0 Then
                        ComboBox191.Items.Add("Select Nationwide System")
                        ComboBox191.Text = "Select Nationwide System"
                        ComboBox191.Enabled = True
                    End If
                End If

                If St IsNot Nothing Then    '*** state / province level
                    For A As Integer = 0 To St.Length - 1
                        ComboBox121.Items.Add(New MyList(FilterText(St(A).stateName), CStr(St(A).stid)))
                    Next
                    If ComboBox121.Items.Count > 0 Then
                        ' The remembered state is restored the same way as the country; a match
                        ' cascades into the state handler, and no match shows the placeholder.
                        ComboBox121.Text = RRState
                        If ComboBox121.SelectedIndex = -1 OrElse ComboBox121.Text.Trim = String.Empty Then
                            ComboBox121.Items.Add("Select State / Province")
                            ComboBox121.Text = "Select State / Province"
                        Else
                            ComboBox121_DropDownClosed1()
                        End If
                        ComboBox121.Enabled = True
                    End If

                    '*** used only by the clear all selections button
                    If ComboBox151.Items.Count > 0 Then
                        ' The county placeholder is removed before the remembered county is
                        ' matched, so the placeholder cannot be matched as a county.
                        ComboBox151.Items.Remove("Select County")
                        ComboBox151.Text = RRCounty
                        If ComboBox151.SelectedIndex = -1 OrElse ComboBox151.Text.Trim = String.Empty Then
                            ComboBox151.Items.Add("Select County")
                            ComboBox151.Text = "Select County"
                        Else
                            ComboBox151_DropDownClosed1("", "")
                        End If
                    End If
                End If
            End If
        Else
            ' With no selection the placeholder taken out on drop-down is put back, so the box
            ' still shows a prompt.
            ComboBox111.Items.Add("Select Country")
            ComboBox111.Text = "Select Country"
        End If

        fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow
    End Sub

    '*** nationwide systems
    Private Sub ComboBox191_DropDown(sender As Object, e As System.EventArgs) Handles ComboBox191.DropDown
        ' Uses the same placeholder removal as the country list, so the prompt cannot be chosen as
        ' a system.
        ComboBox191.Items.Remove("Select Nationwide System")
    End Sub

    Private Sub ComboBox191_DropDownClosed(sender As Object, e As System.EventArgs) Handles ComboBox191.DropDownClosed
        ' Handing off to the shared routine lets code call the same load without a real close
        ' event.
        ComboBox191_DropDownClosed1()
    End Sub

End Class
