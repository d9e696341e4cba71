' Rewrites the system-type field of scanner tree node tags into the label text each older scanner
' model expects. Each method walks the top-level nodes and maps a SIN record's numeric type and
' flavor fields to a model-specific label, then writes that label into the tag. It then labels the
' node's SIF children, and for Motorola sites it can narrow the label to a band by passing the
' children's channel frequencies to AnalyseFreqs. Within each method, two locals carry the chosen
' system and site labels from the system record down to its children. Option Compare Text makes
' every = and Select Case string test here case-insensitive, so "sin" or "cnv" match as well.
Option Compare Text

Partial Public Class FrmRRDBChanges_B_C
    Inherits BaseForm

#Region "BC780XLT"

    ''' <summary>
    ''' Labels Motorola, EDACS and LT systems with the upper-case strings used by this model group.
    ''' For Motorola type 2, each SIF child is relabelled by frequency band. InNodes is changed in
    ''' place and nothing is returned.
    ''' </summary>
    Private Sub GetSystemType_BC780XLT_BC250D_BC785D(ByVal InNodes As TreeNodeCollection)

        ' Reused for both the system tag and each child tag, so after the child loop it no longer
        ' holds the system fields.
        Dim MyCat() As String
        ' Declared outside the loop, so both labels persist from one top-level node to the next
        ' and are cleared only for non-CNV SIN records.
        Dim SI_NodeText As String
        Dim FI_NodeText As String
        SI_NodeText = String.Empty
        FI_NodeText = String.Empty

        ' Every node must hold a non-null Tag, because ToString is called on it directly.
        For Each SINode As DropDownTreeNode In InNodes
            ' Splitting on both "," and vbCrLf with StringSplitOptions.None keeps empty fields, so
            ' positions stay fixed. For example, "SIN,12,TRN,Metro,1,2" gives MyCat(1)="12" as the
            ' sid, MyCat(3)="Metro" as the name, MyCat(4)="1" as the type and MyCat(5)="2" as the
            ' flavor.
            MyCat = SINode.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)

            ' Only SIN records have their own tag rewritten; any other record kind falls straight
            ' through to the child loop.
            Select Case MyCat(0)
                Case "SIN"
                    Select Case MyCat(2)
                        ' Conventional systems get no label and do not clear SI_NodeText or
                        ' FI_NodeText, so their SIF children are compared against whatever the
                        ' previous system left.
                        Case "CNV"
                        Case Else 'SCT or TRN
                            ' Cleared here so that labels chosen for the previous system cannot
                            ' reach this one's children.
                            SI_NodeText = String.Empty
                            FI_NodeText = String.Empty

                            ' MyCat(4) and MyCat(5) are both read, so a SIN tag needs at least six
                            ' fields or indexing throws.
                            Select Case MyCat(4)
                                Case "1"
                                    ' Flavor "1" is Type 1. Any other flavor of type "1" is
                                    ' treated as Type 2 800, which is the only label the child
                                    ' loop refines by band.
                                    If MyCat(5) = "1" Then
                                        SI_NodeText = "MOTOROLA TYPE 1"
                                        FI_NodeText = "MOTOROLA TYPE 1"
                                    Else
                                        SI_NodeText = "MOTOROLA TYPE 2 800"
                                        FI_NodeText = "MOTOROLA TYPE 2 800"
                                    End If
                                Case "2"
                                    Select Case MyCat(5)
                                        ' Only the system label is set for EDACS, so FI_NodeText
                                        ' stays empty and the SIF child tags are left as they
                                        ' were.
                                        Case "10", "11"
                                            SI_NodeText = "EDACS NARROW"
                                        Case "22"
                                            SI_NodeText = "EDACS SCAT"
                                        Case Else
                                            SI_NodeText = "EDACS WIDE"
                                    End Select

                                ' As with EDACS, only the system tag is relabelled.
                                Case "3"
                                    SI_NodeText = "LT"
                                ' Type "8" gets the same label as Motorola Type 2, so its sites
                                ' also go through band analysis.
                                Case "8"
                                    SI_NodeText = "MOTOROLA TYPE 2 800"
                                    FI_NodeText = "MOTOROLA TYPE 2 800"
                                Case Else
                                    ' An unknown type is reported through Message with the name,
                                    ' the text GetTypeFlavor builds from the type and flavor, and
                                    ' the sid. The system is then labelled as Motorola Type 2 800,
                                    ' which also subjects its sites to band analysis.
                                    Message(Me, "System Type Not Supported By Scanner" & vbCrLf & vbCrLf &
                                            "Name:  " & MyCat(3) & vbCrLf &
                                            "System Type:  " & GetTypeFlavor(MyCat(4), MyCat(5)) & vbCrLf &
                                            "sid:   " & MyCat(1) & vbCrLf & vbCrLf &
                                            "Will Import As A Motorola System", False)

                                    SI_NodeText = "MOTOROLA TYPE 2 800"
                                    FI_NodeText = "MOTOROLA TYPE 2 800"

                            End Select

                            ' The label goes into position 2, the same field tested against "CNV"
                            ' above. Once rewritten, that field holds the label instead of SCT or
                            ' TRN.
                            SINode.Tag = ReplaceArray(SINode.Tag.ToString, 2, SI_NodeText)

                    End Select

            End Select

            ' This loop runs for every top-level node, including CNV and non-SIN nodes, but it
            ' only acts on SIF children.
            For Each FINode As DropDownTreeNode In SINode.Nodes
                MyCat = FINode.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)

                Select Case MyCat(0)
                    Case "SIF"

                        ' Band refinement only applies when the system label is Motorola Type 2
                        ' 800. Type 1 sites simply receive the Type 1 label already held in
                        ' FI_NodeText.
                        If SI_NodeText = "MOTOROLA TYPE 2 800" Then
                            ' Reset for each SIF child, because a previous child may have left a
                            ' VHF, UHF or 900 label in FI_NodeText.
                            FI_NodeText = SI_NodeText
                            Dim MyFreqList As String = String.Empty
                            Dim MyFreqStr As String
                            For Each ChanNode As DropDownTreeNode In FINode.Nodes
                                ' The frequency is field 2 of each channel tag, so every channel
                                ' tag needs at least three fields.
                                MyFreqStr = ChanNode.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)(2)
                                ' Non-numeric entries are dropped, so they cannot affect the band
                                ' decision.
                                If IsNumericStr(MyFreqStr) Then
                                    MyFreqList &= MyFreqStr & ","
                                End If
                            Next

                            ' Drops the separator after the last frequency. For example,
                            ' "851.0125,852.5," becomes "851.0125,852.5". A list with no numeric
                            ' entries stays empty and is still passed on.
                            If MyFreqList.EndsWith(",") Then
                                MyFreqList = MyFreqList.Remove(MyFreqList.Length - 1, 1)
                            End If

                            ' Result "1" gives VHF, "2" gives UHF and "5" gives 900. Any other
                            ' result, including "3" and "4", keeps the 800 label set above.
                            Select Case AnalyseFreqs(MyFreqList)
                                Case "1"
                                    FI_NodeText = "MOTOROLA TYPE 2 VHF"
                                Case "2"
                                    FI_NodeText = "MOTOROLA TYPE 2 UHF"
                                Case "3", "4"
                                Case "5"
                                    FI_NodeText = "MOTOROLA TYPE 2 900"
                            End Select

                        End If

                        ' An empty label, as for EDACS and LT here, leaves the SIF tag untouched.
                        If FI_NodeText <> String.Empty Then
                            FINode.Tag = ReplaceArray(FINode.Tag.ToString, 2, FI_NodeText)
                        End If

                End Select
            Next
        Next

    End Sub

#End Region

#Region "BC296D BC796D"

    ''' <summary>
    ''' Follows the same steps as the BC780XLT group, but every Motorola Type 2 label carries "/
    ''' P25". Both the system check and the child check compare against that exact text.
    ''' </summary>
    Private Sub GetSystemType_BC296D_BC796D(ByVal InNodes As TreeNodeCollection)

        Dim MyCat() As String
        Dim SI_NodeText As String
        Dim FI_NodeText As String
        SI_NodeText = String.Empty
        FI_NodeText = String.Empty

        For Each SINode As DropDownTreeNode In InNodes
            MyCat = SINode.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)

            Select Case MyCat(0)
                Case "SIN"
                    Select Case MyCat(2)
                        Case "CNV"
                        Case Else 'SCT or TRN
                            SI_NodeText = String.Empty
                            FI_NodeText = String.Empty

                            Select Case MyCat(4)
                                Case "1"
                                    If MyCat(5) = "1" Then
                                        SI_NodeText = "MOTOROLA TYPE 1"
                                        FI_NodeText = "MOTOROLA TYPE 1"
                                    Else
                                        ' This string must match the test in the child loop
                                        ' exactly, or band refinement is skipped.
                                        SI_NodeText = "MOTOROLA TYPE 2 / P25 800"
                                        FI_NodeText = "MOTOROLA TYPE 2 / P25 800"
                                    End If
                                Case "2"
                                    Select Case MyCat(5)
                                        Case "10", "11"
                                            SI_NodeText = "EDACS NARROW"
                                        Case "22"
                                            SI_NodeText = "EDACS SCAT"
                                        Case Else
                                            SI_NodeText = "EDACS WIDE"
                                    End Select

                                Case "3"
                                    SI_NodeText = "LT"
                                Case "8"
                                    ' Type "8" shares the combined Type 2 / P25 label, so its
                                    ' sites are band-analysed as well.
                                    SI_NodeText = "MOTOROLA TYPE 2 / P25 800"
                                    FI_NodeText = "MOTOROLA TYPE 2 / P25 800"
                                Case Else
                                    ' Unsupported types are reported, then imported under the
                                    ' combined Motorola label so that the child loop still refines
                                    ' their sites.
                                    Message(Me, "System Type Not Supported By Scanner" & vbCrLf & vbCrLf &
                                            "Name:  " & MyCat(3) & vbCrLf &
                                            "System Type:  " & GetTypeFlavor(MyCat(4), MyCat(5)) & vbCrLf &
                                            "sid:   " & MyCat(1) & vbCrLf & vbCrLf &
                                            "Will Import As A Motorola System", False)

                                    SI_NodeText = "MOTOROLA TYPE 2 / P25 800"
                                    FI_NodeText = "MOTOROLA TYPE 2 / P25 800"

                            End Select

                            SINode.Tag = ReplaceArray(SINode.Tag.ToString, 2, SI_NodeText)

                    End Select

            End Select

            For Each FINode As DropDownTreeNode In SINode.Nodes
                MyCat = FINode.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)

                Select Case MyCat(0)
                    Case "SIF"

                        ' Only sites of the combined Type 2 / P25 800 label are refined. EDACS and
                        ' LT leave FI_NodeText empty, so their SIF tags are not rewritten.
                        If SI_NodeText = "MOTOROLA TYPE 2 / P25 800" Then
                            FI_NodeText = SI_NodeText
                            Dim MyFreqList As String = String.Empty
                            Dim MyFreqStr As String
                            For Each ChanNode As DropDownTreeNode In FINode.Nodes
                                MyFreqStr = ChanNode.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)(2)
                                If IsNumericStr(MyFreqStr) Then
                                    MyFreqList &= MyFreqStr & ","
                                End If
                            Next

                            If MyFreqList.EndsWith(",") Then
                                MyFreqList = MyFreqList.Remove(MyFreqList.Length - 1, 1)
                            End If

                            ' Results "3" and "4", or any other result, leave the 800 label from
                            ' the previous step in place.
                            Select Case AnalyseFreqs(MyFreqList)
                                Case "1"
                                    FI_NodeText = "MOTOROLA TYPE 2 / P25 VHF"
                                Case "2"
                                    FI_NodeText = "MOTOROLA TYPE 2 / P25 UHF"
                                Case "3", "4"
                                Case "5"
                                    FI_NodeText = "MOTOROLA TYPE 2 / P25 900"
                            End Select

                        End If

                        If FI_NodeText <> String.Empty Then
                            FINode.Tag = ReplaceArray(FINode.Tag.ToString, 2, FI_NodeText)
                        End If

                End Select
            Next
        Next

    End Sub

#End Region

#Region "BCD330T"

    ''' <summary>
    ''' Uses mixed-case labels for this model. EDACS and LTR also set FI_NodeText, so their SIF
    ''' children are relabelled too. Motorola sites flagged in field 7 become Splinter, and the rest
    ''' are refined by band.
    ''' </summary>
    Private Sub GetSystemType_BCD330T(ByVal InNodes As TreeNodeCollection)

        Dim MyCat() As String
        Dim SI_NodeText As String
        Dim FI_NodeText As String
        SI_NodeText = String.Empty
        FI_NodeText = String.Empty

        For Each SINode As DropDownTreeNode In InNodes
            MyCat = SINode.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)

            Select Case MyCat(0)
                Case "SIN"
                    Select Case MyCat(2)
                        Case "CNV"
                        Case Else 'SCT or TRN
                            SI_NodeText = String.Empty
                            FI_NodeText = String.Empty

                            Select Case MyCat(4)
                                ' Type "1" ignores the flavor, so Type 1 and Type 2 both map to
                                ' the same Standard label.
                                Case "1"
                                    SI_NodeText = "MOT 800 MHz Standard"
                                    FI_NodeText = "MOT 800 MHz Standard"
                                ' EDACS flavors map as before, but both labels are set, so each
                                ' SIF child of an EDACS system receives the same text as the
                                ' system.
                                Case "2"
                                    Select Case MyCat(5)
                                        Case "10", "11"
                                            SI_NodeText = "EDACS Narrow"
                                            FI_NodeText = "EDACS Narrow"
                                        Case "22"
                                            SI_NodeText = "EDACS SCAT"
                                            FI_NodeText = "EDACS SCAT"
                                        Case Else
                                            SI_NodeText = "EDACS Wide"
                                            FI_NodeText = "EDACS Wide"
                                    End Select
                                Case "3"
                                    SI_NodeText = "LTR"
                                    FI_NodeText = "LTR"
                                ' There is no case for type "8" here, so it takes this branch: it
                                ' is reported and imported as Motorola Standard.
                                Case Else
                                    Message(Me, "System Type Not Supported By Scanner" & vbCrLf & vbCrLf &
                                            "Name:  " & MyCat(3) & vbCrLf &
                                            "System Type:  " & GetTypeFlavor(MyCat(4), MyCat(5)) & vbCrLf &
                                            "sid:   " & MyCat(1) & vbCrLf & vbCrLf &
                                            "Will Import As A Motorola System", False)

                                    SI_NodeText = "MOT 800 MHz Standard"
                                    FI_NodeText = "MOT 800 MHz Standard"

                            End Select

                            SINode.Tag = ReplaceArray(SINode.Tag.ToString, 2, SI_NodeText)

                    End Select

            End Select

            For Each FINode As DropDownTreeNode In SINode.Nodes
                MyCat = FINode.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)

                Select Case MyCat(0)
                    Case "SIF"

                        If SI_NodeText = "MOT 800 MHz Standard" Then
                            ' SIF tags need at least eight fields here. A value of "1" in field 7
                            ' marks a splinter site, and that site skips frequency analysis
                            ' entirely.
                            If MyCat(7) = "1" Then
                                FI_NodeText = "MOT 800 MHz Splinter"
                            Else
                                ' Reset for each non-splinter site before analysis, so a band
                                ' label from an earlier sibling cannot carry over.
                                FI_NodeText = "MOT 800 MHz Standard"
                                Dim MyFreqList As String = String.Empty
                                Dim MyFreqStr As String
                                For Each ChanNode As DropDownTreeNode In FINode.Nodes
                                    MyFreqStr = ChanNode.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)(2)
                                    If IsNumericStr(MyFreqStr) Then
                                        MyFreqList &= MyFreqStr & ","
                                    End If
                                Next

                                If MyFreqList.EndsWith(",") Then
                                    MyFreqList = MyFreqList.Remove(MyFreqList.Length - 1, 1)
                                End If

                                ' Results "1", "2" and "5" replace Standard with a Type 2 band
                                ' label. Any other result keeps Standard.
                                Select Case AnalyseFreqs(MyFreqList)
                                    Case "1"
                                        FI_NodeText = "MOT Type 2 VHF"
                                    Case "2"
                                        FI_NodeText = "MOT Type 2 UHF"
                                    Case "3", "4"
                                    Case "5"
                                        FI_NodeText = "MOT Type 2 900 MHz"
                                End Select
                            End If

                        End If

                        ' For this model FI_NodeText is non-empty after any non-CNV SIN record, so
                        ' every SIF child of such a system is rewritten.
                        If FI_NodeText <> String.Empty Then
                            FINode.Tag = ReplaceArray(FINode.Tag.ToString, 2, FI_NodeText)
                        End If

                End Select
            Next
        Next

    End Sub

