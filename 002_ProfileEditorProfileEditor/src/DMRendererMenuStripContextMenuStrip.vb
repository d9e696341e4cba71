' Supplies the professional tool-strip renderer for menus. It recolors check marks, submenu
' arrows, backgrounds and item text according to Main.IsDarkMode, and draws no image margin. Each
' override reads the mode at render time, and the nested color table does the same for highlight,
' pressed and border colors. This lets one renderer instance serve both modes without being
' replaced.
Imports System.Drawing.Drawing2D

Public Class DMRendererMenuStripContextMenuStrip
    Inherits ToolStripProfessionalRenderer

    Public Sub New()
        ' Passing the nested table makes the base renderer read its mode-dependent colors.
        MyBase.New(New ColorTable())
    End Sub

    Protected Overrides Sub OnRenderItemCheck(ByVal e As ToolStripItemImageRenderEventArgs)
        Dim g As Graphics = e.Graphics
        ' The check mark is two antialiased 2 px strokes at fixed coordinates,
        ' (13,11)→(17,14)→(24,6). It replaces the base drawing, so the item's image rectangle and
        ' any check image are ignored.
        Dim col As Color = If(Not Main.IsDarkMode, SystemColors.MenuText, DMColors.Text)
        g.SmoothingMode = SmoothingMode.AntiAlias
        Using p As New Pen(col, 2.0F)
            g.DrawLine(p, 13, 11, 17, 14)
            g.DrawLine(p, 17, 14, 24, 6)
        End Using
    End Sub

    Protected Overrides Sub OnRenderArrow(e As ToolStripArrowRenderEventArgs)
        Dim menuItem As ToolStripMenuItem = TryCast(e.Item, ToolStripMenuItem)
        ' Only menu items get the mode color; other items keep their arrow color before the base
        ' draws it.
        If menuItem IsNot Nothing Then
            e.ArrowColor = If(Not Main.IsDarkMode, SystemColors.MenuText, DMColors.Text)
        End If
        MyBase.OnRenderArrow(e)
    End Sub

    Protected Overrides Sub OnRenderToolStripBackground(ByVal e As ToolStripRenderEventArgs)
        ' BackColor is reassigned on every background render, keeping the strip in step with the
        ' current mode.
        e.ToolStrip.BackColor = If(Not Main.IsDarkMode, SystemColors.Menu, DMColors.Menu)
        MyBase.OnRenderToolStripBackground(e)
    End Sub

    Protected Overrides Sub OnRenderItemText(ByVal e As ToolStripItemTextRenderEventArgs)
        Dim drawn As Boolean

        ' In dark mode, enabled items with red or blue text get the highlight color, all others
        ' get the text color, and DMFont replaces the font when set. Disabled items change color
        ' only. In light mode, the base draws the text unchanged.
        If e.Item.Enabled Then
            If Main.IsDarkMode Then
                If e.TextColor = Color.Red OrElse e.TextColor = Color.DarkRed OrElse e.TextColor = Color.Blue OrElse e.TextColor = Color.DarkBlue Then
                    e.TextColor = DMColors.Button_Lable_Highlight
                    If Not String.IsNullOrEmpty(DarkMode.DMFont) Then
                        e.TextFont = New Font(DarkMode.DMFont, e.TextFont.Size)
                    End If
                Else
                    e.TextColor = DMColors.Text
                    If Not String.IsNullOrEmpty(DarkMode.DMFont) Then
                        e.TextFont = New Font(DarkMode.DMFont, e.TextFont.Size)
                    End If
                End If
                drawn = True
            End If

        Else
            If Main.IsDarkMode Then
                e.TextColor = DMColors.TextDisabled
                drawn = True
            End If
        End If

        ' Text recolored above is drawn directly with TextRenderer instead of by the base method.
        If drawn Then TextRenderer.DrawText(e.Graphics, e.Text, e.TextFont, e.TextRectangle, e.TextColor, e.TextFormat) Else MyBase.OnRenderItemText(e)
    End Sub
    ''' <summary>
    ''' Left empty, so no image-margin band is drawn beside drop-down items.
    ''' </summary>
    Protected Overrides Sub OnRenderImageMargin(e As ToolStripRenderEventArgs)
        'change side image margin
    End Sub

    ''' <summary>
    ''' Each property checks Main.IsDarkMode on every read. It returns system or fixed light colors
    ''' in light mode and DMColors values in dark mode.
    ''' </summary>
    Private Class ColorTable
        Inherits ProfessionalColorTable
        Public Overrides ReadOnly Property ToolStripDropDownBackground As Color
            Get
                Return If(Not Main.IsDarkMode, SystemColors.MenuBar, DMColors.Menu)
            End Get
        End Property

        Public Overrides ReadOnly Property MenuItemSelectedGradientBegin As Color
            Get
                ' The selection gradient start, end and solid selection share one light blue, so
                ' the highlight looks flat.
                Return If(Not Main.IsDarkMode, Color.FromArgb(194, 224, 255), DMColors.Control)
            End Get
        End Property

        Public Overrides ReadOnly Property MenuItemSelectedGradientEnd As Color
            Get
                Return If(Not Main.IsDarkMode, Color.FromArgb(194, 224, 255), DMColors.Control)
            End Get
        End Property

        Public Overrides ReadOnly Property MenuItemSelected As Color
            Get
                Return If(Not Main.IsDarkMode, Color.FromArgb(194, 224, 255), DMColors.Control)
            End Get
        End Property

        Public Overrides ReadOnly Property MenuItemPressedGradientBegin As Color
            Get
                Return If(Not Main.IsDarkMode, Color.FromArgb(252, 252, 252), DMColors.Control)
            End Get
        End Property

        Public Overrides ReadOnly Property MenuItemPressedGradientMiddle As Color
            Get
                Return If(Not Main.IsDarkMode, Color.FromArgb(247, 247, 247), DMColors.Control)
            End Get
        End Property

        Public Overrides ReadOnly Property MenuItemPressedGradientEnd As Color
            Get
                Return If(Not Main.IsDarkMode, Color.FromArgb(250, 250, 250), DMColors.Control)
            End Get
        End Property

        Public Overrides ReadOnly Property MenuBorder As Color
            Get
                Return If(Not Main.IsDarkMode, Color.FromArgb(128, 128, 128), DMColors.Control)
            End Get
        End Property

        Public Overrides ReadOnly Property MenuItemBorder As Color
            Get
                Return If(Not Main.IsDarkMode, SystemColors.Highlight, DMColors.Control)
            End Get
        End Property

    End Class

End Class
