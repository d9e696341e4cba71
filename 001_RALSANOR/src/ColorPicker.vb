Option Compare Text

''' <summary>
''' Palette of colour boxes for one of the two display colours. The control's Tag ("FG" or "BG")
''' tells the owner which colour changed. Label holds every box: 48 fixed colours, then the 24
''' custom boxes named Custom1 to Custom24, which the owner fills and saves.
''' </summary>
Public Class ColorPicker

    Public Event ChangedColor(ByVal Type As String, ByVal ColorsStr As String)

    Public Label() As Label

    ''' <summary>
    ''' Index (0 to 23) of the custom box a new custom colour goes into.
    ''' </summary>
    Private _LastSelectedCustomBox As Integer

    Private Shared ReadOnly FixedColors() As Integer = {
        &HFFFFFF, &HC0C0C0, &H808080, &H404040, &H0, &HFF0000, &H800000, &HFF8080,
        &HFF8000, &H804000, &HFFC080, &HFFFF00, &H808000, &HFFFF80, &H80FF00, &H408000,
        &H00FF00, &H008000, &H80FF80, &H00FF80, &H008040, &H00FFFF, &H008080, &H80FFFF,
        &H0080FF, &H004080, &H80C0FF, &H0000FF, &H000080, &H8080FF, &H8000FF, &H400080,
        &HFF00FF, &H800080, &HFF80FF, &HFF0080, &H800040, &HFF80C0, &HA0A0A0, &H606060,
        &HE0E0E0, &H202020, &HFFE0C0, &HC0FFC0, &HC0E0FF, &HFFC0FF, &HFFFFC0, &HC0FFFF}

    Public Sub New()
        InitializeComponent()
        Dim Boxes As New List(Of Label)
        For i As Integer = 0 To FixedColors.Length + 24 - 1
            Dim Box As New Label
            Box.BorderStyle = BorderStyle.FixedSingle
            Box.Size = New Size(56, 22)
            If i < FixedColors.Length Then
                Box.Name = "Color" & (i + 1).ToString
                Box.BackColor = Color.FromArgb(255, Color.FromArgb(FixedColors(i)))
                Box.Location = New Point(8 + (i Mod 8) * 64, 30 + (i \ 8) * 32)
            Else
                Dim c As Integer = i - FixedColors.Length
                Box.Name = "Custom" & (c + 1).ToString
                Box.BackColor = Color.White
                Box.Location = New Point(8 + (c Mod 8) * 64, 250 + (c \ 8) * 32)
            End If
            AddHandler Box.Click, AddressOf Box_Click
            Boxes.Add(Box)
            Controls.Add(Box)
        Next
        Label = Boxes.ToArray
    End Sub

    Public Property LastSelectedCustomBox As Integer
        Get
            Return _LastSelectedCustomBox
        End Get
        Set(value As Integer)
            _LastSelectedCustomBox = Math.Max(0, Math.Min(23, value))
            MarkCustomBox()
        End Set
    End Property

    ''' <summary>
    ''' Shows Color as the current colour without raising ChangedColor.
    ''' </summary>
    Public Sub SetColor(Color As Color)
        PanelPreview.BackColor = Color
        TextBoxHex.Text = ToHex(Color)
    End Sub

    Private Shared Function ToHex(Color As Color) As String
        Return Color.R.ToString("X2") & Color.G.ToString("X2") & Color.B.ToString("X2")
    End Function

    Private Sub MarkCustomBox()
        If Label Is Nothing Then Exit Sub
        For c As Integer = 0 To 23
            Label(FixedColors.Length + c).BorderStyle = If(c = _LastSelectedCustomBox, BorderStyle.Fixed3D, BorderStyle.FixedSingle)
        Next
    End Sub

    Private Sub Pick(Color As Color)
        SetColor(Color)
        RaiseEvent ChangedColor(CStr(Tag), ToHex(Color))
    End Sub

    Private Sub Box_Click(sender As Object, e As EventArgs)
        Dim Box As Label = DirectCast(sender, Label)
        If Box.Name.StartsWith("Custom") Then
            _LastSelectedCustomBox = CInt(Box.Name.Substring(6)) - 1
            MarkCustomBox()
        End If
        Pick(Box.BackColor)
    End Sub

    Private Sub ButtonCustom_Click(sender As Object, e As EventArgs) Handles ButtonCustom.Click
        Using Dialog As New ColorDialog
            Dialog.FullOpen = True
            Dialog.Color = PanelPreview.BackColor
            If Dialog.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            Label(FixedColors.Length + _LastSelectedCustomBox).BackColor = Dialog.Color
            Pick(Dialog.Color)
            ' The next custom colour goes into the following box.
            LastSelectedCustomBox = (_LastSelectedCustomBox + 1) Mod 24
        End Using
    End Sub

    Private Sub TextBoxHex_KeyDown(sender As Object, e As KeyEventArgs) Handles TextBoxHex.KeyDown
        If e.KeyCode <> Keys.Enter Then Exit Sub
        Dim Value As Integer
        If TextBoxHex.Text.Length = 6 AndAlso Integer.TryParse(TextBoxHex.Text, Globalization.NumberStyles.HexNumber, Nothing, Value) Then
            Pick(Color.FromArgb(255, Color.FromArgb(Value)))
        End If
        e.SuppressKeyPress = True
    End Sub

End Class
