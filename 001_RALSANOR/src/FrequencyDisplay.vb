' Shows a text value as one custom-painted string on a solid background inside a gray one-pixel
' border. Setting Value or either color stores the new state and calls Invalidate, and the Paint
' handler then draws the stored text with the current foreground brush. The Load handler fixes the
' font and paint styles and creates any brush that a color setter has not already made. Later
' color changes dispose the old brush and create a new one. Option Compare Text makes the Value
' equality check ignore letter case.
Option Compare Text

Imports System.ComponentModel

Public Class FrequencyDisplay

#Region "Public Properties"

    Private _Value As String
    <Browsable(False), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)>
    Public Property Value As String
        Get
            Return _Value
        End Get
        Set
            ' While Main.DisplayTestMode is True, every assignment is dropped, so whatever text is
            ' showing stays on screen.
            If Main.DisplayTestMode Then
                Exit Property
            End If
            ' Under Option Compare Text, a value that differs only in case, such as "7.050 mhz"
            ' after "7.050 MHz", counts as equal, so the old casing stays and no repaint happens.
            If _Value = Value Then
                Exit Property
            End If
            _Value = Value
            Invalidate()
        End Set
    End Property

    Private _DisplayForeColor As Color = Color.DeepSkyBlue
    <Browsable(True), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible), DefaultValue(GetType(Color), "DeepSkyBlue")>
    Public Property DisplayForeColor As Color
        Get
            Return _DisplayForeColor
        End Get
        Set
            ' Empty and Transparent fall back to the default, so the text keeps a visible color.
            If Value = Color.Empty OrElse Value = Color.Transparent Then Value = Color.DeepSkyBlue
            If Value = _DisplayForeColor Then
                Exit Property
            End If
            _DisplayForeColor = Value

            ' The brush can still be Nothing here if the color is set before Load; Load's Nothing
            ' checks then keep the brush made here.
            If _ForeBrush IsNot Nothing Then
                _ForeBrush.Dispose()
            End If

            _ForeBrush = New SolidBrush(_DisplayForeColor)
            Invalidate()
        End Set
    End Property

    Private _DisplayBackColor As Color = Color.Black
    <Browsable(True), DesignerSerializationVisibility(DesignerSerializationVisibility.Visible), DefaultValue(GetType(Color), "Black")>
    Public Property DisplayBackColor As Color
        Get
            Return _DisplayBackColor
        End Get
        Set
            If Value = Color.Empty OrElse Value = Color.Transparent Then Value = Color.Black
            If Value = _DisplayBackColor Then
                Exit Property
            End If
            _DisplayBackColor = Value

            If _BackBrush IsNot Nothing Then
                _BackBrush.Dispose()
            End If

            _BackBrush = New SolidBrush(_DisplayBackColor)
            ' Paint draws only the text and the border, so the visible background comes from
            ' BackColor.
            Me.BackColor = _DisplayBackColor
            Invalidate()
        End Set
    End Property

#End Region

#Region "Private"

    Private _ForeBrush, _BackBrush As SolidBrush

    Private Sub FrequencyDisplay_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Any font set in the designer is replaced on Load.
        Font = New Font("Lucida Console", 9, FontStyle.Regular)

        ' These styles make the control paint itself in one double-buffered pass, and they repaint
        ' it whole on resize so the border follows the new edges.
        SetStyle(ControlStyles.UserPaint, True)
        SetStyle(ControlStyles.ResizeRedraw, True)
        SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        UpdateStyles()

        If _ForeBrush Is Nothing Then _ForeBrush = New SolidBrush(_DisplayForeColor)
        If _BackBrush Is Nothing Then _BackBrush = New SolidBrush(_DisplayBackColor)

        BackColor = Color.Black
        BackColor = _DisplayBackColor
    End Sub

    Private Sub FrequencyDisplay_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        e.Graphics.DrawString(_Value, Font, _ForeBrush, 5, 4)
        ' The rectangle spans one pixel more than its size, so a control 100 pixels wide gets a
        ' border on columns 0 through 99.
        e.Graphics.DrawRectangle(Pens.Gray, 0, 0, Width - 1, Height - 1)
    End Sub

#End Region

End Class
