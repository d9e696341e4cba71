' Translates between three forms of one color: a six-hex-digit code string, a display name, and a
' System.Drawing.Color, all drawn from one fixed shared array of entries. Each lookup walks that
' array from the start and returns the first entry whose chosen field matches, so the order of the
' array decides which entry wins. Text lookups pass both sides through ReplaceNoSpacesToLower
' before comparing, while the Color lookup compares only the red, green and blue channels. A miss
' never throws or returns Nothing; each lookup instead returns the black entry's values in its own
' output form. A second array holds entries ordered by display name and is only handed to callers,
' never searched here.
Imports System.Drawing
''' <summary>
''' All members are Shared, so callers use the class without creating an instance. Both arrays are
''' built by their field initializers before any Shared member is first used, so the Find functions
''' never see an unfilled table. In the entries, the hex string and the Color carry the same red,
''' green and blue bytes; for example, "ffa100" goes with (255, 161, 0). Keep that pairing when
''' adding a color, because FindByHpdb and FindByDispl work on the strings while FindByDispl2 works
''' on the Color.
''' </summary>
Public Class ColorItemList
    ''Easy setup of colors.

    Public Shared table() As ColorParameterTable = {
        New ColorParameterTable("00fbf7", "Aqua", Color.FromArgb(0, 251, 247)),
        New ColorParameterTable("00bdff", "DeepSkyBlue", Color.FromArgb(0, 189, 255)),
        New ColorParameterTable("0000ff", "Blue", Color.FromArgb(0, 0, 255)),
        New ColorParameterTable("00ff00", "Lime", Color.FromArgb(0, 255, 0)),
        New ColorParameterTable("007f00", "Green", Color.FromArgb(0, 127, 0)),
        New ColorParameterTable("ffff00", "Yellow", Color.FromArgb(255, 255, 0)),
        New ColorParameterTable("ffa100", "Orange", Color.FromArgb(255, 161, 0)),
        New ColorParameterTable("e780e7", "Violet", Color.FromArgb(231, 128, 231)),
        New ColorParameterTable("ff0000", "Red", Color.FromArgb(255, 0, 0)),
        New ColorParameterTable("000000", "Black", Color.FromArgb(0, 0, 0)),
        New ColorParameterTable("ffffff", "White", Color.FromArgb(255, 255, 255)),
        New ColorParameterTable("f7f7ff", "GhostWhite", Color.FromArgb(247, 247, 255)),
        New ColorParameterTable("eff7ff", "AliceBlue", Color.FromArgb(239, 247, 255)),
        New ColorParameterTable("dee3f7", "Lavender", Color.FromArgb(222, 227, 247)),
        New ColorParameterTable("adc2d6", "LightSteelBlue", Color.FromArgb(173, 194, 214)),
        New ColorParameterTable("84caf7", "LightSkyBlue", Color.FromArgb(132, 202, 247)),
        New ColorParameterTable("6390e7", "CornflowerBlue", Color.FromArgb(99, 144, 231)),
        New ColorParameterTable("4280ad", "SteelBlue", Color.FromArgb(66, 128, 173)),
        New ColorParameterTable("738494", "LightSlateGray", Color.FromArgb(115, 132, 148)),
        New ColorParameterTable("6b7f8c", "SlateGray", Color.FromArgb(107, 127, 140)),
        New ColorParameterTable("188cff", "DodgerBlue", Color.FromArgb(24, 140, 255)),
        New ColorParameterTable("7367e7", "MediumSlateBlue", Color.FromArgb(115, 103, 231)),
        New ColorParameterTable("8c6fd6", "MediumPurple", Color.FromArgb(140, 111, 214)),
        New ColorParameterTable("3967de", "RoyalBlue", Color.FromArgb(57, 103, 222)),
        New ColorParameterTable("635ac6", "SlateBlue", Color.FromArgb(99, 90, 198)),
        New ColorParameterTable("423d84", "DarkSlateBlue", Color.FromArgb(66, 61, 132)),
        New ColorParameterTable("18186b", "MidnightBlue", Color.FromArgb(24, 24, 107)),
        New ColorParameterTable("0000c6", "MediumBlue", Color.FromArgb(0, 0, 198)),
        New ColorParameterTable("00007b", "Navy", Color.FromArgb(0, 0, 123)),
        New ColorParameterTable("000084", "DarkBlue", Color.FromArgb(0, 0, 132)),
        New ColorParameterTable("294e4a", "DarkSlateGray", Color.FromArgb(41, 78, 74)),
        New ColorParameterTable("007f7b", "Teal", Color.FromArgb(0, 127, 123)),
        New ColorParameterTable("008884", "DarkCyan", Color.FromArgb(0, 136, 132)),
        New ColorParameterTable("5a9c9c", "CadetBlue", Color.FromArgb(90, 156, 156)),
        New ColorParameterTable("08adde", "RichBlue", Color.FromArgb(8, 173, 222)),
        New ColorParameterTable("18ada5", "LightSeaGreen", Color.FromArgb(24, 173, 165)),
        New ColorParameterTable("00cace", "DarkTurquoise", Color.FromArgb(0, 202, 206)),
        New ColorParameterTable("63caa5", "MediumAquamarine", Color.FromArgb(99, 202, 165)),
        New ColorParameterTable("42cec6", "MediumTurquoise", Color.FromArgb(66, 206, 198)),
        New ColorParameterTable("39dece", "Turquoise", Color.FromArgb(57, 222, 206)),
        New ColorParameterTable("84cae7", "SkyBlue", Color.FromArgb(132, 202, 231)),
        New ColorParameterTable("addede", "PowderBlue", Color.FromArgb(173, 222, 222)),
        New ColorParameterTable("add6de", "LightBlue", Color.FromArgb(173, 214, 222)),
        New ColorParameterTable("00ffff", "Cyan", Color.FromArgb(0, 255, 255)),
        New ColorParameterTable("bdefde", "Cornflower", Color.FromArgb(189, 239, 222)),
        New ColorParameterTable("7bffce", "Aquamarine", Color.FromArgb(123, 255, 206)),
        New ColorParameterTable("adebe7", "PaleTurquoise", Color.FromArgb(173, 235, 231)),
        New ColorParameterTable("efffff", "Azure", Color.FromArgb(239, 255, 255)),
        New ColorParameterTable("deffff", "LightCyan", Color.FromArgb(222, 255, 255)),
        New ColorParameterTable("eff3ef", "WhiteSmoke", Color.FromArgb(239, 243, 239)),
        New ColorParameterTable("efffef", "Honeydew", Color.FromArgb(239, 255, 239)),
        New ColorParameterTable("effff7", "MintCream", Color.FromArgb(239, 255, 247)),
        New ColorParameterTable("94fb94", "PaleGreen", Color.FromArgb(148, 251, 148)),
        New ColorParameterTable("d6dad6", "Gainsboro", Color.FromArgb(214, 218, 214)),
        New ColorParameterTable("00ff7b", "SpringGreen", Color.FromArgb(0, 255, 123)),
        New ColorParameterTable("8ceb8c", "LightGreen", Color.FromArgb(140, 235, 140)),
        New ColorParameterTable("ced2ce", "LightGray", Color.FromArgb(206, 210, 206)),
        New ColorParameterTable("00f794", "MediumSpringGreen", Color.FromArgb(0, 247, 148)),
        New ColorParameterTable("8cb98c", "DarkSeaGreen", Color.FromArgb(140, 185, 140)),
        New ColorParameterTable("31ca31", "LimeGreen", Color.FromArgb(49, 202, 49)),
        New ColorParameterTable("39b16b", "MediumSeaGreen", Color.FromArgb(57, 177, 107)),
        New ColorParameterTable("7b7f7b", "Gray", Color.FromArgb(123, 127, 123)),
        New ColorParameterTable("636763", "DimGray", Color.FromArgb(99, 103, 99)),
        New ColorParameterTable("298852", "SeaGreen", Color.FromArgb(41, 136, 82)),
        New ColorParameterTable("218821", "ForestGreen", Color.FromArgb(33, 136, 33)),
        New ColorParameterTable("006300", "DarkGreen", Color.FromArgb(0, 99, 0)),
        New ColorParameterTable("526b29", "DarkOliveGreen", Color.FromArgb(82, 107, 41)),
        New ColorParameterTable("6b8c21", "OliveRed", Color.FromArgb(107, 140, 33)),
        New ColorParameterTable("94ca31", "YellowGreen", Color.FromArgb(148, 202, 49)),
        New ColorParameterTable("7bff00", "Chartreuse", Color.FromArgb(123, 255, 0)),
        New ColorParameterTable("7bfb00", "LawnGreen", Color.FromArgb(123, 251, 0)),
        New ColorParameterTable("eff3d6", "Beige", Color.FromArgb(239, 243, 214)),
        New ColorParameterTable("adff29", "GreenYellow", Color.FromArgb(173, 255, 41)),
        New ColorParameterTable("f7f3de", "OldLace", Color.FromArgb(247, 243, 222)),
        New ColorParameterTable("ffefce", "PapayaWhip", Color.FromArgb(255, 239, 206)),
        New ColorParameterTable("fff7d6", "Cornsilk", Color.FromArgb(255, 247, 214)),
        New ColorParameterTable("ffffde", "LightYellow", Color.FromArgb(255, 255, 222)),
        New ColorParameterTable("f7f7ce", "LightGoldenrodYellow", Color.FromArgb(247, 247, 206)),
        New ColorParameterTable("fff7c6", "LemonChiffon", Color.FromArgb(255, 247, 198)),
        New ColorParameterTable("ffffef", "Ivory", Color.FromArgb(255, 255, 239)),
        New ColorParameterTable("fff3e7", "SeaShell", Color.FromArgb(255, 243, 231)),
        New ColorParameterTable("fff7ef", "FloralWhite", Color.FromArgb(255, 247, 239)),
        New ColorParameterTable("efdaad", "Wheat", Color.FromArgb(239, 218, 173)),
        New ColorParameterTable("efe38c", "Khaki", Color.FromArgb(239, 227, 140)),
        New ColorParameterTable("e7e7a5", "PaleGoldenrod", Color.FromArgb(231, 231, 165)),
        New ColorParameterTable("f7ebd6", "AntiqueWhite", Color.FromArgb(247, 235, 214)),
        New ColorParameterTable("ffdaad", "NavajoWhite", Color.FromArgb(255, 218, 173)),
        New ColorParameterTable("f7efde", "Linen", Color.FromArgb(247, 239, 222)),
        New ColorParameterTable("ffe3b5", "Moccasin", Color.FromArgb(255, 227, 181)),
        New ColorParameterTable("ffe3bd", "Bisque", Color.FromArgb(255, 227, 189)),
        New ColorParameterTable("ffebc6", "BlanchedAlmond", Color.FromArgb(255, 235, 198)),
        New ColorParameterTable("ffd6b5", "PeachPuff", Color.FromArgb(255, 214, 181)),
        New ColorParameterTable("ffd600", "Gold", Color.FromArgb(255, 214, 0)),
        New ColorParameterTable("d6b584", "BurlyWood", Color.FromArgb(214, 181, 132)),
        New ColorParameterTable("d6a118", "Goldenrod", Color.FromArgb(214, 161, 24)),
        New ColorParameterTable("b5a542", "Brass", Color.FromArgb(181, 165, 66)),
        New ColorParameterTable("ceb18c", "Tan", Color.FromArgb(206, 177, 140)),
        New ColorParameterTable("efa15a", "SandyBrown", Color.FromArgb(239, 161, 90)),
        New ColorParameterTable("b5b56b", "DarkKhaki", Color.FromArgb(181, 181, 107)),
        New ColorParameterTable("b58408", "DarkGoldenrod", Color.FromArgb(181, 132, 8)),
        New ColorParameterTable("c68039", "Peru", Color.FromArgb(198, 128, 57)),
        New ColorParameterTable("ff8800", "DarkOrange", Color.FromArgb(255, 136, 0)),
        New ColorParameterTable("d68418", "CoolCopper", Color.FromArgb(214, 132, 24)),
        New ColorParameterTable("7b7f00", "Olive", Color.FromArgb(123, 127, 0)),
        New ColorParameterTable("ce6718", "Chocolate", Color.FromArgb(206, 103, 24)),
        New ColorParameterTable("844610", "SaddleBrown", Color.FromArgb(132, 70, 16)),
        New ColorParameterTable("7b0000", "Maroon", Color.FromArgb(123, 0, 0)),
        New ColorParameterTable("840000", "DarkRed", Color.FromArgb(132, 0, 0)),
        New ColorParameterTable("d61039", "Crimson", Color.FromArgb(214, 16, 57)),
        New ColorParameterTable("ad2121", "Firebrick", Color.FromArgb(173, 33, 33)),
        New ColorParameterTable("d60800", "DarkBrown", Color.FromArgb(214, 8, 0)),
        New ColorParameterTable("a52929", "Brown", Color.FromArgb(165, 41, 41)),
        New ColorParameterTable("ff4600", "OrangeRed", Color.FromArgb(255, 70, 0)),
        New ColorParameterTable("9c5229", "Sienna", Color.FromArgb(156, 82, 41)),
        New ColorParameterTable("c65a5a", "IndianRed", Color.FromArgb(198, 90, 90)),
        New ColorParameterTable("f77f6b", "Salmon", Color.FromArgb(247, 127, 107)),
        New ColorParameterTable("ef7f7b", "LightCoral", Color.FromArgb(239, 127, 123)),
        New ColorParameterTable("b58c8c", "RosyBrown", Color.FromArgb(181, 140, 140)),
        New ColorParameterTable("ff6342", "Tomato", Color.FromArgb(255, 99, 66)),
        New ColorParameterTable("d66f8c", "PaleVioletRed", Color.FromArgb(214, 111, 140)),
        New ColorParameterTable("ff7f4a", "Coral", Color.FromArgb(255, 127, 74)),
        New ColorParameterTable("ff9c73", "LightSalmon", Color.FromArgb(255, 156, 115)),
        New ColorParameterTable("e79473", "DarkSalmon", Color.FromArgb(231, 148, 115)),
        New ColorParameterTable("a5a5a5", "DarkGray", Color.FromArgb(165, 165, 165)),
        New ColorParameterTable("ffbdc6", "Pink", Color.FromArgb(255, 189, 198)),
        New ColorParameterTable("ffb1bd", "LightPink", Color.FromArgb(255, 177, 189)),
        New ColorParameterTable("bdbdbd", "Silver", Color.FromArgb(189, 189, 189)),
        New ColorParameterTable("ffe3de", "MistyRose", Color.FromArgb(255, 227, 222)),
        New ColorParameterTable("ffefef", "LavenderBlush", Color.FromArgb(255, 239, 239)),
        New ColorParameterTable("fff7f7", "Snow", Color.FromArgb(255, 247, 247)),
        New ColorParameterTable("f7cede", "Feldspar", Color.FromArgb(247, 206, 222)),
        New ColorParameterTable("d6bdd6", "Thistle", Color.FromArgb(214, 189, 214)),
        New ColorParameterTable("d69cd6", "Plum", Color.FromArgb(214, 156, 214)),
        New ColorParameterTable("d66fd6", "Orchid", Color.FromArgb(214, 111, 214)),
        New ColorParameterTable("ff67ad", "HotPink", Color.FromArgb(255, 103, 173)),
        New ColorParameterTable("ff00ff", "Magenta", Color.FromArgb(255, 0, 255)),
        New ColorParameterTable("f700f7", "Fuchsia", Color.FromArgb(247, 0, 247)),
        New ColorParameterTable("ff108c", "DeepPink", Color.FromArgb(255, 16, 140)),
        New ColorParameterTable("c61484", "MediumVioletRed", Color.FromArgb(198, 20, 132)),
        New ColorParameterTable("7b007b", "Purple", Color.FromArgb(123, 0, 123)),
        New ColorParameterTable("840084", "DarkMagenta", Color.FromArgb(132, 0, 132)),
        New ColorParameterTable("4a007b", "Indigo", Color.FromArgb(74, 0, 123)),
        New ColorParameterTable("8c00ce", "DarkViolet", Color.FromArgb(140, 0, 206)),
        New ColorParameterTable("bd00de", "Copper", Color.FromArgb(189, 0, 222)),
        New ColorParameterTable("9431c6", "DarkOrchid", Color.FromArgb(148, 49, 198)),
        New ColorParameterTable("8429de", "BlueViolet", Color.FromArgb(132, 41, 222)),
        New ColorParameterTable("b556ce", "MediumOrchid", Color.FromArgb(181, 86, 206))
    }


    ''' <summary>
    ''' Entries run in display-name order (AliceBlue, AntiqueWhite, Aqua, Aquamarine, ...), unlike
    ''' table, whose order only decides which entry the Find functions hit first. None of
    ''' FindByHpdb, FindByDispl or FindByDispl2 reads this array, and it reaches callers only
    ''' through GetSentinelParameterTable. The two arrays hold separate entry objects, so a color
    ''' added or changed only here appears to callers of GetSentinelParameterTable but is not found
    ''' by any lookup in this class. A color added only to table is found by the lookups but does
    ''' not appear in this ordered list.
    ''' </summary>
    Public Shared SentenelTable() As ColorParameterTable = {
        New ColorParameterTable("eff7ff", "AliceBlue", Color.FromArgb(239, 247, 255)),
        New ColorParameterTable("f7ebd6", "AntiqueWhite", Color.FromArgb(247, 235, 214)),
        New ColorParameterTable("00fbf7", "Aqua", Color.FromArgb(0, 251, 247)),
        New ColorParameterTable("7bffce", "Aquamarine", Color.FromArgb(123, 255, 206)),
        New ColorParameterTable("efffff", "Azure", Color.FromArgb(239, 255, 255)),
        New ColorParameterTable("eff3d6", "Beige", Color.FromArgb(239, 243, 214)),
        New ColorParameterTable("ffe3bd", "Bisque", Color.FromArgb(255, 227, 189)),
        New ColorParameterTable("000000", "Black", Color.FromArgb(0, 0, 0)),
        New ColorParameterTable("ffebc6", "BlanchedAlmond", Color.FromArgb(255, 235, 198)),
        New ColorParameterTable("0000ff", "Blue", Color.FromArgb(0, 0, 255)),
        New ColorParameterTable("8429de", "BlueViolet", Color.FromArgb(132, 41, 222)),
        New ColorParameterTable("b5a542", "Brass", Color.FromArgb(181, 165, 66)),
        New ColorParameterTable("a52929", "Brown", Color.FromArgb(165, 41, 41)),
        New ColorParameterTable("d6b584", "BurlyWood", Color.FromArgb(214, 181, 132)),
        New ColorParameterTable("5a9c9c", "CadetBlue", Color.FromArgb(90, 156, 156)),
        New ColorParameterTable("7bff00", "Chartreuse", Color.FromArgb(123, 255, 0)),
        New ColorParameterTable("ce6718", "Chocolate", Color.FromArgb(206, 103, 24)),
        New ColorParameterTable("d68418", "CoolCopper", Color.FromArgb(214, 132, 24)),
        New ColorParameterTable("bd00de", "Copper", Color.FromArgb(189, 0, 222)),
        New ColorParameterTable("ff7f4a", "Coral", Color.FromArgb(255, 127, 74)),
        New ColorParameterTable("bdefde", "Cornflower", Color.FromArgb(189, 239, 222)),
        New ColorParameterTable("6390e7", "CornflowerBlue", Color.FromArgb(99, 144, 231)),
        New ColorParameterTable("fff7d6", "Cornsilk", Color.FromArgb(255, 247, 214)),
        New ColorParameterTable("d61039", "Crimson", Color.FromArgb(214, 16, 57)),
        New ColorParameterTable("00ffff", "Cyan", Color.FromArgb(0, 255, 255)),
        New ColorParameterTable("000084", "DarkBlue", Color.FromArgb(0, 0, 132)),
        New ColorParameterTable("d60800", "DarkBrown", Color.FromArgb(214, 8, 0)),
        New ColorParameterTable("008884", "DarkCyan", Color.FromArgb(0, 136, 132)),
        New ColorParameterTable("b58408", "DarkGoldenrod", Color.FromArgb(181, 132, 8)),
        New ColorParameterTable("a5a5a5", "DarkGray", Color.FromArgb(165, 165, 165)),
        New ColorParameterTable("006300", "DarkGreen", Color.FromArgb(0, 99, 0)),
        New ColorParameterTable("b5b56b", "DarkKhaki", Color.FromArgb(181, 181, 107)),
        New ColorParameterTable("840084", "DarkMagenta", Color.FromArgb(132, 0, 132)),
        New ColorParameterTable("526b29", "DarkOliveGreen", Color.FromArgb(82, 107, 41)),
        New ColorParameterTable("ff8800", "DarkOrange", Color.FromArgb(255, 136, 0)),
        New ColorParameterTable("9431c6", "DarkOrchid", Color.FromArgb(148, 49, 198)),
        New ColorParameterTable("840000", "DarkRed", Color.FromArgb(132, 0, 0)),
        New ColorParameterTable("e79473", "DarkSalmon", Color.FromArgb(231, 148, 115)),
        New ColorParameterTable("8cb98c", "DarkSeaGreen", Color.FromArgb(140, 185, 140)),
        New ColorParameterTable("423d84", "DarkSlateBlue", Color.FromArgb(66, 61, 132)),
        New ColorParameterTable("294e4a", "DarkSlateGray", Color.FromArgb(41, 78, 74)),
        New ColorParameterTable("00cace", "DarkTurquoise", Color.FromArgb(0, 202, 206)),
        New ColorParameterTable("8c00ce", "DarkViolet", Color.FromArgb(140, 0, 206)),
        New ColorParameterTable("ff108c", "DeepPink", Color.FromArgb(255, 16, 140)),
        New ColorParameterTable("00bdff", "DeepSkyBlue", Color.FromArgb(0, 189, 255)),
        New ColorParameterTable("636763", "DimGray", Color.FromArgb(99, 103, 99)),
        New ColorParameterTable("188cff", "DodgerBlue", Color.FromArgb(24, 140, 255)),
        New ColorParameterTable("f7cede", "Feldspar", Color.FromArgb(247, 206, 222)),
        New ColorParameterTable("ad2121", "Firebrick", Color.FromArgb(173, 33, 33)),
        New ColorParameterTable("fff7ef", "FloralWhite", Color.FromArgb(255, 247, 239)),
        New ColorParameterTable("218821", "ForestGreen", Color.FromArgb(33, 136, 33)),
        New ColorParameterTable("f700f7", "Fuchsia", Color.FromArgb(247, 0, 247)),
        New ColorParameterTable("d6dad6", "Gainsboro", Color.FromArgb(214, 218, 214)),
        New ColorParameterTable("f7f7ff", "GhostWhite", Color.FromArgb(247, 247, 255)),
        New ColorParameterTable("ffd600", "Gold", Color.FromArgb(255, 214, 0)),
        New ColorParameterTable("d6a118", "Goldenrod", Color.FromArgb(214, 161, 24)),
        New ColorParameterTable("7b7f7b", "Gray", Color.FromArgb(123, 127, 123)),
        New ColorParameterTable("007f00", "Green", Color.FromArgb(0, 127, 0)),
        New ColorParameterTable("adff29", "GreenYellow", Color.FromArgb(173, 255, 41)),
        New ColorParameterTable("efffef", "Honeydew", Color.FromArgb(239, 255, 239)),
        New ColorParameterTable("ff67ad", "HotPink", Color.FromArgb(255, 103, 173)),
        New ColorParameterTable("c65a5a", "IndianRed", Color.FromArgb(198, 90, 90)),
        New ColorParameterTable("4a007b", "Indigo", Color.FromArgb(74, 0, 123)),
        New ColorParameterTable("ffffef", "Ivory", Color.FromArgb(255, 255, 239)),
        New ColorParameterTable("efe38c", "Khaki", Color.FromArgb(239, 227, 140)),
        New ColorParameterTable("dee3f7", "Lavender", Color.FromArgb(222, 227, 247)),
        New ColorParameterTable("ffefef", "LavenderBlush", Color.FromArgb(255, 239, 239)),
        New ColorParameterTable("7bfb00", "LawnGreen", Color.FromArgb(123, 251, 0)),
        New ColorParameterTable("fff7c6", "LemonChiffon", Color.FromArgb(255, 247, 198)),
        New ColorParameterTable("add6de", "LightBlue", Color.FromArgb(173, 214, 222)),
        New ColorParameterTable("ef7f7b", "LightCoral", Color.FromArgb(239, 127, 123)),
        New ColorParameterTable("deffff", "LightCyan", Color.FromArgb(222, 255, 255)),
        New ColorParameterTable("f7f7ce", "LightGoldenrodYellow", Color.FromArgb(247, 247, 206)),
        New ColorParameterTable("8ceb8c", "LightGreen", Color.FromArgb(140, 235, 140)),
        New ColorParameterTable("ced2ce", "LightGray", Color.FromArgb(206, 210, 206)),
        New ColorParameterTable("ffb1bd", "LightPink", Color.FromArgb(255, 177, 189)),
        New ColorParameterTable("ff9c73", "LightSalmon", Color.FromArgb(255, 156, 115)),
        New ColorParameterTable("18ada5", "LightSeaGreen", Color.FromArgb(24, 173, 165)),
        New ColorParameterTable("84caf7", "LightSkyBlue", Color.FromArgb(132, 202, 247)),
        New ColorParameterTable("738494", "LightSlateGray", Color.FromArgb(115, 132, 148)),
        New ColorParameterTable("adc2d6", "LightSteelBlue", Color.FromArgb(173, 194, 214)),
        New ColorParameterTable("ffffde", "LightYellow", Color.FromArgb(255, 255, 222)),
        New ColorParameterTable("00ff00", "Lime", Color.FromArgb(0, 255, 0)),
        New ColorParameterTable("31ca31", "LimeGreen", Color.FromArgb(49, 202, 49)),
        New ColorParameterTable("f7efde", "Linen", Color.FromArgb(247, 239, 222)),
        New ColorParameterTable("ff00ff", "Magenta", Color.FromArgb(255, 0, 255)),
        New ColorParameterTable("7b0000", "Maroon", Color.FromArgb(123, 0, 0)),
        New ColorParameterTable("63caa5", "MediumAquamarine", Color.FromArgb(99, 202, 165)),
        New ColorParameterTable("0000c6", "MediumBlue", Color.FromArgb(0, 0, 198)),
        New ColorParameterTable("b556ce", "MediumOrchid", Color.FromArgb(181, 86, 206)),
        New ColorParameterTable("8c6fd6", "MediumPurple", Color.FromArgb(140, 111, 214)),
        New ColorParameterTable("39b16b", "MediumSeaGreen", Color.FromArgb(57, 177, 107)),
        New ColorParameterTable("7367e7", "MediumSlateBlue", Color.FromArgb(115, 103, 231)),
        New ColorParameterTable("00f794", "MediumSpringGreen", Color.FromArgb(0, 247, 148)),
        New ColorParameterTable("42cec6", "MediumTurquoise", Color.FromArgb(66, 206, 198)),
        New ColorParameterTable("c61484", "MediumVioletRed", Color.FromArgb(198, 20, 132)),
        New ColorParameterTable("18186b", "MidnightBlue", Color.FromArgb(24, 24, 107)),
        New ColorParameterTable("effff7", "MintCream", Color.FromArgb(239, 255, 247)),
        New ColorParameterTable("ffe3de", "MistyRose", Color.FromArgb(255, 227, 222)),
        New ColorParameterTable("ffe3b5", "Moccasin", Color.FromArgb(255, 227, 181)),
        New ColorParameterTable("ffdaad", "NavajoWhite", Color.FromArgb(255, 218, 173)),
        New ColorParameterTable("00007b", "Navy", Color.FromArgb(0, 0, 123)),
        New ColorParameterTable("f7f3de", "OldLace", Color.FromArgb(247, 243, 222)),
        New ColorParameterTable("7b7f00", "Olive", Color.FromArgb(123, 127, 0)),
        New ColorParameterTable("6b8c21", "OliveRed", Color.FromArgb(107, 140, 33)),
        New ColorParameterTable("ffa100", "Orange", Color.FromArgb(255, 161, 0)),
        New ColorParameterTable("ff4600", "OrangeRed", Color.FromArgb(255, 70, 0)),
        New ColorParameterTable("d66fd6", "Orchid", Color.FromArgb(214, 111, 214)),
        New ColorParameterTable("e7e7a5", "PaleGoldenrod", Color.FromArgb(231, 231, 165)),
        New ColorParameterTable("94fb94", "PaleGreen", Color.FromArgb(148, 251, 148)),
        New ColorParameterTable("adebe7", "PaleTurquoise", Color.FromArgb(173, 235, 231)),
        New ColorParameterTable("d66f8c", "PaleVioletRed", Color.FromArgb(214, 111, 140)),
        New ColorParameterTable("ffefce", "PapayaWhip", Color.FromArgb(255, 239, 206)),
        New ColorParameterTable("ffd6b5", "PeachPuff", Color.FromArgb(255, 214, 181)),
        New ColorParameterTable("c68039", "Peru", Color.FromArgb(198, 128, 57)),
        New ColorParameterTable("ffbdc6", "Pink", Color.FromArgb(255, 189, 198)),
        New ColorParameterTable("d69cd6", "Plum", Color.FromArgb(214, 156, 214)),
        New ColorParameterTable("addede", "PowderBlue", Color.FromArgb(173, 222, 222)),
        New ColorParameterTable("7b007b", "Purple", Color.FromArgb(123, 0, 123)),
        New ColorParameterTable("ff0000", "Red", Color.FromArgb(255, 0, 0)),
        New ColorParameterTable("08adde", "RichBlue", Color.FromArgb(8, 173, 222)),
        New ColorParameterTable("b58c8c", "RosyBrown", Color.FromArgb(181, 140, 140)),
        New ColorParameterTable("3967de", "RoyalBlue", Color.FromArgb(57, 103, 222)),
        New ColorParameterTable("844610", "SaddleBrown", Color.FromArgb(132, 70, 16)),
        New ColorParameterTable("f77f6b", "Salmon", Color.FromArgb(247, 127, 107)),
        New ColorParameterTable("efa15a", "SandyBrown", Color.FromArgb(239, 161, 90)),
        New ColorParameterTable("298852", "SeaGreen", Color.FromArgb(41, 136, 82)),
        New ColorParameterTable("fff3e7", "SeaShell", Color.FromArgb(255, 243, 231)),
        New ColorParameterTable("9c5229", "Sienna", Color.FromArgb(156, 82, 41)),
        New ColorParameterTable("bdbdbd", "Silver", Color.FromArgb(189, 189, 189)),
        New ColorParameterTable("84cae7", "SkyBlue", Color.FromArgb(132, 202, 231)),
        New ColorParameterTable("635ac6", "SlateBlue", Color.FromArgb(99, 90, 198)),
        New ColorParameterTable("6b7f8c", "SlateGray", Color.FromArgb(107, 127, 140)),
        New ColorParameterTable("fff7f7", "Snow", Color.FromArgb(255, 247, 247)),
        New ColorParameterTable("00ff7b", "SpringGreen", Color.FromArgb(0, 255, 123)),
        New ColorParameterTable("4280ad", "SteelBlue", Color.FromArgb(66, 128, 173)),
        New ColorParameterTable("ceb18c", "Tan", Color.FromArgb(206, 177, 140)),
        New ColorParameterTable("007f7b", "Teal", Color.FromArgb(0, 127, 123)),
        New ColorParameterTable("d6bdd6", "Thistle", Color.FromArgb(214, 189, 214)),
        New ColorParameterTable("ff6342", "Tomato", Color.FromArgb(255, 99, 66)),
        New ColorParameterTable("39dece", "Turquoise", Color.FromArgb(57, 222, 206)),
        New ColorParameterTable("e780e7", "Violet", Color.FromArgb(231, 128, 231)),
        New ColorParameterTable("efdaad", "Wheat", Color.FromArgb(239, 218, 173)),
        New ColorParameterTable("ffffff", "White", Color.FromArgb(255, 255, 255)),
        New ColorParameterTable("eff3ef", "WhiteSmoke", Color.FromArgb(239, 243, 239)),
        New ColorParameterTable("ffff00", "Yellow", Color.FromArgb(255, 255, 0)),
        New ColorParameterTable("94ca31", "YellowGreen", Color.FromArgb(148, 202, 49))
    }

    ''' <summary>
    ''' Returns the shared table array itself, not a copy, because arrays are reference types. A
    ''' caller that assigns to an element of the result therefore changes what all three Find
    ''' functions see, since each of them iterates over this return value rather than reading the
    ''' field directly.
    ''' </summary>
    Public Shared Function GetParameterTable() As ColorParameterTable()
        Return table
    End Function

    ''' <summary>
    ''' Hands out the display-name-ordered array by reference, in the order its initializer lists. A
    ''' caller that sorts or overwrites elements in place changes what every later caller of this
    ''' function receives, though it does not affect the Find functions, which read table.
    ''' </summary>
    Public Shared Function GetSentinelParameterTable() As ColorParameterTable()
        Return SentenelTable
    End Function

    ''' <summary>
    ''' Turns a hex code string into its display name. For example, FindByHpdb("ffa100") walks table
    ''' until the Orange entry, whose szHpdb is "ffa100", and returns "Orange". The input is
    ''' compared only against table, so a code present only in SentenelTable is treated as a miss.
    ''' </summary>
    Public Shared Function FindByHpdb(ByVal Hpdb As String) As String
        ' A linear scan in array order that stops at the first match. Cost grows with the length
        ' of table, and if two entries ever carried the same code, the earlier one would always
        ' win and the later one would never be returned by this function.
        For Each pp In GetParameterTable()
            ' Both operands go through the same ReplaceNoSpacesToLower call, so any difference
            ' that call removes is ignored on either side, and the stored szHpdb does not have to
            ' be written in the same form as the input. Beyond that, the match is plain string
            ' equality, with no parsing of the text as a number.
            If pp.szHpdb.ReplaceNoSpacesToLower = Hpdb.ReplaceNoSpacesToLower Then
                ' Returns szDisp exactly as stored in the entry, for example "DeepSkyBlue", not
                ' the normalized text that was used for the comparison. Passing this value back to
                ' FindByDispl therefore finds the same entry again.
                Return pp.szDisp
            End If
        Next
        ' The fallback for an unknown code such as "123456" is the same string the "000000" entry
        ' yields, so a caller cannot tell a miss from a real black. A check for failure has to
        ' look in table itself.
        Return "Black"
    End Function

    ''' <summary>
    ''' Reverse of FindByHpdb: turns a display name into its hex code. For example,
    ''' FindByDispl("Orange") returns "ffa100". For any name stored in table,
    ''' FindByHpdb(FindByDispl(name)) returns the stored spelling of that name. Only table is
    ''' searched.
    ''' </summary>
    Public Shared Function FindByDispl(ByVal Disp As String) As String
        ' Same first-match linear scan as FindByHpdb, so the order of entries in table decides
        ' which entry answers if two ever shared a display name.
        For Each pp In GetParameterTable()
            ' Normalizes both the stored szDisp and the caller's text with the same
            ' ReplaceNoSpacesToLower call, so whatever that call removes cannot block a match.
            ' Names that differ in any other way, such as "Grey" against the stored "Gray", are
            ' misses and fall through to the "000000" fallback.
            If pp.szDisp.ReplaceNoSpacesToLower = Disp.ReplaceNoSpacesToLower Then
                ' Returns the stored szHpdb in the form written in the table: six hex digits with
                ' no prefix, which is the form FindByHpdb compares against.
                Return pp.szHpdb
            End If
        Next
        ' "000000" is also the code of the Black entry, so an unknown name and "Black" produce the
        ' same result. Code that must tell the two apart has to search table itself.
        Return "000000"
    End Function

    ''' <summary>
    ''' Looks up an entry by Color and returns an Object array with three items in fixed positions:
    ''' index 0 is the hex string, index 1 is the display name, and index 2 is the Color. Callers
    ''' must cast each item by position. Matching is exact, with no nearest-color search:
    ''' Color.FromArgb(254, 0, 0) is not the Red entry and gets the black fallback.
    ''' </summary>
    Public Shared Function FindByDispl2(ByVal c As Drawing.Color) As Object()
        ' Scans table in order and returns on the first entry whose channels match. If two entries
        ' had the same red, green and blue values, only the earlier one could ever be returned.
        For Each pp In GetParameterTable()
            ' Compares the channels one by one instead of using Color equality, which in
            ' System.Drawing also takes the name and known-color state into account. Because of
            ' this, a named color such as Color.Red matches the entry built with FromArgb(255, 0,
            ' 0). Alpha is not compared, so FromArgb(128, 255, 0, 0) also lands on Red. As another
            ' example, System.Drawing's Color.Aqua is (0, 255, 255), so it lands on this table's
            ' "Cyan" entry rather than its "Aqua" entry, which is (0, 251, 247).
            If pp.color_code.R = c.R AndAlso pp.color_code.G = c.G AndAlso pp.color_code.B = c.B Then
                ' Builds a new array on each call. It returns the entry's own color_code, which is
                ' opaque because it was built with FromArgb(r, g, b), rather than the caller's
                ' Color. A half-transparent input therefore comes back as a fully opaque color.
                Return New Object() {pp.szHpdb, pp.szDisp, pp.color_code}
            End If
        Next
        ' The fallback triple equals what the Black entry would return, so
        ' FindByDispl2(Color.Black) and a color missing from table give the same result. Its
        ' values also line up with the "Black" and "000000" fallbacks of the two string lookups.
        Return New Object() {"000000", "Black", Color.FromArgb(0, 0, 0)}
    End Function

End Class
