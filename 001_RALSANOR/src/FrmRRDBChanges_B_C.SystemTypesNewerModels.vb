' Rewrites a tree of scanner programming records so each trunked system and each of its site
' records carry type and fleet-map strings for one scanner model family. Each node's Tag is a
' comma or line-break separated record whose first field names its kind. For a trunked system
' record, the type code in field 4 and the flavor code in field 5 are looked up in a per-model
' table, and the result is written into field 2. The direct child site records then get a fleet
' map in field 2. AnalyseFreqs counts channel frequencies by band for one model's site choice.
' Option Compare Text makes every string comparison and Select Case here case-insensitive.
Option Compare Text


Partial Public Class FrmRRDBChanges_B_C
    Inherits BaseForm

    ''' <summary>
    ''' Maps systems to this model's names, with a second pass per site. Motorola-style sites get a
    ''' splinter map when flagged. Otherwise a type-2/P25 site is checked by band through
    ''' AnalyseFreqs and may get VHF, UHF or 900 MHz in place of the system default. A system's own
    ''' type is written before its sites are visited, so the site pass reads MySystemType as set for
    ''' that system.
    ''' </summary>
    Private Sub GetSystemType_BCD996T(ByVal InNodes As TreeNodeCollection)
        Dim Data() As String

        ' Declared outside the loop so the values chosen for a system record are still there when
        ' its child site records are visited.
        Dim MySystemType As String = String.Empty
        Dim MyFleetMap As String = String.Empty

        For Each Node As DropDownTreeNode In InNodes

            ' Splitting on both "," and vbCrLf with StringSplitOptions.None keeps empty fields, so
            ' positions stay fixed even when a field is blank. The numeric indexes below depend on
            ' that.
            Data = Node.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)
            ' Only "SIN" records are treated as systems; any other kind gets no type rewrite but
            ' its children are still walked.
            Select Case Data(0)
                Case "SIN" ' Systems
                    Select Case Data(2)
                        ' Conventional systems fall through untouched; only trunked ones get a
                        ' type and fleet map.
                        Case "CNV" ' Conventional
                        Case Else ' Trunked
                            ' Cleared per trunked system so one system's choice cannot carry into
                            ' the next before the Select Case assigns new values.
                            MySystemType = String.Empty
                            MyFleetMap = String.Empty
                            ' Field 4 is the system type code and field 5 its flavor; field 3 is
                            ' the name and field 1 the sid, both used only in the message below.
                            Select Case Data(4)
                                Case "1" ' Motorola
                                    Select Case Data(5)
                                        Case "1" ' Type 1
                                            MySystemType = "MOT Type 1"
                                            MyFleetMap = "800 MHz Standard"
                                        Case Else ' Type 2/P25
                                            MySystemType = "MOT Type 2/P25"
                                            MyFleetMap = "800 MHz Standard"
                                    End Select
                                Case "2" ' EDACS
                                    Select Case Data(5)
                                        ' For example, type "2" with flavor "11" gives "EDACS
                                        ' Wide/Narrow" with the "EDACS Narrow" map, while flavor
                                        ' "0" or any other unlisted value lands in Case Else and
                                        ' gets "EDACS Wide".
                                        Case "10", "11" ' 12.5KHz or 6.25KHz
                                            MySystemType = "EDACS Wide/Narrow"
                                            MyFleetMap = "EDACS Narrow"
                                        Case "22"
                                            MySystemType = "EDACS SCAT"
                                            MyFleetMap = "EDACS SCAT"
                                        Case Else ' 25KHz
                                            MySystemType = "EDACS Wide/Narrow"
                                            MyFleetMap = "EDACS Wide"
                                    End Select
                                Case "3" ' LTR
                                    MySystemType = "LTR"
                                    MyFleetMap = "LTR"
                                ' Type 8 shares the type-2 system name but starts from the "P25"
                                ' map. The band check in the site pass can still replace it per
                                ' site.
                                Case "8"
                                    MySystemType = "MOT Type 2/P25"
                                    MyFleetMap = "P25"
                                Case Else
                                    ' Unknown type codes are reported, with the name, sid and the
                                    ' text from GetTypeFlavor, and then imported with Motorola
                                    ' values so every trunked system leaves with a non-empty type.
                                    Message(Me, Convert.ToString("System Type Not Supported By Scanner") + vbCrLf + vbCrLf +
                                                     "Name:  " + Data(3) + vbCrLf +
                                                     "System Type:  " + GetTypeFlavor(Data(4), Data(5)) + vbCrLf +
                                                     "sid:   " + Data(1) + vbCrLf + vbCrLf +
                                                     "Will Import As A Motorola System", False)
                                    MySystemType = "MOT Type 2/P25"
                                    MyFleetMap = "800 MHz Standard"
                            End Select
                            ' Index 2 is the same field position that Data(2) was read from above.
                            Node.Tag = ReplaceArray(Node.Tag.ToString, 2, MySystemType)
                    End Select
            End Select

            ' Holds the system-level map so each site starts from it. Without this, a splinter or
            ' band value picked for one site would carry into the next site.
            Dim SystemFleetMap As String = MyFleetMap
            For Each DeptNode As DropDownTreeNode In Node.Nodes

                ' Only direct children are visited here; channel records beneath a site are read
                ' only for the band check.
                Data = DeptNode.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)

                Select Case Data(0)
                    Case "SIF" ' Site Trunk Properties
                        ' Reset to the system default at the start of each site record.
                        MyFleetMap = SystemFleetMap
                        ' 800MHz Splinter - Type 1 or Type 2
                        If (MySystemType = "MOT Type 1" OrElse MySystemType = "MOT Type 2/P25") AndAlso Data(7) = "1" Then
                            MyFleetMap = "800 MHz Splinter"
                        ElseIf MySystemType = "MOT Type 2/P25" Then
                            ' Only reached for "MOT Type 2/P25" systems without the splinter flag,
                            ' which covers type 8, the type-1 "else" flavor and the
                            ' unsupported-type fallback.
                            Dim strFrequencies As String = String.Empty
                            For Each ChanNode As DropDownTreeNode In DeptNode.Nodes
                                ' Data is reused for channel records. Field 2 of a channel record
                                ' is the frequency, and non-numeric values are skipped so
                                ' AnalyseFreqs gets only numbers.
                                Data = ChanNode.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)
                                If (IsNumericStr(Data(2))) Then
                                    strFrequencies = strFrequencies & Data(2) & ","
                                End If
                            Next
                            ' Drops the trailing comma so the list passed on has no empty last
                            ' entry.
                            If strFrequencies.EndsWith(",") Then strFrequencies = strFrequencies.Remove(strFrequencies.Length - 1, 1)

                            ' Results "3", "4" and "0" keep the system's fleet map: "800 MHz
                            ' Standard" for type 1 and the fallback, and "P25" for type 8.
                            Select Case AnalyseFreqs(strFrequencies)
                                ' For example, channels 154.1, 155.2 and 460.5 count VHF 2 and UHF
                                ' 1, so AnalyseFreqs returns "1" and the site gets "VHF".
                                Case "1"
                                    MyFleetMap = "VHF"
                                Case "2"
                                    MyFleetMap = "UHF"
                                Case "3", "4"
                                Case "5"
                                    MyFleetMap = "900 MHz"
                            End Select
                        End If
                        ' Guards against writing an empty map into the site's field 2.
                        If MyFleetMap <> String.Empty Then
                            DeptNode.Tag = ReplaceArray(DeptNode.Tag.ToString, 2, MyFleetMap)
                        End If
                End Select
            Next
        Next

    End Sub

    ''' <summary>
    ''' Same two-pass layout with this model family's short codes. Type 8 has no entry here, so it
    ''' goes to the unsupported branch and imports as "MOT". There is no band analysis; Motorola
    ''' sites choose only between "SPL" and "MOT".
    ''' </summary>
    Private Sub GetSystemType_BC346XT_BCT15X(ByVal InNodes As TreeNodeCollection)
        Dim Data() As String

        Dim MySystemType As String = String.Empty
        Dim MyFleetMap As String = String.Empty

        For Each Node As DropDownTreeNode In InNodes

            Data = Node.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)
            Select Case Data(0)
                Case "SIN" ' Systems
                    Select Case Data(2)
                        Case "CNV" ' Conventional
                        Case Else ' Trunked
                            MySystemType = String.Empty
                            MyFleetMap = String.Empty
                            Select Case Data(4)
                                Case "1" ' Motorola
                                    ' Every Motorola flavor maps the same way here, unlike the
                                    ' first method, which splits type 1 from type 2.
                                    MySystemType = "MOT"
                                    MyFleetMap = "MOT"
                                Case "2" ' EDACS
                                    Select Case Data(5)
                                        Case "10", "11" ' 12.5KHz or 6.25KHz
                                            MySystemType = "EDACS Wide/Narrow"
                                            MyFleetMap = "NARROW"
                                        ' SCAT sets no fleet map, so MyFleetMap stays empty from
                                        ' the reset and its site records are left unchanged by the
                                        ' guard below.
                                        Case "22"
                                            MySystemType = "EDACS SCAT"
                                        Case Else ' 25KHz
                                            MySystemType = "EDACS Wide/Narrow"
                                            MyFleetMap = "EDC"
                                    End Select
                                Case "3" ' LTR
                                    MySystemType = "LTR"
                                    MyFleetMap = "LTR"
                                Case Else
                                    Message(Me, Convert.ToString("System Type Not Supported By Scanner") + vbCrLf + vbCrLf +
                                                     "Name:  " + Data(3) + vbCrLf +
                                                     "System Type:  " + GetTypeFlavor(Data(4), Data(5)) + vbCrLf +
                                                     "sid:   " + Data(1) + vbCrLf + vbCrLf +
                                                     "Will Import As A Motorola System", False)
                                    ' The fallback uses the same strings as the Motorola case, so
                                    ' the site pass also applies the splinter choice to these
                                    ' systems.
                                    MySystemType = "MOT"
                                    MyFleetMap = "MOT"
                            End Select
                            Node.Tag = ReplaceArray(Node.Tag.ToString, 2, MySystemType)
                    End Select
            End Select

            For Each DeptNode As DropDownTreeNode In Node.Nodes
                Data = DeptNode.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)

                Select Case Data(0)
                    Case "SIF" ' Site Trunk Properties
                        ' 800MHz Splinter - Type 1 or Type 2
                        If MySystemType = "MOT" Then MyFleetMap = If(Data(7) = "1", "SPL", "MOT")
                        If MyFleetMap <> String.Empty Then
                            DeptNode.Tag = ReplaceArray(DeptNode.Tag.ToString, 2, MyFleetMap)
                        End If
                End Select
            Next
        Next

    End Sub

    ''' <summary>
    ''' Matches the previous method, except that type 8 is supported as "P25 Standard Trunk" with
    ''' map "P25S". Those sites keep "P25S", because the per-site override runs only when the type
    ''' is "MOT".
    ''' </summary>
    Private Sub GetSystemType_BCD396XT_BCD996XT(ByVal InNodes As TreeNodeCollection)
        Dim Data() As String

        Dim MySystemType As String = String.Empty
        Dim MyFleetMap As String = String.Empty

        For Each Node As DropDownTreeNode In InNodes

            Data = Node.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)
            Select Case Data(0)
                Case "SIN" ' Systems
                    Select Case Data(2)
                        Case "CNV" ' Conventional
                        Case Else ' Trunked
                            MySystemType = String.Empty
                            MyFleetMap = String.Empty
                            Select Case Data(4)
                                Case "1" ' Motorola
                                    MySystemType = "MOT"
                                    MyFleetMap = "MOT"
                                Case "2" ' EDACS
                                    Select Case Data(5)
                                        Case "10", "11" ' 12.5KHz or 6.25KHz
                                            MySystemType = "EDACS Wide/Narrow"
                                            MyFleetMap = "NARROW"
                                        Case "22"
                                            MySystemType = "EDACS SCAT"
                                        Case Else ' 25KHz
                                            MySystemType = "EDACS Wide/Narrow"
                                            MyFleetMap = "EDC"
                                    End Select
                                Case "3" ' LTR
                                    MySystemType = "LTR"
                                    MyFleetMap = "LTR"
                                Case "8"
                                    ' Because this value is not "MOT", every site of a type-8
                                    ' system receives "P25S" unchanged.
                                    MySystemType = "P25 Standard Trunk"
                                    MyFleetMap = "P25S"
                                Case Else
                                    Message(Me, Convert.ToString("System Type Not Supported By Scanner") + vbCrLf + vbCrLf +
                                                     "Name:  " + Data(3) + vbCrLf +
                                                     "System Type:  " + GetTypeFlavor(Data(4), Data(5)) + vbCrLf +
                                                     "sid:   " + Data(1) + vbCrLf + vbCrLf +
                                                     "Will Import As A Motorola System", False)
                                    MySystemType = "MOT"
                                    MyFleetMap = "MOT"
                            End Select
                            Node.Tag = ReplaceArray(Node.Tag.ToString, 2, MySystemType)
                    End Select
            End Select

            For Each DeptNode As DropDownTreeNode In Node.Nodes
                Data = DeptNode.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)

                Select Case Data(0)
                    Case "SIF" ' Site Trunk Properties
                        ' 800MHz Splinter - Type 1 or Type 2
                        If MySystemType = "MOT" Then MyFleetMap = If(Data(7) = "1", "SPL", "MOT")
                        If MyFleetMap <> String.Empty Then
                            DeptNode.Tag = ReplaceArray(DeptNode.Tag.ToString, 2, MyFleetMap)
                        End If
                End Select
            Next
        Next

    End Sub

    ''' <summary>
    ''' Extends the previous table with type codes 11 and 12, each split by flavor. The site pass is
    ''' the same as before: only "MOT" systems vary per site.
    ''' </summary>
    Private Sub GetSystemType_BCD325P2_BCD996P2(ByVal InNodes As TreeNodeCollection)
        Dim Data() As String

        Dim MySystemType As String = String.Empty
        Dim MyFleetMap As String = String.Empty

        For Each Node As DropDownTreeNode In InNodes

            Data = Node.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)
            Select Case Data(0)
                Case "SIN" ' Systems
                    Select Case Data(2)
                        Case "CNV" ' Conventional
                        Case Else ' Trunked
                            MySystemType = String.Empty
                            MyFleetMap = String.Empty
                            Select Case Data(4)
                                Case "1" ' Motorola
                                    MySystemType = "MOT"
                                    MyFleetMap = "MOT"
                                Case "2" ' EDACS
                                    Select Case Data(5)
                                        Case "10", "11" ' 12.5KHz or 6.25KHz
                                            MySystemType = "EDACS Wide/Narrow"
                                            MyFleetMap = "NARROW"
                                        Case "22"
                                            MySystemType = "EDACS SCAT"
                                        Case Else ' 25KHz
                                            MySystemType = "EDACS Wide/Narrow"
                                            MyFleetMap = "EDC"
                                    End Select
                                Case "3" ' LTR
                                    MySystemType = "LTR"
                                    MyFleetMap = "LTR"
                                Case "8"
                                    MySystemType = "P25 Standard Trunk"
                                    MyFleetMap = "P25S"
                                ' Flavors 36 and 44 become "NXDN IDAS" and 42 or any other flavor
                                ' "NXDN Trunk". The map is "NXDN" in every case, so the sites get
                                ' the same value.
                                Case "11"
                                    Select Case Data(5)
                                        Case "36"
                                            MySystemType = "NXDN IDAS"
                                            MyFleetMap = "NXDN"
                                        Case "42"
                                            MySystemType = "NXDN Trunk"
                                            MyFleetMap = "NXDN"
                                        Case "44"
                                            MySystemType = "NXDN IDAS"
                                            MyFleetMap = "NXDN"
                                        Case Else
                                            MySystemType = "NXDN Trunk"
                                            MyFleetMap = "NXDN"
                                    End Select
                                ' Flavor 43 gives "DMR One-Freq Trunk" with map "DMR"; any other
                                ' flavor gives "MotoTRBO" with map "TRBO".
                                Case "12"
                                    Select Case Data(5)
                                        Case "43"
                                            MySystemType = "DMR One-Freq Trunk"
                                            MyFleetMap = "DMR"
                                        Case Else
                                            MySystemType = "MotoTRBO"
                                            MyFleetMap = "TRBO"
                                    End Select
                                Case Else
                                    Message(Me, Convert.ToString("System Type Not Supported By Scanner") + vbCrLf + vbCrLf +
                                                     "Name:  " + Data(3) + vbCrLf +
                                                     "System Type:  " + GetTypeFlavor(Data(4), Data(5)) + vbCrLf +
                                                     "sid:   " + Data(1) + vbCrLf + vbCrLf +
                                                     "Will Import As A Motorola System", False)
                                    MySystemType = "MOT"
                                    MyFleetMap = "MOT"
                            End Select
                            Node.Tag = ReplaceArray(Node.Tag.ToString, 2, MySystemType)
                    End Select
            End Select

            For Each DeptNode As DropDownTreeNode In Node.Nodes
                Data = DeptNode.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)

                Select Case Data(0)
                    Case "SIF" ' Site Trunk Properties
                        ' 800MHz Splinter - Type 1 or Type 2
                        If MySystemType = "MOT" Then MyFleetMap = If(Data(7) = "1", "SPL", "MOT")
                        If MyFleetMap <> String.Empty Then
                            DeptNode.Tag = ReplaceArray(DeptNode.Tag.ToString, 2, MyFleetMap)
                        End If
                End Select
            Next
        Next

    End Sub

    ''' <summary>
    ''' Uses this family's spellings and the widest type table. Only Motorola and EDACS systems get
    ''' a fleet map, so sites of the other types are left unchanged by the empty-map guard.
    ''' </summary>
    Private Sub GetSystemType_BCD436HP_BCD536HP(ByVal InNodes As TreeNodeCollection)
        Dim Data() As String

        Dim MySystemType As String = String.Empty
        Dim MyFleetMap As String = String.Empty

        For Each Node As DropDownTreeNode In InNodes
            Data = Node.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)
            Select Case Data(0)
                Case "SIN" ' Systems
                    Select Case Data(2)
                        Case "CNV" ' Conventional
                        Case Else ' Trunked
                            MySystemType = String.Empty
                            MyFleetMap = String.Empty
                            Select Case Data(4)
                                Case "1" ' Motorola
                                    ' Both this case and the unsupported fallback use "Motorola",
                                    ' which is the value the site pass tests for.
                                    MySystemType = "Motorola"
                                    MyFleetMap = "Standard"
                                Case "2" ' EDACS
                                    MySystemType = "Edacs"
                                    Select Case Data(5)
                                        Case "10", "11"
                                            MyFleetMap = "Narrow"
                                        Case Else
                                            MyFleetMap = "Wide"
                                    End Select
                                Case "3" ' LTR
                                    ' LTR, P25, NXDN and DMR branches set no fleet map, so their
                                    ' site records keep their existing field 2.
                                    MySystemType = "Ltr"
                                Case "8"
                                    ' Flavor 30 selects "P25X2_TDMA"; every other type-8 flavor is
                                    ' "P25Standard".
                                    Select Case Data(5)
                                        Case "30"
                                            MySystemType = "P25X2_TDMA"
                                        Case Else
                                            MySystemType = "P25Standard"
                                    End Select
                                Case "11"
                                    Select Case Data(5)
                                        Case "36"
                                            MySystemType = "Nxdn_IDAS_D"
                                        Case "42"
                                            MySystemType = "Nxdn_NEXEDGE"
                                        Case "44"
                                            MySystemType = "Nxdn_IDAS_C"
                                        Case Else
                                            MySystemType = "Nxdn"
                                    End Select
                                Case "12"
                                    Select Case Data(5)
                                        Case "43"
                                            MySystemType = "DmrOneFrequency"
                                        Case Else
                                            MySystemType = "MotoTrbo"
                                    End Select
                                Case Else
                                    Message(Me, Convert.ToString("System Type Not Supported By Scanner") + vbCrLf + vbCrLf +
                                                     "Name:  " + Data(3) + vbCrLf +
                                                     "System Type:  " + GetTypeFlavor(Data(4), Data(5)) + vbCrLf +
                                                     "sid:   " + Data(1) + vbCrLf + vbCrLf +
                                                     "Will Import As A Motorola System", False)
                                    MySystemType = "Motorola"
                                    MyFleetMap = "Standard"
                            End Select
                            Node.Tag = ReplaceArray(Node.Tag.ToString, 2, MySystemType)
                    End Select
            End Select

            For Each DeptNode As DropDownTreeNode In Node.Nodes
                Data = DeptNode.Tag.ToString.Split(New String() {",", vbCrLf}, StringSplitOptions.None)

                Select Case Data(0)
                    Case "SIF" ' Site Trunk Properties
                        ' Only Motorola sites are remapped, each to its own splinter or standard value.
                        If MySystemType = "Motorola" Then MyFleetMap = If(Data(7) = "1", "Sprinter", "Standard") ' Motorola Sprinter
                        If MyFleetMap <> String.Empty Then
                            DeptNode.Tag = ReplaceArray(DeptNode.Tag.ToString, 2, MyFleetMap)
                        End If
                End Select
            Next
        Next

    End Sub

    Private Function ConvertFleetmap(ByVal str1 As String) As String
        ' The length is checked on the trimmed text, and any other length returns "00000000"
        ' without looking at the characters.
        If str1.Trim.Length <> 8 Then
            ConvertFleetmap = "00000000"
            Exit Function
        End If

        Dim tmpfleet As String = String.Empty
        ' Each Char is widened to a one-character String so it can be compared with the Case
        ' literals.
        For Each itm As String In str1
            Select Case itm
                Case "A"
                    tmpfleet &= "1"
                Case "B"
                    tmpfleet &= "2"
                Case "C"
                    tmpfleet &= "3"
                Case "D"
                    tmpfleet &= "4"
                Case "E"
                    tmpfleet &= "5"
                Case "F"
                    tmpfleet &= "6"
                Case "G"
                    tmpfleet &= "7"
                Case "H"
                    tmpfleet &= "8"
                Case "I"
                    tmpfleet &= "9"
                Case "J"
                    tmpfleet &= "A"
                Case "K"
                    tmpfleet &= "B"
                Case "M"
                    tmpfleet &= "C"
                Case "O"
                    tmpfleet &= "D"
                Case "Q"
                    tmpfleet &= "E"
                Case Else
                    tmpfleet &= "0"
            End Select
        Next
        ConvertFleetmap = tmpfleet
    End Function

    ''' <summary>
    ''' Sorts comma-separated MHz values into bands and returns a code for the largest count. The
    ''' codes are "1" VHF (25 to just under 320), "2" UHF (320 to 512), "3" or "4" for the two
    ''' 764–893.9999 groups, and "5" 900 (894 to 956). "0" means nothing fell in any band. Values in
    ''' gaps, such as 600, are not counted.
    ''' </summary>
    Private Function AnalyseFreqs(ByVal freqs As String) As String
        ' With this in effect, a failed conversion of an entry does not stop the method; execution
        ' resumes at the next statement.
        On Error Resume Next

        Dim myFreqs() As String = freqs.Split(",")
        Dim myFreq As Double
        ' Integer Nothing is 0, so the counters start at zero, and the "= Nothing" tests below are
        ' zero checks.
        Dim VHF As Integer = Nothing
        Dim UHF As Integer = Nothing
        Dim SeventyEight As Integer = Nothing
        Dim EightEight As Integer = Nothing
        Dim Nine As Integer = Nothing
        For i As Integer = 0 To myFreqs.Length - 1 Step 1
            ' Implicit String-to-Double conversion. An empty input string splits into one empty
            ' entry; when its conversion fails, myFreq stays 0, no band matches, and "0" is
            ' returned.
            myFreq = myFreqs(i)
            If myFreq >= 25 AndAlso myFreq <= 319.9999 Then
                VHF = VHF + 1
            ElseIf myFreq >= 320 AndAlso myFreq <= 512 Then
                UHF = UHF + 1
            ElseIf myFreq >= 764 AndAlso myFreq <= 893.9999 Then
                ' Inside 851.0125–865.98 the formatted length decides the group. For example,
                ' 856.2375 prints as eight characters and counts as SeventyEight, while 856.5
                ' prints as "856.5" and counts as EightEight. Outside that sub-range every value
                ' in this band counts as SeventyEight.
                If myFreq >= 851.0125 AndAlso myFreq <= 865.98 Then
                    If Convert.ToString(myFreq).Length = 8 Then
                        SeventyEight = SeventyEight + 1
                    Else
                        EightEight = EightEight + 1
                    End If
                Else
                    SeventyEight = SeventyEight + 1
                End If
            ElseIf myFreq >= 894 AndAlso myFreq <= 956 Then
                Nine = Nine + 1
            End If
        Next

        ' All counters zero means no entry landed in any band.
        If VHF = Nothing AndAlso UHF = Nothing AndAlso SeventyEight = Nothing AndAlso EightEight = Nothing AndAlso Nine = Nothing Then
            Return "0"
        ElseIf VHF >= UHF AndAlso VHF >= SeventyEight AndAlso VHF >= EightEight AndAlso VHF >= Nine Then
            AnalyseFreqs = "1"
        ElseIf UHF >= VHF AndAlso UHF >= SeventyEight AndAlso UHF >= EightEight AndAlso UHF >= Nine Then
            AnalyseFreqs = "2"
        ElseIf SeventyEight >= VHF AndAlso SeventyEight >= UHF AndAlso SeventyEight >= EightEight AndAlso SeventyEight >= Nine Then
            AnalyseFreqs = "3"
        ElseIf EightEight >= VHF AndAlso EightEight >= UHF AndAlso EightEight >= SeventyEight AndAlso EightEight >= Nine Then
            AnalyseFreqs = "4"
        ElseIf Nine >= VHF AndAlso Nine >= UHF AndAlso Nine >= SeventyEight AndAlso Nine >= EightEight Then
            AnalyseFreqs = "5"
        Else
            AnalyseFreqs = "0"
        End If
    End Function

End Class