#End Region

#Region "BCD396T"

    ''' <summary>
    ''' Identical to the BCD330T mapping except that type "8" has its own P25 label. P25 sites do
    ''' not get splinter or band handling, because they never match the Standard test in the child
    ''' loop.
    ''' </summary>
    Private Sub GetSystemType_BCD396T(ByVal InNodes As TreeNodeCollection)

        Dim MyCat() As String
        Dim SI_NodeText As String
        Dim FI_NodeText As String
        SI_NodeText = String.Empty
        FI_NodeText = String.Empty

        For Each SINode As DropDownTreeNode In InNodes
            MyCat = SINode.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)

            Select Case MyCat(0)
                Case "SIN"
                    Select Case MyCat(2)
                        Case "CNV"
                        Case Else 'SCT or TRN
                            SI_NodeText = String.Empty
                            FI_NodeText = String.Empty

                            Select Case MyCat(4)
                                Case "1"
                                    SI_NodeText = "MOT 800 MHz Standard"
                                    FI_NodeText = "MOT 800 MHz Standard"
                                Case "2"
                                    Select Case MyCat(5)
                                        Case "10", "11"
                                            SI_NodeText = "EDACS Narrow"
                                            FI_NodeText = "EDACS Narrow"
                                        Case "22"
                                            SI_NodeText = "EDACS SCAT"
                                            FI_NodeText = "EDACS SCAT"
                                        Case Else
                                            SI_NodeText = "EDACS Wide"
                                            FI_NodeText = "EDACS Wide"
                                    End Select
                                Case "3"
                                    SI_NodeText = "LTR"
                                    FI_NodeText = "LTR"
                                ' P25 systems and their sites both receive "MOT P25" unchanged.
                                Case "8"
                                    SI_NodeText = "MOT P25"
                                    FI_NodeText = "MOT P25"
                                Case Else
                                    Message(Me, "System Type Not Supported By Scanner" & vbCrLf & vbCrLf &
                                            "Name:  " & MyCat(3) & vbCrLf &
                                            "System Type:  " & GetTypeFlavor(MyCat(4), MyCat(5)) & vbCrLf &
                                            "sid:   " & MyCat(1) & vbCrLf & vbCrLf &
                                            "Will Import As A Motorola System", False)

                                    SI_NodeText = "MOT 800 MHz Standard"
                                    FI_NodeText = "MOT 800 MHz Standard"

                            End Select

                            SINode.Tag = ReplaceArray(SINode.Tag.ToString, 2, SI_NodeText)

                    End Select

            End Select

            For Each FINode As DropDownTreeNode In SINode.Nodes
                MyCat = FINode.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)

                Select Case MyCat(0)
                    Case "SIF"

                        ' Only the Standard label enters this block. A splinter flag or frequency
                        ' analysis can change the site label only for systems of types "1",
                        ' unknown types and fallbacks.
                        If SI_NodeText = "MOT 800 MHz Standard" Then
                            ' As in BCD330T, this requires field 7 on every SIF tag reaching this
                            ' point.
                            If MyCat(7) = "1" Then
                                FI_NodeText = "MOT 800 MHz Splinter"
                            Else
                                FI_NodeText = "MOT 800 MHz Standard"
                                Dim MyFreqList As String = String.Empty
                                Dim MyFreqStr As String
                                For Each ChanNode As DropDownTreeNode In FINode.Nodes
                                    MyFreqStr = ChanNode.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)(2)
                                    If IsNumericStr(MyFreqStr) Then
                                        MyFreqList &= MyFreqStr & ","
                                    End If
                                Next

                                If MyFreqList.EndsWith(",") Then
                                    MyFreqList = MyFreqList.Remove(MyFreqList.Length - 1, 1)
                                End If

                                ' Results "1", "2" and "5" give the Type 2 VHF, UHF and 900 MHz
                                ' labels. Other results keep Standard.
                                Select Case AnalyseFreqs(MyFreqList)
                                    Case "1"
                                        FI_NodeText = "MOT Type 2 VHF"
                                    Case "2"
                                        FI_NodeText = "MOT Type 2 UHF"
                                    Case "3", "4"
                                    Case "5"
                                        FI_NodeText = "MOT Type 2 900 MHz"
                                End Select
                            End If

                        End If

                        If FI_NodeText <> String.Empty Then
                            FINode.Tag = ReplaceArray(FINode.Tag.ToString, 2, FI_NodeText)
                        End If

                End Select
            Next
        Next

    End Sub

#End Region

#Region "BCT15"

    ''' <summary>
    ''' Unlike the other models, this one uses separate vocabularies for system and site. Systems
    ''' get a family name such as "MOT Type 2" or "EDACS Wide/Narrow", while sites get a band or
    ''' width name such as "800 MHz Standard" or "EDACS Narrow".
    ''' </summary>
    Private Sub GetSystemType_BCT15(ByVal InNodes As TreeNodeCollection)

        Dim MyCat() As String
        Dim SI_NodeText As String
        Dim FI_NodeText As String
        SI_NodeText = String.Empty
        FI_NodeText = String.Empty

        For Each SINode As DropDownTreeNode In InNodes
            MyCat = SINode.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)

            Select Case MyCat(0)
                Case "SIN"
                    Select Case MyCat(2)
                        Case "CNV"
                        Case Else 'SCT or TRN
                            SI_NodeText = String.Empty
                            FI_NodeText = String.Empty

                            Select Case MyCat(4)
                                Case "1"
                                    ' Both Motorola flavors share the site label "800 MHz
                                    ' Standard". Only the system label records Type 1 versus Type
                                    ' 2, and the child loop reads it to decide on band analysis.
                                    If MyCat(5) = "1" Then
                                        SI_NodeText = "MOT Type 1"
                                        FI_NodeText = "800 MHz Standard"
                                    Else
                                        SI_NodeText = "MOT Type 2"
                                        FI_NodeText = "800 MHz Standard"
                                    End If
                                Case "2"
                                    Select Case MyCat(5)
                                        Case "10", "11"
                                            ' The system label is the same for both EDACS widths,
                                            ' so the width survives only in the site label.
                                            SI_NodeText = "EDACS Wide/Narrow"
                                            FI_NodeText = "EDACS Narrow"
                                        Case "22"
                                            SI_NodeText = "EDACS SCAT"
                                            FI_NodeText = "EDACS SCAT"
                                        Case Else
                                            SI_NodeText = "EDACS Wide/Narrow"
                                            FI_NodeText = "EDACS Wide"
                                    End Select
                                Case "3"
                                    SI_NodeText = "LTR"
                                    FI_NodeText = "LTR"
                                ' Type "8" is treated as Motorola Type 2, so its sites go through
                                ' splinter and band handling.
                                Case "8"
                                    SI_NodeText = "MOT Type 2"
                                    FI_NodeText = "800 MHz Standard"
                                Case Else
                                    Message(Me, "System Type Not Supported By Scanner" & vbCrLf & vbCrLf &
                                            "Name:  " & MyCat(3) & vbCrLf &
                                            "System Type:  " & GetTypeFlavor(MyCat(4), MyCat(5)) & vbCrLf &
                                            "sid:   " & MyCat(1) & vbCrLf & vbCrLf &
                                            "Will Import As A Motorola System", False)

                                    ' Unsupported types are imported as Motorola Type 2 sites,
                                    ' after the message has been shown.
                                    SI_NodeText = "MOT Type 2"
                                    FI_NodeText = "800 MHz Standard"

                            End Select

                            SINode.Tag = ReplaceArray(SINode.Tag.ToString, 2, SI_NodeText)

                    End Select

            End Select

            For Each FINode As DropDownTreeNode In SINode.Nodes
                MyCat = FINode.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)

                Select Case MyCat(0)
                    Case "SIF"

                        ' Both Motorola families enter this block and start from "800 MHz
                        ' Standard", which resets any band label left by an earlier sibling.
                        If SI_NodeText = "MOT Type 1" OrElse SI_NodeText = "MOT Type 2" Then
                            FI_NodeText = "800 MHz Standard"
                            ' The splinter flag in field 7 applies to Type 1 and Type 2 alike, and
                            ' it takes priority over band analysis.
                            If MyCat(7) = "1" Then
                                FI_NodeText = "800 MHz Splinter"
                            ElseIf SI_NodeText = "MOT Type 2" Then
                                Dim MyFreqList As String = String.Empty
                                Dim MyFreqStr As String
                                For Each ChanNode As DropDownTreeNode In FINode.Nodes
                                    MyFreqStr = ChanNode.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)(2)
                                    If IsNumericStr(MyFreqStr) Then
                                        MyFreqList &= MyFreqStr & ","
                                    End If
                                Next

                                If MyFreqList.EndsWith(",") Then
                                    MyFreqList = MyFreqList.Remove(MyFreqList.Length - 1, 1)
                                End If

                                ' This model takes bare band names. Results "3", "4" or any other
                                ' result keep "800 MHz Standard".
                                Select Case AnalyseFreqs(MyFreqList)
                                    Case "1"
                                        FI_NodeText = "VHF"
                                    Case "2"
                                        FI_NodeText = "UHF"
                                    Case "3", "4"
                                    Case "5"
                                        FI_NodeText = "900 MHz"
                                End Select
                            End If
                        End If

                        ' Non-Motorola systems keep the site label chosen in the system switch,
                        ' such as "EDACS Narrow" or "LTR", and that label is written here.
                        If FI_NodeText <> String.Empty Then
                            FINode.Tag = ReplaceArray(FINode.Tag.ToString, 2, FI_NodeText)
                        End If

                End Select
            Next
        Next

    End Sub

#End Region


End Class
