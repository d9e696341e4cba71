''' <summary>
''' Builds a fixed 7 by 21 grid of ColorButtons from ColorItemList's table, shows the chosen
''' colour's name and RGB in the group box title, and marks that colour with a check mark. A click
''' flows from a button's ColorChange2 into button_ColorChange, which updates the title and mark and
''' raises ColorChange; SetItemColor updates the title and mark from code without raising it.
''' Marking finds buttons by their position in GroupBox1.Controls, so that order must match creation
''' order.
''' </summary>
Public Class ColorPallet
    Event ColorChange(ByVal Color As Color)
    Dim _TitleStart As String = "Text"
    Dim _CheckMark As Bitmap

    Private Sub ColorPallet_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        InitializeColorPallet()

        ' Sized after InitializeColorPallet has resized GroupBox1, so the control wraps the grid
        ' exactly.
        Me.Size = New System.Drawing.Size(GroupBox1.Width + 0, GroupBox1.Height + 0)
        GroupBox1.BackColor = Me.BackColor
        If fMain IsNot Nothing Then fMain.TabControlDisplayCustomizer1.Width = 1300 - 70
    End Sub

    Private Sub InitializeColorPallet()
        Dim ColorPallet() As ColorParameterTable = ColorItemList.GetParameterTable
        Dim LeftSt As Integer
        Dim TopSt As Integer
        Dim WidthSt As Integer
        Dim col As Integer
        Dim row As Integer

        Dim ttColors As New ToolTip
        ttColors.InitialDelay = 200
        ttColors.ReshowDelay = 100

        LeftSt = 3
        TopSt = 19
        ' The table index is col + row * 21, so the table needs at least 147 entries; for example,
        ' row 2, col 5 reads entry 47.
        For row = 0 To 6
            For col = 0 To 20
                Dim btn As New ColorButtons
                btn.Color = ColorPallet(col + row * 21).color_code
                btn.ColorName = ColorPallet(col + row * 21).szDisp
                btn.Size = New System.Drawing.Size(26, 36)
                ' Buttons step 27 px across and 37 px down, one more than their 26×36 size, which
                ' leaves a 1 px gap.
                btn.Location = New Point(LeftSt, TopSt)
                ttColors.SetToolTip(btn, ColorPallet(col + row * 21).szDisp)
                GroupBox1.Controls.Add(btn)
                AddHandler btn.ColorChange2, AddressOf button_ColorChange
                LeftSt += 27
            Next

            WidthSt = LeftSt
            LeftSt = 3
            TopSt += 37
        Next

        _CheckMark = My.Resources.Checkmark
        _CheckMark.MakeTransparent()
        ' After the loops WidthSt is 3 + 21 × 27 = 570 and TopSt is 19 + 7 × 37 = 278, giving a
        ' 574 × 282 box.
        GroupBox1.Size = New Size(WidthSt + 4, TopSt + 4)
    End Sub

    Private Sub button_ColorChange(sender As Object)
        Dim btn As ColorButtons = CType(sender, ColorButtons)
        GroupBox1.Text = _TitleStart & " Color : " & btn.ColorName & "   (" & btn.Color.R & "," & btn.Color.G & "," & btn.Color.B & ")"
        MarkSelectedColor(btn.ColorName)

        RaiseEvent ColorChange(btn.Color)
    End Sub

    Public Sub SetItemColor(ByVal Color As Color)
        Dim ColorName As String
        ' Element 1 of the FindByDispl2 result is used as the name matched against the buttons.
        ColorName = ColorItemList.FindByDispl2(Color)(1).ToString
        GroupBox1.Text = _TitleStart & " Color : " & ColorName & "   (" & Color.R & "," & Color.G & "," & Color.B & ")"
        MarkSelectedColor(ColorName)
    End Sub

    Private Sub MarkSelectedColor(ByVal ColorName As String)
        ' No buttons exist before Load, so an earlier call changes only the title.
        If GroupBox1.Controls.Count = 0 Then Exit Sub
        Try
            Dim col As Integer
            Dim row As Integer
            For row = 0 To 6
                For col = 0 To 20
                    Dim btn As ColorButtons = TryCast(GroupBox1.Controls(col + row * 21), ColorButtons)
                    ' Every button with a matching name gets the mark and all others are cleared;
                    ' any exception stops the loop silently.
                    If btn.ColorName = ColorName Then
                        btn.Image = _CheckMark
                    Else
                        btn.Image = Nothing
                    End If
                Next
            Next

        Catch ex As Exception

        End Try
    End Sub

    Public Property TitleStart As String
        Get
            Return _TitleStart
        End Get
        Set(value As String)
            _TitleStart = value
            ' Setting the prefix removes the colour name and RGB from the title until the next
            ' selection.
            GroupBox1.Text = _TitleStart & " Color : "
        End Set
    End Property

End Class
