Option Compare Text

Public Class FrmSplash
    Inherits BaseForm

    ''' <summary>
    ''' This form only ever sets the flag to True and never resets it.
    ''' </summary>
    Public CancelCheckInternet As Boolean

    Private Sub FrmSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SplashLoaded = True
        Label1.Text = "ProScan"
        Label2.Text = "Version: " & VersionNumber
        Label3.Text = Copyright
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Any failure to open the page is swallowed, so the splash stays open and usable.
        Try
            WebPage("https://www.scanner-vendor.example/purchase_info.html")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Both conditions must hold: not registered and a negative DaysLeft. With DaysLeft = 0 the
        ' trial still counts as running, so this button does nothing.
        If Registered <> PSS.a17("gqedfvhcuioh") AndAlso DaysLeft < 0 Then
            Try
                WebPage("https://www.scanner-vendor.example/")
            Catch ex As Exception
            End Try

            Me.Tag = "Shutdown"
        End If

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' we Are opening Enter key window when click on enter key button
        Dim f As New FrmKey
        f.ShowDialog(Me)
        ' The form changes only after the dialog closes and both registration checks pass. It then
        ' shows the name and hides the purchase and key buttons.
        If Registered = PSS.a17("gqedfvhcuioh") AndAlso PSS.GetRegistrationValid = RegistrationValid Then
            Label4.Text = "Registered To: " & GoProScan
            Button1.Visible = False
            Button3.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Tag is set to "anything" before the mode is applied, which replaces any earlier "Shutdown".
    ''' Modes 1 and 4 show the registered name unless PSS.s41 equals PSS.a20. Modes 2, 5 and 7 show
    ''' the trial text: DaysLeft = 12 reads "12 days left on trial", and -1 reads "Trial Has
    ''' Expired". Modes 3 and 6 hide Label4. Any other value changes only Tag.
    ''' </summary>
    Public Sub SetValues(ByVal Type As Integer)
        Me.Tag = "anything"
        Select Case Type
            Case 1
                Label4.Visible = True
                If PSS.s41 = PSS.a20 Then
                    Label4.Visible = False
                Else
                    Label4.Text = "Registered To: " & GoProScan
                End If
                Label5.Visible = True
                Button1.Visible = False
                Button2.Visible = False
                Button3.Visible = False
            Case 2
                If DaysLeft < 0 Then
                    Label4.Visible = True
                    Label4.Text = "30 Day Trial Has Expired"
                    Label5.Visible = False
                    Button1.Visible = True
                    Button2.Visible = True
                    Button3.Visible = True
                Else
                    Label4.Visible = True
                    Label4.Text = "This is a 30 day fully functional trial of ProScan" & vbCrLf & vbCrLf & DaysLeft & " days left on trial"
                    Label5.Visible = False
                    Button1.Visible = True
                    Button2.Visible = True
                    Button3.Visible = True
                End If
            Case 3
                Label4.Visible = False
                Label5.Visible = True
                Button1.Visible = False
                Button2.Visible = False
                Button3.Visible = False
            Case 4
                Label4.Visible = True
                If PSS.s41.Equals(PSS.a20) Then
                    Label4.Visible = False
                Else
                    Label4.Text = "Registered To: " & GoProScan
                End If
                Label5.Visible = False
                Button1.Visible = False
                Button2.Visible = True
                Button3.Visible = False
            Case 5, 7
                If DaysLeft < 0 Then
                    Label4.Visible = True
                    Label4.Text = "30 Day Trial Has Expired"
                    Label5.Visible = False
                    Button1.Visible = True
                    Button2.Visible = True
                    Button3.Visible = True
                Else
                    Label4.Visible = True
                    Label4.Text = "This is a 30 day fully functional trial of ProScan" & vbCrLf & vbCrLf & DaysLeft & " days left on trial"
                    Label5.Visible = False
                    Button1.Visible = True
                    Button2.Visible = True
                    Button3.Visible = True
                End If
            Case 6
                Label4.Visible = False
                Label5.Visible = False
                Button1.Visible = False
                Button2.Visible = True
                Button3.Visible = False
        End Select
        ' DoEvents lets the new label and button states paint at once, even if the caller keeps
        ' the UI thread busy afterward.
        Application.DoEvents()
    End Sub


    Private Sub FrmSplash_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Disposed
        SplashLoaded = False
    End Sub

    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        ' This only raises the flag. Stopping the check is left to whatever code reads
        ' CancelCheckInternet.
        CancelCheckInternet = True
    End Sub
End Class
