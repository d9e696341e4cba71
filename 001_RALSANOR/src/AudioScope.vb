' Renders stereo audio in a picture box, either as a waveform trace or as a spectrum, with the
' left channel in the upper half and the right channel in the lower half. A caller pushes new data
' through the DrawGraph property. DrawGraph pre-scales the arrays for the current ScopeMode,
' records peak frequencies in the spectrum modes, stores the arrays and invalidates the picture
' box. The Paint handler then picks one of three drawing routines by ScopeMode and calls it once
' per channel. Painting depends on the geometry fields filled in by the Load handler, and every
' mode change made from the mouse clears the stored data and notifies the main form's audio
' control.
Option Compare Text

Imports System.Drawing.Drawing2D

''' <summary>
''' ScopeMode values used throughout are 0 off, 1 oscilloscope, 2 spectrum outline, 3 spectrum fill
''' and 4 spectrum block, which matches the order of the context menu items.
''' </summary>
Public Class AudioScope

    Private Const SCALEDARKFACTOR As Double = 0.2     'Determines the color of the scale lines
    ''' <summary>
    ''' In large size, this frequency is printed on the marker label when the marker sits past
    ''' column 512.
    ''' </summary>
    Private Const CUTOFFFREQUENCY As Integer = 4000

    Private _LineColor As Color = Color.LimeGreen
    Private _ScaleColor As Color = Color.DarkGreen
    Private _SampleRate As Integer
    Private _WaveLeft() As Double
    Private _WaveRight() As Double
    Private _LargeSize As Boolean
    Private _Width As Integer
    Private _Height As Integer
    Private _Top As Integer
    ''' <summary>
    ''' _Center is half the picture box height: it is the dividing line between the two channels and
    ''' also the height of each channel's band.
    ''' </summary>
    Private _Center As Integer
    ''' <summary>
    ''' _Yheight is _Center less 4 pixels, the usable drawing height inside one channel band.
    ''' </summary>
    Private _Yheight As Integer
    ''' <summary>
    ''' _Xaxis and _Yaxis are shared scratch variables that every drawing routine and DrawGraph
    ''' reuse as loop counters and point coordinates, so they carry nothing meaningful between
    ''' calls.
    ''' </summary>
    Private _Xaxis As Integer
    ''' <summary>
    ''' _Yscale is recomputed on every draw; in most places it means pixels per unit, but in the
    ''' scaled spectrum bars it means units per pixel.
    ''' </summary>
    Private _Yscale As Double
    Private _Yaxis As Integer
    ''' <summary>
    ''' The _ScaleFreq fields hold the width of one spectrum bin and the _Frequency fields hold the
    ''' peak frequency; DrawGraph sets both and they are only printed in large size.
    ''' </summary>
    Private _ScaleFreqLeft As Double
    Private _ScaleFreqRight As Double
    Private _FrequencyLeft As Double
    Private _FrequencyRight As Double
    Private _ColorBlend As New ColorBlend
    Private _Font1 As New Font("Arial", 8)
    Private _BrushBlend As Boolean = False
    Private _ScaleAmplitude As Boolean
    ''' <summary>
    ''' The value is treated as one-based: drawing uses _FrequencyMarker - 1 as the pixel column of
    ''' the marker line.
    ''' </summary>
    Private _FrequencyMarker As Integer

    Public Sub New()
        ' This call is required by the Windows.Forms Form Designer.
        InitializeComponent()

        '--- Add any initialization after the InitializeComponent() call. ---
        Me.SetStyle((ControlStyles.UserPaint Or (ControlStyles.ResizeRedraw Or (ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer))), True)
        Me.UpdateStyles()
    End Sub

    Private Sub AudioScope_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Geometry is captured once, at load; later size changes of the picture box do not update
        ' these fields.
        _Width = PictureBox1.Width
        _Height = PictureBox1.Height
        _Top = PictureBox1.Top
        ' Assigning to an Integer rounds the result: a height of 100 gives _Center 50 and _Yheight
        ' 46, while a height of 101 gives 50.5, which rounds to the even value 50.
        _Center = _Height / 2
        _Yheight = _Center - 4
        ' Color.Empty formats as "Color [Empty]", so an unset line color falls back to the default
        ' green; Option Compare Text makes this match case-insensitive.
        If _LineColor.ToString = "Color [Empty]" Then
            _LineColor = DMColors.LimeGreen
        End If
        _ScaleColor = ColorUtilities.SetBrightness(_LineColor, SCALEDARKFACTOR)

        ' The blend colors are only filled in if BrushBlend is already on at this point.
        SetBlendColors()

        If IsDarkMode Then
            BorderStyle = BorderStyle.None
        End If

    End Sub

    Private Sub PictureBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.DoubleClick

        ' Double-click cycles through 0, 1, 2, 3, 4 and back to 0; any unexpected value restarts
        ' at 0.
        Select Case ScopeMode
            Case 0
                ScopeMode = 1
            Case 1
                ScopeMode = 2
            Case 2
                ScopeMode = 3
            Case 3
                ScopeMode = 4
            Case Else
                ScopeMode = 0
        End Select
        ' The main form's audio control is updated to show the new mode, and then the stored data
        ' is dropped so the old arrays are not drawn in the new mode.
        fMain.AudioControl1.SetScopeModeControls()
        ClearScope()

    End Sub

    Private Sub PictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseDown

        If e.Button = System.Windows.Forms.MouseButtons.Right Then

            ' Items are added in mode order, so each item's Index equals its ScopeMode value,
            ' which ContextMenu_RightClick relies on.
            Dim mnu As New ContextMenu()
            mnu.MenuItems.Add("Off", AddressOf ContextMenu_RightClick)
            mnu.MenuItems.Add("Oscilloscope", AddressOf ContextMenu_RightClick)
            mnu.MenuItems.Add("Spectrum Analyzer - Outline", AddressOf ContextMenu_RightClick)
            mnu.MenuItems.Add("Spectrum Analyzer - Fill", AddressOf ContextMenu_RightClick)
            mnu.MenuItems.Add("Spectrum Analyzer - Block", AddressOf ContextMenu_RightClick)
            Select Case ScopeMode
                Case 0
                    mnu.MenuItems(0).Checked = True
                Case 1
                    mnu.MenuItems(1).Checked = True
                Case 2
                    mnu.MenuItems(2).Checked = True
                Case 3
                    mnu.MenuItems(3).Checked = True
                ' Mode 4, or any other value, checks the Block item.
                Case Else
                    mnu.MenuItems(4).Checked = True
            End Select

            mnu.Show(Me, e.Location)

        End If

    End Sub

    Private Sub ContextMenu_RightClick(ByVal sender As Object, ByVal e As System.EventArgs)

        Dim mnu As MenuItem = DirectCast(sender, MenuItem)
        ' Works only because the menu item order matches the mode numbers.
        ScopeMode = mnu.Index
        fMain.AudioControl1.SetScopeModeControls()
        ClearScope()

    End Sub

    Private Sub PictureBox1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint

        Dim sp As New System.Drawing.Pen(_ScaleColor)

        ' Any exception thrown while drawing is caught and discarded; the center line is then
        ' skipped, but the pen is still disposed.
        Try

            ' Each routine is called for the left channel first (upper half) and then the right
            ' channel (lower half); mode 0 draws only the center line.
            Select Case ScopeMode
                Case 1
                    DrawTimeDomain(True, e.Graphics)
                    DrawTimeDomain(False, e.Graphics)
                Case 2
                    DrawFreqDomainOutline(True, e.Graphics)
                    DrawFreqDomainOutline(False, e.Graphics)
                Case 3
                    DrawFreqDomain(True, False, e.Graphics)
                    DrawFreqDomain(False, False, e.Graphics)
                Case 4
                    DrawFreqDomain(True, True, e.Graphics)
                    DrawFreqDomain(False, True, e.Graphics)
            End Select

            ' The center line separates the two channel bands and is drawn after the traces, so it
            ' sits on top of them.
            e.Graphics.DrawLine(sp, 0, _Center, _Width, _Center)

        Catch ex As Exception

        End Try

        sp.Dispose()

    End Sub

    ''' <summary>
    ''' Draws one channel as a connected polyline around the level cc. Each pixel column advances by
    ''' scale = SampleRate / 8000 samples, so one column always spans 1/8000 second; at 16000 Hz,
    ''' for example, column 10 reads sample 20.
    ''' </summary>
    Private Sub DrawTimeDomain(ByVal LeFtChannel As Boolean, ByVal g As Graphics)

        Dim tsp As New System.Drawing.Pen(_LineColor)

        Dim it1 As Integer, it2 As Integer
        Dim wf() As Double
        Dim cc As Integer
        Dim scale As Double = _SampleRate / 8000
        Dim yield As Double
        Dim lb As Boolean, ub As Boolean

        If LeFtChannel Then
            wf = _WaveLeft
            ' The left trace is centered at a quarter of the height and the right trace at three
            ' quarters; a height of 100 gives cc values of 25 and 75.
            cc = _Center / 2
        Else
            wf = _WaveRight
            cc = _Center + (_Height - _Center) / 2
        End If

        If wf Is Nothing Then
            tsp.Dispose()
            Exit Sub
        End If

        If _ScaleAmplitude = False Then

            ' The fixed scale maps a full 16-bit sample of 32767 to half the band height, which is
            ' 23 px when _Yheight is 46.
            _Yscale = (_Yheight / 2) / 32767

        Else

            ' Autoscale uses the largest positive sample. If no sample is above 0, the division
            ' gives infinity and the guard below sets the scale to 0, which draws a flat line at
            ' cc.
            yield = 0
            For _Xaxis = 0 To wf.Length - 1
                If yield < wf(_Xaxis) Then
                    yield = wf(_Xaxis)
                End If
            Next _Xaxis

            _Yscale = (_Yheight / 2) / yield

            If _Yscale = Double.NegativeInfinity OrElse _Yscale = Double.PositiveInfinity OrElse _Yscale = Double.MinValue OrElse _Yscale = Double.MaxValue OrElse _Yscale = Double.NaN OrElse Double.IsNaN(_Yscale) OrElse _Yscale < 0 Then
                _Yscale = 0
            End If

        End If
        Dim x As Integer = 2

        ' Columns 0 through _Width - 3 are plotted, shifted right by x = 2 pixels; the guard skips
        ' columns whose scaled index falls past the end of the array.
        For _Xaxis = 0 To _Width - 4 + 1
            If CInt(_Xaxis * scale) < wf.Length Then
                ' The Double index is rounded to an Integer, the same rounding the CInt guard
                ' uses.
                _Yaxis = cc + CInt(wf(_Xaxis * scale) * _Yscale)
                If _Xaxis = 0 Then
                    it1 = 0
                    it2 = _Yaxis
                Else
                    lb = False
                    ub = False
                    ' A point more than a quarter of the height above or below cc is clamped to
                    ' one pixel inside the band, and a Type_1_Pen line marks the clipped span.
                    If _Yaxis < cc - _Center / 2 Then
                        _Yaxis = cc - CInt(_Center / 2) + 1
                        lb = True
                    End If
                    If _Yaxis > cc + _Center / 2 Then
                        _Yaxis = cc + CInt(_Center / 2) - 1
                        ub = True
                    End If
                    g.DrawLine(tsp, it1 + x, it2, _Xaxis + x, _Yaxis)
                    If lb Then
                        g.DrawLine(Type_1_Pen, it1 + x, cc - CInt(_Center / 2) + 1, _Xaxis + x, cc - CInt(_Center / 2) + 1)
                    End If
                    If ub Then
                        g.DrawLine(Type_1_Pen, it1 + x, cc + CInt(_Center / 2) - 1, _Xaxis + x, cc + CInt(_Center / 2) - 1)
                    End If
                    it1 = _Xaxis
                    it2 = _Yaxis
                End If
            End If
        Next _Xaxis

        tsp.Dispose()

    End Sub

    ''' <summary>
    ''' Draws one channel's spectrum as a line rising from baseline y, resampling the bins into
    ''' Width2 pixel columns. It computes its own peak for autoscale and, in large size, draws the
    ''' marker line and the frequency labels.
    ''' </summary>
    Private Sub DrawFreqDomainOutline(ByVal LeftChannel As Boolean, ByVal g As Graphics)

        Dim it1 As Integer, it2 As Integer
        Dim Width2 As Integer
        Dim wf() As Double
        Dim y As Integer
        Dim p() As Double
        Dim f As Double, s As Double, e As Double, m As Integer
        Dim sb As Brush
        Dim ocrpt As Boolean
        Dim sbf As New SolidBrush(Color.Red)

        ' Four pixels of width are left unused, with the trace offset 2 pixels from the left edge.
        Width2 = _Width - 4
        ReDim p(Width2 - 1)
        m = _FrequencyMarker - 1


        If LeftChannel Then
            wf = _WaveLeft
            ' Baselines sit two pixels above the bottom of each band: _Center - 2 for the left
            ' channel and _Height - 2 for the right.
            y = _Center - 2
            f = _FrequencyLeft
            s = _ScaleFreqLeft
        Else
            wf = _WaveRight
            y = _Height - 2
            f = _FrequencyRight
            s = _ScaleFreqRight
        End If

        If wf Is Nothing Then
            sbf.Dispose()
            Exit Sub
        End If

        ' e is the number of bins per pixel column, wf.Length × 8000 / (SampleRate × Width2). At
        ' 16000 Hz with 512 bins and a Width2 of 512, e is 0.5, so the columns read bins 0 to 256.
        ' With DrawGraph's 15.625 Hz bin width, that spans about 0 to 4000 Hz.
        e = 1 / ((_SampleRate / wf.Length) / (8000 / Width2))

        ' The gradient runs from bottom to top across the band, 4 px past each end, so the red end
        ' of the blend lands at the top; a solid brush replaces it when BrushBlend is off.
        Dim lgb As New LinearGradientBrush(New Point(0, y + 4), New Point(0, y - _Yheight - 4), Color.Empty, Color.Empty)
        If _BrushBlend = False Then
            sb = New SolidBrush(_LineColor)
        Else
            lgb.InterpolationColors = _ColorBlend
            sb = lgb
        End If

        Dim z As Double, amp As Double = 0, ix As Integer = 0

        ' Columns are filled in order until p is full, and any remaining entries stay 0; z ends as
        ' the largest sampled amplitude, or 0 if none is positive.
        For _Xaxis = 0 To wf.Length - 1
            If CInt(_Xaxis * e) < wf.Length Then
                amp = wf(_Xaxis * e)
                If z < amp Then
                    z = amp
                End If
                If ix < p.Length Then
                    p(ix) = amp
                End If
                ix += 1
            End If
        Next _Xaxis

        If _ScaleAmplitude = False Then
            ' With the fixed scale, an amplitude of 149 reaches the full band height.
            _Yscale = _Yheight / 149
        Else
            ' With autoscale, the peak reaches the full band height; a z of 0 gives infinity,
            ' which is reset to 0 so the trace lies on the baseline.
            _Yscale = _Yheight / z
            If _Yscale = Double.NegativeInfinity OrElse _Yscale = Double.PositiveInfinity OrElse _Yscale = Double.MinValue OrElse _Yscale = Double.MaxValue OrElse _Yscale = Double.NaN OrElse Double.IsNaN(_Yscale) OrElse _Yscale < 0 Then
                _Yscale = 0
            End If
        End If
        Dim tsp As New System.Drawing.Pen(sb)
        Dim x As Integer = 2

        For _Xaxis = 0 To p.Length - 1
            If _Xaxis < p.Length Then
                ' Amplitude is measured upward from baseline y, and storing it in the Integer
                ' field rounds it.
                _Yaxis = y - (p(_Xaxis) * _Yscale)
                If _Xaxis = 0 Then
                    it1 = 0
                    it2 = _Yaxis
                Else
                    ocrpt = False
                    ' A point above the top of the band is clamped to the top, and a Type_1_Pen
                    ' line marks the clipped span.
                    If _Yaxis < y - _Yheight Then
                        _Yaxis = y - _Yheight
                        ocrpt = True
                    End If
                    ' A segment whose end point is on or below the baseline is not drawn, which
                    ' hides stretches of zero amplitude.
                    If _Yaxis < y Then
                        g.DrawLine(tsp, it1 + x, it2, _Xaxis + x, _Yaxis)
                    End If
                    If ocrpt Then
                        g.DrawLine(Type_1_Pen, it1 + x, y - _Yheight, _Xaxis + x, y - _Yheight)
                    End If
                    it1 = _Xaxis
                    it2 = _Yaxis
                End If
            End If
        Next _Xaxis

        If Me._LargeSize Then
            g.DrawLine(Type_3_Pen, m, y - _Yheight, m, y - 1)
            ' The marker label box is only drawn for marker columns 0 through 515.
            If m > -1 AndAlso m < 516 Then
                g.FillRectangle(Type_1_SB, Me._Width - 100 - 4, y - _Yheight + 20, 100, 14)
                sbf.Color = Color.Red
                ' Columns 1 to 512 print 4000 × m / Width2, so m 256 with a Width2 of 512 gives
                ' 2000 Hz; columns past 512 print the 4000 Hz cutoff, and column 0 prints 0. The ±
                ' value is half the sample rate over Width2, so 16000 Hz with 512 columns gives
                ' 15.6.
                If m > 0 AndAlso m < 513 Then
                    g.DrawString(CStr(Format((8000 / _SampleRate * (_SampleRate / 2)) * ((m - 0) / Width2), "0000.00")) & " Hz (±" & CStr(Format(_SampleRate / 2 / Width2, ".#")) & ")", _Font1, Type_2_SB, _Width - 100, y - _Yheight + 20)
                ElseIf m > 512 Then
                    g.DrawString(CStr(Format(CUTOFFFREQUENCY, "0000.00")) & " Hz (±" & CStr(Format(_SampleRate / 2 / Width2, ".#")) & ")", _Font1, sbf, _Width - 100, y - _Yheight + 20)
                Else
                    g.DrawString(CStr(Format(0, "0000.00")) & " Hz (±" & CStr(Format(_SampleRate / 2 / Width2, ".#")) & ")", _Font1, sbf, _Width - 100, y - _Yheight + 20)
                End If
            End If
            ' The top label shows the peak frequency found by DrawGraph, along with that channel's
            ' bin width.
            g.FillRectangle(Type_1_SB, Me._Width - 100 - 4, y - _Yheight, 100, 14)
            sbf.Color = Color.White
            g.DrawString(CStr(Format(f, "0000.00")) & " Hz (±" & CStr(s.ToString(".#")) & ")", _Font1, sbf, _Width - 100, y - _Yheight)
        End If

        ' lgb is created on every call, even when a solid brush is used, so it is disposed here in
        ' every case.
        lgb.Dispose()
        sb.Dispose()
        sbf.Dispose()
        tsp.Dispose()

    End Sub

    ''' <summary>
    ''' Draws one channel's spectrum as filled bars. In fill mode there is one bar per pixel column;
    ''' in block mode there is one bar per band, holding the band's maximum, snapped to fixed height
    ''' steps and overlaid with a grid.
    ''' </summary>
    Private Sub DrawFreqDomain(ByVal LeFtChannel As Boolean, ByVal BlockMode As Boolean, ByVal g As Graphics)

        Dim wf() As Double
        Dim y As Integer
        Dim f As Double
        Dim s As Double
        Dim x As Integer = 1
        Dim sb As Brush
        Dim amp As Double
        Dim e As Double
        Dim ix As Integer
        Dim p() As Double
        Dim m As Integer
        Dim bb As Integer
        Dim dPxInterval As Integer
        Dim yield As Integer
        Dim barThinness As Integer
        Dim Width2 As Integer
        Dim zm As Double
        Dim sbf As New SolidBrush(Color.Red)

        Width2 = _Width - 4
        ReDim p(Width2 - 1)
        m = _FrequencyMarker - 1

        ' Small size uses 16 bands, 7 grid rows and bars shifted 1 px down; large size uses 32
        ' bands and 15 grid rows.
        If Me._LargeSize = False Then
            dPxInterval = 16
            bb = 7
            barThinness = 1
        Else
            dPxInterval = 32
            bb = 15
            barThinness = 0
        End If
        ' yield is the number of columns per band, so a Width2 of 512 split into 32 bands gives
        ' 16.
        yield = Width2 / dPxInterval

        If LeFtChannel Then
            wf = _WaveLeft
            y = _Center - 2
            f = _FrequencyLeft
            s = _ScaleFreqLeft
        Else
            wf = _WaveRight
            y = _Height - 2
            f = _FrequencyRight
            s = _ScaleFreqRight
        End If

        If wf Is Nothing Then
            sbf.Dispose()
            Exit Sub
        End If

        e = 1 / ((_SampleRate / wf.Length) / (8000 / Width2))

        ' This gradient runs from _Yheight + 2 pixels below the baseline up to the baseline
        ' itself.
        Dim lgb As New LinearGradientBrush(New Point(0, y + _Yheight + 2), New Point(0, y), Color.Empty, Color.Empty)
        If _BrushBlend = False Then
            sb = New SolidBrush(_LineColor)
        Else
            lgb.InterpolationColors = _ColorBlend
            sb = lgb
        End If

        If BlockMode = False Then       'Display each sample individually

            zm = 0
            ix = 0

            ' Resampling works as in the outline view: e bins per column, p filled in order, and
            ' zm tracking the peak.
            For _Xaxis = 0 To wf.Length - 1
                If CInt(_Xaxis * e) < wf.Length Then
                    amp = wf(_Xaxis * e)
                    If zm < amp Then
                        zm = amp
                    End If
                    If ix < p.Length Then
                        p(ix) = amp
                    End If
                    ix += 1
                End If
            Next _Xaxis

        Else                            'Display max. sample value in blocks in a freq vs. block graph

            Dim hi() As Double
            ReDim hi(dPxInterval - 1)
            Dim a As Double, j As Integer
            zm = 0
            ix = 0

            ' Band i covers columns i × yield through i × yield + yield - 1, each read from bin
            ' round(j × e). The band's value is the largest of those bins, or 0 if none is
            ' positive. With yield 16 and e 0.5, band 1 reads bins 8 through 16.
            For _Xaxis = 0 To hi.Length - 1
                a = 0
                For j = ix To ix + yield - 1
                    If CInt(j * e) < wf.Length Then
                        If a < wf(j * e) Then
                            a = wf(j * e)
                        End If
                    End If
                Next j
                ix += yield
                If zm < a Then
                    zm = a
                End If
                hi(_Xaxis) = a
            Next _Xaxis

            ' From here on, p holds one entry per band instead of one per column.
            p = hi

        End If

        For _Xaxis = 0 To p.Length - 1

            amp = p(_Xaxis)

            ' Invalid or negative amplitudes are drawn as zero.
            If amp = Double.NegativeInfinity OrElse amp = Double.PositiveInfinity OrElse amp = Double.MinValue OrElse amp = Double.MaxValue OrElse amp = Double.NaN OrElse Double.IsNaN(amp) OrElse amp < 0 Then
                amp = 0
            End If

            If _ScaleAmplitude = False Then
                _Yscale = _Yheight / 149
                _Yaxis = amp * _Yscale
            Else
                ' Here _Yscale is amplitude per pixel, and the height is the band height minus the
                ' bar's distance from the peak. So amp = zm fills the band and amp = 0 gives 0;
                ' for example, zm 2, _Yheight 46 and amp 1 give 46 - 23 = 23.
                _Yscale = zm / _Yheight
                If _Yscale = Double.NegativeInfinity OrElse _Yscale = Double.PositiveInfinity OrElse _Yscale = Double.MinValue OrElse _Yscale = Double.MaxValue OrElse _Yscale = Double.NaN OrElse Double.IsNaN(_Yscale) OrElse _Yscale < 0 OrElse _Yscale = 0 Then
                Else
                    _Yaxis = _Yheight - CInt((zm - amp) / _Yscale)
                End If
            End If

            If BlockMode = False Then
                ' Fill mode clamps each bar to the band height and draws it 1 pixel wide at column
                ' x + _Xaxis, with x = 1.
                If _Yaxis > _Yheight Then
                    _Yaxis = _Yheight
                End If
                g.FillRectangle(sb, x + _Xaxis, y - _Yaxis + barThinness, 1, _Yaxis)
            Else
                If Me._LargeSize = False Then
                    ' Small size snaps heights up to the top of 4-pixel steps (3, 7, … 27), and
                    ' anything above 27 fills the band.
                    Select Case _Yaxis
                        Case Is < 1
                            _Yaxis = 0
                        Case Is < 4
                            _Yaxis = 3
                        Case Is < 8
                            _Yaxis = 7
                        Case Is < 12
                            _Yaxis = 11
                        Case Is < 16
                            _Yaxis = 15
                        Case Is < 20
                            _Yaxis = 19
                        Case Is < 24
                            _Yaxis = 23
                        Case Is < 28
                            _Yaxis = 27
                        Case Else
                            If _Yaxis > 27 Then
                                _Yaxis = _Yheight
                            End If
                    End Select
                Else
                    ' Large size snaps heights up to steps of 10 (10 … 140), and anything above
                    ' 140 fills the band.
                    Select Case _Yaxis
                        Case Is < 1
                            _Yaxis = 0
                        Case Is < 11
                            _Yaxis = 10
                        Case Is < 21
                            _Yaxis = 20
                        Case Is < 31
                            _Yaxis = 30
                        Case Is < 41
                            _Yaxis = 40
                        Case Is < 51
                            _Yaxis = 50
                        Case Is < 61
                            _Yaxis = 60
                        Case Is < 71
                            _Yaxis = 70
                        Case Is < 81
                            _Yaxis = 80
                        Case Is < 91
                            _Yaxis = 90
                        Case Is < 101
                            _Yaxis = 100
                        Case Is < 111
                            _Yaxis = 110
                        Case Is < 121
                            _Yaxis = 120
                        Case Is < 131
                            _Yaxis = 130
                        Case Is < 141
                            _Yaxis = 140
                        Case Else
                            If _Yaxis > 140 Then
                                _Yaxis = _Yheight
                            End If
                    End Select
                End If
                ' Each block bar is yield columns wide and starts at its band's first column.
                g.FillRectangle(sb, x - 1 + _Xaxis * yield, y - _Yaxis + barThinness, yield, _Yaxis)
            End If

        Next _Xaxis

        If BlockMode Then
            If Me._LargeSize = False Then
                ' Horizontal grid lines every _Yheight / bb pixels up from the baseline, together
                ' with vertical lines every yield columns, divide the bars into cells.
                For _Xaxis = y + barThinness To y - _Yheight Step -1 * _Yheight / bb
                    g.DrawLine(Type_1_Pen, x - 1, _Xaxis, Me._Width - x, _Xaxis)
                Next _Xaxis
                For _Xaxis = 0 To Me._Width Step yield
                    g.DrawLine(Type_1_Pen, x + _Xaxis - 1, y - _Yheight, x + _Xaxis - 1, y)
                Next _Xaxis
            Else
                For _Xaxis = y To y - _Yheight - 1 Step -1 * _Yheight / bb
                    g.DrawLine(Type_1_Pen, x - 1, _Xaxis, Me._Width - x, _Xaxis)
                Next _Xaxis
                For _Xaxis = 0 To Me._Width Step yield
                    g.DrawLine(Type_1_Pen, x + _Xaxis - 1, y - _Yheight, x + _Xaxis - 1, y)
                Next _Xaxis
            End If
        End If

        ' Large size draws the same marker and peak labels as DrawFreqDomainOutline; small size
        ' draws a baseline instead.
        If Me._LargeSize Then
            g.DrawLine(Type_3_Pen, m, y - _Yheight, m, y - 1)
            If m > -1 AndAlso m < 516 Then
                g.FillRectangle(Type_1_SB, _Width - 100 - 4, y - _Yheight + 20, 100, 14)
                sbf.Color = Color.Red
                If m > 0 AndAlso m < 513 Then
                    ' Shows 4000 × m / Width2 in Hz, with ± half the sample rate over Width2.
                    g.DrawString(CStr(Format((8000 / _SampleRate * (_SampleRate / 2)) * ((m - 0) / Width2), "0000.00")) & " Hz (±" & CStr(Format(_SampleRate / 2 / Width2, ".#")) & ")", _Font1, sbf, _Width - 100, y - _Yheight + 20)
                ElseIf m > 512 Then
                    g.DrawString(CStr(Format(CUTOFFFREQUENCY, "0000.00")) & " Hz (±" & CStr(Format(_SampleRate / 2 / Width2, ".#")) & ")", _Font1, sbf, _Width - 100, y - _Yheight + 20)
                Else
                    g.DrawString(CStr(Format(0, "0000.00")) & " Hz (±" & CStr(Format(_SampleRate / 2 / Width2, ".#")) & ")", _Font1, sbf, _Width - 100, y - _Yheight + 20)
                End If
            End If
            g.FillRectangle(Type_1_SB, _Width - 100 - 4, y - _Yheight, 100, 14)
            sbf.Color = Color.White
            g.DrawString(CStr(Format(f, "0000.00")) & " Hz (±" & CStr(s.ToString(".#")) & ")", _Font1, sbf, _Width - 100, y - _Yheight)
        Else
            g.DrawLine(Type_1_Pen, 0, y, Me._Width, y)
        End If

        lgb.Dispose()
        sb.Dispose()
        sbf.Dispose()

    End Sub

    ''' <summary>
    ''' With both arrays set to Nothing, every drawing routine exits early, so the next paint shows
    ''' only the center line.
    ''' </summary>
    Public Sub ClearScope()

        _WaveLeft = Nothing
        _WaveRight = Nothing
        PictureBox1.Invalidate()

    End Sub

    ''' <summary>
    ''' Write-only indexed property: value(0) is the left channel and value(1) the right, and a
    ''' Nothing entry keeps that channel's previous data. The arrays are stored by reference and
    ''' scaled in place, so the caller's arrays change as well.
    ''' </summary>
    Public WriteOnly Property DrawGraph(ByVal SampleRate As Integer) As Double()()
        Set(ByVal value As Double()())

            Dim tcount As Double

            ' While the scope is off, incoming data is ignored and the previous arrays are kept.
            If ScopeMode = 0 Then
                Exit Property
            End If

            _SampleRate = SampleRate

            Select Case ScopeMode

                Case 1
                    ' 10 ^ 0.3 is about 1.995, so each sample is nearly doubled.
                    tcount = 10 ^ 0.3
                    If value(0) IsNot Nothing Then
                        _WaveLeft = value(0)
                        For _Xaxis = 0 To _WaveLeft.Length - 1
                            _WaveLeft(_Xaxis) *= tcount
                        Next _Xaxis
                    End If
                    If value(1) IsNot Nothing Then
                        _WaveRight = value(1)
                        For _Xaxis = 0 To _WaveRight.Length - 1
                            _WaveRight(_Xaxis) *= tcount
                        Next _Xaxis
                    End If

                Case 2, 3, 4
                    If value(0) IsNot Nothing Then
                        _WaveLeft = value(0)
                        ' The bin width is half the sample rate divided by the bin count: 16000 Hz
                        ' with 512 bins gives 15.625 Hz.
                        _ScaleFreqLeft = _SampleRate / 2 / _WaveLeft.Length
                        _FrequencyLeft = 0
                        Dim modmax As Double = 0
                        ' Each bin is divided by the sample rate, and the index of the largest is
                        ' kept one-based. A peak at index 99 gives 100 × 15.625 = 1562.5 Hz, and a
                        ' peak below 0.3 after division reports 0 Hz.
                        For _Xaxis = 0 To _WaveLeft.Length - 1
                            _WaveLeft(_Xaxis) /= _SampleRate * 1
                            If modmax < _WaveLeft(_Xaxis) Then
                                modmax = _WaveLeft(_Xaxis)
                                _FrequencyLeft = _Xaxis + 1
                            End If
                        Next _Xaxis
                        If modmax < 0.3 Then
                            _FrequencyLeft = 0
                        End If
                        _FrequencyLeft *= _ScaleFreqLeft
                    End If
                    If value(1) IsNot Nothing Then
                        _WaveRight = value(1)
                        ' The right channel is processed the same way as the left, with its own
                        ' bin width and peak.
                        _ScaleFreqRight = _SampleRate / 2 / _WaveRight.Length
                        _FrequencyRight = 0
                        Dim modmax As Double = 0
                        For _Xaxis = 0 To _WaveRight.Length - 1
                            _WaveRight(_Xaxis) /= _SampleRate * 1
                            If modmax < _WaveRight(_Xaxis) Then
                                modmax = _WaveRight(_Xaxis)
                                _FrequencyRight = _Xaxis + 1
                            End If
                        Next _Xaxis
                        If modmax < 0.3 Then
                            _FrequencyRight = 0
                        End If
                        _FrequencyRight *= _ScaleFreqRight
                    End If

                ' An unknown mode resets the scope to off and drops the data.
                Case Else
                    ScopeMode = 0
                    _WaveLeft = Nothing
                    _WaveRight = Nothing

            End Select

            PictureBox1.Invalidate()

        End Set
    End Property

    Private Sub SetBlendColors()
        ' With blending off, the blend keeps whatever it last held; the BrushBlend setter calls
        ' this method again when blending is turned on.
        If _BrushBlend = False Then
            Exit Sub
        End If

        'Set the color mixing as a function of intensity at the brush blend points: 40%, 60% and 100% of max
        _ColorBlend.Colors = New Color() {_LineColor, _LineColor, Color.Yellow, Color.Red}
        ' The bottom 40% uses the line color, which then shades to yellow at 60% and to red at the
        ' top.
        _ColorBlend.Positions = New Single() {0, 0.4, 0.6, 1.0F}

    End Sub

    Public Property LineColor() As System.Drawing.Color

        Get
            Return _LineColor

        End Get

        Set(ByVal Value As System.Drawing.Color)

            ' An unchanged value returns early and skips the repaint.
            If Value = _LineColor Then
                Exit Property
            End If
            _LineColor = Value
            ' The scale color and the blend colors are recomputed from the new line color.
            _ScaleColor = ColorUtilities.SetBrightness(_LineColor, SCALEDARKFACTOR)
            SetBlendColors()
            PictureBox1.Invalidate()

        End Set
    End Property

    Public Property BrushBlend() As Boolean

        Get
            Return _BrushBlend

        End Get

        Set(ByVal Value As Boolean)

            If Value = _BrushBlend Then
                Exit Property
            End If
            _BrushBlend = Value
            SetBlendColors()
            PictureBox1.Invalidate()

        End Set
    End Property

    Public Property LargeSize() As Boolean

        Get
            Return _LargeSize

        End Get

        Set(ByVal Value As Boolean)

            ' LargeSize, ScaleAmplitude and FrequencyMarker do not invalidate the picture box; a
            ' change shows up on the next paint.
            _LargeSize = Value

        End Set

    End Property

    Public Property ScaleAmplitude() As Boolean

        Get
            Return _ScaleAmplitude

        End Get

        Set(ByVal Value As Boolean)

            _ScaleAmplitude = Value

        End Set

    End Property

    Public Property FrequencyMarker() As Integer

        Get
            Return _FrequencyMarker

        End Get

        Set(ByVal Value As Integer)

            _FrequencyMarker = Value

        End Set

    End Property

End Class
