' Loads and saves the RadioReference import form's settings and signs the user in to the
' RadioReference SOAP service. On load, saved globals fill the controls, and the channel controls
' are set up for whichever of the four DynDB objects is set. On close, the control values are
' written back to those globals. The sign-in button builds the SOAP client and authInfo, checks
' the credentials, and then calls GetCountrys to fill the country list and unlock the rest of the
' form. Option Compare Text makes string comparisons here case-insensitive, including the
' country-name checks.
Option Compare Text

Imports System.Web.Services.Protocols
Imports System.Net

Partial Public Class FrmImportRR_A_B_C_D
  Inherits BaseForm

  Public WithEvents RadioButton6002 As DMRadioButton
  Public WithEvents TextBox6001 As DMTextBox
  Public WithEvents Button6001 As DMButton
  Public WithEvents Button6002 As DMButton
  Public WithEvents GroupBox5 As DMGroupBox
  Public WithEvents Label6001 As DMLabel
  Public WithEvents Panel1 As DMPanel
  Public WithEvents CheckBox1 As DMCheckBox
  Public WithEvents ComboBox191 As DMComboBox
  Public WithEvents Button192 As DMButton
  Public WithEvents TabPage3 As TabPage
  Public WithEvents Label2 As DMLabel
  Public WithEvents Label510 As DMLabel
  Public WithEvents TextBox511 As DMTextBox
  Public WithEvents Label509 As DMLabel
  Public WithEvents Button191 As DMButton
  Public WithEvents Button141 As DMButton
  Public WithEvents Button121 As DMButton
  Public WithEvents Button181 As DMButton
  Public WithEvents Button171 As DMButton
  Public WithEvents Button151 As DMButton
  Public WithEvents Button131 As DMButton
  Public WithEvents Label3 As DMLabel
  Public WithEvents TextBox2 As DMTextBox
  Public WithEvents Label1 As DMLabel
  Public WithEvents TextBox1 As DMTextBox
  Public WithEvents Button5 As DMButton
  Public WithEvents Button4 As DMButton
  Public WithEvents Button7 As DMButton
  Public WithEvents Button6 As DMButton
  Public WithEvents TextBox2001Call As DMTextBox
  Public WithEvents Button10 As DMButton
  Public WithEvents Label512 As DMLabel
  Public WithEvents ComboBox512 As DMComboBox

