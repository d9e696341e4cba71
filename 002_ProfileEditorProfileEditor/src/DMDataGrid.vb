''' <summary>
''' Makes a DataGrid follow the program's dark mode. On its first visible show it records its light
''' border, background and caption colors and the colors of its first table style, applies the
''' current mode and subscribes to Main.dmMain.DarkModeChangeEvent. The handler either restores
''' those values or applies DMColors values. It then themes the grid's non-public scroll bars,
''' fetched by reflection, with the current mode flag. Dispose removes the subscription.
''' </summary>
Public Class DMDataGrid
    Inherits DataGrid

    ''' <summary>
    ''' Set on the first visible show; it guards the one-time capture and subscription and tells
    ''' Dispose whether a handler exists.
    ''' </summary>
    Private _Flag As Boolean
    Private _OriginalBorderStyle As BorderStyle
    Private _OriginalBackgroundColor As Color
    Private _OriginalGridColor As Color
    Private _OriginalCaptionBackColor As Color
    Private _OriginalCaptionForeColor As Color

    ''' <summary>
    ''' Colors of TableStyles(0); they keep their default values if the grid has no table style when
    ''' it is first shown.
    ''' </summary>
    Private _OriginalGridLineColor As Color
    Private _OriginalTableStyle_AlternatingBackColor As Color
    Private _OriginalTableStyle_BackColor As Color
    Private _OriginalTableStyle_ForeColor As Color
    Private _OriginalTableStyle_HeaderBackColor As Color
    Private _OriginalTableStyle_HeaderForeColor As Color
    Private _OriginalTableStyle_SelectionBackColor As Color
    Private _OriginalTableStyle_SelectionForeColor As Color

    Public Sub New()
        MyBase.New()
    End Sub

    Protected Overrides Sub Dispose(disposing As Boolean)
        ' The handler is removed only if it was added, which _Flag records.
        If disposing AndAlso _Flag Then
            RemoveHandler Main.dmMain.DarkModeChangeEvent, AddressOf DmMain_DarkModeChangeEvent
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub Me_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If General.IsDesignMode() Then
            Exit Sub
        End If

        ' Nothing is captured or subscribed while the program is closing.
        If Main.ProgramClosing Then Exit Sub
        ' From here on, a failing step is skipped and the following lines still run.
        On Error Resume Next

        If Me.Visible Then

            If Me.Name.Contains("_no_dm") Then
                Exit Sub
            End If

            If Not _Flag Then
                _Flag = True

                _OriginalBorderStyle = BorderStyle
                _OriginalBackgroundColor = BackgroundColor
                _OriginalCaptionBackColor = CaptionBackColor
                _OriginalCaptionForeColor = CaptionForeColor

                ' Only the first table style is captured and themed; any other styles are left as
                ' they are.
                If TableStyles.Count > 0 Then
                    _OriginalGridLineColor = TableStyles(0).GridLineColor
                    _OriginalTableStyle_AlternatingBackColor = TableStyles(0).AlternatingBackColor
                    _OriginalTableStyle_BackColor = TableStyles(0).BackColor
                    _OriginalTableStyle_ForeColor = TableStyles(0).ForeColor
                    _OriginalTableStyle_HeaderBackColor = TableStyles(0).HeaderBackColor
                    _OriginalTableStyle_HeaderForeColor = TableStyles(0).HeaderForeColor
                    _OriginalTableStyle_SelectionBackColor = TableStyles(0).SelectionBackColor
                    _OriginalTableStyle_SelectionForeColor = TableStyles(0).SelectionForeColor
                End If

                ' Captures first, then applies the current mode, then subscribes for later
                ' changes.
                DmMain_DarkModeChangeEvent()
                AddHandler Main.dmMain.DarkModeChangeEvent, AddressOf DmMain_DarkModeChangeEvent

            End If
        End If
    End Sub

    Private Sub DmMain_DarkModeChangeEvent()
        ' Mode changes during shutdown are ignored, and any failing step below is skipped without
        ' stopping the rest.
        If Main.ProgramClosing Then Exit Sub
        On Error Resume Next

        If Not Main.IsDarkMode Then

            BorderStyle = _OriginalBorderStyle
            BackgroundColor = _OriginalBackgroundColor

            CaptionBackColor = _OriginalCaptionBackColor
            CaptionForeColor = _OriginalCaptionForeColor


            If TableStyles.Count > 0 Then
                TableStyles(0).GridLineColor = _OriginalGridLineColor
                TableStyles(0).AlternatingBackColor = _OriginalTableStyle_AlternatingBackColor
                TableStyles(0).BackColor = _OriginalTableStyle_BackColor
                TableStyles(0).ForeColor = _OriginalTableStyle_ForeColor
                TableStyles(0).HeaderBackColor = _OriginalTableStyle_HeaderBackColor
                TableStyles(0).HeaderForeColor = _OriginalTableStyle_HeaderForeColor
                TableStyles(0).SelectionBackColor = _OriginalTableStyle_SelectionBackColor
                TableStyles(0).SelectionForeColor = _OriginalTableStyle_SelectionForeColor
            End If

        Else
            ' Dark mode removes the border; light mode restores the captured border style.
            BorderStyle = BorderStyle.None
            BackgroundColor = DMColors.Background

            CaptionBackColor = DMColors.Background
            CaptionForeColor = DMColors.Text
            If Not String.IsNullOrEmpty(DarkMode.DMFont) Then
                ' The caption font changes only when DarkMode.DMFont names a font, and the current
                ' size is kept.
                CaptionFont = New Font(DarkMode.DMFont, CaptionFont.Size)
            End If

            If TableStyles.Count > 0 Then
                TableStyles(0).GridLineColor = DMColors.Control
                TableStyles(0).AlternatingBackColor = DMColors.Background
                TableStyles(0).BackColor = DMColors.Background
                TableStyles(0).ForeColor = DMColors.Text
                TableStyles(0).HeaderBackColor = DMColors.Background
                TableStyles(0).HeaderForeColor = DMColors.Text
                TableStyles(0).SelectionBackColor = DMColors.HighLight
                TableStyles(0).SelectionForeColor = DMColors.Text
            End If

        End If

        ' HorizScrollBar and VertScrollBar are non-public DataGrid properties, read by reflection
        ' on each mode change. If one can't be read, On Error Resume Next skips the lines that
        ' depend on it, and Invalidate still runs.
        Dim hscroll As HScrollBar = CType(GetType(DataGrid).GetProperty("HorizScrollBar", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance).GetValue(Me), HScrollBar)
        Dim vscroll As VScrollBar = CType(GetType(DataGrid).GetProperty("VertScrollBar", System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.Instance).GetValue(Me), VScrollBar)
        DarkMode.SetWindowTheme(hscroll.Handle, Main.IsDarkMode)
        DarkMode.SetWindowTheme(vscroll.Handle, Main.IsDarkMode)

        Invalidate()
    End Sub

End Class
