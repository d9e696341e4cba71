' Rewrites the type field of trunked system nodes and their site nodes in an import tree into the
' label set of one target scanner. There are five routines, and they differ mainly in the labels
' they write. Each routine walks the top-level nodes and splits every Tag on commas and line
' breaks. For a SIN record whose field 2 is not CNV, it picks a system label from fields 4 and 5,
' showing a warning and falling back to a Motorola label when the code is unknown. It then visits
' that node's SIF children and stores a site label, which for some Motorola systems is refined by
' a splinter test or by the band AnalyseFreqs reports for the site's frequency grandchildren;
' Option Compare Text makes every string test here case-insensitive.
Option Compare Text

Partial Public Class FrmImportRR_A_B_C_D
    Inherits BaseForm

    ''' <summary>
    ''' Writes upper-case labels. Code 1 becomes Type 1 or Type 2 / P25 800, code 8 also becomes
    ''' Type 2 / P25 800, and codes 2 and 3 become EDACS or LT labels. Only the Motorola branches
    ''' set SystemTypeII, so EDACS and LT sites keep the type they were imported with.
    ''' </summary>
    Private Sub GetSystemType_BC296D_BC796D(InNodes As TreeNodeCollection)

        Dim FoundValue As String() = Nothing
        Dim SystemType As String = String.Empty
        Dim SystemTypeII As String = String.Empty

        For Each TN As TreeNode In InNodes

            ' StringSplitOptions.None keeps empty fields, so positions stay fixed:
            ' "SIN,12,,Name,1,2" still has the name at index 3 and the flavour at index 5. Every
            ' node needs a Tag, since ToString on Nothing throws.
            FoundValue = TN.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)

            Select Case FoundValue(0)

                Case "SIN"

                    ' A CNV value in field 2 leaves this tag alone and does not reset either
                    ' label.
                    Select Case FoundValue(2)

                        Case "CNV"

                        Case Else

                            ' Both labels are cleared for each trunked system so that a label from
                            ' the previous system cannot reach this system's sites.
                            SystemType = String.Empty
                            SystemTypeII = String.Empty

                            Select Case FoundValue(4)

                                Case "1"

                                    ' Exactly "1" in field 5 gives Type 1; any other value,
                                    ' including an empty field, gives the Type 2 / P25 800 label.
                                    If FoundValue(5) = "1" Then

                                        SystemType = "MOTOROLA TYPE 1"
                                        SystemTypeII = "MOTOROLA TYPE 1"

                                    Else

                                        SystemType = "MOTOROLA TYPE 2 / P25 800"
                                        SystemTypeII = "MOTOROLA TYPE 2 / P25 800"

                                    End If

                                Case "2"

                                    Select Case FoundValue(5)

                                        ' Flavours 10 and 11 give the narrow label, 22 the SCAT
                                        ' label and anything else the wide label; SystemTypeII
                                        ' stays empty in all three.
                                        Case "10", "11"
                                            SystemType = "EDACS NARROW"

                                        Case "22"
                                            SystemType = "EDACS SCAT"

                                        Case Else
                                            SystemType = "EDACS WIDE"

                                    End Select

                                Case "3"

                                    SystemType = "LT"

                                Case "8"

                                    SystemType = "MOTOROLA TYPE 2 / P25 800"
                                    SystemTypeII = "MOTOROLA TYPE 2 / P25 800"

                                Case Else

                                    ' One message is shown per unsupported system, naming field 3,
                                    ' the text from GetTypeFlavor and the id in field 1. The
                                    ' system is then imported with the Motorola 800 label, so its
                                    ' sites also go through the band check below.
                                    Common_PS_RF.Message(Me, "System Type Not Supported By Scanner" & vbCrLf & vbCrLf & "Name:  " & FoundValue(3) & vbCrLf & "System Type:  " & GetTypeFlavor(FoundValue(4), FoundValue(5)) & vbCrLf & "sid:   " & FoundValue(1) & vbCrLf & vbCrLf & "Will Import As A Motorola System", False)
                                    SystemType = "MOTOROLA TYPE 2 / P25 800"
                                    SystemTypeII = "MOTOROLA TYPE 2 / P25 800"

                            End Select

                            ' Index 2 is the same slot tested for CNV above; the result of
                            ' ReplaceArray replaces the whole tag string.
                            TN.Tag = General.ReplaceArray(TN.Tag.ToString, 2, SystemType)

                    End Select

            End Select

            ' Children are visited for every top-level node, but only SIF records are rewritten.
            ' FoundValue is reused here, so inside this loop its indices refer to the site's
            ' fields, not the system's.
            For Each TNII As TreeNode In TN.Nodes

                FoundValue = TNII.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)

                Select Case FoundValue(0)

                    Case "SIF"

                        ' Only the 800 label triggers band detection. A Type 1 system skips it but
                        ' still writes its Type 1 label to every site, because SystemTypeII is
                        ' non-empty.
                        If SystemType = "MOTOROLA TYPE 2 / P25 800" Then

                            ' Resetting to the 800 label for each site stops a VHF, UHF or 900
                            ' result from one site from carrying into a later site whose code is 3
                            ' or 4.
                            SystemTypeII = SystemType

                            Dim Freq As String = String.Empty
                            Dim FreqII As String

                            For Each dNode As TreeNode In TNII.Nodes

                                ' Field 2 of each frequency node is kept only when IsNumericStr
                                ' accepts it, so "851.0125", "bad" and "852.5" build
                                ' "851.0125,852.5,". Each frequency tag needs at least three
                                ' fields or the index throws.
                                FreqII = dNode.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)(2)
                                If Common_PS_RF.IsNumericStr(FreqII) Then Freq &= FreqII & ","

                            Next

                            ' Trims the trailing comma so AnalyseFreqs gets a plain list; with no
                            ' numeric frequency, Freq is passed as an empty string.
                            If Freq.EndsWith(",") Then Freq = Freq.Remove(Freq.Length - 1, 1)

                            ' AnalyseFreqs codes 1, 2 and 5 pick the VHF, UHF and 900 names. Codes
                            ' 3 and 4 leave SystemTypeII as it already is, which for every site
                            ' is the 800 name.
                            Select Case AnalyseFreqs(Freq)

                                Case "1"
                                    SystemTypeII = "MOTOROLA TYPE 2 / P25 VHF"

                                Case "2"
                                    SystemTypeII = "MOTOROLA TYPE 2 / P25 UHF"

                                Case "3", "4"

                                Case "5"
                                    SystemTypeII = "MOTOROLA TYPE 2 / P25 900"

                            End Select

                        End If

                        ' SystemTypeII is empty for EDACS and LT systems and before the first
                        ' trunked system, so those site tags are left as imported.
                        If SystemTypeII <> String.Empty Then

                            TNII.Tag = General.ReplaceArray(TNII.Tag.ToString, 2, SystemTypeII)

                        End If

                End Select

            Next

        Next

    End Sub

    ''' <summary>
    ''' Uses mixed-case labels, and every branch sets SystemTypeII, so EDACS and LTR sites are
    ''' stamped with their system label too. Code 1 has no Type 1 split here, and with no code 8
    ''' case those systems get the warning and import as MOT 800 MHz Standard.
    ''' </summary>
    Private Sub GetSystemType_BCD330T(InNodes As TreeNodeCollection)

        Dim FoundValue As String() = Nothing
        Dim SystemType As String = String.Empty
        Dim SystemTypeII As String = String.Empty

        For Each TN As TreeNode In InNodes

            FoundValue = TN.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)

            Select Case FoundValue(0)

                Case "SIN"

                    Select Case FoundValue(2)

                        Case "CNV"

                        Case Else

                            SystemType = String.Empty
                            SystemTypeII = String.Empty

                            Select Case FoundValue(4)

                                Case "1"
                                    SystemType = "MOT 800 MHz Standard"
                                    SystemTypeII = "MOT 800 MHz Standard"

                                Case "2"

                                    Select Case FoundValue(5)

                                        Case "10", "11"
                                            SystemType = "EDACS Narrow"
                                            SystemTypeII = "EDACS Narrow"

                                        Case "22"
                                            SystemType = "EDACS SCAT"
                                            SystemTypeII = "EDACS SCAT"

                                        Case Else
                                            SystemType = "EDACS Wide"
                                            SystemTypeII = "EDACS Wide"

                                    End Select

                                Case "3"
                                    SystemType = "LTR"
                                    SystemTypeII = "LTR"

                                Case Else

                                    ' Unknown codes fall back to the Standard label, so their
                                    ' sites receive the splinter test and band scan like code 1
                                    ' systems.
                                    Common_PS_RF.Message(Me, "System Type Not Supported By Scanner" & vbCrLf & vbCrLf & "Name:  " & FoundValue(3) & vbCrLf & "System Type:  " & GetTypeFlavor(FoundValue(4), FoundValue(5)) & vbCrLf & "sid:   " & FoundValue(1) & vbCrLf & vbCrLf & "Will Import As A Motorola System", False)
                                    SystemType = "MOT 800 MHz Standard"
                                    SystemTypeII = "MOT 800 MHz Standard"

                            End Select

                            ' Only the system node is rewritten here; its sites are handled in the
                            ' loop below.
                            TN.Tag = General.ReplaceArray(TN.Tag.ToString, 2, SystemType)

                    End Select

            End Select

            For Each TNII As TreeNode In TN.Nodes

                FoundValue = TNII.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)

                Select Case FoundValue(0)

                    Case "SIF"

                        ' Only code 1 systems and unknown codes imported as Motorola reach the
                        ' splinter and band logic; EDACS and LTR sites keep their system label.
                        If SystemType = "MOT 800 MHz Standard" Then

                            SystemTypeII = SystemType

                            ' A site field 7 equal to "1" gives the Splinter label and skips the
                            ' frequency scan. This needs site tags with at least eight fields
                            ' whenever the system is Motorola.
                            Select Case FoundValue(7)

                                Case "1"
                                    SystemTypeII = "MOT 800 MHz Splinter"

                                Case Else

                                    Dim Freq As String = String.Empty
                                    Dim FreqII As String

                                    For Each dNode As TreeNode In TNII.Nodes

                                        FreqII = dNode.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)(2)
                                        If Common_PS_RF.IsNumericStr(FreqII) Then Freq &= FreqII & ","

                                    Next

                                    If Freq.EndsWith(",") Then Freq = Freq.Remove(Freq.Length - 1, 1)

                                    ' Codes 1, 2 and 5 pick the VHF, UHF and 900 MHz names; 3 and
                                    ' 4 keep the Standard label set just above.
                                    Select Case AnalyseFreqs(Freq)

                                        Case "1"
                                            SystemTypeII = "MOT Type 2 VHF"

                                        Case "2"
                                            SystemTypeII = "MOT Type 2 UHF"

                                        Case "3", "4"

                                        Case "5"
                                            SystemTypeII = "MOT Type 2 900 MHz"

                                    End Select

                            End Select

                        End If

                        ' After the first trunked system this is always non-empty, so every SIF
                        ' site from then on gets a label.
                        If SystemTypeII <> String.Empty Then

                            TNII.Tag = General.ReplaceArray(TNII.Tag.ToString, 2, SystemTypeII)

                        End If

                End Select

            Next

        Next

    End Sub

    ''' <summary>
    ''' Follows the same flow as the BCD330T routine but adds code 8, which gets "MOT P25". That
    ''' label fails the Standard test below, so P25 sites receive "MOT P25" with no splinter test or
    ''' band scan.
    ''' </summary>
    Private Sub GetSystemType_BCD396T(InNodes As TreeNodeCollection)

        Dim FoundValue As String() = Nothing
        Dim SystemType As String = String.Empty
        Dim SystemTypeII As String = String.Empty

        For Each TN As TreeNode In InNodes

            FoundValue = TN.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)

            Select Case FoundValue(0)

                Case "SIN"

                    Select Case FoundValue(2)

                        Case "CNV"

                        Case Else

                            SystemType = String.Empty
                            SystemTypeII = String.Empty

                            Select Case FoundValue(4)

                                Case "1"
                                    SystemType = "MOT 800 MHz Standard"
                                    SystemTypeII = "MOT 800 MHz Standard"

                                Case "2"
                                    Select Case FoundValue(5)

                                        Case "10", "11"
                                            SystemType = "EDACS Narrow"
                                            SystemTypeII = "EDACS Narrow"

                                        Case "22"
                                            SystemType = "EDACS SCAT"
                                            SystemTypeII = "EDACS SCAT"

                                        Case Else
                                            SystemType = "EDACS Wide"
                                            SystemTypeII = "EDACS Wide"

                                    End Select

                                Case "3"
                                    SystemType = "LTR"
                                    SystemTypeII = "LTR"

                                Case "8"
                                    SystemType = "MOT P25"
                                    SystemTypeII = "MOT P25"

                                Case Else

                                    ' A P25 system is recognised here, so only codes other than 1,
                                    ' 2, 3 and 8 reach this warning.
                                    Common_PS_RF.Message(Me, "System Type Not Supported By Scanner" & vbCrLf & vbCrLf & "Name:  " & FoundValue(3) & vbCrLf & "System Type:  " & GetTypeFlavor(FoundValue(4), FoundValue(5)) & vbCrLf & "sid:   " & FoundValue(1) & vbCrLf & vbCrLf & "Will Import As A Motorola System", False)
                                    SystemType = "MOT 800 MHz Standard"
                                    SystemTypeII = "MOT 800 MHz Standard"

                            End Select

                            ' Field 2 of the system tag now holds the mixed-case label chosen
                            ' above.
                            TN.Tag = General.ReplaceArray(TN.Tag.ToString, 2, SystemType)

                    End Select

            End Select

            For Each TNII As TreeNode In TN.Nodes

                FoundValue = TNII.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)

                Select Case FoundValue(0)

                    Case "SIF"

                        If SystemType = "MOT 800 MHz Standard" Then

                            ' Restoring the Standard label per site keeps a band result from one
                            ' site out of the next site's outcome.
                            SystemTypeII = SystemType

                            Select Case FoundValue(7)

                                Case "1"
                                    SystemTypeII = "MOT 800 MHz Splinter"

                                Case Else

                                    Dim Freq As String = String.Empty
                                    Dim FreqII As String

                                    For Each dNode As TreeNode In TNII.Nodes

                                        FreqII = dNode.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)(2)
                                        If Common_PS_RF.IsNumericStr(FreqII) Then Freq &= FreqII & ","

                                    Next

                                    If Freq.EndsWith(",") Then Freq = Freq.Remove(Freq.Length - 1, 1)

                                    ' A band code of 3 or 4 leaves the site at MOT 800 MHz
                                    ' Standard.
                                    Select Case AnalyseFreqs(Freq)

                                        Case "1"
                                            SystemTypeII = "MOT Type 2 VHF"

                                        Case "2"
                                            SystemTypeII = "MOT Type 2 UHF"

                                        Case "3", "4"

                                        Case "5"
                                            SystemTypeII = "MOT Type 2 900 MHz"

                                    End Select

                            End Select

                        End If

                        If SystemTypeII <> String.Empty Then

                            TNII.Tag = General.ReplaceArray(TNII.Tag.ToString, 2, SystemTypeII)

                        End If

                End Select

            Next

        Next

    End Sub

    ''' <summary>
    ''' Writes two different labels. The system node gets a family name such as "MOT Type 2" or
    ''' "EDACS Wide/Narrow", while SystemTypeII holds the site default such as "800 MHz Standard" or
    ''' "EDACS Narrow". Code 8 and unknown codes share the Type 2 labels, so their sites go through
    ''' the same splinter and band logic.
    ''' </summary>
    Private Sub GetSystemType_BCT15(InNodes As TreeNodeCollection)

        Dim FoundValue As String() = Nothing
        Dim SystemType As String = String.Empty
        Dim SystemTypeII As String = String.Empty

        For Each TN As TreeNode In InNodes

            FoundValue = TN.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)

            Select Case FoundValue(0)

                Case "SIN"

                    Select Case FoundValue(2)

                        Case "CNV"

                        Case Else

                            SystemType = String.Empty
                            SystemTypeII = String.Empty

                            Select Case FoundValue(4)

                                Case "1"

                                    ' For code 1, a field 5 of "1" gives MOT Type 1 and anything
                                    ' else gives MOT Type 2; both start their sites at 800 MHz
                                    ' Standard.
                                    If FoundValue(5) = "1" Then

                                        SystemType = "MOT Type 1"
                                        SystemTypeII = "800 MHz Standard"

                                    Else

                                        SystemType = "MOT Type 2"
                                        SystemTypeII = "800 MHz Standard"

                                    End If

                                Case "2"

                                    Select Case FoundValue(5)

                                        ' Both EDACS flavours share one system label, and only the
                                        ' site default separates narrow (10, 11) from wide; SCAT
                                        ' uses the SCAT name at both levels.
                                        Case "10", "11"
                                            SystemType = "EDACS Wide/Narrow"
                                            SystemTypeII = "EDACS Narrow"

                                        Case "22"
                                            SystemType = "EDACS SCAT"
                                            SystemTypeII = "EDACS SCAT"

                                        Case Else
                                            SystemType = "EDACS Wide/Narrow"
                                            SystemTypeII = "EDACS Wide"

                                    End Select

                                Case "3"
                                    SystemType = "LTR"
                                    SystemTypeII = "LTR"

                                Case "8"
                                    SystemType = "MOT Type 2"
                                    SystemTypeII = "800 MHz Standard"

                                Case Else

                                    Common_PS_RF.Message(Me, "System Type Not Supported By Scanner" & vbCrLf & vbCrLf & "Name:  " & FoundValue(3) & vbCrLf & "System Type:  " & GetTypeFlavor(FoundValue(4), FoundValue(5)) & vbCrLf & "sid:   " & FoundValue(1) & vbCrLf & vbCrLf & "Will Import As A Motorola System", False)
                                    SystemType = "MOT Type 2"
                                    SystemTypeII = "800 MHz Standard"

                            End Select

                            TN.Tag = General.ReplaceArray(TN.Tag.ToString, 2, SystemType)

                    End Select

            End Select

            ' The site default is captured once per top-level node, after any relabelling, so each
            ' site below can start from it again.
            Dim SiteTypeDefault As String = SystemTypeII

            For Each TNII As TreeNode In TN.Nodes

                FoundValue = TNII.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)

                Select Case FoundValue(0)

                    Case "SIF"

                        ' Restoring the default per site stops a Splinter or band label from one
                        ' site from reaching the next. For example, site A is scanned as UHF, and
                        ' site B with band code 3 returns to 800 MHz Standard.
                        SystemTypeII = SiteTypeDefault

                        ' AndAlso means field 7 is read only for Type 1 and Type 2 systems, so
                        ' EDACS and LTR site tags may be shorter. A Type 1 site without the flag
                        ' keeps 800 MHz Standard, because only Type 2 reaches the band scan.
                        If (SystemType = "MOT Type 1" OrElse SystemType = "MOT Type 2") AndAlso FoundValue(7) = "1" Then
                            SystemTypeII = "800 MHz Splinter"

                        ElseIf SystemType = "MOT Type 2" Then

                            Dim Freq As String = String.Empty
                            Dim FreqII As String

                            For Each dNode As TreeNode In TNII.Nodes

                                FreqII = dNode.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)(2)
                                If Common_PS_RF.IsNumericStr(FreqII) Then Freq &= FreqII & ","

                            Next

                            If Freq.EndsWith(",") Then Freq = Freq.Remove(Freq.Length - 1, 1)

                            ' Band codes 1, 2 and 5 replace the default with VHF, UHF or 900 MHz;
                            ' 3 and 4 leave 800 MHz Standard.
                            Select Case AnalyseFreqs(Freq)

                                Case "1"
                                    SystemTypeII = "VHF"

                                Case "2"
                                    SystemTypeII = "UHF"

                                Case "3", "4"

                                Case "5"
                                    SystemTypeII = "900 MHz"

                            End Select

                        End If

                        ' SystemTypeII comes from SiteTypeDefault here, so it is empty only when
                        ' no trunked system has been labelled yet.
                        If SystemTypeII <> String.Empty Then

                            TNII.Tag = General.ReplaceArray(TNII.Tag.ToString, 2, SystemTypeII)

                        End If

                End Select

            Next

        Next

    End Sub

    ''' <summary>
    ''' Mirrors the BCT15 routine but uses "MOT Type 2/P25" as the Type 2 family name. Code 8 keeps
    ''' that family and sets the site default to "P25", while unknown codes default to 800 MHz
    ''' Standard.
    ''' </summary>
    Private Sub GetSystemType_BCD996T(InNodes As TreeNodeCollection)

        Dim FoundValue As String() = Nothing
        Dim SystemType As String = String.Empty
        Dim SystemTypeII As String = String.Empty

        For Each TN As TreeNode In InNodes

            FoundValue = TN.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)

            Select Case FoundValue(0)

                Case "SIN"

                    Select Case FoundValue(2)

                        Case "CNV"

                        Case Else

                            SystemType = String.Empty
                            SystemTypeII = String.Empty

                            Select Case FoundValue(4)

                                Case "1"

                                    If FoundValue(5) = "1" Then

                                        SystemType = "MOT Type 1"
                                        SystemTypeII = "800 MHz Standard"

                                    Else

                                        SystemType = "MOT Type 2/P25"
                                        SystemTypeII = "800 MHz Standard"

                                    End If

                                Case "2"

                                    Select Case FoundValue(5)

                                        Case "10", "11"
                                            SystemType = "EDACS Wide/Narrow"
                                            SystemTypeII = "EDACS Narrow"

                                        Case "22"
                                            SystemType = "EDACS SCAT"
                                            SystemTypeII = "EDACS SCAT"

                                        Case Else
                                            SystemType = "EDACS Wide/Narrow"
                                            SystemTypeII = "EDACS Wide"

                                    End Select

                                Case "3"
                                    SystemType = "LTR"
                                    SystemTypeII = "LTR"

                                ' Because this family name matches the Type 2 test below, code 8
                                ' sites still get the splinter test and band scan. Only band codes
                                ' 3 and 4 keep "P25"; for example, a code 8 site with field 7 "0"
                                ' and band code 2 becomes UHF.
                                Case "8"
                                    SystemType = "MOT Type 2/P25"
                                    SystemTypeII = "P25"

                                Case Else

                                    ' Unlike code 8, an unsupported code starts its sites at 800
                                    ' MHz Standard, so band codes 3 and 4 leave that name instead
                                    ' of P25.
                                    Common_PS_RF.Message(Me, "System Type Not Supported By Scanner" & vbCrLf & vbCrLf & "Name:  " & FoundValue(3) & vbCrLf & "System Type:  " & GetTypeFlavor(FoundValue(4), FoundValue(5)) & vbCrLf & "sid:   " & FoundValue(1) & vbCrLf & vbCrLf & "Will Import As A Motorola System", False)
                                    SystemType = "MOT Type 2/P25"
                                    SystemTypeII = "800 MHz Standard"

                            End Select

                            TN.Tag = General.ReplaceArray(TN.Tag.ToString, 2, SystemType)

                    End Select

            End Select

            ' Taken after the system tag is rewritten, this holds either 800 MHz Standard, P25 or
            ' an EDACS or LTR site name for the sites below.
            Dim SiteTypeDefault As String = SystemTypeII

            For Each TNII As TreeNode In TN.Nodes

                FoundValue = TNII.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)

                Select Case FoundValue(0)

                    Case "SIF"

                        SystemTypeII = SiteTypeDefault

                        ' A splinter flag wins over the P25 default, so a code 8 site with field 7
                        ' "1" becomes 800 MHz Splinter.
                        If (SystemType = "MOT Type 1" OrElse SystemType = "MOT Type 2/P25") AndAlso FoundValue(7) = "1" Then
                            SystemTypeII = "800 MHz Splinter"

                        ElseIf SystemType = "MOT Type 2/P25" Then

                            Dim Freq As String = String.Empty
                            Dim FreqII As String

                            For Each dNode As TreeNode In TNII.Nodes

                                FreqII = dNode.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)(2)
                                If Common_PS_RF.IsNumericStr(FreqII) Then Freq &= FreqII & ","

                            Next

                            If Freq.EndsWith(",") Then Freq = Freq.Remove(Freq.Length - 1, 1)

                            ' Freq is built from field 2 of each numeric frequency node, as in the
                            ' other routines, before the band code is read.
                            Select Case AnalyseFreqs(Freq)

                                Case "1"
                                    SystemTypeII = "VHF"

                                Case "2"
                                    SystemTypeII = "UHF"

                                Case "3", "4"

                                Case "5"
                                    SystemTypeII = "900 MHz"

                            End Select

                        End If

                        ' Every SIF site under a labelled system is rewritten, including EDACS and
                        ' LTR sites, which receive their site default.
                        If SystemTypeII <> String.Empty Then

                            TNII.Tag = General.ReplaceArray(TNII.Tag.ToString, 2, SystemTypeII)

                        End If

                End Select

            Next

        Next

    End Sub

End Class
