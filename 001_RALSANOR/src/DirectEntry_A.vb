' A composite control combines a tuning knob, a frequency text box with an enter button, a group
' of step radio buttons and a resume-time combo box. It passes the knob and button actions to its
' host as events that carry this control's Name, so one handler can serve several instances. The
' host reads the chosen step from Steps and the entered text from Frequency. The combo box stays
' in step with the shared ResumeScanningTime value. The radio labels come from RadioTypeChange,
' which the host must call after _RadioType changes.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

Public Class DirectEntry_A

#Region "    DirectEntry_A_Load"

    Private Sub DirectEntry_A_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Selecting by text loads the stored resume time. If no item was selected, the first item
        ' is chosen instead, which triggers SelectedIndexChanged and writes that item back to
        ' ResumeScanningTime.
        ComboBox1.Text = ResumeScanningTime
        If ComboBox1.SelectedIndex = -1 Then ComboBox1.SelectedIndex = 0

    End Sub
#End Region

    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' With user painting, double buffering and ResizeRedraw set, the border and captions are
        ' drawn in Paint without flicker.
        SetStyle(ControlStyles.AllPaintingInWmPaint Or _
        ControlStyles.SupportsTransparentBackColor Or _
        ControlStyles.ResizeRedraw Or _
        ControlStyles.UserPaint Or _
        ControlStyles.OptimizedDoubleBuffer, True)

        UpdateStyles()
    End Sub

    ''' <summary>
    ''' This holds the Text of the last checked radio button. The starting value matches
    ''' RadioButton1's label.
    ''' </summary>
    Public Steps As String = "AUTO"
    Public Frequency As String

#Region "    DirectEntry_A Paint"

    Private Sub DirectEntry_A_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        Dim SolidBrush1 As New SolidBrush(Color.White)
        e.Graphics.DrawRectangle(Type_2_Pen, 0, 0, Width - 1, Height - 1)
        e.Graphics.TextRenderingHint = TextRenderingHint.AntiAliasGridFit

        ' The captions sit at fixed pixel positions, so they do not move when the control is
        ' resized.
        e.Graphics.DrawString("VFO / SELECT", StringFont, SolidBrush1, 4, 4)
        e.Graphics.DrawString("DIRECT TUNE", StringFont, SolidBrush1, 75, 4)
        e.Graphics.DrawString("DBL CLICK", StringFont, SolidBrush1, 54, 61)

        SolidBrush1.Dispose()
    End Sub
#End Region

#Region "    DirectEntry_A Resize"
    Private Sub DirectEntry_A_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Invalidate()
    End Sub
#End Region

    Dim StringFont As New Font("Microsoft Sans Serif", 7, FontStyle.Regular)

    Property Value() As Integer
        Get
            Return ScannerKnob1.Value
        End Get
        Set(ByVal value As Integer)
            ' The setter raises KnobValueChanged itself, so the host is told even when the value
            ' is set in code.
            ScannerKnob1.Value = value
            RaiseEvent KnobValueChanged(Me.Name)
        End Set
    End Property

    Private Sub DirectEntry_A1_ClickedEnter(ByVal Name As String) Handles ScannerKnob1.KnobDoubleClick
        RaiseEvent KnobDoubleClick(Me.Name)
    End Sub

    Private Sub DirectEntry_A1_ValueChanged(ByVal Name As String) Handles ScannerKnob1.ValueChanged
        RaiseEvent KnobValueChanged(Me.Name)
    End Sub

    Event KnobValueChanged(ByVal ScannerControlName As String)
    Event KnobDoubleClick(ByVal ScannerControlName As String)

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Frequency = TextBox1.Text
        RaiseEvent ButtonClick(Me.Name)
    End Sub

    Private Sub TextBox1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        ' When the helper returns True, the keystroke is dropped.
        e.Handled = (General.TextBoxNumbersAndPeriodOnly(e))
    End Sub

    Private Sub TextBox1_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox1.Leave
        ' WinForms fires Leave before the button's Click, so Frequency gets the formatted text.
        TextBox1.Text = General.FormatFreq_A(TextBox1.Text)
    End Sub

    Event ButtonClick(ByVal ScannerControlName As String)

    Private Sub RadioButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton1.Click, RadioButton2.Click, RadioButton3.Click, RadioButton4.Click, RadioButton5.Click, RadioButton6.Click, RadioButton7.Click, RadioButton8.Click, RadioButton9.Click
        If DirectCast(sender, RadioButton).Checked Then
            ' The label text becomes the step value, so the labels set in RadioTypeChange decide
            ' what Steps holds.
            Steps = DirectCast(sender, RadioButton).Text
        End If
    End Sub

    Sub RadioTypeChange()

        Select Case _RadioType
            Case RadioType.BC250D, RadioType.BC780XLT
                ' For these models RadioButton6 is hidden, which leaves eight steps. Radio types
                ' not listed here keep their current labels.
                RadioButton6.Visible = False
                RadioButton1.Text = "AUTO"
                RadioButton2.Text = "5K"
                RadioButton3.Text = "7.5K"
                RadioButton4.Text = "10K"
                RadioButton5.Text = "12.5K"
                RadioButton7.Text = "25K"
                RadioButton8.Text = "50K"
                RadioButton9.Text = "100K"
            Case RadioType.BC296D, RadioType.BC785D, RadioType.BC796D
                RadioButton6.Visible = True
                RadioButton1.Text = "AUTO"
                RadioButton2.Text = "5K"
                RadioButton3.Text = "6.25K"
                RadioButton4.Text = "7.5K"
                RadioButton5.Text = "10K"
                RadioButton6.Text = "12.5K"
                RadioButton7.Text = "25K"
                RadioButton8.Text = "50K"
                RadioButton9.Text = "100K"
        End Select

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ResumeScanningTime = ComboBox1.Text
    End Sub
End Class
