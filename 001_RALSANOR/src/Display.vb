' Draws a scanner's screen inside a user control: the Paint handler picks a model-specific drawing
' routine, checks that the received data is long enough for it, and then draws the activity
' border. The fields hold fonts, pens, brushes, softkey flags and waterfall values, which are
' passed to the drawing routines. The constructor sizes the pixel rectangles only after
' InitializeComponent has run. Dispose releases the GDI objects it holds. Option Compare Text
' makes the `=` string tests in this file case-insensitive.
Option Compare Text

Imports System.IO.Ports
Imports System.Drawing.Drawing2D

Partial Public Class Display
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Used in the constructor as both the width and the height of the two pixel rectangles.
    ''' </summary>
    Const DMPIXELSIZE780_796 = 2
    Const DMPIXELSPACE780 = 1

    Public _SDSDisplayColorLayoutId As String = String.Empty
    Public _softkeyrect_1 As New Rectangle(1, 249, 109, 12)
    Public _softkeyrect_2 As New Rectangle(122, 249, 120, 12)
    Public _softkeyrect_3 As New Rectangle(254, 249, 109, 12)
    Public _softkeypressed_1, _softkeypressed_2, _softkeypressed_3 As Boolean

    Private _Data As String
    Private _Data1() As String
    Private _Activity As Boolean
    Private _OverrideActivity As Boolean
    Private _DisplayForeColor, _DisplayBackColor, _DisplayActivtyBorderColor As Color
    Private _largefont, _smallfont, _specialfont As Font
    ''' <summary>
    ''' Starts as 64 spaces rather than Nothing, so its length is 64 before any other value is
    ''' assigned.
    ''' </summary>
    Private _Attributes As String = Space(64)

    Private _ForeBrush As SolidBrush, _BackBrush As SolidBrush
    Private _ForePen As Pen, _BackPen As Pen, _ForePenWidth2 As Pen
    Private _FontStr780_1, _FontStr780_2, _FontStr780_3 As String
    Private _Font1 As String = "Lucida Console"


    Private _LargeFontSize, _SmallFontSize, _LargeFontHeight, _SmallFontHeight As Integer
    Private _rcPixel780_796, _extraPixel796 As Rectangle
    Private _softkeyflag_1, _softkeyflag_2, _softkeyflag_3 As Boolean
    Private _tempbrush As SolidBrush
    Private _CurrX, _CurrY As Single

    Private _OldLocation As Point

    Private _BluetoothBmp As Bitmap
    Private _WFregion As Region
    Private _WFPointerFrequency As String
    Private _WFDontUpdatePointerPos As Boolean
    Private _WFScrollBarValue As Integer

    Dim SendKeyType As Integer
    Dim HighlightedRow As Integer
    Dim MouseRow As Integer
    Dim LastRow As Integer

    Friend WithEvents VScrollBar1 As DisplayVScrollbar
    Friend WithEvents ScannerKnob3 As KnobType3
    Friend WithEvents ContextMenuStrip1 As DMContextMenuStrip

    Friend WithEvents NormalDisplayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As DMToolStripSeparator
    Friend WithEvents FullScreenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ResetSizeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As DMToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As DMToolStripSeparator
    Friend WithEvents ExitProScanToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer


    Sub New()
        InitializeComponent()
        ' Only the sizes are set here; both rectangles keep a location of 0,0 until something else
        ' moves them.
        _rcPixel780_796.Size = New Size(DMPIXELSIZE780_796, DMPIXELSIZE780_796)
        _extraPixel796.Size = New Size(DMPIXELSIZE780_796, DMPIXELSIZE780_796)
    End Sub

    ''' <summary>
    ''' The Nothing checks let Dispose run even when a font, brush, pen or bitmap was never
    ''' assigned.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
            If Not (_largefont Is Nothing) Then _largefont.Dispose()
            If Not (_smallfont Is Nothing) Then _smallfont.Dispose()
            If Not (_specialfont Is Nothing) Then _specialfont.Dispose()
            If Not (_ForeBrush Is Nothing) Then _ForeBrush.Dispose()
            If Not (_BackBrush Is Nothing) Then _BackBrush.Dispose()
            If Not (_ForePen Is Nothing) Then _ForePen.Dispose()
            If Not (_BackPen Is Nothing) Then _BackPen.Dispose()
            If Not (_tempbrush Is Nothing) Then _tempbrush.Dispose()
            If Not (_ForePenWidth2 Is Nothing) Then _ForePenWidth2.Dispose()
            If Not (_BluetoothBmp Is Nothing) Then _BluetoothBmp.Dispose()
        End If
        ' The base class is disposed whether or not disposing is True, so it runs on both the
        ' explicit and the finalizer path.
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.ContextMenuStrip1 = New DMContextMenuStrip
        Me.FullScreenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ResetSizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New DMToolStripSeparator
        Me.NormalDisplayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New DMToolStripSeparator
        Me.ExitProScanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New DMToolStripSeparator
        Me.VScrollBar1 = New DisplayVScrollbar
        Me.ScannerKnob3 = New KnobType3
        Me.SuspendLayout()
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.ShowImageMargin = False
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(36, 4)
        '
        'FullScreenToolStripMenuItem
        '
        Me.FullScreenToolStripMenuItem.Name = "FullScreenToolStripMenuItem"
        Me.FullScreenToolStripMenuItem.Size = New System.Drawing.Size(223, 24)
        Me.FullScreenToolStripMenuItem.Text = "Full Screen"
        '
        'ResetSizeToolStripMenuItem
        '
        Me.ResetSizeToolStripMenuItem.Name = "ResetSizeToolStripMenuItem"
        Me.ResetSizeToolStripMenuItem.Size = New System.Drawing.Size(223, 24)
        Me.ResetSizeToolStripMenuItem.Text = "Reset Size"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(220, 6)
        '
        'NormalDisplayToolStripMenuItem
        '
        Me.NormalDisplayToolStripMenuItem.Name = "NormalDisplayToolStripMenuItem"
        Me.NormalDisplayToolStripMenuItem.Size = New System.Drawing.Size(223, 24)
        Me.NormalDisplayToolStripMenuItem.Text = "Exit This Mode"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(220, 6)
        '
        'ExitProScanToolStripMenuItem
        '
        Me.ExitProScanToolStripMenuItem.Name = "ExitProScanToolStripMenuItem"
        Me.ExitProScanToolStripMenuItem.Size = New System.Drawing.Size(223, 24)
        Me.ExitProScanToolStripMenuItem.Text = "Exit ProScan"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(220, 6)
        '
        'VScrollBar1
        '
        Me.VScrollBar1.BackColor = System.Drawing.Color.Silver
        Me.VScrollBar1.CausesValidation = False
        Me.VScrollBar1.Location = New System.Drawing.Point(10, 10)
        Me.VScrollBar1.Maximum = 10
        Me.VScrollBar1.Name = "VScrollBar1"
        Me.VScrollBar1.Size = New System.Drawing.Size(17, 100)
        Me.VScrollBar1.SmallChangePercent = 10
        Me.VScrollBar1.TabIndex = 1
        Me.VScrollBar1.TabStop = False
        Me.VScrollBar1.Value = 0
        Me.VScrollBar1.Visible = False
        '
        'ScannerKnob3
        '
        Me.ScannerKnob3.AlertColor = System.Drawing.Color.Empty
        Me.ScannerKnob3.BackColor = System.Drawing.Color.Transparent
        Me.ScannerKnob3.KeyColor = System.Drawing.Color.Lime
        Me.ScannerKnob3.KnobPressed = False
        Me.ScannerKnob3.Location = New System.Drawing.Point(272, 21)
        Me.ScannerKnob3.Name = "ScannerKnob3"
        Me.ScannerKnob3.SetFocus = False
        Me.ScannerKnob3.Size = New System.Drawing.Size(46, 46)
        Me.ScannerKnob3.TabIndex = 27
        Me.ScannerKnob3.Value = 0
        Me.ScannerKnob3.Visible = False
        '
        'Display
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.Black
        Me.CausesValidation = False
        Me.Controls.Add(Me.VScrollBar1)
        Me.Controls.Add(Me.ScannerKnob3)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "Display"
        Me.Size = New System.Drawing.Size(330, 132)
        Me.ResumeLayout(False)

    End Sub


    Private Sub Display_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        Try

            ' A Static local in an instance method is kept per control. Starting at -1 makes the
            ' first paint rebuild the layout and sizes, unless ViewType itself is -1.
            Static oldViewType As Integer = -1
            If oldViewType <> ViewType Then
                ChangedViewType()
                CommonSetSizes()
            End If
            oldViewType = ViewType

            ' In view type 2 the scale applies to all model drawing below. It is reset before the
            ' border, so the border uses unscaled control pixels.
            If ViewType = 2 Then e.Graphics.ScaleTransform(DisplayScaleW, DisplayScaleH)

            Dim SDS_UseAlertLightColor As Boolean = False
            ' Each model group has its own length gate: exactly 126 characters, exactly 64, more
            ' than 63, more than 143 or more than 200. A string of any other length skips drawing
            ' for that frame, but the border is still drawn.
            Select Case _RadioType
                Case RadioType.BC780XLT
                    If Not _Data Is Nothing Then
                        If _Data.Length = 126 Then Draw780(e.Graphics)
                    End If

                Case RadioType.BC250D, RadioType.BC796D, RadioType.BC296D, RadioType.BC785D
                    If Not _Data Is Nothing Then
                        If _Data.Length = 64 Then Draw796(e.Graphics)
                    End If

                Case RadioType.BCT15, RadioType.BCT15X, RadioType.BR330T, RadioType.BC346XT, RadioType.BC346XTC, RadioType.BCD325P2, RadioType.BCD396T, RadioType.BCD396XT, RadioType.BCD996T, RadioType.BCD996XT, RadioType.BCD996P2, RadioType.BCD160DN, RadioType.BCD260DN, RadioType.BC125AT, RadioType.UBCD160DN, RadioType.UBCD260DN, RadioType.UBC125XLT, RadioType.UBC126AT
                    If Not _Data Is Nothing Then
                        If _Data.Length > 63 Then Draw996(e.Graphics)
                    End If

                Case RadioType.BCD536HP, RadioType.UBCD536PT
                    If Not _Data Is Nothing Then
                        If _Data.Length > 143 Then DrawHP536(e.Graphics)
                    End If
                Case RadioType.BCD436HP, RadioType.UBCD3600XLT, RadioType.UBCD436PT
                    If Not _Data Is Nothing Then
                        If _Data.Length > 200 Then DrawHP436(e.Graphics)
                    End If

                Case RadioType.SDS100, RadioType.SDS150, RadioType.SDS200, RadioType.SDS100E, RadioType.SDS200E, RadioType.USDS100

                    ' SDS models read the split array _Data1 instead of _Data and need more than
                    ' 10 elements.
                    If Not _Data1 Is Nothing Then
                        If _Data1.Length > 10 Then
                            ' The alert-light flag is set only while activity is on. Setting 1
                            ' needs a non-empty AlertColor1. Setting 2 needs a ServiceColor that
                            ' is not empty and not "Original", compared case-insensitively.
                            If _Activity Then
                                Select Case Main.UseAlertLightorServicesCodesBackColors


                                    Case (1)
                                        If Not Main.ScannerData1.AlertColor1 = String.Empty Then SDS_UseAlertLightColor = True

                                    Case (2)
                                        If Not Main.ScannerData1.ServiceColor = String.Empty AndAlso Not Main.ScannerData1.ServiceColor = "Original" Then SDS_UseAlertLightColor = True

                                End Select

                            End If

                            ' All shared drawing state, including softkey flags, colors and the
                            ' waterfall region, pointer frequency and scroll value, is handed to
                            ' the common SDS routine in one call.
                            DisplaySDSCommon.DrawSDS100(e.Graphics, _specialfont, _smallfont, _largefont, _softkeyflag_1, _softkeyflag_2, _softkeyflag_3, _SDSDisplayColorLayoutId, _ForePen, _ForeBrush, _Data1, _BackPen, _BackBrush, DisplayColors, _softkeypressed_1, _softkeypressed_2, _softkeypressed_3, SDS_UseAlertLightColor, _WFregion, _WFPointerFrequency, _WFScrollBarValue, _BluetoothBmp)
                        End If

                    End If
            End Select

            ' String.Contains is case-sensitive, so this test is unaffected by Option Compare
            ' Text. In waterfall mode no border is drawn and any scale transform is left in place.
            If Not ScannerData1.InfoMode.Contains("Waterfall") Then
                If ViewType = 2 Then
                    e.Graphics.ResetTransform()
                End If
                ' draw activity border
                If _OverrideActivity OrElse (Not DisplayTestMode AndAlso _Activity AndAlso Not _DisplayActivtyBorderColor.ToString = "Color [None]") Then
                    Using activityPen As New Pen(_DisplayActivtyBorderColor)
                        ' With the default 330 by 132 size, this rectangle starts at 1,1 and is
                        ' 327 by 129. That keeps it one pixel inside the outer edge, which is
                        ' drawn with Width - 1 and Height - 1.
                        e.Graphics.DrawRectangle(activityPen, 1, 1, Width - 3, Height - 3)
                    End Using
                Else
                    ' Drawing gray over the same rectangle erases the activity border left from an
                    ' earlier paint.
                    e.Graphics.DrawRectangle(Pens.Gray, 1, 1, Width - 3, Height - 3)   ' reset
                End If
                ' draw silver edge
                e.Graphics.DrawRectangle(Main.Type_1_Pen, 0, 0, Width - 1, Height - 1)

            End If

        Catch ex As Exception
        End Try
    End Sub


End Class
