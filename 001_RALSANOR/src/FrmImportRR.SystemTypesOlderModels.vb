' Rewrites the tags of an imported system tree so that each trunked system and its sites carry the
' type and band labels one scanner model expects, with one routine for each model family. Each
' routine walks the top-level nodes and splits each tag on commas and line breaks into fields. For
' a SIN entry, it turns the numeric type in field 4 and the flavor in field 5 into a label written
' back to field 2. It then walks that node's SIF children, starting each from the system's band,
' and may mark the site as a splinter or ask AnalyseFreqs to classify it from the numeric values
' of its grandchildren. The result goes into the child's field 2. Option Compare Text makes every
' string test here case-insensitive, so "sin" or "cnv" match as well.
Option Compare Text
Option Strict Off
Option Explicit On

Partial Public Class FrmImportRR
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Labels for the BC296D/BC796D family. EDACS and LTR systems get only a system label and an
    ''' empty band here, so the write at the end of the site loop leaves their SIF children
    ''' untouched. Only systems labelled "MOTOROLA TYPE 2 / P25 800" have their sites refined by
    ''' frequency.
    ''' </summary>
    Private Sub GetSystemType_BC296D_BC796D(ByVal InNodes As System.Windows.Forms.TreeNodeCollection) 'Analyse Motorola System

        Dim TempArray() As String
        ' Both labels are declared outside the node loop and are cleared only when a trunked SIN
        ' node is reached. A non-SIN or CNV node is therefore processed with whatever values the
        ' last trunked node left.
        Dim TempSysType As String = String.Empty
        Dim TempMotoFreqBand As String = String.Empty

        For Each TempNode As TreeNode In InNodes
            ' StringSplitOptions.None keeps empty fields, so field positions stay fixed even when
            ' a value is blank. A tag with fewer fields than an index used below throws
            ' IndexOutOfRangeException, and a node whose Tag is Nothing throws on ToString.
            TempArray = TempNode.Tag.ToString.Split(New String() {",", vbNewLine}, StringSplitOptions.None)
            Select Case TempArray(0)
                Case "SIN"
                    ' Field 2 marks conventional entries, and a CNV entry keeps its tag exactly as
                    ' it was.
                    Select Case TempArray(2)
                        Case "CNV" 'Do Nothing
                        Case Else
                            ' These are cleared for each trunked system because some cases below
                            ' set only one of the two labels, and a leftover value from the
                            ' previous system would otherwise survive.
                            TempSysType = String.Empty
                            TempMotoFreqBand = String.Empty

                            ' Example: a tag "SIN,s,x,n,2,22" splits into six fields. Field 4 is
                            ' "2" and field 5 is "22", so the EDACS branch picks "EDACS SCAT" and
                            ' the band stays empty.
                            Select Case TempArray(4) 'System Type
                                Case "1"
                                    ' Within type 1 the flavor field decides the label: only
                                    ' flavor "1" gives the type 1 label, and any other flavor is
                                    ' imported under the type 2 / P25 800 label.
                                    If TempArray(5) = "1" Then
                                        TempSysType = "MOTOROLA TYPE 1"
                                        TempMotoFreqBand = "MOTOROLA TYPE 1"
                                    Else
                                        TempSysType = "MOTOROLA TYPE 2 / P25 800"
                                        TempMotoFreqBand = "MOTOROLA TYPE 2 / P25 800"
                                    End If
                                Case "2"
                                    Select Case TempArray(5)
                                        ' Flavors 10 and 11 share the narrow label, 22 is SCAT,
                                        ' and every other flavor, including blank, falls to wide.
                                        Case "10", "11" 'EDACS Narrow
                                            TempSysType = "EDACS NARROW"
                                        Case "22" 'EDACS scat
                                            TempSysType = "EDACS SCAT"
                                        Case Else 'EDACS wide
                                            TempSysType = "EDACS WIDE"
                                    End Select
                                Case "3" 'LTR
                                    TempSysType = "LT"
                                Case "8" 'P25
                                    TempSysType = "MOTOROLA TYPE 2 / P25 800"
                                    TempMotoFreqBand = "MOTOROLA TYPE 2 / P25 800"
                                Case Else
                                    ' Unknown types are reported through General.Message, showing
                                    ' the name from field 3, the text from GetTypeFlavor and the
                                    ' value of field 1. The system is then imported with the
                                    ' Motorola type 2 labels, so every trunked node still ends up
                                    ' with a label.
                                    General.Message(Me, "System Type Not Supported By Scanner" & vbCrLf & vbCrLf & "Name:  " & TempArray(3) & vbNewLine & "System Type:  " & GetTypeFlavor(TempArray(4), TempArray(5)) & vbNewLine & "sid:   " & TempArray(1) & vbCrLf & vbCrLf & "Will Import As A Motorola System")
                                    TempSysType = "MOTOROLA TYPE 2 / P25 800"
                                    TempMotoFreqBand = "MOTOROLA TYPE 2 / P25 800"
                            End Select
                            ' ReplaceArray receives index 2, the same field tested for CNV above,
                            ' and its result replaces the whole tag string of the system node.
                            TempNode.Tag = General.ReplaceArray(TempNode.Tag.ToString, 2, TempSysType) 'Set General Description to full system type
                    End Select
            End Select

            ' The system-level band is kept aside so that each site below starts from it, not from
            ' the band a previous site was refined to.
            Dim TempSysFreqBand As String = TempMotoFreqBand
            For Each TempChild As TreeNode In TempNode.Nodes
                TempArray = TempChild.Tag.ToString.Split(New String() {",", vbNewLine}, StringSplitOptions.None)
                Select Case TempArray(0)
                    Case "SIF"
                        ' Reset for each site. Without it, a VHF result for one site would carry
                        ' into the next site whose analysis returns a code with no branch.
                        TempMotoFreqBand = TempSysFreqBand
                        ' Only this exact label is refined. Type 1, EDACS and LTR systems keep
                        ' whatever band the system step produced.
                        If TempSysType = "MOTOROLA TYPE 2 / P25 800" Then
                            Dim TempID As String = String.Empty
                            Dim TempArray2() As String
                            For Each TGNode As TreeNode In TempChild.Nodes 'Get All Tgroups ID's
                                TempArray2 = TGNode.Tag.ToString.Split(New String() {",", vbNewLine}, StringSplitOptions.None)
                                ' Grandchild field 2 values that pass IsNumericStr are joined with
                                ' commas. For example, "100", "abc" and "200" build "100,200,",
                                ' and the trailing comma is trimmed to "100,200" on the next step.
                                If General.IsNumericStr(TempArray2(2)) = True Then 'Probably a valid group defination
                                    TempID &= TempArray2(2) & ","
                                End If
                            Next
                            If TempID.EndsWith(",") = True Then TempID = TempID.Remove(TempID.Length - 1, 1)
                            ' AnalyseFreqs classifies the collected list. Codes 3 and 4, and any
                            ' result not listed, leave the system-level band in place. When no
                            ' grandchild passes the numeric test, AnalyseFreqs receives an empty
                            ' string.
                            Select Case AnalyseFreqs(TempID)
                                Case "1" 'VHF
                                    TempMotoFreqBand = "MOTOROLA TYPE 2 / P25 VHF"
                                Case "2" 'UHF
                                    TempMotoFreqBand = "MOTOROLA TYPE 2 / P25 UHF"
                                Case "3"
                                Case "4"
                                Case "5" '900
                                    TempMotoFreqBand = "MOTOROLA TYPE 2 / P25 900"
                            End Select
                        End If

                        ' An empty band means there is no label for this site, so its tag keeps
                        ' its existing field 2.
                        If TempMotoFreqBand <> String.Empty Then 'Set General Description to full system type
                            TempChild.Tag = General.ReplaceArray(TempChild.Tag.ToString, 2, TempMotoFreqBand)
                        End If
                End Select
            Next

        Next

    End Sub

    ''' <summary>
    ''' Labels for the BCD330T. There is no branch for type 8, so it takes the unsupported path with
    ''' a message and is imported as a standard 800 MHz Motorola system. Type 1 is not split by
    ''' flavor. EDACS and LTR get matching system and band labels, so their sites are rewritten with
    ''' the same text.
    ''' </summary>
    Private Sub GetSystemType_BCD330T(ByVal InNodes As System.Windows.Forms.TreeNodeCollection) 'Analyse Motorola System

        Dim TempArray() As String
        Dim TempSysType As String = String.Empty
        Dim TempMotoFreqBand As String = String.Empty

        For Each TempNode As TreeNode In InNodes
            ' The same field layout as the other routines: field 0 is the record kind, field 2 the
            ' value compared with CNV and later replaced, field 4 the type and field 5 the flavor.
            TempArray = TempNode.Tag.ToString.Split(New String() {",", vbNewLine}, StringSplitOptions.None)
            Select Case TempArray(0)
                Case "SIN"
                    Select Case TempArray(2)
                        Case "CNV" 'Do Nothing
                        Case Else
                            ' Cleared here, once for each trunked system; for other top-level
                            ' nodes both keep the previous trunked node's values.
                            TempSysType = String.Empty
                            TempMotoFreqBand = String.Empty

                            Select Case TempArray(4) 'System Type
                                Case "1" 'Motorola Type 2 800 MHz
                                    TempSysType = "MOT 800 MHz Standard"
                                    TempMotoFreqBand = "MOT 800 MHz Standard"
                                Case "2"
                                    ' EDACS flavors 10 and 11 map to narrow and 22 maps to SCAT;
                                    ' any other flavor is treated as wide. System and band get the
                                    ' same text.
                                    Select Case TempArray(5)
                                        Case "10", "11" 'EDACS Narrow
                                            TempSysType = "EDACS Narrow"
                                            TempMotoFreqBand = "EDACS Narrow"
                                        Case "22" 'EDACS scat
                                            TempSysType = "EDACS SCAT"
                                            TempMotoFreqBand = "EDACS SCAT"
                                        Case Else 'EDACS wide
                                            TempSysType = "EDACS Wide"
                                            TempMotoFreqBand = "EDACS Wide"
                                    End Select
                                Case "3" 'LTR
                                    TempSysType = "LTR"
                                    TempMotoFreqBand = "LTR"
                                Case Else
                                    ' The same fallback as the other models, here to the standard
                                    ' 800 MHz label, which the site loop below may still turn into
                                    ' a splinter or a refined band.
                                    General.Message(Me, "System Type Not Supported By Scanner" & vbCrLf & vbCrLf & "Name:  " & TempArray(3) & vbNewLine & "System Type:  " & GetTypeFlavor(TempArray(4), TempArray(5)) & vbNewLine & "sid:   " & TempArray(1) & vbCrLf & vbCrLf & "Will Import As A Motorola System")
                                    TempSysType = "MOT 800 MHz Standard"
                                    TempMotoFreqBand = "MOT 800 MHz Standard"
                            End Select
                            ' The system label is written before the site loop, so the children
                            ' are labelled after their parent has been rewritten.
                            TempNode.Tag = General.ReplaceArray(TempNode.Tag.ToString, 2, TempSysType) 'Set General Description to full system type
                    End Select
            End Select

            ' Captured once for each top-level node and restored at every SIF child below.
            Dim TempSysFreqBand As String = TempMotoFreqBand
            For Each TempChild As TreeNode In TempNode.Nodes
                TempArray = TempChild.Tag.ToString.Split(New String() {",", vbNewLine}, StringSplitOptions.None)
                Select Case TempArray(0)
                    Case "SIF"
                        TempMotoFreqBand = TempSysFreqBand
                        ' Only the standard 800 MHz label is refined, and field 7 is read only
                        ' inside this test. Sites of EDACS and LTR systems never need that field
                        ' and keep the system band.
                        If TempSysType = "MOT 800 MHz Standard" Then
                            ' Field 7 of the site tag equal to "1" marks a splinter site, which
                            ' takes the splinter label and skips the frequency analysis entirely.
                            If TempArray(7) = "1" Then  'Does It Duplicate In Site Quick
                                TempMotoFreqBand = "MOT 800 MHz Splinter"
                            Else
                                Dim TempID As String = String.Empty
                                Dim TempArray2() As String
                                For Each TGNode As TreeNode In TempChild.Nodes 'Get All Tgroups ID's
                                    TempArray2 = TGNode.Tag.ToString.Split(New String() {",", vbNewLine}, StringSplitOptions.None)
                                    If General.IsNumericStr(TempArray2(2)) = True Then 'Probably a valid group defination
                                        ' Values are appended with a trailing comma each time, so
                                        ' the list always ends in a comma when it is non-empty.
                                        ' The next line trims it.
                                        TempID &= TempArray2(2) & ","
                                    End If
                                Next
                                If TempID.EndsWith(",") = True Then TempID = TempID.Remove(TempID.Length - 1, 1)
                                ' The result codes map as in the BC296D routine, with this model's
                                ' label wording. Codes 3 and 4 keep "MOT 800 MHz Standard".
                                Select Case AnalyseFreqs(TempID)
                                    Case "1" 'VHF
                                        TempMotoFreqBand = "MOT Type 2 VHF"
                                    Case "2" 'UHF
                                        TempMotoFreqBand = "MOT Type 2 UHF"
                                    Case "3"
                                    Case "4"
                                    Case "5" '900
                                        TempMotoFreqBand = "MOT Type 2 900 MHz"
                                End Select
                            End If
                        End If
                        ' Every SIF child of a trunked system gets a non-empty band here, because
                        ' the system step sets a band for every type it handles.
                        If TempMotoFreqBand <> String.Empty Then 'Set General Description to full system type
                            TempChild.Tag = General.ReplaceArray(TempChild.Tag.ToString, 2, TempMotoFreqBand)
                        End If
                End Select
            Next

        Next

    End Sub

    ''' <summary>
    ''' Labels for the BCD396T. This follows the BCD330T routine but adds a P25 branch. The site
    ''' loop refines only systems labelled "MOT 800 MHz Standard", so P25 sites keep the plain "MOT
    ''' P25" band and never reach the splinter test or AnalyseFreqs.
    ''' </summary>
    Private Sub GetSystemType_BCD396T(ByVal InNodes As System.Windows.Forms.TreeNodeCollection) 'Analyse Motorola System

        Dim TempArray() As String
        Dim TempSysType As String = String.Empty
        Dim TempMotoFreqBand As String = String.Empty

        For Each TempNode As TreeNode In InNodes
            ' Each tag is split afresh into TempArray, which the site loop below then reuses for
            ' the child tags.
            TempArray = TempNode.Tag.ToString.Split(New String() {",", vbNewLine}, StringSplitOptions.None)
            Select Case TempArray(0)
                Case "SIN"
                    Select Case TempArray(2)
                        Case "CNV" 'Do Nothing
                        Case Else
                            TempSysType = String.Empty
                            TempMotoFreqBand = String.Empty

                            Select Case TempArray(4) 'System Type
                                Case "1" 'Motorola Type 2 800 MHz
                                    TempSysType = "MOT 800 MHz Standard"
                                    TempMotoFreqBand = "MOT 800 MHz Standard"
                                Case "2"
                                    Select Case TempArray(5)
                                        Case "10", "11" 'EDACS Narrow
                                            TempSysType = "EDACS Narrow"
                                            TempMotoFreqBand = "EDACS Narrow"
                                        Case "22" 'EDACS scat
                                            TempSysType = "EDACS SCAT"
                                            TempMotoFreqBand = "EDACS SCAT"
                                        Case Else 'EDACS wide
                                            TempSysType = "EDACS Wide"
                                            TempMotoFreqBand = "EDACS Wide"
                                    End Select
                                Case "3" 'LTR
                                    TempSysType = "LTR"
                                    TempMotoFreqBand = "LTR"
                                Case "8" 'P25
                                    ' The same text goes to system and band, so each P25 site's
                                    ' field 2 becomes "MOT P25".
                                    TempSysType = "MOT P25"
                                    TempMotoFreqBand = "MOT P25"
                                Case Else
                                    ' Still reached for any type other than 1, 2, 3 and 8,
                                    ' including a blank field 4.
                                    General.Message(Me, "System Type Not Supported By Scanner" & vbCrLf & vbCrLf & "Name:  " & TempArray(3) & vbNewLine & "System Type:  " & GetTypeFlavor(TempArray(4), TempArray(5)) & vbNewLine & "sid:   " & TempArray(1) & vbCrLf & vbCrLf & "Will Import As A Motorola System")
                                    TempSysType = "MOT 800 MHz Standard"
                                    TempMotoFreqBand = "MOT 800 MHz Standard"
                            End Select
                            TempNode.Tag = General.ReplaceArray(TempNode.Tag.ToString, 2, TempSysType) 'Set General Description to full system type
                    End Select
            End Select

            Dim TempSysFreqBand As String = TempMotoFreqBand
            For Each TempChild As TreeNode In TempNode.Nodes
                TempArray = TempChild.Tag.ToString.Split(New String() {",", vbNewLine}, StringSplitOptions.None)
                Select Case TempArray(0)
                    Case "SIF"
                        TempMotoFreqBand = TempSysFreqBand
                        If TempSysType = "MOT 800 MHz Standard" Then
                            ' A splinter site skips the frequency analysis, so its talkgroup
                            ' values are never inspected.
                            If TempArray(7) = "1" Then  'Does It Duplicate In Site Quick
                                TempMotoFreqBand = "MOT 800 MHz Splinter"
                            Else
                                Dim TempID As String = String.Empty
                                Dim TempArray2() As String
                                For Each TGNode As TreeNode In TempChild.Nodes 'Get All Tgroups ID's
                                    TempArray2 = TGNode.Tag.ToString.Split(New String() {",", vbNewLine}, StringSplitOptions.None)
                                    ' Grandchildren whose field 2 fails the numeric test are left
                                    ' out of the list without stopping the loop.
                                    If General.IsNumericStr(TempArray2(2)) = True Then 'Probably a valid group defination
                                        TempID &= TempArray2(2) & ","
                                    End If
                                Next
                                If TempID.EndsWith(",") = True Then TempID = TempID.Remove(TempID.Length - 1, 1)
                                ' If AnalyseFreqs returns a code with no label here, the site
                                ' keeps "MOT 800 MHz Standard" from the system step.
                                Select Case AnalyseFreqs(TempID)
                                    Case "1" 'VHF
                                        TempMotoFreqBand = "MOT Type 2 VHF"
                                    Case "2" 'UHF
                                        TempMotoFreqBand = "MOT Type 2 UHF"
                                    Case "3"
                                    Case "4"
                                    Case "5" '900
                                        TempMotoFreqBand = "MOT Type 2 900 MHz"
                                End Select
                            End If
                        End If
                        If TempMotoFreqBand <> String.Empty Then 'Set General Description to full system type
                            TempChild.Tag = General.ReplaceArray(TempChild.Tag.ToString, 2, TempMotoFreqBand)
                        End If
                End Select
            Next

        Next

    End Sub

    ''' <summary>
    ''' Labels for the BCT15. This model stores the system type and the band as separate labels: the
    ''' system node gets a type such as "MOT Type 2", while its sites get bands such as "800 MHz
    ''' Standard". Type 1 and type 2 both honour the splinter flag, but only type 2 is refined by
    ''' frequency. P25 is folded into type 2 with the 800 MHz band.
    ''' </summary>
    Private Sub GetSystemType_BCT15(ByVal InNodes As System.Windows.Forms.TreeNodeCollection) 'Analyse Motorola System

        Dim TempArray() As String
        Dim TempSysType As String = String.Empty
        Dim TempMotoFreqBand As String = String.Empty

        For Each TempNode As TreeNode In InNodes
            TempArray = TempNode.Tag.ToString.Split(New String() {",", vbNewLine}, StringSplitOptions.None)
            Select Case TempArray(0)
                Case "SIN"
                    Select Case TempArray(2)
                        Case "CNV" 'Do Nothing
                        Case Else
                            TempSysType = String.Empty
                            TempMotoFreqBand = String.Empty

                            Select Case TempArray(4) 'System Type
                                Case "1" 'Motorola Type 2 800 MHz
                                    ' Flavor "1" selects type 1 and any other flavor selects type
                                    ' 2. Both start with the same 800 MHz band, so they differ at
                                    ' the site level only through the refinement below.
                                    If TempArray(5) = "1" Then
                                        TempSysType = "MOT Type 1"
                                        TempMotoFreqBand = "800 MHz Standard"
                                    Else
                                        TempSysType = "MOT Type 2"
                                        TempMotoFreqBand = "800 MHz Standard"
                                    End If
                                Case "2"
                                    Select Case TempArray(5)
                                        Case "10", "11" 'EDACS Narrow
                                            ' Narrow and wide EDACS share one system label and
                                            ' differ only in the site band. SCAT keeps its own
                                            ' label for both.
                                            TempSysType = "EDACS Wide/Narrow"
                                            TempMotoFreqBand = "EDACS Narrow"
                                        Case "22" 'EDACS scat
                                            TempSysType = "EDACS SCAT"
                                            TempMotoFreqBand = "EDACS SCAT"
                                        Case Else 'EDACS wide
                                            TempSysType = "EDACS Wide/Narrow"
                                            TempMotoFreqBand = "EDACS Wide"
                                    End Select
                                Case "3" 'LTR
                                    TempSysType = "LTR"
                                    TempMotoFreqBand = "LTR"
                                Case "8" 'P25
                                    TempSysType = "MOT Type 2"
                                    TempMotoFreqBand = "800 MHz Standard"
                                Case Else
                                    ' The fallback matches the type 2 branch, so unsupported
                                    ' systems are then refined by frequency like any type 2
                                    ' system.
                                    General.Message(Me, "System Type Not Supported By Scanner" & vbCrLf & vbCrLf & "Name:  " & TempArray(3) & vbNewLine & "System Type:  " & GetTypeFlavor(TempArray(4), TempArray(5)) & vbNewLine & "sid:   " & TempArray(1) & vbCrLf & vbCrLf & "Will Import As A Motorola System")
                                    TempSysType = "MOT Type 2"
                                    TempMotoFreqBand = "800 MHz Standard"
                            End Select
                            TempNode.Tag = General.ReplaceArray(TempNode.Tag.ToString, 2, TempSysType) 'Set General Description to full system type
                    End Select
            End Select

            Dim TempSysFreqBand As String = TempMotoFreqBand
            For Each TempChild As TreeNode In TempNode.Nodes
                TempArray = TempChild.Tag.ToString.Split(New String() {",", vbNewLine}, StringSplitOptions.None)
                Select Case TempArray(0)
                    Case "SIF"
                        TempMotoFreqBand = TempSysFreqBand
                        ' AndAlso reads field 7 only for Motorola systems, so shorter tags on
                        ' other system types do not throw. Example: a type 1 site with field 7 "1"
                        ' becomes "800 MHz Splinter". The same site with field 7 "0" skips the
                        ' analysis below and keeps "800 MHz Standard".
                        If (TempSysType = "MOT Type 1" OrElse TempSysType = "MOT Type 2") AndAlso TempArray(7) = "1" Then  'Does It Duplicate In Site Quick
                            TempMotoFreqBand = "800 MHz Splinter"
                        Else
                            ' Type 1 systems reach this branch only when they are not splinters,
                            ' and they keep the system band unchanged.
                            If TempSysType = "MOT Type 2" Then
                                Dim TempID As String = String.Empty
                                Dim TempArray2() As String
                                For Each TGNode As TreeNode In TempChild.Nodes 'Get All Tgroups ID's
                                    TempArray2 = TGNode.Tag.ToString.Split(New String() {",", vbNewLine}, StringSplitOptions.None)
                                    If General.IsNumericStr(TempArray2(2)) = True Then 'Probably a valid group defination
                                        TempID &= TempArray2(2) & ","
                                    End If
                                Next
                                If TempID.EndsWith(",") = True Then TempID = TempID.Remove(TempID.Length - 1, 1)
                                ' Codes 1, 2 and 5 replace the band with plain VHF, UHF or 900 MHz
                                ' text. Every other code leaves "800 MHz Standard".
                                Select Case AnalyseFreqs(TempID)
                                    Case "1" 'VHF
                                        TempMotoFreqBand = "VHF"
                                    Case "2" 'UHF
                                        TempMotoFreqBand = "UHF"
                                    Case "3"
                                    Case "4"
                                    Case "5" '900
                                        TempMotoFreqBand = "900 MHz"
                                End Select
                            End If
                        End If

                        If TempMotoFreqBand <> String.Empty Then 'Set General Description to full system type
                            TempChild.Tag = General.ReplaceArray(TempChild.Tag.ToString, 2, TempMotoFreqBand)
                        End If
                End Select
            Next

        Next

    End Sub

    ''' <summary>
    ''' Labels for the BCD996T. This follows the BCT15 routine with the system label "MOT Type
    ''' 2/P25". P25 systems share that system label but start from the band "P25". Because the site
    ''' refinement tests the system label, a P25 site can still become a splinter when field 7 is
    ''' "1", or be relabelled VHF, UHF or 900 MHz.
    ''' </summary>
    Private Sub GetSystemType_BCD996T(ByVal InNodes As System.Windows.Forms.TreeNodeCollection) 'Analyse Motorola System

        Dim TempArray() As String
        Dim TempSysType As String = String.Empty
        Dim TempMotoFreqBand As String = String.Empty

        For Each TempNode As TreeNode In InNodes
            TempArray = TempNode.Tag.ToString.Split(New String() {",", vbNewLine}, StringSplitOptions.None)
            Select Case TempArray(0)
                Case "SIN"
                    Select Case TempArray(2)
                        Case "CNV" 'Do Nothing
                        Case Else
                            TempSysType = String.Empty
                            TempMotoFreqBand = String.Empty

                            Select Case TempArray(4) 'System Type
                                Case "1" 'Motorola Type 2 800 MHz
                                    ' As with the BCT15, flavor "1" alone picks type 1, and every
                                    ' other flavor becomes type 2/P25.
                                    If TempArray(5) = "1" Then
                                        TempSysType = "MOT Type 1"
                                        TempMotoFreqBand = "800 MHz Standard"
                                    Else
                                        TempSysType = "MOT Type 2/P25"
                                        TempMotoFreqBand = "800 MHz Standard"
                                    End If
                                Case "2"
                                    Select Case TempArray(5)
                                        Case "10", "11" 'EDACS Narrow
                                            TempSysType = "EDACS Wide/Narrow"
                                            TempMotoFreqBand = "EDACS Narrow"
                                        Case "22" 'EDACS scat
                                            TempSysType = "EDACS SCAT"
                                            TempMotoFreqBand = "EDACS SCAT"
                                        Case Else 'EDACS wide
                                            TempSysType = "EDACS Wide/Narrow"
                                            TempMotoFreqBand = "EDACS Wide"
                                    End Select
                                Case "3" 'LTR
                                    TempSysType = "LTR"
                                    TempMotoFreqBand = "LTR"
                                Case "8" 'P25
                                    TempSysType = "MOT Type 2/P25"
                                    ' The system label is the same as for type 2, so type 8 is
                                    ' told apart only by this starting band. It survives on a site
                                    ' only when the site is not a splinter and the analysis
                                    ' returns a code with no branch.
                                    TempMotoFreqBand = "P25"
                                Case Else
                                    General.Message(Me, "System Type Not Supported By Scanner" & vbCrLf & vbCrLf & "Name:  " & TempArray(3) & vbNewLine & "System Type:  " & GetTypeFlavor(TempArray(4), TempArray(5)) & vbNewLine & "sid:   " & TempArray(1) & vbCrLf & vbCrLf & "Will Import As A Motorola System")
                                    TempSysType = "MOT Type 2/P25"
                                    ' The fallback uses the 800 MHz band rather than "P25", so an
                                    ' unknown type behaves exactly like a type 2 system with a
                                    ' flavor other than 1.
                                    TempMotoFreqBand = "800 MHz Standard"
                            End Select
                            TempNode.Tag = General.ReplaceArray(TempNode.Tag.ToString, 2, TempSysType) 'Set General Description to full system type
                    End Select
            End Select

            Dim TempSysFreqBand As String = TempMotoFreqBand
            For Each TempChild As TreeNode In TempNode.Nodes
                TempArray = TempChild.Tag.ToString.Split(New String() {",", vbNewLine}, StringSplitOptions.None)
                Select Case TempArray(0)
                    Case "SIF"
                        TempMotoFreqBand = TempSysFreqBand
                        ' Both Motorola labels check the splinter flag in field 7, and AndAlso
                        ' keeps field 7 from being read for EDACS and LTR tags.
                        If (TempSysType = "MOT Type 1" OrElse TempSysType = "MOT Type 2/P25") AndAlso TempArray(7) = "1" Then  'Does It Duplicate In Site Quick
                            TempMotoFreqBand = "800 MHz Splinter"
                        Else
                            If TempSysType = "MOT Type 2/P25" Then
                                Dim TempID As String = String.Empty
                                Dim TempArray2() As String
                                For Each TGNode As TreeNode In TempChild.Nodes 'Get All Tgroups ID's
                                    TempArray2 = TGNode.Tag.ToString.Split(New String() {",", vbNewLine}, StringSplitOptions.None)
                                    If General.IsNumericStr(TempArray2(2)) = True Then 'Probably a valid group defination
                                        TempID &= TempArray2(2) & ","
                                    End If
                                Next
                                If TempID.EndsWith(",") = True Then TempID = TempID.Remove(TempID.Length - 1, 1)
                                ' This analysis runs for type 2 and P25 sites alike, so either can
                                ' end up with a VHF, UHF or 900 MHz band.
                                Select Case AnalyseFreqs(TempID)
                                    Case "1" 'VHF
                                        TempMotoFreqBand = "VHF"
                                    Case "2" 'UHF
                                        TempMotoFreqBand = "UHF"
                                    Case "3"
                                    Case "4"
                                    Case "5" '900
                                        TempMotoFreqBand = "900 MHz"
                                End Select
                            End If
                        End If
                        ' The band is never empty for a trunked system here, so every SIF child
                        ' under one gets its field 2 replaced.
                        If TempMotoFreqBand <> String.Empty Then 'Set General Description to full system type
                            TempChild.Tag = General.ReplaceArray(TempChild.Tag.ToString, 2, TempMotoFreqBand)
                        End If
                End Select
            Next

        Next

    End Sub

End Class
