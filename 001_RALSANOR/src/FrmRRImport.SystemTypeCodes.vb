' Maps a trunked system's type name to the code and site action letter that the selected radio
' model uses. The routine branches first on the form's _RadioType and then on the type name. A
' match writes a code into slot 10 of the tree node's Tag through ReplaceArray, sets the caller's
' SiteAction, or does both. An unmatched name is stored in SystemTypeForMessage(0) instead. Option
' Compare Text makes every string Case below case-insensitive, so "moto p25" takes the same branch
' as "MOTO P25".
Option Compare Text

Partial Public Class FrmRRImport
    Inherits System.Windows.Forms.Form

#Region "Declarations"
#End Region
    ''' <summary>
    ''' SiteAction is ByRef and is assigned only in some branches. Any other branch leaves the
    ''' caller's value unchanged, so the caller must set a default before calling.
    ''' </summary>
    Private Sub SINRadioSpecific(ByVal tNode1 As TreeNode, ByVal type As String, ByRef SiteAction As String)
        ' The same type name can get a different code on different models. For example, "LTR"
        ' becomes "8" on BC780XLT, "9" on BC250D, "10" on BCD396T and "5" on BCD996T. Adding a
        ' model therefore needs its own case list rather than reuse of a neighbour's.
        Select Case _RadioType
            Case RadioType.BC780XLT
                Select Case type
                    ' These three names set SiteAction to "A" and leave the Tag untouched, so slot
                    ' 10 keeps whatever value it already had.
                    Case "MOTO UNKNOWN", "MOTO P25", "P25" : SiteAction = "A"
                    Case "MOTO TYPE1" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "1")
                    ' On this model, "MOTO CUSTOM" shares code "2" with "MOTO 800" and "MOTO
                    ' SPLINTER". That is unlike the BC296D and BCD396T branches, which give it
                    ' "11".
                    Case "MOTO 800", "MOTO SPLINTER", "MOTO CUSTOM" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "2")
                    Case "MOTO 900" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "3")
                    Case "MOTO VHF" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "4")
                    Case "MOTO UHF" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "5")
                    Case "EDACS WIDE" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "6")
                    Case "EDACS NARROW" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "7")
                    Case "LTR" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "8")
                    ' Every unmatched name overwrites element 0, so after several calls it holds
                    ' only the most recent unrecognized type.
                    Case Else
                        SystemTypeForMessage(0) = type
                End Select
            ' This list matches the BC780XLT list except that "EDACS SCAT" takes "8", which pushes
            ' "LTR" up to "9".
            Case RadioType.BC250D, RadioType.BC785D
                Select Case type
                    Case "MOTO UNKNOWN", "MOTO P25", "P25" : SiteAction = "A"
                    Case "MOTO TYPE1" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "1")
                    Case "MOTO 800", "MOTO SPLINTER", "MOTO CUSTOM" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "2")
                    Case "MOTO 900" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "3")
                    Case "MOTO VHF" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "4")
                    Case "MOTO UHF" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "5")
                    Case "EDACS WIDE" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "6")
                    Case "EDACS NARROW" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "7")
                    Case "EDACS SCAT" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "8")
                    Case "LTR" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "9")
                    Case Else
                        SystemTypeForMessage(0) = type
                End Select
            ' Same codes as the BC250D branch, except that "MOTO CUSTOM" is split off from "2"
            ' into its own code.
            Case RadioType.BC296D, RadioType.BC796D
                Select Case type
                    Case "MOTO UNKNOWN", "MOTO P25", "P25" : SiteAction = "A"
                    Case "MOTO TYPE1" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "1")
                    Case "MOTO 800", "MOTO SPLINTER" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "2")
                    Case "MOTO 900" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "3")
                    Case "MOTO VHF" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "4")
                    Case "MOTO UHF" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "5")
                    Case "EDACS WIDE" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "6")
                    Case "EDACS NARROW" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "7")
                    Case "EDACS SCAT" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "8")
                    Case "LTR" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "9")
                    ' This jumps from "9" to "11"; no name in this branch yields "10".
                    Case "MOTO CUSTOM" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "11")
                    Case Else
                        SystemTypeForMessage(0) = type
                End Select
            ' On this model, every listed name except "EDACS SCAT" and "LTR" writes a code and
            ' also sets a SiteAction letter.
            Case RadioType.BCD996T
                Select Case type
                    Case "MOTO TYPE1" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "1") : SiteAction = "M"
                    Case "MOTO P25", "P25" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "2") : SiteAction = "P"
                    ' "MOTO UNKNOWN" shares code "2" with P25 but gets SiteAction "M" rather than
                    ' "P".
                    Case "MOTO UNKNOWN" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "2") : SiteAction = "M"
                    ' Wide and narrow EDACS both write "3" and differ only in SiteAction, "W"
                    ' versus "N". Dropping the SiteAction assignment would make the two
                    ' indistinguishable.
                    Case "EDACS WIDE" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "3") : SiteAction = "W"
                    Case "EDACS NARROW" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "3") : SiteAction = "N"
                    Case "EDACS SCAT" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "4")
                    Case "LTR" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "5")
                    Case Else
                        SystemTypeForMessage(0) = type
                End Select
            ' Same as the BCD996T branch but with no P25 case, so "MOTO P25" and "P25" fall to
            ' Case Else and are recorded as unrecognized.
            Case RadioType.BCT15
                Select Case type
                    Case "MOTO TYPE1" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "1") : SiteAction = "M"
                    Case "MOTO UNKNOWN" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "2") : SiteAction = "M"
                    Case "EDACS WIDE" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "3") : SiteAction = "W"
                    Case "EDACS NARROW" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "3") : SiteAction = "N"
                    Case "EDACS SCAT" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "4")
                    Case "LTR" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "5")
                    Case Else
                        SystemTypeForMessage(0) = type
                End Select
            ' Here "MOTO UNKNOWN" and "MOTO TYPE1" only set SiteAction ("A" and "B"). Slot-10
            ' codes start at "1" with P25 and run to "11" for "MOTO CUSTOM".
            Case RadioType.BCD396T
                Select Case type
                    Case "MOTO UNKNOWN" : SiteAction = "A"
                    Case "MOTO TYPE1" : SiteAction = "B"
                    Case "MOTO P25", "P25" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "1")
                    Case "MOTO 800" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "2")
                    Case "MOTO SPLINTER" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "3")
                    Case "MOTO 900" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "4")
                    Case "MOTO VHF" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "5")
                    Case "MOTO UHF" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "6")
                    Case "EDACS WIDE" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "7")
                    Case "EDACS NARROW" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "8")
                    Case "EDACS SCAT" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "9")
                    Case "LTR" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "10")
                    Case "MOTO CUSTOM" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "11")
                    Case Else
                        SystemTypeForMessage(0) = type
                End Select
            ' Like BCD396T without a P25 case, so P25 names are unrecognized and each later code
            ' is one lower. For example, "LTR" is "9" here versus "10" there.
            Case RadioType.BR330T
                Select Case type
                    Case "MOTO UNKNOWN" : SiteAction = "A"
                    Case "MOTO TYPE1" : SiteAction = "B"
                    Case "MOTO 800" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "1")
                    Case "MOTO SPLINTER" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "2")
                    Case "MOTO 900" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "3")
                    Case "MOTO VHF" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "4")
                    Case "MOTO UHF" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "5")
                    Case "EDACS WIDE" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "6")
                    Case "EDACS NARROW" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "7")
                    Case "EDACS SCAT" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "8")
                    Case "LTR" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "9")
                    Case "MOTO CUSTOM" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "10")
                    Case Else
                        SystemTypeForMessage(0) = type
                End Select
            ' Type 1 and unknown Motorola both map to "1" with SiteAction "M".
            Case RadioType.BCD325P2, RadioType.BCD396XT, RadioType.BCD996XT, RadioType.BCD996P2
                Select Case type
                    Case "MOTO TYPE1", "MOTO UNKNOWN" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "1") : SiteAction = "M"
                    Case "EDACS WIDE" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "2") : SiteAction = "W"
                    Case "EDACS NARROW" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "2") : SiteAction = "N"
                    Case "EDACS SCAT" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "3")
                    Case "LTR" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "4")
                    ' "MOTO P25" also writes "1" and is told apart from Type 1 only by SiteAction
                    ' "P". Plain "P25" writes "5" with the same "P".
                    Case "MOTO P25" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "1") : SiteAction = "P"
                    Case "P25" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "5") : SiteAction = "P"
                    Case Else
                        SystemTypeForMessage(0) = type
                End Select
            ' Same codes as the BCD325P2 group but without the two P25 cases, which therefore
            ' reach Case Else.
            Case RadioType.BCT15X, RadioType.BC346XT, RadioType.BC346XTC
                Select Case type
                    Case "MOTO TYPE1", "MOTO UNKNOWN" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "1") : SiteAction = "M"
                    Case "EDACS WIDE" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "2") : SiteAction = "W"
                    Case "EDACS NARROW" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "2") : SiteAction = "N"
                    Case "EDACS SCAT" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "3")
                    Case "LTR" : tNode1.Tag = ReplaceArray(tNode1.Tag, 10, "4")
                    Case Else
                        SystemTypeForMessage(0) = type
                End Select
            ' Both of these models have empty branches. The Tag, SiteAction and
            ' SystemTypeForMessage are all left as they were, so no type name is reported as
            ' unrecognized.
            Case RadioType.BCD436HP
            Case RadioType.BCD536HP
        End Select
    End Sub
End Class
