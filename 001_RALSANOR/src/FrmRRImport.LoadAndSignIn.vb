' Signs in to a remote SOAP radio-database service and fills the form's cascading selection lists
' from it. Load sets the controls from the settings kept on Main, and Button1_Click then builds
' the proxy rr and the AuthInfo1 credentials that every later call shares. A successful sign-in
' runs GetCountrys, and picking a country clears all dependent lists before loading its nationwide
' systems and states. Any handler that finds AuthInfo1 empty returns at once, so nothing loads
' until a sign-in has succeeded. Each list shows a "Select ..." placeholder while nothing is
' chosen and drops it when opened, so the placeholder can never be picked.
Option Compare Text
#If Not PocketPC Then
Imports System.Net
Partial Public Class FrmRRImport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs under On Error Resume Next, so a failing step is skipped and the rest of the setup
    ''' still runs. If remember-me is off, the stored user name and password on Main are blanked
    ''' before the text boxes are filled.
    ''' </summary>
    Private Sub FrmRRImport_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        Application.DoEvents()
        General.SetFormIcon(Me)
        Me.Cursor = Cursors.WaitCursor
        General.SetFormSmallResolution(Me)
        ' These stay disabled until sign-in succeeds; GetCountrys enables CheckBox1 and GroupBox5.
        CheckBox1.Enabled = False
        GroupBox5.Enabled = False
        GroupBox6.Enabled = False
        CheckBox4006.Checked = Main.RRRememberme
        If CheckBox4006.Checked = False Then
            Main.RRUsername = ""
            Main.RRPassword = ""
        End If
        TextBox4001.Text = Main.RRUsername
        TextBox4002.Text = Main.RRPassword
        ' Index 0 makes Miles the default unit.
        ComboBox2001.Items.AddRange(New String() {"Miles", "Kilometers", "Nautical Miles"})
        ComboBox2001.SelectedIndex = 0
        ' Each radio model gets its own list of trunking types in its own order, so the same
        ' SelectedIndex names different types on different models.
        Select Case Main._RadioType
            Case Main.RadioType.BC780XLT
                ComboBox504.Items.AddRange(New String() {"Motorola Type 1", "Motorola Type 2 800", "Motorola Type 2 900", "Motorola Type 2 VHF", "Motorola Type 2 UHF", "EDACS Wide", "EDACS Narrow", "LTR"})
            Case Main.RadioType.BC250D, Main.RadioType.BC785D
                ComboBox504.Items.AddRange(New String() {"Off", "Motorola Type 1", "Motorola Type 2 800", "Motorola Type 2 900", "Motorola Type 2 VHF", "Motorola Type 2 UHF", "EDACS Wide", "EDACS Narrow", "EDACS SCAT", "LTR"})
            Case Main.RadioType.BC296D, Main.RadioType.BC796D
                ComboBox504.Items.AddRange(New String() {"Off", "Motorola Type 1", "Motorola Type 2 / P25 800", "Motorola Type 2 / P25 900", "Motorola Type 2 / P25 VHF", "Motorola Type 2 / P25 UHF", "EDACS Wide", "EDACS Narrow", "EDACS SCAT", "LTR", "Motorola Type 1 Custom", "Motorola Type 2 Custom"})
            Case Main.RadioType.BCD996T
                ComboBox504.Items.AddRange(New String() {"Motorola Type 1", "Motorola Type 2 / P25", "EDACS Wide / Narrow", "EDACS SCAT", "LTR"})
            Case Main.RadioType.BCT15
                ComboBox504.Items.AddRange(New String() {"Motorola Type 1", "Motorola Type 2", "EDACS Wide / Narrow", "EDACS SCAT", "LTR"})
            Case Main.RadioType.BCD396T
                ComboBox504.Items.AddRange(New String() {"MOT P25", "MOT 800 MHz Standard", "MOT 800 MHz Splinter", "MOT Type 2 900 MHz", "MOT Type 2 VHF", "MOT Type 2 UHF", "EDACS Wide", "EDACS Narrow", "EDACS SCAT", "LTR", "MOT 800 MHz Custom"})
            Case Main.RadioType.BR330T
                ComboBox504.Items.AddRange(New String() {"MOT 800 MHz Standard", "MOT 800 MHz Splinter", "MOT Type 2 900 MHz", "MOT Type 2 VHF", "MOT Type 2 UHF", "EDACS Wide", "EDACS Narrow", "EDACS SCAT", "LTR", "MOT 800 MHz Custom"})
            Case Main.RadioType.BCT15X, Main.RadioType.BC346XT, Main.RadioType.BC346XTC
                ComboBox504.Items.AddRange(New String() {"Motorola", "EDACS Wide / Narrow", "EDACS SCAT", "LTR"})
            Case Main.RadioType.BCD996XT, Main.RadioType.BCD396XT, Main.RadioType.BCD325P2, Main.RadioType.BCD996P2
                ComboBox504.Items.AddRange(New String() {"Motorola", "EDACS Wide / Narrow", "EDACS SCAT", "LTR", "P25 Standard Trunk", "P25 One-Freq Trunk"})
            Case Main.RadioType.BCD536HP
            Case Main.RadioType.BCD436HP
        End Select
        ' Shows the channel range field only when DynDB_A exists; for example, MaxChannels 500
        ' shows "1 To 500".
        If Not Main.DynDB_A Is Nothing Then
            Label509.Visible = True
            Label510.Text = "1 To " & Main.MaxChannels
            Label510.Visible = True
            TextBox511.Visible = True
        End If
        CheckBox507.Checked = Main.RRControlChannelOnly
        CheckBox1.Checked = Main.RRUseDescriptionName
        ' The header painted on Label2 takes its column offsets from TreeView1, so headings line
        ' up with tree columns. Name sits at 40.
        TreeviewNamePos = 40
        ' System and Group headings use the tree's own column positions, so the Label2 heading
        ' follows any change to the tree's layout.
        TreeviewSystemPos = TreeView1.PositionSystem
        TreeviewGroupPos = TreeView1.PositionGroup
        Me.Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Draws the three headings one pixel from the top in the label's font and colour; the Using
    ''' block disposes of the brush after each paint.
    ''' </summary>
    Private Sub Label2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Label2.Paint
        Using br As New Drawing.SolidBrush(Label2.ForeColor)
            e.Graphics.DrawString("Name", Label2.Font, br, TreeviewNamePos, 1)
            e.Graphics.DrawString("System", Label2.Font, br, TreeviewSystemPos, 1)
            e.Graphics.DrawString("Group", Label2.Font, br, TreeviewGroupPos, 1)
        End Using
    End Sub

    ''' <summary>
    ''' Each click creates a new proxy and a new credential object, so a retry after a failure
    ''' starts from scratch.
    ''' </summary>
    Private Sub Button1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button1.Click

        Main.fMain.Cursor = Cursors.WaitCursor
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        rr = New com.radioreference.api.RRWsdl
        rr.UserAgent = "ProScan"

        AuthInfo1 = New com.radioreference.api.authInfo

        Try

            AuthInfo1.username = TextBox4001.Text
            AuthInfo1.password = TextBox4002.Text
            ' The key is unscrambled at run time, and only the unscrambled value is sent.
            AuthInfo1.appKey = PSS.Unscramble("0443336")
            AuthInfo1.version = "9"
            AuthInfo1.style = "rpc"

            ' getUserData also acts as the credential check: a rejected login raises a
            ' SoapException and goes to the first Catch.
            Dim UserInfo1 As com.radioreference.api.UserInfo = rr.getUserData(AuthInfo1)
            Dim CountryInfo1 As com.radioreference.api.CountryInfo = rr.getCountryInfo(0, AuthInfo1)

            ' The country list is fetched only after the user data has loaded.
            Label4004.Text = "Expires  " & UserInfo1.subExpireDate
            GetCountrys()

        Catch r As System.Web.Services.Protocols.SoapException
            AuthInfo1 = Nothing
            General.Message(Me, r.Message.Replace("Username", "User Name"))
            TextBox4001.Focus()
        Catch ex As Exception
            AuthInfo1 = Nothing
            General.Message(Me, ex.Message)
        End Try

        Main.fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow
    End Sub


    ''' <summary>
    ''' Fills ComboBox111 with MyList entries, each holding the filtered country name for display
    ''' and the country id as a string in its hidden data. If the service returns no list, the form
    ''' is left as it was.
    ''' </summary>
    Private Sub GetCountrys()
        If AuthInfo1 Is Nothing Then Return
        Try
            Main.fMain.Cursor = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            Dim cars() As com.radioreference.api.Country = rr.getCountryList()
            If cars Is Nothing = False Then
                ComboBox111.Enabled = True
                For i As Integer = 0 To cars.Length - 1
                    Dim myObj As New MyList(FilterText(cars(i).countryName), CStr(cars(i).coid))
                    ComboBox111.Items.Add(myObj)
                Next

                If ComboBox111.Items.Count > 0 Then
                    ' Tries to select the saved country by its text. If nothing is selected or the
                    ' text is blank, the placeholder is added and shown; otherwise that country's
                    ' states and systems load at once.
                    ComboBox111.Text = Main.RRCountry
                    If ComboBox111.SelectedIndex = -1 OrElse ComboBox111.Text.Trim = vbNullString Then
                        ComboBox111.Items.Add("Select Country")
                        ComboBox111.Text = "Select Country"
                    Else
                        ComboBox111_DropDownClosed1()
                    End If
                End If

                ' On success the sign-in controls are locked and the data controls are opened.
                ' Credentials are copied to Main only when remember-me is checked.
                Button1.Enabled = False
                GroupBox4.Enabled = False
                TabControl1.Enabled = True
                CheckBox1.Enabled = True
                GroupBox5.Enabled = True
                If CheckBox4006.Checked Then
                    Main.RRUsername = TextBox4001.Text
                    Main.RRPassword = TextBox4002.Text
                End If
            End If
        Catch exweb As WebException
            General.Message(Me, "Unable To Connect To The Remote Server At " & PSS.Unscramble("2asmcenrfria.p/:thpo/o.ceeeodria/pt") & vbCr & vbCr & exweb.ToString)
            Button1.Enabled = True
            GroupBox4.Enabled = True
            TabControl1.Enabled = False
            CheckBox1.Enabled = False
            GroupBox5.Enabled = False
        Catch ex As Exception
            General.Message(Me, "Unable To Connect To The Remote Server At " & PSS.Unscramble("2asmcenrfria.p/:thpo/o.ceeeodria/pt") & vbCr & vbCr & ex.ToString)
            Button1.Enabled = True
            GroupBox4.Enabled = True
            TabControl1.Enabled = False
            CheckBox1.Enabled = False
            GroupBox5.Enabled = False
        Finally
            Main.fMain.Cursor = Cursors.Arrow
            Me.Cursor = Cursors.Arrow
        End Try
    End Sub

    ''' <summary>
    ''' Removes the placeholder as the list opens; DropDownClosed1 adds it back if nothing ends up
    ''' selected.
    ''' </summary>
    Private Sub ComboBox111_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox111.DropDown
        ComboBox111.Items.Remove("Select Country")
    End Sub

    Private Sub ComboBox111_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox111.DropDownClosed
        ComboBox111_DropDownClosed1()
    End Sub

    ''' <summary>
    ''' A country change resets every dependent list and button, clearing the ids stored in their
    ''' Tags and CountySystem, so no id from the previous country can reach a later call.
    ''' </summary>
    Private Sub ComboBox111_DropDownClosed1()
        On Error Resume Next
        If AuthInfo1 Is Nothing Then Return
        If ComboBox111.SelectedIndex > -1 Then
            Main.fMain.Cursor = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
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
            ' Saves the chosen country name unless the placeholder is showing.
            If ComboBox111.Text IsNot Nothing AndAlso ComboBox111.Text <> "Select Country" Then Main.RRCountry = ComboBox111.Text
            ' TryCast gives Nothing for the plain-string placeholder, so only a real country
            ' enables Button111 and stores its id in Button111.Tag.
            Dim [myClass] As MyList = TryCast(ComboBox111.Items(ComboBox111.SelectedIndex), MyList)
            If Not [myClass] Is Nothing Then
                Button111.Enabled = True
                Button111.Tag = [myClass].HiddenData

                ' Err is cleared first so any error reported next comes from getCountryInfo alone,
                ' and it is cleared again after the message.
                Err.Clear()
                Dim CountryInfo1 As com.radioreference.api.CountryInfo = rr.getCountryInfo(CInt([myClass].HiddenData), AuthInfo1)
                If Err.Number <> 0 Then General.Message(Me, Err.Description) : Err.Clear()
                ' The country's agencies become the nationwide systems in ComboBox191. The
                ' placeholder is added and the list enabled only when at least one agency came
                ' back.
                Dim cars() As com.radioreference.api.Agency = CountryInfo1.agencyList
                If cars Is Nothing = False Then
                    For i As Integer = 0 To cars.Length - 1
                        Dim myObj As New MyList(FilterText(cars(i).aName), CStr(cars(i).aid))
                        ComboBox191.Items.Add(myObj)
                    Next
                    If ComboBox191.Items.Count > 0 Then
                        ComboBox191.Items.Add("Select Nationwide System")
                        ComboBox191.Text = "Select Nationwide System"
                        ComboBox191.Enabled = True
                    End If
                End If
                ' The states go into ComboBox121, and the saved RRState is restored the same way
                ' as the country. A match loads that state straight away.
                Dim cars2() As com.radioreference.api.State = CountryInfo1.stateList
                If cars2 Is Nothing = False Then
                    For i2 As Integer = 0 To cars2.Length - 1
                        Dim myObj As New MyList(FilterText(cars2(i2).stateName), CStr(cars2(i2).stid))
                        ComboBox121.Items.Add(myObj)
                    Next
                    If ComboBox121.Items.Count > 0 Then
                        ComboBox121.Text = Main.RRState
                        If ComboBox121.SelectedIndex = -1 OrElse ComboBox121.Text.Trim = vbNullString Then
                            ComboBox121.Items.Add("Select State / Province")
                            ComboBox121.Text = "Select State / Province"
                        Else
                            ComboBox121_DropDownClosed1() 'button111 has the Coid ( country id)used for state
                        End If
                        ComboBox121.Enabled = True
                    End If
                    ' ComboBox151 was emptied above, so this branch runs only if the state step
                    ' just called has refilled it. The saved county is then restored, or the
                    ' placeholder is shown instead.
                    If ComboBox151.Items.Count > 0 Then
                        ComboBox151.Items.Remove("Select County")
                        ComboBox151.Text = Main.RRCounty
                        If ComboBox151.SelectedIndex = -1 OrElse ComboBox151.Text.Trim = vbNullString Then
                            ComboBox151.Items.Add("Select County")
                            ComboBox151.Text = "Select County"
                        Else
                            ' Loads the restored county, passing empty strings for both arguments.
                            ComboBox151_DropDownClosed1("", "")
                        End If
                    End If
                End If
            End If
        Else
            ' With no country selected, the placeholder is put back so the box is not left blank.
            ComboBox111.Items.Add("Select Country")
            ComboBox111.Text = "Select Country"
        End If
        Main.fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub ComboBox191_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox191.DropDown
        ComboBox191.Items.Remove("Select Nationwide System")
    End Sub

    Private Sub ComboBox191_DropDownClosed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox191.DropDownClosed
        ComboBox191_DropDownClosed1()
    End Sub

    ''' <summary>
    ''' Button191.Tag gets the chosen agency id, and Button191 and Button192 are enabled only when a
    ''' real entry is selected, never for the placeholder. With no selection the placeholder is
    ''' shown again.
    ''' </summary>
    Private Sub ComboBox191_DropDownClosed1()
        On Error Resume Next
        If AuthInfo1 Is Nothing Then Return
        If ComboBox191.SelectedIndex > -1 Then
            Main.fMain.Cursor = Cursors.WaitCursor
            Me.Cursor = Cursors.WaitCursor
            Application.DoEvents()
            Button191.Enabled = False
            Button191.Tag = String.Empty
            Button192.Enabled = False
            Dim [myClass] As MyList = TryCast(ComboBox191.Items(ComboBox191.SelectedIndex), MyList)
            If Not [myClass] Is Nothing Then
                Button191.Enabled = True
                Button191.Tag = [myClass].HiddenData
                Button192.Enabled = True
            End If
        Else
            ComboBox191.Items.Add("Select Nationwide System")
            ComboBox191.Text = "Select Nationwide System"
        End If
        Main.fMain.Cursor = Cursors.Arrow
        Me.Cursor = Cursors.Arrow
    End Sub

    ''' <summary>
    ''' Same placeholder handling as the country list, here for states and provinces.
    ''' </summary>
    Private Sub ComboBox121_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox121.DropDown
        ComboBox121.Items.Remove("Select State / Province")
    End Sub

    ''' <summary>
    ''' Both the mouse close and the country handler go through ComboBox121_DropDownClosed1, so the
    ''' state load follows one path.
    ''' </summary>
    Private Sub ComboBox121_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox121.DropDownClosed
        ComboBox121_DropDownClosed1()
    End Sub

End Class
#End If
