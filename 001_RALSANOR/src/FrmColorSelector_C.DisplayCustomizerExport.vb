' Builds an XML color-customizer document for seven display screens and writes it to a file when a
' button is clicked. For each screen the handler picks a layout key and a table of sample points.
' It asks DisplaySDSCommon.GetSetSDSColors for the text and back colors at each point in turn and
' appends one Item element per point. One counter walks the point table and goes back to zero at
' the start of every screen, so the order of the Item lines has to match the order of the points
' in the table. Nothing reaches the disk until the whole string is built.
Imports System.Xml

Partial Friend Class FrmColorSelector_C
	Inherits BaseForm

    ''' <summary>
    ''' Runs synchronously on the click: 315 color lookups, then one file write. The count is 40
    ''' items in each of the two Simple screens, 50 in each of the two Detail screens and 45 in each
    ''' of Search, Weather and Tone out (2×40 + 2×50 + 3×45 = 315). The write is the last statement,
    ''' so an exception from any lookup or point index ends the handler before the file is touched.
    ''' Any file already at the target path is then left as it was.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        ' A StringBuilder joins the 315 item lines and the headers without making a new string for
        ' each Append, and ToString is called only once, at the write. Every line ends with
        ' vbCrLf, so the file uses Windows line endings. The only exception is the closing root
        ' tag, which gets no line break.
        Dim xml As New Text.StringBuilder

        ' The declaration claims UTF-8. File.WriteAllText with no encoding argument writes UTF-8
        ' without a byte order mark, so the bytes on disk agree with this header. If the write is
        ' changed to pass a different Encoding, this header has to change with it.
        xml.Append("<?xml version=""1.0"" encoding=""utf-8""?>" + vbCrLf)
        ' Root element. Its Model and FileType values are fixed literals that mark what kind of
        ' file this is. The element name is kept exactly as written, because the closing tag at
        ' the end of the method must match it character for character for the document to parse.
        xml.Append("<UndienScanner Model=""SDS100"" FileType=""DisplayCustomizer"">" + vbCrLf)
        ' First of seven Screen blocks. Each block is an opening Screen tag, a run of Item lines
        ' and a closing tag, and a new block opens only after the previous one is closed, so
        ' Screen elements never nest. File order is SimpleConventional, SimpleTrunk,
        ' DetailConventional, DetailTrunk, Search, Weather, Tone out, with layout keys 1, 6, 2, 7,
        ' 3, 4 and 5 in that order. The keys therefore do not rise through the file.
        xml.Append("    <Screen Name=""SimpleConventional"">" + vbCrLf)

        ' Receives the array returned by each lookup. Every call overwrites it, and the Append
        ' right after reads index 0 into Text and index 1 into Back. The array must hold at least
        ' two elements, and any further elements are ignored. Each lookup has to stay directly
        ' before its own Append; otherwise an item would be written with the colors of the item
        ' before it.
        Dim colors() As String


        ' Position in the current screen's point table. It goes up by one just before each lookup
        ' except the first of a screen, so the nth item of a screen reads index n−1. Deleting,
        ' inserting or swapping one block moves every later item in that screen onto a different
        ' point, even though each line still names its own item.
        Dim cnt As Integer = 0
        ' The first argument picks the layout, here key 1 for the conventional Simple screen, and
        ' the next two are the X and Y of this item's point. The trailing 0 and two empty strings
        ' are identical in all 315 calls. Only the layout key and the point change from one call
        ' to the next, so these two are what decide the colors an item receives.
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=1", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        ' Worked output: if the lookup returned the strings t and b, this appends eight spaces,
        ' then <Item Name="Func" Text="t" Back="b" />, then CRLF. The returned strings go between
        ' the quotes unchanged, so each attribute holds exactly the text that GetSetSDSColors
        ' produced.
        xml.Append("        <Item Name=""Func"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        ' The increment comes before the lookup, so the index used always equals the number of
        ' items already written in this screen. After Func has been written at index 0, this step
        ' makes Option_1 read SimplePoints(1).
        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=1", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        ' Items whose slot can show different content carry an extra Option attribute that names
        ' what the slot shows. Plain items such as Func, SIG or BATT have only Name, Text and
        ' Back. Name stays the same across screens for the same slot, while the Option literal is
        ' chosen separately for each screen.
        xml.Append("        <Item Name=""Option_1"" Option=""ATT"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=1", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        ' Option="Empty" marks a slot with nothing assigned. It still gets its own lookup, its own
        ' Text and Back colors and its own point index. Dropping an Empty item would therefore
        ' shift every later item in the screen onto the point of its neighbour.
        xml.Append("        <Item Name=""Option_2"" Option=""Empty"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=1", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option_3"" Option=""Day"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=1", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option_4"" Option=""Time"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=1", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        ' SIG is the sixth item and reads SimplePoints(5); BATT follows at index 6. Both have the
        ' same names at the same indexes in all seven screens, because the first seven items, Func
        ' through BATT, are identical everywhere.
        xml.Append("        <Item Name=""SIG"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=1", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""BATT"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=1", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        ' SP0 sits at index 7 in both Simple screens. The Detail, Search, Weather and Tone out
        ' screens put Info Area 1 at index 7 instead, so one index stands for different slots
        ' depending on which point table is in use.
        xml.Append("        <Item Name=""SP0"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=1", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        ' Option_5 and Option_6 appear only in the two Simple screens. There Option_5 through
        ' Option_8 fill indexes 8 to 11. The other screens go from Info Area 1 straight to
        ' Option_7 and Option_8 at indexes 8 and 9.
        xml.Append("        <Item Name=""Option_5"" Option=""Volume"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=1", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option_6"" Option=""Squelch"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=1", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option_7"" Option=""P25Status"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=1", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option_8"" Option=""TdmaSlot"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=1", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        ' key and Dir sit at indexes 12 and 13 here, but at 10 and 11 in the 45- and 50-item
        ' screens. Each screen reads its own table, so the counter and the item order only have to
        ' agree within one screen.
        xml.Append("        <Item Name=""key"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=1", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Dir"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=1", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        ' System Name begins three name, option and Avoid triples (System, Department, Channel)
        ' that fill indexes 14 to 22 in both Simple screens. Each triple keeps that order: the
        ' name line, then its option line, then an Avoid line.
        xml.Append("        <Item Name=""System Name"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=1", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""System option"" Option=""FL_Name"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=1", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        ' Avoid appears three times in this screen with identical attributes apart from the
        ' colors. Because the Name repeats, anything reading the file cannot tell the three apart
        ' by Name alone and must go by their position inside the Screen element.
        xml.Append("        <Item Name=""Avoid"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=1", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Department Name"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=1", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        ' The department option slot, at index 18, is Empty in the conventional Simple screen and
        ' SiteName in the trunk one. The channel option at index 21, Frequency here and TGID
        ' there, is the only other Option value in which the two Simple screens differ.
        xml.Append("        <Item Name=""Department option"" Option=""Empty"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=1", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        ' Second Avoid, at index 19, right after the department option. It reads its own point,
        ' SimplePoints(19), so the three Avoid lines can carry different colors even though they
        ' share a name.
        xml.Append("        <Item Name=""Avoid"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=1", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Channel Name"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=1", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        ' The conventional screens put Frequency in the channel option slot and the trunk screens
        ' put TGID there. That slot is index 21 in the Simple screens and index 23 in the Detail
        ' screens.
        xml.Append("        <Item Name=""Channel option"" Option=""Frequency"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=1", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Avoid"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=1", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        ' Option A and Option B are single slots in the Simple screens, at indexes 23 and 24. The
        ' Detail screens widen them to five A/B pairs, and Search, Weather and Tone out to three
        ' pairs. The item count of a screen grows by the same amount, which the point table for
        ' that screen must cover.
        xml.Append("        <Item Name=""Option A"" Option=""ServiceType"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=1", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option B"" Option=""CTCSS/DCS"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=1", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        ' The ten Icon items run in name order, Icon 1 to Icon 10, at indexes 25 to 34 in the
        ' Simple screens. Icon 5 is Empty in all seven screens. The other icons carry a status
        ' Option, and Search, Weather and Tone out change which of those are filled.
        xml.Append("        <Item Name=""Icon 1"" Option=""Modulation"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=1", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 2"" Option=""P_Ch"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=1", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 3"" Option=""IFX"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=1", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 4"" Option=""LVL"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=1", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        ' Icon 5 at index 29 keeps its place and its lookup although it shows nothing. This keeps
        ' Icon 6 to Icon 10 at the same offsets in every screen that uses the same point table.
        xml.Append("        <Item Name=""Icon 5"" Option=""Empty"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=1", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 6"" Option=""REC"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=1", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 7"" Option=""GPS"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=1", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 8"" Option=""PRI"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=1", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 9"" Option=""CC"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=1", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 10"" Option=""WxPRI"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=1", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        ' All seven screens end with the same five items in the same order: Soft1 Key, SP1, Soft2
        ' Key, SP2, Soft3 Key. In the Simple screens these take indexes 35 to 39.
        xml.Append("        <Item Name=""Soft1 Key"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=1", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""SP1"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=1", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Soft2 Key"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=1", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""SP2"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=1", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        ' Last item of the screen, at index 39, so the table passed here must have entries for
        ' indexes 0 to 39. Adding an item anywhere in this screen means the table needs a point at
        ' the matching position, and the same holds for the trunk Simple screen that reads the
        ' same table.
        xml.Append("        <Item Name=""Soft3 Key"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        ' Each open tag in this method is matched by a close tag written out by hand; nothing
        ' tracks which elements are open. Closing this Screen before the next one opens is what
        ' keeps the seven blocks side by side instead of nested.
        xml.Append("    </Screen>" + vbCrLf)
        ' Second screen. It has the same 40 item names in the same order as the first screen and
        ' reads the same SimplePoints table.
        xml.Append("    <Screen Name=""SimpleTrunk"">" + vbCrLf)

        ' Without this reset the trunk screen would begin at index 40, one past the last index the
        ' conventional screen read. Every item would then be paired with a point the conventional
        ' screen never used.
        cnt = 0
        ' Key 6 uses the same points as key 1, so both screens sample identical positions. Any
        ' difference between their colors in the file comes from the layout key alone.
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=6", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Func"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=6", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option_1"" Option=""ATT"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=6", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option_2"" Option=""Empty"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=6", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option_3"" Option=""Day"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=6", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option_4"" Option=""Time"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=6", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""SIG"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=6", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""BATT"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=6", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""SP0"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=6", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option_5"" Option=""Volume"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=6", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option_6"" Option=""Squelch"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=6", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option_7"" Option=""P25Status"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=6", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option_8"" Option=""TdmaSlot"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=6", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""key"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=6", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Dir"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=6", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""System Name"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=6", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""System option"" Option=""FL_Name"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=6", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Avoid"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=6", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Department Name"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=6", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        ' Index 18 again, now with SiteName. The point read is the same one the conventional
        ' screen used for its Empty department option.
        xml.Append("        <Item Name=""Department option"" Option=""SiteName"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=6", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Avoid"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=6", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Channel Name"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=6", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        ' TGID at index 21, the trunk counterpart of the conventional Frequency slot, still read
        ' from SimplePoints(21).
        xml.Append("        <Item Name=""Channel option"" Option=""TGID"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=6", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Avoid"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=6", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option A"" Option=""ServiceType"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=6", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option B"" Option=""CTCSS/DCS"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=6", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 1"" Option=""Modulation"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=6", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 2"" Option=""P_Ch"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=6", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 3"" Option=""IFX"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=6", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 4"" Option=""LVL"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=6", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 5"" Option=""Empty"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=6", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 6"" Option=""REC"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=6", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 7"" Option=""GPS"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=6", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 8"" Option=""PRI"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=6", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 9"" Option=""CC"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=6", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 10"" Option=""WxPRI"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=6", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Soft1 Key"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=6", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""SP1"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=6", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Soft2 Key"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=6", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""SP2"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=6", DisplayColorSelector.SimplePoints(cnt).X, DisplayColorSelector.SimplePoints(cnt).Y, 0, "", "")
        ' Trunk Simple screen ends at index 39, the same as the conventional one, so one 40-entry
        ' table is enough for both.
        xml.Append("        <Item Name=""Soft3 Key"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        xml.Append("    </Screen>" + vbCrLf)
        ' Third screen. The two Detail screens have 50 items each, at indexes 0 to 49, and read
        ' DetailPoints rather than SimplePoints.
        xml.Append("    <Screen Name=""DetailConventional"">" + vbCrLf)

        ' Reset so this screen reads DetailPoints from its first entry. Left at 39, the counter
        ' would skip the first 40 detail points.
        cnt = 0
        ' Key 2, the conventional Detail layout. Items 0 to 12 have the same names here as in
        ' Search, Weather and Tone out, but those screens read a different table. Matching names
        ' across screens therefore do not mean matching points.
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Func"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option_1"" Option=""ATT"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option_2"" Option=""Empty"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option_3"" Option=""Day"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option_4"" Option=""Time"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""SIG"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""BATT"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        ' Info Area 1 at index 7 is followed by Option_7 and Option_8 at 8 and 9, then key, Dir
        ' and Info Area 2 at 10 to 12.
        xml.Append("        <Item Name=""Info Area 1"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option_7"" Option=""P25Status"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option_8"" Option=""TdmaSlot"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""key"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Dir"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Info Area 2"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        ' "&amp;" is written pre-escaped because this text is never escaped on the way out. A bare
        ' "&" here would make the whole file unparsable. The same literal appears in the Detail,
        ' Search, Weather and Tone out screens.
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option C-1"" Option=""Volume&amp;Squelch"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        ' Info Area 3 at index 14 and Option C-2 at index 15 follow Option C-1 at 13. The Detail
        ' screens fill C-2 with NumberTag, while Search, Weather and Tone out leave it Empty.
        xml.Append("        <Item Name=""Info Area 3"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        ' NumberTag is the only non-Empty C-2 value in the file and appears only in the two Detail
        ' screens.
        xml.Append("        <Item Name=""Option C-2"" Option=""NumberTag"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        ' The System, Department and Channel triples take indexes 16 to 24 here, two places later
        ' than in the Simple screens because of the extra Info Area and C items before them.
        xml.Append("        <Item Name=""System Name"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""System option"" Option=""FL_Name"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Avoid"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Department Name"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Department option"" Option=""Empty"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Avoid"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Channel Name"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Channel option"" Option=""Frequency"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Avoid"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        ' Option A-1 to B-5 fill indexes 25 to 34, alternating A and B. For pair k the A item is
        ' at 23+2k and the B item at 24+2k; for k = 3, A-3 is at 29 and B-3 at 30.
        xml.Append("        <Item Name=""Option A-1"" Option=""ServiceType"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option B-1"" Option=""CTCSS/DCS"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option A-2"" Option=""SystemId"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option B-2"" Option=""TGID"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option A-3"" Option=""SysSubID"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option B-3"" Option=""SiteId"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option A-4"" Option=""WACN"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        ' B-4 at index 32 shows BattVoltage. The same Option value appears again in the
        ' Search-style screens, but at B-1, index 25.
        xml.Append("        <Item Name=""Option B-4"" Option=""BattVoltage"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option A-5"" Option=""UnitId"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        ' B-5 at index 34 closes the pairs, so the ten Icon items start at index 35 in the Detail
        ' screens, against 25 in the Simple screens.
        xml.Append("        <Item Name=""Option B-5"" Option=""Rssi"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 1"" Option=""Modulation"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 2"" Option=""P_Ch"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 3"" Option=""IFX"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 4"" Option=""LVL"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 5"" Option=""Empty"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 6"" Option=""REC"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 7"" Option=""GPS"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 8"" Option=""PRI"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 9"" Option=""CC"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 10"" Option=""WxPRI"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Soft1 Key"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""SP1"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Soft2 Key"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""SP2"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutId=2", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        ' Soft3 Key at index 49, the last DetailPoints index read. The trunk Detail screen reads
        ' exactly the same 50 indexes.
        xml.Append("        <Item Name=""Soft3 Key"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        ' Closes DetailConventional. The same 50-item run starts again under the next Screen tag.
        xml.Append("    </Screen>" + vbCrLf)
        ' Fourth screen, the trunk Detail layout, with the same 50 item names in the same order as
        ' the conventional one.
        xml.Append("    <Screen Name=""DetailTrunk"">" + vbCrLf)

        ' Back to index 0 so the trunk Detail items line up with DetailPoints exactly as the
        ' conventional items did.
        cnt = 0
        ' The key is spelled ColorLayoutID here and in the three screens after it, and
        ' ColorLayoutId in the first three. The string reaches GetSetSDSColors unchanged, so
        ' whether both spellings pick a layout in the same way depends on how that method matches
        ' it.
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=7", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Func"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=7", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option_1"" Option=""ATT"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=7", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option_2"" Option=""Empty"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=7", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option_3"" Option=""Day"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=7", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option_4"" Option=""Time"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=7", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""SIG"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=7", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""BATT"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=7", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Info Area 1"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=7", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option_7"" Option=""P25Status"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=7", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option_8"" Option=""TdmaSlot"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=7", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""key"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=7", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Dir"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=7", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Info Area 2"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=7", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option C-1"" Option=""Volume&amp;Squelch"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=7", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Info Area 3"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=7", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option C-2"" Option=""NumberTag"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=7", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""System Name"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=7", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""System option"" Option=""FL_Name"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=7", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Avoid"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=7", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Department Name"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=7", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        ' Trunk Detail puts SiteName in the department option at index 20 and, further down, TGID
        ' in the channel option at index 23, as the trunk Simple screen does at its own indexes.
        xml.Append("        <Item Name=""Department option"" Option=""SiteName"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=7", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Avoid"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=7", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Channel Name"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=7", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Channel option"" Option=""TGID"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=7", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Avoid"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=7", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option A-1"" Option=""ServiceType"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=7", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option B-1"" Option=""CTCSS/DCS"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=7", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option A-2"" Option=""SystemId"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=7", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        ' B-2 at index 28 shows Frequency here and TGID in the conventional Detail screen, the
        ' reverse of the channel option at index 23. Each Detail screen therefore shows both
        ' values, in swapped slots.
        xml.Append("        <Item Name=""Option B-2"" Option=""Frequency"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=7", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option A-3"" Option=""SysSubID"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=7", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option B-3"" Option=""SiteId"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=7", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option A-4"" Option=""WACN"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=7", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option B-4"" Option=""BattVoltage"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=7", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option A-5"" Option=""UnitId"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=7", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option B-5"" Option=""Rssi"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=7", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 1"" Option=""Modulation"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=7", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 2"" Option=""P_Ch"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=7", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 3"" Option=""IFX"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=7", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 4"" Option=""LVL"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=7", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 5"" Option=""Empty"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=7", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 6"" Option=""REC"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=7", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 7"" Option=""GPS"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=7", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 8"" Option=""PRI"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=7", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 9"" Option=""CC"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=7", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 10"" Option=""WxPRI"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=7", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Soft1 Key"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=7", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""SP1"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=7", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Soft2 Key"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=7", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""SP2"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=7", DisplayColorSelector.DetailPoints(cnt).X, DisplayColorSelector.DetailPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Soft3 Key"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        xml.Append("    </Screen>" + vbCrLf)
        ' Fifth screen. Search, Weather and Tone out have 45 items each, at indexes 0 to 44, and
        ' all three read S_CC_WX_TOPoints.
        xml.Append("    <Screen Name=""Search"">" + vbCrLf)

        ' Reset for the third point table. Search starts at its first entry like every other
        ' screen.
        cnt = 0
        ' Key 3. All three screens that use S_CC_WX_TOPoints index it the same way, so its nth
        ' point serves the nth item of each of them. Their item names and order are identical;
        ' only the Option values differ.
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=3", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Func"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=3", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option_1"" Option=""ATT"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=3", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option_2"" Option=""Empty"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=3", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option_3"" Option=""Day"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=3", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option_4"" Option=""Time"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=3", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""SIG"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=3", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""BATT"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=3", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Info Area 1"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=3", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option_7"" Option=""P25Status"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=3", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option_8"" Option=""TdmaSlot"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=3", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""key"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=3", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Dir"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=3", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Info Area 2"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=3", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option C-1"" Option=""Volume&amp;Squelch"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=3", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Info Area 3"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=3", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option C-2"" Option=""Empty"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=3", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        ' Primary Area-1 to -3 at indexes 16 to 18 are followed by Sub Info, Modulation, Avoid,
        ' Hold and Detail Info at 19 to 23. These names take the place of the System, Department
        ' and Channel triples, and Avoid appears only once in each of these screens.
        xml.Append("        <Item Name=""Primary Area-1"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=3", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Primary Area-2"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=3", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Primary Area-3"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=3", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Sub Info"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=3", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        ' Modulation here is a plain item at index 20 with no Option attribute. In the other
        ' screens Modulation appears only as the Option value of Icon 1.
        xml.Append("        <Item Name=""Modulation"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=3", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Avoid"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=3", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Hold"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=3", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Detail Info"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=3", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        ' The three A/B pairs take indexes 24 to 29, so for pair k the A item is at 22+2k and the
        ' B item at 23+2k. Search fills the A side with SystemId, UnitId and TGID.
        xml.Append("        <Item Name=""Option A-1"" Option=""SystemId"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=3", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option B-1"" Option=""BattVoltage"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=3", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option A-2"" Option=""UnitId"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=3", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option B-2"" Option=""Rssi"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=3", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option A-3"" Option=""TGID"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=3", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        ' Rssi Bar contains a space, which is allowed inside an attribute value as it stands. Only
        ' characters such as the ampersand need the pre-escaped form.
        xml.Append("        <Item Name=""Option B-3"" Option=""Rssi Bar"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=3", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        ' In Search, Icon 1 and Icon 2 at indexes 30 and 31 show SCR and REP, where the Simple and
        ' Detail screens show Modulation and P_Ch.
        xml.Append("        <Item Name=""Icon 1"" Option=""SCR"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=3", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 2"" Option=""REP"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=3", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 3"" Option=""IFX"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=3", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 4"" Option=""LVL"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=3", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 5"" Option=""Empty"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=3", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 6"" Option=""REC"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=3", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 7"" Option=""GPS"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=3", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 8"" Option=""PRI"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=3", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 9"" Option=""CC"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=3", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 10"" Option=""WxPRI"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=3", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Soft1 Key"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=3", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""SP1"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=3", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Soft2 Key"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=3", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""SP2"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=3", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        ' Soft3 Key at index 44, the last S_CC_WX_TOPoints index read by this screen and by the
        ' two after it.
        xml.Append("        <Item Name=""Soft3 Key"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        xml.Append("    </Screen>" + vbCrLf)
        ' Sixth screen. It has the same 45 names and order as Search and reads the same table,
        ' with key 4.
        xml.Append("    <Screen Name=""Weather"">" + vbCrLf)

        ' Reset so Weather reads S_CC_WX_TOPoints from index 0 again, the same points Search just
        ' used.
        cnt = 0
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=4", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Func"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=4", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option_1"" Option=""ATT"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=4", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option_2"" Option=""Empty"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=4", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option_3"" Option=""Day"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=4", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option_4"" Option=""Time"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=4", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""SIG"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=4", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""BATT"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=4", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Info Area 1"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=4", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        ' Weather leaves Option_7 and Option_8 at indexes 8 and 9 Empty, where Search shows
        ' P25Status and TdmaSlot. A lookup still happens for each of them.
        xml.Append("        <Item Name=""Option_7"" Option=""Empty"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=4", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option_8"" Option=""Empty"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=4", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""key"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=4", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Dir"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=4", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Info Area 2"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=4", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option C-1"" Option=""Volume&amp;Squelch"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=4", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Info Area 3"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=4", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option C-2"" Option=""Empty"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=4", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Primary Area-1"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=4", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Primary Area-2"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=4", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Primary Area-3"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=4", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Sub Info"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=4", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Modulation"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=4", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Avoid"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=4", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Hold"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=4", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Detail Info"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=4", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        ' A-1, A-2 and A-3 are Empty in Weather and in Tone out. Only the B side keeps its values:
        ' BattVoltage, Rssi and Rssi Bar.
        xml.Append("        <Item Name=""Option A-1"" Option=""Empty"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=4", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option B-1"" Option=""BattVoltage"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=4", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option A-2"" Option=""Empty"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=4", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option B-2"" Option=""Rssi"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=4", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option A-3"" Option=""Empty"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=4", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option B-3"" Option=""Rssi Bar"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=4", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        ' In this screen Icons 1, 2, 5, 8, 9 and 10 are Empty. Only IFX, LVL, REC and GPS remain,
        ' at Icon 3, 4, 6 and 7.
        xml.Append("        <Item Name=""Icon 1"" Option=""Empty"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=4", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 2"" Option=""Empty"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=4", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 3"" Option=""IFX"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=4", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 4"" Option=""LVL"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=4", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 5"" Option=""Empty"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=4", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 6"" Option=""REC"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=4", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 7"" Option=""GPS"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=4", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 8"" Option=""Empty"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=4", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 9"" Option=""Empty"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=4", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 10"" Option=""Empty"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=4", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Soft1 Key"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=4", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""SP1"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=4", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Soft2 Key"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=4", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""SP2"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=4", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Soft3 Key"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        xml.Append("    </Screen>" + vbCrLf)
        ' Seventh screen; its Name contains a space, which an attribute value allows. Its items
        ' and Option values match Weather one for one, so only the layout key, 5 instead of 4,
        ' makes the two screens differ.
        xml.Append("    <Screen Name=""Tone out"">" + vbCrLf)

        ' Last reset. Tone out is the third screen in a row to read S_CC_WX_TOPoints from index 0.
        cnt = 0
        ' Key 5 with the same points Weather used, so any color difference between the two screens
        ' comes from the layout key alone.
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=5", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Func"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=5", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option_1"" Option=""ATT"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=5", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option_2"" Option=""Empty"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=5", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option_3"" Option=""Day"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=5", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option_4"" Option=""Time"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=5", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""SIG"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=5", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""BATT"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=5", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Info Area 1"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=5", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option_7"" Option=""Empty"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=5", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option_8"" Option=""Empty"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=5", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""key"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=5", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Dir"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=5", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Info Area 2"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=5", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        ' The fourth Volume&amp;Squelch slot, at index 13, the same position it takes in the
        ' Detail, Search and Weather screens.
        xml.Append("        <Item Name=""Option C-1"" Option=""Volume&amp;Squelch"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=5", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Info Area 3"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=5", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option C-2"" Option=""Empty"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=5", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Primary Area-1"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=5", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Primary Area-2"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=5", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Primary Area-3"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=5", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Sub Info"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=5", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Modulation"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=5", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Avoid"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=5", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Hold"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=5", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Detail Info"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=5", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        ' A-1 at index 24 is Empty, as in Weather, and only B-1 at index 25 keeps BattVoltage.
        xml.Append("        <Item Name=""Option A-1"" Option=""Empty"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=5", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option B-1"" Option=""BattVoltage"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=5", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option A-2"" Option=""Empty"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=5", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option B-2"" Option=""Rssi"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=5", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option A-3"" Option=""Empty"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=5", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Option B-3"" Option=""Rssi Bar"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=5", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 1"" Option=""Empty"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=5", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 2"" Option=""Empty"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=5", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 3"" Option=""IFX"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=5", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 4"" Option=""LVL"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=5", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 5"" Option=""Empty"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=5", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 6"" Option=""REC"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=5", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        ' GPS at Icon 7, index 36. Here and at Icon 3, 4 and 6, Tone out keeps the same status
        ' values as every other screen.
        xml.Append("        <Item Name=""Icon 7"" Option=""GPS"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=5", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 8"" Option=""Empty"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=5", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 9"" Option=""Empty"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=5", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Icon 10"" Option=""Empty"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=5", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Soft1 Key"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=5", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""SP1"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=5", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""Soft2 Key"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=5", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        xml.Append("        <Item Name=""SP2"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        cnt += 1
        colors = DisplaySDSCommon.GetSetSDSColors("ColorLayoutID=5", DisplayColorSelector.S_CC_WX_TOPoints(cnt).X, DisplayColorSelector.S_CC_WX_TOPoints(cnt).Y, 0, "", "")
        ' Last item of the last screen, at index 44. This is the 315th lookup of the handler.
        xml.Append("        <Item Name=""Soft3 Key"" Text=""" & colors(0) & """ Back=""" & colors(1) & """ />" + vbCrLf)

        ' Closes Tone out. All seven Screen elements are now closed, so only the root element is
        ' still open.
        xml.Append("    </Screen>" + vbCrLf)
        ' The root close tag has no CRLF, so the file ends without a trailing line break. It must
        ' be appended last: anything added after it would sit outside the root element, and the
        ' document would no longer parse.
        xml.Append("</UndienScanner>")

        ' The whole document is written in one call to the program's data folder, and any existing
        ' file at this path is replaced. File.WriteAllText throws DirectoryNotFoundException if the folder does not
        ' exist, and UnauthorizedAccessException or IOException if the file cannot be opened for
        ' writing. This handler catches none of these.
        System.IO.File.WriteAllText(Main.ProgramDataFilesPath & "__ps.xml", xml.ToString)
    End Sub

End Class
