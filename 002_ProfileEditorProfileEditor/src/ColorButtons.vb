' Draws a clickable colour swatch on a PictureBox surface and reports clicks through the
' ColorChange2 event. Four mouse handlers keep the hover and pressed flags current and call
' Invalidate, so Me_Paint redraws from those flags, the IsDarkMode setting, the swatch Color and
' an optional overlay Image. The background colour is read from the parent once, on the first
' paint, so the control must already sit inside a container by then.
Imports System.Drawing.Drawing2D

Public Class ColorButtons
    Inherits PictureBox

    ''' <summary>
    ''' Text the palette compares when deciding which button gets the check mark; it is also shown
    ''' in the palette's title.
    ''' </summary>
    Public ColorName As String
    Public Color As Color
    ''' <summary>
    ''' Overlay bitmap drawn at (4,10) on top of the swatch when not Nothing; the palette puts its
    ''' check mark here.
    ''' </summary>
    Public Image As Image
    Private _MouseEnter As Boolean
    Private _MouseDown As Boolean
    ''' <summary>
    ''' Cached parent background; an empty Color means it has not been read yet.
    ''' </summary>
    Private _ParentBackColor As Color

    Public Event ColorChange2(ByVal Sender As Object)

    Sub New()
    End Sub

    Private Sub Me_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Dim g As Graphics = e.Graphics

        ' Read once and kept, so a later change to the parent's BackColor is not picked up by this
        ' button.
        If _ParentBackColor = Nothing Then
            _ParentBackColor = Parent.BackColor
        End If


        ' Clears the whole client area first, so the corners outside the rounded outline show the
        ' parent colour.
        Using br As New SolidBrush(_ParentBackColor)
            g.FillRectangle(br, 0, 0, Me.Width, Me.Height)
        End Using

        If IsDarkMode = False Then

            Using pn As New Pen(Color.White, 2)
                g.DrawRectangle(pn, 4, 4, Me.Width - 8, Me.Height - 8)
            End Using

            g.SmoothingMode = SmoothingMode.AntiAlias

            If _MouseEnter = False Then
                ' Idle outline is a rounded path inset 1 px; on a 26×36 button it spans 23×33.
                Using gp As GraphicsPath = DrawRoundedRectangle(1, 1, Me.Width - 3, Me.Height - 3, 4)
                    g.DrawPath(Pens.LightGray, gp)
                End Using
            Else

                ' While pressed, a second outline at the outer edge sits next to the inner one,
                ' thickening the blue border to about two pixels.
                If _MouseDown = True Then
                    Using gp As GraphicsPath = DrawRoundedRectangle(0, 0, Me.Width - 1, Me.Height - 1, 4)
                        g.DrawPath(Pens.RoyalBlue, gp)
                    End Using
                End If

                Using gp As GraphicsPath = DrawRoundedRectangle(1, 1, Me.Width - 3, Me.Height - 3, 4)
                    g.DrawPath(Pens.RoyalBlue, gp)
                End Using
            End If

            g.SmoothingMode = SmoothingMode.Default

            ' The normal swatch is inset 4 px (18×28 on a 26×36 button), leaving the white frame
            ' visible; when pressed it starts at 2 px (22×32) and covers that frame, which reads
            ' as a push.
            If _MouseDown = False Then
                Using br As New SolidBrush(Me.Color)
                    g.FillRectangle(br, 4, 4, Me.Width - 8, Me.Height - 8)
                End Using
            Else
                Using br As New SolidBrush(Me.Color)
                    g.FillRectangle(br, 2, 2, Me.Width - 4, Me.Height - 4)
                End Using
            End If
        Else

            ' The dark branch keeps the same geometry but uses a black frame and Gainsboro
            ' outlines in every state, so hovering alone changes nothing visible and only pressing
            ' adds the outer outline.
            Using pn As New Pen(Color.Black, 2)
                g.DrawRectangle(pn, 4, 4, Me.Width - 8, Me.Height - 8)
            End Using

            g.SmoothingMode = SmoothingMode.AntiAlias

            If _MouseEnter = False Then
                Using gp As GraphicsPath = DrawRoundedRectangle(1, 1, Me.Width - 3, Me.Height - 3, 4)
                    g.DrawPath(Pens.Gainsboro, gp)
                End Using
            Else

                If _MouseDown = True Then
                    Using gp As GraphicsPath = DrawRoundedRectangle(0, 0, Me.Width - 1, Me.Height - 1, 4)
                        g.DrawPath(Pens.Gainsboro, gp)
                    End Using
                End If

                Using gp As GraphicsPath = DrawRoundedRectangle(1, 1, Me.Width - 3, Me.Height - 3, 4)
                    g.DrawPath(Pens.Gainsboro, gp)
                End Using
            End If

            g.SmoothingMode = SmoothingMode.Default

            If _MouseDown = False Then
                Using br As New SolidBrush(Me.Color)
                    g.FillRectangle(br, 4, 4, Me.Width - 8, Me.Height - 8)
                End Using
            Else
                Using br As New SolidBrush(Me.Color)
                    g.FillRectangle(br, 2, 2, Me.Width - 4, Me.Height - 4)
                End Using
            End If

        End If

        If Me.Image IsNot Nothing Then
            ' A fresh Bitmap copy is made on each paint and disposed right after drawing.
            Using bmp As New Bitmap(Image)
                g.DrawImage(bmp, New Point(4, 10))
            End Using
        End If
    End Sub

    Private Sub Me_Click(sender As Object, e As System.EventArgs) Handles Me.Click
        ' Passes the button itself so the handler can read both Color and ColorName.
        RaiseEvent ColorChange2(Me)
    End Sub

    Private Sub Me_MouseEnter(sender As Object, e As System.EventArgs) Handles Me.MouseEnter
        ' Each flag change is followed by Invalidate so the next paint reflects the new mouse
        ' state.
        _MouseEnter = True
        Me.Invalidate()
    End Sub

    Private Sub Me_MouseLeave(sender As Object, e As System.EventArgs) Handles Me.MouseLeave
        _MouseEnter = False
        Me.Invalidate()
    End Sub

    Private Sub Me_MouseDown(sender As Object, e As System.EventArgs) Handles Me.MouseDown
        _MouseDown = True
        Me.Invalidate()
    End Sub

    Private Sub Me_MouseUp(sender As Object, e As System.EventArgs) Handles Me.MouseUp
        _MouseDown = False
        Me.Invalidate()
    End Sub
End Class
