' Fills the import form's detail panels from the comma-separated strings stored as tags on
' TreeView1 nodes. A selection runs the level-0 step first, then the level-1 and level-2 steps.
' The later steps depend on state the first one leaves behind: which of GroupBox2 or GroupBox3 is
' visible, the type text in ComboBox504, and the visibility of CheckBox507. Option Compare Text
' makes the =, <> and Select Case string tests here case-insensitive, so a tag starting "sin"
' still matches "SIN". .NET methods such as Contains and EndsWith keep their own comparison rules.
Option Compare Text

Partial Public Class FrmRRImport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Caption of the location row in the GroupBox2 layout. The level-1 step shows and hides it
    ''' together with TextBox315.
    ''' </summary>
    Public WithEvents Label314 As System.Windows.Forms.Label

    ''' <summary>
    ''' Shows the selected node with the nodes above it, level by level, and hides the detail
    ''' fields of the levels below it. The system's type code (field 10 of its tag) picks the
    ''' site bands; the type shown for it tells whether its frequencies carry an LCN or a CC.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles TreeView1.AfterSelect
        ' With no node, or an untagged node, no field is touched, so the panels keep what the last
        ' selection showed.
        If e.Node Is Nothing OrElse e.Node.Tag Is Nothing Then Exit Sub
        ' The root tag is split again on every selection, whatever the depth of the node. Its
        ' fields drive both the layout choice and the system type code passed below.
        Dim Level0Data() As String = CStr(GetFirstLevelNode(e.Node).Tag).Split(","c)
        ' This must run before the level-1 and level-2 steps, because they read the group box
        ' visibility, ComboBox504.Text and CheckBox507.Visible that it sets.
        TreeView1_AfterSelect_Level0(Level0Data)
        If e.Node.Level = 0 Then
            TreeView1_AfterSelect_Level1Empty()
        Else
            ' A level-1 node passes its own tag, and a deeper node passes its parent's tag; for a
            ' level-2 node that is its level-1 owner. Field 10 is passed only when the root tag
            ' has at least 11 fields, otherwise an empty string.
            TreeView1_AfterSelect_Level1(CStr(If(e.Node.Level = 1, e.Node, e.Node.Parent).Tag).Split(","c), If(Level0Data.Length > 10, Level0Data(10), String.Empty))
        End If
        If e.Node.Level = 2 Then
            ' The substring tests use String.Contains, which is case-sensitive despite Option
            ' Compare Text. They read the type text just written by the level-0 step.
            TreeView1_AfterSelect_Level2(CStr(e.Node.Tag).Split(","c), ComboBox504.Text.Contains("EDACS") OrElse ComboBox504.Text.Contains("LTR"), CheckBox507.Visible)
        Else
            TreeView1_AfterSelect_Level2Empty()
        End If
    End Sub

    ''' <summary>
    ''' Handles only "SIN" tags. A 3-field tag selects the GroupBox2 layout and an 18-field tag
    ''' selects the GroupBox3 layout. Any other length or first field leaves both layouts as they
    ''' were, and only Label505 and ComboBox506 get reset.
    ''' </summary>
    Private Sub TreeView1_AfterSelect_Level0(ByVal Level0Data() As String)

        ' If any statement fails, for example an index missing from a short tag, only that
        ' statement is skipped and the remaining fields are still filled.
        On Error Resume Next
        Label505.Visible = False
        ComboBox506.Visible = False
        ComboBox506.Items.Clear()

        ' Field 0 is the record kind and field 2 is the name in both layouts; every other field is
        ' read only in the 18-field branch.
        Select Case Level0Data(0)
            Case "SIN"
                If Level0Data.Length = 3 Then
                    GroupBox2.Visible = True
                    GroupBox3.Visible = False
                    TextBox303.Text = Level0Data(2)
                    Label503.Visible = False
                    ComboBox504.Visible = False
                    ' The short layout hides the type row before recomputing CheckBox507's
                    ' visibility.
                    CheckBox507_Visible()
                ElseIf Level0Data.Length = 18 Then
                    GroupBox2.Visible = False
                    GroupBox3.Visible = True
                    TextBox403.Text = Level0Data(2)
                    TextBox405.Text = GetTypeFlavor(Level0Data(3), Level0Data(4))
                    TextBox407.Text = GetVoice(Level0Data(5))
                    ' A blank field, or the eight-zero value, clears the box instead of formatting
                    ' it.
                    If Level0Data(6).Trim <> String.Empty AndAlso Level0Data(6).Trim <> "00000000" Then
                        ' Each Insert runs on the already widened string, so index 1, 3, 5 and so
                        ' on always lands after the next original character. For example,
                        ' "12345678" becomes "1 2 3 4 5 6 7 8 ", and the last Insert at index 15
                        ' appends the trailing space.
                        TextBox409.Text = Level0Data(6).Insert(1, " ").Insert(3, " ").Insert(5, " ").Insert(7, " ").Insert(9, " ").Insert(11, " ").Insert(13, " ").Insert(15, " ")
                    Else
                        TextBox409.Text = String.Empty
                    End If

                    ' The six band fields are not contiguous: BP1 to BP3 come from fields 7 to 9
                    ' and BP4 to BP6 from fields 15 to 17. A field that holds only hyphens is
                    ' skipped.
                    Dim str As String = String.Empty
                    If Level0Data(7).Replace("-", String.Empty).Trim <> String.Empty Then
                        ' Hyphens are padded for display, so "851-869" shows as "BP1 = 851 - 869".
                        str &= "BP1 = " & Level0Data(7).Replace("-", " - ").Trim & ", "
                    End If
                    If Level0Data(8).Replace("-", String.Empty).Trim <> String.Empty Then
                        str &= "BP2 = " & Level0Data(8).Replace("-", " - ").Trim & ", "
                    End If
                    If Level0Data(9).Replace("-", String.Empty).Trim <> String.Empty Then
                        str &= "BP3 = " & Level0Data(9).Replace("-", " - ").Trim & ", "
                    End If
                    If Level0Data(15).Replace("-", String.Empty).Trim <> String.Empty Then
                        str &= "BP4 = " & Level0Data(15).Replace("-", " - ").Trim & ", "
                    End If
                    If Level0Data(16).Replace("-", String.Empty).Trim <> String.Empty Then
                        str &= "BP5 = " & Level0Data(16).Replace("-", " - ").Trim & ", "
                    End If
                    If Level0Data(17).Replace("-", String.Empty).Trim <> String.Empty Then
                        str &= "BP6 = " & Level0Data(17).Replace("-", " - ").Trim & ", "
                    End If
                    ' Every part ends with ", ", so removing the last two characters strips the
                    ' final separator. If no part was added the string stays empty.
                    If str.EndsWith(", ") Then
                        str = str.Remove(str.Length - 2, 2)
                    End If
                    TextBox411.Text = str

                    ' Location fields 12 to 14 are built the same way as the band text, but
                    ' without hyphen handling.
                    str = String.Empty
                    If Level0Data(12).Trim <> String.Empty Then
                        str &= "Lat = " & Level0Data(12).Trim & ", "
                    End If
                    If Level0Data(13).Trim <> String.Empty Then
                        str &= "Long = " & Level0Data(13).Trim & ", "
                    End If
                    If Level0Data(14).Trim <> String.Empty Then
                        str &= "Range = " & Level0Data(14).Trim & ", "
                    End If
                    If str.EndsWith(", ") Then
                        str = str.Remove(str.Length - 2, 2)
                    End If
                    ' Range alone is dropped. For example, only field 14 = "10" gives "Range =
                    ' 10", which lacks both Lat and Long and so becomes empty.
                    If Not str.Contains("Lat") AndAlso Not str.Contains("Long") Then
                        str = String.Empty
                    End If
                    TextBox413.Text = str

                    ' An empty field 10 clears the selection. A code that the model's table below
                    ' does not list leaves ComboBox504.Text unchanged from the previous system.
                    If Level0Data(10).Length > 0 Then
                        ' Each radio model numbers its system types differently. The same code can
                        ' therefore map to different text, for example "2" here versus "2" under
                        ' the last model group. Some tables start at "0" and others at "1".
                        Select Case _RadioType
                            Case RadioType.BC780XLT
                                Select Case Level0Data(10)
                                    Case "1"
                                        ComboBox504.Text = "Motorola Type 1"
                                    Case "2"
                                        ComboBox504.Text = "Motorola Type 2 800"
                                    Case "3"
                                        ComboBox504.Text = "Motorola Type 2 900"
                                    Case "4"
                                        ComboBox504.Text = "Motorola Type 2 VHF"
                                    Case "5"
                                        ComboBox504.Text = "Motorola Type 2 UHF"
                                    Case "6"
                                        ComboBox504.Text = "EDACS Wide"
                                    Case "7"
                                        ComboBox504.Text = "EDACS Narrow"
                                    Case "8"
                                        ComboBox504.Text = "LTR"
                                End Select

                            Case RadioType.BC250D, RadioType.BC785D
                                Select Case Level0Data(10)
                                    Case "0"
                                        ComboBox504.Text = "Off"
                                    Case "1"
                                        ComboBox504.Text = "Motorola Type 1"
                                    Case "2"
                                        ComboBox504.Text = "Motorola Type 2 800"
                                    Case "3"
                                        ComboBox504.Text = "Motorola Type 2 900"
                                    Case "4"
                                        ComboBox504.Text = "Motorola Type 2 VHF"
                                    Case "5"
                                        ComboBox504.Text = "Motorola Type 2 UHF"
                                    Case "6"
                                        ComboBox504.Text = "EDACS Wide"
                                    Case "7"
                                        ComboBox504.Text = "EDACS Narrow"
                                    Case "8"
                                        ComboBox504.Text = "EDACS SCAT"
                                    Case "9"
                                        ComboBox504.Text = "LTR"
                                End Select

                            Case RadioType.BC296D, RadioType.BC796D
                                Select Case Level0Data(10)
                                    Case "0"
                                        ComboBox504.Text = "Off"
                                    Case "1"
                                        ComboBox504.Text = "Motorola Type 1"
                                    Case "2"
                                        ComboBox504.Text = "Motorola Type 2 / P25 800"
                                    Case "3"
                                        ComboBox504.Text = "Motorola Type 2 / P25 900"
                                    Case "4"
                                        ComboBox504.Text = "Motorola Type 2 / P25 VHF"
                                    Case "5"
                                        ComboBox504.Text = "Motorola Type 2 / P25 UHF"
                                    Case "6"
                                        ComboBox504.Text = "EDACS Wide"
                                    Case "7"
                                        ComboBox504.Text = "EDACS Narrow"
                                    Case "8"
                                        ComboBox504.Text = "EDACS SCAT"
                                    Case "9"
                                        ComboBox504.Text = "LTR"
                                    Case "10"
                                        ComboBox504.Text = "Motorola Type 1 Custom"
                                    Case "11"
                                        ComboBox504.Text = "Motorola Type 2 Custom"
                                End Select

                            Case RadioType.BCD996T
                                Select Case Level0Data(10)
                                    Case "1"
                                        ComboBox504.Text = "Motorola Type 1"
                                    Case "2"
                                        ComboBox504.Text = "Motorola Type 2 / P25"
                                    Case "3"
                                        ComboBox504.Text = "EDACS Wide / Narrow"
                                    Case "4"
                                        ComboBox504.Text = "EDACS SCAT"
                                    Case "5"
                                        ComboBox504.Text = "LTR"
                                End Select

                            Case RadioType.BCT15
                                Select Case Level0Data(10)
                                    Case "1"
                                        ComboBox504.Text = "Motorola Type 1"
                                    Case "2"
                                        ComboBox504.Text = "Motorola Type 2"
                                    Case "3"
                                        ComboBox504.Text = "EDACS Wide / Narrow"
                                    Case "4"
                                        ComboBox504.Text = "EDACS SCAT"
                                    Case "5"
                                        ComboBox504.Text = "LTR"
                                End Select

                            Case RadioType.BCD396T
                                Select Case Level0Data(10)
                                    Case "1"
                                        ComboBox504.Text = "MOT P25"
                                    Case "2"
                                        ComboBox504.Text = "MOT 800 MHz Standard"
                                    Case "3"
                                        ComboBox504.Text = "MOT 800 MHz Splinter"
                                    Case "4"
                                        ComboBox504.Text = "MOT Type 2 900 MHz"
                                    Case "5"
                                        ComboBox504.Text = "MOT Type 2 VHF"
                                    Case "6"
                                        ComboBox504.Text = "MOT Type 2 UHF"
                                    Case "7"
                                        ComboBox504.Text = "EDACS Wide"
                                    Case "8"
                                        ComboBox504.Text = "EDACS Narrow"
                                    Case "9"
                                        ComboBox504.Text = "EDACS SCAT"
                                    Case "10"
                                        ComboBox504.Text = "LTR"
                                    Case "11"
                                        ComboBox504.Text = "MOT 800 MHz Custom"
                                End Select

                            Case RadioType.BR330T
                                Select Case Level0Data(10)
                                    Case "1"
                                        ComboBox504.Text = "MOT 800 MHz Standard"
                                    Case "2"
                                        ComboBox504.Text = "MOT 800 MHz Splinter"
                                    Case "3"
                                        ComboBox504.Text = "MOT Type 2 900 MHz"
                                    Case "4"
                                        ComboBox504.Text = "MOT Type 2 VHF"
                                    Case "5"
                                        ComboBox504.Text = "MOT Type 2 UHF"
                                    Case "6"
                                        ComboBox504.Text = "EDACS Wide"
                                    Case "7"
                                        ComboBox504.Text = "EDACS Narrow"
                                    Case "8"
                                        ComboBox504.Text = "EDACS SCAT"
                                    Case "9"
                                        ComboBox504.Text = "LTR"
                                    Case "10"
                                        ComboBox504.Text = "MOT 800 MHz Custom"
                                End Select

                            Case RadioType.BCT15X, RadioType.BC346XT, RadioType.BC346XTC
                                Select Case Level0Data(10)
                                    Case "1"
                                        ComboBox504.Text = "Motorola"
                                    Case "2"
                                        ComboBox504.Text = "EDACS Wide / Narrow"
                                    Case "3"
                                        ComboBox504.Text = "EDACS SCAT"
                                    Case "4"
                                        ComboBox504.Text = "LTR"
                                End Select

                            Case RadioType.BCD325P2, RadioType.BCD396XT, RadioType.BCD996XT, RadioType.BCD996P2
                                Select Case Level0Data(10)
                                    Case "1"
                                        ComboBox504.Text = "Motorola"
                                    Case "2"
                                        ComboBox504.Text = "EDACS Wide / Narrow"
                                    Case "3"
                                        ComboBox504.Text = "EDACS SCAT"
                                    Case "4"
                                        ComboBox504.Text = "LTR"
                                    Case "5"
                                        ComboBox504.Text = "P25 Standard Trunk"
                                    Case "6"
                                        ComboBox504.Text = "P25 One-Freq Trunk"
                                End Select
                            Case RadioType.BCD436HP
                            Case RadioType.BCD536HP
                        End Select
                    Else
                        ComboBox504.SelectedIndex = -1
                    End If
                    ' The type row is shown only after the type text is settled, and
                    ' CheckBox507_Visible is called last. That way the CheckBox507.Visible read by
                    ' the caller reflects this system.
                    Label503.Visible = True
                    ComboBox504.Visible = True
                    CheckBox507_Visible()
                End If
        End Select

    End Sub

    ''' <summary>
    ''' The tag is read with different offsets depending on which group box the level-0 step left
    ''' visible. If neither is visible, only the Label505/ComboBox506 reset happens. systemtype is
    ''' the root tag's field 10, or empty when the caller had none.
    ''' </summary>
    Private Sub TreeView1_AfterSelect_Level1(ByVal Level1Data() As String, Optional ByVal systemtype As String = "")

        On Error Resume Next
        Dim str As String = String.Empty

        ' Clears the extra combo on every level-1 pass, matching the reset in the level-0 step.
        Label505.Visible = False
        ComboBox506.Visible = False
        ComboBox506.Items.Clear()

        ' In the short layout only "GIN" groups have details. Any other kind hides the whole group
        ' row set.
        If GroupBox2.Visible Then
            Select Case Level1Data(0)
                Case "GIN"
                    Label311.Visible = True
                    Label311.Text = "   Group"
                    Label312.Visible = True
                    TextBox313.Visible = True
                    TextBox313.Text = Level1Data(2)
                    Label314.Visible = True
                    TextBox315.Visible = True

                    str = String.Empty
                    ' In this layout the group location sits in fields 4 to 6, one position later
                    ' than in the GroupBox3 layout.
                    If Level1Data(4).Trim <> String.Empty Then
                        str &= "Lat = " & Level1Data(4).Trim & ", "
                    End If
                    If Level1Data(5).Trim <> String.Empty Then
                        str &= "Long = " & Level1Data(5).Trim & ", "
                    End If
                    If Level1Data(6).Trim <> String.Empty Then
                        str &= "Range = " & Level1Data(6).Trim & ", "
                    End If
                    If str.EndsWith(", ") Then
                        str = str.Remove(str.Length - 2, 2)
                    End If
                    ' As at the system level, a location string without Lat or Long is shown as
                    ' empty.
                    If Not str.Contains("Lat") AndAlso Not str.Contains("Long") Then
                        str = String.Empty
                    End If
                    TextBox315.Text = str

                Case Else
                    Label311.Visible = False
                    Label312.Visible = False
                    TextBox313.Visible = False
                    Label314.Visible = False
                    TextBox315.Visible = False
            End Select

        ElseIf GroupBox3.Visible Then
            ' GIN and SIF share the name and location controls. The site-only controls (band plan,
            ' field 3 box, button and the two check boxes) are shown only for SIF and are hidden
            ' and unchecked for GIN.
            Select Case Level1Data(0)
                Case "GIN"
                    Label421.Visible = True
                    Label421.Text = "   Group"
                    Label422.Visible = True
                    Label422.Text = "Group Name"
                    TextBox423.Visible = True
                    TextBox423.Text = Level1Data(2)
                    Label424.Visible = True
                    TextBox425.Visible = True

                    str = String.Empty
                    ' Group location comes from fields 3 to 5 in this layout.
                    If Level1Data(3).Trim <> String.Empty Then
                        str &= "Lat = " & Level1Data(3).Trim & ", "
                    End If
                    If Level1Data(4).Trim <> String.Empty Then
                        str &= "Long = " & Level1Data(4).Trim & ", "
                    End If
                    If Level1Data(5).Trim <> String.Empty Then
                        str &= "Range = " & Level1Data(5).Trim & ", "
                    End If
                    If str.EndsWith(", ") Then
                        str = str.Remove(str.Length - 2, 2)
                    End If
                    If Not str.Contains("Lat") AndAlso Not str.Contains("Long") Then
                        str = String.Empty
                    End If
                    TextBox425.Text = str

                    Label426.Visible = False
                    TextBox427.Visible = False
                    Label428.Visible = False
                    TextBox429.Visible = False
                    Button421.Visible = False
                    CheckBox420.Visible = False
                    ' Unchecking as well as hiding means a later site selection cannot inherit a
                    ' stale checked state.
                    CheckBox420.Checked = False
                    CheckBox421.Visible = False
                    CheckBox421.Checked = False

                Case "SIF"
                    Label421.Visible = True
                    Label421.Text = "   Site"
                    Label422.Visible = True
                    Label422.Text = "Site Name"
                    TextBox423.Visible = True
                    TextBox423.Text = Level1Data(2)

                    ' str is still empty here from its declaration, because no other branch in
                    ' this call has touched it. The site band plan therefore starts clean without
                    ' a reset, and BP1 to BP6 come from contiguous fields 12 to 17.
                    If Level1Data(12).Replace("-", String.Empty).Trim <> String.Empty Then
                        str &= "BP1 = " & Level1Data(12).Replace("-", " - ").Trim & ", "
                    End If
                    If Level1Data(13).Replace("-", String.Empty).Trim <> String.Empty Then
                        str &= "BP2 = " & Level1Data(13).Replace("-", " - ").Trim & ", "
                    End If
                    If Level1Data(14).Replace("-", String.Empty).Trim <> String.Empty Then
                        str &= "BP3 = " & Level1Data(14).Replace("-", " - ").Trim & ", "
                    End If
                    If Level1Data(15).Replace("-", String.Empty).Trim <> String.Empty Then
                        str &= "BP4 = " & Level1Data(15).Replace("-", " - ").Trim & ", "
                    End If
                    If Level1Data(16).Replace("-", String.Empty).Trim <> String.Empty Then
                        str &= "BP5 = " & Level1Data(16).Replace("-", " - ").Trim & ", "
                    End If
                    If Level1Data(17).Replace("-", String.Empty).Trim <> String.Empty Then
                        str &= "BP6 = " & Level1Data(17).Replace("-", " - ").Trim & ", "
                    End If
                    If str.EndsWith(", ") Then
                        str = str.Remove(str.Length - 2, 2)
                    End If
                    TextBox427.Text = str

                    Label424.Visible = True
                    TextBox425.Visible = True

                    ' Site location comes from fields 7 to 9, separate from the band fields.
                    str = String.Empty
                    If Level1Data(7).Trim <> String.Empty Then
                        str &= "Lat = " & Level1Data(7).Trim & ", "
                    End If
                    If Level1Data(8).Trim <> String.Empty Then
                        str &= "Long = " & Level1Data(8).Trim & ", "
                    End If
                    If Level1Data(9).Trim <> String.Empty Then
                        str &= "Range = " & Level1Data(9).Trim & ", "
                    End If
                    If str.EndsWith(", ") Then
                        str = str.Remove(str.Length - 2, 2)
                    End If
                    If Not str.Contains("Lat") AndAlso Not str.Contains("Long") Then
                        str = String.Empty
                    End If
                    TextBox425.Text = str

                    Label426.Visible = True
                    TextBox427.Visible = True

                    Label428.Visible = True
                    TextBox429.Visible = True
                    ' Field 3 of a site tag goes to its own box, unformatted.
                    TextBox429.Text = Level1Data(3)

                    Button421.Visible = True
                    CheckBox420.Visible = True
                    ' Fields 10 and 11 are converted by ToBool into the two check box states.
                    CheckBox420.Checked = ToBool(Level1Data(10))
                    CheckBox421.Visible = True
                    CheckBox421.Checked = ToBool(Level1Data(11))

                    ' Field 6 of the site tag is handed to UpDateSiteCombo together with the
                    ' system type code from the root tag. With an empty code, the call still
                    ' happens and receives an empty string.
                    If Level1Data.Length > 6 Then
                        UpDateSiteCombo(systemtype, Level1Data(6))
                    End If

                ' Any other level-1 kind hides and unchecks every group and site control in this
                ' layout.
                Case Else
                    Label421.Visible = False
                    Label422.Visible = False
                    TextBox423.Visible = False
                    Label424.Visible = False
                    TextBox425.Visible = False
                    Label426.Visible = False
                    TextBox427.Visible = False
                    Label428.Visible = False
                    TextBox429.Visible = False
                    Button421.Visible = False
                    CheckBox420.Visible = False
                    CheckBox420.Checked = False
                    CheckBox421.Visible = False
                    CheckBox421.Checked = False
            End Select
        End If

    End Sub
End Class
