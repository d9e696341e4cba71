' Classifies and labels radio-system nodes in a tree built from RadioReference data, and collects
' the checked nodes for import. SIFRoutines reads a site node's comma-separated Tag and either
' writes a code into field 6 or names a band through SINRadioSpecific on the parent. For the band
' it gathers child TFQ frequencies with TFQRoutines and scores them with AnalyseFreqs.
' EnumerateTreeViewGetFrequencies fetches each level-1 node's frequencies from the web service and
' adds CIN child nodes. EnumerateTreeImport then walks the tree again, counting and collecting
' checked tags and setting a Type letter. Option Compare Text makes the = and Select Case string
' tests here case-insensitive.
Option Compare Text
Imports com.radioreference.api

Partial Public Class FrmRRImport
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When checked, the fetched descr becomes the node's description and label and alpha goes to
    ''' the tag field; when unchecked the two are swapped.
    ''' </summary>
    Public WithEvents CheckBox1 As System.Windows.Forms.CheckBox

#Region " Old SIF Import Routines "
    ''' <summary>
    ''' SiteAction is a single letter. P, W and N only write a fixed code into Tag field 6. M writes
    ''' a band code there. A and B pass a band name to SINRadioSpecific for the parent node. M, A
    ''' and B read fields 10 and 11, so the Tag needs at least 12 fields for them.
    ''' </summary>
    Private Sub SIFRoutines(ByVal tNode2 As System.Windows.Forms.TreeNode, ByVal SiteAction As String)
        ' Split once from the original Tag, so the flag tests below see the values from before
        ' field 6 is rewritten.
        Dim arr() As String = CStr(tNode2.Tag).Split(CChar(","))
        Select Case SiteAction
            Case "P"
                tNode2.Tag = General.ReplaceArray(CStr(tNode2.Tag), 6, "6")
            Case "W"
                tNode2.Tag = General.ReplaceArray(CStr(tNode2.Tag), 6, "7")
            Case "N"
                tNode2.Tag = General.ReplaceArray(CStr(tNode2.Tag), 6, "8")
            Case "M"
                ' Field 11 set to "1" wins over field 10; only when neither flag is set are the
                ' child frequencies examined.
                If arr(11) = "1" Then
                    tNode2.Tag = General.ReplaceArray(CStr(tNode2.Tag), 6, "9") 'Custom site Moto
                Else
                    If arr(10) = "1" Then
                        tNode2.Tag = General.ReplaceArray(CStr(tNode2.Tag), 6, "4") 'Splinter site Moto
                    Else
                        ' Grows through the ByRef argument of TFQRoutines as each TFQ child is
                        ' visited, e.g. "851.0125,852.5,".
                        Dim freqstr As String = String.Empty
                        For c As Integer = 0 To tNode2.Nodes.Count - 1
                            Dim tNode3 As System.Windows.Forms.TreeNode = tNode2.Nodes(c)
                            Dim Substr As String = Mid(CStr(tNode3.Tag), 1, 3)
                            Select Case Substr
                                Case "TFQ"
                                    TFQRoutines(tNode3, freqstr)
                                    ' Scoring happens only when the TFQ child is also the last
                                    ' child. If the last child is not a TFQ node, or there are no
                                    ' children, field 6 keeps its value.
                                    If c = tNode2.Nodes.Count - 1 Then
                                        tNode2.Tag = General.ReplaceArray(CStr(tNode2.Tag), 6, AnalyseFreqs(freqstr))
                                    End If
                            End Select
                        Next
                    End If
                End If
            Case "A"
                If arr(11) = "1" Then
                    SINRadioSpecific(tNode2.Parent, "MOTO CUSTOM", "")
                    ' Only the custom and splinter branches of action A record
                    ' SystemTypeForMessage(0).
                    SystemTypeForMessage(0) = "MOTO CUSTOM"
                Else
                    If arr(10) = "1" Then
                        SINRadioSpecific(tNode2.Parent, "MOTO SPLINTER", "")
                        SystemTypeForMessage(0) = "MOTO SPLINTER"
                    Else
                        Dim freqstr As String = String.Empty
                        For c As Integer = 0 To tNode2.Nodes.Count - 1
                            Dim tNode3 As System.Windows.Forms.TreeNode = tNode2.Nodes(c)
                            Dim Substr As String = Mid(CStr(tNode3.Tag), 1, 3)
                            Select Case Substr
                                Case "TFQ"
                                    TFQRoutines(tNode3, freqstr)
                                    If c = tNode2.Nodes.Count - 1 Then
                                        ' A result of "0" matches no case, so SINRadioSpecific is
                                        ' not called for a site whose frequencies fall in no
                                        ' counted band.
                                        Select Case AnalyseFreqs(freqstr)
                                            Case "1"
                                                SINRadioSpecific(tNode2.Parent, "MOTO VHF", "")
                                            Case "2"
                                                SINRadioSpecific(tNode2.Parent, "MOTO UHF", "")
                                            Case "3"
                                                SINRadioSpecific(tNode2.Parent, "MOTO 800", "")
                                            Case "4"
                                                SINRadioSpecific(tNode2.Parent, "MOTO SPLINTER", "")
                                            Case "5"
                                                SINRadioSpecific(tNode2.Parent, "MOTO 900", "")
                                        End Select
                                    End If
                            End Select
                        Next
                    End If
                End If
            ' Action B never looks at frequencies. Without the custom or splinter flag it always
            ' names the 800 band.
            Case "B"
                If arr(11) = "1" Then
                    SINRadioSpecific(tNode2.Parent, "MOTO CUSTOM", "")
                Else
                    If arr(10) = "1" Then
                        SINRadioSpecific(tNode2.Parent, "MOTO SPLINTER", "")
                    Else
                        SINRadioSpecific(tNode2.Parent, "MOTO 800", "")
                    End If
                End If
        End Select

    End Sub

    ''' <summary>
    ''' Appends Tag field 1 and a trailing comma to freqs. A Tag with no comma adds nothing. For
    ''' example, "TFQ,851.0125,..." turns "" into "851.0125,".
    ''' </summary>
    Private Sub TFQRoutines(ByVal tNode3 As System.Windows.Forms.TreeNode, ByRef freqs As String)
        Dim arr() As String = CStr(tNode3.Tag).Split(CChar(","))
        If arr.Length > 1 Then
            freqs = freqs & arr(1) & ","
        End If
    End Sub

    ''' <summary>
    ''' Counts the comma-separated frequencies per band and returns "1" VHF, "2" UHF, "3" 800, "4"
    ''' splinter, "5" 900, or "0" when nothing is counted.
    ''' </summary>
    Private Function AnalyseFreqs(ByVal freqs As String) As String
        ' A value CDbl cannot convert does not stop the loop. An empty input splits to one empty
        ' element, so nothing is counted and "0" comes back.
        On Error Resume Next
        ' Drops the trailing comma left by TFQRoutines so Split does not produce an empty last
        ' element.
        If freqs.EndsWith(",") = True Then freqs = freqs.Remove(freqs.Length - 1, 1)
        Dim arrfreq() As String = CStr(freqs).Split(CChar(","))
        Dim I As Integer
        Dim Dfreq As Double
        Dim VHF, UHF, Moto800, Moto900 As Integer
        Dim Splinter As Integer
        For I = 0 To arrfreq.Length - 1
            Dfreq = CDbl(arrfreq(I))
            ' Bands are 25–319.9999 VHF, 320–512 UHF, 764–893.9999 800 and 894–956 900. Values
            ' between 512 and 764, or outside all ranges, are counted nowhere.
            If Dfreq >= 25 And Dfreq <= 319.9999 Then
                VHF += 1
            Else
                If (Dfreq >= 320 And Dfreq <= 512) Then
                    UHF += 1
                Else
                    If ((Dfreq >= 764 And Dfreq <= 893.9999)) Then
                        ' Inside 851.0125–865.98 the text length of the number decides, and CStr
                        ' drops trailing zeros. So 851.0125 ("851.0125", 8 characters) counts as
                        ' 800, while 851.025 (7 characters) or 860.5 (5 characters) counts as
                        ' splinter.
                        If (Dfreq >= 851.0125 And Dfreq <= 865.98) Then
                            If (CStr(Dfreq).Length = 8) Then
                                Moto800 += 1
                            Else
                                Splinter += 1
                            End If
                        Else
                            Moto800 += 1
                        End If
                    Else
                        If (Dfreq >= 894 And Dfreq <= 956) Then Moto900 += 1
                    End If
                End If
            End If
        Next
        ' No counted frequency at all gives "0".
        If VHF = 0 And UHF = 0 And Moto800 = 0 And Splinter = 0 And Moto900 = 0 Then
            Return "0"
        End If
        ' Bands are tested in the order VHF, UHF, 800, splinter, 900 with >=, so a tie goes to the
        ' earlier band. VHF 2 and UHF 2 returns "1"; three 851.0125-style and one 851.025-style
        ' frequency gives Moto800 3 against Splinter 1 and returns "3".
        If (VHF >= UHF) And (VHF >= Moto800) And (VHF >= Splinter) And (VHF >= Moto900) Then
            If (VHF < Moto900) Then Return "0" Else Return "1"
        Else
            If (UHF >= VHF) And (UHF >= Moto800) And (UHF >= Splinter) And (UHF >= Moto900) Then
                If (UHF < Moto900) Then Return "0" Else Return "2"
            Else
                If (Moto800 >= VHF) And (Moto800 >= UHF) And (Moto800 >= Splinter) And (Moto800 >= Moto900) Then
                    If (Moto800 < Moto900) Then Return "0" Else Return "3"
                Else
                    If (Splinter >= VHF) And (Splinter >= UHF) And (Splinter >= Moto800) And (Splinter >= Moto900) Then
                        If (Splinter < Moto900) Then Return "0" Else Return "4"
                    Else
                        If (Moto900 >= VHF) And (Moto900 >= UHF) And (Moto900 >= Moto800) And (Moto900 >= Splinter) Then
                            If (Moto900 < Splinter) Then Return "0" Else Return "5"
                        End If
                    End If
                End If
            End If
        End If

        ' Reached when the first band that ties for the highest count fails its inner test.
        Return "0"
    End Function
#End Region

#Region "New API"

    ''' <summary>
    ''' Recursive walk that adds channel nodes under every level-1 node. It does nothing without
    ''' AuthInfo1. Errors from the service call or from CInt are skipped by On Error Resume Next
    ''' rather than raised.
    ''' </summary>
    Private Sub EnumerateTreeViewGetFrequencies(ByVal nodecollection As TreeNodeCollection)
        On Error Resume Next
        If AuthInfo1 Is Nothing = True Then Exit Sub
        Const startComma As String = "CIN,"
        Dim arrsub() As String = Nothing
        Dim rFreqs() As freq = Nothing
        Dim rc As freq
        Dim rfreq As String
        Dim rDesc As String
        Dim rTag As String
        For Each M As TreeNode In nodecollection
            ' Lets the form repaint and handle input between the service calls for each node.
            System.Windows.Forms.Application.DoEvents()
            If M.Tag Is Nothing = False Then
                If M.Level = 1 Then
                    arrsub = CStr(M.Tag).Split(CChar(","))
                    If arrsub Is Nothing = False Then
                        ' Field 3 of a level-1 tag is the id passed to getSubcatFreqs, so at least
                        ' four fields are needed.
                        If arrsub.Length > 3 Then
                            ' Reset first so that a failed call leaves Nothing rather than the
                            ' previous node's frequencies, and the If below skips the node.
                            rFreqs = Nothing
                            rFreqs = rr.getSubcatFreqs(CInt(arrsub(3)), AuthInfo1)
                            If rFreqs Is Nothing = False Then
                                For I As Integer = 0 To rFreqs.Length - 1
                                    rc = rFreqs(I)
                                    rfreq = General.RemoveAfterChar("."c, rc.out.ToString)
                                    If CheckBox1.Checked = False Then
                                        ' FilterText turns commas into spaces, which keeps these
                                        ' values from adding fields to the comma-separated Tag.
                                        rDesc = FilterText(rFreqs(I).alpha)
                                        rTag = FilterText(rFreqs(I).descr)
                                    Else
                                        rTag = FilterText(rFreqs(I).alpha)
                                        rDesc = FilterText(rFreqs(I).descr)
                                    End If
                                    Dim M2 As New TreeNode
                                    ' Concatenating with an empty string turns a Nothing class
                                    ' into an empty string.
                                    rc.class &= String.Empty
                                    ' Tag layout is CIN, description, tag text, frequency, tone,
                                    ' callsign, mode, class. Class letters are expanded one after
                                    ' another, e.g. "BR" becomes "Base Repeater".
                                    M2.Tag = startComma & rDesc & "," & rTag & "," & rfreq & "," & rFreqs(I).tone & "," & rFreqs(I).callsign & "," & rFreqs(I).mode & "," & rFreqs(I).class.Replace("B", "Base ").Replace("M", "Mobile ").Replace("R", "Repeater ").Replace("F", "Fixed ").Trim
                                    ' The node label is the first 16 characters of the
                                    ' description, else of the tag text, else "Unnamed Channel".
                                    If rDesc <> String.Empty Then
                                        General.TreeNodeText(Mid(rDesc, 1, 16), M2)
                                    Else
                                        If rTag <> String.Empty Then
                                            General.TreeNodeText(Mid(rTag, 1, 16), M2)
                                        Else
                                            General.TreeNodeText("Unnamed Channel", M2)
                                        End If
                                    End If
                                    M.Nodes.Add(M2)
                                Next
                            End If
                        End If
                    End If
                End If
            End If
            ' Recursion visits every child, including the CIN nodes just added. Those are level 2,
            ' so no further service calls come from them.
            If M.Nodes.Count > 0 Then EnumerateTreeViewGetFrequencies(M.Nodes)
        Next
    End Sub

    ''' <summary>
    ''' Maps the type and flavor codes, as strings, to a readable system name. Flavor is only
    ''' consulted for types 1, 2 and 3; each of those has its own "Type Unknown" fallback.
    ''' </summary>
    Private Function GetTypeFlavor(ByVal Type As String, ByVal Flavor As String) As String
        Select Case Type
            Case "1"
                Select Case Flavor
                    Case "1"
                        Return "Motorola - Type I"
                    Case "2"
                        Return "Motorola - Type II"
                    Case "3"
                        Return "Motorola - Type IIi Hybrid"
                    Case "4"
                        Return "Motorola - Type II SmartZone"
                    Case "5"
                        Return "Motorola - Type II SmartZone Omnilink"
                    Case "23"
                        Return "Motorola - Type II VOC"
                    Case "24"
                        Return "Motorola - Type II SmartNet"
                    Case Else
                        Return "Motorola - Type Unknown"
                End Select
            Case "2"
                Select Case Flavor
                    Case "6"
                        Return "EDACS - Standard"
                    Case "7"
                        Return "EDACS - Standard w/ESK"
                    Case "8"
                        Return "EDACS - Standard Networked"
                    Case "9"
                        Return "EDACS - Standard Networked w/ESK"
                    Case "10"
                        Return "EDACS - Narrowband"
                    Case "11"
                        Return "EDACS - Narrowband Networked"
                    Case "22"
                        Return "EDACS - SCAT"
                    Case Else
                        Return "EDACS - Type Unknown"
                End Select
            Case "3"
                Select Case Flavor
                    Case "12"
                        Return "LTR - Standard"
                    Case "13"
                        Return "LTR - Multinet"
                    Case "14"
                        Return "LTR - Passport"
                    Case "15"
                        Return "LTR - Standard and Passport"
                    Case Else
                        Return "LTR - Type Unknown"
                End Select
            Case "4"
                Return "MPT-1327"
            Case "5"
                Return "TETRA"
            Case "6"
                Return "Midland CMS"
            Case "7"
                Return "OpenSky"
            Case "8"
                Return "Project 25"
            Case "9"
                Return "iDEN"
            Case "90"
                Return "Other"
            Case "91"
                Return "Unknown"
            Case "10"
                Return "SmarTrunk"
            Case Else
                Return "Unknown"
        End Select
    End Function


    ''' <summary>
    ''' Maps a voice code to a label. Several codes share "Analog", and codes not listed, such as 17
    ''' and 18, give "Unknown".
    ''' </summary>
    Private Function GetVoice(ByVal Type As String) As String
        Select Case Type
            Case "1"
                Return "Analog"
            Case "2"
                Return "Analog and APCO-25 Common Air Interface"
            Case "3"
                Return "APCO-25 Common Air Interface Exclusive"
            Case "4"
                Return "VSELP and Analog"
            Case "5"
                Return "VSELP Exclusive"
            Case "6"
                Return "Analog"
            Case "7"
                Return "ProVoice Exclusive"
            Case "8"
                Return "ProVoice and Analog"
            Case "9"
                Return "AEGIS and Analog"
            Case "10"
                Return "AEGIS Exclusive"
            Case "11"
                Return "Analog"
            Case "12"
                Return "Analog"
            Case "13"
                Return "Tetra Digital"
            Case "14"
                Return "Analog"
            Case "15"
                Return "TDMA Digital"
            Case "16"
                Return "APCO-25 Common Air Interface Exclusive"
            Case "19"
                Return "Analog"
            Case "20"
                Return "Unknown Digital"
            Case "21"
                Return "Analog"
            Case "22"
                Return "Other Digital"
            Case "23"
                Return "iDEN TDMA"
            Case "24"
                Return "Analog"
            Case Else
                Return "Unknown"
        End Select
    End Function

    ''' <summary>
    ''' Recursive walk that appends qualifying checked tags to arrlist. The ByRef counters, the
    ''' checked flag and Type carry over across the whole walk and all recursion levels, so the
    ''' caller should set them before the first call. checked becomes True once any node qualifies.
    ''' </summary>
    Private Sub EnumerateTreeImport(ByVal nodecollection As TreeNodeCollection, ByVal arrlist As ArrayList, ByRef checked As Boolean, ByRef groupcount As Integer, ByRef sitecount As Integer, ByRef channels As Integer, ByRef tgidcount As Integer, ByRef Type As String)
        On Error Resume Next
        Dim arr() As String
        For Each M As TreeNode In nodecollection
            If M.Tag Is Nothing = False Then
                If M.Checked = True Then
                    arr = CStr(M.Tag).Split(CChar(","))
                    If arr Is Nothing = False Then
                        If arr.Length > 2 Then
                            ' Qualifies level 0 if checked, level 1 if its parent is checked, and
                            ' level 2 if parent and grandparent are checked. The outer test
                            ' already requires the node itself to be checked, and deeper levels
                            ' never qualify.
                            If (M.Level = 0 AndAlso M.Checked) OrElse (M.Level = 1 AndAlso M.Parent.Checked) OrElse _
                                (M.Level = 2 AndAlso M.Parent.Parent.Checked AndAlso M.Parent.Checked AndAlso M.Checked) Then
                                ' Only SIN tags of exactly 18 fields are used. Field 10 gives Type
                                ' "S" or "L" depending on the selected radio model. Each matching
                                ' node overwrites Type, so the last one visited wins. Other field
                                ' values, and the BCD436HP and BCD536HP models, leave Type
                                ' unchanged.
                                If arr(0) = "SIN" AndAlso arr.Length = 18 Then
                                    Select Case Main._RadioType
                                        Case Main.RadioType.BC780XLT
                                            If arr(10) = "8" Then Type = "L"
                                        Case Main.RadioType.BC250D, Main.RadioType.BC296D, Main.RadioType.BC785D, Main.RadioType.BC796D
                                            If arr(10) = "8" Then Type = "S"
                                            If arr(10) = "9" Then Type = "L"
                                        Case Main.RadioType.BCT15, Main.RadioType.BCD996T
                                            If arr(10) = "4" Then Type = "S"
                                            If arr(10) = "5" Then Type = "L"
                                        Case Main.RadioType.BCD396T
                                            If arr(10) = "9" Then Type = "S"
                                            If arr(10) = "10" Then Type = "L"
                                        Case Main.RadioType.BR330T
                                            If arr(10) = "8" Then Type = "S"
                                            If arr(10) = "9" Then Type = "L"
                                        Case Main.RadioType.BCT15X, Main.RadioType.BC346XT, Main.RadioType.BC346XTC, Main.RadioType.BCD325P2, Main.RadioType.BCD396XT, Main.RadioType.BCD996XT, Main.RadioType.BCD996P2
                                            If arr(10) = "3" Then Type = "S"
                                            If arr(10) = "4" Then Type = "L"
                                        Case Main.RadioType.BCD436HP
                                        Case Main.RadioType.BCD536HP
                                    End Select
                                End If
                                ' Counting is by tag prefix, and both CIN and TFQ tags count as
                                ' channels.
                                If arr(0) = "GIN" Then groupcount += 1
                                If arr(0) = "SIF" Then sitecount += 1
                                If arr(0) = "CIN" OrElse arr(0) = "TFQ" Then channels += 1
                                If arr(0) = "TIN" Then tgidcount += 1
                                checked = True
                                ' With CheckBox507 visible and checked, TFQ tags whose field 3 is
                                ' neither "d" nor "a" (either case) are still counted above but
                                ' are not added to arrlist.
                                If Not (CheckBox507.Visible AndAlso CheckBox507.Checked AndAlso arr(0) = "TFQ" AndAlso arr(3) <> "d" AndAlso arr(3) <> "a") Then
                                    arrlist.Add(CStr(M.Tag))
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            If M.Nodes.Count > 0 Then EnumerateTreeImport(M.Nodes, arrlist, checked, groupcount, sitecount, channels, tgidcount, Type)
        Next
    End Sub

    ''' <summary>
    ''' Prepares text for a comma-separated Tag. Triple and then double spaces are collapsed once
    ''' each, and commas become spaces afterwards, so "A, B" becomes "A  B" with two spaces.
    ''' </summary>
    Private Function FilterText(ByVal str1 As String) As String
        On Error Resume Next
        ' In VB, comparing a string to Nothing with = is true both for Nothing and for "", so both
        ' return an empty string.
        If str1 = Nothing Then Return String.Empty
        Return str1.Replace("   ", " ").Replace("  ", " ").Replace(",", " ").Trim
    End Function

#End Region

End Class
