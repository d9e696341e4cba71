' Lists every system color as a swatch label and radio button, and lets the user change the
' matching Windows display element through the user32 SetSysColors call. On load the form builds
' dict, which links each color name to an element number held as text in Data and a default RRGGBB
' hex in HiddenData, with -1 for names that are not elements. The buttons read the checked radio
' button's text, look it up in dict, turn the hex into a Win32 color with ReverseHexCodes and
' apply it. Load must run first, since it fills dict and creates the controls.
Imports System.Runtime.InteropServices

Public Class FrmTestSystemColors

    ''' <summary>
    ''' Element and color are declared ByRef, so each Integer is passed by address and acts as a
    ''' one-item array; the first argument is the item count, which every call here sets to 1.
    ''' </summary>
    <DllImport("user32.dll")>
    Private Shared Function SetSysColors(one As Integer, ByRef element As Integer, ByRef color As Integer) As Boolean
    End Function

    <DllImport("user32.dll")>
    Private Shared Function GetSysColor(ByVal element As Integer) As Integer
    End Function

    ''' <summary>
    ''' Slots 0 to 50 hold the label and radio button for each system color in sorted order, indexed
    ''' by the counter i in Load.
    ''' </summary>
    Private label(50) As Windows.Forms.Label
    Private rb(50) As System.Windows.Forms.RadioButton
    Private dict As Dictionary(Of String, MyList)

    Private Sub TestChangeSystemColors_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim i As New Integer
        Dim Y = 30

        Dim KnownColors As Array = [Enum].GetValues(GetType(KnownColor))
        Dim col As New List(Of Color)
        For Each kc As KnownColor In KnownColors
            col.Add(Color.FromKnownColor(kc))
        Next

        ' Sorting before the loop fixes the order of the rows, so rb(0) is the first system color
        ' in ColorNameComparer order.
        col.Sort(New ColorNameComparer)

        For Each col1 As Color In col
            ' Only system colors get a row and advance i and Y, so the rows are packed 20 pixels
            ' apart starting at Y 30.
            If col1.IsSystemColor Then
                label(i) = New DMLabel
                label(i).Location = New Point(10, Y)
                label(i).Size = New Size(80, 15)
                label(i).BackColor = col1
                Me.Controls.Add(label(i))

                rb(i) = New DMRadioButton
                rb(i).Text = col1.Name
                rb(i).Location = New Point(100, Y)
                rb(i).Size = New Size(150, 15)
                rb(i).Name = "rb" & i
                Me.Controls.Add(rb(i))
                Y += 20
                i += 1
            End If
        Next

        ' Checking the first button up front means GetRadioButtonChecked returns a name as long as
        ' any row exists.
        rb(0).Checked = True

        ' Each radio button's text must be a key here, or the dict(s) lookups in the button
        ' handlers throw KeyNotFoundException.
        dict = New Dictionary(Of String, MyList)
        dict.Add("White", New MyList("-1", "FFFFFF"))
        dict.Add("Black", New MyList("-1", "000000"))
        dict.Add("Gray", New MyList("-1", "C0C0C0"))
        dict.Add("Red", New MyList("-1", "FF0000"))
        dict.Add("Green", New MyList("-1", "00FF00"))
        dict.Add("Blue", New MyList("-1", "0000FF"))
        dict.Add("ActiveBorder", New MyList("10", "B4B4B4"))
        dict.Add("ActiveCaption", New MyList("2", "99B4D1")) 'Note that this is the background color on left side of a window when 'Show color on Title bar' is checked
        dict.Add("ActiveCaptionText", New MyList("9", "000000"))
        dict.Add("AppWorkspace", New MyList("12", "ABABAB"))
        dict.Add("ButtonFace", New MyList("-1", "F0F0F0"))
        dict.Add("ButtonHighlight", New MyList("-1", "FFFFFF"))
        dict.Add("ButtonShadow", New MyList("-1", "A0A0A0"))
        dict.Add("Control", New MyList("15", "F0F0F0"))
        dict.Add("ControlDark", New MyList("16", "A0A0A0"))
        dict.Add("ControlDarkDark", New MyList("21", "696969"))
        dict.Add("ControlLight", New MyList("22", "E3E3E3"))
        dict.Add("ControlLightLight", New MyList("20", "FFFFFF"))
        dict.Add("ControlText", New MyList("18", "000000"))
        dict.Add("Desktop", New MyList("1", "000000"))
        dict.Add("GradientActiveCaption", New MyList("27", "B9D1EA"))
        dict.Add("GradientInactiveCaption", New MyList("28", "A0A0A0"))
        dict.Add("GrayText", New MyList("17", "6D6D6D"))
        dict.Add("Highlight", New MyList("13", "0078D7"))
        dict.Add("HighlightText", New MyList("14", "FFFFFF"))
        dict.Add("HotTrack", New MyList("26", "0066CC")) ' Link's when in 'Hover'
        dict.Add("InactiveBorder", New MyList("11", "F4F7FC"))
        dict.Add("InactiveCaption", New MyList("3", "BFCDDB"))
        dict.Add("InactiveCaptionText", New MyList("19", "000000"))
        dict.Add("Info", New MyList("24", "FFFFE1"))
        dict.Add("InfoText", New MyList("23", "000000"))
        dict.Add("Menu", New MyList("4", "F0F0F0"))
        dict.Add("MenuBar", New MyList("30", "F0F0F0"))
        dict.Add("MenuHighlight", New MyList("29", "0078D7"))
        dict.Add("MenuText", New MyList("7", "000000"))
        dict.Add("ScrollBar", New MyList("0", "C8C8C8"))
        dict.Add("Window", New MyList("5", "FFFFFF"))
        dict.Add("WindowFrame", New MyList("6", "646464"))
        dict.Add("WindowText", New MyList("8", "000000"))

        ' Each item's text equals its index, so SelectedIndex is used directly as the element
        ' number.
        For I1 = 0 To 50
            ComboBox1.Items.Add(I1.ToString)
        Next

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim s As String = GetRadioButtonChecked()
        If Not String.IsNullOrEmpty(s) Then
            If IsNumericStr(dict(s).Data) Then
                Dim Data As Integer = CInt(dict(s).Data)
                ' LostFocus checks only for hex digits, so the length of 6 is checked again here
                ' because ReverseHexCodes reads exactly three pairs.
                If IsNumericHexStr(RGBHexText.Text) AndAlso RGBHexText.Text.Length = 6 Then
                    Dim col1 As Integer = 1 'Number of elements to change
                    Dim col As Integer = Convert.ToInt32(ReverseHexCodes(RGBHexText.Text), 16)
                    SetSysColors(col1, Data, col)
                End If
            End If
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Dim s As String = GetRadioButtonChecked()
        If Not String.IsNullOrEmpty(s) Then
            If IsNumericStr(dict(s).Data) Then
                Dim Data As Integer = CInt(dict(s).Data)
                Dim col1 As Integer = 1 'Number of elements to change
                ' Restores the selected element to its stored default hex rather than the text box
                ' value.
                Dim col As Integer = Convert.ToInt32(ReverseHexCodes(dict(s).HiddenData), 16)
                SetSysColors(col1, Data, col)
            End If
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Restores every entry with an element number of 0 or more to its stored default, one
        ' SetSysColors call per element.
        For Each key As String In dict.Keys
            If IsNumericStr(dict(key).Data) Then
                Dim Data As Integer = CInt(dict(key).Data)
                If Data > -1 Then 'We are changing system colors so we can not change Black, White of Gray that are not system colors
                    Dim col1 As Integer = 1 'Number of elements to change
                    Dim col As Integer = Convert.ToInt32(ReverseHexCodes(dict(key).HiddenData), 16)
                    SetSysColors(col1, Data, col)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Scans only the form's direct controls and returns the text of the first checked radio
    ''' button, or an empty string when none is checked.
    ''' </summary>
    Private Function GetRadioButtonChecked() As String
        For Each ctrl As Control In Me.Controls
            If TypeOf ctrl Is RadioButton Then
                Dim radio As RadioButton = CType(ctrl, RadioButton)
                If radio.Checked Then
                    Return radio.Text
                End If
            End If
        Next
        Return String.Empty
    End Function

    Private Sub ComboBox1_DropDownClosed(sender As Object, e As EventArgs) Handles ComboBox1.DropDownClosed
        ' 00FF00 reads the same in either byte order, so no reversal is needed; with nothing
        ' selected SelectedIndex is -1.
        SetSysColors(1, ComboBox1.SelectedIndex, Convert.ToInt32("00FF00", 16))
    End Sub

    Private Sub RGBHexText_LostFocus(sender As Object, e As EventArgs) Handles RGBHexText.LostFocus
        If Not IsNumericHexStr(RGBHexText.Text) Then
            Message(Me, "RGB Hex Must Be Between 0 And FFFFFF", False)
            RGBHexText.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Swaps the first and last pairs of an RRGGBB string to give BBGGRR, since a Win32 COLORREF
    ''' keeps red in the low byte; for example FF8000 becomes 0080FF, which parses as 0x0080FF.
    ''' Input shorter than 6 characters makes Substring throw.
    ''' </summary>
    Private Function ReverseHexCodes(ByVal InStr As String) As String
        Dim s1 As String = InStr.Substring(0, 2)
        Dim s2 As String = InStr.Substring(2, 2)
        Dim s3 As String = InStr.Substring(4, 2)
        Return s3 + s2 + s1
    End Function

End Class
