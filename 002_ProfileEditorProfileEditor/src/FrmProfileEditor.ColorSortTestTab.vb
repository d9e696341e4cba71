' Builds a diagnostic tab of colour swatch rows that compares the non-system KnownColor names with
' the entries returned by ColorItemList.GetSentinelParameterTable, and shows how several comparer
' classes order them. ColorSortTest collects the names, sorts them with ColorComparer1 or
' ColorComparer2, and then puts eleven fixed names in front. It pairs the names with table
' entries, held as three-element Object arrays of (trimmed szHpdb, trimmed szDisp, color_code), so
' that comparers and drawing loops can read them by index. Every result is a Label, DMLabel or
' PictureBox added straight to tabPageColorSortTest at a fixed y position. Nothing is returned or
' kept, so a second call stacks a second copy of each control on top of the first.
Imports System.ComponentModel
Imports System.IO
Imports System.Xml
Imports Microsoft.Win32

Partial Public Class FrmProfileEditor
    Inherits BaseForm

    ''' <summary>
    ''' Draws the test rows in order from top to bottom (y = 20 to 450), with a caption label 20
    ''' pixels above each row; moving a row means changing both its caption and its swatch y values.
    ''' </summary>
    Private Sub ColorSortTest()

        ' Holds KnownColor names: the sorted non-fixed names first, then, after the inserts below,
        ' the eleven fixed names in front of them.
        Dim test0 As New List(Of String)

        ' GetValues returns every member of the KnownColor enum, including the system UI colours
        ' that are filtered out next.
        For Each c As System.Drawing.KnownColor In System.Enum.GetValues(GetType(System.Drawing.KnownColor))
            Dim colorName As System.Drawing.Color = System.Drawing.Color.FromKnownColor(c)
            ' System colours such as window or control backgrounds take their values from the
            ' desktop settings, so they are left out of the sort.
            If colorName.IsSystemColor Then
                Continue For
            End If
            ' Transparent is not a system colour but has zero alpha, so it would draw an invisible
            ' swatch.
            If colorName.Name = "Transparent" Then Continue For
            Dim encolor As String = colorName.Name
            Select Case encolor
                ' The eleven fixed names are kept out of the sort so that they cannot land in the
                ' middle; they are put back at the front after sorting.
                Case "Aqua", "DeepSkyBlue", "Blue", "Lime", "Green", "Yellow", "Orange", "Violet", "Red", "Black", "White"
                    Continue For
            End Select
            test0.Add(colorName.Name)

        Next

        ' ColorComparer1 compares the name strings; the order it gives is whatever that class
        ' defines.
        test0.Sort(New ColorComparer1)

        ' Each Insert at index 0 pushes the earlier ones right, so inserting White first and Aqua
        ' last leaves the order Aqua, DeepSkyBlue, Blue, Lime, Green, Yellow, Orange, Violet, Red,
        ' Black, White at indices 0 to 10; for example, after the first two inserts Black is at 0
        ' and White at 1.
        test0.Insert(0, "White")
        test0.Insert(0, "Black")
        test0.Insert(0, "Red")
        test0.Insert(0, "Violet")
        test0.Insert(0, "Orange")
        test0.Insert(0, "Yellow")
        test0.Insert(0, "Green")
        test0.Insert(0, "Lime")
        test0.Insert(0, "Blue")
        test0.Insert(0, "DeepSkyBlue")
        test0.Insert(0, "Aqua")

        ' Collects (szHpdb, szDisp, color_code) triples for table entries whose display name
        ' matches a Windows name, in the order of test0; names with no match go to notfoundtest0
        ' instead.
        Dim test0colors As New List(Of Object())
        Dim notfoundtest0 As New List(Of String)


        ' Scans the whole table for each name, so the cost grows with both list sizes; the first
        ' table entry whose trimmed szDisp equals the name wins, and later duplicates are ignored.
        For Each colorText In test0
            Dim found As Boolean = False
            For Each item As ColorParameterTable In ColorItemList.GetSentinelParameterTable
                ' The comparison is an ordinal, case-sensitive string compare, so "aqua" in the
                ' table would not match "Aqua".
                If colorText = item.szDisp.Trim Then
                    test0colors.Add(New Object() {item.szHpdb.Trim, item.szDisp.Trim, item.color_code})
                    found = True
                    Exit For
                End If
            Next
            If found = False Then
                notfoundtest0.Add(colorText)
            End If
        Next

        ' Row 1 shows the Windows names that have no table entry, each as a text label coloured by
        ' its own KnownColor.
        Dim l0 As New Label
        l0.Text = "Windows colors names not found in Sentinel"
        l0.Location = New Point(10, 20)
        l0.AutoSize = True
        Me.tabPageColorSortTest.Controls.Add(l0)
        Dim rects0(notfoundtest0.Count) As DMLabel
        ' Running x position; each label starts 5 pixels after the right edge of the one before
        ' it, because AutoSize widths vary with the text.
        Dim rleft0 As Integer = 10
        For idx As Integer = 0 To notfoundtest0.Count - 1
            rects0(idx) = New DMLabel
            ' Str adds a leading space for non-negative numbers, so index 3 gives the name "rect
            ' 3"; the same names are reused in every row.
            rects0(idx).Name = "rect" + Str(idx)
            ' The names come from the KnownColor enum, so FromName resolves each one to its real
            ' colour.
            rects0(idx).BackColor = Color.FromName(notfoundtest0(idx))
            rects0(idx).Location = New Point(rleft0, 40)
            rects0(idx).AutoSize = True
            rects0(idx).Visible = True
            rects0(idx).Text = notfoundtest0(idx)
            rects0(idx).ForeColor = Color.Black
            rects0(idx).TextAlign = ContentAlignment.MiddleCenter
            Me.tabPageColorSortTest.Controls.Add(rects0(idx))
            ' Right is read after the control is added with AutoSize on, so the width used is the
            ' one computed for the label's text.
            rleft0 = rects0(idx).Right + 5
        Next

        ' Now find Sentinel items not found in Windows Colors

        Dim l01 As New DMLabel
        ' Row 2 lists table entries whose display name is not among the Windows names.
        l01.Text = "Sentinel color names not found in Windows"
        l01.Location = New Point(10, 70)
        l01.AutoSize = True
        Me.tabPageColorSortTest.Controls.Add(l01)

        ' Holds untrimmed (szHpdb, szDisp, color_code) triples, unlike the trimmed triples built
        ' from the table elsewhere.
        Dim sentinelnotfound As New List(Of Object())

        For Each item As ColorParameterTable In ColorItemList.GetSentinelParameterTable
            Dim found As Boolean = False
            For Each colorText In test0
                ' szDisp is compared as stored, without Trim, so an entry padded with spaces
                ' counts as not found here even when it matched in the trimmed search above.
                If item.szDisp = colorText Then
                    found = True
                    Exit For
                End If
            Next
            If found = False Then
                ' Table order is kept; this list is appended to the matched colours for row 3.
                sentinelnotfound.Add(New Object() {item.szHpdb, item.szDisp, item.color_code})
            End If

        Next


        ' Same left-to-right AutoSize layout as row 1, reset to x = 10 for the new row.
        Dim rects01(sentinelnotfound.Count) As DMLabel
        rleft0 = 10
        For idx As Integer = 0 To sentinelnotfound.Count - 1
            rects01(idx) = New DMLabel
            rects01(idx).Name = "rect" + Str(idx)
            ' color_code must hold a Color; any other boxed type makes this cast throw
            ' InvalidCastException.
            rects01(idx).BackColor = CType(sentinelnotfound(idx)(2), Color)
            rects01(idx).Location = New Point(rleft0, 90)
            rects01(idx).AutoSize = True
            rects01(idx).Visible = True
            ' Element 1 is the display name, shown as the label text over its own colour.
            rects01(idx).Text = sentinelnotfound(idx)(1).ToString
            rects01(idx).ForeColor = Color.Black
            rects01(idx).TextAlign = ContentAlignment.MiddleCenter
            Me.tabPageColorSortTest.Controls.Add(rects01(idx))
            rleft0 = rects01(idx).Right + 5
            For Each colorText In test0
                Dim testcolor As Color = Color.FromName(colorText)
                If testcolor = rects01(idx).BackColor Then
                End If
            Next
        Next

        ' Row 3 shows the table colours in Windows-name order, followed by the unmatched table
        ' entries.
        Dim l1 As New Label
        l1.Text = "Test 1"
        l1.Location = New Point(10, 130)
        l1.AutoSize = True
        Me.tabPageColorSortTest.Controls.Add(l1)

        ' AddRange appends, so the unmatched entries follow all matched ones in the order they
        ' appear in the table.
        test0colors.AddRange(sentinelnotfound.ToArray)

        ' The swatches use the table's color_code rather than the Windows colour, so a table entry
        ' whose name matches but whose value differs shows up here as a visible difference from
        ' row 4.
        Dim rects1(test0colors.Count) As PictureBox
        For idx As Integer = 0 To test0colors.Count - 1
            rects1(idx) = New PictureBox
            rects1(idx).Name = "rect" + Str(idx)
            rects1(idx).BackColor = CType(test0colors(idx)(2), Color)
            ' The swatches are 9 pixels wide at 10-pixel steps, so x = 10 * idx + 10 leaves a
            ' 1-pixel gap; for example, index 0 is at x = 10 and index 5 at x = 60.
            rects1(idx).Location = New Point(10 * idx + 10, 150)
            rects1(idx).Size = New Size(9, 20)
            rects1(idx).Visible = True
            Me.tabPageColorSortTest.Controls.Add(rects1(idx))
            Dim szHpdb As String = CType(test0colors(idx)(0), String)
            Dim szDisp As String = CType(test0colors(idx)(1), String)
            Dim color_code As Color = CType(test0colors(idx)(2), Color)
        Next

        '==========================================================================================

        Dim l12 As New List(Of String) ' name
        ' Rebuilds the same filtered name list as test0, so row 4 shows the Windows colours
        ' themselves in ColorComparer1 order.
        For Each co As System.Drawing.KnownColor In System.Enum.GetValues(GetType(System.Drawing.KnownColor))
            Dim colorName As System.Drawing.Color = System.Drawing.Color.FromKnownColor(co)
            If colorName.IsSystemColor Then
                Continue For
            End If
            If colorName.Name = "Transparent" Then Continue For
            Dim encolor As String = colorName.Name
            Select Case encolor
                Case "Aqua", "DeepSkyBlue", "Blue", "Lime", "Green", "Yellow", "Orange", "Violet", "Red", "Black", "White"
                    Continue For
            End Select
            l12.Add(colorName.Name)
        Next


        ' Same comparer as test0, so the order of l12 equals the original order of test0.
        l12.Sort(New ColorComparer1)

        ' Same reverse-order prepend as before, putting the eleven fixed names at indices 0 to 10.
        l12.Insert(0, "White")
        l12.Insert(0, "Black")
        l12.Insert(0, "Red")
        l12.Insert(0, "Violet")
        l12.Insert(0, "Orange")
        l12.Insert(0, "Yellow")
        l12.Insert(0, "Green")
        l12.Insert(0, "Lime")
        l12.Insert(0, "Blue")
        l12.Insert(0, "DeepSkyBlue")
        l12.Insert(0, "Aqua")

        Dim l2 As New Label
        l2.Text = "Test 2"
        l2.Location = New Point(10, 180)
        l2.AutoSize = True
        Me.tabPageColorSortTest.Controls.Add(l2)

        Dim rects2(l12.Count) As PictureBox
        For idx As Integer = 0 To l12.Count - 1
            rects2(idx) = New PictureBox
            rects2(idx).Name = "rect" + Str(idx)
            ' The colour comes from the Windows name, not from the table, which makes this row the
            ' reference for row 3.
            rects2(idx).BackColor = Color.FromName(l12(idx))
            rects2(idx).Location = New Point(10 * idx + 10, 200)
            rects2(idx).Size = New Size(9, 20)
            rects2(idx).Visible = True
            Me.tabPageColorSortTest.Controls.Add(rects2(idx))
        Next

        ' A third copy of the filtered name list, sorted with a different comparer so it can be
        ' set against row 4.
        Dim colors As New List(Of String)

        For Each co As System.Drawing.KnownColor In System.Enum.GetValues(GetType(System.Drawing.KnownColor))
            Dim colorName As System.Drawing.Color = System.Drawing.Color.FromKnownColor(co)
            If colorName.IsSystemColor Then
                Continue For
            End If
            If colorName.Name = "Transparent" Then Continue For
            Dim encolor As String = colorName.Name
            Select Case encolor
                Case "Aqua", "DeepSkyBlue", "Blue", "Lime", "Green", "Yellow", "Orange", "Violet", "Red", "Black", "White"
                    Continue For
            End Select
            colors.Add(colorName.Name)
        Next


        ' ColorComparer2 gets the same string input as ColorComparer1, so any difference between
        ' rows 4 and 5 comes from the comparer alone.
        colors.Sort(New ColorComparer2)


        ' The fixed names are prepended again, so only the part after index 10 differs between
        ' rows 4 and 5.
        colors.Insert(0, "White")
        colors.Insert(0, "Black")
        colors.Insert(0, "Red")
        colors.Insert(0, "Violet")
        colors.Insert(0, "Orange")
        colors.Insert(0, "Yellow")
        colors.Insert(0, "Green")
        colors.Insert(0, "Lime")
        colors.Insert(0, "Blue")
        colors.Insert(0, "DeepSkyBlue")
        colors.Insert(0, "Aqua")


        Dim l3 As New Label
        l3.Text = "Test 3"
        l3.Location = New Point(10, 230)
        l3.AutoSize = True
        Me.tabPageColorSortTest.Controls.Add(l3)

        Dim rects3(colors.Count) As PictureBox
        For idx As Integer = 0 To colors.Count - 1
            rects3(idx) = New PictureBox
            rects3(idx).Name = "rect" + Str(idx)
            rects3(idx).BackColor = Color.FromName(colors(idx))
            rects3(idx).Location = New Point(10 * idx + 10, 250)
            rects3(idx).Size = New Size(9, 20)
            rects3(idx).Visible = True
            Me.tabPageColorSortTest.Controls.Add(rects3(idx))
        Next

        '=========================================================================================
        Dim lXML As New List(Of Object())

        ' From here on, the rows are built from the table entries rather than from the Windows
        ' names; the eleven fixed display names are skipped so they can be prepended as literals.
        For Each item As ColorParameterTable In ColorItemList.GetSentinelParameterTable
            Select Case item.szDisp.Trim
                Case "Aqua", "DeepSkyBlue", "Blue", "Lime", "Green", "Yellow", "Orange", "Violet", "Red", "Black", "White"
                    Continue For
            End Select
            ' Both strings are trimmed, so the comparers and later matching see values without
            ' padding.
            lXML.Add(New Object() {item.szHpdb.Trim, item.szDisp.Trim, item.color_code})
        Next

        ' ColorComparer3 sorts whole triples, so it can use the hex ID, the name or the colour at
        ' indices 0 to 2.
        lXML.Sort(New ColorComparer3)

        'NB these must match Sentinel XML Param file ID and Color Name
        lXML.Insert(0, {"ffffff", "White", Color.FromArgb(255, 255, 255)})
        ' In each literal, the six-digit ID is the three FromArgb channels written as hex pairs;
        ' for example, "e780e7" is e7, 80, e7, which is 231, 128, 231.
        lXML.Insert(0, {"000000", "Black", Color.FromArgb(000, 0, 0)})
        lXML.Insert(0, {"ff0000", "Red", Color.FromArgb(255, 0, 0)})
        lXML.Insert(0, {"e780e7", "Violet", Color.FromArgb(231, 128, 231)})
        lXML.Insert(0, {"ffa100", "Orange", Color.FromArgb(255, 161, 0)})
        lXML.Insert(0, {"ffff00", "Yellow", Color.FromArgb(255, 255, 000)})
        lXML.Insert(0, {"007f00", "Green", Color.FromArgb(0, 127, 0)})
        lXML.Insert(0, {"00ff00", "Lime", Color.FromArgb(000, 255, 0)})
        lXML.Insert(0, {"0000ff", "Blue", Color.FromArgb(0, 0, 255)})
        lXML.Insert(0, {"00bdff", "DeepSkyBlue", Color.FromArgb(0, 189, 255)})
        ' After the last insert, the fixed block again fills indices 0 to 10 in the same order as
        ' the name lists, now carrying its own colour values.
        lXML.Insert(0, {"00fbf7", "Aqua", Color.FromArgb(0, 251, 247)})

        Dim l4 As New Label
        l4.Text = "Test 4"
        l4.Location = New Point(10, 280)
        l4.AutoSize = True
        Me.tabPageColorSortTest.Controls.Add(l4)

        ' Row 6 draws the ColorComparer3 order from each triple's colour.
        Dim rects4(lXML.Count) As PictureBox
        For idx As Integer = 0 To lXML.Count - 1
            rects4(idx) = New PictureBox
            rects4(idx).Name = "rect" + Str(idx)
            rects4(idx).BackColor = CType(lXML(idx)(2), Color)
            rects4(idx).Location = New Point(10 * idx + 10, 300)
            rects4(idx).Size = New Size(9, 20)
            rects4(idx).Visible = True
            Me.tabPageColorSortTest.Controls.Add(rects4(idx))
            Dim szHpdb As String = CType(lXML(idx)(0), String)
            Dim szDisp As String = CType(lXML(idx)(1), String)
            Dim color_code As Color = CType(lXML(idx)(2), Color)
        Next

        '============================================================================================
        Dim l5 As New Label
        l5.Text = "Test 5 - Code from https://stackoverflow.com/questions/72470296/c-sharp-better-ways-to-sort-a-list-of-colors"
        l5.Location = New Point(10, 330)
        l5.AutoSize = True
        Me.tabPageColorSortTest.Controls.Add(l5)

        ' The same filtered, trimmed triples as lXML, rebuilt so a different comparer can sort its
        ' own copy.
        Dim l52 As New List(Of Object())
        For Each item As ColorParameterTable In ColorItemList.GetSentinelParameterTable
            Select Case item.szDisp.Trim
                Case "Aqua", "DeepSkyBlue", "Blue", "Lime", "Green", "Yellow", "Orange", "Violet", "Red", "Black", "White"
                    Continue For
            End Select
            l52.Add(New Object() {item.szHpdb.Trim, item.szDisp.Trim, item.color_code})
        Next

        ' ColorRampComparer1 receives Object() triples, so it must read the colour from index 2 of
        ' each element.
        l52.Sort(New ColorRampComparer1)

        'NB these must match Sentinel XML Param file ID and Color Name
        l52.Insert(0, {"ffffff", "White", Color.FromArgb(255, 255, 255)})
        l52.Insert(0, {"000000", "Black", Color.FromArgb(000, 0, 0)})
        l52.Insert(0, {"ff0000", "Red", Color.FromArgb(255, 0, 0)})
        l52.Insert(0, {"e780e7", "Violet", Color.FromArgb(231, 128, 231)})
        l52.Insert(0, {"ffa100", "Orange", Color.FromArgb(255, 161, 0)})
        l52.Insert(0, {"ffff00", "Yellow", Color.FromArgb(255, 255, 000)})
        l52.Insert(0, {"007f00", "Green", Color.FromArgb(0, 127, 0)})
        l52.Insert(0, {"00ff00", "Lime", Color.FromArgb(000, 255, 0)})
        l52.Insert(0, {"0000ff", "Blue", Color.FromArgb(0, 0, 255)})
        l52.Insert(0, {"00bdff", "DeepSkyBlue", Color.FromArgb(0, 189, 255)})
        l52.Insert(0, {"00fbf7", "Aqua", Color.FromArgb(0, 251, 247)})
        ' a few adjustments to get the colors side by side as I would expect
        l52.RemoveAt(11)
        ' The RemoveAt above drops index 11, the first sorted entry right after the fixed block;
        ' this literal then goes in at index 143. That needs at least 143 entries left after the
        ' removal, or Insert throws ArgumentOutOfRangeException. Both positions depend on the
        ' table size and the comparer's order.
        l52.Insert(143, {"8c6fd6", "MediumPurple", Color.FromArgb(140, 111, 214)}) ' Moved up from 165

        ' Row 7 draws the adjusted ColorRampComparer1 order.
        Dim rectsA(l52.Count) As PictureBox
        For idx As Integer = 0 To l52.Count - 1
            rectsA(idx) = New PictureBox
            rectsA(idx).Name = "rect" + Str(idx)
            rectsA(idx).BackColor = CType(l52(idx)(2), Color)
            rectsA(idx).Location = New Point(10 * idx + 10, 350)
            rectsA(idx).Size = New Size(9, 20)
            rectsA(idx).Visible = True
            Me.tabPageColorSortTest.Controls.Add(rectsA(idx))
            Dim szHpdb As String = CType(l52(idx)(0), String)
            Dim szDisp As String = CType(l52(idx)(1), String)
            Dim color_code As Color = CType(l52(idx)(2), Color)
        Next

        '==========================================================================================
        ' code from stackoverflow for description of colors

        Dim l6 As New Label
        l6.Text = "Test 6 - USING - Code from https://stackoverflow.com/questions/72470296/c-sharp-better-ways-to-sort-a-list-of-colors"
        l6.Location = New Point(10, 380)
        l6.AutoSize = True
        Me.tabPageColorSortTest.Controls.Add(l6)

        ' Another fresh copy of the filtered triples, so row 8 does not depend on the changes made
        ' to l52.
        Dim l62 As New List(Of Object())
        For Each item As ColorParameterTable In ColorItemList.GetSentinelParameterTable
            Select Case item.szDisp.Trim
                Case "Aqua", "DeepSkyBlue", "Blue", "Lime", "Green", "Yellow", "Orange", "Violet", "Red", "Black", "White"
                    Continue For
            End Select
            l62.Add(New Object() {item.szHpdb.Trim, item.szDisp.Trim, item.color_code})
        Next

        ' ColorRampComparer2 sorts the same input as row 7, so differences between the two rows
        ' come from the comparer.
        l62.Sort(New ColorRampComparer2)

        'NB these must match Sentinel XML Param file ID and Color Name
        l62.Insert(0, {"ffffff", "White", Color.FromArgb(255, 255, 255)})
        l62.Insert(0, {"000000", "Black", Color.FromArgb(000, 0, 0)})
        l62.Insert(0, {"ff0000", "Red", Color.FromArgb(255, 0, 0)})
        l62.Insert(0, {"e780e7", "Violet", Color.FromArgb(231, 128, 231)})
        l62.Insert(0, {"ffa100", "Orange", Color.FromArgb(255, 161, 0)})
        l62.Insert(0, {"ffff00", "Yellow", Color.FromArgb(255, 255, 000)})
        l62.Insert(0, {"007f00", "Green", Color.FromArgb(0, 127, 0)})
        l62.Insert(0, {"00ff00", "Lime", Color.FromArgb(000, 255, 0)})
        l62.Insert(0, {"0000ff", "Blue", Color.FromArgb(0, 0, 255)})
        l62.Insert(0, {"00bdff", "DeepSkyBlue", Color.FromArgb(0, 189, 255)})
        l62.Insert(0, {"00fbf7", "Aqua", Color.FromArgb(0, 251, 247)})

        ' a few adjustments to get the colors side by side as I would expect
        l62.RemoveAt(11)
        ' Same RemoveAt(11) as in row 7, but the literal goes in at index 22, which only needs 22
        ' entries after the removal.
        l62.Insert(22, {"8c6fd6", "MediumPurple", Color.FromArgb(140, 111, 214)}) ' Moved up from 165

        Dim rectsB(l62.Count) As PictureBox
        For idx As Integer = 0 To l62.Count - 1
            rectsB(idx) = New PictureBox
            rectsB(idx).Name = "rect" + Str(idx)
            rectsB(idx).BackColor = CType(l62(idx)(2), Color)
            rectsB(idx).Location = New Point(10 * idx + 10, 400)
            rectsB(idx).Size = New Size(9, 20)
            rectsB(idx).Visible = True
            Me.tabPageColorSortTest.Controls.Add(rectsB(idx))
            Dim szHpdb As String = CType(l62(idx)(0), String)
            Dim szDisp As String = CType(l62(idx)(1), String)
            Dim color_code As Color = CType(l62(idx)(2), Color)
        Next

        '=========================================================================================
        ' Objectively perfectly sorted

        Dim l7 As New Label
        ' Row 9 draws a hand-ordered list instead of a sorted one.
        l7.Text = "Test 7 - Exactly same as Visual Studio"
        l7.Location = New Point(10, 430)
        l7.AutoSize = True
        Me.tabPageColorSortTest.Controls.Add(l7)

        ' Copied from list of color names in VS and ChatGPT conversion of name to Color 
        Dim l1Color As New List(Of System.Drawing.Color)

        ' The first eleven entries repeat the fixed block in the same order, so this row lines up
        ' with the others at indices 0 to 10.
        l1Color.Add(Color.Aqua)
        l1Color.Add(Color.DeepSkyBlue)
        l1Color.Add(Color.Blue)
        l1Color.Add(Color.Lime)
        l1Color.Add(Color.Green)
        l1Color.Add(Color.Yellow)
        l1Color.Add(Color.Orange)
        l1Color.Add(Color.Violet)
        l1Color.Add(Color.Red)
        l1Color.Add(Color.Black)
        l1Color.Add(Color.White)
        l1Color.Add(Color.DimGray)
        l1Color.Add(Color.Gray)
        l1Color.Add(Color.DarkGray)
        l1Color.Add(Color.Silver)
        l1Color.Add(Color.LightGray)
        l1Color.Add(Color.Gainsboro)
        l1Color.Add(Color.WhiteSmoke)
        l1Color.Add(Color.RosyBrown)
        l1Color.Add(Color.IndianRed)
        l1Color.Add(Color.Brown)
        l1Color.Add(Color.Firebrick)
        l1Color.Add(Color.LightCoral)
        l1Color.Add(Color.Maroon)
        l1Color.Add(Color.DarkRed)
        l1Color.Add(Color.Snow)
        l1Color.Add(Color.MistyRose)
        l1Color.Add(Color.Salmon)
        l1Color.Add(Color.Tomato)
        l1Color.Add(Color.DarkSalmon)
        l1Color.Add(Color.Coral)
        l1Color.Add(Color.OrangeRed)
        l1Color.Add(Color.LightSalmon)
        l1Color.Add(Color.Sienna)
        l1Color.Add(Color.SeaShell)
        l1Color.Add(Color.Chocolate)
        l1Color.Add(Color.SaddleBrown)
        l1Color.Add(Color.SandyBrown)
        l1Color.Add(Color.PeachPuff)
        l1Color.Add(Color.Peru)
        l1Color.Add(Color.Linen)
        l1Color.Add(Color.Bisque)
        l1Color.Add(Color.DarkOrange)
        l1Color.Add(Color.BurlyWood)
        l1Color.Add(Color.Tan)
        l1Color.Add(Color.AntiqueWhite)
        l1Color.Add(Color.NavajoWhite)
        l1Color.Add(Color.BlanchedAlmond)
        l1Color.Add(Color.PapayaWhip)
        l1Color.Add(Color.Moccasin)
        l1Color.Add(Color.Wheat)
        l1Color.Add(Color.OldLace)
        l1Color.Add(Color.FloralWhite)
        l1Color.Add(Color.DarkGoldenrod)
        l1Color.Add(Color.Goldenrod)
        l1Color.Add(Color.Cornsilk)
        l1Color.Add(Color.Gold)
        l1Color.Add(Color.Khaki)
        l1Color.Add(Color.LemonChiffon)
        l1Color.Add(Color.PaleGoldenrod)
        l1Color.Add(Color.DarkKhaki)
        l1Color.Add(Color.Beige)
        l1Color.Add(Color.LightGoldenrodYellow)
        l1Color.Add(Color.Olive)
        l1Color.Add(Color.LightYellow)
        l1Color.Add(Color.Ivory)
        l1Color.Add(Color.YellowGreen)
        l1Color.Add(Color.DarkOliveGreen)
        l1Color.Add(Color.GreenYellow)
        l1Color.Add(Color.Chartreuse)
        l1Color.Add(Color.LawnGreen)
        l1Color.Add(Color.DarkSeaGreen)
        l1Color.Add(Color.ForestGreen)
        l1Color.Add(Color.LimeGreen)
        l1Color.Add(Color.LightGreen)
        l1Color.Add(Color.PaleGreen)
        l1Color.Add(Color.DarkGreen)
        l1Color.Add(Color.Honeydew)
        l1Color.Add(Color.SeaGreen)
        l1Color.Add(Color.MediumSeaGreen)
        l1Color.Add(Color.SpringGreen)
        l1Color.Add(Color.MintCream)
        l1Color.Add(Color.MediumSpringGreen)
        l1Color.Add(Color.MediumAquamarine)
        l1Color.Add(Color.Aquamarine)
        l1Color.Add(Color.Turquoise)
        l1Color.Add(Color.LightSeaGreen)
        l1Color.Add(Color.MediumTurquoise)
        l1Color.Add(Color.DarkSlateGray)
        l1Color.Add(Color.PaleTurquoise)
        l1Color.Add(Color.Teal)
        l1Color.Add(Color.DarkCyan)
        l1Color.Add(Color.Cyan)
        l1Color.Add(Color.LightCyan)
        l1Color.Add(Color.Azure)
        l1Color.Add(Color.DarkTurquoise)
        l1Color.Add(Color.CadetBlue)
        l1Color.Add(Color.PowderBlue)
        l1Color.Add(Color.LightBlue)
        l1Color.Add(Color.SkyBlue)
        l1Color.Add(Color.LightSkyBlue)
        l1Color.Add(Color.SteelBlue)
        l1Color.Add(Color.AliceBlue)
        l1Color.Add(Color.DodgerBlue)
        l1Color.Add(Color.SlateGray)
        l1Color.Add(Color.LightSlateGray)
        l1Color.Add(Color.LightSteelBlue)
        l1Color.Add(Color.CornflowerBlue)
        l1Color.Add(Color.RoyalBlue)
        l1Color.Add(Color.MidnightBlue)
        l1Color.Add(Color.Lavender)
        l1Color.Add(Color.Navy)
        l1Color.Add(Color.DarkBlue)
        l1Color.Add(Color.MediumBlue)
        l1Color.Add(Color.GhostWhite)
        l1Color.Add(Color.SlateBlue)
        l1Color.Add(Color.DarkSlateBlue)
        l1Color.Add(Color.MediumSlateBlue)
        l1Color.Add(Color.MediumPurple)
        l1Color.Add(Color.BlueViolet)
        l1Color.Add(Color.Indigo)
        l1Color.Add(Color.DarkOrchid)
        l1Color.Add(Color.DarkViolet)
        l1Color.Add(Color.MediumOrchid)
        l1Color.Add(Color.Thistle)
        l1Color.Add(Color.Plum)
        l1Color.Add(Color.Purple)
        l1Color.Add(Color.DarkMagenta)
        l1Color.Add(Color.Fuchsia)
        l1Color.Add(Color.Magenta)
        l1Color.Add(Color.Orchid)
        l1Color.Add(Color.MediumVioletRed)
        l1Color.Add(Color.DeepPink)
        l1Color.Add(Color.HotPink)
        l1Color.Add(Color.LavenderBlush)
        l1Color.Add(Color.PaleVioletRed)
        l1Color.Add(Color.Crimson)
        l1Color.Add(Color.Pink)
        l1Color.Add(Color.LightPink)


        ' Each swatch uses the Color value as listed, with no table lookup, so the row shows the
        ' Windows values in this fixed order.
        Dim rectsC(l1Color.Count) As PictureBox
        For idx As Integer = 0 To l1Color.Count - 1
            rectsC(idx) = New PictureBox
            rectsC(idx).Name = "rect" + Str(idx)
            rectsC(idx).BackColor = l1Color(idx)
            rectsC(idx).Location = New Point(10 * idx + 10, 450)
            rectsC(idx).Size = New Size(9, 20)
            rectsC(idx).Visible = True
            Me.tabPageColorSortTest.Controls.Add(rectsC(idx))
        Next

        ' Collects the table triples in the order of the hand-made list; list colours with no
        ' table match are not added, so the indices here can fall behind those of l1Color.
        Dim l7colors As New List(Of Object())

        ' szKnown is reset for each colour, so an alias from an earlier colour cannot carry over.
        For Each listColor In l1Color
            Dim szKnown As String = String.Empty
            ' Gives a list colour equal to one of these ARGB values an alias that is also tried
            ' against the table's display names; if several lines match, the last assignment wins.
            If listColor = Color.FromArgb(214, 8, 0) Then szKnown = "DarkBrown"
            If listColor = Color.FromArgb(214, 132, 24) Then szKnown = "CoolCopper"
            If listColor = Color.FromArgb(181, 165, 66) Then szKnown = "Brass"
            If listColor = Color.FromArgb(107, 140, 33) Then szKnown = "OliveRed"
            If listColor = Color.FromArgb(189, 239, 222) Then szKnown = "Cornflower"
            If listColor = Color.FromArgb(8, 173, 222) Then szKnown = "RichBlue"
            If listColor = Color.FromArgb(189, 0, 222) Then szKnown = "Copper"
            If listColor = Color.FromArgb(247, 206, 222) Then szKnown = "Feldspar"

            ' The loop ends at the first table entry that matches, either by the colour's Name or
            ' by its alias.
            Dim found As Boolean = False
            For Each item As ColorParameterTable In ColorItemList.GetSentinelParameterTable
                ' The String.Empty check stops an empty alias from matching a table entry with an
                ' empty szDisp; szDisp is compared here without Trim, but the stored triple is
                ' trimmed.
                If listColor.Name = item.szDisp OrElse (szKnown <> String.Empty AndAlso szKnown = item.szDisp) Then
                    l7colors.Add(New Object() {item.szHpdb.Trim, item.szDisp.Trim, item.color_code})
                    found = True
                    Exit For
                End If
            Next

            If found = False Then
            End If
        Next


        ' Reads each triple back into typed locals; the casts throw if element 0 or 1 is not a
        ' String, or element 2 is not a Color.
        For idx As Integer = 0 To l7colors.Count - 1
            Dim szHpdb As String = CType(l7colors(idx)(0), String)
            Dim szDisp As String = CType(l7colors(idx)(1), String)
            Dim color_code As Color = CType(l7colors(idx)(2), Color)
        Next

    End Sub

End Class
