''' <summary>
''' A dialog that collects import filters: an optional channel range, SCAN and SEARCH flags, and a
''' trunk range given either as bank-list-item triples (CheckBox5) or as banks alone (CheckBox4).
''' The caller sets tempmaxchannels and tempmaxtglist before showing the form, because Button2
''' checks input against them. The checkbox handlers enable only the text boxes that the chosen mode
''' reads. On a valid click, the choices are packed into a comma-separated string in Me.Tag and the
''' form closes, so the caller reads the result from Tag.
''' </summary>
Public Class FrmImport_A

    ''' <summary>
    ''' Upper bound for channel numbers in Button2_Click. If it is left at 0, every channel value
    ''' fails validation.
    ''' </summary>
    Public tempmaxchannels As Integer
    ''' <summary>
    ''' Upper bound for trunk bank numbers. The error wording treats 10 as one case and any other
    ''' value as 11.
    ''' </summary>
    Public tempmaxtglist As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub FrmImportExport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Common_PS_RF.SetFormIcon(Me)
        ' Limits typing to the digit count of Main.MaxChannels (500 gives 3). The range check
        ' itself uses tempmaxchannels.
        TextBox1.MaxLength = CStr(Main.MaxChannels).Length
        TextBox2.MaxLength = TextBox1.MaxLength
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        TextBox1.Enabled = CheckBox1.Checked
        TextBox2.Enabled = CheckBox1.Checked
    End Sub

    ''' <summary>
    ''' Handles CheckBox5. It shares one routine with the CheckBox4 handler so both checkboxes give
    ''' the same enable state.
    ''' </summary>
    Private Sub CheckBox4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox5.CheckedChanged
        CommonCheckBox_CheckedChanged()
    End Sub

    Private Sub CheckBox5_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox4.CheckedChanged
        CommonCheckBox_CheckedChanged()
    End Sub

    ''' <summary>
    ''' No mode disables all six boxes. Bank-only mode enables just the start and end bank boxes (3
    ''' and 6). Triple mode enables all six, whether or not CheckBox4 is also checked.
    ''' </summary>
    Private Sub CommonCheckBox_CheckedChanged()
        If Not CheckBox5.Checked AndAlso Not CheckBox4.Checked Then
            TextBox3.Enabled = False
            TextBox4.Enabled = False
            TextBox5.Enabled = False
            TextBox6.Enabled = False
            TextBox7.Enabled = False
            TextBox8.Enabled = False
        ElseIf Not CheckBox5.Checked AndAlso CheckBox4.Checked Then
            TextBox3.Enabled = True
            TextBox4.Enabled = False
            TextBox5.Enabled = False
            TextBox6.Enabled = True
            TextBox7.Enabled = False
            TextBox8.Enabled = False
        ElseIf CheckBox5.Checked Then
            TextBox3.Enabled = True
            TextBox4.Enabled = True
            TextBox5.Enabled = True
            TextBox6.Enabled = True
            TextBox7.Enabled = True
            TextBox8.Enabled = True
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        If CheckBox1.Checked Then
            ' AndAlso stops CInt from running on non-numeric text. The plain And inside compares
            ' values that have already been checked as numeric.
            If Not (Common_PS_RF.IsNumericStr(TextBox1.Text) AndAlso (CInt(TextBox1.Text) > 0 And CInt(TextBox1.Text) < tempmaxchannels + 1)) Then
                Common_PS_RF.Message(Me, "Starting Channel Must Be A Number Between 1 And " & CStr(tempmaxchannels) & ".", False)
                TextBox1.Focus()
                Exit Sub
            End If
            If Not (Common_PS_RF.IsNumericStr(TextBox2.Text) AndAlso (CInt(TextBox2.Text) > 0 And CInt(TextBox2.Text) < tempmaxchannels + 1)) Then
                Common_PS_RF.Message(Me, "Ending Channel Must Be A Number Between 1 And " & CStr(tempmaxchannels) & ".", False)
                TextBox2.Focus()
                Exit Sub
            End If
            ' Start equal to end is accepted. Only a reversed range is rejected.
            If CInt(TextBox1.Text) > CInt(TextBox2.Text) Then
                Common_PS_RF.Message(Me, "Ending Channel Must Be Greater Then Starting Channel", False)
                TextBox2.Focus()
                Exit Sub
            End If
        End If

        If CheckBox5.Checked Then
            ' In each Or term, CInt is guarded by its own AndAlso. Bank must be 1..tempmaxtglist,
            ' while list and item must each be 1..10.
            If Not (Common_PS_RF.IsNumericStr(TextBox3.Text) AndAlso (CInt(TextBox3.Text) > 0 And CInt(TextBox3.Text) < tempmaxtglist + 1)) Or Not (Common_PS_RF.IsNumericStr(TextBox4.Text) AndAlso (CInt(TextBox4.Text) > 0 And CInt(TextBox4.Text) < 11)) Or Not (Common_PS_RF.IsNumericStr(TextBox5.Text) AndAlso (CInt(TextBox5.Text) > 0 And CInt(TextBox5.Text) < 11)) Then
                If tempmaxtglist = 10 Then
                    Common_PS_RF.Message(Me, "Starting Trunk Bank, List, And Item Must Be Numbers Between 1 And 10", False)
                Else
                    Common_PS_RF.Message(Me, "Starting Trunk Bank Must Be A Number Between 1 And 11" & vbCr & vbCr & "List And Item Must Be Numbers Between 1 And 10", False)
                End If
                TextBox3.Focus()
                Exit Sub
            End If
            If Not (Common_PS_RF.IsNumericStr(TextBox6.Text) AndAlso (CInt(TextBox6.Text) > 0 And CInt(TextBox6.Text) < tempmaxtglist + 1)) Or Not (Common_PS_RF.IsNumericStr(TextBox7.Text) AndAlso (CInt(TextBox7.Text) > 0 And CInt(TextBox7.Text) < 11)) Or Not (Common_PS_RF.IsNumericStr(TextBox8.Text) AndAlso (CInt(TextBox8.Text) > 0 And CInt(TextBox8.Text) < 11)) Then
                If tempmaxtglist = 10 Then
                    Common_PS_RF.Message(Me, "Ending Trunk Bank, List, And Item Must Be Numbers Between 1 And 10", False)
                Else
                    Common_PS_RF.Message(Me, "Ending Trunk Bank Must Be A Number Between 1 And 11" & vbCr & vbCr & "List And Item Must Be Numbers Between 1 And 10", False)
                End If
                TextBox6.Focus()
                Exit Sub
            End If
            ' Weighting by 100, 10 and 1 keeps the order correct even when list and item reach 10.
            ' For example, 1-10-10 gives 210 and 2-1-1 gives 211, so that pair passes. Equal
            ' triples are also accepted.
            If CInt(TextBox3.Text) * 100 + CInt(TextBox4.Text) * 10 + CInt(TextBox5.Text) * 1 > CInt(TextBox6.Text) * 100 + CInt(TextBox7.Text) * 10 + CInt(TextBox8.Text) * 1 Then
                Common_PS_RF.Message(Me, "Ending Trunk  Bank, List, And Item Must Be Greater Then Starting Trunk Bank, List, And Item", False)
                TextBox6.Focus()
                Exit Sub
            End If
        ElseIf CheckBox4.Checked Then
            If Not (Common_PS_RF.IsNumericStr(TextBox3.Text) AndAlso (CInt(TextBox3.Text) > 0 And CInt(TextBox3.Text) < tempmaxtglist + 1)) Then
                If tempmaxtglist = 10 Then
                    Common_PS_RF.Message(Me, "Starting Trunk Bank, List, And Item Must Be Numbers Between 1 And 10", False)
                Else
                    Common_PS_RF.Message(Me, "Starting Trunk Bank Must Be A Number Between 1 And 11" & vbCr & vbCr & "List And Item Must Be Numbers Between 1 And 10", False)
                End If
                TextBox3.Focus()
                Exit Sub
            End If
            If Not (Common_PS_RF.IsNumericStr(TextBox6.Text) AndAlso (CInt(TextBox6.Text) > 0 And CInt(TextBox6.Text) < tempmaxtglist + 1)) Then
                If tempmaxtglist = 10 Then
                    Common_PS_RF.Message(Me, "Ending Trunk Bank, List, And Item Must Be Numbers Between 1 And 10", False)
                Else
                    Common_PS_RF.Message(Me, "Ending Trunk Bank Must Be A Number Between 1 And 11" & vbCr & vbCr & "List And Item Must Be Numbers Between 1 And 10", False)
                End If
                TextBox6.Focus()
                Exit Sub
            End If
            If CInt(TextBox3.Text) > CInt(TextBox6.Text) Then
                Common_PS_RF.Message(Me, "Ending Trunk  Bank, List, And Item Must Be Greater Then Starting Trunk Bank, List, And Item", False)
                TextBox6.Focus()
                Exit Sub
            End If
        End If

        ' Tag always gets eight comma-separated fields, left empty when a mode is off: start
        ' channel, end channel, SCAN, SEARCH, start triple, end triple, start bank, end bank. For
        ' example, channels 1 to 50 with SCAN and banks 2 to 3 give "1,50,SCAN,,,,2,3".
        If CheckBox1.Checked Then
            Me.Tag = TextBox1.Text & "," & TextBox2.Text & ","
        Else
            Me.Tag = ",,"
        End If
        If CheckBox2.Checked Then
            Me.Tag = CStr(Me.Tag) & "SCAN,"
        Else
            Me.Tag = CStr(Me.Tag) & ","
        End If
        If CheckBox3.Checked Then
            Me.Tag = CStr(Me.Tag) & "SEARCH,"
        Else
            Me.Tag = CStr(Me.Tag) & ","
        End If
        ' Both modes can be on together. The bank-only pair then repeats TextBox3 and TextBox6
        ' after the triples.
        If CheckBox5.Checked Then
            Me.Tag = CStr(Me.Tag) & TextBox3.Text & "-" & TextBox4.Text & "-" & TextBox5.Text & "," & TextBox6.Text & "-" & TextBox7.Text & "-" & TextBox8.Text & ","
        Else
            Me.Tag = CStr(Me.Tag) & ",,"
        End If
        If CheckBox4.Checked Then
            Me.Tag = CStr(Me.Tag) & TextBox3.Text & "," & TextBox6.Text & ","
        Else
            Me.Tag = CStr(Me.Tag) & ",,"
        End If
        ' Every branch above ends with a comma, so this always removes exactly one trailing comma.
        ' Mid is 1-based, so the length minus 1 keeps everything before it.
        If CStr(Me.Tag) IsNot Nothing AndAlso CStr(Me.Tag).EndsWith(",") Then Me.Tag = Mid(CStr(Me.Tag), 1, CStr(Me.Tag).Length - 1)
        ' Tag is only assigned on this path. If the form is closed any other way, Tag keeps
        ' whatever it held before.
        Close()
    End Sub

    ''' <summary>
    ''' Setting Handled to True suppresses the key. All eight numeric boxes share this one filter.
    ''' </summary>
    Private Sub TextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress, TextBox2.KeyPress, TextBox7.KeyPress, TextBox5.KeyPress, TextBox4.KeyPress, TextBox3.KeyPress, TextBox8.KeyPress, TextBox6.KeyPress
        e.Handled = Common_PS_RF.TextBoxNumbersOnly(e)
    End Sub

End Class
