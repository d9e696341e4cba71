' Builds a table of named colors for this form and handles the form's construction and disposal.
' The table pairs lowercase six-digit hex text and a display name with an opaque Color. A Random
' instance sits beside the table. Both are instance fields, so each new form builds its own copies
' before the constructor body runs. The constructor then creates the designer controls. Dispose
' first releases the designer's component container and then always passes control to the BaseForm
' disposal chain, even if that container fails to dispose.
Partial Class FrmColorSelector_C
    Inherits BaseForm

    'Setting table of colors and color-parameters. hex, color-name, color-value
    Dim rnd As New Random()
    ''' <summary>
    ''' Rows of hex text, display name and Color value. Each form instance builds this array afresh
    ''' because the field is not Shared. Every Color is made with alpha &amp;HFF, so every row is
    ''' fully opaque, and its red, green and blue arguments are written in decimal. The hex text
    ''' holds the same three bytes as lowercase pairs. For Brass, "b5a542" splits into b5, a5 and
    ''' 42, which are 181, 165 and 66, the values passed to its FromArgb. Many names match
    ''' System.Drawing known colors, but the values here come from these literals and not from
    ''' Color.FromName. AliceBlue, for instance, is 239, 247, 255 here rather than the framework's
    ''' 240, 248, 255, so a row's Color need not equal the framework color of that name.
    ''' </summary>
    Private table() As ColorParameterTable = New ColorParameterTable() {
        New ColorParameterTable("eff7ff", "AliceBlue", Color.FromArgb(&HFF, 239, 247, 255)),
        New ColorParameterTable("f7ebd6", "AntiqueWhite", Color.FromArgb(&HFF, 247, 235, 214)),
        New ColorParameterTable("00fbf7", "Aqua", Color.FromArgb(&HFF, 0, 251, 247)),
        New ColorParameterTable("7bffce", "Aquamarine", Color.FromArgb(&HFF, 123, 255, 206)),
        New ColorParameterTable("efffff", "Azure", Color.FromArgb(&HFF, 239, 255, 255)),
        New ColorParameterTable("eff3d6", "Beige", Color.FromArgb(&HFF, 239, 243, 214)),
        New ColorParameterTable("ffe3bd", "Bisque", Color.FromArgb(&HFF, 255, 227, 189)),
        New ColorParameterTable("000000", "Black", Color.FromArgb(&HFF, 0, 0, 0)),
        New ColorParameterTable("ffebc6", "BlanchedAlmond", Color.FromArgb(&HFF, 255, 235, 198)),
        New ColorParameterTable("0000ff", "Blue", Color.FromArgb(&HFF, 0, 0, 255)),
        New ColorParameterTable("8429de", "BlueViolet", Color.FromArgb(&HFF, 132, 41, 222)),
        New ColorParameterTable("b5a542", "Brass", Color.FromArgb(&HFF, 181, 165, 66)),
        New ColorParameterTable("a52929", "Brown", Color.FromArgb(&HFF, 165, 41, 41)),
        New ColorParameterTable("d6b584", "BurlyWood", Color.FromArgb(&HFF, 214, 181, 132)),
        New ColorParameterTable("5a9c9c", "CadetBlue", Color.FromArgb(&HFF, 90, 156, 156)),
        New ColorParameterTable("7bff00", "Chartreuse", Color.FromArgb(&HFF, 123, 255, 0)),
        New ColorParameterTable("ce6718", "Chocolate", Color.FromArgb(&HFF, 206, 103, 24)),
        New ColorParameterTable("d68418", "CoolCopper", Color.FromArgb(&HFF, 214, 132, 24)),
        New ColorParameterTable("bd00de", "Copper", Color.FromArgb(&HFF, 189, 0, 222)),
        New ColorParameterTable("ff7f4a", "Coral", Color.FromArgb(&HFF, 255, 127, 74)),
        New ColorParameterTable("bdefde", "Cornflower", Color.FromArgb(&HFF, 189, 239, 222)),
        New ColorParameterTable("6390e7", "CornflowerBlue", Color.FromArgb(&HFF, 99, 144, 231)),
        New ColorParameterTable("fff7d6", "Cornsilk", Color.FromArgb(&HFF, 255, 247, 214)),
        New ColorParameterTable("d61039", "Crimson", Color.FromArgb(&HFF, 214, 16, 57)),
        New ColorParameterTable("00ffff", "Cyan", Color.FromArgb(&HFF, 0, 255, 255)),
        New ColorParameterTable("000084", "DarkBlue", Color.FromArgb(&HFF, 0, 0, 132)),
        New ColorParameterTable("d60800", "DarkBrown", Color.FromArgb(&HFF, 214, 8, 0)),
        New ColorParameterTable("008884", "DarkCyan", Color.FromArgb(&HFF, 0, 136, 132)),
        New ColorParameterTable("b58408", "DarkGoldenrod", Color.FromArgb(&HFF, 181, 132, 8)),
        New ColorParameterTable("a5a5a5", "DarkGray", Color.FromArgb(&HFF, 165, 165, 165)),
        New ColorParameterTable("006300", "DarkGreen", Color.FromArgb(&HFF, 0, 99, 0)),
        New ColorParameterTable("b5b56b", "DarkKhaki", Color.FromArgb(&HFF, 181, 181, 107)),
        New ColorParameterTable("840084", "DarkMagenta", Color.FromArgb(&HFF, 132, 0, 132)),
        New ColorParameterTable("526b29", "DarkOliveGreen", Color.FromArgb(&HFF, 82, 107, 41)),
        New ColorParameterTable("ff8800", "DarkOrange", Color.FromArgb(&HFF, 255, 136, 0)),
        New ColorParameterTable("9431c6", "DarkOrchid", Color.FromArgb(&HFF, 148, 49, 198)),
        New ColorParameterTable("840000", "DarkRed", Color.FromArgb(&HFF, 132, 0, 0)),
        New ColorParameterTable("e79473", "DarkSalmon", Color.FromArgb(&HFF, 231, 148, 115)),
        New ColorParameterTable("8cb98c", "DarkSeaGreen", Color.FromArgb(&HFF, 140, 185, 140)),
        New ColorParameterTable("423d84", "DarkSlateBlue", Color.FromArgb(&HFF, 66, 61, 132)),
        New ColorParameterTable("294e4a", "DarkSlateGray", Color.FromArgb(&HFF, 41, 78, 74)),
        New ColorParameterTable("00cace", "DarkTurquoise", Color.FromArgb(&HFF, 0, 202, 206)),
        New ColorParameterTable("8c00ce", "DarkViolet", Color.FromArgb(&HFF, 140, 0, 206)),
        New ColorParameterTable("ff108c", "DeepPink", Color.FromArgb(&HFF, 255, 16, 140)),
        New ColorParameterTable("00bdff", "DeepSkyBlue", Color.FromArgb(&HFF, 0, 189, 255)),
        New ColorParameterTable("636763", "DimGray", Color.FromArgb(&HFF, 99, 103, 99)),
        New ColorParameterTable("188cff", "DodgerBlue", Color.FromArgb(&HFF, 24, 140, 255)),
        New ColorParameterTable("f7cede", "Feldspar", Color.FromArgb(&HFF, 247, 206, 222)),
        New ColorParameterTable("ad2121", "Firebrick", Color.FromArgb(&HFF, 173, 33, 33)),
        New ColorParameterTable("fff7ef", "FloralWhite", Color.FromArgb(&HFF, 255, 247, 239)),
        New ColorParameterTable("218821", "ForestGreen", Color.FromArgb(&HFF, 33, 136, 33)),
        New ColorParameterTable("f700f7", "Fuchsia", Color.FromArgb(&HFF, 247, 0, 247)),
        New ColorParameterTable("d6dad6", "Gainsboro", Color.FromArgb(&HFF, 214, 218, 214)),
        New ColorParameterTable("f7f7ff", "GhostWhite", Color.FromArgb(&HFF, 247, 247, 255)),
        New ColorParameterTable("ffd600", "Gold", Color.FromArgb(&HFF, 255, 214, 0)),
        New ColorParameterTable("d6a118", "Goldenrod", Color.FromArgb(&HFF, 214, 161, 24)),
        New ColorParameterTable("7b7f7b", "Gray", Color.FromArgb(&HFF, 123, 127, 123)),
        New ColorParameterTable("007f00", "Green", Color.FromArgb(&HFF, 0, 127, 0)),
        New ColorParameterTable("adff29", "GreenYellow", Color.FromArgb(&HFF, 173, 255, 41)),
        New ColorParameterTable("efffef", "Honeydew", Color.FromArgb(&HFF, 239, 255, 239)),
        New ColorParameterTable("ff67ad", "HotPink", Color.FromArgb(&HFF, 255, 103, 173)),
        New ColorParameterTable("c65a5a", "IndianRed ", Color.FromArgb(&HFF, 198, 90, 90)),
        New ColorParameterTable("4a007b", "Indigo", Color.FromArgb(&HFF, 74, 0, 123)),
        New ColorParameterTable("ffffef", "Ivory", Color.FromArgb(&HFF, 255, 255, 239)),
        New ColorParameterTable("efe38c", "Khaki", Color.FromArgb(&HFF, 239, 227, 140)),
        New ColorParameterTable("dee3f7", "Lavender", Color.FromArgb(&HFF, 222, 227, 247)),
        New ColorParameterTable("ffefef", "LavenderBlush", Color.FromArgb(&HFF, 255, 239, 239)),
        New ColorParameterTable("7bfb00", "LawnGreen", Color.FromArgb(&HFF, 123, 251, 0)),
        New ColorParameterTable("fff7c6", "LemonChiffon", Color.FromArgb(&HFF, 255, 247, 198)),
        New ColorParameterTable("add6de", "LightBlue", Color.FromArgb(&HFF, 173, 214, 222)),
        New ColorParameterTable("ef7f7b", "LightCoral", Color.FromArgb(&HFF, 239, 127, 123)),
        New ColorParameterTable("deffff", "LightCyan", Color.FromArgb(&HFF, 222, 255, 255)),
        New ColorParameterTable("f7f7ce", "LightGoldenrodYellow", Color.FromArgb(&HFF, 247, 247, 206)),
        New ColorParameterTable("8ceb8c", "LightGreen", Color.FromArgb(&HFF, 140, 235, 140)),
        New ColorParameterTable("ced2ce", "LightGray ", Color.FromArgb(&HFF, 206, 210, 206)),
        New ColorParameterTable("ffb1bd", "LightPink", Color.FromArgb(&HFF, 255, 177, 189)),
        New ColorParameterTable("ff9c73", "LightSalmon", Color.FromArgb(&HFF, 255, 156, 115)),
        New ColorParameterTable("18ada5", "LightSeaGreen ", Color.FromArgb(&HFF, 24, 173, 165)),
        New ColorParameterTable("84caf7", "LightSkyBlue", Color.FromArgb(&HFF, 132, 202, 247)),
        New ColorParameterTable("738494", "LightSlateGray", Color.FromArgb(&HFF, 115, 132, 148)),
        New ColorParameterTable("adc2d6", "LightSteelBlue", Color.FromArgb(&HFF, 173, 194, 214)),
        New ColorParameterTable("ffffde", "LightYellow", Color.FromArgb(&HFF, 255, 255, 222)),
        New ColorParameterTable("00ff00", "Lime", Color.FromArgb(&HFF, 0, 255, 0)),
        New ColorParameterTable("31ca31", "LimeGreen", Color.FromArgb(&HFF, 49, 202, 49)),
        New ColorParameterTable("f7efde", "Linen", Color.FromArgb(&HFF, 247, 239, 222)),
        New ColorParameterTable("ff00ff", "Magenta", Color.FromArgb(&HFF, 255, 0, 255)),
        New ColorParameterTable("7b0000", "Maroon", Color.FromArgb(&HFF, 123, 0, 0)),
        New ColorParameterTable("63caa5", "MediumAquamarine", Color.FromArgb(&HFF, 99, 202, 165)),
        New ColorParameterTable("0000c6", "MediumBlue", Color.FromArgb(&HFF, 0, 0, 198)),
        New ColorParameterTable("b556ce", "MediumOrchid", Color.FromArgb(&HFF, 181, 86, 206)),
        New ColorParameterTable("8c6fd6", "MediumPurple", Color.FromArgb(&HFF, 140, 111, 214)),
        New ColorParameterTable("39b16b", "MediumSeaGreen", Color.FromArgb(&HFF, 57, 177, 107)),
        New ColorParameterTable("7367e7", "MediumSlateBlue", Color.FromArgb(&HFF, 115, 103, 231)),
        New ColorParameterTable("00f794", "MediumSpringGreen", Color.FromArgb(&HFF, 0, 247, 148)),
        New ColorParameterTable("42cec6", "MediumTurquoise", Color.FromArgb(&HFF, 66, 206, 198)),
        New ColorParameterTable("c61484", "MediumVioletRed", Color.FromArgb(&HFF, 198, 20, 132)),
        New ColorParameterTable("18186b", "MidnightBlue", Color.FromArgb(&HFF, 24, 24, 107)),
        New ColorParameterTable("effff7", "MintCream", Color.FromArgb(&HFF, 239, 255, 247)),
        New ColorParameterTable("ffe3de", "MistyRose", Color.FromArgb(&HFF, 255, 227, 222)),
        New ColorParameterTable("ffe3b5", "Moccasin", Color.FromArgb(&HFF, 255, 227, 181)),
        New ColorParameterTable("ffdaad", "NavajoWhite", Color.FromArgb(&HFF, 255, 218, 173)),
        New ColorParameterTable("00007b", "Navy    ", Color.FromArgb(&HFF, 0, 0, 123)),
        New ColorParameterTable("f7f3de", "OldLace", Color.FromArgb(&HFF, 247, 243, 222)),
        New ColorParameterTable("7b7f00", "Olive", Color.FromArgb(&HFF, 123, 127, 0)),
        New ColorParameterTable("6b8c21", "OliveRed", Color.FromArgb(&HFF, 107, 140, 33)),
        New ColorParameterTable("ffa100", "Orange", Color.FromArgb(&HFF, 255, 161, 0)),
        New ColorParameterTable("ff4600", "OrangeRed", Color.FromArgb(&HFF, 255, 70, 0)),
        New ColorParameterTable("d66fd6", "Orchid", Color.FromArgb(&HFF, 214, 111, 214)),
        New ColorParameterTable("e7e7a5", "PaleGoldenrod", Color.FromArgb(&HFF, 231, 231, 165)),
        New ColorParameterTable("94fb94", "PaleGreen", Color.FromArgb(&HFF, 148, 251, 148)),
        New ColorParameterTable("adebe7", "PaleTurquoise", Color.FromArgb(&HFF, 173, 235, 231)),
        New ColorParameterTable("d66f8c", "PaleVioletRed", Color.FromArgb(&HFF, 214, 111, 140)),
        New ColorParameterTable("ffefce", "PapayaWhip", Color.FromArgb(&HFF, 255, 239, 206)),
        New ColorParameterTable("ffd6b5", "PeachPuff", Color.FromArgb(&HFF, 255, 214, 181)),
        New ColorParameterTable("c68039", "Peru", Color.FromArgb(&HFF, 198, 128, 57)),
        New ColorParameterTable("ffbdc6", "Pink", Color.FromArgb(&HFF, 255, 189, 198)),
        New ColorParameterTable("d69cd6", "Plum", Color.FromArgb(&HFF, 214, 156, 214)),
        New ColorParameterTable("addede", "PowderBlue", Color.FromArgb(&HFF, 173, 222, 222)),
        New ColorParameterTable("7b007b", "Purple", Color.FromArgb(&HFF, 123, 0, 123)),
        New ColorParameterTable("ff0000", "Red", Color.FromArgb(&HFF, 255, 0, 0)),
        New ColorParameterTable("08adde", "RichBlue", Color.FromArgb(&HFF, 8, 173, 222)),
        New ColorParameterTable("b58c8c", "RosyBrown", Color.FromArgb(&HFF, 181, 140, 140)),
        New ColorParameterTable("3967de", "RoyalBlue", Color.FromArgb(&HFF, 57, 103, 222)),
        New ColorParameterTable("844610", "SaddleBrown", Color.FromArgb(&HFF, 132, 70, 16)),
        New ColorParameterTable("f77f6b", "Salmon", Color.FromArgb(&HFF, 247, 127, 107)),
        New ColorParameterTable("efa15a", "SandyBrown", Color.FromArgb(&HFF, 239, 161, 90)),
        New ColorParameterTable("298852", "SeaGreen", Color.FromArgb(&HFF, 41, 136, 82)),
        New ColorParameterTable("fff3e7", "SeaShell", Color.FromArgb(&HFF, 255, 243, 231)),
        New ColorParameterTable("9c5229", "Sienna", Color.FromArgb(&HFF, 156, 82, 41)),
        New ColorParameterTable("bdbdbd", "Silver", Color.FromArgb(&HFF, 189, 189, 189)),
        New ColorParameterTable("84cae7", "SkyBlue", Color.FromArgb(&HFF, 132, 202, 231)),
        New ColorParameterTable("635ac6", "SlateBlue", Color.FromArgb(&HFF, 99, 90, 198)),
        New ColorParameterTable("6b7f8c", "SlateGray", Color.FromArgb(&HFF, 107, 127, 140)),
        New ColorParameterTable("fff7f7", "Snow", Color.FromArgb(&HFF, 255, 247, 247)),
        New ColorParameterTable("00ff7b", "SpringGreen", Color.FromArgb(&HFF, 0, 255, 123)),
        New ColorParameterTable("4280ad", "SteelBlue", Color.FromArgb(&HFF, 66, 128, 173)),
        New ColorParameterTable("ceb18c", "Tan", Color.FromArgb(&HFF, 206, 177, 140)),
        New ColorParameterTable("007f7b", "Teal", Color.FromArgb(&HFF, 0, 127, 123)),
        New ColorParameterTable("d6bdd6", "Thistle", Color.FromArgb(&HFF, 214, 189, 214)),
        New ColorParameterTable("ff6342", "Tomato", Color.FromArgb(&HFF, 255, 99, 66)),
        New ColorParameterTable("39dece", "Turquoise", Color.FromArgb(&HFF, 57, 222, 206)),
        New ColorParameterTable("e780e7", "Violet", Color.FromArgb(&HFF, 231, 128, 231)),
        New ColorParameterTable("efdaad", "Wheat", Color.FromArgb(&HFF, 239, 218, 173)),
        New ColorParameterTable("ffffff", "White", Color.FromArgb(&HFF, 255, 255, 255)),
        New ColorParameterTable("eff3ef", "WhiteSmoke", Color.FromArgb(&HFF, 239, 243, 239)),
        New ColorParameterTable("ffff00", "Yellow", Color.FromArgb(&HFF, 255, 255, 0)),
        New ColorParameterTable("94ca31", "YellowGreen", Color.FromArgb(&HFF, 148, 202, 49))
    }

    ''' <summary>
    ''' Instance field initializers, including table and rnd, run after the BaseForm constructor and
    ''' before this body. So the color rows already exist while InitializeComponent creates and
    ''' wires up the controls, and any event raised during that setup can already read table. Any
    ''' code that reads table must therefore run during or after construction, never from a Shared
    ''' context, because the array belongs to an instance.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' DebuggerNonUserCode marks this method as non-user code, so by default the debugger steps
    ''' over it rather than into it, as with other designer-managed members.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally keeps the base cleanup in the disposal path even when disposing the
        ' container throws. Without it, an exception there would skip MyBase.Dispose, and the base
        ' chain would never get its chance to release what it holds, such as the window handle.
        Try
            ' disposing is False when the call comes from finalization rather than an explicit
            ' Dispose or Close. In that case other managed objects may already be finalized and
            ' must not be touched, so the container is left alone. The Nothing check covers a form
            ' whose container was never created.
            If disposing AndAlso components IsNot Nothing Then
                ' Hands disposal to the designer's container, which releases the components it
                ' holds together with the form, so they need no separate cleanup elsewhere.
                components.Dispose()
            End If
        Finally
            ' Passes the same disposing flag upward so each base class decides for itself whether
            ' managed resources may be released. This runs once per Dispose call whether or not
            ' the container's disposal succeeded, and any exception from the Try block still
            ' propagates after it.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
