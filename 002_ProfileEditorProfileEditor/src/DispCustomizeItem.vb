' Draws a button as a rounded tile showing a display item's text, and swaps the fore and back
' colours when the item is marked reversed. The constructor copies the text, shortened text and
' reverse flag from an Item. The Item and Selected properties update state and call Invalidate, so
' the Paint handler redraws with the new values. Item itself only holds those values.
Imports System.Drawing.Drawing2D

Public Class DispCustomizeItem
    Inherits Button
    Public Text1 As String
    Public DisplayItemType As DispItemType
    Public Reverse As Boolean
    Public FontSize As SizeFont
    Public ShortenText As String
    Public LastColumn As Boolean
    Private _Item As Item
    Private _Selected As Boolean

    Sub New(Name As String, Item As Item, ForeColor As Color, BackColor As Color, Width As Integer, Height As Integer, FontSize As SizeFont, DispItemType As DispItemType, Optional LastColumn As Boolean = False)
        Me.Name = Name
        _Item = Item
        Text1 = Item.Text
        Reverse = Item.Reverse
        ' Reverse is applied to the colours only here, so assigning a different Item later changes
        ' the text but not the colours.
        If Reverse = False Then
            Me.ForeColor = ForeColor
            Me.BackColor = BackColor
        Else
            Me.ForeColor = BackColor
            Me.BackColor = ForeColor
        End If
        Me.FontSize = FontSize
        DisplayItemType = DispItemType
        ShortenText = Item.ShortenText
        Me.Width = Width
        Me.Height = Height
        Me.LastColumn = LastColumn
    End Sub

    Private Sub DisplayItem_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Dim g As Graphics = e.Graphics
        ' The first path is inset 2 px with width and height reduced by 5, and gets a 3 px black
        ' stroke.
        Dim r As GraphicsPath = General.DrawRoundedRectangle(2, 2, Me.Width - 5, Me.Height - 5, 2)
        Using blackPen As New Pen(Color.Black, 3)
            g.DrawPath(blackPen, r)
        End Using
        Dim Font As Font = Nothing
        Dim Rect As Rectangle
        ' Each size sets both the font and the left text inset: 10 pt with a 4 px inset, or 22 pt
        ' with a 6 px inset.
        Select Case FontSize
            Case DispCustomizeItem.SizeFont.Small
                Font = New System.Drawing.Font("Arial", 10, System.Drawing.FontStyle.Regular)
                Rect = New Rectangle(4, 0, Width, Height)
            Case DispCustomizeItem.SizeFont.Large
                Font = New System.Drawing.Font("Arial", 22, System.Drawing.FontStyle.Regular)
                Rect = New Rectangle(6, 0, Width, Height)
        End Select
        Dim drawFormat As New StringFormat()
        drawFormat.LineAlignment = StringAlignment.Center
        Using textBrush As New SolidBrush(ForeColor)
            ' The shortened text replaces the full text for icon items, or when the width is
            ' exactly 39 or 20, but only if a shortened text exists.
            If (DisplayItemType = DispItemType.Icon OrElse Width = 39 OrElse Width = 20) AndAlso ShortenText <> String.Empty Then
                g.DrawString(ShortenText, Font, textBrush, Rect, drawFormat)
            Else
                g.DrawString(Text1, Font, textBrush, Rect, drawFormat)
            End If
        End Using
        drawFormat.Dispose()
        Font.Dispose()
        r.Dispose()
        ' This path is one pixel wider and taller than the black one, so the gray stroke covers
        ' most of the black stroke; when the tile is selected, white is drawn over the gray.
        r = General.DrawRoundedRectangle(2, 2, Me.Width - 4, Me.Height - 4, 2)
        Using grayPen As New Pen(Color.DarkGray, 3)
            g.DrawPath(grayPen, r)
        End Using
        If _Selected Then
            Using whitePen As New Pen(Color.White, 3)
                g.DrawPath(whitePen, r)
            End Using
        End If
        r.Dispose()
    End Sub


    Public Property Item As Item
        Get
            Return _Item
        End Get
        Set(value As Item)
            _Item = value
            Text1 = value.Text
            ' Me.Item already returns the new value, so this reads value.ShortenText.
            ShortenText = Me.Item.ShortenText
            Invalidate()
        End Set
    End Property

    Public Property Selected As Boolean
        Get
            Return _Selected
        End Get
        Set(value As Boolean)
            _Selected = value
            Invalidate()
        End Set
    End Property

    Public Enum SizeFont
        Small
        Large
    End Enum

    Public Enum DispItemType
        Huge
        Large
        Small
        Icon
        Fix
    End Enum
End Class

Public Class Item
    Public Name As String
    Public Text As String
    Public Reverse As Boolean
    Public ShortenText As String
    ''' <summary>
    ''' ShortenText defaults to empty, which makes Paint fall back to the full text.
    ''' </summary>
    Sub New(Name As String, Text As String, Reverse As Boolean, Optional ShortenText As String = "")
        Me.Name = Name
        Me.Text = Text
        Me.Reverse = Reverse
        Me.ShortenText = ShortenText
    End Sub

End Class
