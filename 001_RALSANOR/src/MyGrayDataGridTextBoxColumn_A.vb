' Grid text column that styles and gates cells by MappingName, compared case-insensitively under
' Option Compare Text. In the "List Text Tag" column every tenth row is drawn normally and is
' editable, while the other rows are gray and read-only. Other columns are gray with highlight
' text and no visible editor.
Option Compare Text

Imports System.Windows.Forms
Imports System.Drawing
Imports System.ComponentModel

Public Class MyGrayDataGridTextBoxColumn_A
    Inherits DataGridTextBoxColumn

#Region "Paint"

    Protected Overrides Sub Paint(ByVal Graph As Graphics, ByVal RectBounds As Rectangle, ByVal CurMngrSrc As CurrencyManager, ByVal RowNumber As Integer, ByVal ForeColorBrush As Brush, ByVal BackColorBrush As Brush, ByVal AlignmentRight As Boolean)
        If Me.MappingName = "List Text Tag" Then
            ' Example: row 20 gives 20 Mod 10 = 0 and the normal background; row 21 gives 1 and
            ' gray.
            If RowNumber Mod 10 = 0 Then
                BackColorBrush = New SolidBrush(If(Main.IsDarkMode, DMColors.Background, SystemColors.Window))
            Else
                BackColorBrush = New SolidBrush(DMColors.GridBackColorGray)
            End If

            ForeColorBrush = New SolidBrush(If(Main.IsDarkMode, DMColors.Text, SystemColors.WindowText))
        Else
            BackColorBrush = New SolidBrush(DMColors.GridBackColorGray)
            ForeColorBrush = New SolidBrush(If(Main.IsDarkMode, DMColors.Button_Lable_Highlight, System.Drawing.Color.Blue))
        End If

        ' Both brushes are always replaced above, so only brushes made here are disposed, even if
        ' the base paint throws.
        Try
            MyBase.Paint(Graph, RectBounds, CurMngrSrc, RowNumber, BackColorBrush, ForeColorBrush, AlignmentRight)
        Finally
            BackColorBrush.Dispose()
            ForeColorBrush.Dispose()
        End Try
    End Sub

#End Region

#Region "Edit"

    Protected Overrides Sub Edit(ByVal source As CurrencyManager, ByVal rowNum As Integer, ByVal bounds As Rectangle, ByVal [readOnly] As Boolean, ByVal instantText As String, ByVal cellIsVisible As Boolean)
        If Me.MappingName = "List Text Tag" Then
            ' Same tenth-row rule as Paint, so only normally drawn rows get a visible, writable
            ' editor.
            If rowNum Mod 10 = 0 Then
                cellIsVisible = True
                [readOnly] = False
            Else
                cellIsVisible = False
                [readOnly] = True
            End If
        Else
            cellIsVisible = False
        End If

        MyBase.Edit(source, rowNum, bounds, [readOnly], instantText, cellIsVisible)
    End Sub

#End Region

#Region "GetColumnValueAtRow"

    Sub New()
        'Add KeyPress Event as constructor runs.
        AddHandler Me.TextBox.KeyPress, AddressOf MyKeyPress
        Me.TextBox.Text = String.Empty
    End Sub

    Protected Overrides Function GetColumnValueAtRow(ByVal source As CurrencyManager, ByVal rowNum As Integer) As Object
        Try
            If Me.MappingName = "List Item" Then
                ' The value is decremented first, e.g. stored 5 is passed as 4; a non-numeric or
                ' null value throws and yields an empty cell.
                Return General.ConvertNumbertoXY_1(CInt(MyBase.GetColumnValueAtRow(source, rowNum)) - 1)
            Else
                Return MyBase.GetColumnValueAtRow(source, rowNum)
            End If
        Catch ex As Exception
            Return String.Empty
        End Try

    End Function
#End Region

#Region "MyKeyPress"

    Private Sub MyKeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)

        ' The keystroke is dropped whenever General.ScannerLegalCharactersOnly returns True.
        e.Handled = General.ScannerLegalCharactersOnly(e)

    End Sub

#End Region

End Class