#Region "Handles"

  Private Sub FrmRRImport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    ' Any failing statement is skipped and loading carries on. For example, a saved
    ' RREncryptedChannels outside ComboBox512's range throws on assignment, the index stays -1,
    ' and the check below resets it to 0.
    On Error Resume Next
    Application.DoEvents()
    With Me
      SetFormIcon(Me)
      .Location = FrmImportRRLocation
      .Size = FrmImportRRSize
      CheckFormLocation(Me)
      .Cursor = Cursors.WaitCursor
      .TextBox4001.Text = RRUsername
      .TextBox4002.Text = RRPassword
      .ComboBox2001.Items.AddRange(New String() {"Miles", "Kilometers", "Nautical Miles"})
      .ComboBox2001.SelectedIndex = 0
      ' Only the first non-null DynDB object counts. A and D show the starting-channel controls, B
      ' and C hide them, and only D hides CheckBox513.
      If DynDB_A IsNot Nothing Then
        .Label509.Text = "Starting Channel 1 To " & MaxChannels
        .Label509.Visible = True
        .Label510.Visible = True
        ' The length limit is the digit count of MaxChannels, so a MaxChannels of 500 allows 3
        ' characters.
        .TextBox511.MaxLength = MaxChannels.ToString.Length
        .TextBox511.Text = "1"
        ' Calling the change handler directly applies its logic to the initial value of "1", which
        ' is set in code rather than typed.
        TextBox511_TextChanged(Nothing, Nothing)
        .TextBox511.Visible = True
        .CheckBox513.Visible = True
      ElseIf DynDB_B IsNot Nothing Then
        .Label509.Visible = False
        .Label510.Visible = False
        .TextBox511.Visible = False
        .CheckBox513.Visible = True
      ElseIf DynDB_C IsNot Nothing Then
        .Label509.Visible = False
        .Label510.Visible = False
        .TextBox511.Visible = False
        .CheckBox513.Visible = True
      ElseIf DynDB_D IsNot Nothing Then
        .Label509.Text = "Starting Channel 1 To " & MaxChannels
        .Label509.Visible = True
        .Label510.Visible = True
        .TextBox511.MaxLength = MaxChannels.ToString.Length
        .TextBox511.Text = "1"
        TextBox511_TextChanged(Nothing, Nothing)
        .TextBox511.Visible = True
        .CheckBox513.Visible = False
      End If
      .Label3.Text = "Short Name To Fit Scanner.  Length Limited To " & MaxTextLength & " Characters"
      .TextBox2.MaxLength = MaxTextLength
      .CheckBox1.Checked = RRUseDescriptionName
      .ComboBox512.SelectedIndex = RREncryptedChannels
      ' This catches a saved index that was negative or could not be applied.
      If .ComboBox512.SelectedIndex = -1 Then
        .ComboBox512.SelectedIndex = 0
      End If

      .CheckBox513.Checked = RRImportOnlyCCMotoP25
      .CheckBox514.Checked = RRImportNoEmptyGroups

      .Cursor = Cursors.Arrow
    End With
  End Sub

  ''' <summary>
  ''' Mirrors the Load handler so the next opening restores the same layout and choices. Clearing
  ''' FrmImportRR1 drops the global reference to this instance.
  ''' </summary>
  Private Sub FrmImportRR_Closed(sender As Object, e As EventArgs) Handles Me.Closed
    With Me
      FrmImportRRLocation = .Location
      FrmImportRRSize = .Size
      RRUseDescriptionName = .CheckBox1.Checked
      RREncryptedChannels = .ComboBox512.SelectedIndex

      RRImportOnlyCCMotoP25 = .CheckBox513.Checked
      RRImportNoEmptyGroups = .CheckBox514.Checked
      FrmImportRR1 = Nothing
    End With
  End Sub

  ''' <summary>
  ''' Draws the column headings over the tree view. "Name" sits at a fixed x of 40, and the other
  ''' headings use the tree view's column positions so they line up with its data.
  ''' </summary>
  Private Sub Label2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Label2.Paint
    Using b As New SolidBrush(Me.Label2.ForeColor)
      e.Graphics.DrawString("Name", Me.Label2.Font, b, 40, 1)
      e.Graphics.DrawString("System", Me.Label2.Font, b, Me.TreeView1.PositionSystem, 1)
      e.Graphics.DrawString("Group", Me.Label2.Font, b, Me.TreeView1.PositionGroup, 1)
      e.Graphics.DrawString("Freqs", Me.Label2.Font, b, Me.TreeView1.PositionFreq, 1)
      e.Graphics.DrawString("TGIDs", Me.Label2.Font, b, Me.TreeView1.PositionTGID, 1)
    End Using
  End Sub

  ''' <summary>
  ''' Signs in. The two service calls below act as the credential check, and GetCountrys runs only
  ''' if both succeed.
  ''' </summary>
  Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
    fMain.Cursor = Cursors.WaitCursor
    Cursor = Cursors.WaitCursor
    Application.DoEvents()
    rr = New com.radioreference.api.RRWsdl
    rr.UserAgent = "ProScan"
    AuthInfo1 = New com.radioreference.api.authInfo
    Try
      AuthInfo1.username = TextBox4001.Text
      AuthInfo1.password = TextBox4002.Text
      AuthInfo1.appKey = a17("YOUR_RR_APP_KEY")
      AuthInfo1.version = "15"
      AuthInfo1.style = "rpc"
      Dim u As com.radioreference.api.UserInfo
      ' Bad credentials come back as a SoapException, which is handled by the first Catch below.
      u = rr.getUserData(AuthInfo1)
      Dim c As com.radioreference.api.CountryInfo
      c = rr.getCountryInfo(0, AuthInfo1)
      Label4004.Text = "Expires  " & u.subExpireDate
      GetCountrys()
    Catch ex As SoapException
      ' AuthInfo1 is cleared on any failure. GetCountrys tests it first, so it cannot run with
      ' credentials that were rejected.
      AuthInfo1 = Nothing
      Message(Me, ex.Message.Replace("Username", "User Name"), False)
      TextBox4001.Focus()

    Catch ex As Exception
      AuthInfo1 = Nothing
      Message(Me, ex.Message, False)
    End Try
    ' Both Catch blocks handle the error without rethrowing, so the cursors are always restored
    ' here.
    fMain.Cursor = Cursors.Arrow
    Cursor = Cursors.Arrow
  End Sub

  ''' <summary>
  ''' Fills ComboBox111 from the service's country list and switches the form to the signed-in
  ''' state. Any exception, including WebException, puts the form back into the signed-out state.
  ''' </summary>
  Private Sub GetCountrys()
    If AuthInfo1 Is Nothing Then Exit Sub
    Try
      fMain.Cursor = Cursors.WaitCursor
      Cursor = Cursors.WaitCursor
      Application.DoEvents()
      Dim c As com.radioreference.api.Country() = rr.getCountryList
      Dim c1 As String() = Nothing
      Dim c2 As String() = Nothing
      Dim c3 As String() = Nothing
      Dim c4 As String() = Nothing
      Dim i As Integer
      If c IsNot Nothing Then
        ComboBox111.Enabled = True
        For i = 0 To c.Length - 1
          If c(i).countryName = "United States" Then
            ' The four preferred countries are held aside and kept out of the loop's additions;
            ' they are inserted at the top afterwards.
            c1 = New String(1) {c(i).countryName, c(i).coid}
          ElseIf c(i).countryName = "Canada" Then
            c3 = New String(1) {c(i).countryName, c(i).coid}
          ElseIf c(i).countryName = "Australia" Then
            c2 = New String(1) {c(i).countryName, c(i).coid}
          ElseIf c(i).countryName = "United Kingdom" Then
            c4 = New String(1) {c(i).countryName, c(i).coid}
          Else
            ComboBox111.Items.Add(New MyList(General.FilterText(c(i).countryName), c(i).coid))
          End If
        Next
        If ComboBox111.Items.Count > 0 Then
          ' The fixed indices give the order United States, Australia, Canada, United Kingdom. If
          ' a country is missing its slot is not kept: without Australia, Canada is inserted at
          ' index 2, after the United States and the first other country.
          If c1 IsNot Nothing Then ComboBox111.Items.Insert(0, New MyList(c1(0), c1(1)))
          If c2 IsNot Nothing Then ComboBox111.Items.Insert(1, New MyList(c2(0), c2(1)))
          If c3 IsNot Nothing Then ComboBox111.Items.Insert(2, New MyList(c3(0), c3(1)))
          If c4 IsNot Nothing Then ComboBox111.Items.Insert(3, New MyList(c4(0), c4(1)))
          ' Setting Text selects a matching item. If the saved country is not in the list, a
          ' "Select Country" placeholder is added and shown instead.
          ComboBox111.Text = RRCountry
          If ComboBox111.SelectedIndex = -1 OrElse ComboBox111.Text.Trim = String.Empty Then
            ComboBox111.Items.Add("Select Country")
            ComboBox111.Text = "Select Country"
          Else
            ' A matched saved country goes through the same routine as a user's pick from the
            ' list.
            ComboBox111_DropDownClosed1()
          End If
        End If

        ' The signed-in state is set only when a list came back. The sign-in controls are locked,
        ' the work areas are unlocked, and the credentials are kept for the next Load.
        Button1.Enabled = False
        GroupBox4.Enabled = False
        TabControl1.Enabled = True
        CheckBox1.Enabled = True
        GroupBox5.Enabled = True
        RRUsername = TextBox4001.Text
        RRPassword = TextBox4002.Text
      End If
    Catch ex As WebException
      Message(Me, "Unable To Connect To The Remote Server At https://api.radioreference.com/soap2" & vbCr & vbCr & ex.ToString, False)
      Button1.Enabled = True
      GroupBox4.Enabled = True
      TabControl1.Enabled = False
      CheckBox1.Enabled = False
      GroupBox5.Enabled = False
    Catch ex As Exception
      Message(Me, "Unable To Connect To The Remote Server At https://api.radioreference.com/soap2" & vbCr & vbCr & ex.ToString, False)
      Button1.Enabled = True
      GroupBox4.Enabled = True
      TabControl1.Enabled = False
      CheckBox1.Enabled = False
      GroupBox5.Enabled = False
    Finally
      fMain.Cursor = Cursors.Arrow
      Cursor = Cursors.Arrow
    End Try
  End Sub

  ' Added to solve .Net after 2.0 bug in ComboBox.
  Private Sub ComboBox111_DropDown(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox111.DropDown
    ' Removing the placeholder when the list opens means it cannot be picked as a country.
    ComboBox111.Items.Remove("Select Country")
  End Sub

  Private Sub ComboBox111_DropDownClosed(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox111.DropDownClosed
    ComboBox111_DropDownClosed1()
  End Sub

#End Region

End Class
