' Lets the user pick one site from a List(Of String) of comma-separated records passed in through
' Tag, and returns the choice through the same Tag. Load turns each record into a combo entry of
' field 3 plus a readable module type. Button2 replaces Tag with the chosen index, and Escape sets
' it to "Cancel", so the caller must check Tag's type after the form closes.
Option Compare Text

Public Class FrmImportSingleSite_B
    Private Sub FrmImportSingleSite_B_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Common_PS_RF.SetFormIcon(Me)

        Dim ListOfSites As List(Of String) = Tag
        Dim Tmp() As String
        Dim ModType As String = String.Empty

        ' Items are added in list order, so a combo index is also the record's position in
        ' ListOfSites.
        For Each Line As String In ListOfSites
            Tmp = Line.Split(",")
            ModType = String.Empty

            ' Records with 28 fields carry the type in field 24 or 25, e.g. "SPL" gives "MOT
            ' Splinter". Other records use a code in field 2, e.g. "M82P" becomes "MOT Type 2 800
            ' MHz Splinter", and codes not in the chain pass through unchanged.
            If Tmp.Length = 28 Then
                If Not Tmp(24) = String.Empty Then
                    ModType = Tmp(24).Replace("STD", "MOT Standard").Replace("SPL", "MOT Splinter").Replace("CUSTOM", "MOT Custom")
                ElseIf Not Tmp(25) = String.Empty Then
                    ModType = Tmp(25).Replace("NARROW", "EDACS Narrow").Replace("WIDE", "EDACS Wide")
                End If
            Else
                ModType = Tmp(2).Replace("M81S", "MOT Type 1 800 MHz Standard").Replace("M81P", "MOT Type 1 800 MHz Splinter").Replace("MP25", "MOT Type 2 P25").Replace("M82S", "MOT Type 2 800 MHz Standard").Replace("M82P", "MOT Type 2 800 MHz Splinter").Replace("M92", "MOT Type 2 900 MHz").Replace("M81C", "MOT Type 1 800 MHz Custom").Replace("M82C", "MOT Type 2 800 MHz Custom").Replace("MV2", "MOT Type 2 VHF").Replace("MU2", "MOT Type 2 UHF").Replace("EDN", "EDACS Narrow").Replace("EDW", "EDACS Wide").Replace("EDS", "EDACS SCAT")
            End If

            If Not ModType = String.Empty Then
                ComboBox1.Items.Add(Tmp(3) & " - " & ModType)
            Else
                ComboBox1.Items.Add(Tmp(3))
            End If
        Next

        If ComboBox1.Items.Count > 0 Then
            ComboBox1.SelectedIndex = 0
        End If
    End Sub

    Private Sub FrmImportSingleSite_B_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Tag = "Cancel"

            Close()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        Tag = ComboBox1.SelectedIndex

        Close()
    End Sub
End Class
