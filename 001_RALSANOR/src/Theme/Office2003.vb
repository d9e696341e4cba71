' Paints a glossy gradient button background and caption inside a rectangle fixed at construction,
' with System.Drawing brushes and pens that each method creates and disposes itself. DrawTheme
' stores the text-effect flag, focus flag and theme color in fields, then picks a body painter by
' state. DrawText reads the stored text-effect flag, so it should follow DrawTheme within the same
' paint. Shaded colors come from a linear channel mix, an overlay blend followed by that mix, and
' a channel inversion, and all of them return opaque colors.
Namespace Theme
    Public Class Office2003
        ''' <summary>
        ''' The body painters draw at this rectangle's Left and Top. DrawText uses only its Width
        ''' and Height and places text one to three pixels from the graphics origin.
        ''' </summary>
        Private My As Rectangle
        ''' <summary>
        ''' Set by each DrawTheme call and read by DrawText; until DrawTheme runs it is False and no
        ''' shadow is drawn.
        ''' </summary>
        Private TextEffects As Boolean
        Private isFocused As Boolean
        Private tc As Color

        Public Sub New(ByVal Owner As Rectangle)
            My = Owner
        End Sub

        ''' <summary>
        ''' Paints the same three-stop fill as DrawButtonBody, then a dotted frame inset three
        ''' pixels that is drawn whatever isFocused holds, and lighter edge highlights (alpha 64
        ''' instead of 89).
        ''' </summary>
        Private Sub DrawFocusButtonBody(ByVal e As System.Windows.Forms.PaintEventArgs)
            ' Define the main colors
            Dim UpperC As New Drawing2D.ColorBlend
            ' For tc blue (0,0,255), One is 55% white, giving (140,140,255) after CInt rounds
            ' 140.25. Overlaying anything on a white base yields 255 per channel, so Zero is white
            ' for any tc. Two takes 15% black from One, giving (119,119,217).
            Dim Zero As Color = OverlayMix(OpacityMix(Color.White, tc, 55), Color.White, 60) 'Glow
            Dim One As Color = OpacityMix(Color.White, tc, 55) 'Glow
            Dim Two As Color = OpacityMix(Color.Black, One, 15) 'Render Final
            ' Create a colorblend with 3 points
            UpperC.Colors = New Color() {Zero, One, Two}
            ' Position of points
            UpperC.Positions = New Single() {0.0F, 0.5F, 1.0F}
            ' Create the gradientbrush with first & last point
            Dim LinearG As New Drawing2D.LinearGradientBrush(New Point(0, My.Top), New Point(0, My.Top + My.Height), Zero, Two)
            ' Apply colorblend
            LinearG.InterpolationColors = UpperC
            ' Render the gradiented rectangle
            e.Graphics.FillRectangle(LinearG, My.Left, My.Top, My.Width, My.Height)

            Dim PDrawLine As New Pen(Color.FromArgb(128, Color.Black))
            PDrawLine.DashStyle = Drawing2D.DashStyle.Dot
            ' Border Render
            e.Graphics.DrawRectangle(PDrawLine, My.Left + 3, My.Top + 3, My.Width - 7, My.Height - 7)
            PDrawLine.Color = Color.FromArgb(64, Color.White)
            PDrawLine.DashStyle = Drawing2D.DashStyle.Solid
            ' Top Gradient
            e.Graphics.DrawLine(PDrawLine, My.Left, My.Top, My.Left + My.Width, My.Top)
            PDrawLine.Color = Color.FromArgb(64, Color.White)
            ' Left Gradient
            e.Graphics.DrawLine(PDrawLine, My.Left, My.Top, My.Left, My.Top + My.Height)
            PDrawLine.Color = Color.FromArgb(26, Color.Black)
            'Down Gradient
            e.Graphics.DrawLine(PDrawLine, My.Left, My.Top + My.Height - 1, My.Left + My.Width, My.Top + My.Height - 1)
            PDrawLine.Color = Color.FromArgb(26, Color.Black)
            ' Right Gradient
            e.Graphics.DrawLine(PDrawLine, My.Left + My.Width - 1, My.Top, My.Left + My.Width - 1, My.Top + My.Height)
            LinearG.Dispose()
            PDrawLine.Dispose()
        End Sub

        ''' <summary>
        ''' Gives the pressed look: a two-color vertical gradient from TopColor to BottomColor, a
        ''' one-pixel border inside the fill, and the dotted inset frame only when isFocused is set.
        ''' </summary>
        Private Sub DrawDownButtonBody(ByVal e As System.Windows.Forms.PaintEventArgs)
            Dim ConvertColor As Color = OpacityMix(Color.White, OverlayMix(InvertColor(tc), Color.White, 10), 50)
            Dim TopColor As Color = OverlayMix(ConvertColor, Color.Black, 35)
            Dim BottomColor As Color = OverlayMix(ConvertColor, Color.White, 25)
            Dim LinearG As New System.Drawing.Drawing2D.LinearGradientBrush(New Point(0, My.Top), New Point(0, My.Top + My.Height), TopColor, BottomColor)
            ' Render the gradiented rectangle
            e.Graphics.FillRectangle(LinearG, My.Left, My.Top, My.Width, My.Height)

            Dim PDrawLine As New Pen(OpacityMix(Color.Black, OverlayMix(tc, Color.Black, 75), 50))
            ' Border Render
            e.Graphics.DrawRectangle(PDrawLine, My.Left, My.Top, My.Width - 1, My.Height - 1)
            If isFocused = True Then
                PDrawLine.Color = Color.FromArgb(128, Color.Black)
                PDrawLine.DashStyle = Drawing2D.DashStyle.Dot
                ' Focus Render
                e.Graphics.DrawRectangle(PDrawLine, My.Left + 3, My.Top + 3, My.Width - 7, My.Height - 7)
            End If

            LinearG.Dispose()
            PDrawLine.Dispose()
        End Sub

        ''' <summary>
        ''' Built like DrawDownButtonBody, but with 25 instead of 10 in the overlay step, a white
        ''' mix for the top and a black mix for the bottom.
        ''' </summary>
        Private Sub DrawOverButtonBody(ByVal e As System.Windows.Forms.PaintEventArgs)
            Dim ConvertColor As Color = OpacityMix(Color.White, OverlayMix(InvertColor(tc), Color.White, 25), 50)
            Dim TopColor As Color = OverlayMix(ConvertColor, Color.White, 50)
            Dim BottomColor As Color = OverlayMix(ConvertColor, Color.Black, 15)
            Dim LinearG As New System.Drawing.Drawing2D.LinearGradientBrush(New Point(0, My.Top), New Point(0, My.Top + My.Height), TopColor, BottomColor)
            ' Render the gradiented rectangle
            e.Graphics.FillRectangle(LinearG, My.Left, My.Top, My.Width, My.Height)

            Dim PDrawLine As New Pen(OpacityMix(Color.Black, OverlayMix(tc, Color.Black, 75), 50))
            ' Border Render
            e.Graphics.DrawRectangle(PDrawLine, My.Left, My.Top, My.Width - 1, My.Height - 1)
            If isFocused = True Then
                PDrawLine.Color = Color.FromArgb(128, Color.Black)
                PDrawLine.DashStyle = Drawing2D.DashStyle.Dot
                ' Focus Render
                e.Graphics.DrawRectangle(PDrawLine, My.Left + 3, My.Top + 3, My.Width - 7, My.Height - 7)
            End If

            LinearG.Dispose()
            PDrawLine.Dispose()
        End Sub

        ''' <summary>
        ''' The resting body, also used for Disabled: the shared three-stop fill, white edges at
        ''' alpha 89 on top and left, faint black at alpha 26 on bottom and right, and no focus
        ''' frame.
        ''' </summary>
        Private Sub DrawButtonBody(ByVal e As System.Windows.Forms.PaintEventArgs)
            ' Define the main colors
            Dim UpperC As New Drawing2D.ColorBlend
            Dim Zero As Color = OverlayMix(OpacityMix(Color.White, tc, 55), Color.White, 60) 'Glow
            Dim One As Color = OpacityMix(Color.White, tc, 55) 'Glow
            Dim Two As Color = OpacityMix(Color.Black, One, 15) 'Render Final
            ' Create a colorblend with 3 points
            UpperC.Colors = New Color() {Zero, One, Two}
            ' Position of points
            UpperC.Positions = New Single() {0.0F, 0.5F, 1.0F}
            ' Create the gradientbrush with first & last point
            Dim LinearG As New Drawing2D.LinearGradientBrush(New Point(0, My.Top), New Point(0, My.Top + My.Height), Zero, Two)
            ' Apply colorblend
            LinearG.InterpolationColors = UpperC
            ' Render the gradiented rectangle
            e.Graphics.FillRectangle(LinearG, My.Left, My.Top, My.Width, My.Height)

            Dim PDrawLine As New Pen(Color.FromArgb(89, Color.White))
            ' Top Gradient
            e.Graphics.DrawLine(PDrawLine, My.Left, My.Top, My.Left + My.Width, My.Top)
            PDrawLine.Color = Color.FromArgb(89, Color.White)
            ' Left Gradient
            e.Graphics.DrawLine(PDrawLine, My.Left, My.Top, My.Left, My.Top + My.Height)
            PDrawLine.Color = Color.FromArgb(26, Color.Black)
            'Down Gradient
            e.Graphics.DrawLine(PDrawLine, My.Left, My.Top + My.Height - 1, My.Left + My.Width, My.Top + My.Height - 1)
            PDrawLine.Color = Color.FromArgb(26, Color.Black)
            ' Right Gradient
            e.Graphics.DrawLine(PDrawLine, My.Left + My.Width - 1, My.Top, My.Left + My.Width - 1, My.Top + My.Height)
            LinearG.Dispose()
            PDrawLine.Dispose()
        End Sub

        ''' <summary>
        ''' Each call overwrites the three stored fields before painting. Disabled reuses the normal
        ''' body, and a state matching none of the branches paints no body.
        ''' </summary>
        Public Sub DrawTheme(ByVal e As System.Windows.Forms.PaintEventArgs, ByVal state As Theme.States, ByVal textfx As Boolean, ByVal themecolor As Color, ByVal focused As Boolean)
            TextEffects = textfx
            isFocused = focused
            tc = themecolor
            If state = States.Normal Then
                DrawButtonBody(e)
            ElseIf state = States.MouseOver Then
                DrawOverButtonBody(e)
            ElseIf state = States.Focused Then
                DrawFocusButtonBody(e)
            ElseIf state = States.MouseDown Then
                DrawDownButtonBody(e)
            ElseIf state = States.Disabled Then
                DrawButtonBody(e)
            End If
        End Sub

        ''' <summary>
        ''' MouseDown moves text and shadow one pixel right and down from the other states to look
        ''' pressed, and Disabled draws gray text with no shadow. When TextEffects is set, an
        ''' alpha-38 shadow is drawn first, one pixel below and right of the text.
        ''' </summary>
        Public Sub DrawText(ByVal e As System.Windows.Forms.PaintEventArgs, ByVal s As Theme.States, ByVal text As String, ByVal Font1 As Font, ByVal forecolor As Color)
            Dim SF As New StringFormat
            ' Blue is never drawn, because each branch sets the color before its first DrawString.
            Dim PaintText As New SolidBrush(Color.Blue)
            SF.LineAlignment = StringAlignment.Center
            SF.Alignment = StringAlignment.Center
            SF.Trimming = StringTrimming.EllipsisCharacter
            text = text & "                    "
            If s = States.MouseDown Then
                If TextEffects = True Then
                    ' Black effect
                    PaintText.Color = Color.FromArgb(38, Color.Black)
                    e.Graphics.DrawString(text, Font1, PaintText, New RectangleF(3, 3, My.Width - 2, My.Height - 2), SF)
                End If
                ' Text
                PaintText.Color = forecolor
                e.Graphics.DrawString(text, Font1, PaintText, New RectangleF(2, 2, My.Width - 2, My.Height - 2), SF)
            ElseIf s = States.Disabled Then
                PaintText.Color = Color.FromKnownColor(KnownColor.GrayText)
                e.Graphics.DrawString(text, Font1, PaintText, New RectangleF(1, 1, My.Width - 2, My.Height - 2), SF)
            Else
                If TextEffects = True Then
                    ' Black effect
                    PaintText.Color = Color.FromArgb(38, Color.Black)
                    e.Graphics.DrawString(text, Font1, PaintText, New RectangleF(2, 2, My.Width - 2, My.Height - 2), SF)
                End If
                ' Text
                PaintText.Color = forecolor
                e.Graphics.DrawString(text, Font1, PaintText, New RectangleF(1, 1, My.Width - 2, My.Height - 2), SF)
            End If
            SF.Dispose()
            PaintText.Dispose()
        End Sub

        ''' <summary>Blend laid over Base at Opacity percent.</summary>
        Private Shared Function OpacityMix(ByVal Blend As Color, ByVal Base As Color, ByVal Opacity As Integer) As Color
            ' Opacity 0 returns Base and 100 returns Blend; values outside 0 to 100 can push a
            ' channel beyond 0..255, which Color.FromArgb rejects. Input alpha is ignored.
            Dim o As Double = Opacity / 100
            Return Color.FromArgb(CInt(Blend.R * o + Base.R * (1 - o)), CInt(Blend.G * o + Base.G * (1 - o)), CInt(Blend.B * o + Base.B * (1 - o)))
        End Function

        ''' <summary>The overlay blend of Blend on Base, laid over Base at Opacity percent.</summary>
        Private Shared Function OverlayMix(ByVal Blend As Color, ByVal Base As Color, ByVal Opacity As Integer) As Color
            ' Below 128 the base multiplies (2ab/255), otherwise it screens, with integer
            ' division. For example, a=200 and b=100 give 156, while a=200 and b=200 give 232. A
            ' base of 255 always yields 255, and a base of 0 yields 0.
            Dim Overlay As Func(Of Integer, Integer, Integer) = Function(a, b) If(b < 128, 2 * a * b \ 255, 255 - 2 * (255 - a) * (255 - b) \ 255)
            Return OpacityMix(Color.FromArgb(Overlay(Blend.R, Base.R), Overlay(Blend.G, Base.G), Overlay(Blend.B, Base.B)), Base, Opacity)
        End Function

        Private Shared Function InvertColor(ByVal Value As Color) As Color
            ' Subtracts each channel from 255, so (0,0,255) becomes (255,255,0), and alpha is
            ' dropped.
            Return Color.FromArgb(255 - Value.R, 255 - Value.G, 255 - Value.B)
        End Function
    End Class
End Namespace
